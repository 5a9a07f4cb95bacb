' Starts a numbered daemon instance of a Windows service and runs it. It also provides background
' logging and network-share credentials. Initialize works out the instance from the registered
' service name and checks the license, the executable name and a lock flag. It then loads
' configuration, optionally starts the log worker thread, joins a daemon pool when a pool lists
' this instance, and blocks in the main event loop until shutdown. Log entries flow from logQueue
' through _LogQueueWorker into LogMessageQueue; LogThreadStart creates the queue and LogThreadStop
' drains whatever is left, and pool membership is negotiated with a supervisor service through
' registry values under the pool's key.
Imports System.ComponentModel
Imports System.IO
Imports System.Net.Mail
Imports System.Runtime.InteropServices
Imports System.ServiceProcess
Imports System.Threading
Imports System.Web.UI
Imports ExportDLL
Imports Microsoft.VisualBasic.FileIO
Imports nsoftware.IPWorks
Imports System.Collections.Concurrent
Imports System.Management
Imports System.Globalization
Imports System.Reflection


Partial Module modCommonDaemons

    Private myDomain As AppDomain = AppDomain.CurrentDomain

    ''' <summary>
    ''' Set while a backlog is being written out in one burst, so the worker does not start a second
    ''' burst inside the first; both the worker and LogThreadStop set and clear it.
    ''' </summary>
    Private _CATCHUP_ As Boolean = False

    ''' <summary>
    ''' Created fresh by LogThreadStart and set to Nothing by LogThreadStop, so it exists only while
    ''' background logging is active.
    ''' </summary>
    Friend logQueue As ConcurrentQueue(Of logClass)
    Private _logThread As Threading.Thread, _logThreadStart As Threading.ThreadStart

    ''' <summary>
    ''' Handshake flags: the worker sets logQueueRunning to True when it starts, and LogThreadStop
    ''' sets it back to False to ask the worker to leave its loop; logQueueStopped is set only when
    ''' the worker leaves that loop normally.
    ''' </summary>
    Private logQueueRunning As Boolean = False
    Private logQueueStopped As Boolean = False
    ''' <summary>
    ''' Holds the message of the exception that ended the worker, if any.
    ''' </summary>
    Private logQueueLastError As String = ""

    ''' <summary>
    ''' Passed as the force argument when cancelling a connection, so the cancellation is forced.
    ''' </summary>
    Private Const ForceDisconnect As Integer = 1
    Private Const RESOURCETYPE_DISK = &H1&

    ''' <summary>
    ''' Both WNet functions use the ANSI entry points, and VBByRefStr passes the VB strings by
    ''' reference as ANSI buffers; a return value of 0 means success and any other value is a system
    ''' error code.
    ''' </summary>
    <DllImport("mpr.dll", EntryPoint:="WNetAddConnection2A", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Private Function WNetAddConnection2(
     ByRef lpNetResource As NETRESOURCE,
     <MarshalAs(UnmanagedType.VBByRefStr)>
            ByRef lpPassword As String,
     <MarshalAs(UnmanagedType.VBByRefStr)>
            ByRef lpUserName As String,
     dwFlags As Integer) As Integer
    End Function

    <DllImport("mpr", EntryPoint:="WNetCancelConnection2A", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Private Function WNetCancelConnection2(
     <MarshalAs(UnmanagedType.VBByRefStr)>
            ByRef lpName As String,
     dwFlags As Integer, fForce As Integer) As Integer
    End Function

    <DllImport("user32", EntryPoint:="FindWindowA", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Private Function FindWindow(
     <MarshalAs(UnmanagedType.VBByRefStr)>
            ByRef lpClassName As String,
     <MarshalAs(UnmanagedType.VBByRefStr)>
            ByRef lpWindowName As String) As Integer
    End Function

    <DllImport("user32", EntryPoint:="IsWindow", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Private Function IsWindow(hwnd As Integer) As Integer
    End Function

    ''' <summary>
    ''' Creates a new queue and worker thread, then blocks the caller in 10 ms steps until the
    ''' worker reports that it is running, so Initialize does not continue until the worker loop has
    ''' started.
    ''' </summary>
    Private Sub LogThreadStart()
        Try
            ' Cleared first so the wait below only ends on this worker's own signal.
            logQueueRunning = False

            logQueue = New ConcurrentQueue(Of logClass)

            _logThreadStart = New Threading.ThreadStart(AddressOf _LogQueueWorker)
            _logThread = New Threading.Thread(_logThreadStart)
            ' IsBackground ends up False, so the thread is a foreground thread that keeps the
            ' process alive until it exits; LogThreadStop asks it to end.
            _logThread.IsBackground = True
            _logThread.SetApartmentState(System.Threading.ApartmentState.STA)
            _logThread.IsBackground = False
            _logThread.Start()

            Do While Not logQueueRunning
                MainSleep(10)
            Loop
        Catch ex As Exception
            LogEvent(">>> ERROR_LogTreadStart: " & ex.Message, EventLogEntryType.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Shuts logging down in order: flush via CheckFlushBuffer, signal the worker, wait for it,
    ''' write any entries it left behind on the calling thread, then release the queue and the
    ''' thread.
    ''' </summary>
    Friend Sub LogThreadStop()
        Try
            ' Only serves as the out value of TryDequeue; its initial instance is overwritten.
            Dim peekLog As New logClass

            CheckFlushBuffer()

            logQueueRunning = False

            ' Waits until the worker reports it has stopped or the thread is no longer alive; the
            ' IsAlive check covers a worker that ended through an exception and never set
            ' logQueueStopped.
            Do While Not logQueueStopped AndAlso _logThread IsNot Nothing AndAlso _logThread.IsAlive
                MainSleep(10)
            Loop

            ' Entries queued after the worker's last pass are still written here, bracketed by the
            ' same markers as a burst in the worker; for example, 37 leftover entries produce a
            ' "Flushing logbuffer (37 lines)" line first.
            If Not logQueue Is Nothing Then
                If logQueue.Count > 0 Then
                    _CATCHUP_ = True
                    UpdateStatistics(False, "", False)
                    LogMessageQueue(New logClass(">>> Flushing logbuffer (" & logQueue.Count.ToString & " lines)...", "eSystemNormal", True, "", ""))
                    Do While logQueue.TryDequeue(peekLog)
                        LogMessageQueue(peekLog)
                    Loop
                    LogMessageQueue(New logClass(">>> Logbuffer flushed", "eSystemNormal", True, "", ""))
                    _CATCHUP_ = False
                End If
                ' Dropping the queue means a later LogThreadStart builds a new one.
                logQueue = Nothing
            End If
            ' Gives the thread one second to finish before aborting it.
            If _logThread IsNot Nothing AndAlso Not _logThread.Join(1000) Then _logThread.Abort()
            _logThread = Nothing
        Catch ex As Exception
            LogEvent(">>> ERROR_LogThreadStop: " & ex.Message, EventLogEntryType.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Drains the queue, sleeps 5 ms once it is empty, and repeats until logQueueRunning becomes
    ''' False.
    ''' </summary>
    Private Sub _LogQueueWorker()
        Try
            Dim peekLog As New logClass

            ' Releases the wait loop in LogThreadStart.
            logQueueRunning = True

            Do While logQueueRunning
                Do While logQueue.TryDequeue(peekLog)
                    LogMessageQueue(peekLog)
                    ' BackgroundLoggingBuffer is either "Unlimited" or a number, parsed again for
                    ' every dequeued entry; a value that does not parse raises an exception that
                    ' ends the worker through the Catch block.
                    If gConfiguration.BackgroundLoggingBuffer <> "Unlimited" Then
                        ' When the backlog exceeds the limit, the whole remaining queue is written
                        ' at once between start and end markers. With a limit of 1000 and 1500
                        ' entries still waiting after a dequeue, 1500 > 1000 and the marker reads
                        ' "1500 lines"; with exactly 1000 waiting, nothing special happens.
                        If logQueue.Count > Integer.Parse(gConfiguration.BackgroundLoggingBuffer) And Not _CATCHUP_ Then
                            _CATCHUP_ = True
                            LogMessageQueue(New logClass(">>> Flushing logbuffer (" & logQueue.Count.ToString & " lines)...", "eSystemNormal", True, "", ""))
                            Do While logQueue.TryDequeue(peekLog)
                                LogMessageQueue(peekLog)
                            Loop
                            LogMessageQueue(New logClass(">>> Logbuffer flushed", "eSystemNormal", True, "", ""))
                            _CATCHUP_ = False
                        End If
                    End If
                Loop
                MainSleep(5)
            Loop

            ' Reached only on a normal exit from the loop, not after an exception.
            logQueueStopped = True
        Catch ex As Exception
            logQueueLastError = ex.Message
            LogEvent(">>> ERROR_LogQueueWorker: " & ex.Message, EventLogEntryType.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Connects a UNC share, optionally to a drive letter, with the given user name and password.
    ''' Any existing connection under the same name is cancelled first so the new credentials apply,
    ''' and failures are logged rather than thrown.
    ''' </summary>
    Private Sub CreateCredential(UNCPath As String, strDriveLetter As String, strUsername As String, strPassword As String)
        '   Create Credentials
        Try
            ' With a drive letter of "None" the connection is identified by the UNC path itself;
            ' errors from this cancellation are ignored because there may be nothing to cancel.
            Dim _drive = strDriveLetter
            If _drive = "None" Then _drive = UNCPath
            WNetCancelConnection2(_drive, 0, ForceDisconnect)
        Catch ex As Exception

        End Try

        Try
            Dim objNetResource As New NETRESOURCE
            objNetResource.lpRemoteName = UNCPath
            ' lpLocalName stays unset when no letter is given, so the share is connected without a
            ' drive mapping.
            If strDriveLetter <> "" And strDriveLetter <> "None" Then objNetResource.lpLocalName = strDriveLetter
            ' Empty credentials are passed as Nothing rather than as empty strings.
            If strUsername = "" Then strUsername = Nothing
            If strPassword = "" Then strPassword = Nothing
            objNetResource.dwType = RESOURCETYPE_DISK

            Dim nRet = WNetAddConnection2(objNetResource, strPassword, strUsername, 0)
            If nRet <> 0 Then
                ' Win32Exception turns the error code into its system message text for the log.
                Dim ex As New Win32Exception(nRet)
                LogMessage(">>> ERROR: Credentials for [" & UNCPath & "] could not be set [" & ex.Message & "]", LogMessageEnum.eSystemError, True)
            End If

        Catch ex As Exception
            LogMessage(">>> ERROR in SetupCredentials: " & ex.Message, LogMessageEnum.eSystemError, True)
        End Try
    End Sub

    Friend WithEvents TaskCheckTimer As New Timers.Timer(83522)
    ''' <summary>
    ''' monitorTimer fires once a minute (60000 ms).
    ''' </summary>
    Friend WithEvents monitorTimer As New Timers.Timer(60000)
    Friend TaskCheckCount As Integer
    Friend TaskCheckMax As Integer
    Friend bRunMonitor As Boolean = True
    Friend bMonitorPing As Boolean = False
    Friend iMonitor As Integer = 0
    Friend iTriggerProcessMatchCount As Integer = 0
    Private myAssembly As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
    Private myEventLog() As System.Diagnostics.EventLog
    Private syslogQueue As System.Messaging.MessageQueue  'The queue that we're going to use
    Private mQueueEntry As SyslogEntry = New SyslogEntry
    Private gSyslogEnabled As Boolean = False

    ''' <summary>
    ''' Asks WMI for the service whose process ID equals this process's ID and returns its name; if
    ''' several rows match, the last one wins. No match leaves name as Nothing and raises an
    ''' ApplicationException, so the process must be running as a Windows service.
    ''' </summary>
    Private Function GetProcessServiceName() As String
        Dim processID As Integer = Process.GetCurrentProcess().Id
        Dim name As String
        Dim searcher As System.Management.ManagementObjectSearcher = New ManagementObjectSearcher("root\CIMV2", "SELECT Name FROM Win32_Service WHERE ProcessId = " & processID)
        For Each obj As ManagementObject In searcher.Get()
            name = CType(obj.Item("Name"), String)
        Next
        If String.IsNullOrEmpty(name) Then
            Throw New ApplicationException("Failed to retrieve the servicename for this process.")
        End If
        Return name
    End Function

    Public Function GetDaemonInstance() As String
        ' The instance is whatever follows the base service name in the registered name; a base
        ' name "Svc" and a registered name "Svc12" give "12". Only the length of the base name is
        ' used, not its text, and a registered name shorter than it makes Substring throw.
        Return GetProcessServiceName().Substring(gInfo.ServiceName.Length)
    End Function

    Private bRunNowOption As String = ""
    Friend global_transactions As Long = 0

    Public Const MAINNAME As String = "Daemon"
    Private PWIDENT As String = "_$PW$_"

    Friend gRunning As Boolean = False
    Friend gStopped As Boolean = False
    Friend gActiveWorkflow As clsWorkflow

    Private gForNextValue As String = ""
    Friend gForEachValue As String = ""
    Friend gForEachStepNo As Integer = 0
    Friend gForEachMaxStep As Integer = 0

    Private gErrorMessage As String = ""
    Private gErrorCounter As Integer = 0
    Private gProcessedFilesCounter As Long = 0
    Private gHotFolder As String = ""
    Private gMoveFileList As New Collection
    Private gDeleteFileList As New Collection
    Private gErrorList As New Collection
    Friend gLastCommand As String = ""
    Private gErrorID As String = ""
    Private gSaveErrors As Boolean = False
    Friend gAbort As Boolean = False
    Friend gCommandPlugin As String = ""

    Private lACRlist As String = ""
    Private bLastCondition As Boolean
    Private bShutdown As Boolean = False
    Private FTPdata(7) As String
    Private gStartTime As DateTime = DateTime.Now

    Friend gAutoLog As Boolean = True
    Friend gOnError As Boolean = False
    Friend gPlugins As New Collection

    Private aRunHours() As String
    Private aRunMinutes() As String
    Private cal As Calendar = CultureInfo.InvariantCulture.Calendar
    Private calForm As New Windows.Forms.Form

    Private gPool As clsPool = Nothing

    Private _SystemLog As String = "System.log"
    Private _DebugLog As String = "Debug.log"
    Private _AllLog As String = "All.log"
    Private _Rescheduled As Boolean = False

    Private myWorker As New Worker
    Private myMonitor As New Monitor

    ''' <summary>
    ''' Runs the whole daemon lifetime: checks, configuration, startup logging, then
    ''' RunMainEventLoop, which Initialize waits on before its shutdown registry writes. Returns
    ''' False on any failed check or exception, and the Finally block sets gStopped on every path,
    ''' including the early returns.
    ''' </summary>
    Friend Function Initialize() As Boolean
        Try
            '   Initialisations
            gInfo = New ProductInfo

            GetMachineID = GetComputerID(True)

            ' dInstance must be known before the lock check, the ini path and the pool lookup, all
            ' of which use it.
            dInstance = GetDaemonInstance()
            MAINKEY = ReadSerial("MainKeyDaemons" & ReadSerial("cpVersion"))
            DBKEY = ReadSerial("DbKey" & ReadSerial("cpVersion"))

            Dim oDonglecode As New DongleCode
            ' The dongle check both gates startup and sets gInfo.DBO, which later switches the
            ' database option and pairing on or off.
            If Not oDonglecode.CheckLicense() Then
                LogEvent("Invalid License!", EventLogEntryType.Error)
                Return False
            Else
                gInfo.DBO = oDonglecode.dbUnlocked
            End If

            ' The entry executable's path must end in the service name plus ".exe".
            If Not Assembly.GetEntryAssembly.Location.EndsWith(gInfo.ServiceName & ".exe") Then
                LogEvent("Illegal executable name!", EventLogEntryType.Error)
                Return False
            End If

            '   Check if this daemon is locked (via License Manager)
            Dim logInfo As Object = Nothing
            ' If the WebDaemon key is missing, OpenSubKey returns Nothing and the GetValue call
            ' throws; the empty Catch then leaves logInfo as Nothing and the lock check is
            ' skipped.
            Try
                logInfo = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\WebDaemon", True).GetValue("LogInfo")
            Catch ex As Exception

            End Try

            If logInfo IsNot Nothing Then
                ' The decrypted value holds one character per instance, and a "0" at position
                ' dInstance - 1 marks this daemon as locked; for instance "3" that is the third
                ' character (index 2). dInstance must be numeric here, or Integer.Parse throws
                ' into the outer Catch.
                If psDecrypt(logInfo.ToString, "LogInfo" & GetMachineID).Substring(Integer.Parse(dInstance) - 1, 1) = "0" Then
                    LogEvent("This daemon is locked!", EventLogEntryType.Error)
                    Return False
                End If
            End If

            ' Only indices 1 to 7 are cleared; index 0 keeps its default.
            For i = 1 To 7
                FTPdata(i) = ""
            Next i

            CheckUpdateConfiguration(dInstance, "", False)

            isDaemon = True

            gInfo.StartupDir = Path.GetDirectoryName(myAssembly.Location.ToString)
            ' For example, a ConfigIni of "Cfg" and instance "2" give Config\Cfg2.ini under the
            ' startup directory.
            gInifile = gInfo.StartupDir & "\Config\" & gInfo.ConfigIni & dInstance & ".ini"

            dbAutoLog = True
            CommonInit()
            CleanFileDistributorRegistry()

            ' aRunMinutes gets 12 entries in five-minute steps, "00" to "55", and aRunHours 24
            ' entries, "00" to "23". i / 5 is floating-point division, but every i is a multiple
            ' of 5, so the index is exact: i = 35 gives index 7 and the text "35".
            ReDim aRunHours(23)
            ReDim aRunMinutes(11)
            For i = 0 To 55 Step 5
                aRunMinutes(i / 5) = i.ToString.PadLeft(2, "0")
            Next
            For i = 0 To 23
                aRunHours(i) = i.ToString.PadLeft(2, "0")
            Next
            ' RunNow and the Transactions counter in this instance's registry key are reset at
            ' each start; Transactions is reset again after the main loop returns.
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Daemon" & dInstance, "RunNow", "")
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Daemon" & dInstance, "Transactions", "0")

            Reload(False)

            ' The log thread is started after Reload and before any of the startup messages below.
            If gConfiguration.BackgroundLogging Then
                LogThreadStart()
            End If

            If gWorkflows.Count > 0 Then
                If gConfiguration.DaemonPooling Then
                    ' Pooling stays on only if one of the initialized pools lists this instance;
                    ' otherwise the daemon runs stand-alone.
                    gConfiguration.DaemonPooling = False  ' switched on if member
                    Dim bPool As Boolean = False

                    ' The loop variable is the module field gPool itself, so after Exit For it
                    ' still refers to the matching pool, whose name the shutdown code below uses.
                    For Each gPool In gPools
                        If gPool.varInitialized Then
                            ' Membership test on a colon-separated list: the leading ":" encloses
                            ' every entry in colons, so "1:2:12:" becomes ":1:2:12:", which
                            ' contains ":2:" and ":12:" without instance 2 matching inside 12. The
                            ' last entry matches only if the list ends with ":".
                            If (":" & gPool.varDaemons).Contains(":" & dInstance & ":") Then
                                gConfiguration.DaemonPooling = True
                                gSettings.Rows(0)("Pool") = gPool.varName
                                gSettingsTriggers.Rows(0)("Pool") = gPool.varName
                                ' Pooled daemons use per-instance log names; instance "3" gives
                                ' System03.log, Debug03.log and All03.log, and the All log name is
                                ' also written into both settings tables.
                                _SystemLog = "System" & dInstance.PadLeft(2, "0") & ".log"
                                _DebugLog = "Debug" & dInstance.PadLeft(2, "0") & ".log"
                                _AllLog = "All" & dInstance.PadLeft(2, "0") & ".log"
                                gSettings.Rows(0)("AllLog") = _AllLog
                                gSettingsTriggers.Rows(0)("AllLog") = _AllLog
                                LogMessage("======================================================================= ", LogMessageEnum.eSystemNormal, True)
                                LogMessage(">>> " & gInfo.ProductName & " v" & Windows.Forms.Application.ProductVersion & " (" & gInfo.NumDaemons.ToString & ") starting.....", LogMessageEnum.eSystemNormal, True)
                                ' A pooled daemon does not start its work until the supervisor has
                                ' acknowledged it.
                                If Not WaitForSupervisor() Then
                                    LogEvent(">>> There was a problem with the Supervisor! Daemon will now stop...", EventLogEntryType.Error)
                                    Return False
                                End If
                                bPool = True
                                Exit For
                            End If
                        End If
                    Next

                    ' No matching pool leaves gPool as Nothing.
                    If Not bPool Then gPool = Nothing
                Else
                    LogMessage("======================================================================= ", LogMessageEnum.eSystemNormal, True)
                    LogMessage(">>> " & gInfo.ProductName & " v" & Windows.Forms.Application.ProductVersion & " starting.....", LogMessageEnum.eSystemNormal, True)
                End If

                If gInfo.isTrial Then
                    LogMessage(">>> ***TRIAL-VERSION***", LogMessageEnum.eSystemNormal, True)
                    LogMessage(">>> Maximum runtime of daemon is 60 minutes!", LogMessageEnum.eSystemNormal, True)
                End If

                If Not gInfo.isBeta Then
                Else
                    LogMessage(">>> ***BETA-VERSION***", LogMessageEnum.eSystemNormal, True)
                End If

                If regExpiration <> "" Then
                    LogMessage(">>> Trial-version expires " & regExpiration, LogMessageEnum.eSystemNormal, True)
                End If

                If gInfo.DBO Then
                    LogMessage(">>> Database option is enabled", LogMessageEnum.eSystemNormal, True)
                Else
                    LogMessage(">>> Database option is disabled", LogMessageEnum.eSystemWarning, True)
                End If

                If gInfo.DBO Then
                    If gConfiguration.Pairing Then
                        P_RegisterPairing()
                    End If
                End If

                '   Check if remote control service is running
                If Not IsServiceRunning(gInfo.ServiceName & "rc", ".") Then
                    ' Startup is refused unless the service named ServiceName plus "rc" is running
                    ' on the local machine.
                    LogMessage(">>> Remote-control service is not running! Daemon will now stop...", LogMessageEnum.eSystemError, True)
                    LogEvent(">>> Remote-control service is not running! Daemon will now stop...", EventLogEntryType.Error)
                    Return False
                End If

                '   Load Nagative-Triggers
                LoadTriggers()

                '   Load plugin library
                LoadPlugins()

                '   Check/update web database
                LogMessage(">>> Checking WEB database...", LogMessageEnum.eSystemNormal, True)
                CheckUpdateWebDatabase()

                '   Start Automatice Tracking if enabled
                If gConfiguration.AutoTracking Then
                    LogMessage(">>> Automatic Tracking is enabled", LogMessageEnum.eSystemNormal, True)
                End If

                '   Main event loop (supervisory task)
                RunMainEventLoop(False)

                ' RunMainEventLoop has returned by now; a pooled daemon tells the supervisor it is
                ' stopping by writing "daemonstop" and its instance into its value under the pool
                ' key.
                If gConfiguration.DaemonPooling Then
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pools\" & gPool.varName, "daemon" & dInstance, "daemonstop" & MASTER_SEP_7 & dInstance)
                End If

                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Daemon" & dInstance, "Transactions", "0")

            Else
                LogEvent(">>> There are no workflows! Daemon will now stop...", EventLogEntryType.Warning)
                Return False
            End If
            Return True

        Catch ex As Exception
            LogEvent("Critical error during Initialization! " & ex.Message, EventLogEntryType.Error)
            gRunning = False
            Return False
        Finally
            ' Runs on every exit from Initialize, so anything waiting on gStopped is released even
            ' after a failed check.
            gStopped = True
        End Try

    End Function

    ''' <summary>
    ''' Waits, with no overall timeout, until the supervisor service (ServiceName plus "sv") is
    ''' running, then performs a registry handshake. The daemon writes "daemonstart" into its value
    ''' under the pool key and waits for a value whose first field is "okrun".
    ''' </summary>
    Private Function WaitForSupervisor() As Boolean
        Try
            LogMessage(">>> This daemon is a member of pool [" & gPool.varName & "], waiting for Supervisor to come online...", LogMessageEnum.eSystemNormal, True)
            Do Until IsServiceRunning(gInfo.ServiceName & "sv", ".")  'Supervisor
                MainSleep(100)
            Loop
            If gConfiguration.DebugLoggingLevel = enumDebugLogging.All Or gConfiguration.DebugLoggingLevel = enumDebugLogging.Pooling Then LogMessage("DAEMON_START", LogMessageEnum.eDebugPooling, True)
            ' With pooling, the supervisor will always handle Run-Now actions and schedules
            While True
                Dim timeout As Integer = 20
                ' Each pass of the outer loop rewrites the start request and resets the countdown
                ' to 20 polls of 100 ms, about two seconds.
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pools\" & gPool.varName, "daemon" & dInstance, "daemonstart" & MASTER_SEP_7 & dInstance)  '   Tell the Supervisor I am running...
                ' If the value is missing, the separator itself comes back as the default and
                ' splits into empty fields, so the wait for "okrun" still applies.
                Dim sResult = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pools\" & gPool.varName, "daemon" & dInstance, MASTER_SEP_7) ' Check return value
                ' A Nothing result skips the wait and leaves the loop.
                If sResult IsNot Nothing Then
                    Dim sResults() As String = Split(sResult.ToString, MASTER_SEP_7, , CompareMethod.Text)
                    If gConfiguration.DebugLoggingLevel = enumDebugLogging.All Or gConfiguration.DebugLoggingLevel = enumDebugLogging.Pooling Then LogMessage("WAIT_FOR_SUPERVISOR", LogMessageEnum.eDebugPooling, True)
                    Do While sResults(0) <> "okrun"
                        MainSleep(100)
                        timeout -= 1
                        ' When the countdown runs out, Continue While returns to the top of the
                        ' outer loop, so the request is written again and the wait restarts; the
                        ' number of retries has no limit.
                        If timeout <= 0 Then Continue While
                        sResult = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pools\" & gPool.varName, "daemon" & dInstance, MASTER_SEP_7)
                        If sResult IsNot Nothing Then
                            sResults = Split(sResult.ToString, MASTER_SEP_7, , CompareMethod.Text)
                        End If
                    Loop
                End If
                ' Reached once "okrun" has been read or no value was returned; the outer loop only
                ' repeats through Continue While.
                Exit While
            End While
            If gConfiguration.DebugLoggingLevel = enumDebugLogging.All Or gConfiguration.DebugLoggingLevel = enumDebugLogging.Pooling Then LogMessage("SUPERVISOR_READY", LogMessageEnum.eDebugPooling, True)

            LogMessage(">>> Supervisor is now online and ready!", LogMessageEnum.eSystemNormal, True)
            Return True
        Catch ex As Exception
            LogMessage(">>> ERROR WaitForSupervisor: " & ex.Message, LogMessageEnum.eSystemError, True)
            Return False
        End Try
    End Function

End Module
