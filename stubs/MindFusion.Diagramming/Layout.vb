' Stand-in for the MindFusion diagram library's tree layout: places the nodes reached from a root by outgoing links, level by level.
Imports System.Drawing

Namespace MindFusion.Diagramming.Layout

    Public Enum TreeLayoutType
        Centered = 0
        Cascading = 1
        Layered = 2
        Radial = 3
    End Enum

    Public Enum TreeLayoutDirections
        TopToBottom = 0
        BottomToTop = 1
        LeftToRight = 2
        RightToLeft = 3
    End Enum

    Public Enum TreeLayoutLinkType
        Straight = 0
        Cascading = 1
    End Enum

    Public Class TreeLayout
        Implements IDisposable

        Public Property Root As DiagramNode
        Public Property KeepRootPosition As Boolean
        Public Property Type As TreeLayoutType = TreeLayoutType.Centered
        Public Property Direction As TreeLayoutDirections = TreeLayoutDirections.TopToBottom
        Public Property LinkStyle As TreeLayoutLinkType
        Public Property LevelDistance As Single = 10
        Public Property NodeDistance As Single = 10

        ''' <summary>
        ''' Lays the tree out along the levels (LevelDistance apart) and across them (NodeDistance apart):
        ''' Cascading puts each child's subtree after the previous one, starting level with its parent;
        ''' the other types centre a parent over its children. Nodes not reached stay where they are.
        ''' </summary>
        Public Function Arrange(diagram As Diagram) As Boolean
            If Root Is Nothing Then Return False
            Dim children As New Dictionary(Of DiagramNode, List(Of DiagramNode))
            Dim seen As New HashSet(Of DiagramNode) From {Root}
            Dim queue As New Queue(Of DiagramNode)
            queue.Enqueue(Root)
            While queue.Count > 0
                Dim n As DiagramNode = queue.Dequeue()
                children(n) = New List(Of DiagramNode)
                For Each l As DiagramLink In n.OutgoingLinks
                    If l.Destination IsNot Nothing AndAlso seen.Add(l.Destination) Then
                        children(n).Add(l.Destination)
                        queue.Enqueue(l.Destination)
                    End If
                Next
            End While

            If Type = TreeLayoutType.Radial Then
                ' Each level on a circle around the root, LevelDistance further out than the last.
                Dim c As PointF = Root.Center
                Dim level As New List(Of DiagramNode) From {Root}
                Dim radius As Single = 0
                While True
                    Dim nextLevel = level.SelectMany(Function(n) children(n)).ToList()
                    If nextLevel.Count = 0 Then Exit While
                    radius += LevelDistance + nextLevel.Max(Function(n) Math.Max(n.Bounds.Width, n.Bounds.Height))
                    For i As Integer = 0 To nextLevel.Count - 1
                        Dim a As Double = 2 * Math.PI * i / nextLevel.Count
                        Dim n As DiagramNode = nextLevel(i)
                        n.Move(CSng(c.X + radius * Math.Cos(a) - n.Bounds.Width / 2), CSng(c.Y + radius * Math.Sin(a) - n.Bounds.Height / 2))
                    Next
                    level = nextLevel
                End While
                diagram.Invalidate()
                Return True
            End If

            Dim vertical As Boolean = Direction = TreeLayoutDirections.TopToBottom OrElse Direction = TreeLayoutDirections.BottomToTop
            Dim sign As Single = If(Direction = TreeLayoutDirections.BottomToTop OrElse Direction = TreeLayoutDirections.RightToLeft, -1, 1)
            Dim across As Func(Of DiagramNode, Single) = Function(n) If(vertical, n.Bounds.Width, n.Bounds.Height)
            Dim along As Func(Of DiagramNode, Single) = Function(n) If(vertical, n.Bounds.Height, n.Bounds.Width)

            ' Width of each subtree across the levels.
            Dim extent As New Dictionary(Of DiagramNode, Single)
            Dim measure As Func(Of DiagramNode, Single) = Nothing
            measure = Function(n)
                          Dim sum As Single = 0
                          For Each c In children(n)
                              sum += measure(c) + NodeDistance
                          Next
                          If children(n).Count > 0 Then sum -= NodeDistance
                          If Type = TreeLayoutType.Cascading Then sum = Math.Max(sum, 0)
                          extent(n) = Math.Max(across(n), sum)
                          Return extent(n)
                      End Function
            measure(Root)

            Dim origin As PointF = Root.Bounds.Location
            Dim place As Action(Of DiagramNode, Single, Single) = Nothing
            place = Sub(n, a, b)
                        ' a: position along the levels, b: start of the subtree across them.
                        Dim cross As Single = If(Type = TreeLayoutType.Cascading, b, b + (extent(n) - across(n)) / 2)
                        If vertical Then
                            n.Move(origin.X + cross, origin.Y + sign * a)
                        Else
                            n.Move(origin.X + sign * a, origin.Y + cross)
                        End If
                        Dim nextA As Single = a + along(n) + LevelDistance
                        Dim nextB As Single = b
                        For Each c In children(n)
                            place(c, nextA, nextB)
                            nextB += extent(c) + NodeDistance
                        Next
                    End Sub
            place(Root, 0, 0)
            ' The root keeps its place (callers ask KeepRootPosition): the whole tree shifts back under it.
            Dim dx As Single = origin.X - Root.Bounds.X, dy As Single = origin.Y - Root.Bounds.Y
            For Each n In children.Keys
                n.Move(n.Bounds.X + dx, n.Bounds.Y + dy)
            Next
            diagram.Invalidate()
            Return True
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
