''' <summary>
''' A dialog that edits one directory setting held in the shared array gData. Load copies gData(0)
''' into the text box. OK rejects empty text, then rebuilds gData and stores the chosen directory at
''' index 0. Browse and the text box both feed the same field.
''' </summary>
Friend Class frmCommandCreateDirectory

    Private Sub frmCommandCreateDirectory_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'at Load , load the initial configuration 
        txtDirectory.Text = gData(0)
    End Sub
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        ' When the text is empty, the error is shown and DialogResult stays unset, so the form
        ' remains open.
        If txtDirectory.Text = "" Then
            ErrorProvider1.SetError(txtDirectory, "Directory not configured!")
            Exit Sub
        End If
        ErrorProvider1.SetError(txtDirectory, "")

        ' ReDim without Preserve discards earlier entries and leaves two slots, with index 1 set
        ' to Nothing.
        ReDim gData(1)
        gData(0) = txtDirectory.Text

        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        'activate cancel and close form
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
    Private Sub cmdBrowseDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseDir.Click
        With FolderBrowserDialog
            ' Browsing starts at the parent of the typed path, so "C:\a\b" opens at "C:\a"; empty
            ' or invalid text starts blank.
            If txtDirectory.Text <> "" And txtDirectory.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then .SelectedPath = IO.Path.GetDirectoryName(txtDirectory.Text) Else .SelectedPath = ""
            If .ShowDialog() = DialogResult.OK Then
                txtDirectory.Text = .SelectedPath
            End If
        End With
    End Sub
    Private Sub picSource_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSource.MouseDown
        txtDirectory.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub frmCommandCreateDirectory_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        txtDirectory.Focus()
    End Sub
End Class
