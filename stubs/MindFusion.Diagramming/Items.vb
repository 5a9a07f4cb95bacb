' Stand-in for the MindFusion diagram library's items: nodes, shape nodes, links, shapes and arrow heads (drawn with System.Drawing through IGraphics).
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.IO
Imports MindFusion.Drawing

Namespace MindFusion.Diagramming

    ''' <summary>What a view is drawing for: the screen, a print or an export.</summary>
    Public Class RenderOptions
        Public Property EnableShadows As Boolean = True
        Public Property EnableImages As Boolean = True
    End Class

    Public Enum HandlesStyle
        SquareHandles = 0
        DashFrame = 1
        HatchHandles = 2
        InvisibleMove = 3
        HatchHandles2 = 4
        Custom = 6
        MoveOnly = 7
    End Enum

    ''' <summary>Anything placed on a diagram.</summary>
    <Serializable>
    Public MustInherit Class DiagramItem
        <NonSerialized> Private _parent As Diagram
        Private _selected As Boolean

        Public Property Tag As Object
        Public Property ToolTip As String = ""
        Public Property HyperLink As String = ""
        Public Property Id As Object
        Public Property Locked As Boolean
        Public Property Visible As Boolean = True
        Public Property Pen As MindFusion.Drawing.Pen = New MindFusion.Drawing.Pen(Color.Black)
        Public Property Brush As MindFusion.Drawing.Brush
        Public Property Font As Font

        Public Property Parent As Diagram
            Get
                Return _parent
            End Get
            Friend Set(value As Diagram)
                _parent = value
            End Set
        End Property

        Public Property Selected As Boolean
            Get
                Return _selected
            End Get
            Set(value As Boolean)
                If _selected = value Then Return
                _selected = value
                If _parent IsNot Nothing Then _parent.Selection.SetSelected(Me, value)
            End Set
        End Property

        Friend Sub SetSelectedFlag(value As Boolean)
            _selected = value
        End Sub

        Public MustOverride Sub Draw(graphics As IGraphics, options As RenderOptions)

        Public Overridable Sub DrawShadow(graphics As IGraphics, options As RenderOptions)
        End Sub

        Public MustOverride Function GetBounds() As RectangleF

        Public MustOverride Function ContainsPoint(p As PointF) As Boolean

        ''' <summary>Sends the item to the back of the z-order (drawn first).</summary>
        Public Sub ZBottom(changeGroup As Boolean)
            If _parent IsNot Nothing Then _parent.MoveToBottom(Me)
        End Sub

        Public Sub ZTop(changeGroup As Boolean)
            If _parent IsNot Nothing Then _parent.MoveToTop(Me)
        End Sub

        Protected Overridable Sub SaveTo(writer As BinaryWriter, ctx As PersistContext)
            writer.Write(If(ToolTip, ""))
            writer.Write(HyperLink)
            writer.Write(If(Tag Is Nothing, "", Tag.ToString))
        End Sub

        Protected Overridable Sub LoadFrom(reader As BinaryReader, ctx As PersistContext)
            ToolTip = reader.ReadString()
            HyperLink = reader.ReadString()
            Dim t As String = reader.ReadString()
            If t <> "" Then Tag = t
        End Sub

        Friend Sub Save(writer As BinaryWriter, ctx As PersistContext)
            SaveTo(writer, ctx)
        End Sub

        Friend Sub Load(reader As BinaryReader, ctx As PersistContext)
            LoadFrom(reader, ctx)
        End Sub

        Protected Sub Invalidate()
            If _parent IsNot Nothing Then _parent.Invalidate()
        End Sub
    End Class

    ''' <summary>A node: a box with links going in and out.</summary>
    <Serializable>
    Public MustInherit Class DiagramNode
        Inherits DiagramItem

        Private _bounds As New RectangleF(0, 0, 20, 20)

        Public ReadOnly Property IncomingLinks As New DiagramLinkCollection
        Public ReadOnly Property OutgoingLinks As New DiagramLinkCollection
        Public Property AllowIncomingLinks As Boolean = True
        Public Property AllowOutgoingLinks As Boolean = True
        Public Property HandlesStyle As HandlesStyle = HandlesStyle.SquareHandles
        Public Property ShadowOffsetX As Single
        Public Property ShadowOffsetY As Single

        Protected Sub New()
            Font = New Font("Microsoft Sans Serif", 8.25F)
        End Sub

        Protected Sub New(parent As Diagram)
            Me.New()
            Me.Parent = parent
            If parent IsNot Nothing Then
                Font = parent.Font
                If parent.ShapeBrush IsNot Nothing Then Brush = parent.ShapeBrush
            End If
        End Sub

        Protected Sub New(prototype As DiagramNode)
            Me.New(prototype.Parent)
            _bounds = prototype._bounds
            Font = prototype.Font
            Brush = prototype.Brush
            Pen = prototype.Pen
            ToolTip = prototype.ToolTip
            HyperLink = prototype.HyperLink
            Tag = prototype.Tag
            AllowIncomingLinks = prototype.AllowIncomingLinks
            AllowOutgoingLinks = prototype.AllowOutgoingLinks
            HandlesStyle = prototype.HandlesStyle
        End Sub

        Public Property Bounds As RectangleF
            Get
                Return _bounds
            End Get
            Set(value As RectangleF)
                _bounds = value
                Invalidate()
            End Set
        End Property

        Public Sub Move(x As Single, y As Single)
            Bounds = New RectangleF(x, y, _bounds.Width, _bounds.Height)
        End Sub

        Public Overrides Function GetBounds() As RectangleF
            Return _bounds
        End Function

        Public Overrides Function ContainsPoint(p As PointF) As Boolean
            Return _bounds.Contains(p)
        End Function

        Public ReadOnly Property Center As PointF
            Get
                Return New PointF(_bounds.X + _bounds.Width / 2, _bounds.Y + _bounds.Height / 2)
            End Get
        End Property

        ''' <summary>Called while the node is drawn out with the mouse; current is the pointer.</summary>
        Protected Overridable Sub UpdateCreate(current As PointF)
            _bounds = RectangleF.FromLTRB(Math.Min(_bounds.X, current.X), Math.Min(_bounds.Y, current.Y), Math.Max(_bounds.X, current.X), Math.Max(_bounds.Y, current.Y))
        End Sub

        Friend Sub CreateAt(p As PointF)
            UpdateCreate(p)
        End Sub

        Protected Overrides Sub SaveTo(writer As BinaryWriter, ctx As PersistContext)
            MyBase.SaveTo(writer, ctx)
            writer.Write(_bounds.X) : writer.Write(_bounds.Y) : writer.Write(_bounds.Width) : writer.Write(_bounds.Height)
            writer.Write(AllowIncomingLinks)
            writer.Write(AllowOutgoingLinks)
            writer.Write(CInt(HandlesStyle))
            ctx.SaveFont(Font)
        End Sub

        Protected Overrides Sub LoadFrom(reader As BinaryReader, ctx As PersistContext)
            MyBase.LoadFrom(reader, ctx)
            _bounds = New RectangleF(reader.ReadSingle(), reader.ReadSingle(), reader.ReadSingle(), reader.ReadSingle())
            AllowIncomingLinks = reader.ReadBoolean()
            AllowOutgoingLinks = reader.ReadBoolean()
            HandlesStyle = CType(reader.ReadInt32(), HandlesStyle)
            Font = ctx.LoadFont()
        End Sub
    End Class

    ''' <summary>A node drawn as a shape outline filled with its brush, with text inside.</summary>
    <Serializable>
    Public Class ShapeNode
        Inherits DiagramNode

        Public Property Shape As Shape = Shape.Rectangle
        Public Property Text As String = ""
        Public Property TextBrush As MindFusion.Drawing.Brush = New MindFusion.Drawing.SolidBrush(Color.Black)
        Public Property TextFormat As New StringFormat

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(parent As Diagram)
            MyBase.New(parent)
            If parent IsNot Nothing AndAlso parent.DefaultShape IsNot Nothing Then Shape = parent.DefaultShape
        End Sub

        Public Sub New(prototype As ShapeNode)
            MyBase.New(prototype)
            Shape = prototype.Shape
            Text = prototype.Text
            TextBrush = prototype.TextBrush
            TextFormat = CType(prototype.TextFormat.Clone(), StringFormat)
        End Sub

        Public Overrides Sub Draw(graphics As IGraphics, options As RenderOptions)
            Dim pts As PointF() = Shape.Outline(Bounds)
            If Brush IsNot Nothing Then
                Using b = Brush.CreateGdiBrush(Bounds)
                    graphics.FillPolygon(b, pts)
                End Using
            End If
            If Pen IsNot Nothing Then
                Using p = Pen.CreateGdiPen()
                    graphics.DrawPolygon(p, pts)
                End Using
            End If
            If Text <> "" Then
                Using b = TextBrush.CreateGdiBrush(Bounds)
                    graphics.DrawString(Text, Font, b, Bounds, TextFormat)
                End Using
            End If
        End Sub

        Protected Overrides Sub SaveTo(writer As BinaryWriter, ctx As PersistContext)
            MyBase.SaveTo(writer, ctx)
            writer.Write(If(Shape.Id, ""))
            writer.Write(Text)
            writer.Write(CInt(TextFormat.Alignment))
            writer.Write(CInt(TextFormat.LineAlignment))
            ctx.SaveBrush(Brush)
            ctx.SaveBrush(TextBrush)
        End Sub

        Protected Overrides Sub LoadFrom(reader As BinaryReader, ctx As PersistContext)
            MyBase.LoadFrom(reader, ctx)
            Shape = If(Shape.FromId(reader.ReadString()), Shape.Rectangle)
            Text = reader.ReadString()
            TextFormat.Alignment = CType(reader.ReadInt32(), StringAlignment)
            TextFormat.LineAlignment = CType(reader.ReadInt32(), StringAlignment)
            Brush = ctx.LoadBrush()
            TextBrush = ctx.LoadBrush()
        End Sub
    End Class

    ''' <summary>A straight connection from one node to another, with an arrow head.</summary>
    <Serializable>
    Public Class DiagramLink
        Inherits DiagramItem

        Private _origin As DiagramNode
        Private _destination As DiagramNode

        Public Property HeadPen As MindFusion.Drawing.Pen
        Public Property HeadShape As Shape
        Public Property HeadShapeSize As Single = 4

        Public Sub New(parent As Diagram, origin As DiagramNode, destination As DiagramNode)
            Me.Parent = parent
            _origin = origin
            _destination = destination
            If parent IsNot Nothing Then
                HeadShape = parent.LinkHeadShape
                HeadShapeSize = parent.LinkHeadShapeSize
            End If
        End Sub

        Public Property Origin As DiagramNode
            Get
                Return _origin
            End Get
            Set(value As DiagramNode)
                If _origin IsNot Nothing Then _origin.OutgoingLinks.Remove(Me)
                _origin = value
                If _origin IsNot Nothing AndAlso Parent IsNot Nothing AndAlso Parent.Links.Contains(Me) Then _origin.OutgoingLinks.Add(Me)
            End Set
        End Property

        Public Property Destination As DiagramNode
            Get
                Return _destination
            End Get
            Set(value As DiagramNode)
                If _destination IsNot Nothing Then _destination.IncomingLinks.Remove(Me)
                _destination = value
                If _destination IsNot Nothing AndAlso Parent IsNot Nothing AndAlso Parent.Links.Contains(Me) Then _destination.IncomingLinks.Add(Me)
            End Set
        End Property

        ''' <summary>The two end points: where the line from centre to centre leaves each node.</summary>
        Public Function GetEndPoints() As PointF()
            Dim a As PointF = _origin.Center, b As PointF = _destination.Center
            Return {Clip(_origin.Bounds, b, a), Clip(_destination.Bounds, a, b)}
        End Function

        Private Shared Function Clip(r As RectangleF, outside As PointF, center As PointF) As PointF
            Dim dx As Single = outside.X - center.X, dy As Single = outside.Y - center.Y
            If dx = 0 AndAlso dy = 0 Then Return center
            Dim tx As Single = If(dx = 0, Single.MaxValue, (r.Width / 2) / Math.Abs(dx))
            Dim ty As Single = If(dy = 0, Single.MaxValue, (r.Height / 2) / Math.Abs(dy))
            Dim t As Single = Math.Min(Math.Min(tx, ty), 1)
            Return New PointF(center.X + dx * t, center.Y + dy * t)
        End Function

        Public Sub UpdateIntersections()
            Invalidate()
        End Sub

        Public Overrides Sub Draw(graphics As IGraphics, options As RenderOptions)
            If _origin Is Nothing OrElse _destination Is Nothing Then Return
            Dim ends As PointF() = GetEndPoints()
            Using p = If(Pen, New MindFusion.Drawing.Pen(Color.Black)).CreateGdiPen()
                graphics.DrawLine(p, ends(0), ends(1))
            End Using
            If HeadShape IsNot Nothing AndAlso HeadShape IsNot ArrowHeads.None Then
                Dim head As PointF() = HeadShape.Head(ends(0), ends(1), HeadShapeSize)
                If head.Length > 0 Then
                    Using b = If(Brush, New MindFusion.Drawing.SolidBrush(Color.Black)).CreateGdiBrush(GetBounds())
                        graphics.FillPolygon(b, head)
                    End Using
                    Using p = If(HeadPen, If(Pen, New MindFusion.Drawing.Pen(Color.Black))).CreateGdiPen()
                        p.DashStyle = DashStyle.Solid
                        graphics.DrawPolygon(p, head)
                    End Using
                End If
            End If
        End Sub

        Public Overrides Function GetBounds() As RectangleF
            If _origin Is Nothing OrElse _destination Is Nothing Then Return RectangleF.Empty
            Dim e As PointF() = GetEndPoints()
            Return RectangleF.FromLTRB(Math.Min(e(0).X, e(1).X), Math.Min(e(0).Y, e(1).Y), Math.Max(e(0).X, e(1).X), Math.Max(e(0).Y, e(1).Y))
        End Function

        ''' <summary>True near the line (within 2 document units).</summary>
        Public Overrides Function ContainsPoint(p As PointF) As Boolean
            If _origin Is Nothing OrElse _destination Is Nothing Then Return False
            Dim e As PointF() = GetEndPoints()
            Dim dx As Double = e(1).X - e(0).X, dy As Double = e(1).Y - e(0).Y
            Dim len2 As Double = dx * dx + dy * dy
            Dim t As Double = If(len2 = 0, 0, Math.Max(0, Math.Min(1, ((p.X - e(0).X) * dx + (p.Y - e(0).Y) * dy) / len2)))
            Dim cx As Double = e(0).X + t * dx - p.X, cy As Double = e(0).Y + t * dy - p.Y
            Return Math.Sqrt(cx * cx + cy * cy) <= 2
        End Function
    End Class

    ''' <summary>A shape: the outline lines of a node in a 0-100 square, or an arrow head.</summary>
    Public Class Shape
        Private Shared ReadOnly registry As New Dictionary(Of String, Shape)(StringComparer.OrdinalIgnoreCase)

        Public ReadOnly Property Id As String
        Private ReadOnly outlineTemplate As ElementTemplate()
        Private ReadOnly headPoints As PointF()

        Public Shared ReadOnly Rectangle As New Shape(New ElementTemplate() {New LineTemplate(0, 0, 100, 0), New LineTemplate(100, 0, 100, 100), New LineTemplate(100, 100, 0, 100), New LineTemplate(0, 100, 0, 0)}, Nothing, Nothing, FillMode.Winding, "Rectangle")

        Public Sub New(outline As ElementTemplate(), decorations As ElementTemplate(), textArea As ElementTemplate(), fillMode As FillMode, id As String)
            outlineTemplate = outline
            Me.Id = id
            If id IsNot Nothing Then registry(id) = Me
        End Sub

        ''' <summary>An arrow head: its points relative to the tip (tip at 0,0, pointing up), in head-size units.</summary>
        Friend Sub New(head As PointF(), id As String)
            headPoints = head
            Me.Id = id
        End Sub

        Public Shared Function FromId(id As String) As Shape
            Dim s As Shape = Nothing
            If id IsNot Nothing AndAlso registry.TryGetValue(id, s) Then Return s
            Return Nothing
        End Function

        ''' <summary>The outline in document coordinates inside bounds.</summary>
        Friend Function Outline(bounds As RectangleF) As PointF()
            Dim pts As New List(Of PointF)
            For Each t As ElementTemplate In outlineTemplate
                Dim l = TryCast(t, LineTemplate)
                If l IsNot Nothing Then pts.Add(New PointF(bounds.X + l.X1 * bounds.Width / 100, bounds.Y + l.Y1 * bounds.Height / 100))
            Next
            Return pts.ToArray()
        End Function

        ''' <summary>The head polygon for a line from a to b, tip at b.</summary>
        Friend Function Head(a As PointF, b As PointF, size As Single) As PointF()
            If headPoints Is Nothing Then Return New PointF() {}
            Dim ang As Double = Math.Atan2(b.Y - a.Y, b.X - a.X) + Math.PI / 2
            Dim c As Double = Math.Cos(ang), s As Double = Math.Sin(ang)
            Dim res As New List(Of PointF)
            For Each p As PointF In headPoints
                Dim x As Double = p.X * size, y As Double = p.Y * size
                res.Add(New PointF(CSng(b.X + x * c - y * s), CSng(b.Y + x * s + y * c)))
            Next
            Return res.ToArray()
        End Function
    End Class

    Public Class ArrowHeads
        Public Shared ReadOnly None As New Shape(New PointF() {}, "None")
        Public Shared ReadOnly Triangle As New Shape(New PointF() {New PointF(0, 0), New PointF(-0.5F, 1), New PointF(0.5F, 1)}, "Triangle")
        Public Shared ReadOnly Arrow As New Shape(New PointF() {New PointF(0, 0), New PointF(-0.5F, 1), New PointF(0, 0.7F), New PointF(0.5F, 1)}, "Arrow")
    End Class

    Public MustInherit Class ElementTemplate
    End Class

    Public Class LineTemplate
        Inherits ElementTemplate
        Public ReadOnly X1, Y1, X2, Y2 As Single

        Public Sub New(x1 As Single, y1 As Single, x2 As Single, y2 As Single)
            Me.X1 = x1 : Me.Y1 = y1 : Me.X2 = x2 : Me.Y2 = y2
        End Sub
    End Class

    ''' <summary>Writes and reads images, fonts and brushes of items saved with SaveTo/LoadFrom.</summary>
    Public Class PersistContext
        Private ReadOnly writer As BinaryWriter
        Private ReadOnly reader As BinaryReader

        Friend Sub New(w As BinaryWriter, r As BinaryReader)
            writer = w
            reader = r
        End Sub

        Public Sub SaveImage(img As Image)
            If img Is Nothing Then
                writer.Write(0)
                Return
            End If
            Using ms As New MemoryStream
                img.Save(ms, System.Drawing.Imaging.ImageFormat.Png)
                writer.Write(CInt(ms.Length))
                writer.Write(ms.ToArray())
            End Using
        End Sub

        Public Function LoadImage() As Image
            Dim n As Integer = reader.ReadInt32()
            If n = 0 Then Return Nothing
            Return Image.FromStream(New MemoryStream(reader.ReadBytes(n)))
        End Function

        Friend Sub SaveFont(f As Font)
            writer.Write(f.Name) : writer.Write(f.Size) : writer.Write(CInt(f.Style)) : writer.Write(CInt(f.Unit))
        End Sub

        Friend Function LoadFont() As Font
            Return New Font(reader.ReadString(), reader.ReadSingle(), CType(reader.ReadInt32(), FontStyle), CType(reader.ReadInt32(), GraphicsUnit))
        End Function

        Friend Sub SaveBrush(b As MindFusion.Drawing.Brush)
            writer.Write(If(b Is Nothing, -1, b.MainColor.ToArgb()))
            writer.Write(b IsNot Nothing)
        End Sub

        Friend Function LoadBrush() As MindFusion.Drawing.Brush
            Dim argb As Integer = reader.ReadInt32()
            If Not reader.ReadBoolean() Then Return Nothing
            Return New MindFusion.Drawing.SolidBrush(Color.FromArgb(argb))
        End Function
    End Class

End Namespace
