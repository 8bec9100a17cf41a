Imports System.ServiceProcess
Imports System.Data

Public Class ServiceControlPage
    Inherits System.Web.UI.Page

    'define our Object Variables
    Private WithEvents Service_Control As Page = Me
    Protected ServicesTable As DataTable
    Protected ServicesDataSet As DataSet

    Protected WithEvents DataGrid1 As System.Web.UI.WebControls.DataGrid
    Protected WithEvents cmd_Stop As System.Web.UI.WebControls.Button
    Protected WithEvents cmd_Start As System.Web.UI.WebControls.Button

#Region " Web Form Designer Generated Code "

    'This call is required by the Web Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub

    Protected Sub Service_Control_Init(ByVal Sender As System.Object, ByVal e As System.EventArgs)
        'CODEGEN: This method call is required by the Web Form Designer
        'Do not modify it using the code editor.
        InitializeComponent()
    End Sub

#End Region


    Sub cmd_Stop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Stop.Click
        'stop the server
        Dim s As ServiceController = New ServiceController("MSSQLSERVER")
        s.Stop()
        s.WaitForStatus(ServiceControllerStatus.Stopped, TimeSpan.FromSeconds(30))
        s.Close()
        Response.Redirect("Service_Control.aspx")

    End Sub

    Sub cmd_Start_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Start.Click
        'start the server
        Dim s As ServiceController = New ServiceController("MSSQLSERVER")
        s.Start()
        s.WaitForStatus(ServiceControllerStatus.Running, TimeSpan.FromSeconds(30))
        s.Close()

        'and redirect the page
        Response.Redirect("Service_Control.aspx")
    End Sub

    Protected Sub Service_Control_Load(ByVal Sender As System.Object, ByVal e As System.EventArgs)
        If Not IsPostBack Then
            'So far no form elements that need to be set.
        End If
    End Sub

    Protected Sub CheckServices()
        'create the data table and dataset
        CreateTable()
        'check the state of the following three services
        CheckServiceState("ASP.NET State Service")
        CheckServiceState("World Wide Web Publishing")
        'this works for SQL 2000 server... 
        CheckServiceState("MSSQLSERVER")

    End Sub

    Protected Sub CreateTable()
        'create a DataTable, columns, and a dataset 

        ServicesTable = New DataTable("Services")
        'create a column
        ServicesDataSet = New DataSet()
        Dim dc As DataColumn
        dc = New DataColumn("Service Name")
        ServicesTable.Columns.Add(dc)
        dc = New DataColumn("Service State")
        ServicesTable.Columns.Add(dc)
        ServicesDataSet.Tables.Add(ServicesTable)

    End Sub

    Protected Sub CheckServiceState(ByVal ServiceName As String)
        'Create a instance of the ServiceController
        Dim sc As ServiceController = New ServiceController(ServiceName)
        Dim CurrentState As String
        Select Case sc.Status
            Case ServiceControllerStatus.Running : CurrentState = "Started"
            Case ServiceControllerStatus.Stopped : CurrentState = "Stopped"
            Case ServiceControllerStatus.Paused : CurrentState = "Paused"

                'note that there are other states services can be in, but not required here
            Case Else : CurrentState = "Unknown"
        End Select
        'get the name again
        Dim SrvcName As String = sc.DisplayName
        sc.Close()
        AddTableRow(SrvcName, CurrentState)

    End Sub

    Protected Sub AddTableRow(ByVal SrvName As String, ByVal CurrentState As String)
        Dim dr As DataRow = ServicesTable.NewRow()
        dr("Service Name") = SrvName.ToUpper
        dr("Service State") = CurrentState.ToUpper
        ServicesTable.Rows.Add(dr)
        'bind the grid
        DataGrid1.DataSource = ServicesDataSet.Tables(0).DefaultView
        DataGrid1.DataBind()
    End Sub

    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CheckServices()

    End Sub

End Class
