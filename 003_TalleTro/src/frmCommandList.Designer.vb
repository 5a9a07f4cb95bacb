<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandList
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommandList))
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.KryptonSplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.tvCommandList = New System.Windows.Forms.TreeView()
        Me.panelPluginFind = New System.Windows.Forms.Panel()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.tsPluginFind = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsPluginDoFind = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator47 = New System.Windows.Forms.ToolStripSeparator()
        Me.diaOverview = New MindFusion.Diagramming.WinForms.Overview()
        Me.dvWorkflow = New MindFusion.Diagramming.WinForms.DiagramView()
        Me.cmDiagram = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuWorkflowProperties = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWorkflowSP1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuWorkflowEnable = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWorkflowDisable = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuWorkflowCut = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWorkflowCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWorkflowPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWorkflowSP2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuWorkflowRename = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWorkflowEditComment = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWorkflowArrangeFromHere = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWorkflowArrangeTB = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWorkflowArrangeBT = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWorkflowArrangeLR = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWorkflowArrangeRL = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmDiagramColor = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmDiagramColorBlue = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmDiagramColorGray = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmDiagramColorGreen = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmDiagramColorRed = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmDiagramColorYellow = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmDiagramAlignment = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmAlignHorizontal = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmAlignHorLeft = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmAlignHorRight = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmAlignHorCenter = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmAlignVertical = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmAlignVerTop = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmAlignVerBottom = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmAlignVerCenter = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWorkflowSP3 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmWorkflowDrawCommentbox = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWorkflowSP4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuWorkflowClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.diaWorkflow = New MindFusion.Diagramming.Diagram()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.tmrDiagram = New System.Windows.Forms.Timer(Me.components)
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.KryptonSplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonSplitContainer1.Panel1.SuspendLayout()
        Me.KryptonSplitContainer1.Panel2.SuspendLayout()
        Me.KryptonSplitContainer1.SuspendLayout()
        Me.panelPluginFind.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.cmDiagram.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.Panel1)
        Me.KryptonPanel.Controls.Add(Me.Panel2)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelAlternate
        Me.KryptonPanel.Size = New System.Drawing.Size(964, 661)
        Me.KryptonPanel.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.KryptonSplitContainer1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(964, 611)
        Me.Panel1.TabIndex = 11
        '
        'KryptonSplitContainer1
        '
        Me.KryptonSplitContainer1.Cursor = System.Windows.Forms.Cursors.Default
        Me.KryptonSplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonSplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.KryptonSplitContainer1.Name = "KryptonSplitContainer1"
        '
        'KryptonSplitContainer1.Panel1
        '
        Me.KryptonSplitContainer1.Panel1.Controls.Add(Me.tvCommandList)
        Me.KryptonSplitContainer1.Panel1.Controls.Add(Me.panelPluginFind)
        Me.KryptonSplitContainer1.Panel1.Controls.Add(Me.diaOverview)
        '
        'KryptonSplitContainer1.Panel2
        '
        Me.KryptonSplitContainer1.Panel2.Controls.Add(Me.dvWorkflow)
        Me.KryptonSplitContainer1.Size = New System.Drawing.Size(962, 609)
        Me.KryptonSplitContainer1.SplitterDistance = 223
        Me.KryptonSplitContainer1.TabIndex = 10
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
        Me.tvCommandList.Size = New System.Drawing.Size(223, 379)
        Me.tvCommandList.TabIndex = 8
        '
        'panelPluginFind
        '
        Me.panelPluginFind.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelPluginFind.Controls.Add(Me.ToolStrip3)
        Me.panelPluginFind.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panelPluginFind.Location = New System.Drawing.Point(0, 379)
        Me.panelPluginFind.Name = "panelPluginFind"
        Me.panelPluginFind.Size = New System.Drawing.Size(223, 31)
        Me.panelPluginFind.TabIndex = 9
        '
        'ToolStrip3
        '
        Me.ToolStrip3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip3.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.World)
        Me.ToolStrip3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator5, Me.ToolStripLabel2, Me.tsPluginFind, Me.ToolStripSeparator19, Me.tsPluginDoFind, Me.ToolStripSeparator47})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(221, 29)
        Me.ToolStrip3.TabIndex = 3
        Me.ToolStrip3.Text = "ToolStrip1"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 29)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(36, 26)
        Me.ToolStripLabel2.Text = "Find :"
        '
        'tsPluginFind
        '
        Me.tsPluginFind.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tsPluginFind.Name = "tsPluginFind"
        Me.tsPluginFind.Size = New System.Drawing.Size(175, 23)
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(6, 29)
        '
        'tsPluginDoFind
        '
        Me.tsPluginDoFind.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsPluginDoFind.Image = CType(resources.GetObject("tsPluginDoFind.Image"), System.Drawing.Image)
        Me.tsPluginDoFind.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsPluginDoFind.Name = "tsPluginDoFind"
        Me.tsPluginDoFind.Size = New System.Drawing.Size(23, 20)
        Me.tsPluginDoFind.ToolTipText = "Find Next"
        '
        'ToolStripSeparator47
        '
        Me.ToolStripSeparator47.Name = "ToolStripSeparator47"
        Me.ToolStripSeparator47.Size = New System.Drawing.Size(6, 29)
        '
        'diaOverview
        '
        Me.diaOverview.BackColor = System.Drawing.SystemColors.ControlDark
        Me.diaOverview.DiagramView = Me.dvWorkflow
        Me.diaOverview.DisplayShadows = False
        Me.diaOverview.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.diaOverview.FitAll = True
        Me.diaOverview.Location = New System.Drawing.Point(0, 410)
        Me.diaOverview.Name = "diaOverview"
        Me.diaOverview.ScaleFactor = 17.64706!
        Me.diaOverview.Size = New System.Drawing.Size(223, 199)
        Me.diaOverview.TabIndex = 10
        Me.diaOverview.Text = "Diagram Navigator"
        '
        'dvWorkflow
        '
        Me.dvWorkflow.AllowDrop = True
        Me.dvWorkflow.BackColor = System.Drawing.SystemColors.Control
        Me.dvWorkflow.Behavior = MindFusion.Diagramming.Behavior.LinkShapes
        Me.dvWorkflow.ContextMenuStrip = Me.cmDiagram
        Me.dvWorkflow.ControlHandlesStyle = MindFusion.Diagramming.HandlesStyle.HatchHandles
        Me.dvWorkflow.ControlMouseAction = MindFusion.Diagramming.ControlMouseAction.ForwardEvents
        Me.dvWorkflow.DelKeyAction = MindFusion.Diagramming.DelKeyAction.DeleteSelectedItems
        Me.dvWorkflow.Diagram = Me.diaWorkflow
        Me.dvWorkflow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dvWorkflow.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dvWorkflow.InplaceEditAcceptOnEnter = True
        Me.dvWorkflow.Location = New System.Drawing.Point(0, 0)
        Me.dvWorkflow.MiddleButtonActions = MindFusion.Diagramming.MouseButtonActions.None
        Me.dvWorkflow.ModificationStart = MindFusion.Diagramming.ModificationStart.SelectedOnly
        Me.dvWorkflow.Name = "dvWorkflow"
        Me.dvWorkflow.PreviewOptions.DisplayPrintDialog = True
        Me.dvWorkflow.RightButtonActions = MindFusion.Diagramming.MouseButtonActions.Pan
        Me.dvWorkflow.Size = New System.Drawing.Size(735, 609)
        Me.dvWorkflow.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality
        Me.dvWorkflow.TabIndex = 7
        Me.dvWorkflow.TextRenderingHint = System.Drawing.Text.TextRenderingHint.ClearTypeGridFit
        '
        'cmDiagram
        '
        Me.cmDiagram.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmDiagram.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuWorkflowProperties, Me.mnuWorkflowSP1, Me.mnuWorkflowEnable, Me.mnuWorkflowDisable, Me.ToolStripSeparator6, Me.mnuWorkflowCut, Me.mnuWorkflowCopy, Me.mnuWorkflowPaste, Me.mnuWorkflowSP2, Me.mnuWorkflowRename, Me.mnuWorkflowEditComment, Me.mnuWorkflowArrangeFromHere, Me.cmDiagramColor, Me.cmDiagramAlignment, Me.mnuWorkflowSP3, Me.cmWorkflowDrawCommentbox, Me.mnuWorkflowSP4, Me.mnuWorkflowClear})
        Me.cmDiagram.Name = "cmWorkflowItem"
        Me.cmDiagram.Size = New System.Drawing.Size(189, 320)
        '
        'mnuWorkflowProperties
        '
        Me.mnuWorkflowProperties.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.World)
        Me.mnuWorkflowProperties.Image = My.Resources.Resources.prefs_16xp
        Me.mnuWorkflowProperties.Name = "mnuWorkflowProperties"
        Me.mnuWorkflowProperties.Size = New System.Drawing.Size(188, 22)
        Me.mnuWorkflowProperties.Text = "Properties"
        '
        'mnuWorkflowSP1
        '
        Me.mnuWorkflowSP1.Name = "mnuWorkflowSP1"
        Me.mnuWorkflowSP1.Size = New System.Drawing.Size(185, 6)
        '
        'mnuWorkflowEnable
        '
        Me.mnuWorkflowEnable.Image = CType(resources.GetObject("mnuWorkflowEnable.Image"), System.Drawing.Image)
        Me.mnuWorkflowEnable.Name = "mnuWorkflowEnable"
        Me.mnuWorkflowEnable.Size = New System.Drawing.Size(188, 22)
        Me.mnuWorkflowEnable.Text = "Enable"
        '
        'mnuWorkflowDisable
        '
        Me.mnuWorkflowDisable.Image = CType(resources.GetObject("mnuWorkflowDisable.Image"), System.Drawing.Image)
        Me.mnuWorkflowDisable.Name = "mnuWorkflowDisable"
        Me.mnuWorkflowDisable.Size = New System.Drawing.Size(188, 22)
        Me.mnuWorkflowDisable.Text = "Disable"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(185, 6)
        '
        'mnuWorkflowCut
        '
        Me.mnuWorkflowCut.Enabled = False
        Me.mnuWorkflowCut.Image = CType(resources.GetObject("mnuWorkflowCut.Image"), System.Drawing.Image)
        Me.mnuWorkflowCut.Name = "mnuWorkflowCut"
        Me.mnuWorkflowCut.Size = New System.Drawing.Size(188, 22)
        Me.mnuWorkflowCut.Text = "Cut"
        '
        'mnuWorkflowCopy
        '
        Me.mnuWorkflowCopy.Enabled = False
        Me.mnuWorkflowCopy.Image = CType(resources.GetObject("mnuWorkflowCopy.Image"), System.Drawing.Image)
        Me.mnuWorkflowCopy.Name = "mnuWorkflowCopy"
        Me.mnuWorkflowCopy.Size = New System.Drawing.Size(188, 22)
        Me.mnuWorkflowCopy.Text = "Copy"
        '
        'mnuWorkflowPaste
        '
        Me.mnuWorkflowPaste.Image = CType(resources.GetObject("mnuWorkflowPaste.Image"), System.Drawing.Image)
        Me.mnuWorkflowPaste.Name = "mnuWorkflowPaste"
        Me.mnuWorkflowPaste.Size = New System.Drawing.Size(188, 22)
        Me.mnuWorkflowPaste.Text = "Paste"
        '
        'mnuWorkflowSP2
        '
        Me.mnuWorkflowSP2.Name = "mnuWorkflowSP2"
        Me.mnuWorkflowSP2.Size = New System.Drawing.Size(185, 6)
        '
        'mnuWorkflowRename
        '
        Me.mnuWorkflowRename.Image = CType(resources.GetObject("mnuWorkflowRename.Image"), System.Drawing.Image)
        Me.mnuWorkflowRename.Name = "mnuWorkflowRename"
        Me.mnuWorkflowRename.Size = New System.Drawing.Size(188, 22)
        Me.mnuWorkflowRename.Text = "Rename"
        '
        'mnuWorkflowEditComment
        '
        Me.mnuWorkflowEditComment.Image = CType(resources.GetObject("mnuWorkflowEditComment.Image"), System.Drawing.Image)
        Me.mnuWorkflowEditComment.Name = "mnuWorkflowEditComment"
        Me.mnuWorkflowEditComment.Size = New System.Drawing.Size(188, 22)
        Me.mnuWorkflowEditComment.Text = "Edit Tooltip"
        '
        'mnuWorkflowArrangeFromHere
        '
        Me.mnuWorkflowArrangeFromHere.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuWorkflowArrangeTB, Me.mnuWorkflowArrangeBT, Me.mnuWorkflowArrangeLR, Me.mnuWorkflowArrangeRL})
        Me.mnuWorkflowArrangeFromHere.Name = "mnuWorkflowArrangeFromHere"
        Me.mnuWorkflowArrangeFromHere.Size = New System.Drawing.Size(188, 22)
        Me.mnuWorkflowArrangeFromHere.Text = "Arrange From Here"
        '
        'mnuWorkflowArrangeTB
        '
        Me.mnuWorkflowArrangeTB.Name = "mnuWorkflowArrangeTB"
        Me.mnuWorkflowArrangeTB.Size = New System.Drawing.Size(151, 22)
        Me.mnuWorkflowArrangeTB.Text = "Top to Bottom"
        '
        'mnuWorkflowArrangeBT
        '
        Me.mnuWorkflowArrangeBT.Name = "mnuWorkflowArrangeBT"
        Me.mnuWorkflowArrangeBT.Size = New System.Drawing.Size(151, 22)
        Me.mnuWorkflowArrangeBT.Text = "Bottom to Top"
        '
        'mnuWorkflowArrangeLR
        '
        Me.mnuWorkflowArrangeLR.Name = "mnuWorkflowArrangeLR"
        Me.mnuWorkflowArrangeLR.Size = New System.Drawing.Size(151, 22)
        Me.mnuWorkflowArrangeLR.Text = "Left to Right"
        '
        'mnuWorkflowArrangeRL
        '
        Me.mnuWorkflowArrangeRL.Name = "mnuWorkflowArrangeRL"
        Me.mnuWorkflowArrangeRL.Size = New System.Drawing.Size(151, 22)
        Me.mnuWorkflowArrangeRL.Text = "Right to Left"
        '
        'cmDiagramColor
        '
        Me.cmDiagramColor.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmDiagramColorBlue, Me.cmDiagramColorGray, Me.cmDiagramColorGreen, Me.cmDiagramColorRed, Me.cmDiagramColorYellow})
        Me.cmDiagramColor.Name = "cmDiagramColor"
        Me.cmDiagramColor.Size = New System.Drawing.Size(188, 22)
        Me.cmDiagramColor.Text = "Set Color"
        Me.cmDiagramColor.Visible = False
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
        Me.cmDiagramAlignment.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmAlignHorizontal, Me.cmAlignVertical})
        Me.cmDiagramAlignment.Name = "cmDiagramAlignment"
        Me.cmDiagramAlignment.Size = New System.Drawing.Size(188, 22)
        Me.cmDiagramAlignment.Text = "Text Alignment"
        Me.cmDiagramAlignment.Visible = False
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
        'mnuWorkflowSP3
        '
        Me.mnuWorkflowSP3.Name = "mnuWorkflowSP3"
        Me.mnuWorkflowSP3.Size = New System.Drawing.Size(185, 6)
        Me.mnuWorkflowSP3.Visible = False
        '
        'cmWorkflowDrawCommentbox
        '
        Me.cmWorkflowDrawCommentbox.CheckOnClick = True
        Me.cmWorkflowDrawCommentbox.Image = CType(resources.GetObject("cmWorkflowDrawCommentbox.Image"), System.Drawing.Image)
        Me.cmWorkflowDrawCommentbox.Name = "cmWorkflowDrawCommentbox"
        Me.cmWorkflowDrawCommentbox.Size = New System.Drawing.Size(188, 22)
        Me.cmWorkflowDrawCommentbox.Text = "Draw CommentBoxes"
        Me.cmWorkflowDrawCommentbox.Visible = False
        '
        'mnuWorkflowSP4
        '
        Me.mnuWorkflowSP4.Name = "mnuWorkflowSP4"
        Me.mnuWorkflowSP4.Size = New System.Drawing.Size(185, 6)
        '
        'mnuWorkflowClear
        '
        Me.mnuWorkflowClear.Image = CType(resources.GetObject("mnuWorkflowClear.Image"), System.Drawing.Image)
        Me.mnuWorkflowClear.Name = "mnuWorkflowClear"
        Me.mnuWorkflowClear.Size = New System.Drawing.Size(188, 22)
        Me.mnuWorkflowClear.Text = "Clear Script"
        '
        'diaWorkflow
        '
        Me.diaWorkflow.AllowLinksRepeat = False
        Me.diaWorkflow.AllowSelfLoops = False
        Me.diaWorkflow.BackBrush = CType(New MindFusion.Drawing.SolidBrush("#FFF5F5F5"), MindFusion.Drawing.Brush)
        Me.diaWorkflow.EnableEmbossEffects = True
        Me.diaWorkflow.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.diaWorkflow.GridSizeX = 5.0!
        Me.diaWorkflow.GridSizeY = 5.0!
        Me.diaWorkflow.HitTestPriority = MindFusion.Diagramming.HitTestPriority.NodesBeforeLinks
        Me.diaWorkflow.LinkBaseShapeSize = 4.0!
        Me.diaWorkflow.LinkHeadShape = Nothing
        Me.diaWorkflow.LinkHeadShapeSize = 4.0!
        Me.diaWorkflow.LinkIntermediateShapeSize = 4.0!
        Me.diaWorkflow.ShadowOffsetX = 0.0!
        Me.diaWorkflow.ShadowOffsetY = 0.0!
        Me.diaWorkflow.ShadowsStyle = MindFusion.Diagramming.ShadowsStyle.None
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.cmdOk)
        Me.Panel2.Controls.Add(Me.cmdCancel)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 611)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(964, 50)
        Me.Panel2.TabIndex = 12
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(12, 13)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(780, 25)
        Me.cmdOk.TabIndex = 5
        Me.cmdOk.Values.Text = "&Ok"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(798, 13)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(154, 25)
        Me.cmdCancel.TabIndex = 6
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'tmrDiagram
        '
        Me.tmrDiagram.Interval = 50
        '
        'frmCommandList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(964, 661)
        Me.Controls.Add(Me.KryptonPanel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmCommandList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Script"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.KryptonSplitContainer1.Panel1.ResumeLayout(False)
        Me.KryptonSplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.KryptonSplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonSplitContainer1.ResumeLayout(False)
        Me.panelPluginFind.ResumeLayout(False)
        Me.panelPluginFind.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.cmDiagram.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents diaWorkflow As MindFusion.Diagramming.Diagram
    Friend WithEvents dvWorkflow As MindFusion.Diagramming.WinForms.DiagramView
    Friend WithEvents tvCommandList As System.Windows.Forms.TreeView
    Friend WithEvents tmrDiagram As System.Windows.Forms.Timer
    Friend WithEvents cmDiagram As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuWorkflowProperties As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWorkflowSP1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuWorkflowEnable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWorkflowDisable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuWorkflowCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWorkflowCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWorkflowPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWorkflowSP2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuWorkflowRename As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWorkflowEditComment As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWorkflowArrangeFromHere As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWorkflowArrangeTB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWorkflowArrangeBT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWorkflowArrangeLR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWorkflowArrangeRL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmDiagramColor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmDiagramColorBlue As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmDiagramColorGray As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmDiagramColorGreen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmDiagramColorRed As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmDiagramColorYellow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmDiagramAlignment As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmAlignHorizontal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmAlignHorLeft As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmAlignHorRight As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmAlignHorCenter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmAlignVertical As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmAlignVerTop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmAlignVerBottom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmAlignVerCenter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWorkflowSP3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmWorkflowDrawCommentbox As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWorkflowSP4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuWorkflowClear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KryptonSplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents panelPluginFind As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsPluginFind As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsPluginDoFind As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator47 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents diaOverview As MindFusion.Diagramming.WinForms.Overview
End Class
