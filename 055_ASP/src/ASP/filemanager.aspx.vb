' Builds the file manager page's controls in code, under a master page. FrameworkInitialize points
' the page at a shared text resource and runs __BuildControlTree. That method registers
' __BuildControlContent1 as a content template, which calls one builder per top-level control.
' Each builder creates its control, stores it in the inherited field where there is one, sets its
' properties and appends children in markup order. Controls refer to each other by passing the
' same A.J.B key used for the other control's ID, so an ID key and every reference to it change
' together.
Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
''' <summary>
''' The page class on top of Global.FileManager; its builders fill inherited fields such as
''' panelFileManager, cmdRefresh and popupMessageBusy, which __RenderContent1 reads while writing
''' the output.
''' </summary>
Public Class filemanager_aspx
    Inherits Global.FileManager

    ''' <summary>
    ''' Shared by all instances; it becomes True only after the first constructor has loaded
    ''' __stringResource and __fileDependencies.
    ''' </summary>
    Private Shared __initialized As Boolean

    ''' <summary>
    ''' Shared text block that CreateResourceBasedLiteralControl and WriteUTF8ResourceString slice
    ''' by offset and length; FrameworkInitialize attaches it to each new instance before any slice
    ''' is read.
    ''' </summary>
    Private Shared __stringResource As Object

    ''' <summary>
    ''' Wrapped form of the four dependency paths from the constructor, added to every instance in
    ''' FrameworkInitialize.
    ''' </summary>
    Private Shared __fileDependencies As Object

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        ' Key 31717 is also dependencies(0) below, so the page's own path is among the files it
        ' depends on.
        Me.AppRelativeVirtualPath = A.J.B(31717)
        ' Only an instance that finds the flag False reads the resource and wraps the
        ' dependencies; later instances reuse the shared values.
        If Not filemanager_aspx.__initialized Then
            filemanager_aspx.__stringResource = Me.ReadStringResource()
            ' Dim dependencies(3) gives four slots, indices 0 to 3; key 31665 is also the
            ' MasterPageFile set in __BuildControlTree, so the master page is tracked with the
            ' page.
            Dim dependencies(3) As String
            dependencies(0) = A.J.B(31717)
            dependencies(1) = A.J.B(31665)
            dependencies(2) = A.J.B(31754)
            dependencies(3) = A.J.B(31799)
            filemanager_aspx.__fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            ' Set only after both shared values are assigned, so an exception in the reads above
            ' leaves it False and a later instance tries again.
            filemanager_aspx.__initialized = True
        End If
    End Sub

    ''' <summary>
    ''' Returning False means lifecycle handlers are not hooked up by their method names, so any
    ''' handler must be attached explicitly.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Return False
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control5() As Image
        Dim __ctrl As New Image()
        ' The skin is applied before ID, ImageUrl and the other explicit settings, so those
        ' settings override skin values; every builder here calls ApplyStyleSheetSkin before its
        ' own assignments.
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = A.J.B(23139)
        __ctrl.ImageUrl = A.J.B(23152)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control4() As Panel
        Dim __ctrl As New Panel()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = A.J.B(23203)
        ' Attribute key 23222 recurs on several controls with different values; here the value key
        ' is 23233.
        CType(__ctrl, IAttributeAccessor).SetAttribute(A.J.B(23222), A.J.B(23233))
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        ' Children are appended in markup order and render in that order: literal text, the image
        ' from __BuildControl__control5, then closing text.
        __parser.AddParsedSubObject(New LiteralControl(A.J.B(23308)))
        Dim childImage As Image = Me.__BuildControl__control5()
        __parser.AddParsedSubObject(childImage)
        __parser.AddParsedSubObject(New LiteralControl(A.J.B(23363)))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control3() As Panel
        Dim __ctrl As New Panel()
        ' Fills its container at 100 percent width and height; its only control child is the panel
        ' from __BuildControl__control4.
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = A.J.B(23412)
        __ctrl.Width = New Unit(100.0R, UnitType.Percentage)
        __ctrl.Height = New Unit(100.0R, UnitType.Percentage)
        __ctrl.CssClass = A.J.B(23439)
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(A.J.B(23458)))
        Dim childPanel As Panel = Me.__BuildControl__control4()
        __parser.AddParsedSubObject(childPanel)
        __parser.AddParsedSubObject(New LiteralControl(A.J.B(23495)))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control2(ByVal __ctrl As Control)
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(A.J.B(23495)))
        Dim childPanel As Panel = Me.__BuildControl__control3()
        __parser.AddParsedSubObject(childPanel)
        __parser.AddParsedSubObject(New LiteralControl(A.J.B(23524)))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlupdateProgressMain() As UpdateProgress
        Dim __ctrl As New UpdateProgress()
        ' The control is stored in the inherited field before it is configured, so the page's own
        ' code can reach it by name; the other named builders do the same.
        Me.updateProgressMain = __ctrl
        __ctrl.TemplateControl = Me
        ' The template is held as a delegate, so __BuildControl__control2 runs only when the
        ' UpdateProgress instantiates its template, not during this build.
        __ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control2))
        __ctrl.ID = A.J.B(23545)
        ' DisplayAfter is in milliseconds: the progress template appears only if an async postback
        ' is still running after 500 ms.
        __ctrl.DisplayAfter = 500
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblMessageCaption() As Label
        Dim __ctrl As New Label()
        Me.lblMessageCaption = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = A.J.B(23582)
        __ctrl.Text = A.J.B(23617)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelMessageDrag() As Panel
        Dim __ctrl As New Panel()
        Me.panelMessageDrag = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = A.J.B(23638)
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        ' First slice of the shared text: offset 0, length 309. The slices on this page follow
        ' each other with no gaps: 0+309 = 309, 309+751 = 1060, 1060+752 = 1812, up to 3588+484 =
        ' 4072. Changing one length therefore shifts every later offset.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 309, True))
        Dim captionLabel As Label = Me.__BuildControllblMessageCaption()
        __parser.AddParsedSubObject(captionLabel)
        __parser.AddParsedSubObject(New LiteralControl(A.J.B(23671)))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblMessageMessage() As Label
        Dim __ctrl As New Label()
        Me.lblMessageMessage = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = A.J.B(23851)
        __ctrl.Text = A.J.B(23886)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlimgMessage() As Image
        Dim __ctrl As New Image()
        Me.imgMessage = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = A.J.B(23901)
        __ctrl.ImageUrl = A.J.B(1834)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlButtonOK() As Button
        Dim __ctrl As New Button()
        Me.ButtonOK = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.CssClass = A.J.B(23922)
        __ctrl.ID = A.J.B(23935)
        __ctrl.Text = A.J.B(23952)
        __ctrl.Width = New Unit(96.0R, UnitType.Pixel)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelMessage() As Panel
        Dim __ctrl As New Panel()
        Me.panelMessage = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = A.J.B(23957)
        ' The same attribute key and value, 23222 and 23982, are given to panelMessage,
        ' ButtonMessage, panelMessageBusy and cmdPopupMessageLog.
        CType(__ctrl, IAttributeAccessor).SetAttribute(A.J.B(23222), A.J.B(23982))
        __ctrl.BorderStyle = BorderStyle.Solid
        __ctrl.BorderWidth = New Unit(2.0R, UnitType.Pixel)
        __ctrl.BorderColor = System.Drawing.Color.Gray
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(A.J.B(23524)))
        ' panelMessageDrag's ID key, 23638, is the drag handle of
        ' ButtonMessage_ModalPopupExtender, so the popup is dragged by this inner panel.
        Dim dragPanel As Panel = Me.__BuildControlpanelMessageDrag()
        __parser.AddParsedSubObject(dragPanel)
        ' Slice 309 with length 751 sits between the drag handle and lblMessageMessage; slice 1060
        ' with length 752 follows the label.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(309, 751, True))
        Dim messageLabel As Label = Me.__BuildControllblMessageMessage()
        __parser.AddParsedSubObject(messageLabel)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1060, 752, True))
        Dim messageImage As Image = Me.__BuildControlimgMessage()
        __parser.AddParsedSubObject(messageImage)
        __parser.AddParsedSubObject(New LiteralControl(A.J.B(24007)))
        Dim okButton As Button = Me.__BuildControlButtonOK()
        __parser.AddParsedSubObject(okButton)
        ' The popup's last slice, offset 1812 and length 294, ends at 2106, where
        ' panelMessageBusy's slice begins.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1812, 294, True))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlButtonMessage() As Button
        Dim __ctrl As New Button()
        ' ID key 24317 is the TargetControlID of ButtonMessage_ModalPopupExtender, so clicking
        ' this button opens panelMessage on the client.
        Me.ButtonMessage = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.CssClass = A.J.B(23922)
        __ctrl.ID = A.J.B(24317)
        ' Text key 24344 is shared with cmdPopupMessageLog.
        __ctrl.Text = A.J.B(24344)
        CType(__ctrl, IAttributeAccessor).SetAttribute(A.J.B(23222), A.J.B(23982))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlButtonMessage_ModalPopupExtender() As AjaxControlToolkit.ModalPopupExtender
        Dim __ctrl As New AjaxControlToolkit.ModalPopupExtender()
        Me.ButtonMessage_ModalPopupExtender = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = A.J.B(24357)
        ' Background class key 24422 is also used by popupMessageBusy, so both modals use the same
        ' overlay class.
        __ctrl.BackgroundCssClass = A.J.B(24422)
        ' Every ID here reuses another builder's key: 23957 is panelMessage, 24317 is
        ' ButtonMessage and 23638 is panelMessageDrag. If one of those IDs changes, the matching
        ' property here must change with it.
        __ctrl.PopupControlID = A.J.B(23957)
        CType(__ctrl, ExtenderControl).TargetControlID = A.J.B(24317)
        __ctrl.PopupDragHandleControlID = A.J.B(23638)
        ' Key 23935 is ButtonOK's ID, so clicking OK closes the popup through the extender.
        __ctrl.CancelControlID = A.J.B(23935)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblMessageBusy() As Label
        Dim __ctrl As New Label()
        Me.lblMessageBusy = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = A.J.B(24453)
        __ctrl.Font.Bold = True
        __ctrl.Text = A.J.B(24482)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelMessageBusy() As Panel
        Dim __ctrl As New Panel()
        Me.panelMessageBusy = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = A.J.B(24511)
        __ctrl.CssClass = A.J.B(24544)
        CType(__ctrl, IAttributeAccessor).SetAttribute(A.J.B(23222), A.J.B(23982))
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        ' Slice 2106 with length 280 ends at 2386, where the slice in __BuildControl__control13
        ' starts.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2106, 280, True))
        Dim busyLabel As Label = Me.__BuildControllblMessageBusy()
        __parser.AddParsedSubObject(busyLabel)
        __parser.AddParsedSubObject(New LiteralControl(A.J.B(24579)))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control6(ByVal __ctrl As Control)
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(A.J.B(23495)))
        Dim busyPanel As Panel = Me.__BuildControlpanelMessageBusy()
        __parser.AddParsedSubObject(busyPanel)
        __parser.AddParsedSubObject(New LiteralControl(A.J.B(23524)))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanelBusy() As UpdatePanel
        Dim __ctrl As New UpdatePanel()
        Me.UpdatePanelBusy = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control6))
        __ctrl.ID = A.J.B(24779)
        ' Always mode re-renders this panel on every async postback of the page, whatever
        ' triggered it, unlike the two Conditional panels inside the splitter.
        __ctrl.UpdateMode = UpdatePanelUpdateMode.Always
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmdPopupMessageLog() As Button
        Dim __ctrl As New Button()
        Me.cmdPopupMessageLog = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.CssClass = A.J.B(23922)
        ' ID key 24810 is popupMessageBusy's TargetControlID, so this button opens
        ' panelMessageBusy.
        __ctrl.ID = A.J.B(24810)
        __ctrl.Text = A.J.B(24344)
        CType(__ctrl, IAttributeAccessor).SetAttribute(A.J.B(23222), A.J.B(23982))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpopupMessageBusy() As AjaxControlToolkit.ModalPopupExtender
        Dim __ctrl As New AjaxControlToolkit.ModalPopupExtender()
        Me.popupMessageBusy = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = A.J.B(24847)
        __ctrl.BackgroundCssClass = A.J.B(24422)
        ' Key 24511 is panelMessageBusy's ID and key 24810 is cmdPopupMessageLog's ID. No cancel
        ' control is set here, unlike ButtonMessage_ModalPopupExtender. The BehaviorID of this
        ' extender is written into the output by __RenderContent1.
        __ctrl.PopupControlID = A.J.B(24511)
        CType(__ctrl, ExtenderControl).TargetControlID = A.J.B(24810)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblHeader2() As Label
        Dim __ctrl As New Label()
        Me.lblHeader2 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = A.J.B(24880)
        ' Text key 24901 is the same key __BuildControlTree uses for the page Title.
        __ctrl.Text = A.J.B(24901)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlPanel1() As Panel
        Dim __ctrl As New Panel()
        Me.Panel1 = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = A.J.B(24926)
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(A.J.B(24939)))
        Dim headerLabel As Label = Me.__BuildControllblHeader2()
        __parser.AddParsedSubObject(headerLabel)
        __parser.AddParsedSubObject(New LiteralControl(A.J.B(25217)))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDropShadowExtender5() As AjaxControlToolkit.DropShadowExtender
        Dim __ctrl As New AjaxControlToolkit.DropShadowExtender()
        Me.DropShadowExtender5 = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = A.J.B(25314)
        ' Key 24926 is Panel1's ID, so the shadow falls on the header panel; Opacity 0.5F makes it
        ' half transparent.
        CType(__ctrl, ExtenderControl).TargetControlID = A.J.B(24926)
        __ctrl.Opacity = 0.5F
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control11() As ComponentArt.Web.UI.SplitterPane
        Dim __ctrl As New ComponentArt.Web.UI.SplitterPane()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.PaneContentId = A.J.B(25353)
        __ctrl.Width = New Unit(100.0R, UnitType.Percentage)
        __ctrl.CssClass = A.J.B(25372)
        __ctrl.AllowScrolling = False
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control10(ByVal __ctrl As ComponentArt.Web.UI.SplitterPaneCollection)
        Dim pane As ComponentArt.Web.UI.SplitterPane = Me.__BuildControl__control11()
        __ctrl.Add(pane)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control9() As ComponentArt.Web.UI.SplitterPaneGroup
        Dim __ctrl As New ComponentArt.Web.UI.SplitterPaneGroup()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.Orientation = ComponentArt.Web.UI.SplitterOrientation.Horizontal
        __ctrl.SplitterBarCollapseImageUrl = A.J.B(25397)
        __ctrl.SplitterBarCollapseHoverImageUrl = A.J.B(25436)
        __ctrl.SplitterBarExpandImageUrl = A.J.B(25485)
        __ctrl.SplitterBarExpandHoverImageUrl = A.J.B(25524)
        __ctrl.SplitterBarCollapseImageWidth = 5
        __ctrl.SplitterBarCollapseImageHeight = 116
        __ctrl.SplitterBarCssClass = A.J.B(25573)
        __ctrl.SplitterBarCollapsedCssClass = A.J.B(25616)
        __ctrl.SplitterBarActiveCssClass = A.J.B(25677)
        __ctrl.SplitterBarWidth = 5
        ' The Panes collection is filled after the group's own settings are assigned.
        Me.__BuildControl__control10(__ctrl.Panes)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control8() As ComponentArt.Web.UI.SplitterLayout
        ' A single layout whose Panes is the group from __BuildControl__control9.
        Dim __ctrl As New ComponentArt.Web.UI.SplitterLayout()
        __ctrl.ApplyStyleSheetSkin(Me)
        Dim paneGroup As ComponentArt.Web.UI.SplitterPaneGroup = Me.__BuildControl__control9()
        __ctrl.Panes = paneGroup
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control7(ByVal __ctrl As ComponentArt.Web.UI.SplitterLayoutCollection)
        Dim layout As ComponentArt.Web.UI.SplitterLayout = Me.__BuildControl__control8()
        __ctrl.Add(layout)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblMessage() As Label
        Dim __ctrl As New Label()
        Me.lblMessage = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = A.J.B(25712)
        ' Starts with empty text, so the label shows nothing until a value is assigned.
        __ctrl.Text = ""
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblSelectInfo() As Label
        Dim __ctrl As New Label()
        Me.lblSelectInfo = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = A.J.B(25733)
        __ctrl.Text = A.J.B(25760)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlImage1() As Image
        Dim __ctrl As New Image()
        Me.Image1 = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = A.J.B(25851)
        __ctrl.ImageUrl = A.J.B(1033)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlibDownload() As ImageButton
        ' Enabled but hidden at first. A control with Visible False renders nothing, so it must be
        ' made visible on the server before its OnClientClick script or its postback can happen.
        ' ID key 25864 is a PostBackTrigger of UpdatePanelTreeview.
        Dim __ctrl As New ImageButton()
        Me.ibDownload = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = A.J.B(25864)
        __ctrl.BorderStyle = BorderStyle.None
        __ctrl.ImageUrl = A.J.B(25885)
        __ctrl.ToolTip = A.J.B(25928)
        __ctrl.Enabled = True
        __ctrl.Visible = False
        __ctrl.OnClientClick = A.J.B(25973)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlibRefresh() As ImageButton
        Dim __ctrl As New ImageButton()
        Me.ibRefresh = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        ' ID key 26117 is the other PostBackTrigger of UpdatePanelTreeview.
        __ctrl.ID = A.J.B(26117)
        __ctrl.BorderStyle = BorderStyle.None
        __ctrl.ImageUrl = A.J.B(26136)
        __ctrl.ToolTip = A.J.B(26177)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltreeview1() As ComponentArt.Web.UI.TreeView
        ' AutoPostBackOnSelect and AutoPostBackOnNodeExpand make each selection and each node
        ' expand post back to the server; drag and drop and node editing are off, and keyboard use
        ' is on.
        Dim __ctrl As New ComponentArt.Web.UI.TreeView()
        Me.treeview1 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = A.J.B(26204)
        __ctrl.DragAndDropEnabled = False
        __ctrl.NodeEditingEnabled = False
        __ctrl.KeyboardEnabled = True
        __ctrl.AutoTheming = True
        __ctrl.ShowLines = True
        ' View state stays on, so the tree's saved state round-trips with each of those postbacks.
        CType(__ctrl, Control).EnableViewState = True
        __ctrl.AutoPostBackOnSelect = True
        __ctrl.AutoPostBackOnNodeExpand = True
        __ctrl.DefaultImageHeight = 16
        __ctrl.DefaultImageWidth = 16
        CType(__ctrl, WebControl).BorderStyle = BorderStyle.None
        __ctrl.FillContainer = True
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelFileManager() As Panel
        Dim __ctrl As New Panel()
        Me.panelFileManager = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = A.J.B(26223)
        __ctrl.Visible = True
        CType(__ctrl, IAttributeAccessor).SetAttribute(A.J.B(23222), A.J.B(26256))
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        ' Literal keys 26337 and 26430 wrap the tree here and also wrap cmdRefresh in PanelUpload.
        __parser.AddParsedSubObject(New LiteralControl(A.J.B(26337)))
        Dim fileTree As ComponentArt.Web.UI.TreeView = Me.__BuildControltreeview1()
        __parser.AddParsedSubObject(fileTree)
        __parser.AddParsedSubObject(New LiteralControl(A.J.B(26430)))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control13(ByVal __ctrl As Control)
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2386, 287, True))
        Dim selectInfoLabel As Label = Me.__BuildControllblSelectInfo()
        __parser.AddParsedSubObject(selectInfoLabel)
        __parser.AddParsedSubObject(New LiteralControl(A.J.B(26515)))
        Dim infoImage As Image = Me.__BuildControlImage1()
        __parser.AddParsedSubObject(infoImage)
        __parser.AddParsedSubObject(New LiteralControl(A.J.B(26636)))
        Dim downloadButton As ImageButton = Me.__BuildControlibDownload()
        __parser.AddParsedSubObject(downloadButton)
        __parser.AddParsedSubObject(New LiteralControl(A.J.B(27014)))
        Dim refreshButton As ImageButton = Me.__BuildControlibRefresh()
        __parser.AddParsedSubObject(refreshButton)
        __parser.AddParsedSubObject(New LiteralControl(A.J.B(27244)))
        Dim fileManagerPanel As Panel = Me.__BuildControlpanelFileManager()
        __parser.AddParsedSubObject(fileManagerPanel)
        __parser.AddParsedSubObject(New LiteralControl(A.J.B(27642)))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control15() As PostBackTrigger
        Dim __ctrl As New PostBackTrigger()
        __ctrl.ControlID = A.J.B(26117)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control16() As PostBackTrigger
        Dim __ctrl As New PostBackTrigger()
        __ctrl.ControlID = A.J.B(25864)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control14(ByVal __ctrl As UpdatePanelTriggerCollection)
        Dim refreshTrigger As PostBackTrigger = Me.__BuildControl__control15()
        __ctrl.Add(refreshTrigger)
        Dim downloadTrigger As PostBackTrigger = Me.__BuildControl__control16()
        __ctrl.Add(downloadTrigger)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanelTreeview() As UpdatePanel
        Dim __ctrl As New UpdatePanel()
        Me.UpdatePanelTreeview = __ctrl
        __ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control13))
        __ctrl.ID = A.J.B(27723)
        ' Conditional: the panel re-renders only for its own triggers, async postbacks from its
        ' child controls, or an explicit Update call.
        __ctrl.UpdateMode = UpdatePanelUpdateMode.Conditional
        ' Triggers are filled from the panel's own collection; they apply to this panel only.
        Me.__BuildControl__control14(__ctrl.Triggers)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblUploadInfo() As Label
        Dim __ctrl As New Label()
        Me.lblUploadInfo = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = A.J.B(27762)
        __ctrl.Text = A.J.B(27789)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblAllowedFiletypes() As Label
        Dim __ctrl As New Label()
        Me.lblAllowedFiletypes = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = A.J.B(27900)
        __ctrl.Text = A.J.B(377)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlajaxFileUpload1() As AjaxControlToolkit.AjaxFileUpload
        ' Takes at most 10 files per batch and starts uploading only when the user asks
        ' (AutoStartUpload False). Each file is limited by MaxFileSize 51200, and only the types
        ' in key 27970 are accepted. OnClientUploadCompleteAll names the client function that runs
        ' once the whole batch finishes.
        Dim __ctrl As New AjaxControlToolkit.AjaxFileUpload()
        Me.ajaxFileUpload1 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = A.J.B(27939)
        CType(__ctrl, WebControl).Width = New Unit(500.0R, UnitType.Pixel)
        __ctrl.MaximumNumberOfFiles = 10
        __ctrl.AutoStartUpload = False
        __ctrl.MaxFileSize = 51200
        __ctrl.AllowedFileTypes = A.J.B(27970)
        __ctrl.OnClientUploadCompleteAll = A.J.B(28001)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmdRefresh() As Button
        Dim __ctrl As New Button()
        ' A button with empty text, and attribute key 23222 set to value 28051. Its ID key 28030
        ' is UpdatePanelUpload's async trigger. __RenderContent1 writes its UniqueID into the
        ' output.
        Me.cmdRefresh = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = A.J.B(28030)
        __ctrl.Text = ""
        CType(__ctrl, IAttributeAccessor).SetAttribute(A.J.B(23222), A.J.B(28051))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlPanelUpload() As Panel
        Dim __ctrl As New Panel()
        Me.PanelUpload = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = A.J.B(28078)
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(A.J.B(28101)))
        Dim uploadInfoLabel As Label = Me.__BuildControllblUploadInfo()
        __parser.AddParsedSubObject(uploadInfoLabel)
        ' Literal key 28299 separates the two labels and then the second label from the upload
        ' control.
        __parser.AddParsedSubObject(New LiteralControl(A.J.B(28299)))
        Dim allowedTypesLabel As Label = Me.__BuildControllblAllowedFiletypes()
        __parser.AddParsedSubObject(allowedTypesLabel)
        __parser.AddParsedSubObject(New LiteralControl(A.J.B(28299)))
        Dim fileUpload As AjaxControlToolkit.AjaxFileUpload = Me.__BuildControlajaxFileUpload1()
        __parser.AddParsedSubObject(fileUpload)
        __parser.AddParsedSubObject(New LiteralControl(A.J.B(26337)))
        Dim refreshButton As Button = Me.__BuildControlcmdRefresh()
        __parser.AddParsedSubObject(refreshButton)
        __parser.AddParsedSubObject(New LiteralControl(A.J.B(26430)))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control17(ByVal __ctrl As Control)
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(A.J.B(26430)))
        Dim uploadPanel As Panel = Me.__BuildControlPanelUpload()
        __parser.AddParsedSubObject(uploadPanel)
        __parser.AddParsedSubObject(New LiteralControl(A.J.B(28509)))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control19() As AsyncPostBackTrigger
        ' Async trigger on cmdRefresh (ID key 28030) for the event named by key 28586; that event
        ' refreshes UpdatePanelUpload as a partial update.
        Dim __ctrl As New AsyncPostBackTrigger()
        __ctrl.ControlID = A.J.B(28030)
        __ctrl.EventName = A.J.B(28586)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control18(ByVal __ctrl As UpdatePanelTriggerCollection)
        Dim refreshTrigger As AsyncPostBackTrigger = Me.__BuildControl__control19()
        __ctrl.Add(refreshTrigger)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanelUpload() As UpdatePanel
        Dim __ctrl As New UpdatePanel()
        Me.UpdatePanelUpload = __ctrl
        __ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control17))
        __ctrl.ID = A.J.B(28597)
        __ctrl.UpdateMode = UpdatePanelUpdateMode.Conditional
        Me.__BuildControl__control18(__ctrl.Triggers)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelMain() As Panel
        Dim __ctrl As New Panel()
        Me.panelMain = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = A.J.B(28632)
        __ctrl.Visible = True
        __ctrl.BorderStyle = BorderStyle.None
        __ctrl.BorderWidth = New Unit(2.0R, UnitType.Pixel)
        __ctrl.BorderColor = System.Drawing.Color.Gray
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(A.J.B(28651)))
        Dim messageLabel As Label = Me.__BuildControllblMessage()
        __parser.AddParsedSubObject(messageLabel)
        ' Slice 2673 plus 324 ends at 2997, where the first slice written by __RenderContent1
        ' begins.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2673, 324, True))
        Dim treeviewPanel As UpdatePanel = Me.__BuildControlUpdatePanelTreeview()
        __parser.AddParsedSubObject(treeviewPanel)
        __parser.AddParsedSubObject(New LiteralControl(A.J.B(29095)))
        Dim uploadPanel As UpdatePanel = Me.__BuildControlUpdatePanelUpload()
        __parser.AddParsedSubObject(uploadPanel)
        __parser.AddParsedSubObject(New LiteralControl(A.J.B(29367)))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlmyContent() As ComponentArt.Web.UI.SplitterPaneContent
        Dim __ctrl As New ComponentArt.Web.UI.SplitterPaneContent()
        Me.myContent = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = A.J.B(25353)
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(A.J.B(29601)))
        Dim mainPanel As Panel = Me.__BuildControlpanelMain()
        __parser.AddParsedSubObject(mainPanel)
        __parser.AddParsedSubObject(New LiteralControl(A.J.B(29642)))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control12(ByVal __ctrl As ComponentArt.Web.UI.SplitterPaneContentCollection)
        Dim paneContent As ComponentArt.Web.UI.SplitterPaneContent = Me.__BuildControlmyContent()
        ' The content is cast to Control for the collection's Add.
        __ctrl.Add(CType(paneContent, Control))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlSplitter1() As ComponentArt.Web.UI.Splitter
        Dim __ctrl As New ComponentArt.Web.UI.Splitter()
        Me.Splitter1 = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = A.J.B(29719)
        __ctrl.FillHeight = True
        __ctrl.FillWidth = True
        __ctrl.ImagesBaseUrl = A.J.B(29738)
        __ctrl.WidthAdjustment = 25
        Me.__BuildControl__control7(__ctrl.Layouts)
        Me.__BuildControl__control12(__ctrl.Content)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlContent1(ByVal __ctrl As Control)
        Dim progress As UpdateProgress = Me.__BuildControlupdateProgressMain()
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(progress)
        Dim messagePanel As Panel = Me.__BuildControlpanelMessage()
        __parser.AddParsedSubObject(messagePanel)
        Dim messageButton As Button = Me.__BuildControlButtonMessage()
        __parser.AddParsedSubObject(messageButton)
        Dim messagePopup As AjaxControlToolkit.ModalPopupExtender = Me.__BuildControlButtonMessage_ModalPopupExtender()
        __parser.AddParsedSubObject(messagePopup)
        Dim busyPanel As UpdatePanel = Me.__BuildControlUpdatePanelBusy()
        __parser.AddParsedSubObject(busyPanel)
        Dim logButton As Button = Me.__BuildControlcmdPopupMessageLog()
        __parser.AddParsedSubObject(logButton)
        Dim busyPopup As AjaxControlToolkit.ModalPopupExtender = Me.__BuildControlpopupMessageBusy()
        __parser.AddParsedSubObject(busyPopup)
        Dim headerPanel As Panel = Me.__BuildControlPanel1()
        __parser.AddParsedSubObject(headerPanel)
        Dim dropShadow As AjaxControlToolkit.DropShadowExtender = Me.__BuildControlDropShadowExtender5()
        __parser.AddParsedSubObject(dropShadow)
        Dim splitter As ComponentArt.Web.UI.Splitter = Me.__BuildControlSplitter1()
        __parser.AddParsedSubObject(splitter)
        ' With a render delegate set, the container renders through __RenderContent1 instead of
        ' rendering its children on its own.
        __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__RenderContent1))
    End Sub

    ''' <summary>
    ''' Writes the content region: slices 2997 (length 591) and 3588 (length 484) mixed with runtime
    ''' values, then the ten children separated by literal text. ClientID and BehaviorID are read at
    ''' render time, so they carry the final names that panelFileManager and popupMessageBusy get
    ''' inside the master page.
    ''' </summary>
    Private Sub __RenderContent1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
        Me.WriteUTF8ResourceString(__w, 2997, 591, True)
        ' panelFileManager.ClientID is written seven times in all, each time followed by a
        ' different literal piece.
        __w.Write(Me.panelFileManager.ClientID)
        __w.Write(A.J.B(29753))
        __w.Write(CType(Me.popupMessageBusy, AjaxControlToolkit.ExtenderControlBase).BehaviorID)
        Me.WriteUTF8ResourceString(__w, 3588, 484, True)
        ' UniqueID, unlike ClientID, is the name a control posts back under, so the output carries
        ' cmdRefresh's postback name.
        __w.Write(Me.cmdRefresh.UniqueID)
        __w.Write(A.J.B(30227))
        __w.Write(Me.panelFileManager.ClientID)
        __w.Write(A.J.B(30729))
        __w.Write(Me.panelFileManager.ClientID)
        __w.Write(A.J.B(30826))
        __w.Write(Me.panelFileManager.ClientID)
        __w.Write(A.J.B(30925))
        __w.Write(Me.panelFileManager.ClientID)
        __w.Write(A.J.B(30729))
        __w.Write(Me.panelFileManager.ClientID)
        __w.Write(A.J.B(31165))
        __w.Write(Me.panelFileManager.ClientID)
        __w.Write(A.J.B(31278))
        ' Index 0 is updateProgressMain. The separators alternate between keys 31626 and 31643,
        ' and key 31656 closes the region. An index beyond the ten added controls would throw.
        parameterContainer.Controls(0).RenderControl(__w)
        __w.Write(A.J.B(31626))
        parameterContainer.Controls(1).RenderControl(__w)
        __w.Write(A.J.B(31643))
        parameterContainer.Controls(2).RenderControl(__w)
        __w.Write(A.J.B(31643))
        parameterContainer.Controls(3).RenderControl(__w)
        __w.Write(A.J.B(31626))
        parameterContainer.Controls(4).RenderControl(__w)
        __w.Write(A.J.B(31643))
        parameterContainer.Controls(5).RenderControl(__w)
        __w.Write(A.J.B(31643))
        parameterContainer.Controls(6).RenderControl(__w)
        __w.Write(A.J.B(31626))
        parameterContainer.Controls(7).RenderControl(__w)
        __w.Write(A.J.B(31643))
        parameterContainer.Controls(8).RenderControl(__w)
        __w.Write(A.J.B(31626))
        ' Index 9 is Splitter1, the last control added in __BuildControlContent1.
        parameterContainer.Controls(9).RenderControl(__w)
        __w.Write(A.J.B(31656))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As filemanager_aspx)
        __ctrl.Title = A.J.B(24901)
        __ctrl.MasterPageFile = A.J.B(31665)
        Me.InitializeCulture()
        ' Registers __BuildControlContent1 for the master page placeholder named by key 31704;
        ' that template is built only when the master page instantiates it.
        Me.AddContentTemplate(A.J.B(31704), New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent1)))
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        ' The page's own tree gets only this literal, key 31656, the same key that closes
        ' __RenderContent1's output.
        __parser.AddParsedSubObject(New LiteralControl(A.J.B(31656)))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        ' Base initialization runs first. The resource pointer has to be set before
        ' __BuildControlTree, because the builders' CreateResourceBasedLiteralControl calls and
        ' __RenderContent1 read slices from it.
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(filemanager_aspx.__stringResource, 0)
        Me.__BuildControlTree(Me)
        ' Dependencies are attached per instance from the list wrapped once in the constructor.
        Me.AddWrappedFileDependencies(filemanager_aspx.__fileDependencies)
        ' Request validation mode is set to Disabled for the page after the tree is built; child
        ' controls inherit that mode unless they set their own.
        Me.ValidateRequestMode = ValidateRequestMode.Disabled
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return -1483248784
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub

End Class
End Namespace
