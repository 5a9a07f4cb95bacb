' Loads the currently selected workflow's stored settings into the Workflow Properties form
' controls. It fills the on-error workflow list, then fills the tracking group list from a remote
' server or a local WEB database. It decodes the run-day, calendar, hour and five-minute flag
' strings into checkboxes and calendar items. It reads only from gSelectedWorkflow and the other
' globals, except that too-short flag strings are padded in place on the workflow object. Any
' exception stops loading at that point and is shown in a message box.
Imports System.Globalization
Imports Pabo.Calendar

Partial Public Class frmProperties
    Inherits System.Windows.Forms.Form

    Private Sub FormInit()
        Try
            Me.Text = "Workflow Properties • " & gSelectedWorkflow.Name

            ' Only workflows in standby are offered as on-error targets, after a leading "None"
            ' entry that is also the default selection.
            cmbOnErrorWorkflow.Items.Clear()
            cmbOnErrorWorkflow.Items.Add("None")
            For Each flow As clsWorkflow In gWorkflows
                If flow.Enabled = enumEnabled.eStandby Then
                    cmbOnErrorWorkflow.Items.Add(flow.Name)
                End If
            Next
            cmbOnErrorWorkflow.Text = "None"

            ' The tracking panel is hidden when either the DBO flag or tracking in the
            ' configuration is False; otherwise both lists are rebuilt, with "[Disabled]" as the
            ' default group.
            If gInfo.DBO = False Or gConfiguration.Tracking = False Then
                panelMain.Visible = False
            Else
                listSteps.Items.Clear()
                cmbTrackingGroup.Items.Clear()
                cmbTrackingGroup.Items.Add("[Disabled]")
                cmbTrackingGroup.Text = "[Disabled]"

                'REMOTE
                If gRemoteConnected = True And Not frmMain.lRemoteServer = "localhost" Then
                    If RemoteAlive() = True Then
                        For Each group As String In frmMain.server.TrackingLoadGroups(frmMain.serverSessionID, GetWEBinfo(gDatabasePresets.Item("WEB")))
                            cmbTrackingGroup.Items.Add(group)
                        Next
                    Else
                        RemoteDie()
                    End If
                Else
                    ' Local path: the WEB preset database is queried for every group except
                    ' '@System Tracking', in name order, and the handle is closed only when the
                    ' open succeeded.
                    If OpenWEBDatabase(gDatabasePresets.Item("WEB"), False, True) = True Then
                        If gDatabase.Item("WEB").Query("SELECT * FROM WEB_GROUPS WHERE colName<>'@System Tracking' ORDER BY colName") = True Then
                            For Each _row As DataRow In gDatabase.Item("WEB").ReadDataset.Tables(0).Rows
                                ' Appending "" makes the field value a String before it is added
                                ' as a combo item.
                                cmbTrackingGroup.Items.Add(_row("colName") & "")
                            Next
                        End If
                        dbCloseHandle("WEB")
                    End If

                End If

                ' A saved group or flow is selected only if it is already an item of its list; a
                ' name that is missing or no longer exists leaves the default selection.
                If Not gSelectedWorkflow.TrackingGroup = "" Then
                    If cmbTrackingGroup.Items.Contains(gSelectedWorkflow.TrackingGroup) Then
                        cmbTrackingGroup.Text = gSelectedWorkflow.TrackingGroup
                    End If
                End If
                If Not gSelectedWorkflow.TrackingFlow = "" Then
                    If cmbTrackingFlow.Items.Contains(gSelectedWorkflow.TrackingFlow) Then
                        cmbTrackingFlow.Text = gSelectedWorkflow.TrackingFlow
                    End If
                End If
            End If
            chkReportingOnly.Checked = gSelectedWorkflow.TrackingReportingOnly

            ' Exactly one of the three option buttons is checked for the three known enabled
            ' states; any other value leaves them unchanged.
            Select Case gSelectedWorkflow.Enabled
                Case enumEnabled.eDisabled
                    optDisabled.Checked = True
                Case enumEnabled.eEnabled
                    optEnabled.Checked = True
                Case enumEnabled.eStandby
                    optStandby.Checked = True
            End Select


            If Not gSelectedWorkflow.OnErrorWorkflow = "" Then
                If cmbOnErrorWorkflow.Items.Contains(gSelectedWorkflow.OnErrorWorkflow) Then
                    cmbOnErrorWorkflow.Text = gSelectedWorkflow.OnErrorWorkflow
                End If
            End If

            txtDescription.Text = gSelectedWorkflow.Description

            ' The first seven characters of RunDays are Monday-to-Sunday flags. A string shorter
            ' than seven is padded with ones, so missing days default to checked; for example "10"
            ' becomes "101111111", giving Monday on, Tuesday off, and the rest on. The padding is
            ' written back to the workflow.
            If Not gSelectedWorkflow.RunDays = "" Then
                If gSelectedWorkflow.RunDays.Length < 7 Then gSelectedWorkflow.RunDays &= "1111111"
                chkMonday.Checked = CBool(gSelectedWorkflow.RunDays.Substring(0, 1))
                chkTuesday.Checked = CBool(gSelectedWorkflow.RunDays.Substring(1, 1))
                chkWednesday.Checked = CBool(gSelectedWorkflow.RunDays.Substring(2, 1))
                chkThursday.Checked = CBool(gSelectedWorkflow.RunDays.Substring(3, 1))
                chkFriday.Checked = CBool(gSelectedWorkflow.RunDays.Substring(4, 1))
                chkSaturday.Checked = CBool(gSelectedWorkflow.RunDays.Substring(5, 1))
                chkSunday.Checked = CBool(gSelectedWorkflow.RunDays.Substring(6, 1))
            End If

            chkNoPairing.Checked = gSelectedWorkflow.NoPairing

            ' After the day flags, RunDays can carry rule fields separated by MASTER_SEP_7. Field
            ' 1 equal to "1" selects optRUN, and any other value selects optNORUN. Field 3 lists
            ' special dates.
            If gSelectedWorkflow.RunDays.Contains(MASTER_SEP_7) = True Then
                Dim rules() As String = Split(gSelectedWorkflow.RunDays, MASTER_SEP_7, , CompareMethod.Text)

                If rules(1) = "1" Then
                    optRUN.Checked = True
                Else
                    optNORUN.Checked = True
                End If

                Dim mydate As Date
                ' Special dates are '#'-separated entries of the form
                ' "dd-MM-yyyy:Pattern[:dd-MM-yyyy]", and they are read only when field 3 contains
                ' a '#'. An unparsable date leaves mydate at Date.MinValue.
                If rules(3).Contains("#") Then
                    Dim SpecialDays() As String = rules(3).Split(CChar("#"))
                    For Each specdate As String In SpecialDays
                        If Not specdate = "" Then
                            Dim parts() As String = specdate.Split(CChar(":"))
                            Date.TryParseExact(parts(0), "dd-MM-yyyy", CultureInfo.InvariantCulture, DateTimeStyles.None, mydate)
                            Dim bolditem As New DateItem()
                            bolditem.Date = mydate
                            bolditem.DateColor = Color.White

                            ' None, Weekly and Monthly each get their own colour. Weekly and
                            ' Monthly also take an end date from the third part; because
                            ' bolditem.Date was already assigned a copy, reusing mydate here does
                            ' not change it. An unknown pattern adds the item with no pattern set.
                            Select Case parts(1)
                                Case "None"
                                    bolditem.Pattern = mcDayInfoRecurrence.None
                                    bolditem.BackColor1 = Color.Blue
                                Case "Weekly"
                                    bolditem.Pattern = mcDayInfoRecurrence.Weekly
                                    bolditem.BackColor1 = Color.DarkGoldenrod
                                    Date.TryParseExact(parts(2), "dd-MM-yyyy", CultureInfo.InvariantCulture, DateTimeStyles.None, mydate)
                                    bolditem.Range = mydate
                                Case "Monthly"
                                    bolditem.Pattern = mcDayInfoRecurrence.Monthly
                                    bolditem.BackColor1 = Color.Purple
                                    Date.TryParseExact(parts(2), "dd-MM-yyyy", CultureInfo.InvariantCulture, DateTimeStyles.None, mydate)
                                    bolditem.Range = mydate
                            End Select

                            Me.myCal.Dates.Add(bolditem)
                        End If
                    Next
                    ' The label shows whenever the calendar holds any date item, counting items
                    ' added here and any it already held.
                    If Me.myCal.Dates.Count > 0 Then
                        Me.lblSet.Visible = True
                    Else
                        Me.lblSet.Visible = False
                    End If


                End If


            End If

            Me.myCal.SelectDate(Now)

            ' RunTime holds one flag per hour from 00 to 23 and is padded with ones to at least 24
            ' characters the same way as RunDays, so unset hours default to enabled.
            If Not gSelectedWorkflow.RunTime = "" Then
                If gSelectedWorkflow.RunTime.Length < 24 Then gSelectedWorkflow.RunTime &= "111111111111111111111111"

                chk00.Checked = CBool(gSelectedWorkflow.RunTime.Substring(0, 1))
                chk01.Checked = CBool(gSelectedWorkflow.RunTime.Substring(1, 1))
                chk02.Checked = CBool(gSelectedWorkflow.RunTime.Substring(2, 1))
                chk03.Checked = CBool(gSelectedWorkflow.RunTime.Substring(3, 1))
                chk04.Checked = CBool(gSelectedWorkflow.RunTime.Substring(4, 1))
                chk05.Checked = CBool(gSelectedWorkflow.RunTime.Substring(5, 1))
                chk06.Checked = CBool(gSelectedWorkflow.RunTime.Substring(6, 1))
                chk07.Checked = CBool(gSelectedWorkflow.RunTime.Substring(7, 1))
                chk08.Checked = CBool(gSelectedWorkflow.RunTime.Substring(8, 1))
                chk09.Checked = CBool(gSelectedWorkflow.RunTime.Substring(9, 1))
                chk10.Checked = CBool(gSelectedWorkflow.RunTime.Substring(10, 1))
                chk11.Checked = CBool(gSelectedWorkflow.RunTime.Substring(11, 1))
                chk12.Checked = CBool(gSelectedWorkflow.RunTime.Substring(12, 1))
                chk13.Checked = CBool(gSelectedWorkflow.RunTime.Substring(13, 1))
                chk14.Checked = CBool(gSelectedWorkflow.RunTime.Substring(14, 1))
                chk15.Checked = CBool(gSelectedWorkflow.RunTime.Substring(15, 1))
                chk16.Checked = CBool(gSelectedWorkflow.RunTime.Substring(16, 1))
                chk17.Checked = CBool(gSelectedWorkflow.RunTime.Substring(17, 1))
                chk18.Checked = CBool(gSelectedWorkflow.RunTime.Substring(18, 1))
                chk19.Checked = CBool(gSelectedWorkflow.RunTime.Substring(19, 1))
                chk20.Checked = CBool(gSelectedWorkflow.RunTime.Substring(20, 1))
                chk21.Checked = CBool(gSelectedWorkflow.RunTime.Substring(21, 1))
                chk22.Checked = CBool(gSelectedWorkflow.RunTime.Substring(22, 1))
                chk23.Checked = CBool(gSelectedWorkflow.RunTime.Substring(23, 1))

            End If

            ' Fixed scheduling always starts unchecked with its navigation disabled, regardless of
            ' the Fixed flags loaded below.
            lblInterval.Visible = True
            chkFSenabled.Checked = False
            navFixedScheduling.Enabled = False

            cmbInterval.Text = gSelectedWorkflow.Interval
            ' Fixed holds twelve flags, one per five-minute mark from :00 to :55. For example,
            ' index 3 maps to chkFS15. It is padded with ones to at least 12 characters.
            If Not gSelectedWorkflow.Fixed = "" Then
                If gSelectedWorkflow.Fixed.Length < 12 Then gSelectedWorkflow.Fixed &= "111111111111"
                chkFS00.Checked = CBool(gSelectedWorkflow.Fixed.Substring(0, 1))
                chkFS05.Checked = CBool(gSelectedWorkflow.Fixed.Substring(1, 1))
                chkFS10.Checked = CBool(gSelectedWorkflow.Fixed.Substring(2, 1))
                chkFS15.Checked = CBool(gSelectedWorkflow.Fixed.Substring(3, 1))
                chkFS20.Checked = CBool(gSelectedWorkflow.Fixed.Substring(4, 1))
                chkFS25.Checked = CBool(gSelectedWorkflow.Fixed.Substring(5, 1))
                chkFS30.Checked = CBool(gSelectedWorkflow.Fixed.Substring(6, 1))
                chkFS35.Checked = CBool(gSelectedWorkflow.Fixed.Substring(7, 1))
                chkFS40.Checked = CBool(gSelectedWorkflow.Fixed.Substring(8, 1))
                chkFS45.Checked = CBool(gSelectedWorkflow.Fixed.Substring(9, 1))
                chkFS50.Checked = CBool(gSelectedWorkflow.Fixed.Substring(10, 1))
                chkFS55.Checked = CBool(gSelectedWorkflow.Fixed.Substring(11, 1))
            End If

            chkAutoLog.Checked = gSelectedWorkflow.AutoLog

            ' The stop-on-error value is shown as text in a text box.
            txtAutoStop.Text = gSelectedWorkflow.StopOnError.ToString

            chkRunOnce.Checked = gSelectedWorkflow.poolingRunOnce
        Catch ex As Exception
            ' Controls not yet set when the exception occurred keep their previous values.
            MessageBox.Show(ex.Message, "Workflow Properties Load", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
