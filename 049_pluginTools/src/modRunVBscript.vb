''' <summary>
''' Loads VBScript source from Data(1) into a ScriptControl held in the module-level vbScript field,
''' after turning its MASTER_SEP_6 or MASTER_SEP_9 separators into line breaks. Data(2) = "1" lets
''' the control show UI, and Data(4) = "1" echoes the source to the log.
''' </summary>
Module modRunVBscript
    Private WithEvents vbScript As MSScriptControl.ScriptControl

#Region "External Functions"

    ''' <summary>
    ''' Raised by the ScriptControl when running script exceeds its timeout; the handler only logs,
    ''' and leaves the control as it is.
    ''' </summary>
    Private Sub vbScript_Timeout() Handles vbScript.Timeout

        LogMessage(">>> ERROR timeout in RunVBscript", LogMessageEnum.eError, True)

    End Sub

#End Region

    Friend Sub RunRunVBscript(ByVal Data() As String,
                               ByVal DataOrg() As String)


        Try
            If Data(1).Contains(MASTER_SEP_6) Then Data(1) = Replace(Data(1), MASTER_SEP_6, MASTER_SEP_9)

            LogMessage("Executing VBscript...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            If Data(4) = "1" Then LogMessage(Replace(Data(1), MASTER_SEP_9, vbCrLf), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

            ' A new control is created on every call and replaces the previous one in the
            ' WithEvents field, so Timeout is handled for the latest control.
            vbScript = New MSScriptControl.ScriptControlClass
            vbScript.Language = "VBScript"
            If Data(2) = "1" Then
                vbScript.AllowUI = True
            Else
                vbScript.AllowUI = False
            End If
            ' Script errors raised while adding the code surface as exceptions and are logged by
            ' the handler below.
            vbScript.AddCode(Replace(Data(1), MASTER_SEP_9, vbCrLf))

        Catch e As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & e.Message, LogMessageEnum.eError, True)
        End Try


    End Sub

End Module
