''' <summary>
''' Dialog for choosing an end date, either a date one year ahead by default or none at all,
''' reporting OK or Cancel through DialogResult.
''' </summary>
Public Class frmCalendarEndDate

    Private Sub frmCalendarEndDate_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Default includes the current time of day.
        Me.DateTimePicker1.Value = DateAdd(DateInterval.Year, 1, Now)

    End Sub

    Private Sub chkNoEndDate_CheckedChanged(sender As Object, e As EventArgs) Handles chkNoEndDate.CheckedChanged

        ' The picker is editable only while the no-end-date box is unchecked.
        Me.DateTimePicker1.Enabled = Not Me.chkNoEndDate.Checked

    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub KryptonButton1_Click(sender As Object, e As EventArgs) Handles KryptonButton1.Click

        ' KryptonButton1 confirms the choice.
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub
End Class
