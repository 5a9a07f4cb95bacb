''' <summary>
''' Edits the text of the first selected shape node in the main form's workflow diagram. OK or
''' Ctrl+Enter casts the first selected item to ShapeNode, writes the text box contents to it, calls
''' gDocument.Changed() and closes. Cancel or Escape closes without writing anything. When the
''' dialog is shown, the text is focused and fully selected, so typing replaces it.
''' </summary>
Public Class frmEditCommentBox

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        CType(frmMain.diaWorkflow.Selection.Items.Item(0), MindFusion.Diagramming.ShapeNode).Text = txtComment.Text
        gDocument.Changed()
        Me.Close()
    End Sub

    Private Sub frmEditCommentBox_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        txtComment.Focus()
        txtComment.SelectAll()
    End Sub

    Private Sub txtComment_KeyDown(sender As Object, e As KeyEventArgs) Handles txtComment.KeyDown
        If e.Control And e.KeyCode = Keys.Enter Then
            CType(frmMain.diaWorkflow.Selection.Items.Item(0), MindFusion.Diagramming.ShapeNode).Text = txtComment.Text
            gDocument.Changed()
            e.Handled = True
            Me.Close()
        ElseIf e.KeyCode = Keys.Escape Then
            e.Handled = True
            Me.Close()
        End If
    End Sub
End Class
