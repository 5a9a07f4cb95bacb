' Tracks and controls three Windows services whose names are gInfo.ServiceName plus the suffixes
' "sv", "rc" and "syslog", and saves the main configuration. The Refresh routines query a
' service's state and switch its Start/Stop/Restart toolbar buttons on frmMain, caching the last
' state in a global so buttons are only touched when it changes. The Restart routines show a
' progress message, stop the service, wait for its process to exit and start it again unless only
' a stop was asked for. MainSave first saves diagram pools and then either initializes pools or
' saves the configuration.
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports MindFusion.Diagramming
Imports MindFusion.Drawing
Imports System.ServiceProcess
Imports System.Threading

Partial Module modManagerCommon

    ''' <summary>
    ''' Meant to be polled; the cached gLastSupervisorStatus lets repeated calls with an unchanged
    ''' state return without touching the buttons.
    ''' </summary>
    Friend Sub RefreshSupervisorStatus()
        Try
            Dim iCurrentStatus As Integer = 0
            Using svcController As New ServiceController(gInfo.ServiceName & "sv")
                ' States map to 0 for Stopped, 1 for Running and 2 for every other state; a
                ' service in StopPending, for example, gives 2 and all buttons are disabled until
                ' it settles.
                Select Case svcController.Status
                    Case ServiceControllerStatus.Stopped
                        iCurrentStatus = 0
                    Case ServiceControllerStatus.Running
                        iCurrentStatus = 1
                    Case Else
                        iCurrentStatus = 2
                End Select
            End Using

            ' The cache starts out as whatever the global holds, so the first call only sets
            ' buttons if its stored value differs from the state just read.
            If iCurrentStatus <> gLastSupervisorStatus Then
                Select Case iCurrentStatus
                    Case 0
                        frmMain.tsSupervisorStart.Enabled = True
                        frmMain.tsSupervisorStop.Enabled = False
                        frmMain.tsSupervisorRestart.Enabled = False
                    Case 1
                        frmMain.tsSupervisorStart.Enabled = False
                        frmMain.tsSupervisorStop.Enabled = True
                        frmMain.tsSupervisorRestart.Enabled = True
                    Case 2
                        frmMain.tsSupervisorStart.Enabled = False
                        frmMain.tsSupervisorStop.Enabled = False
                        frmMain.tsSupervisorRestart.Enabled = False
                End Select
                gLastSupervisorStatus = iCurrentStatus
            End If
        Catch ex As Exception
            ' Any failure reading the status, such as a missing service, disables all three
            ' buttons. The last-seen status is set to 2, matching the disabled buttons.
            frmMain.tsSupervisorStart.Enabled = False
            frmMain.tsSupervisorStop.Enabled = False
            frmMain.tsSupervisorRestart.Enabled = False
            gLastSupervisorStatus = 2
        End Try
    End Sub

    ''' <summary>
    ''' An empty or unknown myOption means restart; "start" and "stop" pick the other two actions,
    ''' and the same value selects the progress text, the refusal text and the success text.
    ''' </summary>
    Friend Sub RestartRemoteControl(Optional ByVal myOption As String = "")
        MainCursorBusy()

        Try
            Select Case myOption
                Case "start"
                    frmMessage.lbMessage.Text = "Starting Remote Control service..."
                Case "stop"
                    frmMessage.lbMessage.Text = "Stopping Remote Control service..."
                Case Else
                    frmMessage.lbMessage.Text = "Restarting Remote Control service..."
            End Select

            frmMessage.Show()
            frmMessage.Refresh()

            ' Both conditions are evaluated because And does not short-circuit; when the manager
            ' talks to a remote server other than localhost the service is left alone, and Exit
            ' Sub still runs the Finally block that hides the message and resets the cursor.
            If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                Select Case myOption
                    Case "start"
                        MessageBox.Show("The remote-control service can only be started by user Admin on localhost", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Case "stop"
                        MessageBox.Show("The remote-control service can only be stopped by user Admin on localhost", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Case Else
                        MessageBox.Show("The remote-control service can only be restarted by user Admin on localhost", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Select

                Exit Sub
            End If

            ' Stop is only sent when the service is Running, so "start" on a stopped service skips
            ' straight to the wait and start steps.
            Using svcController As New ServiceController(gInfo.ServiceName & "rc")
                If svcController.Status = ServiceControllerStatus.Running Then
                    svcController.Stop()
                End If
            End Using

            ' Polls every 250 ms for a process named like the service, pumping UI messages in
            ' between, so a new instance is not started while the old executable is still exiting.
            While System.Diagnostics.Process.GetProcessesByName(gInfo.ServiceName & "rc").Length > 0
                Thread.Sleep(250)
                MainDoEvents()
            End While

            ' For "start" and restart, a further 500 ms pause precedes the Start request; "stop"
            ' ends here with the service left stopped.
            If Not myOption = "stop" Then
                Thread.Sleep(500)

                Using svcController As New ServiceController(gInfo.ServiceName & "rc")
                    svcController.Start()
                End Using
            End If

            ' Hides the progress form before the modal result box appears; the Finally block
            ' repeats the call so it is also hidden after an exception or the remote refusal.
            MessageHide(True)

            Select Case myOption
                Case "start"
                    MessageBox.Show("Remote Control service started successfully!", "Remote Control", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Case "stop"
                    MessageBox.Show("Remote Control service stopped successfully!", "Remote Control", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Case Else
                    MessageBox.Show("Remote Control service restarted successfully!", "Remote Control", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Select
        Catch ex As Exception
            ' Any failure in stopping, waiting or starting shows only the exception text, and no
            ' success message follows.
            MessageBox.Show(ex.Message, "Remote Control", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            MessageHide(True)

            MainCursorDefault()
        End Try
    End Sub

    ''' <summary>
    ''' Same state mapping and change-only button update as the supervisor routine, using
    ''' gLastRemoteControlStatus and the "rc" service.
    ''' </summary>
    Friend Sub RefreshRemoteControlStatus()
        Try
            Dim iCurrentStatus As Integer = 0
            Using svcController As New ServiceController(gInfo.ServiceName & "rc")
                Select Case svcController.Status
                    Case ServiceControllerStatus.Stopped
                        iCurrentStatus = 0
                    Case ServiceControllerStatus.Running
                        iCurrentStatus = 1
                    Case Else
                        iCurrentStatus = 2
                End Select
            End Using

            If iCurrentStatus <> gLastRemoteControlStatus Then
                Select Case iCurrentStatus
                    Case 0
                        frmMain.tsRemoteControlStart.Enabled = True
                        frmMain.tsRemoteControlStop.Enabled = False
                        frmMain.tsRemoteControlRestart.Enabled = False
                    Case 1
                        frmMain.tsRemoteControlStart.Enabled = False
                        frmMain.tsRemoteControlStop.Enabled = True
                        frmMain.tsRemoteControlRestart.Enabled = True
                    Case 2
                        frmMain.tsRemoteControlStart.Enabled = False
                        frmMain.tsRemoteControlStop.Enabled = False
                        frmMain.tsRemoteControlRestart.Enabled = False
                End Select
                gLastRemoteControlStatus = iCurrentStatus
            End If
        Catch ex As Exception
            ' A failed status query, for example when the "rc" service is not installed, disables
            ' all three buttons and stores 2 so the next successful read that differs will
            ' re-enable them.
            frmMain.tsRemoteControlStart.Enabled = False
            frmMain.tsRemoteControlStop.Enabled = False
            frmMain.tsRemoteControlRestart.Enabled = False
            gLastRemoteControlStatus = 2
        End Try
    End Sub

    ''' <summary>
    ''' Same sequence as RestartRemoteControl for the service and process named with the "syslog"
    ''' suffix.
    ''' </summary>
    Friend Sub RestartSyslog(Optional ByVal myOption As String = "")
        MainCursorBusy()

        Try
            Select Case myOption
                Case "start"
                    frmMessage.lbMessage.Text = "Starting Syslog service..."
                Case "stop"
                    frmMessage.lbMessage.Text = "Stopping Syslog service..."
                Case Else
                    frmMessage.lbMessage.Text = "Restarting Syslog service..."
            End Select

            frmMessage.Show()
            frmMessage.Refresh()

            If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                Select Case myOption
                    Case "start"
                        MessageBox.Show("The Syslog service can only be started by user Admin on localhost", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Case "stop"
                        MessageBox.Show("The Syslog service can only be stopped by user Admin on localhost", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Case Else
                        MessageBox.Show("The Syslog service can only be restarted by user Admin on localhost", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Select

                Exit Sub
            End If

            Using svcController As New ServiceController(gInfo.ServiceName & "syslog")
                If svcController.Status = ServiceControllerStatus.Running Then
                    svcController.Stop()
                End If
            End Using

            ' Waits on the process name, not the service state, so the loop ends only once no
            ' process with that name remains.
            While System.Diagnostics.Process.GetProcessesByName(gInfo.ServiceName & "syslog").Length > 0
                Thread.Sleep(250)
                MainDoEvents()
            End While

            If Not myOption = "stop" Then
                Thread.Sleep(500)

                Using svcController As New ServiceController(gInfo.ServiceName & "syslog")
                    svcController.Start()
                End Using
            End If

            MessageHide(True)

            Select Case myOption
                Case "start"
                    MessageBox.Show("Syslog service started successfully!", "Syslog", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Case "stop"
                    MessageBox.Show("Syslog service stopped successfully!", "Syslog", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Case Else
                    MessageBox.Show("Syslog service restarted successfully!", "Syslog", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Syslog", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            MessageHide(True)

            MainCursorDefault()
        End Try
    End Sub

    ''' <summary>
    ''' Same state mapping and change-only update as the other Refresh routines, using
    ''' gLastSyslogStatus; the catch block disables all three syslog buttons and stores 2.
    ''' </summary>
    Friend Sub RefreshSyslogStatus()
        Try
            Dim iCurrentStatus As Integer = 0
            Using svcController As New ServiceController(gInfo.ServiceName & "syslog")
                Select Case svcController.Status
                    Case ServiceControllerStatus.Stopped
                        iCurrentStatus = 0
                    Case ServiceControllerStatus.Running
                        iCurrentStatus = 1
                    Case Else
                        iCurrentStatus = 2
                End Select
            End Using

            If iCurrentStatus <> gLastSyslogStatus Then
                Select Case iCurrentStatus
                    Case 0
                        frmMain.tsSyslogStart.Enabled = True
                        frmMain.tsSyslogStop.Enabled = False
                        frmMain.tsSyslogRestart.Enabled = False
                    Case 1
                        frmMain.tsSyslogStart.Enabled = False
                        frmMain.tsSyslogStop.Enabled = True
                        frmMain.tsSyslogRestart.Enabled = True
                    Case 2
                        frmMain.tsSyslogStart.Enabled = False
                        frmMain.tsSyslogStop.Enabled = False
                        frmMain.tsSyslogRestart.Enabled = False
                End Select
                gLastSyslogStatus = iCurrentStatus
            End If
        Catch ex As Exception
            frmMain.tsSyslogStart.Enabled = False
            frmMain.tsSyslogStop.Enabled = False
            frmMain.tsSyslogRestart.Enabled = False
            gLastSyslogStatus = 2
        End Try
    End Sub

    ''' <summary>
    ''' The five flags are only passed on to ConfigurationSave; when pools need initializing they
    ''' are not used and ConfigurationSave is not called here.
    ''' </summary>
    Friend Sub MainSave(ByVal bUpgrade As Boolean, ByVal Silent As Boolean, ByVal bSharedOnly As Boolean,
                        Optional bSaveVariables As Boolean = True, Optional bForceSharedSave As Boolean = False)
        Try
            Dim bPoolsNeedInitialize As Boolean = False
            ' The count is taken before SaveDiagramPools so a pool removed while saving the
            ' diagram can be detected afterwards.
            Dim iCurrentPools As Integer = gPools.Count

            SaveDiagramPools()

            ' A single pool whose varInitialized is False is enough to choose the initialization
            ' path, so the loop stops at the first one.
            For Each xPool As clsPool In gPools
                If Not xPool.varInitialized Then
                    bPoolsNeedInitialize = True
                    Exit For
                End If
            Next
            ' With 5 pools before SaveDiagramPools and 4 after, the count dropped and
            ' initialization is required even if every remaining pool is initialized.
            If iCurrentPools > gPools.Count Then bPoolsNeedInitialize = True
            If bPoolsNeedInitialize Then
                MessageBox.Show("There are Daemon Pools that are not initialized!" & vbCrLf & vbCrLf &
                    "Pools will now be initialized...", "Initializing Pools", MessageBoxButtons.OK,
                    MessageBoxIcon.Information)

                ' Only when ApplyPoolingInit reports success is the document reset and the
                ' supervisor restarted; on False nothing further is saved in this call.
                If ApplyPoolingInit(True) Then
                    gDocument.Reset()
                    RestartSupervisor("")
                End If
            Else
                ' Reached only when no pool was uninitialized and the pool count did not shrink.
                ConfigurationSave(bUpgrade, Silent, bSharedOnly, bSaveVariables, bForceSharedSave)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "MainSave", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Module
