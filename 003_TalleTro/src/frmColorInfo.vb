''' <summary>
''' Form that closes itself when its cmdClose button is clicked.
''' </summary>
Public Class frmColorInfo

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
