' Stand-in for the ComponentArt.Web.UI grid (served by no registry): the bound rows as a plain HTML table, row selection and paging by postback.
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Public Enum TextAlign
    Left
    Center
    Right
End Enum

Public Class GridColumn
    Public Property DataField As String
    Public Property HeadingText As String
    Public Property Visible As Boolean = True
    ''' <summary>ID of a GridServerTemplate whose content fills the cells of this column.</summary>
    Public Property DataCellServerTemplateId As String
    ''' <summary>Look of the cells: class, alignment and width (pixels).</summary>
    Public Property DataCellCssClass As String
    Public Property Align As TextAlign = TextAlign.Left
    Public Property Width As Integer
    ''' <summary>Browser-side only: sorted-column class, fixed width, wrapping, ClientTemplate of the cells and
    ''' the client format expression.</summary>
    Public Property SortedDataCellCssClass As String
    Public Property FixedWidth As Boolean
    Public Property TextWrap As Boolean
    Public Property DataCellClientTemplateId As String
    Public Property FormatString As String
End Class

Public Class GridColumnCollection
    Inherits List(Of GridColumn)
End Class

''' <summary>Rows matching ClientFilter (a browser-side expression) get RowCssClass: kept, not evaluated here.</summary>
Public Class GridConditionalFormat
    Public Property ClientFilter As String
    Public Property RowCssClass As String
    Public Property SelectedRowCssClass As String
    Public Property HoverRowCssClass As String
End Class

Public Class GridConditionalFormatCollection
    Inherits List(Of GridConditionalFormat)
End Class

<ParseChildren(True)>
Public Class GridLevel
    ''' <summary>Key column and row classes: used by the browser-side grid.</summary>
    Public Property DataKeyField As String
    Public Property SelectedRowCssClass As String
    Public Property HoverRowCssClass As String
    Private ReadOnly mColumns As New GridColumnCollection
    Private ReadOnly mConditionalFormats As New GridConditionalFormatCollection

    <PersistenceMode(PersistenceMode.InnerProperty)>
    Public ReadOnly Property Columns As GridColumnCollection
        Get
            Return mColumns
        End Get
    End Property

    <PersistenceMode(PersistenceMode.InnerProperty)>
    Public ReadOnly Property ConditionalFormats As GridConditionalFormatCollection
        Get
            Return mConditionalFormats
        End Get
    End Property
End Class

Public Class GridLevelCollection
    Inherits List(Of GridLevel)
End Class

''' <summary>One row: its values can be read by column name or position.</summary>
Public Class GridItem
    Private ReadOnly mNames As String()
    Private ReadOnly mValues As Object()

    Public Sub New(ByVal names As String(), ByVal values As Object())
        mNames = names
        mValues = values
    End Sub

    Default Public ReadOnly Property Item(ByVal key As Object) As Object
        Get
            If TypeOf key Is String Then
                Dim i As Integer = Array.FindIndex(mNames, Function(n) String.Equals(n, CStr(key), StringComparison.OrdinalIgnoreCase))
                If i < 0 Then Return Nothing
                Return mValues(i)
            End If
            Return mValues(CInt(key))
        End Get
    End Property

    Friend ReadOnly Property Values As Object()
        Get
            Return mValues
        End Get
    End Property
End Class

Public Class GridItemCollection
    Inherits List(Of GridItem)
End Class

Public Class GridItemEventArgs
    Inherits EventArgs

    Public Sub New(ByVal item As GridItem)
        Me.Item = item
    End Sub

    Public ReadOnly Property Item As GridItem
End Class

Public Class GridItemContentCreatedEventArgs
    Inherits EventArgs

    Public Sub New(ByVal item As GridItem, ByVal content As Control)
        Me.Item = item
        Me.Content = content
    End Sub

    Public ReadOnly Property Item As GridItem
    Public ReadOnly Property Content As Control
End Class

Public Class GridFilterCommandEventArgs
    Inherits EventArgs

    Public Sub New(ByVal filterExpression As String)
        Me.FilterExpression = filterExpression
    End Sub

    Public ReadOnly Property FilterExpression As String
End Class

''' <summary>Cell content made per row from the template.</summary>
<ParseChildren(True)>
Public Class GridServerTemplate
    Inherits Control

    <PersistenceMode(PersistenceMode.InnerProperty), TemplateContainer(GetType(GridServerTemplateContainer))>
    Public Property Template As ITemplate
End Class

Public Class GridServerTemplateContainer
    Inherits Control
    Implements INamingContainer
End Class

Public Class GridServerTemplateCollection
    Inherits List(Of GridServerTemplate)
End Class

''' <summary>A browser-side cell template: the cells show their plain value instead.</summary>
Public Class ClientTemplate
    Inherits Control

    Protected Overrides Sub Render(ByVal writer As HtmlTextWriter)
    End Sub
End Class

Public Class ClientTemplateCollection
    Inherits List(Of ClientTemplate)
End Class

''' <summary>Name of a browser-side handler; there is no browser-side grid here to call it.</summary>
Public Class ClientEvent
    Public Property EventHandler As String
End Class

Public Class GridClientEvents
    Public Property ItemSelect As ClientEvent
    Public Property ItemBeforeSelect As ClientEvent
End Class

Public Enum GridRunningMode
    Client
    Server
    Callback
End Enum

Public Enum GridRenderingMode
    [Default]
    Table
End Enum

<ParseChildren(True), PersistChildren(False)>
Public Class Grid
    Inherits WebControl
    Implements INamingContainer, IPostBackEventHandler

    Public Event SelectCommand(ByVal sender As Object, ByVal e As GridItemEventArgs)
    Public Event ItemContentCreated(ByVal sender As Object, ByVal e As GridItemContentCreatedEventArgs)
    Public Event NeedRebind(ByVal sender As Object, ByVal e As EventArgs)
    Public Event NeedDataSource(ByVal sender As Object, ByVal e As EventArgs)
    Public Event FilterCommand(ByVal sender As Object, ByVal e As GridFilterCommandEventArgs)

    Private ReadOnly mLevels As New GridLevelCollection
    Private ReadOnly mServerTemplates As New GridServerTemplateCollection
    Private ReadOnly mClientTemplates As New ClientTemplateCollection
    Private ReadOnly mClientEvents As New GridClientEvents
    Private ReadOnly mItems As New GridItemCollection
    Private mNames As String() = New String() {}

    Public Sub New()
        MyBase.New(HtmlTextWriterTag.Table)
    End Sub

    ''' <summary>Server: paging, selection and filter post back (as here); Client: the browser-side grid does them.</summary>
    Public Property RunningMode As GridRunningMode = GridRunningMode.Server
    ''' <summary>Browser-side only: theming, rendering, selection, resizing, search box and text selection.</summary>
    Public Property AutoTheming As Boolean
    Public Property AutoThemingCssClassPrefix As String
    Public Property RenderingMode As GridRenderingMode
    Public Property AllowMultipleSelect As Boolean
    Public Property AllowColumnResizing As Boolean
    Public Property AllowTextSelection As Boolean
    Public Property EditOnClickSelectedItem As Boolean
    Public Property ShowSearchBox As Boolean
    Public Property SearchOnKeyPress As Boolean
    Public Property CellSpacing As Integer

    <PersistenceMode(PersistenceMode.InnerProperty)>
    Public ReadOnly Property Levels As GridLevelCollection
        Get
            Return mLevels
        End Get
    End Property

    <PersistenceMode(PersistenceMode.InnerProperty)>
    Public ReadOnly Property ServerTemplates As GridServerTemplateCollection
        Get
            Return mServerTemplates
        End Get
    End Property

    <PersistenceMode(PersistenceMode.InnerProperty)>
    Public ReadOnly Property ClientTemplates As ClientTemplateCollection
        Get
            Return mClientTemplates
        End Get
    End Property

    <PersistenceMode(PersistenceMode.InnerProperty)>
    Public ReadOnly Property ClientEvents As GridClientEvents
        Get
            Return mClientEvents
        End Get
    End Property

    <Browsable(False)>
    Public Property DataSource As Object

    Public ReadOnly Property Items As GridItemCollection
        Get
            Return mItems
        End Get
    End Property

    Public ReadOnly Property RecordCount As Integer
        Get
            Return mItems.Count
        End Get
    End Property

    Private Function GetState(Of T)(ByVal name As String, ByVal fallback As T) As T
        Dim o As Object = ViewState(name)
        If o Is Nothing Then Return fallback
        Return CType(o, T)
    End Function

    Public Property PageSize As Integer
        Get
            Return GetState("PageSize", 20)
        End Get
        Set(ByVal value As Integer)
            ViewState("PageSize") = value
        End Set
    End Property

    Public Property CurrentPageIndex As Integer
        Get
            Return GetState("CurrentPageIndex", 0)
        End Get
        Set(ByVal value As Integer)
            ViewState("CurrentPageIndex") = value
        End Set
    End Property

    Public Property AllowPaging As Boolean
        Get
            Return GetState("AllowPaging", True)
        End Get
        Set(ByVal value As Boolean)
            ViewState("AllowPaging") = value
        End Set
    End Property

    Public Property ShowHeader As Boolean
        Get
            Return GetState("ShowHeader", True)
        End Get
        Set(ByVal value As Boolean)
            ViewState("ShowHeader") = value
        End Set
    End Property

    Public Property ShowFooter As Boolean
        Get
            Return GetState("ShowFooter", True)
        End Get
        Set(ByVal value As Boolean)
            ViewState("ShowFooter") = value
        End Set
    End Property

    ''' <summary>Column whose value groups the rows under a heading row.</summary>
    Public Property GroupBy As String
        Get
            Return GetState("GroupBy", "")
        End Get
        Set(ByVal value As String)
            ViewState("GroupBy") = value
        End Set
    End Property

    Public Property PreExpandOnGroup As Boolean
        Get
            Return GetState("PreExpandOnGroup", False)
        End Get
        Set(ByVal value As Boolean)
            ViewState("PreExpandOnGroup") = value
        End Set
    End Property

    ''' <summary>Row filter in DataView.RowFilter syntax, applied when the grid binds.</summary>
    Public Property Filter As String
        Get
            Return GetState("Filter", "")
        End Get
        Set(ByVal value As String)
            ViewState("Filter") = value
        End Set
    End Property

    ''' <summary>A click on a row posts back and raises SelectCommand.</summary>
    Public Property AutoPostBackOnSelect As Boolean
        Get
            Return GetState("AutoPostBackOnSelect", False)
        End Get
        Set(ByVal value As Boolean)
            ViewState("AutoPostBackOnSelect") = value
        End Set
    End Property

    ''' <summary>Reads the rows of DataSource (DataSet, DataTable, DataView or IDataReader) into Items.</summary>
    Public Overrides Sub DataBind()
        OnDataBinding(EventArgs.Empty)
        mItems.Clear()
        mNames = New String() {}
        Dim table As DataTable = Nothing
        If TypeOf DataSource Is DataSet Then
            If CType(DataSource, DataSet).Tables.Count > 0 Then table = CType(DataSource, DataSet).Tables(0)
        ElseIf TypeOf DataSource Is DataTable Then
            table = CType(DataSource, DataTable)
        ElseIf TypeOf DataSource Is DataView Then
            table = CType(DataSource, DataView).ToTable()
        ElseIf TypeOf DataSource Is IDataReader Then
            table = New DataTable
            table.Load(CType(DataSource, IDataReader))
        End If
        If table IsNot Nothing Then
            Dim view As New DataView(table)
            If Filter <> "" Then view.RowFilter = Filter
            If GroupBy <> "" AndAlso table.Columns.Contains(GroupBy) Then view.Sort = GroupBy
            mNames = (From c As DataColumn In table.Columns Select c.ColumnName).ToArray()
            For Each row As DataRowView In view
                mItems.Add(New GridItem(mNames, row.Row.ItemArray))
            Next
        End If
        If CurrentPageIndex * PageSize >= mItems.Count Then CurrentPageIndex = 0
        ChildControlsCreated = False
        EnsureChildControls()
    End Sub

    Protected Overrides Function SaveViewState() As Object
        Return New Pair(MyBase.SaveViewState(), New Pair(mNames, (From i In mItems Select i.Values).ToArray()))
    End Function

    Protected Overrides Sub LoadViewState(ByVal savedState As Object)
        Dim state As Pair = CType(savedState, Pair)
        MyBase.LoadViewState(state.First)
        Dim data As Pair = CType(state.Second, Pair)
        mNames = CType(data.First, String())
        mItems.Clear()
        For Each values As Object() In CType(data.Second, Object())
            mItems.Add(New GridItem(mNames, values))
        Next
    End Sub

    ''' <summary>The shown columns; a grid without columns shows every data column.</summary>
    Private Function VisibleColumns() As List(Of GridColumn)
        If Levels.Count = 0 OrElse Levels(0).Columns.Count = 0 Then Return (From n In mNames Select New GridColumn With {.DataField = n, .HeadingText = n}).ToList()
        Return (From c In Levels(0).Columns Where c.Visible).ToList()
    End Function

    Private Function PageItems() As IEnumerable(Of GridItem)
        If Not AllowPaging Then Return mItems
        Return mItems.Skip(CurrentPageIndex * PageSize).Take(PageSize)
    End Function

    ''' <summary>Builds the rows of the current page; template cells raise ItemContentCreated.</summary>
    Protected Overrides Sub CreateChildControls()
        Controls.Clear()
        Dim columns As List(Of GridColumn) = VisibleColumns()
        If ShowHeader Then
            Dim header As New TableRow
            For Each column In columns
                header.Cells.Add(New TableHeaderCell With {.Text = HttpUtility.HtmlEncode(column.HeadingText)})
            Next
            Controls.Add(header)
        End If
        Dim group As Object = Nothing
        Dim index As Integer = If(AllowPaging, CurrentPageIndex * PageSize, 0)
        For Each item In PageItems()
            If GroupBy <> "" AndAlso Not Object.Equals(item(GroupBy), group) Then
                group = item(GroupBy)
                Dim heading As New TableRow
                heading.Cells.Add(New TableCell With {.Text = HttpUtility.HtmlEncode(Convert.ToString(group)), .ColumnSpan = Math.Max(1, columns.Count)})
                Controls.Add(heading)
            End If
            Dim row As New TableRow
            If AutoPostBackOnSelect AndAlso Page IsNot Nothing Then
                row.Attributes("onclick") = Page.ClientScript.GetPostBackEventReference(Me, "select:" & index)
            End If
            For Each column In columns
                Dim cell As New TableCell
                Dim template As GridServerTemplate = mServerTemplates.Find(Function(t) t.ID = column.DataCellServerTemplateId)
                If template IsNot Nothing AndAlso template.Template IsNot Nothing Then
                    Dim content As New GridServerTemplateContainer
                    template.Template.InstantiateIn(content)
                    cell.Controls.Add(content)
                    row.Cells.Add(cell)
                    RaiseEvent ItemContentCreated(Me, New GridItemContentCreatedEventArgs(item, content))
                Else
                    Dim value As Object = If(column.DataField <> "", item(column.DataField), Nothing)
                    cell.Text = HttpUtility.HtmlEncode(Convert.ToString(value))
                    cell.CssClass = column.DataCellCssClass
                    cell.HorizontalAlign = CType(column.Align + 1, HorizontalAlign)
                    If column.Width > 0 Then cell.Width = Unit.Pixel(column.Width)
                    row.Cells.Add(cell)
                End If
            Next
            Controls.Add(row)
            index += 1
        Next
        If ShowFooter AndAlso AllowPaging AndAlso PageSize > 0 AndAlso mItems.Count > PageSize Then
            Dim footer As New TableRow
            Dim cell As New TableCell With {.ColumnSpan = Math.Max(1, columns.Count)}
            For p As Integer = 0 To (mItems.Count - 1) \ PageSize
                If p = CurrentPageIndex Then
                    cell.Controls.Add(New LiteralControl(" " & (p + 1) & " "))
                Else
                    cell.Controls.Add(New LiteralControl(" <a href=""javascript:" & Page.ClientScript.GetPostBackEventReference(Me, "page:" & p).Replace("""", "&quot;") & """>" & (p + 1) & "</a> "))
                End If
            Next
            footer.Cells.Add(cell)
            Controls.Add(footer)
        End If
    End Sub

    ''' <summary>"select:i" raises SelectCommand for row i, "page:n" shows page n and "filter:expr"
    ''' raises FilterCommand; both then ask the page for its data again.</summary>
    Public Sub RaisePostBackEvent(ByVal eventArgument As String) Implements IPostBackEventHandler.RaisePostBackEvent
        Dim command As String = eventArgument.Split(":"c)(0)
        Dim argument As String = eventArgument.Substring(command.Length + 1)
        Select Case command
            Case "select"
                RaiseEvent SelectCommand(Me, New GridItemEventArgs(mItems(CInt(argument))))
            Case "page", "filter"
                If command = "page" Then CurrentPageIndex = CInt(argument)
                If command = "filter" Then RaiseEvent FilterCommand(Me, New GridFilterCommandEventArgs(argument))
                RaiseEvent NeedDataSource(Me, EventArgs.Empty)
                RaiseEvent NeedRebind(Me, EventArgs.Empty)
                ChildControlsCreated = False
        End Select
    End Sub

End Class

''' <summary>The grid under the name the page designers use.</summary>
Public Class DataGrid
    Inherits Grid
End Class
