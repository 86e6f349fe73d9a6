' Talks over HTTP to the site that test.sh starts with start.sh.
Public Class InvalidIpAddressPageTests

    ''' <summary>
    ''' The base address ends in a slash so that relative page paths resolve inside the error
    ''' folder; the port comes from PORT and falls back to 8080 when that is unset.
    ''' </summary>
    Private Shared ReadOnly Client As New HttpClient With {
        .BaseAddress = New Uri("http://127.0.0.1:" & If(Environment.GetEnvironmentVariable("PORT"), "8080") & "/error/")}

    Private Shared Function GetPage(query As String) As HttpResponseMessage
        ' Blocks on Result, so each test runs its request synchronously.
        Return Client.GetAsync("invalidipaddress.aspx?" & query).Result
    End Function

    <Fact>
    Public Sub ShowsTheLowerAndUpperAddresses()
        Dim response = GetPage("Lower=10.0.0.1&Upper=10.0.0.254")
        Dim html = response.Content.ReadAsStringAsync().Result

        Assert.Equal(200, CInt(response.StatusCode))
        Assert.Contains("<span id=""Lower"">10.0.0.1</span>", html)
        Assert.Contains("<span id=""Upper"">10.0.0.254</span>", html)
        Assert.Contains("&nbsp;Invalid IP Address</div>", html)
        Assert.Contains("<td>Your IP Address is not within the range", html)
        ' Only the part before the closing head tag is searched, so the styling must be written
        ' into the head.
        Dim head = html.Substring(0, html.IndexOf("</head>"))
        Assert.Matches("<style type=""text/css"">\s*\.outerPageContainer \{", head)
    End Sub

    <Fact>
    Public Sub EncodesMarkupCharactersInTheAddresses()
        Dim html = GetPage("Lower=10.0.0.1%26x&Upper=10.0.0.254").Content.ReadAsStringAsync().Result

        Assert.Contains("<span id=""Lower"">10.0.0.1&amp;x</span>", html)
    End Sub

    <Fact>
    Public Sub RefusesAScriptInTheAddresses()
        ' The encoded angle brackets make the value look like markup, and the test expects ASP.NET
        ' request validation to reject it with a 500.
        Dim response = GetPage("Lower=%3Cscript%3Ealert(1)%3C/script%3E&Upper=10.0.0.254")
        Dim html = response.Content.ReadAsStringAsync().Result

        Assert.Equal(500, CInt(response.StatusCode))
        Assert.Contains("HttpRequestValidationException", html)
        Assert.DoesNotContain("<script>alert", html)
    End Sub

    <Fact>
    Public Sub KeepsTheFirstAddressesOnPostBack()
        Dim html = GetPage("Lower=10.0.0.1&Upper=10.0.0.254").Content.ReadAsStringAsync().Result
        Dim fields As New Dictionary(Of String, String)
        ' The pattern needs the exact attribute order name, id, value that ASP.NET writes for
        ' hidden fields.
        For Each field As Match In Regex.Matches(html, "<input type=""hidden"" name=""(\w+)"" id=""\w+"" value=""([^""]*)"" />")
            fields(field.Groups(1).Value) = field.Groups(2).Value
        Next
        Assert.Contains("__VIEWSTATE", fields.Keys)

        ' The query now carries other addresses, yet the expected spans keep the first ones, so on
        ' postback the labels must come from view state rather than the query.
        Dim response = Client.PostAsync("invalidipaddress.aspx?Lower=10.9.9.1&Upper=10.9.9.2", New FormUrlEncodedContent(fields)).Result
        html = response.Content.ReadAsStringAsync().Result

        Assert.Equal(200, CInt(response.StatusCode))
        Assert.Contains("<span id=""Lower"">10.0.0.1</span>", html)
        Assert.Contains("<span id=""Upper"">10.0.0.254</span>", html)
    End Sub

End Class
