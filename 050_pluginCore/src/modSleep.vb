''' <summary>
''' Sleeps for Data(1) times Data(2) milliseconds (5 and 1000 give 5000 ms), logging before and
''' after.
''' </summary>
Module modSleep
	Friend Sub RunSleep(ByVal Data() As String, ByVal DataOrg() As String)
		Try
			LogMessage("Sleeping for " & (Val(Data(2)) * Val(Data(1))).ToString & " ms.....", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
			' CInt throws on non-numeric text, which the Catch logs.
			System.Threading.Thread.Sleep(CInt(Data(1)) * CInt(Data(2)))
			LogMessage("Sleep done.", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
		Catch ex As Exception
			LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
		End Try
	End Sub
End Module
