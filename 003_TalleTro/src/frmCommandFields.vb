''' <summary>
''' The dialog of a command whose data is a short list of fields: one row (label and text or
''' choice) per field, filled from garrData when it opens; OK joins the fields with MASTER_SEP_5
''' into gData, in the order the engine reads them.
''' </summary>
Public Class frmCommandFields
    Inherits Form

    Private ReadOnly fields As New List(Of Control)
    Friend WithEvents cmdOk As New Button With {.Name = "cmdOk", .Text = "OK"}
    Friend WithEvents cmdCancel As New Button With {.Name = "cmdCancel", .Text = "Cancel", .DialogResult = DialogResult.Cancel}

    Public Sub New()
        AcceptButton = cmdOk
        CancelButton = cmdCancel
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
    End Sub

    ''' <summary>Adds the next field's row; a ComboBox offers its items and takes any text.</summary>
    Protected Function AddField(label As String, field As Control) As Control
        Dim y As Integer = 12 + fields.Count * 30
        Controls.Add(New Label With {.Text = label, .Location = New Point(12, y + 3), .AutoSize = True})
        field.Location = New Point(140, y)
        field.Width = 240
        Controls.Add(field)
        fields.Add(field)
        cmdOk.Location = New Point(224, y + 40)
        cmdCancel.Location = New Point(305, y + 40)
        Controls.AddRange({cmdOk, cmdCancel})
        ClientSize = New Size(392, y + 76)
        Return field
    End Function

    Private Sub frmCommandFields_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        For i As Integer = 0 To Math.Min(fields.Count, garrData.Length) - 1
            If garrData(i) <> "" Then fields(i).Text = garrData(i)
        Next
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        gData = String.Join(MASTER_SEP_5, fields.Select(Function(f) f.Text))
        Me.DialogResult = DialogResult.OK
    End Sub

End Class
