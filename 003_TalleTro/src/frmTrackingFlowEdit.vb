''' <summary>
''' A tracking flow (table WEB_FLOWS): name, description, number of steps (1 to 50), enabled and
''' whether its jobs are deleted; the caller reads the fields after OK and writes them.
''' </summary>
Public Class frmTrackingFlowEdit
    Inherits Form

    Friend WithEvents lblName As New Label With {.Name = "lblName", .Text = "Name", .Location = New Point(12, 15), .AutoSize = True}
    Friend WithEvents txtName As New TextBox With {.Name = "txtName", .Location = New Point(100, 12), .Width = 260}
    Friend WithEvents lblDescription As New Label With {.Name = "lblDescription", .Text = "Description", .Location = New Point(12, 43), .AutoSize = True}
    Friend WithEvents txtDescription As New TextBox With {.Name = "txtDescription", .Location = New Point(100, 40), .Width = 260}
    Friend WithEvents lblSteps As New Label With {.Name = "lblSteps", .Text = "Steps", .Location = New Point(12, 71), .AutoSize = True}
    Friend WithEvents cmbSteps As New ComboBox With {.Name = "cmbSteps", .Location = New Point(100, 68), .Width = 60, .DropDownStyle = ComboBoxStyle.DropDownList}
    Friend WithEvents chkEnabled As New CheckBox With {.Name = "chkEnabled", .Text = "Enabled", .Location = New Point(100, 96), .AutoSize = True, .Checked = True}
    Friend WithEvents chkDeleteJobs As New CheckBox With {.Name = "chkDeleteJobs", .Text = "Delete jobs", .Location = New Point(200, 96), .AutoSize = True}
    Friend WithEvents cmdOk As New Button With {.Name = "cmdOk", .Text = "OK", .Location = New Point(204, 128), .DialogResult = DialogResult.OK}
    Friend WithEvents cmdCancel As New Button With {.Name = "cmdCancel", .Text = "Cancel", .Location = New Point(285, 128), .DialogResult = DialogResult.Cancel}

    Public Sub New()
        For i As Integer = 1 To 50
            cmbSteps.Items.Add(i.ToString)
        Next
        cmbSteps.SelectedIndex = 0
        Controls.AddRange({lblName, txtName, lblDescription, txtDescription, lblSteps, cmbSteps, chkEnabled, chkDeleteJobs, cmdOk, cmdCancel})
        AcceptButton = cmdOk
        CancelButton = cmdCancel
        ClientSize = New Size(372, 164)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
        Text = "Tracking Flow"
    End Sub

End Class
