' Rewrites the order of the global gWorkflows collection to match what the user sees in
' frmMain.myView, then reloads the view and restores the selection. SaveWorkflowOrder walks the
' view in a fixed sequence: group entries, ungrouped workflows, ungrouped header items and their
' children, grouped workflows, grouped headers and their children, then the same for the last
' group, which is treated as shared. At each step it stamps GroupIndex, HeaderIndex, isShared and
' isExpanded on the clsWorkflow and appends it to a keyed Collection. That collection then
' replaces gWorkflows, so the order of the stages becomes the saved order. Option Strict Off lets
' Object tags index the Collection directly.
Option Strict Off
Option Explicit On

Imports ComponentOwl.BetterListView
Imports System.Collections.Generic
Imports System.Reflection
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions
Imports System.Security.Cryptography
Imports System.Net.Mail
Imports System.Media
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports MelvomexLicense
Imports Amazon.S3.Model
Imports Amazon.S3
Imports Ionic.Zip
Imports ComponentOwl.BetterListView.Internal
Imports System.Net.Mime.MediaTypeNames
Imports Amazon.Runtime.Internal.Transform
Imports Amazon.S3.Internal
Imports System.Management
Imports ActiproSoftware.SyntaxEditor
Imports System.CodeDom.Compiler
Imports Microsoft.CSharp
Imports System.ServiceModel
Imports MindFusion.Diagramming.InputPanels
Imports System.Drawing.Text
Imports MindFusion.Diagramming
Imports System.Drawing.Printing
Imports System.Linq
Imports System.Security.Principal
Imports Amazon
Imports ComponentOwl.BetterListView.Enums
Imports Amazon.S3.Transfer
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Runtime.InteropServices.ComTypes
Imports HtmlRenderer.Boxes
Imports TalleTro.My.Resources
Imports HtmlRenderer
Imports System.Net.Security

Partial Module modManagerCommon


    ''' <summary>
    ''' Each workflow must be appended exactly once, because Collection.Add raises an error on a
    ''' repeated key. A failure in any stage aborts before gWorkflows is replaced, so the old order
    ''' stays in place, though fields stamped by earlier stages have already changed.
    ''' </summary>
    Public Sub SaveWorkflowOrder()
        ' stage is appended to the error message so a failure can be traced to the block that
        ' threw it.
        Dim stage As String = "1"
        Try

            Dim tempIndex As Integer = 0
            Dim vCollection As New Collection
            Dim HeadWorkflowsNotExpanded As New List(Of Integer)
            ' Selection is kept as tag values rather than item objects, and is matched back by tag
            ' after the reload.
            Dim vSelectedItems As New Collection
            For Each workflow As BetterListViewItem In frmMain.myView.SelectedItems
                vSelectedItems.Add(workflow.Tag)
            Next

            stage = "2"
            ' Group entries come first. Their view positions are sorted and renumbered densely
            ' from 0, skipping the Shared group: non-shared groups at view indexes 0, 1 and 3
            ' receive GroupIndex "0", "1" and "2".
            Dim indexList As New List(Of Integer)
            For Each group As BetterListViewGroup In frmMain.myView.Groups
                If Not group.Header = "Shared" Then
                    indexList.Add(group.Index)
                End If
            Next
            indexList.Sort()
            tempIndex = 0
            For Each index As Integer In indexList
                For Each group As BetterListViewGroup In frmMain.myView.Groups
                    If group.Index = index Then
                        ' Each group has its own clsWorkflow entry, keyed by the group's tag,
                        ' which stores the group's position and whether it was expanded.
                        gWorkflows(group.Tag.ToString).GroupIndex = tempIndex.ToString
                        gWorkflows(group.Tag.ToString).isExpanded = group.IsExpanded
                        vCollection.Add(gWorkflows(group.Tag),
                        group.Tag.ToString)
                        tempIndex += 1
                        Exit For
                    End If
                Next
            Next

            stage = "3"
            ' Stage 3: top-level items outside any group that are not headers (eSubgroup) get
            ' GroupIndex "-1" and an empty HeaderIndex, in view order.
            For Each workflow As BetterListViewItem In frmMain.myView.Items
                If workflow.Group Is Nothing And Not SelectWorkflow(workflow.Tag.ToString).Enabled = enumEnabled.eSubgroup Then
                    SelectWorkflow(workflow.Tag.ToString).GroupIndex = "-1"
                    SelectWorkflow(workflow.Tag.ToString).HeaderIndex = ""
                    SelectWorkflow(workflow.Tag.ToString).isShared = False
                    vCollection.Add(gWorkflows(workflow.Tag.ToString),
                    workflow.Tag.ToString)
                End If
            Next
            stage = "4"
            ' Stage 4: ungrouped header items follow. Each header records its own Key as
            ' HeaderIndex and keeps its expanded state.
            For Each workflow As BetterListViewItem In frmMain.myView.Items
                If workflow.Group Is Nothing And SelectWorkflow(workflow.Tag.ToString).Enabled = enumEnabled.eSubgroup Then
                    gWorkflows(workflow.Tag.ToString).GroupIndex = "-1"
                    gWorkflows(workflow.Tag.ToString).isShared = False
                    gWorkflows(workflow.Tag.ToString).HeaderIndex = workflow.Key
                    gWorkflows(workflow.Tag.ToString).isExpanded = workflow.IsExpanded
                    vCollection.Add(gWorkflows(workflow.Tag),
                    workflow.Tag.ToString)
                End If
            Next

            stage = "5"
            ' Stage 5 places the children of ungrouped items. Each child points back to its parent
            ' through HeaderIndex = parent Key and gets GroupIndex "-1", even though it is shown
            ' under a header.
            For Each workflow As BetterListViewItem In frmMain.myView.Items
                'Enumerate through the headerlist to see if the all sub workflows has been added (due to their parentgroup)
                If workflow.Group Is Nothing And workflow.ChildItems.Count > 0 Then
                    For Each subworkflow As BetterListViewItem In workflow.ChildItems
                        gWorkflows(subworkflow.Tag.ToString).GroupIndex = "-1"
                        gWorkflows(subworkflow.Tag.ToString).isShared = False
                        gWorkflows(subworkflow.Tag.ToString).HeaderIndex =
                        workflow.Key
                        vCollection.Add(gWorkflows(subworkflow.Tag),
                        subworkflow.Tag.ToString)
                    Next
                End If
            Next

            'new version that add the workflows in the proper order
            '1. add all the workflows that are not in headers in current order
            '2. Add all the workflows that are in headers
            stage = "6"
            ' Stage 6: non-header items in ordinary groups are collected by Index and sorted, so
            ' they are appended in ascending order. The same list is reused as a scratch index
            ' list by later stages.
            HeadWorkflowsNotExpanded = New List(Of Integer)
            For Each vGroup As BetterListViewGroup In frmMain.myView.Groups
                If Not vGroup.Header = "Shared" Then
                    For Each workflow As BetterListViewItem In vGroup.Items
                        If Not SelectWorkflow(workflow.Tag.ToString).Enabled = enumEnabled.eSubgroup Then
                            HeadWorkflowsNotExpanded.Add(workflow.Index)
                        End If
                    Next
                End If
            Next
            'sort ascending
            HeadWorkflowsNotExpanded.Sort()
            For Each index As Integer In HeadWorkflowsNotExpanded
                For Each workflow As BetterListViewItem In frmMain.myView.Items
                    If workflow.Index = index Then
                        ' GroupIndex here is the group's raw view index, whereas stage 2 stored
                        ' the renumbered tempIndex on the group entries.
                        SelectWorkflow(workflow.Tag.ToString).GroupIndex = workflow.Group.Index.ToString
                        SelectWorkflow(workflow.Tag.ToString).isShared = False
                        SelectWorkflow(workflow.Tag.ToString).HeaderIndex = ""
                        vCollection.Add(gWorkflows(workflow.Tag.ToString),
                        workflow.Tag.ToString)
                    End If
                Next
            Next
            ' Stage 7 handles header items group by group, so each group's headers stay together
            ' and are sorted by Index within that group.
            stage = "7"
            'now add subworkflows
            For Each vGroup As BetterListViewGroup In frmMain.myView.Groups
                If Not vGroup.Header = "Shared" Then
                    HeadWorkflowsNotExpanded = New List(Of Integer)
                    For Each subWorkflow As BetterListViewItem In vGroup.Items
                        If SelectWorkflow(subWorkflow.Tag.ToString).Enabled = enumEnabled.eSubgroup Then
                            gWorkflows(subWorkflow.Tag.ToString).GroupIndex = vGroup.Index.ToString
                            gWorkflows(subWorkflow.Tag.ToString).isShared = False
                            gWorkflows(subWorkflow.Tag.ToString).HeaderIndex = subWorkflow.Key
                            gWorkflows(subWorkflow.Tag.ToString).isExpanded = subWorkflow.IsExpanded
                            HeadWorkflowsNotExpanded.Add(subWorkflow.Index)
                        End If
                    Next
                    HeadWorkflowsNotExpanded.Sort()
                    For Each index As Integer In HeadWorkflowsNotExpanded
                        For Each workflow As BetterListViewItem In vGroup.Items
                            If workflow.Index = index Then
                                vCollection.Add(gWorkflows(workflow.Tag),
                                workflow.Tag.ToString)
                                ' Only the first item in the group with this Index is appended.
                                Exit For
                            End If
                        Next
                    Next
                End If
            Next

            stage = "8"
            ' Stage 8: children of headers in ordinary groups. As in stage 5, they get GroupIndex
            ' "-1" and reach their header through HeaderIndex.
            For Each vGroup As BetterListViewGroup In frmMain.myView.Groups
                If Not vGroup.Header = "Shared" Then
                    For Each headWorkflow As BetterListViewItem In vGroup.Items
                        If SelectWorkflow(headWorkflow.Tag.ToString).Enabled = enumEnabled.eSubgroup Then
                            For Each workflow As BetterListViewItem In headWorkflow.ChildItems
                                gWorkflows(workflow.Tag).GroupIndex = "-1"
                                gWorkflows(workflow.Tag).isShared = False
                                gWorkflows(workflow.Tag).HeaderIndex = headWorkflow.Key
                                vCollection.Add(gWorkflows(workflow.Tag),
                                workflow.Tag.ToString)
                            Next
                        End If
                    Next
                End If
            Next

            stage = "9"
            'Add the shared workflows
            HeadWorkflowsNotExpanded = New List(Of Integer)
            ' Stages 9 to 11 take the last group by position as the shared one, while earlier
            ' stages skip the group whose Header is "Shared". These must be the same group;
            ' otherwise workflows are missed or added twice, and a second Add with the same key
            ' throws. With no groups at all, Groups(Count - 1) is Groups(-1) and the stage fails.
            For Each workflow As BetterListViewItem In frmMain.myView.Groups(frmMain.myView.Groups.Count - 1).Items
                If Not SelectWorkflow(workflow.Tag.ToString).Enabled = enumEnabled.eSubgroup Then
                    HeadWorkflowsNotExpanded.Add(workflow.Index)
                End If
            Next
            'sort ascending
            HeadWorkflowsNotExpanded.Sort()
            For Each index As Integer In HeadWorkflowsNotExpanded
                For Each workflow As BetterListViewItem In frmMain.myView.Items
                    If workflow.Index = index Then
                        ' Shared workflows store the last group's position and are flagged
                        ' isShared. With three groups, for example, GroupIndex becomes "2".
                        gWorkflows(workflow.Tag.ToString).GroupIndex = (frmMain.myView.Groups.Count - 1).ToString
                        gWorkflows(workflow.Tag.ToString).HeaderIndex =
                        ""
                        gWorkflows(workflow.Tag.ToString).isShared =
                        True
                        vCollection.Add(gWorkflows(workflow.Tag),
                        workflow.Tag.ToString)
                    End If
                Next
            Next

            stage = "10"
            HeadWorkflowsNotExpanded = New List(Of Integer)
            ' Stage 10: shared header items, sorted by Index, with Key as HeaderIndex and their
            ' expanded state recorded.
            For Each workflow As BetterListViewItem In frmMain.myView.Groups(frmMain.myView.Groups.Count - 1).Items
                If SelectWorkflow(workflow.Tag.ToString).Enabled = enumEnabled.eSubgroup Then
                    gWorkflows(workflow.Tag.ToString).GroupIndex = (frmMain.myView.Groups.Count - 1).ToString
                    gWorkflows(workflow.Tag.ToString).HeaderIndex = workflow.Key
                    gWorkflows(workflow.Tag.ToString).isShared = True
                    gWorkflows(workflow.Tag.ToString).isExpanded = workflow.IsExpanded
                    HeadWorkflowsNotExpanded.Add(workflow.Index)
                End If
            Next
            'sort ascending
            HeadWorkflowsNotExpanded.Sort()
            For Each index As Integer In HeadWorkflowsNotExpanded
                For Each workflow As BetterListViewItem In frmMain.myView.Groups(frmMain.myView.Groups.Count - 1).Items
                    If workflow.Index = index Then
                        vCollection.Add(gWorkflows(workflow.Tag),
                        workflow.Tag.ToString)
                        Exit For
                    End If
                Next
            Next

            stage = "11"
            ' Stage 11: children of shared headers keep isShared True but, like other children,
            ' get GroupIndex "-1".
            For Each workflow As BetterListViewItem In (frmMain.myView.Groups((frmMain.myView.Groups.Count - 1))).Items
                If SelectWorkflow(workflow.Tag.ToString).Enabled = enumEnabled.eSubgroup Then
                    For Each subWorkflow As BetterListViewItem In workflow.ChildItems
                        gWorkflows(subWorkflow.Tag.ToString).GroupIndex = "-1"
                        gWorkflows(subWorkflow.Tag.ToString).HeaderIndex =
                        workflow.Key
                        gWorkflows(subWorkflow.Tag.ToString).isShared =
                        True
                        vCollection.Add(gWorkflows(subWorkflow.Tag),
                        subWorkflow.Tag.ToString)
                    Next

                End If
            Next


            'Clear the gworkflows
            gWorkflows = New Collection

            'Set the sortorder of gWorkflows according to the vcollection
            For Each workflow As clsWorkflow In vCollection
                ' gWorkflows is refilled in vCollection order, keyed by each clsWorkflow's Index
                ' property rather than by the tag used as the key in vCollection.
                gWorkflows.Add(workflow,
                    workflow.Index)
            Next

            'Reload listview
            LoadWorkflows("***NORESELECT***")
            stage = "12"

            'reselect the workflows
            frmMain.myView.BeginUpdate()
            ' Only top-level items and their direct children are searched, so a selected item
            ' nested deeper is not reselected.
            For Each workflowName As String In vSelectedItems
                For Each workflow As BetterListViewItem In frmMain.myView.Items
                    'Add to selection
                    If workflowName = workflow.Tag.ToString Then
                        frmMain.myView.SelectedItems.Add(workflow)
                    End If
                    For Each subworkflow As BetterListViewItem In workflow.ChildItems
                        If workflowName = subworkflow.Tag.ToString Then
                            frmMain.myView.SelectedItems.Add(subworkflow)
                        End If
                    Next
                Next
            Next

            frmMain.myView.EndUpdate()

            ' gSelectedWorkflow is refreshed only for a single selection. With none or several
            ' selected, it keeps its previous value.
            If frmMain.myView.SelectedItems.Count = 1 Then
                gSelectedWorkflow = SelectWorkflow(frmMain.myView.SelectedItems(0).Tag.ToString)
            End If

            ' Reached only if every stage succeeded, so a failed reorder does not mark the
            ' document as changed.
            gDocument.Changed()

        Catch ex As Exception
            ' The stage number in the message identifies the failing block. EndUpdate is called so
            ' that a failure during reselection does not leave the view with updates suspended.
            MessageBox.Show(ex.Message & " [" & stage & "]", "SaveWorkflowOrder", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            frmMain.myView.EndUpdate()
        End Try
    End Sub

End Module
