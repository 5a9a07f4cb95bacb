Partial Class frmCommandsFTP
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommandsFTP))
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.picSecure = New System.Windows.Forms.PictureBox()
        Me.picIconRename = New System.Windows.Forms.PictureBox()
        Me.navMain = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.pageFTPserver = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtPort = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picPort = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtPassword = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picPassword = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtUsername = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picUsername = New System.Windows.Forms.PictureBox()
        Me.lblHostname = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtHostname = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picHostname = New System.Windows.Forms.PictureBox()
        Me.pageSource = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.chkProcesAllFiles = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkIncludeSubdir = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonLabel12 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtSearchPattern = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picSearchPattern = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel11 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtRootPath = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picRootPath = New System.Windows.Forms.PictureBox()
        Me.pageSourceUpload = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.lblMask = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtUploadMask = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picUploadMask = New System.Windows.Forms.PictureBox()
        Me.cmdBrowseSourceUpload = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdBrowseDirUpload = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.chkUploadMulti = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkUploadIncludeSubdir = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.lblUpload = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtSourceUpload = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picSourceUpload = New System.Windows.Forms.PictureBox()
        Me.pageRename = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.KryptonLabel22 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtRenameDestination = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picRenameDestination = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel23 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtRenameSource = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picRenameSource = New System.Windows.Forms.PictureBox()
        Me.pageDestination = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.navOverwrite = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage1 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.optOverwriteOverwrite = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optOverwriteSkip = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.KryptonPage2 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.cmdBrowseDestination = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel14 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtDestinationFolder = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picDestinationFolder = New System.Windows.Forms.PictureBox()
        Me.pageDestinationUpload = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.chkGenerateFilename = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtTempfile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picTempfile = New System.Windows.Forms.PictureBox()
        Me.chkRename = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonNavigator3 = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage6 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.optRemoteExistsOverwrite = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optRemoteExistsSkip = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.lblOptionalFilename = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtDestinationFilename = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picDestinationFilename = New System.Windows.Forms.PictureBox()
        Me.chkCreateDirUpload = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonLabel20 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtDestinationUpload = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picDestinationUpload = New System.Windows.Forms.PictureBox()
        Me.pageOptions = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.KryptonNavigator1 = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.pageConfig1 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.KryptonNavigator2 = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage5 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.chkV3 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkV6 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkV5 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkV4 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkSecureMode = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonLabel13 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkRemoveDir = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmbCharSet = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.picRetries = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtRetries = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.lblStableTime = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblTransferMode = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkKeepDirs = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.txtStableTime = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.chkAutoDelete = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkVerboseLogging = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.picStableTime = New System.Windows.Forms.PictureBox()
        Me.cmbTransferMode = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.chkCheckStableTime = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.pageAdvanced = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.chkAutoAdjustCiphers = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.lblNewline2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picRemoteNewLineConvention = New System.Windows.Forms.PictureBox()
        Me.txtRemoteNewLineConvention = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.lblNewline1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picLocalNewLineConvention = New System.Windows.Forms.PictureBox()
        Me.txtLocalNewLineConvention = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.chkAutoAdjust = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonLabel9 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel10 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picUploadBlocksize = New System.Windows.Forms.PictureBox()
        Me.txtUploadBlocksize = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel8 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picDownloadBlocksize = New System.Windows.Forms.PictureBox()
        Me.txtDownloadBlocksize = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.lblThrottle2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblThrottle = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picThrottle = New System.Windows.Forms.PictureBox()
        Me.txtThrottle = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.pageSecurity = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.KryptonNavigator4 = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage3 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.cmbAuthenticationType = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtPassphrase = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.cmdGenerateKeypair = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picPrivateKeyFile = New System.Windows.Forms.PictureBox()
        Me.picPassphrase = New System.Windows.Forms.PictureBox()
        Me.lblP2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdBrowsePrivateKeyFile = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.lblP1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtPrivateKeyFile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonPage4 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.cmdToggleKEX = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdDefaultKEX = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.chkKEX = New ComponentFactory.Krypton.Toolkit.KryptonCheckedListBox()
        Me.KryptonLabel15 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonPage7 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.cmdToggleENC = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdDefaultEnc = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.chkEnc = New ComponentFactory.Krypton.Toolkit.KryptonCheckedListBox()
        Me.KryptonLabel16 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonPage8 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.cmdToggleMAC = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdDefaultMAC = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.chkMAC = New ComponentFactory.Krypton.Toolkit.KryptonCheckedListBox()
        Me.KryptonLabel17 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonPage9 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.cmdTogglePK = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdDefaultPK = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.chkPK = New ComponentFactory.Krypton.Toolkit.KryptonCheckedListBox()
        Me.KryptonLabel18 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picSecureUpload = New System.Windows.Forms.PictureBox()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.picSecure, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIconRename, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.pageSourceUpload, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageSourceUpload.SuspendLayout()
        CType(Me.picUploadMask, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSourceUpload, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageRename, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageRename.SuspendLayout()
        CType(Me.picRenameDestination, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRenameSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageDestination, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageDestination.SuspendLayout()
        CType(Me.navOverwrite, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navOverwrite.SuspendLayout()
        CType(Me.KryptonPage1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage1.SuspendLayout()
        CType(Me.KryptonPage2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDestinationFolder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageDestinationUpload, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageDestinationUpload.SuspendLayout()
        CType(Me.picTempfile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonNavigator3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonNavigator3.SuspendLayout()
        CType(Me.KryptonPage6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage6.SuspendLayout()
        CType(Me.picDestinationFilename, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDestinationUpload, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageOptions.SuspendLayout()
        CType(Me.KryptonNavigator1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonNavigator1.SuspendLayout()
        CType(Me.pageConfig1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageConfig1.SuspendLayout()
        CType(Me.KryptonNavigator2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonNavigator2.SuspendLayout()
        CType(Me.KryptonPage5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage5.SuspendLayout()
        CType(Me.cmbCharSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRetries, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStableTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbTransferMode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageAdvanced, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageAdvanced.SuspendLayout()
        CType(Me.picRemoteNewLineConvention, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLocalNewLineConvention, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUploadBlocksize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDownloadBlocksize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picThrottle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageSecurity, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageSecurity.SuspendLayout()
        CType(Me.KryptonNavigator4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonNavigator4.SuspendLayout()
        CType(Me.KryptonPage3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage3.SuspendLayout()
        CType(Me.cmbAuthenticationType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPrivateKeyFile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPassphrase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonPage4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage4.SuspendLayout()
        CType(Me.KryptonPage7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage7.SuspendLayout()
        CType(Me.KryptonPage8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage8.SuspendLayout()
        CType(Me.KryptonPage9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage9.SuspendLayout()
        CType(Me.picSecureUpload, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.picSecure)
        Me.KryptonPanel.Controls.Add(Me.picIconRename)
        Me.KryptonPanel.Controls.Add(Me.navMain)
        Me.KryptonPanel.Controls.Add(Me.picSecureUpload)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.PictureBox4)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.PictureBox2)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.KryptonPanel.Size = New System.Drawing.Size(527, 284)
        Me.KryptonPanel.TabIndex = 0
        '
        'picSecure
        '
        Me.picSecure.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picSecure.BackColor = System.Drawing.Color.Transparent
        Me.picSecure.Image = My.Resources.Resources.il_SecureFTPdownload
        Me.picSecure.Location = New System.Drawing.Point(12, 240)
        Me.picSecure.Name = "picSecure"
        Me.picSecure.Size = New System.Drawing.Size(32, 32)
        Me.picSecure.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSecure.TabIndex = 121
        Me.picSecure.TabStop = False
        Me.picSecure.Visible = False
        '
        'picIconRename
        '
        Me.picIconRename.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIconRename.BackColor = System.Drawing.Color.Transparent
        Me.picIconRename.Image = My.Resources.Resources.il_FTPSrename
        Me.picIconRename.Location = New System.Drawing.Point(12, 240)
        Me.picIconRename.Name = "picIconRename"
        Me.picIconRename.Size = New System.Drawing.Size(32, 32)
        Me.picIconRename.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIconRename.TabIndex = 128
        Me.picIconRename.TabStop = False
        Me.picIconRename.Visible = False
        '
        'navMain
        '
        Me.navMain.AllowPageReorder = False
        Me.navMain.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navMain.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navMain.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navMain.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.ControlRibbonAppMenu
        Me.navMain.Location = New System.Drawing.Point(12, 12)
        Me.navMain.Name = "navMain"
        Me.navMain.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.BarRibbonTabGroup
        Me.navMain.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.pageFTPserver, Me.pageSource, Me.pageSourceUpload, Me.pageRename, Me.pageDestination, Me.pageDestinationUpload, Me.pageOptions, Me.pageSecurity})
        Me.navMain.SelectedIndex = 0
        Me.navMain.Size = New System.Drawing.Size(503, 220)
        Me.navMain.TabIndex = 127
        Me.navMain.Text = "KryptonNavigator1"
        '
        'pageFTPserver
        '
        Me.pageFTPserver.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageFTPserver.Controls.Add(Me.KryptonLabel1)
        Me.pageFTPserver.Controls.Add(Me.txtPort)
        Me.pageFTPserver.Controls.Add(Me.picPort)
        Me.pageFTPserver.Controls.Add(Me.KryptonLabel3)
        Me.pageFTPserver.Controls.Add(Me.txtPassword)
        Me.pageFTPserver.Controls.Add(Me.picPassword)
        Me.pageFTPserver.Controls.Add(Me.KryptonLabel2)
        Me.pageFTPserver.Controls.Add(Me.txtUsername)
        Me.pageFTPserver.Controls.Add(Me.picUsername)
        Me.pageFTPserver.Controls.Add(Me.lblHostname)
        Me.pageFTPserver.Controls.Add(Me.txtHostname)
        Me.pageFTPserver.Controls.Add(Me.picHostname)
        Me.pageFTPserver.Flags = 65535
        Me.pageFTPserver.ImageSmall = CType(resources.GetObject("pageFTPserver.ImageSmall"), System.Drawing.Image)
        Me.pageFTPserver.LastVisibleSet = True
        Me.pageFTPserver.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageFTPserver.Name = "pageFTPserver"
        Me.pageFTPserver.Size = New System.Drawing.Size(499, 189)
        Me.pageFTPserver.Text = "FTP Server"
        Me.pageFTPserver.TextTitle = "FTP Server"
        Me.pageFTPserver.ToolTipTitle = "Page ToolTip"
        Me.pageFTPserver.UniqueName = "91F63D00123C4CDD91F63D00123C4CDD"
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(374, 10)
        Me.KryptonLabel1.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(39, 20)
        Me.KryptonLabel1.TabIndex = 152
        Me.KryptonLabel1.Values.Text = "Port :"
        '
        'txtPort
        '
        Me.txtPort.Location = New System.Drawing.Point(378, 32)
        Me.txtPort.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
        Me.txtPort.Name = "txtPort"
        Me.txtPort.Size = New System.Drawing.Size(106, 23)
        Me.txtPort.TabIndex = 2
        Me.txtPort.Text = "22"
        '
        'picPort
        '
        Me.picPort.BackColor = System.Drawing.Color.Transparent
        Me.picPort.Image = My.Resources.Resources.pin_blue
        Me.picPort.Location = New System.Drawing.Point(356, 34)
        Me.picPort.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPort.Name = "picPort"
        Me.picPort.Size = New System.Drawing.Size(16, 16)
        Me.picPort.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPort.TabIndex = 151
        Me.picPort.TabStop = False
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(22, 113)
        Me.KryptonLabel3.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(68, 20)
        Me.KryptonLabel3.TabIndex = 149
        Me.KryptonLabel3.Values.Text = "Password :"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(27, 135)
        Me.txtPassword.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtPassword.Size = New System.Drawing.Size(457, 23)
        Me.txtPassword.TabIndex = 4
        Me.txtPassword.UseSystemPasswordChar = True
        '
        'picPassword
        '
        Me.picPassword.BackColor = System.Drawing.Color.Transparent
        Me.picPassword.Image = My.Resources.Resources.pin_blue
        Me.picPassword.Location = New System.Drawing.Point(5, 137)
        Me.picPassword.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPassword.Name = "picPassword"
        Me.picPassword.Size = New System.Drawing.Size(16, 16)
        Me.picPassword.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPassword.TabIndex = 147
        Me.picPassword.TabStop = False
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(22, 61)
        Me.KryptonLabel2.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(71, 20)
        Me.KryptonLabel2.TabIndex = 146
        Me.KryptonLabel2.Values.Text = "Username :"
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(27, 83)
        Me.txtUsername.Margin = New System.Windows.Forms.Padding(3, 10, 15, 3)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(457, 23)
        Me.txtUsername.TabIndex = 3
        '
        'picUsername
        '
        Me.picUsername.BackColor = System.Drawing.Color.Transparent
        Me.picUsername.Image = My.Resources.Resources.pin_blue
        Me.picUsername.Location = New System.Drawing.Point(5, 85)
        Me.picUsername.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picUsername.Name = "picUsername"
        Me.picUsername.Size = New System.Drawing.Size(16, 16)
        Me.picUsername.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picUsername.TabIndex = 144
        Me.picUsername.TabStop = False
        '
        'lblHostname
        '
        Me.lblHostname.Location = New System.Drawing.Point(23, 10)
        Me.lblHostname.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.lblHostname.Name = "lblHostname"
        Me.lblHostname.Size = New System.Drawing.Size(72, 20)
        Me.lblHostname.TabIndex = 143
        Me.lblHostname.Values.Text = "Hostname :"
        '
        'txtHostname
        '
        Me.txtHostname.Location = New System.Drawing.Point(27, 32)
        Me.txtHostname.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
        Me.txtHostname.Name = "txtHostname"
        Me.txtHostname.Size = New System.Drawing.Size(314, 23)
        Me.txtHostname.TabIndex = 1
        '
        'picHostname
        '
        Me.picHostname.BackColor = System.Drawing.Color.Transparent
        Me.picHostname.Image = My.Resources.Resources.pin_blue
        Me.picHostname.Location = New System.Drawing.Point(5, 34)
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
        Me.pageSource.Controls.Add(Me.chkProcesAllFiles)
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
        Me.pageSource.Size = New System.Drawing.Size(499, 189)
        Me.pageSource.Text = "Source"
        Me.pageSource.ToolTipTitle = "Page ToolTip"
        Me.pageSource.UniqueName = "A09DBD42A5C242B8A09DBD42A5C242B8"
        '
        'chkProcesAllFiles
        '
        Me.chkProcesAllFiles.Location = New System.Drawing.Point(27, 147)
        Me.chkProcesAllFiles.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.chkProcesAllFiles.Name = "chkProcesAllFiles"
        Me.chkProcesAllFiles.Size = New System.Drawing.Size(109, 20)
        Me.chkProcesAllFiles.TabIndex = 7
        Me.chkProcesAllFiles.Values.Text = "Process All Files"
        '
        'chkIncludeSubdir
        '
        Me.chkIncludeSubdir.Location = New System.Drawing.Point(27, 60)
        Me.chkIncludeSubdir.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.chkIncludeSubdir.Name = "chkIncludeSubdir"
        Me.chkIncludeSubdir.Size = New System.Drawing.Size(145, 20)
        Me.chkIncludeSubdir.TabIndex = 5
        Me.chkIncludeSubdir.Values.Text = "Include Subdirectories"
        '
        'KryptonLabel12
        '
        Me.KryptonLabel12.Location = New System.Drawing.Point(23, 95)
        Me.KryptonLabel12.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel12.Name = "KryptonLabel12"
        Me.KryptonLabel12.Size = New System.Drawing.Size(208, 20)
        Me.KryptonLabel12.TabIndex = 136
        Me.KryptonLabel12.Values.Text = "Search Pattern (regular-expression) :"
        '
        'txtSearchPattern
        '
        Me.txtSearchPattern.Location = New System.Drawing.Point(27, 117)
        Me.txtSearchPattern.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
        Me.txtSearchPattern.Name = "txtSearchPattern"
        Me.txtSearchPattern.Size = New System.Drawing.Size(457, 25)
        Me.txtSearchPattern.StateCommon.Content.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtSearchPattern.TabIndex = 6
        Me.txtSearchPattern.Text = "."
        '
        'picSearchPattern
        '
        Me.picSearchPattern.BackColor = System.Drawing.Color.Transparent
        Me.picSearchPattern.Image = My.Resources.Resources.pin_blue
        Me.picSearchPattern.Location = New System.Drawing.Point(5, 120)
        Me.picSearchPattern.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSearchPattern.Name = "picSearchPattern"
        Me.picSearchPattern.Size = New System.Drawing.Size(16, 16)
        Me.picSearchPattern.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSearchPattern.TabIndex = 134
        Me.picSearchPattern.TabStop = False
        '
        'KryptonLabel11
        '
        Me.KryptonLabel11.Location = New System.Drawing.Point(22, 10)
        Me.KryptonLabel11.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel11.Name = "KryptonLabel11"
        Me.KryptonLabel11.Size = New System.Drawing.Size(70, 20)
        Me.KryptonLabel11.TabIndex = 133
        Me.KryptonLabel11.Values.Text = "Root Path :"
        '
        'txtRootPath
        '
        Me.txtRootPath.Location = New System.Drawing.Point(27, 32)
        Me.txtRootPath.Margin = New System.Windows.Forms.Padding(3, 10, 15, 3)
        Me.txtRootPath.Name = "txtRootPath"
        Me.txtRootPath.Size = New System.Drawing.Size(457, 23)
        Me.txtRootPath.TabIndex = 4
        '
        'picRootPath
        '
        Me.picRootPath.BackColor = System.Drawing.Color.Transparent
        Me.picRootPath.Image = My.Resources.Resources.pin_blue
        Me.picRootPath.Location = New System.Drawing.Point(5, 34)
        Me.picRootPath.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picRootPath.Name = "picRootPath"
        Me.picRootPath.Size = New System.Drawing.Size(16, 16)
        Me.picRootPath.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRootPath.TabIndex = 131
        Me.picRootPath.TabStop = False
        '
        'pageSourceUpload
        '
        Me.pageSourceUpload.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageSourceUpload.Controls.Add(Me.lblMask)
        Me.pageSourceUpload.Controls.Add(Me.txtUploadMask)
        Me.pageSourceUpload.Controls.Add(Me.picUploadMask)
        Me.pageSourceUpload.Controls.Add(Me.cmdBrowseSourceUpload)
        Me.pageSourceUpload.Controls.Add(Me.cmdBrowseDirUpload)
        Me.pageSourceUpload.Controls.Add(Me.chkUploadMulti)
        Me.pageSourceUpload.Controls.Add(Me.chkUploadIncludeSubdir)
        Me.pageSourceUpload.Controls.Add(Me.lblUpload)
        Me.pageSourceUpload.Controls.Add(Me.txtSourceUpload)
        Me.pageSourceUpload.Controls.Add(Me.picSourceUpload)
        Me.pageSourceUpload.Flags = 65535
        Me.pageSourceUpload.ImageSmall = CType(resources.GetObject("pageSourceUpload.ImageSmall"), System.Drawing.Image)
        Me.pageSourceUpload.LastVisibleSet = True
        Me.pageSourceUpload.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageSourceUpload.Name = "pageSourceUpload"
        Me.pageSourceUpload.Size = New System.Drawing.Size(499, 189)
        Me.pageSourceUpload.Text = "Source"
        Me.pageSourceUpload.ToolTipTitle = "Page ToolTip"
        Me.pageSourceUpload.UniqueName = "05724668595940320572466859594032"
        '
        'lblMask
        '
        Me.lblMask.Enabled = False
        Me.lblMask.Location = New System.Drawing.Point(233, 61)
        Me.lblMask.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.lblMask.Name = "lblMask"
        Me.lblMask.Size = New System.Drawing.Size(63, 20)
        Me.lblMask.TabIndex = 131
        Me.lblMask.Values.Text = "Filemask :"
        '
        'txtUploadMask
        '
        Me.txtUploadMask.Enabled = False
        Me.txtUploadMask.Location = New System.Drawing.Point(321, 61)
        Me.txtUploadMask.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtUploadMask.Name = "txtUploadMask"
        Me.txtUploadMask.Size = New System.Drawing.Size(132, 23)
        Me.txtUploadMask.TabIndex = 13
        Me.txtUploadMask.Text = "*.*"
        '
        'picUploadMask
        '
        Me.picUploadMask.BackColor = System.Drawing.Color.Transparent
        Me.picUploadMask.Enabled = False
        Me.picUploadMask.Image = My.Resources.Resources.pin_blue
        Me.picUploadMask.Location = New System.Drawing.Point(299, 63)
        Me.picUploadMask.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picUploadMask.Name = "picUploadMask"
        Me.picUploadMask.Size = New System.Drawing.Size(16, 16)
        Me.picUploadMask.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picUploadMask.TabIndex = 130
        Me.picUploadMask.TabStop = False
        '
        'cmdBrowseSourceUpload
        '
        Me.cmdBrowseSourceUpload.AutoSize = True
        Me.cmdBrowseSourceUpload.Location = New System.Drawing.Point(459, 28)
        Me.cmdBrowseSourceUpload.Margin = New System.Windows.Forms.Padding(3, 3, 15, 3)
        Me.cmdBrowseSourceUpload.Name = "cmdBrowseSourceUpload"
        Me.cmdBrowseSourceUpload.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseSourceUpload.TabIndex = 9
        Me.cmdBrowseSourceUpload.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseSourceUpload.Values.Text = ""
        '
        'cmdBrowseDirUpload
        '
        Me.cmdBrowseDirUpload.AutoSize = True
        Me.cmdBrowseDirUpload.Location = New System.Drawing.Point(459, 28)
        Me.cmdBrowseDirUpload.Margin = New System.Windows.Forms.Padding(3, 3, 15, 3)
        Me.cmdBrowseDirUpload.Name = "cmdBrowseDirUpload"
        Me.cmdBrowseDirUpload.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseDirUpload.TabIndex = 10
        Me.cmdBrowseDirUpload.Values.Image = My.Resources.Resources.open2_xp
        Me.cmdBrowseDirUpload.Values.Text = ""
        Me.cmdBrowseDirUpload.Visible = False
        '
        'chkUploadMulti
        '
        Me.chkUploadMulti.Location = New System.Drawing.Point(27, 60)
        Me.chkUploadMulti.Name = "chkUploadMulti"
        Me.chkUploadMulti.Size = New System.Drawing.Size(139, 20)
        Me.chkUploadMulti.TabIndex = 11
        Me.chkUploadMulti.Values.Text = "Upload Multiple Files"
        '
        'chkUploadIncludeSubdir
        '
        Me.chkUploadIncludeSubdir.Enabled = False
        Me.chkUploadIncludeSubdir.Location = New System.Drawing.Point(27, 86)
        Me.chkUploadIncludeSubdir.Name = "chkUploadIncludeSubdir"
        Me.chkUploadIncludeSubdir.Size = New System.Drawing.Size(145, 20)
        Me.chkUploadIncludeSubdir.TabIndex = 12
        Me.chkUploadIncludeSubdir.Values.Text = "Include Subdirectories"
        '
        'lblUpload
        '
        Me.lblUpload.Location = New System.Drawing.Point(22, 10)
        Me.lblUpload.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.lblUpload.Name = "lblUpload"
        Me.lblUpload.Size = New System.Drawing.Size(91, 20)
        Me.lblUpload.TabIndex = 125
        Me.lblUpload.Values.Text = "File to upload :"
        '
        'txtSourceUpload
        '
        Me.txtSourceUpload.Location = New System.Drawing.Point(27, 32)
        Me.txtSourceUpload.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtSourceUpload.Name = "txtSourceUpload"
        Me.txtSourceUpload.Size = New System.Drawing.Size(426, 23)
        Me.txtSourceUpload.TabIndex = 8
        '
        'picSourceUpload
        '
        Me.picSourceUpload.BackColor = System.Drawing.Color.Transparent
        Me.picSourceUpload.Image = My.Resources.Resources.pin_blue
        Me.picSourceUpload.Location = New System.Drawing.Point(5, 34)
        Me.picSourceUpload.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSourceUpload.Name = "picSourceUpload"
        Me.picSourceUpload.Size = New System.Drawing.Size(16, 16)
        Me.picSourceUpload.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSourceUpload.TabIndex = 123
        Me.picSourceUpload.TabStop = False
        '
        'pageRename
        '
        Me.pageRename.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageRename.Controls.Add(Me.KryptonLabel22)
        Me.pageRename.Controls.Add(Me.txtRenameDestination)
        Me.pageRename.Controls.Add(Me.picRenameDestination)
        Me.pageRename.Controls.Add(Me.KryptonLabel23)
        Me.pageRename.Controls.Add(Me.txtRenameSource)
        Me.pageRename.Controls.Add(Me.picRenameSource)
        Me.pageRename.Flags = 65534
        Me.pageRename.ImageSmall = CType(resources.GetObject("pageRename.ImageSmall"), System.Drawing.Image)
        Me.pageRename.LastVisibleSet = True
        Me.pageRename.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageRename.Name = "pageRename"
        Me.pageRename.Size = New System.Drawing.Size(499, 189)
        Me.pageRename.Text = "Rename"
        Me.pageRename.ToolTipTitle = "Page ToolTip"
        Me.pageRename.UniqueName = "2161E8D0B3484472598C70774F0D50AC"
        '
        'KryptonLabel22
        '
        Me.KryptonLabel22.Location = New System.Drawing.Point(23, 62)
        Me.KryptonLabel22.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel22.Name = "KryptonLabel22"
        Me.KryptonLabel22.Size = New System.Drawing.Size(83, 20)
        Me.KryptonLabel22.TabIndex = 147
        Me.KryptonLabel22.Values.Text = "To Filename :"
        '
        'txtRenameDestination
        '
        Me.txtRenameDestination.Location = New System.Drawing.Point(27, 84)
        Me.txtRenameDestination.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
        Me.txtRenameDestination.Name = "txtRenameDestination"
        Me.txtRenameDestination.Size = New System.Drawing.Size(457, 23)
        Me.txtRenameDestination.TabIndex = 146
        '
        'picRenameDestination
        '
        Me.picRenameDestination.BackColor = System.Drawing.Color.Transparent
        Me.picRenameDestination.Image = My.Resources.Resources.pin_blue
        Me.picRenameDestination.Location = New System.Drawing.Point(5, 86)
        Me.picRenameDestination.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picRenameDestination.Name = "picRenameDestination"
        Me.picRenameDestination.Size = New System.Drawing.Size(16, 16)
        Me.picRenameDestination.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRenameDestination.TabIndex = 145
        Me.picRenameDestination.TabStop = False
        '
        'KryptonLabel23
        '
        Me.KryptonLabel23.Location = New System.Drawing.Point(22, 10)
        Me.KryptonLabel23.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel23.Name = "KryptonLabel23"
        Me.KryptonLabel23.Size = New System.Drawing.Size(97, 20)
        Me.KryptonLabel23.TabIndex = 144
        Me.KryptonLabel23.Values.Text = "From Filename :"
        '
        'txtRenameSource
        '
        Me.txtRenameSource.Location = New System.Drawing.Point(27, 32)
        Me.txtRenameSource.Margin = New System.Windows.Forms.Padding(3, 10, 15, 3)
        Me.txtRenameSource.Name = "txtRenameSource"
        Me.txtRenameSource.Size = New System.Drawing.Size(457, 23)
        Me.txtRenameSource.TabIndex = 143
        '
        'picRenameSource
        '
        Me.picRenameSource.BackColor = System.Drawing.Color.Transparent
        Me.picRenameSource.Image = My.Resources.Resources.pin_blue
        Me.picRenameSource.Location = New System.Drawing.Point(5, 34)
        Me.picRenameSource.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picRenameSource.Name = "picRenameSource"
        Me.picRenameSource.Size = New System.Drawing.Size(16, 16)
        Me.picRenameSource.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRenameSource.TabIndex = 142
        Me.picRenameSource.TabStop = False
        '
        'pageDestination
        '
        Me.pageDestination.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageDestination.Controls.Add(Me.navOverwrite)
        Me.pageDestination.Controls.Add(Me.cmdBrowseDestination)
        Me.pageDestination.Controls.Add(Me.KryptonLabel14)
        Me.pageDestination.Controls.Add(Me.txtDestinationFolder)
        Me.pageDestination.Controls.Add(Me.picDestinationFolder)
        Me.pageDestination.Flags = 65535
        Me.pageDestination.ImageSmall = CType(resources.GetObject("pageDestination.ImageSmall"), System.Drawing.Image)
        Me.pageDestination.LastVisibleSet = True
        Me.pageDestination.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageDestination.Name = "pageDestination"
        Me.pageDestination.Size = New System.Drawing.Size(499, 189)
        Me.pageDestination.Text = "Destination"
        Me.pageDestination.ToolTipTitle = "Page ToolTip"
        Me.pageDestination.UniqueName = "766DF02C162C4B35766DF02C162C4B35"
        '
        'navOverwrite
        '
        Me.navOverwrite.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navOverwrite.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navOverwrite.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navOverwrite.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.ControlRibbonAppMenu
        Me.navOverwrite.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.navOverwrite.Header.HeaderVisibleSecondary = False
        Me.navOverwrite.Location = New System.Drawing.Point(27, 65)
        Me.navOverwrite.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.navOverwrite.Name = "navOverwrite"
        Me.navOverwrite.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.HeaderGroup
        Me.navOverwrite.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage1, Me.KryptonPage2})
        Me.navOverwrite.SelectedIndex = 0
        Me.navOverwrite.Size = New System.Drawing.Size(154, 57)
        Me.navOverwrite.TabIndex = 124
        Me.navOverwrite.Text = "KryptonNavigator1"
        '
        'KryptonPage1
        '
        Me.KryptonPage1.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage1.Controls.Add(Me.optOverwriteOverwrite)
        Me.KryptonPage1.Controls.Add(Me.optOverwriteSkip)
        Me.KryptonPage1.Flags = 65535
        Me.KryptonPage1.LastVisibleSet = True
        Me.KryptonPage1.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage1.Name = "KryptonPage1"
        Me.KryptonPage1.Size = New System.Drawing.Size(150, 50)
        Me.KryptonPage1.Text = "KryptonPage1"
        Me.KryptonPage1.TextTitle = "If Local File Exists :"
        Me.KryptonPage1.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage1.UniqueName = "03767F055C98457A03767F055C98457A"
        '
        'optOverwriteOverwrite
        '
        Me.optOverwriteOverwrite.Checked = True
        Me.optOverwriteOverwrite.Location = New System.Drawing.Point(68, 8)
        Me.optOverwriteOverwrite.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.optOverwriteOverwrite.Name = "optOverwriteOverwrite"
        Me.optOverwriteOverwrite.Size = New System.Drawing.Size(75, 20)
        Me.optOverwriteOverwrite.TabIndex = 17
        Me.optOverwriteOverwrite.Values.Text = "Overwrite"
        '
        'optOverwriteSkip
        '
        Me.optOverwriteSkip.Location = New System.Drawing.Point(10, 8)
        Me.optOverwriteSkip.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.optOverwriteSkip.Name = "optOverwriteSkip"
        Me.optOverwriteSkip.Size = New System.Drawing.Size(45, 20)
        Me.optOverwriteSkip.TabIndex = 16
        Me.optOverwriteSkip.Values.Text = "Skip"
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
        Me.KryptonPage2.UniqueName = "C9C31825CF094070C9C31825CF094070"
        '
        'cmdBrowseDestination
        '
        Me.cmdBrowseDestination.AutoSize = True
        Me.cmdBrowseDestination.Location = New System.Drawing.Point(459, 28)
        Me.cmdBrowseDestination.Margin = New System.Windows.Forms.Padding(3, 3, 15, 3)
        Me.cmdBrowseDestination.Name = "cmdBrowseDestination"
        Me.cmdBrowseDestination.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseDestination.TabIndex = 15
        Me.cmdBrowseDestination.Values.Image = My.Resources.Resources.open2_xp
        Me.cmdBrowseDestination.Values.Text = ""
        '
        'KryptonLabel14
        '
        Me.KryptonLabel14.Location = New System.Drawing.Point(21, 10)
        Me.KryptonLabel14.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel14.Name = "KryptonLabel14"
        Me.KryptonLabel14.Size = New System.Drawing.Size(117, 20)
        Me.KryptonLabel14.TabIndex = 122
        Me.KryptonLabel14.Values.Text = "Destination Folder :"
        '
        'txtDestinationFolder
        '
        Me.txtDestinationFolder.Location = New System.Drawing.Point(27, 32)
        Me.txtDestinationFolder.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtDestinationFolder.Name = "txtDestinationFolder"
        Me.txtDestinationFolder.Size = New System.Drawing.Size(426, 23)
        Me.txtDestinationFolder.TabIndex = 14
        '
        'picDestinationFolder
        '
        Me.picDestinationFolder.BackColor = System.Drawing.Color.Transparent
        Me.picDestinationFolder.Image = My.Resources.Resources.pin_blue
        Me.picDestinationFolder.Location = New System.Drawing.Point(5, 34)
        Me.picDestinationFolder.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDestinationFolder.Name = "picDestinationFolder"
        Me.picDestinationFolder.Size = New System.Drawing.Size(16, 16)
        Me.picDestinationFolder.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDestinationFolder.TabIndex = 120
        Me.picDestinationFolder.TabStop = False
        '
        'pageDestinationUpload
        '
        Me.pageDestinationUpload.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageDestinationUpload.Controls.Add(Me.chkGenerateFilename)
        Me.pageDestinationUpload.Controls.Add(Me.KryptonLabel5)
        Me.pageDestinationUpload.Controls.Add(Me.txtTempfile)
        Me.pageDestinationUpload.Controls.Add(Me.picTempfile)
        Me.pageDestinationUpload.Controls.Add(Me.chkRename)
        Me.pageDestinationUpload.Controls.Add(Me.KryptonNavigator3)
        Me.pageDestinationUpload.Controls.Add(Me.lblOptionalFilename)
        Me.pageDestinationUpload.Controls.Add(Me.txtDestinationFilename)
        Me.pageDestinationUpload.Controls.Add(Me.picDestinationFilename)
        Me.pageDestinationUpload.Controls.Add(Me.chkCreateDirUpload)
        Me.pageDestinationUpload.Controls.Add(Me.KryptonLabel20)
        Me.pageDestinationUpload.Controls.Add(Me.txtDestinationUpload)
        Me.pageDestinationUpload.Controls.Add(Me.picDestinationUpload)
        Me.pageDestinationUpload.Flags = 65535
        Me.pageDestinationUpload.ImageSmall = CType(resources.GetObject("pageDestinationUpload.ImageSmall"), System.Drawing.Image)
        Me.pageDestinationUpload.LastVisibleSet = True
        Me.pageDestinationUpload.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageDestinationUpload.Name = "pageDestinationUpload"
        Me.pageDestinationUpload.Size = New System.Drawing.Size(499, 189)
        Me.pageDestinationUpload.Text = "Destination"
        Me.pageDestinationUpload.ToolTipTitle = "Page ToolTip"
        Me.pageDestinationUpload.UniqueName = "6422C3EDB65746A96422C3EDB65746A9"
        '
        'chkGenerateFilename
        '
        Me.chkGenerateFilename.Location = New System.Drawing.Point(309, 144)
        Me.chkGenerateFilename.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.chkGenerateFilename.Name = "chkGenerateFilename"
        Me.chkGenerateFilename.Size = New System.Drawing.Size(175, 20)
        Me.chkGenerateFilename.TabIndex = 145
        Me.chkGenerateFilename.Values.Text = "Generate Random Filename"
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(305, 94)
        Me.KryptonLabel5.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(156, 20)
        Me.KryptonLabel5.TabIndex = 144
        Me.KryptonLabel5.Values.Text = "Temp Filename (optional) :"
        '
        'txtTempfile
        '
        Me.txtTempfile.Location = New System.Drawing.Point(309, 116)
        Me.txtTempfile.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
        Me.txtTempfile.Name = "txtTempfile"
        Me.txtTempfile.Size = New System.Drawing.Size(173, 23)
        Me.txtTempfile.TabIndex = 24
        '
        'picTempfile
        '
        Me.picTempfile.BackColor = System.Drawing.Color.Transparent
        Me.picTempfile.Image = My.Resources.Resources.pin_blue
        Me.picTempfile.Location = New System.Drawing.Point(287, 118)
        Me.picTempfile.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picTempfile.Name = "picTempfile"
        Me.picTempfile.Size = New System.Drawing.Size(16, 16)
        Me.picTempfile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTempfile.TabIndex = 143
        Me.picTempfile.TabStop = False
        '
        'chkRename
        '
        Me.chkRename.Location = New System.Drawing.Point(309, 61)
        Me.chkRename.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.chkRename.Name = "chkRename"
        Me.chkRename.Size = New System.Drawing.Size(141, 20)
        Me.chkRename.TabIndex = 21
        Me.chkRename.Values.Text = "Rename After Upload"
        '
        'KryptonNavigator3
        '
        Me.KryptonNavigator3.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.KryptonNavigator3.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.KryptonNavigator3.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.KryptonNavigator3.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.ControlRibbonAppMenu
        Me.KryptonNavigator3.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.KryptonNavigator3.Header.HeaderVisibleSecondary = False
        Me.KryptonNavigator3.Location = New System.Drawing.Point(27, 87)
        Me.KryptonNavigator3.Name = "KryptonNavigator3"
        Me.KryptonNavigator3.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.HeaderGroup
        Me.KryptonNavigator3.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage6})
        Me.KryptonNavigator3.SelectedIndex = 0
        Me.KryptonNavigator3.Size = New System.Drawing.Size(154, 57)
        Me.KryptonNavigator3.TabIndex = 141
        Me.KryptonNavigator3.Text = "KryptonNavigator3"
        '
        'KryptonPage6
        '
        Me.KryptonPage6.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage6.Controls.Add(Me.optRemoteExistsOverwrite)
        Me.KryptonPage6.Controls.Add(Me.optRemoteExistsSkip)
        Me.KryptonPage6.Flags = 65534
        Me.KryptonPage6.LastVisibleSet = True
        Me.KryptonPage6.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage6.Name = "KryptonPage6"
        Me.KryptonPage6.Size = New System.Drawing.Size(150, 50)
        Me.KryptonPage6.Text = "KryptonPage6"
        Me.KryptonPage6.TextTitle = "If Remote File Exists"
        Me.KryptonPage6.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage6.UniqueName = "39079F0D51314DF6FD81A5B999EA359F"
        '
        'optRemoteExistsOverwrite
        '
        Me.optRemoteExistsOverwrite.Checked = True
        Me.optRemoteExistsOverwrite.Location = New System.Drawing.Point(69, 8)
        Me.optRemoteExistsOverwrite.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.optRemoteExistsOverwrite.Name = "optRemoteExistsOverwrite"
        Me.optRemoteExistsOverwrite.Size = New System.Drawing.Size(75, 20)
        Me.optRemoteExistsOverwrite.TabIndex = 23
        Me.optRemoteExistsOverwrite.Values.Text = "Overwrite"
        '
        'optRemoteExistsSkip
        '
        Me.optRemoteExistsSkip.Location = New System.Drawing.Point(11, 8)
        Me.optRemoteExistsSkip.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.optRemoteExistsSkip.Name = "optRemoteExistsSkip"
        Me.optRemoteExistsSkip.Size = New System.Drawing.Size(45, 20)
        Me.optRemoteExistsSkip.TabIndex = 22
        Me.optRemoteExistsSkip.Values.Text = "Skip"
        '
        'lblOptionalFilename
        '
        Me.lblOptionalFilename.Location = New System.Drawing.Point(305, 10)
        Me.lblOptionalFilename.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.lblOptionalFilename.Name = "lblOptionalFilename"
        Me.lblOptionalFilename.Size = New System.Drawing.Size(122, 20)
        Me.lblOptionalFilename.TabIndex = 140
        Me.lblOptionalFilename.Values.Text = "Filename (optional) :"
        '
        'txtDestinationFilename
        '
        Me.txtDestinationFilename.Location = New System.Drawing.Point(309, 32)
        Me.txtDestinationFilename.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
        Me.txtDestinationFilename.Name = "txtDestinationFilename"
        Me.txtDestinationFilename.Size = New System.Drawing.Size(173, 23)
        Me.txtDestinationFilename.TabIndex = 19
        '
        'picDestinationFilename
        '
        Me.picDestinationFilename.BackColor = System.Drawing.Color.Transparent
        Me.picDestinationFilename.Image = My.Resources.Resources.pin_blue
        Me.picDestinationFilename.Location = New System.Drawing.Point(287, 34)
        Me.picDestinationFilename.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDestinationFilename.Name = "picDestinationFilename"
        Me.picDestinationFilename.Size = New System.Drawing.Size(16, 16)
        Me.picDestinationFilename.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDestinationFilename.TabIndex = 138
        Me.picDestinationFilename.TabStop = False
        '
        'chkCreateDirUpload
        '
        Me.chkCreateDirUpload.Checked = True
        Me.chkCreateDirUpload.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCreateDirUpload.Location = New System.Drawing.Point(27, 60)
        Me.chkCreateDirUpload.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.chkCreateDirUpload.Name = "chkCreateDirUpload"
        Me.chkCreateDirUpload.Size = New System.Drawing.Size(166, 20)
        Me.chkCreateDirUpload.TabIndex = 20
        Me.chkCreateDirUpload.Values.Text = "Create Missing Directories"
        '
        'KryptonLabel20
        '
        Me.KryptonLabel20.Location = New System.Drawing.Point(21, 10)
        Me.KryptonLabel20.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel20.Name = "KryptonLabel20"
        Me.KryptonLabel20.Size = New System.Drawing.Size(117, 20)
        Me.KryptonLabel20.TabIndex = 136
        Me.KryptonLabel20.Values.Text = "Destination Folder :"
        '
        'txtDestinationUpload
        '
        Me.txtDestinationUpload.Location = New System.Drawing.Point(27, 32)
        Me.txtDestinationUpload.Margin = New System.Windows.Forms.Padding(3, 10, 15, 3)
        Me.txtDestinationUpload.Name = "txtDestinationUpload"
        Me.txtDestinationUpload.Size = New System.Drawing.Size(238, 23)
        Me.txtDestinationUpload.TabIndex = 18
        '
        'picDestinationUpload
        '
        Me.picDestinationUpload.BackColor = System.Drawing.Color.Transparent
        Me.picDestinationUpload.Image = My.Resources.Resources.pin_blue
        Me.picDestinationUpload.Location = New System.Drawing.Point(5, 34)
        Me.picDestinationUpload.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDestinationUpload.Name = "picDestinationUpload"
        Me.picDestinationUpload.Size = New System.Drawing.Size(16, 16)
        Me.picDestinationUpload.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDestinationUpload.TabIndex = 134
        Me.picDestinationUpload.TabStop = False
        '
        'pageOptions
        '
        Me.pageOptions.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageOptions.Controls.Add(Me.KryptonNavigator1)
        Me.pageOptions.Flags = 65535
        Me.pageOptions.ImageSmall = CType(resources.GetObject("pageOptions.ImageSmall"), System.Drawing.Image)
        Me.pageOptions.LastVisibleSet = True
        Me.pageOptions.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageOptions.Name = "pageOptions"
        Me.pageOptions.Size = New System.Drawing.Size(499, 189)
        Me.pageOptions.Text = "Options"
        Me.pageOptions.ToolTipTitle = "Page ToolTip"
        Me.pageOptions.UniqueName = "0EBA2B15F7814A090EBA2B15F7814A09"
        '
        'KryptonNavigator1
        '
        Me.KryptonNavigator1.AllowPageReorder = False
        Me.KryptonNavigator1.Bar.ItemSizing = ComponentFactory.Krypton.Navigator.BarItemSizing.SameWidthAndHeight
        Me.KryptonNavigator1.Bar.TabBorderStyle = ComponentFactory.Krypton.Toolkit.TabBorderStyle.SlantEqualFar
        Me.KryptonNavigator1.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.KryptonNavigator1.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.KryptonNavigator1.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.KryptonNavigator1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonNavigator1.Location = New System.Drawing.Point(0, 0)
        Me.KryptonNavigator1.Name = "KryptonNavigator1"
        Me.KryptonNavigator1.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.pageConfig1, Me.pageAdvanced})
        Me.KryptonNavigator1.SelectedIndex = 0
        Me.KryptonNavigator1.Size = New System.Drawing.Size(499, 189)
        Me.KryptonNavigator1.TabIndex = 129
        Me.KryptonNavigator1.Text = "KryptonNavigator1"
        '
        'pageConfig1
        '
        Me.pageConfig1.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageConfig1.Controls.Add(Me.KryptonNavigator2)
        Me.pageConfig1.Controls.Add(Me.chkSecureMode)
        Me.pageConfig1.Controls.Add(Me.KryptonLabel13)
        Me.pageConfig1.Controls.Add(Me.chkRemoveDir)
        Me.pageConfig1.Controls.Add(Me.cmbCharSet)
        Me.pageConfig1.Controls.Add(Me.picRetries)
        Me.pageConfig1.Controls.Add(Me.KryptonLabel6)
        Me.pageConfig1.Controls.Add(Me.txtRetries)
        Me.pageConfig1.Controls.Add(Me.lblStableTime)
        Me.pageConfig1.Controls.Add(Me.lblTransferMode)
        Me.pageConfig1.Controls.Add(Me.chkKeepDirs)
        Me.pageConfig1.Controls.Add(Me.txtStableTime)
        Me.pageConfig1.Controls.Add(Me.chkAutoDelete)
        Me.pageConfig1.Controls.Add(Me.chkVerboseLogging)
        Me.pageConfig1.Controls.Add(Me.picStableTime)
        Me.pageConfig1.Controls.Add(Me.cmbTransferMode)
        Me.pageConfig1.Controls.Add(Me.chkCheckStableTime)
        Me.pageConfig1.Flags = 65534
        Me.pageConfig1.LastVisibleSet = True
        Me.pageConfig1.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageConfig1.Name = "pageConfig1"
        Me.pageConfig1.Size = New System.Drawing.Size(497, 163)
        Me.pageConfig1.Text = "Standard"
        Me.pageConfig1.ToolTipTitle = "Page ToolTip"
        Me.pageConfig1.UniqueName = "3A56CD17E8024555B39A19890FD0B72A"
        '
        'KryptonNavigator2
        '
        Me.KryptonNavigator2.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.KryptonNavigator2.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.KryptonNavigator2.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.KryptonNavigator2.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.ControlRibbonAppMenu
        Me.KryptonNavigator2.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.KryptonNavigator2.Header.HeaderVisibleSecondary = False
        Me.KryptonNavigator2.Location = New System.Drawing.Point(293, 98)
        Me.KryptonNavigator2.Name = "KryptonNavigator2"
        Me.KryptonNavigator2.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.HeaderGroup
        Me.KryptonNavigator2.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage5})
        Me.KryptonNavigator2.SelectedIndex = 0
        Me.KryptonNavigator2.Size = New System.Drawing.Size(171, 57)
        Me.KryptonNavigator2.TabIndex = 159
        Me.KryptonNavigator2.Text = "KryptonNavigator2"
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
        Me.chkV3.Location = New System.Drawing.Point(12, 9)
        Me.chkV3.Margin = New System.Windows.Forms.Padding(5, 5, 3, 3)
        Me.chkV3.Name = "chkV3"
        Me.chkV3.Size = New System.Drawing.Size(30, 20)
        Me.chkV3.TabIndex = 33
        Me.chkV3.Values.Text = "3"
        '
        'chkV6
        '
        Me.chkV6.Checked = True
        Me.chkV6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkV6.Location = New System.Drawing.Point(126, 9)
        Me.chkV6.Margin = New System.Windows.Forms.Padding(5, 5, 3, 3)
        Me.chkV6.Name = "chkV6"
        Me.chkV6.Size = New System.Drawing.Size(30, 20)
        Me.chkV6.TabIndex = 36
        Me.chkV6.Values.Text = "6"
        '
        'chkV5
        '
        Me.chkV5.Checked = True
        Me.chkV5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkV5.Location = New System.Drawing.Point(88, 9)
        Me.chkV5.Margin = New System.Windows.Forms.Padding(5, 5, 3, 3)
        Me.chkV5.Name = "chkV5"
        Me.chkV5.Size = New System.Drawing.Size(30, 20)
        Me.chkV5.TabIndex = 35
        Me.chkV5.Values.Text = "5"
        '
        'chkV4
        '
        Me.chkV4.Checked = True
        Me.chkV4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkV4.Location = New System.Drawing.Point(50, 9)
        Me.chkV4.Margin = New System.Windows.Forms.Padding(5, 5, 3, 3)
        Me.chkV4.Name = "chkV4"
        Me.chkV4.Size = New System.Drawing.Size(30, 20)
        Me.chkV4.TabIndex = 34
        Me.chkV4.Values.Text = "4"
        '
        'chkSecureMode
        '
        Me.chkSecureMode.Location = New System.Drawing.Point(293, 75)
        Me.chkSecureMode.Name = "chkSecureMode"
        Me.chkSecureMode.Size = New System.Drawing.Size(95, 20)
        Me.chkSecureMode.TabIndex = 32
        Me.chkSecureMode.Values.Text = "Secure Mode"
        '
        'KryptonLabel13
        '
        Me.KryptonLabel13.Location = New System.Drawing.Point(30, 16)
        Me.KryptonLabel13.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel13.Name = "KryptonLabel13"
        Me.KryptonLabel13.Size = New System.Drawing.Size(54, 20)
        Me.KryptonLabel13.TabIndex = 152
        Me.KryptonLabel13.Values.Text = "Retries :"
        '
        'chkRemoveDir
        '
        Me.chkRemoveDir.Location = New System.Drawing.Point(293, 31)
        Me.chkRemoveDir.Name = "chkRemoveDir"
        Me.chkRemoveDir.Size = New System.Drawing.Size(167, 20)
        Me.chkRemoveDir.TabIndex = 30
        Me.chkRemoveDir.Values.Text = "Remove Empty Directories"
        '
        'cmbCharSet
        '
        Me.cmbCharSet.DropDownWidth = 109
        Me.cmbCharSet.Items.AddRange(New Object() {"Default", "ASCII", "BigEndianUnicode", "Unicode", "UTF32", "UTF7", "UTF8", "Codepage 437", "Codepage 850", "Codepage 852", "Codepage 865", "Codepage 1250", "Codepage 1252"})
        Me.cmbCharSet.Location = New System.Drawing.Point(109, 64)
        Me.cmbCharSet.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmbCharSet.Name = "cmbCharSet"
        Me.cmbCharSet.Size = New System.Drawing.Size(153, 21)
        Me.cmbCharSet.TabIndex = 26
        '
        'picRetries
        '
        Me.picRetries.BackColor = System.Drawing.Color.Transparent
        Me.picRetries.Image = My.Resources.Resources.pin_blue
        Me.picRetries.Location = New System.Drawing.Point(87, 18)
        Me.picRetries.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picRetries.Name = "picRetries"
        Me.picRetries.Size = New System.Drawing.Size(16, 16)
        Me.picRetries.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRetries.TabIndex = 150
        Me.picRetries.TabStop = False
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.Location = New System.Drawing.Point(18, 65)
        Me.KryptonLabel6.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(89, 20)
        Me.KryptonLabel6.TabIndex = 171
        Me.KryptonLabel6.Values.Text = "Character Set :"
        '
        'txtRetries
        '
        Me.txtRetries.Location = New System.Drawing.Point(109, 16)
        Me.txtRetries.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
        Me.txtRetries.Name = "txtRetries"
        Me.txtRetries.Size = New System.Drawing.Size(52, 23)
        Me.txtRetries.TabIndex = 23
        Me.txtRetries.Text = "0"
        '
        'lblStableTime
        '
        Me.lblStableTime.Enabled = False
        Me.lblStableTime.Location = New System.Drawing.Point(205, 130)
        Me.lblStableTime.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.lblStableTime.Name = "lblStableTime"
        Me.lblStableTime.Size = New System.Drawing.Size(31, 20)
        Me.lblStableTime.TabIndex = 165
        Me.lblStableTime.Values.Text = "sec."
        '
        'lblTransferMode
        '
        Me.lblTransferMode.Location = New System.Drawing.Point(11, 40)
        Me.lblTransferMode.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.lblTransferMode.Name = "lblTransferMode"
        Me.lblTransferMode.Size = New System.Drawing.Size(96, 20)
        Me.lblTransferMode.TabIndex = 158
        Me.lblTransferMode.Values.Text = "Transfer Mode :"
        '
        'chkKeepDirs
        '
        Me.chkKeepDirs.Checked = True
        Me.chkKeepDirs.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkKeepDirs.Enabled = False
        Me.chkKeepDirs.Location = New System.Drawing.Point(293, 53)
        Me.chkKeepDirs.Name = "chkKeepDirs"
        Me.chkKeepDirs.Size = New System.Drawing.Size(157, 20)
        Me.chkKeepDirs.TabIndex = 31
        Me.chkKeepDirs.Values.Text = "Keep Directory Structure"
        '
        'txtStableTime
        '
        Me.txtStableTime.Enabled = False
        Me.txtStableTime.Location = New System.Drawing.Point(158, 130)
        Me.txtStableTime.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.txtStableTime.Name = "txtStableTime"
        Me.txtStableTime.Size = New System.Drawing.Size(45, 23)
        Me.txtStableTime.TabIndex = 28
        Me.txtStableTime.Text = "5"
        Me.txtStableTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkAutoDelete
        '
        Me.chkAutoDelete.Location = New System.Drawing.Point(293, 9)
        Me.chkAutoDelete.Name = "chkAutoDelete"
        Me.chkAutoDelete.Size = New System.Drawing.Size(112, 20)
        Me.chkAutoDelete.TabIndex = 29
        Me.chkAutoDelete.Values.Text = "AutoDelete Files"
        '
        'chkVerboseLogging
        '
        Me.chkVerboseLogging.Location = New System.Drawing.Point(14, 104)
        Me.chkVerboseLogging.Name = "chkVerboseLogging"
        Me.chkVerboseLogging.Size = New System.Drawing.Size(116, 20)
        Me.chkVerboseLogging.TabIndex = 26
        Me.chkVerboseLogging.Values.Text = "Verbose Logging"
        '
        'picStableTime
        '
        Me.picStableTime.BackColor = System.Drawing.Color.Transparent
        Me.picStableTime.Enabled = False
        Me.picStableTime.Image = My.Resources.Resources.pin_blue
        Me.picStableTime.Location = New System.Drawing.Point(136, 132)
        Me.picStableTime.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picStableTime.Name = "picStableTime"
        Me.picStableTime.Size = New System.Drawing.Size(16, 16)
        Me.picStableTime.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picStableTime.TabIndex = 163
        Me.picStableTime.TabStop = False
        '
        'cmbTransferMode
        '
        Me.cmbTransferMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTransferMode.DropDownWidth = 109
        Me.cmbTransferMode.Items.AddRange(New Object() {"Ascii", "Image"})
        Me.cmbTransferMode.Location = New System.Drawing.Point(109, 39)
        Me.cmbTransferMode.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmbTransferMode.Name = "cmbTransferMode"
        Me.cmbTransferMode.Size = New System.Drawing.Size(91, 21)
        Me.cmbTransferMode.TabIndex = 24
        '
        'chkCheckStableTime
        '
        Me.chkCheckStableTime.Location = New System.Drawing.Point(14, 130)
        Me.chkCheckStableTime.Name = "chkCheckStableTime"
        Me.chkCheckStableTime.Size = New System.Drawing.Size(124, 20)
        Me.chkCheckStableTime.TabIndex = 27
        Me.chkCheckStableTime.Values.Text = "Check Stabletime :"
        '
        'pageAdvanced
        '
        Me.pageAdvanced.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageAdvanced.Controls.Add(Me.chkAutoAdjustCiphers)
        Me.pageAdvanced.Controls.Add(Me.lblNewline2)
        Me.pageAdvanced.Controls.Add(Me.picRemoteNewLineConvention)
        Me.pageAdvanced.Controls.Add(Me.txtRemoteNewLineConvention)
        Me.pageAdvanced.Controls.Add(Me.lblNewline1)
        Me.pageAdvanced.Controls.Add(Me.picLocalNewLineConvention)
        Me.pageAdvanced.Controls.Add(Me.txtLocalNewLineConvention)
        Me.pageAdvanced.Controls.Add(Me.chkAutoAdjust)
        Me.pageAdvanced.Controls.Add(Me.KryptonLabel9)
        Me.pageAdvanced.Controls.Add(Me.KryptonLabel10)
        Me.pageAdvanced.Controls.Add(Me.picUploadBlocksize)
        Me.pageAdvanced.Controls.Add(Me.txtUploadBlocksize)
        Me.pageAdvanced.Controls.Add(Me.KryptonLabel7)
        Me.pageAdvanced.Controls.Add(Me.KryptonLabel8)
        Me.pageAdvanced.Controls.Add(Me.picDownloadBlocksize)
        Me.pageAdvanced.Controls.Add(Me.txtDownloadBlocksize)
        Me.pageAdvanced.Controls.Add(Me.lblThrottle2)
        Me.pageAdvanced.Controls.Add(Me.lblThrottle)
        Me.pageAdvanced.Controls.Add(Me.picThrottle)
        Me.pageAdvanced.Controls.Add(Me.txtThrottle)
        Me.pageAdvanced.Flags = 65534
        Me.pageAdvanced.LastVisibleSet = True
        Me.pageAdvanced.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageAdvanced.Name = "pageAdvanced"
        Me.pageAdvanced.Size = New System.Drawing.Size(497, 163)
        Me.pageAdvanced.Text = "Advanced"
        Me.pageAdvanced.ToolTipTitle = "Page ToolTip"
        Me.pageAdvanced.UniqueName = "F157DD79ABCF47962F86E10C37DD39AE"
        '
        'chkAutoAdjustCiphers
        '
        Me.chkAutoAdjustCiphers.Checked = True
        Me.chkAutoAdjustCiphers.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAutoAdjustCiphers.Location = New System.Drawing.Point(26, 122)
        Me.chkAutoAdjustCiphers.Name = "chkAutoAdjustCiphers"
        Me.chkAutoAdjustCiphers.Size = New System.Drawing.Size(125, 20)
        Me.chkAutoAdjustCiphers.TabIndex = 41
        Me.chkAutoAdjustCiphers.Values.Text = "AutoAdjustCiphers"
        '
        'lblNewline2
        '
        Me.lblNewline2.Location = New System.Drawing.Point(220, 139)
        Me.lblNewline2.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.lblNewline2.Name = "lblNewline2"
        Me.lblNewline2.Size = New System.Drawing.Size(172, 20)
        Me.lblNewline2.TabIndex = 171
        Me.lblNewline2.Values.Text = "Remote NewLineConvention :"
        '
        'picRemoteNewLineConvention
        '
        Me.picRemoteNewLineConvention.BackColor = System.Drawing.Color.Transparent
        Me.picRemoteNewLineConvention.Image = My.Resources.Resources.pin_blue
        Me.picRemoteNewLineConvention.Location = New System.Drawing.Point(395, 141)
        Me.picRemoteNewLineConvention.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picRemoteNewLineConvention.Name = "picRemoteNewLineConvention"
        Me.picRemoteNewLineConvention.Size = New System.Drawing.Size(16, 16)
        Me.picRemoteNewLineConvention.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRemoteNewLineConvention.TabIndex = 170
        Me.picRemoteNewLineConvention.TabStop = False
        '
        'txtRemoteNewLineConvention
        '
        Me.txtRemoteNewLineConvention.Location = New System.Drawing.Point(417, 139)
        Me.txtRemoteNewLineConvention.Name = "txtRemoteNewLineConvention"
        Me.txtRemoteNewLineConvention.Size = New System.Drawing.Size(67, 23)
        Me.txtRemoteNewLineConvention.TabIndex = 43
        Me.txtRemoteNewLineConvention.Text = "CrLf"
        '
        'lblNewline1
        '
        Me.lblNewline1.Location = New System.Drawing.Point(234, 118)
        Me.lblNewline1.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.lblNewline1.Name = "lblNewline1"
        Me.lblNewline1.Size = New System.Drawing.Size(158, 20)
        Me.lblNewline1.TabIndex = 168
        Me.lblNewline1.Values.Text = "Local NewLineConvention :"
        '
        'picLocalNewLineConvention
        '
        Me.picLocalNewLineConvention.BackColor = System.Drawing.Color.Transparent
        Me.picLocalNewLineConvention.Image = My.Resources.Resources.pin_blue
        Me.picLocalNewLineConvention.Location = New System.Drawing.Point(395, 120)
        Me.picLocalNewLineConvention.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picLocalNewLineConvention.Name = "picLocalNewLineConvention"
        Me.picLocalNewLineConvention.Size = New System.Drawing.Size(16, 16)
        Me.picLocalNewLineConvention.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picLocalNewLineConvention.TabIndex = 167
        Me.picLocalNewLineConvention.TabStop = False
        '
        'txtLocalNewLineConvention
        '
        Me.txtLocalNewLineConvention.Location = New System.Drawing.Point(417, 118)
        Me.txtLocalNewLineConvention.Name = "txtLocalNewLineConvention"
        Me.txtLocalNewLineConvention.Size = New System.Drawing.Size(67, 23)
        Me.txtLocalNewLineConvention.TabIndex = 42
        Me.txtLocalNewLineConvention.Text = "CrLf"
        '
        'chkAutoAdjust
        '
        Me.chkAutoAdjust.Checked = True
        Me.chkAutoAdjust.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAutoAdjust.Location = New System.Drawing.Point(26, 96)
        Me.chkAutoAdjust.Name = "chkAutoAdjust"
        Me.chkAutoAdjust.Size = New System.Drawing.Size(158, 20)
        Me.chkAutoAdjust.TabIndex = 40
        Me.chkAutoAdjust.Values.Text = "AutoAdjustTransferBlock"
        '
        'KryptonLabel9
        '
        Me.KryptonLabel9.Location = New System.Drawing.Point(227, 61)
        Me.KryptonLabel9.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel9.Name = "KryptonLabel9"
        Me.KryptonLabel9.Size = New System.Drawing.Size(161, 20)
        Me.KryptonLabel9.TabIndex = 165
        Me.KryptonLabel9.Values.Text = "Bytes (0=use optimal value)"
        '
        'KryptonLabel10
        '
        Me.KryptonLabel10.Location = New System.Drawing.Point(24, 61)
        Me.KryptonLabel10.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel10.Name = "KryptonLabel10"
        Me.KryptonLabel10.Size = New System.Drawing.Size(109, 20)
        Me.KryptonLabel10.TabIndex = 164
        Me.KryptonLabel10.Values.Text = "Upload blocksize :"
        '
        'picUploadBlocksize
        '
        Me.picUploadBlocksize.BackColor = System.Drawing.Color.Transparent
        Me.picUploadBlocksize.Image = My.Resources.Resources.pin_blue
        Me.picUploadBlocksize.Location = New System.Drawing.Point(136, 63)
        Me.picUploadBlocksize.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picUploadBlocksize.Name = "picUploadBlocksize"
        Me.picUploadBlocksize.Size = New System.Drawing.Size(16, 16)
        Me.picUploadBlocksize.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picUploadBlocksize.TabIndex = 163
        Me.picUploadBlocksize.TabStop = False
        '
        'txtUploadBlocksize
        '
        Me.txtUploadBlocksize.Location = New System.Drawing.Point(158, 61)
        Me.txtUploadBlocksize.Name = "txtUploadBlocksize"
        Me.txtUploadBlocksize.Size = New System.Drawing.Size(67, 23)
        Me.txtUploadBlocksize.TabIndex = 39
        Me.txtUploadBlocksize.Text = "0"
        Me.txtUploadBlocksize.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(227, 35)
        Me.KryptonLabel7.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(161, 20)
        Me.KryptonLabel7.TabIndex = 161
        Me.KryptonLabel7.Values.Text = "Bytes (0=use optimal value)"
        '
        'KryptonLabel8
        '
        Me.KryptonLabel8.Location = New System.Drawing.Point(8, 35)
        Me.KryptonLabel8.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel8.Name = "KryptonLabel8"
        Me.KryptonLabel8.Size = New System.Drawing.Size(125, 20)
        Me.KryptonLabel8.TabIndex = 160
        Me.KryptonLabel8.Values.Text = "Download blocksize :"
        '
        'picDownloadBlocksize
        '
        Me.picDownloadBlocksize.BackColor = System.Drawing.Color.Transparent
        Me.picDownloadBlocksize.Image = My.Resources.Resources.pin_blue
        Me.picDownloadBlocksize.Location = New System.Drawing.Point(136, 37)
        Me.picDownloadBlocksize.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDownloadBlocksize.Name = "picDownloadBlocksize"
        Me.picDownloadBlocksize.Size = New System.Drawing.Size(16, 16)
        Me.picDownloadBlocksize.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDownloadBlocksize.TabIndex = 159
        Me.picDownloadBlocksize.TabStop = False
        '
        'txtDownloadBlocksize
        '
        Me.txtDownloadBlocksize.Location = New System.Drawing.Point(158, 35)
        Me.txtDownloadBlocksize.Name = "txtDownloadBlocksize"
        Me.txtDownloadBlocksize.Size = New System.Drawing.Size(67, 23)
        Me.txtDownloadBlocksize.TabIndex = 38
        Me.txtDownloadBlocksize.Text = "0"
        Me.txtDownloadBlocksize.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblThrottle2
        '
        Me.lblThrottle2.Location = New System.Drawing.Point(227, 9)
        Me.lblThrottle2.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.lblThrottle2.Name = "lblThrottle2"
        Me.lblThrottle2.Size = New System.Drawing.Size(35, 20)
        Me.lblThrottle2.TabIndex = 157
        Me.lblThrottle2.Values.Text = "Kb/s"
        '
        'lblThrottle
        '
        Me.lblThrottle.Location = New System.Drawing.Point(74, 9)
        Me.lblThrottle.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.lblThrottle.Name = "lblThrottle"
        Me.lblThrottle.Size = New System.Drawing.Size(59, 20)
        Me.lblThrottle.TabIndex = 156
        Me.lblThrottle.Values.Text = "Throttle :"
        '
        'picThrottle
        '
        Me.picThrottle.BackColor = System.Drawing.Color.Transparent
        Me.picThrottle.Image = My.Resources.Resources.pin_blue
        Me.picThrottle.Location = New System.Drawing.Point(136, 11)
        Me.picThrottle.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picThrottle.Name = "picThrottle"
        Me.picThrottle.Size = New System.Drawing.Size(16, 16)
        Me.picThrottle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picThrottle.TabIndex = 154
        Me.picThrottle.TabStop = False
        '
        'txtThrottle
        '
        Me.txtThrottle.Location = New System.Drawing.Point(158, 9)
        Me.txtThrottle.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
        Me.txtThrottle.Name = "txtThrottle"
        Me.txtThrottle.Size = New System.Drawing.Size(67, 23)
        Me.txtThrottle.TabIndex = 37
        Me.txtThrottle.Text = "0"
        Me.txtThrottle.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pageSecurity
        '
        Me.pageSecurity.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageSecurity.Controls.Add(Me.KryptonNavigator4)
        Me.pageSecurity.Flags = 65535
        Me.pageSecurity.ImageSmall = CType(resources.GetObject("pageSecurity.ImageSmall"), System.Drawing.Image)
        Me.pageSecurity.LastVisibleSet = True
        Me.pageSecurity.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageSecurity.Name = "pageSecurity"
        Me.pageSecurity.Size = New System.Drawing.Size(499, 189)
        Me.pageSecurity.Text = "Security"
        Me.pageSecurity.ToolTipTitle = "Page ToolTip"
        Me.pageSecurity.UniqueName = "3F49D13F14FD44613F49D13F14FD4461"
        '
        'KryptonNavigator4
        '
        Me.KryptonNavigator4.AllowPageReorder = False
        Me.KryptonNavigator4.Bar.ItemSizing = ComponentFactory.Krypton.Navigator.BarItemSizing.SameWidthAndHeight
        Me.KryptonNavigator4.Bar.TabBorderStyle = ComponentFactory.Krypton.Toolkit.TabBorderStyle.SlantEqualFar
        Me.KryptonNavigator4.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.KryptonNavigator4.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.KryptonNavigator4.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.KryptonNavigator4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonNavigator4.Location = New System.Drawing.Point(0, 0)
        Me.KryptonNavigator4.Name = "KryptonNavigator4"
        Me.KryptonNavigator4.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage3, Me.KryptonPage4, Me.KryptonPage7, Me.KryptonPage8, Me.KryptonPage9})
        Me.KryptonNavigator4.SelectedIndex = 0
        Me.KryptonNavigator4.Size = New System.Drawing.Size(499, 189)
        Me.KryptonNavigator4.TabIndex = 154
        Me.KryptonNavigator4.Text = "KryptonNavigator4"
        '
        'KryptonPage3
        '
        Me.KryptonPage3.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage3.Controls.Add(Me.cmbAuthenticationType)
        Me.KryptonPage3.Controls.Add(Me.KryptonLabel4)
        Me.KryptonPage3.Controls.Add(Me.txtPassphrase)
        Me.KryptonPage3.Controls.Add(Me.cmdGenerateKeypair)
        Me.KryptonPage3.Controls.Add(Me.picPrivateKeyFile)
        Me.KryptonPage3.Controls.Add(Me.picPassphrase)
        Me.KryptonPage3.Controls.Add(Me.lblP2)
        Me.KryptonPage3.Controls.Add(Me.cmdBrowsePrivateKeyFile)
        Me.KryptonPage3.Controls.Add(Me.lblP1)
        Me.KryptonPage3.Controls.Add(Me.txtPrivateKeyFile)
        Me.KryptonPage3.Flags = 65534
        Me.KryptonPage3.LastVisibleSet = True
        Me.KryptonPage3.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage3.Name = "KryptonPage3"
        Me.KryptonPage3.Size = New System.Drawing.Size(497, 163)
        Me.KryptonPage3.Text = "Authentication"
        Me.KryptonPage3.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage3.UniqueName = "A04EB8D2CE6E4647278388868DC3AF56"
        '
        'cmbAuthenticationType
        '
        Me.cmbAuthenticationType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAuthenticationType.DropDownWidth = 121
        Me.cmbAuthenticationType.Items.AddRange(New Object() {"PASSWORD", "PUBLICKEY"})
        Me.cmbAuthenticationType.Location = New System.Drawing.Point(13, 31)
        Me.cmbAuthenticationType.Name = "cmbAuthenticationType"
        Me.cmbAuthenticationType.Size = New System.Drawing.Size(131, 21)
        Me.cmbAuthenticationType.TabIndex = 33
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(10, 10)
        Me.KryptonLabel4.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(126, 20)
        Me.KryptonLabel4.TabIndex = 151
        Me.KryptonLabel4.Values.Text = "Authentication Type :"
        '
        'txtPassphrase
        '
        Me.txtPassphrase.Location = New System.Drawing.Point(174, 79)
        Me.txtPassphrase.Margin = New System.Windows.Forms.Padding(3, 10, 15, 3)
        Me.txtPassphrase.Name = "txtPassphrase"
        Me.txtPassphrase.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtPassphrase.Size = New System.Drawing.Size(256, 23)
        Me.txtPassphrase.TabIndex = 36
        Me.txtPassphrase.UseSystemPasswordChar = True
        '
        'cmdGenerateKeypair
        '
        Me.cmdGenerateKeypair.Location = New System.Drawing.Point(13, 71)
        Me.cmdGenerateKeypair.Name = "cmdGenerateKeypair"
        Me.cmdGenerateKeypair.Size = New System.Drawing.Size(104, 28)
        Me.cmdGenerateKeypair.TabIndex = 152
        Me.cmdGenerateKeypair.Values.Image = CType(resources.GetObject("cmdGenerateKeypair.Values.Image"), System.Drawing.Image)
        Me.cmdGenerateKeypair.Values.Text = "Generate Key"
        Me.cmdGenerateKeypair.Visible = False
        '
        'picPrivateKeyFile
        '
        Me.picPrivateKeyFile.BackColor = System.Drawing.Color.Transparent
        Me.picPrivateKeyFile.Image = My.Resources.Resources.pin_blue
        Me.picPrivateKeyFile.Location = New System.Drawing.Point(152, 34)
        Me.picPrivateKeyFile.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPrivateKeyFile.Name = "picPrivateKeyFile"
        Me.picPrivateKeyFile.Size = New System.Drawing.Size(16, 16)
        Me.picPrivateKeyFile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPrivateKeyFile.TabIndex = 144
        Me.picPrivateKeyFile.TabStop = False
        '
        'picPassphrase
        '
        Me.picPassphrase.BackColor = System.Drawing.Color.Transparent
        Me.picPassphrase.Image = My.Resources.Resources.pin_blue
        Me.picPassphrase.Location = New System.Drawing.Point(152, 81)
        Me.picPassphrase.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPassphrase.Name = "picPassphrase"
        Me.picPassphrase.Size = New System.Drawing.Size(16, 16)
        Me.picPassphrase.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPassphrase.TabIndex = 148
        Me.picPassphrase.TabStop = False
        '
        'lblP2
        '
        Me.lblP2.Location = New System.Drawing.Point(170, 57)
        Me.lblP2.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.lblP2.Name = "lblP2"
        Me.lblP2.Size = New System.Drawing.Size(77, 20)
        Me.lblP2.TabIndex = 150
        Me.lblP2.Values.Text = "Passphrase :"
        '
        'cmdBrowsePrivateKeyFile
        '
        Me.cmdBrowsePrivateKeyFile.AutoSize = True
        Me.cmdBrowsePrivateKeyFile.Location = New System.Drawing.Point(436, 28)
        Me.cmdBrowsePrivateKeyFile.Margin = New System.Windows.Forms.Padding(3, 3, 15, 3)
        Me.cmdBrowsePrivateKeyFile.Name = "cmdBrowsePrivateKeyFile"
        Me.cmdBrowsePrivateKeyFile.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowsePrivateKeyFile.TabIndex = 35
        Me.cmdBrowsePrivateKeyFile.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowsePrivateKeyFile.Values.Text = ""
        '
        'lblP1
        '
        Me.lblP1.Location = New System.Drawing.Point(170, 10)
        Me.lblP1.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.lblP1.Name = "lblP1"
        Me.lblP1.Size = New System.Drawing.Size(259, 20)
        Me.lblP1.TabIndex = 146
        Me.lblP1.Values.Text = "Private key file for PUBLICKEY authentication :"
        '
        'txtPrivateKeyFile
        '
        Me.txtPrivateKeyFile.Location = New System.Drawing.Point(174, 32)
        Me.txtPrivateKeyFile.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtPrivateKeyFile.Name = "txtPrivateKeyFile"
        Me.txtPrivateKeyFile.Size = New System.Drawing.Size(256, 23)
        Me.txtPrivateKeyFile.TabIndex = 34
        '
        'KryptonPage4
        '
        Me.KryptonPage4.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage4.Controls.Add(Me.cmdToggleKEX)
        Me.KryptonPage4.Controls.Add(Me.cmdDefaultKEX)
        Me.KryptonPage4.Controls.Add(Me.chkKEX)
        Me.KryptonPage4.Controls.Add(Me.KryptonLabel15)
        Me.KryptonPage4.Flags = 65534
        Me.KryptonPage4.LastVisibleSet = True
        Me.KryptonPage4.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage4.Name = "KryptonPage4"
        Me.KryptonPage4.Size = New System.Drawing.Size(497, 163)
        Me.KryptonPage4.Text = "Key Exchange"
        Me.KryptonPage4.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage4.UniqueName = "9B754375BF5D4513C5BBB21EE3614A95"
        '
        'cmdToggleKEX
        '
        Me.cmdToggleKEX.Location = New System.Drawing.Point(286, 33)
        Me.cmdToggleKEX.Name = "cmdToggleKEX"
        Me.cmdToggleKEX.Size = New System.Drawing.Size(90, 25)
        Me.cmdToggleKEX.TabIndex = 3
        Me.cmdToggleKEX.Values.Text = "Toggle All"
        '
        'cmdDefaultKEX
        '
        Me.cmdDefaultKEX.Location = New System.Drawing.Point(286, 130)
        Me.cmdDefaultKEX.Name = "cmdDefaultKEX"
        Me.cmdDefaultKEX.Size = New System.Drawing.Size(90, 25)
        Me.cmdDefaultKEX.TabIndex = 2
        Me.cmdDefaultKEX.Values.Text = "Default"
        '
        'chkKEX
        '
        Me.chkKEX.Location = New System.Drawing.Point(18, 33)
        Me.chkKEX.Name = "chkKEX"
        Me.chkKEX.Size = New System.Drawing.Size(260, 122)
        Me.chkKEX.TabIndex = 1
        '
        'KryptonLabel15
        '
        Me.KryptonLabel15.Dock = System.Windows.Forms.DockStyle.Top
        Me.KryptonLabel15.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.SuperTip
        Me.KryptonLabel15.Location = New System.Drawing.Point(0, 0)
        Me.KryptonLabel15.Name = "KryptonLabel15"
        Me.KryptonLabel15.Size = New System.Drawing.Size(497, 26)
        Me.KryptonLabel15.TabIndex = 0
        Me.KryptonLabel15.Values.Text = "Key Exchange Algorithms"
        '
        'KryptonPage7
        '
        Me.KryptonPage7.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage7.Controls.Add(Me.cmdToggleENC)
        Me.KryptonPage7.Controls.Add(Me.cmdDefaultEnc)
        Me.KryptonPage7.Controls.Add(Me.chkEnc)
        Me.KryptonPage7.Controls.Add(Me.KryptonLabel16)
        Me.KryptonPage7.Flags = 65534
        Me.KryptonPage7.LastVisibleSet = True
        Me.KryptonPage7.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage7.Name = "KryptonPage7"
        Me.KryptonPage7.Size = New System.Drawing.Size(497, 163)
        Me.KryptonPage7.Text = "Encryption"
        Me.KryptonPage7.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage7.UniqueName = "C6C5F1C2AEA14C24359A8544BC7DF080"
        '
        'cmdToggleENC
        '
        Me.cmdToggleENC.Location = New System.Drawing.Point(286, 33)
        Me.cmdToggleENC.Name = "cmdToggleENC"
        Me.cmdToggleENC.Size = New System.Drawing.Size(90, 25)
        Me.cmdToggleENC.TabIndex = 157
        Me.cmdToggleENC.Values.Text = "Toggle All"
        '
        'cmdDefaultEnc
        '
        Me.cmdDefaultEnc.Location = New System.Drawing.Point(286, 130)
        Me.cmdDefaultEnc.Name = "cmdDefaultEnc"
        Me.cmdDefaultEnc.Size = New System.Drawing.Size(90, 25)
        Me.cmdDefaultEnc.TabIndex = 156
        Me.cmdDefaultEnc.Values.Text = "Default"
        '
        'chkEnc
        '
        Me.chkEnc.Location = New System.Drawing.Point(18, 33)
        Me.chkEnc.Name = "chkEnc"
        Me.chkEnc.Size = New System.Drawing.Size(260, 122)
        Me.chkEnc.TabIndex = 155
        '
        'KryptonLabel16
        '
        Me.KryptonLabel16.Dock = System.Windows.Forms.DockStyle.Top
        Me.KryptonLabel16.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.SuperTip
        Me.KryptonLabel16.Location = New System.Drawing.Point(0, 0)
        Me.KryptonLabel16.Name = "KryptonLabel16"
        Me.KryptonLabel16.Size = New System.Drawing.Size(497, 26)
        Me.KryptonLabel16.TabIndex = 1
        Me.KryptonLabel16.Values.Text = "Encryption Algorithms"
        '
        'KryptonPage8
        '
        Me.KryptonPage8.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage8.Controls.Add(Me.cmdToggleMAC)
        Me.KryptonPage8.Controls.Add(Me.cmdDefaultMAC)
        Me.KryptonPage8.Controls.Add(Me.chkMAC)
        Me.KryptonPage8.Controls.Add(Me.KryptonLabel17)
        Me.KryptonPage8.Flags = 65534
        Me.KryptonPage8.LastVisibleSet = True
        Me.KryptonPage8.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage8.Name = "KryptonPage8"
        Me.KryptonPage8.Size = New System.Drawing.Size(497, 163)
        Me.KryptonPage8.Text = "MAC"
        Me.KryptonPage8.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage8.UniqueName = "C53A3003FB794F26A4AB61273367DF05"
        '
        'cmdToggleMAC
        '
        Me.cmdToggleMAC.Location = New System.Drawing.Point(286, 33)
        Me.cmdToggleMAC.Name = "cmdToggleMAC"
        Me.cmdToggleMAC.Size = New System.Drawing.Size(90, 25)
        Me.cmdToggleMAC.TabIndex = 159
        Me.cmdToggleMAC.Values.Text = "Toggle All"
        '
        'cmdDefaultMAC
        '
        Me.cmdDefaultMAC.Location = New System.Drawing.Point(286, 130)
        Me.cmdDefaultMAC.Name = "cmdDefaultMAC"
        Me.cmdDefaultMAC.Size = New System.Drawing.Size(90, 25)
        Me.cmdDefaultMAC.TabIndex = 158
        Me.cmdDefaultMAC.Values.Text = "Default"
        '
        'chkMAC
        '
        Me.chkMAC.Location = New System.Drawing.Point(18, 33)
        Me.chkMAC.Name = "chkMAC"
        Me.chkMAC.Size = New System.Drawing.Size(260, 122)
        Me.chkMAC.TabIndex = 157
        '
        'KryptonLabel17
        '
        Me.KryptonLabel17.Dock = System.Windows.Forms.DockStyle.Top
        Me.KryptonLabel17.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.SuperTip
        Me.KryptonLabel17.Location = New System.Drawing.Point(0, 0)
        Me.KryptonLabel17.Name = "KryptonLabel17"
        Me.KryptonLabel17.Size = New System.Drawing.Size(497, 26)
        Me.KryptonLabel17.TabIndex = 1
        Me.KryptonLabel17.Values.Text = "MAC Algorithms"
        '
        'KryptonPage9
        '
        Me.KryptonPage9.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage9.Controls.Add(Me.cmdTogglePK)
        Me.KryptonPage9.Controls.Add(Me.cmdDefaultPK)
        Me.KryptonPage9.Controls.Add(Me.chkPK)
        Me.KryptonPage9.Controls.Add(Me.KryptonLabel18)
        Me.KryptonPage9.Flags = 65534
        Me.KryptonPage9.LastVisibleSet = True
        Me.KryptonPage9.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage9.Name = "KryptonPage9"
        Me.KryptonPage9.Size = New System.Drawing.Size(497, 163)
        Me.KryptonPage9.Text = "Public Key"
        Me.KryptonPage9.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage9.UniqueName = "7DEBB4A33EB246672F99A0B78177D558"
        '
        'cmdTogglePK
        '
        Me.cmdTogglePK.Location = New System.Drawing.Point(286, 33)
        Me.cmdTogglePK.Name = "cmdTogglePK"
        Me.cmdTogglePK.Size = New System.Drawing.Size(90, 25)
        Me.cmdTogglePK.TabIndex = 161
        Me.cmdTogglePK.Values.Text = "Toggle All"
        '
        'cmdDefaultPK
        '
        Me.cmdDefaultPK.Location = New System.Drawing.Point(286, 130)
        Me.cmdDefaultPK.Name = "cmdDefaultPK"
        Me.cmdDefaultPK.Size = New System.Drawing.Size(90, 25)
        Me.cmdDefaultPK.TabIndex = 160
        Me.cmdDefaultPK.Values.Text = "Default"
        '
        'chkPK
        '
        Me.chkPK.Location = New System.Drawing.Point(18, 33)
        Me.chkPK.Name = "chkPK"
        Me.chkPK.Size = New System.Drawing.Size(260, 122)
        Me.chkPK.TabIndex = 159
        '
        'KryptonLabel18
        '
        Me.KryptonLabel18.Dock = System.Windows.Forms.DockStyle.Top
        Me.KryptonLabel18.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.SuperTip
        Me.KryptonLabel18.Location = New System.Drawing.Point(0, 0)
        Me.KryptonLabel18.Name = "KryptonLabel18"
        Me.KryptonLabel18.Size = New System.Drawing.Size(497, 26)
        Me.KryptonLabel18.TabIndex = 1
        Me.KryptonLabel18.Values.Text = "Public Key Algorithms"
        '
        'picSecureUpload
        '
        Me.picSecureUpload.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picSecureUpload.BackColor = System.Drawing.Color.Transparent
        Me.picSecureUpload.Image = My.Resources.Resources.il_SecureFTPupload
        Me.picSecureUpload.Location = New System.Drawing.Point(12, 240)
        Me.picSecureUpload.Name = "picSecureUpload"
        Me.picSecureUpload.Size = New System.Drawing.Size(32, 32)
        Me.picSecureUpload.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSecureUpload.TabIndex = 126
        Me.picSecureUpload.TabStop = False
        Me.picSecureUpload.Visible = False
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(50, 247)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(348, 25)
        Me.cmdOk.TabIndex = 37
        Me.cmdOk.Values.Text = "&Ok"
        '
        'PictureBox4
        '
        Me.PictureBox4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox4.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox4.Image = My.Resources.Resources.is_SecureFTPupload
        Me.PictureBox4.Location = New System.Drawing.Point(116, 240)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 125
        Me.PictureBox4.TabStop = False
        Me.PictureBox4.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(404, 247)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 38
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Image = My.Resources.Resources.is_SecureFTPdownload
        Me.PictureBox2.Location = New System.Drawing.Point(72, 240)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 122
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Visible = False
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandsFTP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(527, 284)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandsFTP"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "sFTP"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.picSecure, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIconRename, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.pageSourceUpload, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageSourceUpload.ResumeLayout(False)
        Me.pageSourceUpload.PerformLayout()
        CType(Me.picUploadMask, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSourceUpload, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageRename, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageRename.ResumeLayout(False)
        Me.pageRename.PerformLayout()
        CType(Me.picRenameDestination, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRenameSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageDestination, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageDestination.ResumeLayout(False)
        Me.pageDestination.PerformLayout()
        CType(Me.navOverwrite, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navOverwrite.ResumeLayout(False)
        CType(Me.KryptonPage1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage1.ResumeLayout(False)
        Me.KryptonPage1.PerformLayout()
        CType(Me.KryptonPage2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDestinationFolder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageDestinationUpload, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageDestinationUpload.ResumeLayout(False)
        Me.pageDestinationUpload.PerformLayout()
        CType(Me.picTempfile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KryptonNavigator3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonNavigator3.ResumeLayout(False)
        CType(Me.KryptonPage6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage6.ResumeLayout(False)
        Me.KryptonPage6.PerformLayout()
        CType(Me.picDestinationFilename, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDestinationUpload, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageOptions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageOptions.ResumeLayout(False)
        CType(Me.KryptonNavigator1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonNavigator1.ResumeLayout(False)
        CType(Me.pageConfig1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageConfig1.ResumeLayout(False)
        Me.pageConfig1.PerformLayout()
        CType(Me.KryptonNavigator2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonNavigator2.ResumeLayout(False)
        CType(Me.KryptonPage5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage5.ResumeLayout(False)
        Me.KryptonPage5.PerformLayout()
        CType(Me.cmbCharSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRetries, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStableTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbTransferMode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageAdvanced, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageAdvanced.ResumeLayout(False)
        Me.pageAdvanced.PerformLayout()
        CType(Me.picRemoteNewLineConvention, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLocalNewLineConvention, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUploadBlocksize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDownloadBlocksize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picThrottle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageSecurity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageSecurity.ResumeLayout(False)
        CType(Me.KryptonNavigator4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonNavigator4.ResumeLayout(False)
        CType(Me.KryptonPage3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage3.ResumeLayout(False)
        Me.KryptonPage3.PerformLayout()
        CType(Me.cmbAuthenticationType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPrivateKeyFile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPassphrase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KryptonPage4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage4.ResumeLayout(False)
        Me.KryptonPage4.PerformLayout()
        CType(Me.KryptonPage7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage7.ResumeLayout(False)
        Me.KryptonPage7.PerformLayout()
        CType(Me.KryptonPage8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage8.ResumeLayout(False)
        Me.KryptonPage8.PerformLayout()
        CType(Me.KryptonPage9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage9.ResumeLayout(False)
        Me.KryptonPage9.PerformLayout()
        CType(Me.picSecureUpload, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
