''' <summary>
''' Shows a trial reminder dialog: on load it fills the welcome and buy-link labels from gInfo and
''' plays the exclamation sound, and once shown it fades in and focuses Continue.
''' </summary>
Public Class frmTrialReminder

#Region "Fade in"

    Private Sub MyLoad()

        Dim t As Double

        t = 0
        Do

            'increase the form's opacity value
            Me.Opacity = t / 100
            'refresh the form so the settings can take effect
            Me.Refresh()
            'create a tiny delay
            Threading.Thread.Sleep(1)
            ' Steps of 2 give 51 opacity values from 0 to 1.0, with the last pass at t = 100.
            t = t + 2
        Loop Until t > 100

    End Sub

#End Region

    Private Sub cmdContinue_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdContinue.Click
        Me.Close()
    End Sub

    Private Sub lblBuyLInk_LinkClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblBuyLInk.LinkClicked
        System.Diagnostics.Process.Start(gInfo.BuyURL)
    End Sub

    Private Sub frmTrialReminder_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.lblWelcome.Text = "Welcome to the trial-version of " & gInfo.ProductName & "!"
        Me.lblBuyLInk.Text = "Buy " & gInfo.ProductName

        My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Exclamation)
    End Sub

    Private Sub frmTrialReminder_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The fade runs in Shown rather than Load, so the form is already visible while its
        ' opacity rises.
        MyLoad()
        Me.cmdContinue.Focus()
        Refresh()
    End Sub
End Class
