Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
    ''' <summary>
    ''' Builds the control tree for a page that inherits Global.Services. Each builder method
    ''' creates one control, template or collection entry, sets its properties and attaches its
    ''' children in the order they render. Named controls are stored in members such as
    ''' gridServices, cmbFilter and panelLogging, which this class does not declare and so inherits.
    ''' Base-class code reaches the built controls through those members once FrameworkInitialize
    ''' has run.
    ''' </summary>
    Public Class services_aspx
        Inherits Global.Services

        ''' <summary>
        ''' Shared, so one flag serves every instance of this page type in the application domain.
        ''' It is raised only after both fields below have been filled.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Holds what ReadStringResource returned. FrameworkInitialize passes it to
        ''' SetStringResourcePointer on each instance, and every CreateResourceBasedLiteralControl
        ''' slice in this class is cut from it. The slices used here run from offset 0 up to an end
        ''' at 5857 + 584 = 6441.
        ''' </summary>
        Private Shared __stringResource As Object
        ''' <summary>
        ''' Holds the wrapped form of the four paths listed in the constructor. It is built once,
        ''' and FrameworkInitialize then adds it to every page instance.
        ''' </summary>
        Private Shared __fileDependencies As Object

        ''' <summary>
        ''' A new page instance is created for each request, so this constructor runs for each
        ''' request. Only the first instance in the application domain pays for reading the string
        ''' resource and wrapping the dependency list.
        ''' </summary>
        <DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            ' The same argument, 10922, fills dependency entry 0 below. Whatever path this yields
            ' is therefore also watched for changes.
            Me.AppRelativeVirtualPath = A.P.B(10922)
            ' This runs only for the first instance. Every later instance reuses the same string
            ' resource and dependency list.
            If Not __initialized Then
                ' The resource is read once here. The pointer into it is set per instance later,
                ' in FrameworkInitialize, before any slice is used.
                __stringResource = Me.ReadStringResource()
                ' New String(3) gives upper bound 3, so four slots, indices 0 to 3. Adding a
                ' dependency means raising the bound as well.
                Dim dependencies As String() = New String(3) {}
                dependencies(0) = A.P.B(10922)
                dependencies(1) = A.P.B(10861)
                dependencies(2) = A.P.B(10953)
                dependencies(3) = A.P.B(10998)
                ' GetWrappedFileDependencies turns the plain string array into the form that
                ' AddWrappedFileDependencies accepts. The conversion is done once rather than on
                ' every request.
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                ' The flag is set last, after both shared fields hold their values.
                __initialized = True
            End If
        End Sub

        ''' <summary>
        ''' False means events are not wired by method name. Page_Load and similar handlers reach
        ''' this page only through Handles or AddHandler.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Builds the image shown inside the progress box. No member receives it, so at runtime it
        ''' can only be reached by walking the control tree under control4. A new one is created
        ''' each time the progress template is instantiated.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As Image
            Dim __ctrl As New Image()
            ' The stylesheet skin is applied before any property is set, so the values assigned
            ' below win over the theme's.
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = A.P.B(4389)
            __ctrl.ImageUrl = A.P.B(4402)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the inner progress panel that wraps the image between two literals. The
        ''' IAttributeAccessor call puts a raw attribute into the panel's Attributes collection, and
        ''' that attribute is rendered on its element as given. The first argument, 4466, is the
        ''' same one that panelMessage and ButtonMessage pass, but with a different second argument.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As Panel
            Dim __ctrl As New Panel()
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = A.P.B(4453)
            CType(__ctrl, IAttributeAccessor).SetAttribute(A.P.B(4466), A.P.B(4477))
            ' Children added through IParserAccessor render in the order they are added. Here that
            ' order is literal 4552, the image, then literal 4607.
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(A.P.B(4552)))
            Dim __ctrl1 As Image = Me.__BuildControl__control5()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(A.P.B(4607)))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the outer progress panel, the only control in the progress template apart from
        ''' its two surrounding literals. Its CssClass argument, 4683, is passed nowhere else in
        ''' this page.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As Panel
            Dim __ctrl As New Panel()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = A.P.B(4656)
            ' With 100 % width and height, the progress panel fills whatever box its parent gives
            ' it.
            __ctrl.Width = New Unit(100.0R, UnitType.Percentage)
            __ctrl.Height = New Unit(100.0R, UnitType.Percentage)
            __ctrl.CssClass = A.P.B(4683)
            Dim __parser As IParserAccessor = __ctrl
            ' Literal 4702 opens this panel's content and 4739 closes it. The same 4739 also opens
            ' __BuildControl__control2 and __BuildControl__control6 and is the timer's only child.
            __parser.AddParsedSubObject(New LiteralControl(A.P.B(4702)))
            Dim __ctrl1 As Panel = Me.__BuildControl__control4()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(A.P.B(4739)))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Serves as the BuildTemplateMethod for ProgressTemplate. The UpdateProgress passes in the
        ''' container it created, and this method fills it with literal, control3 and literal. Each
        ''' instantiation therefore gets a fresh panel chain, and no member keeps a reference to
        ''' those controls.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control2(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(A.P.B(4739)))
            Dim __ctrl1 As Panel = Me.__BuildControl__control3()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(A.P.B(4768)))
        End Sub

        ''' <summary>
        ''' Builds the UpdateProgress and stores it in updateProgressMain before configuring it, so
        ''' the member refers to the same object whose properties are set below.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlupdateProgressMain() As UpdateProgress
            Dim __ctrl As New UpdateProgress()
            Me.updateProgressMain = __ctrl
            __ctrl.TemplateControl = Me
            ' The template is instantiated by the UpdateProgress itself. The progress panel and
            ' image are built then, not while the page tree is built.
            __ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control2))
            __ctrl.ID = A.P.B(4789)
            ' The progress template appears only when an async postback takes longer than 750 ms,
            ' so short refreshes finish without it. No AssociatedUpdatePanelID is set, so an async
            ' postback from any panel on the page can show it.
            __ctrl.DisplayAfter = 750
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the caption label inside the popup's drag strip. Its Text comes from argument
        ''' 4861 here, and server code can replace it through lblMessageCaption before the box is
        ''' rendered.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControllblMessageCaption() As Label
            Dim __ctrl As New Label()
            Me.lblMessageCaption = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = A.P.B(4826)
            __ctrl.Text = A.P.B(4861)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the caption strip at the top of the popup box. Its ID argument, 4882, is the same
        ''' one the modal extender passes as PopupDragHandleControlID. Renaming one without the
        ''' other leaves the box without a drag handle.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlpanelMessageDrag() As Panel
            Dim __ctrl As New Panel()
            Me.panelMessageDrag = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = A.P.B(4882)
            Dim __parser As IParserAccessor = __ctrl
            ' The resource slices are contiguous: offset plus length of each equals the offset of
            ' the next. Here 0 + 309 = 309, where the slice in panelMessage starts. Any pair
            ' changed here has to stay in step with the resource text and with every later pair.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 309, True))
            Dim __ctrl1 As Label = Me.__BuildControllblMessageCaption()
            __parser.AddParsedSubObject(__ctrl1)
            ' Literal 4915 closes the strip after the caption label.
            __parser.AddParsedSubObject(New LiteralControl(A.P.B(4915)))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the label for the popup's message text. Server code sets that text through
        ''' lblMessageMessage, and Text starts from argument 5130.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControllblMessageMessage() As Label
            Dim __ctrl As New Label()
            Me.lblMessageMessage = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = A.P.B(5095)
            __ctrl.Text = A.P.B(5130)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the image shown in the popup box between the message and the OK button. Its
        ''' ImageUrl argument, 466, is passed nowhere else in this page.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlimgMessage() As Image
            Dim __ctrl As New Image()
            Me.imgMessage = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = A.P.B(5145)
            __ctrl.ImageUrl = A.P.B(466)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the popup's OK button. Its ID argument, 5179, is the one the extender passes as
        ''' CancelControlID. Its Text argument, 1379, also labels the second filter entry. Width is
        ''' fixed at 96 px, narrower than cmdRefresh's 128 px.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlButtonOK() As Button
            Dim __ctrl As New Button()
            Me.ButtonOK = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            ' ButtonOK, ButtonMessage and cmdRefresh all use CssClass 5166, so a change to that
            ' class restyles all three buttons.
            __ctrl.CssClass = A.P.B(5166)
            __ctrl.ID = A.P.B(5179)
            __ctrl.Text = A.P.B(1379)
            __ctrl.Width = New Unit(96.0R, UnitType.Pixel)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the popup box itself. Its ID argument, 5196, is passed as PopupControlID, which
        ''' makes this panel what the modal extender shows and hides. In render order its children
        ''' are literal, drag strip, resource slice, message label, resource slice, image, literal,
        ''' OK button and a final resource slice.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlpanelMessage() As Panel
            Dim __ctrl As New Panel()
            Me.panelMessage = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = A.P.B(5196)
            ' This panel and ButtonMessage set the same attribute pair, 4466 and 5221. Changing
            ' the pair on one leaves the other as it was.
            CType(__ctrl, IAttributeAccessor).SetAttribute(A.P.B(4466), A.P.B(5221))
            __ctrl.BorderStyle = BorderStyle.Solid
            __ctrl.BorderWidth = New Unit(2.0R, UnitType.Pixel)
            __ctrl.BorderColor = System.Drawing.Color.Gray
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(A.P.B(4768)))
            Dim __ctrl1 As Panel = Me.__BuildControlpanelMessageDrag()
            __parser.AddParsedSubObject(__ctrl1)
            ' The chain continues: 309 + 751 = 1060 for the next slice, and 1060 + 752 = 1812 for
            ' the one after.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(309, 751, True))
            Dim __ctrl2 As Label = Me.__BuildControllblMessageMessage()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1060, 752, True))
            Dim __ctrl3 As Image = Me.__BuildControlimgMessage()
            __parser.AddParsedSubObject(__ctrl3)
            ' Literal 5246 separates the image from the OK button.
            __parser.AddParsedSubObject(New LiteralControl(A.P.B(5246)))
            Dim __ctrl4 As Button = Me.__BuildControlButtonOK()
            __parser.AddParsedSubObject(__ctrl4)
            ' 1812 + 294 = 2106, the offset read by statusTemplate.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1812, 294, True))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the button that opens the popup. Its ID argument, 5556, is the extender's
        ''' TargetControlID. No Click handler is attached in this method, so any server-side
        ''' reaction to a click has to be wired elsewhere.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlButtonMessage() As Button
            Dim __ctrl As New Button()
            Me.ButtonMessage = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.CssClass = A.P.B(5166)
            __ctrl.ID = A.P.B(5556)
            __ctrl.Text = A.P.B(5583)
            CType(__ctrl, IAttributeAccessor).SetAttribute(A.P.B(4466), A.P.B(5221))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the ModalPopupExtender that ties ButtonMessage, panelMessage, panelMessageDrag
        ''' and ButtonOK together through their ID arguments. It is added after all of them to the
        ''' same parent in __BuildControlContent1.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlButtonMessage_ModalPopupExtender() As AjaxControlToolkit.ModalPopupExtender
            Dim __ctrl As New AjaxControlToolkit.ModalPopupExtender()
            ' ButtonMessage is the target, so clicking it shows panelMessage as a modal box over
            ' the BackgroundCssClass layer.
            Me.ButtonMessage_ModalPopupExtender = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = A.P.B(5596)
            __ctrl.BackgroundCssClass = A.P.B(5661)
            ' 5196 is also the argument used for panelMessage's ID, and the two have to be changed
            ' together.
            __ctrl.PopupControlID = A.P.B(5196)
            __ctrl.TargetControlID = A.P.B(5556)
            ' panelMessageDrag, which holds the caption, is the handle by which the box can be
            ' dragged.
            __ctrl.PopupDragHandleControlID = A.P.B(4882)
            ' ButtonOK is the cancel control, so clicking it hides the popup on the client.
            __ctrl.CancelControlID = A.P.B(5179)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the refresh timer and stores it in tmrRefresh. That member is how other code can
        ''' switch the timer on or change its Interval.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltmrRefresh() As System.Web.UI.Timer
            Dim __ctrl As New System.Web.UI.Timer()
            Me.tmrRefresh = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = A.P.B(5692)
            ' The interval is 5000 ms, one tick every five seconds, but Enabled is False. No tick
            ' happens until code elsewhere turns the timer on.
            __ctrl.Interval = 5000
            __ctrl.Enabled = False
            Dim __parser As IParserAccessor = __ctrl
            ' The timer's only child is literal 4739, the same literal that opens several
            ' templates in this page.
            __parser.AddParsedSubObject(New LiteralControl(A.P.B(4739)))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the first of three command links in a gridServices cell. A LinkButton raises its
        ''' Command event with its CommandName and bubbles it up through its containers, so a
        ''' handler can tell the three links apart by command name, here 564. No CommandArgument is
        ''' set, so the command name is the only value the event carries from the button.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As LinkButton
            Dim __ctrl As New LinkButton()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            ' All three command templates repeat these IDs, command names and link texts. A change
            ' to one grid's commands belongs in the other two as well.
            __ctrl.ID = A.P.B(3536)
            __ctrl.CommandName = A.P.B(564)
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(A.P.B(979)))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the second command link, with CommandName 590 and link text 5713.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control10() As LinkButton
            Dim __ctrl As New LinkButton()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = A.P.B(3563)
            __ctrl.CommandName = A.P.B(590)
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(A.P.B(5713)))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the third command link, with CommandName 614 and link text 5722.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control11() As LinkButton
            Dim __ctrl As New LinkButton()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = A.P.B(3588)
            __ctrl.CommandName = A.P.B(614)
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(A.P.B(5722)))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Serves as the BuildTemplateMethod of commandTemplate. The container comes from whoever
        ''' instantiates the template. This method fills it with literal 5737, then the three links
        ''' separated by literal 5854 twice, then closing literal 5975.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control8(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(A.P.B(5737)))
            Dim __ctrl1 As LinkButton = Me.__BuildControl__control9()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(A.P.B(5854)))
            Dim __ctrl2 As LinkButton = Me.__BuildControl__control10()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl(A.P.B(5854)))
            Dim __ctrl3 As LinkButton = Me.__BuildControl__control11()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(New LiteralControl(A.P.B(5975)))
        End Sub

        ''' <summary>
        ''' Builds the server template used by the last column of gridServices. Its ID argument,
        ''' 6084, is that column's DataCellServerTemplateId, which is the only link between the two.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlcommandTemplate() As ComponentArt.Web.UI.GridServerTemplate
            Dim __ctrl As New ComponentArt.Web.UI.GridServerTemplate()
            Me.commandTemplate = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            ' Each use of the template calls __BuildControl__control8 again, so every use gets its
            ' own new set of LinkButtons.
            __ctrl.Template = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control8))
            __ctrl.ID = A.P.B(6084)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Fills the grid's ServerTemplates with its single template. It is called before
        ''' __BuildControl__control13 builds the level whose column names this template.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control7(ByVal __ctrl As ComponentArt.Web.UI.GridServerTemplateCollection)
            Dim __ctrl1 As ComponentArt.Web.UI.GridServerTemplate = Me.__BuildControlcommandTemplate()
            __ctrl.Add(__ctrl1)
        End Sub

        ''' <summary>
        ''' Builds the client template for the status column. Its body is one resource slice. Its ID
        ''' argument, 6115, is the DataCellClientTemplateId of __BuildControl__control23.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlstatusTemplate() As ComponentArt.Web.UI.ClientTemplate
            Dim __ctrl As New ComponentArt.Web.UI.ClientTemplate()
            Me.statusTemplate = __ctrl
            __ctrl.ID = A.P.B(6115)
            Dim __parser As IParserAccessor = __ctrl
            ' 2106 + 259 = 2365, the offset read by panelMainDaemons1. All three status templates
            ' read slices of the same length, 259.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2106, 259, True))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Fills ClientTemplates with statusTemplate. Like the server template, it is added before
        ''' the level that refers to it.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control12(ByVal __ctrl As ComponentArt.Web.UI.ClientTemplateCollection)
            Dim __ctrl1 As ComponentArt.Web.UI.ClientTemplate = Me.__BuildControlstatusTemplate()
            __ctrl.Add(__ctrl1)
        End Sub

        ''' <summary>
        ''' Builds the first of four conditional formats. Each format pairs a ClientFilter with a
        ''' row class and a selected-row class. The same four argument triples, running from 6144 to
        ''' 6817, are repeated unchanged for gridServices2 and gridServices3.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As ComponentArt.Web.UI.GridConditionalFormat
            Dim __ctrl As New ComponentArt.Web.UI.GridConditionalFormat()
            __ctrl.ClientFilter = A.P.B(6144)
            __ctrl.RowCssClass = A.P.B(6241)
            __ctrl.SelectedRowCssClass = A.P.B(6270)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As ComponentArt.Web.UI.GridConditionalFormat
            Dim __ctrl As New ComponentArt.Web.UI.GridConditionalFormat()
            __ctrl.ClientFilter = A.P.B(6315)
            __ctrl.RowCssClass = A.P.B(6412)
            __ctrl.SelectedRowCssClass = A.P.B(6441)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As ComponentArt.Web.UI.GridConditionalFormat
            Dim __ctrl As New ComponentArt.Web.UI.GridConditionalFormat()
            __ctrl.ClientFilter = A.P.B(6486)
            __ctrl.RowCssClass = A.P.B(6593)
            __ctrl.SelectedRowCssClass = A.P.B(6632)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control19() As ComponentArt.Web.UI.GridConditionalFormat
            Dim __ctrl As New ComponentArt.Web.UI.GridConditionalFormat()
            __ctrl.ClientFilter = A.P.B(6687)
            __ctrl.RowCssClass = A.P.B(6786)
            __ctrl.SelectedRowCssClass = A.P.B(6817)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Fills the level's ConditionalFormats in the order 16, 17, 18, 19. Reordering these calls
        ''' reorders the collection.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control15(ByVal __ctrl As ComponentArt.Web.UI.GridConditionalFormatCollection)
            Dim __ctrl1 As ComponentArt.Web.UI.GridConditionalFormat = Me.__BuildControl__control16()
            __ctrl.Add(__ctrl1)
            Dim __ctrl2 As ComponentArt.Web.UI.GridConditionalFormat = Me.__BuildControl__control17()
            __ctrl.Add(__ctrl2)
            Dim __ctrl3 As ComponentArt.Web.UI.GridConditionalFormat = Me.__BuildControl__control18()
            __ctrl.Add(__ctrl3)
            Dim __ctrl4 As ComponentArt.Web.UI.GridConditionalFormat = Me.__BuildControl__control19()
            __ctrl.Add(__ctrl4)
        End Sub

        ''' <summary>
        ''' Builds the first hidden column, bound to 671. A hidden column takes no width, so only
        ''' the visible columns count toward the 530 px row.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control21() As ComponentArt.Web.UI.GridColumn
            Dim __ctrl As New ComponentArt.Web.UI.GridColumn()
            ' Both data columns ahead of the status column are hidden, and one of them holds the
            ' level's DataKeyField.
            __ctrl.DataField = A.P.B(671)
            __ctrl.Visible = False
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control22() As ComponentArt.Web.UI.GridColumn
            Dim __ctrl As New ComponentArt.Web.UI.GridColumn()
            __ctrl.DataField = A.P.B(719)
            __ctrl.Visible = False
            Return __ctrl
        End Function

        ''' <summary>
        ''' The status column has no DataField. Each of its cells is drawn from client template
        ''' 6115. FixedWidth with Width 30 pins it at 30 px, and an empty HeadingText leaves its
        ''' header cell blank wherever a header is shown.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control23() As ComponentArt.Web.UI.GridColumn
            Dim __ctrl As New ComponentArt.Web.UI.GridColumn()
            __ctrl.DataCellClientTemplateId = A.P.B(6115)
            __ctrl.HeadingText = ""
            __ctrl.SortedDataCellCssClass = A.P.B(6864)
            __ctrl.FixedWidth = True
            __ctrl.Width = 30
            __ctrl.Align = ComponentArt.Web.UI.TextAlign.Center
            __ctrl.DataCellCssClass = A.P.B(6893)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Data column bound to 629, 100 px wide. It and the next column share DataCellCssClass
        ''' 6951, and all visible columns share SortedDataCellCssClass 6864.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control24() As ComponentArt.Web.UI.GridColumn
            Dim __ctrl As New ComponentArt.Web.UI.GridColumn()
            __ctrl.DataField = A.P.B(629)
            __ctrl.HeadingText = A.P.B(6920)
            __ctrl.SortedDataCellCssClass = A.P.B(6864)
            __ctrl.DataCellCssClass = A.P.B(6951)
            __ctrl.FixedWidth = True
            __ctrl.Width = 100
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control25() As ComponentArt.Web.UI.GridColumn
            Dim __ctrl As New ComponentArt.Web.UI.GridColumn()
            __ctrl.DataField = A.P.B(690)
            __ctrl.HeadingText = A.P.B(6968)
            __ctrl.SortedDataCellCssClass = A.P.B(6864)
            __ctrl.DataCellCssClass = A.P.B(6951)
            __ctrl.FixedWidth = True
            __ctrl.Width = 250
            Return __ctrl
        End Function

        ''' <summary>
        ''' The command column has no DataField. Its cells come from server template 6084, so on the
        ''' server they hold real LinkButton controls whose commands can post back.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control26() As ComponentArt.Web.UI.GridColumn
            Dim __ctrl As New ComponentArt.Web.UI.GridColumn()
            __ctrl.DataCellServerTemplateId = A.P.B(6084)
            __ctrl.SortedDataCellCssClass = A.P.B(6864)
            __ctrl.FixedWidth = True
            __ctrl.Width = 150
            __ctrl.Align = ComponentArt.Web.UI.TextAlign.Center
            __ctrl.DataCellCssClass = A.P.B(7005)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Adds six columns: two hidden data columns, the 30 px status column, the 100 px and 250
        ''' px data columns, then the 150 px command column. The visible widths add up to 30 + 100 +
        ''' 250 + 150 = 530 px.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control20(ByVal __ctrl As ComponentArt.Web.UI.GridColumnCollection)
            Dim __ctrl1 As ComponentArt.Web.UI.GridColumn = Me.__BuildControl__control21()
            __ctrl.Add(__ctrl1)
            Dim __ctrl2 As ComponentArt.Web.UI.GridColumn = Me.__BuildControl__control22()
            __ctrl.Add(__ctrl2)
            Dim __ctrl3 As ComponentArt.Web.UI.GridColumn = Me.__BuildControl__control23()
            __ctrl.Add(__ctrl3)
            Dim __ctrl4 As ComponentArt.Web.UI.GridColumn = Me.__BuildControl__control24()
            __ctrl.Add(__ctrl4)
            Dim __ctrl5 As ComponentArt.Web.UI.GridColumn = Me.__BuildControl__control25()
            __ctrl.Add(__ctrl5)
            Dim __ctrl6 As ComponentArt.Web.UI.GridColumn = Me.__BuildControl__control26()
            __ctrl.Add(__ctrl6)
        End Sub

        ''' <summary>
        ''' Builds the grid's one level. DataKeyField 719 is the same argument as the hidden column
        ''' from __BuildControl__control22. Conditional formats are filled before the columns.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As ComponentArt.Web.UI.GridLevel
            Dim __ctrl As New ComponentArt.Web.UI.GridLevel()
            __ctrl.DataKeyField = A.P.B(719)
            __ctrl.SelectedRowCssClass = A.P.B(7034)
            Me.__BuildControl__control15(__ctrl.ConditionalFormats)
            Me.__BuildControl__control20(__ctrl.Columns)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Only one level is added, so rows of gridServices have no child level beneath them.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control13(ByVal __ctrl As ComponentArt.Web.UI.GridLevelCollection)
            Dim __ctrl1 As ComponentArt.Web.UI.GridLevel = Me.__BuildControl__control14()
            __ctrl.Add(__ctrl1)
        End Sub

        ''' <summary>
        ''' Builds gridServices and stores it in its member before configuring it. Server and client
        ''' templates are registered before Levels is filled, because the level's columns name those
        ''' templates by ID.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlgridServices() As ComponentArt.Web.UI.DataGrid
            Dim __ctrl As New ComponentArt.Web.UI.DataGrid()
            Me.gridServices = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = A.P.B(7057)
            __ctrl.Width = New Unit(100.0R, UnitType.Percentage)
            ' In server running mode, paging, sorting and selection go through the server rather
            ' than being done in the browser.
            __ctrl.RunningMode = ComponentArt.Web.UI.GridRunningMode.Server
            __ctrl.AutoTheming = True
            ' At most one row can be selected. AutoPostBackOnSelect posts back as soon as a row is
            ' picked.
            __ctrl.AllowMultipleSelect = False
            __ctrl.AllowColumnResizing = False
            ' This allows at most 30 rows on one grid page.
            __ctrl.PageSize = 30
            __ctrl.AutoPostBackOnSelect = True
            __ctrl.ShowFooter = False
            ' Only gridServices hides its header. gridServices2 and gridServices3 leave ShowHeader
            ' unset, so the three grids differ here even though their columns are built alike.
            __ctrl.ShowHeader = False
            Me.__BuildControl__control7(__ctrl.ServerTemplates)
            Me.__BuildControl__control12(__ctrl.ClientTemplates)
            Me.__BuildControl__control13(__ctrl.Levels)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the first bordered box, around gridServices. Its children are the resource slice
        ''' from 2365 to 3187, the grid, and closing literal 7117, which the other two grid boxes
        ''' also end with.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlpanelMainDaemons1() As Panel
            Dim __ctrl As New Panel()
            Me.panelMainDaemons1 = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = A.P.B(7082)
            __ctrl.BorderStyle = BorderStyle.Solid
            __ctrl.BorderWidth = New Unit(2.0R, UnitType.Pixel)
            __ctrl.BorderColor = System.Drawing.Color.Gray
            ' The 550 px width holds the 530 px of fixed grid columns. The 2 px solid border is
            ' drawn on top of that.
            __ctrl.Width = New Unit(550.0R, UnitType.Pixel)
            Dim __parser As IParserAccessor = __ctrl
            ' 2365 + 822 = 3187, the offset read by statusTemplate2.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2365, 822, True))
            Dim __ctrl1 As ComponentArt.Web.UI.DataGrid = Me.__BuildControlgridServices()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(A.P.B(7117)))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Adds a drop shadow to panelMainDaemons1. TargetControlID passes that panel's ID
        ''' argument, 7082. Opacity 0.5F makes the shadow half opaque.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlDropShadowExtender5() As AjaxControlToolkit.DropShadowExtender
            Dim __ctrl As New AjaxControlToolkit.DropShadowExtender()
            Me.DropShadowExtender5 = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = A.P.B(7411)
            __ctrl.TargetControlID = A.P.B(7082)
            __ctrl.Opacity = 0.5F
            Return __ctrl
        End Function

        ''' <summary>
        ''' First command link for gridServices2. Its ID, command name and text arguments are the
        ''' same as in __BuildControl__control9.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control29() As LinkButton
            Dim __ctrl As New LinkButton()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = A.P.B(3536)
            __ctrl.CommandName = A.P.B(564)
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(A.P.B(979)))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control30() As LinkButton
            Dim __ctrl As New LinkButton()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = A.P.B(3563)
            __ctrl.CommandName = A.P.B(590)
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(A.P.B(5713)))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control31() As LinkButton
            Dim __ctrl As New LinkButton()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = A.P.B(3588)
            __ctrl.CommandName = A.P.B(614)
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(A.P.B(5722)))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Template body for commandTemplate2. It has the same literals, links and order as
        ''' __BuildControl__control8.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control28(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(A.P.B(5737)))
            Dim __ctrl1 As LinkButton = Me.__BuildControl__control29()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(A.P.B(5854)))
            Dim __ctrl2 As LinkButton = Me.__BuildControl__control30()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl(A.P.B(5854)))
            Dim __ctrl3 As LinkButton = Me.__BuildControl__control31()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(New LiteralControl(A.P.B(5975)))
        End Sub

        ''' <summary>
        ''' commandTemplate2's ID argument, 7450, is what __BuildControl__control46 names as its
        ''' server template. It differs from the first grid's 6084, so each grid finds its own
        ''' template.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlcommandTemplate2() As ComponentArt.Web.UI.GridServerTemplate
            Dim __ctrl As New ComponentArt.Web.UI.GridServerTemplate()
            Me.commandTemplate2 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.Template = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control28))
            __ctrl.ID = A.P.B(7450)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control27(ByVal __ctrl As ComponentArt.Web.UI.GridServerTemplateCollection)
            Dim __ctrl1 As ComponentArt.Web.UI.GridServerTemplate = Me.__BuildControlcommandTemplate2()
            __ctrl.Add(__ctrl1)
        End Sub

        ''' <summary>
        ''' Builds the status template for gridServices2, with ID argument 7483, which
        ''' __BuildControl__control43 refers to.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlstatusTemplate2() As ComponentArt.Web.UI.ClientTemplate
            Dim __ctrl As New ComponentArt.Web.UI.ClientTemplate()
            Me.statusTemplate2 = __ctrl
            __ctrl.ID = A.P.B(7483)
            Dim __parser As IParserAccessor = __ctrl
            ' 3187 + 259 = 3446, where the slice in panelMainDaemons2 begins.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3187, 259, True))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control32(ByVal __ctrl As ComponentArt.Web.UI.ClientTemplateCollection)
            Dim __ctrl1 As ComponentArt.Web.UI.ClientTemplate = Me.__BuildControlstatusTemplate2()
            __ctrl.Add(__ctrl1)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control36() As ComponentArt.Web.UI.GridConditionalFormat
            Dim __ctrl As New ComponentArt.Web.UI.GridConditionalFormat()
            __ctrl.ClientFilter = A.P.B(6144)
            __ctrl.RowCssClass = A.P.B(6241)
            __ctrl.SelectedRowCssClass = A.P.B(6270)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control37() As ComponentArt.Web.UI.GridConditionalFormat
            Dim __ctrl As New ComponentArt.Web.UI.GridConditionalFormat()
            __ctrl.ClientFilter = A.P.B(6315)
            __ctrl.RowCssClass = A.P.B(6412)
            __ctrl.SelectedRowCssClass = A.P.B(6441)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control38() As ComponentArt.Web.UI.GridConditionalFormat
            Dim __ctrl As New ComponentArt.Web.UI.GridConditionalFormat()
            __ctrl.ClientFilter = A.P.B(6486)
            __ctrl.RowCssClass = A.P.B(6593)
            __ctrl.SelectedRowCssClass = A.P.B(6632)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control39() As ComponentArt.Web.UI.GridConditionalFormat
            Dim __ctrl As New ComponentArt.Web.UI.GridConditionalFormat()
            __ctrl.ClientFilter = A.P.B(6687)
            __ctrl.RowCssClass = A.P.B(6786)
            __ctrl.SelectedRowCssClass = A.P.B(6817)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Adds the same four formats as the first grid, in the same order.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control35(ByVal __ctrl As ComponentArt.Web.UI.GridConditionalFormatCollection)
            Dim __ctrl1 As ComponentArt.Web.UI.GridConditionalFormat = Me.__BuildControl__control36()
            __ctrl.Add(__ctrl1)
            Dim __ctrl2 As ComponentArt.Web.UI.GridConditionalFormat = Me.__BuildControl__control37()
            __ctrl.Add(__ctrl2)
            Dim __ctrl3 As ComponentArt.Web.UI.GridConditionalFormat = Me.__BuildControl__control38()
            __ctrl.Add(__ctrl3)
            Dim __ctrl4 As ComponentArt.Web.UI.GridConditionalFormat = Me.__BuildControl__control39()
            __ctrl.Add(__ctrl4)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control41() As ComponentArt.Web.UI.GridColumn
            Dim __ctrl As New ComponentArt.Web.UI.GridColumn()
            __ctrl.DataField = A.P.B(671)
            __ctrl.Visible = False
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control42() As ComponentArt.Web.UI.GridColumn
            Dim __ctrl As New ComponentArt.Web.UI.GridColumn()
            __ctrl.DataField = A.P.B(719)
            __ctrl.Visible = False
            Return __ctrl
        End Function

        ''' <summary>
        ''' This status column points at 7483 instead of 6115, so its cells come from
        ''' statusTemplate2.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control43() As ComponentArt.Web.UI.GridColumn
            Dim __ctrl As New ComponentArt.Web.UI.GridColumn()
            __ctrl.DataCellClientTemplateId = A.P.B(7483)
            __ctrl.HeadingText = ""
            __ctrl.SortedDataCellCssClass = A.P.B(6864)
            __ctrl.FixedWidth = True
            __ctrl.Width = 30
            __ctrl.Align = ComponentArt.Web.UI.TextAlign.Center
            __ctrl.DataCellCssClass = A.P.B(6893)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control44() As ComponentArt.Web.UI.GridColumn
            Dim __ctrl As New ComponentArt.Web.UI.GridColumn()
            __ctrl.DataField = A.P.B(629)
            __ctrl.HeadingText = A.P.B(6920)
            __ctrl.SortedDataCellCssClass = A.P.B(6864)
            __ctrl.DataCellCssClass = A.P.B(6951)
            __ctrl.FixedWidth = True
            __ctrl.Width = 100
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control45() As ComponentArt.Web.UI.GridColumn
            Dim __ctrl As New ComponentArt.Web.UI.GridColumn()
            __ctrl.DataField = A.P.B(690)
            __ctrl.HeadingText = A.P.B(6968)
            __ctrl.SortedDataCellCssClass = A.P.B(6864)
            __ctrl.DataCellCssClass = A.P.B(6951)
            __ctrl.FixedWidth = True
            __ctrl.Width = 250
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control46() As ComponentArt.Web.UI.GridColumn
            Dim __ctrl As New ComponentArt.Web.UI.GridColumn()
            __ctrl.DataCellServerTemplateId = A.P.B(7450)
            __ctrl.SortedDataCellCssClass = A.P.B(6864)
            __ctrl.FixedWidth = True
            __ctrl.Width = 150
            __ctrl.Align = ComponentArt.Web.UI.TextAlign.Center
            __ctrl.DataCellCssClass = A.P.B(7005)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Adds the same six columns with the same widths as __BuildControl__control20, so 530 px
        ''' is visible here too.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control40(ByVal __ctrl As ComponentArt.Web.UI.GridColumnCollection)
            Dim __ctrl1 As ComponentArt.Web.UI.GridColumn = Me.__BuildControl__control41()
            __ctrl.Add(__ctrl1)
            Dim __ctrl2 As ComponentArt.Web.UI.GridColumn = Me.__BuildControl__control42()
            __ctrl.Add(__ctrl2)
            Dim __ctrl3 As ComponentArt.Web.UI.GridColumn = Me.__BuildControl__control43()
            __ctrl.Add(__ctrl3)
            Dim __ctrl4 As ComponentArt.Web.UI.GridColumn = Me.__BuildControl__control44()
            __ctrl.Add(__ctrl4)
            Dim __ctrl5 As ComponentArt.Web.UI.GridColumn = Me.__BuildControl__control45()
            __ctrl.Add(__ctrl5)
            Dim __ctrl6 As ComponentArt.Web.UI.GridColumn = Me.__BuildControl__control46()
            __ctrl.Add(__ctrl6)
        End Sub

        ''' <summary>
        ''' Builds the level for gridServices2. It matches __BuildControl__control14 apart from the
        ''' builders it calls to fill its collections.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control34() As ComponentArt.Web.UI.GridLevel
            Dim __ctrl As New ComponentArt.Web.UI.GridLevel()
            __ctrl.DataKeyField = A.P.B(719)
            __ctrl.SelectedRowCssClass = A.P.B(7034)
            Me.__BuildControl__control35(__ctrl.ConditionalFormats)
            Me.__BuildControl__control40(__ctrl.Columns)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control33(ByVal __ctrl As ComponentArt.Web.UI.GridLevelCollection)
            Dim __ctrl1 As ComponentArt.Web.UI.GridLevel = Me.__BuildControl__control34()
            __ctrl.Add(__ctrl1)
        End Sub

        ''' <summary>
        ''' Builds gridServices2 with ID argument 7514. Its settings match gridServices line for
        ''' line, apart from the ID, the templates it is given, and the absent ShowHeader
        ''' assignment.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlgridServices2() As ComponentArt.Web.UI.DataGrid
            Dim __ctrl As New ComponentArt.Web.UI.DataGrid()
            Me.gridServices2 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = A.P.B(7514)
            __ctrl.Width = New Unit(100.0R, UnitType.Percentage)
            __ctrl.RunningMode = ComponentArt.Web.UI.GridRunningMode.Server
            __ctrl.AutoTheming = True
            __ctrl.AllowMultipleSelect = False
            __ctrl.AllowColumnResizing = False
            __ctrl.PageSize = 30
            __ctrl.AutoPostBackOnSelect = True
            __ctrl.ShowFooter = False
            Me.__BuildControl__control27(__ctrl.ServerTemplates)
            Me.__BuildControl__control32(__ctrl.ClientTemplates)
            Me.__BuildControl__control33(__ctrl.Levels)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the second bordered box, ID argument 7541, around gridServices2. It has the same
        ''' gray 2 px border and 550 px width as the first box.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlpanelMainDaemons2() As Panel
            Dim __ctrl As New Panel()
            Me.panelMainDaemons2 = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = A.P.B(7541)
            __ctrl.BorderStyle = BorderStyle.Solid
            __ctrl.BorderWidth = New Unit(2.0R, UnitType.Pixel)
            __ctrl.BorderColor = System.Drawing.Color.Gray
            __ctrl.Width = New Unit(550.0R, UnitType.Pixel)
            Dim __parser As IParserAccessor = __ctrl
            ' 3446 + 823 = 4269, the offset read by statusTemplate3.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3446, 823, True))
            Dim __ctrl1 As ComponentArt.Web.UI.DataGrid = Me.__BuildControlgridServices2()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(A.P.B(7117)))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Adds a shadow to panelMainDaemons2 by passing its ID argument, 7541.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlDropShadowExtender2() As AjaxControlToolkit.DropShadowExtender
            Dim __ctrl As New AjaxControlToolkit.DropShadowExtender()
            Me.DropShadowExtender2 = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = A.P.B(7576)
            __ctrl.TargetControlID = A.P.B(7541)
            __ctrl.Opacity = 0.5F
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control49() As LinkButton
            Dim __ctrl As New LinkButton()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = A.P.B(3536)
            __ctrl.CommandName = A.P.B(564)
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(A.P.B(979)))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control50() As LinkButton
            Dim __ctrl As New LinkButton()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = A.P.B(3563)
            __ctrl.CommandName = A.P.B(590)
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(A.P.B(5713)))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control51() As LinkButton
            Dim __ctrl As New LinkButton()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = A.P.B(3588)
            __ctrl.CommandName = A.P.B(614)
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(A.P.B(5722)))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control48(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(A.P.B(5737)))
            Dim __ctrl1 As LinkButton = Me.__BuildControl__control49()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(A.P.B(5854)))
            Dim __ctrl2 As LinkButton = Me.__BuildControl__control50()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl(A.P.B(5854)))
            Dim __ctrl3 As LinkButton = Me.__BuildControl__control51()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(New LiteralControl(A.P.B(5975)))
        End Sub

        ''' <summary>
        ''' commandTemplate3's ID argument, 7615, is what __BuildControl__control66 names as its
        ''' server template.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlcommandTemplate3() As ComponentArt.Web.UI.GridServerTemplate
            Dim __ctrl As New ComponentArt.Web.UI.GridServerTemplate()
            Me.commandTemplate3 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.Template = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control48))
            __ctrl.ID = A.P.B(7615)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control47(ByVal __ctrl As ComponentArt.Web.UI.GridServerTemplateCollection)
            Dim __ctrl1 As ComponentArt.Web.UI.GridServerTemplate = Me.__BuildControlcommandTemplate3()
            __ctrl.Add(__ctrl1)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlstatusTemplate3() As ComponentArt.Web.UI.ClientTemplate
            Dim __ctrl As New ComponentArt.Web.UI.ClientTemplate()
            Me.statusTemplate3 = __ctrl
            __ctrl.ID = A.P.B(7648)
            Dim __parser As IParserAccessor = __ctrl
            ' 4269 + 259 = 4528, where the slice in panelMainDaemons3 begins.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4269, 259, True))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control52(ByVal __ctrl As ComponentArt.Web.UI.ClientTemplateCollection)
            Dim __ctrl1 As ComponentArt.Web.UI.ClientTemplate = Me.__BuildControlstatusTemplate3()
            __ctrl.Add(__ctrl1)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control56() As ComponentArt.Web.UI.GridConditionalFormat
            Dim __ctrl As New ComponentArt.Web.UI.GridConditionalFormat()
            __ctrl.ClientFilter = A.P.B(6144)
            __ctrl.RowCssClass = A.P.B(6241)
            __ctrl.SelectedRowCssClass = A.P.B(6270)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control57() As ComponentArt.Web.UI.GridConditionalFormat
            Dim __ctrl As New ComponentArt.Web.UI.GridConditionalFormat()
            __ctrl.ClientFilter = A.P.B(6315)
            __ctrl.RowCssClass = A.P.B(6412)
            __ctrl.SelectedRowCssClass = A.P.B(6441)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control58() As ComponentArt.Web.UI.GridConditionalFormat
            Dim __ctrl As New ComponentArt.Web.UI.GridConditionalFormat()
            __ctrl.ClientFilter = A.P.B(6486)
            __ctrl.RowCssClass = A.P.B(6593)
            __ctrl.SelectedRowCssClass = A.P.B(6632)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control59() As ComponentArt.Web.UI.GridConditionalFormat
            Dim __ctrl As New ComponentArt.Web.UI.GridConditionalFormat()
            __ctrl.ClientFilter = A.P.B(6687)
            __ctrl.RowCssClass = A.P.B(6786)
            __ctrl.SelectedRowCssClass = A.P.B(6817)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control55(ByVal __ctrl As ComponentArt.Web.UI.GridConditionalFormatCollection)
            Dim __ctrl1 As ComponentArt.Web.UI.GridConditionalFormat = Me.__BuildControl__control56()
            __ctrl.Add(__ctrl1)
            Dim __ctrl2 As ComponentArt.Web.UI.GridConditionalFormat = Me.__BuildControl__control57()
            __ctrl.Add(__ctrl2)
            Dim __ctrl3 As ComponentArt.Web.UI.GridConditionalFormat = Me.__BuildControl__control58()
            __ctrl.Add(__ctrl3)
            Dim __ctrl4 As ComponentArt.Web.UI.GridConditionalFormat = Me.__BuildControl__control59()
            __ctrl.Add(__ctrl4)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control61() As ComponentArt.Web.UI.GridColumn
            Dim __ctrl As New ComponentArt.Web.UI.GridColumn()
            __ctrl.DataField = A.P.B(671)
            __ctrl.Visible = False
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control62() As ComponentArt.Web.UI.GridColumn
            Dim __ctrl As New ComponentArt.Web.UI.GridColumn()
            __ctrl.DataField = A.P.B(719)
            __ctrl.Visible = False
            Return __ctrl
        End Function

        ''' <summary>
        ''' This status column points at 7648, so its cells come from statusTemplate3.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control63() As ComponentArt.Web.UI.GridColumn
            Dim __ctrl As New ComponentArt.Web.UI.GridColumn()
            __ctrl.DataCellClientTemplateId = A.P.B(7648)
            __ctrl.HeadingText = ""
            __ctrl.SortedDataCellCssClass = A.P.B(6864)
            __ctrl.FixedWidth = True
            __ctrl.Width = 30
            __ctrl.Align = ComponentArt.Web.UI.TextAlign.Center
            __ctrl.DataCellCssClass = A.P.B(6893)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control64() As ComponentArt.Web.UI.GridColumn
            Dim __ctrl As New ComponentArt.Web.UI.GridColumn()
            __ctrl.DataField = A.P.B(629)
            __ctrl.HeadingText = A.P.B(6920)
            __ctrl.SortedDataCellCssClass = A.P.B(6864)
            __ctrl.DataCellCssClass = A.P.B(6951)
            __ctrl.FixedWidth = True
            __ctrl.Width = 100
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control65() As ComponentArt.Web.UI.GridColumn
            Dim __ctrl As New ComponentArt.Web.UI.GridColumn()
            __ctrl.DataField = A.P.B(690)
            __ctrl.HeadingText = A.P.B(6968)
            __ctrl.SortedDataCellCssClass = A.P.B(6864)
            __ctrl.DataCellCssClass = A.P.B(6951)
            __ctrl.FixedWidth = True
            __ctrl.Width = 250
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control66() As ComponentArt.Web.UI.GridColumn
            Dim __ctrl As New ComponentArt.Web.UI.GridColumn()
            __ctrl.DataCellServerTemplateId = A.P.B(7615)
            __ctrl.SortedDataCellCssClass = A.P.B(6864)
            __ctrl.FixedWidth = True
            __ctrl.Width = 150
            __ctrl.Align = ComponentArt.Web.UI.TextAlign.Center
            __ctrl.DataCellCssClass = A.P.B(7005)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control60(ByVal __ctrl As ComponentArt.Web.UI.GridColumnCollection)
            Dim __ctrl1 As ComponentArt.Web.UI.GridColumn = Me.__BuildControl__control61()
            __ctrl.Add(__ctrl1)
            Dim __ctrl2 As ComponentArt.Web.UI.GridColumn = Me.__BuildControl__control62()
            __ctrl.Add(__ctrl2)
            Dim __ctrl3 As ComponentArt.Web.UI.GridColumn = Me.__BuildControl__control63()
            __ctrl.Add(__ctrl3)
            Dim __ctrl4 As ComponentArt.Web.UI.GridColumn = Me.__BuildControl__control64()
            __ctrl.Add(__ctrl4)
            Dim __ctrl5 As ComponentArt.Web.UI.GridColumn = Me.__BuildControl__control65()
            __ctrl.Add(__ctrl5)
            Dim __ctrl6 As ComponentArt.Web.UI.GridColumn = Me.__BuildControl__control66()
            __ctrl.Add(__ctrl6)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control54() As ComponentArt.Web.UI.GridLevel
            Dim __ctrl As New ComponentArt.Web.UI.GridLevel()
            __ctrl.DataKeyField = A.P.B(719)
            __ctrl.SelectedRowCssClass = A.P.B(7034)
            Me.__BuildControl__control55(__ctrl.ConditionalFormats)
            Me.__BuildControl__control60(__ctrl.Columns)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control53(ByVal __ctrl As ComponentArt.Web.UI.GridLevelCollection)
            Dim __ctrl1 As ComponentArt.Web.UI.GridLevel = Me.__BuildControl__control54()
            __ctrl.Add(__ctrl1)
        End Sub

        ''' <summary>
        ''' Builds gridServices3 with ID argument 7679. Its settings are identical to gridServices2
        ''' apart from the ID and the templates.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlgridServices3() As ComponentArt.Web.UI.DataGrid
            Dim __ctrl As New ComponentArt.Web.UI.DataGrid()
            Me.gridServices3 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = A.P.B(7679)
            __ctrl.Width = New Unit(100.0R, UnitType.Percentage)
            __ctrl.RunningMode = ComponentArt.Web.UI.GridRunningMode.Server
            __ctrl.AutoTheming = True
            __ctrl.AllowMultipleSelect = False
            __ctrl.AllowColumnResizing = False
            __ctrl.PageSize = 30
            __ctrl.AutoPostBackOnSelect = True
            __ctrl.ShowFooter = False
            Me.__BuildControl__control47(__ctrl.ServerTemplates)
            Me.__BuildControl__control52(__ctrl.ClientTemplates)
            Me.__BuildControl__control53(__ctrl.Levels)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the third bordered box, ID argument 7706, around gridServices3.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlpanelMainDaemons3() As Panel
            Dim __ctrl As New Panel()
            Me.panelMainDaemons3 = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = A.P.B(7706)
            __ctrl.BorderStyle = BorderStyle.Solid
            __ctrl.BorderWidth = New Unit(2.0R, UnitType.Pixel)
            __ctrl.BorderColor = System.Drawing.Color.Gray
            __ctrl.Width = New Unit(550.0R, UnitType.Pixel)
            Dim __parser As IParserAccessor = __ctrl
            ' 4528 + 823 = 5351, the offset read by panelLogging.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4528, 823, True))
            Dim __ctrl1 As ComponentArt.Web.UI.DataGrid = Me.__BuildControlgridServices3()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(A.P.B(7117)))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Adds a shadow to panelMainDaemons3 by passing its ID argument, 7706.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlDropShadowExtender3() As AjaxControlToolkit.DropShadowExtender
            Dim __ctrl As New AjaxControlToolkit.DropShadowExtender()
            Me.DropShadowExtender3 = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = A.P.B(7741)
            __ctrl.TargetControlID = A.P.B(7706)
            __ctrl.Opacity = 0.5F
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the refresh button inside UpdatePanelMain's template, so a click posts back
        ''' asynchronously and that panel's content is re-rendered. No Click handler is attached in
        ''' this method.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlcmdRefresh() As Button
            Dim __ctrl As New Button()
            Me.cmdRefresh = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.CssClass = A.P.B(5166)
            __ctrl.ID = A.P.B(7780)
            __ctrl.Text = A.P.B(7801)
            ' The refresh button's width of 128 px sits outside any grid panel. It is placed after
            ' the three daemon panels and before the logging panel.
            __ctrl.Width = New Unit(128.0R, UnitType.Pixel)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control68() As ListItem
            Dim __ctrl As New ListItem()
            __ctrl.Text = A.P.B(1472)
            ' The first item starts selected, so the initial filter is the first entry.
            __ctrl.Selected = True
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control69() As ListItem
            Dim __ctrl As New ListItem()
            ' This item's text argument, 1379, is the same one ButtonOK uses for its Text.
            __ctrl.Text = A.P.B(1379)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control70() As ListItem
            Dim __ctrl As New ListItem()
            __ctrl.Text = A.P.B(1461)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control71() As ListItem
            Dim __ctrl As New ListItem()
            __ctrl.Text = A.P.B(1417)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control72() As ListItem
            Dim __ctrl As New ListItem()
            __ctrl.Text = A.P.B(1366)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Adds the five filter entries in this order, which gives them indexes 0 to 4. Moving a
        ''' call changes which index an entry has and, for the first call, which entry starts
        ''' selected.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control67(ByVal __ctrl As ListItemCollection)
            Dim __ctrl1 As ListItem = Me.__BuildControl__control68()
            __ctrl.Add(__ctrl1)
            Dim __ctrl2 As ListItem = Me.__BuildControl__control69()
            __ctrl.Add(__ctrl2)
            Dim __ctrl3 As ListItem = Me.__BuildControl__control70()
            __ctrl.Add(__ctrl3)
            Dim __ctrl4 As ListItem = Me.__BuildControl__control71()
            __ctrl.Add(__ctrl4)
            Dim __ctrl5 As ListItem = Me.__BuildControl__control72()
            __ctrl.Add(__ctrl5)
        End Sub

        ''' <summary>
        ''' Builds the filter list inside panelLogging. While panelLogging is not visible, the list
        ''' is not rendered and cannot post back.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlcmbFilter() As DropDownList
            Dim __ctrl As New DropDownList()
            Me.cmbFilter = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = A.P.B(7824)
            ' Every change of selection posts back. The items set only Text, so each item's Value
            ' falls back to its Text, and the two must be treated as the same.
            __ctrl.AutoPostBack = True
            Me.__BuildControl__control67(__ctrl.Items)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds a label inside panelLogging that starts with text 4376. Other code reaches it as
        ''' lblDaemon.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControllblDaemon() As Label
            Dim __ctrl As New Label()
            Me.lblDaemon = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = A.P.B(7843)
            __ctrl.Text = A.P.B(4376)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the Literal that receives the log text. It sits between literals 7900 and 7969
        ''' inside the scrolling Panel1.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControllblDaemonLog() As Literal
            Dim __ctrl As New Literal()
            Me.lblDaemonLog = __ctrl
            ' The Literal's mode is left at its default, so whatever is assigned to Text is
            ' written to the response as is, without HTML encoding.
            __ctrl.ID = A.P.B(7862)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the scrolling box around the log literal. Its width follows its parent at 100 %,
        ''' while the height is fixed.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlPanel1() As Panel
            Dim __ctrl As New Panel()
            Me.Panel1 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = A.P.B(7887)
            ' With a fixed height of 300 px and automatic scroll bars, a long log scrolls inside
            ' this box instead of stretching the logging panel.
            __ctrl.ScrollBars = ScrollBars.Auto
            __ctrl.Width = New Unit(100.0R, UnitType.Percentage)
            __ctrl.Height = New Unit(300.0R, UnitType.Pixel)
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(A.P.B(7900)))
            Dim __ctrl1 As Literal = Me.__BuildControllblDaemonLog()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(A.P.B(7969)))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the logging area. In render order its children are the resource slice from 5351
        ''' to 5857, cmbFilter, literal 8232, lblDaemon, literal 8614, Panel1 and literal 9058.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlpanelLogging() As Panel
            Dim __ctrl As New Panel()
            Me.panelLogging = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = A.P.B(8207)
            ' The logging panel and everything in it are not rendered at all until code sets
            ' Visible to True. The server-side controls still exist and can be filled meanwhile.
            __ctrl.Visible = False
            __ctrl.BorderStyle = BorderStyle.Solid
            __ctrl.BorderWidth = New Unit(2.0R, UnitType.Pixel)
            __ctrl.BorderColor = System.Drawing.Color.Gray
            ' At 100 % width it spans its parent, unlike the three grid boxes, which are fixed at
            ' 550 px.
            __ctrl.Width = New Unit(100.0R, UnitType.Percentage)
            Dim __parser As IParserAccessor = __ctrl
            ' 5351 + 506 = 5857, the offset read by Content1.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5351, 506, True))
            Dim __ctrl1 As DropDownList = Me.__BuildControlcmbFilter()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(A.P.B(8232)))
            Dim __ctrl2 As Label = Me.__BuildControllblDaemon()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl(A.P.B(8614)))
            Dim __ctrl3 As Panel = Me.__BuildControlPanel1()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(New LiteralControl(A.P.B(9058)))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Adds a shadow to panelLogging by passing its ID argument, 8207. Like every shadow in
        ''' this template, it is added right after the box it targets.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlDropShadowExtender1() As AjaxControlToolkit.DropShadowExtender
            Dim __ctrl As New AjaxControlToolkit.DropShadowExtender()
            Me.DropShadowExtender1 = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = A.P.B(9256)
            __ctrl.TargetControlID = A.P.B(8207)
            __ctrl.Opacity = 0.5F
            Return __ctrl
        End Function

        ''' <summary>
        ''' Serves as UpdatePanelMain's ContentTemplate. In render order it holds the timer, then
        ''' each grid box followed by its shadow, then cmdRefresh, then panelLogging and its shadow.
        ''' Literal 9723 follows each of the three grid boxes.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control6(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(A.P.B(4739)))
            ' The timer sits inside UpdatePanelMain's template, so each tick posts back
            ' asynchronously and refreshes that panel rather than the whole page.
            Dim __ctrl1 As System.Web.UI.Timer = Me.__BuildControltmrRefresh()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(A.P.B(9295)))
            Dim __ctrl2 As Panel = Me.__BuildControlpanelMainDaemons1()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl(A.P.B(9723)))
            Dim __ctrl3 As AjaxControlToolkit.DropShadowExtender = Me.__BuildControlDropShadowExtender5()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(New LiteralControl(A.P.B(9776)))
            Dim __ctrl4 As Panel = Me.__BuildControlpanelMainDaemons2()
            __parser.AddParsedSubObject(__ctrl4)
            __parser.AddParsedSubObject(New LiteralControl(A.P.B(9723)))
            Dim __ctrl5 As AjaxControlToolkit.DropShadowExtender = Me.__BuildControlDropShadowExtender2()
            __parser.AddParsedSubObject(__ctrl5)
            __parser.AddParsedSubObject(New LiteralControl(A.P.B(10060)))
            Dim __ctrl6 As Panel = Me.__BuildControlpanelMainDaemons3()
            __parser.AddParsedSubObject(__ctrl6)
            __parser.AddParsedSubObject(New LiteralControl(A.P.B(9723)))
            Dim __ctrl7 As AjaxControlToolkit.DropShadowExtender = Me.__BuildControlDropShadowExtender3()
            __parser.AddParsedSubObject(__ctrl7)
            __parser.AddParsedSubObject(New LiteralControl(A.P.B(10318)))
            Dim __ctrl8 As Button = Me.__BuildControlcmdRefresh()
            __parser.AddParsedSubObject(__ctrl8)
            __parser.AddParsedSubObject(New LiteralControl(A.P.B(10544)))
            Dim __ctrl9 As Panel = Me.__BuildControlpanelLogging()
            __parser.AddParsedSubObject(__ctrl9)
            __parser.AddParsedSubObject(New LiteralControl(A.P.B(4739)))
            Dim __ctrl10 As AjaxControlToolkit.DropShadowExtender = Me.__BuildControlDropShadowExtender1()
            __parser.AddParsedSubObject(__ctrl10)
            __parser.AddParsedSubObject(New LiteralControl(A.P.B(10750)))
        End Sub

        ''' <summary>
        ''' Builds the partial-rendering area and stores it as UpdatePanelMain before its template
        ''' and ID are set.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanelMain() As UpdatePanel
            Dim __ctrl As New UpdatePanel()
            Me.UpdatePanelMain = __ctrl
            __ctrl.TemplateControl = Me
            ' The content is built by the UpdatePanel from this template. The timer, the three
            ' grids, the refresh button and the logging panel all come from
            ' __BuildControl__control6.
            __ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control6))
            __ctrl.ID = A.P.B(10779)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Serves as the content template for the master placeholder named by 10900. In render
        ''' order it holds a resource slice, updateProgressMain, panelMessage, ButtonMessage, the
        ''' modal extender and UpdatePanelMain. Its slice starts at 5857, after panelMessage's
        ''' slices, so offsets follow the resource layout rather than the order in which this tree
        ''' is built.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControlContent1(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = __ctrl
            ' 5857 + 584 = 6441 is where the last slice read by this page ends.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5857, 584, True))
            Dim __ctrl1 As UpdateProgress = Me.__BuildControlupdateProgressMain()
            __parser.AddParsedSubObject(__ctrl1)
            ' Literal 10810 follows both the progress control and UpdatePanelMain.
            __parser.AddParsedSubObject(New LiteralControl(A.P.B(10810)))
            Dim __ctrl2 As Panel = Me.__BuildControlpanelMessage()
            __parser.AddParsedSubObject(__ctrl2)
            ' panelMessage, ButtonMessage and the popup extender sit outside UpdatePanelMain. A
            ' partial postback that refreshes UpdatePanelMain does not re-render them, so label
            ' text set on the server then is not sent with that update.
            __parser.AddParsedSubObject(New LiteralControl(A.P.B(10827)))
            Dim __ctrl3 As Button = Me.__BuildControlButtonMessage()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(New LiteralControl(A.P.B(10827)))
            Dim __ctrl4 As AjaxControlToolkit.ModalPopupExtender = Me.__BuildControlButtonMessage_ModalPopupExtender()
            __parser.AddParsedSubObject(__ctrl4)
            __parser.AddParsedSubObject(New LiteralControl(A.P.B(10840)))
            ' UpdatePanelMain keeps the default update mode and child triggers. Any async postback
            ' on the page, including a timer tick, a grid select or a filter change, re-renders
            ' its whole content.
            Dim __ctrl5 As UpdatePanel = Me.__BuildControlUpdatePanelMain()
            __parser.AddParsedSubObject(__ctrl5)
            __parser.AddParsedSubObject(New LiteralControl(A.P.B(10810)))
        End Sub

        ''' <summary>
        ''' FrameworkInitialize calls this with the page itself as __ctrl, so __ctrl and Me are the
        ''' same object here.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As services_aspx)
            __ctrl.Title = ""
            ' This is the same argument as dependency entry 1 in the constructor, so the master
            ' page is also tracked.
            __ctrl.MasterPageFile = A.P.B(10861)
            ' Culture is set here, before the content template is attached and built, so
            ' formatting done while building the content uses it.
            Me.InitializeCulture()
            ' The content for the master's placeholder is built from __BuildControlContent1 when
            ' the master instantiates it. It is not built in this method.
            Me.AddContentTemplate(A.P.B(10900), New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent1)))
            ' Besides the content template, the page gets one direct child, literal 10913.
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(A.P.B(10913)))
        End Sub

        ''' <summary>
        ''' Runs once per page instance at the start of request processing, before the Init stage.
        ''' When it returns, the tree exists apart from template content that containers build
        ''' later.
        ''' </summary>
        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            ' The base setup runs before any control of this page is built.
            MyBase.FrameworkInitialize()
            ' This has to run before __BuildControlTree. Every CreateResourceBasedLiteralControl
            ' call below reads its slice of __stringResource through this pointer.
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            ' This ties the page to the four files listed in the constructor, so a change to any
            ' of them invalidates this page.
            Me.AddWrappedFileDependencies(__fileDependencies)
            ' Request validation is switched on for this page's input collections. Input that
            ' fails it raises HttpRequestValidationException when a collection is first read, not
            ' here.
            Me.Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            ' The framework reads this constant as this page type's hash code. It is fixed, not
            ' computed at runtime.
            Return 1843756858
        End Function

        ''' <summary>
        ''' Entry point for each request. It only delegates to the Page base, which calls
        ''' FrameworkInitialize and then runs the page lifecycle.
        ''' </summary>
        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
