''' <summary>
''' Tracking: sets the status of a step of a tracking flow (group, flow, step number, status) and,
''' with a job name, logs the message for that job.
''' </summary>
Public Class frmCommandTracking
    Inherits frmCommandFields

    Public Sub New()
        AddField("Group", New TextBox)
        AddField("Flow", New TextBox)
        AddField("Step", New TextBox)
        AddField("Status", New TextBox)
        AddField("Job name", New TextBox)
        AddField("Message", New TextBox)
        Text = "Tracking Properties"
    End Sub
End Class
