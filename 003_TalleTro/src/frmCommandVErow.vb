' Dialog whose OK and Cancel buttons only set DialogResult; no values are copied out here.
Imports ComponentFactory.Krypton.Toolkit

Public Class frmCommandVErow

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click

        Me.DialogResult = DialogResult.Cancel

    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        Me.DialogResult = DialogResult.OK

    End Sub

    Private Sub frmCommandVEaddNode_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' A type set before the form loads is kept; only a blank one falls back to String.
        If cmbType.Text = "" Then cmbType.Text = "String"

    End Sub

End Class
