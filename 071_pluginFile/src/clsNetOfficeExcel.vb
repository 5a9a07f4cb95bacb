''' <summary>
''' Drives Excel through NetOffice for one workbook at a time. InitExcel must run first to create
''' the application with alerts off. OpenDocument then loads the workbook that SaveDocument,
''' ExecuteMacro and Export2PDF act on. CloseExcel ends the session. The application and the
''' workbook are held in two fields that all calls share, and every function catches exceptions and
''' returns False rather than throwing.
''' </summary>
Public Class clsNetOfficeExcel
    Private myExcel As NetOffice.ExcelApi.Application
    Private myWorkbook As NetOffice.ExcelApi.Workbook

    Public Function InitExcel() As Boolean
        Try
            myExcel = New NetOffice.ExcelApi.Application()
            ' With alerts off, SaveAs and Close do not stop on a dialog, and Excel takes the
            ' default answer instead.
            myExcel.DisplayAlerts = False
            Return True
        Catch ex As Exception
            LogMessage(">>> ERROR in InitExcel: " + ex.Message, LogMessageEnum.eError, True)
        End Try
        Return False
    End Function

    Public Function OpenDocument(strFilename As String) As Boolean
        Try
            ' Opens with UpdateLinks False and ReadOnly False, so the workbook can be saved back
            ' in place; if InitExcel has not run, myExcel is Nothing and the error is logged.
            myWorkbook = myExcel.Workbooks.Open(strFilename, False, False)
            Return True
        Catch ex As Exception
            LogMessage(">>> ERROR in OpenDocument: " + ex.Message, LogMessageEnum.eError, True)
        End Try
        Return False
    End Function

    Public Function SaveDocument(strFilename As String) As Boolean
        Try
            ' An empty name saves under the workbook's current name and format; otherwise the
            ' extension picks the format.
            If strFilename = "" Then
                myWorkbook.Save()
            Else
                Dim ext As String = System.IO.Path.GetExtension(strFilename).ToUpper
                Dim ft As NetOffice.ExcelApi.Enums.XlFileFormat
                ' Example: "report.xlsx" becomes ".XLSX" and gets the Open XML workbook format,
                ' ".xls" gets the Excel 8 format, and any other extension, including none, gets
                ' the macro-enabled format.
                Select Case ext
                    Case ".XLS" : ft = NetOffice.ExcelApi.Enums.XlFileFormat.xlExcel8
                    Case ".XLSX" : ft = NetOffice.ExcelApi.Enums.XlFileFormat.xlOpenXMLWorkbook
                    Case Else : ft = NetOffice.ExcelApi.Enums.XlFileFormat.xlOpenXMLWorkbookMacroEnabled
                End Select

                myWorkbook.SaveAs(strFilename, ft)
            End If

            Return True
        Catch ex As Exception
            LogMessage(">>> ERROR in SaveDocument: " + ex.Message, LogMessageEnum.eError, True)
        End Try
        Return False
    End Function

    Public Function ExecuteMacro(strMacroname As String) As Boolean
        Try
            myExcel.Run(strMacroname)
            Return True
        Catch ex As Exception
            LogMessage(">>> ERROR in ExecuteMacro: " + ex.Message, LogMessageEnum.eError, True)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Data is not read here. Only sheets named "Arbchef 200" are exported, each to a numbered
    ''' file: c:\output1.pdf for the first, c:\output2.pdf for the next.
    ''' </summary>
    Public Function Export2PDF(Data As String()) As Boolean
        Try
            Dim iCounter As Integer = 1
            For Each x As NetOffice.ExcelApi.Worksheet In myWorkbook.Worksheets
                If x.Name = "Arbchef 200" Then
                    ' When the running Excel does not expose ExportAsFixedFormat, the sheet is
                    ' skipped with a logged error, but the function still returns True.
                    If x.EntityIsAvailable("ExportAsFixedFormat") Then
                        LogMessage("Exporting [" + x.Name + "]...", LogMessageEnum.eNormal, True)
                        x.ExportAsFixedFormat(NetOffice.ExcelApi.Enums.XlFixedFormatType.xlTypePDF, "c:\output" + iCounter.ToString + ".pdf", NetOffice.ExcelApi.Enums.XlFixedFormatQuality.xlQualityStandard)
                        iCounter += 1
                    Else
                        LogMessage(">>> ERROR: Export to PDF not supported by Excel!", LogMessageEnum.eError, True)
                    End If
                End If
            Next
            Return True
        Catch ex As Exception
            ' An exception with a blank message is not logged, but False is still returned.
            If ex.Message.Trim <> "" Then LogMessage(">>> ERROR in Export2PDF: " + ex.Message, LogMessageEnum.eError, True)
            Return False
        End Try
    End Function

    Public Sub CloseExcel()
        Try
            ' A failure in Close or Quit is ignored; the Finally block still clears the workbook
            ' and disposes the application proxy.
            myWorkbook.Close()
            myExcel.Quit()
        Catch ex As Exception
            ' oh well...
        Finally
            myWorkbook = Nothing
            myExcel.Dispose()
        End Try


    End Sub


End Class
