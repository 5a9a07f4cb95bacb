''' <summary>
''' Notice dialog that shows gInfo's product name, plays the exclamation system sound on load, opens
''' gInfo.BuyURL from its link, and closes on Continue.
''' </summary>
Public Class frmExpired

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmExpired_Load(sender As Object, e As EventArgs) Handles Me.Load
        lblWelcome.Text = gInfo.ProductName
        lblBuyLInk.Text = "Buy " & gInfo.ProductName & " online"
        My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Exclamation)
    End Sub

    Private Sub cmdContinue_Click(sender As Object, e As EventArgs) Handles cmdContinue.Click
        Me.Close()
    End Sub

    Private Sub lblBuyLInk_LinkClicked(sender As Object, e As EventArgs) Handles lblBuyLInk.LinkClicked
        Process.Start(gInfo.BuyURL)
    End Sub

    Private Sub frmExpired_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Focus is set in Shown rather than Load because a control cannot take focus until the
        ' form is visible.
        cmdContinue.Focus()
    End Sub

End Class
