''' <summary>
''' StopDaemon: "this" stops the daemon that runs the workflow, "other" the daemon whose number
''' follows.
''' </summary>
Public Class frmCommandStopDaemon
    Inherits frmCommandFields

    Public Sub New()
        Dim which As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
        which.Items.AddRange({"this", "other"})
        which.SelectedIndex = 0
        AddField("Daemon", which)
        Dim number As New ComboBox
        For i As Integer = 1 To gInfo.NumDaemons
            number.Items.Add(i.ToString)
        Next
        AddField("Other daemon number", number)
        Text = "StopDaemon Properties"
    End Sub
End Class
