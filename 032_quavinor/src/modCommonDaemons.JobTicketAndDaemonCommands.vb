' Edits job ticket files, which are line-based "Name:Value" text files, and carries out two daemon
' commands: one switches logging settings and one backs up configuration and log files.
' TicketWriteValue, TicketRemoveValue and RemoveEmptyLines all stream the ticket into a
' "<ticket>.tmp" file, pass it to _FileCopy over the original, and then delete it. TicketAddValue
' appends directly and then calls RemoveEmptyLines. DoBackupConfig hands each file to _backupfile
' or _removelogfile. When background logging is on, both of those first wait for the shared
' logQueue to drain. All methods report failures through LogMessage instead of throwing, and the
' Subs give callers no success result.
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Collections.Concurrent

Partial Module modCommonDaemons

#Region "Internal Functions"

#Region "Jobticket Functions"
    ''' <summary>
    ''' Open Database specified by a Database Preset at daemon startup or when reconfiguration is required
    ''' </summary>
    ''' <returns>Boolean</returns>
    Friend Function OpenTicketDatabase() As Boolean

        ' strError holds the most specific failure reason found so far, and the log line after the
        ' Try reports it.
        Dim strError As String = ""

        Try
            ' The message is set before the preset check, so this generic text is what gets logged
            ' when isValidDBpreset returns False.
            strError = "No valid ticket database found!"
            If isValidDBpreset("_JOBTICKET_") Then
                ' Only this line returns True; every other path falls through to the error log and
                ' returns False.
                If OpenDatabaseCsystem(gDatabasePresets("_JOBTICKET_"), True) Then Return True
                ' After a failed open, the reason is read from the gDatabase entry under the same
                ' key; an empty reason is replaced by the fallback text below.
                strError = gDatabase.Item("_JOBTICKET_").ErrorMessage
                If strError = "" Then
                    strError = "database is not open"
                End If
            End If

        Catch ex As Exception
            ' An exception, such as a missing "_JOBTICKET_" key in gDatabasePresets or gDatabase,
            ' replaces the preset message with its own.
            strError = ex.Message
        End Try

        ' error occurred 
        LogMessage(">>> ERROR in OpenTicketDatabase: " & strError, LogMessageEnum.eSystemError, True)
        Return False
    End Function

    ''' <summary>
    ''' write data to a variable to be used with following plugin functions, log
    ''' </summary>
    ''' <param name="strTask">task initiating the write</param>
    ''' <param name="strTicketVar">ticket variable</param>
    ''' <remarks>
    ''' writes a message to the normal system log.
    ''' </remarks>
    Private Sub lSave2Variable(strVarName As String, strVarData As String, strTask As String, strTicketVar As String)

        ' The log shows strTicketVar as the label, not strVarName, so the logged name can differ
        ' from the variable that is actually set.
        LogMessage(strTask & " -> " & strTicketVar & " = " & strVarData, LogMessageEnum.eNormal, gAutoLog)

        Call SetUserVar(strVarName, strVarData)

    End Sub

    ''' <summary>
    ''' update a variable value in a jobticket file
    ''' </summary>
    ''' <param name="JobticketFile">jobticket file to change</param>
    ''' <param name="VarName">variable name</param>
    ''' <param name="VarValue">variable value</param>
    Friend Sub TicketWriteValue(JobticketFile As String, VarName As String, VarValue As String, Optional bInteractive As Boolean = False)
        ' Despite its name, this holds the temporary output path: the ticket path plus ".tmp".
        Dim strInputFile As String
        Dim Line As String

        Try

            ' A ticket that does not exist is left alone and nothing is logged.
            If FileExists(JobticketFile) Then
                ' The temp file sits next to the ticket, and any existing .tmp there is
                ' overwritten because the writer opens with append False.
                strInputFile = JobticketFile & ".tmp"

                ' Create the reader and open the file
                Using srInput As New StreamReader(JobticketFile, Encoding.Default)
                    ' Create the writer
                    Using swOutput As New StreamWriter(strInputFile, False, Encoding.Default)
                        Do While Not srInput.EndOfStream
                            Line = srInput.ReadLine()
                            ' Blank and whitespace-only lines are dropped, so every rewrite also
                            ' compacts the file.
                            If Not Line.Trim = "" Then
                                ' The pattern is anchored at the line start and the colon must
                                ' follow the escaped name at once, so "Job" matches "Job:42" but
                                ' not "JobId:7" or " Job:1". The match is case-sensitive. Every
                                ' matching line is replaced, and if no line matches, nothing is
                                ' added.
                                If Regex.IsMatch(Line, "^" & Regex.Escape(VarName) & ":") Then
                                    ' The new line is written as Name:Value with no space; a value
                                    ' containing line breaks would produce extra lines.
                                    swOutput.WriteLine(VarName & ":" & VarValue)
                                    If Not bInteractive Then LogMessage("WRITE -> " & VarName & " = " & VarValue, LogMessageEnum.eNormal, gAutoLog)
                                Else
                                    swOutput.WriteLine(Line)
                                End If
                            End If
                        Loop
                    End Using
                End Using

                ' replace jobticket file
                _FileCopy(strInputFile, JobticketFile, True)
                ' Both Using blocks have closed by this point, so the writer has flushed the temp
                ' file and the reader no longer holds the ticket. If _FileCopy throws, the .tmp
                ' file stays on disk and the Catch only logs.
                File.Delete(strInputFile)
            End If

        Catch ex As Exception
            ' In interactive mode errors are dropped silently, and the caller cannot tell that the
            ' ticket was left unchanged.
            If Not bInteractive Then LogMessage(">>> ERROR in TicketWriteValue: " & ex.Message, LogMessageEnum.eError, True)
        End Try

    End Sub

    ''' <summary>
    ''' add a variable value to a jobticket file
    ''' </summary>
    ''' <param name="JobticketFile">jobticket file to be updated</param>
    ''' <param name="VarName">variable name</param>
    ''' <param name="VarValue">variable value</param>
    ''' <remarks>
    ''' It is assumed that the new variable has to be added at the end of the file and the file is not empty and
    ''' does not have more than one empty line at the end. One empty line is needed to separate user established 
    ''' variables
    ''' </remarks>
    Friend Sub TicketAddValue(JobticketFile As String, VarName As String, VarValue As String, Optional bInteractive As Boolean = False)
        Dim Line As String

        Try

            ' A missing ticket is not created, so a variable can only be added to an existing
            ' file.
            If FileExists(JobticketFile) Then

                ' check if variable name is already there, if so, issue warning, do not add
                Using srInput As New StreamReader(JobticketFile, Encoding.Default)
                    ' The duplicate check uses the same anchored "Name:" pattern as
                    ' TicketWriteValue and scans every line, blank ones included.
                    Do While Not srInput.EndOfStream
                        Line = srInput.ReadLine()
                        If Regex.IsMatch(Line, "^" & Regex.Escape(VarName) & ":") Then
                            If Not bInteractive Then LogMessage(">>> WARNING: Jobticket already contains variable [" & VarName & "]", LogMessageEnum.eWarning, gAutoLog)
                            srInput.Close()
                            ' An existing name ends the call with no change; the value is not
                            ' updated here, because that is TicketWriteValue's job.
                            Return
                        End If
                    Loop
                End Using

                ' The file is opened in append mode only after the reader has been disposed, so
                ' the two never hold the file at the same time.
                Using swOutput As New StreamWriter(JobticketFile, True, Encoding.Default)
                    ' The leading vbCrLf plus WriteLine's own newline start the new entry on its
                    ' own line even if the last line has no line break. For example, "A:1" becomes
                    ' "A:1", a blank line, then "B:2".
                    swOutput.WriteLine(vbCrLf & VarName & ":" & VarValue)
                    If Not bInteractive Then LogMessage("ADD -> " & VarName & " = " & VarValue, LogMessageEnum.eNormal, gAutoLog)
                End Using

                ' The blank line written above, and any others, are then removed:
                ' "A:1\r\n\r\nB:2\r\n" ends up as "A:1\r\nB:2\r\n".
                RemoveEmptyLines(JobticketFile, bInteractive)
            End If

        Catch ex As Exception
            ' Interactive callers get no log and no return value on failure.
            If Not bInteractive Then LogMessage(">>> ERROR in TicketAddValue: " & ex.Message, LogMessageEnum.eError, True)
        End Try

    End Sub

    ''' <summary>
    ''' remove a variable value from a jobticket file
    ''' </summary>
    ''' <param name="JobticketFile">jobticket file to be updated</param>
    ''' <param name="VarName">variable name</param>
    Friend Sub TicketRemoveValue(JobticketFile As String, VarName As String, Optional bInteractive As Boolean = False)
        Dim strInputFile As String
        Dim Line As String

        Try

            If FileExists(JobticketFile) Then
                strInputFile = JobticketFile & ".tmp"

                ' Create the reader and open the file
                Using srInput As New StreamReader(JobticketFile, Encoding.Default)
                    ' Create the writer
                    Using swOutput As New StreamWriter(strInputFile, False, Encoding.Default)
                        Do While Not srInput.EndOfStream
                            Line = srInput.ReadLine()
                            ' As in TicketWriteValue, blank lines are not copied, so removing a
                            ' variable also compacts the file.
                            If Not Line.Trim = "" Then
                                ' Every line starting with "Name:" is removed. If none matches,
                                ' the file is still rewritten without its blank lines, and nothing
                                ' is logged.
                                If Regex.IsMatch(Line, "^" & Regex.Escape(VarName) & ":") Then
                                    If Not bInteractive Then LogMessage("REMOVE -> " & VarName, LogMessageEnum.eNormal, gAutoLog)
                                Else
                                    swOutput.WriteLine(Line)
                                End If
                            End If
                        Loop
                    End Using
                End Using

                ' replace jobticket file
                _FileCopy(strInputFile, JobticketFile, True)
                ' The temp file is deleted only after _FileCopy returns; an exception before this
                ' leaves the .tmp file behind.
                File.Delete(strInputFile)
            End If

        Catch ex As Exception
            ' Interactive callers are not told that the removal failed.
            If Not bInteractive Then LogMessage(">>> ERROR in TicketRemoveValue: " & ex.Message, LogMessageEnum.eError, True)
        End Try

    End Sub

    ''' <summary>
    ''' Removes every line that is empty or only whitespace, using the same temp-file-then-_FileCopy
    ''' sequence as the other ticket writers. TicketAddValue calls it after appending.
    ''' </summary>
    Private Sub RemoveEmptyLines(JobticketFile As String, bInteractive As Boolean)
        Dim strInputFile As String
        Dim Line As String

        Try

            If FileExists(JobticketFile) Then
                strInputFile = JobticketFile & ".tmp"

                ' Create the reader and open the file
                Using srInput As New StreamReader(JobticketFile, Encoding.Default)
                    ' Create the writer
                    Using swOutput As New StreamWriter(strInputFile, False, Encoding.Default)
                        Do While Not srInput.EndOfStream
                            Line = srInput.ReadLine()
                            ' Lines are trimmed only for the test; kept lines are written with
                            ' their original spacing.
                            If Not Line.Trim = "" Then
                                swOutput.WriteLine(Line)
                            End If
                        Loop
                    End Using
                End Using

                ' replace jobticket file
                _FileCopy(strInputFile, JobticketFile, True)
                File.Delete(strInputFile)
            End If

        Catch ex As Exception
            If Not bInteractive Then LogMessage(">>> ERROR in RemoveEmptyLines: " & ex.Message, LogMessageEnum.eError, True)
        End Try

    End Sub

#End Region

#Region "Daemon Command Functions"
    ''' <summary>
    ''' change logging level and file settings
    ''' </summary>
    Private Sub DoLogControl(Data() As String)
        Dim bTmp As Boolean

        ' Data(1) to Data(4) must all exist; a shorter array throws on indexing, and the remaining
        ' settings are skipped after the Catch logs the error.
        Try

            ' Values not listed leave the disk logging setting unchanged; the other three switches
            ' are read independently of it.
            Select Case Data(1)
                Case "DISK0"
                    ' Disk logging is forced on just long enough for the "disabled" notice to be
                    ' written, then switched off.
                    gConfiguration.EnableLogging = True
                    LogMessage("Disk-Logging Disabled", LogMessageEnum.eNormal, True)
                    gConfiguration.EnableLogging = False
                Case "DISK1"
                    gConfiguration.EnableLogging = True
                    LogMessage("Disk-Logging Enabled", LogMessageEnum.eNormal, True)
            End Select

            Select Case Data(2)
                Case "AUTOLOG0"
                    ' The current disk logging state is saved and forced on, so the notice is
                    ' written even when disk logging is off, and then restored. AUTOLOG1 and both
                    ' LOGDB cases follow the same sequence.
                    bTmp = gConfiguration.EnableLogging
                    gConfiguration.EnableLogging = True
                    LogMessage("Plugin Internal Logging Disabled", LogMessageEnum.eNormal, True)
                    gConfiguration.EnableLogging = bTmp
                    gConfiguration.AutoLogInternal = False
                Case "AUTOLOG1"
                    bTmp = gConfiguration.EnableLogging
                    gConfiguration.EnableLogging = True
                    LogMessage("Plugin Internal Logging Enabled", LogMessageEnum.eNormal, True)
                    gConfiguration.EnableLogging = bTmp
                    gConfiguration.AutoLogInternal = True
            End Select

            Select Case Data(3)
                Case "LOGDB0"
                    bTmp = gConfiguration.EnableLogging
                    gConfiguration.EnableLogging = True
                    LogMessage("Logging to Database Disabled", LogMessageEnum.eNormal, True)
                    gConfiguration.EnableLogging = bTmp
                    gConfiguration.Log2Database = False
                    ' The log database is closed after Log2Database is cleared.
                    CloseLogDB()
                Case "LOGDB1"
                    bTmp = gConfiguration.EnableLogging
                    gConfiguration.EnableLogging = True
                    LogMessage("Logging to Database Enabled", LogMessageEnum.eNormal, True)
                    gConfiguration.EnableLogging = bTmp
                    ' The "Enabled" notice is logged before the attempt to open. Log2Database then
                    ' holds whether OpenLogDatabase succeeded, so a failed open leaves database
                    ' logging off.
                    gConfiguration.Log2Database = OpenLogDatabase()
                    If Not gConfiguration.Log2Database Then
                        LogMessage("Logging Database could not be opened! Logging to Database disabled!", LogMessageEnum.eError, True)
                    End If
            End Select

            ' An empty fourth argument leaves the debug logging level unchanged.
            If Not Data(4) = "" Then
                Select Case Data(4)
                    Case "None"
                        gConfiguration.DebugLoggingLevel = enumDebugLogging.None
                    Case "All"
                        gConfiguration.DebugLoggingLevel = enumDebugLogging.All
                    Case "System"
                        gConfiguration.DebugLoggingLevel = enumDebugLogging.System
                    Case "Pairing"
                        gConfiguration.DebugLoggingLevel = enumDebugLogging.Pairing
                    Case "Pooling"
                        gConfiguration.DebugLoggingLevel = enumDebugLogging.Pooling
                    Case Else
                        ' An unknown level name leaves the setting unchanged and skips the
                        ' confirmation message; no error is logged.
                        Exit Try
                End Select
                LogMessage("Debug Logging Level changed to: " & Data(4), LogMessageEnum.eNormal, True)
            End If

        Catch ex As Exception
            LogMessage(">>> ERROR in LogControl: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    ' backup Config & logs for a specific daemon
    ' backup Config & logs for all daemons
    ' 1       2         3        4      5       6      7       8
    ' --backup config path logdisk logdel pooldisk pooldel instance
    Private Sub DoBackupConfig(Data() As String)
        Dim y As Integer
        Dim Logs() As String
        Dim LogPath As String
        Dim dPool As clsPool

        ' An empty path in Data(1) makes the Substring call below throw, and the command ends in
        ' the Catch.
        Try

            ' remove \ or / at end of path
            If Data(1).Substring(Data(1).Length - 1, 1) = "\" Or Data(1).Substring(Data(1).Length - 1, 1) = "/" Then Data(1) = (Data(1).Substring(0, Data(1).Length - 1))

            ' ReDim Preserve makes Data(1) to Data(8) indexable. Missing arguments become Nothing,
            ' which VB compares equal to "", so the defaults below apply. For example, "--backup
            ' C:\bk 1" gets Data(3) to Data(7) set to "0" and Data(8) set to "ALL".
            ReDim Preserve Data(8)
            If Data(4) = "" Then Data(4) = "0"
            If Data(5) = "" Then Data(5) = "0"
            If Data(6) = "" Then Data(6) = "0"
            If Data(7) = "" Then Data(7) = "0"
            ' Data(8) values other than "THIS" and "ALL" skip the config, per-daemon log and
            ' daemon file steps. The pool log steps still run, because they do not test Data(8).
            If Data(8) = "" Then Data(8) = "ALL"

            If Data(8) = "THIS" Then
                LogMessage("-- Backup configuration of this daemon to [" & Data(1) & "].....", LogMessageEnum.eNormal, gAutoLog)
            Else
                LogMessage("-- Backup configuration of all daemons to [" & Data(1) & "].....", LogMessageEnum.eNormal, gAutoLog)
            End If

            ' A missing target directory is created, including any missing parent directories.
            If Not DirectoryExists(Data(1)) Then
                Directory.CreateDirectory(Data(1))
                LogMessage("• created directory [" & Data(1) & "]", LogMessageEnum.eNormal, gAutoLog)
            End If

            ' backup all config files
            For y = 1 To gInfo.NumDaemons
                ' "THIS" keeps only the daemon whose number as text equals dInstance; "ALL" keeps
                ' every number from 1 to gInfo.NumDaemons.
                If (Data(8) = "THIS" And y.ToString = dInstance) Or (Data(8) = "ALL") Then
                    If FileExists(gInfo.StartupDir & "\Config\" & gInfo.ConfigIni & y.ToString & ".ini") Then
                        LogMessage("• backup  #" & y.ToString.PadLeft(2, "0"c) & " configuration ...", LogMessageEnum.eNormal, gAutoLog)
                        ' The backup holds the text that GetDecrypted returns for the source .ini,
                        ' written with Encoding.Default, not a byte copy of the file. An existing
                        ' backup is overwritten.
                        File.WriteAllText(Data(1) & "\" & gInfo.ConfigIni & y.ToString & ".ini", GetDecrypted(gInfo.StartupDir & "\Config\" & gInfo.ConfigIni & y.ToString & ".ini"), Encoding.Default)
                    End If
                End If
            Next
            ' The shared .ini is backed up only with "ALL".
            If Data(8) = "ALL" Then
                If FileExists(gInfo.StartupDir & "\Config\" & gInfo.SharedIni) Then
                    LogMessage("• backup shared configuration ...", LogMessageEnum.eNormal, gAutoLog)
                    File.WriteAllText(Data(1) & "\" & gInfo.SharedIni, GetDecrypted(gInfo.StartupDir & "\Config\" & gInfo.SharedIni), Encoding.Default)
                End If
            End If

            ' backup log files
            If Data(2) = "1" Then
                ' Each subdirectory of LogDirectory is treated as one daemon's log folder that may
                ' contain All.log.
                Logs = Directory.GetDirectories(gConfiguration.LogDirectory)
                For Each LogPath In Logs
                    ' Under "THIS", the two characters after "Daemon" are captured when more text
                    ' follows them, and compared with dInstance padded to two digits ("3" becomes
                    ' "03"). A path the pattern does not match comes back unchanged and never
                    ' equals the padded instance.
                    If Data(8) = "ALL" Or (Data(8) = "THIS" And Regex.Replace(LogPath, ".+\Daemon(..).+", "$1") = dInstance.PadLeft(2, "0"c)) Then
                        If FileExists(LogPath & "\All.log") Then
                            If Not DirectoryExists(Data(1) & "\" & Path.GetFileName(LogPath)) Then
                                Directory.CreateDirectory(Data(1) & "\" & Path.GetFileName(LogPath))
                            End If
                            ' The per-daemon subfolder name is kept in the target, so several
                            ' daemons' All.log files do not collide.
                            _backupfile(LogPath & "\All.log", Data(1) & "\" & Path.GetFileName(LogPath) & "\All.log")
                        End If
                    End If
                Next
            End If

            ' remove log files
            If Data(3) = "1" Then
                ' Deletion runs as a separate pass after the backup pass, so with both flags set
                ' each All.log is copied before it is reset.
                Logs = Directory.GetDirectories(gConfiguration.LogDirectory)
                For Each LogPath In Logs
                    If Data(8) = "ALL" Or (Data(8) = "THIS" And Regex.Replace(LogPath, ".+\Daemon(..).+", "$1") = dInstance.PadLeft(2, "0"c)) Then
                        ' _removelogfile checks that the file exists itself, so missing logs are
                        ' skipped quietly.
                        _removelogfile(LogPath & "\All.log")
                    End If
                Next
            End If

            '    --backup <path> logdisk logdel pooldisk pooldel all
            If Data(4) = "1" And Data(8) = "ALL" Then
                ' backup Daemon files
                If FileExists(gConfiguration.LogDirectory & "\" & gInfo.ServiceName & "rc.log") Then
                    ' The four service-level logs are backed up only with "ALL", because they are
                    ' not tied to a single daemon.
                    _backupfile(gConfiguration.LogDirectory & "\" & gInfo.ServiceName & "rc.log", Data(1) & "\" & gInfo.ServiceName & "rc.log")
                End If
                If FileExists(gConfiguration.LogDirectory & "\" & gInfo.ServiceName & "sv.log") Then
                    _backupfile(gConfiguration.LogDirectory & "\" & gInfo.ServiceName & "sv.log", Data(1) & "\" & gInfo.ServiceName & "sv.log")
                End If
                If FileExists(gConfiguration.LogDirectory & "\" & gInfo.ServiceName & "wd.log") Then
                    _backupfile(gConfiguration.LogDirectory & "\" & gInfo.ServiceName & "wd.log", Data(1) & "\" & gInfo.ServiceName & "wd.log")
                End If
                If FileExists(gConfiguration.LogDirectory & "\" & gInfo.ServiceName & "syslog.log") Then
                    _backupfile(gConfiguration.LogDirectory & "\" & gInfo.ServiceName & "syslog.log", Data(1) & "\" & gInfo.ServiceName & "syslog.log")
                End If
            End If

            ' These deletions follow the backups above, so setting both Data(4) and Data(5) copies
            ' before removing.
            If Data(5) = "1" And Data(8) = "ALL" Then
                ' delete Daemon files
                _removelogfile(gConfiguration.LogDirectory & "\" & gInfo.ServiceName & "rc.log")
                _removelogfile(gConfiguration.LogDirectory & "\" & gInfo.ServiceName & "sv.log")
                _removelogfile(gConfiguration.LogDirectory & "\" & gInfo.ServiceName & "wd.log")
                _removelogfile(gConfiguration.LogDirectory & "\" & gInfo.ServiceName & "syslog.log")
            End If

            ' backup Pool logs
            If Data(6) = "1" Then
                ' Pool logs are named after each pool's varName and are handled for every pool in
                ' gPools, whatever the scope argument.
                For Each dPool In gPools
                    If FileExists(gConfiguration.LogDirectory & "\" & dPool.varName & ".log") Then
                        _backupfile(gConfiguration.LogDirectory & "\" & dPool.varName & ".log", Data(1) & "\" & dPool.varName & ".log")
                    End If
                Next
            End If

            ' delete Pool logs
            If Data(7) = "1" Then
                For Each dPool In gPools
                    _removelogfile(gConfiguration.LogDirectory & "\" & dPool.varName & ".log")
                Next
            End If

            ' "Done" is logged even when individual _backupfile or _removelogfile calls logged
            ' their own errors, because those calls catch internally.
            LogMessage("-- Done", LogMessageEnum.eNormal, gAutoLog)

        Catch ex As Exception
            LogMessage(">>> ERROR in BackupConfig: " & ex.Message, LogMessageEnum.eError, True)
        End Try

    End Sub

    ''' <summary>
    ''' Copies a single file, overwriting the target. It first waits for pending background log
    ''' entries so the copy reflects everything queued so far, and it logs its own errors so the
    ''' caller continues with the next file.
    ''' </summary>
    Private Sub _backupfile(strSource As String, strDestination As String)

        Try

            LogMessage("• backup [" & strSource & "] to [" & strDestination & "] ...", LogMessageEnum.eNormal, gAutoLog)

            ' make sure logging is finished
            If gConfiguration.BackgroundLogging Then
                ' The queue is polled every 100 ms with no upper bound, so if the queue never
                ' empties the backup waits indefinitely.
                Do Until logQueue.IsEmpty
                    Threading.Thread.Sleep(100)
                Loop
            End If

            _FileCopy(strSource, strDestination, True)

        Catch ex As Exception
            LogMessage(">>> ERROR in _backupfile: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes a log file, retrying while it is still locked, and logs an error only after every
    ''' attempt has failed.
    ''' </summary>
    Private Sub _removelogfile(strLogfile As String)
        Dim bOK As Boolean
        Dim i As Integer
        Dim Msg As String

        Try

            bOK = False
            i = 0

            If FileExists(strLogfile) Then
                LogMessage("• reset [" & strLogfile & "] ...", LogMessageEnum.eNormal, gAutoLog)

                ' make sure logging is finished
                If gConfiguration.BackgroundLogging Then
                    ' Waiting for the queue first reduces the chance that the background logger is
                    ' still writing to the file being deleted.
                    Do Until logQueue.IsEmpty
                        Threading.Thread.Sleep(100)
                    Loop
                End If

                bOK = False
                i = 0
                Msg = ""
                ' There are at most 50 attempts 150 ms apart, so roughly 7.5 seconds in total; Msg
                ' keeps the last exception text for the report.
                Do While bOK = False And i < 50
                    Try
                        File.Delete(strLogfile)
                        bOK = True
                    Catch ex As Exception
                        Msg = ex.Message
                        Threading.Thread.Sleep(150)
                        i = i + 1
                    End Try
                Loop
                ' i reaches 50 only when every attempt threw, because a successful delete sets bOK
                ' before i is incremented.
                If i = 50 Then
                    LogMessage(">>> ERROR in BackupConfig: Could not reset [" & strLogfile & "] [" & Msg & "]", LogMessageEnum.eError, True)
                End If
            End If

        Catch ex As Exception
            LogMessage(">>> ERROR in _removelogfile: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

#End Region

#End Region

End Module
