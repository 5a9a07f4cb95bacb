''' <summary>
''' Edits a command's URL through the shared gData array: loading shows gData(0), and OK rejects an
''' empty URL, rebuilds gData with the text and closes.
''' </summary>
Friend Class frmCommandOpenURL

    Private Sub frmCommandOpenURL_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' gData must already hold an element here, or indexing it fails.
        txtURL.Text = gData(0)
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        If txtURL.Text = "" Then
            ErrorProvider1.SetError(txtURL, "URL not configured!")
            Exit Sub
        End If

        ErrorProvider1.SetError(txtURL, "")

        ' Without Preserve, earlier entries are dropped; index 0 is filled and index 1 stays
        ' empty.
        ReDim gData(1)

        gData(0) = txtURL.Text

        DialogResult = DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub

    Private Sub picComment_MouseDown(sender As Object, e As MouseEventArgs) Handles picComment.MouseDown
        txtURL.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub
End Class
