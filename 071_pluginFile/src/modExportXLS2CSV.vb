Imports System.IO

Module modExportXLS2CSV
    ''' <summary>
    ''' Data(1) source workbook, 2 target CSV, 3 overwrite, 4 create folder, 5 sheet ("" = default),
    ''' 6 "CUSTOM" to use separator Data(7), 8 "1" drops the first line, 9 append, 10 always quote,
    ''' 11/12 skip-rows flag and list, 13/14 skip-columns flag and list.
    ''' </summary>
    Friend Sub RunExportXLS2CSV(Data() As String, orgData() As String)
        Dim xlsFile As clsExcelFile
        Dim tempFile As String = ""
        Dim usedFile As String = Data(1)
        Try
            'check if quote mark is not set to prevent null entry
            If Data(10) = "" Then Data(10) = "0"

            'delete existing file if the case
            If Data(3) = "1" And FileExists(Data(2)) And Data(9) = "0" Then
                File.Delete(Data(2))
            ElseIf Data(3) = "0" And FileExists(Data(2)) And Data(9) = "0" Then
                LogMessage("File [" & Data(2) & "] exists and OVERWRITE=off, aborting...", LogMessageEnum.eError, True)
                Exit Sub
            End If

            'create directory if it doesn't exist
            If Not DirectoryExists(Path.GetDirectoryName(Data(2))) And Data(4) = "1" Then
                Directory.CreateDirectory(Path.GetDirectoryName(Data(2)))
            End If

            If Data(5) <> "" Then
                LogMessage("-- Opening workbook [" & Data(1) & "] and selecting worksheet [" & Data(5) & "].....", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            Else
                LogMessage("-- Opening workbook [" & Data(1) & "] and selecting default worksheet.....", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            End If
            If Data(11) = "1" Then LogMessage(" • skipping rows " & Data(12), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            If Data(13) = "1" Then LogMessage(" • skipping columns " & Data(14), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            If Data(10) = "1" Then LogMessage(" • always quote values is ON", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

            xlsFile = New clsExcelFile
            Dim tmpSheet As String = Data(5)

            ' Unreadable formats are converted to a temporary copy, which is opened at "Sheet1";
            ' an empty result ends the step, and Finally still cleans up.
            If Not xlsFile.CanReadDocument(Data(1)) Then
                Dim s As String = xlsFile.ConvertFile(Data(1), Data(5))
                If s <> "" Then
                    usedFile = s
                    tmpSheet = "Sheet1"
                Else
                    Exit Sub
                End If
            End If

            If xlsFile.OpenDocument(usedFile, tmpSheet, False) Then
                'get temp file
                tempFile = Path.GetTempFileName

                'Export to CSV
                If Data(6) <> "CUSTOM" Then 'use default SAtWS separator (,) 
                    If Data(9) = "1" And FileExists(Data(2)) Then
                        LogMessage(" • Exporting (append) to [" & Data(2) & "]...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                    Else
                        LogMessage(" • Exporting to [" & Data(2) & "]...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                    End If

                    If xlsFile.Export2CSV(tempFile, Data(5), Data(11), Data(12), Data(13), Data(14), "", Data(10)) Then
                        Using reader As New StreamReader(tempFile, Text.Encoding.Default)
                            ' Data(9) is converted to the Boolean append argument: "1" appends,
                            ' "0" truncates, other text throws and is caught below.
                            Using writer As New StreamWriter(Data(2), Data(9), Text.Encoding.Default)
                                If Data(8) = "1" Then reader.ReadLine() 'skip first line (headers)

                                While Not reader.EndOfStream
                                    ' WriteLine ends every copied line with a newline, so a later
                                    ' append starts on a fresh line.
                                    writer.WriteLine(reader.ReadLine())
                                End While
                            End Using
                        End Using
                        LogMessage("-- Export complete", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                    Else
                        LogMessage(">>> ERROR: File not exported!", LogMessageEnum.eError, True)
                    End If
                Else 'use custom separator
                    If Data(9) = "1" And FileExists(Data(2)) Then
                        LogMessage(" • Exporting (append) to [" & Data(2) & "] using custom separator [" & Data(7) & "]...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                    Else
                        LogMessage(" • Exporting to [" & Data(2) & "] using custom separator [" & Data(7) & "]...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                    End If

                    ' Exceptions in the custom-separator export end here: nothing is logged, and
                    ' Finally still removes the temporary files.
                    Try
                        If xlsFile.Export2CSV(tempFile, Data(5), Data(11), Data(12), Data(13), Data(14), Data(7), Data(10)) Then

                            Using reader As New StreamReader(tempFile, Text.Encoding.Default)
                                Using writer As New StreamWriter(Data(2), Data(9), Text.Encoding.Default)
                                    If Data(8) = "1" Then reader.ReadLine() 'skip first line (headers)
                                    While Not reader.EndOfStream
                                        writer.WriteLine(reader.ReadLine())
                                    End While
                                End Using
                            End Using

                            LogMessage("-- Export complete", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                        Else
                            LogMessage(">>> ERROR: File not exported!", LogMessageEnum.eError, True)
                        End If
                    Catch ex As Exception
                    End Try
                End If

            Else
                LogMessage(">>> ERROR opening workbook", LogMessageEnum.eError, True)
            End If

        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
            Exit Sub
        Finally
            ' usedFile differs from Data(1) only after a conversion, so only the converted copy is
            ' deleted, never the source.
            If usedFile <> Data(1) Then
                File.Delete(usedFile)
            End If
            ' tempFile stays "" when the workbook did not open, hence the existence check.
            If FileExists(tempFile) Then
                File.Delete(tempFile)
            End If
            xlsFile = Nothing
        End Try
    End Sub
End Module
