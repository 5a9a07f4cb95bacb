' Handles the main form's workflow diagram and menu events. Double-clicking a diagram node opens
' the setup dialog that matches the node, writes the result back into the node's CommandData,
' restyles the node and marks gDocument as changed. The node's data is then split on MASTER_SEP_5
' into the property grid, with password fields masked unless ShowPasswords is on. Switching daemon
' pages asks the server through server.Task "usedaemon" whether the daemon or pool is free, and
' drops to read-only mode if it is not; the save and open items are then rebuilt from the
' account's rights and the pairing state. The remaining handlers store the daemon description and
' the auto-backup flag, and open the backup, service, print and expression-test windows.
Imports System.ComponentModel
Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.Win32
Imports ComponentFactory.Krypton.Navigator
Imports BetterListView
Imports System.ServiceProcess

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ' master server

    Private Sub diaWorkflow_NodeDoubleClicked(sender As Object, e As MindFusion.Diagramming.NodeEventArgs) Handles diaWorkflow.NodeDoubleClicked
        ' Any exception from a dialog, the node or the grid is shown in a message box captioned
        ' with the handler name. Nothing is rolled back, so node changes made before the failure
        ' stay in place.
        Try

            ' The node's type picks the action. IconNode runs the command editor, IconNodeRoot
            ' opens the workflow properties, IconNodeTrigger opens a trigger dialog chosen by its
            ' Command string, and ShapeNode starts inline text editing. Any other node type does
            ' nothing.
            If TypeOf e.Node Is IconNode Then
                Dim myNode As IconNode = e.Node
                ' check
                Dim modCommand As String = EditCommand(myNode.Command, myNode.CommandData)
                If modCommand <> "" Then
                    ' update
                    myNode.CommandData = gData
                    myNode.TextColor = System.Drawing.ColorTranslator.ToHtml(Color.Black)
                    ' An empty label is drawn black. A label starting with "!" is drawn red, any
                    ' other label black.
                    If myNode.Label.StartsWith("!") Then
                        myNode.TextColor = System.Drawing.ColorTranslator.ToHtml(Color.Red)
                    End If
                    ' Italic text and the exact tooltip "!! Command Not Configured !!" mark an
                    ' unconfigured node. Both are cleared here, and any other tooltip text is
                    ' kept.
                    myNode.Italic = False
                    If myNode.ToolTip = "!! Command Not Configured !!" Then
                        myNode.ToolTip = ""
                    End If

                    ' Records this node as the form's current selection before the grid is filled
                    ' from its data.
                    selectedNode = myNode

                    ' if input command
                    If myNode.CommandData <> "" Then

                        Dim data() As String
                        ' A limit of -1 keeps every field, empty ones included, so field positions
                        ' stay fixed. For example, "a", SEP, SEP, "b" yields three elements with
                        ' an empty middle one. CompareMethod.Text matches the separator without
                        ' regard to case.
                        data = Split(myNode.CommandData, MASTER_SEP_5, -1, CompareMethod.Text)

                        ' hide passwords
                        For i As Integer = 0 To data.Length - 1
                            ' Only this display copy is masked, and CommandData keeps the real
                            ' value. Any field containing "_$PW$_" anywhere becomes "{password}".
                            ' When ShowPasswords is True the loop changes nothing.
                            If gConfiguration.ShowPasswords = False Then
                                If data(i).Contains("_$PW$_") Then
                                    data(i) = "{password}"
                                End If
                            End If
                        Next

                        ' The grid shows selectedProps, so the new Settings appear only after the
                        ' Refresh below. If the grid has no selected item, setting Expanded raises
                        ' an error that lands in the Catch at the end.
                        selectedProps.Settings = data

                        PropertyGridCommand.Refresh()
                        PropertyGridCommand.Visible = True
                        PropertyGridCommand.SelectedGridItem.Expanded = True

                    End If

                    ' Marks the document as modified. This is reached only when the editor
                    ' returned a non-empty result.
                    gDocument.Changed()

                End If
            ElseIf TypeOf e.Node Is IconNodeRoot Then
                ' If the properties dialog returns OK, the workflow content is rebuilt. Exit Sub
                ' inside Using still disposes the dialog.
                Using f As New frmProperties
                    If f.ShowDialog(Me) = DialogResult.OK Then
                        UpdateWorkflowContent()
                    End If
                    Exit Sub
                End Using
            ElseIf TypeOf e.Node Is IconNodeTrigger Then
                Dim myNode As IconNodeTrigger = e.Node
                ' Each named trigger command opens its own dialog. Cancel leaves the node
                ' untouched, while OK copies setupData back, turns the text green, drops italic
                ' and the tooltip, and marks the document changed.
                If myNode.Command = "Hotfolder" Then
                    Using f As New frmTriggerHotfolder
                        If f.ShowDialog(Me) = DialogResult.OK Then
                            myNode.CommandData = f.setupData
                            myNode.TextColor = System.Drawing.ColorTranslator.ToHtml(Color.Green)
                            myNode.ToolTip = ""
                            myNode.Italic = False
                            gDocument.Changed()
                        End If
                    End Using
                ElseIf myNode.Command = "EventLog" Then
                    ' From here on each dialog is seeded with the node's current CommandData, so
                    ' editing starts from the stored settings.
                    Using f As New frmTriggerEventLog
                        f.setupData = myNode.CommandData
                        If f.ShowDialog(Me) = DialogResult.OK Then
                            myNode.CommandData = f.setupData
                            myNode.TextColor = System.Drawing.ColorTranslator.ToHtml(Color.Green)
                            myNode.ToolTip = ""
                            myNode.Italic = False
                            gDocument.Changed()
                        End If
                    End Using
                ElseIf myNode.Command = "Syslog" Then
                    Using f As New frmTriggerSyslog
                        f.setupData = myNode.CommandData
                        If f.ShowDialog(Me) = DialogResult.OK Then
                            myNode.CommandData = f.setupData
                            myNode.TextColor = System.Drawing.ColorTranslator.ToHtml(Color.Green)
                            myNode.ToolTip = ""
                            myNode.Italic = False
                            gDocument.Changed()
                        End If
                    End Using
                ElseIf myNode.Command = "S3 Hotfolder" Then
                    Using f As New frmTriggerS3
                        f.setupData = myNode.CommandData
                        If f.ShowDialog(Me) = DialogResult.OK Then
                            myNode.CommandData = f.setupData
                            myNode.TextColor = System.Drawing.ColorTranslator.ToHtml(Color.Green)
                            myNode.ToolTip = ""
                            myNode.Italic = False
                            gDocument.Changed()
                        End If
                    End Using
                ElseIf myNode.Command = "Process" Then
                    Using f As New frmTriggerProcess
                        f.setupData = myNode.CommandData
                        If f.ShowDialog(Me) = DialogResult.OK Then
                            myNode.CommandData = f.setupData
                            myNode.TextColor = System.Drawing.ColorTranslator.ToHtml(Color.Green)
                            myNode.ToolTip = ""
                            myNode.Italic = False
                            gDocument.Changed()
                        End If
                    End Using
                ElseIf myNode.Command = "OnCondition" Then
                    Using f As New frmTriggerOnCondition
                        f.setupData = myNode.CommandData
                        If f.ShowDialog(Me) = DialogResult.OK Then
                            myNode.CommandData = f.setupData
                            myNode.TextColor = System.Drawing.ColorTranslator.ToHtml(Color.Green)
                            myNode.ToolTip = ""
                            myNode.Italic = False
                            gDocument.Changed()
                        End If
                    End Using
                ElseIf myNode.Command = "Workflow" Then
                    Using f As New frmTriggerWorkflow
                        f.setupData = myNode.CommandData
                        If f.ShowDialog(Me) = DialogResult.OK Then
                            myNode.CommandData = f.setupData
                            myNode.TextColor = System.Drawing.ColorTranslator.ToHtml(Color.Green)
                            myNode.ToolTip = ""
                            myNode.Italic = False
                            gDocument.Changed()
                        End If
                    End Using
                ElseIf myNode.Command = "JobTicket" Then
                    Using f As New frmTriggerJobTicket
                        f.setupData = myNode.CommandData
                        If f.ShowDialog(Me) = DialogResult.OK Then
                            myNode.CommandData = f.setupData
                            myNode.TextColor = System.Drawing.ColorTranslator.ToHtml(Color.Green)
                            myNode.ToolTip = ""
                            myNode.Italic = False
                            gDocument.Changed()
                        End If
                    End Using
                Else
                    ' Any command not named above goes through SetupTrigger. An empty result
                    ' counts as cancel; otherwise the returned string itself becomes the node's
                    ' data.
                    Dim modCommand As String = SetupTrigger(myNode.Command, myNode.CommandData)
                    If modCommand <> "" Then
                        myNode.CommandData = modCommand
                        myNode.TextColor = System.Drawing.ColorTranslator.ToHtml(Color.Green)
                        myNode.ToolTip = ""
                        myNode.Italic = False
                        gDocument.Changed()
                    End If
                End If

                ' isChanged is the flag for the whole document, so it is also True when an earlier
                ' edit changed the document and this dialog was cancelled. In that case the grid
                ' simply shows the node's unchanged data again.
                If gDocument.isChanged Then

                    Dim data() As String
                    data = Split(myNode.CommandData, MASTER_SEP_5, -1, CompareMethod.Text)

                    ' hide passwords | restore display
                    For i As Integer = 0 To data.Length - 1
                        If gConfiguration.ShowPasswords = False Then
                            If data(i).Contains("_$PW$_") Then
                                data(i) = "{password}"
                            End If
                        End If
                    Next

                    ' Trigger settings go to selectedTrigger, not selectedProps, and selectedNode
                    ' is not updated in this branch.
                    selectedTrigger.Settings = data

                    PropertyGridCommand.Refresh()
                    PropertyGridCommand.Visible = True
                    PropertyGridCommand.SelectedGridItem.Expanded = True

                End If
            ElseIf TypeOf e.Node Is ShapeNode Then
                Dim myNode As ShapeNode = e.Node
                ' EndEdit(True) closes any in-place edit still open, so only one text edit runs at
                ' a time. BeginEdit then opens this shape's text, and both controls are repainted.
                dvWorkflow.EndEdit(True)
                dvWorkflow.BeginEdit(myNode)
                diaWorkflow.Invalidate()
                dvWorkflow.Invalidate()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "diaWorkflow_NodeDoubleClicked", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ' main workflows
    Private Sub mnuWorkflowsNew_Click(sender As Object, e As EventArgs) Handles mnuWorkflowsNew.Click
        Try
            ' Item and group selection in myView are cleared before WorkflowNew runs. Any error in
            ' these three calls is swallowed without a message.
            myView.SelectedItems.Clear()
            myView.UnselectGroup()
            WorkflowNew("")
        Catch ex As Exception

        End Try
    End Sub
    Private Sub mnuWorkflowsDelete_Click(sender As Object, e As EventArgs) Handles mnuWorkflowsDelete.Click
        WorkflowDelete(False)
    End Sub
    Private Sub mnuWorkflowsRename_Click(sender As Object, e As EventArgs) Handles mnuWorkflowsRename.Click
        WorkflowRename("")
    End Sub

    Private Sub tsMainServices_Click(sender As Object, e As EventArgs) Handles tsMainServices.Click
        ' Uses the Visual Basic default instance of frmManageServices, so repeated clicks bring up
        ' the same window. It is restored if minimized and then brought to the front.
        Try
            frmManageServices.Show()
            If frmManageServices.WindowState = FormWindowState.Minimized Then
                frmManageServices.WindowState = FormWindowState.Normal
            End If
            frmManageServices.BringToFront()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub mnuOptionsManageServices_Click(sender As Object, e As EventArgs) Handles mnuOptionsManageServices.Click
        Try
            ' Same steps as the toolbar Services button, so both entry points show one shared
            ' window.
            frmManageServices.Show()
            If frmManageServices.WindowState = FormWindowState.Minimized Then
                frmManageServices.WindowState = FormWindowState.Normal
            End If
            frmManageServices.BringToFront()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub mnuFileOpen_Click(sender As Object, e As EventArgs) Handles mnuFileOpen.Click
        ' Opening a file goes through the daemon page switch, with index 0 and an empty string.
        SelectDaemonPage(0, "")
    End Sub

    Private Sub navDaemons_SelectedPageChanged(sender As Object, e As EventArgs) Handles navDaemons.SelectedPageChanged
        ' xPool holds the server's reply to "usedaemon": "[OK]", "[LOCKED]", or any other text,
        ' which is shown as the name of the current holder.
        Dim xPool As String

        Try

            ' During gStartup the list view is emptied in one BeginUpdate/EndUpdate batch, so
            ' items of the previous page do not stay visible while the selected page loads.
            If gStartup = True Then

                Me.myView.BeginUpdate()
                Me.myView.Items.Clear()
                Me.myView.Groups.Clear()
                Me.myView.EndUpdate()

                SelectDaemonPage(navDaemons.SelectedIndex, "")

            End If

            ' check if daemon is 'used' and enforce read-only mode
            tsMainRW.Text = "RW"
            ' The label is reset to "RW" first, so each page change starts writable. Page 0 skips
            ' the lock check, and so do remote-less sessions and accounts that can neither save
            ' nor administer.
            If navDaemons.SelectedIndex > 0 Then
                If gRemoteConnected Then
                    If gActivePool IsNot Nothing Then
                        If gActiveAccount IsNot Nothing AndAlso (gActiveAccount.SaveConfiguration = True Or gActiveAccount.Administrator = True) Then
                            ' With an active pool the lock is requested by the pool's varName,
                            ' otherwise by dInstance. A reply equal to this account's own username
                            ' is treated the same as "[OK]".
                            xPool = server.Task(serverSessionID, "usedaemon", {gActivePool.varName})
                            If gActiveAccount.Username = xPool Then
                                xPool = "[OK]"
                            End If
                            ' On any reply other than "[OK]" the splash is hidden before the
                            ' warning, the label becomes "RO" and the save items are disabled.
                            ' Exit Sub then hands over to Finally.
                            If xPool <> "[OK]" Then
                                If xPool = "[LOCKED]" Then
                                    frmSplash.Hide()
                                    MessageBox.Show("Pool is already in use by another user!" & vbCrLf & vbCrLf & "Switching to read-only mode!", "Pool In Use", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                    tsMainRW.Text = "RO"
                                    mnuFileSave.Enabled = False
                                    mnuFileSaveAs.Enabled = False
                                    mnuFileSaveShared.Enabled = False
                                    tsMainSave.Enabled = False
                                Else
                                    frmSplash.Hide()
                                    MessageBox.Show("Pool is already in use by [" & xPool & "]!" & vbCrLf & vbCrLf & "Switching to read-only mode!", "Pool In Use", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                    tsMainRW.Text = "RO"
                                    mnuFileSave.Enabled = False
                                    mnuFileSaveAs.Enabled = False
                                    mnuFileSaveShared.Enabled = False
                                    tsMainSave.Enabled = False
                                End If
                                Exit Sub
                            End If
                        End If
                    Else
                        If gActiveAccount IsNot Nothing AndAlso (gActiveAccount.SaveConfiguration = True Or gActiveAccount.Administrator = True) Then
                            ' Same lock check as the pool branch, but keyed by the daemon instance
                            ' in dInstance.
                            xPool = server.Task(serverSessionID, "usedaemon", {dInstance})
                            If gActiveAccount.Username = xPool Then
                                xPool = "[OK]"
                            End If
                            If xPool <> "[OK]" Then
                                If xPool = "[LOCKED]" Then
                                    frmSplash.Hide()
                                    MessageBox.Show("Daemon is already in use by another user!" & vbCrLf & vbCrLf & "Switching to read-only mode!", "Daemon In Use", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                    tsMainRW.Text = "RO"
                                    mnuFileSave.Enabled = False
                                    tsMainSave.Enabled = False
                                    mnuFileSaveAs.Enabled = False
                                    mnuFileSaveShared.Enabled = False
                                Else
                                    frmSplash.Hide()
                                    MessageBox.Show("Daemon is already in use by [" & xPool & "]!" & vbCrLf & vbCrLf & "Switching to read-only mode!", "Daemon In Use", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                    tsMainRW.Text = "RO"
                                    mnuFileSave.Enabled = False
                                    tsMainSave.Enabled = False
                                    mnuFileSaveAs.Enabled = False
                                    mnuFileSaveShared.Enabled = False
                                End If
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            ' An error here still leaves the menus rebuilt by the Finally block.
            MessageBox.Show(ex.Message, "navDaemons_SelectedPageChanged", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' Finally also runs after the Exit Sub calls in the Try block. It first turns every
            ' save and open item back on, then sets them again from the account's rights. The
            ' save items of every account also follow the RW/RO label, so the RO state set above
            ' survives.
            mnuFileSave2Daemon.Enabled = True
            mnuFileSave.Enabled = True
            mnuFileSaveAs.Enabled = True
            tsMainSave.Enabled = True
            mnuFileOpen.Enabled = True
            mnuFileOpenRecent.Enabled = True
            ' With no account, the save, shared-save and copy/move items are enabled whatever
            ' tsMainRW shows.
            If gActiveAccount Is Nothing Then
                mnuFileSave.Enabled = True
                tsMainSave.Enabled = True
                mnuFileSaveAs.Enabled = True
                mnuFileSaveShared.Enabled = True
                cmWorkflowsCopyTo.Enabled = True
                cmWorkflowsMoveTo.Enabled = True
            Else
                ' "ADMIN" is matched without regard to case by upper-casing the username. Either
                ' that name or the Administrator flag keeps copy and move enabled.
                If gActiveAccount.Username.ToUpper = "ADMIN" Or gActiveAccount.Administrator = True Then
                    mnuFileSave.Enabled = (tsMainRW.Text = "RW")
                    tsMainSave.Enabled = (tsMainRW.Text = "RW")
                    mnuFileSaveAs.Enabled = (tsMainRW.Text = "RW")
                    mnuFileSaveShared.Enabled = (tsMainRW.Text = "RW")
                    cmWorkflowsCopyTo.Enabled = True
                    cmWorkflowsMoveTo.Enabled = True
                Else
                    ' For non-admin accounts the save items follow SaveConfiguration and the
                    ' RW/RO label. "R" then marks an account that may not save at all.
                    mnuFileSave.Enabled = gActiveAccount.SaveConfiguration And (tsMainRW.Text = "RW")
                    tsMainSave.Enabled = gActiveAccount.SaveConfiguration And (tsMainRW.Text = "RW")
                    mnuFileSaveAs.Enabled = gActiveAccount.SaveConfiguration And (tsMainRW.Text = "RW")
                    mnuFileSaveShared.Enabled = gActiveAccount.SaveConfiguration And (tsMainRW.Text = "RW")
                    ' Copy and move follow CreateWorkflows alone, without regard to the RW/RO
                    ' state.
                    cmWorkflowsCopyTo.Enabled = gActiveAccount.CreateWorkflows
                    cmWorkflowsMoveTo.Enabled = gActiveAccount.CreateWorkflows
                    If gActiveAccount.SaveConfiguration = False Then
                        tsMainRW.Text = "R"
                    End If
                End If
            End If

            ' member
            If gConfiguration.Pairing = True And gConfiguration.PairingType = "MEMBER" Then
                ' A paired member then loses copy, move, save-to-daemon, save, save-as and both
                ' open items. This runs last, so it overrides every setting above.
                If CheckIfPaired("") = True Then
                    cmWorkflowsCopyTo.Enabled = False
                    cmWorkflowsMoveTo.Enabled = False
                    mnuFileSave2Daemon.Enabled = False
                    mnuFileSave.Enabled = False
                    mnuFileSaveAs.Enabled = False
                    tsMainSave.Enabled = False
                    mnuFileOpen.Enabled = False
                    mnuFileOpenRecent.Enabled = False
                End If
            End If

        End Try
    End Sub

    Private Sub txtDaemonDescription_LostFocus(sender As Object, e As EventArgs) Handles txtDaemonDescription.LostFocus
        ' Acts only during gStartup and only when the document is marked changed; every error is
        ' swallowed without a message.
        Try
            If gStartup = True Then
                If gDocument.isChanged() = True Then

                    gConfiguration.Title = txtDaemonDescription.Text

                    ' A numeric instance other than "0" updates a single daemon. Otherwise every
                    ' daemon of the active pool is updated, and with no active pool only the Title
                    ' changes.
                    If IsNumeric(dInstance) And dInstance <> "0" Then
                        If gRemoteConnected = True And lRemoteServer <> "localhost" Then
                            ' Remote writes need a live connection. If RemoteAlive fails,
                            ' RemoteDie is called and this instance's description is not written.
                            If RemoteAlive() Then
                                server.Task(serverSessionID, "setservicedescription", {gInfo.ServiceName & dInstance, txtDaemonDescription.Text})
                            Else
                                RemoteDie()
                            End If
                        Else
                            ' Locally the description is written into the Windows service key
                            ' named gInfo.ServiceName plus the instance number. Writing under
                            ' HKEY_LOCAL_MACHINE needs administrative rights, and any failure ends
                            ' in the silent Catch.
                            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Services\" & gInfo.ServiceName & dInstance, "Description", txtDaemonDescription.Text)
                        End If

                        For Each myPage As KryptonPage In navDaemons.Pages
                            ' Pages and status labels are found by "#" plus the instance padded to
                            ' two digits, e.g. "5" gives "#05" and "12" stays "#12". Page text
                            ' only has to contain the tag, while status label text must equal it,
                            ' and only the first match is updated.
                            If myPage.Text.Contains("#" & dInstance.PadLeft(2, "0")) Then
                                myPage.ToolTipBody = txtDaemonDescription.Text
                                Exit For
                            End If
                        Next

                        For Each myItem As ToolStripStatusLabel In statusDaemons.Items
                            If myItem.Text = "#" & dInstance.PadLeft(2, "0") Then
                                myItem.ToolTipText = txtDaemonDescription.Text
                                Exit For
                            End If
                        Next

                    Else
                        If gActivePool IsNot Nothing Then
                            ' varDaemons is a colon-separated instance list. Empty parts, as in
                            ' ":3:5:", are skipped, so only "3" and "5" are updated.
                            Dim xData() As String = gActivePool.varDaemons.Split(":")
                            For Each xInstance As String In xData
                                If xInstance <> "" Then

                                    If gRemoteConnected = True And lRemoteServer <> "localhost" Then
                                        If RemoteAlive() Then
                                            server.Task(serverSessionID, "setservicedescription", {gInfo.ServiceName & xInstance, txtDaemonDescription.Text})
                                        Else
                                            RemoteDie()
                                        End If
                                    Else
                                        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Services\" & gInfo.ServiceName & xInstance, "Description", txtDaemonDescription.Text)
                                    End If

                                    For Each myPage As KryptonPage In navDaemons.Pages
                                        If myPage.Text.Contains("#" & xInstance.PadLeft(2, "0")) Then
                                            myPage.ToolTipBody = txtDaemonDescription.Text
                                            Exit For
                                        End If
                                    Next

                                    For Each myItem As ToolStripStatusLabel In statusDaemons.Items
                                        If myItem.Text = "#" & xInstance.PadLeft(2, "0") Then
                                            myItem.ToolTipText = txtDaemonDescription.Text
                                            Exit For
                                        End If
                                    Next

                                End If
                            Next
                        End If
                    End If

                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub chkAutoBackup_CheckedChanged(sender As Object, e As EventArgs) Handles chkAutoBackup.CheckedChanged
        Try
            ' CheckedChanged also fires when the box is set from code, so loading a value also
            ' calls gDocument.SharedChanged.
            gAutoBackup = chkAutoBackup.Checked
            gDocument.SharedChanged()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub mnuFileMakeBackup_Click(sender As Object, e As EventArgs) Handles mnuFileMakeBackup.Click
        Try
            ' Both backup windows are refused while the configured BackupDirectory is missing. The
            ' dialog is modal and disposed by Using.
            If DirectoryExists(gConfiguration.BackupDirectory) = False Then
                MessageBox.Show("Backup directory does not exist!", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                Using f As New frmMakeBackup
                    f.ShowDialog(Me)
                End Using
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub mnuFileManageBackups_Click(sender As Object, e As EventArgs) Handles mnuFileManageBackups.Click
        Try
            If DirectoryExists(gConfiguration.BackupDirectory) = False Then
                MessageBox.Show("Backup directory does not exist!", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                Using f As New frmManageBackups
                    f.ShowDialog(Me)
                End Using
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tsWorkflowPrint_Click(sender As Object, e As EventArgs) Handles tsWorkflowPrint.Click
        PrintDiagram()
    End Sub

    Private Sub picLogDirectory_MouseDown(sender As Object, e As MouseEventArgs) Handles picLogDirectory.MouseDown
        Try
            ' Focus moves to txtLogDirectory before the context menu opens at the click point,
            ' which is given relative to the clicked picture box.
            txtLogDirectory.Focus()
            ManagerContextPopupMenu(Me).Show(sender, e.Location)
        Catch ex As Exception

        End Try
    End Sub

    ' options
    Private Sub mnuOptionsTestExpressions_Click(sender As Object, e As EventArgs) Handles mnuOptionsTestExpressions.Click
        Try
            ' Opens the expression test dialog modally and disposes it on close; errors are
            ' swallowed without a message.
            Using f As New frmTestRE
                f.ShowDialog(Me)
            End Using
        Catch ex As Exception

        End Try
    End Sub

End Class
