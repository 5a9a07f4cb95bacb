Friend Class frmCommandSleep

    Private Sub frmCommandSleep_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        cmbUnits.Text = "1"
        ' gData must already hold two entries here, or indexing fails.
        txtUnits.Text = gData(0)
        If gData(1) <> "" Then
            cmbUnits.Text = gData(1)
        End If

    End Sub
    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        ' Only empty text is rejected; non-numeric text is still stored.
        If txtUnits.Text = "" Then
            ErrorProvider1.SetError(txtUnits, "Sleep Value not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtUnits, "")
        End If

        ' ReDim without Preserve drops old entries, leaving exactly two slots: pause value, then
        ' multiplier.
        ReDim gData(1)
        gData(0) = txtUnits.Text
        gData(1) = cmbUnits.Text

        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub
    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
    Private Sub picMessage_MouseDown(sender As Object, e As MouseEventArgs) Handles picMessage.MouseDown
        ' txtUnits gets focus before the menu opens.
        Call txtUnits.Focus()
        Call ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub
    Private Sub frmCommandSleep_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        txtUnits.Focus()
    End Sub
End Class
