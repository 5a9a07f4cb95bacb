' Disconnects network-opened files that match a pattern, using the Windows openfiles.exe tool
' twice. RunCloseOpenFile finds the exe and runs it without arguments. It collects each output
' line into strOutput, joined by "]::[", then splits them back apart. Each line is tested against
' Data(1) as a regular expression, and for lines that start with a number, CloseOpenFile is called
' with that ID. CloseOpenFile reuses the exe path in strEXE, so it depends on RunCloseOpenFile
' having set it. It runs "/Disconnect /ID" for one entry and logs the tool's output.
Imports System.Text.RegularExpressions

Module modCloseOpenFile

	Private strEXE As String = ""
	Private strOutput As String = ""
	Private WithEvents myProcess As System.Diagnostics.Process
	Private Sub myProcess_OutputDataReceived(sender As Object, e As DataReceivedEventArgs) Handles myProcess.OutputDataReceived
		If e.Data = "" Then Return
		' "]::[" acts as the line separator for the later Split. A line that itself contains that
		' text would be cut into pieces.
		strOutput += e.Data & "]::["
	End Sub

	Private WithEvents myCloseFile As System.Diagnostics.Process
	Private Sub myCloseFile_OutputDataReceived(sender As Object, e As DataReceivedEventArgs) Handles myCloseFile.OutputDataReceived
		If e.Data = "" Then Return
		LogMessage(e.Data, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
	End Sub

	Friend Sub RunCloseOpenFile(ByVal Data() As String, ByVal orgData() As String)
		Try
			' [0] = CloseOpenFile
			' [1] = Filter (i.e. the path)

			LogMessage("-- Closing open file(s) ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
			' Data(1) is a regular expression, not a literal path. Backslashes must be escaped,
			' e.g. "C:\\Data", because in "C:\Data" the \D would mean "any non-digit".
			LogMessage(" • filter: " & Data(1), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

			' get openfile.exe file
			strEXE = Environ("WINDIR") & "\System32\openfiles.exe"
			' System32 is tried first, then SysWow64. If neither holds the exe, the command stops
			' before anything runs.
			If FileExists(strEXE) = False Then
				strEXE = Environ("WINDIR") & "\SysWow64\openfiles.exe"
				If FileExists(strEXE) = False Then
					LogMessage(">>> ERROR: OpenFiles.exe not found! Plugin aborted!", LogMessageEnum.eError, True)
					Exit Sub
				End If
			End If

			' The module field outlives each call, so it is cleared to avoid reprocessing lines
			' from an earlier run.
			strOutput = ""

			myProcess = New System.Diagnostics.Process
			With myProcess
				.StartInfo.FileName = strEXE
				.StartInfo.Arguments = ""
				.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
				.StartInfo.UseShellExecute = False
				.StartInfo.RedirectStandardError = True
				.StartInfo.RedirectStandardInput = False
				.StartInfo.RedirectStandardOutput = True
				.EnableRaisingEvents = True

				' run open file
				LogMessage(" • processing ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
				.Start()
				.BeginOutputReadLine()
				.BeginErrorReadLine()

				' wait for end
				While Not .HasExited
					Threading.Thread.Sleep(100)
				End While
				' Calling the parameterless WaitForExit after the polling loop lets the
				' asynchronous output events finish before strOutput is split.
				.WaitForExit()
				.CancelOutputRead()
				.CancelErrorRead()
			End With

			' split output and try to close matching files 
			Dim myData() As String = Split(strOutput, "]::[", -1, CompareMethod.Text)
			For Each strData As String In myData
				If strData = "" Then Continue For

				' Example: "17 bob Windows D:\x.txt" matches. The first Replace gives "17", which
				' differs from the line, so the line counts as an entry. The greedy second pattern
				' captures from the last "letter:" onward, giving "D:\x.txt". Lines without
				' leading digits come back unchanged and are skipped.
				If Regex.IsMatch(strData, Data(1)) Then
					Dim strID As String = Regex.Replace(strData, "^([0-9]+) .+", "$1")
					If strID <> strData Then
						CloseOpenFile(Regex.Replace(strData, ".+(.:.+)$", "$1"), strID)
					End If
				End If
			Next

			LogMessage("-- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

		Catch ex As Exception
			LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
		Finally
			If myProcess IsNot Nothing Then myProcess.Dispose()
		End Try
	End Sub

	Private Sub CloseOpenFile(ByVal strFilename As String, ByVal strID As String)
		Try
			LogMessage(" • closing file [" & strFilename & "] ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

			myCloseFile = New System.Diagnostics.Process
			With myCloseFile
				.StartInfo.FileName = strEXE
				' Only the ID is passed to the tool. strFilename is used only in the log message.
				.StartInfo.Arguments = "/Disconnect /ID " & strID
				.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
				.StartInfo.UseShellExecute = False
				.StartInfo.RedirectStandardError = True
				.StartInfo.RedirectStandardInput = False
				.StartInfo.RedirectStandardOutput = True
				.EnableRaisingEvents = True

				' run open file
				.Start()
				.BeginOutputReadLine()
				.BeginErrorReadLine()

				' wait for end
				While Not .HasExited
					Threading.Thread.Sleep(100)
				End While
				.WaitForExit()
				.CancelOutputRead()
				.CancelErrorRead()
			End With

		Catch ex As Exception
			LogMessage(">>> ERROR in CloseOpenFile: " & ex.Message, LogMessageEnum.eError, True)
		Finally
			' Disposed in Finally so the process handle is released even when starting or reading
			' fails.
			myCloseFile.Dispose()
		End Try
	End Sub

End Module
