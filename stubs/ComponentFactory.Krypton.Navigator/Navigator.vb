' Stand-in for the Krypton Navigator: a Windows Forms TabControl whose KryptonPage pages are TabPages.

Public Class KryptonPage
    Inherits TabPage
    Implements ISupportInitialize

    Public Property TextTitle As String = ""
    Public Property TextDescription As String = ""
    Public Property ImageSmall As Image
    Public Property UniqueName As String = ""
    Public Property Flags As Integer
    Public Property LastVisibleSet As Boolean = True
    Public Property AutoHiddenSlideSize As Size
    Public Property ToolTipTitle As String = ""
    Public Property ToolTipBody As String = ""
    Public Property ToolTipStyle As LabelStyle
    Public ReadOnly Property StateCommon As New PaletteState(Me)
    Public ReadOnly Property StateSelected As New PaletteState()
    Friend Property Navigator As KryptonNavigator

    ' A hidden page keeps its place in Pages but has no tab.
    Public Shadows Property Visible As Boolean
        Get
            Return LastVisibleSet
        End Get
        Set(value As Boolean)
            LastVisibleSet = value
            Navigator?.ShowTab(Me)
        End Set
    End Property

    Public Sub ClearFlags(flags As KryptonPageFlags)
        Me.Flags = Me.Flags And Not CInt(flags)
    End Sub

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub
End Class

Public Class KryptonNavigator
    Inherits TabControl
    Implements ISupportInitialize

    Public Sub New()
        Pages = New KryptonPageCollection(Me)
    End Sub

    Public ReadOnly Property Pages As KryptonPageCollection
    Public ReadOnly Property StateCommon As New PaletteState(Me)
    Public ReadOnly Property StateNormal As New PaletteState()
    Public ReadOnly Property StateSelected As New PaletteState()
    Public ReadOnly Property StatePressed As New PaletteState()
    Public ReadOnly Property Bar As New NavigatorBar()
    Public ReadOnly Property Button As New NavigatorButton()
    Public ReadOnly Property Group As New NavigatorGroup()
    Public ReadOnly Property Header As New NavigatorHeader()
    Public ReadOnly Property ToolTips As New NavigatorToolTips()
    Public Property NavigatorMode As NavigatorMode
    Public Property PageBackStyle As PaletteBackStyle
    Public Property AllowPageReorder As Boolean
    Public Property AllowTabFocus As Boolean

    Public Event SelectedPageChanged As EventHandler
    Public Shadows Event Selecting As EventHandler(Of KryptonPageCancelEventArgs)
    Public Shadows Event Deselecting As EventHandler(Of KryptonPageCancelEventArgs)

    Public Property SelectedPage As KryptonPage
        Get
            Return TryCast(SelectedTab, KryptonPage)
        End Get
        Set(value As KryptonPage)
            SelectedTab = value
        End Set
    End Property

    ' The index in Pages, hidden pages counted.
    Public Shadows Property SelectedIndex As Integer
        Get
            Return If(SelectedPage Is Nothing, -1, Pages.IndexOf(SelectedPage))
        End Get
        Set(value As Integer)
            SelectedPage = Pages(value)
        End Set
    End Property

    ' Gives a visible page its tab, in Pages order, and takes the tab of a hidden one away.
    Friend Sub ShowTab(page As KryptonPage)
        If Not page.Visible Then
            TabPages.Remove(page)
        ElseIf Not TabPages.Contains(page) Then
            Dim selected = SelectedTab
            Dim at = Pages.Cast(Of KryptonPage)().TakeWhile(Function(p) p IsNot page).Count(Function(p) TabPages.Contains(p))
            TabPages.Insert(at, page)
            If selected IsNot Nothing Then SelectedTab = selected
        End If
    End Sub

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub

    Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
        MyBase.OnSelectedIndexChanged(e)
        RaiseEvent SelectedPageChanged(Me, e)
    End Sub

    Protected Overrides Sub OnSelecting(e As TabControlCancelEventArgs)
        MyBase.OnSelecting(e)
        Dim k As New KryptonPageCancelEventArgs(TryCast(e.TabPage, KryptonPage), Pages.IndexOf(TryCast(e.TabPage, KryptonPage)))
        RaiseEvent Selecting(Me, k)
        e.Cancel = e.Cancel OrElse k.Cancel
    End Sub

    Protected Overrides Sub OnDeselecting(e As TabControlCancelEventArgs)
        MyBase.OnDeselecting(e)
        Dim k As New KryptonPageCancelEventArgs(TryCast(e.TabPage, KryptonPage), Pages.IndexOf(TryCast(e.TabPage, KryptonPage)))
        RaiseEvent Deselecting(Me, k)
        e.Cancel = e.Cancel OrElse k.Cancel
    End Sub
End Class

' Every page of a navigator, hidden ones too; the visible ones are the tab control's tabs.
Public Class KryptonPageCollection
    Implements IEnumerable(Of KryptonPage)

    Private ReadOnly _owner As KryptonNavigator
    Private ReadOnly _pages As New List(Of KryptonPage)

    Friend Sub New(owner As KryptonNavigator)
        _owner = owner
    End Sub

    Public Sub Add(page As KryptonPage)
        _pages.Add(page)
        page.Navigator = _owner
        _owner.ShowTab(page)
    End Sub

    Public Sub AddRange(pages As KryptonPage())
        For Each p In pages
            Add(p)
        Next
    End Sub

    Public Sub Remove(page As KryptonPage)
        _pages.Remove(page)
        _owner.TabPages.Remove(page)
        page.Navigator = Nothing
    End Sub

    Public Sub Clear()
        For Each p In _pages.ToArray()
            Remove(p)
        Next
    End Sub

    Public Function IndexOf(page As KryptonPage) As Integer
        Return _pages.IndexOf(page)
    End Function

    Public ReadOnly Property Count As Integer
        Get
            Return _pages.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(index As Integer) As KryptonPage
        Get
            Return _pages(index)
        End Get
    End Property

    Public Function GetEnumerator() As IEnumerator(Of KryptonPage) Implements IEnumerable(Of KryptonPage).GetEnumerator
        Return _pages.GetEnumerator()
    End Function

    Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
        Return GetEnumerator()
    End Function
End Class

Public Class KryptonPageCancelEventArgs
    Inherits CancelEventArgs

    Public Sub New(page As KryptonPage, index As Integer)
        Item = page
        Me.Index = index
    End Sub

    Public ReadOnly Property Item As KryptonPage
    Public ReadOnly Property Index As Integer
End Class

' Style holders of the navigator's parts: they choose no drawing here.
Public Class NavigatorBar
    Public Property TabBorderStyle As TabBorderStyle
    Public Property TabStyle As TabStyle
    Public Property ItemSizing As BarItemSizing
    Public Property ItemMinimumSize As Size
    Public Property BarOrientation As VisualOrientation
    Public Property ItemOrientation As ButtonOrientation
    Public Property ItemAlignment As RelativePositionAlign
End Class

Public Class NavigatorButton
    Public Property CloseButtonDisplay As ButtonDisplay
    Public Property CloseButtonAction As CloseButtonAction
    Public Property ButtonDisplayLogic As ButtonDisplayLogic
End Class

Public Class NavigatorGroup
    Public Property GroupBorderStyle As PaletteBorderStyle
    Public Property GroupBackStyle As PaletteBackStyle
End Class

Public Class NavigatorHeaderValues
    Public Property MapHeading As MapKryptonPageText
    Public Property MapDescription As MapKryptonPageText
    Public Property Heading As String = ""
End Class

Public Class NavigatorHeader
    Public Property HeaderVisiblePrimary As Boolean = True
    Public Property HeaderVisibleSecondary As Boolean = True
    Public Property HeaderVisibleBar As Boolean = True
    Public Property HeaderPositionBar As VisualOrientation
    Public Property HeaderStylePrimary As HeaderStyle
    Public ReadOnly Property HeaderValuesPrimary As New NavigatorHeaderValues()
    Public ReadOnly Property HeaderValuesSecondary As New NavigatorHeaderValues()
End Class

Public Class NavigatorToolTips
    Public Property AllowPageToolTips As Boolean
    Public Property AllowButtonSpecToolTips As Boolean
    Public Property MapImage As MapKryptonPageImage
End Class
