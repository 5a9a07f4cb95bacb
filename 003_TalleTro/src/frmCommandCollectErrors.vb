''' <summary>
''' CollectErrors: the action (START, STOP, CLEAR or EXPORT), and for EXPORT the file, whether to
''' clear the errors after it (1/0) and the column delimiter.
''' </summary>
Public Class frmCommandCollectErrors
    Inherits frmCommandFields

    Public Sub New()
        Dim action As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
        action.Items.AddRange({"START", "STOP", "CLEAR", "EXPORT"})
        action.SelectedIndex = 0
        AddField("Action", action)
        AddField("Export file", New TextBox)
        Dim clear As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
        clear.Items.AddRange({"0", "1"})
        clear.SelectedIndex = 0
        AddField("Clear after export", clear)
        AddField("Delimiter", New TextBox With {.Text = ";"})
        Text = "CollectErrors Properties"
    End Sub
End Class
