Option Strict On
Option Explicit On


Namespace ASP
Partial Public Class admin_aspx
    Inherits Global.Admin

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlAccountManagement() As Global.ComponentArt.Web.UI.PageView
        Dim ctrl As Global.ComponentArt.Web.UI.PageView = New Global.ComponentArt.Web.UI.PageView()
        Me.AccountManagement = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = PageStrings.Lookup(32293)
        Dim parser As Global.System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(PageStrings.Lookup(32328)))
        Dim newAccountPanel As Global.System.Web.UI.WebControls.Panel = Me.__BuildControlpanelNewAccount()
        parser.AddParsedSubObject(newAccountPanel)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(PageStrings.Lookup(32458)))
        Dim newAccountShadow As Global.AjaxControlToolkit.DropShadowExtender = Me.__BuildControlDropShadowExtender1()
        parser.AddParsedSubObject(newAccountShadow)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(PageStrings.Lookup(32458)))
        Dim newAccountPopup As Global.AjaxControlToolkit.ModalPopupExtender = Me.__BuildControlcmdAccountNew_ModalPopupExtender()
        parser.AddParsedSubObject(newAccountPopup)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(PageStrings.Lookup(32535)))
        Dim newPasswordPanel As Global.System.Web.UI.WebControls.Panel = Me.__BuildControlpanelNewPassword()
        parser.AddParsedSubObject(newPasswordPanel)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(PageStrings.Lookup(32458)))
        Dim newPasswordShadow As Global.AjaxControlToolkit.DropShadowExtender = Me.__BuildControlDropShadowExtender2()
        parser.AddParsedSubObject(newPasswordShadow)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(PageStrings.Lookup(32458)))
        Dim changePasswordPopup As Global.AjaxControlToolkit.ModalPopupExtender = Me.__BuildControlcmdAccountChangePassword_ModalPopupExtender()
        parser.AddParsedSubObject(changePasswordPopup)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(PageStrings.Lookup(32535)))
        Dim removeAccountPanel As Global.System.Web.UI.WebControls.Panel = Me.__BuildControlpanelRemoveAccount()
        parser.AddParsedSubObject(removeAccountPanel)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(PageStrings.Lookup(32458)))
        Dim removeAccountShadow As Global.AjaxControlToolkit.DropShadowExtender = Me.__BuildControlDropShadowExtender3()
        parser.AddParsedSubObject(removeAccountShadow)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(PageStrings.Lookup(32458)))
        Dim removeAccountPopup As Global.AjaxControlToolkit.ModalPopupExtender = Me.__BuildControlModalPopupRemoveAccount()
        parser.AddParsedSubObject(removeAccountPopup)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(PageStrings.Lookup(32535)))
        Dim saveAccountPanel As Global.System.Web.UI.WebControls.Panel = Me.__BuildControlpanelSaveAccount()
        parser.AddParsedSubObject(saveAccountPanel)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(PageStrings.Lookup(32458)))
        Dim saveAccountShadow As Global.AjaxControlToolkit.DropShadowExtender = Me.__BuildControlDropShadowExtender4()
        parser.AddParsedSubObject(saveAccountShadow)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(PageStrings.Lookup(32458)))
        Dim saveAccountPopup As Global.AjaxControlToolkit.ModalPopupExtender = Me.__BuildControlModalPopupSaveAccount()
        parser.AddParsedSubObject(saveAccountPopup)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(PageStrings.Lookup(32616)))
        Dim serverNewPanel As Global.System.Web.UI.WebControls.Panel = Me.__BuildControlpanelServerNew()
        parser.AddParsedSubObject(serverNewPanel)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(PageStrings.Lookup(32458)))
        Dim serverNewShadow As Global.AjaxControlToolkit.DropShadowExtender = Me.__BuildControlDropShadowExtender21()
        parser.AddParsedSubObject(serverNewShadow)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(PageStrings.Lookup(32458)))
        Dim serverNewPopup As Global.AjaxControlToolkit.ModalPopupExtender = Me.__BuildControlModalPopupExtender3()
        parser.AddParsedSubObject(serverNewPopup)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(PageStrings.Lookup(32535)))
        Dim serverDeletePanel As Global.System.Web.UI.WebControls.Panel = Me.__BuildControlpanelServerDelete()
        parser.AddParsedSubObject(serverDeletePanel)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(PageStrings.Lookup(32458)))
        Dim serverDeleteShadow As Global.AjaxControlToolkit.DropShadowExtender = Me.__BuildControlDropShadowExtender22()
        parser.AddParsedSubObject(serverDeleteShadow)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(PageStrings.Lookup(32458)))
        Dim serverDeletePopup As Global.AjaxControlToolkit.ModalPopupExtender = Me.__BuildControlModalPopupExtender4()
        parser.AddParsedSubObject(serverDeletePopup)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(48307, 692, True))
        Dim tabStrip As Global.ComponentArt.Web.UI.TabStrip = Me.__BuildControltabMain2()
        parser.AddParsedSubObject(tabStrip)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(PageStrings.Lookup(32701)))
        Dim accountTabs As Global.ComponentArt.Web.UI.MultiPage = Me.__BuildControlmultiPageAccountTabs()
        parser.AddParsedSubObject(accountTabs)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(48999, 366, True))
        Dim usersList As Global.System.Web.UI.WebControls.ListBox = Me.__BuildControllistUsers()
        parser.AddParsedSubObject(usersList)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(49365, 278, True))
        Dim accountNewButton As Global.System.Web.UI.WebControls.Button = Me.__BuildControlcmdAccountNew()
        parser.AddParsedSubObject(accountNewButton)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(PageStrings.Lookup(32814)))
        Dim accountRemoveButton As Global.System.Web.UI.WebControls.Button = Me.__BuildControlcmdAccountRemove()
        parser.AddParsedSubObject(accountRemoveButton)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(PageStrings.Lookup(32814)))
        Dim accountSaveButton As Global.System.Web.UI.WebControls.Button = Me.__BuildControlcmdAccountSave()
        parser.AddParsedSubObject(accountSaveButton)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(PageStrings.Lookup(32814)))
        Dim changePasswordButton As Global.System.Web.UI.WebControls.Button = Me.__BuildControlcmdAccountChangePassword()
        parser.AddParsedSubObject(changePasswordButton)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(PageStrings.Lookup(32814)))
        Dim accountUnlockButton As Global.System.Web.UI.WebControls.Button = Me.__BuildControlcmdAccountUnlock()
        parser.AddParsedSubObject(accountUnlockButton)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(PageStrings.Lookup(32814)))
        Dim enableCheckBox As Global.System.Web.UI.WebControls.CheckBox = Me.__BuildControlchkEnable()
        parser.AddParsedSubObject(enableCheckBox)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(PageStrings.Lookup(32814)))
        Dim accountInfoLiteral As Global.System.Web.UI.WebControls.Literal = Me.__BuildControllitAccountInfo()
        parser.AddParsedSubObject(accountInfoLiteral)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(PageStrings.Lookup(33044)))
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelNewTicketDrag() As Global.System.Web.UI.WebControls.Panel
        Dim ctrl As Global.System.Web.UI.WebControls.Panel = New Global.System.Web.UI.WebControls.Panel()
        Me.panelNewTicketDrag = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = PageStrings.Lookup(33510)
        Dim parser As Global.System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(49643, 720, True))
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtNewTicketName() As Global.System.Web.UI.WebControls.TextBox
        Dim ctrl As Global.System.Web.UI.WebControls.TextBox = New Global.System.Web.UI.WebControls.TextBox()
        Me.txtNewTicketName = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = PageStrings.Lookup(33547)
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(250.0, Global.System.Web.UI.WebControls.UnitType.Pixel)
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlRequiredFieldValidator3() As Global.System.Web.UI.WebControls.RequiredFieldValidator
        Dim ctrl As Global.System.Web.UI.WebControls.RequiredFieldValidator = New Global.System.Web.UI.WebControls.RequiredFieldValidator()
        Me.RequiredFieldValidator3 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = PageStrings.Lookup(33580)
        ctrl.ErrorMessage = PageStrings.Lookup(22783)
        ctrl.ControlToValidate = PageStrings.Lookup(33547)
        ctrl.ValidationGroup = PageStrings.Lookup(33627)
        ctrl.Display = Global.System.Web.UI.WebControls.ValidatorDisplay.None
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlValidatorCalloutExtender11() As Global.AjaxControlToolkit.ValidatorCalloutExtender
        Dim ctrl As Global.AjaxControlToolkit.ValidatorCalloutExtender = New Global.AjaxControlToolkit.ValidatorCalloutExtender()
        Me.ValidatorCalloutExtender11 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = PageStrings.Lookup(33646)
        ctrl.TargetControlID = PageStrings.Lookup(33580)
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlRegularExpressionValidator3() As Global.System.Web.UI.WebControls.RegularExpressionValidator
        Dim ctrl As Global.System.Web.UI.WebControls.RegularExpressionValidator = New Global.System.Web.UI.WebControls.RegularExpressionValidator()
        Me.RegularExpressionValidator3 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = PageStrings.Lookup(33699)
        ctrl.ErrorMessage = PageStrings.Lookup(33754)
        ctrl.ControlToValidate = PageStrings.Lookup(33547)
        ctrl.ValidationGroup = PageStrings.Lookup(33627)
        ctrl.Display = Global.System.Web.UI.WebControls.ValidatorDisplay.None
        ctrl.ValidationExpression = PageStrings.Lookup(33813)
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlValidatorCalloutExtender12() As Global.AjaxControlToolkit.ValidatorCalloutExtender
        Dim ctrl As Global.AjaxControlToolkit.ValidatorCalloutExtender = New Global.AjaxControlToolkit.ValidatorCalloutExtender()
        Me.ValidatorCalloutExtender12 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = PageStrings.Lookup(33854)
        ctrl.TargetControlID = PageStrings.Lookup(33699)
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtNewTicketDescription() As Global.System.Web.UI.WebControls.TextBox
        Dim ctrl As Global.System.Web.UI.WebControls.TextBox = New Global.System.Web.UI.WebControls.TextBox()
        Me.txtNewTicketDescription = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = PageStrings.Lookup(33907)
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(250.0, Global.System.Web.UI.WebControls.UnitType.Pixel)
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlRequiredFieldValidator4() As Global.System.Web.UI.WebControls.RequiredFieldValidator
        Dim ctrl As Global.System.Web.UI.WebControls.RequiredFieldValidator = New Global.System.Web.UI.WebControls.RequiredFieldValidator()
        Me.RequiredFieldValidator4 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = PageStrings.Lookup(33954)
        ctrl.ErrorMessage = PageStrings.Lookup(22783)
        ctrl.ControlToValidate = PageStrings.Lookup(33907)
        ctrl.ValidationGroup = PageStrings.Lookup(33627)
        ctrl.Display = Global.System.Web.UI.WebControls.ValidatorDisplay.None
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlValidatorCalloutExtender13() As Global.AjaxControlToolkit.ValidatorCalloutExtender
        Dim ctrl As Global.AjaxControlToolkit.ValidatorCalloutExtender = New Global.AjaxControlToolkit.ValidatorCalloutExtender()
        Me.ValidatorCalloutExtender13 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = PageStrings.Lookup(34001)
        ctrl.TargetControlID = PageStrings.Lookup(33954)
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmdAddTicketOK() As Global.System.Web.UI.WebControls.Button
        Dim ctrl As Global.System.Web.UI.WebControls.Button = New Global.System.Web.UI.WebControls.Button()
        Me.cmdAddTicketOK = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = PageStrings.Lookup(20059)
        ctrl.ID = PageStrings.Lookup(34054)
        ctrl.Font.Bold = True
        ctrl.Text = PageStrings.Lookup(20089)
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(96.0, Global.System.Web.UI.WebControls.UnitType.Pixel)
        ctrl.ValidationGroup = PageStrings.Lookup(33627)
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmdAddTicketCancel() As Global.System.Web.UI.WebControls.Button
        Dim ctrl As Global.System.Web.UI.WebControls.Button = New Global.System.Web.UI.WebControls.Button()
        Me.cmdAddTicketCancel = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = PageStrings.Lookup(20059)
        ctrl.ID = PageStrings.Lookup(34083)
        ctrl.Text = PageStrings.Lookup(23352)
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(96.0, Global.System.Web.UI.WebControls.UnitType.Pixel)
        ctrl.CausesValidation = False
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelNewTicket() As Global.System.Web.UI.WebControls.Panel
        Dim ctrl As Global.System.Web.UI.WebControls.Panel = New Global.System.Web.UI.WebControls.Panel()
        Me.panelNewTicket = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = PageStrings.Lookup(34120)
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute(PageStrings.Lookup(18887), PageStrings.Lookup(20119))
        ctrl.BorderStyle = Global.System.Web.UI.WebControls.BorderStyle.Solid
        ctrl.BorderWidth = New Global.System.Web.UI.WebControls.Unit(2.0, Global.System.Web.UI.WebControls.UnitType.Pixel)
        ctrl.BorderColor = Global.System.Drawing.Color.Gray
        Dim parser As Global.System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(PageStrings.Lookup(34149)))
        Dim dragPanel As Global.System.Web.UI.WebControls.Panel = Me.__BuildControlpanelNewTicketDrag()
        parser.AddParsedSubObject(dragPanel)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(50363, 1282, True))
        Dim nameTextBox As Global.System.Web.UI.WebControls.TextBox = Me.__BuildControltxtNewTicketName()
        parser.AddParsedSubObject(nameTextBox)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(PageStrings.Lookup(34250)))
        Dim nameRequired As Global.System.Web.UI.WebControls.RequiredFieldValidator = Me.__BuildControlRequiredFieldValidator3()
        parser.AddParsedSubObject(nameRequired)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(PageStrings.Lookup(34250)))
        Dim nameRequiredCallout As Global.AjaxControlToolkit.ValidatorCalloutExtender = Me.__BuildControlValidatorCalloutExtender11()
        parser.AddParsedSubObject(nameRequiredCallout)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(51645, 436, True))
        Dim namePattern As Global.System.Web.UI.WebControls.RegularExpressionValidator = Me.__BuildControlRegularExpressionValidator3()
        parser.AddParsedSubObject(namePattern)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(PageStrings.Lookup(34250)))
        Dim namePatternCallout As Global.AjaxControlToolkit.ValidatorCalloutExtender = Me.__BuildControlValidatorCalloutExtender12()
        parser.AddParsedSubObject(namePatternCallout)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(52081, 686, True))
        Dim descriptionTextBox As Global.System.Web.UI.WebControls.TextBox = Me.__BuildControltxtNewTicketDescription()
        parser.AddParsedSubObject(descriptionTextBox)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(PageStrings.Lookup(34250)))
        Dim descriptionRequired As Global.System.Web.UI.WebControls.RequiredFieldValidator = Me.__BuildControlRequiredFieldValidator4()
        parser.AddParsedSubObject(descriptionRequired)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(PageStrings.Lookup(34424)))
        Dim descriptionRequiredCallout As Global.AjaxControlToolkit.ValidatorCalloutExtender = Me.__BuildControlValidatorCalloutExtender13()
        parser.AddParsedSubObject(descriptionRequiredCallout)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(52767, 716, True))
        Dim okButton As Global.System.Web.UI.WebControls.Button = Me.__BuildControlcmdAddTicketOK()
        parser.AddParsedSubObject(okButton)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(53483, 325, True))
        Dim cancelButton As Global.System.Web.UI.WebControls.Button = Me.__BuildControlcmdAddTicketCancel()
        parser.AddParsedSubObject(cancelButton)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(53808, 442, True))
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDropShadowExtender7() As Global.AjaxControlToolkit.DropShadowExtender
        Dim ctrl As Global.AjaxControlToolkit.DropShadowExtender = New Global.AjaxControlToolkit.DropShadowExtender()
        Me.DropShadowExtender7 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = PageStrings.Lookup(34718)
        ctrl.TargetControlID = PageStrings.Lookup(34120)
        ctrl.Opacity = 0.5F
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlModalPopupAddTicket() As Global.AjaxControlToolkit.ModalPopupExtender
        Dim ctrl As Global.AjaxControlToolkit.ModalPopupExtender = New Global.AjaxControlToolkit.ModalPopupExtender()
        Me.ModalPopupAddTicket = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = PageStrings.Lookup(34757)
        ctrl.BackgroundCssClass = PageStrings.Lookup(20676)
        ctrl.CancelControlID = ""
        ctrl.PopupControlID = PageStrings.Lookup(34120)
        ctrl.TargetControlID = PageStrings.Lookup(34796)
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelCopyTicketDrag() As Global.System.Web.UI.WebControls.Panel
        Dim ctrl As Global.System.Web.UI.WebControls.Panel = New Global.System.Web.UI.WebControls.Panel()
        Me.panelCopyTicketDrag = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = PageStrings.Lookup(34821)
        Dim parser As Global.System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(54250, 716, True))
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtTicketCopyName() As Global.System.Web.UI.WebControls.TextBox
        Dim ctrl As Global.System.Web.UI.WebControls.TextBox = New Global.System.Web.UI.WebControls.TextBox()
        Me.txtTicketCopyName = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = PageStrings.Lookup(34860)
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(250.0, Global.System.Web.UI.WebControls.UnitType.Pixel)
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlRequiredFieldValidator9() As Global.System.Web.UI.WebControls.RequiredFieldValidator
        Dim ctrl As Global.System.Web.UI.WebControls.RequiredFieldValidator = New Global.System.Web.UI.WebControls.RequiredFieldValidator()
        Me.RequiredFieldValidator9 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = PageStrings.Lookup(34895)
        ctrl.ErrorMessage = PageStrings.Lookup(22783)
        ctrl.ControlToValidate = PageStrings.Lookup(34860)
        ctrl.ValidationGroup = PageStrings.Lookup(34942)
        ctrl.Display = Global.System.Web.UI.WebControls.ValidatorDisplay.None
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlValidatorCalloutExtender14() As Global.AjaxControlToolkit.ValidatorCalloutExtender
        Dim ctrl As Global.AjaxControlToolkit.ValidatorCalloutExtender = New Global.AjaxControlToolkit.ValidatorCalloutExtender()
        Me.ValidatorCalloutExtender14 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = PageStrings.Lookup(34963)
        ctrl.TargetControlID = PageStrings.Lookup(34895)
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlRegularExpressionValidator5() As Global.System.Web.UI.WebControls.RegularExpressionValidator
        Dim ctrl As Global.System.Web.UI.WebControls.RegularExpressionValidator = New Global.System.Web.UI.WebControls.RegularExpressionValidator()
        Me.RegularExpressionValidator5 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = PageStrings.Lookup(35016)
        ctrl.ErrorMessage = PageStrings.Lookup(33754)
        ctrl.ControlToValidate = PageStrings.Lookup(34860)
        ctrl.ValidationGroup = PageStrings.Lookup(34942)
        ctrl.Display = Global.System.Web.UI.WebControls.ValidatorDisplay.None
        ctrl.ValidationExpression = PageStrings.Lookup(33813)
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlValidatorCalloutExtender15() As Global.AjaxControlToolkit.ValidatorCalloutExtender
        Dim ctrl As Global.AjaxControlToolkit.ValidatorCalloutExtender = New Global.AjaxControlToolkit.ValidatorCalloutExtender()
        Me.ValidatorCalloutExtender15 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = PageStrings.Lookup(35071)
        ctrl.TargetControlID = PageStrings.Lookup(35016)
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtTicketCopyDescription() As Global.System.Web.UI.WebControls.TextBox
        Dim ctrl As Global.System.Web.UI.WebControls.TextBox = New Global.System.Web.UI.WebControls.TextBox()
        Me.txtTicketCopyDescription = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = PageStrings.Lookup(35124)
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(250.0, Global.System.Web.UI.WebControls.UnitType.Pixel)
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlRequiredFieldValidator10() As Global.System.Web.UI.WebControls.RequiredFieldValidator
        Dim ctrl As Global.System.Web.UI.WebControls.RequiredFieldValidator = New Global.System.Web.UI.WebControls.RequiredFieldValidator()
        Me.RequiredFieldValidator10 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = PageStrings.Lookup(35173)
        ctrl.ErrorMessage = PageStrings.Lookup(22783)
        ctrl.ControlToValidate = PageStrings.Lookup(35124)
        ctrl.ValidationGroup = PageStrings.Lookup(34942)
        ctrl.Display = Global.System.Web.UI.WebControls.ValidatorDisplay.None
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlValidatorCalloutExtender16() As Global.AjaxControlToolkit.ValidatorCalloutExtender
        Dim ctrl As Global.AjaxControlToolkit.ValidatorCalloutExtender = New Global.AjaxControlToolkit.ValidatorCalloutExtender()
        Me.ValidatorCalloutExtender16 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = PageStrings.Lookup(35222)
        ctrl.TargetControlID = PageStrings.Lookup(35173)
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmdTicketCopyOK() As Global.System.Web.UI.WebControls.Button
        Dim ctrl As Global.System.Web.UI.WebControls.Button = New Global.System.Web.UI.WebControls.Button()
        Me.cmdTicketCopyOK = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = PageStrings.Lookup(20059)
        ctrl.ID = PageStrings.Lookup(35275)
        ctrl.Font.Bold = True
        ctrl.Text = PageStrings.Lookup(20089)
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(96.0, Global.System.Web.UI.WebControls.UnitType.Pixel)
        ctrl.ValidationGroup = PageStrings.Lookup(34942)
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmdTicketCopyCancel() As Global.System.Web.UI.WebControls.Button
        Dim ctrl As Global.System.Web.UI.WebControls.Button = New Global.System.Web.UI.WebControls.Button()
        Me.cmdTicketCopyCancel = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = PageStrings.Lookup(20059)
        ctrl.ID = PageStrings.Lookup(35306)
        ctrl.Text = PageStrings.Lookup(23352)
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(96.0, Global.System.Web.UI.WebControls.UnitType.Pixel)
        ctrl.CausesValidation = False
        Return ctrl
    End Function

End Class
End Namespace
