Option Strict On
Option Explicit On


Namespace ASP
Partial Public Class admin_aspx
    Inherits Global.Admin

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control14(ByVal __ctrl As Global.System.Web.UI.Control)
        Dim __ctrl1 As Global.System.Web.UI.WebControls.Label
        Dim __ctrl2 As Global.System.Web.UI.WebControls.TextBox
        Dim __ctrl3 As Global.System.Web.UI.WebControls.RequiredFieldValidator
        Dim __ctrl4 As Global.AjaxControlToolkit.ValidatorCalloutExtender
        Dim __ctrl5 As Global.System.Web.UI.WebControls.Label
        Dim __ctrl6 As Global.System.Web.UI.WebControls.TextBox
        Dim __ctrl7 As Global.System.Web.UI.WebControls.RequiredFieldValidator
        Dim __ctrl8 As Global.AjaxControlToolkit.ValidatorCalloutExtender
        Dim __ctrl9 As Global.System.Web.UI.WebControls.Label
        Dim __ctrl10 As Global.System.Web.UI.WebControls.TextBox
        Dim __ctrl11 As Global.System.Web.UI.WebControls.RequiredFieldValidator
        Dim __ctrl12 As Global.AjaxControlToolkit.ValidatorCalloutExtender
        Dim __ctrl13 As Global.System.Web.UI.WebControls.Literal
        Dim __ctrl14 As Global.System.Web.UI.WebControls.CompareValidator
        Dim __ctrl15 As Global.AjaxControlToolkit.ValidatorCalloutExtender
        Dim __ctrl16 As Global.System.Web.UI.WebControls.Button
        Dim __parser As Global.System.Web.UI.IParserAccessor = __ctrl
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2667, 980, True))
        __ctrl1 = Me.__BuildControl__control15()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3647, 260, True))
        __ctrl2 = Me.__BuildControl__control16()
        __parser.AddParsedSubObject(__ctrl2)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(Global.StringProtection.EncodedStrings.GetString(21921)))
        __ctrl3 = Me.__BuildControl__control17()
        __parser.AddParsedSubObject(__ctrl3)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(Global.StringProtection.EncodedStrings.GetString(21921)))
        __ctrl4 = Me.__BuildControl__control18()
        __parser.AddParsedSubObject(__ctrl4)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3907, 418, True))
        __ctrl5 = Me.__BuildControl__control19()
        __parser.AddParsedSubObject(__ctrl5)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4325, 260, True))
        __ctrl6 = Me.__BuildControl__control20()
        __parser.AddParsedSubObject(__ctrl6)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(Global.StringProtection.EncodedStrings.GetString(21921)))
        __ctrl7 = Me.__BuildControl__control21()
        __parser.AddParsedSubObject(__ctrl7)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(Global.StringProtection.EncodedStrings.GetString(21921)))
        __ctrl8 = Me.__BuildControl__control22()
        __parser.AddParsedSubObject(__ctrl8)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4585, 418, True))
        __ctrl9 = Me.__BuildControl__control23()
        __parser.AddParsedSubObject(__ctrl9)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5003, 260, True))
        __ctrl10 = Me.__BuildControl__control24()
        __parser.AddParsedSubObject(__ctrl10)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(Global.StringProtection.EncodedStrings.GetString(21921)))
        __ctrl11 = Me.__BuildControl__control25()
        __parser.AddParsedSubObject(__ctrl11)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(Global.StringProtection.EncodedStrings.GetString(21921)))
        __ctrl12 = Me.__BuildControl__control26()
        __parser.AddParsedSubObject(__ctrl12)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5263, 453, True))
        __ctrl13 = Me.__BuildControl__control27()
        __parser.AddParsedSubObject(__ctrl13)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5716, 443, True))
        __ctrl14 = Me.__BuildControl__control28()
        __parser.AddParsedSubObject(__ctrl14)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(Global.StringProtection.EncodedStrings.GetString(21921)))
        __ctrl15 = Me.__BuildControl__control29()
        __parser.AddParsedSubObject(__ctrl15)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(6159, 596, True))
        __ctrl16 = Me.__BuildControl__control30()
        __parser.AddParsedSubObject(__ctrl16)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(6755, 498, True))
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control31(ByVal __ctrl As Global.System.Web.UI.Control)
        Dim __parser As Global.System.Web.UI.IParserAccessor = __ctrl
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7253, 511, True))
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlChangePassword1() As Global.System.Web.UI.WebControls.ChangePassword
        Dim __ctrl As Global.System.Web.UI.WebControls.ChangePassword = New Global.System.Web.UI.WebControls.ChangePassword()
        Me.ChangePassword1 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ChangePasswordTemplate = New Global.System.Web.UI.CompiledTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control14))
        __ctrl.SuccessTemplate = New Global.System.Web.UI.CompiledTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control31))
        __ctrl.ID = Global.StringProtection.EncodedStrings.GetString(20998)
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlChangeAdminPassword() As Global.ComponentArt.Web.UI.PageView
        Dim __ctrl As Global.ComponentArt.Web.UI.PageView = New Global.ComponentArt.Web.UI.PageView()
        Me.ChangeAdminPassword = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = Global.StringProtection.EncodedStrings.GetString(22087)
        Dim __ctrl1 As Global.System.Web.UI.WebControls.ChangePassword
        Dim __parser As Global.System.Web.UI.IParserAccessor = __ctrl
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7764, 321, True))
        __ctrl1 = Me.__BuildControlChangePassword1()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(Global.StringProtection.EncodedStrings.GetString(22126)))
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelNewAccountDrag() As Global.System.Web.UI.WebControls.Panel
        Dim __ctrl As Global.System.Web.UI.WebControls.Panel = New Global.System.Web.UI.WebControls.Panel()
        Me.panelNewAccountDrag = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = Global.StringProtection.EncodedStrings.GetString(22612)
        Dim __parser As Global.System.Web.UI.IParserAccessor = __ctrl
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8085, 652, True))
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblNewAccountText() As Global.System.Web.UI.WebControls.Label
        Dim __ctrl As Global.System.Web.UI.WebControls.Label = New Global.System.Web.UI.WebControls.Label()
        Me.lblNewAccountText = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = Global.StringProtection.EncodedStrings.GetString(22651)
        __ctrl.Text = Global.StringProtection.EncodedStrings.GetString(22686)
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtLoginName() As Global.System.Web.UI.WebControls.TextBox
        Dim __ctrl As Global.System.Web.UI.WebControls.TextBox = New Global.System.Web.UI.WebControls.TextBox()
        Me.txtLoginName = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = Global.StringProtection.EncodedStrings.GetString(22711)
        __ctrl.Width = New Global.System.Web.UI.WebControls.Unit(250.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlRequiredFieldValidator1() As Global.System.Web.UI.WebControls.RequiredFieldValidator
        Dim __ctrl As Global.System.Web.UI.WebControls.RequiredFieldValidator = New Global.System.Web.UI.WebControls.RequiredFieldValidator()
        Me.RequiredFieldValidator1 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = Global.StringProtection.EncodedStrings.GetString(22736)
        __ctrl.ErrorMessage = Global.StringProtection.EncodedStrings.GetString(22783)
        __ctrl.ControlToValidate = Global.StringProtection.EncodedStrings.GetString(22711)
        __ctrl.ValidationGroup = Global.StringProtection.EncodedStrings.GetString(22840)
        __ctrl.Display = Global.System.Web.UI.WebControls.ValidatorDisplay.None
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlRegularExpressionValidator2() As Global.System.Web.UI.WebControls.RegularExpressionValidator
        Dim __ctrl As Global.System.Web.UI.WebControls.RegularExpressionValidator = New Global.System.Web.UI.WebControls.RegularExpressionValidator()
        Me.RegularExpressionValidator2 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = Global.StringProtection.EncodedStrings.GetString(22861)
        __ctrl.ErrorMessage = Global.StringProtection.EncodedStrings.GetString(22916)
        __ctrl.ControlToValidate = Global.StringProtection.EncodedStrings.GetString(22711)
        __ctrl.ValidationGroup = Global.StringProtection.EncodedStrings.GetString(22840)
        __ctrl.ValidationExpression = Global.StringProtection.EncodedStrings.GetString(23015)
        __ctrl.Display = Global.System.Web.UI.WebControls.ValidatorDisplay.None
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlValidatorCalloutExtender2() As Global.AjaxControlToolkit.ValidatorCalloutExtender
        Dim __ctrl As Global.AjaxControlToolkit.ValidatorCalloutExtender = New Global.AjaxControlToolkit.ValidatorCalloutExtender()
        Me.ValidatorCalloutExtender2 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = Global.StringProtection.EncodedStrings.GetString(23090)
        __ctrl.TargetControlID = Global.StringProtection.EncodedStrings.GetString(22861)
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlValidatorCalloutExtender5() As Global.AjaxControlToolkit.ValidatorCalloutExtender
        Dim __ctrl As Global.AjaxControlToolkit.ValidatorCalloutExtender = New Global.AjaxControlToolkit.ValidatorCalloutExtender()
        Me.ValidatorCalloutExtender5 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = Global.StringProtection.EncodedStrings.GetString(23141)
        __ctrl.TargetControlID = Global.StringProtection.EncodedStrings.GetString(22736)
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblNewAccount() As Global.System.Web.UI.WebControls.Label
        Dim __ctrl As Global.System.Web.UI.WebControls.Label = New Global.System.Web.UI.WebControls.Label()
        Me.lblNewAccount = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = Global.StringProtection.EncodedStrings.GetString(23192)
        __ctrl.Text = Global.StringProtection.EncodedStrings.GetString(23219)
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmdAccountNewOk() As Global.System.Web.UI.WebControls.Button
        Dim __ctrl As Global.System.Web.UI.WebControls.Button = New Global.System.Web.UI.WebControls.Button()
        Me.cmdAccountNewOk = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.CssClass = Global.StringProtection.EncodedStrings.GetString(20059)
        __ctrl.ID = Global.StringProtection.EncodedStrings.GetString(23282)
        __ctrl.Font.Bold = True
        __ctrl.Text = Global.StringProtection.EncodedStrings.GetString(20089)
        __ctrl.Width = New Global.System.Web.UI.WebControls.Unit(96.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.ValidationGroup = Global.StringProtection.EncodedStrings.GetString(22840)
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmdAccountNewCancel() As Global.System.Web.UI.WebControls.Button
        Dim __ctrl As Global.System.Web.UI.WebControls.Button = New Global.System.Web.UI.WebControls.Button()
        Me.cmdAccountNewCancel = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.CssClass = Global.StringProtection.EncodedStrings.GetString(20059)
        __ctrl.ID = Global.StringProtection.EncodedStrings.GetString(23313)
        __ctrl.Text = Global.StringProtection.EncodedStrings.GetString(23352)
        __ctrl.Width = New Global.System.Web.UI.WebControls.Unit(96.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.CausesValidation = False
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelNewAccount() As Global.System.Web.UI.WebControls.Panel
        Dim __ctrl As Global.System.Web.UI.WebControls.Panel = New Global.System.Web.UI.WebControls.Panel()
        Me.panelNewAccount = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = Global.StringProtection.EncodedStrings.GetString(23365)
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute(Global.StringProtection.EncodedStrings.GetString(18887), Global.StringProtection.EncodedStrings.GetString(20119))
        __ctrl.BorderStyle = Global.System.Web.UI.WebControls.BorderStyle.Solid
        Dim __ctrl1 As Global.System.Web.UI.WebControls.Panel
        Dim __ctrl2 As Global.System.Web.UI.WebControls.Label
        Dim __ctrl3 As Global.System.Web.UI.WebControls.TextBox
        Dim __ctrl4 As Global.System.Web.UI.WebControls.RequiredFieldValidator
        Dim __ctrl5 As Global.System.Web.UI.WebControls.RegularExpressionValidator
        Dim __ctrl6 As Global.AjaxControlToolkit.ValidatorCalloutExtender
        Dim __ctrl7 As Global.AjaxControlToolkit.ValidatorCalloutExtender
        Dim __ctrl8 As Global.System.Web.UI.WebControls.Label
        Dim __ctrl9 As Global.System.Web.UI.WebControls.Button
        Dim __ctrl10 As Global.System.Web.UI.WebControls.Button
        Dim __parser As Global.System.Web.UI.IParserAccessor
        __ctrl.BorderWidth = New Global.System.Web.UI.WebControls.Unit(2.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.BorderColor = Global.System.Drawing.Color.Gray
        __parser = __ctrl
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(Global.StringProtection.EncodedStrings.GetString(23396)))
        __ctrl1 = Me.__BuildControlpanelNewAccountDrag()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8737, 988, True))
        __ctrl2 = Me.__BuildControllblNewAccountText()
        __parser.AddParsedSubObject(__ctrl2)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(Global.StringProtection.EncodedStrings.GetString(23481)))
        __ctrl3 = Me.__BuildControltxtLoginName()
        __parser.AddParsedSubObject(__ctrl3)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(Global.StringProtection.EncodedStrings.GetString(23853)))
        __ctrl4 = Me.__BuildControlRequiredFieldValidator1()
        __parser.AddParsedSubObject(__ctrl4)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(Global.StringProtection.EncodedStrings.GetString(23853)))
        __ctrl5 = Me.__BuildControlRegularExpressionValidator2()
        __parser.AddParsedSubObject(__ctrl5)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(Global.StringProtection.EncodedStrings.GetString(23853)))
        __ctrl6 = Me.__BuildControlValidatorCalloutExtender2()
        __parser.AddParsedSubObject(__ctrl6)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(Global.StringProtection.EncodedStrings.GetString(23853)))
        __ctrl7 = Me.__BuildControlValidatorCalloutExtender5()
        __parser.AddParsedSubObject(__ctrl7)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(9725, 283, True))
        __ctrl8 = Me.__BuildControllblNewAccount()
        __parser.AddParsedSubObject(__ctrl8)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(10008, 508, True))
        __ctrl9 = Me.__BuildControlcmdAccountNewOk()
        __parser.AddParsedSubObject(__ctrl9)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(10516, 301, True))
        __ctrl10 = Me.__BuildControlcmdAccountNewCancel()
        __parser.AddParsedSubObject(__ctrl10)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(10817, 386, True))
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDropShadowExtender1() As Global.AjaxControlToolkit.DropShadowExtender
        Dim __ctrl As Global.AjaxControlToolkit.DropShadowExtender = New Global.AjaxControlToolkit.DropShadowExtender()
        Me.DropShadowExtender1 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = Global.StringProtection.EncodedStrings.GetString(24011)
        __ctrl.TargetControlID = Global.StringProtection.EncodedStrings.GetString(23365)
        __ctrl.Opacity = 0.5F
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmdAccountNew_ModalPopupExtender() As Global.AjaxControlToolkit.ModalPopupExtender
        Dim __ctrl As Global.AjaxControlToolkit.ModalPopupExtender = New Global.AjaxControlToolkit.ModalPopupExtender()
        Me.cmdAccountNew_ModalPopupExtender = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = Global.StringProtection.EncodedStrings.GetString(24050)
        __ctrl.BackgroundCssClass = Global.StringProtection.EncodedStrings.GetString(20676)
        __ctrl.CancelControlID = Global.StringProtection.EncodedStrings.GetString(23313)
        __ctrl.PopupControlID = Global.StringProtection.EncodedStrings.GetString(23365)
        __ctrl.TargetControlID = Global.StringProtection.EncodedStrings.GetString(24115)
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelNewPasswordDrag() As Global.System.Web.UI.WebControls.Panel
        Dim __ctrl As Global.System.Web.UI.WebControls.Panel = New Global.System.Web.UI.WebControls.Panel()
        Me.panelNewPasswordDrag = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = Global.StringProtection.EncodedStrings.GetString(24142)
        Dim __parser As Global.System.Web.UI.IParserAccessor = __ctrl
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(11203, 653, True))
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtNewPassword1() As Global.System.Web.UI.WebControls.TextBox
        Dim __ctrl As Global.System.Web.UI.WebControls.TextBox = New Global.System.Web.UI.WebControls.TextBox()
        Me.txtNewPassword1 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = Global.StringProtection.EncodedStrings.GetString(24183)
        __ctrl.Width = New Global.System.Web.UI.WebControls.Unit(80.0R, Global.System.Web.UI.WebControls.UnitType.Percentage)
        __ctrl.TextMode = Global.System.Web.UI.WebControls.TextBoxMode.Password
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlRequiredFieldValidator35() As Global.System.Web.UI.WebControls.RequiredFieldValidator
        Dim __ctrl As Global.System.Web.UI.WebControls.RequiredFieldValidator = New Global.System.Web.UI.WebControls.RequiredFieldValidator()
        Me.RequiredFieldValidator35 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = Global.StringProtection.EncodedStrings.GetString(24214)
        __ctrl.ControlToValidate = Global.StringProtection.EncodedStrings.GetString(24183)
        __ctrl.ErrorMessage = Global.StringProtection.EncodedStrings.GetString(22783)
        __ctrl.ValidationGroup = Global.StringProtection.EncodedStrings.GetString(24263)
        __ctrl.Display = Global.System.Web.UI.WebControls.ValidatorDisplay.None
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlValidatorCalloutExtender8() As Global.AjaxControlToolkit.ValidatorCalloutExtender
        Dim __ctrl As Global.AjaxControlToolkit.ValidatorCalloutExtender = New Global.AjaxControlToolkit.ValidatorCalloutExtender()
        Me.ValidatorCalloutExtender8 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = Global.StringProtection.EncodedStrings.GetString(24292)
        __ctrl.TargetControlID = Global.StringProtection.EncodedStrings.GetString(24214)
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtNewPassword2() As Global.System.Web.UI.WebControls.TextBox
        Dim __ctrl As Global.System.Web.UI.WebControls.TextBox = New Global.System.Web.UI.WebControls.TextBox()
        Me.txtNewPassword2 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = Global.StringProtection.EncodedStrings.GetString(24343)
        __ctrl.Width = New Global.System.Web.UI.WebControls.Unit(80.0R, Global.System.Web.UI.WebControls.UnitType.Percentage)
        __ctrl.TextMode = Global.System.Web.UI.WebControls.TextBoxMode.Password
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlRequiredFieldValidator2() As Global.System.Web.UI.WebControls.RequiredFieldValidator
        Dim __ctrl As Global.System.Web.UI.WebControls.RequiredFieldValidator = New Global.System.Web.UI.WebControls.RequiredFieldValidator()
        Me.RequiredFieldValidator2 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = Global.StringProtection.EncodedStrings.GetString(24374)
        __ctrl.ControlToValidate = Global.StringProtection.EncodedStrings.GetString(24343)
        __ctrl.ErrorMessage = Global.StringProtection.EncodedStrings.GetString(22783)
        __ctrl.ValidationGroup = Global.StringProtection.EncodedStrings.GetString(24263)
        __ctrl.Display = Global.System.Web.UI.WebControls.ValidatorDisplay.None
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlValidatorCalloutExtender9() As Global.AjaxControlToolkit.ValidatorCalloutExtender
        Dim __ctrl As Global.AjaxControlToolkit.ValidatorCalloutExtender = New Global.AjaxControlToolkit.ValidatorCalloutExtender()
        Me.ValidatorCalloutExtender9 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = Global.StringProtection.EncodedStrings.GetString(24421)
        __ctrl.TargetControlID = Global.StringProtection.EncodedStrings.GetString(24374)
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlCompareValidator1() As Global.System.Web.UI.WebControls.CompareValidator
        Dim __ctrl As Global.System.Web.UI.WebControls.CompareValidator = New Global.System.Web.UI.WebControls.CompareValidator()
        Me.CompareValidator1 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = Global.StringProtection.EncodedStrings.GetString(24472)
        __ctrl.ErrorMessage = Global.StringProtection.EncodedStrings.GetString(24507)
        __ctrl.ControlToCompare = Global.StringProtection.EncodedStrings.GetString(24183)
        __ctrl.ControlToValidate = Global.StringProtection.EncodedStrings.GetString(24343)
        __ctrl.ValidationGroup = Global.StringProtection.EncodedStrings.GetString(24263)
        __ctrl.Display = Global.System.Web.UI.WebControls.ValidatorDisplay.None
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlValidatorCalloutExtender10() As Global.AjaxControlToolkit.ValidatorCalloutExtender
        Dim __ctrl As Global.AjaxControlToolkit.ValidatorCalloutExtender = New Global.AjaxControlToolkit.ValidatorCalloutExtender()
        Me.ValidatorCalloutExtender10 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = Global.StringProtection.EncodedStrings.GetString(24552)
        __ctrl.TargetControlID = Global.StringProtection.EncodedStrings.GetString(24472)
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmdNewPasswordOk() As Global.System.Web.UI.WebControls.Button
        Dim __ctrl As Global.System.Web.UI.WebControls.Button = New Global.System.Web.UI.WebControls.Button()
        Me.cmdNewPasswordOk = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.CssClass = Global.StringProtection.EncodedStrings.GetString(20059)
        __ctrl.ID = Global.StringProtection.EncodedStrings.GetString(24605)
        __ctrl.Font.Bold = True
        __ctrl.Text = Global.StringProtection.EncodedStrings.GetString(20089)
        __ctrl.Width = New Global.System.Web.UI.WebControls.Unit(96.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.ValidationGroup = Global.StringProtection.EncodedStrings.GetString(24263)
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmdNewPasswordCancel() As Global.System.Web.UI.WebControls.Button
        Dim __ctrl As Global.System.Web.UI.WebControls.Button = New Global.System.Web.UI.WebControls.Button()
        Me.cmdNewPasswordCancel = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.CssClass = Global.StringProtection.EncodedStrings.GetString(20059)
        __ctrl.ID = Global.StringProtection.EncodedStrings.GetString(24638)
        __ctrl.Text = Global.StringProtection.EncodedStrings.GetString(23352)
        __ctrl.Width = New Global.System.Web.UI.WebControls.Unit(96.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelNewPassword() As Global.System.Web.UI.WebControls.Panel
        Dim __ctrl As Global.System.Web.UI.WebControls.Panel = New Global.System.Web.UI.WebControls.Panel()
        Me.panelNewPassword = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = Global.StringProtection.EncodedStrings.GetString(24679)
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute(Global.StringProtection.EncodedStrings.GetString(18887), Global.StringProtection.EncodedStrings.GetString(20119))
        __ctrl.BorderStyle = Global.System.Web.UI.WebControls.BorderStyle.Solid
        Dim __ctrl1 As Global.System.Web.UI.WebControls.Panel
        Dim __ctrl2 As Global.System.Web.UI.WebControls.Button
        Dim __ctrl3 As Global.System.Web.UI.WebControls.Button
        Dim __ctrl4 As Global.System.Web.UI.WebControls.TextBox
        Dim __ctrl5 As Global.System.Web.UI.WebControls.RequiredFieldValidator
        Dim __ctrl6 As Global.AjaxControlToolkit.ValidatorCalloutExtender
        Dim __ctrl7 As Global.System.Web.UI.WebControls.TextBox
        Dim __ctrl8 As Global.System.Web.UI.WebControls.RequiredFieldValidator
        Dim __ctrl9 As Global.AjaxControlToolkit.ValidatorCalloutExtender
        Dim __ctrl10 As Global.System.Web.UI.WebControls.CompareValidator
        Dim __ctrl11 As Global.AjaxControlToolkit.ValidatorCalloutExtender
        Dim __parser As Global.System.Web.UI.IParserAccessor
        __ctrl.BorderWidth = New Global.System.Web.UI.WebControls.Unit(2.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.BorderColor = Global.System.Drawing.Color.Gray
        __parser = __ctrl
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(Global.StringProtection.EncodedStrings.GetString(23396)))
        __ctrl1 = Me.__BuildControlpanelNewPasswordDrag()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(11856, 1183, True))
        __ctrl4 = Me.__BuildControltxtNewPassword1()
        __parser.AddParsedSubObject(__ctrl4)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(Global.StringProtection.EncodedStrings.GetString(23853)))
        __ctrl5 = Me.__BuildControlRequiredFieldValidator35()
        __parser.AddParsedSubObject(__ctrl5)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(Global.StringProtection.EncodedStrings.GetString(23853)))
        __ctrl6 = Me.__BuildControlValidatorCalloutExtender8()
        __parser.AddParsedSubObject(__ctrl6)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(13039, 630, True))
        __ctrl7 = Me.__BuildControltxtNewPassword2()
        __parser.AddParsedSubObject(__ctrl7)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(Global.StringProtection.EncodedStrings.GetString(23853)))
        __ctrl8 = Me.__BuildControlRequiredFieldValidator2()
        __parser.AddParsedSubObject(__ctrl8)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(Global.StringProtection.EncodedStrings.GetString(23853)))
        __ctrl9 = Me.__BuildControlValidatorCalloutExtender9()
        __parser.AddParsedSubObject(__ctrl9)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(13669, 491, True))
        __ctrl10 = Me.__BuildControlCompareValidator1()
        __parser.AddParsedSubObject(__ctrl10)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(Global.StringProtection.EncodedStrings.GetString(23853)))
        __ctrl11 = Me.__BuildControlValidatorCalloutExtender10()
        __parser.AddParsedSubObject(__ctrl11)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(14160, 652, True))
        __ctrl2 = Me.__BuildControlcmdNewPasswordOk()
        __parser.AddParsedSubObject(__ctrl2)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(14812, 301, True))
        __ctrl3 = Me.__BuildControlcmdNewPasswordCancel()
        __parser.AddParsedSubObject(__ctrl3)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(15113, 386, True))
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDropShadowExtender2() As Global.AjaxControlToolkit.DropShadowExtender
        Dim __ctrl As Global.AjaxControlToolkit.DropShadowExtender = New Global.AjaxControlToolkit.DropShadowExtender()
        Me.DropShadowExtender2 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = Global.StringProtection.EncodedStrings.GetString(24712)
        __ctrl.TargetControlID = Global.StringProtection.EncodedStrings.GetString(24679)
        __ctrl.Opacity = 0.5F
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmdAccountChangePassword_ModalPopupExtender() As Global.AjaxControlToolkit.ModalPopupExtender
        Dim __ctrl As Global.AjaxControlToolkit.ModalPopupExtender = New Global.AjaxControlToolkit.ModalPopupExtender()
        Me.cmdAccountChangePassword_ModalPopupExtender = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = Global.StringProtection.EncodedStrings.GetString(24751)
        __ctrl.BackgroundCssClass = Global.StringProtection.EncodedStrings.GetString(20676)
        __ctrl.CancelControlID = Global.StringProtection.EncodedStrings.GetString(24638)
        __ctrl.PopupControlID = Global.StringProtection.EncodedStrings.GetString(24679)
        __ctrl.TargetControlID = Global.StringProtection.EncodedStrings.GetString(24838)
        Return __ctrl
    End Function
End Class
End Namespace
