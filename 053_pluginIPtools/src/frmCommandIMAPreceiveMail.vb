''' <summary>
''' Edits the settings of an IMAP mail-receive command that are held in the shared string array
''' gData, slots 0 to 16. Load copies each slot into its control, and OK validates the form and
''' writes every slot back, so both handlers must use the same slot order. Check boxes are stored as
''' "1" or "0". The small picture boxes focus their paired field before showing the shared context
''' popup menu. The folder button logs in live with the current, unsaved field values to fill the
''' mailbox list.
''' </summary>
Friend Class frmCommandIMAPreceiveMail

    ''' <summary>
    ''' Empty slots are skipped so the designer defaults stay in place. Non-empty check box slots
    ''' such as "1" or "0" go through VB's string-to-Boolean conversion, where "1" gives True.
    ''' </summary>
    Private Sub frmCommandImapReceiveMail_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        txtIMAPserver.Text = gData(0)
        txtUsername.Text = gData(1)
        txtPassword.Text = gData(2)
        cmbMailbox.Text = gData(3)
        If Not gData(4) = "" Then txtMessageBodyFilename.Text = gData(4)
        txtDirectory.Text = gData(5)
        If Not gData(6) = "" Then chkSave2File.Checked = gData(6)
        If Not gData(7) = "" Then chkFetchUnreadOnly.Checked = gData(7)
        If Not gData(8) = "" Then chkCreateSubdir.Checked = gData(8)
        If Not gData(9) = "" Then chkSaveAttachments.Checked = gData(9)
        If Not gData(10) = "" Then chkAutoDelete.Checked = gData(10)
        If Not gData(11) = "" Then txtTimeout.Text = gData(11)
        txtFilterSenderName.Text = gData(12)
        If Not gData(13) = "" Then txtFilterSubject.Text = gData(13)
        ' Unlike the other check boxes, this one compares with "1" exactly, so an empty slot
        ' leaves it unchecked.
        If gData(14) = "1" Then chkMarkAsRead.Checked = True Else chkMarkAsRead.Checked = False
        ' Setting chkHTML here raises CheckedChanged only when the value actually changes, and
        ' that handler decides whether chkIncludeHeader is shown.
        If Not gData(15) = "" Then chkHTML.Checked = gData(15)
        If Not gData(16) = "" Then chkIncludeHeader.Checked = gData(16)
    End Sub

    Private Sub cmdOk_Click(sender As System.Object, e As System.EventArgs) Handles cmdOk.Click
        ' Each check stops at the first failure and leaves gData untouched. The server is checked
        ' first, then the mailbox, then the filters.
        If txtIMAPserver.Text = "" Then
            ErrorProvider1.SetError(txtIMAPserver, "IMAP server not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtIMAPserver, "")
        End If

        If cmbMailbox.Text = "" Then
            ErrorProvider1.SetError(cmbMailbox, "Mailbox not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(cmbMailbox, "")
        End If

        ' The command is accepted only if at least one of the sender name or subject filters is
        ' non-empty.
        If txtFilterSenderName.Text = "" And txtFilterSubject.Text = "" Then
            MessageBox.Show("You must configure at least one of the filters!", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' ReDim with no Preserve discards the old contents and gives exactly 17 slots, 0 to 16,
        ' before every slot is filled again.
        ReDim gData(16)
        gData(0) = txtIMAPserver.Text
        gData(1) = txtUsername.Text
        ' The marker is appended on save only. Load copies slot 2 into the password box unchanged.
        gData(2) = txtPassword.Text & "_$PW$_"
        gData(3) = cmbMailbox.Text
        gData(4) = txtMessageBodyFilename.Text
        gData(5) = txtDirectory.Text
        If chkSave2File.Checked = True Then gData(6) = "1" Else gData(6) = "0"
        If chkFetchUnreadOnly.Checked = True Then gData(7) = "1" Else gData(7) = "0"
        If chkCreateSubdir.Checked = True Then gData(8) = "1" Else gData(8) = "0"
        If chkSaveAttachments.Checked = True Then gData(9) = "1" Else gData(9) = "0"
        If chkAutoDelete.Checked = True Then gData(10) = "1" Else gData(10) = "0"
        gData(11) = txtTimeout.Text
        gData(12) = txtFilterSenderName.Text
        gData(13) = txtFilterSubject.Text
        If chkMarkAsRead.Checked = True Then gData(14) = "1" Else gData(14) = "0"
        If chkHTML.Checked = True Then gData(15) = "1" Else gData(15) = "0"
        If chkIncludeHeader.Checked = True Then gData(16) = "1" Else gData(16) = "0"

        ' Setting DialogResult closes the form when it is shown modally, and the caller sees OK.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub picIMAPserver_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles picIMAPserver.MouseDown
        txtIMAPserver.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' The selection is saved and restored around Focus, so focusing the combo box does not change
    ''' its selected text before the popup opens.
    ''' </summary>
    Private Sub picMailbox_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles picMailbox.MouseDown
        With cmbMailbox
            Dim pos As Integer = .SelectionStart
            Dim sel As Integer = .SelectionLength
            .Focus()
            .SelectionStart = pos
            .SelectionLength = sel
        End With
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' Focusing the paired field first makes it the active control while the popup menu is open.
    ''' </summary>
    Private Sub picPassword_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles picPassword.MouseDown
        txtPassword.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picSenderName_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles picSenderName.MouseDown
        txtFilterSenderName.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picSubject_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles picSubject.MouseDown
        txtFilterSubject.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picUsername_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles picUsername.MouseDown
        txtUsername.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picMessageFilename_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles picMessageFilename.MouseDown
        txtMessageBodyFilename.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub


    Private Sub picDirectory_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles picDirectory.MouseDown
        txtDirectory.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub cmdBrowseDir_Click(sender As System.Object, e As System.EventArgs) Handles cmdBrowseDir.Click
        With FolderBrowserDialog1
            ' Invalid path characters are screened out because GetDirectoryName throws on them.
            ' The browser then starts at the parent folder, so "C:\a\b" opens at "C:\a".
            If txtDirectory.Text <> "" And txtDirectory.Text.IndexOfAny(System.IO.Path.GetInvalidPathChars()) < 0 Then
                .SelectedPath = System.IO.Path.GetDirectoryName(txtDirectory.Text)
            Else
                .SelectedPath = ""
            End If
            If .ShowDialog = DialogResult.OK Then
                txtDirectory.Text = .SelectedPath
            End If
        End With
    End Sub

    Private Sub picTimeout_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles picTimeout.MouseDown
        txtTimeout.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub cmdSelectMailbox_Click(sender As System.Object, e As System.EventArgs) Handles cmdSelectMailbox.Click
        ' The license key is set before the Imap object is created. Using disposes the connection
        ' even if Connect or Login throws.
        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Try
            ' The list is cleared first, so after a failure it can be empty or partly filled. Any
            ' exception is shown as a message, and the Finally block always restores the cursor.
            cmbMailbox.Items.Clear()
            MailBee.Global.LicenseKey = ReadSerial("MailBee")
            Using imap As New MailBee.ImapMail.Imap
                With imap
                    .Connect(txtIMAPserver.Text)
                    .Login(txtUsername.Text, txtPassword.Text, MailBee.AuthenticationMethods.Auto)
                    For Each folder As MailBee.ImapMail.Folder In .DownloadFolders(False)
                        cmbMailbox.Items.Add(folder.Name)
                    Next
                    .Disconnect()
                End With
            End Using
            ' The first folder returned is selected. Zero folders leaves the mailbox text
            ' unchanged and only the count message is shown.
            If cmbMailbox.Items.Count > 0 Then cmbMailbox.Text = cmbMailbox.Items.Item(0).ToString
            MessageBox.Show(cmbMailbox.Items.Count.ToString & " folder(s) retrieved", "Retrieve Folders", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Retrieve Folders", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Windows.Forms.Cursor.Current = Cursors.Default
        End Try
    End Sub


    Private Sub chkHTML_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkHTML.CheckedChanged
        ' The header option is shown only while HTML is checked, but its stored value is still
        ' written on OK.
        chkIncludeHeader.Visible = chkHTML.Checked
    End Sub
End Class
