' Stand-in for the MindFusion.Drawing part of the MindFusion diagram library: pens, brushes and the graphics surface nodes draw on (System.Drawing does the drawing).
Imports System.Drawing
Imports System.Drawing.Drawing2D

Namespace MindFusion.Drawing

    ''' <summary>A fill that can make the System.Drawing brush for an area.</summary>
    <Serializable>
    Public MustInherit Class Brush
        Public MustOverride Function CreateGdiBrush(bounds As RectangleF) As System.Drawing.Brush
        ''' <summary>The colour exports use for this fill.</summary>
        Public MustOverride ReadOnly Property MainColor As Color
    End Class

    <Serializable>
    Public Class SolidBrush
        Inherits Brush

        Public Property Color As Color

        Public Sub New(c As Color)
            Color = c
        End Sub

        ''' <summary>Colour as "#AARRGGBB" or an HTML colour.</summary>
        Public Sub New(htmlColor As String)
            Dim s As String = htmlColor.TrimStart("#"c)
            If s.Length = 8 Then
                Color = Color.FromArgb(Convert.ToInt32(s, 16))
            Else
                Color = ColorTranslator.FromHtml(htmlColor)
            End If
        End Sub

        Public Overrides Function CreateGdiBrush(bounds As RectangleF) As System.Drawing.Brush
            Return New System.Drawing.SolidBrush(Color)
        End Function

        Public Overrides ReadOnly Property MainColor As Color
            Get
                Return Color
            End Get
        End Property
    End Class

    <Serializable>
    Public Class Pen
        Public Property Color As Color = Color.Black
        Public Property Width As Single
        Public Property DashStyle As DashStyle = DashStyle.Solid

        Public Sub New()
        End Sub

        Public Sub New(c As Color)
            Color = c
        End Sub

        Public Sub New(c As Color, w As Single)
            Color = c
            Width = w
        End Sub

        Public Function CreateGdiPen() As System.Drawing.Pen
            Dim p As New System.Drawing.Pen(Color, Width)
            p.DashStyle = DashStyle
            Return p
        End Function
    End Class

    ''' <summary>The surface a diagram item draws on, in document units.</summary>
    Public Interface IGraphics
        Inherits IDisposable
        Property PageUnit As GraphicsUnit
        Property Transform As Matrix
        Sub ResetTransform()
        Sub DrawImage(image As Image, rect As RectangleF)
        Sub DrawString(s As String, font As Font, brush As System.Drawing.Brush, layoutRectangle As RectangleF, format As StringFormat)
        Sub FillRectangle(brush As System.Drawing.Brush, rect As RectangleF)
        Sub DrawRectangle(pen As System.Drawing.Pen, rect As RectangleF)
        Sub DrawLine(pen As System.Drawing.Pen, p1 As PointF, p2 As PointF)
        Sub FillPolygon(brush As System.Drawing.Brush, points As PointF())
        Sub DrawPolygon(pen As System.Drawing.Pen, points As PointF())
        Sub FillEllipse(brush As System.Drawing.Brush, rect As RectangleF)
    End Interface

    ''' <summary>IGraphics over a System.Drawing.Graphics (screen, bitmaps, printing).</summary>
    Public Class GdiGraphics
        Implements IGraphics

        Public ReadOnly Property Graphics As System.Drawing.Graphics

        Public Sub New(g As System.Drawing.Graphics)
            Graphics = g
        End Sub

        Public Property PageUnit As GraphicsUnit Implements IGraphics.PageUnit
            Get
                Return Graphics.PageUnit
            End Get
            Set(value As GraphicsUnit)
                Graphics.PageUnit = value
            End Set
        End Property

        Public Property Transform As Matrix Implements IGraphics.Transform
            Get
                Return Graphics.Transform
            End Get
            Set(value As Matrix)
                Graphics.Transform = value
            End Set
        End Property

        Public Sub ResetTransform() Implements IGraphics.ResetTransform
            Graphics.ResetTransform()
        End Sub

        Public Sub DrawImage(image As Image, rect As RectangleF) Implements IGraphics.DrawImage
            If image IsNot Nothing Then Graphics.DrawImage(image, rect)
        End Sub

        Public Sub DrawString(s As String, font As Font, brush As System.Drawing.Brush, layoutRectangle As RectangleF, format As StringFormat) Implements IGraphics.DrawString
            ' libgdiplus lays text out in pixels whatever the page unit: the text is laid out in a bitmap of
            ' the rectangle's size in pixels, which is drawn in the rectangle (as images are).
            Dim k As Single = Utilities.PixelsPerUnit(Graphics.PageUnit, Graphics.DpiX)
            Using b As New Bitmap(Math.Max(1, CInt(Math.Ceiling(layoutRectangle.Width * k))), Math.Max(1, CInt(Math.Ceiling(layoutRectangle.Height * k))))
                Using g As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(b)
                    g.DrawString(s, font, brush, New RectangleF(0, 0, layoutRectangle.Width * k, layoutRectangle.Height * k), format)
                End Using
                Graphics.DrawImage(b, layoutRectangle)
            End Using
        End Sub

        Public Sub FillRectangle(brush As System.Drawing.Brush, rect As RectangleF) Implements IGraphics.FillRectangle
            Graphics.FillRectangle(brush, rect)
        End Sub

        Public Sub DrawRectangle(pen As System.Drawing.Pen, rect As RectangleF) Implements IGraphics.DrawRectangle
            Graphics.DrawRectangle(pen, rect.X, rect.Y, rect.Width, rect.Height)
        End Sub

        Public Sub DrawLine(pen As System.Drawing.Pen, p1 As PointF, p2 As PointF) Implements IGraphics.DrawLine
            Graphics.DrawLine(pen, p1, p2)
        End Sub

        Public Sub FillPolygon(brush As System.Drawing.Brush, points As PointF()) Implements IGraphics.FillPolygon
            Graphics.FillPolygon(brush, points)
        End Sub

        Public Sub DrawPolygon(pen As System.Drawing.Pen, points As PointF()) Implements IGraphics.DrawPolygon
            Graphics.DrawPolygon(pen, points)
        End Sub

        Public Sub FillEllipse(brush As System.Drawing.Brush, rect As RectangleF) Implements IGraphics.FillEllipse
            Graphics.FillEllipse(brush, rect)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Graphics.Dispose()
        End Sub
    End Class

End Namespace

Namespace MindFusion

    Public Module Utilities

        ''' <summary>Pixels per unit at the given resolution.</summary>
        Public Function PixelsPerUnit(unit As GraphicsUnit, dpi As Single) As Single
            Select Case unit
                Case GraphicsUnit.Inch : Return dpi
                Case GraphicsUnit.Millimeter : Return dpi / 25.4F
                Case GraphicsUnit.Point : Return dpi / 72
                Case GraphicsUnit.Document : Return dpi / 300
                Case GraphicsUnit.Display : Return dpi / 100
                Case Else : Return 1
            End Select
        End Function

        ''' <summary>A device (pixel) rectangle in the page units of the graphics.</summary>
        Public Function DeviceToDoc(g As Drawing.GdiGraphics, r As Rectangle) As RectangleF
            Dim k As Single = PixelsPerUnit(g.PageUnit, g.Graphics.DpiX) * g.Graphics.PageScale
            Return New RectangleF(r.X / k, r.Y / k, r.Width / k, r.Height / k)
        End Function

    End Module

End Namespace

Namespace MindFusion.Licensing

    ''' <summary>The library takes no licence here: keys are only kept.</summary>
    Public Class LicenseManager
        Private Shared ReadOnly keys As New List(Of String)

        Public Shared Sub AddLicense(key As String)
            keys.Add(key)
        End Sub
    End Class

End Namespace
