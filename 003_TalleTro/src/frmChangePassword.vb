''' <summary>
''' Asks for a new password twice. Both boxes must hold the same non-empty text before it is copied
''' into Password and the dialog returns OK, while Cancel returns without changing Password. The OK
''' button and Enter in the second box both run the same check in ClickOK.
''' </summary>
Public Class frmChangePassword

    ''' <summary>
    ''' Holds the accepted password after an OK result and keeps its earlier value after Cancel.
    ''' </summary>
    Friend Password As String = ""

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        Call ClickOK()
    End Sub

    Private Sub ClickOK()
        ' Checking for empty input first means the mismatch message only appears for non-empty
        ' text.
        If txtPassword1.Text = "" Then
            MessageBox.Show("Password can't be empty!", "Empty Password", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtPassword1.Focus()
        Else
            If txtPassword1.Text <> txtPassword2.Text Then
                MessageBox.Show("Passwords don't match!", "Password Mismatch", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtPassword2.Focus()
            Else
                Password = txtPassword1.Text
                ' Both boxes are cleared once the value is copied, so the text no longer stays in
                ' the controls.
                txtPassword2.Text = ""
                txtPassword1.Text = ""
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub

    Private Sub txtPassword1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPassword1.GotFocus
        ' Selecting all text on focus lets a retry after an error overwrite the old entry.
        txtPassword1.SelectAll()
    End Sub

    Private Sub txtPassword2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPassword2.GotFocus
        txtPassword2.SelectAll()
    End Sub

    Private Sub txtPassword2_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPassword2.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call ClickOK()
        End If
    End Sub
End Class
