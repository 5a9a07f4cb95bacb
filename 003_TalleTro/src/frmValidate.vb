''' <summary>
''' Dialog that reports one validation problem and answers through DialogResult: No when the user
''' chooses to fix it, Cancel otherwise. Ignore-all also sets the shared bIgnoreValidation flag, and
''' OK may tick chkGlobalIgnore for undefined-variable problems.
''' </summary>
Public Class frmValidate
    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        ' Only an absent account or ADMIN (case-insensitive via ToUpper) gets the global-ignore
        ' prompt.
        If gActiveAccount IsNot Nothing AndAlso gActiveAccount.Username.ToUpper <> "ADMIN" Then
            DialogResult = DialogResult.Cancel
            Exit Sub
        End If

        'check if undefined variable
        If lblProblem.Text.StartsWith("Undefined Variable") Then
            'ask if user wants to save ignore to global ignorelist
            If MessageBox.Show("Do you want to save this exception to the global ignore list?", "Save Exception", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                chkGlobalIgnore.Checked = True
            End If
        End If

        ' Cancel either way, so chkGlobalIgnore alone records the save choice.
        DialogResult = DialogResult.Cancel
    End Sub

    Private Sub frmValidate_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Exclamation)
    End Sub

    Private Sub cmdFix_Click(sender As Object, e As EventArgs) Handles cmdFix.Click
        ' No is reserved for fixing.
        DialogResult = DialogResult.No
    End Sub


    Private Sub cmdIgnoreAll_Click(sender As Object, e As EventArgs) Handles cmdIgnoreAll.Click
        ' Shared flag set before closing.
        bIgnoreValidation = True
        DialogResult = DialogResult.Cancel
    End Sub
End Class
