' Keeps the three list views of the service-management form in step with the daemons' Windows
' services, either through a remote server session or on the local machine. UpdateServiceContent
' sets each item's look from its status. In local mode it uses ServiceInstalled and
' ServiceDisabled. In remote mode it decodes one status string in which each daemon owns one
' character position. The start and stop menu handlers pause the periodic refresh through the
' shared _refresh flag and act on the selected items of the list chosen by mouseIndex. They then
' clear statusChecksum and call RefreshServices, so the next remote update cannot be skipped as
' unchanged. Each item tag holds the service name before "::" and the caption for the second
' column after it.
Imports System.ServiceProcess
Imports ComponentOwl.BetterListView

Partial Public Class frmManageServices
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets icon key, first-column color, visibility and second-column text for daemon items. In
    ''' remote mode one call updates every daemon item and reassigns the ByRef myItem, so the
    ''' caller's variable is left on the last item visited. strServiceName and iDaemon are only used
    ''' in local mode. Items already marked not_installed or disabled are left untouched in both
    ''' modes.
    ''' </summary>
    Private Sub UpdateServiceContent(ByVal strServiceName As String, iDaemon As Integer, ByRef myItem As BetterListViewItem)
        Dim oSC As New ServiceController
        Try
            ' A remote connection whose server is "localhost" falls through to the local branch.
            If gRemoteConnected And Not frmMain.lRemoteServer = "localhost" Then
                If RemoteAlive() Then
                    Dim sStatus As String = frmMain.server.Task(frmMain.serverSessionID, "servicestatus", Nothing)
                    ' statusChecksum holds the last status string seen. When the server returns
                    ' the same string, no item is touched. Callers that need a fresh update clear
                    ' it first, as the start and stop handlers do.
                    If sStatus = statusChecksum Then
                        Exit Sub
                    Else
                        statusChecksum = sStatus
                    End If
                    wfInfo = ""
                    ' Daemons are spread ten per list. Daemon s maps to list1 index s-1 for 1 to
                    ' 10, list2 index s-11 for 11 to 20, and list3 index s-21 from 21 on. For
                    ' example, s = 12 is list2.Items(1).
                    For s = 1 To frmMain.serverNumDaemons
                        If s < 11 Then
                            myItem = list1.Items(s - 1)
                        ElseIf s > 10 And s < 21 Then
                            myItem = list2.Items(s - 11)
                        ElseIf s > 20 Then
                            myItem = list3.Items(s - 21)
                        End If
                        If myItem.ImageKey = "not_installed" Or myItem.ImageKey = "disabled" Then
                            'nop
                        Else
                            ' When the status contains "::::", its third "::::" field is an
                            ' "@@@"-separated list of per-daemon workflow texts, and entry s-1
                            ' belongs to this daemon. Without that marker no extra text is shown.
                            If sStatus.Contains("::::") Then
                                wfInfo = Split(Split(sStatus, "::::", -1, CompareMethod.Text)(2), "@@@", -1, CompareMethod.Text)(s - 1)
                            Else
                                wfInfo = ""
                            End If
                            ' Resets the second column to the caption after "::" in the tag, which
                            ' drops any detail line appended on an earlier pass.
                            myItem.SubItems(1).Text = Split(myItem.Tag.ToString, "::", -1, CompareMethod.Text)(1)
                            ' Character s-1 of the status string is this daemon's code: 0 not
                            ' installed, 1 disabled, 2 stopped, 3 running, 5 busy, 6 flushing, and
                            ' anything else pending. For example, a status beginning "32" makes
                            ' daemon 1 running and daemon 2 stopped.
                            Select Case sStatus.Substring(s - 1, 1)
                                Case "0" 'not installed
                                    myItem.SubItems(0).BackColor = Color.DarkGray
                                    myItem.ImageKey = "not_installed"
                                    ' Not-installed and disabled items are hidden only while the
                                    ' Hide Disabled menu item is checked.
                                    myItem.Visible = Not (mnuHideDisabled.Checked)
                                Case "1" 'disabled
                                    myItem.SubItems(0).BackColor = Color.Gray
                                    myItem.ImageKey = "disabled"
                                    myItem.Visible = Not (mnuHideDisabled.Checked)
                                Case "2" 'stopped
                                    myItem.SubItems(0).BackColor = Color.Maroon
                                    myItem.ImageKey = "stopped"
                                Case "3" 'running
                                    myItem.SubItems(0).BackColor = Color.DarkGreen
                                    myItem.ImageKey = "running"
                                Case "5" 'busy
                                    myItem.SubItems(0).BackColor = Color.Purple
                                    myItem.ImageKey = "busy"
                                    ' A busy daemon's workflow text picks a more specific icon
                                    ' when it begins with "Trigger" or "Flushing". The text is
                                    ' also appended as a second line under the caption.
                                    If wfInfo = "" Then
                                        'nop
                                    Else
                                        If wfInfo.StartsWith("Trigger") Then
                                            myItem.ImageKey = "trigger"
                                        ElseIf wfInfo.StartsWith("Flushing") Then
                                            myItem.ImageKey = "flushing"
                                        End If
                                        myItem.SubItems(1).Text &= ControlChars.NewLine & wfInfo
                                    End If
                                Case "6"
                                    myItem.SubItems(0).BackColor = Color.Blue
                                    myItem.ImageKey = "flushing"
                                Case Else
                                    myItem.SubItems(0).BackColor = Color.DarkGray
                                    myItem.ImageKey = "pending"
                            End Select
                            ' Pumps pending UI messages after each item so the form stays
                            ' responsive while all daemons are updated.
                            MainDoEvents()
                        End If
                    Next
                Else
                    RemoteDie()
                End If
            Else
                ' In local mode only the single myItem passed in is updated.
                If myItem.ImageKey = "not_installed" Or myItem.ImageKey = "disabled" Then
                    'nop
                Else
                    myItem.SubItems(1).Text = Split(myItem.Tag.ToString, "::", -1, CompareMethod.Text)(1)
                    ' Installation is checked before disabled state. A service that cannot be
                    ' queried is marked not_installed and is therefore skipped on later calls.
                    If ServiceInstalled(strServiceName, iDaemon) Then
                        If ServiceDisabled(strServiceName, iDaemon) Then
                            myItem.ImageKey = "disabled"
                            myItem.SubItems(0).BackColor = Color.Gray
                            myItem.Visible = Not (mnuHideDisabled.Checked)
                        Else
                            ' MachineName "." addresses the local computer.
                            oSC = New ServiceController
                            oSC.MachineName = "."
                            oSC.ServiceName = strServiceName
                            Select Case oSC.Status
                                Case ServiceControllerStatus.Running
                                    myItem.ImageKey = "running"
                                    myItem.SubItems(0).BackColor = Color.DarkGreen
                                    Dim sHealth As String = "healthy"
                                    Dim sTest As Object = Nothing
                                    Try
                                        Dim dt As DateTime
                                        ' LastAction in the daemon's registry key records its last
                                        ' activity. If the key or the value is missing, or the
                                        ' text does not parse, the exception is swallowed and
                                        ' health stays "healthy".
                                        Using rkAction As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Daemon" & iDaemon.ToString, False)
                                            sTest = rkAction.GetValue("LastAction")
                                        End Using
                                        If sTest.ToString <> "" Then
                                            ' The stamp must match day-month-year with 24-hour
                                            ' time exactly, read with the invariant culture.
                                            dt = DateTime.ParseExact(sTest, "dd-MM-yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture)
                                            Dim ts As TimeSpan = DateTime.Now.Subtract(dt)
                                            ' A stamp older than 30 minutes, for example 45
                                            ' minutes, marks the daemon stale. This only changes
                                            ' the busy color further down.
                                            If ts.TotalMinutes > 30 Then
                                                sHealth = "stale"
                                            End If
                                        End If
                                    Catch ex As Exception
                                    End Try
                                    Try
                                        ' StatInfo is read from the same daemon key and overwrites
                                        ' sTest. A failed read is ignored.
                                        Using rkStat As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Daemon" & iDaemon.ToString, False)
                                            sTest = rkStat.GetValue("StatInfo")
                                        End Using
                                    Catch ex As Exception
                                    End Try
                                    ' With no value in sTest the item keeps the plain running look
                                    ' set above.
                                    If sTest Is Nothing Then
                                    Else
                                        ' Field 1 is a code: -2 means flushing the log buffer, -3
                                        ' means trigger busy with optional detail in field 2, and
                                        ' -1 means busy without progress. Field 0 describes the
                                        ' workflow as "name]#[text". Any other field 1 value is
                                        ' shown as progress "field2/field1".
                                        Dim statInfos As String() = Split(sTest.ToString, MASTER_SEP_7, -1, CompareMethod.Text)
                                        If statInfos(1) = "-2" Then
                                            myItem.ImageKey = "flushing"
                                            myItem.SubItems(0).BackColor = Color.Blue
                                            myItem.SubItems(1).Text &= ControlChars.NewLine & "Flushing logbuffer..."
                                        ElseIf statInfos(1) = "-3" Then
                                            myItem.ImageKey = "trigger"
                                            myItem.SubItems(0).BackColor = Color.SteelBlue
                                            If statInfos(2) = "" Then
                                                myItem.SubItems(1).Text &= ControlChars.NewLine & "Trigger busy"
                                            Else
                                                myItem.SubItems(1).Text &= ControlChars.NewLine & "Trigger busy (" & statInfos(2) & ")"
                                            End If
                                        Else
                                            ' An empty field 0 leaves the item with the plain
                                            ' running look.
                                            If statInfos(0) <> "" And statInfos(1) = "-1" Then
                                                Try
                                                    ' Field 0 "A]#[B" becomes "[A] B". Without "]#[",
                                                    ' index 1 fails before anything is assigned, so the
                                                    ' catch leaves the item plain running.
                                                    wfInfo = "[" & Split(statInfos(0), "]#[", -1, CompareMethod.Text)(0) & "] " & Split(statInfos(0), "]#[", -1, CompareMethod.Text)(1)
                                                    myItem.ImageKey = "busy"
                                                    If sHealth = "stale" Then
                                                        ' A yellow-green color marks a busy daemon whose
                                                        ' LastAction is stale; purple marks a recent one.
                                                        myItem.SubItems(0).BackColor = Color.FromArgb(160, 195, 13)
                                                    Else
                                                        myItem.SubItems(0).BackColor = Color.Purple
                                                    End If
                                                    myItem.SubItems(1).Text &= ControlChars.NewLine & wfInfo
                                                Catch ex As Exception
                                                End Try
                                            ElseIf statInfos(0) <> "" And statInfos(1) <> "-1" Then
                                                Try
                                                    ' Field 0 "A]#[B", field 1 "10" and field 2 "3" give
                                                    ' "[A] B (3/10)".
                                                    wfInfo = "[" & Split(statInfos(0), "]#[", -1, CompareMethod.Text)(0) & "] " & Split(statInfos(0), "]#[", -1, CompareMethod.Text)(1) & " (" & statInfos(2) & "/" & statInfos(1) & ")"
                                                    myItem.ImageKey = "busy"
                                                    If sHealth = "stale" Then
                                                        myItem.SubItems(0).BackColor = Color.FromArgb(160, 195, 13)
                                                    Else
                                                        myItem.SubItems(0).BackColor = Color.Purple
                                                    End If
                                                    myItem.SubItems(1).Text &= ControlChars.NewLine & wfInfo
                                                Catch ex As Exception
                                                End Try
                                            End If
                                        End If
                                    End If
                                Case ServiceControllerStatus.Stopped
                                    myItem.ImageKey = "stopped"
                                    myItem.SubItems(0).BackColor = Color.Maroon
                                ' All four pending states share the same olive pending look.
                                Case ServiceControllerStatus.StartPending
                                    myItem.ImageKey = "pending"
                                    myItem.SubItems(0).BackColor = Color.Olive
                                Case ServiceControllerStatus.StopPending
                                    myItem.ImageKey = "pending"
                                    myItem.SubItems(0).BackColor = Color.Olive
                                Case ServiceControllerStatus.ContinuePending
                                    myItem.ImageKey = "pending"
                                    myItem.SubItems(0).BackColor = Color.Olive
                                Case ServiceControllerStatus.PausePending
                                    myItem.ImageKey = "pending"
                                    myItem.SubItems(0).BackColor = Color.Olive
                            End Select
                        End If
                    Else
                        'we concluded that the service is not installed
                        myItem.ImageKey = "not_installed"
                        myItem.SubItems(0).BackColor = Color.DarkGray
                        myItem.Visible = Not (mnuHideDisabled.Checked)
                    End If
                End If
            End If
        Catch ex As Exception
        Finally
            ' Runs on every exit, including the early Exit Sub on an unchanged status and after
            ' swallowed exceptions.
            MainDoEvents()
            oSC.Dispose()
        End Try
    End Sub


    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns whether the daemon's service exists. Remotely, character iDaemon-1 of the server
    ''' status is "0" only for a service that is not installed. Locally, reading Status throws for
    ''' an unknown service name, and that is turned into False. When the remote session is found
    ''' dead, the function returns the default False after RemoteDie.
    ''' </summary>
    Private Function ServiceInstalled(ByVal strServiceName As String, iDaemon As Integer) As Boolean
        If gRemoteConnected And Not frmMain.lRemoteServer = "localhost" Then
            If RemoteAlive() Then
                Dim sStatus As String = frmMain.server.Task(frmMain.serverSessionID, "servicestatus", Nothing)
                Dim sTest As String = sStatus.Substring(iDaemon - 1, 1)
                If sTest = "0" Then
                    ServiceInstalled = False
                Else
                    ServiceInstalled = True
                End If
            Else
                RemoteDie()
            End If
        Else
            Dim oSC As New ServiceController
            oSC.MachineName = "."
            oSC.ServiceName = strServiceName
            Try
                oSC.ServiceName = strServiceName
                ' The value is never used; reading Status is only a probe that throws when the
                ' service does not exist.
                Dim stCheck As ServiceControllerStatus = oSC.Status
                oSC.Dispose()
                ServiceInstalled = True
            Catch ex As Exception
                oSC.Dispose()
                ServiceInstalled = False
            End Try
        End If
    End Function

    ''' <summary>
    ''' Returns whether the daemon's service is disabled. Remotely, this is status code "1".
    ''' Locally, the Start value under the service's registry key is "4" for disabled startup. A
    ''' missing key makes GetValue return Nothing, so ToString throws and the catch returns False. A
    ''' dead remote session also yields the default False.
    ''' </summary>
    Friend Function ServiceDisabled(ByVal strServiceName As String, iDaemon As Integer) As Boolean
        If gRemoteConnected And Not frmMain.lRemoteServer = "localhost" Then
            If RemoteAlive() Then
                Dim sStatus As String = frmMain.server.Task(frmMain.serverSessionID, "servicestatus", Nothing)
                Dim sTest As String = sStatus.Substring(iDaemon - 1, 1)
                If sTest = "1" Then
                    Return True
                Else
                    Return False
                End If
            Else
                RemoteDie()
            End If
        Else
            Try
                If My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Services\" & strServiceName, "Start", "").ToString = "4" Then
                    Return True
                Else
                    Return False
                End If
            Catch ex As Exception
                Return False
            End Try
        End If
    End Function

    ''' <summary>
    ''' Starts the selected services in the list picked by mouseIndex (1, 2 or 3). Any other value
    ''' does nothing.
    ''' </summary>
    Private Sub mnuServiceStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuServiceStart.Click
        Try
            ' Clearing _refresh keeps the periodic refresh from changing items while services
            ' start. Wait4Refresh is called before any change, and the Finally block sets the flag
            ' back.
            _refresh = False
            Wait4Refresh()
            bQuiet = True
            stLabel.Text = "Starting service(s)....."
            Dim bRepeat As Boolean = True
            ' A pass is repeated until every ServiceStart call in it returns True, or until the
            ' user declines to retry. Each pass starts from the current selection again.
            Do While bRepeat
                ' Clearing statusChecksum makes the next remote update run even when the status
                ' string matches the last one seen.
                statusChecksum = ""
                bRepeat = False
                Select Case mouseIndex
                    Case 1
                        For Each item As BetterListViewItem In list1.SelectedItems
                            ' Skips items whose icon key from the last update shows them as
                            ' disabled, not installed or already running.
                            If Not item.ImageKey = "disabled" And Not item.ImageKey = "not_installed" And Not item.ImageKey = "running" Then
                                ' The service name is the part of the tag before "::". A False
                                ' result marks the pass for a retry.
                                If ServiceStart(Split(item.Tag.ToString, "::", -1, CompareMethod.Text)(0), item) Then
                                Else
                                    bRepeat = True
                                End If
                            End If
                        Next
                        ' RefreshServices after each pass lets a retry test the items' new icon
                        ' keys, so services that did start are not started again.
                        RefreshServices()
                    Case 2
                        For Each item As BetterListViewItem In list2.SelectedItems
                            If Not item.ImageKey = "disabled" And Not item.ImageKey = "not_installed" And Not item.ImageKey = "running" Then
                                If ServiceStart(Split(item.Tag.ToString, "::", -1, CompareMethod.Text)(0), item) Then
                                Else
                                    bRepeat = True
                                End If
                            End If
                        Next
                        RefreshServices()
                    Case 3
                        For Each item As BetterListViewItem In list3.SelectedItems
                            If Not item.ImageKey = "disabled" And Not item.ImageKey = "not_installed" And Not item.ImageKey = "running" Then
                                If ServiceStart(Split(item.Tag.ToString, "::", -1, CompareMethod.Text)(0), item) Then
                                Else
                                    bRepeat = True
                                End If
                            End If
                        Next
                        RefreshServices()
                End Select
                ' Choosing Cancel ends the loop even though some starts failed.
                If bRepeat AndAlso MessageBox.Show("Some daemons could not be started. Retry?", "Start Daemons", MessageBoxButtons.RetryCancel, MessageBoxIcon.Warning) <> Windows.Forms.DialogResult.Retry Then bRepeat = False
            Loop
        Catch ex As Exception
        Finally
            _refresh = True
            stLabel.Text = ""
        End Try
    End Sub

    ''' <summary>
    ''' Stops the selected services in the list picked by mouseIndex. Unlike start, there is no
    ''' prompt: passes repeat as long as any ServiceStop call in a pass returns False. Each new pass
    ''' only tries items whose refreshed icon is not stopped.
    ''' </summary>
    Private Sub mnuServiceStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuServiceStop.Click
        ' The busy cursor set here is restored in the Finally block together with _refresh and the
        ' status label.
        MainCursorBusy()
        Try
            _refresh = False
            Wait4Refresh()
            bQuiet = True
            statusChecksum = ""
            stLabel.Text = "Stopping service(s)....."
            Dim bRepeat As Boolean = True
            ' Each pass clears statusChecksum again so that RefreshServices at its end updates the
            ' items fully.
            Do While bRepeat
                statusChecksum = ""
                bRepeat = False
                Select Case mouseIndex
                    Case 1
                        For Each item As BetterListViewItem In list1.SelectedItems
                            ' Items already stopped, disabled or not installed are left alone. The
                            ' service name is the tag text before "::".
                            If Not item.ImageKey = "disabled" And Not item.ImageKey = "not_installed" And Not item.ImageKey = "stopped" Then
                                If ServiceStop(Split(item.Tag.ToString, "::", -1, CompareMethod.Text)(0), False, item) Then
                                Else
                                    bRepeat = True
                                End If
                            End If
                        Next
                        RefreshServices()
                    Case 2
                        For Each item As BetterListViewItem In list2.SelectedItems
                            If Not item.ImageKey = "disabled" And Not item.ImageKey = "not_installed" And Not item.ImageKey = "stopped" Then
                                If ServiceStop(Split(item.Tag.ToString, "::", -1, CompareMethod.Text)(0), False, item) Then
                                Else
                                    bRepeat = True
                                End If
                            End If
                        Next
                        RefreshServices()
                    Case 3
                        For Each item As BetterListViewItem In list3.SelectedItems
                            If Not item.ImageKey = "disabled" And Not item.ImageKey = "not_installed" And Not item.ImageKey = "stopped" Then
                                If ServiceStop(Split(item.Tag.ToString, "::", -1, CompareMethod.Text)(0), False, item) Then
                                Else
                                    bRepeat = True
                                End If
                            End If
                        Next
                        RefreshServices()
                End Select
            Loop
        Catch ex As Exception
        Finally
            _refresh = True
            stLabel.Text = ""
            MainCursorDefault()
        End Try
    End Sub

End Class
