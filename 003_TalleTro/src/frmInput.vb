''' <summary>
''' Asks the user for one line of text (GetUserInput): the caption and label say what for.
''' strData holds the text after OK; iCanceled stays True unless OK was pressed.
''' </summary>
Public Class frmInput
    Inherits Form

    Friend strData As String = ""
    Friend iCanceled As Boolean = True

    Friend WithEvents lblTextlabel As New Label With {.Name = "lblTextlabel", .Location = New Point(12, 12), .AutoSize = True}
    Friend WithEvents txtData As New TextBox With {.Name = "txtData", .Location = New Point(12, 36), .Width = 360}
    Friend WithEvents cmdOk As New Button With {.Name = "cmdOk", .Text = "OK", .Location = New Point(216, 72), .DialogResult = DialogResult.OK}
    Friend WithEvents cmdCancel As New Button With {.Name = "cmdCancel", .Text = "Cancel", .Location = New Point(297, 72), .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Controls.AddRange({lblTextlabel, txtData, cmdOk, cmdCancel})
        AcceptButton = cmdOk
        CancelButton = cmdCancel
        ClientSize = New Size(384, 108)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        strData = txtData.Text
        iCanceled = False
    End Sub

End Class
