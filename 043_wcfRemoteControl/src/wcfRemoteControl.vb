Imports System.ServiceModel
Imports ExportDLL
Imports System.Management
Imports System.ServiceProcess
Imports System.Text
Imports System.IO
Imports System.Windows.Forms

''' <summary>
''' One instance of this class serves every client, and calls may run at the same time. The fields
''' below and the module-level collections it uses (gClients, cUsers, gPools, colFileTransferStatus)
''' are therefore shared across threads. In this class, only the colFileTransferStatus accesses are
''' wrapped in SyncLock.
''' </summary>
<ServiceBehavior(InstanceContextMode:=InstanceContextMode.Single, ConcurrencyMode:=ConcurrencyMode.Multiple)> Public Class wcfRemoteControl
    Implements IwcfRemoteControl

    ''' <summary>
    ''' Supplies the values the service builds on: the startup and config paths, the shared ini
    ''' name, the service name prefix, NumDaemons, the certificate key compared in the file-transfer
    ''' methods, and the remote-control version.
    ''' </summary>
    Private gInfo As New ProductInfo
    ''' <summary>
    ''' Holds gInfo.rcVersion once the constructor has run. VersionOK compares the client's version
    ''' with it as an exact string, so "5.1" and "5.1.0" count as different.
    ''' </summary>
    Private reqVersion As String = ""
    ''' <summary>
    ''' Read by Started. It becomes True only at the end of a constructor run with no exception, and
    ''' again when Reset finishes. Clients can use it to tell a half-initialised host from a ready
    ''' one.
    ''' </summary>
    Private bStarted As Boolean = False

    ''' <summary>
    ''' Steps run in a fixed order. Configuration must load before gLogfile is built, because the
    ''' log path comes from gConfiguration.Logdir. LogMessage is used only after that. Accounts and
    ''' pools load before the daemon list, and bStarted is set last.
    ''' </summary>
    Public Sub New()
        Try

            bStarted = False

            ' Sets the MASTER_SEP_* separator values first. Many Task replies and request
            ' parameters are split or joined on them, for example the "account" rights record and
            ' the pool list.
            Call SET_MASTER_SEPARATORS()

            reqVersion = gInfo.rcVersion

            ' --- Load Config
            Call LoadConfiguration()
            ' The shared ini is read from gInfo.StartupDir\Config. The later pool load and the
            ' config download and save tasks build their path from Application.StartupPath
            ' instead.
            Call LoadConfigurationShared(gInfo.StartupDir & "\Config\" & gInfo.SharedIni)
            ' Reads credentials after both configuration files are loaded. Reset calls this again
            ' after clearing all user sessions.
            Call SetupCredentials()
            ' Builds the log path from the configured log directory and service name. For example,
            ' Logdir "D:\Logs" and ServiceName "Svc" give "D:\Logs\Svcrc.log".
            gLogfile = gConfiguration.Logdir & "\" & gInfo.ServiceName & "rc.log"

            LogMessage("=== STARTUP " & reqVersion & " ===")
            LogMessage("=== Server Type: " & gConfiguration.ValidationServerOption)

            ' --- Load Users
            Call LoadAccounts()

            ' --- Initialize Pools
            Call CheckLoadPooling(Application.StartupPath & "\Config\" & gInfo.SharedIni)

            ' --- Set Daemons
            gDaemons = New Collection
            ' Creates one clsDaemon for each number from 1 to NumDaemons. Each one's Instance is
            ' its number as text, and its key is "D" plus that number ("D1", "D2", ...). A
            ' NumDaemons of 0 leaves gDaemons empty.
            For idx As Integer = 1 To gInfo.NumDaemons
                Dim dItem As New clsDaemon
                dItem.Instance = idx.ToString
                gDaemons.Add(dItem, "D" & idx.ToString)
            Next

            LogMessage("=== STARTUP COMPLETE ===")
            ' This is the only place the constructor marks the host as started. Any exception in
            ' the steps above skips it, so Started keeps returning False.
            bStarted = True
        Catch ex As Exception
            ' Startup errors go to the Windows event log under the source ServiceName & "rc". The
            ' service log file may not be set up yet when the failure happens.
            EventLog.WriteEntry(gInfo.ServiceName & "rc", "New: " & ex.ToString, EventLogEntryType.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Returns whether the constructor, or the most recent Reset, has completed.
    ''' </summary>
    Public Function Started() As Boolean Implements IwcfRemoteControl.Started
        Return bStarted
    End Function

    Public Sub Shutdown() Implements IwcfRemoteControl.Shutdown
        Try
            ' Delegates cleanup to myShutdown. Any exception is appended with a timestamp to
            ' Logging\wcfRemoteControl_error.log under StartupDir, not to the service log.
            Call myShutdown()
            MyBase.Finalize()
        Catch ex As Exception
            File.AppendAllText(gInfo.StartupDir & "\Logging\wcfRemoteControl_error.log", "[" & DateTime.Now.ToString & "][SHUTDOWN] " & ex.Message & vbCrLf, Encoding.Default)
        End Try
    End Sub

    ''' <summary>
    ''' Reads AccessControl under HKLM\Software\&lt;Company&gt;\&lt;ProductNameShort&gt;\Manager and
    ''' decrypts it with this machine's ID. The result is "0" when the decrypted text is exactly
    ''' "AccessControlDisabled", when the value is absent, or when anything throws (including a
    ''' missing key, where regKey is Nothing). Any other decrypted text gives "1".
    ''' </summary>
    Public Function CanLogon() As String Implements IwcfRemoteControl.CanLogon
        Dim res As Object = "0"
        Try
            Using regKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Manager")
                res = regKey.GetValue("AccessControl")
            End Using
            If res IsNot Nothing Then
                res = DecryptString128Bit(res.ToString, GetMachineID)
                If res.ToString = "AccessControlDisabled" Then
                    res = "0"
                Else
                    res = "1"
                End If
            Else
                res = "0"
            End If
        Catch ex As Exception
            res = "0"
        End Try
        Return res.ToString
    End Function

    ''' <summary>
    ''' Logs every check with the client's computer name. It replies "OK" on an exact match;
    ''' otherwise it returns the server's own version. For example, client "5.1" against server
    ''' "5.2" returns "5.2". The empty reply is reached only if logging throws.
    ''' </summary>
    Public Function VersionOK(ByVal strComputername As String, ByVal strVersion As String) As String Implements IwcfRemoteControl.VersionOK
        Try
            LogMessage(">>> Version check [" & strComputername & "] [" & strVersion & "], current version [" & reqVersion & "]")
            If strVersion = reqVersion Then
                Return "OK"
            Else
                Return reqVersion
            End If
        Catch ex As Exception
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Single text dispatcher for most client requests. strTask picks the operation, and strParams
    ''' carries its arguments by position, with a different meaning per task. A case that ends
    ''' without its own Return drops out of the Select to the final Return "". That also happens
    ''' when the outer Catch logs an error, for example when too few parameters are supplied.
    ''' </summary>
    Public Function Task(ByVal strSessionID As String, ByVal strTask As String, ByVal ParamArray strParams() As String) As String Implements IwcfRemoteControl.Task
        ' Only "getlockeddaemons" sets this. When it is set, the Finally block refreshes the
        ' caller's lastActivity after the reply is chosen.
        Dim bUpdateActivityTimer As Boolean = False
        Try

            Dim myRes As Object = Nothing
            Dim myPath As String = ""

            ' Tasks that call ValidClient pass a label naming the operation. Most mutating tasks
            ' also log the acting client via ClientInfo before or after doing the work.
            Select Case strTask

                ' The format puts a dot between minutes and seconds. For example, 14:05:09 is
                ' returned as "14:05.09".
                Case "getsystemtime"
                    Return Format(Date.Now, "HH:mm.ss")

                Case "getlockeddaemons"
                    ' The Return below still runs the Finally block, so this flag makes the
                    ' session's lastActivity update even though the task returns at once.
                    bUpdateActivityTimer = True
                    Return lockedDaemonList

                Case "gettransactions"
                    Return GetTransactions(strParams(0))

                Case "ping"
                    ' Returns the Boolean from ValidClient as the text "True" or "False", so a
                    ' client can check whether its session is still accepted.
                    Return ValidClient(strSessionID, "Ping").ToString

                Case "registerremoteserver"
                    ' --- Any server can register
                    LogMessage("Server [" & strParams(0) & "] has registered as validation client")
                    Return DecryptString128Bit(File.ReadAllText(Application.StartupPath & "\accounts.dat", System.Text.Encoding.Default), GetMachineID)

                Case "getremotedaemons"
                    Return GetRemoteDaemons(strParams(0))

                Case "sendmessage"
                    ' The three parameters are passed on unchanged. "OK" is returned whenever
                    ' SendMessage does not throw. An exception is logged by the outer Catch, and
                    ' the reply is then "".
                    Call SendMessage(strParams(0), strParams(1), strParams(2))
                    Return "OK"

                Case "getmessage"
                    Try
                        ' Messages are consumed once. A non-empty message is copied out and then
                        ' cleared, so the next call gets nothing until a new one is set. An empty
                        ' message, or an unknown session (where Item throws), drops through to the
                        ' final empty reply.
                        If CType(cUsers.Item(strSessionID), clsUser).Message <> "" Then
                            myRes = CType(cUsers.Item(strSessionID), clsUser).Message
                            CType(cUsers.Item(strSessionID), clsUser).Message = ""
                            Return myRes
                        End If
                    Catch ex As Exception
                        Return ""
                    End Try

                Case "getlogfilename"
                    ' A client that fails validation falls out of the Select and receives "".
                    If ValidClient(strSessionID, "GetLogfileName") = True Then
                        Return GetLogfileName(strParams(0), strParams(1))
                    End If

                ' Parameters: (0) the client's computer name, (1) the account name, (2) the
                ' password.
                Case "requestlogon"
                    ' ----------------------------------------------------------------------
                    ' --- Process a logon request. Check:
                    ' --- - if logon is already being used
                    ' --- - if a user can handle multiple instances
                    ' --- - if HOST OS max users is already occurred
                    ' ----------------------------------------------------------------------
                    Try
                        Dim tmpClient As New clsClient
                        Dim ResponseString As String

                        ' Logon validates the credentials and fills tmpClient with its Account and
                        ' SessionID. A successful result starts with "OK", and any extra text
                        ' after "OK:" is passed on to the client. Any other text is a failure
                        ' reason.
                        ResponseString = Logon(strParams(1), strParams(2), tmpClient)
                        If ResponseString.StartsWith("OK") Then

                            ' --- Multi instance? Then user is not in "verified accounts", check if there are any other sessions with the same account
                            If tmpClient.Account.MultiInstance = True Then
                                ' Accounts allowed several instances skip the CheckMultiInstance
                                ' test further down. They are registered straight away, and this
                                ' branch always returns before that test.
                                tmpClient.clientComputer = strParams(0)
                                tmpClient.Account.Username = strParams(1)

                                ' --- We can add the user itself
                                gClients.Add(tmpClient, tmpClient.SessionID)

                                ' --- Add logging session
                                AddLogon(CType(gClients.Item(tmpClient.SessionID), clsClient).Account, tmpClient.SessionID, strParams(0))
                                ' Logins checked by a remote validation server are logged with
                                ' that server's name. A login is logged as a plain "Logon" when
                                ' the server option is not "REMOTE", or when the account is ADMIN
                                ' in any letter case.
                                If gConfiguration.ValidationServerOption <> "REMOTE" Or strParams(1).ToUpper = "ADMIN" Then

                                    LogMessage("[" & ClientInfo(tmpClient.SessionID) & "] Logon")
                                Else
                                    LogMessage("[" & ClientInfo(tmpClient.SessionID) & "] Logon [validated by " & gConfiguration.RemoteLoginServerName.ToUpper & "]")

                                End If

                                ' --- Return the SessionID
                                If ResponseString = "OK" Then
                                    Return "OK:" & tmpClient.SessionID
                                Else
                                    ' Appends Logon's extra text after the session ID. For
                                    ' example, ResponseString "OK:WARN" with SessionID "abc" gives
                                    ' "OK:abc:WARN". If the text starts with "OK" but has no
                                    ' colon, the regex does not match, so the whole string is
                                    ' appended.
                                    Return "OK:" & tmpClient.SessionID & ":" & System.Text.RegularExpressions.Regex.Replace(ResponseString, "OK:(.+)", "$1")
                                End If
                            End If

                            ' --- Check if the user is already logged on - if so, then SKIP because already verified as only single instance
                            If CheckMultiInstance(strParams(1)) = False Then
                                ' CheckMultiInstance returning False means this single-instance
                                ' account already has a session. The client gets "OK:MULTI" with
                                ' no session ID, and tmpClient is discarded without being added to
                                ' gClients.
                                LogMessage("User [" & strParams(1) & "](" & strParams(0) & ") is already logged-on")
                                Return "OK:MULTI"
                            End If

                            ' This repeats the registration, logging and reply steps of the
                            ' multi-instance branch above. A change to one branch normally needs
                            ' the same change in the other.
                            tmpClient.clientComputer = strParams(0)
                            tmpClient.Account.Username = strParams(1)

                            ' --- We can add the user itself
                            gClients.Add(tmpClient, tmpClient.SessionID)

                            ' --- Add logging session
                            AddLogon(CType(gClients.Item(tmpClient.SessionID), clsClient).Account, tmpClient.SessionID, strParams(0))

                            If gConfiguration.ValidationServerOption <> "REMOTE" Or strParams(1).ToUpper = "ADMIN" Then
                                LogMessage("[" & ClientInfo(tmpClient.SessionID) & "] Logon")
                            Else
                                LogMessage("[" & ClientInfo(tmpClient.SessionID) & "] Logon [validated by " & gConfiguration.RemoteLoginServerName.ToUpper & "]")
                            End If

                            ' --- Return the SessionID
                            If ResponseString = "OK" Then
                                Return "OK:" & tmpClient.SessionID
                            Else
                                Return "OK:" & tmpClient.SessionID & ":" & System.Text.RegularExpressions.Regex.Replace(ResponseString, "OK:(.+)", "$1")
                            End If
                        Else
                            ' --- Account validation failed
                            If gConfiguration.ValidationServerOption <> "REMOTE" Or strParams(1).ToUpper = "ADMIN" Then
                                ' The failure is logged as user@computer with Logon's reason. The
                                ' same local-versus-remote wording rule is used as for successful
                                ' logins.
                                LogMessage("LogonFailed:" & strParams(1) & "@" & strParams(0) & " (" & ResponseString & ")")
                            Else
                                LogMessage("LogonFailed:" & strParams(1) & "@" & strParams(0) & " [access denied by " & gConfiguration.RemoteLoginServerName.ToUpper & "] (" & ResponseString & ")")
                            End If
                            ' The failure text from Logon goes back to the client unchanged, so
                            ' clients can show the reason.
                            Return ResponseString
                        End If
                    Catch ex As Exception
                        LogMessage(">>> ERROR in RequestLogon:" & ex.Message, LogMessageEnum.eError)
                    End Try
                    ' Reached only when the inner Try caught an exception, for example a missing
                    ' parameter or a session ID already present in gClients.
                    Return "ERROR:"

                Case "validateuser"
                    ' Only parameters (1) and (2) are used. Position (0) is kept so the layout
                    ' matches "requestlogon".
                    Return ValidateUser(strParams(1), strParams(2))

                Case "account"
                    Try
                        ' Builds one record with every field followed by MASTER_SEP_7. The order
                        ' is: authorized daemons, CreateWorkflows, DeleteWorkflows, Description,
                        ' EditVariables, Enabled, ChangePassword, ManageDatabases, ManageServices,
                        ' MultiInstance, QueryDatabase, SaveConfiguration, an empty field,
                        ' EditSharedVariables, ViewVariables, ViewSharedVariables, Administrator,
                        ' ManageAccounts. Flags are written as "1" or "0".
                        If ValidClient(strSessionID, "Account") Then
                            Dim tmpRights As String = ""
                            Dim ChangeRights As clsUserRights = CType(gClients.Item(strSessionID), clsClient).Account
                            With ChangeRights

                                ' --- If we are working as single validation server, then we need to adapt user rights!
                                If gConfiguration.ValidationServerOption = "REMOTE" And gConfiguration.RemoteLoginServerName <> "" Then
                                    For Each xx As clsServer In .colServers
                                        Dim mcName As String = xx.Server.ToUpper
                                        ' Drops a port suffix, so "srv1:8000" is compared as
                                        ' "SRV1".
                                        If mcName.Contains(":") Then mcName = mcName.Split(":")(0)
                                        ' Accepts the bare machine name, or a dotted name starting
                                        ' with it plus a dot. On machine SRV1, "srv1" and
                                        ' "srv1.corp.local" match, while "srv10.corp" does not.
                                        If mcName = Environment.MachineName.ToUpper Or (mcName.Contains(".") = True And mcName.StartsWith(Environment.MachineName.ToUpper & ".") = True) Then
                                            ' The first matching server entry is used, and Exit
                                            ' For stops the scan. If no entry matches, tmpRights
                                            ' stays empty and the client receives "".
                                            tmpRights = tmpRights & xx.AuthorizedDaemons & MASTER_SEP_7

                                            If ChangeRights.CreateWorkflows = True Then tmpRights = tmpRights & "1" & MASTER_SEP_7 Else tmpRights = tmpRights & "0" & MASTER_SEP_7
                                            If ChangeRights.DeleteWorkflows = True Then tmpRights = tmpRights & "1" & MASTER_SEP_7 Else tmpRights = tmpRights & "0" & MASTER_SEP_7
                                            tmpRights = tmpRights & ChangeRights.Description & MASTER_SEP_7
                                            If ChangeRights.EditVariables = True Then tmpRights = tmpRights & "1" & MASTER_SEP_7 Else tmpRights = tmpRights & "0" & MASTER_SEP_7
                                            If ChangeRights.Enabled = True Then tmpRights = tmpRights & "1" & MASTER_SEP_7 Else tmpRights = tmpRights & "0" & MASTER_SEP_7
                                            If ChangeRights.ChangePassword = True Then tmpRights = tmpRights & "1" & MASTER_SEP_7 Else tmpRights = tmpRights & "0" & MASTER_SEP_7

                                            If ChangeRights.ManageDatabases = True Then tmpRights = tmpRights & "1" & MASTER_SEP_7 Else tmpRights = tmpRights & "0" & MASTER_SEP_7
                                            If ChangeRights.ManageServices = True Then tmpRights = tmpRights & "1" & MASTER_SEP_7 Else tmpRights = tmpRights & "0" & MASTER_SEP_7
                                            If ChangeRights.MultiInstance = True Then tmpRights = tmpRights & "1" & MASTER_SEP_7 Else tmpRights = tmpRights & "0" & MASTER_SEP_7
                                            If ChangeRights.QueryDatabase = True Then tmpRights = tmpRights & "1" & MASTER_SEP_7 Else tmpRights = tmpRights & "0" & MASTER_SEP_7
                                            If ChangeRights.SaveConfiguration = True Then tmpRights = tmpRights & "1" & MASTER_SEP_7 Else tmpRights = tmpRights & "0" & MASTER_SEP_7
                                            ' Writes an empty field between SaveConfiguration and
                                            ' EditSharedVariables. It keeps the later flags at the
                                            ' positions clients read them from, so it must stay.
                                            tmpRights = tmpRights & MASTER_SEP_7
                                            If ChangeRights.EditSharedVariables = True Then tmpRights = tmpRights & "1" & MASTER_SEP_7 Else tmpRights = tmpRights & "0" & MASTER_SEP_7
                                            If ChangeRights.ViewVariables = True Then tmpRights = tmpRights & "1" & MASTER_SEP_7 Else tmpRights = tmpRights & "0" & MASTER_SEP_7
                                            If ChangeRights.ViewSharedVariables = True Then tmpRights = tmpRights & "1" & MASTER_SEP_7 Else tmpRights = tmpRights & "0" & MASTER_SEP_7
                                            If ChangeRights.Administrator = True Then tmpRights = tmpRights & "1" & MASTER_SEP_7 Else tmpRights = tmpRights & "0" & MASTER_SEP_7
                                            If ChangeRights.ManageAccounts = True Then tmpRights = tmpRights & "1" & MASTER_SEP_7 Else tmpRights = tmpRights & "0" & MASTER_SEP_7
                                            Exit For
                                        End If
                                    Next
                                Else
                                    ' In local mode, the account's own AuthorizedDaemons is used.
                                    ' The rest of the record is written in exactly the same order
                                    ' as the remote branch.
                                    tmpRights = tmpRights & .AuthorizedDaemons & MASTER_SEP_7
                                    If ChangeRights.CreateWorkflows = True Then tmpRights = tmpRights & "1" & MASTER_SEP_7 Else tmpRights = tmpRights & "0" & MASTER_SEP_7
                                    If ChangeRights.DeleteWorkflows = True Then tmpRights = tmpRights & "1" & MASTER_SEP_7 Else tmpRights = tmpRights & "0" & MASTER_SEP_7
                                    tmpRights = tmpRights & ChangeRights.Description & MASTER_SEP_7
                                    If ChangeRights.EditVariables = True Then tmpRights = tmpRights & "1" & MASTER_SEP_7 Else tmpRights = tmpRights & "0" & MASTER_SEP_7
                                    If ChangeRights.Enabled = True Then tmpRights = tmpRights & "1" & MASTER_SEP_7 Else tmpRights = tmpRights & "0" & MASTER_SEP_7
                                    If ChangeRights.ChangePassword = True Then tmpRights = tmpRights & "1" & MASTER_SEP_7 Else tmpRights = tmpRights & "0" & MASTER_SEP_7

                                    If ChangeRights.ManageDatabases = True Then tmpRights = tmpRights & "1" & MASTER_SEP_7 Else tmpRights = tmpRights & "0" & MASTER_SEP_7
                                    If ChangeRights.ManageServices = True Then tmpRights = tmpRights & "1" & MASTER_SEP_7 Else tmpRights = tmpRights & "0" & MASTER_SEP_7
                                    If ChangeRights.MultiInstance = True Then tmpRights = tmpRights & "1" & MASTER_SEP_7 Else tmpRights = tmpRights & "0" & MASTER_SEP_7
                                    If ChangeRights.QueryDatabase = True Then tmpRights = tmpRights & "1" & MASTER_SEP_7 Else tmpRights = tmpRights & "0" & MASTER_SEP_7
                                    If ChangeRights.SaveConfiguration = True Then tmpRights = tmpRights & "1" & MASTER_SEP_7 Else tmpRights = tmpRights & "0" & MASTER_SEP_7
                                    ' Same empty placeholder field as in the remote branch,
                                    ' keeping both record layouts identical.
                                    tmpRights = tmpRights & MASTER_SEP_7
                                    If ChangeRights.EditSharedVariables = True Then tmpRights = tmpRights & "1" & MASTER_SEP_7 Else tmpRights = tmpRights & "0" & MASTER_SEP_7
                                    If ChangeRights.ViewVariables = True Then tmpRights = tmpRights & "1" & MASTER_SEP_7 Else tmpRights = tmpRights & "0" & MASTER_SEP_7
                                    If ChangeRights.ViewSharedVariables = True Then tmpRights = tmpRights & "1" & MASTER_SEP_7 Else tmpRights = tmpRights & "0" & MASTER_SEP_7
                                    If ChangeRights.Administrator = True Then tmpRights = tmpRights & "1" & MASTER_SEP_7 Else tmpRights = tmpRights & "0" & MASTER_SEP_7
                                    If ChangeRights.ManageAccounts = True Then tmpRights = tmpRights & "1" & MASTER_SEP_7 Else tmpRights = tmpRights & "0" & MASTER_SEP_7
                                End If

                            End With
                            ChangeRights = Nothing

                            ' The rights record is returned. A session that fails ValidClient, or
                            ' an exception, drops through to "".
                            Return tmpRights
                        End If
                    Catch ex As Exception
                    End Try

                ' Unknown sessions are ignored without an error. The reply is always the final
                ' empty string.
                Case "requestlogoff"
                    Try
                        If ClientExists(strSessionID) = True Then
                            ' The description is taken before RemoveLogon, so the log line can
                            ' still name the session being removed. It is logged only when
                            ' RemoveLogon reports that it removed something.
                            Dim mySessionInfo As String = ClientInfo(strSessionID)
                            If RemoveLogon(strSessionID) = True Then LogMessage("[" & mySessionInfo & "] Logoff")
                        End If
                    Catch ex As Exception
                        LogMessage(">>> ERROR in RequestLogoff:" & ex.Message, LogMessageEnum.eError)
                    End Try

                Case "numdaemons"
                    ' Unauthorised callers get "0" rather than an empty string.
                    If ValidClient(strSessionID, "numDaemons") Then Return gInfo.NumDaemons.ToString Else Return "0"

                Case "poolinfo"
                    If ValidClient(strSessionID, "PoolInfo") Then
                        ' Reloads the pool definitions from the shared ini on every call, so
                        ' edited pools appear without a restart. Only initialised pools are
                        ' listed, each as name, MASTER_SEP_A, its daemon list, then MASTER_SEP_7.
                        CheckLoadPooling(Application.StartupPath & "\Config\" & gInfo.SharedIni)
                        Dim TmpRes As String = ""
                        For Each xx As clsPool In gPools
                            If xx.varInitialized Then TmpRes = TmpRes & xx.varName & MASTER_SEP_A & xx.varDaemons & MASTER_SEP_7
                        Next
                        Return TmpRes
                    Else
                        Return ""
                    End If

                Case "poolstart"
                    Try
                        If ValidClient(strSessionID, "PoolStart") Then
                            ' A rejected session gets "0". If PoolStart throws, the error is
                            ' logged and the case drops through to the final "" rather than "0".
                            Return PoolStart(strSessionID, strParams(0))
                        Else
                            Return "0"
                        End If
                    Catch ex As Exception
                        LogMessage(">>> ERROR in PoolStart:" & ex.Message, LogMessageEnum.eError)
                    End Try

                Case "poolstop"
                    Try
                        If ValidClient(strSessionID, "PoolStop") Then
                            Return PoolStop(strSessionID, strParams(0))
                        Else
                            Return "0"
                        End If
                    Catch ex As Exception
                        LogMessage(">>> ERROR in PoolStop:" & ex.Message, LogMessageEnum.eError)
                    End Try

                Case "ekey"
                    If ValidClient(strSessionID, "eKey") Then
                        ' Returns the same machine ID this class uses as the key for
                        ' DecryptString128Bit.
                        Return GetMachineID()
                    Else
                        Return ""
                    End If

                Case "servicestatus"
                    Try
                        ' Requires no session. Any error is reported as an empty string.
                        Return RefreshServiceStatus()
                    Catch ex As Exception
                        Return ""
                    End Try

                Case "startservice"
                    Try
                        If ValidClient(strSessionID, "StartService") = True Then
                            ' The target service name is the product service name with the
                            ' parameter appended. For example, ServiceName "Svc" and parameter "3"
                            ' give "Svc3". Rejected sessions and errors end at the "0" below.
                            LogMessage("[" & ClientInfo(strSessionID) & "] Start Service [" & gInfo.ServiceName & strParams(0) & "]")
                            Return ServiceStart(strSessionID, gInfo.ServiceName & strParams(0))
                        End If
                    Catch ex As Exception
                    End Try
                    Return "0"

                Case "stopservice"
                    Try
                        If ValidClient(strSessionID, "StopService") = True Then
                            LogMessage("[" & ClientInfo(strSessionID) & "] Stop Service [" & gInfo.ServiceName & strParams(0) & "]")
                            ' Stops the prefixed daemon service, passing False as ServiceStop's
                            ' third argument. The ServiceStop result is returned as-is.
                            Return ServiceStop(strSessionID, gInfo.ServiceName & strParams(0), False)
                        End If
                    Catch ex As Exception
                    End Try
                    Return "0"

                Case "restartservice"
                    Try
                        If ValidClient(strSessionID, "RestartService") = True Then
                            LogMessage("[" & ClientInfo(strSessionID) & "] Restart Service [" & gInfo.ServiceName & strParams(0) & "]")
                            ' The restart result from ServiceRestart is returned. A failed check
                            ' or an exception yields "0".
                            Return ServiceRestart(strSessionID, gInfo.ServiceName & strParams(0))
                        End If
                    Catch ex As Exception
                    End Try
                    Return "0"

                Case "daemoninfo"
                    Try
                        If ValidClient(strSessionID, "DaemonInfo") Then
                            ' Reads the service's Description from the services registry branch.
                            ' When the value is missing, a generated text is returned, such as
                            ' "Svc Daemon #03" for parameter "3"; PadLeft adds a leading zero only
                            ' to single-digit numbers.
                            Return My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Services\" & gInfo.ServiceName & strParams(0), "Description", gInfo.ServiceName & " Daemon #" & CStr(strParams(0)).PadLeft(2, "0"))
                        End If
                    Catch ex As Exception
                        LogMessage(">>> ERROR in DaemonInfo:" & ex.Message, LogMessageEnum.eError)
                    End Try
                    Return ""

                Case "getservicedescription"
                    Try
                        If ValidClient(strSessionID, "GetServiceDescription") Then
                            ' Unlike "daemoninfo", parameter (0) here is the complete service name
                            ' and gets no prefix.
                            Return My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Services\" & strParams(0), "Description", "")
                        End If
                    Catch ex As Exception
                        LogMessage(">>> ERROR in GetServiceDescription: " & ex.Message, LogMessageEnum.eError)
                    End Try
                    Return ""

                Case "setservicedescription"
                    Try
                        If ValidClient(strSessionID, "SetServiceDescription") Then
                            LogMessage("[" & ClientInfo(strSessionID) & "] SetServiceDescription [" & strParams(0) & ":" & strParams(1) & "]")
                            ' Writes the new description straight into the service's registry key.
                            ' "1" is returned only after SetValue succeeds.
                            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Services\" & strParams(0), "Description", strParams(1))
                            Return "1"
                        End If
                    Catch ex As Exception
                        LogMessage(">>> ERROR in SetServiceDescription:" & ex.Message, LogMessageEnum.eError)
                    End Try
                    Return "0"

                Case "downloadconfiguration"
                    Try
                        If ValidClient(strSessionID, "DownloadConfiguration") Then
                            ' Parameter (0) chooses the file. "shared" gives the shared ini, and
                            ' "accounts" gives the account file. Any other value names a daemon
                            ' ini, ConfigIni & value & ".ini"; for example, ConfigIni "daemon"
                            ' with "2" gives daemon2.ini. A missing file gives "".
                            Select Case strParams(0)
                                Case "shared"
                                    If File.Exists(Application.StartupPath & "\Config\" & gInfo.SharedIni) Then
                                        Return GetFile(Application.StartupPath & "\Config\" & gInfo.SharedIni)
                                    Else
                                        Return ""
                                    End If
                                Case "accounts"
                                    If File.Exists(accountFile) Then
                                        ' The account file is read through GetFileAccounts rather
                                        ' than GetFile, matching PutFileAccounts on the save side.
                                        Return GetFileAccounts(accountFile)
                                    Else
                                        Return ""
                                    End If
                                Case Else
                                    If File.Exists(Application.StartupPath & "\Config\" & gInfo.ConfigIni & strParams(0) & ".ini") Then
                                        Return GetFile(Application.StartupPath & "\Config\" & gInfo.ConfigIni & strParams(0) & ".ini")
                                    Else
                                        Return ""
                                    End If
                            End Select
                        End If
                    Catch ex As Exception
                        LogMessage(">>> ERROR in DownloadConfiguration:" & ex.Message, LogMessageEnum.eError)
                    End Try
                    Return ""

                Case "saveconfiguration"
                    Try
                        If ValidClient(strSessionID, "SaveConfiguration") Then
                            ' Parameter (0) picks the target in the same way as
                            ' "downloadconfiguration", and parameter (1) is the new content.
                            Select Case strParams(0)
                                Case "shared"
                                    LogMessage("[" & ClientInfo(strSessionID) & "] SaveConfiguration [" & gInfo.SharedIni & "]")
                                    Return PutFile(Application.StartupPath & "\Config\" & gInfo.SharedIni, strParams(1))
                                Case "accounts"
                                    LogMessage("[" & ClientInfo(strSessionID) & "] SaveConfiguration [accounts.dat]")
                                    Return PutFileAccounts(accountFile, strParams(1))
                                Case Else
                                    LogMessage("[" & ClientInfo(strSessionID) & "] SaveConfiguration [" & strParams(0) & "]")
                                    ' GetFullPath resolves "..". The config directory keeps its
                                    ' trailing backslash, so only paths inside Config\ pass the
                                    ' prefix test. For example, "..\x.ini" resolves next to Config
                                    ' and gets "0", and a sibling folder such as "ConfigOld" fails
                                    ' too.
                                    Dim cfgDir As String = Path.GetFullPath(Application.StartupPath & "\Config\")
                                    Dim cfgPath As String = Path.GetFullPath(cfgDir & strParams(0))
                                    If Not cfgPath.StartsWith(cfgDir, StringComparison.OrdinalIgnoreCase) Then Return "0"
                                    Return PutFile(cfgPath, strParams(1))
                            End Select
                        End If
                    Catch ex As Exception
                        LogMessage(">>> ERROR in SaveConfiguration:" & ex.Message, LogMessageEnum.eError)
                    End Try
                    Return "0"

                Case "find"
                    Try
                        If ValidClient(strSessionID, "Find") Then
                            ' Parameters are passed to DoFind in the order (0), (2), (3), (1),
                            ' (4), with the session ID last.
                            Return DoFind(strParams(0), strParams(2), strParams(3), strParams(1), strParams(4), strSessionID)
                        End If
                    Catch ex As Exception
                        LogMessage(">>> ERROR in Find:" & ex.Message, LogMessageEnum.eError)
                    End Try
                    Return ""

                Case "autobackup"
                    Try
                        If ValidClient(strSessionID, "AutoBackup") Then
                            LogMessage("[" & ClientInfo(strSessionID) & "] AutoBackup")
                            ' Parameter (1) must be an integer. Integer.Parse throws on other
                            ' text, and the reply is then "0".
                            Return AutoBackup(strParams(0), Integer.Parse(strParams(1)), strParams(2), strParams(3))
                        End If
                    Catch ex As Exception
                        LogMessage(">>> ERROR in AutoBackup:" & ex.Message, LogMessageEnum.eError)
                    End Try
                    Return "0"

                Case "getbackupinfo"
                    Try
                        If ValidClient(strSessionID, "GetBackupInfo") Then
                            ' Lists the backup directory twice, once with True and once with
                            ' False, and joins the two listings into one reply in that order.
                            Return ListBackupFiles(strParams(0), True) & ListBackupFiles(strParams(0), False)
                        End If
                    Catch ex As Exception
                        LogMessage(">>> ERROR in GetBackupInfo:" & ex.Message, LogMessageEnum.eError)
                    End Try
                    Return ""

                Case "backupchangedescription"
                    Try
                        If ValidClient(strSessionID, "BackupChangeDescription") Then
                            ' The backup description file is rewritten with two lines: the first
                            ' and second MASTER_SEP_7 fields of parameter (1). A missing file
                            ' still gives "1". Fewer than two fields throws, and the reply is then
                            ' "0".
                            If File.Exists(strParams(0)) Then
                                LogMessage("[" & ClientInfo(strSessionID) & "] BackupChangeDescription for [" & strParams(0) & "]")
                                Dim MyStream As New StreamWriter(strParams(0), False, System.Text.Encoding.Default)
                                MyStream.WriteLine(Split(strParams(1), MASTER_SEP_7, -1, CompareMethod.Text)(0))
                                MyStream.WriteLine(Split(strParams(1), MASTER_SEP_7, -1, CompareMethod.Text)(1))
                                MyStream.Close()
                            End If
                            Return "1"
                        End If
                    Catch ex As Exception
                        LogMessage(">>> ERROR in BackupChangeDescription:" & ex.Message, LogMessageEnum.eError)
                    End Try
                    Return "0"

                Case "backupprotect"
                    Try
                        If ValidClient(strSessionID, "BackupProtect") Then
                            LogMessage("[" & ClientInfo(strSessionID) & "] BackupProtect for [" & strParams(1) & "]")
                            Dim MainDir As New DirectoryInfo(strParams(0))

                            ' Protected backups are directories named "P" plus a number. This
                            ' finds the highest number among them, starting from 1. For example,
                            ' P01 and P04 give 4, so the next is P05. With no P directories the
                            ' first protected name is P02. A "P" name without a numeric rest makes
                            ' CInt throw, and the reply is then "0".
                            Dim cProtected As Integer = 1
                            For Each dd As DirectoryInfo In MainDir.GetDirectories("P*", SearchOption.TopDirectoryOnly)
                                If CInt(dd.Name.Substring(1, dd.Name.Length - 1)) > cProtected Then cProtected = CInt(dd.Name.Substring(1, dd.Name.Length - 1))
                            Next
                            cProtected += 1
                            ' Renames the chosen backup directory into the protected series.
                            ' PadLeft gives "P05" for 5 but "P123" for 123. The move fails if the
                            ' target name already exists.
                            Directory.Move(strParams(0) & "\" & strParams(1), strParams(0) & "\P" & cProtected.ToString.PadLeft(2, "0"))
                            Return "1"
                        End If
                    Catch ex As Exception
                        LogMessage(">>> ERROR in BackupProtect:" & ex.Message, LogMessageEnum.eError)
                    End Try
                    Return "0"

                Case "backupdelete"
                    Try
                        If ValidClient(strSessionID, "BackupDelete") Then
                            LogMessage("[" & ClientInfo(strSessionID) & "] BackupDelete for [" & strParams(0) & "]")
                            ' Deletes the given directory and everything below it.
                            Directory.Delete(strParams(0), True)
                            Return "1"
                        End If
                    Catch ex As Exception
                        LogMessage(">>> ERROR in BackupDelete:" & ex.Message, LogMessageEnum.eError)
                    End Try
                    Return "0"

                Case "backupdeleteprotected"
                    Try
                        If ValidClient(strSessionID, "BackupDeleteProtected") Then
                            LogMessage("[" & ClientInfo(strSessionID) & "] BackupDeleteProtected")
                            Dim MainDir As New DirectoryInfo(strParams(0))
                            ' Removes every top-level directory matching "P*", that is the
                            ' protected backups.
                            For Each dd As DirectoryInfo In MainDir.GetDirectories("P*", SearchOption.TopDirectoryOnly)
                                Directory.Delete(dd.FullName, True)
                            Next
                            Return "1"
                        End If
                    Catch ex As Exception
                        LogMessage(">>> ERROR in BackupDeleteProtected:" & ex.Message, LogMessageEnum.eError)
                    End Try
                    Return "0"

                Case "backupdeleteregular"
                    Try
                        If ValidClient(strSessionID, "BackupDeleteRegular") Then
                            LogMessage("[" & ClientInfo(strSessionID) & "] BackupDeleteRegular")
                            Dim MainDir As New DirectoryInfo(strParams(0))
                            For Each dd As DirectoryInfo In MainDir.GetDirectories("*", SearchOption.TopDirectoryOnly)
                                ' Regular backups are the top-level directories whose name does
                                ' not start with "P". Protected ones are left in place.
                                If dd.Name.Substring(0, 1) <> "P" Then Directory.Delete(dd.FullName, True)
                            Next
                            Return "1"
                        End If
                    Catch ex As Exception
                        LogMessage(">>> ERROR in BackupDeleteRegular:" & ex.Message, LogMessageEnum.eError)
                    End Try
                    Return "0"

                Case "backuprestore"
                    Try
                        If ValidClient(strSessionID, "BackupRestore") Then
                            LogMessage("[" & ClientInfo(strSessionID) & "] BackupRestore for [" & strParams(0) & "]")
                            Return BackupRestore(strParams(0))
                        End If
                    Catch ex As Exception
                        LogMessage(">>> ERROR in BackupRestore:" & ex.Message, LogMessageEnum.eError)
                    End Try
                    Return "0"

                Case "logdirectory"
                    Try
                        ' Rejected sessions and errors receive "".
                        If ValidClient(strSessionID, "LogDirectory") = True Then Return gConfiguration.Logdir
                    Catch ex As Exception
                        LogMessage(">>> ERROR in LogDirectory:" & ex.Message, LogMessageEnum.eError)
                    End Try
                    Return ""

                Case "getlog"
                    Try
                        ' Parameter (1) is parsed as a Long and passed to GetLogData with the file
                        ' name. Non-numeric text throws and returns "".
                        If ValidClient(strSessionID, "GetLog") Then Return GetLogData(strSessionID, strParams(0), Long.Parse(strParams(1)))
                    Catch ex As Exception
                        LogMessage(">>> ERROR in GetLog:" & ex.Message, LogMessageEnum.eError)
                    End Try
                    Return ""

                Case "getlogsize"
                    Try
                        ' Validated under the "GetLog" label. It replies with the file's length in
                        ' bytes as text, or "0" when the file is missing.
                        If ValidClient(strSessionID, "GetLog") = True Then
                            If File.Exists(strParams(0)) Then
                                Return New FileInfo(strParams(0)).Length.ToString
                            End If
                        End If
                    Catch ex As Exception
                        LogMessage(">>> ERROR in GetLogSize:" & ex.Message, LogMessageEnum.eError)
                    End Try
                    Return "0"


                Case "pairingsavetest"
                    Try
                        ' myPath is only the result holder for this group of tasks. It stays ""
                        ' when validation fails or the call throws.
                        If ValidClient(strSessionID, "PairingSaveTest") Then myPath = PairingSaveTest(strSessionID)
                    Catch ex As Exception
                        LogMessage(">>> ERROR in PairingSaveTest:" & ex.Message, LogMessageEnum.eError)
                    End Try
                    Return myPath

                Case "testdatabase"
                    Try
                        If ValidClient(strSessionID, "TestDatabase") Then myPath = TestDatabase(strSessionID, strParams(0), strParams(1))
                    Catch ex As Exception
                        LogMessage(">>> ERROR in TestDatabase:" & ex.Message, LogMessageEnum.eError)
                    End Try
                    Return myPath

                Case "getdsnlist"
                    Try
                        If ValidClient(strSessionID, "GetDSNlist") Then myPath = GetDSNlist()
                    Catch ex As Exception
                        LogMessage(">>> ERROR in GetDSNlist:" & ex.Message, LogMessageEnum.eError)
                    End Try
                    Return myPath

                Case "getschemaentries"
                    Try
                        If ValidClient(strSessionID, "GetSchemaEntries") Then myPath = GetSchemaEntries(strParams(0))
                    Catch ex As Exception
                        LogMessage(">>> ERROR in GetSchemaEntries:" & ex.Message, LogMessageEnum.eError)
                    End Try
                    Return myPath

                Case "loadschema"
                    Try
                        If ValidClient(strSessionID, "LoadSchema") Then myPath = LoadSchema(strParams(0))
                    Catch ex As Exception
                        LogMessage(">>> ERROR in LoadSchema:" & ex.Message, LogMessageEnum.eError)
                    End Try
                    Return myPath

                Case "saveschema"
                    Try
                        ' Starts at "0" so a rejected session gets "0" instead of the empty
                        ' default the neighbouring tasks return.
                        myPath = "0"
                        If ValidClient(strSessionID, "SaveSchema") Then myPath = SaveSchema(strParams(0), strParams(1))
                    Catch ex As Exception
                        LogMessage(">>> ERROR in SaveSchema:" & ex.Message, LogMessageEnum.eError)
                    End Try
                    Return myPath

                Case "getstatistics"
                    Try
                        ' Parameter (0) must parse as an integer, or the error is logged and "" is
                        ' returned.
                        If ValidClient(strSessionID, "GetStatistics") Then myPath = GetStatistics(Integer.Parse(strParams(0)))
                    Catch ex As Exception
                        LogMessage(">>> ERROR in GetStatistics:" & ex.Message, LogMessageEnum.eError)
                    End Try
                    Return myPath

                Case "testtrackingdatabase"
                    Try
                        If ValidClient(strSessionID, "TestTrackingDatabase") Then
                            ' The log line is written only after the test call returns without
                            ' throwing.
                            myPath = TestTrackingDatabase(strParams(0))
                            LogMessage("[" & ClientInfo(strSessionID) & "] TestWEBDatabase")
                        End If
                    Catch ex As Exception
                        LogMessage(">>> ERROR in TestWEBDatabase:" & ex.Message, LogMessageEnum.eError)
                    End Try
                    Return myPath

                Case "recreatetrackingtables"
                    Try
                        If ValidClient(strSessionID, "RecreateTrackingTables") Then
                            myPath = RecreateTrackingTables(strParams(0))
                            LogMessage("[" & ClientInfo(strSessionID) & "] RecreateWEBTables")
                        End If
                    Catch ex As Exception
                        LogMessage(">>> ERROR in RecreateWEBTables:" & ex.Message, LogMessageEnum.eError)
                    End Try
                    Return myPath

                Case "registryload"
                    Try
                        If ValidClient(strSessionID, "RegistryLoad") Then
                            Return RegistryLoad(strParams(0), strParams(1))
                        End If
                    Catch ex As Exception
                        LogMessage(">>> ERROR in RegistryLoad:" & ex.Message, LogMessageEnum.eError)
                    End Try
                    Return ""

                Case "registrysave"
                    Try
                        If ValidClient(strSessionID, "RegistrySave") Then
                            ' All three parameters go to RegistrySave. Rejected sessions and
                            ' errors get "0".
                            Return RegistrySave(strParams(0), strParams(1), strParams(2))
                        End If
                    Catch ex As Exception
                        LogMessage(">>> ERROR in RegistrySave:" & ex.Message, LogMessageEnum.eError)
                    End Try
                    Return "0"

                Case "runnow"
                    Try
                        If ValidClient(strSessionID, "RunNow") Then
                            ' --- Called with poolname (signed strings)
                            If IsNumeric(strParams(0)) = False Then
                                For Each xx As clsPool In gPools
                                    If xx.varName = strParams(0) Then
                                        ' The fallback target is the first entry of the pool's
                                        ' colon-separated daemon list.
                                        Dim FirstInit As String = xx.varDaemons.Split(":")(0)
                                        For Each entry As String In xx.varDaemons.Split(":")
                                            If entry <> "" Then
                                                Try
                                                    myRes = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Daemon" & entry, "StatInfo", "")
                                                    ' Picks the first daemon whose StatInfo equals
                                                    ' exactly MASTER_SEP_7, "-1", MASTER_SEP_7,
                                                    ' MASTER_SEP_7. A registry error for one daemon is
                                                    ' ignored. For example, a list "3:5:" where only
                                                    ' daemon 5 matches gives 5; if none match, daemon 3
                                                    ' is used.
                                                    If myRes.ToString = MASTER_SEP_7 & "-1" & MASTER_SEP_7 & MASTER_SEP_7 Then
                                                        FirstInit = entry
                                                        Exit For
                                                    End If
                                                Catch ex As Exception
                                                End Try
                                            End If
                                        Next
                                        ' The log drops the last MASTER_SEP_7-length characters of
                                        ' parameter (1). A value shorter than the separator makes
                                        ' Substring throw, and the reply is then "0".
                                        LogMessage("[" & ClientInfo(strSessionID) & "] RunNow (" & strParams(0) & "#" & FirstInit & ":" & CStr(strParams(1)).Substring(0, CStr(strParams(1)).Length - CStr(MASTER_SEP_7).Length) & ")")
                                        ' The run request is handed over by writing parameter (1)
                                        ' unchanged to the RunNow value of the chosen daemon's
                                        ' registry key.
                                        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Daemon" & FirstInit, "RunNow", CStr(strParams(1)))
                                        ' Only the first pool whose name matches is used. If no
                                        ' pool name matches, nothing is written and the Return "1"
                                        ' below is still reached.
                                        Return "1"
                                    End If
                                Next
                            Else
                                ' --- Called with single daemon number (encrypted string)
                                LogMessage("[" & ClientInfo(strSessionID) & "] RunNow (" & strParams(0) & ":" & CStr(strParams(1)).Substring(0, CStr(strParams(1)).Length - CStr(MASTER_SEP_7).Length) & ")")
                                ' A numeric parameter writes RunNow directly under Daemon<number>
                                ' with no pool lookup.
                                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Daemon" & strParams(0), "RunNow", CStr(strParams(1)))
                            End If
                            Return "1"
                        End If
                    Catch ex As Exception
                        LogMessage(">>> ERROR in RunNow:" & ex.Message, LogMessageEnum.eError)
                    End Try
                    Return "0"

                Case "getlogonstatus"
                    Try
                        Dim mRes As String = ""
                        ' Untyped, so it can hold whatever the registry returns. It stays Nothing
                        ' when the key or value is missing.
                        Dim iStatus
                        Try
                            Using regKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort)
                                iStatus = regKey.GetValue("RemoteStatusInfoLocal")
                            End Using
                        Catch ex As Exception
                        End Try
                        ' The optional local status text comes first, followed by "]#[" as its own
                        ' record separator.
                        If iStatus IsNot Nothing Then mRes = iStatus.ToString & "]#["
                        For Each xx As clsUser In cUsers
                            ' Adds one record per logged-on user: username, logon time, computer
                            ' name and account description, joined by MASTER_SEP_7 and ended by
                            ' "]#[". With no users and no status the reply is "".
                            mRes = mRes & xx.account.Username & MASTER_SEP_7 & xx.logonTime.ToString & MASTER_SEP_7 & xx.computerName & MASTER_SEP_7 & xx.account.Description & "]#["
                        Next
                        Return mRes
                    Catch ex As Exception
                        LogMessage(">>> ERROR in GetLogonStatus:" & ex.Message, LogMessageEnum.eError)
                    End Try
                    Return ""

                Case "unlockuser"
                    Try
                        If ValidClient(strSessionID, "UnlockUser") Then
                            ' The session ID "~IsService~" marks a call made by the service
                            ' itself. The log then names gInfo.RemoteControlService instead of a
                            ' client.
                            If strSessionID = "~IsService~" Then
                                LogMessage("UnlockUser: " & strParams(0) & " executed by [" & gInfo.RemoteControlService & "]")
                            Else
                                LogMessage("[" & ClientInfo(strSessionID) & "] UnlockUser: " & strParams(0))
                            End If
                            If UnlockUser(strParams(0), strParams(1), strParams(2)) = True Then
                                Return "1"
                            Else
                                Return "0"
                            End If
                        End If
                    Catch ex As Exception
                        LogMessage(">>> ERROR in UnlockUser:" & ex.Message, LogMessageEnum.eError)
                    End Try
                    Return "0"

                Case "usedaemon"
                    Try
                        If ValidClient(strSessionID, "UseDaemon") Then
                            ' Returns UseDaemon's answer. A rejected session or an exception
                            ' yields "[LOCKED]", so callers treat the daemon as unavailable.
                            Return UseDaemon(strSessionID, strParams(0))
                        End If
                    Catch ex As Exception
                        LogMessage(">>> ERROR in UseDaemon:" & ex.Message, LogMessageEnum.eError)
                    End Try
                    Return "[LOCKED]"

                Case "unlockdaemon"
                    Try
                        If ValidClient(strSessionID, "UnlockDaemon") Then
                            ' No result is returned. The case drops through to the final "".
                            Call UnlockDaemon(strSessionID, strParams(0))
                        End If
                    Catch ex As Exception
                        LogMessage(">>> ERROR in UnlockDaemon:" & ex.Message, LogMessageEnum.eError)
                    End Try

                Case "querydatabasemessage"
                    Try
                        If ValidClient(strSessionID, "QueryDatabaseMessage") Then
                            ' Returns the message left by the most recent database query. If
                            ' anything here throws, the exception text itself is returned.
                            Return lastQueryDatabaseMessage
                        End If
                    Catch ex As Exception
                        LogMessage(">>> ERROR in QueryDatabaseMessage:" & ex.Message, LogMessageEnum.eError)
                        Return ex.Message
                    End Try

                Case "webloadtickets"
                    Try
                        ' A rejected session and an error both reply "ERROR".
                        If ValidClient(strSessionID, "WebLoadTickets") = True Then Return WebLoadTickets(strParams(0))
                    Catch ex As Exception
                        LogMessage(">>> ERROR in WebLoadTickets:" & ex.Message, LogMessageEnum.eError)
                    End Try
                    Return "ERROR"

                Case "webloadticketvariables"
                    Try
                        If ValidClient(strSessionID, "WebLoadTicketVariables") = True Then Return WebLoadTicketVariables(strParams(0), strParams(1))
                    Catch ex As Exception
                        LogMessage(">>> ERROR in WebLoadTickets:" & ex.Message, LogMessageEnum.eError)
                    End Try
                    Return "ERROR"

                Case "changepassword"
                    ' Requires no session. Both parameters go straight to ChangePassword.
                    Return ChangePassword(strParams(0), strParams(1))

                Case "downloadfile"
                    ' --- Here strParam(1) just holds a special value to identify an "internal" download (as done from postprocessing scriptsvia DownloadFile() in OSD)
                    ' --- This to avoid mess the download in case the guy is downloading possibly
                    Try
                        If ValidClient(strSessionID, "DownloadFile") Then
                            ' Reads a file through Task only when parameter (1) is exactly
                            ' "~InternalDownload~" and IsInLogDir accepts the path. The whole file
                            ' is returned as text in the system default encoding. Any other marker
                            ' is logged, and the reply is "".
                            If strParams(1) = "~InternalDownload~" Then
                                ' --- Internal download only - a log of the log directory, as the manager opens it
                                If File.Exists(strParams(0)) = True AndAlso IsInLogDir(strParams(0)) Then
                                    Return File.ReadAllText(strParams(0), System.Text.Encoding.Default)
                                Else
                                    Return ""
                                End If
                            Else
                                LogMessage(">>> ERROR in DownloadFile: unauthorized download", LogMessageEnum.eError)
                            End If
                        End If
                    Catch ex As Exception
                        LogMessage(">>> ERROR in downloadfile:" & ex.Message, LogMessageEnum.eError)
                        Return ""
                    End Try
                    Return ""

                Case Else
                    ' The reply echoes the task name, so a client can see which request the server
                    ' did not know.
                    Return "ERROR: Unknown function: " & strTask

            End Select

        Catch ex As Exception
            ' Catches anything the cases leave unhandled, such as IndexOutOfRangeException from
            ' missing parameters. The error is logged with the task name, and "" is returned
            ' below.
            LogMessage(">>> ERROR in Task [" & strTask & "] " & ex.Message, LogMessageEnum.eError)
        Finally
            If bUpdateActivityTimer = True Then
                Try
                    ' Only runs for the flagged task. An empty session ID is skipped, and an
                    ' unknown session is ignored.
                    If strSessionID <> "" Then CType(gClients.Item(strSessionID), clsClient).lastActivity = Date.Now
                Catch ex As Exception
                End Try
            End If
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Logs the query with the description from GetDBinfo before running it. On rejection or error,
    ''' a DataSet holding one empty table named "Table" is returned, so callers never get Nothing
    ''' here.
    ''' </summary>
    Public Function QueryDatabase(strSessionID As String, ByVal strDBinfo As String, ByVal strQuery As String) As DataSet Implements IwcfRemoteControl.QueryDatabase
        Try
            If ValidClient(strSessionID, "QueryDatabase") = True Then
                LogMessage("[" & ClientInfo(strSessionID) & "] QueryDatabase, " & GetDBinfo(strDBinfo) & "(" & strQuery & ")")
                Return modMain.QueryDatabase(strDBinfo, strQuery)
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in QueryDatabase:" & ex.Message, LogMessageEnum.eError)
        End Try
        ' --- Return an empty (dummy) dataset if anything failed
        Dim dsDummy As New DataSet
        dsDummy.Tables.Add(New DataTable("Table"))
        Return dsDummy
    End Function

    ''' <summary>
    ''' Returns modMain's result for a valid session. Unlike the DataSet methods, a rejection or
    ''' exception returns Nothing.
    ''' </summary>
    Public Function Output2Database(strSessionID As String, ByVal strDBinfo As String, ByVal strData As DataTable, ByVal iRecNumStart As Integer, ByVal bCreateTable As Boolean, ByVal strDestinationTable As String, ByVal numrecColumn As String, ByVal useBrackets As Boolean, ByVal bReplaceChars As Boolean, ByVal strReplaceChars As String, ByVal strDataType As String, ByVal bTruncateTable As Boolean) As String Implements IwcfRemoteControl.Output2Database
        Try
            If ValidClient(strSessionID, "Output2Database") = True Then
                LogMessage("[" & ClientInfo(strSessionID) & "] Output2Database")
                Return modMain.Output2Database(strDBinfo, strData, iRecNumStart, bCreateTable, strDestinationTable, numrecColumn, useBrackets, bReplaceChars, strReplaceChars, strDataType, bTruncateTable)
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in Output2Database:" & ex.Message, LogMessageEnum.eError)
        End Try
        Return Nothing
    End Function

    Public Function LoadTables(strSessionID As String, ByVal strDBinfo As String) As DataSet Implements IwcfRemoteControl.LoadTables
        Try
            ' Same fallback as QueryDatabase: one empty "Table" DataSet when rejected or on error.
            If ValidClient(strSessionID, "LoadTables") = True Then Return modMain.LoadTables(strDBinfo)
        Catch ex As Exception
            LogMessage(">>> ERROR in LoadTables1:" & ex.Message, LogMessageEnum.eError)
        End Try
        Dim dsDummy As New DataSet
        dsDummy.Tables.Add(New DataTable("Table"))
        Return dsDummy
    End Function

    Public Function LoadColumns(strSessionID As String, ByVal strDBinfo As String, ByVal strTable As String) As DataSet Implements IwcfRemoteControl.LoadColumns
        Try
            ' Passes the connection info and table name to modMain. It falls back to the same
            ' single empty-table DataSet.
            If ValidClient(strSessionID, "LoadColumns") = True Then Return modMain.LoadColumns(strDBinfo, strTable)
        Catch ex As Exception
            LogMessage(">>> ERROR in LoadColumns:" & ex.Message, LogMessageEnum.eError)
        End Try
        Dim dsDummy As New DataSet
        dsDummy.Tables.Add(New DataTable("Table"))
        Return dsDummy
    End Function

    ''' <summary>
    ''' The tracking methods share one pattern. They validate, call the matching modMain routine,
    ''' and log only after it returns. A rejected session or an exception gives "", or Nothing for
    ''' the Collection-returning ones.
    ''' </summary>
    Public Function TrackingGroupAdd(strSessionID As String, strGroup As String, strDescription As String, dbInfo As String) As String Implements IwcfRemoteControl.TrackingGroupAdd
        Dim tmpRes As String = ""
        Try
            If ValidClient(strSessionID, "TrackingGroupAdd") = True Then
                tmpRes = modMain.TrackingGroupAdd(strGroup, strDescription, dbInfo)
                LogMessage("[" & ClientInfo(strSessionID) & "] TrackingGroupAdd [" & strGroup & "]")
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in TrackingGroupAdd:" & ex.Message, LogMessageEnum.eError)
        End Try
        Return tmpRes
    End Function
    Public Function TrackingGroupRemove(strSessionID As String, strGroup As String, dbInfo As String) As String Implements IwcfRemoteControl.TrackingGroupRemove
        Dim tmpRes As String = ""
        Try
            If ValidClient(strSessionID, "TrackingGroupRemove") = True Then
                tmpRes = modMain.TrackingGroupRemove(strGroup, dbInfo)
                LogMessage("[" & ClientInfo(strSessionID) & "] TrackingGroupRemove [" & strGroup & "]")

            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in TrackingGroupRemove:" & ex.Message, LogMessageEnum.eError)
        End Try
        Return tmpRes
    End Function
    Public Function TrackingGroupEdit(strSessionID As String, strGroup As String, strNewName As String, strDescription As String, dbInfo As String) As String Implements IwcfRemoteControl.TrackingGroupEdit
        Dim tmpRes As String = ""
        Try
            If ValidClient(strSessionID, "TrackingGroupEdit") = True Then
                tmpRes = modMain.TrackingGroupEdit(strGroup, strNewName, strDescription, dbInfo)
                LogMessage("[" & ClientInfo(strSessionID) & "] TrackingGroupEdit [" & strGroup & "]")
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in TrackingGroupEdit:" & ex.Message, LogMessageEnum.eError)
        End Try
        Return tmpRes
    End Function
    ''' <summary>
    ''' Returns the group collection from modMain, or Nothing on rejection or error.
    ''' </summary>
    Public Function TrackingLoadGroups(strSessionID As String, dbInfo As String) As Collection Implements IwcfRemoteControl.TrackingLoadGroups
        Try
            If ValidClient(strSessionID, "TrackingLoadGroups") = True Then
                Return modMain.TrackingLoadGroups(dbInfo)
            Else
                Return Nothing
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in TrackingLoadGroups:" & ex.Message, LogMessageEnum.eError)
            Return Nothing
        End Try
    End Function
    Public Function TrackingGroupInfo(strSessionID As String, strGroup As String, dbInfo As String) As String Implements IwcfRemoteControl.TrackingGroupInfo
        Dim tmpRes As String = ""
        Try
            If ValidClient(strSessionID, "TrackingGroupInfo") = True Then
                tmpRes = modMain.TrackingGroupInfo(strGroup, dbInfo)
                LogMessage("[" & ClientInfo(strSessionID) & "] TrackingGroupEdit [" & strGroup & "]")

            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in TrackingGroupInfo:" & ex.Message, LogMessageEnum.eError)
        End Try
        Return tmpRes
    End Function

    ''' <summary>
    ''' Returns the flows of one group, or Nothing on rejection or error.
    ''' </summary>
    Public Function TrackingLoadFlows(strSessionID As String, strGroup As String, dbInfo As String) As Collection Implements IwcfRemoteControl.TrackingLoadFlows
        Try
            If ValidClient(strSessionID, "TrackingLoadFlows") = True Then
                Return modMain.TrackingLoadFlows(strGroup, dbInfo)
            Else
                Return Nothing
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in TrackingLoadFlows:" & ex.Message, LogMessageEnum.eError)
            Return Nothing
        End Try
    End Function
    Public Function TrackingFlowAdd(strSessionID As String, ByVal strGroup As String, ByVal strFlowName As String, ByVal strFlowDescription As String, ByVal iSteps As Integer, ByVal bEnabled As Boolean, ByVal bDeleteJobs As Boolean, ByVal dbInfo As String) As String Implements IwcfRemoteControl.TrackingFlowAdd
        Dim tmpRes As String = ""
        Try
            If ValidClient(strSessionID, "TrackingFlowAdd") = True Then
                tmpRes = modMain.TrackingFlowAdd(strGroup, strFlowName, strFlowDescription, iSteps, bEnabled, bDeleteJobs, dbInfo)
                LogMessage("[" & ClientInfo(strSessionID) & "] TrackingFlowAdd [" & strGroup & "::" & strFlowName & "]")
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in TrackingFlowAdd:" & ex.Message, LogMessageEnum.eError)
        End Try
        Return tmpRes
    End Function
    Public Function TrackingFlowRemove(strSessionID As String, ByVal strGroup As String, ByVal strFlow As String, ByVal dbInfo As String) As String Implements IwcfRemoteControl.TrackingFlowRemove
        Dim tmpRes As String = ""
        Try
            If ValidClient(strSessionID, "TrackingFlowRemove") = True Then
                tmpRes = modMain.TrackingFlowRemove(strGroup, strFlow, dbInfo)
                LogMessage("[" & ClientInfo(strSessionID) & "] TrackingFlowRemove [" & strGroup & "::" & strFlow & "]")
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in TrackingFlowRemove:" & ex.Message, LogMessageEnum.eError)
        End Try
        Return tmpRes
    End Function
    Public Function TrackingFlowEdit(strSessionID As String, ByVal strGroup As String, ByVal strFlowName As String, ByVal strNewName As String, ByVal strFlowDescription As String, ByVal iSteps As Integer, ByVal bEnabled As Boolean, ByVal bDeleteJobs As Boolean, ByVal dbInfo As String) As String Implements IwcfRemoteControl.TrackingFlowEdit
        Dim tmpRes As String = ""
        Try
            If ValidClient(strSessionID, "TrackingFlowEdit") = True Then
                tmpRes = modMain.TrackingFlowEdit(strGroup, strFlowName, strNewName, strFlowDescription, iSteps, bEnabled, bDeleteJobs, dbInfo)
                LogMessage("[" & ClientInfo(strSessionID) & "] TrackingFlowEdit [" & strGroup & "::" & strFlowName & "]")

            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in TrackingFlowEdit:" & ex.Message, LogMessageEnum.eError)
        End Try
        Return tmpRes
    End Function
    Public Function TrackingFlowInfo(strSessionID As String, strGroup As String, strFlow As String, dbInfo As String) As String Implements IwcfRemoteControl.TrackingFlowInfo
        Dim tmpRes As String = ""
        Try
            If ValidClient(strSessionID, "TrackingFlowInfo") = True Then
                tmpRes = modMain.TrackingFlowInfo(strGroup, strFlow, dbInfo)
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in TrackingFlowInfo:" & ex.Message, LogMessageEnum.eError)
        End Try
        Return tmpRes
    End Function

    Public Function TrackingLoadSteps(strSessionID As String, strGroup As String, strFlow As String, dbInfo As String) As String Implements IwcfRemoteControl.TrackingLoadSteps
        Dim tmpRes As String = ""
        Try
            If ValidClient(strSessionID, "TrackingLoadSteps") = True Then
                tmpRes = modMain.TrackingLoadSteps(strGroup, strFlow, dbInfo)
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in TrackingLoadSteps:" & ex.Message, LogMessageEnum.eError)

        End Try
        Return tmpRes
    End Function
    ''' <summary>
    ''' Exposed as StepRemove but validated and run as TrackingStepDelete. The log includes the step
    ''' number, e.g. "grp::flow:3".
    ''' </summary>
    Public Function TrackingStepRemove(strSessionID As String, strGroup As String, strFlow As String, iStep As Integer, dbInfo As String) As String Implements IwcfRemoteControl.TrackingStepRemove
        Dim tmpRes As String = ""
        Try
            If ValidClient(strSessionID, "TrackingStepDelete") = True Then
                tmpRes = modMain.TrackingStepDelete(strGroup, strFlow, iStep, dbInfo)
                LogMessage("[" & ClientInfo(strSessionID) & "] TrackingStepDelete [" & strGroup & "::" & strFlow & ":" & iStep.ToString & "]")

            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in TrackingStepDelete:" & ex.Message, LogMessageEnum.eError)
        End Try
        Return tmpRes
    End Function
    Public Function TrackingSaveSteps(strSessionID As String, strGroup As String, strFlow As String, strStepData As String, dbInfo As String) As String Implements IwcfRemoteControl.TrackingSaveSteps
        Dim tmpRes As String = ""
        Try
            If ValidClient(strSessionID, "TrackingSaveSteps") = True Then
                tmpRes = modMain.TrackingSaveSteps(strGroup, strFlow, strStepData, dbInfo)
                LogMessage("[" & ClientInfo(strSessionID) & "] TrackingSaveSteps [" & strGroup & "::" & strFlow & "]")
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in TrackingSaveSteps:" & ex.Message, LogMessageEnum.eError)
        End Try
        Return tmpRes
    End Function

    ''' <summary>
    ''' The log records only that the call happened, without the password. Rejection or error
    ''' returns False.
    ''' </summary>
    Public Function SetAdminPassword(strSessionID As String, strPassword As String) As Boolean Implements IwcfRemoteControl.SetAdminPassword
        Try
            If ValidClient(strSessionID, "SetAdminPassword") = True Then
                LogMessage("[" & ClientInfo(strSessionID) & "] SetAdminPassword")
                Return modMain.SetAdminPassword(strPassword)
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in SetAdminPassword:" & ex.Message, LogMessageEnum.eError)
        End Try
        Return False
    End Function
    ''' <summary>
    ''' Returns modMain's admin password text to a validated session, or "" otherwise.
    ''' </summary>
    Public Function GetAdminPassword(strSessionID As String) As String Implements IwcfRemoteControl.GetAdminPassword
        Try
            If ValidClient(strSessionID, "GetAdminPassword") = True Then
                LogMessage("[" & ClientInfo(strSessionID) & "] GetAdminPassword")
                Return modMain.GetAdminPassword()
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in GetAdminPassword:" & ex.Message, LogMessageEnum.eError)
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' The upload arrives as a stream together with its metadata and returns nothing directly. Its
    ''' outcome is stored in colFileTransferStatus under "K" plus the caller's IP, and the client
    ''' reads it back once through FileTransferStatus. Each IP keeps only the status of its latest
    ''' upload.
    ''' </summary>
    Public Sub UploadFile(fInfo As IwcfRemoteControl.RemoteFileInfo) Implements IwcfRemoteControl.UploadFile
        Dim fTransfer As clsFileTransfer = Nothing
        Try
            fTransfer = New clsFileTransfer

            Dim ic As OperationContext = OperationContext.Current
            ' Gets the caller's address from the incoming message. If the property is missing, a
            ' new one with an empty address and port 0 is used, so ra.Address is never Nothing.
            Dim ra As System.ServiceModel.Channels.RemoteEndpointMessageProperty = If(TryCast(ic.IncomingMessageProperties.Item(System.ServiceModel.Channels.RemoteEndpointMessageProperty.Name), System.ServiceModel.Channels.RemoteEndpointMessageProperty), New System.ServiceModel.Channels.RemoteEndpointMessageProperty("", 0))

            fTransfer.strFilePath = fInfo.strFilePath
            fTransfer.strRemoteIP = ra.Address
            ' Both the configured transfer password and the certificate key must match. On a
            ' mismatch, Exit Sub still runs the Finally block, so the denial is recorded as the
            ' status for that IP.
            If fInfo.strPassword <> gConfiguration.RemoteControlFileTransferPassword Then
                LogMessage(">>> ERROR in UploadFileOpen: invalid password from: " & ra.Address)
                fTransfer.strStatus = "ERROR: access denied!"
                Exit Sub
            End If

            If fInfo.strKey <> gInfo.CertificateKEY Then
                LogMessage(">>> ERROR in UploadFileOpen: invalid access from: " & ra.Address)
                fTransfer.strStatus = "ERROR: access denied!"
                Exit Sub
            End If

            LogMessage(ra.Address & " is uploading file [" & fInfo.strFilePath & "]")

            If File.Exists(fInfo.strFilePath) Then
                ' An existing target is replaced only when strOverwrite is "1". Otherwise the
                ' upload stops with an error status before any data is read.
                If fInfo.strOverwrite = "1" Then
                    ' --- Delete target file
                    File.Delete(fInfo.strFilePath)
                Else
                    LogMessage("ERROR: Destination file exists and OVERWRITE=off!")
                    fTransfer.strStatus = "ERROR: Destination file exists and OVERWRITE=off!"
                    Exit Sub
                End If
            End If

            ' Creates the parent directory only on request. Without it, a missing directory makes
            ' the FileStream constructor throw, and the status becomes "ERROR: " plus the message.
            If fInfo.strAutoCreateDirectories = "1" Then
                If Not Directory.Exists(Path.GetDirectoryName(fInfo.strFilePath)) Then Directory.CreateDirectory(Path.GetDirectoryName(fInfo.strFilePath))
            End If

            ' --- For this example code, use a 6500 byte buffer.
            ' --- The bufferSize can be adjusted as needed.
            Dim bufferSize As Integer = 6500
            ' The stream is copied in chunks of at most 6500 bytes until Read returns 0. For
            ' example, a 14000-byte upload is read as 6500, 6500, 1000, then 0.
            Dim buffer As Byte() = New Byte(bufferSize - 1) {}

            ' --- The number of bytes read
            Dim bytesRead As Integer = fInfo.FileByteStream.Read(buffer, 0, buffer.Length)

            ' FileMode.Create truncates or creates the file, and FileShare.None keeps others out
            ' while it is written. The Using block closes it before the status becomes "OK".
            Using outStream As New FileStream(fInfo.strFilePath, FileMode.Create, FileAccess.Write, FileShare.None)

                ' --- Read the file from the input stream in chunks of bytes until
                ' --- the end of the input stream is reached.  For each chunk of bytes
                ' --- read, write those bytes to the output stream.
                While bytesRead > 0

                    outStream.Write(buffer, 0, bytesRead)
                    buffer = New Byte(bufferSize - 1) {}
                    bytesRead = fInfo.FileByteStream.Read(buffer, 0, buffer.Length)

                End While

            End Using
            fTransfer.strStatus = "OK"
            LogMessage(ra.Address & " has uploaded [" & fInfo.strFilePath & "]")
        Catch ex As Exception
            LogMessage(">>> ERROR in UploadFile: " & ex.Message, LogMessageEnum.eError)
            fTransfer.strStatus = "ERROR: " & ex.Message
        Finally
            If fTransfer IsNot Nothing Then
                ' Locked because concurrent calls share the collection. Removing first is needed
                ' because Collection.Add throws on a duplicate key. That Remove throws when no
                ' earlier status exists, which is why it is wrapped.
                SyncLock colFileTransferStatus
                    Try
                        colFileTransferStatus.Remove("K" & fTransfer.strRemoteIP)
                    Catch ex As Exception
                    End Try
                    colFileTransferStatus.Add(fTransfer, "K" & fTransfer.strRemoteIP)
                End SyncLock
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same password and key check as the upload. The status for the caller's IP is read
    ''' and then removed, so it can be fetched only once. A second query, or one before any upload,
    ''' throws in Item and returns "ERROR: " plus the message.
    ''' </summary>
    Public Function FileTransferStatus(ByVal strKey As String, ByVal strPassword As String, ByVal strFilePath As String) As String Implements IwcfRemoteControl.FileTransferStatus
        Try
            Dim ic As OperationContext = OperationContext.Current
            Dim ra As System.ServiceModel.Channels.RemoteEndpointMessageProperty = If(TryCast(ic.IncomingMessageProperties.Item(System.ServiceModel.Channels.RemoteEndpointMessageProperty.Name), System.ServiceModel.Channels.RemoteEndpointMessageProperty), New System.ServiceModel.Channels.RemoteEndpointMessageProperty("", 0))

            If strPassword <> gConfiguration.RemoteControlFileTransferPassword Then
                LogMessage(">>> ERROR in FileTransferStatus: invalid password from: " & ra.Address)
                Return "ERROR: access denied!"
            End If
            If strKey <> gInfo.CertificateKEY Then
                LogMessage(">>> ERROR in FileTransferStatus: invalid access from: " & ra.Address)
                Return "ERROR: access denied!"
            End If
            Dim tmpRes As String
            SyncLock colFileTransferStatus
                ' The lookup key is built from the caller's current address. The status is found
                ' only when the query comes from the same IP that made the upload.
                tmpRes = CType(colFileTransferStatus.Item("K" & ra.Address), clsFileTransfer).strStatus
                colFileTransferStatus.Remove("K" & ra.Address)
            End SyncLock
            Return tmpRes
        Catch ex As Exception
            LogMessage(">>> ERROR in FileTransferStatus: " & ex.Message, LogMessageEnum.eError)
            Return "ERROR: " & ex.Message
        End Try
    End Function

    Public Function DownloadFileGetList(ByVal strKey As String, ByVal strPassword As String, ByVal strFilePath As String) As String Implements IwcfRemoteControl.DownloadFileGetList
        Try
            Dim ic As OperationContext = OperationContext.Current
            Dim ra As System.ServiceModel.Channels.RemoteEndpointMessageProperty = If(TryCast(ic.IncomingMessageProperties.Item(System.ServiceModel.Channels.RemoteEndpointMessageProperty.Name), System.ServiceModel.Channels.RemoteEndpointMessageProperty), New System.ServiceModel.Channels.RemoteEndpointMessageProperty("", 0))
            If strPassword <> gConfiguration.RemoteControlFileTransferPassword Then
                LogMessage(">>> ERROR in DownloadFileOpen: invalid password from: " & ra.Address)
                Return "ERROR: access denied!"
            End If
            If strKey <> gInfo.CertificateKEY Then
                LogMessage(">>> ERROR in DownloadFileOpen: invalid access from: " & ra.Address)
                Return "ERROR: access denied!"
            End If
            ' After the password and key checks, the listing is produced by
            ' FileTransferDownloadGetList, which also receives the caller's endpoint.
            Return FileTransferDownloadGetList(strFilePath, ra)
        Catch ex As Exception
            LogMessage(">>> ERROR in DownloadFileOpen: " & ex.Message, LogMessageEnum.eError)
            Return "ERROR:" & ex.Message
        End Try

    End Function

    ''' <summary>
    ''' Credentials are checked first. On success, FileByteStream is an open read-only stream on the
    ''' requested path, handed to the reply message, and strMessage is "OK". On any failure, only
    ''' strMessage is set, to the denial or "ERROR: " plus the exception text.
    ''' </summary>
    Public Function DownloadFile(request As IwcfRemoteControl.DownloadRequest) As IwcfRemoteControl.RemoteFileInfo Implements IwcfRemoteControl.DownloadFile
        Dim remoteFileInfo As New IwcfRemoteControl.RemoteFileInfo

        Try
            Dim ic As OperationContext = OperationContext.Current
            Dim ra As System.ServiceModel.Channels.RemoteEndpointMessageProperty = If(TryCast(ic.IncomingMessageProperties.Item(System.ServiceModel.Channels.RemoteEndpointMessageProperty.Name), System.ServiceModel.Channels.RemoteEndpointMessageProperty), New System.ServiceModel.Channels.RemoteEndpointMessageProperty("", 0))

            If request.strPassword <> gConfiguration.RemoteControlFileTransferPassword Then
                LogMessage(">>> ERROR in UploadFileOpen: invalid password from: " & ra.Address)
                remoteFileInfo.strMessage = "ERROR: access denied!"
                Return remoteFileInfo
            End If

            If request.strKey <> gInfo.CertificateKEY Then
                LogMessage(">>> ERROR in UploadFileOpen: invalid access from: " & ra.Address)
                remoteFileInfo.strMessage = "ERROR: access denied!"
                Return remoteFileInfo
            End If

            LogMessage(ra.Address & " is downloading file [" & request.strFilename & "]")

            ' FileMode.Open requires the file to exist. A missing file throws, and the reply
            ' carries the exception text.
            Dim AQTstream As New FileStream(request.strFilename, FileMode.Open, FileAccess.Read)
            remoteFileInfo.FileByteStream = AQTstream
            remoteFileInfo.strMessage = "OK"
        Catch ex As Exception
            LogMessage(">>> ERROR in DownloadFile: " & ex.Message, LogMessageEnum.eError)
            remoteFileInfo.strMessage = "ERROR: " & ex.Message
        End Try
        Return remoteFileInfo
    End Function
    Public Function DownloadFileDelete(ByVal strKey As String, ByVal strPassword As String, ByVal strFilename As String) As String Implements IwcfRemoteControl.DownloadFileDelete
        Try
            Dim ic As OperationContext = OperationContext.Current
            Dim ra As System.ServiceModel.Channels.RemoteEndpointMessageProperty = If(TryCast(ic.IncomingMessageProperties.Item(System.ServiceModel.Channels.RemoteEndpointMessageProperty.Name), System.ServiceModel.Channels.RemoteEndpointMessageProperty), New System.ServiceModel.Channels.RemoteEndpointMessageProperty("", 0))

            If strPassword <> gConfiguration.RemoteControlFileTransferPassword Then
                LogMessage(">>> ERROR in UploadFileOpen: invalid password from: " & ra.Address)
                Return "ERROR: access denied!"
            End If
            If strKey <> gInfo.CertificateKEY Then
                LogMessage(">>> ERROR in UploadFileOpen: invalid access from: " & ra.Address)
                Return "ERROR: access denied!"
            End If

            ' Deletes the named file after the same password and key checks. The log line is
            ' written only after File.Delete returns.
            File.Delete(strFilename)
            LogMessage(ra.Address & " deleted file [" & strFilename & "]")
            Return "OK"
        Catch ex As Exception
            LogMessage(">>> ERROR in DownloadFileDelete: " & ex.Message, LogMessageEnum.eError)
            Return "ERROR: " & ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Marks the host as not started, then removes every user session with RemoveLogon. Passes
    ''' repeat until one finds no users. The user collection is then replaced and credentials
    ''' reloaded. The Finally block clears lockedDaemonList and sets bStarted back to True even if a
    ''' step failed.
    ''' </summary>
    Public Sub Reset() Implements IwcfRemoteControl.Reset
        Try
            bStarted = False

            LogMessage("=== RESET ===")
            Dim IsCleared As Boolean = False
            ' Any pass that sees at least one user sets IsCleared to False. The loop therefore
            ' ends only after a full pass over cUsers finds it empty, or finds cUsers set to
            ' Nothing.
            While Not IsCleared
                IsCleared = True
                If cUsers IsNot Nothing Then
                    For Each cUser As clsUser In cUsers
                        ' --- Recall - since a client can have multi sessions, we need to take each DaemonApplication + Client combination
                        LogMessage("Clearing user " & cUser.account.Username & " (SessionID=" & cUser.sessionID & ")")
                        Call RemoveLogon(cUser.sessionID)
                        IsCleared = False
                    Next
                End If
            End While
            ' Starts with a fresh empty collection before SetupCredentials runs again, so no
            ' session from before the reset remains.
            cUsers = New Collection
            Call SetupCredentials()

        Catch ex As Exception
            LogMessage(">>> ERROR in Reset:" & ex.Message, LogMessageEnum.eError)
        Finally
            lockedDaemonList = ""
            bStarted = True
        End Try
    End Sub
End Class
