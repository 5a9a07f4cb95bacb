''' <summary>
''' Edits the settings of a directory-move command held in the shared gData array, with the source
''' path at index 0, the destination at 1, and the overwrite and move-contents flags at 2 and 3.
''' Load copies gData into the controls. OK checks both paths, rebuilds gData from the controls and
''' closes the dialog with OK. The browse buttons and path icons help fill the two text boxes.
''' </summary>
Friend Class frmCommandMoveDirectory

    Private Sub frmCommandMoveDirectory_Load(sender As Object, e As EventArgs) Handles Me.Load
        txtSourcefile.Text = gData(0)
        txtDestinationfile.Text = gData(1)
        ' Empty flag strings are skipped, so the check boxes keep their designer defaults; "1" or
        ' "0" convert to True or False.
        If gData(2) <> "" Then chkOverwrite.Checked = gData(2)
        If gData(3) <> "" Then chkMoveContents.Checked = gData(3)
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        ' The checks stop at the first empty path, so the destination is not checked until the
        ' source is filled.
        If txtSourcefile.Text = "" Then
            ErrorProvider1.SetError(txtSourcefile, "Source directory not configured!")
            Exit Sub
        Else ErrorProvider1.SetError(txtSourcefile, "")
        End If
        If txtDestinationfile.Text = "" Then
            ErrorProvider1.SetError(txtDestinationfile, "Destination directory not configured!")
            Exit Sub
        Else ErrorProvider1.SetError(txtDestinationfile, "")
        End If

        ' ReDim without Preserve discards the old entries and leaves exactly four, so gData is
        ' replaced only after both paths pass the checks.
        ReDim gData(3)

        gData(0) = txtSourcefile.Text
        gData(1) = txtDestinationfile.Text
        If chkOverwrite.Checked Then gData(2) = "1" Else gData(2) = "0"
        If chkMoveContents.Checked Then gData(3) = "1" Else gData(3) = "0"

        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub cmdBrowseSource_Click(sender As Object, e As EventArgs) Handles cmdBrowseSource.Click
        ' Displays a dialog window, so that the user can select a folder.
        With Me.FolderBrowserDialog1

            ' Show the FolderBrowserDialog.

            If txtSourcefile.Text <> "" And txtSourcefile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then .SelectedPath = IO.Path.GetDirectoryName(txtSourcefile.Text) Else .SelectedPath = ""
            ' The dialog starts at the parent of the typed path, so C:\Data\Logs opens at C:\Data;
            ' Cancel leaves the text unchanged.
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.txtSourcefile.Text = .SelectedPath
            End If
        End With
    End Sub
    Private Sub cmdBrowseDestination_Click(sender As Object, e As EventArgs) Handles cmdBrowseDestination.Click
        ' Displays a dialog window, so that the user can select a folder.
        With Me.FolderBrowserDialog1

            ' Show the FolderBrowserDialog.

            If txtDestinationfile.Text <> "" And txtDestinationfile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then .SelectedPath = IO.Path.GetDirectoryName(txtDestinationfile.Text) Else .SelectedPath = ""
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.txtDestinationfile.Text = .SelectedPath
            End If
        End With
    End Sub
    Private Sub picSource_MouseDown(sender As Object, e As MouseEventArgs) Handles picSource.MouseDown
        txtSourcefile.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub
    Private Sub picDestination_MouseDown(sender As Object, e As MouseEventArgs) Handles picDestination.MouseDown
        txtDestinationfile.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub
End Class
