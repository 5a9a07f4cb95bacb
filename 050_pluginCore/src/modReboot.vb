''' <summary>
''' Maps the command name in Data(1) to a WMI Win32Shutdown flag and asks each Win32_OperatingSystem
''' instance to log off, reboot or power down. It logs the command and any comment first.
''' </summary>
Module modReboot
#Region "Module Variables"
	''' <summary>
	''' Values follow the Win32Shutdown flag layout, where each forced variant is its base value
	''' plus 4: 2+4=6 and 8+4=12.
	''' </summary>
	Private Enum ShutdownOptions
		nLogOff = 0
		nReboot = 2
		nForceLogOff = 4
		nForceReboot = 6
		nPowerDown = 8
		nForcePowerDown = 12
	End Enum
#End Region

	Friend Sub RunReboot(ByVal Data() As String, ByVal DataOrg() As String)
		Try
			'Log to UI 
			LogMessage(Data(1), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
			'Log the comment to log... 
			If Data(2) <> "" Then
				LogMessage("Comment: " & Data(2), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
				LogEvent(Data(1) & vbNewLine & Data(2), EventLogEntryType.Information)
			End If

			' A name not listed here falls through, so no shutdown call is made.
			Select Case Data(1)
				Case "Reboot"
					MyShutdown(ShutdownOptions.nReboot)
				Case "Forced Reboot"
					MyShutdown(ShutdownOptions.nForceReboot)
				Case "Shutdown"
					MyShutdown(ShutdownOptions.nPowerDown)
				Case "Forced Shutdown"
					MyShutdown(ShutdownOptions.nForcePowerDown)
				Case "Logoff"
					MyShutdown(ShutdownOptions.nLogOff)
				Case "Forced Logoff"
					MyShutdown(ShutdownOptions.nForceLogOff)
			End Select
		Catch ex As Exception
			LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
		End Try
	End Sub

	Private Sub MyShutdown(ByVal nOption As ShutdownOptions)
		Try
			' The {(Shutdown)} moniker asks for the shutdown privilege that Win32Shutdown needs.
			' Failures are logged here and not rethrown.
			For Each objOperatingSystem As Object In GetObject("winmgmts:{(Shutdown)}").ExecQuery("Select * from Win32_OperatingSystem")
				objOperatingSystem.Win32Shutdown(nOption)
			Next
		Catch ex As Exception
			LogMessage(">>> ERROR in MyShutdown: " & ex.Message, LogMessageEnum.eError, True)
		End Try
	End Sub
End Module
