' A dialog for picking a source PDF and an output path, exchanged with the caller through the
' shared gData array. On load both text boxes are filled from gData(0) and gData(1), so gData must
' already hold at least two entries. The browse buttons open file dialogs seeded from the current
' text. OK rejects an empty source, then rewrites gData with both paths, while Cancel leaves gData
' as it was.
Imports System.IO
Friend Class frmCommandPDFReverse
  

    Private Sub frmCommandPDFReverse_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtSourcefile.Text = gData(0)
        txtOutput.Text = gData(1)
    End Sub

    Private Sub cmdBrowseSource_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBrowseSource.Click
        With OpenFileDialog1
            .Filter = "PDF files|*.pdf|All files|*.*"

            ' VB's And evaluates both sides, but an empty string has no invalid characters, so the
            ' test still passes cleanly. Screening out invalid path characters keeps the Path
            ' calls below from being handed text they would reject.
            If txtSourcefile.Text <> "" And txtSourcefile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = Path.GetDirectoryName(txtSourcefile.Text)
                .FileName = Path.GetFileName(txtSourcefile.Text)
            Else
                .FileName = ""
            End If

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtSourcefile.Text = .FileName
            End If
        End With
    End Sub

    Private Sub cmdBrowseOutput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseOutput.Click
        With SaveFileDialog1
            .Filter = "PDF files|*.pdf|All files|*.*"

            If txtOutput.Text <> "" And txtOutput.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = Path.GetDirectoryName(txtOutput.Text)
                .FileName = Path.GetFileName(txtOutput.Text)
            Else
                .FileName = ""
            End If

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtOutput.Text = .FileName
            End If
        End With
    End Sub

    Private Sub picOutput_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picOutput.MouseDown
        txtOutput.Focus()
        ' Focusing the text box first makes it the active control while the menu is open at the
        ' click point.
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picSource_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSource.MouseDown
        txtSourcefile.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub


    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' Only the source is checked, so an empty output path is passed back as is.
        If txtSourcefile.Text = "" Then
            ErrorProvider1.SetError(txtSourcefile, "Source file not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtSourcefile, "")
        End If

      
        ' ReDim without Preserve drops any earlier entries and leaves exactly two slots.
        ReDim gData(1)
        gData(0) = txtSourcefile.Text
        gData(1) = txtOutput.Text

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

End Class
