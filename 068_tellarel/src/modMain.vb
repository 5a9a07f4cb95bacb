' Runs a supervisor that keeps one background thread per configured pool of numbered Windows
' service daemons and decides, through values under the product's Pools registry key, which daemon
' may run each workflow. StartServer reads the shared ini into gPools and then starts a
' clsPoolThread for each pool, one after another. Each InitPool loads that pool's workflows, stops
' or starts its services, and polls the registry until the pool's varRunning flag is cleared.
' Daemons write a request into their registry value, and CheckRegistry overwrites it with a reply.
' Pool messages go to per-pool files through a queue worker, and supervisor messages go to one
' shared file under a lock.
Imports System.IO

Module modMain
    Dim myAssembly As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()

    ''' <summary>
    ''' Created in StartServer before anything else. It supplies the company, product, directory,
    ''' ini and service-name parts from which every registry path, config path and service name
    ''' below is built.
    ''' </summary>
    Public gInfo As ProductInfo
    ''' <summary>
    ''' StartServer sets this True and idles while it stays True. Clearing it starts the shutdown
    ''' sequence, in which each pool's varRunning is cleared and its varStopped is awaited.
    ''' </summary>
    Friend gRunning As Boolean
    ''' <summary>
    ''' Set True only at the end of StartServer's normal path, either after all pools have stopped
    ''' or when pooling is disabled.
    ''' </summary>
    Friend gStopped As Boolean = False

    ''' <summary>
    ''' Holds one clsPool per accepted POOL line, addressed by 1-based Collection position. That
    ''' position is the _poolIndex a pool thread uses for every read and write of its pool's fields,
    ''' while StartServer polls varRunning and varStopped from the main thread.
    ''' </summary>
    Private gPools As New Collection
    ''' <summary>
    ''' Keeps each clsThread wrapper referenced for the life of the supervisor; nothing below reads
    ''' it back.
    ''' </summary>
    Private gThreads As New Collection
    Private gConfiguration As New clsConfiguration
    ''' <summary>
    ''' Stays empty until StartServer sets it after the shared ini is loaded. Log writes nothing
    ''' while it is empty, so messages logged before that point are dropped.
    ''' </summary>
    Private gLogfile As String = ""
    ''' <summary>
    ''' Serializes appends to the shared supervisor log, which is written from the main thread and
    ''' from every pool thread.
    ''' </summary>
    Private gLogLock As New Object


    ''' <summary>
    ''' When True, CheckDaemons and StopService stop logging the exceptions they catch.
    ''' </summary>
    Friend bShutdown As Boolean = False

    ''' <summary>
    ''' This flag is module-level and shared by all pool threads. CheckRegistry reloads it from a
    ''' daemon's debug_daemon value just before handling that daemon's request, so it reflects
    ''' whichever daemon was checked most recently.
    ''' </summary>
    Private gDebug As Boolean = False

    ''' <summary>
    ''' Each value maps to the state digit written in log lines, 0 to 3. The per-pool writer has no
    ''' digit for eDebug and writes an empty state for it.
    ''' </summary>
    Friend Enum LogMessageEnum
        eNormal = 0
        eWarning = 1
        eError = 2
        eDebug = 3
    End Enum

    ''' <summary>
    ''' eStartupShutdown is set when a workflow's Interval is *ON-STARTUP* or *ON-SHUTDOWN*. During
    ''' trystart, such a workflow blocks other daemons only when its RunOnce is set.
    ''' </summary>
    Friend Enum WfTypeEnum
        eNormal = 0
        eStartupShutdown = 1
    End Enum

    ''' <summary>
    ''' Holds settings from the [CONFIGURATION] section. Logdir defaults to a Logging folder beside
    ''' the executable. DaemonPooling becomes True only when at least one pool was loaded.
    ''' </summary>
    Private Class clsConfiguration
        Public DaemonPooling As Boolean = False
        Public Logdir As String = System.Windows.Forms.Application.StartupPath & "\Logging"
        Public LogPoolActivity As Boolean = False
    End Class

    ''' <summary>
    ''' Timestamp is taken when the object is created in LogThread, so pool log lines show when a
    ''' message was queued rather than when it was written.
    ''' </summary>
    Friend Class logClass
        Public Timestamp As Date = Now
        Public Message As String = ""
        Public MessageType As LogMessageEnum
        Public PoolName As String = ""
    End Class

    ''' <summary>
    ''' varDaemons is a colon-separated list of daemon numbers such as "1:2". Its first number names
    ''' the pool's ini file, and each number is appended to the service-name prefix and to the
    ''' registry value names. varRunning keeps InitPool's loop alive, varActive means StartPool has
    ''' started the services, and varStopped tells StartServer the thread is done. WorkflowCount
    ''' counts ini sections, while varWorkflows holds one entry per section per daemon.
    ''' </summary>
    Friend Class clsPool
        Public varName As String = ""
        Public varDaemons As String = ""
        Public varClean As Boolean = False
        Public varWorkflows As New Collection
        Public WorkflowCount As Integer = 0
        Public varAutoStart As Boolean = False
        Public varRunning As Boolean = False
        Public varActive As Boolean = False
        Public varStopped As Boolean = False
    End Class

    ''' <summary>
    ''' Bundles a pool's worker object with the thread and ThreadStart that run its InitPool.
    ''' </summary>
    Private Class clsThread
        Public poolThread As clsPoolThread
        Public mainThread As System.Threading.Thread
        Public mainThreadStart As System.Threading.ThreadStart
    End Class

    ''' <summary>
    ''' One entry exists per workflow section per daemon, so in pool "1:2" a workflow has two
    ''' entries with the same Name and Daemon "1" and "2". Active is set by an approved trystart and
    ''' Started by start; stop clears both. HasRun is set at stop for RunOnce workflows and cleared
    ''' only by daemonstart. NextEventTimer starts one day in the past and is sent back in oktry and
    ''' hasrun replies.
    ''' </summary>
    Private Class clsWorkflow
        Public Name As String
        Public ID As String
        Public Daemon As String
        Public Active As Boolean = False
        Public Started As Boolean = False
        Public RunOnce As Boolean = False
        Public HasRun As Boolean = False
        Public wfType As WfTypeEnum
        Public StartTime As Date
        Public NextEventTimer As Date = DateAdd(DateInterval.Day, -1, Now)
    End Class

    ''' <summary>
    ''' Runs one pool on its own thread. It owns a private log queue and worker, the registry
    ''' polling loop, and the starting and stopping of the pool's daemon services. All of its state
    ''' lives in the gPools entry at _poolIndex plus the fields below.
    ''' </summary>
    Friend Class clsPoolThread

        ''' <summary>
        ''' 1-based position of this pool in gPools, fixed at construction.
        ''' </summary>
        Private _poolIndex As Integer
        ''' <summary>
        ''' True only while WaitForPool runs. During that time CheckRegistry ignores the pool's task
        ''' value and answers trystart requests with "stopping" instead of approving them.
        ''' </summary>
        Private _stopping As Boolean = False
        Private _lastregistry As String = ""
        ''' <summary>
        ''' Poll counter shared by InitPool's loop and WaitForPool's loop. When it exceeds 600,
        ''' CheckDaemons runs and the counter resets.
        ''' </summary>
        Private _CheckDaemonsTimeout As Integer = 0

        ''' <summary>
        ''' Filled by LogThread from this pool thread and drained by _LogQueueWorker. It is a
        ''' concurrent queue, so the two threads need no extra lock.
        ''' </summary>
        Private logQueue As System.Collections.Concurrent.ConcurrentQueue(Of logClass)
        Private _logThread As System.Threading.Thread
        Private _logThreadStart As System.Threading.ThreadStart

        ''' <summary>
        ''' Used as a handshake in both directions. The worker sets it True to release
        ''' LogThreadStart, and LogThreadStop sets it False to end the worker's loop.
        ''' </summary>
        Private logQueueRunning As Boolean = False
        Private logQueueStopped As Boolean = False

        ''' <summary>
        ''' Creates the queue, starts the worker and blocks until the worker reports that it is
        ''' running, so messages queued right after this returns are picked up.
        ''' </summary>
        Private Sub LogThreadStart()
            Try
                ' start thread
                logQueueRunning = False
                ' The queue is created before the thread starts, because the worker dequeues from
                ' it as soon as it runs.
                logQueue = New System.Collections.Concurrent.ConcurrentQueue(Of logClass)
                _logThreadStart = New System.Threading.ThreadStart(AddressOf _LogQueueWorker)
                _logThread = New System.Threading.Thread(_logThreadStart)
                _logThread.SetApartmentState(System.Threading.ApartmentState.STA)
                _logThread.Start()
                ' wait for it
                Do Until logQueueRunning
                    System.Threading.Thread.Sleep(50)
                Loop
            Catch ex As Exception
                Log(">>> ERROR in LogTreadStart: " & ex.Message, LogMessageEnum.eError)
            End Try
        End Sub

        ''' <summary>
        ''' Must run on the pool thread after the pool loop ends. It stops the worker and then
        ''' writes any messages still queued.
        ''' </summary>
        Private Sub LogThreadStop()
            Try
                Dim _message As New logClass
                logQueueRunning = False
                ' Waits until the worker has left its loop, so from here on this thread is the
                ' only writer of the pool log file.
                Do Until logQueueStopped
                    System.Threading.Thread.Sleep(50)
                Loop
                ' Drains what the worker had not yet written, including messages queued after its
                ' last pass.
                Do While logQueue.TryDequeue(_message)
                    LogThreadQueue(_message)
                Loop
            Catch ex As Exception
                Log(">>> ERROR in LogThreadStop: " & ex.Message, LogMessageEnum.eError)
            End Try
        End Sub

        ''' <summary>
        ''' Worker loop: it writes every queued message, sleeps 10 ms, and repeats until
        ''' logQueueRunning is cleared, then sets logQueueStopped so LogThreadStop can continue.
        ''' </summary>
        Private Sub _LogQueueWorker()
            Try
                Dim _message As New logClass
                logQueueRunning = True
                While logQueueRunning
                    While logQueue.TryDequeue(_message)
                        LogThreadQueue(_message)
                    End While
                    System.Threading.Thread.Sleep(10)
                End While
                logQueueStopped = True
            Catch ex As Exception
                Log(">>> ERROR in _LogQueueWorker: " & ex.Message, LogMessageEnum.eError)
            End Try
        End Sub

        ''' <summary>
        ''' Only queues the message, so callers on the pool thread never wait for file access. A
        ''' failure here is reported through the supervisor's Log instead.
        ''' </summary>
        Private Sub LogThread(ByVal poolName As String, ByVal txt As String, Optional ByVal lType As LogMessageEnum = LogMessageEnum.eNormal)
            Try
                Dim _message As New logClass
                _message.PoolName = poolName
                _message.Message = txt
                _message.MessageType = lType
                logQueue.Enqueue(_message)
            Catch ex As Exception
                Log(">>> ERROR in LogThread: " & ex.Message, LogMessageEnum.eError)
            End Try
        End Sub

        ''' <summary>
        ''' Appends one line to Logdir\PoolName.log, opening and closing the file for each message.
        ''' No lock is used because only the worker, or LogThreadStop after the worker ends, calls
        ''' this.
        ''' </summary>
        Private Sub LogThreadQueue(ByVal myMessage As logClass)

            Try
                Dim strState As String = ""

                Using sw As New System.IO.StreamWriter(gConfiguration.Logdir & "\" & myMessage.PoolName & ".log", True, System.Text.Encoding.Default)
                    ' eDebug has no case here, so such a message is written with an empty state
                    ' field "[]".
                    Select Case myMessage.MessageType
                        Case modMain.LogMessageEnum.eNormal
                            strState = "0"
                        Case modMain.LogMessageEnum.eWarning
                            strState = "1"
                        Case modMain.LogMessageEnum.eError
                            strState = "2"
                    End Select
                    ' Produces lines like "[dd-MM-yyyy HH:mm:ss.fff][0][SYS] >>> Startup", using
                    ' the time the message was created.
                    sw.WriteLine("[" & myMessage.Timestamp.ToString("dd-MM-yyyy HH:mm:ss.fff") & "]" &
                                 "[" & strState & "]" &
                                 "[SYS] " & myMessage.Message)
                End Using

            Catch ex As Exception
                Log(">>> ERROR in LogThreadQueue: " & ex.Message, LogMessageEnum.eError)
            End Try

        End Sub

        ''' <summary>
        ''' Only stores the pool position; InitPool does all the work and is used as the thread's
        ''' start routine.
        ''' </summary>
        Public Sub New(ByVal _index As Integer)
            _poolIndex = _index
        End Sub

        ''' <summary>
        ''' Thread body for one pool: logging starts, the workflows are loaded, the registry is
        ''' reset, services start when autostart is set, the polling loop runs until varRunning is
        ''' cleared, and then the pool shuts down. The order matters, since the registry values and
        ''' workflow list must exist before the daemons are started and begin writing requests.
        ''' </summary>
        Public Sub InitPool()
            Try
                ' Must come first so that every LogThread call below has a queue and a worker.
                LogThreadStart()

                ' Log startup
                LogThread(gPools(_poolIndex).varName, ">>> Startup", LogMessageEnum.eNormal)

                ' varActive is still False here, so StopPool skips WaitForPool and only stops each
                ' daemon service. StartPool later starts them from a stopped state.
                If gPools(_poolIndex).varAutoStart Then StopPool(True)

                ' load workflows
                gPools(_poolIndex).varWorkflows = New Collection
                gPools(_poolIndex).WorkflowCount = 0

                ' Pool ini name is ConfigIni plus the first daemon number plus ".ini". For
                ' example, daemons "3:4" give Config\ followed by ConfigIni and "3.ini".
                Dim strIniFilename As String = gInfo.StartupDir & "\Config\" & gInfo.ConfigIni & gPools(_poolIndex).varDaemons.Split(":")(0) & ".ini"
                LoadConfiguration(strIniFilename, gPools(_poolIndex))
                If gPools(_poolIndex).varAutoStart Then LogThread(gPools(_poolIndex).varName, ">>> Initialized, " & gPools(_poolIndex).WorkflowCount.ToString & " workflows on " & gPools(_poolIndex).varDaemons.Split(":").Length.ToString & " daemons", LogMessageEnum.eNormal)

                ' clean pool registry
                Try
                    ' Removes values left from an earlier run of this pool; the exception raised
                    ' when the key is absent is ignored.
                    My.Computer.Registry.LocalMachine.DeleteSubKeyTree("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pools\" & gPools(_poolIndex).varName)
                Catch ex As Exception
                End Try

                ' init registry for daemons
                For Each strDaemon As String In gPools(_poolIndex).varDaemons.Split(":")
                    ' Each daemon value starts as "init" plus separator. CheckRegistry has no case
                    ' for "init", so nothing happens until a daemon writes a request.
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pools\" & gPools(_poolIndex).varName, "daemon" & strDaemon, "init" & MASTER_SEP_7)
                Next

                ' start
                If gPools(_poolIndex).varAutoStart Then StartPool(True)

                ' main pool loop
                gPools(_poolIndex).varRunning = True
                ' varRunning was set just above, which also releases StartServer's wait before it
                ' creates the next pool thread. Each pass polls the registry and then sleeps 50
                ' ms.
                Do While gPools(_poolIndex).varRunning
                    CheckRegistry()
                    ' The counter exceeds 600 after 601 passes, so CheckDaemons runs about every
                    ' 30 seconds (601 × 50 ms) plus the time spent polling.
                    If _CheckDaemonsTimeout > 600 Then
                        CheckDaemons()
                        _CheckDaemonsTimeout = 0
                    End If
                    System.Threading.Thread.Sleep(50)
                    _CheckDaemonsTimeout += 1
                Loop

                ' signal daemons to stop
                For Each strDaemon As String In gPools(_poolIndex).varDaemons.Split(":")
                    ' Overwrites each daemon value with "stopped" before StopPool waits. Because
                    ' WaitForPool sets _stopping, trystart requests arriving afterwards are
                    ' answered with "stopping".
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pools\" & gPools(_poolIndex).varName, "daemon" & strDaemon, "stopped" & MASTER_SEP_7)
                Next

                ' stop
                StopPool(True)

                ' Log shutdown
                LogThread(gPools(_poolIndex).varName, ">>> Shutdown", LogMessageEnum.eNormal)

                ' varStopped is set on both the normal and the error path, so StartServer's
                ' shutdown wait for this pool can end. The Finally block then flushes the pool
                ' log.
                gPools(_poolIndex).varStopped = True
            Catch ex As Exception
                ' An exception anywhere in the startup, loop or shutdown lands here, which ends
                ' the thread without stopping the services.
                LogThread(gPools(_poolIndex).varName, ">>> ERROR in InitPool [" & gPools(_poolIndex).varName & "] : " & ex.Message, LogMessageEnum.eError)
                gPools(_poolIndex).varStopped = True
            Finally
                LogThreadStop()
            End Try
        End Sub

        ''' <summary>
        ''' Acts only while the pool is active. For each daemon number it queries the service named
        ''' ServiceName plus that number. A service that is not Running has its workflow entries
        ''' cleared, so WaitForPool and trystart stop counting them as busy. A service name that
        ''' does not exist makes the controller throw, and that exception is logged unless bShutdown
        ''' is set.
        ''' </summary>
        Private Sub CheckDaemons()
            Try

                If gPools(_poolIndex).varActive Then

                    For Each strDeamon As String In Split(gPools(_poolIndex).varDaemons, ":", -1, CompareMethod.Text)
                        Using oServiceController As New System.ServiceProcess.ServiceController(gInfo.ServiceName & strDeamon)
                            If oServiceController.Status <> ServiceProcess.ServiceControllerStatus.Running Then
                                ' PadLeft turns daemon "3" into "03" in the message; the message
                                ' is logged with error level even though it reads as a warning.
                                LogThread(gPools(_poolIndex).varName, ">>> WARNING: Daemon#" & strDeamon.PadLeft(2, "0") & " is not running!", LogMessageEnum.eError)
                                ' if somehow externally stopped, update the list and sets flags
                                For Each wf As clsWorkflow In gPools(_poolIndex).varWorkflows
                                    If wf.Daemon = strDeamon Then
                                        wf.Active = False
                                        wf.Started = False
                                    End If
                                Next
                            End If
                        End Using
                    Next

                End If
            Catch ex As Exception
                If Not bShutdown Then
                    LogThread(gPools(_poolIndex).varName, ">>> ERROR in CheckDaemons [" & gPools(_poolIndex).varName & "] : " & ex.Message, LogMessageEnum.eError)
                End If
            End Try
        End Sub

        ''' <summary>
        ''' Blocks until no workflow entry is Active, while still answering daemon requests. It
        ''' neither stops services nor changes varActive; StopPool and the reload task decide what
        ''' follows.
        ''' </summary>
        Private Sub WaitForPool()
            Dim blnContinue As Boolean
            Try
                LogThread(gPools(_poolIndex).varName, "Waiting for pool to finish...", LogMessageEnum.eNormal)

                ' Clears the flags of daemons whose services are already down, so the loop below
                ' does not wait on workflows that can no longer report a stop.
                CheckDaemons()

                ' Set before the loop so that CheckRegistry, called from inside it, refuses new
                ' starts and skips the pool task value.
                _stopping = True

                blnContinue = True
                ' There is no time limit. The loop ends only when stop or daemonstop messages,
                ' polled through CheckRegistry, or the periodic CheckDaemons clear every Active flag.
                While blnContinue
                    blnContinue = False
                    For Each oWf As clsWorkflow In gPools(_poolIndex).varWorkflows
                        If oWf.Active Then
                            blnContinue = True
                            Exit For
                        End If
                    Next
                    CheckRegistry()
                    ' With the 10 ms sleep here, 601 passes make CheckDaemons run roughly every 6
                    ' seconds. The counter continues from wherever InitPool's loop left it.
                    If _CheckDaemonsTimeout > 600 Then
                        CheckDaemons()
                        _CheckDaemonsTimeout = 0
                    End If
                    System.Threading.Thread.Sleep(10)
                    _CheckDaemonsTimeout += 1
                End While

                _stopping = False

                LogThread(gPools(_poolIndex).varName, "Pool has finished", LogMessageEnum.eNormal)
            Catch ex As Exception
                LogThread(gPools(_poolIndex).varName, ">>> ERROR in WaitForPool [" & gPools(_poolIndex).varName & "] : " & ex.Message, LogMessageEnum.eError)
            End Try
        End Sub

        ''' <summary>
        ''' With bStartup True the ini reload is skipped, because InitPool has just loaded the
        ''' workflows. Otherwise the workflow list is rebuilt first, so a startpool task picks up
        ''' ini changes.
        ''' </summary>
        Private Sub StartPool(Optional ByVal bStartup As Boolean = False)
            Dim strIniFilename As String

            Try
                If bStartup = False Then

                    ' reload workflows
                    gPools(_poolIndex).varWorkflows = New Collection
                    gPools(_poolIndex).WorkflowCount = 0

                    strIniFilename = gInfo.StartupDir & "\Config\" & gInfo.ConfigIni & gPools(_poolIndex).varDaemons.Split(":")(0) & ".ini"
                    LoadConfiguration(strIniFilename, gPools(_poolIndex))
                    LogThread(gPools(_poolIndex).varName, ">>> Initialized, " & gPools(_poolIndex).WorkflowCount.ToString & " workflows on " & gPools(_poolIndex).varDaemons.Split(":").Length.ToString & " daemons", LogMessageEnum.eNormal)

                End If

                ' Services start in list order, 250 ms apart. StartService itself waits until each
                ' service reaches Running or Stopped.
                For Each strDaemon As String In Split(gPools(_poolIndex).varDaemons, ":", -1, CompareMethod.Text)
                    StartService(gInfo.ServiceName & strDaemon)
                    System.Threading.Thread.Sleep(250)
                Next

                ' Turns on CheckDaemons and makes a later StopPool wait for running workflows.
                gPools(_poolIndex).varActive = True

                System.Threading.Thread.Sleep(500)

                LogThread(gPools(_poolIndex).varName, ">>> STARTED, " & gPools(_poolIndex).WorkflowCount.ToString & " workflows on " & gPools(_poolIndex).varDaemons.Split(":").Length.ToString & " daemons", LogMessageEnum.eNormal)
            Catch ex As Exception
                LogThread(gPools(_poolIndex).varName, ">>> ERROR in StartPool [" & gPools(_poolIndex).varName & "] : " & ex.Message, LogMessageEnum.eError)
            End Try
        End Sub

        ''' <summary>
        ''' Waits for active workflows only when the pool is active, then stops every daemon service
        ''' and marks the pool inactive. bSilent suppresses the STOPPED line for internal calls from
        ''' InitPool.
        ''' </summary>
        Private Sub StopPool(ByVal bSilent As Boolean)

            Try
                If gPools(_poolIndex).varActive Then
                    WaitForPool()
                End If

                For Each strDaemon As String In Split(gPools(_poolIndex).varDaemons, ":", -1, CompareMethod.Text)
                    ' An empty entry, as from "1::2", which splits into "1", "" and "2", is
                    ' skipped so no service named only by the prefix is stopped.
                    If Not strDaemon = "" Then
                        StopService(gInfo.ServiceName & strDaemon)
                    End If
                    System.Threading.Thread.Sleep(250)
                Next

                gPools(_poolIndex).varActive = False

                System.Threading.Thread.Sleep(500)

                If bSilent = False Then
                    LogThread(gPools(_poolIndex).varName, ">>> STOPPED", LogMessageEnum.eNormal)
                End If
            Catch ex As Exception
                LogThread(gPools(_poolIndex).varName, ">>> ERROR in StopPool [" & gPools(_poolIndex).varName & "] : " & ex.Message, LogMessageEnum.eError)
            End Try

        End Sub

        ''' <summary>
        ''' Polls the pool's registry key once. It handles the pool task value first and then each
        ''' daemon's request value. Every reply overwrites the request with a word that matches no
        ''' case below, so each request is acted on only once.
        ''' </summary>
        Private Sub CheckRegistry()
            Try

                Dim strValues() As String
                Dim blnFound As Boolean
                Dim blnBusy As Boolean
                Dim blnHasRun As Boolean

                ' check pool task
                '=================
                If Not _stopping Then
                    ' GetValue returns Nothing when the key is missing and the default "" when
                    ' only the value is missing; both mean no task.
                    Dim value As Object = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pools\" & gPools(_poolIndex).varName, "task", "")
                    If Not value Is Nothing Then
                        If Not value.ToString = "" Then ' need to reload configuration
                            Select Case value.ToString
                                Case "reload"
                                    ' The reply is written before the wait and reload, so a later
                                    ' read of "reloadcomplete" does not trigger another reload
                                    ' even though the reload is still running.
                                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pools\" & gPools(_poolIndex).varName, "task", "reloadcomplete")
                                    LogThread(gPools(_poolIndex).varName, ">>> Reloading pool...", LogMessageEnum.eNormal)
                                    ' stop the pool
                                    WaitForPool()
                                    ' reset the flags
                                    For Each oWf As clsWorkflow In gPools(_poolIndex).varWorkflows
                                        oWf.Active = False
                                        oWf.Started = False
                                        oWf.NextEventTimer = DateAdd(DateInterval.Day, -1, Now)
                                    Next
                                    ' re-init the pool
                                    gPools(_poolIndex).varWorkflows = New Collection
                                    gPools(_poolIndex).WorkflowCount = 0
                                    Dim strIniFilename As String = gInfo.StartupDir & "\Config\" & gInfo.ConfigIni & gPools(_poolIndex).varDaemons.Split(":")(0) & ".ini"
                                    LoadConfiguration(strIniFilename, gPools(_poolIndex))
                                    LogThread(gPools(_poolIndex).varName, ">>> Initialized, " & gPools(_poolIndex).WorkflowCount.ToString & " workflows on " & gPools(_poolIndex).varDaemons.Split(":").Length.ToString & " daemons", LogMessageEnum.eNormal)
                                    ' do not restart the pool
                                    Exit Select
                                    ' stop the pool
                                Case "stoppool"
                                    ' StopPool waits for active workflows, stops the services and
                                    ' logs STOPPED. Exit Sub then skips the daemon checks for this
                                    ' poll, so pending daemon requests are handled on the next
                                    ' one.
                                    StopPool(False)
                                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pools\" & gPools(_poolIndex).varName, "task", "stopcomplete")
                                    Exit Sub
                                    ' start the pool
                                Case "startpool"
                                    ' Called without bStartup, so the pool ini is reloaded before
                                    ' the services start.
                                    StartPool()
                                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pools\" & gPools(_poolIndex).varName, "task", "startcomplete")
                            End Select
                        End If
                    End If
                End If

                ' check daemons status
                '======================
                For Each strDaemon As String In gPools(_poolIndex).varDaemons.Split(":")
                    ' check daemon debug flag
                    Dim valueDebug As Object = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pools\" & gPools(_poolIndex).varName, "debug_daemon" & strDaemon, "0")
                    ' The registry text is converted to Boolean, so the default "0" gives False
                    ' and "1" gives True.
                    gDebug = valueDebug & ""
                    ' check daemon commands
                    Dim value As Object = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pools\" & gPools(_poolIndex).varName, "daemon" & strDaemon, "" & MASTER_SEP_7)
                    If Not value Is Nothing Then
                        ' Field 0 is the task and field 1 is the workflow name or daemon number;
                        ' stop also uses fields 2 and 4.
                        strValues = Split(value.ToString, MASTER_SEP_7, -1, CompareMethod.Text)

                        ' if there are no tasks, end immediately
                        If Not strValues(0) = "" Then
                            If gDebug Then Log("CHECK_TASK:" & strValues(0), LogMessageEnum.eDebug)
                            If gDebug Then Log("CHECK_WORKFLOW:" & strValues(1), LogMessageEnum.eDebug)
                            If gDebug Then Log("CHECK_DAEMON:" & strDaemon, LogMessageEnum.eDebug)

                            ' handle task
                            Select Case strValues(0)
                                ' Example: workflow A on pool "1:2". Daemon 1 asks first; entry
                                ' (A,2) is inactive, so (A,1) becomes Active and gets oktry.
                                ' Daemon 2 then asks; (A,1) is Active and of normal type, so
                                ' daemon 2 gets busy.
                                Case "trystart"
                                    If _stopping Then
                                        ' if in stopping phase, don't start anything
                                        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pools\" & gPools(_poolIndex).varName, "daemon" & strDaemon, "stopping" & MASTER_SEP_7 & strValues(1))
                                    Else
                                        ' else find the workflow in the list
                                        blnBusy = False
                                        blnHasRun = False
                                        ' HasRun is checked across the entries of every daemon,
                                        ' because stop marks all entries of a RunOnce workflow.
                                        For Each oWf As clsWorkflow In gPools(_poolIndex).varWorkflows
                                            If oWf.Name = strValues(1) Then
                                                If oWf.HasRun Then blnHasRun = True
                                            End If
                                        Next
                                        For Each oWf As clsWorkflow In gPools(_poolIndex).varWorkflows
                                            If oWf.Name = strValues(1) Then
                                                If Not oWf.Daemon = strDaemon Then
                                                    ' check whether one entry is active 
                                                    If oWf.Active Then
                                                        ' An active entry on another daemon blocks the
                                                        ' request if it is of normal type, or if it is a
                                                        ' startup/shutdown workflow with RunOnce.
                                                        ' Startup/shutdown workflows without RunOnce can run
                                                        ' on several daemons at once.
                                                        If oWf.wfType = WfTypeEnum.eNormal Or (oWf.wfType = WfTypeEnum.eStartupShutdown And oWf.RunOnce) Then
                                                            blnBusy = True
                                                            Exit For
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        Next
                                        If gDebug Then Log("TRYSTART:isActive:" & blnBusy.ToString, LogMessageEnum.eDebug)
                                        If gDebug Then Log("TRYSTART:hasRun:" & blnHasRun.ToString, LogMessageEnum.eDebug)
                                        If blnBusy Then
                                            ' send 'hasrun' if RunOnce and has already run
                                            If blnHasRun Then
                                                If gDebug Then Log("TRYSTART:SEND:hasrun", LogMessageEnum.eDebug)
                                                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pools\" & gPools(_poolIndex).varName, "daemon" & strDaemon, "hasrun" & MASTER_SEP_7 & strValues(1))
                                            Else ' send 'busy'
                                                If gDebug Then Log("TRYSTART:SEND:busy", LogMessageEnum.eDebug)
                                                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pools\" & gPools(_poolIndex).varName, "daemon" & strDaemon, "busy" & MASTER_SEP_7 & strValues(1))
                                            End If
                                        Else
                                            ' set active flag and send approval
                                            blnFound = False
                                            For Each oWf As clsWorkflow In gPools(_poolIndex).varWorkflows
                                                ' Only this daemon's own entry is approved and
                                                ' marked Active; with no matching entry, the missing
                                                ' reply below is sent.
                                                If oWf.Name = strValues(1) And oWf.Daemon = strDaemon Then
                                                    If blnHasRun Then
                                                        If gDebug Then Log("TRYSTART:SEND:hasrun", LogMessageEnum.eDebug)
                                                        ' send 'hasrun' if runOnce and has already run
                                                        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pools\" & gPools(_poolIndex).varName, "daemon" & strDaemon, "hasrun" & MASTER_SEP_7 & oWf.Name & MASTER_SEP_7 & Format(oWf.NextEventTimer, "dd-MM-yyyy HH:mm:ss"))
                                                    Else
                                                        ' The reply carries the name and NextEventTimer as
                                                        ' "dd-MM-yyyy HH:mm:ss", the same pattern the stop
                                                        ' case parses back.
                                                        If gDebug Then Log("TRYSTART:SEND:oktry", LogMessageEnum.eDebug)
                                                        ' set active flag and send approve
                                                        oWf.Active = True
                                                        ' approve the task, but send back the next activation timer
                                                        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pools\" & gPools(_poolIndex).varName, "daemon" & strDaemon, "oktry" & MASTER_SEP_7 & oWf.Name & MASTER_SEP_7 & Format(oWf.NextEventTimer, "dd-MM-yyyy HH:mm:ss"))
                                                    End If
                                                    blnFound = True
                                                    Exit For
                                                End If
                                            Next
                                            ' Reached when the workflow is not loaded for this
                                            ' daemon, for example after a reload removed it. The
                                            ' daemon gets "missing" with the requested name.
                                            If Not blnFound Then
                                                ' oops...
                                                Log("ERROR_TRYSTART: Workflow [" & strValues(1) & "] not found in list of daemon [" & strDaemon & "]", LogMessageEnum.eError)
                                                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pools\" & gPools(_poolIndex).varName, "daemon" & strDaemon, "missing" & MASTER_SEP_7 & strValues(1))
                                            End If
                                        End If
                                    End If
                                ' Marks this daemon's entry as running and records StartTime,
                                ' which the stop case uses for the duration it logs.
                                Case "start"
                                    ' find the workflow in the list
                                    blnFound = False
                                    For Each oWf As clsWorkflow In gPools(_poolIndex).varWorkflows
                                        If oWf.Name = strValues(1) And oWf.Daemon = strDaemon Then
                                            oWf.StartTime = Now
                                            oWf.Started = True
                                            ' send approval
                                            If gDebug Then Log("START:SEND:okstart", LogMessageEnum.eDebug)
                                            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pools\" & gPools(_poolIndex).varName, "daemon" & strDaemon, "okstart" & MASTER_SEP_7 & oWf.Name)

                                            ' With daemon "3" and ID "7", the line reads
                                            ' "[#03][WF007][name] STARTED".
                                            If gConfiguration.LogPoolActivity Then LogThread(gPools(_poolIndex).varName, "[#" & strDaemon.PadLeft(2, "0") & "][WF" & oWf.ID.PadLeft(3, "0") & "][" & oWf.Name & "] STARTED", LogMessageEnum.eNormal)

                                            blnFound = True
                                            Exit For
                                        End If
                                    Next
                                    If Not blnFound Then
                                        ' oops...
                                        Log("ERROR_START: Workflow [" & strValues(1) & "] not found in list of daemon [" & strDaemon & "]", LogMessageEnum.eError)
                                        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pools\" & gPools(_poolIndex).varName, "daemon" & strDaemon, "missing" & MASTER_SEP_7 & strValues(1))
                                    End If
                                ' Field 2 holds the daemon's next event time and field 4 the
                                ' notification kind. The reply and the new timer are applied
                                ' before the flags are cleared.
                                Case "stop"
                                    ' find the workflow in the list, set the active flags and set the next activation timer
                                    For Each oWf As clsWorkflow In gPools(_poolIndex).varWorkflows
                                        If oWf.Name = strValues(1) AndAlso oWf.Daemon = strDaemon Then
                                            ' send approval
                                            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pools\" & gPools(_poolIndex).varName, "daemon" & strDaemon, "okstop" & MASTER_SEP_7 & oWf.Name)
                                            ' update the next event timer
                                            oWf.NextEventTimer = DateTime.ParseExact(strValues(2), "dd-MM-yyyy HH:mm:ss", System.Globalization.DateTimeFormatInfo.InvariantInfo)
                                            ' Flags are cleared only for an Active entry, and a
                                            ' finish line is logged only if the entry was also
                                            ' Started. Kind "0" logs that no commands ran, kind
                                            ' "1" logs the duration, and any other kind logs
                                            ' nothing.
                                            If oWf.Active Then
                                                If oWf.Started Then
                                                    Select Case strValues(4)
                                                        Case "0" ' normal notification
                                                            ' notify the end of the workflow
                                                            If gConfiguration.LogPoolActivity Then LogThread(gPools(_poolIndex).varName, "[#" & strDaemon.PadLeft(2, "0") & "][WF" & oWf.ID.PadLeft(3, "0") & "][" & oWf.Name & "] FINISHED (" & Now.Subtract(oWf.StartTime).ToString & ") [no commands executed]", LogMessageEnum.eNormal)
                                                        Case "1" ' runonce notification
                                                            ' notify the end of the workflow
                                                            If gConfiguration.LogPoolActivity Then LogThread(gPools(_poolIndex).varName, "[#" & strDaemon.PadLeft(2, "0") & "][WF" & oWf.ID.PadLeft(3, "0") & "][" & oWf.Name & "] FINISHED (" & Now.Subtract(oWf.StartTime).ToString & ")", LogMessageEnum.eNormal)
                                                            ' update the next event timer of all other daemons controlling the same workflow (just to be safe)
                                                            For Each oWfx As clsWorkflow In gPools(_poolIndex).varWorkflows
                                                                ' Copies the new timer to the same workflow's
                                                                ' entries on other daemons, so a later oktry or
                                                                ' hasrun reply to them carries the same next event
                                                                ' time.
                                                                If oWfx.Name = oWf.Name And Not oWfx.Daemon = strDaemon Then
                                                                    oWfx.NextEventTimer = oWf.NextEventTimer
                                                                End If
                                                            Next
                                                    End Select
                                                End If
                                                oWf.Active = False
                                                oWf.Started = False
                                            End If
                                        End If
                                    Next
                                    ' if RunOnce then set HasRun to True
                                    For Each oWf As clsWorkflow In gPools(_poolIndex).varWorkflows
                                        ' Marks every entry of this name that has RunOnce,
                                        ' whichever daemon stopped it. From then on, trystart
                                        ' answers hasrun on any daemon until daemonstart resets
                                        ' that daemon's entries.
                                        If oWf.Name = strValues(1) Then
                                            If oWf.RunOnce Then oWf.HasRun = True
                                        End If
                                    Next
                                ' Entries are matched on the daemon number in field 1 of the
                                ' request, not on the number of the value being read.
                                Case "daemonstart"
                                    ' acknowledge daemon start request
                                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pools\" & gPools(_poolIndex).varName, "daemon" & strDaemon, "okrun" & MASTER_SEP_7)
                                    ' set default activation timer for all workflows owned by the daemon
                                    ' as if a STOP has been given
                                    For Each oWf As clsWorkflow In gPools(_poolIndex).varWorkflows
                                        If oWf.Daemon = strValues(1) Then
                                            ' update the next event timer
                                            oWf.NextEventTimer = DateAdd(DateInterval.Day, -1, Now) ' intentionally subtract one day so it can start at every time range (from 00:00'00 to 23:59'59)
                                            oWf.HasRun = False
                                            oWf.Active = False
                                            oWf.Started = False
                                        End If
                                    Next
                                    LogThread(gPools(_poolIndex).varName, "[Daemon #" & strValues(1).PadLeft(2, "0") & "] has STARTED", LogMessageEnum.eNormal)
                                Case "daemonstop"
                                    ' The reply is only the separator, an empty task, so the next
                                    ' poll finds nothing to do for this daemon.
                                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pools\" & gPools(_poolIndex).varName, "daemon" & strDaemon, MASTER_SEP_7)
                                    ' set default flags for all workflows owned by the daemon
                                    For Each oWf As clsWorkflow In gPools(_poolIndex).varWorkflows
                                        If oWf.Daemon = strValues(1) Then
                                            oWf.Active = False
                                            oWf.Started = False
                                        End If
                                    Next
                                    LogThread(gPools(_poolIndex).varName, "[Daemon #" & strValues(1).PadLeft(2, "0") & "] has STOPPED", LogMessageEnum.eNormal)
                            End Select
                        End If
                    End If
                Next

            Catch ex As Exception
                LogThread(gPools(_poolIndex).varName, ">>> ERROR in CheckRegistry [" & gPools(_poolIndex).varName & "] : " & ex.Message, LogMessageEnum.eError)
            End Try
        End Sub

        ''' <summary>
        ''' Returns True without logging when the service is already running. "." addresses the
        ''' local machine.
        ''' </summary>
        Private Function StartService(ByVal strServiceName As String) As Boolean

            Try
                Using sc As New System.ServiceProcess.ServiceController(strServiceName, ".")
                    If sc.Status <> ServiceProcess.ServiceControllerStatus.Running Then
                        sc.Start()
                        ' The ServiceController is refreshed on each check because it keeps its
                        ' cached Status until Refresh. The wait ends when the service runs or stops.
                        sc.Refresh()
                        ' Pending states keep the loop waiting with no time limit; only Running or
                        ' Stopped end it.
                        Do While sc.Status <> ServiceProcess.ServiceControllerStatus.Running AndAlso sc.Status <> ServiceProcess.ServiceControllerStatus.Stopped
                            System.Threading.Thread.Sleep(50)
                            sc.Refresh()
                        Loop
                        If sc.Status <> ServiceProcess.ServiceControllerStatus.Running Then
                            LogThread(gPools(_poolIndex).varName, ">>> ERROR in StartService: Service [" & strServiceName & "] STOPPED during start", LogMessageEnum.eError)
                            Return False
                        End If
                        LogThread(gPools(_poolIndex).varName, "Service [" & strServiceName & "] STARTED", LogMessageEnum.eNormal)
                    End If
                End Using
                ' Returns False when an exception occurs, for example when the service name
                ' does not exist, or when the service stops during start.
                Return True
            Catch ex As Exception
                LogThread(gPools(_poolIndex).varName, ">>> ERROR in StartService:" & ex.Message, LogMessageEnum.eError)
                Return False
            End Try

        End Function

        ''' <summary>
        ''' Returns True without logging when the service is already stopped. Otherwise it waits,
        ''' with no time limit, until the service reports Stopped.
        ''' </summary>
        Private Function StopService(ByVal strServiceName As String) As Boolean

            Try
                Using sc As New System.ServiceProcess.ServiceController(strServiceName)
                    If sc.Status <> ServiceProcess.ServiceControllerStatus.Stopped Then
                        sc.Stop()
                        sc.Refresh()
                        Do While sc.Status <> ServiceProcess.ServiceControllerStatus.Stopped
                            System.Threading.Thread.Sleep(50)
                            sc.Refresh()
                        Loop
                        LogThread(gPools(_poolIndex).varName, "Service [" & strServiceName & "] STOPPED", LogMessageEnum.eNormal)
                    End If
                End Using
                Return True
            Catch ex As Exception
                ' Stop errors raised while bShutdown is set are not logged; the caller still
                ' receives False.
                If Not bShutdown Then
                    LogThread(gPools(_poolIndex).varName, ">>> ERROR in StopService:" & ex.Message, LogMessageEnum.eError)
                End If
                Return False
            End Try
        End Function


    End Class


    ''' <summary>
    ''' Entry point of the supervisor. It loads the shared config, starts one pool thread at a time,
    ''' idles until gRunning is cleared, and then stops the pools in the same order before removing
    ''' the Pools registry key.
    ''' </summary>
    Friend Sub StartServer()
        Try
            ' Runs before any code below that splits or builds values with the MASTER_SEP
            ' separators.
            Call SET_MASTER_SEPARATORS()

            ' info
            gInfo = New ProductInfo

            gRunning = True

            '*****************************
            '  LOAD CONFIG
            '*****************************

            ' reset registry
            Try
                ' Removes every pool's values from an earlier run; the exception raised when the
                ' key is absent is ignored.
                My.Computer.Registry.LocalMachine.DeleteSubKeyTree("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pools")
            Catch ex As Exception
            End Try

            ' reset pools
            gPools = New Collection

            ' load ini file
            Dim strIniFilename As String = gInfo.StartupDir & "\Config\" & gInfo.SharedIni
            ' With no pool given, only [CONFIGURATION] and [POOLS] are read. The log file is set
            ' only afterwards, so the load's own log lines and errors are not written anywhere.
            LoadConfiguration(strIniFilename, Nothing)

            ' set logfile
            gLogfile = gConfiguration.Logdir & "\" & gInfo.ServiceName & "sv.log"

            ' Log startup
            Log("Supervisor Daemon started", LogMessageEnum.eNormal)

            ' set daemon pooling
            If gPools.Count > 0 Then
                ' Pooling turns on only when at least one POOL line had a non-empty daemon list.
                gConfiguration.DaemonPooling = True
            End If

            '*****************************
            '  CHECK DAEMONPOOLING
            '*****************************
            If gConfiguration.DaemonPooling Then

                '*****************************
                '  INIT POOLS
                '*****************************
                For lngPool As Integer = 1 To gPools.Count

                    ' log pool start
                    Log("Supervisor starting " & gPools(lngPool).varName & " thread...", LogMessageEnum.eNormal)

                    ' create thread
                    Dim p As New clsThread
                    ' lngPool is the same 1-based Collection position the thread uses as
                    ' _poolIndex.
                    p.poolThread = New clsPoolThread(lngPool)
                    p.mainThreadStart = New System.Threading.ThreadStart(AddressOf p.poolThread.InitPool)
                    p.mainThread = New System.Threading.Thread(p.mainThreadStart)
                    ' The thread is set to single-threaded apartment state before starting,
                    ' because apartment state cannot be changed once a thread has started.
                    p.mainThread.SetApartmentState(System.Threading.ApartmentState.STA)
                    gThreads.Add(p)
                    ' InitPool performs autostart stop and start before setting varRunning, so
                    ' pools come up strictly one after another. A thread that dies early also ends
                    ' the wait.
                    p.mainThread.Start()

                    ' wait for pool to be initialized
                    Do Until gPools(lngPool).varRunning OrElse Not p.mainThread.IsAlive

                        System.Threading.Thread.Sleep(10)

                    Loop
                Next

                Log("Supervisor running", LogMessageEnum.eNormal)

                '*****************************
                '  MAIN SERVICE LOOP
                '*****************************
                Do While gRunning

                    ' Idles until gRunning is cleared.
                    System.Threading.Thread.Sleep(10)

                Loop

                '*****************************
                '  SERVICE STOP
                '*****************************
                For Each p As clsPool In gPools
                    Log("Supervisor stopping " & p.varName & " thread...", LogMessageEnum.eNormal)
                    ' Clearing varRunning ends that pool's polling loop. Its thread then waits for
                    ' active workflows, stops the services and sets varStopped, so pools shut down
                    ' one at a time in list order.
                    p.varRunning = False
                    Do Until p.varStopped
                        System.Threading.Thread.Sleep(10)
                    Loop
                Next

                ' reset registry
                Try
                    ' Removes all pool values once every pool thread has reported stopped.
                    My.Computer.Registry.LocalMachine.DeleteSubKeyTree("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pools")
                Catch ex As Exception
                End Try

            Else
                ' Reached when the shared ini produced no usable pool; the supervisor then returns
                ' at once.
                Log("Supervisor Daemon stopped: Daemon Pooling is disabled", LogMessageEnum.eNormal)
            End If

            gStopped = True

        Catch ex As Exception
            ' Logs the message, which is written only if gLogfile was already set, and then End
            ' terminates the whole process.
            Log(ex.Message, LogMessageEnum.eError)
            End
        End Try
    End Sub

    ''' <summary>
    ''' Appends one line to the shared supervisor log. Any I/O error is swallowed, so logging never
    ''' interrupts the caller.
    ''' </summary>
    Friend Sub Log(ByVal txt As String, Optional ByVal lType As LogMessageEnum = LogMessageEnum.eNormal)

        Try
            ' Messages are dropped until StartServer has set the file name.
            If Not gLogfile = "" Then
                Dim strState As String = ""
                Dim strSection As String = "SYS"
                ' The lock spans the open, write and close, so lines from concurrent pool threads
                ' never interleave and no two threads open the file at once.
                SyncLock gLogLock
                Using sw As New System.IO.StreamWriter(gLogfile, True, System.Text.Encoding.Default)
                    Select Case lType
                        Case modMain.LogMessageEnum.eNormal
                            strState = "0"
                        Case modMain.LogMessageEnum.eWarning
                            strState = "1"
                        Case modMain.LogMessageEnum.eError
                            strState = "2"
                        Case modMain.LogMessageEnum.eDebug
                            strState = "3"
                            ' For debug messages this gives "[3][DBG] [POOLING] text".
                            strSection = "DBG] [POOLING"
                    End Select
                    sw.WriteLine("[" & Date.Now.ToString("dd-MM-yyyy HH:mm:ss.fff") & "]" &
                    "[" & strState & "]" &
                    "[" & strSection & "] " & txt)
                End Using
                End SyncLock
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Has two modes. With myPool Nothing it fills gPools and gConfiguration from the shared ini.
    ''' With a pool it adds one workflow entry per daemon for each workflow section. Both modes
    ''' apply [CONFIGURATION], so a pool ini with that section also changes gConfiguration.
    ''' </summary>
    Friend Sub LoadConfiguration(ByVal inifile As String, Optional ByRef myPool As clsPool = Nothing)
        If myPool Is Nothing Then
            Log("Load configuration", LogMessageEnum.eNormal)
        Else
            Log("Load configuration [" & myPool.varName & "]", LogMessageEnum.eNormal)
        End If

        ' The text from GetDecrypted is written to a temp file so it can be read line by line; the
        ' Finally block deletes it.
        Dim tempFile As String = System.IO.Path.GetTempFileName
        Try

            ' check and convert config file to latest syntax
            CheckUpdateConfiguration(inifile)

            ' CheckUpdateConfiguration runs first, so a file rewritten by UpdateConfigToV2 is what
            ' GetDecrypted reads here.
            System.IO.File.WriteAllText(tempFile, GetDecrypted(inifile), System.Text.Encoding.Default)

            Using sr As New StreamReader(tempFile, System.Text.Encoding.Default)

                Dim strIn As String
                Dim strTmp() As String

                ' read config file
                '====================
                Do Until sr.EndOfStream
                    strIn = sr.ReadLine
                    If strIn.StartsWith("[CONFIGURATION]") Then
                        ' read configuration section
                        Do Until sr.EndOfStream
                            ' The header that ends this section is left unread, so the outer
                            ' loop also sees the section that directly follows CONFIGURATION.
                            If sr.Peek = AscW("[") Then Exit Do
                            strIn = sr.ReadLine
                            If strIn.StartsWith("[") Then Exit Do
                            ' The greedy pattern splits at the last "=". For
                            ' "LogDirectory=D:\Logs" group 1 is "LogDirectory" and group 2 is
                            ' "D:\Logs". A line without "=" comes back unchanged and matches no
                            ' key.
                            If System.Text.RegularExpressions.Regex.Replace(strIn, "(.+)=(.*)", "$1").ToUpper = "LOGDIRECTORY" Then
                                ' Logging directory
                                gConfiguration.Logdir = System.Text.RegularExpressions.Regex.Replace(strIn, "(.+)=(.*)", "$2")
                            ElseIf System.Text.RegularExpressions.Regex.Replace(strIn, "(.+)=(.*)", "$1").ToUpper = "LOGPOOLACTIVITY" Then
                                ' LogPoolActivity
                                gConfiguration.LogPoolActivity = System.Text.RegularExpressions.Regex.Replace(strIn, "(.+)=(.*)", "$2")
                                ' The loop exits right after LogPoolActivity. Later lines of the
                                ' section fall to the outer loop, which ignores them unless they
                                ' start with "[".
                                Exit Do
                            End If
                        Loop

                    ElseIf strIn.StartsWith("[POOLS]") Then
                        ' read pools section
                        If myPool Is Nothing Then ' load pools only if not already loaded
                            ' This loop reads to the end of the file and never stops at a header,
                            ' so sections placed after [POOLS] are not read in this mode.
                            Do Until sr.EndOfStream
                                strIn = sr.ReadLine
                                ' Keys are matched case-insensitively, and a POOL line with an
                                ' empty value is skipped.
                                If System.Text.RegularExpressions.Regex.Replace(strIn, "(.+)=(.*)", "$1").ToUpper = "POOL" AndAlso
                                    Not System.Text.RegularExpressions.Regex.Replace(strIn, "(.+)=(.*)", "$2") = "" Then
                                    ' load pools
                                    strTmp = Split(System.Text.RegularExpressions.Regex.Replace(strIn, "(.+)=(.*)", "$2"), MASTER_SEP_6, -1, CompareMethod.Text)
                                    ' Pads or cuts the split to eight fields, so missing trailing
                                    ' fields become Nothing. Those compare equal to "" below and
                                    ' leave the defaults in place.
                                    ReDim Preserve strTmp(0 To 7)

                                    Dim t As New clsPool
                                    t.varName = strTmp(0)
                                    t.varDaemons = strTmp(1) & ""
                                    ' Field 2 is varClean and field 7 is varAutoStart, both
                                    ' converted from text to Boolean.
                                    If Not strTmp(2) = "" Then t.varClean = strTmp(2)
                                    If Not strTmp(7) = "" Then t.varAutoStart = strTmp(7)
                                    ' A trailing colon is removed, so "1:2:" becomes "1:2" and
                                    ' splits into two daemons rather than three.
                                    If t.varDaemons.EndsWith(":") Then t.varDaemons = t.varDaemons.Substring(0, t.varDaemons.Length - 1)
                                    ' A pool without daemons is never added, so gPools positions
                                    ' count only usable pools.
                                    If Not t.varDaemons = "" Then gPools.Add(t)

                                End If
                            Loop
                        End If

                    ElseIf strIn.StartsWith("[DATABASES]") Then
                        ' skip section

                    ElseIf strIn.StartsWith("[GROUPS]") Then
                        ' skip section

                    ElseIf strIn.StartsWith("[") Then
                        ' read workflows section

                        If Not myPool Is Nothing Then ' load workflows only for specified pool

                            ' The section name becomes the workflow name: "[Job1]" gives "Job1".
                            Dim strJob As String = System.Text.RegularExpressions.Regex.Replace(strIn, "\[(.+)\]", "$1")
                            Dim strID As String = ""
                            Dim strInterval As String = ""
                            Dim strTmpRunOnce As String = ""
                            Do Until sr.EndOfStream
                                strIn = sr.ReadLine
                                ' ID and Interval default to "" when their lines are missing; the
                                ' section ends at its Enabled line, as handled below.
                                If System.Text.RegularExpressions.Regex.IsMatch(strIn, "^ID=.*") Then
                                    strID = System.Text.RegularExpressions.Regex.Replace(strIn, "^ID=(.*)", "$1")
                                ElseIf System.Text.RegularExpressions.Regex.IsMatch(strIn, "^Interval=.*") Then
                                    strInterval = System.Text.RegularExpressions.Regex.Replace(strIn, "^Interval=(.*)", "$1")
                                    strTmpRunOnce = "0"
                                    ' RunOnce is searched for from the Interval line onward, up to
                                    ' the Enabled line, which is then handled below. Without an
                                    ' Interval line, RunOnce stays False.
                                    Do Until sr.EndOfStream
                                        strIn = sr.ReadLine
                                        If System.Text.RegularExpressions.Regex.IsMatch(strIn, "^RunOnce=.*") Then
                                            strTmpRunOnce = System.Text.RegularExpressions.Regex.Replace(strIn, "^RunOnce=(.*)", "$1")
                                            Exit Do
                                        End If
                                        If System.Text.RegularExpressions.Regex.IsMatch(strIn, "^Enabled=.*") Then Exit Do
                                    Loop
                                End If
                                If System.Text.RegularExpressions.Regex.IsMatch(strIn, "^Enabled=.*") Then
                                    ' Enabled values 0, 1 and 2 all add entries. Any other value
                                    ' ends the section without adding anything.
                                    Select Case System.Text.RegularExpressions.Regex.Replace(strIn, "^Enabled=(.*)", "$1")
                                        Case "0"
                                        Case "1"
                                        Case "2"
                                        Case Else
                                            Exit Do
                                    End Select
                                    ' Each daemon in the pool gets its own entry, so pool "1:2"
                                    ' yields two entries for this section.
                                    For Each d As String In Split(myPool.varDaemons, ":", -1, CompareMethod.Text)
                                        If Not d = "" Then
                                            Dim oWf As New clsWorkflow
                                            oWf.Name = strJob
                                            oWf.ID = strID
                                            oWf.Daemon = d
                                            If Not strTmpRunOnce = "" Then oWf.RunOnce = strTmpRunOnce
                                            If strInterval = "*ON-STARTUP*" OrElse strInterval = "*ON-SHUTDOWN*" Then oWf.wfType = WfTypeEnum.eStartupShutdown
                                            myPool.varWorkflows.Add(oWf)
                                        End If
                                    Next
                                    ' Counted once per section, not per daemon entry.
                                    myPool.WorkflowCount += 1
                                    ' Lines after Enabled go to the outer loop, which ignores them
                                    ' until the next header.
                                    Exit Do
                                End If
                            Loop

                        End If
                    End If
                Loop


            End Using
        Catch ex As Exception
            Log(">>> ERROR: " & ex.Message, LogMessageEnum.eError)
        Finally
            ' Runs whether or not parsing failed, so no decoded copy stays in the temp folder.
            If System.IO.File.Exists(tempFile) Then System.IO.File.Delete(tempFile)
        End Try
    End Sub

    ''' <summary>
    ''' Decides whether an ini needs conversion. The version is the character after "; CFGV" on the
    ''' first line that starts with that text, and it defaults to "1" when no such line exists.
    ''' Errors are swallowed, and the file is left as it was.
    ''' </summary>
    Private Sub CheckUpdateConfiguration(ByVal iniFilename As String)
        Try
            Dim strCFGV As String = ""
            If File.Exists(iniFilename) Then
                strCFGV = "1"
                Dim strContent As String = GetDecrypted(iniFilename)
                If Not strContent = "" Then
                    For Each s As String In Split(strContent, vbCrLf, -1, CompareMethod.Text)
                        If s.StartsWith("; CFGV") Then
                            ' For "; CFGV2 ..." the pattern captures "2".
                            strCFGV = System.Text.RegularExpressions.Regex.Replace(s, ".*;.*CFGV(.).*", "$1", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
                            Exit For
                        End If
                    Next
                    ' Files without a marker, or marked CFGV1, are converted; any other marker
                    ' leaves the file alone.
                    If strCFGV = "1" Then UpdateConfigToV2(iniFilename, strContent)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Replaces nine bracket-style separator tokens with the MASTER_SEP values and prepends a
    ''' header. The result is written back as plain text, overwriting the original file.
    ''' </summary>
    Private Sub UpdateConfigToV2(ByVal strFilename As String, ByVal strContent As String)
        Try
            strContent = Replace(strContent, ")L(", MASTER_SEP_1, Start:=1, Compare:=vbBinaryCompare)
            strContent = Replace(strContent, "]~[", MASTER_SEP_2, Start:=1, Compare:=vbBinaryCompare)
            strContent = Replace(strContent, ")~(", MASTER_SEP_3, Start:=1, Compare:=vbBinaryCompare)
            strContent = Replace(strContent, "]|[", MASTER_SEP_5, Start:=1, Compare:=vbBinaryCompare)
            strContent = Replace(strContent, "}|{", MASTER_SEP_6, Start:=1, Compare:=vbBinaryCompare)
            strContent = Replace(strContent, "]:[", MASTER_SEP_7, Start:=1, Compare:=vbBinaryCompare)
            strContent = Replace(strContent, "}#{", MASTER_SEP_8, Start:=1, Compare:=vbBinaryCompare)
            strContent = Replace(strContent, "}-{", MASTER_SEP_9, Start:=1, Compare:=vbBinaryCompare)
            strContent = Replace(strContent, "]@[", MASTER_SEP_A, Start:=1, Compare:=vbBinaryCompare)

            ' The header's first line is ";", so isEncrypted treats the rewritten file as plain.
            ' Its "; CFGV2" line makes CheckUpdateConfiguration skip it afterwards.
            strContent = ";" & vbCrLf &
            "; CFGV2 " & Now.ToString & vbCrLf &
            ";" & vbCrLf &
            "; ATTENTION: do not change this file manually!" & vbCrLf &
            ";" & vbCrLf & strContent

            ' Uses the system default encoding, the same one every reader in this module uses.
            File.WriteAllText(strFilename, strContent, System.Text.Encoding.Default)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Only the first line is checked: exactly ";" means plain text. Any other first line,
    ''' including none in an empty file, means encrypted. A read error returns False.
    ''' </summary>
    Private Function isEncrypted(ByVal strFilename As String) As Boolean
        Try
            Using sr As New StreamReader(strFilename, System.Text.Encoding.Default)
                With sr
                    If .ReadLine = ";" Then
                        .Close()
                        Return False
                    Else
                        .Close()
                        Return True
                    End If
                End With
            End Using
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds the key passed to the decryption routines: the baseboard serial number followed by
    ''' the upper-cased machine name.
    ''' </summary>
    Friend Function GetMachineID() As String
        Try
            ' //Check if PC is registered and license file is available on PC
            Dim strSerial As String = String.Empty
            Dim oSelectQuery As New Management.SelectQuery("Win32_BaseBoard")
            Dim oSearcher As New Management.ManagementObjectSearcher(oSelectQuery)
            For Each oReturn As Management.ManagementObject In oSearcher.Get()
                ' If WMI returns several boards, the last one's serial wins.
                strSerial = oReturn.Item("SerialNumber").ToString
            Next
            Return strSerial & System.Environment.MachineName.ToUpper
        Catch ex As Exception
            ' Any failure, such as a query error, falls back to the machine name alone.
            Return System.Environment.MachineName.ToUpper
        End Try
    End Function

    ''' <summary>
    ''' Returns the ini text as plain text. Encrypted files are tried with newDecrypt and then
    ''' DecryptString128Bit. A result that starts with ";" is accepted; otherwise the raw file text
    ''' is returned.
    ''' </summary>
    Private Function GetDecrypted(ByVal strFilename As String) As String
        Try
            If isEncrypted(strFilename) Then
                Dim s1 As String = ""
                Using sr As New StreamReader(strFilename, System.Text.Encoding.Default)
                    s1 = sr.ReadToEnd
                    sr.Close()
                End Using
                Dim strDecrypted As String = newDecrypt(s1, GetMachineID())
                ' A result not starting with ";" is retried with the second routine. An empty
                ' result makes Substring throw, which leads to the empty return below.
                If Not strDecrypted.Substring(0, 1) = ";" Then
                    strDecrypted = DecryptString128Bit(s1, GetMachineID())
                End If
                If strDecrypted.Substring(0, 1) = ";" Then ' was rev <> 0
                    Return strDecrypted
                Else ' was rev = "0"
                    ' Neither routine produced text starting with ";", so the file content is
                    ' returned as read.
                    Return s1
                End If
            Else
                Return System.IO.File.ReadAllText(strFilename, System.Text.Encoding.Default)
            End If
        Catch ex As Exception
            Log(">>> Error in GetDecrypted:" & ex.Message, LogMessageEnum.eError)
        End Try
        ' Reached only after an exception, which gives callers empty text; LoadConfiguration then
        ' finds no sections.
        Return ""
    End Function

End Module
