''' <summary>
''' Modal dialog that closes as OK or Cancel through DialogResult; pressing the mouse on picDataA1
''' focuses txtData and opens the ContextPopupMenu menu at the click point.
''' </summary>
Public Class frmZoom

    Private Sub CmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub CmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub picDataA1_MouseDown(sender As Object, e As MouseEventArgs) Handles picDataA1.MouseDown
        txtData.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub
End Class
