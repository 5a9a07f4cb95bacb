' Builds the control tree of a Web Forms page and hands it to the ASP.NET pipeline. The head gets
' a title read from application settings and several stylesheet links. The form holds, in order, a
' ScriptManager, a hidden message panel that a ModalPopupExtender opens from a trigger button, a
' monitor panel with filter check boxes and command buttons, and a splitter. The splitter's single
' pane hosts an UpdatePanel whose template adds a five-second Timer and an empty PlaceHolder.
' FrameworkInitialize drives the whole build, using the string resource and file dependencies that
' the first constructed instance caches in shared fields.
Namespace ASP

    ''' <summary>
    ''' Members assigned through Me (ScriptManager1, panelMessage, chkOk and so on) are not declared
    ''' in this class, so they come from ProcesMonitor; each build method stores its new control
    ''' there so the base class can reach it later.
    ''' </summary>
    Public Class procesmonitor_aspx
        Inherits Global.ProcesMonitor

        ''' <summary>
        ''' Shared by every instance of the page; it becomes True only after both the string
        ''' resource and the dependency list are cached, so later constructions skip that work.
        ''' </summary>
        Private Shared __initialized As Boolean

        ''' <summary>
        ''' Holds the result of ReadStringResource; every CreateResourceBasedLiteralControl call
        ''' below cuts its markup out of this resource by offset and length.
        ''' </summary>
        Private Shared __stringResource As Object

        ''' <summary>
        ''' Wrapped dependency list built once in the constructor and attached to each instance in
        ''' FrameworkInitialize.
        ''' </summary>
        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            ' The same argument is passed again as the first file dependency below, so the page's
            ' own path and its first dependency match.
            Me.AppRelativeVirtualPath = A.J.B(10453)
            ' Only the first construction fills the shared fields; every later instance reuses
            ' them.
            If Not procesmonitor_aspx.__initialized Then
                procesmonitor_aspx.__stringResource = Me.ReadStringResource()
                ' VB array bounds are inclusive, so New String(1) {} holds two elements, index 0
                ' and index 1.
                Dim dependencies As String() = New String(1) {}
                dependencies(0) = A.J.B(10453)
                dependencies(1) = A.J.B(10494)
                procesmonitor_aspx.__fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                procesmonitor_aspx.__initialized = True
            End If
        End Sub

        ''' <summary>
        ''' Returning False turns off automatic event wireup, so methods are not hooked to page
        ''' events by their names.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As System.Web.UI.HtmlControls.HtmlTitle
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlTitle
            __ctrl = New System.Web.UI.HtmlControls.HtmlTitle()
            ' The title renders through this delegate rather than through child controls, so its
            ' text is read again each time the page renders.
            __ctrl.SetRenderMethodDelegate(New System.Web.UI.RenderMethod(AddressOf Me.__Render__control3))
            Return __ctrl
        End Function

        Private Sub __Render__control3(ByVal __w As System.Web.UI.HtmlTextWriter, ByVal parameterContainer As System.Web.UI.Control)
            ' The title text is looked up in AppSettings on every render; a missing key gives
            ' Nothing and the title renders empty.
            __w.Write(System.Configuration.ConfigurationManager.AppSettings(A.J.B(5266)))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As System.Web.UI.HtmlControls.HtmlLink
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlLink
            __ctrl = New System.Web.UI.HtmlControls.HtmlLink()
            ' The attribute name used here (5277) also appears on the other stylesheet links, each
            ' paired with its own value.
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute(A.J.B(5277), A.J.B(5284))
            __ctrl.Href = A.J.B(5311)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As System.Web.UI.HtmlControls.HtmlLink
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlLink
            __ctrl = New System.Web.UI.HtmlControls.HtmlLink()
            __ctrl.Href = A.J.B(5374)
            ' The same two attribute pairs appear in the same order on the theme and icon links
            ' below.
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute(A.J.B(5421), A.J.B(5430))
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute(A.J.B(5277), A.J.B(5447))
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlStyleSheetTheme() As System.Web.UI.HtmlControls.HtmlLink
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlLink
            __ctrl = New System.Web.UI.HtmlControls.HtmlLink()
            ' The link is stored in the inherited StyleSheetTheme member and given an ID, so page
            ' code can find and change it at run time.
            Me.StyleSheetTheme = __ctrl
            __ctrl.ID = A.J.B(5468)
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute(A.J.B(5421), A.J.B(5430))
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute(A.J.B(5277), A.J.B(5447))
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlStyleSheetIcons() As System.Web.UI.HtmlControls.HtmlLink
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlLink
            __ctrl = New System.Web.UI.HtmlControls.HtmlLink()
            Me.StyleSheetIcons = __ctrl
            __ctrl.ID = A.J.B(5499)
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute(A.J.B(5421), A.J.B(5430))
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute(A.J.B(5277), A.J.B(5447))
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As System.Web.UI.HtmlControls.HtmlHead
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlHead
            ' HtmlHead's constructor takes the tag name to emit.
            __ctrl = New System.Web.UI.HtmlControls.HtmlHead(A.J.B(5530))
            Dim __ctrl1 As System.Web.UI.HtmlControls.HtmlTitle = Me.__BuildControl__control3()
            Dim __ctrl2 As System.Web.UI.HtmlControls.HtmlLink
            Dim __ctrl3 As System.Web.UI.HtmlControls.HtmlLink
            Dim __ctrl4 As System.Web.UI.HtmlControls.HtmlLink
            Dim __ctrl5 As System.Web.UI.HtmlControls.HtmlLink
            ' Children render in the order they are added: title, the two plain links, theme link,
            ' icon link, then a block of resource markup.
            Dim __parser As System.Web.UI.IParserAccessor = __ctrl
            __parser.AddParsedSubObject(__ctrl1)
            __ctrl2 = Me.__BuildControl__control4()
            __parser.AddParsedSubObject(__ctrl2)
            __ctrl3 = Me.__BuildControl__control5()
            __parser.AddParsedSubObject(__ctrl3)
            __ctrl4 = Me.__BuildControlStyleSheetTheme()
            __parser.AddParsedSubObject(__ctrl4)
            __ctrl5 = Me.__BuildControlStyleSheetIcons()
            __parser.AddParsedSubObject(__ctrl5)
            ' Takes 705 characters starting at offset 0 of the string resource; the next chunk
            ' begins at offset 705, in the drag panel.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 705, True))
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As System.Web.UI.ScriptManager
            Dim __ctrl As System.Web.UI.ScriptManager
            __ctrl = New System.Web.UI.ScriptManager()
            ' Stored so that code-behind can reach the ScriptManager the partial-page controls
            ' depend on.
            Me.ScriptManager1 = __ctrl
            __ctrl.ID = A.J.B(5539)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControllblMessageCaption() As System.Web.UI.WebControls.Label
            Dim __ctrl As System.Web.UI.WebControls.Label
            __ctrl = New System.Web.UI.WebControls.Label()
            Me.lblMessageCaption = __ctrl
            ' The stylesheet skin is applied before ID and Text are set, so these explicit values
            ' override anything the skin sets.
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = A.J.B(5568)
            __ctrl.Text = A.J.B(5603)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlpanelMessageDrag() As System.Web.UI.WebControls.Panel
            Dim __ctrl As System.Web.UI.WebControls.Panel
            __ctrl = New System.Web.UI.WebControls.Panel()
            Me.panelMessageDrag = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = A.J.B(5624)
            Dim __ctrl1 As System.Web.UI.WebControls.Label
            Dim __parser As System.Web.UI.IParserAccessor = __ctrl
            ' Resource chunk from offset 705, 325 characters long, ending at 1030, where the next
            ' chunk in panelMessage starts.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(705, 325, True))
            ' The caption label sits inside the drag-handle panel, so the caption area is what the
            ' user drags the popup by.
            __ctrl1 = Me.__BuildControllblMessageCaption()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.J.B(5657)))
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControllblMessageMessage() As System.Web.UI.WebControls.Label
            Dim __ctrl As System.Web.UI.WebControls.Label
            __ctrl = New System.Web.UI.WebControls.Label()
            Me.lblMessageMessage = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = A.J.B(5869)
            __ctrl.Text = A.J.B(5904)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlimgMessage() As System.Web.UI.WebControls.Image
            Dim __ctrl As System.Web.UI.WebControls.Image
            __ctrl = New System.Web.UI.WebControls.Image()
            Me.imgMessage = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = A.J.B(5919)
            ' The same image URL argument (713) may be shared with other parts of the program.
            __ctrl.ImageUrl = A.J.B(713)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlButtonOK() As System.Web.UI.WebControls.Button
            Dim __ctrl As System.Web.UI.WebControls.Button
            __ctrl = New System.Web.UI.WebControls.Button()
            Me.ButtonOK = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.CssClass = A.J.B(2250)
            __ctrl.ID = A.J.B(5940)
            __ctrl.Text = A.J.B(4790)
            ' Fixed 96-pixel width in pixel units, independent of the button's text length.
            __ctrl.Width = New System.Web.UI.WebControls.Unit(96.0, System.Web.UI.WebControls.UnitType.Pixel)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlpanelMessage() As System.Web.UI.WebControls.Panel
            Dim __ctrl As System.Web.UI.WebControls.Panel
            __ctrl = New System.Web.UI.WebControls.Panel()
            Me.panelMessage = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = A.J.B(5957)
            ' The same attribute pair is set on ButtonMessage, so both share that initial markup
            ' attribute.
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute(A.J.B(1319), A.J.B(5982))
            __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
            Dim __ctrl1 As System.Web.UI.WebControls.Panel
            Dim __ctrl2 As System.Web.UI.WebControls.Label
            Dim __ctrl3 As System.Web.UI.WebControls.Image
            Dim __ctrl4 As System.Web.UI.WebControls.Button
            Dim __parser As System.Web.UI.IParserAccessor
            ' Solid 2-pixel gray border; the same border settings are used on panelProcesMonitor.
            __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(2.0, System.Web.UI.WebControls.UnitType.Pixel)
            __ctrl.BorderColor = System.Drawing.Color.Gray
            __parser = __ctrl
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.J.B(6007)))
            __ctrl1 = Me.__BuildControlpanelMessageDrag()
            __parser.AddParsedSubObject(__ctrl1)
            ' Resource chunk 1030 plus 791 characters, ending at 1821.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1030, 791, True))
            __ctrl2 = Me.__BuildControllblMessageMessage()
            __parser.AddParsedSubObject(__ctrl2)
            ' Resource chunk 1821 plus 796 characters, ending at 2617.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1821, 796, True))
            __ctrl3 = Me.__BuildControlimgMessage()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.J.B(6036)))
            __ctrl4 = Me.__BuildControlButtonOK()
            __parser.AddParsedSubObject(__ctrl4)
            ' Last chunk here: 2617 plus 334 ends at 2951, so the five chunks cover the resource
            ' from 0 to 2951 with no gap or overlap.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2617, 334, True))
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlButtonMessage() As System.Web.UI.WebControls.Button
            Dim __ctrl As System.Web.UI.WebControls.Button
            __ctrl = New System.Web.UI.WebControls.Button()
            Me.ButtonMessage = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.CssClass = A.J.B(2250)
            __ctrl.ID = A.J.B(6362)
            __ctrl.Text = A.J.B(6389)
            ' Same attribute pair as panelMessage.
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute(A.J.B(1319), A.J.B(5982))
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlButtonMessage_ModalPopupExtender() As AjaxControlToolkit.ModalPopupExtender
            ' The extender ties the controls together only through ID strings, not object
            ' references. Its popup, target, drag-handle and cancel arguments are exactly the ones
            ' used as IDs of panelMessage, ButtonMessage, panelMessageDrag and ButtonOK. Renaming
            ' any of those controls without changing the matching line here breaks the popup.
            Dim __ctrl As AjaxControlToolkit.ModalPopupExtender
            __ctrl = New AjaxControlToolkit.ModalPopupExtender()
            Me.ButtonMessage_ModalPopupExtender = __ctrl
            CType(__ctrl, System.Web.UI.Control).ApplyStyleSheetSkin(Me)
            CType(__ctrl, System.Web.UI.Control).ID = A.J.B(6402)
            ' CSS class applied to the background shown behind the popup while it is open.
            __ctrl.BackgroundCssClass = A.J.B(4010)
            __ctrl.PopupControlID = A.J.B(5957)
            CType(__ctrl, System.Web.UI.ExtenderControl).TargetControlID = A.J.B(6362)
            __ctrl.PopupDragHandleControlID = A.J.B(5624)
            ' Because ButtonOK is the cancel control, clicking it closes the popup on the client.
            __ctrl.CancelControlID = A.J.B(5940)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlImage100() As System.Web.UI.WebControls.Image
            Dim __ctrl As System.Web.UI.WebControls.Image
            __ctrl = New System.Web.UI.WebControls.Image()
            Me.Image100 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = A.J.B(6467)
            __ctrl.ImageUrl = A.J.B(6484)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControllblHeader() As System.Web.UI.WebControls.Label
            Dim __ctrl As System.Web.UI.WebControls.Label
            __ctrl = New System.Web.UI.WebControls.Label()
            Me.lblHeader = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = A.J.B(6537)
            __ctrl.Text = A.J.B(6556)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlchkAutoSwitch() As System.Web.UI.WebControls.CheckBox
            Dim __ctrl As System.Web.UI.WebControls.CheckBox
            __ctrl = New System.Web.UI.WebControls.CheckBox()
            Me.chkAutoSwitch = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = A.J.B(6569)
            __ctrl.Text = A.J.B(6596)
            ' AutoPostBack makes each toggle post the form back at once, without waiting for a
            ' button press.
            __ctrl.AutoPostBack = True
            __ctrl.Checked = False
            ' Starts unchecked and hidden, so it does not render until code makes it visible.
            __ctrl.Visible = False
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlchkOk() As System.Web.UI.WebControls.CheckBox
            Dim __ctrl As System.Web.UI.WebControls.CheckBox
            __ctrl = New System.Web.UI.WebControls.CheckBox()
            Me.chkOk = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = A.J.B(6615)
            ' Reuses the text argument (4790) that ButtonOK uses.
            __ctrl.Text = A.J.B(4790)
            __ctrl.AutoPostBack = True
            ' The OK, warning and error filters all start checked; chkAutoSwitch is the only check
            ' box that starts unchecked.
            __ctrl.Checked = True
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlchkWarning() As System.Web.UI.WebControls.CheckBox
            Dim __ctrl As System.Web.UI.WebControls.CheckBox
            __ctrl = New System.Web.UI.WebControls.CheckBox()
            Me.chkWarning = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = A.J.B(6626)
            __ctrl.Text = A.J.B(4795)
            __ctrl.AutoPostBack = True
            __ctrl.Checked = True
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlchkError() As System.Web.UI.WebControls.CheckBox
            Dim __ctrl As System.Web.UI.WebControls.CheckBox
            __ctrl = New System.Web.UI.WebControls.CheckBox()
            Me.chkError = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = A.J.B(6647)
            __ctrl.Text = A.J.B(4810)
            __ctrl.AutoPostBack = True
            __ctrl.Checked = True
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlcmdRefresh() As System.Web.UI.WebControls.Button
            Dim __ctrl As System.Web.UI.WebControls.Button
            __ctrl = New System.Web.UI.WebControls.Button()
            Me.cmdRefresh = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.CssClass = A.J.B(2250)
            __ctrl.ID = A.J.B(6664)
            __ctrl.Text = A.J.B(6685)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlcmdMonitor() As System.Web.UI.WebControls.Button
            Dim __ctrl As System.Web.UI.WebControls.Button
            __ctrl = New System.Web.UI.WebControls.Button()
            Me.cmdMonitor = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.CssClass = A.J.B(2250)
            __ctrl.ID = A.J.B(6700)
            __ctrl.Text = A.J.B(6721)
            ' Hidden by default with a fixed 175-pixel width; it renders only once code sets
            ' Visible to True.
            __ctrl.Visible = False
            __ctrl.Width = New System.Web.UI.WebControls.Unit(175.0, System.Web.UI.WebControls.UnitType.Pixel)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControllitMonitor() As System.Web.UI.WebControls.Literal
            Dim __ctrl As System.Web.UI.WebControls.Literal
            __ctrl = New System.Web.UI.WebControls.Literal()
            Me.litMonitor = __ctrl
            __ctrl.ID = A.J.B(6744)
            __ctrl.Text = A.J.B(6765)
            ' Starts hidden like cmdMonitor, which it follows directly in the panel.
            __ctrl.Visible = False
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlcmdBack() As System.Web.UI.WebControls.Button
            Dim __ctrl As System.Web.UI.WebControls.Button
            __ctrl = New System.Web.UI.WebControls.Button()
            Me.cmdBack = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.CssClass = A.J.B(2250)
            __ctrl.ID = A.J.B(6768)
            __ctrl.Text = A.J.B(6783)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlpanelProcesMonitor() As System.Web.UI.WebControls.Panel
            Dim __ctrl As System.Web.UI.WebControls.Panel
            __ctrl = New System.Web.UI.WebControls.Panel()
            Me.panelProcesMonitor = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = A.J.B(6800)
            __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
            Dim __ctrl1 As System.Web.UI.WebControls.Image
            Dim __ctrl2 As System.Web.UI.WebControls.Button
            Dim __ctrl3 As System.Web.UI.WebControls.Label
            Dim __ctrl4 As System.Web.UI.WebControls.CheckBox
            Dim __ctrl5 As System.Web.UI.WebControls.CheckBox
            Dim __ctrl6 As System.Web.UI.WebControls.CheckBox
            Dim __ctrl7 As System.Web.UI.WebControls.CheckBox
            Dim __ctrl8 As System.Web.UI.WebControls.Button
            Dim __ctrl9 As System.Web.UI.WebControls.Button
            Dim __ctrl10 As System.Web.UI.WebControls.Literal
            Dim __parser As System.Web.UI.IParserAccessor
            __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(2.0, System.Web.UI.WebControls.UnitType.Pixel)
            __ctrl.BorderColor = System.Drawing.Color.Gray
            __parser = __ctrl
            ' Children are added in render order: image, header, auto-switch, the three filters,
            ' refresh, monitor button and literal, then back. __ctrl2 holds cmdBack even though it
            ' is built last.
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.J.B(6837)))
            __ctrl1 = Me.__BuildControlImage100()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.J.B(7177)))
            __ctrl3 = Me.__BuildControllblHeader()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.J.B(7387)))
            __ctrl4 = Me.__BuildControlchkAutoSwitch()
            __parser.AddParsedSubObject(__ctrl4)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.J.B(7613)))
            __ctrl5 = Me.__BuildControlchkOk()
            __parser.AddParsedSubObject(__ctrl5)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.J.B(7781)))
            __ctrl6 = Me.__BuildControlchkWarning()
            __parser.AddParsedSubObject(__ctrl6)
            ' The same separator literal (7781) is added before the warning, error, refresh and
            ' monitor controls.
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.J.B(7781)))
            __ctrl7 = Me.__BuildControlchkError()
            __parser.AddParsedSubObject(__ctrl7)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.J.B(7781)))
            __ctrl8 = Me.__BuildControlcmdRefresh()
            __parser.AddParsedSubObject(__ctrl8)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.J.B(7781)))
            __ctrl9 = Me.__BuildControlcmdMonitor()
            __parser.AddParsedSubObject(__ctrl9)
            __ctrl10 = Me.__BuildControllitMonitor()
            __parser.AddParsedSubObject(__ctrl10)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.J.B(7854)))
            __ctrl2 = Me.__BuildControlcmdBack()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.J.B(7915)))
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control10() As ComponentArt.Web.UI.SplitterPane
            Dim __ctrl As ComponentArt.Web.UI.SplitterPane
            __ctrl = New ComponentArt.Web.UI.SplitterPane()
            CType(__ctrl, System.Web.UI.Control).ApplyStyleSheetSkin(Me)
            __ctrl.PaneContentId = A.J.B(8113)
            ' 100 percent width, so the pane stretches across its splitter group.
            __ctrl.Width = New System.Web.UI.WebControls.Unit(100.0, System.Web.UI.WebControls.UnitType.Percentage)
            __ctrl.CssClass = A.J.B(8132)
            ' Scrolling inside the pane is turned off, so content taller than the pane is not
            ' scrolled by the splitter.
            __ctrl.AllowScrolling = False
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control9(ByVal __ctrl As ComponentArt.Web.UI.SplitterPaneCollection)
            Dim __ctrl1 As ComponentArt.Web.UI.SplitterPane = Me.__BuildControl__control10()
            __ctrl.Add(__ctrl1)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As ComponentArt.Web.UI.SplitterPaneGroup
            Dim __ctrl As ComponentArt.Web.UI.SplitterPaneGroup
            __ctrl = New ComponentArt.Web.UI.SplitterPaneGroup()
            CType(__ctrl, System.Web.UI.Control).ApplyStyleSheetSkin(Me)
            ' One pane in a horizontal group; the collapse and expand images below belong to that
            ' group's splitter bar.
            __ctrl.Orientation = ComponentArt.Web.UI.SplitterOrientation.Horizontal
            __ctrl.SplitterBarCollapseImageUrl = A.J.B(8157)
            __ctrl.SplitterBarCollapseHoverImageUrl = A.J.B(8196)
            __ctrl.SplitterBarExpandImageUrl = A.J.B(8245)
            __ctrl.SplitterBarExpandHoverImageUrl = A.J.B(8284)
            ' The collapse image is 5 by 116 pixels, and its width matches the 5-pixel
            ' SplitterBarWidth set below.
            __ctrl.SplitterBarCollapseImageWidth = 5
            __ctrl.SplitterBarCollapseImageHeight = 116
            __ctrl.SplitterBarCssClass = A.J.B(8333)
            __ctrl.SplitterBarCollapsedCssClass = A.J.B(8376)
            __ctrl.SplitterBarActiveCssClass = A.J.B(8437)
            __ctrl.SplitterBarWidth = 5
            ' Fills the group's Panes collection with the single pane built by
            ' __BuildControl__control10.
            Me.__BuildControl__control9(__ctrl.Panes)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As ComponentArt.Web.UI.SplitterLayout
            Dim __ctrl As ComponentArt.Web.UI.SplitterLayout
            __ctrl = New ComponentArt.Web.UI.SplitterLayout()
            CType(__ctrl, System.Web.UI.Control).ApplyStyleSheetSkin(Me)
            Dim __ctrl1 As ComponentArt.Web.UI.SplitterPaneGroup = Me.__BuildControl__control8()
            ' The layout's Panes property holds exactly one group.
            __ctrl.Panes = __ctrl1
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control6(ByVal __ctrl As ComponentArt.Web.UI.SplitterLayoutCollection)
            Dim __ctrl1 As ComponentArt.Web.UI.SplitterLayout = Me.__BuildControl__control7()
            __ctrl.Add(__ctrl1)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltmrRefresh() As System.Web.UI.Timer
            Dim __ctrl As System.Web.UI.Timer
            __ctrl = New System.Web.UI.Timer()
            Me.tmrRefresh = __ctrl
            ' Points the control back to this page because it is created inside a template rather
            ' than directly under the page.
            __ctrl.TemplateControl = Me
            __ctrl.ID = A.J.B(8472)
            ' Interval is in milliseconds, so 5000 means a tick every 5 seconds. Because the timer
            ' lives inside panelMain, each tick refreshes that UpdatePanel asynchronously.
            __ctrl.Interval = 5000
            __ctrl.Enabled = True
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlphPMcontrols() As System.Web.UI.WebControls.PlaceHolder
            Dim __ctrl As System.Web.UI.WebControls.PlaceHolder
            __ctrl = New System.Web.UI.WebControls.PlaceHolder()
            Me.phPMcontrols = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = A.J.B(8493)
            ' The placeholder gets no children here; anything it shows must be added at run time.
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control12(ByVal __ctrl As System.Web.UI.Control)
            Dim __ctrl1 As System.Web.UI.Timer
            Dim __ctrl2 As System.Web.UI.WebControls.PlaceHolder
            Dim __parser As System.Web.UI.IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.J.B(8518)))
            __ctrl1 = Me.__BuildControltmrRefresh()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.J.B(8611)))
            __ctrl2 = Me.__BuildControlphPMcontrols()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.J.B(8783)))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlpanelMain() As System.Web.UI.UpdatePanel
            Dim __ctrl As System.Web.UI.UpdatePanel
            __ctrl = New System.Web.UI.UpdatePanel()
            Me.panelMain = __ctrl
            ' The template builder wraps __BuildControl__control12 and calls it later, once per
            ' instantiation, into the UpdatePanel's content container.
            __ctrl.ContentTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control12))
            __ctrl.ID = A.J.B(8868)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlmyContent() As ComponentArt.Web.UI.SplitterPaneContent
            Dim __ctrl As ComponentArt.Web.UI.SplitterPaneContent
            __ctrl = New ComponentArt.Web.UI.SplitterPaneContent()
            Me.myContent = __ctrl
            CType(__ctrl, System.Web.UI.Control).ApplyStyleSheetSkin(Me)
            ' This ID is the same argument as the pane's PaneContentId, which is how the splitter
            ' pane finds this content to show.
            CType(__ctrl, System.Web.UI.Control).ID = A.J.B(8113)
            Dim __ctrl1 As System.Web.UI.UpdatePanel
            Dim __parser As System.Web.UI.IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.J.B(8887)))
            __ctrl1 = Me.__BuildControlpanelMain()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.J.B(9343)))
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control11(ByVal __ctrl As ComponentArt.Web.UI.SplitterPaneContentCollection)
            Dim __ctrl1 As ComponentArt.Web.UI.SplitterPaneContent = Me.__BuildControlmyContent()
            __ctrl.Add(CType(__ctrl1, System.Web.UI.Control))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlSplitter1() As ComponentArt.Web.UI.Splitter
            Dim __ctrl As ComponentArt.Web.UI.Splitter
            __ctrl = New ComponentArt.Web.UI.Splitter()
            Me.Splitter1 = __ctrl
            CType(__ctrl, System.Web.UI.Control).ApplyStyleSheetSkin(Me)
            CType(__ctrl, System.Web.UI.Control).ID = A.J.B(9653)
            ' FillHeight and FillWidth make the splitter take up the space available to it.
            __ctrl.FillHeight = True
            __ctrl.FillWidth = True
            __ctrl.ImagesBaseUrl = A.J.B(9672)
            ' Layouts are built before Content. The pane in the layout refers to content only by
            ' ID, so the order here does not create object links.
            Me.__BuildControl__control6(__ctrl.Layouts)
            Me.__BuildControl__control11(__ctrl.Content)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlform1() As System.Web.UI.HtmlControls.HtmlForm
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlForm
            __ctrl = New System.Web.UI.HtmlControls.HtmlForm()
            Me.form1 = __ctrl
            __ctrl.ID = A.J.B(9687)
            Dim __ctrl1 As System.Web.UI.ScriptManager
            Dim __ctrl2 As System.Web.UI.WebControls.Panel
            Dim __ctrl3 As System.Web.UI.WebControls.Button
            Dim __ctrl4 As AjaxControlToolkit.ModalPopupExtender
            Dim __ctrl5 As System.Web.UI.WebControls.Panel
            Dim __ctrl6 As ComponentArt.Web.UI.Splitter
            Dim __parser As System.Web.UI.IParserAccessor = __ctrl
            ' The same literal (9698) comes before both the ScriptManager and panelMessage; 9723
            ' likewise wraps ButtonMessage and the extender.
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.J.B(9698)))
            ' The ScriptManager comes first in the form, ahead of the extender, UpdatePanel and
            ' Timer that rely on it.
            __ctrl1 = Me.__BuildControlScriptManager1()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.J.B(9698)))
            __ctrl2 = Me.__BuildControlpanelMessage()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.J.B(9723)))
            __ctrl3 = Me.__BuildControlButtonMessage()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.J.B(9723)))
            __ctrl4 = Me.__BuildControlButtonMessage_ModalPopupExtender()
            __parser.AddParsedSubObject(__ctrl4)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.J.B(9744)))
            __ctrl5 = Me.__BuildControlpanelProcesMonitor()
            __parser.AddParsedSubObject(__ctrl5)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.J.B(9865)))
            __ctrl6 = Me.__BuildControlSplitter1()
            __parser.AddParsedSubObject(__ctrl6)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.J.B(9898)))
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As procesmonitor_aspx)
            ' Culture is initialized before any control is created, so anything culture-dependent
            ' built afterwards sees the request's culture.
            Me.InitializeCulture()
            Dim __ctrl1 As System.Web.UI.HtmlControls.HtmlHead
            Dim __ctrl2 As System.Web.UI.HtmlControls.HtmlForm
            Dim __parser As System.Web.UI.IParserAccessor = __ctrl
            ' Top-level order: leading markup, head, markup, form, trailing markup.
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.J.B(9947)))
            __ctrl1 = Me.__BuildControl__control2()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.J.B(10297)))
            __ctrl2 = Me.__BuildControlform1()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.J.B(10412)))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            ' The base initialization runs first, then the string resource pointer is set, and
            ' only then is the tree built.
            MyBase.FrameworkInitialize()
            ' Must come before __BuildControlTree, because every CreateResourceBasedLiteralControl
            ' call reads from this resource by offset.
            Me.SetStringResourcePointer(procesmonitor_aspx.__stringResource, 0)
            Me.__BuildControlTree(Me)
            ' Attaches the two-entry dependency list cached by the first constructor to this
            ' instance.
            Me.AddWrappedFileDependencies(procesmonitor_aspx.__fileDependencies)
            ' Marks the form, query string and cookie collections for request validation, which
            ' happens when they are first read, not here.
            Me.Request.ValidateInput()
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return -1557602221
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub

    End Class

End Namespace
