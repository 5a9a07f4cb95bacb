' Dialog for one include-disabled flag, read on load from garrData(0) and returned through gData
' as "1" or "0" when OK is pressed.
Imports ComponentFactory.Krypton.Toolkit

Public Class frmCommandUpdateWebConfig

    Private Sub frmCommandUpdateWebConfig_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try


            ' Text that CBool cannot convert makes it throw, and the empty Catch then leaves the
            ' checkbox at its default.
            If garrData(0) <> "" Then
                chkIncludeDisabled.Checked = CBool(garrData(0))
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click

        Me.DialogResult = DialogResult.Cancel

    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        gData = ""

        If chkIncludeDisabled.Checked Then
            gData &= "1"
        Else
            gData &= "0"
        End If

        Me.DialogResult = DialogResult.OK

    End Sub

End Class
