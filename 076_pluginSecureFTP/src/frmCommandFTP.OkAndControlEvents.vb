' Checks and collects the settings of a secure FTP command dialog, then writes them into the
' shared string array gData when OK is pressed. cmdOk_Click first checks the fields every command
' needs and then those the current gCommandName needs. Only when all of them pass does it fill
' gData slot by slot and set DialogResult to close the dialog. The other handlers keep the form
' consistent while it is edited: they show or enable dependent controls when a combo box or check
' box changes, fill text boxes from file, folder and certificate pickers, and open a context menu
' beside a field when its picture box is clicked.
Imports System.IO
Imports System.Security.Cryptography.X509Certificates

Partial Friend Class frmCommandFTP
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Validation stops at the first empty required field. It switches navMain to the page holding
    ''' that field, marks the field through ErrorProvider1 and returns without touching gData or
    ''' DialogResult, so the dialog stays open. Each check that passes clears that field's error
    ''' text, so a mark left from an earlier attempt disappears once the field is filled.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOk.Click
        If txtHostname.Text = "" Then
            navMain.SelectedPage = pageFTPserver
            ErrorProvider1.SetError(Me.txtHostname, "Hostname not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(Me.txtHostname, "")
        End If

        ' The port is only checked for being empty, so "abc" passes and is stored in slot 3
        ' exactly as typed.
        If txtPort.Text = "" Then
            navMain.SelectedPage = pageFTPserver
            ErrorProvider1.SetError(Me.txtPort, "txtPort not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(Me.txtPort, "")
        End If

        ' Only these three command names have extra required fields. Any other gCommandName value
        ' goes straight to filling gData after the hostname and port checks. The download root
        ' path and the upload destination fields are not checked here.
        Select Case gCommandName
            Case "FTPSrename"
                If txtRenameSource.Text = "" Then
                    navMain.SelectedPage = pageRename
                    ErrorProvider1.SetError(Me.txtRenameSource, "From Filename not configured!")
                    Exit Sub
                Else
                    ErrorProvider1.SetError(Me.txtRenameSource, "")
                End If

                If txtRenameDestination.Text = "" Then
                    navMain.SelectedPage = pageRename
                    ErrorProvider1.SetError(Me.txtRenameDestination, "To Filename not configured!")
                    Exit Sub
                Else
                    ErrorProvider1.SetError(Me.txtRenameDestination, "")
                End If
            Case "FTPSdownload"
                If txtSearchPattern.Text = "" Then
                    navMain.SelectedPage = pageSource
                    ErrorProvider1.SetError(Me.txtSearchPattern, "Search Pattern not configured!")
                    Exit Sub
                Else
                    ErrorProvider1.SetError(Me.txtSearchPattern, "")
                End If

                If txtDestinationFolder.Text = "" Then
                    navMain.SelectedPage = pageDestination
                    ErrorProvider1.SetError(Me.txtDestinationFolder, "Destination Folder not configured!")
                    Exit Sub
                Else
                    ErrorProvider1.SetError(Me.txtDestinationFolder, "")
                End If

            Case "FTPSupload"
                If txtSourceUpload.Text = "" Then
                    navMain.SelectedPage = pageSourceUpload
                    ErrorProvider1.SetError(Me.txtSourceUpload, "File to upload not configured!")
                    Exit Sub
                Else
                    ErrorProvider1.SetError(Me.txtSourceUpload, "")
                End If
        End Select

        ' ReDim without Preserve replaces gData with a fresh 42-element array (indices 0 to 41).
        ' Nothing from an earlier call survives, and any slot this method does not write stays
        ' Nothing.
        ReDim gData(41)

        gData(0) = txtHostname.Text
        gData(1) = txtUsername.Text
        ' The password is stored with the literal suffix "_$PW$_" appended, so "secret" becomes
        ' "secret_$PW$_". Code reading slot 2 sees that suffix, and the proxy password in slot 27
        ' is stored the same way.
        gData(2) = txtPassword.Text & "_$PW$_"
        gData(3) = txtPort.Text

        ' Slots 4 to 9 mean different things for each command. Rename uses 4 and 5 for the old and
        ' new names. Download uses 4 to 9 for the root path, pattern, two flags, destination
        ' folder and overwrite mode. Upload uses 4 to 7 for the source file, remote folder,
        ' create-folder flag and target file name. Anything reading gData has to branch on the
        ' same command name.
        Select Case gCommandName
            Case "FTPSrename"
                gData(4) = txtRenameSource.Text
                gData(5) = txtRenameDestination.Text
            Case "FTPSdownload"
                gData(4) = txtRootPath.Text
                gData(5) = txtSearchPattern.Text
                ' Check boxes are stored as the strings "1" or "0", not as Booleans, and every
                ' flag slot below follows the same rule.
                If chkIncludeSubdir.Checked Then
                    gData(6) = "1"
                Else
                    gData(6) = "0"
                End If
                If chkProcesAllFiles.Checked Then
                    gData(7) = "1"
                Else
                    gData(7) = "0"
                End If
            Case "FTPSupload"
                gData(4) = txtSourceUpload.Text
        End Select

        ' For upload the destination settings fill slots 5 to 7, right after the source in slot 4.
        ' For download they go to slots 8 and 9, so they do not overlap the source-side slots 4 to
        ' 7.
        Select Case gCommandName
            Case "FTPSdownload"
                gData(8) = txtDestinationFolder.Text
                ' "SKIP" is stored only when optOverwriteSkip is checked. Every other state is
                ' stored as "OVERWRITE".
                If optOverwriteSkip.Checked Then
                    gData(9) = "SKIP"
                Else
                    gData(9) = "OVERWRITE"
                End If
            Case "FTPSupload"
                gData(5) = txtDestinationUpload.Text
                If chkCreateDirUpload.Checked Then
                    gData(6) = "1"
                Else
                    gData(6) = "0"
                End If
                gData(7) = txtDestinationFilename.Text

        End Select

        ' Slots 11 to 41 are written for every command, whatever page the controls sit on. Text
        ' and combo box values are copied as raw text with no numeric or range check, so a timeout
        ' of "abc" is stored as "abc".
        gData(11) = txtTimeout.Text
        gData(12) = txtRetries.Text
        gData(13) = cmbTransferMode.Text
        If chkPassive.Checked Then
            gData(14) = "1"
        Else
            gData(14) = "0"
        End If
        If chkRemoveDir.Checked Then
            gData(15) = "1"
        Else
            gData(15) = "0"
        End If
        If chkAutoDelete.Checked Then
            gData(16) = "1"
        Else
            gData(16) = "0"
        End If
        If chkKeepDirs.Checked Then
            gData(17) = "1"
        Else
            gData(17) = "0"
        End If
        If chkCreateLogfile.Checked Then
            gData(18) = "1"
        Else
            gData(18) = "0"
        End If

        gData(19) = cmbSecurity.Text
        If chkIgnoreCA.Checked Then
            gData(20) = "1"
        Else
            gData(20) = "0"
        End If
        If chkIgnoreName.Checked Then
            gData(21) = "1"
        Else
            gData(21) = "0"
        End If
        ' Slot 22 is written as a fixed "0", and no control on this form changes it.
        gData(22) = "0"
        ' Proxy fields are stored even when cmbProxyType has hidden them, so values typed before
        ' switching to "None" still reach slots 24 to 27.
        gData(23) = cmbProxyType.Text
        gData(24) = txtProxyHost.Text
        gData(25) = txtProxyPort.Text
        gData(26) = txtProxyUsername.Text
        gData(27) = txtProxyPassword.Text & "_$PW$_"
        gData(28) = txtThrottle.Text
        gData(29) = txtLogfile.Text
        If chkCheckStableTime.Checked Then
            gData(30) = "1"
        Else
            gData(30) = "0"
        End If
        gData(31) = txtStableTime.Text

        ' The store location is "LocalMachine" whenever optCurrentUser is not checked.
        If optCurrentUser.Checked Then
            gData(32) = "CurrentUser"
        Else
            gData(32) = "LocalMachine"
        End If

        gData(33) = txtCertificate.Text

        If chkSecurePassive.Checked Then
            gData(34) = "1"
        Else
            gData(34) = "0"
        End If

        If chkRename.Checked Then
            gData(35) = "1"
        Else
            gData(35) = "0"
        End If

        gData(36) = txtTempfile.Text

        If chkGenerateFilename.Checked Then
            gData(37) = "1"
        Else
            gData(37) = "0"
        End If

        gData(38) = cmbCharSet.Text
        gData(39) = cmbSecurityProtocol.Text

        If chkEncryptData.Checked Then
            gData(40) = "1"
        Else
            gData(40) = "0"
        End If

        If chkSkipExisting.Checked Then
            gData(41) = "1"
        Else
            gData(41) = "0"
        End If

        ' DialogResult is set only at the end of this path, so an OK result always comes with a
        ' fully rebuilt gData.
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        ' Cancel leaves gData exactly as it was, because gData is only rebuilt on the OK path
        ' after all checks pass.
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub chkIncludeSubdir_CheckedChanged(sender As Object, e As EventArgs) Handles chkIncludeSubdir.CheckedChanged
        ' chkKeepDirs can be edited only while chkIncludeSubdir is checked. Disabling it does not
        ' clear it, so its Checked value still reaches slot 17.
        chkKeepDirs.Enabled = chkIncludeSubdir.Checked
    End Sub

    Private Sub cmdBrowseDestination_Click(sender As Object, e As EventArgs) Handles cmdBrowseDestination.Click
        Dim fld As FolderBrowserDialog = FolderBrowserDialog

        ' A value containing an invalid path character such as "<" is not passed in. The
        ' configured folder itself is preselected: "C:\Data\In" opens the browser at "C:\Data\In".
        If txtDestinationFolder.Text <> "" And txtDestinationFolder.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0 Then
            fld.SelectedPath = txtDestinationFolder.Text
        Else
            ' An empty or invalid value clears SelectedPath, so the browser does not reopen at a
            ' folder left from an earlier use.
            fld.SelectedPath = ""
        End If

        If fld.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtDestinationFolder.Text = fld.SelectedPath
        End If

        ' fld points at the existing FolderBrowserDialog instance rather than a new dialog, so
        ' this only drops the local variable.
        fld = Nothing
    End Sub

    Private Sub cmbProxyType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbProxyType.SelectedIndexChanged
        ' Each proxy field is a picture, text box and label triple. "None" hides every field.
        ' "Socks V4" shows host, port and user name. The next four types show all four fields.
        ' "OPEN" and "Pipe" show only host and port. Text matching no case leaves visibility as it
        ' was.
        Select Case cmbProxyType.Text
            Case "None"
                picProxyHost.Visible = False
                txtProxyHost.Visible = False
                lblProxyHost.Visible = False
                picProxyPort.Visible = False
                txtProxyPort.Visible = False
                lblProxyPort.Visible = False
                picProxyUsername.Visible = False
                txtProxyUsername.Visible = False
                lblProxyUsername.Visible = False
                picProxyPassword.Visible = False
                txtProxyPassword.Visible = False
                lblProxyPassword.Visible = False
            Case "Socks V4"
                picProxyHost.Visible = True
                txtProxyHost.Visible = True
                lblProxyHost.Visible = True
                picProxyPort.Visible = True
                txtProxyPort.Visible = True
                lblProxyPort.Visible = True
                picProxyUsername.Visible = True
                txtProxyUsername.Visible = True
                lblProxyUsername.Visible = True
                picProxyPassword.Visible = False
                txtProxyPassword.Visible = False
                lblProxyPassword.Visible = False
            Case "Socks V5", "SITE Hostname", "USER", "HTTP Connect"
                picProxyHost.Visible = True
                txtProxyHost.Visible = True
                lblProxyHost.Visible = True
                picProxyPort.Visible = True
                txtProxyPort.Visible = True
                lblProxyPort.Visible = True
                picProxyUsername.Visible = True
                txtProxyUsername.Visible = True
                lblProxyUsername.Visible = True
                picProxyPassword.Visible = True
                txtProxyPassword.Visible = True
                lblProxyPassword.Visible = True
            Case "OPEN", "Pipe"
                picProxyHost.Visible = True
                txtProxyHost.Visible = True
                lblProxyHost.Visible = True
                picProxyPort.Visible = True
                txtProxyPort.Visible = True
                lblProxyPort.Visible = True
                picProxyUsername.Visible = False
                txtProxyUsername.Visible = False
                lblProxyUsername.Visible = False
                picProxyPassword.Visible = False
                txtProxyPassword.Visible = False
                lblProxyPassword.Visible = False
        End Select
    End Sub

    Private Sub picHostname_MouseDown(sender As Object, e As MouseEventArgs) Handles picHostname.MouseDown
        ' Each picture-box handler focuses its text box first and then shows the form's
        ' ContextPopupMenu at the click point. The point is relative to the picture box that
        ' raised the event, so the menu opens next to the icon while that field is active.
        Me.txtHostname.Focus()
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub
    Private Sub picUsername_MouseDown(sender As Object, e As MouseEventArgs) Handles picUsername.MouseDown
        Me.txtUsername.Focus()
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub
    Private Sub picPassword_MouseDown(sender As Object, e As MouseEventArgs) Handles picPassword.MouseDown
        Me.txtPassword.Focus()
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub
    Private Sub picPort_MouseDown(sender As Object, e As MouseEventArgs)
        Me.txtPort.Focus()
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub
    Private Sub picRootPath_MouseDown(sender As Object, e As MouseEventArgs) Handles picRootPath.MouseDown
        Me.txtRootPath.Focus()
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub
    Private Sub picSearchPattern_MouseDown(sender As Object, e As MouseEventArgs) Handles picSearchPattern.MouseDown
        Me.txtSearchPattern.Focus()
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub
    Private Sub picDestinationFolder_MouseDown(sender As Object, e As MouseEventArgs) Handles picDestinationFolder.MouseDown
        Me.txtDestinationFolder.Focus()
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub
    Private Sub picTimeout_MouseDown(sender As Object, e As MouseEventArgs) Handles picTimeout.MouseDown
        Me.txtTimeout.Focus()
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub
    Private Sub picRetries_MouseDown(sender As Object, e As MouseEventArgs) Handles picRetries.MouseDown
        Me.txtRetries.Focus()
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub
    Private Sub picProxyHost_MouseDown(sender As Object, e As MouseEventArgs) Handles picProxyHost.MouseDown
        Me.txtProxyHost.Focus()
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub
    Private Sub picProxyPort_MouseDown(sender As Object, e As MouseEventArgs) Handles picProxyPort.MouseDown
        Me.txtProxyPort.Focus()
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub
    Private Sub picProxyUsername_MouseDown(sender As Object, e As MouseEventArgs) Handles picProxyUsername.MouseDown
        Me.txtProxyUsername.Focus()
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub
    Private Sub picProxyPassword_MouseDown(sender As Object, e As MouseEventArgs) Handles picProxyPassword.MouseDown
        Me.txtProxyPassword.Focus()
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

    Private Sub cmbSecurity_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSecurity.SelectedIndexChanged
        ' Any security choice other than "None" enables the whole panelSecurity group. The values
        ' inside it are saved to gData either way.
        If cmbSecurity.Text = "None" Then
            panelSecurity.Enabled = False
        Else
            panelSecurity.Enabled = True
        End If
    End Sub

    Private Sub chkCreateLogfile_CheckedChanged(sender As Object, e As EventArgs) Handles chkCreateLogfile.CheckedChanged
        ' The log file path, its icon and its browse button can be edited only while logging is
        ' on. Slot 29 still takes the path text when logging is off.
        picLogfile.Enabled = chkCreateLogfile.Checked
        txtLogfile.Enabled = chkCreateLogfile.Checked
        cmdBrowseLogfile.Enabled = chkCreateLogfile.Checked
    End Sub

    Private Sub picThrottle_MouseDown(sender As Object, e As MouseEventArgs) Handles picThrottle.MouseDown
        Me.txtThrottle.Focus()
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

    Private Sub picLogfile_MouseDown(sender As Object, e As MouseEventArgs) Handles picLogfile.MouseDown
        Me.txtLogfile.Focus()
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub
    Private Sub picPort_MouseDown1(sender As Object, e As MouseEventArgs)
        Me.txtPort.Focus()
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

    Private Sub chkCheckStableTime_CheckedChanged(sender As Object, e As EventArgs) Handles chkCheckStableTime.CheckedChanged
        ' The stable-time field follows the same pattern. Disabling it does not clear
        ' txtStableTime, so slot 31 keeps whatever text it holds.
        picStableTime.Enabled = chkCheckStableTime.Checked
        txtStableTime.Enabled = chkCheckStableTime.Checked
        lblStableTime.Enabled = chkCheckStableTime.Checked
    End Sub

    Private Sub picStableTime_MouseDown(sender As Object, e As MouseEventArgs) Handles picStableTime.MouseDown
        Me.txtStableTime.Focus()
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

    Private Sub cmdBrowseLogfile_Click(sender As Object, e As EventArgs) Handles cmdBrowseLogfile.Click
        Dim fld As SaveFileDialog = SaveFileDialog1

        ' A valid path is split for the dialog, so "C:\Logs\run.log" opens in "C:\Logs" with
        ' "run.log" preselected. When the box is empty or invalid, only FileName is cleared, and
        ' InitialDirectory keeps the value from the previous use of SaveFileDialog1.
        If txtLogfile.Text <> "" And txtLogfile.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0 Then
            fld.InitialDirectory = Path.GetDirectoryName(txtLogfile.Text)
            fld.FileName = Path.GetFileName(txtLogfile.Text)
        Else
            fld.FileName = ""
        End If

        ' The filter is reassigned on every click. Its first pair is the default selection, so log
        ' files are listed first.
        fld.Filter = "Log files|*.log|All files|*.*"

        If fld.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtLogfile.Text = fld.FileName
        End If

        fld = Nothing
    End Sub

    Private Sub cmdSelectCertificate_Click(sender As Object, e As EventArgs) Handles cmdSelectCertificate.Click
        ' The store starts as the current user's store and is replaced when optLocalMachine is
        ' checked.
        Dim store = New X509Store(StoreLocation.CurrentUser)
        If optLocalMachine.Checked Then
            store = New X509Store(StoreLocation.LocalMachine)
        End If

        Try
            ' With OpenExistingOnly, Open fails rather than creating a store that does not exist.
            ' That failure, like any other error in this block, is shown in a message box and
            ' leaves txtCertificate unchanged.
            store.Open(OpenFlags.OpenExistingOnly)
            Dim collection = X509Certificate2UI.SelectFromCollection(store.Certificates, "Select a Certificate.", "Select a Certificate from the following list to get information on that certificate", X509SelectionFlag.SingleSelection)
            ' When the user cancels, the collection is empty and the text box is left alone.
            ' Otherwise the single choice is written as the serial number followed by the issuer,
            ' so serial "01AF" from issuer "CN=Example CA" gives "01AF (CN=Example CA)".
            If collection.Count > 0 Then
                txtCertificate.Text = collection(0).SerialNumber & " (" & collection(0).IssuerName.Name & ")"
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Select Certificate", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' Finally closes the store whether the selection succeeded, was cancelled or threw.
            store.Close()
        End Try
    End Sub

    Private Sub picSourceUpload_MouseDown(sender As Object, e As MouseEventArgs) Handles picSourceUpload.MouseDown
        Me.txtSourceUpload.Focus()
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub
    Private Sub picDestinationUpload_MouseDown(sender As Object, e As MouseEventArgs) Handles picDestinationUpload.MouseDown
        Me.txtDestinationUpload.Focus()
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

    Private Sub cmdBrowseSourceUpload_Click(sender As Object, e As EventArgs) Handles cmdBrowseSourceUpload.Click
        Dim fld As OpenFileDialog = OpenFileDialog

        ' The preselection works as it does for the log file: "C:\Out\data.csv" opens in "C:\Out"
        ' with "data.csv" selected, and the chosen full path replaces the text.
        If txtSourceUpload.Text <> "" And txtSourceUpload.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0 Then
            fld.InitialDirectory = Path.GetDirectoryName(txtSourceUpload.Text)
            fld.FileName = Path.GetFileName(txtSourceUpload.Text)
        Else
            fld.FileName = ""
        End If

        If fld.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtSourceUpload.Text = fld.FileName
        End If

        fld = Nothing
    End Sub

    Private Sub picDestinationFilename_MouseDown(sender As Object, e As MouseEventArgs) Handles picDestinationFilename.MouseDown
        Me.txtDestinationFilename.Focus()
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

    Private Sub picRenameSource_MouseDown(sender As Object, e As MouseEventArgs) Handles picRenameSource.MouseDown
        Me.txtRenameSource.Focus()
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub
    Private Sub picRenameDestination_MouseDown(sender As Object, e As MouseEventArgs) Handles picRenameDestination.MouseDown
        Me.txtRenameDestination.Focus()
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

    Private Sub picTempfile_MouseDown(sender As Object, e As MouseEventArgs) Handles picTempfile.MouseDown
        Me.txtTempfile.Focus()
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

    Private Sub chkGenerateFilename_CheckedChanged(sender As Object, e As EventArgs) Handles chkGenerateFilename.CheckedChanged
        ' A generated temporary name and a typed one exclude each other, so txtTempfile is
        ' editable only while chkGenerateFilename is unchecked. Slot 36 still stores its text
        ' either way.
        txtTempfile.Enabled = Not chkGenerateFilename.Checked
        picTempfile.Enabled = Not chkGenerateFilename.Checked
    End Sub

    Private Sub chkPassive_CheckedChanged(sender As Object, e As EventArgs) Handles chkPassive.CheckedChanged
        ' chkSecurePassive can be used only while passive mode is on. Like the other dependent
        ' boxes, it keeps its Checked value, which still goes to slot 34.
        chkSecurePassive.Enabled = chkPassive.Checked
    End Sub
End Class
