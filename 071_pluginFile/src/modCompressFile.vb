' Builds or updates a ZIP archive from a single file or from a directory tree, driven by a
' positional string array of command parameters. RunCompressFile first fills the module-level
' gFileList, either with one entry for a file or through CreateTreeList and the recursive
' ListFiles for a directory, which also record the trimmed root in strSourceDir. It then
' configures the archive (temp directory, volume span, compression, password, encryption), adds
' each listed file and writes the archive. Only after the archive is disposed does it delete the
' flagged source files. gFileList and strSourceDir are shared state that is reset on each call, so
' they are only meaningful during a RunCompressFile run; the current directory may be changed for
' relative paths and is restored at the end.
Imports System.IO
Imports Dart.PowerTCP.Zip

Module modCompressFile
    ''' <summary>
    ''' Files to compress, as clsFileInfo objects; created fresh at the start of RunCompressFile,
    ''' filled by the file branch or by ListFiles, and set to Nothing in its Finally block, so
    ''' CreateTreeList only works inside that window.
    ''' </summary>
    Private gFileList As Collection
    ''' <summary>
    ''' Full path of the directory being compressed, with trailing separators trimmed; ListFiles
    ''' compares against it to build FilePath, and RELATIVE mode strips it from each file's
    ''' directory and makes it the current directory.
    ''' </summary>
    Private strSourceDir As String = ""
    Friend Sub RunCompressFile(Data() As String, orgData() As String)
        '============================================================================
        'Sub:       RunCompressFile
        'Purpose:   compress a file in the chosen format (ZIP)
        'Input:     array with [1] format (ZIP), [2] file or directory to be compressed,
        '           [3] zipfile, [4] deleteSourceFiles: 1 = yes, [5] password,
        '           [6] preserve path, [7] include subdirs, [8] encryption type,
        '           [9] compression level, [10] multivolume size, [11] path mode
        '           (RELATIVE), [12] temp directory
        'Output:    -
        '============================================================================
        Dim FN As String = System.IO.Directory.GetCurrentDirectory
        ' Any exception below, including parse or cast failures on the parameters, is logged under
        ' gCommandName and skips both the archive write and the source deletion; the directory
        ' captured in FN is restored in Finally.
        Try
            Dim FileInfo As clsFileInfo
            Dim hasDirInList As Boolean = False
            Dim useAltTemp As Boolean = False
            gFileList = New Collection
            strSourceDir = ""

            '--- Start creating the ziptool from Ziptool.xaml v 19.09.05.1 ---
            Using ZT As New Archive()
                ' Defaults to the system temp path; it is replaced by Data(12) only when that
                ' directory exists, otherwise the alternative is ignored without a message.
                ZT.TempFileDirectory = System.IO.Path.GetTempPath

                ZT.Delimiter = ""

                'Provide a way to specify a different directory 
                ' (e.g., CD/DVD, USB) from where to compress files or to where the
                ' resulting Zip file is written
                If Data(12) = "" Then
                Else
                    If DirectoryExists(Data(12)) Then
                        ZT.TempFileDirectory = Data(12)
                        useAltTemp = True
                    End If
                End If

                'Create ZIP FILE 
                Dim mfg As SpanConfiguration = New SpanConfiguration()
                If Data(10) <> "None" And Data(10) <> "" Then
                    ' Data(10) is a number followed by a one-letter unit: "10M" gives 10 * 1024 =
                    ' 10240, "2G" gives 2 * 1048576, and any other suffix keeps the bare number,
                    ' so "500K" gives 500. A one-character value leaves an empty number, and
                    ' Long.Parse then throws into the outer Catch.
                    Dim maxSize As Long = Long.Parse(Data(10).Substring(0, Data(10).Length - 1))
                    Dim unit As String = Data(10).Substring(Data(10).Length - 1, 1).ToUpper
                    Select Case unit
                        Case "M" : maxSize *= 1024
                        Case "G" : maxSize *= 1024 * 1024
                    End Select
                    ' The same maxSize is passed as both size arguments; mfg is only assigned to
                    ' the archive further down when spanning was requested.
                    mfg = New SpanConfiguration(False, maxSize, maxSize, 0)
                End If
                If Data(1) = "ZIP" Then
                    Select Case Data(9)
                        ' Numeric levels 1 to 9 are folded into three named levels, so "5" becomes
                        ' "Medium"; any other text, such as "None", passes through unchanged to
                        ' the Select Case further down.
                        Case "1", "2", "3" : Data(9) = "Low"
                        Case "4", "5", "6" : Data(9) = "Medium"
                        Case "7", "8", "9" : Data(9) = "High"
                    End Select
                    FileInfo = New clsFileInfo
                    ' A path that is an existing file becomes a single list entry split into its
                    ' name and directory; anything else is treated as a directory and walked,
                    ' which also sets hasDirInList for RELATIVE mode.
                    If FileExists(Data(2)) Then
                        FileInfo.FileName = Path.GetFileName(Data(2))
                        FileInfo.FilePath = ""
                        FileInfo.FileFullPath = Path.GetDirectoryName(Path.GetFullPath(Data(2)))
                        ' GetDirectoryName of a file in a drive root returns e.g. "C:\", so the
                        ' trailing backslash is cut to keep the later FileFullPath & "\" &
                        ' FileName join from doubling it.
                        If FileInfo.FileFullPath.Substring(FileInfo.FileFullPath.Length - 1, 1) = "\" Then
                            FileInfo.FileFullPath = FileInfo.FileFullPath.Substring(0, FileInfo.FileFullPath.Length - 1)
                        End If
                        FileInfo.FileSize = FileLen(Data(2)).ToString
                        gFileList.Add(FileInfo)
                    Else
                        hasDirInList = True
                        CreateTreeList(Data(2), CBool(Data(7)))
                    End If
                    ' An empty or unreadable directory leaves the list empty, and only a warning
                    ' is logged; no archive is written.
                    If gFileList.Count > 0 Then
                        Dim bAddFile As Boolean
                        If FileExists(Data(3)) Then
                            LogMessage("Updating ZIP-file [" & Data(3) & "]...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                            If Data(9) <> "None" Then
                                LogMessage(" - compression level " & Data(9), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                            End If
                            If Data(5) <> "" Then
                                LogMessage(" - zipfile will be password protected", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                            End If

                            ' An existing archive is opened so that its entries are kept and the
                            ' new files are added to them; bAddFile only selects the wording of
                            ' the final log line.
                            ZT.Open(Data(3))
                            bAddFile = True
                        Else
                            LogMessage("Creating ZIP-file [" & Data(3) & "]...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                            If Data(9) <> "None" Then
                                LogMessage(" - compression level " & Data(9), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                            End If
                            bAddFile = False
                        End If
                        If Not (Data(10) = "None" Or Data(10) = "") Then
                            ZT.SpanConfiguration = mfg
                            LogMessage(" - multi volume is on: " & Data(10) & " volumes", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                        End If
                        If useAltTemp Then
                            LogMessage(" - using tempfile directory: " & Data(12), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                        End If
                        ZT.PreservePath = CBool(Data(6))
                        ' Values other than None, Low, Medium and High leave the archive's
                        ' compression settings untouched.
                        Select Case Data(9)
                            Case "None" : ZT.DefaultCompressionMethod = Dart.PowerTCP.Zip.CompressionMethod.None
                            Case "Low"
                                ZT.DefaultCompressionMethod = Dart.PowerTCP.Zip.CompressionMethod.Deflate : ZT.CompressionLevel = Dart.PowerTCP.Zip.CompressionLevel.Low
                            Case "Medium"
                                ZT.DefaultCompressionMethod = Dart.PowerTCP.Zip.CompressionMethod.Deflate : ZT.CompressionLevel = Dart.PowerTCP.Zip.CompressionLevel.Medium
                            Case "High"
                                ZT.DefaultCompressionMethod = Dart.PowerTCP.Zip.CompressionMethod.Deflate : ZT.CompressionLevel = Dart.PowerTCP.Zip.CompressionLevel.High
                        End Select
                        If Data(5) <> "" Then
                            LogMessage(" - zipfile will be password protected", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                            ZT.Password = Data(5)
                        End If
                        If Data(8) <> "" Then
                            LogMessage(" - encryption: " & Data(8), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                        End If
                        ' An unrecognised encryption name leaves DefaultEncryption as the archive
                        ' already has it, although the name is still logged above.
                        Select Case Data(8)
                            Case "None" : ZT.DefaultEncryption = Encryption.None
                            Case "Standard" : ZT.DefaultEncryption = Encryption.Standard
                            Case "AES128" : ZT.DefaultEncryption = Encryption.AES128Bits
                            Case "AES192" : ZT.DefaultEncryption = Encryption.AES192Bits
                            Case "AES256" : ZT.DefaultEncryption = Encryption.AES256Bits
                        End Select
                        Dim sFileName As String
                        For Each FileInfo In gFileList
                            Dim fi As FileInfo = New FileInfo(FileInfo.FileFullPath & "\" & FileInfo.FileName)
                            ' Only the literal "1" enters the path-handling branch; every other
                            ' case adds the file by its full path.
                            If Data(6) = "1" Then 'Preserve paths
                                sFileName = fi.FullName
                                ' RELATIVE mode turns the full path into one relative to
                                ' strSourceDir and makes strSourceDir the current directory, so
                                ' the relative name still resolves to the file. For example,
                                ' strSourceDir "C:\data" and a file in "C:\data\sub" give
                                ' strReduced "\sub", then "sub", and sFileName "sub\a.txt"; a file
                                ' directly in C:\data gives just "a.txt".
                                If hasDirInList And Data(11) = "RELATIVE" Then
                                    Dim strReduced As String = FileInfo.FileFullPath.Replace(strSourceDir, "")
                                    If strReduced.StartsWith("\") Then
                                        If strReduced.Length > 1 Then
                                            strReduced = strReduced.Substring(1, strReduced.Length - 1)
                                        Else
                                            strReduced = ""
                                        End If
                                    End If
                                    Directory.SetCurrentDirectory(strSourceDir)
                                    If strReduced = "" Then
                                        sFileName = ""
                                    Else
                                        sFileName = strReduced & "\"
                                    End If
                                    sFileName = sFileName & FileInfo.FileName
                                End If
                            Else
                                sFileName = fi.FullName
                            End If
                            ' Size is shown in whole kilobytes rounded down: 1536 bytes gives
                            ' Int(1.5) = 1.
                            LogMessage(" - adding [" & sFileName & "] (" & Int(fi.Length / 1024).ToString & " kb)...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                            ZT.Add(sFileName)
                            ' Files are only marked here; the actual deletion waits until the
                            ' archive has been written and disposed, so a failing Zip call leaves
                            ' every source in place.
                            If Data(4) = "1" Then
                                FileInfo.bDelete = True
                            End If
                        Next
                        LogMessage(" - compressing archive...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                        ZT.Zip(Data(3))
                        ZT.Reset()
                        If bAddFile Then
                            LogMessage("Updated ZIP-file [" & Data(3) & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                        Else
                            LogMessage("Created ZIP-file [" & Data(3) & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                        End If
                    Else
                        LogMessage("WARNING: No files found to compress!", LogMessageEnum.eWarning, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    End If
                End If
            End Using
            '--- End ---

            If Data(4) = "1" Then
                ' Deletes only entries flagged during the add loop, using the same
                ' directory-plus-name join that was used when the files were added.
                For Each FileItem As clsFileInfo In gFileList
                    If FileItem.bDelete Then
                        File.Delete(FileItem.FileFullPath & "\" & FileItem.FileName)
                        LogMessage(" - removed sourcefile [" & FileItem.FileFullPath & "\" & FileItem.FileName & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    End If
                Next
            End If

        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        Finally
            ' Clearing the list releases it between runs, so CreateTreeList or ListFiles called
            ' outside RunCompressFile would fail on Nothing.
            gFileList = Nothing
            Directory.SetCurrentDirectory(FN)
        End Try
    End Sub
    Private Function GetPath(ByVal Filename As String) As String
        '============================================================================
        'Function:  GetPath
        'Purpose:   returns the path of the file name
        'Input:     filename
        'Output:    path
        '============================================================================
        Dim Pos1 As Integer
        Dim Pos2 As Integer
        ' Both separator styles are searched and the later one wins, so "C:\a/b.txt" yields
        ' "C:\a/"; with no separator Pos1 stays -1 and the result is an empty string.
        Pos1 = Filename.LastIndexOf("\")
        Pos2 = Filename.LastIndexOf("/")
        If Pos2 > Pos1 Then
            Pos1 = Pos2
        End If
        GetPath = Filename.Substring(0, Pos1 + 1)
    End Function
    Private Sub CreateTreeList(ByVal strDirectory As String, ByVal IncludeSubdir As Boolean)
        '============================================================================
        'Sub:       CreateTreeList
        'Purpose:   read all files in directory
        'Input:     root directory, should subdirs be included?
        'Output:    collection of files
        '============================================================================
        Dim di_info As New DirectoryInfo(strDirectory)

        ' Trailing separators are removed except for a drive root, so "C:\data\" becomes "C:\data"
        ' but "C:\" keeps its backslash; this keeps the equality test and the Substring offsets in
        ' ListFiles consistent with DirectoryName values.
        strSourceDir = di_info.FullName
        If strSourceDir.Length > Path.GetPathRoot(strSourceDir).Length Then
            strSourceDir = strSourceDir.TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar)
        End If
        ListFiles(di_info, IncludeSubdir)
    End Sub
    Private Sub ListFiles(ByVal dir_info As DirectoryInfo, ByVal IncludeSubdir As Boolean)
        '============================================================================
        'Sub:       ListFiles
        'Purpose:   recursive to read all files and subdirectorys in the directory
        'Input:     directory, should subdirs be included?
        'Output:    -
        '============================================================================
        Try
            'Get the list of files in this directory
            Dim file_info_array As FileInfo() = dir_info.GetFiles("*")

            ' This first instance is replaced for every file, so each collection entry is a
            ' separate object.
            Dim FileInfo As New clsFileInfo
            For Each file_info As FileInfo In file_info_array
                If file_info.DirectoryName <> "." And file_info.DirectoryName <> ".." Then
                    FileInfo = New clsFileInfo
                    FileInfo.FileName = file_info.Name
                    FileInfo.FileFullPath = file_info.DirectoryName
                    FileInfo.FileSize = file_info.Length.ToString

                    ' FilePath is the subdirectory below strSourceDir with no separator at either
                    ' end: FullName "C:\data\sub\a.txt" (17 chars), strSourceDir "C:\data" (7) and
                    ' Name "a.txt" (5) give Substring(8, 17 - 7 - 5 - 2 = 3) = "sub".
                    If file_info.DirectoryName <> strSourceDir Then
                        'Remove path e.g. "c:\data" and the filename
                        FileInfo.FilePath = file_info.FullName.Substring(strSourceDir.Length + 1, file_info.FullName.Length - strSourceDir.Length - file_info.Name.Length - 2)
                    Else
                        FileInfo.FilePath = ""
                    End If
                    gFileList.Add(FileInfo)
                End If
            Next

            'recursive process subdirs
            If IncludeSubdir Then
                Dim di_sub_info As DirectoryInfo
                ' Recursion is depth first, and each call has its own Try, so a failing
                ' subdirectory is logged while its siblings are still listed.
                For Each di_sub_info In dir_info.GetDirectories()
                    ListFiles(di_sub_info, IncludeSubdir)
                Next
            End If
        Catch ex As Exception
            ' Files added before the failure stay in gFileList and are still compressed.
            LogMessage(">>> ERROR in ListFiles: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub
End Module
