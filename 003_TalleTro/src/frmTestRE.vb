' Runs the pattern in txtRE against txtTestString and shows in txtResult either whether it matches
' or the text after replacement.
Imports System.Text.RegularExpressions

Friend Class frmTestRE

    Private Sub cmdTest_Click(sender As System.Object, e As System.EventArgs) Handles cmdTest.Click
        Try
            txtResult.Text = Regex.IsMatch(txtTestString.Text, txtRE.Text).ToString()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Regular-Expression Test", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub cmdReplace_Click(sender As System.Object, e As System.EventArgs) Handles cmdReplace.Click
        Try
            ' Tokens such as $1 in the replacement insert captured groups. If nothing matches, the
            ' input comes back unchanged.
            txtResult.Text = Regex.Replace(txtTestString.Text, txtRE.Text, txtReplaceString.Text)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Regular-Expression Replace", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub cmdClose_Click(sender As System.Object, e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

End Class
