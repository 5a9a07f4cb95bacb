' These handlers drive the context menu of the three service lists and the bulk actions that stop
' or restart services once they are idle. Pressing the mouse on a list records that list in
' mouseIndex and enables menu items from the selection count and each item's ImageKey status. The
' idle handlers turn _refresh off, call Wait4Refresh, then sweep the items in passes, calling
' ServiceStop or ServiceRestart and RefreshServices. A pass repeats while any item is still busy
' or pending or a call returns False. The Finally blocks always restore _refresh, the status label
' and the cursor.
Imports ComponentOwl.BetterListView
Partial Public Class frmManageServices
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every menu item is disabled first so nothing stays enabled from an earlier click. With one
    ''' item selected, its status image decides what is allowed: one "stopped" item enables only
    ''' Start and Change Description, and a "not_installed" item enables nothing. Other keys, such
    ''' as "disabled" or "pending", leave only Change Description. With several items selected,
    ''' every action except Change Description is enabled whatever the statuses are, because the
    ''' idle loops skip items whose status does not fit.
    ''' </summary>
    Private Sub list1_MouseDown(sender As Object, e As MouseEventArgs) Handles list1.MouseDown
        ' Auto-refresh is paused while the button is down and resumed by the matching MouseUp
        ' handler.
        _refresh = False
        ' The "when idle" handlers read mouseIndex to decide which list's SelectedItems they act
        ' on.
        mouseIndex = 1
        mnuServiceStart.Enabled = False
        mnuServiceStop.Enabled = False
        mnuServiceStopWhenIdle.Enabled = False
        mnuServiceRestart.Enabled = False
        mnuServiceRestartIdle.Enabled = False
        mnuServiceChangeDescription.Enabled = False
        If list1.SelectedItems.Count = 1 Then
            mnuServiceChangeDescription.Enabled = True
            Select Case list1.SelectedItems(0).ImageKey
                Case "running", "busy"
                    mnuServiceStop.Enabled = True
                    mnuServiceStopWhenIdle.Enabled = True
                    mnuServiceRestart.Enabled = True
                    mnuServiceRestartIdle.Enabled = True
                Case "stopped"
                    mnuServiceStart.Enabled = True
                Case "not_installed"
                    ' This overrides the Change Description enable set just above, so an
                    ' uninstalled service offers no actions at all.
                    mnuServiceChangeDescription.Enabled = False
            End Select
        ElseIf list1.SelectedItems.Count > 1 Then
            mnuServiceStart.Enabled = True
            mnuServiceStop.Enabled = True
            mnuServiceStopWhenIdle.Enabled = True
            mnuServiceRestart.Enabled = True
            mnuServiceRestartIdle.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' This sets _refresh back to True whether or not the tsRefresh toggle is checked.
    ''' </summary>
    Private Sub list1_MouseUp(sender As Object, e As MouseEventArgs) Handles list1.MouseUp
        _refresh = True
    End Sub

    ''' <summary>
    ''' This handler follows the same enable rules as list1_MouseDown, but it sets mouseIndex to 2
    ''' so the selection-based actions use list2.
    ''' </summary>
    Private Sub list2_MouseDown(sender As Object, e As MouseEventArgs) Handles list2.MouseDown
        _refresh = False
        mouseIndex = 2
        mnuServiceStart.Enabled = False
        mnuServiceStop.Enabled = False
        mnuServiceStopWhenIdle.Enabled = False
        mnuServiceRestart.Enabled = False
        mnuServiceRestartIdle.Enabled = False
        mnuServiceChangeDescription.Enabled = False
        If list2.SelectedItems.Count = 1 Then
            mnuServiceChangeDescription.Enabled = True
            Select Case list2.SelectedItems(0).ImageKey
                Case "running", "busy"
                    mnuServiceStop.Enabled = True
                    mnuServiceStopWhenIdle.Enabled = True
                    mnuServiceRestart.Enabled = True
                    mnuServiceRestartIdle.Enabled = True
                Case "stopped"
                    mnuServiceStart.Enabled = True
                Case "not_installed"
                    mnuServiceChangeDescription.Enabled = False
            End Select
        ElseIf list2.SelectedItems.Count > 1 Then
            mnuServiceStart.Enabled = True
            mnuServiceStop.Enabled = True
            mnuServiceStopWhenIdle.Enabled = True
            mnuServiceRestart.Enabled = True
            mnuServiceRestartIdle.Enabled = True
        End If
    End Sub

    Private Sub list2_MouseUp(sender As Object, e As MouseEventArgs) Handles list2.MouseUp
        _refresh = True
    End Sub

    ''' <summary>
    ''' This handler follows the same rules for list3 and sets mouseIndex to 3.
    ''' </summary>
    Private Sub list3_MouseDown(sender As Object, e As MouseEventArgs) Handles list3.MouseDown
        _refresh = False
        mouseIndex = 3
        mnuServiceStart.Enabled = False
        mnuServiceStop.Enabled = False
        mnuServiceStopWhenIdle.Enabled = False
        mnuServiceRestart.Enabled = False
        mnuServiceRestartIdle.Enabled = False
        mnuServiceChangeDescription.Enabled = False
        If list3.SelectedItems.Count = 1 Then
            mnuServiceChangeDescription.Enabled = True
            Select Case list3.SelectedItems(0).ImageKey
                Case "running", "busy"
                    mnuServiceStop.Enabled = True
                    mnuServiceStopWhenIdle.Enabled = True
                    mnuServiceRestart.Enabled = True
                    mnuServiceRestartIdle.Enabled = True
                Case "stopped"
                    mnuServiceStart.Enabled = True
                Case "not_installed"
                    mnuServiceChangeDescription.Enabled = False
            End Select
        ElseIf list3.SelectedItems.Count > 1 Then
            mnuServiceStart.Enabled = True
            mnuServiceStop.Enabled = True
            mnuServiceStopWhenIdle.Enabled = True
            mnuServiceRestart.Enabled = True
            mnuServiceRestartIdle.Enabled = True
        End If
    End Sub

    Private Sub list3_MouseUp(sender As Object, e As MouseEventArgs) Handles list3.MouseUp
        _refresh = True
    End Sub

    ''' <summary>
    ''' The list is reloaded with refresh paused, and only after Wait4Refresh returns, so that
    ''' LoadServices does not overlap a refresh already in progress.
    ''' </summary>
    Private Sub mnuHideDisabled_Click(sender As Object, e As EventArgs) Handles mnuHideDisabled.Click
        _refresh = False
        Wait4Refresh()
        LoadServices()
        _refresh = True
    End Sub

    ''' <summary>
    ''' The logging panel is shown or hidden with the toggle. When it is shown, the splitter goes
    ''' back to the saved "ServicesSplitter" setting, which is 315 if nothing is stored. When it is
    ''' hidden, the splitter is pushed to the full height so the lists fill the form.
    ''' </summary>
    Private Sub tsLogging_CheckedChanged(sender As Object, e As EventArgs) Handles tsLogging.CheckedChanged
        splitMain.Panel2.Visible = tsLogging.Checked
        If tsLogging.Checked Then
            ' CInt throws if the stored setting is not numeric, and this handler has no Try.
            splitMain.SplitterDistance = CInt(GetSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "ServicesSplitter", "315"))
        Else
            splitMain.SplitterDistance = splitMain.Height
        End If
    End Sub

    ''' <summary>
    ''' The toolbar toggle writes _refresh directly. The other handlers in this form still set
    ''' _refresh to True when they finish, whatever the toggle shows.
    ''' </summary>
    Private Sub tsRefresh_CheckedChanged(sender As Object, e As EventArgs) Handles tsRefresh.CheckedChanged
        _refresh = tsRefresh.Checked
    End Sub

    ''' <summary>
    ''' This handler asks for confirmation, then tries to stop every service in all three lists. The
    ''' selections are cleared first, so the menu state no longer points at earlier choices. Refresh
    ''' is paused and any running refresh is awaited before the first pass.
    ''' </summary>
    Private Sub mnuStopAllDaemonsIdle_Click(sender As Object, e As EventArgs) Handles mnuStopAllDaemonsIdle.Click
        MainCursorBusy()
        _refresh = False
        Wait4Refresh()
        Try
            If MessageBox.Show("Are you sure you want to stop all daemons when idle?", "Stop Daemons When Idle", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                stLabel.Text = "Stopping daemons....."
                MainDoEvents()
                list1.SelectedItems.Clear()
                list2.SelectedItems.Clear()
                list3.SelectedItems.Clear()
                ' bQuiet is set here and this handler never resets it.
                bQuiet = True
                Dim keepOnGoing As Boolean = True
                ' Each pass starts by assuming the work is done. A busy or pending item, or a
                ' ServiceStop call that returns False, forces another pass. For example, pass 1
                ' finds A "running", and ServiceStop returns False, so a second pass runs. In pass
                ' 2, A shows "stopped" and is skipped, and if nothing else is busy the loop ends.
                Do While keepOnGoing = True
                    ' statusChecksum is emptied at the top of every pass, before that pass's
                    ' RefreshServices calls.
                    statusChecksum = ""
                    keepOnGoing = False
                    For Each lvwItem As BetterListViewItem In list1.Items
                        If lvwItem.ImageKey = "busy" Or lvwItem.ImageKey = "pending" Then
                            keepOnGoing = True
                        ElseIf lvwItem.ImageKey <> "disabled" And lvwItem.ImageKey <> "not_installed" And lvwItem.ImageKey <> "stopped" Then
                            ' The service name is the Tag text before the first "::". For example,
                            ' a Tag of "abc::xyz" gives "abc", and a Tag with no "::" is used
                            ' whole.
                            Dim rVal As Boolean = ServiceStop(Split(lvwItem.Tag.ToString, "::", , CompareMethod.Text)(0), False, lvwItem)
                            If Not rVal Then
                                keepOnGoing = True
                            End If
                        End If
                        ' In this handler RefreshServices runs after every single item, not once
                        ' per list, so later items in the same pass are checked against freshly
                        ' refreshed statuses.
                        RefreshServices()
                    Next
                    ' The same per-item sweep is applied to list2.
                    For Each lvwItem As BetterListViewItem In list2.Items
                        If lvwItem.ImageKey = "busy" Or lvwItem.ImageKey = "pending" Then
                            keepOnGoing = True
                        ElseIf lvwItem.ImageKey <> "disabled" And lvwItem.ImageKey <> "not_installed" And lvwItem.ImageKey <> "stopped" Then
                            Dim rVal As Boolean = ServiceStop(Split(lvwItem.Tag.ToString, "::", , CompareMethod.Text)(0), False, lvwItem)
                            If Not rVal Then
                                keepOnGoing = True
                            End If
                        End If
                        RefreshServices()
                    Next
                    ' The same per-item sweep is applied to list3.
                    For Each lvwItem As BetterListViewItem In list3.Items
                        If lvwItem.ImageKey = "busy" Or lvwItem.ImageKey = "pending" Then
                            keepOnGoing = True
                        ElseIf lvwItem.ImageKey <> "disabled" And lvwItem.ImageKey <> "not_installed" And lvwItem.ImageKey <> "stopped" Then
                            Dim rVal As Boolean = ServiceStop(Split(lvwItem.Tag.ToString, "::", , CompareMethod.Text)(0), False, lvwItem)
                            If Not rVal Then
                                keepOnGoing = True
                            End If
                        End If
                        RefreshServices()
                    Next
                Loop
            End If
        Catch ex As Exception
            ' Any exception ends all the passes at once. The Finally block below still restores
            ' the label, refresh and cursor.
            MessageBox.Show(ex.Message, "StopAllOnIdle", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            stLabel.Text = ""
            _refresh = True
            MainCursorDefault()
        End Try
    End Sub

    ''' <summary>
    ''' This handler stops only the selected items of the list named by mouseIndex, and it asks for
    ''' no confirmation. If mouseIndex matches no case, no item is visited, keepOnGoing stays False
    ''' and the loop exits after a single pass.
    ''' </summary>
    Private Sub mnuServiceStopWhenIdle_Click(sender As Object, e As EventArgs) Handles mnuServiceStopWhenIdle.Click
        MainCursorBusy()
        Try
            _refresh = False
            Wait4Refresh()
            bQuiet = True
            statusChecksum = ""
            stLabel.Text = "Stopping service(s)....."
            Dim keepOnGoing As Boolean = True
            Do While keepOnGoing = True
                statusChecksum = ""
                keepOnGoing = False
                ' Unlike the stop-all sweep, RefreshServices runs once after the whole selection
                ' in each pass, not after each item.
                Select Case mouseIndex
                    Case 1
                        For Each lvwItem As BetterListViewItem In list1.SelectedItems
                            If lvwItem.ImageKey = "busy" Or lvwItem.ImageKey = "pending" Then
                                keepOnGoing = True
                            ElseIf lvwItem.ImageKey <> "disabled" And lvwItem.ImageKey <> "not_installed" And lvwItem.ImageKey <> "stopped" Then
                                Dim rVal As Boolean = ServiceStop(Split(lvwItem.Tag.ToString, "::", , CompareMethod.Text)(0), False, lvwItem)
                                If Not rVal Then
                                    keepOnGoing = True
                                End If
                            End If
                        Next
                        RefreshServices()
                    Case 2
                        For Each lvwItem As BetterListViewItem In list2.SelectedItems
                            If lvwItem.ImageKey = "busy" Or lvwItem.ImageKey = "pending" Then
                                keepOnGoing = True
                            ElseIf lvwItem.ImageKey <> "disabled" And lvwItem.ImageKey <> "not_installed" And lvwItem.ImageKey <> "stopped" Then
                                Dim rVal As Boolean = ServiceStop(Split(lvwItem.Tag.ToString, "::", , CompareMethod.Text)(0), False, lvwItem)
                                If Not rVal Then
                                    keepOnGoing = True
                                End If
                            End If
                        Next
                        RefreshServices()
                    Case 3
                        For Each lvwItem As BetterListViewItem In list3.SelectedItems
                            If lvwItem.ImageKey = "busy" Or lvwItem.ImageKey = "pending" Then
                                keepOnGoing = True
                            ElseIf lvwItem.ImageKey <> "disabled" And lvwItem.ImageKey <> "not_installed" And lvwItem.ImageKey <> "stopped" Then
                                Dim rVal As Boolean = ServiceStop(Split(lvwItem.Tag.ToString, "::", , CompareMethod.Text)(0), False, lvwItem)
                                If Not rVal Then
                                    keepOnGoing = True
                                End If
                            End If
                        Next
                        RefreshServices()
                End Select
                ' MainDoEvents is called once at the end of every pass, and only in this handler.
                MainDoEvents()
            Loop
        Catch ex As Exception
            MessageBox.Show(ex.Message, "StopWhenIdle", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Exceptions are reported above. Auto-refresh, the status text and the
            ' cursor are still restored.
            _refresh = True
            stLabel.Text = ""
            MainCursorDefault()
        End Try
    End Sub

    ''' <summary>
    ''' This handler restarts only the selected items of the list named by mouseIndex. Only "busy"
    ''' makes it wait for another pass, so a "pending" item is not waited for here, unlike in the
    ''' stop handlers. Only items showing "running" are restarted, so stopped, disabled and
    ''' uninstalled services are ignored.
    ''' </summary>
    Private Sub mnuServiceRestartIdle_Click(sender As Object, e As EventArgs) Handles mnuServiceRestartIdle.Click
        MainCursorBusy()
        Try
            statusChecksum = ""
            _refresh = False
            Wait4Refresh()
            bQuiet = True
            stLabel.Text = "Restarting service(s)....."
            Dim keepOnGoing As Boolean = True
            Do While keepOnGoing = True
                statusChecksum = ""
                keepOnGoing = False
                ' When mouseIndex is none of 1 to 3, the pass visits nothing and the loop ends at
                ' once.
                Select Case mouseIndex
                    Case 1
                        For Each lvwItem As BetterListViewItem In list1.SelectedItems
                            If lvwItem.ImageKey = "busy" Then
                                keepOnGoing = True
                            ElseIf lvwItem.ImageKey = "running" Then
                                ' A False return from ServiceRestart forces another pass over the
                                ' same selection after RefreshServices.
                                Dim rval As Boolean = ServiceRestart(Split(lvwItem.Tag.ToString, "::", , CompareMethod.Text)(0), lvwItem)
                                If Not rval Then
                                    keepOnGoing = True
                                End If
                            End If
                        Next
                        RefreshServices()
                    Case 2
                        For Each lvwItem As BetterListViewItem In list2.SelectedItems
                            If lvwItem.ImageKey = "busy" Then
                                keepOnGoing = True
                            ElseIf lvwItem.ImageKey = "running" Then
                                Dim rval As Boolean = ServiceRestart(Split(lvwItem.Tag.ToString, "::", , CompareMethod.Text)(0), lvwItem)
                                If Not rval Then
                                    keepOnGoing = True
                                End If
                            End If
                        Next
                        RefreshServices()
                    Case 3
                        For Each lvwItem As BetterListViewItem In list3.SelectedItems
                            If lvwItem.ImageKey = "busy" Then
                                keepOnGoing = True
                            ElseIf lvwItem.ImageKey = "running" Then
                                Dim rval As Boolean = ServiceRestart(Split(lvwItem.Tag.ToString, "::", , CompareMethod.Text)(0), lvwItem)
                                If Not rval Then
                                    keepOnGoing = True
                                End If
                            End If
                        Next
                        RefreshServices()
                End Select
            Loop
        Catch ex As Exception
            MessageBox.Show(ex.Message, "RestartWhenIdle", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            _refresh = True
            stLabel.Text = ""
            MainCursorDefault()
        End Try
    End Sub

    ''' <summary>
    ''' This handler restarts every "running" service in all three lists after confirmation. Unlike
    ''' the stop-all handler, refresh is paused and awaited before the cursor changes and before the
    ''' question appears. Answering No still runs Finally, which sets _refresh back to True.
    ''' </summary>
    Private Sub mnuRestartAllIdle_Click(sender As Object, e As EventArgs) Handles mnuRestartAllIdle.Click
        _refresh = False
        Wait4Refresh()
        MainCursorBusy()
        Try
            If MessageBox.Show("Are you sure you want to restart all daemons when idle?", "Restart Daemons When Idle", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                stLabel.Text = "Restarting daemons....."
                MainDoEvents()
                list1.SelectedItems.Clear()
                list2.SelectedItems.Clear()
                list3.SelectedItems.Clear()
                bQuiet = True
                Dim keepOnGoing As Boolean = True
                ' Each pass covers list1, list2 and list3 in that order, and RefreshServices runs
                ' once after each list. A "busy" item or a failed restart in any list repeats the
                ' whole pass.
                Do While keepOnGoing = True
                    statusChecksum = ""
                    keepOnGoing = False
                    For Each lvwItem As BetterListViewItem In list1.Items
                        If lvwItem.ImageKey = "busy" Then
                            keepOnGoing = True
                        ElseIf lvwItem.ImageKey = "running" Then
                            Dim rVal As Boolean = ServiceRestart(Split(lvwItem.Tag.ToString, "::", , CompareMethod.Text)(0), lvwItem)
                            If Not rVal Then
                                keepOnGoing = True
                            End If
                        End If
                    Next
                    RefreshServices()
                    ' The same sweep runs over list2, using statuses as updated by the preceding
                    ' RefreshServices.
                    For Each lvwItem As BetterListViewItem In list2.Items
                        If lvwItem.ImageKey = "busy" Then
                            keepOnGoing = True
                        ElseIf lvwItem.ImageKey = "running" Then
                            Dim rVal As Boolean = ServiceRestart(Split(lvwItem.Tag.ToString, "::", , CompareMethod.Text)(0), lvwItem)
                            If Not rVal Then
                                keepOnGoing = True
                            End If
                        End If
                    Next
                    RefreshServices()
                    ' The same sweep runs over list3.
                    For Each lvwItem As BetterListViewItem In list3.Items
                        If lvwItem.ImageKey = "busy" Then
                            keepOnGoing = True
                        ElseIf lvwItem.ImageKey = "running" Then
                            Dim rVal As Boolean = ServiceRestart(Split(lvwItem.Tag.ToString, "::", , CompareMethod.Text)(0), lvwItem)
                            If Not rVal Then
                                keepOnGoing = True
                            End If
                        End If
                    Next
                    RefreshServices()
                Loop
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "RestartAllIdle", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            stLabel.Text = ""
            MainCursorDefault()
            ' _refresh is turned back on last, after the label and cursor are reset.
            _refresh = True
        End Try
    End Sub
End Class
