''' <summary>
''' Runs ./start for the whole test collection, on a free port with a temporary RUN_DIR, and stops its
''' process group at the end.
''' </summary>
Public Class SiteServer
    Implements IDisposable

    Public ReadOnly BaseUrl As String
    Public ReadOnly RunDir As String
    Private ReadOnly Server As Process

    Public Sub New()
        Dim root As String = AppContext.BaseDirectory
        Do Until File.Exists(Path.Combine(root, "start"))
            root = Path.GetDirectoryName(root.TrimEnd("/"c))
        Loop
        Dim listener As New Sockets.TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim port As Integer = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
        RunDir = Directory.CreateTempSubdirectory("security-run").FullName
        BaseUrl = "http://127.0.0.1:" & port

        ' setsid makes ./start the leader of a process group of its own, which Dispose ends whole.
        Dim info As New ProcessStartInfo("setsid", Path.Combine(root, "start"))
        info.Environment("PORT") = port.ToString()
        info.Environment("RUN_DIR") = RunDir
        Server = Process.Start(info)

        ' nginx answers 502 until Mono listens: wait for a page.
        Dim deadline As DateTime = DateTime.Now.AddMinutes(3)
        Using client As New HttpClient()
            Do
                Try
                    If client.GetAsync(BaseUrl & "/WebFormDemo/validation2.aspx").Result.IsSuccessStatusCode Then Exit Do
                Catch ex As AggregateException
                End Try
                If DateTime.Now > deadline Then Throw New TimeoutException("./start did not answer")
                Threading.Thread.Sleep(500)
            Loop
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Process.Start("kill", "-TERM -- -" & Server.Id).WaitForExit()
        Server.WaitForExit()
    End Sub

End Class

<CollectionDefinition("Sites")>
Public Class SitesCollection
    Implements ICollectionFixture(Of SiteServer)
End Class
