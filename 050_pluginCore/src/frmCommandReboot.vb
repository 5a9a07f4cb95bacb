Friend Class frmCommandReboot
    Inherits System.Windows.Forms.Form

    Private Sub frmCommandReboot_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        cmbOption.Text = "Reboot"
        ' gData needs at least two elements here, since index 1 is read below; an empty option
        ' keeps Reboot.
        If Not gData(0) = "" Then
            cmbOption.Text = gData(0)
        End If
        txtComment.Text = gData(1)

    End Sub

    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOk.Click
        ' ReDim without Preserve drops any earlier values; index 0 holds the option text and index
        ' 1 the comment.
        ReDim gData(1)
        gData(0) = cmbOption.Text
        gData(1) = txtComment.Text
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel

    End Sub

    Private Sub picComment_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picComment.MouseDown
        txtComment.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub

    Private Sub frmCommandReboot_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        cmbOption.Focus()

    End Sub

End Class
