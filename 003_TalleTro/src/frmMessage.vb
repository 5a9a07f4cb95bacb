''' <summary>
''' The "please wait" window: lbMessage says what runs, lbData the item it is on, and pbMain shows the
''' progress where the caller makes it visible. The Utilities call the same two controls lblMessage
''' and pbProgress, and always show the bar.
''' </summary>
Public Class frmMessage

    ''' <summary>
    ''' bClose closes the window, so the next use starts from a fresh one; otherwise it is only
    ''' hidden and keeps its texts.
    ''' </summary>
    Friend Sub myHide(ByVal bClose As Boolean)
        If bClose Then
            Me.Close()
        Else
            Me.Hide()
        End If
    End Sub

    Friend ReadOnly Property lblMessage() As System.Windows.Forms.Label
        Get
            Return lbMessage
        End Get
    End Property

    Friend ReadOnly Property pbProgress() As System.Windows.Forms.ProgressBar
        Get
            pbMain.Visible = True
            Return pbMain
        End Get
    End Property

End Class
