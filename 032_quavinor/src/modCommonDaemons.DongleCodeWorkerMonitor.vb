' Checks this service's two licenses and watches and controls its worker threads. DongleCodeDaemon
' reads encrypted license values from the registry and rebuilds each signature from the uppercased
' computer name. It then checks the expiry window, a stored runtime counter, or the BACKUP or
' PRIMARY role, and on a hard failure stops the other numbered instances and ends the process.
' Worker runs quavinor.Initialize on its calling thread and ends the process if that returns
' False. Monitor polls the shared ping flag every 30 seconds and, when a ping is missed, launches
' Utilities.exe to force a restart of this service instance.
#Region "Imports"
Imports System.Threading
Imports System.ServiceProcess
Imports ExportDLL
Imports quavinor.plugin_core
Imports quavinor.plugin_network
Imports quavinor.ModFtp
Imports quavinor.xmlActiveDirectory
Imports quavinor.plugin_file
Imports quavinor.xmlComputer
Imports quavinor.plugin_tools
Imports ActiproSoftware.Text
Imports quavinor.plugin_windows
Imports quavinor.plugin_database
Imports System.Management
Imports System.Management.Automation
Imports System.IO
Imports System.Runtime.InteropServices

#End Region


<Runtime.InteropServices.ComVisible(False)> _
Friend Class DongleCodeDaemon
    ''' <summary>
    ''' Key prefix for the Daemon license values, copied from MAINKEY on each registry load.
    ''' </summary>
    Dim TOOL_KEY_COMMON As String
    ''' <summary>
    ''' Key prefix for the Database license values, copied from DBKEY on each registry load.
    ''' </summary>
    Dim DB_KEY_COMMON As String
    ''' <summary>
    ''' Decrypted Daemon LicenseKey; CheckLicense compares it with the recomputed signature.
    ''' </summary>
    Dim gRunnable As String

    Dim pInfo As New ProductInfo

    ''' <summary>
    ''' The lReg fields hold the decrypted Database license; they only set lDBunlocked and never
    ''' affect CheckLicense's result.
    ''' </summary>
    Dim lRegName As String = ""
    Dim lRegCompany As String = ""
    Dim lRegExpiration As String = ""
    Dim lRegRunnable As String = ""

    ''' <summary>
    ''' Set only by CheckLicense, so dbUnlocked reads False until CheckLicense has run.
    ''' </summary>
    Dim lDBunlocked As Boolean = False


    ''' <summary>
    ''' Reads nine values from the Daemon and Database subkeys under
    ''' Software\&lt;Company&gt;\LicenseManager\&lt;LicenseHive&gt; and decrypts each one. A missing
    ''' value decrypts the empty default. Any exception silently ends the load, leaving the values
    ''' read before it set and the rest unchanged.
    ''' </summary>
    Private Sub RegistrationLoadRegistry()
        Try
            TOOL_KEY_COMMON = MAINKEY
            DB_KEY_COMMON = DBKEY

            regMachineInfo = MachineInfo

            ' Daemon values use TOOL_KEY_COMMON plus the computer name as the key, so the same
            ' stored text only decrypts under the same machine name.
            regName = DoDecrypt(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" + pInfo.Company + "\LicenseManager\" + pInfo.LicenseHive + "\Daemon", "Name", "").ToString, TOOL_KEY_COMMON & regMachineInfo)
            regCompany = DoDecrypt(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" + pInfo.Company + "\LicenseManager\" + pInfo.LicenseHive + "\Daemon", "Company", "").ToString, TOOL_KEY_COMMON & regMachineInfo)
            regExpiration = DoDecrypt(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" + pInfo.Company + "\LicenseManager\" + pInfo.LicenseHive + "\Daemon", "Expiration", "").ToString, TOOL_KEY_COMMON & regMachineInfo)
            gRunnable = DoDecrypt(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" + pInfo.Company + "\LicenseManager\" + pInfo.LicenseHive + "\Daemon", "LicenseKey", "").ToString, TOOL_KEY_COMMON & regMachineInfo)

            regType = DoDecrypt(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" + pInfo.Company + "\LicenseManager\" + pInfo.LicenseHive + "\Daemon", "LicenseType", "").ToString, TOOL_KEY_COMMON & regMachineInfo)

            ' Database values use DB_KEY_COMMON instead, so the two licenses need separately
            ' encrypted entries.
            lRegName = DoDecrypt(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" + pInfo.Company + "\LicenseManager\" + pInfo.LicenseHive + "\Database", "Name", "").ToString, DB_KEY_COMMON & regMachineInfo)
            lRegCompany = DoDecrypt(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" + pInfo.Company + "\LicenseManager\" + pInfo.LicenseHive + "\Database", "Company", "").ToString, DB_KEY_COMMON & regMachineInfo)
            lRegExpiration = DoDecrypt(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" + pInfo.Company + "\LicenseManager\" + pInfo.LicenseHive + "\Database", "Expiration", "").ToString, DB_KEY_COMMON & regMachineInfo)
            lRegRunnable = DoDecrypt(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" + pInfo.Company + "\LicenseManager\" + pInfo.LicenseHive + "\Database", "LicenseKey", "").ToString, DB_KEY_COMMON & regMachineInfo)
        Catch ex As Exception

        End Try
    End Sub

    Friend ReadOnly Property dbUnlocked() As Boolean
        Get
            dbUnlocked = lDBunlocked
        End Get
    End Property

    ''' <summary>
    ''' Uppercased computer name; it is part of both the decryption keys and the signed strings.
    ''' </summary>
    Friend ReadOnly Property MachineInfo() As String
        Get
            Dim lComputerName As String

            lComputerName = SystemInformation.ComputerName.ToUpper

            MachineInfo = lComputerName
        End Get
    End Property

    ''' <summary>
    ''' Returns True only if the Daemon license verifies and passes its expiry and runtime checks or
    ''' its role check. A BACKUP failure jumps to fail, which shuts the service down instead of
    ''' returning.
    ''' </summary>
    Friend Function CheckLicense() As Boolean
        Dim lTextStr As String

        lTextStr = ""

        Try
            RegistrationLoadRegistry()

            ' The Database license is evaluated on its own; an incomplete one just leaves the
            ' database locked.
            If lRegName = "" Or lRegCompany = "" Or lRegRunnable = "" Then
                lDBunlocked = False
            Else
                ' The signed text is MACHINE_name_company_expiration, compared through Calculate
                ' against the stored key.
                lDBunlocked = Calculate(MachineInfo & "_" & lRegName & "_" & lRegCompany & "_" & lRegExpiration, lRegRunnable, DB_KEY_COMMON + MachineInfo)
            End If

            If regName = "" Or regCompany = "" Or gRunnable = "" Then
                CheckLicense = False
            Else
                Dim lDays As Long
                Dim lStrTmp As String

                If Calculate(MachineInfo & "_" & regName & "_" & regCompany & "_" & regExpiration, gRunnable, TOOL_KEY_COMMON + MachineInfo) Then

                    ' A non-empty expiration means a time-limited license, and the role in regType
                    ' is then ignored; an empty one means a role license.
                    If regExpiration <> "" Then
                        ' Whole days from now to the dd-MM-yyyy date. Thirty days ahead gives 30
                        ' and passes; 70 ahead or yesterday (-1) fails the next test.
                        lDays = DateDiff(DateInterval.Day, Date.Now, Date.ParseExact(regExpiration, "dd-MM-yyyy", System.Globalization.DateTimeFormatInfo.InvariantInfo), vbSunday, FirstWeekOfYear.Jan1)

                        If lDays > 65 Or lDays < 0 Then
                            CheckLicense = False
                        Else
                            Try
                                ' The value name is derived from dInstance and the expiration, so
                                ' each instance and expiry keeps its own counter. An absent value
                                ' reads as "0".
                                lStrTmp = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\Microsoft\Windows\CurrentVersion", "CommonInfo" + EncryptString128Bit(dInstance + regExpiration, GetMachineID), "0").ToString

                                If lStrTmp <> "0" Then
                                    ' The stored counter is decrypted with the machine ID and the
                                    ' instance, and its first two characters are dropped before
                                    ' parsing.
                                    lStrTmp = DecryptString128Bit(lStrTmp, GetMachineID + "_" + dInstance)
                                    lStrTmp = lStrTmp.Substring(2, lStrTmp.Length - 2)
                                End If

                                globalRuntime = Integer.Parse(lStrTmp)

                                ' A counter above MAINEXTRALOG rejects the license. Any exception
                                ' in this block is swallowed and the license is accepted.
                                If globalRuntime > MAINEXTRALOG Then
                                    CheckLicense = False

                                    Exit Function
                                End If
                            Catch myEx As Exception
                            End Try
                            CheckLicense = True
                        End If
                    Else
                        Dim lStrBuf() As String
                        Dim lLine As String

                        ' regType has the form ROLE or ROLE:server[:version], for example
                        ' BACKUP:<server>:v2.
                        lStrBuf = regType.Split(":")

                        lLine = lStrBuf(0)
                        Select Case lLine
                            Case "BACKUP"
                                gPrimaryServer = lStrBuf(1)
                                LogMessage(">>> BACKUP LICENSE INSTALLED, checking primary server [" & gPrimaryServer & "]...", LogMessageEnum.eSystemWarning, True)

                                'do a quick runtime check on the primary server

                                lTextStr = "*** INVALID BACKUP LICENSE INSTALLED ***"

                                ' Only three parts ending in v2 reach the service probe; anything
                                ' else keeps the invalid-license text and falls through to fail.
                                If lStrBuf.Length = 3 Then
                                    If lStrBuf(2) = "v2" Then
                                        lTextStr = "*** DETECTED RUNNING SERVICE ON PRIMARY SERVER " & lStrBuf(1) & " ***"

                                        Try
                                            Dim lServices() As ServiceController

                                            ' If the primary server can't be queried, the
                                            ' exception is swallowed and the backup license is
                                            ' accepted.
                                            lServices = ServiceController.GetServices(gPrimaryServer)

                                            For Each lService As ServiceController In lServices
                                                ' Checks four service-name prefixes with suffixes 1
                                                ' to 30; any running match on the primary means this
                                                ' backup must not run.
                                                For lNum = 1 To 30
                                                    If (lService.ServiceName = pInfo.ServiceName & lNum.ToString Or lService.ServiceName = "fstd" & lNum.ToString Or lService.ServiceName = "fhfd" & lNum.ToString Or lService.ServiceName = "scad" & lNum.ToString) And lService.Status = ServiceControllerStatus.Running Then
                                                        GoTo fail
                                                    End If
                                                Next
                                            Next
                                        Catch myEx As Exception
                                        End Try

                                        CheckLicense = True

                                        Exit Function
                                    End If
                                End If

                                GoTo fail
                            Case "PRIMARY"
                                CheckLicense = True
                            ' Any unknown role rejects the license without shutting the service
                            ' down.
                            Case Else
                                CheckLicense = False
                                Exit Function
                        End Select
                    End If
                Else
                    CheckLicense = False
                End If
            End If
        Catch ex As Exception
            ' An unexpected exception rejects the license but, unlike fail, does not stop the
            ' process.
            LogEvent(">>> ERROR in CheckLicense: " & ex.Message, EventLogEntryType.Error)

            CheckLicense = False
        End Try

        Exit Function

' Hard-failure path: logs lTextStr, stops background logging and the sibling instances, clears the
' run flags, then End terminates the process.
fail:
        LogMessage(lTextStr, LogMessageEnum.eSystemError, True)
        LogMessage("*** SERVICE WILL NOW STOP ***", LogMessageEnum.eSystemError, True)

        ' Background logging is stopped after the messages above are queued, before the process
        ' ends.
        If gConfiguration.BackgroundLogging = True Then
            gConfiguration.BackgroundLogging = False
            LogThreadStop()
        End If

        LogEvent(">>> ERROR in CheckLicense: " & lTextStr, EventLogEntryType.Error)

        StopAllServices()

        'stop all operations
        TaskCheckTimer.Stop()
        gAbort = True
        gRunning = False
        End
    End Function

    ''' <summary>
    ''' Stops every running local instance numbered 1 to NumDaemons except this one (dInstance
    ''' compared as text). An exception ends the loop, so later instances are left running.
    ''' </summary>
    Private Sub StopAllServices()
        Dim i As Integer

        Try
            For i = 1 To pInfo.NumDaemons
                If i.ToString <> dInstance Then
                    Dim oSvcCtrl As New ServiceController

                    oSvcCtrl.MachineName = "."
                    oSvcCtrl.ServiceName = pInfo.ServiceName & i.ToString

                    If oSvcCtrl.Status = ServiceControllerStatus.Running Then
                        LogMessage("*** STOPPING SERVICE " & pInfo.ServiceName & i.ToString & " ***", LogMessageEnum.eSystemError, True)
                        oSvcCtrl.Stop()
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Function DoDecrypt(ByRef Data As String, ByVal strKey As String) As String
        DoDecrypt = DecryptString128Bit(Data, strKey)
    End Function

    ''' <summary>
    ''' Rebuilds the signature with psEncrypt and returns True only on an exact string match; any
    ''' exception counts as no match.
    ''' </summary>
    Private Function Calculate(ByVal strData As String, ByVal strReg As String, ByVal strKey As String) As Boolean
        Dim dataEncrypted As String

        Try
            dataEncrypted = psEncrypt(strData, strKey)

            If dataEncrypted = strReg Then
                Calculate = True
            Else
                Calculate = False
            End If
        Catch
            Calculate = False
        End Try
    End Function

    ''' <summary>
    ''' Turns pairs of hex digits into characters, so "7F" becomes Chr(127). Odd-length input
    ''' returns "" at once, and an invalid pair makes the whole result "".
    ''' </summary>
    Private Function ConvertStringFromHex(ByVal strHex As String) As String
        Dim i As Integer
        Dim strTmp As String
        Dim strLine As String
        Dim strByte As String
        Dim intLen As Integer

        Try
            ConvertStringFromHex = ""

            strLine = ""

            intLen = Len(strHex)
            If intLen Mod 2 <> 0 Then Exit Function

            For i = 1 To intLen Step 2
                strTmp = Mid(strHex, i, 2)

                strByte = Chr(CInt("&H" & strTmp))

                strLine = strLine & strByte
            Next i

            ConvertStringFromHex = strLine
        Catch ex As Exception
            ConvertStringFromHex = ""
        End Try
    End Function
End Class

''' <summary>
''' Runs the product's main initialization on whichever thread calls StartWork and records that
''' thread so StopWork can join it.
''' </summary>
Class Worker
    Dim m_thMain As Thread

    Public Sub StartWork()
        Try
            Dim lResult As Boolean

            m_thMain = Thread.CurrentThread

            lResult = quavinor.Initialize
            ' A failed initialization cleans up and then ends the whole process, not just this
            ' thread.
            If lResult = False Then
                quavinor.CleanUp()
                End
            End If
        Catch myEx As Exception
            LogEvent("myWorker_StartWork: " & myEx.Message, EventLogEntryType.Error)
        End Try
    End Sub

    ''' <summary>
    ''' CleanUp runs before the joins so the recorded thread has a chance to finish. The timed join
    ''' falls back to Abort if that thread is still alive.
    ''' </summary>
    Public Sub StopWork()
        Try
            quavinor.CleanUp()

            m_thMain.Join()
            If Not m_thMain.Join(1000) Then
                m_thMain.Abort()
            End If
        Catch myEx As Exception
            LogEvent("myWorker_StopWork: " & myEx.Message, EventLogEntryType.Error)
        End Try
    End Sub
End Class

''' <summary>
''' Watchdog loop run on its own thread; mainThread must be assigned before StartWork, or the first
''' IsAlive check throws and the monitor exits silently.
''' </summary>
Class Monitor
    Dim m_thMain As Thread

    Friend mainThread As Thread

    Public Sub StartWork()
        Try
            m_thMain = Thread.CurrentThread

            Dim lPinfo As New ProductInfo

            monitorTimer.Start()

            While mainThread.IsAlive And bRunMonitor
                ' When iMonitor reaches MonitorDaemonDelay, a set bMonitorPing is consumed and the
                ' count restarts. A clear one means the main thread missed its ping, and the loop
                ' exits.
                If iMonitor >= gConfiguration.MonitorDaemonDelay Then
                    If bMonitorPing = True Then
                        bMonitorPing = False
                        iMonitor = 0
                    Else

                        Exit While
                    End If
                End If

                ' With a 30-second sleep, a missed ping or a cleared bRunMonitor is noticed up to
                ' 30 seconds late.
                Thread.Sleep(30000)
            End While

            monitorTimer.Stop()

            'main thread must have died - recover
            If bMonitorPing = False Then
                bRunMonitor = False

                LogMessage(">>> MONITOR: MAIN THREAD HAS STOPPED RESPONDING! ATTEMPTING RESTART... <<<", LogMessageEnum.eSystemError, True)

                Dim sMsg As String
                sMsg = ">>> MAIN THREAD HAS STOPPED RESPONDING! ATTEMPTING RESTART... <<<" + vbCrLf
                sMsg = sMsg + "Last workflow : " + gActiveWorkflow.Name + vbCrLf
                sMsg = sMsg + "Last command  : " + gLastCommand + vbCrLf

                LogEvent("myMonitor_StartWork: " & sMsg, EventLogEntryType.Error)

                Dim lVal As Integer
                ' Launches Tools\Utilities.exe beside the entry assembly, hidden, with
                ' -forcerestart and this instance's service name, such as ServiceName plus "3" for
                ' instance 3.
                lVal = Shell(IO.Path.GetDirectoryName(Reflection.Assembly.GetEntryAssembly().Location) & "\Tools\Utilities.exe " & "-forcerestart " & lPinfo.ServiceName & dInstance, AppWinStyle.Hide)
            End If
        Catch myEx As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Clearing bRunMonitor ends the polling loop within one sleep. The join waits only one second
    ''' before aborting the sleeping monitor thread.
    ''' </summary>
    Public Sub StopWork()
        Try
            bRunMonitor = False
            If Not m_thMain.Join(1000) Then
                m_thMain.Abort()
            End If
        Catch myEx As Exception
            LogEvent("myMonitor_StopWork: " & myEx.Message, EventLogEntryType.Error)
        End Try
    End Sub
End Class
