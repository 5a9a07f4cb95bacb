' Stand-in for the Krypton Docking manager and dockable workspace: each dockspace is a navigator docked at one edge
' of a managed control, with a splitter to resize it; the layout file keeps the dockspace sizes.

Public Enum DockingEdge
    Top
    Bottom
    Left
    Right
End Enum

Public Class KryptonDockableWorkspace
    Inherits KryptonPanel

    Public ReadOnly Property Root As New WorkspaceRoot()
    Public Property AutoHiddenHost As Boolean
    Public Property CompactFlags As CompactFlags
    Public Property ShowMaximizeButton As Boolean
    Public Property SeparatorStyle As SeparatorStyle
End Class

Public Class WorkspaceRoot
    Public Property UniqueName As String = ""
    Public Property WorkspaceControl As Control
End Class

' What ManageWorkspace/ManageControl/ManageFloating/AddDockspace hand back: the name and the control it stands for.
Public Class KryptonDockingElement
    Public Sub New(name As String, control As Control)
        Me.Name = name
        Me.Control = control
    End Sub

    Public ReadOnly Property Name As String
    Public ReadOnly Property Control As Control
End Class

Public Class KryptonDockingManager
    Inherits Component

    Private ReadOnly _controls As New Dictionary(Of String, Control)
    Private ReadOnly _spaces As New List(Of Tuple(Of String, DockingEdge, KryptonNavigator))

    Public Function ManageWorkspace(name As String, workspace As KryptonDockableWorkspace) As KryptonDockingElement
        Return New KryptonDockingElement(name, workspace)
    End Function

    Public Function ManageControl(name As String, control As Control, workspace As KryptonDockingElement) As KryptonDockingElement
        _controls(name) = control
        Return New KryptonDockingElement(name, control)
    End Function

    Public Function ManageFloating(name As String, owner As Form) As KryptonDockingElement
        Return New KryptonDockingElement(name, owner)
    End Function

    Public Function AddDockspace(controlName As String, edge As DockingEdge, pages As KryptonPage()) As KryptonDockingElement
        Dim host = _controls(controlName)
        Dim nav As New KryptonNavigator()
        For Each p In pages
            If TypeOf p.Parent Is KryptonNavigator Then DirectCast(p.Parent, KryptonNavigator).Pages.Remove(p)
            nav.Pages.Add(p)
        Next
        Dim size = If(pages.Length > 0 AndAlso Not pages(0).AutoHiddenSlideSize.IsEmpty, pages(0).AutoHiddenSlideSize, New Size(200, 200))
        nav.Dock = CType([Enum].Parse(GetType(DockStyle), edge.ToString()), DockStyle)
        If IsHorizontal(nav) Then nav.Height = size.Height Else nav.Width = size.Width
        ' Docking runs from the last child to the first: the navigator outside, its splitter inside it.
        host.Controls.Add(New Splitter() With {.Dock = nav.Dock})
        host.Controls.Add(nav)
        _spaces.Add(Tuple.Create(controlName, edge, nav))
        Return New KryptonDockingElement(controlName & "." & edge.ToString(), nav)
    End Function

    Public Sub SaveConfigToFile(filename As String)
        Dim doc As New XElement("Docking")
        For Each s In _spaces
            doc.Add(New XElement("Dockspace", New XAttribute("control", s.Item1), New XAttribute("edge", s.Item2.ToString()),
                                  New XAttribute("size", If(IsHorizontal(s.Item3), s.Item3.Height, s.Item3.Width))))
        Next
        doc.Save(filename)
    End Sub

    Public Sub LoadConfigFromFile(filename As String)
        For Each e In XElement.Load(filename).Elements("Dockspace")
            For Each s In _spaces
                If s.Item1 = e.@control AndAlso s.Item2.ToString() = e.@edge Then
                    If IsHorizontal(s.Item3) Then s.Item3.Height = CInt(e.@size) Else s.Item3.Width = CInt(e.@size)
                End If
            Next
        Next
    End Sub

    Private Shared Function IsHorizontal(nav As Control) As Boolean
        Return nav.Dock = DockStyle.Top OrElse nav.Dock = DockStyle.Bottom
    End Function
End Class
