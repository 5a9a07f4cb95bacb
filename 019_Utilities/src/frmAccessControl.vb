''' <summary>
''' Asked during -install2: with access control the Manager asks for the admin password that
''' SetAccessControl stores; without it nothing is written and the Manager opens freely.
''' </summary>
Public Class frmAccessControl

    Private Sub cmdContinue_Click(sender As Object, e As EventArgs) Handles cmdContinue.Click
        If optEnable.Checked Then
            SetAccessControl()
        End If
        DialogResult = DialogResult.OK
    End Sub

End Class
