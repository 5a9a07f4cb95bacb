Partial Class frmCommandFTP
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommandFTP))
        KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        PictureBox5 = New PictureBox()
        picIconRename = New PictureBox()
        picSecureUpload = New PictureBox()
        cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        PictureBox4 = New PictureBox()
        cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        PictureBox2 = New PictureBox()
        navMain = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        pageFTPserver = New ComponentFactory.Krypton.Navigator.KryptonPage()
        KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        txtPort = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        picPort = New PictureBox()
        KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        txtPassword = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        picPassword = New PictureBox()
        KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        txtUsername = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        picUsername = New PictureBox()
        KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        txtHostname = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        picHostname = New PictureBox()
        pageSource = New ComponentFactory.Krypton.Navigator.KryptonPage()
        chkProcesAllFiles = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        chkIncludeSubdir = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        KryptonLabel12 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        txtSearchPattern = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        picSearchPattern = New PictureBox()
        KryptonLabel11 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        txtRootPath = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        picRootPath = New PictureBox()
        pageSourceUpload = New ComponentFactory.Krypton.Navigator.KryptonPage()
        cmdBrowseSourceUpload = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        KryptonLabel19 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        txtSourceUpload = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        picSourceUpload = New PictureBox()
        pageRename = New ComponentFactory.Krypton.Navigator.KryptonPage()
        KryptonLabel22 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        txtRenameDestination = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        picRenameDestination = New PictureBox()
        KryptonLabel23 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        txtRenameSource = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        picRenameSource = New PictureBox()
        pageDestination = New ComponentFactory.Krypton.Navigator.KryptonPage()
        navOverwrite = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        KryptonPage1 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        optOverwriteOverwrite = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        optOverwriteSkip = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        KryptonPage2 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        cmdBrowseDestination = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        KryptonLabel14 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        txtDestinationFolder = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        picDestinationFolder = New PictureBox()
        pageDestinationUpload = New ComponentFactory.Krypton.Navigator.KryptonPage()
        chkSkipExisting = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        chkGenerateFilename = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        txtTempfile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        picTempfile = New PictureBox()
        chkRename = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        KryptonLabel21 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        txtDestinationFilename = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        picDestinationFilename = New PictureBox()
        chkCreateDirUpload = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        KryptonLabel20 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        txtDestinationUpload = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        picDestinationUpload = New PictureBox()
        pageOptions = New ComponentFactory.Krypton.Navigator.KryptonPage()
        cmbCharSet = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        chkRemoveDir = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        chkSecurePassive = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        lblStableTime = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        txtStableTime = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        picStableTime = New PictureBox()
        chkCheckStableTime = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        cmdBrowseLogfile = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        txtLogfile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        picLogfile = New PictureBox()
        chkCreateLogfile = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        lblThrottle2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        lblThrottle = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        txtThrottle = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        picThrottle = New PictureBox()
        chkKeepDirs = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        chkAutoDelete = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        KryptonLabel13 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        txtRetries = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        picRetries = New PictureBox()
        KryptonLabel8 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        txtTimeout = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        picTimeout = New PictureBox()
        chkPassive = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        cmbTransferMode = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        lblTransferMode = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        pageSecurity = New ComponentFactory.Krypton.Navigator.KryptonPage()
        chkEncryptData = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        cmbSecurityProtocol = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        KryptonLabel17 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        panelSecurity = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        optLocalMachine = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        optCurrentUser = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        KryptonLabel10 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        cmdSelectCertificate = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        chkIgnoreCA = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        txtCertificate = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        chkIgnoreName = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        KryptonLabel16 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        cmbSecurity = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        KryptonLabel9 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        pageProxy = New ComponentFactory.Krypton.Navigator.KryptonPage()
        lblProxyPassword = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        txtProxyPassword = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        picProxyPassword = New PictureBox()
        lblProxyUsername = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        txtProxyUsername = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        picProxyUsername = New PictureBox()
        lblProxyPort = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        txtProxyPort = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        picProxyPort = New PictureBox()
        lblProxyHost = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        txtProxyHost = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        picProxyHost = New PictureBox()
        cmbProxyType = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        KryptonLabel15 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        picSecure = New PictureBox()
        ErrorProvider1 = New ErrorProvider(components)
        FolderBrowserDialog = New FolderBrowserDialog()
        SaveFileDialog1 = New SaveFileDialog()
        OpenFileDialog = New OpenFileDialog()
        ToolTip1 = New ToolTip(components)
        CType(KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        KryptonPanel.SuspendLayout()
        CType(PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(picIconRename, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(picSecureUpload, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(navMain, System.ComponentModel.ISupportInitialize).BeginInit()
        navMain.SuspendLayout()
        CType(pageFTPserver, System.ComponentModel.ISupportInitialize).BeginInit()
        pageFTPserver.SuspendLayout()
        CType(picPort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(picPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(picUsername, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(picHostname, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(pageSource, System.ComponentModel.ISupportInitialize).BeginInit()
        pageSource.SuspendLayout()
        CType(picSearchPattern, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(picRootPath, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(pageSourceUpload, System.ComponentModel.ISupportInitialize).BeginInit()
        pageSourceUpload.SuspendLayout()
        CType(picSourceUpload, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(pageRename, System.ComponentModel.ISupportInitialize).BeginInit()
        pageRename.SuspendLayout()
        CType(picRenameDestination, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(picRenameSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(pageDestination, System.ComponentModel.ISupportInitialize).BeginInit()
        pageDestination.SuspendLayout()
        CType(navOverwrite, System.ComponentModel.ISupportInitialize).BeginInit()
        navOverwrite.SuspendLayout()
        CType(KryptonPage1, System.ComponentModel.ISupportInitialize).BeginInit()
        KryptonPage1.SuspendLayout()
        CType(KryptonPage2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(picDestinationFolder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(pageDestinationUpload, System.ComponentModel.ISupportInitialize).BeginInit()
        pageDestinationUpload.SuspendLayout()
        CType(picTempfile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(picDestinationFilename, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(picDestinationUpload, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(pageOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        pageOptions.SuspendLayout()
        CType(cmbCharSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(picStableTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(picLogfile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(picThrottle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(picRetries, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(picTimeout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(cmbTransferMode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(pageSecurity, System.ComponentModel.ISupportInitialize).BeginInit()
        pageSecurity.SuspendLayout()
        CType(cmbSecurityProtocol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(panelSecurity, System.ComponentModel.ISupportInitialize).BeginInit()
        panelSecurity.SuspendLayout()
        CType(cmbSecurity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(pageProxy, System.ComponentModel.ISupportInitialize).BeginInit()
        pageProxy.SuspendLayout()
        CType(picProxyPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(picProxyUsername, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(picProxyPort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(picProxyHost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(cmbProxyType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(picSecure, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' KryptonPanel
        ' 
        KryptonPanel.Controls.Add(PictureBox5)
        KryptonPanel.Controls.Add(picIconRename)
        KryptonPanel.Controls.Add(picSecureUpload)
        KryptonPanel.Controls.Add(cmdOk)
        KryptonPanel.Controls.Add(PictureBox4)
        KryptonPanel.Controls.Add(cmdCancel)
        KryptonPanel.Controls.Add(PictureBox2)
        KryptonPanel.Controls.Add(navMain)
        KryptonPanel.Controls.Add(picSecure)
        KryptonPanel.Dock = DockStyle.Fill
        KryptonPanel.Location = New Point(0, 0)
        KryptonPanel.Name = "KryptonPanel"
        KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        KryptonPanel.Size = New Size(571, 313)
        KryptonPanel.TabIndex = 0
        ' 
        ' PictureBox5
        ' 
        PictureBox5.BackColor = Color.Transparent
        PictureBox5.Image = My.Resources.Resources.is_FTPSrename
        PictureBox5.Location = New Point(138, 269)
        PictureBox5.Name = "PictureBox5"
        PictureBox5.Size = New Size(16, 16)
        PictureBox5.SizeMode = PictureBoxSizeMode.AutoSize
        PictureBox5.TabIndex = 120
        PictureBox5.TabStop = False
        PictureBox5.Visible = False
        ' 
        ' picIconRename
        ' 
        picIconRename.BackColor = Color.Transparent
        picIconRename.Image = My.Resources.Resources.il_FTPSrename
        picIconRename.Location = New Point(12, 269)
        picIconRename.Name = "picIconRename"
        picIconRename.Size = New Size(32, 32)
        picIconRename.SizeMode = PictureBoxSizeMode.AutoSize
        picIconRename.TabIndex = 119
        picIconRename.TabStop = False
        picIconRename.Visible = False
        ' 
        ' picSecureUpload
        ' 
        picSecureUpload.BackColor = Color.Transparent
        picSecureUpload.Image = My.Resources.Resources.il_SecureFTPupload
        picSecureUpload.Location = New Point(12, 269)
        picSecureUpload.Name = "picSecureUpload"
        picSecureUpload.Size = New Size(32, 32)
        picSecureUpload.SizeMode = PictureBoxSizeMode.AutoSize
        picSecureUpload.TabIndex = 116
        picSecureUpload.TabStop = False
        picSecureUpload.Visible = False
        ' 
        ' cmdOk
        ' 
        cmdOk.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        cmdOk.Location = New Point(50, 276)
        cmdOk.Name = "cmdOk"
        cmdOk.Size = New Size(392, 25)
        cmdOk.TabIndex = 102
        cmdOk.Values.Text = "&Ok"
        ' 
        ' PictureBox4
        ' 
        PictureBox4.BackColor = Color.Transparent
        PictureBox4.Image = My.Resources.Resources.is_SecureFTPupload
        PictureBox4.Location = New Point(116, 269)
        PictureBox4.Name = "PictureBox4"
        PictureBox4.Size = New Size(16, 16)
        PictureBox4.SizeMode = PictureBoxSizeMode.AutoSize
        PictureBox4.TabIndex = 115
        PictureBox4.TabStop = False
        PictureBox4.Visible = False
        ' 
        ' cmdCancel
        ' 
        cmdCancel.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        cmdCancel.DialogResult = DialogResult.Cancel
        cmdCancel.Location = New Point(448, 276)
        cmdCancel.Name = "cmdCancel"
        cmdCancel.Size = New Size(111, 25)
        cmdCancel.TabIndex = 103
        cmdCancel.Values.Text = "&Cancel"
        ' 
        ' PictureBox2
        ' 
        PictureBox2.BackColor = Color.Transparent
        PictureBox2.Image = My.Resources.Resources.is_SecureFTPdownload
        PictureBox2.Location = New Point(72, 269)
        PictureBox2.Name = "PictureBox2"
        PictureBox2.Size = New Size(16, 16)
        PictureBox2.SizeMode = PictureBoxSizeMode.AutoSize
        PictureBox2.TabIndex = 112
        PictureBox2.TabStop = False
        PictureBox2.Visible = False
        ' 
        ' navMain
        ' 
        navMain.AllowPageReorder = False
        navMain.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        navMain.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        navMain.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        navMain.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        navMain.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.ControlGroupPanel
        navMain.Location = New Point(12, 12)
        navMain.Name = "navMain"
        navMain.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.BarRibbonTabGroup
        navMain.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {pageFTPserver, pageSource, pageSourceUpload, pageRename, pageDestination, pageDestinationUpload, pageOptions, pageSecurity, pageProxy})
        navMain.SelectedIndex = 0
        navMain.Size = New Size(547, 246)
        navMain.TabIndex = 110
        navMain.Text = "KryptonNavigator1"
        ' 
        ' pageFTPserver
        ' 
        pageFTPserver.AutoHiddenSlideSize = New Size(200, 200)
        pageFTPserver.Controls.Add(KryptonLabel4)
        pageFTPserver.Controls.Add(txtPort)
        pageFTPserver.Controls.Add(picPort)
        pageFTPserver.Controls.Add(KryptonLabel3)
        pageFTPserver.Controls.Add(txtPassword)
        pageFTPserver.Controls.Add(picPassword)
        pageFTPserver.Controls.Add(KryptonLabel2)
        pageFTPserver.Controls.Add(txtUsername)
        pageFTPserver.Controls.Add(picUsername)
        pageFTPserver.Controls.Add(KryptonLabel1)
        pageFTPserver.Controls.Add(txtHostname)
        pageFTPserver.Controls.Add(picHostname)
        pageFTPserver.Flags = 65535
        pageFTPserver.ImageSmall = CType(resources.GetObject("pageFTPserver.ImageSmall"), System.Drawing.Image)
        pageFTPserver.LastVisibleSet = True
        pageFTPserver.MinimumSize = New Size(50, 50)
        pageFTPserver.Name = "pageFTPserver"
        pageFTPserver.Size = New Size(543, 215)
        pageFTPserver.Text = "FTP Server"
        pageFTPserver.TextTitle = "FTP Server"
        pageFTPserver.ToolTipTitle = "Page ToolTip"
        pageFTPserver.UniqueName = "91F63D00123C4CDD91F63D00123C4CDD"
        ' 
        ' KryptonLabel4
        ' 
        KryptonLabel4.Location = New Point(465, 10)
        KryptonLabel4.Margin = New Padding(3, 10, 3, 3)
        KryptonLabel4.Name = "KryptonLabel4"
        KryptonLabel4.Size = New Size(39, 20)
        KryptonLabel4.TabIndex = 140
        KryptonLabel4.Values.Text = "Port :"
        ' 
        ' txtPort
        ' 
        txtPort.Location = New Point(470, 32)
        txtPort.Margin = New Padding(3, 10, 10, 3)
        txtPort.Name = "txtPort"
        txtPort.Size = New Size(52, 20)
        txtPort.TabIndex = 139
        txtPort.Text = "990"
        ToolTip1.SetToolTip(txtPort, "990 for FTPS")
        ' 
        ' picPort
        ' 
        picPort.BackColor = Color.Transparent
        picPort.Image = My.Resources.Resources.pin_blue
        picPort.Location = New Point(448, 34)
        picPort.Margin = New Padding(5, 3, 3, 3)
        picPort.Name = "picPort"
        picPort.Size = New Size(16, 16)
        picPort.SizeMode = PictureBoxSizeMode.AutoSize
        picPort.TabIndex = 138
        picPort.TabStop = False
        ' 
        ' KryptonLabel3
        ' 
        KryptonLabel3.Location = New Point(22, 113)
        KryptonLabel3.Margin = New Padding(3, 5, 3, 3)
        KryptonLabel3.Name = "KryptonLabel3"
        KryptonLabel3.Size = New Size(68, 20)
        KryptonLabel3.TabIndex = 122
        KryptonLabel3.Values.Text = "Password :"
        ' 
        ' txtPassword
        ' 
        txtPassword.Location = New Point(27, 135)
        txtPassword.Margin = New Padding(3, 10, 3, 3)
        txtPassword.Name = "txtPassword"
        txtPassword.PasswordChar = "●"c
        txtPassword.Size = New Size(495, 20)
        txtPassword.TabIndex = 121
        txtPassword.UseSystemPasswordChar = True
        ' 
        ' picPassword
        ' 
        picPassword.BackColor = Color.Transparent
        picPassword.Image = My.Resources.Resources.pin_blue
        picPassword.Location = New Point(5, 137)
        picPassword.Margin = New Padding(5, 3, 3, 3)
        picPassword.Name = "picPassword"
        picPassword.Size = New Size(16, 16)
        picPassword.SizeMode = PictureBoxSizeMode.AutoSize
        picPassword.TabIndex = 120
        picPassword.TabStop = False
        ' 
        ' KryptonLabel2
        ' 
        KryptonLabel2.Location = New Point(22, 61)
        KryptonLabel2.Margin = New Padding(3, 5, 3, 3)
        KryptonLabel2.Name = "KryptonLabel2"
        KryptonLabel2.Size = New Size(71, 20)
        KryptonLabel2.TabIndex = 119
        KryptonLabel2.Values.Text = "Username :"
        ' 
        ' txtUsername
        ' 
        txtUsername.Location = New Point(27, 83)
        txtUsername.Margin = New Padding(3, 10, 15, 3)
        txtUsername.Name = "txtUsername"
        txtUsername.Size = New Size(495, 20)
        txtUsername.TabIndex = 118
        ' 
        ' picUsername
        ' 
        picUsername.BackColor = Color.Transparent
        picUsername.Image = My.Resources.Resources.pin_blue
        picUsername.Location = New Point(5, 85)
        picUsername.Margin = New Padding(5, 3, 3, 3)
        picUsername.Name = "picUsername"
        picUsername.Size = New Size(16, 16)
        picUsername.SizeMode = PictureBoxSizeMode.AutoSize
        picUsername.TabIndex = 117
        picUsername.TabStop = False
        ' 
        ' KryptonLabel1
        ' 
        KryptonLabel1.Location = New Point(23, 10)
        KryptonLabel1.Margin = New Padding(3, 10, 3, 3)
        KryptonLabel1.Name = "KryptonLabel1"
        KryptonLabel1.Size = New Size(72, 20)
        KryptonLabel1.TabIndex = 116
        KryptonLabel1.Values.Text = "Hostname :"
        ' 
        ' txtHostname
        ' 
        txtHostname.Location = New Point(27, 32)
        txtHostname.Margin = New Padding(3, 10, 10, 3)
        txtHostname.Name = "txtHostname"
        txtHostname.Size = New Size(368, 20)
        txtHostname.TabIndex = 115
        ' 
        ' picHostname
        ' 
        picHostname.BackColor = Color.Transparent
        picHostname.Image = My.Resources.Resources.pin_blue
        picHostname.Location = New Point(5, 34)
        picHostname.Margin = New Padding(5, 3, 3, 3)
        picHostname.Name = "picHostname"
        picHostname.Size = New Size(16, 16)
        picHostname.SizeMode = PictureBoxSizeMode.AutoSize
        picHostname.TabIndex = 114
        picHostname.TabStop = False
        ' 
        ' pageSource
        ' 
        pageSource.AutoHiddenSlideSize = New Size(200, 200)
        pageSource.Controls.Add(chkProcesAllFiles)
        pageSource.Controls.Add(chkIncludeSubdir)
        pageSource.Controls.Add(KryptonLabel12)
        pageSource.Controls.Add(txtSearchPattern)
        pageSource.Controls.Add(picSearchPattern)
        pageSource.Controls.Add(KryptonLabel11)
        pageSource.Controls.Add(txtRootPath)
        pageSource.Controls.Add(picRootPath)
        pageSource.Flags = 65535
        pageSource.ImageSmall = CType(resources.GetObject("pageSource.ImageSmall"), System.Drawing.Image)
        pageSource.LastVisibleSet = True
        pageSource.MinimumSize = New Size(50, 50)
        pageSource.Name = "pageSource"
        pageSource.Size = New Size(543, 215)
        pageSource.Text = "Source"
        pageSource.ToolTipTitle = "Page ToolTip"
        pageSource.UniqueName = "A09DBD42A5C242B8A09DBD42A5C242B8"
        ' 
        ' chkProcesAllFiles
        ' 
        chkProcesAllFiles.Location = New Point(27, 147)
        chkProcesAllFiles.Margin = New Padding(3, 5, 3, 3)
        chkProcesAllFiles.Name = "chkProcesAllFiles"
        chkProcesAllFiles.Size = New Size(109, 20)
        chkProcesAllFiles.TabIndex = 130
        chkProcesAllFiles.Values.Text = "Process All Files"
        ' 
        ' chkIncludeSubdir
        ' 
        chkIncludeSubdir.Location = New Point(27, 60)
        chkIncludeSubdir.Margin = New Padding(3, 5, 3, 3)
        chkIncludeSubdir.Name = "chkIncludeSubdir"
        chkIncludeSubdir.Size = New Size(145, 20)
        chkIncludeSubdir.TabIndex = 129
        chkIncludeSubdir.Values.Text = "Include Subdirectories"
        ' 
        ' KryptonLabel12
        ' 
        KryptonLabel12.Location = New Point(23, 95)
        KryptonLabel12.Margin = New Padding(3, 5, 3, 3)
        KryptonLabel12.Name = "KryptonLabel12"
        KryptonLabel12.Size = New Size(208, 20)
        KryptonLabel12.TabIndex = 128
        KryptonLabel12.Values.Text = "Search Pattern (regular-expression) :"
        ' 
        ' txtSearchPattern
        ' 
        txtSearchPattern.Location = New Point(27, 117)
        txtSearchPattern.Margin = New Padding(3, 10, 10, 3)
        txtSearchPattern.Name = "txtSearchPattern"
        txtSearchPattern.Size = New Size(495, 22)
        txtSearchPattern.StateCommon.Content.Font = New Font("Segoe UI", 9.75F)
        txtSearchPattern.TabIndex = 127
        txtSearchPattern.Text = "."
        ' 
        ' picSearchPattern
        ' 
        picSearchPattern.BackColor = Color.Transparent
        picSearchPattern.Image = My.Resources.Resources.pin_blue
        picSearchPattern.Location = New Point(5, 120)
        picSearchPattern.Margin = New Padding(5, 3, 3, 3)
        picSearchPattern.Name = "picSearchPattern"
        picSearchPattern.Size = New Size(16, 16)
        picSearchPattern.SizeMode = PictureBoxSizeMode.AutoSize
        picSearchPattern.TabIndex = 126
        picSearchPattern.TabStop = False
        ' 
        ' KryptonLabel11
        ' 
        KryptonLabel11.Location = New Point(22, 10)
        KryptonLabel11.Margin = New Padding(3, 10, 3, 3)
        KryptonLabel11.Name = "KryptonLabel11"
        KryptonLabel11.Size = New Size(70, 20)
        KryptonLabel11.TabIndex = 125
        KryptonLabel11.Values.Text = "Root Path :"
        ' 
        ' txtRootPath
        ' 
        txtRootPath.Location = New Point(27, 32)
        txtRootPath.Margin = New Padding(3, 10, 15, 3)
        txtRootPath.Name = "txtRootPath"
        txtRootPath.Size = New Size(495, 20)
        txtRootPath.TabIndex = 124
        ' 
        ' picRootPath
        ' 
        picRootPath.BackColor = Color.Transparent
        picRootPath.Image = My.Resources.Resources.pin_blue
        picRootPath.Location = New Point(5, 34)
        picRootPath.Margin = New Padding(5, 3, 3, 3)
        picRootPath.Name = "picRootPath"
        picRootPath.Size = New Size(16, 16)
        picRootPath.SizeMode = PictureBoxSizeMode.AutoSize
        picRootPath.TabIndex = 123
        picRootPath.TabStop = False
        ' 
        ' pageSourceUpload
        ' 
        pageSourceUpload.AutoHiddenSlideSize = New Size(200, 200)
        pageSourceUpload.Controls.Add(cmdBrowseSourceUpload)
        pageSourceUpload.Controls.Add(KryptonLabel19)
        pageSourceUpload.Controls.Add(txtSourceUpload)
        pageSourceUpload.Controls.Add(picSourceUpload)
        pageSourceUpload.Flags = 65535
        pageSourceUpload.ImageSmall = CType(resources.GetObject("pageSourceUpload.ImageSmall"), System.Drawing.Image)
        pageSourceUpload.LastVisibleSet = True
        pageSourceUpload.MinimumSize = New Size(50, 50)
        pageSourceUpload.Name = "pageSourceUpload"
        pageSourceUpload.Size = New Size(543, 215)
        pageSourceUpload.Text = "Source"
        pageSourceUpload.ToolTipTitle = "Page ToolTip"
        pageSourceUpload.UniqueName = "05724668595940320572466859594032"
        ' 
        ' cmdBrowseSourceUpload
        ' 
        cmdBrowseSourceUpload.AutoSize = True
        cmdBrowseSourceUpload.Location = New Point(497, 28)
        cmdBrowseSourceUpload.Margin = New Padding(3, 3, 15, 3)
        cmdBrowseSourceUpload.Name = "cmdBrowseSourceUpload"
        cmdBrowseSourceUpload.Size = New Size(25, 24)
        cmdBrowseSourceUpload.TabIndex = 122
        cmdBrowseSourceUpload.Values.Image = My.Resources.Resources.hotfolder_16xp
        cmdBrowseSourceUpload.Values.Text = ""
        ' 
        ' KryptonLabel19
        ' 
        KryptonLabel19.Location = New Point(22, 10)
        KryptonLabel19.Margin = New Padding(3, 10, 3, 3)
        KryptonLabel19.Name = "KryptonLabel19"
        KryptonLabel19.Size = New Size(91, 20)
        KryptonLabel19.TabIndex = 121
        KryptonLabel19.Values.Text = "File to upload :"
        ' 
        ' txtSourceUpload
        ' 
        txtSourceUpload.Location = New Point(27, 32)
        txtSourceUpload.Margin = New Padding(3, 10, 3, 3)
        txtSourceUpload.Name = "txtSourceUpload"
        txtSourceUpload.Size = New Size(464, 20)
        txtSourceUpload.TabIndex = 120
        ' 
        ' picSourceUpload
        ' 
        picSourceUpload.BackColor = Color.Transparent
        picSourceUpload.Image = My.Resources.Resources.pin_blue
        picSourceUpload.Location = New Point(5, 34)
        picSourceUpload.Margin = New Padding(5, 3, 3, 3)
        picSourceUpload.Name = "picSourceUpload"
        picSourceUpload.Size = New Size(16, 16)
        picSourceUpload.SizeMode = PictureBoxSizeMode.AutoSize
        picSourceUpload.TabIndex = 119
        picSourceUpload.TabStop = False
        ' 
        ' pageRename
        ' 
        pageRename.AutoHiddenSlideSize = New Size(200, 200)
        pageRename.Controls.Add(KryptonLabel22)
        pageRename.Controls.Add(txtRenameDestination)
        pageRename.Controls.Add(picRenameDestination)
        pageRename.Controls.Add(KryptonLabel23)
        pageRename.Controls.Add(txtRenameSource)
        pageRename.Controls.Add(picRenameSource)
        pageRename.Flags = 65534
        pageRename.ImageSmall = CType(resources.GetObject("pageRename.ImageSmall"), System.Drawing.Image)
        pageRename.LastVisibleSet = True
        pageRename.MinimumSize = New Size(50, 50)
        pageRename.Name = "pageRename"
        pageRename.Size = New Size(543, 215)
        pageRename.Text = "Rename"
        pageRename.ToolTipTitle = "Page ToolTip"
        pageRename.UniqueName = "7574A2B93E7C4C2847B9D945E2F21DFE"
        ' 
        ' KryptonLabel22
        ' 
        KryptonLabel22.Location = New Point(23, 62)
        KryptonLabel22.Margin = New Padding(3, 5, 3, 3)
        KryptonLabel22.Name = "KryptonLabel22"
        KryptonLabel22.Size = New Size(83, 20)
        KryptonLabel22.TabIndex = 141
        KryptonLabel22.Values.Text = "To Filename :"
        ' 
        ' txtRenameDestination
        ' 
        txtRenameDestination.Location = New Point(27, 84)
        txtRenameDestination.Margin = New Padding(3, 10, 10, 3)
        txtRenameDestination.Name = "txtRenameDestination"
        txtRenameDestination.Size = New Size(495, 20)
        txtRenameDestination.TabIndex = 140
        ' 
        ' picRenameDestination
        ' 
        picRenameDestination.BackColor = Color.Transparent
        picRenameDestination.Image = My.Resources.Resources.pin_blue
        picRenameDestination.Location = New Point(5, 86)
        picRenameDestination.Margin = New Padding(5, 3, 3, 3)
        picRenameDestination.Name = "picRenameDestination"
        picRenameDestination.Size = New Size(16, 16)
        picRenameDestination.SizeMode = PictureBoxSizeMode.AutoSize
        picRenameDestination.TabIndex = 139
        picRenameDestination.TabStop = False
        ' 
        ' KryptonLabel23
        ' 
        KryptonLabel23.Location = New Point(22, 10)
        KryptonLabel23.Margin = New Padding(3, 10, 3, 3)
        KryptonLabel23.Name = "KryptonLabel23"
        KryptonLabel23.Size = New Size(97, 20)
        KryptonLabel23.TabIndex = 138
        KryptonLabel23.Values.Text = "From Filename :"
        ' 
        ' txtRenameSource
        ' 
        txtRenameSource.Location = New Point(27, 32)
        txtRenameSource.Margin = New Padding(3, 10, 15, 3)
        txtRenameSource.Name = "txtRenameSource"
        txtRenameSource.Size = New Size(495, 20)
        txtRenameSource.TabIndex = 137
        ' 
        ' picRenameSource
        ' 
        picRenameSource.BackColor = Color.Transparent
        picRenameSource.Image = My.Resources.Resources.pin_blue
        picRenameSource.Location = New Point(5, 34)
        picRenameSource.Margin = New Padding(5, 3, 3, 3)
        picRenameSource.Name = "picRenameSource"
        picRenameSource.Size = New Size(16, 16)
        picRenameSource.SizeMode = PictureBoxSizeMode.AutoSize
        picRenameSource.TabIndex = 136
        picRenameSource.TabStop = False
        ' 
        ' pageDestination
        ' 
        pageDestination.AutoHiddenSlideSize = New Size(200, 200)
        pageDestination.Controls.Add(navOverwrite)
        pageDestination.Controls.Add(cmdBrowseDestination)
        pageDestination.Controls.Add(KryptonLabel14)
        pageDestination.Controls.Add(txtDestinationFolder)
        pageDestination.Controls.Add(picDestinationFolder)
        pageDestination.Flags = 65535
        pageDestination.ImageSmall = CType(resources.GetObject("pageDestination.ImageSmall"), System.Drawing.Image)
        pageDestination.LastVisibleSet = True
        pageDestination.MinimumSize = New Size(50, 50)
        pageDestination.Name = "pageDestination"
        pageDestination.Size = New Size(543, 215)
        pageDestination.Text = "Destination"
        pageDestination.ToolTipTitle = "Page ToolTip"
        pageDestination.UniqueName = "766DF02C162C4B35766DF02C162C4B35"
        ' 
        ' navOverwrite
        ' 
        navOverwrite.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        navOverwrite.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        navOverwrite.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        navOverwrite.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.ControlGroupPanel
        navOverwrite.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        navOverwrite.Header.HeaderVisibleSecondary = False
        navOverwrite.Location = New Point(27, 65)
        navOverwrite.Margin = New Padding(3, 10, 3, 3)
        navOverwrite.Name = "navOverwrite"
        navOverwrite.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.HeaderGroup
        navOverwrite.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {KryptonPage1, KryptonPage2})
        navOverwrite.SelectedIndex = 0
        navOverwrite.Size = New Size(154, 57)
        navOverwrite.TabIndex = 119
        navOverwrite.Text = "KryptonNavigator1"
        ' 
        ' KryptonPage1
        ' 
        KryptonPage1.AutoHiddenSlideSize = New Size(200, 200)
        KryptonPage1.Controls.Add(optOverwriteOverwrite)
        KryptonPage1.Controls.Add(optOverwriteSkip)
        KryptonPage1.Flags = 65535
        KryptonPage1.LastVisibleSet = True
        KryptonPage1.MinimumSize = New Size(50, 50)
        KryptonPage1.Name = "KryptonPage1"
        KryptonPage1.Size = New Size(150, 50)
        KryptonPage1.Text = "KryptonPage1"
        KryptonPage1.TextTitle = "If Local File Exists :"
        KryptonPage1.ToolTipTitle = "Page ToolTip"
        KryptonPage1.UniqueName = "03767F055C98457A03767F055C98457A"
        ' 
        ' optOverwriteOverwrite
        ' 
        optOverwriteOverwrite.Location = New Point(68, 7)
        optOverwriteOverwrite.Margin = New Padding(10, 3, 3, 3)
        optOverwriteOverwrite.Name = "optOverwriteOverwrite"
        optOverwriteOverwrite.Size = New Size(75, 20)
        optOverwriteOverwrite.TabIndex = 1
        optOverwriteOverwrite.Values.Text = "Overwrite"
        ' 
        ' optOverwriteSkip
        ' 
        optOverwriteSkip.Checked = True
        optOverwriteSkip.Location = New Point(10, 7)
        optOverwriteSkip.Margin = New Padding(10, 3, 3, 3)
        optOverwriteSkip.Name = "optOverwriteSkip"
        optOverwriteSkip.Size = New Size(45, 20)
        optOverwriteSkip.TabIndex = 0
        optOverwriteSkip.Values.Text = "Skip"
        ' 
        ' KryptonPage2
        ' 
        KryptonPage2.AutoHiddenSlideSize = New Size(200, 200)
        KryptonPage2.Flags = 65535
        KryptonPage2.LastVisibleSet = True
        KryptonPage2.MinimumSize = New Size(50, 50)
        KryptonPage2.Name = "KryptonPage2"
        KryptonPage2.Size = New Size(100, 100)
        KryptonPage2.Text = "KryptonPage2"
        KryptonPage2.ToolTipTitle = "Page ToolTip"
        KryptonPage2.UniqueName = "C9C31825CF094070C9C31825CF094070"
        ' 
        ' cmdBrowseDestination
        ' 
        cmdBrowseDestination.AutoSize = True
        cmdBrowseDestination.Location = New Point(497, 28)
        cmdBrowseDestination.Margin = New Padding(3, 3, 15, 3)
        cmdBrowseDestination.Name = "cmdBrowseDestination"
        cmdBrowseDestination.Size = New Size(25, 24)
        cmdBrowseDestination.TabIndex = 118
        cmdBrowseDestination.Values.Image = My.Resources.Resources.open2_xp
        cmdBrowseDestination.Values.Text = ""
        ' 
        ' KryptonLabel14
        ' 
        KryptonLabel14.Location = New Point(21, 10)
        KryptonLabel14.Margin = New Padding(3, 10, 3, 3)
        KryptonLabel14.Name = "KryptonLabel14"
        KryptonLabel14.Size = New Size(117, 20)
        KryptonLabel14.TabIndex = 117
        KryptonLabel14.Values.Text = "Destination Folder :"
        ' 
        ' txtDestinationFolder
        ' 
        txtDestinationFolder.Location = New Point(27, 32)
        txtDestinationFolder.Margin = New Padding(3, 10, 3, 3)
        txtDestinationFolder.Name = "txtDestinationFolder"
        txtDestinationFolder.Size = New Size(464, 20)
        txtDestinationFolder.TabIndex = 116
        ' 
        ' picDestinationFolder
        ' 
        picDestinationFolder.BackColor = Color.Transparent
        picDestinationFolder.Image = My.Resources.Resources.pin_blue
        picDestinationFolder.Location = New Point(5, 34)
        picDestinationFolder.Margin = New Padding(5, 3, 3, 3)
        picDestinationFolder.Name = "picDestinationFolder"
        picDestinationFolder.Size = New Size(16, 16)
        picDestinationFolder.SizeMode = PictureBoxSizeMode.AutoSize
        picDestinationFolder.TabIndex = 115
        picDestinationFolder.TabStop = False
        ' 
        ' pageDestinationUpload
        ' 
        pageDestinationUpload.AutoHiddenSlideSize = New Size(200, 200)
        pageDestinationUpload.Controls.Add(chkSkipExisting)
        pageDestinationUpload.Controls.Add(chkGenerateFilename)
        pageDestinationUpload.Controls.Add(KryptonLabel5)
        pageDestinationUpload.Controls.Add(txtTempfile)
        pageDestinationUpload.Controls.Add(picTempfile)
        pageDestinationUpload.Controls.Add(chkRename)
        pageDestinationUpload.Controls.Add(KryptonLabel21)
        pageDestinationUpload.Controls.Add(txtDestinationFilename)
        pageDestinationUpload.Controls.Add(picDestinationFilename)
        pageDestinationUpload.Controls.Add(chkCreateDirUpload)
        pageDestinationUpload.Controls.Add(KryptonLabel20)
        pageDestinationUpload.Controls.Add(txtDestinationUpload)
        pageDestinationUpload.Controls.Add(picDestinationUpload)
        pageDestinationUpload.Flags = 65535
        pageDestinationUpload.ImageSmall = CType(resources.GetObject("pageDestinationUpload.ImageSmall"), System.Drawing.Image)
        pageDestinationUpload.LastVisibleSet = True
        pageDestinationUpload.MinimumSize = New Size(50, 50)
        pageDestinationUpload.Name = "pageDestinationUpload"
        pageDestinationUpload.Size = New Size(543, 215)
        pageDestinationUpload.Text = "Destination"
        pageDestinationUpload.ToolTipTitle = "Page ToolTip"
        pageDestinationUpload.UniqueName = "6422C3EDB65746A96422C3EDB65746A9"
        ' 
        ' chkSkipExisting
        ' 
        chkSkipExisting.Checked = True
        chkSkipExisting.CheckState = CheckState.Checked
        chkSkipExisting.Location = New Point(199, 61)
        chkSkipExisting.Margin = New Padding(3, 5, 3, 3)
        chkSkipExisting.Name = "chkSkipExisting"
        chkSkipExisting.Size = New Size(119, 20)
        chkSkipExisting.TabIndex = 131
        chkSkipExisting.Values.Text = "Skip Existing Files"
        ' 
        ' chkGenerateFilename
        ' 
        chkGenerateFilename.Location = New Point(280, 145)
        chkGenerateFilename.Margin = New Padding(3, 5, 3, 3)
        chkGenerateFilename.Name = "chkGenerateFilename"
        chkGenerateFilename.Size = New Size(175, 20)
        chkGenerateFilename.TabIndex = 135
        chkGenerateFilename.Values.Text = "Generate Random Filename"
        ' 
        ' KryptonLabel5
        ' 
        KryptonLabel5.Location = New Point(276, 95)
        KryptonLabel5.Margin = New Padding(3, 10, 3, 3)
        KryptonLabel5.Name = "KryptonLabel5"
        KryptonLabel5.Size = New Size(156, 20)
        KryptonLabel5.TabIndex = 137
        KryptonLabel5.Values.Text = "Temp Filename (optional) :"
        ' 
        ' txtTempfile
        ' 
        txtTempfile.Location = New Point(280, 117)
        txtTempfile.Margin = New Padding(3, 10, 10, 3)
        txtTempfile.Name = "txtTempfile"
        txtTempfile.Size = New Size(204, 20)
        txtTempfile.TabIndex = 133
        ' 
        ' picTempfile
        ' 
        picTempfile.BackColor = Color.Transparent
        picTempfile.Image = My.Resources.Resources.pin_blue
        picTempfile.Location = New Point(258, 119)
        picTempfile.Margin = New Padding(5, 3, 3, 3)
        picTempfile.Name = "picTempfile"
        picTempfile.Size = New Size(16, 16)
        picTempfile.SizeMode = PictureBoxSizeMode.AutoSize
        picTempfile.TabIndex = 135
        picTempfile.TabStop = False
        ' 
        ' chkRename
        ' 
        chkRename.Location = New Point(27, 145)
        chkRename.Margin = New Padding(3, 5, 3, 3)
        chkRename.Name = "chkRename"
        chkRename.Size = New Size(141, 20)
        chkRename.TabIndex = 134
        chkRename.Values.Text = "Rename After Upload"
        ' 
        ' KryptonLabel21
        ' 
        KryptonLabel21.Location = New Point(23, 95)
        KryptonLabel21.Margin = New Padding(3, 10, 3, 3)
        KryptonLabel21.Name = "KryptonLabel21"
        KryptonLabel21.Size = New Size(122, 20)
        KryptonLabel21.TabIndex = 133
        KryptonLabel21.Values.Text = "Filename (optional) :"
        ' 
        ' txtDestinationFilename
        ' 
        txtDestinationFilename.Location = New Point(27, 117)
        txtDestinationFilename.Margin = New Padding(3, 10, 10, 3)
        txtDestinationFilename.Name = "txtDestinationFilename"
        txtDestinationFilename.Size = New Size(204, 20)
        txtDestinationFilename.TabIndex = 132
        ' 
        ' picDestinationFilename
        ' 
        picDestinationFilename.BackColor = Color.Transparent
        picDestinationFilename.Image = My.Resources.Resources.pin_blue
        picDestinationFilename.Location = New Point(5, 119)
        picDestinationFilename.Margin = New Padding(5, 3, 3, 3)
        picDestinationFilename.Name = "picDestinationFilename"
        picDestinationFilename.Size = New Size(16, 16)
        picDestinationFilename.SizeMode = PictureBoxSizeMode.AutoSize
        picDestinationFilename.TabIndex = 131
        picDestinationFilename.TabStop = False
        ' 
        ' chkCreateDirUpload
        ' 
        chkCreateDirUpload.Checked = True
        chkCreateDirUpload.CheckState = CheckState.Checked
        chkCreateDirUpload.Location = New Point(27, 60)
        chkCreateDirUpload.Margin = New Padding(3, 5, 3, 3)
        chkCreateDirUpload.Name = "chkCreateDirUpload"
        chkCreateDirUpload.Size = New Size(166, 20)
        chkCreateDirUpload.TabIndex = 130
        chkCreateDirUpload.Values.Text = "Create Missing Directories"
        ' 
        ' KryptonLabel20
        ' 
        KryptonLabel20.Location = New Point(21, 10)
        KryptonLabel20.Margin = New Padding(3, 10, 3, 3)
        KryptonLabel20.Name = "KryptonLabel20"
        KryptonLabel20.Size = New Size(117, 20)
        KryptonLabel20.TabIndex = 128
        KryptonLabel20.Values.Text = "Destination Folder :"
        ' 
        ' txtDestinationUpload
        ' 
        txtDestinationUpload.Location = New Point(27, 32)
        txtDestinationUpload.Margin = New Padding(3, 10, 15, 3)
        txtDestinationUpload.Name = "txtDestinationUpload"
        txtDestinationUpload.Size = New Size(495, 20)
        txtDestinationUpload.TabIndex = 127
        ' 
        ' picDestinationUpload
        ' 
        picDestinationUpload.BackColor = Color.Transparent
        picDestinationUpload.Image = My.Resources.Resources.pin_blue
        picDestinationUpload.Location = New Point(5, 34)
        picDestinationUpload.Margin = New Padding(5, 3, 3, 3)
        picDestinationUpload.Name = "picDestinationUpload"
        picDestinationUpload.Size = New Size(16, 16)
        picDestinationUpload.SizeMode = PictureBoxSizeMode.AutoSize
        picDestinationUpload.TabIndex = 126
        picDestinationUpload.TabStop = False
        ' 
        ' pageOptions
        ' 
        pageOptions.AutoHiddenSlideSize = New Size(200, 200)
        pageOptions.Controls.Add(cmbCharSet)
        pageOptions.Controls.Add(KryptonLabel6)
        pageOptions.Controls.Add(chkRemoveDir)
        pageOptions.Controls.Add(chkSecurePassive)
        pageOptions.Controls.Add(lblStableTime)
        pageOptions.Controls.Add(txtStableTime)
        pageOptions.Controls.Add(picStableTime)
        pageOptions.Controls.Add(chkCheckStableTime)
        pageOptions.Controls.Add(cmdBrowseLogfile)
        pageOptions.Controls.Add(txtLogfile)
        pageOptions.Controls.Add(picLogfile)
        pageOptions.Controls.Add(chkCreateLogfile)
        pageOptions.Controls.Add(lblThrottle2)
        pageOptions.Controls.Add(lblThrottle)
        pageOptions.Controls.Add(txtThrottle)
        pageOptions.Controls.Add(picThrottle)
        pageOptions.Controls.Add(chkKeepDirs)
        pageOptions.Controls.Add(chkAutoDelete)
        pageOptions.Controls.Add(KryptonLabel13)
        pageOptions.Controls.Add(txtRetries)
        pageOptions.Controls.Add(picRetries)
        pageOptions.Controls.Add(KryptonLabel8)
        pageOptions.Controls.Add(KryptonLabel7)
        pageOptions.Controls.Add(txtTimeout)
        pageOptions.Controls.Add(picTimeout)
        pageOptions.Controls.Add(chkPassive)
        pageOptions.Controls.Add(cmbTransferMode)
        pageOptions.Controls.Add(lblTransferMode)
        pageOptions.Flags = 65535
        pageOptions.ImageSmall = CType(resources.GetObject("pageOptions.ImageSmall"), System.Drawing.Image)
        pageOptions.LastVisibleSet = True
        pageOptions.MinimumSize = New Size(50, 50)
        pageOptions.Name = "pageOptions"
        pageOptions.Size = New Size(543, 215)
        pageOptions.Text = "Options"
        pageOptions.ToolTipTitle = "Page ToolTip"
        pageOptions.UniqueName = "0EBA2B15F7814A090EBA2B15F7814A09"
        ' 
        ' cmbCharSet
        ' 
        cmbCharSet.DropDownWidth = 109
        cmbCharSet.Items.AddRange(New Object() {"Default", "UTF-8", "ISO-8859-1", "ISO-2022-JP"})
        cmbCharSet.Location = New Point(125, 127)
        cmbCharSet.Margin = New Padding(3, 3, 10, 3)
        cmbCharSet.Name = "cmbCharSet"
        cmbCharSet.Size = New Size(91, 21)
        cmbCharSet.TabIndex = 134
        ' 
        ' KryptonLabel6
        ' 
        KryptonLabel6.Location = New Point(56, 128)
        KryptonLabel6.Margin = New Padding(3, 5, 3, 3)
        KryptonLabel6.Name = "KryptonLabel6"
        KryptonLabel6.Size = New Size(67, 20)
        KryptonLabel6.TabIndex = 169
        KryptonLabel6.Values.Text = "Encoding :"
        ' 
        ' chkRemoveDir
        ' 
        chkRemoveDir.Location = New Point(283, 68)
        chkRemoveDir.Name = "chkRemoveDir"
        chkRemoveDir.Size = New Size(167, 20)
        chkRemoveDir.TabIndex = 138
        chkRemoveDir.Values.Text = "Remove Empty Directories"
        ' 
        ' chkSecurePassive
        ' 
        chkSecurePassive.Enabled = False
        chkSecurePassive.Location = New Point(364, 16)
        chkSecurePassive.Name = "chkSecurePassive"
        chkSecurePassive.Size = New Size(102, 20)
        chkSecurePassive.TabIndex = 136
        chkSecurePassive.Values.Text = "Secure Passive"
        ' 
        ' lblStableTime
        ' 
        lblStableTime.Enabled = False
        lblStableTime.Location = New Point(218, 156)
        lblStableTime.Margin = New Padding(3, 10, 3, 3)
        lblStableTime.Name = "lblStableTime"
        lblStableTime.Size = New Size(31, 20)
        lblStableTime.TabIndex = 161
        lblStableTime.Values.Text = "sec."
        ' 
        ' txtStableTime
        ' 
        txtStableTime.Enabled = False
        txtStableTime.Location = New Point(171, 156)
        txtStableTime.Margin = New Padding(3, 5, 3, 3)
        txtStableTime.Name = "txtStableTime"
        txtStableTime.Size = New Size(45, 20)
        txtStableTime.TabIndex = 141
        txtStableTime.Text = "5"
        txtStableTime.TextAlign = HorizontalAlignment.Right
        ' 
        ' picStableTime
        ' 
        picStableTime.BackColor = Color.Transparent
        picStableTime.Enabled = False
        picStableTime.Image = My.Resources.Resources.pin_blue
        picStableTime.Location = New Point(149, 158)
        picStableTime.Margin = New Padding(5, 3, 3, 3)
        picStableTime.Name = "picStableTime"
        picStableTime.Size = New Size(16, 16)
        picStableTime.SizeMode = PictureBoxSizeMode.AutoSize
        picStableTime.TabIndex = 159
        picStableTime.TabStop = False
        ' 
        ' chkCheckStableTime
        ' 
        chkCheckStableTime.Location = New Point(27, 156)
        chkCheckStableTime.Name = "chkCheckStableTime"
        chkCheckStableTime.Size = New Size(124, 20)
        chkCheckStableTime.TabIndex = 140
        chkCheckStableTime.Values.Text = "Check Stabletime :"
        ' 
        ' cmdBrowseLogfile
        ' 
        cmdBrowseLogfile.AutoSize = True
        cmdBrowseLogfile.Enabled = False
        cmdBrowseLogfile.Location = New Point(497, 180)
        cmdBrowseLogfile.Margin = New Padding(3, 3, 15, 3)
        cmdBrowseLogfile.Name = "cmdBrowseLogfile"
        cmdBrowseLogfile.Size = New Size(25, 24)
        cmdBrowseLogfile.TabIndex = 144
        cmdBrowseLogfile.Values.Image = My.Resources.Resources.hotfolder_16xp
        cmdBrowseLogfile.Values.Text = ""
        ' 
        ' txtLogfile
        ' 
        txtLogfile.Enabled = False
        txtLogfile.Location = New Point(171, 184)
        txtLogfile.Margin = New Padding(3, 5, 3, 3)
        txtLogfile.Name = "txtLogfile"
        txtLogfile.Size = New Size(320, 20)
        txtLogfile.TabIndex = 143
        ' 
        ' picLogfile
        ' 
        picLogfile.BackColor = Color.Transparent
        picLogfile.Enabled = False
        picLogfile.Image = My.Resources.Resources.pin_blue
        picLogfile.Location = New Point(149, 186)
        picLogfile.Margin = New Padding(5, 3, 3, 3)
        picLogfile.Name = "picLogfile"
        picLogfile.Size = New Size(16, 16)
        picLogfile.SizeMode = PictureBoxSizeMode.AutoSize
        picLogfile.TabIndex = 155
        picLogfile.TabStop = False
        ' 
        ' chkCreateLogfile
        ' 
        chkCreateLogfile.Location = New Point(27, 184)
        chkCreateLogfile.Name = "chkCreateLogfile"
        chkCreateLogfile.Size = New Size(105, 20)
        chkCreateLogfile.TabIndex = 142
        chkCreateLogfile.Values.Text = "Create Logfile :"
        ' 
        ' lblThrottle2
        ' 
        lblThrottle2.Location = New Point(92, 76)
        lblThrottle2.Margin = New Padding(3, 10, 3, 3)
        lblThrottle2.Name = "lblThrottle2"
        lblThrottle2.Size = New Size(35, 20)
        lblThrottle2.TabIndex = 153
        lblThrottle2.Values.Text = "Kb/s"
        ' 
        ' lblThrottle
        ' 
        lblThrottle.Location = New Point(33, 54)
        lblThrottle.Margin = New Padding(3, 5, 3, 3)
        lblThrottle.Name = "lblThrottle"
        lblThrottle.Size = New Size(59, 20)
        lblThrottle.TabIndex = 151
        lblThrottle.Values.Text = "Throttle :"
        ' 
        ' txtThrottle
        ' 
        txtThrottle.Location = New Point(38, 76)
        txtThrottle.Margin = New Padding(3, 10, 10, 3)
        txtThrottle.Name = "txtThrottle"
        txtThrottle.Size = New Size(52, 20)
        txtThrottle.TabIndex = 150
        txtThrottle.Text = "0"
        txtThrottle.TextAlign = HorizontalAlignment.Right
        ' 
        ' picThrottle
        ' 
        picThrottle.BackColor = Color.Transparent
        picThrottle.Image = My.Resources.Resources.pin_blue
        picThrottle.Location = New Point(16, 78)
        picThrottle.Margin = New Padding(5, 3, 3, 3)
        picThrottle.Name = "picThrottle"
        picThrottle.Size = New Size(16, 16)
        picThrottle.SizeMode = PictureBoxSizeMode.AutoSize
        picThrottle.TabIndex = 149
        picThrottle.TabStop = False
        ' 
        ' chkKeepDirs
        ' 
        chkKeepDirs.Checked = True
        chkKeepDirs.CheckState = CheckState.Checked
        chkKeepDirs.Enabled = False
        chkKeepDirs.Location = New Point(283, 95)
        chkKeepDirs.Name = "chkKeepDirs"
        chkKeepDirs.Size = New Size(157, 20)
        chkKeepDirs.TabIndex = 139
        chkKeepDirs.Values.Text = "Keep Directory Structure"
        ' 
        ' chkAutoDelete
        ' 
        chkAutoDelete.Location = New Point(283, 42)
        chkAutoDelete.Name = "chkAutoDelete"
        chkAutoDelete.Size = New Size(112, 20)
        chkAutoDelete.TabIndex = 137
        chkAutoDelete.Values.Text = "AutoDelete Files"
        ' 
        ' KryptonLabel13
        ' 
        KryptonLabel13.Location = New Point(159, 8)
        KryptonLabel13.Margin = New Padding(3, 10, 3, 3)
        KryptonLabel13.Name = "KryptonLabel13"
        KryptonLabel13.Size = New Size(54, 20)
        KryptonLabel13.TabIndex = 145
        KryptonLabel13.Values.Text = "Retries :"
        ' 
        ' txtRetries
        ' 
        txtRetries.Location = New Point(164, 30)
        txtRetries.Margin = New Padding(3, 10, 10, 3)
        txtRetries.Name = "txtRetries"
        txtRetries.Size = New Size(52, 20)
        txtRetries.TabIndex = 144
        txtRetries.Text = "0"
        ' 
        ' picRetries
        ' 
        picRetries.BackColor = Color.Transparent
        picRetries.Image = My.Resources.Resources.pin_blue
        picRetries.Location = New Point(142, 32)
        picRetries.Margin = New Padding(5, 3, 3, 3)
        picRetries.Name = "picRetries"
        picRetries.Size = New Size(16, 16)
        picRetries.SizeMode = PictureBoxSizeMode.AutoSize
        picRetries.TabIndex = 143
        picRetries.TabStop = False
        ' 
        ' KryptonLabel8
        ' 
        KryptonLabel8.Location = New Point(92, 31)
        KryptonLabel8.Margin = New Padding(3, 10, 3, 3)
        KryptonLabel8.Name = "KryptonLabel8"
        KryptonLabel8.Size = New Size(31, 20)
        KryptonLabel8.TabIndex = 141
        KryptonLabel8.Values.Text = "sec."
        ' 
        ' KryptonLabel7
        ' 
        KryptonLabel7.Location = New Point(32, 9)
        KryptonLabel7.Margin = New Padding(3, 5, 3, 3)
        KryptonLabel7.Name = "KryptonLabel7"
        KryptonLabel7.Size = New Size(62, 20)
        KryptonLabel7.TabIndex = 140
        KryptonLabel7.Values.Text = "Timeout :"
        ' 
        ' txtTimeout
        ' 
        txtTimeout.Location = New Point(38, 31)
        txtTimeout.Margin = New Padding(3, 10, 10, 3)
        txtTimeout.Name = "txtTimeout"
        txtTimeout.Size = New Size(52, 20)
        txtTimeout.TabIndex = 139
        txtTimeout.Text = "30"
        txtTimeout.TextAlign = HorizontalAlignment.Right
        ' 
        ' picTimeout
        ' 
        picTimeout.BackColor = Color.Transparent
        picTimeout.Image = My.Resources.Resources.pin_blue
        picTimeout.Location = New Point(16, 33)
        picTimeout.Margin = New Padding(5, 3, 3, 3)
        picTimeout.Name = "picTimeout"
        picTimeout.Size = New Size(16, 16)
        picTimeout.SizeMode = PictureBoxSizeMode.AutoSize
        picTimeout.TabIndex = 138
        picTimeout.TabStop = False
        ' 
        ' chkPassive
        ' 
        chkPassive.Location = New Point(283, 16)
        chkPassive.Name = "chkPassive"
        chkPassive.Size = New Size(63, 20)
        chkPassive.TabIndex = 135
        chkPassive.Values.Text = "Passive"
        ' 
        ' cmbTransferMode
        ' 
        cmbTransferMode.DropDownStyle = ComboBoxStyle.DropDownList
        cmbTransferMode.DropDownWidth = 109
        cmbTransferMode.Items.AddRange(New Object() {"Ascii", "Image", "EBCDIC"})
        cmbTransferMode.Location = New Point(125, 102)
        cmbTransferMode.Margin = New Padding(3, 3, 10, 3)
        cmbTransferMode.Name = "cmbTransferMode"
        cmbTransferMode.Size = New Size(91, 21)
        cmbTransferMode.TabIndex = 133
        ' 
        ' lblTransferMode
        ' 
        lblTransferMode.Location = New Point(27, 103)
        lblTransferMode.Margin = New Padding(3, 5, 3, 3)
        lblTransferMode.Name = "lblTransferMode"
        lblTransferMode.Size = New Size(96, 20)
        lblTransferMode.TabIndex = 132
        lblTransferMode.Values.Text = "Transfer Mode :"
        ' 
        ' pageSecurity
        ' 
        pageSecurity.AutoHiddenSlideSize = New Size(200, 200)
        pageSecurity.Controls.Add(chkEncryptData)
        pageSecurity.Controls.Add(cmbSecurityProtocol)
        pageSecurity.Controls.Add(KryptonLabel17)
        pageSecurity.Controls.Add(panelSecurity)
        pageSecurity.Controls.Add(cmbSecurity)
        pageSecurity.Controls.Add(KryptonLabel9)
        pageSecurity.Flags = 65535
        pageSecurity.ImageSmall = CType(resources.GetObject("pageSecurity.ImageSmall"), System.Drawing.Image)
        pageSecurity.LastVisibleSet = True
        pageSecurity.MinimumSize = New Size(50, 50)
        pageSecurity.Name = "pageSecurity"
        pageSecurity.Size = New Size(543, 215)
        pageSecurity.Text = "Security"
        pageSecurity.ToolTipTitle = "Page ToolTip"
        pageSecurity.UniqueName = "3F49D13F14FD44613F49D13F14FD4461"
        ' 
        ' chkEncryptData
        ' 
        chkEncryptData.Location = New Point(27, 58)
        chkEncryptData.Name = "chkEncryptData"
        chkEncryptData.Size = New Size(93, 20)
        chkEncryptData.TabIndex = 122
        chkEncryptData.Values.Text = "Encrypt Data"
        ' 
        ' cmbSecurityProtocol
        ' 
        cmbSecurityProtocol.DropDownStyle = ComboBoxStyle.DropDownList
        cmbSecurityProtocol.DropDownWidth = 109
        cmbSecurityProtocol.Items.AddRange(New Object() {"Default", "None", "SSL2", "SSL3", "TLS", "TLS11", "TLS12"})
        cmbSecurityProtocol.Location = New Point(289, 31)
        cmbSecurityProtocol.Margin = New Padding(10, 3, 10, 3)
        cmbSecurityProtocol.Name = "cmbSecurityProtocol"
        cmbSecurityProtocol.Size = New Size(99, 21)
        cmbSecurityProtocol.TabIndex = 121
        ' 
        ' KryptonLabel17
        ' 
        KryptonLabel17.Location = New Point(177, 31)
        KryptonLabel17.Margin = New Padding(3, 10, 3, 3)
        KryptonLabel17.Name = "KryptonLabel17"
        KryptonLabel17.Size = New Size(109, 20)
        KryptonLabel17.TabIndex = 148
        KryptonLabel17.Values.Text = "Security Protocol :"
        ' 
        ' panelSecurity
        ' 
        panelSecurity.Controls.Add(optLocalMachine)
        panelSecurity.Controls.Add(optCurrentUser)
        panelSecurity.Controls.Add(KryptonLabel10)
        panelSecurity.Controls.Add(cmdSelectCertificate)
        panelSecurity.Controls.Add(chkIgnoreCA)
        panelSecurity.Controls.Add(txtCertificate)
        panelSecurity.Controls.Add(chkIgnoreName)
        panelSecurity.Controls.Add(KryptonLabel16)
        panelSecurity.Enabled = False
        panelSecurity.Location = New Point(5, 82)
        panelSecurity.Name = "panelSecurity"
        panelSecurity.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        panelSecurity.Size = New Size(491, 116)
        panelSecurity.TabIndex = 147
        ' 
        ' optLocalMachine
        ' 
        optLocalMachine.Location = New Point(232, 84)
        optLocalMachine.Name = "optLocalMachine"
        optLocalMachine.Size = New Size(100, 20)
        optLocalMachine.TabIndex = 127
        optLocalMachine.Values.Text = "Local Machine"
        ' 
        ' optCurrentUser
        ' 
        optCurrentUser.Checked = True
        optCurrentUser.Location = New Point(232, 63)
        optCurrentUser.Name = "optCurrentUser"
        optCurrentUser.Size = New Size(91, 20)
        optCurrentUser.TabIndex = 126
        optCurrentUser.Values.Text = "Current User"
        ' 
        ' KryptonLabel10
        ' 
        KryptonLabel10.Location = New Point(12, 10)
        KryptonLabel10.Margin = New Padding(3, 10, 3, 3)
        KryptonLabel10.Name = "KryptonLabel10"
        KryptonLabel10.Size = New Size(151, 20)
        KryptonLabel10.TabIndex = 121
        KryptonLabel10.Values.Text = "Server Certificate Checks :"
        ' 
        ' cmdSelectCertificate
        ' 
        cmdSelectCertificate.Location = New Point(367, 64)
        cmdSelectCertificate.Margin = New Padding(3, 3, 15, 3)
        cmdSelectCertificate.Name = "cmdSelectCertificate"
        cmdSelectCertificate.Size = New Size(113, 25)
        cmdSelectCertificate.TabIndex = 128
        cmdSelectCertificate.Values.Text = "Select Certificate"
        ' 
        ' chkIgnoreCA
        ' 
        chkIgnoreCA.Location = New Point(22, 62)
        chkIgnoreCA.Name = "chkIgnoreCA"
        chkIgnoreCA.Size = New Size(179, 20)
        chkIgnoreCA.TabIndex = 124
        chkIgnoreCA.Values.Text = "Check Certificate Revocation"
        ' 
        ' txtCertificate
        ' 
        txtCertificate.Location = New Point(232, 36)
        txtCertificate.Margin = New Padding(3, 10, 5, 3)
        txtCertificate.Name = "txtCertificate"
        txtCertificate.Size = New Size(248, 20)
        txtCertificate.TabIndex = 125
        ToolTip1.SetToolTip(txtCertificate, "serialnumber (issuer name)")
        ' 
        ' chkIgnoreName
        ' 
        chkIgnoreName.Location = New Point(22, 37)
        chkIgnoreName.Name = "chkIgnoreName"
        chkIgnoreName.Size = New Size(95, 20)
        chkIgnoreName.TabIndex = 123
        chkIgnoreName.Values.Text = "Ignore Name"
        ' 
        ' KryptonLabel16
        ' 
        KryptonLabel16.Location = New Point(154, 36)
        KryptonLabel16.Name = "KryptonLabel16"
        KryptonLabel16.Size = New Size(72, 20)
        KryptonLabel16.TabIndex = 138
        KryptonLabel16.Values.Text = "Certificate :"
        ' 
        ' cmbSecurity
        ' 
        cmbSecurity.DropDownStyle = ComboBoxStyle.DropDownList
        cmbSecurity.DropDownWidth = 109
        cmbSecurity.Location = New Point(27, 31)
        cmbSecurity.Margin = New Padding(10, 3, 10, 3)
        cmbSecurity.Name = "cmbSecurity"
        cmbSecurity.Size = New Size(144, 21)
        cmbSecurity.TabIndex = 120
        ' 
        ' KryptonLabel9
        ' 
        KryptonLabel9.Location = New Point(23, 10)
        KryptonLabel9.Margin = New Padding(3, 10, 3, 3)
        KryptonLabel9.Name = "KryptonLabel9"
        KryptonLabel9.Size = New Size(95, 20)
        KryptonLabel9.TabIndex = 119
        KryptonLabel9.Values.Text = "Security Mode :"
        ' 
        ' pageProxy
        ' 
        pageProxy.AutoHiddenSlideSize = New Size(200, 200)
        pageProxy.Controls.Add(lblProxyPassword)
        pageProxy.Controls.Add(txtProxyPassword)
        pageProxy.Controls.Add(picProxyPassword)
        pageProxy.Controls.Add(lblProxyUsername)
        pageProxy.Controls.Add(txtProxyUsername)
        pageProxy.Controls.Add(picProxyUsername)
        pageProxy.Controls.Add(lblProxyPort)
        pageProxy.Controls.Add(txtProxyPort)
        pageProxy.Controls.Add(picProxyPort)
        pageProxy.Controls.Add(lblProxyHost)
        pageProxy.Controls.Add(txtProxyHost)
        pageProxy.Controls.Add(picProxyHost)
        pageProxy.Controls.Add(cmbProxyType)
        pageProxy.Controls.Add(KryptonLabel15)
        pageProxy.Flags = 65535
        pageProxy.ImageSmall = CType(resources.GetObject("pageProxy.ImageSmall"), System.Drawing.Image)
        pageProxy.LastVisibleSet = True
        pageProxy.MinimumSize = New Size(50, 50)
        pageProxy.Name = "pageProxy"
        pageProxy.Size = New Size(543, 215)
        pageProxy.Text = "Proxy"
        pageProxy.ToolTipTitle = "Page ToolTip"
        pageProxy.UniqueName = "871C5E47226E4879871C5E47226E4879"
        ' 
        ' lblProxyPassword
        ' 
        lblProxyPassword.Location = New Point(23, 160)
        lblProxyPassword.Margin = New Padding(3, 5, 3, 3)
        lblProxyPassword.Name = "lblProxyPassword"
        lblProxyPassword.Size = New Size(68, 20)
        lblProxyPassword.TabIndex = 134
        lblProxyPassword.Values.Text = "Password :"
        ' 
        ' txtProxyPassword
        ' 
        txtProxyPassword.Location = New Point(27, 182)
        txtProxyPassword.Margin = New Padding(3, 10, 10, 3)
        txtProxyPassword.Name = "txtProxyPassword"
        txtProxyPassword.PasswordChar = "●"c
        txtProxyPassword.Size = New Size(235, 20)
        txtProxyPassword.TabIndex = 133
        txtProxyPassword.UseSystemPasswordChar = True
        ' 
        ' picProxyPassword
        ' 
        picProxyPassword.BackColor = Color.Transparent
        picProxyPassword.Image = My.Resources.Resources.pin_blue
        picProxyPassword.Location = New Point(5, 184)
        picProxyPassword.Margin = New Padding(5, 3, 3, 3)
        picProxyPassword.Name = "picProxyPassword"
        picProxyPassword.Size = New Size(16, 16)
        picProxyPassword.SizeMode = PictureBoxSizeMode.AutoSize
        picProxyPassword.TabIndex = 132
        picProxyPassword.TabStop = False
        ' 
        ' lblProxyUsername
        ' 
        lblProxyUsername.Location = New Point(23, 110)
        lblProxyUsername.Margin = New Padding(3, 5, 3, 3)
        lblProxyUsername.Name = "lblProxyUsername"
        lblProxyUsername.Size = New Size(71, 20)
        lblProxyUsername.TabIndex = 131
        lblProxyUsername.Values.Text = "Username :"
        ' 
        ' txtProxyUsername
        ' 
        txtProxyUsername.Location = New Point(27, 132)
        txtProxyUsername.Margin = New Padding(3, 10, 10, 3)
        txtProxyUsername.Name = "txtProxyUsername"
        txtProxyUsername.Size = New Size(235, 20)
        txtProxyUsername.TabIndex = 130
        ' 
        ' picProxyUsername
        ' 
        picProxyUsername.BackColor = Color.Transparent
        picProxyUsername.Image = My.Resources.Resources.pin_blue
        picProxyUsername.Location = New Point(5, 134)
        picProxyUsername.Margin = New Padding(5, 3, 3, 3)
        picProxyUsername.Name = "picProxyUsername"
        picProxyUsername.Size = New Size(16, 16)
        picProxyUsername.SizeMode = PictureBoxSizeMode.AutoSize
        picProxyUsername.TabIndex = 129
        picProxyUsername.TabStop = False
        ' 
        ' lblProxyPort
        ' 
        lblProxyPort.Location = New Point(287, 60)
        lblProxyPort.Margin = New Padding(3, 5, 3, 3)
        lblProxyPort.Name = "lblProxyPort"
        lblProxyPort.Size = New Size(39, 20)
        lblProxyPort.TabIndex = 128
        lblProxyPort.Values.Text = "Port :"
        ' 
        ' txtProxyPort
        ' 
        txtProxyPort.Location = New Point(292, 82)
        txtProxyPort.Margin = New Padding(3, 10, 10, 3)
        txtProxyPort.Name = "txtProxyPort"
        txtProxyPort.Size = New Size(68, 20)
        txtProxyPort.TabIndex = 127
        txtProxyPort.Text = "1080"
        ' 
        ' picProxyPort
        ' 
        picProxyPort.BackColor = Color.Transparent
        picProxyPort.Image = My.Resources.Resources.pin_blue
        picProxyPort.Location = New Point(270, 84)
        picProxyPort.Margin = New Padding(5, 3, 3, 3)
        picProxyPort.Name = "picProxyPort"
        picProxyPort.Size = New Size(16, 16)
        picProxyPort.SizeMode = PictureBoxSizeMode.AutoSize
        picProxyPort.TabIndex = 126
        picProxyPort.TabStop = False
        ' 
        ' lblProxyHost
        ' 
        lblProxyHost.Location = New Point(22, 60)
        lblProxyHost.Margin = New Padding(3, 5, 3, 3)
        lblProxyHost.Name = "lblProxyHost"
        lblProxyHost.Size = New Size(42, 20)
        lblProxyHost.TabIndex = 125
        lblProxyHost.Values.Text = "Host :"
        ' 
        ' txtProxyHost
        ' 
        txtProxyHost.Location = New Point(27, 82)
        txtProxyHost.Margin = New Padding(3, 10, 10, 3)
        txtProxyHost.Name = "txtProxyHost"
        txtProxyHost.Size = New Size(235, 20)
        txtProxyHost.TabIndex = 124
        ' 
        ' picProxyHost
        ' 
        picProxyHost.BackColor = Color.Transparent
        picProxyHost.Image = My.Resources.Resources.pin_blue
        picProxyHost.Location = New Point(5, 84)
        picProxyHost.Margin = New Padding(5, 3, 3, 3)
        picProxyHost.Name = "picProxyHost"
        picProxyHost.Size = New Size(16, 16)
        picProxyHost.SizeMode = PictureBoxSizeMode.AutoSize
        picProxyHost.TabIndex = 123
        picProxyHost.TabStop = False
        ' 
        ' cmbProxyType
        ' 
        cmbProxyType.DropDownStyle = ComboBoxStyle.DropDownList
        cmbProxyType.DropDownWidth = 109
        cmbProxyType.Items.AddRange(New Object() {"None", "Socks V4", "Socks V5", "SITE Hostname", "USER", "OPEN", "Pipe", "HTTP Connect"})
        cmbProxyType.Location = New Point(27, 31)
        cmbProxyType.Margin = New Padding(10, 3, 10, 3)
        cmbProxyType.Name = "cmbProxyType"
        cmbProxyType.Size = New Size(144, 21)
        cmbProxyType.TabIndex = 122
        ' 
        ' KryptonLabel15
        ' 
        KryptonLabel15.Location = New Point(22, 10)
        KryptonLabel15.Margin = New Padding(3, 10, 3, 3)
        KryptonLabel15.Name = "KryptonLabel15"
        KryptonLabel15.Size = New Size(76, 20)
        KryptonLabel15.TabIndex = 121
        KryptonLabel15.Values.Text = "Proxy Type :"
        ' 
        ' picSecure
        ' 
        picSecure.BackColor = Color.Transparent
        picSecure.Image = My.Resources.Resources.il_SecureFTPdownload
        picSecure.Location = New Point(12, 269)
        picSecure.Name = "picSecure"
        picSecure.Size = New Size(32, 32)
        picSecure.SizeMode = PictureBoxSizeMode.AutoSize
        picSecure.TabIndex = 111
        picSecure.TabStop = False
        picSecure.Visible = False
        ' 
        ' ErrorProvider1
        ' 
        ErrorProvider1.ContainerControl = Me
        ' 
        ' frmCommandFTP
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        CancelButton = cmdCancel
        ClientSize = New Size(571, 313)
        ControlBox = False
        Controls.Add(KryptonPanel)
        FormBorderStyle = FormBorderStyle.FixedDialog
        Name = "frmCommandFTP"
        StartPosition = FormStartPosition.CenterScreen
        Text = "FTPdownload Properties"
        CType(KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        KryptonPanel.ResumeLayout(False)
        KryptonPanel.PerformLayout()
        CType(PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(picIconRename, System.ComponentModel.ISupportInitialize).EndInit()
        CType(picSecureUpload, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(navMain, System.ComponentModel.ISupportInitialize).EndInit()
        navMain.ResumeLayout(False)
        CType(pageFTPserver, System.ComponentModel.ISupportInitialize).EndInit()
        pageFTPserver.ResumeLayout(False)
        pageFTPserver.PerformLayout()
        CType(picPort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(picPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(picUsername, System.ComponentModel.ISupportInitialize).EndInit()
        CType(picHostname, System.ComponentModel.ISupportInitialize).EndInit()
        CType(pageSource, System.ComponentModel.ISupportInitialize).EndInit()
        pageSource.ResumeLayout(False)
        pageSource.PerformLayout()
        CType(picSearchPattern, System.ComponentModel.ISupportInitialize).EndInit()
        CType(picRootPath, System.ComponentModel.ISupportInitialize).EndInit()
        CType(pageSourceUpload, System.ComponentModel.ISupportInitialize).EndInit()
        pageSourceUpload.ResumeLayout(False)
        pageSourceUpload.PerformLayout()
        CType(picSourceUpload, System.ComponentModel.ISupportInitialize).EndInit()
        CType(pageRename, System.ComponentModel.ISupportInitialize).EndInit()
        pageRename.ResumeLayout(False)
        pageRename.PerformLayout()
        CType(picRenameDestination, System.ComponentModel.ISupportInitialize).EndInit()
        CType(picRenameSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(pageDestination, System.ComponentModel.ISupportInitialize).EndInit()
        pageDestination.ResumeLayout(False)
        pageDestination.PerformLayout()
        CType(navOverwrite, System.ComponentModel.ISupportInitialize).EndInit()
        navOverwrite.ResumeLayout(False)
        CType(KryptonPage1, System.ComponentModel.ISupportInitialize).EndInit()
        KryptonPage1.ResumeLayout(False)
        KryptonPage1.PerformLayout()
        CType(KryptonPage2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(picDestinationFolder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(pageDestinationUpload, System.ComponentModel.ISupportInitialize).EndInit()
        pageDestinationUpload.ResumeLayout(False)
        pageDestinationUpload.PerformLayout()
        CType(picTempfile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(picDestinationFilename, System.ComponentModel.ISupportInitialize).EndInit()
        CType(picDestinationUpload, System.ComponentModel.ISupportInitialize).EndInit()
        CType(pageOptions, System.ComponentModel.ISupportInitialize).EndInit()
        pageOptions.ResumeLayout(False)
        pageOptions.PerformLayout()
        CType(cmbCharSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(picStableTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(picLogfile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(picThrottle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(picRetries, System.ComponentModel.ISupportInitialize).EndInit()
        CType(picTimeout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(cmbTransferMode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(pageSecurity, System.ComponentModel.ISupportInitialize).EndInit()
        pageSecurity.ResumeLayout(False)
        pageSecurity.PerformLayout()
        CType(cmbSecurityProtocol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(panelSecurity, System.ComponentModel.ISupportInitialize).EndInit()
        panelSecurity.ResumeLayout(False)
        panelSecurity.PerformLayout()
        CType(cmbSecurity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(pageProxy, System.ComponentModel.ISupportInitialize).EndInit()
        pageProxy.ResumeLayout(False)
        pageProxy.PerformLayout()
        CType(picProxyPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(picProxyUsername, System.ComponentModel.ISupportInitialize).EndInit()
        CType(picProxyPort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(picProxyHost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(cmbProxyType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(picSecure, System.ComponentModel.ISupportInitialize).EndInit()
        CType(ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
    End Sub

End Class
