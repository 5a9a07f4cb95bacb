' Stand-in for the MindFusion diagram library's Windows Forms views: DiagramView (draws a Diagram, selects, moves, links, draws shapes, deletes, edits text, clipboard) and Overview.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Windows.Forms
Imports MindFusion.Diagramming

Namespace MindFusion.Diagramming.WinForms

    Public Class PreviewOptions
        Public Property DisplayPrintDialog As Boolean
    End Class

    Public Class PrintOptions
        Public Property DocumentName As String = ""
    End Class

    ''' <summary>Shows a diagram at 100%, scrollable; the mouse selects, moves and links nodes.</summary>
    Public Class DiagramView
        Inherits ScrollableControl

        Private Shared clipboardData As Byte()

        Private _diagram As Diagram
        Private dragStart As PointF
        Private dragNode As DiagramNode
        Private dragOffsets As Dictionary(Of DiagramNode, PointF)
        Private linkTo As PointF?
        Private drawTo As PointF?
        Private panFrom As Point?
        Private editBox As TextBox
        Private editItem As ShapeNode
        Private hoverItem As DiagramItem

        Public Property Behavior As Behavior = Behavior.LinkShapes
        Public Property ControlHandlesStyle As HandlesStyle
        Public Property ControlMouseAction As ControlMouseAction
        Public Property DelKeyAction As DelKeyAction = DelKeyAction.DeleteSelectedItems
        Public Property MiddleButtonActions As MouseButtonActions
        Public Property ModificationStart As ModificationStart
        Public Property RightButtonActions As MouseButtonActions
        Public Property InplaceEditAcceptOnEnter As Boolean
        Public Property LicenseKey As String
        Public ReadOnly Property PreviewOptions As New PreviewOptions
        Public ReadOnly Property PrintOptions As New PrintOptions
        Public Property SmoothingMode As SmoothingMode = SmoothingMode.AntiAlias
        Public Property TextRenderingHint As TextRenderingHint = TextRenderingHint.SystemDefault
        Public ReadOnly Property ToolTipControl As New ToolTip
        Public Property ZoomFactor As Single = 100

        Public Sub New()
            DoubleBuffered = True
            AutoScroll = True
            SetStyle(ControlStyles.Selectable Or ControlStyles.ResizeRedraw Or ControlStyles.AllPaintingInWmPaint, True)
        End Sub

        Public Property Diagram As Diagram
            Get
                Return _diagram
            End Get
            Set(value As Diagram)
                If _diagram IsNot Nothing Then RemoveHandler _diagram.Repaint, AddressOf DiagramRepaint
                _diagram = value
                If _diagram IsNot Nothing Then AddHandler _diagram.Repaint, AddressOf DiagramRepaint
                Invalidate()
            End Set
        End Property

        Private Sub DiagramRepaint(sender As Object, e As EventArgs)
            If _diagram Is Nothing Then Return
            Dim r As RectangleF = _diagram.GetContentBounds()
            Dim size As Point = DocToClientUnscrolled(New PointF(r.Right + 20, r.Bottom + 20))
            If AutoScrollMinSize.Width <> size.X OrElse AutoScrollMinSize.Height <> size.Y Then AutoScrollMinSize = New Size(size.X, size.Y)
            Invalidate()
        End Sub

        ''' <summary>Pixels per document unit.</summary>
        Private Function Scale() As Single
            Using g As Graphics = CreateGraphics()
                Return Utilities.PixelsPerUnit(If(_diagram Is Nothing, GraphicsUnit.Millimeter, _diagram.MeasureUnit), g.DpiX) * ZoomFactor / 100
            End Using
        End Function

        Private Function DocToClientUnscrolled(p As PointF) As Point
            Dim s As Single = Scale()
            Return New Point(CInt(p.X * s), CInt(p.Y * s))
        End Function

        Public Function ClientToDoc(p As Point) As PointF
            Dim s As Single = Scale()
            Return New PointF((p.X - AutoScrollPosition.X) / s, (p.Y - AutoScrollPosition.Y) / s)
        End Function

        Public Function DocToClient(p As PointF) As Point
            Dim s As Single = Scale()
            Return New Point(CInt(p.X * s) + AutoScrollPosition.X, CInt(p.Y * s) + AutoScrollPosition.Y)
        End Function

        Public Sub BringIntoView(item As DiagramItem)
            Dim p As Point = DocToClientUnscrolled(item.GetBounds().Location)
            AutoScrollPosition = New Point(Math.Max(0, p.X - 20), Math.Max(0, p.Y - 20))
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If _diagram Is Nothing Then Return
            Dim g As Graphics = e.Graphics
            Using b = _diagram.BackBrush.CreateGdiBrush(ClientRectangle)
                g.FillRectangle(b, ClientRectangle)
            End Using
            g.SmoothingMode = SmoothingMode
            g.TextRenderingHint = TextRenderingHint
            Dim state = g.Save()
            g.TranslateTransform(AutoScrollPosition.X, AutoScrollPosition.Y)
            g.PageUnit = _diagram.MeasureUnit
            g.PageScale = ZoomFactor / 100
            Dim gg As New Drawing.GdiGraphics(g)
            _diagram.Draw(gg, New RenderOptions())
            Using p As New System.Drawing.Pen(Color.RoyalBlue, 0) With {.DashStyle = DashStyle.Dash}
                For Each i As DiagramItem In _diagram.Selection.Items
                    Dim r As RectangleF = i.GetBounds()
                    r.Inflate(0.5F, 0.5F)
                    g.DrawRectangle(p, r.X, r.Y, r.Width, r.Height)
                Next
                If linkTo.HasValue AndAlso dragNode IsNot Nothing Then g.DrawLine(p, dragNode.Center, linkTo.Value)
                If drawTo.HasValue Then g.DrawRectangles(p, {Drawn()})
            End Using
            g.Restore(state)
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Focus()
            If _diagram Is Nothing Then Return
            EndEdit(True)
            Dim p As PointF = ClientToDoc(e.Location)
            If (e.Button = MouseButtons.Right AndAlso RightButtonActions = MouseButtonActions.Pan) OrElse
               (e.Button = MouseButtons.Middle AndAlso MiddleButtonActions = MouseButtonActions.Pan) Then
                panFrom = e.Location
                Return
            End If
            If e.Button <> MouseButtons.Left Then Return
            Dim item As DiagramItem = _diagram.GetItemAt(p)
            dragStart = p
            If item Is Nothing Then
                _diagram.Selection.Clear()
                _diagram.RaiseClicked(New DiagramEventArgs(p, e.Button))
                ' Drawing a shape: a rectangle follows the pointer from here.
                If Behavior = Behavior.DrawShapes Then drawTo = p
                Return
            End If
            If TypeOf item Is DiagramLink Then
                If (ModifierKeys And Keys.Control) = 0 Then _diagram.Selection.Clear()
                item.Selected = True
                _diagram.RaiseLinkClicked(New LinkEventArgs(CType(item, DiagramLink), p, e.Button))
                Return
            End If
            Dim node As DiagramNode = CType(item, DiagramNode)
            _diagram.RaiseNodeClicked(New NodeEventArgs(node, p, e.Button))
            If Behavior = Behavior.ReadOnly Then Return
            dragNode = node
            If node.Selected OrElse (Behavior <> Behavior.LinkShapes AndAlso Behavior <> Behavior.DrawLinks) OrElse Not node.AllowOutgoingLinks Then
                ' Moving: the selection (or this node) follows the pointer.
                If Not node.Selected Then
                    If (ModifierKeys And Keys.Control) = 0 Then _diagram.Selection.Clear()
                    node.Selected = True
                End If
                _diagram.UndoManager.Record()
                dragOffsets = New Dictionary(Of DiagramNode, PointF)
                For Each n As DiagramNode In _diagram.Selection.Nodes
                    dragOffsets(n) = New PointF(n.Bounds.X - p.X, n.Bounds.Y - p.Y)
                Next
            Else
                ' Linking: a line follows the pointer until it is let go over another node.
                linkTo = p
            End If
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If _diagram Is Nothing Then Return
            Dim p As PointF = ClientToDoc(e.Location)
            If panFrom.HasValue Then
                Dim d As Point = New Point(e.X - panFrom.Value.X, e.Y - panFrom.Value.Y)
                AutoScrollPosition = New Point(-AutoScrollPosition.X - d.X, -AutoScrollPosition.Y - d.Y)
                panFrom = e.Location
            ElseIf dragOffsets IsNot Nothing Then
                For Each kv In dragOffsets
                    kv.Key.Move(p.X + kv.Value.X, p.Y + kv.Value.Y)
                Next
            ElseIf linkTo.HasValue Then
                linkTo = p
                Invalidate()
            ElseIf drawTo.HasValue Then
                drawTo = p
                Invalidate()
            Else
                Dim item As DiagramItem = _diagram.GetItemAt(p)
                If item IsNot hoverItem Then
                    hoverItem = item
                    ToolTipControl.SetToolTip(Me, If(item Is Nothing, "", item.ToolTip))
                End If
            End If
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            If _diagram Is Nothing Then Return
            Dim p As PointF = ClientToDoc(e.Location)
            If dragOffsets IsNot Nothing Then
                If p <> dragStart Then
                    For Each n As DiagramNode In dragOffsets.Keys
                        _diagram.RaiseNodeModified(New NodeEventArgs(n, p, e.Button))
                    Next
                End If
            ElseIf linkTo.HasValue AndAlso dragNode IsNot Nothing Then
                Dim target As DiagramNode = _diagram.GetNodeAt(p)
                If target IsNot Nothing AndAlso target IsNot dragNode Then
                    _diagram.CreateLinkInteractive(dragNode, target)
                ElseIf target Is dragNode Then
                    _diagram.Selection.Clear()
                    dragNode.Selected = True
                End If
            ElseIf drawTo.HasValue AndAlso p <> dragStart Then
                drawTo = p
                _diagram.UndoManager.Record()
                Dim r As RectangleF = Drawn()
                _diagram.RaiseNodeCreated(New NodeEventArgs(_diagram.Factory.CreateShapeNode(r.X, r.Y, r.Width, r.Height), p, e.Button))
            End If
            dragOffsets = Nothing
            dragNode = Nothing
            linkTo = Nothing
            drawTo = Nothing
            panFrom = Nothing
            Invalidate()
        End Sub

        ''' <summary>The rectangle dragged from dragStart to drawTo.</summary>
        Private Function Drawn() As RectangleF
            Return RectangleF.FromLTRB(Math.Min(dragStart.X, drawTo.Value.X), Math.Min(dragStart.Y, drawTo.Value.Y), Math.Max(dragStart.X, drawTo.Value.X), Math.Max(dragStart.Y, drawTo.Value.Y))
        End Function

        Protected Overrides Sub OnMouseDoubleClick(e As MouseEventArgs)
            MyBase.OnMouseDoubleClick(e)
            If _diagram Is Nothing Then Return
            Dim p As PointF = ClientToDoc(e.Location)
            Dim node As DiagramNode = _diagram.GetNodeAt(p)
            If node IsNot Nothing Then
                _diagram.RaiseNodeDoubleClicked(New NodeEventArgs(node, p, e.Button))
            Else
                _diagram.RaiseDoubleClicked(New DiagramEventArgs(p, e.Button))
            End If
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.Handled OrElse _diagram Is Nothing Then Return
            If e.KeyCode = Keys.Delete AndAlso DelKeyAction = DelKeyAction.DeleteSelectedItems AndAlso Behavior <> Behavior.ReadOnly Then
                _diagram.DeleteSelection()
            End If
        End Sub

        Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
            Return True
        End Function

        ''' <summary>Copies the selected nodes (and the links among them) to the view's clipboard.</summary>
        Public Function CopyToClipboard(persistent As Boolean) As Boolean
            If _diagram Is Nothing OrElse _diagram.Selection.Items.Count = 0 Then Return False
            clipboardData = _diagram.SaveToBytes(_diagram.Selection.Items)
            Return True
        End Function

        Public Function CutToClipboard(persistent As Boolean) As Boolean
            If Not CopyToClipboard(persistent) Then Return False
            _diagram.DeleteSelection()
            Return True
        End Function

        ''' <summary>Adds the copied items moved by dx/dy, selects them and raises NodePasted for each node.</summary>
        Public Function PasteFromClipboard(dx As Single, dy As Single) As Boolean
            If _diagram Is Nothing OrElse clipboardData Is Nothing Then Return False
            _diagram.UndoManager.Record()
            Dim items = _diagram.LoadFromBytes(clipboardData, dx, dy)
            _diagram.Selection.Clear()
            For Each i As DiagramItem In items
                i.Selected = True
            Next
            For Each n As DiagramNode In items.OfType(Of DiagramNode)
                _diagram.RaiseNodePasted(n)
            Next
            Return True
        End Function

        ''' <summary>Prints the diagram on one page of the default printer, scaled to fit.</summary>
        Public Sub Print()
            Using doc As New Printing.PrintDocument With {.DocumentName = PrintOptions.DocumentName}
                AddHandler doc.PrintPage, Sub(s, e)
                                              Dim r As RectangleF = _diagram.GetContentBounds()
                                              e.Graphics.PageUnit = _diagram.MeasureUnit
                                              Dim page As RectangleF = e.MarginBounds
                                              ' Margin bounds are in 1/100 inch.
                                              Dim pageMm As New SizeF(page.Width * 0.254F, page.Height * 0.254F)
                                              Dim k As Single = Math.Min(1, Math.Min(pageMm.Width / Math.Max(1, r.Right), pageMm.Height / Math.Max(1, r.Bottom)))
                                              e.Graphics.TranslateTransform(page.X * 0.254F, page.Y * 0.254F)
                                              e.Graphics.ScaleTransform(k, k)
                                              _diagram.Draw(New Drawing.GdiGraphics(e.Graphics), New RenderOptions With {.EnableShadows = False})
                                          End Sub
                doc.Print()
            End Using
        End Sub

        ''' <summary>Edits a shape node's text in a box over the node.</summary>
        Public Sub BeginEdit(item As DiagramItem)
            EndEdit(True)
            editItem = TryCast(item, ShapeNode)
            If editItem Is Nothing Then Return
            Dim r As RectangleF = editItem.Bounds
            Dim a As Point = DocToClient(r.Location), b As Point = DocToClient(New PointF(r.Right, r.Bottom))
            editBox = New TextBox With {.Multiline = True, .Text = editItem.Text, .Bounds = Rectangle.FromLTRB(a.X, a.Y, Math.Max(b.X, a.X + 60), Math.Max(b.Y, a.Y + 30))}
            AddHandler editBox.KeyDown, Sub(s, ev)
                                            If ev.KeyCode = Keys.Escape Then EndEdit(False)
                                            If ev.KeyCode = Keys.Enter AndAlso InplaceEditAcceptOnEnter AndAlso Not ev.Shift Then EndEdit(True) : ev.SuppressKeyPress = True
                                        End Sub
            Controls.Add(editBox)
            editBox.Focus()
        End Sub

        Public Sub EndEdit(accept As Boolean)
            If editBox Is Nothing Then Return
            Dim box As TextBox = editBox
            editBox = Nothing
            If accept AndAlso editItem IsNot Nothing Then editItem.Text = box.Text
            editItem = Nothing
            Controls.Remove(box)
            box.Dispose()
            Invalidate()
        End Sub
    End Class

    ''' <summary>A small picture of a view's whole diagram.</summary>
    Public Class Overview
        Inherits Control

        Private _view As DiagramView

        Public Property DisplayShadows As Boolean
        Public Property FitAll As Boolean = True
        Public Property ScaleFactor As Single = 10

        Public Sub New()
            DoubleBuffered = True
            SetStyle(ControlStyles.ResizeRedraw, True)
        End Sub

        Public Property DiagramView As DiagramView
            Get
                Return _view
            End Get
            Set(value As DiagramView)
                If _view IsNot Nothing Then RemoveHandler _view.Paint, AddressOf ViewPainted
                _view = value
                If _view IsNot Nothing Then AddHandler _view.Paint, AddressOf ViewPainted
                Invalidate()
            End Set
        End Property

        Private Sub ViewPainted(sender As Object, e As PaintEventArgs)
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If _view Is Nothing OrElse _view.Diagram Is Nothing Then Return
            Dim d As Diagram = _view.Diagram
            Dim r As RectangleF = d.GetContentBounds()
            If r.Width <= 0 OrElse r.Height <= 0 Then Return
            Dim g As Graphics = e.Graphics
            g.PageUnit = d.MeasureUnit
            Dim k As Single = Utilities.PixelsPerUnit(d.MeasureUnit, g.DpiX)
            Dim s As Single = If(FitAll, Math.Min(Width / k / (r.Right + 5), Height / k / (r.Bottom + 5)), 1 / ScaleFactor)
            g.ScaleTransform(s, s)
            d.Draw(New Drawing.GdiGraphics(g), New RenderOptions With {.EnableShadows = DisplayShadows})
        End Sub
    End Class

End Namespace
