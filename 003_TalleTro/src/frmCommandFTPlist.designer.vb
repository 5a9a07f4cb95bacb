Partial Class frmCommandFTPlist
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommandFTPlist))
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.chkIncludeDirInList = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.navMain = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.pageFTPserver = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtPort = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picPort = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtPassword = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picPassword = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtUsername = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picUsername = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtHostname = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picHostname = New System.Windows.Forms.PictureBox()
        Me.pageSource = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.chkIncludeSubdir = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonLabel12 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtSearchPattern = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picSearchPattern = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel11 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtRootPath = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picRootPath = New System.Windows.Forms.PictureBox()
        Me.pageOptions = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.cmbCharSet = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.lblCharSet = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkTrace = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.navFTPS = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage5 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.chkV3 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkV6 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkV5 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkV4 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkSecurePassive = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonLabel8 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtTimeout = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picTimeout = New System.Windows.Forms.PictureBox()
        Me.chkPassive = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.pageProxy = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.lblProxyPassword = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtProxyPassword = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picProxyPassword = New System.Windows.Forms.PictureBox()
        Me.lblProxyUsername = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtProxyUsername = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picProxyUsername = New System.Windows.Forms.PictureBox()
        Me.lblProxyPort = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtProxyPort = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picProxyPort = New System.Windows.Forms.PictureBox()
        Me.lblProxyHost = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtProxyHost = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picProxyHost = New System.Windows.Forms.PictureBox()
        Me.cmbProxyType = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel15 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.pageSecurity = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.cmbSecurity = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.chkEncryptData = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.panelSecurity = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.optLocalMachine = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optCurrentUser = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.KryptonLabel10 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdSelectCertificate = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.chkCheckCertificateRevocation = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.txtCertificate = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.chkIgnoreName = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonLabel16 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel9 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.pageSecuritySFTP = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.KryptonNavigator1 = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage1 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.chkAutoAdjustCiphers = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmbAuthenticationType = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdGenerateKeypair = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.txtPassphrase = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picPrivateKeyFile = New System.Windows.Forms.PictureBox()
        Me.picPassphrase = New System.Windows.Forms.PictureBox()
        Me.cmdBrowsePrivateKeyFile = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.lblP2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtPrivateKeyFile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.lblP1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonPage2 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.cmdToggleKEX = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdDefaultKEX = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.chkKEX = New ComponentFactory.Krypton.Toolkit.KryptonCheckedListBox()
        Me.KryptonLabel13 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonPage3 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.cmdToggleENC = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdDefaultEnc = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.chkEnc = New ComponentFactory.Krypton.Toolkit.KryptonCheckedListBox()
        Me.KryptonLabel14 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonPage4 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.cmdToggleMAC = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdDefaultMAC = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.chkMAC = New ComponentFactory.Krypton.Toolkit.KryptonCheckedListBox()
        Me.KryptonLabel17 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonPage6 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.cmdTogglePK = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdDefaultPK = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.chkPK = New ComponentFactory.Krypton.Toolkit.KryptonCheckedListBox()
        Me.KryptonLabel18 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picHandle = New System.Windows.Forms.PictureBox()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.cmbHandle = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.navMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navMain.SuspendLayout()
        CType(Me.pageFTPserver, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageFTPserver.SuspendLayout()
        CType(Me.picPort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUsername, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHostname, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageSource.SuspendLayout()
        CType(Me.picSearchPattern, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRootPath, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageOptions.SuspendLayout()
        CType(Me.cmbCharSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.navFTPS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navFTPS.SuspendLayout()
        CType(Me.KryptonPage5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage5.SuspendLayout()
        CType(Me.picTimeout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageProxy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageProxy.SuspendLayout()
        CType(Me.picProxyPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picProxyUsername, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picProxyPort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picProxyHost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbProxyType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageSecurity, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageSecurity.SuspendLayout()
        CType(Me.cmbSecurity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.panelSecurity, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelSecurity.SuspendLayout()
        CType(Me.pageSecuritySFTP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageSecuritySFTP.SuspendLayout()
        CType(Me.KryptonNavigator1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonNavigator1.SuspendLayout()
        CType(Me.KryptonPage1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage1.SuspendLayout()
        CType(Me.cmbAuthenticationType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPrivateKeyFile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPassphrase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonPage2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage2.SuspendLayout()
        CType(Me.KryptonPage3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage3.SuspendLayout()
        CType(Me.KryptonPage4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage4.SuspendLayout()
        CType(Me.KryptonPage6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage6.SuspendLayout()
        CType(Me.picHandle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbHandle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.chkIncludeDirInList)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonPanel.Controls.Add(Me.navMain)
        Me.KryptonPanel.Controls.Add(Me.picHandle)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Controls.Add(Me.cmbHandle)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.KryptonPanel.Size = New System.Drawing.Size(442, 369)
        Me.KryptonPanel.TabIndex = 0
        '
        'chkIncludeDirInList
        '
        Me.chkIncludeDirInList.Checked = True
        Me.chkIncludeDirInList.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIncludeDirInList.Location = New System.Drawing.Point(154, 45)
        Me.chkIncludeDirInList.Name = "chkIncludeDirInList"
        Me.chkIncludeDirInList.Size = New System.Drawing.Size(188, 20)
        Me.chkIncludeDirInList.TabIndex = 2
        Me.chkIncludeDirInList.Values.Text = "Include Directoy Names in List"
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(11, 17)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(119, 20)
        Me.KryptonLabel2.TabIndex = 169
        Me.KryptonLabel2.Values.Text = "Destination handle :"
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
        Me.navMain.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.HeaderSecondary
        Me.navMain.Location = New System.Drawing.Point(14, 71)
        Me.navMain.Name = "navMain"
        Me.navMain.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.BarRibbonTabGroup
        Me.navMain.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.pageFTPserver, Me.pageSource, Me.pageOptions, Me.pageProxy, Me.pageSecurity, Me.pageSecuritySFTP})
        Me.navMain.SelectedIndex = 0
        Me.navMain.Size = New System.Drawing.Size(418, 246)
        Me.navMain.TabIndex = 169
        Me.navMain.Text = "KryptonNavigator1"
        '
        'pageFTPserver
        '
        Me.pageFTPserver.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageFTPserver.Controls.Add(Me.KryptonLabel4)
        Me.pageFTPserver.Controls.Add(Me.txtPort)
        Me.pageFTPserver.Controls.Add(Me.picPort)
        Me.pageFTPserver.Controls.Add(Me.KryptonLabel3)
        Me.pageFTPserver.Controls.Add(Me.txtPassword)
        Me.pageFTPserver.Controls.Add(Me.picPassword)
        Me.pageFTPserver.Controls.Add(Me.KryptonLabel1)
        Me.pageFTPserver.Controls.Add(Me.txtUsername)
        Me.pageFTPserver.Controls.Add(Me.picUsername)
        Me.pageFTPserver.Controls.Add(Me.KryptonLabel5)
        Me.pageFTPserver.Controls.Add(Me.txtHostname)
        Me.pageFTPserver.Controls.Add(Me.picHostname)
        Me.pageFTPserver.Flags = 65535
        Me.pageFTPserver.ImageSmall = CType(resources.GetObject("pageFTPserver.ImageSmall"), System.Drawing.Image)
        Me.pageFTPserver.LastVisibleSet = True
        Me.pageFTPserver.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageFTPserver.Name = "pageFTPserver"
        Me.pageFTPserver.Size = New System.Drawing.Size(414, 215)
        Me.pageFTPserver.Text = "FTP Server"
        Me.pageFTPserver.TextTitle = "FTP Server"
        Me.pageFTPserver.ToolTipTitle = "Page ToolTip"
        Me.pageFTPserver.UniqueName = "91F63D00123C4CDD91F63D00123C4CDD"
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(311, 10)
        Me.KryptonLabel4.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(39, 20)
        Me.KryptonLabel4.TabIndex = 152
        Me.KryptonLabel4.Values.Text = "Port :"
        '
        'txtPort
        '
        Me.txtPort.Location = New System.Drawing.Point(316, 32)
        Me.txtPort.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
        Me.txtPort.Name = "txtPort"
        Me.txtPort.Size = New System.Drawing.Size(83, 20)
        Me.txtPort.TabIndex = 3
        Me.txtPort.Text = "21"
        Me.ToolTip1.SetToolTip(Me.txtPort, "990 for FTPS")
        '
        'picPort
        '
        Me.picPort.BackColor = System.Drawing.Color.Transparent
        Me.picPort.Image = My.Resources.Resources.pin_blue
        Me.picPort.Location = New System.Drawing.Point(294, 34)
        Me.picPort.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPort.Name = "picPort"
        Me.picPort.Size = New System.Drawing.Size(16, 16)
        Me.picPort.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPort.TabIndex = 150
        Me.picPort.TabStop = False
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(25, 113)
        Me.KryptonLabel3.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(68, 20)
        Me.KryptonLabel3.TabIndex = 149
        Me.KryptonLabel3.Values.Text = "Password :"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(30, 135)
        Me.txtPassword.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtPassword.Size = New System.Drawing.Size(369, 20)
        Me.txtPassword.TabIndex = 5
        Me.txtPassword.UseSystemPasswordChar = True
        '
        'picPassword
        '
        Me.picPassword.BackColor = System.Drawing.Color.Transparent
        Me.picPassword.Image = My.Resources.Resources.pin_blue
        Me.picPassword.Location = New System.Drawing.Point(8, 137)
        Me.picPassword.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPassword.Name = "picPassword"
        Me.picPassword.Size = New System.Drawing.Size(16, 16)
        Me.picPassword.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPassword.TabIndex = 147
        Me.picPassword.TabStop = False
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(25, 61)
        Me.KryptonLabel1.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(71, 20)
        Me.KryptonLabel1.TabIndex = 146
        Me.KryptonLabel1.Values.Text = "Username :"
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(30, 83)
        Me.txtUsername.Margin = New System.Windows.Forms.Padding(3, 10, 15, 3)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(369, 20)
        Me.txtUsername.TabIndex = 4
        '
        'picUsername
        '
        Me.picUsername.BackColor = System.Drawing.Color.Transparent
        Me.picUsername.Image = My.Resources.Resources.pin_blue
        Me.picUsername.Location = New System.Drawing.Point(8, 85)
        Me.picUsername.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picUsername.Name = "picUsername"
        Me.picUsername.Size = New System.Drawing.Size(16, 16)
        Me.picUsername.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picUsername.TabIndex = 144
        Me.picUsername.TabStop = False
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(26, 10)
        Me.KryptonLabel5.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(72, 20)
        Me.KryptonLabel5.TabIndex = 143
        Me.KryptonLabel5.Values.Text = "Hostname :"
        '
        'txtHostname
        '
        Me.txtHostname.Location = New System.Drawing.Point(30, 32)
        Me.txtHostname.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
        Me.txtHostname.Name = "txtHostname"
        Me.txtHostname.Size = New System.Drawing.Size(249, 20)
        Me.txtHostname.TabIndex = 2
        '
        'picHostname
        '
        Me.picHostname.BackColor = System.Drawing.Color.Transparent
        Me.picHostname.Image = My.Resources.Resources.pin_blue
        Me.picHostname.Location = New System.Drawing.Point(8, 34)
        Me.picHostname.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picHostname.Name = "picHostname"
        Me.picHostname.Size = New System.Drawing.Size(16, 16)
        Me.picHostname.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picHostname.TabIndex = 141
        Me.picHostname.TabStop = False
        '
        'pageSource
        '
        Me.pageSource.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageSource.Controls.Add(Me.chkIncludeSubdir)
        Me.pageSource.Controls.Add(Me.KryptonLabel12)
        Me.pageSource.Controls.Add(Me.txtSearchPattern)
        Me.pageSource.Controls.Add(Me.picSearchPattern)
        Me.pageSource.Controls.Add(Me.KryptonLabel11)
        Me.pageSource.Controls.Add(Me.txtRootPath)
        Me.pageSource.Controls.Add(Me.picRootPath)
        Me.pageSource.Flags = 65535
        Me.pageSource.ImageSmall = CType(resources.GetObject("pageSource.ImageSmall"), System.Drawing.Image)
        Me.pageSource.LastVisibleSet = True
        Me.pageSource.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageSource.Name = "pageSource"
        Me.pageSource.Size = New System.Drawing.Size(414, 215)
        Me.pageSource.Text = "Source"
        Me.pageSource.ToolTipTitle = "Page ToolTip"
        Me.pageSource.UniqueName = "A09DBD42A5C242B8A09DBD42A5C242B8"
        '
        'chkIncludeSubdir
        '
        Me.chkIncludeSubdir.Location = New System.Drawing.Point(30, 60)
        Me.chkIncludeSubdir.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.chkIncludeSubdir.Name = "chkIncludeSubdir"
        Me.chkIncludeSubdir.Size = New System.Drawing.Size(145, 20)
        Me.chkIncludeSubdir.TabIndex = 7
        Me.chkIncludeSubdir.Values.Text = "Include Subdirectories"
        '
        'KryptonLabel12
        '
        Me.KryptonLabel12.Location = New System.Drawing.Point(26, 95)
        Me.KryptonLabel12.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel12.Name = "KryptonLabel12"
        Me.KryptonLabel12.Size = New System.Drawing.Size(208, 20)
        Me.KryptonLabel12.TabIndex = 136
        Me.KryptonLabel12.Values.Text = "Search Pattern (regular-expression) :"
        '
        'txtSearchPattern
        '
        Me.txtSearchPattern.Location = New System.Drawing.Point(30, 117)
        Me.txtSearchPattern.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
        Me.txtSearchPattern.Name = "txtSearchPattern"
        Me.txtSearchPattern.Size = New System.Drawing.Size(369, 22)
        Me.txtSearchPattern.StateCommon.Content.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtSearchPattern.TabIndex = 8
        Me.txtSearchPattern.Text = "."
        '
        'picSearchPattern
        '
        Me.picSearchPattern.BackColor = System.Drawing.Color.Transparent
        Me.picSearchPattern.Image = My.Resources.Resources.pin_blue
        Me.picSearchPattern.Location = New System.Drawing.Point(8, 120)
        Me.picSearchPattern.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSearchPattern.Name = "picSearchPattern"
        Me.picSearchPattern.Size = New System.Drawing.Size(16, 16)
        Me.picSearchPattern.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSearchPattern.TabIndex = 134
        Me.picSearchPattern.TabStop = False
        '
        'KryptonLabel11
        '
        Me.KryptonLabel11.Location = New System.Drawing.Point(25, 10)
        Me.KryptonLabel11.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel11.Name = "KryptonLabel11"
        Me.KryptonLabel11.Size = New System.Drawing.Size(70, 20)
        Me.KryptonLabel11.TabIndex = 133
        Me.KryptonLabel11.Values.Text = "Root Path :"
        '
        'txtRootPath
        '
        Me.txtRootPath.Location = New System.Drawing.Point(30, 32)
        Me.txtRootPath.Margin = New System.Windows.Forms.Padding(3, 10, 15, 3)
        Me.txtRootPath.Name = "txtRootPath"
        Me.txtRootPath.Size = New System.Drawing.Size(369, 20)
        Me.txtRootPath.TabIndex = 6
        '
        'picRootPath
        '
        Me.picRootPath.BackColor = System.Drawing.Color.Transparent
        Me.picRootPath.Image = My.Resources.Resources.pin_blue
        Me.picRootPath.Location = New System.Drawing.Point(8, 34)
        Me.picRootPath.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picRootPath.Name = "picRootPath"
        Me.picRootPath.Size = New System.Drawing.Size(16, 16)
        Me.picRootPath.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRootPath.TabIndex = 131
        Me.picRootPath.TabStop = False
        '
        'pageOptions
        '
        Me.pageOptions.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageOptions.Controls.Add(Me.cmbCharSet)
        Me.pageOptions.Controls.Add(Me.lblCharSet)
        Me.pageOptions.Controls.Add(Me.chkTrace)
        Me.pageOptions.Controls.Add(Me.navFTPS)
        Me.pageOptions.Controls.Add(Me.chkSecurePassive)
        Me.pageOptions.Controls.Add(Me.KryptonLabel8)
        Me.pageOptions.Controls.Add(Me.KryptonLabel7)
        Me.pageOptions.Controls.Add(Me.txtTimeout)
        Me.pageOptions.Controls.Add(Me.picTimeout)
        Me.pageOptions.Controls.Add(Me.chkPassive)
        Me.pageOptions.Flags = 65535
        Me.pageOptions.ImageSmall = CType(resources.GetObject("pageOptions.ImageSmall"), System.Drawing.Image)
        Me.pageOptions.LastVisibleSet = True
        Me.pageOptions.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageOptions.Name = "pageOptions"
        Me.pageOptions.Size = New System.Drawing.Size(414, 215)
        Me.pageOptions.Text = "Options"
        Me.pageOptions.ToolTipTitle = "Page ToolTip"
        Me.pageOptions.UniqueName = "0EBA2B15F7814A090EBA2B15F7814A09"
        '
        'cmbCharSet
        '
        Me.cmbCharSet.DropDownWidth = 109
        Me.cmbCharSet.Items.AddRange(New Object() {"Default", "UTF-8", "ISO-8859-1", "ISO-2022-JP"})
        Me.cmbCharSet.Location = New System.Drawing.Point(307, 29)
        Me.cmbCharSet.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmbCharSet.Name = "cmbCharSet"
        Me.cmbCharSet.Size = New System.Drawing.Size(92, 21)
        Me.cmbCharSet.TabIndex = 174
        '
        'lblCharSet
        '
        Me.lblCharSet.Location = New System.Drawing.Point(238, 30)
        Me.lblCharSet.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.lblCharSet.Name = "lblCharSet"
        Me.lblCharSet.Size = New System.Drawing.Size(67, 20)
        Me.lblCharSet.TabIndex = 175
        Me.lblCharSet.Values.Text = "Encoding :"
        '
        'chkTrace
        '
        Me.chkTrace.Location = New System.Drawing.Point(41, 82)
        Me.chkTrace.Name = "chkTrace"
        Me.chkTrace.Size = New System.Drawing.Size(53, 20)
        Me.chkTrace.TabIndex = 12
        Me.chkTrace.Values.Text = "Trace"
        '
        'navFTPS
        '
        Me.navFTPS.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navFTPS.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navFTPS.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navFTPS.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.HeaderSecondary
        Me.navFTPS.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.navFTPS.Header.HeaderVisibleSecondary = False
        Me.navFTPS.Location = New System.Drawing.Point(228, 143)
        Me.navFTPS.Name = "navFTPS"
        Me.navFTPS.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.HeaderGroup
        Me.navFTPS.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage5})
        Me.navFTPS.SelectedIndex = 0
        Me.navFTPS.Size = New System.Drawing.Size(171, 57)
        Me.navFTPS.TabIndex = 173
        Me.navFTPS.Text = "KryptonNavigator2"
        '
        'KryptonPage5
        '
        Me.KryptonPage5.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage5.Controls.Add(Me.chkV3)
        Me.KryptonPage5.Controls.Add(Me.chkV6)
        Me.KryptonPage5.Controls.Add(Me.chkV5)
        Me.KryptonPage5.Controls.Add(Me.chkV4)
        Me.KryptonPage5.Flags = 65534
        Me.KryptonPage5.LastVisibleSet = True
        Me.KryptonPage5.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage5.Name = "KryptonPage5"
        Me.KryptonPage5.Size = New System.Drawing.Size(167, 50)
        Me.KryptonPage5.Text = "KryptonPage5"
        Me.KryptonPage5.TextTitle = "Supported sFTP Versions"
        Me.KryptonPage5.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage5.UniqueName = "74C7185764A148CB9C9D8BB3D4FCACDF"
        '
        'chkV3
        '
        Me.chkV3.Checked = True
        Me.chkV3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkV3.Location = New System.Drawing.Point(13, 9)
        Me.chkV3.Margin = New System.Windows.Forms.Padding(5, 5, 3, 3)
        Me.chkV3.Name = "chkV3"
        Me.chkV3.Size = New System.Drawing.Size(30, 20)
        Me.chkV3.TabIndex = 13
        Me.chkV3.Values.Text = "3"
        '
        'chkV6
        '
        Me.chkV6.Checked = True
        Me.chkV6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkV6.Location = New System.Drawing.Point(127, 9)
        Me.chkV6.Margin = New System.Windows.Forms.Padding(5, 5, 3, 3)
        Me.chkV6.Name = "chkV6"
        Me.chkV6.Size = New System.Drawing.Size(30, 20)
        Me.chkV6.TabIndex = 16
        Me.chkV6.Values.Text = "6"
        '
        'chkV5
        '
        Me.chkV5.Checked = True
        Me.chkV5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkV5.Location = New System.Drawing.Point(89, 9)
        Me.chkV5.Margin = New System.Windows.Forms.Padding(5, 5, 3, 3)
        Me.chkV5.Name = "chkV5"
        Me.chkV5.Size = New System.Drawing.Size(30, 20)
        Me.chkV5.TabIndex = 15
        Me.chkV5.Values.Text = "5"
        '
        'chkV4
        '
        Me.chkV4.Checked = True
        Me.chkV4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkV4.Location = New System.Drawing.Point(51, 9)
        Me.chkV4.Margin = New System.Windows.Forms.Padding(5, 5, 3, 3)
        Me.chkV4.Name = "chkV4"
        Me.chkV4.Size = New System.Drawing.Size(30, 20)
        Me.chkV4.TabIndex = 14
        Me.chkV4.Values.Text = "4"
        '
        'chkSecurePassive
        '
        Me.chkSecurePassive.Enabled = False
        Me.chkSecurePassive.Location = New System.Drawing.Point(110, 56)
        Me.chkSecurePassive.Name = "chkSecurePassive"
        Me.chkSecurePassive.Size = New System.Drawing.Size(102, 20)
        Me.chkSecurePassive.TabIndex = 11
        Me.chkSecurePassive.Values.Text = "Secure Passive"
        '
        'KryptonLabel8
        '
        Me.KryptonLabel8.Location = New System.Drawing.Point(95, 30)
        Me.KryptonLabel8.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel8.Name = "KryptonLabel8"
        Me.KryptonLabel8.Size = New System.Drawing.Size(31, 20)
        Me.KryptonLabel8.TabIndex = 172
        Me.KryptonLabel8.Values.Text = "sec."
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(35, 8)
        Me.KryptonLabel7.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(62, 20)
        Me.KryptonLabel7.TabIndex = 171
        Me.KryptonLabel7.Values.Text = "Timeout :"
        '
        'txtTimeout
        '
        Me.txtTimeout.Location = New System.Drawing.Point(41, 30)
        Me.txtTimeout.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
        Me.txtTimeout.Name = "txtTimeout"
        Me.txtTimeout.Size = New System.Drawing.Size(52, 20)
        Me.txtTimeout.TabIndex = 9
        Me.txtTimeout.Text = "30"
        Me.txtTimeout.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'picTimeout
        '
        Me.picTimeout.BackColor = System.Drawing.Color.Transparent
        Me.picTimeout.Image = My.Resources.Resources.pin_blue
        Me.picTimeout.Location = New System.Drawing.Point(19, 32)
        Me.picTimeout.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picTimeout.Name = "picTimeout"
        Me.picTimeout.Size = New System.Drawing.Size(16, 16)
        Me.picTimeout.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTimeout.TabIndex = 169
        Me.picTimeout.TabStop = False
        '
        'chkPassive
        '
        Me.chkPassive.Location = New System.Drawing.Point(41, 56)
        Me.chkPassive.Name = "chkPassive"
        Me.chkPassive.Size = New System.Drawing.Size(63, 20)
        Me.chkPassive.TabIndex = 10
        Me.chkPassive.Values.Text = "Passive"
        '
        'pageProxy
        '
        Me.pageProxy.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageProxy.Controls.Add(Me.lblProxyPassword)
        Me.pageProxy.Controls.Add(Me.txtProxyPassword)
        Me.pageProxy.Controls.Add(Me.picProxyPassword)
        Me.pageProxy.Controls.Add(Me.lblProxyUsername)
        Me.pageProxy.Controls.Add(Me.txtProxyUsername)
        Me.pageProxy.Controls.Add(Me.picProxyUsername)
        Me.pageProxy.Controls.Add(Me.lblProxyPort)
        Me.pageProxy.Controls.Add(Me.txtProxyPort)
        Me.pageProxy.Controls.Add(Me.picProxyPort)
        Me.pageProxy.Controls.Add(Me.lblProxyHost)
        Me.pageProxy.Controls.Add(Me.txtProxyHost)
        Me.pageProxy.Controls.Add(Me.picProxyHost)
        Me.pageProxy.Controls.Add(Me.cmbProxyType)
        Me.pageProxy.Controls.Add(Me.KryptonLabel15)
        Me.pageProxy.Flags = 65535
        Me.pageProxy.ImageSmall = CType(resources.GetObject("pageProxy.ImageSmall"), System.Drawing.Image)
        Me.pageProxy.LastVisibleSet = True
        Me.pageProxy.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageProxy.Name = "pageProxy"
        Me.pageProxy.Size = New System.Drawing.Size(414, 215)
        Me.pageProxy.Text = "Proxy"
        Me.pageProxy.ToolTipTitle = "Page ToolTip"
        Me.pageProxy.UniqueName = "871C5E47226E4879871C5E47226E4879"
        '
        'lblProxyPassword
        '
        Me.lblProxyPassword.Location = New System.Drawing.Point(27, 160)
        Me.lblProxyPassword.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.lblProxyPassword.Name = "lblProxyPassword"
        Me.lblProxyPassword.Size = New System.Drawing.Size(68, 20)
        Me.lblProxyPassword.TabIndex = 148
        Me.lblProxyPassword.Values.Text = "Password :"
        '
        'txtProxyPassword
        '
        Me.txtProxyPassword.Location = New System.Drawing.Point(31, 182)
        Me.txtProxyPassword.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
        Me.txtProxyPassword.Name = "txtProxyPassword"
        Me.txtProxyPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtProxyPassword.Size = New System.Drawing.Size(235, 20)
        Me.txtProxyPassword.TabIndex = 16
        Me.txtProxyPassword.UseSystemPasswordChar = True
        '
        'picProxyPassword
        '
        Me.picProxyPassword.BackColor = System.Drawing.Color.Transparent
        Me.picProxyPassword.Image = My.Resources.Resources.pin_blue
        Me.picProxyPassword.Location = New System.Drawing.Point(9, 184)
        Me.picProxyPassword.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picProxyPassword.Name = "picProxyPassword"
        Me.picProxyPassword.Size = New System.Drawing.Size(16, 16)
        Me.picProxyPassword.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picProxyPassword.TabIndex = 146
        Me.picProxyPassword.TabStop = False
        '
        'lblProxyUsername
        '
        Me.lblProxyUsername.Location = New System.Drawing.Point(27, 110)
        Me.lblProxyUsername.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.lblProxyUsername.Name = "lblProxyUsername"
        Me.lblProxyUsername.Size = New System.Drawing.Size(71, 20)
        Me.lblProxyUsername.TabIndex = 145
        Me.lblProxyUsername.Values.Text = "Username :"
        '
        'txtProxyUsername
        '
        Me.txtProxyUsername.Location = New System.Drawing.Point(31, 132)
        Me.txtProxyUsername.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
        Me.txtProxyUsername.Name = "txtProxyUsername"
        Me.txtProxyUsername.Size = New System.Drawing.Size(235, 20)
        Me.txtProxyUsername.TabIndex = 15
        '
        'picProxyUsername
        '
        Me.picProxyUsername.BackColor = System.Drawing.Color.Transparent
        Me.picProxyUsername.Image = My.Resources.Resources.pin_blue
        Me.picProxyUsername.Location = New System.Drawing.Point(9, 134)
        Me.picProxyUsername.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picProxyUsername.Name = "picProxyUsername"
        Me.picProxyUsername.Size = New System.Drawing.Size(16, 16)
        Me.picProxyUsername.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picProxyUsername.TabIndex = 143
        Me.picProxyUsername.TabStop = False
        '
        'lblProxyPort
        '
        Me.lblProxyPort.Location = New System.Drawing.Point(291, 60)
        Me.lblProxyPort.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.lblProxyPort.Name = "lblProxyPort"
        Me.lblProxyPort.Size = New System.Drawing.Size(39, 20)
        Me.lblProxyPort.TabIndex = 142
        Me.lblProxyPort.Values.Text = "Port :"
        '
        'txtProxyPort
        '
        Me.txtProxyPort.Location = New System.Drawing.Point(296, 82)
        Me.txtProxyPort.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
        Me.txtProxyPort.Name = "txtProxyPort"
        Me.txtProxyPort.Size = New System.Drawing.Size(68, 20)
        Me.txtProxyPort.TabIndex = 14
        Me.txtProxyPort.Text = "1080"
        '
        'picProxyPort
        '
        Me.picProxyPort.BackColor = System.Drawing.Color.Transparent
        Me.picProxyPort.Image = My.Resources.Resources.pin_blue
        Me.picProxyPort.Location = New System.Drawing.Point(274, 84)
        Me.picProxyPort.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picProxyPort.Name = "picProxyPort"
        Me.picProxyPort.Size = New System.Drawing.Size(16, 16)
        Me.picProxyPort.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picProxyPort.TabIndex = 140
        Me.picProxyPort.TabStop = False
        '
        'lblProxyHost
        '
        Me.lblProxyHost.Location = New System.Drawing.Point(26, 60)
        Me.lblProxyHost.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.lblProxyHost.Name = "lblProxyHost"
        Me.lblProxyHost.Size = New System.Drawing.Size(42, 20)
        Me.lblProxyHost.TabIndex = 139
        Me.lblProxyHost.Values.Text = "Host :"
        '
        'txtProxyHost
        '
        Me.txtProxyHost.Location = New System.Drawing.Point(31, 82)
        Me.txtProxyHost.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
        Me.txtProxyHost.Name = "txtProxyHost"
        Me.txtProxyHost.Size = New System.Drawing.Size(235, 20)
        Me.txtProxyHost.TabIndex = 13
        '
        'picProxyHost
        '
        Me.picProxyHost.BackColor = System.Drawing.Color.Transparent
        Me.picProxyHost.Image = My.Resources.Resources.pin_blue
        Me.picProxyHost.Location = New System.Drawing.Point(9, 84)
        Me.picProxyHost.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picProxyHost.Name = "picProxyHost"
        Me.picProxyHost.Size = New System.Drawing.Size(16, 16)
        Me.picProxyHost.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picProxyHost.TabIndex = 137
        Me.picProxyHost.TabStop = False
        '
        'cmbProxyType
        '
        Me.cmbProxyType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbProxyType.DropDownWidth = 109
        Me.cmbProxyType.Items.AddRange(New Object() {"None", "Socks V4", "Socks V5", "SITE Hostname", "USER", "OPEN", "Pipe", "HTTP Connect"})
        Me.cmbProxyType.Location = New System.Drawing.Point(31, 31)
        Me.cmbProxyType.Margin = New System.Windows.Forms.Padding(10, 3, 10, 3)
        Me.cmbProxyType.Name = "cmbProxyType"
        Me.cmbProxyType.Size = New System.Drawing.Size(144, 21)
        Me.cmbProxyType.TabIndex = 12
        '
        'KryptonLabel15
        '
        Me.KryptonLabel15.Location = New System.Drawing.Point(26, 10)
        Me.KryptonLabel15.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel15.Name = "KryptonLabel15"
        Me.KryptonLabel15.Size = New System.Drawing.Size(76, 20)
        Me.KryptonLabel15.TabIndex = 135
        Me.KryptonLabel15.Values.Text = "Proxy Type :"
        '
        'pageSecurity
        '
        Me.pageSecurity.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageSecurity.Controls.Add(Me.cmbSecurity)
        Me.pageSecurity.Controls.Add(Me.chkEncryptData)
        Me.pageSecurity.Controls.Add(Me.panelSecurity)
        Me.pageSecurity.Controls.Add(Me.KryptonLabel9)
        Me.pageSecurity.Flags = 65534
        Me.pageSecurity.ImageSmall = CType(resources.GetObject("pageSecurity.ImageSmall"), System.Drawing.Image)
        Me.pageSecurity.LastVisibleSet = True
        Me.pageSecurity.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageSecurity.Name = "pageSecurity"
        Me.pageSecurity.Size = New System.Drawing.Size(414, 215)
        Me.pageSecurity.Text = "Security"
        Me.pageSecurity.ToolTipTitle = "Page ToolTip"
        Me.pageSecurity.UniqueName = "2F015ABD05D444F872B205EBD1183C40"
        '
        'cmbSecurity
        '
        Me.cmbSecurity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSecurity.DropDownWidth = 109
        Me.cmbSecurity.Location = New System.Drawing.Point(23, 31)
        Me.cmbSecurity.Margin = New System.Windows.Forms.Padding(10, 3, 10, 3)
        Me.cmbSecurity.Name = "cmbSecurity"
        Me.cmbSecurity.Size = New System.Drawing.Size(144, 21)
        Me.cmbSecurity.TabIndex = 122
        '
        'chkEncryptData
        '
        Me.chkEncryptData.Location = New System.Drawing.Point(180, 31)
        Me.chkEncryptData.Name = "chkEncryptData"
        Me.chkEncryptData.Size = New System.Drawing.Size(93, 20)
        Me.chkEncryptData.TabIndex = 123
        Me.chkEncryptData.Values.Text = "Encrypt Data"
        '
        'panelSecurity
        '
        Me.panelSecurity.Controls.Add(Me.optLocalMachine)
        Me.panelSecurity.Controls.Add(Me.optCurrentUser)
        Me.panelSecurity.Controls.Add(Me.KryptonLabel10)
        Me.panelSecurity.Controls.Add(Me.cmdSelectCertificate)
        Me.panelSecurity.Controls.Add(Me.chkCheckCertificateRevocation)
        Me.panelSecurity.Controls.Add(Me.txtCertificate)
        Me.panelSecurity.Controls.Add(Me.chkIgnoreName)
        Me.panelSecurity.Controls.Add(Me.KryptonLabel16)
        Me.panelSecurity.Enabled = False
        Me.panelSecurity.Location = New System.Drawing.Point(5, 69)
        Me.panelSecurity.Name = "panelSecurity"
        Me.panelSecurity.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.panelSecurity.Size = New System.Drawing.Size(406, 139)
        Me.panelSecurity.TabIndex = 148
        '
        'optLocalMachine
        '
        Me.optLocalMachine.Location = New System.Drawing.Point(221, 83)
        Me.optLocalMachine.Name = "optLocalMachine"
        Me.optLocalMachine.Size = New System.Drawing.Size(100, 20)
        Me.optLocalMachine.TabIndex = 128
        Me.optLocalMachine.Values.Text = "Local Machine"
        '
        'optCurrentUser
        '
        Me.optCurrentUser.Checked = True
        Me.optCurrentUser.Location = New System.Drawing.Point(221, 62)
        Me.optCurrentUser.Name = "optCurrentUser"
        Me.optCurrentUser.Size = New System.Drawing.Size(91, 20)
        Me.optCurrentUser.TabIndex = 127
        Me.optCurrentUser.Values.Text = "Current User"
        '
        'KryptonLabel10
        '
        Me.KryptonLabel10.Location = New System.Drawing.Point(12, 10)
        Me.KryptonLabel10.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel10.Name = "KryptonLabel10"
        Me.KryptonLabel10.Size = New System.Drawing.Size(151, 20)
        Me.KryptonLabel10.TabIndex = 121
        Me.KryptonLabel10.Values.Text = "Server Certificate Checks :"
        '
        'cmdSelectCertificate
        '
        Me.cmdSelectCertificate.Location = New System.Drawing.Point(221, 109)
        Me.cmdSelectCertificate.Margin = New System.Windows.Forms.Padding(3, 3, 15, 3)
        Me.cmdSelectCertificate.Name = "cmdSelectCertificate"
        Me.cmdSelectCertificate.Size = New System.Drawing.Size(113, 25)
        Me.cmdSelectCertificate.TabIndex = 129
        Me.cmdSelectCertificate.Values.Text = "Select Certificate"
        '
        'chkCheckCertificateRevocation
        '
        Me.chkCheckCertificateRevocation.Location = New System.Drawing.Point(18, 62)
        Me.chkCheckCertificateRevocation.Name = "chkCheckCertificateRevocation"
        Me.chkCheckCertificateRevocation.Size = New System.Drawing.Size(179, 20)
        Me.chkCheckCertificateRevocation.TabIndex = 125
        Me.chkCheckCertificateRevocation.Values.Text = "Check Certificate Revocation"
        '
        'txtCertificate
        '
        Me.txtCertificate.Location = New System.Drawing.Point(221, 36)
        Me.txtCertificate.Margin = New System.Windows.Forms.Padding(3, 10, 5, 3)
        Me.txtCertificate.Name = "txtCertificate"
        Me.txtCertificate.Size = New System.Drawing.Size(180, 20)
        Me.txtCertificate.TabIndex = 126
        '
        'chkIgnoreName
        '
        Me.chkIgnoreName.Location = New System.Drawing.Point(18, 36)
        Me.chkIgnoreName.Name = "chkIgnoreName"
        Me.chkIgnoreName.Size = New System.Drawing.Size(95, 20)
        Me.chkIgnoreName.TabIndex = 124
        Me.chkIgnoreName.Values.Text = "Ignore Name"
        '
        'KryptonLabel16
        '
        Me.KryptonLabel16.Location = New System.Drawing.Point(143, 36)
        Me.KryptonLabel16.Name = "KryptonLabel16"
        Me.KryptonLabel16.Size = New System.Drawing.Size(72, 20)
        Me.KryptonLabel16.TabIndex = 138
        Me.KryptonLabel16.Values.Text = "Certificate :"
        '
        'KryptonLabel9
        '
        Me.KryptonLabel9.Location = New System.Drawing.Point(19, 10)
        Me.KryptonLabel9.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel9.Name = "KryptonLabel9"
        Me.KryptonLabel9.Size = New System.Drawing.Size(95, 20)
        Me.KryptonLabel9.TabIndex = 121
        Me.KryptonLabel9.Values.Text = "Security Mode :"
        '
        'pageSecuritySFTP
        '
        Me.pageSecuritySFTP.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageSecuritySFTP.Controls.Add(Me.KryptonNavigator1)
        Me.pageSecuritySFTP.Flags = 65534
        Me.pageSecuritySFTP.ImageSmall = CType(resources.GetObject("pageSecuritySFTP.ImageSmall"), System.Drawing.Image)
        Me.pageSecuritySFTP.LastVisibleSet = True
        Me.pageSecuritySFTP.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageSecuritySFTP.Name = "pageSecuritySFTP"
        Me.pageSecuritySFTP.Size = New System.Drawing.Size(414, 215)
        Me.pageSecuritySFTP.Text = "Security"
        Me.pageSecuritySFTP.ToolTipTitle = "Page ToolTip"
        Me.pageSecuritySFTP.UniqueName = "16E66A1BC9D14DE4E2A1351F283AD510"
        '
        'KryptonNavigator1
        '
        Me.KryptonNavigator1.AllowPageReorder = False
        Me.KryptonNavigator1.Bar.ItemSizing = ComponentFactory.Krypton.Navigator.BarItemSizing.SameWidthAndHeight
        Me.KryptonNavigator1.Bar.TabBorderStyle = ComponentFactory.Krypton.Toolkit.TabBorderStyle.SlantEqualFar
        Me.KryptonNavigator1.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.KryptonNavigator1.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.KryptonNavigator1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonNavigator1.Location = New System.Drawing.Point(0, 0)
        Me.KryptonNavigator1.Name = "KryptonNavigator1"
        Me.KryptonNavigator1.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage1, Me.KryptonPage2, Me.KryptonPage3, Me.KryptonPage4, Me.KryptonPage6})
        Me.KryptonNavigator1.SelectedIndex = 0
        Me.KryptonNavigator1.Size = New System.Drawing.Size(414, 215)
        Me.KryptonNavigator1.TabIndex = 163
        Me.KryptonNavigator1.Text = "KryptonNavigator1"
        '
        'KryptonPage1
        '
        Me.KryptonPage1.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage1.Controls.Add(Me.chkAutoAdjustCiphers)
        Me.KryptonPage1.Controls.Add(Me.cmbAuthenticationType)
        Me.KryptonPage1.Controls.Add(Me.KryptonLabel6)
        Me.KryptonPage1.Controls.Add(Me.cmdGenerateKeypair)
        Me.KryptonPage1.Controls.Add(Me.txtPassphrase)
        Me.KryptonPage1.Controls.Add(Me.picPrivateKeyFile)
        Me.KryptonPage1.Controls.Add(Me.picPassphrase)
        Me.KryptonPage1.Controls.Add(Me.cmdBrowsePrivateKeyFile)
        Me.KryptonPage1.Controls.Add(Me.lblP2)
        Me.KryptonPage1.Controls.Add(Me.txtPrivateKeyFile)
        Me.KryptonPage1.Controls.Add(Me.lblP1)
        Me.KryptonPage1.Flags = 65534
        Me.KryptonPage1.LastVisibleSet = True
        Me.KryptonPage1.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage1.Name = "KryptonPage1"
        Me.KryptonPage1.Size = New System.Drawing.Size(412, 189)
        Me.KryptonPage1.Text = "Authentication"
        Me.KryptonPage1.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage1.UniqueName = "41C824A69D3D4872A281048E2628C460"
        '
        'chkAutoAdjustCiphers
        '
        Me.chkAutoAdjustCiphers.Location = New System.Drawing.Point(13, 161)
        Me.chkAutoAdjustCiphers.Name = "chkAutoAdjustCiphers"
        Me.chkAutoAdjustCiphers.Size = New System.Drawing.Size(125, 20)
        Me.chkAutoAdjustCiphers.TabIndex = 163
        Me.chkAutoAdjustCiphers.Values.Text = "AutoAdjustCiphers"
        '
        'cmbAuthenticationType
        '
        Me.cmbAuthenticationType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAuthenticationType.DropDownWidth = 121
        Me.cmbAuthenticationType.Items.AddRange(New Object() {"PASSWORD", "PUBLICKEY"})
        Me.cmbAuthenticationType.Location = New System.Drawing.Point(13, 29)
        Me.cmbAuthenticationType.Name = "cmbAuthenticationType"
        Me.cmbAuthenticationType.Size = New System.Drawing.Size(131, 21)
        Me.cmbAuthenticationType.TabIndex = 153
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.Location = New System.Drawing.Point(10, 8)
        Me.KryptonLabel6.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(126, 20)
        Me.KryptonLabel6.TabIndex = 161
        Me.KryptonLabel6.Values.Text = "Authentication Type :"
        '
        'cmdGenerateKeypair
        '
        Me.cmdGenerateKeypair.Location = New System.Drawing.Point(301, 11)
        Me.cmdGenerateKeypair.Name = "cmdGenerateKeypair"
        Me.cmdGenerateKeypair.Size = New System.Drawing.Size(104, 28)
        Me.cmdGenerateKeypair.TabIndex = 162
        Me.cmdGenerateKeypair.Values.Image = CType(resources.GetObject("cmdGenerateKeypair.Values.Image"), System.Drawing.Image)
        Me.cmdGenerateKeypair.Values.Text = "Generate Key"
        '
        'txtPassphrase
        '
        Me.txtPassphrase.Location = New System.Drawing.Point(13, 134)
        Me.txtPassphrase.Margin = New System.Windows.Forms.Padding(3, 10, 15, 3)
        Me.txtPassphrase.Name = "txtPassphrase"
        Me.txtPassphrase.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtPassphrase.Size = New System.Drawing.Size(338, 20)
        Me.txtPassphrase.TabIndex = 156
        Me.txtPassphrase.UseSystemPasswordChar = True
        '
        'picPrivateKeyFile
        '
        Me.picPrivateKeyFile.BackColor = System.Drawing.Color.Transparent
        Me.picPrivateKeyFile.Image = My.Resources.Resources.pin_blue
        Me.picPrivateKeyFile.Location = New System.Drawing.Point(-16, 89)
        Me.picPrivateKeyFile.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPrivateKeyFile.Name = "picPrivateKeyFile"
        Me.picPrivateKeyFile.Size = New System.Drawing.Size(16, 16)
        Me.picPrivateKeyFile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPrivateKeyFile.TabIndex = 157
        Me.picPrivateKeyFile.TabStop = False
        '
        'picPassphrase
        '
        Me.picPassphrase.BackColor = System.Drawing.Color.Transparent
        Me.picPassphrase.Image = My.Resources.Resources.pin_blue
        Me.picPassphrase.Location = New System.Drawing.Point(-16, 136)
        Me.picPassphrase.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPassphrase.Name = "picPassphrase"
        Me.picPassphrase.Size = New System.Drawing.Size(16, 16)
        Me.picPassphrase.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPassphrase.TabIndex = 159
        Me.picPassphrase.TabStop = False
        '
        'cmdBrowsePrivateKeyFile
        '
        Me.cmdBrowsePrivateKeyFile.AutoSize = True
        Me.cmdBrowsePrivateKeyFile.Location = New System.Drawing.Point(357, 83)
        Me.cmdBrowsePrivateKeyFile.Margin = New System.Windows.Forms.Padding(3, 3, 15, 3)
        Me.cmdBrowsePrivateKeyFile.Name = "cmdBrowsePrivateKeyFile"
        Me.cmdBrowsePrivateKeyFile.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowsePrivateKeyFile.TabIndex = 155
        Me.cmdBrowsePrivateKeyFile.Values.Image = CType(resources.GetObject("cmdBrowsePrivateKeyFile.Values.Image"), System.Drawing.Image)
        Me.cmdBrowsePrivateKeyFile.Values.Text = ""
        '
        'lblP2
        '
        Me.lblP2.Location = New System.Drawing.Point(9, 112)
        Me.lblP2.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.lblP2.Name = "lblP2"
        Me.lblP2.Size = New System.Drawing.Size(77, 20)
        Me.lblP2.TabIndex = 160
        Me.lblP2.Values.Text = "Passphrase :"
        '
        'txtPrivateKeyFile
        '
        Me.txtPrivateKeyFile.Location = New System.Drawing.Point(13, 87)
        Me.txtPrivateKeyFile.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtPrivateKeyFile.Name = "txtPrivateKeyFile"
        Me.txtPrivateKeyFile.Size = New System.Drawing.Size(338, 20)
        Me.txtPrivateKeyFile.TabIndex = 154
        '
        'lblP1
        '
        Me.lblP1.Location = New System.Drawing.Point(9, 65)
        Me.lblP1.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.lblP1.Name = "lblP1"
        Me.lblP1.Size = New System.Drawing.Size(259, 20)
        Me.lblP1.TabIndex = 158
        Me.lblP1.Values.Text = "Private key file for PUBLICKEY authentication :"
        '
        'KryptonPage2
        '
        Me.KryptonPage2.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage2.Controls.Add(Me.cmdToggleKEX)
        Me.KryptonPage2.Controls.Add(Me.cmdDefaultKEX)
        Me.KryptonPage2.Controls.Add(Me.chkKEX)
        Me.KryptonPage2.Controls.Add(Me.KryptonLabel13)
        Me.KryptonPage2.Flags = 65534
        Me.KryptonPage2.LastVisibleSet = True
        Me.KryptonPage2.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage2.Name = "KryptonPage2"
        Me.KryptonPage2.Size = New System.Drawing.Size(412, 189)
        Me.KryptonPage2.Text = "Key Exchange"
        Me.KryptonPage2.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage2.UniqueName = "9F88C516EE234CF72D9D5C1924E8358B"
        '
        'cmdToggleKEX
        '
        Me.cmdToggleKEX.Location = New System.Drawing.Point(286, 34)
        Me.cmdToggleKEX.Name = "cmdToggleKEX"
        Me.cmdToggleKEX.Size = New System.Drawing.Size(90, 25)
        Me.cmdToggleKEX.TabIndex = 7
        Me.cmdToggleKEX.Values.Text = "Toggle All"
        '
        'cmdDefaultKEX
        '
        Me.cmdDefaultKEX.Location = New System.Drawing.Point(286, 147)
        Me.cmdDefaultKEX.Name = "cmdDefaultKEX"
        Me.cmdDefaultKEX.Size = New System.Drawing.Size(90, 25)
        Me.cmdDefaultKEX.TabIndex = 6
        Me.cmdDefaultKEX.Values.Text = "Default"
        '
        'chkKEX
        '
        Me.chkKEX.Location = New System.Drawing.Point(18, 34)
        Me.chkKEX.Name = "chkKEX"
        Me.chkKEX.Size = New System.Drawing.Size(260, 138)
        Me.chkKEX.TabIndex = 5
        '
        'KryptonLabel13
        '
        Me.KryptonLabel13.Dock = System.Windows.Forms.DockStyle.Top
        Me.KryptonLabel13.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.TitlePanel
        Me.KryptonLabel13.Location = New System.Drawing.Point(0, 0)
        Me.KryptonLabel13.Name = "KryptonLabel13"
        Me.KryptonLabel13.Size = New System.Drawing.Size(412, 26)
        Me.KryptonLabel13.TabIndex = 4
        Me.KryptonLabel13.Values.Text = "Key Exchange Algorithms"
        '
        'KryptonPage3
        '
        Me.KryptonPage3.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage3.Controls.Add(Me.cmdToggleENC)
        Me.KryptonPage3.Controls.Add(Me.cmdDefaultEnc)
        Me.KryptonPage3.Controls.Add(Me.chkEnc)
        Me.KryptonPage3.Controls.Add(Me.KryptonLabel14)
        Me.KryptonPage3.Flags = 65534
        Me.KryptonPage3.LastVisibleSet = True
        Me.KryptonPage3.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage3.Name = "KryptonPage3"
        Me.KryptonPage3.Size = New System.Drawing.Size(412, 189)
        Me.KryptonPage3.Text = "Encryption"
        Me.KryptonPage3.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage3.UniqueName = "113EDCD407004D1D538EAC3B2C36FC7E"
        '
        'cmdToggleENC
        '
        Me.cmdToggleENC.Location = New System.Drawing.Point(286, 34)
        Me.cmdToggleENC.Name = "cmdToggleENC"
        Me.cmdToggleENC.Size = New System.Drawing.Size(90, 25)
        Me.cmdToggleENC.TabIndex = 161
        Me.cmdToggleENC.Values.Text = "Toggle All"
        '
        'cmdDefaultEnc
        '
        Me.cmdDefaultEnc.Location = New System.Drawing.Point(286, 147)
        Me.cmdDefaultEnc.Name = "cmdDefaultEnc"
        Me.cmdDefaultEnc.Size = New System.Drawing.Size(90, 25)
        Me.cmdDefaultEnc.TabIndex = 160
        Me.cmdDefaultEnc.Values.Text = "Default"
        '
        'chkEnc
        '
        Me.chkEnc.Location = New System.Drawing.Point(18, 34)
        Me.chkEnc.Name = "chkEnc"
        Me.chkEnc.Size = New System.Drawing.Size(260, 138)
        Me.chkEnc.TabIndex = 159
        '
        'KryptonLabel14
        '
        Me.KryptonLabel14.Dock = System.Windows.Forms.DockStyle.Top
        Me.KryptonLabel14.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.TitlePanel
        Me.KryptonLabel14.Location = New System.Drawing.Point(0, 0)
        Me.KryptonLabel14.Name = "KryptonLabel14"
        Me.KryptonLabel14.Size = New System.Drawing.Size(412, 26)
        Me.KryptonLabel14.TabIndex = 158
        Me.KryptonLabel14.Values.Text = "Encryption Algorithms"
        '
        'KryptonPage4
        '
        Me.KryptonPage4.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage4.Controls.Add(Me.cmdToggleMAC)
        Me.KryptonPage4.Controls.Add(Me.cmdDefaultMAC)
        Me.KryptonPage4.Controls.Add(Me.chkMAC)
        Me.KryptonPage4.Controls.Add(Me.KryptonLabel17)
        Me.KryptonPage4.Flags = 65534
        Me.KryptonPage4.LastVisibleSet = True
        Me.KryptonPage4.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage4.Name = "KryptonPage4"
        Me.KryptonPage4.Size = New System.Drawing.Size(412, 189)
        Me.KryptonPage4.Text = "MAC"
        Me.KryptonPage4.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage4.UniqueName = "491D24252E5D4E0532942BCA686318C7"
        '
        'cmdToggleMAC
        '
        Me.cmdToggleMAC.Location = New System.Drawing.Point(286, 34)
        Me.cmdToggleMAC.Name = "cmdToggleMAC"
        Me.cmdToggleMAC.Size = New System.Drawing.Size(90, 25)
        Me.cmdToggleMAC.TabIndex = 163
        Me.cmdToggleMAC.Values.Text = "Toggle All"
        '
        'cmdDefaultMAC
        '
        Me.cmdDefaultMAC.Location = New System.Drawing.Point(286, 147)
        Me.cmdDefaultMAC.Name = "cmdDefaultMAC"
        Me.cmdDefaultMAC.Size = New System.Drawing.Size(90, 25)
        Me.cmdDefaultMAC.TabIndex = 162
        Me.cmdDefaultMAC.Values.Text = "Default"
        '
        'chkMAC
        '
        Me.chkMAC.Location = New System.Drawing.Point(18, 34)
        Me.chkMAC.Name = "chkMAC"
        Me.chkMAC.Size = New System.Drawing.Size(260, 138)
        Me.chkMAC.TabIndex = 161
        '
        'KryptonLabel17
        '
        Me.KryptonLabel17.Dock = System.Windows.Forms.DockStyle.Top
        Me.KryptonLabel17.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.TitlePanel
        Me.KryptonLabel17.Location = New System.Drawing.Point(0, 0)
        Me.KryptonLabel17.Name = "KryptonLabel17"
        Me.KryptonLabel17.Size = New System.Drawing.Size(412, 26)
        Me.KryptonLabel17.TabIndex = 160
        Me.KryptonLabel17.Values.Text = "MAC Algorithms"
        '
        'KryptonPage6
        '
        Me.KryptonPage6.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage6.Controls.Add(Me.cmdTogglePK)
        Me.KryptonPage6.Controls.Add(Me.cmdDefaultPK)
        Me.KryptonPage6.Controls.Add(Me.chkPK)
        Me.KryptonPage6.Controls.Add(Me.KryptonLabel18)
        Me.KryptonPage6.Flags = 65534
        Me.KryptonPage6.LastVisibleSet = True
        Me.KryptonPage6.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage6.Name = "KryptonPage6"
        Me.KryptonPage6.Size = New System.Drawing.Size(412, 189)
        Me.KryptonPage6.Text = "Public Key"
        Me.KryptonPage6.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage6.UniqueName = "B1E4E539E4B64AD82281E50A0B030F2E"
        '
        'cmdTogglePK
        '
        Me.cmdTogglePK.Location = New System.Drawing.Point(286, 34)
        Me.cmdTogglePK.Name = "cmdTogglePK"
        Me.cmdTogglePK.Size = New System.Drawing.Size(90, 25)
        Me.cmdTogglePK.TabIndex = 165
        Me.cmdTogglePK.Values.Text = "Toggle All"
        '
        'cmdDefaultPK
        '
        Me.cmdDefaultPK.Location = New System.Drawing.Point(286, 147)
        Me.cmdDefaultPK.Name = "cmdDefaultPK"
        Me.cmdDefaultPK.Size = New System.Drawing.Size(90, 25)
        Me.cmdDefaultPK.TabIndex = 164
        Me.cmdDefaultPK.Values.Text = "Default"
        '
        'chkPK
        '
        Me.chkPK.Location = New System.Drawing.Point(18, 34)
        Me.chkPK.Name = "chkPK"
        Me.chkPK.Size = New System.Drawing.Size(260, 138)
        Me.chkPK.TabIndex = 163
        '
        'KryptonLabel18
        '
        Me.KryptonLabel18.Dock = System.Windows.Forms.DockStyle.Top
        Me.KryptonLabel18.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.TitlePanel
        Me.KryptonLabel18.Location = New System.Drawing.Point(0, 0)
        Me.KryptonLabel18.Name = "KryptonLabel18"
        Me.KryptonLabel18.Size = New System.Drawing.Size(412, 26)
        Me.KryptonLabel18.TabIndex = 162
        Me.KryptonLabel18.Values.Text = "Public Key Algorithms"
        '
        'picHandle
        '
        Me.picHandle.BackColor = System.Drawing.Color.Transparent
        Me.picHandle.Image = My.Resources.Resources.pin_blue
        Me.picHandle.Location = New System.Drawing.Point(132, 21)
        Me.picHandle.Name = "picHandle"
        Me.picHandle.Size = New System.Drawing.Size(16, 16)
        Me.picHandle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picHandle.TabIndex = 168
        Me.picHandle.TabStop = False
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = CType(resources.GetObject("picIcon.Image"), System.Drawing.Image)
        Me.picIcon.Location = New System.Drawing.Point(14, 325)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 166
        Me.picIcon.TabStop = False
        '
        'cmbHandle
        '
        Me.cmbHandle.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbHandle.DropDownWidth = 207
        Me.cmbHandle.Location = New System.Drawing.Point(154, 18)
        Me.cmbHandle.Name = "cmbHandle"
        Me.cmbHandle.Size = New System.Drawing.Size(278, 21)
        Me.cmbHandle.Sorted = True
        Me.cmbHandle.TabIndex = 1
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(52, 332)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(249, 25)
        Me.cmdOk.TabIndex = 17
        Me.cmdOk.Values.Text = "&Ok"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(307, 332)
        Me.cmdCancel.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(125, 25)
        Me.cmdCancel.TabIndex = 18
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandFTPlist
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(442, 369)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandFTPlist"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FTPlist Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.navMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navMain.ResumeLayout(False)
        CType(Me.pageFTPserver, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageFTPserver.ResumeLayout(False)
        Me.pageFTPserver.PerformLayout()
        CType(Me.picPort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUsername, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHostname, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageSource.ResumeLayout(False)
        Me.pageSource.PerformLayout()
        CType(Me.picSearchPattern, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRootPath, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageOptions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageOptions.ResumeLayout(False)
        Me.pageOptions.PerformLayout()
        CType(Me.cmbCharSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.navFTPS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navFTPS.ResumeLayout(False)
        CType(Me.KryptonPage5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage5.ResumeLayout(False)
        Me.KryptonPage5.PerformLayout()
        CType(Me.picTimeout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageProxy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageProxy.ResumeLayout(False)
        Me.pageProxy.PerformLayout()
        CType(Me.picProxyPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picProxyUsername, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picProxyPort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picProxyHost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbProxyType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageSecurity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageSecurity.ResumeLayout(False)
        Me.pageSecurity.PerformLayout()
        CType(Me.cmbSecurity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.panelSecurity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelSecurity.ResumeLayout(False)
        Me.panelSecurity.PerformLayout()
        CType(Me.pageSecuritySFTP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageSecuritySFTP.ResumeLayout(False)
        CType(Me.KryptonNavigator1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonNavigator1.ResumeLayout(False)
        CType(Me.KryptonPage1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage1.ResumeLayout(False)
        Me.KryptonPage1.PerformLayout()
        CType(Me.cmbAuthenticationType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPrivateKeyFile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPassphrase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KryptonPage2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage2.ResumeLayout(False)
        Me.KryptonPage2.PerformLayout()
        CType(Me.KryptonPage3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage3.ResumeLayout(False)
        Me.KryptonPage3.PerformLayout()
        CType(Me.KryptonPage4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage4.ResumeLayout(False)
        Me.KryptonPage4.PerformLayout()
        CType(Me.KryptonPage6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage6.ResumeLayout(False)
        Me.KryptonPage6.PerformLayout()
        CType(Me.picHandle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbHandle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
