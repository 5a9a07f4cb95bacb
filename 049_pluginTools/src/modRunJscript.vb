''' <summary>
''' Runs JScript source through the MSScriptControl ScriptControl. The code in Data(1) has its
''' separators turned into newlines and is passed to AddCode; Data(2) chooses whether the script may
''' show UI, and Data(4) whether the source is logged. The control's Timeout event logs an error,
''' and its Error event does nothing.
''' </summary>
Module modRunJscript

    Private WithEvents vbScript As MSScriptControl.ScriptControl

    Private Sub vbScript_Error() Handles vbScript.Error
	End Sub

    Private Sub vbScript_Timeout() Handles vbScript.Timeout
		LogMessage(">>> ERROR timeout in RunJscript", LogMessageEnum.eError, True)
	End Sub


    '--------------------------------------------------------------------------------
    Friend Sub RunRunJscript(ByVal Data() As String, ByVal DataOrg() As String)
        '--------------------------------------------------------------------------------
        '   Modified:   11/17/2014
        '--------------------------------------------------------------------------------
        Try

			'*** Cleanup: if '|' exists, then assume that we must replace it with '¿'
			If Data(1).Contains(MASTER_SEP_6) = True Then Data(1) = Replace(Data(1), MASTER_SEP_6, MASTER_SEP_9)

			LogMessage("Executing Jscript...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

			'*** Show jscript code in logfile if -debug/-verbose is used
			If Data(4) = "1" Then LogMessage(Replace(Data(1), MASTER_SEP_9, vbNewLine), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

			vbScript = New MSScriptControl.ScriptControlClass
            vbScript.Language = "JScript"
            If Data(2) = "1" Then
                vbScript.AllowUI = True
            Else
                vbScript.AllowUI = False
            End If
			' AddCode runs the script's top-level statements as the code is added.
			vbScript.AddCode(Replace(Data(1), MASTER_SEP_9, vbNewLine))

		Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

End Module
