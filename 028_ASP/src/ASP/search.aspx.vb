' Builds a search page inside a master page's content region, entirely in code. The region holds
' an update-progress overlay, a draggable modal message popup opened by a button, and an
' UpdatePanel. The UpdatePanel contains a refresh timer, a search panel (text box, button,
' ComponentArt grid) and a hidden result panel of detail literals and scrolling label panels. The
' first constructed instance caches a string resource and file dependencies in shared fields.
' FrameworkInitialize then installs the resource pointer and calls __BuildControlTree. That
' registers a content template whose builders call the other __BuildControl functions, each
' creating one control, storing it in the inherited field of the same name and appending children
' through IParserAccessor in rendered order. Extenders find their targets only by matching ID
' values, so those IDs must stay in step.
Imports System.Data.SqlClient
Imports System.Drawing

Namespace ASP
Public Class search_aspx
    Inherits Global.Search

    ''' <summary>
    ''' Shared across every instance of the page, so the resource read and dependency wrapping in
    ''' New run once per application domain rather than once per request.
    ''' </summary>
    Private Shared __initialized As Boolean

    ''' <summary>
    ''' Handed to SetStringResourcePointer in FrameworkInitialize; each
    ''' CreateResourceBasedLiteralControl(offset, length, True) call then takes a slice of it as
    ''' literal markup.
    ''' </summary>
    Private Shared __stringResource As Object

    ''' <summary>
    ''' Wrapped once in New and attached to every instance in FrameworkInitialize, so a change to
    ''' any of the four listed paths invalidates the page.
    ''' </summary>
    Private Shared __fileDependencies As Object

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        ' The same value is stored as dependencies(0) below, so the page's own path is one of the
        ' tracked dependencies.
        Me.AppRelativeVirtualPath = A.N.B(5394)
        ' Only the first instance fills the shared fields; later instances skip straight to the
        ' end and reuse them.
        If (search_aspx.__initialized = False) Then
            search_aspx.__stringResource = Me.ReadStringResource()
            Dim dependencies() As String
            ' ReDim with upper bound 3 gives four slots, indices 0 through 3, matching the four
            ' assignments that follow.
            ReDim dependencies(3)
            dependencies(0) = A.N.B(5394)
            ' Same argument as MasterPageFile in __BuildControlTree, so edits to the master page
            ' are tracked too.
            dependencies(1) = A.N.B(5333)
            dependencies(2) = A.N.B(5421)
            dependencies(3) = A.N.B(5466)
            search_aspx.__fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            ' Set only after both shared fields are assigned, so a later instance never sees the
            ' flag without the data.
            search_aspx.__initialized = True
        End If
    End Sub

    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            ' Returning False turns off automatic wiring of handlers by method name, so page
            ' events in the base class only run if attached explicitly.
            Return False
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control5() As System.Web.UI.WebControls.Image
        Dim __ctrl As System.Web.UI.WebControls.Image
        __ctrl = New System.Web.UI.WebControls.Image()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = A.N.B(1779)
        __ctrl.ImageUrl = A.N.B(1792)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control4() As System.Web.UI.WebControls.Panel
        Dim __ctrl As System.Web.UI.WebControls.Panel
        __ctrl = New System.Web.UI.WebControls.Panel()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = A.N.B(1843)
        ' The same attribute name is also set on panelMessage, ButtonMessage, lblCommands and
        ' lblComments, each with its own value.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute(A.N.B(1862), A.N.B(1873))
        Dim __ctrl1 As System.Web.UI.WebControls.Image
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.N.B(1948)))
        __ctrl1 = Me.__BuildControl__control5()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.N.B(2003)))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control3() As System.Web.UI.WebControls.Panel
        Dim __ctrl As System.Web.UI.WebControls.Panel
        __ctrl = New System.Web.UI.WebControls.Panel()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = A.N.B(2052)
        Dim __ctrl1 As System.Web.UI.WebControls.Panel
        Dim __parser As System.Web.UI.IParserAccessor
        __ctrl.Width = New System.Web.UI.WebControls.Unit(100.0R, System.Web.UI.WebControls.UnitType.Percentage)
        __ctrl.Height = New System.Web.UI.WebControls.Unit(100.0R, System.Web.UI.WebControls.UnitType.Percentage)
        __ctrl.CssClass = A.N.B(2079)
        __parser = CType(__ctrl, System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.N.B(2098)))
        __ctrl1 = Me.__BuildControl__control4()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.N.B(2135)))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control2(ByVal __ctrl As System.Web.UI.Control)
        Dim __ctrl1 As System.Web.UI.WebControls.Panel
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.N.B(2135)))
        __ctrl1 = Me.__BuildControl__control3()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.N.B(2164)))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlupdateProgressMain() As System.Web.UI.UpdateProgress
        Dim __ctrl As System.Web.UI.UpdateProgress
        __ctrl = New System.Web.UI.UpdateProgress()
        Me.updateProgressMain = __ctrl
        __ctrl.TemplateControl = Me
        ' The builder only holds the delegate; __BuildControl__control2 does not run until the
        ' UpdateProgress instantiates its template.
        __ctrl.ProgressTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control2))
        __ctrl.ID = A.N.B(2185)
        ' Milliseconds of delay, so the overlay appears only when an asynchronous postback takes
        ' longer than 750 ms.
        __ctrl.DisplayAfter = 750
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblMessageCaption() As System.Web.UI.WebControls.Label
        Dim __ctrl As System.Web.UI.WebControls.Label
        __ctrl = New System.Web.UI.WebControls.Label()
        Me.lblMessageCaption = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = A.N.B(2222)
        __ctrl.Text = A.N.B(2257)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelMessageDrag() As System.Web.UI.WebControls.Panel
        Dim __ctrl As System.Web.UI.WebControls.Panel
        __ctrl = New System.Web.UI.WebControls.Panel()
        Me.panelMessageDrag = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = A.N.B(2278)
        Dim __ctrl1 As System.Web.UI.WebControls.Label
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
        ' First resource slice, offset 0 and length 309; the next slice in panelMessage starts at
        ' 309, so the slices are laid out back to back in build order.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 309, True))
        __ctrl1 = Me.__BuildControllblMessageCaption()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.N.B(2311)))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblMessageMessage() As System.Web.UI.WebControls.Label
        Dim __ctrl As System.Web.UI.WebControls.Label
        __ctrl = New System.Web.UI.WebControls.Label()
        Me.lblMessageMessage = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = A.N.B(2491)
        __ctrl.Text = A.N.B(2526)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlimgMessage() As System.Web.UI.WebControls.Image
        Dim __ctrl As System.Web.UI.WebControls.Image
        __ctrl = New System.Web.UI.WebControls.Image()
        Me.imgMessage = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = A.N.B(2541)
        __ctrl.ImageUrl = A.N.B(335)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlButtonOK() As System.Web.UI.WebControls.Button
        Dim __ctrl As System.Web.UI.WebControls.Button
        __ctrl = New System.Web.UI.WebControls.Button()
        Me.ButtonOK = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.CssClass = A.N.B(2562)
        __ctrl.ID = A.N.B(2575)
        __ctrl.Text = A.N.B(2592)
        __ctrl.Width = New System.Web.UI.WebControls.Unit(96.0R, System.Web.UI.WebControls.UnitType.Pixel)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelMessage() As System.Web.UI.WebControls.Panel
        Dim __ctrl As System.Web.UI.WebControls.Panel
        __ctrl = New System.Web.UI.WebControls.Panel()
        Me.panelMessage = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = A.N.B(2597)
        ' Same attribute name and value as on ButtonMessage.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute(A.N.B(1862), A.N.B(2622))
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        Dim __ctrl1 As System.Web.UI.WebControls.Panel
        Dim __ctrl2 As System.Web.UI.WebControls.Label
        Dim __ctrl3 As System.Web.UI.WebControls.Image
        Dim __ctrl4 As System.Web.UI.WebControls.Button
        Dim __parser As System.Web.UI.IParserAccessor
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(2.0R, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.BorderColor = System.Drawing.Color.Gray
        __parser = CType(__ctrl, System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.N.B(2164)))
        __ctrl1 = Me.__BuildControlpanelMessageDrag()
        __parser.AddParsedSubObject(__ctrl1)
        ' Offsets continue from the previous slice: 0 + 309 = 309, then 309 + 751 = 1060 for the
        ' next call, and 1060 + 752 = 1812 for the last one here.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(309, 751, True))
        __ctrl2 = Me.__BuildControllblMessageMessage()
        __parser.AddParsedSubObject(__ctrl2)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1060, 752, True))
        __ctrl3 = Me.__BuildControlimgMessage()
        __parser.AddParsedSubObject(__ctrl3)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.N.B(2647)))
        __ctrl4 = Me.__BuildControlButtonOK()
        __parser.AddParsedSubObject(__ctrl4)
        ' Ends at 1812 + 294 = 2106, the offset where panelMainSearch's first slice begins.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1812, 294, True))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlButtonMessage() As System.Web.UI.WebControls.Button
        Dim __ctrl As System.Web.UI.WebControls.Button
        __ctrl = New System.Web.UI.WebControls.Button()
        Me.ButtonMessage = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.CssClass = A.N.B(2562)
        __ctrl.ID = A.N.B(2957)
        __ctrl.Text = A.N.B(2984)
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute(A.N.B(1862), A.N.B(2622))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlButtonMessage_ModalPopupExtender() As AjaxControlToolkit.ModalPopupExtender
        Dim __ctrl As AjaxControlToolkit.ModalPopupExtender
        __ctrl = New AjaxControlToolkit.ModalPopupExtender()
        Me.ButtonMessage_ModalPopupExtender = __ctrl
        ' Casts to Control and ExtenderControl reach members declared on those base types through
        ' the extender instance.
        CType(__ctrl, System.Web.UI.Control).TemplateControl = Me
        CType(__ctrl, System.Web.UI.Control).ApplyStyleSheetSkin(Me)
        CType(__ctrl, System.Web.UI.Control).ID = A.N.B(2997)
        ' CSS class applied to the page-covering background shown behind the popup.
        __ctrl.BackgroundCssClass = A.N.B(3062)
        __ctrl.PopupControlID = A.N.B(2597)
        CType(__ctrl, System.Web.UI.ExtenderControl).TargetControlID = A.N.B(2957)
        __ctrl.PopupDragHandleControlID = A.N.B(2278)
        __ctrl.CancelControlID = A.N.B(2575)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltmrRefresh() As System.Web.UI.Timer
        Dim __ctrl As System.Web.UI.Timer
        __ctrl = New System.Web.UI.Timer()
        Me.tmrRefresh = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ID = A.N.B(3093)
        ' 3600000 milliseconds is 60 minutes between ticks.
        __ctrl.Interval = 3600000
        __ctrl.Enabled = True
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
        ' A literal is parsed into the timer as a child, carried over from the markup between its
        ' tags.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.N.B(2135)))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtFind() As System.Web.UI.WebControls.TextBox
        Dim __ctrl As System.Web.UI.WebControls.TextBox
        __ctrl = New System.Web.UI.WebControls.TextBox()
        Me.txtFind = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = A.N.B(3114)
        __ctrl.Width = New System.Web.UI.WebControls.Unit(300.0R, System.Web.UI.WebControls.UnitType.Pixel)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmdFind() As System.Web.UI.WebControls.Button
        Dim __ctrl As System.Web.UI.WebControls.Button
        __ctrl = New System.Web.UI.WebControls.Button()
        Me.cmdFind = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.CssClass = A.N.B(2562)
        __ctrl.ID = A.N.B(3129)
        __ctrl.Text = A.N.B(931)
        __ctrl.Width = New System.Web.UI.WebControls.Unit(96.0R, System.Web.UI.WebControls.UnitType.Pixel)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbuttonTemplate() As ComponentArt.Web.UI.ClientTemplate
        Dim __ctrl As ComponentArt.Web.UI.ClientTemplate
        __ctrl = New ComponentArt.Web.UI.ClientTemplate()
        Me.buttonTemplate = __ctrl
        CType(__ctrl, System.Web.UI.Control).ID = A.N.B(3144)
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.N.B(3173)))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control7(ByVal __ctrl As ComponentArt.Web.UI.ClientTemplateCollection)
        Dim __ctrl1 As ComponentArt.Web.UI.ClientTemplate = Me.__BuildControlbuttonTemplate()
        __ctrl.Add(__ctrl1)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control11() As ComponentArt.Web.UI.GridColumn
        Dim __ctrl As ComponentArt.Web.UI.GridColumn
        __ctrl = New ComponentArt.Web.UI.GridColumn()
        __ctrl.DataField = A.N.B(1015)
        __ctrl.SortedDataCellCssClass = A.N.B(3641)
        __ctrl.Visible = False
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control12() As ComponentArt.Web.UI.GridColumn
        Dim __ctrl As ComponentArt.Web.UI.GridColumn
        __ctrl = New ComponentArt.Web.UI.GridColumn()
        __ctrl.DataField = A.N.B(3670)
        __ctrl.HeadingText = A.N.B(3689)
        __ctrl.SortedDataCellCssClass = A.N.B(3641)
        __ctrl.FixedWidth = True
        __ctrl.Width = 150
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control13() As ComponentArt.Web.UI.GridColumn
        Dim __ctrl As ComponentArt.Web.UI.GridColumn
        __ctrl = New ComponentArt.Web.UI.GridColumn()
        __ctrl.DataField = A.N.B(3702)
        __ctrl.HeadingText = A.N.B(1766)
        __ctrl.SortedDataCellCssClass = A.N.B(3641)
        __ctrl.FixedWidth = True
        __ctrl.Width = 75
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control14() As ComponentArt.Web.UI.GridColumn
        Dim __ctrl As ComponentArt.Web.UI.GridColumn
        __ctrl = New ComponentArt.Web.UI.GridColumn()
        __ctrl.DataField = A.N.B(1172)
        __ctrl.HeadingText = A.N.B(3721)
        __ctrl.SortedDataCellCssClass = A.N.B(3641)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control15() As ComponentArt.Web.UI.GridColumn
        Dim __ctrl As ComponentArt.Web.UI.GridColumn
        __ctrl = New ComponentArt.Web.UI.GridColumn()
        __ctrl.DataField = A.N.B(3738)
        __ctrl.HeadingText = A.N.B(3759)
        __ctrl.SortedDataCellCssClass = A.N.B(3641)
        __ctrl.FixedWidth = True
        __ctrl.Width = 50
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control16() As ComponentArt.Web.UI.GridColumn
        Dim __ctrl As ComponentArt.Web.UI.GridColumn
        __ctrl = New ComponentArt.Web.UI.GridColumn()
        __ctrl.DataCellClientTemplateId = A.N.B(3144)
        __ctrl.FixedWidth = True
        __ctrl.Width = 110
        __ctrl.Align = ComponentArt.Web.UI.TextAlign.Right
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control10(ByVal __ctrl As ComponentArt.Web.UI.GridColumnCollection)
        Dim __ctrl1 As ComponentArt.Web.UI.GridColumn = Me.__BuildControl__control11()
        __ctrl.Add(__ctrl1)
        Dim __ctrl2 As ComponentArt.Web.UI.GridColumn = Me.__BuildControl__control12()
        __ctrl.Add(__ctrl2)
        Dim __ctrl3 As ComponentArt.Web.UI.GridColumn = Me.__BuildControl__control13()
        __ctrl.Add(__ctrl3)
        Dim __ctrl4 As ComponentArt.Web.UI.GridColumn = Me.__BuildControl__control14()
        __ctrl.Add(__ctrl4)
        Dim __ctrl5 As ComponentArt.Web.UI.GridColumn = Me.__BuildControl__control15()
        __ctrl.Add(__ctrl5)
        Dim __ctrl6 As ComponentArt.Web.UI.GridColumn = Me.__BuildControl__control16()
        __ctrl.Add(__ctrl6)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control9() As ComponentArt.Web.UI.GridLevel
        Dim __ctrl As ComponentArt.Web.UI.GridLevel
        __ctrl = New ComponentArt.Web.UI.GridLevel()
        __ctrl.DataKeyField = A.N.B(1015)
        Me.__BuildControl__control10(__ctrl.Columns)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control8(ByVal __ctrl As ComponentArt.Web.UI.GridLevelCollection)
        Dim __ctrl1 As ComponentArt.Web.UI.GridLevel = Me.__BuildControl__control9()
        __ctrl.Add(__ctrl1)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlgridResult() As ComponentArt.Web.UI.DataGrid
        Dim __ctrl As ComponentArt.Web.UI.DataGrid
        __ctrl = New ComponentArt.Web.UI.DataGrid()
        Me.gridResult = __ctrl
        CType(__ctrl, System.Web.UI.Control).ApplyStyleSheetSkin(Me)
        CType(__ctrl, System.Web.UI.Control).ID = A.N.B(3772)
        CType(__ctrl, System.Web.UI.WebControls.WebControl).Width = New System.Web.UI.WebControls.Unit(100.0R, System.Web.UI.WebControls.UnitType.Percentage)
        CType(__ctrl, ComponentArt.Web.UI.Grid).AutoTheming = True
        CType(__ctrl, ComponentArt.Web.UI.Grid).AllowMultipleSelect = False
        CType(__ctrl, ComponentArt.Web.UI.Grid).AllowColumnResizing = False
        ' Selecting a row posts back immediately, so the server sees the selection without another
        ' click.
        CType(__ctrl, ComponentArt.Web.UI.Grid).AutoPostBackOnSelect = True
        ' Client templates are added before the levels, so the template ID already exists when the
        ' columns that name it are built.
        Me.__BuildControl__control7(CType(__ctrl, ComponentArt.Web.UI.Grid).ClientTemplates)
        Me.__BuildControl__control8(CType(__ctrl, ComponentArt.Web.UI.Grid).Levels)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelMainSearch() As System.Web.UI.WebControls.Panel
        Dim __ctrl As System.Web.UI.WebControls.Panel
        __ctrl = New System.Web.UI.WebControls.Panel()
        Me.panelMainSearch = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = A.N.B(3793)
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        Dim __ctrl1 As System.Web.UI.WebControls.TextBox
        Dim __ctrl2 As System.Web.UI.WebControls.Button
        Dim __ctrl3 As ComponentArt.Web.UI.DataGrid
        Dim __parser As System.Web.UI.IParserAccessor
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(2.0R, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.BorderColor = System.Drawing.Color.Gray
        __parser = CType(__ctrl, System.Web.UI.IParserAccessor)
        ' Slice at 2106 with length 428, continuing directly after the popup's last slice.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2106, 428, True))
        __ctrl1 = Me.__BuildControltxtFind()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.N.B(3824)))
        __ctrl2 = Me.__BuildControlcmdFind()
        __parser.AddParsedSubObject(__ctrl2)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.N.B(3889)))
        __ctrl3 = Me.__BuildControlgridResult()
        __parser.AddParsedSubObject(__ctrl3)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.N.B(4393)))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDropShadowExtender5() As AjaxControlToolkit.DropShadowExtender
        Dim __ctrl As AjaxControlToolkit.DropShadowExtender
        __ctrl = New AjaxControlToolkit.DropShadowExtender()
        Me.DropShadowExtender5 = __ctrl
        CType(__ctrl, System.Web.UI.Control).TemplateControl = Me
        CType(__ctrl, System.Web.UI.Control).ApplyStyleSheetSkin(Me)
        CType(__ctrl, System.Web.UI.Control).ID = A.N.B(4591)
        CType(__ctrl, System.Web.UI.ExtenderControl).TargetControlID = A.N.B(3793)
        __ctrl.Opacity = 0.5F
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblDaemonDescription() As System.Web.UI.WebControls.Literal
        Dim __ctrl As System.Web.UI.WebControls.Literal
        __ctrl = New System.Web.UI.WebControls.Literal()
        Me.lblDaemonDescription = __ctrl
        __ctrl.ID = A.N.B(4630)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblWorkflowName() As System.Web.UI.WebControls.Literal
        Dim __ctrl As System.Web.UI.WebControls.Literal
        __ctrl = New System.Web.UI.WebControls.Literal()
        Me.lblWorkflowName = __ctrl
        __ctrl.ID = A.N.B(4671)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblInterval() As System.Web.UI.WebControls.Literal
        Dim __ctrl As System.Web.UI.WebControls.Literal
        __ctrl = New System.Web.UI.WebControls.Literal()
        Me.lblInterval = __ctrl
        __ctrl.ID = A.N.B(4702)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblWorkflowType() As System.Web.UI.WebControls.Literal
        Dim __ctrl As System.Web.UI.WebControls.Literal
        __ctrl = New System.Web.UI.WebControls.Literal()
        Me.lblWorkflowType = __ctrl
        __ctrl.ID = A.N.B(4725)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblHotfolder() As System.Web.UI.WebControls.Literal
        Dim __ctrl As System.Web.UI.WebControls.Literal
        __ctrl = New System.Web.UI.WebControls.Literal()
        Me.lblHotfolder = __ctrl
        __ctrl.ID = A.N.B(4756)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblCommands() As System.Web.UI.WebControls.Label
        Dim __ctrl As System.Web.UI.WebControls.Label
        __ctrl = New System.Web.UI.WebControls.Label()
        Me.lblCommands = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = A.N.B(4781)
        __ctrl.Text = ""
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute(A.N.B(1862), A.N.B(4804))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlPanel1() As System.Web.UI.WebControls.Panel
        Dim __ctrl As System.Web.UI.WebControls.Panel
        __ctrl = New System.Web.UI.WebControls.Panel()
        Me.Panel1 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = A.N.B(4891)
        __ctrl.ScrollBars = System.Web.UI.WebControls.ScrollBars.Auto
        Dim __ctrl1 As System.Web.UI.WebControls.Label
        Dim __parser As System.Web.UI.IParserAccessor
        __ctrl.Width = New System.Web.UI.WebControls.Unit(1000.0R, System.Web.UI.WebControls.UnitType.Pixel)
        __parser = CType(__ctrl, System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.N.B(4904)))
        __ctrl1 = Me.__BuildControllblCommands()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.N.B(4973)))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblComments() As System.Web.UI.WebControls.Label
        Dim __ctrl As System.Web.UI.WebControls.Label
        __ctrl = New System.Web.UI.WebControls.Label()
        Me.lblComments = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = A.N.B(5034)
        __ctrl.Text = ""
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute(A.N.B(1862), A.N.B(4804))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlPanel2() As System.Web.UI.WebControls.Panel
        Dim __ctrl As System.Web.UI.WebControls.Panel
        __ctrl = New System.Web.UI.WebControls.Panel()
        Me.Panel2 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = A.N.B(5057)
        __ctrl.ScrollBars = System.Web.UI.WebControls.ScrollBars.Auto
        Dim __ctrl1 As System.Web.UI.WebControls.Label
        Dim __parser As System.Web.UI.IParserAccessor
        __ctrl.Width = New System.Web.UI.WebControls.Unit(1000.0R, System.Web.UI.WebControls.UnitType.Pixel)
        __parser = CType(__ctrl, System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.N.B(4904)))
        __ctrl1 = Me.__BuildControllblComments()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.N.B(4973)))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelResult() As System.Web.UI.WebControls.Panel
        Dim __ctrl As System.Web.UI.WebControls.Panel
        __ctrl = New System.Web.UI.WebControls.Panel()
        Me.panelResult = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = A.N.B(5070)
        __ctrl.Visible = False
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        Dim __ctrl1, __ctrl2, __ctrl3, __ctrl4, __ctrl5 As System.Web.UI.WebControls.Literal
        Dim __ctrl6, __ctrl7 As System.Web.UI.WebControls.Panel
        Dim __parser As System.Web.UI.IParserAccessor
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(2.0R, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.BorderColor = System.Drawing.Color.Gray
        __parser = CType(__ctrl, System.Web.UI.IParserAccessor)
        ' Slices here run back to back: 2534 + 897 = 3431, 3431 + 363 = 3794, 3794 + 358 = 4152,
        ' 4152 + 351 = 4503, 4503 + 347 = 4850, 4850 + 482 = 5332.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2534, 897, True))
        __ctrl1 = Me.__BuildControllblDaemonDescription()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3431, 363, True))
        __ctrl2 = Me.__BuildControllblWorkflowName()
        __parser.AddParsedSubObject(__ctrl2)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3794, 358, True))
        __ctrl3 = Me.__BuildControllblInterval()
        __parser.AddParsedSubObject(__ctrl3)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4152, 351, True))
        __ctrl4 = Me.__BuildControllblWorkflowType()
        __parser.AddParsedSubObject(__ctrl4)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4503, 347, True))
        __ctrl5 = Me.__BuildControllblHotfolder()
        __parser.AddParsedSubObject(__ctrl5)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4850, 482, True))
        __ctrl6 = Me.__BuildControlPanel1()
        __parser.AddParsedSubObject(__ctrl6)
        ' The last slice ends at 5332 + 328 = 5660. Markup inserted or removed earlier in the
        ' sequence would shift every later offset.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5332, 328, True))
        __ctrl7 = Me.__BuildControlPanel2()
        __parser.AddParsedSubObject(__ctrl7)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.N.B(4393)))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDropShadowExtender1() As AjaxControlToolkit.DropShadowExtender
        Dim __ctrl As AjaxControlToolkit.DropShadowExtender
        __ctrl = New AjaxControlToolkit.DropShadowExtender()
        Me.DropShadowExtender1 = __ctrl
        CType(__ctrl, System.Web.UI.Control).TemplateControl = Me
        CType(__ctrl, System.Web.UI.Control).ApplyStyleSheetSkin(Me)
        CType(__ctrl, System.Web.UI.Control).ID = A.N.B(5093)
        CType(__ctrl, System.Web.UI.ExtenderControl).TargetControlID = A.N.B(5070)
        __ctrl.Opacity = 0.5F
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control6(ByVal __ctrl As System.Web.UI.Control)
        Dim __ctrl1 As System.Web.UI.Timer
        Dim __ctrl2 As System.Web.UI.WebControls.Panel
        Dim __ctrl3 As AjaxControlToolkit.DropShadowExtender
        Dim __ctrl4 As System.Web.UI.WebControls.Panel
        Dim __ctrl5 As AjaxControlToolkit.DropShadowExtender
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.N.B(5132)))
        __ctrl1 = Me.__BuildControltmrRefresh()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.N.B(5132)))
        __ctrl2 = Me.__BuildControlpanelMainSearch()
        __parser.AddParsedSubObject(__ctrl2)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.N.B(2135)))
        __ctrl3 = Me.__BuildControlDropShadowExtender5()
        __parser.AddParsedSubObject(__ctrl3)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.N.B(5165)))
        __ctrl4 = Me.__BuildControlpanelResult()
        __parser.AddParsedSubObject(__ctrl4)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.N.B(2135)))
        __ctrl5 = Me.__BuildControlDropShadowExtender1()
        __parser.AddParsedSubObject(__ctrl5)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.N.B(5242)))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanelMain() As System.Web.UI.UpdatePanel
        Dim __ctrl As System.Web.UI.UpdatePanel
        __ctrl = New System.Web.UI.UpdatePanel()
        Me.UpdatePanelMain = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ContentTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control6))
        __ctrl.ID = A.N.B(5267)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlContent1(ByVal __ctrl As System.Web.UI.Control)
        Dim __ctrl1 As System.Web.UI.UpdateProgress
        Dim __ctrl2 As System.Web.UI.WebControls.Panel
        Dim __ctrl3 As System.Web.UI.WebControls.Button
        Dim __ctrl4 As AjaxControlToolkit.ModalPopupExtender
        Dim __ctrl5 As System.Web.UI.UpdatePanel
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.N.B(5298)))
        __ctrl1 = Me.__BuildControlupdateProgressMain()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.N.B(5298)))
        __ctrl2 = Me.__BuildControlpanelMessage()
        __parser.AddParsedSubObject(__ctrl2)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.N.B(5315)))
        __ctrl3 = Me.__BuildControlButtonMessage()
        __parser.AddParsedSubObject(__ctrl3)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.N.B(5315)))
        __ctrl4 = Me.__BuildControlButtonMessage_ModalPopupExtender()
        __parser.AddParsedSubObject(__ctrl4)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.N.B(5298)))
        __ctrl5 = Me.__BuildControlUpdatePanelMain()
        __parser.AddParsedSubObject(__ctrl5)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.N.B(5328)))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As search_aspx)
        __ctrl.Title = ""
        ' Same argument as dependencies(1) in New, so the master page used here is also a tracked
        ' file.
        __ctrl.MasterPageFile = A.N.B(5333)
        ' Runs before any content template is instantiated, so culture settings are in place when
        ' the controls and literals are created.
        Me.InitializeCulture()
        ' The first argument must match a ContentPlaceHolder ID in the master page, or the content
        ' has nowhere to go.
        Me.AddContentTemplate(A.N.B(5372), New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControlContent1)))
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.N.B(5385)))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(search_aspx.__stringResource, 0)
        Me.__BuildControlTree(Me)
        Me.AddWrappedFileDependencies(search_aspx.__fileDependencies)
        ' Turns on request validation, so later reads of form, query string or cookie values that
        ' contain markup-like input throw instead of returning it.
        Me.Request.ValidateInput()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return 1521829730
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
