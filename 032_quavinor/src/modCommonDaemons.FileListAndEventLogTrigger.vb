' Builds the file queue for the active workflow's hot folder, moves or deletes rejected files, and
' drives event-log and syslog triggers. GetFileList resets the counters, rebuilds an empty typed
' table through InitGetFileListRecordSet, and calls CreateTreeList on gHotFolder. It then works
' through gMoveFileList and gDeleteFileList with MoveRejectedFile and RemoveRejectedFile, and
' finally sorts the queue's DefaultView or, in single-file mode, keeps one stable file.
' Trigger_EVENTLOG_START opens EventLog listeners whose entries reach myEventLog_EntryWritten,
' which copies entry fields into user variables and marks matching workflows runnable.
' ReadSyslogMessageQueue takes one message from syslogQueue and parses its XML into mQueueEntry,
' with all state shared through module globals.
Imports quavinor.modCommonAll
Imports quavinor.modCommonSub
Imports quavinor.modCommonFunc
Imports quavinor.modLogging
Imports quavinor.modMain
Imports System.IO
Imports System.Web
Imports System.Reflection
Imports System.Data.Common
Imports System.ServiceProcess
Imports System.Text
Imports System.Configuration.Install
Imports System.Messaging
Imports System.Xml


Partial Module modCommonDaemons


#Region "Declarations"

#End Region

   ''' <summary>
   ''' Gives gActiveWorkflow.FileQueue a fresh empty table with a fixed column set. GetFileList's
   ''' sort expressions and row reads use these names (fldTimestamp, fldFileSize, fldSortName,
   ''' fldFilePathName), so renaming a column here breaks them.
   ''' </summary>
   Private Sub InitGetFileListRecordSet()
      'define the new clean Recordset

      Try

         ' A new table on each call means rows from the previous poll never carry into this one.
         gActiveWorkflow.FileQueue = New DataTable

         gActiveWorkflow.FileQueue.Columns.Add(New DataColumn("fldFilePathName", Type.GetType("System.String")))
         gActiveWorkflow.FileQueue.Columns.Add(New DataColumn("fldFileName", Type.GetType("System.String")))
         gActiveWorkflow.FileQueue.Columns.Add(New DataColumn("fldFileExt", Type.GetType("System.String")))
         gActiveWorkflow.FileQueue.Columns.Add(New DataColumn("fldFileNameNoExt", Type.GetType("System.String")))
         gActiveWorkflow.FileQueue.Columns.Add(New DataColumn("fldFilePath", Type.GetType("System.String")))
         ' Typed as Int64 so "fldFileSize ASC" sorts by number. For example, 900 comes before
         ' 10000, whereas as strings "10000" would sort before "900".
         gActiveWorkflow.FileQueue.Columns.Add(New DataColumn("fldFileSize", Type.GetType("System.Int64")))
         gActiveWorkflow.FileQueue.Columns.Add(New DataColumn("fldTimestamp", Type.GetType("System.DateTime")))
         gActiveWorkflow.FileQueue.Columns.Add(New DataColumn("fldCreationDate", Type.GetType("System.DateTime")))
         gActiveWorkflow.FileQueue.Columns.Add(New DataColumn("fldLastAccessed", Type.GetType("System.DateTime")))
         gActiveWorkflow.FileQueue.Columns.Add(New DataColumn("fldLastWritten", Type.GetType("System.DateTime")))
         gActiveWorkflow.FileQueue.Columns.Add(New DataColumn("fldSubDir", Type.GetType("System.String")))
         gActiveWorkflow.FileQueue.Columns.Add(New DataColumn("fldSortName", Type.GetType("System.String")))
         gActiveWorkflow.FileQueue.Columns.Add(New DataColumn("fldS3key", Type.GetType("System.String")))
         gActiveWorkflow.FileQueue.Columns.Add(New DataColumn("fldGlacierArchiveID", Type.GetType("System.String")))
         gActiveWorkflow.FileQueue.Columns.Add(New DataColumn("fldGlacierArchiveName", Type.GetType("System.String")))
         gActiveWorkflow.FileQueue.Columns.Add(New DataColumn("fldFtpDirectory", Type.GetType("System.String")))
         gActiveWorkflow.FileQueue.Columns.Add(New DataColumn("fldFtpSubdir", Type.GetType("System.String")))
         gActiveWorkflow.FileQueue.Columns.Add(New DataColumn("fldFtpFilename", Type.GetType("System.String")))
         gActiveWorkflow.FileQueue.Columns.Add(New DataColumn("fldFtpQuickDownload", Type.GetType("System.String")))
         gActiveWorkflow.FileQueue.Columns.Add(New DataColumn("fldFtpQuickDownloadRoot", Type.GetType("System.String")))

      Catch ex As Exception
         ' The error is logged and not rethrown, so GetFileList goes on to call CreateTreeList
         ' anyway.
         LogMessage(">>> ERROR in InitGetFileListRecordSet: " & ex.Message, LogMessageEnum.eError, True)
      End Try

   End Sub

   Private Sub GetFileList()
      'PURPOSE: Attempt to create a record for each file
      'RESULT:  If the directory is invalid, or it does not exist, fileCount = -1
      Try

         ' Both counters are zeroed before the scan. RealFileListCount is later copied from
         ' FileListCount before single-file mode can cut that to 1 or 0.
         gActiveWorkflow.FileListCount = 0
         gActiveWorkflow.RealFileListCount = 0

         ' Must run before CreateTreeList so the scan fills a clean queue.
         Call InitGetFileListRecordSet()

         Call CreateTreeList(gHotFolder, gActiveWorkflow.IncludeSubdir, gActiveWorkflow.DirectoryTrigger)

         'Change 4.11.2.6
         gActiveWorkflow.RealFileListCount = gActiveWorkflow.FileListCount

         ' gMoveFileList is a Collection and so 1-based. An entry whose source file no longer
         ' exists is skipped without logging.
         For i As Integer = 1 To gMoveFileList.Count
            If FileExists(gMoveFileList(i).SourceFile) Then
               'Create destination folder if it doesn't exist      'Change 4.8.11
               If Not DirectoryExists(gMoveFileList(i).DestinationDirectory) Then
                  ' CreateDirectory also creates any missing parent folders in the destination
                  ' path.
                  Directory.CreateDirectory(gMoveFileList(i).DestinationDirectory)
               End If
               Call MoveRejectedFile(gMoveFileList(i).SourceFile, gMoveFileList(i).DestinationFilename, gMoveFileList(i).FileSize)
            End If
         Next i
         ' Deletions run after all moves, and each one is again checked for the source file's
         ' existence.
         For i As Integer = 1 To gDeleteFileList.Count
            If FileExists(gDeleteFileList(i).SourceFile) Then
               Call RemoveRejectedFile(gDeleteFileList(i).SourceFile, gDeleteFileList(i).FileSize)
            End If
         Next i

         ' When files were found the queue is sorted. When none were found, the stable-time
         ' records for this hot folder are cleared instead.
         If gActiveWorkflow.FileListCount > 0 Then

            ' The order is set on DefaultView only, so the table's rows stay in insertion order
            ' and only access through DefaultView sees the sort. An order value with no matching
            ' case leaves Sort unchanged, which for a new table means insertion order.
            Select Case gActiveWorkflow.FileSortOrder
               Case enumFileOrder.OldestFirst
                  gActiveWorkflow.FileQueue.DefaultView.Sort = "fldTimestamp ASC"
               Case enumFileOrder.NewestFirst
                  gActiveWorkflow.FileQueue.DefaultView.Sort = "fldTimestamp DESC"
               Case enumFileOrder.SmallestFirst
                  gActiveWorkflow.FileQueue.DefaultView.Sort = "fldFileSize ASC"
               Case enumFileOrder.BiggestFirst
                  gActiveWorkflow.FileQueue.DefaultView.Sort = "fldFileSize DESC"
               Case enumFileOrder.FilenameAZ
                  gActiveWorkflow.FileQueue.DefaultView.Sort = "fldSortName ASC"
               Case enumFileOrder.FilenameZA
                  gActiveWorkflow.FileQueue.DefaultView.Sort = "fldSortName DESC"
            End Select

            ' Walks the sorted view from position 0 until FileStatus accepts a file. For example,
            ' with order A, B, C where A is unstable and B passes, q ends at 1 and the queue
            ' becomes a table holding only B.
            If gActiveWorkflow.SingleFileHandling Then
               'Single File Only
               'Change 4.8.12
               gActiveWorkflow.FileListCount = 1
               'Change 4.6.1.1
               Dim q As Integer = 0
               'Make sure file is stable
               Do While FileStatus(gActiveWorkflow.FileQueue.DefaultView(q).Item("fldFilePathName").ToString, CLng(gActiveWorkflow.FileQueue.DefaultView(q).Item("fldFileSize")), gActiveWorkflow.DirectoryTrigger, gActiveWorkflow.ProcessLockedFiles) = False
                  ' If no row passes, the count becomes 0 and the queue is replaced by a table
                  ' with no columns, ending the loop.
                  If gActiveWorkflow.FileQueue.Rows.Count > q + 1 Then
                     q += 1
                  Else
                     gActiveWorkflow.FileListCount = 0
                     gActiveWorkflow.FileQueue = New DataTable
                     Exit Do
                  End If
               Loop
               ' When the first row already passes (q = 0), the table is not rebuilt: it keeps
               ' every row while FileListCount is 1.
               If q > 0 And gActiveWorkflow.FileListCount = 1 Then
                  ' Clone copies only the schema. ImportRow then copies the chosen row by its
                  ' sorted position q, not by its position in the table.
                  Dim stableQueue As DataTable = gActiveWorkflow.FileQueue.Clone
                  stableQueue.ImportRow(gActiveWorkflow.FileQueue.DefaultView(q).Row)
                  gActiveWorkflow.FileQueue = stableQueue
               End If
               ' P_ResetWorkflow runs only when pairing is enabled globally and this workflow is
               ' paired.
               If gConfiguration.Pairing And gActiveWorkflow.isPaired Then
                  P_ResetWorkflow("")
               End If
            End If
         Else
            ' With no files found, every FileStableTimeInfo entry keyed on this hot folder is
            ' removed.
            If gActiveWorkflow.FileStableTimeInfo.Count > 0 Then
               'remove the stable time info for this hotfolder
               'to reset the timers
               Do
                  ' Removing from a Collection shifts the later indexes, so after each removal
                  ' Continue Do restarts the scan at 1. For example, [X, hot, hot] loses item 2
                  ' twice before a clean pass reaches Exit Do.
                  For y As Integer = 1 To gActiveWorkflow.FileStableTimeInfo.Count
                     If gActiveWorkflow.FileStableTimeInfo(y).myKey = gHotFolder Then
                        gActiveWorkflow.FileStableTimeInfo.Remove(y)
                        Continue Do
                     End If
                  Next y
                  Exit Do
               Loop
            End If
         End If

      Catch ex As Exception
         ' On any error the queue and both counters are reset, and FileStableTimeInfo is emptied
         ' for every hot folder, not just this one.
         LogMessage(">>> ERROR in GetFileList [" & gHotFolder & "]: " & ex.Message, LogMessageEnum.eSystemError, True)
         gActiveWorkflow.FileListCount = 0
         gActiveWorkflow.RealFileListCount = 0
         gActiveWorkflow.FileQueue = New DataTable
         gActiveWorkflow.FileStableTimeInfo = New Collection
      End Try


   End Sub

   ''' <summary>
   ''' Moves a file only when FileStatus accepts it at the given size. A file that fails the check
   ''' stays where it is until a later pass retries it. Errors are logged, not rethrown.
   ''' </summary>
   Private Sub MoveRejectedFile(ByVal SourceFile As String, ByVal DestinationFile As String, ByVal FileSize As Integer)
      'move failed matched crawled files to the Rejected sub-directory
      ' ... of the top hot folder on which the file matched
      Try
         If FileStatus(SourceFile, FileSize, gActiveWorkflow.DirectoryTrigger, gActiveWorkflow.ProcessLockedFiles) Then
            'move the file
            LogMessage("Moving rejected-file [" & SourceFile & "] to [" & DestinationFile & "]", LogMessageEnum.eNormal, gAutoLog)
            'check if the destinationfile already exists - and overwrite it if so
            '      Change 5.10.3
            If FileExists(DestinationFile) Then
               ' Any existing file at the destination is deleted first, so a rejected file with
               ' the same name replaces the earlier copy.
               File.Delete(DestinationFile)
            End If
            _FileMove(SourceFile, DestinationFile, True)
         End If

      Catch ex As Exception
         LogMessage(">>> ERROR in MoveRejectedFile: " & ex.Message, LogMessageEnum.eError, True)
      End Try

   End Sub

   ''' <summary>
   ''' Deletes the file only when FileStatus accepts it. Otherwise it is left for a later pass, and
   ''' errors are logged, not rethrown.
   ''' </summary>
   Private Sub RemoveRejectedFile(ByVal DeleteFile As String, ByVal FileSize As Integer)
      Try
         If FileStatus(DeleteFile, FileSize, gActiveWorkflow.DirectoryTrigger, gActiveWorkflow.ProcessLockedFiles) Then
            LogMessage("Deleting rejected-file [" & DeleteFile & "]", LogMessageEnum.eNormal, gAutoLog)
            Dim RejectFile As IO.FileInfo = New IO.FileInfo(DeleteFile)
            RejectFile.Delete()
         End If

      Catch ex As Exception
         LogMessage(">>> ERROR in RemoveRejectedFile :" & ex.Message, LogMessageEnum.eError, True)
      End Try

   End Sub


   Private Sub ExecuteTriggerError(ByVal ErrorID As String)
      Try
         ' Both an empty name and the literal "None" mean no error workflow. Any exception here is
         ' logged and not rethrown.
         If gActiveWorkflow.OnErrorWorkflow <> "" And gActiveWorkflow.OnErrorWorkflow <> "None" Then
            ' gErrorID is set before the fork, so it is already in place when DoForkWorkflow
            ' starts the error workflow.
            gErrorID = ErrorID
            If gConfiguration.VerboseLogging Then LogMessage("[Start.Trigger.ErrorAction]", LogMessageEnum.eNormal, gAutoLog)
            DoForkWorkflow(gActiveWorkflow.OnErrorWorkflow, "1")
            If gConfiguration.VerboseLogging Then LogMessage("[End.Trigger.ErrorAction]", LogMessageEnum.eNormal, gAutoLog)
         End If

      Catch ex As Exception
         LogMessage(">>> ERROR in ExecuteTriggerError: " & ex.Message, LogMessageEnum.eError, True)
      End Try
   End Sub

   ''' <summary>
   ''' Runs for each entry written to any opened log and checks every enabled event-log workflow.
   ''' Data fields by position: 0 is three flags for Application, Security and System; 1 is five
   ''' flags for Information, Warning, Error, SuccessAudit and FailureAudit; 2 is a source filter.
   ''' Fields 3 to 7 of orgData name the user variables that receive the log, type, source, user and
   ''' message.
   ''' </summary>
   Private Sub myEventLog_EntryWritten(ByVal sender As Object, ByVal e As System.Diagnostics.EntryWrittenEventArgs)

      Try
         Dim workflow As quavinor.clsWorkflow

         For Each workflow In gWorkflows
            If workflow.Enabled = enumEnabled.eEnabled And workflow.Trigger = enumTrigger.eEventLog Then
               If Not workflow.Triggers Is Nothing Then
                  For Each t As TriggerType In workflow.Triggers
                     If t.Trigger = "EventLog" And t.Enabled = 1 Then
                        Dim tdata() = Split(t.Data, MASTER_SEP_5, , CompareMethod.Text)
                        Dim otdata() = Split(t.orgData, MASTER_SEP_5, , CompareMethod.Text)
                        ' And does not short-circuit, so all three Substring calls run, and a
                        ' non-empty log-flag string needs at least three characters. For example,
                        ' "101" matches the Application and System logs. sender is Object, so .Log
                        ' is resolved at run time.
                        If tdata(0) <> "" AndAlso
                              ((tdata(0).Substring(0, 1) = "1" And sender.Log = "Application") Or
                              (tdata(0).Substring(1, 1) = "1" And sender.Log = "Security") Or
                              (tdata(0).Substring(2, 1) = "1" And sender.Log = "System")) Then
                           Dim myevent As Boolean = False
                           ' The type flags are also read with And, so a non-empty type string
                           ' needs all five characters.
                           If tdata(1) <> "" Then
                              If tdata(1).Substring(0, 1) = "1" And e.Entry.EntryType = System.Diagnostics.EventLogEntryType.Information Then
                                 myevent = True
                              End If
                              If tdata(1).Substring(1, 1) = "1" And e.Entry.EntryType = System.Diagnostics.EventLogEntryType.Warning Then
                                 myevent = True
                              End If
                              If tdata(1).Substring(2, 1) = "1" And e.Entry.EntryType = System.Diagnostics.EventLogEntryType.Error Then
                                 myevent = True
                              End If
                              If tdata(1).Substring(3, 1) = "1" And e.Entry.EntryType = System.Diagnostics.EventLogEntryType.SuccessAudit Then
                                 myevent = True
                              End If
                              If tdata(1).Substring(4, 1) = "1" And e.Entry.EntryType = System.Diagnostics.EventLogEntryType.FailureAudit Then
                                 myevent = True
                              End If
                           End If
                           ' A non-empty source filter replaces the type result. The entry fires
                           ' exactly when its source matches, even if every type flag is "0".
                           If tdata(2) <> "" Then
                              If e.Entry.Source = tdata(2) Then
                                 myevent = True
                              Else
                                 myevent = False
                              End If
                           End If
                           If myevent Then
                              ' Variable names are taken from orgData, while the filters above
                              ' come from Data.
                              If otdata(3) <> "" Then
                                 SetUserVar(otdata(3), sender.Log)
                                 '"Application" 
                                 '"Security" 
                                 '"System" 
                              End If
                              If otdata(4) <> "" Then
                                 SetUserVar(otdata(4), e.Entry.EntryType.ToString)
                                 'EventLogEntryType enumeration
                              End If
                              If otdata(5) <> "" Then
                                 SetUserVar(otdata(5), e.Entry.Source)
                              End If
                              If otdata(6) <> "" Then
                                 ' A missing user name is stored as an empty string, so the
                                 ' variable does not keep a value from an earlier entry.
                                 If Not e.Entry.UserName Is Nothing Then
                                    SetUserVar(otdata(6), e.Entry.UserName)
                                 Else
                                    SetUserVar(otdata(6), "")
                                 End If
                              End If
                              If otdata(7) <> "" Then
                                 SetUserVar(otdata(7), e.Entry.Message)
                              End If
                              ' Exit For stops checking this workflow's remaining triggers, so one
                              ' entry fires a workflow at most once, though several workflows can
                              ' fire on the same entry.
                              workflow.EventTimer = Now
                              workflow.canRun = True
                              Exit For
                           End If
                        End If
                     End If
                  Next
               End If
            End If
         Next

      Catch ex As Exception
         LogMessage(">>> ERROR in EventLog_EntryWritten: " & ex.Message, LogMessageEnum.eSystemError, True)
      End Try
   End Sub

   ''' <summary>
   ''' Rebuilds myEventLog from scratch; slot 0 is never filled. Each flagged log in each trigger
   ''' gets its own listener, so two triggers that both flag Application open two listeners on that
   ''' log.
   ''' </summary>
   Private Sub Trigger_EVENTLOG_START()

      Dim workflow As quavinor.clsWorkflow
      Try

         ReDim myEventLog(0)
         Dim myEventLogCount As Integer = 1
         For Each workflow In gWorkflows
            If workflow.Enabled = enumEnabled.eEnabled Then
               If Not workflow.Triggers Is Nothing Then
                  For Each t As TriggerType In workflow.Triggers
                     If t.Trigger = "EventLog" And t.Enabled = 1 Then
                        ' Here the trigger data passes through CommandInterpreter before
                        ' splitting, while the entry handler splits t.Data directly.
                        Dim tdata() = Split(CommandInterpreter(t.Data), MASTER_SEP_5, , CompareMethod.Text)
                        If tdata(0) <> "" Then
                           If tdata(0).Substring(0, 1) = "1" Then
                              ' Change 5.7
                              ReDim Preserve myEventLog(myEventLogCount)
                              ' "." opens the log on the local machine.
                              myEventLog(myEventLogCount) = New System.Diagnostics.EventLog("Application", ".")
                              AddHandler myEventLog(myEventLogCount).EntryWritten, AddressOf myEventLog_EntryWritten
                              ' EntryWritten is raised only after EnableRaisingEvents is set to
                              ' True.
                              myEventLog(myEventLogCount).EnableRaisingEvents = True
                              myEventLogCount = myEventLogCount + 1
                              LogMessage(">>> Initialized EventLog listener for [Application]", LogMessageEnum.eSystemNormal, True)
                           End If
                           If tdata(0).Substring(1, 1) = "1" Then
                              ReDim Preserve myEventLog(myEventLogCount)
                              myEventLog(myEventLogCount) = New System.Diagnostics.EventLog("Security", ".")
                              AddHandler myEventLog(myEventLogCount).EntryWritten, AddressOf myEventLog_EntryWritten
                              myEventLog(myEventLogCount).EnableRaisingEvents = True
                              myEventLogCount = myEventLogCount + 1
                              LogMessage(">>> Initialized EventLog listener for [Security]", LogMessageEnum.eSystemNormal, True)
                           End If
                           If tdata(0).Substring(2, 1) = "1" Then
                              ReDim Preserve myEventLog(myEventLogCount)
                              myEventLog(myEventLogCount) = New System.Diagnostics.EventLog("System", ".")
                              AddHandler myEventLog(myEventLogCount).EntryWritten, AddressOf myEventLog_EntryWritten
                              myEventLog(myEventLogCount).EnableRaisingEvents = True
                              myEventLogCount = myEventLogCount + 1
                              LogMessage(">>> Initialized EventLog listener for [System]", LogMessageEnum.eSystemNormal, True)
                           End If
                        End If
                        ' This runs even when the log-flag field is empty. It sets the trigger
                        ' kind that the entry handler checks, and canRun False makes the workflow
                        ' wait for a matching entry.
                        workflow.Trigger = enumTrigger.eEventLog
                        workflow.canRun = False
                     End If
                  Next
               End If
            End If
         Next


      Catch ex As Exception
         LogMessage(">>> ERROR in Trigger_EVENTLOG_START: " & ex.Message, LogMessageEnum.eError, True)
      End Try

   End Sub

   ''' <summary>
   ''' Peeks with a cursor and a one-tick timeout to find out whether a message is waiting, and only
   ''' then calls Receive. This keeps Receive from blocking on an empty queue.
   ''' </summary>
   Private Sub ReadSyslogMessageQueue()

      Try

         If gSyslogEnabled Then
            ' Create a cursor for the peek.
            Using qe As System.Messaging.Cursor = syslogQueue.CreateCursor
            Dim qem As System.Messaging.Message = Nothing
            ' Get the first message in the queue
            qem = PeekWithoutTimeout(syslogQueue, qe, PeekAction.Current)
            ' Cleared before any read, so callers see False when the queue is empty or parsing
            ' fails partway.
            mQueueEntry.hasdata = False
            If qem IsNot Nothing Then
               ' The peeked message is only a presence check, so it is disposed and the first
               ' message is then taken with Receive.
               qem.Dispose()
               ' Get the first message in the queue.
               Using m As System.Messaging.Message = syslogQueue.Receive
               ' define that the body is in XML format
               m.Formatter = New XmlMessageFormatter
               ' Get message from the queue using the body
               Dim sr As String
               ' The body is read as raw text with the system default encoding and parsed by hand;
               ' the formatter is not used to deserialize it.
               Using bodyReader As New StreamReader(m.BodyStream, System.Text.Encoding.Default)
                  sr = bodyReader.ReadToEnd()
               End Using
               Dim stringReader As New StringReader(sr)
               Dim xmlReader As New XmlTextReader(stringReader)
               ' With no resolver, the parser fetches no external resources while reading the
               ' message.
               xmlReader.XmlResolver = Nothing
               xmlReader.WhitespaceHandling = WhitespaceHandling.None
               'Get to Body node
               xmlReader.Read()
               'Get to Message node
               xmlReader.Read()
               ' now start parsing the message to find out what data it contains
               xmlReader.Read()
               ' Read the syslog entry from the XML
               With mQueueEntry
                  ' Elements are read in a fixed order after three Read calls position the reader.
                  ' If the sender's order differs, ReadElementString throws, and the catch below
                  ' leaves mQueueEntry partly filled with hasdata still False. The hasdata
                  ' element's own value is discarded.
                  xmlReader.ReadElementString("hasdata")
                  .source = xmlReader.ReadElementString("source")
                  .hostname = xmlReader.ReadElementString("hostname")
                  .message = xmlReader.ReadElementString("message")
                  .facility = xmlReader.ReadElementString("facility")
                  .facilitycode = xmlReader.ReadElementString("facilitycode")
                  .severity = xmlReader.ReadElementString("severity")
                  .severitycode = xmlReader.ReadElementString("severitycode")
                  .timestamp = xmlReader.ReadElementString("timestamp")
                  .hasdata = True
               End With
               xmlReader.Close()
               End Using
            End If
            End Using
         End If

      Catch ex As Exception
         ' An exception with exactly this message text is dropped without logging.
         If ex.Message <> "Safe handle has been closed" Then
            LogMessage(">>> ERROR in ReadSyslogMessageQueue: " & ex.Message, LogMessageEnum.eSystemError, True)
         End If
      End Try

   End Sub

   ''' <summary>
   ''' TimeSpan(1) is one tick, 100 nanoseconds, so the peek returns almost at once. A
   ''' MessageQueueException such as a timeout on an empty queue becomes Nothing, while other
   ''' exception types reach the caller.
   ''' </summary>
   Private Function PeekWithoutTimeout(ByVal q As System.Messaging.MessageQueue, ByVal cursor As System.Messaging.Cursor, ByVal action As PeekAction) As System.Messaging.Message
      Dim ret As System.Messaging.Message = Nothing
      Try
         ret = q.Peek(New System.TimeSpan(1), cursor, action)
      Catch e As MessageQueueException
      End Try
      Return ret
   End Function

End Module
