' Runs another workflow, found by name, as a nested "fork" of the active workflow and then hands
' control back to the caller. It stores the caller's Index in the fork's ParentScanner and makes
' the fork gActiveWorkflow. It then takes one of two paths. With CommandsOnly = "0" it fires the
' fork's own trigger and works through its file queue, folder by folder. Otherwise it copies the
' caller's current file-queue row into the fork and runs its commands once. After each RunCommands
' call, gRunning = False ends the fork early; each return path after the switch restores
' gActiveWorkflow from ParentScanner and sets ParentScanner to "-2", and the error handler does
' the same when the fork is still active.
Imports System.Data.SqlClient
Imports System.IO
Imports bizscan
Imports nsoftware.IPWorks
Imports PluginCore

Partial Module modCommonDaemons
    ''' <summary>
    ''' strWorkflow is matched against workflow names, and CommandsOnly picks the path: "0" runs the
    ''' fork's trigger, any other string copies the caller's current row instead. Module state such
    ''' as gActiveWorkflow, gOnError, FTPdata and the processed counters is changed along the way,
    ''' and exceptions are caught and logged rather than raised.
    ''' </summary>
    Private Sub DoForkWorkflow(strWorkflow As String, CommandsOnly As String)
        'Usage: The workflow to fork workflow into must be Enabled or Standby
        '       Fork and destination workflows cannot be multifile

        Dim strForkWorkflowIndex As String = "-1"

        Try
            strForkWorkflowIndex = "-1"

            Dim ff As Integer

            'Find workflow by name and get its index
            For ff = 1 To gWorkflows.Count
                ' The first workflow whose Name matches wins. Exit For leaves ff at that position,
                ' and the AutoTouch check further down reads gWorkflows(ff) again.
                If gWorkflows(ff).Name = strWorkflow Then
                    strForkWorkflowIndex = gWorkflows(ff).Index
                    Exit For
                End If
            Next

            'Check for existance
            If strForkWorkflowIndex = "-1" Then
                ' If no name matched, the index is still "-1" and the method returns before any
                ' shared state has changed.
                LogMessage(">>> WARNING in ForkWorkflow: Forking to nonexistent Workflow [" & strWorkflow & "], aborting!", LogMessageEnum.eWarning, True)
                Exit Sub
            End If

            LogMessage("Forking to Workflow [" & strWorkflow & "]", LogMessageEnum.eNormal, gAutoLog)

            'Do not fork to workflow that is not Enabled or Standby
            If gWorkflows(strForkWorkflowIndex).Enabled <> enumEnabled.eEnabled And gWorkflows(strForkWorkflowIndex).Enabled <> enumEnabled.eStandby Then
                ' Only eEnabled and eStandby pass. Returning here happens before ParentScanner or
                ' gActiveWorkflow change, so the caller simply stays active.
                LogMessage(">>> WARNING in ForkWorkflow: Workflow is not [Enabled] or [Standby]!", LogMessageEnum.eWarning, True)
                Exit Sub
            End If

            'Fork workflows inherits the parent workflow index as the parent scanner
            gWorkflows(strForkWorkflowIndex).ParentScanner = gActiveWorkflow.Index
            gActiveWorkflow = gWorkflows(strForkWorkflowIndex)

            'Fork workflows should not be multifile
            gActiveWorkflow.FileListCount = 0

            ' "0" means the fork fires its own trigger. Any other value skips triggering and takes
            ' the caller's current file instead.
            If CommandsOnly = "0" Then
                Dim bReturn As Boolean = False
                Dim bExtraTriggersReturn As Boolean = False
                Dim bMultipleHotfolders As Boolean = False
                ' a starts with two empty elements, so UBound(a) is 1 even without a split. In the
                ' single-folder case the folder loop still stops after one pass through the Exit
                ' For in its Else branch.
                Dim a(1) As String
                Dim intDirCounter As Integer

                'Do trigger sequence - we cannot reuse Trigger code, it is too complex and full of file handling
                Select Case gActiveWorkflow.Trigger
                    Case enumTrigger.eScheduled
                        ' A scheduled fork always counts as fired.
                        bReturn = True
                    Case enumTrigger.eHotfolder
                        ' Recordset and Query hotfolders first rebuild ScanDirectoryOrg from their
                        ' data source, while other hotfolder types keep the configured value.
                        Select Case gActiveWorkflow.HotFolderType
                            Case "Recordset"
                                gActiveWorkflow.ScanDirectoryOrg = Trigger_FILE_RECORDSET(gActiveWorkflow.RecordsetHandle, gActiveWorkflow.RecordsetHotfolderColumn)
                            Case "Query"
                                gActiveWorkflow.ScanDirectoryOrg = Trigger_FILE_QUERY(gActiveWorkflow.QueryHandle, gActiveWorkflow.QueryHotfolderQuery, gActiveWorkflow.QueryHotfolderColumn)
                            Case Else
                                'Nothing to do, defaulting to code below
                        End Select
                        'Hotfolder check: Does the test hotfolder contain the delimiter? Split it if so.
                        If gActiveWorkflow.ScanDirectoryOrg.Contains(";") Then
                            ' Example: "C:\in;D:\in" splits into {"C:\in","D:\in"}. Only the first
                            ' folder is triggered now; the folder loop moves on to the second
                            ' later.
                            a = gActiveWorkflow.ScanDirectoryOrg.Split(CChar(";"))
                            gActiveWorkflow.ScanDirectory = a(0)
                            bMultipleHotfolders = True
                        Else
                            gActiveWorkflow.ScanDirectory = gActiveWorkflow.ScanDirectoryOrg
                        End If
                        ' ScanDirectory is set just before this call, and the folder loop changes
                        ' it again before each later call.
                        bReturn = Trigger_FILE(False)
                    Case enumTrigger.eS3
                        bReturn = Trigger_S3(False)
                End Select

                ' The extra-trigger check runs when the primary trigger did not fire, or when a
                ' scheduled fork (which always fires) has extra triggers. Its result replaces
                ' bReturn, so for example a hotfolder with no files can still run if an extra
                ' trigger fires.
                If bReturn = False Or (bReturn = True And HasExtraTriggers() = True And gActiveWorkflow.Trigger = enumTrigger.eScheduled) Then
                    bExtraTriggersReturn = CheckExtraTriggers(False)
                    bReturn = bExtraTriggersReturn
                    ' For FTP the flag is forced False, so a fired FTP trigger goes through the
                    ' per-file loop instead of the single RunCommands branch.
                    If gActiveWorkflow.Trigger = enumTrigger.eFTP Then
                        bExtraTriggersReturn = False
                    End If
                End If

                If bReturn = True Then
                    ' A Glacier archive trigger is only attempted after CheckExtraTriggers has
                    ' returned True, and its own result then decides bReturn.
                    If gActiveWorkflow.Trigger = enumTrigger.eAmazonGlacierArchive Then
                        bReturn = Trigger_AMAZON_GLACIER(False)
                        bExtraTriggersReturn = False
                    End If
                End If

                ' There is one pass per hotfolder in a. On each pass, bReturn (the trigger result
                ' for that folder) decides whether tracking and commands run.
                For intDirCounter = 0 To UBound(a)
                    'Check if database tracking is on. Also, check that the current directory has valid files
                    If bReturn = True Then
                        If TrackingEnabled() Then
                            Select Case gActiveWorkflow.Trigger
                                Case enumTrigger.eHotfolder, enumTrigger.eS3, enumTrigger.eFTP, enumTrigger.eAmazonGlacierInventory, enumTrigger.eAmazonGlacierArchive
                                    ' File-based triggers report RealFileListCount to tracking,
                                    ' while all other triggers pass -1 for both counts.
                                    TrackingUpdateFlow(1, gActiveWorkflow.RealFileListCount, 0, "START")
                                Case Else
                                    TrackingUpdateFlow(1, -1, -1, "START")
                            End Select
                        End If
                    End If

                    If bReturn = True Then
                        'Execute multifile workflow
                        Select Case gActiveWorkflow.Trigger

                            Case enumTrigger.eScheduled
                                ' The trace line is written only when the schedule itself fired
                                ' the fork, not when an extra trigger did.
                                If bExtraTriggersReturn = False Then
                                    If gConfiguration.VerboseLogging Then LogMessage("[Trigger.Internal.Scheduled]", LogMessageEnum.eNormal, gAutoLog)
                                End If
                                ' gOnError and CommandIndex are reset before every RunCommands
                                ' call in this method. This makes the fork's commands start at the
                                ' first one with no error flag carried over from the caller.
                                gOnError = False
                                gActiveWorkflow.CommandIndex = 0
                                RunCommands()

                                'If we get here and gRunning = False, use didn't manually set the workflow to e.g. [Disabled]
                                'We can safely assume an Exit Workflow command was executed and re-activate the parent scanner
                                'Otherwise, user-code would not know there was a Fork workflow command in this fork workflow
                                If gRunning = False Then
                                    ' Restores the caller through the fork's stored ParentScanner.
                                    ' Exit Sub then skips the restore at the end of the method,
                                    ' which would otherwise run a second time with ParentScanner
                                    ' already at "-2".
                                    gActiveWorkflow = gWorkflows(gWorkflows(strForkWorkflowIndex).ParentScanner)

                                    'Reset the parent scanner index, making fork workflow reusable in the same iteration
                                    gWorkflows(strForkWorkflowIndex).ParentScanner = "-2"
                                    Exit Sub
                                End If

                            ' FTP is handled here even though the first Select did not trigger it;
                            ' it reaches this point through CheckExtraTriggers.
                            Case enumTrigger.eHotfolder, enumTrigger.eS3, enumTrigger.eAmazonGlacierInventory, enumTrigger.eFTP
                                'Do multifile workflow
                                If bExtraTriggersReturn = False Then
                                    ' With SingleFileHandling only the first queued item is
                                    ' processed, so a count of 5 becomes 1.
                                    If gActiveWorkflow.SingleFileHandling = True And gActiveWorkflow.FileListCount > 1 Then
                                        gActiveWorkflow.FileListCount = 1
                                    End If

                                    ' Records whether the FTP connection was opened. It is opened
                                    ' at most once per loop and closed only if it was actually
                                    ' opened.
                                    Dim bFTPconnectionEstablished As Boolean = False

                                    For intFileCounter As Integer = 0 To gActiveWorkflow.FileListCount - 1
                                        ' A hotfolder row is processed only if its file still
                                        ' exists. Directory-trigger, S3, Glacier inventory and FTP
                                        ' rows go ahead without that check, and skipped rows are
                                        ' not counted.
                                        If (((gActiveWorkflow.Trigger = enumTrigger.eHotfolder) And FileExists(gActiveWorkflow.FileQueue.DefaultView(intFileCounter)("fldFilePathName").ToString) = True) Or gActiveWorkflow.DirectoryTrigger = True Or gActiveWorkflow.Trigger = enumTrigger.eS3 Or gActiveWorkflow.Trigger = enumTrigger.eAmazonGlacierInventory Or gActiveWorkflow.Trigger = enumTrigger.eFTP) Then
                                            ' CurrentFile tells the commands which queue row is
                                            ' being handled.
                                            gActiveWorkflow.CurrentFile = intFileCounter

                                            If gActiveWorkflow.Trigger = enumTrigger.eFTP And bFTPconnectionEstablished = False Then
                                                ' The connection is opened on the first processed
                                                ' row. FTPdata(1) gets that row's
                                                ' fldFtpQuickDownload, and FTPdata(5) gets "1" or
                                                ' "0" depending on whether PluginSecureFTP is
                                                ' registered. Later rows reuse the same connection.
                                                FTPdata(1) = gActiveWorkflow.FileQueue.DefaultView(gActiveWorkflow.CurrentFile)("fldFtpQuickDownload").ToString
                                                If gPlugins.Item("PluginSecureFTP").Registered Then
                                                    FTPdata(5) = ("1")
                                                Else
                                                    FTPdata(5) = ("0")
                                                End If

                                                If RunFTPquickDownload(FTPdata, "CONNECT", "") = False Then
                                                    ' A failed connect ends the file loop. The flag
                                                    ' stays False, so no disconnect is sent afterwards.
                                                    Exit For
                                                Else
                                                    bFTPconnectionEstablished = True
                                                End If
                                            End If


                                            If gActiveWorkflow.DirectoryTrigger = False Then
                                                Select Case gActiveWorkflow.Trigger
                                                    Case enumTrigger.eAmazonGlacierInventory
                                                        ' Glacier inventory rows are logged by fldFileName,
                                                        ' and everything else by full path.
                                                        LogMessage("Found archive: [" & gActiveWorkflow.FileQueue.DefaultView(intFileCounter)("fldFileName").ToString & "] (" & gActiveWorkflow.FileQueue.DefaultView(intFileCounter)("fldFileSize").ToString & " Bytes)", LogMessageEnum.eNormal, gAutoLog)
                                                    Case Else
                                                        LogMessage("Found file: [" & gActiveWorkflow.FileQueue.DefaultView(intFileCounter)("fldFilePathName").ToString & "] (" & gActiveWorkflow.FileQueue.DefaultView(intFileCounter)("fldFileSize").ToString & " Bytes)", LogMessageEnum.eNormal, gAutoLog)
                                                End Select
                                            Else
                                                LogMessage("Found directory: [" & gActiveWorkflow.FileQueue.DefaultView(intFileCounter)("fldFilePathName").ToString & "]", LogMessageEnum.eNormal, gAutoLog)
                                            End If

                                            ' FileStatus gates the real work. Rows that fail it
                                            ' are logged as found but are neither run nor counted.
                                            If FileStatus(gActiveWorkflow.FileQueue.DefaultView(intFileCounter)("fldFilePathName").ToString, CLng(gActiveWorkflow.FileQueue.DefaultView(intFileCounter)("fldFileSize")), gActiveWorkflow.DirectoryTrigger, gActiveWorkflow.ProcessLockedFiles) Then

                                                If gActiveWorkflow.DirectoryTrigger = False Then
                                                    Select Case gActiveWorkflow.Trigger
                                                        Case enumTrigger.eAmazonGlacierInventory
                                                            LogMessage("Processing archive: [" & gActiveWorkflow.FileQueue.DefaultView(intFileCounter)("fldFileName").ToString & "] (" & gActiveWorkflow.FileQueue.DefaultView(intFileCounter)("fldFileSize").ToString & " Bytes)", LogMessageEnum.eNormal, gAutoLog)
                                                        Case Else
                                                            LogMessage("Processing file: [" & gActiveWorkflow.FileQueue.DefaultView(intFileCounter)("fldFilePathName").ToString & "] (" & gActiveWorkflow.FileQueue.DefaultView(intFileCounter)("fldFileSize").ToString & " Bytes)", LogMessageEnum.eNormal, gAutoLog)
                                                    End Select
                                                Else
                                                    LogMessage("Processing directory: [" & gActiveWorkflow.FileQueue.DefaultView(intFileCounter)("fldFilePathName").ToString & "]", LogMessageEnum.eNormal, gAutoLog)
                                                End If


                                                'Modify the archive bit
                                                If gActiveWorkflow.Trigger = enumTrigger.eHotfolder And gActiveWorkflow.UseArchiveBit = True Then
                                                    ' ArchiveBitOption 0 sets the Archive attribute and
                                                    ' any other value clears it, on a file or a
                                                    ' directory depending on DirectoryTrigger. Errors
                                                    ' are swallowed so a failed attribute change never
                                                    ' stops processing.
                                                    Try
                                                        If gActiveWorkflow.ArchiveBitOption = 0 Then
                                                            If gActiveWorkflow.DirectoryTrigger = False Then
                                                                Dim fi As New IO.FileInfo(gActiveWorkflow.FileQueue.DefaultView(intFileCounter)("fldFilePathName").ToString)
                                                                If FileExists(gActiveWorkflow.FileQueue.DefaultView(intFileCounter)("fldFilePathName").ToString) Then
                                                                    fi.Attributes = fi.Attributes Or IO.FileAttributes.Archive
                                                                End If
                                                            Else
                                                                Dim fi As New IO.DirectoryInfo(gActiveWorkflow.FileQueue.DefaultView(intFileCounter)("fldFilePathName").ToString)
                                                                If DirectoryExists(gActiveWorkflow.FileQueue.DefaultView(intFileCounter)("fldFilePathName").ToString) Then
                                                                    fi.Attributes = fi.Attributes Or IO.FileAttributes.Archive
                                                                End If
                                                            End If
                                                        Else
                                                            If gActiveWorkflow.DirectoryTrigger = False Then
                                                                Dim fi As New IO.FileInfo(gActiveWorkflow.FileQueue.DefaultView(intFileCounter)("fldFilePathName").ToString)
                                                                If FileExists(gActiveWorkflow.FileQueue.DefaultView(intFileCounter)("fldFilePathName").ToString) Then
                                                                    fi.Attributes = fi.Attributes And Not IO.FileAttributes.Archive
                                                                End If
                                                            Else
                                                                Dim fi As New IO.DirectoryInfo(gActiveWorkflow.FileQueue.DefaultView(intFileCounter)("fldFilePathName").ToString)
                                                                If DirectoryExists(gActiveWorkflow.FileQueue.DefaultView(intFileCounter)("fldFilePathName").ToString) Then
                                                                    fi.Attributes = fi.Attributes And Not IO.FileAttributes.Archive
                                                                End If
                                                            End If
                                                        End If

                                                    Catch ex As Exception
                                                    End Try
                                                End If

                                                gOnError = False
                                                gActiveWorkflow.CommandIndex = 0
                                                ' Runs the fork's commands against the row at
                                                ' CurrentFile.
                                                RunCommands()

                                                ' ff still holds the position found by the name
                                                ' search, so AutoTouch is read from that entry by
                                                ' position. Touching sets LastWriteTime to the
                                                ' current time, and any failure is ignored.
                                                If gActiveWorkflow.Trigger = enumTrigger.eHotfolder And gWorkflows(ff).AutoTouch Then
                                                    Try
                                                        Dim fi As New IO.FileInfo(gActiveWorkflow.FileQueue.DefaultView(intFileCounter)("fldFilePathName").ToString)
                                                        fi.LastWriteTime = Date.Now
                                                        If gConfiguration.VerboseLogging Then LogMessage("[Touched.File." & fi.FullName & "]", LogMessageEnum.eNormal, gAutoLog)
                                                    Catch ex As Exception
                                                    End Try
                                                End If

                                                'Modify the archive bit
                                                If gOnError = True And gActiveWorkflow.Trigger = enumTrigger.eHotfolder And gActiveWorkflow.UseArchiveBit = True Then
                                                    ' Repeats the pre-run archive change only when the
                                                    ' commands ended with gOnError set. The attribute
                                                    ' then ends up as chosen before the run, even if the
                                                    ' failing commands changed it.
                                                    Try
                                                        If gActiveWorkflow.ArchiveBitOption = 0 Then
                                                            If gActiveWorkflow.DirectoryTrigger = False Then
                                                                Dim fi As New IO.FileInfo(gActiveWorkflow.FileQueue.DefaultView(intFileCounter)("fldFilePathName").ToString)
                                                                If FileExists(gActiveWorkflow.FileQueue.DefaultView(intFileCounter)("fldFilePathName").ToString) Then
                                                                    fi.Attributes = fi.Attributes Or IO.FileAttributes.Archive
                                                                End If
                                                            Else
                                                                Dim fi As New IO.DirectoryInfo(gActiveWorkflow.FileQueue.DefaultView(intFileCounter)("fldFilePathName").ToString)
                                                                If DirectoryExists(gActiveWorkflow.FileQueue.DefaultView(intFileCounter)("fldFilePathName").ToString) Then
                                                                    fi.Attributes = fi.Attributes Or IO.FileAttributes.Archive
                                                                End If
                                                            End If
                                                        Else
                                                            If gActiveWorkflow.DirectoryTrigger = False Then
                                                                Dim fi As New IO.FileInfo(gActiveWorkflow.FileQueue.DefaultView(intFileCounter)("fldFilePathName").ToString)
                                                                If FileExists(gActiveWorkflow.FileQueue.DefaultView(intFileCounter)("fldFilePathName").ToString) Then
                                                                    fi.Attributes = fi.Attributes And Not IO.FileAttributes.Archive
                                                                End If
                                                            Else
                                                                Dim fi As New IO.DirectoryInfo(gActiveWorkflow.FileQueue.DefaultView(intFileCounter)("fldFilePathName").ToString)
                                                                If DirectoryExists(gActiveWorkflow.FileQueue.DefaultView(intFileCounter)("fldFilePathName").ToString) Then
                                                                    fi.Attributes = fi.Attributes And Not IO.FileAttributes.Archive
                                                                End If
                                                            End If
                                                        End If

                                                    Catch ex As Exception
                                                    End Try
                                                End If

                                                'If we get here and gRunning = False, use didn't manually set the workflow to e.g. [Disabled]
                                                'We can safely assume an Exit Workflow command was executed and re-activate the parent scanner
                                                'Otherwise, user-code would not know there was a Fork workflow command in this fork workflow
                                                If gRunning = False Then
                                                    ' This return skips the disconnect after the loop,
                                                    ' so an open FTP connection is closed here first.
                                                    If bFTPconnectionEstablished = True Then
                                                        RunFTPquickDownload(FTPdata, "DISCONNECT", "")
                                                    End If
                                                    gActiveWorkflow = gWorkflows(gWorkflows(strForkWorkflowIndex).ParentScanner)

                                                    'Reset the parent scanner index, making fork workflow reusable in the same iteration
                                                    gWorkflows(strForkWorkflowIndex).ParentScanner = "-2"
                                                    Exit Sub
                                                End If

                                                'Increase the processed files counter
                                                gActiveWorkflow.Processed += 1

                                                'Update the global processed files counter
                                                gProcessedFilesCounter += 1
                                            End If

                                        End If
                                    Next

                                    ' Closes the connection opened on the first processed row once
                                    ' all rows have been handled.
                                    If gActiveWorkflow.Trigger = enumTrigger.eFTP And bFTPconnectionEstablished = True Then
                                        RunFTPquickDownload(FTPdata, "DISCONNECT", "")
                                    End If

                                    'Cleanup
                                    If gActiveWorkflow.FileQueue IsNot Nothing Then
                                        ' A non-empty queue is replaced with a new empty DataTable
                                        ' so the processed rows are not seen again. A missing or
                                        ' empty queue is left as is.
                                        If gActiveWorkflow.FileQueue.Rows.Count > 0 Then
                                            gActiveWorkflow.FileQueue = New DataTable
                                        End If
                                    End If

                                    'We can execute (multifile) single file workflow
                                Else
                                    ' Reached when an extra trigger fired: the commands run once,
                                    ' with no file loop.
                                    gOnError = False
                                    gActiveWorkflow.CommandIndex = 0
                                    RunCommands()

                                    'If we get here and gRunning = False, use didn't manually set the workflow to e.g. [Disabled]
                                    'We can safely assume an Exit Workflow command was executed and re-activate the parent scanner
                                    'Otherwise, user-code would not know there was a Fork workflow command in this fork workflow
                                    If gRunning = False Then
                                        gActiveWorkflow = gWorkflows(gWorkflows(strForkWorkflowIndex).ParentScanner)

                                        'Reset the parent scanner index, making fork workflow reusable in the same iteration
                                        gWorkflows(strForkWorkflowIndex).ParentScanner = "-2"
                                        Exit Sub
                                    End If
                                End If
                        End Select
                    End If

                    'Are there more hotfolders to process?
                    If bMultipleHotfolders = True Then
                        ' Triggers the next folder before the next pass. For example, with
                        ' {"C:\in","D:\in"}, after pass 0 ScanDirectory becomes "D:\in" and
                        ' bReturn takes its trigger result. On the last element nothing is
                        ' triggered and the loop ends by itself.
                        If intDirCounter + 1 <= UBound(a) Then
                            If a(intDirCounter + 1).Length > 0 Then
                                gActiveWorkflow.ScanDirectory = a(intDirCounter + 1)
                                bReturn = Trigger_FILE(False)
                            Else
                                ' An empty element, such as the one a trailing ";" produces from
                                ' "C:\in;", ends folder processing.
                                Exit For
                            End If
                        End If

                        'If we get here and gRunning = False, use didn't manually set the workflow to e.g. [Disabled]
                        'We can safely assume an Exit Workflow command was executed and re-activate the parent scanner
                        'Otherwise, user-code would not know there was a Fork workflow command in this fork workflow
                        If gRunning = False Then
                            ' Checked after every folder, including passes where no commands ran,
                            ' so a stop between folders returns to the caller.
                            gActiveWorkflow = gWorkflows(gWorkflows(strForkWorkflowIndex).ParentScanner)

                            'Reset the parent scanner index, making fork workflow reusable in the same iteration
                            gWorkflows(strForkWorkflowIndex).ParentScanner = "-2"
                            Exit Sub
                        End If

                    Else
                        ' With a single folder the loop ends after one pass, even though UBound(a)
                        ' is 1.
                        Exit For
                    End If
                Next

                'For single file Fork workflows, do manual trigger copy into staging table
            Else
                ' The copy happens only if the caller's queue exists and has rows. Otherwise the
                ' fork runs its commands with FileListCount still 0.
                If gWorkflows(gWorkflows(strForkWorkflowIndex).ParentScanner).FileQueue Is Nothing = False AndAlso
                    gWorkflows(gWorkflows(strForkWorkflowIndex).ParentScanner).FileQueue.Rows.Count > 0 Then

                    ' NewRow below is taken from gActiveWorkflow.FileQueue after this call, so
                    ' every column assigned next must exist in that table.
                    InitGetFileListRecordSet()
                    Dim NewFileQueueRow As DataRow = gActiveWorkflow.FileQueue.NewRow

                    ' Each field comes from the caller's queue at the caller's Currentfile, read
                    ' through DefaultView, and is stored as text through ToString, including size
                    ' and dates.
                    NewFileQueueRow.Item("fldFilePathName") = gWorkflows(gWorkflows(strForkWorkflowIndex).ParentScanner).FileQueue.DefaultView.Item(gWorkflows(gWorkflows(strForkWorkflowIndex).ParentScanner).Currentfile).Item("fldFilePathName").ToString
                    NewFileQueueRow.Item("fldFilePath") = gWorkflows(gWorkflows(strForkWorkflowIndex).ParentScanner).FileQueue.DefaultView.Item(gWorkflows(gWorkflows(strForkWorkflowIndex).ParentScanner).Currentfile).Item("fldFilePath").ToString
                    NewFileQueueRow.Item("fldFileName") = gWorkflows(gWorkflows(strForkWorkflowIndex).ParentScanner).FileQueue.DefaultView.Item(gWorkflows(gWorkflows(strForkWorkflowIndex).ParentScanner).Currentfile).Item("fldFileName").ToString
                    NewFileQueueRow.Item("fldFileSize") = gWorkflows(gWorkflows(strForkWorkflowIndex).ParentScanner).FileQueue.DefaultView.Item(gWorkflows(gWorkflows(strForkWorkflowIndex).ParentScanner).Currentfile).Item("fldFileSize").ToString
                    NewFileQueueRow.Item("fldTimestamp") = gWorkflows(gWorkflows(strForkWorkflowIndex).ParentScanner).FileQueue.DefaultView.Item(gWorkflows(gWorkflows(strForkWorkflowIndex).ParentScanner).Currentfile).Item("fldTimestamp").ToString
                    NewFileQueueRow.Item("fldLastAccessed") = gWorkflows(gWorkflows(strForkWorkflowIndex).ParentScanner).FileQueue.DefaultView.Item(gWorkflows(gWorkflows(strForkWorkflowIndex).ParentScanner).Currentfile).Item("fldLastAccessed").ToString
                    NewFileQueueRow.Item("fldLastWritten") = gWorkflows(gWorkflows(strForkWorkflowIndex).ParentScanner).FileQueue.DefaultView.Item(gWorkflows(gWorkflows(strForkWorkflowIndex).ParentScanner).Currentfile).Item("fldLastWritten").ToString
                    NewFileQueueRow.Item("fldCreationDate") = gWorkflows(gWorkflows(strForkWorkflowIndex).ParentScanner).FileQueue.DefaultView.Item(gWorkflows(gWorkflows(strForkWorkflowIndex).ParentScanner).Currentfile).Item("fldCreationDate").ToString
                    NewFileQueueRow.Item("fldFileExt") = gWorkflows(gWorkflows(strForkWorkflowIndex).ParentScanner).FileQueue.DefaultView.Item(gWorkflows(gWorkflows(strForkWorkflowIndex).ParentScanner).Currentfile).Item("fldFileExt").ToString
                    NewFileQueueRow.Item("fldFileNameNoExt") = gWorkflows(gWorkflows(strForkWorkflowIndex).ParentScanner).FileQueue.DefaultView.Item(gWorkflows(gWorkflows(strForkWorkflowIndex).ParentScanner).Currentfile).Item("fldFileNameNoExt").ToString
                    NewFileQueueRow.Item("fldSubDir") = gWorkflows(gWorkflows(strForkWorkflowIndex).ParentScanner).FileQueue.DefaultView.Item(gWorkflows(gWorkflows(strForkWorkflowIndex).ParentScanner).Currentfile).Item("fldSubDir").ToString
                    NewFileQueueRow.Item("fldS3key") = gWorkflows(gWorkflows(strForkWorkflowIndex).ParentScanner).FileQueue.DefaultView.Item(gWorkflows(gWorkflows(strForkWorkflowIndex).ParentScanner).Currentfile).Item("fldS3key").ToString
                    NewFileQueueRow.Item("fldGlacierArchiveID") = gWorkflows(gWorkflows(strForkWorkflowIndex).ParentScanner).FileQueue.DefaultView.Item(gWorkflows(gWorkflows(strForkWorkflowIndex).ParentScanner).Currentfile).Item("fldGlacierArchiveID").ToString
                    NewFileQueueRow.Item("fldGlacierArchiveName") = gWorkflows(gWorkflows(strForkWorkflowIndex).ParentScanner).FileQueue.DefaultView.Item(gWorkflows(gWorkflows(strForkWorkflowIndex).ParentScanner).Currentfile).Item("fldGlacierArchiveName").ToString

                    NewFileQueueRow.Item("fldFtpDirectory") = gWorkflows(gWorkflows(strForkWorkflowIndex).ParentScanner).FileQueue.DefaultView.Item(gWorkflows(gWorkflows(strForkWorkflowIndex).ParentScanner).Currentfile).Item("fldFtpDirectory").ToString
                    NewFileQueueRow.Item("fldFtpSubdir") = gWorkflows(gWorkflows(strForkWorkflowIndex).ParentScanner).FileQueue.DefaultView.Item(gWorkflows(gWorkflows(strForkWorkflowIndex).ParentScanner).Currentfile).Item("fldFtpSubdir").ToString
                    NewFileQueueRow.Item("fldFtpFilename") = gWorkflows(gWorkflows(strForkWorkflowIndex).ParentScanner).FileQueue.DefaultView.Item(gWorkflows(gWorkflows(strForkWorkflowIndex).ParentScanner).Currentfile).Item("fldFtpFilename").ToString
                    NewFileQueueRow.Item("fldFtpQuickDownload") = gWorkflows(gWorkflows(strForkWorkflowIndex).ParentScanner).FileQueue.DefaultView.Item(gWorkflows(gWorkflows(strForkWorkflowIndex).ParentScanner).Currentfile).Item("fldFtpQuickDownload").ToString

                    ' After the add, FileListCount 1 and CurrentFile 0 point the fork's commands
                    ' at the single copied row.
                    gActiveWorkflow.FileQueue.Rows.Add(NewFileQueueRow)
                    gActiveWorkflow.FileListCount = 1
                    gActiveWorkflow.CurrentFile = 0
                End If

                ' The commands run here whether or not a row was copied.
                gOnError = False
                gActiveWorkflow.CommandIndex = 0
                RunCommands()

                'If we get here and gRunning = False, use didn't manually set the workflow to e.g. [Disabled]
                'We can safely assume an Exit Workflow command was executed and re-activate the parent scanner
                'Otherwise, user-code would not know there was a Fork workflow command in this fork workflow
                If gRunning = False Then
                    ' Same early return as on the trigger path: the caller is made active again
                    ' and the fork's ParentScanner is reset before leaving.
                    gActiveWorkflow = gWorkflows(gWorkflows(strForkWorkflowIndex).ParentScanner)

                    'Reset the parent scanner index, making fork workflow reusable in the same iteration
                    gWorkflows(strForkWorkflowIndex).ParentScanner = "-2"
                    Exit Sub
                End If
            End If

            'No need to log user code, activate the parent scanner
            gActiveWorkflow = gWorkflows(gWorkflows(strForkWorkflowIndex).ParentScanner)

            'Reset the parent scanner index, making fork workflow reusable in the same iteration
            gWorkflows(strForkWorkflowIndex).ParentScanner = "-2"

        Catch ex As Exception
            ' Errors are logged and not rethrown. If the exception came after the switch, the
            ' caller is made active again and the parent scanner index is reset.
            LogMessage(">>> ERROR in ForkWorkflow: " & ex.Message, LogMessageEnum.eError, True)
            ' The restore runs only if the fork was found and is still the active workflow. A
            ' failure before the switch, such as one in the name search, leaves the index at "-1"
            ' with the caller already active.
            If strForkWorkflowIndex <> "-1" AndAlso gActiveWorkflow.Index = strForkWorkflowIndex Then
                gActiveWorkflow = gWorkflows(gWorkflows(strForkWorkflowIndex).ParentScanner)
                gWorkflows(strForkWorkflowIndex).ParentScanner = "-2"
            End If
        End Try
    End Sub

End Module
