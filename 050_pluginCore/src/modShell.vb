''' <summary>
''' Runs Data(1) through the command interpreter named by COMSPEC. It has the same window-style,
''' wait, timeout, kill, capture and exit-code options as RunRunProgram, but the save flag is
''' Data(9) and the variable name is orgData(10). Captured stdout lines go to the module-level
''' strOutput through the WithEvents handlers. lTimer_Elapsed counts seconds into intTimer for the
''' polling loop.
''' </summary>
Module modShell
#Region "Module Variables"
	Private intTimer As Integer = 0
	Private WithEvents lTimer As New Timers.Timer(1000)
    Private strOutput As String = ""
    Private WithEvents myProcess As Process
#End Region

	Private Sub myProcess_ErrorDataReceived(sender As Object, e As DataReceivedEventArgs) Handles myProcess.ErrorDataReceived
		If e.Data <> "" Then LogMessage(e.Data, LogMessageEnum.eError, True)
	End Sub

	Private Sub myProcess_OutputDataReceived(sender As Object, e As DataReceivedEventArgs) Handles myProcess.OutputDataReceived
		If e.Data <> "" Then
			LogMessage(e.Data, LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            ' Lines build up across the run, and strOutput is reset to empty at the start of each
            ' RunShell call.
            strOutput &= e.Data & vbNewLine
        End If
	End Sub

	Friend Sub RunShell(ByVal Data() As String, ByVal orgData() As String)
		Try
			'Log to UI 
			LogMessage("-- Running shell command [" & Data(1) & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
			strOutput = ""
			Dim intMaxTimeout As Integer = 0
			' Timeout text is in seconds. Empty, non-numeric or "0" gives Integer.MaxValue, which
			' acts as no limit.
			If IsNumeric(Data(3)) = True Then intMaxTimeout = Integer.Parse(Data(3))
			If intMaxTimeout = 0 Then intMaxTimeout = Integer.MaxValue
			myProcess = New Process
			' /C makes the interpreter run the command line and then exit, so the process ends
			' when the command ends.
			myProcess.StartInfo.FileName = System.Environment.GetEnvironmentVariable("COMSPEC")
			myProcess.StartInfo.Arguments = "/C " & Data(1)
			Select Case Data(2)
				Case "Normal"
					myProcess.StartInfo.WindowStyle = ProcessWindowStyle.Normal
				Case "Hidden"
					myProcess.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
				Case "Maximized"
					myProcess.StartInfo.WindowStyle = ProcessWindowStyle.Maximized
				Case "Minimized"
					myProcess.StartInfo.WindowStyle = ProcessWindowStyle.Minimized
			End Select
			' Redirecting stdout and stderr requires UseShellExecute False. Otherwise the command
			' starts through the shell with no capture.
			If Data(7) = "1" Then
				myProcess.StartInfo.UseShellExecute = False
				myProcess.StartInfo.RedirectStandardError = True
				myProcess.StartInfo.RedirectStandardOutput = True
				myProcess.StartInfo.RedirectStandardInput = False
				myProcess.EnableRaisingEvents = True
			Else
				myProcess.StartInfo.UseShellExecute = True
				myProcess.StartInfo.RedirectStandardError = False
				myProcess.StartInfo.RedirectStandardOutput = False
				myProcess.StartInfo.RedirectStandardInput = False
			End If

			myProcess.Start()

			If Data(7) = "1" Then
				myProcess.BeginOutputReadLine()
				myProcess.BeginErrorReadLine()
			End If

			If Data(5) = "1" Then
				If Data(3) = "0" Or Data(3) = "" Then
					LogMessage(" • process started, id=" & myProcess.Id.ToString & ", timeout=infinite", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
				Else
					LogMessage(" • process started, id=" & myProcess.Id.ToString & ", timeout=" & Data(3) & " sec.", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
				End If
				intTimer = 0
				' The new instance takes over the WithEvents field, so its Elapsed events still
				' reach lTimer_Elapsed.
				lTimer = New Timers.Timer(1000)
				lTimer.Start()
                ' Process.WaitForExit(Integer) takes milliseconds, so this first blocks for up to
                ' intMaxTimeout ms. The loop below then keeps polling against the seconds counter.
                myProcess.WaitForExit(intMaxTimeout)
                Do While myProcess.HasExited = False And intTimer < intMaxTimeout
					System.Threading.Thread.Sleep(100)
				Loop
				lTimer.Stop()

				If myProcess.HasExited = False Then
					' With Data(6) not "1", a timed-out command is left running, and Finally only
					' releases the handle.
					If Data(6) = "1" Then
						If Data(4) = "1" Then
							LogMessage(" • timeout: terminating process...", LogMessageEnum.eError, True)
						Else
							LogMessage(" • timeout: terminating process...", LogMessageEnum.eWarning, gSettingsRuntime.Rows(0).Item("AutoLog"))
						End If
						myProcess.Kill()
					End If
				Else
					' Waiting again with no argument lets the asynchronous readers finish, so
					' strOutput holds every line before it is saved.
					myProcess.WaitForExit()
					'Save output if set
					If Data(7) = "1" Then
						If Data(9) = "1" Then
                            ' write output to variable
                            Save2Variable(orgData(10), strOutput)
                            LogMessage(" • STDOUT saved to variable " & orgData(10), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
						End If
					End If
				End If
				' Stops the asynchronous readers before Finally closes and disposes the process
				' object.
				If Data(7) = "1" Then
					myProcess.CancelOutputRead()
					myProcess.CancelErrorRead()
				End If

				If myProcess.HasExited = False Then
					' No exit code exists while the process is still running.
				ElseIf Data(8) = "1" Then
					' Exit codes above zero are errors only when Data(8)="1". For example, 1 is
					' logged as an error, while 0 and -1 are logged as normal.
					If myProcess.ExitCode > 0 Then
						LogMessage(" • exitcode=" & myProcess.ExitCode.ToString, LogMessageEnum.eError, True)
					Else
						LogMessage(" • exitcode=" & myProcess.ExitCode.ToString, LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
					End If
				Else
					LogMessage(" • exitcode=" & myProcess.ExitCode.ToString, LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
				End If
			Else
                LogMessage(" • process started, id=" & myProcess.Id.ToString, LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
			End If
		Catch ex As Exception
			LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
		Finally
			myProcess.Close()
			myProcess.Dispose()
		End Try
	End Sub

	''' <summary>
	''' Fires every 1000 ms, so intTimer counts seconds since the wait began.
	''' </summary>
	Private Sub lTimer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles lTimer.Elapsed
		intTimer += 1
	End Sub
End Module
