' Validates and packs the FTP command dialog's settings when OK is pressed, and keeps the dialog's
' controls consistent while the user edits them. cmdOk_Click first checks the required fields for
' the current page or command and stops at the first empty one. It then fills the shared gData
' string array in a fixed slot order chosen by gCommandName, and only after that sets DialogResult
' to OK. The other handlers show, hide or enable dependent controls, preset the port from the
' security mode, copy picks from the file and folder dialogs into text boxes, and open
' ContextPopupMenu beside small picture buttons after focusing the matching text box.
Partial Friend Class frmCommandFTP
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Each failed check marks its field with ErrorProvider1, often switches navMain to the page
    ''' holding that field, and leaves through Exit Sub before DialogResult is set, so the dialog
    ''' stays open and gData is not rebuilt. A passing check clears its field's error, so a message
    ''' left by an earlier attempt disappears. Checks run top to bottom, and only the first empty
    ''' field is reported on each click.
    ''' </summary>
    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        ' The validation branch is picked by the title of the selected page, while the packing
        ' below is picked by gCommandName, so the quick download checks run only when the "Quick
        ' Download" page is showing.
        If navMain.SelectedPage.Text = "Quick Download" Then
            If txtQuickDownloadKey.Text = "" Then
                ErrorProvider1.SetError(txtQuickDownloadKey, "Quick Download key not configured!")
                Exit Sub
            Else
                ErrorProvider1.SetError(txtQuickDownloadKey, "")
            End If

            If txtQuickDownloadDestinationFile.Text = "" Then
                ErrorProvider1.SetError(txtQuickDownloadDestinationFile, "Destination file not configured!")
                Exit Sub
            Else
                ErrorProvider1.SetError(txtQuickDownloadDestinationFile, "")
            End If
        Else
            ' Hostname and port are required for every other command, and only emptiness is
            ' tested: a port of "abc" or a hostname of spaces passes.
            If txtHostname.Text = "" Then
                navMain.SelectedPage = pageFTPserver
                ErrorProvider1.SetError(txtHostname, "Hostname not configured!")
                Exit Sub
            Else
                ErrorProvider1.SetError(txtHostname, "")
            End If

            If txtPort.Text = "" Then
                navMain.SelectedPage = pageFTPserver
                ErrorProvider1.SetError(txtPort, "txtPort not configured!")
                Exit Sub
            Else
                ErrorProvider1.SetError(txtPort, "")
            End If

            ' These are the command-specific required fields, and the FTP and FTPS variants share
            ' each case. A command not listed here, such as "FTPcommand", needs only the hostname
            ' and port.
            Select Case gCommandName
                Case "FTPrename", "FTPSrename"
                    If txtRenameSource.Text = "" Then
                        navMain.SelectedPage = pageRename
                        ErrorProvider1.SetError(txtRenameSource, "From Filename not configured!")
                        Exit Sub
                    Else
                        ErrorProvider1.SetError(txtRenameSource, "")
                    End If

                    If txtRenameDestination.Text = "" Then
                        navMain.SelectedPage = pageRename
                        ErrorProvider1.SetError(txtRenameDestination, "To Filename not configured!")
                        Exit Sub
                    Else
                        ErrorProvider1.SetError(txtRenameDestination, "")
                    End If


                ' The search pattern and the destination folder sit on different pages, so each
                ' failure switches to its own page.
                Case "FTPdownload", "FTPSdownload"
                    If txtSearchPattern.Text = "" Then
                        navMain.SelectedPage = pageSource
                        ErrorProvider1.SetError(txtSearchPattern, "Search Pattern not configured!")
                        Exit Sub
                    Else
                        ErrorProvider1.SetError(txtSearchPattern, "")
                    End If

                    If txtDestinationFolder.Text = "" Then
                        navMain.SelectedPage = pageDestination
                        ErrorProvider1.SetError(txtDestinationFolder, "Destination Folder not configured!")
                        Exit Sub
                    Else
                        ErrorProvider1.SetError(txtDestinationFolder, "")
                    End If

                ' Only the upload source is required; the destination folder and the filename may
                ' be left blank.
                Case "FTPupload", "FTPSupload"
                    If txtSourceUpload.Text = "" Then
                        navMain.SelectedPage = pageSourceUpload
                        ErrorProvider1.SetError(txtSourceUpload, "File to upload not configured!")
                        Exit Sub
                    Else
                        ErrorProvider1.SetError(txtSourceUpload, "")
                    End If

            End Select
        End If

        ' ReDim discards any earlier contents of gData, so every slot not written below is
        ' Nothing. Booleans are stored as the strings "1" or "0" throughout.
        Select Case gCommandName
            Case "FTPquickDownload"
                ' Quick download uses a short layout: the key and destination file in slots 0 and
                ' 1, the overwrite and delete-source flags in 2 and 3, the transfer mode from
                ' cmbQDtransferMode in 5, and the empty-directory flag in 6.
                ReDim gData(6)
                gData(0) = txtQuickDownloadKey.Text
                gData(1) = txtQuickDownloadDestinationFile.Text
                If chkQuickDownloadOverwrite.Checked Then
                    gData(2) = "1"
                Else
                    gData(2) = "0"
                End If
                If chkQuickDownloadDeleteSource.Checked Then
                    gData(3) = "1"
                Else
                    gData(3) = "0"
                End If
                gData(5) = cmbQDtransferMode.Text

                If chkQDremoveEmptyDirs.Checked Then
                    gData(6) = "1"
                Else
                    gData(6) = "0"
                End If
            Case Else
                ' All other commands share a 45-slot layout. Slots 0 to 3 hold the connection, 4
                ' to 9 hold command-specific values, and 11 to 44 hold the common options in the
                ' fixed order below, which any reader of gData must follow.
                ReDim gData(44)
                gData(0) = txtHostname.Text
                gData(1) = txtUsername.Text
                ' The suffix "_$PW$_" is appended to the entered password, here and for the proxy
                ' password in slot 27, so an empty password is stored as the suffix alone.
                gData(2) = txtPassword.Text & "_$PW$_"
                gData(3) = txtPort.Text

                Select Case gCommandName
                    Case "FTPcommand"
                        gData(4) = ""
                        ' Each grid row whose first cell holds a value adds three fields joined by
                        ' MASTER_SEP_7 and closed by MASTER_SEP_6. A Nothing second or third cell
                        ' becomes an empty field but keeps its separator, so cells "a", "b" and
                        ' Nothing give "a" & MASTER_SEP_7 & "b" & MASTER_SEP_7 & MASTER_SEP_6.
                        ' Rows with an empty first cell, such as the grid's new-row line, add
                        ' nothing.
                        For Each row As DataGridViewRow In gridCommands.Rows
                            If Not row.Cells(0).Value Is Nothing Then
                                gData(4) &= CStr(row.Cells(0).Value).ToString() & MASTER_SEP_7
                                If Not row.Cells(1).Value Is Nothing Then gData(4) &= CStr(row.Cells(1).Value).ToString()
                                gData(4) &= MASTER_SEP_7
                                If Not row.Cells(2).Value Is Nothing Then gData(4) &= CStr(row.Cells(2).Value).ToString()
                                gData(4) &= MASTER_SEP_6
                            End If
                        Next

                    ' Rename stores the source name in slot 4 and the target name in slot 5.
                    Case "FTPrename", "FTPSrename"
                        gData(4) = txtRenameSource.Text
                        gData(5) = txtRenameDestination.Text

                    ' Download fills slots 4 to 7 here and slots 8 and 9 in the next Select.
                    ' Upload reuses slots 4 to 7 with other meanings, so what a slot means depends
                    ' on gCommandName.
                    Case "FTPdownload", "FTPSdownload"
                        gData(4) = txtRootPath.Text
                        gData(5) = txtSearchPattern.Text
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

                    Case "FTPupload", "FTPSupload"
                        gData(4) = txtSourceUpload.Text
                End Select

                ' This second pass adds the destination settings. For upload, slot 4 was set above
                ' and slots 5 to 7 are filled here.
                Select Case gCommandName
                    Case "FTPdownload", "FTPSdownload"
                        gData(8) = txtDestinationFolder.Text
                        ' Only two states are told apart: any state other than optOverwriteSkip
                        ' checked is stored as "OVERWRITE".
                        If optOverwriteSkip.Checked Then
                            gData(9) = "SKIP"
                        Else
                            gData(9) = "OVERWRITE"
                        End If
                    Case "FTPupload", "FTPSupload"
                        gData(5) = txtDestinationUpload.Text
                        If chkCreateDirUpload.Checked Then
                            gData(6) = "1"
                        Else
                            gData(6) = "0"
                        End If
                        gData(7) = txtDestinationFilename.Text
                End Select

                'remaining parameters
                gData(11) = txtTimeout.Text
                ' Timeout, retries, throttle, proxy port and stable time are copied as typed, with
                ' no numeric check.
                gData(12) = txtRetries.Text

                ' The common transfer mode comes from cmbTransferMode, a different combo box from
                ' the one the quick download layout uses.
                gData(13) = cmbTransferMode.Text
                If chkPassive.Checked Then
                    gData(14) = "1"
                Else
                    gData(14) = "0"
                End If
                If chkUploadMulti.Checked Then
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

                ' The cmbSecurity text is stored as shown. The same value set the port and the
                ' panelSecurity state in cmbSecurity_SelectedIndexChanged.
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
                If chkIgnoreDate.Checked Then
                    gData(22) = "1"
                Else
                    gData(22) = "0"
                End If

                ' Proxy fields are stored even when cmbProxyType hides them, so values typed
                ' before switching to "None" are still saved.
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
                ' lCertificateInfo is copied as it stands; nothing in this file assigns it.
                gData(32) = lCertificateInfo
                gData(33) = txtCertificate.Text

                If chkSecurePassive.Checked Then
                    gData(34) = "1"
                Else
                    gData(34) = "0"
                End If

                If chkSecureMode.Checked Then
                    gData(35) = "1"
                Else
                    gData(35) = "0"
                End If

                If chkRename.Checked Then
                    gData(36) = "1"
                Else
                    gData(36) = "0"
                End If
                gData(37) = txtTempfilename.Text

                If chkGenerateTemp.Checked Then
                    gData(38) = "1"
                Else
                    gData(38) = "0"
                End If

                If chkSkipExisting.Checked Then
                    gData(39) = "1"
                Else
                    gData(39) = "0"
                End If
                gData(40) = txtUploadMask.Text

                If chkIncludeSubdirUpload.Checked Then
                    gData(41) = "1"
                Else
                    gData(41) = "0"
                End If

                If chkRemoveDir.Checked Then
                    gData(42) = "1"
                Else
                    gData(42) = "0"
                End If
                gData(43) = txtPreCommand.Text
                gData(44) = cmbCharSet.Text

        End Select

        ' Setting DialogResult closes a modal dialog. This line is reached only after every check
        ' has passed and gData is filled, so a caller that gets OK can read gData.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        ' Cancel closes the dialog without touching gData.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub chkIncludeSubdir_CheckedChanged(sender As Object, e As EventArgs) Handles chkIncludeSubdir.CheckedChanged
        ' chkKeepDirs is enabled exactly while chkIncludeSubdir is checked. Its checked state is
        ' still saved to slot 17 while it is disabled.
        chkKeepDirs.Enabled = chkIncludeSubdir.Checked
    End Sub

    Private Sub cmdBrowseDestination_Click(sender As Object, e As EventArgs) Handles cmdBrowseDestination.Click
        With FolderBrowserDialog
            ' Text containing an invalid path character such as "<" is not passed in. The
            ' configured folder itself is preselected: "C:\Data\In" stays "C:\Data\In".
            If txtDestinationFolder.Text <> "" And txtDestinationFolder.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .SelectedPath = txtDestinationFolder.Text
            Else
                ' Clearing SelectedPath keeps a folder from an earlier opening of the same
                ' FolderBrowserDialog from being preselected.
                .SelectedPath = ""
            End If

            ' Only an OK result writes back, so cancelling the picker keeps the typed folder.
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtDestinationFolder.Text = .SelectedPath
            End If
        End With
    End Sub

    ''' <summary>
    ''' Each proxy type has a fixed set of visible fields. "None" hides all four, "Socks V4" shows
    ''' host, port and user name but no password, "OPEN" and "Pipe" show host and port only, and the
    ''' other listed types show all four. Any text outside these cases leaves the current visibility
    ''' in place.
    ''' </summary>
    Private Sub cmbProxyType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbProxyType.SelectedIndexChanged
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

    ''' <summary>
    ''' Focus moves to the matching text box before ContextPopupMenu opens at the click point on the
    ''' picture, so that box is the focused control while the menu is shown. The other picture
    ''' handlers that open ContextPopupMenu below work the same way.
    ''' </summary>
    Private Sub picHostname_MouseDown(sender As Object, e As MouseEventArgs) Handles picHostname.MouseDown
        txtHostname.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub


    Private Sub picUsername_MouseDown(sender As Object, e As MouseEventArgs) Handles picUsername.MouseDown
        txtUsername.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picPassword_MouseDown(sender As Object, e As MouseEventArgs) Handles picPassword.MouseDown
        txtPassword.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picPort_MouseDown(sender As Object, e As MouseEventArgs)
        txtPort.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picRootPath_MouseDown(sender As Object, e As MouseEventArgs) Handles picRootPath.MouseDown
        txtRootPath.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picSearchPattern_MouseDown(sender As Object, e As MouseEventArgs) Handles picSearchPattern.MouseDown
        txtSearchPattern.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picDestinationFolder_MouseDown(sender As Object, e As MouseEventArgs) Handles picDestinationFolder.MouseDown
        txtDestinationFolder.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picTimeout_MouseDown(sender As Object, e As MouseEventArgs) Handles picTimeout.MouseDown
        txtTimeout.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picRetries_MouseDown(sender As Object, e As MouseEventArgs) Handles picRetries.MouseDown
        txtRetries.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picProxyHost_MouseDown(sender As Object, e As MouseEventArgs) Handles picProxyHost.MouseDown
        txtProxyHost.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picProxyPort_MouseDown(sender As Object, e As MouseEventArgs) Handles picProxyPort.MouseDown
        txtProxyPort.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picProxyUsername_MouseDown(sender As Object, e As MouseEventArgs) Handles picProxyUsername.MouseDown
        txtProxyUsername.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picProxyPassword_MouseDown(sender As Object, e As MouseEventArgs) Handles picProxyPassword.MouseDown
        txtProxyPassword.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    ''' <summary>
    ''' Changing the security mode overwrites txtPort and discards any port typed earlier. "None",
    ''' "ExplicitControlOnly" and "Explicit" set 21; "Implicit", "ControlOnly" and "DataOnly" set
    ''' 990. Any other text leaves the port unchanged.
    ''' </summary>
    Private Sub cmbSecurity_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSecurity.SelectedIndexChanged
        Select Case cmbSecurity.Text
            Case "None", "ExplicitControlOnly", "Explicit"
                txtPort.Text = "21"
            Case "Implicit", "ControlOnly", "DataOnly"
                txtPort.Text = "990"
        End Select
        ' panelSecurity is enabled for every mode except "None".
        If cmbSecurity.Text = "None" Then
            panelSecurity.Enabled = False
        Else
            panelSecurity.Enabled = True
        End If
    End Sub


    Private Sub chkCreateLogfile_CheckedChanged(sender As Object, e As EventArgs) Handles chkCreateLogfile.CheckedChanged
        ' The log file path and its browse button are usable only while chkCreateLogfile is
        ' checked, but txtLogfile is still saved to slot 29 either way.
        picLogfile.Enabled = chkCreateLogfile.Checked
        txtLogfile.Enabled = chkCreateLogfile.Checked
        cmdBrowseLogfile.Enabled = chkCreateLogfile.Checked
    End Sub

    Private Sub picThrottle_MouseDown(sender As Object, e As MouseEventArgs) Handles picThrottle.MouseDown
        txtThrottle.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picLogfile_MouseDown(sender As Object, e As MouseEventArgs) Handles picLogfile.MouseDown
        txtLogfile.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picPort_MouseDown1(sender As Object, e As MouseEventArgs)
        txtPort.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub chkCheckStableTime_CheckedChanged(sender As Object, e As EventArgs) Handles chkCheckStableTime.CheckedChanged
        ' The stable time field follows its checkbox, and txtStableTime is still saved to slot 31
        ' when disabled.
        picStableTime.Enabled = chkCheckStableTime.Checked
        txtStableTime.Enabled = chkCheckStableTime.Checked
        lblStableTime.Enabled = chkCheckStableTime.Checked
    End Sub

    Private Sub picStableTime_MouseDown(sender As Object, e As MouseEventArgs) Handles picStableTime.MouseDown
        txtStableTime.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub cmdBrowseLogfile_Click(sender As Object, e As EventArgs) Handles cmdBrowseLogfile.Click
        With SaveFileDialog1
            ' "C:\Logs\run.log" opens in "C:\Logs" with "run.log" preselected, while a bare
            ' "run.log" gives an empty directory. And evaluates both sides, but IndexOfAny on
            ' empty text returns -1, so the first test alone rejects it. The Else branch clears
            ' only FileName, so InitialDirectory keeps its value from an earlier opening of
            ' SaveFileDialog1.
            If txtLogfile.Text <> "" And txtLogfile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtLogfile.Text)
                .FileName = IO.Path.GetFileName(txtLogfile.Text)
            Else
                .FileName = ""
            End If

            ' The filter is set on every opening, so log files are offered first.
            .Filter = "Log files|*.log|All files|*.*"

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtLogfile.Text = .FileName
            End If
        End With
    End Sub

    Private Sub cmdSelectCertificate_Click(sender As Object, e As EventArgs) Handles cmdSelectCertificate.Click
        ' The certificate form is shown modally and its result is not read here. The certificate
        ' values saved in slots 32 and 33 come from lCertificateInfo and txtCertificate.
        Dim f As New CertificateListForm
        f.ShowDialog()
    End Sub

    Private Sub picSourceUpload_MouseDown(sender As Object, e As MouseEventArgs) Handles picSourceUpload.MouseDown
        txtSourceUpload.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picDestinationUpload_MouseDown(sender As Object, e As MouseEventArgs) Handles picDestinationUpload.MouseDown
        txtDestinationUpload.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub cmdBrowseSourceUpload_Click(sender As Object, e As EventArgs) Handles cmdBrowseSourceUpload.Click
        With OpenFileDialog
            ' This uses the same preselection rule as the log file browser, with OpenFileDialog.
            ' The chosen path replaces txtSourceUpload only on OK.
            If txtSourceUpload.Text <> "" And txtSourceUpload.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtSourceUpload.Text)
                .FileName = IO.Path.GetFileName(txtSourceUpload.Text)
            Else
                .FileName = ""
            End If

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtSourceUpload.Text = .FileName
            End If
        End With
    End Sub

    Private Sub picDestinationFilename_MouseDown(sender As Object, e As MouseEventArgs) Handles picDestinationFilename.MouseDown
        txtDestinationFilename.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picRenameSource_MouseDown(sender As Object, e As MouseEventArgs) Handles picRenameSource.MouseDown
        txtRenameSource.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picRenameDestination_MouseDown(sender As Object, e As MouseEventArgs) Handles picRenameDestination.MouseDown
        txtRenameDestination.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picTempfilename_MouseDown(sender As Object, e As MouseEventArgs) Handles picTempfilename.MouseDown
        txtTempfilename.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub chkGenerateTemp_CheckedChanged(sender As Object, e As EventArgs) Handles chkGenerateTemp.CheckedChanged
        ' The typed temp file name is disabled while chkGenerateTemp is checked, but both values
        ' are still saved, in slots 37 and 38.
        txtTempfilename.Enabled = Not chkGenerateTemp.Checked
        picTempfilename.Enabled = Not chkGenerateTemp.Checked
    End Sub

    ''' <summary>
    ''' Multi-file mode enables the mask, skip-existing and include-subdirectory options and
    ''' disables panelUpload and chkCreateDirUpload. Single-file mode reverses each of these.
    ''' </summary>
    Private Sub chkUploadMulti_CheckedChanged(sender As Object, e As EventArgs) Handles chkUploadMulti.CheckedChanged
        lblMask.Enabled = chkUploadMulti.Checked
        picUploadMask.Enabled = chkUploadMulti.Checked
        txtUploadMask.Enabled = chkUploadMulti.Checked
        panelUpload.Enabled = Not chkUploadMulti.Checked
        chkCreateDirUpload.Enabled = Not chkUploadMulti.Checked
        chkSkipExisting.Enabled = chkUploadMulti.Checked
        chkIncludeSubdirUpload.Enabled = chkUploadMulti.Checked
        ' The label and the browse button follow the mode. The picker, which fills in one file
        ' name, is available only for single-file upload.
        If chkUploadMulti.Checked Then
            lblUpload.Text = "File(s) path :"
            cmdBrowseSourceUpload.Enabled = False
        Else
            lblUpload.Text = "File to upload :"
            cmdBrowseSourceUpload.Enabled = True
        End If
    End Sub

End Class
