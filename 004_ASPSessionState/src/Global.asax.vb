Imports System.Web
Imports System.Web.SessionState

''' <summary>
''' Application class for the site. Every event handler here is empty, so application, session and
''' request events run with ASP.NET's default behaviour only.
''' </summary>
Public Class [Global]
    Inherits System.Web.HttpApplication

    Public Sub New()
        MyBase.New()
    End Sub

    Sub Application_Start(ByVal Sender As Object, ByVal e As EventArgs)
        ' Fires when the application is started
    End Sub

    ''' <summary>
    ''' When a new session starts, none of the four trip keys exists yet until Session_State's
    ''' button writes them.
    ''' </summary>
    Sub Session_Start(ByVal Sender As Object, ByVal e As EventArgs)
        ' Fires when the session is started
    End Sub

    Sub Application_BeginRequest(ByVal Sender As Object, ByVal e As EventArgs)
        ' Fires at the beginning of each request
    End Sub

    Sub Application_EndRequest(ByVal Sender As Object, ByVal e As EventArgs)
        ' Fires at the end of each request
    End Sub

    ''' <summary>
    ''' When a session ends, its stored trip values are discarded, so Retrieve_Session_State can no
    ''' longer read them.
    ''' </summary>
    Sub Session_End(ByVal Sender As Object, ByVal e As EventArgs)
        ' Fires when the session ends
    End Sub

    Sub Application_End(ByVal Sender As Object, ByVal e As EventArgs)
        ' Fires when the application ends
    End Sub

End Class
