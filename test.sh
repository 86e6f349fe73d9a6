#!/usr/bin/env bash
# Starts the site with start.sh, runs the tests against it, then stops it.
cd "$(dirname "$0")"
./start.sh & site=$!
trap 'kill $site; wait $site' EXIT
url="http://127.0.0.1:${PORT:-8080}/error/invalidipaddress.aspx"
for i in $(seq 120); do curl -sf -o /dev/null "$url" && break; sleep 1; done
dotnet test tests
