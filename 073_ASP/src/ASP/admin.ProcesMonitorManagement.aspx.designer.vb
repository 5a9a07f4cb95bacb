Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports AjaxControlToolkit

Namespace ASP
    Partial Public Class admin_aspx
        Inherits Global.Admin

        <DebuggerNonUserCode()>
        Private Function __BuildControlpanelPMgroupRename() As Panel
            Dim ctrl As Panel = New Panel()
            Me.panelPMgroupRename = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "panelPMgroupRename"
            CType(ctrl, IAttributeAccessor).SetAttribute(A.B.f(18887), A.B.f(20119))
            ctrl.BorderStyle = BorderStyle.Solid
            ctrl.BorderWidth = New Unit(2.0, UnitType.Pixel)
            ctrl.BorderColor = Global.System.Drawing.Color.Gray
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(A.B.f(34149)))
            Dim childPanel As Panel = Me.__BuildControlpanel6()
            parser.AddParsedSubObject(childPanel)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(117966, 1281, True))
            Dim nameBox As TextBox = Me.__BuildControltxtPMgroupRenameName()
            parser.AddParsedSubObject(nameBox)
            parser.AddParsedSubObject(New LiteralControl(A.B.f(34250)))
            Dim nameValidator As RequiredFieldValidator = Me.__BuildControlRequiredFieldValidator14()
            parser.AddParsedSubObject(nameValidator)
            parser.AddParsedSubObject(New LiteralControl(A.B.f(34250)))
            Dim nameCallout As ValidatorCalloutExtender = Me.__BuildControlValidatorCalloutExtender23()
            parser.AddParsedSubObject(nameCallout)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(119247, 716, True))
            Dim okButton As Button = Me.__BuildControlcmdPMgroupRenameOK()
            parser.AddParsedSubObject(okButton)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(119963, 325, True))
            Dim cancelButton As Button = Me.__BuildControlcmdPMgroupRenameCancel()
            parser.AddParsedSubObject(cancelButton)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(120288, 442, True))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDropShadowExtender18() As DropShadowExtender
            Dim ctrl As DropShadowExtender = New DropShadowExtender()
            Me.DropShadowExtender18 = ctrl
            CType(ctrl, Control).TemplateControl = Me
            CType(ctrl, Control).ApplyStyleSheetSkin(Me)
            CType(ctrl, Control).ID = "DropShadowExtender18"
            CType(ctrl, ExtenderControl).TargetControlID = "panelPMgroupRename"
            ctrl.Opacity = 0.5F
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlModalPopupExtender2() As ModalPopupExtender
            Dim ctrl As ModalPopupExtender = New ModalPopupExtender()
            Me.ModalPopupExtender2 = ctrl
            CType(ctrl, Control).TemplateControl = Me
            CType(ctrl, Control).ApplyStyleSheetSkin(Me)
            CType(ctrl, Control).ID = "ModalPopupExtender2"
            ctrl.BackgroundCssClass = A.B.f(20676)
            ctrl.CancelControlID = ""
            ctrl.PopupControlID = "panelPMgroupRename"
            CType(ctrl, ExtenderControl).TargetControlID = "cmdPMgroupRename"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllistPMservers() As ListBox
            Dim ctrl As ListBox = New ListBox()
            Me.listPMservers = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "listPMservers"
            ctrl.AutoPostBack = True
            ctrl.Width = New Unit(250.0, UnitType.Pixel)
            ctrl.Height = New Unit(350.0, UnitType.Pixel)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlcmdPMserverAdd() As Button
            Dim ctrl As Button = New Button()
            Me.cmdPMserverAdd = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = A.B.f(20059)
            ctrl.ID = "cmdPMserverAdd"
            ctrl.Enabled = True
            ctrl.Text = A.B.f(14339)
            CType(ctrl, IAttributeAccessor).SetAttribute(A.B.f(18887), A.B.f(32046))
            ctrl.CausesValidation = False
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlcmdPMserverRemove() As Button
            Dim ctrl As Button = New Button()
            Me.cmdPMserverRemove = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = A.B.f(20059)
            ctrl.ID = "cmdPMserverRemove"
            ctrl.Enabled = False
            ctrl.Text = A.B.f(15086)
            CType(ctrl, IAttributeAccessor).SetAttribute(A.B.f(18887), A.B.f(32046))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlcmdPMserverEdit() As Button
            Dim ctrl As Button = New Button()
            Me.cmdPMserverEdit = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = A.B.f(20059)
            ctrl.ID = "cmdPMserverEdit"
            ctrl.Enabled = False
            ctrl.Text = A.B.f(14549)
            CType(ctrl, IAttributeAccessor).SetAttribute(A.B.f(18887), A.B.f(32046))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlcmdPMserverRename() As Button
            Dim ctrl As Button = New Button()
            Me.cmdPMserverRename = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = A.B.f(20059)
            ctrl.ID = "cmdPMserverRename"
            ctrl.Enabled = False
            ctrl.Text = A.B.f(15356)
            CType(ctrl, IAttributeAccessor).SetAttribute(A.B.f(18887), A.B.f(32046))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlchkPMserverEnabled() As CheckBox
            Dim ctrl As CheckBox = New CheckBox()
            Me.chkPMserverEnabled = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "chkPMserverEnabled"
            ctrl.Text = A.B.f(32249)
            ctrl.AutoPostBack = True
            ctrl.Enabled = False
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllistPMgroups() As ListBox
            Dim ctrl As ListBox = New ListBox()
            Me.listPMgroups = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "listPMgroups"
            ctrl.AutoPostBack = True
            ctrl.Width = New Unit(250.0, UnitType.Pixel)
            ctrl.Height = New Unit(350.0, UnitType.Pixel)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlcmdPMgroupAdd() As Button
            Dim ctrl As Button = New Button()
            Me.cmdPMgroupAdd = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = A.B.f(20059)
            ctrl.ID = "cmdPMgroupAdd"
            ctrl.Enabled = True
            ctrl.Text = A.B.f(45466)
            CType(ctrl, IAttributeAccessor).SetAttribute(A.B.f(18887), A.B.f(32046))
            ctrl.CausesValidation = False
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlcmdPMgroupRemove() As Button
            Dim ctrl As Button = New Button()
            Me.cmdPMgroupRemove = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = A.B.f(20059)
            ctrl.ID = "cmdPMgroupRemove"
            ctrl.Enabled = False
            ctrl.Text = A.B.f(17007)
            CType(ctrl, IAttributeAccessor).SetAttribute(A.B.f(18887), A.B.f(32046))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlcmdPMgroupEdit() As Button
            Dim ctrl As Button = New Button()
            Me.cmdPMgroupEdit = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = A.B.f(20059)
            ctrl.ID = "cmdPMgroupEdit"
            ctrl.Enabled = False
            ctrl.Text = A.B.f(16566)
            CType(ctrl, IAttributeAccessor).SetAttribute(A.B.f(18887), A.B.f(32046))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlcmdPMgroupRename() As Button
            Dim ctrl As Button = New Button()
            Me.cmdPMgroupRename = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = A.B.f(20059)
            ctrl.ID = "cmdPMgroupRename"
            ctrl.Enabled = False
            ctrl.Text = A.B.f(17178)
            CType(ctrl, IAttributeAccessor).SetAttribute(A.B.f(18887), A.B.f(32046))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlcmdPMgroupSave() As Button
            Dim ctrl As Button = New Button()
            Me.cmdPMgroupSave = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = A.B.f(20059)
            ctrl.ID = "cmdPMgroupSave"
            ctrl.Enabled = False
            ctrl.Text = A.B.f(16789)
            CType(ctrl, IAttributeAccessor).SetAttribute(A.B.f(18887), A.B.f(32046))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllistPMgroupsServers() As ListBox
            Dim ctrl As ListBox = New ListBox()
            Me.listPMgroupsServers = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "listPMgroupsServers"
            ctrl.AutoPostBack = True
            ctrl.Width = New Unit(250.0, UnitType.Pixel)
            ctrl.Height = New Unit(350.0, UnitType.Pixel)
            ctrl.Enabled = False
            ctrl.SelectionMode = ListSelectionMode.Multiple
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlcmbPMconfigIconSize() As DropDownList
            Dim ctrl As DropDownList = New DropDownList()
            Me.cmbPMconfigIconSize = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "cmbPMconfigIconSize"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtPMconfigNumIcons() As TextBox
            Dim ctrl As TextBox = New TextBox()
            Me.txtPMconfigNumIcons = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtPMconfigNumIcons"
            ctrl.Width = New Unit(50.0, UnitType.Pixel)
            ctrl.Text = A.B.f(29898)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtPMupdateTimeout() As TextBox
            Dim ctrl As TextBox = New TextBox()
            Me.txtPMupdateTimeout = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtPMupdateTimeout"
            ctrl.Width = New Unit(50.0, UnitType.Pixel)
            ctrl.Text = A.B.f(45697)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlchkPMconfigGroup() As CheckBox
            Dim ctrl As CheckBox = New CheckBox()
            Me.chkPMconfigGroup = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "chkPMconfigGroup"
            ctrl.Text = A.B.f(29946)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlcmdPMconfigSave() As Button
            Dim ctrl As Button = New Button()
            Me.cmdPMconfigSave = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = A.B.f(20059)
            ctrl.ID = "cmdPMconfigSave"
            ctrl.Enabled = True
            ctrl.Text = A.B.f(9712)
            CType(ctrl, IAttributeAccessor).SetAttribute(A.B.f(18887), A.B.f(32046))
            ctrl.CausesValidation = False
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control51(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(A.B.f(39704)))
            Dim newServerPanel As Panel = Me.__BuildControlpanelNewProcesMonitorServer()
            parser.AddParsedSubObject(newServerPanel)
            parser.AddParsedSubObject(New LiteralControl(A.B.f(39970)))
            Dim newServerShadow As DropShadowExtender = Me.__BuildControlDropShadowExtender13()
            parser.AddParsedSubObject(newServerShadow)
            parser.AddParsedSubObject(New LiteralControl(A.B.f(39970)))
            Dim newServerPopup As ModalPopupExtender = Me.__BuildControlModalPopupAddProcesMonitorServer()
            parser.AddParsedSubObject(newServerPopup)
            parser.AddParsedSubObject(New LiteralControl(A.B.f(40063)))
            Dim removeServerPanel As Panel = Me.__BuildControlpanelPMserverRemove()
            parser.AddParsedSubObject(removeServerPanel)
            parser.AddParsedSubObject(New LiteralControl(A.B.f(39970)))
            Dim removeServerShadow As DropShadowExtender = Me.__BuildControlDropShadowExtender14()
            parser.AddParsedSubObject(removeServerShadow)
            parser.AddParsedSubObject(New LiteralControl(A.B.f(39970)))
            Dim removeServerPopup As ModalPopupExtender = Me.__BuildControlHideModalPopupRemovePMserver()
            parser.AddParsedSubObject(removeServerPopup)
            parser.AddParsedSubObject(New LiteralControl(A.B.f(40063)))
            Dim renameServerPanel As Panel = Me.__BuildControlpanelPMserverRename()
            parser.AddParsedSubObject(renameServerPanel)
            parser.AddParsedSubObject(New LiteralControl(A.B.f(39970)))
            Dim renameServerShadow As DropShadowExtender = Me.__BuildControlDropShadowExtender15()
            parser.AddParsedSubObject(renameServerShadow)
            parser.AddParsedSubObject(New LiteralControl(A.B.f(39970)))
            Dim renameServerPopup As ModalPopupExtender = Me.__BuildControlModalPopupPMserverRename()
            parser.AddParsedSubObject(renameServerPopup)
            parser.AddParsedSubObject(New LiteralControl(A.B.f(40063)))
            Dim newGroupPanel As Panel = Me.__BuildControlpanelPMgroupNew()
            parser.AddParsedSubObject(newGroupPanel)
            parser.AddParsedSubObject(New LiteralControl(A.B.f(39970)))
            Dim newGroupShadow As DropShadowExtender = Me.__BuildControlDropShadowExtender16()
            parser.AddParsedSubObject(newGroupShadow)
            parser.AddParsedSubObject(New LiteralControl(A.B.f(39970)))
            Dim newGroupPopup As ModalPopupExtender = Me.__BuildControlModalPopupAddProcesMonitorGroup()
            parser.AddParsedSubObject(newGroupPopup)
            parser.AddParsedSubObject(New LiteralControl(A.B.f(40063)))
            Dim removeGroupPanel As Panel = Me.__BuildControlpanelPMgroupRemove()
            parser.AddParsedSubObject(removeGroupPanel)
            parser.AddParsedSubObject(New LiteralControl(A.B.f(39970)))
            Dim removeGroupShadow As DropShadowExtender = Me.__BuildControlDropShadowExtender17()
            parser.AddParsedSubObject(removeGroupShadow)
            parser.AddParsedSubObject(New LiteralControl(A.B.f(39970)))
            Dim removeGroupPopup As ModalPopupExtender = Me.__BuildControlModalPopupExtender1()
            parser.AddParsedSubObject(removeGroupPopup)
            parser.AddParsedSubObject(New LiteralControl(A.B.f(40063)))
            Dim renameGroupPanel As Panel = Me.__BuildControlpanelPMgroupRename()
            parser.AddParsedSubObject(renameGroupPanel)
            parser.AddParsedSubObject(New LiteralControl(A.B.f(39970)))
            Dim renameGroupShadow As DropShadowExtender = Me.__BuildControlDropShadowExtender18()
            parser.AddParsedSubObject(renameGroupShadow)
            parser.AddParsedSubObject(New LiteralControl(A.B.f(39970)))
            Dim renameGroupPopup As ModalPopupExtender = Me.__BuildControlModalPopupExtender2()
            parser.AddParsedSubObject(renameGroupPopup)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(120730, 840, True))
            Dim serverList As ListBox = Me.__BuildControllistPMservers()
            parser.AddParsedSubObject(serverList)
            parser.AddParsedSubObject(New LiteralControl(A.B.f(40290)))
            Dim serverAddButton As Button = Me.__BuildControlcmdPMserverAdd()
            parser.AddParsedSubObject(serverAddButton)
            parser.AddParsedSubObject(New LiteralControl(A.B.f(40732)))
            Dim serverRemoveButton As Button = Me.__BuildControlcmdPMserverRemove()
            parser.AddParsedSubObject(serverRemoveButton)
            parser.AddParsedSubObject(New LiteralControl(A.B.f(40732)))
            Dim serverEditButton As Button = Me.__BuildControlcmdPMserverEdit()
            parser.AddParsedSubObject(serverEditButton)
            parser.AddParsedSubObject(New LiteralControl(A.B.f(40732)))
            Dim serverRenameButton As Button = Me.__BuildControlcmdPMserverRename()
            parser.AddParsedSubObject(serverRenameButton)
            parser.AddParsedSubObject(New LiteralControl(A.B.f(40978)))
            Dim serverEnabledCheck As CheckBox = Me.__BuildControlchkPMserverEnabled()
            parser.AddParsedSubObject(serverEnabledCheck)
            parser.AddParsedSubObject(New LiteralControl(A.B.f(45766)))
            Dim groupList As ListBox = Me.__BuildControllistPMgroups()
            parser.AddParsedSubObject(groupList)
            parser.AddParsedSubObject(New LiteralControl(A.B.f(40290)))
            Dim groupAddButton As Button = Me.__BuildControlcmdPMgroupAdd()
            parser.AddParsedSubObject(groupAddButton)
            parser.AddParsedSubObject(New LiteralControl(A.B.f(40732)))
            Dim groupRemoveButton As Button = Me.__BuildControlcmdPMgroupRemove()
            parser.AddParsedSubObject(groupRemoveButton)
            parser.AddParsedSubObject(New LiteralControl(A.B.f(40732)))
            Dim groupEditButton As Button = Me.__BuildControlcmdPMgroupEdit()
            parser.AddParsedSubObject(groupEditButton)
            parser.AddParsedSubObject(New LiteralControl(A.B.f(40732)))
            Dim groupRenameButton As Button = Me.__BuildControlcmdPMgroupRename()
            parser.AddParsedSubObject(groupRenameButton)
            parser.AddParsedSubObject(New LiteralControl(A.B.f(40978)))
            Dim groupSaveButton As Button = Me.__BuildControlcmdPMgroupSave()
            parser.AddParsedSubObject(groupSaveButton)
            parser.AddParsedSubObject(New LiteralControl(A.B.f(45766)))
            Dim groupServerList As ListBox = Me.__BuildControllistPMgroupsServers()
            parser.AddParsedSubObject(groupServerList)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(121570, 793, True))
            Dim iconSizeList As DropDownList = Me.__BuildControlcmbPMconfigIconSize()
            parser.AddParsedSubObject(iconSizeList)
            parser.AddParsedSubObject(New LiteralControl(A.B.f(46166)))
            Dim numIconsBox As TextBox = Me.__BuildControltxtPMconfigNumIcons()
            parser.AddParsedSubObject(numIconsBox)
            parser.AddParsedSubObject(New LiteralControl(A.B.f(46428)))
            Dim updateTimeoutBox As TextBox = Me.__BuildControltxtPMupdateTimeout()
            parser.AddParsedSubObject(updateTimeoutBox)
            parser.AddParsedSubObject(New LiteralControl(A.B.f(46686)))
            Dim configGroupCheck As CheckBox = Me.__BuildControlchkPMconfigGroup()
            parser.AddParsedSubObject(configGroupCheck)
            parser.AddParsedSubObject(New LiteralControl(A.B.f(46916)))
            Dim configSaveButton As Button = Me.__BuildControlcmdPMconfigSave()
            parser.AddParsedSubObject(configSaveButton)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(122363, 367, True))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanelProcesMonitor() As UpdatePanel
            Dim ctrl As UpdatePanel = New UpdatePanel()
            Me.UpdatePanelProcesMonitor = ctrl
            ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control51))
            ctrl.ID = "UpdatePanelProcesMonitor"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlProcesMonitorManagement() As Global.ComponentArt.Web.UI.PageView
            Dim ctrl As Global.ComponentArt.Web.UI.PageView = New Global.ComponentArt.Web.UI.PageView()
            Me.ProcesMonitorManagement = ctrl
            CType(ctrl, Control).ApplyStyleSheetSkin(Me)
            CType(ctrl, Control).ID = "ProcesMonitorManagement"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(A.B.f(47184)))
            Dim updatePanel As UpdatePanel = Me.__BuildControlUpdatePanelProcesMonitor()
            parser.AddParsedSubObject(updatePanel)
            parser.AddParsedSubObject(New LiteralControl(A.B.f(42411)))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlpanel7() As Panel
            Dim ctrl As Panel = New Panel()
            Me.panel7 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "panel7"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(122730, 718, True))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtLSnewServerName() As TextBox
            Dim ctrl As TextBox = New TextBox()
            Me.txtLSnewServerName = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtLSnewServerName"
            ctrl.Width = New Unit(250.0, UnitType.Pixel)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlRequiredFieldValidator7() As RequiredFieldValidator
            Dim ctrl As RequiredFieldValidator = New RequiredFieldValidator()
            Me.RequiredFieldValidator7 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "RequiredFieldValidator7"
            ctrl.ErrorMessage = A.B.f(22783)
            ctrl.ControlToValidate = "txtLSnewServerName"
            ctrl.ValidationGroup = A.B.f(47354)
            ctrl.Display = ValidatorDisplay.None
            Return ctrl
        End Function

    End Class
End Namespace
