Imports IWshRuntimeLibrary

Module modUnmapNetworkDrive

    ''' <summary>
    ''' Data(3)="UNC" cancels the connection to the UNC path Data(2); any other value unmaps the drive
    ''' letter Data(1). Open files do not keep the connection.
    ''' </summary>
    Friend Sub RunUnmapNetworkDrive(ByVal Data() As String, ByVal orgData() As String)
        Try
            Dim sName As String = Data(1)
            If Data(3) = "UNC" Then sName = Data(2)

            LogMessage("-- Disconnecting [" & sName & "] ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            Dim oNetwork As New WshNetwork
            oNetwork.RemoveNetworkDrive(sName, True, False)
            LogMessage("-- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

End Module
