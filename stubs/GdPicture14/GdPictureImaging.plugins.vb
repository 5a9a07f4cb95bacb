' Stand-in for GdPicture.NET 14 imaging (the members the PDF and imaging plug-ins call): System.Drawing does the pixel work, MetadataExtractor reads IPTC, IPTC is written back as a JPEG APP13 block.
Imports System.Collections.Concurrent
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Text

Namespace GdPicture14

    Partial Public Class GdPictureImaging

        Friend _stat As GdPictureStatus = GdPictureStatus.OK
        ''' <summary>IPTC datasets (record 2) per image ID, read from the image's file when first asked for.</summary>
        Private Shared ReadOnly IptcData As New ConcurrentDictionary(Of Integer, List(Of KeyValuePair(Of Integer, String)))

        Private Function Done(ByVal status As GdPictureStatus) As GdPictureStatus
            _stat = status
            Return status
        End Function

        Public Function GetStat() As GdPictureStatus
            Return _stat
        End Function

        Private Function Img(ByVal imageId As Integer) As Image
            Dim i As Image = Nothing
            If Not GdPictureDocumentUtilities.Images.TryGetValue(imageId, i) Then Throw New ArgumentException("Unknown image ID " & imageId.ToString)
            Return i
        End Function

        ''' <summary>Puts a new picture under an existing ID, keeping its metadata and resolution.</summary>
        Private Sub Replace(ByVal imageId As Integer, ByVal newImage As Bitmap, Optional ByVal keepResolution As Boolean = True)
            Dim old As Image = Img(imageId)
            If keepResolution AndAlso old.HorizontalResolution > 0 Then newImage.SetResolution(old.HorizontalResolution, old.VerticalResolution)
            For Each p As PropertyItem In old.PropertyItems
                Try
                    newImage.SetPropertyItem(p)
                Catch
                End Try
            Next
            newImage.Tag = old.Tag
            GdPictureDocumentUtilities.Images(imageId) = newImage
            old.Dispose()
        End Sub

        Private Function Attempt(ByVal action As Action) As GdPictureStatus
            Try
                action()
                Return Done(GdPictureStatus.OK)
            Catch ex As ArgumentException
                Return Done(GdPictureStatus.InvalidParameter)
            Catch ex As Exception
                Return Done(GdPictureStatus.GenericError)
            End Try
        End Function

#Region "Creating images"
        Public Function CreateGdPictureImageFromByteArray(ByVal data As Byte(), ByVal format As DocumentFormat) As Integer
            Try
                Dim id As Integer = GdPictureDocumentUtilities.Add(Image.FromStream(New MemoryStream(data)))
                _stat = GdPictureStatus.OK
                Return id
            Catch ex As Exception
                _stat = GdPictureStatus.GenericError
                Return 0
            End Try
        End Function

        ''' <summary>Combines four grey separations (dark = ink) into one RGB picture the size of the cyan one.</summary>
        Public Function CreateGdPictureImageFromCMYKSep(ByVal cyanId As Integer, ByVal magentaId As Integer, ByVal yellowId As Integer, ByVal blackId As Integer) As Integer
            Try
                Dim c As Image = Img(cyanId)
                Dim w As Integer = c.Width, h As Integer = c.Height
                Dim plates As Byte()() = {Gray(c, w, h), Gray(Img(magentaId), w, h), Gray(Img(yellowId), w, h), Gray(Img(blackId), w, h)}
                Dim result As New Bitmap(w, h, PixelFormat.Format24bppRgb)
                Dim bits As BitmapData = result.LockBits(New Rectangle(0, 0, w, h), ImageLockMode.WriteOnly, PixelFormat.Format24bppRgb)
                Dim row(bits.Stride - 1) As Byte
                For y As Integer = 0 To h - 1
                    For x As Integer = 0 To w - 1
                        Dim i As Integer = y * w + x, k As Integer = plates(3)(i)
                        row(x * 3) = CByte(plates(2)(i) * k \ 255)
                        row(x * 3 + 1) = CByte(plates(1)(i) * k \ 255)
                        row(x * 3 + 2) = CByte(plates(0)(i) * k \ 255)
                    Next
                    Runtime.InteropServices.Marshal.Copy(row, 0, bits.Scan0 + y * bits.Stride, bits.Stride)
                Next
                result.UnlockBits(bits)
                result.SetResolution(c.HorizontalResolution, c.VerticalResolution)
                _stat = GdPictureStatus.OK
                Return GdPictureDocumentUtilities.Add(result)
            Catch ex As Exception
                _stat = GdPictureStatus.GenericError
                Return 0
            End Try
        End Function

        ''' <summary>Grey levels (0 = black) of a picture drawn at w x h.</summary>
        Private Shared Function Gray(ByVal source As Image, ByVal w As Integer, ByVal h As Integer) As Byte()
            Using bmp As New Bitmap(w, h, PixelFormat.Format24bppRgb)
                Using g As Graphics = Graphics.FromImage(bmp)
                    g.DrawImage(source, 0, 0, w, h)
                End Using
                Dim bits As BitmapData = bmp.LockBits(New Rectangle(0, 0, w, h), ImageLockMode.ReadOnly, PixelFormat.Format24bppRgb)
                Dim raw(bits.Stride * h - 1) As Byte
                Runtime.InteropServices.Marshal.Copy(bits.Scan0, raw, 0, raw.Length)
                bmp.UnlockBits(bits)
                Dim result(w * h - 1) As Byte
                For y As Integer = 0 To h - 1
                    For x As Integer = 0 To w - 1
                        Dim o As Integer = y * bits.Stride + x * 3
                        result(y * w + x) = CByte((CInt(raw(o)) + raw(o + 1) + raw(o + 2)) \ 3)
                    Next
                Next
                Return result
            End Using
        End Function
#End Region

#Region "Changing images"
        Public Function Resize(ByVal imageId As Integer, ByVal width As Integer, ByVal height As Integer, ByVal interpolation As InterpolationMode) As GdPictureStatus
            Return Attempt(Sub()
                               Dim bmp As New Bitmap(width, height, PixelFormat.Format32bppArgb)
                               Using g As Graphics = Graphics.FromImage(bmp)
                                   g.InterpolationMode = If(interpolation = InterpolationMode.Invalid, InterpolationMode.Default, interpolation)
                                   g.DrawImage(Img(imageId), 0, 0, width, height)
                               End Using
                               Replace(imageId, bmp)
                           End Sub)
        End Function

        Public Function Scale(ByVal imageId As Integer, ByVal percent As Single, ByVal interpolation As InterpolationMode) As GdPictureStatus
            Dim i As Image = Img(imageId)
            Return Resize(imageId, Math.Max(1, CInt(i.Width * percent / 100)), Math.Max(1, CInt(i.Height * percent / 100)), interpolation)
        End Function

        Public Function Rotate(ByVal imageId As Integer, ByVal rotation As RotateFlipType) As GdPictureStatus
            Return Attempt(Sub() Img(imageId).RotateFlip(rotation))
        End Function

        Public Function Rotate(ByVal imageId As Integer, ByVal rotation As GdPictureRotateFlipType) As GdPictureStatus
            Return Rotate(imageId, CType(CInt(rotation), RotateFlipType))
        End Function

        Public Function Crop(ByVal imageId As Integer, ByVal left As Integer, ByVal top As Integer, ByVal width As Integer, ByVal height As Integer) As GdPictureStatus
            Return Attempt(Sub() Replace(imageId, New Bitmap(Img(imageId)).Clone(New Rectangle(left, top, width, height), PixelFormat.Format32bppArgb)))
        End Function

        Public Function SetHorizontalResolution(ByVal imageId As Integer, ByVal dpi As Single) As GdPictureStatus
            Return Attempt(Sub() CType(Img(imageId), Bitmap).SetResolution(dpi, Img(imageId).VerticalResolution))
        End Function

        Public Function SetVerticalResolution(ByVal imageId As Integer, ByVal dpi As Single) As GdPictureStatus
            Return Attempt(Sub() CType(Img(imageId), Bitmap).SetResolution(Img(imageId).HorizontalResolution, dpi))
        End Function

        Public Function ARGB(ByVal red As Integer, ByVal green As Integer, ByVal blue As Integer) As Color
            Return Color.FromArgb(red, green, blue)
        End Function

        Public Function ARGB(ByVal alpha As Integer, ByVal red As Integer, ByVal green As Integer, ByVal blue As Integer) As Color
            Return Color.FromArgb(alpha, red, green, blue)
        End Function

        Public Function SetTransparencyColor(ByVal imageId As Integer, ByVal color As Color) As GdPictureStatus
            Return Attempt(Sub()
                               Dim bmp As New Bitmap(Img(imageId))
                               bmp.MakeTransparent(color)
                               Replace(imageId, bmp)
                           End Sub)
        End Function

        ''' <summary>Draws one image over another at alpha (0-255) into the given rectangle.</summary>
        Public Function DrawGdPictureImageTransparency(ByVal sourceId As Integer, ByVal destId As Integer, ByVal alpha As Integer, ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer, ByVal interpolation As InterpolationMode) As GdPictureStatus
            Return Attempt(Sub()
                               Dim target As New Bitmap(Img(destId))
                               Using g As Graphics = Graphics.FromImage(target), attributes As New ImageAttributes
                                   attributes.SetColorMatrix(New ColorMatrix With {.Matrix33 = CSng(alpha / 255)})
                                   g.InterpolationMode = If(interpolation = InterpolationMode.Invalid, InterpolationMode.Default, interpolation)
                                   Dim s As Image = Img(sourceId)
                                   g.DrawImage(s, New Rectangle(x, y, width, height), 0, 0, s.Width, s.Height, GraphicsUnit.Pixel, attributes)
                               End Using
                               Replace(destId, target)
                           End Sub)
        End Function

        Public Function ConvertTo1Bpp(ByVal imageId As Integer) As GdPictureStatus
            Return Attempt(Sub()
                               Dim source As New Bitmap(Img(imageId))
                               Dim bmp As New Bitmap(source.Width, source.Height, PixelFormat.Format1bppIndexed)
                               Dim bits As BitmapData = bmp.LockBits(New Rectangle(0, 0, bmp.Width, bmp.Height), ImageLockMode.WriteOnly, PixelFormat.Format1bppIndexed)
                               Dim row(bits.Stride - 1) As Byte
                               For y As Integer = 0 To bmp.Height - 1
                                   Array.Clear(row, 0, row.Length)
                                   For x As Integer = 0 To bmp.Width - 1
                                       If source.GetPixel(x, y).GetBrightness() >= 0.5 Then row(x \ 8) = row(x \ 8) Or CByte(&H80 >> (x Mod 8))
                                   Next
                                   Runtime.InteropServices.Marshal.Copy(row, 0, bits.Scan0 + y * bits.Stride, bits.Stride)
                               Next
                               bmp.UnlockBits(bits)
                               Replace(imageId, bmp)
                           End Sub)
        End Function

        Public Function GetBitDepth(ByVal imageId As Integer) As Integer
            Return Image.GetPixelFormatSize(Img(imageId).PixelFormat)
        End Function

        Public Function IsGrayscale(ByVal imageId As Integer) As Boolean
            Dim bmp As New Bitmap(Img(imageId))
            For y As Integer = 0 To bmp.Height - 1 Step Math.Max(1, bmp.Height \ 64)
                For x As Integer = 0 To bmp.Width - 1 Step Math.Max(1, bmp.Width \ 64)
                    Dim c As Color = bmp.GetPixel(x, y)
                    If c.R <> c.G OrElse c.G <> c.B Then Return False
                Next
            Next
            Return True
        End Function
#End Region

#Region "Saving images"
        Private Function SaveAs(ByVal imageId As Integer, ByVal filePath As String, ByVal mime As String, Optional ByVal parameters As EncoderParameters = Nothing) As GdPictureStatus
            Return Attempt(Sub()
                               Dim codec As ImageCodecInfo = ImageCodecInfo.GetImageEncoders().First(Function(c) c.MimeType = mime)
                               Using ms As New MemoryStream
                                   Img(imageId).Save(ms, codec, parameters)
                                   File.WriteAllBytes(filePath, ms.ToArray())
                               End Using
                           End Sub)
        End Function

        Public Function SaveAsJPEG(ByVal imageId As Integer, ByVal filePath As String, Optional ByVal quality As Integer = 75) As GdPictureStatus
            Dim p As New EncoderParameters(1)
            p.Param(0) = New EncoderParameter(System.Drawing.Imaging.Encoder.Quality, CLng(quality))
            If SaveAs(imageId, filePath, "image/jpeg", p) <> GdPictureStatus.OK Then Return _stat
            ' libgdiplus leaves the JFIF density at 1:1 without unit: the picture's resolution is written in (dots per inch).
            Dim jpeg As Byte() = File.ReadAllBytes(filePath)
            If jpeg.Length > 18 AndAlso jpeg(3) = &HE0 AndAlso Encoding.ASCII.GetString(jpeg, 6, 4) = "JFIF" Then
                Dim h As Integer = CInt(Img(imageId).HorizontalResolution), v As Integer = CInt(Img(imageId).VerticalResolution)
                jpeg(13) = 1 : jpeg(14) = CByte(h >> 8) : jpeg(15) = CByte(h And &HFF) : jpeg(16) = CByte(v >> 8) : jpeg(17) = CByte(v And &HFF)
                File.WriteAllBytes(filePath, jpeg)
            End If
            Dim iptc As List(Of KeyValuePair(Of Integer, String)) = Nothing
            If IptcData.TryGetValue(imageId, iptc) AndAlso iptc.Count > 0 Then Return Attempt(Sub() WriteIptc(filePath, iptc))
            Return _stat
        End Function

        Public Function SaveAsPNG(ByVal imageId As Integer, ByVal filePath As String) As GdPictureStatus
            Return SaveAs(imageId, filePath, "image/png")
        End Function

        Public Function SaveAsBMP(ByVal imageId As Integer, ByVal filePath As String) As GdPictureStatus
            Return SaveAs(imageId, filePath, "image/bmp")
        End Function

        Public Function SaveAsGIF(ByVal imageId As Integer, ByVal filePath As String) As GdPictureStatus
            Return SaveAs(imageId, filePath, "image/gif")
        End Function

        Public Function SaveAsTIFF(ByVal imageId As Integer, ByVal filePath As String, ByVal compression As TiffCompression, ByVal quality As Integer) As GdPictureStatus
            Return SaveAsTIFF(imageId, filePath, False, compression, quality)
        End Function

        Public Function SaveAsTIFF(ByVal imageId As Integer, ByVal filePath As String, ByVal multiPage As Boolean, ByVal compression As TiffCompression, ByVal quality As Integer) As GdPictureStatus
            Dim value As EncoderValue = EncoderValue.CompressionLZW
            Select Case compression
                Case TiffCompression.TiffCompressionNONE : value = EncoderValue.CompressionNone
                Case TiffCompression.TiffCompressionCCITT3 : value = EncoderValue.CompressionCCITT3
                Case TiffCompression.TiffCompressionCCITT4 : value = EncoderValue.CompressionCCITT4
                Case TiffCompression.TiffCompressionCCITTRLE, TiffCompression.TiffCompressionCCITTRLEW, TiffCompression.TiffCompressionPACKBITS : value = EncoderValue.CompressionRle
            End Select
            Dim p As New EncoderParameters(1)
            p.Param(0) = New EncoderParameter(System.Drawing.Imaging.Encoder.Compression, CLng(value))
            Return SaveAs(imageId, filePath, "image/tiff", p)
        End Function

        Public Function SaveAsICO(ByVal imageId As Integer, ByVal filePath As String, ByVal size As IconSize) As GdPictureStatus
            Return Attempt(Sub()
                               Dim n As Integer = CInt(size)
                               Using bmp As New Bitmap(n, n, PixelFormat.Format32bppArgb), png As New MemoryStream, w As New BinaryWriter(File.Create(filePath))
                                   Using g As Graphics = Graphics.FromImage(bmp)
                                       g.DrawImage(Img(imageId), 0, 0, n, n)
                                   End Using
                                   bmp.Save(png, ImageFormat.Png)
                                   w.Write(0S) : w.Write(1S) : w.Write(1S)
                                   w.Write(CByte(n)) : w.Write(CByte(n)) : w.Write(CByte(0)) : w.Write(CByte(0)) : w.Write(1S) : w.Write(32S)
                                   w.Write(CInt(png.Length)) : w.Write(22)
                                   w.Write(png.ToArray())
                               End Using
                           End Sub)
        End Function

        ''' <summary>Uncompressed 32-bit Truevision TGA.</summary>
        Public Function SaveAsTGA(ByVal imageId As Integer, ByVal filePath As String) As GdPictureStatus
            Return Attempt(Sub()
                               Dim bmp As New Bitmap(Img(imageId))
                               Using w As New BinaryWriter(File.Create(filePath))
                                   w.Write(New Byte() {0, 0, 2, 0, 0, 0, 0, 0, 0, 0, 0, 0})
                                   w.Write(CShort(bmp.Width)) : w.Write(CShort(bmp.Height)) : w.Write(CByte(32)) : w.Write(CByte(&H28))
                                   For y As Integer = 0 To bmp.Height - 1
                                       For x As Integer = 0 To bmp.Width - 1
                                           Dim c As Color = bmp.GetPixel(x, y)
                                           w.Write(New Byte() {c.B, c.G, c.R, c.A})
                                       Next
                                   Next
                               End Using
                           End Sub)
        End Function

        ''' <summary>JPEG 2000, WMF and XPM writers are not part of this stand-in: the call reports an error.</summary>
        Public Function SaveAsJP2(ByVal imageId As Integer, ByVal filePath As String, ByVal rate As Integer) As GdPictureStatus
            Return Done(GdPictureStatus.GenericError)
        End Function

        Public Function SaveAsWMF(ByVal imageId As Integer, ByVal filePath As String) As GdPictureStatus
            Return Done(GdPictureStatus.GenericError)
        End Function

        Public Function SaveAsXPM(ByVal imageId As Integer, ByVal filePath As String) As GdPictureStatus
            Return Done(GdPictureStatus.GenericError)
        End Function

        ''' <summary>One page the size of the picture (at its resolution) holding the picture.</summary>
        Public Function SaveAsPDF(ByVal imageId As Integer, ByVal filePath As String, ByVal pdfa As Boolean, ByVal title As String, ByVal author As String, ByVal subject As String, ByVal keywords As String, ByVal creator As String) As GdPictureStatus
            Return Attempt(Sub()
                               Dim i As Image = Img(imageId)
                               Dim doc As New PdfSharp.Pdf.PdfDocument
                               doc.Info.Title = title : doc.Info.Author = author : doc.Info.Subject = subject : doc.Info.Keywords = keywords : doc.Info.Creator = creator
                               Dim page = doc.AddPage()
                               page.Width = PdfSharp.Drawing.XUnit.FromPoint(i.Width * 72.0 / i.HorizontalResolution)
                               page.Height = PdfSharp.Drawing.XUnit.FromPoint(i.Height * 72.0 / i.VerticalResolution)
                               Dim png As New MemoryStream
                               i.Save(png, ImageFormat.Png)
                               png.Position = 0
                               Using g = PdfSharp.Drawing.XGraphics.FromPdfPage(page)
                                   g.DrawImage(PdfSharp.Drawing.XImage.FromStream(png), 0, 0, page.Width.Point, page.Height.Point)
                               End Using
                               Dim ms As New MemoryStream
                               doc.Save(ms, False)
                               File.WriteAllBytes(filePath, Tools.RepairFlate(ms.ToArray(), ""))
                           End Sub)
        End Function
#End Region

#Region "IPTC and EXIF"
        Private Function Iptc(ByVal imageId As Integer) As List(Of KeyValuePair(Of Integer, String))
            Dim source As Image = Img(imageId)
            Return IptcData.GetOrAdd(imageId, Function(id)
                                                  Dim list As New List(Of KeyValuePair(Of Integer, String))
                                                  Dim file As String = TryCast(source.Tag, String)
                                                  If file Is Nothing Then Return list
                                                  For Each dir As MetadataExtractor.Formats.Iptc.IptcDirectory In MetadataExtractor.ImageMetadataReader.ReadMetadata(file).OfType(Of MetadataExtractor.Formats.Iptc.IptcDirectory)()
                                                      For Each t As MetadataExtractor.Tag In dir.Tags
                                                          If t.Type >> 8 = 2 Then list.Add(New KeyValuePair(Of Integer, String)(t.Type And &HFF, dir.GetDescription(t.Type)))
                                                      Next
                                                  Next
                                                  Return list
                                              End Function)
        End Function

        Public Function IPTCCount(ByVal imageId As Integer) As Integer
            Return Iptc(imageId).Count
        End Function

        ''' <summary>Tags are numbered from 1.</summary>
        Public Function IPTCGetID(ByVal imageId As Integer, ByVal tagNo As Integer) As IPTCTags
            Return CType(Iptc(imageId)(tagNo - 1).Key, IPTCTags)
        End Function

        Public Function IPTCGetValueString(ByVal imageId As Integer, ByVal tagNo As Integer) As String
            Return Iptc(imageId)(tagNo - 1).Value
        End Function

        Public Function IPTCSetValueString(ByVal imageId As Integer, ByVal tag As IPTCTags, ByVal value As String) As GdPictureStatus
            Return Attempt(Sub()
                               Dim list As List(Of KeyValuePair(Of Integer, String)) = Iptc(imageId)
                               Dim entry As New KeyValuePair(Of Integer, String)(CInt(tag), value)
                               Dim at As Integer = list.FindIndex(Function(e) e.Key = CInt(tag))
                               If at < 0 Then list.Add(entry) Else list(at) = entry
                           End Sub)
        End Function

        ''' <summary>Writes the datasets as an IPTC-NAA resource (UTF-8) in a Photoshop APP13 segment, in place of any there.</summary>
        Private Shared Sub WriteIptc(ByVal jpegFile As String, ByVal entries As List(Of KeyValuePair(Of Integer, String)))
            Dim iim As New MemoryStream
            iim.Write(New Byte() {&H1C, 1, 90, 0, 3, &H1B, &H25, &H47}, 0, 8)
            For Each e As KeyValuePair(Of Integer, String) In entries
                Dim v As Byte() = Encoding.UTF8.GetBytes(e.Value)
                iim.Write(New Byte() {&H1C, 2, CByte(e.Key), CByte(v.Length >> 8), CByte(v.Length And &HFF)}, 0, 5)
                iim.Write(v, 0, v.Length)
            Next
            If iim.Length Mod 2 = 1 Then iim.WriteByte(0)
            Dim seg As New MemoryStream
            Dim head As Byte() = Encoding.ASCII.GetBytes("Photoshop 3.0" & ChrW(0) & "8BIM")
            seg.Write(head, 0, head.Length)
            seg.Write(New Byte() {4, 4, 0, 0, CByte(iim.Length >> 24), CByte((iim.Length >> 16) And &HFF), CByte((iim.Length >> 8) And &HFF), CByte(iim.Length And &HFF)}, 0, 8)
            iim.WriteTo(seg)
            Dim jpeg As Byte() = File.ReadAllBytes(jpegFile)
            Dim out As New MemoryStream
            out.Write(jpeg, 0, 2)
            Dim pos As Integer = 2
            Do While pos + 4 <= jpeg.Length AndAlso jpeg(pos) = &HFF AndAlso jpeg(pos + 1) >= &HE0 AndAlso jpeg(pos + 1) <= &HEF
                Dim len As Integer = jpeg(pos + 2) * 256 + jpeg(pos + 3)
                If jpeg(pos + 1) <> &HED Then out.Write(jpeg, pos, len + 2)
                pos += len + 2
            Loop
            Dim size As Integer = CInt(seg.Length) + 2
            out.Write(New Byte() {&HFF, &HED, CByte(size >> 8), CByte(size And &HFF)}, 0, 4)
            seg.WriteTo(out)
            out.Write(jpeg, pos, jpeg.Length - pos)
            File.WriteAllBytes(jpegFile, out.ToArray())
        End Sub

        Public Function TagCount(ByVal imageId As Integer) As Integer
            Return Img(imageId).PropertyIdList.Length
        End Function

        Public Function TagGetID(ByVal imageId As Integer, ByVal tagNo As Integer) As Tags
            Return CType(Img(imageId).PropertyIdList(tagNo - 1), Tags)
        End Function

        Public Function TagGetValueString(ByVal imageId As Integer, ByVal tagNo As Integer) As String
            Dim p As PropertyItem = Img(imageId).PropertyItems(tagNo - 1)
            Dim v As Byte() = If(p.Value, New Byte() {})
            Select Case p.Type
                Case TagType.TagTypeASCII : Return Encoding.UTF8.GetString(v).TrimEnd(ChrW(0))
                Case TagType.TagTypeShort : Return String.Join(" ", Enumerable.Range(0, v.Length \ 2).Select(Function(i) BitConverter.ToUInt16(v, i * 2).ToString))
                Case TagType.TagTypeLong : Return String.Join(" ", Enumerable.Range(0, v.Length \ 4).Select(Function(i) BitConverter.ToUInt32(v, i * 4).ToString))
                Case TagType.TagTypeSLong : Return String.Join(" ", Enumerable.Range(0, v.Length \ 4).Select(Function(i) BitConverter.ToInt32(v, i * 4).ToString))
                Case TagType.TagTypeRational : Return String.Join(" ", Enumerable.Range(0, v.Length \ 8).Select(Function(i) BitConverter.ToUInt32(v, i * 8).ToString & "/" & BitConverter.ToUInt32(v, i * 8 + 4).ToString))
                Case TagType.TagTypeSRational : Return String.Join(" ", Enumerable.Range(0, v.Length \ 8).Select(Function(i) BitConverter.ToInt32(v, i * 8).ToString & "/" & BitConverter.ToInt32(v, i * 8 + 4).ToString))
                Case Else : Return String.Join(" ", v.Select(Function(b) b.ToString))
            End Select
        End Function

        Public Function TagSetValueString(ByVal imageId As Integer, ByVal tag As Tags, ByVal type As TagType, ByVal value As String) As GdPictureStatus
            Return Attempt(Sub()
                               Dim p As PropertyItem = CType(Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(PropertyItem)), PropertyItem)
                               p.Id = CInt(tag)
                               p.Type = CShort(type)
                               Select Case type
                                   Case TagType.TagTypeShort : p.Value = BitConverter.GetBytes(UShort.Parse(value))
                                   Case TagType.TagTypeLong : p.Value = BitConverter.GetBytes(UInteger.Parse(value))
                                   Case Else : p.Value = Encoding.UTF8.GetBytes(value & ChrW(0))
                               End Select
                               p.Len = p.Value.Length
                               Img(imageId).SetPropertyItem(p)
                           End Sub)
        End Function

        ''' <summary>The turn that shows the picture upright, from its EXIF orientation.</summary>
        Public Function TagGetExifRotation(ByVal imageId As Integer) As GdPictureRotateFlipType
            Dim i As Image = Img(imageId)
            If Not i.PropertyIdList.Contains(Tags.TagOrientation) Then Return GdPictureRotateFlipType.GdPictureRotateNoneFlipNone
            Select Case BitConverter.ToUInt16(i.GetPropertyItem(Tags.TagOrientation).Value, 0)
                Case 2 : Return GdPictureRotateFlipType.GdPictureRotateNoneFlipX
                Case 3 : Return GdPictureRotateFlipType.GdPictureRotate180FlipNone
                Case 4 : Return GdPictureRotateFlipType.GdPictureRotate180FlipX
                Case 5 : Return GdPictureRotateFlipType.GdPictureRotate90FlipX
                Case 6 : Return GdPictureRotateFlipType.GdPictureRotate90FlipNone
                Case 7 : Return GdPictureRotateFlipType.GdPictureRotate270FlipX
                Case 8 : Return GdPictureRotateFlipType.GdPictureRotate270FlipNone
                Case Else : Return GdPictureRotateFlipType.GdPictureRotateNoneFlipNone
            End Select
        End Function

        ''' <summary>The EXIF thumbnail as a new image, or 0 when there is none.</summary>
        Public Function GetAttachedThumbnail(ByVal imageId As Integer) As Integer
            Const ThumbnailData As Integer = &H501B
            Dim i As Image = Img(imageId)
            If Not i.PropertyIdList.Contains(ThumbnailData) Then
                _stat = GdPictureStatus.InvalidParameter
                Return 0
            End If
            Return CreateGdPictureImageFromByteArray(i.GetPropertyItem(ThumbnailData).Value, DocumentFormat.DocumentFormatJPEG)
        End Function
#End Region

    End Class

End Namespace
