' Fills the workflow drop-down from the global gWorkflows collection when the form loads, then
' restores every control from the positional string array garrData. Non-shared workflows are
' listed before shared ones. A workflow is listed only when its Enabled state is enabled, disabled
' or standby. Each garrData index maps to fixed controls, covering the target choice, enable
' state, interval, stable timer, run days and hours, fixed slots, hot folders, file options,
' filter, sort order and trigger value. The empty Catch swallows any failure, so controls set
' before the error keep their loaded values and the rest keep their design-time state.
Partial Public Class frmCommandSetWorkflow
    Inherits System.Windows.Forms.Form

    Private Sub frmCommandSetWorkflow_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try

            Dim strArray As String()
            Dim aWorkflow As clsWorkflow
            ' The collection is walked twice so that every non-shared name comes before any shared
            ' name in the combo. A workflow in any other Enabled state is left out of the list.
            For Each aWorkflow In gWorkflows
                If aWorkflow.isShared = False Then
                    If aWorkflow.Enabled = enumEnabled.eEnabled Or aWorkflow.Enabled = enumEnabled.eDisabled Or aWorkflow.Enabled = enumEnabled.eStandby Then
                        cmbWorkflows.Items.Add(aWorkflow.Name)
                    End If
                End If
            Next aWorkflow

            For Each aWorkflow In gWorkflows
                If aWorkflow.isShared = True Then
                    If aWorkflow.Enabled = enumEnabled.eEnabled Or aWorkflow.Enabled = enumEnabled.eDisabled Or aWorkflow.Enabled = enumEnabled.eStandby Then
                        cmbWorkflows.Items.Add(aWorkflow.Name)
                    End If
                End If
            Next aWorkflow

            ' Slot 0 picks the target workflow. "THIS", empty or any unknown value selects the
            ' current one, and only "OTHER" selects another.
            Select Case garrData(0)
                Case "THIS"
                    optCurrent.Checked = True
                Case "OTHER"
                    optOther.Checked = True
                Case Else
                    optCurrent.Checked = True
            End Select

            ' An empty boolean slot leaves its checkbox at its design-time state. A non-empty one
            ' goes through CBool, so "True", "False", "1" or "0" all work, but any other text
            ' throws and stops the rest of the loading.
            If garrData(1) <> "" Then cmbWorkflows.Text = garrData(1)
            If garrData(2) <> "" Then chkEnabledEnabled.Checked = CBool(garrData(2))
            ' Slot 3 encodes the enable state: "1" is enable, "2" is standby, and anything else,
            ' including empty, falls to disable.
            Select Case garrData(3)
                Case "2"
                    optEnableStandby.Checked = True
                Case "1"
                    optEnableEnable.Checked = True
                Case Else
                    optEnableDisable.Checked = True
            End Select

            If garrData(4) <> "" Then chkEnabledInterval.Checked = CBool(garrData(4))
            ' Text slots are assigned without an empty check, so an empty slot clears the box.
            txtScanInterval.Text = garrData(5)
            If garrData(6) <> "" Then chkEnabledStabletimer.Checked = CBool(garrData(6))
            txtStabletimer.Text = garrData(7)

            If garrData(8) <> "" Then chkEnabledRunDays.Checked = CBool(garrData(8))
            ' Slot 9 is a seven-character day mask with Monday first, each character read by
            ' CBool. For example, "1000001" checks Monday and Sunday. A shorter string makes
            ' Substring throw.
            If garrData(9) <> "" Then
                chkMonday.Checked = CBool(garrData(9).Substring(0, 1))
                chkTuesday.Checked = CBool(garrData(9).Substring(1, 1))
                chkWednesday.Checked = CBool(garrData(9).Substring(2, 1))
                chkThursday.Checked = CBool(garrData(9).Substring(3, 1))
                chkFriday.Checked = CBool(garrData(9).Substring(4, 1))
                chkSaturday.Checked = CBool(garrData(9).Substring(5, 1))
                chkSunday.Checked = CBool(garrData(9).Substring(6, 1))
            End If

            If garrData(10) <> "" Then chkEnabledRunHours.Checked = CBool(garrData(10))
            ' Slot 11 is a 24-character mask in which position n sets the checkbox for hour n. For
            ' example, position 13 sets chk13.
            If garrData(11) <> "" Then
                chk00.Checked = CBool(garrData(11).Substring(0, 1))
                chk01.Checked = CBool(garrData(11).Substring(1, 1))
                chk02.Checked = CBool(garrData(11).Substring(2, 1))
                chk03.Checked = CBool(garrData(11).Substring(3, 1))
                chk04.Checked = CBool(garrData(11).Substring(4, 1))
                chk05.Checked = CBool(garrData(11).Substring(5, 1))
                chk06.Checked = CBool(garrData(11).Substring(6, 1))
                chk07.Checked = CBool(garrData(11).Substring(7, 1))
                chk08.Checked = CBool(garrData(11).Substring(8, 1))
                chk09.Checked = CBool(garrData(11).Substring(9, 1))
                chk10.Checked = CBool(garrData(11).Substring(10, 1))
                chk11.Checked = CBool(garrData(11).Substring(11, 1))
                chk12.Checked = CBool(garrData(11).Substring(12, 1))
                chk13.Checked = CBool(garrData(11).Substring(13, 1))
                chk14.Checked = CBool(garrData(11).Substring(14, 1))
                chk15.Checked = CBool(garrData(11).Substring(15, 1))
                chk16.Checked = CBool(garrData(11).Substring(16, 1))
                chk17.Checked = CBool(garrData(11).Substring(17, 1))
                chk18.Checked = CBool(garrData(11).Substring(18, 1))
                chk19.Checked = CBool(garrData(11).Substring(19, 1))
                chk20.Checked = CBool(garrData(11).Substring(20, 1))
                chk21.Checked = CBool(garrData(11).Substring(21, 1))
                chk22.Checked = CBool(garrData(11).Substring(22, 1))
                chk23.Checked = CBool(garrData(11).Substring(23, 1))
            End If

            If garrData(12) <> "" Then chkEnabledFixed.Checked = CBool(garrData(12))
            ' Slot 13 is a 12-character mask of five-minute marks, where position k sets the box
            ' for minute 5×k. For example, position 3 sets chkFS15.
            If garrData(13) <> "" Then
                chkFS00.Checked = CBool(garrData(13).Substring(0, 1))
                chkFS05.Checked = CBool(garrData(13).Substring(1, 1))
                chkFS10.Checked = CBool(garrData(13).Substring(2, 1))
                chkFS15.Checked = CBool(garrData(13).Substring(3, 1))
                chkFS20.Checked = CBool(garrData(13).Substring(4, 1))
                chkFS25.Checked = CBool(garrData(13).Substring(5, 1))
                chkFS30.Checked = CBool(garrData(13).Substring(6, 1))
                chkFS35.Checked = CBool(garrData(13).Substring(7, 1))
                chkFS40.Checked = CBool(garrData(13).Substring(8, 1))
                chkFS45.Checked = CBool(garrData(13).Substring(9, 1))
                chkFS50.Checked = CBool(garrData(13).Substring(10, 1))
                chkFS55.Checked = CBool(garrData(13).Substring(11, 1))
            End If

            If garrData(14) <> "" Then chkEnabledHotfolder.Checked = CBool(garrData(14))

            If garrData(15) <> "" Then
                ' Slot 15 holds one folder or a semicolon-separated list. Only a string with no
                ' semicolon goes into Text. Otherwise every non-empty piece becomes an item, so
                ' "A;;B;" adds A and B, and even "A;" splits into two pieces and adds A as a
                ' single item.
                strArray = garrData(15).Split(";"c)
                If strArray.Length = 1 Then
                    cmbHotfolder.Text = strArray(0)
                Else
                    For Each s As String In strArray
                        If s <> "" Then
                            cmbHotfolder.Items.Add(s)
                        End If
                    Next
                End If
                ' The first listed folder is selected, and more than one listed folder also turns
                ' the box khaki.
                If cmbHotfolder.Items.Count > 0 Then cmbHotfolder.SelectedIndex = 0
                If cmbHotfolder.Items.Count > 1 Then
                    cmbHotfolder.BackColor = Color.Khaki
                End If
            End If

            If garrData(16) <> "" Then chkEnabledHotfolderOptions.Checked = CBool(garrData(16))
            If garrData(17) <> "" Then chkIncludeSubdir.Checked = CBool(garrData(17))
            If garrData(18) <> "" Then chkAllowLockedFiles.Checked = CBool(garrData(18))
            If garrData(19) <> "" Then chkIncludeHidden.Checked = CBool(garrData(19))
            If garrData(20) <> "" Then chkSingleFileHandling.Checked = CBool(garrData(20))
            If garrData(21) <> "" Then chkEnabledFilter.Checked = CBool(garrData(21))
            txtFilter.Text = garrData(22)
            If garrData(23) <> "" Then chkEnabledSortOrder.Checked = CBool(garrData(23))
            ' Slot 24 names the sort order. An empty or unrecognised value falls back to oldest
            ' first.
            Select Case garrData(24)
                Case "NEWEST"
                    optSortNewestFirst.Checked = True
                Case "SMALLEST"
                    optSortSmallesFirst.Checked = True
                Case "BIGGEST"
                    optSortBiggestFirst.Checked = True
                Case "AZ"
                    optSortAZ.Checked = True
                Case "ZA"
                    optSortZA.Checked = True
                Case Else
                    optSortOldestFirst.Checked = True
            End Select
            If garrData(25) <> "" Then chkEnabledValue.Checked = CBool(garrData(25))
            txtWorkflowValue.Text = garrData(26)
            ' Slot 27 has no Else branch, so any value other than "TRUE" or "FALSE" leaves both
            ' trigger options at their design-time state.
            Select Case garrData(27)
                Case "TRUE"
                    optTriggerTrue.Checked = True
                Case "FALSE"
                    optTriggerFalse.Checked = True
            End Select

        Catch ex As Exception

        End Try
    End Sub

End Class
