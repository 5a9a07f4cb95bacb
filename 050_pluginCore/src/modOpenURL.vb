Module modOpenURL

    ''' <summary>
    ''' Data(1) is the URL, opened with the program the system has for it.
    ''' </summary>
    Friend Sub RunOpenURL(ByVal Data() As String, ByVal orgData() As String)
        Try
            LogMessage("-- Opening URL [" & Data(1) & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            Process.Start(Data(1))
        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

End Module
