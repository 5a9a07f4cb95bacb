Option Strict On
Option Explicit On


Namespace ASP
Partial Public Class admin_aspx
    Inherits Global.Admin

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelRemoveAccountDrag() As Global.System.Web.UI.WebControls.Panel
        Dim ctrl As New Global.System.Web.UI.WebControls.Panel()
        panelRemoveAccountDrag = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.B.f(24887)
        Dim parser As Global.System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(15499, 655, True))
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmdRemoveAccountOK() As Global.System.Web.UI.WebControls.Button
        Dim ctrl As New Global.System.Web.UI.WebControls.Button()
        cmdRemoveAccountOK = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = A.B.f(20059)
        ctrl.ID = A.B.f(24932)
        ctrl.Font.Bold = True
        ctrl.Text = A.B.f(20089)
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(96.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmdRemoveAccountCancel() As Global.System.Web.UI.WebControls.Button
        Dim ctrl As New Global.System.Web.UI.WebControls.Button()
        cmdRemoveAccountCancel = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = A.B.f(20059)
        ctrl.ID = A.B.f(24969)
        ctrl.Text = A.B.f(23352)
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(96.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelRemoveAccount() As Global.System.Web.UI.WebControls.Panel
        Dim ctrl As New Global.System.Web.UI.WebControls.Panel()
        panelRemoveAccount = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.B.f(25014)
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute(A.B.f(18887), A.B.f(20119))
        ctrl.BorderStyle = Global.System.Web.UI.WebControls.BorderStyle.Solid
        ctrl.BorderWidth = New Global.System.Web.UI.WebControls.Unit(2.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        ctrl.BorderColor = Global.System.Drawing.Color.Gray
        Dim parser As Global.System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(A.B.f(23396)))
        Dim dragPanel As Global.System.Web.UI.WebControls.Panel = __BuildControlpanelRemoveAccountDrag()
        parser.AddParsedSubObject(dragPanel)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(16154, 1602, True))
        Dim okButton As Global.System.Web.UI.WebControls.Button = __BuildControlcmdRemoveAccountOK()
        parser.AddParsedSubObject(okButton)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(17756, 301, True))
        Dim cancelButton As Global.System.Web.UI.WebControls.Button = __BuildControlcmdRemoveAccountCancel()
        parser.AddParsedSubObject(cancelButton)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(18057, 386, True))
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDropShadowExtender3() As Global.AjaxControlToolkit.DropShadowExtender
        Dim ctrl As New Global.AjaxControlToolkit.DropShadowExtender()
        DropShadowExtender3 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.B.f(25051)
        ctrl.TargetControlID = A.B.f(25014)
        ctrl.Opacity = 0.5F
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlModalPopupRemoveAccount() As Global.AjaxControlToolkit.ModalPopupExtender
        Dim ctrl As New Global.AjaxControlToolkit.ModalPopupExtender()
        ModalPopupRemoveAccount = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.B.f(25090)
        ctrl.BackgroundCssClass = A.B.f(20676)
        ctrl.CancelControlID = A.B.f(24969)
        ctrl.PopupControlID = A.B.f(25014)
        ctrl.TargetControlID = A.B.f(25137)
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelSaveAccountDrag() As Global.System.Web.UI.WebControls.Panel
        Dim ctrl As New Global.System.Web.UI.WebControls.Panel()
        panelSaveAccountDrag = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.B.f(25170)
        Dim parser As Global.System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(18443, 653, True))
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmdAccountSaveOK() As Global.System.Web.UI.WebControls.Button
        Dim ctrl As New Global.System.Web.UI.WebControls.Button()
        cmdAccountSaveOK = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = A.B.f(20059)
        ctrl.ID = A.B.f(25211)
        ctrl.Font.Bold = True
        ctrl.Text = A.B.f(20089)
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(96.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        ctrl.ValidationGroup = A.B.f(24263)
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmdAccountSaveCancel() As Global.System.Web.UI.WebControls.Button
        Dim ctrl As New Global.System.Web.UI.WebControls.Button()
        cmdAccountSaveCancel = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = A.B.f(20059)
        ctrl.ID = A.B.f(25244)
        ctrl.Text = A.B.f(23352)
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(96.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelSaveAccount() As Global.System.Web.UI.WebControls.Panel
        Dim ctrl As New Global.System.Web.UI.WebControls.Panel()
        panelSaveAccount = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.B.f(25285)
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute(A.B.f(18887), A.B.f(20119))
        ctrl.BorderStyle = Global.System.Web.UI.WebControls.BorderStyle.Solid
        ctrl.BorderWidth = New Global.System.Web.UI.WebControls.Unit(2.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        ctrl.BorderColor = Global.System.Drawing.Color.Gray
        Dim parser As Global.System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(A.B.f(23396)))
        Dim dragPanel As Global.System.Web.UI.WebControls.Panel = __BuildControlpanelSaveAccountDrag()
        parser.AddParsedSubObject(dragPanel)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(19096, 1600, True))
        Dim okButton As Global.System.Web.UI.WebControls.Button = __BuildControlcmdAccountSaveOK()
        parser.AddParsedSubObject(okButton)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(20696, 301, True))
        Dim cancelButton As Global.System.Web.UI.WebControls.Button = __BuildControlcmdAccountSaveCancel()
        parser.AddParsedSubObject(cancelButton)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(20997, 386, True))
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDropShadowExtender4() As Global.AjaxControlToolkit.DropShadowExtender
        Dim ctrl As New Global.AjaxControlToolkit.DropShadowExtender()
        DropShadowExtender4 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.B.f(25318)
        ctrl.TargetControlID = A.B.f(25285)
        ctrl.Opacity = 0.5F
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlModalPopupSaveAccount() As Global.AjaxControlToolkit.ModalPopupExtender
        Dim ctrl As New Global.AjaxControlToolkit.ModalPopupExtender()
        ModalPopupSaveAccount = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.B.f(25357)
        ctrl.BackgroundCssClass = A.B.f(20676)
        ctrl.CancelControlID = A.B.f(25244)
        ctrl.PopupControlID = A.B.f(25285)
        ctrl.TargetControlID = A.B.f(25400)
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanel9() As Global.System.Web.UI.WebControls.Panel
        Dim ctrl As New Global.System.Web.UI.WebControls.Panel()
        panel9 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.B.f(25429)
        Dim parser As Global.System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(21383, 651, True))
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtServerNewName() As Global.System.Web.UI.WebControls.TextBox
        Dim ctrl As New Global.System.Web.UI.WebControls.TextBox()
        txtServerNewName = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.B.f(25442)
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(250.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlRequiredFieldValidator19() As Global.System.Web.UI.WebControls.RequiredFieldValidator
        Dim ctrl As New Global.System.Web.UI.WebControls.RequiredFieldValidator()
        RequiredFieldValidator19 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.B.f(25475)
        ctrl.ErrorMessage = A.B.f(22783)
        ctrl.ControlToValidate = A.B.f(25442)
        ctrl.ValidationGroup = A.B.f(25524)
        ctrl.Display = Global.System.Web.UI.WebControls.ValidatorDisplay.None
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlValidatorCalloutExtender29() As Global.AjaxControlToolkit.ValidatorCalloutExtender
        Dim ctrl As New Global.AjaxControlToolkit.ValidatorCalloutExtender()
        ValidatorCalloutExtender29 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.B.f(25543)
        ctrl.TargetControlID = A.B.f(25475)
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmdServerNewOK() As Global.System.Web.UI.WebControls.Button
        Dim ctrl As New Global.System.Web.UI.WebControls.Button()
        cmdServerNewOK = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = A.B.f(20059)
        ctrl.ID = A.B.f(25596)
        ctrl.Font.Bold = True
        ctrl.Text = A.B.f(20089)
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(96.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        ctrl.ValidationGroup = A.B.f(25524)
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmdServerNewCancel() As Global.System.Web.UI.WebControls.Button
        Dim ctrl As New Global.System.Web.UI.WebControls.Button()
        cmdServerNewCancel = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = A.B.f(20059)
        ctrl.ID = A.B.f(25625)
        ctrl.Text = A.B.f(23352)
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(96.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        ctrl.CausesValidation = False
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelServerNew() As Global.System.Web.UI.WebControls.Panel
        Dim ctrl As New Global.System.Web.UI.WebControls.Panel()
        panelServerNew = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.B.f(25662)
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute(A.B.f(18887), A.B.f(20119))
        ctrl.BorderStyle = Global.System.Web.UI.WebControls.BorderStyle.Solid
        ctrl.BorderWidth = New Global.System.Web.UI.WebControls.Unit(2.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        ctrl.BorderColor = Global.System.Drawing.Color.Gray
        Dim parser As Global.System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(A.B.f(23396)))
        Dim dragPanel As Global.System.Web.UI.WebControls.Panel = __BuildControlpanel9()
        parser.AddParsedSubObject(dragPanel)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(22034, 1186, True))
        Dim nameBox As Global.System.Web.UI.WebControls.TextBox = __BuildControltxtServerNewName()
        parser.AddParsedSubObject(nameBox)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(A.B.f(23853)))
        Dim nameValidator As Global.System.Web.UI.WebControls.RequiredFieldValidator = __BuildControlRequiredFieldValidator19()
        parser.AddParsedSubObject(nameValidator)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(A.B.f(23853)))
        Dim nameCallout As Global.AjaxControlToolkit.ValidatorCalloutExtender = __BuildControlValidatorCalloutExtender29()
        parser.AddParsedSubObject(nameCallout)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(23220, 652, True))
        Dim okButton As Global.System.Web.UI.WebControls.Button = __BuildControlcmdServerNewOK()
        parser.AddParsedSubObject(okButton)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(23872, 301, True))
        Dim cancelButton As Global.System.Web.UI.WebControls.Button = __BuildControlcmdServerNewCancel()
        parser.AddParsedSubObject(cancelButton)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(24173, 386, True))
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDropShadowExtender21() As Global.AjaxControlToolkit.DropShadowExtender
        Dim ctrl As New Global.AjaxControlToolkit.DropShadowExtender()
        DropShadowExtender21 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.B.f(25691)
        ctrl.TargetControlID = A.B.f(25662)
        ctrl.Opacity = 0.5F
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlModalPopupExtender3() As Global.AjaxControlToolkit.ModalPopupExtender
        Dim ctrl As New Global.AjaxControlToolkit.ModalPopupExtender()
        ModalPopupExtender3 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.B.f(25732)
        ctrl.BackgroundCssClass = A.B.f(20676)
        ctrl.CancelControlID = A.B.f(25625)
        ctrl.PopupControlID = A.B.f(25662)
        ctrl.TargetControlID = A.B.f(25771)
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanel11() As Global.System.Web.UI.WebControls.Panel
        Dim ctrl As New Global.System.Web.UI.WebControls.Panel()
        panel11 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.B.f(25798)
        Dim parser As Global.System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(24559, 654, True))
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmdServerRemoveOK() As Global.System.Web.UI.WebControls.Button
        Dim ctrl As New Global.System.Web.UI.WebControls.Button()
        cmdServerRemoveOK = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = A.B.f(20059)
        ctrl.ID = A.B.f(25813)
        ctrl.Font.Bold = True
        ctrl.Text = A.B.f(20089)
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(96.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmdServerRemoveCancel() As Global.System.Web.UI.WebControls.Button
        Dim ctrl As New Global.System.Web.UI.WebControls.Button()
        cmdServerRemoveCancel = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = A.B.f(20059)
        ctrl.ID = A.B.f(25848)
        ctrl.Text = A.B.f(23352)
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(96.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelServerDelete() As Global.System.Web.UI.WebControls.Panel
        Dim ctrl As New Global.System.Web.UI.WebControls.Panel()
        panelServerDelete = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.B.f(25891)
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute(A.B.f(18887), A.B.f(20119))
        ctrl.BorderStyle = Global.System.Web.UI.WebControls.BorderStyle.Solid
        ctrl.BorderWidth = New Global.System.Web.UI.WebControls.Unit(2.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        ctrl.BorderColor = Global.System.Drawing.Color.Gray
        Dim parser As Global.System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(A.B.f(23396)))
        Dim dragPanel As Global.System.Web.UI.WebControls.Panel = __BuildControlpanel11()
        parser.AddParsedSubObject(dragPanel)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(25213, 1601, True))
        Dim okButton As Global.System.Web.UI.WebControls.Button = __BuildControlcmdServerRemoveOK()
        parser.AddParsedSubObject(okButton)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(26814, 301, True))
        Dim cancelButton As Global.System.Web.UI.WebControls.Button = __BuildControlcmdServerRemoveCancel()
        parser.AddParsedSubObject(cancelButton)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(27115, 386, True))
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDropShadowExtender22() As Global.AjaxControlToolkit.DropShadowExtender
        Dim ctrl As New Global.AjaxControlToolkit.DropShadowExtender()
        DropShadowExtender22 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.B.f(25926)
        ctrl.TargetControlID = A.B.f(25891)
        ctrl.Opacity = 0.5F
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlModalPopupExtender4() As Global.AjaxControlToolkit.ModalPopupExtender
        Dim ctrl As New Global.AjaxControlToolkit.ModalPopupExtender()
        ModalPopupExtender4 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.B.f(25967)
        ctrl.BackgroundCssClass = A.B.f(20676)
        ctrl.CancelControlID = A.B.f(25848)
        ctrl.PopupControlID = A.B.f(25891)
        ctrl.TargetControlID = A.B.f(26006)
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltabMain2() As Global.ComponentArt.Web.UI.TabStrip
        Dim ctrl As New Global.ComponentArt.Web.UI.TabStrip()
        tabMain2 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.B.f(26039)
        ctrl.AutoTheming = True
        ctrl.MultiPageId = A.B.f(26056)
        ctrl.CausesValidation = False
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblDaemons() As Global.System.Web.UI.WebControls.Label
        Dim ctrl As New Global.System.Web.UI.WebControls.Label()
        lblDaemons = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.B.f(26097)
        ctrl.Text = A.B.f(26118)
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlLabel1() As Global.System.Web.UI.WebControls.Label
        Dim ctrl As New Global.System.Web.UI.WebControls.Label()
        Label1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.B.f(26133)
        ctrl.Text = A.B.f(26146)
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control34() As Global.System.Web.UI.WebControls.ListItem
        Dim item As New Global.System.Web.UI.WebControls.ListItem()
        item.Text = A.B.f(1375)
        Return item
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control35() As Global.System.Web.UI.WebControls.ListItem
        Dim item As New Global.System.Web.UI.WebControls.ListItem()
        item.Text = A.B.f(2700)
        Return item
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control33(ByVal items As Global.System.Web.UI.WebControls.ListItemCollection)
        Dim firstItem As Global.System.Web.UI.WebControls.ListItem = __BuildControl__control34()
        items.Add(firstItem)
        Dim secondItem As Global.System.Web.UI.WebControls.ListItem = __BuildControl__control35()
        items.Add(secondItem)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllistSecGroups() As Global.System.Web.UI.WebControls.ListBox
        Dim ctrl As New Global.System.Web.UI.WebControls.ListBox()
        listSecGroups = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.B.f(26161)
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(150.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        ctrl.AutoPostBack = True
        Me.__BuildControl__control33(ctrl.Items)
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlchkAllowChangePassword() As Global.System.Web.UI.WebControls.CheckBox
        Dim ctrl As New Global.System.Web.UI.WebControls.CheckBox()
        chkAllowChangePassword = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.B.f(26188)
        ctrl.Text = A.B.f(1404)
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlchkAllowTracking() As Global.System.Web.UI.WebControls.CheckBox
        Dim ctrl As New Global.System.Web.UI.WebControls.CheckBox()
        chkAllowTracking = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.B.f(26233)
        ctrl.Text = A.B.f(26266)
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlchkAllowSearch() As Global.System.Web.UI.WebControls.CheckBox
        Dim ctrl As New Global.System.Web.UI.WebControls.CheckBox()
        chkAllowSearch = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.B.f(26293)
        ctrl.Text = A.B.f(26322)
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlchkAllowServices() As Global.System.Web.UI.WebControls.CheckBox
        Dim ctrl As New Global.System.Web.UI.WebControls.CheckBox()
        chkAllowServices = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.B.f(26345)
        ctrl.Text = A.B.f(26378)
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlchkAllowControlServices() As Global.System.Web.UI.WebControls.CheckBox
        Dim ctrl As New Global.System.Web.UI.WebControls.CheckBox()
        chkAllowControlServices = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.B.f(26403)
        ctrl.Text = A.B.f(26450)
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlchkJobTickets() As Global.System.Web.UI.WebControls.CheckBox
        Dim ctrl As New Global.System.Web.UI.WebControls.CheckBox()
        chkJobTickets = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = A.B.f(26481)
        ctrl.Text = A.B.f(26508)
        Return ctrl
    End Function

End Class
End Namespace
