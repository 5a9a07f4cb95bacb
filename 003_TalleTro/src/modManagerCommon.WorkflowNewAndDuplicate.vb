' Creates new list entries (groups, subgroups, separators or workflows) and copies the selected
' workflow, keeping the global gWorkflows collection and the main form's list view myView in step.
' WorkflowNew takes one of two paths. A non-empty kind opens the group properties dialog. An empty
' kind proposes a free "WorkflowN" name, asks the user for a name and opens the workflow
' properties dialog on gSelectedWorkflow. WorkflowDuplicate copies gSelectedWorkflow field by
' field under a name read from gUserInput. After each change the code marks gDocument as changed,
' and WorkflowNew also saves the workflow order.
Imports ComponentOwl.BetterListView

Partial Module modManagerCommon


#Region "clone and duplicate workflows"

    ''' <summary>
    ''' strNewName selects what is created: "GROUP", "SUBGROUP" or "SEPARATOR" go through the group
    ''' dialog, and an empty string creates a workflow. Any other non-empty text opens the dialog
    ''' with no presets, and after OK neither the collection nor the list gains an entry.
    ''' </summary>
    Friend Sub WorkflowNew(ByVal strNewName As String)
        Try
            Dim item As BetterListViewItem = Nothing
            If strNewName <> "" Then
                ' for groups
                Using frm As New frmGroupProperties
                    ' Presets the dialog per kind. Only the group case turns on chkMultiLine. Both
                    ' colour text boxes are filled as HTML colour strings, built from the
                    ' configured defaults for that kind.
                    Select Case strNewName
                        Case "GROUP"
                            frm.chkMultiLine.Checked = True
                            frm.colorDefault = gConfigManager.defaultColorGroup
                            frm.colorDefaultText = gConfigManager.defaultColorGroupText
                            frm.txtBGcolor.Text = ColorTranslator.ToHtml(gConfigManager.defaultColorGroup)
                            frm.txtTEXTcolor.Text = ColorTranslator.ToHtml(gConfigManager.defaultColorGroupText)
                            frm.Text = "New Group"
                            frm.lblTextlabel.Text = "Group Name :"
                            frm.txtData.Text = "New Group"
                            frm.txtDescription.Text = ""

                        Case "SUBGROUP"
                            frm.colorDefault = gConfigManager.defaultColorSubgroup
                            frm.colorDefaultText = gConfigManager.defaultColorSubgroupText
                            frm.txtBGcolor.Text = ColorTranslator.ToHtml(gConfigManager.defaultColorSubgroup)
                            frm.txtTEXTcolor.Text = ColorTranslator.ToHtml(gConfigManager.defaultColorSubgroupText)
                            frm.Text = "New Subgroup"
                            frm.lblTextlabel.Text = "Subgroup Name :"
                            frm.txtData.Text = "New Subgroup"
                            frm.txtDescription.Text = ""

                        Case "SEPARATOR"
                            frm.colorDefault = gConfigManager.defaultColorSeparator
                            frm.colorDefaultText = gConfigManager.defaultColorSeparatorText
                            frm.txtBGcolor.Text = ColorTranslator.ToHtml(gConfigManager.defaultColorSeparator)
                            frm.txtTEXTcolor.Text = ColorTranslator.ToHtml(gConfigManager.defaultColorSeparatorText)
                            frm.Text = "New Separator"
                            frm.lblTextlabel.Text = "Separator Name :"
                            frm.txtData.Text = "New Separator"
                            frm.txtDescription.Text = ""

                    End Select
                    ' Nothing happens on Cancel. On OK, the selection globals are cleared after
                    ' the diagram reload, so no earlier workflow stays current while the new
                    ' element is built.
                    If frm.ShowDialog = DialogResult.OK Then
                        'reload last workflow
                        Dim item1 As clsWorkflow = Nothing
                        LoadDiagram(item1, True)
                        gSelectedWorkflow = Nothing
                        frmMain.prevSelItem = Nothing
                        'store form data
                        Dim newElement As New clsWorkflow
                        ' frm.strColor is later split on "::" into background (part 0) and text
                        ' colour (part 1). For example, "#FF0000::#FFFFFF" gives a red back colour
                        ' and white fore colour. A value without "::" makes the part 1 lookup
                        ' throw, and the outer Catch reports it.
                        newElement.colorInfo = frm.strColor
                        newElement.Name = frm.strName
                        newElement.Description = frm.strDescription
                        Select Case strNewName
                            Case "GROUP"
                                newElement.Enabled = enumEnabled.eGroup
                                Dim grp As New BetterListViewGroup
                                grp.Header = newElement.Name ' place text info in Header
                                If newElement.Description <> "" Then
                                    ' Keeps the header to two lines, the name and then the
                                    ' description, by replacing the description's own line breaks
                                    ' with the "{CRLF}" marker. For example, name "Sales" with
                                    ' description "a" CRLF "b" gives "Sales" CRLF "a{CRLF}b".
                                    grp.Header += (vbCrLf & Replace(newElement.Description, vbCrLf, "{CRLF}"))
                                End If
                                grp.BackColor = ColorTranslator.FromHtml(Split(newElement.colorInfo, "::", -1, CompareMethod.Text)(0))
                                grp.ForeColor = ColorTranslator.FromHtml(Split(newElement.colorInfo, "::", -1, CompareMethod.Text)(1))
                                ' The list group's Tag holds the element's Index, so the group can
                                ' be matched back to its entry in gWorkflows.
                                grp.Tag = newElement.Index
                                ' Inserting at Count - 1 places the new group before the last
                                ' existing group, so that group stays at the end. The
                                ' shared-workflow path below relies on the last index when it
                                ' places shared workflows.
                                frmMain.myView.Groups.Insert(frmMain.myView.Groups.Count - 1, grp)
                                frmMain.myView.EnsureVisible(grp)
                                ' GroupIndex is read only after insertion, so it records the
                                ' group's final position in the Groups collection.
                                newElement.GroupIndex = grp.Index.ToString()
                                gWorkflows.Add(newElement, newElement.Index)
                                frmMain.UpdateCMgroups()

                            Case "SUBGROUP"
                                newElement.Enabled = enumEnabled.eSubgroup
                                ' A subgroup's HeaderIndex points at its own Index. Workflows
                                ' created under a subgroup instead get the subgroup item's Key.
                                newElement.HeaderIndex = newElement.Index
                                newElement.GroupIndex = "-1"
                                ' Picks the target group: the first selected item's group, else
                                ' the selected group, else "-1", meaning top level. A selected
                                ' item outside any group keeps "-1" even when a group is also
                                ' selected.
                                If frmMain.myView.SelectedItems.Count > 0 Then
                                    If frmMain.myView.SelectedItems(0).Group IsNot Nothing Then  ' is in group
                                        newElement.GroupIndex = frmMain.myView.SelectedItems(0).Group.Index.ToString()
                                    End If
                                ElseIf frmMain.myView.GroupSelected Then
                                    newElement.GroupIndex = frmMain.myView.SelectedGroupIndex.ToString()
                                End If
                                gWorkflows.Add(newElement, newElement.Index)
                                Dim subItem As BetterListViewItem = CreateListItem(newElement)
                                ' "-1" appends to the top-level items. A non-negative value adds
                                ' the item to that group and expands it so the new subgroup is
                                ' visible.
                                If newElement.GroupIndex = "-1" Then
                                    frmMain.myView.Items.Add(subItem)

                                Else
                                    If (Integer.Parse(newElement.GroupIndex) >= 0) Then
                                        frmMain.myView.Groups.Item(Integer.Parse(newElement.GroupIndex)).Items.Add(subItem)
                                        frmMain.myView.Groups.Item(Integer.Parse(newElement.GroupIndex)).IsExpanded = True
                                    End If
                                End If
                                ' Replaces the selection with the new entry so it becomes the
                                ' current item and is scrolled into view.
                                frmMain.myView.SelectedItems.Clear()
                                frmMain.myView.SelectedItems.Add(subItem)
                                frmMain.myView.EnsureVisible(subItem)

                            ' Placement of a separator follows the first selected item. If that
                            ' item is a subgroup, the separator becomes its child. If the item's
                            ' parent is a subgroup, the separator is added beside it under that
                            ' parent. Otherwise the separator goes into the group of the parent or
                            ' the item, or is inserted before it at top level. With no selection,
                            ' it goes to the selected group or the end of the list.
                            Case "SEPARATOR"
                                newElement.Enabled = enumEnabled.eNewSeparator
                                gWorkflows.Add(newElement, newElement.Index)
                                Dim separator As BetterListViewItem = CreateListItem(newElement)
                                If frmMain.myView.SelectedItems.Count > 0 Then
                                    If frmMain.myView.SelectedItems(0) IsNot Nothing Then
                                        'selected workflow is a subgroup or nested inside a subgroup
                                        If SelectWorkflow(frmMain.myView.SelectedItems(0).Tag.ToString()).Enabled = enumEnabled.eSubgroup Then
                                            frmMain.myView.SelectedItems(0).ChildItems.Add(separator)
                                            frmMain.myView.SelectedItems(0).IsExpanded = True
                                        ElseIf frmMain.myView.SelectedItems(0).ParentItem IsNot Nothing Then
                                            If SelectWorkflow(frmMain.myView.SelectedItems(0).ParentItem.Tag.ToString()).Enabled = enumEnabled.eSubgroup Then
                                                frmMain.myView.SelectedItems(0).ParentItem.ChildItems.Add(separator)
                                                frmMain.myView.SelectedItems(0).ParentItem.IsExpanded = True
                                            Else
                                                If frmMain.myView.SelectedItems(0).ParentItem.Group IsNot Nothing Then
                                                    frmMain.myView.SelectedItems(0).ParentItem.Group.Items.Add(separator)
                                                    frmMain.myView.SelectedItems(0).ParentItem.Group.IsExpanded = True
                                                Else
                                                    ' Items.Insert at the parent's own Index puts the
                                                    ' separator directly before that parent in the
                                                    ' top-level list.
                                                    frmMain.myView.Items.Insert(frmMain.myView.SelectedItems(0).ParentItem.Index, separator)
                                                End If
                                            End If
                                        Else
                                            If frmMain.myView.SelectedItems(0).Group IsNot Nothing Then
                                                frmMain.myView.SelectedItems(0).Group.Items.Add(separator)
                                                frmMain.myView.SelectedItems(0).Group.IsExpanded = True
                                            Else
                                                frmMain.myView.Items.Insert(frmMain.myView.SelectedItems(0).Index, separator)
                                            End If
                                        End If
                                    ElseIf frmMain.myView.SelectedItems(0).Group IsNot Nothing Then
                                        frmMain.myView.SelectedItems(0).Group.Items.Add(separator)
                                        frmMain.myView.SelectedItems(0).Group.IsExpanded = True
                                    Else
                                        frmMain.myView.Items.Insert(frmMain.myView.SelectedItems(0).Index, separator)
                                    End If
                                Else
                                    If frmMain.myView.GroupSelected Then
                                        frmMain.myView.Groups.Item(frmMain.myView.SelectedGroupIndex).Items.Add(separator)
                                        frmMain.myView.Groups.Item(frmMain.myView.SelectedGroupIndex).IsExpanded = True
                                    Else
                                        frmMain.myView.Items.Add(separator)
                                    End If
                                End If

                                frmMain.myView.SelectedItems.Clear()
                                frmMain.myView.SelectedItems.Add(separator)
                                frmMain.myView.EnsureVisible(separator)
                        End Select
                        ' Runs for every kind after the list has been updated, so the saved order
                        ' already includes the new entry.
                        SetButtonState()
                        SaveWorkflowOrder()
                        gDocument.Changed()
                    End If
                End Using
            Else

                'is shared
                Dim shouldBeShared As Boolean = False


                ' The new workflow is treated as shared only when the first selected item sits in
                ' a group whose Header is exactly "Shared". A group whose header also carries a
                ' description line does not match.
                If frmMain.myView.SelectedItems.Count > 0 AndAlso frmMain.myView.SelectedItems(0).Group IsNot Nothing AndAlso frmMain.myView.SelectedItems(0).Group.Header = "Shared" Then
                    shouldBeShared = True
                End If

                If shouldBeShared Then
                    ' Answering No leaves before any name is proposed or state is touched. This
                    ' exit also skips the title refresh at the end.
                    Dim response As System.Windows.Forms.DialogResult = MessageBox.Show("Are you sure you want to add a [Shared] workflow?", "Add Shared Workflow", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If response = DialogResult.No Then
                        Exit Sub
                    End If
                End If


                'propose another name for the workflow
                Dim intCounter As Integer = 1
                ' Counts up from 1 until no regular workflow (disabled, enabled or standby) uses
                ' "WorkflowN". Each hit restarts the scan with the next number. With Workflow1 and
                ' Workflow2 present, the passes end on 2, then 3, then no hit, which gives
                ' "Workflow3". Groups, subgroups and separators with such names are ignored.
                Dim proceed As Boolean = True
                Do While proceed
                    proceed = False
                    For Each objWorkflow As clsWorkflow In gWorkflows
                        With objWorkflow
                            If (.Enabled = enumEnabled.eDisabled Or .Enabled = enumEnabled.eEnabled Or .Enabled = enumEnabled.eStandby) AndAlso (.Name = "Workflow" & intCounter.ToString) Then
                                proceed = True
                                intCounter += 1
                                Exit For
                            End If
                        End With
                    Next
                Loop
                strNewName = "Workflow" & intCounter.ToString
                'confirm worflow name
                If GetUserInput("New Workflow", "Workflow Name :", strNewName) Then
                    ' A name that fails the check restarts the whole method recursively. That
                    ' repeats the shared question and proposes a name again, and each rejection
                    ' nests one more call.
                    If WorkflowCheckName(gUserInput, True, "") Then
                        'new workflow
                        Dim objWorkflow As New clsWorkflow
                        Dim item2 As clsWorkflow = Nothing
                        LoadDiagram(item2, False)
                        objWorkflow.Name = gUserInput
                        objWorkflow.Description = "Description of " & gUserInput
                        ' Defaults for a fresh workflow: polling interval "30", stable timer 20,
                        ' diagram root at (10,10), enabled and scheduled. The schedule strings are
                        ' 7, 24 and 12 characters long and are all "1".
                        objWorkflow.Interval = "30"
                        objWorkflow.poolingRunOnce = False
                        objWorkflow.StableTimer = 20
                        objWorkflow.rootX = 10
                        objWorkflow.rootY = 10
                        objWorkflow.Enabled = enumEnabled.eEnabled
                        objWorkflow.Trigger = enumTrigger.eScheduled
                        objWorkflow.RunDays = "1111111"
                        objWorkflow.RunTime = "111111111111111111111111"
                        objWorkflow.Fixed = "111111111111"
                        objWorkflow.StopOnError = 0
                        objWorkflow.FileSortOrder = enumFileOrder.OldestFirst
                        objWorkflow.InputFilter = "."
                        objWorkflow.DOSfilter = "*"
                        objWorkflow.RejectedOption = enumRejectedOption.Skip
                        ' "-1" means no group. The selection logic below may replace it, or may
                        ' place the workflow under a subgroup instead.
                        objWorkflow.GroupIndex = "-1"
                        ' If a subgroup is selected, the workflow goes under it through
                        ' HeaderIndex. If the selected item's parent is a subgroup, the workflow
                        ' goes under that parent. A grouped item without a parent supplies its
                        ' group index. A child of a non-subgroup parent changes nothing, and that
                        ' item is discarded later. Without a selected item, a selected group
                        ' supplies the index.
                        If frmMain.myView.SelectedItems.Count > 0 Then
                            'selected workflow : search for base parent (following the structure)
                            item = frmMain.myView.SelectedItems(0)
                            If SelectWorkflow(item.Tag.ToString()).Enabled = enumEnabled.eSubgroup Then
                                objWorkflow.HeaderIndex = item.Key.ToString()
                            ElseIf item.ParentItem IsNot Nothing Then
                                If SelectWorkflow(item.ParentItem.Tag.ToString()).Enabled = enumEnabled.eSubgroup Then
                                    item = item.ParentItem
                                    objWorkflow.HeaderIndex = item.Key.ToString()
                                End If
                            ElseIf item.Group IsNot Nothing Then
                                objWorkflow.GroupIndex = item.Group.Index.ToString()
                            End If
                        ElseIf frmMain.myView.GroupSelected Then
                            objWorkflow.GroupIndex = frmMain.myView.SelectedGroupIndex.ToString()
                        End If
                        ' Expanding the target is best effort. Any failure is swallowed so the
                        ' dialog still opens.
                        Try
                            If item IsNot Nothing Then
                                item.IsExpanded = True
                            End If
                        Catch ex As Exception
                        End Try
                        objWorkflow.IsShared = shouldBeShared
                        ' The properties dialog is opened with the new object as
                        ' gSelectedWorkflow, and after OK everything is read back from
                        ' gSelectedWorkflow.
                        gSelectedWorkflow = objWorkflow
                        'set properties
                        Using frm As New frmProperties
                            If frm.ShowDialog = DialogResult.OK Then
                                ' If IsShared is set when the dialog closes, the workflow always
                                ' goes into the last group, whatever group index was chosen from
                                ' the selection.
                                If gSelectedWorkflow.IsShared Then
                                    gSelectedWorkflow.GroupIndex = (frmMain.myView.Groups.Count - 1).ToString()
                                End If
                                If gSelectedWorkflow.GroupIndex <> "-1" Then
                                    frmMain.myView.Groups.Item(Integer.Parse(gSelectedWorkflow.GroupIndex)).IsExpanded = True
                                End If
                                Dim subItem As BetterListViewItem = CreateListItem(gSelectedWorkflow)
                                ' Only a subgroup may act as parent. Any other remembered item is
                                ' dropped, so placement falls back to GroupIndex. For example, a
                                ' selected plain workflow in group 2 leads to a new workflow added
                                ' to group 2, not as a child.
                                If (Not item Is Nothing) AndAlso SelectWorkflow(item.Tag.ToString()).Enabled <> enumEnabled.eSubgroup Then
                                    item = Nothing
                                End If
                                If Not item Is Nothing Then
                                    ' Adds the workflow as a child of the subgroup and expands the
                                    ' subgroup's group, if it has one, so the child can be seen.
                                    item.ChildItems.Add(subItem)
                                    If Not item.Group Is Nothing Then
                                        item.Group.IsExpanded = True
                                    End If
                                Else
                                    If (Integer.Parse(gSelectedWorkflow.GroupIndex) >= 0) Then
                                        frmMain.myView.Groups.Item(Integer.Parse(gSelectedWorkflow.GroupIndex)).Items.Add(subItem)
                                        frmMain.myView.Groups.Item(Integer.Parse(gSelectedWorkflow.GroupIndex)).IsExpanded = True
                                    Else
                                        frmMain.myView.Items.Add(subItem)
                                    End If
                                End If
                                ' The workflow joins gWorkflows only after its list item has been
                                ' placed, so a cancelled dialog never adds it.
                                gWorkflows.Add(gSelectedWorkflow, gSelectedWorkflow.Index)
                                frmMain.myView.SelectedItems.Clear()
                                frmMain.myView.SelectedItems.Add(subItem)
                                frmMain.myView.EnsureVisible(subItem)
                                UpdateWorkflowContent()
                                SetButtonState()
                                SaveWorkflowOrder()
                                gDocument.SharedChanged()
                            Else
                                'reload last workflow
                                Dim item3 As clsWorkflow = Nothing
                                ' On Cancel the accepted name is discarded, the diagram is
                                ' reloaded, and the selection is emptied.
                                LoadDiagram(item3, True)
                                gSelectedWorkflow = Nothing
                                frmMain.myView.SelectedItems.Clear()
                            End If
                        End Using
                    Else
                        'invalid worfklow name
                        WorkflowNew("")
                    End If
                End If
            End If
            ' Refreshes the panel title with the workflow count after every path that does not
            ' exit early, including cancelled dialogs and each level of a recursive retry.
            If frmMain.myView.Items.Count = 0 Then
                frmMain.dockPageWorkflows.TextTitle = "Workflows"
            Else
                frmMain.dockPageWorkflows.TextTitle = "Workflows (" & GetWorkflowCount() & ")"
            End If
        Catch ex As Exception
            ' Any exception is shown here. Changes made before it, such as an entry already added
            ' to gWorkflows, are not undone.
            MessageBox.Show(ex.Message, "WorkflowNew", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Copies gSelectedWorkflow under a new name, so a workflow must be selected. Reading its Name
    ''' with none selected throws, and the Catch reports it. The Do loop asks again while the name
    ''' check fails. The Exit Do at the end leaves after one accepted or cancelled prompt.
    ''' </summary>
    Friend Sub WorkflowDuplicate()
        Try
            Do
                If GetUserInput("Duplicate Workflow", "New Workflow Name :", "Copy of " & gSelectedWorkflow.Name) Then
                    If Not WorkflowCheckName(gUserInput, True, "") Then
                        Continue Do
                    End If
                    'new workflow
                    Dim objWorkflow As New clsWorkflow
                    ' Every setting is assigned from the source one by one. Properties not listed
                    ' here keep the values of a new clsWorkflow.
                    objWorkflow.Name = gUserInput
                    objWorkflow.ArchiveBitOption = gSelectedWorkflow.ArchiveBitOption
                    objWorkflow.AutoLog = gSelectedWorkflow.AutoLog
                    objWorkflow.Calendar = gSelectedWorkflow.Calendar
                    objWorkflow.CalendarIndex = gSelectedWorkflow.CalendarIndex
                    objWorkflow.CalendarRUN = gSelectedWorkflow.CalendarRUN
                    objWorkflow.Commands = gSelectedWorkflow.Commands
                    objWorkflow.CommandsCounter = gSelectedWorkflow.CommandsCounter
                    objWorkflow.Comments = gSelectedWorkflow.Comments
                    objWorkflow.DOSfilter = gSelectedWorkflow.DOSfilter
                    objWorkflow.Description = gSelectedWorkflow.Description
                    objWorkflow.WorkflowCreatedBy = gSelectedWorkflow.WorkflowCreatedBy
                    objWorkflow.WorkflowDate = gSelectedWorkflow.WorkflowDate
                    objWorkflow.WorkflowDescription = gSelectedWorkflow.WorkflowDescription
                    objWorkflow.WorkflowChanges = gSelectedWorkflow.WorkflowChanges
                    objWorkflow.DirectoryTrigger = gSelectedWorkflow.DirectoryTrigger
                    objWorkflow.HotFolderType = gSelectedWorkflow.HotFolderType
                    objWorkflow.RecordsetHandle = gSelectedWorkflow.RecordsetHandle
                    objWorkflow.RecordsetHotfolderColumn = gSelectedWorkflow.RecordsetHotfolderColumn
                    objWorkflow.QueryHandle = gSelectedWorkflow.QueryHandle
                    objWorkflow.QueryHotfolderQuery = gSelectedWorkflow.QueryHotfolderQuery
                    objWorkflow.QueryHotfolderColumn = gSelectedWorkflow.QueryHotfolderColumn
                    objWorkflow.Enabled = gSelectedWorkflow.Enabled
                    objWorkflow.FileSortOrder = gSelectedWorkflow.FileSortOrder
                    objWorkflow.IncludeHiddenFiles = gSelectedWorkflow.IncludeHiddenFiles
                    objWorkflow.IncludeSubdir = gSelectedWorkflow.IncludeSubdir
                    objWorkflow.InputFilter = gSelectedWorkflow.InputFilter
                    objWorkflow.Interval = gSelectedWorkflow.Interval
                    objWorkflow.poolingRunOnce = gSelectedWorkflow.poolingRunOnce
                    objWorkflow.OnError = gSelectedWorkflow.OnError
                    objWorkflow.OnErrorCommandIndex = gSelectedWorkflow.OnErrorCommandIndex
                    objWorkflow.OnErrorWorkflow = gSelectedWorkflow.OnErrorWorkflow
                    objWorkflow.NoPairing = gSelectedWorkflow.NoPairing
                    objWorkflow.ProcessLockedFiles = gSelectedWorkflow.ProcessLockedFiles
                    objWorkflow.RejectFilter = gSelectedWorkflow.RejectFilter
                    objWorkflow.RejectedDirectory = gSelectedWorkflow.RejectedDirectory
                    objWorkflow.RejectedOption = gSelectedWorkflow.RejectedOption
                    objWorkflow.RunDays = gSelectedWorkflow.RunDays
                    objWorkflow.RunTime = gSelectedWorkflow.RunTime
                    objWorkflow.Fixed = gSelectedWorkflow.Fixed
                    objWorkflow.ScanDirectory = gSelectedWorkflow.ScanDirectory
                    objWorkflow.ScriptInfo = gSelectedWorkflow.ScriptInfo
                    objWorkflow.colorInfo = gSelectedWorkflow.colorInfo
                    objWorkflow.SingleFileHandling = gSelectedWorkflow.SingleFileHandling
                    objWorkflow.AutoTouch = gSelectedWorkflow.AutoTouch
                    objWorkflow.StableTimer = gSelectedWorkflow.StableTimer
                    objWorkflow.StopOnError = gSelectedWorkflow.StopOnError
                    objWorkflow.TrackingEnabled = gSelectedWorkflow.TrackingEnabled
                    objWorkflow.TrackingFlow = gSelectedWorkflow.TrackingFlow
                    objWorkflow.TrackingGroup = gSelectedWorkflow.TrackingGroup
                    objWorkflow.TrackingStep = gSelectedWorkflow.TrackingStep
                    objWorkflow.TrackingTotalSteps = gSelectedWorkflow.TrackingTotalSteps
                    objWorkflow.TrackingReportingOnly = gSelectedWorkflow.TrackingReportingOnly
                    objWorkflow.Trigger = gSelectedWorkflow.Trigger
                    objWorkflow.TriggerType = gSelectedWorkflow.TriggerType
                    objWorkflow.Triggers = gSelectedWorkflow.Triggers
                    objWorkflow.UpperIndex = gSelectedWorkflow.UpperIndex
                    objWorkflow.UseArchiveBit = gSelectedWorkflow.UseArchiveBit
                    objWorkflow.WorkflowConnections = gSelectedWorkflow.WorkflowConnections
                    objWorkflow.WorkflowDiagram = gSelectedWorkflow.WorkflowDiagram
                    objWorkflow.IsShared = gSelectedWorkflow.IsShared
                    objWorkflow.rootX = gSelectedWorkflow.rootX
                    objWorkflow.rootY = gSelectedWorkflow.rootY
                    objWorkflow.Timestamp = gSelectedWorkflow.Timestamp
                    objWorkflow.TimestampOption = gSelectedWorkflow.TimestampOption
                    objWorkflow.TimestampType = gSelectedWorkflow.TimestampType
                    objWorkflow.UseTimestamp = gSelectedWorkflow.UseTimestamp
                    objWorkflow.GroupIndex = "-1"
                    ' The earlier "-1" is overwritten at once, so the copy carries the original's
                    ' group and subgroup placement values.
                    objWorkflow.GroupIndex = gSelectedWorkflow.GroupIndex
                    objWorkflow.HeaderIndex = gSelectedWorkflow.HeaderIndex
                    ' Unlike WorkflowNew, this method builds no list item itself. It adds the copy
                    ' under its own Index and passes the new name to LoadWorkflows.
                    gWorkflows.Add(objWorkflow, objWorkflow.Index)
                    LoadWorkflows(gUserInput) 'select this workflow
                    gDocument.Changed()
                End If
                Exit Do
            Loop
        Catch ex As Exception
            ' Any exception, including one from a missing selection, is shown in a message box and
            ' leaves the collection as it was at that point.
            MessageBox.Show(ex.Message, "WorkfowDuplicate", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

End Module
