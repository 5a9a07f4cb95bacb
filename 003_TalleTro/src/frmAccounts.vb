Imports System.Security.Cryptography.X509Certificates
Imports System.ServiceModel
Imports System.ServiceModel.Channels
Imports System.Text.RegularExpressions
Imports TalleTro.modCommonAll
Imports TalleTro.modEncryption
Imports TalleTro.modManagerCommon
Imports wcfRemoteControl

''' <summary>
''' Edits user accounts stored in an encrypted accounts.dat file, together with the rights each
''' account holds on named remote servers. LoadAccounts decodes the file into lAccounts, with one
''' clsUserRights per account, and lServers, with one clsServer per account and server, and fills
''' listAccounts; the Load handler also lists the pools and daemons an account can be authorized
''' for. Selecting an account or a server row copies its values into the controls, and each
''' CheckedChanged or LostFocus handler writes its control back into currentAccount or
''' currentServer, so those fields must point at the right record before any control changes.
''' Selecting a server row opens a WCF channel to that server to fetch its daemon list, then closes
''' it again. Only the OK button calls SaveAccounts, which rewrites the file and, when a remote
''' server is being managed, also sends the data to that server.
''' </summary>
Public Class frmAccounts

    ''' <summary>
    ''' Rights one account holds on one other server, loaded from field 7 of the account line or
    ''' added from the servers grid, and kept in lServers under the key Account + "_" + Server. Each
    ''' Boolean maps to one character of the twelve-flag block SaveAccounts writes, in this order:
    ''' Administrator, SaveConfiguration, ManageDaemons, InteractiveQuery, AllowMulti,
    ''' CreateWorkflows, DeleteWorkflows, EditVariables, ViewVariables, ViewSharedVariables,
    ''' ManageDatabases, ManageAccounts.
    ''' </summary>
    Private Class clsServer
        ''' <summary>
        ''' Username of the owning account; SaveAccounts writes a server entry only under the
        ''' account whose Username equals this value exactly.
        ''' </summary>
        Public Account As String = ""
        ''' <summary>
        ''' Server name in upper case; a value such as HOST:9000 makes RemoteControlInit use port
        ''' 9000 instead of the configured port.
        ''' </summary>
        Public Server As String = ""
        ''' <summary>
        ''' Colon-terminated list built by listServerDaemons_LostFocus, with numbers for daemons and
        ''' names for pools, for example 3:7:PoolA:.
        ''' </summary>
        Public AuthorizedDaemons As String = ""
        Public Administrator As Boolean
        Public SaveConfiguration As Boolean
        Public ManageDaemons As Boolean
        Public InteractiveQuery As Boolean
        Public AllowMulti As Boolean
        Public CreateWorkflows As Boolean
        Public DeleteWorkflows As Boolean
        Public EditVariables As Boolean
        Public ViewVariables As Boolean
        Public ViewSharedVariables As Boolean
        Public ManageDatabases As Boolean
        Public ManageAccounts As Boolean
    End Class

    ''' <summary>
    ''' Set while listAccounts_SelectedIndexChanged rebuilds the servers grid, so that
    ''' gridServers_SelectionChanged does not connect to a server for each row added.
    ''' </summary>
    Private isLoading As Boolean = False
    ''' <summary>
    ''' Accounts as clsUserRights in a 1-based Visual Basic Collection, in file order;
    ''' cmdRemove_Click therefore indexes it from 1.
    ''' </summary>
    Private lAccounts As New Collection
    ''' <summary>
    ''' clsServer records for all accounts, keyed Account + "_" + Server; adding a key that already
    ''' exists throws, and LoadAccounts catches that, so a later duplicate entry is dropped.
    ''' </summary>
    Private lServers As New Collection
    ''' <summary>
    ''' Account that the account-level controls write into; it is Nothing after an add or a remove
    ''' until another list entry is selected.
    ''' </summary>
    Private currentAccount As modManagerCommon.clsUserRights
    ''' <summary>
    ''' Server record that the server-level check boxes and listServerDaemons write into, set by
    ''' gridServers_SelectionChanged or gridServers_RowValidated.
    ''' </summary>
    Private currentServer As clsServer
    ''' <summary>
    ''' Channel to the server being inspected in the grid, opened by RemoteControlInit and aborted
    ''' by RemoteDisconnect; it is separate from frmMain.server, which serves the managed server.
    ''' </summary>
    Private _server As IwcfRemoteControl
    Private bConnect As Boolean = False

    ''' <summary>
    ''' Opens a net.tcp channel to strServerName and checks the remote-control version, returning
    ''' True only when the server answers OK. A name of the form host:port overrides strPort. Any
    ''' earlier channel is aborted first. An unreachable host, a certificate missing from the store,
    ''' a version mismatch or an exception each show a message and return False.
    ''' </summary>
    Private Function RemoteControlInit(strServerName As String, strPort As String) As Boolean
        Try
            ' Abort releases the previous channel without a graceful close; when _server is
            ' Nothing the call throws and the empty Catch ignores it.
            CType(_server, ICommunicationObject).Abort()
        Catch ex As Exception
        End Try
        _server = Nothing
        ' The progress form is shown over this dialog while connecting, and MessageHide in the
        ' Finally block hides it again whichever way the function exits.
        frmMessage.lbMessage.Text = "Connecting [" + strServerName + "].....": frmMessage.Show(Me) : frmMessage.BringToFront() : frmMessage.Refresh()
        ' Example: HOST01:8100 gives strServerName HOST01 and strPort 8100, replacing the
        ' configured port passed in.
        If strServerName.Contains(":") = True Then
            strPort = strServerName.Split(":"c)(1)
            strServerName = strServerName.Split(":"c)(0)
        End If
        Try
            ' Reachability is tested before any channel is built, so an unreachable host returns
            ' False without the certificate store being opened.
            If IsHostReachable(strServerName, strPort) = False Then
                MessageBox.Show("Server " + strServerName + ":" + strPort + " is unreachable!", "Server Unreachable", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
            If (Not gMonoWcf) AndAlso InstallCertificate() = False Then
                MessageBox.Show("Required certificate for remote-control connection could not be loaded!", "Certificate Missing", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End
            End If
            ' The client certificate is looked up in the current user's personal store by the
            ' thumbprint in gInfo.CertificateKEY; the same certificate is later presented to the
            ' server and also used as the expected server identity.
            Dim mStore As X509Store = New System.Security.Cryptography.X509Certificates.X509Store(System.Security.Cryptography.X509Certificates.StoreName.My, System.Security.Cryptography.X509Certificates.StoreLocation.CurrentUser)
            mStore.Open(System.Security.Cryptography.X509Certificates.OpenFlags.ReadOnly)
            Dim fcc As X509Certificate2Collection = mStore.Certificates.Find(System.Security.Cryptography.X509Certificates.X509FindType.FindByThumbprint, gInfo.CertificateKEY, False)
            mStore.Close()
            ' When gMonoWcf is set the lookup result is not checked, because that path adds no SSL
            ' element and passes no identity.
            If (Not gMonoWcf) AndAlso fcc.Count = 0 Then
                MessageBox.Show("Required certificate for remote-control connection could not be loaded!", "Certificate Missing", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
            ' Opening and closing may each take one minute, while sending and receiving may take
            ' thirty minutes, so a single call can run for up to half an hour before it times out.
            Dim wcfRCbinding = New CustomBinding()
            wcfRCbinding.OpenTimeout = New TimeSpan(0, 1, 0)
            wcfRCbinding.CloseTimeout = New TimeSpan(0, 1, 0)
            wcfRCbinding.SendTimeout = New TimeSpan(0, 30, 0)
            wcfRCbinding.ReceiveTimeout = New TimeSpan(0, 30, 0)
            ' Without gMonoWcf the channel runs over TLS 1.2 and requires a client certificate;
            ' with it, the SSL element is left out of the binding entirely.
            Dim wcfRCsecurity = New SslStreamSecurityBindingElement()
            wcfRCsecurity.RequireClientCertificate = True
            If Not gMonoWcf Then wcfRCsecurity.SslProtocols = System.Security.Authentication.SslProtocols.Tls12
            If Not gMonoWcf Then wcfRCbinding.Elements.Add(wcfRCsecurity)
            ' Elements are added in the order security, message encoding, TCP transport; a WCF
            ' custom binding needs the transport element last, so any new element must be inserted
            ' before it.
            Dim wcfRCtext = New BinaryMessageEncodingBindingElement()
            If Not gMonoWcf Then wcfRCtext.CompressionFormat = CompressionFormat.None
            ' 262144000 bytes is 250 MB (250 × 1024 × 1024); the string quota, the maximum message
            ' size and the buffer size share this limit, so one buffered message can carry that
            ' much.
            wcfRCtext.ReaderQuotas.MaxStringContentLength = 262144000
            wcfRCbinding.Elements.Add(wcfRCtext)
            Dim wcfRCtransport = New TcpTransportBindingElement()
            wcfRCtransport.MaxReceivedMessageSize = 262144000
            wcfRCtransport.MaxBufferSize = 262144000
            wcfRCtransport.TransferMode = TransferMode.Buffered
            wcfRCbinding.Elements.Add(wcfRCtransport)
            wcfRCbinding = New CustomBinding(wcfRCbinding)
            ' The expected server identity is built from the same certificate the client presents,
            ' fcc(0); under gMonoWcf no identity is set.
            Dim wcfRCidentity As EndpointIdentity = If(gMonoWcf, Nothing, EndpointIdentity.CreateX509CertificateIdentity(fcc(0)))
            Dim wcfRCfactory As New ChannelFactory(Of IwcfRemoteControl)(wcfRCbinding, New EndpointAddress(New Uri("net.tcp://" + strServerName + ":" + strPort + "/" + gInfo.RemoteControlService), wcfRCidentity))
            wcfRCfactory.Credentials.ServiceCertificate.Authentication.CertificateValidationMode = System.ServiceModel.Security.X509CertificateValidationMode.None
            wcfRCfactory.Credentials.ServiceCertificate.Authentication.RevocationMode = X509RevocationMode.NoCheck
            If Not gMonoWcf Then wcfRCfactory.Credentials.ClientCertificate.SetCertificate(StoreLocation.CurrentUser, StoreName.My, X509FindType.FindByThumbprint, gInfo.CertificateKEY)
            ' CreateChannel does not contact the server; the first network traffic is the
            ' VersionOK call below, so connection errors surface there and land in the Catch.
            _server = wcfRCfactory.CreateChannel()
            If _server Is Nothing Then Return False
            ' VersionOK receives this machine's name and the client version, and answers either OK
            ' or the server's version string, which is then shown next to the client version.
            Dim strVersion As String = _server.VersionOK(System.Environment.MachineName, gInfo.rcVersion)
            If strVersion <> "OK" Then
                MessageHide(True)
                MessageBox.Show(gInfo.rcUpdateMessage + vbNewLine + vbNewLine + "Server version : " + strVersion + vbNewLine + "Client version : " + gInfo.rcVersion, "Incorrect Remote Control Version", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
            Return True
        Catch ex As Exception
            MessageHide(True)
            MessageBox.Show(ex.Message, "RemoteControlInit", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Finally
            MessageHide(True)
        End Try
    End Function

    ''' <summary>
    ''' Hides the progress form and aborts the grid-server channel, ignoring every error so it can
    ''' run after a failed or partial connection. gridServers_SelectionChanged calls it after each
    ''' server lookup.
    ''' </summary>
    Private Sub RemoteDisconnect()
        Try
            MessageHide(True)
            Try
                CType(_server, ICommunicationObject).Abort()
            Catch ex As Exception
            End Try
            _server = Nothing
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sets the title, loads the accounts, then fills listDaemons with one entry per pool followed
    ''' by one entry per daemon number not already in a pool. Pool and daemon data come from
    ''' frmMain.server when connected to a machine other than localhost; otherwise they come from
    ''' gPools, gInfo.NumDaemons and the registry. Any exception shows one message and leaves the
    ''' lists as far as they were filled.
    ''' </summary>
    Private Sub frmAccounts_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.Text = "Manage Accounts on " + frmMain.lRemoteServer
            ' With LOCAL validation the per-server rights page is hidden and the account-level
            ' rights and daemon panels are enabled directly.
            If gConfiguration.ValidationOption = "LOCAL" Then
                pageAuthorizedServers.Visible = False
                panelUserRights.Enabled = True
                panelDaemons.Enabled = True
            End If
            Call LoadAccounts()
            listDaemons.Items.Clear()
            listServerDaemons.Items.Clear()
            Dim nDaemons As Integer = gInfo.NumDaemons
            Dim lPoolList As String = ""
            ' Starts with a colon so that each assigned number can be searched for as :n:.
            ' Example: pools holding 2:5 and 9 give :2:5:9:, so daemon 5 is skipped and daemon 3
            ' is listed.
            Dim lAssignedDaemons As String = ":"
            ' The remote branch is taken only when a remote session exists and the target is not
            ' localhost; if RemoteAlive fails, RemoteDie runs and lPoolList stays empty, so only
            ' daemon entries follow.
            If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                If RemoteAlive() = True Then
                    nDaemons = frmMain.serverNumDaemons
                    ' The poolinfo task returns the managed server's pools, which the parser below
                    ' reads in the same way as the locally built list.
                    lPoolList = frmMain.server.Task(frmMain.serverSessionID, "poolinfo", Nothing)
                Else
                    Call RemoteDie()
                End If
            Else
                ' Local pools are written as name, MASTER_SEP_A, daemon list, MASTER_SEP_7, which
                ' is the layout the parser below expects.
                For Each xPool As clsPool In gPools
                    lPoolList += xPool.varName + MASTER_SEP_A + xPool.varDaemons + MASTER_SEP_7
                Next
            End If
            If lPoolList <> "" Then
                ' Each record is a pool name, MASTER_SEP_A, then the pool's colon-separated daemon
                ' numbers; blank records, such as the one after a trailing separator, are skipped.
                For Each strLine As String In Split(lPoolList, MASTER_SEP_7, , CompareMethod.Text)
                    If strLine <> "" Then
                        Dim xItem As New ComponentFactory.Krypton.Toolkit.KryptonListItem
                        xItem.ShortText = Split(strLine, MASTER_SEP_A, , CompareMethod.Text)(0)
                        ' A hidden sorted ListBox orders the pool's daemon numbers as text, so 5,
                        ' 12 and 2 become 12, 2, 5 and LongText reads (12, 2, 5).
                        Dim lstItemListBox As New ListBox
                        lstItemListBox.Sorted = True
                        Dim strDaemons() As String = Split(strLine, MASTER_SEP_A, , CompareMethod.Text)(1).Split(":"c)
                        For Each strDmn As String In strDaemons
                            If strDmn <> "" Then
                                lstItemListBox.Items.Add(strDmn)
                            End If
                        Next
                        xItem.LongText = "("
                        For Each strItm In lstItemListBox.Items
                            xItem.LongText += strItm.ToString + ", "
                        Next
                        ' Removes the trailing comma and space; with no daemons LongText is just
                        ' "(", Math.Max keeps that one character, and the result is ().
                        xItem.LongText = xItem.LongText.Substring(0, Math.Max(1, xItem.LongText.Length - 2)) + ")"
                        xItem.Image = picPool.Image
                        listDaemons.Items.Add(xItem)
                        ' Records this pool's daemon numbers so that the numbered loop below
                        ' leaves them out of the list.
                        lAssignedDaemons += Split(strLine, MASTER_SEP_A, , CompareMethod.Text)(1) + ":"
                    End If
                Next
            End If
            ' Daemon numbers run from 1 to nDaemons and are shown as # plus two digits, so 7
            ' becomes #07 and 12 stays #12; account daemon lists are matched against this text.
            For i As Integer = 1 To nDaemons
                If lAssignedDaemons.Contains(":" + i.ToString + ":") = False Then
                    Dim xItem As New ComponentFactory.Krypton.Toolkit.KryptonListItem
                    xItem.ShortText = "#" + i.ToString.PadLeft(2, "0"c)
                    If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                        If RemoteAlive() = True Then
                            ' Remotely, each description needs a separate daemoninfo task call, so
                            ' the number of round trips grows with the daemon count.
                            xItem.LongText = "(" + frmMain.server.Task(frmMain.serverSessionID, "daemoninfo", New String() {i.ToString}) + ")"
                        Else
                            Call RemoteDie()
                        End If
                    Else
                        ' Locally, the description comes from the service key named ServiceName
                        ' plus the number; when that key has no Description value, the default
                        ' reads ServiceName Daemon #07 for daemon 7.
                        xItem.LongText = "(" + My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Services\" + gInfo.ServiceName + i.ToString, "Description", gInfo.ServiceName + " Daemon #" + i.ToString.PadLeft(2, "0"c)).ToString + ")"
                    End If
                    xItem.Image = picService.Image
                    listDaemons.Items.Add(xItem)
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ERROR in Load", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Decrypts accounts.dat with the machine ID and turns each line whose first field is check
    ''' into a clsUserRights plus its clsServer entries, adding one list entry per account. The file
    ''' sits under the startup folder, or under the remote configuration folder from GetConfigRemote
    ''' when a remote server is being managed. A missing file loads nothing; an exception stops the
    ''' load at that line and shows one message, keeping the accounts read so far.
    ''' </summary>
    Private Sub LoadAccounts()
        Try
            Dim strAccountsFile As String = Application.StartupPath + "\accounts.dat"
            ' When a remote server is being managed, the account file is read from the folder
            ' GetConfigRemote(False) names, and SaveAccounts writes it back to the same path.
            If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                strAccountsFile = Application.StartupPath + "\" + GetConfigRemote(False) + "\accounts.dat"
            End If
            If FileExists(strAccountsFile) Then
                ' The whole file is read with the system default encoding, decrypted as one string
                ' keyed by GetMachineID, then split into lines; SaveAccounts must use the same
                ' encoding and key.
                Dim strAccounts() As String = Split(DecryptString128Bit(IO.File.ReadAllText(strAccountsFile, System.Text.Encoding.Default), GetMachineID), vbNewLine, , CompareMethod.Text)
                For Each strLine In strAccounts
                    If strLine <> "" Then
                        Dim strFields() As String = Split(strLine, MASTER_SEP_7, , CompareMethod.Text)
                        ' Grows the array to 16 slots so that indexing up to 15 does not throw on
                        ' shorter lines; slots past the end of the line hold Nothing, which the
                        ' AuthorizedServers check below turns into an empty string.
                        ReDim Preserve strFields(15)
                        ' Lines whose first field is not check, including blank lines, are
                        ' skipped.
                        If strFields(0) = "check" Then

                            Dim newAccount As New modManagerCommon.clsUserRights

                            With newAccount
                                ' Field 1 is 1 or 0, written from Enabled by SaveAccounts.
                                .Enabled = CBool(strFields(1))
                                .Username = strFields(2)
                                ' The password is kept exactly as stored, already encrypted; this
                                ' form never decrypts it.
                                .Password = strFields(3)
                                .Description = strFields(4)
                                .AuthorizedDaemons = strFields(5)
                                ' Field 6 is a string of 0 and 1 characters, and CBool turns 1
                                ' into True. Positions 0 to 8 and 10 to 13 are read here, while
                                ' position 9 is always written as 0 and ignored. The string needs
                                ' at least 14 characters, otherwise Substring throws and the load
                                ' ends at this line.
                                .CreateWorkflows = CBool(strFields(6).Substring(0, 1))
                                .DeleteWorkflows = CBool(strFields(6).Substring(1, 1))
                                .EditVariables = CBool(strFields(6).Substring(2, 1))
                                .ChangePassword = CBool(strFields(6).Substring(3, 1))
                                .ManageDatabases = CBool(strFields(6).Substring(4, 1))
                                .ManageServices = CBool(strFields(6).Substring(5, 1))
                                .QueryDatabase = CBool(strFields(6).Substring(6, 1))
                                .SaveConfiguration = CBool(strFields(6).Substring(7, 1))
                                .MultiInstance = CBool(strFields(6).Substring(8, 1))
                                .ViewVariables = CBool(strFields(6).Substring(10, 1))
                                .ViewSharedVariables = CBool(strFields(6).Substring(11, 1))
                                .Administrator = CBool(strFields(6).Substring(12, 1))
                                .ManageAccounts = CBool(strFields(6).Substring(13, 1))
                                .AuthorizedServers = strFields(7)
                                If .AuthorizedServers Is Nothing Then
                                    .AuthorizedServers = ""
                                End If
                                ' Field 7 holds server entries laid out as
                                ' SERVER]#[daemons]#[flags, each ending in ]##[; an empty or
                                ' missing field means the account has no server rights.
                                If .AuthorizedServers.Contains("]##[") Then
                                    ' Splitting leaves an empty piece after the last terminator,
                                    ' and the ]#[ test skips it.
                                    For Each strServer As String In Split(.AuthorizedServers, "]##[", , CompareMethod.Text)
                                        If strServer.Contains("]#[") Then
                                            Try
                                                Dim newServer As New clsServer
                                                With newServer
                                                    .Account = strFields(2)
                                                    ' Server names are upper-cased on load so that they
                                                    ' match the upper-cased names in the grid.
                                                    .Server = Split(strServer, "]#[", , CompareMethod.Text)(0).ToUpper
                                                    .AuthorizedDaemons = Split(strServer, "]#[", , CompareMethod.Text)(1)
                                                    ' Server flag positions 0 to 9 are required; a
                                                    ' shorter string throws, and the enclosing Try drops
                                                    ' only this server entry.
                                                    .Administrator = CBool(Split(strServer, "]#[", , CompareMethod.Text)(2).Substring(0, 1))
                                                    .SaveConfiguration = CBool(Split(strServer, "]#[", , CompareMethod.Text)(2).Substring(1, 1))
                                                    .ManageDaemons = CBool(Split(strServer, "]#[", , CompareMethod.Text)(2).Substring(2, 1))
                                                    .InteractiveQuery = CBool(Split(strServer, "]#[", , CompareMethod.Text)(2).Substring(3, 1))
                                                    .AllowMulti = CBool(Split(strServer, "]#[", , CompareMethod.Text)(2).Substring(4, 1))
                                                    .CreateWorkflows = CBool(Split(strServer, "]#[", , CompareMethod.Text)(2).Substring(5, 1))
                                                    .DeleteWorkflows = CBool(Split(strServer, "]#[", , CompareMethod.Text)(2).Substring(6, 1))
                                                    .EditVariables = CBool(Split(strServer, "]#[", , CompareMethod.Text)(2).Substring(7, 1))
                                                    .ViewVariables = CBool(Split(strServer, "]#[", , CompareMethod.Text)(2).Substring(8, 1))
                                                    .ViewSharedVariables = CBool(Split(strServer, "]#[", , CompareMethod.Text)(2).Substring(9, 1))
                                                    ' ManageDatabases and ManageAccounts sit at
                                                    ' positions 10 and 11 and are read in their own Try
                                                    ' blocks, so a flag string of only ten characters
                                                    ' still loads, with both left False.
                                                    Try
                                                        .ManageDatabases = CBool(Split(strServer, "]#[", , CompareMethod.Text)(2).Substring(10, 1))
                                                    Catch ex As Exception
                                                    End Try
                                                    Try
                                                        .ManageAccounts = CBool(Split(strServer, "]#[", , CompareMethod.Text)(2).Substring(11, 1))
                                                    Catch ex As Exception
                                                    End Try
                                                End With
                                                ' The key is username_SERVER; a second entry for the
                                                ' same server under one account throws on Add and is
                                                ' dropped by the Catch.
                                                lServers.Add(newServer, strFields(2) + "_" + newServer.Server)
                                            Catch ex As Exception
                                            End Try
                                        End If
                                    Next
                                End If
                            End With

                            ' lAccounts and listAccounts are filled in the same order, one entry
                            ' each, and later code matches the two by username text.
                            lAccounts.Add(newAccount)

                            Dim xItem As New ComponentFactory.Krypton.Toolkit.KryptonListItem
                            xItem.ShortText = newAccount.Username
                            xItem.Image = picUser.Image
                            listAccounts.Items.Add(xItem)

                        End If
                    End If

                Next
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error in LoadAccounts", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds accounts.dat from lAccounts and lServers as one line per account, encrypts it with
    ''' the machine ID and replaces the file. The old file is read and deleted first, and if writing
    ''' fails the old encrypted text is written back. The Finally block then sends the same
    ''' plaintext, re-encrypted with frmMain.serverKey, through the saveconfiguration task when a
    ''' remote server is being managed; this happens whether or not the local write succeeded.
    ''' </summary>
    Private Sub SaveAccounts()
        Dim strOriginalContents As String = ""
        Dim strAccountsFile As String = Application.StartupPath + "\accounts.dat"
        Dim strEncryptedData As String = ""
        If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
            strAccountsFile = Application.StartupPath + "\" + GetConfigRemote(False) + "\accounts.dat"
        End If
        Try
            If FileExists(strAccountsFile) Then
                strOriginalContents = IO.File.ReadAllText(strAccountsFile, System.Text.Encoding.Default)
                IO.File.Delete(strAccountsFile)
            End If
            For Each xAccount As modManagerCommon.clsUserRights In lAccounts
                ' An account without ViewVariables is saved without EditVariables, so a saved
                ' account never has editing without viewing.
                If xAccount.ViewVariables = False Then xAccount.EditVariables = False
                ' Field layout, matching LoadAccounts: 0 check, 1 enabled flag, 2 username, 3
                ' encrypted password, 4 description, 5 daemon list, 6 flag string, 7 server
                ' entries; every field except the last is followed by MASTER_SEP_7.
                strEncryptedData += "check" + MASTER_SEP_7      '0
                If xAccount.Enabled = True Then
                    strEncryptedData += "1" + MASTER_SEP_7      '1 Enabled
                Else
                    strEncryptedData += "0" + MASTER_SEP_7
                End If
                ' Username and description are written as they are, so they must not contain
                ' MASTER_SEP_7 or a line break, or the line splits into the wrong fields on load.
                strEncryptedData += xAccount.Username + MASTER_SEP_7        '2
                strEncryptedData += xAccount.Password + MASTER_SEP_7        '3
                strEncryptedData += xAccount.Description + MASTER_SEP_7     '4
                strEncryptedData += xAccount.AuthorizedDaemons + MASTER_SEP_7       '5
                If xAccount.CreateWorkflows Then
                    strEncryptedData += "1"     '6 CreateWorkflows
                Else
                    strEncryptedData += "0"
                End If
                If xAccount.DeleteWorkflows Then
                    strEncryptedData += "1"     '6 DeleteWorkflows
                Else
                    strEncryptedData += "0"
                End If
                If xAccount.EditVariables Then
                    strEncryptedData += "1"     '6 EditVariables
                Else
                    strEncryptedData += "0"
                End If
                If xAccount.ChangePassword Then
                    strEncryptedData += "1"     '6 ChangePassword
                Else
                    strEncryptedData += "0"
                End If
                If xAccount.ManageDatabases Then
                    strEncryptedData += "1"     '6 ManageDatabases
                Else
                    strEncryptedData += "0"
                End If
                If xAccount.ManageServices Then
                    strEncryptedData += "1"     '6 ManageServices
                Else
                    strEncryptedData += "0"
                End If
                If xAccount.QueryDatabase Then
                    strEncryptedData += "1"     '6 QueryDatabase
                Else
                    strEncryptedData += "0"
                End If
                If xAccount.SaveConfiguration Then
                    strEncryptedData += "1"     '6 SaveConfiguration
                Else
                    strEncryptedData += "0"
                End If
                If xAccount.MultiInstance Then
                    strEncryptedData += "1"     '6 MultiInstance
                Else
                    strEncryptedData += "0"
                End If
                ' Position 9 is a fixed 0 that LoadAccounts skips, which keeps ViewVariables at
                ' position 10.
                strEncryptedData += "0"     '6
                If xAccount.ViewVariables Then
                    strEncryptedData += "1"     '6 ViewVariables
                Else
                    strEncryptedData += "0"
                End If
                If xAccount.ViewSharedVariables Then
                    strEncryptedData += "1"     '6 ViewSharedVariables
                Else
                    strEncryptedData += "0"
                End If
                If xAccount.Administrator Then
                    strEncryptedData += "1"     '6 Administrator
                Else
                    strEncryptedData += "0"
                End If
                If xAccount.ManageAccounts Then
                    strEncryptedData += "1"     '6 ManageAccounts
                Else
                    strEncryptedData += "0"
                End If
                ' Nine padding zeros bring the flag string to 23 characters. Example: an
                ' administrator with ViewVariables and no other rights gives
                ' 00000000001010000000000.
                strEncryptedData += "000000000" + MASTER_SEP_7     '6
                ' Server records are matched to the account by exact username, and records with an
                ' empty server name are skipped.
                For Each xServer As clsServer In lServers
                    If xServer.Server <> "" Then
                        If xServer.Account = xAccount.Username Then
                            ' Each server entry is SERVER]#[daemons]#[ followed by the twelve
                            ' flags in clsServer order and seven padding zeros, then ]##[, which
                            ' LoadAccounts needs in order to find the entries.
                            strEncryptedData += xServer.Server + "]#["
                            strEncryptedData += xServer.AuthorizedDaemons + "]#["
                            If xServer.Administrator Then
                                strEncryptedData += "1"
                            Else
                                strEncryptedData += "0"
                            End If
                            If xServer.SaveConfiguration Then
                                strEncryptedData += "1"
                            Else
                                strEncryptedData += "0"
                            End If
                            If xServer.ManageDaemons Then
                                strEncryptedData += "1"
                            Else
                                strEncryptedData += "0"
                            End If
                            If xServer.InteractiveQuery Then
                                strEncryptedData += "1"
                            Else
                                strEncryptedData += "0"
                            End If
                            If xServer.AllowMulti Then
                                strEncryptedData += "1"
                            Else
                                strEncryptedData += "0"
                            End If
                            If xServer.CreateWorkflows Then
                                strEncryptedData += "1"
                            Else
                                strEncryptedData += "0"
                            End If
                            If xServer.DeleteWorkflows Then
                                strEncryptedData += "1"
                            Else
                                strEncryptedData += "0"
                            End If
                            If xServer.EditVariables Then
                                strEncryptedData += "1"
                            Else
                                strEncryptedData += "0"
                            End If
                            If xServer.ViewVariables Then
                                strEncryptedData += "1"
                            Else
                                strEncryptedData += "0"
                            End If
                            If xServer.ViewSharedVariables Then
                                strEncryptedData += "1"
                            Else
                                strEncryptedData += "0"
                            End If
                            If xServer.ManageDatabases Then
                                strEncryptedData += "1"
                            Else
                                strEncryptedData += "0"
                            End If
                            If xServer.ManageAccounts Then
                                strEncryptedData += "1"
                            Else
                                strEncryptedData += "0"
                            End If
                            strEncryptedData += "0000000" + "]##["
                        End If
                    End If
                Next
                ' vbNewLine ends the account line; LoadAccounts splits on the same separator.
                strEncryptedData += vbNewLine
            Next
            ' Written with the default encoding and the GetMachineID key, which is the pair
            ' LoadAccounts uses to read the file back.
            IO.File.WriteAllText(strAccountsFile, EncryptString128Bit(strEncryptedData, GetMachineID), System.Text.Encoding.Default)
        Catch ex As Exception
            ' Restores the previous encrypted file only if one existed, so a failed first save
            ' leaves no file.
            If strOriginalContents <> "" Then
                IO.File.WriteAllText(strAccountsFile, strOriginalContents, System.Text.Encoding.Default)
            End If
            MessageBox.Show(ex.Message, "Error in SaveAccounts", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The remote copy is sent from Finally, so it is also sent after a local failure; the
            ' server is expected to answer 1 on success.
            If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                If RemoteAlive() = True Then
                    frmMessage.lbMessage.Text = "Saving configuration.....": frmMessage.Show() : frmMessage.Refresh()
                    ' The payload is the unencrypted account text run through newEncrypt with the
                    ' session's server key, not the file's machine-ID encryption.
                    If frmMain.server.Task(frmMain.serverSessionID, "saveconfiguration", New String() {"accounts", newEncrypt(strEncryptedData, frmMain.serverKey)}) <> "1" Then
                        MessageBox.Show("Error saving configuration to remote server!", "Remote Control", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                    frmMessage.Close()
                Else
                    Call RemoteDie()
                End If
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Abort closes the dialog without calling SaveAccounts, so every change made in the form is
    ''' discarded.
    ''' </summary>
    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Abort
    End Sub

    ''' <summary>
    ''' Saves before setting DialogResult, which closes the modal form; a save error is reported by
    ''' SaveAccounts, but the dialog still closes.
    ''' </summary>
    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        Call SaveAccounts()
        Me.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Replaces the selected account's stored password with the new one, encrypted under
    ''' UserPassword plus the remote server key, or plus the machine ID when local; the change stays
    ''' in memory until OK saves it.
    ''' </summary>
    Private Sub cmdChangePassword_Click(sender As Object, e As EventArgs) Handles cmdChangePassword.Click
        Using frmTempPassword As New frmChangePassword
            If frmTempPassword.ShowDialog = DialogResult.OK Then
                If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                    If RemoteAlive() = True Then
                        currentAccount.Password = EncryptString128Bit(frmTempPassword.Password, "UserPassword" + frmMain.serverKey)
                    Else
                        Call RemoteDie()
                    End If
                Else
                    currentAccount.Password = EncryptString128Bit(frmTempPassword.Password, "UserPassword" + GetMachineID)
                End If
                MessageBox.Show("Password has been changed!", "Password Changed", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Enabling the account also enables its rights frame; the Nothing test is needed because
    ''' cmdAdd_Click and cmdRemove_Click clear currentAccount before unchecking this box.
    ''' </summary>
    Private Sub chkEnabled_CheckedChanged(sender As Object, e As EventArgs) Handles chkEnabled.CheckedChanged
        frameUserRights.Enabled = chkEnabled.Checked
        If currentAccount Is Nothing = False Then
            currentAccount.Enabled = chkEnabled.Checked
        End If
    End Sub

    ''' <summary>
    ''' Asks for a login name and rejects duplicates and names that fail CheckUsername, then creates
    ''' an enabled account and asks for its password. If the password dialog is cancelled, the
    ''' account is still added and a warning is shown. The new entry is then selected by name, which
    ''' fires listAccounts_SelectedIndexChanged to load it into the controls.
    ''' </summary>
    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        navMain.SelectedIndex = 0
        If GetUserInput("Add New Account", "Login name :", "") Then
            If gUserInput <> "" Then
                For i As Integer = 0 To listAccounts.Items.Count - 1
                    ' Names are compared in upper case, so Bob and BOB cannot both exist.
                    If gUserInput.ToUpper = listAccounts.Items(i).ToString.ToUpper Then
                        MessageBox.Show("Account " + gUserInput + " already exists!", "Account Exists", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                Next
                If CheckUsername(gUserInput) = True Then
                    Dim newAccount As New modManagerCommon.clsUserRights

                    With newAccount
                        .Username = gUserInput
                        .Enabled = True
                        ' Starts with one 0 per daemon, for example 000 for three daemons; read
                        ' back as a daemon list this is a single numeric token that matches no #nn
                        ' entry, so no daemon is checked until listDaemons loses focus.
                        For i As Integer = 1 To gInfo.NumDaemons
                            .AuthorizedDaemons += "0"
                        Next

                        Using frmTempPassword As New frmChangePassword
                            If frmTempPassword.ShowDialog = DialogResult.OK Then
                                If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                                    If RemoteAlive() = True Then
                                        .Password = EncryptString128Bit(frmTempPassword.Password, "UserPassword" + frmMain.serverKey)
                                    Else
                                        Call RemoteDie()
                                    End If
                                Else
                                    .Password = EncryptString128Bit(frmTempPassword.Password, "UserPassword" + GetMachineID)
                                End If
                            Else
                                MessageBox.Show("Password has not been set for new account!", "Password Not Set", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            End If
                        End Using
                    End With

                    ' Added to the collection before the list so that both stay in the same order.
                    lAccounts.Add(newAccount)

                    Dim xItem As New ComponentFactory.Krypton.Toolkit.KryptonListItem
                    xItem.ShortText = newAccount.Username
                    xItem.Image = picUser.Image
                    listAccounts.Items.Add(xItem)
                    listAccounts.ClearSelected()
                    ' Clearing currentAccount before unchecking chkEnabled stops that handler from
                    ' writing into the previously selected account.
                    currentAccount = Nothing
                    chkEnabled.Checked = False
                    ' Selecting the entry whose text equals the new name triggers
                    ' listAccounts_SelectedIndexChanged, which loads the new account into the
                    ' controls.
                    For Each strEntry In listAccounts.Items
                        If strEntry.ToString = gUserInput Then listAccounts.SelectedItem = strEntry : Exit Sub
                    Next
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the selected account into the account controls, checks its daemons and pools in
    ''' listDaemons, and lists its servers in gridServers. isLoading stays True throughout, so
    ''' rebuilding the grid does not connect to any server; the Finally resets it and selects the
    ''' grid's last row.
    ''' </summary>
    Private Sub listAccounts_SelectedIndexChanged(sender As Object, e As EventArgs) Handles listAccounts.SelectedIndexChanged
        Try
            listAccounts.Focus()
            isLoading = True
            If Not listAccounts.SelectedItem Is Nothing Then
                For Each strAccount As modManagerCommon.clsUserRights In lAccounts
                    ' currentAccount is set on every pass, but Exit For right after the match
                    ' leaves it on the selected account.
                    currentAccount = strAccount
                    If strAccount.Username = listAccounts.SelectedItem.ToString Then
                        chkChangePassword.Visible = True
                        ' Each assignment below fires that box's CheckedChanged handler, which
                        ' writes the value straight back into currentAccount; when chkSave's value
                        ' changes, its handler also enables or clears the workflow, variable-edit
                        ' and database boxes, which can reset flags set on the lines above it.
                        chkAdministrator.Checked = strAccount.Administrator
                        chkManageAccounts.Enabled = strAccount.Administrator
                        chkManageAccounts.Checked = strAccount.ManageAccounts

                        chkEnabled.Checked = strAccount.Enabled
                        txtDescription.Text = strAccount.Description
                        chkCreateWorkflows.Checked = strAccount.CreateWorkflows
                        chkDeleteWorkflows.Checked = strAccount.DeleteWorkflows
                        chkEditVariables.Checked = strAccount.EditVariables
                        chkChangePassword.Checked = strAccount.ChangePassword
                        chkServices.Checked = strAccount.ManageServices
                        chkQueryDatabase.Checked = strAccount.QueryDatabase
                        chkSave.Checked = strAccount.SaveConfiguration
                        chkMultiInstance.Checked = strAccount.MultiInstance
                        chkViewVariables.Checked = strAccount.ViewVariables
                        chkViewSharedVariables.Checked = strAccount.ViewSharedVariables
                        chkManageDatabases.Checked = strAccount.ManageDatabases
                        ' All daemon boxes are cleared first, so that none stay checked from the
                        ' previously selected account.
                        For i As Integer = 0 To listDaemons.Items.Count - 1
                            listDaemons.SetItemChecked(i, False)
                        Next
                        For Each strDaemon As String In strAccount.AuthorizedDaemons.Split(":"c)
                            If strDaemon <> "" Then
                                For i As Integer = 0 To listDaemons.Items.Count - 1
                                    Dim Kry As ComponentFactory.Krypton.Toolkit.KryptonListItem = CType(listDaemons.Items(i), ComponentFactory.Krypton.Toolkit.KryptonListItem)
                                    ' Numeric tokens are daemons and match the #nn text, for
                                    ' example 7 against #07; other tokens are pool names and must
                                    ' match the pool's ShortText exactly.
                                    If IsNumeric(strDaemon) Then
                                        If Kry.ShortText <> "#" + strDaemon.PadLeft(2, "0"c) Then Continue For
                                        listDaemons.SetItemChecked(i, True)
                                        Exit For
                                    Else
                                        If Kry.ShortText = strDaemon Then
                                            listDaemons.SetItemChecked(i, True)
                                            Exit For
                                        End If
                                    End If
                                Next
                            End If
                        Next
                        gridServers.Rows.Clear()
                        For Each xServer As clsServer In lServers
                            If xServer.Account = currentAccount.Username Then
                                ' New rows are cloned from row 0 so that they share its cell
                                ' types; the server name cell is made read-only, so an existing
                                ' entry can be deleted but not renamed.
                                Dim newRow As DataGridViewRow = CType(gridServers.Rows(0).Clone, DataGridViewRow)
                                newRow.Cells(0).Value = xServer.Server
                                newRow.Cells(0).ReadOnly = True
                                gridServers.Rows.Add(newRow)
                            End If
                        Next
                        Exit For
                    End If
                Next
                ' These controls stay disabled until an account is selected, and cmdRemove_Click
                ' disables them again.
                txtDescription.Enabled = True
                chkEnabled.Enabled = True
                cmdRemove.Enabled = True
                cmdChangePassword.Enabled = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            isLoading = False
            ' Runs after isLoading is cleared, so selecting the last row goes through
            ' gridServers_SelectionChanged in the normal way.
            gridServers.Rows(gridServers.Rows.Count - 1).Selected = True
        End Try
    End Sub

    ''' <summary>
    ''' Writes every keystroke into currentAccount.Description, which SaveAccounts stores as field
    ''' 4.
    ''' </summary>
    Private Sub txtDescription_TextChanged(sender As Object, e As EventArgs) Handles txtDescription.TextChanged
        currentAccount.Description = txtDescription.Text
    End Sub

    ''' <summary>
    ''' Each account-level CheckedChanged handler like this one writes one box into the matching
    ''' clsUserRights property of currentAccount; the value reaches disk only when OK runs
    ''' SaveAccounts.
    ''' </summary>
    Private Sub chkCreateWorkflows_CheckedChanged(sender As Object, e As EventArgs) Handles chkCreateWorkflows.CheckedChanged
        currentAccount.CreateWorkflows = chkCreateWorkflows.Checked
    End Sub

    Private Sub chkDeleteWorkflows_CheckedChanged(sender As Object, e As EventArgs) Handles chkDeleteWorkflows.CheckedChanged
        currentAccount.DeleteWorkflows = chkDeleteWorkflows.Checked
    End Sub

    Private Sub chkEditVariables_CheckedChanged(sender As Object, e As EventArgs) Handles chkEditVariables.CheckedChanged
        currentAccount.EditVariables = chkEditVariables.Checked
    End Sub

    Private Sub chkQueryDatabase_CheckedChanged(sender As Object, e As EventArgs) Handles chkQueryDatabase.CheckedChanged
        currentAccount.QueryDatabase = chkQueryDatabase.Checked
    End Sub

    ''' <summary>
    ''' Keeps saving configuration and multi-instance from both being checked. Checking Save enables
    ''' the workflow, variable-edit and database boxes and clears multi-instance. Unchecking Save
    ''' clears and disables those boxes, each clear firing its own handler, and re-enables
    ''' multi-instance.
    ''' </summary>
    Private Sub chkSave_CheckedChanged(sender As Object, e As EventArgs) Handles chkSave.CheckedChanged
        If chkSave.Checked = True Then
            chkCreateWorkflows.Enabled = True
            chkDeleteWorkflows.Enabled = True
            chkEditVariables.Enabled = True
            chkMultiInstance.Enabled = False
            chkMultiInstance.Checked = False
            chkManageDatabases.Enabled = True
        Else
            chkCreateWorkflows.Enabled = False
            chkCreateWorkflows.Checked = False
            chkDeleteWorkflows.Enabled = False
            chkDeleteWorkflows.Checked = False
            chkEditVariables.Enabled = False
            chkEditVariables.Checked = False
            chkMultiInstance.Enabled = True
            chkManageDatabases.Enabled = False
            chkManageDatabases.Checked = False
        End If
        currentAccount.SaveConfiguration = chkSave.Checked
    End Sub

    Private Sub chkServices_CheckedChanged(sender As Object, e As EventArgs) Handles chkServices.CheckedChanged
        currentAccount.ManageServices = chkServices.Checked
    End Sub

    Private Sub chkMultiInstance_CheckedChanged(sender As Object, e As EventArgs) Handles chkMultiInstance.CheckedChanged
        currentAccount.MultiInstance = chkMultiInstance.Checked
    End Sub

    ''' <summary>
    ''' Moving focus into the list after checking every item means the next focus change runs
    ''' listDaemons_LostFocus, which writes the selection into currentAccount.
    ''' </summary>
    Private Sub cmdSelectAll_Click(sender As Object, e As EventArgs) Handles cmdSelectAll.Click
        For i As Integer = 0 To listDaemons.Items.Count - 1
            listDaemons.SetItemChecked(i, True)
        Next
        listDaemons.Focus()
    End Sub

    ''' <summary>
    ''' Unchecks every entry; the change reaches currentAccount only when listDaemons next loses
    ''' focus.
    ''' </summary>
    Private Sub cmdClear_Click(sender As Object, e As EventArgs) Handles cmdClear.Click
        For i As Integer = 0 To listDaemons.Items.Count - 1
            listDaemons.SetItemChecked(i, False)
        Next
    End Sub

    ''' <summary>
    ''' Removes the account whose username equals currentAccount's from the 1-based lAccounts and
    ''' from the list, then clears and disables the account controls. Its lServers records stay in
    ''' memory, but SaveAccounts writes servers only under accounts that exist, so they are saved
    ''' only if an account with that name is added again.
    ''' </summary>
    Private Sub cmdRemove_Click(sender As Object, e As EventArgs) Handles cmdRemove.Click
        If MessageBox.Show("Are you sure you want to remove account " + listAccounts.SelectedItem.ToString + "?", "Remove Account", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            For i As Integer = 1 To lAccounts.Count
                If CType(lAccounts(i), modManagerCommon.clsUserRights).Username = currentAccount.Username Then
                    lAccounts.Remove(i)
                    listAccounts.Items.Remove(listAccounts.SelectedItem)
                    txtDescription.Text = ""
                    cmdRemove.Enabled = False
                    chkEnabled.Enabled = False
                    cmdChangePassword.Enabled = False
                    frameUserRights.Enabled = False
                    ' currentAccount is cleared before chkEnabled is unchecked, so its handler
                    ' only disables the rights frame.
                    currentAccount = Nothing
                    chkEnabled.Checked = False
                    listAccounts.ClearSelected()
                    Exit Sub
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when every character of strName is an ASCII letter, digit, hyphen,
    ''' underscore or dot. Otherwise it shows the offending characters and returns False; for
    ''' example, bob smith! reports a space and !. An empty name passes.
    ''' </summary>
    Private Function CheckUsername(strName As String) As Boolean
        Try
            Const strAllowed As String = "abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789-_."
            Dim c As Char
            Dim strErr As String = ""
            For Each c In strName
                If strAllowed.Contains(CStr(c)) = False Then strErr += c
            Next
            If strErr <> "" Then
                MessageBox.Show("Username contains illegal characters: " + vbNewLine + vbNewLine + strErr, "Attention", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "CheckUsername", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Stores ViewVariables; when this is False, SaveAccounts also clears EditVariables on save.
    ''' </summary>
    Private Sub chkViewVariables_CheckedChanged(sender As Object, e As EventArgs) Handles chkViewVariables.CheckedChanged
        currentAccount.ViewVariables = chkViewVariables.Checked
    End Sub

    ''' <summary>
    ''' An administrator gets the options panel disabled and the ChangePassword box hidden, and only
    ''' an administrator can toggle ManageAccounts.
    ''' </summary>
    Private Sub chkAdministrator_CheckedChanged(sender As Object, e As EventArgs) Handles chkAdministrator.CheckedChanged
        panelOptions.Enabled = Not chkAdministrator.Checked
        chkManageAccounts.Enabled = chkAdministrator.Checked
        chkChangePassword.Visible = Not chkAdministrator.Checked
        currentAccount.Administrator = chkAdministrator.Checked
    End Sub

    ''' <summary>
    ''' Rebuilds the account's daemon list from the checked entries as a colon-terminated string:
    ''' #07 becomes 7: through the regex and Integer.Parse, and a pool entry adds its name, giving
    ''' for example 7:12:PoolA:. Checked states in listDaemons reach currentAccount only here.
    ''' </summary>
    Private Sub listDaemons_LostFocus(sender As Object, e As EventArgs) Handles listDaemons.LostFocus
        currentAccount.AuthorizedDaemons = ""
        For i As Integer = 0 To listDaemons.Items.Count - 1
            Dim Kry As ComponentFactory.Krypton.Toolkit.KryptonListItem = CType(listDaemons.Items(i), ComponentFactory.Krypton.Toolkit.KryptonListItem)
            If listDaemons.GetItemChecked(i) Then
                If Kry.ShortText.StartsWith("#") Then
                    currentAccount.AuthorizedDaemons += Integer.Parse(Regex.Replace(Kry.ShortText, "#(.+)", "$1")).ToString + ":"
                Else
                    currentAccount.AuthorizedDaemons += Kry.ShortText + ":"
                End If
            End If
        Next

    End Sub

    Private Sub chkViewSharedVariables_CheckedChanged(sender As Object, e As EventArgs) Handles chkViewSharedVariables.CheckedChanged
        currentAccount.ViewSharedVariables = chkViewSharedVariables.Checked
    End Sub

    ''' <summary>
    ''' Server-level version of the administrator rule: an administrator gets the server options
    ''' panel disabled, and turning administrator off also unchecks ManageAccounts, whose handler
    ''' writes False into currentServer.
    ''' </summary>
    Private Sub chkServerAdministrator_CheckedChanged(sender As Object, e As EventArgs) Handles chkServerAdministrator.CheckedChanged
        panelServerOptions.Enabled = Not chkServerAdministrator.Checked
        chkServerManageAccounts.Enabled = chkServerAdministrator.Checked
        If chkServerAdministrator.Checked = False Then chkServerManageAccounts.Checked = False
        currentServer.Administrator = chkServerAdministrator.Checked
    End Sub

    ''' <summary>
    ''' Moves focus into the list so that its LostFocus handler later records the full selection in
    ''' currentServer.
    ''' </summary>
    Private Sub cmdServerSelectAll_Click(sender As Object, e As EventArgs) Handles cmdServerSelectAll.Click
        For i As Integer = 0 To listServerDaemons.Items.Count - 1
            listServerDaemons.SetItemChecked(i, True)
        Next
        listServerDaemons.Focus()
    End Sub

    Private Sub cmdServerClear_Click(sender As Object, e As EventArgs) Handles cmdServerClear.Click
        For i As Integer = 0 To listServerDaemons.Items.Count - 1
            listServerDaemons.SetItemChecked(i, False)
        Next
    End Sub

    ''' <summary>
    ''' Upper-cases server names typed into the grid so they match the upper-cased names stored in
    ''' lServers; any error here is ignored.
    ''' </summary>
    Private Sub gridServers_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles gridServers.CellValueChanged
        Try
            gridServers.Rows(e.RowIndex).Cells(0).Value = CStr(gridServers.Rows(e.RowIndex).Cells(0).Value).ToString.ToUpper
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shows grid data errors in a message box instead of the DataGridView's default error dialog.
    ''' </summary>
    Private Sub gridServers_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles gridServers.DataError
        MessageBox.Show(e.Exception.Message, "Data Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

    ''' <summary>
    ''' Same rule as chkSave, for one server: saving configuration and multi-instance cannot both be
    ''' checked, and the workflow, variable-edit and database boxes are cleared and disabled while
    ''' saving is off.
    ''' </summary>
    Private Sub chkServerSaveConfiguration_CheckedChanged(sender As Object, e As EventArgs) Handles chkServerSaveConfiguration.CheckedChanged
        If chkServerSaveConfiguration.Checked = True Then
            chkServerCreateWorkflows.Enabled = True
            chkServerDeleteWorkflows.Enabled = True
            chkServerEditVariables.Enabled = True
            chkServerAllowMulti.Enabled = False
            chkServerAllowMulti.Checked = False
            chkServerManageDatabases.Enabled = True
        Else
            chkServerCreateWorkflows.Enabled = False
            chkServerCreateWorkflows.Checked = False
            chkServerDeleteWorkflows.Enabled = False
            chkServerDeleteWorkflows.Checked = False
            chkServerEditVariables.Enabled = False
            chkServerEditVariables.Checked = False
            chkServerAllowMulti.Enabled = True
            chkServerManageDatabases.Enabled = False
            chkServerManageDatabases.Checked = False
        End If
        currentServer.SaveConfiguration = chkServerSaveConfiguration.Checked
    End Sub

    ''' <summary>
    ''' When the user leaves a grid row holding a server name not yet listed for this account, adds
    ''' a new clsServer with every right False and no daemons, makes it currentServer and makes the
    ''' name cell read-only. Rows become records only while the grid has focus and a row is
    ''' selected, so rows added by code create nothing.
    ''' </summary>
    Private Sub gridServers_RowValidated(sender As Object, e As DataGridViewCellEventArgs) Handles gridServers.RowValidated
        Try
            If gridServers.Focused Then
                If gridServers.SelectedRows.Count > 0 Then
                    If gridServers.Rows(e.RowIndex).Cells(0).Value Is Nothing = False Then
                        Dim blFound As Boolean = False
                        For Each xServer As clsServer In lServers
                            If xServer.Account = currentAccount.Username Then
                                ' The duplicate check compares the cell text with the stored names
                                ' exactly; gridServers_CellValueChanged has already upper-cased
                                ' the cell at this point.
                                If xServer.Server = CStr(gridServers.Rows(e.RowIndex).Cells(0).Value).ToString Then
                                    blFound = True
                                    Exit For
                                End If
                            End If
                        Next
                        If CStr(gridServers.Rows(e.RowIndex).Cells(0).Value).ToString <> "" And blFound = False Then
                            currentServer = New clsServer
                            currentServer.Account = currentAccount.Username
                            currentServer.Server = CStr(gridServers.Rows(e.RowIndex).Cells(0).Value).ToString.ToUpper
                            ' The key uses the cell text while Server uses its upper-cased form;
                            ' gridServers_CellValueChanged upper-cases the cell first, so the two
                            ' agree.
                            lServers.Add(currentServer, currentAccount.Username + "_" + CStr(gridServers.Rows(e.RowIndex).Cells(0).Value).ToString)
                            gridServers.Rows(e.RowIndex).Cells(0).ReadOnly = True
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "RowValidated")
        End Try
    End Sub

    ''' <summary>
    ''' When one named row is selected outside loading, finds that server's record for
    ''' currentAccount, connects to the server, lists its daemons and pools in listServerDaemons,
    ''' and copies the stored rights into the server controls. panelPrivs is enabled only after this
    ''' succeeds. If the connection fails, the record and the row are removed. The channel is closed
    ''' before returning, and n records the last step reached, so an error title such as
    ''' SelectionChanged [6] points at the getremotedaemons call.
    ''' </summary>
    Private Sub gridServers_SelectionChanged(sender As Object, e As EventArgs) Handles gridServers.SelectionChanged
        If isLoading = False Then
            MainCursorBusy()
            Dim n As Integer = 1
            Try
                ' The privilege controls stay disabled unless the whole lookup succeeds, so no box
                ' can write into a server record that was not loaded.
                panelPrivs.Enabled = False
                If gridServers.SelectedRows.Count = 1 AndAlso gridServers.SelectedRows(0).Cells(0).Value Is Nothing = False Then
                    n = 2
                    For Each xAccount As clsServer In lServers
                        currentServer = xAccount
                        n = 3
                        ' A match needs both the server name and the current account, because
                        ' several accounts can hold rights on the same server.
                        If currentServer.Server = CStr(gridServers.SelectedRows(0).Cells(0).Value).ToString And currentServer.Account = currentAccount.Username Then
                            listServerDaemons.Items.Clear()
                            n = 4
                            ' Connects with the configured port unless the stored name carries its
                            ' own :port.
                            If RemoteControlInit(currentServer.Server, gConfiguration.RemoteControlPort) Then
                                n = 5
                                frmMessage.lbMessage.Text = "Retrieving data .....": frmMessage.lbData.Text = "Server: " + currentServer.Server
                                frmMessage.Show(Me) : frmMessage.BringToFront() : frmMessage.Refresh()
                                n = 6
                                ' Passes an empty first argument and this machine's name; the
                                ' reply lists the server's daemons and pools separated by ##.
                                Dim strDaemons As String = _server.Task("", "getremotedaemons", New String() {System.Environment.MachineName})
                                n = 7
                                If strDaemons <> "" Then
                                    n = 8
                                    ' Splits on ## with a binary comparison; each numeric item is
                                    ' a daemon number, and every other item is a pool name,
                                    ' MASTER_SEP_A and its colon-separated daemons, as in
                                    ' frmAccounts_Load.
                                    For Each strTemp As String In Split(strDaemons, "##", , CompareMethod.Binary)
                                        If strTemp <> "" Then
                                            Dim xItem As New ComponentFactory.Krypton.Toolkit.KryptonListItem
                                            If IsNumeric(strTemp) = True Then
                                                xItem.ShortText = "#" + strTemp.PadLeft(2, "0"c)
                                                ' Each daemon's description needs its own daemoninfo
                                                ' call over the same channel.
                                                xItem.LongText = "(" + _server.Task("~IsService~", "daemoninfo", New String() {strTemp}) + ")"
                                                xItem.Image = picService.Image
                                            Else
                                                xItem.ShortText = Split(strTemp, MASTER_SEP_A, , CompareMethod.Text)(0)
                                                Dim lstItemListBox As New ListBox
                                                lstItemListBox.Sorted = True
                                                Dim strDaemons2() As String = Split(strTemp, MASTER_SEP_A, , CompareMethod.Text)(1).Split(":"c)
                                                For Each strDmn As String In strDaemons2
                                                    If strDmn <> "" Then
                                                        lstItemListBox.Items.Add(strDmn)
                                                    End If
                                                Next
                                                xItem.LongText = "("
                                                For Each strItm In lstItemListBox.Items
                                                    xItem.LongText += strItm.ToString + ", "
                                                Next
                                                xItem.LongText = xItem.LongText.Substring(0, Math.Max(1, xItem.LongText.Length - 2)) + ")"
                                                xItem.Image = picPool.Image
                                            End If
                                            listServerDaemons.Items.Add(xItem)
                                        End If
                                    Next
                                End If
                                ' Each assignment fires its CheckedChanged handler, which writes
                                ' the value straight back into currentServer; when
                                ' chkServerSaveConfiguration changes, its handler also changes the
                                ' dependent boxes and, through their handlers, the record.
                                chkServerAdministrator.Checked = currentServer.Administrator
                                chkServerSaveConfiguration.Checked = currentServer.SaveConfiguration
                                chkServerManageDaemons.Checked = currentServer.ManageDaemons
                                chkServerInteractiveQuery.Checked = currentServer.InteractiveQuery
                                chkServerAllowMulti.Checked = currentServer.AllowMulti
                                chkServerCreateWorkflows.Checked = currentServer.CreateWorkflows
                                chkServerDeleteWorkflows.Checked = currentServer.DeleteWorkflows
                                chkServerEditVariables.Checked = currentServer.EditVariables
                                chkServerViewVariables.Checked = currentServer.ViewVariables
                                chkServerViewSharedVariables.Checked = currentServer.ViewSharedVariables
                                chkServerManageDatabases.Checked = currentServer.ManageDatabases
                                chkServerManageAccounts.Checked = currentServer.ManageAccounts
                                ' Every daemon box is cleared before the stored list is applied;
                                ' numeric tokens match #nn and other tokens match pool names, and
                                ' an error here leaves the boxes as far as they got.
                                For j As Integer = 0 To listServerDaemons.Items.Count - 1
                                    listServerDaemons.SetItemChecked(j, False)
                                Next
                                Try
                                    For Each strDaemon As String In currentServer.AuthorizedDaemons.Split(":"c)
                                        If strDaemon <> "" Then
                                            For lLoop As Integer = 0 To listServerDaemons.Items.Count - 1
                                                Dim Kry As ComponentFactory.Krypton.Toolkit.KryptonListItem = CType(listServerDaemons.Items(lLoop), ComponentFactory.Krypton.Toolkit.KryptonListItem)
                                                If IsNumeric(strDaemon) = True Then
                                                    If Kry.ShortText <> "#" + strDaemon.PadLeft(2, "0"c) Then Continue For
                                                    listServerDaemons.SetItemChecked(lLoop, True)
                                                    Exit For
                                                Else
                                                    If Kry.ShortText = strDaemon Then
                                                        listServerDaemons.SetItemChecked(lLoop, True)
                                                        Exit For
                                                    End If
                                                End If
                                            Next
                                        End If
                                    Next
                                Catch ex As Exception
                                End Try
                                panelPrivs.Enabled = True
                            Else
                                ' When RemoteControlInit returns False, the server's record is
                                ' removed by key and its row is deleted, so its rights are not
                                ' saved.
                                Try
                                    lServers.Remove(currentAccount.Username + "_" + CStr(gridServers.SelectedRows(0).Cells(0).Value).ToString)
                                Catch ex As Exception
                                End Try
                                gridServers.Rows.Remove(gridServers.SelectedRows(0))
                            End If
                            ' Runs after both outcomes, so no grid-server channel stays open after
                            ' the lookup.
                            RemoteDisconnect()
                            Exit For
                        End If
                    Next
                End If
            Catch ex As Exception
                MessageHide(True)
                MessageBox.Show(ex.Message, "SelectionChanged [" + n.ToString + "]")
            Finally
                MessageHide(True)
                MainCursorDefault()
                ' Resets the form's own cursor in addition to calling MainCursorDefault.
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Removes the deleted row's record, using currentServer.Account as the owner; this is the
    ''' account being edited once any of its rows has been selected or added.
    ''' </summary>
    Private Sub gridServers_UserDeletedRow(sender As Object, e As DataGridViewRowEventArgs) Handles gridServers.UserDeletedRow
        lServers.Remove(currentServer.Account + "_" + CStr(e.Row.Cells(0).Value).ToString)
    End Sub

    ''' <summary>
    ''' Asks for confirmation; cancelling keeps both the row and its record, because UserDeletedRow
    ''' then does not run.
    ''' </summary>
    Private Sub gridServers_UserDeletingRow(sender As Object, e As DataGridViewRowCancelEventArgs) Handles gridServers.UserDeletingRow
        If MessageBox.Show("Are you sure you want to delete the selected server?", "Delete Server", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Each server-level CheckedChanged handler like this one writes one box into the matching
    ''' clsServer property of currentServer, which is kept until OK saves.
    ''' </summary>
    Private Sub chkServerManageDaemons_CheckedChanged(sender As Object, e As EventArgs) Handles chkServerManageDaemons.CheckedChanged
        currentServer.ManageDaemons = chkServerManageDaemons.Checked
    End Sub

    Private Sub chkServerInteractiveQuery_CheckedChanged(sender As Object, e As EventArgs) Handles chkServerInteractiveQuery.CheckedChanged
        currentServer.InteractiveQuery = chkServerInteractiveQuery.Checked
    End Sub

    Private Sub chkServerAllowMulti_CheckedChanged(sender As Object, e As EventArgs) Handles chkServerAllowMulti.CheckedChanged
        currentServer.AllowMulti = chkServerAllowMulti.Checked
    End Sub

    Private Sub chkServerCreateWorkflows_CheckedChanged(sender As Object, e As EventArgs) Handles chkServerCreateWorkflows.CheckedChanged
        currentServer.CreateWorkflows = chkServerCreateWorkflows.Checked
    End Sub

    Private Sub chkServerDeleteWorkflows_CheckedChanged(sender As Object, e As EventArgs) Handles chkServerDeleteWorkflows.CheckedChanged
        currentServer.DeleteWorkflows = chkServerDeleteWorkflows.Checked
    End Sub

    Private Sub chkServerEditVariables_CheckedChanged(sender As Object, e As EventArgs) Handles chkServerEditVariables.CheckedChanged
        currentServer.EditVariables = chkServerEditVariables.Checked
    End Sub

    Private Sub chkServerViewVariables_CheckedChanged(sender As Object, e As EventArgs) Handles chkServerViewVariables.CheckedChanged
        currentServer.ViewVariables = chkServerViewVariables.Checked
    End Sub

    Private Sub chkServerViewSharedVariables_CheckedChanged(sender As Object, e As EventArgs) Handles chkServerViewSharedVariables.CheckedChanged
        currentServer.ViewSharedVariables = chkServerViewSharedVariables.Checked
    End Sub

    ''' <summary>
    ''' Rebuilds currentServer's daemon list from the checked entries in the same colon-terminated
    ''' form as listDaemons_LostFocus; for example, #03 and PoolB give 3:PoolB:.
    ''' </summary>
    Private Sub listServerDaemons_LostFocus(sender As Object, e As EventArgs) Handles listServerDaemons.LostFocus
        currentServer.AuthorizedDaemons = ""
        For i As Integer = 0 To listServerDaemons.Items.Count - 1
            Dim Kry As ComponentFactory.Krypton.Toolkit.KryptonListItem = CType(listServerDaemons.Items(i), ComponentFactory.Krypton.Toolkit.KryptonListItem)
            If listServerDaemons.GetItemChecked(i) Then
                If Kry.ShortText.StartsWith("#") Then
                    currentServer.AuthorizedDaemons += Integer.Parse(Regex.Replace(Kry.ShortText, "#(.+)", "$1")).ToString + ":"
                Else
                    currentServer.AuthorizedDaemons += Kry.ShortText + ":"
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' This box is enabled only for administrators, through chkAdministrator_CheckedChanged and the
    ''' account selection handler.
    ''' </summary>
    Private Sub chkManageAccounts_CheckedChanged(sender As Object, e As EventArgs) Handles chkManageAccounts.CheckedChanged
        currentAccount.ManageAccounts = chkManageAccounts.Checked
    End Sub

    ''' <summary>
    ''' The box is hidden for administrators, but its stored value is still saved as flag position
    ''' 3.
    ''' </summary>
    Private Sub chkChangePassword_CheckedChanged(sender As Object, e As EventArgs) Handles chkChangePassword.CheckedChanged
        currentAccount.ChangePassword = chkChangePassword.Checked
    End Sub

    Private Sub chkManageDatabases_CheckedChanged(sender As Object, e As EventArgs) Handles chkManageDatabases.CheckedChanged
        currentAccount.ManageDatabases = chkManageDatabases.Checked
    End Sub

    ''' <summary>
    ''' Enabled only while server save-configuration is checked, and saved as server flag position
    ''' 10.
    ''' </summary>
    Private Sub chkServerManageDatabases_CheckedChanged(sender As Object, e As EventArgs) Handles chkServerManageDatabases.CheckedChanged
        currentServer.ManageDatabases = chkServerManageDatabases.Checked
    End Sub

    ''' <summary>
    ''' Saved as server flag position 11, which LoadAccounts reads in its own Try.
    ''' </summary>
    Private Sub chkServerManageAccounts_CheckedChanged(sender As Object, e As EventArgs) Handles chkServerManageAccounts.CheckedChanged
        currentServer.ManageAccounts = chkServerManageAccounts.Checked
    End Sub
End Class
