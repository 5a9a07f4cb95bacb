' Joins one or more source files into a target file by building a hidden cmd.exe "copy a + b
' target" command. Data(1) lists the sources, separated by MASTER_SEP_9 or MASTER_SEP_6, and
' Data(2) is the target. Data(4)="1" creates the target's folder, Data(5) picks the ASCII or
' BINARY switch, and Data(6)="1" sends copy's output to the log. The process is kept in the
' WithEvents field myProcess so that its two handlers log each output and error line as it
' arrives.
Imports System.IO

Module modAppendFile

	Private WithEvents myProcess As System.Diagnostics.Process
	Private Sub myProcess_ErrorDataReceived(sender As Object, e As DataReceivedEventArgs) Handles myProcess.ErrorDataReceived
		' Empty lines are skipped. So is the Nothing sent when the stream closes, because in VB
		' Nothing = "" is True.
		If e.Data = "" Then Return
		LogMessage(e.Data, LogMessageEnum.eError, True)
	End Sub

	Private Sub myProcess_OutputDataReceived(sender As Object, e As DataReceivedEventArgs) Handles myProcess.OutputDataReceived
		If e.Data = "" Then Return
		LogMessage(e.Data, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
	End Sub

	Friend Sub RunAppendFile(ByVal Data() As String, ByVal orgData() As String)
		Try
			LogMessage("-- Executing AppendFile...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
			Dim myCommand As String = ""

			' Every name is wrapped in double quotes on the command line, so a quote inside a name
			' would end the argument early.
			If Data(1).Contains("""") OrElse Data(2).Contains("""") Then
				LogMessage(">>> ERROR in " & gCommandName & ": invalid character in file name", LogMessageEnum.eError, True)
				Exit Sub
			End If

			If Data(4) = "1" Then
				If DirectoryExists(Path.GetDirectoryName(Data(2))) = False Then
					Directory.CreateDirectory(Path.GetDirectoryName(Data(2)))
					LogMessage("Created directory [" & Path.GetDirectoryName(Data(2)) & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
				End If
			End If

			' The target is removed first so that copy creates it anew from the listed sources
			' only.
			If FileExists(Data(2)) Then
				File.Delete(Data(2))
			End If

			myCommand = "/c copy "

			' Converting one separator into the other lets a single Split handle both forms.
			If Data(1).Contains(MASTER_SEP_6) Then
				Data(1) = Replace(Data(1), MASTER_SEP_6, MASTER_SEP_9)
			End If

			Dim myData() As String = Split(Data(1), MASTER_SEP_9, -1, CompareMethod.Text)
			For Each myfile As String In myData
				If myfile = "" Then Continue For
				LogMessage(Data(5) & "-append [" & myfile & "] to [" & Data(2) & "].....", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

				' Example: sources a.txt and b.txt with BINARY build /c copy "a.txt" /B + "b.txt"
				' /B + . Any other Data(5) value adds no switch.
				myCommand += """" & myfile & """"
				Select Case Data(5)
					Case "ASCII"
						myCommand += " /A"
					Case "BINARY"
						myCommand += " /B"
				End Select
				myCommand += " + "
			Next

			If myCommand <> "" Then
				' Dropping the last two characters removes the final "+ " and keeps the space
				' before the target. The example above ends as /c copy "a.txt" /B + "b.txt" /B
				' "t.txt" /B.
				myCommand = Left(myCommand, myCommand.Length - 2)
				myCommand += """" & Data(2) & """"

				Select Case Data(5)
					Case "ASCII"
						myCommand += " /A"
					Case "BINARY"
						myCommand += " /B"
				End Select

				myProcess = New System.Diagnostics.Process
				myProcess.StartInfo.FileName = "cmd.exe"
				myProcess.StartInfo.Arguments = myCommand
				myProcess.StartInfo.WindowStyle = System.Diagnostics.ProcessWindowStyle.Hidden
				myProcess.StartInfo.UseShellExecute = False
				myProcess.StartInfo.RedirectStandardError = True
				myProcess.StartInfo.RedirectStandardInput = False
				' Without redirection, copy's output is not read by this code and never reaches
				' the log.
				If Data(6) = "1" Then
					myProcess.StartInfo.RedirectStandardOutput = True
				Else
					myProcess.StartInfo.RedirectStandardOutput = False
				End If
				myProcess.EnableRaisingEvents = True
				myProcess.Start()
				If Data(6) = "1" Then
					myProcess.BeginOutputReadLine()
				End If
				myProcess.BeginErrorReadLine()

				' The parameterless WaitForExit blocks with no timeout. It also waits until the
				' asynchronous readers have delivered every redirected line, so nothing is lost
				' before the reads are cancelled.
				myProcess.WaitForExit()

				If Data(6) = "1" Then
					myProcess.CancelOutputRead()
				End If
				myProcess.CancelErrorRead()

				myProcess.Close()
			End If

			LogMessage("-- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

		Catch ex As Exception
			LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
		End Try
	End Sub

End Module
