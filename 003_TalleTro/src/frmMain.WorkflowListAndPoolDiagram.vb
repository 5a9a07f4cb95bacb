' Backs the main form's workflow list, its context menu and the pool diagram. Clicking a workflow
' composes today's log path into gLogfile, from the server's log directory when connected to a
' non-local server and from the configured directory otherwise, then reloads the log when the
' Monitor page is showing. Selection changes load the tagged workflow through SetWorkflow, and
' UpdateCMworkflows shows or hides menu entries by what is selected. The pool diagram accepts tree
' nodes dragged from tvPool and turns them into pool or daemon icon nodes whose links can only run
' from a pool to a daemon.
Imports System.IO
Imports MindFusion.Diagramming
Imports ComponentOwl.BetterListView

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the path as &lt;directory&gt;\&lt;pool or
    ''' DaemonNN&gt;\yyyy\MM\dd\WF&lt;ID&gt;_&lt;Name&gt;.log. For example, workflow ID 7 named
    ''' Backup in pool PoolA gives &lt;directory&gt;\PoolA\yyyy\MM\dd\WF007_Backup.log. With no
    ''' selected workflow, nothing changes.
    ''' </summary>
    Private Sub myView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles myView.Click
        Try
            'Log file name
            If gSelectedWorkflow IsNot Nothing Then
                tsSelectLog.Text = " "
                Dim t As String

                ' The server is asked only when connected to a host other than "localhost". A
                ' connection to localhost uses the local configuration branch.
                If gRemoteConnected And lRemoteServer <> "localhost" Then
                    ' If the server no longer answers, RemoteDie runs and gLogfile keeps its
                    ' previous value.
                    If RemoteAlive() Then
                        t = server.Task(serverSessionID, "logdirectory", Nothing)
                        ' An empty reply from the server leaves gLogfile unchanged and skips the
                        ' log reload.
                        If t <> "" Then
                            If gActivePool IsNot Nothing Then
                                ' PadLeft only widens and never cuts, so ID 7 becomes "007" while
                                ' ID 1234 stays "1234". Month and day are widened to two digits in
                                ' the same way.
                                gLogfile = t & "\" & gActivePool.varName & "\" & DateTime.Now.Year.ToString & "\" & DateTime.Now.Month.ToString.PadLeft(2, "0"c) & "\" & DateTime.Now.Day.ToString.PadLeft(2, "0"c) & "\WF" & gSelectedWorkflow.ID.ToString.PadLeft(3, "0"c) & "_" & gSelectedWorkflow.Name & ".log"
                            Else
                                ' Without an active pool, the folder is "Daemon" plus dInstance
                                ' widened to two characters, so "3" gives "Daemon03". Unlike the
                                ' local branch, no existing file is searched for here.
                                gLogfile = t & "\Daemon" & dInstance.PadLeft(2, "0"c) & "\" & DateTime.Now.Year.ToString & "\" & DateTime.Now.Month.ToString.PadLeft(2, "0"c) & "\" & DateTime.Now.Day.ToString.PadLeft(2, "0"c) & "\WF" & gSelectedWorkflow.ID.ToString.PadLeft(3, "0"c) & "_" & gSelectedWorkflow.Name & ".log"
                            End If
                            ' The log reloads only while the Monitor page is shown. This branch
                            ' also sets bForceLogUpdate before LogInit, and the local branch does
                            ' not.
                            If navMain.SelectedPage.Text = "Monitor" Then
                                bForceLogUpdate = True
                                LogInit()
                            End If
                        End If
                    Else
                        RemoteDie()
                    End If
                Else
                    If gConfiguration.LogDirectory <> "" Then
                        If gActivePool IsNot Nothing Then
                            gLogfile = gConfiguration.LogDirectory & "\" & gActivePool.varName & "\" & DateTime.Now.Year.ToString & "\" & DateTime.Now.Month.ToString.PadLeft(2, "0"c) & "\" & DateTime.Now.Day.ToString.PadLeft(2, "0"c) & "\WF" & gSelectedWorkflow.ID.ToString.PadLeft(3, "0"c) & "_" & gSelectedWorkflow.Name & ".log"
                        Else
                            gLogfile = gConfiguration.LogDirectory & "\Daemon" & dInstance.PadLeft(2, "0"c) & "\" & DateTime.Now.Year.ToString & "\" & DateTime.Now.Month.ToString.PadLeft(2, "0"c) & "\" & DateTime.Now.Day.ToString.PadLeft(2, "0"c) & "\WF" & gSelectedWorkflow.ID.ToString.PadLeft(3, "0"c) & "_" & gSelectedWorkflow.Name & ".log"
                            Try
                                ' If today's daemon folder holds a file named WF, digits, "_" and
                                ' exactly this workflow's name with .log, the first one returned
                                ' replaces the composed path. A missing folder throws here and is
                                ' swallowed, which keeps the composed path.
                                Dim s2 As String() = Directory.GetFiles(gConfiguration.LogDirectory & "\Daemon" & dInstance.PadLeft(2, "0"c) & "\" & DateTime.Now.Year.ToString & "\" & DateTime.Now.Month.ToString.PadLeft(2, "0"c) & "\" & DateTime.Now.Day.ToString.PadLeft(2, "0"c), "WF*" & gSelectedWorkflow.Name & ".log")
                                For Each t1 As String In s2
                                    ' The wildcard is looser than the regex. "WF*Backup.log" also
                                    ' returns WF007_MyBackup.log, which the regex rejects because
                                    ' the name must follow "_" exactly. A file such as
                                    ' WF012_Backup.log, with another ID but the same name, is
                                    ' accepted.
                                    If System.Text.RegularExpressions.Regex.IsMatch(Path.GetFileName(t1), "^WF\d+_" & System.Text.RegularExpressions.Regex.Escape(gSelectedWorkflow.Name) & "\.log$", System.Text.RegularExpressions.RegexOptions.IgnoreCase) Then
                                        gLogfile = t1
                                        Exit For
                                    End If
                                Next
                            Catch ex As Exception
                            End Try
                        End If
                        ' The local branch reloads the log without setting bForceLogUpdate.
                        If navMain.SelectedPage.Text = "Monitor" Then
                            LogInit()
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any failure is shown in a message box titled with the handler's name, and the
            ' remaining steps are skipped.
            MessageBox.Show(ex.Message, "myView_Click", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub myView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles myView.DoubleClick
        WorkflowProperties()
    End Sub
    ''' <summary>
    ''' Loads the workflow behind a single selected row and keeps the document's changed flag as it
    ''' was before the selection.
    ''' </summary>
    Private Sub myView_ItemSelectionChanged(ByVal sender As Object, ByVal eventArgs As ComponentOwl.BetterListView.BetterListViewItemSelectionChangedEventArgs) Handles myView.ItemSelectionChanged
        Dim c As String
        Try
            ' The flag is read before anything runs. If the document was unchanged, Reset at the
            ' end clears whatever this handler flagged, so a plain selection does not leave the
            ' document marked as edited.
            Dim isChanged = gDocument.isChanged
            If myView.SelectedItems.Count = 1 Then
                ' While bSelect is True, a single selection loads nothing, but the Reset step
                ' below still runs.
                If bSelect = False Then
                    ' Tags are compared by reference. Reselecting the same row exits at once, and
                    ' that exit also skips the Reset step.
                    If prevSelItem IsNot Nothing AndAlso myView.SelectedItems(0).Tag Is prevSelItem.Tag Then
                        Exit Sub  'Not reselect
                    Else
                        prevSelItem = myView.SelectedItems(0)
                    End If
                    ' A row whose Tag is Nothing throws here and ends in the error box. An empty
                    ' tag string is skipped.
                    c = myView.SelectedItems(0).Tag.ToString
                    If c <> "" Then
                        SetWorkflow(c) '--- get the workflow that corresponds to this tag
                    End If
                End If
            Else
                ' With zero or several rows selected, the remembered row is dropped, so picking
                ' that row again later reloads it.
                prevSelItem = Nothing
                SetButtonState()
            End If
            If isChanged = False Then
                gDocument.Reset()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "myView_ItemSelectionChanged", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub myView_SelectedItemsChanged(ByVal sender As Object, ByVal eventArgs As ComponentOwl.BetterListView.BetterListViewSelectedItemsChangedEventArgs) Handles myView.SelectedItemsChanged
        Try
            ' Any change to the selected set clears the find status text.
            lblFindInfo.Text = ""
        Catch ex As Exception
            MessageBox.Show(ex.Message, "myView_SelectedItemsChanged", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Handles four cases in turn: a group header is selected, one row, several rows, or nothing. A
    ''' final rule then hides copy and move when there is only one daemon.
    ''' </summary>
    Private Sub UpdateCMworkflows()
        Try
            If myView.SelectedGroupIndex <> -1 Then '--- some group of workflows has been selected
                cmWorkflowsNewMain.Enabled = True
                cmWorkflowsDescription.Visible = False
                ' In the "Shared" group, accounts other than ADMIN cannot create new entries; the
                ' name is compared in upper case. With no active account, the item stays enabled.
                If myView.SelectedGroupHeader = "Shared" Then
                    If gActiveAccount IsNot Nothing AndAlso gActiveAccount.Username.ToUpper <> "ADMIN" Then
                        cmWorkflowsNewMain.Enabled = False
                    End If
                    cmWorkflowsProperties.Visible = False
                    cmWorkflowsPropertiesSEP.Visible = False
                    cmWorkflowsCopyTo.Visible = False
                    cmWorkflowsMoveTo.Visible = False
                    cmWorkflowsMoveToSEP.Visible = False
                    cmWorkflowsOptionsDelete.Visible = False
                    cmWorkflowsOptionsRename.Visible = False
                    cmWorkflowsOptionsDuplicate.Visible = False
                    cmWorkflowsTasksUngroup.Enabled = False
                Else
                    cmWorkflowsProperties.Visible = True
                    cmWorkflowsPropertiesSEP.Visible = True
                    cmWorkflowsCopyTo.Visible = True
                    cmWorkflowsMoveTo.Visible = True
                    cmWorkflowsMoveToSEP.Visible = True
                    cmWorkflowsOptionsDelete.Visible = True
                    cmWorkflowsOptionsRename.Visible = True
                    ' Duplicate stays hidden for group headers in both branches.
                    cmWorkflowsOptionsDuplicate.Visible = False
                    cmWorkflowsTasksUngroup.Enabled = True
                End If
                cmWorkflowsRunNow.Visible = False
                cmWorkflowsRunNowSEP.Visible = False
                cmWorkflowsEnable.Visible = True
                cmWorkflowsDisable.Visible = True
                cmWorkflowsEnableDisableSEP.Visible = True
                cmWorkflowsTasksValidate.Visible = True
                cmWorkflowsTasksOpenLogfile.Visible = False
                cmWorkflowsGroupsAdd.Enabled = False
                cmWorkflowsValidateSEP.Visible = True
            ElseIf myView.SelectedItems.Count = 1 Then '--- a single workflow has been selected
                cmWorkflowsProperties.Visible = True
                cmWorkflowsDescription.Visible = True
                cmWorkflowsPropertiesSEP.Visible = True
                ' The workflow's Enabled value decides which run and toggle items appear.
                ' eSubgroup hides run, log and both toggles. Any value other than the three named
                ' ones keeps Validate and the log file but hides run and the toggles. If
                ' gSelectedWorkflow is Nothing here, the error box is shown.
                If gSelectedWorkflow.Enabled = enumEnabled.eEnabled Then
                    cmWorkflowsRunNow.Visible = True
                    cmWorkflowsRunNowSEP.Visible = True
                    cmWorkflowsTasksValidate.Visible = True
                    cmWorkflowsTasksOpenLogfile.Visible = True
                    cmWorkflowsEnable.Visible = False
                    cmWorkflowsDisable.Visible = True
                    cmWorkflowsEnableDisableSEP.Visible = True
                ElseIf gSelectedWorkflow.Enabled = enumEnabled.eDisabled Then
                    cmWorkflowsRunNow.Visible = True
                    cmWorkflowsRunNowSEP.Visible = True
                    cmWorkflowsTasksValidate.Visible = True
                    cmWorkflowsTasksOpenLogfile.Visible = True
                    cmWorkflowsEnable.Visible = True
                    cmWorkflowsDisable.Visible = False
                    cmWorkflowsEnableDisableSEP.Visible = True
                ElseIf gSelectedWorkflow.Enabled = enumEnabled.eSubgroup Then
                    cmWorkflowsRunNow.Visible = False
                    cmWorkflowsRunNowSEP.Visible = False
                    cmWorkflowsTasksValidate.Visible = True
                    cmWorkflowsTasksOpenLogfile.Visible = False
                    cmWorkflowsEnable.Visible = False
                    cmWorkflowsDisable.Visible = False
                    cmWorkflowsEnableDisableSEP.Visible = False
                Else
                    cmWorkflowsRunNow.Visible = False
                    cmWorkflowsRunNowSEP.Visible = False
                    cmWorkflowsTasksValidate.Visible = True
                    cmWorkflowsTasksOpenLogfile.Visible = True
                    cmWorkflowsEnable.Visible = False
                    cmWorkflowsDisable.Visible = False
                    cmWorkflowsEnableDisableSEP.Visible = False
                End If

                If myView.SelectedItems(0).Group IsNot Nothing Then '--- a named group has been selected
                    If myView.SelectedItems(0).Group.Header = "Shared" Then
                        cmWorkflowsTasksUngroup.Enabled = False
                        cmWorkflowsCopyTo.Visible = False
                        cmWorkflowsMoveTo.Visible = False
                        cmWorkflowsMoveToSEP.Visible = False
                    Else
                        ' Ungroup is offered only for a row in a named, non-shared group that
                        ' neither has a parent nor has children.
                        If (myView.SelectedItems(0).ParentItem IsNot Nothing) Or (myView.SelectedItems(0).ChildItems.Count > 0) Then
                            cmWorkflowsTasksUngroup.Enabled = False
                        Else
                            cmWorkflowsTasksUngroup.Enabled = True
                        End If
                        cmWorkflowsCopyTo.Visible = True
                        cmWorkflowsMoveTo.Visible = True
                        cmWorkflowsMoveToSEP.Visible = True
                    End If
                Else
                    cmWorkflowsTasksUngroup.Enabled = False
                    cmWorkflowsCopyTo.Visible = True
                    cmWorkflowsMoveTo.Visible = True
                    cmWorkflowsMoveToSEP.Visible = True
                End If
                ' Adding to a group needs at least one entry in its submenu and a row outside the
                ' "Shared" group.
                If cmWorkflowsGroupsAdd.DropDownItems.Count > 0 Then
                    If myView.SelectedItems(0).Group IsNot Nothing Then
                        If myView.SelectedItems(0).Group.Header = "Shared" Then
                            cmWorkflowsGroupsAdd.Enabled = False
                        Else
                            cmWorkflowsGroupsAdd.Enabled = True
                        End If
                    Else
                        cmWorkflowsGroupsAdd.Enabled = True
                    End If
                Else
                    cmWorkflowsGroupsAdd.Enabled = False
                End If
                cmWorkflowsOptionsDelete.Visible = True
                cmWorkflowsOptionsRename.Visible = True
                cmWorkflowsOptionsDuplicate.Visible = True
                cmWorkflowsValidateSEP.Visible = True
            ElseIf myView.SelectedItems.Count > 1 Then
                cmWorkflowsProperties.Visible = False
                cmWorkflowsDescription.Visible = False
                cmWorkflowsPropertiesSEP.Visible = False
                cmWorkflowsTasksUngroup.Enabled = True
                For Each i As BetterListViewItem In myView.SelectedItems
                    If i.Group IsNot Nothing Then
                        cmWorkflowsProperties.Visible = True
                        cmWorkflowsPropertiesSEP.Visible = True
                    Else
                        cmWorkflowsTasksUngroup.Enabled = False
                    End If
                    If i.ParentItem IsNot Nothing Then
                        cmWorkflowsTasksUngroup.Enabled = False
                    End If
                Next
                cmWorkflowsRunNow.Visible = False
                cmWorkflowsRunNowSEP.Visible = False
                cmWorkflowsEnable.Visible = True
                cmWorkflowsDisable.Visible = True
                cmWorkflowsEnableDisableSEP.Visible = True
                cmWorkflowsCopyTo.Visible = True
                cmWorkflowsMoveTo.Visible = True
                cmWorkflowsMoveToSEP.Visible = True
                cmWorkflowsTasksValidate.Visible = True
                cmWorkflowsTasksOpenLogfile.Visible = False
                If cmWorkflowsGroupsAdd.DropDownItems.Count > 0 Then
                    cmWorkflowsGroupsAdd.Enabled = True
                Else
                    cmWorkflowsGroupsAdd.Enabled = False
                End If
                cmWorkflowsOptionsDelete.Visible = True
                cmWorkflowsOptionsRename.Visible = False
                cmWorkflowsOptionsDuplicate.Visible = False
                cmWorkflowsValidateSEP.Visible = True
            Else
                cmWorkflowsProperties.Visible = False
                cmWorkflowsDescription.Visible = False
                cmWorkflowsPropertiesSEP.Visible = False
                cmWorkflowsRunNow.Visible = False
                cmWorkflowsRunNowSEP.Visible = False
                cmWorkflowsEnable.Visible = False
                cmWorkflowsDisable.Visible = False
                cmWorkflowsEnableDisableSEP.Visible = False
                cmWorkflowsCopyTo.Visible = False
                cmWorkflowsMoveTo.Visible = False
                cmWorkflowsMoveToSEP.Visible = False
                cmWorkflowsTasksValidate.Visible = False
                cmWorkflowsTasksUngroup.Enabled = False
                cmWorkflowsTasksOpenLogfile.Visible = False
                cmWorkflowsGroupsAdd.Enabled = False
                cmWorkflowsOptionsDelete.Visible = False
                cmWorkflowsOptionsRename.Visible = False
                cmWorkflowsOptionsDuplicate.Visible = False
                cmWorkflowsValidateSEP.Visible = False
            End If

            ' This copies Enabled, not Visible. The branches above change only the context item's
            ' visibility, so the main menu keeps whatever Enabled state the context item already
            ' had.
            mnuWorkflowsValidate.Enabled = cmWorkflowsTasksValidate.Enabled
            ' With a single daemon, copy and move are hidden whatever the selection, which
            ' overrides every branch above.
            If gInfo.NumDaemons = 1 Then
                cmWorkflowsCopyTo.Visible = False
                cmWorkflowsMoveTo.Visible = False
                cmWorkflowsMoveToSEP.Visible = False
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "UpdateCMworkflows", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the chosen log view type under the key "&lt;Company&gt;_&lt;ProductNameShort&gt;",
    ''' section "Config", and re-reads the log. While gStartup is True, LogInit runs first. If the
    ''' worker is busy, the choice is only saved. Otherwise the refresh timer is switched off and
    ''' the worker starts. Errors are ignored.
    ''' </summary>
    Private Sub tsViewType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsViewType.SelectedIndexChanged
        Try
            If gStartup Then
                LogInit()
            End If
            SaveSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "LogViewType", tsViewType.Text)
            If bwLogging.IsBusy Then

            Else
                tmrLogRefresh.Enabled = False
                bwLogging.RunWorkerAsync()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Switching pool member pages reselects the current log name. This happens only while gStartup
    ''' is True and a page is selected. Errors are ignored.
    ''' </summary>
    Private Sub navPoolMembers_SelectedPageChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles navPoolMembers.SelectedPageChanged
        Try
            If gStartup Then
                If navPoolMembers.SelectedPage IsNot Nothing Then
                    SelectLog(tsSelectLog.Text)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub


    Private Sub dvPools_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles dvPools.DragOver
        Try
            ' Only a TreeNode payload, as started by tvPool_ItemDrag, is accepted, and only as a
            ' copy. Any other data shows the no-drop effect.
            If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.None
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub dvPools_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles dvPools.DragDrop
        Try
            If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then
                ' The dragged node's Name picks what to create. Names other than "nodePool" and
                ' "nodeDaemon" are ignored.
                Select Case CType(e.Data.GetData("System.Windows.Forms.TreeNode"), System.Windows.Forms.TreeNode).Name
                    Case "nodePool"
                        Dim p As New clsPool
                        ' The number is one more than the current count of "pool" nodes, so a
                        ' diagram with two pool nodes names the new one "New Pool 3".
                        p.varName = "New Pool " & (diaPool.Nodes.Where(Function(x) CType(x, IconNode).Command = "pool").Count + 1).ToString
                        gPools.Add(p)
                        Dim n = New IconNode(diaPool)
                        n.Label = p.varName
                        n.TextColor = ColorTranslator.ToHtml(Color.Red)
                        n.ToolTip = ""
                        n.CommandData = "0"
                        n.Command = "pool"
                        ' The pool is added before this line, so the index is its 1-based position
                        ' in gPools. If gPools held 2 entries, the new node gets 3.
                        n.CommandIndex = gPools.Count
                        n.Icon = ilPool.Images.Item("pool")

                        n.HandlesStyle = HandlesStyle.HatchHandles2

                        ' A pool may only start links and a daemon may only receive them, so every
                        ' link runs from a pool to a daemon.
                        n.AllowOutgoingLinks = True
                        n.AllowIncomingLinks = False
                        diaPool.Nodes.Add(n)
                        ' The drop point arrives in screen coordinates. It is converted to control
                        ' coordinates and then to diagram document coordinates.
                        Dim t3 As Point = dvPools.PointToClient(New Point(e.X, e.Y))
                        Dim p1 As PointF = dvPools.ClientToDoc(New Point(t3.X, t3.Y))

                        ' Int floors, so each coordinate snaps down to a multiple of 4 and then
                        ' shifts by -6 and -2. A drop at (27.3, 10) gives Int(6.825)*4-6 = 18 and
                        ' Int(2.5)*4-2 = 6, so the node moves to (18, 6).
                        n.Move(Int(p1.X / 4) * 4 - 6, Int(p1.Y / 4) * 4 - 2)
                        ' Selection is cleared first so that only the new node is selected, ready
                        ' for the diagram context menu.
                        diaPool.Selection.Clear()
                        n.Selected = True
                        dvPools.Focus()
                        ' Each drop marks the shared configuration as changed.
                        gDocument.SharedChanged()
                    Case "nodeDaemon"
                        Dim n = New IconNode(diaPool)
                        ' A daemon node starts with the placeholder label, in blue italics, with
                        ' empty CommandData and no CommandIndex.
                        n.Label = "Daemon ??"
                        n.TextColor = ColorTranslator.ToHtml(Color.Blue)
                        n.Italic = True
                        n.ToolTip = ""
                        n.CommandData = ""
                        n.Command = "daemon"
                        n.Icon = ilPool.Images.Item("daemon")
                        n.HandlesStyle = HandlesStyle.HatchHandles2
                        n.AllowOutgoingLinks = False
                        n.AllowIncomingLinks = True
                        diaPool.Nodes.Add(n)
                        Dim t2 As Point = dvPools.PointToClient(New Point(e.X, e.Y))
                        Dim p2 As PointF = dvPools.ClientToDoc(New Point(t2.X, t2.Y))
                        ' Uses the same grid snap and offsets as the pool node.
                        n.Move(Int(p2.X / 4) * 4 - 6, Int(p2.Y / 4) * 4 - 2)
                        diaPool.Selection.Clear()
                        n.Selected = True
                        dvPools.Focus()
                        gDocument.SharedChanged()
                End Select
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub tvPool_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles tvPool.ItemDrag
        Try
            ' Starts a copy drag that carries the tree item itself, which the diagram's DragOver
            ' and DragDrop look for under the TreeNode format name.
            DoDragDrop(e.Item, DragDropEffects.Copy)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub diaPool_Clicked(ByVal sender As Object, ByVal e As MindFusion.Diagramming.DiagramEventArgs) Handles diaPool.Clicked
        Try
            ' A click on empty space disables the diagram context menu. Nothing here enables it
            ' again.
            If diaPool.Selection.Items.Count = 0 Then
                cmDiagramPool.Enabled = False
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub diaPool_DoubleClicked(ByVal sender As Object, ByVal e As MindFusion.Diagramming.DiagramEventArgs) Handles diaPool.DoubleClicked
        Try
            ' Applies the same rule as a single click.
            If diaPool.Selection.Items.Count = 0 Then
                cmDiagramPool.Enabled = False
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub diaPool_LinkDeleting(ByVal sender As Object, ByVal e As MindFusion.Diagramming.LinkValidationEventArgs) Handles diaPool.LinkDeleting
        Try
            ' Before a link is removed, both of its ends get the same red text that new pool nodes
            ' start with. If either end is not an IconNode, the error is ignored.
            CType(e.Link.Destination, IconNode).TextColor = ColorTranslator.ToHtml(Color.Red)
            CType(e.Link.Origin, IconNode).TextColor = ColorTranslator.ToHtml(Color.Red)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub diaPool_LinkClicked(ByVal sender As Object, ByVal e As MindFusion.Diagramming.LinkEventArgs) Handles diaPool.LinkClicked
        ' Clicking a link always disables the diagram context menu.
        cmDiagramPool.Enabled = False
    End Sub
End Class
