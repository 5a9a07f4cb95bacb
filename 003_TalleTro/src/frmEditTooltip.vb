''' <summary>
''' Edits the tooltip of the IconNode in lNode, which must be set before OK is clicked. OK stores
''' the text and calls gDocument.Changed; Cancel or Escape close without saving. Shown selects the
''' existing text so typing replaces it.
''' </summary>
Public Class frmEditTooltip
    Inherits System.Windows.Forms.Form
    Friend lNode As IconNode

    Private Sub cmdCancel_Click(sender As Object, e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As System.EventArgs) Handles cmdOk.Click
        lNode.ToolTip = txtTooltip.Text

        gDocument.Changed()
        Me.Close()
    End Sub

    Private Sub txtTooltip_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtTooltip.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Marks Escape handled so the key is not processed further.
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub frmEditTooltip_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.txtTooltip.Focus()
        Me.txtTooltip.SelectAll()
    End Sub

End Class
