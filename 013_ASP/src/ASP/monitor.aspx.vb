' Builds the control tree for a page whose behaviour lives in the base class Global.Monitor: a
' head with a title and stylesheet links, then a form holding a ScriptManager, a modal message
' popup, and an UpdatePanel. The UpdatePanel wraps a refresh Timer, a panel of lists, check boxes
' and buttons, and a ComponentArt Splitter that hosts a client-side DataGrid. FrameworkInitialize
' calls __BuildControlTree, which calls each builder in turn; every builder creates its control,
' stores it in the matching page field when there is one, sets properties, and adds children in
' markup order through IParserAccessor. Static text comes from StringPool.Lookup or from slices of
' a string resource that the constructor loads once and shares across instances. Several controls
' refer to others only by ID string, so those IDs must stay in step.
Imports System.Drawing.Color
Imports System.Web.UI.WebControls
Imports System.Web.UI
Imports System.Web.UI.Page
Imports System.Web.HttpApplicationState
Imports System.Web.Caching
Imports System.Web.HttpRequest
Imports System.ServiceProcess

Namespace ASP
''' <summary>
''' Page class that adds only control construction to Global.Monitor; every control it creates is
''' either kept in an existing field of the page or reachable only through the tree.
''' </summary>
Public Class monitor_aspx
    Inherits Global.Monitor

    ''' <summary>
    ''' Shared across all instances in the application domain, so the resource read and the
    ''' dependency list happen on the first construction only, not on each request.
    ''' </summary>
    Private Shared __initialized As Boolean

    ''' <summary>
    ''' Holds the page's string resource, read once and later handed to SetStringResourcePointer.
    ''' Every CreateResourceBasedLiteralControl call slices its text out of this resource.
    ''' </summary>
    Private Shared __stringResource As Object

    ''' <summary>
    ''' Wrapped list of the two dependency paths built in the constructor, reused by every instance
    ''' in FrameworkInitialize.
    ''' </summary>
    Private Shared __fileDependencies As Object

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
        ' The base constructor runs first, so Global.Monitor's own initialisation is complete
        ' before the virtual path and the shared state below are touched.
        MyBase.New()
        Dim page As monitor_aspx = Me
        ' The same pooled string (9771) also becomes the first file dependency, so the page's own
        ' path is one of the files it depends on.
        page.AppRelativeVirtualPath = StringPool.Lookup(9771)
        ' Only the first instance fills the shared fields; later instances skip straight past and
        ' reuse them. The flag is set last, after both fields hold values.
        If Not monitor_aspx.__initialized Then
            monitor_aspx.__stringResource = Me.ReadStringResource()
            ' Dim with upper bound 1 gives a two-element array, indexes 0 and 1.
            Dim dependencies(1) As String
            dependencies(0) = StringPool.Lookup(9771)
            dependencies(1) = StringPool.Lookup(9800)
            monitor_aspx.__fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            monitor_aspx.__initialized = True
        End If
    End Sub

    ''' <summary>
    ''' Returning False means handlers such as Page_Load are not hooked up by their method names.
    ''' Any page event handling in Global.Monitor has to be wired through Handles clauses or
    ''' AddHandler, or it will not run.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Return False
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control3() As Global.System.Web.UI.HtmlControls.HtmlTitle
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlTitle = New Global.System.Web.UI.HtmlControls.HtmlTitle()
        ' The delegate replaces normal child rendering, so the title's content is produced fresh
        ' on every render rather than being set once at build time.
        __ctrl.SetRenderMethodDelegate(New Global.System.Web.UI.RenderMethod(AddressOf Me.__Render__control3))
        Return __ctrl
    End Function

    Private Sub __Render__control3(ByVal __w As Global.System.Web.UI.HtmlTextWriter, ByVal parameterContainer As Global.System.Web.UI.Control)
        ' Writes the configured title to the render writer while the title renders. A missing
        ' key yields Nothing, which writes nothing and leaves the title empty.
        __w.Write(Global.System.Configuration.ConfigurationManager.AppSettings(StringPool.Lookup(2950)))
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control4() As Global.System.Web.UI.HtmlControls.HtmlLink
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlLink = New Global.System.Web.UI.HtmlControls.HtmlLink()
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute(StringPool.Lookup(2961), StringPool.Lookup(2968))
        __ctrl.Href = StringPool.Lookup(2995)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control5() As Global.System.Web.UI.HtmlControls.HtmlLink
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlLink = New Global.System.Web.UI.HtmlControls.HtmlLink()
        __ctrl.Href = StringPool.Lookup(3046)
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute(StringPool.Lookup(1152), StringPool.Lookup(3093))
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute(StringPool.Lookup(2961), StringPool.Lookup(3110))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlStyleSheetTheme() As Global.System.Web.UI.HtmlControls.HtmlLink
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlLink = New Global.System.Web.UI.HtmlControls.HtmlLink()
        ' The field is assigned before any property is set, so the page holds the same instance
        ' that ends up in the head.
        Me.StyleSheetTheme = __ctrl
        __ctrl.ID = StringPool.Lookup(3131)
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute(StringPool.Lookup(1152), StringPool.Lookup(3093))
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute(StringPool.Lookup(2961), StringPool.Lookup(3110))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlStyleSheetIcons() As Global.System.Web.UI.HtmlControls.HtmlLink
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlLink = New Global.System.Web.UI.HtmlControls.HtmlLink()
        Me.StyleSheetIcons = __ctrl
        __ctrl.ID = StringPool.Lookup(3162)
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute(StringPool.Lookup(1152), StringPool.Lookup(3093))
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute(StringPool.Lookup(2961), StringPool.Lookup(3110))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control2() As Global.System.Web.UI.HtmlControls.HtmlHead
        ' The HtmlHead constructor takes the tag name from the pool rather than relying on the
        ' default.
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlHead = New Global.System.Web.UI.HtmlControls.HtmlHead(StringPool.Lookup(3193))
        Dim title As Global.System.Web.UI.HtmlControls.HtmlTitle = Me.__BuildControl__control3()
        Dim __parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(title)
        Dim link1 As Global.System.Web.UI.HtmlControls.HtmlLink = Me.__BuildControl__control4()
        __parser.AddParsedSubObject(link1)
        Dim link2 As Global.System.Web.UI.HtmlControls.HtmlLink = Me.__BuildControl__control5()
        __parser.AddParsedSubObject(link2)
        Dim themeLink As Global.System.Web.UI.HtmlControls.HtmlLink = Me.__BuildControlStyleSheetTheme()
        __parser.AddParsedSubObject(themeLink)
        Dim iconsLink As Global.System.Web.UI.HtmlControls.HtmlLink = Me.__BuildControlStyleSheetIcons()
        __parser.AddParsedSubObject(iconsLink)
        ' Closing literal text after the last link; it is part of the head's content, so it
        ' renders before the head's end tag.
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(StringPool.Lookup(3202)))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlScriptManager1() As Global.System.Web.UI.ScriptManager
        Dim __ctrl As Global.System.Web.UI.ScriptManager = New Global.System.Web.UI.ScriptManager()
        Me.ScriptManager1 = __ctrl
        __ctrl.ID = StringPool.Lookup(3454)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControllblMessageCaption() As Global.System.Web.UI.WebControls.Label
        Dim __ctrl As Global.System.Web.UI.WebControls.Label = New Global.System.Web.UI.WebControls.Label()
        Me.lblMessageCaption = __ctrl
        ' Skin properties are applied before ID and Text are set, so the values set here override
        ' any the stylesheet theme supplies. This order repeats in every builder that calls
        ' ApplyStyleSheetSkin.
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = StringPool.Lookup(3483)
        __ctrl.Text = StringPool.Lookup(3518)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlpanelMessageDrag() As Global.System.Web.UI.WebControls.Panel
        Dim __ctrl As Global.System.Web.UI.WebControls.Panel = New Global.System.Web.UI.WebControls.Panel()
        Me.panelMessageDrag = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = StringPool.Lookup(3539)
        Dim __parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)
        ' Takes characters 0 to 324 of the shared string resource as static markup. The next slice
        ' in panelMessage starts at 325, so the slices are contiguous.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 325, True))
        Dim caption As Global.System.Web.UI.WebControls.Label = Me.__BuildControllblMessageCaption()
        __parser.AddParsedSubObject(caption)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(StringPool.Lookup(3572)))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControllblMessageMessage() As Global.System.Web.UI.WebControls.Label
        Dim __ctrl As Global.System.Web.UI.WebControls.Label = New Global.System.Web.UI.WebControls.Label()
        Me.lblMessageMessage = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = StringPool.Lookup(3784)
        __ctrl.Text = StringPool.Lookup(3819)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlimgMessage() As Global.System.Web.UI.WebControls.Image
        Dim __ctrl As Global.System.Web.UI.WebControls.Image = New Global.System.Web.UI.WebControls.Image()
        Me.imgMessage = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = StringPool.Lookup(3834)
        __ctrl.ImageUrl = StringPool.Lookup(954)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlButtonOK() As Global.System.Web.UI.WebControls.Button
        Dim __ctrl As Global.System.Web.UI.WebControls.Button = New Global.System.Web.UI.WebControls.Button()
        Me.ButtonOK = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.CssClass = StringPool.Lookup(3855)
        __ctrl.ID = StringPool.Lookup(3868)
        __ctrl.Text = StringPool.Lookup(3885)
        ' 96.0 with UnitType.Pixel gives a fixed width of 96px, whatever CssClass 3855 sets.
        __ctrl.Width = New Global.System.Web.UI.WebControls.Unit(96.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlpanelMessage() As Global.System.Web.UI.WebControls.Panel
        Dim __ctrl As Global.System.Web.UI.WebControls.Panel = New Global.System.Web.UI.WebControls.Panel()
        Me.panelMessage = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = StringPool.Lookup(3890)
        ' Sets the same attribute pair (3915 and 3926) that ButtonMessage also carries;
        ' IAttributeAccessor is used because Panel has no typed property for it.
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute(StringPool.Lookup(3915), StringPool.Lookup(3926))
        __ctrl.BorderStyle = Global.System.Web.UI.WebControls.BorderStyle.Solid
        ' 2.0 pixels, the same border width, style and colour that panelProcesMonitor uses.
        __ctrl.BorderWidth = New Global.System.Web.UI.WebControls.Unit(2.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.BorderColor = Global.System.Drawing.Color.Gray
        Dim __parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(StringPool.Lookup(3951)))
        Dim dragPanel As Global.System.Web.UI.WebControls.Panel = Me.__BuildControlpanelMessageDrag()
        __parser.AddParsedSubObject(dragPanel)
        ' Resource slices chain end to end: 0+325=325, then 325+791=1116, 1116+796=1912,
        ' 1912+334=2246. The dismiss template's slice begins at 2246, so any change to one length
        ' shifts every later offset.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(325, 791, True))
        Dim messageLabel As Global.System.Web.UI.WebControls.Label = Me.__BuildControllblMessageMessage()
        __parser.AddParsedSubObject(messageLabel)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1116, 796, True))
        Dim messageImage As Global.System.Web.UI.WebControls.Image = Me.__BuildControlimgMessage()
        __parser.AddParsedSubObject(messageImage)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(StringPool.Lookup(3980)))
        Dim okButton As Global.System.Web.UI.WebControls.Button = Me.__BuildControlButtonOK()
        __parser.AddParsedSubObject(okButton)
        ' Last slice of the popup markup: characters 1912 to 2245 of the resource.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1912, 334, True))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlButtonMessage() As Global.System.Web.UI.WebControls.Button
        Dim __ctrl As Global.System.Web.UI.WebControls.Button = New Global.System.Web.UI.WebControls.Button()
        Me.ButtonMessage = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.CssClass = StringPool.Lookup(3855)
        __ctrl.ID = StringPool.Lookup(4306)
        __ctrl.Text = StringPool.Lookup(4333)
        ' Same attribute pair as panelMessage, set through IAttributeAccessor.
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute(StringPool.Lookup(3915), StringPool.Lookup(3926))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlButtonMessage_ModalPopupExtender() As Global.AjaxControlToolkit.ModalPopupExtender
        Dim __ctrl As Global.AjaxControlToolkit.ModalPopupExtender = New Global.AjaxControlToolkit.ModalPopupExtender()
        Me.ButtonMessage_ModalPopupExtender = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = StringPool.Lookup(4346)
        ' CSS class for the overlay the extender draws behind the popup while it is shown.
        __ctrl.BackgroundCssClass = StringPool.Lookup(4411)
        __ctrl.PopupControlID = StringPool.Lookup(3890)
        __ctrl.TargetControlID = StringPool.Lookup(4306)
        __ctrl.PopupDragHandleControlID = StringPool.Lookup(3539)
        __ctrl.CancelControlID = StringPool.Lookup(3868)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControltmrRefresh() As Global.System.Web.UI.Timer
        Dim __ctrl As Global.System.Web.UI.Timer = New Global.System.Web.UI.Timer()
        Me.tmrRefresh = __ctrl
        ' The timer is created from the template method, so its TemplateControl is set to the page
        ' explicitly.
        __ctrl.TemplateControl = Me
        __ctrl.ID = StringPool.Lookup(4442)
        ' 5000 ms is a tick every 5 seconds, but only once code turns Enabled on; it starts
        ' disabled, so no ticks happen until then.
        __ctrl.Interval = 5000
        __ctrl.Enabled = False
        Dim __parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)
        ' Adds literal child content under the timer, in the position it has in the markup.
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(StringPool.Lookup(4463)))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlImage1() As Global.System.Web.UI.WebControls.Image
        Dim __ctrl As Global.System.Web.UI.WebControls.Image = New Global.System.Web.UI.WebControls.Image()
        Me.Image1 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = StringPool.Lookup(4508)
        __ctrl.ImageUrl = StringPool.Lookup(4521)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControllblHeader() As Global.System.Web.UI.WebControls.Label
        Dim __ctrl As Global.System.Web.UI.WebControls.Label = New Global.System.Web.UI.WebControls.Label()
        Me.lblHeader = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = StringPool.Lookup(4562)
        __ctrl.Text = StringPool.Lookup(4581)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlcmbServer() As Global.System.Web.UI.WebControls.DropDownList
        Dim __ctrl As Global.System.Web.UI.WebControls.DropDownList = New Global.System.Web.UI.WebControls.DropDownList()
        Me.cmbServer = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = StringPool.Lookup(4594)
        __ctrl.AutoPostBack = True
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlcmbDaemon() As Global.System.Web.UI.WebControls.DropDownList
        Dim __ctrl As Global.System.Web.UI.WebControls.DropDownList = New Global.System.Web.UI.WebControls.DropDownList()
        Me.cmbDaemon = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = StringPool.Lookup(4613)
        __ctrl.AutoPostBack = True
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlchkAutoSwitch() As Global.System.Web.UI.WebControls.CheckBox
        Dim __ctrl As Global.System.Web.UI.WebControls.CheckBox = New Global.System.Web.UI.WebControls.CheckBox()
        Me.chkAutoSwitch = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = StringPool.Lookup(4632)
        __ctrl.Text = StringPool.Lookup(4659)
        __ctrl.AutoPostBack = True
        __ctrl.Checked = False
        __ctrl.Visible = False
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlchkOk() As Global.System.Web.UI.WebControls.CheckBox
        Dim __ctrl As Global.System.Web.UI.WebControls.CheckBox = New Global.System.Web.UI.WebControls.CheckBox()
        Me.chkOk = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = StringPool.Lookup(4678)
        __ctrl.Text = StringPool.Lookup(3885)
        __ctrl.AutoPostBack = True
        __ctrl.Checked = True
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlchkWarning() As Global.System.Web.UI.WebControls.CheckBox
        Dim __ctrl As Global.System.Web.UI.WebControls.CheckBox = New Global.System.Web.UI.WebControls.CheckBox()
        Me.chkWarning = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = StringPool.Lookup(4689)
        __ctrl.Text = StringPool.Lookup(4710)
        __ctrl.AutoPostBack = True
        __ctrl.Checked = True
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlchkError() As Global.System.Web.UI.WebControls.CheckBox
        Dim __ctrl As Global.System.Web.UI.WebControls.CheckBox = New Global.System.Web.UI.WebControls.CheckBox()
        Me.chkError = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = StringPool.Lookup(4725)
        __ctrl.Text = StringPool.Lookup(4742)
        __ctrl.AutoPostBack = True
        __ctrl.Checked = True
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlcmdDismissAll() As Global.System.Web.UI.WebControls.Button
        Dim __ctrl As Global.System.Web.UI.WebControls.Button = New Global.System.Web.UI.WebControls.Button()
        Me.cmdDismissAll = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.CssClass = StringPool.Lookup(3855)
        __ctrl.ID = StringPool.Lookup(4753)
        __ctrl.Text = StringPool.Lookup(4780)
        ' Client script runs in the browser before the postback. If that script returns false the
        ' button does not post back at all.
        __ctrl.OnClientClick = StringPool.Lookup(4803)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlcmdRefresh() As Global.System.Web.UI.WebControls.Button
        Dim __ctrl As Global.System.Web.UI.WebControls.Button = New Global.System.Web.UI.WebControls.Button()
        Me.cmdRefresh = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.CssClass = StringPool.Lookup(3855)
        __ctrl.ID = StringPool.Lookup(4951)
        __ctrl.Text = StringPool.Lookup(4972)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlcmdProcesMonitor() As Global.System.Web.UI.WebControls.Button
        Dim __ctrl As Global.System.Web.UI.WebControls.Button = New Global.System.Web.UI.WebControls.Button()
        Me.cmdProcesMonitor = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.CssClass = StringPool.Lookup(3855)
        __ctrl.ID = StringPool.Lookup(4987)
        __ctrl.Text = StringPool.Lookup(5020)
        __ctrl.Visible = False
        __ctrl.Width = New Global.System.Web.UI.WebControls.Unit(175.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControllitMonitor() As Global.System.Web.UI.WebControls.Literal
        Dim __ctrl As Global.System.Web.UI.WebControls.Literal = New Global.System.Web.UI.WebControls.Literal()
        Me.litMonitor = __ctrl
        __ctrl.ID = StringPool.Lookup(5051)
        __ctrl.Text = StringPool.Lookup(5072)
        __ctrl.Visible = False
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlcmdBack() As Global.System.Web.UI.WebControls.Button
        Dim __ctrl As Global.System.Web.UI.WebControls.Button = New Global.System.Web.UI.WebControls.Button()
        Me.cmdBack = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.CssClass = StringPool.Lookup(3855)
        __ctrl.ID = StringPool.Lookup(5075)
        __ctrl.Text = StringPool.Lookup(5090)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlpanelProcesMonitor() As Global.System.Web.UI.WebControls.Panel
        Dim __ctrl As Global.System.Web.UI.WebControls.Panel = New Global.System.Web.UI.WebControls.Panel()
        Me.panelProcesMonitor = __ctrl
        ' Like the timer, this panel is created inside the update panel's template, so its
        ' TemplateControl is set to the page.
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = StringPool.Lookup(5107)
        __ctrl.BorderStyle = Global.System.Web.UI.WebControls.BorderStyle.Solid
        __ctrl.BorderWidth = New Global.System.Web.UI.WebControls.Unit(2.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.BorderColor = Global.System.Drawing.Color.Gray
        Dim __parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)
        ' The panel's children are added in render order: header image, header label, the two
        ' lists, the four check boxes, the three buttons, the literal, then the back button.
        ' Literal text between them carries the static layout.
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(StringPool.Lookup(5144)))
        Dim headerImage As Global.System.Web.UI.WebControls.Image = Me.__BuildControlImage1()
        __parser.AddParsedSubObject(headerImage)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(StringPool.Lookup(5530)))
        Dim headerLabel As Global.System.Web.UI.WebControls.Label = Me.__BuildControllblHeader()
        __parser.AddParsedSubObject(headerLabel)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(StringPool.Lookup(5754)))
        Dim serverList As Global.System.Web.UI.WebControls.DropDownList = Me.__BuildControlcmbServer()
        __parser.AddParsedSubObject(serverList)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(StringPool.Lookup(6030)))
        Dim daemonList As Global.System.Web.UI.WebControls.DropDownList = Me.__BuildControlcmbDaemon()
        __parser.AddParsedSubObject(daemonList)
        ' Pooled string 6129 is reused as the separator after the daemon list, between each check
        ' box, and between the buttons, so changing it changes every gap at once.
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(StringPool.Lookup(6129)))
        Dim autoSwitchBox As Global.System.Web.UI.WebControls.CheckBox = Me.__BuildControlchkAutoSwitch()
        __parser.AddParsedSubObject(autoSwitchBox)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(StringPool.Lookup(6210)))
        Dim okBox As Global.System.Web.UI.WebControls.CheckBox = Me.__BuildControlchkOk()
        __parser.AddParsedSubObject(okBox)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(StringPool.Lookup(6129)))
        Dim warningBox As Global.System.Web.UI.WebControls.CheckBox = Me.__BuildControlchkWarning()
        __parser.AddParsedSubObject(warningBox)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(StringPool.Lookup(6129)))
        Dim errorBox As Global.System.Web.UI.WebControls.CheckBox = Me.__BuildControlchkError()
        __parser.AddParsedSubObject(errorBox)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(StringPool.Lookup(6129)))
        Dim dismissAllButton As Global.System.Web.UI.WebControls.Button = Me.__BuildControlcmdDismissAll()
        __parser.AddParsedSubObject(dismissAllButton)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(StringPool.Lookup(6129)))
        Dim refreshButton As Global.System.Web.UI.WebControls.Button = Me.__BuildControlcmdRefresh()
        __parser.AddParsedSubObject(refreshButton)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(StringPool.Lookup(6129)))
        Dim procesMonitorButton As Global.System.Web.UI.WebControls.Button = Me.__BuildControlcmdProcesMonitor()
        __parser.AddParsedSubObject(procesMonitorButton)
        ' The literal is added with no separator after cmdProcesMonitor, so when both are visible
        ' they render side by side.
        Dim monitorLiteral As Global.System.Web.UI.WebControls.Literal = Me.__BuildControllitMonitor()
        __parser.AddParsedSubObject(monitorLiteral)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(StringPool.Lookup(6315)))
        Dim backButton As Global.System.Web.UI.WebControls.Button = Me.__BuildControlcmdBack()
        __parser.AddParsedSubObject(backButton)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(StringPool.Lookup(6384)))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control11() As Global.ComponentArt.Web.UI.SplitterPane
        Dim __ctrl As Global.ComponentArt.Web.UI.SplitterPane = New Global.ComponentArt.Web.UI.SplitterPane()
        __ctrl.ApplyStyleSheetSkin(Me)
        ' PaneContentId (6578) must equal the ID of myContent. This link is how the pane knows to
        ' show the content that holds the grid.
        __ctrl.PaneContentId = StringPool.Lookup(6578)
        __ctrl.Width = New Global.System.Web.UI.WebControls.Unit(100.0R, Global.System.Web.UI.WebControls.UnitType.Percentage)
        __ctrl.CssClass = StringPool.Lookup(6597)
        __ctrl.AllowScrolling = False
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control10(ByVal __ctrl As Global.ComponentArt.Web.UI.SplitterPaneCollection)
        Dim pane As Global.ComponentArt.Web.UI.SplitterPane = Me.__BuildControl__control11()
        __ctrl.Add(pane)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control9() As Global.ComponentArt.Web.UI.SplitterPaneGroup
        Dim __ctrl As Global.ComponentArt.Web.UI.SplitterPaneGroup = New Global.ComponentArt.Web.UI.SplitterPaneGroup()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.Orientation = Global.ComponentArt.Web.UI.SplitterOrientation.Horizontal
        __ctrl.SplitterBarCollapseImageUrl = StringPool.Lookup(6622)
        __ctrl.SplitterBarCollapseHoverImageUrl = StringPool.Lookup(6661)
        __ctrl.SplitterBarExpandImageUrl = StringPool.Lookup(6710)
        __ctrl.SplitterBarExpandHoverImageUrl = StringPool.Lookup(6749)
        ' The collapse image is 5px wide, matching SplitterBarWidth of 5, and 116px tall.
        __ctrl.SplitterBarCollapseImageWidth = 5
        __ctrl.SplitterBarCollapseImageHeight = 116
        __ctrl.SplitterBarCssClass = StringPool.Lookup(6798)
        __ctrl.SplitterBarCollapsedCssClass = StringPool.Lookup(6841)
        __ctrl.SplitterBarActiveCssClass = StringPool.Lookup(6902)
        __ctrl.SplitterBarWidth = 5
        ' The panes are filled after the group's properties are set, through the group's own
        ' collection.
        Me.__BuildControl__control10(__ctrl.Panes)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control8() As Global.ComponentArt.Web.UI.SplitterLayout
        Dim __ctrl As Global.ComponentArt.Web.UI.SplitterLayout = New Global.ComponentArt.Web.UI.SplitterLayout()
        __ctrl.ApplyStyleSheetSkin(Me)
        Dim paneGroup As Global.ComponentArt.Web.UI.SplitterPaneGroup = Me.__BuildControl__control9()
        __ctrl.Panes = paneGroup
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control7(ByVal __ctrl As Global.ComponentArt.Web.UI.SplitterLayoutCollection)
        Dim layout As Global.ComponentArt.Web.UI.SplitterLayout = Me.__BuildControl__control8()
        __ctrl.Add(layout)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControldismissTemplate() As Global.ComponentArt.Web.UI.ClientTemplate
        Dim __ctrl As Global.ComponentArt.Web.UI.ClientTemplate = New Global.ComponentArt.Web.UI.ClientTemplate()
        Me.dismissTemplate = __ctrl
        __ctrl.ID = StringPool.Lookup(6937)
        Dim __parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)
        ' Characters 2246 to 2624 of the string resource, continuing directly after the popup's
        ' last slice.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2246, 379, True))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control13(ByVal __ctrl As Global.ComponentArt.Web.UI.ClientTemplateCollection)
        Dim template As Global.ComponentArt.Web.UI.ClientTemplate = Me.__BuildControldismissTemplate()
        __ctrl.Add(template)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control17() As Global.ComponentArt.Web.UI.GridConditionalFormat
        Dim __ctrl As Global.ComponentArt.Web.UI.GridConditionalFormat = New Global.ComponentArt.Web.UI.GridConditionalFormat()
        __ctrl.ClientFilter = StringPool.Lookup(6968)
        __ctrl.RowCssClass = StringPool.Lookup(7146)
        __ctrl.HoverRowCssClass = StringPool.Lookup(7165)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control18() As Global.ComponentArt.Web.UI.GridConditionalFormat
        Dim __ctrl As Global.ComponentArt.Web.UI.GridConditionalFormat = New Global.ComponentArt.Web.UI.GridConditionalFormat()
        __ctrl.ClientFilter = StringPool.Lookup(7196)
        __ctrl.RowCssClass = StringPool.Lookup(7374)
        __ctrl.HoverRowCssClass = StringPool.Lookup(7403)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control19() As Global.ComponentArt.Web.UI.GridConditionalFormat
        Dim __ctrl As Global.ComponentArt.Web.UI.GridConditionalFormat = New Global.ComponentArt.Web.UI.GridConditionalFormat()
        __ctrl.ClientFilter = StringPool.Lookup(7444)
        __ctrl.RowCssClass = StringPool.Lookup(7622)
        __ctrl.HoverRowCssClass = StringPool.Lookup(7647)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control16(ByVal __ctrl As Global.ComponentArt.Web.UI.GridConditionalFormatCollection)
        Dim format1 As Global.ComponentArt.Web.UI.GridConditionalFormat = Me.__BuildControl__control17()
        __ctrl.Add(format1)
        Dim format2 As Global.ComponentArt.Web.UI.GridConditionalFormat = Me.__BuildControl__control18()
        __ctrl.Add(format2)
        Dim format3 As Global.ComponentArt.Web.UI.GridConditionalFormat = Me.__BuildControl__control19()
        __ctrl.Add(format3)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control21() As Global.ComponentArt.Web.UI.GridColumn
        Dim __ctrl As Global.ComponentArt.Web.UI.GridColumn = New Global.ComponentArt.Web.UI.GridColumn()
        __ctrl.DataField = StringPool.Lookup(7684)
        __ctrl.Visible = False
        __ctrl.DataCellCssClass = StringPool.Lookup(7703)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control22() As Global.ComponentArt.Web.UI.GridColumn
        Dim __ctrl As Global.ComponentArt.Web.UI.GridColumn = New Global.ComponentArt.Web.UI.GridColumn()
        __ctrl.DataField = StringPool.Lookup(1537)
        __ctrl.HeadingText = StringPool.Lookup(7732)
        __ctrl.SortedDataCellCssClass = StringPool.Lookup(7735)
        __ctrl.DataCellCssClass = StringPool.Lookup(7703)
        __ctrl.FixedWidth = True
        __ctrl.Width = 25
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control23() As Global.ComponentArt.Web.UI.GridColumn
        Dim __ctrl As Global.ComponentArt.Web.UI.GridColumn = New Global.ComponentArt.Web.UI.GridColumn()
        __ctrl.DataField = StringPool.Lookup(7764)
        __ctrl.HeadingText = StringPool.Lookup(3819)
        __ctrl.SortedDataCellCssClass = StringPool.Lookup(7735)
        __ctrl.DataCellCssClass = StringPool.Lookup(7785)
        __ctrl.TextWrap = True
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control24() As Global.ComponentArt.Web.UI.GridColumn
        Dim __ctrl As Global.ComponentArt.Web.UI.GridColumn = New Global.ComponentArt.Web.UI.GridColumn()
        __ctrl.DataField = StringPool.Lookup(1386)
        __ctrl.HeadingText = StringPool.Lookup(7802)
        __ctrl.SortedDataCellCssClass = StringPool.Lookup(7735)
        __ctrl.DataCellCssClass = StringPool.Lookup(7703)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control25() As Global.ComponentArt.Web.UI.GridColumn
        Dim __ctrl As Global.ComponentArt.Web.UI.GridColumn = New Global.ComponentArt.Web.UI.GridColumn()
        __ctrl.DataField = StringPool.Lookup(7819)
        __ctrl.HeadingText = StringPool.Lookup(7838)
        __ctrl.SortedDataCellCssClass = StringPool.Lookup(7735)
        __ctrl.DataCellCssClass = StringPool.Lookup(7703)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control26() As Global.ComponentArt.Web.UI.GridColumn
        Dim __ctrl As Global.ComponentArt.Web.UI.GridColumn = New Global.ComponentArt.Web.UI.GridColumn()
        __ctrl.DataField = StringPool.Lookup(7861)
        __ctrl.HeadingText = StringPool.Lookup(7888)
        __ctrl.SortedDataCellCssClass = StringPool.Lookup(7735)
        __ctrl.DataCellCssClass = StringPool.Lookup(7703)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control27() As Global.ComponentArt.Web.UI.GridColumn
        Dim __ctrl As Global.ComponentArt.Web.UI.GridColumn = New Global.ComponentArt.Web.UI.GridColumn()
        __ctrl.DataField = StringPool.Lookup(7893)
        __ctrl.HeadingText = StringPool.Lookup(7916)
        __ctrl.SortedDataCellCssClass = StringPool.Lookup(7735)
        __ctrl.DataCellCssClass = StringPool.Lookup(7703)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control28() As Global.ComponentArt.Web.UI.GridColumn
        Dim __ctrl As Global.ComponentArt.Web.UI.GridColumn = New Global.ComponentArt.Web.UI.GridColumn()
        __ctrl.DataField = StringPool.Lookup(7933)
        __ctrl.HeadingText = StringPool.Lookup(7958)
        __ctrl.SortedDataCellCssClass = StringPool.Lookup(7735)
        __ctrl.DataCellCssClass = StringPool.Lookup(7703)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control29() As Global.ComponentArt.Web.UI.GridColumn
        Dim __ctrl As Global.ComponentArt.Web.UI.GridColumn = New Global.ComponentArt.Web.UI.GridColumn()
        __ctrl.DataCellClientTemplateId = StringPool.Lookup(6937)
        __ctrl.Align = Global.ComponentArt.Web.UI.TextAlign.Right
        __ctrl.SortedDataCellCssClass = StringPool.Lookup(7735)
        __ctrl.DataCellCssClass = StringPool.Lookup(7703)
        __ctrl.Width = 60
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control30() As Global.ComponentArt.Web.UI.GridColumn
        Dim __ctrl As Global.ComponentArt.Web.UI.GridColumn = New Global.ComponentArt.Web.UI.GridColumn()
        __ctrl.DataField = StringPool.Lookup(7977)
        __ctrl.Visible = False
        __ctrl.DataCellCssClass = StringPool.Lookup(7703)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control31() As Global.ComponentArt.Web.UI.GridColumn
        Dim __ctrl As Global.ComponentArt.Web.UI.GridColumn = New Global.ComponentArt.Web.UI.GridColumn()
        __ctrl.DataField = StringPool.Lookup(2429)
        __ctrl.Visible = False
        __ctrl.DataCellCssClass = StringPool.Lookup(7703)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control32() As Global.ComponentArt.Web.UI.GridColumn
        Dim __ctrl As Global.ComponentArt.Web.UI.GridColumn = New Global.ComponentArt.Web.UI.GridColumn()
        __ctrl.DataField = StringPool.Lookup(2485)
        __ctrl.Visible = False
        __ctrl.DataCellCssClass = StringPool.Lookup(7703)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control33() As Global.ComponentArt.Web.UI.GridColumn
        Dim __ctrl As Global.ComponentArt.Web.UI.GridColumn = New Global.ComponentArt.Web.UI.GridColumn()
        __ctrl.DataField = StringPool.Lookup(2514)
        __ctrl.Visible = False
        __ctrl.DataCellCssClass = StringPool.Lookup(7703)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control20(ByVal __ctrl As Global.ComponentArt.Web.UI.GridColumnCollection)
        Dim column1 As Global.ComponentArt.Web.UI.GridColumn = Me.__BuildControl__control21()
        __ctrl.Add(column1)
        Dim column2 As Global.ComponentArt.Web.UI.GridColumn = Me.__BuildControl__control22()
        __ctrl.Add(column2)
        Dim column3 As Global.ComponentArt.Web.UI.GridColumn = Me.__BuildControl__control23()
        __ctrl.Add(column3)
        Dim column4 As Global.ComponentArt.Web.UI.GridColumn = Me.__BuildControl__control24()
        __ctrl.Add(column4)
        Dim column5 As Global.ComponentArt.Web.UI.GridColumn = Me.__BuildControl__control25()
        __ctrl.Add(column5)
        Dim column6 As Global.ComponentArt.Web.UI.GridColumn = Me.__BuildControl__control26()
        __ctrl.Add(column6)
        Dim column7 As Global.ComponentArt.Web.UI.GridColumn = Me.__BuildControl__control27()
        __ctrl.Add(column7)
        Dim column8 As Global.ComponentArt.Web.UI.GridColumn = Me.__BuildControl__control28()
        __ctrl.Add(column8)
        Dim column9 As Global.ComponentArt.Web.UI.GridColumn = Me.__BuildControl__control29()
        __ctrl.Add(column9)
        Dim column10 As Global.ComponentArt.Web.UI.GridColumn = Me.__BuildControl__control30()
        __ctrl.Add(column10)
        Dim column11 As Global.ComponentArt.Web.UI.GridColumn = Me.__BuildControl__control31()
        __ctrl.Add(column11)
        Dim column12 As Global.ComponentArt.Web.UI.GridColumn = Me.__BuildControl__control32()
        __ctrl.Add(column12)
        Dim column13 As Global.ComponentArt.Web.UI.GridColumn = Me.__BuildControl__control33()
        __ctrl.Add(column13)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control15() As Global.ComponentArt.Web.UI.GridLevel
        Dim __ctrl As Global.ComponentArt.Web.UI.GridLevel = New Global.ComponentArt.Web.UI.GridLevel()
        __ctrl.HoverRowCssClass = StringPool.Lookup(7988)
        Me.__BuildControl__control16(__ctrl.ConditionalFormats)
        Me.__BuildControl__control20(__ctrl.Columns)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control14(ByVal __ctrl As Global.ComponentArt.Web.UI.GridLevelCollection)
        Dim level As Global.ComponentArt.Web.UI.GridLevel = Me.__BuildControl__control15()
        __ctrl.Add(level)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control35() As Global.ComponentArt.Web.UI.ClientEvent
        Dim __ctrl As Global.ComponentArt.Web.UI.ClientEvent = New Global.ComponentArt.Web.UI.ClientEvent()
        __ctrl.EventHandler = StringPool.Lookup(8005)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control34(ByVal __ctrl As Global.ComponentArt.Web.UI.GridClientEvents)
        Dim clientEvent As Global.ComponentArt.Web.UI.ClientEvent = Me.__BuildControl__control35()
        __ctrl.ItemBeforeSelect = clientEvent
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlgridMonitor() As Global.ComponentArt.Web.UI.DataGrid
        Dim __ctrl As Global.ComponentArt.Web.UI.DataGrid = New Global.ComponentArt.Web.UI.DataGrid()
        Me.gridMonitor = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = StringPool.Lookup(8034)
        __ctrl.Width = New Global.System.Web.UI.WebControls.Unit(100.0R, Global.System.Web.UI.WebControls.UnitType.Percentage)
        ' In Client running mode the grid works on its rows in the browser; sorting and the
        ' conditional-format filters are applied there rather than on the server.
        __ctrl.RunningMode = Global.ComponentArt.Web.UI.GridRunningMode.Client
        __ctrl.AutoTheming = True
        __ctrl.AllowMultipleSelect = False
        __ctrl.AllowColumnResizing = False
        __ctrl.AllowPaging = False
        __ctrl.CellSpacing = 3
        ' PageSize is 500 while AllowPaging is False.
        __ctrl.PageSize = 500
        __ctrl.ShowFooter = False
        __ctrl.EditOnClickSelectedItem = False
        __ctrl.AllowTextSelection = True
        __ctrl.Visible = True
        ' Client templates are registered before the levels, whose template column refers to
        ' dismissTemplate by ID, and client events are attached last.
        Me.__BuildControl__control13(__ctrl.ClientTemplates)
        Me.__BuildControl__control14(__ctrl.Levels)
        Me.__BuildControl__control34(__ctrl.ClientEvents)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlmyContent() As Global.ComponentArt.Web.UI.SplitterPaneContent
        Dim __ctrl As Global.ComponentArt.Web.UI.SplitterPaneContent = New Global.ComponentArt.Web.UI.SplitterPaneContent()
        Me.myContent = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = StringPool.Lookup(6578)
        Dim __parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(StringPool.Lookup(8057)))
        Dim grid As Global.ComponentArt.Web.UI.DataGrid = Me.__BuildControlgridMonitor()
        __parser.AddParsedSubObject(grid)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(StringPool.Lookup(8525)))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control12(ByVal __ctrl As Global.ComponentArt.Web.UI.SplitterPaneContentCollection)
        Dim content As Global.ComponentArt.Web.UI.SplitterPaneContent = Me.__BuildControlmyContent()
        __ctrl.Add(content)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlSplitter1() As Global.ComponentArt.Web.UI.Splitter
        Dim __ctrl As Global.ComponentArt.Web.UI.Splitter = New Global.ComponentArt.Web.UI.Splitter()
        Me.Splitter1 = __ctrl
        ' Created inside the update panel's template like the timer, so TemplateControl is set to
        ' the page.
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = StringPool.Lookup(8899)
        __ctrl.FillHeight = True
        __ctrl.FillWidth = True
        ' Base URL for the splitter's images, taken from the pool.
        __ctrl.ImagesBaseUrl = StringPool.Lookup(8918)
        Me.__BuildControl__control7(__ctrl.Layouts)
        Me.__BuildControl__control12(__ctrl.Content)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control6(ByVal __ctrl As Global.System.Web.UI.Control)
        ' __ctrl is the container the UpdatePanel passes in, so these controls become children of
        ' the panel's content, not of the form.
        Dim __parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(StringPool.Lookup(8933)))
        Dim refreshTimer As Global.System.Web.UI.Timer = Me.__BuildControltmrRefresh()
        __parser.AddParsedSubObject(refreshTimer)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(StringPool.Lookup(8933)))
        Dim procesPanel As Global.System.Web.UI.WebControls.Panel = Me.__BuildControlpanelProcesMonitor()
        __parser.AddParsedSubObject(procesPanel)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(StringPool.Lookup(8933)))
        Dim splitter As Global.ComponentArt.Web.UI.Splitter = Me.__BuildControlSplitter1()
        __parser.AddParsedSubObject(splitter)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(StringPool.Lookup(8982)))
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control37() As Global.System.Web.UI.PostBackTrigger
        Dim __ctrl As Global.System.Web.UI.PostBackTrigger = New Global.System.Web.UI.PostBackTrigger()
        __ctrl.ControlID = StringPool.Lookup(4594)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control38() As Global.System.Web.UI.PostBackTrigger
        Dim __ctrl As Global.System.Web.UI.PostBackTrigger = New Global.System.Web.UI.PostBackTrigger()
        __ctrl.ControlID = StringPool.Lookup(4613)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control36(ByVal __ctrl As Global.System.Web.UI.UpdatePanelTriggerCollection)
        Dim serverTrigger As Global.System.Web.UI.PostBackTrigger = Me.__BuildControl__control37()
        __ctrl.Add(serverTrigger)
        Dim daemonTrigger As Global.System.Web.UI.PostBackTrigger = Me.__BuildControl__control38()
        __ctrl.Add(daemonTrigger)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlpanelMain() As Global.System.Web.UI.UpdatePanel
        Dim __ctrl As Global.System.Web.UI.UpdatePanel = New Global.System.Web.UI.UpdatePanel()
        Me.panelMain = __ctrl
        ' CompiledTemplateBuilder wraps __BuildControl__control6 as an ITemplate, so the child
        ' controls are created when the panel applies the template.
        __ctrl.ContentTemplate = New Global.System.Web.UI.CompiledTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control6))
        __ctrl.ID = StringPool.Lookup(9023)
        Me.__BuildControl__control36(__ctrl.Triggers)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlform1() As Global.System.Web.UI.HtmlControls.HtmlForm
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlForm = New Global.System.Web.UI.HtmlControls.HtmlForm()
        Me.form1 = __ctrl
        __ctrl.ID = StringPool.Lookup(9042)
        Dim __parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(StringPool.Lookup(9053)))
        ' The ScriptManager is added before every AJAX control in the form, because ASP.NET
        ' requires it to appear before any control that uses it.
        Dim scriptManager As Global.System.Web.UI.ScriptManager = Me.__BuildControlScriptManager1()
        __parser.AddParsedSubObject(scriptManager)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(StringPool.Lookup(9053)))
        Dim messagePanel As Global.System.Web.UI.WebControls.Panel = Me.__BuildControlpanelMessage()
        __parser.AddParsedSubObject(messagePanel)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(StringPool.Lookup(9078)))
        Dim messageButton As Global.System.Web.UI.WebControls.Button = Me.__BuildControlButtonMessage()
        __parser.AddParsedSubObject(messageButton)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(StringPool.Lookup(9078)))
        ' The extender comes after both ButtonMessage and panelMessage in the form.
        Dim popupExtender As Global.AjaxControlToolkit.ModalPopupExtender = Me.__BuildControlButtonMessage_ModalPopupExtender()
        __parser.AddParsedSubObject(popupExtender)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(StringPool.Lookup(9099)))
        Dim mainPanel As Global.System.Web.UI.UpdatePanel = Me.__BuildControlpanelMain()
        __parser.AddParsedSubObject(mainPanel)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(StringPool.Lookup(9220)))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControlTree(ByVal __ctrl As monitor_aspx)
        ' Culture is initialised before any control exists, so culture-dependent work done while
        ' building uses the request's culture.
        Me.InitializeCulture()
        Dim __parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(StringPool.Lookup(9265)))
        Dim head As Global.System.Web.UI.HtmlControls.HtmlHead = Me.__BuildControl__control2()
        __parser.AddParsedSubObject(head)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(StringPool.Lookup(9615)))
        Dim form As Global.System.Web.UI.HtmlControls.HtmlForm = Me.__BuildControlform1()
        __parser.AddParsedSubObject(form)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(StringPool.Lookup(9730)))
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Sub FrameworkInitialize()
        ' The base method runs first so Global.Monitor's own framework set-up is finished before
        ' the tree is built.
        MyBase.FrameworkInitialize()
        ' The resource pointer has to be set before __BuildControlTree, because
        ' CreateResourceBasedLiteralControl reads its slices from this resource; offset 0 means
        ' the slices count from its start.
        Me.SetStringResourcePointer(monitor_aspx.__stringResource, 0)
        Me.__BuildControlTree(Me)
        ' Adds the two shared file dependencies to this instance on every request, using the list
        ' built once in the constructor.
        Me.AddWrappedFileDependencies(monitor_aspx.__fileDependencies)
        ' Turns on request validation, so later reads of form, query string or cookie values are
        ' checked and raise an exception on markup-like input.
        Me.Request.ValidateInput()
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Overrides Function GetTypeHashCode() As Integer
        Return -928370507
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Overrides Sub ProcessRequest(ByVal context As Global.System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
