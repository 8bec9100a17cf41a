Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System
Imports System.Data
Imports System.IO


''' <summary>
''' Shows the trip stored in session by Session_State and binds two grids, one from Flights.xml for
''' outbound flights and one from Flights2.xml for return flights.
''' </summary>
Public Class Retrieve_Session_State
    Inherits System.Web.UI.Page

    Protected WithEvents DataGrid1 As System.Web.UI.WebControls.DataGrid

    Protected WithEvents lbl_Flight_Ret2 As System.Web.UI.WebControls.Label
    Protected WithEvents lbl_Departure_City As System.Web.UI.WebControls.Label
    Protected WithEvents lbl_Return_Date As System.Web.UI.WebControls.Label
    Protected WithEvents lbl_Flight_Dest2 As System.Web.UI.WebControls.Label
    Protected WithEvents lbl_Destination_City As System.Web.UI.WebControls.Label
    Protected WithEvents lbl_Flight_Dest As System.Web.UI.WebControls.Label

    Protected WithEvents DataGrid2 As System.Web.UI.WebControls.DataGrid
    Protected WithEvents lbl_Departure_Date As System.Web.UI.WebControls.Label
    Protected WithEvents lbl_Flight_Ret As System.Web.UI.WebControls.Label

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

    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        LoadFlights()

    End Sub
    Protected Sub LoadFlights()

        ' The session holds the four keys set by CheckFlights. If it doesn't, for example when this
        ' page is opened directly or the session has expired, Session(...) gives Nothing and the
        ' label stays empty.
        lbl_Return_Date.Text = Convert.ToString(Session("Return_Date"))
        lbl_Departure_Date.Text = Convert.ToString(Session("Departure_Date"))
        lbl_Destination_City.Text = Convert.ToString(Session("Destination_City"))
        lbl_Departure_City.Text = Convert.ToString(Session("Departure_City"))

        ' The return route reverses the outbound one. With departure city A and destination B,
        ' lbl_Flight_Dest and lbl_Flight_Dest2 read A then B, and lbl_Flight_Ret and
        ' lbl_Flight_Ret2 read B then A.
        lbl_Flight_Ret2.Text = Convert.ToString(Session("Departure_City"))
        lbl_Flight_Ret.Text = Convert.ToString(Session("Destination_City"))
        lbl_Flight_Dest.Text = Convert.ToString(Session("Departure_City"))
        lbl_Flight_Dest2.Text = Convert.ToString(Session("Destination_City"))

        ' retrieve the list of flights from flights.xml 
        Dim ds As System.Data.DataSet = New System.Data.DataSet()
        ' MapPath resolves the file name against this page's folder. FileMode.Open needs the file
        ' to exist and throws if it is missing.
        Dim myStream As FileStream = New FileStream(Server.MapPath("Flights.xml"), FileMode.Open, FileAccess.Read)

        ' ReadXml infers a schema from the XML. Repeated elements become tables, and only the
        ' first table, Tables(0), is shown in the grid.
        ds.ReadXml(myStream)
        myStream.Close()

        DataGrid1.DataSource = ds.Tables(0).DefaultView
        DataGrid1.DataBind()

        ' Same steps as above for the return flights, read from Flights2.xml and bound to
        ' DataGrid2.
        Dim ds2 As System.Data.DataSet = New System.Data.DataSet()
        Dim myStream2 As FileStream = New FileStream(Server.MapPath("Flights2.xml"), FileMode.Open, FileAccess.Read)

        ds2.ReadXml(myStream2)
        myStream2.Close()

        DataGrid2.DataSource = ds2.Tables(0).DefaultView
        DataGrid2.DataBind()

    End Sub


End Class
