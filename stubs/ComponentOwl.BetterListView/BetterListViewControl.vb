' Stand-in for ComponentOwl's Better ListView control: a Windows Forms ListView whose rows are drawn from the item/group model (group header rows, indented child items).
Imports System.Drawing
Imports System.Windows.Forms

Namespace ComponentOwl.BetterListView

    Public Class BetterListView
        Inherits ListView
        Implements System.ComponentModel.ISupportInitialize

        Private updating As Integer
        Private dirty As Boolean
        Private rebuilding As Boolean
        ' What each displayed row shows: a BetterListViewGroup (header row) or a BetterListViewItem.
        Private ReadOnly rows As New List(Of Object)
        Private _gridLines As BetterListViewGridLines

        Public Shadows ReadOnly Property Items As BetterListViewItemCollection
        Public Shadows ReadOnly Property Groups As BetterListViewGroupCollection
        Public Shadows ReadOnly Property Columns As BetterListViewColumnHeaderCollection
        Public Shadows ReadOnly Property SelectedItems As BetterListViewSelectedItemCollection

        Public Property FontGroups As Font
        Public Property FontItems As Font
        Public Property HideSelectionMode As BetterListViewHideSelectionMode
        Public Property HScrollBarDisplayMode As BetterListViewScrollBarDisplayMode
        Public Property VScrollBarDisplayMode As BetterListViewScrollBarDisplayMode
        Public Property EmptyText As BetterListViewEmptyText
        Public Property ShowDefaultGroupHeader As Boolean = True
        Public Property ShowEmptyGroups As Boolean
        Public Property SortOnCollectionChange As Boolean = True
        Public Property AllowDrag As Boolean
        Public Property AllowedDragEffects As DragDropEffects
        Public Property AutoExpandDelay As Integer
        Public Property HotTracking As BetterListViewHotTracking
        Public Property ItemReorderMode As BetterListViewItemReorderMode
        Public Property ItemReorderOptions As BetterListViewItemReorderOptions
        Public Property ItemDropDisplayInternal As BetterListViewDragDropDisplay
        ''' <summary>The menu a right click on an item opens.</summary>
        Public Property ContextMenuStripItems As ContextMenuStrip

        Public Property ImageList As ImageList
            Get
                Return SmallImageList
            End Get
            Set(value As ImageList)
                SmallImageList = value
            End Set
        End Property

        Public Event SelectedItemsChanged As EventHandler(Of BetterListViewSelectedItemsChangedEventArgs)
        Public Event ItemSelectionChanged As EventHandler(Of BetterListViewItemSelectionChangedEventArgs)
        Public Shadows Event ColumnWidthChanged As EventHandler(Of BetterListViewColumnWidthChangedEventArgs)
        Public Shadows Event ColumnWidthChanging As EventHandler(Of BetterListViewColumnWidthChangingEventArgs)

        Public Sub New()
            Items = New BetterListViewItemCollection(Me, Nothing)
            Groups = New BetterListViewGroupCollection(Me)
            Columns = New BetterListViewColumnHeaderCollection(Me)
            SelectedItems = New BetterListViewSelectedItemCollection(Me)
            View = View.Details
            FullRowSelect = True
            MyBase.ShowGroups = False
        End Sub

        Public Shadows Property ShowGroups As Boolean = True

        Public Shadows Property GridLines As BetterListViewGridLines
            Get
                Return _gridLines
            End Get
            Set(value As BetterListViewGridLines)
                _gridLines = value
                MyBase.GridLines = value <> BetterListViewGridLines.None
            End Set
        End Property

        Public ReadOnly Property VScrollBarWidth As Integer
            Get
                Return SystemInformation.VerticalScrollBarWidth
            End Get
        End Property

        Public Shadows Sub BeginUpdate()
            updating += 1
            MyBase.BeginUpdate()
        End Sub

        Public Shadows Sub EndUpdate()
            If updating > 0 Then updating -= 1
            If updating = 0 AndAlso dirty Then Rebuild()
            MyBase.EndUpdate()
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
            BeginUpdate()
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
            EndUpdate()
        End Sub

        Friend Sub ModelChanged()
            dirty = True
            If updating = 0 AndAlso Not rebuilding Then Rebuild()
        End Sub

        ''' <summary>Lays the model out as rows: each group's header row, then (when expanded) its items and their expanded children.</summary>
        Private Sub Rebuild()
            If rebuilding Then Return
            rebuilding = True
            dirty = False
            Try
                MyBase.Items.Clear()
                rows.Clear()
                Dim topItems = Items.Where(Function(i) i.Visible).ToList()
                If ShowGroups Then
                    For Each i In topItems.Where(Function(x) x.Group Is Nothing OrElse Not Groups.Contains(x.Group))
                        AddItemRows(i, 0)
                    Next
                    For Each g In Groups
                        Dim members = topItems.Where(Function(x) x.Group Is g).ToList()
                        If members.Count = 0 AndAlso Not ShowEmptyGroups Then Continue For
                        Dim row As New ListViewItem(If(g.IsExpanded, "▼ ", "► ") & g.Header.Replace(vbCrLf, " - ").Replace(vbLf, " - "))
                        row.Font = If(FontGroups, New Font(Font, FontStyle.Bold))
                        If g.BackColor <> Color.Empty Then row.BackColor = g.BackColor
                        If g.ForeColor <> Color.Empty Then row.ForeColor = g.ForeColor
                        MyBase.Items.Add(row)
                        rows.Add(g)
                        If g.IsExpanded Then
                            For Each i In members
                                AddItemRows(i, 0)
                            Next
                        End If
                    Next
                Else
                    For Each i In topItems
                        AddItemRows(i, 0)
                    Next
                End If
            Finally
                rebuilding = False
            End Try
        End Sub

        Private Sub AddItemRows(item As BetterListViewItem, level As Integer)
            Dim row As New ListViewItem(New String(" "c, level * 4) & item.Text.Replace(vbCrLf, " ").Replace(vbLf, " "))
            row.UseItemStyleForSubItems = item.UseItemStyleForSubItems
            row.Font = If(item.Font, If(FontItems, Font))
            For s As Integer = 1 To item.SubItems.Count - 1
                row.SubItems.Add(item.SubItems(s).Text.Replace(vbCrLf, " ").Replace(vbLf, " "))
            Next
            For s As Integer = 0 To item.SubItems.Count - 1
                If item.SubItems(s).BackColor <> Color.Empty Then row.SubItems(s).BackColor = item.SubItems(s).BackColor
                If item.SubItems(s).ForeColor <> Color.Empty Then row.SubItems(s).ForeColor = item.SubItems(s).ForeColor
            Next
            If item.ImageKey <> "" Then row.ImageKey = item.ImageKey
            If item.ImageIndex >= 0 Then row.ImageIndex = item.ImageIndex
            MyBase.Items.Add(row)
            rows.Add(item)
            row.Selected = item.Selected
            If item.IsExpanded Then
                For Each c In item.ChildItems.Where(Function(x) x.Visible)
                    AddItemRows(c, level + 1)
                Next
            End If
        End Sub

        Private Function RowOf(item As BetterListViewItem) As Integer
            Return rows.IndexOf(item)
        End Function

        ''' <summary>A model item was (de)selected in code: mirror it on the row and in SelectedItems.</summary>
        Friend Sub ItemSelectedChanged(item As BetterListViewItem)
            SelectedItems.Syncing = True
            If item.Selected Then
                If Not SelectedItems.Contains(item) Then SelectedItems.Add(item)
            Else
                SelectedItems.Remove(item)
            End If
            SelectedItems.Syncing = False
            Dim r As Integer = RowOf(item)
            If r >= 0 AndAlso Not rebuilding Then
                rebuilding = True
                MyBase.Items(r).Selected = item.Selected
                rebuilding = False
            End If
            RaiseEvent ItemSelectionChanged(Me, New BetterListViewItemSelectionChangedEventArgs(item))
            RaiseEvent SelectedItemsChanged(Me, New BetterListViewSelectedItemsChangedEventArgs())
        End Sub

        ''' <summary>The user changed the rows' selection: update the model (header rows select nothing).</summary>
        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If rebuilding Then Return
            rebuilding = True
            Try
                For r As Integer = 0 To rows.Count - 1
                    Dim item = TryCast(rows(r), BetterListViewItem)
                    Dim sel As Boolean = MyBase.Items(r).Selected
                    If item Is Nothing OrElse item.Selected = sel Then Continue For
                    item.SetSelectedFlag(sel)
                    SelectedItems.Syncing = True
                    If sel Then SelectedItems.Add(item) Else SelectedItems.Remove(item)
                    SelectedItems.Syncing = False
                    RaiseEvent ItemSelectionChanged(Me, New BetterListViewItemSelectionChangedEventArgs(item))
                    RaiseEvent SelectedItemsChanged(Me, New BetterListViewSelectedItemsChangedEventArgs())
                Next
            Finally
                rebuilding = False
            End Try
        End Sub

        ''' <summary>Clicking a group's header row collapses or expands it.</summary>
        Protected Overrides Sub OnMouseDoubleClick(e As MouseEventArgs)
            Dim h As BetterListViewHitTestInfo = HitTest(e.Location)
            If h.Group IsNot Nothing AndAlso h.ItemDisplay Is Nothing Then h.Group.IsExpanded = Not h.Group.IsExpanded
            If h.ItemDisplay IsNot Nothing AndAlso h.ItemDisplay.ChildItems.Count > 0 Then h.ItemDisplay.IsExpanded = Not h.ItemDisplay.IsExpanded
            MyBase.OnMouseDoubleClick(e)
        End Sub

        Public Overloads Sub EnsureVisible(group As BetterListViewGroup)
            Dim r As Integer = rows.IndexOf(group)
            If r >= 0 Then MyBase.EnsureVisible(r)
        End Sub

        ''' <summary>Sorts the top-level items by the text of one column.</summary>
        Public Overloads Sub Sort(column As Integer)
            Items.SortBy(Function(i) If(column < i.SubItems.Count, i.SubItems(column).Text, ""))
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            If e.Button = MouseButtons.Right AndAlso ContextMenuStripItems IsNot Nothing AndAlso HitTest(e.Location).ItemDisplay IsNot Nothing Then
                ContextMenuStripItems.Show(Me, e.Location)
            End If
        End Sub

        Public Overloads Sub EnsureVisible(item As BetterListViewItem)
            Dim r As Integer = RowOf(item)
            If r >= 0 Then MyBase.EnsureVisible(r)
        End Sub

        ''' <summary>What is under the mouse pointer.</summary>
        Public Overloads Function HitTest() As BetterListViewHitTestInfo
            Return HitTest(PointToClient(Control.MousePosition))
        End Function

        Public Overloads Function HitTest(p As Point) As BetterListViewHitTestInfo
            Dim info As New BetterListViewHitTestInfo
            Dim row As ListViewItem = GetItemAt(5, p.Y)
            If row Is Nothing Then Return info
            Dim o As Object = rows(row.Index)
            Dim g = TryCast(o, BetterListViewGroup)
            If g IsNot Nothing Then
                info.Locations = BetterListViewHitTestLocations.Group
                info.Group = g
            Else
                Dim item = CType(o, BetterListViewItem)
                info.Locations = BetterListViewHitTestLocations.Item
                info.ItemDisplay = item
                info.ItemSelection = item
                info.Group = item.Group
                Dim sub_ = row.GetSubItemAt(p.X, p.Y)
                If sub_ IsNot Nothing Then
                    Dim s As Integer = row.SubItems.IndexOf(sub_)
                    If s >= 0 AndAlso s < item.SubItems.Count Then info.SubItem = item.SubItems(s)
                End If
            End If
            Return info
        End Function

        Public Overloads Function HitTest(x As Integer, y As Integer) As BetterListViewHitTestInfo
            Return HitTest(New Point(x, y))
        End Function

        ''' <summary>Where a drop at screen point x,y would land: the item (or group header) under it.</summary>
        Public Function GetDropInfo(x As Integer, y As Integer, screen As Boolean) As BetterListViewDropInfo
            Dim p As Point = If(screen, PointToClient(New Point(x, y)), New Point(x, y))
            Dim info As New BetterListViewDropInfo
            Dim h = HitTest(p)
            If h.ItemDisplay IsNot Nothing Then
                info.IsEmpty = False
                Dim top As BetterListViewItem = h.ItemDisplay
                While top.ParentItem IsNot Nothing
                    top = top.ParentItem
                End While
                info.Address.Index = Items.IndexOf(top)
                info.Address.IndexGroup = If(top.Group Is Nothing, -1, Groups.IndexOf(top.Group))
                info.Level = If(h.ItemDisplay.ParentItem Is Nothing, 0, 1)
            ElseIf h.Group IsNot Nothing Then
                info.IsEmpty = False
                info.Address.IndexGroup = Groups.IndexOf(h.Group)
            End If
            Return info
        End Function

        Protected Overrides Sub OnColumnWidthChanging(e As ColumnWidthChangingEventArgs)
            MyBase.OnColumnWidthChanging(e)
            OnColumnWidthChanging(New BetterListViewColumnWidthChangingEventArgs(e.ColumnIndex, e.NewWidth))
        End Sub

        Protected Overrides Sub OnColumnWidthChanged(e As ColumnWidthChangedEventArgs)
            MyBase.OnColumnWidthChanged(e)
            OnColumnWidthChanged(New BetterListViewColumnWidthChangedEventArgs(e.ColumnIndex))
        End Sub

        Protected Overridable Overloads Sub OnColumnWidthChanging(eventArgs As BetterListViewColumnWidthChangingEventArgs)
            RaiseEvent ColumnWidthChanging(Me, eventArgs)
        End Sub

        Protected Overridable Overloads Sub OnColumnWidthChanged(eventArgs As BetterListViewColumnWidthChangedEventArgs)
            RaiseEvent ColumnWidthChanged(Me, eventArgs)
        End Sub
    End Class

End Namespace
