Imports System.Windows.Forms

''' <summary>
''' Answers the message boxes that open on this thread while it is in use: "Yes" where the box has
''' it, else "OK". Each box's caption is kept in Captions.
''' </summary>
Friend Class MessageBoxAnswers
    Implements IDisposable

    Friend ReadOnly Captions As New List(Of String)
    Private WithEvents timer As New Timer With {.Interval = 100}

    Friend Sub New()
        timer.Start()
    End Sub

    Private Sub timer_Tick(sender As Object, e As EventArgs) Handles timer.Tick
        For Each box As Form In Application.OpenForms.Cast(Of Form).ToArray
            If box.GetType.Name.Contains("MessageBox") AndAlso box.Visible Then
                Dim buttons = box.Controls.OfType(Of Button).ToList
                Dim answer As Button = If(buttons.FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Yes"), buttons.FirstOrDefault(Function(b) b.Text.Replace("&", "") = "OK"))
                If answer IsNot Nothing Then
                    Captions.Add(box.Text)
                    answer.PerformClick()
                End If
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Dispose()
    End Sub
End Class
