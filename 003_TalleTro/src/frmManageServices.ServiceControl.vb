' Runs the service-control actions of the manage-services form: restarting the selected services,
' changing one service's description, and starting every eligible service in the three lists. Each
' action works in one of two ways. When a remote connection to a non-localhost server is active
' and RemoteAlive succeeds, it sends named tasks through frmMain.server with
' frmMain.serverSessionID. Otherwise it uses ServiceController and the registry on the local
' machine. The menu handlers clear _refresh and call Wait4Refresh before touching any service, set
' it back to True in Finally, and set bQuiet so the per-service helpers skip most of their own
' error boxes. ServiceRestart locally chains ServiceStop, with waiting, and ServiceStart, and that
' wait is bounded by tmrTimeout.
Imports ComponentFactory.Krypton.Navigator
Imports System.ServiceProcess
Partial Public Class frmManageServices
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' mouseIndex picks which list supplies the selection (1, 2 or 3); any other value runs one
    ''' empty pass. Only items whose ImageKey is "running" or "busy" are restarted, so stopped or
    ''' disabled selections are silently skipped.
    ''' </summary>
    Private Sub mnuServiceRestart_Click(sender As Object, e As System.EventArgs) Handles mnuServiceRestart.Click
        Dim bLoopExit As Boolean

        modManagerCommon.MainCursorBusy()

        Try
            statusChecksum = ""
            ' _refresh is cleared before Wait4Refresh and restored in Finally, so it is set back
            ' even if a restart throws.
            _refresh = False
            Wait4Refresh()

            ' With bQuiet set, ServiceStart, ServiceStop and ServiceRestart show no per-service
            ' failure box in the branches that check it, so a single retry prompt covers the whole
            ' batch.
            bQuiet = True
            stLabel.Text = "Restarting service(s)....."
            bLoopExit = True

            ' Each pass repeats while at least one selected service failed to restart and the
            ' user chooses to retry, then refreshes the list state.
            Do While bLoopExit
                statusChecksum = ""
                bLoopExit = False

                Select Case mouseIndex
                    Case 1
                        For Each myItem As ComponentOwl.BetterListView.BetterListViewItem In list1.SelectedItems
                            If CStr(myItem.ImageKey) = "running" Or CStr(myItem.ImageKey) = "busy" Then
                                ' The service name is the Tag text before the first "::"; for
                                ' example, a Tag of "Svc2::abc" gives "Svc2". ServiceRestart
                                ' returns False on failure and also when it catches an exception,
                                ' and either case requests another pass.
                                If Not ServiceRestart(Split(myItem.Tag.ToString, "::", -1, CompareMethod.Text)(0), myItem) Then
                                    bLoopExit = True
                                End If
                            End If
                        Next

                        ' RefreshServices runs after the list's pass, so the next retry pass sees
                        ' the updated image keys.
                        RefreshServices()

                    Case 2
                        For Each myItem As ComponentOwl.BetterListView.BetterListViewItem In list2.SelectedItems
                            If CStr(myItem.ImageKey) = "running" Or CStr(myItem.ImageKey) = "busy" Then
                                If Not ServiceRestart(Split(myItem.Tag.ToString, "::", -1, CompareMethod.Text)(0), myItem) Then
                                    bLoopExit = True
                                End If
                            End If
                        Next

                        RefreshServices()

                    Case 3
                        For Each myItem As ComponentOwl.BetterListView.BetterListViewItem In list3.SelectedItems
                            If CStr(myItem.ImageKey) = "running" Or CStr(myItem.ImageKey) = "busy" Then
                                If Not ServiceRestart(Split(myItem.Tag.ToString, "::", -1, CompareMethod.Text)(0), myItem) Then
                                    bLoopExit = True
                                End If
                            End If
                        Next

                        RefreshServices()
                End Select
                ' Cancel clears the flag and ends the loop. Retry keeps it True and repeats the
                ' pass over the same selection.
                If bLoopExit AndAlso MessageBox.Show("Some daemons could not be restarted. Retry?", "Restart Daemons", MessageBoxButtons.RetryCancel, MessageBoxIcon.Warning) <> System.Windows.Forms.DialogResult.Retry Then bLoopExit = False
            Loop

        Catch ex As Exception
            MessageBox.Show(ex.Message, "ServiceRestart", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            _refresh = True
            stLabel.Text = ""
            modManagerCommon.MainCursorDefault()
        End Try

    End Sub

    ''' <summary>
    ''' Only the first selected item of the chosen list is used. An empty selection makes
    ''' SelectedItems(0) throw, and the empty Catch discards that exception, so nothing is shown.
    ''' </summary>
    Private Sub mnuServiceChangeDescription_Click(sender As Object, e As System.EventArgs) Handles mnuServiceChangeDescription.Click
        Try
            _refresh = False
            Wait4Refresh()

            Select Case mouseIndex
                Case 1
                    ServiceChangeDescription(Split(list1.SelectedItems(0).Tag.ToString, "::", -1, CompareMethod.Text)(0))
                Case 2
                    ServiceChangeDescription(Split(list2.SelectedItems(0).Tag.ToString, "::", -1, CompareMethod.Text)(0))
                Case 3
                    ServiceChangeDescription(Split(list3.SelectedItems(0).Tag.ToString, "::", -1, CompareMethod.Text)(0))
            End Select

        Catch ex As Exception
        Finally
            _refresh = True
        End Try

    End Sub


    ''' <summary>
    ''' ServiceStop's wait loop watches tmrTimeout.Enabled, so the first tick after ServiceStop
    ''' restarts the timer ends that wait as a timeout.
    ''' </summary>
    Private Sub tmrTimeout_Tick(sender As System.Object, e As System.EventArgs) Handles tmrTimeout.Tick
        tmrTimeout.Enabled = False
    End Sub

    ''' <summary>
    ''' Returns the description, or the exception message if reading it fails. For a remote
    ''' instance, a status string containing "::::" is parsed locally instead of asking the server.
    ''' If RemoteAlive fails, RemoteDie is called and the function returns Nothing.
    ''' </summary>
    Private Function GetServiceDescription(ByVal strServiceName As String, ByVal sStatus As String, _
        ByVal iInstance As Integer) As String

        Try
            If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                If RemoteAlive() Then
                    ' ServiceChangeDescription passes an empty status, so for remote servers it
                    ' always goes to the "getservicedescription" task; iInstance matters only in
                    ' the parsing branch.
                    If sStatus = "" Or sStatus.Contains("::::") = False Then
                        Return frmMain.server.Task(frmMain.serverSessionID, "getservicedescription", New String() {strServiceName})

                    Else
                        ' Takes the text after the first "::::", splits it on "@@@" and picks the
                        ' 1-based iInstance entry. For example, "x::::DescA@@@DescB" with
                        ' iInstance 2 gives "DescB". An iInstance outside the list throws, and the
                        ' Catch returns that message.
                        Return Split(Split(sStatus, "::::", -1, CompareMethod.Text)(1), "@@@", -1, CompareMethod.Text)(iInstance - 1)

                    End If

                Else
                    RemoteDie()

                End If

            Else
                ' Registry.GetValue returns the service name when the Description value is
                ' missing. It returns Nothing when the key itself is missing, and the ToString
                ' call then throws into the Catch.
                Return My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Services\" & strServiceName, "Description", strServiceName).ToString()

            End If

        Catch ex As Exception
            Return ex.Message
        End Try

    End Function

    ''' <summary>
    ''' Returns True when the start succeeds. It also returns True when no start is needed: the
    ''' local service is running or disabled, or the remote status character is not "2". Exit Try, a
    ''' failed local Start and a caught exception all fall off the end and return False.
    ''' </summary>
    Private Function ServiceStart(ByVal strServiceName As String, ByRef myItem As ComponentOwl.BetterListView.BetterListViewItem) As Boolean
        Dim daemon As ServiceController = New ServiceController()

        Try
            myItem.ImageKey = "pending"
            myItem.SubItems(0).BackColor = Color.Olive

            If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                If RemoteAlive() Then
                    Dim iInstance As String
                    Dim xStatus As String
                    Dim xReturn As String

                    ' The instance is whatever follows gInfo.ServiceName's length in the name.
                    ' With gInfo.ServiceName "Svc" and "Svc3", it is "3", and Integer.Parse turns
                    ' it into index 2 of the status string, which holds one character per
                    ' instance.
                    iInstance = strServiceName.Substring(gInfo.ServiceName.Length, strServiceName.Length - gInfo.ServiceName.Length)
                    xStatus = frmMain.server.Task(frmMain.serverSessionID, "servicestatus", Nothing)
                    If xStatus <> "" Then
                        ' A non-numeric suffix, or an instance beyond the status string's length,
                        ' throws here. The outer Catch then shows a box even in quiet mode, and
                        ' the function returns False.
                        xStatus = xStatus.Substring(Integer.Parse(iInstance) - 1, 1)
                    End If

                    If xStatus = "" Then
                        Exit Try

                    ElseIf xStatus = "2" Then
                        stLabel.Text = "Starting " & strServiceName & "....."
                        ' MainDoEvents lets the status label repaint before the blocking server
                        ' call.
                        modManagerCommon.MainDoEvents()

                        Dim bReturn As Boolean = False
                        xReturn = frmMain.server.Task(frmMain.serverSessionID, "startservice", New String() {iInstance})

                        If xReturn = "1" Then
                            bReturn = True

                        ElseIf bQuiet = False Then
                            MessageBox.Show("Error starting " & strServiceName, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                        End If

                        Return bReturn
                    Else
                        Return True
                    End If

                Else
                    RemoteDie()
                End If

            Else
                ' "." targets the local machine. Reading Status for a service name that does not
                ' exist throws into the outer Catch.
                daemon.MachineName = "."
                daemon.ServiceName = strServiceName

                ' Because And does not short-circuit, ServiceDisabled is always evaluated, even
                ' for a service that is already running.
                If daemon.Status <> ServiceControllerStatus.Running And ServiceDisabled(strServiceName, Nothing) = False Then
                    stLabel.Text = "Starting " & strServiceName & "....."
                    modManagerCommon.MainDoEvents()

                    Try
                        ' A failed Start is reported unless quiet and falls through, so the
                        ' function returns False.
                        daemon.Start()
                        ' Start returns once the request is accepted; this does not wait for the
                        ' Running status.
                        Return True
                    Catch ex As Exception
                        If bQuiet = False Then
                            MessageBox.Show(ex.Message, "DaemonStart", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If
                    End Try
                Else
                    Return True
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "DaemonStart", MessageBoxButtons.OK, MessageBoxIcon.Error)

        Finally
            ' In quiet mode the "Starting ..." text stays on the label, and the calling handler
            ' clears it.
            daemon.Dispose()
            If bQuiet = False Then
                stLabel.Text = ""
            End If

        End Try

    End Function

    ''' <summary>
    ''' Uses the same True/False rules as ServiceStart. Remote status characters "3", "4" or "5"
    ''' trigger the stop, and locally any status other than Stopped does. With bWait False, the
    ''' local path exits after requesting the stop and returns False.
    ''' </summary>
    Private Function ServiceStop(ByVal strServiceName As String, ByVal bWait As Boolean, ByRef myItem As ComponentOwl.BetterListView.BetterListViewItem) As Boolean
        Dim daemon As ServiceController = New ServiceController()

        Try
            myItem.ImageKey = "pending"
            myItem.SubItems(0).BackColor = Color.Olive

            If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                If RemoteAlive() Then
                    Dim iInstance As String
                    Dim xStatus As String
                    Dim xReturn As String

                    iInstance = strServiceName.Substring(gInfo.ServiceName.Length, strServiceName.Length - gInfo.ServiceName.Length)
                    xStatus = frmMain.server.Task(frmMain.serverSessionID, "servicestatus", Nothing)
                    If xStatus <> "" Then
                        xStatus = xStatus.Substring(Integer.Parse(iInstance) - 1, 1)
                    End If

                    If xStatus = "" Then
                        Exit Try

                    ElseIf xStatus = "3" OrElse xStatus = "4" OrElse xStatus = "5" Then
                        stLabel.Text = "Stopping " & strServiceName & "....."
                        modManagerCommon.MainDoEvents()

                        Dim bReturn As Boolean = False
                        xReturn = frmMain.server.Task(frmMain.serverSessionID, "stopservice", New String() {iInstance})

                        If xReturn = "1" Then
                            bReturn = True

                        ElseIf bQuiet = False Then
                            MessageBox.Show("Error stopping " & strServiceName, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                        End If

                        Return bReturn
                    Else
                        Return True
                    End If

                Else
                    RemoteDie()
                End If

            Else
                daemon.MachineName = "."
                daemon.ServiceName = strServiceName

                If daemon.Status <> ServiceControllerStatus.Stopped And ServiceDisabled(strServiceName, Nothing) = False Then
                    stLabel.Text = "Stopping " & strServiceName & "....."
                    modManagerCommon.MainDoEvents()

                    ' Disabling and then re-enabling the timer restarts its interval from zero, so
                    ' each stop gets a full timeout window.
                    tmrTimeout.Enabled = False
                    tmrTimeout.Enabled = True
                    daemon.Stop()

                    If Not bWait Then Exit Try

                    ' The loop polls every 100 ms. MainDoEvents is needed so the timer's Tick can
                    ' run on the UI thread; without it the timeout could never end the loop. A
                    ' fresh controller is built on each pass because a ServiceController caches
                    ' its status until refreshed.
                    Do While daemon.Status <> ServiceControllerStatus.Stopped And tmrTimeout.Enabled
                        System.Threading.Thread.Sleep(100)
                        modManagerCommon.MainDoEvents()

                        daemon.Dispose()
                        daemon = New ServiceController()
                        daemon.MachineName = "."
                        daemon.ServiceName = strServiceName
                    Loop

                    ' This last controller is used only for ServiceName in the timeout message.
                    daemon.Dispose()
                    daemon = New ServiceController()
                    daemon.MachineName = "."
                    daemon.ServiceName = strServiceName

                    ' A disabled timer means the loop ended on the timeout rather than on Stopped,
                    ' so False is returned.
                    If tmrTimeout.Enabled = False Then
                        If bQuiet = False Then
                            MessageBox.Show("Timeout stopping [" & daemon.ServiceName & "]!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If
                        Return False
                    Else
                        Return True
                    End If

                Else
                    Return True
                End If
            End If

        Catch ex As Exception
            ' Unlike ServiceStart's outer Catch, this one respects bQuiet.
            If bQuiet = False Then
                MessageBox.Show(ex.Message, "DaemonStop", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Finally
            daemon.Dispose()
            If bQuiet = False Then
                stLabel.Text = ""
            End If

        End Try

    End Function

    ''' <summary>
    ''' Remotely, this sends one "restartservice" task with the instance suffix as an unparsed
    ''' string. Locally, it returns False for a service that is already stopped or disabled, unlike
    ''' ServiceStart, which reports those cases as True. Caught exceptions are always shown and also
    ''' return False.
    ''' </summary>
    Private Function ServiceRestart(ByVal strServiceName As String, ByRef myItem As ComponentOwl.BetterListView.BetterListViewItem) As Boolean

        Try
            myItem.ImageKey = "pending"
            myItem.SubItems(0).BackColor = Color.Olive

            If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                If RemoteAlive() Then
                    Dim iInstance As String
                    Dim xReturn As String

                    iInstance = strServiceName.Substring(gInfo.ServiceName.Length, strServiceName.Length - gInfo.ServiceName.Length)
                    xReturn = frmMain.server.Task(frmMain.serverSessionID, "restartservice", New String() {iInstance})

                    If xReturn = "1" Then
                        Return True
                    Else
                        If bQuiet = False Then
                            MessageBox.Show("Error restarting " & strServiceName, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If
                        Return False
                    End If

                Else
                    RemoteDie()

                End If

            Else
                ' This controller is used only for the status check; ServiceStop and ServiceStart
                ' create and dispose their own.
                Using daemon As ServiceController = New ServiceController()
                    daemon.MachineName = "."
                    daemon.ServiceName = strServiceName

                    If daemon.Status <> ServiceControllerStatus.Stopped And ServiceDisabled(strServiceName, Nothing) = False Then
                        ' Stopping with bWait True means the start is attempted only after the
                        ' service reports Stopped. A timeout returns False without starting it.
                        If ServiceStop(strServiceName, True, myItem) Then
                            modManagerCommon.MainDoEvents()
                            Return ServiceStart(strServiceName, myItem)
                        Else
                            Return False
                        End If

                    Else
                        Return False
                    End If
                End Using
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "DaemonRestart", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Function

    ''' <summary>
    ''' Acts only while the menu item is enabled. The prompt is pre-filled with the current
    ''' description, and after GetUserInput returns True the new text is read from gUserInput.
    ''' </summary>
    Private Sub ServiceChangeDescription(ByVal strServiceName As String)

        Try
            If mnuServiceChangeDescription.Enabled Then
                If GetUserInput("Change Description", "Daemon Description :", GetServiceDescription(strServiceName, "", Nothing)) Then
                    If (gRemoteConnected And frmMain.lRemoteServer <> "localhost") Then
                        If RemoteAlive() Then
                            Dim xReturn As String = frmMain.server.Task(frmMain.serverSessionID, "setservicedescription", New String() {strServiceName, gUserInput})
                            ' A remote reply other than "1" only raises a warning; the navigator,
                            ' status strip and service list below are still updated.
                            If xReturn <> "1" Then
                                MessageBox.Show("Could not change description for " & strServiceName & " on [" & frmMain.lRemoteServer & "]!", "Change Service Description", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            End If

                        Else
                            RemoteDie()
                        End If

                    Else
                        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Services\" & strServiceName, "Description", gUserInput)
                        gStartup = False
                        frmMain.txtDaemonDescription.Text = gUserInput
                        gStartup = True
                    End If

                    'update the navDaemon
                    For Each kNavigatorPage As KryptonPage In frmMain.navDaemons.Pages
                        ' Pages are matched by "#" plus the instance suffix padded to two digits.
                        ' For example, "Svc3" with gInfo.ServiceName "Svc" looks for "#03". Only
                        ' the first matching page gets the new tooltip.
                        If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                            ' In the remote branch the name also carries the gInfo.ServiceName
                            ' prefix, so only the instance part is padded.
                            If kNavigatorPage.Text.Contains("#" & strServiceName.Substring(gInfo.ServiceName.Length, strServiceName.Length - gInfo.ServiceName.Length).PadLeft(2, "0")) Then
                                kNavigatorPage.ToolTipBody = gUserInput
                                Exit For
                            End If
                        Else
                            If kNavigatorPage.Text.Contains("#" & strServiceName.Substring(gInfo.ServiceName.Length, strServiceName.Length - gInfo.ServiceName.Length).PadLeft(2, "0")) Then
                                kNavigatorPage.ToolTipBody = gUserInput
                                Exit For
                            End If
                        End If
                    Next

                    'update statusDeamons toolstrip
                    For Each kStatus In frmMain.statusDaemons.Items
                        ' The status strip item is found with the same "#NN" match as the
                        ' navigator pages, and only the first match is updated.
                        If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                            If kStatus.Text.Contains("#" & strServiceName.Substring(gInfo.ServiceName.Length, strServiceName.Length - gInfo.ServiceName.Length).PadLeft(2, "0")) Then
                                kStatus.ToolTipText = gUserInput
                                Exit For
                            End If
                        Else
                            If kStatus.Text.Contains("#" & strServiceName.Substring(gInfo.ServiceName.Length, strServiceName.Length - gInfo.ServiceName.Length).PadLeft(2, "0")) Then
                                kStatus.ToolTipText = gUserInput
                                Exit For
                            End If
                        End If
                    Next

                    gDocument.Changed()

                    ' The list is reloaded with refreshing paused so the new description shows.
                    ' The calling handler's Finally then sets _refresh True again.
                    _refresh = False
                    Wait4Refresh()
                    LoadServices()
                    _refresh = True

                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "ServiceChangeDescription", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub


    ''' <summary>
    ''' Starts every item in all three lists whose ImageKey is not "disabled", "not_installed" or
    ''' "running", so "busy", "pending" and stopped items are included. It proceeds only after a Yes
    ''' confirmation, and passes repeat while failures remain and Retry is chosen.
    ''' </summary>
    Private Sub mnuStartAll_Click(sender As Object, e As System.EventArgs) Handles mnuStartAll.Click
        Dim bLoopExit As Boolean

        _refresh = False
        Wait4Refresh()

        modManagerCommon.MainCursorBusy()

        Try
            If MessageBox.Show("Are you sure you want to start all daemon?", "Start Daemons", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                stLabel.Text = "Starting daemons....."
                modManagerCommon.MainDoEvents()

                list1.SelectedItems.Clear()
                list2.SelectedItems.Clear()
                list3.SelectedItems.Clear()

                bQuiet = True
                bLoopExit = True

                ' Passes repeat while any eligible service in any of the three lists failed to
                ' start and the user chooses to retry.
                Do While bLoopExit
                    statusChecksum = ""
                    bLoopExit = False

                    For Each myItem As ComponentOwl.BetterListView.BetterListViewItem In list1.Items
                        If myItem.ImageKey <> "disabled" And myItem.ImageKey <> "not_installed" And myItem.ImageKey <> "running" Then
                            ' The name again comes from the Tag text before the first "::".
                            ' ServiceStart returns False on failure, and also after an empty
                            ' remote status or a caught exception.
                            If Not ServiceStart(Split(myItem.Tag.ToString, "::", -1, CompareMethod.Text)(0), myItem) Then
                                bLoopExit = True
                            End If
                        End If
                    Next

                    RefreshServices()

                    For Each myItem As ComponentOwl.BetterListView.BetterListViewItem In list2.Items
                        If myItem.ImageKey <> "disabled" And myItem.ImageKey <> "not_installed" And myItem.ImageKey <> "running" Then
                            If Not ServiceStart(Split(myItem.Tag.ToString, "::", -1, CompareMethod.Text)(0), myItem) Then
                                bLoopExit = True
                            End If
                        End If
                    Next

                    RefreshServices()

                    For Each myItem As ComponentOwl.BetterListView.BetterListViewItem In list3.Items
                        If myItem.ImageKey <> "disabled" And myItem.ImageKey <> "not_installed" And myItem.ImageKey <> "running" Then
                            If Not ServiceStart(Split(myItem.Tag.ToString, "::", -1, CompareMethod.Text)(0), myItem) Then
                                bLoopExit = True
                            End If
                        End If
                    Next

                    RefreshServices()

                    ' A retry pass starts again from list1 and skips items that now show
                    ' "running", because RefreshServices has updated their keys.
                    If bLoopExit AndAlso MessageBox.Show("Some daemons could not be started. Retry?", "Start Daemons", MessageBoxButtons.RetryCancel, MessageBoxIcon.Warning) <> System.Windows.Forms.DialogResult.Retry Then bLoopExit = False
                Loop
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "StartAll", MessageBoxButtons.OK, MessageBoxIcon.Error)

        Finally
            stLabel.Text = ""
            modManagerCommon.MainCursorDefault()
            _refresh = True
        End Try

    End Sub


End Class
