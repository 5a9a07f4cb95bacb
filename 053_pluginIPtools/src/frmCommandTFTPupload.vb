''' <summary>
''' Edits the four fields of a TFTP upload command, exchanged with the caller through the shared
''' gData array: server, timeout, local file and remote file at indexes 0 to 3. Load fills the text
''' boxes from gData. OK writes them back only when every field is non-empty, then closes with OK.
''' Cancel closes without touching gData. Each picture box gives its text box focus before showing
''' the popup menu from ContextPopupMenu.
''' </summary>
Friend Class frmCommandTFTPupload

    Private Sub frmCommandTFTPupload_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' gData needs at least four elements here, or the indexing throws.
        txtTFTPserver.Text = gData(0)
        ' An empty stored timeout leaves the box's existing text in place.
        If gData(1) <> "" Then txtTimeout.Text = gData(1)
        txtLocalFile.Text = gData(2)
        txtRemoteFile.Text = gData(3)
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        ' Checks run in the order server, timeout, remote, local and stop at the first empty
        ' field, so at most one error shows; fields that passed have their errors cleared.
        If txtTFTPserver.Text = "" Then
            ErrorProvider1.SetError(txtTFTPserver, "TFTP server not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtTFTPserver, "")
        End If

        If txtTimeout.Text = "" Then
            ErrorProvider1.SetError(txtTimeout, "Timeout not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtTimeout, "")
        End If

        If txtRemoteFile.Text = "" Then
            ErrorProvider1.SetError(txtRemoteFile, "Remote file not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtRemoteFile, "")
        End If

        If txtLocalFile.Text = "" Then
            ErrorProvider1.SetError(txtLocalFile, "Local file not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtLocalFile, "")
        End If

        ' ReDim without Preserve replaces gData with a new four-element array, dropping any extra
        ' elements the caller stored.
        ReDim gData(3)
        gData(0) = txtTFTPserver.Text
        gData(1) = txtTimeout.Text
        gData(2) = txtLocalFile.Text
        gData(3) = txtRemoteFile.Text
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub picLocalFile_MouseDown(sender As Object, e As MouseEventArgs) Handles picLocalFile.MouseDown
        txtLocalFile.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picRemoteFile_MouseDown(sender As Object, e As MouseEventArgs) Handles picRemoteFile.MouseDown
        txtRemoteFile.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picTFTPserver_MouseDown(sender As Object, e As MouseEventArgs) Handles picTFTPserver.MouseDown
        txtTFTPserver.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picTimeout_MouseDown(sender As Object, e As MouseEventArgs) Handles picTimeout.MouseDown
        txtTimeout.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub
End Class
