Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Drag to create Pool")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Drag to add Daemon")
        Me.panelTrackingGroups.Name = "panelTrackingGroups"
        Me.panelTrackingGroups.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.panelTrackingGroups.Size = New System.Drawing.Size(335, 91)
        Me.panelTrackingGroups.TabIndex = 71
        '
        'KryptonLabel16
        '
        Me.KryptonLabel16.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.SuperTip
        Me.KryptonLabel16.Location = New System.Drawing.Point(9, 6)
        Me.KryptonLabel16.Name = "KryptonLabel16"
        Me.KryptonLabel16.Size = New System.Drawing.Size(115, 26)
        Me.KryptonLabel16.TabIndex = 0
        Me.KryptonLabel16.Values.Text = "Tracking Groups :"
        '
        'cmbTrackingGroups
        '
        Me.cmbTrackingGroups.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTrackingGroups.DropDownWidth = 205
        Me.cmbTrackingGroups.Location = New System.Drawing.Point(14, 33)
        Me.cmbTrackingGroups.Name = "cmbTrackingGroups"
        Me.cmbTrackingGroups.Size = New System.Drawing.Size(318, 21)
        Me.cmbTrackingGroups.TabIndex = 1
        '
        'cmdTrackingGroupEdit
        '
        Me.cmdTrackingGroupEdit.Enabled = False
        Me.cmdTrackingGroupEdit.Location = New System.Drawing.Point(196, 59)
        Me.cmdTrackingGroupEdit.Name = "cmdTrackingGroupEdit"
        Me.cmdTrackingGroupEdit.Size = New System.Drawing.Size(85, 25)
        Me.cmdTrackingGroupEdit.StateCommon.Content.AdjacentGap = 5
        Me.cmdTrackingGroupEdit.TabIndex = 4
        Me.cmdTrackingGroupEdit.Values.Image = CType(resources.GetObject("cmdTrackingGroupEdit.Values.Image"), System.Drawing.Image)
        Me.cmdTrackingGroupEdit.Values.Text = "Edit"
        '
        'cmdTrackingGroupAdd
        '
        Me.cmdTrackingGroupAdd.Location = New System.Drawing.Point(14, 59)
        Me.cmdTrackingGroupAdd.Name = "cmdTrackingGroupAdd"
        Me.cmdTrackingGroupAdd.Size = New System.Drawing.Size(85, 25)
        Me.cmdTrackingGroupAdd.StateCommon.Content.AdjacentGap = 5
        Me.cmdTrackingGroupAdd.TabIndex = 2
        Me.cmdTrackingGroupAdd.Values.Image = CType(resources.GetObject("cmdTrackingGroupAdd.Values.Image"), System.Drawing.Image)
        Me.cmdTrackingGroupAdd.Values.Text = "Add"
        '
        'cmdTrackingGroupRemove
        '
        Me.cmdTrackingGroupRemove.Enabled = False
        Me.cmdTrackingGroupRemove.Location = New System.Drawing.Point(105, 59)
        Me.cmdTrackingGroupRemove.Name = "cmdTrackingGroupRemove"
        Me.cmdTrackingGroupRemove.Size = New System.Drawing.Size(85, 25)
        Me.cmdTrackingGroupRemove.StateCommon.Content.AdjacentGap = 5
        Me.cmdTrackingGroupRemove.TabIndex = 3
        Me.cmdTrackingGroupRemove.Values.Image = CType(resources.GetObject("cmdTrackingGroupRemove.Values.Image"), System.Drawing.Image)
        Me.cmdTrackingGroupRemove.Values.Text = "Remove"
        '
        'panelTrackingSteps
        '
        Me.panelTrackingSteps.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.panelTrackingSteps.Controls.Add(Me.Panel2)
        Me.panelTrackingSteps.Controls.Add(Me.KryptonLabel17)
        Me.panelTrackingSteps.Enabled = False
        Me.panelTrackingSteps.Location = New System.Drawing.Point(3, 239)
        Me.panelTrackingSteps.Name = "panelTrackingSteps"
        Me.panelTrackingSteps.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.panelTrackingSteps.Size = New System.Drawing.Size(622, 215)
        Me.panelTrackingSteps.TabIndex = 69
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.gridTrackingGroupSteps)
        Me.Panel2.Location = New System.Drawing.Point(14, 37)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(601, 172)
        Me.Panel2.TabIndex = 76
        '
        'gridTrackingGroupSteps
        '
        Me.gridTrackingGroupSteps.AllowUserToAddRows = False
        Me.gridTrackingGroupSteps.AllowUserToDeleteRows = False
        Me.gridTrackingGroupSteps.AllowUserToResizeRows = False
        Me.gridTrackingGroupSteps.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.gridTrackingGroupSteps.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colStep, Me.colDescription})
        Me.gridTrackingGroupSteps.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridTrackingGroupSteps.Location = New System.Drawing.Point(0, 0)
        Me.gridTrackingGroupSteps.Name = "gridTrackingGroupSteps"
        Me.gridTrackingGroupSteps.RowTemplate.Height = 27
        Me.gridTrackingGroupSteps.Size = New System.Drawing.Size(599, 170)
        Me.gridTrackingGroupSteps.TabIndex = 59
        '
        'colStep
        '
        Me.colStep.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colStep.DefaultCellStyle = DataGridViewCellStyle4
        Me.colStep.HeaderText = "Step"
        Me.colStep.Name = "colStep"
        Me.colStep.ReadOnly = True
        Me.colStep.Width = 50
        '
        'colDescription
        '
        Me.colDescription.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colDescription.HeaderText = "Description"
        Me.colDescription.Name = "colDescription"
        Me.colDescription.Width = 508
        '
        'KryptonLabel17
        '
        Me.KryptonLabel17.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.SuperTip
        Me.KryptonLabel17.Location = New System.Drawing.Point(9, 7)
        Me.KryptonLabel17.Name = "KryptonLabel17"
        Me.KryptonLabel17.Size = New System.Drawing.Size(135, 26)
        Me.KryptonLabel17.TabIndex = 60
        Me.KryptonLabel17.Values.Text = "Tracking Flow Steps :"
        '
        'panelTrackingFlows
        '
        Me.panelTrackingFlows.Controls.Add(Me.cmdTrackingFlowEdit)
        Me.panelTrackingFlows.Controls.Add(Me.KryptonLabel19)
        Me.panelTrackingFlows.Controls.Add(Me.cmbTrackingGroupFlows)
        Me.panelTrackingFlows.Controls.Add(Me.lblTrackingFlowSteps)
        Me.panelTrackingFlows.Controls.Add(Me.cmdTrackingFlowAdd)
        Me.panelTrackingFlows.Controls.Add(Me.cmdTrackingFlowRemove)
        Me.panelTrackingFlows.Enabled = False
        Me.panelTrackingFlows.Location = New System.Drawing.Point(3, 142)
        Me.panelTrackingFlows.Name = "panelTrackingFlows"
        Me.panelTrackingFlows.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.panelTrackingFlows.Size = New System.Drawing.Size(335, 91)
        Me.panelTrackingFlows.TabIndex = 68
        '
        'cmdTrackingFlowEdit
        '
        Me.cmdTrackingFlowEdit.Enabled = False
        Me.cmdTrackingFlowEdit.Location = New System.Drawing.Point(196, 59)
        Me.cmdTrackingFlowEdit.Name = "cmdTrackingFlowEdit"
        Me.cmdTrackingFlowEdit.Size = New System.Drawing.Size(85, 25)
        Me.cmdTrackingFlowEdit.StateCommon.Content.AdjacentGap = 5
        Me.cmdTrackingFlowEdit.TabIndex = 8
        Me.cmdTrackingFlowEdit.Values.Image = CType(resources.GetObject("cmdTrackingFlowEdit.Values.Image"), System.Drawing.Image)
        Me.cmdTrackingFlowEdit.Values.Text = "Edit"
        '
        'KryptonLabel19
        '
        Me.KryptonLabel19.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.SuperTip
        Me.KryptonLabel19.Location = New System.Drawing.Point(9, 6)
        Me.KryptonLabel19.Name = "KryptonLabel19"
        Me.KryptonLabel19.Size = New System.Drawing.Size(146, 26)
        Me.KryptonLabel19.TabIndex = 61
        Me.KryptonLabel19.Values.Text = "Tracking Group Flows :"
        '
        'cmbTrackingGroupFlows
        '
        Me.cmbTrackingGroupFlows.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTrackingGroupFlows.DropDownWidth = 205
        Me.cmbTrackingGroupFlows.Location = New System.Drawing.Point(14, 33)
        Me.cmbTrackingGroupFlows.Name = "cmbTrackingGroupFlows"
        Me.cmbTrackingGroupFlows.Size = New System.Drawing.Size(318, 21)
        Me.cmbTrackingGroupFlows.TabIndex = 5
        '
        'lblTrackingFlowSteps
        '
        Me.lblTrackingFlowSteps.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.ToolTip
        Me.lblTrackingFlowSteps.Location = New System.Drawing.Point(222, 7)
        Me.lblTrackingFlowSteps.Name = "lblTrackingFlowSteps"
        Me.lblTrackingFlowSteps.Size = New System.Drawing.Size(37, 22)
        Me.lblTrackingFlowSteps.TabIndex = 66
        Me.lblTrackingFlowSteps.Values.Text = "steps"
        Me.lblTrackingFlowSteps.Visible = False
        '
        'cmdTrackingFlowAdd
        '
        Me.cmdTrackingFlowAdd.Location = New System.Drawing.Point(14, 59)
        Me.cmdTrackingFlowAdd.Name = "cmdTrackingFlowAdd"
        Me.cmdTrackingFlowAdd.Size = New System.Drawing.Size(85, 25)
        Me.cmdTrackingFlowAdd.StateCommon.Content.AdjacentGap = 5
        Me.cmdTrackingFlowAdd.TabIndex = 6
        Me.cmdTrackingFlowAdd.Values.Image = CType(resources.GetObject("cmdTrackingFlowAdd.Values.Image"), System.Drawing.Image)
        Me.cmdTrackingFlowAdd.Values.Text = "Add"
        '
        'cmdTrackingFlowRemove
        '
        Me.cmdTrackingFlowRemove.Enabled = False
        Me.cmdTrackingFlowRemove.Location = New System.Drawing.Point(105, 59)
        Me.cmdTrackingFlowRemove.Name = "cmdTrackingFlowRemove"
        Me.cmdTrackingFlowRemove.Size = New System.Drawing.Size(85, 25)
        Me.cmdTrackingFlowRemove.StateCommon.Content.AdjacentGap = 5
        Me.cmdTrackingFlowRemove.TabIndex = 7
        Me.cmdTrackingFlowRemove.Values.Image = CType(resources.GetObject("cmdTrackingFlowRemove.Values.Image"), System.Drawing.Image)
        Me.cmdTrackingFlowRemove.Values.Text = "Remove"
        '
        'navPrefsPools
        '
        Me.navPrefsPools.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.navPrefsPools.Controls.Add(Me.KryptonPanel2)
        Me.navPrefsPools.Controls.Add(Me.chkLogPoolActivity)
        Me.navPrefsPools.Controls.Add(Me.KryptonPanel3)
        Me.navPrefsPools.Controls.Add(Me.KryptonHeader12)
        Me.navPrefsPools.Flags = 65534
        Me.navPrefsPools.ImageSmall = CType(resources.GetObject("navPrefsPools.ImageSmall"), System.Drawing.Image)
        Me.navPrefsPools.LastVisibleSet = True
        Me.navPrefsPools.MinimumSize = New System.Drawing.Size(50, 50)
        Me.navPrefsPools.Name = "navPrefsPools"
        Me.navPrefsPools.Size = New System.Drawing.Size(742, 479)
        Me.navPrefsPools.Text = "Daemon Pooling"
        Me.navPrefsPools.ToolTipTitle = "Daemon Pools Configuration"
        Me.navPrefsPools.UniqueName = "E978D5BFB2B84A697C8A35136C0776BD"
        '
        'KryptonPanel2
        '
        Me.KryptonPanel2.Controls.Add(Me.panelPooling)
        Me.KryptonPanel2.Controls.Add(Me.KryptonPanel1)
        Me.KryptonPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel2.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel2.Name = "KryptonPanel2"
        Me.KryptonPanel2.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.KryptonPanel2.Size = New System.Drawing.Size(742, 366)
        Me.KryptonPanel2.TabIndex = 85
        '
        'panelPooling
        '
        Me.panelPooling.Controls.Add(Me.KryptonNavigator1)
        Me.panelPooling.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelPooling.Location = New System.Drawing.Point(195, 0)
        Me.panelPooling.Name = "panelPooling"
        Me.panelPooling.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.panelPooling.Size = New System.Drawing.Size(547, 366)
        Me.panelPooling.TabIndex = 69
        '
        'KryptonNavigator1
        '
        Me.KryptonNavigator1.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.KryptonNavigator1.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.KryptonNavigator1.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.KryptonNavigator1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonNavigator1.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.DockInactive
        Me.KryptonNavigator1.Header.HeaderVisibleSecondary = False
        Me.KryptonNavigator1.Location = New System.Drawing.Point(0, 0)
        Me.KryptonNavigator1.Name = "KryptonNavigator1"
        Me.KryptonNavigator1.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.HeaderGroup
        Me.KryptonNavigator1.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage6})
        Me.KryptonNavigator1.SelectedIndex = 0
        Me.KryptonNavigator1.Size = New System.Drawing.Size(547, 366)
        Me.KryptonNavigator1.TabIndex = 3
        Me.KryptonNavigator1.Text = "KryptonNavigator1"
        '
        'KryptonPage6
        '
        Me.KryptonPage6.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage6.Controls.Add(Me.dvPools)
        Me.KryptonPage6.Flags = 65534
        Me.KryptonPage6.LastVisibleSet = True
        Me.KryptonPage6.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage6.Name = "KryptonPage6"
        Me.KryptonPage6.Size = New System.Drawing.Size(545, 343)
        Me.KryptonPage6.Text = "KryptonPage6"
        Me.KryptonPage6.TextTitle = "Daemon Pool Configuration"
        Me.KryptonPage6.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage6.UniqueName = "53A25A77117D4D848DBF21704067C758"
        '
        'dvPools
        '
        Me.dvPools.AllowDrop = True
        Me.dvPools.BackColor = System.Drawing.SystemColors.Control
        Me.dvPools.Behavior = MindFusion.Diagramming.Behavior.ReadOnly
        Me.dvPools.ContextMenuStrip = Me.cmDiagramPool
        Me.dvPools.Diagram = Me.diaPool
        Me.dvPools.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dvPools.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dvPools.InplaceEditAcceptOnEnter = True
        Me.dvPools.LicenseKey = Nothing
        Me.dvPools.Location = New System.Drawing.Point(0, 0)
        Me.dvPools.Name = "dvPools"
        Me.dvPools.PreviewOptions.DisplayPrintDialog = True
        Me.dvPools.Size = New System.Drawing.Size(545, 343)
        Me.dvPools.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality
        Me.dvPools.TabIndex = 2
        Me.dvPools.TextRenderingHint = System.Drawing.Text.TextRenderingHint.ClearTypeGridFit
        '
        'cmDiagramPool
        '
        Me.cmDiagramPool.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.World)
        Me.cmDiagramPool.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmPoolRename, Me.cmPoolRenameSep, Me.cmPoolAutoStart, Me.cmPoolAutoStartSep, Me.cmPoolAssign, Me.cmPoolClear, Me.cmPoolAssignSep, Me.cmPoolArrange})
        Me.cmDiagramPool.Name = "cmInstance"
        Me.cmDiagramPool.Size = New System.Drawing.Size(175, 132)
        '
        'cmPoolRename
        '
        Me.cmPoolRename.Image = CType(resources.GetObject("cmPoolRename.Image"), System.Drawing.Image)
        Me.cmPoolRename.Name = "cmPoolRename"
        Me.cmPoolRename.Size = New System.Drawing.Size(174, 22)
        Me.cmPoolRename.Text = "Rename"
        '
        'cmPoolRenameSep
        '
        Me.cmPoolRenameSep.Name = "cmPoolRenameSep"
        Me.cmPoolRenameSep.Size = New System.Drawing.Size(171, 6)
        '
        'cmPoolAutoStart
        '
        Me.cmPoolAutoStart.CheckOnClick = True
        Me.cmPoolAutoStart.Name = "cmPoolAutoStart"
        Me.cmPoolAutoStart.Size = New System.Drawing.Size(174, 22)
        Me.cmPoolAutoStart.Text = "AutoStart"
        '
        'cmPoolAutoStartSep
        '
        Me.cmPoolAutoStartSep.Name = "cmPoolAutoStartSep"
        Me.cmPoolAutoStartSep.Size = New System.Drawing.Size(171, 6)
        '
        'cmPoolAssign
        '
        Me.cmPoolAssign.Name = "cmPoolAssign"
        Me.cmPoolAssign.Size = New System.Drawing.Size(174, 22)
        Me.cmPoolAssign.Text = "Assign to Daemon"
        '
        'cmPoolClear
        '
        Me.cmPoolClear.CheckOnClick = True
        Me.cmPoolClear.Image = CType(resources.GetObject("cmPoolClear.Image"), System.Drawing.Image)
        Me.cmPoolClear.Name = "cmPoolClear"
        Me.cmPoolClear.Size = New System.Drawing.Size(174, 22)
        Me.cmPoolClear.Text = "Clear Pool"
        '
        'cmPoolAssignSep
        '
        Me.cmPoolAssignSep.Name = "cmPoolAssignSep"
        Me.cmPoolAssignSep.Size = New System.Drawing.Size(171, 6)
        '
        'cmPoolArrange
        '
        Me.cmPoolArrange.Image = CType(resources.GetObject("cmPoolArrange.Image"), System.Drawing.Image)
        Me.cmPoolArrange.Name = "cmPoolArrange"
        Me.cmPoolArrange.Size = New System.Drawing.Size(174, 22)
        Me.cmPoolArrange.Text = "Arrange Pool Icons"
        '
        'diaPool
        '
        Me.diaPool.AllowLinksRepeat = False
        Me.diaPool.AllowSelfLoops = False
        Me.diaPool.BackBrush = CType(New MindFusion.Drawing.SolidBrush("#FFFFFFFF"), Global.MindFusion.Drawing.Brush)
        Me.diaPool.EnableEmbossEffects = True
        Me.diaPool.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.diaPool.HitTestPriority = MindFusion.Diagramming.HitTestPriority.Nodes
        Me.diaPool.LinkBaseShapeSize = 4.0!
        Me.diaPool.LinkCrossings = MindFusion.Diagramming.LinkCrossings.Arcs
        Me.diaPool.LinkHeadShape = Nothing
        Me.diaPool.LinkHeadShapeSize = 4.0!
        Me.diaPool.LinkIntermediateShapeSize = 4.0!
        Me.diaPool.ShadowOffsetX = 0.0!
        Me.diaPool.ShadowOffsetY = 0.0!
        Me.diaPool.ShadowsStyle = MindFusion.Diagramming.ShadowsStyle.OneLevel
        Me.diaPool.TouchThreshold = 0.0!
        '
        'KryptonPanel1
        '
        Me.KryptonPanel1.Controls.Add(Me.tvPool)
        Me.KryptonPanel1.Controls.Add(Me.tsPooling)
        Me.KryptonPanel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.KryptonPanel1.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel1.Name = "KryptonPanel1"
        Me.KryptonPanel1.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.KryptonPanel1.Size = New System.Drawing.Size(195, 366)
        Me.KryptonPanel1.TabIndex = 84
        '
        'tvPool
        '
        Me.tvPool.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tvPool.Cursor = System.Windows.Forms.Cursors.Hand
        Me.tvPool.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvPool.ImageIndex = 0
        Me.tvPool.ImageList = Me.ilPool
        Me.tvPool.ItemHeight = 30
        Me.tvPool.Location = New System.Drawing.Point(0, 25)
        Me.tvPool.Name = "tvPool"
        TreeNode1.ImageIndex = 0
        TreeNode1.Name = "nodePool"
        TreeNode1.SelectedImageKey = "pool"
        TreeNode1.Text = "Drag to create Pool"
        TreeNode2.ImageIndex = 1
        TreeNode2.Name = "nodeDaemon"
        TreeNode2.SelectedImageKey = "daemon"
        TreeNode2.Text = "Drag to add Daemon"
        Me.tvPool.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2})
        Me.tvPool.SelectedImageIndex = 0
        Me.tvPool.ShowRootLines = False
        Me.tvPool.Size = New System.Drawing.Size(195, 341)
        Me.tvPool.TabIndex = 73
        '
        'ilPool
        '
        Me.ilPool.ImageStream = CType(resources.GetObject("ilPool.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilPool.TransparentColor = System.Drawing.Color.Transparent
        Me.ilPool.Images.SetKeyName(0, "pool")
        Me.ilPool.Images.SetKeyName(1, "daemon")
        Me.ilPool.Images.SetKeyName(2, "clear")
        Me.ilPool.Images.SetKeyName(3, "poolautostart")
        '
        'tsPooling
        '
        Me.tsPooling.AutoSize = False
        Me.tsPooling.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.tsPooling.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsSupervisorStop, Me.tsSupervisorStart, Me.tsSupervisorRestart, Me.ToolStripSeparator50})
        Me.tsPooling.Location = New System.Drawing.Point(0, 0)
        Me.tsPooling.Name = "tsPooling"
        Me.tsPooling.Size = New System.Drawing.Size(195, 25)
        Me.tsPooling.TabIndex = 83
        Me.tsPooling.Text = "ToolStrip4"
        '
        'tsSupervisorStop
        '
        Me.tsSupervisorStop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsSupervisorStop.Image = CType(resources.GetObject("tsSupervisorStop.Image"), System.Drawing.Image)
        Me.tsSupervisorStop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSupervisorStop.Name = "tsSupervisorStop"
        Me.tsSupervisorStop.Size = New System.Drawing.Size(23, 22)
        Me.tsSupervisorStop.Text = "Stop"
        Me.tsSupervisorStop.ToolTipText = "Stop Service"
        '
        'tsSupervisorStart
        '
        Me.tsSupervisorStart.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsSupervisorStart.Image = CType(resources.GetObject("tsSupervisorStart.Image"), System.Drawing.Image)
        Me.tsSupervisorStart.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSupervisorStart.Name = "tsSupervisorStart"
        Me.tsSupervisorStart.Size = New System.Drawing.Size(23, 22)
        Me.tsSupervisorStart.Text = "Start"
        Me.tsSupervisorStart.ToolTipText = "Start Service"
        '
        'tsSupervisorRestart
        '
        Me.tsSupervisorRestart.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsSupervisorRestart.Image = CType(resources.GetObject("tsSupervisorRestart.Image"), System.Drawing.Image)
        Me.tsSupervisorRestart.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSupervisorRestart.Name = "tsSupervisorRestart"
        Me.tsSupervisorRestart.Size = New System.Drawing.Size(23, 22)
        Me.tsSupervisorRestart.Text = "Restart"
        Me.tsSupervisorRestart.ToolTipText = "Restart Service"
        '
        'ToolStripSeparator50
        '
        Me.ToolStripSeparator50.Name = "ToolStripSeparator50"
        Me.ToolStripSeparator50.Size = New System.Drawing.Size(6, 25)
        '
        'chkLogPoolActivity
        '
        Me.chkLogPoolActivity.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkLogPoolActivity.Location = New System.Drawing.Point(12, 428)
        Me.chkLogPoolActivity.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.chkLogPoolActivity.Name = "chkLogPoolActivity"
        Me.chkLogPoolActivity.Size = New System.Drawing.Size(115, 20)
        Me.chkLogPoolActivity.StateCommon.ShortText.Color1 = System.Drawing.Color.Green
        Me.chkLogPoolActivity.TabIndex = 76
        Me.chkLogPoolActivity.Values.Text = "Log Pool Activity"
        '
        'KryptonPanel3
        '
        Me.KryptonPanel3.Controls.Add(Me.KryptonLabel23)
        Me.KryptonPanel3.Controls.Add(Me.KryptonLabel27)
        Me.KryptonPanel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.KryptonPanel3.Location = New System.Drawing.Point(0, 366)
        Me.KryptonPanel3.Name = "KryptonPanel3"
        Me.KryptonPanel3.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.KryptonPanel3.Size = New System.Drawing.Size(742, 91)
        Me.KryptonPanel3.TabIndex = 86
        '
        'KryptonLabel23
        '
        Me.KryptonLabel23.Dock = System.Windows.Forms.DockStyle.Right
        Me.KryptonLabel23.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.SuperTip
        Me.KryptonLabel23.Location = New System.Drawing.Point(6, 0)
        Me.KryptonLabel23.Name = "KryptonLabel23"
        Me.KryptonLabel23.Size = New System.Drawing.Size(736, 91)
        Me.KryptonLabel23.StateCommon.ShortText.Color1 = System.Drawing.Color.Green
        Me.KryptonLabel23.StateCommon.ShortText.MultiLineH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.KryptonLabel23.TabIndex = 74
        Me.KryptonLabel23.Values.Text = resources.GetString("KryptonLabel23.Values.Text")
        '
        'KryptonLabel27
        '
        Me.KryptonLabel27.Dock = System.Windows.Forms.DockStyle.Left
        Me.KryptonLabel27.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.SuperTip
        Me.KryptonLabel27.Location = New System.Drawing.Point(0, 0)
        Me.KryptonLabel27.Name = "KryptonLabel27"
        Me.KryptonLabel27.Size = New System.Drawing.Size(305, 91)
        Me.KryptonLabel27.StateCommon.ShortText.Color1 = System.Drawing.Color.Olive
        Me.KryptonLabel27.StateCommon.ShortText.MultiLineH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.KryptonLabel27.TabIndex = 77
        Me.KryptonLabel27.Values.Text = "Make sure to restart the ""Supervisor"" service after" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "you make changes to the pools!"
        '
        'KryptonHeader12
        '
        Me.KryptonHeader12.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.KryptonHeader12.HeaderStyle = ComponentFactory.Krypton.Toolkit.HeaderStyle.DockInactive
        Me.KryptonHeader12.Location = New System.Drawing.Point(0, 457)
        Me.KryptonHeader12.Name = "KryptonHeader12"
        Me.KryptonHeader12.Size = New System.Drawing.Size(742, 22)
        Me.KryptonHeader12.TabIndex = 87
        Me.KryptonHeader12.Values.Description = ""
        Me.KryptonHeader12.Values.Heading = "Daemon Pooling Configuration"
        Me.KryptonHeader12.Values.Image = CType(resources.GetObject("KryptonHeader12.Values.Image"), System.Drawing.Image)
        '
        'navLogViewer
        '
        Me.navLogViewer.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.navLogViewer.Controls.Add(Me.navMainLogviewer)
        Me.navLogViewer.Controls.Add(Me.navPoolMembers)
        Me.navLogViewer.Controls.Add(Me.ToolStrip1)
        Me.navLogViewer.Controls.Add(Me.tsLogviewer)
        Me.navLogViewer.Flags = 65535
        Me.navLogViewer.ImageSmall = CType(resources.GetObject("navLogViewer.ImageSmall"), System.Drawing.Image)
        Me.navLogViewer.LastVisibleSet = True
        Me.navLogViewer.MinimumSize = New System.Drawing.Size(50, 50)
        Me.navLogViewer.Name = "navLogViewer"
        Me.navLogViewer.Size = New System.Drawing.Size(744, 508)
        Me.navLogViewer.Text = "Monitor"
        Me.navLogViewer.TextDescription = ""
        Me.navLogViewer.TextTitle = ""
        Me.navLogViewer.ToolTipTitle = "Page ToolTip"
        Me.navLogViewer.UniqueName = "8BE178B472424E988BE178B472424E98"
        '
        'navMainLogviewer
        '
        Me.navMainLogviewer.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navMainLogviewer.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navMainLogviewer.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navMainLogviewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.navMainLogviewer.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.ControlGroupClient
        Me.navMainLogviewer.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.DockInactive
        Me.navMainLogviewer.Header.HeaderVisibleSecondary = False
        Me.navMainLogviewer.Location = New System.Drawing.Point(0, 50)
        Me.navMainLogviewer.Name = "navMainLogviewer"
        Me.navMainLogviewer.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.HeaderGroup
        Me.navMainLogviewer.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.pageLogViewer})
        Me.navMainLogviewer.SelectedIndex = 0
        Me.navMainLogviewer.Size = New System.Drawing.Size(744, 432)
        Me.navMainLogviewer.TabIndex = 6
        Me.navMainLogviewer.Text = "KryptonNavigator6"
        '
        'pageLogViewer
        '
        Me.pageLogViewer.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageLogViewer.Controls.Add(Me.myHTML)
        Me.pageLogViewer.Flags = 65535
        Me.pageLogViewer.LastVisibleSet = True
        Me.pageLogViewer.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageLogViewer.Name = "pageLogViewer"
        Me.pageLogViewer.Size = New System.Drawing.Size(744, 410)
        Me.pageLogViewer.Text = ""
        Me.pageLogViewer.TextDescription = ""
        Me.pageLogViewer.TextTitle = "Monitor"
        Me.pageLogViewer.ToolTipTitle = "Page ToolTip"
        Me.pageLogViewer.UniqueName = "305F31533F1E481E305F31533F1E481E"
        '
        'myHTML
        '
        Me.myHTML.AutoScroll = True
        Me.myHTML.BackColor = System.Drawing.SystemColors.Window
        Me.myHTML.BaseStylesheet = Nothing
        Me.myHTML.Cursor = System.Windows.Forms.Cursors.Default
        Me.myHTML.Dock = System.Windows.Forms.DockStyle.Fill
        Me.myHTML.Location = New System.Drawing.Point(0, 0)
        Me.myHTML.Name = "myHTML"
        Me.myHTML.Size = New System.Drawing.Size(744, 410)
        Me.myHTML.TabIndex = 1
        Me.myHTML.Text = Nothing
        '
        'navPoolMembers
        '
        Me.navPoolMembers.AllowPageReorder = False
        Me.navPoolMembers.Bar.BarOrientation = ComponentFactory.Krypton.Toolkit.VisualOrientation.Bottom
        Me.navPoolMembers.Bar.TabBorderStyle = ComponentFactory.Krypton.Toolkit.TabBorderStyle.SlantEqualFar
        Me.navPoolMembers.Bar.TabStyle = ComponentFactory.Krypton.Toolkit.TabStyle.StandardProfile
        Me.navPoolMembers.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.Context
        Me.navPoolMembers.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navPoolMembers.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navPoolMembers.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.navPoolMembers.Location = New System.Drawing.Point(0, 482)
        Me.navPoolMembers.Name = "navPoolMembers"
        Me.navPoolMembers.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage4})
        Me.navPoolMembers.SelectedIndex = 0
        Me.navPoolMembers.Size = New System.Drawing.Size(744, 26)
        Me.navPoolMembers.StateCommon.RibbonTab.Content.DrawFocus = ComponentFactory.Krypton.Toolkit.InheritBool.[False]
        Me.navPoolMembers.StateCommon.Tab.Content.DrawFocus = ComponentFactory.Krypton.Toolkit.InheritBool.[False]
        Me.navPoolMembers.TabIndex = 7
        Me.navPoolMembers.Text = "KryptonNavigator1"
        '
        'KryptonPage4
        '
        Me.KryptonPage4.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage4.Flags = 65534
        Me.KryptonPage4.LastVisibleSet = True
        Me.KryptonPage4.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage4.Name = "KryptonPage4"
        Me.KryptonPage4.Size = New System.Drawing.Size(742, 50)
        Me.KryptonPage4.Text = "Pool Members"
        Me.KryptonPage4.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage4.UniqueName = "E89F8ADB78F946C7F5B0A3FA7F568BF0"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator42, Me.tsAutoTail, Me.ToolStripSeparator10, Me.ToolStripLabel8, Me.tsViewType, Me.ToolStripSeparator38, Me.ToolStripLabel9, Me.tsLogViewSize, Me.ToolStripLabel10, Me.ToolStripSeparator39})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 25)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(744, 25)
        Me.ToolStrip1.TabIndex = 8
        '
        'ToolStripSeparator42
        '
        Me.ToolStripSeparator42.Name = "ToolStripSeparator42"
        Me.ToolStripSeparator42.Size = New System.Drawing.Size(6, 25)
        '
        'tsAutoTail
        '
        Me.tsAutoTail.Checked = True
        Me.tsAutoTail.CheckOnClick = True
        Me.tsAutoTail.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsAutoTail.Image = CType(resources.GetObject("tsAutoTail.Image"), System.Drawing.Image)
        Me.tsAutoTail.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsAutoTail.Name = "tsAutoTail"
        Me.tsAutoTail.Size = New System.Drawing.Size(95, 22)
        Me.tsAutoTail.Text = "Auto Refresh"
        Me.tsAutoTail.ToolTipText = "Auto Refresh Monitor"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel8
        '
        Me.ToolStripLabel8.Name = "ToolStripLabel8"
        Me.ToolStripLabel8.Size = New System.Drawing.Size(66, 22)
        Me.ToolStripLabel8.Text = "View Style :"
        '
        'tsViewType
        '
        Me.tsViewType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tsViewType.Items.AddRange(New Object() {"Simple Log", "HTML Log"})
        Me.tsViewType.Name = "tsViewType"
        Me.tsViewType.Size = New System.Drawing.Size(85, 25)
        Me.tsViewType.ToolTipText = "Select View Style"
        '
        'ToolStripSeparator38
        '
        Me.ToolStripSeparator38.Name = "ToolStripSeparator38"
        Me.ToolStripSeparator38.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel9
        '
        Me.ToolStripLabel9.Name = "ToolStripLabel9"
        Me.ToolStripLabel9.Size = New System.Drawing.Size(62, 22)
        Me.ToolStripLabel9.Text = "View Last :"
        '
        'tsLogViewSize
        '
        Me.tsLogViewSize.AutoSize = False
        Me.tsLogViewSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tsLogViewSize.DropDownWidth = 50
        Me.tsLogViewSize.Items.AddRange(New Object() {"10", "25", "50", "100", "250"})
        Me.tsLogViewSize.Name = "tsLogViewSize"
        Me.tsLogViewSize.Size = New System.Drawing.Size(50, 23)
        Me.tsLogViewSize.ToolTipText = "View Last n kb"
        '
        'ToolStripLabel10
        '
        Me.ToolStripLabel10.Name = "ToolStripLabel10"
        Me.ToolStripLabel10.Size = New System.Drawing.Size(41, 22)
        Me.ToolStripLabel10.Text = "kBytes"
        '
        'ToolStripSeparator39
        '
        Me.ToolStripSeparator39.Name = "ToolStripSeparator39"
        Me.ToolStripSeparator39.Size = New System.Drawing.Size(6, 25)
        '
        'tsLogviewer
        '
        Me.tsLogviewer.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.tsLogviewer.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsLogviewer.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator41, Me.tsLogOpen, Me.ToolStripSeparator28, Me.ToolStripLabel7, Me.tsSelectLog, Me.ToolStripSeparator37, Me.ToolStripLabel4, Me.tsLogFilter, Me.ToolStripSeparator20, Me.ToolStripLabel1, Me.tsLogFind, Me.tsLogFindNext, Me.ToolStripSeparator21, Me.tsLogOpenLog, Me.ToolStripSeparator6})
        Me.tsLogviewer.Location = New System.Drawing.Point(0, 0)
        Me.tsLogviewer.Name = "tsLogviewer"
        Me.tsLogviewer.Size = New System.Drawing.Size(744, 25)
        Me.tsLogviewer.TabIndex = 5
        Me.tsLogviewer.Text = "ToolStrip1"
        '
        'ToolStripSeparator41
        '
        Me.ToolStripSeparator41.Name = "ToolStripSeparator41"
        Me.ToolStripSeparator41.Size = New System.Drawing.Size(6, 25)
        '
        'tsLogOpen
        '
        Me.tsLogOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsLogOpen.Image = CType(resources.GetObject("tsLogOpen.Image"), System.Drawing.Image)
        Me.tsLogOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsLogOpen.Name = "tsLogOpen"
        Me.tsLogOpen.Size = New System.Drawing.Size(23, 22)
        Me.tsLogOpen.Text = "ToolStripButton1"
        Me.tsLogOpen.ToolTipText = "Open Logfile"
        '
        'ToolStripSeparator28
        '
        Me.ToolStripSeparator28.Name = "ToolStripSeparator28"
        Me.ToolStripSeparator28.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel7
        '
        Me.ToolStripLabel7.Name = "ToolStripLabel7"
        Me.ToolStripLabel7.Size = New System.Drawing.Size(33, 22)
        Me.ToolStripLabel7.Text = "Log :"
        '
        'tsSelectLog
        '
        Me.tsSelectLog.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tsSelectLog.Name = "tsSelectLog"
        Me.tsSelectLog.Size = New System.Drawing.Size(175, 25)
        Me.tsSelectLog.ToolTipText = "Select Log"
        '
        'ToolStripSeparator37
        '
        Me.ToolStripSeparator37.Name = "ToolStripSeparator37"
        Me.ToolStripSeparator37.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(39, 22)
        Me.ToolStripLabel4.Text = "Filter :"
        '
        'tsLogFilter
        '
        Me.tsLogFilter.AutoSize = False
        Me.tsLogFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tsLogFilter.Items.AddRange(New Object() {"All", "Ok", "Warning", "Error", "System"})
        Me.tsLogFilter.Name = "tsLogFilter"
        Me.tsLogFilter.Size = New System.Drawing.Size(70, 23)
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(36, 22)
        Me.ToolStripLabel1.Text = "Find :"
        '
        'tsLogFind
        '
        Me.tsLogFind.Name = "tsLogFind"
        Me.tsLogFind.Size = New System.Drawing.Size(150, 25)
        '
        'tsLogFindNext
        '
        Me.tsLogFindNext.Image = CType(resources.GetObject("tsLogFindNext.Image"), System.Drawing.Image)
        Me.tsLogFindNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsLogFindNext.Name = "tsLogFindNext"
        Me.tsLogFindNext.Size = New System.Drawing.Size(78, 22)
        Me.tsLogFindNext.Text = "Find Next"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(6, 25)
        '
        'tsLogOpenLog
        '
        Me.tsLogOpenLog.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsLogOpenLog.Image = CType(resources.GetObject("tsLogOpenLog.Image"), System.Drawing.Image)
        Me.tsLogOpenLog.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsLogOpenLog.Name = "tsLogOpenLog"
        Me.tsLogOpenLog.Size = New System.Drawing.Size(23, 22)
        Me.tsLogOpenLog.ToolTipText = "Open Active Logfile"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'statusDaemons
        '
        Me.statusDaemons.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.statusDaemons.Dock = System.Windows.Forms.DockStyle.Right
        Me.statusDaemons.Font = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.statusDaemons.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.statusDaemons.Location = New System.Drawing.Point(746, 0)
        Me.statusDaemons.Name = "statusDaemons"
        Me.statusDaemons.ShowItemToolTips = True
        Me.statusDaemons.Size = New System.Drawing.Size(24, 537)
        Me.statusDaemons.SizingGrip = False
        Me.statusDaemons.TabIndex = 7
        '
        'navDaemons
        '
        Me.navDaemons.AllowPageReorder = False
        Me.navDaemons.Bar.BarOrientation = ComponentFactory.Krypton.Toolkit.VisualOrientation.Bottom
        Me.navDaemons.Bar.ItemMinimumSize = New System.Drawing.Size(35, 20)
        Me.navDaemons.Bar.TabBorderStyle = ComponentFactory.Krypton.Toolkit.TabBorderStyle.SquareOutsizeMedium
        Me.navDaemons.Bar.TabStyle = ComponentFactory.Krypton.Toolkit.TabStyle.OneNote
        Me.navDaemons.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navDaemons.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navDaemons.ContextMenuStrip = Me.cmInstance
        Me.navDaemons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.navDaemons.Header.HeaderPositionBar = ComponentFactory.Krypton.Toolkit.VisualOrientation.Bottom
        Me.navDaemons.Location = New System.Drawing.Point(0, 561)
        Me.navDaemons.Name = "navDaemons"
        Me.navDaemons.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.pageOther})
        Me.navDaemons.SelectedIndex = 0
        Me.navDaemons.Size = New System.Drawing.Size(1298, 27)
        Me.navDaemons.StateCommon.RibbonTab.Content.DrawFocus = ComponentFactory.Krypton.Toolkit.InheritBool.[False]
        Me.navDaemons.TabIndex = 6
        Me.navDaemons.Text = "KryptonNavigator1"
        Me.navDaemons.ToolTips.AllowButtonSpecToolTips = True
        Me.navDaemons.ToolTips.AllowPageToolTips = True
        Me.navDaemons.ToolTips.MapImage = ComponentFactory.Krypton.Navigator.MapKryptonPageImage.TabImageSmall
        '
        'cmInstance
        '
        Me.cmInstance.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.World)
        Me.cmInstance.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmInstanceOpenini})
        Me.cmInstance.Name = "cmInstance"
        Me.cmInstance.Size = New System.Drawing.Size(136, 26)
        '
        'cmInstanceOpenini
        '
        Me.cmInstanceOpenini.Image = CType(resources.GetObject("cmInstanceOpenini.Image"), System.Drawing.Image)
        Me.cmInstanceOpenini.Name = "cmInstanceOpenini"
        Me.cmInstanceOpenini.Size = New System.Drawing.Size(135, 22)
        Me.cmInstanceOpenini.Text = "Open Inifile"
        '
        'pageOther
        '
        Me.pageOther.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageOther.ContextMenuStrip = Me.cmInstance
        Me.pageOther.Flags = 65535
        Me.pageOther.LastVisibleSet = True
        Me.pageOther.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageOther.Name = "pageOther"
        Me.pageOther.Size = New System.Drawing.Size(1296, 50)
        Me.pageOther.Text = "Daemons"
        Me.pageOther.TextTitle = "Configuration"
        Me.pageOther.ToolTipTitle = "Page ToolTip"
        Me.pageOther.UniqueName = "F67138DBEFEB442FF67138DBEFEB442F"
        '
        'mnuMain
        '
        Me.mnuMain.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuTools, Me.mnuWorkflows, Me.mnuOptions, Me.mnuView, Me.mnuHelp})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(1298, 24)
        Me.mnuMain.TabIndex = 4
        Me.mnuMain.Text = "MenuStrip1"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileOpen, Me.mnuFileOpenRecent, Me.mnuFileReload, Me.ToolStripSeparator11, Me.mnuFileImport, Me.ToolStripSeparator1, Me.mnuFileSave, Me.mnuFileSaveAs, Me.mnuFileSaveAsOld, Me.mnuFileSaveSharedIni, Me.mnuFileSaveShared, Me.mnuFileSaveSharedOld, Me.mnuFileSave2Daemon, Me.ToolStripSeparator2, Me.mnuFileMakeBackup, Me.mnuFileManageBackups, Me.mnuFileSepPrint, Me.mnuFilePrint, Me.ToolStripSeparator4, Me.mnuFileExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(37, 20)
        Me.mnuFile.Text = "&File"
        '
        'mnuFileOpen
        '
        Me.mnuFileOpen.Image = CType(resources.GetObject("mnuFileOpen.Image"), System.Drawing.Image)
        Me.mnuFileOpen.Name = "mnuFileOpen"
        Me.mnuFileOpen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnuFileOpen.Size = New System.Drawing.Size(204, 22)
        Me.mnuFileOpen.Text = "&Open"
        '
        'mnuFileOpenRecent
        '
        Me.mnuFileOpenRecent.Image = CType(resources.GetObject("mnuFileOpenRecent.Image"), System.Drawing.Image)
        Me.mnuFileOpenRecent.Name = "mnuFileOpenRecent"
        Me.mnuFileOpenRecent.Size = New System.Drawing.Size(204, 22)
        Me.mnuFileOpenRecent.Text = "Open R&ecent"
        '
        'mnuFileReload
        '
        Me.mnuFileReload.Image = CType(resources.GetObject("mnuFileReload.Image"), System.Drawing.Image)
        Me.mnuFileReload.Name = "mnuFileReload"
        Me.mnuFileReload.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.mnuFileReload.Size = New System.Drawing.Size(204, 22)
        Me.mnuFileReload.Text = "&Reload"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(201, 6)
        '
        'mnuFileImport
        '
        Me.mnuFileImport.Image = CType(resources.GetObject("mnuFileImport.Image"), System.Drawing.Image)
        Me.mnuFileImport.Name = "mnuFileImport"
        Me.mnuFileImport.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.mnuFileImport.Size = New System.Drawing.Size(204, 22)
        Me.mnuFileImport.Text = "&Import"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(201, 6)
        '
        'mnuFileSave
        '
        Me.mnuFileSave.Image = CType(resources.GetObject("mnuFileSave.Image"), System.Drawing.Image)
        Me.mnuFileSave.Name = "mnuFileSave"
        Me.mnuFileSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuFileSave.Size = New System.Drawing.Size(204, 22)
        Me.mnuFileSave.Text = "&Save"
        '
        'mnuFileSaveAs
        '
        Me.mnuFileSaveAs.Image = CType(resources.GetObject("mnuFileSaveAs.Image"), System.Drawing.Image)
        Me.mnuFileSaveAs.Name = "mnuFileSaveAs"
        Me.mnuFileSaveAs.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuFileSaveAs.Size = New System.Drawing.Size(204, 22)
        Me.mnuFileSaveAs.Text = "Save &As"
        '
        'mnuFileSaveAsOld
        '
        Me.mnuFileSaveAsOld.Image = CType(resources.GetObject("mnuFileSaveAsOld.Image"), System.Drawing.Image)
        Me.mnuFileSaveAsOld.Name = "mnuFileSaveAsOld"
        Me.mnuFileSaveAsOld.Size = New System.Drawing.Size(204, 22)
        Me.mnuFileSaveAsOld.Text = "Save As (old format)"
        '
        'mnuFileSaveSharedIni
        '
        Me.mnuFileSaveSharedIni.Image = CType(resources.GetObject("mnuFileSaveSharedIni.Image"), System.Drawing.Image)
        Me.mnuFileSaveSharedIni.Name = "mnuFileSaveSharedIni"
        Me.mnuFileSaveSharedIni.Size = New System.Drawing.Size(204, 22)
        Me.mnuFileSaveSharedIni.Text = "Save Shared"
        '
        'mnuFileSaveShared
        '
        Me.mnuFileSaveShared.Image = CType(resources.GetObject("mnuFileSaveShared.Image"), System.Drawing.Image)
        Me.mnuFileSaveShared.Name = "mnuFileSaveShared"
        Me.mnuFileSaveShared.Size = New System.Drawing.Size(204, 22)
        Me.mnuFileSaveShared.Text = "Save S&hared As"
        '
        'mnuFileSaveSharedOld
        '
        Me.mnuFileSaveSharedOld.Image = CType(resources.GetObject("mnuFileSaveSharedOld.Image"), System.Drawing.Image)
        Me.mnuFileSaveSharedOld.Name = "mnuFileSaveSharedOld"
        Me.mnuFileSaveSharedOld.Size = New System.Drawing.Size(204, 22)
        Me.mnuFileSaveSharedOld.Text = "Save Shared (old format)"
        '
        'mnuFileSave2Daemon
        '
        Me.mnuFileSave2Daemon.Image = CType(resources.GetObject("mnuFileSave2Daemon.Image"), System.Drawing.Image)
        Me.mnuFileSave2Daemon.Name = "mnuFileSave2Daemon"
        Me.mnuFileSave2Daemon.Size = New System.Drawing.Size(204, 22)
        Me.mnuFileSave2Daemon.Text = "Save to Daemon"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(201, 6)
        '
        'mnuFileMakeBackup
        '
        Me.mnuFileMakeBackup.Image = CType(resources.GetObject("mnuFileMakeBackup.Image"), System.Drawing.Image)
        Me.mnuFileMakeBackup.Name = "mnuFileMakeBackup"
        Me.mnuFileMakeBackup.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.mnuFileMakeBackup.Size = New System.Drawing.Size(204, 22)
        Me.mnuFileMakeBackup.Text = "&Make Backup"
        '
        'mnuFileManageBackups
        '
        Me.mnuFileManageBackups.Image = CType(resources.GetObject("mnuFileManageBackups.Image"), System.Drawing.Image)
        Me.mnuFileManageBackups.Name = "mnuFileManageBackups"
        Me.mnuFileManageBackups.Size = New System.Drawing.Size(204, 22)
        Me.mnuFileManageBackups.Text = "Manage &Backups"
        '
        'mnuFileSepPrint
        '
        Me.mnuFileSepPrint.Name = "mnuFileSepPrint"
        Me.mnuFileSepPrint.Size = New System.Drawing.Size(201, 6)
        '
        'mnuFilePrint
        '
        Me.mnuFilePrint.Image = CType(resources.GetObject("mnuFilePrint.Image"), System.Drawing.Image)
        Me.mnuFilePrint.Name = "mnuFilePrint"
        Me.mnuFilePrint.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mnuFilePrint.Size = New System.Drawing.Size(204, 22)
        Me.mnuFilePrint.Text = "&Print"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(201, 6)
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Image = CType(resources.GetObject("mnuFileExit.Image"), System.Drawing.Image)
        Me.mnuFileExit.Name = "mnuFileExit"
        Me.mnuFileExit.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.mnuFileExit.Size = New System.Drawing.Size(204, 22)
        Me.mnuFileExit.Text = "E&xit"
        '
        'mnuTools
        '
        Me.mnuTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuToolsFind})
        Me.mnuTools.Name = "mnuTools"
        Me.mnuTools.Size = New System.Drawing.Size(46, 20)
        Me.mnuTools.Text = "&Tools"
        '
        'mnuToolsFind
        '
        Me.mnuToolsFind.Image = CType(resources.GetObject("mnuToolsFind.Image"), System.Drawing.Image)
        Me.mnuToolsFind.Name = "mnuToolsFind"
        Me.mnuToolsFind.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.mnuToolsFind.Size = New System.Drawing.Size(137, 22)
        Me.mnuToolsFind.Text = "Find"
        '
        'mnuWorkflows
        '
        Me.mnuWorkflows.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuWorkflowsWizard, Me.ToolStripSeparator3, Me.mnuWorkflowsNew, Me.mnuWorkflowsDelete, Me.mnuWorkflowsRename, Me.mnuWorkflowsDuplicate, Me.ToolStripSeparator30, Me.mnuWorkflowsDeleteAllWorkflows, Me.ToolStripSeparator26, Me.mnuWorkflowsValidate, Me.ToolStripSeparator43, Me.mnuDisableWorkflows, Me.mnuEnableWorkflows, Me.ToolStripSeparator31, Me.mnuWorkflowsHide, Me.ToolStripSeparator33, Me.mnuWorkflowsGroupsExpand, Me.mnuWorkflowsGroupsClose})
        Me.mnuWorkflows.Name = "mnuWorkflows"
        Me.mnuWorkflows.Size = New System.Drawing.Size(75, 20)
        Me.mnuWorkflows.Text = "&Workflows"
        '
        'mnuWorkflowsWizard
        '
        Me.mnuWorkflowsWizard.Image = CType(resources.GetObject("mnuWorkflowsWizard.Image"), System.Drawing.Image)
        Me.mnuWorkflowsWizard.Name = "mnuWorkflowsWizard"
        Me.mnuWorkflowsWizard.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.mnuWorkflowsWizard.Size = New System.Drawing.Size(290, 22)
        Me.mnuWorkflowsWizard.Text = "Start Wizard"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(287, 6)
        '
        'mnuWorkflowsNew
        '
        Me.mnuWorkflowsNew.Image = CType(resources.GetObject("mnuWorkflowsNew.Image"), System.Drawing.Image)
        Me.mnuWorkflowsNew.Name = "mnuWorkflowsNew"
        Me.mnuWorkflowsNew.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.mnuWorkflowsNew.Size = New System.Drawing.Size(290, 22)
        Me.mnuWorkflowsNew.Text = "&New"
        '
        'mnuWorkflowsDelete
        '
        Me.mnuWorkflowsDelete.Image = CType(resources.GetObject("mnuWorkflowsDelete.Image"), System.Drawing.Image)
        Me.mnuWorkflowsDelete.Name = "mnuWorkflowsDelete"
        Me.mnuWorkflowsDelete.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.mnuWorkflowsDelete.Size = New System.Drawing.Size(290, 22)
        Me.mnuWorkflowsDelete.Text = "&Delete"
        '
        'mnuWorkflowsRename
        '
        Me.mnuWorkflowsRename.Image = CType(resources.GetObject("mnuWorkflowsRename.Image"), System.Drawing.Image)
        Me.mnuWorkflowsRename.Name = "mnuWorkflowsRename"
        Me.mnuWorkflowsRename.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.mnuWorkflowsRename.Size = New System.Drawing.Size(290, 22)
        Me.mnuWorkflowsRename.Text = "&Rename"
        '
        'mnuWorkflowsDuplicate
        '
        Me.mnuWorkflowsDuplicate.Image = CType(resources.GetObject("mnuWorkflowsDuplicate.Image"), System.Drawing.Image)
        Me.mnuWorkflowsDuplicate.Name = "mnuWorkflowsDuplicate"
        Me.mnuWorkflowsDuplicate.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.mnuWorkflowsDuplicate.Size = New System.Drawing.Size(290, 22)
        Me.mnuWorkflowsDuplicate.Text = "D&uplicate"
        '
        'ToolStripSeparator30
        '
        Me.ToolStripSeparator30.Name = "ToolStripSeparator30"
        Me.ToolStripSeparator30.Size = New System.Drawing.Size(287, 6)
        '
        'mnuWorkflowsDeleteAllWorkflows
        '
        Me.mnuWorkflowsDeleteAllWorkflows.Image = CType(resources.GetObject("mnuWorkflowsDeleteAllWorkflows.Image"), System.Drawing.Image)
        Me.mnuWorkflowsDeleteAllWorkflows.Name = "mnuWorkflowsDeleteAllWorkflows"
        Me.mnuWorkflowsDeleteAllWorkflows.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.mnuWorkflowsDeleteAllWorkflows.Size = New System.Drawing.Size(290, 22)
        Me.mnuWorkflowsDeleteAllWorkflows.Text = "Delete All Workflows"
        '
        'ToolStripSeparator26
        '
        Me.ToolStripSeparator26.Name = "ToolStripSeparator26"
        Me.ToolStripSeparator26.Size = New System.Drawing.Size(287, 6)
        '
        'mnuWorkflowsValidate
        '
        Me.mnuWorkflowsValidate.Image = CType(resources.GetObject("mnuWorkflowsValidate.Image"), System.Drawing.Image)
        Me.mnuWorkflowsValidate.Name = "mnuWorkflowsValidate"
        Me.mnuWorkflowsValidate.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.mnuWorkflowsValidate.Size = New System.Drawing.Size(290, 22)
        Me.mnuWorkflowsValidate.Text = "Validate"
        '
        'ToolStripSeparator43
        '
        Me.ToolStripSeparator43.Name = "ToolStripSeparator43"
        Me.ToolStripSeparator43.Size = New System.Drawing.Size(287, 6)
        '
        'mnuDisableWorkflows
        '
        Me.mnuDisableWorkflows.Image = CType(resources.GetObject("mnuDisableWorkflows.Image"), System.Drawing.Image)
        Me.mnuDisableWorkflows.Name = "mnuDisableWorkflows"
        Me.mnuDisableWorkflows.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.mnuDisableWorkflows.Size = New System.Drawing.Size(290, 22)
        Me.mnuDisableWorkflows.Text = "Disable Enabled Workflows"
        '
        'mnuEnableWorkflows
        '
        Me.mnuEnableWorkflows.Image = CType(resources.GetObject("mnuEnableWorkflows.Image"), System.Drawing.Image)
        Me.mnuEnableWorkflows.Name = "mnuEnableWorkflows"
        Me.mnuEnableWorkflows.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
    End Sub
End Class
