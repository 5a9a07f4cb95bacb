' Adds an Active Directory account to a group by building a PowerShell script from the positional
' Data array and running it in an in-process pipeline. Each value is quoted through PsQuote, a
' credential is built from the supplied username and password, and Add-ADGroupMember is then
' called against the given server. Returned objects and error-stream entries are logged as errors,
' and exceptions never reach the caller.
Imports System.Management.Automation
Imports System.DirectoryServices
Imports System.DirectoryServices.AccountManagement
Imports System.Security.Principal

Module modADaddGroupMember

#Region "Command: addGroupMember"

    ' @OBJECT:Utente
    ' @COMMAND:addGroupMember
    ' @PRIORITY:MEDIUM
    ' @DESCRIPTION: -
    ' @REQUIREDFIELDS: {v_username,v_password,v_server} || {v_username,v_password,v_server,v_groupName,v_accountName}

    'Parameternames:
    'v_username
    'v_password
    'v_server
    'v_groupName
    'v_accountName

    Friend Sub RunADaddGroupMember(ByVal Data() As String, ByVal orgData() As String)

        Try
            ' Data is positional: 1 username, 2 password, 3 server, 4 group, 5 account; an array
            ' with fewer than six elements throws here and lands in the outer handler.
            LogMessage("-- Adding user [" & Data(5) & "] to AD group [" & Data(4) & "] ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            LogMessage(" • credentials: " & Data(1), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

            'https://docs.microsoft.com/en-us/powershell/module/activedirectory/add-adgroupmember?view=windowsserver2019-ps

            Dim vScriptMaster As String = ""
            vScriptMaster &= "$username=" & PsQuote(Data(1)) & ";" & vbCrLf
            vScriptMaster &= "$password=" & PsQuote(Data(2)) & ";" & vbCrLf
            ' PSCredential takes its password as a SecureString, so the plain text is appended one
            ' character at a time.
            vScriptMaster &= "$secstr = New-Object -TypeName System.Security.SecureString;" & vbCrLf
            vScriptMaster &= "$password.ToCharArray() | ForEach-Object {$secstr.AppendChar($_)};" & vbCrLf
            vScriptMaster &= "$MSOLCred = new-object -typename System.Management.Automation.PSCredential -argumentlist $username, $secstr;" & vbCrLf
            vScriptMaster &= "Add-ADGroupMember -Server " & PsQuote(Data(3)) & " -credential $MSOLCred -Identity " & PsQuote(Data(4)) & " -Members " & PsQuote(Data(5))

            Using myPowershell As PowerShell = PowerShell.Create()
                myPowershell.AddScript(vScriptMaster)

                Try

                    'Read feedbacks
                    For Each m As PSObject In myPowershell.Invoke()
                        ' Without -PassThru the cmdlet writes no output, so any returned object is
                        ' treated as an error.
                        LogMessage(">>> ERROR in " & gCommandName & ": " & m.BaseObject.ToString, LogMessageEnum.eError, True)
                    Next

                    Try
                        ' Non-terminating cmdlet errors do not make Invoke throw; they are read
                        ' from this stream instead.
                        For Each e In myPowershell.Streams.Error
                            LogMessage(">>> ERROR in " & gCommandName & ": " & e.Exception.Message, LogMessageEnum.eError, True)
                        Next
                    Catch ex As Exception
                        'critico
                    End Try

                Catch ex As Exception
                    LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
                Finally

                End Try

            End Using

            ' Logged even after errors, because the inner handlers absorb them.
            LogMessage("-- Done", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

        Catch ex As Exception

            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)

        End Try

    End Sub

    Private Function PsQuote(ByVal value As String) As String
        If value Is Nothing Then value = ""
        ' Escapes embedded single quotes and wraps the value, so O'Brien becomes 'O''Brien' and
        ' stays one literal; Nothing becomes ''.
        Return "'" & System.Management.Automation.Language.CodeGeneration.EscapeSingleQuotedStringContent(value) & "'"
    End Function

#End Region


End Module
