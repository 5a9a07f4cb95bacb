' Removes an Active Directory account from a group through a PowerShell script assembled from the
' positional Data array and run in an in-process pipeline. Every argument passes through PsQuote,
' a PSCredential is built from the given username and password, and Remove-ADGroupMember runs
' against the named server without prompting. Output objects and error-stream records are logged
' as errors, and exceptions are caught and logged rather than rethrown.
Imports System.Management.Automation
Imports System.DirectoryServices
Imports System.DirectoryServices.AccountManagement
Imports System.Security.Principal

Module modADremoveGroupMember

#Region "Command: removeGroupMember"

    ' @OBJECT:Utente
    ' @COMMAND:removeGroupMember
    ' @PRIORITY:MEDIUM
    ' @DESCRIPTION: -
    ' @REQUIREDFIELDS: {v_username,v_password,v_server} || {v_username,v_password,v_server,v_groupName,v_accountName}

    'Parameternames:
    'v_username
    'v_password
    'v_server
    'v_groupName
    'v_accountName

    Friend Sub RunADremoveGroupMember(ByVal Data() As String, ByVal orgData() As String)

        Try
            ' Index 1 is the username, 2 the password, 3 the server, 4 the group and 5 the account
            ' to remove; a shorter array raises an exception caught by the outer handler.
            LogMessage("-- Removing user [" & Data(5) & "] from AD group [" & Data(4) & "] ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            LogMessage(" • credentials: " & Data(1), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

            'https://docs.microsoft.com/en-us/powershell/module/activedirectory/remove-adgroupmember?view=windowsserver2019-ps

            Dim vScriptMaster As String = ""
            vScriptMaster &= "$username=" & PsQuote(Data(1)) & ";" & vbCrLf
            vScriptMaster &= "$password=" & PsQuote(Data(2)) & ";" & vbCrLf
            vScriptMaster &= "$secstr = New-Object -TypeName System.Security.SecureString;" & vbCrLf
            ' The password literal is turned into a SecureString character by character because
            ' the credential constructor needs that type.
            vScriptMaster &= "$password.ToCharArray() | ForEach-Object {$secstr.AppendChar($_)};" & vbCrLf
            vScriptMaster &= "$MSOLCred = new-object -typename System.Management.Automation.PSCredential -argumentlist $username, $secstr;" & vbCrLf
            ' -Confirm:$false suppresses the confirmation prompt, which a hosted pipeline with no
            ' interactive user could not answer.
            vScriptMaster &= "Remove-ADGroupMember -Server " & PsQuote(Data(3)) & " -credential $MSOLCred -Identity " & PsQuote(Data(4)) & " -Members " & PsQuote(Data(5)) & " -Confirm:$false"

            Using myPowershell As PowerShell = PowerShell.Create()
                myPowershell.AddScript(vScriptMaster)

                Try

                    'Read feedbacks
                    For Each m As PSObject In myPowershell.Invoke()
                        ' The cmdlet normally returns nothing, so each object received here is
                        ' logged as a failure.
                        LogMessage(">>> ERROR in " & gCommandName & ": " & m.BaseObject.ToString, LogMessageEnum.eError, True)
                    Next

                    Try
                        ' Errors that do not stop the pipeline are gathered in this stream rather
                        ' than thrown; a failure while reading it is ignored.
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

            ' Written even when errors were reported, since they are caught above.
            LogMessage("-- Done", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

        Catch ex As Exception

            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)

        End Try

    End Sub

    Private Function PsQuote(ByVal value As String) As String
        If value Is Nothing Then value = ""
        ' Single quotes inside the value are escaped before wrapping, so a'b becomes 'a''b' and a
        ' null value becomes ''.
        Return "'" & System.Management.Automation.Language.CodeGeneration.EscapeSingleQuotedStringContent(value) & "'"
    End Function

#End Region


End Module
