' Edits the settings of a mail-receiving command, kept in the shared string array gData. Load
' copies gData slots 0 to 9 and 11 to 14 into the controls, and keeps a control's designer default
' when an optional slot is empty. OK validates the fields, rebuilds gData at the same fixed
' indices and closes the dialog, so the caller reads the result from gData. Checkboxes are stored
' as "1" or "0" and read back with CBool. Each icon beside a field focuses that field and opens a
' shared popup menu.
Imports ComponentFactory.Krypton.Toolkit

Friend Class frmCommandPOPreceiveMail
    Inherits Form

    Private Sub frmCommandPOPreceiveMail_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' gData must hold at least 15 elements before the form loads, otherwise reading index 14
        ' throws.
        txtPOPserver.Text = gData(0)
        If (gData(1) <> "") Then txtTimeout.Text = gData(1)
        txtUsername.Text = gData(2)
        txtPassword.Text = gData(3)
        If (gData(4) <> "") Then txtMessageFilename.Text = gData(4)
        txtDirectory.Text = gData(5)
        ' CBool turns "1" into True and "0" into False, and throws on text it cannot convert.
        If (gData(6) <> "") Then chkSave2File.Checked = CBool(gData(6))
        If (gData(7) <> "") Then chkCreateSubdir.Checked = CBool(gData(7))
        If (gData(8) <> "") Then chkSaveAttachments.Checked = CBool(gData(8))
        If (gData(9) <> "") Then chkAutoDelete.Checked = CBool(gData(9))
        If (gData(11) <> "") Then txtFilterFrom.Text = gData(11)
        If (gData(12) <> "") Then txtFilterSubject.Text = gData(12)
        ' Setting chkHTML raises CheckedChanged when the value changes, which sets whether the
        ' header option is visible.
        If (gData(13) <> "") Then chkHTML.Checked = CBool(gData(13))
        If (gData(14) <> "") Then chkIncludeHeader.Checked = CBool(gData(14))

    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        ' Each check exits on the first empty field, so only one error mark shows at a time, and a
        ' field that passes clears any earlier mark.
        If (txtPOPserver.Text = "") Then ErrorProvider1.SetError(txtPOPserver, "POP3 server not configured!") : Exit Sub Else ErrorProvider1.SetError(txtPOPserver, "")
        If (txtUsername.Text = "") Then ErrorProvider1.SetError(txtUsername, "Username not configured!") : Exit Sub Else ErrorProvider1.SetError(txtUsername, "")
        If (txtPassword.Text = "") Then ErrorProvider1.SetError(txtPassword, "Password not configured!") : Exit Sub Else ErrorProvider1.SetError(txtPassword, "")
        If (txtDirectory.Text = "") Then ErrorProvider1.SetError(txtDirectory, "Output directory not configured!") : Exit Sub Else ErrorProvider1.SetError(txtDirectory, "")

        ' The timeout and message filename are not checked, but at least one of the two filters
        ' must be filled in.
        If (txtFilterFrom.Text = "") And (txtFilterSubject.Text = "") Then MessageBox.Show("You must configure at least one of the filters!", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Exit Sub

        ' ReDim without Preserve clears the old contents, and slot 10 is not written here, so it
        ' ends up Nothing.
        ReDim gData(14)
        gData(0) = txtPOPserver.Text
        gData(1) = txtTimeout.Text
        gData(2) = txtUsername.Text
        ' The password is stored with the literal suffix "_$PW$_" appended, while Load copies slot
        ' 3 into the box as it is.
        gData(3) = txtPassword.Text & "_$PW$_"
        gData(4) = txtMessageFilename.Text
        gData(5) = txtDirectory.Text
        If (chkSave2File.Checked = True) Then gData(6) = "1" Else gData(6) = "0"
        If (chkCreateSubdir.Checked = True) Then gData(7) = "1" Else gData(7) = "0"
        If (chkSaveAttachments.Checked = True) Then gData(8) = "1" Else gData(8) = "0"
        If (chkAutoDelete.Checked = True) Then gData(9) = "1" Else gData(9) = "0"
        gData(11) = txtFilterFrom.Text
        gData(12) = txtFilterSubject.Text
        If (chkHTML.Checked = True) Then gData(13) = "1" Else gData(13) = "0"
        If (chkIncludeHeader.Checked = True) Then gData(14) = "1" Else gData(14) = "0"
        ' Setting DialogResult closes the modal form and returns OK to the caller.
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub cmdBrowseDir_Click(sender As Object, e As EventArgs) Handles cmdBrowseDir.Click

        With FolderBrowserDialog1
            ' The path goes to GetDirectoryName only if it has no invalid path characters. The
            ' browser then opens at the parent folder, so "C:\Mail\Out" opens at "C:\Mail".
            If (txtDirectory.Text <> "") And (txtDirectory.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0) Then
                .SelectedPath = IO.Path.GetDirectoryName(txtDirectory.Text)
            Else
                .SelectedPath = ""
            End If
            If (.ShowDialog() = Windows.Forms.DialogResult.OK) Then txtDirectory.Text = .SelectedPath
        End With

    End Sub

    Private Sub picDirectory_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picDirectory.MouseDown

        ' The text box gets focus before the shared popup menu is shown at the click point.
        txtDirectory.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picMessageFilename_MouseDown(sender As Object, e As MouseEventArgs) Handles picMessageFilename.MouseDown

        txtMessageFilename.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picPassword_MouseDown(sender As Object, e As MouseEventArgs) Handles picPassword.MouseDown

        txtPassword.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picPOPserver_MouseDown(sender As Object, e As MouseEventArgs) Handles picPOPserver.MouseDown

        txtPOPserver.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picSenderName_MouseDown(sender As Object, e As MouseEventArgs) Handles picFrom.MouseDown

        txtFilterFrom.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picSubject_MouseDown(sender As Object, e As MouseEventArgs) Handles picSubject.MouseDown

        txtFilterSubject.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picTimeout_MouseDown(sender As Object, e As MouseEventArgs) Handles picTimeout.MouseDown

        txtTimeout.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picUsername_MouseDown(sender As Object, e As MouseEventArgs) Handles picUsername.MouseDown

        txtUsername.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub chkHTML_CheckedChanged(sender As Object, e As EventArgs) Handles chkHTML.CheckedChanged

        ' The header option shows only while the HTML option is checked.
        chkIncludeHeader.Visible = chkHTML.Checked

    End Sub

End Class
