Imports System.ServiceProcess
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Threading
Imports System.IO

Partial Module modMain

    Private WithEvents lTimer As New System.Timers.Timer(1000)
    Private lTimerValue As Integer

#Disable Warning BC42105 ' Function does not return a value on all code paths
    Private Function _SaveAccounts(ByRef lAccounts As Collection) As Boolean

        Dim strOriginal As String = ""
        Dim strFilename As String = System.Windows.Forms.Application.StartupPath & "\accounts.dat"
        Dim strData As String = ""

        Try

            If FileExists(strFilename) Then
                strOriginal = System.IO.File.ReadAllText(strFilename, System.Text.Encoding.Default)
                System.IO.File.Delete(strFilename)
            End If

            For Each account As clsUserRights In lAccounts

                If Not account.ViewVariables = True Then account.EditVariables = False

                strData = strData & "check" & MASTER_SEP_7
                If account.Enabled Then
                    strData = strData & "1" & MASTER_SEP_7
                Else
                    strData = strData & "0" & MASTER_SEP_7
                End If

                strData = strData & account.Username & MASTER_SEP_7 &
                                    account.Password & MASTER_SEP_7 &
                                    account.Description & MASTER_SEP_7 &
                                    account.AuthorizedDaemons & MASTER_SEP_7

                If account.CreateWorkflows Then strData = strData & "1" Else strData = strData & "0"
                If account.DeleteWorkflows Then strData = strData & "1" Else strData = strData & "0"
                If account.EditVariables Then strData = strData & "1" Else strData = strData & "0"
                If account.ChangePassword Then strData = strData & "1" Else strData = strData & "0"
                If account.ManageDatabases Then strData = strData & "1" Else strData = strData & "0"
                If account.ManageServices Then strData = strData & "1" Else strData = strData & "0"
                If account.QueryDatabase Then strData = strData & "1" Else strData = strData & "0"
                If account.SaveConfiguration Then strData = strData & "1" Else strData = strData & "0"
                If account.MultiInstance Then strData = strData & "1" Else strData = strData & "0"

                strData = strData & "0" 'Reserved

                If account.ViewVariables Then strData = strData & "1" Else strData = strData & "0"
                If account.ViewSharedVariables Then strData = strData & "1" Else strData = strData & "0"
                If account.Administrator Then strData = strData & "1" Else strData = strData & "0"
                If account.ManageAccounts Then strData = strData & "1" Else strData = strData & "0"

                strData = strData & "000000000" & MASTER_SEP_7

                strData = strData & account.AuthorizedServers

                strData = strData & vbCrLf

            Next

            System.IO.File.WriteAllText(strFilename, EncryptString128Bit(strData, GetMachineID), System.Text.Encoding.Default)

            Return True

        Catch ex As Exception

            If Not strOriginal = "" Then System.IO.File.WriteAllText(strFilename, strOriginal, System.Text.Encoding.Default)
            LogMessage(">>> ERROR in _SaveAccounts: " & ex.Message, LogMessageEnum.eError, False)
        End Try

    End Function
#Enable Warning BC42105 ' Function does not return a value on all code paths

    Friend Function PutFile(strOutputfile As String, strData As String) As String

        Dim strTempfilename As String = ""
        Dim iRetries As Integer = 0
        Dim strError As String = ""

        Do While iRetries < 5

            strTempfilename = Path.GetTempFileName

            Try

                If Not strData = "" Then

                    System.IO.File.WriteAllText(strTempfilename, newEncrypt(strData, GetMachineID), System.Text.Encoding.Default)

                    _FileCopy(strTempfilename, strOutputfile, True)

                    PutFile = "1"

                    Exit Function

                Else
                    LogMessage(">>> ERROR in PutFile: no data to write to [" & strOutputfile & "]", LogMessageEnum.eError, False)
                    PutFile = "0"

                    Exit Function

                End If
            Catch ex As Exception
                strError = ex.Message
                iRetries = iRetries + 1
                Thread.Sleep(250)
                System.Windows.Forms.Application.DoEvents()
            Finally
                If File.Exists(strTempfilename) Then
                    File.Delete(strTempfilename)
                End If
            End Try

        Loop
        LogMessage(">>> ERROR in PutFile: " & strError, LogMessageEnum.eError, False)
        PutFile = "0"

    End Function

    Friend Function PutFileAccounts(strFilename As String, strData As String) As String

        Try

            Dim strTempfilename As String = ""
            Dim iRetries As Integer = 0
            Dim strError As String = ""

            Do While iRetries < 5

                strTempfilename = Path.GetTempFileName

                Try

                    If Not strData = "" Then

                        System.IO.File.WriteAllText(strTempfilename, EncryptString128Bit(newDecrypt(strData, GetMachineID), GetMachineID), System.Text.Encoding.Default)
                        _FileCopy(strTempfilename, strFilename, True)

                        Return "1"
                    Else
                        Return "0"
                    End If

                Catch ex As Exception

                    strError = ex.Message
                    iRetries = iRetries + 1
                    Thread.Sleep(250)
                    System.Windows.Forms.Application.DoEvents()

                Finally
                    If File.Exists(strTempfilename) Then
                        File.Delete(strTempfilename)
                    End If
                End Try

            Loop
            LogMessage(">>> ERROR in PutFileAccounts: " & strError, LogMessageEnum.eError, False)
            PutFileAccounts = "0"

        Catch ex As Exception
            LogMessage(">>> ERROR in PutFileAccounts: " & ex.Message, LogMessageEnum.eError, False)
            PutFileAccounts = "0"
        End Try

    End Function

    Friend Function ClientExists(strSessionID As String) As Boolean

        Try

            CType(gClients(strSessionID), clsClient).lastActivity = Date.Now

            Return True

        Catch ex As Exception

            Return False

        End Try

    End Function

    Friend Function ClientInfo(strSessionID As String) As String

        Try

            Return CType(gClients(strSessionID), clsClient).Account.Username & "@" & CType(gClients(strSessionID), clsClient).clientComputer & " (" & strSessionID & ")"

        Catch ex As Exception

            Return strSessionID

        End Try

    End Function

    Friend Function ValidClient(strSessionID As String, strTask As String) As Boolean

        Try

            If strSessionID = "~IsService~" Then Return True

            If Not ClientExists(strSessionID) Then
                LogMessage("***ATTENTION*** : Request received from invalid client: " & strSessionID & " [" & strTask & "]", LogMessageEnum.eError, False)
                Return False
            End If

            Return True

        Catch ex As Exception

            Return False

        End Try

    End Function

    Friend Function RefreshServiceStatus() As String

        Try

            Dim strResult As String = ""
            Dim strDesc(30) As String
            Dim strAction(30) As String

            For i As Integer = 1 To gInfo.NumDaemons
                strDesc(i) = ""
                strAction(i) = ""
                If Not ServiceInstalled(gInfo.ServiceName & i.ToString) Then
                    strResult = strResult & "0"
                Else
                    If ServiceDisabled(gInfo.ServiceName & i.ToString) Then
                        strResult = strResult & "1"
                        Try
                            strDesc(i) = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Services\" & gInfo.ServiceName & i.ToString, "Description", "").ToString
                        Catch ex As Exception
                        End Try
                    Else
                        Try
                            strDesc(i) = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Services\" & gInfo.ServiceName & i.ToString, "Description", "").ToString
                        Catch ex As Exception
                        End Try
                        Select Case ServiceStatus(gInfo.ServiceName & i.ToString)
                            Case ServiceControllerStatus.Stopped
                                strResult = strResult & "2"
                            Case ServiceControllerStatus.Running
                                Dim objStatInfo As Object = Nothing
                                Try
                                    Using objKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Daemon" & i.ToString, False)
                                        objStatInfo = objKey.GetValue("StatInfo")
                                    End Using
                                Catch ex As Exception

                                End Try

                                If Not objStatInfo Is Nothing Then
                                    If objStatInfo.ToString = MASTER_SEP_7 & "-2" & MASTER_SEP_7 & MASTER_SEP_7 Then
                                        strResult = strResult & "6"
                                        ' Flushing logbuffer
                                    Else
                                        If Not (objStatInfo.ToString = MASTER_SEP_7 & "-1" & MASTER_SEP_7 & MASTER_SEP_7) Then
                                            strResult = strResult & "5"
                                        Else
                                            strResult = strResult & "3"
                                        End If
                                    End If
                                Else
                                    strResult = strResult & "3"
                                End If

                                Try
                                    Using objKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Daemon" & i.ToString, False)
                                        objStatInfo = objKey.GetValue("StatInfo")
                                    End Using
                                Catch ex As Exception

                                End Try

                                If Not objStatInfo Is Nothing Then

                                    Dim arrStatInfo() As String = Split(objStatInfo.ToString, MASTER_SEP_7, , CompareMethod.Text)

                                    ' [trace ID]#[workflow], status, progress
                                    ReDim Preserve arrStatInfo(2)
                                    Select Case arrStatInfo(1)
                                        Case "-2"
                                            strAction(i) = "Flushing logbuffer..."
                                        Case "-3"
                                            If arrStatInfo(2) = "" Then
                                                strAction(i) = "Trigger busy"
                                            Else
                                                strAction(i) = "Trigger busy (" & arrStatInfo(2) & ")"
                                            End If
                                        Case Else
                                            If Not arrStatInfo(0) = "" And arrStatInfo(1) = "-1" Then
                                                Try
                                                    strAction(i) = "[" & Split(arrStatInfo(0), "]#[", , CompareMethod.Text)(0) & "] " & Split(arrStatInfo(0), "]#[", , CompareMethod.Text)(1)
                                                Catch ex As Exception
                                                End Try
                                            Else
                                                If Not arrStatInfo(0) = "" And Not arrStatInfo(1) = "-1" Then
                                                    Try
                                                        strAction(i) = "[" & Split(arrStatInfo(0), "]#[", , CompareMethod.Text)(0) & "] " & Split(arrStatInfo(0), "]#[", , CompareMethod.Text)(1) & " (" & arrStatInfo(2) & "/" & arrStatInfo(1) & ")"
                                                    Catch ex As Exception
                                                    End Try
                                                End If
                                            End If
                                    End Select
                                End If
                            Case Else
                                strResult = strResult & "4"
                        End Select
                    End If
                End If
            Next

            ' Return statuses, descriptions and actions

            strResult = strResult & "::::"

            ' Append descriptions

            For i As Integer = 1 To gInfo.NumDaemons
                strResult = strResult & strDesc(i) & "@@@"
            Next

            strResult = strResult & "::::"

            ' Append actions

            For i As Integer = 1 To gInfo.NumDaemons
                strResult = strResult & strAction(i) & "@@@"
            Next

            ' Append Servicename at end of string

            strResult = strResult & gInfo.ServiceName

            Return strResult

        Catch ex As Exception
            LogMessage(">>> ERROR in RefreshServiceStatus: " & ex.Message, LogMessageEnum.eError, False)
            Return ""
        End Try

    End Function

    Private Function ServiceStatus(strService As String) As ServiceControllerStatus

        Using Service As New ServiceController
        Try

            Service.MachineName = "."
            Service.ServiceName = strService

        Catch ex As Exception

        End Try
        Return Service.Status
        End Using

    End Function

    Private Function ServiceInstalled(strServiceName As String) As Boolean
        Dim Service As New ServiceController
        Service.MachineName = "."

        Service.ServiceName = strServiceName

        Try

            Service.ServiceName = strServiceName
            Dim svcStatus As ServiceControllerStatus = Service.Status
            Service.Dispose()
            Return True
        Catch ex As Exception
            Service.Dispose()
            Return False
        End Try

    End Function

    Private Function ServiceDisabled(strServiceName As String) As Boolean

        Dim objStart As Object = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Services\" & strServiceName, "Start", "")
        ' Nothing when the service has no key (any more): such a service is not disabled.
        If objStart IsNot Nothing AndAlso objStart.ToString = "4" Then Return True Else Return False

    End Function

    Friend Function ServiceStart(strSessionID As String, strServiceName As String) As String

        Try

            Using Service As New ServiceController

            Service.MachineName = "."
            Service.ServiceName = strServiceName

            If Not Service.Status = ServiceControllerStatus.Running Then
                lTimerValue = 0
                lTimer.Start()
                Service.Start()
                Return "1"
            Else
                Return "1"
            End If
            End Using
        Catch ex As Exception
            LogMessage(">>> ERROR in ServiceStart:" & ex.Message, LogMessageEnum.eError, False)
        End Try

        Return "0"

    End Function

    Friend Function ServiceStop(strSessionID As String, strServiceName As String, bWait As Boolean) As String

        Try

            Using Service As New ServiceController

            Service.MachineName = "."
            Service.ServiceName = strServiceName

            If Not Service.Status = ServiceControllerStatus.Stopped Then
                lTimerValue = 0
                lTimer.Start()
                Service.Stop()
                If bWait Then
                    Do While Process.GetProcessesByName(strServiceName).Length > 0 And lTimerValue < 30
                        Thread.Sleep(50)
                    Loop
                    lTimer.Stop()
                    If lTimerValue = 30 Then
                        Return "0"
                    Else
                        Return "1"
                    End If
                Else
                    Return "1"
                End If
            Else
                Return "1"
            End If
            End Using

        Catch ex As Exception
            LogMessage(">>> ERROR in ServiceStop:" & ex.Message, LogMessageEnum.eError, False)
        End Try

        Return "0"

    End Function

    Friend Function ServiceRestart(strSessionID As String, strServiceName As String) As String

        Try

            If ServiceStop(strSessionID, strServiceName, True) = "1" Then
                Thread.Sleep(500)
                Return ServiceStart(strSessionID, strServiceName)
            Else
                Return "0"
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in ServiceRestart:" & ex.Message, LogMessageEnum.eError, False)
        End Try

        Return "0"

    End Function

    Private lastLogHashes As New System.Collections.Generic.Dictionary(Of String, Integer)

    Friend Function GetLogData(strSessionID As String, strFilename As String, iReadSize As Long) As String

        Try

            Dim bStartAtNewLine As Boolean

            If Not strFilename = "" Then


                Dim strData As StringBuilder = New StringBuilder("")

                ' In case of All.log and All is expected (or All.log requested) switch Daemon# to All#

                If strFilename.Contains("All.log") Then
                    If Not FileExists(strFilename) Then
                        Dim x As String = Regex.Replace(strFilename, ".*Daemon(..).*", "$1", RegexOptions.IgnoreCase)
                        If Not x = strFilename Then
                            ' find pool
                            For Each p As clsPool In gPools
                                If (":" & p.varDaemons).Contains(":" & CStr(Integer.Parse(x)) & ":") Then
                                    strFilename = gConfiguration.Logdir & "\" & p.varName & "\All" & x & ".log"
                                    strData.Append(strFilename & ":::")
                                    Exit For
                                End If
                            Next
                        End If
                    End If
                End If

                If FileExists(strFilename) AndAlso IsInLogDir(strFilename) Then

                    Dim lastFile As System.IO.FileInfo
                    lastFile = New IO.FileInfo(strFilename)
                    CType(gClients(strSessionID), clsClient).logSize = lastFile.Length
                    CType(gClients(strSessionID), clsClient).LogFile = strFilename

                    Using objStreamIN As System.IO.FileStream = New System.IO.FileStream(strFilename, System.IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
                        Using objReaderIN As System.IO.StreamReader = New System.IO.StreamReader(objStreamIN, System.Text.Encoding.Default)

                            ' Move pointer to iReadSize bytes before end-of-file
                            Dim offset As Int64

                            If objReaderIN.BaseStream.Length < iReadSize Then
                                offset = (0 - (objReaderIN.BaseStream.Length))
                            Else
                                offset = (0 - iReadSize)
                                bStartAtNewLine = True
                            End If

                            objReaderIN.BaseStream.Seek(offset, System.IO.SeekOrigin.End)
                            If bStartAtNewLine Then objReaderIN.ReadLine()

                            strData.Append(objReaderIN.ReadToEnd)

                            objReaderIN.Close()
                            objStreamIN.Close()

                        End Using
                    End Using

                    ' Check if ReadLogdata is identical to previous ReadLogdata
                    SyncLock lastLogHashes
                        Dim iLastHash As Integer
                        If lastLogHashes.TryGetValue(strSessionID, iLastHash) AndAlso strData.ToString.GetHashCode = iLastHash Then
                            Return "_NO_UPDATE_"
                        Else
                            lastLogHashes(strSessionID) = strData.ToString.GetHashCode
                            Return strData.ToString
                        End If
                    End SyncLock
                Else
                    SyncLock lastLogHashes
                        lastLogHashes.Remove(strSessionID)
                    End SyncLock
                    Return strData.ToString
                End If
            Else
                SyncLock lastLogHashes
                    lastLogHashes.Remove(strSessionID)
                End SyncLock
                Return ""
            End If

        Catch ex As Exception
            LogMessage(">>> ERROR in GetLogData:" & ex.Message & "[" & strFilename & "]", LogMessageEnum.eError, False)
            Return ""
        End Try

    End Function

    Friend Function IsInLogDir(strFilename As String) As Boolean
        Dim strBase As String = gConfiguration.Logdir
        If String.IsNullOrEmpty(strBase) Then strBase = "."
        Dim strRoot As String = Path.GetFullPath(strBase).TrimEnd("\"c, "/"c) & Path.DirectorySeparatorChar
        Return Path.GetFullPath(strFilename).StartsWith(strRoot, StringComparison.OrdinalIgnoreCase)
    End Function

    Friend Function AutoBackup(ByVal strBackupdir As String, iGenerations As Integer, bProtect As String, Optional strDescription As String = "") As String

        Dim strGeneration As String
        Dim strPreviousGeneration As String

        Try

            strGeneration = ""
            strPreviousGeneration = ""

            If Right(strBackupdir, 1) = "\" Then
                strBackupdir = Left(strBackupdir, Len(strBackupdir) - 1)
            End If

            If Not IO.Directory.Exists(strBackupdir) Then
                IO.Directory.CreateDirectory(strBackupdir)
            End If

            For i As Integer = 1 To iGenerations

                strGeneration = i.ToString.PadLeft(2, "0"c)
                If Not IO.Directory.Exists(strBackupdir & "\" & strGeneration) Then
                    IO.Directory.CreateDirectory(strBackupdir & "\" & strGeneration)
                End If

            Next

            For i As Integer = iGenerations - 1 To 1 Step -1

                strGeneration = i.ToString.PadLeft(2, "0"c)
                strPreviousGeneration = (i + 1).ToString.PadLeft(2, "0"c)

                ' move old backups to t-1
                ' move old ini's

                For j As Integer = 1 To gInfo.NumDaemons

                    If IO.File.Exists(strBackupdir & "\" & strPreviousGeneration & "\" & gInfo.ConfigIni & j.ToString & ".ini") Then
                        IO.File.Delete(strBackupdir & "\" & strPreviousGeneration & "\" & gInfo.ConfigIni & j.ToString & ".ini")
                    End If

                    If IO.File.Exists(strBackupdir & "\" & strGeneration & "\" & gInfo.ConfigIni & j.ToString & ".ini") Then
                        _FileMove(strBackupdir & "\" & strGeneration & "\" & gInfo.ConfigIni & j.ToString & ".ini", strBackupdir & "\" & strPreviousGeneration & "\" & gInfo.ConfigIni & j.ToString & ".ini", True)
                        If isEncrypted(strBackupdir & "\" & strPreviousGeneration & "\" & gInfo.ConfigIni & j.ToString & ".ini") Then
                            DecryptFile(strBackupdir & "\" & strPreviousGeneration & "\" & gInfo.ConfigIni & j.ToString & ".ini")
                        End If
                    End If

                Next

                ' move old shared.ini

                If IO.File.Exists(strBackupdir & "\" & strPreviousGeneration & "\" & gInfo.SharedIni) Then
                    IO.File.Delete(strBackupdir & "\" & strPreviousGeneration & "\" & gInfo.SharedIni)
                End If

                If IO.File.Exists(strBackupdir & "\" & strGeneration & "\" & gInfo.SharedIni) Then
                    _FileMove(strBackupdir & "\" & strGeneration & "\" & gInfo.SharedIni, strBackupdir & "\" & strPreviousGeneration & "\" & gInfo.SharedIni, True)
                    If isEncrypted(strBackupdir & "\" & strPreviousGeneration & "\" & gInfo.SharedIni) Then
                        DecryptFile(strBackupdir & "\" & strPreviousGeneration & "\" & gInfo.SharedIni)
                    End If
                End If

                ' move .info

                If IO.File.Exists(strBackupdir & "\" & strPreviousGeneration & "\info") Then
                    IO.File.Delete(strBackupdir & "\" & strPreviousGeneration & "\info")
                End If

                If IO.File.Exists(strBackupdir & "\" & strGeneration & "\info") Then
                    _FileMove(strBackupdir & "\" & strGeneration & "\info", strBackupdir & "\" & strPreviousGeneration & "\info", True)
                End If

            Next

            ' find first backup slot available

            If bProtect = "1" Then

                For i As Integer = 1 To 50

                    strGeneration = "P" & i.ToString.PadLeft(2, "0"c)

                    If Not IO.Directory.Exists(strBackupdir & "\" & strGeneration) Then
                        IO.Directory.CreateDirectory(strBackupdir & "\" & strGeneration)
                        GoTo SaveCurrent
                    End If

                Next

                Return "0"

            Else

                strGeneration = "01"

            End If

SaveCurrent:

            ' *** copy all configfiles from /config to /xx

            ' copy ini's

            For i As Integer = 1 To gInfo.NumDaemons

                If IO.File.Exists(gInfo.StartupDir & "\Config\" & gInfo.ConfigIni & i.ToString & ".ini") Then
                    IO.File.Copy(gInfo.StartupDir & "\Config\" & gInfo.ConfigIni & i.ToString & ".ini", strBackupdir & "\" & strGeneration & "\" & gInfo.ConfigIni & i.ToString & ".ini", True)
                    If isEncrypted(strBackupdir & "\" & strGeneration & "\" & gInfo.ConfigIni & i.ToString & ".ini") Then
                        DecryptFile(strBackupdir & "\" & strGeneration & "\" & gInfo.ConfigIni & i.ToString & ".ini")
                    End If
                End If

            Next

            ' copy shared.ini

            If IO.File.Exists(gInfo.StartupDir & "\Config\" & gInfo.SharedIni) Then
                IO.File.Copy(gInfo.StartupDir & "\Config\" & gInfo.SharedIni, strBackupdir & "\" & strGeneration & "\" & gInfo.SharedIni, True)
                If isEncrypted(strBackupdir & "\" & strGeneration & "\" & gInfo.SharedIni) Then
                    DecryptFile(strBackupdir & "\" & strGeneration & "\" & gInfo.SharedIni)
                End If
            End If

            ' store info

            Using objWriter As New StreamWriter(strBackupdir & "\" & strGeneration & "\info", False, System.Text.Encoding.Default)
                objWriter.WriteLine(strDescription)
                With objWriter
                    .WriteLine(Now.ToString)
                    .Close()
                End With
            End Using

            Return "1"

        Catch ex As Exception

            LogMessage(">>> ERROR in AutoBackup:" & ex.Message, LogMessageEnum.eError, False)
            Return "0"

        End Try

    End Function

    Private Sub DecryptFile(strFilename As String)
        Try
            If isEncrypted(strFilename) Then
                Dim strData As String = ""
                Using objStreamIN As StreamReader = New StreamReader(strFilename, System.Text.Encoding.Default)
                    With objStreamIN
                        strData = .ReadToEnd
                        .Close()
                    End With
                End Using
                Dim strAccounts As String = newDecrypt(strData, GetMachineID)
                If Not strAccounts.Substring(0, 1) = ";" Then
                    strAccounts = DecryptString128Bit(strData, GetMachineID)
                End If
                If strAccounts.Substring(0, 1) = ";" Then
                    IO.File.WriteAllText(strFilename, strAccounts, System.Text.Encoding.Default)
                Else
                    IO.File.WriteAllText(strFilename, strData, System.Text.Encoding.Default)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

End Module
