' Builds the control trees for four modal dialogs on the admin page: renaming a PMserver entry,
' creating a process-monitor group, removing a group and renaming a group. Each dialog is a
' bordered Panel whose children are appended in render order by one builder. That builder calls
' smaller builders for the header panel, text boxes, validators, callout extenders and buttons,
' and places static markup from contiguous resource slices between them. Separate builders create
' a DropShadowExtender and a ModalPopupExtender for each dialog; both find the panel only through
' its ID, taken from the same StringTable entry. Every builder stores its new control in the
' matching page field before configuring it, so other members of the class reach that same
' instance through the field.
Imports System.Data.Odbc
Imports System.Management
Imports System.Diagnostics
Imports System.Web
Imports System.Threading.Thread
Imports System.Web.UI
Imports System.Web.UI.ScriptManager
Imports System.DirectoryServices
Imports System.Security.Principal
Imports System.Web.Services
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.Web.Configuration
Imports System.Security.AccessControl
Imports System.Text.Encoding
Imports System.ServiceProcess
Imports System.Net.Sockets
Imports System.Net.Mail
Imports ComponentArt.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Namespace ASP
Partial Public Class admin_aspx
    Inherits Global.Admin

    ''' <summary>
    ''' OK button of the PMserver rename dialog; its ValidationGroup entry 43758 makes a click run
    ''' only the validators that carry that same group, so validators of the other dialogs do not
    ''' block it. DebuggerNonUserCode lets the debugger step over this builder.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlcmdPMserverRenameOK() As Global.System.Web.UI.WebControls.Button
        Dim ctrl As New Global.System.Web.UI.WebControls.Button()
        Me.cmdPMserverRenameOK = ctrl
        ' ApplyStyleSheetSkin runs before the explicit property assignments, so the CssClass, Text
        ' and Width set below win over any values the theme's skin supplies.
        ctrl.ApplyStyleSheetSkin(Me)
        ' Table entries 20059 (CSS class) and 20089 (caption) are reused by every OK button in
        ' this file, so the dialogs' OK buttons look alike; entry 23352 plays the same role for
        ' the cancel captions.
        ctrl.CssClass = StringTable.Text(20059)
        ctrl.ID = StringTable.Text(43840)
        ctrl.Font.Bold = True
        ctrl.Text = StringTable.Text(20089)
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(96.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        ctrl.ValidationGroup = StringTable.Text(43758)
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlcmdPMserverRenameCancel() As Global.System.Web.UI.WebControls.Button
        Dim ctrl As New Global.System.Web.UI.WebControls.Button()
        Me.cmdPMserverRenameCancel = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = StringTable.Text(20059)
        ctrl.ID = StringTable.Text(43879)
        ctrl.Text = StringTable.Text(23352)
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(96.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        ' CausesValidation is False so cancelling posts back even when the required name box is
        ' empty; without it the rename validator would stop the cancel click.
        ctrl.CausesValidation = False
        Return ctrl
    End Function

    ''' <summary>
    ''' Assembles the PMserver rename dialog. AddParsedSubObject appends children in call order,
    ''' which is also the render order, so moving a call moves that piece of the dialog.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlpanelPMserverRename() As Global.System.Web.UI.WebControls.Panel
        Dim ctrl As New Global.System.Web.UI.WebControls.Panel()
        Me.panelPMserverRename = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Text(43926)
        ' Sets a raw HTML attribute; the same key and value pair (18887, 20119) is applied to all
        ' three dialog panels built here.
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute(StringTable.Text(18887), StringTable.Text(20119))
        ctrl.BorderStyle = Global.System.Web.UI.WebControls.BorderStyle.Solid
        ctrl.BorderWidth = New Global.System.Web.UI.WebControls.Unit(2.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        ctrl.BorderColor = Global.System.Drawing.Color.Gray
        Dim parser As Global.System.Web.UI.IParserAccessor = ctrl
        ' Literal 34149 opens each dialog panel, and literal 34250 sits on both sides of every
        ' validator.
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(StringTable.Text(34149)))
        Dim dragPanel As Global.System.Web.UI.WebControls.Panel = Me.__BuildControlpanelPMserverRenameDrag()
        parser.AddParsedSubObject(dragPanel)
        ' Resource slices are read back to back: this one starts at 105924 and is 1280 long,
        ' ending at 107204 where the next slice begins; likewise 107204+716=107920 and
        ' 107920+325=108245. The chain runs through every builder in this file up to 117249+717,
        ' so resizing one slice shifts the offset of each later slice.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(105924, 1280, True))
        Dim nameBox As Global.System.Web.UI.WebControls.TextBox = Me.__BuildControltxtPMserverNameRename()
        parser.AddParsedSubObject(nameBox)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(StringTable.Text(34250)))
        ' The validator and callout follow the text box they check, but they find it through
        ' ControlToValidate and TargetControlID at run time, not through their position.
        Dim nameValidator As Global.System.Web.UI.WebControls.RequiredFieldValidator = Me.__BuildControlRequiredFieldValidator15()
        parser.AddParsedSubObject(nameValidator)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(StringTable.Text(34250)))
        Dim nameCallout As Global.AjaxControlToolkit.ValidatorCalloutExtender = Me.__BuildControlValidatorCalloutExtender25()
        parser.AddParsedSubObject(nameCallout)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(107204, 716, True))
        Dim okButton As Global.System.Web.UI.WebControls.Button = Me.__BuildControlcmdPMserverRenameOK()
        parser.AddParsedSubObject(okButton)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(107920, 325, True))
        Dim cancelButton As Global.System.Web.UI.WebControls.Button = Me.__BuildControlcmdPMserverRenameCancel()
        parser.AddParsedSubObject(cancelButton)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(108245, 442, True))
        Return ctrl
    End Function

    ''' <summary>
    ''' Shades the PMserver rename panel; TargetControlID 43926 is the entry used as that panel's
    ''' ID, so changing one without the other detaches the shadow. Opacity 0.5 gives a
    ''' half-transparent shadow.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlDropShadowExtender15() As Global.AjaxControlToolkit.DropShadowExtender
        Dim ctrl As New Global.AjaxControlToolkit.DropShadowExtender()
        Me.DropShadowExtender15 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Text(43965)
        ctrl.TargetControlID = StringTable.Text(43926)
        ctrl.Opacity = 0.5F
        Return ctrl
    End Function

    ''' <summary>
    ''' Makes panelPMserverRename a modal popup: PopupControlID reuses entry 43926 (the panel's ID),
    ''' TargetControlID 44055 names the control whose click shows it, and BackgroundCssClass 20676
    ''' styles the page overlay, shared with the other two popups here.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlModalPopupPMserverRename() As Global.AjaxControlToolkit.ModalPopupExtender
        Dim ctrl As New Global.AjaxControlToolkit.ModalPopupExtender()
        Me.ModalPopupPMserverRename = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Text(44006)
        ctrl.BackgroundCssClass = StringTable.Text(20676)
        ' An empty CancelControlID wires no client-side close, so for this dialog the Cancel
        ' button's postback is what reaches the server.
        ctrl.CancelControlID = ""
        ctrl.PopupControlID = StringTable.Text(43926)
        ctrl.TargetControlID = StringTable.Text(44055)
        Return ctrl
    End Function

    ''' <summary>
    ''' Header panel of the new-group dialog; its only content is one resource slice (108687, length
    ''' 714), which ends at 109401 where the dialog body's first slice starts.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlpanel4() As Global.System.Web.UI.WebControls.Panel
        Dim ctrl As New Global.System.Web.UI.WebControls.Panel()
        Me.panel4 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Text(44090)
        Dim parser As Global.System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(108687, 714, True))
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtPMgroupName() As Global.System.Web.UI.WebControls.TextBox
        Dim ctrl As New Global.System.Web.UI.WebControls.TextBox()
        Me.txtPMgroupName = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Text(44103)
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(250.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        Return ctrl
    End Function

    ''' <summary>
    ''' Requires a group name: ControlToValidate reuses entry 44103, the ID given to txtPMgroupName.
    ''' Display None keeps the validator from rendering its own text, leaving the message to
    ''' ValidatorCalloutExtender26. Entry 22783 is the error text for all three required-field
    ''' validators built in this file.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlRequiredFieldValidator16() As Global.System.Web.UI.WebControls.RequiredFieldValidator
        Dim ctrl As New Global.System.Web.UI.WebControls.RequiredFieldValidator()
        Me.RequiredFieldValidator16 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Text(44132)
        ctrl.ErrorMessage = StringTable.Text(22783)
        ctrl.ControlToValidate = StringTable.Text(44103)
        ' Group 44181 is shared with RequiredFieldValidator17 and cmdPMgroupNewOK, so one click on
        ' that OK button checks both the name and the description.
        ctrl.ValidationGroup = StringTable.Text(44181)
        ctrl.Display = Global.System.Web.UI.WebControls.ValidatorDisplay.None
        Return ctrl
    End Function

    ''' <summary>
    ''' Points at the validator, not at the text box: TargetControlID 44132 equals
    ''' RequiredFieldValidator16's ID, and the callout shows that validator's message beside the
    ''' invalid field.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlValidatorCalloutExtender26() As Global.AjaxControlToolkit.ValidatorCalloutExtender
        Dim ctrl As New Global.AjaxControlToolkit.ValidatorCalloutExtender()
        Me.ValidatorCalloutExtender26 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Text(44202)
        ctrl.TargetControlID = StringTable.Text(44132)
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtPMgroupDescription() As Global.System.Web.UI.WebControls.TextBox
        Dim ctrl As New Global.System.Web.UI.WebControls.TextBox()
        Me.txtPMgroupDescription = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Text(44255)
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(250.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        Return ctrl
    End Function

    ''' <summary>
    ''' Same pattern as RequiredFieldValidator16 but for the description box, ID entry 44255; both
    ''' boxes must be filled before the new-group OK postback passes validation.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlRequiredFieldValidator17() As Global.System.Web.UI.WebControls.RequiredFieldValidator
        Dim ctrl As New Global.System.Web.UI.WebControls.RequiredFieldValidator()
        Me.RequiredFieldValidator17 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Text(44298)
        ctrl.ErrorMessage = StringTable.Text(22783)
        ctrl.ControlToValidate = StringTable.Text(44255)
        ctrl.ValidationGroup = StringTable.Text(44181)
        ctrl.Display = Global.System.Web.UI.WebControls.ValidatorDisplay.None
        Return ctrl
    End Function

    ''' <summary>
    ''' Callout for RequiredFieldValidator17, matched through its ID entry 44298.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlValidatorCalloutExtender27() As Global.AjaxControlToolkit.ValidatorCalloutExtender
        Dim ctrl As New Global.AjaxControlToolkit.ValidatorCalloutExtender()
        Me.ValidatorCalloutExtender27 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Text(44347)
        ctrl.TargetControlID = StringTable.Text(44298)
        Return ctrl
    End Function

    ''' <summary>
    ''' AutoPostBack makes every change of category post the page back at once; a DropDownList does
    ''' not validate by default, so this postback goes through even while the name and description
    ''' are empty.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlcmbPMgroupCategory() As Global.System.Web.UI.WebControls.DropDownList
        Dim ctrl As New Global.System.Web.UI.WebControls.DropDownList()
        Me.cmbPMgroupCategory = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Text(44400)
        ctrl.AutoPostBack = True
        Return ctrl
    End Function

    ''' <summary>
    ''' Image placed right after the category list in the dialog; it starts with ImageUrl 43011 and
    ''' reuses the attribute key 18887 from the panels, here with value 42908.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlimgGroup() As Global.System.Web.UI.WebControls.Image
        Dim ctrl As New Global.System.Web.UI.WebControls.Image()
        Me.imgGroup = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Text(44437)
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute(StringTable.Text(18887), StringTable.Text(42908))
        ctrl.ImageUrl = StringTable.Text(43011)
        Return ctrl
    End Function

    ''' <summary>
    ''' Shares validation group 44181 with the two validators above, so this button only posts back
    ''' once both required boxes have text.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlcmdPMgroupNewOK() As Global.System.Web.UI.WebControls.Button
        Dim ctrl As New Global.System.Web.UI.WebControls.Button()
        Me.cmdPMgroupNewOK = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = StringTable.Text(20059)
        ctrl.ID = StringTable.Text(44454)
        ctrl.Font.Bold = True
        ctrl.Text = StringTable.Text(20089)
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(96.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        ctrl.ValidationGroup = StringTable.Text(44181)
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlcmdPMgroupNewCancel() As Global.System.Web.UI.WebControls.Button
        Dim ctrl As New Global.System.Web.UI.WebControls.Button()
        Me.cmdPMgroupNewCancel = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = StringTable.Text(20059)
        ctrl.ID = StringTable.Text(44485)
        ctrl.Text = StringTable.Text(23352)
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(96.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        ' With CausesValidation False this cancel posts back without checking the empty required
        ' fields.
        ctrl.CausesValidation = False
        Return ctrl
    End Function

    ''' <summary>
    ''' Assembles the new-group dialog in this order: header panel, name box with validator and
    ''' callout, description box with validator and callout, category list, image, then OK and
    ''' Cancel. Resource slices separate each piece, and their offsets run from 109401 to
    ''' 113587+442=114029.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlpanelPMgroupNew() As Global.System.Web.UI.WebControls.Panel
        Dim ctrl As New Global.System.Web.UI.WebControls.Panel()
        Me.panelPMgroupNew = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Text(44524)
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute(StringTable.Text(18887), StringTable.Text(20119))
        ctrl.BorderStyle = Global.System.Web.UI.WebControls.BorderStyle.Solid
        ctrl.BorderWidth = New Global.System.Web.UI.WebControls.Unit(2.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        ctrl.BorderColor = Global.System.Drawing.Color.Gray
        Dim parser As Global.System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(StringTable.Text(34149)))
        Dim headerPanel As Global.System.Web.UI.WebControls.Panel = Me.__BuildControlpanel4()
        parser.AddParsedSubObject(headerPanel)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(109401, 1275, True))
        Dim nameBox As Global.System.Web.UI.WebControls.TextBox = Me.__BuildControltxtPMgroupName()
        parser.AddParsedSubObject(nameBox)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(StringTable.Text(34250)))
        Dim nameValidator As Global.System.Web.UI.WebControls.RequiredFieldValidator = Me.__BuildControlRequiredFieldValidator16()
        parser.AddParsedSubObject(nameValidator)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(StringTable.Text(34250)))
        Dim nameCallout As Global.AjaxControlToolkit.ValidatorCalloutExtender = Me.__BuildControlValidatorCalloutExtender26()
        parser.AddParsedSubObject(nameCallout)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(110676, 679, True))
        Dim descriptionBox As Global.System.Web.UI.WebControls.TextBox = Me.__BuildControltxtPMgroupDescription()
        parser.AddParsedSubObject(descriptionBox)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(StringTable.Text(34250)))
        Dim descriptionValidator As Global.System.Web.UI.WebControls.RequiredFieldValidator = Me.__BuildControlRequiredFieldValidator17()
        parser.AddParsedSubObject(descriptionValidator)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(StringTable.Text(34250)))
        Dim descriptionCallout As Global.AjaxControlToolkit.ValidatorCalloutExtender = Me.__BuildControlValidatorCalloutExtender27()
        parser.AddParsedSubObject(descriptionCallout)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(111355, 676, True))
        Dim categoryList As Global.System.Web.UI.WebControls.DropDownList = Me.__BuildControlcmbPMgroupCategory()
        parser.AddParsedSubObject(categoryList)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(112031, 515, True))
        Dim groupImage As Global.System.Web.UI.WebControls.Image = Me.__BuildControlimgGroup()
        parser.AddParsedSubObject(groupImage)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(112546, 716, True))
        Dim okButton As Global.System.Web.UI.WebControls.Button = Me.__BuildControlcmdPMgroupNewOK()
        parser.AddParsedSubObject(okButton)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(113262, 325, True))
        Dim cancelButton As Global.System.Web.UI.WebControls.Button = Me.__BuildControlcmdPMgroupNewCancel()
        parser.AddParsedSubObject(cancelButton)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(113587, 442, True))
        Return ctrl
    End Function

    ''' <summary>
    ''' Shadow for panelPMgroupNew, linked through its ID entry 44524.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlDropShadowExtender16() As Global.AjaxControlToolkit.DropShadowExtender
        Dim ctrl As New Global.AjaxControlToolkit.DropShadowExtender()
        Me.DropShadowExtender16 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Text(44555)
        ctrl.TargetControlID = StringTable.Text(44524)
        ctrl.Opacity = 0.5F
        Return ctrl
    End Function

    ''' <summary>
    ''' Popup for the new-group panel (PopupControlID 44524), opened by the control with ID entry
    ''' 44659; as with the server-rename popup, CancelControlID is empty, so closing has no
    ''' client-side wiring here.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlModalPopupAddProcesMonitorGroup() As Global.AjaxControlToolkit.ModalPopupExtender
        Dim ctrl As New Global.AjaxControlToolkit.ModalPopupExtender()
        Me.ModalPopupAddProcesMonitorGroup = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Text(44596)
        ctrl.BackgroundCssClass = StringTable.Text(20676)
        ctrl.CancelControlID = ""
        ctrl.PopupControlID = StringTable.Text(44524)
        ctrl.TargetControlID = StringTable.Text(44659)
        Return ctrl
    End Function

    ''' <summary>
    ''' Header of the remove dialog, a single resource slice at 114029 of length 717.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlpanel5() As Global.System.Web.UI.WebControls.Panel
        Dim ctrl As New Global.System.Web.UI.WebControls.Panel()
        Me.panel5 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Text(44686)
        Dim parser As Global.System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(114029, 717, True))
        Return ctrl
    End Function

    ''' <summary>
    ''' The remove OK button sets no ValidationGroup, so a click falls into the default group and
    ''' runs only validators without a group; each of the validators built in this file has one, so
    ''' none of them blocks this button.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlcmdPMgroupRemoveOK() As Global.System.Web.UI.WebControls.Button
        Dim ctrl As New Global.System.Web.UI.WebControls.Button()
        Me.cmdPMgroupRemoveOK = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = StringTable.Text(20059)
        ctrl.ID = StringTable.Text(44699)
        ctrl.Font.Bold = True
        ctrl.Text = StringTable.Text(20089)
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(96.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        Return ctrl
    End Function

    ''' <summary>
    ''' No CausesValidation override here; this button is the CancelControlID of
    ''' ModalPopupExtender1, which hides the popup on the client when it is clicked.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlcmdPMgroupRemoveCancel() As Global.System.Web.UI.WebControls.Button
        Dim ctrl As New Global.System.Web.UI.WebControls.Button()
        Me.cmdPMgroupRemoveCancel = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = StringTable.Text(20059)
        ctrl.ID = StringTable.Text(44736)
        ctrl.Text = StringTable.Text(23352)
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(96.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        Return ctrl
    End Function

    ''' <summary>
    ''' Assembles the remove confirmation dialog: header, one long slice (114746, length 1736), then
    ''' OK and Cancel; it holds no inputs or validators.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlpanelPMgroupRemove() As Global.System.Web.UI.WebControls.Panel
        Dim ctrl As New Global.System.Web.UI.WebControls.Panel()
        Me.panelPMgroupRemove = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Text(44781)
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute(StringTable.Text(18887), StringTable.Text(20119))
        ctrl.BorderStyle = Global.System.Web.UI.WebControls.BorderStyle.Solid
        ctrl.BorderWidth = New Global.System.Web.UI.WebControls.Unit(2.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        ctrl.BorderColor = Global.System.Drawing.Color.Gray
        Dim parser As Global.System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(StringTable.Text(34149)))
        Dim headerPanel As Global.System.Web.UI.WebControls.Panel = Me.__BuildControlpanel5()
        parser.AddParsedSubObject(headerPanel)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(114746, 1736, True))
        Dim okButton As Global.System.Web.UI.WebControls.Button = Me.__BuildControlcmdPMgroupRemoveOK()
        parser.AddParsedSubObject(okButton)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(116482, 325, True))
        Dim cancelButton As Global.System.Web.UI.WebControls.Button = Me.__BuildControlcmdPMgroupRemoveCancel()
        parser.AddParsedSubObject(cancelButton)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(116807, 442, True))
        Return ctrl
    End Function

    ''' <summary>
    ''' Shadow for panelPMgroupRemove via ID entry 44781.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlDropShadowExtender17() As Global.AjaxControlToolkit.DropShadowExtender
        Dim ctrl As New Global.AjaxControlToolkit.DropShadowExtender()
        Me.DropShadowExtender17 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Text(44818)
        ctrl.TargetControlID = StringTable.Text(44781)
        ctrl.Opacity = 0.5F
        Return ctrl
    End Function

    ''' <summary>
    ''' Unlike the other two popups, this one sets CancelControlID to entry 44736, the ID of
    ''' cmdPMgroupRemoveCancel, so the extender closes the dialog on the client when Cancel is
    ''' clicked. TargetControlID 44898 names the control that opens it.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlModalPopupExtender1() As Global.AjaxControlToolkit.ModalPopupExtender
        Dim ctrl As New Global.AjaxControlToolkit.ModalPopupExtender()
        Me.ModalPopupExtender1 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Text(44859)
        ctrl.BackgroundCssClass = StringTable.Text(20676)
        ctrl.CancelControlID = StringTable.Text(44736)
        ctrl.PopupControlID = StringTable.Text(44781)
        ctrl.TargetControlID = StringTable.Text(44898)
        Return ctrl
    End Function

    ''' <summary>
    ''' Header panel for the group rename dialog; its slice at 117249 follows directly after the
    ''' remove dialog's last slice (116807+442).
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlpanel6() As Global.System.Web.UI.WebControls.Panel
        Dim ctrl As New Global.System.Web.UI.WebControls.Panel()
        Me.panel6 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Text(44931)
        Dim parser As Global.System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(117249, 717, True))
        Return ctrl
    End Function

    ''' <summary>
    ''' Text box for the new group name; its ID entry 44944 is the control RequiredFieldValidator14
    ''' checks.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtPMgroupRenameName() As Global.System.Web.UI.WebControls.TextBox
        Dim ctrl As New Global.System.Web.UI.WebControls.TextBox()
        Me.txtPMgroupRenameName = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Text(44944)
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(250.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        Return ctrl
    End Function

    ''' <summary>
    ''' Requires the rename box to be filled; validation group 45034 ties it to cmdPMgroupRenameOK
    ''' only, so the buttons of the other dialogs never trigger it.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlRequiredFieldValidator14() As Global.System.Web.UI.WebControls.RequiredFieldValidator
        Dim ctrl As New Global.System.Web.UI.WebControls.RequiredFieldValidator()
        Me.RequiredFieldValidator14 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Text(44985)
        ctrl.ErrorMessage = StringTable.Text(22783)
        ctrl.ControlToValidate = StringTable.Text(44944)
        ctrl.ValidationGroup = StringTable.Text(45034)
        ctrl.Display = Global.System.Web.UI.WebControls.ValidatorDisplay.None
        Return ctrl
    End Function

    ''' <summary>
    ''' Shows RequiredFieldValidator14's message as a callout, found through ID entry 44985.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlValidatorCalloutExtender23() As Global.AjaxControlToolkit.ValidatorCalloutExtender
        Dim ctrl As New Global.AjaxControlToolkit.ValidatorCalloutExtender()
        Me.ValidatorCalloutExtender23 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Text(45061)
        ctrl.TargetControlID = StringTable.Text(44985)
        Return ctrl
    End Function

    ''' <summary>
    ''' Runs group 45034 on click, so the rename posts back only with a non-empty name.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlcmdPMgroupRenameOK() As Global.System.Web.UI.WebControls.Button
        Dim ctrl As New Global.System.Web.UI.WebControls.Button()
        Me.cmdPMgroupRenameOK = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = StringTable.Text(20059)
        ctrl.ID = StringTable.Text(45114)
        ctrl.Font.Bold = True
        ctrl.Text = StringTable.Text(20089)
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(96.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        ctrl.ValidationGroup = StringTable.Text(45034)
        Return ctrl
    End Function

    ''' <summary>
    ''' CausesValidation False lets cancelling the rename post back with an empty name box.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlcmdPMgroupRenameCancel() As Global.System.Web.UI.WebControls.Button
        Dim ctrl As New Global.System.Web.UI.WebControls.Button()
        Me.cmdPMgroupRenameCancel = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = StringTable.Text(20059)
        ctrl.ID = StringTable.Text(45151)
        ctrl.Text = StringTable.Text(23352)
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(96.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        ctrl.CausesValidation = False
        Return ctrl
    End Function

End Class
End Namespace
