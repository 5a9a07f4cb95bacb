Partial Class frmCommandFileDistributor
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommandFileDistributor))
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.picExclude = New System.Windows.Forms.PictureBox()
        Me.cmdReloadVariables = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel15 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.picTimeout = New System.Windows.Forms.PictureBox()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel14 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.txtPingTimeout = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.chkMove = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonNavigator1 = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage1 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.optCycle = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optFilesize = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optNumFiles = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.KryptonPage2 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.navMove = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage6 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.chkOverwrite = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonLabel13 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtSourcefile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picMove = New System.Windows.Forms.PictureBox()
        Me.chkSmartDetection = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkSaveVar = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.txtExcludeTime = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.navSaveVar = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage5 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.cmbVarName = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel12 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonNavigator2 = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage3 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.navDirectories = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.page1 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.chkEnableSave1 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.sav1 = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage7 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.cmbSave1 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel16 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picDir1 = New System.Windows.Forms.PictureBox()
        Me.txtDir1 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.cmdBrowse1 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.chkEnable1 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkInclude1 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.page2 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.chkEnableSave2 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.save2 = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage8 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.cmbSave2 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel17 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkEnable2 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picDir2 = New System.Windows.Forms.PictureBox()
        Me.txtDir2 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.cmdBrowse2 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.chkInclude2 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.page3 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.chkEnableSave3 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.save3 = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage9 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.cmbSave3 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel18 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkEnable3 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.picDir3 = New System.Windows.Forms.PictureBox()
        Me.txtDir3 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdBrowse3 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.chkInclude3 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.page4 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.chkEnableSave4 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.save4 = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage10 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.cmbSave4 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel19 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkEnable4 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.picDir4 = New System.Windows.Forms.PictureBox()
        Me.txtDir4 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdBrowse4 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.chkInclude4 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.page5 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.chkEnableSave5 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.save5 = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage11 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.cmbSave5 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel20 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkEnable5 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.picDir5 = New System.Windows.Forms.PictureBox()
        Me.txtDir5 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdBrowse5 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.chkInclude5 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.page6 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.chkEnableSave6 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.save6 = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage12 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.cmbSave6 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel21 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkEnable6 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.picDir6 = New System.Windows.Forms.PictureBox()
        Me.txtDir6 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel11 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdBrowse6 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.chkInclude6 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.page7 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.chkEnableSave7 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.save7 = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage13 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.cmbSave7 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel22 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkEnable7 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.picDir7 = New System.Windows.Forms.PictureBox()
        Me.txtDir7 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel10 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdBrowse7 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.chkInclude7 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.page8 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.chkEnableSave8 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.save8 = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage14 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.cmbSave8 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel23 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkEnable8 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.picDir8 = New System.Windows.Forms.PictureBox()
        Me.txtDir8 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel9 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdBrowse8 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.chkInclude8 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.page9 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.chkEnableSave9 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.save9 = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage15 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.cmbSave9 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel24 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkEnable9 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.picDir9 = New System.Windows.Forms.PictureBox()
        Me.txtDir9 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel8 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdBrowse9 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.chkInclude9 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.page10 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.chkEnableSave10 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.save10 = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage16 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.cmbSave10 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel25 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkEnable10 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkInclude10 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.picDir10 = New System.Windows.Forms.PictureBox()
        Me.txtDir10 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.cmdBrowse10 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonPage4 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.chkExclude = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.picExclude, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTimeout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonNavigator1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonNavigator1.SuspendLayout()
        CType(Me.KryptonPage1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage1.SuspendLayout()
        CType(Me.KryptonPage2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.navMove, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navMove.SuspendLayout()
        CType(Me.KryptonPage6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage6.SuspendLayout()
        CType(Me.picMove, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.navSaveVar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navSaveVar.SuspendLayout()
        CType(Me.KryptonPage5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage5.SuspendLayout()
        CType(Me.cmbVarName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonNavigator2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonNavigator2.SuspendLayout()
        CType(Me.KryptonPage3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage3.SuspendLayout()
        CType(Me.navDirectories, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navDirectories.SuspendLayout()
        CType(Me.page1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.page1.SuspendLayout()
        CType(Me.sav1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sav1.SuspendLayout()
        CType(Me.KryptonPage7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage7.SuspendLayout()
        CType(Me.cmbSave1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDir1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.page2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.page2.SuspendLayout()
        CType(Me.save2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.save2.SuspendLayout()
        CType(Me.KryptonPage8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage8.SuspendLayout()
        CType(Me.cmbSave2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDir2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.page3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.page3.SuspendLayout()
        CType(Me.save3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.save3.SuspendLayout()
        CType(Me.KryptonPage9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage9.SuspendLayout()
        CType(Me.cmbSave3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDir3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.page4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.page4.SuspendLayout()
        CType(Me.save4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.save4.SuspendLayout()
        CType(Me.KryptonPage10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage10.SuspendLayout()
        CType(Me.cmbSave4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDir4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.page5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.page5.SuspendLayout()
        CType(Me.save5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.save5.SuspendLayout()
        CType(Me.KryptonPage11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage11.SuspendLayout()
        CType(Me.cmbSave5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDir5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.page6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.page6.SuspendLayout()
        CType(Me.save6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.save6.SuspendLayout()
        CType(Me.KryptonPage12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage12.SuspendLayout()
        CType(Me.cmbSave6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDir6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.page7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.page7.SuspendLayout()
        CType(Me.save7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.save7.SuspendLayout()
        CType(Me.KryptonPage13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage13.SuspendLayout()
        CType(Me.cmbSave7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDir7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.page8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.page8.SuspendLayout()
        CType(Me.save8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.save8.SuspendLayout()
        CType(Me.KryptonPage14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage14.SuspendLayout()
        CType(Me.cmbSave8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDir8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.page9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.page9.SuspendLayout()
        CType(Me.save9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.save9.SuspendLayout()
        CType(Me.KryptonPage15, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage15.SuspendLayout()
        CType(Me.cmbSave9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDir9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.page10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.page10.SuspendLayout()
        CType(Me.save10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.save10.SuspendLayout()
        CType(Me.KryptonPage16, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage16.SuspendLayout()
        CType(Me.cmbSave10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDir10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonPage4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.picExclude)
        Me.KryptonPanel.Controls.Add(Me.cmdReloadVariables)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel15)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Controls.Add(Me.picTimeout)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel14)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.txtPingTimeout)
        Me.KryptonPanel.Controls.Add(Me.PictureBox1)
        Me.KryptonPanel.Controls.Add(Me.chkMove)
        Me.KryptonPanel.Controls.Add(Me.KryptonNavigator1)
        Me.KryptonPanel.Controls.Add(Me.navMove)
        Me.KryptonPanel.Controls.Add(Me.chkSmartDetection)
        Me.KryptonPanel.Controls.Add(Me.chkSaveVar)
        Me.KryptonPanel.Controls.Add(Me.txtExcludeTime)
        Me.KryptonPanel.Controls.Add(Me.navSaveVar)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonPanel.Controls.Add(Me.KryptonNavigator2)
        Me.KryptonPanel.Controls.Add(Me.chkExclude)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.KryptonPanel.Size = New System.Drawing.Size(726, 459)
        Me.KryptonPanel.TabIndex = 0
        '
        'picExclude
        '
        Me.picExclude.BackColor = System.Drawing.Color.Transparent
        Me.picExclude.Enabled = False
        Me.picExclude.Image = My.Resources.Resources.pin_blue
        Me.picExclude.Location = New System.Drawing.Point(500, 58)
        Me.picExclude.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picExclude.Name = "picExclude"
        Me.picExclude.Size = New System.Drawing.Size(16, 16)
        Me.picExclude.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picExclude.TabIndex = 107
        Me.picExclude.TabStop = False
        '
        'cmdReloadVariables
        '
        Me.cmdReloadVariables.Location = New System.Drawing.Point(690, 56)
        Me.cmdReloadVariables.Name = "cmdReloadVariables"
        Me.cmdReloadVariables.Size = New System.Drawing.Size(24, 23)
        Me.cmdReloadVariables.TabIndex = 182
        Me.cmdReloadVariables.Values.Image = CType(resources.GetObject("cmdReloadVariables.Values.Image"), System.Drawing.Image)
        Me.cmdReloadVariables.Values.Text = ""
        '
        'KryptonLabel15
        '
        Me.KryptonLabel15.Location = New System.Drawing.Point(541, 28)
        Me.KryptonLabel15.Name = "KryptonLabel15"
        Me.KryptonLabel15.Size = New System.Drawing.Size(53, 20)
        Me.KryptonLabel15.TabIndex = 136
        Me.KryptonLabel15.Values.Text = "timeout"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = My.Resources.Resources.il_FileDistributor
        Me.picIcon.Location = New System.Drawing.Point(13, 415)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 97
        Me.picIcon.TabStop = False
        '
        'picTimeout
        '
        Me.picTimeout.BackColor = System.Drawing.Color.Transparent
        Me.picTimeout.Enabled = False
        Me.picTimeout.Image = My.Resources.Resources.pin_blue
        Me.picTimeout.Location = New System.Drawing.Point(596, 30)
        Me.picTimeout.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picTimeout.Name = "picTimeout"
        Me.picTimeout.Size = New System.Drawing.Size(16, 16)
        Me.picTimeout.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTimeout.TabIndex = 135
        Me.picTimeout.TabStop = False
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(51, 422)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(493, 25)
        Me.cmdOk.TabIndex = 52
        Me.cmdOk.Values.Text = "&Ok"
        '
        'KryptonLabel14
        '
        Me.KryptonLabel14.Location = New System.Drawing.Point(675, 28)
        Me.KryptonLabel14.Name = "KryptonLabel14"
        Me.KryptonLabel14.Size = New System.Drawing.Size(29, 20)
        Me.KryptonLabel14.TabIndex = 134
        Me.KryptonLabel14.Values.Text = "ms."
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(550, 422)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(164, 25)
        Me.cmdCancel.TabIndex = 53
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'txtPingTimeout
        '
        Me.txtPingTimeout.Enabled = False
        Me.txtPingTimeout.Location = New System.Drawing.Point(618, 28)
        Me.txtPingTimeout.Name = "txtPingTimeout"
        Me.txtPingTimeout.Size = New System.Drawing.Size(52, 20)
        Me.txtPingTimeout.TabIndex = 133
        Me.txtPingTimeout.Text = "1000"
        Me.txtPingTimeout.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.is_FileDistributor
        Me.PictureBox1.Location = New System.Drawing.Point(51, 415)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 100
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'chkMove
        '
        Me.chkMove.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkMove.Location = New System.Drawing.Point(327, 301)
        Me.chkMove.Name = "chkMove"
        Me.chkMove.Size = New System.Drawing.Size(60, 20)
        Me.chkMove.TabIndex = 49
        Me.chkMove.Values.Text = "Enable"
        '
        'KryptonNavigator1
        '
        Me.KryptonNavigator1.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.Never
        Me.KryptonNavigator1.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.KryptonNavigator1.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.KryptonNavigator1.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.TabGroupBorderDockCustom
        Me.KryptonNavigator1.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.KryptonNavigator1.Header.HeaderVisibleSecondary = False
        Me.KryptonNavigator1.Location = New System.Drawing.Point(13, 18)
        Me.KryptonNavigator1.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonNavigator1.Name = "KryptonNavigator1"
        Me.KryptonNavigator1.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.BarRibbonTabGroup
        Me.KryptonNavigator1.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage1, Me.KryptonPage2})
        Me.KryptonNavigator1.SelectedIndex = 0
        Me.KryptonNavigator1.Size = New System.Drawing.Size(257, 62)
        Me.KryptonNavigator1.TabIndex = 102
        Me.KryptonNavigator1.Text = "KryptonNavigator1"
        '
        'KryptonPage1
        '
        Me.KryptonPage1.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage1.Controls.Add(Me.optCycle)
        Me.KryptonPage1.Controls.Add(Me.optFilesize)
        Me.KryptonPage1.Controls.Add(Me.optNumFiles)
        Me.KryptonPage1.Flags = 65535
        Me.KryptonPage1.LastVisibleSet = True
        Me.KryptonPage1.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage1.Name = "KryptonPage1"
        Me.KryptonPage1.Size = New System.Drawing.Size(253, 50)
        Me.KryptonPage1.Text = "KryptonPage1"
        Me.KryptonPage1.TextTitle = "Distribution Criterium"
        Me.KryptonPage1.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage1.UniqueName = "623B8C049FE34057623B8C049FE34057"
        '
        'optCycle
        '
        Me.optCycle.Location = New System.Drawing.Point(190, 10)
        Me.optCycle.Name = "optCycle"
        Me.optCycle.Size = New System.Drawing.Size(51, 20)
        Me.optCycle.TabIndex = 3
        Me.optCycle.Values.Text = "Cycle"
        '
        'optFilesize
        '
        Me.optFilesize.Location = New System.Drawing.Point(123, 10)
        Me.optFilesize.Name = "optFilesize"
        Me.optFilesize.Size = New System.Drawing.Size(61, 20)
        Me.optFilesize.TabIndex = 2
        Me.optFilesize.Values.Text = "Filesize"
        '
        'optNumFiles
        '
        Me.optNumFiles.Location = New System.Drawing.Point(10, 10)
        Me.optNumFiles.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.optNumFiles.Name = "optNumFiles"
        Me.optNumFiles.Size = New System.Drawing.Size(107, 20)
        Me.optNumFiles.TabIndex = 1
        Me.optNumFiles.Values.Text = "Number of files"
        '
        'KryptonPage2
        '
        Me.KryptonPage2.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage2.Flags = 65535
        Me.KryptonPage2.LastVisibleSet = True
        Me.KryptonPage2.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage2.Name = "KryptonPage2"
        Me.KryptonPage2.Size = New System.Drawing.Size(100, 100)
        Me.KryptonPage2.Text = "KryptonPage2"
        Me.KryptonPage2.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage2.UniqueName = "EA89BB483356417BEA89BB483356417B"
        '
        'navMove
        '
        Me.navMove.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.navMove.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.Never
        Me.navMove.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navMove.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navMove.Enabled = False
        Me.navMove.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.TabGroupBorderDockCustom
        Me.navMove.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.navMove.Header.HeaderVisibleSecondary = False
        Me.navMove.Location = New System.Drawing.Point(324, 298)
        Me.navMove.Name = "navMove"
        Me.navMove.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.BarRibbonTabGroup
        Me.navMove.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage6})
        Me.navMove.SelectedIndex = 0
        Me.navMove.Size = New System.Drawing.Size(390, 108)
        Me.navMove.StateCommon.HeaderGroup.HeaderPrimary.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.navMove.TabIndex = 132
        Me.navMove.Text = "KryptonNavigator1"
        '
        'KryptonPage6
        '
        Me.KryptonPage6.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage6.Controls.Add(Me.chkOverwrite)
        Me.KryptonPage6.Controls.Add(Me.KryptonLabel13)
        Me.KryptonPage6.Controls.Add(Me.txtSourcefile)
        Me.KryptonPage6.Controls.Add(Me.picMove)
        Me.KryptonPage6.Flags = 65535
        Me.KryptonPage6.LastVisibleSet = True
        Me.KryptonPage6.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage6.Name = "KryptonPage6"
        Me.KryptonPage6.Size = New System.Drawing.Size(386, 84)
        Me.KryptonPage6.Text = "KryptonPage6"
        Me.KryptonPage6.TextTitle = "Move File to Directory"
        Me.KryptonPage6.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage6.UniqueName = "BEB20855427D4A33BEB20855427D4A33"
        '
        'chkOverwrite
        '
        Me.chkOverwrite.Location = New System.Drawing.Point(30, 57)
        Me.chkOverwrite.Name = "chkOverwrite"
        Me.chkOverwrite.Size = New System.Drawing.Size(117, 20)
        Me.chkOverwrite.TabIndex = 51
        Me.chkOverwrite.Values.Text = "Always Overwrite"
        '
        'KryptonLabel13
        '
        Me.KryptonLabel13.Location = New System.Drawing.Point(25, 12)
        Me.KryptonLabel13.Name = "KryptonLabel13"
        Me.KryptonLabel13.Size = New System.Drawing.Size(70, 20)
        Me.KryptonLabel13.TabIndex = 155
        Me.KryptonLabel13.Values.Text = "Sourcefile :"
        '
        'txtSourcefile
        '
        Me.txtSourcefile.Location = New System.Drawing.Point(30, 34)
        Me.txtSourcefile.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtSourcefile.Name = "txtSourcefile"
        Me.txtSourcefile.Size = New System.Drawing.Size(344, 20)
        Me.txtSourcefile.TabIndex = 50
        '
        'picMove
        '
        Me.picMove.BackColor = System.Drawing.Color.Transparent
        Me.picMove.Image = My.Resources.Resources.pin_blue
        Me.picMove.Location = New System.Drawing.Point(8, 36)
        Me.picMove.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picMove.Name = "picMove"
        Me.picMove.Size = New System.Drawing.Size(16, 16)
        Me.picMove.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMove.TabIndex = 153
        Me.picMove.TabStop = False
        '
        'chkSmartDetection
        '
        Me.chkSmartDetection.Location = New System.Drawing.Point(288, 28)
        Me.chkSmartDetection.Name = "chkSmartDetection"
        Me.chkSmartDetection.Size = New System.Drawing.Size(259, 20)
        Me.chkSmartDetection.TabIndex = 4
        Me.chkSmartDetection.Values.Text = "Smart Host Detection (for TCP/IP networks)"
        '
        'chkSaveVar
        '
        Me.chkSaveVar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkSaveVar.Location = New System.Drawing.Point(16, 301)
        Me.chkSaveVar.Name = "chkSaveVar"
        Me.chkSaveVar.Size = New System.Drawing.Size(60, 20)
        Me.chkSaveVar.TabIndex = 47
        Me.chkSaveVar.Values.Text = "Enable"
        '
        'txtExcludeTime
        '
        Me.txtExcludeTime.Enabled = False
        Me.txtExcludeTime.Location = New System.Drawing.Point(522, 56)
        Me.txtExcludeTime.Name = "txtExcludeTime"
        Me.txtExcludeTime.Size = New System.Drawing.Size(51, 20)
        Me.txtExcludeTime.TabIndex = 6
        Me.txtExcludeTime.Text = "60"
        Me.txtExcludeTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'navSaveVar
        '
        Me.navSaveVar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.navSaveVar.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.Never
        Me.navSaveVar.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navSaveVar.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navSaveVar.Enabled = False
        Me.navSaveVar.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.TabGroupBorderDockCustom
        Me.navSaveVar.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.navSaveVar.Header.HeaderVisibleSecondary = False
        Me.navSaveVar.Location = New System.Drawing.Point(13, 298)
        Me.navSaveVar.Name = "navSaveVar"
        Me.navSaveVar.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.BarRibbonTabGroup
        Me.navSaveVar.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage5})
        Me.navSaveVar.SelectedIndex = 0
        Me.navSaveVar.Size = New System.Drawing.Size(305, 108)
        Me.navSaveVar.StateCommon.HeaderGroup.HeaderPrimary.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.navSaveVar.TabIndex = 130
        Me.navSaveVar.Text = "KryptonNavigator1"
        '
        'KryptonPage5
        '
        Me.KryptonPage5.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage5.Controls.Add(Me.cmbVarName)
        Me.KryptonPage5.Controls.Add(Me.KryptonLabel12)
        Me.KryptonPage5.Flags = 65535
        Me.KryptonPage5.LastVisibleSet = True
        Me.KryptonPage5.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage5.Name = "KryptonPage5"
        Me.KryptonPage5.Size = New System.Drawing.Size(301, 84)
        Me.KryptonPage5.Text = "KryptonPage5"
        Me.KryptonPage5.TextTitle = "Save Directory to Variable"
        Me.KryptonPage5.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage5.UniqueName = "BEB20855427D4A33BEB20855427D4A33"
        '
        'cmbVarName
        '
        Me.cmbVarName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVarName.DropDownWidth = 299
        Me.cmbVarName.Location = New System.Drawing.Point(10, 33)
        Me.cmbVarName.Margin = New System.Windows.Forms.Padding(10, 3, 15, 3)
        Me.cmbVarName.Name = "cmbVarName"
        Me.cmbVarName.Size = New System.Drawing.Size(276, 21)
        Me.cmbVarName.TabIndex = 48
        '
        'KryptonLabel12
        '
        Me.KryptonLabel12.Location = New System.Drawing.Point(8, 11)
        Me.KryptonLabel12.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel12.Name = "KryptonLabel12"
        Me.KryptonLabel12.Size = New System.Drawing.Size(97, 20)
        Me.KryptonLabel12.TabIndex = 118
        Me.KryptonLabel12.Values.Text = "Variable Name :"
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(579, 56)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(31, 20)
        Me.KryptonLabel2.TabIndex = 106
        Me.KryptonLabel2.Values.Text = "sec."
        '
        'KryptonNavigator2
        '
        Me.KryptonNavigator2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KryptonNavigator2.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.Never
        Me.KryptonNavigator2.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.KryptonNavigator2.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.KryptonNavigator2.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.TabGroupBorderDockCustom
        Me.KryptonNavigator2.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.KryptonNavigator2.Header.HeaderVisibleSecondary = False
        Me.KryptonNavigator2.Location = New System.Drawing.Point(13, 86)
        Me.KryptonNavigator2.Name = "KryptonNavigator2"
        Me.KryptonNavigator2.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.BarRibbonTabGroup
        Me.KryptonNavigator2.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage3, Me.KryptonPage4})
        Me.KryptonNavigator2.SelectedIndex = 0
        Me.KryptonNavigator2.Size = New System.Drawing.Size(701, 206)
        Me.KryptonNavigator2.TabIndex = 109
        Me.KryptonNavigator2.Text = "KryptonNavigator2"
        '
        'KryptonPage3
        '
        Me.KryptonPage3.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage3.Controls.Add(Me.navDirectories)
        Me.KryptonPage3.Flags = 65535
        Me.KryptonPage3.LastVisibleSet = True
        Me.KryptonPage3.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage3.Name = "KryptonPage3"
        Me.KryptonPage3.Size = New System.Drawing.Size(697, 182)
        Me.KryptonPage3.Text = "KryptonPage3"
        Me.KryptonPage3.TextTitle = "Directories"
        Me.KryptonPage3.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage3.UniqueName = "623B8C049FE34057623B8C049FE34057"
        '
        'navDirectories
        '
        Me.navDirectories.AllowPageReorder = False
        Me.navDirectories.Bar.ItemMinimumSize = New System.Drawing.Size(50, 20)
        Me.navDirectories.Bar.ItemSizing = ComponentFactory.Krypton.Navigator.BarItemSizing.SameWidthAndHeight
        Me.navDirectories.Bar.TabBorderStyle = ComponentFactory.Krypton.Toolkit.TabBorderStyle.OneNote
        Me.navDirectories.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.Never
        Me.navDirectories.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navDirectories.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navDirectories.Dock = System.Windows.Forms.DockStyle.Fill
        Me.navDirectories.Location = New System.Drawing.Point(0, 0)
        Me.navDirectories.Name = "navDirectories"
        Me.navDirectories.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.page1, Me.page2, Me.page3, Me.page4, Me.page5, Me.page6, Me.page7, Me.page8, Me.page9, Me.page10})
        Me.navDirectories.SelectedIndex = 0
        Me.navDirectories.Size = New System.Drawing.Size(697, 182)
        Me.navDirectories.TabIndex = 156
        Me.navDirectories.Text = "KryptonNavigator3"
        '
        'page1
        '
        Me.page1.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.page1.Controls.Add(Me.chkEnableSave1)
        Me.page1.Controls.Add(Me.sav1)
        Me.page1.Controls.Add(Me.KryptonLabel1)
        Me.page1.Controls.Add(Me.picDir1)
        Me.page1.Controls.Add(Me.txtDir1)
        Me.page1.Controls.Add(Me.cmdBrowse1)
        Me.page1.Controls.Add(Me.chkEnable1)
        Me.page1.Controls.Add(Me.chkInclude1)
        Me.page1.Flags = 65534
        Me.page1.LastVisibleSet = True
        Me.page1.MinimumSize = New System.Drawing.Size(50, 50)
        Me.page1.Name = "page1"
        Me.page1.Size = New System.Drawing.Size(695, 156)
        Me.page1.Text = "01"
        Me.page1.ToolTipTitle = "Page ToolTip"
        Me.page1.UniqueName = "F40B495FF4E048F435B21772844CC658"
        '
        'chkEnableSave1
        '
        Me.chkEnableSave1.Location = New System.Drawing.Point(295, 60)
        Me.chkEnableSave1.Name = "chkEnableSave1"
        Me.chkEnableSave1.Size = New System.Drawing.Size(60, 20)
        Me.chkEnableSave1.TabIndex = 11
        Me.chkEnableSave1.Values.Text = "Enable"
        '
        'sav1
        '
        Me.sav1.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.Never
        Me.sav1.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.sav1.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.sav1.Enabled = False
        Me.sav1.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.sav1.Header.HeaderVisibleSecondary = False
        Me.sav1.Location = New System.Drawing.Point(53, 59)
        Me.sav1.Name = "sav1"
        Me.sav1.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.BarRibbonTabGroup
        Me.sav1.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage7})
        Me.sav1.SelectedIndex = 0
        Me.sav1.Size = New System.Drawing.Size(303, 87)
        Me.sav1.TabIndex = 86
        Me.sav1.Text = "KryptonNavigator3"
        '
        'KryptonPage7
        '
        Me.KryptonPage7.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage7.Controls.Add(Me.cmbSave1)
        Me.KryptonPage7.Controls.Add(Me.KryptonLabel16)
        Me.KryptonPage7.Flags = 65534
        Me.KryptonPage7.LastVisibleSet = True
        Me.KryptonPage7.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage7.Name = "KryptonPage7"
        Me.KryptonPage7.Size = New System.Drawing.Size(301, 64)
        Me.KryptonPage7.Text = "KryptonPage7"
        Me.KryptonPage7.TextTitle = "Save Rating to Variable"
        Me.KryptonPage7.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage7.UniqueName = "8F7059EF458D41628995C3787BBD6B00"
        '
        'cmbSave1
        '
        Me.cmbSave1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSave1.DropDownWidth = 299
        Me.cmbSave1.Location = New System.Drawing.Point(13, 33)
        Me.cmbSave1.Margin = New System.Windows.Forms.Padding(10, 3, 15, 3)
        Me.cmbSave1.Name = "cmbSave1"
        Me.cmbSave1.Size = New System.Drawing.Size(276, 21)
        Me.cmbSave1.TabIndex = 12
        '
        'KryptonLabel16
        '
        Me.KryptonLabel16.Location = New System.Drawing.Point(11, 11)
        Me.KryptonLabel16.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel16.Name = "KryptonLabel16"
        Me.KryptonLabel16.Size = New System.Drawing.Size(97, 20)
        Me.KryptonLabel16.TabIndex = 120
        Me.KryptonLabel16.Values.Text = "Variable Name :"
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(48, 11)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(76, 20)
        Me.KryptonLabel1.TabIndex = 85
        Me.KryptonLabel1.Values.Text = "Directory 1 :"
        '
        'picDir1
        '
        Me.picDir1.BackColor = System.Drawing.Color.Transparent
        Me.picDir1.Enabled = False
        Me.picDir1.Image = My.Resources.Resources.pin_blue
        Me.picDir1.Location = New System.Drawing.Point(31, 35)
        Me.picDir1.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDir1.Name = "picDir1"
        Me.picDir1.Size = New System.Drawing.Size(16, 16)
        Me.picDir1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDir1.TabIndex = 83
        Me.picDir1.TabStop = False
        '
        'txtDir1
        '
        Me.txtDir1.Enabled = False
        Me.txtDir1.Location = New System.Drawing.Point(53, 33)
        Me.txtDir1.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtDir1.Name = "txtDir1"
        Me.txtDir1.Size = New System.Drawing.Size(601, 20)
        Me.txtDir1.TabIndex = 8
        '
        'cmdBrowse1
        '
        Me.cmdBrowse1.AutoSize = True
        Me.cmdBrowse1.Enabled = False
        Me.cmdBrowse1.Location = New System.Drawing.Point(660, 29)
        Me.cmdBrowse1.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowse1.Name = "cmdBrowse1"
        Me.cmdBrowse1.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowse1.TabIndex = 9
        Me.cmdBrowse1.Values.Image = My.Resources.Resources.open2_xp
        Me.cmdBrowse1.Values.Text = ""
        '
        'chkEnable1
        '
        Me.chkEnable1.Location = New System.Drawing.Point(10, 37)
        Me.chkEnable1.Name = "chkEnable1"
        Me.chkEnable1.Size = New System.Drawing.Size(19, 13)
        Me.chkEnable1.TabIndex = 7
        Me.chkEnable1.Values.Text = ""
        '
        'chkInclude1
        '
        Me.chkInclude1.Enabled = False
        Me.chkInclude1.Location = New System.Drawing.Point(509, 56)
        Me.chkInclude1.Name = "chkInclude1"
        Me.chkInclude1.Size = New System.Drawing.Size(145, 20)
        Me.chkInclude1.TabIndex = 10
        Me.chkInclude1.Values.Text = "Include Subdirectories"
        '
        'page2
        '
        Me.page2.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.page2.Controls.Add(Me.chkEnableSave2)
        Me.page2.Controls.Add(Me.save2)
        Me.page2.Controls.Add(Me.chkEnable2)
        Me.page2.Controls.Add(Me.KryptonLabel3)
        Me.page2.Controls.Add(Me.picDir2)
        Me.page2.Controls.Add(Me.txtDir2)
        Me.page2.Controls.Add(Me.cmdBrowse2)
        Me.page2.Controls.Add(Me.chkInclude2)
        Me.page2.Flags = 65534
        Me.page2.LastVisibleSet = True
        Me.page2.MinimumSize = New System.Drawing.Size(50, 50)
        Me.page2.Name = "page2"
        Me.page2.Size = New System.Drawing.Size(695, 156)
        Me.page2.Text = "02"
        Me.page2.ToolTipTitle = "Page ToolTip"
        Me.page2.UniqueName = "573DB3DB4FC7484953B3D94C53C65D4B"
        '
        'chkEnableSave2
        '
        Me.chkEnableSave2.Location = New System.Drawing.Point(295, 60)
        Me.chkEnableSave2.Name = "chkEnableSave2"
        Me.chkEnableSave2.Size = New System.Drawing.Size(60, 20)
        Me.chkEnableSave2.TabIndex = 15
        Me.chkEnableSave2.Values.Text = "Enable"
        '
        'save2
        '
        Me.save2.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.Never
        Me.save2.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.save2.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.save2.Enabled = False
        Me.save2.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.save2.Header.HeaderVisibleSecondary = False
        Me.save2.Location = New System.Drawing.Point(53, 59)
        Me.save2.Name = "save2"
        Me.save2.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.BarRibbonTabGroup
        Me.save2.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage8})
        Me.save2.SelectedIndex = 0
        Me.save2.Size = New System.Drawing.Size(303, 87)
        Me.save2.TabIndex = 108
        Me.save2.Text = "KryptonNavigator4"
        '
        'KryptonPage8
        '
        Me.KryptonPage8.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage8.Controls.Add(Me.cmbSave2)
        Me.KryptonPage8.Controls.Add(Me.KryptonLabel17)
        Me.KryptonPage8.Flags = 65534
        Me.KryptonPage8.LastVisibleSet = True
        Me.KryptonPage8.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage8.Name = "KryptonPage8"
        Me.KryptonPage8.Size = New System.Drawing.Size(301, 64)
        Me.KryptonPage8.Text = "KryptonPage8"
        Me.KryptonPage8.TextTitle = "Save Rating to Variable"
        Me.KryptonPage8.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage8.UniqueName = "8F7059EF458D41628995C3787BBD6B00"
        '
        'cmbSave2
        '
        Me.cmbSave2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSave2.DropDownWidth = 299
        Me.cmbSave2.Location = New System.Drawing.Point(13, 33)
        Me.cmbSave2.Margin = New System.Windows.Forms.Padding(10, 3, 15, 3)
        Me.cmbSave2.Name = "cmbSave2"
        Me.cmbSave2.Size = New System.Drawing.Size(276, 21)
        Me.cmbSave2.TabIndex = 16
        '
        'KryptonLabel17
        '
        Me.KryptonLabel17.Location = New System.Drawing.Point(11, 11)
        Me.KryptonLabel17.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel17.Name = "KryptonLabel17"
        Me.KryptonLabel17.Size = New System.Drawing.Size(97, 20)
        Me.KryptonLabel17.TabIndex = 120
        Me.KryptonLabel17.Values.Text = "Variable Name :"
        '
        'chkEnable2
        '
        Me.chkEnable2.Location = New System.Drawing.Point(10, 37)
        Me.chkEnable2.Name = "chkEnable2"
        Me.chkEnable2.Size = New System.Drawing.Size(19, 13)
        Me.chkEnable2.TabIndex = 11
        Me.chkEnable2.Values.Text = ""
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(48, 11)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(76, 20)
        Me.KryptonLabel3.TabIndex = 107
        Me.KryptonLabel3.Values.Text = "Directory 2 :"
        '
        'picDir2
        '
        Me.picDir2.BackColor = System.Drawing.Color.Transparent
        Me.picDir2.Enabled = False
        Me.picDir2.Image = My.Resources.Resources.pin_blue
        Me.picDir2.Location = New System.Drawing.Point(31, 35)
        Me.picDir2.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDir2.Name = "picDir2"
        Me.picDir2.Size = New System.Drawing.Size(16, 16)
        Me.picDir2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDir2.TabIndex = 105
        Me.picDir2.TabStop = False
        '
        'txtDir2
        '
        Me.txtDir2.Enabled = False
        Me.txtDir2.Location = New System.Drawing.Point(53, 33)
        Me.txtDir2.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtDir2.Name = "txtDir2"
        Me.txtDir2.Size = New System.Drawing.Size(601, 20)
        Me.txtDir2.TabIndex = 12
        '
        'cmdBrowse2
        '
        Me.cmdBrowse2.AutoSize = True
        Me.cmdBrowse2.Enabled = False
        Me.cmdBrowse2.Location = New System.Drawing.Point(660, 29)
        Me.cmdBrowse2.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowse2.Name = "cmdBrowse2"
        Me.cmdBrowse2.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowse2.TabIndex = 13
        Me.cmdBrowse2.Values.Image = My.Resources.Resources.open2_xp
        Me.cmdBrowse2.Values.Text = ""
        '
        'chkInclude2
        '
        Me.chkInclude2.Enabled = False
        Me.chkInclude2.Location = New System.Drawing.Point(509, 56)
        Me.chkInclude2.Name = "chkInclude2"
        Me.chkInclude2.Size = New System.Drawing.Size(145, 20)
        Me.chkInclude2.TabIndex = 14
        Me.chkInclude2.Values.Text = "Include Subdirectories"
        '
        'page3
        '
        Me.page3.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.page3.Controls.Add(Me.chkEnableSave3)
        Me.page3.Controls.Add(Me.save3)
        Me.page3.Controls.Add(Me.chkEnable3)
        Me.page3.Controls.Add(Me.picDir3)
        Me.page3.Controls.Add(Me.txtDir3)
        Me.page3.Controls.Add(Me.KryptonLabel4)
        Me.page3.Controls.Add(Me.cmdBrowse3)
        Me.page3.Controls.Add(Me.chkInclude3)
        Me.page3.Flags = 65534
        Me.page3.LastVisibleSet = True
        Me.page3.MinimumSize = New System.Drawing.Size(50, 50)
        Me.page3.Name = "page3"
        Me.page3.Size = New System.Drawing.Size(695, 156)
        Me.page3.Text = "03"
        Me.page3.ToolTipTitle = "Page ToolTip"
        Me.page3.UniqueName = "024271AD6ECB4E53AC9CD71E96DBD4BE"
        '
        'chkEnableSave3
        '
        Me.chkEnableSave3.Location = New System.Drawing.Point(295, 60)
        Me.chkEnableSave3.Name = "chkEnableSave3"
        Me.chkEnableSave3.Size = New System.Drawing.Size(60, 20)
        Me.chkEnableSave3.TabIndex = 19
        Me.chkEnableSave3.Values.Text = "Enable"
        '
        'save3
        '
        Me.save3.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.Never
        Me.save3.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.save3.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.save3.Enabled = False
        Me.save3.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.save3.Header.HeaderVisibleSecondary = False
        Me.save3.Location = New System.Drawing.Point(53, 59)
        Me.save3.Name = "save3"
        Me.save3.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.BarRibbonTabGroup
        Me.save3.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage9})
        Me.save3.SelectedIndex = 0
        Me.save3.Size = New System.Drawing.Size(303, 87)
        Me.save3.TabIndex = 114
        Me.save3.Text = "KryptonNavigator5"
        '
        'KryptonPage9
        '
        Me.KryptonPage9.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage9.Controls.Add(Me.cmbSave3)
        Me.KryptonPage9.Controls.Add(Me.KryptonLabel18)
        Me.KryptonPage9.Flags = 65534
        Me.KryptonPage9.LastVisibleSet = True
        Me.KryptonPage9.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage9.Name = "KryptonPage9"
        Me.KryptonPage9.Size = New System.Drawing.Size(301, 64)
        Me.KryptonPage9.Text = "KryptonPage9"
        Me.KryptonPage9.TextTitle = "Save Rating to Variable"
        Me.KryptonPage9.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage9.UniqueName = "8F7059EF458D41628995C3787BBD6B00"
        '
        'cmbSave3
        '
        Me.cmbSave3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSave3.DropDownWidth = 299
        Me.cmbSave3.Location = New System.Drawing.Point(13, 33)
        Me.cmbSave3.Margin = New System.Windows.Forms.Padding(10, 3, 15, 3)
        Me.cmbSave3.Name = "cmbSave3"
        Me.cmbSave3.Size = New System.Drawing.Size(276, 21)
        Me.cmbSave3.TabIndex = 20
        '
        'KryptonLabel18
        '
        Me.KryptonLabel18.Location = New System.Drawing.Point(11, 11)
        Me.KryptonLabel18.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel18.Name = "KryptonLabel18"
        Me.KryptonLabel18.Size = New System.Drawing.Size(97, 20)
        Me.KryptonLabel18.TabIndex = 120
        Me.KryptonLabel18.Values.Text = "Variable Name :"
        '
        'chkEnable3
        '
        Me.chkEnable3.Location = New System.Drawing.Point(10, 37)
        Me.chkEnable3.Name = "chkEnable3"
        Me.chkEnable3.Size = New System.Drawing.Size(19, 13)
        Me.chkEnable3.TabIndex = 15
        Me.chkEnable3.Values.Text = ""
        '
        'picDir3
        '
        Me.picDir3.BackColor = System.Drawing.Color.Transparent
        Me.picDir3.Enabled = False
        Me.picDir3.Image = My.Resources.Resources.pin_blue
        Me.picDir3.Location = New System.Drawing.Point(31, 35)
        Me.picDir3.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDir3.Name = "picDir3"
        Me.picDir3.Size = New System.Drawing.Size(16, 16)
        Me.picDir3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDir3.TabIndex = 111
        Me.picDir3.TabStop = False
        '
        'txtDir3
        '
        Me.txtDir3.Enabled = False
        Me.txtDir3.Location = New System.Drawing.Point(53, 33)
        Me.txtDir3.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtDir3.Name = "txtDir3"
        Me.txtDir3.Size = New System.Drawing.Size(601, 20)
        Me.txtDir3.TabIndex = 16
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(48, 11)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(76, 20)
        Me.KryptonLabel4.TabIndex = 113
        Me.KryptonLabel4.Values.Text = "Directory 3 :"
        '
        'cmdBrowse3
        '
        Me.cmdBrowse3.AutoSize = True
        Me.cmdBrowse3.Enabled = False
        Me.cmdBrowse3.Location = New System.Drawing.Point(660, 29)
        Me.cmdBrowse3.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowse3.Name = "cmdBrowse3"
        Me.cmdBrowse3.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowse3.TabIndex = 17
        Me.cmdBrowse3.Values.Image = My.Resources.Resources.open2_xp
        Me.cmdBrowse3.Values.Text = ""
        '
        'chkInclude3
        '
        Me.chkInclude3.Enabled = False
        Me.chkInclude3.Location = New System.Drawing.Point(509, 56)
        Me.chkInclude3.Name = "chkInclude3"
        Me.chkInclude3.Size = New System.Drawing.Size(145, 20)
        Me.chkInclude3.TabIndex = 18
        Me.chkInclude3.Values.Text = "Include Subdirectories"
        '
        'page4
        '
        Me.page4.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.page4.Controls.Add(Me.chkEnableSave4)
        Me.page4.Controls.Add(Me.save4)
        Me.page4.Controls.Add(Me.chkEnable4)
        Me.page4.Controls.Add(Me.picDir4)
        Me.page4.Controls.Add(Me.txtDir4)
        Me.page4.Controls.Add(Me.KryptonLabel5)
        Me.page4.Controls.Add(Me.cmdBrowse4)
        Me.page4.Controls.Add(Me.chkInclude4)
        Me.page4.Flags = 65534
        Me.page4.LastVisibleSet = True
        Me.page4.MinimumSize = New System.Drawing.Size(50, 50)
        Me.page4.Name = "page4"
        Me.page4.Size = New System.Drawing.Size(695, 156)
        Me.page4.Text = "04"
        Me.page4.ToolTipTitle = "Page ToolTip"
        Me.page4.UniqueName = "757BB0518489491DF4B1CA1B829ACD5C"
        '
        'chkEnableSave4
        '
        Me.chkEnableSave4.Location = New System.Drawing.Point(295, 60)
        Me.chkEnableSave4.Name = "chkEnableSave4"
        Me.chkEnableSave4.Size = New System.Drawing.Size(60, 20)
        Me.chkEnableSave4.TabIndex = 23
        Me.chkEnableSave4.Values.Text = "Enable"
        '
        'save4
        '
        Me.save4.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.Never
        Me.save4.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.save4.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.save4.Enabled = False
        Me.save4.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.save4.Header.HeaderVisibleSecondary = False
        Me.save4.Location = New System.Drawing.Point(53, 59)
        Me.save4.Name = "save4"
        Me.save4.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.BarRibbonTabGroup
        Me.save4.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage10})
        Me.save4.SelectedIndex = 0
        Me.save4.Size = New System.Drawing.Size(303, 87)
        Me.save4.TabIndex = 120
        Me.save4.Text = "KryptonNavigator6"
        '
        'KryptonPage10
        '
        Me.KryptonPage10.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage10.Controls.Add(Me.cmbSave4)
        Me.KryptonPage10.Controls.Add(Me.KryptonLabel19)
        Me.KryptonPage10.Flags = 65534
        Me.KryptonPage10.LastVisibleSet = True
        Me.KryptonPage10.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage10.Name = "KryptonPage10"
        Me.KryptonPage10.Size = New System.Drawing.Size(301, 64)
        Me.KryptonPage10.Text = "KryptonPage10"
        Me.KryptonPage10.TextTitle = "Save Rating to Variable"
        Me.KryptonPage10.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage10.UniqueName = "8F7059EF458D41628995C3787BBD6B00"
        '
        'cmbSave4
        '
        Me.cmbSave4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSave4.DropDownWidth = 299
        Me.cmbSave4.Location = New System.Drawing.Point(13, 33)
        Me.cmbSave4.Margin = New System.Windows.Forms.Padding(10, 3, 15, 3)
        Me.cmbSave4.Name = "cmbSave4"
        Me.cmbSave4.Size = New System.Drawing.Size(276, 21)
        Me.cmbSave4.TabIndex = 24
        '
        'KryptonLabel19
        '
        Me.KryptonLabel19.Location = New System.Drawing.Point(11, 11)
        Me.KryptonLabel19.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel19.Name = "KryptonLabel19"
        Me.KryptonLabel19.Size = New System.Drawing.Size(97, 20)
        Me.KryptonLabel19.TabIndex = 120
        Me.KryptonLabel19.Values.Text = "Variable Name :"
        '
        'chkEnable4
        '
        Me.chkEnable4.Location = New System.Drawing.Point(10, 37)
        Me.chkEnable4.Name = "chkEnable4"
        Me.chkEnable4.Size = New System.Drawing.Size(19, 13)
        Me.chkEnable4.TabIndex = 19
        Me.chkEnable4.Values.Text = ""
        '
        'picDir4
        '
        Me.picDir4.BackColor = System.Drawing.Color.Transparent
        Me.picDir4.Enabled = False
        Me.picDir4.Image = My.Resources.Resources.pin_blue
        Me.picDir4.Location = New System.Drawing.Point(31, 35)
        Me.picDir4.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDir4.Name = "picDir4"
        Me.picDir4.Size = New System.Drawing.Size(16, 16)
        Me.picDir4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDir4.TabIndex = 117
        Me.picDir4.TabStop = False
        '
        'txtDir4
        '
        Me.txtDir4.Enabled = False
        Me.txtDir4.Location = New System.Drawing.Point(53, 33)
        Me.txtDir4.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtDir4.Name = "txtDir4"
        Me.txtDir4.Size = New System.Drawing.Size(601, 20)
        Me.txtDir4.TabIndex = 20
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(48, 11)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(76, 20)
        Me.KryptonLabel5.TabIndex = 119
        Me.KryptonLabel5.Values.Text = "Directory 4 :"
        '
        'cmdBrowse4
        '
        Me.cmdBrowse4.AutoSize = True
        Me.cmdBrowse4.Enabled = False
        Me.cmdBrowse4.Location = New System.Drawing.Point(660, 29)
        Me.cmdBrowse4.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowse4.Name = "cmdBrowse4"
        Me.cmdBrowse4.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowse4.TabIndex = 21
        Me.cmdBrowse4.Values.Image = My.Resources.Resources.open2_xp
        Me.cmdBrowse4.Values.Text = ""
        '
        'chkInclude4
        '
        Me.chkInclude4.Enabled = False
        Me.chkInclude4.Location = New System.Drawing.Point(509, 56)
        Me.chkInclude4.Name = "chkInclude4"
        Me.chkInclude4.Size = New System.Drawing.Size(145, 20)
        Me.chkInclude4.TabIndex = 22
        Me.chkInclude4.Values.Text = "Include Subdirectories"
        '
        'page5
        '
        Me.page5.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.page5.Controls.Add(Me.chkEnableSave5)
        Me.page5.Controls.Add(Me.save5)
        Me.page5.Controls.Add(Me.chkEnable5)
        Me.page5.Controls.Add(Me.picDir5)
        Me.page5.Controls.Add(Me.txtDir5)
        Me.page5.Controls.Add(Me.KryptonLabel6)
        Me.page5.Controls.Add(Me.cmdBrowse5)
        Me.page5.Controls.Add(Me.chkInclude5)
        Me.page5.Flags = 65534
        Me.page5.LastVisibleSet = True
        Me.page5.MinimumSize = New System.Drawing.Size(50, 50)
        Me.page5.Name = "page5"
        Me.page5.Size = New System.Drawing.Size(695, 156)
        Me.page5.Text = "05"
        Me.page5.ToolTipTitle = "Page ToolTip"
        Me.page5.UniqueName = "6AA59DEF25DA47CEEDB03722E39F2851"
        '
        'chkEnableSave5
        '
        Me.chkEnableSave5.Location = New System.Drawing.Point(295, 60)
        Me.chkEnableSave5.Name = "chkEnableSave5"
        Me.chkEnableSave5.Size = New System.Drawing.Size(60, 20)
        Me.chkEnableSave5.TabIndex = 27
        Me.chkEnableSave5.Values.Text = "Enable"
        '
        'save5
        '
        Me.save5.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.Never
        Me.save5.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.save5.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.save5.Enabled = False
        Me.save5.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.save5.Header.HeaderVisibleSecondary = False
        Me.save5.Location = New System.Drawing.Point(53, 59)
        Me.save5.Name = "save5"
        Me.save5.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.BarRibbonTabGroup
        Me.save5.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage11})
        Me.save5.SelectedIndex = 0
        Me.save5.Size = New System.Drawing.Size(303, 87)
        Me.save5.TabIndex = 126
        Me.save5.Text = "KryptonNavigator7"
        '
        'KryptonPage11
        '
        Me.KryptonPage11.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage11.Controls.Add(Me.cmbSave5)
        Me.KryptonPage11.Controls.Add(Me.KryptonLabel20)
        Me.KryptonPage11.Flags = 65534
        Me.KryptonPage11.LastVisibleSet = True
        Me.KryptonPage11.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage11.Name = "KryptonPage11"
        Me.KryptonPage11.Size = New System.Drawing.Size(301, 64)
        Me.KryptonPage11.Text = "KryptonPage11"
        Me.KryptonPage11.TextTitle = "Save Rating to Variable"
        Me.KryptonPage11.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage11.UniqueName = "8F7059EF458D41628995C3787BBD6B00"
        '
        'cmbSave5
        '
        Me.cmbSave5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSave5.DropDownWidth = 299
        Me.cmbSave5.Location = New System.Drawing.Point(13, 33)
        Me.cmbSave5.Margin = New System.Windows.Forms.Padding(10, 3, 15, 3)
        Me.cmbSave5.Name = "cmbSave5"
        Me.cmbSave5.Size = New System.Drawing.Size(276, 21)
        Me.cmbSave5.TabIndex = 28
        '
        'KryptonLabel20
        '
        Me.KryptonLabel20.Location = New System.Drawing.Point(11, 11)
        Me.KryptonLabel20.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel20.Name = "KryptonLabel20"
        Me.KryptonLabel20.Size = New System.Drawing.Size(97, 20)
        Me.KryptonLabel20.TabIndex = 120
        Me.KryptonLabel20.Values.Text = "Variable Name :"
        '
        'chkEnable5
        '
        Me.chkEnable5.Location = New System.Drawing.Point(10, 37)
        Me.chkEnable5.Name = "chkEnable5"
        Me.chkEnable5.Size = New System.Drawing.Size(19, 13)
        Me.chkEnable5.TabIndex = 23
        Me.chkEnable5.Values.Text = ""
        '
        'picDir5
        '
        Me.picDir5.BackColor = System.Drawing.Color.Transparent
        Me.picDir5.Enabled = False
        Me.picDir5.Image = My.Resources.Resources.pin_blue
        Me.picDir5.Location = New System.Drawing.Point(31, 35)
        Me.picDir5.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDir5.Name = "picDir5"
        Me.picDir5.Size = New System.Drawing.Size(16, 16)
        Me.picDir5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDir5.TabIndex = 123
        Me.picDir5.TabStop = False
        '
        'txtDir5
        '
        Me.txtDir5.Enabled = False
        Me.txtDir5.Location = New System.Drawing.Point(53, 33)
        Me.txtDir5.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtDir5.Name = "txtDir5"
        Me.txtDir5.Size = New System.Drawing.Size(601, 20)
        Me.txtDir5.TabIndex = 24
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.Location = New System.Drawing.Point(48, 11)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(76, 20)
        Me.KryptonLabel6.TabIndex = 125
        Me.KryptonLabel6.Values.Text = "Directory 5 :"
        '
        'cmdBrowse5
        '
        Me.cmdBrowse5.AutoSize = True
        Me.cmdBrowse5.Enabled = False
        Me.cmdBrowse5.Location = New System.Drawing.Point(660, 29)
        Me.cmdBrowse5.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowse5.Name = "cmdBrowse5"
        Me.cmdBrowse5.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowse5.TabIndex = 25
        Me.cmdBrowse5.Values.Image = My.Resources.Resources.open2_xp
        Me.cmdBrowse5.Values.Text = ""
        '
        'chkInclude5
        '
        Me.chkInclude5.Enabled = False
        Me.chkInclude5.Location = New System.Drawing.Point(509, 56)
        Me.chkInclude5.Name = "chkInclude5"
        Me.chkInclude5.Size = New System.Drawing.Size(145, 20)
        Me.chkInclude5.TabIndex = 26
        Me.chkInclude5.Values.Text = "Include Subdirectories"
        '
        'page6
        '
        Me.page6.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.page6.Controls.Add(Me.chkEnableSave6)
        Me.page6.Controls.Add(Me.save6)
        Me.page6.Controls.Add(Me.chkEnable6)
        Me.page6.Controls.Add(Me.picDir6)
        Me.page6.Controls.Add(Me.txtDir6)
        Me.page6.Controls.Add(Me.KryptonLabel11)
        Me.page6.Controls.Add(Me.cmdBrowse6)
        Me.page6.Controls.Add(Me.chkInclude6)
        Me.page6.Flags = 65534
        Me.page6.LastVisibleSet = True
        Me.page6.MinimumSize = New System.Drawing.Size(50, 50)
        Me.page6.Name = "page6"
        Me.page6.Size = New System.Drawing.Size(695, 156)
        Me.page6.Text = "06"
        Me.page6.ToolTipTitle = "Page ToolTip"
        Me.page6.UniqueName = "53A7C1E99BE34F04C4B0AC88DDB74DE7"
        '
        'chkEnableSave6
        '
        Me.chkEnableSave6.Location = New System.Drawing.Point(295, 60)
        Me.chkEnableSave6.Name = "chkEnableSave6"
        Me.chkEnableSave6.Size = New System.Drawing.Size(60, 20)
        Me.chkEnableSave6.TabIndex = 31
        Me.chkEnableSave6.Values.Text = "Enable"
        '
        'save6
        '
        Me.save6.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.Never
        Me.save6.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.save6.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.save6.Enabled = False
        Me.save6.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.save6.Header.HeaderVisibleSecondary = False
        Me.save6.Location = New System.Drawing.Point(53, 59)
        Me.save6.Name = "save6"
        Me.save6.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.BarRibbonTabGroup
        Me.save6.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage12})
        Me.save6.SelectedIndex = 0
        Me.save6.Size = New System.Drawing.Size(303, 87)
        Me.save6.TabIndex = 132
        Me.save6.Text = "KryptonNavigator8"
        '
        'KryptonPage12
        '
        Me.KryptonPage12.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage12.Controls.Add(Me.cmbSave6)
        Me.KryptonPage12.Controls.Add(Me.KryptonLabel21)
        Me.KryptonPage12.Flags = 65534
        Me.KryptonPage12.LastVisibleSet = True
        Me.KryptonPage12.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage12.Name = "KryptonPage12"
        Me.KryptonPage12.Size = New System.Drawing.Size(301, 64)
        Me.KryptonPage12.Text = "KryptonPage12"
        Me.KryptonPage12.TextTitle = "Save Rating to Variable"
        Me.KryptonPage12.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage12.UniqueName = "8F7059EF458D41628995C3787BBD6B00"
        '
        'cmbSave6
        '
        Me.cmbSave6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSave6.DropDownWidth = 299
        Me.cmbSave6.Location = New System.Drawing.Point(13, 33)
        Me.cmbSave6.Margin = New System.Windows.Forms.Padding(10, 3, 15, 3)
        Me.cmbSave6.Name = "cmbSave6"
        Me.cmbSave6.Size = New System.Drawing.Size(276, 21)
        Me.cmbSave6.TabIndex = 32
        '
        'KryptonLabel21
        '
        Me.KryptonLabel21.Location = New System.Drawing.Point(11, 11)
        Me.KryptonLabel21.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel21.Name = "KryptonLabel21"
        Me.KryptonLabel21.Size = New System.Drawing.Size(97, 20)
        Me.KryptonLabel21.TabIndex = 120
        Me.KryptonLabel21.Values.Text = "Variable Name :"
        '
        'chkEnable6
        '
        Me.chkEnable6.Location = New System.Drawing.Point(10, 37)
        Me.chkEnable6.Name = "chkEnable6"
        Me.chkEnable6.Size = New System.Drawing.Size(19, 13)
        Me.chkEnable6.TabIndex = 27
        Me.chkEnable6.Values.Text = ""
        '
        'picDir6
        '
        Me.picDir6.BackColor = System.Drawing.Color.Transparent
        Me.picDir6.Enabled = False
        Me.picDir6.Image = My.Resources.Resources.pin_blue
        Me.picDir6.Location = New System.Drawing.Point(31, 35)
        Me.picDir6.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDir6.Name = "picDir6"
        Me.picDir6.Size = New System.Drawing.Size(16, 16)
        Me.picDir6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDir6.TabIndex = 129
        Me.picDir6.TabStop = False
        '
        'txtDir6
        '
        Me.txtDir6.Enabled = False
        Me.txtDir6.Location = New System.Drawing.Point(53, 33)
        Me.txtDir6.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtDir6.Name = "txtDir6"
        Me.txtDir6.Size = New System.Drawing.Size(601, 20)
        Me.txtDir6.TabIndex = 28
        '
        'KryptonLabel11
        '
        Me.KryptonLabel11.Location = New System.Drawing.Point(48, 11)
        Me.KryptonLabel11.Name = "KryptonLabel11"
        Me.KryptonLabel11.Size = New System.Drawing.Size(76, 20)
        Me.KryptonLabel11.TabIndex = 131
        Me.KryptonLabel11.Values.Text = "Directory 6 :"
        '
        'cmdBrowse6
        '
        Me.cmdBrowse6.AutoSize = True
        Me.cmdBrowse6.Enabled = False
        Me.cmdBrowse6.Location = New System.Drawing.Point(660, 29)
        Me.cmdBrowse6.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowse6.Name = "cmdBrowse6"
        Me.cmdBrowse6.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowse6.TabIndex = 29
        Me.cmdBrowse6.Values.Image = My.Resources.Resources.open2_xp
        Me.cmdBrowse6.Values.Text = ""
        '
        'chkInclude6
        '
        Me.chkInclude6.Enabled = False
        Me.chkInclude6.Location = New System.Drawing.Point(509, 56)
        Me.chkInclude6.Name = "chkInclude6"
        Me.chkInclude6.Size = New System.Drawing.Size(145, 20)
        Me.chkInclude6.TabIndex = 30
        Me.chkInclude6.Values.Text = "Include Subdirectories"
        '
        'page7
        '
        Me.page7.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.page7.Controls.Add(Me.chkEnableSave7)
        Me.page7.Controls.Add(Me.save7)
        Me.page7.Controls.Add(Me.chkEnable7)
        Me.page7.Controls.Add(Me.picDir7)
        Me.page7.Controls.Add(Me.txtDir7)
        Me.page7.Controls.Add(Me.KryptonLabel10)
        Me.page7.Controls.Add(Me.cmdBrowse7)
        Me.page7.Controls.Add(Me.chkInclude7)
        Me.page7.Flags = 65534
        Me.page7.LastVisibleSet = True
        Me.page7.MinimumSize = New System.Drawing.Size(50, 50)
        Me.page7.Name = "page7"
        Me.page7.Size = New System.Drawing.Size(695, 156)
        Me.page7.Text = "07"
        Me.page7.ToolTipTitle = "Page ToolTip"
        Me.page7.UniqueName = "0C35C2416C0D416309BDD6B78731C119"
        '
        'chkEnableSave7
        '
        Me.chkEnableSave7.Location = New System.Drawing.Point(295, 60)
        Me.chkEnableSave7.Name = "chkEnableSave7"
        Me.chkEnableSave7.Size = New System.Drawing.Size(60, 20)
        Me.chkEnableSave7.TabIndex = 35
        Me.chkEnableSave7.Values.Text = "Enable"
        '
        'save7
        '
        Me.save7.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.Never
        Me.save7.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.save7.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.save7.Enabled = False
        Me.save7.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.save7.Header.HeaderVisibleSecondary = False
        Me.save7.Location = New System.Drawing.Point(53, 59)
        Me.save7.Name = "save7"
        Me.save7.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.BarRibbonTabGroup
        Me.save7.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage13})
        Me.save7.SelectedIndex = 0
        Me.save7.Size = New System.Drawing.Size(303, 87)
        Me.save7.TabIndex = 138
        Me.save7.Text = "KryptonNavigator9"
        '
        'KryptonPage13
        '
        Me.KryptonPage13.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage13.Controls.Add(Me.cmbSave7)
        Me.KryptonPage13.Controls.Add(Me.KryptonLabel22)
        Me.KryptonPage13.Flags = 65534
        Me.KryptonPage13.LastVisibleSet = True
        Me.KryptonPage13.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage13.Name = "KryptonPage13"
        Me.KryptonPage13.Size = New System.Drawing.Size(301, 64)
        Me.KryptonPage13.Text = "KryptonPage13"
        Me.KryptonPage13.TextTitle = "Save Rating to Variable"
        Me.KryptonPage13.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage13.UniqueName = "8F7059EF458D41628995C3787BBD6B00"
        '
        'cmbSave7
        '
        Me.cmbSave7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSave7.DropDownWidth = 299
        Me.cmbSave7.Location = New System.Drawing.Point(13, 33)
        Me.cmbSave7.Margin = New System.Windows.Forms.Padding(10, 3, 15, 3)
        Me.cmbSave7.Name = "cmbSave7"
        Me.cmbSave7.Size = New System.Drawing.Size(276, 21)
        Me.cmbSave7.TabIndex = 36
        '
        'KryptonLabel22
        '
        Me.KryptonLabel22.Location = New System.Drawing.Point(11, 11)
        Me.KryptonLabel22.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel22.Name = "KryptonLabel22"
        Me.KryptonLabel22.Size = New System.Drawing.Size(97, 20)
        Me.KryptonLabel22.TabIndex = 120
        Me.KryptonLabel22.Values.Text = "Variable Name :"
        '
        'chkEnable7
        '
        Me.chkEnable7.Location = New System.Drawing.Point(10, 37)
        Me.chkEnable7.Name = "chkEnable7"
        Me.chkEnable7.Size = New System.Drawing.Size(19, 13)
        Me.chkEnable7.TabIndex = 31
        Me.chkEnable7.Values.Text = ""
        '
        'picDir7
        '
        Me.picDir7.BackColor = System.Drawing.Color.Transparent
        Me.picDir7.Enabled = False
        Me.picDir7.Image = My.Resources.Resources.pin_blue
        Me.picDir7.Location = New System.Drawing.Point(31, 35)
        Me.picDir7.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDir7.Name = "picDir7"
        Me.picDir7.Size = New System.Drawing.Size(16, 16)
        Me.picDir7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDir7.TabIndex = 135
        Me.picDir7.TabStop = False
        '
        'txtDir7
        '
        Me.txtDir7.Enabled = False
        Me.txtDir7.Location = New System.Drawing.Point(53, 33)
        Me.txtDir7.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtDir7.Name = "txtDir7"
        Me.txtDir7.Size = New System.Drawing.Size(601, 20)
        Me.txtDir7.TabIndex = 32
        '
        'KryptonLabel10
        '
        Me.KryptonLabel10.Location = New System.Drawing.Point(48, 11)
        Me.KryptonLabel10.Name = "KryptonLabel10"
        Me.KryptonLabel10.Size = New System.Drawing.Size(76, 20)
        Me.KryptonLabel10.TabIndex = 137
        Me.KryptonLabel10.Values.Text = "Directory 7 :"
        '
        'cmdBrowse7
        '
        Me.cmdBrowse7.AutoSize = True
        Me.cmdBrowse7.Enabled = False
        Me.cmdBrowse7.Location = New System.Drawing.Point(660, 29)
        Me.cmdBrowse7.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowse7.Name = "cmdBrowse7"
        Me.cmdBrowse7.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowse7.TabIndex = 33
        Me.cmdBrowse7.Values.Image = My.Resources.Resources.open2_xp
        Me.cmdBrowse7.Values.Text = ""
        '
        'chkInclude7
        '
        Me.chkInclude7.Enabled = False
        Me.chkInclude7.Location = New System.Drawing.Point(509, 56)
        Me.chkInclude7.Name = "chkInclude7"
        Me.chkInclude7.Size = New System.Drawing.Size(145, 20)
        Me.chkInclude7.TabIndex = 34
        Me.chkInclude7.Values.Text = "Include Subdirectories"
        '
        'page8
        '
        Me.page8.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.page8.Controls.Add(Me.chkEnableSave8)
        Me.page8.Controls.Add(Me.save8)
        Me.page8.Controls.Add(Me.chkEnable8)
        Me.page8.Controls.Add(Me.picDir8)
        Me.page8.Controls.Add(Me.txtDir8)
        Me.page8.Controls.Add(Me.KryptonLabel9)
        Me.page8.Controls.Add(Me.cmdBrowse8)
        Me.page8.Controls.Add(Me.chkInclude8)
        Me.page8.Flags = 65534
        Me.page8.LastVisibleSet = True
        Me.page8.MinimumSize = New System.Drawing.Size(50, 50)
        Me.page8.Name = "page8"
        Me.page8.Size = New System.Drawing.Size(695, 156)
        Me.page8.Text = "08"
        Me.page8.ToolTipTitle = "Page ToolTip"
        Me.page8.UniqueName = "1D481CA00B004B67D78CD82B8CF4A1B1"
        '
        'chkEnableSave8
        '
        Me.chkEnableSave8.Location = New System.Drawing.Point(295, 60)
        Me.chkEnableSave8.Name = "chkEnableSave8"
        Me.chkEnableSave8.Size = New System.Drawing.Size(60, 20)
        Me.chkEnableSave8.TabIndex = 39
        Me.chkEnableSave8.Values.Text = "Enable"
        '
        'save8
        '
        Me.save8.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.Never
        Me.save8.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.save8.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.save8.Enabled = False
        Me.save8.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.save8.Header.HeaderVisibleSecondary = False
        Me.save8.Location = New System.Drawing.Point(53, 59)
        Me.save8.Name = "save8"
        Me.save8.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.BarRibbonTabGroup
        Me.save8.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage14})
        Me.save8.SelectedIndex = 0
        Me.save8.Size = New System.Drawing.Size(303, 87)
        Me.save8.TabIndex = 144
        Me.save8.Text = "KryptonNavigator10"
        '
        'KryptonPage14
        '
        Me.KryptonPage14.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage14.Controls.Add(Me.cmbSave8)
        Me.KryptonPage14.Controls.Add(Me.KryptonLabel23)
        Me.KryptonPage14.Flags = 65534
        Me.KryptonPage14.LastVisibleSet = True
        Me.KryptonPage14.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage14.Name = "KryptonPage14"
        Me.KryptonPage14.Size = New System.Drawing.Size(301, 64)
        Me.KryptonPage14.Text = "KryptonPage14"
        Me.KryptonPage14.TextTitle = "Save Rating to Variable"
        Me.KryptonPage14.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage14.UniqueName = "8F7059EF458D41628995C3787BBD6B00"
        '
        'cmbSave8
        '
        Me.cmbSave8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSave8.DropDownWidth = 299
        Me.cmbSave8.Location = New System.Drawing.Point(13, 33)
        Me.cmbSave8.Margin = New System.Windows.Forms.Padding(10, 3, 15, 3)
        Me.cmbSave8.Name = "cmbSave8"
        Me.cmbSave8.Size = New System.Drawing.Size(276, 21)
        Me.cmbSave8.TabIndex = 40
        '
        'KryptonLabel23
        '
        Me.KryptonLabel23.Location = New System.Drawing.Point(11, 11)
        Me.KryptonLabel23.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel23.Name = "KryptonLabel23"
        Me.KryptonLabel23.Size = New System.Drawing.Size(97, 20)
        Me.KryptonLabel23.TabIndex = 120
        Me.KryptonLabel23.Values.Text = "Variable Name :"
        '
        'chkEnable8
        '
        Me.chkEnable8.Location = New System.Drawing.Point(10, 37)
        Me.chkEnable8.Name = "chkEnable8"
        Me.chkEnable8.Size = New System.Drawing.Size(19, 13)
        Me.chkEnable8.TabIndex = 35
        Me.chkEnable8.Values.Text = ""
        '
        'picDir8
        '
        Me.picDir8.BackColor = System.Drawing.Color.Transparent
        Me.picDir8.Enabled = False
        Me.picDir8.Image = My.Resources.Resources.pin_blue
        Me.picDir8.Location = New System.Drawing.Point(31, 35)
        Me.picDir8.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDir8.Name = "picDir8"
        Me.picDir8.Size = New System.Drawing.Size(16, 16)
        Me.picDir8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDir8.TabIndex = 141
        Me.picDir8.TabStop = False
        '
        'txtDir8
        '
        Me.txtDir8.Enabled = False
        Me.txtDir8.Location = New System.Drawing.Point(53, 33)
        Me.txtDir8.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtDir8.Name = "txtDir8"
        Me.txtDir8.Size = New System.Drawing.Size(601, 20)
        Me.txtDir8.TabIndex = 36
        '
        'KryptonLabel9
        '
        Me.KryptonLabel9.Location = New System.Drawing.Point(48, 11)
        Me.KryptonLabel9.Name = "KryptonLabel9"
        Me.KryptonLabel9.Size = New System.Drawing.Size(76, 20)
        Me.KryptonLabel9.TabIndex = 143
        Me.KryptonLabel9.Values.Text = "Directory 8 :"
        '
        'cmdBrowse8
        '
        Me.cmdBrowse8.AutoSize = True
        Me.cmdBrowse8.Enabled = False
        Me.cmdBrowse8.Location = New System.Drawing.Point(660, 29)
        Me.cmdBrowse8.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowse8.Name = "cmdBrowse8"
        Me.cmdBrowse8.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowse8.TabIndex = 37
        Me.cmdBrowse8.Values.Image = My.Resources.Resources.open2_xp
        Me.cmdBrowse8.Values.Text = ""
        '
        'chkInclude8
        '
        Me.chkInclude8.Enabled = False
        Me.chkInclude8.Location = New System.Drawing.Point(509, 56)
        Me.chkInclude8.Name = "chkInclude8"
        Me.chkInclude8.Size = New System.Drawing.Size(145, 20)
        Me.chkInclude8.TabIndex = 38
        Me.chkInclude8.Values.Text = "Include Subdirectories"
        '
        'page9
        '
        Me.page9.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.page9.Controls.Add(Me.chkEnableSave9)
        Me.page9.Controls.Add(Me.save9)
        Me.page9.Controls.Add(Me.chkEnable9)
        Me.page9.Controls.Add(Me.picDir9)
        Me.page9.Controls.Add(Me.txtDir9)
        Me.page9.Controls.Add(Me.KryptonLabel8)
        Me.page9.Controls.Add(Me.cmdBrowse9)
        Me.page9.Controls.Add(Me.chkInclude9)
        Me.page9.Flags = 65534
        Me.page9.LastVisibleSet = True
        Me.page9.MinimumSize = New System.Drawing.Size(50, 50)
        Me.page9.Name = "page9"
        Me.page9.Size = New System.Drawing.Size(695, 156)
        Me.page9.Text = "09"
        Me.page9.ToolTipTitle = "Page ToolTip"
        Me.page9.UniqueName = "35899F015DFE40FCC58991897CCA39DD"
        '
        'chkEnableSave9
        '
        Me.chkEnableSave9.Location = New System.Drawing.Point(295, 60)
        Me.chkEnableSave9.Name = "chkEnableSave9"
        Me.chkEnableSave9.Size = New System.Drawing.Size(60, 20)
        Me.chkEnableSave9.TabIndex = 43
        Me.chkEnableSave9.Values.Text = "Enable"
        '
        'save9
        '
        Me.save9.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.Never
        Me.save9.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.save9.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.save9.Enabled = False
        Me.save9.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.save9.Header.HeaderVisibleSecondary = False
        Me.save9.Location = New System.Drawing.Point(53, 59)
        Me.save9.Name = "save9"
        Me.save9.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.BarRibbonTabGroup
        Me.save9.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage15})
        Me.save9.SelectedIndex = 0
        Me.save9.Size = New System.Drawing.Size(303, 87)
        Me.save9.TabIndex = 150
        Me.save9.Text = "KryptonNavigator11"
        '
        'KryptonPage15
        '
        Me.KryptonPage15.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage15.Controls.Add(Me.cmbSave9)
        Me.KryptonPage15.Controls.Add(Me.KryptonLabel24)
        Me.KryptonPage15.Flags = 65534
        Me.KryptonPage15.LastVisibleSet = True
        Me.KryptonPage15.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage15.Name = "KryptonPage15"
        Me.KryptonPage15.Size = New System.Drawing.Size(301, 64)
        Me.KryptonPage15.Text = "KryptonPage15"
        Me.KryptonPage15.TextTitle = "Save Rating to Variable"
        Me.KryptonPage15.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage15.UniqueName = "8F7059EF458D41628995C3787BBD6B00"
        '
        'cmbSave9
        '
        Me.cmbSave9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSave9.DropDownWidth = 299
        Me.cmbSave9.Location = New System.Drawing.Point(13, 33)
        Me.cmbSave9.Margin = New System.Windows.Forms.Padding(10, 3, 15, 3)
        Me.cmbSave9.Name = "cmbSave9"
        Me.cmbSave9.Size = New System.Drawing.Size(276, 21)
        Me.cmbSave9.TabIndex = 44
        '
        'KryptonLabel24
        '
        Me.KryptonLabel24.Location = New System.Drawing.Point(11, 11)
        Me.KryptonLabel24.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel24.Name = "KryptonLabel24"
        Me.KryptonLabel24.Size = New System.Drawing.Size(97, 20)
        Me.KryptonLabel24.TabIndex = 120
        Me.KryptonLabel24.Values.Text = "Variable Name :"
        '
        'chkEnable9
        '
        Me.chkEnable9.Location = New System.Drawing.Point(10, 37)
        Me.chkEnable9.Name = "chkEnable9"
        Me.chkEnable9.Size = New System.Drawing.Size(19, 13)
        Me.chkEnable9.TabIndex = 39
        Me.chkEnable9.Values.Text = ""
        '
        'picDir9
        '
        Me.picDir9.BackColor = System.Drawing.Color.Transparent
        Me.picDir9.Enabled = False
        Me.picDir9.Image = My.Resources.Resources.pin_blue
        Me.picDir9.Location = New System.Drawing.Point(31, 35)
        Me.picDir9.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDir9.Name = "picDir9"
        Me.picDir9.Size = New System.Drawing.Size(16, 16)
        Me.picDir9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDir9.TabIndex = 147
        Me.picDir9.TabStop = False
        '
        'txtDir9
        '
        Me.txtDir9.Enabled = False
        Me.txtDir9.Location = New System.Drawing.Point(53, 33)
        Me.txtDir9.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtDir9.Name = "txtDir9"
        Me.txtDir9.Size = New System.Drawing.Size(601, 20)
        Me.txtDir9.TabIndex = 40
        '
        'KryptonLabel8
        '
        Me.KryptonLabel8.Location = New System.Drawing.Point(48, 11)
        Me.KryptonLabel8.Name = "KryptonLabel8"
        Me.KryptonLabel8.Size = New System.Drawing.Size(76, 20)
        Me.KryptonLabel8.TabIndex = 149
        Me.KryptonLabel8.Values.Text = "Directory 9 :"
        '
        'cmdBrowse9
        '
        Me.cmdBrowse9.AutoSize = True
        Me.cmdBrowse9.Enabled = False
        Me.cmdBrowse9.Location = New System.Drawing.Point(660, 29)
        Me.cmdBrowse9.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowse9.Name = "cmdBrowse9"
        Me.cmdBrowse9.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowse9.TabIndex = 41
        Me.cmdBrowse9.Values.Image = My.Resources.Resources.open2_xp
        Me.cmdBrowse9.Values.Text = ""
        '
        'chkInclude9
        '
        Me.chkInclude9.Enabled = False
        Me.chkInclude9.Location = New System.Drawing.Point(509, 56)
        Me.chkInclude9.Name = "chkInclude9"
        Me.chkInclude9.Size = New System.Drawing.Size(145, 20)
        Me.chkInclude9.TabIndex = 42
        Me.chkInclude9.Values.Text = "Include Subdirectories"
        '
        'page10
        '
        Me.page10.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.page10.Controls.Add(Me.chkEnableSave10)
        Me.page10.Controls.Add(Me.save10)
        Me.page10.Controls.Add(Me.chkEnable10)
        Me.page10.Controls.Add(Me.chkInclude10)
        Me.page10.Controls.Add(Me.picDir10)
        Me.page10.Controls.Add(Me.txtDir10)
        Me.page10.Controls.Add(Me.cmdBrowse10)
        Me.page10.Controls.Add(Me.KryptonLabel7)
        Me.page10.Flags = 65534
        Me.page10.LastVisibleSet = True
        Me.page10.MinimumSize = New System.Drawing.Size(50, 50)
        Me.page10.Name = "page10"
        Me.page10.Size = New System.Drawing.Size(695, 156)
        Me.page10.Text = "10"
        Me.page10.ToolTipTitle = "Page ToolTip"
        Me.page10.UniqueName = "B4D39566AD6C43A35BA270F4699E7833"
        '
        'chkEnableSave10
        '
        Me.chkEnableSave10.Location = New System.Drawing.Point(295, 60)
        Me.chkEnableSave10.Name = "chkEnableSave10"
        Me.chkEnableSave10.Size = New System.Drawing.Size(60, 20)
        Me.chkEnableSave10.TabIndex = 47
        Me.chkEnableSave10.Values.Text = "Enable"
        '
        'save10
        '
        Me.save10.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.Never
        Me.save10.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.save10.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.save10.Enabled = False
        Me.save10.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.save10.Header.HeaderVisibleSecondary = False
        Me.save10.Location = New System.Drawing.Point(53, 59)
        Me.save10.Name = "save10"
        Me.save10.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.BarRibbonTabGroup
        Me.save10.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage16})
        Me.save10.SelectedIndex = 0
        Me.save10.Size = New System.Drawing.Size(303, 87)
        Me.save10.TabIndex = 156
        Me.save10.Text = "KryptonNavigator12"
        '
        'KryptonPage16
        '
        Me.KryptonPage16.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage16.Controls.Add(Me.cmbSave10)
        Me.KryptonPage16.Controls.Add(Me.KryptonLabel25)
        Me.KryptonPage16.Flags = 65534
        Me.KryptonPage16.LastVisibleSet = True
        Me.KryptonPage16.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage16.Name = "KryptonPage16"
        Me.KryptonPage16.Size = New System.Drawing.Size(301, 64)
        Me.KryptonPage16.Text = "KryptonPage16"
        Me.KryptonPage16.TextTitle = "Save Rating to Variable"
        Me.KryptonPage16.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage16.UniqueName = "8F7059EF458D41628995C3787BBD6B00"
        '
        'cmbSave10
        '
        Me.cmbSave10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSave10.DropDownWidth = 299
        Me.cmbSave10.Location = New System.Drawing.Point(13, 33)
        Me.cmbSave10.Margin = New System.Windows.Forms.Padding(10, 3, 15, 3)
        Me.cmbSave10.Name = "cmbSave10"
        Me.cmbSave10.Size = New System.Drawing.Size(276, 21)
        Me.cmbSave10.TabIndex = 48
        '
        'KryptonLabel25
        '
        Me.KryptonLabel25.Location = New System.Drawing.Point(11, 11)
        Me.KryptonLabel25.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel25.Name = "KryptonLabel25"
        Me.KryptonLabel25.Size = New System.Drawing.Size(97, 20)
        Me.KryptonLabel25.TabIndex = 120
        Me.KryptonLabel25.Values.Text = "Variable Name :"
        '
        'chkEnable10
        '
        Me.chkEnable10.Location = New System.Drawing.Point(10, 37)
        Me.chkEnable10.Name = "chkEnable10"
        Me.chkEnable10.Size = New System.Drawing.Size(19, 13)
        Me.chkEnable10.TabIndex = 43
        Me.chkEnable10.Values.Text = ""
        '
        'chkInclude10
        '
        Me.chkInclude10.Enabled = False
        Me.chkInclude10.Location = New System.Drawing.Point(509, 56)
        Me.chkInclude10.Name = "chkInclude10"
        Me.chkInclude10.Size = New System.Drawing.Size(145, 20)
        Me.chkInclude10.TabIndex = 46
        Me.chkInclude10.Values.Text = "Include Subdirectories"
        '
        'picDir10
        '
        Me.picDir10.BackColor = System.Drawing.Color.Transparent
        Me.picDir10.Enabled = False
        Me.picDir10.Image = My.Resources.Resources.pin_blue
        Me.picDir10.Location = New System.Drawing.Point(31, 35)
        Me.picDir10.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDir10.Name = "picDir10"
        Me.picDir10.Size = New System.Drawing.Size(16, 16)
        Me.picDir10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDir10.TabIndex = 153
        Me.picDir10.TabStop = False
        '
        'txtDir10
        '
        Me.txtDir10.Enabled = False
        Me.txtDir10.Location = New System.Drawing.Point(53, 33)
        Me.txtDir10.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtDir10.Name = "txtDir10"
        Me.txtDir10.Size = New System.Drawing.Size(601, 20)
        Me.txtDir10.TabIndex = 44
        '
        'cmdBrowse10
        '
        Me.cmdBrowse10.AutoSize = True
        Me.cmdBrowse10.Enabled = False
        Me.cmdBrowse10.Location = New System.Drawing.Point(660, 29)
        Me.cmdBrowse10.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowse10.Name = "cmdBrowse10"
        Me.cmdBrowse10.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowse10.TabIndex = 45
        Me.cmdBrowse10.Values.Image = My.Resources.Resources.open2_xp
        Me.cmdBrowse10.Values.Text = ""
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(48, 11)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(83, 20)
        Me.KryptonLabel7.TabIndex = 155
        Me.KryptonLabel7.Values.Text = "Directory 10 :"
        '
        'KryptonPage4
        '
        Me.KryptonPage4.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage4.Flags = 65535
        Me.KryptonPage4.LastVisibleSet = True
        Me.KryptonPage4.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage4.Name = "KryptonPage4"
        Me.KryptonPage4.Size = New System.Drawing.Size(100, 100)
        Me.KryptonPage4.Text = "KryptonPage4"
        Me.KryptonPage4.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage4.UniqueName = "EA89BB483356417BEA89BB483356417B"
        '
        'chkExclude
        '
        Me.chkExclude.Location = New System.Drawing.Point(288, 56)
        Me.chkExclude.Name = "chkExclude"
        Me.chkExclude.Size = New System.Drawing.Size(214, 20)
        Me.chkExclude.TabIndex = 5
        Me.chkExclude.Values.Text = "Exclude unreachable directories for"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandFileDistributor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(726, 459)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandFileDistributor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FileDistributor Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.picExclude, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTimeout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KryptonNavigator1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonNavigator1.ResumeLayout(False)
        CType(Me.KryptonPage1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage1.ResumeLayout(False)
        Me.KryptonPage1.PerformLayout()
        CType(Me.KryptonPage2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.navMove, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navMove.ResumeLayout(False)
        CType(Me.KryptonPage6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage6.ResumeLayout(False)
        Me.KryptonPage6.PerformLayout()
        CType(Me.picMove, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.navSaveVar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navSaveVar.ResumeLayout(False)
        CType(Me.KryptonPage5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage5.ResumeLayout(False)
        Me.KryptonPage5.PerformLayout()
        CType(Me.cmbVarName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KryptonNavigator2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonNavigator2.ResumeLayout(False)
        CType(Me.KryptonPage3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage3.ResumeLayout(False)
        CType(Me.navDirectories, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navDirectories.ResumeLayout(False)
        CType(Me.page1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.page1.ResumeLayout(False)
        Me.page1.PerformLayout()
        CType(Me.sav1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sav1.ResumeLayout(False)
        CType(Me.KryptonPage7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage7.ResumeLayout(False)
        Me.KryptonPage7.PerformLayout()
        CType(Me.cmbSave1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDir1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.page2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.page2.ResumeLayout(False)
        Me.page2.PerformLayout()
        CType(Me.save2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.save2.ResumeLayout(False)
        CType(Me.KryptonPage8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage8.ResumeLayout(False)
        Me.KryptonPage8.PerformLayout()
        CType(Me.cmbSave2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDir2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.page3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.page3.ResumeLayout(False)
        Me.page3.PerformLayout()
        CType(Me.save3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.save3.ResumeLayout(False)
        CType(Me.KryptonPage9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage9.ResumeLayout(False)
        Me.KryptonPage9.PerformLayout()
        CType(Me.cmbSave3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDir3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.page4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.page4.ResumeLayout(False)
        Me.page4.PerformLayout()
        CType(Me.save4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.save4.ResumeLayout(False)
        CType(Me.KryptonPage10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage10.ResumeLayout(False)
        Me.KryptonPage10.PerformLayout()
        CType(Me.cmbSave4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDir4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.page5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.page5.ResumeLayout(False)
        Me.page5.PerformLayout()
        CType(Me.save5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.save5.ResumeLayout(False)
        CType(Me.KryptonPage11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage11.ResumeLayout(False)
        Me.KryptonPage11.PerformLayout()
        CType(Me.cmbSave5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDir5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.page6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.page6.ResumeLayout(False)
        Me.page6.PerformLayout()
        CType(Me.save6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.save6.ResumeLayout(False)
        CType(Me.KryptonPage12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage12.ResumeLayout(False)
        Me.KryptonPage12.PerformLayout()
        CType(Me.cmbSave6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDir6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.page7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.page7.ResumeLayout(False)
        Me.page7.PerformLayout()
        CType(Me.save7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.save7.ResumeLayout(False)
        CType(Me.KryptonPage13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage13.ResumeLayout(False)
        Me.KryptonPage13.PerformLayout()
        CType(Me.cmbSave7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDir7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.page8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.page8.ResumeLayout(False)
        Me.page8.PerformLayout()
        CType(Me.save8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.save8.ResumeLayout(False)
        CType(Me.KryptonPage14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage14.ResumeLayout(False)
        Me.KryptonPage14.PerformLayout()
        CType(Me.cmbSave8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDir8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.page9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.page9.ResumeLayout(False)
        Me.page9.PerformLayout()
        CType(Me.save9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.save9.ResumeLayout(False)
        CType(Me.KryptonPage15, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage15.ResumeLayout(False)
        Me.KryptonPage15.PerformLayout()
        CType(Me.cmbSave9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDir9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.page10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.page10.ResumeLayout(False)
        Me.page10.PerformLayout()
        CType(Me.save10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.save10.ResumeLayout(False)
        CType(Me.KryptonPage16, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage16.ResumeLayout(False)
        Me.KryptonPage16.PerformLayout()
        CType(Me.cmbSave10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDir10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KryptonPage4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
