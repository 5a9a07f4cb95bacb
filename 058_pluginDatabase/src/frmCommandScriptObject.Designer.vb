<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandScriptObject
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
        Me.components = New System.ComponentModel.Container
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel
        Me.navMain = New ComponentFactory.Krypton.Navigator.KryptonNavigator
        Me.pageTable = New ComponentFactory.Krypton.Navigator.KryptonPage
        Me.chkEnableTable = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Me.navTable = New ComponentFactory.Krypton.Navigator.KryptonNavigator
        Me.KryptonPage5 = New ComponentFactory.Krypton.Navigator.KryptonPage
        Me.chkIfNotExistTable = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Me.KryptonLabel19 = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.cmbVarTable = New ComponentFactory.Krypton.Toolkit.KryptonComboBox
        Me.chkIncludeTable = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Me.picTable = New System.Windows.Forms.PictureBox
        Me.cmbTable = New ComponentFactory.Krypton.Toolkit.KryptonComboBox
        Me.KryptonLabel18 = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.pageView = New ComponentFactory.Krypton.Navigator.KryptonPage
        Me.chkEnableView = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Me.navView = New ComponentFactory.Krypton.Navigator.KryptonNavigator
        Me.KryptonPage1 = New ComponentFactory.Krypton.Navigator.KryptonPage
        Me.chkIfNotExistView = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Me.chkIncludeView = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Me.cmbVarView = New ComponentFactory.Krypton.Toolkit.KryptonComboBox
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.picView = New System.Windows.Forms.PictureBox
        Me.cmbView = New ComponentFactory.Krypton.Toolkit.KryptonComboBox
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.pageStoredProcedure = New ComponentFactory.Krypton.Navigator.KryptonPage
        Me.picSPlist = New System.Windows.Forms.PictureBox
        Me.cmbSPlist = New ComponentFactory.Krypton.Toolkit.KryptonComboBox
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.chkEnableStoredProcedure = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Me.navSPlist = New ComponentFactory.Krypton.Navigator.KryptonNavigator
        Me.KryptonPage2 = New ComponentFactory.Krypton.Navigator.KryptonPage
        Me.cmbVarStoredProcedure = New ComponentFactory.Krypton.Toolkit.KryptonComboBox
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.pageFunction = New ComponentFactory.Krypton.Navigator.KryptonPage
        Me.chkEnableFunction = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Me.navFunction = New ComponentFactory.Krypton.Navigator.KryptonNavigator
        Me.KryptonPage3 = New ComponentFactory.Krypton.Navigator.KryptonPage
        Me.cmbVarFunction = New ComponentFactory.Krypton.Toolkit.KryptonComboBox
        Me.KryptonLabel8 = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.picFunctions = New System.Windows.Forms.PictureBox
        Me.cmbFunctions = New ComponentFactory.Krypton.Toolkit.KryptonComboBox
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.pageTrigger = New ComponentFactory.Krypton.Navigator.KryptonPage
        Me.chkEnableTrigger = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Me.navTrigger = New ComponentFactory.Krypton.Navigator.KryptonNavigator
        Me.KryptonPage4 = New ComponentFactory.Krypton.Navigator.KryptonPage
        Me.cmbVarTrigger = New ComponentFactory.Krypton.Toolkit.KryptonComboBox
        Me.KryptonLabel9 = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.picTrigger = New System.Windows.Forms.PictureBox
        Me.cmbTriggers = New ComponentFactory.Krypton.Toolkit.KryptonComboBox
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.pageIndex = New ComponentFactory.Krypton.Navigator.KryptonPage
        Me.chkEnableIndex = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Me.navIndex = New ComponentFactory.Krypton.Navigator.KryptonNavigator
        Me.KryptonPage6 = New ComponentFactory.Krypton.Navigator.KryptonPage
        Me.KryptonLabel12 = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.txtIndexFilter = New ComponentFactory.Krypton.Toolkit.KryptonTextBox
        Me.picIndexFilter = New System.Windows.Forms.PictureBox
        Me.KryptonLabel11 = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.cmbVarIndex = New ComponentFactory.Krypton.Toolkit.KryptonComboBox
        Me.chkIfExistsDropIndex = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Me.picTableIndex = New System.Windows.Forms.PictureBox
        Me.cmbTableIndex = New ComponentFactory.Krypton.Toolkit.KryptonComboBox
        Me.KryptonLabel10 = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.cmdBrowseTable = New ComponentFactory.Krypton.Toolkit.KryptonButton
        Me.chkSQLexportPersist = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Me.chkSQLexportTrusted = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Me.lblSQLexportPassword = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.txtSQLexportPassword = New ComponentFactory.Krypton.Toolkit.KryptonTextBox
        Me.picSQLexportPassword = New System.Windows.Forms.PictureBox
        Me.lblSQLexportUsername = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.txtSQLexportUsername = New ComponentFactory.Krypton.Toolkit.KryptonTextBox
        Me.picSQLexportUsername = New System.Windows.Forms.PictureBox
        Me.KryptonLabel24 = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.txtSQLexportDatabase = New ComponentFactory.Krypton.Toolkit.KryptonTextBox
        Me.picSQLexportDatabase = New System.Windows.Forms.PictureBox
        Me.KryptonLabel25 = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.txtSQLexportServer = New ComponentFactory.Krypton.Toolkit.KryptonTextBox
        Me.picSQLexportServer = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton
        Me.picIcon = New System.Windows.Forms.PictureBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.navMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navMain.SuspendLayout()
        CType(Me.pageTable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageTable.SuspendLayout()
        CType(Me.navTable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navTable.SuspendLayout()
        CType(Me.KryptonPage5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage5.SuspendLayout()
        CType(Me.cmbVarTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageView.SuspendLayout()
        CType(Me.navView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navView.SuspendLayout()
        CType(Me.KryptonPage1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage1.SuspendLayout()
        CType(Me.cmbVarView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageStoredProcedure, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageStoredProcedure.SuspendLayout()
        CType(Me.picSPlist, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbSPlist, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.navSPlist, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navSPlist.SuspendLayout()
        CType(Me.KryptonPage2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage2.SuspendLayout()
        CType(Me.cmbVarStoredProcedure, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageFunction, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageFunction.SuspendLayout()
        CType(Me.navFunction, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navFunction.SuspendLayout()
        CType(Me.KryptonPage3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage3.SuspendLayout()
        CType(Me.cmbVarFunction, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFunctions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbFunctions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageTrigger, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageTrigger.SuspendLayout()
        CType(Me.navTrigger, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navTrigger.SuspendLayout()
        CType(Me.KryptonPage4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage4.SuspendLayout()
        CType(Me.cmbVarTrigger, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTrigger, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbTriggers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageIndex, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageIndex.SuspendLayout()
        CType(Me.navIndex, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navIndex.SuspendLayout()
        CType(Me.KryptonPage6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage6.SuspendLayout()
        CType(Me.picIndexFilter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbVarIndex, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTableIndex, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbTableIndex, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSQLexportPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSQLexportUsername, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSQLexportDatabase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSQLexportServer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.navMain)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseTable)
        Me.KryptonPanel.Controls.Add(Me.chkSQLexportPersist)
        Me.KryptonPanel.Controls.Add(Me.chkSQLexportTrusted)
        Me.KryptonPanel.Controls.Add(Me.lblSQLexportPassword)
        Me.KryptonPanel.Controls.Add(Me.txtSQLexportPassword)
        Me.KryptonPanel.Controls.Add(Me.picSQLexportPassword)
        Me.KryptonPanel.Controls.Add(Me.lblSQLexportUsername)
        Me.KryptonPanel.Controls.Add(Me.txtSQLexportUsername)
        Me.KryptonPanel.Controls.Add(Me.picSQLexportUsername)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel24)
        Me.KryptonPanel.Controls.Add(Me.txtSQLexportDatabase)
        Me.KryptonPanel.Controls.Add(Me.picSQLexportDatabase)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel25)
        Me.KryptonPanel.Controls.Add(Me.txtSQLexportServer)
        Me.KryptonPanel.Controls.Add(Me.picSQLexportServer)
        Me.KryptonPanel.Controls.Add(Me.PictureBox1)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.KryptonPanel.Size = New System.Drawing.Size(593, 497)
        Me.KryptonPanel.TabIndex = 0
        '
        'navMain
        '
        Me.navMain.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.navMain.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.Context
        Me.navMain.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.RemovePageAndDispose
        Me.navMain.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Logic
        Me.navMain.Location = New System.Drawing.Point(12, 217)
        Me.navMain.Name = "navMain"
        Me.navMain.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.pageTable, Me.pageView, Me.pageStoredProcedure, Me.pageFunction, Me.pageTrigger, Me.pageIndex})
        Me.navMain.SelectedIndex = 0
        Me.navMain.Size = New System.Drawing.Size(569, 225)
        Me.navMain.TabIndex = 179
        Me.navMain.Text = "KryptonNavigator1"
        '
        'pageTable
        '
        Me.pageTable.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageTable.Controls.Add(Me.chkEnableTable)
        Me.pageTable.Controls.Add(Me.navTable)
        Me.pageTable.Controls.Add(Me.picTable)
        Me.pageTable.Controls.Add(Me.cmbTable)
        Me.pageTable.Controls.Add(Me.KryptonLabel18)
        Me.pageTable.Flags = 65534
        Me.pageTable.LastVisibleSet = True
        Me.pageTable.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageTable.Name = "pageTable"
        Me.pageTable.Size = New System.Drawing.Size(567, 198)
        Me.pageTable.Text = "Script Table"
        Me.pageTable.ToolTipTitle = "Page ToolTip"
        Me.pageTable.UniqueName = "D7CB5D4DD3B943146D85404FE30E7A2E"
        '
        'chkEnableTable
        '
        Me.chkEnableTable.Location = New System.Drawing.Point(12, 52)
        Me.chkEnableTable.Name = "chkEnableTable"
        Me.chkEnableTable.Size = New System.Drawing.Size(60, 20)
        Me.chkEnableTable.TabIndex = 8
        Me.chkEnableTable.Values.Text = "Enable"
        '
        'navTable
        '
        Me.navTable.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.Context
        Me.navTable.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.RemovePageAndDispose
        Me.navTable.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Logic
        Me.navTable.Enabled = False
        Me.navTable.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.HeaderGroup
        Me.navTable.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.navTable.Header.HeaderVisibleSecondary = False
        Me.navTable.Location = New System.Drawing.Point(10, 51)
        Me.navTable.Margin = New System.Windows.Forms.Padding(10, 10, 3, 10)
        Me.navTable.Name = "navTable"
        Me.navTable.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.NoneGroup
        Me.navTable.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage5})
        Me.navTable.SelectedIndex = 0
        Me.navTable.Size = New System.Drawing.Size(461, 136)
        Me.navTable.StateCommon.HeaderGroup.HeaderPrimary.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.navTable.TabIndex = 190
        Me.navTable.Text = "KryptonNavigator5"
        '
        'KryptonPage5
        '
        Me.KryptonPage5.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage5.Controls.Add(Me.chkIfNotExistTable)
        Me.KryptonPage5.Controls.Add(Me.KryptonLabel19)
        Me.KryptonPage5.Controls.Add(Me.cmbVarTable)
        Me.KryptonPage5.Controls.Add(Me.chkIncludeTable)
        Me.KryptonPage5.Flags = 65534
        Me.KryptonPage5.LastVisibleSet = True
        Me.KryptonPage5.Margin = New System.Windows.Forms.Padding(10, 10, 3, 10)
        Me.KryptonPage5.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage5.Name = "KryptonPage5"
        Me.KryptonPage5.Size = New System.Drawing.Size(457, 112)
        Me.KryptonPage5.Text = "KryptonPage5"
        Me.KryptonPage5.TextTitle = "Save SQL Statement"
        Me.KryptonPage5.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage5.UniqueName = "F2F9B278E21B484D6C9869A9D6400F2B"
        '
        'chkIfNotExistTable
        '
        Me.chkIfNotExistTable.Location = New System.Drawing.Point(15, 58)
        Me.chkIfNotExistTable.Name = "chkIfNotExistTable"
        Me.chkIfNotExistTable.Size = New System.Drawing.Size(198, 20)
        Me.chkIfNotExistTable.TabIndex = 129
        Me.chkIfNotExistTable.Values.Text = "Only create if table doesn't exist"
        '
        'KryptonLabel19
        '
        Me.KryptonLabel19.Location = New System.Drawing.Point(13, 9)
        Me.KryptonLabel19.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel19.Name = "KryptonLabel19"
        Me.KryptonLabel19.Size = New System.Drawing.Size(97, 20)
        Me.KryptonLabel19.TabIndex = 128
        Me.KryptonLabel19.Values.Text = "Variable Name :"
        '
        'cmbVarTable
        '
        Me.cmbVarTable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVarTable.DropDownWidth = 299
        Me.cmbVarTable.Location = New System.Drawing.Point(15, 31)
        Me.cmbVarTable.Margin = New System.Windows.Forms.Padding(10, 3, 15, 3)
        Me.cmbVarTable.Name = "cmbVarTable"
        Me.cmbVarTable.Size = New System.Drawing.Size(427, 21)
        Me.cmbVarTable.TabIndex = 126
        '
        'chkIncludeTable
        '
        Me.chkIncludeTable.Location = New System.Drawing.Point(15, 84)
        Me.chkIncludeTable.Name = "chkIncludeTable"
        Me.chkIncludeTable.Size = New System.Drawing.Size(163, 20)
        Me.chkIncludeTable.TabIndex = 127
        Me.chkIncludeTable.Values.Text = "Include ""IF (NOT) EXIST..."""
        '
        'picTable
        '
        Me.picTable.BackColor = System.Drawing.Color.Transparent
        Me.picTable.Image = My.Resources.Resources.pin_blue
        Me.picTable.Location = New System.Drawing.Point(73, 20)
        Me.picTable.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picTable.Name = "picTable"
        Me.picTable.Size = New System.Drawing.Size(16, 16)
        Me.picTable.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTable.TabIndex = 188
        Me.picTable.TabStop = False
        '
        'cmbTable
        '
        Me.cmbTable.DropDownWidth = 300
        Me.cmbTable.Location = New System.Drawing.Point(95, 17)
        Me.cmbTable.Margin = New System.Windows.Forms.Padding(3, 15, 3, 3)
        Me.cmbTable.Name = "cmbTable"
        Me.cmbTable.Size = New System.Drawing.Size(376, 21)
        Me.cmbTable.TabIndex = 7
        '
        'KryptonLabel18
        '
        Me.KryptonLabel18.Location = New System.Drawing.Point(25, 18)
        Me.KryptonLabel18.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel18.Name = "KryptonLabel18"
        Me.KryptonLabel18.Size = New System.Drawing.Size(46, 20)
        Me.KryptonLabel18.TabIndex = 189
        Me.KryptonLabel18.Values.Text = "Table :"
        '
        'pageView
        '
        Me.pageView.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageView.Controls.Add(Me.chkEnableView)
        Me.pageView.Controls.Add(Me.navView)
        Me.pageView.Controls.Add(Me.picView)
        Me.pageView.Controls.Add(Me.cmbView)
        Me.pageView.Controls.Add(Me.KryptonLabel2)
        Me.pageView.Flags = 65534
        Me.pageView.LastVisibleSet = True
        Me.pageView.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageView.Name = "pageView"
        Me.pageView.Size = New System.Drawing.Size(582, 198)
        Me.pageView.Text = "Script View"
        Me.pageView.ToolTipTitle = "Page ToolTip"
        Me.pageView.UniqueName = "9B3C177FF3B44BABBFB32CE59FAEDBEA"
        '
        'chkEnableView
        '
        Me.chkEnableView.Location = New System.Drawing.Point(12, 52)
        Me.chkEnableView.Name = "chkEnableView"
        Me.chkEnableView.Size = New System.Drawing.Size(60, 20)
        Me.chkEnableView.TabIndex = 12
        Me.chkEnableView.Values.Text = "Enable"
        '
        'navView
        '
        Me.navView.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.Context
        Me.navView.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.RemovePageAndDispose
        Me.navView.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Logic
        Me.navView.Enabled = False
        Me.navView.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.HeaderGroup
        Me.navView.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.navView.Header.HeaderVisibleSecondary = False
        Me.navView.Location = New System.Drawing.Point(10, 51)
        Me.navView.Margin = New System.Windows.Forms.Padding(10, 10, 3, 10)
        Me.navView.Name = "navView"
        Me.navView.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.NoneGroup
        Me.navView.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage1})
        Me.navView.SelectedIndex = 0
        Me.navView.Size = New System.Drawing.Size(461, 136)
        Me.navView.StateCommon.HeaderGroup.HeaderPrimary.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.navView.TabIndex = 194
        Me.navView.Text = "KryptonNavigator5"
        '
        'KryptonPage1
        '
        Me.KryptonPage1.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage1.Controls.Add(Me.chkIfNotExistView)
        Me.KryptonPage1.Controls.Add(Me.chkIncludeView)
        Me.KryptonPage1.Controls.Add(Me.cmbVarView)
        Me.KryptonPage1.Controls.Add(Me.KryptonLabel3)
        Me.KryptonPage1.Flags = 65534
        Me.KryptonPage1.LastVisibleSet = True
        Me.KryptonPage1.Margin = New System.Windows.Forms.Padding(10, 10, 3, 10)
        Me.KryptonPage1.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage1.Name = "KryptonPage1"
        Me.KryptonPage1.Size = New System.Drawing.Size(457, 112)
        Me.KryptonPage1.Text = "KryptonPage1"
        Me.KryptonPage1.TextTitle = "Save SQL Statement"
        Me.KryptonPage1.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage1.UniqueName = "F2F9B278E21B484D6C9869A9D6400F2B"
        '
        'chkIfNotExistView
        '
        Me.chkIfNotExistView.Location = New System.Drawing.Point(15, 58)
        Me.chkIfNotExistView.Name = "chkIfNotExistView"
        Me.chkIfNotExistView.Size = New System.Drawing.Size(195, 20)
        Me.chkIfNotExistView.TabIndex = 135
        Me.chkIfNotExistView.Values.Text = "Only create if view doesn't exist"
        '
        'chkIncludeView
        '
        Me.chkIncludeView.Location = New System.Drawing.Point(15, 84)
        Me.chkIncludeView.Name = "chkIncludeView"
        Me.chkIncludeView.Size = New System.Drawing.Size(163, 20)
        Me.chkIncludeView.TabIndex = 133
        Me.chkIncludeView.Values.Text = "Include ""IF (NOT) EXIST..."""
        '
        'cmbVarView
        '
        Me.cmbVarView.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVarView.DropDownWidth = 299
        Me.cmbVarView.Location = New System.Drawing.Point(15, 31)
        Me.cmbVarView.Margin = New System.Windows.Forms.Padding(10, 3, 15, 3)
        Me.cmbVarView.Name = "cmbVarView"
        Me.cmbVarView.Size = New System.Drawing.Size(427, 21)
        Me.cmbVarView.TabIndex = 132
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(13, 9)
        Me.KryptonLabel3.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(97, 20)
        Me.KryptonLabel3.TabIndex = 134
        Me.KryptonLabel3.Values.Text = "Variable Name :"
        '
        'picView
        '
        Me.picView.BackColor = System.Drawing.Color.Transparent
        Me.picView.Image = My.Resources.Resources.pin_blue
        Me.picView.Location = New System.Drawing.Point(73, 20)
        Me.picView.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picView.Name = "picView"
        Me.picView.Size = New System.Drawing.Size(16, 16)
        Me.picView.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picView.TabIndex = 192
        Me.picView.TabStop = False
        '
        'cmbView
        '
        Me.cmbView.DropDownWidth = 300
        Me.cmbView.Location = New System.Drawing.Point(95, 17)
        Me.cmbView.Margin = New System.Windows.Forms.Padding(3, 15, 3, 3)
        Me.cmbView.Name = "cmbView"
        Me.cmbView.Size = New System.Drawing.Size(376, 21)
        Me.cmbView.TabIndex = 11
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(28, 18)
        Me.KryptonLabel2.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(43, 20)
        Me.KryptonLabel2.TabIndex = 193
        Me.KryptonLabel2.Values.Text = "View :"
        '
        'pageStoredProcedure
        '
        Me.pageStoredProcedure.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageStoredProcedure.Controls.Add(Me.picSPlist)
        Me.pageStoredProcedure.Controls.Add(Me.cmbSPlist)
        Me.pageStoredProcedure.Controls.Add(Me.KryptonLabel5)
        Me.pageStoredProcedure.Controls.Add(Me.chkEnableStoredProcedure)
        Me.pageStoredProcedure.Controls.Add(Me.navSPlist)
        Me.pageStoredProcedure.Flags = 65534
        Me.pageStoredProcedure.LastVisibleSet = True
        Me.pageStoredProcedure.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageStoredProcedure.Name = "pageStoredProcedure"
        Me.pageStoredProcedure.Size = New System.Drawing.Size(582, 198)
        Me.pageStoredProcedure.Text = "Script Stored Procedure"
        Me.pageStoredProcedure.ToolTipTitle = "Page ToolTip"
        Me.pageStoredProcedure.UniqueName = "73CEA7A03B924ECFE7A087C52FE576EC"
        '
        'picSPlist
        '
        Me.picSPlist.BackColor = System.Drawing.Color.Transparent
        Me.picSPlist.Image = My.Resources.Resources.pin_blue
        Me.picSPlist.Location = New System.Drawing.Point(73, 20)
        Me.picSPlist.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSPlist.Name = "picSPlist"
        Me.picSPlist.Size = New System.Drawing.Size(16, 16)
        Me.picSPlist.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSPlist.TabIndex = 199
        Me.picSPlist.TabStop = False
        '
        'cmbSPlist
        '
        Me.cmbSPlist.DropDownWidth = 300
        Me.cmbSPlist.Location = New System.Drawing.Point(95, 17)
        Me.cmbSPlist.Margin = New System.Windows.Forms.Padding(3, 15, 3, 3)
        Me.cmbSPlist.Name = "cmbSPlist"
        Me.cmbSPlist.Size = New System.Drawing.Size(376, 21)
        Me.cmbSPlist.TabIndex = 15
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(19, 18)
        Me.KryptonLabel5.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(52, 20)
        Me.KryptonLabel5.TabIndex = 200
        Me.KryptonLabel5.Values.Text = "SP List :"
        '
        'chkEnableStoredProcedure
        '
        Me.chkEnableStoredProcedure.Location = New System.Drawing.Point(12, 52)
        Me.chkEnableStoredProcedure.Name = "chkEnableStoredProcedure"
        Me.chkEnableStoredProcedure.Size = New System.Drawing.Size(60, 20)
        Me.chkEnableStoredProcedure.TabIndex = 16
        Me.chkEnableStoredProcedure.Values.Text = "Enable"
        '
        'navSPlist
        '
        Me.navSPlist.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.Context
        Me.navSPlist.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.RemovePageAndDispose
        Me.navSPlist.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Logic
        Me.navSPlist.Enabled = False
        Me.navSPlist.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.HeaderGroup
        Me.navSPlist.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.navSPlist.Header.HeaderVisibleSecondary = False
        Me.navSPlist.Location = New System.Drawing.Point(10, 51)
        Me.navSPlist.Margin = New System.Windows.Forms.Padding(10, 10, 3, 10)
        Me.navSPlist.Name = "navSPlist"
        Me.navSPlist.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.NoneGroup
        Me.navSPlist.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage2})
        Me.navSPlist.SelectedIndex = 0
        Me.navSPlist.Size = New System.Drawing.Size(461, 109)
        Me.navSPlist.StateCommon.HeaderGroup.HeaderPrimary.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.navSPlist.TabIndex = 195
        Me.navSPlist.Text = "KryptonNavigator5"
        '
        'KryptonPage2
        '
        Me.KryptonPage2.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage2.Controls.Add(Me.cmbVarStoredProcedure)
        Me.KryptonPage2.Controls.Add(Me.KryptonLabel4)
        Me.KryptonPage2.Flags = 65534
        Me.KryptonPage2.LastVisibleSet = True
        Me.KryptonPage2.Margin = New System.Windows.Forms.Padding(10, 10, 3, 10)
        Me.KryptonPage2.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage2.Name = "KryptonPage2"
        Me.KryptonPage2.Size = New System.Drawing.Size(457, 85)
        Me.KryptonPage2.Text = "KryptonPage2"
        Me.KryptonPage2.TextTitle = "Save SQL Statement"
        Me.KryptonPage2.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage2.UniqueName = "F2F9B278E21B484D6C9869A9D6400F2B"
        '
        'cmbVarStoredProcedure
        '
        Me.cmbVarStoredProcedure.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVarStoredProcedure.DropDownWidth = 299
        Me.cmbVarStoredProcedure.Location = New System.Drawing.Point(15, 31)
        Me.cmbVarStoredProcedure.Margin = New System.Windows.Forms.Padding(10, 3, 15, 3)
        Me.cmbVarStoredProcedure.Name = "cmbVarStoredProcedure"
        Me.cmbVarStoredProcedure.Size = New System.Drawing.Size(427, 21)
        Me.cmbVarStoredProcedure.TabIndex = 134
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(13, 9)
        Me.KryptonLabel4.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(97, 20)
        Me.KryptonLabel4.TabIndex = 135
        Me.KryptonLabel4.Values.Text = "Variable Name :"
        '
        'pageFunction
        '
        Me.pageFunction.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageFunction.Controls.Add(Me.chkEnableFunction)
        Me.pageFunction.Controls.Add(Me.navFunction)
        Me.pageFunction.Controls.Add(Me.picFunctions)
        Me.pageFunction.Controls.Add(Me.cmbFunctions)
        Me.pageFunction.Controls.Add(Me.KryptonLabel6)
        Me.pageFunction.Flags = 65534
        Me.pageFunction.LastVisibleSet = True
        Me.pageFunction.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageFunction.Name = "pageFunction"
        Me.pageFunction.Size = New System.Drawing.Size(582, 198)
        Me.pageFunction.Text = "Script Function"
        Me.pageFunction.ToolTipTitle = "Page ToolTip"
        Me.pageFunction.UniqueName = "A3A8A6F3E44E4482028D39555897B34B"
        '
        'chkEnableFunction
        '
        Me.chkEnableFunction.Location = New System.Drawing.Point(12, 52)
        Me.chkEnableFunction.Name = "chkEnableFunction"
        Me.chkEnableFunction.Size = New System.Drawing.Size(60, 20)
        Me.chkEnableFunction.TabIndex = 205
        Me.chkEnableFunction.Values.Text = "Enable"
        '
        'navFunction
        '
        Me.navFunction.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.Context
        Me.navFunction.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.RemovePageAndDispose
        Me.navFunction.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Logic
        Me.navFunction.Enabled = False
        Me.navFunction.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.HeaderGroup
        Me.navFunction.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.navFunction.Header.HeaderVisibleSecondary = False
        Me.navFunction.Location = New System.Drawing.Point(10, 51)
        Me.navFunction.Margin = New System.Windows.Forms.Padding(10, 10, 3, 10)
        Me.navFunction.Name = "navFunction"
        Me.navFunction.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.NoneGroup
        Me.navFunction.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage3})
        Me.navFunction.SelectedIndex = 0
        Me.navFunction.Size = New System.Drawing.Size(461, 109)
        Me.navFunction.StateCommon.HeaderGroup.HeaderPrimary.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.navFunction.TabIndex = 204
        Me.navFunction.Text = "KryptonNavigator5"
        '
        'KryptonPage3
        '
        Me.KryptonPage3.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage3.Controls.Add(Me.cmbVarFunction)
        Me.KryptonPage3.Controls.Add(Me.KryptonLabel8)
        Me.KryptonPage3.Flags = 65534
        Me.KryptonPage3.LastVisibleSet = True
        Me.KryptonPage3.Margin = New System.Windows.Forms.Padding(10, 10, 3, 10)
        Me.KryptonPage3.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage3.Name = "KryptonPage3"
        Me.KryptonPage3.Size = New System.Drawing.Size(457, 85)
        Me.KryptonPage3.Text = "KryptonPage3"
        Me.KryptonPage3.TextTitle = "Save Function Statement"
        Me.KryptonPage3.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage3.UniqueName = "F2F9B278E21B484D6C9869A9D6400F2B"
        '
        'cmbVarFunction
        '
        Me.cmbVarFunction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVarFunction.DropDownWidth = 299
        Me.cmbVarFunction.Location = New System.Drawing.Point(15, 31)
        Me.cmbVarFunction.Margin = New System.Windows.Forms.Padding(10, 3, 15, 3)
        Me.cmbVarFunction.Name = "cmbVarFunction"
        Me.cmbVarFunction.Size = New System.Drawing.Size(427, 21)
        Me.cmbVarFunction.TabIndex = 136
        '
        'KryptonLabel8
        '
        Me.KryptonLabel8.Location = New System.Drawing.Point(13, 9)
        Me.KryptonLabel8.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel8.Name = "KryptonLabel8"
        Me.KryptonLabel8.Size = New System.Drawing.Size(97, 20)
        Me.KryptonLabel8.TabIndex = 137
        Me.KryptonLabel8.Values.Text = "Variable Name :"
        '
        'picFunctions
        '
        Me.picFunctions.BackColor = System.Drawing.Color.Transparent
        Me.picFunctions.Image = My.Resources.Resources.pin_blue
        Me.picFunctions.Location = New System.Drawing.Point(73, 20)
        Me.picFunctions.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picFunctions.Name = "picFunctions"
        Me.picFunctions.Size = New System.Drawing.Size(16, 16)
        Me.picFunctions.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFunctions.TabIndex = 202
        Me.picFunctions.TabStop = False
        '
        'cmbFunctions
        '
        Me.cmbFunctions.DropDownWidth = 300
        Me.cmbFunctions.Location = New System.Drawing.Point(95, 17)
        Me.cmbFunctions.Margin = New System.Windows.Forms.Padding(3, 15, 3, 3)
        Me.cmbFunctions.Name = "cmbFunctions"
        Me.cmbFunctions.Size = New System.Drawing.Size(376, 21)
        Me.cmbFunctions.TabIndex = 201
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.Location = New System.Drawing.Point(7, 18)
        Me.KryptonLabel6.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(64, 20)
        Me.KryptonLabel6.TabIndex = 203
        Me.KryptonLabel6.Values.Text = "Function :"
        '
        'pageTrigger
        '
        Me.pageTrigger.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageTrigger.Controls.Add(Me.chkEnableTrigger)
        Me.pageTrigger.Controls.Add(Me.navTrigger)
        Me.pageTrigger.Controls.Add(Me.picTrigger)
        Me.pageTrigger.Controls.Add(Me.cmbTriggers)
        Me.pageTrigger.Controls.Add(Me.KryptonLabel7)
        Me.pageTrigger.Flags = 65534
        Me.pageTrigger.LastVisibleSet = True
        Me.pageTrigger.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageTrigger.Name = "pageTrigger"
        Me.pageTrigger.Size = New System.Drawing.Size(567, 198)
        Me.pageTrigger.Text = "Script Trigger"
        Me.pageTrigger.ToolTipTitle = "Page ToolTip"
        Me.pageTrigger.UniqueName = "6C8CC171CA1545B6B7AC443D73D79489"
        '
        'chkEnableTrigger
        '
        Me.chkEnableTrigger.Location = New System.Drawing.Point(12, 52)
        Me.chkEnableTrigger.Name = "chkEnableTrigger"
        Me.chkEnableTrigger.Size = New System.Drawing.Size(60, 20)
        Me.chkEnableTrigger.TabIndex = 208
        Me.chkEnableTrigger.Values.Text = "Enable"
        '
        'navTrigger
        '
        Me.navTrigger.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.Context
        Me.navTrigger.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.RemovePageAndDispose
        Me.navTrigger.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Logic
        Me.navTrigger.Enabled = False
        Me.navTrigger.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.HeaderGroup
        Me.navTrigger.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.navTrigger.Header.HeaderVisibleSecondary = False
        Me.navTrigger.Location = New System.Drawing.Point(10, 51)
        Me.navTrigger.Margin = New System.Windows.Forms.Padding(10, 10, 3, 10)
        Me.navTrigger.Name = "navTrigger"
        Me.navTrigger.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.NoneGroup
        Me.navTrigger.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage4})
        Me.navTrigger.SelectedIndex = 0
        Me.navTrigger.Size = New System.Drawing.Size(461, 109)
        Me.navTrigger.StateCommon.HeaderGroup.HeaderPrimary.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.navTrigger.TabIndex = 207
        Me.navTrigger.Text = "KryptonNavigator5"
        '
        'KryptonPage4
        '
        Me.KryptonPage4.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage4.Controls.Add(Me.cmbVarTrigger)
        Me.KryptonPage4.Controls.Add(Me.KryptonLabel9)
        Me.KryptonPage4.Flags = 65534
        Me.KryptonPage4.LastVisibleSet = True
        Me.KryptonPage4.Margin = New System.Windows.Forms.Padding(10, 10, 3, 10)
        Me.KryptonPage4.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage4.Name = "KryptonPage4"
        Me.KryptonPage4.Size = New System.Drawing.Size(457, 85)
        Me.KryptonPage4.Text = "KryptonPage4"
        Me.KryptonPage4.TextTitle = "Save Trigger Statement"
        Me.KryptonPage4.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage4.UniqueName = "F2F9B278E21B484D6C9869A9D6400F2B"
        '
        'cmbVarTrigger
        '
        Me.cmbVarTrigger.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVarTrigger.DropDownWidth = 299
        Me.cmbVarTrigger.Location = New System.Drawing.Point(15, 31)
        Me.cmbVarTrigger.Margin = New System.Windows.Forms.Padding(10, 3, 15, 3)
        Me.cmbVarTrigger.Name = "cmbVarTrigger"
        Me.cmbVarTrigger.Size = New System.Drawing.Size(427, 21)
        Me.cmbVarTrigger.TabIndex = 136
        '
        'KryptonLabel9
        '
        Me.KryptonLabel9.Location = New System.Drawing.Point(13, 9)
        Me.KryptonLabel9.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel9.Name = "KryptonLabel9"
        Me.KryptonLabel9.Size = New System.Drawing.Size(97, 20)
        Me.KryptonLabel9.TabIndex = 137
        Me.KryptonLabel9.Values.Text = "Variable Name :"
        '
        'picTrigger
        '
        Me.picTrigger.BackColor = System.Drawing.Color.Transparent
        Me.picTrigger.Image = My.Resources.Resources.pin_blue
        Me.picTrigger.Location = New System.Drawing.Point(73, 20)
        Me.picTrigger.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picTrigger.Name = "picTrigger"
        Me.picTrigger.Size = New System.Drawing.Size(16, 16)
        Me.picTrigger.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTrigger.TabIndex = 205
        Me.picTrigger.TabStop = False
        '
        'cmbTriggers
        '
        Me.cmbTriggers.DropDownWidth = 300
        Me.cmbTriggers.Location = New System.Drawing.Point(95, 17)
        Me.cmbTriggers.Margin = New System.Windows.Forms.Padding(3, 15, 3, 3)
        Me.cmbTriggers.Name = "cmbTriggers"
        Me.cmbTriggers.Size = New System.Drawing.Size(376, 21)
        Me.cmbTriggers.TabIndex = 204
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(15, 18)
        Me.KryptonLabel7.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(56, 20)
        Me.KryptonLabel7.TabIndex = 206
        Me.KryptonLabel7.Values.Text = "Trigger :"
        '
        'pageIndex
        '
        Me.pageIndex.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageIndex.Controls.Add(Me.chkEnableIndex)
        Me.pageIndex.Controls.Add(Me.navIndex)
        Me.pageIndex.Controls.Add(Me.picTableIndex)
        Me.pageIndex.Controls.Add(Me.cmbTableIndex)
        Me.pageIndex.Controls.Add(Me.KryptonLabel10)
        Me.pageIndex.Flags = 65534
        Me.pageIndex.LastVisibleSet = True
        Me.pageIndex.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageIndex.Name = "pageIndex"
        Me.pageIndex.Size = New System.Drawing.Size(567, 198)
        Me.pageIndex.Text = "Script Index"
        Me.pageIndex.ToolTipTitle = "Page ToolTip"
        Me.pageIndex.UniqueName = "7D5A045C07F54FBB168693AC40CE214F"
        '
        'chkEnableIndex
        '
        Me.chkEnableIndex.Location = New System.Drawing.Point(12, 52)
        Me.chkEnableIndex.Name = "chkEnableIndex"
        Me.chkEnableIndex.Size = New System.Drawing.Size(60, 20)
        Me.chkEnableIndex.TabIndex = 191
        Me.chkEnableIndex.Values.Text = "Enable"
        '
        'navIndex
        '
        Me.navIndex.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.Context
        Me.navIndex.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.RemovePageAndDispose
        Me.navIndex.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Logic
        Me.navIndex.Enabled = False
        Me.navIndex.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.HeaderGroup
        Me.navIndex.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.navIndex.Header.HeaderVisibleSecondary = False
        Me.navIndex.Location = New System.Drawing.Point(10, 51)
        Me.navIndex.Margin = New System.Windows.Forms.Padding(10, 10, 3, 10)
        Me.navIndex.Name = "navIndex"
        Me.navIndex.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.NoneGroup
        Me.navIndex.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage6})
        Me.navIndex.SelectedIndex = 0
        Me.navIndex.Size = New System.Drawing.Size(461, 136)
        Me.navIndex.StateCommon.HeaderGroup.HeaderPrimary.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.navIndex.TabIndex = 193
        Me.navIndex.Text = "KryptonNavigator5"
        '
        'KryptonPage6
        '
        Me.KryptonPage6.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage6.Controls.Add(Me.KryptonLabel12)
        Me.KryptonPage6.Controls.Add(Me.txtIndexFilter)
        Me.KryptonPage6.Controls.Add(Me.picIndexFilter)
        Me.KryptonPage6.Controls.Add(Me.KryptonLabel11)
        Me.KryptonPage6.Controls.Add(Me.cmbVarIndex)
        Me.KryptonPage6.Controls.Add(Me.chkIfExistsDropIndex)
        Me.KryptonPage6.Flags = 65534
        Me.KryptonPage6.LastVisibleSet = True
        Me.KryptonPage6.Margin = New System.Windows.Forms.Padding(10, 10, 3, 10)
        Me.KryptonPage6.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage6.Name = "KryptonPage6"
        Me.KryptonPage6.Size = New System.Drawing.Size(457, 112)
        Me.KryptonPage6.Text = "KryptonPage6"
        Me.KryptonPage6.TextTitle = "Save SQL Statement"
        Me.KryptonPage6.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage6.UniqueName = "F2F9B278E21B484D6C9869A9D6400F2B"
        '
        'KryptonLabel12
        '
        Me.KryptonLabel12.Location = New System.Drawing.Point(208, 59)
        Me.KryptonLabel12.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel12.Name = "KryptonLabel12"
        Me.KryptonLabel12.Size = New System.Drawing.Size(221, 20)
        Me.KryptonLabel12.TabIndex = 196
        Me.KryptonLabel12.Values.Text = "Index name filter (regular-expression) :"
        '
        'txtIndexFilter
        '
        Me.txtIndexFilter.Location = New System.Drawing.Point(213, 81)
        Me.txtIndexFilter.Name = "txtIndexFilter"
        Me.txtIndexFilter.Size = New System.Drawing.Size(229, 23)
        Me.txtIndexFilter.TabIndex = 194
        Me.txtIndexFilter.Text = "."
        '
        'picIndexFilter
        '
        Me.picIndexFilter.BackColor = System.Drawing.Color.Transparent
        Me.picIndexFilter.Image = My.Resources.Resources.pin_blue
        Me.picIndexFilter.Location = New System.Drawing.Point(191, 83)
        Me.picIndexFilter.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picIndexFilter.Name = "picIndexFilter"
        Me.picIndexFilter.Size = New System.Drawing.Size(16, 16)
        Me.picIndexFilter.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIndexFilter.TabIndex = 195
        Me.picIndexFilter.TabStop = False
        '
        'KryptonLabel11
        '
        Me.KryptonLabel11.Location = New System.Drawing.Point(13, 9)
        Me.KryptonLabel11.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel11.Name = "KryptonLabel11"
        Me.KryptonLabel11.Size = New System.Drawing.Size(97, 20)
        Me.KryptonLabel11.TabIndex = 132
        Me.KryptonLabel11.Values.Text = "Variable Name :"
        '
        'cmbVarIndex
        '
        Me.cmbVarIndex.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVarIndex.DropDownWidth = 299
        Me.cmbVarIndex.Location = New System.Drawing.Point(15, 31)
        Me.cmbVarIndex.Margin = New System.Windows.Forms.Padding(10, 3, 15, 3)
        Me.cmbVarIndex.Name = "cmbVarIndex"
        Me.cmbVarIndex.Size = New System.Drawing.Size(427, 21)
        Me.cmbVarIndex.TabIndex = 192
        '
        'chkIfExistsDropIndex
        '
        Me.chkIfExistsDropIndex.Location = New System.Drawing.Point(15, 58)
        Me.chkIfExistsDropIndex.Name = "chkIfExistsDropIndex"
        Me.chkIfExistsDropIndex.Size = New System.Drawing.Size(166, 20)
        Me.chkIfExistsDropIndex.TabIndex = 193
        Me.chkIfExistsDropIndex.Values.Text = "Include ""IF EXISTS...DROP"""
        '
        'picTableIndex
        '
        Me.picTableIndex.BackColor = System.Drawing.Color.Transparent
        Me.picTableIndex.Image = My.Resources.Resources.pin_blue
        Me.picTableIndex.Location = New System.Drawing.Point(73, 20)
        Me.picTableIndex.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picTableIndex.Name = "picTableIndex"
        Me.picTableIndex.Size = New System.Drawing.Size(16, 16)
        Me.picTableIndex.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTableIndex.TabIndex = 191
        Me.picTableIndex.TabStop = False
        '
        'cmbTableIndex
        '
        Me.cmbTableIndex.DropDownWidth = 300
        Me.cmbTableIndex.Location = New System.Drawing.Point(95, 17)
        Me.cmbTableIndex.Margin = New System.Windows.Forms.Padding(3, 15, 3, 3)
        Me.cmbTableIndex.Name = "cmbTableIndex"
        Me.cmbTableIndex.Size = New System.Drawing.Size(376, 21)
        Me.cmbTableIndex.TabIndex = 190
        '
        'KryptonLabel10
        '
        Me.KryptonLabel10.Location = New System.Drawing.Point(25, 18)
        Me.KryptonLabel10.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel10.Name = "KryptonLabel10"
        Me.KryptonLabel10.Size = New System.Drawing.Size(46, 20)
        Me.KryptonLabel10.TabIndex = 192
        Me.KryptonLabel10.Values.Text = "Table :"
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.KryptonLabel1.Location = New System.Drawing.Point(95, 14)
        Me.KryptonLabel1.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(160, 26)
        Me.KryptonLabel1.TabIndex = 178
        Me.KryptonLabel1.Values.Text = "SQL Server Configuration"
        '
        'cmdBrowseTable
        '
        Me.cmdBrowseTable.AutoSize = True
        Me.cmdBrowseTable.Location = New System.Drawing.Point(412, 152)
        Me.cmdBrowseTable.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseTable.Name = "cmdBrowseTable"
        Me.cmdBrowseTable.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseTable.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.cmdBrowseTable, "Refresh tables, views & stored-procedures from database")
        Me.cmdBrowseTable.Values.Image = My.Resources.Resources.data_connection
        Me.cmdBrowseTable.Values.Text = ""
        '
        'chkSQLexportPersist
        '
        Me.chkSQLexportPersist.Location = New System.Drawing.Point(199, 174)
        Me.chkSQLexportPersist.Name = "chkSQLexportPersist"
        Me.chkSQLexportPersist.Size = New System.Drawing.Size(130, 20)
        Me.chkSQLexportPersist.TabIndex = 5
        Me.chkSQLexportPersist.Values.Text = "Persist Security Info"
        '
        'chkSQLexportTrusted
        '
        Me.chkSQLexportTrusted.Checked = True
        Me.chkSQLexportTrusted.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSQLexportTrusted.Location = New System.Drawing.Point(199, 152)
        Me.chkSQLexportTrusted.Name = "chkSQLexportTrusted"
        Me.chkSQLexportTrusted.Size = New System.Drawing.Size(130, 20)
        Me.chkSQLexportTrusted.TabIndex = 4
        Me.chkSQLexportTrusted.Values.Text = "Trusted Connection"
        '
        'lblSQLexportPassword
        '
        Me.lblSQLexportPassword.Enabled = False
        Me.lblSQLexportPassword.Location = New System.Drawing.Point(104, 126)
        Me.lblSQLexportPassword.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.lblSQLexportPassword.Name = "lblSQLexportPassword"
        Me.lblSQLexportPassword.Size = New System.Drawing.Size(68, 20)
        Me.lblSQLexportPassword.TabIndex = 177
        Me.lblSQLexportPassword.Values.Text = "Password :"
        '
        'txtSQLexportPassword
        '
        Me.txtSQLexportPassword.Enabled = False
        Me.txtSQLexportPassword.Location = New System.Drawing.Point(199, 126)
        Me.txtSQLexportPassword.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtSQLexportPassword.Name = "txtSQLexportPassword"
        Me.txtSQLexportPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtSQLexportPassword.Size = New System.Drawing.Size(239, 23)
        Me.txtSQLexportPassword.TabIndex = 3
        Me.txtSQLexportPassword.UseSystemPasswordChar = True
        '
        'picSQLexportPassword
        '
        Me.picSQLexportPassword.BackColor = System.Drawing.Color.Transparent
        Me.picSQLexportPassword.Enabled = False
        Me.picSQLexportPassword.Image = My.Resources.Resources.pin_blue
        Me.picSQLexportPassword.Location = New System.Drawing.Point(177, 128)
        Me.picSQLexportPassword.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSQLexportPassword.Name = "picSQLexportPassword"
        Me.picSQLexportPassword.Size = New System.Drawing.Size(16, 16)
        Me.picSQLexportPassword.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSQLexportPassword.TabIndex = 176
        Me.picSQLexportPassword.TabStop = False
        '
        'lblSQLexportUsername
        '
        Me.lblSQLexportUsername.Enabled = False
        Me.lblSQLexportUsername.Location = New System.Drawing.Point(104, 101)
        Me.lblSQLexportUsername.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.lblSQLexportUsername.Name = "lblSQLexportUsername"
        Me.lblSQLexportUsername.Size = New System.Drawing.Size(71, 20)
        Me.lblSQLexportUsername.TabIndex = 175
        Me.lblSQLexportUsername.Values.Text = "Username :"
        '
        'txtSQLexportUsername
        '
        Me.txtSQLexportUsername.Enabled = False
        Me.txtSQLexportUsername.Location = New System.Drawing.Point(199, 101)
        Me.txtSQLexportUsername.Name = "txtSQLexportUsername"
        Me.txtSQLexportUsername.Size = New System.Drawing.Size(239, 23)
        Me.txtSQLexportUsername.TabIndex = 2
        '
        'picSQLexportUsername
        '
        Me.picSQLexportUsername.BackColor = System.Drawing.Color.Transparent
        Me.picSQLexportUsername.Enabled = False
        Me.picSQLexportUsername.Image = My.Resources.Resources.pin_blue
        Me.picSQLexportUsername.Location = New System.Drawing.Point(177, 103)
        Me.picSQLexportUsername.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSQLexportUsername.Name = "picSQLexportUsername"
        Me.picSQLexportUsername.Size = New System.Drawing.Size(16, 16)
        Me.picSQLexportUsername.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSQLexportUsername.TabIndex = 174
        Me.picSQLexportUsername.TabStop = False
        '
        'KryptonLabel24
        '
        Me.KryptonLabel24.Location = New System.Drawing.Point(108, 75)
        Me.KryptonLabel24.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel24.Name = "KryptonLabel24"
        Me.KryptonLabel24.Size = New System.Drawing.Size(67, 20)
        Me.KryptonLabel24.TabIndex = 172
        Me.KryptonLabel24.Values.Text = "Database :"
        '
        'txtSQLexportDatabase
        '
        Me.txtSQLexportDatabase.Location = New System.Drawing.Point(199, 75)
        Me.txtSQLexportDatabase.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtSQLexportDatabase.Name = "txtSQLexportDatabase"
        Me.txtSQLexportDatabase.Size = New System.Drawing.Size(239, 23)
        Me.txtSQLexportDatabase.TabIndex = 1
        '
        'picSQLexportDatabase
        '
        Me.picSQLexportDatabase.BackColor = System.Drawing.Color.Transparent
        Me.picSQLexportDatabase.Image = My.Resources.Resources.pin_blue
        Me.picSQLexportDatabase.Location = New System.Drawing.Point(177, 77)
        Me.picSQLexportDatabase.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSQLexportDatabase.Name = "picSQLexportDatabase"
        Me.picSQLexportDatabase.Size = New System.Drawing.Size(16, 16)
        Me.picSQLexportDatabase.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSQLexportDatabase.TabIndex = 169
        Me.picSQLexportDatabase.TabStop = False
        '
        'KryptonLabel25
        '
        Me.KryptonLabel25.Location = New System.Drawing.Point(124, 50)
        Me.KryptonLabel25.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel25.Name = "KryptonLabel25"
        Me.KryptonLabel25.Size = New System.Drawing.Size(51, 20)
        Me.KryptonLabel25.TabIndex = 167
        Me.KryptonLabel25.Values.Text = "Server :"
        '
        'txtSQLexportServer
        '
        Me.txtSQLexportServer.Location = New System.Drawing.Point(199, 50)
        Me.txtSQLexportServer.Margin = New System.Windows.Forms.Padding(3, 15, 15, 3)
        Me.txtSQLexportServer.Name = "txtSQLexportServer"
        Me.txtSQLexportServer.Size = New System.Drawing.Size(239, 23)
        Me.txtSQLexportServer.TabIndex = 0
        '
        'picSQLexportServer
        '
        Me.picSQLexportServer.BackColor = System.Drawing.Color.Transparent
        Me.picSQLexportServer.Image = My.Resources.Resources.pin_blue
        Me.picSQLexportServer.Location = New System.Drawing.Point(177, 52)
        Me.picSQLexportServer.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSQLexportServer.Name = "picSQLexportServer"
        Me.picSQLexportServer.Size = New System.Drawing.Size(16, 16)
        Me.picSQLexportServer.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSQLexportServer.TabIndex = 164
        Me.picSQLexportServer.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.is_ScriptObject
        Me.PictureBox1.Location = New System.Drawing.Point(50, 453)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 120
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(463, 460)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(118, 25)
        Me.cmdCancel.TabIndex = 19
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(49, 460)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(408, 25)
        Me.cmdOk.TabIndex = 18
        Me.cmdOk.Values.Text = "&Ok"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = My.Resources.Resources.il_ScriptObject
        Me.picIcon.Location = New System.Drawing.Point(12, 453)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 119
        Me.picIcon.TabStop = False
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandScriptObject
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(593, 497)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandScriptObject"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ScriptObject Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.navMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navMain.ResumeLayout(False)
        CType(Me.pageTable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageTable.ResumeLayout(False)
        Me.pageTable.PerformLayout()
        CType(Me.navTable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navTable.ResumeLayout(False)
        CType(Me.KryptonPage5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage5.ResumeLayout(False)
        Me.KryptonPage5.PerformLayout()
        CType(Me.cmbVarTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageView.ResumeLayout(False)
        Me.pageView.PerformLayout()
        CType(Me.navView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navView.ResumeLayout(False)
        CType(Me.KryptonPage1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage1.ResumeLayout(False)
        Me.KryptonPage1.PerformLayout()
        CType(Me.cmbVarView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageStoredProcedure, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageStoredProcedure.ResumeLayout(False)
        Me.pageStoredProcedure.PerformLayout()
        CType(Me.picSPlist, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbSPlist, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.navSPlist, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navSPlist.ResumeLayout(False)
        CType(Me.KryptonPage2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage2.ResumeLayout(False)
        Me.KryptonPage2.PerformLayout()
        CType(Me.cmbVarStoredProcedure, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageFunction, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageFunction.ResumeLayout(False)
        Me.pageFunction.PerformLayout()
        CType(Me.navFunction, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navFunction.ResumeLayout(False)
        CType(Me.KryptonPage3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage3.ResumeLayout(False)
        Me.KryptonPage3.PerformLayout()
        CType(Me.cmbVarFunction, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFunctions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbFunctions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageTrigger, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageTrigger.ResumeLayout(False)
        Me.pageTrigger.PerformLayout()
        CType(Me.navTrigger, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navTrigger.ResumeLayout(False)
        CType(Me.KryptonPage4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage4.ResumeLayout(False)
        Me.KryptonPage4.PerformLayout()
        CType(Me.cmbVarTrigger, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTrigger, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbTriggers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageIndex, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageIndex.ResumeLayout(False)
        Me.pageIndex.PerformLayout()
        CType(Me.navIndex, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navIndex.ResumeLayout(False)
        CType(Me.KryptonPage6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage6.ResumeLayout(False)
        Me.KryptonPage6.PerformLayout()
        CType(Me.picIndexFilter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbVarIndex, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTableIndex, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbTableIndex, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSQLexportPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSQLexportUsername, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSQLexportDatabase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSQLexportServer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Public Sub New()
        InitializeComponent()
    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents chkSQLexportPersist As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkSQLexportTrusted As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents lblSQLexportPassword As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtSQLexportPassword As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picSQLexportPassword As System.Windows.Forms.PictureBox
    Friend WithEvents lblSQLexportUsername As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtSQLexportUsername As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picSQLexportUsername As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel24 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtSQLexportDatabase As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picSQLexportDatabase As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel25 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtSQLexportServer As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picSQLexportServer As System.Windows.Forms.PictureBox
    Friend WithEvents navMain As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents pageTable As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents pageView As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents pageStoredProcedure As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents cmdBrowseTable As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picTable As System.Windows.Forms.PictureBox
    Friend WithEvents cmbTable As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel18 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picView As System.Windows.Forms.PictureBox
    Friend WithEvents cmbView As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents navTable As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage5 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents chkEnableTable As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkEnableView As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents navView As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage1 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents chkEnableStoredProcedure As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents navSPlist As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage2 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents picSPlist As System.Windows.Forms.PictureBox
    Friend WithEvents cmbSPlist As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents pageFunction As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents picFunctions As System.Windows.Forms.PictureBox
    Friend WithEvents cmbFunctions As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents pageTrigger As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents picTrigger As System.Windows.Forms.PictureBox
    Friend WithEvents cmbTriggers As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents chkIfNotExistTable As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkIncludeTable As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents cmbVarTable As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel19 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents chkIfNotExistView As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkIncludeView As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents cmbVarView As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmbVarStoredProcedure As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents chkEnableFunction As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents navFunction As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage3 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents cmbVarFunction As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel8 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents chkEnableTrigger As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents navTrigger As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage4 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents cmbVarTrigger As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel9 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents pageIndex As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents picTableIndex As System.Windows.Forms.PictureBox
    Friend WithEvents cmbTableIndex As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel10 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents chkEnableIndex As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents navIndex As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage6 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents KryptonLabel11 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmbVarIndex As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents chkIfExistsDropIndex As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonLabel12 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtIndexFilter As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picIndexFilter As System.Windows.Forms.PictureBox

End Class
