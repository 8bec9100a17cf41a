' Shows either two memory readings or the Application event log's error entries in a single
' DataGrid. Page_Load binds the counter table on every request. A button click is handled after
' Load, so on that postback the event-log table replaces the counter rows in the same grid. Each
' method builds its own two-column table inside a new DataSet and binds that table's default view.
Imports System.Diagnostics
Imports System.Data

Public Class GetCounters
    Inherits System.Web.UI.Page
    Protected WithEvents dg_perfmon As System.Web.UI.WebControls.DataGrid
    Protected WithEvents myspan As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents Label1 As System.Web.UI.WebControls.Label
    Protected WithEvents cmd_EventLog As System.Web.UI.WebControls.Button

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
        Call BindPerformanceCounters()

    End Sub

    Protected Sub BindPerformanceCounters()
        Dim counter1 As New PerformanceCounter("Memory", "Available MBytes")

        'This code retrieve's the committed bytes for the asp.net worker process
        Dim asp_counter2 As New PerformanceCounter(".net clr memory", "# Total committed bytes", "aspnet_wp")


        Dim dt As DataTable = New DataTable("Performance Data")
        Dim dc As DataColumn
        Dim dr As DataRow

        dc = New DataColumn("CounterName")
        dc.AllowDBNull = True
        dt.Columns.Add(dc)

        dc = New DataColumn("CounterValue")
        dc.AllowDBNull = True
        dt.Columns.Add(dc)

        Dim ds As DataSet = New DataSet()
        ds.Tables.Add(dt)

        dr = dt.NewRow()
        dr("CounterName") = counter1.CounterName
        ' Values are stored as strings, so the grid shows them in the server's culture format.
        dr("CounterValue") = counter1.NextValue().ToString()
        dt.Rows.Add(dr)

        dr = dt.NewRow()
        dr("CounterName") = asp_counter2.CounterName & " for ASP.NET"
        dr("CounterValue") = asp_counter2.NextValue().ToString()
        ' Both rows already hold string copies of the readings, so closing the counters before
        ' adding the second row loses nothing.
        counter1.Close()
        asp_counter2.Close()

        dt.Rows.Add(dr)

        dg_perfmon.DataSource = ds.Tables(0).DefaultView
        dg_perfmon.DataBind()


    End Sub

    Private Sub cmd_EventLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_EventLog.Click
        RetrieveEventLog()
    End Sub

    Protected Sub RetrieveEventLog()
        'get the event log information
        Dim Dt As DataTable = New DataTable("EventLogInfo")

        Dim Dc As DataColumn
        Dc = New DataColumn("Message")
        Dt.Columns.Add(Dc)
        Dc = New DataColumn("Time Entered")
        Dt.Columns.Add(Dc)

        Dim Ds As DataSet = New DataSet()
        Ds.Tables.Add(Dt)

        Dim objEventLog As EventLog = New EventLog()
        objEventLog.Log = "Application"
        Dim objMyLogEntry As EventLogEntry

        ' Only Error entries become rows, and warnings and information entries are skipped. A log
        ' with no errors binds an empty table.
        For Each objMyLogEntry In objEventLog.Entries

            If objMyLogEntry.EntryType = EventLogEntryType.Error Then
                Dim Dr As DataRow
                Dr = Dt.NewRow()
                Dr("Message") = objMyLogEntry.Message
                ' TimeWritten is in server local time, formatted by the server culture.
                Dr("Time Entered") = objMyLogEntry.TimeWritten.ToString
                Dt.Rows.Add(Dr)

            End If

        Next

        ' This rebinds the grid that Page_Load filled earlier in the same request, so the counter
        ' rows are no longer shown.
        dg_perfmon.DataSource = Ds.Tables(0).DefaultView
        dg_perfmon.DataBind()

    End Sub

End Class
