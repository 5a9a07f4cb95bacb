' Stand-in for the ComponentArt.Web.UI layout controls (served by no registry): splitter, tab strip and multi-page as plain panels and links.
Imports System.Collections.Generic
Imports System.Web.UI
Imports System.Web.UI.WebControls

''' <summary>Splitter: its panes are shown one after the other.</summary>
Public Class Splitter
    Inherits Panel
End Class

Public Class SplitterPaneContent
    Inherits Panel
End Class

''' <summary>One page of a MultiPage.</summary>
Public Class PageView
    Inherits Panel
End Class

''' <summary>Shows only its PageView at SelectedIndex.</summary>
Public Class MultiPage
    Inherits Panel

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
