''' <summary>
''' Tells that a newer version is out (gInfo.WebUpdateVersion, read by the web update check) and
''' opens its download address (gInfo.WebUpdateUrl) on request.
''' </summary>
Public Class frmUpdate
    Inherits Form

    Friend WithEvents lblInfo As New Label With {.Name = "lblInfo", .Location = New Point(12, 12), .Size = New Size(360, 48)}
    Friend WithEvents cmdDownload As New Button With {.Name = "cmdDownload", .Text = "Download", .Location = New Point(216, 68)}
    Friend WithEvents cmdClose As New Button With {.Name = "cmdClose", .Text = "Close", .Location = New Point(297, 68), .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Controls.AddRange({lblInfo, cmdDownload, cmdClose})
        CancelButton = cmdClose
        ClientSize = New Size(384, 104)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
        Text = "Update Available"
    End Sub

    Private Sub frmUpdate_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblInfo.Text = "Version " & gInfo.WebUpdateVersion & " is available (this is version " & Application.ProductVersion & ")."
    End Sub

    Private Sub cmdDownload_Click(sender As Object, e As EventArgs) Handles cmdDownload.Click
        Try
            Process.Start(gInfo.WebUpdateUrl)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Download", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
        Me.Close()
    End Sub

End Class
