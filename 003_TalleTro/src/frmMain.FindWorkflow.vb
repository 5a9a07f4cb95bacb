' Searches the workflow tree in myView for leaf items whose second column contains the find text
' (ignoring case) or whose text equals it exactly, then selects, expands and scrolls to each
' match; it also handles Delete/F2 keys and switching logs. DoFind walks the top-level items and
' hands each to the recursive FindWorkflow. FindWorkflow numbers the leaves in visit order through
' the shared counter myPos and skips leaves numbered below startPos, so repeated single finds step
' forward through the matches. Find-all resets startPos to zero afterwards, so the next single
' find starts from the top again.
Imports System.ComponentModel
Imports ComponentOwl
Imports ComponentOwl.BetterListView

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub DoFind(Optional bAll As Boolean = False)

        MainCursorBusy()
        Try

            If tsWorkflowFind.Text <> "" Then
                lblFindInfo.Text = "No matches found"
                ' myPos restarts at zero on every search so the leaves get the same numbers as
                ' last time. For example, a match at leaf 3 sets startPos to 4, so the next single
                ' find skips leaves 0 to 3.
                myPos = 0

                For Each myFolder As BetterListViewItem In myView.Items
                    If FindWorkflow(bAll, myFolder) Then
                        ' In single mode the walk stops at the first folder that holds a match.
                        If bAll = False Then Exit For
                    End If
                Next

                ' The count is taken from the whole selection, not from this run's hits alone.
                If myView.SelectedItems.Count = 1 Then
                    lblFindInfo.Text = "One match found"
                ElseIf myView.SelectedItems.Count > 1 Then
                    lblFindInfo.Text = myView.SelectedItems.Count.ToString & " matches found"
                End If

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ERROR in DoFind", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            MainCursorDefault()

        End Try

    End Sub

    Private Function FindWorkflow(ByVal bAll As Boolean, ByRef myItem As BetterListViewItem) As Boolean
        Try
            ' Items with children are only containers: they are never compared or counted, and
            ' only leaves advance myPos.
            If myItem.ChildItems.Count > 0 Then
                For Each childItem As BetterListViewItem In myItem.ChildItems
                    If FindWorkflow(bAll, childItem) Then
                        If bAll = False Then Return True
                    End If
                Next
            Else
                ' Leaves below startPos are skipped here but still counted at the end, which keeps
                ' the numbering stable between runs.
                If myPos >= startPos Then
                    Try
                        ' Any exception in the test, such as a missing second column, is
                        ' swallowed, so the leaf counts as a non-match but still advances myPos.
                        If modManagerCommon.Contains(myItem.SubItems(1).Text, tsWorkflowFind.Text, StringComparison.InvariantCultureIgnoreCase) = True Or myItem.Text = tsWorkflowFind.Text Then
                            Try
                                If myItem.Group IsNot Nothing Then myItem.Group.IsExpanded = True
                            Catch ex As Exception
                            End Try
                            Try
                                If myItem.ParentItem IsNot Nothing Then
                                    myItem.ParentItem.IsExpanded = True
                                    If myItem.ParentItem.Group IsNot Nothing Then myItem.ParentItem.Group.IsExpanded = True
                                End If
                            Catch ex As Exception
                            End Try
                            myItem.Selected = True
                            myItem.EnsureVisible()
                            ' A return follows before myPos is incremented, so startPos is set one
                            ' past the matched leaf here.
                            startPos = myPos + 1
                            If bAll = False Then Return True
                        End If
                    Catch ex As Exception
                    End Try

                End If
                myPos += 1

            End If
            Return False

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Find", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Function

    Private Sub tsWorkflowFindAll_Click(sender As Object, e As EventArgs) Handles tsWorkflowFindAll.Click

        MainCursorBusy()

        Try
            DoFind(True)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "ERROR in FindAll", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Runs even if the search fails, so a later single find begins again from the first
            ' leaf.
            startPos = 0
            MainCursorDefault()

        End Try

    End Sub

    Private Sub myView_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles myView.KeyDown
        Try
            If myView.SelectedItems.Count > 0 Or myView.GroupSelected = True Then

                ' Keys pressed while the last group is selected are ignored.
                If myView.GroupSelected = True AndAlso myView.SelectedGroupIndex = myView.Groups.Count - 1 Then
                    Return
                End If

                Select Case e.KeyCode
                    Case Keys.Delete
                        WorkflowDelete(False)
                        e.Handled = True
                    Case Keys.F2
                        Call WorkflowRename("")
                        e.Handled = True
                End Select

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "ERROR in myView_KeyDown", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub tsSelectLog_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsSelectLog.SelectedIndexChanged

        Try

            SelectLog(tsSelectLog.Text)

            ' The refresh timer is turned off and the worker is started only when it is idle,
            ' because RunWorkerAsync throws if the worker is already busy.
            If bwLogging.IsBusy <> True Then
                ' Start the asynchronous operation.
                tmrLogRefresh.Enabled = False
                bwLogging.RunWorkerAsync()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "ERROR in tsSelectLog_SelectedIndexChanged", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

End Class
