' Stand-in for the ComponentArt.Web.UI tree view (served by no registry): the standard WebForms TreeView under the ComponentArt names.
Imports System.Web.UI.WebControls

Public Class TreeViewNode
    Inherits TreeNode

    Public ReadOnly Property Nodes As TreeNodeCollection
        Get
            Return ChildNodes
        End Get
    End Property

    Public Property ExpandedImageUrl As String

End Class

Public Class TreeViewNodeEventArgs
    Inherits EventArgs

    Public Sub New(ByVal node As TreeViewNode)
        Me.Node = node
    End Sub

    Public ReadOnly Property Node As TreeViewNode
End Class

''' <summary>Selecting or expanding a node posts back and raises NodeSelected or NodeExpanded.</summary>
Public Class TreeView
    Inherits System.Web.UI.WebControls.TreeView

    Public Event NodeSelected(ByVal sender As Object, ByVal e As TreeViewNodeEventArgs)
    Public Event NodeExpanded(ByVal sender As Object, ByVal e As TreeViewNodeEventArgs)

    Public Sub New()
        EnableClientScript = False
    End Sub

    ''' <summary>Every select and expand posts back here; editing, drag and drop, keys, sizing and theming are
    ''' browser-side only.</summary>
    Public Property AutoPostBackOnSelect As Boolean
    Public Property AutoPostBackOnNodeExpand As Boolean
    Public Property NodeEditingEnabled As Boolean
    Public Property DragAndDropEnabled As Boolean
    Public Property KeyboardEnabled As Boolean
    Public Property FillContainer As Boolean
    Public Property AutoTheming As Boolean
    Public Property DefaultImageWidth As Integer
    Public Property DefaultImageHeight As Integer

    ''' <summary>The selected node; Nothing clears the selection.</summary>
    Public Shadows Property SelectedNode As TreeViewNode
        Get
            Return CType(MyBase.SelectedNode, TreeViewNode)
        End Get
        Set(ByVal value As TreeViewNode)
            If value IsNot Nothing Then
                value.Selected = True
            ElseIf MyBase.SelectedNode IsNot Nothing Then
                MyBase.SelectedNode.Selected = False
            End If
        End Set
    End Property

    Protected Overrides Function CreateNode() As TreeNode
        Return New TreeViewNode
    End Function

    Protected Overrides Sub OnSelectedNodeChanged(ByVal e As EventArgs)
        MyBase.OnSelectedNodeChanged(e)
        RaiseEvent NodeSelected(Me, New TreeViewNodeEventArgs(SelectedNode))
    End Sub

    Protected Overrides Sub OnTreeNodeExpanded(ByVal e As TreeNodeEventArgs)
        MyBase.OnTreeNodeExpanded(e)
        RaiseEvent NodeExpanded(Me, New TreeViewNodeEventArgs(CType(e.Node, TreeViewNode)))
    End Sub

End Class
