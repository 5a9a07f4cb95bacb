' Handles drag-and-drop in the workflow list and the workflow color settings. A drop either moves
' a whole group to a new position or moves the selected items under an empty subgroup item. The
' shared field indexDrag tells the two cases apart, and both the drop and the drag-leave handlers
' reset it to -1. Each color button opens a color picker, stores the chosen pair in
' gConfigManager, marks the shared settings as changed and, except for groups, reloads the list.
' The row-same-color checkbox recolors every visible row from the stored colors without reloading.
Imports TalleTro.modCommonAll
Imports ComponentOwl.BetterListView
Imports System.Xml.Serialization
Imports TalleTro.clsLogging
Imports System.Threading.Thread
Imports System.Runtime.InteropServices
Imports System.IO.Path
Imports ComponentFactory.Krypton.Toolkit
Imports TalleTro.frmNavigate
Imports TalleTro.clsDocument
Imports TalleTro.clsTestUnit
Imports System.Net.Mail
Imports TalleTro.frmWorkflowStep
Imports TalleTro.clsWorkflowLink

Partial Public Class frmMain

    Inherits System.Windows.Forms.Form

#Region "Drag && Drop"

    'complex objects cannot be transfered into/outof drag/dropdata formater

    Private Sub myView_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles myView.DragDrop
        Try
            ' BeginUpdate stops redrawing while groups and items are rebuilt. EndUpdate in Finally
            ' always balances it, even when a step throws.
            myView.BeginUpdate()
            ' Items are cloned and their originals removed below, so a kept reference to an
            ' earlier selection could point at a row that has left the view.
            prevSelItem = Nothing

            ' Only a Move effect is handled. Any other effect falls through to Finally, which
            ' still resets indexDrag and saves the workflow order.
            If e.Effect = DragDropEffects.Move Then
                ' A value of zero or more is used as an index into myView.Groups, so it names the
                ' dragged group. The values -1 and -3 take the item branch, which moves the
                ' selected items.
                If indexDrag >= 0 Then
                    'get the Groups and drop group on new location and have it convert all childs from it into the group
                    If (Not myView.GetDropInfo(e.X, e.Y, True).IsEmpty) Then
                        'add group on new index
                        Dim tmp As New BetterListViewGroup(myView.Groups.Item(indexDrag).Header)
                        ' The group is rebuilt instead of moved. The copy takes the source's
                        ' header, colors, tag and expansion state, so only its position changes.
                        tmp.BackColor = myView.Groups.Item(indexDrag).BackColor
                        tmp.ForeColor = myView.Groups.Item(indexDrag).ForeColor
                        tmp.Tag = myView.Groups.Item(indexDrag).Tag
                        tmp.IsExpanded = myView.Groups.Item(indexDrag).IsExpanded
                        ' Each item is cloned into the new group and its original is removed. Word
                        ' wrapping is set on sub-items 1 and 2 of the clone and of its direct
                        ' children.
                        For Each v As BetterListViewItem In myView.Groups.Item(indexDrag).Items
                            Dim lv As BetterListViewItem = v.Clone()
                            lv.SubItems(1).TextWrapping = BetterListViewTextWrapping.WordWrap
                            lv.SubItems(2).TextWrapping = BetterListViewTextWrapping.WordWrap
                            For Each ch As BetterListViewItem In lv.ChildItems
                                ch.SubItems(1).TextWrapping = BetterListViewTextWrapping.WordWrap
                                ch.SubItems(2).TextWrapping = BetterListViewTextWrapping.WordWrap
                            Next
                            tmp.Items.Add(lv)
                            v.Remove()
                        Next
                        ' Inserting the new group shifts indices when the drop lands before the
                        ' source. For example, a source at index 3 dropped at index 1 ends up at
                        ' index 4. Tagging the source lets the loop below find it wherever it ends
                        ' up. The copy took the old Tag before this line, so it is never matched.
                        myView.Groups.Item(indexDrag).Tag = "remove"
                        ' The group index under the drop point is the insertion position, so the
                        ' moved group takes the place of the group it was dropped on.
                        myView.Groups.Insert(myView.GetDropInfo(e.X, e.Y, True).Address.IndexGroup, tmp)

                        ' Only the first group tagged "remove" is deleted. The loop exits at once
                        ' because the collection has just changed.
                        For Each g As BetterListViewGroup In myView.Groups
                            If g.Tag.ToString = "remove" Then
                                g.Remove()
                                Exit For
                            End If
                        Next
                        ' Only the group branch marks the document as changed. Both branches reach
                        ' SaveWorkflowOrder in Finally.
                        gDocument.Changed()
                    End If
                ElseIf indexDrag = -1 Or indexDrag = -3 Then
                    'drop load copy into group
                    If (Not myView.GetDropInfo(e.X, e.Y, True).IsEmpty) And Not lastParentItem Is Nothing Then
                        ' The drop target's workflow is looked up by the text of its Tag. If the
                        ' lookup returns Nothing, the drop does nothing beyond the work in
                        ' Finally.
                        Dim thisWF As clsWorkflow = modManagerCommon.SelectWorkflow(lastParentItem.Tag.ToString)
                        If Not thisWF Is Nothing Then
                            ' An item drop is accepted only by a workflow whose state is eSubgroup
                            ' and which has no child items yet. Dropping onto a subgroup that
                            ' already holds one child changes nothing.
                            If thisWF.Enabled = enumEnabled.eSubgroup And lastParentItem.ChildItems.Count = 0 Then
                                lastParentItem.IsExpanded = True
                                ' Each selected row becomes a child clone of the target with word
                                ' wrap on columns 1 and 2. The clone is selected and the original
                                ' is removed, so the moved rows stay highlighted under their new
                                ' parent.
                                For Each tmpItem As BetterListViewItem In myView.SelectedItems
                                    Dim tmp As BetterListViewItem = tmpItem.Clone
                                    tmp.SubItems(1).TextWrapping = BetterListViewTextWrapping.WordWrap
                                    tmp.SubItems(2).TextWrapping = BetterListViewTextWrapping.WordWrap
                                    lastParentItem.ChildItems.Add(tmp)
                                    tmp.Selected = True
                                    tmpItem.Remove()
                                Next
                            End If
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            ' The error text is shown in a message box titled with the handler name. Finally still
            ' restores the view and saves the order.
            MessageBox.Show(ex.Message, "myView_DragDrop", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' The drag index is reset after every drop, whatever the outcome.
            indexDrag = -1
            myView.EndUpdate()
            ' The workflow order is saved after every drop, including failed drops and drops that
            ' moved nothing. It runs after EndUpdate, with the view in its final order.
            modManagerCommon.SaveWorkflowOrder()
        End Try
    End Sub

    Private Sub myView_DragLeave(sender As Object, e As System.EventArgs) Handles myView.DragLeave
        ' Without this reset, a group index from an abandoned drag would still be set when a later
        ' drop arrives.
        indexDrag = -1
    End Sub

#End Region

#Region "Colors"

    ''' <summary>
    ''' The picker is filled with the current Enabled background and text colors. On OK the new pair
    ''' is stored, shown on the swatch button, marked as a shared change, and the list is reloaded.
    ''' Cancel changes nothing, and any exception is swallowed without a message.
    ''' </summary>
    Private Sub colEnabled_Click(sender As System.Object, e As System.EventArgs) Handles colEnabled.Click
        Try
            Using frm As frmColorPicker = New frmColorPicker

                frm.Text = "Colorpicker - Enabled"
                ' ColorTranslator.ToHtml gives a name for named colors, such as Red, and #RRGGBB
                ' otherwise, such as #1E90FF.
                frm.txtBGcolor.Text = System.Drawing.ColorTranslator.ToHtml(gConfigManager.workflowColorEnabled)
                frm.txtTEXTcolor.Text = System.Drawing.ColorTranslator.ToHtml(gConfigManager.workflowColorEnabledText)
                If frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    ' The result is read from the picker's preview panel and sample label, not
                    ' from its text boxes.
                    gConfigManager.workflowColorEnabled = frm.panelBG.BackColor
                    colEnabled.BackColor = gConfigManager.workflowColorEnabled
                    gConfigManager.workflowColorEnabledText = frm.lblSampleText.ForeColor
                    colEnabled.ForeColor = gConfigManager.workflowColorEnabledText
                    ' Color settings are marked through SharedChanged, while reordering by drag
                    ' marks the document through Changed.
                    gDocument.SharedChanged()
                    If Not gSelectedWorkflow Is Nothing Then
                        ' The list is rebuilt with the new colors and the current workflow passed
                        ' by name. When none is selected, the fixed name "_!_!_" is passed
                        ' instead.
                        LoadWorkflows(gSelectedWorkflow.Name)
                    Else
                        LoadWorkflows("_!_!_")
                    End If
                End If
            End Using
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Follows the same flow as colEnabled_Click, applied to the Disabled background and text
    ''' colors.
    ''' </summary>
    Private Sub colDisabled_Click(sender As System.Object, e As System.EventArgs) Handles colDisabled.Click
        Try
            Using frm As frmColorPicker = New frmColorPicker

                frm.Text = "Colorpicker - Disabled"
                frm.txtBGcolor.Text = System.Drawing.ColorTranslator.ToHtml(gConfigManager.workflowColorDisabled)
                frm.txtTEXTcolor.Text = System.Drawing.ColorTranslator.ToHtml(gConfigManager.workflowColorDisabledText)
                If frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    gConfigManager.workflowColorDisabled = frm.panelBG.BackColor
                    colDisabled.BackColor = gConfigManager.workflowColorDisabled
                    gConfigManager.workflowColorDisabledText = frm.lblSampleText.ForeColor
                    colDisabled.ForeColor = gConfigManager.workflowColorDisabledText
                    gDocument.SharedChanged()
                    If Not gSelectedWorkflow Is Nothing Then
                        LoadWorkflows(gSelectedWorkflow.Name)
                    Else
                        LoadWorkflows("_!_!_")
                    End If
                End If
            End Using
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Follows the same flow as colEnabled_Click, applied to the Standby background and text
    ''' colors.
    ''' </summary>
    Private Sub colStandby_Click(sender As System.Object, e As System.EventArgs) Handles colStandby.Click
        Try
            Using frm As frmColorPicker = New frmColorPicker

                frm.Text = "Colorpicker - Standby"
                frm.txtBGcolor.Text = System.Drawing.ColorTranslator.ToHtml(gConfigManager.workflowColorStandby)
                frm.txtTEXTcolor.Text = System.Drawing.ColorTranslator.ToHtml(gConfigManager.workflowColorStandbyText)
                If frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    gConfigManager.workflowColorStandby = frm.panelBG.BackColor
                    colStandby.BackColor = gConfigManager.workflowColorStandby
                    gConfigManager.workflowColorStandbyText = frm.lblSampleText.ForeColor
                    colStandby.ForeColor = gConfigManager.workflowColorStandbyText
                    gDocument.SharedChanged()
                    If Not gSelectedWorkflow Is Nothing Then
                        LoadWorkflows(gSelectedWorkflow.Name)
                    Else
                        LoadWorkflows("_!_!_")
                    End If
                End If
            End Using
        Catch ex As Exception

        End Try
    End Sub

    Private Sub chkWorkflowRowSameColor_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkWorkflowRowSameColor.CheckedChanged
        Try
            ' The flag is stored first because every branch below reads it from gConfigManager.
            gConfigManager.workflowRowSameColor = chkWorkflowRowSameColor.Checked
            myView.BeginUpdate()
            For Each item As BetterListViewItem In myView.Items
                ' The row color comes from the workflow's state. States other than enabled,
                ' disabled and standby, for example eSubgroup, match no Case and keep their
                ' current colors.
                Select Case modManagerCommon.SelectWorkflow(item.Tag.ToString).Enabled
                    Case enumEnabled.eEnabled
                        item.BackColor = gConfigManager.workflowColorEnabled
                        item.ForeColor = gConfigManager.workflowColorEnabledText
                        ' With the flag on, columns 1 and 2 share the row's state color. With it
                        ' off they get the default pair, so only the first column shows the state.
                        ' For example, a disabled row with the flag off shows the disabled color
                        ' in column 0 and the default color in columns 1 and 2.
                        If gConfigManager.workflowRowSameColor Then
                            item.SubItems(1).BackColor = gConfigManager.workflowColorEnabled
                            item.SubItems(1).ForeColor = gConfigManager.workflowColorEnabledText
                            item.SubItems(2).BackColor = gConfigManager.workflowColorEnabled
                            item.SubItems(2).ForeColor = gConfigManager.workflowColorEnabledText
                        Else
                            item.SubItems(1).BackColor = gConfigManager.workflowColorDefault
                            item.SubItems(1).ForeColor = gConfigManager.workflowColorDefaultText
                            item.SubItems(2).BackColor = gConfigManager.workflowColorDefault
                            item.SubItems(2).ForeColor = gConfigManager.workflowColorDefaultText
                        End If
                    Case enumEnabled.eDisabled
                        item.BackColor = gConfigManager.workflowColorDisabled
                        item.ForeColor = gConfigManager.workflowColorDisabledText
                        If gConfigManager.workflowRowSameColor Then
                            item.SubItems(1).BackColor = gConfigManager.workflowColorDisabled
                            item.SubItems(1).ForeColor = gConfigManager.workflowColorDisabledText
                            item.SubItems(2).BackColor = gConfigManager.workflowColorDisabled
                            item.SubItems(2).ForeColor = gConfigManager.workflowColorDisabledText
                        Else
                            item.SubItems(1).BackColor = gConfigManager.workflowColorDefault
                            item.SubItems(1).ForeColor = gConfigManager.workflowColorDefaultText
                            item.SubItems(2).BackColor = gConfigManager.workflowColorDefault
                            item.SubItems(2).ForeColor = gConfigManager.workflowColorDefaultText
                        End If
                    Case enumEnabled.eStandby
                        item.BackColor = gConfigManager.workflowColorStandby
                        item.ForeColor = gConfigManager.workflowColorStandbyText
                        If gConfigManager.workflowRowSameColor Then
                            item.SubItems(1).BackColor = gConfigManager.workflowColorStandby
                            item.SubItems(1).ForeColor = gConfigManager.workflowColorStandbyText
                            item.SubItems(2).BackColor = gConfigManager.workflowColorStandby
                            item.SubItems(2).ForeColor = gConfigManager.workflowColorStandbyText
                        Else
                            item.SubItems(1).BackColor = gConfigManager.workflowColorDefault
                            item.SubItems(1).ForeColor = gConfigManager.workflowColorDefaultText
                            item.SubItems(2).BackColor = gConfigManager.workflowColorDefault
                            item.SubItems(2).ForeColor = gConfigManager.workflowColorDefaultText
                        End If
                End Select
                ' Only direct children of top-level items are recolored, each by its own workflow
                ' state. Deeper descendants are not visited here.
                For Each itemChild As BetterListViewItem In item.ChildItems
                    Select Case modManagerCommon.SelectWorkflow(itemChild.Tag.ToString).Enabled
                        Case enumEnabled.eEnabled
                            itemChild.BackColor = gConfigManager.workflowColorEnabled
                            itemChild.ForeColor = gConfigManager.workflowColorEnabledText
                            If gConfigManager.workflowRowSameColor Then
                                itemChild.SubItems(1).BackColor = gConfigManager.workflowColorEnabled
                                itemChild.SubItems(1).ForeColor = gConfigManager.workflowColorEnabledText
                                itemChild.SubItems(2).BackColor = gConfigManager.workflowColorEnabled
                                itemChild.SubItems(2).ForeColor = gConfigManager.workflowColorEnabledText
                            Else
                                itemChild.SubItems(1).BackColor = gConfigManager.workflowColorDefault
                                itemChild.SubItems(1).ForeColor = gConfigManager.workflowColorDefaultText
                                itemChild.SubItems(2).BackColor = gConfigManager.workflowColorDefault
                                itemChild.SubItems(2).ForeColor = gConfigManager.workflowColorDefaultText
                            End If
                        Case enumEnabled.eDisabled
                            itemChild.BackColor = gConfigManager.workflowColorDisabled
                            itemChild.ForeColor = gConfigManager.workflowColorDisabledText
                            If gConfigManager.workflowRowSameColor Then
                                itemChild.SubItems(1).BackColor = gConfigManager.workflowColorDisabled
                                itemChild.SubItems(1).ForeColor = gConfigManager.workflowColorDisabledText
                                itemChild.SubItems(2).BackColor = gConfigManager.workflowColorDisabled
                                itemChild.SubItems(2).ForeColor = gConfigManager.workflowColorDisabledText
                            Else
                                itemChild.SubItems(1).BackColor = gConfigManager.workflowColorDefault
                                itemChild.SubItems(1).ForeColor = gConfigManager.workflowColorDefaultText
                                itemChild.SubItems(2).BackColor = gConfigManager.workflowColorDefault
                                itemChild.SubItems(2).ForeColor = gConfigManager.workflowColorDefaultText
                            End If
                        Case enumEnabled.eStandby
                            itemChild.BackColor = gConfigManager.workflowColorStandby
                            itemChild.ForeColor = gConfigManager.workflowColorStandbyText
                            If gConfigManager.workflowRowSameColor Then
                                itemChild.SubItems(1).BackColor = gConfigManager.workflowColorStandby
                                itemChild.SubItems(1).ForeColor = gConfigManager.workflowColorStandbyText
                                itemChild.SubItems(2).BackColor = gConfigManager.workflowColorStandby
                                itemChild.SubItems(2).ForeColor = gConfigManager.workflowColorStandbyText
                            Else
                                itemChild.SubItems(1).BackColor = gConfigManager.workflowColorDefault
                                itemChild.SubItems(1).ForeColor = gConfigManager.workflowColorDefaultText
                                itemChild.SubItems(2).BackColor = gConfigManager.workflowColorDefault
                                itemChild.SubItems(2).ForeColor = gConfigManager.workflowColorDefaultText
                            End If
                    End Select
                Next
            Next
            ' Marked as a shared change only when the whole loop completes. If any step throws,
            ' the exception is swallowed and the flag is still stored.
            gDocument.SharedChanged()
        Catch ex As Exception

        Finally
            ' Redrawing resumes whether or not recoloring finished.
            myView.EndUpdate()
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same picker flow for the default group colors, but without a reload. Only the
    ''' stored defaults and the swatch change, and groups already in the list keep their colors
    ''' here.
    ''' </summary>
    Private Sub colGroup_Click(sender As System.Object, e As System.EventArgs) Handles colGroup.Click
        Try
            Using frm As frmColorPicker = New frmColorPicker

                frm.Text = "Colorpicker - Group"
                frm.txtBGcolor.Text = System.Drawing.ColorTranslator.ToHtml(gConfigManager.defaultColorGroup)
                frm.txtTEXTcolor.Text = System.Drawing.ColorTranslator.ToHtml(gConfigManager.defaultColorGroupText)
                If frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    gConfigManager.defaultColorGroup = frm.panelBG.BackColor
                    colGroup.BackColor = gConfigManager.defaultColorGroup
                    gConfigManager.defaultColorGroupText = frm.lblSampleText.ForeColor
                    colGroup.ForeColor = gConfigManager.defaultColorGroupText
                    gDocument.SharedChanged()
                End If
            End Using
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmWorkflowsMainNewSeparator_Click(sender As System.Object, e As System.EventArgs) Handles cmWorkflowsMainNewSeparator.Click
        ' Creates a new workflow entry through WorkflowNew with the name SEPARATOR.
        WorkflowNew("SEPARATOR")
    End Sub

#End Region

End Class
