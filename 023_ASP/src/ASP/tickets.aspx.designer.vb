Option Strict On
Option Explicit On


Namespace ASP
    Public Class tickets_aspx
        Inherits Global.Tickets

        Private Shared __initialized As Boolean

        Private Shared __stringResource As Object

        Private Shared __fileDependencies As Object

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = ""
            If (tickets_aspx.__initialized = False) Then
                tickets_aspx.__stringResource = Me.ReadStringResource()
                Dim dependencies(3) As String
                dependencies(0) = ""
                dependencies(1) = ""
                dependencies(2) = ""
                dependencies(3) = ""
                tickets_aspx.__fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                tickets_aspx.__initialized = True
            End If
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control5() As Global.System.Web.UI.WebControls.Image
            Dim __ctrl As Global.System.Web.UI.WebControls.Image
            __ctrl = New Global.System.Web.UI.WebControls.Image()
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = ""
            __ctrl.ImageUrl = ""
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control4() As Global.System.Web.UI.WebControls.Panel
            Dim __ctrl As Global.System.Web.UI.WebControls.Panel
            __ctrl = New Global.System.Web.UI.WebControls.Panel()
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = ""
            CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("", "")
            Dim __ctrl1 As Global.System.Web.UI.WebControls.Image
            Dim __parser As Global.System.Web.UI.IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(""))
            __ctrl1 = Me.__BuildControl__control5()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(""))
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control3() As Global.System.Web.UI.WebControls.Panel
            Dim __ctrl As Global.System.Web.UI.WebControls.Panel
            __ctrl = New Global.System.Web.UI.WebControls.Panel()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = ""
            Dim __ctrl1 As Global.System.Web.UI.WebControls.Panel
            Dim __parser As Global.System.Web.UI.IParserAccessor
            __ctrl.Width = New Global.System.Web.UI.WebControls.Unit(100R, Global.System.Web.UI.WebControls.UnitType.Percentage)
            __ctrl.Height = New Global.System.Web.UI.WebControls.Unit(100R, Global.System.Web.UI.WebControls.UnitType.Percentage)
            __ctrl.CssClass = ""
            __parser = __ctrl
            __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(""))
            __ctrl1 = Me.__BuildControl__control4()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(""))
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControl__control2(ByVal __ctrl As Global.System.Web.UI.Control)
            Dim __ctrl1 As Global.System.Web.UI.WebControls.Panel
            Dim __parser As Global.System.Web.UI.IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(""))
            __ctrl1 = Me.__BuildControl__control3()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(""))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlupdateProgressMain() As Global.System.Web.UI.UpdateProgress
            Dim __ctrl As Global.System.Web.UI.UpdateProgress
            __ctrl = New Global.System.Web.UI.UpdateProgress()
            Me.updateProgressMain = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ProgressTemplate = New Global.System.Web.UI.CompiledTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control2))
            __ctrl.ID = "updateProgressMain"
            __ctrl.DisplayAfter = 500
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControllblMessageCaption() As Global.System.Web.UI.WebControls.Label
            Dim __ctrl As Global.System.Web.UI.WebControls.Label
            __ctrl = New Global.System.Web.UI.WebControls.Label()
            Me.lblMessageCaption = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "lblMessageCaption"
            __ctrl.Text = ""
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlpanelMessageDrag() As Global.System.Web.UI.WebControls.Panel
            Dim __ctrl As Global.System.Web.UI.WebControls.Panel
            __ctrl = New Global.System.Web.UI.WebControls.Panel()
            Me.panelMessageDrag = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "panelMessageDrag"
            Dim __ctrl1 As Global.System.Web.UI.WebControls.Label
            Dim __parser As Global.System.Web.UI.IParserAccessor = __ctrl
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 309, True))
            __ctrl1 = Me.__BuildControllblMessageCaption()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(""))
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControllblMessageMessage() As Global.System.Web.UI.WebControls.Label
            Dim __ctrl As Global.System.Web.UI.WebControls.Label
            __ctrl = New Global.System.Web.UI.WebControls.Label()
            Me.lblMessageMessage = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "lblMessageMessage"
            __ctrl.Text = ""
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlimgMessage() As Global.System.Web.UI.WebControls.Image
            Dim __ctrl As Global.System.Web.UI.WebControls.Image
            __ctrl = New Global.System.Web.UI.WebControls.Image()
            Me.imgMessage = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "imgMessage"
            __ctrl.ImageUrl = ""
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlButtonOK() As Global.System.Web.UI.WebControls.Button
            Dim __ctrl As Global.System.Web.UI.WebControls.Button
            __ctrl = New Global.System.Web.UI.WebControls.Button()
            Me.ButtonOK = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.CssClass = ""
            __ctrl.ID = "ButtonOK"
            __ctrl.Text = ""
            __ctrl.Width = New Global.System.Web.UI.WebControls.Unit(96R, Global.System.Web.UI.WebControls.UnitType.Pixel)
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlpanelMessage() As Global.System.Web.UI.WebControls.Panel
            Dim __ctrl As Global.System.Web.UI.WebControls.Panel
            __ctrl = New Global.System.Web.UI.WebControls.Panel()
            Me.panelMessage = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "panelMessage"
            CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("", "")
            __ctrl.BorderStyle = Global.System.Web.UI.WebControls.BorderStyle.Solid
            Dim __ctrl1 As Global.System.Web.UI.WebControls.Panel
            Dim __ctrl2 As Global.System.Web.UI.WebControls.Label
            Dim __ctrl3 As Global.System.Web.UI.WebControls.Image
            Dim __ctrl4 As Global.System.Web.UI.WebControls.Button
            Dim __parser As Global.System.Web.UI.IParserAccessor
            __ctrl.BorderWidth = New Global.System.Web.UI.WebControls.Unit(2R, Global.System.Web.UI.WebControls.UnitType.Pixel)
            __ctrl.BorderColor = Global.System.Drawing.Color.Gray
            __parser = __ctrl
            __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(""))
            __ctrl1 = Me.__BuildControlpanelMessageDrag()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(309, 751, True))
            __ctrl2 = Me.__BuildControllblMessageMessage()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1060, 752, True))
            __ctrl3 = Me.__BuildControlimgMessage()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(""))
            __ctrl4 = Me.__BuildControlButtonOK()
            __parser.AddParsedSubObject(__ctrl4)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1812, 294, True))
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlButtonMessage() As Global.System.Web.UI.WebControls.Button
            Dim __ctrl As Global.System.Web.UI.WebControls.Button
            __ctrl = New Global.System.Web.UI.WebControls.Button()
            Me.ButtonMessage = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.CssClass = ""
            __ctrl.ID = "ButtonMessage"
            __ctrl.Text = ""
            CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("", "")
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlButtonMessage_ModalPopupExtender() As Global.AjaxControlToolkit.ModalPopupExtender
            Dim __ctrl As Global.AjaxControlToolkit.ModalPopupExtender
            __ctrl = New Global.AjaxControlToolkit.ModalPopupExtender()
            Me.ButtonMessage_ModalPopupExtender = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "ButtonMessage_ModalPopupExtender"
            __ctrl.BackgroundCssClass = ""
            __ctrl.PopupControlID = "panelMessage"
            __ctrl.TargetControlID = "ButtonMessage"
            __ctrl.PopupDragHandleControlID = "panelMessageDrag"
            __ctrl.CancelControlID = "ButtonOK"
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControllblMessageBusy() As Global.System.Web.UI.WebControls.Label
            Dim __ctrl As Global.System.Web.UI.WebControls.Label
            __ctrl = New Global.System.Web.UI.WebControls.Label()
            Me.lblMessageBusy = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "lblMessageBusy"
            __ctrl.Font.Bold = True
            __ctrl.Text = ""
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlpanelMessageBusy() As Global.System.Web.UI.WebControls.Panel
            Dim __ctrl As Global.System.Web.UI.WebControls.Panel
            __ctrl = New Global.System.Web.UI.WebControls.Panel()
            Me.panelMessageBusy = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "panelMessageBusy"
            __ctrl.CssClass = ""
            CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("", "")
            Dim __ctrl1 As Global.System.Web.UI.WebControls.Label
            Dim __parser As Global.System.Web.UI.IParserAccessor = __ctrl
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2106, 280, True))
            __ctrl1 = Me.__BuildControllblMessageBusy()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(""))
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControl__control6(ByVal __ctrl As Global.System.Web.UI.Control)
            Dim __ctrl1 As Global.System.Web.UI.WebControls.Panel
            Dim __parser As Global.System.Web.UI.IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(""))
            __ctrl1 = Me.__BuildControlpanelMessageBusy()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(""))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlUpdatePanelBusy() As Global.System.Web.UI.UpdatePanel
            Dim __ctrl As Global.System.Web.UI.UpdatePanel
            __ctrl = New Global.System.Web.UI.UpdatePanel()
            Me.UpdatePanelBusy = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ContentTemplate = New Global.System.Web.UI.CompiledTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control6))
            __ctrl.ID = "UpdatePanelBusy"
            __ctrl.UpdateMode = Global.System.Web.UI.UpdatePanelUpdateMode.Always
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlcmdPopupMessageLog() As Global.System.Web.UI.WebControls.Button
            Dim __ctrl As Global.System.Web.UI.WebControls.Button
            __ctrl = New Global.System.Web.UI.WebControls.Button()
            Me.cmdPopupMessageLog = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.CssClass = ""
            __ctrl.ID = "cmdPopupMessageLog"
            __ctrl.Text = ""
            CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("", "")
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlpopupMessageBusy() As Global.AjaxControlToolkit.ModalPopupExtender
            Dim __ctrl As Global.AjaxControlToolkit.ModalPopupExtender
            __ctrl = New Global.AjaxControlToolkit.ModalPopupExtender()
            Me.popupMessageBusy = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "popupMessageBusy"
            __ctrl.BackgroundCssClass = ""
            __ctrl.PopupControlID = "panelMessageBusy"
            __ctrl.TargetControlID = "cmdPopupMessageLog"
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControltmrRefresh() As Global.System.Web.UI.Timer
            Dim __ctrl As Global.System.Web.UI.Timer
            __ctrl = New Global.System.Web.UI.Timer()
            Me.tmrRefresh = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "tmrRefresh"
            __ctrl.Interval = 5000
            __ctrl.Enabled = False
            Dim __parser As Global.System.Web.UI.IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(""))
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControltmrKeepAlive() As Global.System.Web.UI.Timer
            Dim __ctrl As Global.System.Web.UI.Timer
            __ctrl = New Global.System.Web.UI.Timer()
            Me.tmrKeepAlive = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "tmrKeepAlive"
            __ctrl.Interval = 3600000
            __ctrl.Enabled = True
            Dim __parser As Global.System.Web.UI.IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(""))
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControllblJobTicketsHeader1() As Global.System.Web.UI.WebControls.Label
            Dim __ctrl As Global.System.Web.UI.WebControls.Label
            __ctrl = New Global.System.Web.UI.WebControls.Label()
            Me.lblJobTicketsHeader1 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "lblJobTicketsHeader1"
            __ctrl.Text = ""
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControllblSelectTicket() As Global.System.Web.UI.WebControls.Label
            Dim __ctrl As Global.System.Web.UI.WebControls.Label
            __ctrl = New Global.System.Web.UI.WebControls.Label()
            Me.lblSelectTicket = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "lblSelectTicket"
            __ctrl.Text = ""
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlcmbTickets() As Global.System.Web.UI.WebControls.DropDownList
            Dim __ctrl As Global.System.Web.UI.WebControls.DropDownList
            __ctrl = New Global.System.Web.UI.WebControls.DropDownList()
            Me.cmbTickets = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "cmbTickets"
            __ctrl.AutoPostBack = True
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlcmdShowTicket() As Global.System.Web.UI.WebControls.Button
            Dim __ctrl As Global.System.Web.UI.WebControls.Button
            __ctrl = New Global.System.Web.UI.WebControls.Button()
            Me.cmdShowTicket = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.CssClass = ""
            __ctrl.ID = "cmdShowTicket"
            __ctrl.Text = ""
            __ctrl.Visible = False
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlpanelMain() As Global.System.Web.UI.WebControls.Panel
            Dim __ctrl As Global.System.Web.UI.WebControls.Panel
            __ctrl = New Global.System.Web.UI.WebControls.Panel()
            Me.panelMain = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "panelMain"
            __ctrl.BorderStyle = Global.System.Web.UI.WebControls.BorderStyle.Solid
            Dim __ctrl1, __ctrl2 As Global.System.Web.UI.WebControls.Label
            Dim __ctrl3 As Global.System.Web.UI.WebControls.DropDownList
            Dim __ctrl4 As Global.System.Web.UI.WebControls.Button
            Dim __parser As Global.System.Web.UI.IParserAccessor
            __ctrl.BorderWidth = New Global.System.Web.UI.WebControls.Unit(2R, Global.System.Web.UI.WebControls.UnitType.Pixel)
            __ctrl.BorderColor = Global.System.Drawing.Color.Gray
            __parser = __ctrl
            __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(""))
            __ctrl1 = Me.__BuildControllblJobTicketsHeader1()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2386, 512, True))
            __ctrl2 = Me.__BuildControllblSelectTicket()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(""))
            __ctrl3 = Me.__BuildControlcmbTickets()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(""))
            __ctrl4 = Me.__BuildControlcmdShowTicket()
            __parser.AddParsedSubObject(__ctrl4)
            __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(""))
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlDropShadowExtender5() As Global.AjaxControlToolkit.DropShadowExtender
            Dim __ctrl As Global.AjaxControlToolkit.DropShadowExtender
            __ctrl = New Global.AjaxControlToolkit.DropShadowExtender()
            Me.DropShadowExtender5 = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "DropShadowExtender5"
            __ctrl.TargetControlID = "panelMain"
            __ctrl.Opacity = 0.5F
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlpanelForm() As Global.System.Web.UI.WebControls.Panel
            Dim __ctrl As Global.System.Web.UI.WebControls.Panel
            __ctrl = New Global.System.Web.UI.WebControls.Panel()
            Me.panelForm = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "panelForm"
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlcmdSubmit() As Global.System.Web.UI.WebControls.Button
            Dim __ctrl As Global.System.Web.UI.WebControls.Button
            __ctrl = New Global.System.Web.UI.WebControls.Button()
            Me.cmdSubmit = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.CssClass = ""
            __ctrl.ID = "cmdSubmit"
            __ctrl.Text = ""
            __ctrl.ValidationGroup = ""
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlcmdClear() As Global.System.Web.UI.WebControls.Button
            Dim __ctrl As Global.System.Web.UI.WebControls.Button
            __ctrl = New Global.System.Web.UI.WebControls.Button()
            Me.cmdClear = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.CssClass = ""
            __ctrl.ID = "cmdClear"
            __ctrl.Text = ""
            __ctrl.Visible = False
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlphControls() As Global.System.Web.UI.WebControls.PlaceHolder
            Dim __ctrl As Global.System.Web.UI.WebControls.PlaceHolder
            __ctrl = New Global.System.Web.UI.WebControls.PlaceHolder()
            Me.phControls = __ctrl
            __ctrl.ID = "phControls"
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlpanelTicket() As Global.System.Web.UI.WebControls.Panel
            Dim __ctrl As Global.System.Web.UI.WebControls.Panel
            __ctrl = New Global.System.Web.UI.WebControls.Panel()
            Me.panelTicket = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "panelTicket"
            __ctrl.Visible = False
            __ctrl.BorderStyle = Global.System.Web.UI.WebControls.BorderStyle.Solid
            Dim __ctrl1 As Global.System.Web.UI.WebControls.Panel
            Dim __ctrl2, __ctrl3 As Global.System.Web.UI.WebControls.Button
            Dim __ctrl4 As Global.System.Web.UI.WebControls.PlaceHolder
            Dim __parser As Global.System.Web.UI.IParserAccessor
            __ctrl.BorderWidth = New Global.System.Web.UI.WebControls.Unit(2R, Global.System.Web.UI.WebControls.UnitType.Pixel)
            __ctrl.BorderColor = Global.System.Drawing.Color.Gray
            __parser = __ctrl
            __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(""))
            __ctrl1 = Me.__BuildControlpanelForm()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2898, 265, True))
            __ctrl2 = Me.__BuildControlcmdSubmit()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(""))
            __ctrl3 = Me.__BuildControlcmdClear()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(""))
            __ctrl4 = Me.__BuildControlphControls()
            __parser.AddParsedSubObject(__ctrl4)
            __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(""))
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlDropShadowExtender1() As Global.AjaxControlToolkit.DropShadowExtender
            Dim __ctrl As Global.AjaxControlToolkit.DropShadowExtender
            __ctrl = New Global.AjaxControlToolkit.DropShadowExtender()
            Me.DropShadowExtender1 = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "DropShadowExtender1"
            __ctrl.TargetControlID = "panelTicket"
            __ctrl.Opacity = 0.5F
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControl__control7(ByVal __ctrl As Global.System.Web.UI.Control)
            Dim __ctrl1 As Global.System.Web.UI.WebControls.Panel
            Dim __ctrl2 As Global.AjaxControlToolkit.DropShadowExtender
            Dim __ctrl3 As Global.System.Web.UI.WebControls.Panel
            Dim __ctrl4 As Global.AjaxControlToolkit.DropShadowExtender
            Dim __parser As Global.System.Web.UI.IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(""))
            __ctrl1 = Me.__BuildControlpanelMain()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(""))
            __ctrl2 = Me.__BuildControlDropShadowExtender5()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(""))
            __ctrl3 = Me.__BuildControlpanelTicket()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(""))
            __ctrl4 = Me.__BuildControlDropShadowExtender1()
            __parser.AddParsedSubObject(__ctrl4)
            __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(""))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control9() As Global.System.Web.UI.PostBackTrigger
            Dim __ctrl As Global.System.Web.UI.PostBackTrigger
            __ctrl = New Global.System.Web.UI.PostBackTrigger()
            __ctrl.ControlID = "cmdSubmit"
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControl__control8(ByVal __ctrl As Global.System.Web.UI.UpdatePanelTriggerCollection)
            Dim __ctrl1 As Global.System.Web.UI.PostBackTrigger = Me.__BuildControl__control9()
            __ctrl.Add(__ctrl1)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlUpdatePanelMain() As Global.System.Web.UI.UpdatePanel
            Dim __ctrl As Global.System.Web.UI.UpdatePanel
            __ctrl = New Global.System.Web.UI.UpdatePanel()
            Me.UpdatePanelMain = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ContentTemplate = New Global.System.Web.UI.CompiledTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control7))
            __ctrl.ID = "UpdatePanelMain"
            Me.__BuildControl__control8(__ctrl.Triggers)
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControllblFeedbackHeader() As Global.System.Web.UI.WebControls.Label
            Dim __ctrl As Global.System.Web.UI.WebControls.Label
            __ctrl = New Global.System.Web.UI.WebControls.Label()
            Me.lblFeedbackHeader = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "lblFeedbackHeader"
            __ctrl.Text = ""
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControllblFeedbackHeaderID() As Global.System.Web.UI.WebControls.Label
            Dim __ctrl As Global.System.Web.UI.WebControls.Label
            __ctrl = New Global.System.Web.UI.WebControls.Label()
            Me.lblFeedbackHeaderID = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "lblFeedbackHeaderID"
            __ctrl.Text = ""
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControllblFeedback() As Global.System.Web.UI.WebControls.Literal
            Dim __ctrl As Global.System.Web.UI.WebControls.Literal
            __ctrl = New Global.System.Web.UI.WebControls.Literal()
            Me.lblFeedback = __ctrl
            __ctrl.ID = "lblFeedback"
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlcmdAbort() As Global.System.Web.UI.WebControls.Button
            Dim __ctrl As Global.System.Web.UI.WebControls.Button
            __ctrl = New Global.System.Web.UI.WebControls.Button()
            Me.cmdAbort = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.CssClass = ""
            __ctrl.ID = "cmdAbort"
            __ctrl.Text = ""
            __ctrl.OnClientClick = ""
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlcmdRefresh() As Global.System.Web.UI.WebControls.Button
            Dim __ctrl As Global.System.Web.UI.WebControls.Button
            __ctrl = New Global.System.Web.UI.WebControls.Button()
            Me.cmdRefresh = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.CssClass = ""
            __ctrl.ID = "cmdRefresh"
            __ctrl.Text = ""
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlchkRefresh() As Global.System.Web.UI.WebControls.CheckBox
            Dim __ctrl As Global.System.Web.UI.WebControls.CheckBox
            __ctrl = New Global.System.Web.UI.WebControls.CheckBox()
            Me.chkRefresh = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "chkRefresh"
            __ctrl.Text = ""
            __ctrl.AutoPostBack = True
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlpanelFeedbackButtons() As Global.System.Web.UI.WebControls.Panel
            Dim __ctrl As Global.System.Web.UI.WebControls.Panel
            __ctrl = New Global.System.Web.UI.WebControls.Panel()
            Me.panelFeedbackButtons = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "panelFeedbackButtons"
            __ctrl.Visible = True
            Dim __ctrl1, __ctrl2 As Global.System.Web.UI.WebControls.Button
            Dim __ctrl3 As Global.System.Web.UI.WebControls.CheckBox
            Dim __parser As Global.System.Web.UI.IParserAccessor = __ctrl
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3163, 321, True))
            __ctrl1 = Me.__BuildControlcmdAbort()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(""))
            __ctrl2 = Me.__BuildControlcmdRefresh()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(""))
            __ctrl3 = Me.__BuildControlchkRefresh()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(""))
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlpanelFeedback() As Global.System.Web.UI.WebControls.Panel
            Dim __ctrl As Global.System.Web.UI.WebControls.Panel
            __ctrl = New Global.System.Web.UI.WebControls.Panel()
            Me.panelFeedback = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "panelFeedback"
            __ctrl.Visible = False
            __ctrl.BorderStyle = Global.System.Web.UI.WebControls.BorderStyle.Solid
            Dim __ctrl1, __ctrl2 As Global.System.Web.UI.WebControls.Label
            Dim __ctrl3 As Global.System.Web.UI.WebControls.Literal
            Dim __ctrl4 As Global.System.Web.UI.WebControls.Panel
            Dim __parser As Global.System.Web.UI.IParserAccessor
            __ctrl.BorderWidth = New Global.System.Web.UI.WebControls.Unit(2R, Global.System.Web.UI.WebControls.UnitType.Pixel)
            __ctrl.BorderColor = Global.System.Drawing.Color.Gray
            CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("", "")
            __parser = __ctrl
            __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(""))
            __ctrl1 = Me.__BuildControllblFeedbackHeader()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(""))
            __ctrl2 = Me.__BuildControllblFeedbackHeaderID()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3484, 713, True))
            __ctrl3 = Me.__BuildControllblFeedback()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4197, 459, True))
            __ctrl4 = Me.__BuildControlpanelFeedbackButtons()
            __parser.AddParsedSubObject(__ctrl4)
            __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(""))
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlDropShadowExtender2() As Global.AjaxControlToolkit.DropShadowExtender
            Dim __ctrl As Global.AjaxControlToolkit.DropShadowExtender
            __ctrl = New Global.AjaxControlToolkit.DropShadowExtender()
            Me.DropShadowExtender2 = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "DropShadowExtender2"
            __ctrl.TargetControlID = "panelFeedback"
            __ctrl.Opacity = 0.5F
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControllblHeaderFiles() As Global.System.Web.UI.WebControls.Label
            Dim __ctrl As Global.System.Web.UI.WebControls.Label
            __ctrl = New Global.System.Web.UI.WebControls.Label()
            Me.lblHeaderFiles = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "lblHeaderFiles"
            __ctrl.Text = ""
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control13() As Global.System.Web.UI.WebControls.Button
            Dim __ctrl As Global.System.Web.UI.WebControls.Button
            __ctrl = New Global.System.Web.UI.WebControls.Button()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.CssClass = ""
            __ctrl.ID = ""
            __ctrl.Text = ""
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControl__control12(ByVal __ctrl As Global.System.Web.UI.Control)
            Dim __ctrl1 As Global.System.Web.UI.WebControls.Button
            Dim __parser As Global.System.Web.UI.IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(""))
            __ctrl1 = Me.__BuildControl__control13()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(""))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControldownloadTemplate() As Global.ComponentArt.Web.UI.GridServerTemplate
            Dim __ctrl As Global.ComponentArt.Web.UI.GridServerTemplate
            __ctrl = New Global.ComponentArt.Web.UI.GridServerTemplate()
            Me.downloadTemplate = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.Template = New Global.System.Web.UI.CompiledTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control12))
            __ctrl.ID = "downloadTemplate"
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControl__control11(ByVal __ctrl As Global.ComponentArt.Web.UI.GridServerTemplateCollection)
            Dim __ctrl1 As Global.ComponentArt.Web.UI.GridServerTemplate = Me.__BuildControldownloadTemplate()
            __ctrl.Add(__ctrl1)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control17() As Global.ComponentArt.Web.UI.GridColumn
            Dim __ctrl As Global.ComponentArt.Web.UI.GridColumn
            __ctrl = New Global.ComponentArt.Web.UI.GridColumn()
            __ctrl.DataField = ""
            __ctrl.HeadingText = ""
            __ctrl.SortedDataCellCssClass = ""
            __ctrl.DataCellCssClass = ""
            __ctrl.FixedWidth = True
            __ctrl.Width = 250
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control18() As Global.ComponentArt.Web.UI.GridColumn
            Dim __ctrl As Global.ComponentArt.Web.UI.GridColumn
            __ctrl = New Global.ComponentArt.Web.UI.GridColumn()
            __ctrl.DataField = ""
            __ctrl.HeadingText = ""
            __ctrl.SortedDataCellCssClass = ""
            __ctrl.DataCellCssClass = ""
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control19() As Global.ComponentArt.Web.UI.GridColumn
            Dim __ctrl As Global.ComponentArt.Web.UI.GridColumn
            __ctrl = New Global.ComponentArt.Web.UI.GridColumn()
            __ctrl.DataCellServerTemplateId = "downloadTemplate"
            __ctrl.HeadingText = ""
            __ctrl.SortedDataCellCssClass = ""
            __ctrl.DataCellCssClass = ""
            __ctrl.FixedWidth = True
            __ctrl.Width = 100
            __ctrl.Align = CType(2, Global.ComponentArt.Web.UI.TextAlign)
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControl__control16(ByVal __ctrl As Global.ComponentArt.Web.UI.GridColumnCollection)
            Dim __ctrl1 As Global.ComponentArt.Web.UI.GridColumn = Me.__BuildControl__control17()
            __ctrl.Add(__ctrl1)
            Dim __ctrl2 As Global.ComponentArt.Web.UI.GridColumn = Me.__BuildControl__control18()
            __ctrl.Add(__ctrl2)
            Dim __ctrl3 As Global.ComponentArt.Web.UI.GridColumn = Me.__BuildControl__control19()
            __ctrl.Add(__ctrl3)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control15() As Global.ComponentArt.Web.UI.GridLevel
            Dim __ctrl As Global.ComponentArt.Web.UI.GridLevel
            __ctrl = New Global.ComponentArt.Web.UI.GridLevel()
            Me.__BuildControl__control16(__ctrl.Columns)
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControl__control14(ByVal __ctrl As Global.ComponentArt.Web.UI.GridLevelCollection)
            Dim __ctrl1 As Global.ComponentArt.Web.UI.GridLevel = Me.__BuildControl__control15()
            __ctrl.Add(__ctrl1)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlgridFiles() As Global.ComponentArt.Web.UI.DataGrid
            Dim __ctrl As Global.ComponentArt.Web.UI.DataGrid
            __ctrl = New Global.ComponentArt.Web.UI.DataGrid()
            Me.gridFiles = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "gridFiles"
            __ctrl.RunningMode = CType(1, Global.ComponentArt.Web.UI.GridRunningMode)
            __ctrl.Width = New Global.System.Web.UI.WebControls.Unit(100R, Global.System.Web.UI.WebControls.UnitType.Percentage)
            __ctrl.AutoTheming = True
            __ctrl.AllowMultipleSelect = False
            __ctrl.AllowColumnResizing = False
            __ctrl.Visible = True
            __ctrl.PageSize = 5
            Me.__BuildControl__control11(__ctrl.ServerTemplates)
            Me.__BuildControl__control14(__ctrl.Levels)
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlpanelFiles() As Global.System.Web.UI.WebControls.Panel
            Dim __ctrl As Global.System.Web.UI.WebControls.Panel
            __ctrl = New Global.System.Web.UI.WebControls.Panel()
            Me.panelFiles = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "panelFiles"
            __ctrl.Visible = False
            __ctrl.BorderStyle = Global.System.Web.UI.WebControls.BorderStyle.Solid
            Dim __ctrl1 As Global.System.Web.UI.WebControls.Label
            Dim __ctrl2 As Global.ComponentArt.Web.UI.DataGrid
            Dim __parser As Global.System.Web.UI.IParserAccessor
            __ctrl.BorderWidth = New Global.System.Web.UI.WebControls.Unit(2R, Global.System.Web.UI.WebControls.UnitType.Pixel)
            __ctrl.BorderColor = Global.System.Drawing.Color.Gray
            __parser = __ctrl
            __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(""))
            __ctrl1 = Me.__BuildControllblHeaderFiles()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4656, 410, True))
            __ctrl2 = Me.__BuildControlgridFiles()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(""))
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlDropShadowExtender3() As Global.AjaxControlToolkit.DropShadowExtender
            Dim __ctrl As Global.AjaxControlToolkit.DropShadowExtender
            __ctrl = New Global.AjaxControlToolkit.DropShadowExtender()
            Me.DropShadowExtender3 = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "DropShadowExtender3"
            __ctrl.TargetControlID = "panelFiles"
            __ctrl.Opacity = 0.5F
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControl__control10(ByVal __ctrl As Global.System.Web.UI.Control)
            Dim __ctrl1 As Global.System.Web.UI.WebControls.Panel
            Dim __ctrl2 As Global.AjaxControlToolkit.DropShadowExtender
            Dim __ctrl3 As Global.System.Web.UI.WebControls.Panel
            Dim __ctrl4 As Global.AjaxControlToolkit.DropShadowExtender
            Dim __parser As Global.System.Web.UI.IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(""))
            __ctrl1 = Me.__BuildControlpanelFeedback()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(""))
            __ctrl2 = Me.__BuildControlDropShadowExtender2()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(""))
            __ctrl3 = Me.__BuildControlpanelFiles()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(""))
            __ctrl4 = Me.__BuildControlDropShadowExtender3()
            __parser.AddParsedSubObject(__ctrl4)
            __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(""))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control21() As Global.System.Web.UI.AsyncPostBackTrigger
            Dim __ctrl As Global.System.Web.UI.AsyncPostBackTrigger
            __ctrl = New Global.System.Web.UI.AsyncPostBackTrigger()
            __ctrl.ControlID = "tmrRefresh"
            __ctrl.EventName = ""
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControl__control20(ByVal __ctrl As Global.System.Web.UI.UpdatePanelTriggerCollection)
            Dim __ctrl1 As Global.System.Web.UI.AsyncPostBackTrigger = Me.__BuildControl__control21()
            __ctrl.Add(__ctrl1)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlUpdatePanelFeedback() As Global.System.Web.UI.UpdatePanel
            Dim __ctrl As Global.System.Web.UI.UpdatePanel
            __ctrl = New Global.System.Web.UI.UpdatePanel()
            Me.UpdatePanelFeedback = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ContentTemplate = New Global.System.Web.UI.CompiledTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control10))
            __ctrl.ID = "UpdatePanelFeedback"
            Me.__BuildControl__control20(__ctrl.Triggers)
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControlContent1(ByVal __ctrl As Global.System.Web.UI.Control)
            Dim __ctrl1 As Global.System.Web.UI.UpdateProgress = Me.__BuildControlupdateProgressMain()
            Dim __ctrl10, __ctrl11 As Global.System.Web.UI.UpdatePanel
            Dim __ctrl2 As Global.System.Web.UI.WebControls.Panel
            Dim __ctrl3 As Global.System.Web.UI.WebControls.Button
            Dim __ctrl4 As Global.AjaxControlToolkit.ModalPopupExtender
            Dim __ctrl5 As Global.System.Web.UI.UpdatePanel
            Dim __ctrl6 As Global.System.Web.UI.WebControls.Button
            Dim __ctrl7 As Global.AjaxControlToolkit.ModalPopupExtender
            Dim __ctrl8, __ctrl9 As Global.System.Web.UI.Timer
            Dim __parser As Global.System.Web.UI.IParserAccessor = __ctrl
            __parser.AddParsedSubObject(__ctrl1)
            __ctrl2 = Me.__BuildControlpanelMessage()
            __parser.AddParsedSubObject(__ctrl2)
            __ctrl3 = Me.__BuildControlButtonMessage()
            __parser.AddParsedSubObject(__ctrl3)
            __ctrl4 = Me.__BuildControlButtonMessage_ModalPopupExtender()
            __parser.AddParsedSubObject(__ctrl4)
            __ctrl5 = Me.__BuildControlUpdatePanelBusy()
            __parser.AddParsedSubObject(__ctrl5)
            __ctrl6 = Me.__BuildControlcmdPopupMessageLog()
            __parser.AddParsedSubObject(__ctrl6)
            __ctrl7 = Me.__BuildControlpopupMessageBusy()
            __parser.AddParsedSubObject(__ctrl7)
            __ctrl8 = Me.__BuildControltmrRefresh()
            __parser.AddParsedSubObject(__ctrl8)
            __ctrl9 = Me.__BuildControltmrKeepAlive()
            __parser.AddParsedSubObject(__ctrl9)
            __ctrl10 = Me.__BuildControlUpdatePanelMain()
            __parser.AddParsedSubObject(__ctrl10)
            __ctrl11 = Me.__BuildControlUpdatePanelFeedback()
            __parser.AddParsedSubObject(__ctrl11)
            __ctrl.SetRenderMethodDelegate(New Global.System.Web.UI.RenderMethod(AddressOf Me.__RenderContent1))
        End Sub

        Private Sub __RenderContent1(ByVal __w As Global.System.Web.UI.HtmlTextWriter, ByVal parameterContainer As Global.System.Web.UI.Control)
            __w.Write("")
            __w.Write(Me.ButtonMessage_ModalPopupExtender.BehaviorID)
            Me.WriteUTF8ResourceString(__w, 5066, 516, True)
            __w.Write(Me.popupMessageBusy.BehaviorID)
            __w.Write("")
            parameterContainer.Controls(0).RenderControl(__w)
            __w.Write("")
            parameterContainer.Controls(1).RenderControl(__w)
            __w.Write("")
            parameterContainer.Controls(2).RenderControl(__w)
            __w.Write("")
            parameterContainer.Controls(3).RenderControl(__w)
            __w.Write("")
            parameterContainer.Controls(4).RenderControl(__w)
            __w.Write("")
            parameterContainer.Controls(5).RenderControl(__w)
            __w.Write("")
            parameterContainer.Controls(6).RenderControl(__w)
            __w.Write("")
            parameterContainer.Controls(7).RenderControl(__w)
            __w.Write("")
            parameterContainer.Controls(8).RenderControl(__w)
            __w.Write("")
            parameterContainer.Controls(9).RenderControl(__w)
            __w.Write("")
            parameterContainer.Controls(10).RenderControl(__w)
            __w.Write("")
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControlTree(ByVal __ctrl As tickets_aspx)
            __ctrl.Title = ""
            __ctrl.MasterPageFile = ""
            Me.InitializeCulture()
            Me.AddContentTemplate("", New Global.System.Web.UI.CompiledTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControlContent1)))
            Dim __parser As Global.System.Web.UI.IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(""))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(tickets_aspx.__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(tickets_aspx.__fileDependencies)
            Me.Request.ValidateInput()
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return -16403322
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Overrides Sub ProcessRequest(ByVal context As Global.System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
