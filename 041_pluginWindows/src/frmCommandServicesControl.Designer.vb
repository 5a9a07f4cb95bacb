<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandServicesControl
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.chkEnable4 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.nav4 = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage4 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbStartupType = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.chkUseWMI = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkEnable3 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.navDescription = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage3 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.KryptonButton1 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbVarDesc = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.chkEnable2 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkEnable1 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.navStatus = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage2 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.cmdReloadVariables = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbVarname = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.navControl = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage1 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.optRestart = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optPause = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optStart = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optStop = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.txtServiceName = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picComputername = New System.Windows.Forms.PictureBox()
        Me.picServiceName = New System.Windows.Forms.PictureBox()
        Me.txtComputername = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.lblComputername = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.nav4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.nav4.SuspendLayout()
        CType(Me.KryptonPage4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage4.SuspendLayout()
        CType(Me.cmbStartupType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.navDescription, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navDescription.SuspendLayout()
        CType(Me.KryptonPage3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage3.SuspendLayout()
        CType(Me.cmbVarDesc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.navStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navStatus.SuspendLayout()
        CType(Me.KryptonPage2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage2.SuspendLayout()
        CType(Me.cmbVarname, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.navControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navControl.SuspendLayout()
        CType(Me.KryptonPage1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picComputername, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picServiceName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.chkEnable4)
        Me.KryptonPanel.Controls.Add(Me.nav4)
        Me.KryptonPanel.Controls.Add(Me.chkUseWMI)
        Me.KryptonPanel.Controls.Add(Me.chkEnable3)
        Me.KryptonPanel.Controls.Add(Me.navDescription)
        Me.KryptonPanel.Controls.Add(Me.chkEnable2)
        Me.KryptonPanel.Controls.Add(Me.chkEnable1)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Controls.Add(Me.navStatus)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.navControl)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonPanel.Controls.Add(Me.PictureBox1)
        Me.KryptonPanel.Controls.Add(Me.txtServiceName)
        Me.KryptonPanel.Controls.Add(Me.picComputername)
        Me.KryptonPanel.Controls.Add(Me.picServiceName)
        Me.KryptonPanel.Controls.Add(Me.txtComputername)
        Me.KryptonPanel.Controls.Add(Me.lblComputername)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelAlternate
        Me.KryptonPanel.Size = New System.Drawing.Size(574, 353)
        Me.KryptonPanel.TabIndex = 0
        '
        'chkEnable4
        '
        Me.chkEnable4.Location = New System.Drawing.Point(502, 211)
        Me.chkEnable4.Name = "chkEnable4"
        Me.chkEnable4.Size = New System.Drawing.Size(60, 20)
        Me.chkEnable4.TabIndex = 14
        Me.chkEnable4.Values.Text = "Enable"
        '
        'nav4
        '
        Me.nav4.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.nav4.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.nav4.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.nav4.Enabled = False
        Me.nav4.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.ControlGroupBox
        Me.nav4.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.nav4.Header.HeaderVisibleSecondary = False
        Me.nav4.Location = New System.Drawing.Point(305, 210)
        Me.nav4.Name = "nav4"
        Me.nav4.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.HeaderGroup
        Me.nav4.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage4})
        Me.nav4.SelectedIndex = 0
        Me.nav4.Size = New System.Drawing.Size(258, 90)
        Me.nav4.TabIndex = 123
        Me.nav4.Text = "KryptonNavigator2"
        '
        'KryptonPage4
        '
        Me.KryptonPage4.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage4.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPage4.Controls.Add(Me.cmbStartupType)
        Me.KryptonPage4.Flags = 65534
        Me.KryptonPage4.LastVisibleSet = True
        Me.KryptonPage4.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage4.Name = "KryptonPage4"
        Me.KryptonPage4.Size = New System.Drawing.Size(254, 66)
        Me.KryptonPage4.Text = "KryptonPage4"
        Me.KryptonPage4.TextTitle = "Set Startup"
        Me.KryptonPage4.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage4.UniqueName = "0964743E36C84F26AFAD9DA23EF566EB"
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(9, 12)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(84, 20)
        Me.KryptonLabel1.TabIndex = 121
        Me.KryptonLabel1.Values.Text = "Startup type :"
        '
        'cmbStartupType
        '
        Me.cmbStartupType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStartupType.DropDownWidth = 202
        Me.cmbStartupType.Items.AddRange(New Object() {"Automatic", "Manual", "Disabled"})
        Me.cmbStartupType.Location = New System.Drawing.Point(11, 34)
        Me.cmbStartupType.Margin = New System.Windows.Forms.Padding(10, 3, 10, 3)
        Me.cmbStartupType.Name = "cmbStartupType"
        Me.cmbStartupType.Size = New System.Drawing.Size(234, 21)
        Me.cmbStartupType.TabIndex = 15
        '
        'chkUseWMI
        '
        Me.chkUseWMI.Location = New System.Drawing.Point(353, 56)
        Me.chkUseWMI.Name = "chkUseWMI"
        Me.chkUseWMI.Size = New System.Drawing.Size(73, 20)
        Me.chkUseWMI.TabIndex = 2
        Me.chkUseWMI.Values.Text = "Use WMI"
        '
        'chkEnable3
        '
        Me.chkEnable3.Location = New System.Drawing.Point(502, 115)
        Me.chkEnable3.Name = "chkEnable3"
        Me.chkEnable3.Size = New System.Drawing.Size(60, 20)
        Me.chkEnable3.TabIndex = 12
        Me.chkEnable3.Values.Text = "Enable"
        '
        'navDescription
        '
        Me.navDescription.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navDescription.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navDescription.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navDescription.Enabled = False
        Me.navDescription.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.ControlGroupBox
        Me.navDescription.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.navDescription.Header.HeaderVisibleSecondary = False
        Me.navDescription.Location = New System.Drawing.Point(305, 114)
        Me.navDescription.Name = "navDescription"
        Me.navDescription.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.HeaderGroup
        Me.navDescription.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage3})
        Me.navDescription.SelectedIndex = 0
        Me.navDescription.Size = New System.Drawing.Size(258, 90)
        Me.navDescription.TabIndex = 122
        Me.navDescription.Text = "KryptonNavigator2"
        '
        'KryptonPage3
        '
        Me.KryptonPage3.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage3.Controls.Add(Me.KryptonButton1)
        Me.KryptonPage3.Controls.Add(Me.KryptonLabel4)
        Me.KryptonPage3.Controls.Add(Me.cmbVarDesc)
        Me.KryptonPage3.Flags = 65534
        Me.KryptonPage3.LastVisibleSet = True
        Me.KryptonPage3.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage3.Name = "KryptonPage3"
        Me.KryptonPage3.Size = New System.Drawing.Size(254, 66)
        Me.KryptonPage3.Text = "KryptonPage3"
        Me.KryptonPage3.TextTitle = "Get Description"
        Me.KryptonPage3.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage3.UniqueName = "0964743E36C84F26AFAD9DA23EF566EB"
        '
        'KryptonButton1
        '
        Me.KryptonButton1.Location = New System.Drawing.Point(220, 11)
        Me.KryptonButton1.Name = "KryptonButton1"
        Me.KryptonButton1.Size = New System.Drawing.Size(24, 23)
        Me.KryptonButton1.TabIndex = 14
        Me.KryptonButton1.Values.Image = My.Resources.Resources.refresh
        Me.KryptonButton1.Values.Text = ""
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(8, 14)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(168, 20)
        Me.KryptonLabel4.TabIndex = 184
        Me.KryptonLabel4.Values.Text = "Save Description to variable :"
        '
        'cmbVarDesc
        '
        Me.cmbVarDesc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVarDesc.DropDownWidth = 202
        Me.cmbVarDesc.Location = New System.Drawing.Point(10, 36)
        Me.cmbVarDesc.Margin = New System.Windows.Forms.Padding(10, 3, 10, 3)
        Me.cmbVarDesc.Name = "cmbVarDesc"
        Me.cmbVarDesc.Size = New System.Drawing.Size(234, 21)
        Me.cmbVarDesc.TabIndex = 13
        '
        'chkEnable2
        '
        Me.chkEnable2.Location = New System.Drawing.Point(229, 211)
        Me.chkEnable2.Name = "chkEnable2"
        Me.chkEnable2.Size = New System.Drawing.Size(60, 20)
        Me.chkEnable2.TabIndex = 9
        Me.chkEnable2.Values.Text = "Enable"
        '
        'chkEnable1
        '
        Me.chkEnable1.Location = New System.Drawing.Point(229, 115)
        Me.chkEnable1.Name = "chkEnable1"
        Me.chkEnable1.Size = New System.Drawing.Size(60, 20)
        Me.chkEnable1.TabIndex = 4
        Me.chkEnable1.Values.Text = "Enable"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = My.Resources.Resources.il_ServicesControl
        Me.picIcon.Location = New System.Drawing.Point(12, 309)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 111
        Me.picIcon.TabStop = False
        '
        'navStatus
        '
        Me.navStatus.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navStatus.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navStatus.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navStatus.Enabled = False
        Me.navStatus.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.ControlGroupBox
        Me.navStatus.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.navStatus.Header.HeaderVisibleSecondary = False
        Me.navStatus.Location = New System.Drawing.Point(32, 210)
        Me.navStatus.Name = "navStatus"
        Me.navStatus.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.HeaderGroup
        Me.navStatus.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage2})
        Me.navStatus.SelectedIndex = 0
        Me.navStatus.Size = New System.Drawing.Size(258, 90)
        Me.navStatus.TabIndex = 120
        Me.navStatus.Text = "KryptonNavigator2"
        '
        'KryptonPage2
        '
        Me.KryptonPage2.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage2.Controls.Add(Me.cmdReloadVariables)
        Me.KryptonPage2.Controls.Add(Me.KryptonLabel3)
        Me.KryptonPage2.Controls.Add(Me.cmbVarname)
        Me.KryptonPage2.Flags = 65534
        Me.KryptonPage2.LastVisibleSet = True
        Me.KryptonPage2.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage2.Name = "KryptonPage2"
        Me.KryptonPage2.Size = New System.Drawing.Size(254, 66)
        Me.KryptonPage2.Text = "KryptonPage2"
        Me.KryptonPage2.TextTitle = "Get Status"
        Me.KryptonPage2.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage2.UniqueName = "0964743E36C84F26AFAD9DA23EF566EB"
        '
        'cmdReloadVariables
        '
        Me.cmdReloadVariables.Location = New System.Drawing.Point(222, 11)
        Me.cmdReloadVariables.Name = "cmdReloadVariables"
        Me.cmdReloadVariables.Size = New System.Drawing.Size(24, 23)
        Me.cmdReloadVariables.TabIndex = 11
        Me.cmdReloadVariables.Values.Image = My.Resources.Resources.refresh
        Me.cmdReloadVariables.Values.Text = ""
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(10, 14)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(139, 20)
        Me.KryptonLabel3.TabIndex = 119
        Me.KryptonLabel3.Values.Text = "Save Status to variable :"
        '
        'cmbVarname
        '
        Me.cmbVarname.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVarname.DropDownWidth = 202
        Me.cmbVarname.Location = New System.Drawing.Point(12, 36)
        Me.cmbVarname.Margin = New System.Windows.Forms.Padding(10, 3, 10, 3)
        Me.cmbVarname.Name = "cmbVarname"
        Me.cmbVarname.Size = New System.Drawing.Size(234, 21)
        Me.cmbVarname.TabIndex = 10
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(48, 316)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(417, 25)
        Me.cmdOk.TabIndex = 16
        Me.cmdOk.Values.Text = "&Ok"
        '
        'navControl
        '
        Me.navControl.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navControl.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navControl.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navControl.Enabled = False
        Me.navControl.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.ControlGroupBox
        Me.navControl.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.navControl.Header.HeaderVisibleSecondary = False
        Me.navControl.Location = New System.Drawing.Point(32, 114)
        Me.navControl.Name = "navControl"
        Me.navControl.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.HeaderGroup
        Me.navControl.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage1})
        Me.navControl.SelectedIndex = 0
        Me.navControl.Size = New System.Drawing.Size(258, 90)
        Me.navControl.TabIndex = 119
        Me.navControl.Text = "KryptonNavigator1"
        '
        'KryptonPage1
        '
        Me.KryptonPage1.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage1.Controls.Add(Me.optRestart)
        Me.KryptonPage1.Controls.Add(Me.optPause)
        Me.KryptonPage1.Controls.Add(Me.optStart)
        Me.KryptonPage1.Controls.Add(Me.optStop)
        Me.KryptonPage1.Flags = 65534
        Me.KryptonPage1.LastVisibleSet = True
        Me.KryptonPage1.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage1.Name = "KryptonPage1"
        Me.KryptonPage1.Size = New System.Drawing.Size(254, 66)
        Me.KryptonPage1.Text = "KryptonPage1"
        Me.KryptonPage1.TextTitle = "Control Service"
        Me.KryptonPage1.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage1.UniqueName = "0964743E36C84F26AFAD9DA23EF566EB"
        '
        'optRestart
        '
        Me.optRestart.Location = New System.Drawing.Point(183, 23)
        Me.optRestart.Name = "optRestart"
        Me.optRestart.Size = New System.Drawing.Size(61, 20)
        Me.optRestart.TabIndex = 8
        Me.optRestart.Values.Text = "Restart"
        '
        'optPause
        '
        Me.optPause.Location = New System.Drawing.Point(123, 23)
        Me.optPause.Name = "optPause"
        Me.optPause.Size = New System.Drawing.Size(54, 20)
        Me.optPause.TabIndex = 7
        Me.optPause.Values.Text = "Pause"
        '
        'optStart
        '
        Me.optStart.Location = New System.Drawing.Point(69, 23)
        Me.optStart.Name = "optStart"
        Me.optStart.Size = New System.Drawing.Size(48, 20)
        Me.optStart.TabIndex = 6
        Me.optStart.Values.Text = "Start"
        '
        'optStop
        '
        Me.optStop.Checked = True
        Me.optStop.Location = New System.Drawing.Point(15, 23)
        Me.optStop.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me.optStop.Name = "optStop"
        Me.optStop.Size = New System.Drawing.Size(48, 20)
        Me.optStop.TabIndex = 5
        Me.optStop.Values.Text = "Stop"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(471, 316)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(91, 25)
        Me.cmdCancel.TabIndex = 17
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(164, 59)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(89, 20)
        Me.KryptonLabel2.TabIndex = 118
        Me.KryptonLabel2.Values.Text = "Service name :"
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.is_ServicesControl
        Me.PictureBox1.Location = New System.Drawing.Point(48, 309)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 112
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'txtServiceName
        '
        Me.txtServiceName.Location = New System.Drawing.Point(168, 81)
        Me.txtServiceName.Margin = New System.Windows.Forms.Padding(3, 10, 20, 3)
        Me.txtServiceName.Name = "txtServiceName"
        Me.txtServiceName.Size = New System.Drawing.Size(258, 23)
        Me.txtServiceName.TabIndex = 3
        '
        'picComputername
        '
        Me.picComputername.BackColor = System.Drawing.Color.Transparent
        Me.picComputername.Image = My.Resources.Resources.pin_blue
        Me.picComputername.Location = New System.Drawing.Point(146, 35)
        Me.picComputername.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picComputername.Name = "picComputername"
        Me.picComputername.Size = New System.Drawing.Size(16, 16)
        Me.picComputername.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picComputername.TabIndex = 113
        Me.picComputername.TabStop = False
        '
        'picServiceName
        '
        Me.picServiceName.BackColor = System.Drawing.Color.Transparent
        Me.picServiceName.Image = My.Resources.Resources.pin_blue
        Me.picServiceName.Location = New System.Drawing.Point(146, 83)
        Me.picServiceName.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picServiceName.Name = "picServiceName"
        Me.picServiceName.Size = New System.Drawing.Size(16, 16)
        Me.picServiceName.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picServiceName.TabIndex = 116
        Me.picServiceName.TabStop = False
        '
        'txtComputername
        '
        Me.txtComputername.Location = New System.Drawing.Point(168, 33)
        Me.txtComputername.Margin = New System.Windows.Forms.Padding(3, 10, 20, 3)
        Me.txtComputername.Name = "txtComputername"
        Me.txtComputername.Size = New System.Drawing.Size(258, 23)
        Me.txtComputername.TabIndex = 1
        '
        'lblComputername
        '
        Me.lblComputername.Location = New System.Drawing.Point(164, 11)
        Me.lblComputername.Name = "lblComputername"
        Me.lblComputername.Size = New System.Drawing.Size(102, 20)
        Me.lblComputername.TabIndex = 115
        Me.lblComputername.Values.Text = "Computername :"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandServicesControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(574, 353)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandServicesControl"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ServicesControl Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.nav4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.nav4.ResumeLayout(False)
        CType(Me.KryptonPage4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage4.ResumeLayout(False)
        Me.KryptonPage4.PerformLayout()
        CType(Me.cmbStartupType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.navDescription, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navDescription.ResumeLayout(False)
        CType(Me.KryptonPage3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage3.ResumeLayout(False)
        Me.KryptonPage3.PerformLayout()
        CType(Me.cmbVarDesc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.navStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navStatus.ResumeLayout(False)
        CType(Me.KryptonPage2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage2.ResumeLayout(False)
        Me.KryptonPage2.PerformLayout()
        CType(Me.cmbVarname, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.navControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navControl.ResumeLayout(False)
        CType(Me.KryptonPage1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage1.ResumeLayout(False)
        Me.KryptonPage1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picComputername, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picServiceName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents lblComputername As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtComputername As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picComputername As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtServiceName As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picServiceName As System.Windows.Forms.PictureBox
    Friend WithEvents navControl As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage1 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents chkEnable2 As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkEnable1 As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents navStatus As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage2 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents optPause As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optStart As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optStop As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents cmbVarname As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents optRestart As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents cmdReloadVariables As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents chkEnable3 As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents navDescription As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage3 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents KryptonButton1 As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmbVarDesc As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents chkUseWMI As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkEnable4 As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents nav4 As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage4 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmbStartupType As ComponentFactory.Krypton.Toolkit.KryptonComboBox
End Class
