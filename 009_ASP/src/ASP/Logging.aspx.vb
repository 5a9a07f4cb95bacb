' Builds the server control tree for a log-viewing page that inherits Global.Logging and is placed
' inside a master page. The constructor caches a string resource and four file-dependency paths in
' shared fields. FrameworkInitialize points the page at that resource, builds the tree and
' registers the dependencies. Each __BuildControl method creates one control, stores it in the
' matching base-class field and returns it. Its parent adds it, with literal text around it,
' through IParserAccessor. The single content template holds a progress indicator, two modal
' popups, a toolbar panel and a two-pane splitter with a tree and a log area, and a custom render
' method writes these in a fixed index order.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
    ''' <summary>
    ''' Fields such as updateProgressMain, panelMessage, treeview1 and lblDaemonLog are assigned
    ''' through Me but not declared in this class, so they come from Global.Logging. Assigning them
    ''' here is what lets the base class's code reach the built controls.
    ''' </summary>
    Public Class logging_aspx
        Inherits Global.Logging

        ''' <summary>
        ''' Shared by every instance of the page. It turns True once a constructor has filled
        ''' __stringResource and __fileDependencies, so later instances skip re-reading them.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Result of ReadStringResource. FrameworkInitialize hands it to SetStringResourcePointer,
        ''' and each CreateResourceBasedLiteralControl and WriteUTF8ResourceString call then reads
        ''' an offset/length slice out of it.
        ''' </summary>
        Private Shared __stringResource As Object
        ''' <summary>
        ''' Wrapped form of the four dependency paths collected in the constructor.
        ''' AddWrappedFileDependencies receives it each time FrameworkInitialize runs.
        ''' </summary>
        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            ' Set on every instance before the shared check, so each page object carries its own
            ' app-relative path. The same key is dependencies(0), so the page's own file is one of
            ' the files it depends on.
            Me.AppRelativeVirtualPath = StringTable.Lookup(10603)
            ' Only a construction that finds the flag still False reads the resource and builds
            ' the dependency list; otherwise the shared values are reused as they are.
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                ' VB array bounds are inclusive, so dependencies(3) has four slots, indexes 0
                ' through 3, and all four are filled below.
                Dim dependencies(3) As String
                dependencies(0) = StringTable.Lookup(10603)
                ' Key 10551 is also the MasterPageFile key in __BuildControlTree, so the master
                ' page is listed among the dependencies.
                dependencies(1) = StringTable.Lookup(10551)
                dependencies(2) = StringTable.Lookup(10632)
                dependencies(3) = StringTable.Lookup(10677)
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                ' The flag is set last. If ReadStringResource or GetWrappedFileDependencies
                ' throws, it stays False and the next construction tries again.
                __initialized = True
            End If
        End Sub

        ''' <summary>
        ''' Returning False turns off ASP.NET's name-based wiring of handlers such as Page_Load.
        ''' Page events in the base class therefore fire only through handlers attached explicitly.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As Image
            Dim __ctrl As New Image()
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = StringTable.Lookup(3361)
            __ctrl.ImageUrl = StringTable.Lookup(3374)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As Panel
            Dim __ctrl As New Panel()
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = StringTable.Lookup(3425)
            CType(__ctrl, IAttributeAccessor).SetAttribute(StringTable.Lookup(3444), StringTable.Lookup(3455))
            Dim image As Image
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(3530)))
            image = __BuildControl__control5()
            __parser.AddParsedSubObject(image)
            __parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(3585)))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As Panel
            Dim __ctrl As New Panel()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = StringTable.Lookup(3634)
            Dim panel As Panel
            __ctrl.Width = New Unit(100.0R, UnitType.Percentage)
            __ctrl.Height = New Unit(100.0R, UnitType.Percentage)
            __ctrl.CssClass = StringTable.Lookup(3661)
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(3680)))
            panel = __BuildControl__control4()
            __parser.AddParsedSubObject(panel)
            __parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(3717)))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control2(ByVal __ctrl As Control)
            Dim panel As Panel
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(3717)))
            panel = __BuildControl__control3()
            __parser.AddParsedSubObject(panel)
            __parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(3746)))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlupdateProgressMain() As UpdateProgress
            Dim __ctrl As New UpdateProgress()
            Me.updateProgressMain = __ctrl
            __ctrl.TemplateControl = Me
            ' Only a delegate is stored here. __BuildControl__control2 runs later, when the
            ' progress template is instantiated, not while this method runs.
            __ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control2))
            __ctrl.ID = StringTable.Lookup(3767)
            ' DisplayAfter is in milliseconds. The indicator appears only if an async postback is
            ' still running after 500 ms, so refreshes faster than half a second show nothing.
            __ctrl.DisplayAfter = 500
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllblMessageCaption() As Label
            Dim __ctrl As New Label()
            Me.lblMessageCaption = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = StringTable.Lookup(3804)
            __ctrl.Text = StringTable.Lookup(3839)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlpanelMessageDrag() As Panel
            Dim __ctrl As New Panel()
            Me.panelMessageDrag = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = StringTable.Lookup(3860)
            Dim label As Label
            Dim __parser As IParserAccessor = __ctrl
            ' Resource slices are laid out back to back: this one is offset 0, length 309. The
            ' next starts at 309 (0+309), then 1060 (309+751), 1812, 2106, 2386 and 2646. Changing
            ' one length shifts every later offset.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 309, True))
            label = __BuildControllblMessageCaption()
            __parser.AddParsedSubObject(label)
            __parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(3893)))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllblMessageMessage() As Label
            Dim __ctrl As New Label()
            Me.lblMessageMessage = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = StringTable.Lookup(4073)
            __ctrl.Text = StringTable.Lookup(4108)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlimgMessage() As Image
            Dim __ctrl As New Image()
            Me.imgMessage = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = StringTable.Lookup(4123)
            __ctrl.ImageUrl = StringTable.Lookup(833)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlButtonOK() As Button
            Dim __ctrl As New Button()
            Me.ButtonOK = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.CssClass = StringTable.Lookup(4144)
            __ctrl.ID = StringTable.Lookup(4157)
            __ctrl.Text = StringTable.Lookup(1905)
            __ctrl.Width = New Unit(96.0R, UnitType.Pixel)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlpanelMessage() As Panel
            Dim __ctrl As New Panel()
            Me.panelMessage = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = StringTable.Lookup(4174)
            ' Uses the same attribute name/value pair (keys 3444 and 4199) as ButtonMessage,
            ' panelMessageBusy and cmdPopupMessageLog.
            CType(__ctrl, IAttributeAccessor).SetAttribute(StringTable.Lookup(3444), StringTable.Lookup(4199))
            __ctrl.BorderStyle = BorderStyle.Solid
            Dim dragPanel As Panel
            Dim label As Label
            Dim image As Image
            Dim button As Button
            ' Together with the style and colour set around it, this gives the popup a 2-pixel
            ' solid gray frame.
            __ctrl.BorderWidth = New Unit(2.0R, UnitType.Pixel)
            __ctrl.BorderColor = System.Drawing.Color.Gray
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(3746)))
            dragPanel = __BuildControlpanelMessageDrag()
            __parser.AddParsedSubObject(dragPanel)
            ' Literal between the drag strip and the message label. It covers resource offset 309
            ' for 751 characters and ends at 1060, where the next slice starts.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(309, 751, True))
            label = __BuildControllblMessageMessage()
            __parser.AddParsedSubObject(label)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1060, 752, True))
            image = __BuildControlimgMessage()
            __parser.AddParsedSubObject(image)
            ' The image and the OK button are separated by a plain string-table literal rather
            ' than a resource slice, so the resource offsets skip straight from 1060+752 to 1812.
            __parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(4224)))
            button = __BuildControlButtonOK()
            __parser.AddParsedSubObject(button)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1812, 294, True))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlButtonMessage() As Button
            Dim __ctrl As New Button()
            Me.ButtonMessage = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.CssClass = StringTable.Lookup(4144)
            __ctrl.ID = StringTable.Lookup(4534)
            __ctrl.Text = StringTable.Lookup(4561)
            CType(__ctrl, IAttributeAccessor).SetAttribute(StringTable.Lookup(3444), StringTable.Lookup(4199))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlButtonMessage_ModalPopupExtender() As Global.AjaxControlToolkit.ModalPopupExtender
            Dim __ctrl As New Global.AjaxControlToolkit.ModalPopupExtender()
            Me.ButtonMessage_ModalPopupExtender = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = StringTable.Lookup(4574)
            ' Background class key 4639 is shared with popupMessageBusy, so both popups dim the
            ' page the same way.
            __ctrl.BackgroundCssClass = StringTable.Lookup(4639)
            __ctrl.PopupControlID = StringTable.Lookup(4174)
            __ctrl.TargetControlID = StringTable.Lookup(4534)
            __ctrl.PopupDragHandleControlID = StringTable.Lookup(3860)
            __ctrl.CancelControlID = StringTable.Lookup(4157)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllblMessageBusy() As Label
            Dim __ctrl As New Label()
            Me.lblMessageBusy = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = StringTable.Lookup(4670)
            __ctrl.Font.Bold = True
            __ctrl.Text = StringTable.Lookup(4699)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlpanelMessageBusy() As Panel
            Dim __ctrl As New Panel()
            Me.panelMessageBusy = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = StringTable.Lookup(4728)
            __ctrl.CssClass = StringTable.Lookup(4761)
            CType(__ctrl, IAttributeAccessor).SetAttribute(StringTable.Lookup(3444), StringTable.Lookup(4199))
            Dim label As Label
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2106, 280, True))
            label = __BuildControllblMessageBusy()
            __parser.AddParsedSubObject(label)
            __parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(4796)))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control6(ByVal __ctrl As Control)
            Dim panel As Panel
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(3717)))
            panel = __BuildControlpanelMessageBusy()
            __parser.AddParsedSubObject(panel)
            __parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(3746)))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanelBusy() As UpdatePanel
            Dim __ctrl As New UpdatePanel()
            Me.UpdatePanelBusy = __ctrl
            __ctrl.TemplateControl = Me
            ' The template delegate runs when the UpdatePanel instantiates its content, so
            ' panelMessageBusy and its label are created then, not while this method runs.
            __ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control6))
            __ctrl.ID = StringTable.Lookup(4996)
            ' Always mode sends this panel's content back on every asynchronous postback from
            ' anywhere on the page, not only on its own triggers.
            __ctrl.UpdateMode = UpdatePanelUpdateMode.Always
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlcmdPopupMessageLog() As Button
            Dim __ctrl As New Button()
            Me.cmdPopupMessageLog = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.CssClass = StringTable.Lookup(4144)
            __ctrl.ID = StringTable.Lookup(5027)
            __ctrl.Text = StringTable.Lookup(4561)
            CType(__ctrl, IAttributeAccessor).SetAttribute(StringTable.Lookup(3444), StringTable.Lookup(4199))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlpopupMessageBusy() As Global.AjaxControlToolkit.ModalPopupExtender
            Dim __ctrl As New Global.AjaxControlToolkit.ModalPopupExtender()
            Me.popupMessageBusy = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = StringTable.Lookup(5064)
            __ctrl.BackgroundCssClass = StringTable.Lookup(4639)
            __ctrl.PopupControlID = StringTable.Lookup(4728)
            __ctrl.TargetControlID = StringTable.Lookup(5027)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllblHeader2() As Label
            Dim __ctrl As New Label()
            Me.lblHeader2 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = StringTable.Lookup(5097)
            __ctrl.Text = StringTable.Lookup(5118)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlpanelLogging() As Panel
            Dim __ctrl As New Panel()
            Me.panelLogging = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = StringTable.Lookup(5133)
            Dim label As Label
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(5158)))
            label = __BuildControllblHeader2()
            __parser.AddParsedSubObject(label)
            __parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(5484)))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDropShadowExtender5() As Global.AjaxControlToolkit.DropShadowExtender
            Dim __ctrl As New Global.AjaxControlToolkit.DropShadowExtender()
            Me.DropShadowExtender5 = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = StringTable.Lookup(5630)
            __ctrl.TargetControlID = StringTable.Lookup(5133)
            __ctrl.Opacity = 0.5F
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlcmbServers() As DropDownList
            Dim __ctrl As New DropDownList()
            Me.cmbServers = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = StringTable.Lookup(5669)
            __ctrl.AutoPostBack = True
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtSearch() As TextBox
            Dim __ctrl As New TextBox()
            Me.txtSearch = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = StringTable.Lookup(5690)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlcmdFind() As Button
            Dim __ctrl As New Button()
            Me.cmdFind = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = StringTable.Lookup(5709)
            __ctrl.Text = StringTable.Lookup(2879)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlcmdFindNext() As Button
            Dim __ctrl As New Button()
            Me.cmdFindNext = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = StringTable.Lookup(5724)
            __ctrl.Text = StringTable.Lookup(2903)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As ListItem
            Dim __ctrl As New ListItem()
            __ctrl.Text = StringTable.Lookup(2002)
            __ctrl.Selected = True
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control10() As ListItem
            Dim __ctrl As New ListItem()
            __ctrl.Text = StringTable.Lookup(1905)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control11() As ListItem
            Dim __ctrl As New ListItem()
            __ctrl.Text = StringTable.Lookup(1984)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As ListItem
            Dim __ctrl As New ListItem()
            __ctrl.Text = StringTable.Lookup(1940)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control13() As ListItem
            Dim __ctrl As New ListItem()
            __ctrl.Text = StringTable.Lookup(1892)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control8(ByVal __ctrl As ListItemCollection)
            Dim item1 As ListItem = __BuildControl__control9()
            __ctrl.Add(item1)
            Dim item2 As ListItem = __BuildControl__control10()
            __ctrl.Add(item2)
            Dim item3 As ListItem = __BuildControl__control11()
            __ctrl.Add(item3)
            Dim item4 As ListItem = __BuildControl__control12()
            __ctrl.Add(item4)
            Dim item5 As ListItem = __BuildControl__control13()
            __ctrl.Add(item5)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlcmbFilter() As DropDownList
            Dim __ctrl As New DropDownList()
            Me.cmbFilter = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = StringTable.Lookup(5747)
            __ctrl.AutoPostBack = True
            Me.__BuildControl__control8(__ctrl.Items)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As ListItem
            Dim __ctrl As New ListItem()
            __ctrl.Text = StringTable.Lookup(5766)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As ListItem
            Dim __ctrl As New ListItem()
            __ctrl.Text = StringTable.Lookup(5781)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As ListItem
            Dim __ctrl As New ListItem()
            __ctrl.Text = StringTable.Lookup(5796)
            __ctrl.Selected = True
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As ListItem
            Dim __ctrl As New ListItem()
            __ctrl.Text = StringTable.Lookup(5807)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control19() As ListItem
            Dim __ctrl As New ListItem()
            __ctrl.Text = StringTable.Lookup(5820)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control14(ByVal __ctrl As ListItemCollection)
            Dim item1 As ListItem = __BuildControl__control15()
            __ctrl.Add(item1)
            Dim item2 As ListItem = __BuildControl__control16()
            __ctrl.Add(item2)
            Dim item3 As ListItem = __BuildControl__control17()
            __ctrl.Add(item3)
            Dim item4 As ListItem = __BuildControl__control18()
            __ctrl.Add(item4)
            Dim item5 As ListItem = __BuildControl__control19()
            __ctrl.Add(item5)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlcmbFontSize() As DropDownList
            Dim __ctrl As New DropDownList()
            Me.cmbFontSize = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = StringTable.Lookup(5831)
            __ctrl.AutoPostBack = True
            Me.__BuildControl__control14(__ctrl.Items)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlchkCompleteFile() As CheckBox
            Dim __ctrl As New CheckBox()
            Me.chkCompleteFile = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = StringTable.Lookup(5854)
            __ctrl.Text = StringTable.Lookup(5885)
            __ctrl.ToolTip = StringTable.Lookup(5922)
            __ctrl.AutoPostBack = True
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlchkRefresh() As CheckBox
            Dim __ctrl As New CheckBox()
            Me.chkRefresh = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = StringTable.Lookup(5951)
            __ctrl.Text = StringTable.Lookup(5972)
            __ctrl.AutoPostBack = True
            __ctrl.Checked = True
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlcmdRefreshFiles() As Button
            Dim __ctrl As New Button()
            Me.cmdRefreshFiles = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = StringTable.Lookup(5997)
            __ctrl.Text = StringTable.Lookup(6028)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlcmdRefreshLog() As Button
            Dim __ctrl As New Button()
            Me.cmdRefreshLog = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = StringTable.Lookup(6055)
            __ctrl.Text = StringTable.Lookup(6082)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control7(ByVal __ctrl As Control)
            Dim loggingPanel As Panel
            Dim refreshCheck As CheckBox
            Dim refreshFilesButton As Button
            Dim refreshLogButton As Button
            Dim shadowExtender As Global.AjaxControlToolkit.DropShadowExtender
            Dim serversList As DropDownList
            Dim searchBox As TextBox
            Dim findButton As Button
            Dim findNextButton As Button
            Dim filterList As DropDownList
            Dim fontSizeList As DropDownList
            Dim completeFileCheck As CheckBox
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(3717)))
            loggingPanel = __BuildControlpanelLogging()
            __parser.AddParsedSubObject(loggingPanel)
            __parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(3717)))
            ' The shadow extender is added right after panelLogging in the same container and
            ' finds its target by the ID string of key 5133.
            shadowExtender = __BuildControlDropShadowExtender5()
            __parser.AddParsedSubObject(shadowExtender)
            __parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(6105)))
            serversList = __BuildControlcmbServers()
            __parser.AddParsedSubObject(serversList)
            __parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(6445)))
            searchBox = __BuildControltxtSearch()
            __parser.AddParsedSubObject(searchBox)
            __parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(6685)))
            findButton = __BuildControlcmdFind()
            __parser.AddParsedSubObject(findButton)
            findNextButton = __BuildControlcmdFindNext()
            __parser.AddParsedSubObject(findNextButton)
            __parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(6698)))
            filterList = __BuildControlcmbFilter()
            __parser.AddParsedSubObject(filterList)
            __parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(6781)))
            fontSizeList = __BuildControlcmbFontSize()
            __parser.AddParsedSubObject(fontSizeList)
            __parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(6868)))
            completeFileCheck = __BuildControlchkCompleteFile()
            __parser.AddParsedSubObject(completeFileCheck)
            __parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(6868)))
            refreshCheck = __BuildControlchkRefresh()
            __parser.AddParsedSubObject(refreshCheck)
            __parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(6868)))
            refreshFilesButton = __BuildControlcmdRefreshFiles()
            __parser.AddParsedSubObject(refreshFilesButton)
            __parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(6868)))
            refreshLogButton = __BuildControlcmdRefreshLog()
            __parser.AddParsedSubObject(refreshLogButton)
            __parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(6933)))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel1() As UpdatePanel
            Dim __ctrl As New UpdatePanel()
            Me.UpdatePanel1 = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control7))
            __ctrl.ID = StringTable.Lookup(7111)
            __ctrl.UpdateMode = UpdatePanelUpdateMode.Always
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control24() As Global.ComponentArt.Web.UI.SplitterPane
            Dim __ctrl As New Global.ComponentArt.Web.UI.SplitterPane()
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.PaneContentId = StringTable.Lookup(7136)
            __ctrl.Width = New Unit(20.0R, UnitType.Percentage)
            __ctrl.CssClass = StringTable.Lookup(7167)
            __ctrl.AllowScrolling = False
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control25() As Global.ComponentArt.Web.UI.SplitterPane
            Dim __ctrl As New Global.ComponentArt.Web.UI.SplitterPane()
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.PaneContentId = StringTable.Lookup(7192)
            __ctrl.Width = New Unit(80.0R, UnitType.Percentage)
            __ctrl.CssClass = StringTable.Lookup(7167)
            __ctrl.AllowScrolling = True
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control23(ByVal __ctrl As Global.ComponentArt.Web.UI.SplitterPaneCollection)
            Dim treePane As Global.ComponentArt.Web.UI.SplitterPane = __BuildControl__control24()
            __ctrl.Add(treePane)
            Dim logPane As Global.ComponentArt.Web.UI.SplitterPane = __BuildControl__control25()
            __ctrl.Add(logPane)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control22() As Global.ComponentArt.Web.UI.SplitterPaneGroup
            Dim __ctrl As New Global.ComponentArt.Web.UI.SplitterPaneGroup()
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.Orientation = Global.ComponentArt.Web.UI.SplitterOrientation.Horizontal
            __ctrl.SplitterBarCollapseImageUrl = StringTable.Lookup(7213)
            __ctrl.SplitterBarCollapseHoverImageUrl = StringTable.Lookup(7252)
            __ctrl.SplitterBarExpandImageUrl = StringTable.Lookup(7301)
            __ctrl.SplitterBarExpandHoverImageUrl = StringTable.Lookup(7340)
            __ctrl.SplitterBarCollapseImageWidth = 5
            __ctrl.SplitterBarCollapseImageHeight = 116
            __ctrl.SplitterBarCssClass = StringTable.Lookup(7389)
            __ctrl.SplitterBarCollapsedCssClass = StringTable.Lookup(7432)
            __ctrl.SplitterBarActiveCssClass = StringTable.Lookup(7493)
            __ctrl.SplitterBarWidth = 7
            Me.__BuildControl__control23(__ctrl.Panes)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control21() As Global.ComponentArt.Web.UI.SplitterLayout
            Dim __ctrl As New Global.ComponentArt.Web.UI.SplitterLayout()
            __ctrl.ApplyStyleSheetSkin(Me)
            Dim paneGroup As Global.ComponentArt.Web.UI.SplitterPaneGroup = __BuildControl__control22()
            __ctrl.Panes = paneGroup
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control20(ByVal __ctrl As Global.ComponentArt.Web.UI.SplitterLayoutCollection)
            Dim layout As Global.ComponentArt.Web.UI.SplitterLayout = __BuildControl__control21()
            __ctrl.Add(layout)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControltreeview1() As Global.ComponentArt.Web.UI.TreeView
            Dim __ctrl As New Global.ComponentArt.Web.UI.TreeView()
            Me.treeview1 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = StringTable.Lookup(7528)
            __ctrl.DragAndDropEnabled = False
            __ctrl.NodeEditingEnabled = False
            __ctrl.KeyboardEnabled = True
            __ctrl.AutoTheming = True
            __ctrl.ShowLines = True
            __ctrl.EnableViewState = True
            __ctrl.AutoPostBackOnSelect = True
            __ctrl.AutoPostBackOnNodeExpand = True
            __ctrl.DefaultImageHeight = 16
            __ctrl.DefaultImageWidth = 16
            __ctrl.BorderStyle = BorderStyle.None
            __ctrl.BorderColor = System.Drawing.Color.White
            __ctrl.BorderWidth = New Unit(0.0R, UnitType.Pixel)
            __ctrl.FillContainer = True
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlpanelFileManager() As Panel
            Dim __ctrl As New Panel()
            Me.panelFileManager = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = StringTable.Lookup(7547)
            __ctrl.Visible = True
            ' Same attribute name key 3444 as the other panels, but with its own value key 7580.
            CType(__ctrl, IAttributeAccessor).SetAttribute(StringTable.Lookup(3444), StringTable.Lookup(7580))
            __ctrl.BorderStyle = BorderStyle.None
            Dim tree As Global.ComponentArt.Web.UI.TreeView
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(7661)))
            tree = __BuildControltreeview1()
            __parser.AddParsedSubObject(tree)
            __parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(7762)))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlpanelMain() As Panel
            Dim __ctrl As New Panel()
            Me.panelMain = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = StringTable.Lookup(7855)
            __ctrl.Visible = True
            __ctrl.BorderStyle = BorderStyle.None
            Dim panel As Panel
            Dim __parser As IParserAccessor = __ctrl
            ' Resource offset 2386 for 260 characters, ending at 2646, where __RenderContent1's
            ' first slice begins.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2386, 260, True))
            panel = __BuildControlpanelFileManager()
            __parser.AddParsedSubObject(panel)
            __parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(7874)))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control27(ByVal __ctrl As Control)
            Dim panel As Panel
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(8200)))
            panel = __BuildControlpanelMain()
            __parser.AddParsedSubObject(panel)
            __parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(8265)))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanelTreeview() As UpdatePanel
            Dim __ctrl As New UpdatePanel()
            Me.UpdatePanelTreeview = __ctrl
            __ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control27))
            __ctrl.ID = StringTable.Lookup(8322)
            __ctrl.UpdateMode = UpdatePanelUpdateMode.Conditional
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTreeviewContent() As Global.ComponentArt.Web.UI.SplitterPaneContent
            Dim __ctrl As New Global.ComponentArt.Web.UI.SplitterPaneContent()
            Me.TreeviewContent = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = StringTable.Lookup(7136)
            Dim updatePanel As UpdatePanel
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(8361)))
            updatePanel = __BuildControlUpdatePanelTreeview()
            __parser.AddParsedSubObject(updatePanel)
            __parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(8410)))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltmrRefresh() As Global.System.Web.UI.Timer
            Dim __ctrl As New Global.System.Web.UI.Timer()
            Me.tmrRefresh = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = StringTable.Lookup(8451)
            __ctrl.Interval = 5000
            __ctrl.Enabled = False
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllblDaemonLog() As Literal
            Dim __ctrl As New Literal()
            Me.lblDaemonLog = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = StringTable.Lookup(8472)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control28(ByVal __ctrl As Control)
            Dim refreshTimer As Global.System.Web.UI.Timer
            Dim logLiteral As Literal
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(8200)))
            refreshTimer = __BuildControltmrRefresh()
            __parser.AddParsedSubObject(refreshTimer)
            __parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(8497)))
            logLiteral = __BuildControllblDaemonLog()
            __parser.AddParsedSubObject(logLiteral)
            __parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(8991)))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanelLog() As UpdatePanel
            Dim __ctrl As New UpdatePanel()
            Me.UpdatePanelLog = __ctrl
            __ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control28))
            __ctrl.ID = StringTable.Lookup(9415)
            __ctrl.UpdateMode = UpdatePanelUpdateMode.Conditional
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllogContent() As Global.ComponentArt.Web.UI.SplitterPaneContent
            Dim __ctrl As New Global.ComponentArt.Web.UI.SplitterPaneContent()
            Me.logContent = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = StringTable.Lookup(7192)
            Dim updatePanel As UpdatePanel
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(8361)))
            updatePanel = __BuildControlUpdatePanelLog()
            __parser.AddParsedSubObject(updatePanel)
            __parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(8410)))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control26(ByVal __ctrl As Global.ComponentArt.Web.UI.SplitterPaneContentCollection)
            Dim treeContent As Global.ComponentArt.Web.UI.SplitterPaneContent = __BuildControlTreeviewContent()
            __ctrl.Add(treeContent)
            Dim logPaneContent As Global.ComponentArt.Web.UI.SplitterPaneContent = __BuildControllogContent()
            __ctrl.Add(logPaneContent)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlSplitter1() As Global.ComponentArt.Web.UI.Splitter
            Dim __ctrl As New Global.ComponentArt.Web.UI.Splitter()
            Me.Splitter1 = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = StringTable.Lookup(9444)
            __ctrl.FillHeight = True
            __ctrl.FillWidth = True
            __ctrl.ImagesBaseUrl = StringTable.Lookup(9463)
            __ctrl.WidthAdjustment = 25
            Me.__BuildControl__control20(__ctrl.Layouts)
            Me.__BuildControl__control26(__ctrl.Content)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlContent1(ByVal __ctrl As Control)
            Dim progress As UpdateProgress = __BuildControlupdateProgressMain()
            Dim messagePanel As Panel
            Dim messageButton As Button
            Dim messagePopup As Global.AjaxControlToolkit.ModalPopupExtender
            Dim busyUpdatePanel As UpdatePanel
            Dim popupLogButton As Button
            Dim busyPopup As Global.AjaxControlToolkit.ModalPopupExtender
            Dim toolbarUpdatePanel As UpdatePanel
            Dim splitter As Global.ComponentArt.Web.UI.Splitter
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(progress)
            messagePanel = __BuildControlpanelMessage()
            __parser.AddParsedSubObject(messagePanel)
            messageButton = __BuildControlButtonMessage()
            __parser.AddParsedSubObject(messageButton)
            messagePopup = __BuildControlButtonMessage_ModalPopupExtender()
            __parser.AddParsedSubObject(messagePopup)
            busyUpdatePanel = __BuildControlUpdatePanelBusy()
            __parser.AddParsedSubObject(busyUpdatePanel)
            popupLogButton = __BuildControlcmdPopupMessageLog()
            __parser.AddParsedSubObject(popupLogButton)
            busyPopup = __BuildControlpopupMessageBusy()
            __parser.AddParsedSubObject(busyPopup)
            toolbarUpdatePanel = __BuildControlUpdatePanel1()
            __parser.AddParsedSubObject(toolbarUpdatePanel)
            splitter = __BuildControlSplitter1()
            __parser.AddParsedSubObject(splitter)
            ' Replaces the container's default child rendering with __RenderContent1. A child
            ' added above appears in the output only if that method renders its index.
            __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __RenderContent1))
        End Sub

        ''' <summary>
        ''' Writes fixed text from the resource and string table around live values: the ClientID of
        ''' panelFileManager seven times and the BehaviorID of popupMessageBusy. It then renders the
        ''' nine children by index with separators. ClientID is read here, at render time, so it
        ''' reflects the panel's final naming-container path.
        ''' </summary>
        Private Sub __RenderContent1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            ' Resource offset 2646 for 593 characters. The next slices continue at 3239 (2646+593)
            ' and 3635 (3239+396), and the last ends at 4000 (3635+365).
            Me.WriteUTF8ResourceString(__w, 2646, 593, True)
            __w.Write(panelFileManager.ClientID)
            __w.Write(StringTable.Lookup(9478))
            __w.Write(popupMessageBusy.BehaviorID)
            Me.WriteUTF8ResourceString(__w, 3239, 396, True)
            __w.Write(panelFileManager.ClientID)
            __w.Write(StringTable.Lookup(9952))
            __w.Write(panelFileManager.ClientID)
            __w.Write(StringTable.Lookup(10043))
            __w.Write(panelFileManager.ClientID)
            __w.Write(StringTable.Lookup(10136))
            __w.Write(panelFileManager.ClientID)
            __w.Write(StringTable.Lookup(9952))
            __w.Write(panelFileManager.ClientID)
            __w.Write(StringTable.Lookup(10376))
            __w.Write(panelFileManager.ClientID)
            Me.WriteUTF8ResourceString(__w, 3635, 365, True)
            ' Index 0 is updateProgressMain. These calls assume the container holds at least nine
            ' controls, and any index past its count throws.
            parameterContainer.Controls(0).RenderControl(__w)
            __w.Write(StringTable.Lookup(10483))
            parameterContainer.Controls(1).RenderControl(__w)
            __w.Write(StringTable.Lookup(10500))
            parameterContainer.Controls(2).RenderControl(__w)
            __w.Write(StringTable.Lookup(10500))
            parameterContainer.Controls(3).RenderControl(__w)
            __w.Write(StringTable.Lookup(10483))
            parameterContainer.Controls(4).RenderControl(__w)
            __w.Write(StringTable.Lookup(10500))
            parameterContainer.Controls(5).RenderControl(__w)
            __w.Write(StringTable.Lookup(10500))
            parameterContainer.Controls(6).RenderControl(__w)
            __w.Write(StringTable.Lookup(10483))
            parameterContainer.Controls(7).RenderControl(__w)
            __w.Write(StringTable.Lookup(10513))
            ' Index 8 is Splitter1. The closing key 10542 is also the page's trailing literal in
            ' __BuildControlTree.
            parameterContainer.Controls(8).RenderControl(__w)
            __w.Write(StringTable.Lookup(10542))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As logging_aspx)
            __ctrl.Title = StringTable.Lookup(5118)
            ' A page's MasterPageFile can only be changed up to PreInit. Setting it during
            ' FrameworkInitialize meets that requirement.
            __ctrl.MasterPageFile = StringTable.Lookup(10551)
            ' Called while the tree is being built, before the content template is registered and
            ' any content controls exist.
            Me.InitializeCulture()
            Me.AddContentTemplate(StringTable.Lookup(10590), New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent1)))
            Dim __parser As IParserAccessor = __ctrl
            ' Trailing literal on the page itself, using the same key 10542 that ends the output
            ' of __RenderContent1.
            __parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(10542)))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            ' Disabled means ASP.NET skips its built-in request validation for input posted to
            ' this page.
            Me.ValidateRequestMode = Global.System.Web.UI.ValidateRequestMode.Disabled
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 613578189
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
