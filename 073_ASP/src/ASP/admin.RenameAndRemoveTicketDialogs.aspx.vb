' Builds the control trees for three modal dialogs, whose fields are named for copying, renaming
' and removing a ticket, and the first controls of a dialog whose fields are named for adding a
' variable. Each dialog is a bordered Panel. Its children are appended in render order, and the
' panel is paired with a DropShadowExtender and a ModalPopupExtender. Extenders and validators
' find their targets by ID string, so the same Lookup key appears as one control's ID and as
' another control's target. Each builder stores its new control in a page field before configuring
' it. Panel builders call their child builders inline, so the children are built as part of the
' parent.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.HttpServerUtility

Namespace ASP
Partial Public Class admin_aspx
    Inherits Admin

    ''' <summary>
    ''' Assembles the copy dialog. Its ID comes from key 35345, which DropShadowExtender8 uses as
    ''' TargetControlID and ModalPopupCopyTicket uses as PopupControlID, so changing that key means
    ''' changing all three. Children are appended in this order: markup literals, a drag panel, a
    ''' name text box with its validators and callouts, a description text box with its validator
    ''' and callout, then the OK and Cancel buttons.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelCopyTicket() As Panel
        Dim __ctrl As New Panel()
        ' The field is assigned before any property is set, so code-behind can reach the panel
        ' through it even though the panel is placed in the tree by its caller.
        Me.panelCopyTicket = __ctrl
        __ctrl.TemplateControl = Me
        ' The stylesheet skin is applied before the explicit assignments below, so the ID,
        ' attribute and border settings override anything the skin sets for these properties.
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = Global.Protection.StringTable.Lookup(35345)
        ' Writes an extra HTML attribute onto the rendered element. The same key pair is used on
        ' the rename and remove panels, so all three dialogs share it.
        DirectCast(__ctrl, IAttributeAccessor).SetAttribute(Global.Protection.StringTable.Lookup(18887), Global.Protection.StringTable.Lookup(20119))
        ' A 2-pixel solid gray border; the rename and remove panels use identical values.
        __ctrl.BorderStyle = BorderStyle.Solid
        __ctrl.BorderWidth = New Unit(2, UnitType.Pixel)
        __ctrl.BorderColor = System.Drawing.Color.Gray
        ' Through IParserAccessor, AddParsedSubObject appends each child in call order, and that
        ' order is the order in which they render.
        Dim __parser As IParserAccessor = DirectCast(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(Global.Protection.StringTable.Lookup(34149)))
        Dim __ctrl1 As Panel = Me.__BuildControlpanelCopyTicketDrag()
        __parser.AddParsedSubObject(__ctrl1)
        ' CreateResourceBasedLiteralControl takes an offset and a length into the page's resource
        ' text. The slices sit back to back: 54966 + 1282 = 56248, the next offset. Resizing one
        ' slice would therefore shift every later offset in this file.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(54966, 1282, True))
        Dim __ctrl2 As TextBox = Me.__BuildControltxtTicketCopyName()
        __parser.AddParsedSubObject(__ctrl2)
        ' Short literal from key 34250 used as a separator between adjacent controls; the same key
        ' recurs throughout every dialog.
        __parser.AddParsedSubObject(New LiteralControl(Global.Protection.StringTable.Lookup(34250)))
        ' Every input validator in this panel is immediately followed by a
        ' ValidatorCalloutExtender, which is where its message appears.
        Dim __ctrl3 As RequiredFieldValidator = Me.__BuildControlRequiredFieldValidator9()
        __parser.AddParsedSubObject(__ctrl3)
        __parser.AddParsedSubObject(New LiteralControl(Global.Protection.StringTable.Lookup(34250)))
        Dim __ctrl4 As Global.AjaxControlToolkit.ValidatorCalloutExtender = Me.__BuildControlValidatorCalloutExtender14()
        __parser.AddParsedSubObject(__ctrl4)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(56248, 436, True))
        Dim __ctrl5 As RegularExpressionValidator = Me.__BuildControlRegularExpressionValidator5()
        __parser.AddParsedSubObject(__ctrl5)
        __parser.AddParsedSubObject(New LiteralControl(Global.Protection.StringTable.Lookup(34250)))
        Dim __ctrl6 As Global.AjaxControlToolkit.ValidatorCalloutExtender = Me.__BuildControlValidatorCalloutExtender15()
        __parser.AddParsedSubObject(__ctrl6)
        ' 56248 + 436 = 56684; this 686-length slice sits between the name and description fields
        ' and has no counterpart in the rename dialog.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(56684, 686, True))
        Dim __ctrl7 As TextBox = Me.__BuildControltxtTicketCopyDescription()
        __parser.AddParsedSubObject(__ctrl7)
        __parser.AddParsedSubObject(New LiteralControl(Global.Protection.StringTable.Lookup(34250)))
        Dim __ctrl8 As RequiredFieldValidator = Me.__BuildControlRequiredFieldValidator10()
        __parser.AddParsedSubObject(__ctrl8)
        __parser.AddParsedSubObject(New LiteralControl(Global.Protection.StringTable.Lookup(34424)))
        Dim __ctrl9 As Global.AjaxControlToolkit.ValidatorCalloutExtender = Me.__BuildControlValidatorCalloutExtender16()
        __parser.AddParsedSubObject(__ctrl9)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(57370, 716, True))
        Dim __ctrl10 As Button = Me.__BuildControlcmdTicketCopyOK()
        __parser.AddParsedSubObject(__ctrl10)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(58086, 325, True))
        Dim __ctrl11 As Button = Me.__BuildControlcmdTicketCopyCancel()
        __parser.AddParsedSubObject(__ctrl11)
        ' This slice ends at 58411 + 442 = 58853, the offset at which the rename dialog's drag
        ' panel markup begins.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(58411, 442, True))
        Return __ctrl
    End Function

    ''' <summary>
    ''' Draws a half-opaque shadow (Opacity 0.5) behind the control whose ID is key 35345, which is
    ''' the copy panel.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDropShadowExtender8() As Global.AjaxControlToolkit.DropShadowExtender
        Dim __ctrl As New Global.AjaxControlToolkit.DropShadowExtender()
        Me.DropShadowExtender8 = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = Global.Protection.StringTable.Lookup(35376)
        __ctrl.TargetControlID = Global.Protection.StringTable.Lookup(35345)
        __ctrl.Opacity = 0.5F
        Return __ctrl
    End Function

    ''' <summary>
    ''' Shows the panel with ID key 35345 when the control with ID key 35456 is clicked. The overlay
    ''' class from key 20676 is shared by all three popups in this file.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlModalPopupCopyTicket() As Global.AjaxControlToolkit.ModalPopupExtender
        Dim __ctrl As New Global.AjaxControlToolkit.ModalPopupExtender()
        Me.ModalPopupCopyTicket = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = Global.Protection.StringTable.Lookup(35415)
        __ctrl.BackgroundCssClass = Global.Protection.StringTable.Lookup(20676)
        __ctrl.CancelControlID = ""
        __ctrl.PopupControlID = Global.Protection.StringTable.Lookup(35345)
        __ctrl.TargetControlID = Global.Protection.StringTable.Lookup(35456)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Drag handle for the rename dialog. Its content is a single markup slice at offset 58853 with
    ''' length 718; 58853 + 718 = 59571, where the rename panel's own markup starts.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelRenameTicketDrag() As Panel
        Dim __ctrl As New Panel()
        Me.panelRenameTicketDrag = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = Global.Protection.StringTable.Lookup(35483)
        Dim __parser As IParserAccessor = DirectCast(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(58853, 718, True))
        Return __ctrl
    End Function

    ''' <summary>
    ''' The name box's ID, key 35526, is the ControlToValidate of both rename validators, so
    ''' changing it detaches them.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtRenameTicketName() As TextBox
        Dim __ctrl As New TextBox()
        Me.txtRenameTicketName = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = Global.Protection.StringTable.Lookup(35526)
        ' 250 pixels wide, the same as the variable name and width boxes.
        __ctrl.Width = New Unit(250, UnitType.Pixel)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Required check on the rename name box. Validation group 35612 ties it to cmdRenameTicketOK,
    ''' so only that button triggers it. Display None renders no inline text, so the message reaches
    ''' the user only through ValidatorCalloutExtender17.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlRequiredFieldValidator8() As RequiredFieldValidator
        Dim __ctrl As New RequiredFieldValidator()
        Me.RequiredFieldValidator8 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = Global.Protection.StringTable.Lookup(35565)
        __ctrl.ErrorMessage = Global.Protection.StringTable.Lookup(22783)
        __ctrl.ControlToValidate = Global.Protection.StringTable.Lookup(35526)
        __ctrl.ValidationGroup = Global.Protection.StringTable.Lookup(35612)
        __ctrl.Display = ValidatorDisplay.None
        Return __ctrl
    End Function

    ''' <summary>
    ''' Bound to RequiredFieldValidator8 through key 35565; it shows that validator's ErrorMessage
    ''' as a popup beside the field.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlValidatorCalloutExtender17() As Global.AjaxControlToolkit.ValidatorCalloutExtender
        Dim __ctrl As New Global.AjaxControlToolkit.ValidatorCalloutExtender()
        Me.ValidatorCalloutExtender17 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = Global.Protection.StringTable.Lookup(35637)
        __ctrl.TargetControlID = Global.Protection.StringTable.Lookup(35565)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Pattern check on the same rename name box and in the same group as the required check. A
    ''' RegularExpressionValidator passes empty input, so the pairing with the required validator is
    ''' what rejects a blank name.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlRegularExpressionValidator4() As RegularExpressionValidator
        Dim __ctrl As New RegularExpressionValidator()
        Me.RegularExpressionValidator4 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = Global.Protection.StringTable.Lookup(35690)
        __ctrl.ErrorMessage = Global.Protection.StringTable.Lookup(33754)
        __ctrl.ControlToValidate = Global.Protection.StringTable.Lookup(35526)
        __ctrl.ValidationGroup = Global.Protection.StringTable.Lookup(35612)
        __ctrl.Display = ValidatorDisplay.None
        ' The pattern text comes from key 33813; editing it changes which names pass on both
        ' client and server.
        __ctrl.ValidationExpression = Global.Protection.StringTable.Lookup(33813)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Bound to RegularExpressionValidator4 through key 35690. Each validator gets its own callout,
    ''' so both messages can be shown.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlValidatorCalloutExtender18() As Global.AjaxControlToolkit.ValidatorCalloutExtender
        Dim __ctrl As New Global.AjaxControlToolkit.ValidatorCalloutExtender()
        Me.ValidatorCalloutExtender18 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = Global.Protection.StringTable.Lookup(21032)
        __ctrl.TargetControlID = Global.Protection.StringTable.Lookup(35690)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Sharing group 35612 means a click runs both rename validators, and the postback happens only
    ''' if both pass.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmdRenameTicketOK() As Button
        Dim __ctrl As New Button()
        Me.cmdRenameTicketOK = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.CssClass = Global.Protection.StringTable.Lookup(20059)
        __ctrl.ID = Global.Protection.StringTable.Lookup(35745)
        __ctrl.Font.Bold = True
        __ctrl.Text = Global.Protection.StringTable.Lookup(20089)
        ' 96 pixels wide, the same as every OK and Cancel button in this file.
        __ctrl.Width = New Unit(96, UnitType.Pixel)
        __ctrl.ValidationGroup = Global.Protection.StringTable.Lookup(35612)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Cancel for the rename dialog; it carries no validation group.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmdRenameTicketCancel() As Button
        Dim __ctrl As New Button()
        Me.cmdRenameTicketCancel = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.CssClass = Global.Protection.StringTable.Lookup(20059)
        __ctrl.ID = Global.Protection.StringTable.Lookup(35780)
        __ctrl.Text = Global.Protection.StringTable.Lookup(23352)
        __ctrl.Width = New Unit(96, UnitType.Pixel)
        ' With validation off, Cancel can post back even when the name box is empty or fails the
        ' pattern.
        __ctrl.CausesValidation = False
        Return __ctrl
    End Function

    ''' <summary>
    ''' Mirrors the copy panel, minus the description field. Its slices run 59571 (1282), 60853
    ''' (436), 61289 (716), 62005 (325) and 62330 (442), skipping the 686-length block that the copy
    ''' dialog places between its two fields.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelRenameTicket() As Panel
        Dim __ctrl As New Panel()
        Me.panelRenameTicket = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        ' Key 35823 is also DropShadowExtender9's target and ModalPopupRenameTicket's
        ' PopupControlID.
        __ctrl.ID = Global.Protection.StringTable.Lookup(35823)
        DirectCast(__ctrl, IAttributeAccessor).SetAttribute(Global.Protection.StringTable.Lookup(18887), Global.Protection.StringTable.Lookup(20119))
        __ctrl.BorderStyle = BorderStyle.Solid
        __ctrl.BorderWidth = New Unit(2, UnitType.Pixel)
        __ctrl.BorderColor = System.Drawing.Color.Gray
        Dim __parser As IParserAccessor = DirectCast(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(Global.Protection.StringTable.Lookup(34149)))
        Dim __ctrl1 As Panel = Me.__BuildControlpanelRenameTicketDrag()
        __parser.AddParsedSubObject(__ctrl1)
        ' 59571 + 1282 = 60853, the next offset; the contiguity rule of the copy panel holds here
        ' too.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(59571, 1282, True))
        Dim __ctrl2 As TextBox = Me.__BuildControltxtRenameTicketName()
        __parser.AddParsedSubObject(__ctrl2)
        __parser.AddParsedSubObject(New LiteralControl(Global.Protection.StringTable.Lookup(34250)))
        Dim __ctrl3 As RequiredFieldValidator = Me.__BuildControlRequiredFieldValidator8()
        __parser.AddParsedSubObject(__ctrl3)
        __parser.AddParsedSubObject(New LiteralControl(Global.Protection.StringTable.Lookup(34250)))
        Dim __ctrl4 As Global.AjaxControlToolkit.ValidatorCalloutExtender = Me.__BuildControlValidatorCalloutExtender17()
        __parser.AddParsedSubObject(__ctrl4)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(60853, 436, True))
        Dim __ctrl5 As RegularExpressionValidator = Me.__BuildControlRegularExpressionValidator4()
        __parser.AddParsedSubObject(__ctrl5)
        __parser.AddParsedSubObject(New LiteralControl(Global.Protection.StringTable.Lookup(34250)))
        Dim __ctrl6 As Global.AjaxControlToolkit.ValidatorCalloutExtender = Me.__BuildControlValidatorCalloutExtender18()
        __parser.AddParsedSubObject(__ctrl6)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(61289, 716, True))
        Dim __ctrl7 As Button = Me.__BuildControlcmdRenameTicketOK()
        __parser.AddParsedSubObject(__ctrl7)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(62005, 325, True))
        Dim __ctrl8 As Button = Me.__BuildControlcmdRenameTicketCancel()
        __parser.AddParsedSubObject(__ctrl8)
        ' 62330 + 442 = 62772, where the remove dialog's drag panel slice begins.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(62330, 442, True))
        Return __ctrl
    End Function

    ''' <summary>
    ''' Half-opaque shadow behind the rename panel (ID key 35823).
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDropShadowExtender9() As Global.AjaxControlToolkit.DropShadowExtender
        Dim __ctrl As New Global.AjaxControlToolkit.DropShadowExtender()
        Me.DropShadowExtender9 = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = Global.Protection.StringTable.Lookup(35858)
        __ctrl.TargetControlID = Global.Protection.StringTable.Lookup(35823)
        __ctrl.Opacity = 0.5F
        Return __ctrl
    End Function

    ''' <summary>
    ''' Opens the rename panel when the control with ID key 35942 is clicked, using the same overlay
    ''' class as the other popups.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlModalPopupRenameTicket() As Global.AjaxControlToolkit.ModalPopupExtender
        Dim __ctrl As New Global.AjaxControlToolkit.ModalPopupExtender()
        Me.ModalPopupRenameTicket = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = Global.Protection.StringTable.Lookup(35897)
        __ctrl.BackgroundCssClass = Global.Protection.StringTable.Lookup(20676)
        __ctrl.CancelControlID = ""
        __ctrl.PopupControlID = Global.Protection.StringTable.Lookup(35823)
        __ctrl.TargetControlID = Global.Protection.StringTable.Lookup(35942)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Drag handle for the remove dialog: 62772 + 718 = 63490, the first offset inside the remove
    ''' panel.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelRemoveTicketDrag() As Panel
        Dim __ctrl As New Panel()
        Me.panelRemoveTicketDrag = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = Global.Protection.StringTable.Lookup(35973)
        Dim __parser As IParserAccessor = DirectCast(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(62772, 718, True))
        Return __ctrl
    End Function

    ''' <summary>
    ''' No ValidationGroup is set, so a click validates only validators in the default group. Every
    ''' validator built in this file has a named group.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmdTicketRemoveOK() As Button
        Dim __ctrl As New Button()
        Me.cmdTicketRemoveOK = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.CssClass = Global.Protection.StringTable.Lookup(20059)
        __ctrl.ID = Global.Protection.StringTable.Lookup(36016)
        ' Bold text, as on the rename OK button; both buttons take their label from key 20089.
        __ctrl.Font.Bold = True
        __ctrl.Text = Global.Protection.StringTable.Lookup(20089)
        __ctrl.Width = New Unit(96, UnitType.Pixel)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Its ID, key 36051, is the CancelControlID of ModalPopupRemoveTicket, so a click closes that
    ''' popup on the client.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmdTicketRemoveCancel() As Button
        Dim __ctrl As New Button()
        Me.cmdTicketRemoveCancel = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.CssClass = Global.Protection.StringTable.Lookup(20059)
        __ctrl.ID = Global.Protection.StringTable.Lookup(36051)
        __ctrl.Text = Global.Protection.StringTable.Lookup(23352)
        __ctrl.Width = New Unit(96, UnitType.Pixel)
        Return __ctrl
    End Function

    ''' <summary>
    ''' The remove dialog has no input fields. It holds only a drag handle, one 1737-length markup
    ''' slice and two buttons, so no validators or callouts are built for it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelRemoveTicket() As Panel
        Dim __ctrl As New Panel()
        Me.panelRemoveTicket = __ctrl
        ' TemplateControl is set on the three dialog panels and on the shadow and popup extenders,
        ' but not on their inner controls.
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = Global.Protection.StringTable.Lookup(36094)
        DirectCast(__ctrl, IAttributeAccessor).SetAttribute(Global.Protection.StringTable.Lookup(18887), Global.Protection.StringTable.Lookup(20119))
        __ctrl.BorderStyle = BorderStyle.Solid
        __ctrl.BorderWidth = New Unit(2, UnitType.Pixel)
        __ctrl.BorderColor = System.Drawing.Color.Gray
        Dim __parser As IParserAccessor = DirectCast(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(Global.Protection.StringTable.Lookup(34149)))
        Dim __ctrl1 As Panel = Me.__BuildControlpanelRemoveTicketDrag()
        __parser.AddParsedSubObject(__ctrl1)
        ' 63490 + 1737 = 65227, the offset of the slice between the two buttons.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(63490, 1737, True))
        Dim __ctrl2 As Button = Me.__BuildControlcmdTicketRemoveOK()
        __parser.AddParsedSubObject(__ctrl2)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(65227, 325, True))
        Dim __ctrl3 As Button = Me.__BuildControlcmdTicketRemoveCancel()
        __parser.AddParsedSubObject(__ctrl3)
        ' 65552 + 442 = 65994, the offset used by the variable dialog's drag panel.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(65552, 442, True))
        Return __ctrl
    End Function

    ''' <summary>
    ''' Half-opaque shadow behind the remove panel (ID key 36094).
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDropShadowExtender10() As Global.AjaxControlToolkit.DropShadowExtender
        Dim __ctrl As New Global.AjaxControlToolkit.DropShadowExtender()
        Me.DropShadowExtender10 = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = Global.Protection.StringTable.Lookup(36129)
        __ctrl.TargetControlID = Global.Protection.StringTable.Lookup(36094)
        __ctrl.Opacity = 0.5F
        Return __ctrl
    End Function

    ''' <summary>
    ''' Opens the remove panel (key 36094) from the control with ID key 36215. Of the three popups
    ''' here, only this one names a cancel control, cmdTicketRemoveCancel via key 36051.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlModalPopupRemoveTicket() As Global.AjaxControlToolkit.ModalPopupExtender
        Dim __ctrl As New Global.AjaxControlToolkit.ModalPopupExtender()
        Me.ModalPopupRemoveTicket = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = Global.Protection.StringTable.Lookup(36170)
        __ctrl.BackgroundCssClass = Global.Protection.StringTable.Lookup(20676)
        __ctrl.CancelControlID = Global.Protection.StringTable.Lookup(36051)
        __ctrl.PopupControlID = Global.Protection.StringTable.Lookup(36094)
        __ctrl.TargetControlID = Global.Protection.StringTable.Lookup(36215)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Drag handle for the variable dialog, again a single 718-length markup slice.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelVariableAddDrag() As Panel
        Dim __ctrl As New Panel()
        Me.panelVariableAddDrag = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = Global.Protection.StringTable.Lookup(36246)
        Dim __parser As IParserAccessor = DirectCast(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(65994, 718, True))
        Return __ctrl
    End Function

    ''' <summary>
    ''' Each list item sets Text and Value from the same key, so the posted value is identical to
    ''' the label shown.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control44() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Text = Global.Protection.StringTable.Lookup(12674)
        __ctrl.Value = Global.Protection.StringTable.Lookup(12674)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control45() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Text = Global.Protection.StringTable.Lookup(12691)
        __ctrl.Value = Global.Protection.StringTable.Lookup(12691)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control46() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Text = Global.Protection.StringTable.Lookup(12636)
        __ctrl.Value = Global.Protection.StringTable.Lookup(12636)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control47() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Text = Global.Protection.StringTable.Lookup(12716)
        __ctrl.Value = Global.Protection.StringTable.Lookup(12716)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control48() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Text = Global.Protection.StringTable.Lookup(12603)
        __ctrl.Value = Global.Protection.StringTable.Lookup(12603)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control49() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Text = Global.Protection.StringTable.Lookup(12756)
        __ctrl.Value = Global.Protection.StringTable.Lookup(12756)
        Return __ctrl
    End Function

    ''' <summary>
    ''' This seventh item is the only one marked Selected, so it is the choice shown on first
    ''' render.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control50() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Text = Global.Protection.StringTable.Lookup(12581)
        __ctrl.Value = Global.Protection.StringTable.Lookup(12581)
        __ctrl.Selected = True
        Return __ctrl
    End Function

    ''' <summary>
    ''' Fills the given collection with seven items in the order _control44 through _control50,
    ''' which is also their display order.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control43(ByVal __ctrl As ListItemCollection)
        Dim __ctrl1 As ListItem = Me.__BuildControl__control44()
        __ctrl.Add(__ctrl1)
        Dim __ctrl2 As ListItem = Me.__BuildControl__control45()
        __ctrl.Add(__ctrl2)
        Dim __ctrl3 As ListItem = Me.__BuildControl__control46()
        __ctrl.Add(__ctrl3)
        Dim __ctrl4 As ListItem = Me.__BuildControl__control47()
        __ctrl.Add(__ctrl4)
        Dim __ctrl5 As ListItem = Me.__BuildControl__control48()
        __ctrl.Add(__ctrl5)
        Dim __ctrl6 As ListItem = Me.__BuildControl__control49()
        __ctrl.Add(__ctrl6)
        Dim __ctrl7 As ListItem = Me.__BuildControl__control50()
        __ctrl.Add(__ctrl7)
    End Sub

    ''' <summary>
    ''' AutoPostBack makes every selection change submit the form, so the server sees the new type
    ''' before the dialog is confirmed.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmbVariableType() As DropDownList
        Dim __ctrl As New DropDownList()
        Me.cmbVariableType = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = Global.Protection.StringTable.Lookup(36287)
        __ctrl.AutoPostBack = True
        ' The items are added to the list's own Items collection instead of being returned.
        Me.__BuildControl__control43(__ctrl.Items)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Key 36318 is the ControlToValidate of both RequiredFieldValidator5 and
    ''' RegularExpressionValidator1.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtVariableName() As TextBox
        Dim __ctrl As New TextBox()
        Me.txtVariableName = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = Global.Protection.StringTable.Lookup(36318)
        __ctrl.Width = New Unit(250, UnitType.Pixel)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Required check for the variable name, in group 36396. Its callout is
    ''' ValidatorCalloutExtender4, which targets key 36349.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlRequiredFieldValidator5() As RequiredFieldValidator
        Dim __ctrl As New RequiredFieldValidator()
        Me.RequiredFieldValidator5 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = Global.Protection.StringTable.Lookup(36349)
        __ctrl.ErrorMessage = Global.Protection.StringTable.Lookup(22783)
        __ctrl.ControlToValidate = Global.Protection.StringTable.Lookup(36318)
        __ctrl.ValidationGroup = Global.Protection.StringTable.Lookup(36396)
        __ctrl.Display = ValidatorDisplay.None
        Return __ctrl
    End Function

    ''' <summary>
    ''' Pattern check on the variable name, in the same group 36396, with the pattern from key
    ''' 36525. It passes empty input, and the required validator covers that case.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlRegularExpressionValidator1() As RegularExpressionValidator
        Dim __ctrl As New RegularExpressionValidator()
        Me.RegularExpressionValidator1 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = Global.Protection.StringTable.Lookup(36419)
        __ctrl.ErrorMessage = Global.Protection.StringTable.Lookup(36474)
        __ctrl.ControlToValidate = Global.Protection.StringTable.Lookup(36318)
        __ctrl.ValidationGroup = Global.Protection.StringTable.Lookup(36396)
        __ctrl.Display = ValidatorDisplay.None
        __ctrl.ValidationExpression = Global.Protection.StringTable.Lookup(36525)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Targets key 36419, the regular expression validator; callouts pair with validators by ID,
    ''' not by matching numbers in their names.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlValidatorCalloutExtender1() As Global.AjaxControlToolkit.ValidatorCalloutExtender
        Dim __ctrl As New Global.AjaxControlToolkit.ValidatorCalloutExtender()
        Me.ValidatorCalloutExtender1 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = Global.Protection.StringTable.Lookup(36558)
        __ctrl.TargetControlID = Global.Protection.StringTable.Lookup(36419)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Targets key 36349, RequiredFieldValidator5, giving the required check its own popup message.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlValidatorCalloutExtender4() As Global.AjaxControlToolkit.ValidatorCalloutExtender
        Dim __ctrl As New Global.AjaxControlToolkit.ValidatorCalloutExtender()
        Me.ValidatorCalloutExtender4 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = Global.Protection.StringTable.Lookup(36609)
        __ctrl.TargetControlID = Global.Protection.StringTable.Lookup(36349)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Pre-filled with the text from key 12266, so the field already holds a value when the dialog
    ''' first renders.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtVariableWidth() As TextBox
        Dim __ctrl As New TextBox()
        Me.txtVariableWidth = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = Global.Protection.StringTable.Lookup(36660)
        __ctrl.Width = New Unit(250, UnitType.Pixel)
        __ctrl.Text = Global.Protection.StringTable.Lookup(12266)
        Return __ctrl
    End Function
End Class
End Namespace
