' Handles main-form events for default colors, new list entries, color resets, opening the log,
' centering comment text and toggling the daemon status bar, plus a periodic refresh of queue
' lengths. A timer starts the bwQueueInfo BackgroundWorker and turns itself off first. It is
' turned back on only in RunWorkerCompleted, so a new refresh starts only after the previous one
' has finished. The worker walks the list view tree and writes a file count into the fifth column
' of each enabled or standby hotfolder workflow. Every list view read or write from the worker
' goes through Me.Invoke, because the control belongs to the UI thread.
Imports System.ComponentModel
Imports System.IO
Imports System.Threading
Imports MindFusion.Diagramming
Imports wcfRemoteControl
Imports System.ServiceModel
Imports TalleTro.modCommonAll
Imports TalleTro.modManagerCommon
Imports ComponentOwl.BetterListView
Imports pluginCore.PluginManager


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Seeds the color picker with the current subgroup defaults as HTML color strings. On OK it
    ''' stores the picked background (panelBG) and text color (lblSampleText) in the config and
    ''' copies them onto the button, so the button shows the current default. Cancel leaves
    ''' everything unchanged, and any exception is swallowed.
    ''' </summary>
    Private Sub colSubgroup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles colSubgroup.Click
        'colorpicker for SUBGROUP
        Try
            Using frm = New frmColorPicker
                frm.Text = "Colorpicker - Subgroup"
                frm.txtBGcolor.Text = ColorTranslator.ToHtml(gConfigManager.defaultColorSubgroup)
                frm.txtTEXTcolor.Text = ColorTranslator.ToHtml(gConfigManager.defaultColorSubgroupText)
                If frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    gConfigManager.defaultColorSubgroup = frm.panelBG.BackColor
                    Me.colSubgroup.BackColor = gConfigManager.defaultColorSubgroup
                    gConfigManager.defaultColorSubgroupText = frm.lblSampleText.ForeColor
                    Me.colSubgroup.ForeColor = gConfigManager.defaultColorSubgroupText

                    ' Only the shared defaults changed here, so SharedChanged is signalled rather
                    ' than Changed; no existing entry is recolored until the reset button is used.
                    gDocument.SharedChanged()
                End If
            End Using
        Catch ex As Exception
            'do nothing
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the subgroup picker, but for the separator default colors.
    ''' </summary>
    Private Sub colSeparator_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles colSeparator.Click
        'colorpicker for SEPARATOR
        Try
            Using frm = New frmColorPicker
                frm.Text = "Colorpicker - Separator"
                frm.txtBGcolor.Text = ColorTranslator.ToHtml(gConfigManager.defaultColorSeparator)
                frm.txtTEXTcolor.Text = ColorTranslator.ToHtml(gConfigManager.defaultColorSeparatorText)
                If frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    gConfigManager.defaultColorSeparator = frm.panelBG.BackColor
                    Me.colSeparator.BackColor = gConfigManager.defaultColorSeparator
                    gConfigManager.defaultColorSeparatorText = frm.lblSampleText.ForeColor
                    Me.colSeparator.ForeColor = gConfigManager.defaultColorSeparatorText

                    gDocument.SharedChanged()
                End If
            End Using
        Catch ex As Exception
            'do nothing
        End Try
    End Sub

    ''' <summary>
    ''' Selection and group selection are cleared first, so WorkflowNew starts with nothing
    ''' selected; the empty kind string creates a normal workflow.
    ''' </summary>
    Private Sub tsMainNewWorkflow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsMainNewWorkflow.Click
        Try
            myView.SelectedItems.Clear()
            myView.UnselectGroup()
            WorkflowNew("")
        Catch ex As Exception
            'do nothing
        End Try
    End Sub

    ''' <summary>
    ''' Same as a new workflow, but passes "SUBGROUP" as the kind; the next two handlers pass
    ''' "SEPARATOR" and "GROUP".
    ''' </summary>
    Private Sub tsMainNewSubgroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsMainNewSubgroup.Click
        Try
            myView.SelectedItems.Clear()
            myView.UnselectGroup()
            WorkflowNew("SUBGROUP")
        Catch ex As Exception
            'do nothing
        End Try
    End Sub

    Private Sub tsMainNewSeparator_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsMainNewSeparator.Click
        Try
            myView.SelectedItems.Clear()
            myView.UnselectGroup()
            WorkflowNew("SEPARATOR")
        Catch ex As Exception
            'do nothing
        End Try
    End Sub

    Private Sub tsMainNewGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsMainNewGroup.Click
        Try
            myView.SelectedItems.Clear()
            myView.UnselectGroup()
            WorkflowNew("GROUP")
        Catch ex As Exception
            'do nothing
        End Try
    End Sub

    Private Sub cmdResetSeparators_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetSeparators.Click
        'verify
        Try

            ' Nothing changes unless the user answers Yes.
            If MessageBox.Show("Are you sure you want to reset all Separators to the default color?", "Reset Colors", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                'yes or halt

                '---update config---
                For Each wf As clsWorkflow In gWorkflows
                    ' The stored color is built from the button's colors as "background::text".
                    ' For a non-named color with RGB 32,64,96 on white text this gives
                    ' "#204060::White". colSeparator_Click keeps the button colors equal to the
                    ' config defaults that the visual update below uses.
                    If wf.Enabled = enumEnabled.eNewSeparator Then
                        'SEPARATOR
                        wf.colorInfo = ColorTranslator.ToHtml(Me.colSeparator.BackColor) & "::" & ColorTranslator.ToHtml(Me.colSeparator.ForeColor)
                    End If
                Next
                'update visuals
                myView.BeginUpdate()
                ' Only two levels are visited: top-level items and their direct children. Each
                ' item's Tag holds the key that SelectWorkflow uses to find its workflow. Only
                ' sub-items 1 and 2 are recolored.
                For Each l1Item As BetterListViewItem In myView.Items
                    'check_if is Workflow
                    If SelectWorkflow(l1Item.Tag.ToString).Enabled = enumEnabled.eNewSeparator Then
                        l1Item.SubItems(1).BackColor = gConfigManager.defaultColorSeparator
                        l1Item.SubItems(1).ForeColor = gConfigManager.defaultColorSeparatorText
                        l1Item.SubItems(2).BackColor = gConfigManager.defaultColorSeparator
                        l1Item.SubItems(2).ForeColor = gConfigManager.defaultColorSeparatorText
                    End If
                    For Each l2Item As BetterListViewItem In l1Item.ChildItems
                        'check_if is Workflow
                        If SelectWorkflow(l2Item.Tag.ToString).Enabled = enumEnabled.eNewSeparator Then
                            l2Item.SubItems(1).BackColor = gConfigManager.defaultColorSeparator
                            l2Item.SubItems(1).ForeColor = gConfigManager.defaultColorSeparatorText
                            l2Item.SubItems(2).BackColor = gConfigManager.defaultColorSeparator
                            l2Item.SubItems(2).ForeColor = gConfigManager.defaultColorSeparatorText
                        End If
                    Next
                Next
                ' EndUpdate pairs with BeginUpdate so the list repaints once after all recoloring.
                myView.EndUpdate()


                ' Unlike the picker handlers, this alters stored workflow data, so the document
                ' itself is marked changed.
                gDocument.Changed()
            End If

        Catch ex As Exception
            'do nothing
        End Try
    End Sub

    Private Sub cmdResetSubgroups_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetSubgroups.Click
        'verify
        Try

            ' Same confirmation, config update and two-level recolor as the separator reset, but
            ' for entries whose Enabled is eSubgroup.
            If MessageBox.Show("Are you sure you want to reset all Subgroups to the default color?", "Reset Colors", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                'yes or halt

                '---update config---
                For Each wf As clsWorkflow In gWorkflows
                    If wf.Enabled = enumEnabled.eSubgroup Then
                        'SUBGROUP
                        wf.colorInfo = ColorTranslator.ToHtml(Me.colSubgroup.BackColor) & "::" & ColorTranslator.ToHtml(Me.colSubgroup.ForeColor)
                    End If
                Next
                'update visuals
                myView.BeginUpdate()
                For Each l1Item As BetterListViewItem In myView.Items
                    'check_if is Workflow
                    If SelectWorkflow(l1Item.Tag.ToString).Enabled = enumEnabled.eSubgroup Then
                        l1Item.SubItems(1).BackColor = gConfigManager.defaultColorSubgroup
                        l1Item.SubItems(1).ForeColor = gConfigManager.defaultColorSubgroupText
                        l1Item.SubItems(2).BackColor = gConfigManager.defaultColorSubgroup
                        l1Item.SubItems(2).ForeColor = gConfigManager.defaultColorSubgroupText
                    End If
                    For Each l2Item As BetterListViewItem In l1Item.ChildItems
                        'check_if is Workflow
                        If SelectWorkflow(l2Item.Tag.ToString).Enabled = enumEnabled.eSubgroup Then
                            l2Item.SubItems(1).BackColor = gConfigManager.defaultColorSubgroup
                            l2Item.SubItems(1).ForeColor = gConfigManager.defaultColorSubgroupText
                            l2Item.SubItems(2).BackColor = gConfigManager.defaultColorSubgroup
                            l2Item.SubItems(2).ForeColor = gConfigManager.defaultColorSubgroupText
                        End If
                    Next
                Next
                myView.EndUpdate()

                gDocument.Changed()
            End If

        Catch ex As Exception
            'do nothing
        End Try

    End Sub

    Private Sub cmdResetGroups_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetGroups.Click
        'verify
        Try

            ' Group colors are stored on eGroup workflow entries, but the display is updated
            ' through the list view's groups rather than its items.
            If MessageBox.Show("Are you sure you want to reset all Groups to the default color?", "Reset Colors", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                'yes or halt

                '---update config---
                For Each wf As clsWorkflow In gWorkflows
                    If wf.Enabled = enumEnabled.eGroup Then
                        'GROUP
                        wf.colorInfo = ColorTranslator.ToHtml(Me.colGroup.BackColor) & "::" & ColorTranslator.ToHtml(Me.colGroup.ForeColor)
                    End If
                Next
                myView.BeginUpdate()
                For Each gItem As BetterListViewGroup In myView.Groups
                    ' The group whose header is "Shared" keeps its own colors and is never reset.
                    If gItem.Header <> "Shared" Then
                        gItem.BackColor = gConfigManager.defaultColorGroup
                        gItem.ForeColor = gConfigManager.defaultColorGroupText
                    End If

                Next
                myView.EndUpdate()

                gDocument.Changed()
            End If

        Catch ex As Exception
            'do nothing
        End Try

    End Sub

    Private Sub tsLogOpenLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsLogOpenLog.Click
        Try
            'open logfile in default program

            If gRemoteConnected And lRemoteServer <> "localhost" Then
                'remote
                If RemoteAlive() Then

                    ' With a remote connection to a server other than "localhost", the server
                    ' returns the log's content as a string; an empty result is treated as
                    ' failure.
                    Dim retval As String = server.Task(serverSessionID, "downloadfile", {gLogfile, "~InternalDownload~"})

                    If retval <> "" Then
                        'save locally
                        Dim tmpfilename As String = gInfo.StartupDir & "\Logging.tmp\" & lRemoteServer.Replace(":", "") & "_" & Path.GetRandomFileName & ".log"
                        ' Encoding.Default writes with the system's ANSI code page.
                        System.IO.File.WriteAllText(tmpfilename, retval, System.Text.Encoding.Default)

                        'start
                        System.Diagnostics.Process.Start(tmpfilename)
                    Else
                        Beep()
                    End If
                Else
                    ' When the remote server does not answer, RemoteDie is called instead of
                    ' downloading.
                    RemoteDie()
                End If

            Else
                'local file
                If gLogfile <> "" Then
                    ' Each local failure ends in a beep: no log path set, file missing, or no
                    ' program able to open it.
                    If FileExists(gLogfile) Then
                        Try
                            System.Diagnostics.Process.Start(gLogfile)
                        Catch ex As Exception
                            'probably prog exists but no default program specified
                            Beep()
                        End Try
                    Else
                        Beep()
                    End If
                Else
                    Beep()
                End If
            End If

        Catch ex As Exception
            'do nothing
        End Try
    End Sub

    Private Sub cmAlignCenter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmAlignCenter.Click
        'set centered
        Try
            ' Uses the first selected diagram item. If nothing is selected or it is not a
            ' ShapeNode, the index or cast throws and the click does nothing.
            Dim shape As ShapeNode = CType(diaWorkflow.Selection.Items(0), ShapeNode)

            ' Alignment centers text horizontally and LineAlignment centers it vertically; both
            ' are needed for full centering.
            shape.TextFormat.Alignment = StringAlignment.Center
            shape.TextFormat.LineAlignment = StringAlignment.Center

            ' The changed shape is handed to UpdateCommentProps after its format is set.
            UpdateCommentProps(shape)
        Catch ex As Exception
            'do nothing
        End Try
    End Sub

    Private Sub mnuViewDaemonStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewDaemonStatus.Click
        ' The daemon status strip follows the menu item's checked state at the moment of the
        ' click.
        statusDaemons.Visible = CType(sender, ToolStripMenuItem).Checked
    End Sub

    Private Sub bwQueueInfo_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bwQueueInfo.DoWork
        'determine queue lengths
        Try
            ' _QueueUpdating guards against overlapping walks; the Finally resets it even after
            ' the Return on cancellation.
            If Not _QueueUpdating Then
                _QueueUpdating = True

                ' The top-level items are copied into an array on the UI thread, so the worker
                ' never enumerates the live collection.
                Dim topItems As BetterListViewItem() = CType(Me.Invoke(New Func(Of BetterListViewItem())(Function() myView.Items.Cast(Of BetterListViewItem)().ToArray())), BetterListViewItem())
                For Each lvItem As BetterListViewItem In topItems
                    _GetQueueInfo(lvItem)

                    ' Cancellation is checked only between top-level items, so one whole branch
                    ' always finishes first.
                    If bwQueueInfo.CancellationPending Then
                        Return
                    End If
                Next

            End If
        Catch
        Finally
            _QueueUpdating = False
        End Try
    End Sub
    ''' <summary>
    ''' Recurses through child items and queries only leaf items. An item with children is never
    ''' counted itself.
    ''' </summary>
    Private Sub _GetQueueInfo(ByRef myItem As BetterListViewItem)
        Try
            ' The ByRef parameter is copied to a local because VB lambdas cannot capture ByRef
            ' parameters, and the Invoke calls below need lambdas.
            Dim item As BetterListViewItem = myItem
            Dim children As BetterListViewItem() = CType(Me.Invoke(New Func(Of BetterListViewItem())(Function() item.ChildItems.Cast(Of BetterListViewItem)().ToArray())), BetterListViewItem())
            If children.Length > 0 Then
                'recurse
                For Each lvItem2 As BetterListViewItem In children
                    _GetQueueInfo(lvItem2)
                Next

            Else
                'single here
                'only trigger on normal workflows
                Dim tmpInfo1 As clsWorkflow = SelectWorkflow(CStr(Me.Invoke(New Func(Of String)(Function() item.Tag.ToString))))
                ' A leaf whose Tag matches no workflow is skipped.
                If tmpInfo1 Is Nothing Then Exit Sub

                ' Only enabled or standby workflows are counted, which excludes separators,
                ' subgroups and groups.
                If tmpInfo1.Enabled = enumEnabled.eEnabled Or tmpInfo1.Enabled = enumEnabled.eStandby Then
                    'run queue query only if not put on de-activation list
                    If Not tmpInfo1.DisableQueueInfoUpdate And tmpInfo1.Trigger = enumTrigger.eHotfolder Then
                        ' The count comes back as a string, so failure values can be detected
                        ' below.
                        Dim numFiles As String = modManagerCommon.GetNumFiles(tmpInfo1.ScanDirectory, tmpInfo1.IncludeSubdir, tmpInfo1.DirectoryTrigger, tmpInfo1.DOSfilter)
                        ' The cell is written on the UI thread; sub-item 4 is the fifth column.
                        Me.Invoke(New Action(Sub() item.SubItems(4).Text = numFiles))
                        ' An empty or "???" result sets DisableQueueInfoUpdate on the workflow, so
                        ' later timer runs skip it.
                        If numFiles = "" Or numFiles = "???" Then
                            'disable queue info updating
                            tmpInfo1.DisableQueueInfoUpdate = True
                        End If
                    End If

                End If
            End If
        Catch
        Finally
            ' MainDoEvents runs after every item, success or failure.
            modManagerCommon.MainDoEvents()
        End Try
    End Sub
    Private Sub bwQueueInfo_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwQueueInfo.RunWorkerCompleted
        ' This handler runs on the UI thread, so it is where the timer can be re-enabled for the
        ' next refresh.
        _QueueUpdating = False
        tmrQueueInfo.Enabled = True
    End Sub
    Private Sub tmrQueueInfo_Tick(sender As System.Object, e As System.EventArgs) Handles tmrQueueInfo.Tick
        'Check the queue info with a timer, update entire ListView.
        Try
            ' If a walk is still running, this tick does nothing; the timer is switched off before
            ' RunWorkerAsync so no tick starts another walk meanwhile.
            If Not bwQueueInfo.IsBusy Then
                tmrQueueInfo.Enabled = False
                bwQueueInfo.RunWorkerAsync()
            End If
        Catch
        End Try
    End Sub

End Class    'frmMain
