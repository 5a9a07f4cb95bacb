''' <summary>
''' TrackingAddGroup: adds (or replaces) a tracking group: its name and description.
''' </summary>
Public Class frmCommandTrackingAddGroup
    Inherits frmCommandFields

    Public Sub New()
        AddField("Group", New TextBox)
        AddField("Description", New TextBox)
        Text = "TrackingAddGroup Properties"
    End Sub
End Class
