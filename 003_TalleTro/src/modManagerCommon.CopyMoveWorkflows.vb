' Copies or moves the workflows selected in the main tree into the configuration file of another
' daemon or pool, which is named by the text of the menu item that raised the event. The target
' file is prepared first: on a remote server the daemon is locked and its configuration
' downloaded, while locally the file path is built directly. Groups already in the target are read
' from a plain-text temp copy. Used variables are collected and name clashes resolved
' interactively. Each workflow is then written with its group mapped to the target's numbering,
' the variables are added, and for a remote target the result is uploaded and the lock released.
Option Explicit On
Imports System.ServiceProcess
Imports System.ServiceProcess.ServiceController
Imports System.IO
Imports System.Text.RegularExpressions
Imports ComponentOwl.BetterListView

Partial Module modManagerCommon

    ' ===================================================================================
    '   SUB    : CopyMoveWorkflows
    '   Purpose: copy or move workflows between pools/daemons
    ' ===================================================================================

    Friend Sub CopyMoveWorkflows(ByVal sender As System.Object, ByVal e As System.EventArgs, bMove As Boolean)

        Dim sPool As String
        Dim sDaemon As String
        Dim sPoolDaemon As Integer
        Dim sPoolExisting As String
        Dim tmpFile As String
        Dim IsPool As Boolean
        Dim myItem As ComponentOwl.BetterListView.BetterListViewItem
        Dim myItemChild As ComponentOwl.BetterListView.BetterListViewItem
        Dim myCmd As CommandType
        Dim myTrg As TriggerType
        ' Holds the pool whose name matches the sender text; for a pool target, its daemon list
        ' supplies the daemon whose configuration file is used.
        Dim myPool As New clsPool
        Dim myWorkflow As clsWorkflow
        Dim myGroupWorkflow As clsWorkflow
        ' Accumulates the variables referenced by the selected workflows, so they can be written
        ' to the target once, after all workflows.
        Dim vars As New Collection
        Dim bExists As Boolean
        Dim bCopy As Boolean
        Dim myGroup As copyGroup
        Dim sGroupName As String
        Dim sGroupOptions As String
        Dim iGroupNewIndex As Integer
        Dim sLine As String
        ' True only while this routine holds a remote "usedaemon" lock; it is cleared after each
        ' explicit unlock so the Finally block does not release the lock a second time.
        Dim bLocked As Boolean = False

        ' Names the current phase; it appears in the caption of the error box, so a failure can be
        ' traced to its phase.
        Dim mode As String = "start"

        ' Scratch file for a plain-text copy of the target configuration; it is deleted in the
        ' Finally block.
        tmpFile = IO.Path.GetTempFileName()

        MainCursorBusy()

        Try

            Dim wfaction = "copy"

            If bMove Then
                wfaction = "move"
            End If

            sPool = ""
            sDaemon = ""
            IsPool = False

            ' A daemon target has text like "Daemon#3": the part after '#' is parsed, giving
            ' sPoolDaemon = 3 and sPool = "3". Any other text is taken as a pool name.
            If System.Text.RegularExpressions.Regex.IsMatch(sender.Text, "^Daemon#") Then
                'SELECT Daemon with index
                sPoolDaemon = Integer.Parse(sender.Text.Split("#"c)(1))
                sPool = sPoolDaemon.ToString
            Else
                'SELECT Pool (no index)
                sPool = sender.Text
                IsPool = True
                ' Only initialized pools are compared, and Exit For leaves myPool pointing at the
                ' matching pool.
                For Each myPool In gPools
                    If myPool.varInitialized Then
                        If myPool.varName = sPool Then Exit For
                    End If
                Next
            End If

            sPoolExisting = ""

            ' A target equal to the instance currently shown is rejected before any file or lock
            ' is touched.
            If sPool = dInstance Then
                MessageBox.Show("You can't " & wfaction & " the workflow to the currently selected Daemon or Pool!", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ' The remote branch applies only when connected to a server other than "localhost";
            ' otherwise the configuration file is used directly from the local Config folder.
            If gRemoteConnected = True And frmMain.lRemoteServer <> "localhost" Then
                ' *****************
                ' It's a REMOTE FILE

                ' ================== CHECK THAT REMOTE DAEMON IS AVAILABLE ====================

                If RemoteAlive() Then

                    If IsPool Then

                        ' Locking and downloading happen only for accounts allowed to save
                        ' configuration or for administrators; the same permission test guards
                        ' every later unlock.
                        If gActiveAccount IsNot Nothing Then
                            If gActiveAccount.SaveConfiguration = True Or gActiveAccount.Administrator Then
                                Dim usedaemonresult As String
                                ' "usedaemon" asks the server for exclusive use of the pool.
                                ' "[OK]" grants the lock, "[LOCKED]" means another user holds it,
                                ' and any other reply is shown as the holder's name.
                                usedaemonresult = frmMain.server.Task(frmMain.serverSessionID, "usedaemon", {myPool.varName})
                                If usedaemonresult = "[OK]" Then
                                    bLocked = True
                                    ' A pool's daemon list is colon-separated and the first entry
                                    ' is used. For example, "4:7" gives daemon "4", whose ini file
                                    ' holds the pool's configuration.
                                    sDaemon = myPool.varDaemons.Split(":"c)(0)
                                    sPoolExisting = gInfo.StartupDir & "\" & GetConfigRemote(False) & "\" & gInfo.ConfigIni & sDaemon & ".ini"
                                ElseIf usedaemonresult = "[LOCKED]" Then
                                    MessageBox.Show("Can't " & wfaction & " the selected workflows!" & vbNewLine & vbNewLine & "Pool is already in use by another user!", "Pool In Use", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    Exit Sub
                                Else
                                    MessageBox.Show("Can't " & wfaction & " the selected workflows!" & vbNewLine & vbNewLine & "Pool is already in use by [" & usedaemonresult & "]!", "Pool In Use", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    Exit Sub
                                End If
                            End If
                        End If

                    Else

                        If gActiveAccount IsNot Nothing Then
                            If gActiveAccount.SaveConfiguration = True Or gActiveAccount.Administrator Then
                                Dim usedaemonresult As String
                                ' For a daemon target, the daemon number itself is the lock key
                                ' and the configuration name.
                                usedaemonresult = frmMain.server.Task(frmMain.serverSessionID, "usedaemon", {sPool})
                                sDaemon = sPool
                                If usedaemonresult = "[OK]" Then
                                    bLocked = True
                                    sPoolExisting = gInfo.StartupDir & "\" & GetConfigRemote(False) & "\" & gInfo.ConfigIni & sDaemon & ".ini"
                                ElseIf usedaemonresult = "[LOCKED]" Then
                                    MessageBox.Show("Can't " & wfaction & " the selected workflows!" & vbNewLine & vbNewLine & "Daemon is already in use by another user!", "Daemon In Use", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    Exit Sub
                                Else
                                    MessageBox.Show("Can't " & wfaction & " the selected workflows!" & vbNewLine & vbNewLine & "Daemon is already in use by [" & usedaemonresult & "]!", "Daemon In Use", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    Exit Sub
                                End If
                            End If
                        End If

                    End If

                    ' The downloaded configuration arrives encrypted with the session's server
                    ' key; it is decrypted and stored at the local path, so every later step can
                    ' treat it like a local file.
                    File.WriteAllText(sPoolExisting, newDecrypt(frmMain.server.Task(frmMain.serverSessionID, "downloadconfiguration", {sDaemon}), frmMain.serverKey), System.Text.Encoding.Default)

                Else
                    RemoteDie()
                End If

            Else
                ' *****************
                ' It's a LOCAL FILE

                If IsPool Then
                    ' Locally, a pool maps to the ini file of its first daemon and a daemon to its
                    ' own ini file, both under the startup directory's Config folder.
                    sPoolExisting = gInfo.StartupDir & "\Config\" & gInfo.ConfigIni & myPool.varDaemons.Split(":"c)(0) & ".ini"
                Else
                    sPoolExisting = gInfo.StartupDir & "\Config\" & gInfo.ConfigIni & sPool.ToString & ".ini"
                End If

            End If

            ' ========== MARK TREE LIST AND INTERACTIONS ==============

            With frmMain

                ' -------- TREE -----------

                .myView.BeginUpdate()
                ' When a whole group is chosen, its items and their children are selected and
                ' expanded, so the later loops over SelectedItems include every member.
                If frmMain.myView.GroupSelected Then

                    frmMain.myView.SelectedItems.Clear()
                    frmMain.myView.Groups(frmMain.myView.SelectedGroupIndex).IsExpanded = True

                    For Each myItem In frmMain.myView.Groups(frmMain.myView.SelectedGroupIndex).Items

                        myItem.Selected = True

                        If myItem.ChildItems.Count > 0 Then
                            myItem.IsExpanded = True
                        End If

                        For Each myItemChild In myItem.ChildItems

                            myItemChild.Selected = True

                        Next
                    Next
                Else
                    ' For individually selected items, subgroups are expanded and their children
                    ' selected, so copying a subgroup carries its contents.
                    For Each myItem In frmMain.myView.SelectedItems
                        If SelectWorkflow(myItem.Tag.ToString).Enabled = enumEnabled.eSubgroup Then
                            myItem.IsExpanded = True
                            For Each myItemChild In myItem.ChildItems
                                myItemChild.Selected = True
                            Next
                        End If
                    Next
                End If
                frmMain.myView.EndUpdate()

            End With

            mode = "groups"
            ' ========== RETRIEVE EXISTING GROUPS ==============

            frmMessage.lbMessage.Text = "Initializing....."
            frmMessage.Show()
            frmMessage.Refresh()

            ' A missing target file is created with a single comment line, so the reads below
            ' always find a file.
            If Not FileExists(sPoolExisting) Then File.AppendAllText(sPoolExisting, ";" & vbNewLine)

            ' Encrypted targets are decrypted into the temp file and plain ones copied as is, so
            ' group parsing and line insertion always work on plain text.
            If isEncrypted(sPoolExisting) Then
                File.WriteAllText(tmpFile, GetDecrypted(sPoolExisting), System.Text.Encoding.Default)
            Else
                _FileCopy(sPoolExisting, tmpFile, True)
            End If

            Dim groupCopies As New Collection

            ' Builds the list of groups already defined in the target; it decides whether a source
            ' group can reuse an existing index or needs a new Group line.
            For Each sLine In File.ReadLines(tmpFile, System.Text.Encoding.Default)
                If sLine.StartsWith("Group=") Then
                    myGroup = New copyGroup
                    ' A Group line holds name, colours, index, a flag and a description, separated
                    ' by MASTER_SEP_7. $1 takes the first field (name) and $2 the third (index).
                    ' For "Group=Alpha", "White::DarkBlue", "3", "1", "desc" this gives name
                    ' "Alpha" and index "3".
                    myGroup.groupName = System.Text.RegularExpressions.Regex.Replace(sLine, "^(?i:group=(.*)" & Regex.Escape(MASTER_SEP_7) & ".*" & Regex.Escape(MASTER_SEP_7) & "(.*)" & Regex.Escape(MASTER_SEP_7) & ".*" & Regex.Escape(MASTER_SEP_7) & ".*)", "$1")
                    myGroup.groupIndex = System.Text.RegularExpressions.Regex.Replace(sLine, "^(?i:group=(.*)" & Regex.Escape(MASTER_SEP_7) & ".*" & Regex.Escape(MASTER_SEP_7) & "(.*)" & Regex.Escape(MASTER_SEP_7) & ".*" & Regex.Escape(MASTER_SEP_7) & ".*)", "$2")
                    groupCopies.Add(myGroup)
                End If
            Next

            ' ========== CHECK IF NOTHING TO COPY ==============
            If frmMain.myView.SelectedItems.Count = 0 Then
                frmMessage.Hide()

                ' With nothing selected, the only possible action is copying a selected group that
                ' has no members, handled below.
                MessageBox.Show("There are no workflows selected!", "Nothing to do", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                ' ========== CHECK IF EMPTY GROUP IS SELECTED =============
                If frmMain.myView.GroupSelected Then

                    Dim sAction = "copy"

                    Dim workflow As clsWorkflow

                    If bMove Then sAction = "move"
                    frmMessage.lbMessage.Text = "Please wait....."
                    frmMessage.Show()
                    frmMessage.Refresh()
                    ' The group header's tag identifies the group's own workflow record, whose
                    ' Name and Description become the new Group line's name and description.
                    workflow = SelectWorkflow(frmMain.myView.Groups(frmMain.myView.SelectedGroupIndex).Tag.ToString)
                    Dim sGrpName = workflow.Name
                    Dim sGrpDescription = workflow.Description

                    ' *** Check if group already exists
                    Dim newgroup As Boolean = True

                    ' The empty group is offered only when no group of the same name exists in the
                    ' target yet.
                    For Each myGroup In groupCopies
                        If myGroup.groupName = sGrpName Then
                            newgroup = False
                            Exit For
                        End If
                    Next

                    If newgroup Then
                        MessageHide(True)
                        If MessageBox.Show("Do you want to " & sAction & " the empty group?", sAction & " group", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            frmMessage.lbMessage.Text = "Please wait....."
                            frmMessage.Show()
                            frmMessage.Refresh()

                            ' The new index is one above the highest existing index. Existing
                            ' indexes 0 and 2 give 3, and no groups at all gives -1 + 1 = 0.
                            Dim MaxGroupIndex As Integer = -1

                            For Each myGroup In groupCopies
                                If Integer.Parse(myGroup.groupIndex) > MaxGroupIndex Then
                                    MaxGroupIndex = Integer.Parse(myGroup.groupIndex)
                                End If
                            Next

                            MaxGroupIndex = MaxGroupIndex + 1

                            ' Without any existing Group line, a new [GROUPS] section holding the
                            ' single Group line is appended to the end of the temp file.
                            If groupCopies.Count = 0 Then
                                'Add Group
                                File.AppendAllText(tmpFile, "[GROUPS]" & vbNewLine, System.Text.Encoding.Default)
                                File.AppendAllText(tmpFile, "Group=" & sGrpName & MASTER_SEP_7 & "White::DarkBlue" & MASTER_SEP_7 & MaxGroupIndex.ToString & MASTER_SEP_7 & "1" & MASTER_SEP_7 & sGrpDescription & vbNewLine, System.Text.Encoding.Default)
                            Else
                                ' Otherwise the temp file is rebuilt line by line, and the new
                                ' Group line is inserted right after the [GROUPS] header, keeping
                                ' it inside that section.
                                Dim afterGroupStanza = File.ReadAllLines(tmpFile, System.Text.Encoding.Default)
                                File.Delete(tmpFile)
                                For Each sLineGroup In afterGroupStanza
                                    File.AppendAllText(tmpFile, sLineGroup & vbNewLine, System.Text.Encoding.Default)
                                    If sLineGroup.StartsWith("[GROUPS]") Then
                                        'Add Group
                                        File.AppendAllText(tmpFile, "Group=" & sGrpName & MASTER_SEP_7 & "White::DarkBlue" & MASTER_SEP_7 & MaxGroupIndex.ToString & MASTER_SEP_7 & "1" & MASTER_SEP_7 & sGrpDescription & vbNewLine, System.Text.Encoding.Default)
                                    End If

                                Next
                            End If

                            ' The edited plain copy replaces the target before it is re-encrypted.
                            _FileCopy(tmpFile, sPoolExisting, True)

                            ' Remote targets are always encrypted; local ones only when access
                            ' control is switched on in the options menu.
                            If gRemoteConnected = True And frmMain.lRemoteServer <> "localhost" Then
                                EncryptFile(sPoolExisting)
                            Else
                                If frmMain.mnuOptionsAccessControl.Checked = True Then
                                    EncryptFile(sPoolExisting)
                                End If
                            End If

                            If gRemoteConnected = True Then

                                If frmMain.lRemoteServer <> "localhost" Then
                                    ' The server gets the decrypted content under the file's name;
                                    ' any reply other than "1" is treated as a failed save and
                                    ' ends the routine.
                                    If frmMain.server.Task(frmMain.serverSessionID, "saveconfiguration", {Path.GetFileName(sPoolExisting), GetDecrypted(sPoolExisting)}) <> "1" Then
                                        MessageHide(True)
                                        MessageBox.Show("Error saving configuration to remote server!", "Remote Control", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                        Exit Sub
                                    End If
                                End If
                                If gActiveAccount IsNot Nothing Then
                                    If gActiveAccount.SaveConfiguration = True Or gActiveAccount.Administrator Then
                                        ' Releases the lock taken at the start and clears bLocked,
                                        ' so the Finally block does not unlock again.
                                        frmMain.server.Task(frmMain.serverSessionID, "unlockdaemon", {sDaemon})
                                        bLocked = False
                                    End If
                                End If

                            End If

                            MessageHide(True)
                            MessageBox.Show("Done!", "Ready", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    End If

                    MessageHide(True)
                End If

                ' Leaves after the empty-group case whether or not anything was written; the
                ' Finally block still runs cleanup and any pending unlock.
                Exit Sub

            Else

                If bMove Then
                    frmMessage.lbMessage.Text = "Moving workflows....."
                Else
                    frmMessage.lbMessage.Text = "Copying workflows....."
                End If

                frmMessage.lbData.Refresh()

                ' The extra step on Maximum leaves room for the progress update in the copy loop,
                ' which briefly goes one step beyond the current item.
                frmMessage.pbMain.Maximum = frmMain.myView.SelectedItems.Count + 1
                frmMessage.pbMain.Value = 0
                frmMessage.pbMain.Visible = True
                frmMessage.Show()
                frmMessage.Refresh()

            End If

            mode = "Variables"
            ' ========== CHECK USED VARIABLES ==============

            frmMessage.lbData.Text = "...retrieving used variables..."
            frmMessage.lbData.Refresh()

            ' Only real workflows (enabled, disabled or standby) are scanned; group and subgroup
            ' entries have no commands or filters to read.
            For Each myItem In frmMain.myView.SelectedItems

                myWorkflow = SelectWorkflow(myItem.Tag.ToString)
                If myWorkflow.Enabled = enumEnabled.eEnabled Or myWorkflow.Enabled = enumEnabled.eDisabled Or myWorkflow.Enabled = enumEnabled.eStandby Then

                    For Each myCmd In myWorkflow.Commands
                        SaveUsedVariables(vars, myCmd.Data)
                    Next

                    ' Triggers can be Nothing, so they are scanned only when present; commands are
                    ' iterated without that test.
                    If Not myWorkflow.Triggers Is Nothing Then
                        For Each myTrg In myWorkflow.Triggers
                            SaveUsedVariables(vars, myTrg.Data)
                        Next
                    End If

                    ' Filters and directories can also reference variables, so they are scanned
                    ' alongside commands and triggers.
                    SaveUsedVariables(vars, myWorkflow.DOSfilter)
                    SaveUsedVariables(vars, myWorkflow.InputFilter)
                    SaveUsedVariables(vars, myWorkflow.RejectFilter)
                    SaveUsedVariables(vars, myWorkflow.RejectedDirectory)
                    SaveUsedVariables(vars, myWorkflow.ScanDirectory)
                End If
            Next

            bCopy = True
            mode = "check"

            ' ========== CHECK IF WORKFLOW NAME IS OK ==============

            frmMessage.lbData.Text = "...checking workflows..."
            frmMessage.lbData.Refresh()
            ' Resolves name clashes before anything is written, so a Cancel here leaves the target
            ' unchanged.
            For Each myItem In frmMain.myView.SelectedItems

                bCopy = True
                ' Items under the "Shared" group header are skipped. The copy loop applies the
                ' same test, so both loops treat the same items.
                If Not myItem.Group Is Nothing Then
                    If myItem.Group.Header = "Shared" Then
                        bCopy = False
                    End If
                End If

                If bCopy = True Then

                    myWorkflow = SelectWorkflow(myItem.Tag.ToString)

                    Dim sProject As String
                    Dim sIniPath As String
                    Dim reply As DialogResult

                    sProject = myWorkflow.Name

                    frmMessage.Show()
                    frmMessage.Refresh()

                    sIniPath = sPoolExisting

                    If FileExists(sIniPath) Then
RenameCheck:
                        ' RenameCheck repeats the existence test with each new name until the name
                        ' is free in the target or the user skips or cancels.
                        If WorkflowExists(sIniPath, sProject) Then

                            MessageHide(False)
ReplyProcess:
                            reply = MessageBox.Show("Workflow [" & myWorkflow.Name & "] already exist in target daemon!" & vbNewLine & vbNewLine & _
                                                    "Do you want to rename the workflow?" & vbNewLine & vbNewLine & _
                                                    "(""No"" will skip the workflow)", _
                                                    "Error", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

                            Select Case reply
                                Case Windows.Forms.DialogResult.Yes

GetName:
                                    ' Cancelling the name prompt goes back to the Yes/No/Cancel
                                    ' question; a name rejected by WorkflowCheckName asks for a
                                    ' name again.
                                    If GetUserInput("Workflow name :", "Workflow Name", myWorkflow.Name) = False Then GoTo ReplyProcess
                                    If WorkflowCheckName(gUserInput, False, myWorkflow.Name) = False Then GoTo GetName

                                    ' The new name is kept in newName and applied only in the copy
                                    ' loop, so the source workflow keeps its name until then.
                                    myWorkflow.newName = gUserInput
                                    sProject = gUserInput
                                    GoTo RenameCheck
                                Case Windows.Forms.DialogResult.No
                                    ' This marker tells the copy loop to leave the workflow out.
                                    myWorkflow.newName = "_*_SKIP_*_"
                                Case Windows.Forms.DialogResult.Cancel

                                    If bMove Then
                                        MessageBox.Show("No workflows were moved!!", "Move Workflows", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    Else
                                        MessageBox.Show("No workflows were copied!", "Copy Workflows", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    End If

                                    ' Cancel releases the remote lock before leaving, since
                                    ' nothing will be uploaded.
                                    If gRemoteConnected Then
                                        If gActiveAccount IsNot Nothing Then
                                            If gActiveAccount.SaveConfiguration = True Or gActiveAccount.Administrator Then
                                                frmMain.server.Task(frmMain.serverSessionID, "unlockdaemon", {sDaemon})
                                                bLocked = False
                                            End If
                                        End If
                                    End If
                                    Exit Sub
                            End Select

                        End If

                    Else
                        ' ini file does not exist = no copies possible
                    End If

                End If
            Next

            mode = "copy"
            ' ========== COPY/MOVE WORKFLOWS AND GROUPS ==============

            ' ========== COPY/MOVE WORKFLOWs ==============

            Dim iCopied As Integer = 0
            frmMessage.lbData.Refresh()

            frmMessage.pbMain.Value = 0
            frmMessage.pbMain.Maximum = frmMain.myView.SelectedItems.Count + 1
            ' Each workflow is written in turn, and the target is re-read at the start of every
            ' pass, because the previous pass changed and may have re-encrypted it.
            For Each myItem In frmMain.myView.SelectedItems

                bCopy = True
                If Not myItem.Group Is Nothing Then
                    If myItem.Group.Header = "Shared" Then
                        bCopy = False
                    End If
                End If

                If bCopy = True Then

                    myWorkflow = SelectWorkflow(myItem.Tag.ToString)

                    ' Workflows marked for skipping during the name check are left out, but the
                    ' progress bar still advances for them.
                    If myWorkflow.newName = "_*_SKIP_*_" Then

                    Else
                        If myWorkflow.newName <> "" Then myWorkflow.Name = myWorkflow.newName

                        If bMove Then
                            frmMessage.lbData.Text = "...moving [" & myWorkflow.Name & "]..."
                        Else
                            frmMessage.lbData.Text = "...copying [" & myWorkflow.Name & "]..."
                        End If

                        frmMessage.lbData.Refresh()

                        If Not FileExists(sPoolExisting) Then File.AppendAllText(sPoolExisting, ";" & vbNewLine)

                        If isEncrypted(sPoolExisting) Then
                            File.WriteAllText(tmpFile, GetDecrypted(sPoolExisting), System.Text.Encoding.Default)
                        Else
                            _FileCopy(sPoolExisting, tmpFile, True)
                        End If

                        ' This must be outside the Tree Group thing!!! as the "target" could be a groupwise window
                        bExists = False
                        sGroupName = ""
                        sGroupOptions = ""
                        ' A group index of "-1" means no group. Otherwise the source group's
                        ' record (Enabled = eGroup, same index) gives the group's name and
                        ' options, and a target group of the same name is looked up.
                        If myWorkflow.GroupIndex <> "-1" Then
                            For Each myGroupWorkflow In modCommonAll.gWorkflows
                                If myGroupWorkflow.Enabled = enumEnabled.eGroup And myGroupWorkflow.GroupIndex = myWorkflow.GroupIndex Then
                                    sGroupName = myGroupWorkflow.Name
                                    sGroupOptions = myGroupWorkflow.Description
                                    For Each groupcopy As copyGroup In groupCopies
                                        If groupcopy.groupName = sGroupName Then
                                            ' The source and target indexes are kept together as
                                            ' "source:target" until the group handling is
                                            ' finished. For example, source 2 mapped to target 5
                                            ' gives "2:5".
                                            myWorkflow.GroupIndex = myWorkflow.GroupIndex & ":" & groupcopy.groupIndex
                                            bExists = True
                                            Exit For
                                        End If
                                    Next
                                End If
                                If bExists Then Exit For
                            Next
                        End If

                        ' A named source group missing from the target gets the next free index
                        ' (highest + 1) and a Group line inserted the same way as for an empty
                        ' group.
                        If bExists = False And sGroupName <> "" Then

                            iGroupNewIndex = -1
                            For Each groupcopy As copyGroup In groupCopies
                                If Integer.Parse(groupcopy.groupIndex) > iGroupNewIndex Then
                                    iGroupNewIndex = Integer.Parse(groupcopy.groupIndex)
                                End If
                            Next

                            iGroupNewIndex += 1
                            myWorkflow.GroupIndex = iGroupNewIndex.ToString

                            If groupCopies.Count = 0 Then
                                'Add Group
                                File.AppendAllText(tmpFile, "[GROUPS]" & vbNewLine, System.Text.Encoding.Default)
                                File.AppendAllText(tmpFile, "Group=" & sGroupName & MASTER_SEP_7 & "White::DarkBlue" & MASTER_SEP_7 & iGroupNewIndex.ToString & MASTER_SEP_7 & "1" & MASTER_SEP_7 & sGroupOptions & vbNewLine, System.Text.Encoding.Default)
                            Else
                                Dim afterGroupStanza = File.ReadAllLines(tmpFile, System.Text.Encoding.Default)
                                File.Delete(tmpFile)
                                For Each sLineGroup In afterGroupStanza
                                    File.AppendAllText(tmpFile, sLineGroup & vbNewLine, System.Text.Encoding.Default)
                                    If sLineGroup.StartsWith("[GROUPS]") Then
                                        'Add Group
                                        File.AppendAllText(tmpFile, "Group=" & sGroupName & MASTER_SEP_7 & "White::DarkBlue" & MASTER_SEP_7 & iGroupNewIndex.ToString & MASTER_SEP_7 & "1" & MASTER_SEP_7 & sGroupOptions & vbNewLine, System.Text.Encoding.Default)
                                    End If

                                Next
                            End If

                            ' Recording the new group lets later workflows of the same source
                            ' group reuse its index instead of adding a duplicate Group line.
                            myGroup = New copyGroup
                            myGroup.groupName = sGroupName
                            myGroup.groupIndex = iGroupNewIndex.ToString
                            groupCopies.Add(myGroup)
                        End If

                        ' SAVE THE GROUP AND WORKFLOW

                        _FileCopy(tmpFile, sPoolExisting, True)
                        ' Keeps only the part after the colon, so "2:5" becomes "5"; indexes
                        ' without a colon, such as a newly assigned one or "-1", stay as they are.
                        myWorkflow.GroupIndex = Regex.Replace(myWorkflow.GroupIndex, ".+:(.+)", "$1")
                        ' Save2Ini adds the workflow to the decrypted target text, which already
                        ' contains any Group line added above, before the file is written back.
                        Dim iniFile As New System.Text.StringBuilder(GetDecrypted(sPoolExisting))
                        Save2Ini(iniFile, myWorkflow)
                        File.WriteAllText(sPoolExisting, iniFile.ToString, System.Text.Encoding.Default)

                        ' The same encryption rule as for the empty-group case: always for a
                        ' remote target, locally only with access control on.
                        If gRemoteConnected = True And frmMain.lRemoteServer <> "localhost" Then
                            EncryptFile(sPoolExisting)
                        Else
                            If frmMain.mnuOptionsAccessControl.Checked = True Then
                                EncryptFile(sPoolExisting)
                            End If
                        End If

                        iCopied = iCopied + 1

                    End If

                End If

                ' Going up two steps and back one leaves a net gain of one per item. With 3 items,
                ' Maximum is 4 and the value peaks at 2, 3 and 4, never beyond Maximum.
                frmMessage.pbMain.Value += 2
                frmMessage.pbMain.Value -= 1

            Next

            mode = "addvariables"
            ' ========== UPDATE VARIABLES ==============

            frmMessage.lbData.Text = "...adding variables..."
            frmMessage.lbData.Refresh()

            ' Variables are written to the target once, after all workflows; nothing is written
            ' when none were found.
            If vars.Count > 0 Then
                SaveVar2Ini(sPoolExisting, vars)
            End If

            If bMove And iCopied = 0 Then
                ' With no workflow written there is no upload below, so WorkflowDelete runs here,
                ' after every copy and the variables have been written to the target.
                WorkflowDelete(True)
            End If

            frmMessage.pbMain.Visible = False

            ' ========== UPDATE FORM ==============

            frmMessage.lbData.Text = "Done!"
            frmMessage.lbData.Refresh()

            ' The remote upload happens only when at least one workflow was written.
            If iCopied > 0 Then
                ' ========== UPDATE REMOTE SERVER CONFIGURATION ==============

                If gRemoteConnected = True Then

                    If frmMain.lRemoteServer <> "localhost" Then
                        ' Uploads the final target content; a failed save ends the routine before
                        ' the move deletes the source workflows.
                        If frmMain.server.Task(frmMain.serverSessionID, "saveconfiguration", {Path.GetFileName(sPoolExisting), GetDecrypted(sPoolExisting)}) <> "1" Then
                            MessageHide(True)
                            MessageBox.Show("Error saving configuration to remote server!", "Remote Control", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Sub
                        End If
                    End If
                    If gActiveAccount IsNot Nothing Then
                        If gActiveAccount.SaveConfiguration = True Or gActiveAccount.Administrator Then
                            ' Normal release of the lock after a successful upload; clearing
                            ' bLocked stops the Finally block from repeating it.
                            frmMain.server.Task(frmMain.serverSessionID, "unlockdaemon", {sDaemon})
                            bLocked = False
                        End If
                    End If

                End If

                If bMove Then
                    ' WorkflowDelete runs only after every copy and the variables have been written to
                    ' the target and the configuration has been uploaded.
                    WorkflowDelete(True)
                End If

                MessageHide(True)

                ' The message uses the singular form for exactly one workflow and the plural
                ' otherwise.
                If bMove Then
                    If iCopied = 1 Then
                        MessageBox.Show("1 workflow moved successfully!", "Move Workflows", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        MessageBox.Show(iCopied.ToString & " workflows moved successfully!", "Move Workflows", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                Else
                    If iCopied = 1 Then
                        MessageBox.Show("1 workflow copied successfully!", "Copy Workflows", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        MessageBox.Show(iCopied.ToString & " workflows copied successfully!", "Copy Workflows", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If

            End If

        Catch ex As Exception
            ' Any failure is reported with the phase stored in mode, for example
            ' "CopyMoveWorkflows [copy]".
            MessageHide(True)
            MessageBox.Show(ex.Message, "CopyMoveWorkflows [" & mode & "]", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally

            ' Cleanup runs on every exit, including the early Exit Sub paths: the message window
            ' is hidden, the temp file deleted and the form controls reset.
            MessageHide(True)
            If FileExists(tmpFile) = True Then File.Delete(tmpFile)
            ' Any lock still held, after an error or an early exit, is released here.
            If bLocked Then frmMain.server.Task(frmMain.serverSessionID, "unlockdaemon", {sDaemon})

            frmMessage.lbData.Text = ""
            frmMessage.pbMain.Value = 0
            frmMessage.pbMain.Visible = False

            MainCursorDefault()

        End Try

    End Sub

End Module
