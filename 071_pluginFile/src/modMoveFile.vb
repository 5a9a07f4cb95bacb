' Moves one file, or every file that matches a wildcard in Data(1), using flags from Data. Data(2)
' is the destination file, or the destination directory when Data(1) is a pattern. Data(3) turns
' on overwrite, Data(4) creates the target directory, Data(5) keeps a newer destination, Data(6)
' skips files of equal size and Data(7) renames to a free name. RunMoveFile first runs the checks
' that can cancel the move, then prepares the directory and target name, then moves the files and
' logs size, speed and a count. Any exception ends the run with a logged error.
Imports System.IO

Module modMoveFile

#Region "Subs and Functions"

    Friend Sub RunMoveFile(Data() As String, orgData() As String)
        Try
            Dim bMove As Boolean = True
            Dim sDestination As String = Data(2)
            Dim sSpeed As String = ""

            'Default overwrite flag
            If Data(3) = "" Then
                Data(3) = "0"
            End If

            'Check destination file for single file moves
            If Not Data(1).Contains("*") And Not Data(1).Contains("?") AndAlso Data(7) <> "1" Then
                ' DateDiff in seconds is positive only when the destination was modified after the
                ' source. And and AndAlso share one precedence level and run left to right, so
                ' FileDateTime on the destination runs only when it exists and both flags are "1".
                If FileExists(sDestination) And Data(3) = "1" AndAlso Data(5) = "1" AndAlso DateDiff("s", FileDateTime(Data(1)), FileDateTime(sDestination)) > 0 Then
                    bMove = False
                End If
                ' A newer destination only clears bMove and logs a warning. The move is skipped by
                ' the If bMove block further down, not by exiting here.
                If bMove = False Then
                    LogMessage(">>> WARNING: File [" & sDestination & "] is newer, sourcefile not moved!", LogMessageEnum.eWarning, True)
                Else
                    If FileExists(sDestination) And Data(3) = "0" Then
                        LogMessage(">>> ERROR: File [" & sDestination & "] exists & OVERWRITE=OFF, file not moved!", LogMessageEnum.eError, True)
                        Exit Sub
                    End If
                    ' With overwrite on, the old destination is deleted unless Data(6) is set and
                    ' the sizes match. That case is left to the equal-size check below, which
                    ' exits without moving.
                    If FileExists(sDestination) And Data(3) = "1" AndAlso Not (Data(6) = "1" AndAlso New FileInfo(sDestination).Length = New FileInfo(Data(1)).Length) Then
                        File.Delete(sDestination)
                    End If
                End If
            End If

            Dim dStart As DateTime
            Dim lSeconds As Long
            Dim lSize As Long

            'Skip files of equal size
            If Data(6) = "1" And Data(7) <> "1" AndAlso FileExists(sDestination) Then
                Dim fiSource As New FileInfo(Data(1))
                Dim fiDestination As New FileInfo(sDestination)
                If fiDestination.Length = fiSource.Length Then
                    LogMessage(">>> WARNING in MoveFile: source file and destination file have equal filesize, file not moved!", LogMessageEnum.eWarning, True)
                    Exit Sub
                End If
            End If

            If bMove Then
                Dim bRenamed As Boolean
                Dim iCount As Integer

                'Create destination directory
                If Data(4) = "1" Then
                    Dim sDir As String = Path.GetDirectoryName(sDestination)
                    ' For a pattern, Data(2) is itself the target directory, so that directory is
                    ' created instead of its parent.
                    If Data(1).Contains("*") Or Data(1).Contains("?") Then
                        sDir = sDestination
                    End If
                    If DirectoryExists(sDir) = False Then
                        Directory.CreateDirectory(sDir)
                        LogMessage("Created directory [" & sDir & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                    End If
                End If

                'Rename destination if it exists
                bRenamed = False
                ' Each candidate name is built from Data(2), not from the previous candidate, so
                ' suffixes do not pile up. Example: if "report.txt" and "report_1.txt" exist, the
                ' file goes to "report_2.txt".
                If Data(7) = "1" AndAlso FileExists(sDestination) Then
                    Dim iIndex As Integer = 1
                    sDestination = Path.Combine(Path.GetDirectoryName(Data(2)), Path.GetFileNameWithoutExtension(Data(2)) & "_" & iIndex.ToString & Path.GetExtension(Data(2)))
                    Do While FileExists(sDestination)
                        iIndex += 1
                        sDestination = Path.Combine(Path.GetDirectoryName(Data(2)), Path.GetFileNameWithoutExtension(Data(2)) & "_" & iIndex.ToString & Path.GetExtension(Data(2)))
                    Loop
                    bRenamed = True
                End If

                iCount = 0
                If Data(1).Contains("*") Or Data(1).Contains("?") Then
                    Dim diSource As New DirectoryInfo(Path.GetDirectoryName(Data(1)))
                    ' GetFiles applies the file-name part of Data(1) as a pattern inside its
                    ' directory. No matches means nothing is moved and 0 files are reported.
                    Dim fiFiles As FileInfo() = diSource.GetFiles(Path.GetFileName(Data(1)))
                    For Each fiFile As FileInfo In fiFiles
                        ' A target that exists with overwrite off is logged and skipped, the other
                        ' files still move, and only the moved files are counted.
                        If FileExists(sDestination & "\" & fiFile.Name) And Data(3) = "0" Then
                            LogMessage(">>> ERROR: destination file [" & sDestination & "\" & fiFile.Name & "] exists and OVERWRITE=OFF", LogMessageEnum.eError, True)
                        Else
                            If FileExists(sDestination & "\" & fiFile.Name) And Data(3) = "1" Then
                                File.Delete(sDestination & "\" & fiFile.Name)
                            End If
                            Dim sFileSize As String
                            Dim fiInfo As New FileInfo(fiFile.FullName)
                            lSize = fiInfo.Length
                            ' Int truncates, so MB is used from 1 MiB up and KB from 1 KiB up.
                            ' Example: 1,572,864 bytes shows as 1.5 MB and 2048 bytes as 2 KB.
                            If Int(fiInfo.Length / 1024 / 1024) > 0 Then
                                sFileSize = Math.Round(fiInfo.Length / 1024 / 1024, 2, MidpointRounding.AwayFromZero).ToString & " MB"
                            ElseIf Int(fiInfo.Length / 1024) > 0 Then
                                sFileSize = Math.Round(fiInfo.Length / 1024, 2, MidpointRounding.AwayFromZero).ToString & " KB"
                            Else
                                sFileSize = fiInfo.Length.ToString & " Bytes"
                            End If
                            LogMessage("Moving file [" & fiFile.FullName & "] to [" & sDestination & "\" & fiFile.Name & "] (" & sFileSize & ") ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                            dStart = DateTime.Now
                            _FileMove(fiFile.FullName, sDestination & "\" & fiFile.Name, True)
                            ' DateDiff counts whole seconds, so a move that takes under a second
                            ' logs no speed. Example: 10,485,760 bytes in 4 seconds gives 2560
                            ' kBps.
                            lSeconds = DateDiff(DateInterval.Second, dStart, DateTime.Now)
                            If lSeconds > 0 Then
                                sSpeed = Math.Round(CDbl(lSize) / CDbl(lSeconds) / 1024, 2, MidpointRounding.AwayFromZero).ToString
                            Else
                                sSpeed = ""
                            End If
                            If sSpeed <> "0" And sSpeed <> "" Then
                                sSpeed += " kBps"
                            End If
                            If sSpeed <> "" Then
                                sSpeed = " (" & sSpeed & ")"
                            End If
                            LogMessage(" • moved [" & fiFile.FullName & "] to [" & sDestination & "\" & fiFile.Name & "]" & sSpeed, LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                            iCount += 1
                        End If
                    Next
                Else
                    Dim sFileSize As String
                    Dim fiInfo As New FileInfo(Data(1))
                    lSize = fiInfo.Length
                    If Int(fiInfo.Length / 1024 / 1024) > 0 Then
                        sFileSize = Math.Round(fiInfo.Length / 1024 / 1024, 2, MidpointRounding.AwayFromZero).ToString & " MB"
                    ElseIf Int(fiInfo.Length / 1024) > 0 Then
                        sFileSize = Math.Round(fiInfo.Length / 1024, 2, MidpointRounding.AwayFromZero).ToString & " KB"
                    Else
                        sFileSize = fiInfo.Length.ToString & " Bytes"
                    End If
                    LogMessage("Moving file [" & Data(1) & "] to [" & sDestination & "] (" & sFileSize & ") ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                    ' bRenamed is set only in rename mode, so this line reports the suffixed name
                    ' chosen above.
                    If bRenamed Then
                        LogMessage(" • outputfile exists, renamed to: " & Path.GetFileName(sDestination), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                    End If
                    dStart = DateTime.Now
                    _FileMove(Data(1), sDestination, True)
                    lSeconds = DateDiff(DateInterval.Second, dStart, DateTime.Now)
                    If lSeconds > 0 Then
                        sSpeed = Math.Round(CDbl(lSize) / CDbl(lSeconds) / 1024, 2, MidpointRounding.AwayFromZero).ToString
                    Else
                        sSpeed = ""
                    End If
                    If sSpeed <> "0" And sSpeed <> "" Then
                        sSpeed += " kBps"
                    End If
                    If sSpeed <> "" Then
                        sSpeed = " (" & sSpeed & ")"
                    End If
                    LogMessage(" • moved [" & Data(1) & "] to [" & sDestination & "]" & sSpeed, LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                    iCount = 1
                End If

                ' A single-file move always reports one file. A pattern move reports the counted
                ' total, which can be 0.
                If iCount = 1 Then
                    LogMessage("1 file moved successfully", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                Else
                    LogMessage(iCount.ToString & " files moved successfully", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                End If
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

#End Region

End Module
