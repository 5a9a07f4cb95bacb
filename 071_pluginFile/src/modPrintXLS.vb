''' <summary>
''' Prints an Excel file through clsExcelFile after logging the job settings taken from Data: the
''' file in Data(1), the worksheet in Data(2) (empty means the whole workbook), pages per sheet in
''' Data(3) and the print target in Data(4).
''' </summary>
Friend Module modPrintXLS

    Friend Sub RunPrintXLS(ByVal Data() As String, ByVal orgData() As String)
        Dim oPrint As New clsExcelFile

        Try
            LogMessage("-- Printing XLS file [" & Data(1) & "] ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            If Data(2) = "" Then
                LogMessage(" • printing complete workbook", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            Else
                LogMessage(" • printing worksheet " & Data(2), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            End If
            LogMessage(" • pages per sheet: " & Data(3), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            LogMessage(" • printing to " & Data(4), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

            ' Done is logged only when PrintDocument returns True; a False result produces no
            ' message here.
            If oPrint.PrintDocument(Data(1), Data(2), Data(3), Data(4)) Then
                LogMessage("-- Done", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        Finally
            oPrint = Nothing
        End Try
    End Sub

End Module
