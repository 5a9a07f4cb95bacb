' Scans hotfolder directories to fill the active workflow's file queue, and later decides whether
' a queued file is ready to process. ListFiles walks one directory, and its subdirectories when
' asked. It filters files, or subdirectories in directory mode, adds accepted entries as rows to
' gActiveWorkflow.FileQueue, and sends rejected files to the global delete or move lists. For each
' accepted file, CheckUpdateFileTimestamp records its size and last write time in
' FileStableTimeInfo, under a hash of workflow name, hotfolder and full path. FileStatus reads
' that entry back with the same concatenated key, so both key strings must stay identical.
' gHotFolder must hold the scanned root before ListFiles runs, because relative subdirectory paths
' are cut from it.
#Region "Imports"
Imports System.Data.OleDb
Imports System.IO
Imports System.Management
Imports System.Text.RegularExpressions
Imports GemBox.Spreadsheet
Imports nsoftware.SecureBlackbox
Imports triggerActiveDirectory
Imports triggerAwsGlacier
Imports triggerFTP
Imports triggerMailOnServer
Imports triggerQuery
Imports triggerRSSfeed
#End Region

Partial Module modCommonDaemons
#Region "variables"
#End Region

#Region "Functions"
   ''' <summary>
   ''' Evaluates the entries of dir_info against the active workflow's filters. When bDirOption is
   ''' False it tests files. When bDirOption is True it tests only subdirectories and skips files
   ''' entirely. When IncludeSubdir is True it recurses into every subdirectory, whether or not that
   ''' subdirectory itself was accepted. Each call catches its own exceptions, so a failing
   ''' subdirectory is logged with its own path while the parent keeps looping over its siblings.
   ''' </summary>
   Private Sub ListFiles(ByVal dir_info As System.IO.DirectoryInfo, ByVal IncludeSubdir As Boolean, ByVal bDirOption As Boolean)
      ' Shared by the file loop and the directory loop: bResult means "matches the input filter
      ' and passes any timestamp test", bReject means "matches the reject filter".
      Dim bResult As Boolean
      Dim bReject As Boolean

      Try
         Dim MoveFileInfo As New clsFileList
         ' Operate on each file.
         Dim blnCaseSens As RegexOptions
         ' One RegexOptions value is applied to both the input and the reject pattern, so case
         ' sensitivity can't differ between them.
         If gConfiguration.FiltersNotCaseSensitive Then
            blnCaseSens = RegexOptions.IgnoreCase
         Else
            blnCaseSens = RegexOptions.None
         End If
         If Not bDirOption Then
            ' GetFiles first narrows the list by the DOS wildcard; the regex filters below then
            ' refine that already narrowed set.
            For Each thisFileInfo In dir_info.GetFiles(gActiveWorkflow.DOSfilter)
               ' Test to see if the file is hidden. If so, pass
               If gActiveWorkflow.IncludeHiddenFiles Or (Not gActiveWorkflow.IncludeHiddenFiles And Not (thisFileInfo.Attributes And FileAttributes.Hidden) = FileAttributes.Hidden) Then
                  ' Test to see if the Archive bit needs to be evaluated. If not, pass
                  If Not gActiveWorkflow.UseArchiveBit Or (gActiveWorkflow.UseArchiveBit And gActiveWorkflow.ArchiveBitOption = enumArchiveBitOption.ArchiveBitOn And Not (thisFileInfo.Attributes And FileAttributes.Archive) = FileAttributes.Archive) Or (gActiveWorkflow.UseArchiveBit And gActiveWorkflow.ArchiveBitOption = enumArchiveBitOption.ArchiveBitOff And (thisFileInfo.Attributes And FileAttributes.Archive) = FileAttributes.Archive) Then
                     ' Reset per file so a previous file's result can't leak into this one.
                     bResult = False
                     bReject = False
                     ' First, check against inputfilter
                     bResult = System.Text.RegularExpressions.Regex.IsMatch(thisFileInfo.Name, gActiveWorkflow.InputFilter, blnCaseSens)
                     ' An empty reject filter leaves bReject False, so only the input filter
                     ' decides.
                     If Not gActiveWorkflow.RejectFilter = "" Then
                        ' Second, perform same check against rejectfilter
                        bReject = System.Text.RegularExpressions.Regex.IsMatch(thisFileInfo.Name, gActiveWorkflow.RejectFilter, blnCaseSens)
                     End If
                     ' A reject filter of exactly "." matches every non-empty name, so it is
                     ' treated as "reject what the input filter doesn't accept". For example, with
                     ' input "\.pdf$", report.pdf is kept and notes.txt is rejected and goes to
                     ' the RejectedOption handling. If both filters are "." everything is
                     ' rejected.
                     If gActiveWorkflow.RejectFilter = "." Then
                        ' If filters = "." (reject all)
                        If gActiveWorkflow.InputFilter = "." Then
                           ' Both filters *.* so don't process anything
                           bReject = True
                        Else
                           ' Inputfilter = *.xxx, so dont reject what matches input
                           If bResult = True Then
                              bReject = False
                           Else
                              bReject = True
                           End If
                        End If
                     End If
                     ' The timestamp test runs only for files that already passed the name
                     ' filters, and it can only clear bResult, never set it.
                     If bResult = True And bReject = False Then
                        ' If the gActiveWorkflow.Pickuppattern got a hit AND file is not rejected (bReject = False)
                        'to allow specific pickup patterns 
                        Try
                           If gActiveWorkflow.UseTimestamp Then
                              Dim timestamp1 As Date
                              Dim timestamp2 As Date
                              Try
                                 Dim blnIncludesTime As Boolean = False
                                 ' The timestamp setting is expanded by CommandInterpreter first.
                                 ' A colon in the result selects the date-plus-time format,
                                 ' otherwise the date-only format.
                                 Dim strTimestamp As String = CommandInterpreter(gActiveWorkflow.Timestamp)

                                 blnIncludesTime = strTimestamp.Contains(":")
                                 Try
                                    If blnIncludesTime Then
                                       timestamp2 = Date.ParseExact(strTimestamp, "dd-MM-yyyy HH:mm:ss", System.Globalization.DateTimeFormatInfo.InvariantInfo)
                                    Else
                                       timestamp2 = Date.ParseExact(strTimestamp, "dd-MM-yyyy", System.Globalization.DateTimeFormatInfo.InvariantInfo)
                                    End If
                                 Catch ex As Exception
                                    ' On a parse failure bResult is cleared, but execution
                                    ' continues into the comparisons with timestamp2 left at its
                                    ' default value.
                                    LogMessage(">>> ERROR in ListFiles_timestamp1: " & ex.Message, LogMessageEnum.eError, True)
                                    bResult = False
                                 End Try
                                 Select Case gActiveWorkflow.TimestampType
                                    Case enumTimestamp.CreationDate
                                       If blnIncludesTime Then
                                          timestamp1 = thisFileInfo.CreationTime
                                       Else
                                          ' Formatting to day-month-year and parsing back drops
                                          ' the time of day. A file created at 14:20 becomes
                                          ' midnight of that day, so date-only settings compare
                                          ' whole days.
                                          timestamp1 = Date.ParseExact(Format(thisFileInfo.CreationTime, "dd-MM-yyyy"), "dd-MM-yyyy", System.Globalization.DateTimeFormatInfo.InvariantInfo)

                                       End If
                                    Case enumTimestamp.ModificationDate
                                       If blnIncludesTime Then
                                          timestamp1 = thisFileInfo.LastWriteTime
                                       Else
                                          timestamp1 = Date.ParseExact(Format(thisFileInfo.LastWriteTime, "dd-MM-yyyy"), "dd-MM-yyyy", System.Globalization.DateTimeFormatInfo.InvariantInfo)
                                       End If
                                 End Select
                                 Select Case gActiveWorkflow.TimestampOption
                                    Case enumTimestampOption.Exact
                                       ' Ticks below one second are stripped before the equality
                                       ' test, because the configured time has only second
                                       ' precision. A file written at 10:15:30.750 matches a
                                       ' setting of 10:15:30.
                                       If Not timestamp1.AddTicks(-(timestamp1.Ticks Mod TimeSpan.TicksPerSecond)) = timestamp2 Then
                                          bResult = False
                                       End If
                                    Case enumTimestampOption.Before
                                       ' Before and After are strict: a file stamped exactly at
                                       ' the configured moment fails both.
                                       If Not timestamp1 < timestamp2 Then
                                          bResult = False
                                       End If
                                    Case enumTimestampOption.After
                                       If Not timestamp1 > timestamp2 Then
                                          bResult = False
                                       End If
                                 End Select
                              Catch ex As Exception
                                 LogMessage(">>> ERROR in ListFiles_timestamp2: " & ex.Message, LogMessageEnum.eError, True)
                                 LogMessage(">>> timestamp1: " & timestamp1.ToString, LogMessageEnum.eError, True)
                                 LogMessage(">>> timestamp2: " & timestamp2.ToString, LogMessageEnum.eError, True)
                                 bResult = False
                              End Try
                           End If
                        Catch ex As Exception
                           LogMessage(">>> ERROR in ListFiles_timestamp3: " & ex.Message, LogMessageEnum.eError, True)
                           bResult = False
                        End Try
                     End If
                     ' Accepted entries become FileQueue rows. The FTP, S3 and Glacier columns are
                     ' filled with empty strings, apparently so those columns are never null for
                     ' local files.
                     If bResult = True And bReject = False Then
                        Dim FileQueueRow As DataRow
                        FileQueueRow = gActiveWorkflow.FileQueue.NewRow
                        FileQueueRow.Item("fldFilePathName") = thisFileInfo.FullName
                        FileQueueRow.Item("fldFilePath") = thisFileInfo.DirectoryName
                        FileQueueRow.Item("fldFileName") = thisFileInfo.Name
                        FileQueueRow.Item("fldFileSize") = thisFileInfo.Length
                        FileQueueRow.Item("fldTimestamp") = thisFileInfo.LastWriteTime
                        FileQueueRow.Item("fldLastAccessed") = thisFileInfo.LastAccessTime
                        FileQueueRow.Item("fldLastWritten") = thisFileInfo.LastWriteTime
                        FileQueueRow.Item("fldCreationDate") = thisFileInfo.CreationTime
                        ' Strips the leading dot, so ".txt" becomes "txt" and a file without an
                        ' extension gets an empty string.
                        FileQueueRow.Item("fldFileExt") = Regex.Replace(thisFileInfo.Extension, "\.(.*)", "$1")
                        FileQueueRow.Item("fldFileNameNoExt") = Path.GetFileNameWithoutExtension(thisFileInfo.Name)
                        ' The upper-cased name is stored separately so sorting doesn't depend on
                        ' case.
                        FileQueueRow.Item("fldSortName") = thisFileInfo.Name.ToUpper
                        FileQueueRow.Item("fldS3key") = ""
                        FileQueueRow.Item("fldGlacierArchiveID") = ""
                        FileQueueRow.Item("fldGlacierArchiveName") = ""
                        FileQueueRow.Item("fldFtpDirectory") = ""
                        FileQueueRow.Item("fldFtpSubdir") = ""
                        FileQueueRow.Item("fldFtpFilename") = ""
                        FileQueueRow.Item("fldFtpQuickDownload") = ""
                        Try
                           'Remember thisFileInfo.DirectoryName = "\\Server\Share\Maand\week\Dag"
                           'gHotFolder "\\Server\Share"
                           If Not thisFileInfo.DirectoryName = gHotFolder Then
                              ' Relative folder between the hotfolder and the file. With hotfolder
                              ' "\\Server\Share" (14 chars) and "\\Server\Share\A\B\f.txt" (24
                              ' chars), the start is 15 and the length is 24-14-5-2=3, giving
                              ' "A\B". The +1 and -2 drop the separators on both sides.
                              FileQueueRow.Item("fldSubDir") = thisFileInfo.FullName.Substring(gHotFolder.Length + 1, thisFileInfo.FullName.Length - gHotFolder.Length - thisFileInfo.Name.Length - 2)
                           Else
                              ' Files directly in the hotfolder get "." as their subdirectory.
                              FileQueueRow.Item("fldSubDir") = "."
                           End If
                        Catch ex As Exception
                           ' If the path doesn't start with gHotFolder, Substring can throw. The
                           ' error is logged and the row is still added without fldSubDir.
                           LogMessage(">>> ERROR in ListFiles: " & ex.Message, LogMessageEnum.eError, True)
                           LogMessage(">>> ERROR in ListFiles, HotFolder = [" & gHotFolder & "]", LogMessageEnum.eError, True)
                           LogMessage(">>> ERROR in ListFiles, DirectoryName = " & thisFileInfo.DirectoryName & "]", LogMessageEnum.eError, True)
                           LogMessage(">>> ERROR in ListFiles, FullName = [" & thisFileInfo.FullName & "]", LogMessageEnum.eError, True)
                        End Try
                        ' Row is added before the stability record is written, and this order is
                        ' kept for every accepted file.
                        gActiveWorkflow.FileQueue.Rows.Add(FileQueueRow)
                        ' Check if the file is unstable in use and subject to stable time. Put in internal collection
                        CheckUpdateFileTimestamp(gActiveWorkflow.Name & gHotFolder & thisFileInfo.FullName, thisFileInfo.Length, thisFileInfo.LastWriteTime)
                        ' Progress messages appear once at exactly 1000 rows and then at every
                        ' multiple of 10000. The counts include rows already in the queue from
                        ' earlier calls.
                        If gActiveWorkflow.FileQueue.Rows.Count = 1000 Then
                           LogMessage("...scanning hotfolder...", LogMessageEnum.eNormal, gAutoLog)
                        End If

                        If gActiveWorkflow.FileQueue.Rows.Count Mod 10000 = 0 Then
                           LogMessage("..." & gActiveWorkflow.FileQueue.Rows.Count.ToString & " files read...", LogMessageEnum.eNormal, gAutoLog)
                        End If
                        gActiveWorkflow.FileListCount += 1
                     ElseIf bReject = True And gActiveWorkflow.RejectedOption = enumRejectedOption.Remove Then
                        MoveFileInfo = New clsFileList()
                        MoveFileInfo.SourceFile = thisFileInfo.FullName
                        MoveFileInfo.FileSize = thisFileInfo.Length
                        'Add <<delete file action>> for this file (no subdir check)
                        gDeleteFileList.Add(MoveFileInfo)
                        MoveFileInfo = Nothing
                     ElseIf bReject = True And gActiveWorkflow.RejectedOption = enumRejectedOption.Move Then
                        'Add <<move file action>> for this file (no subdir check)
                        Dim targetDir As String = CommandInterpreter(gActiveWorkflow.RejectedDirectory)

                        MoveFileInfo = New clsFileList()
                        MoveFileInfo.FileSize = thisFileInfo.Length
                        MoveFileInfo.SourceFile = thisFileInfo.FullName
                        MoveFileInfo.DestinationDirectory = targetDir
                        ' Destination keeps the original file name under the rejected directory,
                        ' without recreating the source's subdirectory structure.
                        MoveFileInfo.DestinationFilename = targetDir & "\" & thisFileInfo.Name
                        gMoveFileList.Add(MoveFileInfo)
                        MoveFileInfo = Nothing
                     ElseIf bReject = True And gActiveWorkflow.RejectedOption = enumRejectedOption.Skip Then
                        ' Skip leaves the file in place and only logs it. Rejected files reach
                        ' none of the three branches when RejectedOption has any other value.
                        LogMessage("Rejected: [" & thisFileInfo.FullName & "]", LogMessageEnum.eNormal, gAutoLog)
                     End If
                  End If
               End If
            Next thisFileInfo
         End If
         ' Subdirectories are listed both for directory mode, to evaluate them as entries, and for
         ' recursion.
         If IncludeSubdir Or bDirOption Then
            For Each thisSubDirInfo In dir_info.GetDirectories
               ' Without bDirOption a subdirectory is never queued itself; it is only descended
               ' into below.
               If bDirOption Then
                  ' Test to see if the directory is hidden. If so, pass
                  If gActiveWorkflow.IncludeHiddenFiles Or (Not gActiveWorkflow.IncludeHiddenFiles And Not (thisSubDirInfo.Attributes And FileAttributes.Hidden) = FileAttributes.Hidden) Then
                     ' Test to see if Archive bit needs to be evaluated. If not, pass
                     If Not gActiveWorkflow.UseArchiveBit Or (gActiveWorkflow.UseArchiveBit And gActiveWorkflow.ArchiveBitOption = enumArchiveBitOption.ArchiveBitOn And Not (thisSubDirInfo.Attributes And FileAttributes.Archive) = FileAttributes.Archive) Or (gActiveWorkflow.UseArchiveBit And gActiveWorkflow.ArchiveBitOption = enumArchiveBitOption.ArchiveBitOff And (thisSubDirInfo.Attributes And FileAttributes.Archive) = FileAttributes.Archive) Then
                        bResult = False
                        bReject = False
                        ' First, check against inputfilter
                        bResult = System.Text.RegularExpressions.Regex.IsMatch(thisSubDirInfo.Name, gActiveWorkflow.InputFilter, blnCaseSens)
                        If gActiveWorkflow.RejectFilter <> "" Then
                           ' Second, perform same check against rejectfilter
                           bReject = System.Text.RegularExpressions.Regex.IsMatch(thisSubDirInfo.Name, gActiveWorkflow.RejectFilter, blnCaseSens)
                        End If
                        ' Same "." reject-all rule as in the file loop.
                        If gActiveWorkflow.RejectFilter = "." Then
                           ' If filters = "." (reject all)
                           If gActiveWorkflow.InputFilter = "." Then
                              ' Both filters *.* so don't process anything
                              bReject = True
                           Else
                              ' Inputfilter = *.xxx, so dont reject what matches input
                              If bResult = True Then
                                 bReject = False
                              Else
                                 bReject = True
                              End If
                           End If
                        End If

                        ' Directory entries skip the timestamp test and the stability record; only
                        ' the name filters decide.
                        If bResult = True And bReject = False Then
                           ' If gActiveWorkflow.Pickuppattern got any hit and file is not rejected (bReject = False)

                           Dim FileQueueRow As DataRow
                           FileQueueRow = gActiveWorkflow.FileQueue.NewRow
                           ' fldFilePath holds the directory's own full path rather than its
                           ' parent's.
                           FileQueueRow.Item("fldFilePathName") = thisSubDirInfo.FullName
                           FileQueueRow.Item("fldFilePath") = thisSubDirInfo.FullName
                           FileQueueRow.Item("fldFileName") = thisSubDirInfo.Name
                           ' Size 0 and empty extension fields mark the row as a directory.
                           FileQueueRow.Item("fldFileSize") = 0
                           FileQueueRow.Item("fldTimestamp") = thisSubDirInfo.LastWriteTime
                           FileQueueRow.Item("fldLastAccessed") = thisSubDirInfo.LastAccessTime
                           FileQueueRow.Item("fldLastWritten") = thisSubDirInfo.LastWriteTime
                           FileQueueRow.Item("fldCreationDate") = thisSubDirInfo.CreationTime
                           FileQueueRow.Item("fldFileExt") = ""
                           FileQueueRow.Item("fldFileNameNoExt") = ""
                           FileQueueRow.Item("fldSortName") = thisSubDirInfo.Name
                           FileQueueRow.Item("fldS3key") = ""
                           FileQueueRow.Item("fldGlacierArchiveID") = ""
                           FileQueueRow.Item("fldGlacierArchiveName") = ""
                           FileQueueRow.Item("fldFtpDirectory") = ""
                           FileQueueRow.Item("fldFtpSubdir") = ""
                           FileQueueRow.Item("fldFtpFilename") = ""
                           FileQueueRow.Item("fldFtpQuickDownload") = ""
                           Try
                              'Remember thisFileInfo.DirectoryName = "\\Server\Share\Maand\week\Dag"
                              'gHotFolder "\\Server\Share"
                              If Not thisSubDirInfo.FullName = gHotFolder Then
                                 ' Relative path of the directory itself: only the leading
                                 ' separator is skipped. With hotfolder "\\Server\Share" and
                                 ' "\\Server\Share\A\B", the result is "A\B".
                                 FileQueueRow.Item("fldSubDir") = thisSubDirInfo.FullName.Substring(gHotFolder.Length + 1, thisSubDirInfo.FullName.Length - gHotFolder.Length - 1)
                              Else
                                 FileQueueRow.Item("fldSubDir") = "."
                              End If
                           Catch ex As Exception
                              LogMessage(">>> ERROR in ListFiles: " & ex.Message, LogMessageEnum.eError, True)
                              LogMessage(">>> ERROR in ListFiles, HotFolder = [" & gHotFolder & "]", LogMessageEnum.eError, True)
                              LogMessage(">>> ERROR in ListFiles, SubdirFullname = [" & thisSubDirInfo.FullName & "]", LogMessageEnum.eError, True)
                           End Try

                           gActiveWorkflow.FileQueue.Rows.Add(FileQueueRow)
                           If gActiveWorkflow.FileQueue.Rows.Count = 1000 Then
                              LogMessage("...scanning hotfolder...", LogMessageEnum.eNormal, gAutoLog)
                           End If

                           If gActiveWorkflow.FileQueue.Rows.Count Mod 10000 = 0 Then
                              LogMessage("..." & gActiveWorkflow.FileQueue.Rows.Count.ToString & " files read...", LogMessageEnum.eNormal, gAutoLog)
                           End If
                           gActiveWorkflow.FileListCount += 1
                        ElseIf bReject = True And gActiveWorkflow.RejectedOption = enumRejectedOption.Skip Then
                           LogMessage("Rejected: [" & thisSubDirInfo.FullName & "]", LogMessageEnum.eNormal, gAutoLog)
                        End If
                     End If
                  End If
               End If

               If IncludeSubdir Then
                  ' Depth-first recursion: each subdirectory is fully processed before the next
                  ' sibling. In directory mode, nested subdirectories are then evaluated too.
                  ListFiles(thisSubDirInfo, IncludeSubdir, bDirOption)
               End If
            Next thisSubDirInfo
         End If
      Catch ex As Exception
         ' Multi-line exception messages are split so each non-empty line is logged with the
         ' directory path.
         Dim errorLines() As String = Split(ex.Message, vbCrLf, -1, CompareMethod.Text)
         For Each errorline In errorLines
            If Not errorline = "" Then
               LogMessage(">>> ERROR in ListFiles [" & dir_info.FullName & "]: " & errorline, LogMessageEnum.eError, True)
            End If
         Next
      End Try
   End Sub
#Disable Warning
   ''' <summary>
   ''' Upserts the stability record for the key hashed from strHashData, storing the latest write
   ''' time as fileFound and the size. Any exception on the update path, such as the lookup failing
   ''' for a new key, falls through to adding a fresh clsFileTimestamp under that hash.
   ''' </summary>
   Private Sub CheckUpdateFileTimestamp(ByVal strHashData As String, ByVal intFileSize As Long, ByVal LastWriteTime As Date)
      ' Check if the file is unstable in use and subject to stable time. Put in internal collection
      Try
         gActiveWorkflow.FileStableTimeInfo.Item(GenerateHashFromString(strHashData)).fileFound = LastWriteTime
         gActiveWorkflow.FileStableTimeInfo.Item(GenerateHashFromString(strHashData)).fileSize = intFileSize
      Catch ex As Exception
         gActiveWorkflow.FileStableTimeInfo.Add(New clsFileTimestamp(LastWriteTime, intFileSize, gHotFolder), GenerateHashFromString(strHashData))
      End Try
   End Sub
#Enable Warning
   ''' <summary>
   ''' Returns True when the file may be processed now. The path goes through the pairing gate
   ''' first, then a per-trigger check. Hotfolder files must be writable or allowed read-only,
   ''' openable exclusively, the same size as recorded, and older than the stable time. On any False
   ''' result the Finally block resets pairing for paired workflows.
   ''' </summary>
   Private Function FileStatus(ByVal FileName As String, ByVal FileSize As Long, ByVal dirTrigger As Boolean, Optional intProcessLocked As Boolean = False) As Boolean
      ' Determine if the file is status: Unstable, number of changes > 3? Just found? Still changing?
      ' If applies to both, perhaps we'll expand with more options?
      Dim bResult As Boolean = False
      Try
         ' Pairing key is the upper-cased file name with apostrophes replaced by underscores. It
         ' is stored on the workflow before P_CanWorkflowRun is consulted.
         If gConfiguration.Pairing Then
            'only pair if Workflow is Paired
            If gActiveWorkflow.isPaired Then
               ' reset Pairing to False, only return True if pairing criterium is met
               gActiveWorkflow.PairingHashString = FileName.ToUpper.Replace("'", "_")
               gActiveWorkflow.PairingHash = GenerateHashFromString(gActiveWorkflow.PairingHashString)
               If Not P_CanWorkflowRun(2) Then
                  bResult = False
                  ' Exit Try still runs Finally, so a refused pairing also triggers
                  ' P_ResetWorkflow.
                  Exit Try
               End If
            End If
         End If
         Select Case gActiveWorkflow.Trigger
            Case enumTrigger.eHotfolder
               ' Directory entries bypass all lock and stability checks.
               If dirTrigger Then
                  bResult = True
                  Exit Try
               End If
               ' Test if file is not being used by another process
               If (File.GetAttributes(FileName) And FileAttributes.ReadOnly) = FileAttributes.ReadOnly Then
                  If gConfiguration.ProcesReadOnly Then
                     bResult = True
                  Else
                     LogMessage(">>> WARNING: File [" + FileName + "] is ReadOnly and <Process ReadOnly> setting is disabled!", LogMessageEnum.eWarning, gAutoLog)
                     bResult = False
                  End If
                  Exit Try
               End If

               Try
                  ' Opening with FileShare.None fails while any other process has the file open.
                  ' The stream is closed immediately, because only the ability to open matters.
                  Using resultStream As New FileStream(FileName, FileMode.Open, FileAccess.Read, FileShare.None)
                  End Using
               Catch ex As Exception
                  ' When intProcessLocked is set, a locked file still counts as ready. The Return
                  ' runs Finally as well, so only False results reset pairing.
                  If intProcessLocked Then
                     bResult = True
                     Return bResult
                  Else
                     If gConfiguration.ShowUnstableMessages Then
                        LogMessage("File [" + FileName + "] is not stable (WriteLock)", LogMessageEnum.eNormal, gAutoLog)
                     End If
                     bResult = False
                     Return bResult
                  End If
               End Try
               ' Statuscheck of file is required. First check if filechange has been done. If so (first change), append collection
               Try
                  ' When doUpdate is set, the record is refreshed from the file on disk once, and
                  ' then the flag is cleared. If no record exists, the lookup fails, the empty
                  ' catch swallows it and the step is skipped.
                  If gActiveWorkflow.FileStableTimeInfo.Item(GenerateHashFromString(gActiveWorkflow.Name + gHotFolder + FileName)).doUpdate Then
                     Dim oFileInfo As FileInfo = New FileInfo(FileName)
                     CheckUpdateFileTimestamp(gActiveWorkflow.Name + gHotFolder + FileName, oFileInfo.Length, oFileInfo.LastWriteTime)
                     gActiveWorkflow.FileStableTimeInfo.Item(GenerateHashFromString(gActiveWorkflow.Name + gHotFolder + FileName)).doUpdate = False
                  End If
               Catch ex As Exception

               End Try
               ' Subsequent checks on instability of files
               Try
                  ' Compares the recorded size with the size passed in by the caller. A mismatch
                  ' means the file grew or shrank since it was recorded.
                  If gActiveWorkflow.FileStableTimeInfo.Item(GenerateHashFromString(gActiveWorkflow.Name + gHotFolder + FileName)).FileSize <> FileSize Then
                     If gConfiguration.ShowUnstableMessages Then
                        LogMessage("File [" + FileName + "] is not stable (FileSizeChanged)", LogMessageEnum.eNormal, gAutoLog)
                     End If
                     bResult = False
                     Return bResult
                  End If
               Catch ex As Exception

               End Try
               Try
                  ' A StableTimer of -1 turns off the age check.
                  If Not gActiveWorkflow.StableTimer = -1 Then
                     ' Seconds since the recorded write time. With StableTimer 30 and a last write
                     ' 12 seconds ago, 12 < 30 gives False and the log says "12 seconds ago".
                     Dim StableTimer As Integer = DateDiff(DateInterval.Second, gActiveWorkflow.FileStableTimeInfo.Item(GenerateHashFromString(gActiveWorkflow.Name + gHotFolder + FileName)).fileFound, Date.Now)
                     If StableTimer < gActiveWorkflow.StableTimer Then
                        ' A zero or negative age, such as a write time in the future, still
                        ' returns False but logs nothing.
                        If Not StableTimer <= 0 Then
                           If gConfiguration.ShowUnstableMessages Then
                              LogMessage("File [" + FileName + "] is not stable (FileTooNew, last change was " & StableTimer.ToString & " seconds ago)", LogMessageEnum.eNormal, gAutoLog)
                           End If
                        End If
                        bResult = False
                        Return bResult
                     End If
                  End If
               Catch ex As Exception

               End Try

               'End Unstable file processing

               bResult = True
            Case enumTrigger.eFTP
               ' FTP files are checked remotely by RunFTPquickDownload in CHECKFILE mode, using
               ' FTPdata.
               bResult = RunFTPquickDownload(FTPdata, "CHECKFILE", FileName)
            Case Else
               ' All other triggers treat every file as ready.
               bResult = True
         End Select
      Catch ex As Exception
         ' Any unexpected error, such as GetAttributes on a vanished file, makes the file not
         ' ready rather than failing the caller.
         bResult = False
      Finally
         ' Runs on every exit path, including the early Returns, so a paired workflow is reset
         ' whenever the file isn't ready.
         If bResult = False Then
            If gConfiguration.Pairing AndAlso gActiveWorkflow.isPaired Then
               P_ResetWorkflow("")
            End If
         End If
      End Try

      Return bResult
   End Function

   ''' <summary>
   ''' Blocks the calling thread for intInterval milliseconds.
   ''' </summary>
   Friend Sub Sleep(ByVal intInterval As Integer)
      Threading.Thread.Sleep(intInterval)
   End Sub

#End Region
End Module
