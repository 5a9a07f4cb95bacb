' Asks for a filter string and reports the result through two fields that the caller reads after
' the dialog closes: Cancel sets isCanceled, and OK sets strData.
Imports ComponentFactory.Krypton.Toolkit

Public Class frmEditFilter

    Friend isCanceled As Boolean
    Friend strData As String

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        isCanceled = True
        Me.Close()
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        ' Only OK copies the text, so strData keeps its earlier value after Cancel.
        strData = txtFilter.Text
        Me.Close()
    End Sub

    Private Sub frmEditFilter_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        txtFilter.Focus()
        txtFilter.SelectAll()
    End Sub

    Private Sub cmdTestRE_Click(sender As Object, e As EventArgs) Handles cmdTestRE.Click
        Using dia As New frmTestRE
            dia.ShowDialog()
        End Using
    End Sub
End Class
