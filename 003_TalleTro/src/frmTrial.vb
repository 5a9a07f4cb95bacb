''' <summary>
''' Shows the trial-version welcome: on load it names the product in the label and plays the
''' exclamation sound, then once visible it fades in and focuses Continue, which closes the form.
''' </summary>
Public Class frmTrial

#Region "MyLoadRoutine"
    Private Sub MyLoad()
        'Start from opacity 0 so that the form can fade in
        Dim t As Double = 0
        'set opacity for fade-in
        Do
            Me.Opacity = (t / 100)
            Me.Refresh()
            System.Threading.Thread.Sleep(1)
            ' Steps of 2 give 51 opacity values (0, 0.02, … 1.0), so the loop ends at full opacity
            ' after t reaches 102, blocking the UI thread throughout.
            t = t + 2
        Loop Until (t > 100)
    End Sub
#End Region

    Private Sub frmTrial_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblWelcome.Text = "Welcome to the trial-version of " & gInfo.ProductName & "!"
        My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Exclamation)
    End Sub

    Private Sub cmdContinue_Click(sender As Object, e As EventArgs) Handles cmdContinue.Click
        Me.Close()
    End Sub

    Private Sub frmTrial_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' The fade runs in Shown, after the form is visible.
        MyLoad()
        cmdContinue.Focus()
        Me.Refresh()
    End Sub
End Class
