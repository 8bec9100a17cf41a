' Stand-in for System.ServiceProcess.ServiceController, the Windows Service Control Manager's client, which
' this machine lacks (Mono's throws NotImplementedException). Compiled into 003_OptMonitor. It keeps each
' service's state by name for the life of the process; a service not touched yet counts as running.
Namespace Global.System.ServiceProcess

    Public Enum ServiceControllerStatus
        Stopped = 1
        StartPending = 2
        StopPending = 3
        Running = 4
        ContinuePending = 5
        PausePending = 6
        Paused = 7
    End Enum

    Public Class TimeoutException
        Inherits SystemException

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Class ServiceController

        Private Shared ReadOnly States As New Collections.Generic.Dictionary(Of String, ServiceControllerStatus)(StringComparer.OrdinalIgnoreCase)
        Private ReadOnly mName As String

        Public Sub New(ByVal name As String)
            mName = name
        End Sub

        Public ReadOnly Property DisplayName() As String
            Get
                Return mName
            End Get
        End Property

        Public ReadOnly Property Status() As ServiceControllerStatus
            Get
                SyncLock States
                    If States.ContainsKey(mName) Then Return States(mName)
                End SyncLock
                Return ServiceControllerStatus.Running
            End Get
        End Property

        Public Sub Start()
            SetStatus(ServiceControllerStatus.Running)
        End Sub

        Public Sub [Stop]()
            SetStatus(ServiceControllerStatus.Stopped)
        End Sub

        Private Sub SetStatus(ByVal status As ServiceControllerStatus)
            SyncLock States
                States(mName) = status
            End SyncLock
        End Sub

        Public Sub WaitForStatus(ByVal desiredStatus As ServiceControllerStatus, ByVal timeout As TimeSpan)
            Dim deadline As DateTime = DateTime.Now.Add(timeout)
            Do Until Status = desiredStatus
                If DateTime.Now >= deadline Then
                    Throw New TimeoutException("The service " & mName & " did not reach " & desiredStatus.ToString() & " in time.")
                End If
                Threading.Thread.Sleep(100)
            Loop
        End Sub

        ' Holds no handle to the service manager: the state stays in States.
        Public Sub Close()
        End Sub

    End Class

End Namespace
