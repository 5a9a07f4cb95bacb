Imports IWshRuntimeLibrary

Module modMapNetworkDrive

    ''' <summary>
    ''' Data(1) is the drive letter ("Z:"), Data(2) the UNC path, Data(3) and Data(4) user name and password
    ''' (empty: the current logon). Data(5)="0" makes only the connection to the UNC path; any other value,
    ''' also the empty one of an imported command, maps the drive letter.
    ''' </summary>
    Friend Sub RunMapNetworkDrive(ByVal Data() As String, ByVal orgData() As String)
        Try
            Dim sLocalName As String = ""
            If Data(5) <> "0" Then sLocalName = Data(1)

            If sLocalName <> "" Then
                LogMessage("-- Mapping drive [" & sLocalName & "] to [" & Data(2) & "] ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            Else
                LogMessage("-- Connecting to [" & Data(2) & "] ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            End If

            Dim oNetwork As New WshNetwork
            If Data(3) <> "" Then
                LogMessage(" • username=" & Data(3), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                oNetwork.MapNetworkDrive(sLocalName, Data(2), False, Data(3), Data(4))
            Else
                oNetwork.MapNetworkDrive(sLocalName, Data(2), False)
            End If

            LogMessage("-- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

End Module
