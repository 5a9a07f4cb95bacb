' Runs one Exchange mailbox action (create, enable, change or delete) for a single account, driven
' by a positional string array whose slot 14 names the action. RunManageExchangeMailbox fills
' defaults, logs what will happen and calls ExecuteExchange, then disposes whatever pipeline,
' PowerShell and runspace the module-level fields hold at that point. ExecuteExchange opens a
' remote PowerShell runspace with Basic authentication and builds up to five commands for the
' chosen action. It runs them in order, each in its own pipeline, and an error in command 1 or 2
' stops the rest. For create, enable and change it then reads back the mailbox's primary SMTP
' address, retries with up to two fallback addresses when it differs from the requested one, and
' stores the address it finally read in a runtime variable.
Option Explicit On
Option Strict On

Imports System.Management.Automation
Imports System.Management.Automation.Runspaces


Module modManageExchangeMailbox
    ''' <summary>
    ''' The three fields are shared by both methods: ExecuteExchange assigns them and the Finally
    ''' block of RunManageExchangeMailbox disposes them, so cleanup reaches objects created inside
    ''' ExecuteExchange.
    ''' </summary>
    Dim myRunspace As Runspace = Nothing
    Dim myPowershell As PowerShell = Nothing
    ''' <summary>
    ''' Reassigned for every command run, so only the last pipeline created is still referenced when
    ''' the Finally block disposes it.
    ''' </summary>
    Dim myPipeline As Pipeline = Nothing
    ' ############################################################################################
    ' Setup mailbox
    ' ############################################################################################
    Friend Sub RunManageExchangeMailbox(Data() As String, orgData() As String)
        ' Data holds the step's parameters by position; orgData is passed through so
        ' ExecuteExchange can read the variable name in its slot 18. Any exception escaping the
        ' body is logged as an error and not rethrown, so a caller never sees a failure from this
        ' Sub.
        Try
            ' The runspace created here is replaced in the field by the remote runspace that
            ' ExecuteExchange opens, and that remote one is what the Finally block disposes.
            myRunspace = RunspaceFactory.CreateRunspace      ' create empty runspace
            myPowershell = PowerShell.Create                 ' create empty powershell

            ' #############################################################
            ' PARAMETER HANDLING
            ' #############################################################
            If Data(12) = "" Then Data(12) = "0"  ' disable
            ' Blank flags become "0" because Data(13) is later passed through CBool, which throws
            ' on an empty string; "0" converts to False and "1" to True. Data(12) is only ever
            ' compared with "1", so "0" means add rather than remove.
            If Data(13) = "" Then Data(13) = "0"  ' disable
            ' Only the exact value "2013" changes behaviour later: any other server type, this
            ' default included, makes a given database name be passed to the mailbox commands.
            If Data(19) = "" Then Data(19) = "2010"  ' use Exchange 2010 as default

            ' Only logs the intended action; the same switch is repeated in ExecuteExchange, where
            ' it selects the commands. An unknown action still connects to the server but builds
            ' no commands.
            Select Case Data(14)
                ' Normal progress messages pass the AutoLog setting as the third argument, while
                ' errors and warnings pass True.
                Case "CREATE" : LogMessage("-- Creating mailbox/account [" & Data(7) & "] on domain [" & Data(2) & "] ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                Case "ENABLE" : LogMessage("-- Enable mailbox for account [" & Data(7) & "] on domain [" & Data(2) & "] ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                Case "CHANGE" : LogMessage("-- Changing mailbox for account [" & Data(7) & "] on domain [" & Data(2) & "] ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                Case "DELETE" : LogMessage("-- Deleting mailbox for account [" & Data(7) & "] on domain [" & Data(2) & "] ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                Case Else
                    LogMessage(">>> WARNING in " & gCommandName & ": unknown option selected!", LogMessageEnum.eWarning, True)
            End Select

            LogMessage(" • server type used is " & Data(19), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            ' The Boolean result is ignored; ExecuteExchange reports every outcome through
            ' LogMessage instead.
            ExecuteExchange(Data, orgData)

            ' Logged even when ExecuteExchange hit errors, because that function catches and logs
            ' its own exceptions rather than propagating them.
            LogMessage("-- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        Finally
            ' Disposal runs pipeline first, then PowerShell, then runspace, so the pipeline is
            ' released before the runspace it was created from.
            If myPipeline IsNot Nothing Then myPipeline.Dispose()
            If myPowershell IsNot Nothing Then myPowershell.Dispose()
            If myRunspace IsNot Nothing Then myRunspace.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Connects to Exchange, runs the action's commands and verifies the primary address. Slots
    ''' read: 1 connection URI, 2 domain, 3 database, 4 and 5 login, 6 organizational unit, 7 alias,
    ''' 8 and 9 first and last name, 10 secondary addresses, 11 new password, 15 to 17 the primary
    ''' address and two fallbacks, 20 and 21 delete options, 22 to 24 license type, usage location
    ''' and licenses.
    ''' </summary>
    Private Function ExecuteExchange(Data() As String, orgData() As String) As Boolean
        Try
            Dim ExchangeHost As String = "http://schemas.microsoft.com/powershell/Microsoft.Exchange"
            Dim CustomUsername As String = Data(4)
            Dim CustomPassword As String = Data(5)

            ' Get credentials from user input
            Dim oSecureString As New System.Security.SecureString
            ' The plain login password is copied character by character into a SecureString
            ' because PSCredential takes the password in that form; an empty password yields an
            ' empty SecureString.
            For Each c In CustomPassword
                oSecureString.AppendChar(c)
            Next
            Dim Credential As New PSCredential(CustomUsername, oSecureString)

            Dim wsManConnInfo As WSManConnectionInfo
            ' If Exchange is not registered as url then insert IP address here
            wsManConnInfo = New WSManConnectionInfo(New Uri(Data(1)), ExchangeHost, Credential)
            ' Basic authentication sends the given user name and password to the endpoint at
            ' Data(1), using the Exchange configuration name held in ExchangeHost.
            wsManConnInfo.AuthenticationMechanism = AuthenticationMechanism.Basic
            myRunspace = RunspaceFactory.CreateRunspace(wsManConnInfo)
            ' Opening makes the actual remote connection; if it throws, the outer Catch logs the
            ' error and no command is built or run.
            myRunspace.Open()

            ' The new account's password is converted to a SecureString as well, since New-Mailbox
            ' receives this object as its Password parameter.
            Dim PW As New System.Security.SecureString
            For Each c In Data(11)
                PW.AppendChar(c)
            Next

            ' #############################################################
            ' INIT
            ' #############################################################
            Dim Settings_Identity_String As String = ""
            ' Each Settings_ string is the log text written just before the matching command runs,
            ' so its content follows the command slot, not its name: in CHANGE the identity text
            ' lists secondary addresses and the email-address text announces the primary address.
            Dim Settings_EmailAddress_String As String = ""
            Dim Settings_PrimaryEmailAddress_String As String = ""
            Dim Settings_UsageLocation_String As String = ""
            Dim Settings_AddLicenses_String As String = ""

            ' define command types for later usage
            Dim myCommand1 As Command = Nothing
            ' A slot left Nothing is skipped in the MAIN section, which runs the commands strictly
            ' in the order 1 to 5.
            Dim myCommand2 As Command = Nothing
            Dim myCommand3 As Command = Nothing
            Dim myCommand4 As Command = Nothing
            Dim myCommand5 As Command = Nothing

            ' bErrorN chooses how pipeline errors of command N are logged: True logs them as
            ' errors (and, for commands 1 and 2, sets bStop), False logs them only as warnings.
            Dim bError1 As Boolean = True
            Dim bError2 As Boolean = True
            Dim bError3 As Boolean = True
            Dim bError4 As Boolean = True
            ' Set only by errors from command 1 or 2; commands 3 to 5 log their errors but never
            ' stop the chain.
            Dim bStop As Boolean = False   ' use this flag to stop further processing in cas of an error
            ' Exchange 2010 mode without primary SMTP address
            Dim Exchange2010_withoutPrimarySMTPaddress As Boolean = False

            ' #############################################################
            ' PRE-CHECKS before executing
            ' #############################################################

            ' prepare command 1: set database to mailbox
            If Data(3) <> "" Then
                ' Example: Data(3) = "DB01" with Data(19) = "2010" sets the flag, so Database is
                ' passed and a database line is logged; with Data(19) = "2013", or with an empty
                ' Data(3), the flag stays False and no Database parameter is added.
                If Data(19) <> "2013" Then
                    Exchange2010_withoutPrimarySMTPaddress = True
                End If
            End If
            ' prepare forma
            If Exchange2010_withoutPrimarySMTPaddress Then Settings_Identity_String = " • database: " & Data(3)

            ' This switch only prepares commands; nothing is sent to the server until the MAIN
            ' section.
            Select Case Data(14)
                Case "CREATE" '/////////////////////////////////////////////////////////////////////////////////// CREATE /////////////////////////////////////////
                    ' New-Mailbox creates the account and its mailbox together, so its errors set
                    ' bStop and skip every following Set-Mailbox and Office 365 command.
                    bError1 = True
                    myCommand1 = New Command("New-Mailbox")
                    If Exchange2010_withoutPrimarySMTPaddress Then myCommand1.Parameters.Add("Database", Data(3))
                    ' The display name is first and last name joined by a space, e.g. "Ann" and
                    ' "Lee" give "Ann Lee"; the user principal name is alias@domain.
                    myCommand1.Parameters.Add("Name", Data(8) & " " & Data(9))
                    myCommand1.Parameters.Add("Alias", Data(7))
                    myCommand1.Parameters.Add("UserPrincipalName", Data(7) & "@" & Data(2))
                    myCommand1.Parameters.Add("SamAccountName", Data(7))
                    myCommand1.Parameters.Add("FirstName", Data(8))
                    myCommand1.Parameters.Add("LastName", Data(9))
                    myCommand1.Parameters.Add("Password", PW)
                    ' CBool relies on the "0" default set in RunManageExchangeMailbox; "1" or
                    ' "True" turns on the password reset at next logon.
                    myCommand1.Parameters.Add("ResetPasswordOnNextLogon", CBool(Data(13)))

                    ' additional option to set a license!
                    If Data(22) <> "" Then
                        ' The license line is appended after any database line, so both appear in
                        ' the single log entry written before command 1.
                        Settings_Identity_String = Settings_Identity_String & " • LicenseType: " & Data(22) & vbCrLf
                        myCommand1.Parameters.Add("LicenseType", Data(22))
                    End If

                    If Data(6) <> "" Then
                        myCommand1.Parameters.Add("OrganizationalUnit", Data(6))
                    End If

                    ' add secondary email address
                    If Data(10) <> "" Then
                        bError2 = True
                        ' Secondary addresses need a separate Set-Mailbox call, made after the
                        ' mailbox exists and keyed by the alias.
                        myCommand2 = New Command("Set-Mailbox")
                        myCommand2.Parameters.Add("Identity", Data(7))

                        ' Data(12) = "1" switches from adding to removing; any other value, the
                        ' "0" default included, adds.
                        If Data(12) = "1" Then
                            ' remove an email address
                            Dim myHash As New Hashtable
                            ' Data(10) is split on semicolons; a Hashtable keyed "remove" is the
                            ' PowerShell form for taking entries out of a multi-valued property
                            ' instead of replacing it.
                            For Each myEmail In Data(10).Split(";"c)
                                myHash.Add("remove", myEmail)
                                Settings_EmailAddress_String &= " • remove SMTP email: " & myEmail & vbCrLf
                            Next
                            myCommand2.Parameters.Add("EmailAddresses", myHash)
                        Else
                            ' add an email address
                            Dim myArr As New ArrayList
                            ' Each address is prefixed "SMTP:", e.g. "a@x;b@x" becomes SMTP:a@x
                            ' and SMTP:b@x; a trailing semicolon yields an entry with an empty
                            ' address.
                            For Each myEmail In Data(10).Split(";"c)
                                myArr.Add("SMTP:" & myEmail)
                                Settings_EmailAddress_String &= " • set SMTP email: " & myEmail & vbCrLf
                            Next
                            myCommand2.Parameters.Add("EmailAddresses", myArr)
                        End If
                    End If

                    ' add primary email address
                    If Data(15) <> "" Then
                        Settings_PrimaryEmailAddress_String = " • setting primary SMTP email address to " & Data(15) & "..."
                        ' False keeps errors from this step at warning level, so a rejected
                        ' primary address does not stop later steps; the read-back section retries
                        ' with the fallbacks.
                        bError3 = False
                        myCommand3 = New Command("Set-Mailbox")
                        myCommand3.Parameters.Add("Identity", Data(7))
                        ' The address policy is switched off for this mailbox so that the explicit
                        ' PrimarySmtpAddress is accepted.
                        myCommand3.Parameters.Add("EmailAddressPolicyEnable", False)
                        myCommand3.Parameters.Add("PrimarySmtpAddress", Data(15))
                    End If

                    ' add usage location
                    If Data(23) <> "" Then
                        Settings_UsageLocation_String = " • UsageLocation: " & Data(23) & vbCrLf
                        ' Usage location and licenses are applied with Set-MsolUser and
                        ' Set-MsolUserLicense on the same remote runspace, addressed by
                        ' alias@domain rather than by alias.
                        myCommand4 = New Command("Set-MsolUser")
                        myCommand4.Parameters.Add("UserPrincipalName", Data(7) & "@" & Data(2))
                        If Data(23) <> "" Then myCommand4.Parameters.Add("UsageLocation", Data(23))
                    End If

                    ' add licenses
                    If Data(24) <> "" Then
                        Settings_AddLicenses_String = " • AddLicenses: " & Data(24) & vbCrLf
                        myCommand5 = New Command("Set-MsolUserLicense")
                        myCommand5.Parameters.Add("UserPrincipalName", Data(7) & "@" & Data(2))
                        If Data(24) <> "" Then myCommand5.Parameters.Add("AddLicenses", Data(24))
                    End If

                ' Enable-Mailbox attaches a mailbox to an existing account identified by Data(7);
                ' unlike CREATE there are no name, password, license or Office 365 steps.
                Case "ENABLE" '/////////////////////////////////////////////////////////////////////////////////// ENABLE /////////////////////////////////////////
                    bError1 = True

                    myCommand1 = New Command("Enable-Mailbox")
                    ' The Database parameter follows the same rule as in CREATE.
                    If Exchange2010_withoutPrimarySMTPaddress Then myCommand1.Parameters.Add("Database", Data(3))
                    myCommand1.Parameters.Add("Alias", Data(7))
                    myCommand1.Parameters.Add("Identity", Data(7))

                    ' add secondary email address
                    If Data(10) <> "" Then
                        bError2 = True
                        myCommand2 = New Command("Set-Mailbox")
                        myCommand2.Parameters.Add("Identity", Data(7))

                        If Data(12) = "1" Then
                            ' remove an email address
                            Dim myHash As New Hashtable
                            For Each myEmail In Data(10).Split(";"c)
                                myHash.Add("remove", myEmail)
                                Settings_EmailAddress_String &= " • remove SMTP email: " & myEmail & vbCrLf
                            Next
                            myCommand2.Parameters.Add("EmailAddresses", myHash)
                        Else
                            ' add an email address
                            Dim myArr As New ArrayList
                            For Each myEmail In Data(10).Split(";"c)
                                myArr.Add("SMTP:" & myEmail)
                                Settings_EmailAddress_String &= " • set SMTP email: " & myEmail & vbCrLf
                            Next
                            myCommand2.Parameters.Add("EmailAddresses", myArr)
                        End If
                    End If

                    If Data(15) <> "" Then
                        Settings_PrimaryEmailAddress_String = " • setting primary SMTP email address to " & Data(15) & "..."
                        bError3 = False
                        myCommand3 = New Command("Set-Mailbox")
                        myCommand3.Parameters.Add("Identity", Data(7))
                        myCommand3.Parameters.Add("EmailAddressPolicyEnable", False)
                        myCommand3.Parameters.Add("PrimarySmtpAddress", Data(15))
                    End If

                ' CHANGE shifts the slots: secondary addresses use command 1 and the primary
                ' address uses command 2. If Data(10) is blank, command 1 stays Nothing and only
                ' the primary address step runs.
                Case "CHANGE" '/////////////////////////////////////////////////////////////////////////////////// CHANGE /////////////////////////////////////////
                    ' add secondary email address
                    If Data(10) <> "" Then
                        bError1 = True
                        myCommand1 = New Command("Set-Mailbox")
                        myCommand1.Parameters.Add("Identity", Data(7))

                        If Data(12) = "1" Then
                            ' remove an email address
                            Dim myHash As New Hashtable
                            For Each myEmail In Data(10).Split(";"c)
                                myHash.Add("remove", myEmail)
                                Settings_Identity_String &= " • remove SMTP email: " & myEmail & vbCrLf
                            Next
                            myCommand1.Parameters.Add("EmailAddresses", myHash)
                        Else
                            ' add an email address
                            Dim myArr As New ArrayList
                            For Each myEmail In Data(10).Split(";"c)
                                myArr.Add("SMTP:" & myEmail)
                                Settings_Identity_String &= " • set SMTP email: " & myEmail & vbCrLf
                            Next
                            myCommand1.Parameters.Add("EmailAddresses", myArr)
                        End If
                    End If

                    If Data(15) <> "" Then
                        Settings_EmailAddress_String = " • setting primary SMTP email address to " & Data(15) & "..."
                        ' Because the primary address step sits in slot 2 here, bError2 is cleared
                        ' so that its errors stay at warning level and do not set bStop.
                        bError2 = False
                        myCommand2 = New Command("Set-Mailbox")
                        myCommand2.Parameters.Add("Identity", Data(7))
                        myCommand2.Parameters.Add("EmailAddressPolicyEnable", False)
                        myCommand2.Parameters.Add("PrimarySmtpAddress", Data(15))
                    End If
                ' Data(21) picks Disable-Mailbox, which removes only the mailbox, or
                ' Remove-Mailbox, which removes mailbox and account. Any other value leaves
                ' myCommand1 Nothing, the Parameters access below throws, and the outer Catch logs
                ' it without running anything.
                Case "DELETE" '/////////////////////////////////////////////////////////////////////////////////// DELETE /////////////////////////////////////////
                    bError1 = True
                    Select Case Data(21)
                        Case "DISABLE"
                            Settings_Identity_String &= vbCrLf & " • only mailbox will be deleted"
                            myCommand1 = New Command("Disable-Mailbox")
                        Case "REMOVE"
                            Settings_Identity_String &= vbCrLf & " • mailbox And account will be deleted"
                            myCommand1 = New Command("Remove-Mailbox")
                    End Select
                    If Exchange2010_withoutPrimarySMTPaddress Then myCommand1.Parameters.Add("Database", Data(3))
                    myCommand1.Parameters.Add(New CommandParameter("Identity", Data(7)))
                    ' Permanent is added only for REMOVE with Data(20) = "1"; Disable-Mailbox
                    ' never receives it.
                    If Data(21) = "REMOVE" And Data(20) = "1" Then
                        myCommand1.Parameters.Add(New CommandParameter("Permanent", True))
                        Settings_Identity_String &= vbCrLf & " • permanent: True"
                    End If
                    ' Confirm False suppresses the confirmation prompt these cmdlets would
                    ' otherwise raise, since the pipeline runs unattended.
                    myCommand1.Parameters.Add(New CommandParameter("Confirm", False))
                Case Else
                    ' No command is built, so MAIN runs nothing and the read-back section is
                    ' skipped as well.
                    LogMessage(">>> WARNING in " & gCommandName & ": unknown option selected!", LogMessageEnum.eWarning, True)
            End Select

            ' #############################################################
            ' MAIN
            ' #############################################################
            Dim i As Integer
            Dim myError As ErrorRecord
            ' Each command has its own Try, so an exception in one is logged with its slot number
            ' and the next slot is still attempted unless bStop was set.
            Try
                ' Command 1: identity settings
                If myCommand1 IsNot Nothing Then
                    LogMessage(Settings_Identity_String, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    ' A fresh pipeline is created for each command; Invoke runs it synchronously,
                    ' and non-terminating errors are collected in Pipeline.Error rather than
                    ' thrown.
                    myPipeline = myRunspace.CreatePipeline
                    myPipeline.Commands.Add(myCommand1)
                    myPipeline.Invoke()

                    If myPipeline.Error.Count > 0 Then
                        ' The count is read once before the loop, and each Read takes one
                        ' ErrorRecord off the error reader, so each collected error is logged
                        ' once.
                        For i = 1 To myPipeline.Error.Count
                            myError = CType(myPipeline.Error.Read, ErrorRecord)
                            If bError1 Then
                                LogMessage(">>> ERROR in " & gCommandName & ": " & myError.Exception.Message, LogMessageEnum.eError, True)
                                bStop = True
                            Else
                                LogMessage(">>> WARNING in " & gCommandName & ": " & myError.Exception.Message, LogMessageEnum.eWarning, True)
                            End If
                        Next
                    Else
                        LogMessage("-> executed ok", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    End If
                End If
            Catch ex As Exception
                LogMessage(">>> ERROR in Command1: " & ex.Message, LogMessageEnum.eError, True)
            End Try

            ' Command 2: secondary email setting
            Try
                ' The And operator evaluates both sides; with bStop True this command and all
                ' later ones are skipped.
                If myCommand2 IsNot Nothing And bStop = False Then
                    LogMessage(Settings_EmailAddress_String, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    myPipeline = myRunspace.CreatePipeline
                    myPipeline.Commands.Add(myCommand2)
                    myPipeline.Invoke()

                    If myPipeline.Error.Count > 0 Then
                        For i = 1 To myPipeline.Error.Count
                            myError = CType(myPipeline.Error.Read, ErrorRecord)
                            If bError2 Then
                                LogMessage(">>> ERROR in " & gCommandName & ": " & myError.Exception.Message, LogMessageEnum.eError, True)
                                bStop = True
                            Else
                                LogMessage(">>> WARNING in " & gCommandName & ": " & myError.Exception.Message, LogMessageEnum.eWarning, True)
                            End If
                        Next
                    Else
                        LogMessage("-> executed ok", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    End If
                End If
            Catch ex As Exception
                LogMessage(">>> ERROR in Command2: " & ex.Message, LogMessageEnum.eError, True)
            End Try

            ' Command 3: primary email setting
            Try
                ' This step never sets bStop, so commands 4 and 5 still run when setting the
                ' primary address failed.
                If myCommand3 IsNot Nothing And bStop = False Then
                    LogMessage(Settings_PrimaryEmailAddress_String, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    myPipeline = myRunspace.CreatePipeline
                    myPipeline.Commands.Add(myCommand3)
                    myPipeline.Invoke()

                    If myPipeline.Error.Count > 0 Then
                        For i = 1 To myPipeline.Error.Count
                            myError = CType(myPipeline.Error.Read, ErrorRecord)
                            If bError3 Then
                                LogMessage(">>> ERROR in " & gCommandName & ": " & myError.Exception.Message, LogMessageEnum.eError, True)
                            Else
                                LogMessage(">>> WARNING in " & gCommandName & ": " & myError.Exception.Message, LogMessageEnum.eWarning, True)
                            End If
                        Next
                    Else
                        LogMessage("-> executed ok", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    End If
                End If
            Catch ex As Exception
                LogMessage(">>> ERROR in Command3: " & ex.Message, LogMessageEnum.eError, True)
            End Try

            ' Command 4: usage location in Office365
            Try
                ' bError4 is never cleared, so errors from the usage location command are always
                ' logged at error level.
                If myCommand4 IsNot Nothing And bStop = False Then
                    LogMessage(Settings_UsageLocation_String, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    myPipeline = myRunspace.CreatePipeline
                    myPipeline.Commands.Add(myCommand4)
                    myPipeline.Invoke()

                    If myPipeline.Error.Count > 0 Then
                        For i = 1 To myPipeline.Error.Count
                            myError = CType(myPipeline.Error.Read, ErrorRecord)
                            If bError4 Then
                                LogMessage(">>> ERROR in " & gCommandName & ": " & myError.Exception.Message, LogMessageEnum.eError, True)
                            Else
                                LogMessage(">>> WARNING in " & gCommandName & ": " & myError.Exception.Message, LogMessageEnum.eWarning, True)
                            End If
                        Next
                    Else
                        LogMessage("-> executed ok", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    End If
                End If
            Catch ex As Exception
                LogMessage(">>> ERROR in Command4: " & ex.Message, LogMessageEnum.eError, True)
            End Try

            ' Command 5: license settings in Office365
            Try
                ' Licensing runs last, after the usage location has been set; its errors are
                ' logged, and as the final command nothing further is skipped.
                If myCommand5 IsNot Nothing And bStop = False Then
                    LogMessage(Settings_AddLicenses_String, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    myPipeline = myRunspace.CreatePipeline
                    myPipeline.Commands.Add(myCommand5)
                    myPipeline.Invoke()

                    If myPipeline.Error.Count > 0 Then
                        For i = 1 To myPipeline.Error.Count
                            myError = CType(myPipeline.Error.Read, ErrorRecord)
                            If bError3 Then
                                LogMessage(">>> ERROR in " & gCommandName & ": " & myError.Exception.Message, LogMessageEnum.eError, True)
                            Else
                                LogMessage(">>> WARNING in " & gCommandName & ": " & myError.Exception.Message, LogMessageEnum.eWarning, True)
                            End If
                        Next
                    Else
                        LogMessage("-> executed ok", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    End If
                End If
            Catch ex As Exception
                LogMessage(">>> ERROR in Command5: " & ex.Message, LogMessageEnum.eError, True)
            End Try

            ' #############################################################
            ' SPECIAL: save primary email address to variable?
            ' #############################################################
            Select Case Data(14)
                ' After any create, enable or change the mailbox is read again, so the address
                ' actually in effect is checked and stored whether or not Data(15) asked for one.
                Case "CREATE", "ENABLE", "CHANGE"
                    Dim Variable As String = ""
                    ' get email address
                    myCommand1 = New Command("Get-Mailbox")
                    myCommand1.Parameters.Add("Identity", Data(7))
                    myPipeline = myRunspace.CreatePipeline
                    myPipeline.Commands.Add(myCommand1)
                    ' The check message appears only when a primary address was requested;
                    ' otherwise the read just captures the current address.
                    If Data(15) <> "" Then LogMessage("-- Checking primary SMTP address ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

                    Dim result As ICollection(Of PSObject) = Nothing
                    ' Exceptions from Invoke are swallowed, leaving result Nothing; if the
                    ' pipeline also recorded no errors, the "no data returned" warning below is
                    ' logged.
                    Try
                        result = myPipeline.Invoke()
                    Catch exc As Exception
                    End Try
                    Try
                        ' Errors from Get-Mailbox, such as an alias that cannot be found, are
                        ' logged and skip the whole address check; Variable stays empty, so
                        ' nothing is saved.
                        If myPipeline.Error.Count > 0 Then
                            For i = 1 To myPipeline.Error.Count
                                myError = CType(myPipeline.Error.Read, ErrorRecord)
                                LogMessage(">>> ERROR in " & gCommandName & ": " & myError.Exception.Message, LogMessageEnum.eError, True)
                            Next
                        Else
                            Dim myVarBack As ICollection(Of PSObject)
                            Dim myVarBack2 As ICollection(Of PSObject)
                            If result IsNot Nothing Then
                                For Each res In result
                                    ' Example: Data(15) = "a@x" but the mailbox shows "b@x", with
                                    ' Data(16) = "c@x". Set-Mailbox sets c@x and Get-Mailbox
                                    ' rereads; a match logs ok. If it still differs and Data(17)
                                    ' is set, the same set-and-reread runs with fallback-2.
                                    Dim y As PSPropertyInfo = res.Properties.Item("PrimarySmtpAddress")
                                    If y IsNot Nothing Then
                                        ' Variable always holds the last address read, and that is
                                        ' what the Finally block saves, even when no required
                                        ' address matched.
                                        Variable = y.Value.ToString
                                        If Data(15) <> "" Then
                                            ' is a primary SMTP address required?
                                            If Variable = Data(15) Then
                                                LogMessage("-> Primary SMTP address is ok", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                                            Else
                                                ' primary SMTP address is not ok but fallback-1 configured
                                                If Data(16) <> "" Then
                                                    ' primary SMTP address is not ok -> trying fallback-1
                                                    LogMessage("-> primary SMTP address is [" & Variable & "], not ok, trying to set to fallback-1 [" & Data(16) & "]...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                                                    ' set primary SMTP
                                                    myCommand1 = New Command("Set-Mailbox")
                                                    myCommand1.Parameters.Add("Identity", Data(7))
                                                    myCommand1.Parameters.Add("EmailAddressPolicyEnable", False)
                                                    myCommand1.Parameters.Add("PrimarySmtpAddress", Data(16))
                                                    myPipeline = myRunspace.CreatePipeline
                                                    myPipeline.Commands.Add(myCommand1)
                                                    Try
                                                        myVarBack = myPipeline.Invoke()
                                                    Catch exc As Exception
                                                    End Try
                                                    ' check primary SMTP again
                                                    Variable = ""
                                                    ' Reading again after Set-Mailbox confirms the
                                                    ' change instead of relying on the Set call, whose
                                                    ' exceptions are ignored.
                                                    myCommand1 = New Command("Get-Mailbox")
                                                    myCommand1.Parameters.Add("Identity", Data(7))
                                                    myPipeline = myRunspace.CreatePipeline
                                                    myPipeline.Commands.Add(myCommand1)
                                                    Try
                                                        myVarBack = myPipeline.Invoke()
                                                    Catch exc As Exception
                                                    End Try

                                                    ' Only errors from the reread are inspected here;
                                                    ' any errors of the Set-Mailbox pipeline are dropped
                                                    ' when myPipeline is replaced.
                                                    If myPipeline.Error.Count > 0 Then
                                                        For i = 1 To myPipeline.Error.Count
                                                            myError = CType(myPipeline.Error.Read, ErrorRecord)
                                                            LogMessage(">>> ERROR in " & gCommandName & ": " & myError.Exception.Message, LogMessageEnum.eError, True)
                                                        Next
                                                    Else
                                                        If myVarBack IsNot Nothing Then
                                                            For Each MyMailbox In myVarBack
                                                                Dim y1 As PSPropertyInfo = MyMailbox.Properties.Item("PrimarySmtpAddress")
                                                                If y IsNot Nothing Then
                                                                    Variable = y1.Value.ToString
                                                                    ' is a primary SMTP address required?
                                                                    If Variable = Data(16) Then
                                                                        ' fallback-1 OK because primary SMTP addr is set to fallback-1!!!
                                                                        LogMessage("-> Primary SMTP address is ok", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                                                                    Else
                                                                        ' primary SMTP address is not ok but fallback-2 configured
                                                                        If Data(17) <> "" Then
                                                                            ' primary SMTP address is not ok AND Fallback-2 is called -> trying fallback-2
                                                                            LogMessage("-> primary SMTP address is [" & Variable & "], not ok, trying to set to fallback-2 [" & Data(17) & "]...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                                                                            ' set primary SMTP
                                                                            myCommand1 = New Command("Set-Mailbox")
                                                                            myCommand1.Parameters.Add("Identity", Data(7))
                                                                            myCommand1.Parameters.Add("EmailAddressPolicyEnable", False)
                                                                            myCommand1.Parameters.Add("PrimarySmtpAddress", Data(17))
                                                                            myPipeline = myRunspace.CreatePipeline
                                                                            myPipeline.Commands.Add(myCommand1)
                                                                            Try
                                                                                myVarBack2 = myPipeline.Invoke()
                                                                            Catch exc As Exception
                                                                            End Try
                                                                            ' check primary SMTP again
                                                                            Variable = ""
                                                                            myCommand1 = New Command("Get-Mailbox")
                                                                            myCommand1.Parameters.Add("Identity", Data(7))
                                                                            myPipeline = myRunspace.CreatePipeline
                                                                            myPipeline.Commands.Add(myCommand1)
                                                                            Try
                                                                                myVarBack2 = myPipeline.Invoke()
                                                                            Catch exc As Exception
                                                                            End Try

                                                                            If myPipeline.Error.Count > 0 Then
                                                                                For i = 1 To myPipeline.Error.Count
                                                                                    myError = CType(myPipeline.Error.Read, ErrorRecord)
                                                                                    LogMessage(">>> ERROR in " & gCommandName & ": " & myError.Exception.Message, LogMessageEnum.eError, True)
                                                                                Next
                                                                            Else
                                                                                If myVarBack2 IsNot Nothing Then
                                                                                    For Each MyMailbox2 In myVarBack2
                                                                                        Dim y2 As PSPropertyInfo = MyMailbox2.Properties.Item("PrimarySmtpAddress")
                                                                                        If y2 IsNot Nothing Then
                                                                                            Variable = y2.Value.ToString
                                                                                            ' is a primary SMTP address required?
                                                                                            If Variable = Data(17) Then
                                                                                                ' fallback-2 OK because primary SMTP addr is set to fallback-2!!!
                                                                                                LogMessage("-> Primary SMTP address is ok", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                                                                                            Else
                                                                                                ' Reached when neither the requested address nor
                                                                                                ' either fallback took effect; Variable still holds
                                                                                                ' the address last read and is saved anyway.
                                                                                                LogMessage(">>> ERROR: Could not set primary SMTP address!", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                                                                                            End If
                                                                                        End If
                                                                                    Next
                                                                                Else
                                                                                    LogMessage(">>> WARNING: there was no data returned!", LogMessageEnum.eSystemWarning, True)
                                                                                End If
                                                                            End If
                                                                        Else
                                                                            LogMessage(">>> WARNING: no fallback-2 email address configured!", LogMessageEnum.eWarning, True)
                                                                        End If
                                                                    End If
                                                                End If
                                                            Next
                                                        Else
                                                            LogMessage(">>> WARNING: there was no data returned!", LogMessageEnum.eSystemWarning, True)
                                                        End If
                                                    End If
                                                Else
                                                    ' Without fallback-1 the mismatch is only warned
                                                    ' about, and the differing address is still saved.
                                                    LogMessage(">>> WARNING: no fallback-1 email address configured!", LogMessageEnum.eWarning, True)
                                                End If
                                            End If
                                        End If
                                    End If
                                Next
                            Else
                                LogMessage(">>> WARNING: there was no data returned!", LogMessageEnum.eSystemWarning, True)
                            End If
                        End If
                    Catch ex As Exception
                        LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
                    Finally
                        ' Runs after a match, a mismatch or a caught exception; nothing is saved
                        ' when no address was read. The variable name is taken from orgData(18).
                        If Variable <> "" Then
                            Save2Variable(orgData(18), Variable)
                            LogMessage(" • primary SMTP address saved to variable " & orgData(18), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                        End If
                    End Try

            End Select

        Catch ex As Exception
            ' Catches failures from connecting or building commands, including DELETE with an
            ' unknown mode; every remaining step is skipped.
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try
        ' False is returned on every path, success included.
        Return False
    End Function

End Module
