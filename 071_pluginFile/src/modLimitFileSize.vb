' Trims a text file to a line count or a size in KB, using values from Data: Data(1) is the path,
' Data(2) the limit, Data(3) "LINES" or "SIZE" and Data(4) "START" or "END". RunLimitFileSize
' measures the file with GetNumLines and GetFileSize and passes the work to LimitLines or
' LimitSize. Each of those writes the lines to keep into a temporary file, closes both streams,
' copies the temporary file over the original and deletes it. Every method catches and logs its
' own exceptions rather than throwing them.
Imports System.IO

Module modLimitFileSize

#Region "Subs and Functions"

    ''' <summary>
    ''' A non-numeric Data(2) or a missing Data element ends in the Catch below and is only logged.
    ''' A Data(3) other than LINES or SIZE leaves the file untouched, and so does a Data(4) other
    ''' than START or END under LINES.
    ''' </summary>
    Friend Sub RunLimitFileSize(Data() As String, orgData() As String)
        Try
            Dim iNumLines As Integer = 0
            Dim lngFileSize As Long = 0
            Dim iStart As Integer = 0

            'Check if file exists
            If FileExists(Data(1)) = False Then
                LogMessage("File [" & Data(1) & "] not found!", LogMessageEnum.eError, True)
                Exit Sub
            End If

            'Get number of lines in file
            iNumLines = GetNumLines(Data(1))

            'Get file size(KB)
            lngFileSize = GetFileSize(Data(1))

            Select Case Data(3)

                Case "LINES"

                    Select Case Data(4)
                        Case "START"
                            LogMessage("-- Limiting file [" & Data(1) & "] to " & Data(2) & " lines, starting from beginning of Global.System.IO.File...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                            LogMessage(" • filesize:" & lngFileSize.ToString & " kb (" & iNumLines.ToString & " lines)", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                            If iNumLines > Integer.Parse(Data(2)) Then
                                LimitLines(iNumLines - Integer.Parse(Data(2)), -1, Data)
                                LogMessage(" • " & (iNumLines - Integer.Parse(Data(2))).ToString & " lines removed from file", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                            Else
                                LogMessage(" • file only contains " & iNumLines.ToString & " lines. Nothing to do.", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                            End If
                        Case "END"
                            LogMessage("-- Limiting file [" & Data(1) & "] to " & Data(2) & " lines, starting from end of Global.System.IO.File...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                            LogMessage(" • filesize:" & lngFileSize.ToString & " kb (" & iNumLines.ToString & " lines)", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                            If iNumLines > Integer.Parse(Data(2)) Then
                                ' A start of 0 skips nothing, because skipping only runs above 0.
                                ' This keeps the first Data(2) lines and drops the rest from the
                                ' end.
                                LimitLines(0, Integer.Parse(Data(2)), Data)
                                LogMessage(" • " & (iNumLines - Integer.Parse(Data(2))).ToString & " lines removed from file", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                            Else
                                LogMessage(" • file only contains " & iNumLines.ToString & " lines. Nothing to do.", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                            End If
                    End Select

                Case "SIZE"

                    Select Case Data(4)
                        Case "START"
                            LogMessage("-- Limiting file [" & Data(1) & "] to " & Data(2) & " kb, starting from beginning of Global.System.IO.File...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                        Case "END"
                            LogMessage("-- Limiting file [" & Data(1) & "] to " & Data(2) & " kb, starting from end of Global.System.IO.File...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                    End Select

                    LogMessage(" • filesize:" & lngFileSize.ToString & " kb (" & iNumLines.ToString & " lines)", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

                    ' The comparison uses the whole-KB figure from GetFileSize, so a file whose
                    ' size rounds to the limit is not trimmed. LimitSize receives that rounded
                    ' size.
                    If lngFileSize > CLng(Data(2)) Then
                        LimitSize(CInt(lngFileSize), Data)
                    Else
                        LogMessage(" • file is already smaller then " & Data(2) & " kb. Nothing to do.", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                    End If

            End Select
        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    ''' <summary>
    ''' iStart above 0 is the number of lines to skip. iEnd is the most lines to copy, and -1 means
    ''' all of them.
    ''' </summary>
    Private Sub LimitLines(iStart As Integer, iEnd As Integer, Data() As String)
        Dim sTmpFile As String = ""
        Try
            sTmpFile = Path.GetTempFileName
            ' Both streams use Encoding.Default, and WriteLine ends every kept line with the
            ' writer's newline, so the original line endings are not kept.
            Using srSrc As New StreamReader(Data(1), System.Text.Encoding.Default)
                Using swDst As New StreamWriter(sTmpFile, False, System.Text.Encoding.Default)
                    Dim icount As Integer = 0
                    'Move to startindex
                    If iStart > 0 Then
                        ' Skipping also stops at end of file, so an iStart at or above the line
                        ' count leaves nothing to copy and the file ends up empty.
                        Do Until srSrc.EndOfStream Or icount >= iStart
                            srSrc.ReadLine()
                            icount += 1
                        Loop
                    End If
                    'Copy all lines between start- & endindex
                    icount = 0
                    Do Until srSrc.EndOfStream
                        swDst.WriteLine(srSrc.ReadLine)
                        icount += 1
                        If iEnd <> -1 And icount >= iEnd Then
                            Exit Do
                        End If
                    Loop
                End Using
            End Using
            ' The copy runs only after both Using blocks have closed their streams, so the reader
            ' no longer holds the source open while it is overwritten.
            _FileCopy(sTmpFile, Data(1), True)
            File.Delete(sTmpFile)
        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        Finally
            ' Removes the temporary file when an exception skipped the delete above. sTmpFile
            ' stays empty if GetTempFileName itself failed.
            If sTmpFile <> "" AndAlso File.Exists(sTmpFile) Then File.Delete(sTmpFile)
        End Try
    End Sub

    ''' <summary>
    ''' fSize is the current size in whole KB. Sizes in this method are the character count of the
    ''' lines read, joined without line breaks, divided by 1024 and rounded by "N0", so they only
    ''' approximate bytes on disk. START drops the head and keeps the rest, and END keeps the head.
    ''' </summary>
    Private Sub LimitSize(fSize As Integer, Data() As String)
        Dim sTmpFile As String = ""
        Try
            sTmpFile = Path.GetTempFileName
            Using srSrc As New StreamReader(Data(1), System.Text.Encoding.Default)
                Using swDst As New StreamWriter(sTmpFile, False, System.Text.Encoding.Default)
                    Dim sHold As String = ""
                    ' KB to remove. Example: fSize 50 with Data(2) = 20 gives 30. The log line
                    ' below reports this computed value, not a measured one.
                    Dim iSizeKb As Integer = fSize - Integer.Parse(Data(2))
                    Dim sLine As String = ""
                    'Move to startindex
                    If Data(4) = "START" Then
                        Do Until srSrc.EndOfStream
                            sHold += srSrc.ReadLine
                            ' The line that pushes the total past iSizeKb has already been read,
                            ' so it is dropped along with the lines before it.
                            If CInt((sHold.Length / 1024).ToString("N0")) > iSizeKb Then
                                Exit Do
                            End If
                        Loop
                    End If
                    'Copy all lines till size is reached
                    sHold = ""
                    Do Until srSrc.EndOfStream
                        sLine = srSrc.ReadLine
                        swDst.WriteLine(sLine)
                        sHold += sLine
                        ' Only END stops early, once the written text reaches Data(2) KB. The line
                        ' that reaches it is already written and is kept.
                        If Data(4) = "END" And CInt((sHold.Length / 1024).ToString("N0")) >= Integer.Parse(Data(2)) Then Exit Do
                    Loop
                    LogMessage(" • " & iSizeKb.ToString & " kb removed from file", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                End Using
            End Using
            _FileCopy(sTmpFile, Data(1), True)
            File.Delete(sTmpFile)
        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        Finally
            If sTmpFile <> "" AndAlso File.Exists(sTmpFile) Then File.Delete(sTmpFile)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the whole file once to count its lines. An empty file gives 0, and so does a read
    ''' error after it is logged.
    ''' </summary>
    Private Function GetNumLines(strFilename As String) As Integer
        Try
            Dim iNumLines As Integer = 0
            Using srSrc As New StreamReader(strFilename, System.Text.Encoding.Default)
                Do Until srSrc.EndOfStream
                    srSrc.ReadLine()
                    iNumLines += 1
                Loop
            End Using
            Return iNumLines
        Catch ex As Exception
            LogMessage(">>> ERROR in GetNumLines: " & ex.Message, LogMessageEnum.eError, True)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Returns the length in whole KB, rounded by the "N0" format: 3000 bytes is 2.93 KB and
    ''' becomes 3. After a logged error the function ends without a Return and therefore gives 0.
    ''' </summary>
    Private Function GetFileSize(strFilename As String) As Long
        Try
            Dim fInfo As New FileInfo(strFilename)
            Return CLng((fInfo.Length / 1024).ToString("N0"))
        Catch ex As Exception
            LogMessage(">>> ERROR in GetFileSize: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Function

#End Region

End Module
