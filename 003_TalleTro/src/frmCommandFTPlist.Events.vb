Imports System.IO
Imports System.Security.Cryptography.X509Certificates

Partial Public Class frmCommandFTPlist
    Inherits System.Windows.Forms.Form

    Private Sub frmCommandFTPlist_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        cmdCancel.Focus()
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' The data in the slots the load reads back: 0-15 for every protocol, then FTP 16 charset;
    ''' FTPS 16 security, 17 revocation, 18 ignore name, 20 store, 21 certificate, 22 trace,
    ''' 23 charset, 24 encrypt data; SFTP 16 authentication, 17 key file, 18 passphrase,
    ''' 19 versions, 20 trace, 21-24 the algorithm masks, 25 auto-adjust.
    ''' </summary>
    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        If cmbHandle.Text = "" Then
            ErrorProvider1.SetError(cmbHandle, "Handle not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(cmbHandle, "")
        End If
        If txtHostname.Text = "" Then
            navMain.SelectedPage = pageFTPserver
            ErrorProvider1.SetError(txtHostname, "Hostname not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtHostname, "")
        End If

        Dim data(25) As String
        data(0) = cmbHandle.Text
        data(1) = txtHostname.Text
        data(2) = txtPort.Text
        data(3) = txtUsername.Text
        data(4) = txtPassword.Text & "_$PW$_"
        data(5) = txtRootPath.Text
        data(6) = Flag(chkIncludeSubdir.Checked) & Flag(chkIncludeDirInList.Checked)
        data(7) = txtSearchPattern.Text
        data(8) = txtTimeout.Text
        data(9) = Flag(chkPassive.Checked)
        data(10) = Flag(chkSecurePassive.Checked)
        data(11) = cmbProxyType.Text
        data(12) = txtProxyHost.Text
        data(13) = txtProxyPort.Text
        data(14) = txtProxyUsername.Text
        data(15) = txtProxyPassword.Text & "_$PW$_"
        Select Case gCommandName
            Case "FTPlist"
                data(16) = cmbCharSet.Text
            Case "FTPSlist"
                data(16) = cmbSecurity.Text
                data(17) = Flag(chkCheckCertificateRevocation.Checked)
                data(18) = Flag(chkIgnoreName.Checked)
                data(20) = If(optLocalMachine.Checked, "LocalMachine", "CurrentUser")
                data(21) = txtCertificate.Text
                data(22) = Flag(chkTrace.Checked)
                data(23) = cmbCharSet.Text
                data(24) = Flag(chkEncryptData.Checked)
            Case "SFTPlist"
                data(16) = cmbAuthenticationType.Text
                data(17) = txtPrivateKeyFile.Text
                data(18) = txtPassphrase.Text & "_$PW$_"
                data(19) = Flag(chkV3.Checked) & Flag(chkV4.Checked) & Flag(chkV5.Checked) & Flag(chkV6.Checked)
                data(20) = Flag(chkTrace.Checked)
                data(21) = Mask(chkKEX)
                data(22) = Mask(chkEnc)
                data(23) = Mask(chkMAC)
                data(24) = Mask(chkPK)
                data(25) = Flag(chkAutoAdjustCiphers.Checked)
        End Select
        gData = String.Join(MASTER_SEP_5, data)
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Shared Function Flag(value As Boolean) As String
        Return If(value, "1", "0")
    End Function

    ''' <summary>One "1" or "0" per item of the list, in list order (as the load reads it).</summary>
    Private Shared Function Mask(list As ComponentFactory.Krypton.Toolkit.KryptonCheckedListBox) As String
        Dim result As String = ""
        For i As Integer = 0 To list.Items.Count - 1
            result &= Flag(list.GetItemChecked(i))
        Next
        Return result
    End Function

    Private Sub chkPassive_CheckedChanged(sender As Object, e As EventArgs) Handles chkPassive.CheckedChanged
        ' Secure passive can only be set while passive mode is on.
        chkSecurePassive.Enabled = chkPassive.Checked
    End Sub

    ''' <summary>Key file, passphrase and key-pair button are shown for "PUBLICKEY" only.</summary>
    Private Sub cmbAuthenticationType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbAuthenticationType.SelectedIndexChanged
        Dim bIsVisible As Boolean = (cmbAuthenticationType.Text = "PUBLICKEY")
        cmdGenerateKeypair.Visible = bIsVisible
        picPrivateKeyFile.Visible = bIsVisible
        txtPrivateKeyFile.Visible = bIsVisible
        cmdBrowsePrivateKeyFile.Visible = bIsVisible
        lblP1.Visible = bIsVisible
        picPassphrase.Visible = bIsVisible
        txtPassphrase.Visible = bIsVisible
        lblP2.Visible = bIsVisible
    End Sub

    ''' <summary>
    ''' Every type other than None shows host and port; Socks V4 adds the username, the login
    ''' types add username and password, OPEN and Pipe neither.
    ''' </summary>
    Private Sub cmbProxyType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbProxyType.SelectedIndexChanged
        Dim bHost As Boolean = (cmbProxyType.Text <> "None")
        Dim bUser As Boolean = {"Socks V4", "Socks V5", "SITE Hostname", "USER", "HTTP Connect"}.Contains(cmbProxyType.Text)
        Dim bPassword As Boolean = bUser And cmbProxyType.Text <> "Socks V4"
        For Each c As Control In {picProxyHost, txtProxyHost, lblProxyHost, picProxyPort, txtProxyPort, lblProxyPort}
            c.Visible = bHost
        Next
        For Each c As Control In {picProxyUsername, txtProxyUsername, lblProxyUsername}
            c.Visible = bUser
        Next
        For Each c As Control In {picProxyPassword, txtProxyPassword, lblProxyPassword}
            c.Visible = bPassword
        Next
    End Sub

    ''' <summary>The certificate settings apply to every security mode but None.</summary>
    Private Sub cmbSecurity_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSecurity.SelectedIndexChanged
        panelSecurity.Enabled = (cmbSecurity.Text <> "None")
    End Sub

    Private Sub cmdBrowsePrivateKeyFile_Click(sender As Object, e As EventArgs) Handles cmdBrowsePrivateKeyFile.Click
        With OpenFileDialog1
            If txtPrivateKeyFile.Text <> "" And txtPrivateKeyFile.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = Path.GetDirectoryName(txtPrivateKeyFile.Text)
                .FileName = Path.GetFileName(txtPrivateKeyFile.Text)
            Else
                .FileName = ""
            End If
            If .ShowDialog = DialogResult.OK Then
                txtPrivateKeyFile.Text = .FileName
            End If
        End With
    End Sub

    Private Sub cmdGenerateKeypair_Click(sender As Object, e As EventArgs) Handles cmdGenerateKeypair.Click
        ' The key tool is looked up next to the running program only.
        If FileExists(Application.StartupPath & "\ManageSFTPkeys.exe") Then
            Process.Start(Application.StartupPath & "\ManageSFTPkeys.exe")
        Else
            Beep()
        End If
    End Sub

    ''' <summary>The certificate is stored as "serial (issuer)".</summary>
    Private Sub cmdSelectCertificate_Click(sender As Object, e As EventArgs) Handles cmdSelectCertificate.Click
        Dim store As New X509Store(If(optLocalMachine.Checked, StoreLocation.LocalMachine, StoreLocation.CurrentUser))
        Try
            store.Open(OpenFlags.OpenExistingOnly)
            Dim collection As X509Certificate2Collection = X509Certificate2UI.SelectFromCollection(store.Certificates, "Select a Certificate.", "Select a Certificate from the following list to get information on that certificate", X509SelectionFlag.SingleSelection, Handle)
            If collection.Count > 0 Then
                txtCertificate.Text = collection.Item(0).SerialNumber & " (" & collection.Item(0).IssuerName.Name & ")"
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Select Certificate", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            store.Close()
        End Try
    End Sub

    Private Sub cmdDefaultKEX_Click(sender As Object, e As EventArgs) Handles cmdDefaultKEX.Click
        SetDefaultKEX()
    End Sub

    Private Sub cmdDefaultEnc_Click(sender As Object, e As EventArgs) Handles cmdDefaultEnc.Click
        SetDefaultENC()
    End Sub

    Private Sub cmdDefaultMAC_Click(sender As Object, e As EventArgs) Handles cmdDefaultMAC.Click
        SetDefaultMAC()
    End Sub

    Private Sub cmdDefaultPK_Click(sender As Object, e As EventArgs) Handles cmdDefaultPK.Click
        SetDefaultPK()
    End Sub

    Private Sub cmdToggleKEX_Click(sender As Object, e As EventArgs) Handles cmdToggleKEX.Click
        Toggle(chkKEX)
    End Sub

    Private Sub cmdToggleENC_Click(sender As Object, e As EventArgs) Handles cmdToggleENC.Click
        Toggle(chkEnc)
    End Sub

    Private Sub cmdToggleMAC_Click(sender As Object, e As EventArgs) Handles cmdToggleMAC.Click
        Toggle(chkMAC)
    End Sub

    Private Sub cmdTogglePK_Click(sender As Object, e As EventArgs) Handles cmdTogglePK.Click
        Toggle(chkPK)
    End Sub

    ''' <summary>The first item decides: checked clears every item, unchecked checks every item.</summary>
    Private Shared Sub Toggle(list As ComponentFactory.Krypton.Toolkit.KryptonCheckedListBox)
        If list.Items.Count = 0 Then Exit Sub
        Dim v As Boolean = list.GetItemChecked(0)
        For i As Integer = 0 To list.Items.Count - 1
            list.SetItemChecked(i, Not v)
        Next
    End Sub

    Private Sub picHandle_MouseDown(sender As Object, e As MouseEventArgs) Handles picHandle.MouseDown
        cmbHandle.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picHostname_MouseDown(sender As Object, e As MouseEventArgs) Handles picHostname.MouseDown
        txtHostname.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picPort_MouseDown(sender As Object, e As MouseEventArgs) Handles picPort.MouseDown
        txtPort.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picUsername_MouseDown(sender As Object, e As MouseEventArgs) Handles picUsername.MouseDown
        txtUsername.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picPassword_MouseDown(sender As Object, e As MouseEventArgs) Handles picPassword.MouseDown
        txtPassword.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picRootPath_MouseDown(sender As Object, e As MouseEventArgs) Handles picRootPath.MouseDown
        txtRootPath.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picSearchPattern_MouseDown(sender As Object, e As MouseEventArgs) Handles picSearchPattern.MouseDown
        txtSearchPattern.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picTimeout_MouseDown(sender As Object, e As MouseEventArgs) Handles picTimeout.MouseDown
        txtTimeout.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picProxyHost_MouseDown(sender As Object, e As MouseEventArgs) Handles picProxyHost.MouseDown
        txtProxyHost.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picProxyPort_MouseDown(sender As Object, e As MouseEventArgs) Handles picProxyPort.MouseDown
        txtProxyPort.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picProxyUsername_MouseDown(sender As Object, e As MouseEventArgs) Handles picProxyUsername.MouseDown
        txtProxyUsername.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picProxyPassword_MouseDown(sender As Object, e As MouseEventArgs) Handles picProxyPassword.MouseDown
        txtProxyPassword.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

End Class
