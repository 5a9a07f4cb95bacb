<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandIfThenElse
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommandIfThenElse))
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.navMain = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.pageThen = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.cmdSetupScriptThen = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.optRunScriptThen = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.chkThenExit = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.optThenAbort = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optThenContinue = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.cmdThenSetupPlugin = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmbThenPlugins = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.optThenRunPlugin = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.chkThenCommandsOnly = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmbThenWorkflows = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.optThenWorkflow = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.picThen = New System.Windows.Forms.PictureBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.pageElse = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.cmdSetupScriptElse = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.optRunScriptElse = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.chkElseExit = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.optElseAbort = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optElseContinue = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.cmdElseSetupPlugin = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmbElsePlugins = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.optElseRunPlugin = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.chkElseCommandsOnly = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmbElseWorkflow = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.optElseWorkflow = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.picElse = New System.Windows.Forms.PictureBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.KryptonNavigator2 = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage2 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.chkCase = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmbOperator = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtData2 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picData2 = New System.Windows.Forms.PictureBox()
        Me.txtData1 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picData1 = New System.Windows.Forms.PictureBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.navMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navMain.SuspendLayout()
        CType(Me.pageThen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageThen.SuspendLayout()
        CType(Me.cmbThenPlugins, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbThenWorkflows, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picThen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageElse, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageElse.SuspendLayout()
        CType(Me.cmbElsePlugins, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbElseWorkflow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picElse, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonNavigator2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonNavigator2.SuspendLayout()
        CType(Me.KryptonPage2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage2.SuspendLayout()
        CType(Me.cmbOperator, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picData2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picData1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.navMain)
        Me.KryptonPanel.Controls.Add(Me.KryptonNavigator2)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.FormDocumentDocked
        Me.KryptonPanel.Size = New System.Drawing.Size(402, 405)
        Me.KryptonPanel.TabIndex = 0
        '
        'navMain
        '
        Me.navMain.AllowPageReorder = False
        Me.navMain.Bar.TabBorderStyle = ComponentFactory.Krypton.Toolkit.TabBorderStyle.SquareEqualMedium
        Me.navMain.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navMain.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navMain.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navMain.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.NavigatorGroup
        Me.navMain.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.navMain.Header.HeaderVisibleSecondary = False
        Me.navMain.Location = New System.Drawing.Point(10, 139)
        Me.navMain.Name = "navMain"
        Me.navMain.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.BarRibbonTabGroup
        Me.navMain.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.pageThen, Me.pageElse})
        Me.navMain.SelectedIndex = 0
        Me.navMain.Size = New System.Drawing.Size(380, 211)
        Me.navMain.TabIndex = 65
        Me.navMain.Text = "KryptonNavigator1"
        '
        'pageThen
        '
        Me.pageThen.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageThen.Controls.Add(Me.cmdSetupScriptThen)
        Me.pageThen.Controls.Add(Me.optRunScriptThen)
        Me.pageThen.Controls.Add(Me.chkThenExit)
        Me.pageThen.Controls.Add(Me.optThenAbort)
        Me.pageThen.Controls.Add(Me.optThenContinue)
        Me.pageThen.Controls.Add(Me.cmdThenSetupPlugin)
        Me.pageThen.Controls.Add(Me.cmbThenPlugins)
        Me.pageThen.Controls.Add(Me.optThenRunPlugin)
        Me.pageThen.Controls.Add(Me.chkThenCommandsOnly)
        Me.pageThen.Controls.Add(Me.cmbThenWorkflows)
        Me.pageThen.Controls.Add(Me.optThenWorkflow)
        Me.pageThen.Controls.Add(Me.picThen)
        Me.pageThen.Controls.Add(Me.GroupBox2)
        Me.pageThen.Flags = 65535
        Me.pageThen.LastVisibleSet = True
        Me.pageThen.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageThen.Name = "pageThen"
        Me.pageThen.Size = New System.Drawing.Size(376, 180)
        Me.pageThen.Text = """Then"" Properties"
        Me.pageThen.TextTitle = "Execute ""Then"""
        Me.pageThen.ToolTipTitle = "Page ToolTip"
        Me.pageThen.UniqueName = "F8DF4407A53C4453F8DF4407A53C4453"
        '
        'cmdSetupScriptThen
        '
        Me.cmdSetupScriptThen.Enabled = False
        Me.cmdSetupScriptThen.Location = New System.Drawing.Point(138, 87)
        Me.cmdSetupScriptThen.Name = "cmdSetupScriptThen"
        Me.cmdSetupScriptThen.Size = New System.Drawing.Size(49, 24)
        Me.cmdSetupScriptThen.TabIndex = 72
        Me.cmdSetupScriptThen.Values.Text = "setup"
        '
        'optRunScriptThen
        '
        Me.optRunScriptThen.Location = New System.Drawing.Point(10, 91)
        Me.optRunScriptThen.Margin = New System.Windows.Forms.Padding(3, 3, 3, 5)
        Me.optRunScriptThen.Name = "optRunScriptThen"
        Me.optRunScriptThen.Size = New System.Drawing.Size(78, 20)
        Me.optRunScriptThen.TabIndex = 71
        Me.optRunScriptThen.Values.Text = "Run Script"
        '
        'chkThenExit
        '
        Me.chkThenExit.Enabled = False
        Me.chkThenExit.Location = New System.Drawing.Point(138, 147)
        Me.chkThenExit.Name = "chkThenExit"
        Me.chkThenExit.Size = New System.Drawing.Size(98, 20)
        Me.chkThenExit.TabIndex = 75
        Me.chkThenExit.Values.Text = "Exit Workflow"
        '
        'optThenAbort
        '
        Me.optThenAbort.Location = New System.Drawing.Point(10, 147)
        Me.optThenAbort.Margin = New System.Windows.Forms.Padding(3, 3, 3, 5)
        Me.optThenAbort.Name = "optThenAbort"
        Me.optThenAbort.Size = New System.Drawing.Size(53, 20)
        Me.optThenAbort.TabIndex = 74
        Me.optThenAbort.Values.Text = "Abort"
        '
        'optThenContinue
        '
        Me.optThenContinue.Checked = True
        Me.optThenContinue.Location = New System.Drawing.Point(10, 119)
        Me.optThenContinue.Margin = New System.Windows.Forms.Padding(3, 3, 3, 5)
        Me.optThenContinue.Name = "optThenContinue"
        Me.optThenContinue.Size = New System.Drawing.Size(72, 20)
        Me.optThenContinue.TabIndex = 73
        Me.optThenContinue.Values.Text = "Continue"
        '
        'cmdThenSetupPlugin
        '
        Me.cmdThenSetupPlugin.Enabled = False
        Me.cmdThenSetupPlugin.Location = New System.Drawing.Point(310, 59)
        Me.cmdThenSetupPlugin.Name = "cmdThenSetupPlugin"
        Me.cmdThenSetupPlugin.Size = New System.Drawing.Size(49, 24)
        Me.cmdThenSetupPlugin.TabIndex = 70
        Me.cmdThenSetupPlugin.Values.Text = "setup"
        '
        'cmbThenPlugins
        '
        Me.cmbThenPlugins.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbThenPlugins.DropDownWidth = 244
        Me.cmbThenPlugins.Enabled = False
        Me.cmbThenPlugins.Location = New System.Drawing.Point(138, 62)
        Me.cmbThenPlugins.Name = "cmbThenPlugins"
        Me.cmbThenPlugins.Size = New System.Drawing.Size(166, 21)
        Me.cmbThenPlugins.TabIndex = 69
        '
        'optThenRunPlugin
        '
        Me.optThenRunPlugin.Location = New System.Drawing.Point(10, 63)
        Me.optThenRunPlugin.Margin = New System.Windows.Forms.Padding(3, 3, 3, 5)
        Me.optThenRunPlugin.Name = "optThenRunPlugin"
        Me.optThenRunPlugin.Size = New System.Drawing.Size(81, 20)
        Me.optThenRunPlugin.TabIndex = 68
        Me.optThenRunPlugin.Values.Text = "Run Plugin"
        '
        'chkThenCommandsOnly
        '
        Me.chkThenCommandsOnly.Checked = True
        Me.chkThenCommandsOnly.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkThenCommandsOnly.Enabled = False
        Me.chkThenCommandsOnly.Location = New System.Drawing.Point(253, 36)
        Me.chkThenCommandsOnly.Name = "chkThenCommandsOnly"
        Me.chkThenCommandsOnly.Size = New System.Drawing.Size(114, 20)
        Me.chkThenCommandsOnly.TabIndex = 67
        Me.chkThenCommandsOnly.Values.Text = "Commands Only"
        '
        'cmbThenWorkflows
        '
        Me.cmbThenWorkflows.DropDownWidth = 244
        Me.cmbThenWorkflows.Enabled = False
        Me.cmbThenWorkflows.Location = New System.Drawing.Point(138, 9)
        Me.cmbThenWorkflows.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmbThenWorkflows.Name = "cmbThenWorkflows"
        Me.cmbThenWorkflows.Size = New System.Drawing.Size(221, 21)
        Me.cmbThenWorkflows.TabIndex = 66
        '
        'optThenWorkflow
        '
        Me.optThenWorkflow.Location = New System.Drawing.Point(10, 10)
        Me.optThenWorkflow.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.optThenWorkflow.Name = "optThenWorkflow"
        Me.optThenWorkflow.Size = New System.Drawing.Size(100, 20)
        Me.optThenWorkflow.TabIndex = 65
        Me.optThenWorkflow.Values.Text = "Run Workflow"
        '
        'picThen
        '
        Me.picThen.BackColor = System.Drawing.Color.Transparent
        Me.picThen.Enabled = False
        Me.picThen.Image = My.Resources.Resources.pin_blue
        Me.picThen.InitialImage = CType(resources.GetObject("picThen.InitialImage"), System.Drawing.Image)
        Me.picThen.Location = New System.Drawing.Point(116, 12)
        Me.picThen.Name = "picThen"
        Me.picThen.Size = New System.Drawing.Size(16, 16)
        Me.picThen.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picThen.TabIndex = 63
        Me.picThen.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(259, 14)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(2, 31)
        Me.GroupBox2.TabIndex = 64
        Me.GroupBox2.TabStop = False
        '
        'pageElse
        '
        Me.pageElse.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageElse.Controls.Add(Me.cmdSetupScriptElse)
        Me.pageElse.Controls.Add(Me.optRunScriptElse)
        Me.pageElse.Controls.Add(Me.chkElseExit)
        Me.pageElse.Controls.Add(Me.optElseAbort)
        Me.pageElse.Controls.Add(Me.optElseContinue)
        Me.pageElse.Controls.Add(Me.cmdElseSetupPlugin)
        Me.pageElse.Controls.Add(Me.cmbElsePlugins)
        Me.pageElse.Controls.Add(Me.optElseRunPlugin)
        Me.pageElse.Controls.Add(Me.chkElseCommandsOnly)
        Me.pageElse.Controls.Add(Me.cmbElseWorkflow)
        Me.pageElse.Controls.Add(Me.optElseWorkflow)
        Me.pageElse.Controls.Add(Me.picElse)
        Me.pageElse.Controls.Add(Me.GroupBox1)
        Me.pageElse.Flags = 65535
        Me.pageElse.LastVisibleSet = True
        Me.pageElse.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageElse.Name = "pageElse"
        Me.pageElse.Size = New System.Drawing.Size(376, 180)
        Me.pageElse.Text = """Else"" Properties"
        Me.pageElse.ToolTipTitle = "Page ToolTip"
        Me.pageElse.UniqueName = "8E5E109EBD0740F08E5E109EBD0740F0"
        '
        'cmdSetupScriptElse
        '
        Me.cmdSetupScriptElse.Enabled = False
        Me.cmdSetupScriptElse.Location = New System.Drawing.Point(138, 87)
        Me.cmdSetupScriptElse.Name = "cmdSetupScriptElse"
        Me.cmdSetupScriptElse.Size = New System.Drawing.Size(49, 24)
        Me.cmdSetupScriptElse.TabIndex = 83
        Me.cmdSetupScriptElse.Values.Text = "setup"
        '
        'optRunScriptElse
        '
        Me.optRunScriptElse.Location = New System.Drawing.Point(10, 91)
        Me.optRunScriptElse.Margin = New System.Windows.Forms.Padding(3, 3, 3, 5)
        Me.optRunScriptElse.Name = "optRunScriptElse"
        Me.optRunScriptElse.Size = New System.Drawing.Size(78, 20)
        Me.optRunScriptElse.TabIndex = 82
        Me.optRunScriptElse.Values.Text = "Run Script"
        '
        'chkElseExit
        '
        Me.chkElseExit.Enabled = False
        Me.chkElseExit.Location = New System.Drawing.Point(138, 147)
        Me.chkElseExit.Name = "chkElseExit"
        Me.chkElseExit.Size = New System.Drawing.Size(98, 20)
        Me.chkElseExit.TabIndex = 86
        Me.chkElseExit.Values.Text = "Exit Workflow"
        '
        'optElseAbort
        '
        Me.optElseAbort.Location = New System.Drawing.Point(10, 147)
        Me.optElseAbort.Margin = New System.Windows.Forms.Padding(3, 3, 3, 5)
        Me.optElseAbort.Name = "optElseAbort"
        Me.optElseAbort.Size = New System.Drawing.Size(53, 20)
        Me.optElseAbort.TabIndex = 85
        Me.optElseAbort.Values.Text = "Abort"
        '
        'optElseContinue
        '
        Me.optElseContinue.Checked = True
        Me.optElseContinue.Location = New System.Drawing.Point(10, 119)
        Me.optElseContinue.Margin = New System.Windows.Forms.Padding(3, 3, 3, 5)
        Me.optElseContinue.Name = "optElseContinue"
        Me.optElseContinue.Size = New System.Drawing.Size(72, 20)
        Me.optElseContinue.TabIndex = 84
        Me.optElseContinue.Values.Text = "Continue"
        '
        'cmdElseSetupPlugin
        '
        Me.cmdElseSetupPlugin.Enabled = False
        Me.cmdElseSetupPlugin.Location = New System.Drawing.Point(310, 59)
        Me.cmdElseSetupPlugin.Name = "cmdElseSetupPlugin"
        Me.cmdElseSetupPlugin.Size = New System.Drawing.Size(49, 24)
        Me.cmdElseSetupPlugin.TabIndex = 81
        Me.cmdElseSetupPlugin.Values.Text = "setup"
        '
        'cmbElsePlugins
        '
        Me.cmbElsePlugins.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbElsePlugins.DropDownWidth = 244
        Me.cmbElsePlugins.Enabled = False
        Me.cmbElsePlugins.Location = New System.Drawing.Point(138, 62)
        Me.cmbElsePlugins.Name = "cmbElsePlugins"
        Me.cmbElsePlugins.Size = New System.Drawing.Size(166, 21)
        Me.cmbElsePlugins.TabIndex = 80
        '
        'optElseRunPlugin
        '
        Me.optElseRunPlugin.Location = New System.Drawing.Point(10, 63)
        Me.optElseRunPlugin.Margin = New System.Windows.Forms.Padding(3, 3, 3, 5)
        Me.optElseRunPlugin.Name = "optElseRunPlugin"
        Me.optElseRunPlugin.Size = New System.Drawing.Size(81, 20)
        Me.optElseRunPlugin.TabIndex = 79
        Me.optElseRunPlugin.Values.Text = "Run Plugin"
        '
        'chkElseCommandsOnly
        '
        Me.chkElseCommandsOnly.Checked = True
        Me.chkElseCommandsOnly.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkElseCommandsOnly.Enabled = False
        Me.chkElseCommandsOnly.Location = New System.Drawing.Point(253, 36)
        Me.chkElseCommandsOnly.Name = "chkElseCommandsOnly"
        Me.chkElseCommandsOnly.Size = New System.Drawing.Size(114, 20)
        Me.chkElseCommandsOnly.TabIndex = 78
        Me.chkElseCommandsOnly.Values.Text = "Commands Only"
        '
        'cmbElseWorkflow
        '
        Me.cmbElseWorkflow.DropDownWidth = 244
        Me.cmbElseWorkflow.Enabled = False
        Me.cmbElseWorkflow.Location = New System.Drawing.Point(138, 9)
        Me.cmbElseWorkflow.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmbElseWorkflow.Name = "cmbElseWorkflow"
        Me.cmbElseWorkflow.Size = New System.Drawing.Size(221, 21)
        Me.cmbElseWorkflow.TabIndex = 77
        '
        'optElseWorkflow
        '
        Me.optElseWorkflow.Location = New System.Drawing.Point(10, 10)
        Me.optElseWorkflow.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.optElseWorkflow.Name = "optElseWorkflow"
        Me.optElseWorkflow.Size = New System.Drawing.Size(100, 20)
        Me.optElseWorkflow.TabIndex = 76
        Me.optElseWorkflow.Values.Text = "Run Workflow"
        '
        'picElse
        '
        Me.picElse.BackColor = System.Drawing.Color.Transparent
        Me.picElse.Enabled = False
        Me.picElse.Image = My.Resources.Resources.pin_blue
        Me.picElse.InitialImage = CType(resources.GetObject("picElse.InitialImage"), System.Drawing.Image)
        Me.picElse.Location = New System.Drawing.Point(116, 12)
        Me.picElse.Name = "picElse"
        Me.picElse.Size = New System.Drawing.Size(16, 16)
        Me.picElse.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picElse.TabIndex = 74
        Me.picElse.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(259, 14)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(2, 31)
        Me.GroupBox1.TabIndex = 75
        Me.GroupBox1.TabStop = False
        '
        'KryptonNavigator2
        '
        Me.KryptonNavigator2.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.KryptonNavigator2.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.KryptonNavigator2.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.NavigatorGroup
        Me.KryptonNavigator2.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.KryptonNavigator2.Header.HeaderVisibleSecondary = False
        Me.KryptonNavigator2.Location = New System.Drawing.Point(9, 10)
        Me.KryptonNavigator2.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonNavigator2.Name = "KryptonNavigator2"
        Me.KryptonNavigator2.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.HeaderGroup
        Me.KryptonNavigator2.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage2})
        Me.KryptonNavigator2.SelectedIndex = 0
        Me.KryptonNavigator2.Size = New System.Drawing.Size(381, 123)
        Me.KryptonNavigator2.TabIndex = 64
        Me.KryptonNavigator2.Text = "KryptonNavigator2"
        '
        'KryptonPage2
        '
        Me.KryptonPage2.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage2.Controls.Add(Me.chkCase)
        Me.KryptonPage2.Controls.Add(Me.cmbOperator)
        Me.KryptonPage2.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPage2.Controls.Add(Me.txtData2)
        Me.KryptonPage2.Controls.Add(Me.picData2)
        Me.KryptonPage2.Controls.Add(Me.txtData1)
        Me.KryptonPage2.Controls.Add(Me.picData1)
        Me.KryptonPage2.Flags = 65535
        Me.KryptonPage2.LastVisibleSet = True
        Me.KryptonPage2.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage2.Name = "KryptonPage2"
        Me.KryptonPage2.Size = New System.Drawing.Size(377, 99)
        Me.KryptonPage2.Text = "KryptonPage2"
        Me.KryptonPage2.TextTitle = "If Condition"
        Me.KryptonPage2.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage2.UniqueName = "825A32111DAE468F825A32111DAE468F"
        '
        'chkCase
        '
        Me.chkCase.Location = New System.Drawing.Point(259, 41)
        Me.chkCase.Name = "chkCase"
        Me.chkCase.Size = New System.Drawing.Size(101, 20)
        Me.chkCase.TabIndex = 35
        Me.chkCase.Values.Text = "Case-sensitive"
        '
        'cmbOperator
        '
        Me.cmbOperator.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOperator.DropDownWidth = 150
        Me.cmbOperator.Items.AddRange(New Object() {"ADgroupContainsUser", "ADobjectExists", "ADvalidUser", "AwsGlacierJobCompleted", "Between", "ContainsString", "DatabaseReachable", "DateAfter", "DateBefore", "DirectoryExists", "Equals", "EqualsString", "FileContainsString", "FileExists", "GreaterEquals", "GreaterEqualsString", "GreaterThen", "GreaterThenString", "IsEven", "IsNumeric", "IsOdd", "Left", "LessEquals", "LessEqualsString", "LessThen", "LessThenString", "LocalVariableExists", "NotEquals", "NotEqualsString", "Ping", "ProcesRunning", "RDPloginOK", "RegExpTest", "Right", "rsEOF", "ServiceRunning", "SharedVariableExists", "SubString", "TimeAfter", "TimeBefore", "VariableExists", "WebUrlExists", "WindowExists"})
        Me.cmbOperator.Location = New System.Drawing.Point(101, 40)
        Me.cmbOperator.Name = "cmbOperator"
        Me.cmbOperator.Size = New System.Drawing.Size(152, 21)
        Me.cmbOperator.Sorted = True
        Me.cmbOperator.TabIndex = 34
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.KryptonLabel1.Location = New System.Drawing.Point(27, 37)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(72, 26)
        Me.KryptonLabel1.TabIndex = 33
        Me.KryptonLabel1.Values.Text = "Operator :"
        '
        'txtData2
        '
        Me.txtData2.Location = New System.Drawing.Point(29, 70)
        Me.txtData2.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtData2.Name = "txtData2"
        Me.txtData2.Size = New System.Drawing.Size(331, 20)
        Me.txtData2.TabIndex = 32
        '
        'picData2
        '
        Me.picData2.BackColor = System.Drawing.Color.Transparent
        Me.picData2.Image = My.Resources.Resources.pin_blue
        Me.picData2.Location = New System.Drawing.Point(7, 72)
        Me.picData2.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picData2.Name = "picData2"
        Me.picData2.Size = New System.Drawing.Size(16, 16)
        Me.picData2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picData2.TabIndex = 31
        Me.picData2.TabStop = False
        '
        'txtData1
        '
        Me.txtData1.Location = New System.Drawing.Point(29, 10)
        Me.txtData1.Margin = New System.Windows.Forms.Padding(3, 10, 20, 3)
        Me.txtData1.Name = "txtData1"
        Me.txtData1.Size = New System.Drawing.Size(331, 20)
        Me.txtData1.TabIndex = 30
        '
        'picData1
        '
        Me.picData1.BackColor = System.Drawing.Color.Transparent
        Me.picData1.Image = My.Resources.Resources.pin_blue
        Me.picData1.Location = New System.Drawing.Point(7, 12)
        Me.picData1.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picData1.Name = "picData1"
        Me.picData1.Size = New System.Drawing.Size(16, 16)
        Me.picData1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picData1.TabIndex = 29
        Me.picData1.TabStop = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(279, 368)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 63
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = CType(resources.GetObject("picIcon.Image"), System.Drawing.Image)
        Me.picIcon.Location = New System.Drawing.Point(9, 361)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 61
        Me.picIcon.TabStop = False
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(47, 368)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(226, 25)
        Me.cmdOk.TabIndex = 62
        Me.cmdOk.Values.Text = "&Ok"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandIfThenElse
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(402, 405)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandIfThenElse"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "IfThenElse Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.navMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navMain.ResumeLayout(False)
        CType(Me.pageThen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageThen.ResumeLayout(False)
        Me.pageThen.PerformLayout()
        CType(Me.cmbThenPlugins, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbThenWorkflows, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picThen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageElse, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageElse.ResumeLayout(False)
        Me.pageElse.PerformLayout()
        CType(Me.cmbElsePlugins, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbElseWorkflow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picElse, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KryptonNavigator2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonNavigator2.ResumeLayout(False)
        CType(Me.KryptonPage2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage2.ResumeLayout(False)
        Me.KryptonPage2.PerformLayout()
        CType(Me.cmbOperator, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picData2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picData1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonNavigator2 As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage2 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents chkCase As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents cmbOperator As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtData2 As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picData2 As System.Windows.Forms.PictureBox
    Friend WithEvents txtData1 As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picData1 As System.Windows.Forms.PictureBox
    Friend WithEvents navMain As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents pageThen As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents chkThenExit As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents optThenAbort As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optThenContinue As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents cmdThenSetupPlugin As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmbThenPlugins As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents optThenRunPlugin As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents chkThenCommandsOnly As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents cmbThenWorkflows As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents optThenWorkflow As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents picThen As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents pageElse As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents chkElseExit As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents optElseAbort As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optElseContinue As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents cmdElseSetupPlugin As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmbElsePlugins As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents optElseRunPlugin As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents chkElseCommandsOnly As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents cmbElseWorkflow As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents optElseWorkflow As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents picElse As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmdSetupScriptThen As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents optRunScriptThen As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents cmdSetupScriptElse As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents optRunScriptElse As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
End Class
