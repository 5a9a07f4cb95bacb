' Deletes the selected workflows or workflow groups from the main form's list view, asking for
' confirmation first unless silent. Group mode removes whole groups but keeps any group headed
' "Shared". Item mode removes each selected item. Both paths then update the pane title, clear the
' shared selected workflow and the diagram, save the new order, mark the document changed and
' reset the log selector.
Imports System.Data.OleDb
Imports MindFusion.Diagramming.WinForms
Imports System.ServiceProcess
Imports System.Management
Imports MindFusion.Diagramming
Imports ComponentOwl.BetterListView

Partial Module modManagerCommon
    ''' <summary>
    ''' Shared selection, read for the single-item confirmation text and set to Nothing after every
    ''' delete.
    ''' </summary>
    Friend gSelectedWorkflow As clsWorkflow

#Region "Workflow Approval"
    ''' <summary>
    ''' When bSilent is True no confirmation is shown. Any exception is reported in an error message
    ''' box rather than raised to the caller.
    ''' </summary>
    Friend Sub WorkflowDelete(Optional ByVal bSilent As Boolean = False)

        Try
            If frmMain.myView.GroupSelected Then
                ' ** CACH306 Invoked delete from group header.
                If bSilent = False Then
                    If MessageBox.Show("Are you sure you want to delete the selected group(s) (including all workflows in the group)?", "Delete Group", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then Exit Sub
                End If

                frmMain.myView.BeginUpdate()

                ' With items selected, each item's group is dropped; ungrouped items are untouched
                ' in this branch.
                If frmMain.myView.SelectedItems.Count > 0 Then
                    For Each vItem As ComponentOwl.BetterListView.BetterListViewItem In frmMain.myView.SelectedItems
                        ' remove all items not in shared group
                        If Not vItem.Group Is Nothing AndAlso vItem.Group.Header <> "Shared" Then
                            frmMain.myView.Groups.Remove(vItem.Group)
                        End If
                    Next
                Else
                    ' With no items selected, only the group at SelectedGroupIndex is considered.
                    If frmMain.myView.GroupSelected Then
                        If frmMain.myView.Groups(frmMain.myView.SelectedGroupIndex).Header <> "Shared" Then
                            frmMain.myView.Groups.Remove(frmMain.myView.Groups(frmMain.myView.SelectedGroupIndex))
                        End If
                    End If
                End If
                frmMain.myView.EndUpdate()

                frmMain.UpdateCMgroups()
            Else
                If bSilent = False Then
                    If frmMain.myView.SelectedItems.Count = 1 Then
                        ' Relies on gSelectedWorkflow being set when exactly one item is selected.
                        If MessageBox.Show("Are you sure you want to delete workflow [" & gSelectedWorkflow.Name & "]?", "Delete Workflow", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then Exit Sub
                    Else
                        If MessageBox.Show("Are you sure you want to delete the selected workflows?", "Delete Workflows", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then Exit Sub
                    End If
                End If

                frmMain.myView.BeginUpdate()
                For Each vItem As BetterListViewItem In frmMain.myView.SelectedItems
                    ' ** CACH-306 Add delete on from group
                    If Not vItem.Group Is Nothing Then
                        ' A grouped item is taken out through its group's item collection; an
                        ' ungrouped one removes itself from the view.
                        vItem.Group.Items.Remove(vItem)
                    Else
                        vItem.Remove()
                    End If
                Next
                frmMain.myView.EndUpdate()

            End If

            If frmMain.myView.Items.Count = 0 Then
                frmMain.dockPageWorkflows.TextTitle = "Workflows"
            Else
                ' With three workflows left, for example, the title becomes "Workflows (3)".
                frmMain.dockPageWorkflows.TextTitle = "Workflows (" & GetWorkflowCount() & ")"
            End If

            gSelectedWorkflow = Nothing
            LoadDiagram(Nothing, True)
            SaveWorkflowOrder()
            gDocument.Changed()
            SetButtonState()

            ' force log file selection reset
            frmMain.tsSelectLog.Text = ""
            ' Clearing the text first means this assignment is a real change even when "@All.log"
            ' was already shown.
            frmMain.tsSelectLog.Text = "@All.log"

        Catch ex As Exception
            MessageBox.Show(ex.Message, "WorkflowDelete", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

#End Region


#Region "Workflow"

#Region "Workflow Settings"


#End Region

#End Region




End Module
