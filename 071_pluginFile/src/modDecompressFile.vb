' Extracts ZIP, GZIP, TAR and gzipped TAR files into the directory in Data(4), choosing the
' handler from the file extension. ZIP and TAR entries are checked with IsInsideFolder before
' anything is written, and an entry that would land outside the target directory raises an
' exception that aborts the whole extraction. TAR input is read twice, once by CheckTarEntries for
' the check and once for the extraction. The source archive is deleted only when a branch finishes
' without an error or early exit, and the Finally block always logs "-- Done".
Imports System.IO
Imports Dart.PowerTCP.Zip

Module modDecompressFile
    Friend Sub RunDecompressFile(Data() As String, orgData() As String)
        '============================================================================
        'Sub:       RunDecompressFile
        'Purpose:   extract a file in the chosen format
        '           types:  ZIP, GZIP (GZ), TAR, TGZ
        'Input:     array with command parameters
        'Output:    -
        '============================================================================
        Try

            ' Parameters used: [1] archive path, [2] delete source when "1", [3] ZIP password, [4]
            ' target directory, [5] preserve path flag, [6] overwrite "0" or "1".
            LogMessage("Extracting [" & Data(1) & "] to [" & Data(4) & "]...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            Dim strExt As String
            strExt = Path.GetExtension(Data(1)).ToUpper
            ' GetExtension returns only the last extension, so "backup.tar.gz" would give ".GZ"
            ' and be handled as a single gzip stream; checking the full suffix routes it to the
            ' TAR-GZIP branch instead.
            If Data(1).ToUpper.EndsWith(".TAR.GZ") OrElse Data(1).ToUpper.EndsWith(".TAR.GZIP") Then
                strExt = ".TGZ"
            End If
            Select Case strExt
                Case ".ZIP"
                    '--- starting extraction from extract.xaml v 14.05.14 ---
                    LogMessage(" - using ZIP decompression", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    Using ZT As New Archive()
                        ZT.TempFileDirectory = System.IO.Path.GetTempPath

                        Dim Overwrite As Dart.PowerTCP.Zip.Overwrite

                        ZT.Open(Data(1))
                        If Data(3) <> "" Then
                            ZT.Password = Data(3)
                        End If
                        LogMessage(" - Encryption is " & ZT.DefaultEncryption.ToString, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

                        ' An empty Data(5) leaves PreservePath as the opened archive has it, and
                        ' the check loop below reads that same property.
                        If Data(5) <> "" Then
                            ZT.PreservePath = CBool(Data(5))
                        End If

                        If Data(6) <> "" Then
                            ' Only "0" and "1" are mapped; an empty Data(6) leaves the archive's
                            ' Overwrite setting alone.
                            Select Case Data(6)
                                Case "0" : Overwrite = Dart.PowerTCP.Zip.Overwrite.Never
                                Case "1" : Overwrite = Dart.PowerTCP.Zip.Overwrite.Always
                            End Select
                            ZT.Overwrite = Overwrite
                        End If

                        ' Every entry is validated before Unzip runs, so one escaping entry throws
                        ' and nothing is extracted; when PreservePath is off only the bare name is
                        ' checked.
                        For Each entry As ArchiveItem In ZT.Items
                            Dim entryName As String = entry.Name
                            If ZT.PreservePath Then
                                entryName = entry.Path & entry.Name
                            End If
                            If Not IsInsideFolder(Data(4), entryName) Then
                                Throw New InvalidDataException("Archive entry [" & entry.Path & entry.Name & "] would be extracted outside of [" & Data(4) & "]")
                            End If
                            If Data(5) = "1" Then
                                ' Sizes are logged in whole kilobytes rounded down by Int.
                                LogMessage(" - extracting [" & entry.Path & entry.Name & "] (" & Int(entry.Size / 1024).ToString & " kb)...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                            Else
                                LogMessage(" - extracting [" & entry.Name & "] (" & Int(entry.Size / 1024).ToString & " kb)...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                            End If
                        Next

                        LogMessage(" - unzipping archive...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                        ZT.Unzip(Data(4))
                    End Using
                    '--- end ---
                Case ".GZ", ".GZIP"
                    '--- starting extraction from extract.xaml v 14.05.14 ---
                    LogMessage(" • using GZIP decompression", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

                    ' New Byte(4096) declares an upper bound of 4096, so the copy buffer holds
                    ' 4097 bytes.
                    Dim dataBuffer() As Byte = New [Byte](4096) {}

                    ' Create a stream for the file
                    Using fs As System.IO.Stream = New FileStream(Data(1), FileMode.Open, FileAccess.Read)
                        ' Wrap the file stream in a gzip stream
                        Using gzipStream As New ICSharpCode.SharpZipLib.GZip.GZipInputStream(fs)
                            ' The output name drops only the last extension, so "log.txt.gz" with
                            ' target "C:\out" becomes "C:\out\log.txt". With Data(6) "0" and that
                            ' file already present, the sub exits early: the Finally block still
                            ' logs, and the source is not deleted.
                            Dim strName As String = Data(4) & "\" & Path.GetFileNameWithoutExtension(Data(1))
                            If Data(6) = "0" And File.Exists(strName) Then
                                LogMessage(">>> WARNING: outputfile exists and OVERWRITE=OFF", LogMessageEnum.eWarning, True)
                                Exit Sub
                            End If
                            LogMessage(" • unzipping archive to [" & strName & "] ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                            ' Write the file
                            Using fw As FileStream = File.Create(strName)
                                ' Copies the decompressed stream into the new file in chunks the
                                ' size of dataBuffer.
                                ICSharpCode.SharpZipLib.Core.StreamUtils.Copy(gzipStream, fw, dataBuffer)
                            End Using
                        End Using
                    End Using
                    '--- end ---
                Case ".TAR"
                    '--- starting extraction from extract.xaml v 14.05.14 ---
                    LogMessage(" • using TAR decompression", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    LogMessage(" • unzipping archive to [" & Data(4) & "] ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    ' The entry check consumes its stream, so a second stream is opened for
                    ' extraction; a bad entry name throws before ExtractContents writes anything.
                    Using scanIn As System.IO.Stream = File.OpenRead(Data(1))
                        CheckTarEntries(scanIn, Data(4))
                    End Using
                    ' Create a stream for the file
                    Using tsIn As System.IO.Stream = File.OpenRead(Data(1))
                        Using ti As ICSharpCode.SharpZipLib.Tar.TarArchive = ICSharpCode.SharpZipLib.Tar.TarArchive.CreateInputTarArchive(tsIn)
                            ti.ExtractContents(Data(4))
                        End Using
                    End Using
                    '--- end ---
                Case ".TAR.GZ", ".TAR.GZIP", ".TGZ"
                    '--- starting extraction from extract.xaml v 14.05.14 ---
                    LogMessage(" • using TAR-GZIP (TGZ) decompression", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    LogMessage(" • unzipping archive to [" & Data(4) & "] ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    ' Same two-pass scheme as TAR, with each pass decompressing the gzip layer on
                    ' its own stream.
                    Using scanIn As System.IO.Stream = File.OpenRead(Data(1))
                        Using scanGz As System.IO.Stream = New ICSharpCode.SharpZipLib.GZip.GZipInputStream(scanIn)
                            CheckTarEntries(scanGz, Data(4))
                        End Using
                    End Using
                    ' Create a stream for the file
                    Using tsIn As System.IO.Stream = File.OpenRead(Data(1))
                        ' Wrap the file stream in a gzip stream
                        Using tgzStream As System.IO.Stream = New ICSharpCode.SharpZipLib.GZip.GZipInputStream(tsIn)
                            Using ti As ICSharpCode.SharpZipLib.Tar.TarArchive = ICSharpCode.SharpZipLib.Tar.TarArchive.CreateInputTarArchive(tgzStream)
                                ti.ExtractContents(Data(4))
                            End Using
                        End Using
                    End Using
                    '--- end ---
                Case Else
                    '--- Fehlermeldung ausgeben ---
                    LogMessage(">>> WARNINING: Unknown file format, decompression aborted!", LogMessageEnum.eWarning, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    ' Unknown extensions leave the source file untouched; only the warning and the
                    ' final "-- Done" are logged.
                    Exit Sub
            End Select
            ' Reached only after a branch completed; exceptions and the early exits above skip the
            ' delete.
            If Data(2) = "1" Then
                File.Delete(Data(1))
                LogMessage("Removed sourcefile [" & Data(1) & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        Finally
            LogMessage("-- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
        End Try
    End Sub
    Private Sub CheckTarEntries(ByVal tarStream As System.IO.Stream, ByVal baseDir As String)
        Using tis As New ICSharpCode.SharpZipLib.Tar.TarInputStream(tarStream)
            ' Walks every header in order; the first entry name that fails IsInsideFolder ends the
            ' scan with an exception that the caller's Catch logs.
            Dim entry As ICSharpCode.SharpZipLib.Tar.TarEntry = tis.GetNextEntry()
            While entry IsNot Nothing
                If Not IsInsideFolder(baseDir, entry.Name) Then
                    Throw New InvalidDataException("Archive entry [" & entry.Name & "] would be extracted outside of [" & baseDir & "]")
                End If
                entry = tis.GetNextEntry()
            End While
        End Using
    End Sub
    Private Function IsInsideFolder(ByVal baseDir As String, ByVal entryName As String) As Boolean
        ' Entry names using "/" are normalised, and a rooted name such as "/etc/x" has its root
        ' removed so that it is judged relative to baseDir.
        Dim name As String = entryName.Replace("/"c, Path.DirectorySeparatorChar)
        If Path.IsPathRooted(name) Then
            name = name.Substring(Path.GetPathRoot(name).Length)
        End If
        ' root is the full base path with exactly one trailing separator, and an empty baseDir
        ' means the current directory; the separator stops "C:\out2" from passing as inside
        ' "C:\out".
        Dim root As String = Path.GetFullPath(If(String.IsNullOrEmpty(baseDir), ".", baseDir)).TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
        Dim target As String = Path.GetFullPath(Path.Combine(root, name))
        ' GetFullPath resolves "..", so with baseDir "C:\out" the entry "../x" becomes "C:\x" and
        ' fails, while "sub/a.txt" becomes "C:\out\sub\a.txt" and passes; the second test accepts
        ' an entry that resolves to baseDir itself, and both comparisons ignore case.
        Return target.StartsWith(root, StringComparison.OrdinalIgnoreCase) OrElse (target & Path.DirectorySeparatorChar).Equals(root, StringComparison.OrdinalIgnoreCase)
    End Function
End Module
