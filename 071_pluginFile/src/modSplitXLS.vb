' Splits an Excel workbook opened through clsExcelFile from Data(1). With ALL, every sheet goes to
' its own document; with SPECIFIC, only the sheet named in Data(3) is extracted. Both modes pass
' Data(4) and Data(5) as the destination arguments, and errors are logged, not rethrown.
Option Strict On
Option Explicit On
Module modSplitXLS
    Friend Sub RunSplitXLS(Data() As String, orgData() As String)
        Dim excelFile As New clsExcelFile
        Try
            excelFile.OpenDocument(Data(1), "", False)
            ' Any other Data(2) value does nothing after opening, yet "-- Done" is still logged.
            Select Case Data(2)
                Case "ALL"
                    modCommon.LogMessage("-- Splitting all sheets in [" & Data(1) & "] to separate documents...", modCommon.LogMessageEnum.eNormal, CBool(modCommon.gSettingsRuntime.Rows(0).Item("AutoLog")))
                    excelFile.SplitSheets(Data(4), Data(5))
                Case "SPECIFIC"
                    modCommon.LogMessage("-- Extracting sheet [" & Data(3) & "] from [" & Data(1) & "] to [" & Data(4) & "]...", modCommon.LogMessageEnum.eNormal, CBool(modCommon.gSettingsRuntime.Rows(0).Item("AutoLog")))
                    excelFile.ExtractSheet(Data(3), Data(4), Data(5))
            End Select
            modCommon.LogMessage("-- Done", modCommon.LogMessageEnum.eNormal, CBool(modCommon.gSettingsRuntime.Rows(0).Item("AutoLog")))
        Catch ex As Exception
            modCommon.LogMessage(">>> ERROR in " & modCommon.gCommandName & ": " & ex.Message, modCommon.LogMessageEnum.eError, True)
        Finally
            excelFile = Nothing
        End Try
    End Sub
End Module
