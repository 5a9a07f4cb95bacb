' Runs the service lifecycle and trigger discovery for the daemon. Service_OnStart starts a worker
' thread and a monitor thread and hooks the domain's unhandled-exception event. Service_OnStop and
' Service_OnShutdown set the shared gAbort and gRunning flags, abort the running command plugin,
' and wait for gStopped before stopping the monitor and then the worker. LoadTriggers fills the
' shared gTriggers collection from six compiled-in trigger classes and from COM trigger DLLs in
' the Triggers folder. A timer rechecks the license at a randomised tick count and stops the
' service if the check fails.
Imports System.ComponentModel
Imports System.DirectoryServices
Imports System.IO
Imports System.Linq
Imports System.Management
Imports System.Messaging
Imports System.Net.Sockets
Imports System.Runtime.CompilerServices
Imports System.Runtime.InteropServices
Imports System.ServiceModel
Imports System.ServiceProcess
Imports System.Threading
Imports System.Timers
Imports Microsoft.VisualBasic.ApplicationServices
Imports Microsoft.VisualBasic.CompilerServices
Imports Microsoft.Win32

Partial Module modCommonDaemons
    ''' <summary>
    ''' Carries one log entry. Timestamp is set to Date.Now whenever an instance is created through
    ''' either constructor, while MessageType starts as Nothing.
    ''' </summary>
    Friend Class logClass
        Public Timestamp As Date = Date.Now
        Public Message As String = ""
        Public MessageType As String
        Public doLog As Boolean = False
        Public wID As String = ""
        Public wName As String = ""

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Fills every field except Timestamp, which keeps the time the instance was created.
        ''' </summary>
        Public Sub New(_Message As String, _MessageType As String, _doLog As Boolean, _wID As String, _wName As String)
            Message = _Message
            MessageType = _MessageType
            doLog = _doLog
            wID = _wID
            wName = _wName
        End Sub
    End Class

    ''' <summary>
    ''' Describes one file or directory entry; isDir tells directories apart from files, and
    ''' FileSize starts at zero.
    ''' </summary>
    Private Class clsForEachFileList
        Public FileName As String = ""
        Public Extension As String = ""
        Public FilePath As String = ""
        Public FullPath As String = ""
        Public LastAccess As Date
        Public LastWritten As Date
        Public Created As Date
        Public FileSize As Long = 0
        Public isDir As Boolean = False
    End Class

    ''' <summary>
    ''' Field order follows the Win32 NETRESOURCE structure, so reordering the fields would change
    ''' the layout marshalled to network API calls.
    ''' </summary>
    Private Structure NETRESOURCE
        Public dwScope As Integer
        Public dwType As Integer
        Public dwDisplayType As Integer
        Public dwUsage As Integer
        Public lpLocalName As String
        Public lpRemoteName As String
        Public lpComment As String
        Public lpProvider As String
    End Structure

    Private Enum enumSupervisorStatus
        DontRun
        Run
        Reschedule
        Stopping
    End Enum

    ''' <summary>
    ''' Decrypts strData with the certificate key, keeps the text before its first "::", and accepts
    ''' the key only if that text appears as a whole entry in the unzipped key list.
    ''' </summary>
    Friend Function IsValidPluginApiKey(strData As String) As Boolean
        Try
            ' Both sides are wrapped in "::" so that only complete entries match: with the list
            ' A::BC, the probe ::B:: is not found in ::A::BC::.
            Dim tmpStr1 As String = "::" + UnZip(gInfo.lApiKeyList, True) + "::"
            Dim tmpStr = "::" + Split(DecryptString128Bit(strData, gInfo.CertificateKEY), "::", -1, CompareMethod.Text)(0) + "::"
            Return tmpStr1.Contains(tmpStr)
        Catch ex As Exception
            ' Any failure to unzip, decrypt or split counts as an invalid key.
            Return False
        End Try
    End Function

    Private Sub LoadTriggers()
        Try
            LogMessage(">>> Initializing triggers.....", LogMessageEnum.eSystemNormal, True)
            LogMessage(">>> - found internal trigger [Scheduled]", LogMessageEnum.eSystemNormal, True)
            LogMessage(">>> - found internal trigger [EventLog]", LogMessageEnum.eSystemNormal, True)
            LogMessage(">>> - found internal trigger [HotFolder]", LogMessageEnum.eSystemNormal, True)
            LogMessage(">>> - found internal trigger [JobTicket]", LogMessageEnum.eSystemNormal, True)
            LogMessage(">>> - found internal trigger [OnCondition]", LogMessageEnum.eSystemNormal, True)
            LogMessage(">>> - found internal trigger [Process]", LogMessageEnum.eSystemNormal, True)
            LogMessage(">>> - found internal trigger [S3 Hotfolder]", LogMessageEnum.eSystemNormal, True)
            LogMessage(">>> - found internal trigger [SysLog]", LogMessageEnum.eSystemNormal, True)
            LogMessage(">>> - found internal trigger [Workflow]", LogMessageEnum.eSystemNormal, True)

            ' The collection is recreated here, so any entries from an earlier load are discarded.
            gTriggers = New Collection
            ' Each name here maps to a Case below; a name without a matching Case would leave
            ' Control as Nothing, and the Registered call would then throw.
            Dim fList As String() = {"ActiveDirectory", "FTP", "MailOnServer", "Query", "RSSfeed", "AwsGlacier"}

            For Each cTrigger As String In fList
                Dim newTrigger As clsTrigger = New clsTrigger
                Select Case cTrigger
                    Case "ActiveDirectory"
                        newTrigger.Control = New triggerActiveDirectory.comClass
                    Case "FTP"
                        newTrigger.Control = New triggerFTP.comClass
                    Case "MailOnServer"
                        newTrigger.Control = New triggerMailOnServer.comClass
                    Case "Query"
                        newTrigger.Control = New triggerQuery.comClass
                    Case "RSSfeed"
                        newTrigger.Control = New triggerRSSfeed.comClass
                    Case "AwsGlacier"
                        newTrigger.Control = New triggerAwsGlacier.comClass
                End Select

                ' Control is typed Object, so Registered, Name and Dispose are late-bound calls
                ' resolved at run time.
                If newTrigger.Control.Registered Then
                    ' A name that contains MASTER_SEP_M lists several triggers. The probe instance
                    ' is disposed, and a fresh FTP instance is made for each listed part that is
                    ' "FTP" or "FTP Hotfolder"; any other part is skipped.
                    If newTrigger.Control.Name.Contains(MASTER_SEP_M) Then
                        Dim tName As String = newTrigger.Control.Name
                        newTrigger.Control.Dispose()
                        newTrigger = Nothing
                        For Each tmpMultiTrigger As String In Split(tName, MASTER_SEP_M)
                            If tmpMultiTrigger <> "" Then
                                Dim tmpNewMultiTrigger As New clsTrigger
                                If tmpMultiTrigger = "FTP" OrElse tmpMultiTrigger = "FTP Hotfolder" Then
                                    tmpNewMultiTrigger.Control = New triggerFTP.comClass
                                    tmpNewMultiTrigger.Source = cTrigger
                                    tmpNewMultiTrigger.Name = tmpMultiTrigger
                                    ' Spaces are removed from the key, so "FTP Hotfolder" is
                                    ' stored as FTPHotfolder. A key already in the collection
                                    ' makes Add throw, which ends the whole method in the outer
                                    ' Catch.
                                    gTriggers.Add(tmpNewMultiTrigger, tmpNewMultiTrigger.Name.Replace(" ", ""))
                                    ' With late binding the entry stays in the collection, but its
                                    ' instance is disposed at once.
                                    If gConfiguration.PluginLateBinding Then
                                        tmpNewMultiTrigger.Control.Dispose()
                                    End If
                                    LogMessage(">>> - found external trigger [" + tmpMultiTrigger + "]", LogMessageEnum.eSystemNormal, True)
                                End If
                            End If
                        Next
                    Else
                        ' A single trigger uses its class name as Source, as Name and as the
                        ' collection key.
                        newTrigger.Source = cTrigger
                        newTrigger.Name = cTrigger
                        gTriggers.Add(newTrigger, newTrigger.Name)
                        If gConfiguration.PluginLateBinding Then
                            newTrigger.Control.Dispose()
                        End If
                        LogMessage(">>> - found external trigger [" + cTrigger + "]", LogMessageEnum.eSystemNormal, True)
                    End If
                End If
            Next

            If DirectoryExists(gInfo.StartupDir + "\Triggers") Then
                ' Only top-level DLLs whose names start with the trigger prefix are probed. Each
                ' file name plus ".comClass" is used as a COM ProgID, so PrefixName.dll is created
                ' as PrefixName.comClass.
                For Each tmpFile As String In Directory.GetFiles(gInfo.StartupDir + "\Triggers", gInfo.TriggerPrefix + "*.dll", SearchOption.TopDirectoryOnly)
                    Dim tmpString As String = Path.GetFileNameWithoutExtension(tmpFile) & ".comClass"
                    Dim newTrigger As clsTrigger = New clsTrigger
                    ' CreateObject throws if the ProgID is not registered, and the outer Catch
                    ' then skips all remaining DLLs.
                    newTrigger.Control = CreateObject(tmpString)
                    If newTrigger.Control.Registered Then
                        newTrigger.Source = tmpString
                        ' External triggers are keyed by the name they report themselves, not by
                        ' their file name.
                        newTrigger.Name = newTrigger.Control.Name
                        gTriggers.Add(newTrigger, newTrigger.Name)
                        If gConfiguration.PluginLateBinding Then
                            newTrigger.Control.Dispose()
                        End If
                        LogMessage(">>> - found external trigger [" + newTrigger.Name + "]", LogMessageEnum.eSystemNormal, True)
                    End If
                Next
            End If

            ' Adds 9 for the internal triggers logged above, which are not held in gTriggers; for
            ' example, three external entries give a reported total of 12.
            LogMessage(">>> " + (gTriggers.Count + 9).ToString + " triggers initialized", LogMessageEnum.eSystemNormal, True)
        Catch ex As Exception
            LogMessage(">>> ERROR in LoadTriggers: " + ex.Message, LogMessageEnum.eSystemError, True)
        End Try
    End Sub

    ''' <summary>
    ''' Removes each subkey under this instance's FileDistributor settings key in HKCU, the branch
    ''' that VB's SaveSetting writes to.
    ''' </summary>
    Private Sub CleanFileDistributorRegistry()
        Try
            If My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE\VB and VBA Program Settings\" + gInfo.ProductNameShort + "_FileDistributor_" + dInstance) Is Nothing Then
                'no need to clean up
            Else
                Using OurKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE\VB and VBA Program Settings\" + gInfo.ProductNameShort + "_FileDistributor_" + dInstance)
                    ' The outer key is opened read-only for enumeration, and a writable handle is
                    ' opened for each deletion. DeleteSubKey throws for a subkey that has children
                    ' of its own; the exception is swallowed and the remaining deletions are
                    ' skipped.
                    For Each subkey As String In OurKey.GetSubKeyNames
                        Using OurKey2 As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE\VB and VBA Program Settings\" + gInfo.ProductNameShort + "_FileDistributor_" + dInstance, True)
                            OurKey2.DeleteSubKey(subkey)
                        End Using
                    Next
                End Using
            End If
        Catch ex As Exception
        End Try
    End Sub

    Friend Sub Service_OnStart()
        Try
            Dim myWorkThread As Thread
            Dim myWorkStart As ThreadStart = New ThreadStart(AddressOf myWorker.StartWork)
            myWorkThread = New Thread(myWorkStart)
            ' SetApartmentState has to be called before Start; calling it on a running thread
            ' throws.
            myWorkThread.SetApartmentState(ApartmentState.STA)
            myWorkThread.Start()

            Dim myMonitorStart As ThreadStart = New ThreadStart(AddressOf myMonitor.StartWork)
            Dim myMonitorThread As Thread = New Thread(myMonitorStart)
            myMonitorThread.SetApartmentState(ApartmentState.STA)
            ' The monitor receives the worker thread, and bRunMonitor is set, before the monitor
            ' thread starts, so its first pass already sees both.
            myMonitor.mainThread = myWorkThread
            bRunMonitor = True
            myMonitorThread.Start()

            ' The handler is hooked only after both threads have started, so an unhandled
            ' exception that either thread raises before this line does not reach the handler.
            AddHandler myDomain.UnhandledException, AddressOf MyUnhandledExceptionHandler
        Catch ex As Exception
            LogEvent(">>> ERROR in OnStart:" + ex.Message, EventLogEntryType.Error)
        End Try
    End Sub

    Private Sub MyUnhandledExceptionHandler(sender As Object, args As System.UnhandledExceptionEventArgs)
        Try
            ' DirectCast throws if the thrown object is not an Exception, and the empty Catch then
            ' drops it.
            Dim e As Exception = DirectCast(args.ExceptionObject, Exception)
            LogEvent("Unhandled exception caught: " & e.Message, EventLogEntryType.Error)
            ' For a paired active workflow, the pairing state is reset twice: first with an empty
            ' key, then with a key built from the name, original interval, run days, run time and
            ' Fixed.
            If gConfiguration.Pairing AndAlso gActiveWorkflow.isPaired Then
                P_ResetWorkflow("")
                P_ResetWorkflow(gActiveWorkflow.Name + gActiveWorkflow.IntervalOrg + gActiveWorkflow.RunDays + gActiveWorkflow.RunTime + gActiveWorkflow.Fixed)
            End If
            CloseAllHandles(True, True)
        Catch ex As Exception
        End Try
    End Sub

    Friend Sub Service_OnStop()
        Try
            ' The flags are set and the license timer is stopped before the wait, so a
            ' license-triggered stop cannot start while the service is stopping.
            gAbort = True
            gRunning = False
            TaskCheckTimer.Stop()
            Try
                ' gCommandPlugin names the running command plugin, and its ControlName is the
                ' gPlugins key whose Control gets aborted. Any error here is ignored so the stop
                ' can continue.
                If gCommandPlugin <> "" Then
                    gPlugins(gPlugins(gCommandPlugin).ControlName).Control.Abort()
                End If
            Catch
            End Try
            ' Polls every 250 ms with no time limit until gStopped becomes True.
            Do Until gStopped
                Thread.Sleep(250)
            Loop
            ' The monitor is stopped before the worker.
            myMonitor.StopWork()
            myWorker.StopWork()
        Catch ex As Exception
            LogEvent(">>> ERROR in OnStop:" + ex.Message, EventLogEntryType.Error)
        End Try
    End Sub

    Friend Sub Service_OnShutdown()
        Try
            ' Follows the same sequence as Service_OnStop, with its own error text.
            gAbort = True
            gRunning = False
            TaskCheckTimer.Stop()
            Try
                If gCommandPlugin <> "" Then
                    gPlugins(gPlugins(gCommandPlugin).ControlName).Control.Abort()
                End If
            Catch
            End Try
            ' Polls every 250 ms with no time limit, as the stop path does.
            Do Until gStopped
                Thread.Sleep(250)
            Loop
            myMonitor.StopWork()
            myWorker.StopWork()
        Catch ex As Exception
            LogEvent(">>> ERROR in OnShutdown:" + ex.Message, EventLogEntryType.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Counts timer ticks and runs a license check once the count reaches TaskCheckMax. Any
    ''' exception is silently ignored.
    ''' </summary>
    Private Sub TaskCheckTimer_Elapsed(sender As Object, e As System.Timers.ElapsedEventArgs) Handles TaskCheckTimer.Elapsed
        Try
            TaskCheckCount = TaskCheckCount + 1
            If TaskCheckCount >= TaskCheckMax Then
                Dim tmpDongleCodeDaemon As New DongleCodeDaemon
                ' On success the count restarts and a new random threshold is chosen.
                If tmpDongleCodeDaemon.CheckLicense Then
                    TaskCheckCount = 0
                    Randomize()
                    ' Rnd returns values in [0,1), so Int(Rnd*53) is 0 to 52, the product stays
                    ' below 52, and the threshold falls between 23 and 75. For example, 0.5 and
                    ' 0.5 give Int(26.5)=26, then 0.5*26=13, plus 23 gives 36.
                    TaskCheckMax = CInt((Rnd(1) * Int(Rnd(1) * 53)) + 23)
                Else
                    LogMessage(">>> ERROR: No valid license found! Shutting down in 60 seconds.....", LogMessageEnum.eSystemNormal, True)
                    LogEvent("Invalid License!", EventLogEntryType.Error)
                    TaskCheckTimer.Stop()
                    ' Blocks the timer thread for 60 seconds before the flags are set and the
                    ' service is stopped.
                    System.Threading.Thread.Sleep(60000)
                    gAbort = True
                    gRunning = False
                    ' Stops this instance on the local machine ("."), whose service name is the
                    ' base service name plus the instance suffix.
                    Dim tmpSrv As ServiceProcess.ServiceController = New ServiceProcess.ServiceController
                    tmpSrv.MachineName = "."
                    tmpSrv.ServiceName = gInfo.ServiceName + dInstance
                    tmpSrv.Stop()
                End If
            End If
        Catch
        End Try
    End Sub

    Private Sub monitorTimer_Elapsed(sender As Object, e As System.Timers.ElapsedEventArgs) Handles monitorTimer.Elapsed
        ' Counts monitor timer ticks, one for each Elapsed event.
        iMonitor = iMonitor + 1
    End Sub

End Module
