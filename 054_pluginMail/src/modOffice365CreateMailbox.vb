Imports System.Management.Automation
Imports System.Management.Automation.Runspaces

''' <summary>
''' Creates an Office 365 mailbox for an existing on-premise account (Exchange hybrid): the on-premise
''' Exchange enables the remote mailbox, then, after the wait for the directory synchronisation, Office 365
''' gets the usage location and licence where they are given.
''' </summary>
Module modOffice365CreateMailbox

    Friend Sub RunOffice365CreateMailbox(ByVal Data() As String, ByVal orgData() As String)

        ' 1 Office365 PowerShell URL
        ' 2 Username, 3 Password
        ' 4 UserPrincipalName
        ' 5 Account name (SamAccountName)
        ' 6 Primary SMTP address
        ' 7 Licence type (optional)
        ' 8 Usage location (optional)
        ' 9 On-premise (Exchange PowerShell) URL
        '10 Wait time (sec.)
        '11 Remote routing address
        '12 Kerberos authentication for on-premise

        Try
            If Data(10) = "" Then Data(10) = "30"
            LogMessage("-- Creating Office365 mailbox for account [" & Data(5) & "] (" & Data(4) & ")...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            ' on-premise: mail-enable the account with its mailbox in Office 365
            Dim lEnable As New Command("Enable-RemoteMailbox")
            lEnable.Parameters.Add("Identity", Data(5))
            lEnable.Parameters.Add("RemoteRoutingAddress", Data(11))
            lEnable.Parameters.Add("PrimarySmtpAddress", Data(6))
            LogMessage(" • enabling remote mailbox on [" & Data(9) & "], remote routing address " & Data(11), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            If Not RunExchangeCommands(Data(9), Data(2), Data(3), If(Data(12) = "1", AuthenticationMechanism.Kerberos, AuthenticationMechanism.Basic), lEnable) Then Exit Sub

            ' Office 365: usage location and licence, once the account has been synchronised
            Dim lCommands As New List(Of Command)
            If Data(8) <> "" Then
                Dim lLocation As New Command("Set-MsolUser")
                lLocation.Parameters.Add("UserPrincipalName", Data(4))
                lLocation.Parameters.Add("UsageLocation", Data(8))
                lCommands.Add(lLocation)
                LogMessage(" • UsageLocation: " & Data(8), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            End If
            If Data(7) <> "" Then
                Dim lLicense As New Command("Set-MsolUserLicense")
                lLicense.Parameters.Add("UserPrincipalName", Data(4))
                lLicense.Parameters.Add("AddLicenses", Data(7))
                lCommands.Add(lLicense)
                LogMessage(" • AddLicenses: " & Data(7), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            End If
            If lCommands.Count > 0 Then
                LogMessage(" • waiting " & Data(10) & " sec. for the directory synchronisation...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                Threading.Thread.Sleep(Integer.Parse(Data(10)) * 1000)
                If Not RunExchangeCommands(Data(1), Data(2), Data(3), AuthenticationMechanism.Basic, lCommands.ToArray()) Then Exit Sub
            End If

            LogMessage("-- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try

    End Sub

    ''' <summary>
    ''' Runs the commands, in order, in a remote Exchange PowerShell session on strURL. The first command
    ''' that reports an error is logged and stops the rest (False).
    ''' </summary>
    Private Function RunExchangeCommands(strURL As String, strUsername As String, strPassword As String, lAuthentication As AuthenticationMechanism, ParamArray lCommands() As Command) As Boolean
        Dim lPassword As New Security.SecureString
        For Each c As Char In strPassword
            lPassword.AppendChar(c)
        Next
        Dim lConnection As New WSManConnectionInfo(New Uri(strURL), "http://schemas.microsoft.com/powershell/Microsoft.Exchange", New PSCredential(strUsername, lPassword))
        lConnection.AuthenticationMechanism = lAuthentication
        Using lRunspace As Runspace = RunspaceFactory.CreateRunspace(lConnection)
            lRunspace.Open()
            For Each lCommand As Command In lCommands
                Using lPipeline As Pipeline = lRunspace.CreatePipeline()
                    lPipeline.Commands.Add(lCommand)
                    lPipeline.Invoke()
                    If lPipeline.Error.Count > 0 Then
                        For i As Integer = 1 To lPipeline.Error.Count
                            LogMessage(">>> ERROR in " & gCommandName & ": " & CType(lPipeline.Error.Read(), ErrorRecord).Exception.Message, LogMessageEnum.eError, True)
                        Next
                        Return False
                    End If
                    LogMessage("-> " & lCommand.CommandText & " executed ok", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                End Using
            Next
        End Using
        Return True
    End Function

End Module
