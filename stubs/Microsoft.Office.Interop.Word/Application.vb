' Stand-in for Word automation (Microsoft.Office.Interop.Word): no Word here; a document is its paragraphs' text, read from and saved to .docx with the Open XML SDK, and exported to PDF as plain text pages with PdfPig.
Imports DocumentFormat.OpenXml.Packaging
Imports UglyToad.PdfPig.Writer
Imports W = DocumentFormat.OpenXml.Wordprocessing

Namespace Microsoft.Office.Interop.Word

    Public Enum WdAlertLevel
        wdAlertsNone = 0
        wdAlertsMessageBox = -2
        wdAlertsAll = -1
    End Enum
    Public Enum WdOrientation
        wdOrientPortrait = 0
        wdOrientLandscape = 1
    End Enum
    Public Enum WdExportFormat
        wdExportFormatPDF = 17
        wdExportFormatXPS = 18
    End Enum
    Public Enum WdExportOptimizeFor
        wdExportOptimizeForPrint = 0
        wdExportOptimizeForOnScreen = 1
    End Enum
    Public Enum WdExportRange
        wdExportAllDocument = 0
        wdExportSelection = 1
        wdExportCurrentPage = 2
        wdExportFromTo = 3
    End Enum
    Public Enum WdExportItem
        wdExportDocumentContent = 0
        wdExportDocumentWithMarkup = 7
    End Enum
    Public Enum WdExportCreateBookmarks
        wdExportCreateNoBookmarks = 0
        wdExportCreateHeadingBookmarks = 1
        wdExportCreateWordBookmarks = 2
    End Enum
    Public Enum WdPaperSize
        wdPaper11x17 = 1
        wdPaperLetter = 2
        wdPaperLegal = 4
        wdPaperExecutive = 5
        wdPaperA3 = 6
        wdPaperA4 = 7
        wdPaperA5 = 9
        wdPaperB4 = 10
        wdPaperB5 = 11
        wdPaperCustom = 41
    End Enum

    Public Class Application
        Public Property DisplayAlerts As WdAlertLevel = WdAlertLevel.wdAlertsAll
        Public ReadOnly Property Documents As New Documents(Me)
        Public ReadOnly Property Selection As New Selection(Me)
        Friend ActiveDocument As Document

        Public Sub Quit(ByVal saveChanges As Object, ByVal originalFormat As Object, ByVal routeDocument As Object)
            ActiveDocument = Nothing
        End Sub
    End Class

    Public Class Documents
        Private ReadOnly _app As Application
        Friend Sub New(ByVal app As Application)
            _app = app
        End Sub
        Public Function Add() As Document
            Return New Document(_app, "")
        End Function
        ''' <summary>Reads the paragraphs of a .docx; a page break starts a new page.</summary>
        Public Function Open(ByVal fileName As Object) As Document
            Dim doc As New Document(_app, CStr(fileName))
            doc.Paragraphs.Clear()
            Using word = WordprocessingDocument.Open(CStr(fileName), False)
                For Each p As W.Paragraph In word.MainDocumentPart.Document.Body.Descendants(Of W.Paragraph)()
                    If p.Descendants(Of W.Break)().Any(Function(b) b.Type IsNot Nothing AndAlso b.Type.Value = W.BreakValues.Page) Then doc.Paragraphs.Add(ControlChars.FormFeed)
                    doc.Paragraphs.Add(p.InnerText)
                Next
            End Using
            Return doc
        End Function
    End Class

    Public Class PageSetup
        Public Property Orientation As WdOrientation = WdOrientation.wdOrientPortrait
        Public Property PaperSize As WdPaperSize = WdPaperSize.wdPaperA4
    End Class

    Public Class Font
        Public Property Name As String = "Times New Roman"
    End Class

    Public Class Selection
        Private ReadOnly _app As Application
        Friend Sub New(ByVal app As Application)
            _app = app
        End Sub
        Public ReadOnly Property Font As New Font
        Public Sub TypeText(ByVal text As String)
            Dim p = _app.ActiveDocument.Paragraphs
            p(p.Count - 1) &= text
        End Sub
        Public Sub InsertBreak(Optional ByVal type As Object = Nothing)
            _app.ActiveDocument.Paragraphs.Add(ControlChars.FormFeed)
            _app.ActiveDocument.Paragraphs.Add("")
        End Sub
    End Class

    Public Class Document
        Private ReadOnly _app As Application
        Private _fileName As String
        Friend ReadOnly Paragraphs As New List(Of String) From {""}

        Friend Sub New(ByVal app As Application, ByVal fileName As String)
            _app = app
            _fileName = fileName
        End Sub

        Public ReadOnly Property PageSetup As New PageSetup

        ''' <summary>The folder of the saved file; "" while the document has never been saved.</summary>
        Public ReadOnly Property Path As String
            Get
                Return If(_fileName = "", "", System.IO.Path.GetDirectoryName(System.IO.Path.GetFullPath(_fileName)))
            End Get
        End Property

        Public Sub Activate()
            _app.ActiveDocument = Me
        End Sub

        Public Sub SaveAs(ByVal fileName As Object)
            _fileName = CStr(fileName)
            Save()
        End Sub

        Public Sub Save()
            If _fileName = "" Then Throw New InvalidOperationException("The document has no file name.")
            Using word = WordprocessingDocument.Create(_fileName, DocumentFormat.OpenXml.WordprocessingDocumentType.Document)
                word.AddMainDocumentPart().Document = New W.Document(New W.Body(Paragraphs.Select(Function(t) If(t = ControlChars.FormFeed, New W.Paragraph(New W.Run(New W.Break With {.Type = W.BreakValues.Page})), New W.Paragraph(New W.Run(New W.Text(t)))))))
            End Using
        End Sub

        Public Sub Close(ByVal saveChanges As Object, ByVal originalFormat As Object, ByVal routeDocument As Object)
            If _app.ActiveDocument Is Me Then _app.ActiveDocument = Nothing
        End Sub

        ''' <summary>Writes the text, 11 pt Helvetica wrapped to the page width, on pages of PageSetup's size; From/To pick pages (1-based).</summary>
        Public Sub ExportAsFixedFormat(ByVal OutputFileName As String, ByVal ExportFormat As WdExportFormat, ByVal OpenAfterExport As Boolean, ByVal OptimizeFor As WdExportOptimizeFor,
                                       ByVal Range As WdExportRange, ByVal From As Integer, ByVal [To] As Integer, ByVal Item As WdExportItem, ByVal IncludeDocProps As Boolean, ByVal KeepIRM As Boolean,
                                       ByVal CreateBookmarks As WdExportCreateBookmarks, ByVal DocStructureTags As Boolean, ByVal BitmapMissingFonts As Boolean, ByVal UseISO19005_1 As Boolean, ByVal FixedFormatExtClassPtr As Object)
            If ExportFormat <> WdExportFormat.wdExportFormatPDF Then Throw New NotSupportedException("Only PDF export is available in this build.")
            Dim sizes As New Dictionary(Of WdPaperSize, Double()) From {
                {WdPaperSize.wdPaper11x17, {792, 1224}}, {WdPaperSize.wdPaperLetter, {612, 792}}, {WdPaperSize.wdPaperLegal, {612, 1008}}, {WdPaperSize.wdPaperExecutive, {522, 756}},
                {WdPaperSize.wdPaperA3, {842, 1191}}, {WdPaperSize.wdPaperA4, {595, 842}}, {WdPaperSize.wdPaperA5, {420, 595}}, {WdPaperSize.wdPaperB4, {729, 1032}}, {WdPaperSize.wdPaperB5, {516, 729}}}
            Dim size As Double() = If(sizes.ContainsKey(PageSetup.PaperSize), sizes(PageSetup.PaperSize), sizes(WdPaperSize.wdPaperA4))
            Dim width As Double = size(0), height As Double = size(1)
            If PageSetup.Orientation = WdOrientation.wdOrientLandscape Then width = size(1) : height = size(0)

            ' Lay the text out in pages of lines.
            Dim perLine As Integer = CInt((width - 100) / 6), perPage As Integer = CInt((height - 100) / 14)
            Dim pages As New List(Of List(Of String)) From {New List(Of String)}
            For Each para As String In Paragraphs
                If para = ControlChars.FormFeed Then pages.Add(New List(Of String)) : Continue For
                Dim rest As String = para
                Do
                    If pages.Last().Count >= perPage Then pages.Add(New List(Of String))
                    Dim cut As Integer = If(rest.Length <= perLine, rest.Length, Math.Max(rest.LastIndexOf(" "c, perLine), 1))
                    pages.Last().Add(rest.Substring(0, cut))
                    rest = rest.Substring(cut).TrimStart()
                Loop While rest <> ""
            Next

            Dim builder As New PdfDocumentBuilder()
            Dim font = builder.AddStandard14Font(UglyToad.PdfPig.Fonts.Standard14Fonts.Standard14Font.Helvetica)
            For i As Integer = 1 To pages.Count
                If Range = WdExportRange.wdExportFromTo AndAlso (i < From OrElse i > [To]) Then Continue For
                Dim page = builder.AddPage(width, height)
                Dim y As Double = height - 50
                For Each line As String In pages(i - 1)
                    If line <> "" Then page.AddText(line, 11, New UglyToad.PdfPig.Core.PdfPoint(50, y), font)
                    y -= 14
                Next
            Next
            IO.File.WriteAllBytes(OutputFileName, builder.Build())
        End Sub
    End Class

End Namespace
