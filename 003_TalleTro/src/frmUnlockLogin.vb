''' <summary>
''' Password prompt: OK or Enter copies the typed text into myPassword and closes with OK;
''' KryptonButton1 cancels, leaving myPassword unchanged.
''' </summary>
Public Class frmUnlockLogin
    Public myPassword As String = ""

    Private Sub KryptonButton1_Click(sender As Object, e As EventArgs) Handles KryptonButton1.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        ClickOK()
    End Sub

    Private Sub ClickOK()
        myPassword = txtPassword.Text
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub txtPassword_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPassword.KeyPress
        If e.KeyChar = vbCr Then
            ' Enter is consumed here, then submits like OK.
            e.Handled = True
            ClickOK()
        End If
    End Sub
End Class
