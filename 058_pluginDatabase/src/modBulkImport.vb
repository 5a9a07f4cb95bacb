''' <summary>
''' Runs the bcp command-line utility to load a data file into a SQL Server table, driven entirely
''' by positional strings in the Data array. RunBulkImport is the entry point: it logs the job,
''' calls BCPimport and reports success or failure. BCPimport builds the bcp argument list from
''' Data, starts the process with stderr (and, in verbose mode, stdout) redirected, waits for it to
''' exit and turns the exit code into a Boolean. The redirected lines arrive on background threads
''' through the two DataReceived handlers, which share the module-level myProcess field, so only one
''' import can run through this module at a time.
''' </summary>
Module modBulkImport

    Private WithEvents lTimer As System.Timers.Timer = New System.Timers.Timer(1000)
    Private WithEvents myProcess As Process

    ''' <summary>
    ''' Error lines are logged with True in place of the AutoLog setting. The end-of-stream call
    ''' passes Nothing, which VB compares equal to "", so it is skipped.
    ''' </summary>
    Private Sub myProcess_ErrorDataReceived(ByVal sender As Object, ByVal e As System.Diagnostics.DataReceivedEventArgs) Handles myProcess.ErrorDataReceived
        If Not e.Data = "" Then
            LogMessage(e.Data, LogMessageEnum.eError, True)
        End If
    End Sub

    ''' <summary>
    ''' Fires only when Data(10) is "0", because stdout is redirected and read only in that mode.
    ''' </summary>
    Private Sub myProcess_OutputDataReceived(ByVal sender As Object, ByVal e As System.Diagnostics.DataReceivedEventArgs) Handles myProcess.OutputDataReceived
        If Not e.Data = "" Then
            LogMessage(e.Data, LogMessageEnum.eNormal, True)
        End If
    End Sub

#Region "   MAIN IMPORT METHOD"

    ''' <summary>
    ''' Data indices used: 1 server, 2 user, 3 password, 5 table, 6 field terminator, 7 data file, 8
    ''' native flag, 9 trusted flag, 10 verbose switch, 11 code page, 12 extra options. Exceptions
    ''' are caught and logged, never rethrown.
    ''' </summary>
    Friend Sub RunBulkImport(ByVal Data() As String)
        Try
            LogMessage("-- Importing table [" & Data(5) & "] from [" & Data(7) & "]...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            LogMessage(" • using BCP Import", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            LogMessage(" • server: " & Data(1), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            LogMessage(" • table: " & Data(5), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

            ' A False result is logged as an error even though the process may have run.
            If BCPimport(Data) = True Then
                LogMessage(" • import completed", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            Else
                LogMessage(" -> Import completed with errors!", LogMessageEnum.eError, True)
            End If

            LogMessage("-- Done", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try

    End Sub

    ''' <summary>
    ''' Returns True only when bcp exits with code 0. Any exception is logged and yields False.
    ''' </summary>
    Private Function BCPimport(ByVal Data() As String) As Boolean
        Try
            Dim cmd As String = ""
            myProcess = New Process
            myProcess.StartInfo.FileName = "bcp.exe"

            'target
            myProcess.StartInfo.Arguments = Data(5) & " in " & """" & Data(7) & """" & " -S " & Data(1)
            ' cmd mirrors Arguments for logging. Example: table db.dbo.T, file C:\x.dat, server
            ' SRV, trusted and native gives: db.dbo.T in "C:\x.dat" -S SRV -T -n
            cmd = Data(5) & " in " & """" & Data(7) & """" & " -S " & Data(1)

            If Data(9) = "1" Then
                'trusted connection
                LogMessage(" • trusted Connection ON", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                myProcess.StartInfo.Arguments &= " -T"
                cmd &= " -T"
            Else
                myProcess.StartInfo.Arguments &= " -U " & Data(2) & " -P " & Data(3)
                ' The logged copy shows {password} so the real value never reaches the log.
                cmd &= " -U " & Data(2) & " -P {password}"
            End If

            If Data(8) = "1" Then
                LogMessage(" • native Mode ON", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                myProcess.StartInfo.Arguments &= " -n"
                cmd &= " -n"
            Else
                ' Without native mode, Data(6) is passed to bcp's -t switch as the field
                ' terminator.
                myProcess.StartInfo.Arguments &= " -t " & Data(6)
                cmd &= " -t " & Data(6)
            End If

            If Data(11) <> "" Then
                LogMessage(" • code page specifier: " & Data(11), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                myProcess.StartInfo.Arguments &= " -C " & Data(11)
                cmd &= " -C " & Data(11)
            End If

            'additional 
            If Data(12) <> "" Then
                LogMessage(" • extra commandline options: " & Data(12), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                ' Appended verbatim and last, so the text must already be valid bcp syntax.
                myProcess.StartInfo.Arguments &= " " & Data(12)
                cmd &= " " & Data(12)
            End If

            myProcess.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
            ' UseShellExecute must be False for stream redirection to be allowed.
            myProcess.StartInfo.UseShellExecute = False
            If Data(10) = "0" Then
                'verbose mode on
                myProcess.StartInfo.RedirectStandardOutput = True
            Else
                myProcess.StartInfo.RedirectStandardOutput = False
            End If

            myProcess.StartInfo.RedirectStandardError = True
            myProcess.StartInfo.RedirectStandardInput = False

            myProcess.EnableRaisingEvents = True
            ' Asynchronous reads may begin only after Start, and only on streams redirected above.
            myProcess.Start()

            If Data(10) = "0" Then
                'verbose mode on
                myProcess.BeginOutputReadLine()
                ' Reading both streams asynchronously keeps bcp from blocking on a full pipe while
                ' WaitForExit waits.
                myProcess.BeginErrorReadLine()
            Else
                myProcess.BeginErrorReadLine()
            End If

            LogMessage("-- BCP is running (PID=" & myProcess.Id.ToString & ")...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            LogMessage(" • commandline: " & cmd, LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

            ' Waits with no time limit until bcp ends.
            myProcess.WaitForExit()

            If Data(10) = "0" Then
                'verbose true
                myProcess.CancelOutputRead()
            End If
            myProcess.CancelErrorRead()

            If Not (myProcess.HasExited) Then
                myProcess.Kill()
                LogMessage(">>> ERROR: timeout. Process killed!", LogMessageEnum.eError, True)
            End If

            'verbose true
            If Data(10) = "0" Then
                myProcess.CancelOutputRead()
            End If
            myProcess.CancelErrorRead()

            ' Any non-zero exit code counts as failure; only 0 returns True.
            If myProcess.ExitCode <> 0 Then
                LogMessage(" • exitcode=" & myProcess.ExitCode.ToString, LogMessageEnum.eError, True)
                Return False
            End If
            LogMessage(" • exitcode=" & myProcess.ExitCode.ToString, LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            Return True

        Catch ex As Exception
            LogMessage(">>> ERROR in BCPimport: " & ex.Message, LogMessageEnum.eError, True)
            Return False
        Finally
            ' Runs on success and failure alike, releasing the process handle so the next call can
            ' assign a fresh Process.
            myProcess.Close()
            myProcess.Dispose()
        End Try

    End Function

#End Region

End Module
