' These are the event handlers for the trigger setup form's connection, security and SFTP options.
' Choosing FTP or SFTP swaps which pages and controls are shown, and choosing SFTP also resets the
' port to 22. The authentication combo shows the private-key and passphrase controls only for
' PUBLICKEY. The test button saves the settings first, then passes gData to modFTP.TriggerFTP and
' reports the result with triggerFileCount. The small picture boxes focus their neighbouring field
' and then open the shared context popup menu.
Imports System.Security.Cryptography.X509Certificates
Partial Friend Class frmTriggerSetup
    Inherits System.Windows.Forms.Form

    Private Sub cmdBrowseLogfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseLogfile.Click
        With SaveFileDialog1()
            ' Uses And, not AndAlso, so both tests always run. The invalid-character test stops
            ' GetDirectoryName and GetFileName from throwing. For example, "C:\logs\trig.log"
            ' opens in "C:\logs" with "trig.log" preselected.
            If txtLogfile.Text <> "" And txtLogfile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                ' set location of file open dialog box
                .InitialDirectory = IO.Path.GetDirectoryName(txtLogfile.Text)
                .FileName = IO.Path.GetFileName(txtLogfile.Text)
            Else
                ' The dialog component is reused, so a name from an earlier browse is cleared
                ' here.
                .FileName() = ""
            End If
            .Filter = "Log files (*.log)|*.log|All files (*.*)|*.*"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Only OK writes back; cancelling leaves the text box unchanged.
                txtLogfile.Text = .FileName()
            End If
        End With
    End Sub

    Private Sub cmdSelectCertificate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelectCertificate.Click
        ' Starts with the current user's store and replaces it with the local machine store when
        ' that option is checked.
        Dim store As New X509Store(StoreLocation.CurrentUser)

        If optLocalMachine.Checked Then
            store = New X509Store(StoreLocation.LocalMachine)
        End If
        Try
            ' OpenExistingOnly fails if the store is missing; the Catch below shows that failure
            ' as a warning.
            store.Open(OpenFlags.OpenExistingOnly)
            ' SingleSelection returns at most one certificate, and Handle makes this form the
            ' owner of the picker.
            Dim collection As X509Certificate2Collection = X509Certificate2UI.SelectFromCollection(store.Certificates, "Select a Certificate.", "Select a Certificate from the following list to get information on that certificate", X509SelectionFlag.SingleSelection, Handle)
            If collection.Count > 0 Then
                ' Stored as "serial (issuer distinguished name)", for example "1A2B (CN=Test CA)".
                ' If the user cancels, the collection is empty and the field is kept.
                txtCertificate.Text = collection.Item(0).SerialNumber & " (" & collection.Item(0).IssuerName.Name & ")"
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Select Certificate", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Close runs whether or not Open succeeded.
            store.Close()
        End Try

    End Sub

    Private Sub cmdTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTest.Click
        Me.Cursor = Cursors.WaitCursor
        txtStatusInfo.Text = "Running trigger, please wait..."
        ' Repaints the status bar now, because TriggerFTP runs on the UI thread and blocks
        ' painting until it returns.
        sbStatus.Refresh()
        ' Saves the settings before the run, so the test uses what is currently on the form.
        SaveSettings(True)
        Dim b As Boolean = modFTP.TriggerFTP(gData)
        Me.Cursor = Cursors.Default
        txtStatusInfo.Text = "Trigger result: " & b.ToString
        ' triggerFileCount is read only after TriggerFTP has returned.
        MessageBox.Show(b.ToString & vbNewLine & vbNewLine & triggerFileCount.ToString & " file(s) found", "Trigger Result", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub cmbAuthenticationType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAuthenticationType.SelectedIndexChanged
        Dim visible As Boolean = False
        ' Exact, case-sensitive match on the combo text; any other value hides all the key-related
        ' controls.
        If cmbAuthenticationType.Text = "PUBLICKEY" Then
            visible = True
        End If
        cmdGenerateKeypair.Visible = visible
        picPrivateKeyFile.Visible = visible
        txtPrivateKeyFile.Visible = visible
        cmdBrowsePrivateKeyFile.Visible = visible
        lblP1.Visible = visible
        picPassphrase.Visible = visible
        txtPassphrase.Visible = visible
        lblP2.Visible = visible
    End Sub

    Private Sub cmdBrowsePrivateKeyFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowsePrivateKeyFile.Click
        With OpenFileDialog1()
            ' Same guard as the log file browse: a path with invalid characters opens the dialog
            ' without a preset location.
            If txtPrivateKeyFile.Text <> "" And txtPrivateKeyFile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                ' set location of file open dialog box
                .InitialDirectory = IO.Path.GetDirectoryName(txtPrivateKeyFile.Text)
                .FileName = IO.Path.GetFileName(txtPrivateKeyFile.Text)
            Else
                .FileName() = ""
            End If
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtPrivateKeyFile.Text = .FileName()
            End If
        End With
    End Sub

    Private Sub cmdGenerateKeypair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGenerateKeypair.Click
        ' Looks for the helper program only in the application's startup folder; if it is missing,
        ' the user just hears a beep.
        If FileExists(Application.StartupPath & "\ManageSFTPkeys.exe") Then
            Process.Start(Application.StartupPath & "\ManageSFTPkeys.exe")
        Else
            Beep()
        End If
    End Sub

    Private Sub picPassphrase_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picPassphrase.MouseDown
        txtPassphrase.Focus()
        ' The text box gets focus first, so it is the active control when the shared menu opens.
        ContextPopupMenu(Me).Show(TryCast(sender, Control), e.Location)
    End Sub

    Private Sub picPrivateKeyFile_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picPrivateKeyFile.MouseDown
        txtPrivateKeyFile.Focus()
        ContextPopupMenu(Me).Show(TryCast(sender, Control), e.Location)
    End Sub

    ''' <summary>
    ''' Ignores the Checked value, so this FTP layout is applied whenever the option changes in
    ''' either direction.
    ''' </summary>
    Private Sub optFTP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optFTP.CheckedChanged
        pageSecurity.Visible = True
        pageSecuritySFTP.Visible = False
        navSFTPversions.Visible = False
        chkCreateLogfile.Visible = True
        picLogfile.Visible = True
        txtLogfile.Visible = True
        cmdBrowseLogfile.Visible = True
        chkPassive.Visible = True
        chkSecurePassive.Visible = True
        pageProxy.Visible = True
        chkAutoAdjust.Visible = False
    End Sub

    Private Sub optSFTP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optSFTP.CheckedChanged
        pageSecurity.Visible = False
        pageSecuritySFTP.Visible = True
        navSFTPversions.Visible = True
        chkCreateLogfile.Visible = False
        picLogfile.Visible = False
        txtLogfile.Visible = False
        cmdBrowseLogfile.Visible = False
        chkPassive.Visible = False
        chkSecurePassive.Visible = False
        pageProxy.Visible = False
        ' Overwrites any port typed earlier every time SFTP is chosen; switching back to FTP does
        ' not restore it.
        txtPort.Text = "22"
        chkAutoAdjust.Visible = True
    End Sub

    Private Sub chkPassive_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPassive.CheckedChanged
        ' Secure passive can only be changed while passive mode is on.
        chkSecurePassive.Enabled = chkPassive.Checked
    End Sub

    Private Sub cmdToggleKEX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdToggleKEX.Click
        Dim b As Boolean
        Dim i As Integer
        Try
            ' The first item decides the toggle: if it is checked, every item becomes unchecked,
            ' otherwise every item becomes checked. For example, [on, off, on] becomes all off.
            ' With an empty list, GetItemChecked(0) throws and the empty Catch makes the click do
            ' nothing.
            b = chkKEX.GetItemChecked(0)
            For i = 0 To chkKEX.Items.Count - 1
                chkKEX.SetItemChecked(i, Not b)
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmdDefaultKEX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDefaultKEX.Click
        SetDefaultKEX()
    End Sub

    Private Sub cmdDefaultEnc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDefaultEnc.Click
        SetDefaultENC()
    End Sub

    Private Sub cmdToggleENC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdToggleENC.Click
        Dim b As Boolean
        Dim i As Integer
        Try
            ' Same first-item toggle as KEX, applied to the encryption list.
            b = chkEnc.GetItemChecked(0)
            For i = 0 To chkEnc.Items.Count - 1
                chkEnc.SetItemChecked(i, Not b)
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmdDefaultMAC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDefaultMAC.Click
        SetDefaultMAC()
    End Sub

    Private Sub cmdToggleMAC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdToggleMAC.Click
        Dim b As Boolean
        Dim i As Integer
        Try
            ' Same first-item toggle, applied to the MAC list.
            b = chkMAC.GetItemChecked(0)
            For i = 0 To chkMAC.Items.Count - 1
                chkMAC.SetItemChecked(i, Not b)
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmdDefaultPK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDefaultPK.Click
        SetDefaultPK()
    End Sub

    Private Sub cmdTogglePK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTogglePK.Click
        Dim b As Boolean
        Dim i As Integer
        Try
            ' Same first-item toggle, applied to the public-key list.
            b = chkPK.GetItemChecked(0)
            For i = 0 To chkPK.Items.Count - 1
                chkPK.SetItemChecked(i, Not b)
            Next
        Catch ex As Exception
        End Try
    End Sub


    Private Sub chkHotfolderTrigger_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHotfolderTrigger.CheckedChanged
        ' The stable timer, hotfolder label and sort order group are shown only while the
        ' hotfolder trigger is checked.
        panelStableTimer.Visible = chkHotfolderTrigger.Checked
        lblHotfolder.Visible = chkHotfolderTrigger.Checked
        groupSortOrder.Visible = chkHotfolderTrigger.Checked
    End Sub

    Private Sub picQDstabletimer_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picQDstabletimer.MouseDown
        txtQDstabletimer.Focus()
        ContextPopupMenu(Me).Show(TryCast(sender, Control), e.Location)
    End Sub

    Private Sub chkQuickDownloadCheckStable_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkQuickDownloadCheckStable.CheckedChanged
        ' The stable-timer input and its label can only be used while the stable check is on.
        picQDstabletimer.Enabled = chkQuickDownloadCheckStable.Checked
        txtQDstabletimer.Enabled = chkQuickDownloadCheckStable.Checked
        lblQDstable.Enabled = chkQuickDownloadCheckStable.Checked
    End Sub

    Private Sub picEncoding_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picEncoding.MouseDown
        With cmbCharset
            ' Saves the caret and selection, because focusing the combo can select its whole text.
            Dim x As Integer = .SelectionStart()
            Dim y As Integer = .SelectionLength()
            .Focus()
            .SelectionStart() = x
            .SelectionLength() = y
        End With
        ' Opens the menu after the original selection has been restored.
        ContextPopupMenu(Me).Show(TryCast(sender, Control), e.Location)
    End Sub

End Class
