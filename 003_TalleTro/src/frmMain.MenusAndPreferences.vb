' Event handlers of the main form for the workflow list, the workflow diagram, the log viewer, the
' Help and File menus and the preference controls. Most preference handlers copy a control's value
' into gConfiguration and then call gDocument.Changed or gDocument.SharedChanged to mark the
' document as modified. Diagram edits that move nodes are followed by SaveDiagram and then
' LoadDiagram(gSelectedWorkflow, False), so the view is rebuilt from what was just stored.
' Selecting a diagram node fills PropertyGridCommand through the shared fields selectedNode,
' selectedShape, selectedProps, selectedTrigger and commentProps, and deselecting clears them
' again. Many handlers end in an empty Catch, so an exception stops them without any message.
Imports pluginCore
Imports ComponentOwl.BetterListView
Imports MindFusion.Diagramming
Imports MindFusion.Diagramming.Layout
Imports MindFusion.Diagramming.Export
Imports MindFusion.Drawing

Partial Public Class frmMain

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enables the disabled workflows among the selected list rows. If a group header is selected,
    ''' the diagram and row selection are cleared first, and every disabled row of that group is
    ''' selected, including disabled child rows. The loop below then acts on the whole group. Rows
    ''' that are already enabled are left untouched by the second loop.
    ''' </summary>
    Private Sub cmWorkflowsEnable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmWorkflowsEnable.Click
        Try

            'Selected from button in grid
            If myView.GroupSelected Then
                ' With a whole group being processed, no single workflow stays current, so the
                ' selected workflow and the diagram are reset before the selection is rebuilt.
                gSelectedWorkflow = Nothing
                LoadDiagram(Nothing, True)
                prevSelItem = Nothing
                ' BeginUpdate and EndUpdate wrap the selection changes so the list redraws once,
                ' not once per row.
                myView.BeginUpdate()
                myView.SelectedItems.Clear()
                For Each rowItem As BetterListViewItem In myView.Groups(myView.SelectedGroupIndex).Items
                    ' Each row's Tag holds the key that SelectWorkflow looks up. Only disabled
                    ' rows are selected, so the group's enabled rows never reach the enabling
                    ' loop.
                    If SelectWorkflow(rowItem.Tag.ToString).Enabled = enumEnabled.eDisabled Then rowItem.Selected = True
                    ' Parent rows are expanded so that their selected disabled children are shown.
                    If rowItem.ChildItems.Count > 0 Then
                        rowItem.IsExpanded = True
                        For Each rowItem2 As BetterListViewItem In rowItem.ChildItems
                            If SelectWorkflow(rowItem2.Tag.ToString).Enabled = enumEnabled.eDisabled Then rowItem2.Selected = True
                        Next
                    End If
                Next
                myView.EndUpdate()
            End If

            ' lFirst limits the update of the diagram's start icon to the first workflow that is
            ' actually enabled in this click.
            Dim lFirst As Boolean = False
            For Each rowItem As BetterListViewItem In myView.SelectedItems
                Dim lItem As clsWorkflow = SelectWorkflow(rowItem.Tag.ToString)
                If lItem.Enabled = enumEnabled.eDisabled Then
                    lItem.Enabled = enumEnabled.eEnabled
                    rowItem.BackColor = gConfigManager.WorkflowColorEnabled
                    rowItem.ForeColor = gConfigManager.WorkflowColorEnabledText
                    ' WorkflowRowSameColor decides whether sub-items 1 and 2 take the row's
                    ' enabled colours or the default colours. Either way each row needs at least
                    ' three sub-items.
                    If gConfigManager.WorkflowRowSameColor = True Then
                        rowItem.SubItems(1).BackColor = gConfigManager.WorkflowColorEnabled
                        rowItem.SubItems(1).ForeColor = gConfigManager.WorkflowColorEnabledText
                        rowItem.SubItems(2).BackColor = gConfigManager.WorkflowColorEnabled
                        rowItem.SubItems(2).ForeColor = gConfigManager.WorkflowColorEnabledText
                    Else
                        rowItem.SubItems(1).BackColor = gConfigManager.WorkflowColorDefault
                        rowItem.SubItems(1).ForeColor = gConfigManager.WorkflowColorDefaultText
                        rowItem.SubItems(2).BackColor = gConfigManager.WorkflowColorDefault
                        rowItem.SubItems(2).ForeColor = gConfigManager.WorkflowColorDefaultText
                    End If
                    'Make visible (due to option must be visible or not)
                    rowItem.Visible = True
                    If lFirst = False Then
                        ' Node 0 must be an IconNodeRoot. If the cast fails, the empty Catch ends
                        ' the handler before gDocument.Changed is reached.
                        If diaWorkflow.Nodes.Count > 0 Then CType(diaWorkflow.Nodes(0), IconNodeRoot).Icon = frmLib.picStartWorkflow.Image
                        lFirst = True
                    End If
                End If

            Next
            ' The document is marked changed even when no row was disabled.
            gDocument.Changed()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub mnuWorkflowsDuplicate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWorkflowsDuplicate.Click
        WorkflowDuplicate()
    End Sub

    Private Sub tsLogOpen_Click(sender As Object, e As EventArgs) Handles tsLogOpen.Click
        Try
            With OpenFileDialog
                ' The filter offers all files first, then .log and .txt files.
                .Filter = "All files (*.*)|*.*|Logfiles (*.log)|*.log|Textfiles (*.txt)|*.txt"
                ' The preferred start folder is the current day's log folder, <log
                ' dir>\DaemonNN\yyyy\MM\dd, built from Now. PadLeft gives at least two digits:
                ' instance "3" becomes "Daemon03", while "12" stays "12". If that folder is
                ' missing, the base log directory is used. If neither exists, the dialog keeps its
                ' own default.
                If DirectoryExists(txtLogDirectory.Text & "\Daemon" & dInstance.PadLeft(2, "0"c) & "\" & Now.ToString("yyyy") & "\" & Now.ToString("MM") & "\" & Now.ToString("dd")) Then
                    .InitialDirectory = txtLogDirectory.Text & "\Daemon" & dInstance.PadLeft(2, "0"c) & "\" & Now.ToString("yyyy") & "\" & Now.ToString("MM") & "\" & Now.ToString("dd")
                ElseIf DirectoryExists(txtLogDirectory.Text) Then
                    .InitialDirectory = txtLogDirectory.Text
                End If
                If .ShowDialog(Me) = DialogResult.OK Then
                    ' gLogfile is set before LogInit is called, so LogInit runs with the newly
                    ' chosen file.
                    gLogfile = .FileName
                    tsSelectLog.Text = " "
                    navPoolMembers.Visible = False
                    LogInit()
                End If
            End With
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tsLogFind_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tsLogFind.KeyPress
        Try
            ' Asc of the typed character is compared with Keys.Enter (13). Marking the key as
            ' handled stops the text box from processing Enter any further.
            If Asc(e.KeyChar) = Keys.Enter Then
                FindString(tsLogFind.Text, False)
                e.Handled = True
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tsLogFind_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tsLogFind.SelectedIndexChanged
        ' Picking an entry from the drop-down searches with the same False argument as pressing
        ' Enter. Find Next differs only by passing True.
        FindString(tsLogFind.Text, False)
    End Sub

    Private Sub tsLogFindNext_Click(sender As Object, e As EventArgs) Handles tsLogFindNext.Click
        FindString(tsLogFind.Text, True)
    End Sub

    Private Sub tsWorkflowClearScript_Click(sender As Object, e As EventArgs) Handles tsWorkflowClearScript.Click
        WorkflowClear()
    End Sub

    Private Sub tsWorkflowRefresh_Click(sender As Object, e As EventArgs) Handles tsWorkflowRefresh.Click
        ' The diagram is saved before the selected workflow is reloaded into it.
        SaveDiagram()
        LoadDiagram(gSelectedWorkflow, False)
    End Sub

    ''' <summary>
    ''' Re-enables every selected IconNode in the diagram, and ignores any other selected item. A
    ''' leading "!" marks a node as disabled and is removed here. For example, "!Copy" becomes
    ''' "Copy". The text colour then shows whether IsSetup accepts the node: italic blue if it does
    ''' not, plain black if it does.
    ''' </summary>
    Private Sub mnuWorkflowEnable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWorkflowEnable.Click
        Try
            For Each item As Object In diaWorkflow.Selection.Items
                If TypeOf item Is IconNode Then
                    ' Substring(0, 1) throws on an empty label. The empty Catch then skips the
                    ' remaining selected items.
                    If CType(item, IconNode).Label.ToString.Substring(0, 1) = "!" Then
                        CType(item, IconNode).Label = CType(item, IconNode).Label.ToString.Substring(1, CType(item, IconNode).Label.ToString.Length - 1)
                    End If
                    CType(item, IconNode).Strikeout = False
                    If IsSetup(CType(item, IconNode)) = False Then
                        CType(item, IconNode).Italic = True
                        CType(item, IconNode).TextColor = System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.Blue)
                    Else
                        CType(item, IconNode).Italic = False
                        CType(item, IconNode).TextColor = System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.Black)
                    End If
                    ' Changed is called once for each node handled, not once per click.
                    gDocument.Changed()
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Disables the selected IconNodes by adding a "!" prefix, with red strikeout text. The prefix
    ''' is added only when it is missing, so "Copy" becomes "!Copy" and a second disable leaves
    ''' "!Copy" as it is.
    ''' </summary>
    Private Sub mnuWorkflowDisable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWorkflowDisable.Click
        Try
            For Each item As Object In diaWorkflow.Selection.Items
                If TypeOf item Is IconNode Then
                    If CType(item, IconNode).Label.ToString.Substring(0, 1) <> "!" Then
                        CType(item, IconNode).Label = "!" & CType(item, IconNode).Label
                    End If
                    CType(item, IconNode).Italic = False
                    CType(item, IconNode).Strikeout = True
                    CType(item, IconNode).TextColor = System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.Red)
                    gDocument.Changed()
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Resets the state that NodeSelected set up: it turns off the Back and Top buttons, clears the
    ''' stored node and both settings objects, and hides the property grid. Errors are shown in a
    ''' message box rather than ignored.
    ''' </summary>
    Private Sub diaWorkflow_NodeDeselected(sender As Object, e As NodeEventArgs) Handles diaWorkflow.NodeDeselected
        Try
            tsWorkflowBack.Enabled = False
            tsWorkflowTop.Enabled = False
            selectedNode = Nothing
            selectedProps.Settings = Nothing
            selectedTrigger.Settings = Nothing

            PropertyGridCommand.Visible = False
            PropertyGridCommand.Refresh()

            UpdateEditMenu()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "diaWorkflow_NodeDeselected", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the property grid according to the type of the selected node. An IconNode feeds
    ''' selectedProps and an IconNodeTrigger feeds selectedTrigger, both from their CommandData. A
    ''' ShapeNode feeds commentProps. For any other node type, selectedNode is cleared.
    ''' </summary>
    Private Sub diaWorkflow_NodeSelected(sender As Object, e As NodeEventArgs) Handles diaWorkflow.NodeSelected
        Try
            tsWorkflowBack.Enabled = True
            tsWorkflowTop.Enabled = True

            If TypeOf e.Node Is IconNode Then

                'Store selectedNode for when code get focus and/or when property grid is continue to use
                selectedNode = e.Node

                'Check if there more them one selected
                If diaWorkflow.Selection.Items.Count > 1 Then
                    selectedProps.Settings = Nothing
                    selectedTrigger.Settings = Nothing
                    PropertyGridCommand.Visible = False
                Else
                    ' An empty CommandData leaves the grid's previous SelectedObject and
                    ' visibility unchanged, and only the Refresh below runs.
                    If CType(selectedNode, IconNode).CommandData <> "" Then

                        ' Split with CompareMethod.Text matches the separator without regard to
                        ' case. Each resulting piece becomes one setting in the grid.
                        Dim lSet() As String = Split(CType(selectedNode, IconNode).CommandData, MASTER_SEP_5, , CompareMethod.Text)

                        'Process params
                        For lLoop As Integer = 0 To lSet.Length - 1
                            ' Unless ShowPasswords is on, any piece containing "_$PW$_" is
                            ' replaced as a whole by "{password}". Only the local array is masked;
                            ' the node's CommandData itself is not modified here.
                            If gConfiguration.ShowPasswords = False Then
                                If lSet(lLoop).Contains("_$PW$_") Then
                                    'Show not clear text
                                    lSet(lLoop) = "{password}"
                                End If
                            End If
                        Next

                        selectedProps.Settings = lSet
                        PropertyGridCommand.SelectedObject = selectedProps
                        PropertyGridCommand.Visible = True
                        ' The selected grid item is expanded so the settings are visible straight
                        ' away.
                        PropertyGridCommand.SelectedGridItem.Expanded = True

                    End If

                End If

                PropertyGridCommand.Refresh()

            ElseIf TypeOf e.Node Is IconNodeTrigger Then

                'Store selectedNode for when code get focus and/or when property grid is continue to use
                selectedNode = e.Node

                Dim lNode As IconNodeTrigger
                lNode = e.Node

                'Check if there more them one selected
                If diaWorkflow.Selection.Items.Count > 1 Then
                    selectedProps.Settings = Nothing
                    selectedTrigger.Settings = Nothing
                    PropertyGridCommand.Visible = False
                Else
                    ' Same parsing and masking as the IconNode branch, but the result goes into
                    ' selectedTrigger.
                    If lNode.CommandData <> "" Then
                        Dim lSet() As String = Split(lNode.CommandData, MASTER_SEP_5, , CompareMethod.Text)

                        'Process params
                        For lLoop As Integer = 0 To lSet.Length - 1
                            If gConfiguration.ShowPasswords = False Then
                                If lSet(lLoop).Contains("_$PW$_") Then
                                    'Show not clear text
                                    lSet(lLoop) = "{password}"
                                End If
                            End If
                        Next

                        selectedTrigger.Settings = lSet
                        PropertyGridCommand.SelectedObject = selectedTrigger
                        PropertyGridCommand.Visible = True
                        PropertyGridCommand.SelectedGridItem.Expanded = True

                    End If

                End If

                PropertyGridCommand.Refresh()

            ElseIf TypeOf e.Node Is ShapeNode Then
                ' For comment shapes only selectedShape is set; selectedNode keeps whatever value
                ' it had before.
                selectedShape = e.Node
                'Check if there more them one selected
                If diaWorkflow.Selection.Items.Count > 1 Then
                    PropertyGridCommand.Visible = False
                Else
                    ' UpdateCommentProps is called before commentProps is bound, so the grid opens
                    ' with the shape's current values.
                    UpdateCommentProps(CType(selectedShape, ShapeNode))
                    PropertyGridCommand.SelectedObject = commentProps
                    PropertyGridCommand.Visible = True
                    PropertyGridCommand.SelectedGridItem.Expanded = True
                End If
            Else
                selectedNode = Nothing
            End If

            UpdateEditMenu()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "diaWorkflow_NodeSelected", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Copies a comment shape into commentProps. The text is split into one entry per line.
    ''' StringAlignment Near, Far and Center map to Left, Right and Center horizontally, and to Top,
    ''' Bottom and Center vertically. Text and alignment are read from selectedShape, but the colour
    ''' comes from lShape. The only caller passes selectedShape, so both refer to the same shape.
    ''' </summary>
    Private Sub UpdateCommentProps(ByVal lShape As ShapeNode)
        Try
            commentProps.Text = Split(selectedShape.Text, vbNewLine, , CompareMethod.Text)
            Select Case selectedShape.TextFormat.Alignment
                Case StringAlignment.Near
                    commentProps.TextAlignHorizontal = modManagerCommon.CommentProps.enumHorizontal.Left
                Case StringAlignment.Far
                    commentProps.TextAlignHorizontal = modManagerCommon.CommentProps.enumHorizontal.Right
                Case StringAlignment.Center
                    commentProps.TextAlignHorizontal = modManagerCommon.CommentProps.enumHorizontal.Center
            End Select
            Select Case selectedShape.TextFormat.LineAlignment
                Case StringAlignment.Near
                    commentProps.TextAlignVertical = modManagerCommon.CommentProps.enumVertical.Top
                Case StringAlignment.Far
                    commentProps.TextAlignVertical = modManagerCommon.CommentProps.enumVertical.Bottom
                Case StringAlignment.Center
                    commentProps.TextAlignVertical = modManagerCommon.CommentProps.enumVertical.Center
            End Select
            ' The shape's Tag carries the comment colour as an enumColor value. If the conversion
            ' fails, the empty Catch skips the Refresh.
            commentProps.Color = CType(lShape.Tag, modManagerCommon.CommentProps.enumColor)
            PropertyGridCommand.Refresh()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub mnuHelpAboutPlugins_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAboutPlugins.Click
        frmAboutPlugins.ShowDialog(Me)
    End Sub

    Private Sub mnuHelpLicenseManager_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpLicenseManager.Click
        Try
            ' The license manager executable is looked for only in the startup directory. If it is
            ' missing, an error box is shown instead.
            If FileExists(gInfo.StartupDir & "\" & gInfo.LicExe) Then
                Process.Start(gInfo.StartupDir & "\" & gInfo.LicExe)
            Else
                MessageBox.Show("License Manager not found!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub mnuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAbout.Click
        Try
            ' Using disposes the About form once its modal dialog closes.
            Using about As frmAbout = New frmAbout()
                about.ShowDialog(Me)
            End Using
        Catch ex As Exception

        End Try
    End Sub

    Private Sub mnuHelpWebUpdateCheckNow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuHelpWebUpdateCheckNow.Click
        CheckWebUpdate(True)
    End Sub

    ''' <summary>
    ''' Clearing gCommandListInit before PreReload and InitCommandlist makes the command list
    ''' rebuild with the new filter for unregistered plugins. Finally restores the cursor even when
    ''' the rebuild throws.
    ''' </summary>
    Private Sub chkHideUnregistered_CheckedChanged(sender As Object, e As EventArgs) Handles chkHideUnregistered.CheckedChanged
        Try
            MainCursorBusy()
            gCommandListInit = False
            gConfiguration.HideUnregisteredPlugins = chkHideUnregistered.Checked
            PreReload(True)
            InitCommandlist()
            gDocument.SharedChanged()
        Catch ex As Exception

        Finally
            MainCursorDefault()
        End Try
    End Sub

    Private Sub chkFilterCS_CheckedChanged(sender As Object, e As EventArgs) Handles chkFilterCS.CheckedChanged
        ' This and the following check boxes share one pattern: copy the Checked state into
        ' gConfiguration, then mark the document changed.
        gConfiguration.FiltersNotCaseSensitive = chkFilterCS.Checked
        gDocument.Changed()
    End Sub

    Private Sub chkDisableAllLog_CheckedChanged(sender As Object, e As EventArgs) Handles chkDisableAllLog.CheckedChanged
        gConfiguration.DisableAllLog = chkDisableAllLog.Checked
        gDocument.Changed()
    End Sub

    Private Sub chkShowNotStable_CheckedChanged(sender As Object, e As EventArgs) Handles chkShowNotStable.CheckedChanged
        gConfiguration.ShowUnstableMessages = chkShowNotStable.Checked
        gDocument.Changed()
    End Sub

    Private Sub chkACR_CheckedChanged(sender As Object, e As EventArgs) Handles chkACR.CheckedChanged
        gConfiguration.AutomaticCrashRecovery = chkACR.Checked
        gDocument.Changed()
    End Sub

    Private Sub chkProcesReadOnly_CheckedChanged(sender As Object, e As EventArgs) Handles chkProcesReadOnly.CheckedChanged
        gConfiguration.ProcesReadOnly = chkProcesReadOnly.Checked
        gDocument.Changed()
    End Sub

    Private Sub chkAutologInternal_CheckedChanged(sender As Object, e As EventArgs) Handles chkAutologInternal.CheckedChanged
        gConfiguration.AutoLogInternal = chkAutologInternal.Checked
        gDocument.Changed()
    End Sub

    Private Sub chkLog2Disk_CheckedChanged(sender As Object, e As EventArgs) Handles chkLog2Disk.CheckedChanged
        ' Turning off disk logging also disables the panel that holds the log settings.
        panelLog.Enabled = chkLog2Disk.Checked
        gConfiguration.EnableLogging = chkLog2Disk.Checked
        gDocument.Changed()
    End Sub

    Private Sub cmbAutoBackup_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbAutoBackup.SelectedIndexChanged
        ' Only the shared-change flag is set; the combo's value is not copied here.
        gDocument.SharedChanged()
    End Sub

    Private Sub mnuFileReload_Click(sender As Object, e As EventArgs) Handles mnuFileReload.Click
        Try
            ' The command-list flag is reset so that PreReload and Reload start from an
            ' uninitialised command list.
            gCommandListInit = False
            PreReload(True)
            Reload(False)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Lays out the diagram as a cascading tree from left to right, rooted at the first selected
    ''' item. The root keeps its position, links are straight and levels are 10 apart. The three
    ''' handlers that follow differ only in Direction. With nothing selected, Items(0) throws and
    ''' the empty Catch ends the handler silently.
    ''' </summary>
    Private Sub mnuWorkflowArrangeLR_Click(sender As Object, e As EventArgs) Handles mnuWorkflowArrangeLR.Click
        Try
            Using lTreeLayout As Layout.TreeLayout = New Layout.TreeLayout()
                lTreeLayout.Root = diaWorkflow.Selection.Items(0)
                lTreeLayout.KeepRootPosition = True
                lTreeLayout.Type = TreeLayoutType.Cascading
                lTreeLayout.Direction = TreeLayoutDirections.LeftToRight
                lTreeLayout.LinkStyle = TreeLayoutLinkType.Straight
                lTreeLayout.LevelDistance = 10
                lTreeLayout.Arrange(diaWorkflow)
            End Using
            ' After the layout, saving and reloading rebuilds the diagram from the arranged
            ' positions.
            SaveDiagram()
            LoadDiagram(gSelectedWorkflow, False)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' This handler is bound to mnuWorkflowArrangeTB and arranges from top to bottom.
    ''' </summary>
    Private Sub mnuWorkflowArrangeTD_Click(sender As Object, e As EventArgs) Handles mnuWorkflowArrangeTB.Click
        Try
            Using lTreeLayout As Layout.TreeLayout = New Layout.TreeLayout()
                lTreeLayout.Root = diaWorkflow.Selection.Items(0)
                lTreeLayout.KeepRootPosition = True
                lTreeLayout.Type = TreeLayoutType.Cascading
                lTreeLayout.Direction = TreeLayoutDirections.TopToBottom
                lTreeLayout.LinkStyle = TreeLayoutLinkType.Straight
                lTreeLayout.LevelDistance = 10
                lTreeLayout.Arrange(diaWorkflow)
            End Using
            SaveDiagram()
            LoadDiagram(gSelectedWorkflow, False)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub mnuWorkflowArrangeRL_Click(sender As Object, e As EventArgs) Handles mnuWorkflowArrangeRL.Click
        Try
            Using lTreeLayout As Layout.TreeLayout = New Layout.TreeLayout()
                lTreeLayout.Root = diaWorkflow.Selection.Items(0)
                lTreeLayout.KeepRootPosition = True
                lTreeLayout.Type = TreeLayoutType.Cascading
                lTreeLayout.Direction = TreeLayoutDirections.RightToLeft
                lTreeLayout.LinkStyle = TreeLayoutLinkType.Straight
                lTreeLayout.LevelDistance = 10
                lTreeLayout.Arrange(diaWorkflow)
            End Using
            SaveDiagram()
            LoadDiagram(gSelectedWorkflow, False)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub mnuWorkflowArrangeBT_Click(sender As Object, e As EventArgs) Handles mnuWorkflowArrangeBT.Click
        Try
            Using lTreeLayout As Layout.TreeLayout = New Layout.TreeLayout()
                lTreeLayout.Root = diaWorkflow.Selection.Items(0)
                lTreeLayout.KeepRootPosition = True
                lTreeLayout.Type = TreeLayoutType.Cascading
                lTreeLayout.Direction = TreeLayoutDirections.BottomToTop
                lTreeLayout.LinkStyle = TreeLayoutLinkType.Straight
                lTreeLayout.LevelDistance = 10
                lTreeLayout.Arrange(diaWorkflow)
            End Using
            SaveDiagram()
            LoadDiagram(gSelectedWorkflow, False)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtBackupDirectory_TextChanged(sender As Object, e As EventArgs) Handles txtBackupDirectory.TextChanged
        ' TextChanged fires on every keystroke, so the configuration is updated and the
        ' shared-change flag raised once per character typed.
        gConfiguration.BackupDirectory = txtBackupDirectory.Text
        gDocument.SharedChanged()
    End Sub

    Private Sub txtLogDirectory_TextChanged(sender As Object, e As EventArgs) Handles txtLogDirectory.TextChanged
        gConfiguration.LogDirectory = txtLogDirectory.Text
        gDocument.SharedChanged()
    End Sub

    ''' <summary>
    ''' Saves the configuration under a new .ini name. gInifile is set before MainSave, so the save
    ''' goes to the chosen file. If that file is encrypted afterwards, it is decrypted in place.
    ''' Finally the daemon page is selected with index 0 and the new file.
    ''' </summary>
    Private Sub mnuFileSaveAs_Click(sender As Object, e As EventArgs) Handles mnuFileSaveAs.Click
        Try
            With SaveFileDialog1
                .Filter = gInfo.ProductNameShort & " Configuration (*.ini)|*.ini"
                .InitialDirectory = gInfo.StartupDir & "\Config"
                If .ShowDialog(Me) = DialogResult.OK Then
                    gInifile = .FileName
                    MainSave(False, False, False, True, False)
                    If isEncrypted(.FileName) Then
                        DecryptFile(.FileName)
                    End If
                    SelectDaemonPage(0, gInifile)
                End If
            End With
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tsMainWizard_Click(sender As Object, e As EventArgs) Handles tsMainWizard.Click
        Try
            ' Using disposes the wizard form after its modal dialog returns.
            Using wizard As frmWizard = New frmWizard()
                wizard.ShowDialog(Me)
            End Using
        Catch ex As Exception

        End Try
    End Sub

    Private Sub chkVerboseLogging_CheckedChanged(sender As Object, e As EventArgs) Handles chkVerboseLogging.CheckedChanged
        ' Verbose logging follows the same pattern as the other preference check boxes.
        gConfiguration.VerboseLogging = chkVerboseLogging.Checked
        gDocument.Changed()
    End Sub

End Class
