''' <summary>
''' A form whose Continue button only closes it.
''' </summary>
Public Class frmUpgrade

    Private Sub cmdContinue_Click(sender As Object, e As EventArgs) Handles cmdContinue.Click
        Me.Close()
    End Sub

End Class
