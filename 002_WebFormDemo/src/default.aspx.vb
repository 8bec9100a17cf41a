Imports System.Web.UI.HtmlControls

Public Class _default
    Inherits System.Web.UI.Page

#Region " Web Form Designer Generated Code "

    'This call is required by the Web Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub
    Private Sub Page_Init(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Init
        'CODEGEN: This method call is required by the Web Form Designer
        'Do not modify it using the code editor.
        InitializeComponent()
    End Sub

#End Region

    ''' <summary>
    ''' Runs on every request, postbacks included, so anything the user typed is overwritten by
    ''' these sample values each time the form is submitted.
    ''' </summary>
    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        firstname.Value = "Fred"
        lastname.Value = "Flintstone"
        male.Checked = True
        ' Only Construction and Bowling are ticked here; Quilting and Reading are left untouched.
        Construction.Checked = True
        Bowling.Checked = True
    End Sub

End Class
