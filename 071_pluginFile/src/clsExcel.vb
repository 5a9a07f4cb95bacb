' Wraps one GemBox workbook and a current worksheet so the host can open Excel or delimited-text
' files, read and write cells with type handling, insert HYPERLINK formulas, guess a pivot layout
' and export to CSV or PDF. The state is shared: gemboxFile holds the loaded workbook and
' gemboxSheet the sheet that every cell method works on, so OpenDocument, OpenDocument2 or
' CreateDocument must run first. documentEncoding is set when a CSV file is opened and reused by
' Export2CSV and PrepareCSV, so output keeps the input encoding. Failures are caught and logged
' with LogMessage and come back as return values rather than exceptions.
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Text
Imports GemBox.Spreadsheet

Public Class clsExcel

  'excel object
  Public sheetName As String = ""
  ''' <summary>
  ''' The loaded or created workbook. It is replaced by each open, create or RetrieveAllSheets call,
  ''' and Export2PDF removes sheets from it in place.
  ''' </summary>
  Private gemboxFile As ExcelFile
  ''' <summary>
  ''' The current worksheet for all cell, row and pivot methods. The For Each loops in the open
  ''' methods use this field as their loop variable, so leaving such a loop early leaves it pointing
  ''' at the matched sheet.
  ''' </summary>
  Private gemboxSheet As ExcelWorksheet
  ''' <summary>
  ''' Holds the encoding detected or chosen when a CSV file was opened. It is Nothing after an Excel
  ''' open, which makes Export2CSV fall back to the library default encoding.
  ''' </summary>
  Private documentEncoding As System.Text.Encoding = Nothing
  ''' <summary>
  ''' Candidate characters offered to the CSV separator auto-detection when no custom separator is
  ''' given.
  ''' </summary>
  Private _SEPLIST() As Char = {","c, ";"c, "#"c, vbTab}

  ''' <summary>
  ''' Each instance registers the GemBox license from the serial stored under "GemBoxSpreadsheet". A
  ''' failure is only logged, so the object is still created and later library calls will run under
  ''' whatever license state results.
  ''' </summary>
  Public Sub New()
    Try
      GemBox.Spreadsheet.SpreadsheetInfo.SetLicense(ReadSerial("GemBoxSpreadsheet"))
    Catch objException As Exception
      LogMessage(">>> ERROR: " & objException.Message, LogMessageEnum.eError, True)
    End Try
  End Sub

  ''' <summary>
  ''' Builds a new empty workbook with one sheet named sSheetName and makes that sheet current. The
  ''' public sheetName field is not changed here.
  ''' </summary>
  Public Function CreateDocument(ByVal sSheetName As String) As Boolean
    'return codes:
    'true : OK
    'false: NOK
    Try
      gemboxFile = New ExcelFile()
      gemboxFile.Worksheets.Add(sSheetName)
      ' The new workbook had no sheets before the Add call, so index 0 is the sheet that was just
      ' added.
      gemboxSheet = gemboxFile.Worksheets(0)
      Return True

    Catch objException As Exception
      LogMessage(">>> ERROR in CreateDocument[1]: " & objException.Message, LogMessageEnum.eError, True)
      Return False
    End Try
  End Function

  ''' <summary>
  ''' Loads sDocName as CSV when bOpenCSV is set and as Excel otherwise, then selects the current
  ''' sheet in one of three ways: it adds a new sheet (bCreateSheet), looks up a sheet by name, or
  ''' takes the first sheet when the name is empty. It returns True on success and False when the
  ''' named sheet is missing or an exception occurs.
  ''' </summary>
  Public Function OpenDocument(ByVal sDocName As String, ByVal sSheetName As String, ByVal bCreateSheet As Boolean, ByVal bReadOnly As Boolean, ByVal bOpenCSV As Boolean, ByVal strCustomDeparator As String, ByVal bParseNumbers As Boolean, ByVal strEncoding As String) As Boolean
    'return codes:
    'true : OK
    'false: NOK
    Try

      ' Adding a sheet means the document is written, so the read-only request is dropped in that
      ' case.
      If bCreateSheet Then bReadOnly = False

      If bOpenCSV Then
        'if CSV, create a workbook based on delimited values
        documentEncoding = GetEncoding(strEncoding, sDocName)
        LogMessage(" • using encoding: " & strEncoding, LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
        ' "AUTODETECT" is the only encoding value that leads to logging the encoding actually
        ' found.
        If strEncoding = "AUTODETECT" Then
          LogMessage(" • detected encoding: " & documentEncoding.ToString, LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
        End If

        Dim strSep As String = strCustomDeparator
        ' An empty custom separator triggers detection from the start of the file among the
        ' _SEPLIST characters. Any other value is taken as given.
        Select Case strSep
          Case ""
            ' This reader is opened with BOM detection only to sample text for the separator,
            ' independently of documentEncoding, and it is closed again before the full load.
            Using objStreamReader As StreamReader = New StreamReader(sDocName, True)
              strSep = GemBox.Spreadsheet.ExcelFile.AutoDetectCsvSeparator(objStreamReader, 10, _SEPLIST)
              LogMessage(" • detected separator: " & strSep, LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            End Using
          Case Else
            LogMessage(" • custom separator: " & strSep, LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
        End Select

        ' CChar keeps only the first character, so a custom separator such as ";;" loads as ";".
        ' ParseNumbers decides whether numeric-looking fields become numbers or stay text.
        gemboxFile = GemBox.Spreadsheet.ExcelFile.Load(sDocName, New GemBox.Spreadsheet.CsvLoadOptions(CChar(strSep)) With {.ParseNumbers = bParseNumbers, .Encoding = documentEncoding})
      Else
        'if Excel, open it
        documentEncoding = Nothing
        ' Clearing the encoding makes a later Export2CSV write with the default encoding instead
        ' of one left over from an earlier CSV open.
        gemboxFile = GemBox.Spreadsheet.ExcelFile.Load(sDocName)
      End If

      ' When a sheet is added, it is found again by name through the loop, which leaves
      ' gemboxSheet on the new sheet, and sheetName is set to the requested name.
      If bCreateSheet Then
        sheetName = sSheetName
        gemboxFile.Worksheets.Add(sSheetName)
        For Each gemboxSheet In gemboxFile.Worksheets
          If gemboxSheet.Name = sheetName Then
            Exit For
          End If
        Next
        LogMessage("Created worksheet [" & sSheetName & "] in Excel-file [" & sDocName & "]...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
        Return True
      Else
        ' With a name given, the matching sheet becomes current and is made visible. This matters
        ' for Export2PDF, which drops sheets that are not visible.
        If Not CBool(sSheetName = "") Then
          For Each gemboxSheet In gemboxFile.Worksheets
            If gemboxSheet.Name = sSheetName Then
              gemboxSheet.Visibility = GemBox.Spreadsheet.SheetVisibility.Visible
              sheetName = gemboxSheet.Name
              Return True
            End If
          Next
          LogMessage(">>> ERROR: Worksheet [" & sSheetName & "] not found in [" & sDocName & "]", LogMessageEnum.eError, True)
          Return False
        Else
          ' An empty sheet name falls back to the first worksheet, whatever its visibility.
          gemboxSheet = gemboxFile.Worksheets(0)
          sheetName = gemboxSheet.Name
          Return True
        End If
      End If

    Catch objException As Exception
      LogMessage(">>> ERROR in OpenDocument: " & objException.Message, LogMessageEnum.eError, True)
    End Try
    ' Reached only after an exception has been logged, because every successful branch above
    ' returns directly.
    Return False
  End Function

  ''' <summary>
  ''' Always loads the file as an Excel workbook and leaves both documentEncoding and sheetName
  ''' untouched. The sheet name is looked up only when bSelectSheet is True. Otherwise, or when the
  ''' name is empty, the first worksheet becomes current.
  ''' </summary>
  Public Function OpenDocument2(ByVal sDocName As String, ByVal sSheetName As String, ByVal bSelectSheet As Boolean) As Boolean
    'version without creating the sheet, and including the selectsheet param
    'return codes:
    'true : OK
    'false: NOK
    Try

      gemboxFile = GemBox.Spreadsheet.ExcelFile.Load(sDocName)

      If bSelectSheet Then
        If Not CBool(sSheetName = "") Then
          ' A found sheet stays current through the loop variable and is made visible. A missing
          ' name is logged and returns False.
          For Each gemboxSheet In gemboxFile.Worksheets
            If gemboxSheet.Name = sSheetName Then
              gemboxSheet.Visibility = GemBox.Spreadsheet.SheetVisibility.Visible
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

    Catch objException As Exception
      LogMessage(">>> ERROR in OpenDocument: " & objException.Message, LogMessageEnum.eError, True)
      Return False
    End Try
  End Function

  ''' <summary>
  ''' Filters the loaded workbook's sheets in place, optionally sets page layout on the remaining
  ''' sheets, and saves them as one PDF to Data(2). Removed sheets are gone from gemboxFile
  ''' afterwards, so saving the workbook again later will not include them.
  ''' </summary>
  Public Function Export2PDF(ByVal Data() As String) As Boolean

    'data structure
    'Data(0) : Datapath
    'Data(1) : Datafile
    'Data(2) : Outputfile
    'Data(3) : Hideoutputfile
    'Data(4) : ScalePercent
    'Data(5) : Image Resolution (DPI)
    'Data(6) : Splitsheetlist
    'Data(7) : include Invisible Worksheets
    'Data(8) : TargetFileNumber_from
    'Data(9) : TargetFileNumber_to
    'Data(10): Page Layout Options
    'Data(11): Fit Worksheet Height to pages
    'Data(12): Fit Worksheet Width to pages
    'Data(13): Page Size

    Try

      'set up some parameters
      If Data(5) = "" Then Data(5) = "72"
      ' An empty or non-numeric DPI falls back to 72, so "300dpi" exports at 72. A decimal such as
      ' "150.5" passes IsNumeric but fails Integer.Parse at save time, which ends in False.
      If Not IsNumeric(Data(5)) Then Data(5) = "72"

      'set up filenumber_from and filenumber_to
      Dim lSheetCount = 0
      Dim lSheetIndex_from As Integer
      Dim lSheetIndex_to As Integer
      Dim lSheetCounter As Integer

      'count number of visible sheets (or more if we include invisible ones)
      For i As Integer = 0 To gemboxFile.Worksheets.Count - 1
        ' Eligible sheets are those that are Visible, plus those that are Hidden when Data(7) is
        ' "1". Sheets with any other visibility are never counted.
        If gemboxFile.Worksheets(i).Visibility = GemBox.Spreadsheet.SheetVisibility.Visible Or (Data(7) = "1" And gemboxFile.Worksheets(i).Visibility = GemBox.Spreadsheet.SheetVisibility.Hidden) Then
          lSheetCount = lSheetCount + 1
        End If
      Next

      'set up from and to if provided
      lSheetIndex_from = 1
      ' The from/to range is a 1-based position among eligible sheets and defaults to all of them.
      ' A non-integer in Data(8) or Data(9) throws and returns False.
      lSheetIndex_to = lSheetCount
      If Data(8) <> "" Then lSheetIndex_from = Integer.Parse(Data(8))
      If Data(9) <> "" Then lSheetIndex_to = Integer.Parse(Data(9))

      'remove all unwanted worksheets
      lSheetCounter = lSheetCount
      ' Walking backwards keeps the indexes of not-yet-visited sheets valid after Remove(i).
      ' lSheetCounter starts at the eligible count and drops only on eligible sheets, so it always
      ' holds the current sheet's eligible position. Example: A visible, B hidden, C visible with
      ' Data(7) empty gives a count of 2. C gets position 2, B is removed without a decrement, and
      ' A gets position 1, so a range of 2 to 2 keeps only C.
      For i As Integer = gemboxFile.Worksheets.Count - 1 To 0 Step -1

        ' Data(6) is a semicolon-separated, case-insensitive list of sheet names. Wrapping both
        ' sides in ";" makes the match exact, so "sum" matches a sheet named "SUM" but not
        ' "Summary". A sheet dropped by the list still uses up its position number.
        If gemboxFile.Worksheets(i).Visibility = GemBox.Spreadsheet.SheetVisibility.Visible Or (Data(7) = "1" And gemboxFile.Worksheets(i).Visibility = GemBox.Spreadsheet.SheetVisibility.Hidden) Then
          'sheet is visible or sheet is hidden and configured to include hidden sheets

          If Data(6) = "" Or (Data(6) <> "" And (";" & Data(6).ToUpper() & ";").Contains(";" & gemboxFile.Worksheets(i).Name.ToUpper & ";")) Then
            'no sheetlist specified or sheetlist specified and sheet appears on list: check filenumber_from and filenumber_to
            If lSheetCounter >= lSheetIndex_from And lSheetCounter <= lSheetIndex_to Then
              'keep page since filenumber check OK
            Else
              'remove page since filenumber check nok
              gemboxFile.Worksheets.Remove(i)
            End If
          Else
            'remove page because page not in sheetlist
            gemboxFile.Worksheets.Remove(i)
          End If
          ' Decremented for every eligible sheet, whether kept or removed, so positions refer to
          ' the eligible order and not to the order of kept sheets.
          lSheetCounter = lSheetCounter - 1

        Else
          'sheet is invisible and not configured to include invisible sheets: remove page
          gemboxFile.Worksheets.Remove(i)
        End If

      Next

      'log included worksheets
      For Each itemWorksheet In gemboxFile.Worksheets
        ' Only the sheets that survived filtering remain, so this logs exactly what goes into the
        ' PDF.
        LogMessage(" • including [" & itemWorksheet.Name & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
      Next

      'set up page options
      If Data(10) <> "" Then

        Dim lDataColumnStart, lDataColumnEnd As Integer
        Dim lRowIndex_start As Integer
        Dim lRowIndex_end As Integer

        For Each itemWorksheet In gemboxFile.Worksheets
          'get autofit columns
          lDataColumnStart = 0
          ' Column widths are fitted on every used column, measured from the second row (index 1)
          ' to the last row, so the first row does not drive the widths.
          lDataColumnEnd = itemWorksheet.CalculateMaxUsedColumns() - 1

          'get autofit rows
          lRowIndex_start = 1
          lRowIndex_end = itemWorksheet.Rows.Count - 1

          'autofit on used columns and used rows
          For i As Integer = lDataColumnStart To lDataColumnEnd
            itemWorksheet.Columns(i).AutoFit(1, itemWorksheet.Rows(lRowIndex_start), itemWorksheet.Rows(lRowIndex_end))
          Next

          ' Data(10) must hold at least five characters, each read with CBool: gridlines,
          ' horizontal centre, vertical centre, portrait, fit to page. Example: "10010" turns on
          ' gridlines and portrait only. A shorter string makes Substring throw, and the export
          ' returns False.
          With itemWorksheet.PrintOptions
            'page layout properties
            .PrintGridlines = CBool(Data(10).Substring(0, 1))
            If .PrintGridlines Then LogMessage(" • PrintGridlines is ON", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            .HorizontalCentered = CBool(Data(10).Substring(1, 1))
            If .HorizontalCentered Then LogMessage(" • HorizontalCentered is ON", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            .VerticalCentered = CBool(Data(10).Substring(2, 1))
            If .VerticalCentered Then LogMessage(" • VerticalCentered is ON", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            .Portrait = CBool(Data(10).Substring(3, 1))
            .FitToPage = CBool(Data(10).Substring(4, 1))
            If .FitToPage Then LogMessage(" • FitToPage is ON", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            ' Data(11) and Data(12) are required whenever Data(10) is set. A blank or non-integer
            ' value throws and fails the export.
            .FitWorksheetHeightToPages = Integer.Parse(Data(11))
            LogMessage(" • FitWorksheetHeightToPages is " & Data(11), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            .FitWorksheetWidthToPages = Integer.Parse(Data(12))
            LogMessage(" • FitWorksheetWidthToPages is " & Data(12), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))


            ' Unlisted size names leave the sheet's existing paper type unchanged, although the
            ' requested name is still logged.
            Select Case Data(13)
              Case "A2"
                .PaperType = PaperType.A2
              Case "A3"
                .PaperType = PaperType.A3
              Case "A4"
                .PaperType = PaperType.A4
              Case "A5"
                .PaperType = PaperType.A5
              Case "A6"
                .PaperType = PaperType.A6
              Case "B4"
                .PaperType = PaperType.B4
              Case "B5"
                .PaperType = PaperType.B5
              Case "Letter"
                .PaperType = PaperType.PaperLetter
              Case "Legal"
                .PaperType = PaperType.Legal
              Case "Executive"
                .PaperType = PaperType.Executive
            End Select
            LogMessage(" • PageSize is " & Data(13), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
          End With
        Next
      End If

      'save excel file to PDF format
      LogMessage(" • exporting to [" & Data(2) & "] (image resolution=" & Data(5) & " dpi)...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
      ' EntireFile writes all remaining sheets into the single PDF.
      gemboxFile.Save(Data(2), New GemBox.Spreadsheet.PdfSaveOptions() With {.SelectionType = GemBox.Spreadsheet.SelectionType.EntireFile, .ImageDpi = Integer.Parse(Data(5))})

      Return True

    Catch objException As Exception
      ' Exceptions with a blank message are not logged but still return False.
      If objException.Message.Trim <> "" Then LogMessage(">>> ERROR in Export2PDF: " & objException.Message, LogMessageEnum.eError, True)
      Return False
    End Try
  End Function

  ''' <summary>
  ''' Returns the first cell of the given range reference as text. An empty range gives "", and a
  ''' bad reference or an empty first cell (whose Nothing value throws on ToString) logs a warning
  ''' and also gives "".
  ''' </summary>
  Public Function ExtractCellData(ByVal strCellInfo As String) As String

    'log progress
    Try

      For Each itemCell In gemboxSheet.Cells.GetSubrange(strCellInfo)
        Return itemCell.Value.ToString
      Next

    Catch objException As Exception
      LogMessage(">>> WARNING: Could not retrieve value from cell " & strCellInfo, LogMessageEnum.eWarning, True)
    End Try
    Return ""

  End Function

  ''' <summary>
  ''' Writes strValue into every cell of the range through _UpdateCell, using the same type rules,
  ''' and returns "1" or "0" as text instead of a Boolean.
  ''' </summary>
  Public Function UpdateCellData(ByVal strCellInfo As String, ByVal strValue As String, columnDataType As String) As String

    'log progress
    Try

      For Each itemCell In gemboxSheet.Cells.GetSubrange(strCellInfo)
        ' The row and column arguments are ignored when a cell is passed. A False result from
        ' _UpdateCell is already logged there and does not change the "1" returned here.
        _UpdateCell(0, 0, strValue, columnDataType, itemCell)
      Next
      Return "1"

    Catch objException As Exception
      LogMessage(">>> WARNING: Could not update value of cell " & strCellInfo, LogMessageEnum.eWarning, True)
    End Try
    Return "0"

  End Function

  ''' <summary>
  ''' Writes one sheet as CSV: the sheet named strSheetname, or the current sheet when the name is
  ''' empty. It then post-processes the file with PrepareCSV. If no sheet has the given name, it
  ''' returns False without logging.
  ''' </summary>
  Public Function Export2CSV(ByVal strOutputfile As String, ByVal strSheetname As String, ByVal strSep As String) As Boolean
    'return codes:
    'true : OK
    'false: NOK
    Try

      ' Quoting every value ensures each complete record ends with a quote, which is the marker
      ' PrepareCSV relies on to rejoin split records.
      Dim bAlwaysQuoteValues As Boolean = True

      If strSheetname <> "" Then
        For Each itemWorksheet In gemboxFile.Worksheets
          If itemWorksheet.Name = strSheetname Then
            Dim gemboxsinglesheetFile = New ExcelFile()
            ' The sheet is copied into a fresh one-sheet workbook so that the CSV writer outputs
            ' that sheet and no other.
            gemboxsinglesheetFile.Worksheets.AddCopy(itemWorksheet.Name, itemWorksheet)

            If documentEncoding Is Nothing Then
              ' An empty separator keeps the comma default. Otherwise only the first character of
              ' strSep is used. The input encoding is applied only when the workbook came from a
              ' CSV open.
              If strSep = "" Then
                gemboxsinglesheetFile.Save(strOutputfile, New GemBox.Spreadsheet.CsvSaveOptions(GemBox.Spreadsheet.CsvType.CommaDelimited) With {.AlwaysQuoteValues = bAlwaysQuoteValues})
              Else
                gemboxsinglesheetFile.Save(strOutputfile, New GemBox.Spreadsheet.CsvSaveOptions(GemBox.Spreadsheet.CsvType.CommaDelimited) With {.Separator = CChar(strSep), .AlwaysQuoteValues = bAlwaysQuoteValues})
              End If
            Else
              If strSep = "" Then
                gemboxsinglesheetFile.Save(strOutputfile, New GemBox.Spreadsheet.CsvSaveOptions(GemBox.Spreadsheet.CsvType.CommaDelimited) With {.AlwaysQuoteValues = bAlwaysQuoteValues, .Encoding = documentEncoding})
              Else
                gemboxsinglesheetFile.Save(strOutputfile, New GemBox.Spreadsheet.CsvSaveOptions(GemBox.Spreadsheet.CsvType.CommaDelimited) With {.Separator = CChar(strSep), .AlwaysQuoteValues = bAlwaysQuoteValues, .Encoding = documentEncoding})
              End If
            End If

            'temp cleanup on \r\n if needed
            PrepareCSV(strOutputfile, strSep)

            Return True
          End If
        Next
      Else
        ' Same save logic as the named-sheet branch, applied to the current gemboxSheet.
        Dim gemboxsinglesheetFile = New ExcelFile()
        gemboxsinglesheetFile.Worksheets.AddCopy(gemboxSheet.Name, gemboxSheet)

        If documentEncoding Is Nothing Then
          If strSep = "" Then
            gemboxsinglesheetFile.Save(strOutputfile, New GemBox.Spreadsheet.CsvSaveOptions(GemBox.Spreadsheet.CsvType.CommaDelimited) With {.AlwaysQuoteValues = bAlwaysQuoteValues})
          Else
            gemboxsinglesheetFile.Save(strOutputfile, New GemBox.Spreadsheet.CsvSaveOptions(GemBox.Spreadsheet.CsvType.CommaDelimited) With {.Separator = CChar(strSep), .AlwaysQuoteValues = bAlwaysQuoteValues})
          End If
        Else
          If strSep = "" Then
            gemboxsinglesheetFile.Save(strOutputfile, New GemBox.Spreadsheet.CsvSaveOptions(GemBox.Spreadsheet.CsvType.CommaDelimited) With {.AlwaysQuoteValues = bAlwaysQuoteValues, .Encoding = documentEncoding})
          Else
            gemboxsinglesheetFile.Save(strOutputfile, New GemBox.Spreadsheet.CsvSaveOptions(GemBox.Spreadsheet.CsvType.CommaDelimited) With {.Separator = CChar(strSep), .AlwaysQuoteValues = bAlwaysQuoteValues, .Encoding = documentEncoding})
          End If
        End If

        'temp cleanup on \r\n if needed
        PrepareCSV(strOutputfile, strSep)

        Return True
      End If

    Catch objException As Exception
      LogMessage(">>> ERROR in Export2CSV_Class: " & objException.Message, LogMessageEnum.eError, True)
    End Try
    Return False
  End Function

  ''' <summary>
  ''' Rewrites the saved CSV so that a record broken across physical lines by embedded line breaks
  ''' becomes one line again, with each inner break replaced by the literal "[CRLF]". Every error is
  ''' swallowed, which leaves the file as saved.
  ''' </summary>
  Private Sub PrepareCSV(ByVal strFilename As String, ByVal strSep As String)

    'we can only process files when a separator is set
    'we may need this method to select alternative encoding types in future if we need so.

    Try

      ' Without a known separator no line-end test is possible, so the file is left unchanged.
      If strSep = "" Then Exit Sub

      Dim userencoding As System.Text.Encoding = documentEncoding
      Dim objSB As StringBuilder = New StringBuilder()

      ' Reads and writes with the input encoding when there is one, otherwise with whatever
      ' GetEncoding detects from the file itself.
      If userencoding Is Nothing Then userencoding = GetEncoding("AUTODETECT", strFilename)

      Using objStreamReader As StreamReader = New StreamReader(strFilename, userencoding)
        Dim strLine = ""
        While Not objStreamReader.EndOfStream
          Dim strLineCore = objStreamReader.ReadLine()

          ' A line ending in a quote or the separator closes a record. Example: the lines "x","a
          ' and b" become the single line "x","a[CRLF]b". A trailing fragment that never reaches
          ' such a line is not written back.
          If strLineCore.EndsWith("""") Or strLineCore.EndsWith(strSep) Then
            strLine = strLine & strLineCore
            objSB.Append(strLine & vbCrLf)
            strLine = ""
          Else
            strLine = strLine & strLineCore & "[CRLF]"
          End If
        End While
      End Using

      ' The file is overwritten in place with the rejoined records, each ending in CRLF.
      File.WriteAllText(strFilename, objSB.ToString, userencoding)

    Catch objException As Exception

    End Try

  End Sub

  ''' <summary>
  ''' Takes start and end cell names, such as "A1" and "C5", and clears comments, formats, styles
  ''' and values across that rectangle on the current sheet.
  ''' </summary>
  Public Function ClearCells(ByVal strStart As String, ByVal strEnd As String) As Boolean
    'delete content in cell
    'return codes:
    'true : OK
    'false: NOK
    Try

      With gemboxSheet
        .Cells.GetSubrange(strStart, strEnd).Clear(ClearOptions.Comments Or ClearOptions.Formats Or ClearOptions.Styles Or ClearOptions.Values)
      End With

      Return True

    Catch objException As Exception
      LogMessage(">>> ERROR in ClearCells: " & objException.Message, LogMessageEnum.eError, True)
      Return False
    End Try
  End Function

  ''' <summary>
  ''' Uses 1-based row and column numbers, so UpdateCell(1, 1, ...) writes cell A1.
  ''' </summary>
  Public Function UpdateCell(ByVal lRow As Integer, ByVal lCell As Integer, ByVal lData As String, columnDataType As String) As Boolean
    'add data to cell
    '2024-03-21 now supports smart data insert
    'return codes:
    'true : OK
    'false: NOK

    Return _UpdateCell(lRow, lCell, lData, columnDataType, Nothing)

  End Function

  ''' <summary>
  ''' Writes lData into myCell when given, otherwise into the cell at the 1-based (lRow, lCell). The
  ''' columnDataType mode decides the stored type: "NORMAL" or empty stores raw text, "DETECT"
  ''' guesses the type, "WORKSHEET" follows the cell's existing number format, and a .NET type name
  ''' forces that type.
  ''' </summary>
  Private Function _UpdateCell(ByVal lRow As Integer, ByVal lCell As Integer, ByVal lData As String, columnDataType As String, ByRef myCell As ExcelCell) As Boolean
    'add data to cell
    '2024-03-21 now supports smart data insert

    Try

      'initiate correct object reference
      Dim objCell As ExcelCell
      If Not myCell Is Nothing Then
        objCell = myCell
      Else
        objCell = gemboxSheet.Cells(lRow - 1, lCell - 1)
      End If

      ' The first match ignores case, but the nested type-name match in Case Else is
      ' case-sensitive, so "system.string" reaches the raw-text fallback.
      Select Case columnDataType.ToUpper
        Case "NORMAL", ""

          'do not perform autodetect or value change
          objCell.Value = lData
          Return True

        Case "DETECT"

          'perform action as configured
          Return _UpdateCellDetect(lData, objCell)

        Case "WORKSHEET"
          'datatype needs to be detected from target worksheet

          Dim strNumberFormat As String = objCell.Style.NumberFormat
          ' The format checks run in order and are case-sensitive. Example: "@" stores text,
          ' "#,##0.00" stores a number, and "DD-MM-YYYY" stores a date. A lowercase "dd/mm/yyyy"
          ' has no 0, #, D, M or Y, so it falls through to detection.
          If String.IsNullOrEmpty(strNumberFormat) Then
            'autodetect format
            Return _UpdateCellDetect(lData, objCell)
          ElseIf strNumberFormat.Contains("@") Then
            'string
            objCell.Value = lData
          ElseIf strNumberFormat.Contains("0") Or strNumberFormat.Contains("#") Then
            'numeric
            Dim objData As Double
            ' Parsing follows the current culture. Text that does not parse is stored as-is, even
            ' under a numeric or date format.
            If Double.TryParse(lData, objData) Then
              objCell.SetValue(objData)
            Else
              objCell.Value = lData
            End If
          ElseIf strNumberFormat.Contains("D") Or strNumberFormat.Contains("M") Or strNumberFormat.Contains("Y") Then
            'datetime
            Dim objData As Date
            If Date.TryParse(lData, objData) Then
              objCell.SetValue(objData)
            Else
              objCell.Value = lData
            End If
          Else
            'autodetect format
            Return _UpdateCellDetect(lData, objCell)
          End If
          Return True

        ' For type names, Int32 and Int64 try Double first, so "1.5" is stored as 1.5 and not
        ' rejected. DateTime parses by the current culture, and every unparsable value or unknown
        ' type name is stored as text.
        Case Else
          'datatype needs to be detected from forms 'columnDataType':
          'columnDataType="System.String.."         : Set string
          'columnDataType="System.Int32/System.Int64".. : Set number
          'columnDataType="System.DateTime".. : Set datetime
          'else : smart data insert

          Dim objData As Object = Nothing

          'perform action as configured
          Select Case columnDataType
            Case "System.String"
              objCell.SetValue(lData)
            Case "System.Int32", "System.Int64"
              If Double.TryParse(lData, objData) Then
                objCell.SetValue(objData)
              ElseIf Integer.TryParse(lData, objData) Then
                objCell.SetValue(objData)
              Else
                objCell.Value = lData
              End If
            Case "System.DateTime"
              If Date.TryParse(lData, objData) Then
                objCell.SetValue(objData)
              Else
                objCell.Value = lData
              End If
            Case Else 'Smart data insert
              objCell.Value = lData
          End Select
      End Select

      Return True

    Catch objException As Exception
      LogMessage(">>> ERROR in _UpdateCell: " & objException.Message, LogMessageEnum.eError, True)
    End Try
    Return False

  End Function

  ''' <summary>
  ''' Tries number first, then date, then text, so the first type that parses wins. Example: "12"
  ''' becomes a number, a date-like string becomes a date, and "abc" stays text.
  ''' </summary>
  Private Function _UpdateCellDetect(lData As String, ByRef myCell As ExcelCell) As Boolean

    Try
      'set cell value: try different data types

      'try numeric
      Dim objData As Object = Nothing

      If Double.TryParse(lData, objData) Then
        myCell.SetValue(objData)
        Return True
      End If

      'try datetime
      objData = Nothing
      If Date.TryParse(lData, objData) Then
        myCell.SetValue(objData)
        Return True
      End If

      'fallback: convert to string
      myCell.Value = lData
      Return True

    Catch objException As Exception
      LogMessage(">>> ERROR in _UpdateCellDetect: " & objException.Message, LogMessageEnum.eError, True)
    End Try
    Return False
  End Function

  ''' <summary>
  ''' Applies the same value and type mode to every cell in the range. Per-cell failures are logged
  ''' by _UpdateCell, and the method still returns True.
  ''' </summary>
  Public Function UpdateCellRange(ByVal lCell As String, ByVal lData As String, columnDataType As String) As Boolean
    'add data to cell range
    'return codes:
    'true : OK
    'false: NOK
    Try

      For Each itemCell In gemboxSheet.Cells.GetSubrange(lCell)
        _UpdateCell(0, 0, lData, columnDataType, itemCell)
      Next

      Return True

    Catch objException As Exception
      LogMessage(">>> ERROR in UpdateCellRange [" & lCell & "]: " & objException.Message, LogMessageEnum.eError, True)
      Return False
    End Try
  End Function

  Public Function UpdateCellAutoDetect(ByVal lRow As Integer, ByVal lCell As Integer, ByVal lData As String, columnDataType As String) As Boolean
    'add data to cell and detect whether we need to insert a link for the cell
    'return codes:
    'true : OK
    'false: NOK
    Try

      If Regex.IsMatch(lData, "^http\://.*|^https\://.*|^mailto\:.*|^file\://.*", RegexOptions.IgnoreCase) Then

        ' EscapeUriString escapes spaces, quotes and "%". The Replace turns "%25XX" back into
        ' "%XX", so a value already holding "%20" keeps it instead of becoming "%2520". Quotes in
        ' the display text are doubled to fit inside the formula's string literal.
        gemboxSheet.Cells(lRow - 1, lCell - 1).Formula = "=HYPERLINK(""" & Regex.Replace(Uri.EscapeUriString(lData), "%25([0-9A-Fa-f]{2})", "%$1") & """,""" & lData.Replace("""", """""") & """)"

      Else
        _UpdateCell(lRow, lCell, lData, columnDataType, Nothing)
      End If

      Return True

    Catch objException As Exception
      LogMessage(">>> ERROR in UpdateCellAutoDetect [" & lRow.ToString & ":" & lCell.ToString & "]: " & objException.Message, LogMessageEnum.eError, True)
      Return False
    End Try
  End Function

  Public Function UpdateCellAutoDetectRange(ByVal lCell As String, ByVal lData As String, columnDataType As String) As Boolean
    'add data to cell range
    'return codes:
    'true : OK
    'false: NOK
    Try

      ' Same link test as UpdateCellAutoDetect, applied to every cell in the range reference.
      If Regex.IsMatch(lData, "^http\://.*|^https\://.*|^mailto\:.*|^file\://.*", RegexOptions.IgnoreCase) Then

        For Each itemCell In gemboxSheet.Cells.GetSubrange(lCell)
          itemCell.Formula = "=HYPERLINK(""" & Regex.Replace(Uri.EscapeUriString(lData), "%25([0-9A-Fa-f]{2})", "%$1") & """,""" & lData.Replace("""", """""") & """)"
        Next
      Else

        For Each itemCell In gemboxSheet.Cells.GetSubrange(lCell)
          _UpdateCell(0, 0, lData, columnDataType, itemCell)
        Next
      End If

      Return True

    Catch objException As Exception
      LogMessage(">>> ERROR in UpdateCellAutoDetectRange [" & lCell & "]: " & objException.Message, LogMessageEnum.eError, True)
      Return False
    End Try
  End Function

  ''' <summary>
  ''' Always writes a HYPERLINK formula to the 1-based cell, whatever the scheme. For mailto:
  ''' values, the display text drops the "mailto:" prefix while the link target keeps it.
  ''' </summary>
  Public Function AddHyperlink(ByVal lRow As Integer, ByVal lCell As Integer, ByVal lData As String) As Boolean
    'add hyperlink to cell
    'return codes:
    'true : OK
    'false: NOK
    Try
      Dim lAddr As String

      ' Chr(lCell + 64) turns column 1 into "A" and 26 into "Z", so the logged cell name is a
      ' letter only for columns 1 to 26.
      LogMessage(" • adding hyperlink to [" & Chr(lCell + 64) & lRow.ToString & "]", LogMessageEnum.eNormal, True)

      If Regex.IsMatch(lData, "^mailto\:(.+)", RegexOptions.IgnoreCase) Then
        lAddr = Regex.Replace(lData, "^mailto\:(.+)", "$1", RegexOptions.IgnoreCase)
      Else
        lAddr = lData
      End If

      gemboxSheet.Cells(lRow - 1, lCell - 1).Value = lAddr
      ' The formula is set after the plain value, so the formula is what the cell ends up holding.
      gemboxSheet.Cells(lRow - 1, lCell - 1).Formula = "=HYPERLINK(""" & Regex.Replace(Uri.EscapeUriString(lData), "%25([0-9A-Fa-f]{2})", "%$1") & """,""" & lAddr.Replace("""", """""") & """)"

      Return True

    Catch objException As Exception
      LogMessage(">>> ERROR in AddHyperlink [" & lRow.ToString & ":" & lCell.ToString & "]: " & objException.Message, LogMessageEnum.eError, True)
      Return False
    End Try
  End Function

  ''' <summary>
  ''' Range form of AddHyperlink. Each cell in the reference gets the same display text and link
  ''' formula.
  ''' </summary>
  Public Function AddHyperlinkRange(ByVal lCell As String, ByVal lData As String) As Boolean
    'add hyperlink to cell range
    'return codes:
    'true : OK
    'false: NOK
    Try
      Dim lAddr As String

      If Regex.IsMatch(lData, "^mailto\:(.+)", RegexOptions.IgnoreCase) Then
        lAddr = Regex.Replace(lData, "^mailto\:(.+)", "$1", RegexOptions.IgnoreCase)
      Else
        lAddr = lData
      End If

      For Each itemCell In gemboxSheet.Cells.GetSubrange(lCell)
        itemCell.Value = lAddr
        itemCell.Formula = "=HYPERLINK(""" & Regex.Replace(Uri.EscapeUriString(lData), "%25([0-9A-Fa-f]{2})", "%$1") & """,""" & lAddr.Replace("""", """""") & """)"
      Next

      Return True

    Catch objException As Exception
      LogMessage(">>> ERROR in AddHyperlinkRange [" & lCell & "]: " & objException.Message, LogMessageEnum.eError, True)
      Return False
    End Try
  End Function

  ''' <summary>
  ''' Returns the texts of the used range's row at index 1, which is the second worksheet row
  ''' because indexes are zero-based. Empty cells add "" so positions stay aligned. Any error
  ''' returns an empty collection.
  ''' </summary>
  Public Function GetColumns() As Collection
    'retrieve columns

    Dim colData As Collection = New Collection

    'get all columns
    Try
      For Each itemCell In gemboxSheet.GetUsedCellRange(False)
        If itemCell.Row.Index = 1 Then
          If Not itemCell.Value Is Nothing Then
            colData.Add(itemCell.Value.ToString)
          Else
            colData.Add("")
          End If
        End If
      Next
      Return colData

    Catch objException As Exception
      Return New Collection
    End Try

  End Function

  ''' <summary>
  ''' Walks column index 3 (D) from row index 3 (the fourth row) onward and returns how many such
  ''' rows were seen up to and including the first value starting with "1". Example: D4 "0a" and D5
  ''' "1b" give 2. It returns -1 when none is found or when an empty cell throws.
  ''' </summary>
  Public Function GetDimension() As Integer
    'get pivot dimension

    'get all rows
    Try
      Dim counter As Integer = 1

      For Each itemCell In gemboxSheet.GetUsedCellRange(False)
        If itemCell.Column.Index = 3 And itemCell.Row.Index > 2 Then
          If itemCell.Value.ToString.Substring(0, 1) = "1" Then
            'column is datacolumn: return the current counter value
            Return counter
          Else
            'Datacolumn behind this column: add 1 to the counter:
            counter = counter + 1
          End If
        End If
      Next

    Catch objException As Exception
      LogMessage(">>> ERROR in GetDimension: " & objException.Message, LogMessageEnum.eError, True)
    End Try
    Return -1

  End Function

  ''' <summary>
  ''' rowIndex is zero-based. Each used-range cell in that row adds its text, or "" when it has no
  ''' value. Errors return an empty collection.
  ''' </summary>
  Public Function GetRowData(rowIndex As Integer, cellCount As Integer) As Collection
    'retrieve row data

    Dim colData As Collection = New Collection

    Try

      For Each itemCell In gemboxSheet.GetUsedCellRange(False)
        If itemCell.Row.Index = rowIndex Then
          If Not itemCell.Value Is Nothing Then
            colData.Add(itemCell.Value.ToString)
          Else
            colData.Add("")
          End If
        End If
      Next

      Return colData

    Catch objException As Exception
      LogMessage(">>> ERROR in GetRowData: " & objException.Message, LogMessageEnum.eError, True)
      Return New Collection
    End Try
  End Function

  Public Function GetColumnCount() As Integer

    Try
      ' This is the zero-based index of the last used column, not a count, so data in columns A to
      ' C returns 2. Errors return 0.
      Return gemboxSheet.GetUsedCellRange(False).LastColumnIndex
    Catch objException As Exception
      Return 0
    End Try

  End Function

  Public Function GetRowCount() As Integer

    Try
      ' This is the zero-based index of the last used row, so data in rows 1 to 5 returns 4.
      ' Errors return 0.
      Return gemboxSheet.GetUsedCellRange(False).LastRowIndex
    Catch objException As Exception
      Return 0
    End Try

  End Function

  Public Function GetCellValue(rowIndex As Integer, columnIndex As Integer) As String

    Try
      ' Indexes are zero-based, unlike UpdateCell. An empty cell makes ToString throw, which logs
      ' and returns "".
      Return gemboxSheet.Cells(rowIndex, columnIndex).Value.ToString()
    Catch objException As Exception
      LogMessage(">>> ERROR in GetCellValue: " & objException.Message, LogMessageEnum.eError, True)
    End Try
    Return ""
  End Function


  ''' <summary>
  ''' Classifies the sheet's layout into codes 1 to 6, or -1, by checking whether six cells are
  ''' empty, filled or numeric. With zero-based indexes, A, D, B, E, C and F map to B2, C2, B3, C3,
  ''' B4 and C4. A check for an empty data column also feeds in.
  ''' </summary>
  Public Function PivotType() As Integer
    'attempt to perform pivottype detection
    '1 = vertical pivot (focus) - bestaat niet meer
    '2 = vertical pivot (fullscreen)
    '3 = horizontal pivot (focus)
    '4 = horizontal pivot (fullscreen)
    '5 = combinatorisch: ingewikkeld voorbeeld (fullscreen)
    '6 = combinatorisch: high level (fullscreen)

    Try
      Dim strCell_A As String = ""
      Dim strCell_B As String = ""
      Dim strCell_C As String = ""
      Dim strCell_D As String = ""
      Dim strCell_E As String = ""
      Dim strCell_F As String = ""
      Dim blnMultiColumn As Boolean = False


      For Each itemCell In gemboxSheet.GetUsedCellRange(False)
        If itemCell.Row.Index = 1 And itemCell.Column.Index = 1 Then
          If Not itemCell.Value Is Nothing Then
            strCell_A = itemCell.Value.ToString.Trim
          End If
        End If
        If itemCell.Row.Index = 1 And itemCell.Column.Index = 2 Then
          If Not itemCell.Value Is Nothing Then
            strCell_D = itemCell.Value.ToString.Trim
          End If
        End If
        If itemCell.Row.Index = 2 And itemCell.Column.Index = 1 Then
          If Not itemCell.Value Is Nothing Then
            strCell_B = itemCell.Value.ToString.Trim
          End If
        End If
        If itemCell.Row.Index = 2 And itemCell.Column.Index = 2 Then
          If Not itemCell.Value Is Nothing Then
            strCell_E = itemCell.Value.ToString.Trim
          End If
        End If
        If itemCell.Row.Index = 3 And itemCell.Column.Index = 1 Then
          If Not itemCell.Value Is Nothing Then
            strCell_C = itemCell.Value.ToString.Trim
          End If
        End If
        If itemCell.Row.Index = 3 And itemCell.Column.Index = 2 Then
          ' C4 is the last cell of interest, so the scan stops there. An empty C4 leaves strCell_F
          ' as "".
          If itemCell.Value Is Nothing Then Exit For
          strCell_F = itemCell.Value.ToString.Trim
          Exit For
        End If
      Next

      Dim lDatacolumn As Integer = 0

      'multicolumn start: search for column B column and check if it isn't empty
      For Each itemCell In gemboxSheet.GetUsedCellRange(False)
        ' The check looks at the second-row header cells from index 5 up to, but not including,
        ' the last used column. At the first empty header, it marks a multi-column layout only if
        ' that whole column holds no value, then stops searching.
        If itemCell.Row.Index = 1 And (itemCell.Column.Index > 4 And itemCell.Column.Index < gemboxSheet.GetUsedCellRange(False).LastColumnIndex) Then
          Dim lValue As String = ""
          If Not itemCell.Value Is Nothing Then
            lValue = itemCell.Value
          End If
          If lValue = "" Then
            'found column B, now check if it's empty
            lDatacolumn = itemCell.Column.Index
            blnMultiColumn = True
            For Each itemCellData In gemboxSheet.GetUsedCellRange(False)
              If itemCellData.Column.Index = lDatacolumn Then
                Dim lValueData As String = ""
                If Not itemCellData Is Nothing Then
                  lValueData = itemCellData.Value
                End If
                If lValueData <> "" Then
                  blnMultiColumn = False
                  Exit For
                End If
              End If
            Next
            Exit For
          End If
        End If
      Next
      'multicolumn end

      If strCell_A = "" And strCell_B = "" And IsNumeric(strCell_C) = True And strCell_D <> "" And strCell_E <> "" And IsNumeric(strCell_F) = True And blnMultiColumn = False Then
        Return 1

      ElseIf strCell_A <> "" And IsNumeric(strCell_B) = True And IsNumeric(strCell_C) = True And strCell_D <> "" And strCell_E <> "" And strCell_F <> "" And blnMultiColumn = False Then
        Return 2

      ElseIf strCell_A = "" And strCell_B <> "" And strCell_C = "" And strCell_D = "" And strCell_E <> "" And strCell_F <> "" And blnMultiColumn = False Then
        ' The tests are checked in order and the first match wins. Example: B2 empty, B3 filled,
        ' B4 empty, C2 empty, C3 and C4 filled, with no empty data column, gives 3. Code 2
        ' (numeric B3 and B4) is tested before the broader code 6 (all six cells filled).
        Return 3

      ElseIf strCell_A = "" And strCell_B <> "" And strCell_C <> "" And strCell_D <> "" And strCell_E <> "" And (strCell_F = "" Or IsNumeric(strCell_F)) And blnMultiColumn = False Then
        Return 4

      ElseIf strCell_A = "" And strCell_B <> "" And strCell_C <> "" And strCell_D <> "" And IsNumeric(strCell_E) = True And IsNumeric(strCell_F) = True And blnMultiColumn = True Then
        Return 5

      ElseIf strCell_A <> "" And strCell_B <> "" And strCell_C <> "" And strCell_D <> "" And strCell_E <> "" And strCell_F <> "" And blnMultiColumn = False Then
        Return 6
      Else
        Return -1
      End If

    Catch ex As Exception
      LogMessage(">>> ERROR in PivotType: " & ex.Message, LogMessageEnum.eError, True)
      Return -1
    End Try

  End Function

  Public Function SaveDocument(ByVal strOutputfile As String) As Boolean
    'return codes:
    'true : OK
    'false: NOK
    Try
      ' The output format follows the file extension given in strOutputfile.
      gemboxFile.Save(strOutputfile)
      Return True

    Catch objException As Exception
      LogMessage(">>> ERROR in SaveDocument: " & objException.Message, LogMessageEnum.eError, True)
      Return False
    End Try
  End Function

  ''' <summary>
  ''' Loads the workbook and returns its sheet names in workbook order, or Nothing on error. It
  ''' replaces gemboxFile but not gemboxSheet, so afterwards the current sheet can belong to the
  ''' previously loaded workbook.
  ''' </summary>
  Public Function RetrieveAllSheets(ByVal strWorkbook As String, bReadOnly As Boolean) As Collection
    'Get me all sheets from a workbook
    'return codes:
    'true : OK
    'false: NOK
    Try
      Dim colSheetnames As Collection = New Collection

      gemboxFile = GemBox.Spreadsheet.ExcelFile.Load(strWorkbook)

      For Each itemWorksheet In gemboxFile.Worksheets
        colSheetnames.Add(itemWorksheet.Name)
      Next

      Return colSheetnames

    Catch objException As Exception
      LogMessage(">>> ERROR in RetrieveAllSheets: " & objException.Message, LogMessageEnum.eError, True)
      Return Nothing
    End Try
  End Function

End Class
