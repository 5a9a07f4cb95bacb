Imports System.ComponentModel
Imports System.IO
Imports System.ServiceProcess
Imports Microsoft.Win32
Imports MindFusion.Diagramming

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Configuration page settings"

    Private Sub chkMonitorWarning_CheckedChanged(sender As Object, e As EventArgs) Handles chkMonitorWarning.CheckedChanged
        gConfiguration.MonitorWarning = chkMonitorWarning.Checked
        gDocument.Changed()
    End Sub

    Private Sub chkMonitorError_CheckedChanged(sender As Object, e As EventArgs) Handles chkMonitorError.CheckedChanged
        gConfiguration.MonitorError = chkMonitorError.Checked
        gDocument.Changed()
    End Sub

    Private Sub chkMonitorThread_CheckedChanged(sender As Object, e As EventArgs) Handles chkMonitorThread.CheckedChanged
        gConfiguration.MonitorDaemon = chkMonitorThread.Checked
        gDocument.Changed()
    End Sub

    Private Sub txtMonitorRestartDelay_TextChanged(sender As Object, e As EventArgs) Handles txtMonitorRestartDelay.TextChanged
        ' Stored as the whole seconds typed ("90s" gives 90).
        gConfiguration.MonitorDaemonDelay = CInt(Val(txtMonitorRestartDelay.Text))
        gDocument.Changed()
    End Sub

    Private Sub cmbDebugLogging_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbDebugLogging.SelectedIndexChanged
        ' The items are the level names (None, All, System, Pairing, Pooling).
        [Enum].TryParse(cmbDebugLogging.Text, gConfiguration.DebugLoggingLevel)
        gDocument.Changed()
    End Sub

    Private Sub chkAutoStartServices_CheckedChanged(sender As Object, e As EventArgs) Handles chkAutoStartServices.CheckedChanged
        gConfiguration.AutoStartServices = chkAutoStartServices.Checked
        gDocument.SharedChanged()
    End Sub

    Private Sub txtSyslogDaemonPort_TextChanged(sender As Object, e As EventArgs) Handles txtSyslogDaemonPort.TextChanged
        gConfiguration.SyslogDaemonPort = txtSyslogDaemonPort.Text
        gDocument.SharedChanged()
    End Sub

    ''' <summary>The remote-control and validation settings go to the registry with the shared save.</summary>
    Private Sub txtRCport_TextChanged(sender As Object, e As EventArgs) Handles txtRCport.TextChanged
        gConfiguration.RemoteControlPort = txtRCport.Text
        gDocument.SharedChanged()
    End Sub

    Private Sub optValidation_CheckedChanged(sender As Object, e As EventArgs) Handles optValidationLocal.CheckedChanged, optValidationServer.CheckedChanged, optValidationRemote.CheckedChanged
        If Not CType(sender, ComponentFactory.Krypton.Toolkit.KryptonRadioButton).Checked Then Exit Sub
        If optValidationServer.Checked Then
            gConfiguration.ValidationOption = "SERVER"
        ElseIf optValidationRemote.Checked Then
            gConfiguration.ValidationOption = "REMOTE"
        Else
            gConfiguration.ValidationOption = "LOCAL"
        End If
        ' The validation server to delegate to is asked for only when delegating.
        panelValidation.Enabled = optValidationRemote.Checked
        gDocument.SharedChanged()
    End Sub

    Private Sub txtRemoteLoginServerName_TextChanged(sender As Object, e As EventArgs) Handles txtRemoteLoginServerName.TextChanged
        gConfiguration.RemoteLoginServerName = txtRemoteLoginServerName.Text
        gDocument.SharedChanged()
    End Sub

    Private Sub txtRemoteLoginServerPort_TextChanged(sender As Object, e As EventArgs) Handles txtRemoteLoginServerPort.TextChanged
        gConfiguration.RemoteLoginServerPort = txtRemoteLoginServerPort.Text
        gDocument.SharedChanged()
    End Sub

    ''' <summary>
    ''' Tracking on loads the tracking groups (when the user switches it) and allows a refresh;
    ''' off disables the tracking panels.
    ''' </summary>
    Private Sub chkTracking_CheckedChanged(sender As Object, e As EventArgs) Handles chkTracking.CheckedChanged
        gConfiguration.Tracking = chkTracking.Checked
        cmdTrackingRefresh.Enabled = chkTracking.Checked
        If chkTracking.Checked Then
            If gStartup Then LoadTrackingData()
        Else
            panelTrackingGroups.Enabled = False
            panelTrackingFlows.Enabled = False
            panelTrackingSteps.Enabled = False
        End If
        If gStartup Then gDocument.SharedChanged()
    End Sub

    Private Sub cmdTrackingRefresh_Click(sender As Object, e As EventArgs) Handles cmdTrackingRefresh.Click
        LoadTrackingData()
    End Sub

#End Region

#Region "Variables grids"

    ''' <summary>Hidden values show as "{hidden}"; the editor gets the real one from the Tag.</summary>
    Private Sub gridVariables_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles gridVariables.CellFormatting
        If e.ColumnIndex = 1 Then
            If CBool(If(gridVariables.Rows(e.RowIndex).Cells(3).Value, False)) Then
                gridVariables.Rows(e.RowIndex).Cells(e.ColumnIndex).Tag = e.Value
                e.Value = "{hidden}"
            Else
                gridVariables.Rows(e.RowIndex).Cells(e.ColumnIndex).Tag = e.Value
            End If
        End If
    End Sub

    ''' <summary>Group names are kept in capitals (UpdateVarGroups, CheckSaveVarGroups).</summary>
    Private Sub gridVariableGroups_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles gridVariableGroups.CellFormatting
        If e.ColumnIndex = 0 AndAlso e.Value IsNot Nothing AndAlso Not IsDBNull(e.Value) Then
            e.Value = e.Value.ToString.ToUpper
            e.FormattingApplied = True
        End If
    End Sub

    ''' <summary>
    ''' A deleted row takes its variable with it: the save only adds and updates the variables of
    ''' the rows (CheckSaveUserDefinedVariables), as Cut removes them.
    ''' </summary>
    Private Sub gridVariables_UserDeletingRow(sender As Object, e As DataGridViewRowCancelEventArgs) Handles gridVariables.UserDeletingRow
        Dim name As String = If(TryCast(e.Row.Cells(0).Value, String), "")
        If gStartup AndAlso IsLocalUserVar(name) Then gVariables.Remove(name)
    End Sub

    Private Sub gridSharedVariables_UserDeletingRow(sender As Object, e As DataGridViewRowCancelEventArgs) Handles gridSharedVariables.UserDeletingRow
        Dim name As String = If(TryCast(e.Row.Cells(0).Value, String), "")
        If gStartup AndAlso IsSharedUserVar(name) Then gVariablesShared.Remove(name)
    End Sub

    ''' <summary>Sorting drops the row selection, so Copy and Cut follow it as on a mouse click.</summary>
    Private Sub gridVariables_Sorted(sender As Object, e As EventArgs) Handles gridVariables.Sorted
        cmVariablesCopy.Enabled = gridVariables.SelectedRows.Count > 0
        cmVariablesCut.Enabled = cmVariablesCopy.Enabled
    End Sub

    Private Sub gridSharedVariables_Sorted(sender As Object, e As EventArgs) Handles gridSharedVariables.Sorted
        cmVariablesSharedCopy.Enabled = gridSharedVariables.SelectedRows.Count > 0
        cmVariablesSharedCut.Enabled = cmVariablesSharedCopy.Enabled
    End Sub

#End Region

#Region "Workflows and diagram"

    Private Sub mnuWorkflowCopy_Click(sender As Object, e As EventArgs) Handles mnuWorkflowCopy.Click
        ItemsCopy()
    End Sub

    Private Sub mnuWorkflowCut_Click(sender As Object, e As EventArgs) Handles mnuWorkflowCut.Click
        ItemsCut()
    End Sub

    Private Sub mnuWorkflowPaste_Click(sender As Object, e As EventArgs) Handles mnuWorkflowPaste.Click
        ItemsPaste()
    End Sub

    Private Sub tsWorkflowTop_Click(sender As Object, e As EventArgs) Handles tsWorkflowTop.Click
        For Each item As DiagramItem In diaWorkflow.Selection.Items.Cast(Of DiagramItem).ToList
            item.ZTop(False)
        Next
        gDocument.Changed()
    End Sub

    Private Sub tsWorkflowBack_Click(sender As Object, e As EventArgs) Handles tsWorkflowBack.Click
        For Each item As DiagramItem In diaWorkflow.Selection.Items.Cast(Of DiagramItem).ToList
            item.ZBottom(False)
        Next
        gDocument.Changed()
    End Sub

    Private Sub mnuDisableWorkflows_Click(sender As Object, e As EventArgs) Handles mnuDisableWorkflows.Click
        SwitchWorkflows(enumEnabled.eEnabled, enumEnabled.eDisabled)
    End Sub

    Private Sub mnuEnableWorkflows_Click(sender As Object, e As EventArgs) Handles mnuEnableWorkflows.Click
        SwitchWorkflows(enumEnabled.eDisabled, enumEnabled.eEnabled)
    End Sub

    ''' <summary>Every workflow in state fromState takes toState; the list is drawn again.</summary>
    Private Sub SwitchWorkflows(fromState As enumEnabled, toState As enumEnabled)
        For Each wflow As clsWorkflow In gWorkflows
            If wflow.Enabled = fromState Then wflow.Enabled = toState
        Next
        LoadWorkflows(If(gSelectedWorkflow Is Nothing, "_!_!_", gSelectedWorkflow.Name))
        gDocument.Changed()
    End Sub

    ''' <summary>The list shows the disabled workflows or not as the (checked) menu item says.</summary>
    Private Sub mnuWorkflowsHide_Click(sender As Object, e As EventArgs) Handles mnuWorkflowsHide.Click
        LoadWorkflows(If(gSelectedWorkflow Is Nothing, "_!_!_", gSelectedWorkflow.Name))
    End Sub

    ''' <summary>
    ''' Asks the daemon to run the selected workflow now: its RunNow value (workflow name, then the
    ''' option) that the daemon reads and clears; remotely through the service, also for a pool.
    ''' </summary>
    Private Sub cmWorkflowsRunNow_Click(sender As Object, e As EventArgs) Handles cmWorkflowsRunNow.Click
        Try
            If gSelectedWorkflow Is Nothing Then Exit Sub
            Dim request As String = gSelectedWorkflow.Name & MASTER_SEP_7
            If gRemoteConnected And lRemoteServer <> "localhost" Then
                If RemoteAlive() Then
                    server.Task(serverSessionID, "runnow", {If(gActivePool Is Nothing, dInstance, gActivePool.varName), request})
                Else
                    RemoteDie()
                End If
            Else
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Daemon" & If(gActivePool Is Nothing, dInstance, gActivePool.varDaemons.Split(":"c)(0)), "RunNow", request)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Run Now", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub tsMainOpenClose_Click(sender As Object, e As EventArgs) Handles tsMainOpenClose.Click
        If tsMainOpenClose.ToolTipText = "Hide Workflow List" Then
            listWidth = kSplitMain.SplitterDistance
            kSplitMain.SplitterDistance = kSplitMain.Panel1MinSize
            tsMainOpenClose.ToolTipText = "Show Workflow List"
        Else
            kSplitMain.SplitterDistance = listWidth
            tsMainOpenClose.ToolTipText = "Hide Workflow List"
        End If
    End Sub

#End Region

#Region "Menus"

    ''' <summary>The (checked) menu item says whether the property grid shows passwords.</summary>
    Private Sub mnuViewShowPasswords_Click(sender As Object, e As EventArgs) Handles mnuViewShowPasswords.Click
        gConfiguration.ShowPasswords = mnuViewShowPasswords.Checked
        If selectedNode IsNot Nothing Then diaWorkflow_NodeSelected(diaWorkflow, New NodeEventArgs(selectedNode))
    End Sub

    Private Sub mnuToolsFind_Click(sender As Object, e As EventArgs) Handles mnuToolsFind.Click
        frmSearch.Show()
        frmSearch.Activate()
    End Sub

    Private Sub mnuOptionsChat_Click(sender As Object, e As EventArgs) Handles mnuOptionsChat.Click
        frmChat.Show()
        frmChat.Activate()
    End Sub

    Private Sub mnuOptionsLockDaemons_Click(sender As Object, e As EventArgs) Handles mnuOptionsLockDaemons.Click
        Using frm As New frmLockDaemons
            frm.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>The (checked) menu item is kept in the registry, read at the next start.</summary>
    Private Sub mnuOptionsAccessControl_Click(sender As Object, e As EventArgs) Handles mnuOptionsAccessControl.Click
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Manager", "AccessControl", EncryptString128Bit(If(mnuOptionsAccessControl.Checked, "AccessControlEnabled", "AccessControlDisabled"), GetMachineID))
    End Sub

    ''' <summary>The logged-on user's own password, changed on the server that holds the accounts.</summary>
    Private Sub mnuOptionsChangePassword_Click(sender As Object, e As EventArgs) Handles mnuOptionsChangePassword.Click
        Try
            Using frm As New frmChangePassword
                If frm.ShowDialog(Me) = DialogResult.OK Then
                    If RemoteAlive() Then
                        Dim result As String = server.Task(serverSessionID, "changepassword", {gActiveAccount.Username, frm.Password})
                        If result = "OK" Then
                            MessageBox.Show("Password has been changed!", "Password Changed", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Else
                            MessageBox.Show(result, "Change Password", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If
                    Else
                        RemoteDie()
                    End If
                End If
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Change Password", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the configuration and writes a copy of it, readable (decrypted) and with the separators
    ''' of the older releases (UpdateConfigToV1), to the chosen file.
    ''' </summary>
    Private Sub mnuFileSaveAsOld_Click(sender As Object, e As EventArgs) Handles mnuFileSaveAsOld.Click
        MainSave(False, False, False, True, False)
        SaveCopyAs(gInifile, True)
    End Sub

    Private Sub mnuFileSaveShared_Click(sender As Object, e As EventArgs) Handles mnuFileSaveShared.Click
        MainSave(False, False, True, True, True)
        SaveCopyAs(SharedIniFile(), False)
    End Sub

    Private Sub mnuFileSaveSharedOld_Click(sender As Object, e As EventArgs) Handles mnuFileSaveSharedOld.Click
        MainSave(False, False, True, True, True)
        SaveCopyAs(SharedIniFile(), True)
    End Sub

    ''' <summary>The shared configuration as the save writes it (the remote copy when connected).</summary>
    Private Function SharedIniFile() As String
        If gRemoteConnected And lRemoteServer <> "localhost" Then Return gInfo.StartupDir & "\" & GetConfigRemote(False) & "\" & gInfo.SharedIni
        Return gInfo.StartupDir & "\Config\" & gInfo.SharedIni
    End Function

    Private Sub SaveCopyAs(strSource As String, bOldFormat As Boolean)
        Try
            With SaveFileDialog1
                .Filter = gInfo.ProductNameShort & " Configuration (*.ini)|*.ini"
                .InitialDirectory = gInfo.StartupDir & "\Config"
                .FileName = ""
                If .ShowDialog(Me) = DialogResult.OK Then
                    File.Copy(strSource, .FileName, True)
                    If isEncrypted(.FileName) Then DecryptFile(.FileName)
                    If bOldFormat Then UpdateConfigToV1(.FileName)
                End If
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Save As", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

#End Region

#Region "Status bar and daemon status"

    Private Sub tmrTime_Tick(sender As Object, e As EventArgs) Handles tmrTime.Tick
        Try
            ' The server's clock when connected to one, else this computer's.
            If gRemoteConnected And lRemoteServer <> "localhost" And server IsNot Nothing Then
                tsMainTime.Text = server.Task(serverSessionID, "getsystemtime", Nothing)
            Else
                tsMainTime.Text = Now.ToString("HH:mm:ss")
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub tmrTransactions_Tick(sender As Object, e As EventArgs) Handles tmrTransactions.Tick
        UpdateTransactions()
    End Sub

    ''' <summary>
    ''' Each tick starts one status pass in the background; RunWorkerCompleted restarts the timer,
    ''' as for the log and queue refreshes.
    ''' </summary>
    Private Sub tmrStatusRefresh_Tick(sender As Object, e As EventArgs) Handles tmrStatusRefresh.Tick
        Try
            If _StatusDie Then
                RemoteDie()
            ElseIf Not bwServiceStatus.IsBusy Then
                tmrStatusRefresh.Enabled = False
                bwServiceStatus.RunWorkerAsync()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' One code per daemon as the remote-control service's "servicestatus" gives them: 0 not
    ''' installed, 1 disabled, 2 stopped, 3 running, 4 pending, 5 busy, 6 flushing its log. Remotely
    ''' also the daemons and pools in use by a session (getlockeddaemons).
    ''' </summary>
    Private Sub bwServiceStatus_DoWork(sender As Object, e As DoWorkEventArgs) Handles bwServiceStatus.DoWork
        Try
            If _StatusUpdating Then Exit Sub
            _StatusUpdating = True
            If gRemoteConnected And lRemoteServer <> "localhost" Then
                If server.Task(serverSessionID, "ping", Nothing) Then
                    e.Result = Split(server.Task(serverSessionID, "servicestatus", Nothing), "::::", -1, CompareMethod.Text)(0)
                    serverLockedDaemons = server.Task(serverSessionID, "getlockeddaemons", Nothing)
                Else
                    _StatusDie = True
                End If
            Else
                Dim codes As String = ""
                For i As Integer = 1 To gInfo.NumDaemons
                    If bwServiceStatus.CancellationPending Then Exit Sub
                    Using sc As New ServiceController(gInfo.ServiceName & i.ToString)
                        Select Case sc.Status
                            Case ServiceControllerStatus.Running
                                Dim info As Object = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Daemon" & i.ToString, "StatInfo", Nothing)
                                codes &= If(info Is Nothing OrElse info.ToString = MASTER_SEP_7 & "-1" & MASTER_SEP_7 & MASTER_SEP_7, "3", "5")
                            Case ServiceControllerStatus.Stopped
                                codes &= "2"
                            Case Else
                                codes &= "4"
                        End Select
                    End Using
                Next
                e.Result = codes
            End If
        Catch ex As Exception
        Finally
            _StatusUpdating = False
        End Try
    End Sub

    ''' <summary>
    ''' Colours the daemon labels as the colour info explains them, sets the service buttons for the
    ''' open daemon or pool, and (locally) those of the supervisor, remote-control and syslog services.
    ''' </summary>
    Private Sub bwServiceStatus_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles bwServiceStatus.RunWorkerCompleted
        Try
            Dim codes As String = If(e.Result, "").ToString
            ' The last label is the colour-info button.
            For i As Integer = 1 To Math.Min(codes.Length, statusDaemons.Items.Count - 1)
                Dim color As Color
                Select Case codes(i - 1)
                    Case "0"c, "1"c : color = Color.DarkGray
                    Case "2"c : color = Color.Red
                    Case "3"c : color = Color.LimeGreen
                    Case "5"c, "6"c : color = Color.Purple
                    Case Else : color = statusDaemons.BackColor
                End Select
                For Each locked As String In Split(serverLockedDaemons, "]#[", -1, CompareMethod.Text)
                    If locked.StartsWith(i.ToString & MASTER_SEP_7) AndAlso Not locked.EndsWith(MASTER_SEP_7 & If(gActiveAccount Is Nothing, "", gActiveAccount.Username)) Then color = Color.Orange
                Next
                statusDaemons.Items(i - 1).BackColor = color
            Next

            Dim bRunning As Boolean, bStopped As Boolean
            If gActivePool IsNot Nothing Then
                Dim poolStatus As Integer = CheckPoolStatus(gActivePool, codes)
                bRunning = (poolStatus <> 0)
                bStopped = (poolStatus = 0 Or poolStatus = 2)
            ElseIf IsNumeric(dInstance) AndAlso CInt(dInstance) >= 1 AndAlso CInt(dInstance) <= codes.Length Then
                bRunning = "356".Contains(codes(CInt(dInstance) - 1))
                bStopped = (codes(CInt(dInstance) - 1) = "2"c)
            End If
            Dim target As String = If(gActivePool Is Nothing, "Daemon", "Pool")
            tsMainServiceStart.ToolTipText = "Start " & target
            tsMainServiceStop.ToolTipText = "Stop " & target
            tsMainServiceRestart.ToolTipText = "Restart " & target
            tsMainServiceStart.Enabled = bStopped
            tsMainServiceStop.Enabled = bRunning
            tsMainServiceRestart.Enabled = bRunning

            If Not (gRemoteConnected And lRemoteServer <> "localhost") Then
                RefreshSupervisorStatus()
                RefreshRemoteControlStatus()
                RefreshSyslogStatus()
            End If
        Catch ex As Exception
        Finally
            tmrStatusRefresh.Enabled = True
        End Try
    End Sub

#End Region

End Class
