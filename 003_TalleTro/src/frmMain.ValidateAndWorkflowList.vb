' Handles the workflow list on the main form: validating the selected workflows, the context-menu
' and toolbar actions, display settings, and mouse-driven drag and drop. Display-setting handlers
' write the choice into gConfiguration and call gDocument.SharedChanged, while the ungroup action
' changes workflow data and calls gDocument.Changed. Drag and drop depends on shared state set in
' a fixed order. MouseDown sets _drag and stores a code in indexDrag: a group index of 0 or more,
' or -1 to -5 for the other kinds of hit. MouseMove starts a drag only for a group code, DragOver
' uses indexDrag and gDragWorkflowOk to choose the allowed effect, and MouseUp clears _drag.
Imports System.Text.RegularExpressions
Imports ComponentOwl.BetterListView
Imports System.Threading
Imports System.ComponentModel
Imports System.IO.Compression
Imports System.Linq
Imports Amazon

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Functions for workflow"

    ''' <summary>
    ''' Collects the selected workflows, skipping subgroup headers, and validates them together.
    ''' Success and errors are reported here; the cursor is always restored.
    ''' </summary>
    Private Sub _ValidateWorkflows()
        ' Starts as True, so the success message depends only on what ValidateWorkflows returns;
        ' if it returns False, nothing more is shown here.
        Dim validWorkflows As Boolean = True
        Dim caption As String = "Validate Workflow"
        Dim myCollection As Collection

        ' Paired with MainCursorDefault in the Finally block, so the cursor is restored on success
        ' and on failure.
        MainCursorBusy()
        ' Add selected workflows to collection
        myCollection = New Collection

        Try
            ' When a group header is selected, the selection is replaced with every item of that
            ' group and all their child items. The group is expanded first so those items are
            ' shown.
            If myView.GroupSelected Then
                myView.BeginUpdate()
                myView.SelectedItems.Clear()
                myView.Groups(myView.SelectedGroupIndex).IsExpanded = True
                For Each myItem As BetterListViewItem In myView.Groups(myView.SelectedGroupIndex).Items
                    myItem.Selected = True
                    myItem.IsExpanded = True
                    For Each mySubitem As BetterListViewItem In myItem.ChildItems
                        mySubitem.Selected = True
                    Next
                Next
                myView.EndUpdate()
            Else
                ' Otherwise the current selection is widened: each selected item is expanded and
                ' its child items are added to the selection.
                myView.BeginUpdate()
                For Each myItem As BetterListViewItem In myView.SelectedItems
                    myItem.Selected = True
                    myItem.IsExpanded = True
                    For Each mySubitem As BetterListViewItem In myItem.ChildItems
                        mySubitem.Selected = True
                    Next
                Next
                myView.EndUpdate()
            End If

            ' Each item's Tag holds the key given to SelectWorkflow. Subgroup headers are left
            ' out, so a selection made only of headers passes an empty collection to
            ' ValidateWorkflows.
            For Each myItem As BetterListViewItem In myView.SelectedItems
                ' When subgroup or header, do not include workflow
                If SelectWorkflow(myItem.Tag.ToString).Enabled = enumEnabled.eSubgroup Then Continue For
                myCollection.Add(SelectWorkflow(myItem.Tag.ToString))
            Next

            ' The message window is shown and refreshed before validation starts, so it is painted
            ' while validation runs on this thread.
            frmMessage.lbMessage.Text = "Validating workflows....."
            frmMessage.Show()
            frmMessage.Refresh()

            ' Validate workflows
            validWorkflows = ValidateWorkflows(False, myCollection)

            frmMessage.Hide()

            ' Show results of workflow
            If validWorkflows = True Then
                ' Only success is reported here; an exception during validation goes to the Catch
                ' block below.
                MessageBox.Show("Validation completed.", caption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch myException As Exception
            ' Hides the progress window before the error box, so it does not stay open behind it.
            frmMessage.Hide()
            MessageBox.Show(myException.Message, caption, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            myCollection = Nothing
            MainCursorDefault()
        End Try
    End Sub

#End Region

#Region "Screen functions"

    Private Sub tsWorkflowFind_TextChanged(sender As Object, e As System.EventArgs) Handles tsWorkflowFind.TextChanged

        Try
            ' Every edit of the search text resets the shared startPos to 0 and clears any
            ' selection. Focus is then put back on the find box so typing can continue.
            startPos = 0
            If myView.SelectedItems.Count > 0 Then
                myView.BeginUpdate()
                myView.SelectedItems.Clear()
                myView.EndUpdate()
                tsWorkflowFind.Focus()
            End If

        Catch myException As System.Exception
        End Try

    End Sub

    Private Sub cmbGridlines_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbGridlines.SelectedIndexChanged
        Try

            ' Maps the combo text to a grid-line mode. Text that matches no case leaves the grid
            ' lines unchanged, but it is still saved to gConfiguration.GridLines below.
            Select Case cmbGridlines.Text
                Case "None"
                    myView.GridLines = BetterListViewGridLines.None
                Case "Horizontal"
                    myView.GridLines = BetterListViewGridLines.Horizontal
                Case "Vertical"
                    myView.GridLines = BetterListViewGridLines.Vertical
                Case "Both"
                    myView.GridLines = BetterListViewGridLines.Both
            End Select

            gConfiguration.GridLines = cmbGridlines.Text
            ' A display preference, so it marks the shared settings as changed rather than the
            ' workflow document.
            gDocument.SharedChanged()

        Catch myException As System.Exception
        End Try
    End Sub

    Private Sub cmWorkflowsMainNewWorkflow_Click(sender As Object, e As System.EventArgs) Handles cmWorkflowsMainNewWorkflow.Click
        ' The argument tells WorkflowNew what to create: an empty string for a plain workflow,
        ' "SUBGROUP" for a header and "GROUP" for a group.
        WorkflowNew("")
    End Sub

    Private Sub cmWorkflowsMainNewHeader_Click(sender As Object, e As System.EventArgs) Handles cmWorkflowsMainNewHeader.Click
        WorkflowNew("SUBGROUP")
    End Sub

    Private Sub cmWorkflowsMainNewGroup_Click(sender As Object, e As System.EventArgs) Handles cmWorkflowsMainNewGroup.Click
        WorkflowNew("GROUP")
    End Sub

    ''' <summary>
    ''' Clears the group assignment of the selected workflows and can remove the selected group
    ''' afterwards. Example: group 2 holds three workflows and the group header is selected. The
    ''' three items are selected, groupIndex is 2, and the user answers Yes to removal. The second
    ''' confirmation is skipped, each workflow gets GroupIndex "-1", the list reloads and Groups(2)
    ''' is removed.
    ''' </summary>
    Private Sub cmWorkflowsTasksUngroup_Click(sender As Object, e As System.EventArgs) Handles cmWorkflowsTasksUngroup.Click
        Dim removeGroup As Boolean = False
        Dim removeWorkflows As Boolean = True
        Dim groupIndex As Integer = -1
        Dim workflowName As String

        Try
            ' When group selected, select all workflows within group
            If myView.GroupSelected Then
                myView.BeginUpdate()
                myView.SelectedItems.Clear()
                ' Saved before LoadWorkflows rebuilds the list, because the group is removed
                ' afterwards by this index.
                groupIndex = myView.SelectedGroupIndex
                For Each myItem As BetterListViewItem In myView.Groups(myView.SelectedGroupIndex).Items
                    myItem.Selected = True
                Next
                myView.EndUpdate()

                ' Empty group can be removed
                If Not myView.Groups(myView.SelectedGroupIndex).Header = "Shared" Then
                    ' The Shared group is never offered for removal.
                    If MessageBox.Show("Do you want to remove the empty group?", "Remove Group", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then removeGroup = True
                End If
            End If

            ' A second confirmation is asked only when the group is not being removed and more
            ' than one item is selected. A single workflow is ungrouped without asking.
            If removeGroup = False And myView.SelectedItems.Count > 1 Then
                ' Request confirmation when multiple workflows will be ungrouped
                If MessageBox.Show("Are you sure you want to ungroup the selected workflows?", "Ungroup Workflows", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then removeWorkflows = False
            End If

            workflowName = ""
            If removeWorkflows Then
                ' The first selected workflow's name is passed to LoadWorkflows. With nothing
                ' selected, this indexing throws and the empty Catch ends the handler before
                ' anything is changed.
                workflowName = SelectWorkflow(myView.SelectedItems(0).Tag.ToString).Name

                For Each myItem In myView.SelectedItems
                    Dim changeState As Boolean = True
                    ' When shared workflow, then group state change not allowed
                    If Not myItem.Group Is Nothing Then
                        ' Items in the Shared group keep their group assignment, even when they
                        ' are part of the selection.
                        If myItem.Group.Header = "Shared" Then changeState = False
                    End If
                    If changeState Then
                        ' GroupIndex is stored as a string; "-1" is the value written for
                        ' ungrouped workflows.
                        DirectCast(gWorkflows(myItem.Tag.ToString), clsWorkflow).GroupIndex = "-1"
                    End If
                Next
            End If

            ' Load all workflows with proper group state
            LoadWorkflows(workflowName)

            ' Runs after the reload, so the saved groupIndex is used instead of the now-changed
            ' selection.
            If removeGroup Then myView.Groups(groupIndex).Remove()
            ' Set flag for save on exit
            gDocument.Changed()

        Catch myException As System.Exception
        End Try

    End Sub

    Private Sub cmWorkflowsTasksOpenLogfile_Click(sender As Object, e As System.EventArgs) Handles cmWorkflowsTasksOpenLogfile.Click
        Dim logfileName As String

        ' For a remote controller, the drive-letter path becomes an administrative share path.
        ' Example: gLogfile "C:\Logs\run.log" with lRemoteServer "srv1" gives
        ' "\\srv1\C$\Logs\run.log". "$$" in the replacement stands for a literal "$", and with
        ' "localhost" the path stays as it is.
        Try
            ' Determine logfile
            logfileName = gLogfile

            ' Change the remotebox for connection to remote controller
            If Not lRemoteServer = "localhost" Then
                ' The logfile reference will be replaced with remote server drive letter and path
                logfileName = Regex.Replace(logfileName, "(.)\:(.+)", "\\" & lRemoteServer & "\" & "$1" & "$$" & "$2", RegexOptions.IgnoreCase)
            End If

            ' Open logfile when it exists
            If FileExists(logfileName) Then
                ' Starting a process with a file path opens the log in the program associated with
                ' its file type.
                System.Diagnostics.Process.Start(logfileName)
            Else
                ' Notice user
                MessageBox.Show("There is no logfile available!", "Open Logfile", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

        Catch myException As System.Exception
        End Try

    End Sub

    Private Sub cmWorkflowsTasksValidate_Click(sender As Object, e As System.EventArgs) Handles cmWorkflowsTasksValidate.Click
        _ValidateWorkflows()
    End Sub

    Private Sub cmWorkflowsOptionsDelete_Click(sender As Object, e As System.EventArgs) Handles cmWorkflowsOptionsDelete.Click
        WorkflowDelete(False)
    End Sub

    Private Sub cmWorkflowsOptionsRename_Click(sender As Object, e As System.EventArgs) Handles cmWorkflowsOptionsRename.Click
        WorkflowRename("")
    End Sub

    Private Sub cmWorkflowsOptionsDuplicate_Click(sender As Object, e As System.EventArgs) Handles cmWorkflowsOptionsDuplicate.Click
        WorkflowDuplicate()
    End Sub

    Private Sub cmbMainFont_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbMainFont.SelectedIndexChanged
        Try

            gConfiguration.MainFont = cmbMainFont.Text
            With myView
                ' Only the font family comes from the configuration. The sizes and styles are
                ' fixed here for each control.
                .Font = New Font(gConfiguration.MainFont, 9, FontStyle.Regular, GraphicsUnit.Point)
                .FontItems = New Font(gConfiguration.MainFont, 9, FontStyle.Regular, GraphicsUnit.Point)
                .FontGroups = New Font(gConfiguration.MainFont, 10.25, FontStyle.Bold, GraphicsUnit.Point)
            End With
            tvCommandList.Font = New Font(gConfiguration.MainFont, 9, FontStyle.Regular, GraphicsUnit.Point)
            tvPool.Font = New Font(gConfiguration.MainFont, 9, FontStyle.Regular, GraphicsUnit.Point)
            statusDaemons.Font = New Font(gConfiguration.MainFont, 9.75, FontStyle.Regular, GraphicsUnit.Point)
            statusMain.Font = New Font(gConfiguration.MainFont, 9.75, FontStyle.Regular, GraphicsUnit.Point)

            gDocument.SharedChanged()

        Catch myException As System.Exception
        End Try
    End Sub

    ''' <summary>
    ''' Only tree nodes without child nodes can be dragged, and only as a copy.
    ''' </summary>
    Private Sub tvCommandList_ItemDrag(sender As Object, e As System.Windows.Forms.ItemDragEventArgs) Handles tvCommandList.ItemDrag
        Try
            ' Allow drag when workflow node selected
            If DirectCast(e.Item, System.Windows.Forms.TreeNode).Nodes.Count = 0 Then
                Me.DoDragDrop(e.Item, DragDropEffects.Copy)
            End If
        Catch myException As System.Exception
        End Try

    End Sub

    Private Sub tsMainFileQueues_CheckedChanged(sender As Object, e As System.EventArgs) Handles tsMainFileQueues.CheckedChanged
        Try
            ' Showing column 4 and switching on the queue timer go together. An immediate
            ' background refresh is started when the option is checked; if bwQueueInfo is still
            ' busy, RunWorkerAsync throws and the empty Catch ends the handler.
            myView.Columns(4).Visible = tsMainFileQueues.Checked
            tmrQueueInfo.Enabled = tsMainFileQueues.Checked
            myView.WorkflowColumnResize()
            If tsMainFileQueues.Checked Then bwQueueInfo.RunWorkerAsync()
        Catch myException As System.Exception
        End Try
    End Sub

    Private Sub cmbGroupState_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbGroupState.SelectedIndexChanged
        Try
            gConfiguration.GroupState = cmbGroupState.Text

            ' Set flag for save on exit
            gDocument.SharedChanged()
        Catch myException As System.Exception
        End Try
    End Sub

    ''' <summary>
    ''' UpdateCMworkflows runs before the menu is shown, so the menu items match the selection that
    ''' MouseDown has just set.
    ''' </summary>
    Private Sub myView_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles myView.MouseUp
        Try
            Select Case e.Button
                Case System.Windows.Forms.MouseButtons.Right
                    ' Determine what to do with right-click context menu
                    UpdateCMworkflows()

                    ' Show contex menu
                    cmWorkflows.Show(DirectCast(sender, Control), e.Location)
            End Select

            ' Cleared on any button release, which stops MouseMove from starting a group drag
            ' until the next left-button press.
            _drag = False

        Catch ex As Exception
            MessageBox.Show(ex.Message, "myView_MouseUp", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub chkLogPoolActivity_CheckedChanged(sender As Object, e As EventArgs) Handles chkLogPoolActivity.CheckedChanged
        Try
            gConfiguration.LogPoolActivity = chkLogPoolActivity.Checked

            ' Set flag for save on exit
            gDocument.SharedChanged()
        Catch myException As System.Exception
        End Try
    End Sub

    ''' <summary>
    ''' A right-click on an item that is not selected makes it the only selection, while a
    ''' right-click on a selected item keeps a multiple selection. A left-click records the drag
    ''' code: a group index (0 or more) for a normal group header, -2 for the Shared header, -3 for
    ''' a shared workflow, -4 for a non-shared subgroup, -5 for a shared subgroup, and -1 for a
    ''' plain workflow or empty space.
    ''' </summary>
    Private Sub myView_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles myView.MouseDown
        Dim myHitTestInfo As BetterListViewHitTestInfo

        Try
            myHitTestInfo = myView.HitTest(e.Location)
            Select Case e.Button
                Case System.Windows.Forms.MouseButtons.Right
                    ' Determine selected items
                    Try
                        If Not myHitTestInfo.ItemSelection Is Nothing Then
                            If Not myHitTestInfo.ItemSelection.Selected Then
                                myView.SelectedItems.Clear()
                                myView.SelectedItems.Add(myHitTestInfo.ItemSelection)
                            End If
                        End If
                    Catch myException As Exception
                    End Try

                Case System.Windows.Forms.MouseButtons.Left
                    ' Determine item to be dragged
                    _drag = True
                    indexDrag = -1
                    If Not myHitTestInfo.Group Is Nothing Then
                        ' New group opened
                        If myHitTestInfo.Group.Header = "Shared" Then
                            indexDrag = -2
                        Else
                            indexDrag = myHitTestInfo.Group.Index
                        End If
                    ElseIf Not myHitTestInfo.ItemDisplay Is Nothing Then
                        ' Workflow is selected
                        If SelectWorkflow(myHitTestInfo.ItemDisplay.Tag.ToString).isShared And Not SelectWorkflow(myHitTestInfo.ItemDisplay.Tag.ToString).Enabled = enumEnabled.eSubgroup Then
                            ' Shared tasks cannot be moved
                            indexDrag = -3
                        ElseIf SelectWorkflow(myHitTestInfo.ItemDisplay.Tag.ToString).Enabled = enumEnabled.eSubgroup And Not SelectWorkflow(myHitTestInfo.ItemDisplay.Tag.ToString).isShared Then
                            ' Subgroup can be moved
                            indexDrag = -4
                        ElseIf SelectWorkflow(myHitTestInfo.ItemDisplay.Tag.ToString).Enabled = enumEnabled.eSubgroup And SelectWorkflow(myHitTestInfo.ItemDisplay.Tag.ToString).isShared Then
                            ' Shared Header cannot be moved
                            indexDrag = -5
                        End If
                    End If
            End Select
        Catch myException As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Only group headers (indexDrag 0 or more) start a drag here, as a move carrying the group
    ''' under the pointer. The other codes start no drag in this handler.
    ''' </summary>
    Private Sub myView_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles myView.MouseMove
        Dim myHitTestInfo As BetterListViewHitTestInfo

        Try
            If _drag Then
                myHitTestInfo = myView.HitTest(e.Location)
                If e.Button = Windows.Forms.MouseButtons.Left Then
                    If indexDrag >= 0 Then
                        If Not myHitTestInfo.Group Is Nothing Then
                            ' Drag group
                            myView.DoDragDrop(myHitTestInfo.Group, DragDropEffects.Move)
                        End If
                    End If
                End If
            End If
        Catch myException As System.Exception
            MessageBox.Show(myException.Message, "myView_MouseMove", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the shared lastParentItem to the top-level item at the address index. An out-of-range
    ''' index or any other exception leaves it as Nothing.
    ''' </summary>
    Private Sub GetLastParentItem(myAddress As BetterListViewAddress)
        ' Retrieve the last parent item based upon address

        Try
            lastParentItem = myView.Items(myAddress.Index)
        Catch myException As Exception
            lastParentItem = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Throughout, the last group (Groups.Count - 1) is treated as the Shared group. Example with 4
    ''' groups: dragging a group onto group 3 is refused, while a shared workflow (-3) is accepted
    ''' only over group 3. Codes -1 and -2 fall through to the plain-workflow branch at the end.
    ''' </summary>
    Private Sub myView_DragOver(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles myView.DragOver
        Try
            ' When gDragWorkflowOk is False, every drop is refused, whatever indexDrag holds.
            If Not gDragWorkflowOk Then
                e.Effect = DragDropEffects.None
            Else
                ' Determine drag and drop effect
                GetLastParentItem(myView.GetDropInfo(e.X, e.Y, True).Address)
                If Not myView.GetDropInfo(e.X, e.Y, True).IsEmpty Then
                    If indexDrag >= 0 Then
                        ' Group is dragged
                        ' Cannot put group after the last group
                        If myView.GetDropInfo(e.X, e.Y, True).Address.IndexGroup = myView.Groups.Count - 1 Then
                            e.Effect = DragDropEffects.None
                        Else
                            e.Effect = DragDropEffects.Move
                        End If
                    ElseIf indexDrag = -3 Then
                        ' Workflow in shared group is dragged
                        ' Workflow in shared group can only be moved within shared group
                        If myView.GetDropInfo(e.X, e.Y, True).Address.IndexGroup <> myView.Groups.Count - 1 Then
                            e.Effect = DragDropEffects.None
                        Else
                            e.Effect = DragDropEffects.Move
                        End If
                    ElseIf indexDrag = -4 Then
                        ' Subgroup is selected
                        ' In front of shared group not allowed
                        If myView.GetDropInfo(e.X, e.Y, True).Address.IndexGroup = myView.Groups.Count - 1 Then
                            e.Effect = DragDropEffects.None
                        Else
                            ' Subgroup can be moved when level equals zero (header)
                            If myView.GetDropInfo(e.X, e.Y, True).Level <= 0 Then
                                e.Effect = DragDropEffects.Move
                            Else
                                e.Effect = DragDropEffects.None
                            End If
                        End If
                    ElseIf indexDrag = -5 Then
                        ' Shared subgroup is selected
                        ' Subgroup can be moved when within shared group and when header
                        If Not myView.GetDropInfo(e.X, e.Y, True).Address.IndexGroup = myView.Groups.Count - 1 Then
                            ' Not in shared group
                            e.Effect = DragDropEffects.None
                        Else
                            ' Subgroup can be moved when level equals zero (header)
                            If myView.GetDropInfo(e.X, e.Y, True).Level = 0 Then
                                e.Effect = DragDropEffects.Move
                            Else
                                e.Effect = DragDropEffects.None
                            End If
                        End If

                    Else
                        ' Workflow is selected
                        If Not myView.GetDropInfo(e.X, e.Y, True).Address.IndexGroup = -1 Then
                            ' Scrolls the neighbouring groups into view, so a workflow dragged
                            ' near a group edge can reach the next group.
                            If Not myView.Groups(myView.GetDropInfo(e.X, e.Y, True).Address.IndexGroup).PreviousGroup Is Nothing Then
                                myView.EnsureVisible(myView.Groups(myView.GetDropInfo(e.X, e.Y, True).Address.IndexGroup).PreviousGroup)
                            End If
                            If Not myView.Groups(myView.GetDropInfo(e.X, e.Y, True).Address.IndexGroup).NextGroup Is Nothing Then
                                myView.EnsureVisible(myView.Groups(myView.GetDropInfo(e.X, e.Y, True).Address.IndexGroup).NextGroup)
                            End If
                            e.Effect = DragDropEffects.Move
                        Else
                            ' An address with IndexGroup -1 lies outside every group, so a plain
                            ' workflow cannot be dropped there.
                            e.Effect = DragDropEffects.None
                        End If

                    End If
                Else
                    e.Effect = DragDropEffects.None
                End If
            End If

        Catch myException As Exception
            MessageBox.Show(myException.Message, "myView_DragOver", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

#End Region

End Class
