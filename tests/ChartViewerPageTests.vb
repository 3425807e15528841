''' <summary>Requests ~/Charts/ChartViewer.aspx from the site as start.sh serves it (CHART_URL).</summary>
Public Class ChartViewerPageTests
    ''' <summary>
    ''' CHART_URL overrides this default; script paths below resolve against it.
    ''' </summary>
    Private Shared ReadOnly PageUrl As New Uri(If(Environment.GetEnvironmentVariable("CHART_URL"), "http://127.0.0.1:8080/Charts/ChartViewer.aspx"))
    Private Shared ReadOnly Client As New HttpClient()

    <Fact>
    Public Async Function ServesTheChartWithTheScriptThatSizesIt() As Task
        Dim response = Await Client.GetAsync(PageUrl)
        Dim html = Await response.Content.ReadAsStringAsync()

        Assert.Equal(HttpStatusCode.OK, response.StatusCode)
        ' Matched verbatim, CRLF line breaks and twelve-space indent included, so reformatting the
        ' page's inline script breaks this assertion.
        Assert.Contains("var chart = $find('RadHtmlChart1');" & vbCrLf &
                        "            chart.get_element().style.width = ""100%"";" & vbCrLf &
                        "            chart.get_element().style.height = ""100%"";" & vbCrLf &
                        "            chart.repaint();", html)
        ' The div keeps its fixed markup size, which the inline script stretches to 100%.
        Assert.Contains("<div id=""RadHtmlChart1"" style=""height:363px;width:445px;"">", html)
        ' Only ScriptResource.axd sources are counted; each relative path is requested against
        ' PageUrl and must return 200.
        Dim scripts = Regex.Matches(html, "src=""(/ScriptResource\.axd[^""]+)""")
        Assert.Equal(5, scripts.Count)
        For Each script As Match In scripts
            Assert.Equal(HttpStatusCode.OK, (Await Client.GetAsync(New Uri(PageUrl, script.Groups(1).Value))).StatusCode)
        Next
    End Function

    <Fact>
    Public Async Function RefusesMarkupInTheQueryString() As Task
        Dim response = Await Client.GetAsync(New Uri(PageUrl, "?q=%3Cscript%3E"))

        ' ASP.NET request validation rejects the encoded <script> query value, answering 500 with
        ' its standard message.
        Assert.Equal(HttpStatusCode.InternalServerError, response.StatusCode)
        Assert.Contains("potentially dangerous Request.QueryString value", Await response.Content.ReadAsStringAsync())
    End Function
End Class
