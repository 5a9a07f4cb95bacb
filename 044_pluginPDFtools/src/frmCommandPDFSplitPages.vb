''' <summary>
''' Dialog for a command's settings: a source PDF path, an output path and a page count, passed in
''' and out through the shared gData array. On load the three text boxes are filled from gData
''' elements 0, 1 and 2. OK writes them back in the same order, and the caller learns the outcome
''' from DialogResult. Cancel leaves gData as it was. The browse buttons seed file dialogs from the
''' current text, and the picture boxes focus their text box before opening a shared popup menu.
''' </summary>
Friend Class frmCommandPDFSplitPages
    Private Sub frmCommandPDFSplitPages_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtSourcefile.Text = gData(0)
        txtOutput.Text = gData(1)
        ' An empty stored page count leaves txtNumPages with its existing text.
        If gData(2) <> "" Then txtNumPages.Text = gData(2)
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        ' The checks run in order and stop at the first empty field, so gData is left unchanged
        ' and the dialog stays open. The output path may be empty.
        If txtSourcefile.Text = "" Then
            ErrorProvider1.SetError(txtSourcefile, "Source file not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtSourcefile, "")
        End If
        If txtNumPages.Text = "" Then
            ErrorProvider1.SetError(txtNumPages, "Number of pages not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtNumPages, "")
        End If

        ' ReDim without Preserve makes a fresh array of three elements (indices 0 to 2) and drops
        ' any extra elements the caller passed.
        ReDim gData(2)
        gData(0) = txtSourcefile.Text
        gData(1) = txtOutput.Text
        ' The page count is stored as typed, so "5" stays the string "5".
        gData(2) = txtNumPages.Text

        Me.DialogResult = DialogResult.OK

    End Sub

    Private Sub cmdBrowseSource_Click(sender As Object, e As EventArgs) Handles cmdBrowseSource.Click
        With OpenFileDialog1
            .Filter = "PDF files|*.pdf|All files|*.*"
            ' The invalid-character check keeps GetDirectoryName from being given a malformed
            ' path. Empty text keeps the dialog's default folder.
            If txtSourcefile.Text <> "" And txtSourcefile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtSourcefile.Text)
                .FileName = IO.Path.GetFileName(txtSourcefile.Text)
            Else
                .FileName = ""
            End If
            If .ShowDialog = DialogResult.OK Then
                txtSourcefile.Text = .FileName
            End If
        End With
    End Sub

    Private Sub cmdBrowseOutput_Click(sender As Object, e As EventArgs) Handles cmdBrowseOutput.Click
        With SaveFileDialog1
            .Filter = "PDF files|*.pdf|All files|*.*"
            If txtOutput.Text <> "" And txtOutput.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtOutput.Text)
                .FileName = IO.Path.GetFileName(txtOutput.Text)
            Else
                .FileName = ""
            End If
            ' The typed path is replaced only when the user confirms the save dialog.
            If .ShowDialog = DialogResult.OK Then
                txtOutput.Text = .FileName
            End If
        End With
    End Sub

    Private Sub picNumPages_MouseDown(sender As Object, e As MouseEventArgs) Handles picNumPages.MouseDown
        txtNumPages.Focus()
        ' The menu opens at the click point, relative to the clicked picture box.
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

    Private Sub picOutput_MouseDown(sender As Object, e As MouseEventArgs) Handles picOutput.MouseDown
        txtOutput.Focus()
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

    Private Sub picSource_MouseDown(sender As Object, e As MouseEventArgs) Handles picSource.MouseDown
        txtSourcefile.Focus()
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub


End Class
