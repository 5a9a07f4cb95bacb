Namespace ASP
Partial Public Class admin_aspx
    Inherits Global.Admin

    '''<summary>
    '''__BuildControl__control42 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control42(ByVal __ctrl As System.Web.UI.Control)
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl,System.Web.UI.IParserAccessor)
        
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"       "))
        
        Dim panelNewTicket As Global.System.Web.UI.WebControls.Panel = Me.__BuildControlpanelNewTicket()
        __parser.AddParsedSubObject(panelNewTicket)
        
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  "))
        
        Dim DropShadowExtender7 As Global.AjaxControlToolkit.DropShadowExtender = Me.__BuildControlDropShadowExtender7()
        __parser.AddParsedSubObject(DropShadowExtender7)
        
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  "))
        
        Dim ModalPopupAddTicket As Global.AjaxControlToolkit.ModalPopupExtender = Me.__BuildControlModalPopupAddTicket()
        __parser.AddParsedSubObject(ModalPopupAddTicket)
        
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"       "))
        
        Dim panelCopyTicket As Global.System.Web.UI.WebControls.Panel = Me.__BuildControlpanelCopyTicket()
        __parser.AddParsedSubObject(panelCopyTicket)
        
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  "))
        
        Dim DropShadowExtender8 As Global.AjaxControlToolkit.DropShadowExtender = Me.__BuildControlDropShadowExtender8()
        __parser.AddParsedSubObject(DropShadowExtender8)
        
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  "))
        
        Dim ModalPopupCopyTicket As Global.AjaxControlToolkit.ModalPopupExtender = Me.__BuildControlModalPopupCopyTicket()
        __parser.AddParsedSubObject(ModalPopupCopyTicket)
        
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"       "))
        
        Dim panelRenameTicket As Global.System.Web.UI.WebControls.Panel = Me.__BuildControlpanelRenameTicket()
        __parser.AddParsedSubObject(panelRenameTicket)
        
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  "))
        
        Dim DropShadowExtender9 As Global.AjaxControlToolkit.DropShadowExtender = Me.__BuildControlDropShadowExtender9()
        __parser.AddParsedSubObject(DropShadowExtender9)
        
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  "))
        
        Dim ModalPopupRenameTicket As Global.AjaxControlToolkit.ModalPopupExtender = Me.__BuildControlModalPopupRenameTicket()
        __parser.AddParsedSubObject(ModalPopupRenameTicket)
        
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"       "))
        
        Dim panelRemoveTicket As Global.System.Web.UI.WebControls.Panel = Me.__BuildControlpanelRemoveTicket()
        __parser.AddParsedSubObject(panelRemoveTicket)
        
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  "))
        
        Dim DropShadowExtender10 As Global.AjaxControlToolkit.DropShadowExtender = Me.__BuildControlDropShadowExtender10()
        __parser.AddParsedSubObject(DropShadowExtender10)
        
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  "))
        
        Dim ModalPopupRemoveTicket As Global.AjaxControlToolkit.ModalPopupExtender = Me.__BuildControlModalPopupRemoveTicket()
        __parser.AddParsedSubObject(ModalPopupRemoveTicket)
        
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"       "))
        
        Dim panelVariableAdd As Global.System.Web.UI.WebControls.Panel = Me.__BuildControlpanelVariableAdd()
        __parser.AddParsedSubObject(panelVariableAdd)
        
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  "))
        
        Dim DropShadowExtender11 As Global.AjaxControlToolkit.DropShadowExtender = Me.__BuildControlDropShadowExtender11()
        __parser.AddParsedSubObject(DropShadowExtender11)
        
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  "))
        
        Dim ModalPopupVariableAdd As Global.AjaxControlToolkit.ModalPopupExtender = Me.__BuildControlModalPopupVariableAdd()
        __parser.AddParsedSubObject(ModalPopupVariableAdd)
        
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"       "))
        
        Dim panelVariableRemove As Global.System.Web.UI.WebControls.Panel = Me.__BuildControlpanelVariableRemove()
        __parser.AddParsedSubObject(panelVariableRemove)
        
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  "))
        
        Dim DropShadowExtender12 As Global.AjaxControlToolkit.DropShadowExtender = Me.__BuildControlDropShadowExtender12()
        __parser.AddParsedSubObject(DropShadowExtender12)
        
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  "))
        
        Dim ModalPopupVariableRemove As Global.AjaxControlToolkit.ModalPopupExtender = Me.__BuildControlModalPopupVariableRemove()
        __parser.AddParsedSubObject(ModalPopupVariableRemove)
        
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(94313, 822, True))
        
        Dim lbTickets As Global.System.Web.UI.WebControls.ListBox = Me.__BuildControllbTickets()
        __parser.AddParsedSubObject(lbTickets)
        
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"          "))
        
        Dim cmdTicketAdd As Global.System.Web.UI.WebControls.Button = Me.__BuildControlcmdTicketAdd()
        __parser.AddParsedSubObject(cmdTicketAdd)
        
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"          "))
        
        Dim cmdTicketRemove As Global.System.Web.UI.WebControls.Button = Me.__BuildControlcmdTicketRemove()
        __parser.AddParsedSubObject(cmdTicketRemove)
        
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"          "))
        
        Dim cmdTicketEdit As Global.System.Web.UI.WebControls.Button = Me.__BuildControlcmdTicketEdit()
        __parser.AddParsedSubObject(cmdTicketEdit)
        
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"          "))
        
        Dim cmdTicketRename As Global.System.Web.UI.WebControls.Button = Me.__BuildControlcmdTicketRename()
        __parser.AddParsedSubObject(cmdTicketRename)
        
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"          "))
        
        Dim cmdTicketCopy As Global.System.Web.UI.WebControls.Button = Me.__BuildControlcmdTicketCopy()
        __parser.AddParsedSubObject(cmdTicketCopy)
        
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"          <br />"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"          "))
        
        Dim chkTicketEnabled As Global.System.Web.UI.WebControls.CheckBox = Me.__BuildControlchkTicketEnabled()
        __parser.AddParsedSubObject(chkTicketEnabled)
        
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"          "))
        
        Dim chkTicketInteractive As Global.System.Web.UI.WebControls.CheckBox = Me.__BuildControlchkTicketInteractive()
        __parser.AddParsedSubObject(chkTicketInteractive)
        
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"      "))
        
        Dim lbVariables As Global.System.Web.UI.WebControls.ListBox = Me.__BuildControllbVariables()
        __parser.AddParsedSubObject(lbVariables)
        
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"          "))
        
        Dim cmdVariableAdd As Global.System.Web.UI.WebControls.Button = Me.__BuildControlcmdVariableAdd()
        __parser.AddParsedSubObject(cmdVariableAdd)
        
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"          "))
        
        Dim cmdVariableRemove As Global.System.Web.UI.WebControls.Button = Me.__BuildControlcmdVariableRemove()
        __parser.AddParsedSubObject(cmdVariableRemove)
        
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"          "))
        
        Dim cmdVariableEdit As Global.System.Web.UI.WebControls.Button = Me.__BuildControlcmdVariableEdit()
        __parser.AddParsedSubObject(cmdVariableEdit)
        
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"          <br />"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"          "))
        
        Dim cmdVariableSort As Global.System.Web.UI.WebControls.Button = Me.__BuildControlcmdVariableSort()
        __parser.AddParsedSubObject(cmdVariableSort)
        
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"          "))
        
        Dim cmdVariablesMoveUP As Global.System.Web.UI.WebControls.Button = Me.__BuildControlcmdVariablesMoveUP()
        __parser.AddParsedSubObject(cmdVariablesMoveUP)
        
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"          "))
        
        Dim cmdVariablesMoveDOWN As Global.System.Web.UI.WebControls.Button = Me.__BuildControlcmdVariablesMoveDOWN()
        __parser.AddParsedSubObject(cmdVariablesMoveDOWN)
        
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(95135, 1503, True))
        
    End Sub
    
    '''<summary>
    '''__BuildControlUpdatePanelTickets builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlUpdatePanelTickets() As Global.System.Web.UI.UpdatePanel
        Dim __ctrl As Global.System.Web.UI.UpdatePanel
        __ctrl = New Global.System.Web.UI.UpdatePanel()
        Me.UpdatePanelTickets = __ctrl
        
        Dim __control42 As System.Web.UI.ITemplate = New System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control42)
        __ctrl.ContentTemplate = __control42
        __ctrl.ID = "UpdatePanelTickets"
        Return __ctrl
    End Function
    
    '''<summary>
    '''__BuildControlTicketManagement builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlTicketManagement() As Global.ComponentArt.Web.UI.PageView
        Dim __ctrl As Global.ComponentArt.Web.UI.PageView
        __ctrl = New Global.ComponentArt.Web.UI.PageView()
        Me.TicketManagement = __ctrl
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl,System.Web.UI.IParserAccessor)
        
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "TicketManagement"
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"       "))
        
        Dim UpdatePanelTickets As Global.System.Web.UI.UpdatePanel = Me.__BuildControlUpdatePanelTickets()
        __parser.AddParsedSubObject(UpdatePanelTickets)
        
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"   "))
        
        Return __ctrl
    End Function
    
    '''<summary>
    '''__BuildControlpanelNewProcesMonitorServerDrag builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlpanelNewProcesMonitorServerDrag() As Global.System.Web.UI.WebControls.Panel
        Dim __ctrl As Global.System.Web.UI.WebControls.Panel
        __ctrl = New Global.System.Web.UI.WebControls.Panel()
        Me.panelNewProcesMonitorServerDrag = __ctrl
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl,System.Web.UI.IParserAccessor)
        
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "panelNewProcesMonitorServerDrag"
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(96638, 718, True))
        
        Return __ctrl
    End Function
    
    '''<summary>
    '''__BuildControltxtPMserverNewName builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControltxtPMserverNewName() As Global.System.Web.UI.WebControls.TextBox
        Dim __ctrl As Global.System.Web.UI.WebControls.TextBox
        __ctrl = New Global.System.Web.UI.WebControls.TextBox()
        Me.txtPMserverNewName = __ctrl
        
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "txtPMserverNewName"
        __ctrl.Width = New Global.System.Web.UI.WebControls.Unit(250, Global.System.Web.UI.WebControls.UnitType.Pixel)
        Return __ctrl
    End Function
    
    '''<summary>
    '''__BuildControlRequiredFieldValidator12 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlRequiredFieldValidator12() As Global.System.Web.UI.WebControls.RequiredFieldValidator
        Dim __ctrl As Global.System.Web.UI.WebControls.RequiredFieldValidator
        __ctrl = New Global.System.Web.UI.WebControls.RequiredFieldValidator()
        Me.RequiredFieldValidator12 = __ctrl
        
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "RequiredFieldValidator12"
        __ctrl.ErrorMessage = "*"
        __ctrl.ControlToValidate = "txtPMserverNewName"
        __ctrl.ValidationGroup = "Drag"
        __ctrl.Display = Global.System.Web.UI.WebControls.ValidatorDisplay.None
        Return __ctrl
    End Function
    
    '''<summary>
    '''__BuildControlValidatorCalloutExtender22 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlValidatorCalloutExtender22() As Global.AjaxControlToolkit.ValidatorCalloutExtender
        Dim __ctrl As Global.AjaxControlToolkit.ValidatorCalloutExtender
        __ctrl = New Global.AjaxControlToolkit.ValidatorCalloutExtender()
        Me.ValidatorCalloutExtender22 = __ctrl
        
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "ValidatorCalloutExtender22"
        __ctrl.TargetControlID = "RequiredFieldValidator12"
        Return __ctrl
    End Function
    
    '''<summary>
    '''__BuildControltxtPMserverNewDescription builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControltxtPMserverNewDescription() As Global.System.Web.UI.WebControls.TextBox
        Dim __ctrl As Global.System.Web.UI.WebControls.TextBox
        __ctrl = New Global.System.Web.UI.WebControls.TextBox()
        Me.txtPMserverNewDescription = __ctrl
        
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "txtPMserverNewDescription"
        __ctrl.Width = New Global.System.Web.UI.WebControls.Unit(250, Global.System.Web.UI.WebControls.UnitType.Pixel)
        Return __ctrl
    End Function
    
    '''<summary>
    '''__BuildControlRequiredFieldValidator13 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlRequiredFieldValidator13() As Global.System.Web.UI.WebControls.RequiredFieldValidator
        Dim __ctrl As Global.System.Web.UI.WebControls.RequiredFieldValidator
        __ctrl = New Global.System.Web.UI.WebControls.RequiredFieldValidator()
        Me.RequiredFieldValidator13 = __ctrl
        
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "RequiredFieldValidator13"
        __ctrl.ErrorMessage = "*"
        __ctrl.ControlToValidate = "txtPMserverNewDescription"
        __ctrl.ValidationGroup = "Drag"
        __ctrl.Display = Global.System.Web.UI.WebControls.ValidatorDisplay.None
        Return __ctrl
    End Function
    
    '''<summary>
    '''__BuildControlValidatorCalloutExtender24 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlValidatorCalloutExtender24() As Global.AjaxControlToolkit.ValidatorCalloutExtender
        Dim __ctrl As Global.AjaxControlToolkit.ValidatorCalloutExtender
        __ctrl = New Global.AjaxControlToolkit.ValidatorCalloutExtender()
        Me.ValidatorCalloutExtender24 = __ctrl
        
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "ValidatorCalloutExtender24"
        __ctrl.TargetControlID = "RequiredFieldValidator13"
        Return __ctrl
    End Function
    
    '''<summary>
    '''__BuildControlcmbPMserverType builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlcmbPMserverType() As Global.System.Web.UI.WebControls.DropDownList
        Dim __ctrl As Global.System.Web.UI.WebControls.DropDownList
        __ctrl = New Global.System.Web.UI.WebControls.DropDownList()
        Me.cmbPMserverType = __ctrl
        
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "cmbPMserverType"
        __ctrl.AutoPostBack = True
        Return __ctrl
    End Function
    
    '''<summary>
    '''__BuildControlimgCategory builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlimgCategory() As Global.System.Web.UI.WebControls.Image
        Dim __ctrl As Global.System.Web.UI.WebControls.Image
        __ctrl = New Global.System.Web.UI.WebControls.Image()
        Me.imgCategory = __ctrl
        
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "imgCategory"
        __ctrl.Attributes.Add("align", "absmiddle")
        __ctrl.ImageUrl = "legato/application_side_boxes.png"
        Return __ctrl
    End Function
    
    '''<summary>
    '''__BuildControlcmdPMserverNewOK builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlcmdPMserverNewOK() As Global.System.Web.UI.WebControls.Button
        Dim __ctrl As Global.System.Web.UI.WebControls.Button
        __ctrl = New Global.System.Web.UI.WebControls.Button()
        Me.cmdPMserverNewOK = __ctrl
        
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.CssClass = "standardButton"
        __ctrl.ID = "cmdPMserverNewOK"
        __ctrl.Font.Bold = True
        __ctrl.Text = "Yes"
        __ctrl.Width = New Global.System.Web.UI.WebControls.Unit(96, Global.System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.ValidationGroup = "Drag"
        Return __ctrl
    End Function
    
    '''<summary>
    '''__BuildControlcmdPMserverNewCancel builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlcmdPMserverNewCancel() As Global.System.Web.UI.WebControls.Button
        Dim __ctrl As Global.System.Web.UI.WebControls.Button
        __ctrl = New Global.System.Web.UI.WebControls.Button()
        Me.cmdPMserverNewCancel = __ctrl
        
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.CssClass = "standardButton"
        __ctrl.ID = "cmdPMserverNewCancel"
        __ctrl.Text = "No"
        __ctrl.Width = New Global.System.Web.UI.WebControls.Unit(96, Global.System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.CausesValidation = False
        Return __ctrl
    End Function
    
    '''<summary>
    '''__BuildControlpanelNewProcesMonitorServer builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlpanelNewProcesMonitorServer() As Global.System.Web.UI.WebControls.Panel
        Dim __ctrl As Global.System.Web.UI.WebControls.Panel
        __ctrl = New Global.System.Web.UI.WebControls.Panel()
        Me.panelNewProcesMonitorServer = __ctrl
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl,System.Web.UI.IParserAccessor)
        
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "panelNewProcesMonitorServer"
        __ctrl.Attributes.Add("align", "absmiddle")
        __ctrl.BorderStyle = Global.System.Web.UI.WebControls.BorderStyle.Solid
        __ctrl.BorderWidth = New Global.System.Web.UI.WebControls.Unit(2, Global.System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.BorderColor = Global.System.Drawing.Color.Gray
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"        <table cellspacing=""0"" cellpadding=""2"" align=""center"" border=""0"" width=""100%"" >"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"           <tr valign=""top"">"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"              <td>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"               "))
        
        Dim panelNewProcesMonitorServerDrag As Global.System.Web.UI.WebControls.Panel = Me.__BuildControlpanelNewProcesMonitorServerDrag()
        __parser.AddParsedSubObject(panelNewProcesMonitorServerDrag)
        
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(97356, 1275, True))
        
        Dim txtPMserverNewName As Global.System.Web.UI.WebControls.TextBox = Me.__BuildControltxtPMserverNewName()
        __parser.AddParsedSubObject(txtPMserverNewName)
        
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("&nbsp;&nbsp;"))
        
        Dim RequiredFieldValidator12 As Global.System.Web.UI.WebControls.RequiredFieldValidator = Me.__BuildControlRequiredFieldValidator12()
        __parser.AddParsedSubObject(RequiredFieldValidator12)
        
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("&nbsp;&nbsp;"))
        
        Dim ValidatorCalloutExtender22 As Global.AjaxControlToolkit.ValidatorCalloutExtender = Me.__BuildControlValidatorCalloutExtender22()
        __parser.AddParsedSubObject(ValidatorCalloutExtender22)
        
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(98631, 679, True))
        
        Dim txtPMserverNewDescription As Global.System.Web.UI.WebControls.TextBox = Me.__BuildControltxtPMserverNewDescription()
        __parser.AddParsedSubObject(txtPMserverNewDescription)
        
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("&nbsp;&nbsp;"))
        
        Dim RequiredFieldValidator13 As Global.System.Web.UI.WebControls.RequiredFieldValidator = Me.__BuildControlRequiredFieldValidator13()
        __parser.AddParsedSubObject(RequiredFieldValidator13)
        
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("&nbsp;&nbsp;"))
        
        Dim ValidatorCalloutExtender24 As Global.AjaxControlToolkit.ValidatorCalloutExtender = Me.__BuildControlValidatorCalloutExtender24()
        __parser.AddParsedSubObject(ValidatorCalloutExtender24)
        
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(99310, 676, True))
        
        Dim cmbPMserverType As Global.System.Web.UI.WebControls.DropDownList = Me.__BuildControlcmbPMserverType()
        __parser.AddParsedSubObject(cmbPMserverType)
        
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(99986, 521, True))
        
        Dim imgCategory As Global.System.Web.UI.WebControls.Image = Me.__BuildControlimgCategory()
        __parser.AddParsedSubObject(imgCategory)
        
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(100507, 716, True))
        
        Dim cmdPMserverNewOK As Global.System.Web.UI.WebControls.Button = Me.__BuildControlcmdPMserverNewOK()
        __parser.AddParsedSubObject(cmdPMserverNewOK)
        
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(101223, 325, True))
        
        Dim cmdPMserverNewCancel As Global.System.Web.UI.WebControls.Button = Me.__BuildControlcmdPMserverNewCancel()
        __parser.AddParsedSubObject(cmdPMserverNewCancel)
        
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(101548, 442, True))
        
        Return __ctrl
    End Function
    
    '''<summary>
    '''__BuildControlDropShadowExtender13 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlDropShadowExtender13() As Global.AjaxControlToolkit.DropShadowExtender
        Dim __ctrl As Global.AjaxControlToolkit.DropShadowExtender
        __ctrl = New Global.AjaxControlToolkit.DropShadowExtender()
        Me.DropShadowExtender13 = __ctrl
        
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "DropShadowExtender13"
        __ctrl.TargetControlID = "panelNewProcesMonitorServer"
        __ctrl.Opacity = CType(50,Single)/ CType(100,Single)
        Return __ctrl
    End Function
    
    '''<summary>
    '''__BuildControlModalPopupAddProcesMonitorServer builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlModalPopupAddProcesMonitorServer() As Global.AjaxControlToolkit.ModalPopupExtender
        Dim __ctrl As Global.AjaxControlToolkit.ModalPopupExtender
        __ctrl = New Global.AjaxControlToolkit.ModalPopupExtender()
        Me.ModalPopupAddProcesMonitorServer = __ctrl
        
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "ModalPopupAddProcesMonitorServer"
        __ctrl.BackgroundCssClass = "modalBackground"
        __ctrl.CancelControlID = ""
        __ctrl.PopupControlID = "panelNewProcesMonitorServer"
        __ctrl.TargetControlID = "lbServerDummiePopup"
        Return __ctrl
    End Function
    
    '''<summary>
    '''__BuildControlpanelPMserverRemoveDrag builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlpanelPMserverRemoveDrag() As Global.System.Web.UI.WebControls.Panel
        Dim __ctrl As Global.System.Web.UI.WebControls.Panel
        __ctrl = New Global.System.Web.UI.WebControls.Panel()
        Me.panelPMserverRemoveDrag = __ctrl
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl,System.Web.UI.IParserAccessor)
        
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "panelPMserverRemoveDrag"
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(101990, 716, True))
        
        Return __ctrl
    End Function
    
    '''<summary>
    '''__BuildControlcmdPMserverRemoveOK builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlcmdPMserverRemoveOK() As Global.System.Web.UI.WebControls.Button
        Dim __ctrl As Global.System.Web.UI.WebControls.Button
        __ctrl = New Global.System.Web.UI.WebControls.Button()
        Me.cmdPMserverRemoveOK = __ctrl
        
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.CssClass = "standardButton"
        __ctrl.ID = "cmdPMserverRemoveOK"
        __ctrl.Font.Bold = True
        __ctrl.Text = "Yes"
        __ctrl.Width = New Global.System.Web.UI.WebControls.Unit(96, Global.System.Web.UI.WebControls.UnitType.Pixel)
        Return __ctrl
    End Function
    
    '''<summary>
    '''__BuildControlcmdPMserverRemoveCancel builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlcmdPMserverRemoveCancel() As Global.System.Web.UI.WebControls.Button
        Dim __ctrl As Global.System.Web.UI.WebControls.Button
        __ctrl = New Global.System.Web.UI.WebControls.Button()
        Me.cmdPMserverRemoveCancel = __ctrl
        
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.CssClass = "standardButton"
        __ctrl.ID = "cmdPMserverRemoveCancel"
        __ctrl.Text = "No"
        __ctrl.Width = New Global.System.Web.UI.WebControls.Unit(96, Global.System.Web.UI.WebControls.UnitType.Pixel)
        Return __ctrl
    End Function
    
    '''<summary>
    '''__BuildControlpanelPMserverRemove builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlpanelPMserverRemove() As Global.System.Web.UI.WebControls.Panel
        Dim __ctrl As Global.System.Web.UI.WebControls.Panel
        __ctrl = New Global.System.Web.UI.WebControls.Panel()
        Me.panelPMserverRemove = __ctrl
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl,System.Web.UI.IParserAccessor)
        
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "panelPMserverRemove"
        __ctrl.Attributes.Add("align", "absmiddle")
        __ctrl.BorderStyle = Global.System.Web.UI.WebControls.BorderStyle.Solid
        __ctrl.BorderWidth = New Global.System.Web.UI.WebControls.Unit(2, Global.System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.BorderColor = Global.System.Drawing.Color.Gray
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"        <table cellspacing=""0"" cellpadding=""2"" align=""center"" border=""0"" width=""100%"" >"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"           <tr valign=""top"">"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"              <td>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"               "))
        
        Dim panelPMserverRemoveDrag As Global.System.Web.UI.WebControls.Panel = Me.__BuildControlpanelPMserverRemoveDrag()
        __parser.AddParsedSubObject(panelPMserverRemoveDrag)
        
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(102706, 1735, True))
        
        Dim cmdPMserverRemoveOK As Global.System.Web.UI.WebControls.Button = Me.__BuildControlcmdPMserverRemoveOK()
        __parser.AddParsedSubObject(cmdPMserverRemoveOK)
        
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(104441, 325, True))
        
        Dim cmdPMserverRemoveCancel As Global.System.Web.UI.WebControls.Button = Me.__BuildControlcmdPMserverRemoveCancel()
        __parser.AddParsedSubObject(cmdPMserverRemoveCancel)
        
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(104766, 442, True))
        
        Return __ctrl
    End Function
    
    '''<summary>
    '''__BuildControlDropShadowExtender14 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlDropShadowExtender14() As Global.AjaxControlToolkit.DropShadowExtender
        Dim __ctrl As Global.AjaxControlToolkit.DropShadowExtender
        __ctrl = New Global.AjaxControlToolkit.DropShadowExtender()
        Me.DropShadowExtender14 = __ctrl
        
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "DropShadowExtender14"
        __ctrl.TargetControlID = "panelPMserverRemove"
        __ctrl.Opacity = CType(50,Single)/ CType(100,Single)
        Return __ctrl
    End Function
    
    '''<summary>
    '''__BuildControlHideModalPopupRemovePMserver builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlHideModalPopupRemovePMserver() As Global.AjaxControlToolkit.ModalPopupExtender
        Dim __ctrl As Global.AjaxControlToolkit.ModalPopupExtender
        __ctrl = New Global.AjaxControlToolkit.ModalPopupExtender()
        Me.HideModalPopupRemovePMserver = __ctrl
        
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "HideModalPopupRemovePMserver"
        __ctrl.BackgroundCssClass = "modalBackground"
        __ctrl.CancelControlID = "cmdPMserverRemoveCancel"
        __ctrl.PopupControlID = "panelPMserverRemove"
        __ctrl.TargetControlID = "lbDummieRemove"
        Return __ctrl
    End Function
    
    '''<summary>
    '''__BuildControlpanelPMserverRenameDrag builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlpanelPMserverRenameDrag() As Global.System.Web.UI.WebControls.Panel
        Dim __ctrl As Global.System.Web.UI.WebControls.Panel
        __ctrl = New Global.System.Web.UI.WebControls.Panel()
        Me.panelPMserverRenameDrag = __ctrl
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl,System.Web.UI.IParserAccessor)
        
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "panelPMserverRenameDrag"
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(105208, 716, True))
        
        Return __ctrl
    End Function
    
    '''<summary>
    '''__BuildControltxtPMserverNameRename builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControltxtPMserverNameRename() As Global.System.Web.UI.WebControls.TextBox
        Dim __ctrl As Global.System.Web.UI.WebControls.TextBox
        __ctrl = New Global.System.Web.UI.WebControls.TextBox()
        Me.txtPMserverNameRename = __ctrl
        
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "txtPMserverNameRename"
        __ctrl.Width = New Global.System.Web.UI.WebControls.Unit(250, Global.System.Web.UI.WebControls.UnitType.Pixel)
        Return __ctrl
    End Function
    
    '''<summary>
    '''__BuildControlRequiredFieldValidator15 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlRequiredFieldValidator15() As Global.System.Web.UI.WebControls.RequiredFieldValidator
        Dim __ctrl As Global.System.Web.UI.WebControls.RequiredFieldValidator
        __ctrl = New Global.System.Web.UI.WebControls.RequiredFieldValidator()
        Me.RequiredFieldValidator15 = __ctrl
        
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "RequiredFieldValidator15"
        __ctrl.ErrorMessage = "*"
        __ctrl.ControlToValidate = "txtPMserverNameRename"
        __ctrl.ValidationGroup = "Rename"
        __ctrl.Display = Global.System.Web.UI.WebControls.ValidatorDisplay.None
        Return __ctrl
    End Function
    
    '''<summary>
    '''__BuildControlValidatorCalloutExtender25 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlValidatorCalloutExtender25() As Global.AjaxControlToolkit.ValidatorCalloutExtender
        Dim __ctrl As Global.AjaxControlToolkit.ValidatorCalloutExtender
        __ctrl = New Global.AjaxControlToolkit.ValidatorCalloutExtender()
        Me.ValidatorCalloutExtender25 = __ctrl
        
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "ValidatorCalloutExtender25"
        __ctrl.TargetControlID = "RequiredFieldValidator15"
        Return __ctrl
    End Function
    
End Class
End Namespace
