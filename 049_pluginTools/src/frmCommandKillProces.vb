Imports System.Windows.Forms

Friend Class frmCommandKillProces

    Private Sub frmCommandKillProcess_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The caller must fill gData with at least two entries before showing this form.
        txtPID.Text = gData(0)
        ' An empty age keeps the designer default of 0, which kills the process immediately.
        If gData(1) <> "" Then txtAge.Text = gData(1)

    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        If txtPID.Text = "" Then
            ErrorProvider1.SetError(txtPID, "ProcesName not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtPID, "")
        End If

        ' ReDim without Preserve swaps gData for a new three-slot array, so any other values
        ' the caller left in it are dropped.
        ReDim gData(2)
        gData(0) = txtPID.Text
        gData(1) = txtAge.Text

        Me.DialogResult = DialogResult.OK

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub picSource_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picSource.MouseDown

        txtPID.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub frmCommandKillProces_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown

        txtPID.Focus()
    End Sub

    Private Sub picAge_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picAge.MouseDown

        txtAge.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

End Class
