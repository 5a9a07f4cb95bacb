' Runs an external curl executable in a hidden window, captures its standard output and error
' asynchronously, and routes the captured text to the log, script variables or a file. RunCurl
' resets the shared module fields, starts the process, and polls every 100 ms until the process
' exits or a one-second tick count reaches the timeout. The event handlers append to those same
' fields from other threads, so the fields hold the output of only one run at a time. Data carries
' the settings by index, while orgData supplies the names of the variables to write into.
Imports System.Text.RegularExpressions
Imports System.Timers

Module modCurl

    ''' <summary>
    ''' Counts seconds for the timeout. Its Elapsed handler stays wired after RunCurl assigns a new
    ''' instance because the field is declared WithEvents.
    ''' </summary>
    Private WithEvents lTimer As New Timer(1000)
    Private intTimer As Integer = 0
    ''' <summary>
    ''' Timeout in seconds; Integer.MaxValue stands for no limit.
    ''' </summary>
    Private intTimeout As Integer = 0
    Private strOutput As String = ""
    Private bShowStdOut As Boolean = False
    Private strError As String = ""
    Private bShowStdErr As Boolean = False
    Private bAppendCRLF As Boolean = False

    ''' <summary>
    ''' Runs on a thread pool thread once per second while the timer is started, advancing the
    ''' counter that the polling loop in RunCurl compares with intTimeout.
    ''' </summary>
    Private Sub lTimer_Elapsed(ByVal sender As Object, ByVal e As ElapsedEventArgs) Handles lTimer.Elapsed
        intTimer = intTimer + 1
    End Sub

    Private WithEvents myProcess As Process
    Private Sub myProcess_OutputDataReceived(ByVal sender As Object, ByVal e As DataReceivedEventArgs) Handles myProcess.OutputDataReceived
        ' Blank lines and the Nothing sent at end of stream both compare equal to an empty string,
        ' so neither is stored.
        If e.Data = "" Then Exit Sub

        If strOutput = "" Then
            LogMessage(" • StdOut: start receiving data...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
        End If
        ' Lines are joined with no separator unless bAppendCRLF is set: lines a and b give ab, or
        ' a, CrLf, b, CrLf with the flag.
        strOutput = strOutput & e.Data
        If bShowStdOut Then LogMessage(">>> StdOut: " & e.Data & vbCrLf, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

        If bAppendCRLF Then strOutput = strOutput & vbCrLf
    End Sub
    Private Sub myProcess_ErrorDataReceived(ByVal sender As Object, ByVal e As DataReceivedEventArgs) Handles myProcess.ErrorDataReceived
        If e.Data = "" Then Exit Sub

        If bShowStdErr Then LogMessage(">>> StdErr: " & e.Data & vbCrLf, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
        strError = strError & e.Data
        If bAppendCRLF Then strError = strError & vbCrLf
    End Sub
    Private Sub myProcess_Exited(ByVal sender As Object, ByVal e As EventArgs) Handles myProcess.Exited
        ' Makes the polling loop in RunCurl end on its next check instead of waiting for the
        ' timer.
        intTimer = intTimeout
    End Sub

    Friend Sub RunCurl(ByVal Data() As String, orgData() As String)
        Try
            LogMessage("-- Running Curl ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            strOutput = ""
            strError = ""

            If Not FileExists(Data(1)) Then
                LogMessage(">>> ERROR in Curl: Curl executable not found!", LogMessageEnum.eError, True)
                Exit Sub
            End If


            ' An empty CrLf flag becomes 0 so the CBool below does not fail. Empty StdOut and
            ' StdErr flags leave the value from the previous call in place.
            If Data(13) = "" Then Data(13) = "0"
            If Data(5) <> "" Then bShowStdOut = CBool(Data(5))
            If Data(6) <> "" Then bShowStdErr = CBool(Data(6))
            bAppendCRLF = CBool(Data(13))
            If bAppendCRLF Then
                LogMessage(" • CrLf will be appended to output", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            End If
            ' The literal token <CrLf> in the argument text becomes a real line break before it
            ' reaches the process.
            Dim strCmd As String = Replace(Data(4), "<CrLf>", vbCrLf)

            intTimeout = 0
            If IsNumeric(Data(2)) Then intTimeout = Integer.Parse(Data(2))
            ' A missing, non-numeric or zero timeout means waiting without limit. With Data(2) set
            ' to 30, waiting stops after about 30 ticks.
            If intTimeout = 0 Then intTimeout = Integer.MaxValue
            myProcess = New Process()
            myProcess.StartInfo.FileName = Data(1)
            myProcess.StartInfo.Arguments = strCmd
            myProcess.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
            myProcess.StartInfo.UseShellExecute = False
            myProcess.StartInfo.RedirectStandardOutput = True
            myProcess.StartInfo.RedirectStandardError = True
            myProcess.StartInfo.RedirectStandardInput = False
            myProcess.StartInfo.CreateNoWindow = True
            myProcess.StartInfo.ErrorDialog = False
            myProcess.EnableRaisingEvents = True
            myProcess.Start()
            ' Reading starts only after Start and drains both pipes, so a process that writes a
            ' lot does not block on a full buffer.
            myProcess.BeginOutputReadLine()
            myProcess.BeginErrorReadLine()

            LogMessage(" • Curl started, PID=" & myProcess.Id.ToString, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            LogMessage(" • timeout=" & intTimeout.ToString & " sec.", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            LogMessage(" • commandline: " & strCmd, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            intTimer = 0
            lTimer = New Timer(1000)
            lTimer.Start()
            ' Ends when the process exits, when the Exited handler raises the counter to the
            ' timeout, or after about intTimeout seconds.
            Do While Not myProcess.HasExited And intTimer < intTimeout
                Threading.Thread.Sleep(100)
            Loop
            lTimer.Stop()
            If Not myProcess.HasExited Then
                LogMessage(" • timeout: terminating process...", LogMessageEnum.eError, True)
                myProcess.Kill()
                myProcess.WaitForExit()
            End If
            ' Also waits for the output readers, so lines written just before the exit are kept.
            myProcess.WaitForExit()
            ' With Data(3) set to 1, a positive exit code is logged as an error and always written
            ' to the log.
            If Data(3) = "1" Then
                If myProcess.ExitCode > 0 Then
                    LogMessage(" • exitcode=" & myProcess.ExitCode.ToString, LogMessageEnum.eError, True)
                Else
                    LogMessage(" • exitcode=" & myProcess.ExitCode.ToString, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                End If
            Else
                LogMessage(" • exitcode=" & myProcess.ExitCode.ToString, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            End If

            myProcess.CancelErrorRead()
            myProcess.CancelOutputRead()

            myProcess.Close()

            If strOutput <> "" Then
                ' Sizes count characters: 2048 characters report 2 kb, and 500 report 500 bytes.
                If Int(strOutput.Length / 1024) > 0 Then
                    LogMessage(" • StdOut: " & Int(strOutput.Length / 1024).ToString & " kb received", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                Else
                    LogMessage(" • StdOut: " & strOutput.Length.ToString & " bytes received", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                End If
            End If
            If strError <> "" Then
                If Int(strError.Length / 1024) > 0 Then
                    LogMessage(" • StdErr: " & Int(strError.Length / 1024).ToString & " kb received", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                Else
                    LogMessage(" • StdErr: " & strError.Length.ToString & " bytes received", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                End If
            End If

            If Data(7) <> "" Then
                ' Pattern Data(7) and replacement Data(8) shape the output before it goes into the
                ' variable named by orgData(9). When there is no match, the variable is left
                ' untouched.
                If Regex.IsMatch(strOutput, Data(7), RegexOptions.Multiline) Then
                    Save2Variable(orgData(9), Regex.Replace(strOutput, Data(7), Data(8), RegexOptions.Multiline))
                    LogMessage(" • output saved to variable " & orgData(9), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                End If
            End If

            ' The file is written only when Data(12) gives a path and Data(10) matches. Data(16)
            ' selects the encoding passed to GetEncoding.
            If Data(12) <> "" Then
                If Regex.IsMatch(strOutput, Data(10), RegexOptions.Multiline) Then
                    System.IO.File.WriteAllText(Data(12), Regex.Replace(strOutput, Data(10), Data(11), RegexOptions.Multiline), GetEncoding(Data(16), ""))
                    LogMessage(" • encoding=" & Data(16) & " sec.", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    LogMessage(" • output saved to file " & Data(12), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                End If
            End If

            ' Collected StdErr is stored even when empty, in the variable named by orgData(15).
            If Data(14) = "1" Then
                Save2Variable(orgData(15), strError)
                LogMessage(" • StdErr saved to variable " & orgData(15), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            End If

            LogMessage("-- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        Finally
            If myProcess IsNot Nothing Then myProcess.Dispose()
        End Try
    End Sub

End Module
