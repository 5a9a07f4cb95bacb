' Connects the main form to a remote-control server, or falls back to the local configuration, and
' rebuilds the daemon pages from whichever configuration is chosen. RemoteConnect first pauses the
' monitoring timers and background workers and resolves unsaved changes. It then picks a server
' (dialog, last server, or localhost) and opens the channel through RemoteControlInit. Next it
' checks logon availability and client version, shows the login dialog, reads account rights and
' downloads the shared and account configuration. Paths that stay local jump to the localStartup
' label, which loads the shared ini from the local Config folder instead. The outer Finally turns
' the log and status timers back on, whatever the outcome.
Imports System.IO
Imports System.Security.Cryptography
Imports System.ServiceModel
Imports System.Text
Imports System.Threading
Imports ComponentFactory.Krypton.Navigator
Imports ComponentFactory.Krypton.Toolkit
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.ComponentModel
Imports Microsoft.Win32
Imports MindFusion.Diagramming
Imports MindFusion.Diagramming.WinForms
Imports MindFusion.Diagramming.WinForms.Controls
Imports MindFusion.Drawing
Imports MySql.Data.MySqlClient
Imports Oracle.DataAccess.Client
Imports wcfRemoteControl.wcfRemoteControl
Imports System.ServiceProcess
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.TextBox

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True when a remote or local session was set up, and False on cancel, a refused
    ''' logon, a version mismatch or an error. quickConnect reuses lRemoteServer without showing
    ''' frmConnect. isLocal skips server selection, targets localhost, shows cmdNetworkConnect on
    ''' the login form and hides both remote-connect controls.
    ''' </summary>
    Private Function RemoteConnect(ByVal quickConnect As Boolean, Optional isLocal As Boolean = False) As Boolean
        Try
            If frmSplash.Visible Then frmSplash.Hide()

            ' alle monitoring functies uitzetten
            tmrLogRefresh.Enabled = False
            ' These are switched off while the configuration is replaced. Only tmrLogRefresh and
            ' tmrStatusRefresh are switched back on in the outer Finally; tmrQueueInfo is left
            ' disabled here.
            tmrQueueInfo.Enabled = False
            tmrStatusRefresh.Enabled = False
            ' CancelAsync only raises a cancellation request, so the workers may still be
            ' finishing their current pass while the code below runs.
            bwServiceStatus.CancelAsync()
            bwLogging.CancelAsync()
            bwQueueInfo.CancelAsync()

            ' When leaving a remote server, its local configuration folder is deleted recursively.
            ' The ".Remote" check limits this deletion to folders whose name carries that marker,
            ' so the local Config folder is never removed here.
            If lRemoteServer <> "localhost" Then
                If GetConfigRemote(False).Contains(".Remote") Then
                    If modCommonAll.DirectoryExists(Application.StartupPath & "\" & GetConfigRemote(False)) Then Directory.Delete(Application.StartupPath & "\" & GetConfigRemote(False), True)
                End If
            End If

            ' evt openstaande dialogen sluiten
            frmManageServices.Dispose()

            ' The current status text is kept so every failure path can put the label back as it
            ' was.
            Dim lStatus As String = tsMainLabel.Text
            If gDocument.isChanged Then
                ' Yes saves through MainSave and continues. Cancel returns False before anything
                ' has changed. No discards the edits with gDocument.Reset.
                Select Case MessageBox.Show("There are unsaved changes! Save now?", "Attention", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                    Case DialogResult.Yes
                        MainSave(False, False, False, True, False)
                    Case DialogResult.Cancel
                        Return False
                        Exit Function
                    Case DialogResult.No
                        gDocument.Reset()
                End Select
            End If

            ' The busy cursor is reset by MainCursorDefault in the Finally blocks and after a
            ' completed connect.
            MainCursorBusy()
            Using frmLogin As New frmLogin
                Try
                    ' Starts as localhost, so the local and isLocal paths connect to the local
                    ' service without asking.
                    Dim lNewServer = "localhost"
                    If isLocal = False Then
                        If quickConnect = False Then
                            ' lRemoteServer is reset before the dialog, so a cancelled dialog
                            ' leaves the form pointing at localhost.
                            lRemoteServer = "localhost"

                            Using frmConnect As New frmConnect
                                If frmConnect.ShowDialog(Me) = DialogResult.OK Then
                                    lNewServer = frmConnect.lSelectedServer
                                Else
                                    Return False
                                    Exit Function
                                End If
                            End Using
                        Else
                            ' Quick connect repeats the last server without showing the selection
                            ' dialog.
                            lNewServer = lRemoteServer
                        End If
                    Else
                        ' Local mode forces localhost and swaps the form's remote-connect buttons
                        ' for the login form's network-connect button.
                        lRemoteServer = "localhost"
                        'disable remote connect, no network found
                        frmLogin.cmdNetworkConnect.Visible = True
                        cmdRemoteConnect.Visible = False
                        tsRemoteConnect.Visible = False
                    End If

                    ' If frmConnect returned an empty server name, this whole block is skipped and
                    ' the function reaches Return True without connecting.
                    If lNewServer <> "" Then
                        lRemoteServer = lNewServer
                        tsMainLabel.Text = "Connecting to " & lNewServer & "....."
                        statusMain.Refresh()
                        MessageHide()
                        frmMessage.lbMessage.Text = "Connecting....."
                        frmMessage.Show()
                        frmMessage.Refresh()

                        ' Only after RemoteControlInit succeeds are the server calls below made;
                        ' on failure the else branch restores the status label and returns False.
                        If RemoteControlInit(lNewServer) Then
                            tsMainLabel.Text = "Connecting to " & lNewServer & "....."
                            statusMain.Refresh()

                            ' CanLogon answers with a string. "1" continues to version check and
                            ' login, "0" means access control is off on the server, and any other
                            ' text is shown to the user as the failure reason.
                            Dim status As String = server.CanLogon()
                            If status = "1" Then
                                ' The server receives the machine name and client version. Any
                                ' answer other than "OK" is shown as the server version next to
                                ' gInfo.rcVersion and stops the connect.
                                Dim serverVer As String = server.VersionOK(Environment.MachineName, gInfo.rcVersion)
                                If serverVer <> "OK" Then
                                    MessageHide()
                                    MessageBox.Show(gInfo.rcUpdateMessage & vbCrLf & vbCrLf & "Server version : " & serverVer & vbCrLf & "Client version : " & gInfo.rcVersion, "Incorrect Remote Control Version", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    Return False
                                End If

                                MessageHide()

                                ' The stored credentials prefill the dialog. bRemoteControl is
                                ' read back after the dialog, because the user can switch between
                                ' remote and local mode there.
                                frmLogin.txtUsername.Text = lUsername
                                frmLogin.txtPassword.Text = lPassword
                                frmLogin.bRemoteControl = Not isLocal
                                frmLogin.strRemoteServer = lNewServer

                                'maak een local copy van password/username voor ifnbodig succesvol locaal te inloggen
                                Select Case frmLogin.ShowDialog(Me)
                                    ' Non-ADMIN credentials are kept in
                                    ' LastLoginUsername/LastLoginPassword for a later local logon.
                                    ' For ADMIN (compared case-insensitively through ToUpper) both
                                    ' are cleared to empty.
                                    Case DialogResult.OK
                                        If frmLogin.txtUsername.Text.ToUpper <> "ADMIN" Then
                                            LastLoginUsername = frmLogin.txtUsername.Text
                                            LastLoginPassword = frmLogin.txtPassword.Text
                                        Else
                                            LastLoginUsername = ""
                                            LastLoginPassword = ""
                                        End If

                                        ' isLocal now follows the choice made on the login form,
                                        ' not the argument passed in.
                                        isLocal = Not frmLogin.bRemoteControl
                                        If Not gActiveAccount Is Nothing Then
                                            ' ADMIN logging on to localhost in local mode gets
                                            ' every add-variable right in gSettings,
                                            ' gSettingsTriggers and the globals. It then jumps to
                                            ' localStartup with isLocal False, which loads the
                                            ' local Config shared ini and resets lRemoteServer and
                                            ' gRemoteConnected.
                                            If (gActiveAccount.Username.ToUpper = "ADMIN" And lNewServer = "localhost") And isLocal Then
                                                LogMessageRemoteControl("Logon:admin@localhost", LogMessageEnum.eNormal)

                                                MessageBox.Show("You are logged on as ADMIN!" & vbCrLf & vbCrLf & "Please note that you have unlimited access which might interfere with other connected users!" & vbCrLf & vbCrLf & "To avoid possible problems you can logon with a different account then ADMIN...", "ADMIN Logon", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                                gActiveAccount.Administrator = True
                                                gSettings.Rows(0)("AllowAddVar") = True
                                                gSettings.Rows(0)("AllowAddSharedVar") = True
                                                gSettingsTriggers.Rows(0)("AllowAddVar") = True
                                                gSettingsTriggers.Rows(0)("AllowAddSharedVar") = True
                                                gAllowAddVar = True
                                                gAllowAddSharedVar = True

                                                ' we forceren hier altijd een af te sluiten remote proces...
                                                isLocal = False
                                                ' The GoTo leaves the inner Try and the Using block,
                                                ' so frmLogin is disposed. The account download from
                                                ' the server is skipped entirely on this path.
                                                GoTo localStartup
                                            ElseIf lNewServer = "localhost" And isLocal Then
                                                ' A non-ADMIN user on localhost is only logged here,
                                                ' then continues to read rights from the server like
                                                ' a remote user.
                                                LogMessageRemoteControl("Logon:" & gActiveAccount.Username & "@localhost", LogMessageEnum.eNormal)
                                            End If
                                        End If

                                        'als we op afstand willen connecte, de shared configuration vragen...
                                        tsMainLabel.Text = "Retrieving configuration....."
                                        statusMain.Refresh()

                                        ' read account info from server
                                        frmMessage.lbMessage.Text = "Please wait....."
                                        frmMessage.Show()
                                        frmMessage.Refresh()
                                        ' A fresh clsUserRights replaces the previous account, so
                                        ' no rights carry over from an earlier session.
                                        gActiveAccount = New clsUserRights
                                        ' The account reply is one string of fields separated by
                                        ' MASTER_SEP_7. An empty reply is handled in the Else
                                        ' branch below.
                                        Dim WCFret As String = server.Task(serverSessionID, "account")
                                        If WCFret <> "" Then
                                            Dim decr As String = WCFret
                                            ' Five "0" fields are appended, so short replies still
                                            ' reach the highest index read. For example, a reply
                                            ' of 13 fields (indexes 0–12) gets "0" at indexes
                                            ' 13–17, so ViewVariables, ViewSharedVariables,
                                            ' Administrator and ManageAccounts become "0". Replies
                                            ' with fewer than 13 fields would still run past the
                                            ' end at index 17. Indexes 12 and 13 are never read.
                                            decr &= MASTER_SEP_7 & "0" & MASTER_SEP_7 & "0" & MASTER_SEP_7 & "0" & MASTER_SEP_7 & "0" & MASTER_SEP_7 & "0"
                                            With gActiveAccount
                                                .Username = frmLogin.txtUsername.Text
                                                .AuthorizedDaemons = Split(decr, MASTER_SEP_7, -1, CompareMethod.Text)(0)
                                                .CreateWorkflows = Split(decr, MASTER_SEP_7, -1, CompareMethod.Text)(1)
                                                .DeleteWorkflows = Split(decr, MASTER_SEP_7, -1, CompareMethod.Text)(2)
                                                .Description = Split(decr, MASTER_SEP_7, -1, CompareMethod.Text)(3)
                                                .EditVariables = Split(decr, MASTER_SEP_7, -1, CompareMethod.Text)(4)
                                                .Enabled = Split(decr, MASTER_SEP_7, -1, CompareMethod.Text)(5)
                                                .ChangePassword = Split(decr, MASTER_SEP_7, -1, CompareMethod.Text)(6)
                                                .ManageDatabases = Split(decr, MASTER_SEP_7, -1, CompareMethod.Text)(7)
                                                .ManageServices = Split(decr, MASTER_SEP_7, -1, CompareMethod.Text)(8)
                                                .MultiInstance = Split(decr, MASTER_SEP_7, -1, CompareMethod.Text)(9)
                                                .QueryDatabase = Split(decr, MASTER_SEP_7, -1, CompareMethod.Text)(10)
                                                .SaveConfiguration = Split(decr, MASTER_SEP_7, -1, CompareMethod.Text)(11)
                                                .ViewVariables = Split(decr, MASTER_SEP_7, -1, CompareMethod.Text)(14)
                                                .ViewSharedVariables = Split(decr, MASTER_SEP_7, -1, CompareMethod.Text)(15)
                                                .Administrator = Split(decr, MASTER_SEP_7, -1, CompareMethod.Text)(16)
                                                .ManageAccounts = Split(decr, MASTER_SEP_7, -1, CompareMethod.Text)(17)
                                                ' A non-ADMIN account with no authorized daemons
                                                ' closes the main form and returns False. ADMIN
                                                ' passes even with an empty list.
                                                If .AuthorizedDaemons.Trim = "" And .Username.ToUpper <> "ADMIN" Then
                                                    MessageHide()
                                                    MessageBox.Show("You are not authorized to view/manage any daemon!", "Authorization Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                                    Me.Close()
                                                    Return False
                                                    Exit Function
                                                End If

                                            End With
                                            ' determine rights...
                                            If gActiveAccount.Administrator Then
                                                ' full administrator
                                                gSettings.Rows(0)("AllowAddVar") = True
                                                ' A full administrator can always add variables, but
                                                ' shared variables only when the account name is
                                                ' ADMIN.
                                                If gActiveAccount.Username.ToUpper = "ADMIN" Then
                                                    ' alleen voor admin...
                                                    gSettings.Rows(0)("AllowAddSharedVar") = True
                                                Else
                                                    '  niet voor anderen!...
                                                    gSettings.Rows(0)("AllowAddSharedVar") = False
                                                End If
                                            Else
                                                ' limited administrator...
                                                gSettings.Rows(0)("AllowAddVar") = CBool(gActiveAccount.EditVariables)
                                                ' A limited account's variable right comes from
                                                ' EditVariables; shared variables again depend only
                                                ' on the ADMIN name.
                                                If gActiveAccount.Username.ToUpper = "ADMIN" Then
                                                    gSettings.Rows(0)("AllowAddSharedVar") = True
                                                Else
                                                    gSettings.Rows(0)("AllowAddSharedVar") = False
                                                End If
                                            End If
                                        Else
                                            ' An empty account reply is accepted only for ADMIN,
                                            ' who gets all add rights and the name normalized to
                                            ' "Admin". Any other user gets an error, the main form
                                            ' closes and False is returned.
                                            If frmLogin.txtUsername.Text.ToUpper = "ADMIN" Then
                                                gSettings.Rows(0)("AllowAddVar") = True
                                                gSettings.Rows(0)("AllowAddSharedVar") = True
                                                gActiveAccount.Username = "Admin"
                                            Else
                                                MessageHide()
                                                MessageBox.Show("Error reading account information from server!", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                                Me.Close()
                                                Return False
                                                Exit Function
                                            End If
                                        End If

                                        ' ook bij triggers zetten
                                        gSettingsTriggers.Rows(0)("AllowAddVar") = gSettings.Rows(0)("AllowAddVar")
                                        ' The triggers settings row and the
                                        ' gAllowAddVar/gAllowAddSharedVar globals are copied from
                                        ' gSettings, so all three stay identical after this point.
                                        gSettingsTriggers.Rows(0)("AllowAddSharedVar") = gSettings.Rows(0)("AllowAddSharedVar")
                                        gAllowAddVar = gSettings.Rows(0)("AllowAddVar")
                                        gAllowAddSharedVar = gSettings.Rows(0)("AllowAddSharedVar")

                                        ' The ADMIN warning is shown for every ADMIN logon that
                                        ' reaches here, local or remote.
                                        If gActiveAccount.Username.ToUpper = "ADMIN" Then
                                            MessageBox.Show("You are logged on as ADMIN!" & vbCrLf & vbCrLf & "Please note that you have unlimited access which might interfere with other connected users!" & vbCrLf & vbCrLf & "To avoid possible problems you can logon with a different account then ADMIN...", "ADMIN Logon", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                        End If

                                        ' Three outcomes. ADMIN on localhost jumps to local
                                        ' startup without marking the session remote-connected.
                                        ' Another user on localhost is marked connected and
                                        ' fetches the daemon count and key before the local
                                        ' startup. A remote server downloads its configuration
                                        ' below.
                                        If lRemoteServer = "localhost" And gActiveAccount.Username.ToUpper = "ADMIN" Then
                                            'administrator on localhost; start with currently local data
                                            isLocal = True
                                            GoTo localStartup
                                        ElseIf lRemoteServer = "localhost" Then
                                            isLocal = True
                                            gRemoteConnected = True
                                            ' CInt throws on a non-numeric reply; that exception
                                            ' lands in the inner Catch, which reports the connect
                                            ' as failed.
                                            serverNumDaemons = CInt(server.Task(serverSessionID, "numdaemons"))
                                            serverKey = server.Task(serverSessionID, "ekey")
                                            GoTo localStartup
                                        Else
                                            Dim lConfig As String = ""
                                            ' serverNumDaemons sizes the daemon pages built below,
                                            ' and serverKey is used to decrypt the downloaded
                                            ' configuration.
                                            serverNumDaemons = CInt(server.Task(serverSessionID, "numdaemons"))
                                            serverKey = server.Task(serverSessionID, "ekey")

                                            ' The shared configuration is decrypted with
                                            ' serverKey, written to the remote config folder, then
                                            ' encrypted in place by EncryptFile. An empty reply
                                            ' only shows a warning, and LoadPooling still reads
                                            ' whatever file is at that path.
                                            lConfig = server.Task(serverSessionID, "downloadconfiguration", {"shared"})
                                            If lConfig <> "" Then
                                                File.WriteAllText(Application.StartupPath & "\" & GetConfigRemote(True) & "\" & gInfo.SharedIni, newDecrypt(lConfig, serverKey), System.Text.Encoding.Default)
                                                EncryptFile(Application.StartupPath & "\" & GetConfigRemote(True) & "\" & gInfo.SharedIni)
                                            Else
                                                MessageBox.Show("The shared configuration could not be retrieved!", "Error Loading Shared", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                            End If

                                            ' laden shared configuratie op afstand
                                            LoadPooling(Application.StartupPath & "\" & GetConfigRemote(True) & "\" & gInfo.SharedIni)
                                            ' filter de gActiveAccount op de gAuthorizedDaemons
                                            For Each pp As clsPool In gPools
                                                ' The colon-separated list is split again for every
                                                ' pool. When a pool name matches an entry, that
                                                ' pool's varDaemons text is appended as is, so pools
                                                ' processed later also see the daemons added by
                                                ' earlier ones.
                                                Dim ad As String() = gActiveAccount.AuthorizedDaemons.Split(":"c)
                                                For adm = 0 To ad.Length - 1
                                                    If ad(adm) = pp.varName Then
                                                        ' authorized...
                                                        gActiveAccount.AuthorizedDaemons &= pp.varDaemons
                                                    End If
                                                Next
                                            Next
                                            ' laden account info van de server...
                                            If gActiveAccount.Username.ToUpper = "ADMIN" Or (gActiveAccount.Administrator And gActiveAccount.ManageAccounts) Then
                                                ' Account data is downloaded only for ADMIN, or for
                                                ' administrators with ManageAccounts. It is
                                                ' decrypted with serverKey and re-encrypted with a
                                                ' key from GetMachineID into accounts.dat. An empty
                                                ' reply leaves any existing file untouched.
                                                lConfig = server.Task(serverSessionID, "downloadconfiguration", {"accounts"})
                                                If lConfig <> "" Then File.WriteAllText(Application.StartupPath & "\" & GetConfigRemote(True) & "\accounts.dat", EncryptString128Bit(newDecrypt(lConfig, serverKey), GetMachineID), System.Text.Encoding.Default)
                                            End If
                                        End If

                                        ' gStartup stays False while pairing data, daemon pages
                                        ' and privileges are set up, and is set back to True only
                                        ' after SetLogonPrivileges. gRemoteConnected is already
                                        ' True before these calls.
                                        gStartup = False
                                        gRemoteConnected = True

                                        ' load pairing info from registry
                                        LoadPairingFromRegistry(False)

                                        ' remote connect...
                                        InitDaemonPages(serverNumDaemons, True)

                                        SetLogonPrivileges(serverNumDaemons)

                                        gStartup = True
                                    ' Ignore on the login dialog retries the whole sequence in
                                    ' remote mode, and falls back to a local-mode retry if that
                                    ' returns False. Afterwards this call continues to the cleanup
                                    ' below and returns True, whatever the retries returned.
                                    Case DialogResult.Ignore
                                        'try again
                                        If Not RemoteConnect(quickConnect, False) Then
                                            RemoteConnect(quickConnect, True)
                                        End If
                                    ' Any other dialog result, such as Cancel, ends the attempt
                                    ' with False; the outer Finally still restores the timers and
                                    ' cursor.
                                    Case Else
                                        Return False
                                        Exit Function
                                End Select
                            ElseIf status = "0" Then
                                ' Status "0": the server answered, but its access control is
                                ' disabled, so no logon is attempted.
                                MessageHide()
                                MessageBox.Show("Access-control disabled on remote-server!", "Connect Failed", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                tsMainLabel.Text = lStatus
                                gRemoteConnected = False
                                Return False
                            Else
                                ' Any other CanLogon answer is shown verbatim as the failure text.
                                MessageHide()
                                MessageBox.Show(status, "Connect Failed", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                tsMainLabel.Text = lStatus
                                gRemoteConnected = False
                                Return False
                                Exit Function
                            End If
                        Else
                            ' RemoteControlInit returned False, so no server call was made.
                            MessageHide()
                            MessageBox.Show("Connection failed!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            tsMainLabel.Text = lStatus
                            gRemoteConnected = False
                            Return False
                        End If

                        ' Reached after the login dialog. If the session did not end up connected,
                        ' the WCF channel is aborted immediately, not closed, and server is
                        ' cleared; errors from the abort are ignored.
                        If gRemoteConnected = False Then
                            'no connection, so we can dispose of the remote
                            Try
                                CType(server, ICommunicationObject).Abort()
                                server = Nothing
                            Catch ex As Exception
                                '' negeren...
                            End Try
                        End If

                        MessageHide()
                        MainCursorDefault()
                    End If
                Catch ex As Exception
                    ' remote connect and logon failed...
                    gRemoteConnected = False
                    ' Any exception from selection, logon, download or file writing, including
                    ' CInt on the daemon count, ends here. The connect is marked failed and the
                    ' user is asked to check the Remote Control service.
                    MessageHide()
                    frmSplash.Hide()
                    MessageBox.Show(ex.Message & vbCrLf & vbCrLf & "Is Remote Control service running?", "Connect Remote Server", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                    Exit Function
                End Try
            End Using
            ' Also reached when no server was selected, so True does not by itself mean a
            ' connection was made.
            Return True
            Exit Function

' Reached only through GoTo: isLocal True for a user on localhost, or False for the ADMIN case
' that forces the non-local branch.
localStartup:
            MessageHide()
            tsMainLabel.Text = lStatus
            ' gStartup is held False while the pages are rebuilt from local data.
            gStartup = False

            Try
                'start up with current local data
                If isLocal Then
                    ' gRemoteIsLocal marks a local session. ADMIN is treated as not
                    ' remote-connected, while another user keeps the gRemoteConnected = True set
                    ' before the jump.
                    gRemoteIsLocal = True
                    If gActiveAccount.Username.ToUpper = "ADMIN" Then
                        gRemoteConnected = False
                    End If
                    ' The shared ini is read from the local Config folder and the pages are sized
                    ' by gInfo.NumDaemons, not the server's count. Here gStartup is set True
                    ' before SetLogonPrivileges, unlike the remote path.
                    LoadPooling(gInfo.StartupDir & "\Config\" & gInfo.SharedIni)
                    InitDaemonPages(gInfo.NumDaemons, False)
                    gStartup = True
                    SetLogonPrivileges(gInfo.NumDaemons)
                    gDocument.Reset()
                    ' Page 0 is skipped; the first later page that is both visible and enabled
                    ' becomes selected. If none qualifies, the selection is left as it was.
                    For i = 1 To navDaemons.Pages.Count - 1
                        If navDaemons.Pages(i).Visible And navDaemons.Pages(i).Enabled Then
                            navDaemons.SelectedIndex = i
                            Exit For
                        End If
                    Next
                Else
                    ' The downloaded shared ini in the remote folder is used only when connected
                    ' to a server other than localhost. On the forced ADMIN path, lRemoteServer is
                    ' localhost, so the Config folder copy is loaded.
                    If gRemoteConnected And lRemoteServer <> "localhost" Then
                        ' geldige shared is in de remote control dir terecht gekomen...
                        LoadPooling(gInfo.StartupDir & "\" & GetConfigRemote(False) & "\" & gInfo.SharedIni)
                    Else
                        LoadPooling(gInfo.StartupDir & "\Config\" & gInfo.SharedIni)
                    End If

                    InitDaemonPages(gInfo.NumDaemons, False)
                    'startup; set the correct privileges

                    'startup with current local data
                    gStartup = True
                    ' This branch always ends disconnected and pointed at localhost, whatever the
                    ' flags were on entry.
                    lRemoteServer = "localhost"
                    gRemoteConnected = False
                    SetLogonPrivileges(gInfo.NumDaemons)
                    gDocument.Reset()

                    For i = 1 To navDaemons.Pages.Count - 1
                        If navDaemons.Pages(i).Visible And navDaemons.Pages(i).Enabled Then
                            navDaemons.SelectedIndex = i
                            Exit For
                        End If
                    Next
                End If

                ' remote load immer true om erop te wachten
                Return True
                Exit Function
            Catch ex As Exception
                ' A failure while loading the local data is shown. Finally restores the cursor,
                ' and execution falls through to Return False.
                MessageBox.Show(ex.Message, "RemoteConnect", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Finally
                MainCursorDefault()
            End Try
            Return False
        Catch ex As Exception
            ' Catches errors outside the inner handlers, such as deleting the old remote folder or
            ' saving unsaved changes.
            MessageHide()
            MessageBox.Show(ex.Message, "RemoteConnect", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        Finally
            ' This runs on every exit, including the early Cancel return. Only the log and status
            ' timers restart; the background workers and tmrQueueInfo are not restarted here.
            tmrLogRefresh.Enabled = True
            tmrStatusRefresh.Enabled = True
            MainCursorDefault()
        End Try
    End Function

    ''' <summary>
    ''' Shows the remote-control status window modally, owned by the main form; Using disposes it on
    ''' close, and any exception while showing it is discarded.
    ''' </summary>
    Private Sub mnuOptionsShowStatus_Click(sender As Object, e As EventArgs) Handles mnuOptionsShowStatus.Click
        Try
            Using frmRemoteControlStatus As New frmRemoteControlStatus
                frmRemoteControlStatus.ShowDialog(Me)
            End Using
        Catch ex As Exception
        End Try
    End Sub

End Class
