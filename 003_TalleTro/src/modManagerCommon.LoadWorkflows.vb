' Rebuilds the workflow list view from the global gWorkflows collection and reapplies the
' selection. It first derives each workflow's trigger type from its Interval text and clears its
' isPlaced flag. It then recreates the groups: the numbered groups in GroupIndex order, then a
' "Shared" group last. After that it places the items in a fixed series of passes. The isPlaced
' flag keeps any workflow from being added twice, and one running counter numbers the items in
' display order. The Finally block always ends the view update, selects and reveals the requested
' workflow, and stores it in gSelectedWorkflow.
Imports ComponentOwl.BetterListView

Partial Module modManagerCommon

#Region "WORKFLOW HANDLING"

    ''' <summary>
    ''' Loads workflows from the gWorkflow collection into the workflow listview
    ''' </summary>
    ''' <param name="SelectName">name of the workflow to place focus on</param>
    Friend Sub LoadWorkflows(Optional ByVal SelectName As String = "_!_!_")
        ' Suspends repainting while every item and group is rebuilt; the matching EndUpdate is in
        ' Finally, so it runs even when an exception is caught.
        frmMain.myView.BeginUpdate()

        ' The passes below fill this when they create the item whose Name equals SelectName. The
        ' default "_!_!_" matches only a workflow that has that exact name.
        Dim workflowSelected As BetterListViewItem = Nothing

        Try
            'set special workflow properties
            Dim oWorkflow As clsWorkflow
            ' Running display number shared by every placement pass, so IDs follow the order in
            ' which items are added. For example, two plain items, then a separator, then a
            ' grouped item get 1, 2, nothing, 3.
            Dim tmpIDnr As Integer = 1
            For Each oWorkflow In gWorkflows
                ' Every workflow starts unplaced; each later pass tests and sets isPlaced, so
                ' whichever pass matches a workflow first owns it.
                oWorkflow.isPlaced = False
                oWorkflow.TriggerType = enumTriggerType.eNormal
                ' The three literal markers are tested before the colon and dash checks.
                If oWorkflow.Interval = "*ON-STARTUP*" Then
                    oWorkflow.TriggerType = enumTriggerType.eStartup
                ElseIf oWorkflow.Interval = "*ON-SHUTDOWN*" Then
                    oWorkflow.TriggerType = enumTriggerType.eShutdown
                ElseIf oWorkflow.Interval = "*FIXED*" OrElse oWorkflow.Interval.Contains(":FIXED") Then
                    oWorkflow.TriggerType = enumTriggerType.eFixed
                ElseIf oWorkflow.Interval.Contains(":") Or oWorkflow.Interval.Contains("-") Then
                    If oWorkflow.Interval.Contains(":") And oWorkflow.Interval.Contains("-") Then
                        oWorkflow.TriggerType = enumTriggerType.eDateTime
                    ElseIf oWorkflow.Interval.Contains("-") Then
                        oWorkflow.TriggerType = enumTriggerType.eDate
                    ElseIf oWorkflow.Interval.Contains(":") Then
                        oWorkflow.TriggerType = enumTriggerType.eTime
                    End If
                End If
                oWorkflow.UpperIndex = GetUpperIndex(oWorkflow)
            Next

            'rebuild listview
            Dim expandShared As Boolean = False
            ' The Shared group is always added last, so the last existing group is the old Shared
            ' group. Its expanded state is read here before the clear and reapplied to the new
            ' one.
            If frmMain.myView.Groups.Count > 0 Then
                expandShared = frmMain.myView.Groups(frmMain.myView.Groups.Count - 1).IsExpanded
            End If
            frmMain.myView.Items.Clear()
            frmMain.myView.Groups.Clear()

            'load workflow groups
            Dim groupCount As Integer = 0
            'first add all non-shared groups
            Dim nonsharedfound As Boolean = True
            ' Each scan looks for the group header whose GroupIndex equals groupCount, adds it,
            ' and then restarts the scan for the next number. Groups therefore come out in order
            ' 0, 1, 2. The loop stops at the first missing number: with indexes 0, 1 and 3, only
            ' groups 0 and 1 are created.
            Do While nonsharedfound
                nonsharedfound = False
                For Each oWorkflow In gWorkflows
                    ' GroupIndex is compared as text, so "0" matches groupCount 0 but " 0" would
                    ' not.
                    If oWorkflow.isPlaced = False And oWorkflow.Enabled = enumEnabled.eGroup And oWorkflow.GroupIndex = groupCount.ToString Then
                        'we found a group
                        oWorkflow.isPlaced = True

                        ' The workflow's Name becomes the group header. Later passes skip the
                        ' group whose header is exactly "Shared".
                        Dim myGroup As BetterListViewGroup = New BetterListViewGroup(oWorkflow.Name, Nothing)
                        myGroup.IsExpanded = oWorkflow.isExpanded
                        'load in the group color info , if it's there.
                        If oWorkflow.colorInfo.Contains("::") Then
                            ' colorInfo holds "back::fore" as HTML colour text. "#FFFFFF::#000000"
                            ' gives a white background and black text. Without "::" the group
                            ' keeps its default colours.
                            myGroup.BackColor = System.Drawing.ColorTranslator.FromHtml(Split(oWorkflow.colorInfo, "::", -1, CompareMethod.Text)(0))
                            myGroup.ForeColor = System.Drawing.ColorTranslator.FromHtml(Split(oWorkflow.colorInfo, "::", -1, CompareMethod.Text)(1))
                        End If

                        ' The description is added on a new line under the name. Each "{CRLF}"
                        ' token in it becomes a real line break.
                        If oWorkflow.Description <> "" Then
                            myGroup.Header &= vbCrLf & Replace(oWorkflow.Description, "{CRLF}", vbCrLf)
                        End If

                        ' The Tag holds the group workflow's Index, which links the view group
                        ' back to its collection entry.
                        myGroup.Tag = oWorkflow.Index
                        frmMain.myView.Groups.Add(myGroup)

                        groupCount += 1
                        nonsharedfound = True
                        ' Leaving the For Each restarts the scan from the start of the collection
                        ' for the next group number.
                        Exit For
                    End If
                Next
            Loop
            'now add the shared group
            Dim mySharedG = New BetterListViewGroup("Shared", Nothing)
            mySharedG.BackColor = Color.White
            mySharedG.ForeColor = Color.DarkBlue
            ' The Shared group keeps the expanded state read before the clear; when the view had
            ' no groups it starts collapsed.
            mySharedG.IsExpanded = expandShared
            frmMain.myView.Groups.Add(mySharedG)
            ' Index of the Shared group, used by both shared passes below.
            Dim sharedOffset As Integer = frmMain.myView.Groups.Count - 1
            ' Called once all groups exist, so UpdateCMgroups runs against the complete new group
            ' set.
            frmMain.UpdateCMgroups()

            'load workflow-data
            Dim myItem As BetterListViewItem
            Dim oWF As clsWorkflow
            ' With an empty collection no passes run; LoadDiagram(Nothing, True) is called
            ' instead.
            If gWorkflows.Count > 0 Then
                'first add all non-shared items without subgroup that are not to be placed in a group
                For Each oWorkflow In gWorkflows
                    ' Pass 1 adds top-level loose items: not shared, in no group (GroupIndex
                    ' "-1"), with no HeaderIndex, and not a subgroup header.
                    If oWorkflow.isPlaced = False And oWorkflow.Enabled <> enumEnabled.eSubgroup And oWorkflow.isShared = False _
                    And oWorkflow.GroupIndex = "-1" And oWorkflow.HeaderIndex = "" Then
                        oWorkflow.isPlaced = True

                        myItem = CreateListItem(oWorkflow)

                        frmMain.myView.Items.Add(myItem)
                        If oWorkflow.Name = SelectName Then
                            workflowSelected = myItem
                        End If
                        ' Separators take a row but no display number, so numbering skips them.
                        If oWorkflow.Enabled <> enumEnabled.eNewSeparator Then
                            oWorkflow.ID = tmpIDnr.ToString
                            myItem.Text = tmpIDnr.ToString
                            tmpIDnr += 1
                        End If
                    End If
                Next
                'now add all non-shared items with subgroups that are not to be placed in a group
                For Each oWorkflow In gWorkflows
                    ' Pass 2 adds each ungrouped, non-shared subgroup header as a top-level item.
                    ' None of the header items gets a display number.
                    If oWorkflow.isPlaced = False And oWorkflow.isShared = False And oWorkflow.Enabled = enumEnabled.eSubgroup _
                    And oWorkflow.GroupIndex = "-1" Then
                        oWorkflow.isPlaced = True

                        Dim myGroup As BetterListViewItem = CreateListItem(oWorkflow)
                        myGroup.IsExpanded = oWorkflow.isExpanded
                        frmMain.myView.Items.Add(myGroup)
                        If oWorkflow.Name = SelectName Then
                            workflowSelected = myGroup
                        End If

                        ' Children are the unplaced, non-shared workflows whose HeaderIndex equals
                        ' the header's own. They are nested with ChildItems and numbered in
                        ' collection order.
                        For Each oWF In gWorkflows
                            If oWF.isPlaced = False And oWF.isShared = False And oWF.HeaderIndex = oWorkflow.HeaderIndex Then
                                oWF.isPlaced = True

                                myItem = CreateListItem(oWF)
                                myGroup.ChildItems.Add(myItem)
                                If oWF.Name = SelectName Then
                                    workflowSelected = myItem
                                End If
                                If oWF.Enabled <> enumEnabled.eNewSeparator Then
                                    oWF.ID = tmpIDnr.ToString
                                    myItem.Text = tmpIDnr.ToString
                                    tmpIDnr += 1
                                End If
                            End If
                        Next
                    End If
                Next
                'now add all non-shared items with and without subgroups to be placed in a group
                For Each oGroup As BetterListViewGroup In frmMain.myView.Groups
                    'workflows in groups
                    If oGroup.Header <> "Shared" Then
                        'add workflow items without subgroup
                        For Each oWF In gWorkflows
                            ' Pass 3, once for each numbered group, adds its loose items. Groups
                            ' were created in GroupIndex order starting at 0, so a group's Index
                            ' equals the GroupIndex text it was built from.
                            If oWF.isPlaced = False And oWF.isShared = False And oWF.GroupIndex = oGroup.Index.ToString And oWF.Enabled <> enumEnabled.eSubgroup And oWF.HeaderIndex = "" Then
                                oWF.isPlaced = True

                                myItem = CreateListItem(oWF)
                                oGroup.Items.Add(myItem)
                                If oWF.Name = SelectName Then
                                    workflowSelected = myItem
                                End If
                                If oWF.Enabled <> enumEnabled.eNewSeparator Then
                                    oWF.ID = tmpIDnr.ToString
                                    myItem.Text = tmpIDnr.ToString
                                    tmpIDnr += 1
                                End If
                            End If
                        Next
                        'add workflow items with subgroups
                        For Each oWF In gWorkflows
                            ' Then the same group's subgroup headers are added, each followed at
                            ' once by its children, which are matched on HeaderIndex alone.
                            If oWF.isPlaced = False And oWF.isShared = False And oWF.GroupIndex = oGroup.Index.ToString And oWF.Enabled = enumEnabled.eSubgroup Then
                                oWF.isPlaced = True

                                Dim myGroup As BetterListViewItem = CreateListItem(oWF)
                                myGroup.IsExpanded = oWF.isExpanded
                                oGroup.Items.Add(myGroup)
                                If oWF.Name = SelectName Then
                                    workflowSelected = myGroup
                                End If

                                ' The header was already marked placed, so it cannot match itself
                                ' here.
                                For Each oWorkflow2 As clsWorkflow In gWorkflows
                                    If oWorkflow2.isPlaced = False And oWorkflow2.isShared = False And oWorkflow2.HeaderIndex = oWF.HeaderIndex Then
                                        oWorkflow2.isPlaced = True

                                        myItem = CreateListItem(oWorkflow2)
                                        myGroup.ChildItems.Add(myItem)
                                        If oWorkflow2.Name = SelectName Then
                                            workflowSelected = myItem
                                        End If
                                        If oWorkflow2.Enabled <> enumEnabled.eNewSeparator Then
                                            oWorkflow2.ID = tmpIDnr.ToString
                                            myItem.Text = tmpIDnr.ToString
                                            tmpIDnr += 1
                                        End If
                                    End If
                                Next
                            End If
                        Next
                    End If
                Next
                'now add all shared items without subgroup
                For Each oWorkflow In gWorkflows
                    ' Pass 4 puts loose shared items into the Shared group whatever their
                    ' GroupIndex, because shared workflows are never matched by the passes above.
                    If oWorkflow.isPlaced = False And oWorkflow.isShared = True And oWorkflow.Enabled <> enumEnabled.eSubgroup And oWorkflow.HeaderIndex = "" Then
                        oWorkflow.isPlaced = True

                        myItem = CreateListItem(oWorkflow)
                        ' sharedOffset is used because the Shared group is always the last group
                        ' added.
                        frmMain.myView.Groups(sharedOffset).Items.Add(myItem)
                        If oWorkflow.Name = SelectName Then
                            workflowSelected = myItem
                        End If
                        If oWorkflow.Enabled <> enumEnabled.eNewSeparator Then
                            oWorkflow.ID = tmpIDnr.ToString
                            myItem.Text = tmpIDnr.ToString
                            tmpIDnr += 1
                        End If
                    End If
                Next
                'now add all shared items with subgroup
                For Each oWorkflow In gWorkflows
                    ' Pass 5 adds shared subgroup headers with their shared children, so the
                    ' shared items come last in the numbering.
                    If oWorkflow.isPlaced = False And oWorkflow.isShared = True And oWorkflow.Enabled = enumEnabled.eSubgroup Then
                        oWorkflow.isPlaced = True

                        Dim myGroup As BetterListViewItem = CreateListItem(oWorkflow)
                        myGroup.IsExpanded = oWorkflow.isExpanded
                        frmMain.myView.Groups(sharedOffset).Items.Add(myGroup)
                        If oWorkflow.Name = SelectName Then
                            workflowSelected = myGroup
                        End If

                        For Each oWorkflow2 As clsWorkflow In gWorkflows
                            If oWorkflow2.isPlaced = False And oWorkflow2.isShared = True And oWorkflow2.HeaderIndex = oWorkflow.HeaderIndex Then
                                oWorkflow2.isPlaced = True

                                myItem = CreateListItem(oWorkflow2)
                                myGroup.ChildItems.Add(myItem)
                                If oWorkflow2.Name = SelectName Then
                                    workflowSelected = myItem
                                End If
                                If oWorkflow2.Enabled <> enumEnabled.eNewSeparator Then
                                    oWorkflow2.ID = tmpIDnr.ToString
                                    myItem.Text = tmpIDnr.ToString
                                    tmpIDnr += 1
                                End If
                            End If
                        Next
                    End If
                Next
            Else
                LoadDiagram(Nothing, True)
            End If

            ' The title count is left out when the view has no items; otherwise it shows
            ' GetWorkflowCount().
            If frmMain.myView.Items.Count = 0 Then
                frmMain.dockPageWorkflows.TextTitle = "Workflows"
            Else
                frmMain.dockPageWorkflows.TextTitle = "Workflows (" & GetWorkflowCount() & ")"
            End If

        Catch ex As Exception
            ' Any error while rebuilding is shown to the user and not rethrown, so Finally still
            ' restores the view state.
            MessageBox.Show(ex.Message, "LoadWorkflows", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Ends the update before selecting, so the selection and scrolling below apply to the
            ' finished view.
            frmMain.myView.EndUpdate()
            'set selected workflow
            If workflowSelected IsNot Nothing Then
                ' Clears older selections so that only the chosen item stays selected.
                frmMain.myView.SelectedItems.Clear()
                workflowSelected.Selected = True
                ' A top-level item has no ParentItem and the access throws. The empty Catch lets
                ' both levels be attempted without testing for Nothing.
                Try
                    'expand item
                    workflowSelected.ParentItem.IsExpanded = True
                    workflowSelected.ParentItem.Group.IsExpanded = True
                Catch ex2 As Exception
                End Try
                ' Items nested under a subgroup or at top level may have no Group, so this expand
                ' is guarded on its own.
                Try
                    'expand group
                    workflowSelected.Group.IsExpanded = True
                Catch ex2 As Exception
                End Try
                ' Scrolls the view so that the newly selected item can be seen.
                frmMain.myView.EnsureVisible(workflowSelected)
                If frmMain.myView.SelectedItems.Count = 1 Then
                    ' The global selection is looked up in gWorkflows, keyed by the Tag text of
                    ' the selected item, only when exactly one item is selected.
                    gSelectedWorkflow = CType(gWorkflows(frmMain.myView.SelectedItems(0).Tag.ToString), clsWorkflow)
                End If
            ElseIf SelectName <> "***NORESELECT***" AndAlso frmMain.prevSelItem Is Nothing AndAlso frmMain.myView.Items.Count > 0 Then
                ' When no name matched, the first item is selected, unless the caller passed
                ' "***NORESELECT***" or frmMain already holds a previous selection.
                frmMain.myView.Items(0).Selected = True
            End If

            ' Runs last so the column width fits the rebuilt rows.
            If frmMain.myView.AutosizeWorkflowColumn Then
                frmMain.myView.WorkflowColumnResize()
            End If
        End Try
    End Sub

#End Region

End Module
