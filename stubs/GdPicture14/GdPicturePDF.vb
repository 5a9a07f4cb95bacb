' Stand-in for GdPicture.NET 14's PDF document class: PDFsharp 6 edits and writes the document, PdfPig reads its text, Ghostscript (gs) renders pages.
Imports System.Drawing
Imports System.IO
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf
Imports PdfSharp.Pdf.AcroForms
Imports PdfSharp.Pdf.Advanced
Imports PdfSharp.Pdf.IO

Namespace GdPicture14

    Partial Public Class GdPicturePDF
        Implements IDisposable

        Friend _doc As PdfDocument
        Friend _path As String = ""
        Private _bytes As Byte()
        Private _dirty As Boolean
        Private _readOnly As Boolean
        Private _encrypted As Boolean
        Private _password As String = ""
        Private _page As Integer
        Private _stat As GdPictureStatus = GdPictureStatus.OK
        Private _unit As PdfMeasurementUnit = PdfMeasurementUnit.PdfMeasurementUnitCentimeter
        Private _origin As PdfOrigin = PdfOrigin.PdfOriginBottomLeft
        Private _gfx As XGraphics
        Private _textSize As Single = 12
        Private _alpha As Integer = 255
        Private _import As PdfDocument
        Private _pig As UglyToad.PdfPig.PdfDocument
        Private _colorCompression As PdfCompression = PdfCompression.JPEG
        Private _bitonalCompression As PdfCompression = PdfCompression.Zip
        Private _jpegQuality As Integer = 75
        Private ReadOnly _fonts As New Dictionary(Of String, Tuple(Of String, XFontStyleEx))
        Private ReadOnly _images As New Dictionary(Of String, XImage)
        Private ReadOnly _outlines As New Dictionary(Of Integer, PdfOutline)
        Private ReadOnly _actions As New Dictionary(Of Integer, Double())

        Shared Sub New()
            FontFiles.Register()
        End Sub

        Private Function Done(ByVal status As GdPictureStatus) As GdPictureStatus
            _stat = status
            Return status
        End Function

        Public Function GetStat() As GdPictureStatus
            Return _stat
        End Function

#Region "Document"
        Public Function LoadFromFile(ByVal filePath As String, ByVal loadInMemory As Boolean) As GdPictureStatus
            CloseDocument()
            If Not File.Exists(filePath) Then Return Done(GdPictureStatus.FileNotFound)
            Try
                _bytes = File.ReadAllBytes(filePath)
                _path = filePath
                Try
                    _doc = PdfReader.Open(New MemoryStream(_bytes), PdfDocumentOpenMode.Modify)
                    _encrypted = _doc.SecuritySettings.IsEncrypted
                Catch ex As PdfReaderException
                    ' Protected: readable (and importable) without the owner password, not changeable.
                    _encrypted = True
                    _readOnly = True
                    Try
                        _doc = PdfReader.Open(New MemoryStream(_bytes), PdfDocumentOpenMode.Import)
                    Catch
                        _doc = Nothing
                    End Try
                End Try
                _page = If(_doc IsNot Nothing AndAlso _doc.PageCount > 0, 1, 0)
                Return Done(GdPictureStatus.OK)
            Catch ex As Exception
                CloseDocument()
                Return Done(GdPictureStatus.GenericError)
            End Try
        End Function

        Public Function NewPDF() As GdPictureStatus
            CloseDocument()
            _doc = New PdfDocument
            _dirty = True
            Return Done(GdPictureStatus.OK)
        End Function

        Public Function IsEncrypted() As Boolean
            Return _encrypted
        End Function

        ''' <summary>Opens the loaded file again with the password: the owner password makes it changeable, the user
        ''' password readable. A password that opens nothing more than before is refused.</summary>
        Public Function SetPassword(ByVal password As String) As GdPictureStatus
            If _bytes Is Nothing Then Return Done(GdPictureStatus.InvalidParameter)
            Try
                _doc = PdfReader.Open(New MemoryStream(_bytes), password, PdfDocumentOpenMode.Modify)
                _readOnly = False
            Catch
                If _doc IsNot Nothing Then Return Done(GdPictureStatus.InvalidParameter)
                Try
                    _doc = PdfReader.Open(New MemoryStream(_bytes), password, PdfDocumentOpenMode.Import)
                Catch
                    Return Done(GdPictureStatus.InvalidParameter)
                End Try
            End Try
            _password = password
            _import = Nothing
            _pig = Nothing
            If _page = 0 AndAlso _doc.PageCount > 0 Then _page = 1
            Return Done(GdPictureStatus.OK)
        End Function

        Public Function CloseDocument() As GdPictureStatus
            EndDraw()
            If _pig IsNot Nothing Then _pig.Dispose()
            _pig = Nothing
            _doc = Nothing
            _import = Nothing
            _bytes = Nothing
            _path = ""
            _password = ""
            _dirty = False
            _readOnly = False
            _encrypted = False
            _page = 0
            _outlines.Clear()
            _actions.Clear()
            Return Done(GdPictureStatus.OK)
        End Function

        Public Function GetPageCount() As Integer
            Return If(_doc Is Nothing, 0, _doc.PageCount)
        End Function

        Public Function SelectPage(ByVal pageNo As Integer) As GdPictureStatus
            EndDraw()
            If pageNo < 1 OrElse pageNo > GetPageCount() Then Return Done(GdPictureStatus.InvalidParameter)
            _page = pageNo
            Return Done(GdPictureStatus.OK)
        End Function

        Public Function NewPage(ByVal width As Single, ByVal height As Single) As GdPictureStatus
            If _doc Is Nothing OrElse _readOnly Then Return Done(GdPictureStatus.InvalidParameter)
            EndDraw()
            Dim p As PdfPage = _doc.AddPage()
            p.Width = XUnit.FromPoint(width * K())
            p.Height = XUnit.FromPoint(height * K())
            _page = _doc.PageCount
            Touch()
            Return Done(GdPictureStatus.OK)
        End Function

        ''' <summary>Appends page pageNo of another document and selects it.</summary>
        Public Function ClonePage(ByVal fromPDF As GdPicturePDF, ByVal pageNo As Integer) As GdPictureStatus
            If _doc Is Nothing OrElse _readOnly Then Return Done(GdPictureStatus.InvalidParameter)
            Try
                Dim source As PdfDocument = fromPDF.ImportView()
                If pageNo < 1 OrElse pageNo > source.PageCount Then Return Done(GdPictureStatus.InvalidParameter)
                EndDraw()
                _doc.AddPage(source.Pages(pageNo - 1))
                _page = _doc.PageCount
                Touch()
                Return Done(GdPictureStatus.OK)
            Catch ex As Exception
                Return Done(GdPictureStatus.GenericError)
            End Try
        End Function

        ''' <summary>The document as it stands, opened for importing its pages elsewhere.</summary>
        Friend Function ImportView() As PdfDocument
            If _import Is Nothing Then _import = PdfReader.Open(New MemoryStream(Serialize()), _password, PdfDocumentOpenMode.Import)
            Return _import
        End Function

        ''' <summary>Writes the document out (PDFsharp saves a document once) and opens the result again to go on with.</summary>
        Private Function Serialize() As Byte()
            EndDraw()
            If Not _dirty AndAlso _bytes IsNot Nothing Then Return _bytes
            Dim ms As New MemoryStream
            _doc.Save(ms, False)
            _bytes = Tools.RepairFlate(ms.ToArray(), _password)
            _doc = PdfReader.Open(New MemoryStream(_bytes), _password, PdfDocumentOpenMode.Modify)
            _dirty = False
            _outlines.Clear()
            Return _bytes
        End Function

        Private Sub Touch()
            _dirty = True
            _import = Nothing
            If _pig IsNot Nothing Then _pig.Dispose()
            _pig = Nothing
        End Sub

        ''' <summary>Saves without encryption; a protected document opened without its owner password is copied as it is.</summary>
        Public Function SaveToFile(ByVal filePath As String, Optional ByVal packDocument As Boolean = False) As GdPictureStatus
            If _doc Is Nothing Then Return Done(GdPictureStatus.InvalidParameter)
            Try
                If Not _readOnly AndAlso _encrypted Then
                    _doc.SecurityHandler.SetEncryptionToNoneAndResetPasswords()
                    Touch()
                End If
                File.WriteAllBytes(filePath, Serialize())
                Return Done(GdPictureStatus.OK)
            Catch ex As Exception
                Return Done(GdPictureStatus.GenericError)
            End Try
        End Function

        ''' <summary>Saves encrypted with the given passwords and permissions.</summary>
        Public Function SaveToStream(ByVal stream As Stream, ByVal encryption As PdfEncryption, ByVal userPassword As String, ByVal ownerPassword As String,
                                     ByVal canPrint As Boolean, ByVal canCopy As Boolean, ByVal canModify As Boolean, ByVal canAddNotes As Boolean,
                                     ByVal canFillFields As Boolean, ByVal canCopyAccess As Boolean, ByVal canAssemble As Boolean, ByVal canPrintFull As Boolean) As GdPictureStatus
            If _doc Is Nothing OrElse _readOnly Then Return Done(GdPictureStatus.InvalidParameter)
            Try
                Touch()
                Serialize()
                With _doc.SecuritySettings
                    .UserPassword = userPassword
                    .OwnerPassword = If(ownerPassword = "", userPassword, ownerPassword)
                    .PermitPrint = canPrint
                    .PermitExtractContent = canCopy Or canCopyAccess
                    .PermitModifyDocument = canModify
                    .PermitAnnotations = canAddNotes
                    .PermitFormsFill = canFillFields
                    .PermitAssembleDocument = canAssemble
                    .PermitFullQualityPrint = canPrintFull
                End With
                Select Case encryption
                    Case PdfEncryption.RC440Bits : _doc.SecurityHandler.SetEncryptionToV1()
                    Case PdfEncryption.RC4128Bits : _doc.SecurityHandler.SetEncryptionToV2With128Bits()
                    Case PdfEncryption.AES128Bits : _doc.SecurityHandler.SetEncryptionToV4UsingAES()
                    Case PdfEncryption.AES256Bits : _doc.SecurityHandler.SetEncryptionToV5()
                End Select
                _doc.Save(stream, False)
                _readOnly = True
                Return Done(GdPictureStatus.OK)
            Catch ex As Exception
                Return Done(GdPictureStatus.GenericError)
            End Try
        End Function

        Public Function SetCreator(ByVal value As String) As GdPictureStatus
            Return SetInfo(Sub() _doc.Info.Creator = value)
        End Function
        Public Function SetTitle(ByVal value As String) As GdPictureStatus
            Return SetInfo(Sub() _doc.Info.Title = value)
        End Function
        Public Function SetAuthor(ByVal value As String) As GdPictureStatus
            Return SetInfo(Sub() _doc.Info.Author = value)
        End Function
        Public Function SetSubject(ByVal value As String) As GdPictureStatus
            Return SetInfo(Sub() _doc.Info.Subject = value)
        End Function
        Public Function SetKeywords(ByVal value As String) As GdPictureStatus
            Return SetInfo(Sub() _doc.Info.Keywords = value)
        End Function
        Private Function SetInfo(ByVal action As Action) As GdPictureStatus
            If _doc Is Nothing OrElse _readOnly Then Return Done(GdPictureStatus.InvalidParameter)
            action()
            Touch()
            Return Done(GdPictureStatus.OK)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            CloseDocument()
        End Sub
#End Region

#Region "Units, pages and boxes"
        Public Function SetMeasurementUnit(ByVal unit As PdfMeasurementUnit) As GdPictureStatus
            _unit = unit
            Return Done(GdPictureStatus.OK)
        End Function

        Public Function SetOrigin(ByVal origin As PdfOrigin) As GdPictureStatus
            _origin = origin
            Return Done(GdPictureStatus.OK)
        End Function

        ''' <summary>Points per measurement unit.</summary>
        Private Function K() As Double
            Select Case _unit
                Case PdfMeasurementUnit.PdfMeasurementUnitInch : Return 72.0
                Case PdfMeasurementUnit.PdfMeasurementUnitMillimeter : Return 72.0 / 25.4
                Case PdfMeasurementUnit.PdfMeasurementUnitCentimeter : Return 72.0 / 2.54
                Case Else : Return 1.0
            End Select
        End Function

        Private ReadOnly Property Page As PdfPage
            Get
                If _doc Is Nothing OrElse _page < 1 OrElse _page > _doc.PageCount Then Throw New InvalidOperationException("No page selected")
                Return _doc.Pages(_page - 1)
            End Get
        End Property

        Public Function GetPageWidth() As Single
            Return CSng(Page.Width.Point / K())
        End Function

        Public Function GetPageHeight() As Single
            Return CSng(Page.Height.Point / K())
        End Function

        ''' <summary>Left, top, right and bottom of a page box, bottom-up as in the file.</summary>
        Public Function GetPageBox(ByVal box As PdfPageBox, ByRef left As Single, ByRef top As Single, ByRef right As Single, ByRef bottom As Single) As GdPictureStatus
            Try
                Dim r As PdfRectangle = BoxOf(box)
                left = CSng(r.X1 / K()) : bottom = CSng(r.Y1 / K()) : right = CSng(r.X2 / K()) : top = CSng(r.Y2 / K())
                Return Done(GdPictureStatus.OK)
            Catch
                Return Done(GdPictureStatus.InvalidParameter)
            End Try
        End Function

        Public Function SetPageBox(ByVal box As PdfPageBox, ByVal left As Single, ByVal top As Single, ByVal right As Single, ByVal bottom As Single) As GdPictureStatus
            If _readOnly Then Return Done(GdPictureStatus.InvalidParameter)
            Dim r As New PdfRectangle(New XPoint(Math.Min(left, right) * K(), Math.Min(top, bottom) * K()), New XPoint(Math.Max(left, right) * K(), Math.Max(top, bottom) * K()))
            Select Case box
                Case PdfPageBox.PdfPageBoxArtBox : Page.ArtBox = r
                Case PdfPageBox.PdfPageBoxBleedBox : Page.BleedBox = r
                Case PdfPageBox.PdfPageBoxTrimBox : Page.TrimBox = r
                Case PdfPageBox.PdfPageBoxMediaBox : Page.MediaBox = r
                Case Else : Page.CropBox = r
            End Select
            Touch()
            Return Done(GdPictureStatus.OK)
        End Function

        Private Function BoxOf(ByVal box As PdfPageBox) As PdfRectangle
            Dim p As PdfPage = Page
            Select Case box
                Case PdfPageBox.PdfPageBoxArtBox : If p.HasArtBox Then Return p.ArtBox
                Case PdfPageBox.PdfPageBoxBleedBox : If p.HasBleedBox Then Return p.BleedBox
                Case PdfPageBox.PdfPageBoxTrimBox : If p.HasTrimBox Then Return p.TrimBox
                Case PdfPageBox.PdfPageBoxCropBox : If p.HasCropBox Then Return p.CropBox
            End Select
            Return p.MediaBox
        End Function
#End Region

#Region "Drawing"
        Private Function Gfx() As XGraphics
            If _readOnly Then Throw New InvalidOperationException("The document is protected")
            If _gfx Is Nothing Then _gfx = XGraphics.FromPdfPage(Page, XGraphicsPdfPageOptions.Append)
            Touch()
            Return _gfx
        End Function

        Friend Sub EndDraw()
            If _gfx IsNot Nothing Then _gfx.Dispose()
            _gfx = Nothing
        End Sub

        ''' <summary>A point of the page in XGraphics terms (points, top-down) from one in the current unit and origin.</summary>
        Private Function At(ByVal x As Double, ByVal y As Double) As XPoint
            If _origin = PdfOrigin.PdfOriginTopLeft Then Return New XPoint(x * K(), y * K())
            Return New XPoint(x * K(), Page.Height.Point - y * K())
        End Function

        Public Function SaveGraphicsState() As GdPictureStatus
            Gfx().Save()
            Return Done(GdPictureStatus.OK)
        End Function

        Public Function RestoreGraphicsState() As GdPictureStatus
            Gfx().Restore()
            Return Done(GdPictureStatus.OK)
        End Function

        Public Function SetBlendMode(ByVal mode As PdfBlendMode) As GdPictureStatus
            Return Done(GdPictureStatus.OK)
        End Function

        Public Function SetFillAlpha(ByVal alpha As Integer) As GdPictureStatus
            _alpha = Math.Max(0, Math.Min(255, alpha))
            Return Done(GdPictureStatus.OK)
        End Function

        Public Function SetTextSize(ByVal size As Single) As GdPictureStatus
            _textSize = size
            Return Done(GdPictureStatus.OK)
        End Function

        Public Function AddTrueTypeFont(ByVal fontName As String, ByVal bold As Boolean, ByVal italic As Boolean, ByVal embed As Boolean) As String
            Dim style As XFontStyleEx = If(bold, XFontStyleEx.Bold, XFontStyleEx.Regular) Or If(italic, XFontStyleEx.Italic, XFontStyleEx.Regular)
            Return AddFont(fontName, style)
        End Function

        Public Function AddStandardFont(ByVal font As PdfStandardFont) As String
            Dim name As String = font.ToString()
            Dim family As String = If(name.Contains("Courier"), "monospace", If(name.Contains("Times"), "serif", "sans-serif"))
            Dim style As XFontStyleEx = If(name.Contains("Bold"), XFontStyleEx.Bold, XFontStyleEx.Regular) Or If(name.Contains("Italic") OrElse name.Contains("Oblique"), XFontStyleEx.Italic, XFontStyleEx.Regular)
            Return AddFont(family, style)
        End Function

        Private Function AddFont(ByVal family As String, ByVal style As XFontStyleEx) As String
            Dim key As String = "F" & (_fonts.Count + 1).ToString
            _fonts(key) = Tuple.Create(family, style)
            _stat = GdPictureStatus.OK
            Return key
        End Function

        Private Function FontOf(ByVal fontRes As String, ByVal size As Double) As XFont
            Dim f As Tuple(Of String, XFontStyleEx) = _fonts(fontRes)
            Return New XFont(f.Item1, size, f.Item2)
        End Function

        Private Function TextBrush() As XBrush
            Return New XSolidBrush(XColor.FromArgb(_alpha, 0, 0, 0))
        End Function

        ''' <summary>Draws text with its baseline starting at x, y.</summary>
        Public Function DrawText(ByVal fontRes As String, ByVal x As Single, ByVal y As Single, ByVal text As String) As GdPictureStatus
            Return DrawRotatedText(fontRes, x, y, text, 0)
        End Function

        ''' <summary>Draws text turned counter-clockwise by angle degrees about its baseline start x, y.</summary>
        Public Function DrawRotatedText(ByVal fontRes As String, ByVal x As Single, ByVal y As Single, ByVal text As String, ByVal angle As Single) As GdPictureStatus
            Try
                Dim g As XGraphics = Gfx()
                Dim p As XPoint = At(x, y)
                Dim state As XGraphicsState = g.Save()
                If angle <> 0 Then g.RotateAtTransform(-angle, p)
                g.DrawString(text, FontOf(fontRes, _textSize), TextBrush(), p, XStringFormats.BaseLineLeft)
                g.Restore(state)
                Return Done(GdPictureStatus.OK)
            Catch ex As Exception
                Return Done(GdPictureStatus.GenericError)
            End Try
        End Function

        Public Function GetTextHeight(ByVal fontRes As String, ByVal fontSize As Single) As Single
            Return CSng(FontOf(fontRes, fontSize).GetHeight() / K())
        End Function

        Public Function GetTextWidth(ByVal fontRes As String, ByVal fontSize As Single, ByVal text As String) As Single
            Dim g As XGraphics = XGraphics.CreateMeasureContext(New XSize(2000, 2000), XGraphicsUnit.Point, XPageDirection.Downwards)
            Return CSng(g.MeasureString(text, FontOf(fontRes, fontSize)).Width / K())
        End Function

        Public Function AddImageFromGdPictureImage(ByVal imageId As Integer, ByVal imageMask As Boolean, ByVal autoImageMask As Boolean) As String
            Dim img As Image = Nothing
            If Not GdPictureDocumentUtilities.Images.TryGetValue(imageId, img) Then
                _stat = GdPictureStatus.InvalidParameter
                Return ""
            End If
            Dim ms As New MemoryStream
            img.Save(ms, Imaging.ImageFormat.Png)
            ms.Position = 0
            Dim key As String = "Image" & (_images.Count + 1).ToString
            _images(key) = XImage.FromStream(ms)
            _stat = GdPictureStatus.OK
            Return key
        End Function

        ''' <summary>Draws an added image into the rectangle whose corner (by the origin) is x, y.</summary>
        Public Function DrawImage(ByVal imageRes As String, ByVal x As Single, ByVal y As Single, ByVal width As Single, ByVal height As Single) As GdPictureStatus
            Try
                Dim p As XPoint = At(x, If(_origin = PdfOrigin.PdfOriginTopLeft, y, y + height))
                Gfx().DrawImage(_images(imageRes), p.X, p.Y, width * K(), height * K())
                Return Done(GdPictureStatus.OK)
            Catch ex As Exception
                Return Done(GdPictureStatus.GenericError)
            End Try
        End Function
#End Region

#Region "Bookmarks, actions and viewer settings"
        Public Function NewBookmark(ByVal parentId As Integer, ByVal title As String) As Integer
            Dim o As New PdfOutline With {.Title = title}
            If parentId = 0 Then _doc.Outlines.Add(o) Else _outlines(parentId).Outlines.Add(o)
            Dim id As Integer = _outlines.Count + 1
            _outlines(id) = o
            Touch()
            _stat = GdPictureStatus.OK
            Return id
        End Function

        Public Function NewActionGoTo(ByVal destinationType As PdfDestinationType, ByVal pageNo As Integer, ByVal left As Single, ByVal bottom As Single, ByVal right As Single, ByVal top As Single, ByVal zoom As Single) As Integer
            Dim id As Integer = _actions.Count + 1
            _actions(id) = New Double() {pageNo, left * K(), top * K(), zoom}
            _stat = GdPictureStatus.OK
            Return id
        End Function

        Public Function SetBookmarkAction(ByVal bookmarkId As Integer, ByVal actionId As Integer) As GdPictureStatus
            Dim a As Double() = _actions(actionId)
            With _outlines(bookmarkId)
                .DestinationPage = _doc.Pages(CInt(a(0)) - 1)
                .PageDestinationType = PdfPageDestinationType.Xyz
                .Left = a(1)
                .Top = a(2)
                .Zoom = a(3)
            End With
            Touch()
            Return Done(GdPictureStatus.OK)
        End Function

        Public Function SetViewerOpenAction(ByVal actionId As Integer) As GdPictureStatus
            Dim a As Double() = _actions(actionId)
            Dim dest As New PdfArray(_doc)
            dest.Elements.Add(_doc.Pages(CInt(a(0)) - 1).Reference)
            dest.Elements.Add(New PdfName("/XYZ"))
            dest.Elements.Add(New PdfReal(a(1)))
            dest.Elements.Add(New PdfReal(a(2)))
            dest.Elements.Add(New PdfReal(a(3)))
            _doc.Internals.Catalog.Elements("/OpenAction") = dest
            Touch()
            Return Done(GdPictureStatus.OK)
        End Function

        Public Function SetViewerPageMode(ByVal mode As PdfViewerPageMode) As GdPictureStatus
            Select Case mode
                Case PdfViewerPageMode.UseOutlines : _doc.PageMode = PdfPageMode.UseOutlines
                Case PdfViewerPageMode.UseThumbs : _doc.PageMode = PdfPageMode.UseThumbs
                Case PdfViewerPageMode.FullScreen : _doc.PageMode = PdfPageMode.FullScreen
                Case PdfViewerPageMode.UseOptionalContent : _doc.PageMode = PdfPageMode.UseOC
                Case PdfViewerPageMode.UseAttachments : _doc.PageMode = PdfPageMode.UseAttachments
                Case Else : _doc.PageMode = PdfPageMode.UseNone
            End Select
            Touch()
            Return Done(GdPictureStatus.OK)
        End Function

        Public Function SetViewerLayoutMode(ByVal mode As PdfViewerLayoutMode) As GdPictureStatus
            Select Case mode
                Case PdfViewerLayoutMode.OneColumn : _doc.PageLayout = PdfPageLayout.OneColumn
                Case PdfViewerLayoutMode.TwoColumnLeft : _doc.PageLayout = PdfPageLayout.TwoColumnLeft
                Case PdfViewerLayoutMode.TwoColumnRight : _doc.PageLayout = PdfPageLayout.TwoColumnRight
                Case PdfViewerLayoutMode.TwoPageLeft : _doc.PageLayout = PdfPageLayout.TwoPageLeft
                Case PdfViewerLayoutMode.TwoPageRight : _doc.PageLayout = PdfPageLayout.TwoPageRight
                Case Else : _doc.PageLayout = PdfPageLayout.SinglePage
            End Select
            Touch()
            Return Done(GdPictureStatus.OK)
        End Function

        Public Function SetViewerPreference(ByVal preference As PdfViewerPreference, ByVal value As Boolean) As GdPictureStatus
            _doc.ViewerPreferences.Elements.SetBoolean("/" & preference.ToString, value)
            Touch()
            Return Done(GdPictureStatus.OK)
        End Function

        Public Function RemoveBookmarks() As GdPictureStatus
            _doc.Outlines.Clear()
            _doc.Internals.Catalog.Elements.Remove("/Outlines")
            Touch()
            Return Done(GdPictureStatus.OK)
        End Function
#End Region

#Region "Annotations, links, form fields and signatures"
        Private Function Annots(ByVal p As PdfPage) As PdfArray
            Return p.Elements.GetArray("/Annots")
        End Function

        Public Function GetAnnotationCount() As Integer
            Dim a As PdfArray = Annots(Page)
            Return If(a Is Nothing, 0, a.Elements.Count)
        End Function

        Public Function RemoveAnnotation(ByVal index As Integer) As GdPictureStatus
            Dim a As PdfArray = Annots(Page)
            If a Is Nothing OrElse index < 0 OrElse index >= a.Elements.Count Then Return Done(GdPictureStatus.InvalidParameter)
            a.Elements.RemoveAt(index)
            Touch()
            Return Done(GdPictureStatus.OK)
        End Function

        ''' <summary>Removes from every page the annotations that match.</summary>
        Private Sub RemoveAnnots(ByVal match As Func(Of PdfDictionary, Boolean))
            For Each p As PdfPage In _doc.Pages
                Dim a As PdfArray = Annots(p)
                If a Is Nothing Then Continue For
                For i As Integer = a.Elements.Count - 1 To 0 Step -1
                    Dim d As PdfDictionary = a.Elements.GetDictionary(i)
                    If d IsNot Nothing AndAlso match(d) Then a.Elements.RemoveAt(i)
                Next
            Next
            Touch()
        End Sub

        Public Function RemovePageLinks() As GdPictureStatus
            RemoveAnnots(Function(d) d.Elements.GetName("/Subtype") = "/Link")
            Return Done(GdPictureStatus.OK)
        End Function

        Public Function RemoveFormFields() As GdPictureStatus
            RemoveAnnots(Function(d) d.Elements.GetName("/Subtype") = "/Widget")
            _doc.Internals.Catalog.Elements.Remove("/AcroForm")
            Return Done(GdPictureStatus.OK)
        End Function

        ''' <summary>The terminal form fields in document order.</summary>
        Private Function Fields() As List(Of PdfAcroField)
            Dim list As New List(Of PdfAcroField)
            If _doc IsNot Nothing AndAlso _doc.Internals.Catalog.Elements.ContainsKey("/AcroForm") AndAlso _doc.AcroForm IsNot Nothing Then AddFields(_doc.AcroForm.Fields, list)
            Return list
        End Function

        Private Sub AddFields(ByVal fields As PdfAcroField.PdfAcroFieldCollection, ByVal list As List(Of PdfAcroField))
            For i As Integer = 0 To fields.Count - 1
                Dim f As PdfAcroField = fields(i)
                If f.HasKids AndAlso f.Fields.Count > 0 AndAlso f.Fields(0).Elements.ContainsKey("/T") Then AddFields(f.Fields, list) Else list.Add(f)
            Next
        End Sub

        Public Function GetFormFieldsCount() As Integer
            Return Fields().Count
        End Function

        ''' <summary>Field IDs are the 1-based positions of the fields.</summary>
        Public Function GetFormFieldId(ByVal index As Integer) As Integer
            Return index + 1
        End Function

        Public Function GetFormFieldTitle(ByVal fieldId As Integer) As String
            Dim f As PdfDictionary = Fields()(fieldId - 1)
            Dim name As String = f.Elements.GetString("/T")
            f = f.Elements.GetDictionary("/Parent")
            Do While f IsNot Nothing
                If f.Elements.ContainsKey("/T") Then name = f.Elements.GetString("/T") & "." & name
                f = f.Elements.GetDictionary("/Parent")
            Loop
            Return name
        End Function

        ''' <summary>A key for an object of the file: its reference, or the object itself when it is direct.</summary>
        Private Shared Function Key(ByVal d As PdfDictionary) As Object
            Return If(CObj(d.Reference), d)
        End Function

        Public Function GetFormFieldValue(ByVal fieldId As Integer) As String
            Return ValueOf(Fields()(fieldId - 1))
        End Function

        Private Shared Function ValueOf(ByVal f As PdfAcroField) As String
            If TypeOf f Is PdfTextField Then Return CType(f, PdfTextField).Text
            If TypeOf f Is PdfCheckBoxField Then Return If(CType(f, PdfCheckBoxField).Checked, "Yes", "Off")
            Dim v As PdfItem = f.Elements("/V")
            If TypeOf v Is PdfString Then Return CType(v, PdfString).Value
            If TypeOf v Is PdfName Then Return CType(v, PdfName).Value.TrimStart("/"c)
            Return If(v Is Nothing, "", v.ToString())
        End Function

        Public Function SetFormFieldValue(ByVal fieldId As Integer, ByVal value As String) As GdPictureStatus
            If _readOnly Then Return Done(GdPictureStatus.InvalidParameter)
            Try
                Dim f As PdfAcroField = Fields()(fieldId - 1)
                If TypeOf f Is PdfTextField Then
                    CType(f, PdfTextField).Text = value
                ElseIf TypeOf f Is PdfCheckBoxField Then
                    CType(f, PdfCheckBoxField).Checked = {"1", "TRUE", "YES", "ON", "X"}.Contains(value.ToUpper)
                Else
                    f.Elements("/V") = New PdfString(value)
                End If
                _doc.AcroForm.Elements.SetBoolean("/NeedAppearances", True)
                Touch()
                Return Done(GdPictureStatus.OK)
            Catch ex As Exception
                Return Done(GdPictureStatus.GenericError)
            End Try
        End Function

        ''' <summary>Draws each field's value where its widget sits and removes the fields, so the values become page content.</summary>
        Public Function FlattenFormFields() As GdPictureStatus
            If _readOnly Then Return Done(GdPictureStatus.InvalidParameter)
            Dim shown As New Dictionary(Of Object, String)
            For Each f As PdfAcroField In Fields()
                Dim v As String = If(TypeOf f Is PdfCheckBoxField, If(CType(f, PdfCheckBoxField).Checked, "X", ""), ValueOf(f))
                shown(Key(f)) = v
                Dim kids As PdfArray = f.Elements.GetArray("/Kids")
                If kids IsNot Nothing Then
                    For i As Integer = 0 To kids.Elements.Count - 1
                        shown(Key(kids.Elements.GetDictionary(i))) = v
                    Next
                End If
            Next
            EndDraw()
            For Each p As PdfPage In _doc.Pages
                Dim a As PdfArray = Annots(p)
                If a Is Nothing Then Continue For
                Using g As XGraphics = XGraphics.FromPdfPage(p, XGraphicsPdfPageOptions.Append)
                    For i As Integer = 0 To a.Elements.Count - 1
                        Dim d As PdfDictionary = a.Elements.GetDictionary(i)
                        Dim v As String = Nothing
                        If d Is Nothing OrElse Not shown.TryGetValue(Key(d), v) OrElse v = "" Then Continue For
                        Dim r As PdfRectangle = d.Elements.GetRectangle("/Rect")
                        Dim size As Double = Math.Max(4, Math.Min(10, r.Height - 2))
                        g.DrawString(v, New XFont("sans-serif", size), XBrushes.Black, New XPoint(r.X1 + 2, p.Height.Point - r.Y1 - (r.Height - size) / 2 - size * 0.2), XStringFormats.BaseLineLeft)
                    Next
                End Using
            Next
            RemoveFormFields()
            Return Done(GdPictureStatus.OK)
        End Function

        Private Function Signatures() As List(Of PdfAcroField)
            Return Fields().Where(Function(f) f.Elements.GetName("/FT") = "/Sig" OrElse (f.Elements.GetDictionary("/Parent") IsNot Nothing AndAlso f.Elements.GetDictionary("/Parent").Elements.GetName("/FT") = "/Sig")).ToList()
        End Function

        Public Function GetSignatureCount() As Integer
            Return Signatures().Count
        End Function

        Public Function RemoveSignature(ByVal index As Integer) As GdPictureStatus
            Dim s As List(Of PdfAcroField) = Signatures()
            If index < 0 OrElse index >= s.Count Then Return Done(GdPictureStatus.InvalidParameter)
            Dim id As Object = Key(s(index))
            RemoveAnnots(Function(d) Key(d).Equals(id))
            Dim top As PdfArray = _doc.AcroForm.Elements.GetArray("/Fields")
            For i As Integer = top.Elements.Count - 1 To 0 Step -1
                If Key(top.Elements.GetDictionary(i)).Equals(id) Then top.Elements.RemoveAt(i)
            Next
            Return Done(GdPictureStatus.OK)
        End Function
#End Region

#Region "Text and rendering"
        ''' <summary>The text of the selected page, in reading order (PdfPig).</summary>
        Public Function GetPageText() As String
            Try
                If _pig Is Nothing Then _pig = UglyToad.PdfPig.PdfDocument.Open(Serialize(), New UglyToad.PdfPig.ParsingOptions With {.Password = _password})
                Dim text As String = UglyToad.PdfPig.DocumentLayoutAnalysis.TextExtractor.ContentOrderTextExtractor.GetText(_pig.GetPage(_page))
                _stat = GdPictureStatus.OK
                Return text
            Catch ex As Exception
                _stat = GdPictureStatus.GenericError
                Return ""
            End Try
        End Function

        ''' <summary>Renders the selected page (its crop box) at dpi through Ghostscript; returns the new image's ID or 0.</summary>
        Public Function RenderPageToGdPictureImage(ByVal dpi As Integer, ByVal renderFormFields As Boolean) As Integer
            Dim pdfFile As String = Path.GetTempFileName()
            Dim pngFile As String = pdfFile & ".png"
            Try
                If _page < 1 Then Throw New InvalidOperationException("No page selected")
                File.WriteAllBytes(pdfFile, Serialize())
                Dim args As String = $"-q -dNOPAUSE -dBATCH -dSAFER -sDEVICE=png16m -r{dpi} -dUseCropBox -dFirstPage={_page} -dLastPage={_page}"
                If renderFormFields Then args &= " -dShowAnnots=true" Else args &= " -dShowAcroForm=false"
                If _password <> "" Then args &= $" ""-sPDFPassword={_password}"""
                Tools.Run("gs", $"{args} ""-sOutputFile={pngFile}"" ""{pdfFile}""")
                Dim bmp As New Bitmap(New MemoryStream(File.ReadAllBytes(pngFile)))
                bmp.SetResolution(dpi, dpi)
                _stat = GdPictureStatus.OK
                Return GdPictureDocumentUtilities.Add(bmp)
            Catch ex As Exception
                _stat = GdPictureStatus.GenericError
                Return 0
            Finally
                If File.Exists(pdfFile) Then File.Delete(pdfFile)
                If File.Exists(pngFile) Then File.Delete(pngFile)
            End Try
        End Function
#End Region

#Region "Images in pages (compression)"
        Public Function SetCompressionForColorImage(ByVal compression As PdfCompression) As GdPictureStatus
            _colorCompression = compression
            Return Done(GdPictureStatus.OK)
        End Function

        Public Function SetCompressionForBitonalImage(ByVal compression As PdfCompression) As GdPictureStatus
            _bitonalCompression = compression
            Return Done(GdPictureStatus.OK)
        End Function

        Public Function SetJpegQuality(ByVal quality As Integer) As GdPictureStatus
            _jpegQuality = quality
            Return Done(GdPictureStatus.OK)
        End Function

        ''' <summary>The image XObjects of the selected page, by resource name.</summary>
        Private Function PageImages() As List(Of KeyValuePair(Of String, PdfDictionary))
            Dim list As New List(Of KeyValuePair(Of String, PdfDictionary))
            Dim xobjects As PdfDictionary = Page.Resources.Elements.GetDictionary("/XObject")
            If xobjects Is Nothing Then Return list
            For Each key As String In xobjects.Elements.Keys
                Dim d As PdfDictionary = xobjects.Elements.GetDictionary(key)
                If d IsNot Nothing AndAlso d.Elements.GetName("/Subtype") = "/Image" Then list.Add(New KeyValuePair(Of String, PdfDictionary)(key, d))
            Next
            Return list
        End Function

        Public Function GetPageImageCount() As Integer
            Return PageImages().Count
        End Function

        Public Function GetPageImageResName(ByVal index As Integer) As String
            Return PageImages()(index).Key
        End Function

        ''' <summary>Decodes the page's image number index (from 1): JPEG streams and 8-bit RGB or grey pixels; 0 for other kinds.</summary>
        Public Function ExtractPageImage(ByVal index As Integer) As Integer
            Try
                Dim d As PdfDictionary = PageImages()(index - 1).Value
                Dim filter As String = d.Elements.GetName("/Filter")
                Dim bmp As Bitmap
                If filter = "/DCTDecode" Then
                    bmp = New Bitmap(New MemoryStream(d.Stream.Value))
                Else
                    Dim cs As String = d.Elements.GetName("/ColorSpace")
                    Dim channels As Integer = If(cs = "/DeviceRGB", 3, If(cs = "/DeviceGray", 1, 0))
                    If d.Elements.GetInteger("/BitsPerComponent") <> 8 OrElse channels = 0 OrElse (filter <> "" AndAlso filter <> "/FlateDecode") Then
                        _stat = GdPictureStatus.InvalidParameter
                        Return 0
                    End If
                    Dim w As Integer = d.Elements.GetInteger("/Width"), h As Integer = d.Elements.GetInteger("/Height")
                    Dim raw As Byte() = If(filter = "", d.Stream.Value, d.Stream.UnfilteredValue)
                    bmp = New Bitmap(w, h, Imaging.PixelFormat.Format24bppRgb)
                    For y As Integer = 0 To h - 1
                        For x As Integer = 0 To w - 1
                            Dim o As Integer = (y * w + x) * channels
                            bmp.SetPixel(x, y, If(channels = 3, Color.FromArgb(raw(o), raw(o + 1), raw(o + 2)), Color.FromArgb(raw(o), raw(o), raw(o))))
                        Next
                    Next
                End If
                _stat = GdPictureStatus.OK
                Return GdPictureDocumentUtilities.Add(bmp)
            Catch ex As Exception
                _stat = GdPictureStatus.GenericError
                Return 0
            End Try
        End Function

        ''' <summary>Writes the image into the named image resource, coded by the colour or bitonal compression setting (JPEG at the set quality, else Flate).</summary>
        Public Function ReplaceImage(ByVal resName As String, ByVal imageId As Integer, ByVal imageMask As Boolean, ByVal autoImageMask As Boolean) As GdPictureStatus
            Try
                Dim d As PdfDictionary = PageImages().First(Function(i) i.Key = resName).Value
                Dim img As Image = GdPictureDocumentUtilities.Images(imageId)
                Dim bitonal As Boolean = Image.GetPixelFormatSize(img.PixelFormat) = 1
                Dim bmp As New Bitmap(img)
                Dim data As Byte()
                Select Case If(bitonal, _bitonalCompression, _colorCompression)
                    Case PdfCompression.JPEG
                        Dim ms As New MemoryStream
                        Dim p As New Imaging.EncoderParameters(1)
                        p.Param(0) = New Imaging.EncoderParameter(Imaging.Encoder.Quality, CLng(_jpegQuality))
                        bmp.Save(ms, Imaging.ImageCodecInfo.GetImageEncoders().First(Function(c) c.MimeType = "image/jpeg"), p)
                        data = ms.ToArray()
                        d.Elements.SetName("/Filter", "/DCTDecode")
                    Case Else
                        Dim raw(bmp.Width * bmp.Height * 3 - 1) As Byte
                        For y As Integer = 0 To bmp.Height - 1
                            For x As Integer = 0 To bmp.Width - 1
                                Dim c As Color = bmp.GetPixel(x, y), o As Integer = (y * bmp.Width + x) * 3
                                raw(o) = c.R : raw(o + 1) = c.G : raw(o + 2) = c.B
                            Next
                        Next
                        data = Tools.Zlib(raw)
                        d.Elements.SetName("/Filter", "/FlateDecode")
                End Select
                d.Elements.Remove("/DecodeParms")
                d.Elements.Remove("/Decode")
                d.Elements.SetInteger("/Width", bmp.Width)
                d.Elements.SetInteger("/Height", bmp.Height)
                d.Elements.SetInteger("/BitsPerComponent", 8)
                d.Elements.SetName("/ColorSpace", "/DeviceRGB")
                d.Stream.Value = data
                d.Elements.SetInteger("/Length", data.Length)
                Touch()
                Return Done(GdPictureStatus.OK)
            Catch ex As Exception
                Return Done(GdPictureStatus.GenericError)
            End Try
        End Function
#End Region

    End Class

End Namespace
