' Drives the pool diagram's right-click menu, the File menu's "save to daemon" entries, workflow
' group assignment and the daemon page navigator. A right click on a diagram node sets up
' cmDiagramPool for that node's Command ("pool" or "daemon"); daemon nodes call UpdateCMdaemons,
' which lists daemon numbers not yet held by a node, and picking one runs AssignPoolDaemon to bind
' the node to that number. UpdateSave2Daemons fills the File menu with pool names and free daemon
' numbers; each entry runs Save2Daemon, which locks the target on a remote server, points gInifile
' at its ini file, saves and unlocks. Diagram edits report to gDocument.SharedChanged, while
' workflow group moves report to gDocument.Changed.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports System.IO
Imports ComponentOwl.BetterListView
Imports System.Environment
Imports System.Collections.Generic
Imports MindFusion.Common
Imports MindFusion.Diagramming
Imports MindFusion.Diagramming.Layout
Imports wcfRemoteControl
Imports System.ServiceModel
Imports System.ServiceModel.Description
Imports System.Drawing.Imaging

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Acts only on right clicks. Each selection is cleared and the clicked node becomes the only
    ''' selected item, because the menu handlers below all read Selection.Items(0). Any exception,
    ''' including a node that is not an IconNode, is swallowed without a message.
    ''' </summary>
    Private Sub diaPool_NodeClicked(ByVal sender As Object, e As MindFusion.Diagramming.NodeEventArgs) Handles diaPool.NodeClicked
        Try
            If e.MouseButton = Windows.Forms.MouseButtons.Right Then
                Me.cmDiagramPool.Enabled = True
                'clear selection
                Me.diaPool.Selection.Clear()
                'get the node
                Dim lNode As IconNode = e.Node
                'set as selected
                lNode.Selected = True
                'work on command
                Select Case lNode.Command
                    Case "pool"
                        Me.cmPoolRename.Visible = True
                        Me.cmPoolRenameSep.Visible = True
                        Me.cmPoolAssign.Visible = False
                        Me.cmPoolAssignSep.Visible = True
                        Me.cmPoolArrange.Visible = True
                        Me.cmPoolClear.Visible = True
                        ' For pool nodes CommandData holds the clear flag and Param1 the autostart
                        ' flag, as "1" or "0" strings; CBool("1") gives True. Changing Checked
                        ' here raises cmPoolClear_CheckedChanged, which writes the same value back
                        ' to the now selected node and resets its icon.
                        Me.cmPoolClear.Checked = CBool(lNode.CommandData)
                        Me.cmPoolAutoStart.Visible = True
                        Me.cmPoolAutoStart.Checked = CBool(lNode.Param1)
                        Me.cmPoolAutoStartSep.Visible = True
                    Case "daemon"
                        ' UpdateCMdaemons runs first because it decides cmPoolAssign.Visible
                        ' itself; it also empties the File save menu, which stays empty until
                        ' UpdateSave2Daemons runs again.
                        Me.UpdateCMdaemons()
                        Me.cmPoolRename.Visible = False
                        Me.cmPoolRenameSep.Visible = False
                        Me.cmPoolAssignSep.Visible = False
                        Me.cmPoolArrange.Visible = False
                        Me.cmPoolClear.Visible = False
                        Me.cmPoolAutoStart.Visible = False
                        Me.cmPoolAutoStartSep.Visible = False
                End Select
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the File save menu: first one entry per pool, then one "Daemon #nn" entry per
    ''' daemon number not claimed by any pool. The daemon count comes from gInfo, or from the server
    ''' when connected to a host other than localhost.
    ''' </summary>
    Friend Sub UpdateSave2Daemons()
        Try
            Me.mnuFileSave2Daemon.DropDownItems.Clear()
            Dim numDaemons As Integer = gInfo.NumDaemons
            If gRemoteConnected And lRemoteServer <> "localhost" Then
                numDaemons = Me.serverNumDaemons
            End If
            ' The leading ":" lets every number be tested as ":n:". Example: pools with varDaemons
            ' "3:4:" and "7:" give ":3:4:7:", so daemons 3, 4 and 7 get no entry of their own.
            Dim configured As String = ":"
            For Each pool As clsPool In gPools

                Dim vAdd As Boolean = True
                If Not gActiveAccount Is Nothing Then
                    ' AuthorizedDaemons is prefixed with ":" so its first entry can match too;
                    ' "Pool1:5:" becomes ":Pool1:5:", which contains ":Pool1:". An ADMIN user name
                    ' (any case) sees every entry, and with no active account nothing is filtered.
                    If Not (":" & gActiveAccount.AuthorizedDaemons).Contains(":" & pool.varName & ":") Then vAdd = False
                    If gActiveAccount.Username.ToUpper = "ADMIN" Then vAdd = True
                End If
                If vAdd Then
                    Dim tsi As New ToolStripMenuItem(pool.varName)
                    AddHandler tsi.Click, AddressOf Save2Daemon
                    Me.mnuFileSave2Daemon.DropDownItems.Add(tsi)
                End If
                ' Daemons are collected even for pools the user may not see, so those daemons
                ' still get no separate entry.
                configured &= pool.varDaemons
            Next
            For n As Integer = 1 To numDaemons
                If Not configured.Contains(":" & n.ToString & ":") Then
                    Dim vAdd As Boolean = True
                    If Not gActiveAccount Is Nothing Then
                        If Not (":" & gActiveAccount.AuthorizedDaemons).Contains(":" & n.ToString & ":") Then vAdd = False
                        If gActiveAccount.Username.ToUpper = "ADMIN" Then vAdd = True
                    End If
                    If vAdd Then
                        ' Numbers are padded to two digits ("Daemon #05") because Save2Daemon and
                        ' AssignPoolDaemon read the number back with the pattern "Daemon #(..)".
                        Dim tsi As New ToolStripMenuItem("Daemon #" & n.ToString.PadLeft(2, "0"))
                        AddHandler tsi.Click, AddressOf Save2Daemon
                        Me.mnuFileSave2Daemon.DropDownItems.Add(tsi)
                    End If
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "UpdateSave2Daemons", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Lists in cmPoolAssign each daemon number from 1 to the daemon count that no "daemon" node in
    ''' the diagram holds as CommandIndex. Example: with 3 daemons and nodes holding 1 and 3, only
    ''' "Daemon #02" is offered; with none free the assign entry is hidden.
    ''' </summary>
    Private Sub UpdateCMdaemons()
        Try
            Me.cmPoolAssign.DropDownItems.Clear()
            Me.mnuFileSave2Daemon.DropDownItems.Clear()
            Dim numDaemons As Integer = gInfo.NumDaemons
            If gRemoteConnected And Me.lRemoteServer <> "localhost" Then
                numDaemons = Me.serverNumDaemons
            End If
            Dim vDaemonsOK As Boolean = False
            For d As Integer = 1 To numDaemons
                Dim vDaemonAssigned = False
                For Each dDef As MindFusion.Diagramming.DiagramNode In Me.diaPool.Nodes
                    ' Every diagram node is treated as an IconNode; a node of another type throws
                    ' and the error is shown in a message box.
                    Dim lNode As IconNode = dDef
                    If lNode.CommandIndex = d And lNode.Command = "daemon" Then
                        vDaemonAssigned = True
                        Exit For
                    End If
                Next
                If vDaemonAssigned = False Then
                    ' add daemon to list
                    Dim tsi As New ToolStripMenuItem("Daemon #" & d.ToString.PadLeft(2, "0"))
                    AddHandler tsi.Click, AddressOf AssignPoolDaemon
                    Me.cmPoolAssign.DropDownItems.Add(tsi)
                    vDaemonsOK = True
                End If
            Next
            Me.cmPoolAssign.Visible = vDaemonsOK
        Catch ex As Exception
            MessageBox.Show(ex.Message, "UpdateCMdaemons", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Binds the selected daemon node to the number picked from the menu. The red label and the new
    ''' CommandIndex make UpdateCMdaemons leave that number out next time.
    ''' </summary>
    Private Sub AssignPoolDaemon(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            'daemons in the list are called "Daemon #"
            Dim daemonNr As Integer = Int32.Parse(Regex.Replace(CType(sender, ToolStripMenuItem).Text, "Daemon #(..)", "$1"))
            'take the selected node
            Dim lNode As IconNode = Me.diaPool.Selection.Items(0)
            ' CommandData on a daemon node is extra text; when present the label becomes "(Daemon
            ' #02)", a line break, then that text.
            If lNode.CommandData = "" Then
                lNode.Label = "Daemon #" & daemonNr.ToString.PadLeft(2, "0")
            Else
                lNode.Label = "(Daemon #" & daemonNr.ToString.PadLeft(2, "0") & ")" & vbCrLf & lNode.CommandData
            End If
            lNode.TextColor = ColorTranslator.ToHtml(Color.Red)
            lNode.CommandIndex = daemonNr
            lNode.Italic = False
            gDocument.SharedChanged()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "AssignPoolDaemon", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' After confirmation, the menu text decides the target: text with "#" is a daemon number,
    ''' anything else a pool name. A remote connection to a host other than localhost must answer
    ''' RemoteAlive first, otherwise RemoteDie runs and nothing is saved.
    ''' </summary>
    Private Sub Save2Daemon(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If MessageBox.Show("Are you sure you want to save the current configuration to " & CType(sender, ToolStripMenuItem).Text, "Save To Daemon", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Dim sId As String = CType(sender, ToolStripMenuItem).Text
                Dim lIniFile As String = ""
                If gRemoteConnected And lRemoteServer <> "localhost" Then
                    If Not RemoteAlive() Then
                        RemoteDie()
                        Exit Sub
                    End If
                End If
                If sId.Contains("#") Then
                    'save to daemon
                    sId = Int32.Parse(Regex.Replace(CType(sender, ToolStripMenuItem).Text, "Daemon #(..)", "$1")).ToString
                    If gRemoteConnected Then
                        If Not gActiveAccount Is Nothing Then
                            If (gActiveAccount.SaveConfiguration = True) Or (gActiveAccount.Administrator = True) Then
                                ' The daemon is locked on the server before saving. "[OK]" means
                                ' the lock was taken, "[LOCKED]" means another user holds it, and
                                ' any other reply is shown as the holder's name; every reply but
                                ' "[OK]" aborts the save. Accounts without save or admin rights
                                ' save nothing.
                                Dim sResult As String = server.Task(serverSessionID, "usedaemon", {sId})
                                If sResult <> "[OK]" Then
                                    If sResult = "[LOCKED]" Then
                                        MessageBox.Show("Daemon is in use by another user!", "Daemon In Use", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    Else
                                        MessageBox.Show("Daemon is in use by [" & sResult & "]!", "Daemon In Use", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    End If
                                    Exit Sub
                                End If
                            Else
                                Exit Sub
                            End If
                        End If
                        ' Remote saves go to the folder named by GetConfigRemote(False) under
                        ' StartupDir; local saves go to the Config folder.
                        lIniFile = gInfo.StartupDir & "\" & GetConfigRemote(False) & "\" & gInfo.ServiceName & sId & ".ini"
                    Else
                        lIniFile = gInfo.StartupDir & "\Config\" & gInfo.ServiceName & sId & ".ini"
                    End If
                    gInifile = lIniFile
                Else
                    'save to pool
                    For Each vPool As clsPool In gPools
                        If vPool.varName = sId Then
                            If gRemoteConnected Then
                                If Not gActiveAccount Is Nothing Then
                                    If (gActiveAccount.SaveConfiguration = True) Or (gActiveAccount.Administrator = True) Then
                                        ' Pools are locked by their name rather than a number; the
                                        ' replies are handled as in the daemon branch above.
                                        Dim sResult As String = server.Task(serverSessionID, "usedaemon", {vPool.varName})
                                        If sResult <> "[OK]" Then
                                            If sResult = "[LOCKED]" Then
                                                MessageBox.Show("Pool is in use by another user!", "Pool In Use", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                            Else
                                                MessageBox.Show("Pool is in use by [" & sResult & "]!", "Pool In Use", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                            End If
                                            Exit Sub
                                        End If
                                    Else
                                        Exit Sub
                                    End If
                                End If
                                ' A pool is saved to the file of its first daemon: varDaemons
                                ' "3:4:" splits to "3", giving "<ServiceName>3.ini". If no pool
                                ' name matches sId, lIniFile stays "" and gInifile is set to "".
                                lIniFile = gInfo.StartupDir & "\" & GetConfigRemote(False) & "\" & gInfo.ServiceName & vPool.varDaemons.Split(":")(0) & ".ini"
                            Else
                                lIniFile = gInfo.StartupDir & "\Config\" & gInfo.ServiceName & vPool.varDaemons.Split(":")(0) & ".ini"
                            End If
                            Exit For
                        End If
                    Next
                    gInifile = lIniFile
                End If
                ' MainSave runs only once gInifile names the chosen target; the encryption check
                ' and SelectDaemonPage below read that same path.
                MainSave(False, False, False, True, False)
                'test file
                If isEncrypted(gInifile) Then
                    DecryptFile(gInifile)
                End If

                If gRemoteConnected And lRemoteServer <> "localhost" Then
                    If Not gActiveAccount Is Nothing Then
                        If (gActiveAccount.SaveConfiguration = True) Or (gActiveAccount.Administrator = True) Then
                            ' sId is the number in the daemon branch and the unchanged pool name
                            ' in the pool branch, so the unlock uses the same key as the lock.
                            server.Task(Me.serverSessionID, "unlockdaemon", {sId})
                        End If
                    End If
                End If
                'select as daemon or start page
                SelectDaemonPage(0, gInifile)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Save2Daemon", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the "add to group" menu with one entry per list group except "Shared". A header
    ''' spanning several lines contributes only its first line, which AssignGroup matches with
    ''' StartsWith.
    ''' </summary>
    Friend Sub UpdateCMgroups()
        Try
            Me.cmWorkflowsGroupsAdd.DropDownItems.Clear()
            For Each ls As BetterListViewGroup In Me.myView.Groups
                If ls.Header <> "Shared" Then
                    'list shared only once!
                    Dim tsi As ToolStripMenuItem
                    If ls.Header.Contains(vbCrLf) Then
                        tsi = New ToolStripMenuItem(Split(ls.Header, vbCrLf, -1, CompareMethod.Text)(0))
                    Else
                        tsi = New ToolStripMenuItem(ls.Header)
                    End If
                    AddHandler tsi.Click, AddressOf AssignGroup
                    Me.cmWorkflowsGroupsAdd.DropDownItems.Add(tsi)
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Update Groups", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Moves every selected workflow item into the first group whose header starts with the clicked
    ''' menu text, storing the group index as a string in the workflow's GroupIndex. BeginUpdate is
    ''' called before Try and EndUpdate in Finally, so a failure still restores drawing.
    ''' </summary>
    Private Sub AssignGroup(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.myView.BeginUpdate()
        Try
            For Each grp As BetterListViewGroup In Me.myView.Groups
                If grp.Header.StartsWith(CType(sender, ToolStripMenuItem).Text) Then
                    For Each lItem As BetterListViewItem In Me.myView.SelectedItems
                        SelectWorkflow(lItem.Tag.ToString).GroupIndex = grp.Index.ToString
                        lItem.Group = grp
                        lItem.Selected = True
                        Me.myView.EnsureVisible(lItem)
                    Next
                    grp.IsExpanded = True
                    Exit For
                End If
            Next
            ' Group moves mark the main document changed, not the shared pool diagram.
            gDocument.Changed()
        Catch ex As Exception
        Finally
            Me.myView.EndUpdate()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the rename dialog for the selected node. Pool nodes start from their Label, other
    ''' nodes from CommandData; the dialog gets the node itself and is disposed by Using once it
    ''' closes.
    ''' </summary>
    Private Sub cmPoolRename_Click(ByVal sender As Object, e As System.EventArgs) Handles cmPoolRename.Click
        Try
            'get selected node
            Dim lNode As IconNode = Me.diaPool.Selection.Items(0)
            Using f As New frmRenameCommand
                'set command data
                f.nType = lNode.Command
                f.lNode = Me.diaPool.Selection.Items(0)
                If lNode.Command = "pool" Then
                    'pool = Label
                    f.txtLabel.Text = lNode.Label
                Else
                    If lNode.CommandData = "" Then
                        f.txtLabel.Text = ""
                    Else
                        f.txtLabel.Text = lNode.CommandData
                    End If
                End If
                'show dialog
                f.ShowDialog(Me)
            End Using
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Vetoes links between two pools or two daemons. A pool-to-daemon link is refused when the
    ''' daemon already has an incoming link, and a daemon-to-pool link when the daemon already has
    ''' an outgoing link. Only links between other command types have both ends colored red here;
    ''' accepted pool/daemon links are recorded by diaPool_LinkCreated.
    ''' </summary>
    Private Sub diaPool_LinkCreating(ByVal sender As Object, e As MindFusion.Diagramming.LinkValidationEventArgs) Handles diaPool.LinkCreating
        Try
            Dim oNode As IconNode = e.Origin
            Dim dNode As IconNode = e.Destination
            If oNode.Command = "pool" And dNode.Command = "pool" Then
                e.Cancel = True
            ElseIf oNode.Command = "daemon" And dNode.Command = "daemon" Then
                e.Cancel = True
            ElseIf oNode.Command = "pool" And dNode.Command = "daemon" Then
                If dNode.IncomingLinks.Count > 0 Then e.Cancel = True
            ElseIf oNode.Command = "daemon" And dNode.Command = "pool" Then
                If oNode.OutgoingLinks.Count > 0 Then e.Cancel = True
            Else
                CType(e.Link.Destination, IconNode).TextColor = ColorTranslator.ToHtml(Color.Red)
                CType(e.Link.Origin, IconNode).TextColor = ColorTranslator.ToHtml(Color.Red)
                gDocument.SharedChanged()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Lays out the tree under the selected node radially while that node keeps its position; the
    ''' entry is only shown for pool nodes, so a pool is the root.
    ''' </summary>
    Private Sub cmPoolArrange_Click(ByVal sender As Object, e As System.EventArgs) Handles cmPoolArrange.Click
        Try
            Using l As New TreeLayout()
                l.Root = Me.diaPool.Selection.Items(0)
                l.KeepRootPosition = True
                l.Type = TreeLayoutType.Radial
                l.Direction = TreeLayoutDirections.LeftToRight
                l.LinkStyle = TreeLayoutLinkType.Straight
                l.LevelDistance = 5.0F
                l.Arrange(Me.diaPool)
            End Using
            gDocument.SharedChanged()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Node and link edits in the pool diagram all flag the shared document as changed.
    ''' </summary>
    Private Sub diaPool_NodeModified(ByVal sender As Object, e As MindFusion.Diagramming.NodeEventArgs) Handles diaPool.NodeModified
        gDocument.SharedChanged()
    End Sub

    Private Sub diaPool_NodeDeleted(ByVal sender As Object, e As MindFusion.Diagramming.NodeEventArgs) Handles diaPool.NodeDeleted
        gDocument.SharedChanged()
    End Sub

    Private Sub diaPool_LinkCreated(ByVal sender As Object, e As MindFusion.Diagramming.LinkEventArgs) Handles diaPool.LinkCreated
        gDocument.SharedChanged()
    End Sub

    Private Sub diaPool_LinkDeleted(ByVal sender As Object, e As MindFusion.Diagramming.LinkEventArgs) Handles diaPool.LinkDeleted
        gDocument.SharedChanged()
    End Sub

    ''' <summary>
    ''' Stores the clear flag on the selected pool as "1" or "0". Checked shows the "clear" icon;
    ''' unchecked falls back to "poolautostart" when Param1 is "1", otherwise "pool".
    ''' </summary>
    Private Sub cmPoolClear_CheckedChanged(ByVal sender As Object, e As System.EventArgs) Handles cmPoolClear.CheckedChanged
        Try
            'get selected node
            Dim lNode As IconNode = Me.diaPool.Selection.Items(0)

            If Me.cmPoolClear.Checked Then
                lNode.CommandData = "1"
                lNode.Icon = Me.ilPool.Images("clear")
            Else
                lNode.CommandData = "0"
                If lNode.Param1 = "1" Then
                    lNode.Icon = Me.ilPool.Images("poolautostart")
                Else
                    lNode.Icon = Me.ilPool.Images("pool")
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Once startup is done, leaving a daemon page releases the remote session through
    ''' RemoteRelease.
    ''' </summary>
    Private Sub navDaemons_Deselecting(ByVal sender As System.Object, ByVal e As ComponentFactory.Krypton.Navigator.KryptonPageCancelEventArgs) Handles navDaemons.Deselecting
        If gStartup Then
            RemoteRelease()
        End If
    End Sub

    ''' <summary>
    ''' Before another daemon page opens, unsaved changes must be saved, discarded with
    ''' gDocument.Reset, or the switch cancelled by setting e.Cancel. During startup no prompt
    ''' appears.
    ''' </summary>
    Private Sub navDaemons_Selecting(ByVal sender As System.Object, ByVal e As ComponentFactory.Krypton.Navigator.KryptonPageCancelEventArgs) Handles navDaemons.Selecting
        Try
            If gStartup Then
                If gDocument.isChanged Then
                    Dim dr As DialogResult = MessageBox.Show("There are unsaved changes! Save now?", "Attention", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                    If dr = Windows.Forms.DialogResult.Yes Then
                        'save
                        MainSave(False, False, False, True, False)
                    ElseIf dr = Windows.Forms.DialogResult.Cancel Then
                        e.Cancel = True
                    ElseIf dr = Windows.Forms.DialogResult.No Then
                        'reset changed flag
                        gDocument.Reset()
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Expands every group and every item that has child items inside one BeginUpdate/EndUpdate
    ''' pair, so the list redraws once.
    ''' </summary>
    Private Sub mnuWorkflowsGroupsExpand_Click(sender As Object, e As EventArgs) Handles mnuWorkflowsGroupsExpand.Click
        Try
            Me.myView.BeginUpdate()
            For Each lGroup As BetterListViewGroup In Me.myView.Groups
                lGroup.IsExpanded = True
            Next
            For Each lItem As BetterListViewItem In Me.myView.Items
                If lItem.ChildItems.Count > 0 Then lItem.IsExpanded = True
            Next
            Me.myView.EndUpdate()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Collapses every group and every parent item, with the same single redraw as the expand
    ''' handler.
    ''' </summary>
    Private Sub mnuWorkflowsGroupsClose_Click(sender As Object, e As EventArgs) Handles mnuWorkflowsGroupsClose.Click
        Try
            Me.myView.BeginUpdate()
            For Each lGroup As BetterListViewGroup In Me.myView.Groups
                lGroup.IsExpanded = False
            Next
            For Each lItem As BetterListViewItem In Me.myView.Items
                If lItem.ChildItems.Count > 0 Then lItem.IsExpanded = False
            Next
            Me.myView.EndUpdate()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Enter (character code 13) runs the search, and e.Handled stops the key from being processed
    ''' further. The busy cursor is set for every key press and restored in Finally.
    ''' </summary>
    Private Sub tsWorkflowFind_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tsWorkflowFind.KeyPress
        MainCursorBusy()
        Try
            If Asc(e.KeyChar) = 13 Then
                DoFind(False)
                e.Handled = True
            End If
        Catch ex As Exception
        Finally
            MainCursorDefault()
        End Try
    End Sub

    ''' <summary>
    ''' The search button runs the same DoFind(False) as pressing Enter in the find box.
    ''' </summary>
    Private Sub tsWorkflowDoFind_Click(sender As Object, e As EventArgs) Handles tsWorkflowDoFind.Click
        DoFind(False)
    End Sub

End Class
