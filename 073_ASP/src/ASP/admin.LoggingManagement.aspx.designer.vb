Namespace ASP
Partial Public Class admin_aspx
    Inherits Global.Admin

    Private Function __BuildControlValidatorCalloutExtender7() As Global.AjaxControlToolkit.ValidatorCalloutExtender
        Dim __ctrl As Global.AjaxControlToolkit.ValidatorCalloutExtender

        __ctrl = New Global.AjaxControlToolkit.ValidatorCalloutExtender

        Me.ValidatorCalloutExtender7 = __ctrl

        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "ValidatorCalloutExtender7"
        __ctrl.TargetControlID = "RequiredFieldValidator7"

        Return __ctrl
    End Function

    Private Function __BuildControltxtLSnewServerLoggingPath() As Global.System.Web.UI.WebControls.TextBox
        Dim __ctrl As Global.System.Web.UI.WebControls.TextBox

        __ctrl = New Global.System.Web.UI.WebControls.TextBox

        Me.txtLSnewServerLoggingPath = __ctrl

        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "txtLSnewServerLoggingPath"
        __ctrl.Width = New Global.System.Web.UI.WebControls.Unit(250, Global.System.Web.UI.WebControls.UnitType.Pixel)

        Return __ctrl
    End Function

    Private Function __BuildControlRequiredFieldValidator18() As Global.System.Web.UI.WebControls.RequiredFieldValidator
        Dim __ctrl As Global.System.Web.UI.WebControls.RequiredFieldValidator

        __ctrl = New Global.System.Web.UI.WebControls.RequiredFieldValidator

        Me.RequiredFieldValidator18 = __ctrl

        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "RequiredFieldValidator18"
        __ctrl.ErrorMessage = "Logging Path Value Is Required"
        __ctrl.ControlToValidate = "txtLSnewServerLoggingPath"
        __ctrl.ValidationGroup = "New Server"
        __ctrl.Display = Global.System.Web.UI.WebControls.ValidatorDisplay.None

        Return __ctrl
    End Function

    Private Function __BuildControlValidatorCalloutExtender28() As Global.AjaxControlToolkit.ValidatorCalloutExtender
        Dim __ctrl As Global.AjaxControlToolkit.ValidatorCalloutExtender

        __ctrl = New Global.AjaxControlToolkit.ValidatorCalloutExtender

        Me.ValidatorCalloutExtender28 = __ctrl

        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "ValidatorCalloutExtender28"
        __ctrl.TargetControlID = "RequiredFieldValidator18"

        Return __ctrl
    End Function

    Private Function __BuildControltxtLSnewServerUsername() As Global.System.Web.UI.WebControls.TextBox
        Dim __ctrl As Global.System.Web.UI.WebControls.TextBox

        __ctrl = New Global.System.Web.UI.WebControls.TextBox

        Me.txtLSnewServerUsername = __ctrl

        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "txtLSnewServerUsername"
        __ctrl.Width = New Global.System.Web.UI.WebControls.Unit(250, Global.System.Web.UI.WebControls.UnitType.Pixel)

        Return __ctrl
    End Function

    Private Function __BuildControltxtLSnewServerPassword() As Global.System.Web.UI.WebControls.TextBox
        Dim __ctrl As Global.System.Web.UI.WebControls.TextBox

        __ctrl = New Global.System.Web.UI.WebControls.TextBox

        Me.txtLSnewServerPassword = __ctrl

        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "txtLSnewServerPassword"
        __ctrl.Width = New Global.System.Web.UI.WebControls.Unit(250, Global.System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.TextMode = Global.System.Web.UI.WebControls.TextBoxMode.Password

        Return __ctrl
    End Function

    Private Function __BuildControlcmdLSnewServerOK() As Global.System.Web.UI.WebControls.Button
        Dim __ctrl As Global.System.Web.UI.WebControls.Button

        __ctrl = New Global.System.Web.UI.WebControls.Button

        Me.cmdLSnewServerOK = __ctrl

        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.CssClass = "Button"
        __ctrl.ID = "cmdLSnewServerOK"
        __ctrl.Font.Bold = True
        __ctrl.Text = "Save"
        __ctrl.Width = New Global.System.Web.UI.WebControls.Unit(96, Global.System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.ValidationGroup = "New Server"

        Return __ctrl
    End Function

    Private Function __BuildControlcmdLSnewServerCancel() As Global.System.Web.UI.WebControls.Button
        Dim __ctrl As Global.System.Web.UI.WebControls.Button

        __ctrl = New Global.System.Web.UI.WebControls.Button

        Me.cmdLSnewServerCancel = __ctrl

        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.CssClass = "Button"
        __ctrl.ID = "cmdLSnewServerCancel"
        __ctrl.Text = "Cancel"
        __ctrl.Width = New Global.System.Web.UI.WebControls.Unit(96, Global.System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.CausesValidation = False

        Return __ctrl
    End Function

    Private Function __BuildControlpanelLSnewItem() As Global.System.Web.UI.WebControls.Panel
        Dim __ctrl As Global.System.Web.UI.WebControls.Panel

        __ctrl = New Global.System.Web.UI.WebControls.Panel

        Me.panelLSnewItem = __ctrl

        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "panelLSnewItem"
        __ctrl.Attributes("style") = "DISPLAY: none"
        __ctrl.BorderStyle = Global.System.Web.UI.WebControls.BorderStyle.Solid
        __ctrl.BorderWidth = New Global.System.Web.UI.WebControls.Unit(2, Global.System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.BorderColor = Global.System.Drawing.Color.Gray
        Dim __parser As Global.System.Web.UI.IParserAccessor = __ctrl

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                                <table width=""100%"">" & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                            "))
        Dim panel7 As Global.System.Web.UI.WebControls.Panel = __BuildControlpanel7()
        __parser.AddParsedSubObject(panel7)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(123448, 1282, True))
        Dim txtLSnewServerName As Global.System.Web.UI.WebControls.TextBox = __BuildControltxtLSnewServerName()
        __parser.AddParsedSubObject(txtLSnewServerName)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                                    "))
        Dim RequiredFieldValidator7 As Global.System.Web.UI.WebControls.RequiredFieldValidator = __BuildControlRequiredFieldValidator7()
        __parser.AddParsedSubObject(RequiredFieldValidator7)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                                    "))
        Dim ValidatorCalloutExtender7 As Global.AjaxControlToolkit.ValidatorCalloutExtender = __BuildControlValidatorCalloutExtender7()
        __parser.AddParsedSubObject(ValidatorCalloutExtender7)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(124730, 680, True))
        Dim txtLSnewServerLoggingPath As Global.System.Web.UI.WebControls.TextBox = __BuildControltxtLSnewServerLoggingPath()
        __parser.AddParsedSubObject(txtLSnewServerLoggingPath)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                                    "))
        Dim RequiredFieldValidator18 As Global.System.Web.UI.WebControls.RequiredFieldValidator = __BuildControlRequiredFieldValidator18()
        __parser.AddParsedSubObject(RequiredFieldValidator18)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                                    "))
        Dim ValidatorCalloutExtender28 As Global.AjaxControlToolkit.ValidatorCalloutExtender = __BuildControlValidatorCalloutExtender28()
        __parser.AddParsedSubObject(ValidatorCalloutExtender28)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(125410, 688, True))
        Dim txtLSnewServerUsername As Global.System.Web.UI.WebControls.TextBox = __BuildControltxtLSnewServerUsername()
        __parser.AddParsedSubObject(txtLSnewServerUsername)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(126098, 688, True))
        Dim txtLSnewServerPassword As Global.System.Web.UI.WebControls.TextBox = __BuildControltxtLSnewServerPassword()
        __parser.AddParsedSubObject(txtLSnewServerPassword)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(126786, 716, True))
        Dim cmdLSnewServerOK As Global.System.Web.UI.WebControls.Button = __BuildControlcmdLSnewServerOK()
        __parser.AddParsedSubObject(cmdLSnewServerOK)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(127502, 325, True))
        Dim cmdLSnewServerCancel As Global.System.Web.UI.WebControls.Button = __BuildControlcmdLSnewServerCancel()
        __parser.AddParsedSubObject(cmdLSnewServerCancel)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(127827, 442, True))

        Return __ctrl
    End Function

    Private Function __BuildControlDropShadowExtender19() As Global.AjaxControlToolkit.DropShadowExtender
        Dim __ctrl As Global.AjaxControlToolkit.DropShadowExtender

        __ctrl = New Global.AjaxControlToolkit.DropShadowExtender

        Me.DropShadowExtender19 = __ctrl

        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "DropShadowExtender19"
        __ctrl.TargetControlID = "panelLSnewItem"
        __ctrl.Opacity = CType(0.5, Single)

        Return __ctrl
    End Function

    Private Function __BuildControlModalPopupAddLoggingServer() As Global.AjaxControlToolkit.ModalPopupExtender
        Dim __ctrl As Global.AjaxControlToolkit.ModalPopupExtender

        __ctrl = New Global.AjaxControlToolkit.ModalPopupExtender

        Me.ModalPopupAddLoggingServer = __ctrl

        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "ModalPopupAddLoggingServer"
        __ctrl.BackgroundCssClass = "ModifiedPopupBackground"
        __ctrl.CancelControlID = ""
        __ctrl.PopupControlID = "panelLSnewItem"
        __ctrl.TargetControlID = "cmdLSaddItem"

        Return __ctrl
    End Function

    Private Function __BuildControlpanel8() As Global.System.Web.UI.WebControls.Panel
        Dim __ctrl As Global.System.Web.UI.WebControls.Panel

        __ctrl = New Global.System.Web.UI.WebControls.Panel

        Me.panel8 = __ctrl

        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "panel8"
        Dim __parser As Global.System.Web.UI.IParserAccessor = __ctrl

        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(128269, 716, True))

        Return __ctrl
    End Function

    Private Function __BuildControlcmdLSremoveItemOK() As Global.System.Web.UI.WebControls.Button
        Dim __ctrl As Global.System.Web.UI.WebControls.Button

        __ctrl = New Global.System.Web.UI.WebControls.Button

        Me.cmdLSremoveItemOK = __ctrl

        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.CssClass = "Button"
        __ctrl.ID = "cmdLSremoveItemOK"
        __ctrl.Font.Bold = True
        __ctrl.Text = "Save"
        __ctrl.Width = New Global.System.Web.UI.WebControls.Unit(96, Global.System.Web.UI.WebControls.UnitType.Pixel)

        Return __ctrl
    End Function

    Private Function __BuildControlcmdLSremoveItemCancel() As Global.System.Web.UI.WebControls.Button
        Dim __ctrl As Global.System.Web.UI.WebControls.Button

        __ctrl = New Global.System.Web.UI.WebControls.Button

        Me.cmdLSremoveItemCancel = __ctrl

        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.CssClass = "Button"
        __ctrl.ID = "cmdLSremoveItemCancel"
        __ctrl.Text = "Cancel"
        __ctrl.Width = New Global.System.Web.UI.WebControls.Unit(96, Global.System.Web.UI.WebControls.UnitType.Pixel)

        Return __ctrl
    End Function

    Private Function __BuildControlpanelLSRemoveItem() As Global.System.Web.UI.WebControls.Panel
        Dim __ctrl As Global.System.Web.UI.WebControls.Panel

        __ctrl = New Global.System.Web.UI.WebControls.Panel

        Me.panelLSRemoveItem = __ctrl

        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "panelLSRemoveItem"
        __ctrl.Attributes("style") = "DISPLAY: none"
        __ctrl.BorderStyle = Global.System.Web.UI.WebControls.BorderStyle.Solid
        __ctrl.BorderWidth = New Global.System.Web.UI.WebControls.Unit(2, Global.System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.BorderColor = Global.System.Drawing.Color.Gray
        Dim __parser As Global.System.Web.UI.IParserAccessor = __ctrl

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                                <table width=""100%"">" & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                            "))
        Dim panel8 As Global.System.Web.UI.WebControls.Panel = __BuildControlpanel8()
        __parser.AddParsedSubObject(panel8)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(128985, 1735, True))
        Dim cmdLSremoveItemOK As Global.System.Web.UI.WebControls.Button = __BuildControlcmdLSremoveItemOK()
        __parser.AddParsedSubObject(cmdLSremoveItemOK)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(130720, 325, True))
        Dim cmdLSremoveItemCancel As Global.System.Web.UI.WebControls.Button = __BuildControlcmdLSremoveItemCancel()
        __parser.AddParsedSubObject(cmdLSremoveItemCancel)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(131045, 442, True))

        Return __ctrl
    End Function

    Private Function __BuildControlDropShadowExtender20() As Global.AjaxControlToolkit.DropShadowExtender
        Dim __ctrl As Global.AjaxControlToolkit.DropShadowExtender

        __ctrl = New Global.AjaxControlToolkit.DropShadowExtender

        Me.DropShadowExtender20 = __ctrl

        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "DropShadowExtender20"
        __ctrl.TargetControlID = "panelLSRemoveItem"
        __ctrl.Opacity = CType(0.5, Single)

        Return __ctrl
    End Function

    Private Function __BuildControlModalPopupLSremoveItem() As Global.AjaxControlToolkit.ModalPopupExtender
        Dim __ctrl As Global.AjaxControlToolkit.ModalPopupExtender

        __ctrl = New Global.AjaxControlToolkit.ModalPopupExtender

        Me.ModalPopupLSremoveItem = __ctrl

        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "ModalPopupLSremoveItem"
        __ctrl.BackgroundCssClass = "ModifiedPopupBackground"
        __ctrl.CancelControlID = "cmdLSremoveItemCancel"
        __ctrl.PopupControlID = "panelLSRemoveItem"
        __ctrl.TargetControlID = "cmdLSremoveItem"

        Return __ctrl
    End Function

    Private Function __BuildControllistLoggingServers() As Global.System.Web.UI.WebControls.ListBox
        Dim __ctrl As Global.System.Web.UI.WebControls.ListBox

        __ctrl = New Global.System.Web.UI.WebControls.ListBox

        Me.listLoggingServers = __ctrl

        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "listLoggingServers"
        __ctrl.AutoPostBack = True
        __ctrl.Width = New Global.System.Web.UI.WebControls.Unit(250, Global.System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Height = New Global.System.Web.UI.WebControls.Unit(400, Global.System.Web.UI.WebControls.UnitType.Pixel)

        Return __ctrl
    End Function

    Private Function __BuildControlcmdLSaddItem() As Global.System.Web.UI.WebControls.Button
        Dim __ctrl As Global.System.Web.UI.WebControls.Button

        __ctrl = New Global.System.Web.UI.WebControls.Button

        Me.cmdLSaddItem = __ctrl

        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.CssClass = "Button"
        __ctrl.ID = "cmdLSaddItem"
        __ctrl.Enabled = True
        __ctrl.Text = "New"
        __ctrl.Attributes("style") = "WIDTH: 64px; HEIGHT: 23px"
        __ctrl.CausesValidation = False

        Return __ctrl
    End Function

    Private Function __BuildControlcmdLSremoveItem() As Global.System.Web.UI.WebControls.Button
        Dim __ctrl As Global.System.Web.UI.WebControls.Button

        __ctrl = New Global.System.Web.UI.WebControls.Button

        Me.cmdLSremoveItem = __ctrl

        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.CssClass = "Button"
        __ctrl.ID = "cmdLSremoveItem"
        __ctrl.Enabled = False
        __ctrl.Text = "Remove"
        __ctrl.Attributes("style") = "WIDTH: 64px; HEIGHT: 23px"

        Return __ctrl
    End Function

    Private Function __BuildControlcmdLSeditItem() As Global.System.Web.UI.WebControls.Button
        Dim __ctrl As Global.System.Web.UI.WebControls.Button

        __ctrl = New Global.System.Web.UI.WebControls.Button

        Me.cmdLSeditItem = __ctrl

        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.CssClass = "Button"
        __ctrl.ID = "cmdLSeditItem"
        __ctrl.Enabled = False
        __ctrl.Text = "Edit"
        __ctrl.Attributes("style") = "WIDTH: 64px; HEIGHT: 23px"

        Return __ctrl
    End Function

    Private Sub __BuildControl__control52(ByVal __ctrl As Global.System.Web.UI.Control)
        Dim __parser As Global.System.Web.UI.IParserAccessor = __ctrl

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "                                    <br />" & Global.Microsoft.VisualBasic.ChrW(10) & "                                    <br />" & Global.Microsoft.VisualBasic.ChrW(10) & "                                    <br />" & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                               "))
        Dim panelLSnewItem As Global.System.Web.UI.WebControls.Panel = __BuildControlpanelLSnewItem()
        __parser.AddParsedSubObject(panelLSnewItem)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                "))
        Dim DropShadowExtender19 As Global.AjaxControlToolkit.DropShadowExtender = __BuildControlDropShadowExtender19()
        __parser.AddParsedSubObject(DropShadowExtender19)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                "))
        Dim ModalPopupAddLoggingServer As Global.AjaxControlToolkit.ModalPopupExtender = __BuildControlModalPopupAddLoggingServer()
        __parser.AddParsedSubObject(ModalPopupAddLoggingServer)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))
        Dim panelLSRemoveItem As Global.System.Web.UI.WebControls.Panel = __BuildControlpanelLSRemoveItem()
        __parser.AddParsedSubObject(panelLSRemoveItem)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                "))
        Dim DropShadowExtender20 As Global.AjaxControlToolkit.DropShadowExtender = __BuildControlDropShadowExtender20()
        __parser.AddParsedSubObject(DropShadowExtender20)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                "))
        Dim ModalPopupLSremoveItem As Global.AjaxControlToolkit.ModalPopupExtender = __BuildControlModalPopupLSremoveItem()
        __parser.AddParsedSubObject(ModalPopupLSremoveItem)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(131487, 813, True))
        Dim listLoggingServers As Global.System.Web.UI.WebControls.ListBox = __BuildControllistLoggingServers()
        __parser.AddParsedSubObject(listLoggingServers)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                               " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                "))
        Dim cmdLSaddItem As Global.System.Web.UI.WebControls.Button = __BuildControlcmdLSaddItem()
        __parser.AddParsedSubObject(cmdLSaddItem)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                               " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                 "))
        Dim cmdLSremoveItem As Global.System.Web.UI.WebControls.Button = __BuildControlcmdLSremoveItem()
        __parser.AddParsedSubObject(cmdLSremoveItem)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                               " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                 "))
        Dim cmdLSeditItem As Global.System.Web.UI.WebControls.Button = __BuildControlcmdLSeditItem()
        __parser.AddParsedSubObject(cmdLSeditItem)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(132300, 698, True))
    End Sub

    Private Function __BuildControlupdatePanelLoggingManagement() As Global.System.Web.UI.UpdatePanel
        Dim __ctrl As Global.System.Web.UI.UpdatePanel

        __ctrl = New Global.System.Web.UI.UpdatePanel

        Me.updatePanelLoggingManagement = __ctrl

        __ctrl.ContentTemplate = New Global.System.Web.UI.CompiledTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control52))
        __ctrl.ID = "updatePanelLoggingManagement"

        Return __ctrl
    End Function

    Private Function __BuildControlLoggingManagement() As Global.ComponentArt.Web.UI.PageView
        Dim __ctrl As Global.ComponentArt.Web.UI.PageView

        __ctrl = New Global.ComponentArt.Web.UI.PageView

        Me.LoggingManagement = __ctrl

        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "LoggingManagement"
        Dim __parser As Global.System.Web.UI.IParserAccessor = __ctrl

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                            " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                        "))
        Dim updatePanelLoggingManagement As Global.System.Web.UI.UpdatePanel = __BuildControlupdatePanelLoggingManagement()
        __parser.AddParsedSubObject(updatePanelLoggingManagement)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                       "))

        Return __ctrl
    End Function

    Private Sub __BuildControl__control13(ByVal __ctrl As Global.ComponentArt.Web.UI.PageViewCollection)
        Dim ChangeAdminPassword As Global.ComponentArt.Web.UI.PageView = __BuildControlChangeAdminPassword()
        __ctrl.Add(ChangeAdminPassword)
        Dim AccountManagement As Global.ComponentArt.Web.UI.PageView = __BuildControlAccountManagement()
        __ctrl.Add(AccountManagement)
        Dim TicketManagement As Global.ComponentArt.Web.UI.PageView = __BuildControlTicketManagement()
        __ctrl.Add(TicketManagement)
        Dim ProcesMonitorManagement As Global.ComponentArt.Web.UI.PageView = __BuildControlProcesMonitorManagement()
        __ctrl.Add(ProcesMonitorManagement)
        Dim LoggingManagement As Global.ComponentArt.Web.UI.PageView = __BuildControlLoggingManagement()
        __ctrl.Add(LoggingManagement)
    End Sub

    Private Function __BuildControlMultiPageMain() As Global.ComponentArt.Web.UI.MultiPage
        Dim __ctrl As Global.ComponentArt.Web.UI.MultiPage

        __ctrl = New Global.ComponentArt.Web.UI.MultiPage

        Me.MultiPageMain = __ctrl

        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "MultiPageMain"
        __ctrl.CssClass = "container"
        Me.__BuildControl__control13(__ctrl.PageViews)

        Return __ctrl
    End Function

    Private Function __BuildControlpanelMainAdmin() As Global.System.Web.UI.WebControls.Panel
        Dim __ctrl As Global.System.Web.UI.WebControls.Panel

        __ctrl = New Global.System.Web.UI.WebControls.Panel

        Me.panelMainAdmin = __ctrl

        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "panelMainAdmin"
        __ctrl.BorderStyle = Global.System.Web.UI.WebControls.BorderStyle.Solid
        __ctrl.BorderWidth = New Global.System.Web.UI.WebControls.Unit(2, Global.System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.BorderColor = Global.System.Drawing.Color.Gray
        Dim __parser As Global.System.Web.UI.IParserAccessor = __ctrl

        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(132998, 260, True))
        Dim lblMainVersion As Global.System.Web.UI.WebControls.Label = __BuildControllblMainVersion()
        __parser.AddParsedSubObject(lblMainVersion)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                    "))
        Dim tabMain As Global.ComponentArt.Web.UI.TabStrip = __BuildControltabMain()
        __parser.AddParsedSubObject(tabMain)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                            "))
        Dim MultiPageMain As Global.ComponentArt.Web.UI.MultiPage = __BuildControlMultiPageMain()
        __parser.AddParsedSubObject(MultiPageMain)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                    "))

        Return __ctrl
    End Function

    Private Function __BuildControlDropShadowExtender5() As Global.AjaxControlToolkit.DropShadowExtender
        Dim __ctrl As Global.AjaxControlToolkit.DropShadowExtender

        __ctrl = New Global.AjaxControlToolkit.DropShadowExtender

        Me.DropShadowExtender5 = __ctrl

        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "DropShadowExtender5"
        __ctrl.TargetControlID = "panelMainAdmin"
        __ctrl.Opacity = CType(0.5, Single)

        Return __ctrl
    End Function

    Private Sub __BuildControl__control12(ByVal __ctrl As Global.System.Web.UI.Control)
        Dim __parser As Global.System.Web.UI.IParserAccessor = __ctrl

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "    "))
        Dim panelMessage As Global.System.Web.UI.WebControls.Panel = __BuildControlpanelMessage()
        __parser.AddParsedSubObject(panelMessage)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                "))
        Dim ButtonMessage As Global.System.Web.UI.WebControls.Button = __BuildControlButtonMessage()
        __parser.AddParsedSubObject(ButtonMessage)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                "))
        Dim ButtonMessage_ModalPopupExtender As Global.AjaxControlToolkit.ModalPopupExtender = __BuildControlButtonMessage_ModalPopupExtender()
        __parser.AddParsedSubObject(ButtonMessage_ModalPopupExtender)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                "))
        Dim DropShadowExtender6 As Global.AjaxControlToolkit.DropShadowExtender = __BuildControlDropShadowExtender6()
        __parser.AddParsedSubObject(DropShadowExtender6)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "    "))
        Dim panelMainAdmin As Global.System.Web.UI.WebControls.Panel = __BuildControlpanelMainAdmin()
        __parser.AddParsedSubObject(panelMainAdmin)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                "))
        Dim DropShadowExtender5 As Global.AjaxControlToolkit.DropShadowExtender = __BuildControlDropShadowExtender5()
        __parser.AddParsedSubObject(DropShadowExtender5)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "    "))
    End Sub

    Private Function __BuildControl__control54() As Global.System.Web.UI.PostBackTrigger
        Dim __ctrl As Global.System.Web.UI.PostBackTrigger

        __ctrl = New Global.System.Web.UI.PostBackTrigger

        __ctrl.ControlID = "lnkUserChangePassword"

        Return __ctrl
    End Function

    Private Sub __BuildControl__control53(ByVal __ctrl As Global.System.Web.UI.UpdatePanelTriggerCollection)
        Dim __ctl54 As Global.System.Web.UI.PostBackTrigger = Me.__BuildControl__control54()
        __ctrl.Add(__ctl54)
    End Sub

End Class
End Namespace
