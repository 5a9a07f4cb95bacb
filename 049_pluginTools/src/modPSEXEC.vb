''' <summary>
''' Builds a PsExec command line from the positional Data array, runs the executable named in
''' Data(4) with a hidden window, and blocks until it exits or a timeout counted in seconds runs
''' out, then logs its exit code. The module-level timer and counter work together with the wait
''' loop in RunPSEXEC: each one-second Elapsed event raises intTimer, and the loop compares it
''' against the timeout. Two command lines are built side by side, one passed to the process and one
''' for the log with the password masked. The process handle is released in Finally on every path.
''' </summary>
Module modPSEXEC

	Private WithEvents lTimer As New Timers.Timer(1000)
	Private intTimer As Integer = 0
	Private myProcess As Process

	''' <summary>
	''' Runs once per second while the timer is started, so intTimer counts elapsed seconds for the
	''' wait loop in RunPSEXEC.
	''' </summary>
	Private Sub lTimer_Elapsed(sender As Object, e As Timers.ElapsedEventArgs) Handles lTimer.Elapsed
		intTimer += 1
	End Sub

	Friend Sub RunPSEXEC(ByVal Data() As String, ByVal orgData() As String)
		'--------------------------------------------------------------------------------
		' Modified: 1/16/2013
		'--------------------------------------------------------------------------------

		Try
			LogMessage("-- Running PsExec ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
			'--- File exists?
			If Not FileExists(Data(4)) Then
				LogMessage(">>> ERROR in PsExec: PsExec executable not found!", LogMessageEnum.eError, True)
				Exit Sub
			End If

			Dim lCmdLine As String = ""
			Dim lCmdLine2 As String = ""
			Dim lTimeout As Integer = 0

			'--- Get timeout
			If IsNumeric(Data(19)) Then lTimeout = Integer.Parse(Data(19))
			' A missing, non-numeric or zero timeout becomes Integer.MaxValue, so the wait loop in
			' effect waits until the process exits.
			If lTimeout = 0 Then lTimeout = Integer.MaxValue

			'***
			'*** Cleanup: if '|' exists, then assume that we must replace it with '¿'
			'***
			If Data(1).Contains(MASTER_SEP_6) = True Then Data(1) = Replace(Data(1), MASTER_SEP_6, MASTER_SEP_9)

			'***
			'*** Remote systems
			'***
			Dim lParams() As String = Split(Data(1), MASTER_SEP_9, , vbTextCompare)
			' Each non-empty host becomes a "\\host," target, so two hosts give "\\srvA,\\srvB,"
			' and the next step cuts the trailing comma.
			For Each lTemp As String In lParams
				If lTemp <> "" Then lCmdLine &= "\\" & lTemp & ","
			Next
			If lCmdLine.Substring(lCmdLine.Length - 1, 1) = "," Then lCmdLine = lCmdLine.Substring(0, lCmdLine.Length - 1)

			'***
			'*** Username & password
			'***
			If Data(5) <> "" Then
				lCmdLine &= " -u " & Data(5)
			End If
			' The log copy is taken here, after the user name but before the password, so the
			' logged line shows "{password}" instead of the real value; each later option is
			' appended to both strings to keep them matching.
			lCmdLine2 = lCmdLine
			If Data(6) <> "" Then
				lCmdLine &= " -p " & Data(6)
				lCmdLine2 &= " -p {password}"
			End If

			'***
			'*** Working directory
			'***
			If Data(8) <> "" Then
				lCmdLine &= " -n " & Data(8)
				lCmdLine2 &= " -n " & Data(8)
			End If

			'***
			'*** Permissions: elevated or limited
			'***
			Select Case Data(12)
				Case "ELEVATED"
					lCmdLine &= " -h"
					lCmdLine2 &= " -h"
				Case "LIMITED"
					lCmdLine &= " -l"
					lCmdLine2 &= " -l"
			End Select

			'***
			'*** System account?
			'***
			If Data(14) = "1" Then
				lCmdLine &= " -s"
				lCmdLine2 &= " -s"
			End If

			'***
			'*** Copy file to remote system
			'***
			If Data(9) = "1" Then
				lCmdLine &= " -c -f"
				lCmdLine2 &= " -c -f"
			End If

			'***
			'*** Simulate interactivity
			'***
			If Data(7) <> "" Then
				lCmdLine &= " -w " & Data(7)
				lCmdLine2 &= " -w " & Data(7)
			End If

			'***
			'*** Don't show user profile on remote system
			'***
			If Data(10) = "1" Then
				lCmdLine &= " -d"
				lCmdLine2 &= " -d"
			End If

			'***
			'*** Priority class
			'***
			Select Case Data(13)
				Case "BelowNormal"
					lCmdLine &= " -belownormal"
					lCmdLine2 &= " -belownormal"
				Case "AboveNormal"
					lCmdLine &= " -abovenormal"
					lCmdLine2 &= " -abovenormal"
				Case "High"
					lCmdLine &= " -high"
					lCmdLine2 &= " -high"
				Case "Realtime"
					lCmdLine &= " -realtime"
					lCmdLine2 &= " -realtime"
			End Select

			'***
			'*** Program exe file
			'***
			lCmdLine &= " " & Data(2)
			lCmdLine2 &= " " & Data(2)

			'***
			'*** Add command line params
			'*** 
			lCmdLine &= " " & Data(3)
			lCmdLine2 &= " " & Data(3)

			'***
			'*** Start process
			'***
			myProcess = New Process
			myProcess.StartInfo.FileName = Data(4)
			myProcess.StartInfo.Arguments = lCmdLine
			myProcess.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
			myProcess.StartInfo.UseShellExecute = True
			myProcess.StartInfo.RedirectStandardInput = False
			myProcess.StartInfo.RedirectStandardOutput = False
			myProcess.StartInfo.RedirectStandardError = False
			myProcess.StartInfo.CreateNoWindow = False
			myProcess.StartInfo.ErrorDialog = False
			myProcess.EnableRaisingEvents = False
			myProcess.Start()
			LogMessage(" • PsExec started, PID=" & myProcess.Id.ToString(), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
			LogMessage(" • commandline: " & lCmdLine2, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

			'*** Set timer
			intTimer = 0
			' Assigning a new timer to the WithEvents field moves the Handles wiring to it, so
			' lTimer_Elapsed keeps counting; intTimer was reset just before so a count left over
			' from a previous run does not shorten this one.
			lTimer = New Timers.Timer(1000)
			lTimer.Start()

			'*** wait for process to end
			Do While Not myProcess.HasExited And intTimer < lTimeout
				System.Threading.Thread.Sleep(100)
			Loop
			lTimer.Stop()

			'*** Timeout reached?
			If Not myProcess.HasExited Then
				LogMessage(" • timeout: terminating process...", LogMessageEnum.eError, True)
				myProcess.Kill()
				' Waiting after Kill makes sure the process has exited, so ExitCode can be read
				' below.
				myProcess.WaitForExit()
			End If

			'*** Exit code
			If Data(15) = "1" Then
				'*** Log erors
				If myProcess.ExitCode > 0 Then
					' When Data(15) is "1", only positive exit codes are logged as errors and
					' always written; zero and negative codes follow the normal AutoLog setting.
					LogMessage(" • exitcode=" & myProcess.ExitCode.ToString(), LogMessageEnum.eError, True)
				Else
					LogMessage(" • exitcode=" & myProcess.ExitCode.ToString(), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
				End If
			Else
				'*** Log all exitcodes
				LogMessage(" • exitcode=" & myProcess.ExitCode.ToString(), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
			End If

			'*** End logging
			LogMessage("-- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

		Catch ex As Exception
			LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
		Finally
			'*** Close process handle
			If myProcess IsNot Nothing Then
				' Runs whether the process finished, was killed or an exception was thrown.
				myProcess.Close()
				myProcess.Dispose()
			End If
		End Try

	End Sub

End Module
