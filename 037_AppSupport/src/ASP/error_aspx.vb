Imports AppSupport
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Namespace Global.ASP
    Public Class error_aspx
        Inherits Global.DatabaseError

        ''' <summary>
        ''' Shared by every instance of the page, so the string resource and dependency list are
        ''' built once per type and then reused; it is set to True only after both shared values
        ''' below are filled.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Holds the string resource read by the first constructor call; FrameworkInitialize points
        ''' each instance at it so that CreateResourceBasedLiteralControl and
        ''' WriteUTF8ResourceString can resolve their offsets.
        ''' </summary>
        Private Shared __stringResource As Object
        ''' <summary>
        ''' Wrapped dependency list built by the first constructor call and attached to every
        ''' instance in FrameworkInitialize.
        ''' </summary>
        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            ' The same pool entry is reused as the first file dependency below, so the page's own
            ' path is one of the two tracked files.
            Me.AppRelativeVirtualPath = StringPool.GetString(1970)
            ' Only the first instance reads the resource and builds the dependencies; later
            ' instances skip straight to using the shared values.
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                ' The upper bound of 1 gives two slots, indices 0 and 1.
                Dim dependencies(1) As String
                dependencies(0) = StringPool.GetString(1970)
                dependencies(1) = StringPool.GetString(1995)
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
        End Sub

        ''' <summary>
        ''' Returning False turns off wiring of handlers by method name, so the base class's Handles
        ''' clauses are what connect Page_Load and ButtonOK_Click.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlTitle
            Dim control As New HtmlTitle()
            Dim parser As IParserAccessor = control
            parser.AddParsedSubObject(New LiteralControl(StringPool.GetString(381)))
            Return control
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As HtmlLink
            Dim control As New HtmlLink()
            control.Href = StringPool.GetString(392)
            CType(control, IAttributeAccessor).SetAttribute(StringPool.GetString(439), StringPool.GetString(448))
            CType(control, IAttributeAccessor).SetAttribute(StringPool.GetString(465), StringPool.GetString(472))
            Return control
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlHead
            ' The constructor argument is the tag name used when the head renders.
            Dim control As New HtmlHead(StringPool.GetString(493))
            ' The title is added before the link, which fixes their order inside the head.
            Dim title As HtmlTitle = __BuildControl__control3()
            Dim link As HtmlLink
            Dim parser As IParserAccessor = control
            parser.AddParsedSubObject(title)
            link = __BuildControl__control4()
            parser.AddParsedSubObject(link)
            Return control
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim control As New ScriptManager()
            ' Builders store each new control in its page field before returning it, so the
            ' handlers in DatabaseError can reach the control through that field.
            ScriptManager1 = control
            control.ID = StringPool.GetString(502)
            Return control
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllblTitle() As Label
            Dim control As New Label()
            lblTitle = control
            ' The skin is applied before ID, Text and font are set, so these explicit values
            ' override anything the skin supplies.
            control.ApplyStyleSheetSkin(Me)
            control.ID = StringPool.GetString(531)
            ' This pool entry is only a default: Page_Load replaces it with the app setting read
            ' under the same pool index 1.
            control.Text = StringPool.GetString(1)
            control.Font.Size = FontUnit.Large
            Return control
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlpanelMessageDrag() As Panel
            Dim control As New Panel()
            panelMessageDrag = control
            control.ApplyStyleSheetSkin(Me)
            control.ID = StringPool.GetString(548)
            Dim title As Label
            Dim parser As IParserAccessor = control
            ' Emits a span of the shared string resource that starts at offset 0 and is 329 long,
            ' placed ahead of the title label.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 329, True))
            title = __BuildControllblTitle()
            parser.AddParsedSubObject(title)
            parser.AddParsedSubObject(New LiteralControl(StringPool.GetString(581)))
            Return control
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlimgMessage() As System.Web.UI.WebControls.Image
            Dim control As New System.Web.UI.WebControls.Image()
            imgMessage = control
            control.ApplyStyleSheetSkin(Me)
            control.ID = StringPool.GetString(793)
            control.ImageUrl = StringPool.GetString(814)
            Return control
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlButtonOK() As Button
            Dim control As New Button()
            ButtonOK = control
            control.ApplyStyleSheetSkin(Me)
            control.CssClass = StringPool.GetString(855)
            control.ID = StringPool.GetString(868)
            control.Text = StringPool.GetString(885)
            ' Fixes the OK button at 96 pixels wide.
            control.Width = New Unit(96.0R, UnitType.Pixel)
            Return control
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlpanelMessage() As Panel
            Dim control As New Panel()
            panelMessage = control
            control.ApplyStyleSheetSkin(Me)
            control.ID = StringPool.GetString(890)
            ' Sets the same attribute pair that ButtonMessage receives later in this file.
            CType(control, IAttributeAccessor).SetAttribute(StringPool.GetString(915), StringPool.GetString(926))
            control.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
            Dim dragPanel As Panel
            Dim messageImage As System.Web.UI.WebControls.Image
            Dim okButton As Button
            Dim parser As IParserAccessor
            ' Together with the style set above, this gives the panel a 2-pixel solid gray border.
            control.BorderWidth = New Unit(2.0R, UnitType.Pixel)
            control.BorderColor = System.Drawing.Color.Gray
            dragPanel = __BuildControlpanelMessageDrag()
            parser = control
            parser.AddParsedSubObject(dragPanel)
            messageImage = __BuildControlimgMessage()
            parser.AddParsedSubObject(messageImage)
            okButton = __BuildControlButtonOK()
            parser.AddParsedSubObject(okButton)
            ' The delegate replaces the panel's default child rendering. It finds children by
            ' position: the drag panel is 0, the image is 1 and the button is 2. Reordering the
            ' adds above would change what each index renders.
            control.SetRenderMethodDelegate(AddressOf __RenderpanelMessage)
            Return control
        End Function

        Private Sub __RenderpanelMessage(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            ' Static markup is interleaved with the three children in a fixed order.
            __w.Write(StringPool.GetString(951))
            parameterContainer.Controls(0).RenderControl(__w)
            ' The resource spans run on from each other. The head span covers 0 to 329, this one
            ' runs 329 + 744 = 1073, the next 1073 + 754 = 1827, and the last starts at 1827.
            Me.WriteUTF8ResourceString(__w, 329, 744, True)
            ' The session entry is written through Response, not through the writer __w that the
            ' rest of this method uses.
            Response.Write(Session(StringPool.GetString(980)))
            Me.WriteUTF8ResourceString(__w, 1073, 754, True)
            parameterContainer.Controls(1).RenderControl(__w)
            __w.Write(StringPool.GetString(1005))
            parameterContainer.Controls(2).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 1827, 334, True)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlDropShadowExtender5() As AjaxControlToolkit.DropShadowExtender
            Dim control As New AjaxControlToolkit.DropShadowExtender()
            DropShadowExtender5 = control
            CType(control, Control).ApplyStyleSheetSkin(Me)
            CType(control, Control).ID = StringPool.GetString(1331)
            ' The target ID uses the same pool index 890 as panelMessage's ID, so the shadow
            ' attaches to the message panel, drawn at half opacity.
            CType(control, ExtenderControl).TargetControlID = StringPool.GetString(890)
            control.Opacity = 0.5F
            Return control
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlButtonMessage() As Button
            Dim control As New Button()
            ButtonMessage = control
            control.ApplyStyleSheetSkin(Me)
            control.CssClass = StringPool.GetString(855)
            control.ID = StringPool.GetString(1370)
            control.Text = StringPool.GetString(1397)
            CType(control, IAttributeAccessor).SetAttribute(StringPool.GetString(915), StringPool.GetString(926))
            Return control
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlmodalPopupMessage() As AjaxControlToolkit.ModalPopupExtender
            Dim control As New AjaxControlToolkit.ModalPopupExtender()
            modalPopupMessage = control
            CType(control, Control).ApplyStyleSheetSkin(Me)
            CType(control, Control).ID = StringPool.GetString(1410)
            control.BackgroundCssClass = StringPool.GetString(1445)
            ' The popup shows the message panel (index 890) and is triggered by ButtonMessage
            ' (index 1370). Page_Load also calls Show, so it opens without a click.
            control.PopupControlID = StringPool.GetString(890)
            CType(control, ExtenderControl).TargetControlID = StringPool.GetString(1370)
            Return control
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            Dim control As New HtmlForm()
            form1 = control
            control.ID = StringPool.GetString(1476)
            Dim manager As ScriptManager
            Dim messagePanel As Panel
            Dim shadow As AjaxControlToolkit.DropShadowExtender
            Dim messageButton As Button
            Dim popup As AjaxControlToolkit.ModalPopupExtender
            Dim parser As IParserAccessor = control
            ' Literal text separates each control added to the form, keeping the markup between
            ' them.
            parser.AddParsedSubObject(New LiteralControl(StringPool.GetString(1487)))
            manager = __BuildControlScriptManager1()
            parser.AddParsedSubObject(manager)
            parser.AddParsedSubObject(New LiteralControl(StringPool.GetString(1508)))
            messagePanel = __BuildControlpanelMessage()
            parser.AddParsedSubObject(messagePanel)
            parser.AddParsedSubObject(New LiteralControl(StringPool.GetString(1487)))
            shadow = __BuildControlDropShadowExtender5()
            parser.AddParsedSubObject(shadow)
            parser.AddParsedSubObject(New LiteralControl(StringPool.GetString(1487)))
            messageButton = __BuildControlButtonMessage()
            parser.AddParsedSubObject(messageButton)
            parser.AddParsedSubObject(New LiteralControl(StringPool.GetString(1487)))
            popup = __BuildControlmodalPopupMessage()
            parser.AddParsedSubObject(popup)
            parser.AddParsedSubObject(New LiteralControl(StringPool.GetString(1533)))
            Return control
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As error_aspx)
            ' Culture is initialized before any control is built, so culture-dependent settings
            ' apply during construction.
            InitializeCulture()
            Dim head As HtmlHead
            Dim pageForm As HtmlForm
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(StringPool.GetString(1550)))
            head = __BuildControl__control2()
            parser.AddParsedSubObject(head)
            parser.AddParsedSubObject(New LiteralControl(StringPool.GetString(1900)))
            pageForm = __BuildControlform1()
            parser.AddParsedSubObject(pageForm)
            parser.AddParsedSubObject(New LiteralControl(StringPool.GetString(1929)))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            ' This must precede the tree build, because the builders and the render delegate read
            ' resource spans through this pointer.
            Me.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
            ' The dependencies built once in the constructor are attached to each instance.
            Me.AddWrappedFileDependencies(__fileDependencies)
            ' Turns on request validation for the form, query string and cookie collections,
            ' applied when those collections are later read.
            Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return -2139799598
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
            MyBase.ProcessRequest(context)
        End Sub

    End Class
End Namespace
