Public Class validation
    Inherits System.Web.UI.Page

#Region " Web Form Designer Generated Code "

    'This call is required by the Web Form Designer.
    Private Sub InitializeComponent()

    End Sub
    Protected Sub Page_Init(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Init
        'CODEGEN: This method call is required by the Web Form Designer
        'Do not modify it using the code editor.
        InitializeComponent()
    End Sub

#End Region

    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The first visit just shows the empty form; checks run only when it is posted back.
        If Page.IsPostBack Then
            ' Validation normally runs after Load, so it is forced here; reading IsValid before
            ' any validation throws an exception.
            Page.Validate()
            ' On failure nothing is done, and the page re-renders showing the validators'
            ' messages.
            If Page.IsValid Then
                'Validation successful
                Response.Redirect("validation2.aspx")
            Else
            End If
        End If
    End Sub

End Class
