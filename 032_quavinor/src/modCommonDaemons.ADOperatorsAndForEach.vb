' Provides Active Directory lookups, an RDP login check run through an external tool, a ping
' check, and a For Each loop runner for the daemon module. DoForEach picks its source from the
' type in its data array: lines of a file, parts of a string, records of a named recordset,
' worksheets of a workbook, or files or directories under a folder. For each item it stores the
' value in gForEachValue or a user variable, then forks a workflow, runs a plugin sub or runs a
' script. It keeps gForEachStepNo and gForEachMaxStep as shared progress counters and checks
' DaemonStopping after each item. The directory sources build their list through CreateForEachList
' and the recursive _ListFiles, and load each item as the only row of the active workflow's file
' queue.
Imports quavinor.modCommon
Imports quavinor.modDatabaseObjects
Imports System.Data.SqlClient
Imports quavinor.modCommonAll
Imports quavinor.modDatabase
Imports System.IO
Imports quavinor.modEncryption
Imports System.Data.OleDb

Partial Module modCommonDaemons

    ''' <summary>
    ''' Builds a domain PrincipalContext on lServer, optionally limited to the container
    ''' strContainer and optionally bound with explicit credentials, then looks up the group
    ''' strIdentity in it. The context goes back through l__Context so the caller holds it for as
    ''' long as the returned principal is used. An empty lUsername means the context uses the
    ''' credentials of the running process. Any failure is logged and gives Nothing, though
    ''' l__Context may already be set if only the lookup failed.
    ''' </summary>
    Private Function GetGroupPrincipal(ByVal strIdentity As String, ByVal strContainer As String, ByVal lServer As String, ByVal lUsername As String, ByVal lPassword As String, ByRef l__Context As System.DirectoryServices.AccountManagement.PrincipalContext) As System.DirectoryServices.AccountManagement.GroupPrincipal

        Try
            ' The four constructor calls cover every combination of an empty or given container
            ' and an empty or given username.
            If strContainer <> "" Then
                If lUsername = "" Then
                    l__Context = New System.DirectoryServices.AccountManagement.PrincipalContext(System.DirectoryServices.AccountManagement.ContextType.Domain, lServer, strContainer)
                Else
                    l__Context = New System.DirectoryServices.AccountManagement.PrincipalContext(System.DirectoryServices.AccountManagement.ContextType.Domain, lServer, strContainer, lUsername, lPassword)
                End If
            Else
                If lUsername = "" Then
                    l__Context = New System.DirectoryServices.AccountManagement.PrincipalContext(System.DirectoryServices.AccountManagement.ContextType.Domain, lServer)
                Else
                    l__Context = New System.DirectoryServices.AccountManagement.PrincipalContext(System.DirectoryServices.AccountManagement.ContextType.Domain, lServer, lUsername, lPassword)
                End If
            End If
            ' FindByIdentity returns Nothing when no group matches, so callers must test the
            ' result as well as rely on the error log.
            Return System.DirectoryServices.AccountManagement.GroupPrincipal.FindByIdentity(l__Context, strIdentity)
        Catch ex As Exception
            LogMessage(">>> ERROR in GetGroupPrincipal: " & ex.Message, LogMessageEnum.eError, True)
            Return Nothing
        End Try

    End Function
    ''' <summary>
    ''' Turns the DC= parts of a distinguished name into a dotted host name. For example,
    ''' "CN=Users,DC=corp,DC=example,DC=com" splits into "CN=Users,", "corp,", "example," and "com",
    ''' and the result is "corp.example.com".
    ''' </summary>
    Private Function GetADServerPath(ByVal strPath As String) As String

        Try
            Dim strParts() As String
            ' The split on "DC=" is case-insensitive, so "dc=" also matches. Index 0 holds
            ' whatever precedes the first DC= and is skipped by the loop.
            strParts = Split(strPath, "DC=", , CompareMethod.Text)
            strPath = ""
            For i = 1 To strParts.Length - 1
                strPath &= strParts(i).Trim
            Next
            ' Joining the trimmed parts keeps their trailing commas, which become the dots of the
            ' host name. A path with no DC= gives an empty string.
            Return strPath.Replace(",", ".")

        Catch ex As Exception
            LogMessage(">>> ERROR in GetServerPath: " & ex.Message & " (" & strPath & ")", LogMessageEnum.eError, True)
            Exit Try
        End Try
        Return strPath

    End Function
    ''' <summary>
    ''' Reports whether an LDAP path can be bound. strPath is either a plain path or
    ''' "path¦username¦password". With credentials, the server name is derived from the path's DC=
    ''' parts and placed in front of it.
    ''' </summary>
    Private Function ADobjectExists(ByVal strPath As String) As Boolean

        Dim strHostname As String = ""
        Try
            Dim strPart() As String
            Dim strUsername As String = ""
            Dim strPassword As String = ""
            ' If the separator is present but fewer than three parts follow the split, the index
            ' error reaches the outer Catch, is logged, and the result is False.
            If strPath.Contains("¦") Then
                'There is Username/Password
                strPart = Split(strPath, "¦", , CompareMethod.Text)
                strPath = strPart(0)
                strUsername = strPart(1)
                strPassword = strPart(2)
            End If
            Dim lAdobject As System.DirectoryServices.DirectoryEntry
            If strUsername = "" Then
                lAdobject = New System.DirectoryServices.DirectoryEntry("LDAP://" & strPath)
            Else
                strHostname = GetADServerPath(strPath)
                lAdobject = New System.DirectoryServices.DirectoryEntry("LDAP://" & strHostname & "/" & strPath, strUsername, strPassword)
            End If
            ' Reading Guid forces the DirectoryEntry to bind to the directory. Any bind error
            ' therefore means the object does not exist, or cannot be reached with these
            ' credentials. The Finally disposes the entry in both cases.
            Try
                lAdobject.Guid.ToString()
            Catch ex As Exception
                Return False
            Finally
                lAdobject.Dispose()
            End Try
            Return True

        Catch ex As Exception
            LogMessage(">>> ERROR in ADobjectExists: " & ex.Message, LogMessageEnum.eError, True)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Checks whether an account named strAccountID can be found by searching under strPath,
    ''' binding with that same account and password when an account is given. Any exception ends in
    ''' False, whether it is a bind failure or a search that finds nothing. The Finally disposes the
    ''' searcher and the entry on every path.
    ''' </summary>
    Private Function ValidADuser(ByVal strPath As String, ByVal strAccountID As String, ByVal strPassword As String) As Boolean

        Dim d As DirectoryServices.DirectoryEntry = Nothing
        Dim searcher As DirectoryServices.DirectorySearcher = Nothing
        Try
            If strAccountID = "" Then
                d = New DirectoryServices.DirectoryEntry(strPath)
            Else
                d = New DirectoryServices.DirectoryEntry(strPath, strAccountID, strPassword)
            End If
            searcher = New DirectoryServices.DirectorySearcher(d)
            ' Escapes the characters that have meaning in an LDAP filter. The backslash is
            ' replaced first so that the backslashes added by the later replacements are not
            ' escaped again. For example, "a*b" becomes "a\2ab".
            Dim strFilterValue As String = strAccountID.Replace("\", "\5c").Replace("*", "\2a").Replace("(", "\28").Replace(")", "\29").Replace(ChrW(0), "\00")
            searcher.Filter = "(sAMAccountName=" & strFilterValue & ")"
            Using result = searcher.FindOne.GetDirectoryEntry
                Return (result IsNot Nothing)
            End Using
        Catch exc As Exception
            Return False
        Finally
            If searcher IsNot Nothing Then searcher.Dispose()
            If d IsNot Nothing Then d.Dispose()
        End Try

    End Function
    ''' <summary>
    ''' Runs Utilities.exe from the Tools folder with the four ¦-separated fields of strData and
    ''' waits for it to finish. The result is "1" for exit code 100 and "0" for any other exit code,
    ''' with 101 also logged as an authentication failure. "2" is kept when an exception occurs,
    ''' such as the tool failing to start or strData having fewer than four fields.
    ''' </summary>
    Private Function OperatorRDPloginOK(ByVal strData As String) As String

        Dim strResult As String = "2"
        Try
            'servertype¦hostname¦username¦password
            Dim myProcess As Process = Process.Start(Application.StartupPath & "\Tools\Utilities.exe", "-rdploginok " & QuoteArgument("-servertype=" & strData.Split("¦")(0)) & " " & QuoteArgument("-server=" & strData.Split("¦")(1)) & " " & QuoteArgument("-username=" & strData.Split("¦")(2)) & " " & QuoteArgument("-password=" & strData.Split("¦")(3)))
            ' WaitForExit blocks the daemon thread until the tool ends, because ExitCode is only
            ' available after the process has exited.
            myProcess.WaitForExit()
            Select Case myProcess.ExitCode
                Case 100
                    'Success
                    strResult = "1"
                Case 101
                    'Nope
                    LogMessage(">>> ERROR in OperatorRDPloginOK: Authentication Failed!", LogMessageEnum.eError, True)
                    strResult = "0"
                Case Else
                    strResult = "0"
            End Select
            myProcess.Dispose()
        Catch ex As Exception
            LogMessage(">>> ERROR in OperatorRDPloginOK: " & ex.Message, LogMessageEnum.eError, True)
        End Try
        Return strResult

    End Function
    ''' <summary>
    ''' One argument of a command line in double quotes, as the started program reads it back (the Windows
    ''' rules): a quote in it is escaped, and the backslashes before a quote or before the closing quote are
    ''' doubled. "John Smith" stays one argument.
    ''' </summary>
    Private Function QuoteArgument(ByVal strArg As String) As String
        ' For example, a\"b becomes a\\\"b. The backslash before the quote is doubled and the
        ' quote is escaped, so the program reads back exactly a\"b.
        Dim strQuoted As String = System.Text.RegularExpressions.Regex.Replace(strArg, "(\\*)""", "$1$1\""")
        ' Trailing backslashes are doubled so they do not escape the closing quote. For example,
        ' C:\dir\ becomes "C:\dir\\" after wrapping.
        Return """" & System.Text.RegularExpressions.Regex.Replace(strQuoted, "(\\+)\z", "$1$1") & """"
    End Function
    ''' <summary>
    ''' Any exception, such as an unknown host, is swallowed and the function returns its default
    ''' value, False.
    ''' </summary>
    Private Function OperatorPing(ByVal strHostname As String) As Boolean

        Try
            Return My.Computer.Network.Ping(strHostname)
        Catch ex As Exception
        End Try

    End Function
    ''' <summary>
    ''' Data(6) selects the source and Data(1) selects the action for each item. orgData(13) names
    ''' the target variable, and the value "&lt;ForEachValue&gt;" means the global gForEachValue is
    ''' set instead. gForEachMaxStep is counted before the loop so progress can be reported as a
    ''' step number out of a total. gForEachStepNo is raised before each action runs.
    ''' </summary>
    Private Sub DoForEach(ByVal Data() As String, ByVal orgData() As String)

        Try
            Dim strData As String = ""
            gForEachStepNo = 0
            gForEachMaxStep = 0
            Select Case Data(6) 'Foreach Type
                Case "file"
                    LogMessage("-- Executing For Each Line in [" & Data(7) & "]", LogMessageEnum.eNormal, gAutoLog)
                    Using sR As New StreamReader(Data(7), System.Text.Encoding.Default)
                        Dim strLine As String = sR.ReadLine
                        ' The first line is counted outside the loop. A line counts when Data(8)
                        ' is "0", or when it is "1" and the line is not blank. For example, with
                        ' Data(8) = "1" and lines "a", "", "b", gForEachMaxStep ends at 2. Any
                        ' other Data(8) value counts and processes no lines.
                        If strLine IsNot Nothing AndAlso (Data(8) = "0" OrElse (Data(8) = "1" AndAlso strLine.Trim <> "")) Then gForEachMaxStep = 1
                        Do Until sR.EndOfStream
                            strLine = sR.ReadLine
                            If Data(8) = "0" Or (Data(8) = "1" And strLine.Trim <> "") Then gForEachMaxStep += 1
                        Loop
                    End Using
                    ' The file is reopened so the second pass starts from the first line, and
                    ' lines are filtered by the same Data(8) rule as the count.
                    Using sR As New StreamReader(Data(7), System.Text.Encoding.Default)
                        Do Until sR.EndOfStream
                            strData = sR.ReadLine
                            If Data(8) = "0" Or (Data(8) = "1" And strData.Trim <> "") Then
                                If orgData(13) = "<ForEachValue>" Then
                                    gForEachValue = strData
                                Else
                                    SetUserVar(orgData(13), strData)
                                End If
                                LogMessage("  -> ForEachValue : " & strData, LogMessageEnum.eNormal, gAutoLog)
                                gForEachStepNo += 1
                                Select Case Data(1)
                                    Case "WORKFLOW"
                                        DoForkWorkflow(Data(2), Data(3))
                                    Case "PLUGIN"
                                        DoSetVarSub(orgData(5), orgData(4))
                                    Case "SCRIPT"
                                        DoRunScript(orgData(15))
                                End Select
                            End If
                            ' The stop check comes after each line, even a skipped one, so a
                            ' stopping daemon never starts another action.
                            If DaemonStopping() Then Exit Do
                            CheckFlushBuffer()
                        Loop
                    End Using
                Case "string"
                    LogMessage("-- Executing For Each Part in [" & Data(11) & "] Separator:" & Data(12), LogMessageEnum.eNormal, gAutoLog)
                    ' The string is split twice with the same case-insensitive separator, so the
                    ' count matches the loop. Empty parts are kept. For example, "a;b;;c" with ";"
                    ' gives four steps, one of them "".
                    gForEachMaxStep = Split(Data(11), Data(12), , CompareMethod.Text).Count
                    For Each strData In Split(Data(11), Data(12), , CompareMethod.Text)
                        If orgData(13) = "<ForEachValue>" Then
                            gForEachValue = strData
                        Else
                            SetUserVar(orgData(13), strData)
                        End If
                        LogMessage("  -> ForEachValue : " & strData, LogMessageEnum.eNormal, gAutoLog)
                        gForEachStepNo += 1
                        Select Case Data(1)
                            Case "WORKFLOW"
                                DoForkWorkflow(Data(2), Data(3))
                            Case "PLUGIN"
                                DoSetVarSub(orgData(5), orgData(4))
                            Case "SCRIPT"
                                DoRunScript(orgData(15))
                        End Select
                        If DaemonStopping() Then Exit For
                        CheckFlushBuffer()
                    Next
                Case "rs"
                    ' The recordset named Data(9) in gDatabase is rewound first, and its intNumrec
                    ' gives the total.
                    LogMessage("-- Executing For Each Record in [" & Data(9) & "]", LogMessageEnum.eNormal, gAutoLog)
                    gDatabase(Data(9)).MoveFirst()
                    gForEachMaxStep = CInt(gDatabase(Data(9)).intNumrec)
                    ' The loop runs while ForEachRecord returns True. rsMoveNext advances the
                    ' recordset only after the action, so the action works on the current record.
                    Do While ForEachRecord(Data(9), Data(10), orgData(13))
                        gForEachStepNo += 1
                        Select Case Data(1)
                            Case "WORKFLOW"
                                DoForkWorkflow(Data(2), Data(3))
                            Case "PLUGIN"
                                DoSetVarSub(orgData(5), orgData(4))
                            Case "SCRIPT"
                                DoRunScript(orgData(15))
                        End Select
                        rsMoveNext(Data(9), True)
                        If DaemonStopping() Then Exit Do
                        CheckFlushBuffer()
                    Loop
                Case "excel"
                    LogMessage("-- Executing For Each Worksheet in Workbook [" & Data(14) & "]", LogMessageEnum.eNormal, gAutoLog)
                    Dim lExcel As New clsExcel
                    Dim lCol As Collection = lExcel.RetrieveAllSheets(Data(14), True)
                    ' A workbook whose sheet list is Nothing or empty is logged as a warning. Exit
                    ' Try then skips the "-- Done" message, but the Finally still resets the step
                    ' counter.
                    If lCol IsNot Nothing Then gForEachMaxStep = lCol.Count
                    If lCol Is Nothing Then
                        LogMessage(">>> WARNING: Worksheet [" & Data(14) & "] didn't return any worksheets!", LogMessageEnum.eWarning, True)
                        Exit Try
                    End If
                    If lCol.Count = 0 Then
                        LogMessage(">>> WARNING: Worksheet [" & Data(14) & "] didn't return any worksheets!", LogMessageEnum.eWarning, True)
                        Exit Try
                    End If
                    ' Each item of the sheet collection is converted to String as it is assigned
                    ' to strData.
                    For Each strData In lCol
                        If orgData(13) = "<ForEachValue>" Then
                            gForEachValue = strData
                        Else
                            SetUserVar(orgData(13), strData)
                        End If
                        LogMessage("  -> ForEachValue : " & strData, LogMessageEnum.eNormal, gAutoLog)
                        gForEachStepNo += 1
                        Select Case Data(1)
                            Case "WORKFLOW"
                                DoForkWorkflow(Data(2), Data(3))
                            Case "PLUGIN"
                                DoSetVarSub(orgData(5), orgData(4))
                            Case "SCRIPT"
                                DoRunScript(orgData(15))
                        End Select
                        If DaemonStopping() Then Exit For
                        CheckFlushBuffer()
                    Next
                Case "fileindir"
                    LogMessage("-- Executing For Each File in Directory [" & Data(16) & "]", LogMessageEnum.eNormal, gAutoLog)
                    ' Data(17) must convert with CBool inside CreateForEachList. The list holds
                    ' directories as well as files, so only files are counted and processed.
                    Dim col As Collection = CreateForEachList(Data(16), Data(17), Data(18))
                    For Each ff As clsForEachFileList In col
                        If Not ff.isDir Then gForEachMaxStep += 1
                    Next
                    ' gHotFolder is the root used to work out each file's subdirectory, and it
                    ' stays set after the loop.
                    gHotFolder = Data(16)
                    For Each ff As clsForEachFileList In col
                        If Not ff.isDir Then
                            ' The file counters are set to 0 and then to 1 after the row is added,
                            ' so each action sees a queue that holds just this file.
                            InitGetFileListRecordSet()
                            gActiveWorkflow.FileListCount = 0
                            gActiveWorkflow.RealFileListCount = 0

                            'Then copy over the file and variables
                            Dim lNewRow As DataRow = gActiveWorkflow.FileQueue.NewRow
                            lNewRow("fldFilePathName") = ff.FullPath
                            lNewRow("fldFilePath") = ff.FilePath
                            ' For example, with a hot folder of C:\in and a file in C:\in\a\b, the
                            ' substring starts after "C:\in\" and gives "a\b". A file directly in
                            ' the hot folder gets ".".
                            If ff.FilePath.Length > gHotFolder.Length Then
                                lNewRow("fldSubdir") = ff.FilePath.Substring(gHotFolder.Length + 1, ff.FilePath.Length - gHotFolder.Length - 1)
                            Else
                                lNewRow("fldSubdir") = "."
                            End If
                            lNewRow("fldFileName") = ff.FileName
                            lNewRow("fldFileSize") = ff.FileSize
                            lNewRow("fldTimestamp") = ff.LastWritten
                            lNewRow("fldLastAccessed") = ff.LastAccess
                            lNewRow("fldLastWritten") = ff.LastWritten
                            lNewRow("fldCreationDate") = ff.Created
                            lNewRow("fldFileExt") = ff.Extension
                            lNewRow("fldFileNameNoExt") = System.IO.Path.GetFileNameWithoutExtension(ff.FileName)
                            lNewRow("fldSortName") = ""
                            lNewRow("fldS3key") = ""
                            lNewRow("fldGlacierArchiveID") = ""
                            lNewRow("fldGlacierArchiveName") = ""
                            lNewRow("fldFtpDirectory") = ""
                            lNewRow("fldFtpSubdir") = ""
                            lNewRow("fldFtpFilename") = ""
                            lNewRow("fldFtpQuickDownload") = ""
                            gActiveWorkflow.FileQueue.Rows.Add(lNewRow)
                            gActiveWorkflow.FileListCount += 1
                            gActiveWorkflow.RealFileListCount = gActiveWorkflow.FileListCount
                            If orgData(13) = "<ForEachValue>" Then
                                gForEachValue = ff.FileName
                            Else
                                SetUserVar(orgData(13), ff.FileName)
                            End If
                            LogMessage("  -> ForEachValue : " & ff.FileName, LogMessageEnum.eNormal, gAutoLog)
                            gForEachStepNo += 1
                            Select Case Data(1)
                                Case "WORKFLOW"
                                    DoForkWorkflow(Data(2), Data(3))
                                Case "PLUGIN"
                                    DoSetVarSub(orgData(5), orgData(4))
                                Case "SCRIPT"
                                    DoRunScript(orgData(15))
                            End Select
                            If DaemonStopping() Then Exit For
                        End If
                    Next
                ' Directories are listed with the fixed filter "*". CreateForEachList's filter
                ' applies only to files, so every directory is returned, and only directories are
                ' counted.
                Case "dirindir"
                    LogMessage("-- Executing For Each Directory in Directory [" & Data(19) & "]", LogMessageEnum.eNormal, gAutoLog)
                    Dim col As Collection = CreateForEachList(Data(19), Data(20), "*")
                    For Each ff As clsForEachFileList In col
                        If ff.isDir Then gForEachMaxStep += 1
                    Next
                    gHotFolder = Data(19)
                    For Each ff As clsForEachFileList In col
                        If ff.isDir Then
                            InitGetFileListRecordSet()
                            gActiveWorkflow.FileListCount = 0
                            gActiveWorkflow.RealFileListCount = 0
                            'Then copy over the file and variables
                            Dim lNewRow As DataRow = gActiveWorkflow.FileQueue.NewRow
                            lNewRow("fldFilePathName") = ff.FullPath
                            lNewRow("fldFilePath") = ff.FilePath
                            ' For a directory, FilePath and FullPath are both its full name. For
                            ' example, C:\in\a\b under C:\in gives the subdirectory "a\b".
                            If ff.FullPath.Length > gHotFolder.Length Then
                                lNewRow("fldSubdir") = ff.FilePath.Substring(gHotFolder.Length + 1, ff.FullPath.Length - gHotFolder.Length - 1)
                            Else
                                lNewRow("fldSubdir") = "."
                            End If
                            lNewRow("fldFileName") = ff.FileName
                            lNewRow("fldFileSize") = ff.FileSize
                            lNewRow("fldTimestamp") = ff.LastWritten
                            lNewRow("fldLastAccessed") = ff.LastAccess
                            lNewRow("fldLastWritten") = ff.LastWritten
                            lNewRow("fldCreationDate") = ff.Created
                            ' The extension and name-without-extension fields are left empty for
                            ' directories. FileSize comes from the list item, which _ListFiles
                            ' never fills for a directory.
                            lNewRow("fldFileExt") = ""
                            lNewRow("fldFileNameNoExt") = ""
                            lNewRow("fldSortName") = ""
                            lNewRow("fldS3key") = ""
                            lNewRow("fldGlacierArchiveID") = ""
                            lNewRow("fldGlacierArchiveName") = ""
                            lNewRow("fldFtpDirectory") = ""
                            lNewRow("fldFtpSubdir") = ""
                            lNewRow("fldFtpFilename") = ""
                            lNewRow("fldFtpQuickDownload") = ""
                            gActiveWorkflow.FileQueue.Rows.Add(lNewRow)
                            gActiveWorkflow.FileListCount += 1
                            gActiveWorkflow.RealFileListCount = gActiveWorkflow.FileListCount
                            If orgData(13) = "<ForEachValue>" Then
                                gForEachValue = ff.FileName
                            Else
                                SetUserVar(orgData(13), ff.FileName)
                            End If
                            LogMessage("  -> ForEachValue : " & ff.FileName, LogMessageEnum.eNormal, gAutoLog)
                            gForEachStepNo += 1
                            Select Case Data(1)
                                Case "WORKFLOW"
                                    DoForkWorkflow(Data(2), Data(3))
                                Case "PLUGIN"
                                    DoSetVarSub(orgData(5), orgData(4))
                                Case "SCRIPT"
                                    DoRunScript(orgData(15))
                            End Select
                            If DaemonStopping() Then Exit For
                        End If
                    Next
            End Select
            LogMessage("-- Done", LogMessageEnum.eNormal, gAutoLog)
        Catch ex As Exception
            LogMessage(">>> ERROR in ForEach: " & ex.Message, LogMessageEnum.eError, True)
        Finally
            ' Only the step number is reset here. gForEachMaxStep keeps its last total until the
            ' next DoForEach call.
            gForEachStepNo = 0
        End Try

    End Sub
    ''' <summary>
    ''' Lists everything under strDirectory into a new Collection. strSubdir must be convertible
    ''' with CBool, such as "True", "False" or a number. If it is not, or any other exception
    ''' occurs, the error is logged and an empty collection is returned, so the caller's loops do
    ''' nothing.
    ''' </summary>
    Private Function CreateForEachList(ByVal strDirectory As String, ByVal strSubdir As String, ByVal strFilter As String) As Collection

        Try
            Dim col As New Collection()
            _ListFiles(New System.IO.DirectoryInfo(strDirectory), CBool(strSubdir), strFilter, col)
            Return col
        Catch ex As Exception
            LogMessage(">>> ERROR in CreateForEachList: " & ex.Message, LogMessageEnum.eError, True)
            Return New Collection()
        End Try

    End Function
    ''' <summary>
    ''' Adds the matching files of dir_info first, then each subdirectory, recursing into a
    ''' subdirectory right after adding it when IncludeSubdir is set, so the list comes out depth
    ''' first. An error in one directory is logged and stops only that directory's listing. Items
    ''' added before the error remain, and the parent call continues with the next sibling.
    ''' </summary>
    Private Sub _ListFiles(ByVal dir_info As System.IO.DirectoryInfo, ByVal IncludeSubdir As Boolean, ByVal strFilter As String, ByRef colFileList As Collection)

        Try
            For Each fi As System.IO.FileInfo In dir_info.GetFiles(strFilter)
                Dim c As New clsForEachFileList()
                c.isDir = False
                c.FileName = fi.Name
                c.Extension = fi.Extension
                c.FullPath = fi.FullName
                c.FilePath = fi.DirectoryName
                c.FileSize = fi.Length
                c.Created = fi.CreationTime
                c.LastAccess = fi.LastAccessTime
                c.LastWritten = fi.LastWriteTime
                colFileList.Add(c)
            Next
            ' GetDirectories takes no filter, so every subdirectory is listed and searched,
            ' whatever strFilter is.
            For Each di As System.IO.DirectoryInfo In dir_info.GetDirectories()
                Dim c As New clsForEachFileList()
                c.isDir = True
                c.FileName = di.Name
                c.FullPath = di.FullName
                ' FilePath is set to the directory's own full name, which DoForEach relies on to
                ' derive the subdirectory.
                c.FilePath = di.FullName
                c.Created = di.CreationTime
                c.LastAccess = di.LastAccessTime
                c.LastWritten = di.LastWriteTime
                colFileList.Add(c)
                If IncludeSubdir Then _ListFiles(di, IncludeSubdir, strFilter, colFileList)
            Next
        Catch ex As Exception
            LogMessage(">>> ERROR in _ListFiles: " & ex.Message, LogMessageEnum.eError, True)
        End Try

    End Sub

End Module
