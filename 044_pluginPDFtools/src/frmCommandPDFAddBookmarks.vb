''' <summary>
''' Edits the shared gData parameter array, which must hold at least four entries on load: slots 0
''' to 3 fill the source path, output path, bookmark title and bookmark text boxes. Pressing OK
''' checks that both paths are non-empty, rebuilds gData from the four boxes and sets
''' DialogResult.OK; title and text may stay empty. Browse buttons fill the path boxes through file
''' dialogs, and clicks on the picture boxes focus a field before showing the shared popup menu.
''' </summary>
Friend Class frmCommandPDFAddBookmarks

    Private Sub frmCommandPDFAddBookmarks_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtSourcefile.Text = gData(0)
        txtOutput.Text = gData(1)

        ' Empty title or text slots leave the boxes' existing contents untouched rather than
        ' clearing them.
        If (gData(2) <> "") Then txtTitle.Text = gData(2) 'Apply paramater for bookmark title

        If (gData(3) <> "") Then txtBookmarkText.Text = gData(3) 'Apply paramater for bookmark text
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        If (txtSourcefile.Text = "") Then
            ErrorProvider1.SetError(txtSourcefile, "Source file not configured!")
            Exit Sub
        Else
            ' Clearing the message removes an error icon left by an earlier failed attempt.
            ErrorProvider1.SetError(txtSourcefile, "")
        End If

        If (txtOutput.Text = "") Then
            ErrorProvider1.SetError(txtOutput, "Output file not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtOutput, "")
        End If

        ' ReDim without Preserve creates a fresh four-element array (indices 0 to 3), discarding
        ' whatever the caller passed in.
        ReDim gData(3)

        gData(0) = txtSourcefile.Text

        gData(1) = txtOutput.Text

        gData(2) = txtTitle.Text

        gData(3) = txtBookmarkText.Text

        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub picSource_MouseDown(sender As Object, e As MouseEventArgs) Handles picSource.MouseDown
        txtSourcefile.Focus()

        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picOutput_MouseDown(sender As Object, e As MouseEventArgs) Handles picOutput.MouseDown
        txtOutput.Focus()

        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub cmdBrowseSource_Click(sender As Object, e As EventArgs) Handles cmdBrowseSource.Click
        With OpenFileDialog1
            .Filter = "PDF files|*.pdf|All files|*.*"

            ' Text holding invalid path characters would make GetDirectoryName throw, so it falls
            ' back to an empty name; for example "C:\docs\a.pdf" opens in "C:\docs" with "a.pdf"
            ' preselected.
            If (txtSourcefile.Text <> "") And (txtSourcefile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0) Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtSourcefile.Text)
                .FileName = IO.Path.GetFileName(txtSourcefile.Text)
            Else
                .FileName = ""
            End If

            If (.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                txtSourcefile.Text = .FileName
            End If
        End With
    End Sub

    Private Sub cmdBrowseOutput_Click(sender As Object, e As EventArgs) Handles cmdBrowseOutput.Click
        With SaveFileDialog1
            .Filter = "PDF files|*.pdf|All files|*.*"

            ' Same guard as the source dialog, applied to the output path.
            If (txtOutput.Text <> "") And (txtOutput.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0) Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtOutput.Text)
                .FileName = IO.Path.GetFileName(txtOutput.Text)
            Else
                .FileName = ""
            End If

            If (.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                txtOutput.Text = .FileName
            End If
        End With
    End Sub

    Private Sub picBookmarkText_MouseDown(sender As Object, e As MouseEventArgs) Handles picBookmarkText.MouseDown
        txtBookmarkText.Focus()

        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

End Class
