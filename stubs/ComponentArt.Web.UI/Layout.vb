' Stand-in for the ComponentArt.Web.UI layout controls (served by no registry): splitter, tab strip and multi-page as plain panels and links.
Imports System.Collections.Generic
Imports System.Web.UI
Imports System.Web.UI.WebControls

''' <summary>Splitter: its pane contents are shown one after the other (no movable bars).</summary>
Public Class Splitter
    Inherits Panel

    Private ReadOnly mLayouts As New SplitterLayoutCollection
    Private ReadOnly mContent As New SplitterPaneContentCollection

    <PersistenceMode(PersistenceMode.InnerProperty)>
    Public ReadOnly Property Layouts As SplitterLayoutCollection
        Get
            Return mLayouts
        End Get
    End Property

    <PersistenceMode(PersistenceMode.InnerProperty)>
    Public ReadOnly Property Content As SplitterPaneContentCollection
        Get
            Return mContent
        End Get
    End Property

    ''' <summary>Browser-side sizing and the bar images' folder.</summary>
    Public Property FillHeight As Boolean
    Public Property FillWidth As Boolean
    Public Property WidthAdjustment As Integer
    Public Property ImagesBaseUrl As String

    Protected Overrides Sub CreateChildControls()
        For Each pane As Control In mContent
            If pane.Parent Is Nothing Then Controls.Add(pane)
        Next
    End Sub
End Class

Public Class SplitterPaneContent
    Inherits Panel
End Class

Public Class SplitterPaneContentCollection
    Inherits List(Of Control)
End Class

Public Enum SplitterOrientation
    Horizontal
    Vertical
End Enum

''' <summary>A pane shows the SplitterPaneContent whose ID is PaneContentId.</summary>
Public Class SplitterPane
    Inherits WebControl

    Public Property PaneContentId As String
    Public Property AllowScrolling As Boolean
End Class

Public Class SplitterPaneCollection
    Inherits List(Of SplitterPane)
End Class

''' <summary>Panes side by side (Horizontal) or stacked, with the bar's look between them.</summary>
Public Class SplitterPaneGroup
    Inherits Control

    Public ReadOnly Property Panes As New SplitterPaneCollection
    Public Property Orientation As SplitterOrientation
    Public Property SplitterBarWidth As Integer
    Public Property SplitterBarCssClass As String
    Public Property SplitterBarCollapsedCssClass As String
    Public Property SplitterBarActiveCssClass As String
    Public Property SplitterBarCollapseImageUrl As String
    Public Property SplitterBarCollapseHoverImageUrl As String
    Public Property SplitterBarExpandImageUrl As String
    Public Property SplitterBarExpandHoverImageUrl As String
    Public Property SplitterBarCollapseImageWidth As Integer
    Public Property SplitterBarCollapseImageHeight As Integer
End Class

Public Class SplitterLayout
    Inherits Control

    Public Property Panes As SplitterPaneGroup
End Class

Public Class SplitterLayoutCollection
    Inherits List(Of SplitterLayout)

    Public Shadows Function Add(ByVal layout As SplitterLayout) As Integer
        MyBase.Add(layout)
        Return Count - 1
    End Function
End Class

''' <summary>One page of a MultiPage.</summary>
Public Class PageView
    Inherits Panel
End Class

Public Class PageViewCollection
    Inherits List(Of PageView)
End Class

''' <summary>Shows only its PageView at SelectedIndex.</summary>
Public Class MultiPage
    Inherits Panel

    ''' <summary>Pages added in code; they join the child controls.</summary>
    Public ReadOnly Property PageViews As New PageViewCollection

    Protected Overrides Sub CreateChildControls()
        For Each view As PageView In PageViews
            If view.Parent Is Nothing Then Controls.Add(view)
        Next
    End Sub

    Public Property SelectedIndex As Integer
        Get
            Dim o As Object = ViewState("SelectedIndex")
            Return If(o Is Nothing, 0, CInt(o))
        End Get
        Set(ByVal value As Integer)
            ViewState("SelectedIndex") = value
        End Set
    End Property

    Protected Overrides Sub RenderContents(ByVal writer As HtmlTextWriter)
        Dim index As Integer = 0
        For Each child As Control In Controls
            If TypeOf child Is PageView Then
                If index = SelectedIndex Then child.RenderControl(writer)
                index += 1
            End If
        Next
    End Sub
End Class

<Serializable>
Public Class TabStripTab
    Public Property Text As String
    Public Property Enabled As Boolean = True
    Public Property Visible As Boolean = True
End Class

''' <summary>Tab links: a click selects the tab and the page of the same position in MultiPageId.</summary>
<ParseChildren(True), PersistChildren(False)>
Public Class TabStrip
    Inherits WebControl
    Implements IPostBackEventHandler

    Private mTabs As New List(Of TabStripTab)

    <PersistenceMode(PersistenceMode.InnerProperty)>
    Public ReadOnly Property Tabs As List(Of TabStripTab)
        Get
            Return mTabs
        End Get
    End Property

    Public Property MultiPageId As String
    ''' <summary>Browser-side only: theming and validation before a tab changes.</summary>
    Public Property AutoTheming As Boolean
    Public Property CausesValidation As Boolean

    Public Property SelectedIndex As Integer
        Get
            Dim o As Object = ViewState("SelectedIndex")
            Return If(o Is Nothing, 0, CInt(o))
        End Get
        Set(ByVal value As Integer)
            ViewState("SelectedIndex") = value
        End Set
    End Property

    Protected Overrides Function SaveViewState() As Object
        Return New Pair(MyBase.SaveViewState(), mTabs.ToArray())
    End Function

    Protected Overrides Sub LoadViewState(ByVal savedState As Object)
        Dim state As Pair = CType(savedState, Pair)
        MyBase.LoadViewState(state.First)
        mTabs = New List(Of TabStripTab)(CType(state.Second, TabStripTab()))
    End Sub

    Public Sub RaisePostBackEvent(ByVal eventArgument As String) Implements IPostBackEventHandler.RaisePostBackEvent
        SelectedIndex = CInt(eventArgument)
        Dim pages As MultiPage = TryCast(NamingContainer.FindControl(MultiPageId), MultiPage)
        If pages IsNot Nothing Then pages.SelectedIndex = SelectedIndex
    End Sub

    Protected Overrides Sub RenderContents(ByVal writer As HtmlTextWriter)
        For i As Integer = 0 To mTabs.Count - 1
            Dim tab As TabStripTab = mTabs(i)
            If Not tab.Visible Then Continue For
            If tab.Enabled AndAlso i <> SelectedIndex Then
                writer.Write("<a href=""javascript:" & Page.ClientScript.GetPostBackEventReference(Me, i.ToString()).Replace("""", "&quot;") & """>")
                writer.WriteEncodedText(tab.Text)
                writer.Write("</a> ")
            Else
                writer.Write("<b>")
                writer.WriteEncodedText(tab.Text)
                writer.Write("</b> ")
            End If
        Next
    End Sub
End Class
