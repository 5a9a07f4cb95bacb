' Opens an Excel workbook through clsNetOfficeExcel, runs each macro listed in Data(6), and saves
' the workbook. Before opening, it prepares the optional save target Data(2). An existing file
' there is deleted when Data(3) is "1", and the command stops when Data(3) is "0". The folder is
' created when Data(4) is "1". The Finally block closes Excel on every exit, including the stop
' for an existing file.
Imports System.IO

Module modExcelRunMacro

    Sub ExcelRunMacro(ByVal Data() As String, ByVal orgData() As String)

        'syntax
        'excelrunmacro=FILENAME;CONVERTTOFILENAME;OVERWRITEEXISTING;CREATEOUTDIR;SHEETINDEX;ONLYSHEET;MACRO

        Dim oclsExcel As New clsNetOfficeExcel
        Try

            If Data(2) <> "" Then
                ' Any Data(3) value other than "1" or "0" leaves an existing file in place and
                ' carries on.
                If Data(3) = "1" And FileExists(Data(2)) Then
                    File.Delete(Data(2))
                ElseIf Data(3) = "0" And FileExists(Data(2)) Then
                    LogMessage("File [" & Data(2) & "] exists and OVERWRITE=off, aborting...", LogMessageEnum.eError, True)
                    Exit Sub
                End If

                'CREATE DIR IF NEEDED
                If Not DirectoryExists(Path.GetDirectoryName(Data(2))) And Data(4) = "1" Then
                    Directory.CreateDirectory(Path.GetDirectoryName(Data(2)))
                End If
            End If

            LogMessage("-- Opening workbook [" & Data(1) & "] .....", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))


            ' This replaces the instance created at declaration, and the Finally block closes
            ' whichever instance is held at that point.
            oclsExcel = New clsNetOfficeExcel
            ' AndAlso skips OpenDocument when InitExcel fails. Either failure skips the macros and
            ' the save without an error message, and "Done" is still logged.
            If oclsExcel.InitExcel AndAlso oclsExcel.OpenDocument(Data(1)) Then

                Dim _macros = Data(6).Split(";"c)
                For Each _macro In _macros
                    ' Blank entries are skipped, so "A;;B" runs A and then B.
                    If _macro.Trim <> "" Then
                        LogMessage(" • running macro [" & _macro & "] ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                        oclsExcel.ExecuteMacro(_macro)
                    End If
                Next

                If oclsExcel.SaveDocument(Data(2)) Then
                    If Data(2) <> "" Then
                        LogMessage(" • saved document to [" & Data(2) & "] ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                    Else
                        LogMessage(" • workbook saved", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                    End If
                End If

            End If

            LogMessage("-- Done", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        Finally
            oclsExcel.CloseExcel()
            oclsExcel = Nothing
        End Try

    End Sub


End Module
