' Merges the configuration of each uninitialized daemon pool into one INI for the pool's first
' daemon, and checks for or reacts to loss of the remote server. ApplyPoolingInit works pool by
' pool in a temp file. It seeds the file from the pool daemon's INI, decrypting it if needed, then
' folds in variables, groups and workflows from each other member daemon, copies the result back
' and reloads the daemon pages. It sets the shared gBootup/gStartup flags around each reload and
' resets them to gStartup=True, gBootup=False in its Finally block. RemoteAlive pings only when
' gStartup is set and a non-localhost remote session exists; RemoteDie stops the refresh timers
' and closes the main form.
Imports System.Data.OleDb
Imports System.Text.RegularExpressions
Imports System.ServiceModel
Imports System.ServiceProcess
Imports System.Reflection
Imports Microsoft.Win32
Imports Microsoft
Imports MindFusion.Diagramming
Imports MindFusion.Common
Imports MindFusion.Diagramming.WinForms
Imports MindFusion.Drawing
Imports System.ComponentModel
Imports GdPicture14
Imports System.IO

Partial Module modManagerCommon

    ''' <summary>
    ''' Returns True when every pool was processed. It returns False on a duplicate workflow name or
    ''' any exception, and in both cases an error box is shown. bSilent suppresses only the final
    ''' success message.
    ''' </summary>
    Friend Function ApplyPoolingInit(Optional bSilent As Boolean = False) As Boolean
        Dim line As String
        Dim nodeGroup As IconNode

        MainCursorBusy()

        ' GetTempFileName creates the file. It is the per-pool merge buffer and is deleted in
        ' Finally whatever the outcome.
        Dim newINI As String = System.IO.Path.GetTempFileName

        Try
            ' Saves the current configuration first, so the daemon INIs read below are up to date.
            ConfigurationSave(False, True, False, True, False)

            For Each pool As clsPool In gPools
                Dim workingINI As String = ""
                Dim config As String = ""
                Dim lPoolDaemon As String = ""
                Dim colGroups As New Collection

                ' Clears the previous pool's merged content so each pool starts from its own
                ' daemon INI.
                If FileExists(newINI) Then System.IO.File.Delete(newINI)
                frmMessage.lbMessage.Text = "Working on pool " & pool.varName & "....."
                frmMessage.Show()
                frmMessage.Refresh()
                If Not pool.varInitialized Then
                    If pool.varClean Then
                        frmMessage.Hide()
                        ' Answering No turns a clean pool into a normal merged pool by clearing
                        ' varClean before the branch below tests it.
                        If MessageBox.Show("You have selected to start with a clean [" & pool.varName & "] pool!" & vbCrLf & vbCrLf & "This means the pool will start with no workflows and no variables!" & vbCrLf & vbCrLf & "Click ""Yes"" to continue, ""No"" to clear the ""clean"" flag and create a normal pool.", "Clean Pool", MessageBoxButtons.YesNo) = DialogResult.No Then
                            pool.varClean = False
                        End If
                        frmMessage.Show()
                    End If
                    '*** start with pool daemon
                    If Not pool.varClean Then

                        ' varDaemons is a colon-separated list, and its first entry is the pool
                        ' daemon that receives the merged configuration.
                        lPoolDaemon = pool.varDaemons.Split(":")(0)

                        config = gInfo.StartupDir & "\Config\" & gInfo.ConfigIni & lPoolDaemon & ".ini"

                        '*** get daemon ini file
                        If Not FileExists(config) Then
                            '*** config file does not exist! copy a pool.ini from a daemon
                            Dim cloned As Boolean = False
                            ' Blank entries from doubled or trailing colons are skipped. The first
                            ' daemon that has a .ini.pool template supplies the pool daemon's
                            ' starting file.
                            For Each dae In pool.varDaemons.Split(":")
                                If dae = "" Then Continue For
                                If FileExists(gInfo.StartupDir & "\Config\" & gInfo.ConfigIni & dae & ".ini.pool") Then
                                    _FileCopy(gInfo.StartupDir & "\Config\" & gInfo.ConfigIni & dae & ".ini.pool", config, True)
                                    cloned = True
                                    Exit For
                                End If
                            Next
                            ' With no template available, a file holding only a ";" line is
                            ' created so the copy and read steps below have a file to work on.
                            If Not cloned Then
                                System.IO.File.AppendAllText(config, ";" & vbCrLf)
                            End If
                        End If
                        'check if encrypted
                        If isEncrypted(config) Then
                            System.IO.File.WriteAllText(newINI, GetDecrypted(config), System.Text.Encoding.Default)
                        Else
                            _FileCopy(config, newINI, True)
                        End If

                        '*** load list of groups
                        For Each line In System.IO.File.ReadLines(newINI, System.Text.Encoding.Default)
                            If line.StartsWith("Group=") Then
                                Dim group As New copyGroup
                                group.groupName = Regex.Replace(line, "^(?i:group=(.*)" & Regex.Escape(MASTER_SEP_7) & ".*" & Regex.Escape(MASTER_SEP_7) & "(.*)" & Regex.Escape(MASTER_SEP_7) & ".*" & Regex.Escape(MASTER_SEP_7) & ".*)", "$1")
                                group.groupIndex = Regex.Replace(line, "^(?i:group=(.*)" & Regex.Escape(MASTER_SEP_7) & ".*" & Regex.Escape(MASTER_SEP_7) & "(.*)" & Regex.Escape(MASTER_SEP_7) & ".*" & Regex.Escape(MASTER_SEP_7) & ".*)", "$2")
                                colGroups.Add(group)
                            End If
                        Next

                        ' Starts at 1 to skip the pool daemon at position 0, whose content is
                        ' already in newINI.
                        For c = 1 To pool.varDaemons.Split(":").Length - 1
                            '*** for every daemon
                            Dim daemon As String = pool.varDaemons.Split(":")(c)
                            If daemon = "" Then Continue For

                            workingINI = gInfo.StartupDir & "\Config\" & gInfo.ConfigIni & daemon & ".ini"

                            Dim wf As New Collection
                            Dim varCol As New Collection

                            If FileExists(workingINI) Then
                                ConfigurationLoad(workingINI, False, lPoolDaemon, wf, varCol)
                                _FileCopy(workingINI, gInfo.StartupDir & "\Config\" & gInfo.ConfigIni & daemon & ".ini.backup", True)
                                If varCol.Count > 0 Then
                                    SaveVar2Ini(newINI, varCol)
                                End If
                                If wf.Count > 0 Then
                                    '*** is there any group in this file
                                    For Each wfw As clsWorkflow In wf
                                        If wfw.Enabled = enumEnabled.eGroup Then
                                            ' The flag is inverted: True means the group name is
                                            ' not yet in colGroups. When the name is found, idx
                                            ' holds that group's pool index.
                                            Dim found As Boolean = True
                                            Dim idx As Integer = 0
                                            For Each wg As copyGroup In colGroups
                                                If wg.groupName = wfw.Name Then
                                                    found = False
                                                    idx = Integer.Parse(wg.groupIndex)
                                                    Exit For
                                                End If
                                            Next

                                            If found Then
                                                '*** we have to add it to the list
                                                Dim cGroup As Integer = -1
                                                For Each wg As copyGroup In colGroups
                                                    ' Finds the highest index in use, so the new group
                                                    ' gets max+1. For example, indexes 0 and 2 give 3,
                                                    ' and an empty list gives -1+1 = 0.
                                                    If Integer.Parse(wg.groupIndex) > cGroup Then
                                                        cGroup = Integer.Parse(wg.groupIndex)
                                                    End If
                                                Next

                                                cGroup += 1
                                                '*** also have to update workflows in this group with the new group index
                                                For Each pw As clsWorkflow In wf
                                                    ' Group workflows themselves are skipped, so only
                                                    ' member workflows whose GroupIndex matches this
                                                    ' group's own index are retagged.
                                                    If pw.Enabled = enumEnabled.eGroup Then
                                                        Continue For
                                                    End If
                                                    If pw.GroupIndex = wfw.GroupIndex Then
                                                        ' Tags the member as "old:new", for example "2"
                                                        ' becomes "2:3". Later groups compare only the old
                                                        ' part, so keeping it avoids matching an index that
                                                        ' has already been remapped.
                                                        pw.GroupIndex = pw.GroupIndex & ":" & cGroup.ToString
                                                    End If
                                                Next

                                                ' With no groups yet, the [GROUPS] section is
                                                ' appended together with its first entry, using
                                                ' default colours and flag 1.
                                                If colGroups.Count = 0 Then
                                                    '*** add the group and close it
                                                    System.IO.File.AppendAllText(newINI, "[GROUPS]" & vbCrLf, System.Text.Encoding.Default)
                                                    System.IO.File.AppendAllText(newINI, "Group=" & wfw.Name & MASTER_SEP_7 & "White::DarkBlue" & MASTER_SEP_7 & cGroup.ToString & MASTER_SEP_7 & "1" & MASTER_SEP_7 & wfw.Description & vbCrLf, System.Text.Encoding.Default)
                                                Else
                                                    '*** add groups and add it
                                                    Dim oldLines As String() = GetDecrypted(newINI).TrimEnd(ControlChars.Cr, ControlChars.Lf).Split(New String() {vbCrLf, vbLf}, StringSplitOptions.None)
                                                    System.IO.File.Delete(newINI)
                                                    For Each line In oldLines
                                                        System.IO.File.AppendAllText(newINI, line & vbCrLf, System.Text.Encoding.Default)
                                                        If line.StartsWith("[GROUPS]") Then
                                                            System.IO.File.AppendAllText(newINI, "Group=" & wfw.Name & MASTER_SEP_7 & "White::DarkBlue" & MASTER_SEP_7 & cGroup.ToString & MASTER_SEP_7 & "1" & MASTER_SEP_7 & wfw.Description & vbCrLf, System.Text.Encoding.Default)
                                                        End If
                                                    Next
                                                End If
                                                Dim newGroup As New copyGroup
                                                newGroup.groupName = wfw.Name
                                                newGroup.groupIndex = cGroup.ToString
                                                ' Recording the group lets later member daemons
                                                ' reuse its index instead of creating a second group
                                                ' with the same name.
                                                colGroups.Add(newGroup)
                                            Else
                                                '*** group already exists
                                                '*** now update to match that of the pool.ini
                                                For Each pw As clsWorkflow In wf
                                                    If pw.Enabled = enumEnabled.eGroup Then
                                                        Continue For
                                                    End If
                                                    If pw.GroupIndex = wfw.GroupIndex Then
                                                        ' The group already exists in the pool, so the
                                                        ' members are tagged with its existing index rather
                                                        ' than a new one.
                                                        pw.GroupIndex = pw.GroupIndex & ":" & idx.ToString
                                                    End If
                                                Next
                                            End If
                                        End If
                                    Next
                                    '*** finally add workflows
                                    For Each wfw As clsWorkflow In wf
                                        '*** check if workflow already exists. if yes, ignore
                                        If wfw.Enabled = enumEnabled.eGroup Then Continue For

                                        ' Workflow names must be unique across the merged pool.
                                        ' The first clash aborts the whole apply.
                                        If Not WorkflowExists(newINI, wfw.Name) Then
                                            ' Keeps the part after the last colon, so "2:3"
                                            ' becomes "3". A value with no colon (no group
                                            ' mapping) is left unchanged.
                                            wfw.GroupIndex = Regex.Replace(wfw.GroupIndex, ".+:(.+)", "$1")
                                            Dim config1 As New System.Text.StringBuilder(GetDecrypted(newINI))
                                            Save2Ini(config1, wfw)
                                            System.IO.File.WriteAllText(newINI, config1.ToString, System.Text.Encoding.Default)
                                            ' The merged file is re-encrypted after each workflow
                                            ' when connected to a non-localhost remote server or
                                            ' when access control is on.
                                            If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                                                EncryptFile(newINI)
                                            Else
                                                If frmMain.mnuOptionsAccessControl.Checked Then EncryptFile(newINI)
                                            End If
                                        Else
                                            frmMessage.Hide()
                                            MessageBox.Show("Duplicate workflow name detected: [" & wfw.Name & "]! Aborting...", "Duplicate Workflow Name", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                            Return False
                                        End If
                                    Next
                                End If
                                System.IO.File.Delete(workingINI)
                            End If

                        Next
                        '*** finally, copy the whole thing to the pool daemon
                        _FileCopy(newINI, config, True)
                    Else
                        ' A clean pool discards every daemon's INI, including the pool daemon's,
                        ' after backing it up. The pool therefore starts with no workflows or
                        ' variables.
                        For Each daemon In pool.varDaemons.Split(":")
                            '*** delete the daemon ini file
                            If daemon = "" Then Continue For
                            If FileExists(gInfo.StartupDir & "\Config\" & gInfo.ConfigIni & daemon & ".ini") Then
                                _FileCopy(gInfo.StartupDir & "\Config\" & gInfo.ConfigIni & daemon & ".ini", gInfo.StartupDir & "\Config\" & gInfo.ConfigIni & daemon & ".ini.backup", True)
                                System.IO.File.Delete(gInfo.StartupDir & "\Config\" & gInfo.ConfigIni & daemon & ".ini")
                            End If
                        Next
                    End If
                    pool.varInitialized = True

                    '*** update diagram properties
                    For Each nodeGroup In frmMain.diaPool.Nodes
                        ' Turns the pool's diagram node label black once the pool is initialized.
                        If nodeGroup.Command = "pool" And nodeGroup.Label = pool.varName Then
                            nodeGroup.TextColor = ColorTranslator.ToHtml(Color.Black)
                        End If
                    Next

                    frmMessage.lbMessage.Text = "Initializing pool " & pool.varName & "....."
                    frmMessage.Show()
                    frmMessage.Refresh()

                    gBootup = True
                    gStartup = False
                    ' Later saves target the shared INI rather than a daemon file.
                    gInifile = gInfo.StartupDir & "\Config\" & gInfo.SharedIni
                    ConfigurationSave(False, True, True, True, False)
                    PreReload(False)
                    InitDaemonPages(gInfo.NumDaemons, False)
                    ' Page 0 is skipped. The first visible page whose title contains the pool name
                    ' is selected.
                    For p As Integer = 1 To frmMain.navDaemons.Pages.Count - 1
                        If frmMain.navDaemons.Pages(p).Visible And frmMain.navDaemons.Pages(p).Text.Contains(pool.varName) Then
                            frmMain.navDaemons.SelectedIndex = p
                            SelectDaemonPage(p, "")
                            Exit For
                        End If
                    Next
                    ConfigurationSave(False, True, False, True, False)
                End If
            Next
            ' One final reload after all pools, selecting the first visible daemon page from index
            ' 1.
            gBootup = True
            gStartup = False
            frmMessage.lbMessage.Text = "Initializing ....."
            frmMessage.Show()
            frmMessage.Refresh()
            PreReload(False)
            InitDaemonPages(gInfo.NumDaemons, False)
            For p As Integer = 1 To frmMain.navDaemons.Pages.Count - 1
                If frmMain.navDaemons.Pages(p).Visible Then
                    frmMain.navDaemons.SelectedIndex = p
                    SelectDaemonPage(p, "")
                    Exit For
                End If
            Next

            gStartup = True
            gBootup = False
            ' Resets gDocument once the pooling changes are applied.
            gDocument.Reset()

            frmMessage.Hide()

            If Not bSilent Then MessageBox.Show("New Daemon Pooling configuration applied!", "Apply Daemon Pooling", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Return True
        Catch ex As Exception
            frmMessage.Hide()
            MessageBox.Show(ex.Message, "ERROR in ApplyPoolingInit", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        Finally
            ' Cleanup runs on success, duplicate abort and exception alike. It removes the temp
            ' file, ends boot mode and restores the cursor.
            If FileExists(newINI) Then System.IO.File.Delete(newINI)
            gStartup = True
            gBootup = False
            MainCursorDefault()
            frmMessage.Hide()
        End Try
    End Function

    ''' <summary>
    ''' Returns True without any network call unless startup is complete, a non-localhost remote
    ''' session is active and a server proxy exists. In that case the result of the "ping" task
    ''' decides.
    ''' </summary>
    Public Function RemoteAlive() As Boolean
        Try
            If gStartup AndAlso (gRemoteConnected And frmMain.lRemoteServer <> "localhost") AndAlso Not frmMain.server Is Nothing Then
                Return CBool(frmMain.server.Task(frmMain.serverSessionID, "ping", Nothing))
            End If
            Return True
        Catch ex As Exception
        End Try
        ' Any exception from the ping, such as an unreachable server, is treated as not alive.
        Return False
    End Function

    ''' <summary>
    ''' Disables the status, queue and log timers first, so no refresh tick calls the lost server
    ''' while the main form is closing. All errors during shutdown are swallowed.
    ''' </summary>
    Public Sub RemoteDie()
        Try
            frmMain.tmrStatusRefresh.Enabled = False
            frmMain.tmrQueueInfo.Enabled = False
            frmMain.tmrLogRefresh.Enabled = False
            frmMessage.lbMessage.Text = "Remote server is unreachable! Shutting down Configuration Manager..."
            frmMessage.Show()
            frmMessage.Refresh()
            gDocument.Reset()
            frmMain.Close()
        Catch ex As Exception

        End Try
    End Sub

End Module
