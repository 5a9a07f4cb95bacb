Namespace ASP
Partial Public Class admin_aspx
    Inherits Global.Admin

    '''<summary>
    '''RequiredFieldValidator11 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlRequiredFieldValidator11() As Global.System.Web.UI.WebControls.RequiredFieldValidator
        Dim ctrl As Global.System.Web.UI.WebControls.RequiredFieldValidator
        ctrl = New Global.System.Web.UI.WebControls.RequiredFieldValidator
        Me.RequiredFieldValidator11 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "RequiredFieldValidator11"
        ctrl.ErrorMessage = resources.GetString("RequiredFieldValidator11.ErrorMessage")
        ctrl.ControlToValidate = "txtVariableAddress"
        ctrl.ValidationGroup = "VariableAdd"
        ctrl.Display = Global.System.Web.UI.WebControls.ValidatorDisplay.None
        Return ctrl
    End Function

    '''<summary>
    '''ValidatorCalloutExtender3 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlValidatorCalloutExtender3() As Global.AjaxControlToolkit.ValidatorCalloutExtender
        Dim ctrl As Global.AjaxControlToolkit.ValidatorCalloutExtender
        ctrl = New Global.AjaxControlToolkit.ValidatorCalloutExtender
        Me.ValidatorCalloutExtender3 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "ValidatorCalloutExtender3"
        ctrl.TargetControlID = "RequiredFieldValidator11"
        Return ctrl
    End Function

    '''<summary>
    '''txtVariableCaption control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControltxtVariableCaption() As Global.System.Web.UI.WebControls.TextBox
        Dim ctrl As Global.System.Web.UI.WebControls.TextBox
        ctrl = New Global.System.Web.UI.WebControls.TextBox
        Me.txtVariableCaption = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "txtVariableCaption"
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(250, Global.System.Web.UI.WebControls.UnitType.Pixel)
        Return ctrl
    End Function

    '''<summary>
    '''RequiredFieldValidator6 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlRequiredFieldValidator6() As Global.System.Web.UI.WebControls.RequiredFieldValidator
        Dim ctrl As Global.System.Web.UI.WebControls.RequiredFieldValidator
        ctrl = New Global.System.Web.UI.WebControls.RequiredFieldValidator
        Me.RequiredFieldValidator6 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "RequiredFieldValidator6"
        ctrl.ErrorMessage = resources.GetString("RequiredFieldValidator11.ErrorMessage")
        ctrl.ControlToValidate = "txtVariableCaption"
        ctrl.ValidationGroup = "VariableAdd"
        ctrl.Display = Global.System.Web.UI.WebControls.ValidatorDisplay.None
        Return ctrl
    End Function

    '''<summary>
    '''ValidatorCalloutExtender6 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlValidatorCalloutExtender6() As Global.AjaxControlToolkit.ValidatorCalloutExtender
        Dim ctrl As Global.AjaxControlToolkit.ValidatorCalloutExtender
        ctrl = New Global.AjaxControlToolkit.ValidatorCalloutExtender
        Me.ValidatorCalloutExtender6 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "ValidatorCalloutExtender6"
        ctrl.TargetControlID = "RequiredFieldValidator6"
        Return ctrl
    End Function

    '''<summary>
    '''txtVariableHelp control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControltxtVariableHelp() As Global.System.Web.UI.WebControls.TextBox
        Dim ctrl As Global.System.Web.UI.WebControls.TextBox
        ctrl = New Global.System.Web.UI.WebControls.TextBox
        Me.txtVariableHelp = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "txtVariableHelp"
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(250, Global.System.Web.UI.WebControls.UnitType.Pixel)
        Return ctrl
    End Function

    '''<summary>
    '''chkAfterSubmitUnchanged control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlchkAfterSubmitUnchanged() As Global.System.Web.UI.WebControls.RadioButton
        Dim ctrl As Global.System.Web.UI.WebControls.RadioButton
        ctrl = New Global.System.Web.UI.WebControls.RadioButton
        Me.chkAfterSubmitUnchanged = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "chkAfterSubmitUnchanged"
        ctrl.Text = resources.GetString("chkAfterSubmitUnchanged.Text")
        ctrl.GroupName = "AfterSubmit"
        Return ctrl
    End Function

    '''<summary>
    '''chkAfterSubmitClear control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlchkAfterSubmitClear() As Global.System.Web.UI.WebControls.RadioButton
        Dim ctrl As Global.System.Web.UI.WebControls.RadioButton
        ctrl = New Global.System.Web.UI.WebControls.RadioButton
        Me.chkAfterSubmitClear = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "chkAfterSubmitClear"
        ctrl.Text = resources.GetString("chkAfterSubmitClear.Text")
        ctrl.GroupName = "AfterSubmit"
        Return ctrl
    End Function

    '''<summary>
    '''chkAfterSubmitReset control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlchkAfterSubmitReset() As Global.System.Web.UI.WebControls.RadioButton
        Dim ctrl As Global.System.Web.UI.WebControls.RadioButton
        ctrl = New Global.System.Web.UI.WebControls.RadioButton
        Me.chkAfterSubmitReset = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "chkAfterSubmitReset"
        ctrl.Text = resources.GetString("chkAfterSubmitReset.Text")
        ctrl.GroupName = "AfterSubmit"
        Return ctrl
    End Function

    '''<summary>
    '''chkAfterSubmitReload control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlchkAfterSubmitReload() As Global.System.Web.UI.WebControls.RadioButton
        Dim ctrl As Global.System.Web.UI.WebControls.RadioButton
        ctrl = New Global.System.Web.UI.WebControls.RadioButton
        Me.chkAfterSubmitReload = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "chkAfterSubmitReload"
        ctrl.Text = resources.GetString("chkAfterSubmitReload.Text")
        ctrl.GroupName = "AfterSubmit"
        Return ctrl
    End Function

    '''<summary>
    '''panel2 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlpanel2() As Global.System.Web.UI.WebControls.Panel
        Dim ctrl As Global.System.Web.UI.WebControls.Panel
        ctrl = New Global.System.Web.UI.WebControls.Panel
        Me.panel2 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "panel2"
        ctrl.Visible = True
        Dim parser As Global.System.Web.UI.IParserAccessor = CType(ctrl, Global.System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(66712, 658, True))
        Dim chkAfterSubmitUnchanged = Me.__BuildControlchkAfterSubmitUnchanged
        parser.AddParsedSubObject(chkAfterSubmitUnchanged)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(resources.GetString("panel2.Controls")))
        Dim chkAfterSubmitClear = Me.__BuildControlchkAfterSubmitClear
        parser.AddParsedSubObject(chkAfterSubmitClear)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(resources.GetString("panel2.Controls")))
        Dim chkAfterSubmitReset = Me.__BuildControlchkAfterSubmitReset
        parser.AddParsedSubObject(chkAfterSubmitReset)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(resources.GetString("panel2.Controls")))
        Dim chkAfterSubmitReload = Me.__BuildControlchkAfterSubmitReload
        parser.AddParsedSubObject(chkAfterSubmitReload)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(67370, 386, True))
        Return ctrl
    End Function

    '''<summary>
    '''chkDate control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlchkDate() As Global.System.Web.UI.WebControls.CheckBox
        Dim ctrl As Global.System.Web.UI.WebControls.CheckBox
        ctrl = New Global.System.Web.UI.WebControls.CheckBox
        Me.chkDate = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "chkDate"
        ctrl.Text = resources.GetString("chkDate.Text")
        Return ctrl
    End Function

    '''<summary>
    '''txtDateFormat control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControltxtDateFormat() As Global.System.Web.UI.WebControls.TextBox
        Dim ctrl As Global.System.Web.UI.WebControls.TextBox
        ctrl = New Global.System.Web.UI.WebControls.TextBox
        Me.txtDateFormat = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "txtDateFormat"
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(250, Global.System.Web.UI.WebControls.UnitType.Pixel)
        ctrl.Text = resources.GetString("txtDateFormat.Text")
        Return ctrl
    End Function

    '''<summary>
    '''panelDatePicker control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlpanelDatePicker() As Global.System.Web.UI.WebControls.Panel
        Dim ctrl As Global.System.Web.UI.WebControls.Panel
        ctrl = New Global.System.Web.UI.WebControls.Panel
        Me.panelDatePicker = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "panelDatePicker"
        ctrl.Visible = True
        Dim parser As Global.System.Web.UI.IParserAccessor = CType(ctrl, Global.System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(67756, 517, True))
        Dim chkDate = Me.__BuildControlchkDate
        parser.AddParsedSubObject(chkDate)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(68273, 506, True))
        Dim txtDateFormat = Me.__BuildControltxtDateFormat
        parser.AddParsedSubObject(txtDateFormat)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(68779, 288, True))
        Return ctrl
    End Function

    '''<summary>
    '''chkMandatory control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlchkMandatory() As Global.System.Web.UI.WebControls.CheckBox
        Dim ctrl As Global.System.Web.UI.WebControls.CheckBox
        ctrl = New Global.System.Web.UI.WebControls.CheckBox
        Me.chkMandatory = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "chkMandatory"
        ctrl.Text = resources.GetString("chkMandatory.Text")
        Return ctrl
    End Function

    '''<summary>
    '''txtMandatoryMessage control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControltxtMandatoryMessage() As Global.System.Web.UI.WebControls.TextBox
        Dim ctrl As Global.System.Web.UI.WebControls.TextBox
        ctrl = New Global.System.Web.UI.WebControls.TextBox
        Me.txtMandatoryMessage = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "txtMandatoryMessage"
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(250, Global.System.Web.UI.WebControls.UnitType.Pixel)
        ctrl.Text = resources.GetString("txtMandatoryMessage.Text")
        Return ctrl
    End Function

    '''<summary>
    '''panelMandatory control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlpanelMandatory() As Global.System.Web.UI.WebControls.Panel
        Dim ctrl As Global.System.Web.UI.WebControls.Panel
        ctrl = New Global.System.Web.UI.WebControls.Panel
        Me.panelMandatory = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "panelMandatory"
        ctrl.Visible = True
        Dim parser As Global.System.Web.UI.IParserAccessor = CType(ctrl, Global.System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(69067, 517, True))
        Dim chkMandatory = Me.__BuildControlchkMandatory
        parser.AddParsedSubObject(chkMandatory)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(69584, 512, True))
        Dim txtMandatoryMessage = Me.__BuildControltxtMandatoryMessage
        parser.AddParsedSubObject(txtMandatoryMessage)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(70096, 288, True))
        Return ctrl
    End Function

    '''<summary>
    '''chkTextPassword control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlchkTextPassword() As Global.System.Web.UI.WebControls.CheckBox
        Dim ctrl As Global.System.Web.UI.WebControls.CheckBox
        ctrl = New Global.System.Web.UI.WebControls.CheckBox
        Me.chkTextPassword = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "chkTextPassword"
        ctrl.Text = resources.GetString("chkTextPassword.Text")
        Return ctrl
    End Function

    '''<summary>
    '''txtTextboxDefault control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControltxtTextboxDefault() As Global.System.Web.UI.WebControls.TextBox
        Dim ctrl As Global.System.Web.UI.WebControls.TextBox
        ctrl = New Global.System.Web.UI.WebControls.TextBox
        Me.txtTextboxDefault = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "txtTextboxDefault"
        ctrl.Text = ""
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(100, Global.System.Web.UI.WebControls.UnitType.Percentage)
        Return ctrl
    End Function

    '''<summary>
    '''panelTextbox control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlpanelTextbox() As Global.System.Web.UI.WebControls.Panel
        Dim ctrl As Global.System.Web.UI.WebControls.Panel
        ctrl = New Global.System.Web.UI.WebControls.Panel
        Me.panelTextbox = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "panelTextbox"
        ctrl.Visible = True
        Dim parser As Global.System.Web.UI.IParserAccessor = CType(ctrl, Global.System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(70384, 511, True))
        Dim chkTextPassword = Me.__BuildControlchkTextPassword
        parser.AddParsedSubObject(chkTextPassword)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(70895, 496, True))
        Dim txtTextboxDefault = Me.__BuildControltxtTextboxDefault
        parser.AddParsedSubObject(txtTextboxDefault)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(71391, 965, True))
        Return ctrl
    End Function

    '''<summary>
    '''txtVariableItems control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControltxtVariableItems() As Global.System.Web.UI.WebControls.TextBox
        Dim ctrl As Global.System.Web.UI.WebControls.TextBox
        ctrl = New Global.System.Web.UI.WebControls.TextBox
        Me.txtVariableItems = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "txtVariableItems"
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(100, Global.System.Web.UI.WebControls.UnitType.Percentage)
        ctrl.Height = New Global.System.Web.UI.WebControls.Unit(150, Global.System.Web.UI.WebControls.UnitType.Pixel)
        ctrl.TextMode = Global.System.Web.UI.WebControls.TextBoxMode.MultiLine
        Return ctrl
    End Function

    '''<summary>
    '''chkMultiSelect control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlchkMultiSelect() As Global.System.Web.UI.WebControls.CheckBox
        Dim ctrl As Global.System.Web.UI.WebControls.CheckBox
        ctrl = New Global.System.Web.UI.WebControls.CheckBox
        Me.chkMultiSelect = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "chkMultiSelect"
        ctrl.Text = resources.GetString("chkMultiSelect.Text")
        Return ctrl
    End Function

    '''<summary>
    '''txtListboxMaxCheckCount control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControltxtListboxMaxCheckCount() As Global.System.Web.UI.WebControls.TextBox
        Dim ctrl As Global.System.Web.UI.WebControls.TextBox
        ctrl = New Global.System.Web.UI.WebControls.TextBox
        Me.txtListboxMaxCheckCount = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "txtListboxMaxCheckCount"
        ctrl.Text = resources.GetString("txtListboxMaxCheckCount.Text")
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(50, Global.System.Web.UI.WebControls.UnitType.Pixel)
        Return ctrl
    End Function

    '''<summary>
    '''panelListbox control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlpanelListbox() As Global.System.Web.UI.WebControls.Panel
        Dim ctrl As Global.System.Web.UI.WebControls.Panel
        ctrl = New Global.System.Web.UI.WebControls.Panel
        Me.panelListbox = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "panelListbox"
        ctrl.Visible = False
        Dim parser As Global.System.Web.UI.IParserAccessor = CType(ctrl, Global.System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(72356, 823, True))
        Dim txtVariableItems = Me.__BuildControltxtVariableItems
        parser.AddParsedSubObject(txtVariableItems)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(73179, 1365, True))
        Dim chkMultiSelect = Me.__BuildControlchkMultiSelect
        parser.AddParsedSubObject(chkMultiSelect)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(74544, 494, True))
        Dim txtListboxMaxCheckCount = Me.__BuildControltxtListboxMaxCheckCount
        parser.AddParsedSubObject(txtListboxMaxCheckCount)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(75038, 304, True))
        Return ctrl
    End Function

    '''<summary>
    '''txtPulldownItems control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControltxtPulldownItems() As Global.System.Web.UI.WebControls.TextBox
        Dim ctrl As Global.System.Web.UI.WebControls.TextBox
        ctrl = New Global.System.Web.UI.WebControls.TextBox
        Me.txtPulldownItems = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "txtPulldownItems"
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(100, Global.System.Web.UI.WebControls.UnitType.Percentage)
        ctrl.Height = New Global.System.Web.UI.WebControls.Unit(150, Global.System.Web.UI.WebControls.UnitType.Pixel)
        ctrl.TextMode = Global.System.Web.UI.WebControls.TextBoxMode.MultiLine
        Return ctrl
    End Function

    '''<summary>
    '''panelDropdownlist control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlpanelDropdownlist() As Global.System.Web.UI.WebControls.Panel
        Dim ctrl As Global.System.Web.UI.WebControls.Panel
        ctrl = New Global.System.Web.UI.WebControls.Panel
        Me.panelDropdownlist = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "panelDropdownlist"
        ctrl.Visible = False
        Dim parser As Global.System.Web.UI.IParserAccessor = CType(ctrl, Global.System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(75342, 804, True))
        Dim txtPulldownItems = Me.__BuildControltxtPulldownItems
        parser.AddParsedSubObject(txtPulldownItems)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(76146, 1441, True))
        Return ctrl
    End Function

    '''<summary>
    '''txtCheckboxListItems control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControltxtCheckboxListItems() As Global.System.Web.UI.WebControls.TextBox
        Dim ctrl As Global.System.Web.UI.WebControls.TextBox
        ctrl = New Global.System.Web.UI.WebControls.TextBox
        Me.txtCheckboxListItems = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "txtCheckboxListItems"
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(100, Global.System.Web.UI.WebControls.UnitType.Percentage)
        ctrl.Height = New Global.System.Web.UI.WebControls.Unit(150, Global.System.Web.UI.WebControls.UnitType.Pixel)
        ctrl.TextMode = Global.System.Web.UI.WebControls.TextBoxMode.MultiLine
        Return ctrl
    End Function

    '''<summary>
    '''txtCheckBoxColumns control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControltxtCheckBoxColumns() As Global.System.Web.UI.WebControls.TextBox
        Dim ctrl As Global.System.Web.UI.WebControls.TextBox
        ctrl = New Global.System.Web.UI.WebControls.TextBox
        Me.txtCheckBoxColumns = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "txtCheckBoxColumns"
        ctrl.Text = resources.GetString("txtCheckBoxColumns.Text")
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(50, Global.System.Web.UI.WebControls.UnitType.Pixel)
        Return ctrl
    End Function

    '''<summary>
    '''txtCheckBoxMaxCheckedCount control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControltxtCheckBoxMaxCheckedCount() As Global.System.Web.UI.WebControls.TextBox
        Dim ctrl As Global.System.Web.UI.WebControls.TextBox
        ctrl = New Global.System.Web.UI.WebControls.TextBox
        Me.txtCheckBoxMaxCheckedCount = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "txtCheckBoxMaxCheckedCount"
        ctrl.Text = resources.GetString("txtListboxMaxCheckCount.Text")
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(50, Global.System.Web.UI.WebControls.UnitType.Pixel)
        Return ctrl
    End Function

    '''<summary>
    '''chkCheckBoxHideCheckallButtons control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlchkCheckBoxHideCheckallButtons() As Global.System.Web.UI.WebControls.CheckBox
        Dim ctrl As Global.System.Web.UI.WebControls.CheckBox
        ctrl = New Global.System.Web.UI.WebControls.CheckBox
        Me.chkCheckBoxHideCheckallButtons = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "chkCheckBoxHideCheckallButtons"
        ctrl.Text = resources.GetString("chkCheckBoxHideCheckallButtons.Text")
        Return ctrl
    End Function

    '''<summary>
    '''panelCheckboxList control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlpanelCheckboxList() As Global.System.Web.UI.WebControls.Panel
        Dim ctrl As Global.System.Web.UI.WebControls.Panel
        ctrl = New Global.System.Web.UI.WebControls.Panel
        Me.panelCheckboxList = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "panelCheckboxList"
        ctrl.Visible = False
        Dim parser As Global.System.Web.UI.IParserAccessor = CType(ctrl, Global.System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(77587, 828, True))
        Dim txtCheckboxListItems = Me.__BuildControltxtCheckboxListItems
        parser.AddParsedSubObject(txtCheckboxListItems)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(78415, 581, True))
        Dim txtCheckBoxColumns = Me.__BuildControltxtCheckBoxColumns
        parser.AddParsedSubObject(txtCheckBoxColumns)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(78996, 481, True))
        Dim txtCheckBoxMaxCheckedCount = Me.__BuildControltxtCheckBoxMaxCheckedCount
        parser.AddParsedSubObject(txtCheckBoxMaxCheckedCount)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(79477, 478, True))
        Dim chkCheckBoxHideCheckallButtons = Me.__BuildControlchkCheckBoxHideCheckallButtons
        parser.AddParsedSubObject(chkCheckBoxHideCheckallButtons)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(79955, 1211, True))
        Return ctrl
    End Function

    '''<summary>
    '''txtTextareaCols control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControltxtTextareaCols() As Global.System.Web.UI.WebControls.TextBox
        Dim ctrl As Global.System.Web.UI.WebControls.TextBox
        ctrl = New Global.System.Web.UI.WebControls.TextBox
        Me.txtTextareaCols = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "txtTextareaCols"
        ctrl.Text = resources.GetString("txtListboxMaxCheckCount.Text")
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(50, Global.System.Web.UI.WebControls.UnitType.Pixel)
        Return ctrl
    End Function

    '''<summary>
    '''txtTextareaRows control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControltxtTextareaRows() As Global.System.Web.UI.WebControls.TextBox
        Dim ctrl As Global.System.Web.UI.WebControls.TextBox
        ctrl = New Global.System.Web.UI.WebControls.TextBox
        Me.txtTextareaRows = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "txtTextareaRows"
        ctrl.Text = resources.GetString("txtListboxMaxCheckCount.Text")
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(50, Global.System.Web.UI.WebControls.UnitType.Pixel)
        Return ctrl
    End Function

    '''<summary>
    '''txtTextAreaText control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControltxtTextAreaText() As Global.System.Web.UI.WebControls.TextBox
        Dim ctrl As Global.System.Web.UI.WebControls.TextBox
        ctrl = New Global.System.Web.UI.WebControls.TextBox
        Me.txtTextAreaText = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "txtTextAreaText"
        ctrl.Text = resources.GetString("txtListboxMaxCheckCount.Text")
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(100, Global.System.Web.UI.WebControls.UnitType.Percentage)
        Return ctrl
    End Function

    '''<summary>
    '''panelTextarea control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlpanelTextarea() As Global.System.Web.UI.WebControls.Panel
        Dim ctrl As Global.System.Web.UI.WebControls.Panel
        ctrl = New Global.System.Web.UI.WebControls.Panel
        Me.panelTextarea = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "panelTextarea"
        ctrl.Visible = False
        Dim parser As Global.System.Web.UI.IParserAccessor = CType(ctrl, Global.System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(81166, 528, True))
        Dim txtTextareaCols = Me.__BuildControltxtTextareaCols
        parser.AddParsedSubObject(txtTextareaCols)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(81694, 468, True))
        Dim txtTextareaRows = Me.__BuildControltxtTextareaRows
        parser.AddParsedSubObject(txtTextareaRows)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(82162, 496, True))
        Dim txtTextAreaText = Me.__BuildControltxtTextAreaText
        parser.AddParsedSubObject(txtTextAreaText)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(82658, 965, True))
        Return ctrl
    End Function

    '''<summary>
    '''chkFileUploadAllowMulti control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlchkFileUploadAllowMulti() As Global.System.Web.UI.WebControls.CheckBox
        Dim ctrl As Global.System.Web.UI.WebControls.CheckBox
        ctrl = New Global.System.Web.UI.WebControls.CheckBox
        Me.chkFileUploadAllowMulti = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "chkFileUploadAllowMulti"
        ctrl.Text = resources.GetString("chkFileUploadAllowMulti.Text")
        Return ctrl
    End Function

    '''<summary>
    '''chkFileUploadZIP control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlchkFileUploadZIP() As Global.System.Web.UI.WebControls.CheckBox
        Dim ctrl As Global.System.Web.UI.WebControls.CheckBox
        ctrl = New Global.System.Web.UI.WebControls.CheckBox
        Me.chkFileUploadZIP = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "chkFileUploadZIP"
        ctrl.Text = resources.GetString("chkFileUploadZIP.Text")
        Return ctrl
    End Function

    '''<summary>
    '''panelFileUpload control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlpanelFileUpload() As Global.System.Web.UI.WebControls.Panel
        Dim ctrl As Global.System.Web.UI.WebControls.Panel
        ctrl = New Global.System.Web.UI.WebControls.Panel
        Me.panelFileUpload = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "panelFileUpload"
        ctrl.Visible = False
        Dim parser As Global.System.Web.UI.IParserAccessor = CType(ctrl, Global.System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(83623, 522, True))
        Dim chkFileUploadAllowMulti = Me.__BuildControlchkFileUploadAllowMulti
        parser.AddParsedSubObject(chkFileUploadAllowMulti)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(84145, 462, True))
        Dim chkFileUploadZIP = Me.__BuildControlchkFileUploadZIP
        parser.AddParsedSubObject(chkFileUploadZIP)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(84607, 288, True))
        Return ctrl
    End Function

    '''<summary>
    '''cmdVariableAddOK control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlcmdVariableAddOK() As Global.System.Web.UI.WebControls.Button
        Dim ctrl As Global.System.Web.UI.WebControls.Button
        ctrl = New Global.System.Web.UI.WebControls.Button
        Me.cmdVariableAddOK = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = "button"
        ctrl.ID = "cmdVariableAddOK"
        ctrl.Font.Bold = True
        ctrl.Text = resources.GetString("cmdVariableAddOK.Text")
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(96, Global.System.Web.UI.WebControls.UnitType.Pixel)
        ctrl.ValidationGroup = "VariableAdd"
        Return ctrl
    End Function

End Class
End Namespace
