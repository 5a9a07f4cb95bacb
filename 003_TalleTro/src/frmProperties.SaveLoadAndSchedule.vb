' Copies the settings shown in the workflow properties dialog into the shared gSelectedWorkflow
' object when OK is pressed, then marks gDocument as changed and closes the dialog with an OK
' result. The save packs the day, hour and fixed-minute checkbox groups into flag strings. It sets
' the icon and tooltip of the first node in frmMain.diaWorkflow from the enabled state and
' pairing, and derives the trigger type from the interval text. The remaining handlers set the
' colours before FormInit on load, focus the description when shown, switch the fixed-scheduling
' panel on or off, and check or clear whole checkbox groups through SetDays, SetHours and
' SetFixed.
Imports MindFusion.Diagramming
Imports Pabo.Calendar

Partial Public Class frmProperties
    Inherits System.Windows.Forms.Form

    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' Any exception is shown in a message box, and DialogResult is then not set, so the dialog
        ' stays open with whatever fields were already written to gSelectedWorkflow.
        Try
            ' Check tracking
            If gInfo.DBO And gConfiguration.Tracking Then
                gSelectedWorkflow.TrackingGroup = cmbTrackingGroup.Text
                ' A group of "[Disabled]" or an empty group means no tracking, so the flow is
                ' cleared and the step reset to 0 in the Else branch instead of being validated.
                If Not gSelectedWorkflow.TrackingGroup = "[Disabled]" And Not gSelectedWorkflow.TrackingGroup = "" Then
                    ' A missing flow or step stops the save and switches to the tracking page. The
                    ' group name has already been stored by this point and stays stored.
                    If cmbTrackingFlow.SelectedItem Is Nothing Then
                        MessageBox.Show("No tracking flow selected!", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        navProperties.SelectedPage = pageTracking
                        Exit Sub
                    Else
                        gSelectedWorkflow.TrackingFlow = cmbTrackingFlow.Text
                    End If

                    If listSteps.SelectedItem Is Nothing Then
                        MessageBox.Show("No tracking step selected!", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        navProperties.SelectedPage = pageTracking
                        Exit Sub
                    Else
                        ' TrackingStep is one-based, so the first list entry (SelectedIndex 0) is
                        ' saved as step 1, and 0 is left free to mean no step.
                        gSelectedWorkflow.TrackingStep = listSteps.SelectedIndex + 1
                    End If

                    If listSteps.SelectedItem Is Nothing Then
                        MessageBox.Show("No Tracking Step selected!", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                Else
                    gSelectedWorkflow.TrackingFlow = ""
                    gSelectedWorkflow.TrackingStep = 0
                End If
            End If

            ' These two flags are saved before the enabled-state branch because the pairing test
            ' below reads NoPairing from gSelectedWorkflow.
            gSelectedWorkflow.TrackingReportingOnly = chkReportingOnly.Checked
            gSelectedWorkflow.NoPairing = chkNoPairing.Checked
            If optEnabled.Checked Then
                gSelectedWorkflow.Enabled = enumEnabled.eEnabled
                ' Item 0 of the diagram's node list is treated as the workflow start node and cast
                ' to IconNodeRoot; an empty diagram skips the icon update.
                If frmMain.diaWorkflow.Nodes.Count > 0 Then
                    Dim node As IconNodeRoot = frmMain.diaWorkflow.Nodes.Item(0)
                    ' The tooltip is rebuilt from its base text on every save, so the pairing line
                    ' is replaced rather than appended again.
                    node.ToolTip = "Startpoint of Workflow" & vbCrLf & "(Double-click to set workflow-properties)"
                    ' The paired icon is used only when CheckIfPaired("") returns true and pairing
                    ' is not switched off. Because And does not short-circuit, CheckIfPaired runs
                    ' even when NoPairing is set.
                    If CheckIfPaired("") And gSelectedWorkflow.NoPairing = False Then
                        node.Icon = frmLib.picStartPaired.Image
                        node.ToolTip = node.ToolTip & vbCrLf & vbCrLf & "Workflow is paired."
                    Else
                        node.Icon = frmLib.picStartWorkflow.Image
                        node.ToolTip = node.ToolTip & vbCrLf & vbCrLf & "Workflow is NOT paired."
                    End If
                End If
            ElseIf optDisabled.Checked Then ' disabled
                ' The disabled branch changes only the icon; the node keeps whatever tooltip it
                ' had before.
                gSelectedWorkflow.Enabled = enumEnabled.eDisabled
                If frmMain.diaWorkflow.Nodes.Count > 0 Then
                    Dim node As IconNodeRoot = frmMain.diaWorkflow.Nodes.Item(0)
                    node.Icon = frmLib.picStartDisabled.Image
                End If
            ElseIf optStandby.Checked Then
                ' Standby mirrors the enabled branch but uses the standby icons.
                gSelectedWorkflow.Enabled = enumEnabled.eStandby
                If frmMain.diaWorkflow.Nodes.Count > 0 Then
                    Dim node As IconNodeRoot = frmMain.diaWorkflow.Nodes.Item(0)
                    node.ToolTip = "Startpoint of Workflow" & vbCrLf & "(Double-click to set workflow-properties)"
                    If CheckIfPaired("") And gSelectedWorkflow.NoPairing = False Then
                        node.Icon = frmLib.picStandbyPaired.Image
                        node.ToolTip = node.ToolTip & vbCrLf & vbCrLf & "Workflow is paired."
                    Else
                        node.ToolTip = node.ToolTip & vbCrLf & vbCrLf & "Workflow is NOT paired."
                        node.Icon = frmLib.picStartStandby.Image
                    End If
                End If
            End If
            gSelectedWorkflow.Description = txtDescription.Text
            ' The interval is kept as the raw combo text. Its markers and characters later decide
            ' the trigger type.
            gSelectedWorkflow.Interval = cmbInterval.Text

            ' Rundays ===============================================================
            If chkMonday.Checked Then
                ' RunDays starts with seven flags, Monday through Sunday; for example, Monday to
                ' Friday checked gives "1111100". The first assignment replaces the old value, and
                ' every later one appends.
                gSelectedWorkflow.RunDays = "1"
            Else
                gSelectedWorkflow.RunDays = "0"
            End If
            If chkTuesday.Checked Then
                gSelectedWorkflow.RunDays &= "1"
            Else
                gSelectedWorkflow.RunDays &= "0"
            End If
            If chkWednesday.Checked Then
                gSelectedWorkflow.RunDays &= "1"
            Else
                gSelectedWorkflow.RunDays &= "0"
            End If
            If chkThursday.Checked Then
                gSelectedWorkflow.RunDays &= "1"
            Else
                gSelectedWorkflow.RunDays &= "0"
            End If
            If chkFriday.Checked Then
                gSelectedWorkflow.RunDays &= "1"
            Else
                gSelectedWorkflow.RunDays &= "0"
            End If
            If chkSaturday.Checked Then
                gSelectedWorkflow.RunDays &= "1"
            Else
                gSelectedWorkflow.RunDays &= "0"
            End If
            If chkSunday.Checked Then
                gSelectedWorkflow.RunDays &= "1"
            Else
                gSelectedWorkflow.RunDays &= "0"
            End If

            If optRUN.Checked Then
                ' After the day flags come MASTER_SEP_7 and a single flag for optRUN, giving for
                ' example "1111100" + separator + "1".
                gSelectedWorkflow.RunDays &= MASTER_SEP_7 & "1"
            Else
                gSelectedWorkflow.RunDays &= MASTER_SEP_7 & "0"
            End If

            ' Add a separator if no calendar date available
            ' This is done in 2 steps for backward compatibility
            gSelectedWorkflow.RunDays &= MASTER_SEP_7 & MASTER_SEP_7

            For Each day As DateItem In myCal.Dates
                ' Each calendar entry is written as start date, colon, pattern, colon, range date
                ' in dd-MM-yyyy form, and ends with "#". With no entries, RunDays ends with the
                ' two separators appended just above.
                gSelectedWorkflow.RunDays &= Format(day.Date, "dd-MM-yyyy") & ":" & day.Pattern.ToString & ":" & Format(day.Range, "dd-MM-yyyy") & "#"
            Next

            ' Hours================================================================
            If chk00.Checked Then
                ' RunTime is 24 flags whose position equals the hour. For example, only chk08 and
                ' chk17 checked gives '1' at positions 8 and 17 and '0' everywhere else.
                gSelectedWorkflow.RunTime = "1"
            Else
                gSelectedWorkflow.RunTime = "0"
            End If
            If chk01.Checked Then
                gSelectedWorkflow.RunTime &= "1"
            Else
                gSelectedWorkflow.RunTime &= "0"
            End If
            If chk02.Checked Then
                gSelectedWorkflow.RunTime &= "1"
            Else
                gSelectedWorkflow.RunTime &= "0"
            End If
            If chk03.Checked Then
                gSelectedWorkflow.RunTime &= "1"
            Else
                gSelectedWorkflow.RunTime &= "0"
            End If
            If chk04.Checked Then
                gSelectedWorkflow.RunTime &= "1"
            Else
                gSelectedWorkflow.RunTime &= "0"
            End If
            If chk05.Checked Then
                gSelectedWorkflow.RunTime &= "1"
            Else
                gSelectedWorkflow.RunTime &= "0"
            End If
            If chk06.Checked Then
                gSelectedWorkflow.RunTime &= "1"
            Else
                gSelectedWorkflow.RunTime &= "0"
            End If
            If chk07.Checked Then
                gSelectedWorkflow.RunTime &= "1"
            Else
                gSelectedWorkflow.RunTime &= "0"
            End If
            If chk08.Checked Then
                gSelectedWorkflow.RunTime &= "1"
            Else
                gSelectedWorkflow.RunTime &= "0"
            End If
            If chk09.Checked Then
                gSelectedWorkflow.RunTime &= "1"
            Else
                gSelectedWorkflow.RunTime &= "0"
            End If
            If chk10.Checked Then
                gSelectedWorkflow.RunTime &= "1"
            Else
                gSelectedWorkflow.RunTime &= "0"
            End If
            If chk11.Checked Then
                gSelectedWorkflow.RunTime &= "1"
            Else
                gSelectedWorkflow.RunTime &= "0"
            End If
            If chk12.Checked Then
                gSelectedWorkflow.RunTime &= "1"
            Else
                gSelectedWorkflow.RunTime &= "0"
            End If
            If chk13.Checked Then
                gSelectedWorkflow.RunTime &= "1"
            Else
                gSelectedWorkflow.RunTime &= "0"
            End If
            If chk14.Checked Then
                gSelectedWorkflow.RunTime &= "1"
            Else
                gSelectedWorkflow.RunTime &= "0"
            End If
            If chk15.Checked Then
                gSelectedWorkflow.RunTime &= "1"
            Else
                gSelectedWorkflow.RunTime &= "0"
            End If
            If chk16.Checked Then
                gSelectedWorkflow.RunTime &= "1"
            Else
                gSelectedWorkflow.RunTime &= "0"
            End If
            If chk17.Checked Then
                gSelectedWorkflow.RunTime &= "1"
            Else
                gSelectedWorkflow.RunTime &= "0"
            End If
            If chk18.Checked Then
                gSelectedWorkflow.RunTime &= "1"
            Else
                gSelectedWorkflow.RunTime &= "0"
            End If
            If chk19.Checked Then
                gSelectedWorkflow.RunTime &= "1"
            Else
                gSelectedWorkflow.RunTime &= "0"
            End If
            If chk20.Checked Then
                gSelectedWorkflow.RunTime &= "1"
            Else
                gSelectedWorkflow.RunTime &= "0"
            End If
            If chk21.Checked Then
                gSelectedWorkflow.RunTime &= "1"
            Else
                gSelectedWorkflow.RunTime &= "0"
            End If
            If chk22.Checked Then
                gSelectedWorkflow.RunTime &= "1"
            Else
                gSelectedWorkflow.RunTime &= "0"
            End If
            If chk23.Checked Then
                gSelectedWorkflow.RunTime &= "1"
            Else
                gSelectedWorkflow.RunTime &= "0"
            End If

            ' Save Fixed Scheduling
            ' ===================================================
            If chkFS00.Checked Then
                ' Fixed is 12 flags for minutes 0, 5, up to 55, where the minute is the position
                ' times 5. For example, chkFS00 and chkFS30 checked give "100000100000".
                gSelectedWorkflow.Fixed = "1"
            Else
                gSelectedWorkflow.Fixed = "0"
            End If
            If chkFS05.Checked Then
                gSelectedWorkflow.Fixed &= "1"
            Else
                gSelectedWorkflow.Fixed &= "0"
            End If
            If chkFS10.Checked Then
                gSelectedWorkflow.Fixed &= "1"
            Else
                gSelectedWorkflow.Fixed &= "0"
            End If
            If chkFS15.Checked Then
                gSelectedWorkflow.Fixed &= "1"
            Else
                gSelectedWorkflow.Fixed &= "0"
            End If
            If chkFS20.Checked Then
                gSelectedWorkflow.Fixed &= "1"
            Else
                gSelectedWorkflow.Fixed &= "0"
            End If
            If chkFS25.Checked Then
                gSelectedWorkflow.Fixed &= "1"
            Else
                gSelectedWorkflow.Fixed &= "0"
            End If
            If chkFS30.Checked Then
                gSelectedWorkflow.Fixed &= "1"
            Else
                gSelectedWorkflow.Fixed &= "0"
            End If
            If chkFS35.Checked Then
                gSelectedWorkflow.Fixed &= "1"
            Else
                gSelectedWorkflow.Fixed &= "0"
            End If
            If chkFS40.Checked Then
                gSelectedWorkflow.Fixed &= "1"
            Else
                gSelectedWorkflow.Fixed &= "0"
            End If
            If chkFS45.Checked Then
                gSelectedWorkflow.Fixed &= "1"
            Else
                gSelectedWorkflow.Fixed &= "0"
            End If
            If chkFS50.Checked Then
                gSelectedWorkflow.Fixed &= "1"
            Else
                gSelectedWorkflow.Fixed &= "0"
            End If
            If chkFS55.Checked Then
                gSelectedWorkflow.Fixed &= "1"
            Else
                gSelectedWorkflow.Fixed &= "0"
            End If

            ' Only the exact text "*FIXED*" is checked here. It is rejected when all twelve minute
            ' flags are "0", because such a workflow would have no run minute. Interval texts that
            ' merely contain ":FIXED" pass without this check.
            If gSelectedWorkflow.Interval = "*FIXED*" And gSelectedWorkflow.Fixed = "000000000000" Then
                MessageBox.Show("No run-times configured for Fixed Scheduling!", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            gSelectedWorkflow.AutoLog = chkAutoLog.Checked
            ' Empty or non-numeric text is written back to the box as "0" before parsing. Text
            ' that IsNumeric accepts but Integer.Parse rejects, such as a decimal, throws and ends
            ' in the Catch.
            If txtAutoStop.Text = "" Or Not IsNumeric(txtAutoStop.Text) Then txtAutoStop.Text = "0"
            gSelectedWorkflow.StopOnError = Integer.Parse(txtAutoStop.Text)
            gSelectedWorkflow.OnErrorWorkflow = cmbOnErrorWorkflow.Text

            ' The run-once flag is honoured only while its checkbox is visible; a hidden box
            ' always saves False, whatever its Checked state.
            If chkRunOnce.Visible Then
                gSelectedWorkflow.poolingRunOnce = chkRunOnce.Checked
            Else
                gSelectedWorkflow.poolingRunOnce = False
            End If

            ' set triggertype
            If gSelectedWorkflow.Interval = "*ON-STARTUP*" Then
                gSelectedWorkflow.TriggerType = enumTriggerType.eStartup
            ElseIf gSelectedWorkflow.Interval = "*ON-SHUTDOWN*" Then
                gSelectedWorkflow.TriggerType = enumTriggerType.eShutdown
            ElseIf gSelectedWorkflow.Interval = "*FIXED*" OrElse gSelectedWorkflow.Interval.Contains(":FIXED") Then
                gSelectedWorkflow.TriggerType = enumTriggerType.eFixed
            Else
                ' eNormal is the default, for example for a plain "30". Text containing both "-"
                ' and ":" becomes eDateTime, text with only "-" becomes eDate, and text with only
                ' ":", such as "08:30", becomes eTime.
                gSelectedWorkflow.TriggerType = enumTriggerType.eNormal
                If gSelectedWorkflow.Interval.Contains(":") Or gSelectedWorkflow.Interval.Contains("-") Then
                    If gSelectedWorkflow.Interval.Contains(":") And gSelectedWorkflow.Interval.Contains("-") Then
                        gSelectedWorkflow.TriggerType = enumTriggerType.eDateTime
                    ElseIf gSelectedWorkflow.Interval.Contains("-") Then
                        gSelectedWorkflow.TriggerType = enumTriggerType.eDate
                    ElseIf gSelectedWorkflow.Interval.Contains(":") Then
                        gSelectedWorkflow.TriggerType = enumTriggerType.eTime
                    End If
                End If
            End If

            ' The document is flagged as changed before the OK result is set, so every path that
            ' reaches the OK result also marks the document modified.
            gDocument.Changed()
            Me.DialogResult = DialogResult.OK
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Workflow Properties Save", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmdCancel_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Cancel only sets the dialog result; gSelectedWorkflow is written only by the OK handler,
        ' so nothing in this file changes it on cancel.
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub chkFSenabled_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFSenabled.CheckedChanged
        ' Turning fixed scheduling on or off overwrites the interval text: on sets "*FIXED*", and
        ' off resets it to "30", losing any interval typed before. The minute panel is usable only
        ' while the box is checked, and the interval label is hidden meanwhile.
        navFixedScheduling.Enabled = chkFSenabled.Checked
        lblInterval.Visible = Not chkFSenabled.Checked
        If chkFSenabled.Checked Then
            cmbInterval.Text = "*FIXED*"
        Else
            cmbInterval.Text = "30"
        End If
    End Sub

    Private Sub frmProperties_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        ' The colours of the three state options come from gConfigManager and are set before
        ' FormInit runs.
        optEnabled.StateCommon.ShortText.Color1 = gConfigManager.WorkflowColorEnabled
        optDisabled.StateCommon.ShortText.Color1 = gConfigManager.WorkflowColorDisabled
        optStandby.StateCommon.ShortText.Color1 = gConfigManager.WorkflowColorStandby

        FormInit()

    End Sub


    Private Sub frmProperties_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        ' Shown fires after Load, once the form is visible, so focusing and selecting the
        ' description here lets the user type over it straight away.
        txtDescription.Focus()
        txtDescription.SelectAll()
    End Sub

    Private Sub cmDaysSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmDaysSelectAll.Click
        SetDays(True)
    End Sub

    ''' <summary>
    ''' Sets all seven weekday boxes to one value; used by the day select-all and unselect-all
    ''' buttons.
    ''' </summary>
    Private Sub SetDays(ByVal bChecked As Boolean)
        chkMonday.Checked = bChecked
        chkTuesday.Checked = bChecked
        chkWednesday.Checked = bChecked
        chkThursday.Checked = bChecked
        chkFriday.Checked = bChecked
        chkSaturday.Checked = bChecked
        chkSunday.Checked = bChecked

    End Sub

    Private Sub cmDaysUnselectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmDaysUnselectAll.Click
        SetDays(False)
    End Sub

    ''' <summary>
    ''' Sets all 24 hour boxes to one value; the OK handler reads them back in the same order, 00 to
    ''' 23, to build RunTime.
    ''' </summary>
    Private Sub SetHours(ByVal bChecked As Boolean)
        chk00.Checked = bChecked
        chk01.Checked = bChecked
        chk02.Checked = bChecked
        chk03.Checked = bChecked
        chk04.Checked = bChecked
        chk05.Checked = bChecked
        chk06.Checked = bChecked
        chk07.Checked = bChecked
        chk08.Checked = bChecked
        chk09.Checked = bChecked
        chk10.Checked = bChecked
        chk11.Checked = bChecked
        chk12.Checked = bChecked
        chk13.Checked = bChecked
        chk14.Checked = bChecked
        chk15.Checked = bChecked
        chk16.Checked = bChecked
        chk17.Checked = bChecked
        chk18.Checked = bChecked
        chk19.Checked = bChecked
        chk20.Checked = bChecked
        chk21.Checked = bChecked
        chk22.Checked = bChecked
        chk23.Checked = bChecked

    End Sub

    Private Sub cmRunHoursSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmRunHoursSelectAll.Click
        SetHours(True)
    End Sub

    Private Sub cmRunHoursUnselectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmRunHoursUnselectAll.Click
        SetHours(False)
    End Sub

    ''' <summary>
    ''' Sets all twelve five-minute boxes to one value. Clearing them all while the interval is
    ''' "*FIXED*" makes the OK handler refuse the save.
    ''' </summary>
    Private Sub SetFixed(ByVal bChecked As Boolean)
        chkFS00.Checked = bChecked
        chkFS05.Checked = bChecked
        chkFS10.Checked = bChecked
        chkFS15.Checked = bChecked
        chkFS20.Checked = bChecked
        chkFS25.Checked = bChecked
        chkFS30.Checked = bChecked
        chkFS35.Checked = bChecked
        chkFS40.Checked = bChecked
        chkFS45.Checked = bChecked
        chkFS50.Checked = bChecked
        chkFS55.Checked = bChecked

    End Sub

    Private Sub cmFixedSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmFixedSelectAll.Click
        SetFixed(True)
    End Sub

    Private Sub cmFixedUnselectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmFixedUnselectAll.Click
        SetFixed(False)
    End Sub
End Class
