Imports System.Diagnostics
Imports System.Data

Public Class Write_Trace_Info
    Inherits System.Web.UI.Page
    Protected WithEvents dg_perfmon As System.Web.UI.WebControls.DataGrid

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
        WriteTraceInfo()
    End Sub

    Protected Sub WriteTraceInfo()
        'Exactly the same code as the GetCounters .aspx page but this time
        'I'll be writing it to trace 
        Dim counter1 As New PerformanceCounter("Memory", "Available MBytes")

        Trace.Write("WriteTraceInfo", "Create Table Start")
        Dim dt As DataTable = New DataTable("Performance Data")
        Dim dc As DataColumn
        Dim dr As DataRow

        dc = New DataColumn("CounterName")
        dc.AllowDBNull = True
        dt.Columns.Add(dc)
        dc = New DataColumn("CounterValue")
        dc.AllowDBNull = True
        dt.Columns.Add(dc)

        Trace.Write("WriteTraceInfo", "Add Data To Table and DataSet")
        Dim ds As DataSet = New DataSet()
        ds.Tables.Add(dt)

        dr = dt.NewRow()
        dr("CounterName") = counter1.CounterName
        dr("CounterValue") = counter1.NextValue().ToString()
        counter1.Close()
        dt.Rows.Add(dr)

        Trace.Write("WriteTraceInfo", "Bind DataSet To Grid")
        dg_perfmon.DataSource = ds.Tables(0).DefaultView
        dg_perfmon.DataBind()

    End Sub

End Class
