Partial Class frmTriggerSetup
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTriggerSetup))
		Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel
		Me.cmdTest = New ComponentFactory.Krypton.Toolkit.KryptonButton
		Me.sbStatus = New System.Windows.Forms.StatusStrip
		Me.txtStatusInfo = New System.Windows.Forms.ToolStripStatusLabel
		Me.picIcon = New System.Windows.Forms.PictureBox
		Me.PictureBox2 = New System.Windows.Forms.PictureBox
		Me.PictureBox1 = New System.Windows.Forms.PictureBox
		Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton
		Me.navMain = New ComponentFactory.Krypton.Navigator.KryptonNavigator
		Me.pageFTPserver = New ComponentFactory.Krypton.Navigator.KryptonPage
		Me.lblHotfolder = New ComponentFactory.Krypton.Toolkit.KryptonLabel
		Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel
		Me.optSFTP = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton
		Me.optFTP = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton
		Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel
		Me.txtPort = New ComponentFactory.Krypton.Toolkit.KryptonTextBox
		Me.picPort = New System.Windows.Forms.PictureBox
		Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel
		Me.txtPassword = New ComponentFactory.Krypton.Toolkit.KryptonTextBox
		Me.picPassword = New System.Windows.Forms.PictureBox
		Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel
		Me.txtUsername = New ComponentFactory.Krypton.Toolkit.KryptonTextBox
		Me.picUsername = New System.Windows.Forms.PictureBox
		Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel
		Me.txtHostname = New ComponentFactory.Krypton.Toolkit.KryptonTextBox
		Me.picHostname = New System.Windows.Forms.PictureBox
		Me.pageSource = New ComponentFactory.Krypton.Navigator.KryptonPage
		Me.chkIncludeSubdir = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
		Me.KryptonLabel12 = New ComponentFactory.Krypton.Toolkit.KryptonLabel
		Me.txtSearchPattern = New ComponentFactory.Krypton.Toolkit.KryptonTextBox
		Me.picSearchPattern = New System.Windows.Forms.PictureBox
		Me.KryptonLabel11 = New ComponentFactory.Krypton.Toolkit.KryptonLabel
		Me.txtRootPath = New ComponentFactory.Krypton.Toolkit.KryptonTextBox
		Me.picRootPath = New System.Windows.Forms.PictureBox
		Me.pageOptions = New ComponentFactory.Krypton.Navigator.KryptonPage
		Me.picEncoding = New System.Windows.Forms.PictureBox
		Me.groupSortOrder = New ComponentFactory.Krypton.Toolkit.KryptonGroupBox
		Me.optSortBiggestFirst = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton
		Me.optSortZA = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton
		Me.optSortAZ = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton
		Me.optSortSmallesFirst = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton
		Me.optSortNewestFirst = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton
		Me.optSortOldestFirst = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton
		Me.chkAutoAdjust = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
		Me.KryptonLabel21 = New ComponentFactory.Krypton.Toolkit.KryptonLabel
		Me.cmbCharset = New ComponentFactory.Krypton.Toolkit.KryptonComboBox
		Me.chkSecurePassive = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
		Me.navSFTPversions = New ComponentFactory.Krypton.Navigator.KryptonNavigator
		Me.KryptonPage5 = New ComponentFactory.Krypton.Navigator.KryptonPage
		Me.chkV3 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
		Me.chkV6 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
		Me.chkV5 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
		Me.chkV4 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
		Me.cmdBrowseLogfile = New ComponentFactory.Krypton.Toolkit.KryptonButton
		Me.txtLogfile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox
		Me.picLogfile = New System.Windows.Forms.PictureBox
		Me.chkCreateLogfile = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
		Me.KryptonLabel8 = New ComponentFactory.Krypton.Toolkit.KryptonLabel
		Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel
		Me.txtTimeout = New ComponentFactory.Krypton.Toolkit.KryptonTextBox
		Me.picTimeout = New System.Windows.Forms.PictureBox
		Me.chkPassive = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
		Me.panelStableTimer = New System.Windows.Forms.Panel
		Me.picQDstabletimer = New System.Windows.Forms.PictureBox
		Me.chkQuickDownloadCheckStable = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
		Me.lblQDstable = New ComponentFactory.Krypton.Toolkit.KryptonLabel
		Me.txtQDstabletimer = New ComponentFactory.Krypton.Toolkit.KryptonTextBox
		Me.pageSecurity = New ComponentFactory.Krypton.Navigator.KryptonPage
		Me.cmbSecurity = New ComponentFactory.Krypton.Toolkit.KryptonComboBox
		Me.chkEncryptData = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
		Me.cmbSecurityProtocol = New ComponentFactory.Krypton.Toolkit.KryptonComboBox
		Me.KryptonLabel17 = New ComponentFactory.Krypton.Toolkit.KryptonLabel
		Me.panelSecurity = New ComponentFactory.Krypton.Toolkit.KryptonPanel
		Me.optLocalMachine = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton
		Me.optCurrentUser = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton
		Me.KryptonLabel10 = New ComponentFactory.Krypton.Toolkit.KryptonLabel
		Me.cmdSelectCertificate = New ComponentFactory.Krypton.Toolkit.KryptonButton
		Me.chkIgnoreCA = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
		Me.txtCertificate = New ComponentFactory.Krypton.Toolkit.KryptonTextBox
		Me.chkIgnoreName = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
		Me.KryptonLabel16 = New ComponentFactory.Krypton.Toolkit.KryptonLabel
		Me.KryptonLabel9 = New ComponentFactory.Krypton.Toolkit.KryptonLabel
		Me.pageSecuritySFTP = New ComponentFactory.Krypton.Navigator.KryptonPage
		Me.KryptonNavigator1 = New ComponentFactory.Krypton.Navigator.KryptonNavigator
		Me.KryptonPage1 = New ComponentFactory.Krypton.Navigator.KryptonPage
		Me.chkAutoAdjustCiphers = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
		Me.cmbAuthenticationType = New ComponentFactory.Krypton.Toolkit.KryptonComboBox
		Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel
		Me.cmdGenerateKeypair = New ComponentFactory.Krypton.Toolkit.KryptonButton
		Me.txtPassphrase = New ComponentFactory.Krypton.Toolkit.KryptonTextBox
		Me.picPrivateKeyFile = New System.Windows.Forms.PictureBox
		Me.picPassphrase = New System.Windows.Forms.PictureBox
		Me.cmdBrowsePrivateKeyFile = New ComponentFactory.Krypton.Toolkit.KryptonButton
		Me.lblP2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel
		Me.txtPrivateKeyFile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox
		Me.lblP1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel
		Me.KryptonPage2 = New ComponentFactory.Krypton.Navigator.KryptonPage
		Me.cmdToggleKEX = New ComponentFactory.Krypton.Toolkit.KryptonButton
		Me.cmdDefaultKEX = New ComponentFactory.Krypton.Toolkit.KryptonButton
		Me.chkKEX = New ComponentFactory.Krypton.Toolkit.KryptonCheckedListBox
		Me.KryptonLabel13 = New ComponentFactory.Krypton.Toolkit.KryptonLabel
		Me.KryptonPage3 = New ComponentFactory.Krypton.Navigator.KryptonPage
		Me.cmdToggleENC = New ComponentFactory.Krypton.Toolkit.KryptonButton
		Me.cmdDefaultEnc = New ComponentFactory.Krypton.Toolkit.KryptonButton
		Me.chkEnc = New ComponentFactory.Krypton.Toolkit.KryptonCheckedListBox
		Me.KryptonLabel14 = New ComponentFactory.Krypton.Toolkit.KryptonLabel
		Me.KryptonPage4 = New ComponentFactory.Krypton.Navigator.KryptonPage
		Me.cmdToggleMAC = New ComponentFactory.Krypton.Toolkit.KryptonButton
		Me.cmdDefaultMAC = New ComponentFactory.Krypton.Toolkit.KryptonButton
		Me.chkMAC = New ComponentFactory.Krypton.Toolkit.KryptonCheckedListBox
		Me.KryptonLabel18 = New ComponentFactory.Krypton.Toolkit.KryptonLabel
		Me.KryptonPage6 = New ComponentFactory.Krypton.Navigator.KryptonPage
		Me.cmdTogglePK = New ComponentFactory.Krypton.Toolkit.KryptonButton
		Me.cmdDefaultPK = New ComponentFactory.Krypton.Toolkit.KryptonButton
		Me.chkPK = New ComponentFactory.Krypton.Toolkit.KryptonCheckedListBox
		Me.KryptonLabel19 = New ComponentFactory.Krypton.Toolkit.KryptonLabel
		Me.pageProxy = New ComponentFactory.Krypton.Navigator.KryptonPage
		Me.lblProxyPassword = New ComponentFactory.Krypton.Toolkit.KryptonLabel
		Me.txtProxyPassword = New ComponentFactory.Krypton.Toolkit.KryptonTextBox
		Me.picProxyPassword = New System.Windows.Forms.PictureBox
		Me.lblProxyUsername = New ComponentFactory.Krypton.Toolkit.KryptonLabel
		Me.txtProxyUsername = New ComponentFactory.Krypton.Toolkit.KryptonTextBox
		Me.picProxyUsername = New System.Windows.Forms.PictureBox
		Me.lblProxyPort = New ComponentFactory.Krypton.Toolkit.KryptonLabel
		Me.txtProxyPort = New ComponentFactory.Krypton.Toolkit.KryptonTextBox
		Me.picProxyPort = New System.Windows.Forms.PictureBox
		Me.lblProxyHost = New ComponentFactory.Krypton.Toolkit.KryptonLabel
		Me.txtProxyHost = New ComponentFactory.Krypton.Toolkit.KryptonTextBox
		Me.picProxyHost = New System.Windows.Forms.PictureBox
		Me.cmbProxyType = New ComponentFactory.Krypton.Toolkit.KryptonComboBox
		Me.KryptonLabel15 = New ComponentFactory.Krypton.Toolkit.KryptonLabel
		Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton
		Me.chkHotfolderTrigger = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
		Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
		Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
		Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.Ftp1 = New Dart.Ftp.Ftp(Me.components)
		CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.KryptonPanel.SuspendLayout()
		Me.sbStatus.SuspendLayout()
		CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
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
		CType(Me.picEncoding, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.groupSortOrder, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.groupSortOrder.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.groupSortOrder.Panel.SuspendLayout()
		Me.groupSortOrder.SuspendLayout()
		CType(Me.cmbCharset, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.navSFTPversions, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.navSFTPversions.SuspendLayout()
		CType(Me.KryptonPage5, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.KryptonPage5.SuspendLayout()
		CType(Me.picLogfile, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.picTimeout, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.panelStableTimer.SuspendLayout()
		CType(Me.picQDstabletimer, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.pageSecurity, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pageSecurity.SuspendLayout()
		CType(Me.cmbSecurity, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cmbSecurityProtocol, System.ComponentModel.ISupportInitialize).BeginInit()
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
		CType(Me.pageProxy, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pageProxy.SuspendLayout()
		CType(Me.picProxyPassword, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.picProxyUsername, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.picProxyPort, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.picProxyHost, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cmbProxyType, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		Me.KryptonPanel.Controls.Add(Me.cmdTest)
		Me.KryptonPanel.Controls.Add(Me.sbStatus)
		Me.KryptonPanel.Controls.Add(Me.picIcon)
		Me.KryptonPanel.Controls.Add(Me.PictureBox2)
		Me.KryptonPanel.Controls.Add(Me.PictureBox1)
		Me.KryptonPanel.Controls.Add(Me.cmdOk)
		Me.KryptonPanel.Controls.Add(Me.navMain)
		Me.KryptonPanel.Controls.Add(Me.cmdCancel)
		Me.KryptonPanel.Controls.Add(Me.chkHotfolderTrigger)
		Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
		Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
		Me.KryptonPanel.Name = "KryptonPanel"
		Me.KryptonPanel.PanelBackStyle = CType(19, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
		Me.KryptonPanel.Size = New System.Drawing.Size(571, 307)
		Me.KryptonPanel.TabIndex = 0
		Me.cmdTest.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdTest.Location = New System.Drawing.Point(494, 256)
		Me.cmdTest.Name = "cmdTest"
		Me.cmdTest.Size = New System.Drawing.Size(72, 25)
		Me.cmdTest.StateCommon.Content.Image.ImageH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Near
		Me.cmdTest.StateCommon.Content.Padding = New System.Windows.Forms.Padding(5, -1, -1, -1)
		Me.cmdTest.TabIndex = 114
		Me.cmdTest.Values.Image = CType(resources.GetObject("cmdTest.Values.Image"), System.Drawing.Image)
		Me.cmdTest.Values.Text = "&Test"
		Me.sbStatus.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.sbStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtStatusInfo})
		Me.sbStatus.Location = New System.Drawing.Point(0, 285)
		Me.sbStatus.Name = "sbStatus"
		Me.sbStatus.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
		Me.sbStatus.Size = New System.Drawing.Size(571, 22)
		Me.sbStatus.SizingGrip = False
		Me.sbStatus.TabIndex = 116
		Me.sbStatus.Text = "StatusStrip1"
		Me.txtStatusInfo.Name = "txtStatusInfo"
		Me.txtStatusInfo.Size = New System.Drawing.Size(98, 17)
		Me.txtStatusInfo.Text = "Configure trigger"
		Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.picIcon.BackColor = System.Drawing.Color.Transparent
		Me.picIcon.Image = My.Resources.Resources.trigger_ftp_32
		Me.picIcon.Location = New System.Drawing.Point(5, 249)
		Me.picIcon.Name = "picIcon"
		Me.picIcon.Size = New System.Drawing.Size(32, 32)
		Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.picIcon.TabIndex = 112
		Me.picIcon.TabStop = False
		Me.PictureBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
		Me.PictureBox2.Image = My.Resources.Resources.trigger_ftp_481
		Me.PictureBox2.Location = New System.Drawing.Point(287, 249)
		Me.PictureBox2.Name = "PictureBox2"
		Me.PictureBox2.Size = New System.Drawing.Size(48, 48)
		Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.PictureBox2.TabIndex = 113
		Me.PictureBox2.TabStop = False
		Me.PictureBox2.Visible = False
		Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
		Me.PictureBox1.Image = My.Resources.Resources.trigger_ftp_16
		Me.PictureBox1.Location = New System.Drawing.Point(50, 263)
		Me.PictureBox1.Name = "PictureBox1"
		Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
		Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.PictureBox1.TabIndex = 111
		Me.PictureBox1.TabStop = False
		Me.PictureBox1.Visible = False
		Me.cmdOk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
						Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdOk.Location = New System.Drawing.Point(43, 256)
		Me.cmdOk.Name = "cmdOk"
		Me.cmdOk.Size = New System.Drawing.Size(328, 25)
		Me.cmdOk.TabIndex = 102
		Me.cmdOk.Values.Text = "&Ok"
		Me.navMain.AllowPageReorder = False
		Me.navMain.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
						Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.navMain.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
		Me.navMain.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
		Me.navMain.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
		Me.navMain.Group.GroupBorderStyle = CType(24, ComponentFactory.Krypton.Toolkit.PaletteBorderStyle)
		Me.navMain.Location = New System.Drawing.Point(5, 5)
		Me.navMain.Name = "navMain"
		Me.navMain.NavigatorMode = CType(2, ComponentFactory.Krypton.Navigator.NavigatorMode)
		Me.navMain.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.pageFTPserver, Me.pageSource, Me.pageOptions, Me.pageSecurity, Me.pageSecuritySFTP, Me.pageProxy})
		Me.navMain.SelectedIndex = 0
		Me.navMain.Size = New System.Drawing.Size(561, 243)
		Me.navMain.TabIndex = 110
		Me.navMain.Text = "KryptonNavigator1"
		Me.pageFTPserver.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
		Me.pageFTPserver.Controls.Add(Me.lblHotfolder)
		Me.pageFTPserver.Controls.Add(Me.KryptonLabel6)
		Me.pageFTPserver.Controls.Add(Me.optSFTP)
		Me.pageFTPserver.Controls.Add(Me.optFTP)
		Me.pageFTPserver.Controls.Add(Me.KryptonLabel4)
		Me.pageFTPserver.Controls.Add(Me.txtPort)
		Me.pageFTPserver.Controls.Add(Me.picPort)
		Me.pageFTPserver.Controls.Add(Me.KryptonLabel3)
		Me.pageFTPserver.Controls.Add(Me.txtPassword)
		Me.pageFTPserver.Controls.Add(Me.picPassword)
		Me.pageFTPserver.Controls.Add(Me.KryptonLabel2)
		Me.pageFTPserver.Controls.Add(Me.txtUsername)
		Me.pageFTPserver.Controls.Add(Me.picUsername)
		Me.pageFTPserver.Controls.Add(Me.KryptonLabel1)
		Me.pageFTPserver.Controls.Add(Me.txtHostname)
		Me.pageFTPserver.Controls.Add(Me.picHostname)
		Me.pageFTPserver.Flags = 65535
		Me.pageFTPserver.ImageSmall = CType(resources.GetObject("pageFTPserver.ImageSmall"), System.Drawing.Image)
		Me.pageFTPserver.LastVisibleSet = True
		Me.pageFTPserver.MinimumSize = New System.Drawing.Size(50, 50)
		Me.pageFTPserver.Name = "pageFTPserver"
		Me.pageFTPserver.Size = New System.Drawing.Size(557, 212)
		Me.pageFTPserver.Text = "FTP Server"
		Me.pageFTPserver.TextTitle = "FTP Server"
		Me.pageFTPserver.ToolTipTitle = "Page ToolTip"
		Me.pageFTPserver.UniqueName = "91F63D00123C4CDD91F63D00123C4CDD"
		Me.lblHotfolder.LabelStyle = CType(9, ComponentFactory.Krypton.Toolkit.LabelStyle)
		Me.lblHotfolder.Location = New System.Drawing.Point(8, 183)
		Me.lblHotfolder.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
		Me.lblHotfolder.Name = "lblHotfolder"
		Me.lblHotfolder.Size = New System.Drawing.Size(271, 22)
		Me.lblHotfolder.TabIndex = 123
		Me.lblHotfolder.Values.Text = "Use 'FTPquickDownload' to download the file(s)."
		Me.lblHotfolder.Visible = False
		Me.KryptonLabel6.Location = New System.Drawing.Point(326, 167)
		Me.KryptonLabel6.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
		Me.KryptonLabel6.Name = "KryptonLabel6"
		Me.KryptonLabel6.Size = New System.Drawing.Size(78, 20)
		Me.KryptonLabel6.TabIndex = 143
		Me.KryptonLabel6.Values.Text = "Server type :"
		Me.optSFTP.Location = New System.Drawing.Point(492, 167)
		Me.optSFTP.Name = "optSFTP"
		Me.optSFTP.Size = New System.Drawing.Size(48, 20)
		Me.optSFTP.TabIndex = 126
		Me.optSFTP.Values.Text = "SFTP"
		Me.optFTP.Checked = True
		Me.optFTP.Location = New System.Drawing.Point(411, 167)
		Me.optFTP.Name = "optFTP"
		Me.optFTP.Size = New System.Drawing.Size(73, 20)
		Me.optFTP.TabIndex = 125
		Me.optFTP.Values.Text = "FTP/FTPS"
		Me.KryptonLabel4.Location = New System.Drawing.Point(483, 10)
		Me.KryptonLabel4.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
		Me.KryptonLabel4.Name = "KryptonLabel4"
		Me.KryptonLabel4.Size = New System.Drawing.Size(39, 20)
		Me.KryptonLabel4.TabIndex = 140
		Me.KryptonLabel4.Values.Text = "Port :"
		Me.txtPort.Location = New System.Drawing.Point(488, 32)
		Me.txtPort.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
		Me.txtPort.Name = "txtPort"
		Me.txtPort.Size = New System.Drawing.Size(52, 23)
		Me.txtPort.TabIndex = 139
		Me.txtPort.Text = "21"
		Me.ToolTip1.SetToolTip(Me.txtPort, "990 for FTPS")
		Me.picPort.BackColor = System.Drawing.Color.Transparent
		Me.picPort.Image = My.Resources.Resources.pin_green
		Me.picPort.Location = New System.Drawing.Point(466, 34)
		Me.picPort.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
		Me.picPort.Name = "picPort"
		Me.picPort.Size = New System.Drawing.Size(16, 16)
		Me.picPort.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.picPort.TabIndex = 138
		Me.picPort.TabStop = False
		Me.KryptonLabel3.Location = New System.Drawing.Point(22, 113)
		Me.KryptonLabel3.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
		Me.KryptonLabel3.Name = "KryptonLabel3"
		Me.KryptonLabel3.Size = New System.Drawing.Size(68, 20)
		Me.KryptonLabel3.TabIndex = 122
		Me.KryptonLabel3.Values.Text = "Password :"
		Me.txtPassword.Location = New System.Drawing.Point(27, 135)
		Me.txtPassword.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
		Me.txtPassword.Name = "txtPassword"
		Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
		Me.txtPassword.Size = New System.Drawing.Size(513, 23)
		Me.txtPassword.TabIndex = 121
		Me.txtPassword.UseSystemPasswordChar = True
		Me.picPassword.BackColor = System.Drawing.Color.Transparent
		Me.picPassword.Image = My.Resources.Resources.pin_green
		Me.picPassword.Location = New System.Drawing.Point(5, 137)
		Me.picPassword.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
		Me.picPassword.Name = "picPassword"
		Me.picPassword.Size = New System.Drawing.Size(16, 16)
		Me.picPassword.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.picPassword.TabIndex = 120
		Me.picPassword.TabStop = False
		Me.KryptonLabel2.Location = New System.Drawing.Point(22, 61)
		Me.KryptonLabel2.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
		Me.KryptonLabel2.Name = "KryptonLabel2"
		Me.KryptonLabel2.Size = New System.Drawing.Size(71, 20)
		Me.KryptonLabel2.TabIndex = 119
		Me.KryptonLabel2.Values.Text = "Username :"
		Me.txtUsername.Location = New System.Drawing.Point(27, 83)
		Me.txtUsername.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
		Me.txtUsername.Name = "txtUsername"
		Me.txtUsername.Size = New System.Drawing.Size(513, 23)
		Me.txtUsername.TabIndex = 118
		Me.picUsername.BackColor = System.Drawing.Color.Transparent
		Me.picUsername.Image = My.Resources.Resources.pin_green
		Me.picUsername.Location = New System.Drawing.Point(5, 85)
		Me.picUsername.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
		Me.picUsername.Name = "picUsername"
		Me.picUsername.Size = New System.Drawing.Size(16, 16)
		Me.picUsername.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.picUsername.TabIndex = 117
		Me.picUsername.TabStop = False
		Me.KryptonLabel1.Location = New System.Drawing.Point(23, 10)
		Me.KryptonLabel1.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
		Me.KryptonLabel1.Name = "KryptonLabel1"
		Me.KryptonLabel1.Size = New System.Drawing.Size(72, 20)
		Me.KryptonLabel1.TabIndex = 116
		Me.KryptonLabel1.Values.Text = "Hostname :"
		Me.txtHostname.Location = New System.Drawing.Point(27, 32)
		Me.txtHostname.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
		Me.txtHostname.Name = "txtHostname"
		Me.txtHostname.Size = New System.Drawing.Size(314, 23)
		Me.txtHostname.TabIndex = 115
		Me.picHostname.BackColor = System.Drawing.Color.Transparent
		Me.picHostname.Image = My.Resources.Resources.pin_green
		Me.picHostname.Location = New System.Drawing.Point(5, 34)
		Me.picHostname.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
		Me.picHostname.Name = "picHostname"
		Me.picHostname.Size = New System.Drawing.Size(16, 16)
		Me.picHostname.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.picHostname.TabIndex = 114
		Me.picHostname.TabStop = False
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
		Me.pageSource.Size = New System.Drawing.Size(557, 212)
		Me.pageSource.Text = "Source"
		Me.pageSource.ToolTipTitle = "Page ToolTip"
		Me.pageSource.UniqueName = "A09DBD42A5C242B8A09DBD42A5C242B8"
		Me.chkIncludeSubdir.Location = New System.Drawing.Point(27, 60)
		Me.chkIncludeSubdir.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
		Me.chkIncludeSubdir.Name = "chkIncludeSubdir"
		Me.chkIncludeSubdir.Size = New System.Drawing.Size(145, 20)
		Me.chkIncludeSubdir.TabIndex = 129
		Me.chkIncludeSubdir.Values.Text = "Include Subdirectories"
		Me.KryptonLabel12.Location = New System.Drawing.Point(23, 95)
		Me.KryptonLabel12.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
		Me.KryptonLabel12.Name = "KryptonLabel12"
		Me.KryptonLabel12.Size = New System.Drawing.Size(208, 20)
		Me.KryptonLabel12.TabIndex = 128
		Me.KryptonLabel12.Values.Text = "Search Pattern (regular-expression) :"
		Me.txtSearchPattern.Location = New System.Drawing.Point(27, 117)
		Me.txtSearchPattern.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
		Me.txtSearchPattern.Name = "txtSearchPattern"
		Me.txtSearchPattern.Size = New System.Drawing.Size(513, 25)
		Me.txtSearchPattern.StateCommon.Content.Font = New System.Drawing.Font("Segoe UI", 9.75!)
		Me.txtSearchPattern.TabIndex = 127
		Me.txtSearchPattern.Text = "."
		Me.picSearchPattern.BackColor = System.Drawing.Color.Transparent
		Me.picSearchPattern.Image = My.Resources.Resources.pin_green
		Me.picSearchPattern.Location = New System.Drawing.Point(5, 120)
		Me.picSearchPattern.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
		Me.picSearchPattern.Name = "picSearchPattern"
		Me.picSearchPattern.Size = New System.Drawing.Size(16, 16)
		Me.picSearchPattern.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.picSearchPattern.TabIndex = 126
		Me.picSearchPattern.TabStop = False
		Me.KryptonLabel11.Location = New System.Drawing.Point(22, 10)
		Me.KryptonLabel11.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
		Me.KryptonLabel11.Name = "KryptonLabel11"
		Me.KryptonLabel11.Size = New System.Drawing.Size(70, 20)
		Me.KryptonLabel11.TabIndex = 125
		Me.KryptonLabel11.Values.Text = "Root Path :"
		Me.txtRootPath.Location = New System.Drawing.Point(27, 32)
		Me.txtRootPath.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
		Me.txtRootPath.Name = "txtRootPath"
		Me.txtRootPath.Size = New System.Drawing.Size(513, 23)
		Me.txtRootPath.TabIndex = 124
		Me.picRootPath.BackColor = System.Drawing.Color.Transparent
		Me.picRootPath.Image = My.Resources.Resources.pin_green
		Me.picRootPath.Location = New System.Drawing.Point(5, 34)
		Me.picRootPath.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
		Me.picRootPath.Name = "picRootPath"
		Me.picRootPath.Size = New System.Drawing.Size(16, 16)
		Me.picRootPath.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.picRootPath.TabIndex = 123
		Me.picRootPath.TabStop = False
		Me.pageOptions.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
		Me.pageOptions.Controls.Add(Me.picEncoding)
		Me.pageOptions.Controls.Add(Me.groupSortOrder)
		Me.pageOptions.Controls.Add(Me.chkAutoAdjust)
		Me.pageOptions.Controls.Add(Me.KryptonLabel21)
		Me.pageOptions.Controls.Add(Me.cmbCharset)
		Me.pageOptions.Controls.Add(Me.chkSecurePassive)
		Me.pageOptions.Controls.Add(Me.navSFTPversions)
		Me.pageOptions.Controls.Add(Me.cmdBrowseLogfile)
		Me.pageOptions.Controls.Add(Me.txtLogfile)
		Me.pageOptions.Controls.Add(Me.picLogfile)
		Me.pageOptions.Controls.Add(Me.chkCreateLogfile)
		Me.pageOptions.Controls.Add(Me.KryptonLabel8)
		Me.pageOptions.Controls.Add(Me.KryptonLabel7)
		Me.pageOptions.Controls.Add(Me.txtTimeout)
		Me.pageOptions.Controls.Add(Me.picTimeout)
		Me.pageOptions.Controls.Add(Me.chkPassive)
		Me.pageOptions.Controls.Add(Me.panelStableTimer)
		Me.pageOptions.Flags = 65535
		Me.pageOptions.ImageSmall = CType(resources.GetObject("pageOptions.ImageSmall"), System.Drawing.Image)
		Me.pageOptions.LastVisibleSet = True
		Me.pageOptions.MinimumSize = New System.Drawing.Size(50, 50)
		Me.pageOptions.Name = "pageOptions"
		Me.pageOptions.Size = New System.Drawing.Size(557, 212)
		Me.pageOptions.Text = "Options"
		Me.pageOptions.ToolTipTitle = "Page ToolTip"
		Me.pageOptions.UniqueName = "0EBA2B15F7814A090EBA2B15F7814A09"
		Me.picEncoding.BackColor = System.Drawing.Color.Transparent
		Me.picEncoding.Image = My.Resources.Resources.pin_green
		Me.picEncoding.Location = New System.Drawing.Point(78, 45)
		Me.picEncoding.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
		Me.picEncoding.Name = "picEncoding"
		Me.picEncoding.Size = New System.Drawing.Size(16, 16)
		Me.picEncoding.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.picEncoding.TabIndex = 173
		Me.picEncoding.TabStop = False
		Me.groupSortOrder.GroupBackStyle = CType(19, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
		Me.groupSortOrder.Location = New System.Drawing.Point(323, 66)
		Me.groupSortOrder.Name = "groupSortOrder"
		Me.groupSortOrder.Panel.Controls.Add(Me.optSortBiggestFirst)
		Me.groupSortOrder.Panel.Controls.Add(Me.optSortZA)
		Me.groupSortOrder.Panel.Controls.Add(Me.optSortAZ)
		Me.groupSortOrder.Panel.Controls.Add(Me.optSortSmallesFirst)
		Me.groupSortOrder.Panel.Controls.Add(Me.optSortNewestFirst)
		Me.groupSortOrder.Panel.Controls.Add(Me.optSortOldestFirst)
		Me.groupSortOrder.Size = New System.Drawing.Size(217, 100)
		Me.groupSortOrder.TabIndex = 172
		Me.groupSortOrder.Values.Heading = "Sort Order"
		Me.groupSortOrder.Visible = False
		Me.optSortBiggestFirst.Location = New System.Drawing.Point(113, 27)
		Me.optSortBiggestFirst.Margin = New System.Windows.Forms.Padding(5, 3, 3, 0)
		Me.optSortBiggestFirst.Name = "optSortBiggestFirst"
		Me.optSortBiggestFirst.Size = New System.Drawing.Size(89, 20)
		Me.optSortBiggestFirst.TabIndex = 15
		Me.optSortBiggestFirst.Values.Text = "Biggest First"
		Me.optSortZA.Location = New System.Drawing.Point(113, 50)
		Me.optSortZA.Margin = New System.Windows.Forms.Padding(5, 3, 3, 0)
		Me.optSortZA.Name = "optSortZA"
		Me.optSortZA.Size = New System.Drawing.Size(95, 20)
		Me.optSortZA.TabIndex = 17
		Me.optSortZA.Values.Text = "Filename Z-A"
		Me.optSortAZ.Location = New System.Drawing.Point(10, 50)
		Me.optSortAZ.Margin = New System.Windows.Forms.Padding(5, 3, 3, 0)
		Me.optSortAZ.Name = "optSortAZ"
		Me.optSortAZ.Size = New System.Drawing.Size(95, 20)
		Me.optSortAZ.TabIndex = 16
		Me.optSortAZ.Values.Text = "Filename A-Z"
		Me.optSortSmallesFirst.Location = New System.Drawing.Point(10, 27)
		Me.optSortSmallesFirst.Margin = New System.Windows.Forms.Padding(5, 3, 3, 0)
		Me.optSortSmallesFirst.Name = "optSortSmallesFirst"
		Me.optSortSmallesFirst.Size = New System.Drawing.Size(94, 20)
		Me.optSortSmallesFirst.TabIndex = 14
		Me.optSortSmallesFirst.Values.Text = "Smallest First"
		Me.optSortNewestFirst.Location = New System.Drawing.Point(113, 4)
		Me.optSortNewestFirst.Margin = New System.Windows.Forms.Padding(5, 3, 3, 0)
		Me.optSortNewestFirst.Name = "optSortNewestFirst"
		Me.optSortNewestFirst.Size = New System.Drawing.Size(89, 20)
		Me.optSortNewestFirst.TabIndex = 13
		Me.optSortNewestFirst.Values.Text = "Newest First"
		Me.optSortOldestFirst.Checked = True
		Me.optSortOldestFirst.Location = New System.Drawing.Point(10, 4)
		Me.optSortOldestFirst.Margin = New System.Windows.Forms.Padding(5, 3, 3, 0)
		Me.optSortOldestFirst.Name = "optSortOldestFirst"
		Me.optSortOldestFirst.Size = New System.Drawing.Size(84, 20)
		Me.optSortOldestFirst.TabIndex = 12
		Me.optSortOldestFirst.Values.Text = "Oldest First"
		Me.chkAutoAdjust.Checked = True
		Me.chkAutoAdjust.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkAutoAdjust.Location = New System.Drawing.Point(32, 98)
		Me.chkAutoAdjust.Name = "chkAutoAdjust"
		Me.chkAutoAdjust.Size = New System.Drawing.Size(158, 20)
		Me.chkAutoAdjust.TabIndex = 171
		Me.chkAutoAdjust.Values.Text = "AutoAdjustTransferBlock"
		Me.chkAutoAdjust.Visible = False
		Me.KryptonLabel21.Location = New System.Drawing.Point(8, 43)
		Me.KryptonLabel21.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
		Me.KryptonLabel21.Name = "KryptonLabel21"
		Me.KryptonLabel21.Size = New System.Drawing.Size(67, 20)
		Me.KryptonLabel21.TabIndex = 169
		Me.KryptonLabel21.Values.Text = "Encoding :"
		Me.cmbCharset.DropDownWidth = 109
		Me.cmbCharset.Items.AddRange(New Object() {"Default", "ASCII", "BigEndianUnicode", "Unicode", "UTF32", "UTF7", "UTF8", "Codepage 437", "Codepage 850", "Codepage 852", "Codepage 865", "Codepage 1250", "Codepage 1252"})
		Me.cmbCharset.Location = New System.Drawing.Point(99, 43)
		Me.cmbCharset.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
		Me.cmbCharset.Name = "cmbCharset"
		Me.cmbCharset.Size = New System.Drawing.Size(143, 21)
		Me.cmbCharset.TabIndex = 168
		Me.cmbCharset.Text = "Default"
		Me.chkSecurePassive.Enabled = False
		Me.chkSecurePassive.Location = New System.Drawing.Point(101, 124)
		Me.chkSecurePassive.Name = "chkSecurePassive"
		Me.chkSecurePassive.Size = New System.Drawing.Size(102, 20)
		Me.chkSecurePassive.TabIndex = 170
		Me.chkSecurePassive.Values.Text = "Secure Passive"
		Me.navSFTPversions.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
		Me.navSFTPversions.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
		Me.navSFTPversions.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
		Me.navSFTPversions.Group.GroupBorderStyle = CType(24, ComponentFactory.Krypton.Toolkit.PaletteBorderStyle)
		Me.navSFTPversions.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
		Me.navSFTPversions.Header.HeaderVisibleSecondary = False
		Me.navSFTPversions.Location = New System.Drawing.Point(369, 7)
		Me.navSFTPversions.Name = "navSFTPversions"
		Me.navSFTPversions.NavigatorMode = CType(15, ComponentFactory.Krypton.Navigator.NavigatorMode)
		Me.navSFTPversions.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage5})
		Me.navSFTPversions.SelectedIndex = 0
		Me.navSFTPversions.Size = New System.Drawing.Size(171, 57)
		Me.navSFTPversions.TabIndex = 160
		Me.navSFTPversions.Text = "KryptonNavigator2"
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
		Me.chkV3.Checked = True
		Me.chkV3.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkV3.Location = New System.Drawing.Point(12, 10)
		Me.chkV3.Margin = New System.Windows.Forms.Padding(5, 5, 3, 3)
		Me.chkV3.Name = "chkV3"
		Me.chkV3.Size = New System.Drawing.Size(30, 20)
		Me.chkV3.TabIndex = 33
		Me.chkV3.Values.Text = "3"
		Me.chkV6.Checked = True
		Me.chkV6.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkV6.Location = New System.Drawing.Point(126, 10)
		Me.chkV6.Margin = New System.Windows.Forms.Padding(5, 5, 3, 3)
		Me.chkV6.Name = "chkV6"
		Me.chkV6.Size = New System.Drawing.Size(30, 20)
		Me.chkV6.TabIndex = 36
		Me.chkV6.Values.Text = "6"
		Me.chkV5.Checked = True
		Me.chkV5.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkV5.Location = New System.Drawing.Point(88, 10)
		Me.chkV5.Margin = New System.Windows.Forms.Padding(5, 5, 3, 3)
		Me.chkV5.Name = "chkV5"
		Me.chkV5.Size = New System.Drawing.Size(30, 20)
		Me.chkV5.TabIndex = 35
		Me.chkV5.Values.Text = "5"
		Me.chkV4.Checked = True
		Me.chkV4.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkV4.Location = New System.Drawing.Point(50, 10)
		Me.chkV4.Margin = New System.Windows.Forms.Padding(5, 5, 3, 3)
		Me.chkV4.Name = "chkV4"
		Me.chkV4.Size = New System.Drawing.Size(30, 20)
		Me.chkV4.TabIndex = 34
		Me.chkV4.Values.Text = "4"
		Me.cmdBrowseLogfile.AutoSize = True
		Me.cmdBrowseLogfile.Enabled = False
		Me.cmdBrowseLogfile.Location = New System.Drawing.Point(515, 172)
		Me.cmdBrowseLogfile.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
		Me.cmdBrowseLogfile.Name = "cmdBrowseLogfile"
		Me.cmdBrowseLogfile.Size = New System.Drawing.Size(25, 24)
		Me.cmdBrowseLogfile.TabIndex = 157
		Me.cmdBrowseLogfile.Values.Image = CType(resources.GetObject("cmdBrowseLogfile.Values.Image"), System.Drawing.Image)
		Me.cmdBrowseLogfile.Values.Text = ""
		Me.txtLogfile.Enabled = False
		Me.txtLogfile.Location = New System.Drawing.Point(176, 176)
		Me.txtLogfile.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
		Me.txtLogfile.Name = "txtLogfile"
		Me.txtLogfile.Size = New System.Drawing.Size(333, 23)
		Me.txtLogfile.TabIndex = 156
		Me.picLogfile.BackColor = System.Drawing.Color.Transparent
		Me.picLogfile.Enabled = False
		Me.picLogfile.Image = My.Resources.Resources.pin_green
		Me.picLogfile.Location = New System.Drawing.Point(154, 178)
		Me.picLogfile.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
		Me.picLogfile.Name = "picLogfile"
		Me.picLogfile.Size = New System.Drawing.Size(16, 16)
		Me.picLogfile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.picLogfile.TabIndex = 155
		Me.picLogfile.TabStop = False
		Me.chkCreateLogfile.Location = New System.Drawing.Point(32, 176)
		Me.chkCreateLogfile.Name = "chkCreateLogfile"
		Me.chkCreateLogfile.Size = New System.Drawing.Size(105, 20)
		Me.chkCreateLogfile.TabIndex = 154
		Me.chkCreateLogfile.Values.Text = "Create Logfile :"
		Me.KryptonLabel8.Location = New System.Drawing.Point(153, 17)
		Me.KryptonLabel8.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
		Me.KryptonLabel8.Name = "KryptonLabel8"
		Me.KryptonLabel8.Size = New System.Drawing.Size(31, 20)
		Me.KryptonLabel8.TabIndex = 141
		Me.KryptonLabel8.Values.Text = "sec."
		Me.KryptonLabel7.Location = New System.Drawing.Point(12, 17)
		Me.KryptonLabel7.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
		Me.KryptonLabel7.Name = "KryptonLabel7"
		Me.KryptonLabel7.Size = New System.Drawing.Size(62, 20)
		Me.KryptonLabel7.TabIndex = 140
		Me.KryptonLabel7.Values.Text = "Timeout :"
		Me.txtTimeout.Location = New System.Drawing.Point(99, 17)
		Me.txtTimeout.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
		Me.txtTimeout.Name = "txtTimeout"
		Me.txtTimeout.Size = New System.Drawing.Size(52, 23)
		Me.txtTimeout.TabIndex = 139
		Me.txtTimeout.Text = "30"
		Me.txtTimeout.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.picTimeout.BackColor = System.Drawing.Color.Transparent
		Me.picTimeout.Image = My.Resources.Resources.pin_green
		Me.picTimeout.Location = New System.Drawing.Point(77, 19)
		Me.picTimeout.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
		Me.picTimeout.Name = "picTimeout"
		Me.picTimeout.Size = New System.Drawing.Size(16, 16)
		Me.picTimeout.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.picTimeout.TabIndex = 138
		Me.picTimeout.TabStop = False
		Me.chkPassive.Location = New System.Drawing.Point(32, 124)
		Me.chkPassive.Name = "chkPassive"
		Me.chkPassive.Size = New System.Drawing.Size(63, 20)
		Me.chkPassive.TabIndex = 134
		Me.chkPassive.Values.Text = "Passive"
		Me.panelStableTimer.BackColor = System.Drawing.Color.Transparent
		Me.panelStableTimer.Controls.Add(Me.picQDstabletimer)
		Me.panelStableTimer.Controls.Add(Me.chkQuickDownloadCheckStable)
		Me.panelStableTimer.Controls.Add(Me.lblQDstable)
		Me.panelStableTimer.Controls.Add(Me.txtQDstabletimer)
		Me.panelStableTimer.Location = New System.Drawing.Point(10, 144)
		Me.panelStableTimer.Name = "panelStableTimer"
		Me.panelStableTimer.Size = New System.Drawing.Size(252, 31)
		Me.panelStableTimer.TabIndex = 170
		Me.panelStableTimer.Visible = False
		Me.picQDstabletimer.BackColor = System.Drawing.Color.Transparent
		Me.picQDstabletimer.Enabled = False
		Me.picQDstabletimer.Image = My.Resources.Resources.pin_green
		Me.picQDstabletimer.Location = New System.Drawing.Point(144, 8)
		Me.picQDstabletimer.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
		Me.picQDstabletimer.Name = "picQDstabletimer"
		Me.picQDstabletimer.Size = New System.Drawing.Size(16, 16)
		Me.picQDstabletimer.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.picQDstabletimer.TabIndex = 168
		Me.picQDstabletimer.TabStop = False
		Me.chkQuickDownloadCheckStable.Location = New System.Drawing.Point(22, 6)
		Me.chkQuickDownloadCheckStable.Name = "chkQuickDownloadCheckStable"
		Me.chkQuickDownloadCheckStable.Size = New System.Drawing.Size(124, 20)
		Me.chkQuickDownloadCheckStable.TabIndex = 123
		Me.chkQuickDownloadCheckStable.Values.Text = "Check Stabletime :"
		Me.lblQDstable.Enabled = False
		Me.lblQDstable.Location = New System.Drawing.Point(213, 6)
		Me.lblQDstable.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
		Me.lblQDstable.Name = "lblQDstable"
		Me.lblQDstable.Size = New System.Drawing.Size(31, 20)
		Me.lblQDstable.TabIndex = 169
		Me.lblQDstable.Values.Text = "sec."
		Me.txtQDstabletimer.Enabled = False
		Me.txtQDstabletimer.Location = New System.Drawing.Point(166, 6)
		Me.txtQDstabletimer.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
		Me.txtQDstabletimer.Name = "txtQDstabletimer"
		Me.txtQDstabletimer.Size = New System.Drawing.Size(45, 23)
		Me.txtQDstabletimer.TabIndex = 124
		Me.txtQDstabletimer.Text = "5"
		Me.txtQDstabletimer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.pageSecurity.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
		Me.pageSecurity.Controls.Add(Me.cmbSecurity)
		Me.pageSecurity.Controls.Add(Me.chkEncryptData)
		Me.pageSecurity.Controls.Add(Me.cmbSecurityProtocol)
		Me.pageSecurity.Controls.Add(Me.KryptonLabel17)
		Me.pageSecurity.Controls.Add(Me.panelSecurity)
		Me.pageSecurity.Controls.Add(Me.KryptonLabel9)
		Me.pageSecurity.Flags = 65535
		Me.pageSecurity.ImageSmall = CType(resources.GetObject("pageSecurity.ImageSmall"), System.Drawing.Image)
		Me.pageSecurity.LastVisibleSet = True
		Me.pageSecurity.MinimumSize = New System.Drawing.Size(50, 50)
		Me.pageSecurity.Name = "pageSecurity"
		Me.pageSecurity.Size = New System.Drawing.Size(557, 212)
		Me.pageSecurity.Text = "Security"
		Me.pageSecurity.ToolTipTitle = "Page ToolTip"
		Me.pageSecurity.UniqueName = "3F49D13F14FD44613F49D13F14FD4461"
		Me.cmbSecurity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbSecurity.DropDownWidth = 109
		Me.cmbSecurity.Location = New System.Drawing.Point(27, 31)
		Me.cmbSecurity.Margin = New System.Windows.Forms.Padding(10, 3, 10, 3)
		Me.cmbSecurity.Name = "cmbSecurity"
		Me.cmbSecurity.Size = New System.Drawing.Size(144, 21)
		Me.cmbSecurity.TabIndex = 120
		Me.chkEncryptData.Location = New System.Drawing.Point(27, 58)
		Me.chkEncryptData.Name = "chkEncryptData"
		Me.chkEncryptData.Size = New System.Drawing.Size(93, 20)
		Me.chkEncryptData.TabIndex = 122
		Me.chkEncryptData.Values.Text = "Encrypt Data"
		Me.cmbSecurityProtocol.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbSecurityProtocol.DropDownWidth = 109
		Me.cmbSecurityProtocol.Items.AddRange(New Object() {"Default", "None", "SSL2", "SSL3", "TLS", "TLS11", "TLS12"})
		Me.cmbSecurityProtocol.Location = New System.Drawing.Point(286, 31)
		Me.cmbSecurityProtocol.Margin = New System.Windows.Forms.Padding(10, 3, 10, 3)
		Me.cmbSecurityProtocol.Name = "cmbSecurityProtocol"
		Me.cmbSecurityProtocol.Size = New System.Drawing.Size(99, 21)
		Me.cmbSecurityProtocol.TabIndex = 121
		Me.KryptonLabel17.Location = New System.Drawing.Point(174, 31)
		Me.KryptonLabel17.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
		Me.KryptonLabel17.Name = "KryptonLabel17"
		Me.KryptonLabel17.Size = New System.Drawing.Size(109, 20)
		Me.KryptonLabel17.TabIndex = 150
		Me.KryptonLabel17.Values.Text = "Security Protocol :"
		Me.panelSecurity.Controls.Add(Me.optLocalMachine)
		Me.panelSecurity.Controls.Add(Me.optCurrentUser)
		Me.panelSecurity.Controls.Add(Me.KryptonLabel10)
		Me.panelSecurity.Controls.Add(Me.cmdSelectCertificate)
		Me.panelSecurity.Controls.Add(Me.chkIgnoreCA)
		Me.panelSecurity.Controls.Add(Me.txtCertificate)
		Me.panelSecurity.Controls.Add(Me.chkIgnoreName)
		Me.panelSecurity.Controls.Add(Me.KryptonLabel16)
		Me.panelSecurity.Enabled = False
		Me.panelSecurity.Location = New System.Drawing.Point(11, 81)
		Me.panelSecurity.Name = "panelSecurity"
		Me.panelSecurity.PanelBackStyle = CType(19, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
		Me.panelSecurity.Size = New System.Drawing.Size(422, 124)
		Me.panelSecurity.TabIndex = 147
		Me.optLocalMachine.Location = New System.Drawing.Point(319, 62)
		Me.optLocalMachine.Name = "optLocalMachine"
		Me.optLocalMachine.Size = New System.Drawing.Size(100, 20)
		Me.optLocalMachine.TabIndex = 127
		Me.optLocalMachine.Values.Text = "Local Machine"
		Me.optCurrentUser.Checked = True
		Me.optCurrentUser.Location = New System.Drawing.Point(226, 62)
		Me.optCurrentUser.Name = "optCurrentUser"
		Me.optCurrentUser.Size = New System.Drawing.Size(91, 20)
		Me.optCurrentUser.TabIndex = 126
		Me.optCurrentUser.Values.Text = "Current User"
		Me.KryptonLabel10.Location = New System.Drawing.Point(12, 10)
		Me.KryptonLabel10.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
		Me.KryptonLabel10.Name = "KryptonLabel10"
		Me.KryptonLabel10.Size = New System.Drawing.Size(151, 20)
		Me.KryptonLabel10.TabIndex = 121
		Me.KryptonLabel10.Values.Text = "Server Certificate Checks :"
		Me.cmdSelectCertificate.Location = New System.Drawing.Point(226, 88)
		Me.cmdSelectCertificate.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
		Me.cmdSelectCertificate.Name = "cmdSelectCertificate"
		Me.cmdSelectCertificate.Size = New System.Drawing.Size(113, 25)
		Me.cmdSelectCertificate.TabIndex = 128
		Me.cmdSelectCertificate.Values.Text = "Select Certificate"
		Me.chkIgnoreCA.Location = New System.Drawing.Point(16, 62)
		Me.chkIgnoreCA.Name = "chkIgnoreCA"
		Me.chkIgnoreCA.Size = New System.Drawing.Size(179, 20)
		Me.chkIgnoreCA.TabIndex = 124
		Me.chkIgnoreCA.Values.Text = "Check Certificate Revocation"
		Me.txtCertificate.Location = New System.Drawing.Point(226, 36)
		Me.txtCertificate.Margin = New System.Windows.Forms.Padding(3, 10, 5, 3)
		Me.txtCertificate.Name = "txtCertificate"
		Me.txtCertificate.Size = New System.Drawing.Size(190, 23)
		Me.txtCertificate.TabIndex = 125
		Me.chkIgnoreName.Location = New System.Drawing.Point(16, 36)
		Me.chkIgnoreName.Name = "chkIgnoreName"
		Me.chkIgnoreName.Size = New System.Drawing.Size(95, 20)
		Me.chkIgnoreName.TabIndex = 123
		Me.chkIgnoreName.Values.Text = "Ignore Name"
		Me.KryptonLabel16.Location = New System.Drawing.Point(148, 36)
		Me.KryptonLabel16.Name = "KryptonLabel16"
		Me.KryptonLabel16.Size = New System.Drawing.Size(72, 20)
		Me.KryptonLabel16.TabIndex = 138
		Me.KryptonLabel16.Values.Text = "Certificate :"
		Me.KryptonLabel9.Location = New System.Drawing.Point(23, 10)
		Me.KryptonLabel9.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
		Me.KryptonLabel9.Name = "KryptonLabel9"
		Me.KryptonLabel9.Size = New System.Drawing.Size(95, 20)
		Me.KryptonLabel9.TabIndex = 119
		Me.KryptonLabel9.Values.Text = "Security Mode :"
		Me.pageSecuritySFTP.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
		Me.pageSecuritySFTP.Controls.Add(Me.KryptonNavigator1)
		Me.pageSecuritySFTP.Flags = 65534
		Me.pageSecuritySFTP.ImageSmall = CType(resources.GetObject("pageSecuritySFTP.ImageSmall"), System.Drawing.Image)
		Me.pageSecuritySFTP.LastVisibleSet = True
		Me.pageSecuritySFTP.MinimumSize = New System.Drawing.Size(50, 50)
		Me.pageSecuritySFTP.Name = "pageSecuritySFTP"
		Me.pageSecuritySFTP.Size = New System.Drawing.Size(557, 212)
		Me.pageSecuritySFTP.Text = "Security"
		Me.pageSecuritySFTP.ToolTipTitle = "Page ToolTip"
		Me.pageSecuritySFTP.UniqueName = "D358B4750494459E9299B15614B6CFE4"
		Me.pageSecuritySFTP.Visible = False
		Me.KryptonNavigator1.AllowPageReorder = False
		Me.KryptonNavigator1.Bar.ItemSizing = CType(3, ComponentFactory.Krypton.Navigator.BarItemSizing)
		Me.KryptonNavigator1.Bar.TabBorderStyle = CType(13, ComponentFactory.Krypton.Toolkit.TabBorderStyle)
		Me.KryptonNavigator1.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
		Me.KryptonNavigator1.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
		Me.KryptonNavigator1.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
		Me.KryptonNavigator1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.KryptonNavigator1.Location = New System.Drawing.Point(0, 0)
		Me.KryptonNavigator1.Name = "KryptonNavigator1"
		Me.KryptonNavigator1.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage1, Me.KryptonPage2, Me.KryptonPage3, Me.KryptonPage4, Me.KryptonPage6})
		Me.KryptonNavigator1.SelectedIndex = 0
		Me.KryptonNavigator1.Size = New System.Drawing.Size(557, 212)
		Me.KryptonNavigator1.TabIndex = 162
		Me.KryptonNavigator1.Text = "KryptonNavigator1"
		Me.KryptonPage1.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
		Me.KryptonPage1.Controls.Add(Me.chkAutoAdjustCiphers)
		Me.KryptonPage1.Controls.Add(Me.cmbAuthenticationType)
		Me.KryptonPage1.Controls.Add(Me.KryptonLabel5)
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
		Me.KryptonPage1.Size = New System.Drawing.Size(555, 186)
		Me.KryptonPage1.Text = "Authentication"
		Me.KryptonPage1.ToolTipTitle = "Page ToolTip"
		Me.KryptonPage1.UniqueName = "7F3C4EF5E4F847CA3D8D04D2F9886B97"
		Me.chkAutoAdjustCiphers.Checked = True
		Me.chkAutoAdjustCiphers.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkAutoAdjustCiphers.Location = New System.Drawing.Point(15, 62)
		Me.chkAutoAdjustCiphers.Name = "chkAutoAdjustCiphers"
		Me.chkAutoAdjustCiphers.Size = New System.Drawing.Size(125, 20)
		Me.chkAutoAdjustCiphers.TabIndex = 162
		Me.chkAutoAdjustCiphers.Values.Text = "AutoAdjustCiphers"
		Me.cmbAuthenticationType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbAuthenticationType.DropDownWidth = 121
		Me.cmbAuthenticationType.Items.AddRange(New Object() {"PASSWORD", "PUBLICKEY"})
		Me.cmbAuthenticationType.Location = New System.Drawing.Point(15, 34)
		Me.cmbAuthenticationType.Name = "cmbAuthenticationType"
		Me.cmbAuthenticationType.Size = New System.Drawing.Size(131, 21)
		Me.cmbAuthenticationType.TabIndex = 153
		Me.KryptonLabel5.Location = New System.Drawing.Point(12, 13)
		Me.KryptonLabel5.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
		Me.KryptonLabel5.Name = "KryptonLabel5"
		Me.KryptonLabel5.Size = New System.Drawing.Size(126, 20)
		Me.KryptonLabel5.TabIndex = 161
		Me.KryptonLabel5.Values.Text = "Authentication Type :"
		Me.cmdGenerateKeypair.Location = New System.Drawing.Point(15, 92)
		Me.cmdGenerateKeypair.Name = "cmdGenerateKeypair"
		Me.cmdGenerateKeypair.Size = New System.Drawing.Size(104, 28)
		Me.cmdGenerateKeypair.TabIndex = 157
		Me.cmdGenerateKeypair.Values.Image = CType(resources.GetObject("cmdGenerateKeypair.Values.Image"), System.Drawing.Image)
		Me.cmdGenerateKeypair.Values.Text = "Generate Key"
		Me.cmdGenerateKeypair.Visible = False
		Me.txtPassphrase.Location = New System.Drawing.Point(176, 82)
		Me.txtPassphrase.Margin = New System.Windows.Forms.Padding(3, 10, 15, 3)
		Me.txtPassphrase.Name = "txtPassphrase"
		Me.txtPassphrase.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
		Me.txtPassphrase.Size = New System.Drawing.Size(222, 23)
		Me.txtPassphrase.TabIndex = 155
		Me.txtPassphrase.UseSystemPasswordChar = True
		Me.picPrivateKeyFile.BackColor = System.Drawing.Color.Transparent
		Me.picPrivateKeyFile.Image = My.Resources.Resources.pin_green
		Me.picPrivateKeyFile.Location = New System.Drawing.Point(154, 37)
		Me.picPrivateKeyFile.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
		Me.picPrivateKeyFile.Name = "picPrivateKeyFile"
		Me.picPrivateKeyFile.Size = New System.Drawing.Size(16, 16)
		Me.picPrivateKeyFile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.picPrivateKeyFile.TabIndex = 157
		Me.picPrivateKeyFile.TabStop = False
		Me.picPassphrase.BackColor = System.Drawing.Color.Transparent
		Me.picPassphrase.Image = My.Resources.Resources.pin_green
		Me.picPassphrase.Location = New System.Drawing.Point(154, 84)
		Me.picPassphrase.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
		Me.picPassphrase.Name = "picPassphrase"
		Me.picPassphrase.Size = New System.Drawing.Size(16, 16)
		Me.picPassphrase.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.picPassphrase.TabIndex = 159
		Me.picPassphrase.TabStop = False
		Me.cmdBrowsePrivateKeyFile.AutoSize = True
		Me.cmdBrowsePrivateKeyFile.Location = New System.Drawing.Point(407, 78)
		Me.cmdBrowsePrivateKeyFile.Margin = New System.Windows.Forms.Padding(3, 3, 15, 3)
		Me.cmdBrowsePrivateKeyFile.Name = "cmdBrowsePrivateKeyFile"
		Me.cmdBrowsePrivateKeyFile.Size = New System.Drawing.Size(25, 24)
		Me.cmdBrowsePrivateKeyFile.TabIndex = 156
		Me.cmdBrowsePrivateKeyFile.Values.Image = CType(resources.GetObject("cmdBrowsePrivateKeyFile.Values.Image"), System.Drawing.Image)
		Me.cmdBrowsePrivateKeyFile.Values.Text = ""
		Me.lblP2.Location = New System.Drawing.Point(172, 60)
		Me.lblP2.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
		Me.lblP2.Name = "lblP2"
		Me.lblP2.Size = New System.Drawing.Size(77, 20)
		Me.lblP2.TabIndex = 160
		Me.lblP2.Values.Text = "Passphrase :"
		Me.txtPrivateKeyFile.Location = New System.Drawing.Point(176, 35)
		Me.txtPrivateKeyFile.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
		Me.txtPrivateKeyFile.Name = "txtPrivateKeyFile"
		Me.txtPrivateKeyFile.Size = New System.Drawing.Size(361, 23)
		Me.txtPrivateKeyFile.TabIndex = 154
		Me.lblP1.Location = New System.Drawing.Point(172, 13)
		Me.lblP1.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
		Me.lblP1.Name = "lblP1"
		Me.lblP1.Size = New System.Drawing.Size(259, 20)
		Me.lblP1.TabIndex = 158
		Me.lblP1.Values.Text = "Private key file for PUBLICKEY authentication :"
		Me.KryptonPage2.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
		Me.KryptonPage2.Controls.Add(Me.cmdToggleKEX)
		Me.KryptonPage2.Controls.Add(Me.cmdDefaultKEX)
		Me.KryptonPage2.Controls.Add(Me.chkKEX)
		Me.KryptonPage2.Controls.Add(Me.KryptonLabel13)
		Me.KryptonPage2.Flags = 65534
		Me.KryptonPage2.LastVisibleSet = True
		Me.KryptonPage2.MinimumSize = New System.Drawing.Size(50, 50)
		Me.KryptonPage2.Name = "KryptonPage2"
		Me.KryptonPage2.Size = New System.Drawing.Size(555, 186)
		Me.KryptonPage2.Text = "Key Exchange"
		Me.KryptonPage2.ToolTipTitle = "Page ToolTip"
		Me.KryptonPage2.UniqueName = "C7F84C27C578450A86AEAD0677BEA2F4"
		Me.cmdToggleKEX.Location = New System.Drawing.Point(286, 33)
		Me.cmdToggleKEX.Name = "cmdToggleKEX"
		Me.cmdToggleKEX.Size = New System.Drawing.Size(90, 25)
		Me.cmdToggleKEX.TabIndex = 7
		Me.cmdToggleKEX.Values.Text = "Toggle All"
		Me.cmdDefaultKEX.Location = New System.Drawing.Point(286, 146)
		Me.cmdDefaultKEX.Name = "cmdDefaultKEX"
		Me.cmdDefaultKEX.Size = New System.Drawing.Size(90, 25)
		Me.cmdDefaultKEX.TabIndex = 6
		Me.cmdDefaultKEX.Values.Text = "Default"
		Me.chkKEX.Location = New System.Drawing.Point(18, 33)
		Me.chkKEX.Name = "chkKEX"
		Me.chkKEX.Size = New System.Drawing.Size(260, 138)
		Me.chkKEX.TabIndex = 5
		Me.KryptonLabel13.Dock = System.Windows.Forms.DockStyle.Top
		Me.KryptonLabel13.LabelStyle = CType(10, ComponentFactory.Krypton.Toolkit.LabelStyle)
		Me.KryptonLabel13.Location = New System.Drawing.Point(0, 0)
		Me.KryptonLabel13.Name = "KryptonLabel13"
		Me.KryptonLabel13.Size = New System.Drawing.Size(555, 26)
		Me.KryptonLabel13.TabIndex = 4
		Me.KryptonLabel13.Values.Text = "Key Exchange Algorithms"
		Me.KryptonPage3.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
		Me.KryptonPage3.Controls.Add(Me.cmdToggleENC)
		Me.KryptonPage3.Controls.Add(Me.cmdDefaultEnc)
		Me.KryptonPage3.Controls.Add(Me.chkEnc)
		Me.KryptonPage3.Controls.Add(Me.KryptonLabel14)
		Me.KryptonPage3.Flags = 65534
		Me.KryptonPage3.LastVisibleSet = True
		Me.KryptonPage3.MinimumSize = New System.Drawing.Size(50, 50)
		Me.KryptonPage3.Name = "KryptonPage3"
		Me.KryptonPage3.Size = New System.Drawing.Size(555, 186)
		Me.KryptonPage3.Text = "Encryption"
		Me.KryptonPage3.ToolTipTitle = "Page ToolTip"
		Me.KryptonPage3.UniqueName = "646CE51D41F84CDCFCAD947DEE36DED7"
		Me.cmdToggleENC.Location = New System.Drawing.Point(286, 33)
		Me.cmdToggleENC.Name = "cmdToggleENC"
		Me.cmdToggleENC.Size = New System.Drawing.Size(90, 25)
		Me.cmdToggleENC.TabIndex = 161
		Me.cmdToggleENC.Values.Text = "Toggle All"
		Me.cmdDefaultEnc.Location = New System.Drawing.Point(286, 146)
		Me.cmdDefaultEnc.Name = "cmdDefaultEnc"
		Me.cmdDefaultEnc.Size = New System.Drawing.Size(90, 25)
		Me.cmdDefaultEnc.TabIndex = 160
		Me.cmdDefaultEnc.Values.Text = "Default"
		Me.chkEnc.Location = New System.Drawing.Point(18, 33)
		Me.chkEnc.Name = "chkEnc"
		Me.chkEnc.Size = New System.Drawing.Size(260, 138)
		Me.chkEnc.TabIndex = 159
		Me.KryptonLabel14.Dock = System.Windows.Forms.DockStyle.Top
		Me.KryptonLabel14.LabelStyle = CType(10, ComponentFactory.Krypton.Toolkit.LabelStyle)
		Me.KryptonLabel14.Location = New System.Drawing.Point(0, 0)
		Me.KryptonLabel14.Name = "KryptonLabel14"
		Me.KryptonLabel14.Size = New System.Drawing.Size(555, 26)
		Me.KryptonLabel14.TabIndex = 158
		Me.KryptonLabel14.Values.Text = "Encryption Algorithms"
		Me.KryptonPage4.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
		Me.KryptonPage4.Controls.Add(Me.cmdToggleMAC)
		Me.KryptonPage4.Controls.Add(Me.cmdDefaultMAC)
		Me.KryptonPage4.Controls.Add(Me.chkMAC)
		Me.KryptonPage4.Controls.Add(Me.KryptonLabel18)
		Me.KryptonPage4.Flags = 65534
		Me.KryptonPage4.LastVisibleSet = True
		Me.KryptonPage4.MinimumSize = New System.Drawing.Size(50, 50)
		Me.KryptonPage4.Name = "KryptonPage4"
		Me.KryptonPage4.Size = New System.Drawing.Size(555, 186)
		Me.KryptonPage4.Text = "MAC"
		Me.KryptonPage4.ToolTipTitle = "Page ToolTip"
		Me.KryptonPage4.UniqueName = "330800FD4593481CDE8BB25BBB3EEFD1"
		Me.cmdToggleMAC.Location = New System.Drawing.Point(286, 33)
		Me.cmdToggleMAC.Name = "cmdToggleMAC"
		Me.cmdToggleMAC.Size = New System.Drawing.Size(90, 25)
		Me.cmdToggleMAC.TabIndex = 163
		Me.cmdToggleMAC.Values.Text = "Toggle All"
		Me.cmdDefaultMAC.Location = New System.Drawing.Point(286, 146)
		Me.cmdDefaultMAC.Name = "cmdDefaultMAC"
		Me.cmdDefaultMAC.Size = New System.Drawing.Size(90, 25)
		Me.cmdDefaultMAC.TabIndex = 162
		Me.cmdDefaultMAC.Values.Text = "Default"
		Me.chkMAC.Location = New System.Drawing.Point(18, 33)
		Me.chkMAC.Name = "chkMAC"
		Me.chkMAC.Size = New System.Drawing.Size(260, 138)
		Me.chkMAC.TabIndex = 161
		Me.KryptonLabel18.Dock = System.Windows.Forms.DockStyle.Top
		Me.KryptonLabel18.LabelStyle = CType(10, ComponentFactory.Krypton.Toolkit.LabelStyle)
		Me.KryptonLabel18.Location = New System.Drawing.Point(0, 0)
		Me.KryptonLabel18.Name = "KryptonLabel18"
		Me.KryptonLabel18.Size = New System.Drawing.Size(555, 26)
		Me.KryptonLabel18.TabIndex = 160
		Me.KryptonLabel18.Values.Text = "MAC Algorithms"
		Me.KryptonPage6.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
		Me.KryptonPage6.Controls.Add(Me.cmdTogglePK)
		Me.KryptonPage6.Controls.Add(Me.cmdDefaultPK)
		Me.KryptonPage6.Controls.Add(Me.chkPK)
		Me.KryptonPage6.Controls.Add(Me.KryptonLabel19)
		Me.KryptonPage6.Flags = 65534
		Me.KryptonPage6.LastVisibleSet = True
		Me.KryptonPage6.MinimumSize = New System.Drawing.Size(50, 50)
		Me.KryptonPage6.Name = "KryptonPage6"
		Me.KryptonPage6.Size = New System.Drawing.Size(555, 186)
		Me.KryptonPage6.Text = "Public Key"
		Me.KryptonPage6.ToolTipTitle = "Page ToolTip"
		Me.KryptonPage6.UniqueName = "096454FBD30648899D8DD61BE877E6DF"
		Me.cmdTogglePK.Location = New System.Drawing.Point(286, 33)
		Me.cmdTogglePK.Name = "cmdTogglePK"
		Me.cmdTogglePK.Size = New System.Drawing.Size(90, 25)
		Me.cmdTogglePK.TabIndex = 165
		Me.cmdTogglePK.Values.Text = "Toggle All"
		Me.cmdDefaultPK.Location = New System.Drawing.Point(286, 146)
		Me.cmdDefaultPK.Name = "cmdDefaultPK"
		Me.cmdDefaultPK.Size = New System.Drawing.Size(90, 25)
		Me.cmdDefaultPK.TabIndex = 164
		Me.cmdDefaultPK.Values.Text = "Default"
		Me.chkPK.Location = New System.Drawing.Point(18, 33)
		Me.chkPK.Name = "chkPK"
		Me.chkPK.Size = New System.Drawing.Size(260, 138)
		Me.chkPK.TabIndex = 163
		Me.KryptonLabel19.Dock = System.Windows.Forms.DockStyle.Top
		Me.KryptonLabel19.LabelStyle = CType(10, ComponentFactory.Krypton.Toolkit.LabelStyle)
		Me.KryptonLabel19.Location = New System.Drawing.Point(0, 0)
		Me.KryptonLabel19.Name = "KryptonLabel19"
		Me.KryptonLabel19.Size = New System.Drawing.Size(555, 26)
		Me.KryptonLabel19.TabIndex = 162
		Me.KryptonLabel19.Values.Text = "Public Key Algorithms"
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
		Me.pageProxy.Size = New System.Drawing.Size(557, 212)
		Me.pageProxy.Text = "Proxy"
		Me.pageProxy.ToolTipTitle = "Page ToolTip"
		Me.pageProxy.UniqueName = "871C5E47226E4879871C5E47226E4879"
		Me.lblProxyPassword.Location = New System.Drawing.Point(23, 160)
		Me.lblProxyPassword.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
		Me.lblProxyPassword.Name = "lblProxyPassword"
		Me.lblProxyPassword.Size = New System.Drawing.Size(68, 20)
		Me.lblProxyPassword.TabIndex = 134
		Me.lblProxyPassword.Values.Text = "Password :"
		Me.txtProxyPassword.Location = New System.Drawing.Point(27, 182)
		Me.txtProxyPassword.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
		Me.txtProxyPassword.Name = "txtProxyPassword"
		Me.txtProxyPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
		Me.txtProxyPassword.Size = New System.Drawing.Size(235, 23)
		Me.txtProxyPassword.TabIndex = 133
		Me.txtProxyPassword.UseSystemPasswordChar = True
		Me.picProxyPassword.BackColor = System.Drawing.Color.Transparent
		Me.picProxyPassword.Image = My.Resources.Resources.pin_green
		Me.picProxyPassword.Location = New System.Drawing.Point(5, 184)
		Me.picProxyPassword.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
		Me.picProxyPassword.Name = "picProxyPassword"
		Me.picProxyPassword.Size = New System.Drawing.Size(16, 16)
		Me.picProxyPassword.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.picProxyPassword.TabIndex = 132
		Me.picProxyPassword.TabStop = False
		Me.lblProxyUsername.Location = New System.Drawing.Point(23, 110)
		Me.lblProxyUsername.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
		Me.lblProxyUsername.Name = "lblProxyUsername"
		Me.lblProxyUsername.Size = New System.Drawing.Size(71, 20)
		Me.lblProxyUsername.TabIndex = 131
		Me.lblProxyUsername.Values.Text = "Username :"
		Me.txtProxyUsername.Location = New System.Drawing.Point(27, 132)
		Me.txtProxyUsername.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
		Me.txtProxyUsername.Name = "txtProxyUsername"
		Me.txtProxyUsername.Size = New System.Drawing.Size(235, 23)
		Me.txtProxyUsername.TabIndex = 130
		Me.picProxyUsername.BackColor = System.Drawing.Color.Transparent
		Me.picProxyUsername.Image = My.Resources.Resources.pin_green
		Me.picProxyUsername.Location = New System.Drawing.Point(5, 134)
		Me.picProxyUsername.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
		Me.picProxyUsername.Name = "picProxyUsername"
		Me.picProxyUsername.Size = New System.Drawing.Size(16, 16)
		Me.picProxyUsername.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.picProxyUsername.TabIndex = 129
		Me.picProxyUsername.TabStop = False
		Me.lblProxyPort.Location = New System.Drawing.Point(287, 60)
		Me.lblProxyPort.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
		Me.lblProxyPort.Name = "lblProxyPort"
		Me.lblProxyPort.Size = New System.Drawing.Size(39, 20)
		Me.lblProxyPort.TabIndex = 128
		Me.lblProxyPort.Values.Text = "Port :"
		Me.txtProxyPort.Location = New System.Drawing.Point(292, 82)
		Me.txtProxyPort.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
		Me.txtProxyPort.Name = "txtProxyPort"
		Me.txtProxyPort.Size = New System.Drawing.Size(68, 23)
		Me.txtProxyPort.TabIndex = 127
		Me.txtProxyPort.Text = "1080"
		Me.picProxyPort.BackColor = System.Drawing.Color.Transparent
		Me.picProxyPort.Image = My.Resources.Resources.pin_green
		Me.picProxyPort.Location = New System.Drawing.Point(270, 84)
		Me.picProxyPort.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
		Me.picProxyPort.Name = "picProxyPort"
		Me.picProxyPort.Size = New System.Drawing.Size(16, 16)
		Me.picProxyPort.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.picProxyPort.TabIndex = 126
		Me.picProxyPort.TabStop = False
		Me.lblProxyHost.Location = New System.Drawing.Point(22, 60)
		Me.lblProxyHost.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
		Me.lblProxyHost.Name = "lblProxyHost"
		Me.lblProxyHost.Size = New System.Drawing.Size(42, 20)
		Me.lblProxyHost.TabIndex = 125
		Me.lblProxyHost.Values.Text = "Host :"
		Me.txtProxyHost.Location = New System.Drawing.Point(27, 82)
		Me.txtProxyHost.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
		Me.txtProxyHost.Name = "txtProxyHost"
		Me.txtProxyHost.Size = New System.Drawing.Size(235, 23)
		Me.txtProxyHost.TabIndex = 124
		Me.picProxyHost.BackColor = System.Drawing.Color.Transparent
		Me.picProxyHost.Image = My.Resources.Resources.pin_green
		Me.picProxyHost.Location = New System.Drawing.Point(5, 84)
		Me.picProxyHost.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
		Me.picProxyHost.Name = "picProxyHost"
		Me.picProxyHost.Size = New System.Drawing.Size(16, 16)
		Me.picProxyHost.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.picProxyHost.TabIndex = 123
		Me.picProxyHost.TabStop = False
		Me.cmbProxyType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbProxyType.DropDownWidth = 109
		Me.cmbProxyType.Items.AddRange(New Object() {"None", "Socks V4", "Socks V5", "SITE Hostname", "USER", "OPEN", "Pipe", "HTTP Connect"})
		Me.cmbProxyType.Location = New System.Drawing.Point(27, 31)
		Me.cmbProxyType.Margin = New System.Windows.Forms.Padding(10, 3, 10, 3)
		Me.cmbProxyType.Name = "cmbProxyType"
		Me.cmbProxyType.Size = New System.Drawing.Size(144, 21)
		Me.cmbProxyType.TabIndex = 122
		Me.KryptonLabel15.Location = New System.Drawing.Point(22, 10)
		Me.KryptonLabel15.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
		Me.KryptonLabel15.Name = "KryptonLabel15"
		Me.KryptonLabel15.Size = New System.Drawing.Size(76, 20)
		Me.KryptonLabel15.TabIndex = 121
		Me.KryptonLabel15.Values.Text = "Proxy Type :"
		Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.Location = New System.Drawing.Point(377, 256)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
		Me.cmdCancel.TabIndex = 103
		Me.cmdCancel.Values.Text = "&Cancel"
		Me.chkHotfolderTrigger.LabelStyle = CType(3, ComponentFactory.Krypton.Toolkit.LabelStyle)
		Me.chkHotfolderTrigger.Location = New System.Drawing.Point(121, 23)
		Me.chkHotfolderTrigger.Name = "chkHotfolderTrigger"
		Me.chkHotfolderTrigger.Size = New System.Drawing.Size(271, 29)
		Me.chkHotfolderTrigger.TabIndex = 122
		Me.chkHotfolderTrigger.Values.Text = "Behave as Hotfolder Trigger"
		Me.chkHotfolderTrigger.Visible = False
		Me.ErrorProvider1.ContainerControl = Me
		Me.Ftp1.Connection.SocketOption.ReceiveTimeout = 10000
		CType(Me.Ftp1.Connection.SocketOption, Dart.Ftp.SocketOption).SendTimeout = 10000
		Me.Ftp1.Session.DataLocalEndPoint.Address = CType(resources.GetObject("resource.Address"), System.Net.IPAddress)
		CType(Me.Ftp1.Session, Dart.Ftp.Session).LocalEndPoint.Address = CType(resources.GetObject("resource.Address1"), System.Net.IPAddress)
		CType(Me.Ftp1.Session, Dart.Ftp.TcpSession).Proxy.RemoteEndPoint.Address = CType(resources.GetObject("resource.Address2"), System.Net.IPAddress)
		CType(Me.Ftp1.Session, Dart.Ftp.Session).RemoteEndPoint.Address = CType(resources.GetObject("resource.Address3"), System.Net.IPAddress)
		CType(Me.Ftp1.Session, Dart.Ftp.Session).RemoteEndPoint.Port = 21
		CType(Me.Ftp1, Dart.Ftp.ComponentBase).SynchronizingObject = CType(Me, System.ComponentModel.ISynchronizeInvoke)
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(571, 307)
		Me.ControlBox = False
		Me.Controls.Add(Me.KryptonPanel)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Name = "frmTriggerSetup"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "FTP Trigger Properties"
		CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
		Me.KryptonPanel.ResumeLayout(False)
		Me.KryptonPanel.PerformLayout()
		Me.sbStatus.ResumeLayout(False)
		Me.sbStatus.PerformLayout()
		CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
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
		CType(Me.picEncoding, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.groupSortOrder.Panel, System.ComponentModel.ISupportInitialize).EndInit()
		Me.groupSortOrder.Panel.ResumeLayout(False)
		Me.groupSortOrder.Panel.PerformLayout()
		CType(Me.groupSortOrder, System.ComponentModel.ISupportInitialize).EndInit()
		Me.groupSortOrder.ResumeLayout(False)
		CType(Me.cmbCharset, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.navSFTPversions, System.ComponentModel.ISupportInitialize).EndInit()
		Me.navSFTPversions.ResumeLayout(False)
		CType(Me.KryptonPage5, System.ComponentModel.ISupportInitialize).EndInit()
		Me.KryptonPage5.ResumeLayout(False)
		Me.KryptonPage5.PerformLayout()
		CType(Me.picLogfile, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.picTimeout, System.ComponentModel.ISupportInitialize).EndInit()
		Me.panelStableTimer.ResumeLayout(False)
		Me.panelStableTimer.PerformLayout()
		CType(Me.picQDstabletimer, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.pageSecurity, System.ComponentModel.ISupportInitialize).EndInit()
		Me.pageSecurity.ResumeLayout(False)
		Me.pageSecurity.PerformLayout()
		CType(Me.cmbSecurity, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cmbSecurityProtocol, System.ComponentModel.ISupportInitialize).EndInit()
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
		CType(Me.pageProxy, System.ComponentModel.ISupportInitialize).EndInit()
		Me.pageProxy.ResumeLayout(False)
		Me.pageProxy.PerformLayout()
		CType(Me.picProxyPassword, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.picProxyUsername, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.picProxyPort, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.picProxyHost, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cmbProxyType, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
