''' <summary>
''' Tests the monitoring pages over HTTP. They check the memory counters against /proc/meminfo, the
''' list of Application event-log errors, the trace messages of Write_Trace_Info, and stopping and
''' starting a service from Service_Control. A service state set by a stop persists in the server
''' process for later requests, so the test ends by starting the service again.
''' </summary>
<Collection("Sites")>
Public Class OptMonitorTests

    Private ReadOnly Server As SiteServer

    Public Sub New(ByVal server As SiteServer)
        Me.Server = server
    End Sub

    Private Shared Function Cell(ByVal page As String, ByVal name As String) As String
        ' Gives the second cell of the table row whose first cell is exactly name, or an empty
        ' string when no such row is found.
        Return Regex.Match(page, "<td>" & Regex.Escape(name) & "</td><td>([^<]*)</td>").Groups(1).Value
    End Function

    <Fact>
    Public Sub CountersShowTheMachinesAndTheWorkersMemory()
        Dim page As String = New Browser(Server).Page("/OptMonitor/GetCounters.aspx")

        Dim available As Long = CLng(Cell(page, "Available MBytes"))
        Dim meminfo As String = File.ReadAllLines("/proc/meminfo").First(Function(line) line.StartsWith("MemAvailable:"))
        Dim expected As Long = CLng(Regex.Match(meminfo, "\d+").Value) \ 1024
        ' Free memory moves between the page's read and this one, so a 512 MB window is allowed;
        ' kB are divided by 1024 as the page does.
        Assert.InRange(available, expected - 512, expected + 512)
        Assert.True(CLng(Cell(page, "# Total committed bytes for ASP.NET")) > 0)
    End Sub

    ''' <summary>Lays an entry into the Application log as Mono's file event log keeps it.</summary>
    Private Sub LayApplicationEntry(ByVal number As Integer, ByVal entryType As Integer, ByVal message As String)
        ' Entries are files in the Application folder of the file event log, one field per line,
        ' with the message last and ended by a null character.
        File.WriteAllText(Path.Combine(Server.RunDir, "eventlog", "Application", number & ".log"),
            "InstanceID: 1" & vbLf & "EntryType: " & entryType & vbLf & "Source: Application" & vbLf & "Category: 0" & vbLf &
            "TimeGenerated: 20261218101500000" & vbLf & "ReplacementStrings: 1" & vbLf & message & vbNullChar)
    End Sub

    <Fact>
    Public Sub EventLogButtonListsTheApplicationLogsErrors()
        LayApplicationEntry(1, 1, "The disk is full")
        ' Type 1 is an error and type 4 is information, so only the first entry should be listed.
        LayApplicationEntry(2, 4, "The backup finished")
        Dim browser As New Browser(Server)

        Dim page As String = Browser.Text(browser.PostBack("/OptMonitor/GetCounters.aspx", browser.Page("/OptMonitor/GetCounters.aspx"),
            "cmd_EventLog", "Application Event Log Errors"))
        Assert.Contains("<td>The disk is full</td>", page)
        Assert.DoesNotContain("The backup finished", page)
    End Sub

    <Fact>
    Public Sub TraceListsTheWriteTraceInfoMessages()
        Dim page As String = New Browser(Server).Page("/OptMonitor/Write_Trace_Info.aspx")

        Assert.NotEmpty(Cell(page, "Available MBytes"))
        For Each message As String In {"Create Table Start", "Add Data To Table and DataSet", "Bind DataSet To Grid"}
            ' Trace output renders spaces in messages as &nbsp;, so the expected text is converted
            ' the same way.
            Assert.Contains("WriteTraceInfo</td><td>" & message.Replace(" ", "&nbsp;"), page)
        Next
    End Sub

    <Fact>
    Public Sub StopAndStartTurnMsSqlServer()
        Dim browser As New Browser(Server)
        Dim page As String = browser.Page("/OptMonitor/Service_Control.aspx")
        For Each service As String In {"ASP.NET STATE SERVICE", "WORLD WIDE WEB PUBLISHING", "MSSQLSERVER"}
            Assert.Equal("STARTED", Cell(page, service))
        Next

        Dim answer As HttpResponseMessage = browser.PostBack("/OptMonitor/Service_Control.aspx", page, "cmd_Stop", "Stop")
        ' The stop answers with a 302 back to the same page, which is then fetched again to read
        ' the new state.
        Assert.Equal("/OptMonitor/Service_Control.aspx", Browser.RedirectPath(answer))
        page = browser.Page("/OptMonitor/Service_Control.aspx")
        Assert.Equal("STOPPED", Cell(page, "MSSQLSERVER"))

        browser.PostBack("/OptMonitor/Service_Control.aspx", page, "cmd_Start", "Start")
        Assert.Equal("STARTED", Cell(browser.Page("/OptMonitor/Service_Control.aspx"), "MSSQLSERVER"))
    End Sub

End Class
