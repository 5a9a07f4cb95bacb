' Builds and refreshes the rows of the workflow list in frmMain.myView, one BetterListView item
' per clsWorkflow. CreateListItem lays out a new row with its subitems and colours it by the
' workflow's Enabled state from gConfigManager. It then passes the row to CreateItemContent, which
' fills the name and description text, the trigger and run-day summary, and the subgroup or
' separator styling. UpdateWorkflowContent repeats the colouring and CreateItemContent on the
' first selected row using gSelectedWorkflow, and clears the selection when the hide menu hides
' that row. GetUpperIndex returns the next free index above a workflow's command tags and comment
' indexes.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Net.Mail
Imports System.Security.AccessControl
Imports pluginWindows
Imports Amazon
Imports ComponentOwl

Partial Module modManagerCommon

#Region "Variables"
#End Region

    ''' <summary>
    ''' Returns a new, fully styled row for lWorkflow, or Nothing if any step throws; the error is
    ''' shown in a message box instead of being raised, so callers must be ready for Nothing.
    ''' </summary>
    Private Function CreateListItem(ByRef lWorkflow As clsWorkflow) As BetterListView.BetterListViewItem
        Try
            Dim lNewItem As New BetterListView.BetterListViewItem
            ' Turned off so that the separate colours given to subitems 1 and 2 below can differ
            ' from the row's own colours.
            lNewItem.UseItemStyleForSubItems = False
            lNewItem.TextWrapping = BetterListView.BetterListViewTextWrapping.BreakWord
            lNewItem.AlignHorizontal = BetterListView.TextAlignmentHorizontal.Left
            ' Default row height; CreateItemContent replaces it with 16 or 32 for subgroup and
            ' separator rows.
            lNewItem.CustomHeight = 30
            ' The three empty subitems follow the item's own cell, giving indexes 1 to 3: 1 holds
            ' the name and description, 2 the edit icon and 3 the trigger summary.
            lNewItem.SubItems.Add("")
            lNewItem.SubItems.Add("")
            lNewItem.SubItems.Add("")
            lNewItem.SubItems(1).TextWrapping = BetterListView.BetterListViewTextWrapping.NoWrap
            lNewItem.SubItems(1).AlignHorizontal = BetterListView.TextAlignmentHorizontal.Left
            lNewItem.SubItems(2).TextWrapping = BetterListView.BetterListViewTextWrapping.NoWrap
            lNewItem.SubItems(2).AlignHorizontal = BetterListView.TextAlignmentHorizontal.Center
            lNewItem.SubItems(3).TextWrapping = BetterListView.BetterListViewTextWrapping.NoWrap
            lNewItem.SubItems(3).AlignHorizontal = BetterListView.TextAlignmentHorizontal.Center

            ' The edit icon is shown only when WorkflowCreatedBy is non-empty; otherwise the image
            ' is cleared explicitly.
            If lWorkflow.WorkflowCreatedBy <> "" Then
                lNewItem.SubItems(2).Image = frmLib.picEditGreen.Image
            Else
                lNewItem.SubItems(2).Image = Nothing
            End If

            ' A fifth cell, index 4, is appended separately so it can carry a Short zero in its
            ' Tag and right alignment.
            Dim lSubItem = New BetterListView.BetterListViewSubItem()
            lSubItem.Tag = Short.Parse("0")

            lNewItem.SubItems.Add(lSubItem)
            lNewItem.SubItems(4).AlignHorizontal = BetterListView.TextAlignmentHorizontal.Right

            ' Each of the three run states colours the whole row with its own colour pair.
            ' Subitems 1 and 2 copy that pair when WorkflowRowSameColor is set, and take the
            ' default pair otherwise. Subgroup rows get no colours here, only Key = HeaderIndex.
            ' Any other state, such as eNewSeparator, falls through uncoloured, leaving
            ' CreateItemContent to style it.
            Select Case lWorkflow.Enabled
                Case Is = enumEnabled.eEnabled
                    lNewItem.BackColor = gConfigManager.WorkflowColorEnabled
                    lNewItem.ForeColor = gConfigManager.WorkflowColorEnabledText
                    If gConfigManager.WorkflowRowSameColor Then
                        lNewItem.SubItems(1).BackColor = gConfigManager.WorkflowColorEnabled
                        lNewItem.SubItems(1).ForeColor = gConfigManager.WorkflowColorEnabledText
                        lNewItem.SubItems(2).BackColor = gConfigManager.WorkflowColorEnabled
                        lNewItem.SubItems(2).ForeColor = gConfigManager.WorkflowColorEnabledText
                    Else
                        lNewItem.SubItems(1).BackColor = gConfigManager.WorkflowColorDefault
                        lNewItem.SubItems(1).ForeColor = gConfigManager.WorkflowColorDefaultText
                        lNewItem.SubItems(2).BackColor = gConfigManager.WorkflowColorDefault
                        lNewItem.SubItems(2).ForeColor = gConfigManager.WorkflowColorDefaultText
                    End If
                Case Is = enumEnabled.eDisabled
                    lNewItem.BackColor = gConfigManager.WorkflowColorDisabled
                    lNewItem.ForeColor = gConfigManager.WorkflowColorDisabledText
                    If gConfigManager.WorkflowRowSameColor Then
                        lNewItem.SubItems(1).BackColor = gConfigManager.WorkflowColorDisabled
                        lNewItem.SubItems(1).ForeColor = gConfigManager.WorkflowColorDisabledText
                        lNewItem.SubItems(2).BackColor = gConfigManager.WorkflowColorDisabled
                        lNewItem.SubItems(2).ForeColor = gConfigManager.WorkflowColorDisabledText
                    Else
                        lNewItem.SubItems(1).BackColor = gConfigManager.WorkflowColorDefault
                        lNewItem.SubItems(1).ForeColor = gConfigManager.WorkflowColorDefaultText
                        lNewItem.SubItems(2).BackColor = gConfigManager.WorkflowColorDefault
                        lNewItem.SubItems(2).ForeColor = gConfigManager.WorkflowColorDefaultText
                    End If
                Case Is = enumEnabled.eStandby
                    lNewItem.BackColor = gConfigManager.WorkflowColorStandby
                    lNewItem.ForeColor = gConfigManager.WorkflowColorStandbyText
                    If gConfigManager.WorkflowRowSameColor Then
                        lNewItem.SubItems(1).BackColor = gConfigManager.WorkflowColorStandby
                        lNewItem.SubItems(1).ForeColor = gConfigManager.WorkflowColorStandbyText
                        lNewItem.SubItems(2).BackColor = gConfigManager.WorkflowColorStandby
                        lNewItem.SubItems(2).ForeColor = gConfigManager.WorkflowColorStandbyText
                    Else
                        lNewItem.SubItems(1).BackColor = gConfigManager.WorkflowColorDefault
                        lNewItem.SubItems(1).ForeColor = gConfigManager.WorkflowColorDefaultText
                        lNewItem.SubItems(2).BackColor = gConfigManager.WorkflowColorDefault
                        lNewItem.SubItems(2).ForeColor = gConfigManager.WorkflowColorDefaultText
                    End If
                Case Is = enumEnabled.eSubgroup
                    lNewItem.Key = lWorkflow.HeaderIndex
            End Select
            ' Run after the colouring because CreateItemContent can override the height and, for
            ' subgroup and separator rows, the colours.
            CreateItemContent(lNewItem, lWorkflow)
            ' The Tag stores the workflow's Index, linking the row back to its workflow.
            lNewItem.Tag = lWorkflow.Index
            ' Comparing an enum with Nothing tests for its zero value. When the hide menu is
            ' checked, rows in that state stay hidden; otherwise every row is shown. And/Or
            ' evaluate both operands.
            lNewItem.Visible = False
            If (frmMain.mnuWorkflowsHide.Checked And lWorkflow.Enabled <> Nothing) Or Not frmMain.mnuWorkflowsHide.Checked Then lNewItem.Visible = True
            Return lNewItem
        Catch myException As Exception
            MessageBox.Show(myException.Message, "CreateListItem", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Recolours and refreshes the first selected row from gSelectedWorkflow. It assumes that row
    ''' belongs to gSelectedWorkflow, and it does nothing unless both a selected workflow and a
    ''' selected row exist.
    ''' </summary>
    Friend Sub UpdateWorkflowContent()
        Try
            If (gSelectedWorkflow IsNot Nothing) And (frmMain.myView.SelectedItems.Count > 0) Then
                ' Unlike CreateListItem, this has no subgroup or separator case, so those rows
                ' keep their existing colours apart from what CreateItemContent sets.
                Select Case gSelectedWorkflow.Enabled
                    Case enumEnabled.eEnabled
                        frmMain.myView.SelectedItems(0).BackColor = gConfigManager.WorkflowColorEnabled
                        frmMain.myView.SelectedItems(0).ForeColor = gConfigManager.WorkflowColorEnabledText
                        If gConfigManager.WorkflowRowSameColor Then
                            frmMain.myView.SelectedItems(0).SubItems(1).BackColor = gConfigManager.WorkflowColorEnabled
                            frmMain.myView.SelectedItems(0).SubItems(1).ForeColor = gConfigManager.WorkflowColorEnabledText
                            frmMain.myView.SelectedItems(0).SubItems(2).BackColor = gConfigManager.WorkflowColorEnabled
                            frmMain.myView.SelectedItems(0).SubItems(2).ForeColor = gConfigManager.WorkflowColorEnabledText
                        Else
                            frmMain.myView.SelectedItems(0).SubItems(1).BackColor = gConfigManager.WorkflowColorDefault
                            frmMain.myView.SelectedItems(0).SubItems(1).ForeColor = gConfigManager.WorkflowColorDefaultText
                            frmMain.myView.SelectedItems(0).SubItems(2).BackColor = gConfigManager.WorkflowColorDefault
                            frmMain.myView.SelectedItems(0).SubItems(2).ForeColor = gConfigManager.WorkflowColorDefaultText
                        End If
                    Case enumEnabled.eDisabled
                        frmMain.myView.SelectedItems(0).BackColor = gConfigManager.WorkflowColorDisabled
                        frmMain.myView.SelectedItems(0).ForeColor = gConfigManager.WorkflowColorDisabledText

                        If gConfigManager.WorkflowRowSameColor Then
                            frmMain.myView.SelectedItems(0).SubItems(1).BackColor = gConfigManager.WorkflowColorDisabled
                            frmMain.myView.SelectedItems(0).SubItems(1).ForeColor = gConfigManager.WorkflowColorDisabledText
                            frmMain.myView.SelectedItems(0).SubItems(2).BackColor = gConfigManager.WorkflowColorDisabled
                            frmMain.myView.SelectedItems(0).SubItems(2).ForeColor = gConfigManager.WorkflowColorDisabledText
                        Else
                            frmMain.myView.SelectedItems(0).SubItems(1).BackColor = gConfigManager.WorkflowColorDefault
                            frmMain.myView.SelectedItems(0).SubItems(1).ForeColor = gConfigManager.WorkflowColorDefaultText
                            frmMain.myView.SelectedItems(0).SubItems(2).BackColor = gConfigManager.WorkflowColorDefault
                            frmMain.myView.SelectedItems(0).SubItems(2).ForeColor = gConfigManager.WorkflowColorDefaultText
                        End If
                    Case enumEnabled.eStandby
                        frmMain.myView.SelectedItems(0).BackColor = gConfigManager.WorkflowColorStandby
                        frmMain.myView.SelectedItems(0).ForeColor = gConfigManager.WorkflowColorStandbyText

                        If gConfigManager.WorkflowRowSameColor Then
                            frmMain.myView.SelectedItems(0).SubItems(1).BackColor = gConfigManager.WorkflowColorStandby
                            frmMain.myView.SelectedItems(0).SubItems(1).ForeColor = gConfigManager.WorkflowColorStandbyText
                            frmMain.myView.SelectedItems(0).SubItems(2).BackColor = gConfigManager.WorkflowColorStandby
                            frmMain.myView.SelectedItems(0).SubItems(2).ForeColor = gConfigManager.WorkflowColorStandbyText
                        Else
                            frmMain.myView.SelectedItems(0).SubItems(1).BackColor = gConfigManager.WorkflowColorDefault
                            frmMain.myView.SelectedItems(0).SubItems(1).ForeColor = gConfigManager.WorkflowColorDefaultText
                            frmMain.myView.SelectedItems(0).SubItems(2).BackColor = gConfigManager.WorkflowColorDefault
                            frmMain.myView.SelectedItems(0).SubItems(2).ForeColor = gConfigManager.WorkflowColorDefaultText
                        End If
                End Select
                ' Refreshes the text, height and trigger summary after the colours, in the same
                ' order as CreateListItem.
                CreateItemContent(frmMain.myView.SelectedItems(0), gSelectedWorkflow)

                ' A workflow whose Enabled has the enum's zero value is hidden while the hide menu
                ' is checked. In that case the selection is dropped, so nothing keeps pointing at
                ' a hidden row: gSelectedWorkflow is cleared first, then the diagram is reloaded
                ' with Nothing, then the view's selection and prevSelItem are reset.
                If gSelectedWorkflow.Enabled = Nothing Then
                    frmMain.myView.SelectedItems(0).Visible = Not frmMain.mnuWorkflowsHide.Checked

                    If frmMain.mnuWorkflowsHide.Checked Then
                        gSelectedWorkflow = Nothing

                        LoadDiagram(Nothing, True)
                        frmMain.myView.SelectedItems.Clear()
                        frmMain.prevSelItem = Nothing
                    End If
                Else
                    ' Any other state keeps the row visible, undoing an earlier hide.
                    frmMain.myView.SelectedItems(0).Visible = True
                End If
            End If
        Catch myException As Exception
            MessageBox.Show(myException.Message, "UpdateWorkflowContent", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the visible text into an existing row and styles subgroup and separator rows. It
    ''' expects subitems 1 to 3 to exist, as CreateListItem creates them, and reports any error in a
    ''' message box.
    ''' </summary>
    Friend Sub CreateItemContent(ByVal lItem As BetterListView.BetterListViewItem, lWorkflow As clsWorkflow)
        Try
            ' Name alone when it equals Description; otherwise the two are shown on two lines.
            If lWorkflow.Description <> lWorkflow.Name Then
                lItem.SubItems(1).Text = lWorkflow.Name & vbCrLf & lWorkflow.Description
            Else
                lItem.SubItems(1).Text = lWorkflow.Name
            End If
            ' Header-like rows are short: 16 pixels with no description, 32 with one, and they
            ' never show a trigger summary.
            If lWorkflow.Enabled = enumEnabled.eSubgroup Or lWorkflow.Enabled = enumEnabled.eNewSeparator Then
                If lWorkflow.Description = "" Then
                    lItem.CustomHeight = 16
                Else
                    lItem.CustomHeight = 32
                End If
                lItem.SubItems(3).Text = ""
                ' colorInfo holds two HTML colours as "back::fore". For example,
                ' "#FFFF00::#000000" gives subitems 1 to 3 a yellow background with black text,
                ' while the row's own cell is set to white on white. A string without "::" leaves
                ' the colours untouched, and an unparsable colour lands in the Catch.
                If lWorkflow.colorInfo.Contains("::") Then
                    lItem.BackColor = Color.White
                    lItem.ForeColor = Color.White
                    lItem.SubItems(1).BackColor = System.Drawing.ColorTranslator.FromHtml(Split(lWorkflow.colorInfo, "::", -1, CompareMethod.Text)(0))
                    lItem.SubItems(1).ForeColor = System.Drawing.ColorTranslator.FromHtml(Split(lWorkflow.colorInfo, "::", -1, CompareMethod.Text)(1))
                    lItem.SubItems(2).BackColor = System.Drawing.ColorTranslator.FromHtml(Split(lWorkflow.colorInfo, "::", -1, CompareMethod.Text)(0))
                    lItem.SubItems(2).ForeColor = System.Drawing.ColorTranslator.FromHtml(Split(lWorkflow.colorInfo, "::", -1, CompareMethod.Text)(1))
                    lItem.SubItems(3).BackColor = System.Drawing.ColorTranslator.FromHtml(Split(lWorkflow.colorInfo, "::", -1, CompareMethod.Text)(0))
                    lItem.SubItems(3).ForeColor = System.Drawing.ColorTranslator.FromHtml(Split(lWorkflow.colorInfo, "::", -1, CompareMethod.Text)(1))
                End If
            End If
            ' The summary is built only while column 3 is visible, so a hidden column keeps
            ' whatever text it last had.
            If frmMain.myView.Columns(3).Visible Then
                Dim myString As String
                myString = ""
                ' Only enabled and disabled workflows get a summary; every other state writes an
                ' empty string, which clears column 3.
                If (lWorkflow.Enabled = enumEnabled.eEnabled Or lWorkflow.Enabled = enumEnabled.eDisabled) Then
                    ' Startup, shutdown and fixed triggers show a fixed word; every other trigger
                    ' type shows the workflow's Interval as it is.
                    Select Case lWorkflow.TriggerType
                        Case enumTriggerType.eStartup
                            myString = "Startup"
                        Case enumTriggerType.eShutdown
                            myString = "Shutdown"
                        Case enumTriggerType.eFixed
                            myString = "Fixed"
                        Case Else
                            Select Case lWorkflow.TriggerType
                                Case enumTriggerType.eDate
                                    myString = lWorkflow.Interval
                                Case enumTriggerType.eDateTime
                                    myString = lWorkflow.Interval
                                Case enumTriggerType.eTime
                                    myString = lWorkflow.Interval
                                Case Else
                                    myString = lWorkflow.Interval
                            End Select
                    End Select
                    ' The first seven RunDays characters are Monday to Sunday flags. All ones
                    ' means every day, so no second line is added. Otherwise the chosen days are
                    ' joined after a line break, so "1010100" adds "MoWeFr". A RunDays shorter
                    ' than seven characters throws here, and the summary is left unwritten.
                    If lWorkflow.RunDays.Substring(0, 7) <> "1111111" Then
                        myString &= vbCrLf
                        If lWorkflow.RunDays.Substring(0, 1) = "1" Then myString &= "Mo"
                        If lWorkflow.RunDays.Substring(1, 1) = "1" Then myString &= "Tu"
                        If lWorkflow.RunDays.Substring(2, 1) = "1" Then myString &= "We"
                        If lWorkflow.RunDays.Substring(3, 1) = "1" Then myString &= "Th"
                        If lWorkflow.RunDays.Substring(4, 1) = "1" Then myString &= "Fr"
                        If lWorkflow.RunDays.Substring(5, 1) = "1" Then myString &= "Sa"
                        If lWorkflow.RunDays.Substring(6, 1) = "1" Then myString &= "Su"
                    End If
                End If
                lItem.SubItems(3).Text = myString
            End If
        Catch myException As Exception
            MessageBox.Show(myException.Message, "CreateItemContent", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Returns one more than the largest index used by the workflow's commands and comments, so the
    ''' result is always at least 1. For example, command tags 3 and 7 plus a comment at 5 give 8,
    ''' and an empty workflow gives 1.
    ''' </summary>
    Private Function GetUpperIndex(ByVal lWorkflow As clsWorkflow) As Integer
        GetUpperIndex = 0
        Try
            ' Commands is read from 1 to CommandsCounter, so it is indexed from 1.
            For i As Integer = 1 To lWorkflow.CommandsCounter
                ' Command tags count only for enabled, disabled or standby workflows; in any other
                ' state only the comments decide the result.
                If lWorkflow.Enabled = enumEnabled.eDisabled Or lWorkflow.Enabled = enumEnabled.eEnabled Or _
                        lWorkflow.Enabled = enumEnabled.eStandby Then
                    If lWorkflow.Commands(i).iTag > GetUpperIndex Then
                        GetUpperIndex = lWorkflow.Commands(i).iTag
                    End If
                End If
            Next
            ' Comment indexes share the same range as command tags, so both are scanned for the
            ' maximum.
            For Each lComment In lWorkflow.Comments
                If lComment.lIndex > GetUpperIndex Then
                    GetUpperIndex = lComment.lIndex
                End If
            Next
        Catch
        End Try
        ' Any exception is swallowed by the empty Catch, so the result is the maximum found before
        ' the failure, plus one.
        GetUpperIndex += 1
    End Function

End Module
