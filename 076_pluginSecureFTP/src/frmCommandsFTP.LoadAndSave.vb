' Loads a stored SFTP command configuration from the shared gData string array into the dialog's
' controls, and writes the controls back into gData when OK is pressed. gCommandName picks one of
' three layouts: rename, download or upload. It also decides what gData slots 6 to 14 and 33 to 34
' mean, while slots 0 to 5 and 16 to 32 are shared. Four checked lists hold algorithm choices,
' stored in slots 35 to 38 as strings of '0' and '1', one character per list item. Load must build
' the lists and apply the SetDefault routines before the stored masks are applied, and cmdOk_Click
' rebuilds gData from scratch.
Option Strict Off
Option Explicit On

Imports System.Math
Imports System.IO


Partial Friend Class frmCommandsFTP
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clears every chkPK item, then checks the items named in defaultPK, whose entries are 1-based
    ''' positions, so an entry of 3 checks index 2. An entry of 0 or past the list count raises an
    ''' exception, which is shown in a message box and leaves the list partly set.
    ''' </summary>
    Private Sub SetDefaultPK()
        Try
            ' Clearing first makes the outcome depend only on defaultPK, not on whatever was
            ' checked before.
            For i As Integer = 0 To chkPK.Items.Count - 1
                chkPK.SetItemChecked(i, False)
            Next
            For Each c As Integer In defaultPK
                chkPK.SetItemChecked(c - 1, True)
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "SetDefaultPK", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the form in a fixed order: build the lists, apply default algorithm checks, make sure
    ''' the four mask slots hold a string of the expected length, set control defaults, switch the
    ''' layout for the command, then copy each non-empty gData slot into its control. Any exception
    ''' stops the rest of the loading and is reported in a message box, for example CBool on a slot
    ''' that is neither numeric nor True/False text.
    ''' </summary>
    Private Sub frmCommandsFTP_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Try
            InitCheckboxLists()
            SetDefaultKEX()
            SetDefaultENC()
            SetDefaultMAC()
            SetDefaultPK()
            ' A missing or wrong-length mask is replaced by a fixed default, so the mask loops at
            ' the end of Load always have a value to apply; this default checks the first six of
            ' 23 positions. An empty string already fails the length test, and Or evaluates both
            ' sides.
            If gData(35) = "" Or Len(gData(35)) <> 23 Then
                gData(35) = "11111100000000000000000"
            End If
            ' Same rule for the encryption mask with 36 characters. Saving writes one character
            ' per chkEnc item, so if that list's count differs from 36, the saved mask is replaced
            ' here on the next load.
            If gData(36) = "" Or Len(gData(36)) <> 36 Then
                gData(36) = "110001110001001111110000000000000000"
            End If
            If gData(37) = "" Or Len(gData(37)) <> 18 Then
                gData(37) = "111100011000011000"
            End If
            If gData(38) = "" Or Len(gData(38)) <> 21 Then
                gData(38) = "111111110000000000000"
            End If
            ' Defaults set before the command switch; non-empty gData(18) and gData(28) replace
            ' them further down.
            cmbTransferMode.Text = "Image"
            cmbCharSet.Text = "Default"

            ' Only three command names are handled; for any other value, no visibility is changed
            ' here and the designer's settings stay.
            Select Case gCommandName
                Case "SFTPrename"
                    picSecure.Visible = False
                    picSecureUpload.Visible = False
                    picIconRename.Visible = True
                    chkAutoDelete.Visible = False
                    chkKeepDirs.Visible = False
                    pageRename.Visible = True
                    pageSource.Visible = False
                    pageSourceUpload.Visible = False
                    pageDestination.Visible = False
                    pageDestinationUpload.Visible = False
                    lblThrottle.Visible = False
                    lblThrottle2.Visible = False
                    picThrottle.Visible = False
                    txtThrottle.Visible = False
                    lblTransferMode.Visible = False
                    cmbTransferMode.Visible = False
                    ' Rename hides the transfer-mode box but still fixes it to Ascii, unless a
                    ' non-empty gData(18) overrides it later in Load.
                    cmbTransferMode.Text = "Ascii"
                    chkCheckStableTime.Visible = False
                    lblStableTime.Visible = False
                    txtStableTime.Visible = False
                    picStableTime.Visible = False
                    chkSecureMode.Visible = False
                    lblNewline1.Visible = False
                    lblNewline2.Visible = False
                    picLocalNewLineConvention.Visible = False
                    picRemoteNewLineConvention.Visible = False
                    txtLocalNewLineConvention.Visible = False
                    txtRemoteNewLineConvention.Visible = False
                    chkRemoveDir.Visible = False
                ' Download and upload leave the throttle and transfer-mode controls as designed,
                ' unlike rename, which hides them.
                Case "SFTPdownload"
                    picSecure.Visible = True
                    picSecureUpload.Visible = False
                    picIconRename.Visible = False
                    chkAutoDelete.Visible = True
                    chkKeepDirs.Visible = True
                    pageRename.Visible = False
                    pageSource.Visible = True
                    pageSourceUpload.Visible = False
                    pageDestination.Visible = True
                    pageDestinationUpload.Visible = False
                    chkCheckStableTime.Visible = True
                    lblStableTime.Visible = True
                    txtStableTime.Visible = True
                    picStableTime.Visible = True
                    chkSecureMode.Visible = False
                    lblNewline1.Visible = False
                    lblNewline2.Visible = False
                    picLocalNewLineConvention.Visible = False
                    picRemoteNewLineConvention.Visible = False
                    txtLocalNewLineConvention.Visible = False
                    txtRemoteNewLineConvention.Visible = False
                    chkRemoveDir.Visible = True
                ' Upload is the only layout that shows the newline-convention fields and the
                ' secure-mode check.
                Case "SFTPupload"
                    picSecure.Visible = False
                    picSecureUpload.Visible = True
                    picIconRename.Visible = False
                    chkAutoDelete.Visible = False
                    chkKeepDirs.Visible = False
                    pageRename.Visible = False
                    pageSource.Visible = False
                    pageSourceUpload.Visible = True
                    pageDestination.Visible = False
                    pageDestinationUpload.Visible = True
                    chkCheckStableTime.Visible = False
                    lblStableTime.Visible = False
                    txtStableTime.Visible = False
                    picStableTime.Visible = False
                    chkSecureMode.Visible = True
                    lblNewline1.Visible = True
                    lblNewline2.Visible = True
                    picLocalNewLineConvention.Visible = True
                    picRemoteNewLineConvention.Visible = True
                    txtLocalNewLineConvention.Visible = True
                    txtRemoteNewLineConvention.Visible = True
                    chkRemoveDir.Visible = False
            End Select

            ' Authentication type and port get defaults that non-empty gData(3) and gData(23)
            ' replace.
            cmbAuthenticationType.Text = "PASSWORD"
            txtPort.Text = "22"
            txtHostname.Text = gData(0)
            txtUsername.Text = gData(1)
            txtPassword.Text = gData(2)
            If gData(3) <> "" Then
                ' When this text matches a list item, the combo box selects it and the
                ' SelectedIndexChanged handler below shows or hides the key-file controls.
                cmbAuthenticationType.Text = gData(3)
            End If
            txtPrivateKeyFile.Text = gData(4)
            txtPassphrase.Text = gData(5)

            ' From slot 6 on, the meaning depends on the command; for example, gData(7) is the
            ' rename target, the download search pattern, or the upload destination.
            Select Case gCommandName
                Case "SFTPrename"
                    txtRenameSource.Text = gData(6)
                    txtRenameDestination.Text = gData(7)
                Case "SFTPdownload"
                    txtRootPath.Text = gData(6)
                    If gData(7) <> "" Then
                        txtSearchPattern.Text = gData(7)
                    End If
                    txtDestinationFolder.Text = gData(8)
                    If gData(9) <> "" Then
                        ' CBool reads the '1' and '0' written by cmdOk_Click as True and False,
                        ' and also accepts True/False text.
                        chkIncludeSubdir.Checked = CBool(gData(9))
                    End If
                    If gData(10) <> "" Then
                        chkProcesAllFiles.Checked = CBool(gData(10))
                    End If
                    ' Any value other than SKIP, including an empty slot, selects Overwrite, so a
                    ' fresh download command defaults to overwriting.
                    Select Case gData(11)
                        Case "SKIP"
                            optOverwriteSkip.Checked = True
                        Case Else
                            optOverwriteOverwrite.Checked = True
                    End Select
                    If gData(12) <> "" Then
                        chkAutoDelete.Checked = CBool(gData(12))
                    End If
                    If gData(13) <> "" Then
                        chkKeepDirs.Checked = CBool(gData(13))
                    End If
                    If gData(14) <> "" Then
                        txtThrottle.Text = gData(14)
                    End If
                Case "SFTPupload"
                    txtSourceUpload.Text = gData(6)
                    txtDestinationUpload.Text = gData(7)
                    If gData(8) <> "" Then
                        chkCreateDirUpload.Checked = CBool(gData(8))
                    End If
                    txtDestinationFilename.Text = gData(9)
                    If gData(10) <> "" Then
                        txtThrottle.Text = gData(10)
                    End If
                    ' Upload reads the same slot the other way round. Only OVERWRITE selects
                    ' overwrite, any other non-empty text selects skip, and an empty slot leaves
                    ' both options as designed.
                    If gData(11) <> "" Then
                        If gData(11) = "OVERWRITE" Then
                            optRemoteExistsOverwrite.Checked = True
                        Else
                            optRemoteExistsSkip.Checked = True
                        End If
                    End If
                    If gData(12) <> "" Then
                        chkUploadIncludeSubdir.Checked = CBool(gData(12))
                    End If
                    If gData(13) <> "" Then
                        chkUploadMulti.Checked = CBool(gData(13))
                    End If
                    If gData(14) <> "" Then
                        txtUploadMask.Text = gData(14)
                    End If
                    If gData(33) <> "" Then
                        txtLocalNewLineConvention.Text = gData(33)
                    End If
                    If gData(34) <> "" Then
                        txtRemoteNewLineConvention.Text = gData(34)
                    End If
            End Select
            ' Settings from slot 16 on apply to every command; an empty slot keeps the control's
            ' current value.
            If gData(16) <> "" Then
                txtRetries.Text = gData(16)
            End If
            If gData(17) <> "" Then
                chkVerboseLogging.Checked = CBool(gData(17))
            End If
            If gData(18) <> "" Then
                cmbTransferMode.Text = gData(18)
            End If
            If gData(19) <> "" Then
                ' gData(19) packs four flags, one character each for chkV3 to chkV6, so '1010'
                ' checks V3 and V5. A string shorter than four characters makes Substring throw
                ' and ends loading.
                chkV3.Checked = CBool(gData(19).Substring(0, 1))
                chkV4.Checked = CBool(gData(19).Substring(1, 1))
                chkV5.Checked = CBool(gData(19).Substring(2, 1))
                chkV6.Checked = CBool(gData(19).Substring(3, 1))
            End If
            If gData(20) <> "" Then
                chkRename.Checked = CBool(gData(20))
            End If
            txtTempfile.Text = gData(21)
            If gData(22) <> "" Then
                chkGenerateFilename.Checked = CBool(gData(22))
            End If
            If gData(23) <> "" Then
                txtPort.Text = gData(23)
            End If
            If gData(24) <> "" Then
                chkRemoveDir.Checked = CBool(gData(24))
            End If
            If gData(25) <> "" Then
                chkAutoAdjustCiphers.Checked = CBool(gData(25))
            End If
            If gData(26) <> "" Then
                chkCheckStableTime.Checked = CBool(gData(26))
            End If
            If gData(27) <> "" Then
                txtStableTime.Text = gData(27)
            End If
            If gData(28) <> "" Then
                cmbCharSet.Text = gData(28)
            End If
            If gData(29) <> "" Then
                chkSecureMode.Checked = CBool(gData(29))
            End If
            If gData(30) <> "" Then
                txtDownloadBlocksize.Text = gData(30)
            End If
            If gData(31) <> "" Then
                txtUploadBlocksize.Text = gData(31)
            End If
            If gData(32) <> "" Then
                chkAutoAdjust.Checked = CBool(gData(32))
            End If
            If gData(35) <> "" Then
                ' Character i sets item i, so the mask '1101' checks items 0, 1 and 3 and clears
                ' item 2. Items past the end of the mask keep their SetDefaultKEX state, and a
                ' mask longer than the list throws.
                For i As Integer = 0 To gData(35).Length - 1
                    chkKEX.SetItemChecked(i, CBool(gData(35).Substring(i, 1)))
                Next
            End If
            If gData(36) <> "" Then
                ' Same per-character rule as for chkKEX, applied to the encryption list.
                For i As Integer = 0 To gData(36).Length - 1
                    chkEnc.SetItemChecked(i, CBool(gData(36).Substring(i, 1)))
                Next
            End If
            If gData(37) <> "" Then
                For i As Integer = 0 To gData(37).Length - 1
                    chkMAC.SetItemChecked(i, CBool(gData(37).Substring(i, 1)))
                Next
            End If
            If gData(38) <> "" Then
                For i As Integer = 0 To gData(38).Length - 1
                    chkPK.SetItemChecked(i, CBool(gData(38).Substring(i, 1)))
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Load", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Checks the required fields, then writes every setting back into gData and sets DialogResult
    ''' to OK. Checking stops at the first empty required field: it switches navMain to that field's
    ''' page, marks the field with ErrorProvider1 and returns before gData is changed or
    ''' DialogResult is set.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click

        If txtHostname.Text = "" Then
            navMain.SelectedPage = pageFTPserver
            ErrorProvider1.SetError(txtHostname, "Hostname not configured!")
            Exit Sub
        Else
            ' Clearing the error text removes a mark left by an earlier failed attempt.
            ErrorProvider1.SetError(txtHostname, "")
        End If


        ' Rename needs both names. Download needs the pattern and the destination folder but not
        ' the root path. Upload needs only the source, so its destination may be empty.
        Select Case gCommandName
            Case "SFTPrename"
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
            Case "SFTPdownload"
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
            Case "SFTPupload"
                If txtSourceUpload.Text = "" Then
                    navMain.SelectedPage = pageSourceUpload
                    ErrorProvider1.SetError(txtSourceUpload, "File to upload not configured!")
                    Exit Sub
                Else
                    ErrorProvider1.SetError(txtSourceUpload, "")
                End If
        End Select

        ' ReDim without Preserve discards all old values and leaves 39 empty slots, 0 to 38. Slots
        ' the current command does not write, such as 8 to 14 for rename or 33 and 34 for
        ' download, stay Nothing.
        ReDim gData(38)
        gData(0) = txtHostname.Text
        gData(1) = txtUsername.Text
        ' The stored password is the typed text followed by the literal marker _$PW$_; the
        ' passphrase in gData(5) gets the same suffix.
        gData(2) = txtPassword.Text & "_$PW$_"
        gData(3) = cmbAuthenticationType.Text
        gData(4) = txtPrivateKeyFile.Text
        gData(5) = txtPassphrase.Text & "_$PW$_"
        Select Case gCommandName
            Case "SFTPrename"
                gData(6) = txtRenameSource.Text
                gData(7) = txtRenameDestination.Text
            Case "SFTPdownload"
                gData(6) = txtRootPath.Text
                gData(7) = txtSearchPattern.Text
                gData(8) = txtDestinationFolder.Text
                ' Flags are saved as '1' or '0', which CBool in Load turns back into True or
                ' False.
                If chkIncludeSubdir.Checked = True Then
                    gData(9) = "1"
                Else
                    gData(9) = "0"
                End If
                If chkProcesAllFiles.Checked = True Then
                    gData(10) = "1"
                Else
                    gData(10) = "0"
                End If
                If optOverwriteSkip.Checked = True Then
                    gData(11) = "SKIP"
                Else
                    gData(11) = "OVERWRITE"
                End If
                If chkAutoDelete.Checked = True Then
                    gData(12) = "1"
                Else
                    gData(12) = "0"
                End If
                If chkKeepDirs.Checked = True Then
                    gData(13) = "1"
                Else
                    gData(13) = "0"
                End If
                gData(14) = txtThrottle.Text
            Case "SFTPupload"
                gData(6) = txtSourceUpload.Text
                gData(7) = txtDestinationUpload.Text
                If chkCreateDirUpload.Checked = True Then
                    gData(8) = "1"
                Else
                    gData(8) = "0"
                End If
                gData(9) = txtDestinationFilename.Text
                gData(10) = txtThrottle.Text
                ' Written as SKIP or OVERWRITE, the two values the upload branch of Load tells
                ' apart.
                If optRemoteExistsSkip.Checked = True Then
                    gData(11) = "SKIP"
                Else
                    gData(11) = "OVERWRITE"
                End If
                If chkUploadIncludeSubdir.Checked = True Then
                    gData(12) = "1"
                Else
                    gData(12) = "0"
                End If
                If chkUploadMulti.Checked = True Then
                    gData(13) = "1"
                Else
                    gData(13) = "0"
                End If
                gData(14) = txtUploadMask.Text
                gData(33) = txtLocalNewLineConvention.Text
                gData(34) = txtRemoteNewLineConvention.Text
        End Select
        gData(16) = txtRetries.Text
        If chkVerboseLogging.Checked = True Then
            gData(17) = "1"
        Else
            gData(17) = "0"
        End If
        gData(18) = cmbTransferMode.Text
        ' Builds the four-character version mask in chkV3 to chkV6 order, the layout Load reads
        ' with Substring; V3 and V5 checked gives '1010'.
        If chkV3.Checked = True Then
            gData(19) = "1"
        Else
            gData(19) = "0"
        End If
        If chkV4.Checked = True Then
            gData(19) &= "1"
        Else
            gData(19) &= "0"
        End If
        If chkV5.Checked = True Then
            gData(19) &= "1"
        Else
            gData(19) &= "0"
        End If
        If chkV6.Checked = True Then
            gData(19) &= "1"
        Else
            gData(19) &= "0"
        End If
        ' After the ReDim, gData(20) is Nothing, and appending to Nothing yields just '1' or '0'.
        ' So &= here gives the same result as plain assignment, and the same holds for slots 22,
        ' 24, 25, 26 and 29.
        If chkRename.Checked = True Then
            gData(20) &= "1"
        Else
            gData(20) &= "0"
        End If
        gData(21) = txtTempfile.Text
        If chkGenerateFilename.Checked = True Then
            gData(22) &= "1"
        Else
            gData(22) &= "0"
        End If
        gData(23) = txtPort.Text
        If chkRemoveDir.Checked = True Then
            gData(24) &= "1"
        Else
            gData(24) &= "0"
        End If
        If chkAutoAdjustCiphers.Checked = True Then
            gData(25) &= "1"
        Else
            gData(25) &= "0"
        End If
        If chkCheckStableTime.Checked = True Then
            gData(26) &= "1"
        Else
            gData(26) &= "0"
        End If
        gData(27) = txtStableTime.Text

        gData(28) = cmbCharSet.Text
        If chkSecureMode.Checked = True Then
            gData(29) &= "1"
        Else
            gData(29) &= "0"
        End If
        gData(30) = txtDownloadBlocksize.Text
        gData(31) = txtUploadBlocksize.Text
        If chkAutoAdjust.Checked = True Then
            gData(32) = "1"
        Else
            gData(32) = "0"
        End If

        ' Each mask starts empty and grows by one character per list item, so its length equals
        ' the item count. On the next load the stored mask is kept only if that count is 23 here,
        ' or 36, 18 and 21 for the other three lists.
        gData(35) = ""
        For i As Integer = 0 To chkKEX.Items.Count - 1
            If chkKEX.GetItemChecked(i) = True Then
                gData(35) &= "1"
            Else
                gData(35) &= "0"
            End If
        Next
        gData(36) = ""
        For i As Integer = 0 To chkEnc.Items.Count - 1
            If chkEnc.GetItemChecked(i) = True Then
                gData(36) &= "1"
            Else
                gData(36) &= "0"
            End If
        Next
        gData(37) = ""
        For i As Integer = 0 To chkMAC.Items.Count - 1
            If chkMAC.GetItemChecked(i) = True Then
                gData(37) &= "1"
            Else
                gData(37) &= "0"
            End If
        Next
        gData(38) = ""
        For i As Integer = 0 To chkPK.Items.Count - 1
            If chkPK.GetItemChecked(i) = True Then
                gData(38) &= "1"
            Else
                gData(38) &= "0"
            End If
        Next
        ' Setting DialogResult closes the form when it is shown modally, with gData already
        ' holding the new values.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' gData keeps what Load left in it, which includes any default masks Load wrote into slots 35
    ''' to 38.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Shows the key file, passphrase and key-pair generation controls only when the exact text
    ''' PUBLICKEY is selected; any other type, PASSWORD included, hides them. It runs only on a
    ''' selection change, so text that matches no list item leaves the controls as they are.
    ''' </summary>
    Private Sub cmbAuthenticationType_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbAuthenticationType.SelectedIndexChanged
        Dim bIsVisible As Boolean = False
        If cmbAuthenticationType.Text = "PUBLICKEY" Then
            bIsVisible = True
        End If
        cmdGenerateKeypair.Visible = bIsVisible
        picPrivateKeyFile.Visible = bIsVisible
        txtPrivateKeyFile.Visible = bIsVisible
        cmdBrowsePrivateKeyFile.Visible = bIsVisible
        lblP1.Visible = bIsVisible
        picPassphrase.Visible = bIsVisible
        txtPassphrase.Visible = bIsVisible
        lblP2.Visible = bIsVisible
    End Sub

End Class
