' Handles pool start and stop, Windows service control, the editing events of the
' shared-variables, ACR-trigger and variable-group grids, and keyboard, paste and colour actions
' on the workflow diagram for the main form. Pool and service requests go through server.Task when
' a remote server other than localhost is connected. Otherwise pools are driven by writing a task
' value under the pool's HKEY_LOCAL_MACHINE key and polling for a reply, and services by a local
' ServiceController. Every wait loop is bounded by iTimeout reaching 60 while tmrTimeout is
' enabled, and pumps messages with MainDoEvents so the form stays responsive. Grid handlers act
' only while gStartup is True, and report edits through gDocument.SharedChanged or
' gDocument.Changed.
Imports System.ServiceProcess
Imports MindFusion.Diagramming
Imports System.Text.RegularExpressions
Imports System.Threading
Imports ComponentFactory.Krypton.Toolkit

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the folder dialog at the current log directory, or at the Logging folder under the
    ''' startup directory when the box is empty; cancelling leaves the text unchanged, and any
    ''' exception is swallowed.
    ''' </summary>
    Private Sub kbBrowseLogdir_Click(sender As Object, e As EventArgs) Handles kbBrowseLogdir.Click
        Try
            With FolderBrowserDialog
                If txtLogDirectory.Text <> "" Then
                    .SelectedPath = txtLogDirectory.Text
                Else
                    .SelectedPath = gInfo.StartupDir & "\Logging"
                End If
                .Description = "Select directory to store logfiles..."
                If .ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                    txtLogDirectory.Text = .SelectedPath
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub

   ''' <summary>
   ''' Starts the active pool either remotely or through the registry handshake, with the busy
   ''' cursor shown for the whole call and restored in Finally.
   ''' </summary>
   Private Sub StartPool()
        MainCursorBusy()
        Try
            ' VB's And evaluates both operands; a connection to "localhost" takes the local
            ' registry path even when gRemoteConnected is True.
            If gRemoteConnected = True And lRemoteServer <> "localhost" Then
                If RemoteAlive() = True Then
                    ' New String(0) builds a one-element array (upper bound 0) holding the pool
                    ' name; any reply other than "1" counts as failure.
                    If server.Task(serverSessionID, "poolstart", New String(0) {gActivePool.varName}) <> "1" Then
                        MessageBox.Show("Error starting pool on server " & lRemoteServer, "Start Pool", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                Else
                    RemoteDie()
                End If
            Else
                ' The request is the value "startpool" in the task entry under
                ' Software\<company>\<product>\Pools\<pool name>; the pool side answers by
                ' overwriting the same entry.
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pools\" & gActivePool.varName, "task", "startpool")
                Dim lResult As Object = ""
                ' Blocks until the pool side sets the task value to startcomplete. Only that exact
                ' string, or iTimeout reaching 60, ends the loop. Each pass sleeps 50 ms and then
                ' lets the UI process messages.
                iTimeout = 0
                ' The counter is reset and the timer enabled before the first read, so each call
                ' gets a fresh 60-count budget.
                tmrTimeout.Enabled = True
                Do While lResult.ToString <> "startcomplete" And iTimeout < 60
                    lResult = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pools\" & gActivePool.varName, "task", "")
                    ' My.Computer.Registry.GetValue returns Nothing when the key does not exist,
                    ' which would make ToString in the loop condition throw; mapping it to ""
                    ' keeps polling.
                    If lResult Is Nothing Then
                        lResult = ""
                    End If
                    Thread.Sleep(50)
                    MainDoEvents()
                Loop
                tmrTimeout.Enabled = False
                ' A timeout only shows a message; execution still falls through to clear the task
                ' value.
                If iTimeout >= 60 Then
                    MessageBox.Show("Timeout starting pool!", "Start Pool", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                ' The task entry is emptied on success and on timeout alike, so a stale
                ' "startpool" or "startcomplete" is not seen by the next request.
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pools\" & gActivePool.varName, "task", "")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Start Pool", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' Repeated here so an exception thrown inside the wait loop still stops the timer.
            tmrTimeout.Enabled = False
            MainCursorDefault()
        End Try
    End Sub

    ''' <summary>
    ''' Same sequence as StartPool with "poolstop", "stoppool" and "stopcomplete", except that
    ''' exceptions are caught without showing a message.
    ''' </summary>
    Private Sub StopPool()
        MainCursorBusy()
        Try
            If gRemoteConnected = True And lRemoteServer <> "localhost" Then
                If RemoteAlive() = True Then
                    If server.Task(serverSessionID, "poolstop", New String(0) {gActivePool.varName}) <> "1" Then
                        MessageBox.Show("Error stopping pool on server " & lRemoteServer, "Stop Pool", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                Else
                    RemoteDie()
                End If
            Else
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pools\" & gActivePool.varName, "task", "stoppool")
                Dim lResult As Object = ""
                iTimeout = 0
                tmrTimeout.Enabled = True
                ' Polls every 50 ms until the reply is exactly "stopcomplete" or iTimeout reaches
                ' 60; any other value, including "", keeps the loop running.
                Do While lResult.ToString <> "stopcomplete" And iTimeout < 60
                    lResult = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pools\" & gActivePool.varName, "task", "")
                    If lResult Is Nothing Then
                        lResult = ""
                    End If
                    Thread.Sleep(50)
                    MainDoEvents()
                Loop
                tmrTimeout.Enabled = False
                If iTimeout >= 60 Then
                    MessageBox.Show("Timeout stopping pool!", "Stop Pool", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                ' Clears the task entry whatever the outcome, as in StartPool.
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pools\" & gActivePool.varName, "task", "")
            End If
        Catch ex As Exception
        Finally
            tmrTimeout.Enabled = False
            MainCursorDefault()
        End Try
    End Sub

    Private Sub RestartPool()
        Try
            ' StopPool catches its own errors. As with a service restart, StartPool runs only when
            ' the stop wait ended without reaching the timeout.
            iTimeout = 0
            ' The remote branch of StopPool never touches iTimeout, so the reset just above is
            ' what lets StartPool follow a remote stop.
            StopPool()
            If iTimeout < 60 Then StartPool()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' strOption selects "start", "stop" or "restart"; any other value does nothing but the final
    ''' pause. The service name is gInfo.ServiceName with myInstance appended.
    ''' </summary>
    Private Sub StartStopService(strOption As String, myInstance As String)
        Dim lService As ServiceController = Nothing

        ' Returns before the cursor is set busy, so instance "0" leaves the cursor as it was.
        If myInstance = "0" Then Exit Sub

        MainCursorBusy()
        MainDoEvents()

        Try
            If gRemoteConnected = True And lRemoteServer <> "localhost" Then
                If RemoteAlive() = True Then

                    ' Repaints the workflow toolbar and pumps messages before a possibly slow
                    ' blocking call.
                    tsWorkflow.Refresh()
                    MainDoEvents()
                    Select Case strOption
                        Case "start"
                            If server.Task(serverSessionID, "startservice", New String(0) {myInstance}) <> "1" Then
                                MessageBox.Show("Error starting service!", "Remote Control", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            End If
                        Case "stop"
                            If server.Task(serverSessionID, "stopservice", New String(0) {myInstance}) <> "1" Then
                                MessageBox.Show("Error stopping service!", "Remote Control", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            End If
                        Case "restart"
                            If server.Task(serverSessionID, "restartservice", New String(0) {myInstance}) <> "1" Then
                                MessageBox.Show("Error restarting service!", "Remote Control", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            End If
                    End Select
                    ' A fixed 250 ms pause after any remote command, whether it succeeded or not.
                    System.Threading.Thread.Sleep(250)

                Else
                    RemoteDie()
                End If
            Else
                ' MachineName "." targets the local computer.
                lService = New ServiceController
                With lService
                    .MachineName = "."
                    .ServiceName = gInfo.ServiceName & myInstance

                    tsWorkflow.Refresh()
                    MainDoEvents()
                    Select Case strOption
                        Case "start"
                            ' Any status other than Running, pending states included, leads to
                            ' Start; if the controller rejects it, the exception reaches the Catch
                            ' and is shown.
                            If .Status <> ServiceControllerStatus.Running Then
                                .Start()
                            End If
                        Case "stop"
                            ' Only a Running service is stopped; other states are left untouched.
                            If .Status = ServiceControllerStatus.Running Then
                                .Stop()
                            End If
                        Case "restart"
                            ' Restart acts only on a Running service; a stopped service is not
                            ' started by this option.
                            If .Status = ServiceControllerStatus.Running Then
                                .Stop()
                                iTimeout = 0
                                tmrTimeout.Enabled = True
                                ' ServiceController caches Status until Refresh is called, so each
                                ' pass builds a new controller to read the live state, then sleeps
                                ' 250 ms and pumps messages until the status is Stopped or the
                                ' count reaches 60.
                                While lService.Status <> ServiceControllerStatus.Stopped And iTimeout < 60
                                    lService.Dispose()
                                    lService = New ServiceController
                                    ' reconfigure service connection to refesh status value
                                    With lService
                                        .MachineName = "."
                                        .ServiceName = gInfo.ServiceName & myInstance
                                        System.Threading.Thread.Sleep(250)
                                        MainDoEvents()
                                    End With
                                End While
                                tmrTimeout.Enabled = False
                                If iTimeout >= 60 Then
                                    MessageBox.Show("Timeout stopping service!", "Timeout", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                Else
                                    ' Waits another 250 ms after the stop completes before
                                    ' starting again; this branch runs only when the stop did not
                                    ' time out.
                                    System.Threading.Thread.Sleep(250)
                                    lService.Start()
                                    iTimeout = 0
                                    tmrTimeout.Enabled = True
                                    ' Same polling scheme as the stop wait, ending on Running or
                                    ' when the count reaches 60.
                                    While lService.Status <> ServiceControllerStatus.Running And iTimeout < 60
                                        lService.Dispose()
                                        lService = New ServiceController
                                        ' reconfigure service connection to refesh status value
                                        With lService
                                            .MachineName = "."
                                            .ServiceName = gInfo.ServiceName & myInstance
                                            System.Threading.Thread.Sleep(250)
                                            MainDoEvents()
                                        End With
                                    End While
                                    tmrTimeout.Enabled = False
                                    If iTimeout >= 60 Then
                                        MessageBox.Show("Timeout starting service!", "Timeout", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                    End If
                                End If
                            End If
                    End Select
                    System.Threading.Thread.Sleep(250)

                    ' The controller is disposed here and again in Finally, which also covers an
                    ' exit through the Catch.
                    lService.Dispose()
                End With
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "StartStopService", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' The timer is switched off here because this method's Finally does not do it.
            tmrTimeout.Enabled = False
        Finally
            If lService IsNot Nothing Then lService.Dispose()
            MainCursorDefault()
        End Try

    End Sub

    ''' <summary>
    ''' Convert.ToString turns Nothing or DBNull into "", so entering a new row saves an empty name;
    ''' CellValidated relies on that.
    ''' </summary>
    Private Sub gridSharedVariables_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles gridSharedVariables.CellEnter
        If e.ColumnIndex = 0 Then
            rowVariableSave = Convert.ToString(gridSharedVariables.Rows(e.RowIndex).Cells(0).Value)
        End If
        If e.ColumnIndex = 2 Then
            ' Column 2 is treated as a combo column: the cell enters edit mode and its editing
            ' control is cast to ComboBox and opened, so a single click shows the list.
            gridSharedVariables.BeginEdit(True)
            Dim cb As ComboBox = gridSharedVariables.EditingControl
            cb.DroppedDown = True
        End If
    End Sub

    ''' <summary>
    ''' On leaving column 0 with a changed name, the previous name is removed from gVariablesShared
    ''' and UpdateVariables receives old and new names; for example, renaming "A" to "B" passes "A"
    ''' (captured in CellEnter) and "B".
    ''' </summary>
    Private Sub gridSharedVariables_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles gridSharedVariables.CellValidated
        Try
            If gStartup = True Then
                If e.ColumnIndex = 0 Then
                    If Not IsDBNull(gridSharedVariables.Rows(e.RowIndex).Cells(0).Value) Then
                        If CStr(gridSharedVariables.Rows(e.RowIndex).Cells(0).Value).ToString <> rowVariableSave Then
                            ' An empty saved name means the row was new, so there is nothing to
                            ' remove.
                            If rowVariableSave <> "" Then
                                If IsSharedUserVar(rowVariableSave) = True Then
                                    gVariablesShared.Remove(rowVariableSave)
                                End If
                            End If
                            UpdateVariables(rowVariableSave, CStr(gridSharedVariables.Rows(e.RowIndex).Cells(0).Value).ToString, UserDefType.optShared)
                        End If
                    Else
                        ' A DBNull value cancels the edit instead of renaming.
                        gridSharedVariables.CancelEdit()
                    End If
                End If
                ' Runs after validation of any column, not only the name column.
                CheckSaveUserDefinedVariables(UserDefType.optShared)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub gridSharedVariables_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles gridSharedVariables.CellValidating
        Try
            If gStartup = True Then
                If e.ColumnIndex = 0 Then
                    ' Cancelling keeps focus in the cell until CheckUserVar accepts the typed
                    ' text.
                    e.Cancel = Not CheckUserVar(e.FormattedValue.ToString, True, False, 1)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub gridSharedVariables_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles gridSharedVariables.CellValueChanged
        If gStartup = True Then
            ' Value edits, added rows and removed rows of this grid all mark the shared part of
            ' the document changed.
            gDocument.SharedChanged()
        End If
    End Sub

    Private Sub gridSharedVariables_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles gridSharedVariables.DataError
        ' Shows the grid's data error text instead of the default error dialog.
        MessageBox.Show(e.Exception.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

    Private Sub gridSharedVariables_MouseDown(sender As Object, e As MouseEventArgs) Handles gridSharedVariables.MouseDown
        Try
            ' Copy and Cut in the context menu are enabled only while whole rows are selected.
            If gridSharedVariables.SelectedRows.Count > 0 Then
                cmVariablesSharedCopy.Enabled = True
                cmVariablesSharedCut.Enabled = True
            Else
                cmVariablesSharedCopy.Enabled = False
                cmVariablesSharedCut.Enabled = False
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub gridSharedVariables_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles gridSharedVariables.RowsAdded
        If gStartup = True Then
            gDocument.SharedChanged()
        End If
    End Sub

    Private Sub gridSharedVariables_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles gridSharedVariables.RowsRemoved
        If gStartup = True Then
            gDocument.SharedChanged()
        End If
    End Sub

    Private Sub tsMainOpen_Click(sender As Object, e As EventArgs) Handles tsMainOpen.Click
        SelectDaemonPage(0, "")
    End Sub

    Private Sub chkValidate_CheckedChanged(sender As Object, e As EventArgs) Handles chkValidate.CheckedChanged
        Try
            ' Not gated by gStartup, so a change of this checkbox made while gStartup is False
            ' also marks the shared document changed.
            gConfiguration.Validation = chkValidate.Checked
            gDocument.SharedChanged()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub gridACR_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles gridACR.CellEnter
        Try
            If e.ColumnIndex = 0 Then
                ' rowVariableSave is shared with the shared-variables grid. A Nothing value makes
                ' ToString throw; the exception is swallowed and the previous saved value stays.
                rowVariableSave = gridACR.Rows(e.RowIndex).Cells("colACRtrigger").Value.ToString
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub gridACR_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles gridACR.CellValueChanged
        If gStartup = True Then
            ' Edits to the ACR grid mark the main document changed, not the shared part.
            gDocument.Changed()
        End If
    End Sub

    Private Sub gridACR_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles gridACR.RowsAdded
        If gStartup = True Then
            gDocument.Changed()
        End If
    End Sub

    Private Sub gridACR_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles gridACR.RowsRemoved
        If gStartup = True Then
            gDocument.Changed()
        End If
    End Sub

    Private Sub gridACR_RowValidating(sender As Object, e As DataGridViewCellCancelEventArgs) Handles gridACR.RowValidating
        Try
            If gStartup = True Then
                ' When CheckSaveACRtriggers returns False, the row cannot be left until its
                ' contents pass the check.
                If CheckSaveACRtriggers() = False Then
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub gridVariableGroups_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles gridVariableGroups.CellEnter
        Try
            If gStartup = True Then
                If e.ColumnIndex = 0 Then
                    ' Saves the group name upper-cased so RowValidated can compare it to the
                    ' upper-cased new name; a new row with no value throws here and keeps the
                    ' previous rowGroupSave.
                    rowGroupSave = gridVariableGroups.Rows(e.RowIndex).Cells("colGroupName").Value.ToString.ToUpper
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub gridVariableGroups_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles gridVariableGroups.CellValueChanged
        If gStartup = True Then
            gDocument.SharedChanged()
        End If
    End Sub

    Private Sub gridVariableGroups_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles gridVariableGroups.DataError
        MessageBox.Show(e.Exception.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

    Private Sub gridVariableGroups_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles gridVariableGroups.RowsAdded
        If gStartup = True Then
            gDocument.SharedChanged()
        End If
    End Sub

    Private Sub gridVariableGroups_UserDeletingRow(sender As Object, e As DataGridViewRowCancelEventArgs) Handles gridVariableGroups.UserDeletingRow
        Try
            If gStartup = True Then
                ' The DEFAULT group is matched case-insensitively through ToUpper and cannot be
                ' deleted.
                If e.Row.Cells(0).Value.ToString.ToUpper = "DEFAULT" Then
                    MessageBox.Show("You can't remove the [DEFAULT] group!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    e.Cancel = True
                Else
                    ' Before the row goes, UpdateVarGroups is called with the deleted name,
                    ' "DEFAULT" and True, and the name is queued in colRemoveGroups;
                    ' UserDeletedRow then processes the queue.
                    UpdateVarGroups(e.Row.Cells("colGroupName").Value.ToString.ToUpper, "DEFAULT", True)
                    colRemoveGroups.Add(e.Row.Cells(0).Value.ToString.ToUpper) ' we need to remove this group
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub gridVariableGroups_UserDeletedRow(sender As Object, e As DataGridViewRowEventArgs) Handles gridVariableGroups.UserDeletedRow
        If gStartup = True Then
            ' Runs after the row is gone, so RemoveVarGroups works on the names queued in
            ' UserDeletingRow.
            RemoveVarGroups()
        End If
    End Sub

    Private Sub gridVariableGroups_RowValidated(sender As Object, e As DataGridViewCellEventArgs) Handles gridVariableGroups.RowValidated
        Try
            If gStartup = True Then
                If Not IsDBNull(gridVariableGroups.Rows(e.RowIndex).Cells("colGroupName").Value) Then
                    ' Passes the name saved on entry and the current upper-cased name; for
                    ' example, editing "Admin" to "sales" gives "ADMIN" and "SALES".
                    UpdateVarGroups(rowGroupSave, gridVariableGroups.Rows(e.RowIndex).Cells("colGroupName").Value.ToString.ToUpper, False)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dvWorkflow_GotFocus(sender As Object, e As System.EventArgs) Handles dvWorkflow.GotFocus
        UpdateEditMenu()
    End Sub

    Private Sub dvWorkflow_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dvWorkflow.KeyDown
        Try
            ' = binds tighter than And, so each test is Control pressed and a specific key.
            If e.Control And e.KeyCode = Keys.A Then
                For Each lNode As DiagramNode In diaWorkflow.Nodes
                    ' Nodes whose HyperLink is "root" are left out of Ctrl+A; every link is
                    ' selected.
                    If lNode.HyperLink <> "root" Then
                        lNode.Selected = True
                    End If
                Next
                For Each lLink As DiagramLink In diaWorkflow.Links
                    lLink.Selected = True
                Next
            ElseIf e.Control And e.KeyCode = Keys.C Then
                ItemsCopy()
            ElseIf e.Control And e.KeyCode = Keys.X Then
                ItemsCut()
            ElseIf e.Control And e.KeyCode = Keys.V Then
                ItemsPaste()
            ElseIf e.Control And e.KeyCode = Keys.Z Then
                diaWorkflow.UndoManager.Undo()
            ElseIf e.Alt And e.KeyCode = Keys.Delete Then
                ' Redo is bound to Alt+Delete.
                diaWorkflow.UndoManager.Redo()
            ElseIf e.KeyCode = Keys.F2 Then
                If Not diaWorkflow.Selection Is Nothing Then
                    If diaWorkflow.Selection.Items.Count = 1 Then
                        ' The rename dialog opens only when exactly one IconNode or
                        ' IconNodeTrigger is selected.
                        If TypeOf diaWorkflow.Selection.Items(0) Is IconNode Or TypeOf diaWorkflow.Selection.Items(0) Is IconNodeTrigger Then
                            ' Using disposes the dialog once ShowDialog returns.
                            Using lfrmRenameCommand As New frmRenameCommand
                                lfrmRenameCommand.lNode = diaWorkflow.Selection.Items(0)
                                lfrmRenameCommand.ShowDialog(Me)
                            End Using
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "dvWorkflow_KeyDown", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub dvWorkflow_LostFocus(sender As Object, e As System.EventArgs) Handles dvWorkflow.LostFocus
        Try
            UpdateEditMenu()
            ' The diagram is saved every time the view loses focus; errors are ignored.
            SaveDiagram()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmdClearRevision_Click(sender As Object, e As EventArgs) Handles cmdClearRevision.Click
        If MessageBox.Show("Are you sure you want to reset the Revision value?", "Reset Revision", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ' Sets the revision text to "0" only after a Yes answer.
            txtRevision.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' The first matching TypeOf branch wins, so the order of these checks decides how a pasted
    ''' node is handled.
    ''' </summary>
    Private Sub diaWorkflow_NodePasted(sender As Object, e As NodeEventArgs) Handles diaWorkflow.NodePasted
        Try
            If TypeOf e.Node Is IconNode Then
                Dim lNode As IconNode = e.Node
                ' Each pasted IconNode takes the next free command index; for example, with
                ' UpperIndex 7, CommandIndex becomes 7 and UpperIndex 8.
                lNode.CommandIndex = gSelectedWorkflow.UpperIndex
                gSelectedWorkflow.UpperIndex += 1
                If gShowIdent = True Then
                    If lNode.Label.Contains(":") Then
                        ' The greedy (.+) keeps everything before the last colon, so "Copy:3"
                        ' becomes "Copy:7" and "A:B:3" becomes "A:B:7"; a label without a colon
                        ' gets ":7" appended.
                        lNode.Label = Regex.Replace(lNode.Label, "(.+):.*$", "$1") & ":" & lNode.CommandIndex.ToString
                    Else
                        lNode.Label += ":" & lNode.CommandIndex.ToString
                    End If
                End If
            ElseIf TypeOf e.Node Is IconNodeTrigger Then
                Dim lNode As IconNodeTrigger = e.Node
                If lNode.Command = "Hotfolder" Then
                    ' Only Hotfolder triggers are re-processed on paste, through
                    ' SetHotfolderProperties with their command data.
                    SetHotfolderProperties(lNode.CommandData)
                End If
            ElseIf TypeOf e.Node Is ShapeNode Then
                ' ShapeNodes draw their identifier from the same UpperIndex counter, stored as
                ' text in HyperLink.
                CType(e.Node, ShapeNode).HyperLink = gSelectedWorkflow.UpperIndex.ToString
                gSelectedWorkflow.UpperIndex += 1
                e.Node.ZBottom(False) ' Z order 1
            ElseIf TypeOf e.Node Is IconNodeRoot Then
                ' A pasted root node is removed so the diagram keeps a single root.
                diaWorkflow.Nodes.Remove(e.Node) ' Only 1 root node!
            End If
            ' Reached for every pasted node, whichever branch ran.
            gDocument.Changed()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "diaWorkflow_NodePasted", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmDiagramColorBlue_Click(sender As Object, e As EventArgs) Handles cmDiagramColorBlue.Click
        Try
            ' Fills the first selected item with boxAlpha transparency and colour 220, 220, 255;
            ' an empty selection throws here and the exception is swallowed.
            diaWorkflow.Selection.Items(0).Brush = diaWorkflow.ScriptHelper.CreateSolidBrush(boxAlpha, 220, 220, 255)
            ' The Tag records which palette entry the item uses, here index 0.
            diaWorkflow.Selection.Items(0).Tag = 0 ' Set first palette color
            UpdateCommentProps(diaWorkflow.Selection.Items(0))

        Catch ex As Exception
        End Try
    End Sub

End Class
