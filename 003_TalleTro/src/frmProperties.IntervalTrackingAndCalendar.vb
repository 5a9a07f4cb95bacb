' Drives the interval, tracking and calendar controls of the properties form. Interval text
' switches related controls on or off, and a tracking group selection fills the flow list, whose
' selection then fills the step list. When connected to a remote server other than "localhost",
' flows and steps come through frmMain.server after a RemoteAlive check; otherwise they are read
' from the local WEB database. Group must be chosen before flow, since the step lookup uses both
' texts. Calendar day clicks toggle date items with single, weekly or monthly recurrence, and
' lblSet shows whether any dates are set.
Imports System.Globalization
Imports System.ServiceModel
Imports System.ServiceProcess
Imports MindFusion.Diagramming
Imports TalleTro.MindFusion.Diagramming
Imports TalleTro.MindFusion.Common

Partial Public Class frmProperties
    Inherits System.Windows.Forms.Form

    Private Sub cmbInterval_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbInterval.TextChanged
        ' Matches the combo text rather than an index, so typed values are handled too; the
        ' starred keywords are the special cases.
        Select Case cmbInterval.Text
            Case "*ON-STARTUP*", "*ON-SHUTDOWN*"
                lblInterval.Visible = False
                chkFSenabled.Checked = False
                chkRunOnce.Visible = True
            Case "*FIXED*"
                lblInterval.Visible = False
                chkFSenabled.Checked = True
                chkRunOnce.Visible = False
            Case Else
                chkFSenabled.Checked = False
                ' Text containing ":" or "-" hides lblInterval, so "10" shows it while "08:00"
                ' hides it.
                If cmbInterval.Text.Contains(":") Or cmbInterval.Text.Contains("-") Then
                    lblInterval.Visible = False
                Else
                    lblInterval.Visible = True
                End If
                chkRunOnce.Visible = False
        End Select

    End Sub


    Private Sub cmbTrackingGroup_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTrackingGroup.SelectedIndexChanged

        ' "[Disabled]" clears the flow choice and step list, but flows are still reloaded below
        ' for that group text.
        If cmbTrackingGroup.Text = "[Disabled]" Then
            panelTracking.Enabled = False
            cmbTrackingFlow.SelectedItem = Nothing
            panelSteps.Enabled = False
            listSteps.Items.Clear()
        Else
            panelTracking.Enabled = True
        End If

        ' Collect flows
        If gRemoteConnected And Not frmMain.lRemoteServer = "localhost" Then
            ' The remote server is only called after RemoteAlive succeeds; otherwise RemoteDie
            ' handles the lost connection.
            If RemoteAlive() Then
                cmbTrackingFlow.Items.Clear()
                For Each flowName As String In frmMain.server.TrackingLoadFlows(frmMain.serverSessionID, cmbTrackingGroup.Text, GetWEBinfo(gDatabasePresets("WEB")))
                    cmbTrackingFlow.Items.Add(flowName)
                Next
            Else
                RemoteDie()
            End If
        Else
            If OpenWEBDatabase(gDatabasePresets("WEB"), True, False) Then
                ' Single quotes are doubled so a group such as O'Neil becomes O''Neil inside the
                ' SQL literal; the flow list is cleared only when the query succeeds, so a failed
                ' query keeps the previous items.
                If gDatabase("WEB").Query("SELECT * FROM WEB_FLOWS WHERE colGroup='" & cmbTrackingGroup.Text.Replace("'", "''") & "' ORDER BY colName") Then
                    cmbTrackingFlow.Items.Clear()
                    For Each lRow As DataRow In gDatabase("WEB").ReadDataset.Tables(0).Rows
                        cmbTrackingFlow.Items.Add(lRow.Item("colName") & "")
                    Next
                End If
                ' The handle is closed whether or not the query succeeded.
                dbCloseHandle("WEB")
            End If
        End If
    End Sub

    Private Sub cmbTrackingFlow_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTrackingFlow.SelectedIndexChanged
        Dim lResult As String
        ' The steps panel is enabled and emptied before either path runs, so any failure leaves an
        ' empty list.
        panelSteps.Enabled = True
        listSteps.Items.Clear()

        If gRemoteConnected And Not frmMain.lRemoteServer = "localhost" Then
            If RemoteAlive() Then
                lResult = frmMain.server.TrackingLoadSteps(frmMain.serverSessionID, cmbTrackingGroup.Text, cmbTrackingFlow.Text, GetWEBinfo(gDatabasePresets("WEB")))
                ' .. will return remote flow steps if any
                If lResult.Contains(MASTER_SEP_7) Then
                    ' GOT FLOW STEPS
                    ' Get actual steps
                    If lResult.Contains(MASTER_SEP_4) Then
                        Dim lFlowSteps() As String
                        ' Takes the text after the first MASTER_SEP_7 and splits it on
                        ' MASTER_SEP_4 into step records; each record's first two MASTER_SEP_B
                        ' fields are joined with "." and empty records, such as after a trailing
                        ' separator, are skipped.
                        lFlowSteps = Split(Split(lResult, MASTER_SEP_7, -1, CompareMethod.Text)(1), MASTER_SEP_4, -1, CompareMethod.Text)
                        For Each lStep As String In lFlowSteps
                            If Not lStep = "" Then
                                listSteps.Items.Add(Split(lStep, MASTER_SEP_B, -1, CompareMethod.Text)(0) & "." & Split(lStep, MASTER_SEP_B, -1, CompareMethod.Text)(1))
                            End If
                        Next
                    Else
                        Dim lStepCount As Integer
                        ' Without MASTER_SEP_4 the text before MASTER_SEP_7 is read as a count, so
                        ' "3" yields Step-1 to Step-3.
                        lStepCount = Split(lResult, MASTER_SEP_7, -1, CompareMethod.Text)(0)
                        For i As Integer = 1 To lStepCount
                            listSteps.Items.Add("Step-" & i.ToString)
                        Next
                    End If
                    ' TrackingStep is 1-based with 0 meaning none; step 2 selects index 1, and a
                    ' step beyond the list count leaves nothing selected.
                    If Not gSelectedWorkflow.TrackingStep = 0 Then
                        If gSelectedWorkflow.TrackingStep <= listSteps.Items.Count Then listSteps.SelectedIndex = gSelectedWorkflow.TrackingStep - 1
                    End If
                Else
                    ' THERE HAVE BEEN PROBLEMS ESTABLISHING STEPS FROM REMOTE SERVER;
                    ' FLOWS MIGHT NOT YET EXISTS (DEPENDENCY)
                    MessageBox.Show(lResult, "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
                ' The document is marked changed on the remote path even when the warning was
                ' shown.
                gDocument.Changed()
            Else
                RemoteDie()
            End If
        Else
            If OpenWEBDatabase(gDatabasePresets("WEB"), True, False) Then
                If gDatabase("WEB").Query("SELECT * FROM WEB_STEPS WHERE colFlow='" & cmbTrackingFlow.Text.Replace("'", "''") & "' AND colGroup='" & cmbTrackingGroup.Text.Replace("'", "''") & "' ORDER BY colStep") Then
                    For Each lStep As DataRow In gDatabase("WEB").ReadDataset.Tables(0).Rows
                        ' Step numbers are padded to two digits, so step 5 with description "Send"
                        ' becomes "05.Send".
                        Dim lCaption As String = lStep.Item("colStep").ToString.PadLeft(2, "0"c) & "." & lStep.Item("colDescription") & ""
                        listSteps.Items.Add(lCaption)
                    Next
                    ' Same 1-based reselection as the remote path, applied after the local rows
                    ' are listed.
                    If Not gSelectedWorkflow.TrackingStep = 0 Then
                        If gSelectedWorkflow.TrackingStep <= listSteps.Items.Count Then listSteps.SelectedIndex = gSelectedWorkflow.TrackingStep - 1
                    End If
                End If
                ' Closed whether or not the step query succeeded.
                dbCloseHandle("WEB")
            End If

        End If

    End Sub


    Private Sub cmdClearAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClearAll.Click
        ' Removes every date item and redraws, so lblSet is hidden as nothing remains set.
        myCal.Dates.Clear()
        myCal.Refresh()
        lblSet.Visible = False
    End Sub

    Private Sub myCal_DayClick(ByVal sender As Object, ByVal e As Pabo.Calendar.DayClickEventArgs) Handles myCal.DayClick
        Try
            ' No item on the clicked day means one is created; otherwise the first item found is
            ' removed, so clicking toggles the day.
            If myCal.GetDateInfo(e.Date).Length = 0 Then
                ' Create new date definition item
                Dim DateItem As New Pabo.Calendar.DateItem
                DateItem.DateColor = Color.White
                DateItem.BoldedDate = True
                DateItem.Date = e.Date
                ' --------------------
                If optSingle.Checked Then
                    ' SINGLE DAY
                    DateItem.Pattern = Pabo.Calendar.mcDayInfoRecurrence.None
                    ' Each recurrence gets its own back color so the pattern is visible on the
                    ' calendar.
                    DateItem.BackColor1 = Color.Blue

                ElseIf optWeekly.Checked Then
                    ' WEEKLY
                    DateItem.Pattern = Pabo.Calendar.mcDayInfoRecurrence.Weekly
                    DateItem.BackColor1 = Color.DarkGoldenrod
                    ' Ask until what date
                    Using dlg As frmCalendarEndDate = New frmCalendarEndDate
                        Dim dR As DialogResult = dlg.ShowDialog
                        If dR = Windows.Forms.DialogResult.Cancel Then
                            ' Cancelling returns before the item is added, leaving the day
                            ' unmarked and lblSet unchanged.
                            Return
                        Else
                            If dlg.chkNoEndDate.Checked Then
                                Dim RangeEndDate As DateTime
                                ' "No end date" uses a fixed far date parsed with the invariant
                                ' culture, so the result does not depend on the machine's locale.
                                DateTime.TryParseExact("01-01-2099", "dd-MM-yyyy", CultureInfo.InvariantCulture, DateTimeStyles.None, RangeEndDate)
                                DateItem.Range = RangeEndDate
                            Else
                                DateItem.Range = dlg.DateTimePicker1.Value
                            End If
                        End If
                    End Using
                ElseIf optMonthly.Checked Then
                    ' MONTHLY
                    DateItem.Pattern = Pabo.Calendar.mcDayInfoRecurrence.Monthly
                    DateItem.BackColor1 = Color.Purple
                    ' Ask until what date
                    Using dlg As frmCalendarEndDate = New frmCalendarEndDate
                        Dim dR As DialogResult = dlg.ShowDialog
                        If dR = Windows.Forms.DialogResult.Cancel Then
                            Return
                        Else
                            If dlg.chkNoEndDate.Checked Then
                                Dim RangeEndDate As DateTime
                                DateTime.TryParseExact("01-01-2099", "dd-MM-yyyy", CultureInfo.InvariantCulture, DateTimeStyles.None, RangeEndDate)
                                DateItem.Range = RangeEndDate
                            Else
                                DateItem.Range = dlg.DateTimePicker1.Value
                            End If
                        End If
                    End Using
                End If
                ' ---------------
                ' Set it 
                myCal.Dates.Add(DateItem)
                myCal.Refresh()
            Else

                ' Removes the first date item found for that day.
                myCal.Dates.Remove(myCal.GetDateInfo(e.Date)(0))
            End If

            ' lblSet reflects whether at least one date item remains after the add or remove.
            If myCal.Dates.Count > 0 Then
                lblSet.Visible = True
            Else
                lblSet.Visible = False
            End If

        Catch ex As Exception
            ' Any error while adding or removing a date is shown to the user instead of
            ' propagating.
            MessageBox.Show(ex.Message, "Set Date", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub cmdToday_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdToday.Click
        ' Moves the calendar's selection to today's date.
        myCal.SelectDate(Now)
    End Sub
End Class
