''' <summary>
''' Edits three values shared with the caller through gData: on load the boxes take the source path,
''' output path and page number from gData(0) to gData(2). OK checks that every box is non-empty,
''' rewrites gData from the boxes and returns DialogResult OK so the caller can read them back.
''' Cancel returns without touching gData. Browse buttons open file dialogs seeded from the current
''' text, and each icon focuses its box before opening a shared popup menu.
''' </summary>
Friend Class frmCommandPDFExtractPages

    Private Sub frmCommandPDFExtractPage_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        txtSourcefile.Text = gData(0)
        txtOutput.Text = gData(1)
        ' An empty stored page number keeps whatever text the box already holds.
        If gData(2) <> "" Then
            txtPageNumber.Text = gData(2)
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        'Check information from the user
        'Check sourcefile
        If txtSourcefile.Text = "" Then
            ' Checks stop at the first empty box, so later boxes show no error until this one is
            ' filled.
            ErrorProvider1.SetError(txtSourcefile, "Source file not configured!")
            Exit Sub
        End If
        ' Clears an error icon left by an earlier failed OK.
        ErrorProvider1.SetError(txtSourcefile, "")

        'Check output file
        If txtOutput.Text = "" Then
            ErrorProvider1.SetError(txtOutput, "Output file not configured!")
            Exit Sub
        End If
        ErrorProvider1.SetError(txtOutput, "")

        'Check page number
        If txtPageNumber.Text = "" Then
            ErrorProvider1.SetError(txtPageNumber, "Pagenumber not configured!")
            Exit Sub
        End If
        ErrorProvider1.SetError(txtPageNumber, "")

        ' Without Preserve the array is rebuilt with slots 0 to 3, and only slots 0 to 2 are
        ' filled here.
        ReDim gData(3)
        gData(0) = txtSourcefile.Text
        gData(1) = txtOutput.Text
        gData(2) = txtPageNumber.Text

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub picNumPages_MouseDown(sender As Object, e As MouseEventArgs) Handles picNumPages.MouseDown
        txtPageNumber.Focus()
        ' The matching box gets focus first, then the menu opens at the click point relative to
        ' the icon.
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picOutput_MouseDown(sender As Object, e As MouseEventArgs) Handles picOutput.MouseDown
        txtOutput.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picSource_MouseDown(sender As Object, e As MouseEventArgs) Handles picSource.MouseDown
        txtSourcefile.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub cmdBrowseSource_Click(sender As Object, e As EventArgs) Handles cmdBrowseSource.Click
        With OpenFileDialog1
            .Filter = "PDF files|*.pdf|All files|*.*"
            ' A path containing an invalid path character is not used to seed the dialog, because
            ' Path.GetDirectoryName throws on those characters on .NET Framework.
            If txtSourcefile.Text <> "" And txtSourcefile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtSourcefile.Text)
                .FileName = IO.Path.GetFileName(txtSourcefile.Text)
            Else
                ' Clearing FileName stops a name from an earlier browse from showing.
                .FileName = ""
            End If
            ' Only an OK choice replaces the text, so cancelling keeps the old path.
            If .ShowDialog() = DialogResult.OK Then
                txtSourcefile.Text = .FileName
            End If
        End With
    End Sub

    Private Sub cmdBrowseOutput_Click(sender As Object, e As EventArgs) Handles cmdBrowseOutput.Click
        With SaveFileDialog1
            .Filter = "PDF files|*.pdf|All files|*.*"
            ' Same invalid-character guard as the source browse, for the same reason.
            If txtOutput.Text <> "" And txtOutput.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtOutput.Text)
                .FileName = IO.Path.GetFileName(txtOutput.Text)
            Else
                .FileName = ""
            End If
            ' The output path changes only when the save dialog returns OK.
            If .ShowDialog() = DialogResult.OK Then
                txtOutput.Text = .FileName
            End If
        End With
    End Sub
End Class
