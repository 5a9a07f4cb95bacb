''' <summary>
''' Dialog that sets DialogResult to Cancel, or to OK only when both the server and description
''' boxes contain text; if either is empty it beeps and stays open.
''' </summary>
Public Class frmEditServer
    Inherits System.Windows.Forms.Form

    Private Sub cmdCancel_Click(sender As Object, e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As System.EventArgs) Handles cmdOk.Click
        If Me.txtServer.Text = "" Or Me.txtDescription.Text = "" Then
            Beep()
            Exit Sub
        End If

        Me.DialogResult = DialogResult.OK
    End Sub

End Class
