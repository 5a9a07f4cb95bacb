' Mirrors a master directory into a slave directory by building in-memory lists of both trees,
' then copying master files that are missing or differ and creating missing directories. Depending
' on the options, it first deletes slave files that have no master counterpart and afterwards
' prunes empty slave directories. RunSyncDirectories drives everything from the options array and
' sets gSourceDir before each CreateTreeList call, because ListFiles reads that field to turn full
' paths into paths relative to the tree root. Entries are matched across the two lists by filename
' and relative subdirectory, compared case-insensitively. The module-level collections are shared
' by all routines and are set to Nothing when a run ends, whether it succeeds or fails.
Option Explicit On

Imports System.IO
Imports System.Runtime.InteropServices

Module modSyncDirectories
    ' Name:     modSyncDirectories/RunSyncDirectories
    ' Version:  v0.1
    ' Purpose:  Sync contents of mastersource with targetdir
    ' --------------------------------------------------------------
    Dim gMasterDir As Collection
    ''' <summary>
    ''' Stays empty when the slave directory does not exist yet, so every master entry is then
    ''' treated as missing.
    ''' </summary>
    Dim gSlaveDir As Collection
    ''' <summary>
    ''' Rebuilt from scratch on every pass of RemoveDirectory.
    ''' </summary>
    Dim gDirlist As Collection
    ''' <summary>
    ''' Root of the tree currently being listed; ListFiles strips it from each full path to form
    ''' FileSubdir, so it must be set before each CreateTreeList call.
    ''' </summary>
    Dim gSourceDir As String
    ''' <summary>
    ''' When set, ListFiles reads every file to compute a checksum, and the comparison uses that
    ''' checksum instead of size and timestamp.
    ''' </summary>
    Dim bUseCRC As Boolean
    Dim bContinueOnError As Boolean

    ' class for holding file list
    <ComVisible(False)> Private Class clsFileList
        ''' <summary>
        ''' For directory entries (False), FileSubdir already includes the directory's own name, and
        ''' size, timestamp and CRC stay unset.
        ''' </summary>
        Public isFile As Boolean            ' is file (or directory)
        Public FileSource As String
        ''' <summary>
        ''' "." for files directly in the root; otherwise the parent's relative path, e.g. root C:\M
        ''' and file C:\M\a\b.txt give "a".
        ''' </summary>
        Public FileSubdir As String
        Public Filename As String
        Public Filesize As Long
        Public FileTimeStamp As Date
        ''' <summary>
        ''' Stays 0 when CRC is off, so CRC comparison only means something when both lists were
        ''' built with it on.
        ''' </summary>
        Public FileCRC As Integer = 0
    End Class

    ''' <summary>
    ''' Data layout as read below: 1 master path, 2 include subdirectories, 3 include hidden files,
    ''' 4 slave path, 5 "1" deletes surplus files, 6 "0" compares before copying (anything else
    ''' copies every file), 7 "1" keeps newer slave files, 8 "1" removes empty directories, 9
    ''' continue on copy errors, 10 use CRC.
    ''' </summary>
    Friend Sub RunSyncDirectories(ByVal Data() As String, ByVal orgData() As String)
        Try
            Dim strValue As String
            Dim bFound As Boolean
            Dim bDoCopy As Boolean

            ' CBool accepts text such as "1", "0" or "True"; any other text throws, and the outer
            ' Catch ends the run.
            bUseCRC = CBool(Data(10))
            bContinueOnError = CBool(Data(9))

            'get filelist for MasterDir
            LogMessage("-- Reading contents of Master directory [" & Data(1) & "]...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            gSourceDir = Data(1)
            gMasterDir = New Collection
            ' A failure while listing the master is rethrown by CreateTreeList, which aborts the
            ' whole sync before anything is changed.
            CreateTreeList(Data(1), CBool(Data(2)), CBool(Data(3)), gMasterDir)

            'get filelist for slaveDir
            LogMessage("-- Reading contents of Slave directory [" & Data(4) & "]...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            gSourceDir = Data(4)
            gSlaveDir = New Collection
            If DirectoryExists(Data(4)) = True Then
                ' Errors while listing the slave are only logged, so a partial slave list is used
                ' for the comparisons.
                CreateTreeList(Data(4), CBool(Data(2)), CBool(Data(3)), gSlaveDir)
            End If

            LogMessage(" • masterDirectory [" & Data(1) & "] contains " & gMasterDir.Count.ToString & " item(s)", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            ' The slave count is only logged when the slave list is actually used, for comparing
            ' or for deleting.
            If Data(6) = "0" Or Data(5) = "1" Then
                LogMessage(" • slaveDirectory [" & Data(4) & "] contains " & gSlaveDir.Count.ToString & " item(s)", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            End If


            'check if surplus files need to be deleted
            If Data(5) = "1" Then
                LogMessage("-- Checking if surplus files need to be deleted from [" & Data(4) & "]...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

                ' Delete surplus files in slave dir, that are not in master dir
                For Each itm As clsFileList In gSlaveDir
                    bFound = False
                    For Each itm2 As clsFileList In gMasterDir
                        ' Directory entries can match too, because their FileSubdir includes their
                        ' own name.
                        If itm.Filename.ToUpper = itm2.Filename.ToUpper And itm.FileSubdir.ToUpper = itm2.FileSubdir.ToUpper Then
                            bFound = True
                        End If
                    Next

                    If bFound = False Then
                        ' check if file still exists
                        If itm.isFile AndAlso FileExists(itm.FileSource) Then
                            System.IO.File.Delete(itm.FileSource)
                            LogMessage(" • deleted surplus file [" & itm.FileSource & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                        End If
                    End If
                Next
            End If

            ' check if existing files need to be updated
            ' use CRC if set
            If Data(6) = "0" Then
                LogMessage("-- Comparing contents of [" & Data(1) & "] with [" & Data(4) & "]...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            End If


            ' master source (master takes president)
            For Each itm As clsFileList In gMasterDir
                bDoCopy = True

                If Data(6) = "0" Then
                    For Each itm2 As clsFileList In gSlaveDir

                        ' correct file, do some compares
                        If itm.isFile AndAlso itm.Filename.ToUpper = itm2.Filename.ToUpper And itm.FileSubdir.ToUpper = itm2.FileSubdir.ToUpper Then
                            If bUseCRC = True Then
                                ' An identical checksum skips the copy whatever the timestamps
                                ' say.
                                If itm.FileCRC <> itm2.FileCRC Then
                                    ' check copy updates
                                    If Data(7) = "1" Then
                                        ' DateDiff counts whole seconds from master time to slave
                                        ' time, so a positive value means the slave is later.
                                        ' Example: master 10:00:00 and slave 10:00:05 give 5, so
                                        ' the copy is skipped.
                                        If DateDiff(DateInterval.Second, itm.FileTimeStamp, itm2.FileTimeStamp) > 0 Then ' optie updatebestand als slave nieuwer is
                                            LogMessage(" • slave file [" & itm2.Filename & "] is newer then master file, skipping...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                                            bDoCopy = False
                                        End If
                                    End If
                                Else
                                    bDoCopy = False
                                End If
                            Else
                                ' Timestamps must match exactly, so even a sub-second difference
                                ' triggers a copy.
                                If itm.Filesize <> itm2.Filesize Or Not itm.FileTimeStamp = itm2.FileTimeStamp Then
                                    bDoCopy = True

                                    If Data(7) = "1" Then
                                        If DateDiff(DateInterval.Second, itm.FileTimeStamp, itm2.FileTimeStamp) > 0 Then ' optie updatebestand als slave nieuwer is
                                            LogMessage(" • slave file [" & itm2.Filename & "] is newer then master file, skipping...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                                            bDoCopy = False
                                        End If
                                    End If
                                Else
                                    bDoCopy = False
                                End If
                            End If
                        End If
                    Next
                End If

                'copy masterfiles to slavedir if needed
                ' check if destination directory exists
                strValue = ""
                ' For directory entries the comparison result is replaced. They are "copied"
                ' (created) only when the target directory is missing, and a non-empty strValue
                ' marks the directory branch below.
                If Not itm.isFile Then
                    If itm.FileSubdir = "." Then
                        strValue = Data(4)
                    Else
                        strValue = Data(4) & "\" & itm.FileSubdir
                    End If
                    ' Strips a trailing "\." so the path ends at the directory name.
                    If Right(strValue, 2) = "\." Then
                        strValue = Left(strValue, strValue.Length - 2)
                    End If
                    bDoCopy = Not DirectoryExists(strValue)
                End If

                ' update slave by copying masterfiles
                If bDoCopy = True Then
                    ' Target folder for a file entry; a root-level file gives the slave path
                    ' followed by "\.", and doubled backslashes are collapsed.
                    Dim strSubdir As String = Data(4) & "\" & itm.FileSubdir.Replace("\\", "\")
                    if (itm.isFile) then
                        LogMessage(" • copying file [" & itm.FileSource & "] to [" & strSubdir & "]...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                    End If
                    ' directory does not exist, create if needed
                    If strValue = "" Then
                        If CreateDirectory(strSubdir) Then
                            LogMessage(" • created directory [" & strSubdir & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                        End If
                    Else
                        If CreateDirectory(strValue) Then
                            LogMessage(" • created directory [" & strValue & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                        End If
                    End If

                    ' then copy file
                    If itm.isFile Then
                        ' Depending on bContinueOnError, a failed copy is either logged as a
                        ' warning or rethrown, which ends the run.
                        DoCopyFile(itm.FileSource, strSubdir & "\" & itm.Filename)
                    End If
                End If
            Next


            ' delete old dirs
            If Data(8) = "1" Then
                ' Runs only after all copies are done and only acts on the slave tree; with
                ' subdirectories excluded it finds nothing to remove.
                RemoveDirectory(Data(4), CBool(Data(2)))
            End If

            LogMessage("-- [" & Data(1) & "] and [" & Data(4) & "] are now synchronized [" & gMasterDir.Count.ToString & " item(s)]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

            ' release collection
            gMasterDir = Nothing
            gSlaveDir = Nothing
            gDirlist = Nothing

        Catch ex As Exception
            ' Every error that reaches this point ends the run, including rethrown copy errors and
            ' master listing failures. Files already copied or deleted stay as they are.
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
            gMasterDir = Nothing
            gSlaveDir = Nothing
            gDirlist = Nothing
        End Try
    End Sub

    Private Sub DoCopyFile(ByVal strSource As String, ByVal strDestination As String)
        Try
            Call _FileCopy(strSource, strDestination,True)
        Catch ex As Exception
            ' With the flag set the exception is swallowed and logged as a warning, so the sync
            ' continues. Without it the error is logged and rethrown, which stops the sync.
            If bContinueOnError Then
                LogMessage(">>> WARNING copying file: " & ex.Message, LogMessageEnum.eWarning, True)
            Else
                ' With a blank message nothing is logged here, but the exception is still
                ' rethrown.
                If ex.Message.Trim <> "" Then
                    LogMessage(">>> ERROR copying file: " & ex.Message, LogMessageEnum.eError, True)
                End If
                ' The rethrow reaches the Catch in RunSyncDirectories, which logs the error again
                ' and skips all remaining copies.
                Throw
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when it actually created the directory. It returns False when the
    ''' directory already exists or when creation fails; the failure is swallowed, so a later copy
    ''' into that directory reports the error.
    ''' </summary>
    Private Function CreateDirectory(ByVal strDir As String) As Boolean
        Try
            If DirectoryExists(strDir) = False Then
                System.IO.Directory.CreateDirectory(strDir)
                Return True
            End If
            Return False
        Catch e As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Each pass relists all subdirectories and deletes the first one Directory.Delete accepts;
    ''' without its recursive option that call fails on non-empty directories. After a deletion,
    ''' Continue While restarts with a fresh list, so a parent emptied by removing its last child is
    ''' caught in a later pass. The loop ends when the list is empty or a full pass deletes nothing.
    ''' </summary>
    Private Sub RemoveDirectory(ByVal strDirectory As String, ByVal Subdir As Boolean)
        ' Purpose: Delete empty directories recursive
        Try
            While True
                gDirlist = New Collection
                ' With Subdir False, ListDirectories adds nothing and the loop exits at once.
                CreateTreeListDir(strDirectory, Subdir, gDirlist)
                If gDirlist.Count = 0 Then Exit Sub

                For Each itm As clsFileList In gDirlist
                    If DirectoryExists(itm.FileSource) Then
                        Try
                            ' A directory that cannot be deleted, for example because it is not
                            ' empty, is skipped silently and the next one is tried.
                            System.IO.Directory.Delete(itm.FileSource)
                            LogMessage(" • removed directory [" & itm.FileSource & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                            Continue While
                        Catch ex As Exception
                        End Try
                    End If
                Next
                Exit While
            End While
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Only a failure while collecting the master is rethrown, recognised by comparing references
    ''' with gMasterDir. That field must therefore already hold the same collection passed in here.
    ''' </summary>
    Private Sub CreateTreeList(ByVal strDirectory As String, ByVal IncludeSubdir As Boolean, ByVal IncludeHidden As Boolean, ByRef colResult As Collection)
        Try
            ListFiles(New DirectoryInfo(strDirectory), IncludeSubdir, IncludeHidden, colResult)
        Catch ex As Exception
            LogMessage(">>> ERROR in CreateTreeList: " & ex.Message, LogMessageEnum.eError, True)
            If colResult Is gMasterDir Then Throw
        End Try
    End Sub

#Region "Generic functions available for ALL routines"
    ''' <summary>
    ''' Lists in pre-order: a directory's files first, then each subdirectory entry followed by its
    ''' contents, so a directory entry always comes before its own files. Each recursion level
    ''' catches its own errors. For the slave, a failing subdirectory is logged and listing carries
    ''' on with its siblings.
    ''' </summary>
    Private Sub ListFiles(ByVal dir_info As DirectoryInfo, ByVal IncludeSubdir As Boolean, ByVal IncludeHidden As Boolean, ByRef colResult As Collection)
        ' Purpose: Generate filelist recursive
        ' Version: 2008/10/20
        ' -----------------------------------------------------------------------------------
        Try
            ' list the names of all files in the specified directory
            Dim files() As FileInfo = dir_info.GetFiles("*")
            Dim objFile As clsFileList = New clsFileList
            Dim strRootDir As String = gSourceDir

            ' Removes a trailing backslash so that the substring offsets below start right after
            ' the separator.
            If strRootDir.Substring(strRootDir.Length - 1, 1) = "\" Then
                strRootDir = strRootDir.Remove(strRootDir.Length - 1, 1)
            End If

            For Each dir_file As FileInfo In files
                ' The hidden filter only applies to files; hidden directories are still listed and
                ' descended into.
                If IncludeHidden = True Or (IncludeHidden = False And (dir_file.Attributes And FileAttributes.Hidden) <> FileAttributes.Hidden) Then
                    Dim itemcrc As New CRC32
                    objFile = New clsFileList
                    objFile.FileSource = dir_file.FullName
                    If Not dir_file.DirectoryName = strRootDir Then
                        ' Worked example: C:\M\a\b.txt with root C:\M has length 12, root 4 and
                        ' name 5, so the substring starts at 5 with length 12-4-5-2=1, giving "a".
                        objFile.FileSubdir = dir_file.FullName.Substring(strRootDir.Length + 1, dir_file.FullName.Length - strRootDir.Length - dir_file.Name.Length - 2)
                    Else
                        objFile.FileSubdir = "."
                    End If
                    objFile.Filename = dir_file.Name
                    objFile.Filesize = dir_file.Length
                    ' Timestamps compared later are last write times.
                    objFile.FileTimeStamp = dir_file.LastWriteTime
                    If bUseCRC = True Then
                        ' The file is opened read-only with FileShare.Read; if another process has
                        ' it open for writing, the open throws and the error goes to the Catch
                        ' below.
                        Dim ff As New System.IO.FileStream(dir_file.FullName, System.IO.FileMode.Open, System.IO.FileAccess.Read, IO.FileShare.Read, 8192)
                        objFile.FileCRC = itemcrc.GetCrc32(ff)
                        ff.Close()
                    End If
                    objFile.isFile = True
                    colResult.Add(objFile)
                End If
            Next
            If IncludeSubdir = True Then
                Dim subdirs() As DirectoryInfo = dir_info.GetDirectories
                For Each dir_file As DirectoryInfo In subdirs
                    If IncludeSubdir = True Then
                        objFile = New clsFileList
                        objFile.FileSource = dir_file.FullName
                        objFile.Filename = dir_file.Name
                        If Not dir_file.FullName = gSourceDir Then
                            ' Mid is 1-based: starting at root length + 2 skips the root and its
                            ' separator, so C:\M\a\c becomes "a\c", including the directory's own
                            ' name.
                            objFile.FileSubdir = Mid(dir_file.FullName, strRootDir.Length + 2, dir_file.FullName.Length - strRootDir.Length - 1)
                        Else
                            objFile.FileSubdir = "."
                        End If
                        objFile.isFile = False
                        colResult.Add(objFile)
                        ListFiles(dir_file, IncludeSubdir, IncludeHidden, colResult)
                    End If
                Next
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in ListFiles: " & ex.Message, LogMessageEnum.eError, True)
            ' For the master list the rethrow passes up through every recursive level, reaching
            ' CreateTreeList and finally the Catch in RunSyncDirectories.
            If colResult Is gMasterDir Then Throw
        End Try
    End Sub

    ''' <summary>
    ''' Errors are swallowed, so an unreadable slave root simply yields an empty list and
    ''' RemoveDirectory stops.
    ''' </summary>
    Private Sub CreateTreeListDir(ByVal strDirectory As String, ByVal IncludeSubdir As Boolean, ByRef colResult As Collection)
        Try
            ListDirectories(New DirectoryInfo(strDirectory), IncludeSubdir, colResult)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Collects every subdirectory path in pre-order, parents before children; only FileSource and
    ''' isFile are filled in, as RemoveDirectory needs nothing else.
    ''' </summary>
    Private Sub ListDirectories(ByVal dir_info As DirectoryInfo, ByVal IncludeSubdir As Boolean, ByRef colResult As Collection)
        Try
            Dim objFile As clsFileList = New clsFileList

            If IncludeSubdir = True Then
                Dim subdirs() As DirectoryInfo = dir_info.GetDirectories
                For Each dir_file As DirectoryInfo In subdirs
                    If IncludeSubdir = True Then
                        objFile = New clsFileList
                        objFile.FileSource = dir_file.FullName
                        objFile.isFile = False
                        colResult.Add(objFile)
                        ListDirectories(dir_file, IncludeSubdir, colResult)
                    End If
                Next
            End If
        Catch ex As Exception
            ' An error in one branch is logged, and the caller's loop continues with the next
            ' sibling directory.
            LogMessage(">>> ERROR in ListDirectories: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub
#End Region
End Module
