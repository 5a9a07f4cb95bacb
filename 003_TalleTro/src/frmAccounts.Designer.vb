<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAccounts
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAccounts))
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.picPool = New System.Windows.Forms.PictureBox()
        Me.picService = New System.Windows.Forms.PictureBox()
        Me.picUser = New System.Windows.Forms.PictureBox()
        Me.chkEnabled = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmdChangePassword = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.txtDescription = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdRemove = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdAdd = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.listAccounts = New ComponentFactory.Krypton.Toolkit.KryptonListBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.frameUserRights = New ComponentFactory.Krypton.Toolkit.KryptonGroupBox()
        Me.navMain = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.pageUserRights = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.chkChangePassword = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.panelDaemons = New System.Windows.Forms.Panel()
        Me.listDaemons = New ComponentFactory.Krypton.Toolkit.KryptonCheckedListBox()
        Me.cmdSelectAll = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdClear = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.panelUserRights = New System.Windows.Forms.Panel()
        Me.chkManageAccounts = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkAdministrator = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.panelOptions = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.chkManageDatabases = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkViewSharedVariables = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkSave = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkViewVariables = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkQueryDatabase = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkCreateWorkflows = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkMultiInstance = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkEditVariables = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkDeleteWorkflows = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkServices = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.pageAuthorizedServers = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.gridServers = New ComponentFactory.Krypton.Toolkit.KryptonDataGridView()
        Me.colServer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.panelPrivs = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.chkServerManageAccounts = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmdServerClear = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdServerSelectAll = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.listServerDaemons = New ComponentFactory.Krypton.Toolkit.KryptonCheckedListBox()
        Me.chkServerAdministrator = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.panelServerOptions = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.chkServerManageDatabases = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkServerViewSharedVariables = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkServerViewVariables = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkServerCreateWorkflows = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkServerEditVariables = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkServerDeleteWorkflows = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkServerInteractiveQuery = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkServerAllowMulti = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkServerManageDaemons = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkServerSaveConfiguration = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.picPool, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picService, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.frameUserRights, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.frameUserRights.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frameUserRights.Panel.SuspendLayout()
        Me.frameUserRights.SuspendLayout()
        CType(Me.navMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navMain.SuspendLayout()
        CType(Me.pageUserRights, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageUserRights.SuspendLayout()
        Me.panelDaemons.SuspendLayout()
        Me.panelUserRights.SuspendLayout()
        CType(Me.panelOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelOptions.SuspendLayout()
        CType(Me.pageAuthorizedServers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageAuthorizedServers.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.gridServers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.panelPrivs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelPrivs.SuspendLayout()
        CType(Me.panelServerOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelServerOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.picPool)
        Me.KryptonPanel.Controls.Add(Me.picService)
        Me.KryptonPanel.Controls.Add(Me.picUser)
        Me.KryptonPanel.Controls.Add(Me.chkEnabled)
        Me.KryptonPanel.Controls.Add(Me.cmdChangePassword)
        Me.KryptonPanel.Controls.Add(Me.txtDescription)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel3)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.cmdRemove)
        Me.KryptonPanel.Controls.Add(Me.cmdAdd)
        Me.KryptonPanel.Controls.Add(Me.listAccounts)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel.Controls.Add(Me.frameUserRights)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.ControlClient
        Me.KryptonPanel.Size = New System.Drawing.Size(1152, 666)
        Me.KryptonPanel.TabIndex = 0
        '
        'picPool
        '
        Me.picPool.Image = CType(resources.GetObject("picPool.Image"), System.Drawing.Image)
        Me.picPool.Location = New System.Drawing.Point(133, 3)
        Me.picPool.Name = "picPool"
        Me.picPool.Size = New System.Drawing.Size(16, 16)
        Me.picPool.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPool.TabIndex = 23
        Me.picPool.TabStop = False
        Me.picPool.Visible = False
        '
        'picService
        '
        Me.picService.Image = CType(resources.GetObject("picService.Image"), System.Drawing.Image)
        Me.picService.Location = New System.Drawing.Point(111, 3)
        Me.picService.Name = "picService"
        Me.picService.Size = New System.Drawing.Size(16, 16)
        Me.picService.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picService.TabIndex = 22
        Me.picService.TabStop = False
        Me.picService.Visible = False
        '
        'picUser
        '
        Me.picUser.Image = CType(resources.GetObject("picUser.Image"), System.Drawing.Image)
        Me.picUser.Location = New System.Drawing.Point(81, 3)
        Me.picUser.Name = "picUser"
        Me.picUser.Size = New System.Drawing.Size(24, 24)
        Me.picUser.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picUser.TabIndex = 21
        Me.picUser.TabStop = False
        Me.picUser.Visible = False
        '
        'chkEnabled
        '
        Me.chkEnabled.Enabled = False
        Me.chkEnabled.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.GroupBoxCaption
        Me.chkEnabled.Location = New System.Drawing.Point(1055, 7)
        Me.chkEnabled.Name = "chkEnabled"
        Me.chkEnabled.Size = New System.Drawing.Size(72, 26)
        Me.chkEnabled.TabIndex = 5
        Me.chkEnabled.Values.Text = "Enabled"
        '
        'cmdChangePassword
        '
        Me.cmdChangePassword.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdChangePassword.Enabled = False
        Me.cmdChangePassword.Location = New System.Drawing.Point(102, 594)
        Me.cmdChangePassword.Name = "cmdChangePassword"
        Me.cmdChangePassword.Size = New System.Drawing.Size(39, 25)
        Me.cmdChangePassword.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.cmdChangePassword, "Change Password")
        Me.cmdChangePassword.Values.Image = CType(resources.GetObject("cmdChangePassword.Values.Image"), System.Drawing.Image)
        Me.cmdChangePassword.Values.Text = ""
        '
        'txtDescription
        '
        Me.txtDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescription.Enabled = False
        Me.txtDescription.Location = New System.Drawing.Point(293, 596)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(847, 20)
        Me.txtDescription.TabIndex = 18
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.KryptonLabel3.Location = New System.Drawing.Point(162, 596)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(125, 20)
        Me.KryptonLabel3.TabIndex = 7
        Me.KryptonLabel3.Values.Text = "Account description :"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(959, 629)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(181, 25)
        Me.cmdCancel.TabIndex = 20
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(12, 629)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(941, 25)
        Me.cmdOk.TabIndex = 19
        Me.cmdOk.Values.Text = "&Ok"
        '
        'cmdRemove
        '
        Me.cmdRemove.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdRemove.Enabled = False
        Me.cmdRemove.Location = New System.Drawing.Point(57, 594)
        Me.cmdRemove.Name = "cmdRemove"
        Me.cmdRemove.Size = New System.Drawing.Size(39, 25)
        Me.cmdRemove.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.cmdRemove, "Remove Account")
        Me.cmdRemove.Values.Image = CType(resources.GetObject("cmdRemove.Values.Image"), System.Drawing.Image)
        Me.cmdRemove.Values.Text = ""
        '
        'cmdAdd
        '
        Me.cmdAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdAdd.Location = New System.Drawing.Point(12, 594)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(39, 25)
        Me.cmdAdd.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.cmdAdd, "Add Account")
        Me.cmdAdd.Values.Image = CType(resources.GetObject("cmdAdd.Values.Image"), System.Drawing.Image)
        Me.cmdAdd.Values.Text = ""
        '
        'listAccounts
        '
        Me.listAccounts.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.listAccounts.Location = New System.Drawing.Point(12, 33)
        Me.listAccounts.Name = "listAccounts"
        Me.listAccounts.Size = New System.Drawing.Size(227, 555)
        Me.listAccounts.Sorted = True
        Me.listAccounts.TabIndex = 1
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.GroupBoxCaption
        Me.KryptonLabel1.Location = New System.Drawing.Point(9, 7)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(66, 26)
        Me.KryptonLabel1.TabIndex = 1
        Me.KryptonLabel1.Values.Text = "Accounts"
        '
        'frameUserRights
        '
        Me.frameUserRights.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.frameUserRights.CaptionStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.GroupBoxCaption
        Me.frameUserRights.Enabled = False
        Me.frameUserRights.GroupBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.ControlClient
        Me.frameUserRights.Location = New System.Drawing.Point(245, 7)
        Me.frameUserRights.Name = "frameUserRights"
        '
        'frameUserRights.Panel
        '
        Me.frameUserRights.Panel.Controls.Add(Me.navMain)
        Me.frameUserRights.Size = New System.Drawing.Size(895, 581)
        Me.frameUserRights.TabIndex = 0
        Me.frameUserRights.Values.Heading = "Properties"
        '
        'navMain
        '
        Me.navMain.AllowPageReorder = False
        Me.navMain.Bar.ItemSizing = ComponentFactory.Krypton.Navigator.BarItemSizing.SameWidthAndHeight
        Me.navMain.Bar.TabBorderStyle = ComponentFactory.Krypton.Toolkit.TabBorderStyle.DockOutsize
        Me.navMain.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navMain.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.navMain.Location = New System.Drawing.Point(0, 0)
        Me.navMain.Name = "navMain"
        Me.navMain.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.pageUserRights, Me.pageAuthorizedServers})
        Me.navMain.SelectedIndex = 0
        Me.navMain.Size = New System.Drawing.Size(891, 553)
        Me.navMain.TabIndex = 15
        Me.navMain.Text = "KryptonNavigator1"
        '
        'pageUserRights
        '
        Me.pageUserRights.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageUserRights.Controls.Add(Me.chkChangePassword)
        Me.pageUserRights.Controls.Add(Me.panelDaemons)
        Me.pageUserRights.Controls.Add(Me.panelUserRights)
        Me.pageUserRights.Flags = 65534
        Me.pageUserRights.LastVisibleSet = True
        Me.pageUserRights.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageUserRights.Name = "pageUserRights"
        Me.pageUserRights.Size = New System.Drawing.Size(889, 527)
        Me.pageUserRights.Text = "User Rights"
        Me.pageUserRights.ToolTipTitle = "Page ToolTip"
        Me.pageUserRights.UniqueName = "A0BC460C53FB41DB77ADF84F24DF2021"
        '
        'chkChangePassword
        '
        Me.chkChangePassword.Location = New System.Drawing.Point(36, 20)
        Me.chkChangePassword.Name = "chkChangePassword"
        Me.chkChangePassword.Size = New System.Drawing.Size(120, 20)
        Me.chkChangePassword.TabIndex = 0
        Me.chkChangePassword.Values.Text = "Change Password"
        '
        'panelDaemons
        '
        Me.panelDaemons.BackColor = System.Drawing.Color.Transparent
        Me.panelDaemons.Controls.Add(Me.listDaemons)
        Me.panelDaemons.Controls.Add(Me.cmdSelectAll)
        Me.panelDaemons.Controls.Add(Me.cmdClear)
        Me.panelDaemons.Enabled = False
        Me.panelDaemons.Location = New System.Drawing.Point(207, 3)
        Me.panelDaemons.Name = "panelDaemons"
        Me.panelDaemons.Size = New System.Drawing.Size(679, 521)
        Me.panelDaemons.TabIndex = 29
        '
        'listDaemons
        '
        Me.listDaemons.Location = New System.Drawing.Point(6, 3)
        Me.listDaemons.Name = "listDaemons"
        Me.listDaemons.Size = New System.Drawing.Size(670, 481)
        Me.listDaemons.TabIndex = 15
        '
        'cmdSelectAll
        '
        Me.cmdSelectAll.Location = New System.Drawing.Point(16, 490)
        Me.cmdSelectAll.Name = "cmdSelectAll"
        Me.cmdSelectAll.Size = New System.Drawing.Size(90, 25)
        Me.cmdSelectAll.TabIndex = 16
        Me.cmdSelectAll.Values.Text = "&Select All"
        '
        'cmdClear
        '
        Me.cmdClear.Location = New System.Drawing.Point(112, 490)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(90, 25)
        Me.cmdClear.TabIndex = 17
        Me.cmdClear.Values.Text = "C&lear"
        '
        'panelUserRights
        '
        Me.panelUserRights.BackColor = System.Drawing.Color.Transparent
        Me.panelUserRights.Controls.Add(Me.chkManageAccounts)
        Me.panelUserRights.Controls.Add(Me.chkAdministrator)
        Me.panelUserRights.Controls.Add(Me.panelOptions)
        Me.panelUserRights.Enabled = False
        Me.panelUserRights.Location = New System.Drawing.Point(5, 8)
        Me.panelUserRights.Name = "panelUserRights"
        Me.panelUserRights.Size = New System.Drawing.Size(200, 412)
        Me.panelUserRights.TabIndex = 28
        '
        'chkManageAccounts
        '
        Me.chkManageAccounts.Enabled = False
        Me.chkManageAccounts.Location = New System.Drawing.Point(31, 70)
        Me.chkManageAccounts.Name = "chkManageAccounts"
        Me.chkManageAccounts.Size = New System.Drawing.Size(121, 20)
        Me.chkManageAccounts.TabIndex = 2
        Me.chkManageAccounts.Values.Text = "Manage Accounts"
        '
        'chkAdministrator
        '
        Me.chkAdministrator.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.GroupBoxCaption
        Me.chkAdministrator.Location = New System.Drawing.Point(31, 38)
        Me.chkAdministrator.Name = "chkAdministrator"
        Me.chkAdministrator.Size = New System.Drawing.Size(107, 26)
        Me.chkAdministrator.TabIndex = 1
        Me.chkAdministrator.Values.Text = "Administrator"
        '
        'panelOptions
        '
        Me.panelOptions.Controls.Add(Me.chkManageDatabases)
        Me.panelOptions.Controls.Add(Me.chkViewSharedVariables)
        Me.panelOptions.Controls.Add(Me.chkSave)
        Me.panelOptions.Controls.Add(Me.chkViewVariables)
        Me.panelOptions.Controls.Add(Me.chkQueryDatabase)
        Me.panelOptions.Controls.Add(Me.chkCreateWorkflows)
        Me.panelOptions.Controls.Add(Me.chkMultiInstance)
        Me.panelOptions.Controls.Add(Me.chkEditVariables)
        Me.panelOptions.Controls.Add(Me.chkDeleteWorkflows)
        Me.panelOptions.Controls.Add(Me.chkServices)
        Me.panelOptions.Location = New System.Drawing.Point(24, 82)
        Me.panelOptions.Name = "panelOptions"
        Me.panelOptions.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.ControlClient
        Me.panelOptions.Size = New System.Drawing.Size(185, 275)
        Me.panelOptions.TabIndex = 24
        '
        'chkManageDatabases
        '
        Me.chkManageDatabases.Location = New System.Drawing.Point(7, 248)
        Me.chkManageDatabases.Name = "chkManageDatabases"
        Me.chkManageDatabases.Size = New System.Drawing.Size(127, 20)
        Me.chkManageDatabases.TabIndex = 12
        Me.chkManageDatabases.Values.Text = "Manage Databases"
        '
        'chkViewSharedVariables
        '
        Me.chkViewSharedVariables.Location = New System.Drawing.Point(7, 222)
        Me.chkViewSharedVariables.Name = "chkViewSharedVariables"
        Me.chkViewSharedVariables.Size = New System.Drawing.Size(144, 20)
        Me.chkViewSharedVariables.TabIndex = 11
        Me.chkViewSharedVariables.Values.Text = "View Shared Variables"
        '
        'chkSave
        '
        Me.chkSave.Location = New System.Drawing.Point(7, 14)
        Me.chkSave.Name = "chkSave"
        Me.chkSave.Size = New System.Drawing.Size(127, 20)
        Me.chkSave.TabIndex = 3
        Me.chkSave.Values.Text = "Save Configuration"
        '
        'chkViewVariables
        '
        Me.chkViewVariables.Location = New System.Drawing.Point(7, 196)
        Me.chkViewVariables.Name = "chkViewVariables"
        Me.chkViewVariables.Size = New System.Drawing.Size(102, 20)
        Me.chkViewVariables.TabIndex = 10
        Me.chkViewVariables.Values.Text = "View Variables"
        '
        'chkQueryDatabase
        '
        Me.chkQueryDatabase.Location = New System.Drawing.Point(7, 66)
        Me.chkQueryDatabase.Name = "chkQueryDatabase"
        Me.chkQueryDatabase.Size = New System.Drawing.Size(171, 20)
        Me.chkQueryDatabase.TabIndex = 5
        Me.chkQueryDatabase.Values.Text = "Interactive Query Database"
        '
        'chkCreateWorkflows
        '
        Me.chkCreateWorkflows.Enabled = False
        Me.chkCreateWorkflows.Location = New System.Drawing.Point(7, 118)
        Me.chkCreateWorkflows.Name = "chkCreateWorkflows"
        Me.chkCreateWorkflows.Size = New System.Drawing.Size(120, 20)
        Me.chkCreateWorkflows.TabIndex = 7
        Me.chkCreateWorkflows.Values.Text = "Create Workflows"
        '
        'chkMultiInstance
        '
        Me.chkMultiInstance.Location = New System.Drawing.Point(7, 92)
        Me.chkMultiInstance.Name = "chkMultiInstance"
        Me.chkMultiInstance.Size = New System.Drawing.Size(156, 20)
        Me.chkMultiInstance.TabIndex = 6
        Me.chkMultiInstance.Values.Text = "Allow Multiple Instances"
        '
        'chkEditVariables
        '
        Me.chkEditVariables.Enabled = False
        Me.chkEditVariables.Location = New System.Drawing.Point(7, 170)
        Me.chkEditVariables.Name = "chkEditVariables"
        Me.chkEditVariables.Size = New System.Drawing.Size(97, 20)
        Me.chkEditVariables.TabIndex = 9
        Me.chkEditVariables.Values.Text = "Edit Variables"
        '
        'chkDeleteWorkflows
        '
        Me.chkDeleteWorkflows.Enabled = False
        Me.chkDeleteWorkflows.Location = New System.Drawing.Point(7, 144)
        Me.chkDeleteWorkflows.Name = "chkDeleteWorkflows"
        Me.chkDeleteWorkflows.Size = New System.Drawing.Size(120, 20)
        Me.chkDeleteWorkflows.TabIndex = 8
        Me.chkDeleteWorkflows.Values.Text = "Delete Workflows"
        '
        'chkServices
        '
        Me.chkServices.Location = New System.Drawing.Point(7, 40)
        Me.chkServices.Name = "chkServices"
        Me.chkServices.Size = New System.Drawing.Size(123, 20)
        Me.chkServices.TabIndex = 4
        Me.chkServices.Values.Text = "Manage Daemons"
        '
        'pageAuthorizedServers
        '
        Me.pageAuthorizedServers.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageAuthorizedServers.Controls.Add(Me.KryptonLabel4)
        Me.pageAuthorizedServers.Controls.Add(Me.SplitContainer1)
        Me.pageAuthorizedServers.Controls.Add(Me.KryptonLabel2)
        Me.pageAuthorizedServers.Flags = 65534
        Me.pageAuthorizedServers.LastVisibleSet = True
        Me.pageAuthorizedServers.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageAuthorizedServers.Name = "pageAuthorizedServers"
        Me.pageAuthorizedServers.Size = New System.Drawing.Size(889, 527)
        Me.pageAuthorizedServers.Text = "Authorized Servers"
        Me.pageAuthorizedServers.ToolTipTitle = "Page ToolTip"
        Me.pageAuthorizedServers.UniqueName = "D5434AD9470747259AAC155110885E2F"
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.GroupBoxCaption
        Me.KryptonLabel4.Location = New System.Drawing.Point(463, 0)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(135, 26)
        Me.KryptonLabel4.TabIndex = 3
        Me.KryptonLabel4.Values.Text = "Authorized Daemons"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 25)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.gridServers)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.panelPrivs)
        Me.SplitContainer1.Size = New System.Drawing.Size(889, 502)
        Me.SplitContainer1.SplitterDistance = 268
        Me.SplitContainer1.TabIndex = 2
        '
        'gridServers
        '
        Me.gridServers.AllowUserToResizeColumns = False
        Me.gridServers.AllowUserToResizeRows = False
        Me.gridServers.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colServer})
        Me.gridServers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridServers.Location = New System.Drawing.Point(0, 0)
        Me.gridServers.MultiSelect = False
        Me.gridServers.Name = "gridServers"
        Me.gridServers.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gridServers.Size = New System.Drawing.Size(268, 502)
        Me.gridServers.TabIndex = 0
        '
        'colServer
        '
        Me.colServer.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colServer.HeaderText = "Server"
        Me.colServer.Name = "colServer"
        '
        'panelPrivs
        '
        Me.panelPrivs.Controls.Add(Me.chkServerManageAccounts)
        Me.panelPrivs.Controls.Add(Me.cmdServerClear)
        Me.panelPrivs.Controls.Add(Me.cmdServerSelectAll)
        Me.panelPrivs.Controls.Add(Me.listServerDaemons)
        Me.panelPrivs.Controls.Add(Me.chkServerAdministrator)
        Me.panelPrivs.Controls.Add(Me.panelServerOptions)
        Me.panelPrivs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelPrivs.Enabled = False
        Me.panelPrivs.Location = New System.Drawing.Point(0, 0)
        Me.panelPrivs.Name = "panelPrivs"
        Me.panelPrivs.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.ControlClient
        Me.panelPrivs.Size = New System.Drawing.Size(617, 502)
        Me.panelPrivs.TabIndex = 0
        '
        'chkServerManageAccounts
        '
        Me.chkServerManageAccounts.Enabled = False
        Me.chkServerManageAccounts.Location = New System.Drawing.Point(19, 35)
        Me.chkServerManageAccounts.Name = "chkServerManageAccounts"
        Me.chkServerManageAccounts.Size = New System.Drawing.Size(121, 20)
        Me.chkServerManageAccounts.TabIndex = 36
        Me.chkServerManageAccounts.Values.Text = "Manage Accounts"
        '
        'cmdServerClear
        '
        Me.cmdServerClear.Location = New System.Drawing.Point(291, 470)
        Me.cmdServerClear.Name = "cmdServerClear"
        Me.cmdServerClear.Size = New System.Drawing.Size(90, 25)
        Me.cmdServerClear.TabIndex = 38
        Me.cmdServerClear.Values.Text = "C&lear"
        '
        'cmdServerSelectAll
        '
        Me.cmdServerSelectAll.Location = New System.Drawing.Point(195, 470)
        Me.cmdServerSelectAll.Name = "cmdServerSelectAll"
        Me.cmdServerSelectAll.Size = New System.Drawing.Size(90, 25)
        Me.cmdServerSelectAll.TabIndex = 37
        Me.cmdServerSelectAll.Values.Text = "&Select All"
        '
        'listServerDaemons
        '
        Me.listServerDaemons.Location = New System.Drawing.Point(195, 3)
        Me.listServerDaemons.Name = "listServerDaemons"
        Me.listServerDaemons.Size = New System.Drawing.Size(416, 461)
        Me.listServerDaemons.TabIndex = 36
        '
        'chkServerAdministrator
        '
        Me.chkServerAdministrator.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.GroupBoxCaption
        Me.chkServerAdministrator.Location = New System.Drawing.Point(7, 5)
        Me.chkServerAdministrator.Name = "chkServerAdministrator"
        Me.chkServerAdministrator.Size = New System.Drawing.Size(107, 26)
        Me.chkServerAdministrator.TabIndex = 35
        Me.chkServerAdministrator.Values.Text = "Administrator"
        '
        'panelServerOptions
        '
        Me.panelServerOptions.Controls.Add(Me.chkServerManageDatabases)
        Me.panelServerOptions.Controls.Add(Me.chkServerViewSharedVariables)
        Me.panelServerOptions.Controls.Add(Me.chkServerViewVariables)
        Me.panelServerOptions.Controls.Add(Me.chkServerCreateWorkflows)
        Me.panelServerOptions.Controls.Add(Me.chkServerEditVariables)
        Me.panelServerOptions.Controls.Add(Me.chkServerDeleteWorkflows)
        Me.panelServerOptions.Controls.Add(Me.chkServerInteractiveQuery)
        Me.panelServerOptions.Controls.Add(Me.chkServerAllowMulti)
        Me.panelServerOptions.Controls.Add(Me.chkServerManageDaemons)
        Me.panelServerOptions.Controls.Add(Me.chkServerSaveConfiguration)
        Me.panelServerOptions.Location = New System.Drawing.Point(7, 54)
        Me.panelServerOptions.Name = "panelServerOptions"
        Me.panelServerOptions.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.ControlClient
        Me.panelServerOptions.Size = New System.Drawing.Size(182, 299)
        Me.panelServerOptions.TabIndex = 8
        '
        'chkServerManageDatabases
        '
        Me.chkServerManageDatabases.Location = New System.Drawing.Point(12, 238)
        Me.chkServerManageDatabases.Name = "chkServerManageDatabases"
        Me.chkServerManageDatabases.Size = New System.Drawing.Size(127, 20)
        Me.chkServerManageDatabases.TabIndex = 46
        Me.chkServerManageDatabases.Values.Text = "Manage Databases"
        '
        'chkServerViewSharedVariables
        '
        Me.chkServerViewSharedVariables.Location = New System.Drawing.Point(12, 212)
        Me.chkServerViewSharedVariables.Name = "chkServerViewSharedVariables"
        Me.chkServerViewSharedVariables.Size = New System.Drawing.Size(144, 20)
        Me.chkServerViewSharedVariables.TabIndex = 45
        Me.chkServerViewSharedVariables.Values.Text = "View Shared Variables"
        '
        'chkServerViewVariables
        '
        Me.chkServerViewVariables.Location = New System.Drawing.Point(12, 186)
        Me.chkServerViewVariables.Name = "chkServerViewVariables"
        Me.chkServerViewVariables.Size = New System.Drawing.Size(102, 20)
        Me.chkServerViewVariables.TabIndex = 44
        Me.chkServerViewVariables.Values.Text = "View Variables"
        '
        'chkServerCreateWorkflows
        '
        Me.chkServerCreateWorkflows.Enabled = False
        Me.chkServerCreateWorkflows.Location = New System.Drawing.Point(12, 108)
        Me.chkServerCreateWorkflows.Name = "chkServerCreateWorkflows"
        Me.chkServerCreateWorkflows.Size = New System.Drawing.Size(120, 20)
        Me.chkServerCreateWorkflows.TabIndex = 41
        Me.chkServerCreateWorkflows.Values.Text = "Create Workflows"
        '
        'chkServerEditVariables
        '
        Me.chkServerEditVariables.Enabled = False
        Me.chkServerEditVariables.Location = New System.Drawing.Point(12, 160)
        Me.chkServerEditVariables.Name = "chkServerEditVariables"
        Me.chkServerEditVariables.Size = New System.Drawing.Size(97, 20)
        Me.chkServerEditVariables.TabIndex = 43
        Me.chkServerEditVariables.Values.Text = "Edit Variables"
        '
        'chkServerDeleteWorkflows
        '
        Me.chkServerDeleteWorkflows.Enabled = False
        Me.chkServerDeleteWorkflows.Location = New System.Drawing.Point(12, 134)
        Me.chkServerDeleteWorkflows.Name = "chkServerDeleteWorkflows"
        Me.chkServerDeleteWorkflows.Size = New System.Drawing.Size(120, 20)
        Me.chkServerDeleteWorkflows.TabIndex = 42
        Me.chkServerDeleteWorkflows.Values.Text = "Delete Workflows"
        '
        'chkServerInteractiveQuery
        '
        Me.chkServerInteractiveQuery.Location = New System.Drawing.Point(12, 56)
        Me.chkServerInteractiveQuery.Name = "chkServerInteractiveQuery"
        Me.chkServerInteractiveQuery.Size = New System.Drawing.Size(171, 20)
        Me.chkServerInteractiveQuery.TabIndex = 39
        Me.chkServerInteractiveQuery.Values.Text = "Interactive Query Database"
        '
        'chkServerAllowMulti
        '
        Me.chkServerAllowMulti.Location = New System.Drawing.Point(12, 82)
        Me.chkServerAllowMulti.Name = "chkServerAllowMulti"
        Me.chkServerAllowMulti.Size = New System.Drawing.Size(156, 20)
        Me.chkServerAllowMulti.TabIndex = 40
        Me.chkServerAllowMulti.Values.Text = "Allow Multiple Instances"
        '
        'chkServerManageDaemons
        '
        Me.chkServerManageDaemons.Location = New System.Drawing.Point(12, 30)
        Me.chkServerManageDaemons.Name = "chkServerManageDaemons"
        Me.chkServerManageDaemons.Size = New System.Drawing.Size(123, 20)
        Me.chkServerManageDaemons.TabIndex = 38
        Me.chkServerManageDaemons.Values.Text = "Manage Daemons"
        '
        'chkServerSaveConfiguration
        '
        Me.chkServerSaveConfiguration.Location = New System.Drawing.Point(12, 4)
        Me.chkServerSaveConfiguration.Name = "chkServerSaveConfiguration"
        Me.chkServerSaveConfiguration.Size = New System.Drawing.Size(127, 20)
        Me.chkServerSaveConfiguration.TabIndex = 37
        Me.chkServerSaveConfiguration.Values.Text = "Save Configuration"
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.GroupBoxCaption
        Me.KryptonLabel2.Location = New System.Drawing.Point(-3, 0)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(123, 26)
        Me.KryptonLabel2.TabIndex = 0
        Me.KryptonLabel2.Values.Text = "Authorized Servers"
        '
        'frmAccounts
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(1152, 666)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAccounts"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Account Management"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.picPool, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picService, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.frameUserRights.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frameUserRights.Panel.ResumeLayout(False)
        CType(Me.frameUserRights, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frameUserRights.ResumeLayout(False)
        CType(Me.navMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navMain.ResumeLayout(False)
        CType(Me.pageUserRights, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageUserRights.ResumeLayout(False)
        Me.pageUserRights.PerformLayout()
        Me.panelDaemons.ResumeLayout(False)
        Me.panelUserRights.ResumeLayout(False)
        Me.panelUserRights.PerformLayout()
        CType(Me.panelOptions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelOptions.ResumeLayout(False)
        Me.panelOptions.PerformLayout()
        CType(Me.pageAuthorizedServers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageAuthorizedServers.ResumeLayout(False)
        Me.pageAuthorizedServers.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.gridServers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.panelPrivs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelPrivs.ResumeLayout(False)
        Me.panelPrivs.PerformLayout()
        CType(Me.panelServerOptions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelServerOptions.ResumeLayout(False)
        Me.panelServerOptions.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdRemove As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdAdd As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents listAccounts As ComponentFactory.Krypton.Toolkit.KryptonListBox
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents frameUserRights As ComponentFactory.Krypton.Toolkit.KryptonGroupBox
    Friend WithEvents listDaemons As ComponentFactory.Krypton.Toolkit.KryptonCheckedListBox
    Friend WithEvents chkSave As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkEditVariables As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkDeleteWorkflows As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkCreateWorkflows As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkQueryDatabase As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkServices As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents txtDescription As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmdChangePassword As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents chkEnabled As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents navMain As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents pageUserRights As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents chkMultiInstance As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents cmdClear As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdSelectAll As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picUser As System.Windows.Forms.PictureBox
    Friend WithEvents picService As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents picPool As System.Windows.Forms.PictureBox
    Friend WithEvents chkViewVariables As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkAdministrator As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents panelOptions As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents chkViewSharedVariables As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents pageAuthorizedServers As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents gridServers As ComponentFactory.Krypton.Toolkit.KryptonDataGridView
    Friend WithEvents panelPrivs As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents chkServerAdministrator As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkServerSaveConfiguration As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents panelServerOptions As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents listServerDaemons As ComponentFactory.Krypton.Toolkit.KryptonCheckedListBox
    Friend WithEvents chkServerViewSharedVariables As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkServerViewVariables As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkServerCreateWorkflows As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkServerEditVariables As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkServerDeleteWorkflows As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkServerInteractiveQuery As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkServerAllowMulti As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkServerManageDaemons As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents cmdServerClear As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdServerSelectAll As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents colServer As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents chkManageAccounts As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkChangePassword As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents panelUserRights As System.Windows.Forms.Panel
    Friend WithEvents panelDaemons As System.Windows.Forms.Panel
    Friend WithEvents chkManageDatabases As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkServerManageDatabases As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkServerManageAccounts As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
End Class
