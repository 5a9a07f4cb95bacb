' Stand-in for the PDFTech library's documents (PDFDocument, PDFOperation): PDFsharp 6 builds, imports, splits and saves (its Flate streams written again whole); HTML is laid out by Debian's wkhtmltopdf.
Imports System.Diagnostics
Imports System.IO
Imports PdfSharp.Drawing
Imports PS = PdfSharp.Pdf
Imports PdfSharp.Pdf.IO

Namespace PDFTech

    Public Enum UnitOfMeasure
        Points
        Inches
        Millimeter
        Millimeters = Millimeter
    End Enum

    Public Enum PDFPageSize
        A3
        A4
        A5
        B4
        B5
        Letter
        Legal
        Executive
        Tabloid
        UserDefined
    End Enum

    Public Enum PDFPageOrientation
        Portrait
        Landscape
    End Enum

    Friend Module Units

        ''' <summary>zlib data (RFC 1950) written by DeflateStream, which is complete under Mono only once closed.</summary>
        Friend Function Zlib(ByVal data As Byte()) As Byte()
            Dim ms As New IO.MemoryStream
            ms.WriteByte(&H78) : ms.WriteByte(&H9C)
            Using z As New IO.Compression.DeflateStream(ms, IO.Compression.CompressionLevel.Optimal, True)
                z.Write(data, 0, data.Length)
            End Using
            Dim a As UInteger = 1, b As UInteger = 0
            For Each x As Byte In data
                a = (a + x) Mod 65521UI : b = (b + a) Mod 65521UI
            Next
            For Each shift As Integer In {24, 16, 8, 0}
                ms.WriteByte(CByte((((b << 16) Or a) >> shift) And &HFFUI))
            Next
            Return ms.ToArray()
        End Function

        ''' <summary>PDFsharp leaves its Flate streams unfinished under Mono (it reads them before the DeflateStream is
        ''' closed): every Flate stream of a saved file is decoded and written again, whole.</summary>
        Friend Function RepairFlate(ByVal pdf As Byte(), ByVal password As String) As Byte()
            Dim doc = PdfSharp.Pdf.IO.PdfReader.Open(New IO.MemoryStream(pdf), password, PdfSharp.Pdf.IO.PdfDocumentOpenMode.Modify)
            doc.Options.NoCompression = True
            For Each o As PS.PdfObject In doc.Internals.GetAllObjects()
                Dim d As PS.PdfDictionary = TryCast(o, PS.PdfDictionary)
                If d IsNot Nothing AndAlso d.Stream IsNot Nothing AndAlso d.Elements.GetName("/Filter") = "/FlateDecode" Then
                    d.Stream.Value = Zlib(d.Stream.UnfilteredValue)
                    d.Elements.Remove("/DecodeParms")
                End If
            Next
            Dim ms As New IO.MemoryStream
            doc.Save(ms, False)
            Return ms.ToArray()
        End Function
        ''' <summary>Points per unit.</summary>
        Friend Function Points(ByVal unit As UnitOfMeasure) As Double
            Select Case unit
                Case UnitOfMeasure.Inches : Return 72.0
                Case UnitOfMeasure.Millimeter : Return 72.0 / 25.4
                Case Else : Return 1.0
            End Select
        End Function

        ''' <summary>Runs a program to its end; a non-zero exit code throws with its error output.</summary>
        Friend Sub Run(ByVal program As String, ByVal arguments As String)
            Using p As Process = Process.Start(New ProcessStartInfo(program, arguments) With {.UseShellExecute = False, .RedirectStandardError = True, .RedirectStandardOutput = True, .CreateNoWindow = True})
                Dim errors = p.StandardError.ReadToEndAsync()
                p.StandardOutput.ReadToEnd()
                p.WaitForExit()
                If p.ExitCode <> 0 Then Throw New InvalidOperationException($"{program} failed ({p.ExitCode}): {errors.Result}")
            End Using
        End Sub
    End Module

    Public Class PDFCreationOptions
        Public Property UnitOfMeasure As UnitOfMeasure = UnitOfMeasure.Points
        Public Property PageSize As PDFPageSize = PDFPageSize.A4
        Public Property PageWidth As Double
        Public Property PageHeight As Double
        Public Property PageOrientation As PDFPageOrientation = PDFPageOrientation.Portrait
        Public Property TopMargin As Double
        Public Property LeftMargin As Double
        Public Property BottomMargin As Double
        Public Property RightMargin As Double

        ''' <summary>Page width and height in points, turned for landscape.</summary>
        Friend Function SizeInPoints() As XSize
            Dim w, h As Double
            Select Case PageSize
                Case PDFPageSize.A3 : w = 842 : h = 1191
                Case PDFPageSize.A5 : w = 420 : h = 595
                Case PDFPageSize.B4 : w = 709 : h = 1001
                Case PDFPageSize.B5 : w = 499 : h = 709
                Case PDFPageSize.Letter : w = 612 : h = 792
                Case PDFPageSize.Legal : w = 612 : h = 1008
                Case PDFPageSize.Executive : w = 522 : h = 756
                Case PDFPageSize.Tabloid : w = 792 : h = 1224
                Case PDFPageSize.UserDefined : w = PageWidth * Points(UnitOfMeasure) : h = PageHeight * Points(UnitOfMeasure)
                Case Else : w = 595 : h = 842
            End Select
            If PageOrientation = PDFPageOrientation.Landscape Then Return New XSize(Math.Max(w, h), Math.Min(w, h))
            Return New XSize(w, h)
        End Function
    End Class

    ''' <summary>A document bound to its output file: it starts with one empty page and is written by Save.</summary>
    Public Class PDFDocument
        Public Shared Property License As String

        Private ReadOnly _file As String
        Friend ReadOnly Options As PDFCreationOptions
        Friend ReadOnly Document As New PS.PdfDocument
        Public ReadOnly Property Pages As New PDFPageCollection(Me)
        Public Property CurrentPage As PDFPage

        Public Sub New(ByVal fileName As String, ByVal options As PDFCreationOptions)
            _file = fileName
            Me.Options = options
            Dim size As XSize = options.SizeInPoints()
            Dim p As PS.PdfPage = Document.AddPage()
            p.Width = XUnit.FromPoint(size.Width)
            p.Height = XUnit.FromPoint(size.Height)
            CurrentPage = New PDFPage(Me, p)
            Pages.Items.Add(CurrentPage)
        End Sub

        Public ReadOnly Property PageCount As Integer
            Get
                Return Pages.Count
            End Get
        End Property

        ''' <summary>Appends every page of a PDF file.</summary>
        Public Sub LoadPdf(ByVal fileName As String, ByVal password As String)
            Dim source As PS.PdfDocument = PdfReader.Open(fileName, password, PdfDocumentOpenMode.Import)
            For Each p As PS.PdfPage In source.Pages
                CurrentPage = New PDFPage(Me, Document.AddPage(p))
                Pages.Items.Add(CurrentPage)
            Next
        End Sub

        ''' <summary>Lays out an HTML file or URL (wkhtmltopdf) with the document's page size and margins, from the current page on when that is still empty.</summary>
        Public Sub ImportHTML(ByVal source As String)
            Dim pdf As String = Path.GetTempFileName() & ".pdf"
            Try
                Dim size As XSize = Options.SizeInPoints()
                Dim mm As Double = Points(Options.UnitOfMeasure) / (72.0 / 25.4)
                Dim inv = Globalization.CultureInfo.InvariantCulture
                Run("wkhtmltopdf", String.Format(inv, "-q --page-width {0:0.##}mm --page-height {1:0.##}mm -T {2:0.##}mm -L {3:0.##}mm -B {4:0.##}mm -R {5:0.##}mm ""{6}"" ""{7}""",
                                                 size.Width / 72 * 25.4, size.Height / 72 * 25.4, Options.TopMargin * mm, Options.LeftMargin * mm, Options.BottomMargin * mm, Options.RightMargin * mm, source, pdf))
                If CurrentPage IsNot Nothing AndAlso Not CurrentPage.Used Then Pages.Delete(CurrentPage)
                LoadPdf(pdf, "")
            Finally
                If File.Exists(pdf) Then File.Delete(pdf)
            End Try
        End Sub

        Public Sub Save()
            For Each p As PDFPage In Pages.Items
                p.Body.Close()
            Next
            Dim ms As New MemoryStream
            Document.Save(ms, False)
            File.WriteAllBytes(_file, RepairFlate(ms.ToArray(), ""))
        End Sub

        ''' <summary>Drops the document: nothing is written.</summary>
        Public Sub Abort()
            Pages.Items.Clear()
        End Sub
    End Class

    Public Class PDFPageCollection
        Private ReadOnly _owner As PDFDocument
        Friend ReadOnly Items As New List(Of PDFPage)

        Friend Sub New(ByVal owner As PDFDocument)
            _owner = owner
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As PDFPage
            Get
                Return Items(index)
            End Get
        End Property

        Public Sub Delete(ByVal page As PDFPage)
            _owner.Document.Pages.Remove(page.Page)
            Items.Remove(page)
            If _owner.CurrentPage Is page Then _owner.CurrentPage = Items.LastOrDefault()
        End Sub
    End Class

    Public Class PDFPage
        Friend ReadOnly Page As PS.PdfPage
        Private ReadOnly _canvas As Canvas

        Friend Sub New(ByVal owner As PDFDocument, ByVal page As PS.PdfPage)
            Me.Page = page
            _canvas = New Canvas(owner, page)
        End Sub

        Public ReadOnly Property Body As Canvas
            Get
                Return _canvas
            End Get
        End Property

        Friend ReadOnly Property Used As Boolean
            Get
                Return _canvas.Used
            End Get
        End Property
    End Class

    ''' <summary>Draws on a page; positions are in the document's unit from the top-left corner inside the margins.</summary>
    Public Class Canvas
        Private ReadOnly _owner As PDFDocument
        Private ReadOnly _page As PS.PdfPage
        Private _gfx As XGraphics
        Friend Used As Boolean

        Friend Sub New(ByVal owner As PDFDocument, ByVal page As PS.PdfPage)
            _owner = owner
            _page = page
        End Sub

        Public Sub Add1DBarcode(ByVal barcode As Barcodes.Barcode, ByVal left As Double, ByVal top As Double)
            Draw(barcode, left, top)
        End Sub

        Public Sub Add2DBarcode(ByVal barcode As Barcodes.Barcode, ByVal left As Double, ByVal top As Double)
            Draw(barcode, left, top)
        End Sub

        Private Sub Draw(ByVal barcode As Barcodes.Barcode, ByVal left As Double, ByVal top As Double)
            If _gfx Is Nothing Then _gfx = XGraphics.FromPdfPage(_page, XGraphicsPdfPageOptions.Append)
            Dim k As Double = Points(_owner.Options.UnitOfMeasure)
            Dim size As XSize = barcode.SizeInPoints()
            Dim png As New MemoryStream
            barcode.Render().Save(png, Drawing.Imaging.ImageFormat.Png)
            png.Position = 0
            _gfx.DrawImage(XImage.FromStream(png), (_owner.Options.LeftMargin + left) * k, (_owner.Options.TopMargin + top) * k, size.Width, size.Height)
            Used = True
        End Sub

        Friend Sub Close()
            If _gfx IsNot Nothing Then _gfx.Dispose()
            _gfx = Nothing
        End Sub
    End Class

    Public Class SplitFileInfo
        Public beginPageNumber As Integer
        Public endPageNumber As Integer
        Public fileName As String
    End Class

    ''' <summary>Page operations on an existing file.</summary>
    Public Class PDFOperation
        Private _source As PS.PdfDocument

        Public Sub New(ByVal fileName As String, ByVal password As String)
            _source = PdfReader.Open(fileName, password, PdfDocumentOpenMode.Import)
        End Sub

        Public ReadOnly Property PagesCount As Integer
            Get
                Return _source.PageCount
            End Get
        End Property

        ''' <summary>Writes each page range (numbered from 1) to its own file.</summary>
        Public Sub SplitFile(ByVal files As SplitFileInfo())
            For Each f As SplitFileInfo In files
                Dim part As New PS.PdfDocument
                For n As Integer = f.beginPageNumber To f.endPageNumber
                    part.AddPage(_source.Pages(n - 1))
                Next
                part.Save(f.fileName)
            Next
        End Sub

        Public Sub Close()
            _source = Nothing
        End Sub

        Public Sub Abort()
            _source = Nothing
        End Sub
    End Class

End Namespace
