' Stand-in for GemBox.Spreadsheet: workbooks, sheets and cells kept in an EPPlus package; CSV read and written through CsvHelper.
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports OfficeOpenXml

Namespace GemBox.Spreadsheet

    Public Enum SheetVisibility
        Visible = 0
        Hidden = 1
        VeryHidden = 2
    End Enum

    Public Enum ClearOptions
        Content = 1
        Format = 2
        All = 3
        Values = 1
        Formats = 2
        Styles = 2
        Comments = 4
    End Enum

    Public Enum CsvType
        CommaDelimited = 0
        SemicolonDelimited = 1
        TabDelimited = 2
    End Enum

    Public Enum SelectionType
        ActiveSheet = 0
        EntireFile = 1
    End Enum

    Public Enum PaperType
        Letter = 1
        Legal = 5
        Executive = 7
        A3 = 8
        A4 = 9
        A5 = 11
        B4 = 12
        A2 = 66
        A6 = 70
        B5Envelope = 34
        PaperLetter = 1
        B5 = 13
    End Enum

    Public NotInheritable Class SpreadsheetInfo
        Public Shared Sub SetLicense(ByVal serialKey As String)
        End Sub
    End Class

    Public MustInherit Class SaveOptions
    End Class

    Public Class CsvLoadOptions
        Public Sub New(ByVal separator As Char)
            Me.Separator = separator
        End Sub
        Public Property Separator As Char
        Public Property ParseNumbers As Boolean
        Public Property Encoding As Encoding
    End Class

    Public Class CsvSaveOptions
        Inherits SaveOptions
        Public Sub New(ByVal csvType As CsvType)
            Separator = If(csvType = CsvType.SemicolonDelimited, ";"c, If(csvType = CsvType.TabDelimited, ControlChars.Tab, ","c))
        End Sub
        Public Property Separator As Char
        Public Property AlwaysQuoteValues As Boolean
        Public Property Encoding As Encoding = New UTF8Encoding(True)
    End Class

    Public Class PdfSaveOptions
        Inherits SaveOptions
        Public Property SelectionType As SelectionType
        Public Property ImageDpi As Integer = 72
    End Class

    Public Class ExcelFile
        Friend ReadOnly Package As New ExcelPackage()

        Public Sub New()
            Worksheets = New ExcelWorksheetCollection(Me)
        End Sub

        Public ReadOnly Property Worksheets As ExcelWorksheetCollection

        ''' <summary>Opens an .xlsx workbook, or a .csv file with default CSV options.</summary>
        Public Shared Function Load(ByVal path As String) As ExcelFile
            If IO.Path.GetExtension(path).Equals(".csv", StringComparison.OrdinalIgnoreCase) Then
                Using reader As New StreamReader(path, True)
                    Return Load(path, New CsvLoadOptions(AutoDetectCsvSeparator(reader, 10, {","c, ";"c, ControlChars.Tab})))
                End Using
            End If
            Dim file As New ExcelFile()
            Using stream As New FileStream(path, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                file.Package.Load(stream)
            End Using
            Return file
        End Function

        Public Shared Function Load(ByVal path As String, ByVal options As CsvLoadOptions) As ExcelFile
            Dim file As New ExcelFile()
            Dim sheet As ExcelWorksheet = file.Worksheets.Add(IO.Path.GetFileNameWithoutExtension(path))
            Using reader As New StreamReader(path, If(options.Encoding, Encoding.UTF8), options.Encoding Is Nothing),
                  csv = CsvHelper.CsvReader.Create(reader, New CsvHelper.CsvReaderOptions With {.Separator = options.Separator, .HasHeader = False}, False)
                Dim row As Integer = 0
                While csv.Read()
                    For col As Integer = 0 To csv.FieldCount - 1
                        Dim text As String = csv.GetString(col)
                        Dim number As Double
                        If options.ParseNumbers AndAlso Double.TryParse(text, NumberStyles.Float, CultureInfo.CurrentCulture, number) Then
                            sheet.Cells(row, col).SetValue(number)
                        ElseIf text <> "" Then
                            sheet.Cells(row, col).Value = text
                        End If
                    Next
                    row += 1
                End While
            End Using
            Return file
        End Function

        ''' <summary>The candidate that splits the first lines into the most fields, the same number on each line.</summary>
        Public Shared Function AutoDetectCsvSeparator(ByVal reader As TextReader, ByVal lineCount As Integer, ByVal candidates As Char()) As Char
            Dim lines As New List(Of String)
            Dim line As String = reader.ReadLine()
            While line IsNot Nothing AndAlso lines.Count < lineCount
                lines.Add(line)
                line = reader.ReadLine()
            End While
            Dim best As Char = candidates(0), bestScore As Integer = 0
            For Each c As Char In candidates
                Dim counts = lines.Select(Function(l) l.Count(Function(x) x = c)).ToList()
                Dim score As Integer = If(counts.Count > 0 AndAlso counts.Distinct().Count() = 1, counts(0) * 2, If(counts.Count > 0, counts.Min(), 0))
                If score > bestScore Then best = c : bestScore = score
            Next
            Return best
        End Function

        ''' <summary>Writes by extension: .csv as CSV, anything else as an .xlsx workbook.</summary>
        Public Sub Save(ByVal path As String)
            If IO.Path.GetExtension(path).Equals(".csv", StringComparison.OrdinalIgnoreCase) Then
                Save(path, New CsvSaveOptions(CsvType.CommaDelimited))
            ElseIf IO.Path.GetExtension(path).Equals(".pdf", StringComparison.OrdinalIgnoreCase) Then
                Save(path, New PdfSaveOptions)
            Else
                Package.SaveAs(New FileInfo(path))
            End If
        End Sub

        ''' <summary>CSV holds the first sheet's used range.</summary>
        Public Sub Save(ByVal path As String, ByVal options As SaveOptions)
            Dim csvOptions = TryCast(options, CsvSaveOptions)
            If csvOptions Is Nothing Then SaveOther(path, options) : Return
            Dim sheet As ExcelWorksheet = Worksheets(0)
            Dim used As CellRange = sheet.GetUsedCellRange(False)
            Using writer As New StreamWriter(path, False, csvOptions.Encoding),
                  csv = CsvHelper.CsvWriter.Create(writer, New CsvHelper.CsvWriterOptions With {.Separator = csvOptions.Separator, .Quoting = If(csvOptions.AlwaysQuoteValues, CsvHelper.CsvQuoting.Always, CsvHelper.CsvQuoting.WhenNeeded)}, False)
                If used IsNot Nothing Then
                    For r As Integer = 0 To used.LastRowIndex
                        Dim values As New List(Of String)
                        For c As Integer = 0 To used.LastColumnIndex
                            values.Add(Convert.ToString(sheet.Cells(r, c).Value, CultureInfo.CurrentCulture))
                        Next
                        csv.WriteRecord(values.ToArray())
                    Next
                End If
            End Using
        End Sub
    End Class

    Public Class ExcelWorksheetCollection
        Implements IEnumerable(Of ExcelWorksheet)

        Private ReadOnly _file As ExcelFile

        Friend Sub New(ByVal file As ExcelFile)
            _file = file
        End Sub

        Private ReadOnly Property Sheets As List(Of ExcelWorksheet)
            Get
                Return _file.Package.Workbook.Worksheets.Cast(Of OfficeOpenXml.ExcelWorksheet).Select(Function(s) New ExcelWorksheet(s)).ToList()
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _file.Package.Workbook.Worksheets.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As ExcelWorksheet
            Get
                Return Sheets(index)
            End Get
        End Property

        Public Function Add(ByVal name As String) As ExcelWorksheet
            Return New ExcelWorksheet(_file.Package.Workbook.Worksheets.Add(name))
        End Function

        Public Function AddCopy(ByVal name As String, ByVal source As ExcelWorksheet) As ExcelWorksheet
            Return New ExcelWorksheet(_file.Package.Workbook.Worksheets.Add(name, source.Sheet))
        End Function

        Public Sub Remove(ByVal index As Integer)
            _file.Package.Workbook.Worksheets.Delete(Sheets(index).Sheet)
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of ExcelWorksheet) Implements IEnumerable(Of ExcelWorksheet).GetEnumerator
            Return Sheets.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

End Namespace
