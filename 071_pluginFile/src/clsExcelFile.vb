' Loads spreadsheet files with GemBox and prints them, converts them, splits them into per-sheet
' files, or exports them to PDF, HTML or CSV. ExcelFile.Load in OpenDocument, CanReadDocument or
' PrintDocument fills gemboxFile, and the split, extract and export methods work on that loaded
' workbook. The export methods need OpenDocument to have run first, because it alone sets
' gemboxSheet, which they use when no sheet name is given. ConvertFile works separately: it reads
' a sheet through an OLEDB query and rewrites it as a new .xlsx file through clsExcel. Errors are
' logged and reported through a False or empty return value rather than thrown.
Imports System.IO
Imports GemBox.Spreadsheet

Friend Class clsExcelFile
    ''' <summary>
    ''' Holds the workbook from the most recent Load; each later Load replaces it. Row and column
    ''' removals by the export methods change only this copy in memory, not the file on disk.
    ''' </summary>
    Private gemboxFile As ExcelFile

    ''' <summary>
    ''' Default sheet for the exports when they get an empty sheet name; only OpenDocument assigns
    ''' it.
    ''' </summary>
    Private gemboxSheet As ExcelWorksheet

    ''' <summary>
    ''' Registers the library licence read under the "GemBoxSpreadsheet" key. If that fails, the
    ''' error is logged and the instance is still created.
    ''' </summary>
    Public Sub New()
        Try
            SpreadsheetInfo.SetLicense(ReadSerial("GemBoxSpreadsheet"))
        Catch ex As Exception
            LogMessage(">>> ERROR: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub
    ''' <summary>
    ''' Returns True once the print job is handed to sPrinterName. A missing sheet, a non-numeric
    ''' sPagesPerSheet or any load or print error is logged and gives False.
    ''' </summary>
    Public Function PrintDocument(sDocName As String, sSheetName As String, sPagesPerSheet As String, sPrinterName As String) As Boolean
        Dim blnFound As Boolean
        Try
            gemboxFile = ExcelFile.Load(sDocName)
            Dim oPrintOptions As PrintOptions
            oPrintOptions = New PrintOptions()
            ' Starts by printing every sheet and narrows to the active sheet only when a named
            ' sheet is found below.
            oPrintOptions.SelectionType = SelectionType.EntireFile
            oPrintOptions.PagesPerSheet = Integer.Parse(sPagesPerSheet)

            If sSheetName <> "" Then
                blnFound = False
                For Each ws In gemboxFile.Worksheets
                    If ws.Name = sSheetName Then
                        ' Making the match the active worksheet is what SelectionType.ActiveSheet
                        ' then prints.
                        gemboxFile.Worksheets.ActiveWorksheet = ws
                        oPrintOptions.SelectionType = SelectionType.ActiveSheet
                        blnFound = True
                        Exit For
                    End If
                Next
                If blnFound = False Then
                    LogMessage(">>> ERROR in PrintXLS: Worksheet [" & sSheetName & "] does not exist!", LogMessageEnum.eError, True)
                    Return False
                End If
            End If

            gemboxFile.Print(sPrinterName, oPrintOptions)
            Return True
        Catch ex As Exception
            LogMessage(">>> ERROR in PrintXLS: " & ex.Message, LogMessageEnum.eError, True)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Tests readability by fully loading the file. A successful check therefore leaves the
    ''' workbook in gemboxFile, and failure is logged only as a warning.
    ''' </summary>
    Public Function CanReadDocument(strFilename As String) As Boolean
        Try
            gemboxFile = ExcelFile.Load(strFilename)
            Return True
        Catch ex As Exception
            LogMessage(">>> WARNING: " & ex.Message, LogMessageEnum.eWarning, True)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns the path of the new .xlsx file, or "" on any failure. The source is read through the
    ''' ACE OLEDB provider, so .xls files the spreadsheet library may not load can still be
    ''' converted.
    ''' </summary>
    Public Function ConvertFile(strFilename As String, strSheetname As String) As String
        Dim oData As DatabaseOLEDB
        oData = New DatabaseOLEDB

        Try
            LogMessage(" • converting inputfile...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

            ' HDR=Yes makes the first sheet row the column names, and Output2Excelfile writes
            ' those names back as the header row.
            oData.DataSource = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & strFilename & ";Extended Properties=""Excel 8.0;HDR=Yes"";"
            If oData.Open = True Then
                Dim dtSchema As DataTable = oData.SchemaTables.Copy
                ' With no sheet requested, the first entry in the provider's schema table is used.
                If strSheetname = "" Then
                    strSheetname = dtSchema.Rows(0).Item("TABLE_NAME").ToString
                Else
                    ' The provider lists sheets with a trailing "$", so a requested "Data"
                    ' matching "Data$" becomes "Data$". Any other name is used as given and may
                    ' match a named range instead.
                    For Each myRow As DataRow In dtSchema.Rows
                        If myRow("TABLE_NAME").ToString = strSheetname & "$" Then
                            strSheetname = strSheetname & "$"
                            Exit For
                        End If
                    Next
                End If
                ' Closing brackets are stripped so the name cannot end the bracketed table
                ' identifier early.
                If oData.QueryTable("SELECT * FROM [" & strSheetname.Replace("]", "") & "]") = True Then
                    Dim strOutputfile As String
                    ' The output goes beside the input, with a 14-digit
                    ' day-month-year-hour-minute-second stamp; for example, "C:\in\book.xls"
                    ' becomes "C:\in\book_convert_<stamp>.xlsx". Stamps only repeat within the
                    ' same second.
                    strOutputfile = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(strFilename), System.IO.Path.GetFileNameWithoutExtension(strFilename) & "_convert_" & Format(Now(), "ddMMyyyyHHmmss") & ".xlsx")
                    If Output2Excelfile(strOutputfile, oData.ReadDataset.Tables(0)) = True Then
                        Return strOutputfile
                    Else
                        Return ""
                    End If
                Else
                    LogMessage(">>> ERROR in ConvertFile: " & oData.ErrorMessage, LogMessageEnum.eError, True)
                    Return ""
                End If
            Else
                LogMessage(">>> ERROR in ConvertFile: " & oData.ErrorMessage, LogMessageEnum.eError, True)
                LogMessage(">>> ERROR in ConvertFile: is Microsoft Access Database Engine 2010 Redistributable installed?", LogMessageEnum.eError, True)
                LogMessage(">>> ERROR in ConvertFile: download link: https://www.microsoft.com/en-us/download/details.aspx?id=13255", LogMessageEnum.eError, True)
                ' Jumping out of the Try still runs Finally first, so the connection is closed
                ' before "" is returned.
                GoTo error_handler
            End If

        Catch ex As Exception
            LogMessage(">>> ERROR in ConvertFile: " & ex.Message, LogMessageEnum.eError, True)
            GoTo error_handler
        Finally
            ' Runs on every exit, including the early Returns, so an opened connection is always
            ' closed.
            If oData.isOpen = True Then oData.Close()
            oData = Nothing
        End Try

        ' ### error handler
error_handler:
        Return ""
    End Function

    ''' <summary>
    ''' Writes the table as one sheet named "Sheet1": column names in row 1 and data from row 2,
    ''' with 1-based columns. Any existing file at strFilename is deleted first.
    ''' </summary>
    Private Function Output2Excelfile(strFilename As String, ByRef myTable As DataTable) As Boolean
        Dim oXLS As clsExcel
        oXLS = New clsExcel

        Try
            If FileExists(strFilename) = True Then File.Delete(strFilename)

            If oXLS.CreateDocument("Sheet1") = False Then Return False

            Dim intColumn As Integer
            Dim intRow As Integer
            Dim strText As String
            Dim intCol As Integer

            intRow = 1
            intCol = 0
            For Each oColumn As DataColumn In myTable.Columns
                intColumn = 1 + intCol
                ' A failed header cell aborts the whole write with False.
                If oXLS.UpdateCell(intRow, intColumn, oColumn.ColumnName, "detect") = False Then
                    Return False
                End If
                intCol += 1
            Next

            intRow = intRow + 1
            For Each row2Objects As DataRow In myTable.Rows
                intCol = 0
                For Each oColumn As DataColumn In myTable.Columns
                    ' Cell values are converted with ToString and trimmed. DBNull values become ""
                    ' through ToString, and "detect" leaves clsExcel to choose the cell type.
                    If row2Objects.Item(oColumn.ColumnName) IsNot Nothing Then
                        strText = row2Objects.Item(oColumn.ColumnName).ToString
                    Else
                        strText = ""
                    End If
                    strText = strText.Trim
                    intColumn = 1 + intCol
                    ' A failed data cell only abandons the rest of that row. Later rows are still
                    ' written and the method can still return True.
                    If oXLS.UpdateCell(intRow, intColumn, strText, "detect") = False Then Exit For
                    intCol += 1
                Next
                intRow = intRow + 1
            Next

            oXLS.SaveDocument(strFilename)
            Return True

        Catch ex As Exception
            LogMessage(">>> ERROR in Output2Excelfile: " & ex.Message, LogMessageEnum.eError, True)
            GoTo error_handler
        Finally
            oXLS = Nothing
        End Try

        ' ### error handler
error_handler:
        Return False
    End Function
    ''' <summary>
    ''' Loads sDocName into gemboxFile and chooses gemboxSheet. Only with bSelectSheet and a
    ''' non-empty sSheetName is a named sheet searched for; otherwise the first worksheet is used. A
    ''' named sheet that is not found is logged and gives False.
    ''' </summary>
    Public Function OpenDocument(sDocName As String, sSheetName As String, bSelectSheet As Boolean) As Boolean
        Try
            gemboxFile = ExcelFile.Load(sDocName)
            If bSelectSheet = True Then
                If sSheetName <> "" Then
                    ' The field itself is the loop variable, so on a match gemboxSheet already
                    ' holds that sheet when True is returned.
                    For Each gemboxSheet In gemboxFile.Worksheets
                        If gemboxSheet.Name = sSheetName Then
                            ' A hidden sheet that is selected by name is made visible in the
                            ' loaded workbook.
                            gemboxSheet.Visibility = SheetVisibility.Visible
                            Return True
                        End If
                    Next
                    LogMessage(">>> ERROR: Worksheet [" & sSheetName & "] not found in [" & sDocName & "]", LogMessageEnum.eError, True)
                    Return False
                Else
                    gemboxSheet = gemboxFile.Worksheets(0)
                End If
            Else
                gemboxSheet = gemboxFile.Worksheets(0)
            End If
            Return True
        Catch ex As Exception
            LogMessage(">>> ERROR in OpenDocument: " & ex.Message, LogMessageEnum.eError, True)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Saves a single named sheet of the loaded workbook to
    ''' strOutputdirectory\strSheetname.strFormat. The extension in strFormat tells the library
    ''' which format to write. A missing sheet is only logged.
    ''' </summary>
    Public Sub ExtractSheet(strSheetname As String, strOutputdirectory As String, strFormat As String)

        Try
            Dim targetFile As New ExcelFile

            For Each oSheet As ExcelWorksheet In gemboxFile.Worksheets
                If oSheet.Name = strSheetname Then
                    targetFile.Worksheets.AddCopy(oSheet.Name, oSheet)
                    targetFile.Save(strOutputdirectory & "\" & strSheetname & "." & strFormat)
                    Exit Sub
                End If
            Next

            LogMessage(">>> ERROR in ExtractSheet: Sheet [" & strSheetname & "] not found!", LogMessageEnum.eError, True)
        Catch ex As Exception
            LogMessage(">>> ERROR in ExtractSheet: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub
    ''' <summary>
    ''' Writes every sheet, hidden ones included, to its own file named after the sheet. An
    ''' exception stops the loop, so files already written remain and the rest are skipped.
    ''' </summary>
    Public Sub SplitSheets(strOutputdirectory As String, strFormat As String)

        Try
            For Each oSheet As ExcelWorksheet In gemboxFile.Worksheets
                LogMessage(" • extracting sheet [" & oSheet.Name & "] to [" & strOutputdirectory & "\" & oSheet.Name & "." & strFormat & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

                Dim targetFile As New ExcelFile
                targetFile.Worksheets.AddCopy(oSheet.Name, oSheet)
                targetFile.Save(strOutputdirectory & "\" & oSheet.Name & "." & strFormat)
            Next

            LogMessage(" • " & gemboxFile.Worksheets.Count.ToString & " sheet(s) extracted", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
        Catch ex As Exception
            LogMessage(">>> ERROR in SplitSheets: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub
    ''' <summary>
    ''' Data is a positional argument array. Index 2 is the PDF path, 5 the image dpi, 6 a semicolon
    ''' list of sheet names, 7 "1" to include hidden sheets, and 8 and 9 the from and to positions.
    ''' Sheets are removed from the loaded workbook before saving, so it is reduced after this call.
    ''' </summary>
    Public Function Export2PDF(ByVal Data() As String) As Boolean
        Dim intFrom As Integer
        Dim intTo As Integer
        Dim intCount As Integer
        Try
            ' set dpi resolution
            If Data(5) = "" Then Data(5) = "72"
            ' An empty or non-numeric dpi falls back to 72, which keeps Integer.Parse below from
            ' throwing.
            If IsNumeric(Data(5)) = False Then Data(5) = "72"

            ' get no. of sheets to export
            intCount = 0
            ' Counts the eligible sheets: visible ones, plus Hidden ones when Data(7) is "1". This
            ' count is the default upper bound of the from/to range.
            For intSheet As Integer = 0 To gemboxFile.Worksheets.Count - 1
                If gemboxFile.Worksheets.Item(intSheet).Visibility = SheetVisibility.Visible Or (Data(7) = "1" And gemboxFile.Worksheets.Item(intSheet).Visibility = SheetVisibility.Hidden) Then
                    intCount += 1
                End If
            Next

            ' set from
            intFrom = 1
            intTo = intCount

            ' set from/to by specifying sheet idx
            If Data(8) <> "" Then intFrom = Integer.Parse(Data(8))
            If Data(9) <> "" Then intTo = Integer.Parse(Data(9))

            ' traverse sheets and remove invisible sheets (when applied) and filter on sheets of choice
            Dim intCounter As Integer
            ' The loop runs backwards so that removing a sheet does not shift the indexes still to
            ' be visited. intCounter therefore starts at the last eligible position and counts
            ' down.
            intCounter = intCount
            For intSheet As Integer = gemboxFile.Worksheets.Count - 1 To 0 Step -1
                If gemboxFile.Worksheets.Item(intSheet).Visibility = SheetVisibility.Visible Or (Data(7) = "1" And gemboxFile.Worksheets.Item(intSheet).Visibility = SheetVisibility.Hidden) Then
                    ' Names are compared case-insensitively by wrapping both sides in semicolons,
                    ' so "Sales;Cost" matches "SALES" but not "Sale". An empty list keeps every
                    ' eligible sheet.
                    If Data(6) = "" Or (Data(6) <> "" And (";" & Data(6).ToUpper & ";").Contains(";" & gemboxFile.Worksheets.Item(intSheet).Name.ToUpper & ";")) Then
                        ' For example, with four visible sheets and from/to of 2 and 3, index 3
                        ' has counter 4 and is removed, indexes 2 and 1 (counters 3 and 2) are
                        ' kept, and index 0 (counter 1) is removed.
                        If Not (intCounter >= intFrom And intCounter <= intTo) Then
                            gemboxFile.Worksheets.Remove(intSheet)
                        End If
                    Else
                        gemboxFile.Worksheets.Remove(intSheet)
                    End If
                    ' The counter drops for every eligible sheet, including sheets removed by the
                    ' name filter, so positions stay fixed to the eligible order.
                    intCounter -= 1
                Else
                    ' A sheet that is not eligible (hidden without Data(7) = "1", or any other
                    ' visibility) is always removed.
                    gemboxFile.Worksheets.Remove(intSheet)
                End If
            Next

            ' debugging: print all sheets to be included
            For Each oSheet As ExcelWorksheet In gemboxFile.Worksheets
                LogMessage(" • including [" & oSheet.Name & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            Next

            LogMessage(" • exporting to [" & Data(2) & "] (image resolution=" & Data(5) & " dpi)...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

            ' EntireFile is enough here because only the wanted sheets are left in the workbook.
            Dim options As New PdfSaveOptions With {
                        .SelectionType = SelectionType.EntireFile,
                    .ImageDpi = Integer.Parse(Data(5))
                    }

            gemboxFile.Save(Data(2), options)
            Return True

        Catch ex As Exception
            ' Messages that are empty or only whitespace are not logged, but the method still
            ' returns False.
            If ex.Message.Trim <> "" Then LogMessage(">>> ERROR in Export2PDF: " & ex.Message, LogMessageEnum.eError, True)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Exports one sheet to HTML after optionally deleting rows and columns listed as 1-based comma
    ''' lists. With a sheet name, the sheet is searched in gemboxFile; a name that is not found
    ''' falls through and returns False without a log. With no name, gemboxSheet from OpenDocument
    ''' is used.
    ''' </summary>
    Public Function Export2HTML(strOutputfile As String, strSheetname As String, SkipRows As String, RowList As String, SkipColumns As String, ColumnList As String) As Boolean
        Try
            If strSheetname <> "" Then
                For Each oSheet As ExcelWorksheet In gemboxFile.Worksheets
                    If oSheet.Name = strSheetname Then
                        If SkipRows = "1" Then
                            ' The sorted combo box serves only as a sorting list. Padding to five
                            ' digits makes text order match numeric order, so "3,12" sorts as
                            ' "00003","00012".
                            Dim oRows As New ComponentFactory.Krypton.Toolkit.KryptonComboBox With {.Sorted = True}
                            Dim aRows() As String = RowList.Split(CChar(","))
                            For Each item As String In aRows
                                If item <> "" Then oRows.Items.Add(item.PadLeft(5, CChar("0")))
                            Next
                            ' Rows are removed from highest to lowest, converted to 0-based, so
                            ' each removal leaves the lower row numbers still valid. For "3,12",
                            ' row index 11 is removed and then row index 2.
                            For iRow As Integer = oRows.Items.Count - 1 To 0 Step -1
                                oSheet.Rows.Remove(Integer.Parse(oRows.Items(iRow).ToString) - 1)
                            Next
                            oRows.Dispose()
                        End If

                        If SkipColumns = "1" Then
                            Dim oColumns As New ComponentFactory.Krypton.Toolkit.KryptonComboBox With {.Sorted = True}
                            Dim aColumns() As String = ColumnList.Split(CChar(","))
                            For Each item As String In aColumns
                                ' Columns use the same padded, descending scheme as rows, so the
                                ' numbers in ColumnList refer to the original column positions.
                                If item <> "" Then oColumns.Items.Add(item.PadLeft(5, CChar("0")))
                            Next
                            For iColumns As Integer = oColumns.Items.Count - 1 To 0 Step -1
                                oSheet.Columns.Remove(Integer.Parse(oColumns.Items(iColumns).ToString) - 1)
                            Next
                            oColumns.Dispose()
                        End If

                        ' Copying the trimmed sheet into a new workbook makes the HTML contain
                        ' only that sheet. EmbedImages keeps the pictures inside the single output
                        ' file.
                        Dim targetFile As New ExcelFile
                        targetFile.Worksheets.AddCopy(oSheet.Name, oSheet)
                        targetFile.Save(strOutputfile, New HtmlSaveOptions With {.EmbedImages = True, .HtmlType = HtmlType.Html, .SelectionType = SelectionType.EntireFile})
                        Return True
                    End If
                Next
            Else
                ' Same row and column removal as above, applied to the sheet chosen by
                ' OpenDocument.
                If SkipRows = "1" Then
                    Dim oRows As New ComponentFactory.Krypton.Toolkit.KryptonComboBox With {.Sorted = True}
                    Dim aRows() As String = RowList.Split(CChar(","))
                    For Each item As String In aRows
                        If item <> "" Then oRows.Items.Add(item.PadLeft(5, CChar("0")))
                    Next
                    For iRow As Integer = oRows.Items.Count - 1 To 0 Step -1
                        gemboxSheet.Rows.Remove(Integer.Parse(oRows.Items(iRow).ToString) - 1)
                    Next
                    oRows.Dispose()
                End If

                If SkipColumns = "1" Then
                    Dim oColumns As New ComponentFactory.Krypton.Toolkit.KryptonComboBox With {.Sorted = True}
                    Dim aColumns() As String = ColumnList.Split(CChar(","))
                    For Each item As String In aColumns
                        If item <> "" Then oColumns.Items.Add(item.PadLeft(5, CChar("0")))
                    Next
                    For iColumns As Integer = oColumns.Items.Count - 1 To 0 Step -1
                        gemboxSheet.Columns.Remove(Integer.Parse(oColumns.Items(iColumns).ToString) - 1)
                    Next
                    oColumns.Dispose()
                End If

                Dim targetFile As New ExcelFile
                targetFile.Worksheets.AddCopy(gemboxSheet.Name, gemboxSheet)
                targetFile.Save(strOutputfile, New HtmlSaveOptions With {.EmbedImages = True, .HtmlType = HtmlType.Html, .SelectionType = SelectionType.EntireFile})
                Return True
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in Export2HTML_Class: " & ex.Message, LogMessageEnum.eError, True)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Mirrors Export2HTML but writes CSV. The same sheet lookup, row and column removal and
    ''' fall-through False apply when the sheet name is not found. AlwaysQuoteValues is passed
    ''' straight to the save options.
    ''' </summary>
    Public Function Export2CSV(strOutputfile As String, strSheetname As String, SkipRows As String, RowList As String, SkipColumns As String, ColumnList As String, strSep As String, AlwaysQuoteValues As Boolean) As Boolean
        Try
            If strSheetname <> "" Then
                For Each oSheet As ExcelWorksheet In gemboxFile.Worksheets
                    If oSheet.Name = strSheetname Then
                        If SkipRows = "1" Then
                            Dim oRows As New ComponentFactory.Krypton.Toolkit.KryptonComboBox With {.Sorted = True}
                            Dim aRows() As String = RowList.Split(CChar(","))
                            For Each item As String In aRows
                                If item <> "" Then oRows.Items.Add(item.PadLeft(5, CChar("0")))
                            Next
                            For iRow As Integer = oRows.Items.Count - 1 To 0 Step -1
                                oSheet.Rows.Remove(Integer.Parse(oRows.Items(iRow).ToString) - 1)
                            Next
                            oRows.Dispose()
                        End If

                        If SkipColumns = "1" Then
                            Dim oColumns As New ComponentFactory.Krypton.Toolkit.KryptonComboBox With {.Sorted = True}
                            Dim aColumns() As String = ColumnList.Split(CChar(","))
                            For Each item As String In aColumns
                                If item <> "" Then oColumns.Items.Add(item.PadLeft(5, CChar("0")))
                            Next
                            For iColumns As Integer = oColumns.Items.Count - 1 To 0 Step -1
                                oSheet.Columns.Remove(Integer.Parse(oColumns.Items(iColumns).ToString) - 1)
                            Next
                            oColumns.Dispose()
                        End If

                        Dim targetFile As New ExcelFile
                        targetFile.Worksheets.AddCopy(oSheet.Name, oSheet)
                        ' An empty strSep keeps the comma default. Otherwise only the first
                        ' character of strSep becomes the separator, through CChar.
                        If strSep = "" Then
                            targetFile.Save(strOutputfile, New CsvSaveOptions(CsvType.CommaDelimited) With {
                                        .AlwaysQuoteValues = AlwaysQuoteValues
                                    })
                        Else
                            targetFile.Save(strOutputfile, New CsvSaveOptions(CsvType.CommaDelimited) With {
                                        .Separator = CChar(strSep),
                                        .AlwaysQuoteValues = AlwaysQuoteValues
                                    })
                        End If

                        Return True
                    End If
                Next
            Else
                ' With no sheet name, the rows and columns are removed from gemboxSheet, so
                ' OpenDocument must have run before this call.
                If SkipRows = "1" Then
                    Dim oRows As New ComponentFactory.Krypton.Toolkit.KryptonComboBox With {.Sorted = True}
                    Dim aRows() As String = RowList.Split(CChar(","))
                    For Each item As String In aRows
                        If item <> "" Then oRows.Items.Add(item.PadLeft(5, CChar("0")))
                    Next
                    For iRow As Integer = oRows.Items.Count - 1 To 0 Step -1
                        gemboxSheet.Rows.Remove(Integer.Parse(oRows.Items(iRow).ToString) - 1)
                    Next
                    oRows.Dispose()
                End If

                If SkipColumns = "1" Then
                    Dim oColumns As New ComponentFactory.Krypton.Toolkit.KryptonComboBox With {.Sorted = True}
                    Dim aColumns() As String = ColumnList.Split(CChar(","))
                    For Each item As String In aColumns
                        If item <> "" Then oColumns.Items.Add(item.PadLeft(5, CChar("0")))
                    Next
                    For iColumns As Integer = oColumns.Items.Count - 1 To 0 Step -1
                        gemboxSheet.Columns.Remove(Integer.Parse(oColumns.Items(iColumns).ToString) - 1)
                    Next
                    oColumns.Dispose()
                End If

                ' Only the single copied sheet is written, so the CSV holds just that sheet's
                ' remaining cells.
                Dim targetFile As New ExcelFile
                targetFile.Worksheets.AddCopy(gemboxSheet.Name, gemboxSheet)
                If strSep = "" Then
                    targetFile.Save(strOutputfile, New CsvSaveOptions(CsvType.CommaDelimited) With {
                                        .AlwaysQuoteValues = AlwaysQuoteValues
                                    })
                Else
                    targetFile.Save(strOutputfile, New CsvSaveOptions(CsvType.CommaDelimited) With {
                                        .Separator = CChar(strSep),
                                        .AlwaysQuoteValues = AlwaysQuoteValues
                                    })
                End If
                Return True
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in Export2CSV_Class: " & ex.Message, LogMessageEnum.eError, True)
            Return False
        End Try
    End Function
End Class
