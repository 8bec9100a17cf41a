Public Class HomePage
    Inherits System.Web.UI.Page

#Region " Web Form Designer Generated Code "

    'This call is required by the Web Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub

    'NOTE: The following procedure is required by the Web Form Designer
    'It can be modified using the Web Form Designer.  
    'Do not modify it using the code editor.
    Private Sub Page_Init(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Init
        'CODEGEN: This method call is required by the Web Form Designer
        'Do not modify it using the code editor.
        InitializeComponent()
    End Sub

#End Region

    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call LoadContent()
    End Sub

    Protected Sub LoadContent()
        Dim ReturnPage As String
        Dim strMessage As String


        ReturnPage = Convert.ToString(Request.QueryString("PageRequested"))

        Select Case ReturnPage
            Case "lindagreen.aspx"
                MaryStanton()
            Case "tomharper.aspx"
                JeffRobinson()
            Case "susanwells.aspx"
                MarthaTaylor()
            Case Else
                Me.Panel1.Visible = True
                strMessage = "Didn't catch a user"
                Me.Label1.Text = strMessage
        End Select
    End Sub

    Protected Sub MaryStanton()
        Me.Panel1.Visible = True
        Dim strMessage As String
        strMessage = "The weather in Portland is Sunny with a Temperature of 78 degrees."
        Me.Label1.Text = strMessage
        Me.Label1.BackColor = Drawing.Color.Azure
        Me.Label1.Font.Bold = True
    End Sub

    Protected Sub JeffRobinson()
        Me.Panel2.Visible = True
        Dim strMessage As String
        strMessage = "The weather in Cincinnati is Cloudy with a Temperature of 62 degrees."
        Me.Label2.Text = strMessage
        Me.Label2.BackColor = Drawing.Color.Yellow
        Me.Label2.Font.Bold = True
    End Sub

    Protected Sub MarthaTaylor()
        Me.Panel3.Visible = True
        Dim strMessage As String
        strMessage = "The weather in Chicago is Blustery with a Temperature of 54 degrees."
        Me.Label3.Text = strMessage
        Me.Label3.BackColor = Drawing.Color.PapayaWhip
        Me.Label3.Font.Bold = True
    End Sub

    Protected WithEvents Panel1 As System.Web.UI.WebControls.Panel
    Protected WithEvents Panel2 As System.Web.UI.WebControls.Panel
    Protected WithEvents Label1 As System.Web.UI.WebControls.Label
    Protected WithEvents Label2 As System.Web.UI.WebControls.Label
    Protected WithEvents Panel3 As System.Web.UI.WebControls.Panel
    Protected WithEvents Label3 As System.Web.UI.WebControls.Label


    End Class
