''' <summary>
''' Lets the user choose between the local system and a named account with a username and password,
''' enabling the credential panel only when the account option is selected; Continue validates the
''' entries and accepts the dialog.
''' </summary>
Public Class frmAccount

    Private Sub optAccount_CheckedChanged(sender As Object, e As EventArgs) Handles optAccount.CheckedChanged
        panelAccount.Enabled = True
    End Sub

    Private Sub optLocalSystem_CheckedChanged(sender As Object, e As EventArgs) Handles optLocalSystem.CheckedChanged
        panelAccount.Enabled = False
    End Sub

    Private Sub cmdContinue_Click(sender As Object, e As EventArgs) Handles cmdContinue.Click

        If optAccount.Checked Then
            If txtUsername.Text = "" Then
                MessageBox.Show("Username not set!", "No Username", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            ElseIf txtPassword1.Text = "" Then
                MessageBox.Show("Password not set!", "No Password", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            ElseIf txtPassword1.Text <> txtPassword2.Text Then
                MessageBox.Show("Passwords don't match!", "Password Mismatch", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtPassword1.Focus()
                Exit Sub
            End If

            ' A name without a backslash gets the local-machine prefix, so "bob" becomes ".\bob"
            ' while "CORP\bob" is left as it is; because the box is rewritten, a second click adds
            ' no second prefix.
            If Not txtUsername.Text.Contains("\") Then
                txtUsername.Text = ".\" & txtUsername.Text
            End If

        End If
        ' When the local-system option is chosen, this is reached with no checks on the fields.
        DialogResult = DialogResult.OK
    End Sub

End Class
