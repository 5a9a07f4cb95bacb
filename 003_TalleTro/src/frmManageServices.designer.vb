Partial Class frmManageServices
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmManageServices))
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.splitMain = New ComponentFactory.Krypton.Toolkit.KryptonSplitContainer()
        Me.tblMain = New System.Windows.Forms.TableLayoutPanel()
        Me.cmServices = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuServiceStart = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuServiceStop = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuServiceRestart = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuServiceChangeDescription = New System.Windows.Forms.ToolStripMenuItem()
        Me.imList = New System.Windows.Forms.ImageList(Me.components)
        Me.myHTML = New TheArtOfDev.HtmlRenderer.WinForms.HtmlPanel()
        Me.myHeader = New ComponentFactory.Krypton.Toolkit.KryptonHeader()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsRefresh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsLogging = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.stLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cmdClose = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuStartAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuStopAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuStopAllDaemonsIdle = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuRestartAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHideDisabled = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuOptionsClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmrTimeout = New System.Windows.Forms.Timer(Me.components)
        Me.tmrUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.mnuServiceStopWhenIdle = New System.Windows.Forms.ToolStripMenuItem()
        Me.list2 = New TalleTro.myWorkflowView()
        Me.BetterListViewColumnHeader3 = New ComponentOwl.BetterListView.BetterListViewColumnHeader()
        Me.BetterListViewColumnHeader4 = New ComponentOwl.BetterListView.BetterListViewColumnHeader()
        Me.list3 = New TalleTro.myWorkflowView()
        Me.BetterListViewColumnHeader5 = New ComponentOwl.BetterListView.BetterListViewColumnHeader()
        Me.BetterListViewColumnHeader6 = New ComponentOwl.BetterListView.BetterListViewColumnHeader()
        Me.list1 = New TalleTro.myWorkflowView()
        Me.BetterListViewColumnHeader1 = New ComponentOwl.BetterListView.BetterListViewColumnHeader()
        Me.BetterListViewColumnHeader2 = New ComponentOwl.BetterListView.BetterListViewColumnHeader()
        Me.mnuServiceRestartIdle = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRestartAllIdle = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.splitMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.splitMain.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splitMain.Panel1.SuspendLayout()
        CType(Me.splitMain.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splitMain.Panel2.SuspendLayout()
        Me.splitMain.SuspendLayout()
        Me.tblMain.SuspendLayout()
        Me.cmServices.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.mnuMain.SuspendLayout()
        CType(Me.list2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.list3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.list1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.Panel1)
        Me.KryptonPanel.Controls.Add(Me.StatusStrip1)
        Me.KryptonPanel.Controls.Add(Me.cmdClose)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 24)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.KryptonPanel.Size = New System.Drawing.Size(884, 492)
        Me.KryptonPanel.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.ToolStrip1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(884, 470)
        Me.Panel1.TabIndex = 10
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.splitMain)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 25)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(884, 445)
        Me.Panel2.TabIndex = 9
        '
        'splitMain
        '
        Me.splitMain.Cursor = System.Windows.Forms.Cursors.Default
        Me.splitMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitMain.Location = New System.Drawing.Point(0, 0)
        Me.splitMain.Name = "splitMain"
        Me.splitMain.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'splitMain.Panel1
        '
        Me.splitMain.Panel1.Controls.Add(Me.tblMain)
        '
        'splitMain.Panel2
        '
        Me.splitMain.Panel2.Controls.Add(Me.myHTML)
        Me.splitMain.Panel2.Controls.Add(Me.myHeader)
        Me.splitMain.SeparatorStyle = ComponentFactory.Krypton.Toolkit.SeparatorStyle.HighProfile
        Me.splitMain.Size = New System.Drawing.Size(882, 443)
        Me.splitMain.SplitterDistance = 315
        Me.splitMain.TabIndex = 10
        '
        'tblMain
        '
        Me.tblMain.ColumnCount = 3
        Me.tblMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.tblMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.tblMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.tblMain.Controls.Add(Me.list2, 1, 0)
        Me.tblMain.Controls.Add(Me.list3, 2, 0)
        Me.tblMain.Controls.Add(Me.list1, 0, 0)
        Me.tblMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblMain.Location = New System.Drawing.Point(0, 0)
        Me.tblMain.Name = "tblMain"
        Me.tblMain.RowCount = 1
        Me.tblMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblMain.Size = New System.Drawing.Size(882, 315)
        Me.tblMain.TabIndex = 9
        '
        'cmServices
        '
        Me.cmServices.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmServices.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuServiceStart, Me.mnuServiceStop, Me.mnuServiceStopWhenIdle, Me.ToolStripSeparator2, Me.mnuServiceRestart, Me.mnuServiceRestartIdle, Me.ToolStripSeparator3, Me.mnuServiceChangeDescription})
        Me.cmServices.Name = "cmServices"
        Me.cmServices.Size = New System.Drawing.Size(179, 148)
        '
        'mnuServiceStart
        '
        Me.mnuServiceStart.Image = CType(resources.GetObject("mnuServiceStart.Image"), System.Drawing.Image)
        Me.mnuServiceStart.Name = "mnuServiceStart"
        Me.mnuServiceStart.Size = New System.Drawing.Size(178, 22)
        Me.mnuServiceStart.Text = "Start"
        '
        'mnuServiceStop
        '
        Me.mnuServiceStop.Image = CType(resources.GetObject("mnuServiceStop.Image"), System.Drawing.Image)
        Me.mnuServiceStop.Name = "mnuServiceStop"
        Me.mnuServiceStop.Size = New System.Drawing.Size(180, 22)
        Me.mnuServiceStop.Text = "Stop"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(177, 6)
        '
        'mnuServiceRestart
        '
        Me.mnuServiceRestart.Image = CType(resources.GetObject("mnuServiceRestart.Image"), System.Drawing.Image)
        Me.mnuServiceRestart.Name = "mnuServiceRestart"
        Me.mnuServiceRestart.Size = New System.Drawing.Size(180, 22)
        Me.mnuServiceRestart.Text = "Restart"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(177, 6)
        '
        'mnuServiceChangeDescription
        '
        Me.mnuServiceChangeDescription.Image = CType(resources.GetObject("mnuServiceChangeDescription.Image"), System.Drawing.Image)
        Me.mnuServiceChangeDescription.Name = "mnuServiceChangeDescription"
        Me.mnuServiceChangeDescription.Size = New System.Drawing.Size(180, 22)
        Me.mnuServiceChangeDescription.Text = "Change Description"
        '
        'imList
        '
        Me.imList.ImageStream = CType(resources.GetObject("imList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imList.TransparentColor = System.Drawing.Color.Transparent
        Me.imList.Images.SetKeyName(0, "disabled")
        Me.imList.Images.SetKeyName(1, "not_installed")
        Me.imList.Images.SetKeyName(2, "pending")
        Me.imList.Images.SetKeyName(3, "running")
        Me.imList.Images.SetKeyName(4, "stopped")
        Me.imList.Images.SetKeyName(5, "flushing")
        Me.imList.Images.SetKeyName(6, "busy")
        Me.imList.Images.SetKeyName(7, "trigger")
        '
        'myHTML
        '
        Me.myHTML.AutoScroll = True
        Me.myHTML.BackColor = System.Drawing.SystemColors.Window
        Me.myHTML.BaseStylesheet = Nothing
        Me.myHTML.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.myHTML.Cursor = System.Windows.Forms.Cursors.Default
        Me.myHTML.Dock = System.Windows.Forms.DockStyle.Fill
        Me.myHTML.Location = New System.Drawing.Point(0, 22)
        Me.myHTML.Name = "myHTML"
        Me.myHTML.Size = New System.Drawing.Size(882, 101)
        Me.myHTML.TabIndex = 2
        Me.myHTML.Text = Nothing
        '
        'myHeader
        '
        Me.myHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.myHeader.HeaderStyle = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.myHeader.Location = New System.Drawing.Point(0, 0)
        Me.myHeader.Name = "myHeader"
        Me.myHeader.Size = New System.Drawing.Size(882, 22)
        Me.myHeader.TabIndex = 3
        Me.myHeader.Values.Description = ""
        Me.myHeader.Values.Heading = "Daemon Logging"
        Me.myHeader.Values.Image = CType(resources.GetObject("myHeader.Values.Image"), System.Drawing.Image)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsRefresh, Me.ToolStripSeparator5, Me.tsLogging})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(884, 25)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsRefresh
        '
        Me.tsRefresh.Checked = True
        Me.tsRefresh.CheckOnClick = True
        Me.tsRefresh.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsRefresh.Image = CType(resources.GetObject("tsRefresh.Image"), System.Drawing.Image)
        Me.tsRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsRefresh.Name = "tsRefresh"
        Me.tsRefresh.Size = New System.Drawing.Size(95, 22)
        Me.tsRefresh.Text = "Auto Refresh"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'tsLogging
        '
        Me.tsLogging.Checked = True
        Me.tsLogging.CheckOnClick = True
        Me.tsLogging.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsLogging.Image = CType(resources.GetObject("tsLogging.Image"), System.Drawing.Image)
        Me.tsLogging.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsLogging.Name = "tsLogging"
        Me.tsLogging.Size = New System.Drawing.Size(103, 22)
        Me.tsLogging.Text = "Show Logging"
        Me.tsLogging.ToolTipText = "Show Logging"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stLabel})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 470)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.StatusStrip1.Size = New System.Drawing.Size(884, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 6
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'stLabel
        '
        Me.stLabel.Name = "stLabel"
        Me.stLabel.Size = New System.Drawing.Size(869, 17)
        Me.stLabel.Spring = True
        Me.stLabel.Text = "Manage Daemons"
        Me.stLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Location = New System.Drawing.Point(3, 442)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(878, 25)
        Me.cmdClose.TabIndex = 5
        Me.cmdClose.Values.Text = "&Close"
        '
        'mnuMain
        '
        Me.mnuMain.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OptionsToolStripMenuItem})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(884, 24)
        Me.mnuMain.TabIndex = 1
        Me.mnuMain.Text = "MenuStrip1"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuStartAll, Me.mnuStopAll, Me.mnuStopAllDaemonsIdle, Me.ToolStripSeparator1, Me.mnuRestartAll, Me.mnuRestartAllIdle, Me.ToolStripSeparator4, Me.mnuHideDisabled, Me.ToolStripSeparator6, Me.mnuOptionsClose})
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.OptionsToolStripMenuItem.Text = "&Options"
        '
        'mnuStartAll
        '
        Me.mnuStartAll.Name = "mnuStartAll"
        Me.mnuStartAll.Size = New System.Drawing.Size(236, 22)
        Me.mnuStartAll.Text = "&Start All Daemons"
        '
        'mnuStopAll
        '
        Me.mnuStopAll.Name = "mnuStopAll"
        Me.mnuStopAll.Size = New System.Drawing.Size(236, 22)
        Me.mnuStopAll.Text = "St&op All Daemons"
        '
        'mnuStopAllDaemonsIdle
        '
        Me.mnuStopAllDaemonsIdle.Name = "mnuStopAllDaemonsIdle"
        Me.mnuStopAllDaemonsIdle.Size = New System.Drawing.Size(236, 22)
        Me.mnuStopAllDaemonsIdle.Text = "Stop All Daemons When Idle"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(233, 6)
        '
        'mnuRestartAll
        '
        Me.mnuRestartAll.Name = "mnuRestartAll"
        Me.mnuRestartAll.Size = New System.Drawing.Size(236, 22)
        Me.mnuRestartAll.Text = "&Restart All Daemons"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(233, 6)
        '
        'mnuHideDisabled
        '
        Me.mnuHideDisabled.CheckOnClick = True
        Me.mnuHideDisabled.Name = "mnuHideDisabled"
        Me.mnuHideDisabled.Size = New System.Drawing.Size(236, 22)
        Me.mnuHideDisabled.Text = "Hide Disabled Daemons"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(233, 6)
        '
        'mnuOptionsClose
        '
        Me.mnuOptionsClose.Name = "mnuOptionsClose"
        Me.mnuOptionsClose.Size = New System.Drawing.Size(236, 22)
        Me.mnuOptionsClose.Text = "&Close"
        '
        'tmrTimeout
        '
        Me.tmrTimeout.Interval = 30000
        '
        'tmrUpdate
        '
        Me.tmrUpdate.Interval = 500
        '
        'mnuServiceStopWhenIdle
        '
        Me.mnuServiceStopWhenIdle.Image = CType(resources.GetObject("mnuServiceStopWhenIdle.Image"), System.Drawing.Image)
        Me.mnuServiceStopWhenIdle.Name = "mnuServiceStopWhenIdle"
        Me.mnuServiceStopWhenIdle.Size = New System.Drawing.Size(180, 22)
        Me.mnuServiceStopWhenIdle.Text = "Stop When Idle"
        '
        'list2
        '
        Me.list2.Columns.Add(Me.BetterListViewColumnHeader3)
        Me.list2.Columns.Add(Me.BetterListViewColumnHeader4)
        Me.list2.ContextMenuStripItems = Me.cmServices
        Me.list2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.list2.EmptyText = New ComponentOwl.BetterListView.BetterListViewEmptyText("Loading ...", New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), System.Drawing.SystemColors.GrayText)
        Me.list2.GridLines = ComponentOwl.BetterListView.BetterListViewGridLines.Horizontal
        Me.list2.HScrollBarDisplayMode = ComponentOwl.BetterListView.BetterListViewScrollBarDisplayMode.Never
        Me.list2.ImageList = Me.imList
        Me.list2.Location = New System.Drawing.Point(294, 3)
        Me.list2.Name = "list2"
        Me.list2.Size = New System.Drawing.Size(285, 309)
        Me.list2.TabIndex = 4
        Me.list2.VScrollBarDisplayMode = ComponentOwl.BetterListView.BetterListViewScrollBarDisplayMode.Never
        '
        'BetterListViewColumnHeader3
        '
        Me.BetterListViewColumnHeader3.AllowResize = False
        Me.BetterListViewColumnHeader3.Name = "BetterListViewColumnHeader3"
        Me.BetterListViewColumnHeader3.Style = ComponentOwl.BetterListView.BetterListViewColumnHeaderStyle.Nonclickable
        Me.BetterListViewColumnHeader3.Width = 47
        '
        'BetterListViewColumnHeader4
        '
        Me.BetterListViewColumnHeader4.AllowResize = False
        Me.BetterListViewColumnHeader4.Name = "BetterListViewColumnHeader4"
        Me.BetterListViewColumnHeader4.Style = ComponentOwl.BetterListView.BetterListViewColumnHeaderStyle.Nonclickable
        Me.BetterListViewColumnHeader4.Width = 200
        '
        'list3
        '
        Me.list3.Columns.Add(Me.BetterListViewColumnHeader5)
        Me.list3.Columns.Add(Me.BetterListViewColumnHeader6)
        Me.list3.ContextMenuStripItems = Me.cmServices
        Me.list3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.list3.EmptyText = New ComponentOwl.BetterListView.BetterListViewEmptyText("Loading ...", New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), System.Drawing.SystemColors.GrayText)
        Me.list3.GridLines = ComponentOwl.BetterListView.BetterListViewGridLines.Horizontal
        Me.list3.HideSelectionMode = ComponentOwl.BetterListView.BetterListViewHideSelectionMode.BlurredOutOfFocus
        Me.list3.HScrollBarDisplayMode = ComponentOwl.BetterListView.BetterListViewScrollBarDisplayMode.Never
        Me.list3.ImageList = Me.imList
        Me.list3.Location = New System.Drawing.Point(585, 3)
        Me.list3.Name = "list3"
        Me.list3.Size = New System.Drawing.Size(294, 309)
        Me.list3.TabIndex = 5
        Me.list3.VScrollBarDisplayMode = ComponentOwl.BetterListView.BetterListViewScrollBarDisplayMode.Never
        '
        'BetterListViewColumnHeader5
        '
        Me.BetterListViewColumnHeader5.AllowResize = False
        Me.BetterListViewColumnHeader5.Name = "BetterListViewColumnHeader5"
        Me.BetterListViewColumnHeader5.Style = ComponentOwl.BetterListView.BetterListViewColumnHeaderStyle.Nonclickable
        Me.BetterListViewColumnHeader5.Width = 47
        '
        'BetterListViewColumnHeader6
        '
        Me.BetterListViewColumnHeader6.AllowResize = False
        Me.BetterListViewColumnHeader6.Name = "BetterListViewColumnHeader6"
        Me.BetterListViewColumnHeader6.Style = ComponentOwl.BetterListView.BetterListViewColumnHeaderStyle.Nonclickable
        Me.BetterListViewColumnHeader6.Width = 200
        '
        'list1
        '
        Me.list1.AllowedDragEffects = System.Windows.Forms.DragDropEffects.None
        Me.list1.Columns.Add(Me.BetterListViewColumnHeader1)
        Me.list1.Columns.Add(Me.BetterListViewColumnHeader2)
        Me.list1.ContextMenuStripItems = Me.cmServices
        Me.list1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.list1.EmptyText = New ComponentOwl.BetterListView.BetterListViewEmptyText("Loading ...", New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), System.Drawing.SystemColors.GrayText)
        Me.list1.GridLines = ComponentOwl.BetterListView.BetterListViewGridLines.Horizontal
        Me.list1.HScrollBarDisplayMode = ComponentOwl.BetterListView.BetterListViewScrollBarDisplayMode.Never
        Me.list1.ImageList = Me.imList
        Me.list1.Location = New System.Drawing.Point(3, 3)
        Me.list1.Name = "list1"
        Me.list1.Size = New System.Drawing.Size(285, 309)
        Me.list1.TabIndex = 6
        Me.list1.VScrollBarDisplayMode = ComponentOwl.BetterListView.BetterListViewScrollBarDisplayMode.Never
        '
        'BetterListViewColumnHeader1
        '
        Me.BetterListViewColumnHeader1.AllowResize = False
        Me.BetterListViewColumnHeader1.Name = "BetterListViewColumnHeader1"
        Me.BetterListViewColumnHeader1.Style = ComponentOwl.BetterListView.BetterListViewColumnHeaderStyle.Nonclickable
        Me.BetterListViewColumnHeader1.Width = 47
        '
        'BetterListViewColumnHeader2
        '
        Me.BetterListViewColumnHeader2.AllowResize = False
        Me.BetterListViewColumnHeader2.Name = "BetterListViewColumnHeader2"
        Me.BetterListViewColumnHeader2.Style = ComponentOwl.BetterListView.BetterListViewColumnHeaderStyle.Nonclickable
        Me.BetterListViewColumnHeader2.Width = 200
        '
        'mnuServiceRestartIdle
        '
        Me.mnuServiceRestartIdle.Image = CType(resources.GetObject("mnuServiceRestartIdle.Image"), System.Drawing.Image)
        Me.mnuServiceRestartIdle.Name = "mnuServiceRestartIdle"
        Me.mnuServiceRestartIdle.Size = New System.Drawing.Size(180, 22)
        Me.mnuServiceRestartIdle.Text = "Restart When Idle"
        '
        'mnuRestartAllIdle
        '
        Me.mnuRestartAllIdle.Name = "mnuRestartAllIdle"
        Me.mnuRestartAllIdle.Size = New System.Drawing.Size(236, 22)
        Me.mnuRestartAllIdle.Text = "Restart All Daemons When Idle"
        '
        'frmManageServices
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(884, 516)
        Me.Controls.Add(Me.KryptonPanel)
        Me.Controls.Add(Me.mnuMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.mnuMain
        Me.MinimumSize = New System.Drawing.Size(800, 555)
        Me.Name = "frmManageServices"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Manage Daemons"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.splitMain.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splitMain.Panel1.ResumeLayout(False)
        CType(Me.splitMain.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splitMain.Panel2.ResumeLayout(False)
        Me.splitMain.Panel2.PerformLayout()
        CType(Me.splitMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splitMain.ResumeLayout(False)
        Me.tblMain.ResumeLayout(False)
        Me.cmServices.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        CType(Me.list2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.list3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.list1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
End Class
