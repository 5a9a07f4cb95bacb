' Copies a single file to or from a remote host with the IPWorks Rcp component. One Data value
' chooses the direction and another chooses the protocol. Firewall and login settings are applied
' only when they are non-empty. The component is kept in a module field, created for each run and
' disposed in Finally.
Imports System.Threading
Imports nsoftware.IPWorks

Module modRCP

    ''' <summary>
    ''' Shared by the whole module, so only one copy can use it at a time; it is Nothing between
    ''' runs.
    ''' </summary>
    Dim WithEvents lRCP As Rcp

    ''' <summary>
    ''' Data(5) is always the local file and Data(6) the remote file. Data(7) holds the direction,
    ''' and any value other than "GET" means upload.
    ''' </summary>
    Friend Sub RunRCP(ByVal Data() As String, ByVal orgData() As String)

        ' 0 RCP Settings
        ' 1 Server = SERVER
        ' 2 Timeout = TIMEOUT
        ' 3 Access
        ' 4 Username = USERNAME
        ' 5 Password = PASSWORD
        ' 6 File/Folder
        ' 7 SourceFile = SOURCEFILE
        ' 8 DestFile = DESTFILE
        ' 9 Protocol
        '10 Method = PROTOCOL
        '11 Firewall
        '12 AutoDetect = FIREWALLDETECT
        '13 FirewallType = FIREWALLTYPE
        '14 FirewallHost = FIREWALLHOST
        '15 FirewallPort = FIREWALLPORT
        '16 FirewallUser = FIREWALLUSER
        '17 FirewallPassword = FIREWALLPASSWORD

        Try

            If Data(7) = "GET" Then
                ' The log text lists the source first, so for a download the remote file comes
                ' before the local one.
                LogMessage("-- RCP get [" & Data(6) & "] to [" & Data(5) & "]...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            Else
                LogMessage("-- RCP put [" & Data(5) & "] to [" & Data(6) & "]...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            End If

            lRCP = New Rcp

            With lRCP
                ' Tells the component that no GUI message loop is available.
                .Config("GuiAvailable=False")

                ' Port 0 leaves the choice of local port to the system.
                .LocalPort = 0
                .RemoteHost = Data(1)
                ' Data(2) is passed unchanged, unlike the POP3 module, which multiplies its
                ' timeout by 1000.
                .Timeout = Integer.Parse(Data(2))

                ' Data(8) must be the name of an RcpProtocols member; the log below has a message
                ' only for values 0 and 1.
                .Protocol = [Enum].Parse(GetType(RcpProtocols), Data(8))
                Select Case .Protocol
                    Case 0
                        LogMessage(" • protocol set to rexec", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                    Case 1
                        LogMessage(" • protocol set to rshell", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                End Select

                ' Configure Firewall
                .Firewall.AutoDetect = Data(9)
                ' The AutoDetect flag is set from the string in Data(9) through VB's implicit
                ' conversion, so text that does not convert to Boolean throws.
                If .Firewall.AutoDetect Then
                    LogMessage(" • firewall set to autodetect", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                Else
                    LogMessage(" • firewall set to " & Data(10), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                End If
                ' Firewall and account fields are set only when non-empty, so a blank value keeps
                ' the component's default.
                If Not Data(10) = "" Then .Firewall.FirewallType = [Enum].Parse(GetType(nsoftware.IPWorks.FirewallTypes), Data(10))
                If Not Data(11) = "" Then .Firewall.Host = Data(11)
                If Not Data(12) = "" Then .Firewall.Port = Int32.Parse(Data(12))
                If Not Data(13) = "" Then .Firewall.User = Data(13)
                If Not Data(14) = "" Then .Firewall.Password = Data(14)

                If Not Data(3) = "" Then .User = Data(3)
                If Not Data(4) = "" Then .Password = Data(4)

                .LocalFile = Data(5)
                .RemoteFile = Data(6)

                LogMessage(" • copying...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                ' Blocks until the transfer finishes or the component throws.
                If Data(7) = "GET" Then
                    .GetFile()
                Else
                    .PutFile()
                End If

            End With

        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        Finally
            ' Disposing in Finally frees the component even after an error, and clearing the field
            ' makes the next run build a new one.
            If lRCP IsNot Nothing Then
                lRCP.Dispose()
                lRCP = Nothing
            End If
        End Try

    End Sub

End Module
