' Drives the main form's periodic log refresh, builds the HTML status markup for workflow queues,
' and handles many of the form's controls. Most settings handlers copy a control value into
' gConfiguration and then call gDocument.SharedChanged(), or gDocument.Changed() for the
' background-logging settings. The log refresh is a loop between tmrLogRefresh and bwLogging: the
' tick turns the timer off and starts the worker, and the worker's completion turns the timer back
' on. The pool diagram handlers decide which links between "pool" and "daemon" nodes are allowed,
' and colour the text of affected nodes red. Many handlers catch exceptions and discard them.
Imports System.ServiceModel
Imports System.IO

Imports MindFusion.Diagramming
Imports ComponentOwl.BetterListView
Imports System.Runtime.CompilerServices
Imports MindFusion.Licensing

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Logging"
    Private Sub bwLogging_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwLogging.RunWorkerCompleted
        _LogUpdating = False

        ' Turning the timer back on here, not in the tick handler, means the next tick comes only
        ' after the worker has finished, so log refreshes never overlap.
        tmrLogRefresh.Enabled = True
    End Sub

    ''' <summary>
    ''' If _LogDie is set, the tick calls RemoteDie instead of refreshing. Otherwise it starts a
    ''' refresh only when the worker is idle.
    ''' </summary>
    Private Sub tmrLogRefresh_Tick(sender As System.Object, e As System.EventArgs) Handles tmrLogRefresh.Tick
        Try
            If _LogDie = True Then
                RemoteDie()
            Else
                ' BackgroundWorker.RunWorkerAsync throws InvalidOperationException if the worker
                ' is still running, so the IsBusy check is what keeps a slow refresh from raising
                ' on every tick.
                If Not bwLogging.IsBusy Then
                    ' The timer stays off until bwLogging_RunWorkerCompleted turns it back on.
                    tmrLogRefresh.Enabled = False

                    'start new thread to update logs
                    bwLogging.RunWorkerAsync()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns a one-row HTML table used as a progress bar. It has a blue cell sized to the share
    ''' of the queue done, and a grey cell that fills the rest.
    ''' </summary>
    Private Function CreateQueueProgress(intQueueTotal As Integer, intQueueCurrent As Integer) As String
        Dim strHTML As String = "<div><table width='100%' cellspacing='0' cellpadding='0' border='0' style='border: solid 1px #808080;'><tr>"
        Try
            Dim intPercentage As Integer = 0

            ' A current value of zero or less leaves the bar at 0% and skips the division.
            If intQueueCurrent > 0 Then
                ' The division is floating point. For example, total 8 and current 3 gives 100/8*3
                ' = 37.5, and CInt rounds that half to the even value 38. A total of 0 with
                ' current above 0 gives Infinity, so CInt throws OverflowException and the Catch
                ' branch builds the bar.
                intPercentage = CInt(100 / intQueueTotal * intQueueCurrent)
            End If

            ' At 0%, a single full-width grey cell is drawn, with no blue part.
            If intPercentage = 0 Then
                strHTML = strHTML & "<td width='100%' style='height:12px;background-color:#efefef;'></td>"
            Else
                ' The blue cell's width is the percentage. The grey cell after it takes whatever
                ' width is left in the table.
                strHTML = strHTML & "<td width='" & intPercentage.ToString & "%' style='height:12px;background-color:#369aca;'></td>"
                strHTML = strHTML & "<td style='height:12px;background-color:#efefef;'></td>"
            End If

            strHTML = strHTML & "</tr></table></div>"

            Return strHTML
        Catch ex As Exception
            ' The message cell is added after any cells already appended before the failure, and
            ' its colspan='2' spans both bar columns.
            strHTML = strHTML & "<td width='100%' colspan='2' style='color:#000000;background-color:#efefef;font:8pt Arial;text-align:center;vertical-align:top;'>" & ex.Message & "</td>"
            strHTML = strHTML & "</tr></table></div>"
            Return strHTML
        End Try
    End Function

    ''' <summary>
    ''' Wraps strMessage, inserted as is, in a grey one-cell table that has the same outer border as
    ''' the progress bar, so the two look alike in the status grid.
    ''' </summary>
    Private Function CreateQueueProgressIdle(strMessage As String) As String
        Dim strHTML As String = "<div><table width='100%' cellspacing='0' cellpadding='0' border='0' style='border: solid 1px #808080;'><tr>"
        Try
            strHTML = strHTML & "<td style='color:#e0e0e0;background-color:#808080;font:8pt Arial;text-align:center;'>" & strMessage & "</td>"
            strHTML = strHTML & "</tr></table></div>"

            Return strHTML
        Catch ex As Exception
            ' On any failure the caller gets an empty string, so the status cell just renders
            ' blank.
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Builds a full HTML page with one row for each workflow in gWorkflows, using the header and
    ''' idle CSS classes defined inline. If anything fails, it returns an empty string instead of a
    ''' partial page.
    ''' </summary>
    Private Function EmptyStat() As String
        Dim strHTML As String
        Try
            strHTML = "<html><style> table { font-family:Consolas,Segoe UI;font-size:10pt;color:#000000; }" & _
                ".header    { padding: 10px; font-size:12pt; background-color: #ebbe09; text-align: center; font-weight: bold; }" & _
                ".header2   { font-size:11pt; background-color: #f8dd70; font-weight: bold; white-space:nowrap; }" & _
                ".logidle1  { background-color: #c0c0c0; color: #808080; white-space:nowrap; }" & _
                ".logidle2  { background-color: #e0e0e0; color: #808080; white-space:nowrap; }" & _
                "</style><body topmargin=""0"" leftmargin=""0"">"

            strHTML = strHTML & "<table width='100%' cellpadding='5' cellspacing='1' bgcolor='#808080'>"

            strHTML = strHTML & "<tr><td width='300' class='header2' align='right'>&nbsp;Workflow&nbsp;</td><td colspan='2' class='header2'>Info</td></tr>" & vbNewLine

            For Each objWF As clsWorkflow In gWorkflows
                ' Entries whose Enabled is eSubgroup, eGroup or eDisabled get no row. Every other
                ' Enabled value is listed.
                If objWF.Enabled <> enumEnabled.eSubgroup And objWF.Enabled <> enumEnabled.eGroup And objWF.Enabled <> enumEnabled.eDisabled Then
                    ' Only hotfolder-triggered workflows get the 210-wide queue cell. The rest put
                    ' their description across both columns.
                    If objWF.Trigger = enumTrigger.eHotfolder Then
                        ' "???" marks a count that was not taken. It stays unless tsMainFileQueues
                        ' is checked, and it also shows up if GetNumFiles itself returns "???".
                        Dim strQueue As String = "???"
                        ' GetNumFiles is called with the workflow's scan directory, subdirectory
                        ' flag, directory trigger and DOS filter, and only when the file-queue
                        ' menu item is checked.
                        If tsMainFileQueues.Checked = True Then
                            strQueue = GetNumFiles(objWF.ScanDirectory, objWF.IncludeSubdir, objWF.DirectoryTrigger, objWF.DOSfilter)
                        End If

                        If strQueue <> "???" Then
                            strHTML = strHTML & "<tr><td align='right' class='logidle1'>" & objWF.Name & "</td><td width='210' align='center' class='logidle2'>" & CreateQueueProgressIdle(strQueue & " files in queue") & "</td><td align='left' class='logidle2'>" & objWF.Description & "</td></tr>" & vbNewLine
                        Else
                            strHTML = strHTML & "<tr><td align='right' class='logidle1'>" & objWF.Name & "</td><td width='210' align='center' class='logidle2'>" & CreateQueueProgressIdle("Unknown queue content") & "</td><td align='left' class='logidle2'>" & objWF.Description & "</td></tr>" & vbNewLine
                        End If
                    Else
                        strHTML = strHTML & "<tr><td align='right' class='logidle1'>" & objWF.Name & "</td><td colspan='2' class='logidle2'>" & objWF.Description & "</td></tr>" & vbNewLine
                    End If
                End If
            Next

            strHTML = strHTML & "</table></body></html>"

            Return strHTML
        Catch ex As Exception
            Return ""
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Toggles auto-start on the first selected pool node. Param1 holds "1" or "0", and the icon
    ''' switches between "poolautostart" and "pool".
    ''' </summary>
    Private Sub cmPoolAutoStart_CheckStateChanged(sender As Object, e As System.EventArgs) Handles cmPoolAutoStart.CheckStateChanged
        Try
            ' With nothing selected, Items(0) throws. The exception is swallowed, so SharedChanged
            ' is skipped as well.
            Dim objNode As DiagramItem = diaPool.Selection.Items(0)
            Dim piNode As IconNode = CType(objNode, IconNode)

            ' When cmPoolClear is checked, the node is left as it is, but the document is still
            ' flagged as changed.
            If cmPoolClear.Checked = False Then
                If cmPoolAutoStart.Checked = True Then
                    piNode.Param1 = "1"

                    piNode.Icon = ilPool.Images("poolautostart")
                Else
                    piNode.Param1 = "0"

                    piNode.Icon = ilPool.Images("pool")
                End If
            End If

            gDocument.SharedChanged()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Before a node is deleted, the text of both ends of every link it has is turned red. The node
    ''' is the origin of its outgoing links and the destination of its incoming ones, so it gets
    ''' coloured too. e.Cancel is never set, so the deletion always goes ahead.
    ''' </summary>
    Private Sub diaPool_NodeDeleting(sender As Object, e As MindFusion.Diagramming.NodeValidationEventArgs) Handles diaPool.NodeDeleting
        Try
            ' If the node is not an IconNode, CType throws here, the exception is discarded and no
            ' colouring happens.
            Dim piFirst As IconNode = CType(e.Node, IconNode)

            'handle outgoing linked nodes
            For Each objLink As DiagramLink In e.Node.OutgoingLinks
                CType(objLink.Destination, IconNode).TextColor = ColorTranslator.ToHtml(Color.Red)
                CType(objLink.Origin, IconNode).TextColor = ColorTranslator.ToHtml(Color.Red)
            Next

            'handle incoming linked nodes
            For Each objLink As DiagramLink In e.Node.IncomingLinks
                CType(objLink.Destination, IconNode).TextColor = ColorTranslator.ToHtml(Color.Red)
                CType(objLink.Origin, IconNode).TextColor = ColorTranslator.ToHtml(Color.Red)
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub chkBackgroundLogging_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkBackgroundLogging.CheckedChanged
        Try
            ' The background-logging options panel is editable only while the feature is checked.
            panelBackground.Enabled = chkBackgroundLogging.Checked

            gConfiguration.BackgroundLogging = chkBackgroundLogging.Checked

            gDocument.Changed()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmbBLbuffer_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbBLbuffer.SelectedIndexChanged
        Try
            ' The combo's text is stored, not its index.
            gConfiguration.BackgroundLoggingBuffer = cmbBLbuffer.Text

            gDocument.Changed()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Lets links join only a pool to a daemon. Each daemon may have at most one incoming link and
    ''' at most one outgoing link.
    ''' </summary>
    Private Sub diaPool_LinkModifying(sender As Object, e As LinkValidationEventArgs) Handles diaPool.LinkModifying
        Try
            Dim piOrigin As IconNode = CType(e.Origin, IconNode)
            Dim piDestination As IconNode = CType(e.Destination, IconNode)

            ' In VB, And binds tighter than Or, so this reads as (pool to pool) Or (daemon to
            ' daemon). Links between two nodes of the same kind are always rejected.
            If piOrigin.Command = "pool" And piDestination.Command = "pool" Or piOrigin.Command = "daemon" And piDestination.Command = "daemon" Then
                e.Cancel = True
            ElseIf piOrigin.Command = "pool" And piDestination.Command = "daemon" Then
                ' The link being modified counts once if it is already attached. For a daemon
                ' whose one incoming link is e.Link, 1 > 1 is false and the move is allowed. If
                ' that link is a different one, 1 > 0 and the move is cancelled.
                If piDestination.IncomingLinks.Count > If(piDestination.IncomingLinks.Contains(e.Link), 1, 0) Then
                    e.Cancel = True
                End If
            ElseIf piOrigin.Command = "daemon" And piDestination.Command = "pool" Then
                ' The same rule applies to a daemon's outgoing links: reattaching its existing
                ' link is allowed, but a second outgoing link is cancelled.
                If piOrigin.OutgoingLinks.Count > If(piOrigin.OutgoingLinks.Contains(e.Link), 1, 0) Then
                    e.Cancel = True
                End If
            Else
                ' Only other pairs of commands reach this branch, where both ends are turned red
                ' and the document is marked changed. Accepted pool–daemon links do neither here.
                CType(e.Link.Destination, IconNode).TextColor = ColorTranslator.ToHtml(Color.Red)
                CType(e.Link.Origin, IconNode).TextColor = ColorTranslator.ToHtml(Color.Red)

                gDocument.SharedChanged()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub tsCleanVariables_Click(sender As System.Object, e As System.EventArgs) Handles tsCleanVariables.Click
        modManagerCommon.CleanupVariables()
    End Sub

    Private Sub tsCleanupVariablesShared_Click(sender As System.Object, e As System.EventArgs) Handles tsCleanupVariablesShared.Click
        CleanupVariablesShared()
    End Sub

    Private Sub cmdTrackingReport_Click(sender As Object, e As System.EventArgs) Handles cmdTrackingReport.Click
        Try
            ' The viewer is shown modally, with lReportOption set to "trackingreport". Using
            ' disposes it after the dialog closes.
            Using objReport As New frmReportViewer
                objReport.lReportOption = "trackingreport"

                objReport.ShowDialog(Me)
            End Using
        Catch ex As Exception

        End Try
    End Sub

    Private Sub chkAutosizeWorkflowColumn_CheckedChanged(sender As Object, e As EventArgs) Handles chkAutosizeWorkflowColumn.CheckedChanged
        Try
            gConfiguration.AutosizeWorkflowColumn = chkAutosizeWorkflowColumn.Checked

            ' The setting is copied to myView straight away, so the column autosize changes
            ' without waiting for a reload.
            myView.AutosizeWorkflowColumn = gConfiguration.AutosizeWorkflowColumn

            gDocument.SharedChanged()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub chkPluginRecreate_CheckedChanged(sender As Object, e As EventArgs) Handles chkPluginLateBinding.CheckedChanged
        Try
            gConfiguration.PluginLateBinding = chkPluginLateBinding.Checked

            gDocument.SharedChanged()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub gridExceptions_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles gridExceptions.CellValueChanged
        ' Grid edits flag the document only while gStartup is True. With it False, setting values
        ' or adding rows leaves the change state alone.
        If gStartup = True Then
            gDocument.SharedChanged()
        End If
    End Sub

    Private Sub gridExceptions_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles gridExceptions.RowsAdded
        If gStartup = True Then
            gDocument.SharedChanged()
        End If
    End Sub

    Private Sub gridExceptions_RowValidating(sender As Object, e As DataGridViewCellCancelEventArgs) Handles gridExceptions.RowValidating
        If gStartup = True Then
            ' Cancelling RowValidating keeps the user on the row when
            ' CheckSaveValidationExceptions returns False.
            If CheckSaveValidationExceptions() = False Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub gridExceptions_UserDeletedRow(sender As Object, e As DataGridViewRowEventArgs) Handles gridExceptions.UserDeletedRow
        Try
            If gStartup = True Then
                ' The validation result is ignored here because the row has already been removed.
                CheckSaveValidationExceptions()

                gDocument.SharedChanged()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub chkDaemonTabStatus_CheckedChanged(sender As Object, e As EventArgs) Handles chkDaemonTabStatus.CheckedChanged
        Try
            gConfiguration.ShowDaemonTabStatus = chkDaemonTabStatus.Checked

            ' Turning the option off clears the custom colours on daemon and pool tabs. Turning it
            ' on recolours nothing in this handler.
            If gConfiguration.ShowDaemonTabStatus = False Then
                'daemon tabs
                For xx As Integer = 1 To gInfo.NumDaemons
                    For Each objPAge As ComponentFactory.Krypton.Navigator.KryptonPage In navDaemons.Pages
                        ' Daemon pages are matched by a two-digit number in their text: daemon 3
                        ' matches any page whose text contains "03".
                        If objPAge.Text.Contains(xx.ToString.PadLeft(2, "0"c)) = True Then
                            ' Assigning Nothing to a Color sets it to Color.Empty, clearing the
                            ' explicit override for both the common and the selected state.
                            objPAge.StateCommon.Tab.Back.Color1 = Nothing
                            objPAge.StateCommon.Tab.Back.Color2 = Nothing
                            objPAge.StateCommon.Tab.Content.ShortText.Color1 = Nothing

                            objPAge.StateSelected.Tab.Back.Color1 = Nothing
                            objPAge.StateSelected.Tab.Back.Color2 = Nothing
                            objPAge.StateSelected.Tab.Content.ShortText.Color1 = Nothing
                        End If
                    Next
                Next

                'pool tabs
                For Each objPoolConfig As clsPool In gPools
                    For Each objPAge As ComponentFactory.Krypton.Navigator.KryptonPage In navDaemons.Pages
                        ' Pool pages sit in the same navDaemons control and are matched by whether
                        ' their text contains the pool's varName.
                        If objPAge.Text.Contains(objPoolConfig.varName) = True Then
                            objPAge.StateCommon.Tab.Back.Color1 = Nothing
                            objPAge.StateCommon.Tab.Back.Color2 = Nothing
                            objPAge.StateCommon.Tab.Content.ShortText.Color1 = Nothing

                            objPAge.StateSelected.Tab.Back.Color1 = Nothing
                            objPAge.StateSelected.Tab.Back.Color2 = Nothing
                            objPAge.StateSelected.Tab.Content.ShortText.Color1 = Nothing
                        End If
                    Next
                Next
            End If

            gDocument.SharedChanged()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tsMainExpandAll_Click(sender As Object, e As EventArgs) Handles tsMainExpandAll.Click
        Try
            ' BeginUpdate and EndUpdate bracket the loops, so the list redraws once instead of
            ' once for each group and item.
            myView.BeginUpdate()

            For Each objGroup As BetterListViewGroup In myView.Groups
                objGroup.IsExpanded = True
            Next

            For Each objItem As BetterListViewItem In myView.Items
                ' Only items that have child items are expanded.
                If objItem.ChildItems.Count > 0 Then
                    objItem.IsExpanded = True
                End If
            Next

            myView.EndUpdate()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tsMainCloseAllGroups_Click(sender As Object, e As EventArgs) Handles tsMainCloseAllGroups.Click
        Try
            myView.BeginUpdate()

            For Each objGroup As BetterListViewGroup In myView.Groups
                objGroup.IsExpanded = False
            Next

            For Each objItem As BetterListViewItem In myView.Items
                ' This mirrors the expand handler: groups and parent items are collapsed, and
                ' items without children are left unchanged.
                If objItem.ChildItems.Count > 0 Then
                    objItem.IsExpanded = False
                End If
            Next

            myView.EndUpdate()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmbDefaultMonitorView_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbDefaultMonitorView.SelectedIndexChanged
        Try
            gConfiguration.DefaultMonitorView = cmbDefaultMonitorView.Text

            gDocument.SharedChanged()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub mnuViewRestoreWorkspace_Click(sender As Object, e As EventArgs) Handles mnuViewRestoreWorkspace.Click
        Try
            If MessageBox.Show("Are you sure you want to restore the workspace to the default settings?", "Restore Workspace", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                ' The workspace file is per user. Its name comes from the USERNAME environment
                ' variable, under StartupDir\Workspace.
                If FileExists(gInfo.StartupDir & "\Workspace\" & Environment.GetEnvironmentVariable("USERNAME") & ".config") = True Then
                    File.Delete(gInfo.StartupDir & "\Workspace\" & Environment.GetEnvironmentVariable("USERNAME") & ".config")
                End If

                MessageBox.Show("Workspace has been reset. Please restart the Configuration Manager for the changes to take effect!" + vbNewLine + vbNewLine + "The Configuration Manager will now shutdown...", "Restart Required", MessageBoxButtons.OK, MessageBoxIcon.Information)

                ' noDockSave is set before Me.Close, so any code run during closing that reads it
                ' sees True.
                noDockSave = True

                ' Pending changes are saved with MainSave before closing, so restoring the
                ' workspace does not throw away document edits.
                If gDocument.isChanged() Then
                    MainSave(False, False, False, True, False)
                End If

                Me.Close()
            End If
        Catch ex As Exception

        End Try
    End Sub

End Class
