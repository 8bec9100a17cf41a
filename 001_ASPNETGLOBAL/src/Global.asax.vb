' Application-wide handlers for the site. Application_Start sets a live-session count in
' Application state, and Session_Start and Session_End raise and lower that count under
' Application.Lock. A request for a page with no file on disk is redirected to homepage.aspx, and
' each response gets a footer line written after it. An ending session appends its UserID to a
' text log. An unhandled error is written to the ASP_NET_LOG event log, and then the browser is
' sent to CustomError.aspx.
Imports System.IO
Imports System
Imports System.Diagnostics
Imports System.Web
Imports System.Web.UI
Imports System.Web.SessionState

Public Class [Global]
    Inherits System.Web.HttpApplication

#Region " Component Designer Generated Code "

    Public Sub New()
        MyBase.New()

    End Sub

#End Region

    Public Sub Application_Start(ByVal Sender As Object, ByVal e As System.EventArgs)
        ' Fires when the application is started
        Application("TotalUserCount") = 0

    End Sub

    Public Sub Session_Start(ByVal Sender As Object, ByVal e As System.EventArgs)
        ' Fires when the session is started

        Application.Lock()
        ' Holding the lock while reading stops two sessions that start at once from reading the
        ' same total and losing one increment.
        Dim CurrentTotal As Integer = Application("TotalUserCount")
        Dim NewTotal As Integer = CurrentTotal + 1

        Application("TotalUserCount") = NewTotal
        Application.UnLock()


    End Sub

    Public Sub Application_BeginRequest(ByVal Sender As Object, ByVal e As System.EventArgs)
        ' Fires at the beginning of each request

        Dim CurrentURL As String
        Dim RequestStringPosition As Integer
        Dim PageRequested As String

        CurrentURL = Request.ServerVariables("URL")
        RequestStringPosition = CurrentURL.LastIndexOf("/")
        ' For /ASPNETGLOBAL/Report.aspx the last slash is at 13, so the name starts at 14; with no
        ' slash, -1 becomes 0 and the whole URL is kept.
        RequestStringPosition += 1
        PageRequested = CurrentURL.Substring(RequestStringPosition)

        PageRequested = PageRequested.ToLower()

        ' Excluding homepage.aspx stops a redirect loop; the lowercased name travels to the home
        ' page in the query string.
        If PageRequested <> "homepage.aspx" AndAlso Not File.Exists(Request.PhysicalPath) Then
            Response.Redirect("homepage.aspx?PageRequested=" & PageRequested)
        End If
    End Sub

    Public Sub Application_EndRequest(ByVal Sender As Object, ByVal e As System.EventArgs)
        Response.Write("@2001 Northbay Enterprises")

    End Sub

    Public Sub Session_End(ByVal Sender As Object, ByVal e As System.EventArgs)
        ' Fires when the session ends
        Application.Lock()
        Dim CurrentTotal As Integer = Application("TotalUserCount")
        Dim NewTotal As Integer = CurrentTotal - 1

        Application("TotalUserCount") = NewTotal
        Application.UnLock()

        Dim objLogFileStream As New FileStream("c:\ASP_NET_LOGFILE.txt", FileMode.OpenOrCreate, FileAccess.ReadWrite)
        ' Seeking to the end makes each write append to the existing log rather than overwrite it.
        objLogFileStream.Seek(0, SeekOrigin.End)
        Dim objStreamWriter As New StreamWriter(objLogFileStream)

        Dim strUserID As String = Convert.ToString(Session("UserID"))
        ' A missing UserID converts to an empty string; line breaks become spaces so that one
        ' entry stays on one line.
        strUserID = strUserID.Replace(vbCr, " ").Replace(vbLf, " ")
        Dim strMessage As String = "UserID: " & strUserID


        strMessage = strMessage & " logged out at " & DateTime.Now
        objStreamWriter.WriteLine(strMessage)
        objStreamWriter.WriteLine("")
        objStreamWriter.Close()
        objLogFileStream.Close()

    End Sub

    Public Sub Application_End(ByVal Sender As Object, ByVal e As System.EventArgs)
        ' Fires when the application ends
    End Sub

    Public Sub Application_Error(ByVal Sender As Object, ByVal e As System.EventArgs)
        ' Fires when an error occurs

        Dim CurrentPage As String
        Dim objErr As Exception
        Dim strError As String

        CurrentPage = Request.Path
        objErr = Server.GetLastError
        ' Prefer the inner exception when there is one, because it holds the page's own message.
        If Not objErr.InnerException Is Nothing Then objErr = objErr.InnerException

        strError = "An Error occurred while attempting to access page: " & CurrentPage
        strError = strError & " the Error Code was: " & objErr.Message


        Dim objEventLog As New EventLog("ASP_NET_LOG")

        'Register the App (Needs to be done only once
        'Note: it is possible to write direct to the main application log
        objEventLog.Log = "ASP_NET_LOG"

        'The Source of this Event
        objEventLog.Source = "ASP_NET"

        'Now, write out the error
        objEventLog.WriteEntry(strError, EventLogEntryType.Error, 5000)

        Response.Redirect("CustomError.aspx")


    End Sub

End Class
