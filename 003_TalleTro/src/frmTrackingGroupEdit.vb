''' <summary>
''' Name and description of a tracking group (table WEB_GROUPS); the caller reads the fields after
''' OK and writes them.
''' </summary>
Public Class frmTrackingGroupEdit
    Inherits Form

    Friend WithEvents lblName As New Label With {.Name = "lblName", .Text = "Name", .Location = New Point(12, 15), .AutoSize = True}
    Friend WithEvents txtName As New TextBox With {.Name = "txtName", .Location = New Point(100, 12), .Width = 260}
    Friend WithEvents lblDescription As New Label With {.Name = "lblDescription", .Text = "Description", .Location = New Point(12, 43), .AutoSize = True}
    Friend WithEvents txtDescription As New TextBox With {.Name = "txtDescription", .Location = New Point(100, 40), .Width = 260}
    Friend WithEvents cmdOk As New Button With {.Name = "cmdOk", .Text = "OK", .Location = New Point(204, 76), .DialogResult = DialogResult.OK}
    Friend WithEvents cmdCancel As New Button With {.Name = "cmdCancel", .Text = "Cancel", .Location = New Point(285, 76), .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Controls.AddRange({lblName, txtName, lblDescription, txtDescription, cmdOk, cmdCancel})
        AcceptButton = cmdOk
        CancelButton = cmdCancel
        ClientSize = New Size(372, 112)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
        Text = "Tracking Group"
    End Sub

End Class
