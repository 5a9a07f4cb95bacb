' Wraps a GemBox.Spreadsheet workbook so callers can open an Excel or CSV file, pick one
' worksheet, read and write its cells, and save the result as a workbook, a PDF or a CSV. The
' class keeps three pieces of shared state. gemboxFile is the loaded workbook. gemboxSheet is the
' worksheet that every cell method acts on. documentEncoding is recorded by a CSV load so that CSV
' export can write with the same encoding. CreateDocument, OpenDocument or OpenDocument2 must run
' before any cell, export or save method, because they set both gemboxFile and gemboxSheet.
' Methods catch their own exceptions and report failure through return values such as False, "0",
' "", -1, 0, or an empty or Nothing collection, and most of them also log through LogMessage.
Imports System.IO
Imports System.Text.RegularExpressions
Imports GemBox.Spreadsheet

Public Class clsExcel
    ''' <summary>
    ''' Name of the selected worksheet. Only OpenDocument assigns it, so after CreateDocument or
    ''' OpenDocument2 it keeps whatever value it had before.
    ''' </summary>
    Public sheetName As String = ""
    Private gemboxFile As ExcelFile
    Private gemboxSheet As ExcelWorksheet
    ''' <summary>
    ''' Set by a CSV load in OpenDocument and cleared by a workbook load there. Export2CSV and
    ''' PrepareCSV write with it whenever it isn't Nothing.
    ''' </summary>
    Private documentEncoding As System.Text.Encoding = Nothing
    ''' <summary>
    ''' Candidate separators given to the library's separator detection when OpenDocument loads a
    ''' CSV without a custom separator: comma, semicolon, hash and tab.
    ''' </summary>
    Private _SEPLIST() As Char = {","c, ";"c, "#"c, CChar(vbTab)}

    Public Sub New()
        Try
            ' The key returned by ReadSerial for "GemBoxSpreadsheet" licenses the library for the
            ' process. If this throws, the error is logged and the object is still constructed, so
            ' later calls run without a license having been set here.
            SpreadsheetInfo.SetLicense(ReadSerial("GemBoxSpreadsheet"))
        Catch ex As Exception
            LogMessage(">>> ERROR: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    ''' <summary>
    ''' Starts an empty in-memory workbook holding one sheet named sSheetName and selects that sheet
    ''' as gemboxSheet. sheetName is left unchanged, and nothing reaches disk until SaveDocument or
    ''' an export.
    ''' </summary>
    Public Function CreateDocument(ByVal sSheetName As String) As Boolean
        Try
            gemboxFile = New ExcelFile
            gemboxFile.Worksheets.Add(sSheetName)
            gemboxSheet = gemboxFile.Worksheets(0)
            Return True
        Catch ex As Exception
            LogMessage(">>> ERROR in CreateDocument[1]: " & ex.Message, LogMessageEnum.eError, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Loads sDocName either as a CSV (bOpenCSV) or as a workbook. It then either appends and
    ''' selects a new sheet (bCreateSheet) or selects an existing sheet by name, taking the first
    ''' sheet when sSheetName is empty. Returns True only when a sheet ended up selected; any
    ''' exception is logged and gives False.
    ''' </summary>
    Public Function OpenDocument(ByVal sDocName As String, ByVal sSheetName As String, ByVal bCreateSheet As Boolean, ByVal bReadOnly As Boolean, ByVal bOpenCSV As Boolean, ByVal strCustomDeparator As String, ByVal bParseNumbers As Boolean, ByVal strEncoding As String) As Boolean
        Try
            ' Creating a sheet means the workbook will be modified, so read-only is switched off
            ' first.
            If bCreateSheet Then
                bReadOnly = False
            End If

            If bOpenCSV Then
                ' The encoding is resolved before loading because it is also kept in
                ' documentEncoding for a later Export2CSV of this document.
                documentEncoding = GetEncoding(strEncoding, sDocName)
                LogMessage(" • using encoding: " & strEncoding, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                If strEncoding = "AUTODETECT" Then
                    ' The resolved encoding is logged only for an AUTODETECT request, because
                    ' otherwise the requested name on the previous line already says which one is
                    ' used.
                    LogMessage(" • detected encoding: " & documentEncoding.ToString(), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                End If

                Dim strSeparator As String = strCustomDeparator
                If strSeparator = "" Then
                    ' Detection reads the file through its own StreamReader with byte-order-mark
                    ' detection switched on. The Using block closes that reader before
                    ' ExcelFile.Load opens the same file again.
                    Using _stRead = New IO.StreamReader(sDocName, True)
                        ' The separator is chosen from the characters in _SEPLIST and kept as a
                        ' string, both for the log line and for the CChar below.
                        strSeparator = ExcelFile.AutoDetectCsvSeparator(_stRead, 10, _SEPLIST)
                        LogMessage(" • detected separator: " & strSeparator, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    End Using
                Else
                    LogMessage(" • custom separator: " & strSeparator, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                End If

                ' CChar keeps only the first character, so a custom separator of ";;" loads with
                ' ";". ParseNumbers decides whether numeric-looking fields become numbers or stay
                ' text.
                Dim _csvLoadOptions = New CsvLoadOptions(CChar(strSeparator)) With {.ParseNumbers = bParseNumbers, .Encoding = documentEncoding}
                gemboxFile = ExcelFile.Load(sDocName, _csvLoadOptions)
            Else
                ' Clearing the encoding makes a later Export2CSV use the library default rather
                ' than an encoding left over from an earlier CSV load on this object.
                documentEncoding = Nothing
                gemboxFile = ExcelFile.Load(sDocName)
            End If

            If bCreateSheet Then
                sheetName = sSheetName
                ' Add appends the new sheet at the end of the collection. The loop below then
                ' finds it by name so it becomes gemboxSheet.
                gemboxFile.Worksheets.Add(sSheetName)
                For Each book In gemboxFile.Worksheets
                    gemboxSheet = book
                    If gemboxSheet.Name = sheetName Then
                        Exit For
                    End If
                Next
                LogMessage("Created worksheet [" & sSheetName & "] in Excel-file [" & sDocName & "]...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                Return True
            Else
                ' Each sheet name is compared with =. The matching sheet is made visible, so a
                ' hidden sheet selected here is also counted later by Export2PDF.
                If sSheetName <> "" Then
                    For Each book In gemboxFile.Worksheets
                        gemboxSheet = book
                        If gemboxSheet.Name = sSheetName Then
                            gemboxSheet.Visibility = SheetVisibility.Visible
                            sheetName = gemboxSheet.Name
                            Return True
                        End If
                    Next
                    ' When no sheet matches, gemboxSheet still holds the last sheet visited by the
                    ' loop, so callers must check the False result before using any cell method.
                    LogMessage(">>> ERROR: Worksheet [" & sSheetName & "] not found in [" & sDocName & "]", LogMessageEnum.eError, True)
                    Return False
                Else
                    gemboxSheet = gemboxFile.Worksheets(0)
                    sheetName = gemboxSheet.Name
                    Return True
                End If
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in OpenDocument: " & ex.Message, LogMessageEnum.eError, True)
        End Try

        ' Reached only after an exception was caught, because every branch inside the Try returns.
        Return False
    End Function

    ''' <summary>
    ''' Loads sDocName as a workbook only, with no CSV path, and leaves documentEncoding as it was.
    ''' It selects a sheet the way OpenDocument does, with two differences: sheetName is never set,
    ''' and bSelectSheet False always selects the first sheet and ignores sSheetName.
    ''' </summary>
    Public Function OpenDocument2(ByVal sDocName As String, ByVal sSheetName As String, ByVal bSelectSheet As Boolean) As Boolean
        Try
            gemboxFile = ExcelFile.Load(sDocName)

            If bSelectSheet Then
                If sSheetName <> "" Then
                    For Each book In gemboxFile.Worksheets
                        gemboxSheet = book
                        If gemboxSheet.Name = sSheetName Then
                            gemboxSheet.Visibility = SheetVisibility.Visible
                            Return True
                        End If
                    Next
                    LogMessage(">>> ERROR: Worksheet [" & sSheetName & "] not found in [" & sDocName & "]", LogMessageEnum.eError, True)
                    Return False
                Else
                    gemboxSheet = gemboxFile.Worksheets(0)
                    Return True
                End If
            Else
                gemboxSheet = gemboxFile.Worksheets(0)
                Return True
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in OpenDocument: " & ex.Message, LogMessageEnum.eError, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reduces gemboxFile to the sheets to print, optionally applies print settings to each one,
    ''' and saves what remains as a PDF. Data is positional: 2 output path, 5 image dpi, 6
    ''' semicolon-separated sheet names, 7 "1" to include hidden sheets, 8 and 9 first and last
    ''' 1-based position, 10 five flag characters, 11 and 12 page-fit counts, 13 paper name. Sheets
    ''' are removed from the loaded workbook itself, so a later SaveDocument writes the reduced
    ''' workbook.
    ''' </summary>
    Public Function Export2PDF(ByVal Data() As String) As Boolean
        Try
            ' An empty or non-numeric dpi becomes 72, so the Int32.Parse before saving cannot fail
            ' on it.
            If Data(5) = "" Then Data(5) = "72"
            If IsNumeric(Data(5)) = False Then Data(5) = "72"

            Dim SheetCount As Integer = 0
            Dim PgMin As Integer
            Dim PgMax As Integer
            Dim PgCtr As Integer

            For iCtr = 0 To gemboxFile.Worksheets.Count - 1
                ' Counts printable sheets: visible ones, plus hidden ones when Data(7) is "1".
                ' Sheets in any other visibility state are never counted and are removed in the
                ' loop below.
                If gemboxFile.Worksheets(iCtr).Visibility = SheetVisibility.Visible Or (Data(7) = "1" And gemboxFile.Worksheets(iCtr).Visibility = SheetVisibility.Hidden) Then SheetCount += 1
            Next

            PgMin = 1
            PgMax = SheetCount

            ' Integer.Parse throws on a non-numeric bound, which ends the export with False
            ' through the Catch.
            If Data(8) <> "" Then PgMin = Integer.Parse(Data(8))
            If Data(9) <> "" Then PgMax = Integer.Parse(Data(9))

            ' include only selected sheets
            PgCtr = SheetCount
            ' The loop walks backwards so that Remove(iCtr) only shifts sheets already visited.
            ' PgCtr starts at SheetCount and drops by one per printable sheet, which gives each
            ' printable sheet its 1-based position. With four visible sheets and bounds 2 and 3,
            ' the sheets at positions 4 and 1 are removed and those at 2 and 3 are kept.
            For iCtr = gemboxFile.Worksheets.Count - 1 To 0 Step -1
                If gemboxFile.Worksheets(iCtr).Visibility = SheetVisibility.Visible Or (Data(7) = "1" And gemboxFile.Worksheets(iCtr).Visibility = SheetVisibility.Hidden) Then
                    ' The name filter matches whole names case-insensitively by wrapping both
                    ' sides in semicolons. "Sales;Costs" becomes ";SALES;COSTS;", which contains
                    ' ";COSTS;" but not ";COST;". A sheet dropped by the filter still uses up its
                    ' position, so the page bounds refer to positions before name filtering.
                    If Data(6) = "" Or (Data(6) <> "" And (";" & Data(6).ToUpper & ";").Contains(";" & gemboxFile.Worksheets(iCtr).Name.ToUpper & ";") = True) Then
                        If PgCtr < PgMin Or PgCtr > PgMax Then gemboxFile.Worksheets.Remove(iCtr)
                    Else
                        gemboxFile.Worksheets.Remove(iCtr)
                    End If
                    PgCtr -= 1
                Else
                    gemboxFile.Worksheets.Remove(iCtr)
                End If
            Next

            For Each book In gemboxFile.Worksheets
                LogMessage(" • including [" & book.Name & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            Next

            ' Print settings are applied only when a flag string is given. Otherwise each sheet
            ' keeps the print options it was loaded with, and Data(11) to Data(13) are not read.
            If Data(10) <> "" Then
                For Each book In gemboxFile.Worksheets
                    Dim ColCount As Integer = book.CalculateMaxUsedColumns
                    For ctr = 0 To ColCount - 1
                        ' Each used column is auto-fitted with scaling 1 over rows from index 1 to
                        ' the last row, so the row at index 0 does not affect the width.
                        book.Columns(ctr).AutoFit(1, book.Rows(1), book.Rows(book.Rows.Count - 1))
                    Next
                    With book.PrintOptions
                        ' Each flag is one character converted to a Boolean by CBool. "10110"
                        ' means gridlines on, horizontal centering off, vertical centering on,
                        ' portrait on and fit-to-page off. A string shorter than five characters
                        ' makes Substring throw, and the export then returns False.
                        .PrintGridlines = CBool(Data(10).Substring(0, 1))
                        If .PrintGridlines = True Then LogMessage(" • PrintGridlines is ON", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                        .HorizontalCentered = CBool(Data(10).Substring(1, 1))
                        If .HorizontalCentered = True Then LogMessage(" • HorizontalCentered is ON", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                        .VerticalCentered = CBool(Data(10).Substring(2, 1))
                        If .VerticalCentered = True Then LogMessage(" • VerticalCentered is ON", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                        .Portrait = CBool(Data(10).Substring(3, 1))
                        .FitToPage = CBool(Data(10).Substring(4, 1))
                        If .FitToPage = True Then LogMessage(" • FitToPage is ON", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                        ' Both page-fit counts must be integer strings, because they are parsed
                        ' here even when FitToPage is off.
                        .FitWorksheetHeightToPages = Integer.Parse(Data(11))
                        LogMessage(" • FitWorksheetHeightToPages is " & Data(11), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                        .FitWorksheetWidthToPages = Integer.Parse(Data(12))
                        LogMessage(" • FitWorksheetWidthToPages is " & Data(12), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                        ' A name outside this list leaves the sheet's current paper type in place,
                        ' although the log line below still reports the name that was given.
                        Select Case Data(13)
                            Case "A2" : .PaperType = PaperType.A2
                            Case "A3" : .PaperType = PaperType.A3
                            Case "A4" : .PaperType = PaperType.A4
                            Case "A5" : .PaperType = PaperType.A5
                            Case "A6" : .PaperType = PaperType.A6
                            Case "B4" : .PaperType = PaperType.B4
                            Case "B5" : .PaperType = PaperType.B5Envelope
                            Case "Letter" : .PaperType = PaperType.Letter
                            Case "Legal" : .PaperType = PaperType.Legal
                            Case "Executive" : .PaperType = PaperType.Executive
                        End Select
                        LogMessage(" • PageSize is " & Data(13), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    End With
                Next
            End If

            LogMessage(" • exporting to [" & Data(2) & "] (image resolution=" & Data(5) & " dpi)...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            ' SelectionType.EntireFile prints every sheet left in the workbook after the filtering
            ' above, not only the active one.
            Dim _pdfSaveOptions = New PdfSaveOptions With {.SelectionType = SelectionType.EntireFile, .ImageDpi = Int32.Parse(Data(5))}
            gemboxFile.Save(Data(2), _pdfSaveOptions)
            Return True
        Catch ex As Exception
            ' An exception with a blank message is not logged, but the export still returns False.
            If ex.Message.Trim <> "" Then LogMessage(">>> ERROR in Export2PDF: " & ex.Message, LogMessageEnum.eError, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns the text of the first cell of an A1-style range, so "B2:D4" yields only B2. An empty
    ''' cell has a Nothing value, so ToString throws; the method then logs a warning and returns "".
    ''' </summary>
    Public Function ExtractCellData(ByVal strCellInfo As String) As String
        Try
            For Each cell In gemboxSheet.Cells.GetSubrange(strCellInfo)
                Return cell.Value.ToString
            Next
        Catch ex As Exception
            LogMessage(">>> WARNING: Could not retrieve value from cell " & strCellInfo, LogMessageEnum.eWarning, True)
        End Try

        Return ""
    End Function

    ''' <summary>
    ''' Writes strValue into every cell of an A1-style range through _UpdateCell. Returns "1", or
    ''' "0" when the range can't be resolved. A per-cell failure inside _UpdateCell is logged there
    ''' but still leaves the result at "1".
    ''' </summary>
    Public Function UpdateCellData(ByVal strCellInfo As String, ByVal strValue As String, ByVal columnDataType As String) As String
        Try
            For Each cell In gemboxSheet.Cells.GetSubrange(strCellInfo)
                ' _UpdateCell ignores the row and column when a cell is passed, so zeros are given
                ' here.
                _UpdateCell(0, 0, strValue, columnDataType, cell)
            Next

            Return "1"
        Catch ex As Exception
            LogMessage(">>> WARNING: Could not update value of cell " & strCellInfo, LogMessageEnum.eWarning, True)
        End Try

        Return "0"
    End Function

    ''' <summary>
    ''' Writes one sheet as CSV by copying it into a new workbook, so only that sheet is written.
    ''' The sheet is the one named strSheetname, or the selected gemboxSheet when the name is empty.
    ''' Returns False when a named sheet isn't found.
    ''' </summary>
    Public Function Export2CSV(ByVal strOutputfile As String, ByVal strSheetname As String, ByVal strSep As String) As Boolean
        Try
            ' Every value is quoted. PrepareCSV depends on this, because it treats a physical line
            ' ending in a quote as the end of a record.
            Dim forceQuotedStrings As Boolean = True

            If strSheetname <> "" Then
                For Each book In gemboxFile.Worksheets
                    If book.Name = strSheetname Then
                        Dim _ef = New ExcelFile
                        _ef.Worksheets.AddCopy(book.Name, book)

                        ' documentEncoding is Nothing unless a CSV load in OpenDocument set it and
                        ' no later workbook load there cleared it. When it is Nothing, the
                        ' library's default encoding is used.
                        If documentEncoding Is Nothing Then
                            If strSep = "" Then
                                _ef.Save(strOutputfile, New CsvSaveOptions(CsvType.CommaDelimited) With {.AlwaysQuoteValues = forceQuotedStrings})
                            Else
                                ' CChar takes the first character of strSep, and that character
                                ' replaces the comma of CsvType.CommaDelimited.
                                _ef.Save(strOutputfile, New CsvSaveOptions(CsvType.CommaDelimited) With {.Separator = CChar(strSep), .AlwaysQuoteValues = forceQuotedStrings})
                            End If
                        Else
                            If strSep = "" Then
                                _ef.Save(strOutputfile, New CsvSaveOptions(CsvType.CommaDelimited) With {.AlwaysQuoteValues = forceQuotedStrings, .Encoding = documentEncoding})
                            Else
                                _ef.Save(strOutputfile, New CsvSaveOptions(CsvType.CommaDelimited) With {.Separator = CChar(strSep), .AlwaysQuoteValues = forceQuotedStrings, .Encoding = documentEncoding})
                            End If
                        End If

                        ' Runs after Save has finished writing, because PrepareCSV reads and
                        ' rewrites the same path.
                        PrepareCSV(strOutputfile, strSep)
                        Return True
                    End If
                Next
                Return False
            End If
            ' Without a sheet name, the currently selected sheet is exported, which needs an
            ' earlier open or create call.
            Dim ef = New ExcelFile
            ef.Worksheets.AddCopy(gemboxSheet.Name, gemboxSheet)

            If documentEncoding Is Nothing Then
                If strSep = "" Then
                    ef.Save(strOutputfile, New CsvSaveOptions(CsvType.CommaDelimited) With {.AlwaysQuoteValues = forceQuotedStrings})
                Else
                    ef.Save(strOutputfile, New CsvSaveOptions(CsvType.CommaDelimited) With {.Separator = CChar(strSep), .AlwaysQuoteValues = forceQuotedStrings})
                End If
            Else
                If strSep = "" Then
                    ef.Save(strOutputfile, New CsvSaveOptions(CsvType.CommaDelimited) With {.AlwaysQuoteValues = forceQuotedStrings, .Encoding = documentEncoding})
                Else
                    ef.Save(strOutputfile, New CsvSaveOptions(CsvType.CommaDelimited) With {.Separator = CChar(strSep), .AlwaysQuoteValues = forceQuotedStrings, .Encoding = documentEncoding})
                End If
            End If

            PrepareCSV(strOutputfile, strSep)
            Return True
        Catch ex As Exception
            LogMessage(">>> ERROR in Export2CSV_Class: " & ex.Message, LogMessageEnum.eError, True)
        End Try

        Return False
    End Function

    ''' <summary>
    ''' Rejoins records that the CSV writer split over several physical lines because a value held a
    ''' line break. Each inner break is replaced with the literal text [CRLF], so every record ends
    ''' up on one line ending in CRLF. For example, the lines "a","x and y" become "a","x[CRLF]y".
    ''' This only runs when a custom separator was given.
    ''' </summary>
    Private Sub PrepareCSV(ByVal strFilename As String, ByVal strSep As String)
        Try
            If strSep = "" Then Exit Sub

            Dim fileEncoding As System.Text.Encoding = documentEncoding
            Dim newContent As New System.Text.StringBuilder

            If fileEncoding Is Nothing Then
                ' Without a known encoding, the file is read and rewritten with whatever
                ' GetEncoding resolves for AUTODETECT, the same request that OpenDocument accepts.
                fileEncoding = GetEncoding("AUTODETECT", strFilename)
            End If

            Using reader As StreamReader = New StreamReader(strFilename, fileEncoding)
                Dim strLine As String
                Dim strTemp As String = ""

                While reader.EndOfStream = False
                    strLine = reader.ReadLine()
                    ' A line ending in a quote or in the separator is taken as a complete record,
                    ' which relies on AlwaysQuoteValues having quoted every value.
                    If strLine.EndsWith("""") = True Or strLine.EndsWith(strSep) = True Then
                        strTemp &= strLine
                        newContent.Append(strTemp & vbCrLf)
                        strTemp = ""
                    Else
                        strTemp &= strLine & "[CRLF]"
                    End If
                End While
            End Using

            ' The whole file is rebuilt in memory before it is overwritten, because the reader has
            ' to be closed before the same path can be written.
            System.IO.File.WriteAllText(strFilename, newContent.ToString, fileEncoding)
        Catch ex As System.Exception
        End Try
    End Sub

    ''' <summary>
    ''' Clears values, formatting and all other content (ClearOptions.All) of the rectangle between
    ''' two A1-style corner cells of the selected sheet.
    ''' </summary>
    Public Function ClearCells(ByVal strStart As String, ByVal strEnd As String) As Boolean
        Try
            gemboxSheet.Cells.GetSubrange(strStart, strEnd).Clear(ClearOptions.All)
            Return True
        Catch ex As Exception
            LogMessage(">>> ERROR in ClearCells: " & ex.Message, LogMessageEnum.eError, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Entry point for writing by 1-based row and column. It passes no cell, so _UpdateCell looks
    ''' the cell up itself.
    ''' </summary>
    Public Function UpdateCell(ByVal lRow As Integer, ByVal lCell As Integer, ByVal lData As String, ByVal columnDataType As String) As Boolean
        ' when columnDataType is not specified or is NORMAL then update cell without recognizing the type...
        ' when columnDataType=DETECT to try to recognize the type of value and do the type conversion before updating the cell...

        Return _UpdateCell(lRow, lCell, lData, columnDataType, Nothing)
    End Function

    ''' <summary>
    ''' Stores lData in myCell when one is given, otherwise in the cell at 1-based lRow and lCell,
    ''' converting the string according to columnDataType. A Nothing columnDataType makes ToUpper
    ''' throw, which is logged and gives False.
    ''' </summary>
    Private Function _UpdateCell(ByVal lRow As Integer, ByVal lCell As Integer, ByVal lData As String, ByVal columnDataType As String, ByRef myCell As ExcelCell) As Boolean
        Try
            Dim currentCell As ExcelCell = Nothing

            If myCell IsNot Nothing Then
                currentCell = myCell
            Else
                ' Converts 1-based to 0-based: row 10, column 2 becomes Cells(9, 1), which is B10.
                currentCell = gemboxSheet.Cells(lRow - 1, lCell - 1) ' e.g. Cells(9,1)
            End If

            ' The keyword match is case-insensitive through ToUpper, but the .NET type names under
            ' Case Else are compared with their original casing.
            Select Case columnDataType.ToUpper
                Case "NORMAL", ""
                    currentCell.Value = lData
                    Return True
                Case "DETECT"
                    Return _UpdateCellDetect(lData, currentCell)
                Case "WORKSHEET"
                    ' WORKSHEET lets the cell's existing number format decide the type. An empty
                    ' format falls back to value detection.
                    Dim ret = currentCell.Style.NumberFormat

                    If (String.IsNullOrEmpty(ret)) Then
                        Return _UpdateCellDetect(lData, currentCell)
                    End If

                    ' The checks run in the order text, number, date. A format containing "@"
                    ' stays text even if it also contains "0", and "0.00" is treated as numeric.
                    ' Contains is case-sensitive, so only an uppercase D, M or Y selects the date
                    ' branch. A format such as "yyyy-mm-dd" has none of the tested characters and
                    ' goes to detection.
                    If ret.Contains("@") Then
                        ' TEXT
                        currentCell.Value = lData
                    ElseIf ret.Contains("0") Or ret.Contains("#") Then
                        ' NUMBER
                        Dim value As Double

                        ' A value that doesn't parse under the current culture is stored as text
                        ' rather than rejected, so the cell shows exactly what was sent.
                        If Double.TryParse(lData, value) Then
                            currentCell.SetValue(value)
                        Else
                            currentCell.Value = lData
                        End If
                    ElseIf ret.Contains("D") Or ret.Contains("M") Or ret.Contains("Y") Then
                        ' DATE
                        Dim value As Date

                        If Date.TryParse(lData, value) Then
                            currentCell.SetValue(value)
                        Else
                            currentCell.Value = lData
                        End If
                    Else
                        Return _UpdateCellDetect(lData, currentCell)
                    End If

                    Return True
                Case Else
                    Dim val

                    ' Int32 and Int64 columns try Double first, so "3.5" is stored as 3.5 rather
                    ' than falling back to text.
                    Select Case columnDataType
                        Case "System.String"
                            currentCell.SetValue(lData)
                        Case "System.Int32", "System.Int64"
                            If Double.TryParse(lData, val) Then
                                currentCell.SetValue(val)
                            ElseIf Int32.TryParse(lData, val) Then
                                currentCell.SetValue(val)
                            Else
                                currentCell.Value = lData
                            End If
                        Case "System.DateTime"
                            If Date.TryParse(lData, val) Then
                                currentCell.SetValue(val)
                            Else
                                currentCell.Value = lData
                            End If
                        ' Any other type name stores the raw string unchanged.
                        Case Else
                            currentCell.Value = lData
                    End Select

                    Return True
            End Select
        Catch ex As Exception
            LogMessage(">>> ERROR in _UpdateCell: " & ex.Message, LogMessageEnum.eError, True)
        End Try

        ' Reached only after an exception, because every Case above returns.
        Return False
    End Function

    ''' <summary>
    ''' Guesses the type of lData under the current culture: a number if Double.TryParse accepts it,
    ''' else a date if Date.TryParse does, else plain text. "12" is stored as the number 12 and
    ''' "abc" as text. Because numbers are tried first, a digits-only string is never read as a
    ''' date.
    ''' </summary>
    Private Function _UpdateCellDetect(ByVal lData As String, ByRef myCell As ExcelCell) As Boolean
        Try
            Dim val

            If Double.TryParse(lData, val) Then
                myCell.SetValue(val)
            Else
                ' val is untyped and the failed number parse has written into it, so it is reset
                ' before the date attempt.
                val = Nothing

                If Date.TryParse(lData, val) Then
                    myCell.SetValue(val)
                Else
                    myCell.Value = lData
                End If
            End If

            Return True
        Catch ex As Exception
            LogMessage(">>> ERROR in _UpdateCellDetect: " & ex.Message, LogMessageEnum.eError, True)
        End Try

        Return False
    End Function

    ''' <summary>
    ''' Applies the same value and type rule to each cell of an A1-style range. A per-cell failure
    ''' is logged by _UpdateCell but still returns True; False only means the range itself couldn't
    ''' be read.
    ''' </summary>
    Public Function UpdateCellRange(ByVal lCell As String, ByVal lData As String, ByVal columnDataType As String) As Boolean
        ' when columnDataType is not specified or is NORMAL then update cell without recognizing the type...
        ' when columnDataType=DETECT to try to recognize the type of value and do the type conversion before updating the cell...

        Try
            For Each cell In gemboxSheet.Cells.GetSubrange(lCell)
                _UpdateCell(0, 0, lData, columnDataType, cell)
            Next

            Return True
        Catch ex As Exception
            LogMessage(">>> ERROR in UpdateCellRange [" & lCell & "]: " & ex.Message, LogMessageEnum.eError, True)
        End Try

        Return False
    End Function

    Public Function UpdateCellAutoDetect(ByVal lRow As Integer, ByVal lCell As Integer, ByVal lData As String, ByVal columnDataType As String) As Boolean
        Try
            If Regex.IsMatch(lData, "^http\://.*|^https\://.*|^mailto\:.*|^file\://.*", RegexOptions.IgnoreCase) Then
                gemboxSheet.Cells(lRow - 1, lCell - 1).Formula = "=HYPERLINK(""" & Regex.Replace(System.Uri.EscapeUriString(lData), "%25([0-9A-Fa-f]{2})", "%$1") & """,""" & lData.Replace("""", """""") & """)"
            Else
                _UpdateCell(lRow, lCell, lData, columnDataType, Nothing)
            End If

            Return True
        Catch ex As Exception
            LogMessage(">>> ERROR in UpdateCellAutoDetect [" & lRow.ToString & ":" & lCell.ToString & "]: " & ex.Message, LogMessageEnum.eError, True)
        End Try

        Return False
    End Function

    ''' <summary>
    ''' Range form of UpdateCellAutoDetect: the hyperlink test runs once on lData, then the same
    ''' formula or typed value goes into every cell of the A1-style range.
    ''' </summary>
    Public Function UpdateCellAutoDetectRange(ByVal lCell As String, ByVal lData As String, ByVal columnDataType As String) As Boolean
        ' checks if hyperlink otherwise the other types...

        Try
            If Regex.IsMatch(lData, "^http\://.*|^https\://.*|^mailto\:.*|^file\://.*", RegexOptions.IgnoreCase) Then
                For Each cell In gemboxSheet.Cells.GetSubrange(lCell)
                    cell.Formula = "=HYPERLINK(""" & Regex.Replace(System.Uri.EscapeUriString(lData), "%25([0-9A-Fa-f]{2})", "%$1") & """,""" & lData.Replace("""", """""") & """)"
                Next
            Else
                For Each cell In gemboxSheet.Cells.GetSubrange(lCell)
                    _UpdateCell(0, 0, lData, columnDataType, cell)
                Next
            End If

            Return True
        Catch ex As Exception
            LogMessage(">>> ERROR in UpdateCellAutoDetectRange [" & lCell & "]: " & ex.Message, LogMessageEnum.eError, True)
        End Try

        Return False
    End Function

    ''' <summary>
    ''' Always writes a HYPERLINK formula at the 1-based row and column, whatever the scheme of
    ''' lData. For a mailto: target, the display text drops the "mailto:" prefix while the link
    ''' target keeps it.
    ''' </summary>
    Public Function AddHyperlink(ByVal lRow As Integer, ByVal lCell As Integer, ByVal lData As String) As Boolean
        Try
            ' Chr(lCell + 64) labels column 1 as A and column 26 as Z; it is only used in the log
            ' text.
            LogMessage(" • adding hyperlink to [" & Chr(lCell + 64) & lRow.ToString & "]", LogMessageEnum.eNormal, True)

            Dim strEmail As String = lData
            If Regex.IsMatch(lData, "^mailto\:(.+)", RegexOptions.IgnoreCase) Then strEmail = Regex.Replace(lData, "^mailto\:(.+)", "$1", RegexOptions.IgnoreCase)

            gemboxSheet.Cells(lRow - 1, lCell - 1).Value = strEmail
            gemboxSheet.Cells(lRow - 1, lCell - 1).Formula = "=HYPERLINK(""" & Regex.Replace(System.Uri.EscapeUriString(lData), "%25([0-9A-Fa-f]{2})", "%$1") & """,""" & strEmail.Replace("""", """""") & """)"

            Return True
        Catch ex As Exception
            LogMessage(">>> ERROR in AddHyperlink [" & lRow.ToString & ":" & lCell.ToString & "]: " & ex.Message, LogMessageEnum.eError, True)
        End Try

        Return False
    End Function

    ''' <summary>
    ''' Range form of AddHyperlink: the prefix stripping and the formula are computed once from
    ''' lData and set on every cell of the A1-style range.
    ''' </summary>
    Public Function AddHyperlinkRange(ByVal lCell As String, ByVal lData As String) As Boolean
        Try
            Dim strEmail As String = lData
            If Regex.IsMatch(lData, "^mailto\:(.+)", RegexOptions.IgnoreCase) Then strEmail = Regex.Replace(lData, "^mailto\:(.+)", "$1", RegexOptions.IgnoreCase)

            For Each cell In gemboxSheet.Cells.GetSubrange(lCell)
                cell.Value = strEmail
                cell.Formula = "=HYPERLINK(""" & Regex.Replace(System.Uri.EscapeUriString(lData), "%25([0-9A-Fa-f]{2})", "%$1") & """,""" & strEmail.Replace("""", """""") & """)"
            Next

            Return True
        Catch ex As Exception
            LogMessage(">>> ERROR in AddHyperlinkRange [" & lCell & "]: " & ex.Message, LogMessageEnum.eError, True)
        End Try

        Return False
    End Function

    ''' <summary>
    ''' Collects the values of row index 1, the second sheet row, in the order the used range
    ''' enumerates them, with "" for empty cells. Any failure returns an empty collection without
    ''' logging.
    ''' </summary>
    Public Function GetColumns() As Collection
        Dim lCollection = New Collection()

        Try
            For Each cell In gemboxSheet.GetUsedCellRange(False)
                If CBool(cell.Row.Index = 1) Then
                    If cell.Value IsNot Nothing Then
                        lCollection.Add(cell.Value.ToString)
                    Else
                        lCollection.Add("")
                    End If
                End If
            Next
        Catch ex As Exception
            lCollection = New Collection
        End Try

        Return lCollection
    End Function

    ''' <summary>
    ''' Walks column index 3 (the fourth column) from row index 3 onward until a value starting with
    ''' "1" appears, and returns that 1-based count. Values "2", "3" and "1" in rows 3 to 5 give 3.
    ''' When no such value exists, the result is -1. An empty cell in that column makes ToString or
    ''' Substring throw, which is logged and also gives -1.
    ''' </summary>
    Public Function GetDimension() As Integer
        Try
            Dim lDimension As Integer = 1

            For Each cell In gemboxSheet.GetUsedCellRange(False)
                If CBool(cell.Column.Index = 3) And CBool(cell.Row.Index > 2) Then
                    If cell.Value.ToString.Substring(0, 1) = "1" Then
                        Return lDimension
                    Else
                        lDimension += 1
                    End If
                End If
            Next
        Catch ex As Exception
            LogMessage(">>> ERROR in GetDimension: " & ex.Message, LogMessageEnum.eError, True)
        End Try

        Return -1
    End Function

    ''' <summary>
    ''' Same collection as GetColumns, but for the 0-based rowIndex given. Failures are logged and
    ''' return an empty collection.
    ''' </summary>
    Public Function GetRowData(ByVal rowIndex As Integer, ByVal cellCount As Integer) As Collection
        Dim lCollection = New Collection()

        Try
            For Each cell In gemboxSheet.GetUsedCellRange(False)
                If CBool(cell.Row.Index = rowIndex) Then
                    If cell.Value IsNot Nothing Then
                        lCollection.Add(cell.Value.ToString)
                    Else
                        lCollection.Add("")
                    End If
                End If
            Next
        Catch ex As Exception
            LogMessage(">>> ERROR in GetRowData: " & ex.Message, LogMessageEnum.eError, True)
            lCollection = New Collection
        End Try

        Return lCollection
    End Function

    ''' <summary>
    ''' Returns the 0-based index of the last used column, not a count, so a sheet using columns A
    ''' to C gives 2. Any failure, such as no sheet being selected, gives 0.
    ''' </summary>
    Public Function GetColumnCount() As Integer
        Try
            Return gemboxSheet.GetUsedCellRange(False).LastColumnIndex
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Returns the 0-based index of the last used row, so a sheet using rows 1 to 5 gives 4. Any
    ''' failure gives 0.
    ''' </summary>
    Public Function GetRowCount() As Integer
        Try
            Return gemboxSheet.GetUsedCellRange(False).LastRowIndex
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Takes 0-based indexes, unlike UpdateCell. An empty cell's Nothing value makes ToString
    ''' throw, which is logged and returns "".
    ''' </summary>
    Public Function GetCellValue(ByVal rowIndex As Integer, ByVal columnIndex As Integer) As String
        Try
            Return gemboxSheet.Cells(rowIndex, columnIndex).Value.ToString
        Catch ex As Exception
            LogMessage(">>> ERROR in GetCellValue: " & ex.Message, LogMessageEnum.eError, True)
        End Try

        Return ""
    End Function

    ''' <summary>
    ''' Classifies the sheet layout as a code from 1 to 6, or -1, using six cells and one header
    ''' test. The cells are columns 1 and 2 (0-based) of rows 1, 2 and 3, read trimmed. dataOK
    ''' becomes True only when the first empty header in row 1, between column 5 and the last used
    ''' column, has nothing anywhere in its column.
    ''' </summary>
    Public Function PivotType() As Integer
        Try
            Dim orpUnivCode = ""
            Dim orpCurrCode = ""
            Dim orpPolicyNo = ""
            Dim orpValPolType = ""
            Dim orpValPolCode = ""
            Dim orpCoverCode = ""
            Dim dataOK = False

            ' The first scan stops at row 3, column 2, the last of the six cells it needs.
            For Each cell In gemboxSheet.GetUsedCellRange(False)
                If CBool(cell.Row.Index = 1 And cell.Column.Index = 1) Then
                    If cell.Value IsNot Nothing Then
                        orpUnivCode = cell.Value.ToString.Trim()
                    End If
                End If

                If CBool(cell.Row.Index = 1 And cell.Column.Index = 2) Then
                    If cell.Value IsNot Nothing Then
                        orpValPolType = cell.Value.ToString.Trim()
                    End If
                End If

                If CBool(cell.Row.Index = 2 And cell.Column.Index = 1) Then
                    If cell.Value IsNot Nothing Then
                        orpCurrCode = cell.Value.ToString.Trim()
                    End If
                End If

                If CBool(cell.Row.Index = 2 And cell.Column.Index = 2) Then
                    If cell.Value IsNot Nothing Then
                        orpValPolCode = cell.Value.ToString.Trim()
                    End If
                End If

                If CBool(cell.Row.Index = 3 And cell.Column.Index = 1) Then
                    If cell.Value IsNot Nothing Then
                        orpPolicyNo = cell.Value.ToString.Trim()
                    End If
                End If

                If CBool(cell.Row.Index = 3 And cell.Column.Index = 2) Then
                    If cell.Value IsNot Nothing Then
                        orpCoverCode = cell.Value.ToString.Trim()
                        Exit For
                    Else
                        Exit For
                    End If
                End If
            Next

            Dim lngC = 0

            For Each cell In gemboxSheet.GetUsedCellRange(False)
                ' Only columns with index greater than 4 and less than the last used column index
                ' are tested, so the last used column itself is never examined.
                If CBool(cell.Row.Index = 1 And (cell.Column.Index > 4 And cell.Column.Index < gemboxSheet.GetUsedCellRange(False).LastColumnIndex)) Then
                    Dim strFldName = ""

                    If cell.Value IsNot Nothing Then
                        strFldName = CStr(cell.Value)
                    End If

                    If strFldName = "" Then
                        lngC = cell.Column.Index
                        dataOK = True

                        ' CStr of an empty cell's Nothing gives "", so the column counts as empty
                        ' unless some cell in it holds text. The header cell is included in this
                        ' scan, but it is already known to be empty.
                        For Each cell2 In gemboxSheet.GetUsedCellRange(False)
                            If CBool(cell2.Column.Index = lngC) Then
                                Dim strValue = ""

                                If cell2 IsNot Nothing Then
                                    strValue = CStr(cell2.Value)
                                End If

                                If strValue <> "" Then
                                    dataOK = False
                                    Exit For
                                End If
                            End If
                        Next

                        ' Only the first empty header is examined. If none exists, dataOK stays
                        ' False.
                        Exit For
                    End If
                End If
            Next

            ' The rules are tried in order and the first match wins. IsNumeric("") is False, so
            ' any numeric requirement also demands a non-empty cell. Only rule 5 needs dataOK
            ' True. Rule 2 is a stricter form of rule 6, so a sheet meeting both gets 2.
            If orpUnivCode = "" And orpCurrCode = "" And IsNumeric(orpPolicyNo) = True And orpValPolType <> "" And orpValPolCode <> "" And IsNumeric(orpCoverCode) = True And dataOK = False Then
                Return 1
            End If

            If orpUnivCode <> "" And IsNumeric(orpCurrCode) = True And IsNumeric(orpPolicyNo) = True And orpValPolType <> "" And orpValPolCode <> "" And orpCoverCode <> "" And dataOK = False Then
                Return 2
            End If

            If orpUnivCode = "" And orpCurrCode <> "" And orpPolicyNo = "" And orpValPolType = "" And orpValPolCode <> "" And orpCoverCode <> "" And dataOK = False Then
                Return 3
            End If

            If orpUnivCode = "" And orpCurrCode <> "" And orpPolicyNo <> "" And orpValPolType <> "" And orpValPolCode <> "" And (orpCoverCode = "" Or IsNumeric(orpCoverCode) = True) And dataOK = False Then
                Return 4
            End If

            If orpUnivCode = "" And orpCurrCode <> "" And orpPolicyNo <> "" And orpValPolType <> "" And IsNumeric(orpValPolCode) = True And IsNumeric(orpCoverCode) = True And dataOK = True Then
                Return 5
            End If

            If orpUnivCode <> "" And orpCurrCode <> "" And orpPolicyNo <> "" And orpValPolType <> "" And orpValPolCode <> "" And orpCoverCode <> "" And dataOK = False Then
                Return 6
            End If

            ' unrecognized pivot type...
            Return -1
        Catch ex As Exception
            LogMessage(">>> ERROR in PivotType: " & ex.Message, LogMessageEnum.eError, True)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Saves the workbook as it currently stands, including any sheet removals made by Export2PDF.
    ''' The library chooses the file format from the extension of strOutputfile.
    ''' </summary>
    Public Function SaveDocument(ByVal strOutputfile As String) As Boolean
        Try
            gemboxFile.Save(strOutputfile)
            Return True
        Catch ex As Exception
            LogMessage(">>> ERROR in SaveDocument: " & ex.Message, LogMessageEnum.eError, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Loads strWorkbook into gemboxFile and returns its sheet names in workbook order. gemboxSheet
    ''' is not changed, so it may still refer to a sheet of a previously loaded workbook. On failure
    ''' it returns Nothing rather than an empty collection.
    ''' </summary>
    Public Function RetrieveAllSheets(ByVal strWorkbook As String, ByVal bReadOnly As Boolean) As Collection
        Try
            Dim lCollection = New Collection()
            gemboxFile = ExcelFile.Load(strWorkbook)

            For Each book In gemboxFile.Worksheets
                lCollection.Add(book.Name)
            Next

            Return lCollection
        Catch ex As Exception
            LogMessage(">>> ERROR in RetrieveAllSheets: " & ex.Message, LogMessageEnum.eError, True)
            Return Nothing
        End Try
    End Function
End Class
