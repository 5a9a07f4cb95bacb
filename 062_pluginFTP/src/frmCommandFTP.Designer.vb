Imports ComponentFactory.Krypton.Toolkit
Imports System.ComponentModel
Partial Class frmCommandFTP
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommandFTP))
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.picIconCommand = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.picIconRename = New System.Windows.Forms.PictureBox()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picUpload = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.navMain = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.pageQuickDownload = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.chkQDremoveEmptyDirs = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmbQDtransferMode = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel24 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel18 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkQuickDownloadDeleteSource = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmdBrowseQuickDestination = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.chkQuickDownloadOverwrite = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonLabel17 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtQuickDownloadDestinationFile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picQuickDownloadDestinationFile = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtQuickDownloadKey = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picQuickDownloadKey = New System.Windows.Forms.PictureBox()
        Me.pageFTPserver = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtPort = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picPort = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtPassword = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picPassword = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtUsername = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picUsername = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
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
        Me.chkIncludeSubdirUpload = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.lblMask = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtUploadMask = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picUploadMask = New System.Windows.Forms.PictureBox()
        Me.chkUploadMulti = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmdBrowseSourceUpload = New ComponentFactory.Krypton.Toolkit.KryptonButton()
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
        Me.pageCommand = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.gridCommands = New ComponentFactory.Krypton.Toolkit.KryptonDataGridView()
        Me.colCommand = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colModifier = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colVariable = New System.Windows.Forms.DataGridViewComboBoxColumn()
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
        Me.chkSkipExisting = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.panelUpload = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.KryptonLabel21 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkGenerateTemp = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.picDestinationFilename = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtDestinationFilename = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtTempfilename = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.chkRename = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.picTempfilename = New System.Windows.Forms.PictureBox()
        Me.chkCreateDirUpload = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonLabel20 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtDestinationUpload = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picDestinationUpload = New System.Windows.Forms.PictureBox()
        Me.pageOptions = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.cmbCharSet = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.lblCharSet = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblPrecommand = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtPreCommand = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picPreCommand = New System.Windows.Forms.PictureBox()
        Me.chkSecureMode = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkPassive = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkRemoveDir = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkSecurePassive = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.lblStableTime = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtStableTime = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picStableTime = New System.Windows.Forms.PictureBox()
        Me.chkCheckStableTime = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmdBrowseLogfile = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.txtLogfile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picLogfile = New System.Windows.Forms.PictureBox()
        Me.chkCreateLogfile = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.lblThrottle2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblThrottle = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtThrottle = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picThrottle = New System.Windows.Forms.PictureBox()
        Me.chkKeepDirs = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkAutoDelete = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonLabel13 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtRetries = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picRetries = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel8 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtTimeout = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picTimeout = New System.Windows.Forms.PictureBox()
        Me.cmbTransferMode = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.lblTransferMode = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.pageSecurity = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.panelSecurity = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.KryptonLabel10 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdSelectCertificate = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.chkIgnoreCA = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.txtCertificate = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.chkIgnoreName = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonLabel16 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkIgnoreDate = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmbSecurity = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel9 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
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
        Me.dsCommands = New System.Data.DataSet()
        Me.tableCommands = New System.Data.DataTable()
        Me.DataColumn1 = New System.Data.DataColumn()
        Me.tableVariables = New System.Data.DataTable()
        Me.DataColumn2 = New System.Data.DataColumn()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.FolderBrowserDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.picIconCommand, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIconRename, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUpload, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.navMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navMain.SuspendLayout()
        CType(Me.pageQuickDownload, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageQuickDownload.SuspendLayout()
        CType(Me.cmbQDtransferMode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picQuickDownloadDestinationFile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picQuickDownloadKey, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.pageCommand, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageCommand.SuspendLayout()
        CType(Me.gridCommands, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.panelUpload, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelUpload.SuspendLayout()
        CType(Me.picDestinationFilename, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTempfilename, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDestinationUpload, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageOptions.SuspendLayout()
        CType(Me.cmbCharSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPreCommand, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStableTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLogfile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picThrottle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRetries, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTimeout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbTransferMode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageSecurity, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageSecurity.SuspendLayout()
        CType(Me.panelSecurity, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelSecurity.SuspendLayout()
        CType(Me.cmbSecurity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageProxy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageProxy.SuspendLayout()
        CType(Me.picProxyPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picProxyUsername, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picProxyPort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picProxyHost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbProxyType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dsCommands, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tableCommands, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tableVariables, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.picIconCommand)
        Me.KryptonPanel.Controls.Add(Me.PictureBox6)
        Me.KryptonPanel.Controls.Add(Me.PictureBox5)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Controls.Add(Me.picIconRename)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.PictureBox3)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.picUpload)
        Me.KryptonPanel.Controls.Add(Me.PictureBox1)
        Me.KryptonPanel.Controls.Add(Me.navMain)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.FormMain
        Me.KryptonPanel.Size = New System.Drawing.Size(571, 313)
        Me.KryptonPanel.TabIndex = 0
        '
        'picIconCommand
        '
        Me.picIconCommand.BackColor = System.Drawing.Color.Transparent
        Me.picIconCommand.Image = My.Resources.Resources.il_FTPcommand
        Me.picIconCommand.Location = New System.Drawing.Point(12, 269)
        Me.picIconCommand.Name = "picIconCommand"
        Me.picIconCommand.Size = New System.Drawing.Size(32, 32)
        Me.picIconCommand.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIconCommand.TabIndex = 120
        Me.picIconCommand.TabStop = False
        Me.picIconCommand.Visible = False
        '
        'PictureBox6
        '
        Me.PictureBox6.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox6.Image = My.Resources.Resources.is_FTPcommand
        Me.PictureBox6.Location = New System.Drawing.Point(115, 269)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox6.TabIndex = 119
        Me.PictureBox6.TabStop = False
        Me.PictureBox6.Visible = False
        '
        'PictureBox5
        '
        Me.PictureBox5.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox5.Image = My.Resources.Resources.is_ftprename
        Me.PictureBox5.Location = New System.Drawing.Point(93, 269)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox5.TabIndex = 118
        Me.PictureBox5.TabStop = False
        Me.PictureBox5.Visible = False
        '
        'picIcon
        '
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = My.Resources.Resources.il_FTPdownload
        Me.picIcon.Location = New System.Drawing.Point(12, 269)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 101
        Me.picIcon.TabStop = False
        '
        'picIconRename
        '
        Me.picIconRename.BackColor = System.Drawing.Color.Transparent
        Me.picIconRename.Image = My.Resources.Resources.il_ftprename
        Me.picIconRename.Location = New System.Drawing.Point(12, 269)
        Me.picIconRename.Name = "picIconRename"
        Me.picIconRename.Size = New System.Drawing.Size(32, 32)
        Me.picIconRename.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIconRename.TabIndex = 117
        Me.picIconRename.TabStop = False
        Me.picIconRename.Visible = False
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(50, 276)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(392, 25)
        Me.cmdOk.TabIndex = 102
        Me.cmdOk.Values.Text = "&Ok"
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox3.Image = My.Resources.Resources.is_FTPupload
        Me.PictureBox3.Location = New System.Drawing.Point(72, 269)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 114
        Me.PictureBox3.TabStop = False
        Me.PictureBox3.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(448, 276)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 103
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'picUpload
        '
        Me.picUpload.BackColor = System.Drawing.Color.Transparent
        Me.picUpload.Image = My.Resources.Resources.il_FTPupload
        Me.picUpload.Location = New System.Drawing.Point(12, 269)
        Me.picUpload.Name = "picUpload"
        Me.picUpload.Size = New System.Drawing.Size(32, 32)
        Me.picUpload.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picUpload.TabIndex = 113
        Me.picUpload.TabStop = False
        Me.picUpload.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.is_FTPdownload
        Me.PictureBox1.Location = New System.Drawing.Point(50, 269)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 104
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'navMain
        '
        Me.navMain.AllowPageReorder = False
        Me.navMain.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.navMain.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navMain.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navMain.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navMain.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.GroupToolPanel
        Me.navMain.Location = New System.Drawing.Point(12, 12)
        Me.navMain.Name = "navMain"
        Me.navMain.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.BarTabGroup
        Me.navMain.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.pageQuickDownload, Me.pageFTPserver, Me.pageSource, Me.pageSourceUpload, Me.pageRename, Me.pageCommand, Me.pageDestination, Me.pageDestinationUpload, Me.pageOptions, Me.pageSecurity, Me.pageProxy})
        Me.navMain.SelectedIndex = 0
        Me.navMain.Size = New System.Drawing.Size(547, 246)
        Me.navMain.TabIndex = 110
        Me.navMain.Text = "KryptonNavigator1"
        '
        'pageQuickDownload
        '
        Me.pageQuickDownload.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageQuickDownload.Controls.Add(Me.chkQDremoveEmptyDirs)
        Me.pageQuickDownload.Controls.Add(Me.cmbQDtransferMode)
        Me.pageQuickDownload.Controls.Add(Me.KryptonLabel24)
        Me.pageQuickDownload.Controls.Add(Me.KryptonLabel18)
        Me.pageQuickDownload.Controls.Add(Me.chkQuickDownloadDeleteSource)
        Me.pageQuickDownload.Controls.Add(Me.cmdBrowseQuickDestination)
        Me.pageQuickDownload.Controls.Add(Me.chkQuickDownloadOverwrite)
        Me.pageQuickDownload.Controls.Add(Me.KryptonLabel17)
        Me.pageQuickDownload.Controls.Add(Me.txtQuickDownloadDestinationFile)
        Me.pageQuickDownload.Controls.Add(Me.picQuickDownloadDestinationFile)
        Me.pageQuickDownload.Controls.Add(Me.KryptonLabel6)
        Me.pageQuickDownload.Controls.Add(Me.txtQuickDownloadKey)
        Me.pageQuickDownload.Controls.Add(Me.picQuickDownloadKey)
        Me.pageQuickDownload.Flags = 65534
        Me.pageQuickDownload.ImageSmall = My.Resources.Resources.is_FTPdownload
        Me.pageQuickDownload.LastVisibleSet = True
        Me.pageQuickDownload.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageQuickDownload.Name = "pageQuickDownload"
        Me.pageQuickDownload.Size = New System.Drawing.Size(543, 215)
        Me.pageQuickDownload.Text = "Quick Download"
        Me.pageQuickDownload.ToolTipTitle = "Quick Download"
        Me.pageQuickDownload.UniqueName = "1218C247376C478ED4B78C4C163894A8"
        '
        'chkQDremoveEmptyDirs
        '
        Me.chkQDremoveEmptyDirs.Location = New System.Drawing.Point(32, 136)
        Me.chkQDremoveEmptyDirs.Name = "chkQDremoveEmptyDirs"
        Me.chkQDremoveEmptyDirs.Size = New System.Drawing.Size(167, 20)
        Me.chkQDremoveEmptyDirs.TabIndex = 173
        Me.chkQDremoveEmptyDirs.Values.Text = "Remove Empty Directories"
        '
        'cmbQDtransferMode
        '
        Me.cmbQDtransferMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbQDtransferMode.DropDownWidth = 109
        Me.cmbQDtransferMode.Items.AddRange(New Object() {"Ascii", "Image"})
        Me.cmbQDtransferMode.Location = New System.Drawing.Point(392, 109)
        Me.cmbQDtransferMode.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmbQDtransferMode.Name = "cmbQDtransferMode"
        Me.cmbQDtransferMode.Size = New System.Drawing.Size(104, 21)
        Me.cmbQDtransferMode.TabIndex = 169
        Me.cmbQDtransferMode.Text = "Image"
        '
        'KryptonLabel24
        '
        Me.KryptonLabel24.Location = New System.Drawing.Point(294, 110)
        Me.KryptonLabel24.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel24.Name = "KryptonLabel24"
        Me.KryptonLabel24.Size = New System.Drawing.Size(96, 20)
        Me.KryptonLabel24.TabIndex = 168
        Me.KryptonLabel24.Values.Text = "Transfer Mode :"
        '
        'KryptonLabel18
        '
        Me.KryptonLabel18.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.SectionHeading
        Me.KryptonLabel18.Location = New System.Drawing.Point(187, 186)
        Me.KryptonLabel18.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel18.Name = "KryptonLabel18"
        Me.KryptonLabel18.Size = New System.Drawing.Size(357, 22)
        Me.KryptonLabel18.TabIndex = 166
        Me.KryptonLabel18.Values.Text = "Use ""Quick Download"" together with the 'FTP Hotfolder' Trigger"
        '
        'chkQuickDownloadDeleteSource
        '
        Me.chkQuickDownloadDeleteSource.Location = New System.Drawing.Point(117, 110)
        Me.chkQuickDownloadDeleteSource.Name = "chkQuickDownloadDeleteSource"
        Me.chkQuickDownloadDeleteSource.Size = New System.Drawing.Size(114, 20)
        Me.chkQuickDownloadDeleteSource.TabIndex = 131
        Me.chkQuickDownloadDeleteSource.Values.Text = "Delete sourcefile"
        '
        'cmdBrowseQuickDestination
        '
        Me.cmdBrowseQuickDestination.AutoSize = True
        Me.cmdBrowseQuickDestination.Location = New System.Drawing.Point(502, 79)
        Me.cmdBrowseQuickDestination.Name = "cmdBrowseQuickDestination"
        Me.cmdBrowseQuickDestination.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseQuickDestination.TabIndex = 129
        Me.cmdBrowseQuickDestination.Values.Image = My.Resources.Resources.open2_xp
        Me.cmdBrowseQuickDestination.Values.Text = ""
        '
        'chkQuickDownloadOverwrite
        '
        Me.chkQuickDownloadOverwrite.Location = New System.Drawing.Point(32, 110)
        Me.chkQuickDownloadOverwrite.Name = "chkQuickDownloadOverwrite"
        Me.chkQuickDownloadOverwrite.Size = New System.Drawing.Size(76, 20)
        Me.chkQuickDownloadOverwrite.TabIndex = 130
        Me.chkQuickDownloadOverwrite.Values.Text = "Overwrite"
        '
        'KryptonLabel17
        '
        Me.KryptonLabel17.Location = New System.Drawing.Point(27, 61)
        Me.KryptonLabel17.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel17.Name = "KryptonLabel17"
        Me.KryptonLabel17.Size = New System.Drawing.Size(99, 20)
        Me.KryptonLabel17.TabIndex = 131
        Me.KryptonLabel17.Values.Text = "Destination file :"
        '
        'txtQuickDownloadDestinationFile
        '
        Me.txtQuickDownloadDestinationFile.Location = New System.Drawing.Point(32, 83)
        Me.txtQuickDownloadDestinationFile.Name = "txtQuickDownloadDestinationFile"
        Me.txtQuickDownloadDestinationFile.Size = New System.Drawing.Size(464, 20)
        Me.txtQuickDownloadDestinationFile.TabIndex = 128
        Me.txtQuickDownloadDestinationFile.Text = "C:\output\<FtpSubDir>\<FtpFileName>"
        '
        'picQuickDownloadDestinationFile
        '
        Me.picQuickDownloadDestinationFile.BackColor = System.Drawing.Color.Transparent
        Me.picQuickDownloadDestinationFile.Image = My.Resources.Resources.pin_blue
        Me.picQuickDownloadDestinationFile.Location = New System.Drawing.Point(10, 85)
        Me.picQuickDownloadDestinationFile.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picQuickDownloadDestinationFile.Name = "picQuickDownloadDestinationFile"
        Me.picQuickDownloadDestinationFile.Size = New System.Drawing.Size(16, 16)
        Me.picQuickDownloadDestinationFile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picQuickDownloadDestinationFile.TabIndex = 129
        Me.picQuickDownloadDestinationFile.TabStop = False
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.Location = New System.Drawing.Point(27, 10)
        Me.KryptonLabel6.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(125, 20)
        Me.KryptonLabel6.TabIndex = 128
        Me.KryptonLabel6.Values.Text = "QuickDownload key :"
        '
        'txtQuickDownloadKey
        '
        Me.txtQuickDownloadKey.Location = New System.Drawing.Point(32, 32)
        Me.txtQuickDownloadKey.Margin = New System.Windows.Forms.Padding(3, 10, 15, 3)
        Me.txtQuickDownloadKey.Name = "txtQuickDownloadKey"
        Me.txtQuickDownloadKey.Size = New System.Drawing.Size(495, 20)
        Me.txtQuickDownloadKey.TabIndex = 127
        Me.txtQuickDownloadKey.Text = "<FtpQuickDownload>"
        '
        'picQuickDownloadKey
        '
        Me.picQuickDownloadKey.BackColor = System.Drawing.Color.Transparent
        Me.picQuickDownloadKey.Image = My.Resources.Resources.pin_blue
        Me.picQuickDownloadKey.Location = New System.Drawing.Point(10, 34)
        Me.picQuickDownloadKey.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picQuickDownloadKey.Name = "picQuickDownloadKey"
        Me.picQuickDownloadKey.Size = New System.Drawing.Size(16, 16)
        Me.picQuickDownloadKey.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picQuickDownloadKey.TabIndex = 126
        Me.picQuickDownloadKey.TabStop = False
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
        Me.pageFTPserver.Size = New System.Drawing.Size(543, 215)
        Me.pageFTPserver.Text = "FTP Server"
        Me.pageFTPserver.TextTitle = "FTP Server"
        Me.pageFTPserver.ToolTipTitle = "Page ToolTip"
        Me.pageFTPserver.UniqueName = "91F63D00123C4CDD91F63D00123C4CDD"
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(471, 10)
        Me.KryptonLabel4.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(39, 20)
        Me.KryptonLabel4.TabIndex = 140
        Me.KryptonLabel4.Values.Text = "Port :"
        '
        'txtPort
        '
        Me.txtPort.Location = New System.Drawing.Point(476, 32)
        Me.txtPort.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
        Me.txtPort.Name = "txtPort"
        Me.txtPort.Size = New System.Drawing.Size(52, 20)
        Me.txtPort.TabIndex = 139
        Me.txtPort.Text = "21"
        '
        'picPort
        '
        Me.picPort.BackColor = System.Drawing.Color.Transparent
        Me.picPort.Image = My.Resources.Resources.pin_blue
        Me.picPort.Location = New System.Drawing.Point(454, 34)
        Me.picPort.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPort.Name = "picPort"
        Me.picPort.Size = New System.Drawing.Size(16, 16)
        Me.picPort.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPort.TabIndex = 138
        Me.picPort.TabStop = False
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(22, 113)
        Me.KryptonLabel3.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(68, 20)
        Me.KryptonLabel3.TabIndex = 122
        Me.KryptonLabel3.Values.Text = "Password :"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(27, 135)
        Me.txtPassword.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtPassword.Size = New System.Drawing.Size(501, 20)
        Me.txtPassword.TabIndex = 121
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
        Me.picPassword.TabIndex = 120
        Me.picPassword.TabStop = False
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(22, 61)
        Me.KryptonLabel2.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(71, 20)
        Me.KryptonLabel2.TabIndex = 119
        Me.KryptonLabel2.Values.Text = "Username :"
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(27, 83)
        Me.txtUsername.Margin = New System.Windows.Forms.Padding(3, 10, 15, 3)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(501, 20)
        Me.txtUsername.TabIndex = 118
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
        Me.picUsername.TabIndex = 117
        Me.picUsername.TabStop = False
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(23, 10)
        Me.KryptonLabel1.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(72, 20)
        Me.KryptonLabel1.TabIndex = 116
        Me.KryptonLabel1.Values.Text = "Hostname :"
        '
        'txtHostname
        '
        Me.txtHostname.Location = New System.Drawing.Point(27, 32)
        Me.txtHostname.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
        Me.txtHostname.Name = "txtHostname"
        Me.txtHostname.Size = New System.Drawing.Size(401, 20)
        Me.txtHostname.TabIndex = 115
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
        Me.picHostname.TabIndex = 114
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
        Me.pageSource.Size = New System.Drawing.Size(543, 215)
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
        Me.chkProcesAllFiles.TabIndex = 130
        Me.chkProcesAllFiles.Values.Text = "Process All Files"
        '
        'chkIncludeSubdir
        '
        Me.chkIncludeSubdir.Location = New System.Drawing.Point(27, 60)
        Me.chkIncludeSubdir.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.chkIncludeSubdir.Name = "chkIncludeSubdir"
        Me.chkIncludeSubdir.Size = New System.Drawing.Size(145, 20)
        Me.chkIncludeSubdir.TabIndex = 129
        Me.chkIncludeSubdir.Values.Text = "Include Subdirectories"
        '
        'KryptonLabel12
        '
        Me.KryptonLabel12.Location = New System.Drawing.Point(23, 95)
        Me.KryptonLabel12.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel12.Name = "KryptonLabel12"
        Me.KryptonLabel12.Size = New System.Drawing.Size(208, 20)
        Me.KryptonLabel12.TabIndex = 128
        Me.KryptonLabel12.Values.Text = "Search Pattern (regular-expression) :"
        '
        'txtSearchPattern
        '
        Me.txtSearchPattern.Location = New System.Drawing.Point(27, 117)
        Me.txtSearchPattern.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
        Me.txtSearchPattern.Name = "txtSearchPattern"
        Me.txtSearchPattern.Size = New System.Drawing.Size(501, 22)
        Me.txtSearchPattern.StateCommon.Content.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtSearchPattern.TabIndex = 127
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
        Me.picSearchPattern.TabIndex = 126
        Me.picSearchPattern.TabStop = False
        '
        'KryptonLabel11
        '
        Me.KryptonLabel11.Location = New System.Drawing.Point(22, 10)
        Me.KryptonLabel11.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel11.Name = "KryptonLabel11"
        Me.KryptonLabel11.Size = New System.Drawing.Size(70, 20)
        Me.KryptonLabel11.TabIndex = 125
        Me.KryptonLabel11.Values.Text = "Root Path :"
        '
        'txtRootPath
        '
        Me.txtRootPath.Location = New System.Drawing.Point(27, 32)
        Me.txtRootPath.Margin = New System.Windows.Forms.Padding(3, 10, 15, 3)
        Me.txtRootPath.Name = "txtRootPath"
        Me.txtRootPath.Size = New System.Drawing.Size(501, 20)
        Me.txtRootPath.TabIndex = 124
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
        Me.picRootPath.TabIndex = 123
        Me.picRootPath.TabStop = False
        '
        'pageSourceUpload
        '
        Me.pageSourceUpload.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageSourceUpload.Controls.Add(Me.chkIncludeSubdirUpload)
        Me.pageSourceUpload.Controls.Add(Me.lblMask)
        Me.pageSourceUpload.Controls.Add(Me.txtUploadMask)
        Me.pageSourceUpload.Controls.Add(Me.picUploadMask)
        Me.pageSourceUpload.Controls.Add(Me.chkUploadMulti)
        Me.pageSourceUpload.Controls.Add(Me.cmdBrowseSourceUpload)
        Me.pageSourceUpload.Controls.Add(Me.lblUpload)
        Me.pageSourceUpload.Controls.Add(Me.txtSourceUpload)
        Me.pageSourceUpload.Controls.Add(Me.picSourceUpload)
        Me.pageSourceUpload.Flags = 65535
        Me.pageSourceUpload.ImageSmall = CType(resources.GetObject("pageSourceUpload.ImageSmall"), System.Drawing.Image)
        Me.pageSourceUpload.LastVisibleSet = True
        Me.pageSourceUpload.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageSourceUpload.Name = "pageSourceUpload"
        Me.pageSourceUpload.Size = New System.Drawing.Size(543, 215)
        Me.pageSourceUpload.Text = "Source"
        Me.pageSourceUpload.ToolTipTitle = "Page ToolTip"
        Me.pageSourceUpload.UniqueName = "05724668595940320572466859594032"
        '
        'chkIncludeSubdirUpload
        '
        Me.chkIncludeSubdirUpload.Enabled = False
        Me.chkIncludeSubdirUpload.Location = New System.Drawing.Point(27, 87)
        Me.chkIncludeSubdirUpload.Name = "chkIncludeSubdirUpload"
        Me.chkIncludeSubdirUpload.Size = New System.Drawing.Size(145, 20)
        Me.chkIncludeSubdirUpload.TabIndex = 136
        Me.chkIncludeSubdirUpload.Values.Text = "Include Subdirectories"
        '
        'lblMask
        '
        Me.lblMask.Enabled = False
        Me.lblMask.Location = New System.Drawing.Point(276, 58)
        Me.lblMask.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.lblMask.Name = "lblMask"
        Me.lblMask.Size = New System.Drawing.Size(63, 20)
        Me.lblMask.TabIndex = 135
        Me.lblMask.Values.Text = "Filemask :"
        '
        'txtUploadMask
        '
        Me.txtUploadMask.Enabled = False
        Me.txtUploadMask.Location = New System.Drawing.Point(364, 58)
        Me.txtUploadMask.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtUploadMask.Name = "txtUploadMask"
        Me.txtUploadMask.Size = New System.Drawing.Size(132, 20)
        Me.txtUploadMask.TabIndex = 133
        Me.txtUploadMask.Text = "*.*"
        '
        'picUploadMask
        '
        Me.picUploadMask.BackColor = System.Drawing.Color.Transparent
        Me.picUploadMask.Enabled = False
        Me.picUploadMask.Image = My.Resources.Resources.pin_blue
        Me.picUploadMask.Location = New System.Drawing.Point(342, 60)
        Me.picUploadMask.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picUploadMask.Name = "picUploadMask"
        Me.picUploadMask.Size = New System.Drawing.Size(16, 16)
        Me.picUploadMask.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picUploadMask.TabIndex = 134
        Me.picUploadMask.TabStop = False
        '
        'chkUploadMulti
        '
        Me.chkUploadMulti.Location = New System.Drawing.Point(27, 58)
        Me.chkUploadMulti.Name = "chkUploadMulti"
        Me.chkUploadMulti.Size = New System.Drawing.Size(139, 20)
        Me.chkUploadMulti.TabIndex = 132
        Me.chkUploadMulti.Values.Text = "Upload Multiple Files"
        '
        'cmdBrowseSourceUpload
        '
        Me.cmdBrowseSourceUpload.AutoSize = True
        Me.cmdBrowseSourceUpload.Location = New System.Drawing.Point(502, 28)
        Me.cmdBrowseSourceUpload.Margin = New System.Windows.Forms.Padding(3, 3, 15, 3)
        Me.cmdBrowseSourceUpload.Name = "cmdBrowseSourceUpload"
        Me.cmdBrowseSourceUpload.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseSourceUpload.TabIndex = 122
        Me.cmdBrowseSourceUpload.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseSourceUpload.Values.Text = ""
        '
        'lblUpload
        '
        Me.lblUpload.Location = New System.Drawing.Point(22, 10)
        Me.lblUpload.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.lblUpload.Name = "lblUpload"
        Me.lblUpload.Size = New System.Drawing.Size(91, 20)
        Me.lblUpload.TabIndex = 121
        Me.lblUpload.Values.Text = "File to upload :"
        '
        'txtSourceUpload
        '
        Me.txtSourceUpload.Location = New System.Drawing.Point(27, 32)
        Me.txtSourceUpload.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtSourceUpload.Name = "txtSourceUpload"
        Me.txtSourceUpload.Size = New System.Drawing.Size(469, 20)
        Me.txtSourceUpload.TabIndex = 120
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
        Me.picSourceUpload.TabIndex = 119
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
        Me.pageRename.Size = New System.Drawing.Size(543, 215)
        Me.pageRename.Text = "Rename"
        Me.pageRename.ToolTipTitle = "Page ToolTip"
        Me.pageRename.UniqueName = "084C047914D94398CFBE0BB4AF077A2C"
        '
        'KryptonLabel22
        '
        Me.KryptonLabel22.Location = New System.Drawing.Point(23, 62)
        Me.KryptonLabel22.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel22.Name = "KryptonLabel22"
        Me.KryptonLabel22.Size = New System.Drawing.Size(83, 20)
        Me.KryptonLabel22.TabIndex = 135
        Me.KryptonLabel22.Values.Text = "To Filename :"
        '
        'txtRenameDestination
        '
        Me.txtRenameDestination.Location = New System.Drawing.Point(27, 84)
        Me.txtRenameDestination.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
        Me.txtRenameDestination.Name = "txtRenameDestination"
        Me.txtRenameDestination.Size = New System.Drawing.Size(500, 20)
        Me.txtRenameDestination.TabIndex = 134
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
        Me.picRenameDestination.TabIndex = 133
        Me.picRenameDestination.TabStop = False
        '
        'KryptonLabel23
        '
        Me.KryptonLabel23.Location = New System.Drawing.Point(22, 10)
        Me.KryptonLabel23.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel23.Name = "KryptonLabel23"
        Me.KryptonLabel23.Size = New System.Drawing.Size(97, 20)
        Me.KryptonLabel23.TabIndex = 132
        Me.KryptonLabel23.Values.Text = "From Filename :"
        '
        'txtRenameSource
        '
        Me.txtRenameSource.Location = New System.Drawing.Point(27, 32)
        Me.txtRenameSource.Margin = New System.Windows.Forms.Padding(3, 10, 15, 3)
        Me.txtRenameSource.Name = "txtRenameSource"
        Me.txtRenameSource.Size = New System.Drawing.Size(501, 20)
        Me.txtRenameSource.TabIndex = 131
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
        Me.picRenameSource.TabIndex = 130
        Me.picRenameSource.TabStop = False
        '
        'pageCommand
        '
        Me.pageCommand.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageCommand.Controls.Add(Me.gridCommands)
        Me.pageCommand.Flags = 65534
        Me.pageCommand.ImageSmall = My.Resources.Resources.media_play_green
        Me.pageCommand.LastVisibleSet = True
        Me.pageCommand.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageCommand.Name = "pageCommand"
        Me.pageCommand.Size = New System.Drawing.Size(543, 215)
        Me.pageCommand.Text = "Commands"
        Me.pageCommand.ToolTipTitle = "Page ToolTip"
        Me.pageCommand.UniqueName = "313C435277F64EF0A380A3B0569B39A2"
        Me.pageCommand.Visible = False
        '
        'gridCommands
        '
        Me.gridCommands.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colCommand, Me.colModifier, Me.colVariable})
        Me.gridCommands.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridCommands.Location = New System.Drawing.Point(0, 0)
        Me.gridCommands.Name = "gridCommands"
        Me.gridCommands.Size = New System.Drawing.Size(543, 215)
        Me.gridCommands.TabIndex = 4
        '
        'colCommand
        '
        Me.colCommand.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colCommand.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        Me.colCommand.HeaderText = "Command"
        Me.colCommand.Name = "colCommand"
        Me.colCommand.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colCommand.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colCommand.Width = 93
        '
        'colModifier
        '
        Me.colModifier.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colModifier.HeaderText = "Modifier"
        Me.colModifier.Name = "colModifier"
        '
        'colVariable
        '
        Me.colVariable.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colVariable.HeaderText = "Save response to"
        Me.colVariable.Name = "colVariable"
        Me.colVariable.Width = 105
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
        Me.pageDestination.Size = New System.Drawing.Size(543, 215)
        Me.pageDestination.Text = "Destination"
        Me.pageDestination.ToolTipTitle = "Page ToolTip"
        Me.pageDestination.UniqueName = "766DF02C162C4B35766DF02C162C4B35"
        '
        'navOverwrite
        '
        Me.navOverwrite.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navOverwrite.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navOverwrite.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navOverwrite.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.GroupToolPanel
        Me.navOverwrite.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.navOverwrite.Header.HeaderVisibleSecondary = False
        Me.navOverwrite.Location = New System.Drawing.Point(27, 65)
        Me.navOverwrite.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.navOverwrite.Name = "navOverwrite"
        Me.navOverwrite.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.HeaderBarCheckButtonOnlyLeft
        Me.navOverwrite.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage1, Me.KryptonPage2})
        Me.navOverwrite.SelectedIndex = 0
        Me.navOverwrite.Size = New System.Drawing.Size(154, 57)
        Me.navOverwrite.TabIndex = 119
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
        Me.optOverwriteOverwrite.Location = New System.Drawing.Point(68, 7)
        Me.optOverwriteOverwrite.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.optOverwriteOverwrite.Name = "optOverwriteOverwrite"
        Me.optOverwriteOverwrite.Size = New System.Drawing.Size(75, 20)
        Me.optOverwriteOverwrite.TabIndex = 1
        Me.optOverwriteOverwrite.Values.Text = "Overwrite"
        '
        'optOverwriteSkip
        '
        Me.optOverwriteSkip.Checked = True
        Me.optOverwriteSkip.Location = New System.Drawing.Point(10, 7)
        Me.optOverwriteSkip.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.optOverwriteSkip.Name = "optOverwriteSkip"
        Me.optOverwriteSkip.Size = New System.Drawing.Size(45, 20)
        Me.optOverwriteSkip.TabIndex = 0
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
        Me.cmdBrowseDestination.Location = New System.Drawing.Point(503, 28)
        Me.cmdBrowseDestination.Margin = New System.Windows.Forms.Padding(3, 3, 15, 3)
        Me.cmdBrowseDestination.Name = "cmdBrowseDestination"
        Me.cmdBrowseDestination.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseDestination.TabIndex = 118
        Me.cmdBrowseDestination.Values.Image = My.Resources.Resources.open2_xp
        Me.cmdBrowseDestination.Values.Text = ""
        '
        'KryptonLabel14
        '
        Me.KryptonLabel14.Location = New System.Drawing.Point(21, 10)
        Me.KryptonLabel14.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel14.Name = "KryptonLabel14"
        Me.KryptonLabel14.Size = New System.Drawing.Size(117, 20)
        Me.KryptonLabel14.TabIndex = 117
        Me.KryptonLabel14.Values.Text = "Destination Folder :"
        '
        'txtDestinationFolder
        '
        Me.txtDestinationFolder.Location = New System.Drawing.Point(27, 32)
        Me.txtDestinationFolder.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtDestinationFolder.Name = "txtDestinationFolder"
        Me.txtDestinationFolder.Size = New System.Drawing.Size(469, 20)
        Me.txtDestinationFolder.TabIndex = 116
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
        Me.picDestinationFolder.TabIndex = 115
        Me.picDestinationFolder.TabStop = False
        '
        'pageDestinationUpload
        '
        Me.pageDestinationUpload.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageDestinationUpload.Controls.Add(Me.chkSkipExisting)
        Me.pageDestinationUpload.Controls.Add(Me.panelUpload)
        Me.pageDestinationUpload.Controls.Add(Me.chkCreateDirUpload)
        Me.pageDestinationUpload.Controls.Add(Me.KryptonLabel20)
        Me.pageDestinationUpload.Controls.Add(Me.txtDestinationUpload)
        Me.pageDestinationUpload.Controls.Add(Me.picDestinationUpload)
        Me.pageDestinationUpload.Flags = 65535
        Me.pageDestinationUpload.ImageSmall = CType(resources.GetObject("pageDestinationUpload.ImageSmall"), System.Drawing.Image)
        Me.pageDestinationUpload.LastVisibleSet = True
        Me.pageDestinationUpload.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageDestinationUpload.Name = "pageDestinationUpload"
        Me.pageDestinationUpload.Size = New System.Drawing.Size(543, 215)
        Me.pageDestinationUpload.Text = "Destination"
        Me.pageDestinationUpload.ToolTipTitle = "Page ToolTip"
        Me.pageDestinationUpload.UniqueName = "6422C3EDB65746A96422C3EDB65746A9"
        '
        'chkSkipExisting
        '
        Me.chkSkipExisting.Checked = True
        Me.chkSkipExisting.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSkipExisting.Location = New System.Drawing.Point(199, 60)
        Me.chkSkipExisting.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.chkSkipExisting.Name = "chkSkipExisting"
        Me.chkSkipExisting.Size = New System.Drawing.Size(119, 20)
        Me.chkSkipExisting.TabIndex = 129
        Me.chkSkipExisting.Values.Text = "Skip Existing Files"
        '
        'panelUpload
        '
        Me.panelUpload.Controls.Add(Me.KryptonLabel21)
        Me.panelUpload.Controls.Add(Me.chkGenerateTemp)
        Me.panelUpload.Controls.Add(Me.picDestinationFilename)
        Me.panelUpload.Controls.Add(Me.KryptonLabel5)
        Me.panelUpload.Controls.Add(Me.txtDestinationFilename)
        Me.panelUpload.Controls.Add(Me.txtTempfilename)
        Me.panelUpload.Controls.Add(Me.chkRename)
        Me.panelUpload.Controls.Add(Me.picTempfilename)
        Me.panelUpload.Location = New System.Drawing.Point(3, 95)
        Me.panelUpload.Name = "panelUpload"
        Me.panelUpload.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.FormMain
        Me.panelUpload.Size = New System.Drawing.Size(493, 78)
        Me.panelUpload.TabIndex = 138
        '
        'KryptonLabel21
        '
        Me.KryptonLabel21.Location = New System.Drawing.Point(20, 3)
        Me.KryptonLabel21.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel21.Name = "KryptonLabel21"
        Me.KryptonLabel21.Size = New System.Drawing.Size(122, 20)
        Me.KryptonLabel21.TabIndex = 133
        Me.KryptonLabel21.Values.Text = "Filename (optional) :"
        '
        'chkGenerateTemp
        '
        Me.chkGenerateTemp.Location = New System.Drawing.Point(269, 53)
        Me.chkGenerateTemp.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.chkGenerateTemp.Name = "chkGenerateTemp"
        Me.chkGenerateTemp.Size = New System.Drawing.Size(175, 20)
        Me.chkGenerateTemp.TabIndex = 133
        Me.chkGenerateTemp.Values.Text = "Generate Random Filename"
        '
        'picDestinationFilename
        '
        Me.picDestinationFilename.BackColor = System.Drawing.Color.Transparent
        Me.picDestinationFilename.Image = My.Resources.Resources.pin_blue
        Me.picDestinationFilename.Location = New System.Drawing.Point(2, 27)
        Me.picDestinationFilename.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDestinationFilename.Name = "picDestinationFilename"
        Me.picDestinationFilename.Size = New System.Drawing.Size(16, 16)
        Me.picDestinationFilename.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDestinationFilename.TabIndex = 131
        Me.picDestinationFilename.TabStop = False
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(265, 3)
        Me.KryptonLabel5.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(156, 20)
        Me.KryptonLabel5.TabIndex = 136
        Me.KryptonLabel5.Values.Text = "Temp Filename (optional) :"
        '
        'txtDestinationFilename
        '
        Me.txtDestinationFilename.Location = New System.Drawing.Point(24, 25)
        Me.txtDestinationFilename.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
        Me.txtDestinationFilename.Name = "txtDestinationFilename"
        Me.txtDestinationFilename.Size = New System.Drawing.Size(212, 20)
        Me.txtDestinationFilename.TabIndex = 130
        '
        'txtTempfilename
        '
        Me.txtTempfilename.Location = New System.Drawing.Point(269, 25)
        Me.txtTempfilename.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
        Me.txtTempfilename.Name = "txtTempfilename"
        Me.txtTempfilename.Size = New System.Drawing.Size(212, 20)
        Me.txtTempfilename.TabIndex = 132
        '
        'chkRename
        '
        Me.chkRename.Location = New System.Drawing.Point(24, 53)
        Me.chkRename.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.chkRename.Name = "chkRename"
        Me.chkRename.Size = New System.Drawing.Size(141, 20)
        Me.chkRename.TabIndex = 131
        Me.chkRename.Values.Text = "Rename After Upload"
        '
        'picTempfilename
        '
        Me.picTempfilename.BackColor = System.Drawing.Color.Transparent
        Me.picTempfilename.Image = My.Resources.Resources.pin_blue
        Me.picTempfilename.Location = New System.Drawing.Point(247, 27)
        Me.picTempfilename.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picTempfilename.Name = "picTempfilename"
        Me.picTempfilename.Size = New System.Drawing.Size(16, 16)
        Me.picTempfilename.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTempfilename.TabIndex = 134
        Me.picTempfilename.TabStop = False
        '
        'chkCreateDirUpload
        '
        Me.chkCreateDirUpload.Checked = True
        Me.chkCreateDirUpload.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCreateDirUpload.Location = New System.Drawing.Point(27, 60)
        Me.chkCreateDirUpload.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.chkCreateDirUpload.Name = "chkCreateDirUpload"
        Me.chkCreateDirUpload.Size = New System.Drawing.Size(166, 20)
        Me.chkCreateDirUpload.TabIndex = 128
        Me.chkCreateDirUpload.Values.Text = "Create Missing Directories"
        '
        'KryptonLabel20
        '
        Me.KryptonLabel20.Location = New System.Drawing.Point(21, 10)
        Me.KryptonLabel20.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel20.Name = "KryptonLabel20"
        Me.KryptonLabel20.Size = New System.Drawing.Size(117, 20)
        Me.KryptonLabel20.TabIndex = 128
        Me.KryptonLabel20.Values.Text = "Destination Folder :"
        '
        'txtDestinationUpload
        '
        Me.txtDestinationUpload.Location = New System.Drawing.Point(27, 32)
        Me.txtDestinationUpload.Margin = New System.Windows.Forms.Padding(3, 10, 15, 3)
        Me.txtDestinationUpload.Name = "txtDestinationUpload"
        Me.txtDestinationUpload.Size = New System.Drawing.Size(501, 20)
        Me.txtDestinationUpload.TabIndex = 127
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
        Me.picDestinationUpload.TabIndex = 126
        Me.picDestinationUpload.TabStop = False
        '
        'pageOptions
        '
        Me.pageOptions.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageOptions.Controls.Add(Me.cmbCharSet)
        Me.pageOptions.Controls.Add(Me.lblCharSet)
        Me.pageOptions.Controls.Add(Me.lblPrecommand)
        Me.pageOptions.Controls.Add(Me.txtPreCommand)
        Me.pageOptions.Controls.Add(Me.picPreCommand)
        Me.pageOptions.Controls.Add(Me.chkSecureMode)
        Me.pageOptions.Controls.Add(Me.chkPassive)
        Me.pageOptions.Controls.Add(Me.chkRemoveDir)
        Me.pageOptions.Controls.Add(Me.chkSecurePassive)
        Me.pageOptions.Controls.Add(Me.lblStableTime)
        Me.pageOptions.Controls.Add(Me.txtStableTime)
        Me.pageOptions.Controls.Add(Me.picStableTime)
        Me.pageOptions.Controls.Add(Me.chkCheckStableTime)
        Me.pageOptions.Controls.Add(Me.cmdBrowseLogfile)
        Me.pageOptions.Controls.Add(Me.txtLogfile)
        Me.pageOptions.Controls.Add(Me.picLogfile)
        Me.pageOptions.Controls.Add(Me.chkCreateLogfile)
        Me.pageOptions.Controls.Add(Me.lblThrottle2)
        Me.pageOptions.Controls.Add(Me.lblThrottle)
        Me.pageOptions.Controls.Add(Me.txtThrottle)
        Me.pageOptions.Controls.Add(Me.picThrottle)
        Me.pageOptions.Controls.Add(Me.chkKeepDirs)
        Me.pageOptions.Controls.Add(Me.chkAutoDelete)
        Me.pageOptions.Controls.Add(Me.KryptonLabel13)
        Me.pageOptions.Controls.Add(Me.txtRetries)
        Me.pageOptions.Controls.Add(Me.picRetries)
        Me.pageOptions.Controls.Add(Me.KryptonLabel8)
        Me.pageOptions.Controls.Add(Me.KryptonLabel7)
        Me.pageOptions.Controls.Add(Me.txtTimeout)
        Me.pageOptions.Controls.Add(Me.picTimeout)
        Me.pageOptions.Controls.Add(Me.cmbTransferMode)
        Me.pageOptions.Controls.Add(Me.lblTransferMode)
        Me.pageOptions.Flags = 65535
        Me.pageOptions.ImageSmall = CType(resources.GetObject("pageOptions.ImageSmall"), System.Drawing.Image)
        Me.pageOptions.LastVisibleSet = True
        Me.pageOptions.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageOptions.Name = "pageOptions"
        Me.pageOptions.Size = New System.Drawing.Size(543, 215)
        Me.pageOptions.Text = "Options"
        Me.pageOptions.ToolTipTitle = "Page ToolTip"
        Me.pageOptions.UniqueName = "0EBA2B15F7814A090EBA2B15F7814A09"
        '
        'cmbCharSet
        '
        Me.cmbCharSet.DropDownWidth = 109
        Me.cmbCharSet.Items.AddRange(New Object() {"Default", "UTF-8", "ISO-8859-1", "ISO-2022-JP"})
        Me.cmbCharSet.Location = New System.Drawing.Point(110, 126)
        Me.cmbCharSet.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmbCharSet.Name = "cmbCharSet"
        Me.cmbCharSet.Size = New System.Drawing.Size(91, 21)
        Me.cmbCharSet.TabIndex = 141
        '
        'lblCharSet
        '
        Me.lblCharSet.Location = New System.Drawing.Point(41, 127)
        Me.lblCharSet.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.lblCharSet.Name = "lblCharSet"
        Me.lblCharSet.Size = New System.Drawing.Size(67, 20)
        Me.lblCharSet.TabIndex = 167
        Me.lblCharSet.Values.Text = "Encoding :"
        '
        'lblPrecommand
        '
        Me.lblPrecommand.Location = New System.Drawing.Point(265, 135)
        Me.lblPrecommand.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.lblPrecommand.Name = "lblPrecommand"
        Me.lblPrecommand.Size = New System.Drawing.Size(125, 20)
        Me.lblPrecommand.TabIndex = 166
        Me.lblPrecommand.Values.Text = "Send Pre-command :"
        '
        'txtPreCommand
        '
        Me.txtPreCommand.Location = New System.Drawing.Point(268, 159)
        Me.txtPreCommand.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.txtPreCommand.Name = "txtPreCommand"
        Me.txtPreCommand.Size = New System.Drawing.Size(229, 20)
        Me.txtPreCommand.TabIndex = 150
        '
        'picPreCommand
        '
        Me.picPreCommand.BackColor = System.Drawing.Color.Transparent
        Me.picPreCommand.Image = My.Resources.Resources.pin_blue
        Me.picPreCommand.Location = New System.Drawing.Point(246, 161)
        Me.picPreCommand.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPreCommand.Name = "picPreCommand"
        Me.picPreCommand.Size = New System.Drawing.Size(16, 16)
        Me.picPreCommand.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPreCommand.TabIndex = 164
        Me.picPreCommand.TabStop = False
        '
        'chkSecureMode
        '
        Me.chkSecureMode.Location = New System.Drawing.Point(321, 58)
        Me.chkSecureMode.Name = "chkSecureMode"
        Me.chkSecureMode.Size = New System.Drawing.Size(95, 20)
        Me.chkSecureMode.TabIndex = 143
        Me.chkSecureMode.Values.Text = "Secure Mode"
        '
        'chkPassive
        '
        Me.chkPassive.Location = New System.Drawing.Point(321, 10)
        Me.chkPassive.Name = "chkPassive"
        Me.chkPassive.Size = New System.Drawing.Size(63, 20)
        Me.chkPassive.TabIndex = 142
        Me.chkPassive.Values.Text = "Passive"
        '
        'chkRemoveDir
        '
        Me.chkRemoveDir.Location = New System.Drawing.Point(321, 108)
        Me.chkRemoveDir.Name = "chkRemoveDir"
        Me.chkRemoveDir.Size = New System.Drawing.Size(167, 20)
        Me.chkRemoveDir.TabIndex = 147
        Me.chkRemoveDir.Values.Text = "Remove Empty Directories"
        '
        'chkSecurePassive
        '
        Me.chkSecurePassive.Enabled = False
        Me.chkSecurePassive.Location = New System.Drawing.Point(411, 10)
        Me.chkSecurePassive.Name = "chkSecurePassive"
        Me.chkSecurePassive.Size = New System.Drawing.Size(102, 20)
        Me.chkSecurePassive.TabIndex = 145
        Me.chkSecurePassive.Values.Text = "Secure Passive"
        '
        'lblStableTime
        '
        Me.lblStableTime.Enabled = False
        Me.lblStableTime.Location = New System.Drawing.Point(203, 159)
        Me.lblStableTime.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.lblStableTime.Name = "lblStableTime"
        Me.lblStableTime.Size = New System.Drawing.Size(31, 20)
        Me.lblStableTime.TabIndex = 161
        Me.lblStableTime.Values.Text = "sec."
        '
        'txtStableTime
        '
        Me.txtStableTime.Enabled = False
        Me.txtStableTime.Location = New System.Drawing.Point(156, 159)
        Me.txtStableTime.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.txtStableTime.Name = "txtStableTime"
        Me.txtStableTime.Size = New System.Drawing.Size(45, 20)
        Me.txtStableTime.TabIndex = 149
        Me.txtStableTime.Text = "5"
        Me.txtStableTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'picStableTime
        '
        Me.picStableTime.BackColor = System.Drawing.Color.Transparent
        Me.picStableTime.Enabled = False
        Me.picStableTime.Image = My.Resources.Resources.pin_blue
        Me.picStableTime.Location = New System.Drawing.Point(134, 161)
        Me.picStableTime.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picStableTime.Name = "picStableTime"
        Me.picStableTime.Size = New System.Drawing.Size(16, 16)
        Me.picStableTime.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picStableTime.TabIndex = 159
        Me.picStableTime.TabStop = False
        '
        'chkCheckStableTime
        '
        Me.chkCheckStableTime.Location = New System.Drawing.Point(12, 159)
        Me.chkCheckStableTime.Name = "chkCheckStableTime"
        Me.chkCheckStableTime.Size = New System.Drawing.Size(124, 20)
        Me.chkCheckStableTime.TabIndex = 148
        Me.chkCheckStableTime.Values.Text = "Check Stabletime :"
        '
        'cmdBrowseLogfile
        '
        Me.cmdBrowseLogfile.AutoSize = True
        Me.cmdBrowseLogfile.Enabled = False
        Me.cmdBrowseLogfile.Location = New System.Drawing.Point(503, 184)
        Me.cmdBrowseLogfile.Margin = New System.Windows.Forms.Padding(3, 3, 15, 3)
        Me.cmdBrowseLogfile.Name = "cmdBrowseLogfile"
        Me.cmdBrowseLogfile.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseLogfile.TabIndex = 153
        Me.cmdBrowseLogfile.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseLogfile.Values.Text = ""
        '
        'txtLogfile
        '
        Me.txtLogfile.Enabled = False
        Me.txtLogfile.Location = New System.Drawing.Point(156, 188)
        Me.txtLogfile.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.txtLogfile.Name = "txtLogfile"
        Me.txtLogfile.Size = New System.Drawing.Size(341, 20)
        Me.txtLogfile.TabIndex = 152
        '
        'picLogfile
        '
        Me.picLogfile.BackColor = System.Drawing.Color.Transparent
        Me.picLogfile.Enabled = False
        Me.picLogfile.Image = My.Resources.Resources.pin_blue
        Me.picLogfile.Location = New System.Drawing.Point(134, 190)
        Me.picLogfile.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picLogfile.Name = "picLogfile"
        Me.picLogfile.Size = New System.Drawing.Size(16, 16)
        Me.picLogfile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picLogfile.TabIndex = 155
        Me.picLogfile.TabStop = False
        '
        'chkCreateLogfile
        '
        Me.chkCreateLogfile.Location = New System.Drawing.Point(12, 188)
        Me.chkCreateLogfile.Name = "chkCreateLogfile"
        Me.chkCreateLogfile.Size = New System.Drawing.Size(105, 20)
        Me.chkCreateLogfile.TabIndex = 151
        Me.chkCreateLogfile.Values.Text = "Create Logfile :"
        '
        'lblThrottle2
        '
        Me.lblThrottle2.Location = New System.Drawing.Point(87, 73)
        Me.lblThrottle2.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.lblThrottle2.Name = "lblThrottle2"
        Me.lblThrottle2.Size = New System.Drawing.Size(35, 20)
        Me.lblThrottle2.TabIndex = 153
        Me.lblThrottle2.Values.Text = "Kb/s"
        '
        'lblThrottle
        '
        Me.lblThrottle.Location = New System.Drawing.Point(28, 51)
        Me.lblThrottle.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.lblThrottle.Name = "lblThrottle"
        Me.lblThrottle.Size = New System.Drawing.Size(59, 20)
        Me.lblThrottle.TabIndex = 151
        Me.lblThrottle.Values.Text = "Throttle :"
        '
        'txtThrottle
        '
        Me.txtThrottle.Location = New System.Drawing.Point(33, 73)
        Me.txtThrottle.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
        Me.txtThrottle.Name = "txtThrottle"
        Me.txtThrottle.Size = New System.Drawing.Size(52, 20)
        Me.txtThrottle.TabIndex = 139
        Me.txtThrottle.Text = "0"
        Me.txtThrottle.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'picThrottle
        '
        Me.picThrottle.BackColor = System.Drawing.Color.Transparent
        Me.picThrottle.Image = My.Resources.Resources.pin_blue
        Me.picThrottle.Location = New System.Drawing.Point(11, 75)
        Me.picThrottle.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picThrottle.Name = "picThrottle"
        Me.picThrottle.Size = New System.Drawing.Size(16, 16)
        Me.picThrottle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picThrottle.TabIndex = 149
        Me.picThrottle.TabStop = False
        '
        'chkKeepDirs
        '
        Me.chkKeepDirs.Checked = True
        Me.chkKeepDirs.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkKeepDirs.Enabled = False
        Me.chkKeepDirs.Location = New System.Drawing.Point(321, 36)
        Me.chkKeepDirs.Name = "chkKeepDirs"
        Me.chkKeepDirs.Size = New System.Drawing.Size(157, 20)
        Me.chkKeepDirs.TabIndex = 144
        Me.chkKeepDirs.Values.Text = "Keep Directory Structure"
        '
        'chkAutoDelete
        '
        Me.chkAutoDelete.Location = New System.Drawing.Point(321, 84)
        Me.chkAutoDelete.Name = "chkAutoDelete"
        Me.chkAutoDelete.Size = New System.Drawing.Size(112, 20)
        Me.chkAutoDelete.TabIndex = 146
        Me.chkAutoDelete.Values.Text = "AutoDelete Files"
        '
        'KryptonLabel13
        '
        Me.KryptonLabel13.Location = New System.Drawing.Point(150, 6)
        Me.KryptonLabel13.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel13.Name = "KryptonLabel13"
        Me.KryptonLabel13.Size = New System.Drawing.Size(54, 20)
        Me.KryptonLabel13.TabIndex = 145
        Me.KryptonLabel13.Values.Text = "Retries :"
        '
        'txtRetries
        '
        Me.txtRetries.Location = New System.Drawing.Point(155, 28)
        Me.txtRetries.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
        Me.txtRetries.Name = "txtRetries"
        Me.txtRetries.Size = New System.Drawing.Size(52, 20)
        Me.txtRetries.TabIndex = 138
        Me.txtRetries.Text = "0"
        '
        'picRetries
        '
        Me.picRetries.BackColor = System.Drawing.Color.Transparent
        Me.picRetries.Image = My.Resources.Resources.pin_blue
        Me.picRetries.Location = New System.Drawing.Point(133, 30)
        Me.picRetries.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picRetries.Name = "picRetries"
        Me.picRetries.Size = New System.Drawing.Size(16, 16)
        Me.picRetries.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRetries.TabIndex = 143
        Me.picRetries.TabStop = False
        '
        'KryptonLabel8
        '
        Me.KryptonLabel8.Location = New System.Drawing.Point(87, 28)
        Me.KryptonLabel8.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel8.Name = "KryptonLabel8"
        Me.KryptonLabel8.Size = New System.Drawing.Size(31, 20)
        Me.KryptonLabel8.TabIndex = 141
        Me.KryptonLabel8.Values.Text = "sec."
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(27, 6)
        Me.KryptonLabel7.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(62, 20)
        Me.KryptonLabel7.TabIndex = 140
        Me.KryptonLabel7.Values.Text = "Timeout :"
        '
        'txtTimeout
        '
        Me.txtTimeout.Location = New System.Drawing.Point(33, 28)
        Me.txtTimeout.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
        Me.txtTimeout.Name = "txtTimeout"
        Me.txtTimeout.Size = New System.Drawing.Size(52, 20)
        Me.txtTimeout.TabIndex = 137
        Me.txtTimeout.Text = "30"
        Me.txtTimeout.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'picTimeout
        '
        Me.picTimeout.BackColor = System.Drawing.Color.Transparent
        Me.picTimeout.Image = My.Resources.Resources.pin_blue
        Me.picTimeout.Location = New System.Drawing.Point(11, 30)
        Me.picTimeout.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picTimeout.Name = "picTimeout"
        Me.picTimeout.Size = New System.Drawing.Size(16, 16)
        Me.picTimeout.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTimeout.TabIndex = 138
        Me.picTimeout.TabStop = False
        '
        'cmbTransferMode
        '
        Me.cmbTransferMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTransferMode.DropDownWidth = 109
        Me.cmbTransferMode.Items.AddRange(New Object() {"Ascii", "Image", "EBCDIC"})
        Me.cmbTransferMode.Location = New System.Drawing.Point(110, 99)
        Me.cmbTransferMode.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmbTransferMode.Name = "cmbTransferMode"
        Me.cmbTransferMode.Size = New System.Drawing.Size(91, 21)
        Me.cmbTransferMode.TabIndex = 140
        '
        'lblTransferMode
        '
        Me.lblTransferMode.Location = New System.Drawing.Point(12, 100)
        Me.lblTransferMode.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.lblTransferMode.Name = "lblTransferMode"
        Me.lblTransferMode.Size = New System.Drawing.Size(96, 20)
        Me.lblTransferMode.TabIndex = 132
        Me.lblTransferMode.Values.Text = "Transfer Mode :"
        '
        'pageSecurity
        '
        Me.pageSecurity.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageSecurity.Controls.Add(Me.panelSecurity)
        Me.pageSecurity.Controls.Add(Me.cmbSecurity)
        Me.pageSecurity.Controls.Add(Me.KryptonLabel9)
        Me.pageSecurity.Flags = 65535
        Me.pageSecurity.ImageSmall = CType(resources.GetObject("pageSecurity.ImageSmall"), System.Drawing.Image)
        Me.pageSecurity.LastVisibleSet = True
        Me.pageSecurity.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageSecurity.Name = "pageSecurity"
        Me.pageSecurity.Size = New System.Drawing.Size(543, 215)
        Me.pageSecurity.Text = "Security"
        Me.pageSecurity.ToolTipTitle = "Page ToolTip"
        Me.pageSecurity.UniqueName = "3F49D13F14FD44613F49D13F14FD4461"
        '
        'panelSecurity
        '
        Me.panelSecurity.Controls.Add(Me.KryptonLabel10)
        Me.panelSecurity.Controls.Add(Me.cmdSelectCertificate)
        Me.panelSecurity.Controls.Add(Me.chkIgnoreCA)
        Me.panelSecurity.Controls.Add(Me.txtCertificate)
        Me.panelSecurity.Controls.Add(Me.chkIgnoreName)
        Me.panelSecurity.Controls.Add(Me.KryptonLabel16)
        Me.panelSecurity.Controls.Add(Me.chkIgnoreDate)
        Me.panelSecurity.Enabled = False
        Me.panelSecurity.Location = New System.Drawing.Point(5, 58)
        Me.panelSecurity.Name = "panelSecurity"
        Me.panelSecurity.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.FormMain
        Me.panelSecurity.Size = New System.Drawing.Size(491, 154)
        Me.panelSecurity.TabIndex = 147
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
        Me.cmdSelectCertificate.Location = New System.Drawing.Point(363, 109)
        Me.cmdSelectCertificate.Margin = New System.Windows.Forms.Padding(3, 3, 15, 3)
        Me.cmdSelectCertificate.Name = "cmdSelectCertificate"
        Me.cmdSelectCertificate.Size = New System.Drawing.Size(113, 25)
        Me.cmdSelectCertificate.TabIndex = 146
        Me.cmdSelectCertificate.Values.Text = "Select Certificate"
        '
        'chkIgnoreCA
        '
        Me.chkIgnoreCA.Location = New System.Drawing.Point(28, 36)
        Me.chkIgnoreCA.Name = "chkIgnoreCA"
        Me.chkIgnoreCA.Size = New System.Drawing.Size(78, 20)
        Me.chkIgnoreCA.TabIndex = 122
        Me.chkIgnoreCA.Values.Text = "Ignore CA"
        '
        'txtCertificate
        '
        Me.txtCertificate.Location = New System.Drawing.Point(107, 114)
        Me.txtCertificate.Margin = New System.Windows.Forms.Padding(3, 10, 5, 3)
        Me.txtCertificate.Name = "txtCertificate"
        Me.txtCertificate.Size = New System.Drawing.Size(248, 20)
        Me.txtCertificate.TabIndex = 145
        '
        'chkIgnoreName
        '
        Me.chkIgnoreName.Location = New System.Drawing.Point(28, 62)
        Me.chkIgnoreName.Name = "chkIgnoreName"
        Me.chkIgnoreName.Size = New System.Drawing.Size(95, 20)
        Me.chkIgnoreName.TabIndex = 123
        Me.chkIgnoreName.Values.Text = "Ignore Name"
        '
        'KryptonLabel16
        '
        Me.KryptonLabel16.Location = New System.Drawing.Point(29, 114)
        Me.KryptonLabel16.Name = "KryptonLabel16"
        Me.KryptonLabel16.Size = New System.Drawing.Size(72, 20)
        Me.KryptonLabel16.TabIndex = 138
        Me.KryptonLabel16.Values.Text = "Certificate :"
        '
        'chkIgnoreDate
        '
        Me.chkIgnoreDate.Location = New System.Drawing.Point(28, 88)
        Me.chkIgnoreDate.Name = "chkIgnoreDate"
        Me.chkIgnoreDate.Size = New System.Drawing.Size(88, 20)
        Me.chkIgnoreDate.TabIndex = 124
        Me.chkIgnoreDate.Values.Text = "Ignore Date"
        '
        'cmbSecurity
        '
        Me.cmbSecurity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSecurity.DropDownWidth = 109
        Me.cmbSecurity.Location = New System.Drawing.Point(27, 31)
        Me.cmbSecurity.Margin = New System.Windows.Forms.Padding(10, 3, 10, 3)
        Me.cmbSecurity.Name = "cmbSecurity"
        Me.cmbSecurity.Size = New System.Drawing.Size(144, 21)
        Me.cmbSecurity.TabIndex = 120
        '
        'KryptonLabel9
        '
        Me.KryptonLabel9.Location = New System.Drawing.Point(23, 10)
        Me.KryptonLabel9.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel9.Name = "KryptonLabel9"
        Me.KryptonLabel9.Size = New System.Drawing.Size(95, 20)
        Me.KryptonLabel9.TabIndex = 119
        Me.KryptonLabel9.Values.Text = "Security Mode :"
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
        Me.pageProxy.Size = New System.Drawing.Size(543, 215)
        Me.pageProxy.Text = "Proxy"
        Me.pageProxy.ToolTipTitle = "Page ToolTip"
        Me.pageProxy.UniqueName = "871C5E47226E4879871C5E47226E4879"
        '
        'lblProxyPassword
        '
        Me.lblProxyPassword.Location = New System.Drawing.Point(23, 160)
        Me.lblProxyPassword.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.lblProxyPassword.Name = "lblProxyPassword"
        Me.lblProxyPassword.Size = New System.Drawing.Size(68, 20)
        Me.lblProxyPassword.TabIndex = 134
        Me.lblProxyPassword.Values.Text = "Password :"
        '
        'txtProxyPassword
        '
        Me.txtProxyPassword.Location = New System.Drawing.Point(27, 182)
        Me.txtProxyPassword.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
        Me.txtProxyPassword.Name = "txtProxyPassword"
        Me.txtProxyPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtProxyPassword.Size = New System.Drawing.Size(235, 20)
        Me.txtProxyPassword.TabIndex = 133
        Me.txtProxyPassword.UseSystemPasswordChar = True
        '
        'picProxyPassword
        '
        Me.picProxyPassword.BackColor = System.Drawing.Color.Transparent
        Me.picProxyPassword.Image = My.Resources.Resources.pin_blue
        Me.picProxyPassword.Location = New System.Drawing.Point(5, 184)
        Me.picProxyPassword.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picProxyPassword.Name = "picProxyPassword"
        Me.picProxyPassword.Size = New System.Drawing.Size(16, 16)
        Me.picProxyPassword.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picProxyPassword.TabIndex = 132
        Me.picProxyPassword.TabStop = False
        '
        'lblProxyUsername
        '
        Me.lblProxyUsername.Location = New System.Drawing.Point(23, 110)
        Me.lblProxyUsername.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.lblProxyUsername.Name = "lblProxyUsername"
        Me.lblProxyUsername.Size = New System.Drawing.Size(71, 20)
        Me.lblProxyUsername.TabIndex = 131
        Me.lblProxyUsername.Values.Text = "Username :"
        '
        'txtProxyUsername
        '
        Me.txtProxyUsername.Location = New System.Drawing.Point(27, 132)
        Me.txtProxyUsername.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
        Me.txtProxyUsername.Name = "txtProxyUsername"
        Me.txtProxyUsername.Size = New System.Drawing.Size(235, 20)
        Me.txtProxyUsername.TabIndex = 130
        '
        'picProxyUsername
        '
        Me.picProxyUsername.BackColor = System.Drawing.Color.Transparent
        Me.picProxyUsername.Image = My.Resources.Resources.pin_blue
        Me.picProxyUsername.Location = New System.Drawing.Point(5, 134)
        Me.picProxyUsername.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picProxyUsername.Name = "picProxyUsername"
        Me.picProxyUsername.Size = New System.Drawing.Size(16, 16)
        Me.picProxyUsername.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picProxyUsername.TabIndex = 129
        Me.picProxyUsername.TabStop = False
        '
        'lblProxyPort
        '
        Me.lblProxyPort.Location = New System.Drawing.Point(287, 60)
        Me.lblProxyPort.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.lblProxyPort.Name = "lblProxyPort"
        Me.lblProxyPort.Size = New System.Drawing.Size(39, 20)
        Me.lblProxyPort.TabIndex = 128
        Me.lblProxyPort.Values.Text = "Port :"
        '
        'txtProxyPort
        '
        Me.txtProxyPort.Location = New System.Drawing.Point(292, 82)
        Me.txtProxyPort.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
        Me.txtProxyPort.Name = "txtProxyPort"
        Me.txtProxyPort.Size = New System.Drawing.Size(68, 20)
        Me.txtProxyPort.TabIndex = 127
        Me.txtProxyPort.Text = "1080"
        '
        'picProxyPort
        '
        Me.picProxyPort.BackColor = System.Drawing.Color.Transparent
        Me.picProxyPort.Image = My.Resources.Resources.pin_blue
        Me.picProxyPort.Location = New System.Drawing.Point(270, 84)
        Me.picProxyPort.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picProxyPort.Name = "picProxyPort"
        Me.picProxyPort.Size = New System.Drawing.Size(16, 16)
        Me.picProxyPort.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picProxyPort.TabIndex = 126
        Me.picProxyPort.TabStop = False
        '
        'lblProxyHost
        '
        Me.lblProxyHost.Location = New System.Drawing.Point(22, 60)
        Me.lblProxyHost.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.lblProxyHost.Name = "lblProxyHost"
        Me.lblProxyHost.Size = New System.Drawing.Size(42, 20)
        Me.lblProxyHost.TabIndex = 125
        Me.lblProxyHost.Values.Text = "Host :"
        '
        'txtProxyHost
        '
        Me.txtProxyHost.Location = New System.Drawing.Point(27, 82)
        Me.txtProxyHost.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
        Me.txtProxyHost.Name = "txtProxyHost"
        Me.txtProxyHost.Size = New System.Drawing.Size(235, 20)
        Me.txtProxyHost.TabIndex = 124
        '
        'picProxyHost
        '
        Me.picProxyHost.BackColor = System.Drawing.Color.Transparent
        Me.picProxyHost.Image = My.Resources.Resources.pin_blue
        Me.picProxyHost.Location = New System.Drawing.Point(5, 84)
        Me.picProxyHost.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picProxyHost.Name = "picProxyHost"
        Me.picProxyHost.Size = New System.Drawing.Size(16, 16)
        Me.picProxyHost.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picProxyHost.TabIndex = 123
        Me.picProxyHost.TabStop = False
        '
        'cmbProxyType
        '
        Me.cmbProxyType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbProxyType.DropDownWidth = 109
        Me.cmbProxyType.Items.AddRange(New Object() {"None", "Socks V4", "Socks V5", "SITE Hostname", "USER", "OPEN", "Pipe", "HTTP Connect"})
        Me.cmbProxyType.Location = New System.Drawing.Point(27, 31)
        Me.cmbProxyType.Margin = New System.Windows.Forms.Padding(10, 3, 10, 3)
        Me.cmbProxyType.Name = "cmbProxyType"
        Me.cmbProxyType.Size = New System.Drawing.Size(144, 21)
        Me.cmbProxyType.TabIndex = 122
        '
        'KryptonLabel15
        '
        Me.KryptonLabel15.Location = New System.Drawing.Point(22, 10)
        Me.KryptonLabel15.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel15.Name = "KryptonLabel15"
        Me.KryptonLabel15.Size = New System.Drawing.Size(76, 20)
        Me.KryptonLabel15.TabIndex = 121
        Me.KryptonLabel15.Values.Text = "Proxy Type :"
        '
        'dsCommands
        '
        Me.dsCommands.DataSetName = "DataSetVariables"
        Me.dsCommands.Tables.AddRange(New System.Data.DataTable() {Me.tableCommands, Me.tableVariables})
        '
        'tableCommands
        '
        Me.tableCommands.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn1})
        Me.tableCommands.TableName = "tableCommands"
        '
        'DataColumn1
        '
        Me.DataColumn1.ColumnName = "colCommand"
        '
        'tableVariables
        '
        Me.tableVariables.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn2})
        Me.tableVariables.TableName = "tableVariables"
        '
        'DataColumn2
        '
        Me.DataColumn2.ColumnName = "colVariable"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandFTP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(571, 313)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandFTP"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FTPdownload Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.picIconCommand, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIconRename, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUpload, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.navMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navMain.ResumeLayout(False)
        CType(Me.pageQuickDownload, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageQuickDownload.ResumeLayout(False)
        Me.pageQuickDownload.PerformLayout()
        CType(Me.cmbQDtransferMode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picQuickDownloadDestinationFile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picQuickDownloadKey, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.pageCommand, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageCommand.ResumeLayout(False)
        CType(Me.gridCommands, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.panelUpload, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelUpload.ResumeLayout(False)
        Me.panelUpload.PerformLayout()
        CType(Me.picDestinationFilename, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTempfilename, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDestinationUpload, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageOptions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageOptions.ResumeLayout(False)
        Me.pageOptions.PerformLayout()
        CType(Me.cmbCharSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPreCommand, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStableTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLogfile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picThrottle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRetries, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTimeout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbTransferMode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageSecurity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageSecurity.ResumeLayout(False)
        Me.pageSecurity.PerformLayout()
        CType(Me.panelSecurity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelSecurity.ResumeLayout(False)
        Me.panelSecurity.PerformLayout()
        CType(Me.cmbSecurity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageProxy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageProxy.ResumeLayout(False)
        Me.pageProxy.PerformLayout()
        CType(Me.picProxyPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picProxyUsername, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picProxyPort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picProxyHost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbProxyType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dsCommands, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tableCommands, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tableVariables, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
