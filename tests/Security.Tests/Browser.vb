''' <summary>
''' One simulated browser: its own cookies, redirects handed back rather than followed.
''' </summary>
Public Class Browser

    Private ReadOnly BaseUrl As String
    Private ReadOnly Client As HttpClient

    Public Sub New(ByVal server As SiteServer)
        BaseUrl = server.BaseUrl
        Dim handler As New HttpClientHandler() With {.CookieContainer = New CookieContainer(), .AllowAutoRedirect = False}
        Client = New HttpClient(handler) With {.Timeout = TimeSpan.FromMinutes(2)}
    End Sub

    Public Function [Get](ByVal path As String) As HttpResponseMessage
        Return Client.GetAsync(BaseUrl & path).Result
    End Function

    ''' <summary>GETs a page that must answer 200 and gives its text.</summary>
    Public Function Page(ByVal path As String) As String
        Return Text(Me.Get(path))
    End Function

    ''' <summary>
    ''' Posts a page back: the hidden fields of its last answer, then the given name/value pairs over them.
    ''' </summary>
    Public Function PostBack(ByVal path As String, ByVal lastAnswer As String, ByVal ParamArray fields() As String) As HttpResponseMessage
        Dim form As New Dictionary(Of String, String)
        For Each hidden As Match In Regex.Matches(lastAnswer, "<input type=""hidden"" name=""(\w+)"" id=""\w+"" value=""([^""]*)""")
            form(hidden.Groups(1).Value) = WebUtility.HtmlDecode(hidden.Groups(2).Value)
        Next
        For i As Integer = 0 To fields.Length - 1 Step 2
            form(fields(i)) = fields(i + 1)
        Next
        Return Client.PostAsync(BaseUrl & path, New FormUrlEncodedContent(form)).Result
    End Function

    ''' <summary>Asserts that an answer redirects and gives the path it sends the browser to.</summary>
    Public Shared Function RedirectPath(ByVal answer As HttpResponseMessage) As String
        Assert.Equal(HttpStatusCode.Found, answer.StatusCode)
        Return New Uri(answer.RequestMessage.RequestUri, answer.Headers.Location).PathAndQuery
    End Function

    ''' <summary>The text of a label that a page renders as a span.</summary>
    Public Shared Function Span(ByVal page As String, ByVal id As String) As String
        Return Regex.Match(page, "<span id=""" & id & """>([^<]*)</span>").Groups(1).Value
    End Function

    Public Shared Function Text(ByVal answer As HttpResponseMessage) As String
        Dim body As String = answer.Content.ReadAsStringAsync().Result
        Assert.True(answer.StatusCode = HttpStatusCode.OK, answer.StatusCode & ": " & body)
        Return body
    End Function

End Class
