' Stand-in for GemBox.Spreadsheet, the parts pluginFile uses: HTML and PDF output (cell text, PDF written with PdfPig), printing (the PDF handed to the lp command), row/column removal and the active sheet.
Imports System.Diagnostics
Imports System.Net
Imports System.Text
Imports UglyToad.PdfPig.Writer

Namespace GemBox.Spreadsheet

    Public Enum HtmlType
        Html = 0
        HtmlTable = 1
    End Enum

    Public Class HtmlSaveOptions
        Inherits SaveOptions
        Public Property EmbedImages As Boolean
        Public Property HtmlType As HtmlType = HtmlType.Html
        Public Property SelectionType As SelectionType = SelectionType.ActiveSheet
    End Class

    Public Class PrintOptions
        Public Property SelectionType As SelectionType = SelectionType.ActiveSheet
        Public Property PagesPerSheet As Integer = 1
    End Class

    Partial Public Class ExcelFile

        ''' <summary>The sheets a selection covers: every sheet, or the active one.</summary>
        Private Function Selected(ByVal selection As SelectionType) As List(Of ExcelWorksheet)
            Return If(selection = SelectionType.EntireFile, Worksheets.ToList(), New List(Of ExcelWorksheet) From {Worksheets.ActiveWorksheet})
        End Function

        ''' <summary>The shown text of each used cell, row by row, from A1.</summary>
        Private Shared Function CellTexts(ByVal sheet As ExcelWorksheet) As List(Of String())
            Dim rows As New List(Of String())
            Dim used As CellRange = sheet.GetUsedCellRange(True)
            If used Is Nothing Then Return rows
            For r As Integer = 0 To used.LastRowIndex
                rows.Add(Enumerable.Range(0, used.LastColumnIndex + 1).Select(Function(c) sheet.Sheet.Cells(r + 1, c + 1).Text).ToArray())
            Next
            Return rows
        End Function

        ''' <summary>HTML: one table per sheet; PDF: each sheet's cells as aligned text on pages of its paper type.</summary>
        Friend Sub SaveOther(ByVal path As String, ByVal options As SaveOptions)
            Dim html = TryCast(options, HtmlSaveOptions)
            If html IsNot Nothing Then
                Dim sb As New StringBuilder("<html><body>" & vbCrLf)
                For Each sheet As ExcelWorksheet In Selected(html.SelectionType)
                    sb.Append("<table>" & vbCrLf)
                    For Each row As String() In CellTexts(sheet)
                        sb.Append("<tr>" & String.Concat(row.Select(Function(t) "<td>" & WebUtility.HtmlEncode(t) & "</td>")) & "</tr>" & vbCrLf)
                    Next
                    sb.Append("</table>" & vbCrLf)
                Next
                IO.File.WriteAllText(path, sb.Append("</body></html>" & vbCrLf).ToString(), Encoding.UTF8)
                Return
            End If
            Dim pdf = TryCast(options, PdfSaveOptions)
            If pdf Is Nothing Then Throw New NotSupportedException(options.GetType().Name & " is not available in this build.")
            IO.File.WriteAllBytes(path, RenderPdf(Selected(pdf.SelectionType)))
        End Sub

        Private Shared Function RenderPdf(ByVal sheets As List(Of ExcelWorksheet)) As Byte()
            Dim sizes As New Dictionary(Of PaperType, Double()) From {
                {PaperType.Letter, {612, 792}}, {PaperType.Legal, {612, 1008}}, {PaperType.Executive, {522, 756}}, {PaperType.A2, {1191, 1684}}, {PaperType.A3, {842, 1191}},
                {PaperType.A4, {595, 842}}, {PaperType.A5, {420, 595}}, {PaperType.A6, {298, 420}}, {PaperType.B4, {709, 1001}}, {PaperType.B5, {499, 709}}, {PaperType.B5Envelope, {499, 709}}}
            Dim builder As New PdfDocumentBuilder()
            Dim font = builder.AddStandard14Font(UglyToad.PdfPig.Fonts.Standard14Fonts.Standard14Font.Courier)
            For Each sheet As ExcelWorksheet In sheets
                Dim size As Double() = If(sizes.ContainsKey(sheet.PrintOptions.PaperType), sizes(sheet.PrintOptions.PaperType), sizes(PaperType.A4))
                Dim width As Double = If(sheet.PrintOptions.Portrait, size(0), size(1)), height As Double = If(sheet.PrintOptions.Portrait, size(1), size(0))
                Dim rows = CellTexts(sheet)
                Dim widths = Enumerable.Range(0, If(rows.Count = 0, 0, rows(0).Length)).Select(Function(c) rows.Max(Function(r) r(c).Length)).ToArray()
                Dim page As PdfPageBuilder = builder.AddPage(width, height)
                Dim y As Double = height - 40
                For Each row As String() In rows
                    If y < 40 Then page = builder.AddPage(width, height) : y = height - 40
                    Dim line As String = String.Join("  ", row.Select(Function(t, c) t.PadRight(widths(c)))).TrimEnd()
                    Dim fits As Integer = CInt((width - 80) / 5.4)
                    If line.Length > fits Then line = line.Substring(0, fits)
                    If line <> "" Then page.AddText(line, 9, New UglyToad.PdfPig.Core.PdfPoint(40, y), font)
                    y -= 12
                Next
            Next
            Return builder.Build()
        End Function

        ''' <summary>Prints through the lp command (CUPS): the selection as PDF, PagesPerSheet as number-up.</summary>
        Public Sub Print(ByVal printerName As String, ByVal options As PrintOptions)
            Dim pdfFile As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".pdf")
            IO.File.WriteAllBytes(pdfFile, RenderPdf(Selected(options.SelectionType)))
            Try
                Dim args As String = If(String.IsNullOrEmpty(printerName), "", "-d """ & printerName & """ ") & "-o number-up=" & options.PagesPerSheet & " """ & pdfFile & """"
                Using lp As Process = Process.Start(New ProcessStartInfo("lp", args) With {.UseShellExecute = False, .RedirectStandardError = True, .RedirectStandardOutput = True})
                    Dim errors As String = lp.StandardError.ReadToEnd()
                    lp.WaitForExit()
                    If lp.ExitCode <> 0 Then Throw New InvalidOperationException("lp: " & errors.Trim())
                End Using
            Finally
                IO.File.Delete(pdfFile)
            End Try
        End Sub
    End Class

    Partial Public Class ExcelWorksheetCollection
        Private _active As ExcelWorksheet

        ''' <summary>The sheet set active, else the first one.</summary>
        Public Property ActiveWorksheet As ExcelWorksheet
            Get
                Return If(_active, Item(0))
            End Get
            Set(value As ExcelWorksheet)
                _active = value
            End Set
        End Property
    End Class

    Partial Public Class ExcelRowCollection
        Public Sub Remove(ByVal index As Integer)
            _sheet.Sheet.DeleteRow(index + 1)
        End Sub
    End Class

    Partial Public Class ExcelColumnCollection
        Public Sub Remove(ByVal index As Integer)
            _sheet.Sheet.DeleteColumn(index + 1)
        End Sub
    End Class

End Namespace
