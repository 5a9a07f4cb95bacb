' Stand-in for the MindFusion diagram library's exporters: PDF (PDFsharp), SVG (Svg), DXF and Visio XML, written from what the diagram's items draw.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.Text
Imports System.Xml.Linq
Imports MindFusion.Drawing

Namespace MindFusion.Diagramming.Export

    ''' <summary>Records what the items draw (in document units) so each exporter can write it in its format.</summary>
    Friend Class RecordingGraphics
        Implements IGraphics

        Friend Class Primitive
            Public Kind As String       ' line, polygon, fill, text, image
            Public Points As PointF()
            Public Color As Color
            Public Rect As RectangleF
            Public Text As String
            Public Font As Font
            Public Image As Image
        End Class

        Friend ReadOnly Items As New List(Of Primitive)

        Public Property PageUnit As GraphicsUnit = GraphicsUnit.Millimeter Implements IGraphics.PageUnit
        Public Property Transform As New Matrix Implements IGraphics.Transform

        Private Shared Function ColorOf(b As System.Drawing.Brush) As Color
            Dim sb = TryCast(b, System.Drawing.SolidBrush)
            Return If(sb Is Nothing, Color.Black, sb.Color)
        End Function

        Private Shared Function Corners(r As RectangleF) As PointF()
            Return {r.Location, New PointF(r.Right, r.Top), New PointF(r.Right, r.Bottom), New PointF(r.Left, r.Bottom)}
        End Function

        Public Sub ResetTransform() Implements IGraphics.ResetTransform
        End Sub

        Public Sub DrawImage(image As Image, rect As RectangleF) Implements IGraphics.DrawImage
            If image IsNot Nothing Then Items.Add(New Primitive With {.Kind = "image", .Image = image, .Rect = rect})
        End Sub

        Public Sub DrawString(s As String, font As Font, brush As System.Drawing.Brush, layoutRectangle As RectangleF, format As StringFormat) Implements IGraphics.DrawString
            Items.Add(New Primitive With {.Kind = "text", .Text = s, .Font = font, .Color = ColorOf(brush), .Rect = layoutRectangle})
        End Sub

        Public Sub FillRectangle(brush As System.Drawing.Brush, rect As RectangleF) Implements IGraphics.FillRectangle
            Items.Add(New Primitive With {.Kind = "fill", .Points = Corners(rect), .Color = ColorOf(brush)})
        End Sub

        Public Sub DrawRectangle(pen As System.Drawing.Pen, rect As RectangleF) Implements IGraphics.DrawRectangle
            Items.Add(New Primitive With {.Kind = "polygon", .Points = Corners(rect), .Color = pen.Color})
        End Sub

        Public Sub DrawLine(pen As System.Drawing.Pen, p1 As PointF, p2 As PointF) Implements IGraphics.DrawLine
            Items.Add(New Primitive With {.Kind = "line", .Points = {p1, p2}, .Color = pen.Color})
        End Sub

        Public Sub FillPolygon(brush As System.Drawing.Brush, points As PointF()) Implements IGraphics.FillPolygon
            Items.Add(New Primitive With {.Kind = "fill", .Points = points, .Color = ColorOf(brush)})
        End Sub

        Public Sub DrawPolygon(pen As System.Drawing.Pen, points As PointF()) Implements IGraphics.DrawPolygon
            Items.Add(New Primitive With {.Kind = "polygon", .Points = points, .Color = pen.Color})
        End Sub

        Public Sub FillEllipse(brush As System.Drawing.Brush, rect As RectangleF) Implements IGraphics.FillEllipse
            Items.Add(New Primitive With {.Kind = "fill", .Points = Corners(rect), .Color = ColorOf(brush)})
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        Friend Shared Function Record(diagram As Diagram) As RecordingGraphics
            Dim g As New RecordingGraphics
            diagram.Draw(g, New RenderOptions With {.EnableShadows = False})
            Return g
        End Function

        Friend Shared Function Png(img As Image) As Byte()
            Using ms As New MemoryStream
                img.Save(ms, System.Drawing.Imaging.ImageFormat.Png)
                Return ms.ToArray()
            End Using
        End Function
    End Class

    ''' <summary>The diagram as one PDF page: drawn at 300 dpi and placed at its size in millimetres.</summary>
    Public Class PdfExporter
        Public Sub Export(diagram As Diagram, fileName As String)
            Dim r As RectangleF = diagram.GetContentBounds()
            r.Inflate(5, 5)
            Dim px As Single = 300 / 25.4F
            Using bmp As New Bitmap(Math.Max(1, CInt(r.Width * px)), Math.Max(1, CInt(r.Height * px)))
                bmp.SetResolution(300, 300)
                Using g As Graphics = Graphics.FromImage(bmp)
                    g.Clear(diagram.BackBrush.MainColor)
                    g.SmoothingMode = SmoothingMode.AntiAlias
                    g.PageUnit = GraphicsUnit.Millimeter
                    g.TranslateTransform(-r.X, -r.Y)
                    diagram.Draw(New GdiGraphics(g), New RenderOptions With {.EnableShadows = False})
                End Using
                Using doc As New PdfSharp.Pdf.PdfDocument
                    Dim page = doc.AddPage()
                    page.Width = PdfSharp.Drawing.XUnit.FromMillimeter(r.Width)
                    page.Height = PdfSharp.Drawing.XUnit.FromMillimeter(r.Height)
                    Using xg = PdfSharp.Drawing.XGraphics.FromPdfPage(page), ms As New MemoryStream(RecordingGraphics.Png(bmp))
                        Using xi = PdfSharp.Drawing.XImage.FromStream(ms)
                            xg.DrawImage(xi, 0, 0, page.Width.Point, page.Height.Point)
                        End Using
                    End Using
                    doc.Save(fileName)
                End Using
            End Using
        End Sub
    End Class

    ''' <summary>The diagram as SVG in millimetres: lines, shapes, texts and embedded PNG images.</summary>
    Public Class SvgExporter
        Public Sub Export(diagram As Diagram, fileName As String)
            Dim r As RectangleF = diagram.GetContentBounds()
            r.Inflate(5, 5)
            Dim doc As New Svg.SvgDocument With {
                .Width = New Svg.SvgUnit(Svg.SvgUnitType.Millimeter, r.Width),
                .Height = New Svg.SvgUnit(Svg.SvgUnitType.Millimeter, r.Height),
                .ViewBox = New Svg.SvgViewBox(r.X, r.Y, r.Width, r.Height)}
            For Each p In RecordingGraphics.Record(diagram).Items
                Dim paint As New Svg.SvgColourServer(p.Color)
                Select Case p.Kind
                    Case "line"
                        doc.Children.Add(New Svg.SvgLine With {.StartX = p.Points(0).X, .StartY = p.Points(0).Y, .EndX = p.Points(1).X, .EndY = p.Points(1).Y, .Stroke = paint, .StrokeWidth = 0.3F})
                    Case "polygon", "fill"
                        Dim pts As New Svg.SvgPointCollection
                        For Each pt In p.Points
                            pts.Add(pt.X) : pts.Add(pt.Y)
                        Next
                        Dim poly As New Svg.SvgPolygon With {.Points = pts}
                        If p.Kind = "fill" Then
                            poly.Fill = paint
                        Else
                            poly.Fill = Svg.SvgPaintServer.None
                            poly.Stroke = paint
                            poly.StrokeWidth = 0.3F
                        End If
                        doc.Children.Add(poly)
                    Case "text"
                        Dim lines As String() = p.Text.Replace(vbCr, "").Split(CChar(vbLf))
                        Dim size As Single = p.Font.SizeInPoints * 25.4F / 72
                        For i As Integer = 0 To lines.Length - 1
                            Dim t As New Svg.SvgText(lines(i)) With {.Fill = paint, .FontSize = size, .FontFamily = p.Font.FontFamily.Name,
                                .TextAnchor = Svg.SvgTextAnchor.Middle}
                            t.X.Add(p.Rect.X + p.Rect.Width / 2)
                            t.Y.Add(p.Rect.Y + p.Rect.Height / 2 + size * (i + 0.35F - (lines.Length - 1) / 2.0F))
                            doc.Children.Add(t)
                        Next
                    Case "image"
                        Dim img As New Svg.SvgImage With {.X = p.Rect.X, .Y = p.Rect.Y, .Width = p.Rect.Width, .Height = p.Rect.Height,
                            .Href = "data:image/png;base64," & Convert.ToBase64String(RecordingGraphics.Png(p.Image))}
                        doc.Children.Add(img)
                End Select
            Next
            doc.Write(fileName)
        End Sub
    End Class

    ''' <summary>The diagram as DXF (ASCII): lines, outlines and texts; images as their frames.</summary>
    Public Class DxfExporter
        Public Sub Export(diagram As Diagram, fileName As String)
            Dim sb As New StringBuilder
            Dim inv = Globalization.CultureInfo.InvariantCulture
            Dim pair = Sub(code As Integer, value As Object) sb.Append(code).Append(vbLf).Append(Convert.ToString(value, inv)).Append(vbLf)
            ' DXF's y axis points up.
            Dim line = Sub(a As PointF, b As PointF)
                           pair(0, "LINE") : pair(8, "0")
                           pair(10, a.X) : pair(20, -a.Y) : pair(11, b.X) : pair(21, -b.Y)
                       End Sub
            pair(0, "SECTION") : pair(2, "ENTITIES")
            For Each p In RecordingGraphics.Record(diagram).Items
                Select Case p.Kind
                    Case "line"
                        line(p.Points(0), p.Points(1))
                    Case "polygon", "fill"
                        For i As Integer = 0 To p.Points.Length - 1
                            line(p.Points(i), p.Points((i + 1) Mod p.Points.Length))
                        Next
                    Case "image"
                        Dim c = {p.Rect.Location, New PointF(p.Rect.Right, p.Rect.Top), New PointF(p.Rect.Right, p.Rect.Bottom), New PointF(p.Rect.Left, p.Rect.Bottom)}
                        For i As Integer = 0 To 3
                            line(c(i), c((i + 1) Mod 4))
                        Next
                    Case "text"
                        Dim size As Single = p.Font.SizeInPoints * 25.4F / 72
                        Dim lines As String() = p.Text.Replace(vbCr, "").Split(CChar(vbLf))
                        For i As Integer = 0 To lines.Length - 1
                            pair(0, "TEXT") : pair(8, "0")
                            pair(10, p.Rect.X) : pair(20, -(p.Rect.Y + size * (i + 1))) : pair(40, size) : pair(1, lines(i))
                        Next
                End Select
            Next
            pair(0, "ENDSEC") : pair(0, "EOF")
            File.WriteAllText(fileName, sb.ToString())
        End Sub
    End Class

    ''' <summary>The diagram as a Visio XML drawing (.vdx): one shape per outline, line and text, in inches.</summary>
    Public Class VisioExporter
        Public Property ExportImagesAsGroups As Boolean

        Public Sub Export(diagram As Diagram, fileName As String)
            Dim ns As XNamespace = "http://schemas.microsoft.com/visio/2003/core"
            Dim r As RectangleF = diagram.GetContentBounds()
            r.Inflate(5, 5)
            Dim inch = Function(mm As Single) (mm / 25.4F).ToString(Globalization.CultureInfo.InvariantCulture)
            ' Visio's y axis points up from the bottom of the page.
            Dim shapes As New XElement(ns + "Shapes")
            Dim id As Integer = 0
            Dim addShape = Sub(bounds As RectangleF, text As String, geometry As XElement)
                               id += 1
                               Dim s As New XElement(ns + "Shape", New XAttribute("ID", id), New XAttribute("Type", "Shape"),
                                   New XElement(ns + "XForm",
                                       New XElement(ns + "PinX", inch(bounds.X + bounds.Width / 2 - r.X)),
                                       New XElement(ns + "PinY", inch(r.Bottom - bounds.Y - bounds.Height / 2)),
                                       New XElement(ns + "Width", inch(Math.Max(bounds.Width, 0.1F))),
                                       New XElement(ns + "Height", inch(Math.Max(bounds.Height, 0.1F)))))
                               If geometry IsNot Nothing Then s.Add(geometry)
                               If text IsNot Nothing Then s.Add(New XElement(ns + "Text", text))
                               shapes.Add(s)
                           End Sub
            For Each p In RecordingGraphics.Record(diagram).Items
                Select Case p.Kind
                    Case "text"
                        addShape(p.Rect, p.Text, Nothing)
                    Case "image"
                        If ExportImagesAsGroups Then addShape(p.Rect, Nothing, Nothing)
                    Case Else
                        Dim b As RectangleF = RectangleF.FromLTRB(p.Points.Min(Function(q) q.X), p.Points.Min(Function(q) q.Y), p.Points.Max(Function(q) q.X), p.Points.Max(Function(q) q.Y))
                        Dim geom As New XElement(ns + "Geom", New XElement(ns + "NoFill", If(p.Kind = "fill", 0, 1)))
                        For i As Integer = 0 To p.Points.Length - 1 + If(p.Kind = "line", 0, 1)
                            Dim q As PointF = p.Points(i Mod p.Points.Length)
                            geom.Add(New XElement(ns + If(i = 0, "MoveTo", "LineTo"), New XAttribute("IX", i + 1),
                                New XElement(ns + "X", inch(q.X - b.X)), New XElement(ns + "Y", inch(b.Bottom - q.Y))))
                        Next
                        addShape(b, Nothing, geom)
                End Select
            Next
            Dim doc As New XDocument(New XElement(ns + "VisioDocument",
                New XElement(ns + "Pages", New XElement(ns + "Page", New XAttribute("ID", 0),
                    New XElement(ns + "PageSheet", New XElement(ns + "PageProps",
                        New XElement(ns + "PageWidth", inch(r.Width)), New XElement(ns + "PageHeight", inch(r.Height)))),
                    shapes))))
            doc.Save(fileName)
        End Sub
    End Class

End Namespace
