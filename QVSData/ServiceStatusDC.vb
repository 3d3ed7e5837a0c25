''' <summary>
''' The state of a service as the service status report prints it. The values are those of
''' System.ServiceProcess.ServiceControllerStatus, with NotInstalled for a service that is not there.
''' </summary>
Public Enum ServiceState As Integer
    NotInstalled = 0
    Stopped = 1
    StartPending = 2
    StopPending = 3
    Running = 4
    ContinuePending = 5
    PausePending = 6
    Paused = 7
End Enum

''' <summary>
''' Reads the state of a service. Where the service control manager answers (Windows) it is asked;
''' where ServiceController is not implemented (Mono), the service runs under mono-service, which
''' writes its process ID into a lock file, by default /tmp/&lt;assembly file name&gt;.lock, and holds
''' it while it runs: the service counts as running when that process is alive and is mono-service
''' running the service's assembly.
''' </summary>
Public Class ServiceStatusDC

    Public Shared Function GetServiceStatus(ByVal ServiceName As String) As ServiceState
        Try
            Using sc As New System.ServiceProcess.ServiceController(ServiceName)
                Return CType(sc.Status, ServiceState)
            End Using
        Catch ex As NotImplementedException
            Return MonoServiceStatus(ServiceName)
        Catch ex As InvalidOperationException
            Return ServiceState.NotInstalled
        End Try
    End Function

    Private Shared Function MonoServiceStatus(ByVal ServiceName As String) As ServiceState
        Dim strAssembly As String = ServiceName & ".exe"
        Dim strLockFile As String = "/tmp/" & strAssembly & ".lock"
        Dim intPid As Integer = 0

        If Not IO.File.Exists(strLockFile) Then Return ServiceState.Stopped
        Try
            If Not Integer.TryParse(IO.File.ReadAllText(strLockFile).Trim, intPid) Then Return ServiceState.Stopped
            If IO.File.Exists("/proc/" & intPid.ToString & "/cmdline") Then
                Dim strCmd As String = IO.File.ReadAllText("/proc/" & intPid.ToString & "/cmdline")
                If strCmd.Contains("mono-service") AndAlso strCmd.Contains(strAssembly) Then Return ServiceState.Running
            End If
        Catch ex As Exception
            ' No such process, or its details cannot be read: the lock file is left over.
        End Try
        Return ServiceState.Stopped
    End Function
End Class
