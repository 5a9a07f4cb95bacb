Imports System.ServiceModel
Imports System.ServiceProcess
Imports Microsoft.Win32
Imports System.Net.Mail
Imports System.IO
Imports System.Data.SqlClient
Imports Oracle.DataAccess.Client
Imports System.Text
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.ComponentModel
Imports System.Management
Imports System.Resources

Partial Module modMain
#Region "Declarations"
    ''' <summary>
    ''' Rebuilt from scratch on every LoadAccounts call and filled with one clsUserRights per
    ''' account line, in file order and without keys, so lookups by name must loop over it.
    ''' </summary>
    Friend gAccounts As Collection
    ''' <summary>
    ''' Keyed by session ID, because RemoveLogon removes entries with the session ID as the key.
    ''' </summary>
    Friend gClients As New Collection
    ''' <summary>
    ''' Searched by UnlockDaemon and RemoveLogon; both look only at entries whose varInitialized
    ''' flag is set.
    ''' </summary>
    Friend gPools As New Collection
    ''' <summary>
    ''' Keyed as "D" plus the instance number (instance 3 is "D3"); it must be assigned before
    ''' UnlockDaemon or RemoveLogon run, since nothing here creates it.
    ''' </summary>
    Friend gDaemons As Collection
    ''' <summary>
    ''' When False, UnlockDaemon skips the pool search and goes straight to the numbered daemons;
    ''' RemoveLogon ignores this flag.
    ''' </summary>
    Friend gPoolingEnabled As Boolean
    ''' <summary>
    ''' Keyed by session ID; each user carries its account, a pending-message buffer, the logon time
    ''' and the computer name read by UpdateStatusInfo.
    ''' </summary>
    Friend cUsers As New Collection
    Friend gConfiguration As New clsConfiguration
    ''' <summary>
    ''' Reset to accounts.dat at the start of each LoadAccounts call and switched to accounts.remote
    ''' when the validation server or its cache supplies the accounts.
    ''' </summary>
    Friend accountFile As String
    ''' <summary>
    ''' Used by LoadAccounts only after RemoteControlInit has reported success, and released through
    ''' RemoteDisconnect afterwards.
    ''' </summary>
    Friend server As IwcfRemoteControl
#End Region

    ''' <summary>
    ''' Releases one lock, and only if the calling session holds it: a pool with a matching name is
    ''' tried first, then the daemon with that number. For example, "5" with no pool named "5" falls
    ''' through to gDaemons("D5"). If the session does not match, the lock stays.
    ''' UpdateLockedDaemons runs in Finally on every path.
    ''' </summary>
    Friend Sub UnlockDaemon(ByVal strSessionID As String, ByVal strInstance As String)
        Try
            If gPoolingEnabled Then
                For Each p As clsPool In gPools
                    ' Pools that are not initialized are skipped even when their name matches.
                    If p.varInitialized Then
                        If p.varName = strInstance And p.SessionID = strSessionID Then
                            LogMessage("[" & ClientInfo(strSessionID) & "] UnlockPool: [" & strInstance & "]", LogMessageEnum.eNormal, False)
                            p.inUse = False
                            p.Username = ""
                            p.SessionID = ""
                            ' The early exit still passes through Finally, so the locked-daemon
                            ' state is refreshed after a pool release too.
                            Exit Sub
                        End If
                    End If
                Next
            End If
            ' IsNumeric stops a pool name such as "ABC" from being looked up as "DABC", and
            ' AndAlso keeps the lookup from running when the name is not numeric. A number with no
            ' such key makes the Collection throw, and the Catch logs it.
            If IsNumeric(strInstance) AndAlso DirectCast(gDaemons("D" & strInstance), clsDaemon).SessionID = strSessionID Then
                LogMessage("[" & ClientInfo(strSessionID) & "] UnlockDaemon: [" & strInstance & "]", LogMessageEnum.eNormal, False)
                ' Username and SessionID are cleared together with inUse, so a later session check
                ' cannot match the session that held the lock before.
                DirectCast(gDaemons("D" & strInstance), clsDaemon).inUse = False
                DirectCast(gDaemons("D" & strInstance), clsDaemon).Username = ""
                DirectCast(gDaemons("D" & strInstance), clsDaemon).SessionID = ""
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in UnlockDaemon: " & ex.Message, LogMessageEnum.eError, False)
        Finally
            UpdateLockedDaemons()
        End Try
    End Sub

#Region "User Functions"

    ''' <summary>
    ''' Logoff cleanup that releases every pool and daemon the session holds, where UnlockDaemon
    ''' releases only one, and then drops the session from cUsers and gClients. It returns True
    ''' unless a loop throws. Either way, Finally refreshes the locked-daemon state and the registry
    ''' status list.
    ''' </summary>
    Friend Function RemoveLogon(ByVal strSessionID As String) As Boolean
        Try
            For Each p As clsPool In gPools
                If p.varInitialized AndAlso p.inUse Then
                    If p.SessionID = strSessionID Then
                        LogMessage("[" & ClientInfo(strSessionID) & "] UnlockPool: [" & p.varName & "]", LogMessageEnum.eNormal, False)
                        p.inUse = False
                        p.Username = ""
                        p.SessionID = ""
                    End If
                End If
            Next

            ' If gDaemons is Nothing, the loop throws, the function returns False and the session
            ' stays in cUsers and gClients, but Finally still runs.
            For Each d As clsDaemon In gDaemons
                If d.inUse Then
                    If d.SessionID = strSessionID Then
                        LogMessage("[" & ClientInfo(strSessionID) & "] UnlockDaemon: [" & d.Instance & "]", LogMessageEnum.eNormal, False)
                        d.inUse = False
                        d.Username = ""
                        d.SessionID = ""
                    End If
                End If
            Next

            ' Each removal has its own Try because Collection.Remove throws on an unknown key; a
            ' session missing from cUsers is still removed from gClients.
            Try
                Call cUsers.Remove(strSessionID)
            Catch

            End Try

            Try
                Call gClients.Remove(strSessionID)
            Catch

            End Try

            Return (True)
        Catch e As Exception

            Return (False)
        Finally
            ' UpdateStatusInfo reads cUsers after the removal above, so the logged-off user no
            ' longer appears in the published status.
            UpdateLockedDaemons()
            UpdateStatusInfo()
        End Try
    End Function

    ''' <summary>
    ''' Appends a message to the first logged-on session whose account username matches exactly,
    ''' with case counting, unlike the case-insensitive match in ValidateUser. Other sessions of the
    ''' same user get nothing, and a message for a user who is not logged on is dropped without any
    ''' log entry.
    ''' </summary>
    Friend Sub SendMessage(ByVal strUsername As String, ByVal strMessage As String, ByVal strSender As String)
        Try
            For Each User As clsUser In cUsers

                If User.account.Username = strUsername Then
                    ' Each message is stored as the sender, MASTER_SEP_7 and the text, closed by
                    ' "]#[", so two waiting messages are two such records joined end to end.
                    User.Message &= strSender & MASTER_SEP_7 & strMessage & "]#["
                    LogMessage(">>> Received message for " & strUsername & " (sessionid=" & User.sessionID & ")" & " from " & strSender, LogMessageEnum.eNormal, False)
                    Exit For
                End If

            Next
        Catch ex As Exception
            LogMessage(">>> ERROR in SendMessage: " & ex.Message, LogMessageEnum.eError, False)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Publishes the logged-on users as one string in the registry value RemoteStatusInfo, under
    ''' HKLM\Software\&lt;Company&gt;\&lt;ProductNameShort&gt;. With no users the value is set to an
    ''' empty string. Any failure, such as missing registry rights, is swallowed.
    ''' </summary>
    Private Sub UpdateStatusInfo()
        Try
            Dim str As String = ""
            Dim oProduct As New ProductInfo()

            For Each usr As clsUser In cUsers
                ' Each record holds username, logon time, computer name and description, separated
                ' by MASTER_SEP_7 and closed by "]#[".
                str &= usr.account.Username & MASTER_SEP_7 & usr.logonTime.ToString & MASTER_SEP_7 & usr.computerName & MASTER_SEP_7 & usr.account.Description & "]#["
            Next

            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & oProduct.Company & "\" & oProduct.ProductNameShort, "RemoteStatusInfo", str)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Returns False for a missing directory and also for any path the DirectoryInfo constructor
    ''' rejects, such as one with invalid characters.
    ''' </summary>
    Friend Function DirectoryExists(ByVal strDir As String) As Boolean
        Try
            Dim di As New IO.DirectoryInfo(strDir)

            Return (di.Exists)
        Catch e As Exception
            Return (False)
        End Try
    End Function

    ''' <summary>
    ''' Returns False for a missing file and also for any path the FileInfo constructor rejects.
    ''' </summary>
    Friend Function FileExists(ByVal strFile As String) As Boolean
        Try
            Dim fi As New FileInfo(strFile)

            Return fi.Exists
        Catch e As Exception
            Return (False)
        End Try
    End Function

    ''' <summary>
    ''' Builds the local machine identity from the first baseboard serial number joined to the
    ''' upper-case computer name. It falls back to the computer name alone when the WMI query fails
    ''' or returns no rows. LoadAccounts passes this value as the key when it encrypts and decrypts
    ''' the account files.
    ''' </summary>
    Friend Function GetMachineID() As String
        Try
            For Each queryObj As ManagementObject In New ManagementObjectSearcher("Select SerialNumber FROM Win32_BaseBoard").Get
                ' A null serial number makes ToString throw, which lands in the empty Catch and
                ' leads to the computer-name fallback.
                Return queryObj("SerialNumber").ToString & Windows.Forms.SystemInformation.ComputerName.ToUpper
            Next
        Catch ex As Exception
        End Try

        Return Windows.Forms.SystemInformation.ComputerName.ToUpper
    End Function

#Region "Accounts"

    ''' <summary>
    ''' Rebuilds gAccounts from the account file and returns "OK", "OK:" plus a cache warning, or a
    ''' text starting with "ERROR"; callers test StartsWith("OK"). In REMOTE mode it first registers
    ''' with the validation server and caches the account list and key, or falls back to that cache.
    ''' If no account file exists, gAccounts stays empty and "OK" is returned.
    ''' </summary>
    Friend Function LoadAccounts() As String
        Try
            Dim strMsg As String = "OK"
            Dim strMachineKey As String
            ' Because the collection is replaced first, an early error return leaves gAccounts
            ' empty rather than holding the previous accounts.
            gAccounts = New Collection()

            ' By default the local machine ID is the key. In REMOTE mode it is replaced by the
            ' server's key. Either way it becomes each account's machineID, which ValidateUser
            ' uses to encrypt the password it compares.
            strMachineKey = GetMachineID()
            accountFile = Windows.Forms.Application.StartupPath & "\accounts.dat"

            If gConfiguration.ValidationServerOption = "REMOTE" And gConfiguration.RemoteLoginServerName <> "" And gConfiguration.RemoteLoginServerPort <> "" Then
                Try
                    If Not RemoteControlInit(gConfiguration.RemoteLoginServerName, gConfiguration.RemoteLoginServerPort) Then
                        LogMessage(">>> ERROR: could not connect with Validation Server: " & gConfiguration.RemoteLoginServerName & ":" & gConfiguration.RemoteLoginServerPort, LogMessageEnum.eError, False)

                        ' The cache needs both files, because the key for the cached accounts
                        ' lives only in accounts.info.
                        If File.Exists(Windows.Forms.Application.StartupPath & "\accounts.remote") And File.Exists(Windows.Forms.Application.StartupPath & "\accounts.info") Then
                            LogMessage(">>> WARNING: using cached account file!", LogMessageEnum.eError, False)
                            accountFile = Windows.Forms.Application.StartupPath & "\accounts.remote"
                            ' accounts.info holds the remote key encrypted with the local machine
                            ' ID, so decrypting it restores the key the cached accounts were
                            ' loaded with.
                            strMachineKey = DecryptString128Bit(File.ReadAllText(Windows.Forms.Application.StartupPath & "\accounts.info", Encoding.Default), GetMachineID)
                            strMsg = "OK:Could not connect with validation server [" & gConfiguration.RemoteLoginServerName & "], using cached account file!"
                        Else
                            LogMessage(">>> ERROR: no cached account file found!", LogMessageEnum.eError, False)
                            Return "ERROR: Could not connect with validation server and no cached account file found!"
                        End If
                    Else
                        ' The reply is the account list text; an empty reply is treated below as a
                        ' failed registration.
                        Dim str As String = server.Task("", "registerremoteserver", New String() {Environment.MachineName})

                        strMachineKey = server.Task("~IsService~", "ekey", Nothing)

                        ' The key is cached before the account reply is checked, so accounts.info
                        ' is rewritten even when registration fails.
                        File.WriteAllText(Windows.Forms.Application.StartupPath & "\accounts.info", EncryptString128Bit(strMachineKey, GetMachineID), Encoding.Default)

                        If str <> "" Then
                            File.WriteAllText(Windows.Forms.Application.StartupPath & "\accounts.remote", EncryptString128Bit(str, GetMachineID), Encoding.Default)
                            accountFile = Windows.Forms.Application.StartupPath & "\accounts.remote"
                            LogMessage("Using account file from validation server [" & gConfiguration.RemoteLoginServerName & "]", LogMessageEnum.eNormal, False)
                        Else
                            LogMessage(">>> ERROR: could not register with Validation Server: " & gConfiguration.RemoteLoginServerName & ":" & gConfiguration.RemoteLoginServerPort, LogMessageEnum.eError, False)
                            ' On a failed registration only accounts.remote is required;
                            ' strMachineKey keeps the key returned by "ekey" in this run instead
                            ' of the cached one.
                            If File.Exists(Windows.Forms.Application.StartupPath & "\accounts.remote") Then
                                LogMessage(">>> WARNING: using cached account file!", LogMessageEnum.eError, False)
                                accountFile = Windows.Forms.Application.StartupPath & "\accounts.remote"
                                strMsg = "OK:Could not register with validation server [" & gConfiguration.RemoteLoginServerName & "], using cached account file!"
                            Else
                                Return "ERROR: no cached account file found!"
                            End If
                        End If
                    End If
                Catch ex As Exception
                    LogMessage(">>> ERROR in LoadAccounts-1: " & ex.Message, LogMessageEnum.eError, False)
                    Return "ERROR: " & ex.Message
                Finally
                    ' Runs on every path out of the remote block, including the early returns.
                    RemoteDisconnect()
                End Try
            End If

            If File.Exists(accountFile) Then
                Dim sr As String = accountFile
                ' Both accounts.dat and accounts.remote are decrypted with the local machine ID,
                ' matching the key accounts.remote was written with above, and then split into
                ' CRLF lines.
                Dim s() As String = Split(DecryptString128Bit(File.ReadAllText(sr, Encoding.Default), GetMachineID), vbCrLf, -1, CompareMethod.Text)

                For Each line As String In s
                    If line <> "" Then
                        Dim v() As String = Split(line, MASTER_SEP_7, -1, CompareMethod.Text)

                        ' Padding to 16 elements turns missing trailing fields into Nothing
                        ' instead of index errors; fields past index 15 are dropped.
                        ReDim Preserve v(15)

                        ' Only lines whose first field is "check" become accounts; all other lines
                        ' are ignored.
                        If v(0) = "check" Then
                            Dim oItem As New clsUserRights

                            With oItem
                                .machineID = strMachineKey
                                .Enabled = CBool(v(1))
                                .Username = v(2)
                                .Password = v(3)
                                .Description = v(4)
                                .AuthorizedDaemons = v(5)

                                ' v(6) is a string of flag characters: positions 0 to 11 hold the
                                ' individual rights, 12 Administrator and 13 ManageAccounts, with
                                ' "1" read as True and "0" as False. A string shorter than 14
                                ' characters throws, and the outer Catch aborts the whole load.
                                .Administrator = CBool(v(6).Substring(12, 1))
                                .ManageAccounts = CBool(v(6).Substring(13, 1))

                                .AuthorizedServers = v(7) & ""

                                ' v(7) lists servers separated by "]##[", each holding name,
                                ' daemons and a flag string separated by "]#[". For example,
                                ' "srv1]#[X]#[100000000011" gives server SRV1 with Administrator,
                                ' ManageDatabases and ManageAccounts set.
                                Dim a() As String = Split(v(7), "]##[", -1, CompareMethod.Text)

                                For Each b As String In a
                                    If b <> "" Then
                                        Dim oServer As New clsServer
                                        ' Upper-casing here, together with ToUpper in
                                        ' ValidateUser, makes the server-name match
                                        ' case-insensitive.
                                        oServer.Server = Split(b, "]#[", -1, CompareMethod.Text)(0).ToUpper
                                        oServer.AuthorizedDaemons = Split(b, "]#[", -1, CompareMethod.Text)(1)
                                        oServer.Administrator = CBool(Split(b, "]#[", -1, CompareMethod.Text)(2).Substring(0, 1))
                                        oServer.SaveConfiguration = CBool(Split(b, "]#[", -1, CompareMethod.Text)(2).Substring(1, 1))
                                        oServer.ManageDaemons = CBool(Split(b, "]#[", -1, CompareMethod.Text)(2).Substring(2, 1))
                                        oServer.InteractiveQuery = CBool(Split(b, "]#[", -1, CompareMethod.Text)(2).Substring(3, 1))
                                        oServer.AllowMulti = CBool(Split(b, "]#[", -1, CompareMethod.Text)(2).Substring(4, 1))
                                        oServer.CreateWorkflows = CBool(Split(b, "]#[", -1, CompareMethod.Text)(2).Substring(5, 1))
                                        oServer.DeleteWorkflows = CBool(Split(b, "]#[", -1, CompareMethod.Text)(2).Substring(6, 1))
                                        oServer.EditVariables = CBool(Split(b, "]#[", -1, CompareMethod.Text)(2).Substring(7, 1))
                                        oServer.ViewVariables = CBool(Split(b, "]#[", -1, CompareMethod.Text)(2).Substring(8, 1))
                                        oServer.ViewSharedVariables = CBool(Split(b, "]#[", -1, CompareMethod.Text)(2).Substring(9, 1))
                                        ' Flag positions 10 and 11 are optional, so a 10-character
                                        ' string leaves those two rights at their defaults;
                                        ' positions 0 to 9 are required.
                                        Try
                                            oServer.ManageDatabases = CBool(Split(b, "]#[", -1, CompareMethod.Text)(2).Substring(10, 1))
                                        Catch

                                        End Try
                                        Try
                                            oServer.ManageAccounts = CBool(Split(b, "]#[", -1, CompareMethod.Text)(2).Substring(11, 1))
                                        Catch

                                        End Try
                                        .colServers.Add(oServer)
                                    End If
                                Next

                                ' Administrators get this fixed set of rights whatever flag
                                ' positions 0 to 11 say, and MultiInstance is always False for
                                ' them.
                                If .Administrator Then
                                    .ChangePassword = True
                                    .CreateWorkflows = True
                                    .DeleteWorkflows = True
                                    .EditSharedVariables = True
                                    .ManageDatabases = True
                                    .EditVariables = True
                                    .ManageServices = True
                                    .MultiInstance = False
                                    .QueryDatabase = True
                                    .SaveConfiguration = True
                                    .ViewSharedVariables = True
                                    .ViewVariables = True
                                Else
                                    .CreateWorkflows = CBool(v(6).Substring(0, 1))
                                    .DeleteWorkflows = CBool(v(6).Substring(1, 1))
                                    .EditVariables = CBool(v(6).Substring(2, 1))
                                    .ChangePassword = CBool(v(6).Substring(3, 1))
                                    .ManageDatabases = CBool(v(6).Substring(4, 1))
                                    .ManageServices = CBool(v(6).Substring(5, 1))
                                    .QueryDatabase = CBool(v(6).Substring(6, 1))
                                    .SaveConfiguration = CBool(v(6).Substring(7, 1))
                                    .MultiInstance = CBool(v(6).Substring(8, 1))
                                    .EditSharedVariables = CBool(v(6).Substring(9, 1))
                                    .ViewVariables = CBool(v(6).Substring(10, 1))
                                    .ViewSharedVariables = CBool(v(6).Substring(11, 1))
                                End If

                                ' An edit right is cleared whenever the matching view right is
                                ' denied, so the rights can never allow editing without viewing.
                                If Not .ViewVariables Then
                                    .EditVariables = False
                                End If

                                If Not .ViewSharedVariables Then
                                    .EditSharedVariables = False
                                End If
                            End With

                            gAccounts.Add(oItem)
                        End If
                    End If
                Next
            End If

            Return strMsg
        Catch e As Exception
            LogMessage(">>> ERROR in LoadAccounts: " & e.Message, LogMessageEnum.eError, False)
            Return ("ERROR: " & e.Message)
        End Try
    End Function

    ''' <summary>
    ''' Reloads the accounts on every call, so changes to the file apply at the next logon. The
    ''' first account whose name matches without regard to case decides the result: a wrong password
    ''' or disabled account returns "ERROR:" without trying later accounts of the same name. On
    ''' success it returns the LoadAccounts message, which may carry an "OK:" cache warning.
    ''' </summary>
    Friend Function ValidateUser(ByVal strUsername As String, ByVal strPassword As String) As String
        Try
            Dim str As String = LoadAccounts()

            If Not str.StartsWith("OK") Then
                Return str
            End If

            For Each Account As clsUserRights In gAccounts

                If Account.Username.ToUpper = strUsername.ToUpper Then

                    ' The stored password is compared with the typed password encrypted under
                    ' "UserPassword" plus the account's machineID, so accounts loaded with a
                    ' different key will not match.
                    If Account.Password = EncryptString128Bit(strPassword, "UserPassword" & Account.machineID) And Account.Enabled Then
                        Dim bResult As Boolean = True

                        ' Check if user is authorized to connect to this server
                        If gConfiguration.ValidationServerOption = "SERVER" Then
                            ' In SERVER mode the account must list this machine in its servers; in
                            ' any other mode this check is skipped.
                            bResult = False
                            For Each s As clsServer In Account.colServers
                                If s.Server.ToUpper = Environment.MachineName.ToUpper Then
                                    bResult = True
                                    Exit For
                                End If
                            Next
                        End If

                        If Not bResult Then
                            LogMessage(">>> ERROR: user [" & strUsername & "] is not authorized to connect to server [" & Environment.MachineName & "]", LogMessageEnum.eError, False)
                            Return "ERROR: user [" & strUsername & "] is not authorized to connect to server [" & Environment.MachineName & "]"
                        End If

                        Return str
                    Else
                        Return "ERROR:"
                    End If

                End If

            Next

            ' Reached when no account has that username.
            Return "ERROR:"
        Catch e As Exception
            LogMessage(">>> ERROR in ValidateUser: " & e.Message, LogMessageEnum.eError, False)
            Return "ERROR: " & e.Message
        End Try
    End Function

#End Region
End Module
