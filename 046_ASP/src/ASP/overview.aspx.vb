' Builds the server control tree for a page that inherits Global.Overview, takes a master page and
' fills one content placeholder. FrameworkInitialize points each instance at a string resource
' shared across instances, then __BuildControlTree registers __BuildControlContent1 as the content
' template. That template adds six children in a fixed order: a delayed progress indicator, a
' modal message panel with its trigger button and popup extender, a bordered main panel, and a
' drop shadow for that panel. The main panel holds two auto-postback drop-down lists, a refresh
' button and an UpdatePanel whose template holds a 5-second timer and a ComponentArt DataGrid.
' __RenderContent1 renders those six children by index, so their order in __BuildControlContent1
' must not change.
Namespace ASP
    Partial Public Class overview_aspx
        Inherits Global.Overview

        ''' <summary>
        ''' Shared across all instances and set by the first constructor that gets through the setup
        ''' block, so the resource read and the dependency wrapping happen once rather than per
        ''' request.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Holds whatever ReadStringResource returned; FrameworkInitialize hands it to
        ''' SetStringResourcePointer so the resource-based literals and WriteUTF8ResourceString can
        ''' cut markup out of it by offset and length.
        ''' </summary>
        Private Shared __stringResource As Object
        ''' <summary>
        ''' Wrapped form of the four dependency paths built in the constructor, attached to every
        ''' instance in FrameworkInitialize.
        ''' </summary>
        Private Shared __fileDependencies As Object

        ''' <summary>
        ''' DebuggerNonUserCode makes the debugger step over this member by default, as on the other
        ''' builders below.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            ' The same value is stored as the first dependency below, so the page's own path is
            ' among the files it depends on.
            Me.AppRelativeVirtualPath = A.F.B(6282)
            ' Each instance still sets AppRelativeVirtualPath above; only the shared resource and
            ' dependency list are built inside this block.
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                ' Dim dependencies(3) gives four slots, indexes 0 through 3, one per path filled
                ' below.
                Dim dependencies(3) As String
                dependencies(0) = A.F.B(6282)
                ' Same value as MasterPageFile in __BuildControlTree, so the master page is among
                ' the dependencies.
                dependencies(1) = A.F.B(6230)
                dependencies(2) = A.F.B(6313)
                dependencies(3) = A.F.B(6358)
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                ' Set only after both calls above return, so if either one throws the flag stays
                ' False and the next constructor runs the whole block again.
                __initialized = True
            End If
        End Sub

        ''' <summary>
        ''' Returning False turns off automatic binding of handlers by method name, so any page
        ''' events handled in the base class must be attached explicitly.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Builds an unnamed image nested in the panel from __BuildControl__control4; no page field
        ''' points to it, so other code can only reach it through the control tree.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As System.Web.UI.WebControls.Image
            Dim image As New System.Web.UI.WebControls.Image()
            ' The skin is applied before the explicit property assignments, so the ID and ImageUrl
            ' set next win over any skin values.
            image.ApplyStyleSheetSkin(Me)
            image.ID = A.F.B(1921)
            image.ImageUrl = A.F.B(1934)
            Return image
        End Function

        ''' <summary>
        ''' Builds the inner panel of the progress template: a literal, the image from
        ''' __BuildControl__control5, then a second literal, in that render order.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As System.Web.UI.WebControls.Panel
            Dim panel As New System.Web.UI.WebControls.Panel()
            panel.ApplyStyleSheetSkin(Me)
            panel.ID = A.F.B(1985)
            ' IAttributeAccessor writes a raw HTML attribute onto the rendered panel; the same
            ' attribute name is set on panelMessage and ButtonMessage with a different value.
            DirectCast(panel, System.Web.UI.IAttributeAccessor).SetAttribute(A.F.B(1998), A.F.B(2009))
            Dim parser As System.Web.UI.IParserAccessor = panel
            ' AddParsedSubObject appends children in call order, and that order is the order they
            ' render in.
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.F.B(2084)))
            Dim image As System.Web.UI.WebControls.Image = __BuildControl__control5()
            parser.AddParsedSubObject(image)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.F.B(2139)))
            Return panel
        End Function

        ''' <summary>
        ''' Builds the outer panel of the progress template. Because the template is instantiated on
        ''' demand, a new copy of this panel and its children is built each time.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As System.Web.UI.WebControls.Panel
            Dim panel As New System.Web.UI.WebControls.Panel()
            panel.TemplateControl = Me
            panel.ApplyStyleSheetSkin(Me)
            panel.ID = A.F.B(2188)
            ' Width and Height are both 100 percent, so the panel fills whatever element contains
            ' it.
            panel.Width = New System.Web.UI.WebControls.Unit(100.0, System.Web.UI.WebControls.UnitType.Percentage)
            panel.Height = New System.Web.UI.WebControls.Unit(100.0, System.Web.UI.WebControls.UnitType.Percentage)
            panel.CssClass = A.F.B(2215)
            Dim parser As System.Web.UI.IParserAccessor = panel
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.F.B(2234)))
            Dim innerPanel As System.Web.UI.WebControls.Panel = __BuildControl__control4()
            parser.AddParsedSubObject(innerPanel)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.F.B(2271)))
            Return panel
        End Function

        ''' <summary>
        ''' Build method for the UpdateProgress template: it puts the full-size panel between two
        ''' literals inside the container that the UpdateProgress passes in.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control2(__ctrl As System.Web.UI.Control)
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.F.B(2271)))
            Dim panel As System.Web.UI.WebControls.Panel = __BuildControl__control3()
            parser.AddParsedSubObject(panel)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.F.B(2300)))
        End Sub

        ''' <summary>
        ''' Creates updateProgressMain, the first child of the content template and index 0 in
        ''' __RenderContent1.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlupdateProgressMain() As System.Web.UI.UpdateProgress
            Dim progress As New System.Web.UI.UpdateProgress()
            ' The page field is assigned before the properties are set, so page code that reads
            ' updateProgressMain gets this exact instance.
            updateProgressMain = progress
            progress.TemplateControl = Me
            ' Only a delegate is stored here; __BuildControl__control2 runs later, when the
            ' UpdateProgress instantiates its template.
            progress.ProgressTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control2))
            progress.ID = A.F.B(2321)
            ' DisplayAfter is in milliseconds: the template shows only if an async postback is
            ' still running after 750 ms, so a 500 ms refresh never shows it.
            progress.DisplayAfter = 750
            Return progress
        End Function

        ''' <summary>
        ''' Creates lblMessageCaption, the label placed inside the drag handle of the message popup.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControllblMessageCaption() As System.Web.UI.WebControls.Label
            Dim label As New System.Web.UI.WebControls.Label()
            lblMessageCaption = label
            label.ApplyStyleSheetSkin(Me)
            label.ID = A.F.B(2358)
            label.Text = A.F.B(2393)
            Return label
        End Function

        ''' <summary>
        ''' Creates panelMessageDrag. Its ID value is the one passed as PopupDragHandleControlID to
        ''' the modal popup extender, so the popup is dragged by this panel.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlpanelMessageDrag() As System.Web.UI.WebControls.Panel
            Dim panel As New System.Web.UI.WebControls.Panel()
            panelMessageDrag = panel
            panel.ApplyStyleSheetSkin(Me)
            panel.ID = A.F.B(2414)
            Dim parser As System.Web.UI.IParserAccessor = panel
            ' Pulls 309 characters from offset 0 of the shared resource. The resource slices
            ' follow on from each other: 0+309=309, 309+751=1060, 1060+752=1812, 1812+294=2106,
            ' 2106+449=2555, then 2555+443 in __RenderContent1.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 309, True))
            Dim label As System.Web.UI.WebControls.Label = __BuildControllblMessageCaption()
            parser.AddParsedSubObject(label)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.F.B(2447)))
            Return panel
        End Function

        ''' <summary>
        ''' Creates lblMessageMessage, the message body label of the popup.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControllblMessageMessage() As System.Web.UI.WebControls.Label
            Dim label As New System.Web.UI.WebControls.Label()
            lblMessageMessage = label
            label.ApplyStyleSheetSkin(Me)
            label.ID = A.F.B(2627)
            label.Text = A.F.B(2662)
            Return label
        End Function

        ''' <summary>
        ''' Creates imgMessage, the image shown in the popup next to the message.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlimgMessage() As System.Web.UI.WebControls.Image
            Dim image As New System.Web.UI.WebControls.Image()
            imgMessage = image
            image.ApplyStyleSheetSkin(Me)
            image.ID = A.F.B(2677)
            image.ImageUrl = A.F.B(358)
            Return image
        End Function

        ''' <summary>
        ''' Creates ButtonOK. Its ID value is the extender's CancelControlID, so clicking it closes
        ''' the popup on the client.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlButtonOK() As System.Web.UI.WebControls.Button
            Dim button As New System.Web.UI.WebControls.Button()
            ButtonOK = button
            button.ApplyStyleSheetSkin(Me)
            button.CssClass = A.F.B(2698)
            button.ID = A.F.B(2711)
            button.Text = A.F.B(2728)
            ' 96 pixels wide, the same width as cmdRefresh.
            button.Width = New System.Web.UI.WebControls.Unit(96.0, System.Web.UI.WebControls.UnitType.Pixel)
            Return button
        End Function

        ''' <summary>
        ''' Creates panelMessage, the popup itself. Its ID value matches the extender's
        ''' PopupControlID, so this panel is what the extender shows and hides.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlpanelMessage() As System.Web.UI.WebControls.Panel
            Dim panel As New System.Web.UI.WebControls.Panel()
            panelMessage = panel
            panel.TemplateControl = Me
            panel.ApplyStyleSheetSkin(Me)
            panel.ID = A.F.B(2733)
            ' Uses the same attribute name as the progress panel and the same value as
            ' ButtonMessage.
            DirectCast(panel, System.Web.UI.IAttributeAccessor).SetAttribute(A.F.B(1998), A.F.B(2758))
            panel.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
            panel.BorderWidth = New System.Web.UI.WebControls.Unit(2.0, System.Web.UI.WebControls.UnitType.Pixel)
            panel.BorderColor = System.Drawing.Color.Gray
            Dim parser As System.Web.UI.IParserAccessor = panel
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.F.B(2300)))
            Dim dragPanel As System.Web.UI.WebControls.Panel = __BuildControlpanelMessageDrag()
            parser.AddParsedSubObject(dragPanel)
            ' Next resource slice: offset 309, length 751, starting where the 309-character slice
            ' in panelMessageDrag ended.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(309, 751, True))
            Dim messageLabel As System.Web.UI.WebControls.Label = __BuildControllblMessageMessage()
            parser.AddParsedSubObject(messageLabel)
            ' Offset 1060 = 309 + 751, so the resource text between the label and the image
            ' follows on directly.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1060, 752, True))
            Dim messageImage As System.Web.UI.WebControls.Image = __BuildControlimgMessage()
            parser.AddParsedSubObject(messageImage)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.F.B(2783)))
            Dim okButton As System.Web.UI.WebControls.Button = __BuildControlButtonOK()
            parser.AddParsedSubObject(okButton)
            ' Offset 1812 = 1060 + 752, closing the popup markup after ButtonOK.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1812, 294, True))
            Return panel
        End Function

        ''' <summary>
        ''' Creates ButtonMessage. Its ID value is the extender's TargetControlID, so clicking it
        ''' opens the popup.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlButtonMessage() As System.Web.UI.WebControls.Button
            Dim button As New System.Web.UI.WebControls.Button()
            ButtonMessage = button
            button.TemplateControl = Me
            button.ApplyStyleSheetSkin(Me)
            button.CssClass = A.F.B(2698)
            button.ID = A.F.B(3093)
            button.Text = A.F.B(3120)
            DirectCast(button, System.Web.UI.IAttributeAccessor).SetAttribute(A.F.B(1998), A.F.B(2758))
            Return button
        End Function

        ''' <summary>
        ''' Creates ButtonMessage_ModalPopupExtender. It links four controls by their ID strings,
        ''' which must match exactly the IDs set on panelMessage, ButtonMessage, panelMessageDrag
        ''' and ButtonOK. Renaming any of them means changing the matching value here too.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlButtonMessage_ModalPopupExtender() As AjaxControlToolkit.ModalPopupExtender
            Dim extender As New AjaxControlToolkit.ModalPopupExtender()
            ButtonMessage_ModalPopupExtender = extender
            extender.TemplateControl = Me
            extender.ApplyStyleSheetSkin(Me)
            extender.ID = A.F.B(3133)
            ' CSS class applied to the background layer that covers the page while the popup is
            ' open.
            extender.BackgroundCssClass = A.F.B(3198)
            extender.PopupControlID = A.F.B(2733)
            extender.TargetControlID = A.F.B(3093)
            extender.PopupDragHandleControlID = A.F.B(2414)
            extender.CancelControlID = A.F.B(2711)
            Return extender
        End Function

        ''' <summary>
        ''' Creates cmbGroupsOverview. AutoPostBack makes every change of selection post the page
        ''' back; its ClientID is also written into the markup by __RenderContent1.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlcmbGroupsOverview() As System.Web.UI.WebControls.DropDownList
            Dim list As New System.Web.UI.WebControls.DropDownList()
            cmbGroupsOverview = list
            list.ApplyStyleSheetSkin(Me)
            list.ID = A.F.B(3229)
            list.AutoPostBack = True
            Return list
        End Function

        ''' <summary>
        ''' Creates cmbServersOverview, which also posts back on every change of selection.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlcmbServersOverview() As System.Web.UI.WebControls.DropDownList
            Dim list As New System.Web.UI.WebControls.DropDownList()
            cmbServersOverview = list
            list.ApplyStyleSheetSkin(Me)
            list.ID = A.F.B(3264)
            list.AutoPostBack = True
            Return list
        End Function

        ''' <summary>
        ''' Creates cmdRefresh; no Click handler is attached here.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlcmdRefresh() As System.Web.UI.WebControls.Button
            Dim button As New System.Web.UI.WebControls.Button()
            cmdRefresh = button
            button.ApplyStyleSheetSkin(Me)
            button.CssClass = A.F.B(2698)
            button.ID = A.F.B(3301)
            button.Text = A.F.B(302)
            button.Width = New System.Web.UI.WebControls.Unit(96.0, System.Web.UI.WebControls.UnitType.Pixel)
            Return button
        End Function

        ''' <summary>
        ''' Creates tmrRefresh inside the UpdatePanel template. With Enabled set and Interval at
        ''' 5000 ms, it sends a postback every 5 seconds, and because it sits inside the UpdatePanel
        ''' that postback is asynchronous.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltmrRefresh() As System.Web.UI.Timer
            Dim timer As New System.Web.UI.Timer()
            tmrRefresh = timer
            timer.TemplateControl = Me
            timer.ID = A.F.B(3322)
            timer.Interval = 5000
            timer.Enabled = True
            Dim parser As System.Web.UI.IParserAccessor = timer
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.F.B(2234)))
            Return timer
        End Function

        ''' <summary>
        ''' Creates statusTemplateOverview. Its ID value is the DataCellClientTemplateId of the
        ''' 24-pixel status column, which renders its cells through this template.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlstatusTemplateOverview() As ComponentArt.Web.UI.ClientTemplate
            Dim template As New ComponentArt.Web.UI.ClientTemplate()
            statusTemplateOverview = template
            template.ID = A.F.B(3343)
            Dim parser As System.Web.UI.IParserAccessor = template
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.F.B(3388)))
            Return template
        End Function

        ''' <summary>
        ''' Creates progressTemplateOverview, used by the 140-pixel column through the same ID
        ''' value.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlprogressTemplateOverview() As ComponentArt.Web.UI.ClientTemplate
            Dim template As New ComponentArt.Web.UI.ClientTemplate()
            progressTemplateOverview = template
            template.ID = A.F.B(3718)
            Dim parser As System.Web.UI.IParserAccessor = template
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.F.B(3767)))
            Return template
        End Function

        ''' <summary>
        ''' Fills the grid's ClientTemplates collection with the status template and then the
        ''' progress template.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control7(__ctrl As ComponentArt.Web.UI.ClientTemplateCollection)
            Dim statusTemplate As ComponentArt.Web.UI.ClientTemplate = __BuildControlstatusTemplateOverview()
            __ctrl.Add(statusTemplate)
            Dim progressTemplate As ComponentArt.Web.UI.ClientTemplate = __BuildControlprogressTemplateOverview()
            __ctrl.Add(progressTemplate)
        End Sub

        ''' <summary>
        ''' Each conditional format pairs a client-side row filter with a row CSS class; this one
        ''' and the three below differ only in their filter and class.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control11() As ComponentArt.Web.UI.GridConditionalFormat
            Dim format As New ComponentArt.Web.UI.GridConditionalFormat()
            format.ClientFilter = A.F.B(4099)
            format.RowCssClass = A.F.B(4192)
            Return format
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As ComponentArt.Web.UI.GridConditionalFormat
            Dim format As New ComponentArt.Web.UI.GridConditionalFormat()
            format.ClientFilter = A.F.B(4211)
            format.RowCssClass = A.F.B(4302)
            Return format
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control13() As ComponentArt.Web.UI.GridConditionalFormat
            Dim format As New ComponentArt.Web.UI.GridConditionalFormat()
            format.ClientFilter = A.F.B(4319)
            format.RowCssClass = A.F.B(4410)
            Return format
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As ComponentArt.Web.UI.GridConditionalFormat
            Dim format As New ComponentArt.Web.UI.GridConditionalFormat()
            format.ClientFilter = A.F.B(4427)
            format.RowCssClass = A.F.B(4524)
            Return format
        End Function

        ''' <summary>
        ''' Adds the four conditional formats to the level in order 11, 12, 13, 14.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control10(__ctrl As ComponentArt.Web.UI.GridConditionalFormatCollection)
            Dim format1 As ComponentArt.Web.UI.GridConditionalFormat = __BuildControl__control11()
            __ctrl.Add(format1)
            Dim format2 As ComponentArt.Web.UI.GridConditionalFormat = __BuildControl__control12()
            __ctrl.Add(format2)
            Dim format3 As ComponentArt.Web.UI.GridConditionalFormat = __BuildControl__control13()
            __ctrl.Add(format3)
            Dim format4 As ComponentArt.Web.UI.GridConditionalFormat = __BuildControl__control14()
            __ctrl.Add(format4)
        End Sub

        ''' <summary>
        ''' This column is bound to a field but hidden, so the field's value is in the grid's data
        ''' without being displayed.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As ComponentArt.Web.UI.GridColumn
            Dim column As New ComponentArt.Web.UI.GridColumn()
            column.DataField = A.F.B(4547)
            column.Visible = False
            Return column
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As ComponentArt.Web.UI.GridColumn
            Dim column As New ComponentArt.Web.UI.GridColumn()
            column.DataField = A.F.B(4566)
            column.Visible = False
            Return column
        End Function

        ''' <summary>
        ''' Status column: it is not bound to a field, has an empty heading, is fixed at 24 pixels
        ''' and centred, and draws its cells with statusTemplateOverview.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As ComponentArt.Web.UI.GridColumn
            Dim column As New ComponentArt.Web.UI.GridColumn()
            column.DataCellClientTemplateId = A.F.B(3343)
            column.HeadingText = ""
            column.SortedDataCellCssClass = A.F.B(4599)
            column.DataCellCssClass = A.F.B(4599)
            column.FixedWidth = True
            column.Width = 24
            column.Align = ComponentArt.Web.UI.TextAlign.Center
            Return column
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control19() As ComponentArt.Web.UI.GridColumn
            Dim column As New ComponentArt.Web.UI.GridColumn()
            column.DataField = A.F.B(932)
            column.HeadingText = A.F.B(4612)
            column.SortedDataCellCssClass = A.F.B(4625)
            column.DataCellCssClass = A.F.B(4654)
            column.FixedWidth = True
            column.Width = 150
            Return column
        End Function

        ''' <summary>
        ''' Its DataField value is also the level's DataKeyField, so the column shown here is the
        ''' row key.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control20() As ComponentArt.Web.UI.GridColumn
            Dim column As New ComponentArt.Web.UI.GridColumn()
            column.DataField = A.F.B(560)
            column.HeadingText = A.F.B(1524)
            column.SortedDataCellCssClass = A.F.B(4625)
            column.DataCellCssClass = A.F.B(4654)
            column.FixedWidth = True
            column.Width = 250
            Return column
        End Function

        ''' <summary>
        ''' Unlike the columns around it, this one sets neither FixedWidth nor Width.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control21() As ComponentArt.Web.UI.GridColumn
            Dim column As New ComponentArt.Web.UI.GridColumn()
            column.DataField = A.F.B(4671)
            column.HeadingText = A.F.B(4700)
            column.SortedDataCellCssClass = A.F.B(4625)
            column.DataCellCssClass = A.F.B(4654)
            Return column
        End Function

        ''' <summary>
        ''' Progress column, fixed at 140 pixels, whose cells come from progressTemplateOverview
        ''' rather than a bound field.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control22() As ComponentArt.Web.UI.GridColumn
            Dim column As New ComponentArt.Web.UI.GridColumn()
            column.DataCellClientTemplateId = A.F.B(3718)
            column.HeadingText = A.F.B(4723)
            column.SortedDataCellCssClass = A.F.B(4625)
            column.DataCellCssClass = A.F.B(4654)
            column.FixedWidth = True
            column.Width = 140
            Return column
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control23() As ComponentArt.Web.UI.GridColumn
            Dim column As New ComponentArt.Web.UI.GridColumn()
            column.DataField = A.F.B(4740)
            column.HeadingText = A.F.B(1543)
            column.SortedDataCellCssClass = A.F.B(4625)
            column.DataCellCssClass = A.F.B(4654)
            column.FixedWidth = True
            column.Width = 50
            column.Align = ComponentArt.Web.UI.TextAlign.Center
            Return column
        End Function

        ''' <summary>
        ''' Columns are added in display order: two hidden, then fixed widths 24, 150, 250, one
        ''' unsized, 140 and 50, so the fixed columns take 614 pixels in total.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control15(__ctrl As ComponentArt.Web.UI.GridColumnCollection)
            Dim column1 As ComponentArt.Web.UI.GridColumn = __BuildControl__control16()
            __ctrl.Add(column1)
            Dim column2 As ComponentArt.Web.UI.GridColumn = __BuildControl__control17()
            __ctrl.Add(column2)
            Dim column3 As ComponentArt.Web.UI.GridColumn = __BuildControl__control18()
            __ctrl.Add(column3)
            Dim column4 As ComponentArt.Web.UI.GridColumn = __BuildControl__control19()
            __ctrl.Add(column4)
            Dim column5 As ComponentArt.Web.UI.GridColumn = __BuildControl__control20()
            __ctrl.Add(column5)
            Dim column6 As ComponentArt.Web.UI.GridColumn = __BuildControl__control21()
            __ctrl.Add(column6)
            Dim column7 As ComponentArt.Web.UI.GridColumn = __BuildControl__control22()
            __ctrl.Add(column7)
            Dim column8 As ComponentArt.Web.UI.GridColumn = __BuildControl__control23()
            __ctrl.Add(column8)
        End Sub

        ''' <summary>
        ''' Builds the grid's single level, with the key field, the conditional formats and then the
        ''' columns.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As ComponentArt.Web.UI.GridLevel
            Dim level As New ComponentArt.Web.UI.GridLevel()
            level.DataKeyField = A.F.B(560)
            __BuildControl__control10(level.ConditionalFormats)
            Me.__BuildControl__control15(level.Columns)
            Return level
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control8(__ctrl As ComponentArt.Web.UI.GridLevelCollection)
            Dim level As ComponentArt.Web.UI.GridLevel = __BuildControl__control9()
            __ctrl.Add(level)
        End Sub

        ''' <summary>
        ''' The handler is given as a name, which the grid resolves to a script function in the
        ''' browser.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control25() As ComponentArt.Web.UI.ClientEvent
            Dim clientEvent As New ComponentArt.Web.UI.ClientEvent()
            clientEvent.EventHandler = A.F.B(4757)
            Return clientEvent
        End Function

        ''' <summary>
        ''' Assigned to ItemSelect, so the handler runs when a row is selected in the browser; with
        ''' AllowMultipleSelect False, only one row at a time.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control24(__ctrl As ComponentArt.Web.UI.GridClientEvents)
            Dim clientEvent As ComponentArt.Web.UI.ClientEvent = __BuildControl__control25()
            __ctrl.ItemSelect = clientEvent
        End Sub

        ''' <summary>
        ''' Creates gridOverview in client running mode, at full width, with single selection and no
        ''' column resizing.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlgridOverview() As ComponentArt.Web.UI.DataGrid
            Dim grid As New ComponentArt.Web.UI.DataGrid()
            gridOverview = grid
            grid.TemplateControl = Me
            grid.ApplyStyleSheetSkin(Me)
            grid.ID = A.F.B(4782)
            grid.Width = New System.Web.UI.WebControls.Unit(100.0, System.Web.UI.WebControls.UnitType.Percentage)
            grid.RunningMode = ComponentArt.Web.UI.GridRunningMode.Client
            grid.AutoTheming = True
            grid.AllowMultipleSelect = False
            grid.AllowColumnResizing = False
            ' Client templates are registered before the levels, whose columns refer to them by
            ' ID.
            Me.__BuildControl__control7(grid.ClientTemplates)
            __BuildControl__control8(grid.Levels)
            Me.__BuildControl__control24(grid.ClientEvents)
            Return grid
        End Function

        ''' <summary>
        ''' Build method for the UpdatePanel's content: the timer first, then the grid, each between
        ''' literals, so both re-render on every async postback of that panel.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control6(__ctrl As System.Web.UI.Control)
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.F.B(2234)))
            Dim timer As System.Web.UI.Timer = __BuildControltmrRefresh()
            parser.AddParsedSubObject(timer)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.F.B(4807)))
            Dim grid As ComponentArt.Web.UI.DataGrid = __BuildControlgridOverview()
            parser.AddParsedSubObject(grid)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.F.B(5143)))
        End Sub

        ''' <summary>
        ''' Creates updatePanelMain. Only a template delegate is stored here, and the UpdatePanel
        ''' calls __BuildControl__control6 when it builds its content.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlupdatePanelMain() As System.Web.UI.UpdatePanel
            Dim updatePanel As New System.Web.UI.UpdatePanel()
            updatePanelMain = updatePanel
            updatePanel.ContentTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control6))
            updatePanel.ID = A.F.B(5341)
            Return updatePanel
        End Function

        ''' <summary>
        ''' Creates panelMainOverview. Its ID value is the DropShadowExtender's TargetControlID, and
        ''' the panel holds the filters, the refresh button and the UpdatePanel, in that order.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlpanelMainOverview() As System.Web.UI.WebControls.Panel
            Dim panel As New System.Web.UI.WebControls.Panel()
            panelMainOverview = panel
            panel.TemplateControl = Me
            panel.ApplyStyleSheetSkin(Me)
            panel.ID = A.F.B(5372)
            panel.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
            panel.BorderWidth = New System.Web.UI.WebControls.Unit(2.0, System.Web.UI.WebControls.UnitType.Pixel)
            panel.BorderColor = System.Drawing.Color.Gray
            Dim parser As System.Web.UI.IParserAccessor = panel
            ' Offset 2106 = 1812 + 294, continuing the resource after the popup's last slice.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2106, 449, True))
            Dim groupsList As System.Web.UI.WebControls.DropDownList = __BuildControlcmbGroupsOverview()
            parser.AddParsedSubObject(groupsList)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.F.B(5407)))
            Dim serversList As System.Web.UI.WebControls.DropDownList = __BuildControlcmbServersOverview()
            parser.AddParsedSubObject(serversList)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.F.B(5504)))
            Dim refreshButton As System.Web.UI.WebControls.Button = __BuildControlcmdRefresh()
            parser.AddParsedSubObject(refreshButton)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.F.B(5716)))
            Dim updatePanel As System.Web.UI.UpdatePanel = __BuildControlupdatePanelMain()
            parser.AddParsedSubObject(updatePanel)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.F.B(5882)))
            Return panel
        End Function

        ''' <summary>
        ''' Creates DropShadowExtender5, which targets panelMainOverview by ID and draws a shadow at
        ''' 50 percent opacity.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlDropShadowExtender5() As AjaxControlToolkit.DropShadowExtender
            Dim extender As New AjaxControlToolkit.DropShadowExtender()
            DropShadowExtender5 = extender
            extender.TemplateControl = Me
            extender.ApplyStyleSheetSkin(Me)
            extender.ID = A.F.B(5895)
            extender.TargetControlID = A.F.B(5372)
            extender.Opacity = 0.5F
            Return extender
        End Function

        ''' <summary>
        ''' Content template build method. It adds six children whose positions 0 to 5 are fixed:
        ''' progress, popup panel, popup button, popup extender, main panel, shadow extender.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlContent1(__ctrl As System.Web.UI.Control)
            Dim progress As System.Web.UI.UpdateProgress = __BuildControlupdateProgressMain()
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(progress)
            Dim messagePanel As System.Web.UI.WebControls.Panel = __BuildControlpanelMessage()
            parser.AddParsedSubObject(messagePanel)
            Dim messageButton As System.Web.UI.WebControls.Button = __BuildControlButtonMessage()
            parser.AddParsedSubObject(messageButton)
            Dim popupExtender As AjaxControlToolkit.ModalPopupExtender = __BuildControlButtonMessage_ModalPopupExtender()
            parser.AddParsedSubObject(popupExtender)
            Dim mainPanel As System.Web.UI.WebControls.Panel = __BuildControlpanelMainOverview()
            parser.AddParsedSubObject(mainPanel)
            Dim shadowExtender As AjaxControlToolkit.DropShadowExtender = __BuildControlDropShadowExtender5()
            parser.AddParsedSubObject(shadowExtender)
            ' With a render delegate set, the container no longer renders its children itself;
            ' they appear only where __RenderContent1 renders them.
            __ctrl.SetRenderMethodDelegate(New System.Web.UI.RenderMethod(AddressOf __RenderContent1))
        End Sub

        ''' <summary>
        ''' Writes the content markup, renders each of the six children by its position in the
        ''' container, and writes literal text between them. Adding, removing or reordering a child
        ''' in __BuildControlContent1 moves every index after it.
        ''' </summary>
        Private Sub __RenderContent1(__w As System.Web.UI.HtmlTextWriter, parameterContainer As System.Web.UI.Control)
            __w.Write(A.F.B(5934))
            ' Writes the drop-down's runtime ClientID rather than its ID, because inside a master
            ' page the rendered ID is prefixed by naming containers.
            __w.Write(cmbGroupsOverview.ClientID)
            ' Resource slice at offset 2555 = 2106 + 449, for 443 characters, written straight to
            ' the output.
            Me.WriteUTF8ResourceString(__w, 2555, 443, True)
            ' Index 0 is updateProgressMain, added first in __BuildControlContent1.
            parameterContainer.Controls(0).RenderControl(__w)
            __w.Write(A.F.B(6204))
            parameterContainer.Controls(1).RenderControl(__w)
            __w.Write(A.F.B(5882))
            parameterContainer.Controls(2).RenderControl(__w)
            __w.Write(A.F.B(5882))
            parameterContainer.Controls(3).RenderControl(__w)
            __w.Write(A.F.B(6204))
            ' Index 4 is panelMainOverview and index 5 below is its DropShadowExtender.
            parameterContainer.Controls(4).RenderControl(__w)
            __w.Write(A.F.B(5882))
            parameterContainer.Controls(5).RenderControl(__w)
            __w.Write(A.F.B(6221))
        End Sub

        ''' <summary>
        ''' Sets up the page: an empty title and the master page, culture initialization, and the
        ''' registration of the content template under the placeholder ID.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(__ctrl As overview_aspx)
            __ctrl.Title = ""
            ' MasterPageFile is set while the tree is being built, before PreInit, which is the
            ' latest point ASP.NET allows it to change.
            __ctrl.MasterPageFile = A.F.B(6230)
            ' InitializeCulture runs before the content template is registered, so culture
            ' settings apply to everything built later.
            Me.InitializeCulture()
            ' The template is keyed by the ID of the master page's ContentPlaceHolder and fills
            ' that placeholder, where __BuildControlContent1 runs.
            Me.AddContentTemplate(A.F.B(6269), New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControlContent1)))
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(A.F.B(6221)))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            ' The resource pointer is set before the tree is built, because the resource-based
            ' literals and WriteUTF8ResourceString read from it.
            Me.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
            ' Attaches the shared dependency list to this instance, so a change to any of the four
            ' files invalidates the page.
            Me.AddWrappedFileDependencies(__fileDependencies)
            ' Turns on request validation, so form, query string and cookie values are checked
            ' when they are first read.
            Me.Request.ValidateInput()
        End Sub

        ''' <summary>
        ''' A fixed value that identifies this page type's control layout; the framework compares it
        ''' against saved view state.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 306428644
        End Function

        ''' <summary>
        ''' Only passes the request to the base page, which runs the page lifecycle.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
