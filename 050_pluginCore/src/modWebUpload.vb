Module modWebUpload

    ''' <summary>
    ''' Data(1) is the source file, Data(2) the destination URL (http or ftp), Data(3) and Data(4)
    ''' are user name and password and Data(5) the timeout in seconds.
    ''' </summary>
    Friend Sub RunWebUpload(ByVal Data() As String, ByVal orgData() As String)
        Try
            Dim iTimeout As Integer = 10
            If IsNumeric(Data(5)) Then iTimeout = CInt(Data(5))

            LogMessage("-- Uploading [" & Data(1) & "] to [" & Data(2) & "] .....", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            My.Computer.Network.UploadFile(Data(1), Data(2), Data(3), Data(4), False, iTimeout * 1000)
            LogMessage(" • upload done", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

End Module
