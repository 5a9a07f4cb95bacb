<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmManageDatabases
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmManageDatabases))
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.KryptonGroup1 = New ComponentFactory.Krypton.Toolkit.KryptonGroup()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.navDatabases = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.pageDatabases = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.listDatabases = New ComponentOwl.BetterListView.BetterListView()
        Me.BetterListViewColumnHeader5 = New ComponentOwl.BetterListView.BetterListViewColumnHeader()
        Me.BetterListViewColumnHeader6 = New ComponentOwl.BetterListView.BetterListViewColumnHeader()
        Me.cmMain = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmProperties = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmRename = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmTestConnection = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.pageShared = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.listShared = New ComponentOwl.BetterListView.BetterListView()
        Me.BetterListViewColumnHeader2 = New ComponentOwl.BetterListView.BetterListViewColumnHeader()
        Me.BetterListViewColumnHeader4 = New ComponentOwl.BetterListView.BetterListViewColumnHeader()
        Me.pageInternal = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.listSystem = New ComponentOwl.BetterListView.BetterListView()
        Me.BetterListViewColumnHeader1 = New ComponentOwl.BetterListView.BetterListViewColumnHeader()
        Me.BetterListViewColumnHeader3 = New ComponentOwl.BetterListView.BetterListViewColumnHeader()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmdWEBsaveAll = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdAdd = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdLOGGINGsaveAll = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdRemove = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdClear = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.tsVariables = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsCleanDatabases = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator44 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsClear = New System.Windows.Forms.ToolStripSeparator()
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.KryptonGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroup1.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonGroup1.Panel.SuspendLayout()
        Me.KryptonGroup1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.navDatabases, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navDatabases.SuspendLayout()
        CType(Me.pageDatabases, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageDatabases.SuspendLayout()
        CType(Me.listDatabases, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmMain.SuspendLayout()
        CType(Me.pageShared, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageShared.SuspendLayout()
        CType(Me.listShared, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageInternal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageInternal.SuspendLayout()
        CType(Me.listSystem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.tsVariables.SuspendLayout()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.KryptonGroup1)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.Size = New System.Drawing.Size(784, 761)
        Me.KryptonPanel.TabIndex = 0
        '
        'KryptonGroup1
        '
        Me.KryptonGroup1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonGroup1.Location = New System.Drawing.Point(0, 0)
        Me.KryptonGroup1.Name = "KryptonGroup1"
        '
        'KryptonGroup1.Panel
        '
        Me.KryptonGroup1.Panel.Controls.Add(Me.Panel2)
        Me.KryptonGroup1.Panel.Controls.Add(Me.Panel1)
        Me.KryptonGroup1.Panel.Controls.Add(Me.tsVariables)
        Me.KryptonGroup1.Size = New System.Drawing.Size(784, 761)
        Me.KryptonGroup1.TabIndex = 9
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.navDatabases)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 25)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(782, 611)
        Me.Panel2.TabIndex = 10
        '
        'navDatabases
        '
        Me.navDatabases.Bar.ItemSizing = ComponentFactory.Krypton.Navigator.BarItemSizing.SameWidth
        Me.navDatabases.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navDatabases.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navDatabases.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navDatabases.Dock = System.Windows.Forms.DockStyle.Fill
        Me.navDatabases.Location = New System.Drawing.Point(0, 0)
        Me.navDatabases.Name = "navDatabases"
        Me.navDatabases.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.pageDatabases, Me.pageShared, Me.pageInternal})
        Me.navDatabases.SelectedIndex = 0
        Me.navDatabases.Size = New System.Drawing.Size(780, 609)
        Me.navDatabases.TabIndex = 8
        Me.navDatabases.Text = "KryptonNavigator1"
        '
        'pageDatabases
        '
        Me.pageDatabases.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageDatabases.Controls.Add(Me.listDatabases)
        Me.pageDatabases.Flags = 65534
        Me.pageDatabases.LastVisibleSet = True
        Me.pageDatabases.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageDatabases.Name = "pageDatabases"
        Me.pageDatabases.Size = New System.Drawing.Size(778, 582)
        Me.pageDatabases.Text = "Databases"
        Me.pageDatabases.ToolTipTitle = "Page ToolTip"
        Me.pageDatabases.UniqueName = "22D5B730979647BBD9959AE5D00D5EA6"
        '
        'listDatabases
        '
        Me.listDatabases.AllowedDragEffects = System.Windows.Forms.DragDropEffects.None
        Me.listDatabases.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.listDatabases.Columns.Add(Me.BetterListViewColumnHeader5)
        Me.listDatabases.Columns.Add(Me.BetterListViewColumnHeader6)
        Me.listDatabases.ContextMenuStrip = Me.cmMain
        Me.listDatabases.Dock = System.Windows.Forms.DockStyle.Fill
        Me.listDatabases.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.listDatabases.FontGroups = New System.Drawing.Font("Consolas", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.listDatabases.GridLines = ComponentOwl.BetterListView.BetterListViewGridLines.Both
        Me.listDatabases.HideSelectionMode = ComponentOwl.BetterListView.BetterListViewHideSelectionMode.AlwaysHidden
        Me.listDatabases.HScrollBarDisplayMode = ComponentOwl.BetterListView.BetterListViewScrollBarDisplayMode.Never
        Me.listDatabases.ImageList = Me.ImageList1
        Me.listDatabases.Location = New System.Drawing.Point(0, 0)
        Me.listDatabases.Name = "listDatabases"
        Me.listDatabases.Size = New System.Drawing.Size(778, 582)
        Me.listDatabases.TabIndex = 9
        Me.listDatabases.VScrollBarDisplayMode = ComponentOwl.BetterListView.BetterListViewScrollBarDisplayMode.Always
        '
        'BetterListViewColumnHeader5
        '
        Me.BetterListViewColumnHeader5.Name = "BetterListViewColumnHeader5"
        Me.BetterListViewColumnHeader5.Text = "Database"
        Me.BetterListViewColumnHeader5.Width = 415
        '
        'BetterListViewColumnHeader6
        '
        Me.BetterListViewColumnHeader6.Name = "BetterListViewColumnHeader6"
        Me.BetterListViewColumnHeader6.Text = "Driver"
        Me.BetterListViewColumnHeader6.Width = 150
        '
        'cmMain
        '
        Me.cmMain.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmProperties, Me.ToolStripSeparator1, Me.cmRename, Me.ToolStripSeparator2, Me.cmClear, Me.tsClear, Me.cmTestConnection})
        Me.cmMain.Name = "cmMain"
        Me.cmMain.Size = New System.Drawing.Size(181, 132)
        '
        'cmProperties
        '
        Me.cmProperties.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.cmProperties.Image = My.Resources.Resources.prefs_16xp
        Me.cmProperties.Name = "cmProperties"
        Me.cmProperties.Size = New System.Drawing.Size(180, 22)
        Me.cmProperties.Text = "Properties"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(177, 6)
        '
        'cmRename
        '
        Me.cmRename.Image = CType(resources.GetObject("cmRename.Image"), System.Drawing.Image)
        Me.cmRename.Name = "cmRename"
        Me.cmRename.Size = New System.Drawing.Size(180, 22)
        Me.cmRename.Text = "Rename"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(177, 6)
        '
        'cmTestConnection
        '
        Me.cmTestConnection.Image = CType(resources.GetObject("cmTestConnection.Image"), System.Drawing.Image)
        Me.cmTestConnection.Name = "cmTestConnection"
        Me.cmTestConnection.Size = New System.Drawing.Size(180, 22)
        Me.cmTestConnection.Text = "Test Connection"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "database")
        Me.ImageList1.Images.SetKeyName(1, "internal")
        Me.ImageList1.Images.SetKeyName(2, "pairing")
        Me.ImageList1.Images.SetKeyName(3, "logging")
        Me.ImageList1.Images.SetKeyName(4, "web")
        '
        'pageShared
        '
        Me.pageShared.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageShared.Controls.Add(Me.listShared)
        Me.pageShared.Flags = 65534
        Me.pageShared.LastVisibleSet = True
        Me.pageShared.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageShared.Name = "pageShared"
        Me.pageShared.Size = New System.Drawing.Size(778, 622)
        Me.pageShared.Text = "Shared"
        Me.pageShared.ToolTipTitle = "Page ToolTip"
        Me.pageShared.UniqueName = "42B72D003FF04F717AA040512AC9FCA7"
        '
        'listShared
        '
        Me.listShared.AllowedDragEffects = System.Windows.Forms.DragDropEffects.None
        Me.listShared.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.listShared.Columns.Add(Me.BetterListViewColumnHeader2)
        Me.listShared.Columns.Add(Me.BetterListViewColumnHeader4)
        Me.listShared.ContextMenuStrip = Me.cmMain
        Me.listShared.Dock = System.Windows.Forms.DockStyle.Fill
        Me.listShared.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.listShared.FontGroups = New System.Drawing.Font("Consolas", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.listShared.GridLines = ComponentOwl.BetterListView.BetterListViewGridLines.Both
        Me.listShared.HideSelectionMode = ComponentOwl.BetterListView.BetterListViewHideSelectionMode.AlwaysHidden
        Me.listShared.HScrollBarDisplayMode = ComponentOwl.BetterListView.BetterListViewScrollBarDisplayMode.Never
        Me.listShared.ImageList = Me.ImageList1
        Me.listShared.Location = New System.Drawing.Point(0, 0)
        Me.listShared.Name = "listShared"
        Me.listShared.Size = New System.Drawing.Size(778, 622)
        Me.listShared.TabIndex = 8
        Me.listShared.VScrollBarDisplayMode = ComponentOwl.BetterListView.BetterListViewScrollBarDisplayMode.Always
        '
        'BetterListViewColumnHeader2
        '
        Me.BetterListViewColumnHeader2.Name = "BetterListViewColumnHeader2"
        Me.BetterListViewColumnHeader2.Text = "Database"
        Me.BetterListViewColumnHeader2.Width = 415
        '
        'BetterListViewColumnHeader4
        '
        Me.BetterListViewColumnHeader4.Name = "BetterListViewColumnHeader4"
        Me.BetterListViewColumnHeader4.Text = "Driver"
        Me.BetterListViewColumnHeader4.Width = 100
        '
        'pageInternal
        '
        Me.pageInternal.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageInternal.Controls.Add(Me.listSystem)
        Me.pageInternal.Flags = 65534
        Me.pageInternal.LastVisibleSet = True
        Me.pageInternal.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageInternal.Name = "pageInternal"
        Me.pageInternal.Size = New System.Drawing.Size(778, 622)
        Me.pageInternal.Text = "System"
        Me.pageInternal.ToolTipTitle = "Page ToolTip"
        Me.pageInternal.UniqueName = "0E4C62FD0CB248A23E839F60EB407ECC"
        '
        'listSystem
        '
        Me.listSystem.AllowedDragEffects = System.Windows.Forms.DragDropEffects.None
        Me.listSystem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.listSystem.Columns.Add(Me.BetterListViewColumnHeader1)
        Me.listSystem.Columns.Add(Me.BetterListViewColumnHeader3)
        Me.listSystem.ContextMenuStrip = Me.cmMain
        Me.listSystem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.listSystem.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.listSystem.FontGroups = New System.Drawing.Font("Consolas", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.listSystem.GridLines = ComponentOwl.BetterListView.BetterListViewGridLines.Both
        Me.listSystem.HideSelectionMode = ComponentOwl.BetterListView.BetterListViewHideSelectionMode.AlwaysHidden
        Me.listSystem.HScrollBarDisplayMode = ComponentOwl.BetterListView.BetterListViewScrollBarDisplayMode.Never
        Me.listSystem.ImageList = Me.ImageList1
        Me.listSystem.Location = New System.Drawing.Point(0, 0)
        Me.listSystem.Name = "listSystem"
        Me.listSystem.Size = New System.Drawing.Size(778, 622)
        Me.listSystem.TabIndex = 7
        Me.listSystem.VScrollBarDisplayMode = ComponentOwl.BetterListView.BetterListViewScrollBarDisplayMode.Always
        '
        'BetterListViewColumnHeader1
        '
        Me.BetterListViewColumnHeader1.Name = "BetterListViewColumnHeader1"
        Me.BetterListViewColumnHeader1.Text = "Database"
        Me.BetterListViewColumnHeader1.Width = 415
        '
        'BetterListViewColumnHeader3
        '
        Me.BetterListViewColumnHeader3.Name = "BetterListViewColumnHeader3"
        Me.BetterListViewColumnHeader3.Text = "Driver"
        Me.BetterListViewColumnHeader3.Width = 415
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.cmdWEBsaveAll)
        Me.Panel1.Controls.Add(Me.cmdAdd)
        Me.Panel1.Controls.Add(Me.cmdLOGGINGsaveAll)
        Me.Panel1.Controls.Add(Me.cmdRemove)
        Me.Panel1.Controls.Add(Me.KryptonLabel1)
        Me.Panel1.Controls.Add(Me.cmdCancel)
        Me.Panel1.Controls.Add(Me.cmdOk)
        Me.Panel1.Controls.Add(Me.cmdClear)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 636)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(782, 123)
        Me.Panel1.TabIndex = 9
        '
        'cmdWEBsaveAll
        '
        Me.cmdWEBsaveAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdWEBsaveAll.Location = New System.Drawing.Point(396, 56)
        Me.cmdWEBsaveAll.Name = "cmdWEBsaveAll"
        Me.cmdWEBsaveAll.Size = New System.Drawing.Size(215, 25)
        Me.cmdWEBsaveAll.TabIndex = 8
        Me.cmdWEBsaveAll.Values.Text = "Copy WEB to all configurations"
        '
        'cmdAdd
        '
        Me.cmdAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdAdd.Location = New System.Drawing.Point(11, 56)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(76, 25)
        Me.cmdAdd.TabIndex = 1
        Me.cmdAdd.Values.Text = "Add"
        '
        'cmdLOGGINGsaveAll
        '
        Me.cmdLOGGINGsaveAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdLOGGINGsaveAll.Location = New System.Drawing.Point(175, 56)
        Me.cmdLOGGINGsaveAll.Name = "cmdLOGGINGsaveAll"
        Me.cmdLOGGINGsaveAll.Size = New System.Drawing.Size(215, 25)
        Me.cmdLOGGINGsaveAll.TabIndex = 3
        Me.cmdLOGGINGsaveAll.Values.Text = "Copy LOGGING to all configurations"
        '
        'cmdRemove
        '
        Me.cmdRemove.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdRemove.Enabled = False
        Me.cmdRemove.Location = New System.Drawing.Point(93, 56)
        Me.cmdRemove.Name = "cmdRemove"
        Me.cmdRemove.Size = New System.Drawing.Size(76, 25)
        Me.cmdRemove.TabIndex = 2
        Me.cmdRemove.Values.Text = "Remove"
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(6, 1)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(547, 52)
        Me.KryptonLabel1.TabIndex = 7
        Me.KryptonLabel1.Values.Text = "To prevent databases with the same names across daemons use the following naming " &
    "convention :" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "local database : {instance}_name" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "shared data" &
    "base : shared_name"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(585, 87)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(186, 25)
        Me.cmdCancel.TabIndex = 6
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(11, 87)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(568, 25)
        Me.cmdOk.TabIndex = 5
        Me.cmdOk.Values.Text = "&Ok"
        '
        'cmdClear
        '
        Me.cmdClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClear.Location = New System.Drawing.Point(673, 56)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(98, 25)
        Me.cmdClear.TabIndex = 4
        Me.cmdClear.Values.Text = "Clear"
        '
        'tsVariables
        '
        Me.tsVariables.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.tsVariables.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsVariables.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator9, Me.tsCleanDatabases, Me.ToolStripSeparator44})
        Me.tsVariables.Location = New System.Drawing.Point(0, 0)
        Me.tsVariables.Name = "tsVariables"
        Me.tsVariables.Size = New System.Drawing.Size(782, 25)
        Me.tsVariables.TabIndex = 8
        Me.tsVariables.Text = "ToolStrip1"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 25)
        '
        'tsCleanDatabases
        '
        Me.tsCleanDatabases.Image = CType(resources.GetObject("tsCleanDatabases.Image"), System.Drawing.Image)
        Me.tsCleanDatabases.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsCleanDatabases.Name = "tsCleanDatabases"
        Me.tsCleanDatabases.Size = New System.Drawing.Size(127, 22)
        Me.tsCleanDatabases.Text = "Cleanup Databases"
        Me.tsCleanDatabases.ToolTipText = "Check For Unused Databases"
        '
        'ToolStripSeparator44
        '
        Me.ToolStripSeparator44.Name = "ToolStripSeparator44"
        Me.ToolStripSeparator44.Size = New System.Drawing.Size(6, 25)
        '
        'cmClear
        '
        Me.cmClear.Image = CType(resources.GetObject("cmClear.Image"), System.Drawing.Image)
        Me.cmClear.Name = "cmClear"
        Me.cmClear.Size = New System.Drawing.Size(180, 22)
        Me.cmClear.Text = "Clear"
        '
        'tsClear
        '
        Me.tsClear.Name = "tsClear"
        Me.tsClear.Size = New System.Drawing.Size(177, 6)
        '
        'frmManageDatabases
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(784, 761)
        Me.Controls.Add(Me.KryptonPanel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(550, 600)
        Me.Name = "frmManageDatabases"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Manage Databases"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        CType(Me.KryptonGroup1.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroup1.Panel.ResumeLayout(False)
        Me.KryptonGroup1.Panel.PerformLayout()
        CType(Me.KryptonGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroup1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.navDatabases, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navDatabases.ResumeLayout(False)
        CType(Me.pageDatabases, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageDatabases.ResumeLayout(False)
        CType(Me.listDatabases, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmMain.ResumeLayout(False)
        CType(Me.pageShared, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageShared.ResumeLayout(False)
        CType(Me.listShared, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageInternal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageInternal.ResumeLayout(False)
        CType(Me.listSystem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.tsVariables.ResumeLayout(False)
        Me.tsVariables.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdClear As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdRemove As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdAdd As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents ImageList1 As ImageList
    Friend WithEvents cmMain As ContextMenuStrip
    Friend WithEvents cmProperties As ToolStripMenuItem
    Friend WithEvents KryptonGroup1 As ComponentFactory.Krypton.Toolkit.KryptonGroup
    Friend WithEvents cmdLOGGINGsaveAll As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents listSystem As ComponentOwl.BetterListView.BetterListView
    Friend WithEvents BetterListViewColumnHeader1 As ComponentOwl.BetterListView.BetterListViewColumnHeader
    Friend WithEvents BetterListViewColumnHeader3 As ComponentOwl.BetterListView.BetterListViewColumnHeader
    Friend WithEvents Panel1 As Panel
    Friend WithEvents tsVariables As ToolStrip
    Friend WithEvents ToolStripSeparator9 As ToolStripSeparator
    Friend WithEvents tsCleanDatabases As ToolStripButton
    Friend WithEvents ToolStripSeparator44 As ToolStripSeparator
    Friend WithEvents cmRename As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents cmTestConnection As ToolStripMenuItem
    Friend WithEvents Panel2 As Panel
    Friend WithEvents navDatabases As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents pageDatabases As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents listDatabases As ComponentOwl.BetterListView.BetterListView
    Friend WithEvents BetterListViewColumnHeader5 As ComponentOwl.BetterListView.BetterListViewColumnHeader
    Friend WithEvents BetterListViewColumnHeader6 As ComponentOwl.BetterListView.BetterListViewColumnHeader
    Friend WithEvents pageShared As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents listShared As ComponentOwl.BetterListView.BetterListView
    Friend WithEvents BetterListViewColumnHeader2 As ComponentOwl.BetterListView.BetterListViewColumnHeader
    Friend WithEvents BetterListViewColumnHeader4 As ComponentOwl.BetterListView.BetterListViewColumnHeader
    Friend WithEvents pageInternal As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmdWEBsaveAll As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmClear As ToolStripMenuItem
    Friend WithEvents tsClear As ToolStripSeparator
End Class
