''' <summary>
''' Starts an external program described by a Data() command row, optionally waits for it with a
''' timeout in seconds, kills it on timeout when asked, and logs its exit code. When capture is on,
''' stdout and stderr arrive through the WithEvents process handlers. Stdout lines collect in the
''' module-level strOutput, which can be saved to a variable after a normal exit. The timer only
''' counts elapsed seconds into intTimer, and the polling wait loop reads that count.
''' </summary>
Module modRunProgram
#Region "Module Variables"
	Private WithEvents lTimer As New Timers.Timer(1000)
	Private intTimer As Integer = 0
	Private strOutput As String = ""
	Private WithEvents myProcess As Process
#End Region

	''' <summary>
	''' Each 1000 ms tick adds one, so intTimer counts whole seconds. It is reset to 0 before each
	''' wait.
	''' </summary>
	Private Sub lTimer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles lTimer.Elapsed
		intTimer += 1
	End Sub

	Private Sub myProcess_ErrorDataReceived(sender As Object, e As DataReceivedEventArgs) Handles myProcess.ErrorDataReceived
		If e.Data <> "" Then LogMessage(e.Data, LogMessageEnum.eError, True)
	End Sub

	Private Sub myProcess_OutputDataReceived(sender As Object, e As DataReceivedEventArgs) Handles myProcess.OutputDataReceived
		If e.Data <> "" Then
			LogMessage(e.Data, LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
			' Only non-empty lines are kept, each followed by a newline, so lines "a" and "b" give
			' "a" & vbNewLine & "b" & vbNewLine.
			strOutput &= e.Data & vbNewLine
		End If
	End Sub

	Friend Sub RunRunProgram(ByVal Data() As String, ByVal orgData() As String)
		Try
            'Log to UI
            LogMessage("-- Running external program [" & Data(1) & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
			'Log the comment
			If Data(9) <> "" Then LogMessage("Arguments: " & Data(9), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
			strOutput = ""
			Dim intMaxTimeout As Integer = 0
			' The timeout is in seconds. Empty or non-numeric text leaves it at 0, and 0 becomes
			' Integer.MaxValue, which the wait loop does not reach in practice.
			If IsNumeric(Data(3)) = True Then intMaxTimeout = Integer.Parse(Data(3))
			If intMaxTimeout = 0 Then intMaxTimeout = Integer.MaxValue
			myProcess = New Process
			myProcess.StartInfo.FileName = Data(1)
			myProcess.StartInfo.Arguments = Data(9)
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
			' Capturing output needs UseShellExecute False, because .NET only redirects streams
			' for processes it starts directly.
			If Data(7) = "1" Then
				myProcess.StartInfo.UseShellExecute = False
				myProcess.StartInfo.RedirectStandardError = True
				myProcess.StartInfo.RedirectStandardInput = False
				myProcess.StartInfo.RedirectStandardOutput = True
				myProcess.EnableRaisingEvents = True
			Else
				myProcess.StartInfo.UseShellExecute = True
				myProcess.StartInfo.RedirectStandardError = False
				myProcess.StartInfo.RedirectStandardInput = False
				myProcess.StartInfo.RedirectStandardOutput = False
			End If

			myProcess.Start()

			' Asynchronous reads can only begin after Start, and they feed the two DataReceived
			' handlers.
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
				' Assigning a new instance to the WithEvents field hooks lTimer_Elapsed to it.
				lTimer = New Timers.Timer(1000)
				lTimer.Start()
				' Polls every 100 ms. For Data(3)="30" the loop ends after about 30 timer ticks
				' unless the process exits first.
				Do While myProcess.HasExited = False And intTimer < intMaxTimeout
					System.Threading.Thread.Sleep(100)
				Loop
				lTimer.Stop()

				If myProcess.HasExited = False Then
					' Without Data(6)="1", a timed-out process keeps running, and only its handle
					' is closed in Finally.
					If Data(6) = "1" Then
						If Data(4) = "1" Then
							LogMessage(" • timeout: terminating process...", LogMessageEnum.eError, True)
						Else
							LogMessage(" • timeout: terminating process...", LogMessageEnum.eWarning, gSettingsRuntime.Rows(0).Item("AutoLog"))
						End If
						myProcess.Kill()
					End If
				Else
					' The parameterless wait also lets redirected output finish draining, so
					' strOutput is complete before it is saved.
					myProcess.WaitForExit()
					'Save output if set
					If Data(7) = "1" Then
						If Data(10) = "1" Then
                            ' write output to variable
                            Save2Variable(orgData(11), strOutput)
							LogMessage(" • STDOUT saved to variable " & orgData(11), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
						End If
					End If
				End If
				If Data(7) = "1" Then
					myProcess.CancelOutputRead()
					myProcess.CancelErrorRead()
				End If
				If myProcess.HasExited = False Then
					' No exit code exists while the process is still running.
				ElseIf Data(8) = "1" Then
					' Only positive codes count as errors. Zero and negative codes are logged as
					' normal.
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
End Module
