' Stand-in for WMI (System.Management), the methods of Win32_Service: a service here is a mono-service process, which takes its controls as signals (SIGTERM stops it, SIGUSR1 pauses, SIGUSR2 continues).
Namespace System.Management

    Partial Public Class ManagementObject

        ''' <summary>Returns the method's WMI return value: 0 success, 1 not supported, 10 already running.</summary>
        Public Function InvokeMethod(methodName As String, args As Object()) As Object
            Dim pid As Object = Nothing
            If Not _values.TryGetValue("ProcessId", pid) Then Throw New ManagementException("Invalid method: " & methodName)
            Select Case methodName.ToLowerInvariant()
                Case "stopservice"
                    Signal(pid, "TERM")
                    ' mono-service runs OnStop and ends (its command line goes with it, also while a zombie); a service that stops itself ends once this returns
                    Dim until As Date = Date.Now.AddSeconds(30)
                    Do While Date.Now < until AndAlso CInt(pid) <> Diagnostics.Process.GetCurrentProcess().Id AndAlso IO.File.Exists("/proc/" & pid.ToString() & "/cmdline") AndAlso IO.File.ReadAllText("/proc/" & pid.ToString() & "/cmdline") <> ""
                        Threading.Thread.Sleep(100)
                    Loop
                    Return 0UI
                Case "pauseservice"
                    Signal(pid, "USR1")
                    Return 0UI
                Case "resumeservice"
                    Signal(pid, "USR2")
                    Return 0UI
                Case "startservice"
                    ' only running processes are services here
                    Return 10UI
                Case "changestartmode"
                    ' no service manager keeps a start mode here
                    Return 1UI
                Case Else
                    Throw New ManagementException("Invalid method: " & methodName)
            End Select
        End Function

        Private Shared Sub Signal(pid As Object, name As String)
            Using p As Diagnostics.Process = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("kill", "-" & name & " " & pid.ToString()) With {.UseShellExecute = False})
                p.WaitForExit()
            End Using
        End Sub

    End Class

End Namespace
