Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class admin_aspx
    Inherits Global.Admin

    <DebuggerNonUserCode()>
    Private Function __BuildControlcmdVariableAddCancel() As Button
        Dim result As Button
        Dim ctrl As New Button()
        cmdVariableAddCancel = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = StringTable.Lookup(20059)
        ctrl.ID = StringTable.Lookup(38609)
        ctrl.Text = StringTable.Lookup(23352)
        ctrl.Width = New Unit(96.0R, UnitType.Pixel)
        ctrl.CausesValidation = False
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlpanelVariableAdd() As Panel
        Dim result As Panel
        Dim ctrl As New Panel()
        panelVariableAdd = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Lookup(38650)
        CType(ctrl, IAttributeAccessor).SetAttribute(StringTable.Lookup(18887), StringTable.Lookup(20119))
        ctrl.BorderStyle = BorderStyle.Solid
        ctrl.BorderWidth = New Unit(2.0R, UnitType.Pixel)
        ctrl.BorderColor = System.Drawing.Color.Gray
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(34149)))
        Dim dragPanel As Panel = __BuildControlpanelVariableAddDrag()
        parser.AddParsedSubObject(dragPanel)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(84895, 1122, True))
        Dim typeList As DropDownList = __BuildControlcmbVariableType()
        parser.AddParsedSubObject(typeList)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(86017, 656, True))
        Dim nameBox As TextBox = __BuildControltxtVariableName()
        parser.AddParsedSubObject(nameBox)
        parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(34250)))
        Dim nameRequired As RequiredFieldValidator = __BuildControlRequiredFieldValidator5()
        parser.AddParsedSubObject(nameRequired)
        parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(34250)))
        Dim namePattern As RegularExpressionValidator = __BuildControlRegularExpressionValidator1()
        parser.AddParsedSubObject(namePattern)
        parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(34250)))
        Dim nameRequiredCallout As Global.AjaxControlToolkit.ValidatorCalloutExtender = __BuildControlValidatorCalloutExtender1()
        parser.AddParsedSubObject(nameRequiredCallout)
        parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(34250)))
        Dim namePatternCallout As Global.AjaxControlToolkit.ValidatorCalloutExtender = __BuildControlValidatorCalloutExtender4()
        parser.AddParsedSubObject(namePatternCallout)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(86673, 601, True))
        Dim widthBox As TextBox = __BuildControltxtVariableWidth()
        parser.AddParsedSubObject(widthBox)
        parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(34250)))
        Dim widthRequired As RequiredFieldValidator = __BuildControlRequiredFieldValidator11()
        parser.AddParsedSubObject(widthRequired)
        parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(34250)))
        Dim widthCallout As Global.AjaxControlToolkit.ValidatorCalloutExtender = __BuildControlValidatorCalloutExtender3()
        parser.AddParsedSubObject(widthCallout)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(87274, 600, True))
        Dim captionBox As TextBox = __BuildControltxtVariableCaption()
        parser.AddParsedSubObject(captionBox)
        parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(34250)))
        Dim captionRequired As RequiredFieldValidator = __BuildControlRequiredFieldValidator6()
        parser.AddParsedSubObject(captionRequired)
        parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(34250)))
        Dim captionCallout As Global.AjaxControlToolkit.ValidatorCalloutExtender = __BuildControlValidatorCalloutExtender6()
        parser.AddParsedSubObject(captionCallout)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(87874, 596, True))
        Dim helpBox As TextBox = __BuildControltxtVariableHelp()
        parser.AddParsedSubObject(helpBox)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(88470, 656, True))
        Dim optionsPanel As Panel = __BuildControlpanel2()
        parser.AddParsedSubObject(optionsPanel)
        parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(34250)))
        Dim datePickerPanel As Panel = __BuildControlpanelDatePicker()
        parser.AddParsedSubObject(datePickerPanel)
        parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(34250)))
        Dim mandatoryPanel As Panel = __BuildControlpanelMandatory()
        parser.AddParsedSubObject(mandatoryPanel)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(89126, 476, True))
        Dim textboxPanel As Panel = __BuildControlpanelTextbox()
        parser.AddParsedSubObject(textboxPanel)
        parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(38683)))
        Dim listboxPanel As Panel = __BuildControlpanelListbox()
        parser.AddParsedSubObject(listboxPanel)
        parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(38683)))
        Dim dropdownPanel As Panel = __BuildControlpanelDropdownlist()
        parser.AddParsedSubObject(dropdownPanel)
        parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(38683)))
        Dim checkboxListPanel As Panel = __BuildControlpanelCheckboxList()
        parser.AddParsedSubObject(checkboxListPanel)
        parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(38683)))
        Dim textareaPanel As Panel = __BuildControlpanelTextarea()
        parser.AddParsedSubObject(textareaPanel)
        parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(38683)))
        Dim fileUploadPanel As Panel = __BuildControlpanelFileUpload()
        parser.AddParsedSubObject(fileUploadPanel)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(89602, 718, True))
        Dim okButton As Button = __BuildControlcmdVariableAddOK()
        parser.AddParsedSubObject(okButton)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(90320, 325, True))
        Dim cancelButton As Button = __BuildControlcmdVariableAddCancel()
        parser.AddParsedSubObject(cancelButton)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(90645, 442, True))
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlDropShadowExtender11() As Global.AjaxControlToolkit.DropShadowExtender
        Dim result As Global.AjaxControlToolkit.DropShadowExtender
        Dim ctrl As New Global.AjaxControlToolkit.DropShadowExtender()
        DropShadowExtender11 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Lookup(38861)
        ctrl.TargetControlID = StringTable.Lookup(38650)
        ctrl.Opacity = 0.5F
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlModalPopupVariableAdd() As Global.AjaxControlToolkit.ModalPopupExtender
        Dim result As Global.AjaxControlToolkit.ModalPopupExtender
        Dim ctrl As New Global.AjaxControlToolkit.ModalPopupExtender()
        ModalPopupVariableAdd = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Lookup(38902)
        ctrl.BackgroundCssClass = StringTable.Lookup(20676)
        ctrl.CancelControlID = ""
        ctrl.PopupControlID = StringTable.Lookup(38650)
        ctrl.TargetControlID = StringTable.Lookup(38945)
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlpanelVariableRemoveDrag() As Panel
        Dim result As Panel
        Dim ctrl As New Panel()
        panelVariableRemoveDrag = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Lookup(38974)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(91087, 720, True))
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlcmdVariableRemoveOK() As Button
        Dim result As Button
        Dim ctrl As New Button()
        cmdVariableRemoveOK = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = StringTable.Lookup(20059)
        ctrl.ID = StringTable.Lookup(39021)
        ctrl.Font.Bold = True
        ctrl.Text = StringTable.Lookup(20089)
        ctrl.Width = New Unit(96.0R, UnitType.Pixel)
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlcmdVariableRemoveCancel() As Button
        Dim result As Button
        Dim ctrl As New Button()
        cmdVariableRemoveCancel = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = StringTable.Lookup(20059)
        ctrl.ID = StringTable.Lookup(39060)
        ctrl.Text = StringTable.Lookup(23352)
        ctrl.Width = New Unit(96.0R, UnitType.Pixel)
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlpanelVariableRemove() As Panel
        Dim result As Panel
        Dim ctrl As New Panel()
        panelVariableRemove = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Lookup(39107)
        CType(ctrl, IAttributeAccessor).SetAttribute(StringTable.Lookup(18887), StringTable.Lookup(20119))
        ctrl.BorderStyle = BorderStyle.Solid
        ctrl.BorderWidth = New Unit(2.0R, UnitType.Pixel)
        ctrl.BorderColor = System.Drawing.Color.Gray
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(34149)))
        Dim dragPanel As Panel = __BuildControlpanelVariableRemoveDrag()
        parser.AddParsedSubObject(dragPanel)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(91807, 1739, True))
        Dim okButton As Button = __BuildControlcmdVariableRemoveOK()
        parser.AddParsedSubObject(okButton)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(93546, 325, True))
        Dim cancelButton As Button = __BuildControlcmdVariableRemoveCancel()
        parser.AddParsedSubObject(cancelButton)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(93871, 442, True))
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlDropShadowExtender12() As Global.AjaxControlToolkit.DropShadowExtender
        Dim result As Global.AjaxControlToolkit.DropShadowExtender
        Dim ctrl As New Global.AjaxControlToolkit.DropShadowExtender()
        DropShadowExtender12 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Lookup(39146)
        ctrl.TargetControlID = StringTable.Lookup(39107)
        ctrl.Opacity = 0.5F
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlModalPopupVariableRemove() As Global.AjaxControlToolkit.ModalPopupExtender
        Dim result As Global.AjaxControlToolkit.ModalPopupExtender
        Dim ctrl As New Global.AjaxControlToolkit.ModalPopupExtender()
        ModalPopupVariableRemove = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Lookup(39187)
        ctrl.BackgroundCssClass = StringTable.Lookup(20676)
        ctrl.CancelControlID = StringTable.Lookup(39060)
        ctrl.PopupControlID = StringTable.Lookup(39107)
        ctrl.TargetControlID = StringTable.Lookup(39236)
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllbTickets() As ListBox
        Dim result As ListBox
        Dim ctrl As New ListBox()
        lbTickets = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Lookup(39271)
        ctrl.AutoPostBack = True
        ctrl.Width = New Unit(350.0R, UnitType.Pixel)
        ctrl.Height = New Unit(500.0R, UnitType.Pixel)
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlcmdTicketAdd() As Button
        Dim result As Button
        Dim ctrl As New Button()
        cmdTicketAdd = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = StringTable.Lookup(20059)
        ctrl.ID = StringTable.Lookup(34796)
        ctrl.Enabled = True
        ctrl.Text = StringTable.Lookup(10611)
        CType(ctrl, IAttributeAccessor).SetAttribute(StringTable.Lookup(18887), StringTable.Lookup(32046))
        ctrl.CausesValidation = False
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlcmdTicketRemove() As Button
        Dim result As Button
        Dim ctrl As New Button()
        cmdTicketRemove = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = StringTable.Lookup(20059)
        ctrl.ID = StringTable.Lookup(36215)
        ctrl.Enabled = False
        ctrl.Text = StringTable.Lookup(11610)
        CType(ctrl, IAttributeAccessor).SetAttribute(StringTable.Lookup(18887), StringTable.Lookup(32046))
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlcmdTicketEdit() As Button
        Dim result As Button
        Dim ctrl As New Button()
        cmdTicketEdit = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = StringTable.Lookup(20059)
        ctrl.ID = StringTable.Lookup(39290)
        ctrl.Enabled = False
        ctrl.Text = StringTable.Lookup(10808)
        CType(ctrl, IAttributeAccessor).SetAttribute(StringTable.Lookup(18887), StringTable.Lookup(32046))
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlcmdTicketRename() As Button
        Dim result As Button
        Dim ctrl As New Button()
        cmdTicketRename = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = StringTable.Lookup(20059)
        ctrl.ID = StringTable.Lookup(35942)
        ctrl.Enabled = False
        ctrl.Text = StringTable.Lookup(13157)
        CType(ctrl, IAttributeAccessor).SetAttribute(StringTable.Lookup(18887), StringTable.Lookup(32046))
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlcmdTicketCopy() As Button
        Dim result As Button
        Dim ctrl As New Button()
        cmdTicketCopy = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = StringTable.Lookup(20059)
        ctrl.ID = StringTable.Lookup(35456)
        ctrl.Enabled = False
        ctrl.Text = StringTable.Lookup(13361)
        CType(ctrl, IAttributeAccessor).SetAttribute(StringTable.Lookup(18887), StringTable.Lookup(32046))
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlchkTicketEnabled() As CheckBox
        Dim result As CheckBox
        Dim ctrl As New CheckBox()
        chkTicketEnabled = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Lookup(39317)
        ctrl.Text = StringTable.Lookup(32249)
        ctrl.AutoPostBack = True
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlchkTicketInteractive() As CheckBox
        Dim result As CheckBox
        Dim ctrl As New CheckBox()
        chkTicketInteractive = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Lookup(39350)
        ctrl.Text = StringTable.Lookup(39391)
        ctrl.AutoPostBack = True
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllbVariables() As ListBox
        Dim result As ListBox
        Dim ctrl As New ListBox()
        lbVariables = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Lookup(39414)
        ctrl.Height = New Unit(500.0R, UnitType.Pixel)
        ctrl.SelectionMode = ListSelectionMode.Single
        ctrl.Width = New Unit(350.0R, UnitType.Pixel)
        ctrl.AutoPostBack = True
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlcmdVariableAdd() As Button
        Dim result As Button
        Dim ctrl As New Button()
        cmdVariableAdd = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = StringTable.Lookup(20059)
        ctrl.ID = StringTable.Lookup(38945)
        ctrl.Enabled = False
        ctrl.Text = StringTable.Lookup(12903)
        CType(ctrl, IAttributeAccessor).SetAttribute(StringTable.Lookup(18887), StringTable.Lookup(32046))
        ctrl.CausesValidation = False
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlcmdVariableRemove() As Button
        Dim result As Button
        Dim ctrl As New Button()
        cmdVariableRemove = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = StringTable.Lookup(20059)
        ctrl.ID = StringTable.Lookup(39236)
        ctrl.Enabled = False
        ctrl.Text = StringTable.Lookup(12416)
        CType(ctrl, IAttributeAccessor).SetAttribute(StringTable.Lookup(18887), StringTable.Lookup(32046))
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlcmdVariableEdit() As Button
        Dim result As Button
        Dim ctrl As New Button()
        cmdVariableEdit = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = StringTable.Lookup(20059)
        ctrl.ID = StringTable.Lookup(39437)
        ctrl.Enabled = False
        ctrl.Text = StringTable.Lookup(12989)
        CType(ctrl, IAttributeAccessor).SetAttribute(StringTable.Lookup(18887), StringTable.Lookup(32046))
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlcmdVariableSort() As Button
        Dim result As Button
        Dim ctrl As New Button()
        cmdVariableSort = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = StringTable.Lookup(20059)
        ctrl.ID = StringTable.Lookup(39468)
        ctrl.Enabled = False
        ctrl.Text = StringTable.Lookup(13445)
        CType(ctrl, IAttributeAccessor).SetAttribute(StringTable.Lookup(18887), StringTable.Lookup(32046))
        ctrl.OnClientClick = StringTable.Lookup(39499)
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlcmdVariablesMoveUP() As Button
        Dim result As Button
        Dim ctrl As New Button()
        cmdVariablesMoveUP = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = StringTable.Lookup(20059)
        ctrl.ID = StringTable.Lookup(39626)
        ctrl.Enabled = False
        ctrl.Text = StringTable.Lookup(13474)
        CType(ctrl, IAttributeAccessor).SetAttribute(StringTable.Lookup(18887), StringTable.Lookup(32046))
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlcmdVariablesMoveDOWN() As Button
        Dim result As Button
        Dim ctrl As New Button()
        cmdVariablesMoveDOWN = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = StringTable.Lookup(20059)
        ctrl.ID = StringTable.Lookup(39663)
        ctrl.Enabled = False
        ctrl.Text = StringTable.Lookup(13489)
        CType(ctrl, IAttributeAccessor).SetAttribute(StringTable.Lookup(18887), StringTable.Lookup(32046))
        result = ctrl
        Return result
    End Function

End Class
End Namespace
