Imports Microsoft.VisualBasic.CompilerServices
Imports ComponentFactory.Krypton.Toolkit

Partial Class frmCommandSelectCase
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommandSelectCase))
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.navMain = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.navCase1 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.KryptonGroup2 = New ComponentFactory.Krypton.Toolkit.KryptonGroup()
        Me.cmdSetupScript1 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.optRunScript1 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.chkExit1 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmdSetup1 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmbPlugins1 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.optPlugins1 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.chkCommandsOnly1 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmbWorkflows1 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.optWorkflows1 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.picWorkflow1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtCase1 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picCase1 = New System.Windows.Forms.PictureBox()
        Me.navCase2 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.KryptonGroup3 = New ComponentFactory.Krypton.Toolkit.KryptonGroup()
        Me.cmdSetupScript2 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.optRunScript2 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.chkExit2 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmdSetup2 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmbPlugins2 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.optPlugins2 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.chkCommandsOnly2 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmbWorkflows2 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.optWorkflows2 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.picWorkflows2 = New System.Windows.Forms.PictureBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtCase2 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picCase2 = New System.Windows.Forms.PictureBox()
        Me.navCase3 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.KryptonGroup4 = New ComponentFactory.Krypton.Toolkit.KryptonGroup()
        Me.cmdSetupScript3 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.optRunScript3 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.chkExit3 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmdSetup3 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmbPlugins3 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.optPlugins3 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.chkCommandsOnly3 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmbWorkflows3 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.optWorkflows3 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.picWorkflows3 = New System.Windows.Forms.PictureBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtCase3 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picCase3 = New System.Windows.Forms.PictureBox()
        Me.navCase4 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.KryptonGroup5 = New ComponentFactory.Krypton.Toolkit.KryptonGroup()
        Me.cmdSetupScript4 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.optRunScript4 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.chkExit4 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmdSetup4 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmbPlugins4 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.optPlugins4 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.chkCommandsOnly4 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmbWorkflows4 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.optWorkflows4 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.picWorkflows4 = New System.Windows.Forms.PictureBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtCase4 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picCase4 = New System.Windows.Forms.PictureBox()
        Me.navCase5 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.KryptonGroup6 = New ComponentFactory.Krypton.Toolkit.KryptonGroup()
        Me.cmdSetupScript5 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.optRunScript5 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.chkExit5 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmdSetup5 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmbPlugins5 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.optPlugins5 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.chkCommandsOnly5 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmbWorkflows5 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.optWorkflows5 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.picWorkflows5 = New System.Windows.Forms.PictureBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtCase5 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picCase5 = New System.Windows.Forms.PictureBox()
        Me.navCase6 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.KryptonGroup7 = New ComponentFactory.Krypton.Toolkit.KryptonGroup()
        Me.cmdSetupScript6 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.optRunScript6 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.chkExit6 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmdSetup6 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmbPlugins6 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.optPlugins6 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.chkCommandsOnly6 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmbWorkflows6 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.optWorkflows6 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.picWorkflows6 = New System.Windows.Forms.PictureBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtCase6 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picCase6 = New System.Windows.Forms.PictureBox()
        Me.navCase7 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.KryptonGroup8 = New ComponentFactory.Krypton.Toolkit.KryptonGroup()
        Me.cmdSetupScript7 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.optRunScript7 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.chkExit7 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmdSetup7 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmbPlugins7 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.optPlugins7 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.chkCommandsOnly7 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmbWorkflows7 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.optWorkflows7 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.picWorkflows7 = New System.Windows.Forms.PictureBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.KryptonLabel8 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtCase7 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picCase7 = New System.Windows.Forms.PictureBox()
        Me.navElse = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.KryptonGroup9 = New ComponentFactory.Krypton.Toolkit.KryptonGroup()
        Me.cmdSetupScriptElse = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.optRunScriptElse = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optElseDisabled = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.chkExitElse = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmdSetupElse = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmbPluginsElse = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.optPluginsElse = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.chkCommandsOnlyElse = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmbWorkflowsElse = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.optWorkflowsElse = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.picWorkflowsElse = New System.Windows.Forms.PictureBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.chkCaseSensitive = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.txtSelect = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picSelect = New System.Windows.Forms.PictureBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.navMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navMain.SuspendLayout()
        CType(Me.navCase1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navCase1.SuspendLayout()
        CType(Me.KryptonGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroup2.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonGroup2.Panel.SuspendLayout()
        Me.KryptonGroup2.SuspendLayout()
        CType(Me.cmbPlugins1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbWorkflows1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWorkflow1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCase1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.navCase2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navCase2.SuspendLayout()
        CType(Me.KryptonGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroup3.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonGroup3.Panel.SuspendLayout()
        Me.KryptonGroup3.SuspendLayout()
        CType(Me.cmbPlugins2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbWorkflows2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWorkflows2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCase2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.navCase3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navCase3.SuspendLayout()
        CType(Me.KryptonGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroup4.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonGroup4.Panel.SuspendLayout()
        Me.KryptonGroup4.SuspendLayout()
        CType(Me.cmbPlugins3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbWorkflows3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWorkflows3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCase3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.navCase4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navCase4.SuspendLayout()
        CType(Me.KryptonGroup5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroup5.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonGroup5.Panel.SuspendLayout()
        Me.KryptonGroup5.SuspendLayout()
        CType(Me.cmbPlugins4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbWorkflows4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWorkflows4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCase4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.navCase5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navCase5.SuspendLayout()
        CType(Me.KryptonGroup6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroup6.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonGroup6.Panel.SuspendLayout()
        Me.KryptonGroup6.SuspendLayout()
        CType(Me.cmbPlugins5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbWorkflows5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWorkflows5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCase5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.navCase6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navCase6.SuspendLayout()
        CType(Me.KryptonGroup7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroup7.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonGroup7.Panel.SuspendLayout()
        Me.KryptonGroup7.SuspendLayout()
        CType(Me.cmbPlugins6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbWorkflows6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWorkflows6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCase6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.navCase7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navCase7.SuspendLayout()
        CType(Me.KryptonGroup8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroup8.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonGroup8.Panel.SuspendLayout()
        Me.KryptonGroup8.SuspendLayout()
        CType(Me.cmbPlugins7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbWorkflows7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWorkflows7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCase7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.navElse, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navElse.SuspendLayout()
        CType(Me.KryptonGroup9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroup9.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonGroup9.Panel.SuspendLayout()
        Me.KryptonGroup9.SuspendLayout()
        CType(Me.cmbPluginsElse, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbWorkflowsElse, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWorkflowsElse, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.navMain)
        Me.KryptonPanel.Controls.Add(Me.chkCaseSensitive)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.txtSelect)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.picSelect)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelAlternate
        Me.KryptonPanel.Size = New System.Drawing.Size(488, 368)
        Me.KryptonPanel.TabIndex = 0
        '
        'navMain
        '
        Me.navMain.AllowPageReorder = False
        Me.navMain.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.navMain.Bar.TabBorderStyle = ComponentFactory.Krypton.Toolkit.TabBorderStyle.SquareEqualMedium
        Me.navMain.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navMain.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navMain.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navMain.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.ButtonListItem
        Me.navMain.Location = New System.Drawing.Point(10, 68)
        Me.navMain.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.navMain.Name = "navMain"
        Me.navMain.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.BarRibbonTabGroup
        Me.navMain.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.navCase1, Me.navCase2, Me.navCase3, Me.navCase4, Me.navCase5, Me.navCase6, Me.navCase7, Me.navElse})
        Me.navMain.SelectedIndex = 0
        Me.navMain.Size = New System.Drawing.Size(466, 248)
        Me.navMain.TabIndex = 68
        Me.navMain.Text = "KryptonNavigator1"
        '
        'navCase1
        '
        Me.navCase1.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.navCase1.Controls.Add(Me.KryptonGroup2)
        Me.navCase1.Controls.Add(Me.KryptonLabel2)
        Me.navCase1.Controls.Add(Me.txtCase1)
        Me.navCase1.Controls.Add(Me.picCase1)
        Me.navCase1.Flags = 65535
        Me.navCase1.LastVisibleSet = True
        Me.navCase1.MinimumSize = New System.Drawing.Size(50, 50)
        Me.navCase1.Name = "navCase1"
        Me.navCase1.Size = New System.Drawing.Size(462, 217)
        Me.navCase1.Text = "Case1"
        Me.navCase1.ToolTipTitle = "Page ToolTip"
        Me.navCase1.UniqueName = "BA45FB6632B6463EBA45FB6632B6463E"
        '
        'KryptonGroup2
        '
        Me.KryptonGroup2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KryptonGroup2.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.ButtonListItem
        Me.KryptonGroup2.Location = New System.Drawing.Point(29, 58)
        Me.KryptonGroup2.Name = "KryptonGroup2"
        '
        'KryptonGroup2.Panel
        '
        Me.KryptonGroup2.Panel.Controls.Add(Me.cmdSetupScript1)
        Me.KryptonGroup2.Panel.Controls.Add(Me.optRunScript1)
        Me.KryptonGroup2.Panel.Controls.Add(Me.chkExit1)
        Me.KryptonGroup2.Panel.Controls.Add(Me.cmdSetup1)
        Me.KryptonGroup2.Panel.Controls.Add(Me.cmbPlugins1)
        Me.KryptonGroup2.Panel.Controls.Add(Me.optPlugins1)
        Me.KryptonGroup2.Panel.Controls.Add(Me.chkCommandsOnly1)
        Me.KryptonGroup2.Panel.Controls.Add(Me.cmbWorkflows1)
        Me.KryptonGroup2.Panel.Controls.Add(Me.optWorkflows1)
        Me.KryptonGroup2.Panel.Controls.Add(Me.picWorkflow1)
        Me.KryptonGroup2.Panel.Controls.Add(Me.GroupBox2)
        Me.KryptonGroup2.Size = New System.Drawing.Size(427, 153)
        Me.KryptonGroup2.TabIndex = 73
        Me.KryptonGroup2.Visible = False
        '
        'cmdSetupScript1
        '
        Me.cmdSetupScript1.Enabled = False
        Me.cmdSetupScript1.Location = New System.Drawing.Point(132, 88)
        Me.cmdSetupScript1.Name = "cmdSetupScript1"
        Me.cmdSetupScript1.Size = New System.Drawing.Size(49, 24)
        Me.cmdSetupScript1.TabIndex = 77
        Me.cmdSetupScript1.Values.Text = "setup"
        '
        'optRunScript1
        '
        Me.optRunScript1.Location = New System.Drawing.Point(10, 92)
        Me.optRunScript1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 5)
        Me.optRunScript1.Name = "optRunScript1"
        Me.optRunScript1.Size = New System.Drawing.Size(78, 20)
        Me.optRunScript1.TabIndex = 76
        Me.optRunScript1.Values.Text = "Run Script"
        '
        'chkExit1
        '
        Me.chkExit1.Location = New System.Drawing.Point(10, 120)
        Me.chkExit1.Name = "chkExit1"
        Me.chkExit1.Size = New System.Drawing.Size(170, 20)
        Me.chkExit1.TabIndex = 78
        Me.chkExit1.Values.Text = "Exit Workflow When Ready"
        '
        'cmdSetup1
        '
        Me.cmdSetup1.Enabled = False
        Me.cmdSetup1.Location = New System.Drawing.Point(311, 60)
        Me.cmdSetup1.Name = "cmdSetup1"
        Me.cmdSetup1.Size = New System.Drawing.Size(49, 24)
        Me.cmdSetup1.TabIndex = 75
        Me.cmdSetup1.Values.Text = "setup"
        '
        'cmbPlugins1
        '
        Me.cmbPlugins1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPlugins1.DropDownWidth = 244
        Me.cmbPlugins1.Enabled = False
        Me.cmbPlugins1.Location = New System.Drawing.Point(132, 63)
        Me.cmbPlugins1.Name = "cmbPlugins1"
        Me.cmbPlugins1.Size = New System.Drawing.Size(170, 21)
        Me.cmbPlugins1.TabIndex = 74
        '
        'optPlugins1
        '
        Me.optPlugins1.Location = New System.Drawing.Point(10, 64)
        Me.optPlugins1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 5)
        Me.optPlugins1.Name = "optPlugins1"
        Me.optPlugins1.Size = New System.Drawing.Size(81, 20)
        Me.optPlugins1.TabIndex = 73
        Me.optPlugins1.Values.Text = "Run Plugin"
        '
        'chkCommandsOnly1
        '
        Me.chkCommandsOnly1.Checked = True
        Me.chkCommandsOnly1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCommandsOnly1.Location = New System.Drawing.Point(246, 37)
        Me.chkCommandsOnly1.Name = "chkCommandsOnly1"
        Me.chkCommandsOnly1.Size = New System.Drawing.Size(114, 20)
        Me.chkCommandsOnly1.TabIndex = 72
        Me.chkCommandsOnly1.Values.Text = "Commands Only"
        '
        'cmbWorkflows1
        '
        Me.cmbWorkflows1.DropDownWidth = 244
        Me.cmbWorkflows1.Location = New System.Drawing.Point(132, 9)
        Me.cmbWorkflows1.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmbWorkflows1.Name = "cmbWorkflows1"
        Me.cmbWorkflows1.Size = New System.Drawing.Size(228, 21)
        Me.cmbWorkflows1.TabIndex = 71
        '
        'optWorkflows1
        '
        Me.optWorkflows1.Checked = True
        Me.optWorkflows1.Location = New System.Drawing.Point(10, 10)
        Me.optWorkflows1.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.optWorkflows1.Name = "optWorkflows1"
        Me.optWorkflows1.Size = New System.Drawing.Size(100, 20)
        Me.optWorkflows1.TabIndex = 70
        Me.optWorkflows1.Values.Text = "Run Workflow"
        '
        'picWorkflow1
        '
        Me.picWorkflow1.BackColor = System.Drawing.Color.Transparent
        Me.picWorkflow1.Image = Global.TalleTro.My.Resources.Resources.pin_blue
        Me.picWorkflow1.InitialImage = CType(resources.GetObject("picWorkflow1.InitialImage"), System.Drawing.Image)
        Me.picWorkflow1.Location = New System.Drawing.Point(110, 12)
        Me.picWorkflow1.Name = "picWorkflow1"
        Me.picWorkflow1.Size = New System.Drawing.Size(16, 16)
        Me.picWorkflow1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picWorkflow1.TabIndex = 68
        Me.picWorkflow1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(252, 18)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(2, 31)
        Me.GroupBox2.TabIndex = 69
        Me.GroupBox2.TabStop = False
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(24, 10)
        Me.KryptonLabel2.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(42, 20)
        Me.KryptonLabel2.TabIndex = 72
        Me.KryptonLabel2.Values.Text = "Case :"
        '
        'txtCase1
        '
        Me.txtCase1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCase1.Location = New System.Drawing.Point(29, 32)
        Me.txtCase1.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
        Me.txtCase1.Name = "txtCase1"
        Me.txtCase1.Size = New System.Drawing.Size(427, 20)
        Me.txtCase1.TabIndex = 71
        '
        'picCase1
        '
        Me.picCase1.BackColor = System.Drawing.Color.Transparent
        Me.picCase1.Image = Global.TalleTro.My.Resources.Resources.pin_blue
        Me.picCase1.Location = New System.Drawing.Point(7, 34)
        Me.picCase1.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picCase1.Name = "picCase1"
        Me.picCase1.Size = New System.Drawing.Size(16, 16)
        Me.picCase1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picCase1.TabIndex = 70
        Me.picCase1.TabStop = False
        '
        'navCase2
        '
        Me.navCase2.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.navCase2.Controls.Add(Me.KryptonGroup3)
        Me.navCase2.Controls.Add(Me.KryptonLabel3)
        Me.navCase2.Controls.Add(Me.txtCase2)
        Me.navCase2.Controls.Add(Me.picCase2)
        Me.navCase2.Flags = 65535
        Me.navCase2.LastVisibleSet = True
        Me.navCase2.MinimumSize = New System.Drawing.Size(50, 50)
        Me.navCase2.Name = "navCase2"
        Me.navCase2.Size = New System.Drawing.Size(462, 217)
        Me.navCase2.Text = "Case2"
        Me.navCase2.ToolTipTitle = "Page ToolTip"
        Me.navCase2.UniqueName = "E8B5A32A6DE446D3E8B5A32A6DE446D3"
        '
        'KryptonGroup3
        '
        Me.KryptonGroup3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KryptonGroup3.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.ButtonListItem
        Me.KryptonGroup3.Location = New System.Drawing.Point(29, 58)
        Me.KryptonGroup3.Name = "KryptonGroup3"
        '
        'KryptonGroup3.Panel
        '
        Me.KryptonGroup3.Panel.Controls.Add(Me.cmdSetupScript2)
        Me.KryptonGroup3.Panel.Controls.Add(Me.optRunScript2)
        Me.KryptonGroup3.Panel.Controls.Add(Me.chkExit2)
        Me.KryptonGroup3.Panel.Controls.Add(Me.cmdSetup2)
        Me.KryptonGroup3.Panel.Controls.Add(Me.cmbPlugins2)
        Me.KryptonGroup3.Panel.Controls.Add(Me.optPlugins2)
        Me.KryptonGroup3.Panel.Controls.Add(Me.chkCommandsOnly2)
        Me.KryptonGroup3.Panel.Controls.Add(Me.cmbWorkflows2)
        Me.KryptonGroup3.Panel.Controls.Add(Me.optWorkflows2)
        Me.KryptonGroup3.Panel.Controls.Add(Me.picWorkflows2)
        Me.KryptonGroup3.Panel.Controls.Add(Me.GroupBox1)
        Me.KryptonGroup3.Size = New System.Drawing.Size(427, 153)
        Me.KryptonGroup3.TabIndex = 73
        Me.KryptonGroup3.Visible = False
        '
        'cmdSetupScript2
        '
        Me.cmdSetupScript2.Enabled = False
        Me.cmdSetupScript2.Location = New System.Drawing.Point(132, 88)
        Me.cmdSetupScript2.Name = "cmdSetupScript2"
        Me.cmdSetupScript2.Size = New System.Drawing.Size(49, 24)
        Me.cmdSetupScript2.TabIndex = 77
        Me.cmdSetupScript2.Values.Text = "setup"
        '
        'optRunScript2
        '
        Me.optRunScript2.Location = New System.Drawing.Point(10, 92)
        Me.optRunScript2.Margin = New System.Windows.Forms.Padding(3, 3, 3, 5)
        Me.optRunScript2.Name = "optRunScript2"
        Me.optRunScript2.Size = New System.Drawing.Size(78, 20)
        Me.optRunScript2.TabIndex = 76
        Me.optRunScript2.Values.Text = "Run Script"
        '
        'chkExit2
        '
        Me.chkExit2.Location = New System.Drawing.Point(10, 120)
        Me.chkExit2.Name = "chkExit2"
        Me.chkExit2.Size = New System.Drawing.Size(170, 20)
        Me.chkExit2.TabIndex = 78
        Me.chkExit2.Values.Text = "Exit Workflow When Ready"
        '
        'cmdSetup2
        '
        Me.cmdSetup2.Enabled = False
        Me.cmdSetup2.Location = New System.Drawing.Point(311, 60)
        Me.cmdSetup2.Name = "cmdSetup2"
        Me.cmdSetup2.Size = New System.Drawing.Size(49, 24)
        Me.cmdSetup2.TabIndex = 75
        Me.cmdSetup2.Values.Text = "setup"
        '
        'cmbPlugins2
        '
        Me.cmbPlugins2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPlugins2.DropDownWidth = 244
        Me.cmbPlugins2.Enabled = False
        Me.cmbPlugins2.Location = New System.Drawing.Point(132, 63)
        Me.cmbPlugins2.Name = "cmbPlugins2"
        Me.cmbPlugins2.Size = New System.Drawing.Size(170, 21)
        Me.cmbPlugins2.TabIndex = 74
        '
        'optPlugins2
        '
        Me.optPlugins2.Location = New System.Drawing.Point(10, 64)
        Me.optPlugins2.Margin = New System.Windows.Forms.Padding(3, 3, 3, 5)
        Me.optPlugins2.Name = "optPlugins2"
        Me.optPlugins2.Size = New System.Drawing.Size(81, 20)
        Me.optPlugins2.TabIndex = 73
        Me.optPlugins2.Values.Text = "Run Plugin"
        '
        'chkCommandsOnly2
        '
        Me.chkCommandsOnly2.Checked = True
        Me.chkCommandsOnly2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCommandsOnly2.Location = New System.Drawing.Point(246, 37)
        Me.chkCommandsOnly2.Name = "chkCommandsOnly2"
        Me.chkCommandsOnly2.Size = New System.Drawing.Size(114, 20)
        Me.chkCommandsOnly2.TabIndex = 72
        Me.chkCommandsOnly2.Values.Text = "Commands Only"
        '
        'cmbWorkflows2
        '
        Me.cmbWorkflows2.DropDownWidth = 244
        Me.cmbWorkflows2.Location = New System.Drawing.Point(132, 9)
        Me.cmbWorkflows2.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmbWorkflows2.Name = "cmbWorkflows2"
        Me.cmbWorkflows2.Size = New System.Drawing.Size(228, 21)
        Me.cmbWorkflows2.TabIndex = 71
        '
        'optWorkflows2
        '
        Me.optWorkflows2.Checked = True
        Me.optWorkflows2.Location = New System.Drawing.Point(10, 10)
        Me.optWorkflows2.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.optWorkflows2.Name = "optWorkflows2"
        Me.optWorkflows2.Size = New System.Drawing.Size(100, 20)
        Me.optWorkflows2.TabIndex = 70
        Me.optWorkflows2.Values.Text = "Run Workflow"
        '
        'picWorkflows2
        '
        Me.picWorkflows2.BackColor = System.Drawing.Color.Transparent
        Me.picWorkflows2.Image = Global.TalleTro.My.Resources.Resources.pin_blue
        Me.picWorkflows2.InitialImage = CType(resources.GetObject("picWorkflows2.InitialImage"), System.Drawing.Image)
        Me.picWorkflows2.Location = New System.Drawing.Point(110, 12)
        Me.picWorkflows2.Name = "picWorkflows2"
        Me.picWorkflows2.Size = New System.Drawing.Size(16, 16)
        Me.picWorkflows2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picWorkflows2.TabIndex = 68
        Me.picWorkflows2.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(252, 18)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(2, 31)
        Me.GroupBox1.TabIndex = 69
        Me.GroupBox1.TabStop = False
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(24, 10)
        Me.KryptonLabel3.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(42, 20)
        Me.KryptonLabel3.TabIndex = 72
        Me.KryptonLabel3.Values.Text = "Case :"
        '
        'txtCase2
        '
        Me.txtCase2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCase2.Location = New System.Drawing.Point(29, 32)
        Me.txtCase2.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
        Me.txtCase2.Name = "txtCase2"
        Me.txtCase2.Size = New System.Drawing.Size(427, 20)
        Me.txtCase2.TabIndex = 71
        '
        'picCase2
        '
        Me.picCase2.BackColor = System.Drawing.Color.Transparent
        Me.picCase2.Image = Global.TalleTro.My.Resources.Resources.pin_blue
        Me.picCase2.Location = New System.Drawing.Point(7, 34)
        Me.picCase2.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picCase2.Name = "picCase2"
        Me.picCase2.Size = New System.Drawing.Size(16, 16)
        Me.picCase2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picCase2.TabIndex = 70
        Me.picCase2.TabStop = False
        '
        'navCase3
        '
        Me.navCase3.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.navCase3.Controls.Add(Me.KryptonGroup4)
        Me.navCase3.Controls.Add(Me.KryptonLabel4)
        Me.navCase3.Controls.Add(Me.txtCase3)
        Me.navCase3.Controls.Add(Me.picCase3)
        Me.navCase3.Flags = 65535
        Me.navCase3.LastVisibleSet = True
        Me.navCase3.MinimumSize = New System.Drawing.Size(50, 50)
        Me.navCase3.Name = "navCase3"
        Me.navCase3.Size = New System.Drawing.Size(462, 217)
        Me.navCase3.Text = "Case3"
        Me.navCase3.ToolTipTitle = "Page ToolTip"
        Me.navCase3.UniqueName = "2D569EF3185A4E362D569EF3185A4E36"
        '
        'KryptonGroup4
        '
        Me.KryptonGroup4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KryptonGroup4.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.ButtonListItem
        Me.KryptonGroup4.Location = New System.Drawing.Point(29, 58)
        Me.KryptonGroup4.Name = "KryptonGroup4"
        '
        'KryptonGroup4.Panel
        '
        Me.KryptonGroup4.Panel.Controls.Add(Me.cmdSetupScript3)
        Me.KryptonGroup4.Panel.Controls.Add(Me.optRunScript3)
        Me.KryptonGroup4.Panel.Controls.Add(Me.chkExit3)
        Me.KryptonGroup4.Panel.Controls.Add(Me.cmdSetup3)
        Me.KryptonGroup4.Panel.Controls.Add(Me.cmbPlugins3)
        Me.KryptonGroup4.Panel.Controls.Add(Me.optPlugins3)
        Me.KryptonGroup4.Panel.Controls.Add(Me.chkCommandsOnly3)
        Me.KryptonGroup4.Panel.Controls.Add(Me.cmbWorkflows3)
        Me.KryptonGroup4.Panel.Controls.Add(Me.optWorkflows3)
        Me.KryptonGroup4.Panel.Controls.Add(Me.picWorkflows3)
        Me.KryptonGroup4.Panel.Controls.Add(Me.GroupBox3)
        Me.KryptonGroup4.Size = New System.Drawing.Size(427, 153)
        Me.KryptonGroup4.TabIndex = 73
        Me.KryptonGroup4.Visible = False
        '
        'cmdSetupScript3
        '
        Me.cmdSetupScript3.Enabled = False
        Me.cmdSetupScript3.Location = New System.Drawing.Point(132, 88)
        Me.cmdSetupScript3.Name = "cmdSetupScript3"
        Me.cmdSetupScript3.Size = New System.Drawing.Size(49, 24)
        Me.cmdSetupScript3.TabIndex = 77
        Me.cmdSetupScript3.Values.Text = "setup"
        '
        'optRunScript3
        '
        Me.optRunScript3.Location = New System.Drawing.Point(10, 92)
        Me.optRunScript3.Margin = New System.Windows.Forms.Padding(3, 3, 3, 5)
        Me.optRunScript3.Name = "optRunScript3"
        Me.optRunScript3.Size = New System.Drawing.Size(78, 20)
        Me.optRunScript3.TabIndex = 76
        Me.optRunScript3.Values.Text = "Run Script"
        '
        'chkExit3
        '
        Me.chkExit3.Location = New System.Drawing.Point(10, 120)
        Me.chkExit3.Name = "chkExit3"
        Me.chkExit3.Size = New System.Drawing.Size(170, 20)
        Me.chkExit3.TabIndex = 78
        Me.chkExit3.Values.Text = "Exit Workflow When Ready"
        '
        'cmdSetup3
        '
        Me.cmdSetup3.Enabled = False
        Me.cmdSetup3.Location = New System.Drawing.Point(311, 60)
        Me.cmdSetup3.Name = "cmdSetup3"
        Me.cmdSetup3.Size = New System.Drawing.Size(49, 24)
        Me.cmdSetup3.TabIndex = 75
        Me.cmdSetup3.Values.Text = "setup"
        '
        'cmbPlugins3
        '
        Me.cmbPlugins3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPlugins3.DropDownWidth = 244
        Me.cmbPlugins3.Enabled = False
        Me.cmbPlugins3.Location = New System.Drawing.Point(132, 63)
        Me.cmbPlugins3.Name = "cmbPlugins3"
        Me.cmbPlugins3.Size = New System.Drawing.Size(170, 21)
        Me.cmbPlugins3.TabIndex = 74
        '
        'optPlugins3
        '
        Me.optPlugins3.Location = New System.Drawing.Point(10, 64)
        Me.optPlugins3.Margin = New System.Windows.Forms.Padding(3, 3, 3, 5)
        Me.optPlugins3.Name = "optPlugins3"
        Me.optPlugins3.Size = New System.Drawing.Size(81, 20)
        Me.optPlugins3.TabIndex = 73
        Me.optPlugins3.Values.Text = "Run Plugin"
        '
        'chkCommandsOnly3
        '
        Me.chkCommandsOnly3.Checked = True
        Me.chkCommandsOnly3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCommandsOnly3.Location = New System.Drawing.Point(246, 37)
        Me.chkCommandsOnly3.Name = "chkCommandsOnly3"
        Me.chkCommandsOnly3.Size = New System.Drawing.Size(114, 20)
        Me.chkCommandsOnly3.TabIndex = 72
        Me.chkCommandsOnly3.Values.Text = "Commands Only"
        '
        'cmbWorkflows3
        '
        Me.cmbWorkflows3.DropDownWidth = 244
        Me.cmbWorkflows3.Location = New System.Drawing.Point(132, 9)
        Me.cmbWorkflows3.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmbWorkflows3.Name = "cmbWorkflows3"
        Me.cmbWorkflows3.Size = New System.Drawing.Size(228, 21)
        Me.cmbWorkflows3.TabIndex = 71
        '
        'optWorkflows3
        '
        Me.optWorkflows3.Checked = True
        Me.optWorkflows3.Location = New System.Drawing.Point(10, 10)
        Me.optWorkflows3.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.optWorkflows3.Name = "optWorkflows3"
        Me.optWorkflows3.Size = New System.Drawing.Size(100, 20)
        Me.optWorkflows3.TabIndex = 70
        Me.optWorkflows3.Values.Text = "Run Workflow"
        '
        'picWorkflows3
        '
        Me.picWorkflows3.BackColor = System.Drawing.Color.Transparent
        Me.picWorkflows3.Image = Global.TalleTro.My.Resources.Resources.pin_blue
        Me.picWorkflows3.InitialImage = CType(resources.GetObject("picWorkflows3.InitialImage"), System.Drawing.Image)
        Me.picWorkflows3.Location = New System.Drawing.Point(110, 12)
        Me.picWorkflows3.Name = "picWorkflows3"
        Me.picWorkflows3.Size = New System.Drawing.Size(16, 16)
        Me.picWorkflows3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picWorkflows3.TabIndex = 68
        Me.picWorkflows3.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Location = New System.Drawing.Point(252, 18)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(2, 31)
        Me.GroupBox3.TabIndex = 69
        Me.GroupBox3.TabStop = False
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(24, 10)
        Me.KryptonLabel4.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(42, 20)
        Me.KryptonLabel4.TabIndex = 72
        Me.KryptonLabel4.Values.Text = "Case :"
        '
        'txtCase3
        '
        Me.txtCase3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCase3.Location = New System.Drawing.Point(29, 32)
        Me.txtCase3.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
        Me.txtCase3.Name = "txtCase3"
        Me.txtCase3.Size = New System.Drawing.Size(427, 20)
        Me.txtCase3.TabIndex = 71
        '
        'picCase3
        '
        Me.picCase3.BackColor = System.Drawing.Color.Transparent
        Me.picCase3.Image = Global.TalleTro.My.Resources.Resources.pin_blue
        Me.picCase3.Location = New System.Drawing.Point(7, 34)
        Me.picCase3.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picCase3.Name = "picCase3"
        Me.picCase3.Size = New System.Drawing.Size(16, 16)
        Me.picCase3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picCase3.TabIndex = 70
        Me.picCase3.TabStop = False
        '
        'navCase4
        '
        Me.navCase4.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.navCase4.Controls.Add(Me.KryptonGroup5)
        Me.navCase4.Controls.Add(Me.KryptonLabel5)
        Me.navCase4.Controls.Add(Me.txtCase4)
        Me.navCase4.Controls.Add(Me.picCase4)
        Me.navCase4.Flags = 65535
        Me.navCase4.LastVisibleSet = True
        Me.navCase4.MinimumSize = New System.Drawing.Size(50, 50)
        Me.navCase4.Name = "navCase4"
        Me.navCase4.Size = New System.Drawing.Size(462, 217)
        Me.navCase4.Text = "Case4"
        Me.navCase4.ToolTipTitle = "Page ToolTip"
        Me.navCase4.UniqueName = "3404ACD476BA4AF03404ACD476BA4AF0"
        '
        'KryptonGroup5
        '
        Me.KryptonGroup5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KryptonGroup5.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.ButtonListItem
        Me.KryptonGroup5.Location = New System.Drawing.Point(29, 58)
        Me.KryptonGroup5.Name = "KryptonGroup5"
        '
        'KryptonGroup5.Panel
        '
        Me.KryptonGroup5.Panel.Controls.Add(Me.cmdSetupScript4)
        Me.KryptonGroup5.Panel.Controls.Add(Me.optRunScript4)
        Me.KryptonGroup5.Panel.Controls.Add(Me.chkExit4)
        Me.KryptonGroup5.Panel.Controls.Add(Me.cmdSetup4)
        Me.KryptonGroup5.Panel.Controls.Add(Me.cmbPlugins4)
        Me.KryptonGroup5.Panel.Controls.Add(Me.optPlugins4)
        Me.KryptonGroup5.Panel.Controls.Add(Me.chkCommandsOnly4)
        Me.KryptonGroup5.Panel.Controls.Add(Me.cmbWorkflows4)
        Me.KryptonGroup5.Panel.Controls.Add(Me.optWorkflows4)
        Me.KryptonGroup5.Panel.Controls.Add(Me.picWorkflows4)
        Me.KryptonGroup5.Panel.Controls.Add(Me.GroupBox4)
        Me.KryptonGroup5.Size = New System.Drawing.Size(427, 153)
        Me.KryptonGroup5.TabIndex = 73
        Me.KryptonGroup5.Visible = False
        '
        'cmdSetupScript4
        '
        Me.cmdSetupScript4.Enabled = False
        Me.cmdSetupScript4.Location = New System.Drawing.Point(132, 88)
        Me.cmdSetupScript4.Name = "cmdSetupScript4"
        Me.cmdSetupScript4.Size = New System.Drawing.Size(49, 24)
        Me.cmdSetupScript4.TabIndex = 77
        Me.cmdSetupScript4.Values.Text = "setup"
        '
        'optRunScript4
        '
        Me.optRunScript4.Location = New System.Drawing.Point(10, 92)
        Me.optRunScript4.Margin = New System.Windows.Forms.Padding(3, 3, 3, 5)
        Me.optRunScript4.Name = "optRunScript4"
        Me.optRunScript4.Size = New System.Drawing.Size(78, 20)
        Me.optRunScript4.TabIndex = 76
        Me.optRunScript4.Values.Text = "Run Script"
        '
        'chkExit4
        '
        Me.chkExit4.Location = New System.Drawing.Point(10, 120)
        Me.chkExit4.Name = "chkExit4"
        Me.chkExit4.Size = New System.Drawing.Size(170, 20)
        Me.chkExit4.TabIndex = 78
        Me.chkExit4.Values.Text = "Exit Workflow When Ready"
        '
        'cmdSetup4
        '
        Me.cmdSetup4.Enabled = False
        Me.cmdSetup4.Location = New System.Drawing.Point(311, 60)
        Me.cmdSetup4.Name = "cmdSetup4"
        Me.cmdSetup4.Size = New System.Drawing.Size(49, 24)
        Me.cmdSetup4.TabIndex = 75
        Me.cmdSetup4.Values.Text = "setup"
        '
        'cmbPlugins4
        '
        Me.cmbPlugins4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPlugins4.DropDownWidth = 244
        Me.cmbPlugins4.Enabled = False
        Me.cmbPlugins4.Location = New System.Drawing.Point(132, 63)
        Me.cmbPlugins4.Name = "cmbPlugins4"
        Me.cmbPlugins4.Size = New System.Drawing.Size(170, 21)
        Me.cmbPlugins4.TabIndex = 74
        '
        'optPlugins4
        '
        Me.optPlugins4.Location = New System.Drawing.Point(10, 64)
        Me.optPlugins4.Margin = New System.Windows.Forms.Padding(3, 3, 3, 5)
        Me.optPlugins4.Name = "optPlugins4"
        Me.optPlugins4.Size = New System.Drawing.Size(81, 20)
        Me.optPlugins4.TabIndex = 73
        Me.optPlugins4.Values.Text = "Run Plugin"
        '
        'chkCommandsOnly4
        '
        Me.chkCommandsOnly4.Checked = True
        Me.chkCommandsOnly4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCommandsOnly4.Location = New System.Drawing.Point(246, 37)
        Me.chkCommandsOnly4.Name = "chkCommandsOnly4"
        Me.chkCommandsOnly4.Size = New System.Drawing.Size(114, 20)
        Me.chkCommandsOnly4.TabIndex = 72
        Me.chkCommandsOnly4.Values.Text = "Commands Only"
        '
        'cmbWorkflows4
        '
        Me.cmbWorkflows4.DropDownWidth = 244
        Me.cmbWorkflows4.Location = New System.Drawing.Point(132, 9)
        Me.cmbWorkflows4.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmbWorkflows4.Name = "cmbWorkflows4"
        Me.cmbWorkflows4.Size = New System.Drawing.Size(228, 21)
        Me.cmbWorkflows4.TabIndex = 71
        '
        'optWorkflows4
        '
        Me.optWorkflows4.Checked = True
        Me.optWorkflows4.Location = New System.Drawing.Point(10, 10)
        Me.optWorkflows4.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.optWorkflows4.Name = "optWorkflows4"
        Me.optWorkflows4.Size = New System.Drawing.Size(100, 20)
        Me.optWorkflows4.TabIndex = 70
        Me.optWorkflows4.Values.Text = "Run Workflow"
        '
        'picWorkflows4
        '
        Me.picWorkflows4.BackColor = System.Drawing.Color.Transparent
        Me.picWorkflows4.Image = Global.TalleTro.My.Resources.Resources.pin_blue
        Me.picWorkflows4.InitialImage = CType(resources.GetObject("picWorkflows4.InitialImage"), System.Drawing.Image)
        Me.picWorkflows4.Location = New System.Drawing.Point(110, 12)
        Me.picWorkflows4.Name = "picWorkflows4"
        Me.picWorkflows4.Size = New System.Drawing.Size(16, 16)
        Me.picWorkflows4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picWorkflows4.TabIndex = 68
        Me.picWorkflows4.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Location = New System.Drawing.Point(252, 18)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(2, 31)
        Me.GroupBox4.TabIndex = 69
        Me.GroupBox4.TabStop = False
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(24, 10)
        Me.KryptonLabel5.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(42, 20)
        Me.KryptonLabel5.TabIndex = 72
        Me.KryptonLabel5.Values.Text = "Case :"
        '
        'txtCase4
        '
        Me.txtCase4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCase4.Location = New System.Drawing.Point(29, 32)
        Me.txtCase4.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
        Me.txtCase4.Name = "txtCase4"
        Me.txtCase4.Size = New System.Drawing.Size(427, 20)
        Me.txtCase4.TabIndex = 71
        '
        'picCase4
        '
        Me.picCase4.BackColor = System.Drawing.Color.Transparent
        Me.picCase4.Image = Global.TalleTro.My.Resources.Resources.pin_blue
        Me.picCase4.Location = New System.Drawing.Point(7, 34)
        Me.picCase4.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picCase4.Name = "picCase4"
        Me.picCase4.Size = New System.Drawing.Size(16, 16)
        Me.picCase4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picCase4.TabIndex = 70
        Me.picCase4.TabStop = False
        '
        'navCase5
        '
        Me.navCase5.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.navCase5.Controls.Add(Me.KryptonGroup6)
        Me.navCase5.Controls.Add(Me.KryptonLabel6)
        Me.navCase5.Controls.Add(Me.txtCase5)
        Me.navCase5.Controls.Add(Me.picCase5)
        Me.navCase5.Flags = 65535
        Me.navCase5.LastVisibleSet = True
        Me.navCase5.MinimumSize = New System.Drawing.Size(50, 50)
        Me.navCase5.Name = "navCase5"
        Me.navCase5.Size = New System.Drawing.Size(462, 217)
        Me.navCase5.Text = "Case5"
        Me.navCase5.ToolTipTitle = "Page ToolTip"
        Me.navCase5.UniqueName = "69AC86F5184742D969AC86F5184742D9"
        '
        'KryptonGroup6
        '
        Me.KryptonGroup6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KryptonGroup6.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.ButtonListItem
        Me.KryptonGroup6.Location = New System.Drawing.Point(29, 58)
        Me.KryptonGroup6.Name = "KryptonGroup6"
        '
        'KryptonGroup6.Panel
        '
        Me.KryptonGroup6.Panel.Controls.Add(Me.cmdSetupScript5)
        Me.KryptonGroup6.Panel.Controls.Add(Me.optRunScript5)
        Me.KryptonGroup6.Panel.Controls.Add(Me.chkExit5)
        Me.KryptonGroup6.Panel.Controls.Add(Me.cmdSetup5)
        Me.KryptonGroup6.Panel.Controls.Add(Me.cmbPlugins5)
        Me.KryptonGroup6.Panel.Controls.Add(Me.optPlugins5)
        Me.KryptonGroup6.Panel.Controls.Add(Me.chkCommandsOnly5)
        Me.KryptonGroup6.Panel.Controls.Add(Me.cmbWorkflows5)
        Me.KryptonGroup6.Panel.Controls.Add(Me.optWorkflows5)
        Me.KryptonGroup6.Panel.Controls.Add(Me.picWorkflows5)
        Me.KryptonGroup6.Panel.Controls.Add(Me.GroupBox5)
        Me.KryptonGroup6.Size = New System.Drawing.Size(427, 153)
        Me.KryptonGroup6.TabIndex = 73
        Me.KryptonGroup6.Visible = False
        '
        'cmdSetupScript5
        '
        Me.cmdSetupScript5.Enabled = False
        Me.cmdSetupScript5.Location = New System.Drawing.Point(132, 88)
        Me.cmdSetupScript5.Name = "cmdSetupScript5"
        Me.cmdSetupScript5.Size = New System.Drawing.Size(49, 24)
        Me.cmdSetupScript5.TabIndex = 77
        Me.cmdSetupScript5.Values.Text = "setup"
        '
        'optRunScript5
        '
        Me.optRunScript5.Location = New System.Drawing.Point(10, 92)
        Me.optRunScript5.Margin = New System.Windows.Forms.Padding(3, 3, 3, 5)
        Me.optRunScript5.Name = "optRunScript5"
        Me.optRunScript5.Size = New System.Drawing.Size(78, 20)
        Me.optRunScript5.TabIndex = 76
        Me.optRunScript5.Values.Text = "Run Script"
        '
        'chkExit5
        '
        Me.chkExit5.Location = New System.Drawing.Point(10, 120)
        Me.chkExit5.Name = "chkExit5"
        Me.chkExit5.Size = New System.Drawing.Size(170, 20)
        Me.chkExit5.TabIndex = 78
        Me.chkExit5.Values.Text = "Exit Workflow When Ready"
        '
        'cmdSetup5
        '
        Me.cmdSetup5.Enabled = False
        Me.cmdSetup5.Location = New System.Drawing.Point(311, 60)
        Me.cmdSetup5.Name = "cmdSetup5"
        Me.cmdSetup5.Size = New System.Drawing.Size(49, 24)
        Me.cmdSetup5.TabIndex = 75
        Me.cmdSetup5.Values.Text = "setup"
        '
        'cmbPlugins5
        '
        Me.cmbPlugins5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPlugins5.DropDownWidth = 244
        Me.cmbPlugins5.Enabled = False
        Me.cmbPlugins5.Location = New System.Drawing.Point(132, 63)
        Me.cmbPlugins5.Name = "cmbPlugins5"
        Me.cmbPlugins5.Size = New System.Drawing.Size(170, 21)
        Me.cmbPlugins5.TabIndex = 74
        '
        'optPlugins5
        '
        Me.optPlugins5.Location = New System.Drawing.Point(10, 64)
        Me.optPlugins5.Margin = New System.Windows.Forms.Padding(3, 3, 3, 5)
        Me.optPlugins5.Name = "optPlugins5"
        Me.optPlugins5.Size = New System.Drawing.Size(81, 20)
        Me.optPlugins5.TabIndex = 73
        Me.optPlugins5.Values.Text = "Run Plugin"
        '
        'chkCommandsOnly5
        '
        Me.chkCommandsOnly5.Checked = True
        Me.chkCommandsOnly5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCommandsOnly5.Location = New System.Drawing.Point(246, 37)
        Me.chkCommandsOnly5.Name = "chkCommandsOnly5"
        Me.chkCommandsOnly5.Size = New System.Drawing.Size(114, 20)
        Me.chkCommandsOnly5.TabIndex = 72
        Me.chkCommandsOnly5.Values.Text = "Commands Only"
        '
        'cmbWorkflows5
        '
        Me.cmbWorkflows5.DropDownWidth = 244
        Me.cmbWorkflows5.Location = New System.Drawing.Point(132, 9)
        Me.cmbWorkflows5.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmbWorkflows5.Name = "cmbWorkflows5"
        Me.cmbWorkflows5.Size = New System.Drawing.Size(228, 21)
        Me.cmbWorkflows5.TabIndex = 71
        '
        'optWorkflows5
        '
        Me.optWorkflows5.Checked = True
        Me.optWorkflows5.Location = New System.Drawing.Point(10, 10)
        Me.optWorkflows5.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.optWorkflows5.Name = "optWorkflows5"
        Me.optWorkflows5.Size = New System.Drawing.Size(100, 20)
        Me.optWorkflows5.TabIndex = 70
        Me.optWorkflows5.Values.Text = "Run Workflow"
        '
        'picWorkflows5
        '
        Me.picWorkflows5.BackColor = System.Drawing.Color.Transparent
        Me.picWorkflows5.Image = Global.TalleTro.My.Resources.Resources.pin_blue
        Me.picWorkflows5.InitialImage = CType(resources.GetObject("picWorkflows5.InitialImage"), System.Drawing.Image)
        Me.picWorkflows5.Location = New System.Drawing.Point(110, 12)
        Me.picWorkflows5.Name = "picWorkflows5"
        Me.picWorkflows5.Size = New System.Drawing.Size(16, 16)
        Me.picWorkflows5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picWorkflows5.TabIndex = 68
        Me.picWorkflows5.TabStop = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Location = New System.Drawing.Point(252, 18)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(2, 31)
        Me.GroupBox5.TabIndex = 69
        Me.GroupBox5.TabStop = False
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.Location = New System.Drawing.Point(24, 10)
        Me.KryptonLabel6.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(42, 20)
        Me.KryptonLabel6.TabIndex = 72
        Me.KryptonLabel6.Values.Text = "Case :"
        '
        'txtCase5
        '
        Me.txtCase5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCase5.Location = New System.Drawing.Point(29, 32)
        Me.txtCase5.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
        Me.txtCase5.Name = "txtCase5"
        Me.txtCase5.Size = New System.Drawing.Size(427, 20)
        Me.txtCase5.TabIndex = 71
        '
        'picCase5
        '
        Me.picCase5.BackColor = System.Drawing.Color.Transparent
        Me.picCase5.Image = Global.TalleTro.My.Resources.Resources.pin_blue
        Me.picCase5.Location = New System.Drawing.Point(7, 34)
        Me.picCase5.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picCase5.Name = "picCase5"
        Me.picCase5.Size = New System.Drawing.Size(16, 16)
        Me.picCase5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picCase5.TabIndex = 70
        Me.picCase5.TabStop = False
        '
        'navCase6
        '
        Me.navCase6.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.navCase6.Controls.Add(Me.KryptonGroup7)
        Me.navCase6.Controls.Add(Me.KryptonLabel7)
        Me.navCase6.Controls.Add(Me.txtCase6)
        Me.navCase6.Controls.Add(Me.picCase6)
        Me.navCase6.Flags = 65535
        Me.navCase6.LastVisibleSet = True
        Me.navCase6.MinimumSize = New System.Drawing.Size(50, 50)
        Me.navCase6.Name = "navCase6"
        Me.navCase6.Size = New System.Drawing.Size(462, 217)
        Me.navCase6.Text = "Case6"
        Me.navCase6.ToolTipTitle = "Page ToolTip"
        Me.navCase6.UniqueName = "BDF46ACD6DDC4676BDF46ACD6DDC4676"
        '
        'KryptonGroup7
        '
        Me.KryptonGroup7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KryptonGroup7.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.ButtonListItem
        Me.KryptonGroup7.Location = New System.Drawing.Point(29, 58)
        Me.KryptonGroup7.Name = "KryptonGroup7"
        '
        'KryptonGroup7.Panel
        '
        Me.KryptonGroup7.Panel.Controls.Add(Me.cmdSetupScript6)
        Me.KryptonGroup7.Panel.Controls.Add(Me.optRunScript6)
        Me.KryptonGroup7.Panel.Controls.Add(Me.chkExit6)
        Me.KryptonGroup7.Panel.Controls.Add(Me.cmdSetup6)
        Me.KryptonGroup7.Panel.Controls.Add(Me.cmbPlugins6)
        Me.KryptonGroup7.Panel.Controls.Add(Me.optPlugins6)
        Me.KryptonGroup7.Panel.Controls.Add(Me.chkCommandsOnly6)
        Me.KryptonGroup7.Panel.Controls.Add(Me.cmbWorkflows6)
        Me.KryptonGroup7.Panel.Controls.Add(Me.optWorkflows6)
        Me.KryptonGroup7.Panel.Controls.Add(Me.picWorkflows6)
        Me.KryptonGroup7.Panel.Controls.Add(Me.GroupBox6)
        Me.KryptonGroup7.Size = New System.Drawing.Size(427, 153)
        Me.KryptonGroup7.TabIndex = 73
        Me.KryptonGroup7.Visible = False
        '
        'cmdSetupScript6
        '
        Me.cmdSetupScript6.Enabled = False
        Me.cmdSetupScript6.Location = New System.Drawing.Point(132, 88)
        Me.cmdSetupScript6.Name = "cmdSetupScript6"
        Me.cmdSetupScript6.Size = New System.Drawing.Size(49, 24)
        Me.cmdSetupScript6.TabIndex = 77
        Me.cmdSetupScript6.Values.Text = "setup"
        '
        'optRunScript6
        '
        Me.optRunScript6.Location = New System.Drawing.Point(10, 92)
        Me.optRunScript6.Margin = New System.Windows.Forms.Padding(3, 3, 3, 5)
        Me.optRunScript6.Name = "optRunScript6"
        Me.optRunScript6.Size = New System.Drawing.Size(78, 20)
        Me.optRunScript6.TabIndex = 76
        Me.optRunScript6.Values.Text = "Run Script"
        '
        'chkExit6
        '
        Me.chkExit6.Location = New System.Drawing.Point(10, 120)
        Me.chkExit6.Name = "chkExit6"
        Me.chkExit6.Size = New System.Drawing.Size(170, 20)
        Me.chkExit6.TabIndex = 78
        Me.chkExit6.Values.Text = "Exit Workflow When Ready"
        '
        'cmdSetup6
        '
        Me.cmdSetup6.Enabled = False
        Me.cmdSetup6.Location = New System.Drawing.Point(311, 60)
        Me.cmdSetup6.Name = "cmdSetup6"
        Me.cmdSetup6.Size = New System.Drawing.Size(49, 24)
        Me.cmdSetup6.TabIndex = 75
        Me.cmdSetup6.Values.Text = "setup"
        '
        'cmbPlugins6
        '
        Me.cmbPlugins6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPlugins6.DropDownWidth = 244
        Me.cmbPlugins6.Enabled = False
        Me.cmbPlugins6.Location = New System.Drawing.Point(132, 63)
        Me.cmbPlugins6.Name = "cmbPlugins6"
        Me.cmbPlugins6.Size = New System.Drawing.Size(170, 21)
        Me.cmbPlugins6.TabIndex = 74
        '
        'optPlugins6
        '
        Me.optPlugins6.Location = New System.Drawing.Point(10, 64)
        Me.optPlugins6.Margin = New System.Windows.Forms.Padding(3, 3, 3, 5)
        Me.optPlugins6.Name = "optPlugins6"
        Me.optPlugins6.Size = New System.Drawing.Size(81, 20)
        Me.optPlugins6.TabIndex = 73
        Me.optPlugins6.Values.Text = "Run Plugin"
        '
        'chkCommandsOnly6
        '
        Me.chkCommandsOnly6.Checked = True
        Me.chkCommandsOnly6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCommandsOnly6.Location = New System.Drawing.Point(246, 37)
        Me.chkCommandsOnly6.Name = "chkCommandsOnly6"
        Me.chkCommandsOnly6.Size = New System.Drawing.Size(114, 20)
        Me.chkCommandsOnly6.TabIndex = 72
        Me.chkCommandsOnly6.Values.Text = "Commands Only"
        '
        'cmbWorkflows6
        '
        Me.cmbWorkflows6.DropDownWidth = 244
        Me.cmbWorkflows6.Location = New System.Drawing.Point(132, 9)
        Me.cmbWorkflows6.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmbWorkflows6.Name = "cmbWorkflows6"
        Me.cmbWorkflows6.Size = New System.Drawing.Size(228, 21)
        Me.cmbWorkflows6.TabIndex = 71
        '
        'optWorkflows6
        '
        Me.optWorkflows6.Checked = True
        Me.optWorkflows6.Location = New System.Drawing.Point(10, 10)
        Me.optWorkflows6.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.optWorkflows6.Name = "optWorkflows6"
        Me.optWorkflows6.Size = New System.Drawing.Size(100, 20)
        Me.optWorkflows6.TabIndex = 70
        Me.optWorkflows6.Values.Text = "Run Workflow"
        '
        'picWorkflows6
        '
        Me.picWorkflows6.BackColor = System.Drawing.Color.Transparent
        Me.picWorkflows6.Image = Global.TalleTro.My.Resources.Resources.pin_blue
        Me.picWorkflows6.InitialImage = CType(resources.GetObject("picWorkflows6.InitialImage"), System.Drawing.Image)
        Me.picWorkflows6.Location = New System.Drawing.Point(110, 12)
        Me.picWorkflows6.Name = "picWorkflows6"
        Me.picWorkflows6.Size = New System.Drawing.Size(16, 16)
        Me.picWorkflows6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picWorkflows6.TabIndex = 68
        Me.picWorkflows6.TabStop = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Location = New System.Drawing.Point(252, 18)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(2, 31)
        Me.GroupBox6.TabIndex = 69
        Me.GroupBox6.TabStop = False
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(24, 10)
        Me.KryptonLabel7.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(42, 20)
        Me.KryptonLabel7.TabIndex = 72
        Me.KryptonLabel7.Values.Text = "Case :"
        '
        'txtCase6
        '
        Me.txtCase6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCase6.Location = New System.Drawing.Point(29, 32)
        Me.txtCase6.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
        Me.txtCase6.Name = "txtCase6"
        Me.txtCase6.Size = New System.Drawing.Size(427, 20)
        Me.txtCase6.TabIndex = 71
        '
        'picCase6
        '
        Me.picCase6.BackColor = System.Drawing.Color.Transparent
        Me.picCase6.Image = Global.TalleTro.My.Resources.Resources.pin_blue
        Me.picCase6.Location = New System.Drawing.Point(7, 34)
        Me.picCase6.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picCase6.Name = "picCase6"
        Me.picCase6.Size = New System.Drawing.Size(16, 16)
        Me.picCase6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picCase6.TabIndex = 70
        Me.picCase6.TabStop = False
        '
        'navCase7
        '
        Me.navCase7.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.navCase7.Controls.Add(Me.KryptonGroup8)
        Me.navCase7.Controls.Add(Me.KryptonLabel8)
        Me.navCase7.Controls.Add(Me.txtCase7)
        Me.navCase7.Controls.Add(Me.picCase7)
        Me.navCase7.Flags = 65535
        Me.navCase7.LastVisibleSet = True
        Me.navCase7.MinimumSize = New System.Drawing.Size(50, 50)
        Me.navCase7.Name = "navCase7"
        Me.navCase7.Size = New System.Drawing.Size(462, 217)
        Me.navCase7.Text = "Case7"
        Me.navCase7.ToolTipTitle = "Page ToolTip"
        Me.navCase7.UniqueName = "F4DBAF8BC8E44C2BF4DBAF8BC8E44C2B"
        '
        'KryptonGroup8
        '
        Me.KryptonGroup8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KryptonGroup8.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.ButtonListItem
        Me.KryptonGroup8.Location = New System.Drawing.Point(29, 58)
        Me.KryptonGroup8.Name = "KryptonGroup8"
        '
        'KryptonGroup8.Panel
        '
        Me.KryptonGroup8.Panel.Controls.Add(Me.cmdSetupScript7)
        Me.KryptonGroup8.Panel.Controls.Add(Me.optRunScript7)
        Me.KryptonGroup8.Panel.Controls.Add(Me.chkExit7)
        Me.KryptonGroup8.Panel.Controls.Add(Me.cmdSetup7)
        Me.KryptonGroup8.Panel.Controls.Add(Me.cmbPlugins7)
        Me.KryptonGroup8.Panel.Controls.Add(Me.optPlugins7)
        Me.KryptonGroup8.Panel.Controls.Add(Me.chkCommandsOnly7)
        Me.KryptonGroup8.Panel.Controls.Add(Me.cmbWorkflows7)
        Me.KryptonGroup8.Panel.Controls.Add(Me.optWorkflows7)
        Me.KryptonGroup8.Panel.Controls.Add(Me.picWorkflows7)
        Me.KryptonGroup8.Panel.Controls.Add(Me.GroupBox7)
        Me.KryptonGroup8.Size = New System.Drawing.Size(427, 153)
        Me.KryptonGroup8.TabIndex = 73
        Me.KryptonGroup8.Visible = False
        '
        'cmdSetupScript7
        '
        Me.cmdSetupScript7.Enabled = False
        Me.cmdSetupScript7.Location = New System.Drawing.Point(132, 88)
        Me.cmdSetupScript7.Name = "cmdSetupScript7"
        Me.cmdSetupScript7.Size = New System.Drawing.Size(49, 24)
        Me.cmdSetupScript7.TabIndex = 77
        Me.cmdSetupScript7.Values.Text = "setup"
        '
        'optRunScript7
        '
        Me.optRunScript7.Location = New System.Drawing.Point(10, 92)
        Me.optRunScript7.Margin = New System.Windows.Forms.Padding(3, 3, 3, 5)
        Me.optRunScript7.Name = "optRunScript7"
        Me.optRunScript7.Size = New System.Drawing.Size(78, 20)
        Me.optRunScript7.TabIndex = 76
        Me.optRunScript7.Values.Text = "Run Script"
        '
        'chkExit7
        '
        Me.chkExit7.Location = New System.Drawing.Point(10, 120)
        Me.chkExit7.Name = "chkExit7"
        Me.chkExit7.Size = New System.Drawing.Size(170, 20)
        Me.chkExit7.TabIndex = 78
        Me.chkExit7.Values.Text = "Exit Workflow When Ready"
        '
        'cmdSetup7
        '
        Me.cmdSetup7.Enabled = False
        Me.cmdSetup7.Location = New System.Drawing.Point(311, 60)
        Me.cmdSetup7.Name = "cmdSetup7"
        Me.cmdSetup7.Size = New System.Drawing.Size(49, 24)
        Me.cmdSetup7.TabIndex = 75
        Me.cmdSetup7.Values.Text = "setup"
        '
        'cmbPlugins7
        '
        Me.cmbPlugins7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPlugins7.DropDownWidth = 244
        Me.cmbPlugins7.Enabled = False
        Me.cmbPlugins7.Location = New System.Drawing.Point(132, 63)
        Me.cmbPlugins7.Name = "cmbPlugins7"
        Me.cmbPlugins7.Size = New System.Drawing.Size(170, 21)
        Me.cmbPlugins7.TabIndex = 74
        '
        'optPlugins7
        '
        Me.optPlugins7.Location = New System.Drawing.Point(10, 64)
        Me.optPlugins7.Margin = New System.Windows.Forms.Padding(3, 3, 3, 5)
        Me.optPlugins7.Name = "optPlugins7"
        Me.optPlugins7.Size = New System.Drawing.Size(81, 20)
        Me.optPlugins7.TabIndex = 73
        Me.optPlugins7.Values.Text = "Run Plugin"
        '
        'chkCommandsOnly7
        '
        Me.chkCommandsOnly7.Checked = True
        Me.chkCommandsOnly7.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCommandsOnly7.Location = New System.Drawing.Point(246, 37)
        Me.chkCommandsOnly7.Name = "chkCommandsOnly7"
        Me.chkCommandsOnly7.Size = New System.Drawing.Size(114, 20)
        Me.chkCommandsOnly7.TabIndex = 72
        Me.chkCommandsOnly7.Values.Text = "Commands Only"
        '
        'cmbWorkflows7
        '
        Me.cmbWorkflows7.DropDownWidth = 244
        Me.cmbWorkflows7.Location = New System.Drawing.Point(132, 9)
        Me.cmbWorkflows7.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmbWorkflows7.Name = "cmbWorkflows7"
        Me.cmbWorkflows7.Size = New System.Drawing.Size(228, 21)
        Me.cmbWorkflows7.TabIndex = 71
        '
        'optWorkflows7
        '
        Me.optWorkflows7.Checked = True
        Me.optWorkflows7.Location = New System.Drawing.Point(10, 10)
        Me.optWorkflows7.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.optWorkflows7.Name = "optWorkflows7"
        Me.optWorkflows7.Size = New System.Drawing.Size(100, 20)
        Me.optWorkflows7.TabIndex = 70
        Me.optWorkflows7.Values.Text = "Run Workflow"
        '
        'picWorkflows7
        '
        Me.picWorkflows7.BackColor = System.Drawing.Color.Transparent
        Me.picWorkflows7.Image = Global.TalleTro.My.Resources.Resources.pin_blue
        Me.picWorkflows7.InitialImage = CType(resources.GetObject("picWorkflows7.InitialImage"), System.Drawing.Image)
        Me.picWorkflows7.Location = New System.Drawing.Point(110, 12)
        Me.picWorkflows7.Name = "picWorkflows7"
        Me.picWorkflows7.Size = New System.Drawing.Size(16, 16)
        Me.picWorkflows7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picWorkflows7.TabIndex = 68
        Me.picWorkflows7.TabStop = False
        '
        'GroupBox7
        '
        Me.GroupBox7.Location = New System.Drawing.Point(252, 18)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(2, 31)
        Me.GroupBox7.TabIndex = 69
        Me.GroupBox7.TabStop = False
        '
        'KryptonLabel8
        '
        Me.KryptonLabel8.Location = New System.Drawing.Point(24, 10)
        Me.KryptonLabel8.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel8.Name = "KryptonLabel8"
        Me.KryptonLabel8.Size = New System.Drawing.Size(42, 20)
        Me.KryptonLabel8.TabIndex = 72
        Me.KryptonLabel8.Values.Text = "Case :"
        '
        'txtCase7
        '
        Me.txtCase7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCase7.Location = New System.Drawing.Point(29, 32)
        Me.txtCase7.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
        Me.txtCase7.Name = "txtCase7"
        Me.txtCase7.Size = New System.Drawing.Size(427, 20)
        Me.txtCase7.TabIndex = 71
        '
        'picCase7
        '
        Me.picCase7.BackColor = System.Drawing.Color.Transparent
        Me.picCase7.Image = Global.TalleTro.My.Resources.Resources.pin_blue
        Me.picCase7.Location = New System.Drawing.Point(7, 34)
        Me.picCase7.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picCase7.Name = "picCase7"
        Me.picCase7.Size = New System.Drawing.Size(16, 16)
        Me.picCase7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picCase7.TabIndex = 70
        Me.picCase7.TabStop = False
        '
        'navElse
        '
        Me.navElse.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.navElse.Controls.Add(Me.KryptonGroup9)
        Me.navElse.Flags = 65535
        Me.navElse.LastVisibleSet = True
        Me.navElse.MinimumSize = New System.Drawing.Size(50, 50)
        Me.navElse.Name = "navElse"
        Me.navElse.Size = New System.Drawing.Size(462, 217)
        Me.navElse.Text = "Else"
        Me.navElse.ToolTipTitle = "Page ToolTip"
        Me.navElse.UniqueName = "B126A4DDFCC241EDB126A4DDFCC241ED"
        '
        'KryptonGroup9
        '
        Me.KryptonGroup9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KryptonGroup9.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.ButtonListItem
        Me.KryptonGroup9.Location = New System.Drawing.Point(10, 12)
        Me.KryptonGroup9.Margin = New System.Windows.Forms.Padding(10, 3, 10, 10)
        Me.KryptonGroup9.Name = "KryptonGroup9"
        '
        'KryptonGroup9.Panel
        '
        Me.KryptonGroup9.Panel.Controls.Add(Me.cmdSetupScriptElse)
        Me.KryptonGroup9.Panel.Controls.Add(Me.optRunScriptElse)
        Me.KryptonGroup9.Panel.Controls.Add(Me.optElseDisabled)
        Me.KryptonGroup9.Panel.Controls.Add(Me.chkExitElse)
        Me.KryptonGroup9.Panel.Controls.Add(Me.cmdSetupElse)
        Me.KryptonGroup9.Panel.Controls.Add(Me.cmbPluginsElse)
        Me.KryptonGroup9.Panel.Controls.Add(Me.optPluginsElse)
        Me.KryptonGroup9.Panel.Controls.Add(Me.chkCommandsOnlyElse)
        Me.KryptonGroup9.Panel.Controls.Add(Me.cmbWorkflowsElse)
        Me.KryptonGroup9.Panel.Controls.Add(Me.optWorkflowsElse)
        Me.KryptonGroup9.Panel.Controls.Add(Me.picWorkflowsElse)
        Me.KryptonGroup9.Panel.Controls.Add(Me.GroupBox8)
        Me.KryptonGroup9.Size = New System.Drawing.Size(444, 199)
        Me.KryptonGroup9.TabIndex = 73
        '
        'cmdSetupScriptElse
        '
        Me.cmdSetupScriptElse.Enabled = False
        Me.cmdSetupScriptElse.Location = New System.Drawing.Point(132, 120)
        Me.cmdSetupScriptElse.Name = "cmdSetupScriptElse"
        Me.cmdSetupScriptElse.Size = New System.Drawing.Size(49, 24)
        Me.cmdSetupScriptElse.TabIndex = 77
        Me.cmdSetupScriptElse.Values.Text = "setup"
        '
        'optRunScriptElse
        '
        Me.optRunScriptElse.Location = New System.Drawing.Point(10, 124)
        Me.optRunScriptElse.Margin = New System.Windows.Forms.Padding(3, 3, 3, 5)
        Me.optRunScriptElse.Name = "optRunScriptElse"
        Me.optRunScriptElse.Size = New System.Drawing.Size(78, 20)
        Me.optRunScriptElse.TabIndex = 76
        Me.optRunScriptElse.Values.Text = "Run Script"
        '
        'optElseDisabled
        '
        Me.optElseDisabled.Checked = True
        Me.optElseDisabled.Location = New System.Drawing.Point(10, 10)
        Me.optElseDisabled.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.optElseDisabled.Name = "optElseDisabled"
        Me.optElseDisabled.Size = New System.Drawing.Size(70, 20)
        Me.optElseDisabled.TabIndex = 78
        Me.optElseDisabled.Values.Text = "Disabled"
        '
        'chkExitElse
        '
        Me.chkExitElse.Enabled = False
        Me.chkExitElse.Location = New System.Drawing.Point(10, 152)
        Me.chkExitElse.Name = "chkExitElse"
        Me.chkExitElse.Size = New System.Drawing.Size(170, 20)
        Me.chkExitElse.TabIndex = 78
        Me.chkExitElse.Values.Text = "Exit Workflow When Ready"
        '
        'cmdSetupElse
        '
        Me.cmdSetupElse.Enabled = False
        Me.cmdSetupElse.Location = New System.Drawing.Point(328, 92)
        Me.cmdSetupElse.Name = "cmdSetupElse"
        Me.cmdSetupElse.Size = New System.Drawing.Size(49, 24)
        Me.cmdSetupElse.TabIndex = 75
        Me.cmdSetupElse.Values.Text = "setup"
        '
        'cmbPluginsElse
        '
        Me.cmbPluginsElse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPluginsElse.DropDownWidth = 244
        Me.cmbPluginsElse.Enabled = False
        Me.cmbPluginsElse.Location = New System.Drawing.Point(132, 95)
        Me.cmbPluginsElse.Name = "cmbPluginsElse"
        Me.cmbPluginsElse.Size = New System.Drawing.Size(190, 21)
        Me.cmbPluginsElse.TabIndex = 74
        '
        'optPluginsElse
        '
        Me.optPluginsElse.Location = New System.Drawing.Point(10, 96)
        Me.optPluginsElse.Margin = New System.Windows.Forms.Padding(3, 3, 3, 5)
        Me.optPluginsElse.Name = "optPluginsElse"
        Me.optPluginsElse.Size = New System.Drawing.Size(81, 20)
        Me.optPluginsElse.TabIndex = 73
        Me.optPluginsElse.Values.Text = "Run Plugin"
        '
        'chkCommandsOnlyElse
        '
        Me.chkCommandsOnlyElse.Checked = True
        Me.chkCommandsOnlyElse.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCommandsOnlyElse.Enabled = False
        Me.chkCommandsOnlyElse.Location = New System.Drawing.Point(263, 69)
        Me.chkCommandsOnlyElse.Name = "chkCommandsOnlyElse"
        Me.chkCommandsOnlyElse.Size = New System.Drawing.Size(114, 20)
        Me.chkCommandsOnlyElse.TabIndex = 72
        Me.chkCommandsOnlyElse.Values.Text = "Commands Only"
        '
        'cmbWorkflowsElse
        '
        Me.cmbWorkflowsElse.DropDownWidth = 244
        Me.cmbWorkflowsElse.Enabled = False
        Me.cmbWorkflowsElse.Location = New System.Drawing.Point(132, 42)
        Me.cmbWorkflowsElse.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmbWorkflowsElse.Name = "cmbWorkflowsElse"
        Me.cmbWorkflowsElse.Size = New System.Drawing.Size(245, 21)
        Me.cmbWorkflowsElse.TabIndex = 71
        '
        'optWorkflowsElse
        '
        Me.optWorkflowsElse.Location = New System.Drawing.Point(10, 43)
        Me.optWorkflowsElse.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.optWorkflowsElse.Name = "optWorkflowsElse"
        Me.optWorkflowsElse.Size = New System.Drawing.Size(100, 20)
        Me.optWorkflowsElse.TabIndex = 70
        Me.optWorkflowsElse.Values.Text = "Run Workflow"
        '
        'picWorkflowsElse
        '
        Me.picWorkflowsElse.BackColor = System.Drawing.Color.Transparent
        Me.picWorkflowsElse.Enabled = False
        Me.picWorkflowsElse.Image = Global.TalleTro.My.Resources.Resources.pin_blue
        Me.picWorkflowsElse.InitialImage = CType(resources.GetObject("picWorkflowsElse.InitialImage"), System.Drawing.Image)
        Me.picWorkflowsElse.Location = New System.Drawing.Point(110, 45)
        Me.picWorkflowsElse.Name = "picWorkflowsElse"
        Me.picWorkflowsElse.Size = New System.Drawing.Size(16, 16)
        Me.picWorkflowsElse.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picWorkflowsElse.TabIndex = 68
        Me.picWorkflowsElse.TabStop = False
        '
        'GroupBox8
        '
        Me.GroupBox8.Location = New System.Drawing.Point(269, 48)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(2, 31)
        Me.GroupBox8.TabIndex = 69
        Me.GroupBox8.TabStop = False
        '
        'chkCaseSensitive
        '
        Me.chkCaseSensitive.Location = New System.Drawing.Point(110, 42)
        Me.chkCaseSensitive.Name = "chkCaseSensitive"
        Me.chkCaseSensitive.Size = New System.Drawing.Size(100, 20)
        Me.chkCaseSensitive.TabIndex = 67
        Me.chkCaseSensitive.Values.Text = "Case Sensitive"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = CType(resources.GetObject("picIcon.Image"), System.Drawing.Image)
        Me.picIcon.Location = New System.Drawing.Point(10, 324)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 61
        Me.picIcon.TabStop = False
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(10, 16)
        Me.KryptonLabel1.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(78, 20)
        Me.KryptonLabel1.TabIndex = 66
        Me.KryptonLabel1.Values.Text = "Select Case :"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(48, 331)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(288, 25)
        Me.cmdOk.TabIndex = 62
        Me.cmdOk.Values.Text = "&Ok"
        '
        'txtSelect
        '
        Me.txtSelect.Location = New System.Drawing.Point(110, 16)
        Me.txtSelect.Margin = New System.Windows.Forms.Padding(3, 10, 20, 3)
        Me.txtSelect.Name = "txtSelect"
        Me.txtSelect.Size = New System.Drawing.Size(301, 20)
        Me.txtSelect.TabIndex = 65
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(342, 331)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(134, 25)
        Me.cmdCancel.TabIndex = 63
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'picSelect
        '
        Me.picSelect.BackColor = System.Drawing.Color.Transparent
        Me.picSelect.Image = Global.TalleTro.My.Resources.Resources.pin_blue
        Me.picSelect.Location = New System.Drawing.Point(88, 18)
        Me.picSelect.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSelect.Name = "picSelect"
        Me.picSelect.Size = New System.Drawing.Size(16, 16)
        Me.picSelect.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSelect.TabIndex = 64
        Me.picSelect.TabStop = False
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandSelectCase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(488, 368)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandSelectCase"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SelectCase Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.navMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navMain.ResumeLayout(False)
        CType(Me.navCase1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navCase1.ResumeLayout(False)
        Me.navCase1.PerformLayout()
        CType(Me.KryptonGroup2.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroup2.Panel.ResumeLayout(False)
        Me.KryptonGroup2.Panel.PerformLayout()
        CType(Me.KryptonGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroup2.ResumeLayout(False)
        CType(Me.cmbPlugins1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbWorkflows1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWorkflow1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCase1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.navCase2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navCase2.ResumeLayout(False)
        Me.navCase2.PerformLayout()
        CType(Me.KryptonGroup3.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroup3.Panel.ResumeLayout(False)
        Me.KryptonGroup3.Panel.PerformLayout()
        CType(Me.KryptonGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroup3.ResumeLayout(False)
        CType(Me.cmbPlugins2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbWorkflows2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWorkflows2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCase2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.navCase3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navCase3.ResumeLayout(False)
        Me.navCase3.PerformLayout()
        CType(Me.KryptonGroup4.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroup4.Panel.ResumeLayout(False)
        Me.KryptonGroup4.Panel.PerformLayout()
        CType(Me.KryptonGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroup4.ResumeLayout(False)
        CType(Me.cmbPlugins3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbWorkflows3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWorkflows3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCase3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.navCase4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navCase4.ResumeLayout(False)
        Me.navCase4.PerformLayout()
        CType(Me.KryptonGroup5.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroup5.Panel.ResumeLayout(False)
        Me.KryptonGroup5.Panel.PerformLayout()
        CType(Me.KryptonGroup5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroup5.ResumeLayout(False)
        CType(Me.cmbPlugins4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbWorkflows4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWorkflows4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCase4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.navCase5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navCase5.ResumeLayout(False)
        Me.navCase5.PerformLayout()
        CType(Me.KryptonGroup6.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroup6.Panel.ResumeLayout(False)
        Me.KryptonGroup6.Panel.PerformLayout()
        CType(Me.KryptonGroup6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroup6.ResumeLayout(False)
        CType(Me.cmbPlugins5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbWorkflows5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWorkflows5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCase5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.navCase6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navCase6.ResumeLayout(False)
        Me.navCase6.PerformLayout()
        CType(Me.KryptonGroup7.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroup7.Panel.ResumeLayout(False)
        Me.KryptonGroup7.Panel.PerformLayout()
        CType(Me.KryptonGroup7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroup7.ResumeLayout(False)
        CType(Me.cmbPlugins6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbWorkflows6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWorkflows6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCase6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.navCase7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navCase7.ResumeLayout(False)
        Me.navCase7.PerformLayout()
        CType(Me.KryptonGroup8.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroup8.Panel.ResumeLayout(False)
        Me.KryptonGroup8.Panel.PerformLayout()
        CType(Me.KryptonGroup8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroup8.ResumeLayout(False)
        CType(Me.cmbPlugins7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbWorkflows7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWorkflows7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCase7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.navElse, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navElse.ResumeLayout(False)
        CType(Me.KryptonGroup9.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroup9.Panel.ResumeLayout(False)
        Me.KryptonGroup9.Panel.PerformLayout()
        CType(Me.KryptonGroup9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroup9.ResumeLayout(False)
        CType(Me.cmbPluginsElse, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbWorkflowsElse, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWorkflowsElse, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSelect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
