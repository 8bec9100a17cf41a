' Stand-in for System.Diagnostics.PerformanceCounter, which reads Windows' performance counters: Mono has
' no "Memory" category and no "aspnet_wp" instance here. Compiled into 003_OptMonitor. It serves the two
' counters that the pages read, from /proc/meminfo and from this process's managed heap.
Namespace Global.System.Diagnostics

    Public Class PerformanceCounter

        Private ReadOnly mCategoryName As String
        Private ReadOnly mCounterName As String

        Public Sub New(ByVal categoryName As String, ByVal counterName As String)
            Me.New(categoryName, counterName, "")
        End Sub

        Public Sub New(ByVal categoryName As String, ByVal counterName As String, ByVal instanceName As String)
            mCategoryName = categoryName
            mCounterName = counterName
            If Not (IsCounter("Memory", "Available MBytes") OrElse IsCounter(".NET CLR Memory", "# Total committed bytes")) Then
                Throw New InvalidOperationException("Counter " & categoryName & "\" & counterName & " does not exist.")
            End If
        End Sub

        Public ReadOnly Property CounterName() As String
            Get
                Return mCounterName
            End Get
        End Property

        Public Function NextValue() As Single
            If IsCounter("Memory", "Available MBytes") Then
                For Each line As String In IO.File.ReadAllLines("/proc/meminfo")
                    If line.StartsWith("MemAvailable:") Then
                        Return CSng(Long.Parse(line.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)(1)) \ 1024)
                    End If
                Next
            End If
            Return GC.GetTotalMemory(False)
        End Function

        ' Holds no handle: each NextValue reads afresh.
        Public Sub Close()
        End Sub

        Private Function IsCounter(ByVal category As String, ByVal counter As String) As Boolean
            Return String.Equals(mCategoryName, category, StringComparison.OrdinalIgnoreCase) AndAlso
                String.Equals(mCounterName, counter, StringComparison.OrdinalIgnoreCase)
        End Function

    End Class

End Namespace
