''' <summary>
''' Chooses which daemons of this computer are paired: gConfiguration.PairedDaemons holds one
''' "1" (paired) or "0" per daemon number. OK stores the choice as a shared-settings change.
''' </summary>
Public Class frmPairing
    Inherits Form

    Friend WithEvents listDaemons As New CheckedListBox With {.Name = "listDaemons", .Location = New Point(12, 12), .Size = New Size(260, 220), .CheckOnClick = True}
    Friend WithEvents cmdOk As New Button With {.Name = "cmdOk", .Text = "OK", .Location = New Point(116, 244), .DialogResult = DialogResult.OK}
    Friend WithEvents cmdCancel As New Button With {.Name = "cmdCancel", .Text = "Cancel", .Location = New Point(197, 244), .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Controls.AddRange({listDaemons, cmdOk, cmdCancel})
        AcceptButton = cmdOk
        CancelButton = cmdCancel
        ClientSize = New Size(284, 280)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
        Text = "Pairing"
    End Sub

    Private Sub frmPairing_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        For i As Integer = 1 To gInfo.NumDaemons
            listDaemons.Items.Add("Daemon #" & i.ToString("00"), i <= gConfiguration.PairedDaemons.Length AndAlso gConfiguration.PairedDaemons(i - 1) = "1"c)
        Next
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        Dim flags As Char() = gConfiguration.PairedDaemons.PadRight(gInfo.NumDaemons, "0"c).ToCharArray
        For i As Integer = 0 To listDaemons.Items.Count - 1
            flags(i) = If(listDaemons.GetItemChecked(i), "1"c, "0"c)
        Next
        gConfiguration.PairedDaemons = New String(flags)
        gDocument.SharedChanged()
    End Sub

End Class
