''' <summary>
''' Tests drive the application-event handlers over HTTP through the shared site server. They check
''' that page names with no file are redirected to the home page, that the session count rises and
''' falls, that a logout appends a line to the log file, and that errors reach the event log before
''' a redirect to the custom error page. Each Browser has its own cookies, so each one is a separate
''' session.
''' </summary>
<Collection("Sites")>
Public Class AspNetGlobalTests

    Private ReadOnly Server As SiteServer

    Public Sub New(ByVal server As SiteServer)
        Me.Server = server
    End Sub

    ''' <summary>Follows the redirect that Application_BeginRequest sends a page name to.</summary>
    Private Function Visit(ByVal pageName As String) As String
        Dim browser As New Browser(Server)
        ' Get hands back the 302 unfollowed; RedirectPath checks it and gives the home page path
        ' with its query, which Page then fetches, requiring a 200.
        Return browser.Page(Browser.RedirectPath(browser.Get("/ASPNETGLOBAL/" & pageName)))
    End Function

    <Fact>
    Public Sub PersonalPagesAndUnknownNamesGoToTheHomePage()
        Assert.Contains("The weather in Portland is Sunny", Visit("lindagreen.aspx"))
        Assert.Contains("The weather in Cincinnati is Cloudy", Visit("tomharper.aspx"))
        Assert.Contains("The weather in Chicago is Blustery", Visit("susanwells.aspx"))
        Dim unknown As String = Visit("nobody.aspx")
        Assert.Contains("Didn't catch a user", unknown)
        ' The footer from Application_EndRequest is written after the page, so it closes the body.
        Assert.EndsWith("@2001 Northbay Enterprises", unknown)
    End Sub

    Private Shared Function UserCount(ByVal page As String) As Integer
        Return CInt(Browser.Span(page, "Label1"))
    End Function

    <Fact>
    Public Sub UserCountRisesForANewBrowserAndFallsAfterAbandon()
        Dim first As New Browser(Server)
        ' The count is read relative to this first session, because the other tests in the
        ' collection share the application and its count.
        Dim before As Integer = UserCount(first.Page("/ASPNETGLOBAL/Start.aspx"))

        Dim second As New Browser(Server)
        Dim page As String = second.Page("/ASPNETGLOBAL/Start.aspx")
        Assert.Equal(before + 1, UserCount(page))

        ' Abandoning the second session runs Session_End, which takes the count back down; Text
        ' only checks that the postback answered 200.
        Browser.Text(second.PostBack("/ASPNETGLOBAL/Start.aspx", page, "cmd_Abandon", "Abandon Session"))
        Assert.Equal(before, UserCount(first.Page("/ASPNETGLOBAL/Start.aspx")))
    End Sub

    <Fact>
    Public Sub LogoutWritesTheUserToTheLogFile()
        Dim browser As New Browser(Server)
        Dim login As HttpResponseMessage = browser.PostBack("/ASPNETGLOBAL/LoginPage.aspx", browser.Page("/ASPNETGLOBAL/LoginPage.aspx"),
            "txtUserName", "barney", "txtPassword", "rubble", "cmd_Login", "Login")
        Assert.Equal("/ASPNETGLOBAL/Logout.aspx", Browser.RedirectPath(login))

        Dim logout As String = Browser.Text(browser.PostBack("/ASPNETGLOBAL/Logout.aspx", browser.Page("/ASPNETGLOBAL/Logout.aspx"),
            "cmd_Logout", "Logout"))
        Assert.Contains("Log file written", logout)
        ' The handler's path is not rooted on Linux, so Path.Combine keeps the run directory in
        ' front of it.
        Assert.Contains("UserID: barney logged out at ", File.ReadAllText(Path.Combine(Server.RunDir, "c:\ASP_NET_LOGFILE.txt")))
    End Sub

    ''' <summary>The entries of the ASP_NET_LOG event log, as Mono's file event log keeps them.</summary>
    Private Function LoggedErrors() As IEnumerable(Of String)
        ' Each entry is one .log file in the ASP_NET_LOG folder under the run directory, so the
        ' tests search all of them for a match.
        Return Directory.GetFiles(Path.Combine(Server.RunDir, "eventlog", "ASP_NET_LOG"), "*.log").Select(AddressOf File.ReadAllText)
    End Function

    <Fact>
    Public Sub AnErrorIsLoggedAndSentToTheCustomErrorPage()
        Dim browser As New Browser(Server)
        Dim answer As HttpResponseMessage = browser.PostBack("/ASPNETGLOBAL/Throw_Error.aspx", browser.Page("/ASPNETGLOBAL/Throw_Error.aspx"),
            "cmd_Raise_Error", "Raise Error")
        Assert.Equal("/ASPNETGLOBAL/CustomError.aspx", Browser.RedirectPath(answer))
        Assert.Contains("has been logged", browser.Page("/ASPNETGLOBAL/CustomError.aspx"))

        ' 5000 is the event ID the handler passes, and entry type 1 is EventLogEntryType.Error;
        ' the message is the inner exception's.
        Assert.Contains(LoggedErrors(), Function(entry) entry.Contains("InstanceID: 5000") AndAlso entry.Contains("EntryType: 1") AndAlso
            entry.Contains("Source: ASP_NET") AndAlso
            entry.Contains("access page: /ASPNETGLOBAL/Throw_Error.aspx the Error Code was: Please run a Level 5 Diagnostic"))

        ' An error with no inner exception: a file of the site that is not served.
        Assert.Equal("/ASPNETGLOBAL/CustomError.aspx", Browser.RedirectPath(browser.Get("/ASPNETGLOBAL/Global.asax")))
        ' Here the logged message is the outer exception's own, since there is no inner exception
        ' to unwrap.
        Assert.Contains(LoggedErrors(), Function(entry) entry.Contains("access page: /ASPNETGLOBAL/Global.asax the Error Code was: This type of page is not served."))
    End Sub

End Class
