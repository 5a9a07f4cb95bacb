''' <summary>
''' Asks for the name of a new database preset; the caller fills in the name's prefix and reads
''' txtName after OK.
''' </summary>
Public Class frmPresetDatabaseAdd
    Inherits Form

    Friend WithEvents lblName As New Label With {.Name = "lblName", .Text = "Name of the new database preset:", .Location = New Point(12, 12), .AutoSize = True}
    Friend WithEvents txtName As New TextBox With {.Name = "txtName", .Location = New Point(12, 36), .Width = 300}
    Friend WithEvents cmdOk As New Button With {.Name = "cmdOk", .Text = "OK", .Location = New Point(156, 72), .DialogResult = DialogResult.OK}
    Friend WithEvents cmdCancel As New Button With {.Name = "cmdCancel", .Text = "Cancel", .Location = New Point(237, 72), .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Controls.AddRange({lblName, txtName, cmdOk, cmdCancel})
        AcceptButton = cmdOk
        CancelButton = cmdCancel
        ClientSize = New Size(324, 108)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
        Text = "Add Database"
    End Sub

End Class
