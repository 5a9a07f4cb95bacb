' Builds the whole control tree of the page class paymentanalyze_aspx in code and renders its
' content section with interleaved script. FrameworkInitialize calls __BuildControlTree, which
' sets the master page and registers __BuildControlContent1 as a content template. That template
' builds a status popup, a message popup and UpdatePanelMain, and UpdatePanelMain's own template,
' __BuildControl__control2, builds panelMain and five report sections that share one layout and
' differ mainly in the suffix of their member names. Every builder stores its control in a field
' inherited from PaymentAnalyze, so those fields stay Nothing until the template that creates them
' has run. Static text comes from a string resource read once per application domain and cut into
' consecutive slices by offset and length.
Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
''' <summary>
''' Derives from Global.PaymentAnalyze, whose fields (lblStatus, cmbType, gridFNS and the rest)
''' receive the controls built here; this class only constructs, wires and renders them, and the
''' base class works with the same instances through those fields.
''' </summary>
Public Class paymentanalyze_aspx
    Inherits Global.PaymentAnalyze

    ''' <summary>
    ''' Shared by all instances in the application domain; it becomes True after the first
    ''' construction, so later instances skip reading the resource and rebuilding the dependency
    ''' list.
    ''' </summary>
    Private Shared __initialized As Boolean
    ''' <summary>
    ''' Holds the object returned by ReadStringResource; FrameworkInitialize hands it to
    ''' SetStringResourcePointer so that CreateResourceBasedLiteralControl and
    ''' WriteUTF8ResourceString can cut text out of it by offset and length.
    ''' </summary>
    Private Shared __stringResource As Object
    ''' <summary>
    ''' Wrapped dependency list built once in the constructor and attached to each new instance in
    ''' FrameworkInitialize through AddWrappedFileDependencies.
    ''' </summary>
    Private Shared __fileDependencies As Object

    ''' <summary>
    ''' Every instance sets its own AppRelativeVirtualPath, but only the first one fills the two
    ''' shared fields; the shared values then serve every later instance without further reads.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        ' Uses the same lookup as dependencies(0) below, so the page's own path is also listed as
        ' its first file dependency.
        Me.AppRelativeVirtualPath = A.H.B(49363)
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            ' A VB array declared with upper bound 3 has four slots, indexes 0 through 3, one for
            ' each dependency assigned next.
            Dim dependencies(3) As String
            dependencies(0) = A.H.B(49363)
            ' Same lookup as MasterPageFile in __BuildControlTree, so the master page file is
            ' among this page's dependencies.
            dependencies(1) = A.H.B(49311)
            dependencies(2) = A.H.B(49406)
            dependencies(3) = A.H.B(49451)
            __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            ' Raised only after both shared fields hold their values, so an instance that sees the
            ' flag set also finds the resource and the dependency list in place.
            __initialized = True
        End If
    End Sub

    ''' <summary>
    ''' Returning False stops the framework from binding handlers by method name, such as Page_Load,
    ''' for this page; any handler in PaymentAnalyze has to be attached with Handles or AddHandler
    ''' to run at all.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Stores the new label in the inherited lblStatus field before configuring it.
    ''' ApplyStyleSheetSkin runs before the explicit settings, so the font size, bold flag and text
    ''' set afterwards override whatever the style sheet theme skin supplies. The label lives inside
    ''' panelStatus, and its ClientID is written into the page script by __RenderContent1.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblStatus() As Label
        Dim ctrl As New Label()
        lblStatus = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(33295)
        ' FontUnit.Larger is relative, one step above the font size inherited from the enclosing
        ' element rather than a fixed point size.
        ctrl.Font.Size = FontUnit.Larger
        ctrl.Font.Bold = True
        ctrl.Text = A.H.B(33314)
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the body of the status popup. Its ID comes from the same lookup as PopupControlID in
    ''' __BuildControlcmdPopupStatus_ModalPopupExtender, which is the only link between the two;
    ''' changing one without the other leaves the extender without its popup. Children go in as
    ''' resource text, lblStatus, then a closing literal.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelStatus() As Panel
        Dim ctrl As New Panel()
        panelStatus = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(33349)
        ctrl.CssClass = A.H.B(33372)
        ' Writes a raw HTML attribute through IAttributeAccessor instead of a typed property; the
        ' same name and value pair is set on panelStatus, cmdPopupStatus, panelMessage and
        ' ButtonMessage, that is, on both popup panels and both buttons that open them.
        CType(ctrl, IAttributeAccessor).SetAttribute(A.H.B(33407), A.H.B(33418))
        Dim parser As IParserAccessor = ctrl
        ' Resource slice at offset 0 with length 265. The slices are consumed back to back: the
        ' next one, in panelMessageDrag, starts at 265, and 265 plus 309 gives 574, the offset
        ' used first in panelMessage.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 265, True))
        parser.AddParsedSubObject(Me.__BuildControllblStatus())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(33443)))
        Return ctrl
    End Function

    ''' <summary>
    ''' The button that opens the status popup; its ID uses the same lookup as TargetControlID in
    ''' the status extender. Its text shares a lookup with ButtonMessage.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmdPopupStatus() As Button
        Dim ctrl As New Button()
        cmdPopupStatus = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(33579)
        ctrl.Text = A.H.B(33608)
        CType(ctrl, IAttributeAccessor).SetAttribute(A.H.B(33407), A.H.B(33418))
        Return ctrl
    End Function

    ''' <summary>
    ''' Links panelStatus as the popup to cmdPopupStatus as its opener, by ID strings resolved at
    ''' run time rather than by field references, so a renamed ID must be mirrored here. Unlike the
    ''' message popup it sets no drag handle and no cancel control. Its BehaviorID is written into
    ''' client script by __RenderContent1.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmdPopupStatus_ModalPopupExtender() As AjaxControlToolkit.ModalPopupExtender
        Dim ctrl As New AjaxControlToolkit.ModalPopupExtender()
        cmdPopupStatus_ModalPopupExtender = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(33621)
        ' The same background class lookup is used by ButtonMessage_ModalPopupExtender, so both
        ' popups share one backdrop style.
        ctrl.BackgroundCssClass = A.H.B(33688)
        ctrl.PopupControlID = A.H.B(33349)
        ctrl.TargetControlID = A.H.B(33579)
        Return ctrl
    End Function

    ''' <summary>
    ''' Caption label of the message popup; it is placed inside panelMessageDrag, so it sits in the
    ''' area the user drags.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblMessageCaption() As Label
        Dim ctrl As New Label()
        lblMessageCaption = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(33719)
        ctrl.Text = A.H.B(33754)
        Return ctrl
    End Function

    ''' <summary>
    ''' Drag handle of the message popup: its ID matches PopupDragHandleControlID in
    ''' ButtonMessage_ModalPopupExtender, so dragging this panel moves panelMessage. It wraps
    ''' lblMessageCaption between a resource slice and a literal.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelMessageDrag() As Panel
        Dim ctrl As New Panel()
        panelMessageDrag = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(33775)
        Dim parser As IParserAccessor = ctrl
        ' Slice from offset 265, length 309, ending just before 574 where panelMessage's first
        ' slice begins.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(265, 309, True))
        parser.AddParsedSubObject(Me.__BuildControllblMessageCaption())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(33808)))
        Return ctrl
    End Function

    ''' <summary>
    ''' Body text label of the message popup, placed in panelMessage between two resource slices.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblMessageMessage() As Label
        Dim ctrl As New Label()
        lblMessageMessage = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(33988)
        ctrl.Text = A.H.B(34023)
        Return ctrl
    End Function

    ''' <summary>
    ''' Image shown in the message popup between the second resource slice and the literal before
    ''' ButtonOK.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlimgMessage() As Image
        Dim ctrl As New Image()
        imgMessage = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(34038)
        ctrl.ImageUrl = A.H.B(30704)
        Return ctrl
    End Function

    ''' <summary>
    ''' Its ID is the CancelControlID of ButtonMessage_ModalPopupExtender, so clicking it closes the
    ''' popup in the browser. Width is fixed at 96 pixels, and its CssClass uses the lookup shared
    ''' by most buttons on the page.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlButtonOK() As Button
        Dim ctrl As New Button()
        ButtonOK = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = A.H.B(34059)
        ctrl.ID = A.H.B(34072)
        ctrl.Text = A.H.B(34089)
        ctrl.Width = New Unit(96.0R, UnitType.Pixel)
        Return ctrl
    End Function

    ''' <summary>
    ''' Body of the message popup, target of PopupControlID in ButtonMessage_ModalPopupExtender.
    ''' Children, in order: literal, drag panel, slice, message label, slice, image, literal,
    ''' ButtonOK, slice. The three slices run 574 for 751 (to 1325), 1325 for 752 (to 2077) and 2077
    ''' for 294 (to 2371), where panelFindBGC's slice starts.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelMessage() As Panel
        Dim ctrl As New Panel()
        panelMessage = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(34094)
        CType(ctrl, IAttributeAccessor).SetAttribute(A.H.B(33407), A.H.B(33418))
        ' A solid 2-pixel gray border; panelMain and every request and view report panel set the
        ' same three values.
        ctrl.BorderStyle = BorderStyle.Solid
        ctrl.BorderWidth = New Unit(2.0R, UnitType.Pixel)
        ctrl.BorderColor = System.Drawing.Color.Gray
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(A.H.B(34119)))
        parser.AddParsedSubObject(Me.__BuildControlpanelMessageDrag())
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(574, 751, True))
        parser.AddParsedSubObject(Me.__BuildControllblMessageMessage())
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1325, 752, True))
        parser.AddParsedSubObject(Me.__BuildControlimgMessage())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(34140)))
        parser.AddParsedSubObject(Me.__BuildControlButtonOK())
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2077, 294, True))
        Return ctrl
    End Function

    ''' <summary>
    ''' Opens the message popup; it is the TargetControlID of ButtonMessage_ModalPopupExtender and
    ''' carries the same text lookup and raw attribute pair as cmdPopupStatus.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlButtonMessage() As Button
        Dim ctrl As New Button()
        ButtonMessage = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = A.H.B(34059)
        ctrl.ID = A.H.B(34450)
        ctrl.Text = A.H.B(33608)
        CType(ctrl, IAttributeAccessor).SetAttribute(A.H.B(33407), A.H.B(33418))
        Return ctrl
    End Function

    ''' <summary>
    ''' Wires four IDs at once: popup panelMessage, opener ButtonMessage, drag handle
    ''' panelMessageDrag and cancel control ButtonOK. Each string must stay equal to the ID set in
    ''' the matching builder, or the toolkit cannot find that control when it builds its client
    ''' behavior.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlButtonMessage_ModalPopupExtender() As AjaxControlToolkit.ModalPopupExtender
        Dim ctrl As New AjaxControlToolkit.ModalPopupExtender()
        ButtonMessage_ModalPopupExtender = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(34477)
        ctrl.BackgroundCssClass = A.H.B(33688)
        ctrl.PopupControlID = A.H.B(34094)
        ctrl.TargetControlID = A.H.B(34450)
        ctrl.PopupDragHandleControlID = A.H.B(33775)
        ctrl.CancelControlID = A.H.B(34072)
        Return ctrl
    End Function

    ''' <summary>
    ''' Starts with empty text; it is placed in panelMain ahead of panelMainOptions.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblVersion() As Label
        Dim ctrl As New Label()
        lblVersion = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(34542)
        ctrl.Text = ""
        Return ctrl
    End Function

    ''' <summary>
    ''' Caption for cmbType, placed just before it inside panelMainOptions.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblSelectType() As Label
        Dim ctrl As New Label()
        lblSelectType = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(34563)
        ctrl.Text = A.H.B(34590)
        Return ctrl
    End Function

    ''' <summary>
    ''' AutoPostBack submits the form as soon as the selection changes. Because cmbType sits inside
    ''' UpdatePanelMain's template and is not among its PostBackTriggers, that submit runs as an
    ''' asynchronous partial update of the panel rather than a full page load.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmbType() As DropDownList
        Dim ctrl As New DropDownList()
        cmbType = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(34619)
        ctrl.AutoPostBack = True
        Return ctrl
    End Function

    ''' <summary>
    ''' Like cmbType, this button lies inside UpdatePanelMain and is not a trigger, so a click posts
    ''' back asynchronously.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmdRefresh() As Button
        Dim ctrl As New Button()
        cmdRefresh = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(34634)
        ctrl.Text = A.H.B(34655)
        ctrl.CssClass = A.H.B(34059)
        Return ctrl
    End Function

    ''' <summary>
    ''' Visible is set True explicitly; the panel holds the cmbType caption, cmbType and cmdRefresh,
    ''' separated by literals.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelMainOptions() As Panel
        Dim ctrl As New Panel()
        panelMainOptions = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(34668)
        ctrl.Visible = True
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(A.H.B(34701)))
        parser.AddParsedSubObject(Me.__BuildControllblSelectType())
        parser.AddParsedSubObject(Me.__BuildControlcmbType())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(35071)))
        parser.AddParsedSubObject(Me.__BuildControlcmdRefresh())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(35329)))
        Return ctrl
    End Function

    ''' <summary>
    ''' First control in UpdatePanelMain's template and the one visible section at start, since
    ''' every request panel begins hidden. Its ID uses the same lookup as TargetControlID of
    ''' DropShadowExtender5.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelMain() As Panel
        Dim ctrl As New Panel()
        panelMain = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(35559)
        ctrl.BorderStyle = BorderStyle.Solid
        ctrl.BorderWidth = New Unit(2.0R, UnitType.Pixel)
        ctrl.BorderColor = System.Drawing.Color.Gray
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(A.H.B(35578)))
        parser.AddParsedSubObject(Me.__BuildControllblVersion())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(36002)))
        parser.AddParsedSubObject(Me.__BuildControlpanelMainOptions())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(36160)))
        Return ctrl
    End Function

    ''' <summary>
    ''' Draws a shadow at opacity 0.5 behind panelMain; all eleven shadow extenders on the page use
    ''' that opacity and each points at one bordered panel by ID.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDropShadowExtender5() As AjaxControlToolkit.DropShadowExtender
        Dim ctrl As New AjaxControlToolkit.DropShadowExtender()
        DropShadowExtender5 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(36193)
        ctrl.TargetControlID = A.H.B(35559)
        ctrl.Opacity = 0.5F
        Return ctrl
    End Function

    ''' <summary>
    ''' Header label of the BGC request panel; its text lookup is shared with every other report
    ''' header label on the page.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblReportBGCheader() As Label
        Dim ctrl As New Label()
        lblReportBGCheader = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(36232)
        ctrl.Text = A.H.B(36269)
        Return ctrl
    End Function

    ''' <summary>
    ''' Company selector that posts back on change; the payment date and file lists after it start
    ''' disabled, so they cannot be used until server code enables them on a later request.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmbCompanyBGC() As DropDownList
        Dim ctrl As New DropDownList()
        cmbCompanyBGC = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(36280)
        ctrl.AutoPostBack = True
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblBGCpaymentDate() As Label
        Dim ctrl As New Label()
        lblBGCpaymentDate = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(36307)
        ctrl.Text = A.H.B(36342)
        Return ctrl
    End Function

    ''' <summary>
    ''' Disabled at start; a browser does not send the value of a disabled select when the form is
    ''' submitted, so the server sees no selection from it until it is enabled.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmbPaymentDate() As DropDownList
        Dim ctrl As New DropDownList()
        cmbPaymentDate = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(36373)
        ctrl.Enabled = False
        ctrl.AutoPostBack = True
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblBGCfile() As Label
        Dim ctrl As New Label()
        lblBGCfile = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(36402)
        ctrl.Text = A.H.B(36423)
        Return ctrl
    End Function

    ''' <summary>
    ''' File list of the BGC section, disabled at start like cmbPaymentDate and posting back on
    ''' change once enabled.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmbFilesBGC() As DropDownList
        Dim ctrl As New DropDownList()
        cmbFilesBGC = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(36438)
        ctrl.Enabled = False
        ctrl.AutoPostBack = True
        Return ctrl
    End Function

    ''' <summary>
    ''' Hidden at start, and a control with Visible False renders no HTML, so it cannot be clicked
    ''' until server code shows it. Its OnClientClick script, shared by all five remove buttons,
    ''' runs in the browser before the postback. Its ID is a PostBackTrigger
    ''' (__BuildControl__control27), so the click reloads the whole page.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmdRemoveBGC() As Button
        Dim ctrl As New Button()
        cmdRemoveBGC = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(36461)
        ctrl.Visible = False
        ctrl.Text = A.H.B(36486)
        ctrl.OnClientClick = A.H.B(36499)
        ctrl.CssClass = A.H.B(34059)
        Return ctrl
    End Function

    ''' <summary>
    ''' Its ID is the PostBackTrigger in __BuildControl__control22, so clicking it does a full
    ''' postback instead of a partial update, letting whatever it writes to the response reach the
    ''' browser directly.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmdDownloadReport() As Button
        Dim ctrl As New Button()
        cmdDownloadReport = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = A.H.B(34059)
        ctrl.ID = A.H.B(36624)
        ctrl.Text = A.H.B(36659)
        Return ctrl
    End Function

    ''' <summary>
    ''' Header label inside panelViewReport, sharing its text lookup with the section's request
    ''' header.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblReportHeader() As Label
        Dim ctrl As New Label()
        lblReportHeader = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(36690)
        ctrl.Text = A.H.B(36269)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblQuickSelectBGC() As Label
        Dim ctrl As New Label()
        lblQuickSelectBGC = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(36721)
        ctrl.Text = A.H.B(36756)
        Return ctrl
    End Function

    ''' <summary>
    ''' Enabled explicitly and with AutoPostBack off, so changing the selection does not contact the
    ''' server; its ClientID is written into the inline script by __RenderContent1.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmbQuickSelectBGC() As DropDownList
        Dim ctrl As New DropDownList()
        cmbQuickSelectBGC = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(36785)
        ctrl.Enabled = True
        ctrl.AutoPostBack = False
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblSearchBGC() As Label
        Dim ctrl As New Label()
        lblSearchBGC = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(36820)
        ctrl.Text = A.H.B(36845)
        Return ctrl
    End Function

    ''' <summary>
    ''' Search text box of the BGC view, fixed at 150 pixels wide.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtMasterFindBGC() As TextBox
        Dim ctrl As New TextBox()
        txtMasterFindBGC = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(36862)
        ctrl.Width = New Unit(150.0R, UnitType.Pixel)
        Return ctrl
    End Function

    ''' <summary>
    ''' Submit button of panelFindBGC, named by the panel's DefaultButton.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmdMasterFindBGC() As Button
        Dim ctrl As New Button()
        cmdMasterFindBGC = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(36895)
        ctrl.Text = A.H.B(36928)
        ctrl.CssClass = A.H.B(34059)
        Return ctrl
    End Function

    ''' <summary>
    ''' DefaultButton uses the same lookup as cmdMasterFindBGC's ID, so pressing Enter in
    ''' txtMasterFindBGC submits through that button rather than whichever button comes first on the
    ''' form. The framework raises an error at render if no button with that ID is found.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelFindBGC() As Panel
        Dim ctrl As New Panel()
        panelFindBGC = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(36951)
        ctrl.DefaultButton = A.H.B(36895)
        Dim parser As IParserAccessor = ctrl
        ' Slice 2371 for 258, ending at 2629, where panelTBbgc's slice starts.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2371, 258, True))
        parser.AddParsedSubObject(Me.__BuildControllblSearchBGC())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(36976)))
        parser.AddParsedSubObject(Me.__BuildControltxtMasterFindBGC())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(37154)))
        parser.AddParsedSubObject(Me.__BuildControlcmdMasterFindBGC())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(37332)))
        Return ctrl
    End Function

    ''' <summary>
    ''' Contains no server controls, only the resource slice from 2629 for 296, which ends at 2925,
    ''' the start of panelViewReportContents' slice.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelTBbgc() As Panel
        Dim ctrl As New Panel()
        panelTBbgc = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(37670)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2629, 296, True))
        Return ctrl
    End Function

    ''' <summary>
    ''' An empty placeholder with no skin applied; it renders nothing by itself, so any report
    ''' content shown here has to be added to its Controls collection at run time.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlphReport() As PlaceHolder
        Dim ctrl As New PlaceHolder()
        phReport = ctrl
        ctrl.ID = A.H.B(37691)
        Return ctrl
    End Function

    ''' <summary>
    ''' First of six grid columns; it alone sets a FormatString, applied to each value of its
    ''' DataField. Its DataField, heading and format lookups match __BuildControl__control15 in the
    ''' Nordea grid.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control6() As ComponentArt.Web.UI.GridColumn
        Dim column As New ComponentArt.Web.UI.GridColumn()
        column.DataField = A.H.B(37708)
        column.HeadingText = A.H.B(37733)
        column.SortedDataCellCssClass = A.H.B(37758)
        column.DataCellCssClass = A.H.B(37787)
        column.FormatString = A.H.B(27021)
        Return column
    End Function

    ''' <summary>
    ''' DataField and HeadingText use the same lookup, so the column header shows the field name;
    ''' __BuildControl__control10 and __BuildControl__control11 do the same.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control7() As ComponentArt.Web.UI.GridColumn
        Dim column As New ComponentArt.Web.UI.GridColumn()
        column.DataField = A.H.B(25583)
        column.HeadingText = A.H.B(25583)
        column.SortedDataCellCssClass = A.H.B(37758)
        column.DataCellCssClass = A.H.B(37787)
        Return column
    End Function

    ''' <summary>
    ''' Third column; its heading comes from a lookup separate from its DataField, as with the first
    ''' and fourth columns.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control8() As ComponentArt.Web.UI.GridColumn
        Dim column As New ComponentArt.Web.UI.GridColumn()
        column.DataField = A.H.B(37804)
        column.HeadingText = A.H.B(37835)
        column.SortedDataCellCssClass = A.H.B(37758)
        column.DataCellCssClass = A.H.B(37787)
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control9() As ComponentArt.Web.UI.GridColumn
        Dim column As New ComponentArt.Web.UI.GridColumn()
        column.DataField = A.H.B(37872)
        column.HeadingText = A.H.B(37899)
        column.SortedDataCellCssClass = A.H.B(37758)
        column.DataCellCssClass = A.H.B(37787)
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control10() As ComponentArt.Web.UI.GridColumn
        Dim column As New ComponentArt.Web.UI.GridColumn()
        column.DataField = A.H.B(37936)
        column.HeadingText = A.H.B(37936)
        column.SortedDataCellCssClass = A.H.B(37758)
        column.DataCellCssClass = A.H.B(37787)
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control11() As ComponentArt.Web.UI.GridColumn
        Dim column As New ComponentArt.Web.UI.GridColumn()
        column.DataField = A.H.B(37949)
        column.HeadingText = A.H.B(37949)
        column.SortedDataCellCssClass = A.H.B(37758)
        column.DataCellCssClass = A.H.B(37787)
        Return column
    End Function

    ''' <summary>
    ''' Adds the six columns in a fixed order, which is the order they appear left to right in
    ''' gridFNS.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control5(ByVal columns As ComponentArt.Web.UI.GridColumnCollection)
        columns.Add(Me.__BuildControl__control6())
        columns.Add(Me.__BuildControl__control7())
        columns.Add(Me.__BuildControl__control8())
        columns.Add(Me.__BuildControl__control9())
        columns.Add(Me.__BuildControl__control10())
        columns.Add(Me.__BuildControl__control11())
    End Sub

    ''' <summary>
    ''' Creates the grid's only level and fills its Columns through __BuildControl__control5; with a
    ''' single level, rows are not nested under parent rows.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control4() As ComponentArt.Web.UI.GridLevel
        Dim level As New ComponentArt.Web.UI.GridLevel()
        Me.__BuildControl__control5(level.Columns)
        Return level
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control3(ByVal levels As ComponentArt.Web.UI.GridLevelCollection)
        levels.Add(Me.__BuildControl__control4())
    End Sub

    ''' <summary>
    ''' Hidden at start, so it renders nothing until server code shows it. PageSize 200 splits rows
    ''' into pages; for example 450 rows show as 200, 200 and 50. A search box filters on each key
    ''' press, only one row can be selected and column widths are fixed.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlgridFNS() As ComponentArt.Web.UI.DataGrid
        Dim ctrl As New ComponentArt.Web.UI.DataGrid()
        gridFNS = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(37966)
        ctrl.RunningMode = CType(0, ComponentArt.Web.UI.GridRunningMode)
        ctrl.Width = New Unit(100.0R, UnitType.Percentage)
        ctrl.AutoTheming = True
        ctrl.AllowMultipleSelect = False
        ctrl.AllowColumnResizing = False
        ctrl.Visible = False
        ctrl.ShowFooter = False
        ctrl.PageSize = 200
        ctrl.ShowSearchBox = True
        ctrl.ShowHeader = True
        ctrl.SearchOnKeyPress = True
        ctrl.RenderingMode = CType(1, ComponentArt.Web.UI.GridRenderingMode)
        ' Levels are built last, after every grid property has been set, and
        ' __BuildControl__control3 adds the single level straight into this grid's collection.
        Me.__BuildControl__control3(ctrl.Levels)
        Return ctrl
    End Function

    ''' <summary>
    ''' Puts phReport before gridFNS, so any content added to the placeholder at run time renders
    ''' above the grid.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelViewReportContents() As Panel
        Dim ctrl As New Panel()
        panelViewReportContents = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(37981)
        ctrl.CssClass = A.H.B(38028)
        Dim parser As IParserAccessor = ctrl
        ' Slice 2925 for 319, ending at 3244, where panelRequestReportBGC's first slice starts.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2925, 319, True))
        parser.AddParsedSubObject(Me.__BuildControlphReport())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(38059)))
        parser.AddParsedSubObject(Me.__BuildControlgridFNS())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(38273)))
        Return ctrl
    End Function

    ''' <summary>
    ''' View panel nested inside panelRequestReportBGC and hidden at start. In order it holds the
    ''' header label, the quick-select caption and list, panelFindBGC, panelTBbgc and
    ''' panelViewReportContents, and DropShadowExtender2 points at its ID.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelViewReport() As Panel
        Dim ctrl As New Panel()
        panelViewReport = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(38631)
        ctrl.Visible = False
        ctrl.BorderStyle = BorderStyle.Solid
        ctrl.BorderWidth = New Unit(2.0R, UnitType.Pixel)
        ctrl.BorderColor = System.Drawing.Color.Gray
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(A.H.B(38662)))
        parser.AddParsedSubObject(Me.__BuildControllblReportHeader())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(39094)))
        parser.AddParsedSubObject(Me.__BuildControllblQuickSelectBGC())
        parser.AddParsedSubObject(Me.__BuildControlcmbQuickSelectBGC())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(39404)))
        parser.AddParsedSubObject(Me.__BuildControlpanelFindBGC())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(39776)))
        parser.AddParsedSubObject(Me.__BuildControlpanelTBbgc())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(40130)))
        parser.AddParsedSubObject(Me.__BuildControlpanelViewReportContents())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(40464)))
        Return ctrl
    End Function

    ''' <summary>
    ''' Shadow for panelViewReport; it is added inside panelRequestReportBGC right after that panel
    ''' rather than beside the request panels in the template.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDropShadowExtender2() As AjaxControlToolkit.DropShadowExtender
        Dim ctrl As New AjaxControlToolkit.DropShadowExtender()
        DropShadowExtender2 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(40525)
        ctrl.TargetControlID = A.H.B(38631)
        ctrl.Opacity = 0.5F
        Return ctrl
    End Function

    ''' <summary>
    ''' Request panel of the BGC section, hidden at start. It lays out the header, company list,
    ''' payment date and file lists with captions, remove and download buttons, then panelViewReport
    ''' and its shadow. Its two slices run 3244 for 447 (to 3691) and 3691 for 264 (to 3955).
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelRequestReportBGC() As Panel
        Dim ctrl As New Panel()
        panelRequestReportBGC = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(40564)
        ctrl.Visible = False
        ctrl.BorderStyle = BorderStyle.Solid
        ctrl.BorderWidth = New Unit(2.0R, UnitType.Pixel)
        ctrl.BorderColor = System.Drawing.Color.Gray
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(A.H.B(40607)))
        parser.AddParsedSubObject(Me.__BuildControllblReportBGCheader())
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3244, 447, True))
        parser.AddParsedSubObject(Me.__BuildControlcmbCompanyBGC())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(40933)))
        parser.AddParsedSubObject(Me.__BuildControllblBGCpaymentDate())
        parser.AddParsedSubObject(Me.__BuildControlcmbPaymentDate())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(40933)))
        parser.AddParsedSubObject(Me.__BuildControllblBGCfile())
        parser.AddParsedSubObject(Me.__BuildControlcmbFilesBGC())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(40933)))
        parser.AddParsedSubObject(Me.__BuildControlcmdRemoveBGC())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(41030)))
        parser.AddParsedSubObject(Me.__BuildControlcmdDownloadReport())
        ' 3691 plus 264 is 3955, the offset used by panelFindNORDEA, so the BGC section's slices
        ' end exactly where the Nordea section's begin.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3691, 264, True))
        parser.AddParsedSubObject(Me.__BuildControlpanelViewReport())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(40464)))
        parser.AddParsedSubObject(Me.__BuildControlDropShadowExtender2())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(41338)))
        Return ctrl
    End Function

    ''' <summary>
    ''' Shadow for panelRequestReportBGC; __BuildControl__control2 adds it right after that panel.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDropShadowExtender1() As AjaxControlToolkit.DropShadowExtender
        Dim ctrl As New AjaxControlToolkit.DropShadowExtender()
        DropShadowExtender1 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(41536)
        ctrl.TargetControlID = A.H.B(40564)
        ctrl.Opacity = 0.5F
        Return ctrl
    End Function

    ''' <summary>
    ''' Start of the Nordea section, which mirrors BGC without a payment date selector; its header
    ''' shares the common header text lookup.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblReportNordeaHeader() As Label
        Dim ctrl As New Label()
        lblReportNordeaHeader = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(41575)
        ctrl.Text = A.H.B(36269)
        Return ctrl
    End Function

    ''' <summary>
    ''' Company selector of the Nordea section; it posts back on change and is the only list here
    ''' that starts enabled.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmbCompanyNordea() As DropDownList
        Dim ctrl As New DropDownList()
        cmbCompanyNordea = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(41618)
        ctrl.AutoPostBack = True
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblFileNordea() As Label
        Dim ctrl As New Label()
        lblFileNordea = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(41651)
        ctrl.Text = A.H.B(41678)
        Return ctrl
    End Function

    ''' <summary>
    ''' Disabled at start like its BGC counterpart, so the browser sends no value for it until
    ''' server code enables it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmbFilesNordea() As DropDownList
        Dim ctrl As New DropDownList()
        cmbFilesNordea = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(41691)
        ctrl.Enabled = False
        ctrl.AutoPostBack = True
        Return ctrl
    End Function

    ''' <summary>
    ''' Hidden remove button sharing the common client script; its ID is the PostBackTrigger in
    ''' __BuildControl__control28.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmdRemoveNORDEA() As Button
        Dim ctrl As New Button()
        cmdRemoveNORDEA = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(41720)
        ctrl.Visible = False
        ctrl.Text = A.H.B(36486)
        ctrl.OnClientClick = A.H.B(36499)
        ctrl.CssClass = A.H.B(34059)
        Return ctrl
    End Function

    ''' <summary>
    ''' Its ID is the PostBackTrigger in __BuildControl__control23, so a click does a full page
    ''' postback.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmdDownloadReportNordea() As Button
        Dim ctrl As New Button()
        cmdDownloadReportNordea = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = A.H.B(34059)
        ctrl.ID = A.H.B(41751)
        ctrl.Text = A.H.B(36659)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblReportHeaderNordea() As Label
        Dim ctrl As New Label()
        lblReportHeaderNordea = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(41798)
        ctrl.Text = A.H.B(36269)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblQuickSelectNordea() As Label
        Dim ctrl As New Label()
        lblQuickSelectNordea = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(41841)
        ctrl.Text = A.H.B(36756)
        Return ctrl
    End Function

    ''' <summary>
    ''' Unlike the BGC and SUS lists, Enabled is not set here; a DropDownList is enabled by default,
    ''' so the result is the same. Its ClientID also goes into the inline script.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmbQuickSelectNORDEA() As DropDownList
        Dim ctrl As New DropDownList()
        cmbQuickSelectNORDEA = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(41882)
        ctrl.AutoPostBack = False
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblSearchNORDEA() As Label
        Dim ctrl As New Label()
        lblSearchNORDEA = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(41923)
        ctrl.Text = A.H.B(36845)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtMasterFindNORDEA() As TextBox
        Dim ctrl As New TextBox()
        txtMasterFindNORDEA = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(41954)
        ctrl.Width = New Unit(150.0R, UnitType.Pixel)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmdMasterFindNORDEA() As Button
        Dim ctrl As New Button()
        cmdMasterFindNORDEA = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(41993)
        ctrl.Text = A.H.B(36928)
        ctrl.CssClass = A.H.B(34059)
        Return ctrl
    End Function

    ''' <summary>
    ''' Same layout as panelFindBGC, including the same three literal lookups, with DefaultButton
    ''' tied to cmdMasterFindNORDEA by the same lookup as that button's ID.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelFindNORDEA() As Panel
        Dim ctrl As New Panel()
        panelFindNORDEA = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(42032)
        ctrl.DefaultButton = A.H.B(41993)
        Dim parser As IParserAccessor = ctrl
        ' Slice 3955 for 258, ending at 4213, where panelTBnordea's slice starts.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3955, 258, True))
        parser.AddParsedSubObject(Me.__BuildControllblSearchNORDEA())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(36976)))
        parser.AddParsedSubObject(Me.__BuildControltxtMasterFindNORDEA())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(37154)))
        parser.AddParsedSubObject(Me.__BuildControlcmdMasterFindNORDEA())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(37332)))
        Return ctrl
    End Function

    ''' <summary>
    ''' Holds only the slice from 4213 for 296, ending at 4509.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelTBnordea() As Panel
        Dim ctrl As New Panel()
        panelTBnordea = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(42063)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4213, 296, True))
        Return ctrl
    End Function

    ''' <summary>
    ''' Empty placeholder for the Nordea view; content must be added at run time.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlphReportNordea() As PlaceHolder
        Dim ctrl As New PlaceHolder()
        phReportNordea = ctrl
        ctrl.ID = A.H.B(42090)
        Return ctrl
    End Function

    ''' <summary>
    ''' The Nordea columns, built by __BuildControl__control15 through __BuildControl__control20,
    ''' repeat the BGC columns lookup for lookup, so both grids show the same fields under the same
    ''' headings.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control15() As ComponentArt.Web.UI.GridColumn
        Dim column As New ComponentArt.Web.UI.GridColumn()
        column.DataField = A.H.B(37708)
        column.HeadingText = A.H.B(37733)
        column.SortedDataCellCssClass = A.H.B(37758)
        column.DataCellCssClass = A.H.B(37787)
        column.FormatString = A.H.B(27021)
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control16() As ComponentArt.Web.UI.GridColumn
        Dim column As New ComponentArt.Web.UI.GridColumn()
        column.DataField = A.H.B(25583)
        column.HeadingText = A.H.B(25583)
        column.SortedDataCellCssClass = A.H.B(37758)
        column.DataCellCssClass = A.H.B(37787)
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control17() As ComponentArt.Web.UI.GridColumn
        Dim column As New ComponentArt.Web.UI.GridColumn()
        column.DataField = A.H.B(37804)
        column.HeadingText = A.H.B(37835)
        column.SortedDataCellCssClass = A.H.B(37758)
        column.DataCellCssClass = A.H.B(37787)
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control18() As ComponentArt.Web.UI.GridColumn
        Dim column As New ComponentArt.Web.UI.GridColumn()
        column.DataField = A.H.B(37872)
        column.HeadingText = A.H.B(37899)
        column.SortedDataCellCssClass = A.H.B(37758)
        column.DataCellCssClass = A.H.B(37787)
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control19() As ComponentArt.Web.UI.GridColumn
        Dim column As New ComponentArt.Web.UI.GridColumn()
        column.DataField = A.H.B(37936)
        column.HeadingText = A.H.B(37936)
        column.SortedDataCellCssClass = A.H.B(37758)
        column.DataCellCssClass = A.H.B(37787)
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control20() As ComponentArt.Web.UI.GridColumn
        Dim column As New ComponentArt.Web.UI.GridColumn()
        column.DataField = A.H.B(37949)
        column.HeadingText = A.H.B(37949)
        column.SortedDataCellCssClass = A.H.B(37758)
        column.DataCellCssClass = A.H.B(37787)
        Return column
    End Function

    ''' <summary>
    ''' Adds the six Nordea columns in the same order as __BuildControl__control5.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control14(ByVal columns As ComponentArt.Web.UI.GridColumnCollection)
        columns.Add(Me.__BuildControl__control15())
        columns.Add(Me.__BuildControl__control16())
        columns.Add(Me.__BuildControl__control17())
        columns.Add(Me.__BuildControl__control18())
        columns.Add(Me.__BuildControl__control19())
        columns.Add(Me.__BuildControl__control20())
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control13() As ComponentArt.Web.UI.GridLevel
        Dim level As New ComponentArt.Web.UI.GridLevel()
        Me.__BuildControl__control14(level.Columns)
        Return level
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control12(ByVal levels As ComponentArt.Web.UI.GridLevelCollection)
        levels.Add(Me.__BuildControl__control13())
    End Sub

    ''' <summary>
    ''' Configured exactly like gridFNS, including hidden start and page size 200; only the ID
    ''' lookup differs.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlgridFNSnordea() As ComponentArt.Web.UI.DataGrid
        Dim ctrl As New ComponentArt.Web.UI.DataGrid()
        gridFNSnordea = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(42119)
        ctrl.RunningMode = CType(0, ComponentArt.Web.UI.GridRunningMode)
        ctrl.Width = New Unit(100.0R, UnitType.Percentage)
        ctrl.AutoTheming = True
        ctrl.AllowMultipleSelect = False
        ctrl.AllowColumnResizing = False
        ctrl.Visible = False
        ctrl.ShowFooter = False
        ctrl.PageSize = 200
        ctrl.ShowSearchBox = True
        ctrl.ShowHeader = True
        ctrl.SearchOnKeyPress = True
        ctrl.RenderingMode = CType(1, ComponentArt.Web.UI.GridRenderingMode)
        Me.__BuildControl__control12(ctrl.Levels)
        Return ctrl
    End Function

    ''' <summary>
    ''' Contents panel of the Nordea view: slice 4509 for 322 (three longer than BGC's 319) ends at
    ''' 4831, then phReportNordea above gridFNSnordea.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanel2() As Panel
        Dim ctrl As New Panel()
        panel2 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(42146)
        ctrl.CssClass = A.H.B(38028)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4509, 322, True))
        parser.AddParsedSubObject(Me.__BuildControlphReportNordea())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(38059)))
        parser.AddParsedSubObject(Me.__BuildControlgridFNSnordea())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(38273)))
        Return ctrl
    End Function

    ''' <summary>
    ''' Nordea view panel, hidden at start; after the header it uses literal lookup 42202 where the
    ''' BGC view uses 39094, as do the SUS, BGMAX and TOTALIN views.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelViewReportNordea() As Panel
        Dim ctrl As New Panel()
        panelViewReportNordea = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(42159)
        ctrl.Visible = False
        ctrl.BorderStyle = BorderStyle.Solid
        ctrl.BorderWidth = New Unit(2.0R, UnitType.Pixel)
        ctrl.BorderColor = System.Drawing.Color.Gray
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(A.H.B(38662)))
        parser.AddParsedSubObject(Me.__BuildControllblReportHeaderNordea())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(42202)))
        parser.AddParsedSubObject(Me.__BuildControllblQuickSelectNordea())
        parser.AddParsedSubObject(Me.__BuildControlcmbQuickSelectNORDEA())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(39404)))
        parser.AddParsedSubObject(Me.__BuildControlpanelFindNORDEA())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(39776)))
        parser.AddParsedSubObject(Me.__BuildControlpanelTBnordea())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(40130)))
        parser.AddParsedSubObject(Me.__BuildControlpanel2())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(40464)))
        Return ctrl
    End Function

    ''' <summary>
    ''' Shadow for panelViewReportNordea, added inside panelRequestReportNordea after it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDropShadowExtender3() As AjaxControlToolkit.DropShadowExtender
        Dim ctrl As New AjaxControlToolkit.DropShadowExtender()
        DropShadowExtender3 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(42512)
        ctrl.TargetControlID = A.H.B(42159)
        ctrl.Opacity = 0.5F
        Return ctrl
    End Function

    ''' <summary>
    ''' Nordea request panel, hidden at start, with no payment date pair; literal 42600 precedes the
    ''' download button where BGC uses 41030. Slices: 4831 for 423 (to 5254), then 5254 for 264 (to
    ''' 5518).
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelRequestReportNordea() As Panel
        Dim ctrl As New Panel()
        panelRequestReportNordea = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(42551)
        ctrl.Visible = False
        ctrl.BorderStyle = BorderStyle.Solid
        ctrl.BorderWidth = New Unit(2.0R, UnitType.Pixel)
        ctrl.BorderColor = System.Drawing.Color.Gray
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(A.H.B(40607)))
        parser.AddParsedSubObject(Me.__BuildControllblReportNordeaHeader())
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4831, 423, True))
        parser.AddParsedSubObject(Me.__BuildControlcmbCompanyNordea())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(40933)))
        parser.AddParsedSubObject(Me.__BuildControllblFileNordea())
        parser.AddParsedSubObject(Me.__BuildControlcmbFilesNordea())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(40933)))
        parser.AddParsedSubObject(Me.__BuildControlcmdRemoveNORDEA())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(42600)))
        parser.AddParsedSubObject(Me.__BuildControlcmdDownloadReportNordea())
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5254, 264, True))
        parser.AddParsedSubObject(Me.__BuildControlpanelViewReportNordea())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(40464)))
        parser.AddParsedSubObject(Me.__BuildControlDropShadowExtender3())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(41338)))
        Return ctrl
    End Function

    ''' <summary>
    ''' Shadow for panelRequestReportNordea, placed after it by __BuildControl__control2.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDropShadowExtender4() As AjaxControlToolkit.DropShadowExtender
        Dim ctrl As New AjaxControlToolkit.DropShadowExtender()
        DropShadowExtender4 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(42906)
        ctrl.TargetControlID = A.H.B(42551)
        ctrl.Opacity = 0.5F
        Return ctrl
    End Function

    ''' <summary>
    ''' Start of the SUS section; it has neither a payment date selector nor a file caption label.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblReportSUSheader() As Label
        Dim ctrl As New Label()
        lblReportSUSheader = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(42945)
        ctrl.Text = A.H.B(36269)
        Return ctrl
    End Function

    ''' <summary>
    ''' Company selector of the SUS section, enabled and posting back on change.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmbCompanySUS() As DropDownList
        Dim ctrl As New DropDownList()
        cmbCompanySUS = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(42982)
        ctrl.AutoPostBack = True
        Return ctrl
    End Function

    ''' <summary>
    ''' Disabled at start; between the company and file lists sits literal 44390 instead of a
    ''' caption label, as in the BGMAX and TOTALIN sections.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmbFilesSUS() As DropDownList
        Dim ctrl As New DropDownList()
        cmbFilesSUS = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(43009)
        ctrl.Enabled = False
        ctrl.AutoPostBack = True
        Return ctrl
    End Function

    ''' <summary>
    ''' Hidden remove button sharing the common client script; PostBackTrigger in
    ''' __BuildControl__control29.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmdRemoveSUS() As Button
        Dim ctrl As New Button()
        cmdRemoveSUS = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(43032)
        ctrl.Visible = False
        ctrl.Text = A.H.B(36486)
        ctrl.OnClientClick = A.H.B(36499)
        ctrl.CssClass = A.H.B(34059)
        Return ctrl
    End Function

    ''' <summary>
    ''' PostBackTrigger in __BuildControl__control24, so a click does a full postback.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmdDownloadReportSUS() As Button
        Dim ctrl As New Button()
        cmdDownloadReportSUS = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = A.H.B(34059)
        ctrl.ID = A.H.B(43057)
        ctrl.Text = A.H.B(36659)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblReportHeaderSUS() As Label
        Dim ctrl As New Label()
        lblReportHeaderSUS = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(43098)
        ctrl.Text = A.H.B(36269)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblQuickSelectSUS() As Label
        Dim ctrl As New Label()
        lblQuickSelectSUS = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(43135)
        ctrl.Text = A.H.B(36756)
        Return ctrl
    End Function

    ''' <summary>
    ''' Enabled explicitly with no postback; its ClientID is written into the inline script.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmbQuickSelectSUS() As DropDownList
        Dim ctrl As New DropDownList()
        cmbQuickSelectSUS = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(43170)
        ctrl.Enabled = True
        ctrl.AutoPostBack = False
        Return ctrl
    End Function

    ''' <summary>
    ''' Search box of the SUS view, 150 pixels wide.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtMasterFindSUS() As TextBox
        Dim ctrl As New TextBox()
        txtMasterFindSUS = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(43205)
        ctrl.Width = New Unit(150.0R, UnitType.Pixel)
        Return ctrl
    End Function

    ''' <summary>
    ''' Submit button of panelFindSUS, referenced by its DefaultButton.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmdMasterFindSUS() As Button
        Dim ctrl As New Button()
        cmdMasterFindSUS = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(43238)
        ctrl.Text = A.H.B(36928)
        ctrl.CssClass = A.H.B(34059)
        Return ctrl
    End Function

    ''' <summary>
    ''' Has no search caption label control; the leading slice 5518 for 354 (to 5872) is longer than
    ''' the 258 used by panels that do have one. Enter in txtMasterFindSUS submits through
    ''' cmdMasterFindSUS.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelFindSUS() As Panel
        Dim ctrl As New Panel()
        panelFindSUS = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(43271)
        ctrl.DefaultButton = A.H.B(43238)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5518, 354, True))
        parser.AddParsedSubObject(Me.__BuildControltxtMasterFindSUS())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(37154)))
        parser.AddParsedSubObject(Me.__BuildControlcmdMasterFindSUS())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(37332)))
        Return ctrl
    End Function

    ''' <summary>
    ''' Holds only the slice from 5872 for 296, ending at 6168.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelTBsus() As Panel
        Dim ctrl As New Panel()
        panelTBsus = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(43296)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5872, 296, True))
        Return ctrl
    End Function

    ''' <summary>
    ''' Empty placeholder for the SUS view; content must be added at run time.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlphReportSUS() As PlaceHolder
        Dim ctrl As New PlaceHolder()
        phReportSUS = ctrl
        ctrl.ID = A.H.B(43317)
        Return ctrl
    End Function

    ''' <summary>
    ''' Contents panel of the SUS view with no grid, only phReportSUS, so that view shows only what
    ''' is added at run time. Slice 6168 for 319 ends at 6487; the closing literal 43353 is shared
    ''' with the BGMAX and TOTALIN contents panels.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanel5() As Panel
        Dim ctrl As New Panel()
        panel5 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(43340)
        ctrl.CssClass = A.H.B(38028)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(6168, 319, True))
        parser.AddParsedSubObject(Me.__BuildControlphReportSUS())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(43353)))
        Return ctrl
    End Function

    ''' <summary>
    ''' SUS view panel, hidden at start; literal 43860 follows its quick-select list, where BGC and
    ''' Nordea use 39404.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelViewReportSUS() As Panel
        Dim ctrl As New Panel()
        panelViewReportSUS = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(43823)
        ctrl.Visible = False
        ctrl.BorderStyle = BorderStyle.Solid
        ctrl.BorderWidth = New Unit(2.0R, UnitType.Pixel)
        ctrl.BorderColor = System.Drawing.Color.Gray
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(A.H.B(38662)))
        parser.AddParsedSubObject(Me.__BuildControllblReportHeaderSUS())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(42202)))
        parser.AddParsedSubObject(Me.__BuildControllblQuickSelectSUS())
        parser.AddParsedSubObject(Me.__BuildControlcmbQuickSelectSUS())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(43860)))
        parser.AddParsedSubObject(Me.__BuildControlpanelFindSUS())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(39776)))
        parser.AddParsedSubObject(Me.__BuildControlpanelTBsus())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(40130)))
        parser.AddParsedSubObject(Me.__BuildControlpanel5())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(40464)))
        Return ctrl
    End Function

    ''' <summary>
    ''' Shadow for panelViewReportSUS, added inside panelRequestReportSUS.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDropShadowExtender6() As AjaxControlToolkit.DropShadowExtender
        Dim ctrl As New AjaxControlToolkit.DropShadowExtender()
        DropShadowExtender6 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(44308)
        ctrl.TargetControlID = A.H.B(43823)
        ctrl.Opacity = 0.5F
        Return ctrl
    End Function

    ''' <summary>
    ''' SUS request panel, hidden at start. Slices: 6487 for 423 (to 6910), then 6910 for 264 (to
    ''' 7174), where panelFindBGMAX's slice starts.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelRequestReportSUS() As Panel
        Dim ctrl As New Panel()
        panelRequestReportSUS = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(44347)
        ctrl.Visible = False
        ctrl.BorderStyle = BorderStyle.Solid
        ctrl.BorderWidth = New Unit(2.0R, UnitType.Pixel)
        ctrl.BorderColor = System.Drawing.Color.Gray
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(A.H.B(40607)))
        parser.AddParsedSubObject(Me.__BuildControllblReportSUSheader())
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(6487, 423, True))
        parser.AddParsedSubObject(Me.__BuildControlcmbCompanySUS())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(44390)))
        parser.AddParsedSubObject(Me.__BuildControlcmbFilesSUS())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(40933)))
        parser.AddParsedSubObject(Me.__BuildControlcmdRemoveSUS())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(42600)))
        parser.AddParsedSubObject(Me.__BuildControlcmdDownloadReportSUS())
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(6910, 264, True))
        parser.AddParsedSubObject(Me.__BuildControlpanelViewReportSUS())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(40464)))
        parser.AddParsedSubObject(Me.__BuildControlDropShadowExtender6())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(41338)))
        Return ctrl
    End Function

    ''' <summary>
    ''' Shadow for panelRequestReportSUS, placed after it in the UpdatePanel template.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDropShadowExtender7() As AjaxControlToolkit.DropShadowExtender
        Dim ctrl As New AjaxControlToolkit.DropShadowExtender()
        DropShadowExtender7 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(44501)
        ctrl.TargetControlID = A.H.B(44347)
        ctrl.Opacity = 0.5F
        Return ctrl
    End Function

    ''' <summary>
    ''' Start of the BGMAX section, laid out like SUS.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblReportBGMAXheader() As Label
        Dim ctrl As New Label()
        lblReportBGMAXheader = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(44540)
        ctrl.Text = A.H.B(36269)
        Return ctrl
    End Function

    ''' <summary>
    ''' Company selector of the BGMAX section, posting back on change.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmbCompanyBGMAX() As DropDownList
        Dim ctrl As New DropDownList()
        cmbCompanyBGMAX = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(44581)
        ctrl.AutoPostBack = True
        Return ctrl
    End Function

    ''' <summary>
    ''' Disabled at start, so the browser sends no value for it until server code enables it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmbFilesBGMAX() As DropDownList
        Dim ctrl As New DropDownList()
        cmbFilesBGMAX = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(44612)
        ctrl.Enabled = False
        ctrl.AutoPostBack = True
        Return ctrl
    End Function

    ''' <summary>
    ''' Hidden remove button sharing the common client script; PostBackTrigger in
    ''' __BuildControl__control30.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmdRemoveBGMAX() As Button
        Dim ctrl As New Button()
        cmdRemoveBGMAX = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(44639)
        ctrl.Visible = False
        ctrl.Text = A.H.B(36486)
        ctrl.OnClientClick = A.H.B(36499)
        ctrl.CssClass = A.H.B(34059)
        Return ctrl
    End Function

    ''' <summary>
    ''' PostBackTrigger in __BuildControl__control25, so a click does a full postback.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmdDownloadReportBGMAX() As Button
        Dim ctrl As New Button()
        cmdDownloadReportBGMAX = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = A.H.B(34059)
        ctrl.ID = A.H.B(44668)
        ctrl.Text = A.H.B(36659)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblReportHeaderBGMAX() As Label
        Dim ctrl As New Label()
        lblReportHeaderBGMAX = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(44713)
        ctrl.Text = A.H.B(36269)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblQuickSelectBGMAXname() As Label
        Dim ctrl As New Label()
        lblQuickSelectBGMAXname = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(44754)
        ctrl.Text = A.H.B(36756)
        Return ctrl
    End Function

    ''' <summary>
    ''' No postback on change; its ClientID is written into the inline script by __RenderContent1.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmbQuickSelectBGMAXname() As DropDownList
        Dim ctrl As New DropDownList()
        cmbQuickSelectBGMAXname = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(44801)
        ctrl.AutoPostBack = False
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtMasterFindBGMAX() As TextBox
        Dim ctrl As New TextBox()
        txtMasterFindBGMAX = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(44848)
        ctrl.Width = New Unit(150.0R, UnitType.Pixel)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmdMasterFindBGMAX() As Button
        Dim ctrl As New Button()
        cmdMasterFindBGMAX = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(44885)
        ctrl.Text = A.H.B(36928)
        ctrl.CssClass = A.H.B(34059)
        Return ctrl
    End Function

    ''' <summary>
    ''' Slice 7174 for 354, ending at 7528; Enter in txtMasterFindBGMAX submits through
    ''' cmdMasterFindBGMAX.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelFindBGMAX() As Panel
        Dim ctrl As New Panel()
        panelFindBGMAX = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(44922)
        ctrl.DefaultButton = A.H.B(44885)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7174, 354, True))
        parser.AddParsedSubObject(Me.__BuildControltxtMasterFindBGMAX())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(37154)))
        parser.AddParsedSubObject(Me.__BuildControlcmdMasterFindBGMAX())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(37332)))
        Return ctrl
    End Function

    ''' <summary>
    ''' Holds only the slice from 7528 for 296, ending at 7824.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelTBbgmax() As Panel
        Dim ctrl As New Panel()
        panelTBbgmax = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(44951)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7528, 296, True))
        Return ctrl
    End Function

    ''' <summary>
    ''' Empty placeholder for the BGMAX view; content must be added at run time.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlphReportBGMAX() As PlaceHolder
        Dim ctrl As New PlaceHolder()
        phReportBGMAX = ctrl
        ctrl.ID = A.H.B(44976)
        Return ctrl
    End Function

    ''' <summary>
    ''' Contents panel of the BGMAX view, placeholder only; slice 7824 for 321 ends at 8145.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelReportBGMAX() As Panel
        Dim ctrl As New Panel()
        panelReportBGMAX = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(45003)
        ctrl.CssClass = A.H.B(38028)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7824, 321, True))
        parser.AddParsedSubObject(Me.__BuildControlphReportBGMAX())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(43353)))
        Return ctrl
    End Function

    ''' <summary>
    ''' BGMAX view panel, hidden at start; literal 45077 after the quick-select list is shared only
    ''' with the TOTALIN view.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelViewReportBGMAX() As Panel
        Dim ctrl As New Panel()
        panelViewReportBGMAX = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(45036)
        ctrl.Visible = False
        ctrl.BorderStyle = BorderStyle.Solid
        ctrl.BorderWidth = New Unit(2.0R, UnitType.Pixel)
        ctrl.BorderColor = System.Drawing.Color.Gray
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(A.H.B(38662)))
        parser.AddParsedSubObject(Me.__BuildControllblReportHeaderBGMAX())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(42202)))
        parser.AddParsedSubObject(Me.__BuildControllblQuickSelectBGMAXname())
        parser.AddParsedSubObject(Me.__BuildControlcmbQuickSelectBGMAXname())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(45077)))
        parser.AddParsedSubObject(Me.__BuildControlpanelFindBGMAX())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(39776)))
        parser.AddParsedSubObject(Me.__BuildControlpanelTBbgmax())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(40130)))
        parser.AddParsedSubObject(Me.__BuildControlpanelReportBGMAX())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(40464)))
        Return ctrl
    End Function

    ''' <summary>
    ''' Shadow for panelViewReportBGMAX, added inside panelRequestReportBGMAX.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDropShadowExtender8() As AjaxControlToolkit.DropShadowExtender
        Dim ctrl As New AjaxControlToolkit.DropShadowExtender()
        DropShadowExtender8 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(45437)
        ctrl.TargetControlID = A.H.B(45036)
        ctrl.Opacity = 0.5F
        Return ctrl
    End Function

    ''' <summary>
    ''' BGMAX request panel, hidden at start; it uses literal 41030 before the download button as
    ''' BGC does. Slices: 8145 for 423 (to 8568), then 8568 for 264 (to 8832).
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelRequestReportBGMAX() As Panel
        Dim ctrl As New Panel()
        panelRequestReportBGMAX = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(45476)
        ctrl.Visible = False
        ctrl.BorderStyle = BorderStyle.Solid
        ctrl.BorderWidth = New Unit(2.0R, UnitType.Pixel)
        ctrl.BorderColor = System.Drawing.Color.Gray
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(A.H.B(40607)))
        parser.AddParsedSubObject(Me.__BuildControllblReportBGMAXheader())
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8145, 423, True))
        parser.AddParsedSubObject(Me.__BuildControlcmbCompanyBGMAX())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(44390)))
        parser.AddParsedSubObject(Me.__BuildControlcmbFilesBGMAX())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(40933)))
        parser.AddParsedSubObject(Me.__BuildControlcmdRemoveBGMAX())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(41030)))
        parser.AddParsedSubObject(Me.__BuildControlcmdDownloadReportBGMAX())
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8568, 264, True))
        parser.AddParsedSubObject(Me.__BuildControlpanelViewReportBGMAX())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(40464)))
        parser.AddParsedSubObject(Me.__BuildControlDropShadowExtender8())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(41338)))
        Return ctrl
    End Function

    ''' <summary>
    ''' Shadow for panelRequestReportBGMAX, placed after it in the template.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDropShadowExtender9() As AjaxControlToolkit.DropShadowExtender
        Dim ctrl As New AjaxControlToolkit.DropShadowExtender()
        DropShadowExtender9 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(45523)
        ctrl.TargetControlID = A.H.B(45476)
        ctrl.Opacity = 0.5F
        Return ctrl
    End Function

    ''' <summary>
    ''' Start of the TOTALIN section, laid out like BGMAX.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblReportTOTALINheader() As Label
        Dim ctrl As New Label()
        lblReportTOTALINheader = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(45562)
        ctrl.Text = A.H.B(36269)
        Return ctrl
    End Function

    ''' <summary>
    ''' Company selector of the TOTALIN section, posting back on change.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmbCompanyTOTALIN() As DropDownList
        Dim ctrl As New DropDownList()
        cmbCompanyTOTALIN = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(45607)
        ctrl.AutoPostBack = True
        Return ctrl
    End Function

    ''' <summary>
    ''' Disabled at start like the other section file lists.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmbFilesTOTALIN() As DropDownList
        Dim ctrl As New DropDownList()
        cmbFilesTOTALIN = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(45642)
        ctrl.Enabled = False
        ctrl.AutoPostBack = True
        Return ctrl
    End Function

    ''' <summary>
    ''' Hidden remove button sharing the common client script; PostBackTrigger in
    ''' __BuildControl__control31.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmdRemoveTOTALIN() As Button
        Dim ctrl As New Button()
        cmdRemoveTOTALIN = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(45673)
        ctrl.Visible = False
        ctrl.Text = A.H.B(36486)
        ctrl.OnClientClick = A.H.B(36499)
        ctrl.CssClass = A.H.B(34059)
        Return ctrl
    End Function

    ''' <summary>
    ''' PostBackTrigger in __BuildControl__control26, so a click does a full postback.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmdDownloadReportTOTALIN() As Button
        Dim ctrl As New Button()
        cmdDownloadReportTOTALIN = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = A.H.B(34059)
        ctrl.ID = A.H.B(45706)
        ctrl.Text = A.H.B(36659)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblReportHeaderTOTALIN() As Label
        Dim ctrl As New Label()
        lblReportHeaderTOTALIN = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(45755)
        ctrl.Text = A.H.B(36269)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblQuickSelectTOTALINname() As Label
        Dim ctrl As New Label()
        lblQuickSelectTOTALINname = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(45800)
        ctrl.Text = A.H.B(36756)
        Return ctrl
    End Function

    ''' <summary>
    ''' No postback on change; its ClientID is the last value __RenderContent1 writes before the
    ''' resource text.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmbQuickSelectTOTALINname() As DropDownList
        Dim ctrl As New DropDownList()
        cmbQuickSelectTOTALINname = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(45851)
        ctrl.AutoPostBack = False
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtMasterFindTOTALIN() As TextBox
        Dim ctrl As New TextBox()
        txtMasterFindTOTALIN = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(45902)
        ctrl.Width = New Unit(150.0R, UnitType.Pixel)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmdMasterFindTOTALIN() As Button
        Dim ctrl As New Button()
        cmdMasterFindTOTALIN = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(45943)
        ctrl.Text = A.H.B(36928)
        ctrl.CssClass = A.H.B(34059)
        Return ctrl
    End Function

    ''' <summary>
    ''' Slice 8832 for 354, ending at 9186; Enter in txtMasterFindTOTALIN submits through
    ''' cmdMasterFindTOTALIN.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelFindTOTALIN() As Panel
        Dim ctrl As New Panel()
        panelFindTOTALIN = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(45984)
        ctrl.DefaultButton = A.H.B(45943)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8832, 354, True))
        parser.AddParsedSubObject(Me.__BuildControltxtMasterFindTOTALIN())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(37154)))
        parser.AddParsedSubObject(Me.__BuildControlcmdMasterFindTOTALIN())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(37332)))
        Return ctrl
    End Function

    ''' <summary>
    ''' Holds only the slice from 9186 for 296, ending at 9482.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelTBtotalin() As Panel
        Dim ctrl As New Panel()
        panelTBtotalin = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(46017)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(9186, 296, True))
        Return ctrl
    End Function

    ''' <summary>
    ''' Empty placeholder for the TOTALIN view; content must be added at run time.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlphReportTOTALIN() As PlaceHolder
        Dim ctrl As New PlaceHolder()
        phReportTOTALIN = ctrl
        ctrl.ID = A.H.B(46046)
        Return ctrl
    End Function

    ''' <summary>
    ''' Contents panel of the TOTALIN view, placeholder only; slice 9482 for 323 ends at 9805.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelReportTOTALIN() As Panel
        Dim ctrl As New Panel()
        panelReportTOTALIN = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(46077)
        ctrl.CssClass = A.H.B(38028)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(9482, 323, True))
        parser.AddParsedSubObject(Me.__BuildControlphReportTOTALIN())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(43353)))
        Return ctrl
    End Function

    ''' <summary>
    ''' TOTALIN view panel, hidden at start, same layout and literals as the BGMAX view.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelViewReportTOTALIN() As Panel
        Dim ctrl As New Panel()
        panelViewReportTOTALIN = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(46114)
        ctrl.Visible = False
        ctrl.BorderStyle = BorderStyle.Solid
        ctrl.BorderWidth = New Unit(2.0R, UnitType.Pixel)
        ctrl.BorderColor = System.Drawing.Color.Gray
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(A.H.B(38662)))
        parser.AddParsedSubObject(Me.__BuildControllblReportHeaderTOTALIN())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(42202)))
        parser.AddParsedSubObject(Me.__BuildControllblQuickSelectTOTALINname())
        parser.AddParsedSubObject(Me.__BuildControlcmbQuickSelectTOTALINname())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(45077)))
        parser.AddParsedSubObject(Me.__BuildControlpanelFindTOTALIN())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(39776)))
        parser.AddParsedSubObject(Me.__BuildControlpanelTBtotalin())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(40130)))
        parser.AddParsedSubObject(Me.__BuildControlpanelReportTOTALIN())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(40464)))
        Return ctrl
    End Function

    ''' <summary>
    ''' Shadow for panelViewReportTOTALIN, added inside panelRequestReportTOTALIN.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDropShadowExtender10() As AjaxControlToolkit.DropShadowExtender
        Dim ctrl As New AjaxControlToolkit.DropShadowExtender()
        DropShadowExtender10 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(46159)
        ctrl.TargetControlID = A.H.B(46114)
        ctrl.Opacity = 0.5F
        Return ctrl
    End Function

    ''' <summary>
    ''' TOTALIN request panel, hidden at start. Slices: 9805 for 423 (to 10228), then 10228 for 264
    ''' (to 10492), which is the offset __RenderContent1 passes to WriteUTF8ResourceString.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelRequestReportTOTALIN() As Panel
        Dim ctrl As New Panel()
        panelRequestReportTOTALIN = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(46200)
        ctrl.Visible = False
        ctrl.BorderStyle = BorderStyle.Solid
        ctrl.BorderWidth = New Unit(2.0R, UnitType.Pixel)
        ctrl.BorderColor = System.Drawing.Color.Gray
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(A.H.B(40607)))
        parser.AddParsedSubObject(Me.__BuildControllblReportTOTALINheader())
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(9805, 423, True))
        parser.AddParsedSubObject(Me.__BuildControlcmbCompanyTOTALIN())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(44390)))
        parser.AddParsedSubObject(Me.__BuildControlcmbFilesTOTALIN())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(40933)))
        parser.AddParsedSubObject(Me.__BuildControlcmdRemoveTOTALIN())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(41030)))
        parser.AddParsedSubObject(Me.__BuildControlcmdDownloadReportTOTALIN())
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(10228, 264, True))
        parser.AddParsedSubObject(Me.__BuildControlpanelViewReportTOTALIN())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(40464)))
        parser.AddParsedSubObject(Me.__BuildControlDropShadowExtender10())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(41338)))
        Return ctrl
    End Function

    ''' <summary>
    ''' Shadow for panelRequestReportTOTALIN, the last control added by __BuildControl__control2
    ''' before its closing literal.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDropShadowExtender11() As AjaxControlToolkit.DropShadowExtender
        Dim ctrl As New AjaxControlToolkit.DropShadowExtender()
        DropShadowExtender11 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.H.B(46251)
        ctrl.TargetControlID = A.H.B(46200)
        ctrl.Opacity = 0.5F
        Return ctrl
    End Function

    ''' <summary>
    ''' Content template of UpdatePanelMain, run whenever the panel instantiates its template. It
    ''' adds panelMain and its shadow, then the five request panels each followed by its shadow
    ''' extender, separated by literals. Every request panel starts hidden, so only panelMain shows
    ''' until server code changes Visible.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control2(ByVal container As Control)
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(New LiteralControl(A.H.B(36160)))
        parser.AddParsedSubObject(Me.__BuildControlpanelMain())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(46292)))
        parser.AddParsedSubObject(Me.__BuildControlDropShadowExtender5())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(46321)))
        parser.AddParsedSubObject(Me.__BuildControlpanelRequestReportBGC())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(46292)))
        parser.AddParsedSubObject(Me.__BuildControlDropShadowExtender1())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(36160)))
        parser.AddParsedSubObject(Me.__BuildControlpanelRequestReportNordea())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(46292)))
        parser.AddParsedSubObject(Me.__BuildControlDropShadowExtender4())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(36160)))
        parser.AddParsedSubObject(Me.__BuildControlpanelRequestReportSUS())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(46292)))
        parser.AddParsedSubObject(Me.__BuildControlDropShadowExtender7())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(36160)))
        parser.AddParsedSubObject(Me.__BuildControlpanelRequestReportBGMAX())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(46292)))
        parser.AddParsedSubObject(Me.__BuildControlDropShadowExtender9())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(36160)))
        parser.AddParsedSubObject(Me.__BuildControlpanelRequestReportTOTALIN())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(46292)))
        parser.AddParsedSubObject(Me.__BuildControlDropShadowExtender11())
        parser.AddParsedSubObject(New LiteralControl(A.H.B(46398)))
    End Sub

    ''' <summary>
    ''' Names cmdDownloadReport by ID string; UpdatePanelMain resolves the ID when it registers
    ''' triggers, so the string must match that button's ID lookup.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control22() As PostBackTrigger
        Dim trigger As New PostBackTrigger()
        trigger.ControlID = A.H.B(36624)
        Return trigger
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control23() As PostBackTrigger
        Dim trigger As New PostBackTrigger()
        trigger.ControlID = A.H.B(41751)
        Return trigger
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control24() As PostBackTrigger
        Dim trigger As New PostBackTrigger()
        trigger.ControlID = A.H.B(43057)
        Return trigger
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control25() As PostBackTrigger
        Dim trigger As New PostBackTrigger()
        trigger.ControlID = A.H.B(44668)
        Return trigger
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control26() As PostBackTrigger
        Dim trigger As New PostBackTrigger()
        trigger.ControlID = A.H.B(45706)
        Return trigger
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control27() As PostBackTrigger
        Dim trigger As New PostBackTrigger()
        trigger.ControlID = A.H.B(36461)
        Return trigger
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control28() As PostBackTrigger
        Dim trigger As New PostBackTrigger()
        trigger.ControlID = A.H.B(41720)
        Return trigger
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control29() As PostBackTrigger
        Dim trigger As New PostBackTrigger()
        trigger.ControlID = A.H.B(43032)
        Return trigger
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control30() As PostBackTrigger
        Dim trigger As New PostBackTrigger()
        trigger.ControlID = A.H.B(44639)
        Return trigger
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control31() As PostBackTrigger
        Dim trigger As New PostBackTrigger()
        trigger.ControlID = A.H.B(45673)
        Return trigger
    End Function

    ''' <summary>
    ''' Registers ten full-postback triggers: the five download buttons (__BuildControl__control22
    ''' to 26) and the five remove buttons (27 to 31). Any other control inside the template still
    ''' posts back asynchronously.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control21(ByVal triggers As UpdatePanelTriggerCollection)
        triggers.Add(Me.__BuildControl__control22())
        triggers.Add(Me.__BuildControl__control23())
        triggers.Add(Me.__BuildControl__control24())
        triggers.Add(Me.__BuildControl__control25())
        triggers.Add(Me.__BuildControl__control26())
        triggers.Add(Me.__BuildControl__control27())
        triggers.Add(Me.__BuildControl__control28())
        triggers.Add(Me.__BuildControl__control29())
        triggers.Add(Me.__BuildControl__control30())
        triggers.Add(Me.__BuildControl__control31())
    End Sub

    ''' <summary>
    ''' The ContentTemplate delegate runs only when the panel creates its content, not here, so
    ''' fields such as panelMain and gridFNS stay Nothing until then. Triggers are added after the
    ''' template is set, and they refer to controls by ID only, so they can be created before those
    ''' controls exist.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanelMain() As UpdatePanel
        Dim ctrl As New UpdatePanel()
        UpdatePanelMain = ctrl
        ctrl.TemplateControl = Me
        ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control2))
        ctrl.ID = A.H.B(46423)
        Me.__BuildControl__control21(ctrl.Triggers)
        Return ctrl
    End Function

    ''' <summary>
    ''' Content template registered under the master placeholder key. It adds seven controls in a
    ''' fixed order, whose positions 0 to 6 __RenderContent1 relies on, then hands rendering of the
    ''' container to __RenderContent1.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlContent1(ByVal container As Control)
        ' panelStatus is built into a local before anything is added, but it is still added first,
        ' keeping it at index 0.
        Dim statusPanel As Panel = Me.__BuildControlpanelStatus()
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(statusPanel)
        parser.AddParsedSubObject(Me.__BuildControlcmdPopupStatus())
        parser.AddParsedSubObject(Me.__BuildControlcmdPopupStatus_ModalPopupExtender())
        parser.AddParsedSubObject(Me.__BuildControlpanelMessage())
        parser.AddParsedSubObject(Me.__BuildControlButtonMessage())
        parser.AddParsedSubObject(Me.__BuildControlButtonMessage_ModalPopupExtender())
        parser.AddParsedSubObject(Me.__BuildControlUpdatePanelMain())
        ' From here the container renders only through __RenderContent1; a child added above but
        ' not rendered there by index would not appear in the output.
        container.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__RenderContent1))
    End Sub

    ''' <summary>
    ''' Renders the content section by hand: script fragments interleaved with both extenders'
    ''' BehaviorIDs and the ClientIDs of lblStatus and the five quick-select lists, then the UTF-8
    ''' slice from 10492 for 1883 (to 12375), then each child by index. Index 0 is panelStatus, 1
    ''' cmdPopupStatus, 2 its extender, 3 panelMessage, 4 ButtonMessage, 5 its extender, 6
    ''' UpdatePanelMain.
    ''' </summary>
    Private Sub __RenderContent1(ByVal writer As HtmlTextWriter, ByVal parameterContainer As Control)
        writer.Write(A.H.B(46454))
        ' A toolkit extender's BehaviorID defaults to its ClientID when none is set, which is the
        ' name client script uses to find the popup behavior.
        writer.Write(ButtonMessage_ModalPopupExtender.BehaviorID)
        writer.Write(A.H.B(46684))
        ' ClientID, not ID, because the master page content nests the label inside naming
        ' containers that prefix the rendered id; only ClientID matches the element in the
        ' browser.
        writer.Write(lblStatus.ClientID)
        writer.Write(A.H.B(47072))
        writer.Write(cmdPopupStatus_ModalPopupExtender.BehaviorID)
        writer.Write(A.H.B(47187))
        writer.Write(cmbQuickSelectBGC.ClientID)
        writer.Write(A.H.B(47497))
        writer.Write(cmbQuickSelectNORDEA.ClientID)
        writer.Write(A.H.B(47925))
        writer.Write(cmbQuickSelectSUS.ClientID)
        writer.Write(A.H.B(48355))
        writer.Write(cmbQuickSelectBGMAXname.ClientID)
        writer.Write(A.H.B(48797))
        writer.Write(cmbQuickSelectTOTALINname.ClientID)
        Me.WriteUTF8ResourceString(writer, 10492, 1883, True)
        ' Index 0 is panelStatus; the same separator literal follows indexes 0, 1, 3 and 4.
        parameterContainer.Controls(0).RenderControl(writer)
        writer.Write(A.H.B(49243))
        parameterContainer.Controls(1).RenderControl(writer)
        writer.Write(A.H.B(49243))
        parameterContainer.Controls(2).RenderControl(writer)
        writer.Write(A.H.B(49256))
        ' Index 3 is panelMessage, rendered after the separator literal that follows the status
        ' extender.
        parameterContainer.Controls(3).RenderControl(writer)
        writer.Write(A.H.B(49243))
        parameterContainer.Controls(4).RenderControl(writer)
        writer.Write(A.H.B(49243))
        parameterContainer.Controls(5).RenderControl(writer)
        writer.Write(A.H.B(49277))
        ' Index 6 is UpdatePanelMain; rendering it renders its template contents, all the report
        ' sections included.
        parameterContainer.Controls(6).RenderControl(writer)
        writer.Write(A.H.B(49302))
    End Sub

    ''' <summary>
    ''' Sets MasterPageFile first, while this is still allowed; the framework rejects changes to it
    ''' after PreInit. AddContentTemplate keys __BuildControlContent1 to the master's placeholder of
    ''' matching ID, and the master runs that builder later when it creates its placeholders.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal page As paymentanalyze_aspx)
        page.MasterPageFile = A.H.B(49311)
        ' Called before any content template is registered or instantiated, so any culture the
        ' page sets is in force before its controls are created.
        Me.InitializeCulture()
        Me.AddContentTemplate(A.H.B(49350), New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent1)))
        Dim parser As IParserAccessor = page
        parser.AddParsedSubObject(New LiteralControl(A.H.B(49302)))
    End Sub

    ''' <summary>
    ''' The order matters: the resource pointer must be set before any
    ''' CreateResourceBasedLiteralControl or WriteUTF8ResourceString call reads from it, and the
    ''' tree is built before the dependencies are attached and request validation is configured.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        Me.__BuildControlTree(Me)
        Me.AddWrappedFileDependencies(__fileDependencies)
        ' Turns request validation off for the page; child controls inherit the setting unless
        ' they set their own ValidateRequestMode.
        Me.ValidateRequestMode = System.Web.UI.ValidateRequestMode.Disabled
    End Sub

    ''' <summary>
    ''' Returns a fixed value the page framework uses when checking view state posted back to this
    ''' page; changing it makes view state rendered before the change fail validation.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return 2021401716
    End Function

    ''' <summary>
    ''' Forwards the request unchanged to the base page pipeline, which runs FrameworkInitialize and
    ''' the page life cycle.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
