''' <summary>
''' Converts an Excel workbook to PDF through clsExcelFile, applying the same overwrite and
''' folder-creation rules as the Word export before opening the file. Data(1) is the workbook
''' opened, Data(2) the PDF target, and the whole Data array goes to Export2PDF.
''' </summary>
Module modExportXLS2PDF
    Friend Sub RunExportXLS2PDF(Data() As String, orgData() As String)
        Dim xlsFile As New clsExcelFile

        Try
            'delete existing file if the case
            If Data(3) = "1" And FileExists(Data(2)) Then
                System.IO.File.Delete(Data(2))

            ElseIf Data(3) = "0" And FileExists(Data(2)) Then
                LogMessage("File [" & Data(2) & "] exists and OVERWRITE=off, aborting...", LogMessageEnum.eError, True)
                Exit Sub
            End If

            'create directory if it doesn't exist
            If Not DirectoryExists(System.IO.Path.GetDirectoryName(Data(2))) And Data(4) = "1" Then
                System.IO.Directory.CreateDirectory(System.IO.Path.GetDirectoryName(Data(2)))
            End If

            LogMessage("Opening workbook [" & Data(1) & "].....", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            ' Only logged here; the whole Data array, Data(7) included, is passed on to
            ' Export2PDF.
            If Data(7) = "1" Then LogMessage(" • Include Hidden is ON", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

            If xlsFile.OpenDocument(Data(1), "", False) Then
                If xlsFile.Export2PDF(Data) Then
                    LogMessage("Export complete.", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                Else
                    LogMessage(">>> ERROR: File not exported!", LogMessageEnum.eError, True)
                End If
            Else
                LogMessage(">>> ERROR opening workbook", LogMessageEnum.eError, True)
            End If

        Catch ex As Exception
            ' Exit Sub inside Catch still runs the Finally block.
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
            Exit Sub
        Finally
            xlsFile = Nothing
        End Try
    End Sub
End Module
