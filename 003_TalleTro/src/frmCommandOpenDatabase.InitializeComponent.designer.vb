Partial Class frmCommandOpenDatabase
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommandOpenDatabase))
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.navMain = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.pageMain = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.navDatabase = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.pageDatabaseODBC = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.picODBCdatabase = New System.Windows.Forms.PictureBox()
        Me.picODBCpassword = New System.Windows.Forms.PictureBox()
        Me.picODBCusername = New System.Windows.Forms.PictureBox()
        Me.picODBCdsn = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtODBCdatabase = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtODBCpassword = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtODBCusername = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbDSN = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.pageDatabaseOLEDB = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.KryptonLinkLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel()
        Me.KryptonLabel25 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picOLEDBconnectstring = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel24 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtOLEDBconnectstring = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.pageDatabaseSQLserver = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.picSQLpassword = New System.Windows.Forms.PictureBox()
        Me.picSQLusername = New System.Windows.Forms.PictureBox()
        Me.picSQLdatabase = New System.Windows.Forms.PictureBox()
        Me.picSQLserver = New System.Windows.Forms.PictureBox()
        Me.chkSQLserverPersist = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkSQLserverUseLogon = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonLabel8 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtSQLpassword = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtSQLusername = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtSQLcatalog = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel9 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtSQLserver = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.pageDatabaseOracle = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.chkOracleODP = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkOracleTrusted = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.picOraclePassword = New System.Windows.Forms.PictureBox()
        Me.picOracleUsername = New System.Windows.Forms.PictureBox()
        Me.picOracleDatasource = New System.Windows.Forms.PictureBox()
        Me.chkMicrosoftOracleODBC = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.lblOraclePassword = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtOraclePassword = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.lblOracleUsername = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtOracleUsername = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel12 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtOracleDatasource = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.pageDatabaseMySQL = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.picMysqlPassword = New System.Windows.Forms.PictureBox()
        Me.picMysqlUsername = New System.Windows.Forms.PictureBox()
        Me.picMysqlDatabase = New System.Windows.Forms.PictureBox()
        Me.picMysqlServer = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel20 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtMysqlPassword = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel21 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtMysqlUsername = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel22 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtMysqlDatabase = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel23 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtMysqlServer = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.pageDatabaseMDB = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.picMDB = New System.Windows.Forms.PictureBox()
        Me.cmdBrowseMDB = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel13 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtMDB = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.pageDatabaseText = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.cmdSchemaProperties = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picSchemaFolder = New System.Windows.Forms.PictureBox()
        Me.cmdBrowseTextfile = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel11 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtSchemaFolder = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel10 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbTextSchemaEntry = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.pageDatabaseXML = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.chkXMLhorizontal = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.picXML = New System.Windows.Forms.PictureBox()
        Me.cmdBrowseXML = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel15 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtXML = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.panelOptions = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.picQueryTimeout = New System.Windows.Forms.PictureBox()
        Me.picConnectionTimeout = New System.Windows.Forms.PictureBox()
        Me.txtQueryTimeout = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtDescription = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel14 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel16 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picDescription = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel18 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtConnectionTimeout = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel17 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel19 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbHandle = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.picHandle = New System.Windows.Forms.PictureBox()
        Me.pageOther = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.picOther = New System.Windows.Forms.PictureBox()
        Me.lbl2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtOther = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.DataSet1 = New System.Data.DataSet()
        Me.tblRows = New System.Data.DataTable()
        Me.DataColumn1 = New System.Data.DataColumn()
        Me.DataColumn2 = New System.Data.DataColumn()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.FolderBrowserDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.navMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navMain.SuspendLayout()
        CType(Me.pageMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageMain.SuspendLayout()
        CType(Me.navDatabase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navDatabase.SuspendLayout()
        CType(Me.pageDatabaseODBC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageDatabaseODBC.SuspendLayout()
        CType(Me.picODBCdatabase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picODBCpassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picODBCusername, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picODBCdsn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbDSN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageDatabaseOLEDB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageDatabaseOLEDB.SuspendLayout()
        CType(Me.picOLEDBconnectstring, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageDatabaseSQLserver, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageDatabaseSQLserver.SuspendLayout()
        CType(Me.picSQLpassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSQLusername, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSQLdatabase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSQLserver, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageDatabaseOracle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageDatabaseOracle.SuspendLayout()
        CType(Me.picOraclePassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOracleUsername, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOracleDatasource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageDatabaseMySQL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageDatabaseMySQL.SuspendLayout()
        CType(Me.picMysqlPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMysqlUsername, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMysqlDatabase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMysqlServer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageDatabaseMDB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageDatabaseMDB.SuspendLayout()
        CType(Me.picMDB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageDatabaseText, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageDatabaseText.SuspendLayout()
        CType(Me.picSchemaFolder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbTextSchemaEntry, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageDatabaseXML, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageDatabaseXML.SuspendLayout()
        CType(Me.picXML, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.panelOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelOptions.SuspendLayout()
        CType(Me.picQueryTimeout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picConnectionTimeout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDescription, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbHandle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHandle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageOther, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageOther.SuspendLayout()
        CType(Me.picOther, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tblRows, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.navMain)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.KryptonPanel.Size = New System.Drawing.Size(717, 445)
        Me.KryptonPanel.TabIndex = 0
        '
        'navMain
        '
        Me.navMain.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.navMain.Bar.TabBorderStyle = ComponentFactory.Krypton.Toolkit.TabBorderStyle.SquareEqualMedium
        Me.navMain.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navMain.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navMain.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navMain.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.ControlClient
        Me.navMain.Location = New System.Drawing.Point(6, 6)
        Me.navMain.Name = "navMain"
        Me.navMain.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.BarRibbonTabGroup
        Me.navMain.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.pageMain, Me.pageOther})
        Me.navMain.SelectedIndex = 0
        Me.navMain.Size = New System.Drawing.Size(705, 389)
        Me.navMain.TabIndex = 163
        Me.navMain.Text = "KryptonNavigator1"
        '
        'pageMain
        '
        Me.pageMain.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageMain.Controls.Add(Me.KryptonLabel2)
        Me.pageMain.Controls.Add(Me.navDatabase)
        Me.pageMain.Controls.Add(Me.panelOptions)
        Me.pageMain.Controls.Add(Me.cmbHandle)
        Me.pageMain.Controls.Add(Me.picHandle)
        Me.pageMain.Flags = 65535
        Me.pageMain.ImageSmall = CType(resources.GetObject("pageMain.ImageSmall"), System.Drawing.Image)
        Me.pageMain.LastVisibleSet = True
        Me.pageMain.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageMain.Name = "pageMain"
        Me.pageMain.Size = New System.Drawing.Size(701, 358)
        Me.pageMain.Text = "Open Database"
        Me.pageMain.ToolTipTitle = "Page ToolTip"
        Me.pageMain.UniqueName = "D225E9743AB34655D225E9743AB34655"
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(183, 11)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(55, 20)
        Me.KryptonLabel2.TabIndex = 152
        Me.KryptonLabel2.Values.Text = "Handle :"
        '
        'navDatabase
        '
        Me.navDatabase.AllowPageReorder = False
        Me.navDatabase.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.navDatabase.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navDatabase.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navDatabase.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navDatabase.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.ControlClient
        Me.navDatabase.Location = New System.Drawing.Point(12, 127)
        Me.navDatabase.Name = "navDatabase"
        Me.navDatabase.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.HeaderBarCheckButtonGroup
        Me.navDatabase.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.pageDatabaseODBC, Me.pageDatabaseOLEDB, Me.pageDatabaseSQLserver, Me.pageDatabaseOracle, Me.pageDatabaseMySQL, Me.pageDatabaseMDB, Me.pageDatabaseText, Me.pageDatabaseXML})
        Me.navDatabase.SelectedIndex = 0
        Me.navDatabase.Size = New System.Drawing.Size(677, 219)
        Me.navDatabase.TabIndex = 151
        Me.navDatabase.Text = "KryptonNavigator1"
        '
        'pageDatabaseODBC
        '
        Me.pageDatabaseODBC.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageDatabaseODBC.Controls.Add(Me.picODBCdatabase)
        Me.pageDatabaseODBC.Controls.Add(Me.picODBCpassword)
        Me.pageDatabaseODBC.Controls.Add(Me.picODBCusername)
        Me.pageDatabaseODBC.Controls.Add(Me.picODBCdsn)
        Me.pageDatabaseODBC.Controls.Add(Me.KryptonLabel4)
        Me.pageDatabaseODBC.Controls.Add(Me.txtODBCdatabase)
        Me.pageDatabaseODBC.Controls.Add(Me.KryptonLabel3)
        Me.pageDatabaseODBC.Controls.Add(Me.txtODBCpassword)
        Me.pageDatabaseODBC.Controls.Add(Me.KryptonLabel1)
        Me.pageDatabaseODBC.Controls.Add(Me.txtODBCusername)
        Me.pageDatabaseODBC.Controls.Add(Me.KryptonLabel5)
        Me.pageDatabaseODBC.Controls.Add(Me.cmbDSN)
        Me.pageDatabaseODBC.Flags = 65535
        Me.pageDatabaseODBC.ImageSmall = CType(resources.GetObject("pageDatabaseODBC.ImageSmall"), System.Drawing.Image)
        Me.pageDatabaseODBC.LastVisibleSet = True
        Me.pageDatabaseODBC.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageDatabaseODBC.Name = "pageDatabaseODBC"
        Me.pageDatabaseODBC.Size = New System.Drawing.Size(673, 185)
        Me.pageDatabaseODBC.Text = "ODBC"
        Me.pageDatabaseODBC.ToolTipTitle = "Page ToolTip"
        Me.pageDatabaseODBC.UniqueName = "2DADB1E536F941752DADB1E536F94175"
        '
        'picODBCdatabase
        '
        Me.picODBCdatabase.BackColor = System.Drawing.Color.Transparent
        Me.picODBCdatabase.Image = My.Resources.Resources.pin_blue
        Me.picODBCdatabase.Location = New System.Drawing.Point(82, 111)
        Me.picODBCdatabase.Name = "picODBCdatabase"
        Me.picODBCdatabase.Size = New System.Drawing.Size(16, 16)
        Me.picODBCdatabase.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picODBCdatabase.TabIndex = 159
        Me.picODBCdatabase.TabStop = False
        '
        'picODBCpassword
        '
        Me.picODBCpassword.BackColor = System.Drawing.Color.Transparent
        Me.picODBCpassword.Image = My.Resources.Resources.pin_blue
        Me.picODBCpassword.Location = New System.Drawing.Point(82, 78)
        Me.picODBCpassword.Name = "picODBCpassword"
        Me.picODBCpassword.Size = New System.Drawing.Size(16, 16)
        Me.picODBCpassword.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picODBCpassword.TabIndex = 158
        Me.picODBCpassword.TabStop = False
        '
        'picODBCusername
        '
        Me.picODBCusername.BackColor = System.Drawing.Color.Transparent
        Me.picODBCusername.Image = My.Resources.Resources.pin_blue
        Me.picODBCusername.Location = New System.Drawing.Point(82, 45)
        Me.picODBCusername.Name = "picODBCusername"
        Me.picODBCusername.Size = New System.Drawing.Size(16, 16)
        Me.picODBCusername.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picODBCusername.TabIndex = 157
        Me.picODBCusername.TabStop = False
        '
        'picODBCdsn
        '
        Me.picODBCdsn.BackColor = System.Drawing.Color.Transparent
        Me.picODBCdsn.Image = My.Resources.Resources.pin_blue
        Me.picODBCdsn.Location = New System.Drawing.Point(82, 12)
        Me.picODBCdsn.Name = "picODBCdsn"
        Me.picODBCdsn.Size = New System.Drawing.Size(16, 16)
        Me.picODBCdsn.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picODBCdsn.TabIndex = 156
        Me.picODBCdsn.TabStop = False
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(12, 109)
        Me.KryptonLabel4.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(67, 20)
        Me.KryptonLabel4.TabIndex = 155
        Me.KryptonLabel4.Values.Text = "Database :"
        '
        'txtODBCdatabase
        '
        Me.txtODBCdatabase.Location = New System.Drawing.Point(104, 109)
        Me.txtODBCdatabase.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtODBCdatabase.Name = "txtODBCdatabase"
        Me.txtODBCdatabase.Size = New System.Drawing.Size(249, 20)
        Me.txtODBCdatabase.TabIndex = 154
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(11, 76)
        Me.KryptonLabel3.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(68, 20)
        Me.KryptonLabel3.TabIndex = 153
        Me.KryptonLabel3.Values.Text = "Password :"
        '
        'txtODBCpassword
        '
        Me.txtODBCpassword.Location = New System.Drawing.Point(104, 76)
        Me.txtODBCpassword.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtODBCpassword.Name = "txtODBCpassword"
        Me.txtODBCpassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtODBCpassword.Size = New System.Drawing.Size(249, 20)
        Me.txtODBCpassword.TabIndex = 152
        Me.txtODBCpassword.UseSystemPasswordChar = True
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(8, 43)
        Me.KryptonLabel1.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(71, 20)
        Me.KryptonLabel1.TabIndex = 151
        Me.KryptonLabel1.Values.Text = "Username :"
        '
        'txtODBCusername
        '
        Me.txtODBCusername.Location = New System.Drawing.Point(104, 43)
        Me.txtODBCusername.Margin = New System.Windows.Forms.Padding(3, 10, 15, 3)
        Me.txtODBCusername.Name = "txtODBCusername"
        Me.txtODBCusername.Size = New System.Drawing.Size(249, 20)
        Me.txtODBCusername.TabIndex = 150
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(38, 10)
        Me.KryptonLabel5.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(41, 20)
        Me.KryptonLabel5.TabIndex = 149
        Me.KryptonLabel5.Values.Text = "DSN :"
        '
        'cmbDSN
        '
        Me.cmbDSN.DropDownWidth = 300
        Me.cmbDSN.Location = New System.Drawing.Point(104, 9)
        Me.cmbDSN.Margin = New System.Windows.Forms.Padding(3, 15, 10, 3)
        Me.cmbDSN.Name = "cmbDSN"
        Me.cmbDSN.Size = New System.Drawing.Size(249, 21)
        Me.cmbDSN.TabIndex = 148
        '
        'pageDatabaseOLEDB
        '
        Me.pageDatabaseOLEDB.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageDatabaseOLEDB.Controls.Add(Me.KryptonLinkLabel1)
        Me.pageDatabaseOLEDB.Controls.Add(Me.KryptonLabel25)
        Me.pageDatabaseOLEDB.Controls.Add(Me.picOLEDBconnectstring)
        Me.pageDatabaseOLEDB.Controls.Add(Me.KryptonLabel24)
        Me.pageDatabaseOLEDB.Controls.Add(Me.txtOLEDBconnectstring)
        Me.pageDatabaseOLEDB.Flags = 65534
        Me.pageDatabaseOLEDB.ImageSmall = CType(resources.GetObject("pageDatabaseOLEDB.ImageSmall"), System.Drawing.Image)
        Me.pageDatabaseOLEDB.LastVisibleSet = True
        Me.pageDatabaseOLEDB.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageDatabaseOLEDB.Name = "pageDatabaseOLEDB"
        Me.pageDatabaseOLEDB.Size = New System.Drawing.Size(673, 185)
        Me.pageDatabaseOLEDB.Text = "OLEDB"
        Me.pageDatabaseOLEDB.ToolTipTitle = "Page ToolTip"
        Me.pageDatabaseOLEDB.UniqueName = "6B7E1127EB7140357E808B45C7447143"
        '
        'KryptonLinkLabel1
        '
        Me.KryptonLinkLabel1.LinkBehavior = ComponentFactory.Krypton.Toolkit.KryptonLinkBehavior.HoverUnderline
        Me.KryptonLinkLabel1.Location = New System.Drawing.Point(464, 17)
        Me.KryptonLinkLabel1.Name = "KryptonLinkLabel1"
        Me.KryptonLinkLabel1.Size = New System.Drawing.Size(198, 20)
        Me.KryptonLinkLabel1.TabIndex = 186
        Me.KryptonLinkLabel1.Values.Text = "http://www.connectionstrings.com"
        '
        'KryptonLabel25
        '
        Me.KryptonLabel25.Location = New System.Drawing.Point(270, 17)
        Me.KryptonLabel25.Name = "KryptonLabel25"
        Me.KryptonLabel25.Size = New System.Drawing.Size(205, 20)
        Me.KryptonLabel25.TabIndex = 187
        Me.KryptonLabel25.Values.Text = "for more info on connectstrings see"
        '
        'picOLEDBconnectstring
        '
        Me.picOLEDBconnectstring.BackColor = System.Drawing.Color.Transparent
        Me.picOLEDBconnectstring.Image = My.Resources.Resources.pin_blue
        Me.picOLEDBconnectstring.Location = New System.Drawing.Point(11, 41)
        Me.picOLEDBconnectstring.Name = "picOLEDBconnectstring"
        Me.picOLEDBconnectstring.Size = New System.Drawing.Size(16, 16)
        Me.picOLEDBconnectstring.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picOLEDBconnectstring.TabIndex = 169
        Me.picOLEDBconnectstring.TabStop = False
        '
        'KryptonLabel24
        '
        Me.KryptonLabel24.Location = New System.Drawing.Point(30, 17)
        Me.KryptonLabel24.Margin = New System.Windows.Forms.Padding(10, 5, 3, 3)
        Me.KryptonLabel24.Name = "KryptonLabel24"
        Me.KryptonLabel24.Size = New System.Drawing.Size(93, 20)
        Me.KryptonLabel24.TabIndex = 168
        Me.KryptonLabel24.Values.Text = "Connectstring :"
        '
        'txtOLEDBconnectstring
        '
        Me.txtOLEDBconnectstring.Location = New System.Drawing.Point(33, 39)
        Me.txtOLEDBconnectstring.Margin = New System.Windows.Forms.Padding(3, 15, 3, 3)
        Me.txtOLEDBconnectstring.Multiline = True
        Me.txtOLEDBconnectstring.Name = "txtOLEDBconnectstring"
        Me.txtOLEDBconnectstring.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtOLEDBconnectstring.Size = New System.Drawing.Size(623, 130)
        Me.txtOLEDBconnectstring.TabIndex = 167
        '
        'pageDatabaseSQLserver
        '
        Me.pageDatabaseSQLserver.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageDatabaseSQLserver.Controls.Add(Me.picSQLpassword)
        Me.pageDatabaseSQLserver.Controls.Add(Me.picSQLusername)
        Me.pageDatabaseSQLserver.Controls.Add(Me.picSQLdatabase)
        Me.pageDatabaseSQLserver.Controls.Add(Me.picSQLserver)
        Me.pageDatabaseSQLserver.Controls.Add(Me.chkSQLserverPersist)
        Me.pageDatabaseSQLserver.Controls.Add(Me.chkSQLserverUseLogon)
        Me.pageDatabaseSQLserver.Controls.Add(Me.KryptonLabel8)
        Me.pageDatabaseSQLserver.Controls.Add(Me.txtSQLpassword)
        Me.pageDatabaseSQLserver.Controls.Add(Me.KryptonLabel6)
        Me.pageDatabaseSQLserver.Controls.Add(Me.txtSQLusername)
        Me.pageDatabaseSQLserver.Controls.Add(Me.KryptonLabel7)
        Me.pageDatabaseSQLserver.Controls.Add(Me.txtSQLcatalog)
        Me.pageDatabaseSQLserver.Controls.Add(Me.KryptonLabel9)
        Me.pageDatabaseSQLserver.Controls.Add(Me.txtSQLserver)
        Me.pageDatabaseSQLserver.Flags = 65535
        Me.pageDatabaseSQLserver.ImageSmall = CType(resources.GetObject("pageDatabaseSQLserver.ImageSmall"), System.Drawing.Image)
        Me.pageDatabaseSQLserver.LastVisibleSet = True
        Me.pageDatabaseSQLserver.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageDatabaseSQLserver.Name = "pageDatabaseSQLserver"
        Me.pageDatabaseSQLserver.Size = New System.Drawing.Size(673, 185)
        Me.pageDatabaseSQLserver.Text = "SQLserver"
        Me.pageDatabaseSQLserver.ToolTipTitle = "Page ToolTip"
        Me.pageDatabaseSQLserver.UniqueName = "03CB4F1E8E8D41B203CB4F1E8E8D41B2"
        '
        'picSQLpassword
        '
        Me.picSQLpassword.BackColor = System.Drawing.Color.Transparent
        Me.picSQLpassword.Image = My.Resources.Resources.pin_blue
        Me.picSQLpassword.Location = New System.Drawing.Point(82, 111)
        Me.picSQLpassword.Name = "picSQLpassword"
        Me.picSQLpassword.Size = New System.Drawing.Size(16, 16)
        Me.picSQLpassword.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSQLpassword.TabIndex = 179
        Me.picSQLpassword.TabStop = False
        '
        'picSQLusername
        '
        Me.picSQLusername.BackColor = System.Drawing.Color.Transparent
        Me.picSQLusername.Image = My.Resources.Resources.pin_blue
        Me.picSQLusername.Location = New System.Drawing.Point(82, 78)
        Me.picSQLusername.Name = "picSQLusername"
        Me.picSQLusername.Size = New System.Drawing.Size(16, 16)
        Me.picSQLusername.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSQLusername.TabIndex = 178
        Me.picSQLusername.TabStop = False
        '
        'picSQLdatabase
        '
        Me.picSQLdatabase.BackColor = System.Drawing.Color.Transparent
        Me.picSQLdatabase.Image = My.Resources.Resources.pin_blue
        Me.picSQLdatabase.Location = New System.Drawing.Point(82, 45)
        Me.picSQLdatabase.Name = "picSQLdatabase"
        Me.picSQLdatabase.Size = New System.Drawing.Size(16, 16)
        Me.picSQLdatabase.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSQLdatabase.TabIndex = 177
        Me.picSQLdatabase.TabStop = False
        '
        'picSQLserver
        '
        Me.picSQLserver.BackColor = System.Drawing.Color.Transparent
        Me.picSQLserver.Image = My.Resources.Resources.pin_blue
        Me.picSQLserver.Location = New System.Drawing.Point(82, 12)
        Me.picSQLserver.Name = "picSQLserver"
        Me.picSQLserver.Size = New System.Drawing.Size(16, 16)
        Me.picSQLserver.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSQLserver.TabIndex = 176
        Me.picSQLserver.TabStop = False
        '
        'chkSQLserverPersist
        '
        Me.chkSQLserverPersist.Location = New System.Drawing.Point(104, 161)
        Me.chkSQLserverPersist.Name = "chkSQLserverPersist"
        Me.chkSQLserverPersist.Size = New System.Drawing.Size(130, 20)
        Me.chkSQLserverPersist.TabIndex = 175
        Me.chkSQLserverPersist.Values.Text = "Persist Security Info"
        '
        'chkSQLserverUseLogon
        '
        Me.chkSQLserverUseLogon.Checked = True
        Me.chkSQLserverUseLogon.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSQLserverUseLogon.Location = New System.Drawing.Point(104, 135)
        Me.chkSQLserverUseLogon.Name = "chkSQLserverUseLogon"
        Me.chkSQLserverUseLogon.Size = New System.Drawing.Size(130, 20)
        Me.chkSQLserverUseLogon.TabIndex = 174
        Me.chkSQLserverUseLogon.Values.Text = "Trusted Connection"
        '
        'KryptonLabel8
        '
        Me.KryptonLabel8.Location = New System.Drawing.Point(11, 109)
        Me.KryptonLabel8.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel8.Name = "KryptonLabel8"
        Me.KryptonLabel8.Size = New System.Drawing.Size(68, 20)
        Me.KryptonLabel8.TabIndex = 173
        Me.KryptonLabel8.Values.Text = "Password :"
        '
        'txtSQLpassword
        '
        Me.txtSQLpassword.Enabled = False
        Me.txtSQLpassword.Location = New System.Drawing.Point(104, 109)
        Me.txtSQLpassword.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtSQLpassword.Name = "txtSQLpassword"
        Me.txtSQLpassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtSQLpassword.Size = New System.Drawing.Size(248, 20)
        Me.txtSQLpassword.TabIndex = 172
        Me.txtSQLpassword.UseSystemPasswordChar = True
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.Location = New System.Drawing.Point(8, 76)
        Me.KryptonLabel6.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(71, 20)
        Me.KryptonLabel6.TabIndex = 171
        Me.KryptonLabel6.Values.Text = "Username :"
        '
        'txtSQLusername
        '
        Me.txtSQLusername.Enabled = False
        Me.txtSQLusername.Location = New System.Drawing.Point(104, 76)
        Me.txtSQLusername.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtSQLusername.Name = "txtSQLusername"
        Me.txtSQLusername.Size = New System.Drawing.Size(248, 20)
        Me.txtSQLusername.TabIndex = 170
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(12, 43)
        Me.KryptonLabel7.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(67, 20)
        Me.KryptonLabel7.TabIndex = 169
        Me.KryptonLabel7.Values.Text = "Database :"
        '
        'txtSQLcatalog
        '
        Me.txtSQLcatalog.Location = New System.Drawing.Point(104, 43)
        Me.txtSQLcatalog.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtSQLcatalog.Name = "txtSQLcatalog"
        Me.txtSQLcatalog.Size = New System.Drawing.Size(248, 20)
        Me.txtSQLcatalog.TabIndex = 168
        '
        'KryptonLabel9
        '
        Me.KryptonLabel9.Location = New System.Drawing.Point(28, 10)
        Me.KryptonLabel9.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel9.Name = "KryptonLabel9"
        Me.KryptonLabel9.Size = New System.Drawing.Size(51, 20)
        Me.KryptonLabel9.TabIndex = 167
        Me.KryptonLabel9.Values.Text = "Server :"
        '
        'txtSQLserver
        '
        Me.txtSQLserver.Location = New System.Drawing.Point(104, 10)
        Me.txtSQLserver.Margin = New System.Windows.Forms.Padding(3, 15, 10, 3)
        Me.txtSQLserver.Name = "txtSQLserver"
        Me.txtSQLserver.Size = New System.Drawing.Size(248, 20)
        Me.txtSQLserver.TabIndex = 166
        '
        'pageDatabaseOracle
        '
        Me.pageDatabaseOracle.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageDatabaseOracle.Controls.Add(Me.chkOracleODP)
        Me.pageDatabaseOracle.Controls.Add(Me.chkOracleTrusted)
        Me.pageDatabaseOracle.Controls.Add(Me.picOraclePassword)
        Me.pageDatabaseOracle.Controls.Add(Me.picOracleUsername)
        Me.pageDatabaseOracle.Controls.Add(Me.picOracleDatasource)
        Me.pageDatabaseOracle.Controls.Add(Me.chkMicrosoftOracleODBC)
        Me.pageDatabaseOracle.Controls.Add(Me.lblOraclePassword)
        Me.pageDatabaseOracle.Controls.Add(Me.txtOraclePassword)
        Me.pageDatabaseOracle.Controls.Add(Me.lblOracleUsername)
        Me.pageDatabaseOracle.Controls.Add(Me.txtOracleUsername)
        Me.pageDatabaseOracle.Controls.Add(Me.KryptonLabel12)
        Me.pageDatabaseOracle.Controls.Add(Me.txtOracleDatasource)
        Me.pageDatabaseOracle.Flags = 65535
        Me.pageDatabaseOracle.ImageSmall = CType(resources.GetObject("pageDatabaseOracle.ImageSmall"), System.Drawing.Image)
        Me.pageDatabaseOracle.LastVisibleSet = True
        Me.pageDatabaseOracle.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageDatabaseOracle.Name = "pageDatabaseOracle"
        Me.pageDatabaseOracle.Size = New System.Drawing.Size(673, 185)
        Me.pageDatabaseOracle.Text = "Oracle"
        Me.pageDatabaseOracle.ToolTipTitle = "Page ToolTip"
        Me.pageDatabaseOracle.UniqueName = "D203F783C5E443DCD203F783C5E443DC"
        '
        'chkOracleODP
        '
        Me.chkOracleODP.Checked = True
        Me.chkOracleODP.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkOracleODP.Location = New System.Drawing.Point(118, 154)
        Me.chkOracleODP.Name = "chkOracleODP"
        Me.chkOracleODP.Size = New System.Drawing.Size(160, 20)
        Me.chkOracleODP.TabIndex = 183
        Me.chkOracleODP.Values.Text = "Use Oracle Data Provider"
        '
        'chkOracleTrusted
        '
        Me.chkOracleTrusted.Enabled = False
        Me.chkOracleTrusted.Location = New System.Drawing.Point(118, 102)
        Me.chkOracleTrusted.Name = "chkOracleTrusted"
        Me.chkOracleTrusted.Size = New System.Drawing.Size(130, 20)
        Me.chkOracleTrusted.TabIndex = 181
        Me.chkOracleTrusted.Values.Text = "Trusted Connection"
        '
        'picOraclePassword
        '
        Me.picOraclePassword.BackColor = System.Drawing.Color.Transparent
        Me.picOraclePassword.Image = My.Resources.Resources.pin_blue
        Me.picOraclePassword.Location = New System.Drawing.Point(96, 78)
        Me.picOraclePassword.Name = "picOraclePassword"
        Me.picOraclePassword.Size = New System.Drawing.Size(16, 16)
        Me.picOraclePassword.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picOraclePassword.TabIndex = 180
        Me.picOraclePassword.TabStop = False
        '
        'picOracleUsername
        '
        Me.picOracleUsername.BackColor = System.Drawing.Color.Transparent
        Me.picOracleUsername.Image = My.Resources.Resources.pin_blue
        Me.picOracleUsername.Location = New System.Drawing.Point(96, 45)
        Me.picOracleUsername.Name = "picOracleUsername"
        Me.picOracleUsername.Size = New System.Drawing.Size(16, 16)
        Me.picOracleUsername.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picOracleUsername.TabIndex = 179
        Me.picOracleUsername.TabStop = False
        '
        'picOracleDatasource
        '
        Me.picOracleDatasource.BackColor = System.Drawing.Color.Transparent
        Me.picOracleDatasource.Image = My.Resources.Resources.pin_blue
        Me.picOracleDatasource.Location = New System.Drawing.Point(96, 12)
        Me.picOracleDatasource.Name = "picOracleDatasource"
        Me.picOracleDatasource.Size = New System.Drawing.Size(16, 16)
        Me.picOracleDatasource.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picOracleDatasource.TabIndex = 178
        Me.picOracleDatasource.TabStop = False
        '
        'chkMicrosoftOracleODBC
        '
        Me.chkMicrosoftOracleODBC.Location = New System.Drawing.Point(118, 128)
        Me.chkMicrosoftOracleODBC.Name = "chkMicrosoftOracleODBC"
        Me.chkMicrosoftOracleODBC.Size = New System.Drawing.Size(135, 20)
        Me.chkMicrosoftOracleODBC.TabIndex = 182
        Me.chkMicrosoftOracleODBC.Values.Text = "Use Microsoft Driver"
        '
        'lblOraclePassword
        '
        Me.lblOraclePassword.Location = New System.Drawing.Point(25, 76)
        Me.lblOraclePassword.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.lblOraclePassword.Name = "lblOraclePassword"
        Me.lblOraclePassword.Size = New System.Drawing.Size(68, 20)
        Me.lblOraclePassword.TabIndex = 176
        Me.lblOraclePassword.Values.Text = "Password :"
        '
        'txtOraclePassword
        '
        Me.txtOraclePassword.Location = New System.Drawing.Point(118, 76)
        Me.txtOraclePassword.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtOraclePassword.Name = "txtOraclePassword"
        Me.txtOraclePassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtOraclePassword.Size = New System.Drawing.Size(234, 20)
        Me.txtOraclePassword.TabIndex = 175
        Me.txtOraclePassword.UseSystemPasswordChar = True
        '
        'lblOracleUsername
        '
        Me.lblOracleUsername.Location = New System.Drawing.Point(22, 43)
        Me.lblOracleUsername.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.lblOracleUsername.Name = "lblOracleUsername"
        Me.lblOracleUsername.Size = New System.Drawing.Size(71, 20)
        Me.lblOracleUsername.TabIndex = 174
        Me.lblOracleUsername.Values.Text = "Username :"
        '
        'txtOracleUsername
        '
        Me.txtOracleUsername.Location = New System.Drawing.Point(118, 43)
        Me.txtOracleUsername.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtOracleUsername.Name = "txtOracleUsername"
        Me.txtOracleUsername.Size = New System.Drawing.Size(234, 20)
        Me.txtOracleUsername.TabIndex = 173
        '
        'KryptonLabel12
        '
        Me.KryptonLabel12.Location = New System.Drawing.Point(10, 10)
        Me.KryptonLabel12.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel12.Name = "KryptonLabel12"
        Me.KryptonLabel12.Size = New System.Drawing.Size(83, 20)
        Me.KryptonLabel12.TabIndex = 172
        Me.KryptonLabel12.Values.Text = "Data Source :"
        '
        'txtOracleDatasource
        '
        Me.txtOracleDatasource.Location = New System.Drawing.Point(118, 10)
        Me.txtOracleDatasource.Margin = New System.Windows.Forms.Padding(3, 15, 10, 3)
        Me.txtOracleDatasource.Name = "txtOracleDatasource"
        Me.txtOracleDatasource.Size = New System.Drawing.Size(234, 20)
        Me.txtOracleDatasource.TabIndex = 171
        '
        'pageDatabaseMySQL
        '
        Me.pageDatabaseMySQL.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageDatabaseMySQL.Controls.Add(Me.picMysqlPassword)
        Me.pageDatabaseMySQL.Controls.Add(Me.picMysqlUsername)
        Me.pageDatabaseMySQL.Controls.Add(Me.picMysqlDatabase)
        Me.pageDatabaseMySQL.Controls.Add(Me.picMysqlServer)
        Me.pageDatabaseMySQL.Controls.Add(Me.KryptonLabel20)
        Me.pageDatabaseMySQL.Controls.Add(Me.txtMysqlPassword)
        Me.pageDatabaseMySQL.Controls.Add(Me.KryptonLabel21)
        Me.pageDatabaseMySQL.Controls.Add(Me.txtMysqlUsername)
        Me.pageDatabaseMySQL.Controls.Add(Me.KryptonLabel22)
        Me.pageDatabaseMySQL.Controls.Add(Me.txtMysqlDatabase)
        Me.pageDatabaseMySQL.Controls.Add(Me.KryptonLabel23)
        Me.pageDatabaseMySQL.Controls.Add(Me.txtMysqlServer)
        Me.pageDatabaseMySQL.Flags = 65534
        Me.pageDatabaseMySQL.ImageSmall = CType(resources.GetObject("pageDatabaseMySQL.ImageSmall"), System.Drawing.Image)
        Me.pageDatabaseMySQL.LastVisibleSet = True
        Me.pageDatabaseMySQL.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageDatabaseMySQL.Name = "pageDatabaseMySQL"
        Me.pageDatabaseMySQL.Size = New System.Drawing.Size(673, 185)
        Me.pageDatabaseMySQL.Text = "MySQL"
        Me.pageDatabaseMySQL.ToolTipTitle = "Page ToolTip"
        Me.pageDatabaseMySQL.UniqueName = "E367058FBDBB4396D0980E290FD4AEEA"
        '
        'picMysqlPassword
        '
        Me.picMysqlPassword.BackColor = System.Drawing.Color.Transparent
        Me.picMysqlPassword.Image = My.Resources.Resources.pin_blue
        Me.picMysqlPassword.Location = New System.Drawing.Point(82, 111)
        Me.picMysqlPassword.Name = "picMysqlPassword"
        Me.picMysqlPassword.Size = New System.Drawing.Size(16, 16)
        Me.picMysqlPassword.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMysqlPassword.TabIndex = 191
        Me.picMysqlPassword.TabStop = False
        '
        'picMysqlUsername
        '
        Me.picMysqlUsername.BackColor = System.Drawing.Color.Transparent
        Me.picMysqlUsername.Image = My.Resources.Resources.pin_blue
        Me.picMysqlUsername.Location = New System.Drawing.Point(82, 78)
        Me.picMysqlUsername.Name = "picMysqlUsername"
        Me.picMysqlUsername.Size = New System.Drawing.Size(16, 16)
        Me.picMysqlUsername.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMysqlUsername.TabIndex = 190
        Me.picMysqlUsername.TabStop = False
        '
        'picMysqlDatabase
        '
        Me.picMysqlDatabase.BackColor = System.Drawing.Color.Transparent
        Me.picMysqlDatabase.Image = My.Resources.Resources.pin_blue
        Me.picMysqlDatabase.Location = New System.Drawing.Point(82, 45)
        Me.picMysqlDatabase.Name = "picMysqlDatabase"
        Me.picMysqlDatabase.Size = New System.Drawing.Size(16, 16)
        Me.picMysqlDatabase.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMysqlDatabase.TabIndex = 189
        Me.picMysqlDatabase.TabStop = False
        '
        'picMysqlServer
        '
        Me.picMysqlServer.BackColor = System.Drawing.Color.Transparent
        Me.picMysqlServer.Image = My.Resources.Resources.pin_blue
        Me.picMysqlServer.Location = New System.Drawing.Point(82, 12)
        Me.picMysqlServer.Name = "picMysqlServer"
        Me.picMysqlServer.Size = New System.Drawing.Size(16, 16)
        Me.picMysqlServer.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMysqlServer.TabIndex = 188
        Me.picMysqlServer.TabStop = False
        '
        'KryptonLabel20
        '
        Me.KryptonLabel20.Location = New System.Drawing.Point(11, 109)
        Me.KryptonLabel20.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel20.Name = "KryptonLabel20"
        Me.KryptonLabel20.Size = New System.Drawing.Size(68, 20)
        Me.KryptonLabel20.TabIndex = 187
        Me.KryptonLabel20.Values.Text = "Password :"
        '
        'txtMysqlPassword
        '
        Me.txtMysqlPassword.Location = New System.Drawing.Point(104, 109)
        Me.txtMysqlPassword.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtMysqlPassword.Name = "txtMysqlPassword"
        Me.txtMysqlPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtMysqlPassword.Size = New System.Drawing.Size(248, 20)
        Me.txtMysqlPassword.TabIndex = 186
        Me.txtMysqlPassword.UseSystemPasswordChar = True
        '
        'KryptonLabel21
        '
        Me.KryptonLabel21.Location = New System.Drawing.Point(8, 76)
        Me.KryptonLabel21.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel21.Name = "KryptonLabel21"
        Me.KryptonLabel21.Size = New System.Drawing.Size(71, 20)
        Me.KryptonLabel21.TabIndex = 185
        Me.KryptonLabel21.Values.Text = "Username :"
        '
        'txtMysqlUsername
        '
        Me.txtMysqlUsername.Location = New System.Drawing.Point(104, 76)
        Me.txtMysqlUsername.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtMysqlUsername.Name = "txtMysqlUsername"
        Me.txtMysqlUsername.Size = New System.Drawing.Size(248, 20)
        Me.txtMysqlUsername.TabIndex = 184
        '
        'KryptonLabel22
        '
        Me.KryptonLabel22.Location = New System.Drawing.Point(12, 43)
        Me.KryptonLabel22.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel22.Name = "KryptonLabel22"
        Me.KryptonLabel22.Size = New System.Drawing.Size(67, 20)
        Me.KryptonLabel22.TabIndex = 183
        Me.KryptonLabel22.Values.Text = "Database :"
        '
        'txtMysqlDatabase
        '
        Me.txtMysqlDatabase.Location = New System.Drawing.Point(104, 43)
        Me.txtMysqlDatabase.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtMysqlDatabase.Name = "txtMysqlDatabase"
        Me.txtMysqlDatabase.Size = New System.Drawing.Size(248, 20)
        Me.txtMysqlDatabase.TabIndex = 182
        '
        'KryptonLabel23
        '
        Me.KryptonLabel23.Location = New System.Drawing.Point(28, 10)
        Me.KryptonLabel23.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel23.Name = "KryptonLabel23"
        Me.KryptonLabel23.Size = New System.Drawing.Size(51, 20)
        Me.KryptonLabel23.TabIndex = 181
        Me.KryptonLabel23.Values.Text = "Server :"
        '
        'txtMysqlServer
        '
        Me.txtMysqlServer.Location = New System.Drawing.Point(104, 10)
        Me.txtMysqlServer.Margin = New System.Windows.Forms.Padding(3, 15, 10, 3)
        Me.txtMysqlServer.Name = "txtMysqlServer"
        Me.txtMysqlServer.Size = New System.Drawing.Size(248, 20)
        Me.txtMysqlServer.TabIndex = 180
        '
        'pageDatabaseMDB
        '
        Me.pageDatabaseMDB.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageDatabaseMDB.Controls.Add(Me.picMDB)
        Me.pageDatabaseMDB.Controls.Add(Me.cmdBrowseMDB)
        Me.pageDatabaseMDB.Controls.Add(Me.KryptonLabel13)
        Me.pageDatabaseMDB.Controls.Add(Me.txtMDB)
        Me.pageDatabaseMDB.Flags = 65535
        Me.pageDatabaseMDB.ImageSmall = CType(resources.GetObject("pageDatabaseMDB.ImageSmall"), System.Drawing.Image)
        Me.pageDatabaseMDB.LastVisibleSet = True
        Me.pageDatabaseMDB.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageDatabaseMDB.Name = "pageDatabaseMDB"
        Me.pageDatabaseMDB.Size = New System.Drawing.Size(673, 185)
        Me.pageDatabaseMDB.Text = "MS-Access"
        Me.pageDatabaseMDB.ToolTipTitle = "Page ToolTip"
        Me.pageDatabaseMDB.UniqueName = "049003B24D80476D049003B24D80476D"
        '
        'picMDB
        '
        Me.picMDB.BackColor = System.Drawing.Color.Transparent
        Me.picMDB.Image = My.Resources.Resources.pin_blue
        Me.picMDB.Location = New System.Drawing.Point(12, 43)
        Me.picMDB.Name = "picMDB"
        Me.picMDB.Size = New System.Drawing.Size(16, 16)
        Me.picMDB.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMDB.TabIndex = 166
        Me.picMDB.TabStop = False
        '
        'cmdBrowseMDB
        '
        Me.cmdBrowseMDB.AutoSize = True
        Me.cmdBrowseMDB.Location = New System.Drawing.Point(638, 37)
        Me.cmdBrowseMDB.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseMDB.Name = "cmdBrowseMDB"
        Me.cmdBrowseMDB.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseMDB.TabIndex = 165
        Me.cmdBrowseMDB.Values.Image = CType(resources.GetObject("cmdBrowseMDB.Values.Image"), System.Drawing.Image)
        Me.cmdBrowseMDB.Values.Text = ""
        '
        'KryptonLabel13
        '
        Me.KryptonLabel13.Location = New System.Drawing.Point(30, 19)
        Me.KryptonLabel13.Margin = New System.Windows.Forms.Padding(10, 5, 3, 3)
        Me.KryptonLabel13.Name = "KryptonLabel13"
        Me.KryptonLabel13.Size = New System.Drawing.Size(43, 20)
        Me.KryptonLabel13.TabIndex = 164
        Me.KryptonLabel13.Values.Text = "MDB :"
        '
        'txtMDB
        '
        Me.txtMDB.Location = New System.Drawing.Point(34, 41)
        Me.txtMDB.Margin = New System.Windows.Forms.Padding(3, 15, 3, 3)
        Me.txtMDB.Name = "txtMDB"
        Me.txtMDB.Size = New System.Drawing.Size(598, 20)
        Me.txtMDB.TabIndex = 163
        '
        'pageDatabaseText
        '
        Me.pageDatabaseText.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageDatabaseText.Controls.Add(Me.cmdSchemaProperties)
        Me.pageDatabaseText.Controls.Add(Me.picSchemaFolder)
        Me.pageDatabaseText.Controls.Add(Me.cmdBrowseTextfile)
        Me.pageDatabaseText.Controls.Add(Me.KryptonLabel11)
        Me.pageDatabaseText.Controls.Add(Me.txtSchemaFolder)
        Me.pageDatabaseText.Controls.Add(Me.KryptonLabel10)
        Me.pageDatabaseText.Controls.Add(Me.cmbTextSchemaEntry)
        Me.pageDatabaseText.Flags = 65534
        Me.pageDatabaseText.ImageSmall = CType(resources.GetObject("pageDatabaseText.ImageSmall"), System.Drawing.Image)
        Me.pageDatabaseText.LastVisibleSet = True
        Me.pageDatabaseText.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageDatabaseText.Name = "pageDatabaseText"
        Me.pageDatabaseText.Size = New System.Drawing.Size(673, 185)
        Me.pageDatabaseText.Text = "Text"
        Me.pageDatabaseText.ToolTipTitle = "Page ToolTip"
        Me.pageDatabaseText.UniqueName = "DEB3E167AA7F4CA573BA751C2E5D39E6"
        '
        'cmdSchemaProperties
        '
        Me.cmdSchemaProperties.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSchemaProperties.Location = New System.Drawing.Point(513, 149)
        Me.cmdSchemaProperties.Name = "cmdSchemaProperties"
        Me.cmdSchemaProperties.Size = New System.Drawing.Size(150, 25)
        Me.cmdSchemaProperties.StateCommon.Content.AdjacentGap = 15
        Me.cmdSchemaProperties.TabIndex = 148
        Me.cmdSchemaProperties.Values.Image = My.Resources.Resources.prefs_16xp
        Me.cmdSchemaProperties.Values.Text = "Schema Properties"
        '
        'picSchemaFolder
        '
        Me.picSchemaFolder.BackColor = System.Drawing.Color.Transparent
        Me.picSchemaFolder.Image = My.Resources.Resources.pin_blue
        Me.picSchemaFolder.Location = New System.Drawing.Point(9, 87)
        Me.picSchemaFolder.Name = "picSchemaFolder"
        Me.picSchemaFolder.Size = New System.Drawing.Size(16, 16)
        Me.picSchemaFolder.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSchemaFolder.TabIndex = 170
        Me.picSchemaFolder.TabStop = False
        '
        'cmdBrowseTextfile
        '
        Me.cmdBrowseTextfile.AutoSize = True
        Me.cmdBrowseTextfile.Location = New System.Drawing.Point(638, 81)
        Me.cmdBrowseTextfile.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseTextfile.Name = "cmdBrowseTextfile"
        Me.cmdBrowseTextfile.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseTextfile.TabIndex = 146
        Me.cmdBrowseTextfile.Values.Image = CType(resources.GetObject("cmdBrowseTextfile.Values.Image"), System.Drawing.Image)
        Me.cmdBrowseTextfile.Values.Text = ""
        '
        'KryptonLabel11
        '
        Me.KryptonLabel11.Location = New System.Drawing.Point(28, 63)
        Me.KryptonLabel11.Margin = New System.Windows.Forms.Padding(10, 5, 3, 3)
        Me.KryptonLabel11.Name = "KryptonLabel11"
        Me.KryptonLabel11.Size = New System.Drawing.Size(95, 20)
        Me.KryptonLabel11.TabIndex = 168
        Me.KryptonLabel11.Values.Text = "Schema folder :"
        '
        'txtSchemaFolder
        '
        Me.txtSchemaFolder.Location = New System.Drawing.Point(31, 85)
        Me.txtSchemaFolder.Margin = New System.Windows.Forms.Padding(3, 15, 3, 3)
        Me.txtSchemaFolder.Name = "txtSchemaFolder"
        Me.txtSchemaFolder.Size = New System.Drawing.Size(601, 20)
        Me.txtSchemaFolder.TabIndex = 145
        '
        'KryptonLabel10
        '
        Me.KryptonLabel10.Location = New System.Drawing.Point(28, 12)
        Me.KryptonLabel10.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel10.Name = "KryptonLabel10"
        Me.KryptonLabel10.Size = New System.Drawing.Size(46, 20)
        Me.KryptonLabel10.TabIndex = 145
        Me.KryptonLabel10.Values.Text = "Table :"
        '
        'cmbTextSchemaEntry
        '
        Me.cmbTextSchemaEntry.DropDownWidth = 300
        Me.cmbTextSchemaEntry.Location = New System.Drawing.Point(31, 34)
        Me.cmbTextSchemaEntry.Margin = New System.Windows.Forms.Padding(3, 15, 3, 3)
        Me.cmbTextSchemaEntry.Name = "cmbTextSchemaEntry"
        Me.cmbTextSchemaEntry.Size = New System.Drawing.Size(237, 21)
        Me.cmbTextSchemaEntry.TabIndex = 144
        '
        'pageDatabaseXML
        '
        Me.pageDatabaseXML.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageDatabaseXML.Controls.Add(Me.chkXMLhorizontal)
        Me.pageDatabaseXML.Controls.Add(Me.picXML)
        Me.pageDatabaseXML.Controls.Add(Me.cmdBrowseXML)
        Me.pageDatabaseXML.Controls.Add(Me.KryptonLabel15)
        Me.pageDatabaseXML.Controls.Add(Me.txtXML)
        Me.pageDatabaseXML.Flags = 65534
        Me.pageDatabaseXML.ImageSmall = CType(resources.GetObject("pageDatabaseXML.ImageSmall"), System.Drawing.Image)
        Me.pageDatabaseXML.LastVisibleSet = True
        Me.pageDatabaseXML.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageDatabaseXML.Name = "pageDatabaseXML"
        Me.pageDatabaseXML.Size = New System.Drawing.Size(673, 185)
        Me.pageDatabaseXML.Text = "XML"
        Me.pageDatabaseXML.ToolTipTitle = "Page ToolTip"
        Me.pageDatabaseXML.UniqueName = "FF38C8E377804450A39E4574EC3B0537"
        '
        'chkXMLhorizontal
        '
        Me.chkXMLhorizontal.Checked = True
        Me.chkXMLhorizontal.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkXMLhorizontal.Location = New System.Drawing.Point(33, 67)
        Me.chkXMLhorizontal.Name = "chkXMLhorizontal"
        Me.chkXMLhorizontal.Size = New System.Drawing.Size(122, 20)
        Me.chkXMLhorizontal.TabIndex = 172
        Me.chkXMLhorizontal.Values.Text = "Horizontal Output"
        '
        'picXML
        '
        Me.picXML.BackColor = System.Drawing.Color.Transparent
        Me.picXML.Image = My.Resources.Resources.pin_blue
        Me.picXML.Location = New System.Drawing.Point(12, 43)
        Me.picXML.Name = "picXML"
        Me.picXML.Size = New System.Drawing.Size(16, 16)
        Me.picXML.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picXML.TabIndex = 174
        Me.picXML.TabStop = False
        '
        'cmdBrowseXML
        '
        Me.cmdBrowseXML.AutoSize = True
        Me.cmdBrowseXML.Location = New System.Drawing.Point(638, 37)
        Me.cmdBrowseXML.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseXML.Name = "cmdBrowseXML"
        Me.cmdBrowseXML.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseXML.TabIndex = 172
        Me.cmdBrowseXML.Values.Image = CType(resources.GetObject("cmdBrowseXML.Values.Image"), System.Drawing.Image)
        Me.cmdBrowseXML.Values.Text = ""
        '
        'KryptonLabel15
        '
        Me.KryptonLabel15.Location = New System.Drawing.Point(31, 19)
        Me.KryptonLabel15.Margin = New System.Windows.Forms.Padding(10, 5, 3, 3)
        Me.KryptonLabel15.Name = "KryptonLabel15"
        Me.KryptonLabel15.Size = New System.Drawing.Size(60, 20)
        Me.KryptonLabel15.TabIndex = 173
        Me.KryptonLabel15.Values.Text = "XML file :"
        '
        'txtXML
        '
        Me.txtXML.Location = New System.Drawing.Point(34, 41)
        Me.txtXML.Margin = New System.Windows.Forms.Padding(3, 15, 3, 3)
        Me.txtXML.Name = "txtXML"
        Me.txtXML.Size = New System.Drawing.Size(598, 20)
        Me.txtXML.TabIndex = 171
        '
        'panelOptions
        '
        Me.panelOptions.Controls.Add(Me.picQueryTimeout)
        Me.panelOptions.Controls.Add(Me.picConnectionTimeout)
        Me.panelOptions.Controls.Add(Me.txtQueryTimeout)
        Me.panelOptions.Controls.Add(Me.txtDescription)
        Me.panelOptions.Controls.Add(Me.KryptonLabel14)
        Me.panelOptions.Controls.Add(Me.KryptonLabel16)
        Me.panelOptions.Controls.Add(Me.picDescription)
        Me.panelOptions.Controls.Add(Me.KryptonLabel18)
        Me.panelOptions.Controls.Add(Me.txtConnectionTimeout)
        Me.panelOptions.Controls.Add(Me.KryptonLabel17)
        Me.panelOptions.Controls.Add(Me.KryptonLabel19)
        Me.panelOptions.Location = New System.Drawing.Point(153, 34)
        Me.panelOptions.Name = "panelOptions"
        Me.panelOptions.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.panelOptions.Size = New System.Drawing.Size(366, 86)
        Me.panelOptions.TabIndex = 162
        '
        'picQueryTimeout
        '
        Me.picQueryTimeout.BackColor = System.Drawing.Color.Transparent
        Me.picQueryTimeout.Image = CType(resources.GetObject("picQueryTimeout.Image"), System.Drawing.Image)
        Me.picQueryTimeout.Location = New System.Drawing.Point(236, 65)
        Me.picQueryTimeout.Name = "picQueryTimeout"
        Me.picQueryTimeout.Size = New System.Drawing.Size(16, 16)
        Me.picQueryTimeout.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picQueryTimeout.TabIndex = 163
        Me.picQueryTimeout.TabStop = False
        '
        'picConnectionTimeout
        '
        Me.picConnectionTimeout.BackColor = System.Drawing.Color.Transparent
        Me.picConnectionTimeout.Image = CType(resources.GetObject("picConnectionTimeout.Image"), System.Drawing.Image)
        Me.picConnectionTimeout.Location = New System.Drawing.Point(236, 37)
        Me.picConnectionTimeout.Name = "picConnectionTimeout"
        Me.picConnectionTimeout.Size = New System.Drawing.Size(16, 16)
        Me.picConnectionTimeout.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picConnectionTimeout.TabIndex = 162
        Me.picConnectionTimeout.TabStop = False
        '
        'txtQueryTimeout
        '
        Me.txtQueryTimeout.Location = New System.Drawing.Point(258, 63)
        Me.txtQueryTimeout.Margin = New System.Windows.Forms.Padding(3, 10, 15, 3)
        Me.txtQueryTimeout.Name = "txtQueryTimeout"
        Me.txtQueryTimeout.Size = New System.Drawing.Size(65, 20)
        Me.txtQueryTimeout.TabIndex = 156
        Me.txtQueryTimeout.Text = "300"
        Me.txtQueryTimeout.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(110, 6)
        Me.txtDescription.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(251, 20)
        Me.txtDescription.TabIndex = 161
        '
        'KryptonLabel14
        '
        Me.KryptonLabel14.Location = New System.Drawing.Point(6, 6)
        Me.KryptonLabel14.Name = "KryptonLabel14"
        Me.KryptonLabel14.Size = New System.Drawing.Size(79, 20)
        Me.KryptonLabel14.TabIndex = 160
        Me.KryptonLabel14.Values.Text = "Description :"
        '
        'KryptonLabel16
        '
        Me.KryptonLabel16.Location = New System.Drawing.Point(106, 35)
        Me.KryptonLabel16.Margin = New System.Windows.Forms.Padding(15, 15, 3, 3)
        Me.KryptonLabel16.Name = "KryptonLabel16"
        Me.KryptonLabel16.Size = New System.Drawing.Size(127, 20)
        Me.KryptonLabel16.TabIndex = 154
        Me.KryptonLabel16.Values.Text = "Connection Timeout :"
        '
        'picDescription
        '
        Me.picDescription.BackColor = System.Drawing.Color.Transparent
        Me.picDescription.Image = My.Resources.Resources.pin_blue
        Me.picDescription.Location = New System.Drawing.Point(88, 8)
        Me.picDescription.Name = "picDescription"
        Me.picDescription.Size = New System.Drawing.Size(16, 16)
        Me.picDescription.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDescription.TabIndex = 159
        Me.picDescription.TabStop = False
        '
        'KryptonLabel18
        '
        Me.KryptonLabel18.Location = New System.Drawing.Point(326, 35)
        Me.KryptonLabel18.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel18.Name = "KryptonLabel18"
        Me.KryptonLabel18.Size = New System.Drawing.Size(31, 20)
        Me.KryptonLabel18.TabIndex = 155
        Me.KryptonLabel18.Values.Text = "sec."
        '
        'txtConnectionTimeout
        '
        Me.txtConnectionTimeout.Location = New System.Drawing.Point(258, 35)
        Me.txtConnectionTimeout.Margin = New System.Windows.Forms.Padding(3, 10, 15, 3)
        Me.txtConnectionTimeout.Name = "txtConnectionTimeout"
        Me.txtConnectionTimeout.Size = New System.Drawing.Size(65, 20)
        Me.txtConnectionTimeout.TabIndex = 153
        Me.txtConnectionTimeout.Text = "30"
        Me.txtConnectionTimeout.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'KryptonLabel17
        '
        Me.KryptonLabel17.Location = New System.Drawing.Point(326, 63)
        Me.KryptonLabel17.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel17.Name = "KryptonLabel17"
        Me.KryptonLabel17.Size = New System.Drawing.Size(31, 20)
        Me.KryptonLabel17.TabIndex = 158
        Me.KryptonLabel17.Values.Text = "sec."
        '
        'KryptonLabel19
        '
        Me.KryptonLabel19.Location = New System.Drawing.Point(135, 63)
        Me.KryptonLabel19.Margin = New System.Windows.Forms.Padding(15, 15, 3, 3)
        Me.KryptonLabel19.Name = "KryptonLabel19"
        Me.KryptonLabel19.Size = New System.Drawing.Size(98, 20)
        Me.KryptonLabel19.TabIndex = 157
        Me.KryptonLabel19.Values.Text = "Query Timeout :"
        '
        'cmbHandle
        '
        Me.cmbHandle.DropDownWidth = 207
        Me.cmbHandle.Location = New System.Drawing.Point(263, 10)
        Me.cmbHandle.Name = "cmbHandle"
        Me.cmbHandle.Size = New System.Drawing.Size(251, 21)
        Me.cmbHandle.Sorted = True
        Me.cmbHandle.TabIndex = 85
        '
        'picHandle
        '
        Me.picHandle.BackColor = System.Drawing.Color.Transparent
        Me.picHandle.Image = My.Resources.Resources.pin_blue
        Me.picHandle.Location = New System.Drawing.Point(241, 13)
        Me.picHandle.Name = "picHandle"
        Me.picHandle.Size = New System.Drawing.Size(16, 16)
        Me.picHandle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picHandle.TabIndex = 86
        Me.picHandle.TabStop = False
        '
        'pageOther
        '
        Me.pageOther.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageOther.Controls.Add(Me.picOther)
        Me.pageOther.Controls.Add(Me.lbl2)
        Me.pageOther.Controls.Add(Me.txtOther)
        Me.pageOther.Flags = 65535
        Me.pageOther.ImageSmall = CType(resources.GetObject("pageOther.ImageSmall"), System.Drawing.Image)
        Me.pageOther.LastVisibleSet = True
        Me.pageOther.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageOther.Name = "pageOther"
        Me.pageOther.Size = New System.Drawing.Size(701, 356)
        Me.pageOther.Text = "Open Other Databases"
        Me.pageOther.ToolTipTitle = "Page ToolTip"
        Me.pageOther.UniqueName = "9888C03C72324A6D9888C03C72324A6D"
        '
        'picOther
        '
        Me.picOther.BackColor = System.Drawing.Color.Transparent
        Me.picOther.Image = My.Resources.Resources.pin_blue
        Me.picOther.Location = New System.Drawing.Point(13, 36)
        Me.picOther.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picOther.Name = "picOther"
        Me.picOther.Size = New System.Drawing.Size(16, 16)
        Me.picOther.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picOther.TabIndex = 168
        Me.picOther.TabStop = False
        '
        'lbl2
        '
        Me.lbl2.Location = New System.Drawing.Point(30, 12)
        Me.lbl2.Margin = New System.Windows.Forms.Padding(3, 15, 3, 3)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(174, 20)
        Me.lbl2.TabIndex = 167
        Me.lbl2.Values.Text = "Additional Database Handles :"
        '
        'txtOther
        '
        Me.txtOther.Location = New System.Drawing.Point(35, 34)
        Me.txtOther.Margin = New System.Windows.Forms.Padding(3, 3, 15, 15)
        Me.txtOther.Multiline = True
        Me.txtOther.Name = "txtOther"
        Me.txtOther.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtOther.Size = New System.Drawing.Size(257, 306)
        Me.txtOther.TabIndex = 166
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(574, 408)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(131, 25)
        Me.cmdCancel.TabIndex = 79
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'picIcon
        '
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = CType(resources.GetObject("picIcon.Image"), System.Drawing.Image)
        Me.picIcon.Location = New System.Drawing.Point(12, 401)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 77
        Me.picIcon.TabStop = False
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(50, 408)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(518, 25)
        Me.cmdOk.TabIndex = 78
        Me.cmdOk.Values.Text = "&Ok"
        '
        'DataSet1
        '
        Me.DataSet1.DataSetName = "NewDataSet"
        Me.DataSet1.Tables.AddRange(New System.Data.DataTable() {Me.tblRows})
        '
        'tblRows
        '
        Me.tblRows.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn1, Me.DataColumn2})
        Me.tblRows.TableName = "tblRows"
        '
        'DataColumn1
        '
        Me.DataColumn1.ColumnName = "colTitle"
        '
        'DataColumn2
        '
        Me.DataColumn2.ColumnName = "colGUID"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandOpenDatabase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(717, 445)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandOpenDatabase"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "OpenDatabase Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.navMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navMain.ResumeLayout(False)
        CType(Me.pageMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageMain.ResumeLayout(False)
        Me.pageMain.PerformLayout()
        CType(Me.navDatabase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navDatabase.ResumeLayout(False)
        CType(Me.pageDatabaseODBC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageDatabaseODBC.ResumeLayout(False)
        Me.pageDatabaseODBC.PerformLayout()
        CType(Me.picODBCdatabase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picODBCpassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picODBCusername, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picODBCdsn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbDSN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageDatabaseOLEDB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageDatabaseOLEDB.ResumeLayout(False)
        Me.pageDatabaseOLEDB.PerformLayout()
        CType(Me.picOLEDBconnectstring, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageDatabaseSQLserver, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageDatabaseSQLserver.ResumeLayout(False)
        Me.pageDatabaseSQLserver.PerformLayout()
        CType(Me.picSQLpassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSQLusername, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSQLdatabase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSQLserver, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageDatabaseOracle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageDatabaseOracle.ResumeLayout(False)
        Me.pageDatabaseOracle.PerformLayout()
        CType(Me.picOraclePassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOracleUsername, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOracleDatasource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageDatabaseMySQL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageDatabaseMySQL.ResumeLayout(False)
        Me.pageDatabaseMySQL.PerformLayout()
        CType(Me.picMysqlPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMysqlUsername, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMysqlDatabase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMysqlServer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageDatabaseMDB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageDatabaseMDB.ResumeLayout(False)
        Me.pageDatabaseMDB.PerformLayout()
        CType(Me.picMDB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageDatabaseText, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageDatabaseText.ResumeLayout(False)
        Me.pageDatabaseText.PerformLayout()
        CType(Me.picSchemaFolder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbTextSchemaEntry, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageDatabaseXML, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageDatabaseXML.ResumeLayout(False)
        Me.pageDatabaseXML.PerformLayout()
        CType(Me.picXML, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.panelOptions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelOptions.ResumeLayout(False)
        Me.panelOptions.PerformLayout()
        CType(Me.picQueryTimeout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picConnectionTimeout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDescription, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbHandle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHandle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageOther, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageOther.ResumeLayout(False)
        Me.pageOther.PerformLayout()
        CType(Me.picOther, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tblRows, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
