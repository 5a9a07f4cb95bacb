Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
    Public Class details_aspx
        Inherits Global.Details

        Private Shared pageInitialized As Boolean
        Private Shared pageStringResource As Object
        Private Shared pageFileDependencies As Object

        <DebuggerNonUserCode>
        Public Sub New()
            Me.AppRelativeVirtualPath = "~/details.aspx"
            If Not pageInitialized Then
                pageStringResource = Me.ReadStringResource()
                Dim dependencies(3) As String
                dependencies(0) = "~/details.aspx"
                dependencies(1) = "~/Main.Master"
                dependencies(2) = "~/details.aspx.vb"
                dependencies(3) = "~/Main.Master.vb"
                pageFileDependencies = Me.GetWrappedFileDependencies(dependencies)
                pageInitialized = True
            End If
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode>
        Private Function BuildProgressImage() As Image
            Dim img As New Image()
            img.ApplyStyleSheetSkin(Me)
            img.ID = "imgUpdateProgress"
            img.ImageUrl = "images/loading.gif"
            Return img
        End Function

        <DebuggerNonUserCode>
        Private Function BuildProgressInnerPanel() As Panel
            Dim pnl As New Panel()
            pnl.ApplyStyleSheetSkin(Me)
            pnl.ID = "panelUpdateProgressContent"
            CType(pnl, IAttributeAccessor).SetAttribute("class", "updateProgressContent")
            Dim img As Image
            Dim parser As IParserAccessor = pnl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            img = BuildProgressImage()
            parser.AddParsedSubObject(img)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                  "))
            Return pnl
        End Function

        <DebuggerNonUserCode>
        Private Function BuildProgressPanel() As Panel
            Dim pnl As New Panel()
            pnl.TemplateControl = Me
            pnl.ApplyStyleSheetSkin(Me)
            pnl.ID = "panelUpdateProgress"
            Dim inner As Panel
            Dim parser As IParserAccessor
            pnl.Width = New Unit(100.0, UnitType.Percentage)
            pnl.Height = New Unit(100.0, UnitType.Percentage)
            pnl.CssClass = "updateProgress"
            parser = pnl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            inner = BuildProgressInnerPanel()
            parser.AddParsedSubObject(inner)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            Return pnl
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildUpdateProgressTemplate(container As Control)
            Dim pnl As Panel
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            pnl = BuildProgressPanel()
            parser.AddParsedSubObject(pnl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        End Sub

        <DebuggerNonUserCode>
        Private Function BuildUpdateProgressMain() As UpdateProgress
            Dim progress As New UpdateProgress()
            updateProgressMain = progress
            progress.TemplateControl = Me
            progress.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf BuildUpdateProgressTemplate))
            progress.ID = "updateProgressMain"
            progress.DisplayAfter = 750
            Return progress
        End Function

        <DebuggerNonUserCode>
        Private Function BuildLblMessageCaption() As Label
            Dim lbl As New Label()
            lblMessageCaption = lbl
            lbl.ApplyStyleSheetSkin(Me)
            lbl.ID = "lblMessageCaption"
            lbl.Text = "Informazione:"
            Return lbl
        End Function

        <DebuggerNonUserCode>
        Private Function BuildPanelMessageDrag() As Panel
            Dim pnl As New Panel()
            panelMessageDrag = pnl
            pnl.ApplyStyleSheetSkin(Me)
            pnl.ID = "panelMessageDrag"
            Dim lbl As Label
            Dim parser As IParserAccessor = pnl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 309, True))
            lbl = BuildLblMessageCaption()
            parser.AddParsedSubObject(lbl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            Return pnl
        End Function

        <DebuggerNonUserCode>
        Private Function BuildLblMessageMessage() As Label
            Dim lbl As New Label()
            lblMessageMessage = lbl
            lbl.ApplyStyleSheetSkin(Me)
            lbl.ID = "lblMessageMessage"
            lbl.Text = "Info"
            Return lbl
        End Function

        <DebuggerNonUserCode>
        Private Function BuildImgMessage() As Image
            Dim img As New Image()
            imgMessage = img
            img.ApplyStyleSheetSkin(Me)
            img.ID = "imgMessage"
            img.ImageUrl = "images/attention.png"
            Return img
        End Function

        <DebuggerNonUserCode>
        Private Function BuildButtonOK() As Button
            Dim btn As New Button()
            ButtonOK = btn
            btn.ApplyStyleSheetSkin(Me)
            btn.CssClass = "win10"
            btn.ID = "ButtonOK"
            btn.Text = "OK"
            btn.Width = New Unit(96.0, UnitType.Pixel)
            Return btn
        End Function

        <DebuggerNonUserCode>
        Private Function BuildPanelMessage() As Panel
            Dim pnl As New Panel()
            panelMessage = pnl
            pnl.TemplateControl = Me
            pnl.ApplyStyleSheetSkin(Me)
            pnl.ID = "panelMessage"
            CType(pnl, IAttributeAccessor).SetAttribute("class", "clientTemplate")
            pnl.BorderStyle = BorderStyle.Solid
            Dim drag As Panel
            Dim lbl As Label
            Dim img As Image
            Dim btn As Button
            Dim parser As IParserAccessor
            pnl.BorderWidth = New Unit(2.0, UnitType.Pixel)
            pnl.BorderColor = System.Drawing.Color.Gray
            parser = pnl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            drag = BuildPanelMessageDrag()
            parser.AddParsedSubObject(drag)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(309, 751, True))
            lbl = BuildLblMessageMessage()
            parser.AddParsedSubObject(lbl)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1060, 752, True))
            img = BuildImgMessage()
            parser.AddParsedSubObject(img)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "         "))
            btn = BuildButtonOK()
            parser.AddParsedSubObject(btn)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1812, 294, True))
            Return pnl
        End Function

        <DebuggerNonUserCode>
        Private Function BuildButtonMessage() As Button
            Dim btn As New Button()
            ButtonMessage = btn
            btn.TemplateControl = Me
            btn.ApplyStyleSheetSkin(Me)
            btn.CssClass = "win10"
            btn.ID = "ButtonMessage"
            btn.Text = "Message 1"
            CType(btn, IAttributeAccessor).SetAttribute("class", "clientTemplate")
            Return btn
        End Function

        <DebuggerNonUserCode>
        Private Function BuildButtonMessageModalPopupExtender() As AjaxControlToolkit.ModalPopupExtender
            Dim extender As New AjaxControlToolkit.ModalPopupExtender()
            ButtonMessage_ModalPopupExtender = extender
            extender.TemplateControl = Me
            extender.ApplyStyleSheetSkin(Me)
            extender.ID = "ButtonMessage_ModalPopupExtender"
            extender.BackgroundCssClass = "modalBackgroundKeepBackColor"
            extender.PopupControlID = "panelMessage"
            DirectCast(extender, ExtenderControl).TargetControlID = "ButtonMessage"
            extender.PopupDragHandleControlID = "panelMessageDrag"
            extender.CancelControlID = "ButtonOK"
            Return extender
        End Function

        <DebuggerNonUserCode>
        Private Function BuildTmrRefresh() As System.Web.UI.Timer
            Dim tmr As New System.Web.UI.Timer()
            tmrRefresh = tmr
            tmr.TemplateControl = Me
            tmr.ID = "tmrRefresh"
            tmr.Interval = 5000
            tmr.Enabled = True
            Dim parser As IParserAccessor = tmr
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Return tmr
        End Function

        <DebuggerNonUserCode>
        Private Function BuildCmbGroupsDetails() As DropDownList
            Dim cmb As New DropDownList()
            cmbGroupsDetails = cmb
            cmb.TemplateControl = Me
            cmb.ApplyStyleSheetSkin(Me)
            cmb.ID = "cmbGroupsDetails"
            cmb.AutoPostBack = True
            Return cmb
        End Function

        <DebuggerNonUserCode>
        Private Function BuildLblServer() As Label
            Dim lbl As New Label()
            lblServer = lbl
            lbl.TemplateControl = Me
            lbl.ApplyStyleSheetSkin(Me)
            lbl.ID = "lblServer"
            lbl.Text = ""
            Dim parser As IParserAccessor = lbl
            parser.AddParsedSubObject(New LiteralControl("Server:" & vbCrLf & "                "))
            Return lbl
        End Function

        <DebuggerNonUserCode>
        Private Function BuildCmbServers() As DropDownList
            Dim cmb As New DropDownList()
            cmbServers = cmb
            cmb.TemplateControl = Me
            cmb.ApplyStyleSheetSkin(Me)
            cmb.ID = "cmbServers"
            cmb.AutoPostBack = True
            Return cmb
        End Function

        <DebuggerNonUserCode>
        Private Function BuildLitServer() As Literal
            Dim lit As New Literal()
            litServer = lit
            lit.TemplateControl = Me
            lit.ID = "litServer"
            lit.Text = "(nessuno)"
            Return lit
        End Function

        <DebuggerNonUserCode>
        Private Function BuildCmbFlowsDetails() As DropDownList
            Dim cmb As New DropDownList()
            cmbFlowsDetails = cmb
            cmb.TemplateControl = Me
            cmb.ApplyStyleSheetSkin(Me)
            cmb.ID = "cmbFlowsDetails"
            cmb.AutoPostBack = True
            Return cmb
        End Function

        <DebuggerNonUserCode>
        Private Function BuildChkHide() As CheckBox
            Dim chk As New CheckBox()
            chkHide = chk
            chk.TemplateControl = Me
            chk.ApplyStyleSheetSkin(Me)
            chk.ID = "chkHide"
            chk.Text = "Nascondi completi"
            chk.AutoPostBack = True
            chk.Checked = True
            Return chk
        End Function

        <DebuggerNonUserCode>
        Private Function BuildCmdRefresh() As Button
            Dim btn As New Button()
            cmdRefresh = btn
            btn.TemplateControl = Me
            btn.ApplyStyleSheetSkin(Me)
            btn.CssClass = "win10"
            btn.ID = "cmdRefresh"
            btn.Text = "Aggiorna"
            btn.Width = New Unit(96.0, UnitType.Pixel)
            Return btn
        End Function

        <DebuggerNonUserCode>
        Private Function BuildStatusClientTemplate() As ComponentArt.Web.UI.ClientTemplate
            Dim tpl As New ComponentArt.Web.UI.ClientTemplate()
            statusTemplate = tpl
            tpl.ID = "statusTemplate"
            Dim parser As IParserAccessor = tpl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "    ## (DataItem == null) ? ""Not Started"" :" & vbCrLf &
                "    (DataItem.getMember(""Status"").get_value() == 0) ? ""Not Started"" :" & vbCrLf &
                "    (DataItem.getMember(""Status"").get_value() == 1) ? ""In Progress"" : ""Completed""" & vbCrLf &
                "    ##" & vbCrLf &
                "    "))
            Return tpl
        End Function

        <DebuggerNonUserCode>
        Private Function BuildProgressClientTemplate() As ComponentArt.Web.UI.ClientTemplate
            Dim tpl As New ComponentArt.Web.UI.ClientTemplate()
            progressTemplate = tpl
            tpl.ID = "progressTemplate"
            Dim parser As IParserAccessor = tpl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "    <div class=""progresscontainer"">" & vbCrLf &
                "    <div>" & vbCrLf &
                "    <!-- Progress and RemainWork -->" & vbCrLf &
                "    <div class=""progresstext"">" & vbCrLf &
                "    ## DataItem.getMember(""Progress"").get_value() ## %" & vbCrLf &
                "    </div>" & vbCrLf &
                "    <div class=""remainwork"">" & vbCrLf &
                "    ## DataItem.getMember(""RemainWork"").get_value() ## / ## DataItem.getMember(""Duration"").get_value() ##" & vbCrLf &
                "    </div>" & vbCrLf &
                "    </div>" & vbCrLf &
                "    <div class=""progressbar"">" & vbCrLf &
                "    <span style=""width:## (DataItem.getMember(""Progress"").get_value() / 100) * 108 ##px;""></span>" & vbCrLf &
                "    </div>" & vbCrLf &
                "    </div>" & vbCrLf &
                "    "))
            Return tpl
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildDetailsClientTemplates(templates As ComponentArt.Web.UI.ClientTemplateCollection)
            Dim status As ComponentArt.Web.UI.ClientTemplate = BuildStatusClientTemplate()
            templates.Add(status)
            Dim progress As ComponentArt.Web.UI.ClientTemplate = BuildProgressClientTemplate()
            templates.Add(progress)
        End Sub

        <DebuggerNonUserCode>
        Private Function BuildDetailsFormatCompleted() As ComponentArt.Web.UI.GridConditionalFormat
            Dim fmt As New ComponentArt.Web.UI.GridConditionalFormat()
            fmt.ClientFilter = "(DataItem.GetMember('Status').Value == 2)"
            fmt.RowCssClass = "GridRowCompleted"
            Return fmt
        End Function

        <DebuggerNonUserCode>
        Private Function BuildDetailsFormatToBeRejected() As ComponentArt.Web.UI.GridConditionalFormat
            Dim fmt As New ComponentArt.Web.UI.GridConditionalFormat()
            fmt.ClientFilter = "(DataItem.GetMember('ToBeRejected').Value == 1)"
            fmt.RowCssClass = "GridRowTobeRejected"
            Return fmt
        End Function

        <DebuggerNonUserCode>
        Private Function BuildDetailsFormatRejected() As ComponentArt.Web.UI.GridConditionalFormat
            Dim fmt As New ComponentArt.Web.UI.GridConditionalFormat()
            fmt.ClientFilter = "(DataItem.GetMember('IsRejected').Value == 1)"
            fmt.RowCssClass = "GridRowRejected"
            Return fmt
        End Function

        <DebuggerNonUserCode>
        Private Function BuildDetailsFormatJob() As ComponentArt.Web.UI.GridConditionalFormat
            Dim fmt As New ComponentArt.Web.UI.GridConditionalFormat()
            fmt.ClientFilter = "(DataItem.GetMember('Task').Value.startsWith('La Job'))"
            fmt.RowCssClass = "GridRowJob"
            Return fmt
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildDetailsConditionalFormats(formats As ComponentArt.Web.UI.GridConditionalFormatCollection)
            Dim completed As ComponentArt.Web.UI.GridConditionalFormat = BuildDetailsFormatCompleted()
            formats.Add(completed)
            Dim toBeRejected As ComponentArt.Web.UI.GridConditionalFormat = BuildDetailsFormatToBeRejected()
            formats.Add(toBeRejected)
            Dim rejected As ComponentArt.Web.UI.GridConditionalFormat = BuildDetailsFormatRejected()
            formats.Add(rejected)
            Dim job As ComponentArt.Web.UI.GridConditionalFormat = BuildDetailsFormatJob()
            formats.Add(job)
        End Sub

        <DebuggerNonUserCode>
        Private Function BuildDetailsColumnConnection() As ComponentArt.Web.UI.GridColumn
            Dim column As New ComponentArt.Web.UI.GridColumn()
            column.DataField = "Connection"
            column.Visible = False
            Return column
        End Function

        <DebuggerNonUserCode>
        Private Function BuildDetailsColumnGroup() As ComponentArt.Web.UI.GridColumn
            Dim column As New ComponentArt.Web.UI.GridColumn()
            column.DataField = "Group"
            column.Visible = False
            Return column
        End Function

        <DebuggerNonUserCode>
        Private Function BuildDetailsColumnStatus() As ComponentArt.Web.UI.GridColumn
            Dim column As New ComponentArt.Web.UI.GridColumn()
            column.DataCellClientTemplateId = "statusTemplate"
            column.HeadingText = ""
            column.SortedDataCellCssClass = "DataCell"
            column.DataCellCssClass = "DataCell"
            column.FixedWidth = True
            column.Width = 24
            column.Align = ComponentArt.Web.UI.TextAlign.Center
            Return column
        End Function

        <DebuggerNonUserCode>
        Private Function BuildDetailsColumnId() As ComponentArt.Web.UI.GridColumn
            Dim column As New ComponentArt.Web.UI.GridColumn()
            column.DataField = "ID"
            column.HeadingText = "ID"
            column.SortedDataCellCssClass = "SortedDataCell"
            column.DataCellCssClass = "DataCell"
            column.FixedWidth = True
            column.Width = 60
            column.Align = ComponentArt.Web.UI.TextAlign.Center
            Return column
        End Function

        <DebuggerNonUserCode>
        Private Function BuildDetailsColumnTask() As ComponentArt.Web.UI.GridColumn
            Dim column As New ComponentArt.Web.UI.GridColumn()
            column.DataField = "Task"
            column.HeadingText = "Task"
            column.SortedDataCellCssClass = "SortedDataCell"
            column.DataCellCssClass = "DataCell"
            Return column
        End Function

        <DebuggerNonUserCode>
        Private Function BuildDetailsColumnName() As ComponentArt.Web.UI.GridColumn
            Dim column As New ComponentArt.Web.UI.GridColumn()
            column.DataField = "Name"
            column.HeadingText = "Nome"
            column.SortedDataCellCssClass = "SortedDataCell"
            column.DataCellCssClass = "DataCell"
            column.FixedWidth = True
            column.Width = 150
            Return column
        End Function

        <DebuggerNonUserCode>
        Private Function BuildDetailsColumnBaseLine() As ComponentArt.Web.UI.GridColumn
            Dim column As New ComponentArt.Web.UI.GridColumn()
            column.DataField = "BaseLine"
            column.HeadingText = "BL"
            column.SortedDataCellCssClass = "SortedDataCell"
            column.DataCellCssClass = "DataCell"
            column.FixedWidth = True
            column.Width = 60
            column.Align = ComponentArt.Web.UI.TextAlign.Center
            Return column
        End Function

        <DebuggerNonUserCode>
        Private Function BuildDetailsColumnType() As ComponentArt.Web.UI.GridColumn
            Dim column As New ComponentArt.Web.UI.GridColumn()
            column.DataField = "Type"
            column.HeadingText = "Tipo"
            column.SortedDataCellCssClass = "SortedDataCell"
            column.DataCellCssClass = "DataCell"
            Return column
        End Function

        <DebuggerNonUserCode>
        Private Function BuildDetailsColumnRiskLevel() As ComponentArt.Web.UI.GridColumn
            Dim column As New ComponentArt.Web.UI.GridColumn()
            column.DataField = "RiskLevel"
            column.HeadingText = "Rischio"
            column.SortedDataCellCssClass = "SortedDataCell"
            column.DataCellCssClass = "DataCell"
            column.FixedWidth = True
            column.Width = 60
            column.Align = ComponentArt.Web.UI.TextAlign.Center
            Return column
        End Function

        <DebuggerNonUserCode>
        Private Function BuildDetailsColumnProgress() As ComponentArt.Web.UI.GridColumn
            Dim column As New ComponentArt.Web.UI.GridColumn()
            column.DataCellClientTemplateId = "progressTemplate"
            column.HeadingText = "%"
            column.SortedDataCellCssClass = "SortedDataCell"
            column.DataCellCssClass = "DataCell"
            column.FixedWidth = True
            column.Width = 100
            Return column
        End Function

        <DebuggerNonUserCode>
        Private Function BuildDetailsColumnManageStart() As ComponentArt.Web.UI.GridColumn
            Dim column As New ComponentArt.Web.UI.GridColumn()
            column.DataField = "ManageStart"
            column.HeadingText = "Inizio prev."
            column.SortedDataCellCssClass = "SortedDataCell"
            column.DataCellCssClass = "DataCell"
            column.FixedWidth = True
            column.Width = 130
            column.Align = ComponentArt.Web.UI.TextAlign.Center
            Return column
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildDetailsColumns(columns As ComponentArt.Web.UI.GridColumnCollection)
            Dim connection As ComponentArt.Web.UI.GridColumn = BuildDetailsColumnConnection()
            columns.Add(connection)
            Dim progress, manageStart As ComponentArt.Web.UI.GridColumn
            Dim group As ComponentArt.Web.UI.GridColumn = BuildDetailsColumnGroup()
            columns.Add(group)
            Dim status As ComponentArt.Web.UI.GridColumn = BuildDetailsColumnStatus()
            columns.Add(status)
            Dim id As ComponentArt.Web.UI.GridColumn = BuildDetailsColumnId()
            columns.Add(id)
            Dim task As ComponentArt.Web.UI.GridColumn = BuildDetailsColumnTask()
            columns.Add(task)
            Dim name As ComponentArt.Web.UI.GridColumn = BuildDetailsColumnName()
            columns.Add(name)
            Dim baseLine As ComponentArt.Web.UI.GridColumn = BuildDetailsColumnBaseLine()
            columns.Add(baseLine)
            Dim type As ComponentArt.Web.UI.GridColumn = BuildDetailsColumnType()
            columns.Add(type)
            Dim riskLevel As ComponentArt.Web.UI.GridColumn = BuildDetailsColumnRiskLevel()
            columns.Add(riskLevel)
            progress = BuildDetailsColumnProgress()
            columns.Add(progress)
            manageStart = BuildDetailsColumnManageStart()
            columns.Add(manageStart)
        End Sub

        <DebuggerNonUserCode>
        Private Function BuildDetailsLevel() As ComponentArt.Web.UI.GridLevel
            Dim level As New ComponentArt.Web.UI.GridLevel()
            Me.BuildDetailsConditionalFormats(level.ConditionalFormats)
            Me.BuildDetailsColumns(level.Columns)
            Return level
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildDetailsLevels(levels As ComponentArt.Web.UI.GridLevelCollection)
            Dim level As ComponentArt.Web.UI.GridLevel = BuildDetailsLevel()
            levels.Add(level)
        End Sub

        <DebuggerNonUserCode>
        Private Function BuildGridDetails() As ComponentArt.Web.UI.DataGrid
            Dim grid As New ComponentArt.Web.UI.DataGrid()
            gridDetails = grid
            grid.TemplateControl = Me
            grid.ApplyStyleSheetSkin(Me)
            grid.ID = "gridDetails"
            grid.RunningMode = ComponentArt.Web.UI.GridRunningMode.Client
            grid.Width = New Unit(100.0, UnitType.Percentage)
            grid.AutoTheming = True
            grid.AllowMultipleSelect = False
            grid.AllowColumnResizing = False
            grid.PageSize = 25
            grid.ShowFooter = False
            BuildDetailsClientTemplates(grid.ClientTemplates)
            Me.BuildDetailsLevels(grid.Levels)
            Return grid
        End Function

        <DebuggerNonUserCode>
        Private Function BuildJobProgressClientTemplate() As ComponentArt.Web.UI.ClientTemplate
            Dim tpl As New ComponentArt.Web.UI.ClientTemplate()
            jobProgress = tpl
            tpl.ID = "jobProgress"
            Dim parser As IParserAccessor = tpl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "    <div class=""progresscontainer"">" & vbCrLf &
                "    <div>" & vbCrLf &
                "    <!-- Progress and RemainWork -->" & vbCrLf &
                "    <div class=""progresstext"">" & vbCrLf &
                "    ## DataItem.getMember(""Progress"").get_value() ## %" & vbCrLf &
                "    </div>" & vbCrLf &
                "    <div class=""remainwork"">" & vbCrLf &
                "    ## DataItem.getMember(""RemainWork"").get_value() ## / ## DataItem.getMember(""Duration"").get_value() ##" & vbCrLf &
                "    </div>" & vbCrLf &
                "    </div>" & vbCrLf &
                "    <div class=""progressbar"">" & vbCrLf &
                "    <span style=""width:## (DataItem.getMember(""Progress"").get_value() / 100) * 198 ##px;""></span>" & vbCrLf &
                "    </div>" & vbCrLf &
                "    </div>" & vbCrLf &
                "    "))
            Return tpl
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildJobsClientTemplates(templates As ComponentArt.Web.UI.ClientTemplateCollection)
            Dim progress As ComponentArt.Web.UI.ClientTemplate = BuildJobProgressClientTemplate()
            templates.Add(progress)
        End Sub

        <DebuggerNonUserCode>
        Private Function BuildJobsFormatCompleted() As ComponentArt.Web.UI.GridConditionalFormat
            Dim fmt As New ComponentArt.Web.UI.GridConditionalFormat()
            fmt.ClientFilter = "(DataItem.GetMember('Status').Value == 2)"
            fmt.RowCssClass = "GridRowSubCompleted"
            Return fmt
        End Function

        <DebuggerNonUserCode>
        Private Function BuildJobsFormatToBeRejected() As ComponentArt.Web.UI.GridConditionalFormat
            Dim fmt As New ComponentArt.Web.UI.GridConditionalFormat()
            fmt.ClientFilter = "(DataItem.GetMember('ToBeRejected').Value == 1)"
            fmt.RowCssClass = "GridRowSubTobeRejected"
            Return fmt
        End Function

        <DebuggerNonUserCode>
        Private Function BuildJobsFormatRejected() As ComponentArt.Web.UI.GridConditionalFormat
            Dim fmt As New ComponentArt.Web.UI.GridConditionalFormat()
            fmt.ClientFilter = "(DataItem.GetMember('IsRejected').Value == 1)"
            fmt.RowCssClass = "GridRowSubRejected"
            Return fmt
        End Function

        <DebuggerNonUserCode>
        Private Function BuildJobsFormatJob() As ComponentArt.Web.UI.GridConditionalFormat
            Dim fmt As New ComponentArt.Web.UI.GridConditionalFormat()
            fmt.ClientFilter = "(DataItem.GetMember('Task').Value.startsWith('La Job'))"
            fmt.RowCssClass = "GridRowSubJob"
            Return fmt
        End Function

        <DebuggerNonUserCode>
        Private Function BuildJobsFormatSize() As ComponentArt.Web.UI.GridConditionalFormat
            Dim fmt As New ComponentArt.Web.UI.GridConditionalFormat()
            fmt.ClientFilter = "(DataItem.GetMember('Size').Value == 1)"
            fmt.RowCssClass = "GridRowSubSizeXS"
            Return fmt
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildJobsConditionalFormats(formats As ComponentArt.Web.UI.GridConditionalFormatCollection)
            Dim completed As ComponentArt.Web.UI.GridConditionalFormat = BuildJobsFormatCompleted()
            formats.Add(completed)
            Dim toBeRejected As ComponentArt.Web.UI.GridConditionalFormat = BuildJobsFormatToBeRejected()
            formats.Add(toBeRejected)
            Dim rejected As ComponentArt.Web.UI.GridConditionalFormat = BuildJobsFormatRejected()
            formats.Add(rejected)
            Dim job As ComponentArt.Web.UI.GridConditionalFormat = BuildJobsFormatJob()
            formats.Add(job)
            Dim size As ComponentArt.Web.UI.GridConditionalFormat = BuildJobsFormatSize()
            formats.Add(size)
        End Sub

        <DebuggerNonUserCode>
        Private Function BuildJobsColumnGroup() As ComponentArt.Web.UI.GridColumn
            Dim column As New ComponentArt.Web.UI.GridColumn()
            column.DataField = "Group"
            column.Visible = False
            Return column
        End Function

        <DebuggerNonUserCode>
        Private Function BuildJobsColumnConnection() As ComponentArt.Web.UI.GridColumn
            Dim column As New ComponentArt.Web.UI.GridColumn()
            column.DataField = "Connection"
            column.Visible = False
            Return column
        End Function

        <DebuggerNonUserCode>
        Private Function BuildJobsColumnParent() As ComponentArt.Web.UI.GridColumn
            Dim column As New ComponentArt.Web.UI.GridColumn()
            column.DataField = "ParentID"
            column.HeadingText = "Parent"
            column.SortedDataCellCssClass = "SortedDataCell"
            column.DataCellCssClass = "DataCell"
            column.FixedWidth = True
            column.Width = 125
            column.FormatString = "'Workflow ' + Number(Replace(Replace(Value, 'Activity ID: ', ''), ' is .+', ''))"
            Return column
        End Function

        <DebuggerNonUserCode>
        Private Function BuildJobsColumnName() As ComponentArt.Web.UI.GridColumn
            Dim column As New ComponentArt.Web.UI.GridColumn()
            column.DataField = "Name"
            column.HeadingText = "Nome"
            column.SortedDataCellCssClass = "SortedDataCell"
            column.DataCellCssClass = "DataCell"
            column.FixedWidth = True
            column.Width = 150
            Return column
        End Function

        <DebuggerNonUserCode>
        Private Function BuildJobsColumnBaseLine() As ComponentArt.Web.UI.GridColumn
            Dim column As New ComponentArt.Web.UI.GridColumn()
            column.DataField = "BaseLine"
            column.HeadingText = "BL"
            column.SortedDataCellCssClass = "SortedDataCell"
            column.DataCellCssClass = "DataCell"
            column.FixedWidth = True
            column.Width = 60
            column.Align = ComponentArt.Web.UI.TextAlign.Center
            Return column
        End Function

        <DebuggerNonUserCode>
        Private Function BuildJobsColumnPolicy() As ComponentArt.Web.UI.GridColumn
            Dim column As New ComponentArt.Web.UI.GridColumn()
            column.DataField = "Policy"
            column.HeadingText = "Policy"
            column.SortedDataCellCssClass = "SortedDataCell"
            column.DataCellCssClass = "DataCell"
            Return column
        End Function

        <DebuggerNonUserCode>
        Private Function BuildJobsColumnProgress() As ComponentArt.Web.UI.GridColumn
            Dim column As New ComponentArt.Web.UI.GridColumn()
            column.DataCellClientTemplateId = "jobProgress"
            column.HeadingText = "%"
            column.SortedDataCellCssClass = "SortedDataCell"
            column.DataCellCssClass = "DataCellMain"
            column.FixedWidth = True
            column.Width = 200
            Return column
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildJobsColumns(columns As ComponentArt.Web.UI.GridColumnCollection)
            Dim group As ComponentArt.Web.UI.GridColumn = BuildJobsColumnGroup()
            columns.Add(group)
            Dim connection As ComponentArt.Web.UI.GridColumn = BuildJobsColumnConnection()
            columns.Add(connection)
            Dim parent As ComponentArt.Web.UI.GridColumn = BuildJobsColumnParent()
            columns.Add(parent)
            Dim name As ComponentArt.Web.UI.GridColumn = BuildJobsColumnName()
            columns.Add(name)
            Dim baseLine As ComponentArt.Web.UI.GridColumn = BuildJobsColumnBaseLine()
            columns.Add(baseLine)
            Dim policy As ComponentArt.Web.UI.GridColumn = BuildJobsColumnPolicy()
            columns.Add(policy)
            Dim progress As ComponentArt.Web.UI.GridColumn = BuildJobsColumnProgress()
            columns.Add(progress)
        End Sub

        <DebuggerNonUserCode>
        Private Function BuildJobsLevel() As ComponentArt.Web.UI.GridLevel
            Dim level As New ComponentArt.Web.UI.GridLevel()
            Me.BuildJobsConditionalFormats(level.ConditionalFormats)
            Me.BuildJobsColumns(level.Columns)
            Return level
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildJobsLevels(levels As ComponentArt.Web.UI.GridLevelCollection)
            Dim level As ComponentArt.Web.UI.GridLevel = BuildJobsLevel()
            levels.Add(level)
        End Sub

        <DebuggerNonUserCode>
        Private Function BuildGridJobs() As ComponentArt.Web.UI.DataGrid
            Dim grid As New ComponentArt.Web.UI.DataGrid()
            gridJobs = grid
            grid.TemplateControl = Me
            grid.ApplyStyleSheetSkin(Me)
            grid.ID = "gridJobs"
            grid.Width = New Unit(100.0, UnitType.Percentage)
            grid.AutoTheming = True
            grid.AllowMultipleSelect = False
            grid.AllowColumnResizing = False
            grid.PageSize = 10
            grid.AutoThemingCssClassPrefix = "GridMinus"
            Me.BuildJobsClientTemplates(grid.ClientTemplates)
            Me.BuildJobsLevels(grid.Levels)
            Return grid
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildMainContentTemplate(container As Control)
            Dim tmr As System.Web.UI.Timer
            Dim jobs As ComponentArt.Web.UI.DataGrid
            Dim groups As DropDownList
            Dim lbl As Label
            Dim servers As DropDownList
            Dim lit As Literal
            Dim flows As DropDownList
            Dim chk As CheckBox
            Dim btn As Button
            Dim details As ComponentArt.Web.UI.DataGrid
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            tmr = BuildTmrRefresh()
            parser.AddParsedSubObject(tmr)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2106, 291, True))
            groups = BuildCmbGroupsDetails()
            parser.AddParsedSubObject(groups)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    " & vbCrLf & "                "))
            lbl = BuildLblServer()
            parser.AddParsedSubObject(lbl)
            servers = BuildCmbServers()
            parser.AddParsedSubObject(servers)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                " & vbCrLf & "                "))
            lit = BuildLitServer()
            parser.AddParsedSubObject(lit)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                &nbsp;" & vbCrLf & "    "))
            flows = BuildCmbFlowsDetails()
            parser.AddParsedSubObject(flows)
            parser.AddParsedSubObject(New LiteralControl("&nbsp;&nbsp;" & vbCrLf & "    "))
            chk = BuildChkHide()
            parser.AddParsedSubObject(chk)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                &nbsp;" & vbCrLf & "     "))
            btn = BuildCmdRefresh()
            parser.AddParsedSubObject(btn)
            parser.AddParsedSubObject(New LiteralControl("&nbsp;&nbsp;" & vbCrLf & "                "))
            details = BuildGridDetails()
            parser.AddParsedSubObject(details)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                <br>" & vbCrLf & "                "))
            jobs = BuildGridJobs()
            parser.AddParsedSubObject(jobs)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <br>" & vbCrLf & "            "))
        End Sub

        <DebuggerNonUserCode>
        Private Function BuildUpdatePanelMain() As UpdatePanel
            Dim panel As New UpdatePanel()
            updatePanelMain = panel
            panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf BuildMainContentTemplate))
            panel.ID = "updatePanelMain"
            Return panel
        End Function

        <DebuggerNonUserCode>
        Private Function BuildPanelMainDetails() As Panel
            Dim pnl As New Panel()
            panelMainDetails = pnl
            pnl.TemplateControl = Me
            pnl.ApplyStyleSheetSkin(Me)
            pnl.ID = "panelMainDetails"
            pnl.BorderStyle = BorderStyle.Solid
            Dim updatePanel As UpdatePanel
            Dim parser As IParserAccessor
            pnl.BorderWidth = New Unit(2.0, UnitType.Pixel)
            pnl.BorderColor = System.Drawing.Color.Gray
            parser = pnl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            updatePanel = BuildUpdatePanelMain()
            parser.AddParsedSubObject(updatePanel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Return pnl
        End Function

        <DebuggerNonUserCode>
        Private Function BuildDropShadowExtender5() As AjaxControlToolkit.DropShadowExtender
            Dim shadow As New AjaxControlToolkit.DropShadowExtender()
            DropShadowExtender5 = shadow
            shadow.TemplateControl = Me
            shadow.ApplyStyleSheetSkin(Me)
            shadow.ID = "DropShadowExtender5"
            DirectCast(shadow, ExtenderControl).TargetControlID = "panelMainDetails"
            shadow.Opacity = 0.5F
            Return shadow
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildContent1(container As Control)
            Dim progress As UpdateProgress
            Dim message As Panel
            Dim btn As Button
            Dim extender As AjaxControlToolkit.ModalPopupExtender
            Dim mainDetails As Panel
            Dim shadow As AjaxControlToolkit.DropShadowExtender
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "    "))
            progress = BuildUpdateProgressMain()
            parser.AddParsedSubObject(progress)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "    "))
            message = BuildPanelMessage()
            parser.AddParsedSubObject(message)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            btn = BuildButtonMessage()
            parser.AddParsedSubObject(btn)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            extender = BuildButtonMessageModalPopupExtender()
            parser.AddParsedSubObject(extender)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "    "))
            mainDetails = BuildPanelMainDetails()
            parser.AddParsedSubObject(mainDetails)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            shadow = BuildDropShadowExtender5()
            parser.AddParsedSubObject(shadow)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        End Sub

        <DebuggerNonUserCode>
        Private Sub BuildControlTree(target As details_aspx)
            target.Title = ""
            target.MasterPageFile = "~/Main.Master"
            InitializeCulture()
            Me.AddContentTemplate("phContent", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf BuildContent1)))
            Dim parser As IParserAccessor = target
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        End Sub

        <DebuggerNonUserCode>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(pageStringResource, 0)
            BuildControlTree(Me)
            Me.AddWrappedFileDependencies(pageFileDependencies)
            Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode>
        Public Overrides Function GetTypeHashCode() As Integer
            Return -1915939734
        End Function

        <DebuggerNonUserCode>
        Public Overrides Sub ProcessRequest(context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
