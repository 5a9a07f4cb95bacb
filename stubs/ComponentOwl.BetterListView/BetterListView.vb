' Stand-in for ComponentOwl's Better ListView: items, sub-items, child items, collapsible groups and columns, shown as rows of a Windows Forms ListView (Details view).
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace ComponentOwl.BetterListView

    Public Enum BetterListViewTextWrapping
        None = 0
        NoWrap = 0
        Word = 1
        WordWrap = 1
        WrapWord = 1
        BreakWord = 2
    End Enum
    Public Enum BetterListViewScrollBarDisplayMode
        Auto = 0
        Automatic = 0
        ShowIfNeeded = 0
        AutoHideHScrollBar = 1
        Always = 2
        Never = 3
        Hide = 3
        Hidden = 3
    End Enum
    Public Enum BetterListViewGridLines
        None = 0
        Horizontal = 1
        Vertical = 2
        Both = 3
        Grid = 3
    End Enum
    Public Enum TextAlignmentHorizontal
        [Default] = 0
        Left = 1
        Near = 1
        Center = 2
        Right = 3
        Far = 3
    End Enum
    Public Enum TextAlignmentVertical
        [Default] = 0
        Top = 1
        Middle = 2
        Bottom = 3
    End Enum
    Public Enum BetterListViewHideSelectionMode
        Always = 0
        AlwaysHidden = 1
        BlurredOutOfFocus = 2
        HideAndRedraw = 3
        KeepSelection = 4
    End Enum
    Public Enum BetterListViewColumnHeaderStyle
        Button = 0
        Nonclickable = 1
        None = 2
    End Enum
    Public Enum BetterListViewHotTracking
        None = 0
        AutoColor = 1
    End Enum
    Public Enum BetterListViewItemReorderMode
        Disabled = 0
        ToNextGroup = 1
    End Enum
    <Flags>
    Public Enum BetterListViewItemReorderOptions
        None = 0
        CancelIfChanging = 1
    End Enum
    Public Enum BetterListViewDragDropDisplay
        None = 0
        HotTracking = 1
    End Enum
    <Flags>
    Public Enum BetterListViewHitTestLocations
        None = 0
        Item = 1
        Group = 2
        ColumnHeader = 4
    End Enum

    Public Class BetterListViewEmptyText
        Public Property Text As String
        Public Property Font As Font
        Public Property Color As Color
        Public Sub New(text As String)
            Me.Text = text
        End Sub
        Public Sub New(text As String, font As Font, color As Color)
            Me.Text = text
            Me.Font = font
            Me.Color = color
        End Sub
    End Class

    ''' <summary>A cell of an item (index 0 is the item's own text).</summary>
    Public Class BetterListViewSubItem
        Public Property Text As String = ""
        Public Property Tag As Object
        Public Property Image As Image
        Public Property BackColor As Color = Color.Empty
        Public Property ForeColor As Color = Color.Empty
        Public Property TextWrapping As BetterListViewTextWrapping
        Public Property AlignHorizontal As TextAlignmentHorizontal
        Public Property AlignVertical As TextAlignmentVertical
        Public Property IsBold As Boolean
        Public Property Name As String = ""

        Public Sub New()
        End Sub

        Public Sub New(text As String)
            Me.Text = text
        End Sub

        Friend Function Clone() As BetterListViewSubItem
            Return CType(MemberwiseClone(), BetterListViewSubItem)
        End Function

        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    Public Class BetterListViewSubItemCollection
        Inherits Collection(Of BetterListViewSubItem)

        Private ReadOnly owner As BetterListViewItem

        Friend Sub New(owner As BetterListViewItem)
            Me.owner = owner
        End Sub

        Public Overloads Function Add(text As String) As BetterListViewSubItem
            Dim s As New BetterListViewSubItem(text)
            Add(s)
            Return s
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As BetterListViewSubItem)
            MyBase.InsertItem(index, item)
            owner.Changed()
        End Sub
    End Class

    ''' <summary>A row: text and sub-items, in a group, possibly with child items under it.</summary>
    Public Class BetterListViewItem
        Private _group As BetterListViewGroup
        Private _expanded As Boolean = True
        Private _selected As Boolean
        Private _visible As Boolean = True

        Friend ListView As BetterListView
        Public ReadOnly Property SubItems As BetterListViewSubItemCollection
        Public ReadOnly Property ChildItems As BetterListViewItemCollection
        Public Property Tag As Object
        Public Property Key As Object
        Public Property Name As String = ""
        Public Property ImageKey As String = ""
        Public Property ImageIndex As Integer = -1
        Public Property UseItemStyleForSubItems As Boolean = True
        Public Property FormatText As Boolean
        Public Property CustomHeight As Integer
        Public Property Enabled As Boolean = True
        Public Property ToolTipText As String = ""
        Public Property Font As Font

        Public Sub New()
            SubItems = New BetterListViewSubItemCollection(Me)
            ChildItems = New BetterListViewItemCollection(Nothing, Me)
            SubItems.Add(New BetterListViewSubItem())
        End Sub

        Public Sub New(text As String)
            Me.New()
            Me.Text = text
        End Sub

        Public Sub New(texts As String())
            Me.New()
            Me.Text = texts(0)
            For i As Integer = 1 To texts.Length - 1
                SubItems.Add(texts(i))
            Next
        End Sub

        Public Property Text As String
            Get
                Return SubItems(0).Text
            End Get
            Set(value As String)
                SubItems(0).Text = value
                Changed()
            End Set
        End Property

        Public Property Image As Image
            Get
                Return SubItems(0).Image
            End Get
            Set(value As Image)
                SubItems(0).Image = value
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Return SubItems(0).BackColor
            End Get
            Set(value As Color)
                SubItems(0).BackColor = value
                Changed()
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return SubItems(0).ForeColor
            End Get
            Set(value As Color)
                SubItems(0).ForeColor = value
                Changed()
            End Set
        End Property

        Public Property TextWrapping As BetterListViewTextWrapping
            Get
                Return SubItems(0).TextWrapping
            End Get
            Set(value As BetterListViewTextWrapping)
                SubItems(0).TextWrapping = value
            End Set
        End Property

        Public Property AlignHorizontal As TextAlignmentHorizontal
            Get
                Return SubItems(0).AlignHorizontal
            End Get
            Set(value As TextAlignmentHorizontal)
                SubItems(0).AlignHorizontal = value
            End Set
        End Property

        Public Property Group As BetterListViewGroup
            Get
                Return If(ParentItem IsNot Nothing, ParentItem.Group, _group)
            End Get
            Set(value As BetterListViewGroup)
                If _group Is value Then Return
                If _group IsNot Nothing Then _group.Items.Remove(Me)
                If value IsNot Nothing Then value.Items.Add(Me) Else Changed()
            End Set
        End Property

        Friend Sub SetGroup(g As BetterListViewGroup)
            _group = g
        End Sub

        ''' <summary>A copy of the item with copies of its cells and child items (not in any list).</summary>
        Public Function Clone() As BetterListViewItem
            Dim c As New BetterListViewItem()
            c.SubItems.Clear()
            For Each s In SubItems
                c.SubItems.Add(s.Clone())
            Next
            For Each ch In ChildItems
                c.ChildItems.Add(ch.Clone())
            Next
            c.Tag = Tag : c.Key = Key : c.Name = Name : c.ImageKey = ImageKey : c.ImageIndex = ImageIndex
            c.UseItemStyleForSubItems = UseItemStyleForSubItems : c.FormatText = FormatText : c.CustomHeight = CustomHeight
            c.Enabled = Enabled : c.ToolTipText = ToolTipText : c.Font = Font : c._expanded = _expanded : c._visible = _visible
            Return c
        End Function

        Public Property ParentItem As BetterListViewItem

        Public Property IsExpanded As Boolean
            Get
                Return _expanded
            End Get
            Set(value As Boolean)
                _expanded = value
                Changed()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                Changed()
            End Set
        End Property

        Public Property Selected As Boolean
            Get
                Return _selected
            End Get
            Set(value As Boolean)
                If _selected = value Then Return
                _selected = value
                If ListView IsNot Nothing Then ListView.ItemSelectedChanged(Me)
            End Set
        End Property

        Friend Sub SetSelectedFlag(value As Boolean)
            _selected = value
        End Sub

        ''' <summary>Index in the collection that holds it.</summary>
        Public ReadOnly Property Index As Integer
            Get
                If ParentItem IsNot Nothing Then Return ParentItem.ChildItems.IndexOf(Me)
                If ListView IsNot Nothing Then Return ListView.Items.IndexOf(Me)
                Return -1
            End Get
        End Property

        Public Sub EnsureVisible()
            If ListView IsNot Nothing Then ListView.EnsureVisible(Me)
        End Sub

        Public Sub Remove()
            If ParentItem IsNot Nothing Then
                ParentItem.ChildItems.Remove(Me)
            ElseIf ListView IsNot Nothing Then
                ListView.Items.Remove(Me)
            End If
        End Sub

        Friend Sub Changed()
            If ListView IsNot Nothing Then ListView.ModelChanged()
        End Sub

        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    Public Class BetterListViewItemCollection
        Inherits Collection(Of BetterListViewItem)

        Private ReadOnly view As BetterListView
        Private ReadOnly parent As BetterListViewItem

        Friend Sub New(view As BetterListView, parent As BetterListViewItem)
            Me.view = view
            Me.parent = parent
        End Sub

        Private ReadOnly Property Owner As BetterListView
            Get
                Return If(view, If(parent Is Nothing, Nothing, parent.ListView))
            End Get
        End Property

        Public Overloads Function Add(text As String) As BetterListViewItem
            Dim i As New BetterListViewItem(text)
            Add(i)
            Return i
        End Function

        Public Sub AddRange(items As IEnumerable(Of BetterListViewItem))
            For Each i In items
                Add(i)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As BetterListViewItem)
            If Contains(item) Then Return
            MyBase.InsertItem(index, item)
            item.ParentItem = parent
            Attach(item, Owner)
            If Owner IsNot Nothing Then Owner.ModelChanged()
        End Sub

        Friend Shared Sub Attach(item As BetterListViewItem, lv As BetterListView)
            item.ListView = lv
            For Each c In item.ChildItems
                Attach(c, lv)
            Next
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Dim item As BetterListViewItem = Me(index)
            If item.Selected Then item.Selected = False
            MyBase.RemoveItem(index)
            If parent Is Nothing AndAlso item.Group IsNot Nothing Then item.Group = Nothing
            item.ParentItem = Nothing
            Attach(item, Nothing)
            If Owner IsNot Nothing Then Owner.ModelChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            For Each i In Me.ToList()
                If i.Selected Then i.Selected = False
                If parent Is Nothing AndAlso i.Group IsNot Nothing Then i.Group.Items.Remove(i)
                i.ParentItem = Nothing
                Attach(i, Nothing)
            Next
            MyBase.ClearItems()
            If Owner IsNot Nothing Then Owner.ModelChanged()
        End Sub

        ''' <summary>Reorders the items in place (groups and selection stay).</summary>
        Friend Sub SortBy(key As Func(Of BetterListViewItem, String))
            Dim sorted = Me.OrderBy(key, StringComparer.CurrentCultureIgnoreCase).ToList()
            Items.Clear()
            For Each i In sorted
                Items.Add(i)
            Next
            If Owner IsNot Nothing Then Owner.ModelChanged()
        End Sub

        Public Overloads Function Contains(name As String) As Boolean
            Return Me.Any(Function(i) i.Name = name)
        End Function
    End Class

    ''' <summary>A group of items under a header row that can be collapsed.</summary>
    Public Class BetterListViewGroup
        Private _header As String = ""
        Private _expanded As Boolean = True
        Friend ListView As BetterListView

        Public Property Tag As Object
        Public Property Name As String = ""
        Public Property BackColor As Color = Color.Empty
        Public Property ForeColor As Color = Color.Empty
        Public Property Font As Font

        Public Sub New()
        End Sub

        Public Sub New(header As String)
            _header = header
        End Sub

        Public Sub New(header As String, name As String)
            _header = header
            If name IsNot Nothing Then Me.Name = name
        End Sub

        Public Property Header As String
            Get
                Return _header
            End Get
            Set(value As String)
                _header = value
                If ListView IsNot Nothing Then ListView.ModelChanged()
            End Set
        End Property

        Public Property IsExpanded As Boolean
            Get
                Return _expanded
            End Get
            Set(value As Boolean)
                _expanded = value
                If ListView IsNot Nothing Then ListView.ModelChanged()
            End Set
        End Property

        Public ReadOnly Property Index As Integer
            Get
                Return If(ListView Is Nothing, -1, ListView.Groups.IndexOf(Me))
            End Get
        End Property

        ''' <summary>The items in this group; adding one to a group that is in a view adds it to the view.</summary>
        Public ReadOnly Property Items As New BetterListViewGroupItemCollection(Me)

        Public ReadOnly Property PreviousGroup As BetterListViewGroup
            Get
                Dim i As Integer = Index
                Return If(i > 0, ListView.Groups(i - 1), Nothing)
            End Get
        End Property

        Public ReadOnly Property NextGroup As BetterListViewGroup
            Get
                Dim i As Integer = Index
                Return If(i >= 0 AndAlso i < ListView.Groups.Count - 1, ListView.Groups(i + 1), Nothing)
            End Get
        End Property

        ''' <summary>Takes the group out of its view (its items stay in the view, without a group).</summary>
        Public Sub Remove()
            If ListView IsNot Nothing Then ListView.Groups.Remove(Me)
        End Sub
    End Class

    Public Class BetterListViewGroupItemCollection
        Inherits Collection(Of BetterListViewItem)

        Private ReadOnly owner As BetterListViewGroup

        Friend Sub New(owner As BetterListViewGroup)
            Me.owner = owner
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As BetterListViewItem)
            If item.Group IsNot Nothing AndAlso item.Group IsNot owner Then item.Group.Items.Remove(item)
            MyBase.InsertItem(index, item)
            item.SetGroup(owner)
            If owner.ListView IsNot Nothing Then
                If Not owner.ListView.Items.Contains(item) Then owner.ListView.Items.Add(item) Else owner.ListView.ModelChanged()
            End If
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Dim item As BetterListViewItem = Me(index)
            MyBase.RemoveItem(index)
            item.SetGroup(Nothing)
            If owner.ListView IsNot Nothing Then owner.ListView.ModelChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            For Each i In Me
                i.SetGroup(Nothing)
            Next
            MyBase.ClearItems()
            If owner.ListView IsNot Nothing Then owner.ListView.ModelChanged()
        End Sub
    End Class

    Public Class BetterListViewGroupCollection
        Inherits Collection(Of BetterListViewGroup)

        Private ReadOnly view As BetterListView

        Friend Sub New(view As BetterListView)
            Me.view = view
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As BetterListViewGroup)
            MyBase.InsertItem(index, item)
            item.ListView = view
            For Each i In item.Items
                If Not view.Items.Contains(i) Then view.Items.Add(i)
            Next
            view.ModelChanged()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Dim g As BetterListViewGroup = Me(index)
            g.ListView = Nothing
            MyBase.RemoveItem(index)
            g.Items.Clear()
            view.ModelChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            For Each g In Me
                g.ListView = Nothing
                g.Items.Clear()
            Next
            MyBase.ClearItems()
            view.ModelChanged()
        End Sub
    End Class

    Public Class BetterListViewColumnHeader
        Inherits ColumnHeader

        Private _visible As Boolean = True
        Private _width As Integer = 60

        Public Property Style As BetterListViewColumnHeaderStyle
        Public Property AllowResize As Boolean = True
        Public Property AlignHorizontal As TextAlignmentHorizontal

        Public Sub New()
        End Sub

        Public Sub New(text As String, width As Integer)
            Me.Text = text
            Me.Width = width
        End Sub

        ''' <summary>The column's width (a hidden column keeps it and shows none).</summary>
        Public Shadows Property Width As Integer
            Get
                Return _width
            End Get
            Set(value As Integer)
                _width = value
                If _visible Then MyBase.Width = value
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                MyBase.Width = If(value, _width, 0)
            End Set
        End Property
    End Class

    Public Class BetterListViewColumnHeaderCollection
        Private ReadOnly view As BetterListView

        Friend Sub New(view As BetterListView)
            Me.view = view
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As BetterListViewColumnHeader
            Get
                Return CType(CType(view, ListView).Columns(index), BetterListViewColumnHeader)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return CType(view, ListView).Columns.Count
            End Get
        End Property

        Public Sub Add(column As BetterListViewColumnHeader)
            CType(view, ListView).Columns.Add(column)
        End Sub

        Public Sub AddRange(columns As BetterListViewColumnHeader())
            For Each c In columns
                Add(c)
            Next
        End Sub

        Public Sub Clear()
            CType(view, ListView).Columns.Clear()
        End Sub
    End Class

    ''' <summary>The selected items, in selection order; adding or removing one selects or deselects it.</summary>
    Public Class BetterListViewSelectedItemCollection
        Inherits Collection(Of BetterListViewItem)

        Private ReadOnly view As BetterListView
        Friend Syncing As Boolean

        Friend Sub New(view As BetterListView)
            Me.view = view
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As BetterListViewItem)
            If Contains(item) Then Return
            MyBase.InsertItem(index, item)
            If Not Syncing Then item.Selected = True
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Dim item As BetterListViewItem = Me(index)
            MyBase.RemoveItem(index)
            If Not Syncing Then item.Selected = False
        End Sub

        Protected Overrides Sub ClearItems()
            Dim items = Me.ToList()
            MyBase.ClearItems()
            If Not Syncing Then
                For Each i In items
                    i.Selected = False
                Next
            End If
        End Sub
    End Class

    Public Class BetterListViewAddress
        Public Property Index As Integer = -1
        Public Property IndexGroup As Integer = -1
    End Class

    Public Class BetterListViewDropInfo
        Public Property Address As New BetterListViewAddress
        Public Property IsEmpty As Boolean = True
        ''' <summary>Depth of the item under the point: 0 top level, 1 a child item; -1 none.</summary>
        Public Property Level As Integer = -1
    End Class

    Public Class BetterListViewHitTestInfo
        Public Property Locations As BetterListViewHitTestLocations
        Public Property Group As BetterListViewGroup
        Public Property ItemDisplay As BetterListViewItem
        Public Property ItemSelection As BetterListViewItem
        Public Property SubItem As BetterListViewSubItem
        Public Property ColumnHeader As BetterListViewColumnHeader
    End Class

    Public Class BetterListViewColumnWidthChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property ColumnIndex As Integer
        Public Sub New(columnIndex As Integer)
            Me.ColumnIndex = columnIndex
        End Sub
    End Class

    Public Class BetterListViewColumnWidthChangingEventArgs
        Inherits CancelEventArgs
        Public ReadOnly Property ColumnIndex As Integer
        Public Property NewWidth As Integer
        Public Sub New(columnIndex As Integer, newWidth As Integer)
            Me.ColumnIndex = columnIndex
            Me.NewWidth = newWidth
        End Sub
    End Class

    Public Class BetterListViewSelectedItemsChangedEventArgs
        Inherits EventArgs
    End Class

    Public Class BetterListViewItemSelectionChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Item As BetterListViewItem
        Public ReadOnly Property IsSelected As Boolean
        Public Sub New(item As BetterListViewItem)
            Me.Item = item
            IsSelected = item.Selected
        End Sub
    End Class

End Namespace
