' Stand-in for the MindFusion diagram library's document: the Diagram with its node and link collections, selection, events and clipboard format.
Imports System.ComponentModel
Imports System.Drawing
Imports System.IO
Imports MindFusion.Drawing

Namespace MindFusion.Diagramming

    Public Enum Behavior
        Modify = 0
        [ReadOnly] = 1
        LinkShapes = 2
        DrawShapes = 3
        DrawLinks = 4
    End Enum
    Public Enum ControlMouseAction
        SelectNode = 0
        ForwardEvents = 1
    End Enum
    Public Enum DelKeyAction
        None = 0
        DeleteSelectedItems = 1
    End Enum
    Public Enum MouseButtonActions
        None = 0
        Pan = 1
        Cancel = 2
        [Select] = 3
    End Enum
    Public Enum ModificationStart
        SelectedOnly = 0
        AutoHandles = 1
    End Enum
    Public Enum HitTestPriority
        NodesBeforeLinks = 0
        Nodes = 1
        ZOrder = 2
    End Enum
    Public Enum ShadowsStyle
        None = 0
        OneLevel = 1
        ZOrder = 2
    End Enum
    Public Enum LinkCrossings
        Straight = 0
        Arcs = 1
        Cut = 2
    End Enum

    Public Class DiagramEventArgs
        Inherits EventArgs
        Public ReadOnly Property MousePosition As PointF
        Public ReadOnly Property MouseButton As System.Windows.Forms.MouseButtons
        Public Sub New(p As PointF, b As System.Windows.Forms.MouseButtons)
            MousePosition = p
            MouseButton = b
        End Sub
    End Class

    Public Class NodeEventArgs
        Inherits EventArgs
        Public ReadOnly Property Node As DiagramNode
        Public ReadOnly Property MousePosition As PointF
        Public ReadOnly Property MouseButton As System.Windows.Forms.MouseButtons
        Public Sub New(n As DiagramNode)
            Node = n
        End Sub
        Public Sub New(n As DiagramNode, p As PointF, b As System.Windows.Forms.MouseButtons)
            Node = n
            MousePosition = p
            MouseButton = b
        End Sub
    End Class

    Public Class NodeValidationEventArgs
        Inherits NodeEventArgs
        Public Property Cancel As Boolean
        Public Sub New(n As DiagramNode)
            MyBase.New(n)
        End Sub
    End Class

    Public Class LinkEventArgs
        Inherits EventArgs
        Public ReadOnly Property Link As DiagramLink
        Public ReadOnly Property MousePosition As PointF
        Public ReadOnly Property MouseButton As System.Windows.Forms.MouseButtons
        Public Sub New(l As DiagramLink)
            Link = l
        End Sub
        Public Sub New(l As DiagramLink, p As PointF, b As System.Windows.Forms.MouseButtons)
            Link = l
            MousePosition = p
            MouseButton = b
        End Sub
    End Class

    ''' <summary>Asked before a link is made, changed or removed; Origin/Destination are the nodes it would join.</summary>
    Public Class LinkValidationEventArgs
        Inherits LinkEventArgs
        Public Property Cancel As Boolean
        Public ReadOnly Property Origin As DiagramNode
        Public ReadOnly Property Destination As DiagramNode
        ''' <summary>True when an existing link's origin end is being moved.</summary>
        Public ReadOnly Property ChangingOrigin As Boolean
        Public Sub New(l As DiagramLink, origin As DiagramNode, destination As DiagramNode)
            MyBase.New(l)
            Me.Origin = origin
            Me.Destination = destination
            ChangingOrigin = l IsNot Nothing AndAlso l.Origin IsNot origin
        End Sub
    End Class

    Public Class DiagramItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of DiagramItem)
    End Class

    Public Class DiagramLinkCollection
        Inherits System.Collections.ObjectModel.Collection(Of DiagramLink)
    End Class

    ''' <summary>The nodes of a diagram; adding one places it on the diagram.</summary>
    Public Class DiagramNodeCollection
        Inherits System.Collections.ObjectModel.Collection(Of DiagramNode)

        Private ReadOnly owner As Diagram

        Friend Sub New(owner As Diagram)
            Me.owner = owner
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As DiagramNode)
            MyBase.InsertItem(index, item)
            owner.ItemAdded(item)
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Dim n As DiagramNode = Me(index)
            MyBase.RemoveItem(index)
            owner.NodeRemoved(n)
        End Sub

        Protected Overrides Sub ClearItems()
            While Count > 0
                RemoveItem(Count - 1)
            End While
        End Sub
    End Class

    Public Class DiagramLinkList
        Inherits System.Collections.ObjectModel.Collection(Of DiagramLink)

        Private ReadOnly owner As Diagram

        Friend Sub New(owner As Diagram)
            Me.owner = owner
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As DiagramLink)
            MyBase.InsertItem(index, item)
            owner.ItemAdded(item)
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Dim l As DiagramLink = Me(index)
            MyBase.RemoveItem(index)
            owner.LinkRemoved(l)
        End Sub

        Protected Overrides Sub ClearItems()
            While Count > 0
                RemoveItem(Count - 1)
            End While
        End Sub
    End Class

    Public Class Selection
        Public ReadOnly Property Items As New DiagramItemCollection
        Private ReadOnly owner As Diagram

        Friend Sub New(owner As Diagram)
            Me.owner = owner
        End Sub

        Public ReadOnly Property Nodes As List(Of DiagramNode)
            Get
                Return Items.OfType(Of DiagramNode).ToList()
            End Get
        End Property

        Public ReadOnly Property Links As List(Of DiagramLink)
            Get
                Return Items.OfType(Of DiagramLink).ToList()
            End Get
        End Property

        Public Sub Clear()
            For Each i As DiagramItem In Items.ToList()
                SetSelected(i, False)
            Next
        End Sub

        Public Sub AddItem(item As DiagramItem)
            SetSelected(item, True)
        End Sub

        Friend Sub SetSelected(item As DiagramItem, value As Boolean)
            item.SetSelectedFlag(value)
            If value AndAlso Not Items.Contains(item) Then
                Items.Add(item)
                owner.OnSelected(item)
            ElseIf Not value AndAlso Items.Contains(item) Then
                Items.Remove(item)
                owner.OnDeselected(item)
            End If
            owner.Invalidate()
        End Sub
    End Class

    Public Class Factory
        Private ReadOnly owner As Diagram

        Friend Sub New(owner As Diagram)
            Me.owner = owner
        End Sub

        Public Function CreateDiagramLink(origin As DiagramNode, destination As DiagramNode) As DiagramLink
            Dim l As New DiagramLink(owner, origin, destination)
            owner.Links.Add(l)
            Return l
        End Function

        Public Function CreateShapeNode(x As Single, y As Single, w As Single, h As Single) As ShapeNode
            Dim n As New ShapeNode(owner)
            n.Bounds = New RectangleF(x, y, w, h)
            owner.Nodes.Add(n)
            Return n
        End Function
    End Class

    Public Class ScriptHelper
        Public Function CreateSolidBrush(a As Integer, r As Integer, g As Integer, b As Integer) As MindFusion.Drawing.Brush
            Return New MindFusion.Drawing.SolidBrush(Color.FromArgb(a, r, g, b))
        End Function
    End Class

    ''' <summary>Undo history: the diagram's content saved before each change made in a view.</summary>
    Public Class UndoManager
        Public Property UndoEnabled As Boolean
        Private ReadOnly owner As Diagram
        Private ReadOnly undoStack As New Stack(Of Byte())
        Private ReadOnly redoStack As New Stack(Of Byte())

        Friend Sub New(owner As Diagram)
            Me.owner = owner
        End Sub

        Friend Sub Record()
            If Not UndoEnabled Then Return
            undoStack.Push(owner.SaveToBytes(owner.Items))
            redoStack.Clear()
        End Sub

        Public Function Undo() As Boolean
            If undoStack.Count = 0 Then Return False
            redoStack.Push(owner.SaveToBytes(owner.Items))
            owner.RestoreBytes(undoStack.Pop())
            Return True
        End Function

        Public Function Redo() As Boolean
            If redoStack.Count = 0 Then Return False
            undoStack.Push(owner.SaveToBytes(owner.Items))
            owner.RestoreBytes(redoStack.Pop())
            Return True
        End Function
    End Class

    ''' <summary>A diagram: nodes and links in document units (millimetres), with the events its views raise.</summary>
    <DesignerCategory("Code")>
    Public Class Diagram
        Inherits Component

        Private Shared ReadOnly itemClasses As New Dictionary(Of String, Type)
        Private ReadOnly _items As New DiagramItemCollection

        Public ReadOnly Property Nodes As DiagramNodeCollection
        Public ReadOnly Property Links As DiagramLinkList
        Public ReadOnly Property Selection As Selection
        Public ReadOnly Property Factory As Factory
        Public ReadOnly Property ScriptHelper As New ScriptHelper
        Public ReadOnly Property UndoManager As UndoManager

        Public Property MeasureUnit As GraphicsUnit = GraphicsUnit.Millimeter
        Public Property Font As Font = New Font("Microsoft Sans Serif", 8.25F)
        Public Property BackBrush As MindFusion.Drawing.Brush = New MindFusion.Drawing.SolidBrush(Color.White)
        Public Property ShapeBrush As MindFusion.Drawing.Brush
        Public Property DefaultShape As Shape
        Public Property AllowLinksRepeat As Boolean = True
        Public Property AllowSelfLoops As Boolean = True
        Public Property EnableEmbossEffects As Boolean
        Public Property GridSizeX As Single = 4
        Public Property GridSizeY As Single = 4
        Public Property HitTestPriority As HitTestPriority
        Public Property LinkBaseShapeSize As Single = 4
        Public Property LinkHeadShape As Shape = ArrowHeads.Triangle
        Public Property LinkHeadShapeSize As Single = 4
        Public Property LinkIntermediateShapeSize As Single = 4
        Public Property LinkCrossings As LinkCrossings
        Public Property ShadowOffsetX As Single
        Public Property ShadowOffsetY As Single
        Public Property ShadowsStyle As ShadowsStyle
        Public Property TouchThreshold As Single

        Public Event Clicked As EventHandler(Of DiagramEventArgs)
        Public Event DoubleClicked As EventHandler(Of DiagramEventArgs)
        Public Event NodeClicked As EventHandler(Of NodeEventArgs)
        Public Event NodeDoubleClicked As EventHandler(Of NodeEventArgs)
        Public Event NodeCreated As EventHandler(Of NodeEventArgs)
        Public Event NodeModified As EventHandler(Of NodeEventArgs)
        Public Event NodeDeleting As EventHandler(Of NodeValidationEventArgs)
        Public Event NodeDeleted As EventHandler(Of NodeEventArgs)
        Public Event NodePasted As EventHandler(Of NodeEventArgs)
        Public Event NodeSelected As EventHandler(Of NodeEventArgs)
        Public Event NodeDeselected As EventHandler(Of NodeEventArgs)
        Public Event LinkClicked As EventHandler(Of LinkEventArgs)
        Public Event LinkCreating As EventHandler(Of LinkValidationEventArgs)
        Public Event LinkCreated As EventHandler(Of LinkEventArgs)
        Public Event LinkModifying As EventHandler(Of LinkValidationEventArgs)
        Public Event LinkModified As EventHandler(Of LinkEventArgs)
        Public Event LinkDeleting As EventHandler(Of LinkValidationEventArgs)
        Public Event LinkDeleted As EventHandler(Of LinkEventArgs)
        ''' <summary>Raised when the picture changes; views repaint.</summary>
        Friend Event Repaint As EventHandler

        Public Sub New()
            Nodes = New DiagramNodeCollection(Me)
            Links = New DiagramLinkList(Me)
            Selection = New Selection(Me)
            Factory = New Factory(Me)
            UndoManager = New UndoManager(Me)
        End Sub

        ''' <summary>Every node and link, back to front.</summary>
        Public ReadOnly Property Items As DiagramItemCollection
            Get
                Return _items
            End Get
        End Property

        Public Shared Sub RegisterItemClass(itemClass As Type, classId As String, classVersion As Integer)
            itemClasses(classId) = itemClass
        End Sub

        Public Sub Invalidate()
            RaiseEvent Repaint(Me, EventArgs.Empty)
        End Sub

        Public Sub ClearAll()
            Selection.Clear()
            Links.Clear()
            Nodes.Clear()
            _items.Clear()
            Invalidate()
        End Sub

        ''' <summary>The extent of all items, in document units.</summary>
        Public Function GetContentBounds() As RectangleF
            Dim r As RectangleF = RectangleF.Empty
            For Each i As DiagramItem In _items
                r = If(r.IsEmpty, i.GetBounds(), RectangleF.Union(r, i.GetBounds()))
            Next
            Return r
        End Function

        ''' <summary>A graphics in document units for measuring.</summary>
        Public Function CreateMeasureGraphics() As GdiGraphics
            Dim g As Graphics = Graphics.FromImage(New Bitmap(1, 1))
            g.PageUnit = MeasureUnit
            Return New GdiGraphics(g)
        End Function

        Public Function MeasureString(text As String, font As Font, maxWidth As Integer, format As StringFormat) As SizeF
            ' Measured in pixels (libgdiplus measures in pixels whatever the page unit), given in document units.
            Using g As Graphics = Graphics.FromImage(New Bitmap(1, 1))
                Dim k As Single = Utilities.PixelsPerUnit(MeasureUnit, g.DpiX)
                Dim s As SizeF = g.MeasureString(text, font, CInt(Math.Min(Integer.MaxValue, maxWidth * CDbl(k))), format)
                Return New SizeF(s.Width / k, s.Height / k)
            End Using
        End Function

        ''' <summary>Draws every visible item: links under nodes, in z-order.</summary>
        Public Sub Draw(graphics As IGraphics, options As RenderOptions)
            For Each i As DiagramItem In _items.ToList()
                If i.Visible AndAlso TypeOf i Is DiagramLink Then i.Draw(graphics, options)
            Next
            For Each i As DiagramItem In _items.ToList()
                If i.Visible AndAlso TypeOf i Is DiagramNode Then
                    If ShadowsStyle <> ShadowsStyle.None AndAlso options.EnableShadows Then i.DrawShadow(graphics, options)
                    i.Draw(graphics, options)
                End If
            Next
        End Sub

        ''' <summary>The top item under p (nodes first when HitTestPriority asks for it).</summary>
        Public Function GetItemAt(p As PointF) As DiagramItem
            For Each i As DiagramItem In _items.Reverse()
                If TypeOf i Is DiagramNode AndAlso i.ContainsPoint(p) Then Return i
            Next
            If HitTestPriority = HitTestPriority.Nodes Then Return Nothing
            For Each i As DiagramItem In _items.Reverse()
                If TypeOf i Is DiagramLink AndAlso i.ContainsPoint(p) Then Return i
            Next
            Return Nothing
        End Function

        Public Function GetNodeAt(p As PointF) As DiagramNode
            For Each i As DiagramItem In _items.Reverse()
                If TypeOf i Is DiagramNode AndAlso i.ContainsPoint(p) Then Return CType(i, DiagramNode)
            Next
            Return Nothing
        End Function

        Friend Sub ItemAdded(item As DiagramItem)
            item.Parent = Me
            If Not _items.Contains(item) Then _items.Add(item)
            Dim l = TryCast(item, DiagramLink)
            If l IsNot Nothing Then
                If l.Origin IsNot Nothing Then l.Origin.OutgoingLinks.Add(l)
                If l.Destination IsNot Nothing Then l.Destination.IncomingLinks.Add(l)
            End If
            Invalidate()
        End Sub

        Friend Sub NodeRemoved(n As DiagramNode)
            For Each l As DiagramLink In n.IncomingLinks.Concat(n.OutgoingLinks).ToList()
                Links.Remove(l)
            Next
            If n.Selected Then Selection.SetSelected(n, False)
            _items.Remove(n)
            Invalidate()
        End Sub

        Friend Sub LinkRemoved(l As DiagramLink)
            If l.Origin IsNot Nothing Then l.Origin.OutgoingLinks.Remove(l)
            If l.Destination IsNot Nothing Then l.Destination.IncomingLinks.Remove(l)
            If l.Selected Then Selection.SetSelected(l, False)
            _items.Remove(l)
            Invalidate()
        End Sub

        Friend Sub MoveToBottom(item As DiagramItem)
            If _items.Remove(item) Then _items.Insert(0, item)
            Invalidate()
        End Sub

        Friend Sub MoveToTop(item As DiagramItem)
            If _items.Remove(item) Then _items.Add(item)
            Invalidate()
        End Sub

        Friend Sub OnSelected(item As DiagramItem)
            If TypeOf item Is DiagramNode Then RaiseEvent NodeSelected(Me, New NodeEventArgs(CType(item, DiagramNode)))
        End Sub

        Friend Sub OnDeselected(item As DiagramItem)
            If TypeOf item Is DiagramNode Then RaiseEvent NodeDeselected(Me, New NodeEventArgs(CType(item, DiagramNode)))
        End Sub

        ' Events raised by the views.
        Friend Sub RaiseClicked(e As DiagramEventArgs)
            RaiseEvent Clicked(Me, e)
        End Sub
        Friend Sub RaiseDoubleClicked(e As DiagramEventArgs)
            RaiseEvent DoubleClicked(Me, e)
        End Sub
        Friend Sub RaiseNodeClicked(e As NodeEventArgs)
            RaiseEvent NodeClicked(Me, e)
        End Sub
        Friend Sub RaiseNodeDoubleClicked(e As NodeEventArgs)
            RaiseEvent NodeDoubleClicked(Me, e)
        End Sub
        Friend Sub RaiseNodeModified(e As NodeEventArgs)
            RaiseEvent NodeModified(Me, e)
        End Sub
        Friend Sub RaiseNodeCreated(e As NodeEventArgs)
            RaiseEvent NodeCreated(Me, e)
        End Sub
        Friend Sub RaiseLinkClicked(e As LinkEventArgs)
            RaiseEvent LinkClicked(Me, e)
        End Sub

        ''' <summary>A link drawn by the user from origin to destination; Nothing when refused.</summary>
        Friend Function CreateLinkInteractive(origin As DiagramNode, destination As DiagramNode) As DiagramLink
            If Not origin.AllowOutgoingLinks OrElse Not destination.AllowIncomingLinks Then Return Nothing
            If origin Is destination AndAlso Not AllowSelfLoops Then Return Nothing
            If Not AllowLinksRepeat AndAlso origin.OutgoingLinks.Any(Function(x) x.Destination Is destination) Then Return Nothing
            Dim l As New DiagramLink(Me, origin, destination)
            Dim v As New LinkValidationEventArgs(l, origin, destination)
            RaiseEvent LinkCreating(Me, v)
            If v.Cancel Then Return Nothing
            UndoManager.Record()
            Links.Add(l)
            RaiseEvent LinkCreated(Me, New LinkEventArgs(l))
            Return l
        End Function

        ''' <summary>Deletes the selected items as a view's Delete key does, asking first.</summary>
        Friend Sub DeleteSelection()
            UndoManager.Record()
            For Each item As DiagramItem In Selection.Items.ToList()
                Dim n = TryCast(item, DiagramNode)
                If n IsNot Nothing Then
                    Dim v As New NodeValidationEventArgs(n)
                    RaiseEvent NodeDeleting(Me, v)
                    If Not v.Cancel Then
                        Nodes.Remove(n)
                        RaiseEvent NodeDeleted(Me, New NodeEventArgs(n))
                    End If
                Else
                    Dim l = CType(item, DiagramLink)
                    If Not Links.Contains(l) Then Continue For
                    Dim v As New LinkValidationEventArgs(l, l.Origin, l.Destination)
                    RaiseEvent LinkDeleting(Me, v)
                    If Not v.Cancel Then
                        Links.Remove(l)
                        RaiseEvent LinkDeleted(Me, New LinkEventArgs(l))
                    End If
                End If
            Next
        End Sub

        ''' <summary>Asks to move a link's end to another node.</summary>
        Friend Function ModifyLink(l As DiagramLink, origin As DiagramNode, destination As DiagramNode) As Boolean
            Dim v As New LinkValidationEventArgs(l, origin, destination)
            RaiseEvent LinkModifying(Me, v)
            If v.Cancel Then Return False
            UndoManager.Record()
            l.Origin = origin
            l.Destination = destination
            RaiseEvent LinkModified(Me, New LinkEventArgs(l))
            Return True
        End Function

        ' Persistence of items (clipboard, undo): the class id registered with RegisterItemClass,
        ' then the item's own SaveTo.
        Friend Function SaveToBytes(items As IEnumerable(Of DiagramItem)) As Byte()
            Using ms As New MemoryStream, w As New BinaryWriter(ms)
                Dim ctx As New PersistContext(w, Nothing)
                Dim nodes = items.OfType(Of DiagramNode).ToList()
                w.Write(nodes.Count)
                For Each n As DiagramNode In nodes
                    w.Write(ClassId(n.GetType()))
                    n.Save(w, ctx)
                Next
                Dim links = items.OfType(Of DiagramLink).Where(Function(l) nodes.Contains(l.Origin) AndAlso nodes.Contains(l.Destination)).ToList()
                w.Write(links.Count)
                For Each l As DiagramLink In links
                    w.Write(nodes.IndexOf(l.Origin)) : w.Write(nodes.IndexOf(l.Destination))
                    l.Save(w, ctx)
                    w.Write(If(l.Pen Is Nothing, Color.Black, l.Pen.Color).ToArgb())
                    w.Write(CInt(If(l.Pen Is Nothing, Drawing2D.DashStyle.Solid, l.Pen.DashStyle)))
                    w.Write(If(l.HeadShape Is Nothing, "", l.HeadShape.Id))
                Next
                w.Flush()
                Return ms.ToArray()
            End Using
        End Function

        ''' <summary>Adds the items saved in data, moved by dx/dy; returns them.</summary>
        Friend Function LoadFromBytes(data As Byte(), dx As Single, dy As Single) As List(Of DiagramItem)
            Dim result As New List(Of DiagramItem)
            Using r As New BinaryReader(New MemoryStream(data))
                Dim ctx As New PersistContext(Nothing, r)
                Dim loaded As New List(Of DiagramNode)
                For i As Integer = 1 To r.ReadInt32()
                    Dim id As String = r.ReadString()
                    Dim t As Type = If(itemClasses.ContainsKey(id), itemClasses(id), Type.GetType("MindFusion.Diagramming." & id))
                    Dim n As DiagramNode = CreateNode(t)
                    n.Load(r, ctx)
                    n.Move(n.Bounds.X + dx, n.Bounds.Y + dy)
                    Nodes.Add(n)
                    loaded.Add(n)
                    result.Add(n)
                Next
                For i As Integer = 1 To r.ReadInt32()
                    Dim o As DiagramNode = loaded(r.ReadInt32()), d As DiagramNode = loaded(r.ReadInt32())
                    Dim l As New DiagramLink(Me, o, d)
                    l.Load(r, ctx)
                    l.Pen = New MindFusion.Drawing.Pen(Color.FromArgb(r.ReadInt32()))
                    l.Pen.DashStyle = CType(r.ReadInt32(), Drawing2D.DashStyle)
                    Dim head As String = r.ReadString()
                    l.HeadShape = If(head = "None", ArrowHeads.None, If(head = "Triangle", ArrowHeads.Triangle, If(head = "Arrow", ArrowHeads.Arrow, Nothing)))
                    l.HeadPen = New MindFusion.Drawing.Pen(l.Pen.Color)
                    l.Brush = New MindFusion.Drawing.SolidBrush(l.Pen.Color)
                    Links.Add(l)
                    result.Add(l)
                Next
            End Using
            Return result
        End Function

        Friend Sub RestoreBytes(data As Byte())
            ClearAll()
            LoadFromBytes(data, 0, 0)
        End Sub

        Private Function CreateNode(t As Type) As DiagramNode
            Dim ctor = t.GetConstructor(New Type() {GetType(Diagram)})
            If ctor IsNot Nothing Then Return CType(ctor.Invoke(New Object() {Me}), DiagramNode)
            Return CType(Activator.CreateInstance(t), DiagramNode)
        End Function

        Private Shared Function ClassId(t As Type) As String
            For Each kv In itemClasses
                If kv.Value Is t Then Return kv.Key
            Next
            Return t.Name
        End Function

        Friend Sub RaiseNodePasted(n As DiagramNode)
            RaiseEvent NodePasted(Me, New NodeEventArgs(n))
        End Sub
    End Class

    Public Module MeasureUnitExtensions
        ''' <summary>The System.Drawing unit of a diagram's measure unit.</summary>
        <System.Runtime.CompilerServices.Extension>
        Public Function ToGraphicsUnit(unit As GraphicsUnit) As GraphicsUnit
            Return unit
        End Function
    End Module

End Namespace
