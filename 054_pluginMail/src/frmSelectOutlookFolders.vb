''' <summary>
''' Dialog form whose OK and Cancel buttons close it and hand back the matching result.
''' </summary>
Friend Class frmSelectOutlookFolders
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Setting DialogResult to a value other than None closes a form shown modally, and
        ' ShowDialog returns Cancel.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel

    End Sub
End Class
