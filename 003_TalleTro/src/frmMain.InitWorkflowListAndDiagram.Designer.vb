Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()

        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Dim Document1 As ActiproSoftware.SyntaxEditor.Document = New ActiproSoftware.SyntaxEditor.Document()
        Dim VisualStudio2005SyntaxEditorRenderer1 As ActiproSoftware.SyntaxEditor.VisualStudio2005SyntaxEditorRenderer = New ActiproSoftware.SyntaxEditor.VisualStudio2005SyntaxEditorRenderer()
        CType(Me.navListGroups, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navListGroups.SuspendLayout()
        CType(Me.gridVariableGroups, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.navListACR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navListACR.SuspendLayout()
        CType(Me.gridACR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageListExceptions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageListExceptions.SuspendLayout()
        CType(Me.gridExceptions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageListCredentials, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageListCredentials.SuspendLayout()
        CType(Me.gridCredentials, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmCredentials.SuspendLayout()
        CType(Me.navPrefsTracking, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navPrefsTracking.SuspendLayout()
        CType(Me.panelTrackingGroups, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelTrackingGroups.SuspendLayout()
        CType(Me.cmbTrackingGroups, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.panelTrackingSteps, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelTrackingSteps.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.gridTrackingGroupSteps, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.panelTrackingFlows, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelTrackingFlows.SuspendLayout()
        CType(Me.cmbTrackingGroupFlows, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.navPrefsPools, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navPrefsPools.SuspendLayout()
        CType(Me.KryptonPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel2.SuspendLayout()
        CType(Me.panelPooling, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelPooling.SuspendLayout()
        CType(Me.KryptonNavigator1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonNavigator1.SuspendLayout()
        CType(Me.KryptonPage6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage6.SuspendLayout()
        Me.cmDiagramPool.SuspendLayout()
        CType(Me.KryptonPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel1.SuspendLayout()
        Me.tsPooling.SuspendLayout()
        CType(Me.KryptonPanel3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel3.SuspendLayout()
        CType(Me.navLogViewer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navLogViewer.SuspendLayout()
        CType(Me.navMainLogviewer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navMainLogviewer.SuspendLayout()
        CType(Me.pageLogViewer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageLogViewer.SuspendLayout()
        CType(Me.navPoolMembers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navPoolMembers.SuspendLayout()
        CType(Me.KryptonPage4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.tsLogviewer.SuspendLayout()
        CType(Me.navDaemons, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navDaemons.SuspendLayout()
        Me.cmInstance.SuspendLayout()
        CType(Me.pageOther, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuMain.SuspendLayout()
        Me.statusMain.SuspendLayout()
        Me.cmWorkflows.SuspendLayout()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.kSplitMain)
        Me.KryptonPanel.Controls.Add(Me.navDaemons)
        Me.KryptonPanel.Controls.Add(Me.mnuMain)
        Me.KryptonPanel.Controls.Add(Me.statusMain)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.Size = New System.Drawing.Size(1298, 612)
        Me.KryptonPanel.TabIndex = 0
        '
        'kSplitMain
        '
        Me.kSplitMain.Cursor = System.Windows.Forms.Cursors.Default
        Me.kSplitMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.kSplitMain.Location = New System.Drawing.Point(0, 24)
        Me.kSplitMain.Name = "kSplitMain"
        '
        'kSplitMain.Panel1
        '
        Me.kSplitMain.Panel1.Controls.Add(Me.dockLeft)
        Me.kSplitMain.Panel1.Controls.Add(Me.tsWorkflows)
        '
        'kSplitMain.Panel2
        '
        Me.kSplitMain.Panel2.Controls.Add(Me.navMain)
        Me.kSplitMain.Panel2.Controls.Add(Me.statusDaemons)
        Me.kSplitMain.Size = New System.Drawing.Size(1298, 537)
        Me.kSplitMain.SplitterDistance = 524
        Me.kSplitMain.TabIndex = 8
        '
        'dockLeft
        '
        Me.dockLeft.Controls.Add(Me.myDockableWorkspace1)
        Me.dockLeft.Controls.Add(Me.navWorkflowList)
        Me.dockLeft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dockLeft.Location = New System.Drawing.Point(0, 25)
        Me.dockLeft.Name = "dockLeft"
        Me.dockLeft.Size = New System.Drawing.Size(524, 512)
        Me.dockLeft.TabIndex = 4
        '
        'myDockableWorkspace1
        '
        Me.myDockableWorkspace1.AutoHiddenHost = False
        Me.myDockableWorkspace1.CompactFlags = CType(((ComponentFactory.Krypton.Workspace.CompactFlags.RemoveEmptyCells Or ComponentFactory.Krypton.Workspace.CompactFlags.RemoveEmptySequences) Or ComponentFactory.Krypton.Workspace.CompactFlags.PromoteLeafs), ComponentFactory.Krypton.Workspace.CompactFlags)
        Me.myDockableWorkspace1.Location = New System.Drawing.Point(12, 13)
        Me.myDockableWorkspace1.Name = "myDockableWorkspace1"
        Me.myDockableWorkspace1.Root.UniqueName = "7792193FF895425C1DBC58183E50238D"
        Me.myDockableWorkspace1.Root.WorkspaceControl = Me.myDockableWorkspace1
        Me.myDockableWorkspace1.ShowMaximizeButton = False
        Me.myDockableWorkspace1.Size = New System.Drawing.Size(107, 103)
        Me.myDockableWorkspace1.StateCommon.Back.Color1 = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.myDockableWorkspace1.TabIndex = 3
        Me.myDockableWorkspace1.TabStop = True
        Me.myDockableWorkspace1.Visible = False
        '
        'navWorkflowList
        '
        Me.navWorkflowList.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navWorkflowList.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navWorkflowList.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navWorkflowList.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.navWorkflowList.Header.HeaderVisibleSecondary = False
        Me.navWorkflowList.Location = New System.Drawing.Point(12, 138)
        Me.navWorkflowList.Name = "navWorkflowList"
        Me.navWorkflowList.NavigatorMode = CType(15, ComponentFactory.Krypton.Navigator.NavigatorMode)
        Me.navWorkflowList.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.dockPageWorkflows})
        Me.navWorkflowList.SelectedIndex = 0
        Me.navWorkflowList.Size = New System.Drawing.Size(312, 174)
        Me.navWorkflowList.TabIndex = 2
        Me.navWorkflowList.Text = "KryptonNavigator8"
        '
        'dockPageWorkflows
        '
        Me.dockPageWorkflows.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.dockPageWorkflows.Controls.Add(Me.panelFind)
        Me.dockPageWorkflows.Flags = 65535
        Me.dockPageWorkflows.LastVisibleSet = True
        Me.dockPageWorkflows.MinimumSize = New System.Drawing.Size(50, 50)
        Me.dockPageWorkflows.Name = "dockPageWorkflows"
        Me.dockPageWorkflows.Size = New System.Drawing.Size(310, 151)
        Me.dockPageWorkflows.StateCommon.Page.Color1 = System.Drawing.SystemColors.WindowFrame
        Me.dockPageWorkflows.Text = "Workflows"
        Me.dockPageWorkflows.TextDescription = ""
        Me.dockPageWorkflows.TextTitle = ""
        Me.dockPageWorkflows.ToolTipTitle = "Page ToolTip"
        Me.dockPageWorkflows.UniqueName = "52BF219B6B1A479752BF219B6B1A4797"
        '
        'panelFind
        '
        Me.panelFind.Controls.Add(Me.tsWorkflowsBottom)
        Me.panelFind.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panelFind.Location = New System.Drawing.Point(0, 120)
        Me.panelFind.Name = "panelFind"
        Me.panelFind.Size = New System.Drawing.Size(310, 31)
        Me.panelFind.TabIndex = 2
        '
        'tsWorkflowsBottom
        '
        Me.tsWorkflowsBottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tsWorkflowsBottom.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.tsWorkflowsBottom.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsWorkflowsBottom.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator24, Me.ToolStripLabel6, Me.tsWorkflowFind, Me.ToolStripSeparator36, Me.tsWorkflowDoFind, Me.ToolStripSeparator34, Me.tsWorkflowFindAll, Me.ToolStripSeparator35, Me.lblFindInfo})
        Me.tsWorkflowsBottom.Location = New System.Drawing.Point(0, 0)
        Me.tsWorkflowsBottom.Name = "tsWorkflowsBottom"
        Me.tsWorkflowsBottom.Size = New System.Drawing.Size(310, 31)
        Me.tsWorkflowsBottom.TabIndex = 3
        Me.tsWorkflowsBottom.Text = "ToolStrip1"
        '
        'ToolStripSeparator24
        '
        Me.ToolStripSeparator24.Name = "ToolStripSeparator24"
        Me.ToolStripSeparator24.Size = New System.Drawing.Size(6, 31)
        '
        'ToolStripLabel6
        '
        Me.ToolStripLabel6.Name = "ToolStripLabel6"
        Me.ToolStripLabel6.Size = New System.Drawing.Size(36, 28)
        Me.ToolStripLabel6.Text = "Find :"
        '
        'tsWorkflowFind
        '
        Me.tsWorkflowFind.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tsWorkflowFind.Name = "tsWorkflowFind"
        Me.tsWorkflowFind.Size = New System.Drawing.Size(175, 31)
        '
        'ToolStripSeparator36
        '
        Me.ToolStripSeparator36.Name = "ToolStripSeparator36"
        Me.ToolStripSeparator36.Size = New System.Drawing.Size(6, 31)
        '
        'tsWorkflowDoFind
        '
        Me.tsWorkflowDoFind.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsWorkflowDoFind.Image = CType(resources.GetObject("tsWorkflowDoFind.Image"), System.Drawing.Image)
        Me.tsWorkflowDoFind.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsWorkflowDoFind.Name = "tsWorkflowDoFind"
        Me.tsWorkflowDoFind.Size = New System.Drawing.Size(23, 28)
        Me.tsWorkflowDoFind.ToolTipText = "Find Next"
        '
        'ToolStripSeparator34
        '
        Me.ToolStripSeparator34.Name = "ToolStripSeparator34"
        Me.ToolStripSeparator34.Size = New System.Drawing.Size(6, 31)
        '
        'tsWorkflowFindAll
        '
        Me.tsWorkflowFindAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsWorkflowFindAll.Image = CType(resources.GetObject("tsWorkflowFindAll.Image"), System.Drawing.Image)
        Me.tsWorkflowFindAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsWorkflowFindAll.Name = "tsWorkflowFindAll"
        Me.tsWorkflowFindAll.Size = New System.Drawing.Size(23, 28)
        Me.tsWorkflowFindAll.ToolTipText = "Find All"
        '
        'ToolStripSeparator35
        '
        Me.ToolStripSeparator35.Name = "ToolStripSeparator35"
        Me.ToolStripSeparator35.Size = New System.Drawing.Size(6, 31)
        '
        'lblFindInfo
        '
        Me.lblFindInfo.Name = "lblFindInfo"
        Me.lblFindInfo.Size = New System.Drawing.Size(0, 28)
        '
        'tsWorkflows
        '
        Me.tsWorkflows.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.tsWorkflows.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsWorkflows.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsMainOpenClose, Me.ToolStripSeparator40, Me.tsMainRemoteControl, Me.tsMainRemoteOpenSep, Me.tsMainSave, Me.ToolStripSeparator13, Me.tsMainWizard, Me.tsMainNew, Me.ToolStripSeparator14, Me.tsMainExpandAll, Me.tsMainCloseAllGroups, Me.ToolStripSeparator48, Me.tsMainOpen, Me.tsMainReload, Me.tsMainSepPrint, Me.tsMainPrint, Me.ToolStripSeparator16, Me.tsMainFileQueues, Me.ToolStripSeparator17, Me.tsMainServices, Me.ToolStripSeparator53, Me.tsMainServiceStop, Me.tsMainServiceStart, Me.tsMainServiceRestart, Me.ToolStripSeparator18})
        Me.tsWorkflows.Location = New System.Drawing.Point(0, 0)
        Me.tsWorkflows.Name = "tsWorkflows"
        Me.tsWorkflows.Size = New System.Drawing.Size(524, 25)
        Me.tsWorkflows.TabIndex = 0
        Me.tsWorkflows.Text = "ToolStrip1"
        '
        'tsMainOpenClose
        '
        Me.tsMainOpenClose.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsMainOpenClose.Image = CType(resources.GetObject("tsMainOpenClose.Image"), System.Drawing.Image)
        Me.tsMainOpenClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsMainOpenClose.Name = "tsMainOpenClose"
        Me.tsMainOpenClose.Size = New System.Drawing.Size(23, 22)
        Me.tsMainOpenClose.ToolTipText = "Hide Workflow List"
        '
        'ToolStripSeparator40
        '
        Me.ToolStripSeparator40.Name = "ToolStripSeparator40"
        Me.ToolStripSeparator40.Size = New System.Drawing.Size(6, 25)
        '
        'tsMainRemoteControl
        '
        Me.tsMainRemoteControl.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsMainRemoteControl.Image = CType(resources.GetObject("tsMainRemoteControl.Image"), System.Drawing.Image)
        Me.tsMainRemoteControl.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsMainRemoteControl.Name = "tsMainRemoteControl"
        Me.tsMainRemoteControl.Size = New System.Drawing.Size(29, 22)
        Me.tsMainRemoteControl.ToolTipText = "Select Remote Server"
        '
        'tsMainRemoteOpenSep
        '
        Me.tsMainRemoteOpenSep.Name = "tsMainRemoteOpenSep"
        Me.tsMainRemoteOpenSep.Size = New System.Drawing.Size(6, 25)
        '
        'tsMainSave
        '
        Me.tsMainSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsMainSave.Image = CType(resources.GetObject("tsMainSave.Image"), System.Drawing.Image)
        Me.tsMainSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsMainSave.Name = "tsMainSave"
        Me.tsMainSave.Size = New System.Drawing.Size(23, 22)
        Me.tsMainSave.ToolTipText = "Save"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(6, 25)
        '
        'tsMainWizard
        '
        Me.tsMainWizard.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsMainWizard.Image = CType(resources.GetObject("tsMainWizard.Image"), System.Drawing.Image)
        Me.tsMainWizard.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsMainWizard.Name = "tsMainWizard"
        Me.tsMainWizard.Size = New System.Drawing.Size(23, 22)
        Me.tsMainWizard.ToolTipText = "New Workflow Wizard"
        '
        'tsMainNew
        '
        Me.tsMainNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsMainNew.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsMainNewWorkflow, Me.tsMainNewSeparator, Me.tsMainNewSubgroup, Me.tsMainNewGroup})
        Me.tsMainNew.Image = CType(resources.GetObject("tsMainNew.Image"), System.Drawing.Image)
        Me.tsMainNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsMainNew.Name = "tsMainNew"
        Me.tsMainNew.Size = New System.Drawing.Size(29, 22)
        '
        'tsMainNewWorkflow
        '
        Me.tsMainNewWorkflow.Image = CType(resources.GetObject("tsMainNewWorkflow.Image"), System.Drawing.Image)
        Me.tsMainNewWorkflow.Name = "tsMainNewWorkflow"
        Me.tsMainNewWorkflow.Size = New System.Drawing.Size(126, 22)
        Me.tsMainNewWorkflow.Text = "Workflow"
        Me.tsMainNewWorkflow.ToolTipText = "New Workflow"
        '
        'tsMainNewSeparator
        '
        Me.tsMainNewSeparator.Image = CType(resources.GetObject("tsMainNewSeparator.Image"), System.Drawing.Image)
        Me.tsMainNewSeparator.Name = "tsMainNewSeparator"
        Me.tsMainNewSeparator.Size = New System.Drawing.Size(126, 22)
        Me.tsMainNewSeparator.Text = "Separator"
        Me.tsMainNewSeparator.ToolTipText = "New Separator"
        '
        'tsMainNewSubgroup
        '
        Me.tsMainNewSubgroup.Image = CType(resources.GetObject("tsMainNewSubgroup.Image"), System.Drawing.Image)
        Me.tsMainNewSubgroup.Name = "tsMainNewSubgroup"
        Me.tsMainNewSubgroup.Size = New System.Drawing.Size(126, 22)
        Me.tsMainNewSubgroup.Text = "Subgroup"
        Me.tsMainNewSubgroup.ToolTipText = "New Subgroup"
        '
        'tsMainNewGroup
        '
        Me.tsMainNewGroup.Image = CType(resources.GetObject("tsMainNewGroup.Image"), System.Drawing.Image)
        Me.tsMainNewGroup.Name = "tsMainNewGroup"
        Me.tsMainNewGroup.Size = New System.Drawing.Size(126, 22)
        Me.tsMainNewGroup.Text = "Group"
        Me.tsMainNewGroup.ToolTipText = "New Group"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(6, 25)
        '
        'tsMainExpandAll
        '
        Me.tsMainExpandAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsMainExpandAll.Image = CType(resources.GetObject("tsMainExpandAll.Image"), System.Drawing.Image)
        Me.tsMainExpandAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsMainExpandAll.Name = "tsMainExpandAll"
        Me.tsMainExpandAll.Size = New System.Drawing.Size(23, 22)
        Me.tsMainExpandAll.Text = "ToolStripButton1"
        Me.tsMainExpandAll.ToolTipText = "Expand All Groups"
        '
        'tsMainCloseAllGroups
        '
        Me.tsMainCloseAllGroups.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsMainCloseAllGroups.Image = CType(resources.GetObject("tsMainCloseAllGroups.Image"), System.Drawing.Image)
        Me.tsMainCloseAllGroups.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsMainCloseAllGroups.Name = "tsMainCloseAllGroups"
        Me.tsMainCloseAllGroups.Size = New System.Drawing.Size(23, 22)
        Me.tsMainCloseAllGroups.Text = "ToolStripButton1"
        Me.tsMainCloseAllGroups.ToolTipText = "Close All Groups"
        '
        'ToolStripSeparator48
        '
        Me.ToolStripSeparator48.Name = "ToolStripSeparator48"
        Me.ToolStripSeparator48.Size = New System.Drawing.Size(6, 25)
        '
        'tsMainOpen
        '
        Me.tsMainOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsMainOpen.Image = CType(resources.GetObject("tsMainOpen.Image"), System.Drawing.Image)
        Me.tsMainOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsMainOpen.Name = "tsMainOpen"
        Me.tsMainOpen.Size = New System.Drawing.Size(23, 22)
        Me.tsMainOpen.ToolTipText = "Open"
        '
        'tsMainReload
        '
        Me.tsMainReload.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsMainReload.Image = CType(resources.GetObject("tsMainReload.Image"), System.Drawing.Image)
        Me.tsMainReload.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsMainReload.Name = "tsMainReload"
        Me.tsMainReload.Size = New System.Drawing.Size(23, 22)
        Me.tsMainReload.ToolTipText = "Reload"
        '
        'tsMainSepPrint
        '
        Me.tsMainSepPrint.Name = "tsMainSepPrint"
        Me.tsMainSepPrint.Size = New System.Drawing.Size(6, 25)
        '
        'tsMainPrint
        '
        Me.tsMainPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsMainPrint.Image = CType(resources.GetObject("tsMainPrint.Image"), System.Drawing.Image)
        Me.tsMainPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsMainPrint.Name = "tsMainPrint"
        Me.tsMainPrint.Size = New System.Drawing.Size(23, 22)
        Me.tsMainPrint.ToolTipText = "Print"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(6, 25)
        '
        'tsMainFileQueues
        '
        Me.tsMainFileQueues.CheckOnClick = True
        Me.tsMainFileQueues.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsMainFileQueues.Image = CType(resources.GetObject("tsMainFileQueues.Image"), System.Drawing.Image)
        Me.tsMainFileQueues.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsMainFileQueues.Name = "tsMainFileQueues"
        Me.tsMainFileQueues.Size = New System.Drawing.Size(23, 22)
        Me.tsMainFileQueues.ToolTipText = "Show File Queues"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(6, 25)
        '
        'tsMainServices
        '
        Me.tsMainServices.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsMainServices.Image = CType(resources.GetObject("tsMainServices.Image"), System.Drawing.Image)
        Me.tsMainServices.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsMainServices.Name = "tsMainServices"
        Me.tsMainServices.Size = New System.Drawing.Size(23, 22)
        Me.tsMainServices.ToolTipText = "Manage Services"
        '
        'ToolStripSeparator53
        '
        Me.ToolStripSeparator53.Name = "ToolStripSeparator53"
        Me.ToolStripSeparator53.Size = New System.Drawing.Size(6, 25)
        '
        'tsMainServiceStop
        '
        Me.tsMainServiceStop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsMainServiceStop.Enabled = False
        Me.tsMainServiceStop.Image = CType(resources.GetObject("tsMainServiceStop.Image"), System.Drawing.Image)
        Me.tsMainServiceStop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsMainServiceStop.Name = "tsMainServiceStop"
        Me.tsMainServiceStop.Size = New System.Drawing.Size(23, 22)
        '
        'tsMainServiceStart
        '
        Me.tsMainServiceStart.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsMainServiceStart.Enabled = False
        Me.tsMainServiceStart.Image = CType(resources.GetObject("tsMainServiceStart.Image"), System.Drawing.Image)
        Me.tsMainServiceStart.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsMainServiceStart.Name = "tsMainServiceStart"
        Me.tsMainServiceStart.Size = New System.Drawing.Size(23, 22)
        '
        'tsMainServiceRestart
        '
        Me.tsMainServiceRestart.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsMainServiceRestart.Enabled = False
        Me.tsMainServiceRestart.Image = CType(resources.GetObject("tsMainServiceRestart.Image"), System.Drawing.Image)
        Me.tsMainServiceRestart.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsMainServiceRestart.Name = "tsMainServiceRestart"
        Me.tsMainServiceRestart.Size = New System.Drawing.Size(23, 22)
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(6, 25)
        '
        'navMain
        '
        Me.navMain.AllowPageReorder = False
        Me.navMain.AllowTabFocus = False
        Me.navMain.Bar.ItemSizing = ComponentFactory.Krypton.Navigator.BarItemSizing.Individual
        Me.navMain.Bar.TabBorderStyle = ComponentFactory.Krypton.Toolkit.TabBorderStyle.SquareEqualMedium
        Me.navMain.Bar.TabStyle = ComponentFactory.Krypton.Toolkit.TabStyle.StandardProfile
        Me.navMain.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.Context
        Me.navMain.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navMain.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.navMain.Group.GroupBorderStyle = CType(54, ComponentFactory.Krypton.Toolkit.PaletteBorderStyle)
        Me.navMain.Location = New System.Drawing.Point(0, 0)
        Me.navMain.Name = "navMain"
        Me.navMain.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.BarRibbonTabGroup
        Me.navMain.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.navWorkflowScript, Me.navDaemonVariables, Me.navMainSharedVariables, Me.navPrefs, Me.navLogViewer})
        Me.navMain.SelectedIndex = 1
        Me.navMain.Size = New System.Drawing.Size(746, 537)
        Me.navMain.StateCommon.RibbonTab.Content.DrawFocus = ComponentFactory.Krypton.Toolkit.InheritBool.[False]
        Me.navMain.StateNormal.RibbonTab.Content.DrawFocus = ComponentFactory.Krypton.Toolkit.InheritBool.[False]
        Me.navMain.StatePressed.RibbonTab.Content.DrawFocus = ComponentFactory.Krypton.Toolkit.InheritBool.[False]
        Me.navMain.StateSelected.RibbonTab.Content.DrawFocus = ComponentFactory.Krypton.Toolkit.InheritBool.[False]
        Me.navMain.TabIndex = 0
        Me.navMain.Text = "KryptonNavigator2"
        '
        'navWorkflowScript
        '
        Me.navWorkflowScript.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.navWorkflowScript.Controls.Add(Me.dockMain)
        Me.navWorkflowScript.Controls.Add(Me.tsWorkflow)
        Me.navWorkflowScript.Flags = 65535
        Me.navWorkflowScript.ImageSmall = CType(resources.GetObject("navWorkflowScript.ImageSmall"), System.Drawing.Image)
        Me.navWorkflowScript.LastVisibleSet = True
        Me.navWorkflowScript.MinimumSize = New System.Drawing.Size(50, 50)
        Me.navWorkflowScript.Name = "navWorkflowScript"
        Me.navWorkflowScript.Size = New System.Drawing.Size(744, 508)
        Me.navWorkflowScript.Text = "Workflow"
        Me.navWorkflowScript.ToolTipTitle = "Page ToolTip"
        Me.navWorkflowScript.UniqueName = "692844149CA84FBF692844149CA84FBF"
        '
        'dockMain
        '
        Me.dockMain.Controls.Add(Me.dockPageDiagram)
        Me.dockMain.Controls.Add(Me.KryptonNavigator7)
        Me.dockMain.Controls.Add(Me.myDockableWorkspace2)
        Me.dockMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dockMain.Location = New System.Drawing.Point(0, 25)
        Me.dockMain.Name = "dockMain"
        Me.dockMain.Size = New System.Drawing.Size(744, 483)
        Me.dockMain.TabIndex = 6
        '
        'dockPageDiagram
        '
        Me.dockPageDiagram.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.dockPageDiagram.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.dockPageDiagram.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.dockPageDiagram.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.dockPageDiagram.Header.HeaderVisibleSecondary = False
        Me.dockPageDiagram.Location = New System.Drawing.Point(20, 21)
        Me.dockPageDiagram.Name = "dockPageDiagram"
        Me.dockPageDiagram.NavigatorMode = CType(15, ComponentFactory.Krypton.Navigator.NavigatorMode)
        Me.dockPageDiagram.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.pageWorkflowDiagram})
        Me.dockPageDiagram.SelectedIndex = 0
        Me.dockPageDiagram.Size = New System.Drawing.Size(147, 144)
        Me.dockPageDiagram.TabIndex = 0
        Me.dockPageDiagram.Text = "KryptonNavigator3"
        '
        'pageWorkflowDiagram
        '
        Me.pageWorkflowDiagram.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageWorkflowDiagram.Controls.Add(Me.dvWorkflow)
        Me.pageWorkflowDiagram.Controls.Add(Me.lblCBinfo)
        Me.pageWorkflowDiagram.Flags = 65535
        Me.pageWorkflowDiagram.LastVisibleSet = True
        Me.pageWorkflowDiagram.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageWorkflowDiagram.Name = "pageWorkflowDiagram"
        Me.pageWorkflowDiagram.Size = New System.Drawing.Size(145, 121)
        Me.pageWorkflowDiagram.Text = ""
        Me.pageWorkflowDiagram.TextDescription = ""
        Me.pageWorkflowDiagram.TextTitle = "Workflow Diagram"
        Me.pageWorkflowDiagram.ToolTipTitle = "Page ToolTip"
        Me.pageWorkflowDiagram.UniqueName = "87E5E16712764B0987E5E16712764B09"
        '
        'dvWorkflow
        '
        Me.dvWorkflow.AllowDrop = True
        Me.dvWorkflow.BackColor = System.Drawing.SystemColors.Control
        Me.dvWorkflow.Behavior = CType(2, MindFusion.Diagramming.Behavior)
        Me.dvWorkflow.ContextMenuStrip = Me.cmDiagram
        Me.dvWorkflow.Diagram = Me.diaWorkflow
        Me.dvWorkflow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dvWorkflow.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dvWorkflow.InplaceEditAcceptOnEnter = True
        Me.dvWorkflow.LicenseKey = Nothing
        Me.dvWorkflow.Location = New System.Drawing.Point(0, 0)
        Me.dvWorkflow.Name = "dvWorkflow"
        Me.dvWorkflow.PreviewOptions.DisplayPrintDialog = True
        Me.dvWorkflow.Size = New System.Drawing.Size(145, 98)
        Me.dvWorkflow.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality
        Me.dvWorkflow.TabIndex = 1
        Me.dvWorkflow.TextRenderingHint = System.Drawing.Text.TextRenderingHint.ClearTypeGridFit
        '
        'cmDiagram
        '
        Me.cmDiagram.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmDiagram.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuWorkflowProperties, Me.mnuWorkflowPROPsep, Me.cmDiagramValidate, Me.mnuWorkflowEnable, Me.mnuWorkflowDisable, Me.mnuWorkflowDisableSEP, Me.mnuWorkflowCut, Me.mnuWorkflowCopy, Me.mnuWorkflowPaste, Me.mnuWorkflowPASTEsep, Me.mnuWorkflowRename, Me.mnuWorkflowEditComment, Me.mnuWorkflowETsep, Me.mnuWorkflowArrangeFromHere, Me.cmDiagramColor, Me.cmDiagramAlignment, Me.mnuWorkflowTAsep, Me.mnuWorkflowClear})
        Me.cmDiagram.Name = "cmWorkflowItem"
        Me.cmDiagram.Size = New System.Drawing.Size(176, 320)
        '
        'mnuWorkflowProperties
        '
        Me.mnuWorkflowProperties.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.World)
        Me.mnuWorkflowProperties.Image = My.Resources.Resources.prefs_16xp
        Me.mnuWorkflowProperties.Name = "mnuWorkflowProperties"
        Me.mnuWorkflowProperties.Size = New System.Drawing.Size(175, 22)
        Me.mnuWorkflowProperties.Text = "Properties"
        '
        'mnuWorkflowPROPsep
        '
        Me.mnuWorkflowPROPsep.Name = "mnuWorkflowPROPsep"
        Me.mnuWorkflowPROPsep.Size = New System.Drawing.Size(172, 6)
        '
        'cmDiagramValidate
        '
        Me.cmDiagramValidate.Image = CType(resources.GetObject("cmDiagramValidate.Image"), System.Drawing.Image)
        Me.cmDiagramValidate.Name = "cmDiagramValidate"
        Me.cmDiagramValidate.Size = New System.Drawing.Size(175, 22)
        Me.cmDiagramValidate.Text = "Validate"
        '
        'mnuWorkflowEnable
        '
        Me.mnuWorkflowEnable.Image = CType(resources.GetObject("mnuWorkflowEnable.Image"), System.Drawing.Image)
        Me.mnuWorkflowEnable.Name = "mnuWorkflowEnable"
        Me.mnuWorkflowEnable.Size = New System.Drawing.Size(175, 22)
        Me.mnuWorkflowEnable.Text = "Enable"
        '
        'mnuWorkflowDisable
        '
        Me.mnuWorkflowDisable.Image = CType(resources.GetObject("mnuWorkflowDisable.Image"), System.Drawing.Image)
        Me.mnuWorkflowDisable.Name = "mnuWorkflowDisable"
        Me.mnuWorkflowDisable.Size = New System.Drawing.Size(175, 22)
        Me.mnuWorkflowDisable.Text = "Disable"
        '
        'mnuWorkflowDisableSEP
        '
        Me.mnuWorkflowDisableSEP.Name = "mnuWorkflowDisableSEP"
        Me.mnuWorkflowDisableSEP.Size = New System.Drawing.Size(172, 6)
        '
        'mnuWorkflowCut
        '
        Me.mnuWorkflowCut.Enabled = False
        Me.mnuWorkflowCut.Image = CType(resources.GetObject("mnuWorkflowCut.Image"), System.Drawing.Image)
        Me.mnuWorkflowCut.Name = "mnuWorkflowCut"
        Me.mnuWorkflowCut.Size = New System.Drawing.Size(175, 22)
        Me.mnuWorkflowCut.Text = "Cut"
        '
        'mnuWorkflowCopy
        '
        Me.mnuWorkflowCopy.Enabled = False
        Me.mnuWorkflowCopy.Image = CType(resources.GetObject("mnuWorkflowCopy.Image"), System.Drawing.Image)
        Me.mnuWorkflowCopy.Name = "mnuWorkflowCopy"
        Me.mnuWorkflowCopy.Size = New System.Drawing.Size(175, 22)
        Me.mnuWorkflowCopy.Text = "Copy"
        '
        'mnuWorkflowPaste
        '
        Me.mnuWorkflowPaste.Image = CType(resources.GetObject("mnuWorkflowPaste.Image"), System.Drawing.Image)
        Me.mnuWorkflowPaste.Name = "mnuWorkflowPaste"
        Me.mnuWorkflowPaste.Size = New System.Drawing.Size(175, 22)
        Me.mnuWorkflowPaste.Text = "Paste"
        '
        'mnuWorkflowPASTEsep
        '
        Me.mnuWorkflowPASTEsep.Name = "mnuWorkflowPASTEsep"
        Me.mnuWorkflowPASTEsep.Size = New System.Drawing.Size(172, 6)
        '
        'mnuWorkflowRename
        '
        Me.mnuWorkflowRename.Image = CType(resources.GetObject("mnuWorkflowRename.Image"), System.Drawing.Image)
        Me.mnuWorkflowRename.Name = "mnuWorkflowRename"
        Me.mnuWorkflowRename.Size = New System.Drawing.Size(175, 22)
        Me.mnuWorkflowRename.Text = "Rename"
        '
        'mnuWorkflowEditComment
        '
        Me.mnuWorkflowEditComment.Image = CType(resources.GetObject("mnuWorkflowEditComment.Image"), System.Drawing.Image)
        Me.mnuWorkflowEditComment.Name = "mnuWorkflowEditComment"
        Me.mnuWorkflowEditComment.Size = New System.Drawing.Size(175, 22)
        Me.mnuWorkflowEditComment.Text = "Edit Tooltip"
        '
        'mnuWorkflowETsep
        '
        Me.mnuWorkflowETsep.Name = "mnuWorkflowETsep"
        Me.mnuWorkflowETsep.Size = New System.Drawing.Size(172, 6)
        '
        'mnuWorkflowArrangeFromHere
        '
        Me.mnuWorkflowArrangeFromHere.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuWorkflowArrangeTB, Me.mnuWorkflowArrangeBT, Me.mnuWorkflowArrangeLR, Me.mnuWorkflowArrangeRL})
        Me.mnuWorkflowArrangeFromHere.Name = "mnuWorkflowArrangeFromHere"
        Me.mnuWorkflowArrangeFromHere.Size = New System.Drawing.Size(175, 22)
        Me.mnuWorkflowArrangeFromHere.Text = "Arrange From Here"
        '
        'mnuWorkflowArrangeTB
        '
        Me.mnuWorkflowArrangeTB.Image = CType(resources.GetObject("mnuWorkflowArrangeTB.Image"), System.Drawing.Image)
        Me.mnuWorkflowArrangeTB.Name = "mnuWorkflowArrangeTB"
        Me.mnuWorkflowArrangeTB.Size = New System.Drawing.Size(150, 22)
        Me.mnuWorkflowArrangeTB.Text = "Top to Bottom"
        '
        'mnuWorkflowArrangeBT
        '
        Me.mnuWorkflowArrangeBT.Image = CType(resources.GetObject("mnuWorkflowArrangeBT.Image"), System.Drawing.Image)
        Me.mnuWorkflowArrangeBT.Name = "mnuWorkflowArrangeBT"
        Me.mnuWorkflowArrangeBT.Size = New System.Drawing.Size(150, 22)
        Me.mnuWorkflowArrangeBT.Text = "Bottom to Top"
        '
        'mnuWorkflowArrangeLR
        '
        Me.mnuWorkflowArrangeLR.Image = CType(resources.GetObject("mnuWorkflowArrangeLR.Image"), System.Drawing.Image)
        Me.mnuWorkflowArrangeLR.Name = "mnuWorkflowArrangeLR"
        Me.mnuWorkflowArrangeLR.Size = New System.Drawing.Size(150, 22)
        Me.mnuWorkflowArrangeLR.Text = "Left to Right"
        '
        'mnuWorkflowArrangeRL
        '
        Me.mnuWorkflowArrangeRL.Image = CType(resources.GetObject("mnuWorkflowArrangeRL.Image"), System.Drawing.Image)
        Me.mnuWorkflowArrangeRL.Name = "mnuWorkflowArrangeRL"
        Me.mnuWorkflowArrangeRL.Size = New System.Drawing.Size(150, 22)
        Me.mnuWorkflowArrangeRL.Text = "Right to Left"
        '
        'cmDiagramColor
        '
        Me.cmDiagramColor.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmDiagramColorBlue, Me.cmDiagramColorGray, Me.cmDiagramColorGreen, Me.cmDiagramColorRed, Me.cmDiagramColorYellow})
        Me.cmDiagramColor.Name = "cmDiagramColor"
        Me.cmDiagramColor.Size = New System.Drawing.Size(175, 22)
        Me.cmDiagramColor.Text = "Set Color"
        '
        'cmDiagramColorBlue
        '
        Me.cmDiagramColorBlue.Name = "cmDiagramColorBlue"
        Me.cmDiagramColorBlue.Size = New System.Drawing.Size(108, 22)
        Me.cmDiagramColorBlue.Text = "Blue"
        '
        'cmDiagramColorGray
        '
        Me.cmDiagramColorGray.Name = "cmDiagramColorGray"
        Me.cmDiagramColorGray.Size = New System.Drawing.Size(108, 22)
        Me.cmDiagramColorGray.Text = "Gray"
        '
        'cmDiagramColorGreen
        '
        Me.cmDiagramColorGreen.Name = "cmDiagramColorGreen"
        Me.cmDiagramColorGreen.Size = New System.Drawing.Size(108, 22)
        Me.cmDiagramColorGreen.Text = "Green"
        '
        'cmDiagramColorRed
        '
        Me.cmDiagramColorRed.Name = "cmDiagramColorRed"
        Me.cmDiagramColorRed.Size = New System.Drawing.Size(108, 22)
        Me.cmDiagramColorRed.Text = "Red"
        '
        'cmDiagramColorYellow
        '
        Me.cmDiagramColorYellow.Name = "cmDiagramColorYellow"
        Me.cmDiagramColorYellow.Size = New System.Drawing.Size(108, 22)
        Me.cmDiagramColorYellow.Text = "Yellow"
        '
        'cmDiagramAlignment
        '
        Me.cmDiagramAlignment.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmAlignHorizontal, Me.cmAlignVertical, Me.cmAlignCenter})
        Me.cmDiagramAlignment.Name = "cmDiagramAlignment"
        Me.cmDiagramAlignment.Size = New System.Drawing.Size(175, 22)
        Me.cmDiagramAlignment.Text = "Text Alignment"
        '
        'cmAlignHorizontal
        '
        Me.cmAlignHorizontal.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmAlignHorLeft, Me.cmAlignHorRight, Me.cmAlignHorCenter})
        Me.cmAlignHorizontal.Name = "cmAlignHorizontal"
        Me.cmAlignHorizontal.Size = New System.Drawing.Size(132, 22)
        Me.cmAlignHorizontal.Text = " Horizontal"
        '
        'cmAlignHorLeft
        '
        Me.cmAlignHorLeft.Name = "cmAlignHorLeft"
        Me.cmAlignHorLeft.Size = New System.Drawing.Size(109, 22)
        Me.cmAlignHorLeft.Text = "Left"
        '
        'cmAlignHorRight
        '
        Me.cmAlignHorRight.Name = "cmAlignHorRight"
        Me.cmAlignHorRight.Size = New System.Drawing.Size(109, 22)
        Me.cmAlignHorRight.Text = "Right"
        '
        'cmAlignHorCenter
        '
        Me.cmAlignHorCenter.Name = "cmAlignHorCenter"
        Me.cmAlignHorCenter.Size = New System.Drawing.Size(109, 22)
        Me.cmAlignHorCenter.Text = "Center"
        '
        'cmAlignVertical
        '
        Me.cmAlignVertical.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmAlignVerTop, Me.cmAlignVerBottom, Me.cmAlignVerCenter})
        Me.cmAlignVertical.Name = "cmAlignVertical"
        Me.cmAlignVertical.Size = New System.Drawing.Size(132, 22)
        Me.cmAlignVertical.Text = " Vertical"
        '
        'cmAlignVerTop
        '
        Me.cmAlignVerTop.Name = "cmAlignVerTop"
        Me.cmAlignVerTop.Size = New System.Drawing.Size(114, 22)
        Me.cmAlignVerTop.Text = "Top"
        '
        'cmAlignVerBottom
        '
        Me.cmAlignVerBottom.Name = "cmAlignVerBottom"
        Me.cmAlignVerBottom.Size = New System.Drawing.Size(114, 22)
        Me.cmAlignVerBottom.Text = "Bottom"
        '
        'cmAlignVerCenter
        '
        Me.cmAlignVerCenter.Name = "cmAlignVerCenter"
        Me.cmAlignVerCenter.Size = New System.Drawing.Size(114, 22)
        Me.cmAlignVerCenter.Text = "Center"
        '
        'cmAlignCenter
        '
        Me.cmAlignCenter.Name = "cmAlignCenter"
        Me.cmAlignCenter.Size = New System.Drawing.Size(132, 22)
        Me.cmAlignCenter.Text = "Center"
        '
        'mnuWorkflowTAsep
        '
        Me.mnuWorkflowTAsep.Name = "mnuWorkflowTAsep"
        Me.mnuWorkflowTAsep.Size = New System.Drawing.Size(172, 6)
        '
        'mnuWorkflowClear
        '
        Me.mnuWorkflowClear.Image = CType(resources.GetObject("mnuWorkflowClear.Image"), System.Drawing.Image)
        Me.mnuWorkflowClear.Name = "mnuWorkflowClear"
        Me.mnuWorkflowClear.Size = New System.Drawing.Size(175, 22)
        Me.mnuWorkflowClear.Text = "Clear Workflow"
        '
        'diaWorkflow
        '
        Me.diaWorkflow.AllowLinksRepeat = False
        Me.diaWorkflow.AllowSelfLoops = False
        Me.diaWorkflow.BackBrush = New MindFusion.Drawing.SolidBrush("#FFFFFFFF")
        Me.diaWorkflow.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.diaWorkflow.GridSizeX = 5.0!
        Me.diaWorkflow.GridSizeY = 5.0!
        Me.diaWorkflow.HitTestPriority = CType(0, MindFusion.Diagramming.HitTestPriority)
        Me.diaWorkflow.LinkBaseShapeSize = 4.0!
        Me.diaWorkflow.LinkHeadShape = Nothing
        Me.diaWorkflow.LinkHeadShapeSize = 4.0!
        Me.diaWorkflow.LinkIntermediateShapeSize = 4.0!
        Me.diaWorkflow.ShadowOffsetX = 0.0!
        Me.diaWorkflow.ShadowOffsetY = 0.0!
        Me.diaWorkflow.ShadowsStyle = CType(0, MindFusion.Diagramming.ShadowsStyle)
        Me.diaWorkflow.TouchThreshold = 0.0!
        '
        'lblCBinfo
        '
        Me.lblCBinfo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblCBinfo.HeaderStyle = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.lblCBinfo.Location = New System.Drawing.Point(0, 98)
        Me.lblCBinfo.Name = "lblCBinfo"
        Me.lblCBinfo.Size = New System.Drawing.Size(145, 23)
        Me.lblCBinfo.StateCommon.Back.Color1 = System.Drawing.Color.Firebrick
        Me.lblCBinfo.StateCommon.Back.Color2 = System.Drawing.Color.Firebrick
        Me.lblCBinfo.StateCommon.Content.ShortText.Color1 = System.Drawing.Color.White
        Me.lblCBinfo.StateCommon.Content.ShortText.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCBinfo.TabIndex = 2
        Me.lblCBinfo.Values.Description = ""
        Me.lblCBinfo.Values.Heading = "Drawing commentboxes is enabled!"
        Me.lblCBinfo.Values.Image = CType(resources.GetObject("lblCBinfo.Values.Image"), System.Drawing.Image)
        Me.lblCBinfo.Visible = False
        '
        'KryptonNavigator7
        '
        Me.KryptonNavigator7.AllowTabFocus = False
        Me.KryptonNavigator7.Location = New System.Drawing.Point(20, 195)
        Me.KryptonNavigator7.Name = "KryptonNavigator7"
        Me.KryptonNavigator7.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.dockPageLibrary, Me.dockPageNavigator, Me.dockPageWorkflowInfo, Me.dockPageProperties})
        Me.KryptonNavigator7.SelectedIndex = 0
        Me.KryptonNavigator7.Size = New System.Drawing.Size(461, 144)
        Me.KryptonNavigator7.TabIndex = 3
        Me.KryptonNavigator7.Text = "KryptonNavigator7"
        Me.KryptonNavigator7.Visible = False
        '
        'dockPageLibrary
        '
        Me.dockPageLibrary.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.dockPageLibrary.Controls.Add(Me.tvCommandList)
        Me.dockPageLibrary.Controls.Add(Me.panelPluginFind)
        Me.dockPageLibrary.Flags = 65534
        Me.dockPageLibrary.LastVisibleSet = True
        Me.dockPageLibrary.MinimumSize = New System.Drawing.Size(50, 50)
        Me.dockPageLibrary.Name = "dockPageLibrary"
        Me.dockPageLibrary.Size = New System.Drawing.Size(459, 117)
        Me.dockPageLibrary.Text = "Plugin Library"
        Me.dockPageLibrary.TextDescription = ""
        Me.dockPageLibrary.TextTitle = ""
        Me.dockPageLibrary.ToolTipTitle = "Page ToolTip"
        Me.dockPageLibrary.UniqueName = "C362AE62B52741D9E9B2288AEB88D467"
        '
        'tvCommandList
        '
        Me.tvCommandList.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tvCommandList.Cursor = System.Windows.Forms.Cursors.Hand
        Me.tvCommandList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvCommandList.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvCommandList.HotTracking = True
        Me.tvCommandList.ItemHeight = 20
        Me.tvCommandList.Location = New System.Drawing.Point(0, 0)
        Me.tvCommandList.Name = "tvCommandList"
        Me.tvCommandList.ShowRootLines = False
        Me.tvCommandList.Size = New System.Drawing.Size(459, 86)
        Me.tvCommandList.TabIndex = 1
        '
        'panelPluginFind
        '
        Me.panelPluginFind.Controls.Add(Me.ToolStrip3)
        Me.panelPluginFind.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panelPluginFind.Location = New System.Drawing.Point(0, 86)
        Me.panelPluginFind.Name = "panelPluginFind"
        Me.panelPluginFind.Size = New System.Drawing.Size(459, 31)
        Me.panelPluginFind.TabIndex = 3
        '
        'ToolStrip3
        '
        Me.ToolStrip3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ToolStrip3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator5, Me.ToolStripLabel2, Me.tsPluginFind, Me.ToolStripSeparator19, Me.tsPluginDoFind, Me.ToolStripSeparator47})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(459, 31)
        Me.ToolStrip3.TabIndex = 3
        Me.ToolStrip3.Text = "ToolStrip1"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 31)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(36, 28)
        Me.ToolStripLabel2.Text = "Find :"
        '
        'tsPluginFind
        '
        Me.tsPluginFind.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tsPluginFind.Name = "tsPluginFind"
        Me.tsPluginFind.Size = New System.Drawing.Size(175, 31)
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(6, 31)
        '
        'tsPluginDoFind
        '
        Me.tsPluginDoFind.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsPluginDoFind.Image = CType(resources.GetObject("tsPluginDoFind.Image"), System.Drawing.Image)
        Me.tsPluginDoFind.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsPluginDoFind.Name = "tsPluginDoFind"
        Me.tsPluginDoFind.Size = New System.Drawing.Size(23, 28)
        Me.tsPluginDoFind.ToolTipText = "Find Next"
        '
        'ToolStripSeparator47
        '
        Me.ToolStripSeparator47.Name = "ToolStripSeparator47"
        Me.ToolStripSeparator47.Size = New System.Drawing.Size(6, 31)
        '
        'dockPageNavigator
        '
        Me.dockPageNavigator.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.dockPageNavigator.Controls.Add(Me.diaOverview)
        Me.dockPageNavigator.Flags = 65534
        Me.dockPageNavigator.LastVisibleSet = True
        Me.dockPageNavigator.MinimumSize = New System.Drawing.Size(50, 50)
        Me.dockPageNavigator.Name = "dockPageNavigator"
        Me.dockPageNavigator.Size = New System.Drawing.Size(459, 117)
        Me.dockPageNavigator.Text = "Quick Navigator"
        Me.dockPageNavigator.TextDescription = ""
        Me.dockPageNavigator.TextTitle = ""
        Me.dockPageNavigator.ToolTipTitle = "Page ToolTip"
        Me.dockPageNavigator.UniqueName = "AE4FF13CA45E4F0A8C9642EC697367FA"
        '
        'diaOverview
        '
        Me.diaOverview.BackColor = System.Drawing.SystemColors.ControlDark
        Me.diaOverview.DiagramView = Me.dvWorkflow
        Me.diaOverview.DisplayShadows = False
        Me.diaOverview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.diaOverview.FitAll = True
        Me.diaOverview.Location = New System.Drawing.Point(0, 0)
        Me.diaOverview.Name = "diaOverview"
        Me.diaOverview.ScaleFactor = 10.33868!
        Me.diaOverview.Size = New System.Drawing.Size(459, 117)
        Me.diaOverview.TabIndex = 1
        Me.diaOverview.Text = "Diagram Navigator"
        '
        'dockPageWorkflowInfo
        '
        Me.dockPageWorkflowInfo.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.dockPageWorkflowInfo.Controls.Add(Me.rtWorkflowInfo)
        Me.dockPageWorkflowInfo.Flags = 65534
        Me.dockPageWorkflowInfo.LastVisibleSet = True
        Me.dockPageWorkflowInfo.MinimumSize = New System.Drawing.Size(50, 50)
        Me.dockPageWorkflowInfo.Name = "dockPageWorkflowInfo"
        Me.dockPageWorkflowInfo.Size = New System.Drawing.Size(536, 123)
        Me.dockPageWorkflowInfo.Text = "Workflow Info"
        Me.dockPageWorkflowInfo.TextDescription = ""
        Me.dockPageWorkflowInfo.TextTitle = ""
        Me.dockPageWorkflowInfo.ToolTipTitle = "Page ToolTip"
        Me.dockPageWorkflowInfo.UniqueName = "9D821088BA844A19D6ABDD50823D9BD5"
        '
        'rtWorkflowInfo
        '
        Me.rtWorkflowInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtWorkflowInfo.Document = Document1
        Me.rtWorkflowInfo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtWorkflowInfo.IndentationGuidesVisible = False
        Me.rtWorkflowInfo.IndicatorMarginVisible = False
        Me.rtWorkflowInfo.Location = New System.Drawing.Point(0, 0)
        Me.rtWorkflowInfo.Name = "rtWorkflowInfo"
        VisualStudio2005SyntaxEditorRenderer1.ResetAllPropertiesOnSystemColorChange = False
        Me.rtWorkflowInfo.Renderer = VisualStudio2005SyntaxEditorRenderer1
        Me.rtWorkflowInfo.ScrollBarType = CType(3, ActiproSoftware.SyntaxEditor.ScrollBarType)
        Me.rtWorkflowInfo.SelectionMarginWidth = 5
        Me.rtWorkflowInfo.Size = New System.Drawing.Size(536, 123)
        Me.rtWorkflowInfo.SplitType = CType(0, ActiproSoftware.SyntaxEditor.SyntaxEditorSplitType)
        Me.rtWorkflowInfo.TabIndex = 0
        Me.rtWorkflowInfo.WordWrap = CType(3, ActiproSoftware.SyntaxEditor.WordWrapType)
        '
        'dockPageProperties
        '
        Me.dockPageProperties.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.dockPageProperties.Controls.Add(Me.PropertyGridCommand)
        Me.dockPageProperties.Flags = 65534
        Me.dockPageProperties.LastVisibleSet = True
        Me.dockPageProperties.MinimumSize = New System.Drawing.Size(50, 50)
        Me.dockPageProperties.Name = "dockPageProperties"
        Me.dockPageProperties.Size = New System.Drawing.Size(536, 86)
        Me.dockPageProperties.Text = "Properties"
        Me.dockPageProperties.TextDescription = ""
        Me.dockPageProperties.TextTitle = ""
        Me.dockPageProperties.ToolTipTitle = "Page ToolTip"
        Me.dockPageProperties.UniqueName = "B4AD4CB3FB6B41486885B064A0F2417D"
        '
        'PropertyGridCommand
        '
        Me.PropertyGridCommand.CategoryForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.PropertyGridCommand.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PropertyGridCommand.LineColor = System.Drawing.SystemColors.ControlDark
        Me.PropertyGridCommand.Location = New System.Drawing.Point(0, 0)
        Me.PropertyGridCommand.Name = "PropertyGridCommand"
        Me.PropertyGridCommand.PropertySort = System.Windows.Forms.PropertySort.Alphabetical
        Me.PropertyGridCommand.Size = New System.Drawing.Size(536, 86)
        Me.PropertyGridCommand.TabIndex = 0
        '
        'myDockableWorkspace2
        '
        Me.myDockableWorkspace2.AutoHiddenHost = False
        Me.myDockableWorkspace2.CompactFlags = CType(((ComponentFactory.Krypton.Workspace.CompactFlags.RemoveEmptyCells Or ComponentFactory.Krypton.Workspace.CompactFlags.RemoveEmptySequences) Or ComponentFactory.Krypton.Workspace.CompactFlags.PromoteLeafs), ComponentFactory.Krypton.Workspace.CompactFlags)
        Me.myDockableWorkspace2.Location = New System.Drawing.Point(189, 21)
        Me.myDockableWorkspace2.Name = "myDockableWorkspace2"
        Me.myDockableWorkspace2.Root.UniqueName = "C4DD212DC92B4993F5B7777DE9C004CF"
        Me.myDockableWorkspace2.Root.WorkspaceControl = Me.myDockableWorkspace2
        Me.myDockableWorkspace2.SeparatorStyle = ComponentFactory.Krypton.Toolkit.SeparatorStyle.HighProfile
        Me.myDockableWorkspace2.ShowMaximizeButton = False
        Me.myDockableWorkspace2.Size = New System.Drawing.Size(146, 144)
        Me.myDockableWorkspace2.StateCommon.Back.Color1 = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.myDockableWorkspace2.TabIndex = 0
        Me.myDockableWorkspace2.TabStop = True
        Me.myDockableWorkspace2.Visible = False
        '
        'tsWorkflow
        '
        Me.tsWorkflow.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.tsWorkflow.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsWorkflow.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator27, Me.tsWorkflowArrange, Me.tsWorkflowArrangeLR, Me.ToolStripSeparator22, Me.tsWorkflowTop, Me.tsWorkflowBack, Me.ToolStripSeparator32, Me.tsWorkflowExport, Me.ToolStripSeparator15, Me.tsWorkflowPrint, Me.ToolStripSeparator23, Me.tsWorkflowClearScript, Me.tsWorkflowRefresh, Me.tsWorkflowDrawCommentBoxes, Me.ToolStripSeparator25, Me.tsWorkflowPresetDatabases, Me.tsWorkflowQueryDatabase, Me.tsWorkflowSepDatabase})
        Me.tsWorkflow.Location = New System.Drawing.Point(0, 0)
        Me.tsWorkflow.Name = "tsWorkflow"
        Me.tsWorkflow.Size = New System.Drawing.Size(744, 25)
        Me.tsWorkflow.TabIndex = 4
        Me.tsWorkflow.Text = "ToolStrip1"
        '
        'ToolStripSeparator27
        '
        Me.ToolStripSeparator27.Name = "ToolStripSeparator27"
        Me.ToolStripSeparator27.Size = New System.Drawing.Size(6, 25)
        '
        'tsWorkflowArrange
        '
        Me.tsWorkflowArrange.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsWorkflowArrange.Image = CType(resources.GetObject("tsWorkflowArrange.Image"), System.Drawing.Image)
        Me.tsWorkflowArrange.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsWorkflowArrange.Name = "tsWorkflowArrange"
        Me.tsWorkflowArrange.Size = New System.Drawing.Size(23, 22)
        Me.tsWorkflowArrange.Text = "ToolStripButton1"
        Me.tsWorkflowArrange.ToolTipText = "Arrange Diagram Top to Bottom"
        '
        'tsWorkflowArrangeLR
        '
        Me.tsWorkflowArrangeLR.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsWorkflowArrangeLR.Image = CType(resources.GetObject("tsWorkflowArrangeLR.Image"), System.Drawing.Image)
        Me.tsWorkflowArrangeLR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsWorkflowArrangeLR.Name = "tsWorkflowArrangeLR"
        Me.tsWorkflowArrangeLR.Size = New System.Drawing.Size(23, 22)
        Me.tsWorkflowArrangeLR.Text = "ToolStripButton1"
        Me.tsWorkflowArrangeLR.ToolTipText = "Arrange Diagram Left to Right"
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.ToolStripSeparator22.Size = New System.Drawing.Size(6, 25)
        '
        'tsWorkflowTop
        '
        Me.tsWorkflowTop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsWorkflowTop.Enabled = False
        Me.tsWorkflowTop.Image = CType(resources.GetObject("tsWorkflowTop.Image"), System.Drawing.Image)
        Me.tsWorkflowTop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsWorkflowTop.Name = "tsWorkflowTop"
        Me.tsWorkflowTop.Size = New System.Drawing.Size(23, 22)
        Me.tsWorkflowTop.Text = "ToolStripButton1"
        Me.tsWorkflowTop.ToolTipText = "Bring to front"
        '
        'tsWorkflowBack
        '
        Me.tsWorkflowBack.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsWorkflowBack.Enabled = False
        Me.tsWorkflowBack.Image = CType(resources.GetObject("tsWorkflowBack.Image"), System.Drawing.Image)
        Me.tsWorkflowBack.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsWorkflowBack.Name = "tsWorkflowBack"
        Me.tsWorkflowBack.Size = New System.Drawing.Size(23, 22)
        Me.tsWorkflowBack.Text = "ToolStripButton1"
        Me.tsWorkflowBack.ToolTipText = "Send to back"
        '
        'ToolStripSeparator32
        '
        Me.ToolStripSeparator32.Name = "ToolStripSeparator32"
        Me.ToolStripSeparator32.Size = New System.Drawing.Size(6, 25)
        '
        'tsWorkflowExport
        '
        Me.tsWorkflowExport.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsWorkflowExport2DXF, Me.tsWorkflowExport2PDF, Me.tsWorkflowExport2SVG, Me.tsWorkflowExport2Visio})
        Me.tsWorkflowExport.Image = CType(resources.GetObject("tsWorkflowExport.Image"), System.Drawing.Image)
        Me.tsWorkflowExport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsWorkflowExport.Name = "tsWorkflowExport"
        Me.tsWorkflowExport.Size = New System.Drawing.Size(73, 22)
        Me.tsWorkflowExport.Text = "Export"
        Me.tsWorkflowExport.ToolTipText = "Export Diagram"
        '
        'tsWorkflowExport2DXF
        '
        Me.tsWorkflowExport2DXF.Image = CType(resources.GetObject("tsWorkflowExport2DXF.Image"), System.Drawing.Image)
        Me.tsWorkflowExport2DXF.Name = "tsWorkflowExport2DXF"
        Me.tsWorkflowExport2DXF.Size = New System.Drawing.Size(99, 22)
        Me.tsWorkflowExport2DXF.Text = "DXF"
        Me.tsWorkflowExport2DXF.ToolTipText = "Export Diagram to DXF"
        '
        'tsWorkflowExport2PDF
        '
        Me.tsWorkflowExport2PDF.Image = CType(resources.GetObject("tsWorkflowExport2PDF.Image"), System.Drawing.Image)
        Me.tsWorkflowExport2PDF.Name = "tsWorkflowExport2PDF"
        Me.tsWorkflowExport2PDF.Size = New System.Drawing.Size(99, 22)
    End Sub

End Class
