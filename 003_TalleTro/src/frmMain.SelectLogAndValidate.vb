' Maps the log chosen in the main window to a log file path and hands it to LogInit, and routes
' the two workflow-validation menu items to one shared routine. SelectLog stores the choice in
' gSelectLog. Only while gStartup is True does it build gLogfile from a base directory. On a live
' remote connection to a server other than localhost, that directory comes from the server's
' "logdirectory" task; otherwise it comes from gConfiguration.LogDirectory. The path's shape
' depends on the log type, on whether a pool is active, and on the selected navPoolMembers page or
' the dInstance number. LogInit is called only after gLogfile has been assigned, and the remote
' branches also raise bForceLogUpdate first.
Option Strict Off
Option Explicit On

Imports System.Text.RegularExpressions

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Selecteer de log en set de namespace variabelen
    ''' </summary>
    Private Sub SelectLog(ByVal selectLog As String)
        ' Any exception raised while building the path or starting the log, including a failing
        ' server call, is caught below and shown in a message box. Exit Try acts as an early
        ' return that leaves gLogfile unchanged.
        Try

            ' The choice is stored even when gStartup is False, so gSelectLog holds the latest
            ' selection, while the path and the log view are rebuilt only when gStartup is True.
            gSelectLog = selectLog
            'Scherm is aan het opstarten, geen updates tijdens het opstarten
            If gStartup Then
                'maak een variabele voor de logdirectory
                Dim lLogFile As String

                'kijk naar het type log
                Select Case gSelectLog
                    ' A single space stands for "no log": the navigator is hidden and gLogfile is
                    ' cleared, and LogInit is not called for this case.
                    Case " "
                        'Geen log
                        navPoolMembers.Visible = False
                        gLogfile = ""
                    ' The combined log is kept per pool as <dir>\<pool>\AllNN.log or, with no
                    ' active pool, per daemon instance as <dir>\DaemonNN\All.log, where NN is a
                    ' two-digit member or instance number.
                    Case "@All.log"
                        ' The navigator is shown when a pool is active, and the branch below is
                        ' then chosen by reading Visible back. WinForms reports Visible as False
                        ' while the form itself is not yet shown, and in that case the dInstance
                        ' number is used instead of the page text.
                        If gActivePool IsNot Nothing Then
                            navPoolMembers.Visible = True
                        Else
                            navPoolMembers.Visible = False
                        End If
                        ' Only a remote server other than localhost supplies its own base
                        ' directory; localhost or no remote connection falls back to the local
                        ' configuration below.
                        If gRemoteConnected And lRemoteServer <> "localhost" Then
                            If RemoteAlive() Then
                                ' The server's "logdirectory" task returns the log root on the
                                ' server machine, so the resulting path refers to the server's
                                ' file system. An empty reply ends the method without touching
                                ' gLogfile.
                                lLogFile = server.Task(serverSessionID, "logdirectory", Nothing)
                                If lLogFile = "" Then
                                    Exit Try
                                End If
                                If navPoolMembers.Visible Then
                                    If gActivePool IsNot Nothing Then
                                        ' The pattern ".*(..)$" keeps only the last two characters
                                        ' of the selected page's text. For example, page "Member
                                        ' 03" with pool "P1" gives "<dir>\P1\All03.log". Text
                                        ' shorter than two characters does not match and is used
                                        ' whole.
                                        gLogfile = lLogFile & "\" & gActivePool.varName & "\" & "All" & Regex.Replace(navPoolMembers.SelectedPage.Text, ".*(..)$", "$1") & ".log"
                                    Else
                                        gLogfile = lLogFile & "\Daemon" & Regex.Replace(navPoolMembers.SelectedPage.Text, ".*(..)$", "$1") & "\All.log"
                                    End If
                                Else
                                    If gActivePool IsNot Nothing Then
                                        ' PadLeft(2, "0"c) turns instance "3" into "03" and leaves
                                        ' "12" as it is, giving "<dir>\P1\All03.log". Longer
                                        ' values are not shortened.
                                        gLogfile = lLogFile & "\" & gActivePool.varName & "\" & "All" & dInstance.PadLeft(2, "0"c) & ".log"
                                    Else
                                        ' Without an active pool, the instance number names the
                                        ' daemon folder instead of the file, e.g.
                                        ' "<dir>\Daemon03\All.log".
                                        gLogfile = lLogFile & "\Daemon" & dInstance.PadLeft(2, "0"c) & "\All.log"
                                    End If
                                End If
                                ' Only the remote branches raise bForceLogUpdate before LogInit;
                                ' the local branch calls LogInit without setting it.
                                bForceLogUpdate = True
                                LogInit()
                            Else
                                ' A remote session that no longer answers is handed to RemoteDie,
                                ' and no new path is set.
                                RemoteDie()
                            End If
                        Else
                            ' An empty configured directory means there is no local log location,
                            ' so the method ends and the previous gLogfile stays in place.
                            If gConfiguration.LogDirectory = "" Then Exit Try
                            If navPoolMembers.Visible Then
                                If gActivePool IsNot Nothing Then
                                    gLogfile = gConfiguration.LogDirectory & "\" & gActivePool.varName & "\" & "All" & Regex.Replace(navPoolMembers.SelectedPage.Text, ".*(..)$", "$1") & ".log"
                                Else
                                    gLogfile = gConfiguration.LogDirectory & "\Daemon" & Regex.Replace(navPoolMembers.SelectedPage.Text, ".*(..)$", "$1") & "\All.log"
                                End If
                            Else
                                If gActivePool IsNot Nothing Then
                                    gLogfile = gConfiguration.LogDirectory & "\" & gActivePool.varName & "\" & "All" & dInstance.PadLeft(2, "0"c) & ".log"
                                Else
                                    gLogfile = gConfiguration.LogDirectory & "\Daemon" & dInstance.PadLeft(2, "0"c) & "\All.log"
                                End If
                            End If
                            LogInit()
                        End If
                    ' System logs are split per day into year\MM\dd folders taken from the local
                    ' clock, with month and day zero-padded, e.g. month 7 becomes "07". The member
                    ' or instance number goes into the file name for pools (SystemNN.log) or into
                    ' the Daemon folder name otherwise.
                    Case "@System"
                        If gActivePool IsNot Nothing Then
                            navPoolMembers.Visible = True
                        Else
                            navPoolMembers.Visible = False
                        End If
                        If gRemoteConnected And lRemoteServer <> "localhost" Then
                            If RemoteAlive() Then
                                lLogFile = server.Task(serverSessionID, "logdirectory", Nothing)
                                If lLogFile = "" Then
                                    Exit Try
                                End If
                                If navPoolMembers.Visible Then
                                    If gActivePool IsNot Nothing Then
                                        gLogfile = lLogFile & "\" & gActivePool.varName & "\" & Date.Now.Year.ToString & "\" & Date.Now.Month.ToString.PadLeft(2, "0"c) & "\" & Date.Now.Day.ToString.PadLeft(2, "0"c) & "\System" & Regex.Replace(navPoolMembers.SelectedPage.Text, ".*(..)$", "$1") & ".log"
                                    Else
                                        ' Without an active pool, the page's last two characters
                                        ' name the daemon folder, e.g. page "Member 03" gives
                                        ' "<dir>\Daemon03\<year>\<MM>\<dd>\System.log".
                                        gLogfile = lLogFile & "\Daemon" & Regex.Replace(navPoolMembers.SelectedPage.Text, ".*(..)$", "$1") & "\" & Date.Now.Year.ToString & "\" & Date.Now.Month.ToString.PadLeft(2, "0"c) & "\" & Date.Now.Day.ToString.PadLeft(2, "0"c) & "\System.log"
                                    End If
                                Else
                                    If gActivePool IsNot Nothing Then
                                        gLogfile = lLogFile & "\" & gActivePool.varName & "\" & Date.Now.Year.ToString & "\" & Date.Now.Month.ToString.PadLeft(2, "0"c) & "\" & Date.Now.Day.ToString.PadLeft(2, "0"c) & "\System" & dInstance.PadLeft(2, "0"c) & ".log"
                                    Else
                                        gLogfile = lLogFile & "\Daemon" & dInstance.PadLeft(2, "0"c) & "\" & Date.Now.Year.ToString & "\" & Date.Now.Month.ToString.PadLeft(2, "0"c) & "\" & Date.Now.Day.ToString.PadLeft(2, "0"c) & "\System.log"
                                    End If
                                End If
                                bForceLogUpdate = True
                                LogInit()
                            Else
                                RemoteDie()
                            End If
                        Else
                            ' The local branch builds the same four path shapes as the remote one,
                            ' only from the configured directory.
                            If gConfiguration.LogDirectory = "" Then Exit Try
                            If navPoolMembers.Visible Then
                                If gActivePool IsNot Nothing Then
                                    gLogfile = gConfiguration.LogDirectory & "\" & gActivePool.varName & "\" & Date.Now.Year.ToString & "\" & Date.Now.Month.ToString.PadLeft(2, "0"c) & "\" & Date.Now.Day.ToString.PadLeft(2, "0"c) & "\System" & Regex.Replace(navPoolMembers.SelectedPage.Text, ".*(..)$", "$1") & ".log"
                                Else
                                    gLogfile = gConfiguration.LogDirectory & "\Daemon" & Regex.Replace(navPoolMembers.SelectedPage.Text, ".*(..)$", "$1") & "\" & Date.Now.Year.ToString & "\" & Date.Now.Month.ToString.PadLeft(2, "0"c) & "\" & Date.Now.Day.ToString.PadLeft(2, "0"c) & "\System.log"
                                End If
                            Else
                                If gActivePool IsNot Nothing Then
                                    gLogfile = gConfiguration.LogDirectory & "\" & gActivePool.varName & "\" & Date.Now.Year.ToString & "\" & Date.Now.Month.ToString.PadLeft(2, "0"c) & "\" & Date.Now.Day.ToString.PadLeft(2, "0"c) & "\System" & dInstance.PadLeft(2, "0"c) & ".log"
                                Else
                                    gLogfile = gConfiguration.LogDirectory & "\Daemon" & dInstance.PadLeft(2, "0"c) & "\" & Date.Now.Year.ToString & "\" & Date.Now.Month.ToString.PadLeft(2, "0"c) & "\" & Date.Now.Day.ToString.PadLeft(2, "0"c) & "\System.log"
                                End If
                            End If
                            LogInit()
                        End If
                    ' Debug logs use the same daily folder layout and number placement as the
                    ' System case, with "Debug" in place of "System" in the file name.
                    Case "@Debug"
                        If gActivePool IsNot Nothing Then
                            navPoolMembers.Visible = True
                        Else
                            navPoolMembers.Visible = False
                        End If
                        If gRemoteConnected And lRemoteServer <> "localhost" Then
                            If RemoteAlive() Then
                                lLogFile = server.Task(serverSessionID, "logdirectory", Nothing)
                                If lLogFile = "" Then
                                    Exit Try
                                End If
                                If navPoolMembers.Visible Then
                                    If gActivePool IsNot Nothing Then
                                        gLogfile = lLogFile & "\" & gActivePool.varName & "\" & Date.Now.Year.ToString & "\" & Date.Now.Month.ToString.PadLeft(2, "0"c) & "\" & Date.Now.Day.ToString.PadLeft(2, "0"c) & "\Debug" & Regex.Replace(navPoolMembers.SelectedPage.Text, ".*(..)$", "$1") & ".log"
                                    Else
                                        gLogfile = lLogFile & "\Daemon" & Regex.Replace(navPoolMembers.SelectedPage.Text, ".*(..)$", "$1") & "\" & Date.Now.Year.ToString & "\" & Date.Now.Month.ToString.PadLeft(2, "0"c) & "\" & Date.Now.Day.ToString.PadLeft(2, "0"c) & "\Debug.log"
                                    End If
                                Else
                                    If gActivePool IsNot Nothing Then
                                        gLogfile = lLogFile & "\" & gActivePool.varName & "\" & Date.Now.Year.ToString & "\" & Date.Now.Month.ToString.PadLeft(2, "0"c) & "\" & Date.Now.Day.ToString.PadLeft(2, "0"c) & "\Debug" & dInstance.PadLeft(2, "0"c) & ".log"
                                    Else
                                        gLogfile = lLogFile & "\Daemon" & dInstance.PadLeft(2, "0"c) & "\" & Date.Now.Year.ToString & "\" & Date.Now.Month.ToString.PadLeft(2, "0"c) & "\" & Date.Now.Day.ToString.PadLeft(2, "0"c) & "\Debug.log"
                                    End If
                                End If
                                bForceLogUpdate = True
                                LogInit()
                            Else
                                RemoteDie()
                            End If
                        Else
                            If gConfiguration.LogDirectory = "" Then Exit Try
                            If navPoolMembers.Visible Then
                                If gActivePool IsNot Nothing Then
                                    gLogfile = gConfiguration.LogDirectory & "\" & gActivePool.varName & "\" & Date.Now.Year.ToString & "\" & Date.Now.Month.ToString.PadLeft(2, "0"c) & "\" & Date.Now.Day.ToString.PadLeft(2, "0"c) & "\Debug" & Regex.Replace(navPoolMembers.SelectedPage.Text, ".*(..)$", "$1") & ".log"
                                Else
                                    gLogfile = gConfiguration.LogDirectory & "\Daemon" & Regex.Replace(navPoolMembers.SelectedPage.Text, ".*(..)$", "$1") & "\" & Date.Now.Year.ToString & "\" & Date.Now.Month.ToString.PadLeft(2, "0"c) & "\" & Date.Now.Day.ToString.PadLeft(2, "0"c) & "\Debug.log"
                                End If
                            Else
                                If gActivePool IsNot Nothing Then
                                    gLogfile = gConfiguration.LogDirectory & "\" & gActivePool.varName & "\" & Date.Now.Year.ToString & "\" & Date.Now.Month.ToString.PadLeft(2, "0"c) & "\" & Date.Now.Day.ToString.PadLeft(2, "0"c) & "\Debug" & dInstance.PadLeft(2, "0"c) & ".log"
                                Else
                                    gLogfile = gConfiguration.LogDirectory & "\Daemon" & dInstance.PadLeft(2, "0"c) & "\" & Date.Now.Year.ToString & "\" & Date.Now.Month.ToString.PadLeft(2, "0"c) & "\" & Date.Now.Day.ToString.PadLeft(2, "0"c) & "\Debug.log"
                                End If
                            End If
                            LogInit()
                        End If
                    ' The workflow overview has no file of its own: gLogfile keeps whatever the
                    ' previous selection set, and LogInit runs without the remote or directory
                    ' checks used elsewhere.
                    Case "@Active Workflow Overview"
                        'zet de navigator op onzichtbaar
                        navPoolMembers.Visible = False
                        LogInit()
                    ' Service-wide logs sit directly in the base directory and are named after
                    ' gInfo.ServiceName plus a fixed suffix, e.g. service "Svc" gives
                    ' "<dir>\Svcsv.log". No pool or instance number applies, so the navigator
                    ' stays hidden.
                    Case "@Supervisor"
                        'zet de navigator op onzichtbaar
                        navPoolMembers.Visible = False
                        'kijk of we een remote sessie hebben
                        If gRemoteConnected And lRemoteServer <> "localhost" Then
                            If RemoteAlive() Then
                                lLogFile = server.Task(serverSessionID, "logdirectory", Nothing)
                                If lLogFile = "" Then
                                    Exit Try
                                End If
                                ' The server's directory is used as returned, so this path lives
                                ' on the server machine.
                                gLogfile = lLogFile & "\" & gInfo.ServiceName & "sv.log"
                                'zet de loglines klaar
                                bForceLogUpdate = True
                                LogInit()
                            Else
                                RemoteDie()
                            End If
                        Else
                            If gConfiguration.LogDirectory = "" Then Exit Try
                            gLogfile = gConfiguration.LogDirectory & "\" & gInfo.ServiceName & "sv.log"
                            'zet de loglines klaar
                            LogInit()
                        End If
                    ' Follows the Supervisor case, with the suffix "rc.log" after the service
                    ' name.
                    Case "@Remote Control"
                        'zet de navigator op onzichtbaar
                        navPoolMembers.Visible = False
                        'kijk of we een remote sessie hebben
                        If gRemoteConnected And lRemoteServer <> "localhost" Then
                            If RemoteAlive() Then
                                lLogFile = server.Task(serverSessionID, "logdirectory", Nothing)
                                If lLogFile = "" Then
                                    Exit Try
                                End If
                                gLogfile = lLogFile & "\" & gInfo.ServiceName & "rc.log"
                                'zet de loglines klaar
                                bForceLogUpdate = True
                                LogInit()
                            Else
                                RemoteDie()
                            End If
                        Else
                            If gConfiguration.LogDirectory = "" Then Exit Try
                            gLogfile = gConfiguration.LogDirectory & "\" & gInfo.ServiceName & "rc.log"
                            'zet de loglines klaar
                            LogInit()
                        End If
                    ' Follows the Supervisor case, with the suffix "syslog.log" after the service
                    ' name.
                    Case "@Syslog Daemon"
                        'zet de navigator op onzichtbaar
                        navPoolMembers.Visible = False
                        'kijk of we een remote sessie hebben
                        If gRemoteConnected And lRemoteServer <> "localhost" Then
                            If RemoteAlive() Then
                                lLogFile = server.Task(serverSessionID, "logdirectory", Nothing)
                                If lLogFile = "" Then
                                    Exit Try
                                End If
                                gLogfile = lLogFile & "\" & gInfo.ServiceName & "syslog.log"
                                'zet de loglines klaar
                                bForceLogUpdate = True
                                LogInit()
                            Else
                                RemoteDie()
                            End If
                        Else
                            If gConfiguration.LogDirectory = "" Then Exit Try
                            gLogfile = gConfiguration.LogDirectory & "\" & gInfo.ServiceName & "syslog.log"
                            'zet de loglines klaar
                            LogInit()
                        End If
                    ' Any other text is compared with "Pool: " plus each pool's varName. Text that
                    ' matches no pool leaves gLogfile and the navigator unchanged. The loop has no
                    ' early exit, so every matching pool is handled in turn.
                    Case Else
                        '------------------------------
                        'Dit moet een pool zijn
                        '------------------------------
                        For Each pool As clsPool In gPools
                            If gSelectLog = "Pool: " & pool.varName Then
                                'zet de navigator op onzichtbaar
                                navPoolMembers.Visible = False
                                'kijk of we een remote sessie hebben
                                If gRemoteConnected And lRemoteServer <> "localhost" Then
                                    If RemoteAlive() Then
                                        lLogFile = server.Task(serverSessionID, "logdirectory", Nothing)
                                        ' Unlike the other cases, an empty server directory skips
                                        ' this pool instead of leaving the method, so the loop
                                        ' carries on.
                                        If lLogFile <> "" Then
                                            ' Pool logs sit directly in the base directory under
                                            ' the pool's name, e.g. pool "P1" gives
                                            ' "<dir>\P1.log".
                                            gLogfile = lLogFile & "\" & pool.varName & ".log"
                                            'zet de loglines klaar
                                            bForceLogUpdate = True
                                            LogInit()
                                        End If
                                    Else
                                        RemoteDie()
                                    End If
                                Else
                                    ' An empty configured directory likewise skips the pool rather
                                    ' than ending the method.
                                    If gConfiguration.LogDirectory <> "" Then
                                        gLogfile = gConfiguration.LogDirectory & "\" & pool.varName & ".log"
                                        'zet de loglines klaar
                                        LogInit()
                                    End If
                                End If
                            End If
                        Next
                End Select
            End If
        Catch ex As Exception
            ' The exception's message is shown as a warning titled "Select Log", and the method
            ' then returns normally, so callers never receive the exception.
            MessageBox.Show(ex.Message, "Select Log", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' The Workflows menu item and the diagram's context-menu item both run the same validation
    ''' through _ValidateWorkflows, so any change there affects both entry points.
    ''' </summary>
    Private Sub mnuWorkflowsValidate_Click(sender As Object, e As EventArgs) Handles mnuWorkflowsValidate.Click
        _ValidateWorkflows()
    End Sub

    Private Sub cmDiagramValidate_Click(sender As Object, e As EventArgs) Handles cmDiagramValidate.Click
        _ValidateWorkflows()
    End Sub

End Class
