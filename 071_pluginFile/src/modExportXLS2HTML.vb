Module modExportXLS2HTML
    ''' <summary>
    ''' Data(1) source workbook, 2 target HTML, 3 overwrite, 4 create folder, 5 sheet ("" =
    ''' default), 7/8 skip-rows flag and list, 9/10 skip-columns flag and list.
    ''' </summary>
    Friend Sub RunExportXLS2HTML(Data() As String, orgData() As String)
        ' Starts as Nothing so Finally can run even if an exception comes before construction.
        Dim xlsFile As clsExcelFile = Nothing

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

            LogMessage("-- Exporting workbook [" & Data(1) & "] to HTML [" & Data(2) & "].....", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            If Data(5) <> "" Then
                LogMessage(" • selecting worksheet [" & Data(5) & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            Else
                LogMessage(" • selecting default worksheet", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            End If
            If Data(7) = "1" Then LogMessage(" • skipping rows " & Data(8), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            If Data(9) = "1" Then LogMessage(" • skipping columns " & Data(10), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            xlsFile = New clsExcelFile

            If xlsFile.OpenDocument(Data(1), Data(5), False) Then
                If xlsFile.Export2HTML(Data(2), Data(5), Data(7), Data(8), Data(9), Data(10)) Then
                    LogMessage("-- Export complete", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                Else
                    LogMessage(">>> ERROR: File not exported!", LogMessageEnum.eError, True)
                End If
            Else
                LogMessage(">>> ERROR opening workbook", LogMessageEnum.eError, True)
            End If

        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
            Exit Sub
        Finally
            xlsFile = Nothing
        End Try
    End Sub
End Module
