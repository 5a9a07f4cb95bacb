''' <summary>
''' Dialog form that closes with OK or Cancel, depending on which button the user clicks.
''' </summary>
Friend Class frmOutlookFolders
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' Assigning DialogResult ends a modal ShowDialog call, which then returns this value.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub
End Class
