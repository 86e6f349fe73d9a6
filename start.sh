#!/usr/bin/env bash
# Builds the site, then serves src/ at http://127.0.0.1:$PORT/ (8080 unless PORT says otherwise): nginx hands
# every request to Mono's FastCGI server on $FASTCGI_PORT (9000). Stays in the foreground until stopped.
set -e
cd "$(dirname "$0")"
PORT=${PORT:-8080}
FASTCGI_PORT=${FASTCGI_PORT:-9000}
dotnet build src/App.vbproj -nologo -v q
run=$(mktemp -d)
sed -e "s/\$PORT;/$PORT;/; s/\$FASTCGI_PORT;/$FASTCGI_PORT;/" nginx.conf > "$run/nginx.conf"
trap 'kill $(jobs -p) 2>/dev/null; wait; rm -rf "$run"' EXIT
trap 'exit 0' INT TERM
fastcgi-mono-server4 /applications=/:"$PWD/src" /socket=tcp:127.0.0.1:$FASTCGI_PORT &
nginx -e stderr -p "$run" -c "$run/nginx.conf" -g 'daemon off;' &
echo "Serving http://127.0.0.1:$PORT/"
wait -n
