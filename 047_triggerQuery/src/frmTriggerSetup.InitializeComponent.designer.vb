Partial Class frmTriggerSetup
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTriggerSetup))
        Dim Document1 As ActiproSoftware.SyntaxEditor.Document = New ActiproSoftware.SyntaxEditor.Document()
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.cmdTest = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.navMain = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.pageDatabase = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.navDatabase = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.pageDatabaseODBC = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtODBCdatabase = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picODBCdatabase = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtODBCpassword = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picODBCpassword = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtODBCusername = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picODBCusername = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbDSN = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.picODBCdsn = New System.Windows.Forms.PictureBox()
        Me.pageDatabaseOLEDB = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.KryptonLinkLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel()
        Me.KryptonLabel26 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picOLEDBconnectstring = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel25 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtOLEDBconnectstring = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.pageDatabaseSQLserver = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.chkSQLserverPersist = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkSQLserverUseLogon = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.lblSQLpassword = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtSQLpassword = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picSQLpassword = New System.Windows.Forms.PictureBox()
        Me.lblSQLusername = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtSQLusername = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picSQLusername = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtSQLcatalog = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picSQLcatalog = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtSQLserver = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picSQLserver = New System.Windows.Forms.PictureBox()
        Me.pageDatabaseOracle = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.chkOracleTrusted = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkMicrosoftOracleODBC = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.lblOraclePassword = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtOraclePassword = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picOraclePassword = New System.Windows.Forms.PictureBox()
        Me.lblOracleUsername = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtOracleUsername = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picOracleUsername = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel12 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtOracleDatasource = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picOracleDatasource = New System.Windows.Forms.PictureBox()
        Me.pageDatabaseMYSQL = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.KryptonLabel9 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtMysqlPassword = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picMysqlPassword = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel11 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtMysqlUsername = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picMysqlUsername = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel22 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtMysqlDatabase = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picMysqlDatabase = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel24 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtMysqlServer = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picMysqlServer = New System.Windows.Forms.PictureBox()
        Me.pageDatabaseMDB = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.cmdBrowseMDB = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel10 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtMDB = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picMDB = New System.Windows.Forms.PictureBox()
        Me.pageText = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.cmdSchemaProperties = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picSchemaFolder = New System.Windows.Forms.PictureBox()
        Me.cmdBrowseTextfile = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.lblSchemaFolder = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtSchemaFolder = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbTextSchemaEntry = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.pageXML = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.chkXMLhorizontal = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.picXML = New System.Windows.Forms.PictureBox()
        Me.cmdBrowseXML = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel8 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtXMLfile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.pagePreset = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.panelPreset = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.lblDriver = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel23 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblDescription = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel21 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel20 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbHandle = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.picHandle = New System.Windows.Forms.PictureBox()
        Me.KryptonHeader1 = New ComponentFactory.Krypton.Toolkit.KryptonHeader()
        Me.pageQuery = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.KryptonNavigator1 = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.navQuery = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.picQuery = New System.Windows.Forms.PictureBox()
        Me.rtQuery = New ActiproSoftware.SyntaxEditor.SyntaxEditor()
        Me.KryptonHeader2 = New ComponentFactory.Krypton.Toolkit.KryptonHeader()
        Me.pageTrigger = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.panelColdata = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.picColData = New System.Windows.Forms.PictureBox()
        Me.picColName = New System.Windows.Forms.PictureBox()
        Me.chkCheckAll = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonLabel15 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtColData = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel14 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtColName = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.panelNumrec = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.picNumrec = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel13 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtNumrec = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.optLE = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optGE = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optEQ = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optColData = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optNumrec = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.pageOptions = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.KryptonLabel17 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel19 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtQueryTimeout = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picQueryTimeout = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel18 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel16 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtConnectionTimeout = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picConnectionTimeout = New System.Windows.Forms.PictureBox()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.sbStatus = New System.Windows.Forms.StatusStrip()
        Me.txtStatusInfo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.navMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navMain.SuspendLayout()
        CType(Me.pageDatabase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageDatabase.SuspendLayout()
        CType(Me.navDatabase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navDatabase.SuspendLayout()
        CType(Me.pageDatabaseODBC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageDatabaseODBC.SuspendLayout()
        CType(Me.picODBCdatabase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picODBCpassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picODBCusername, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbDSN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picODBCdsn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageDatabaseOLEDB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageDatabaseOLEDB.SuspendLayout()
        CType(Me.picOLEDBconnectstring, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageDatabaseSQLserver, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageDatabaseSQLserver.SuspendLayout()
        CType(Me.picSQLpassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSQLusername, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSQLcatalog, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSQLserver, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageDatabaseOracle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageDatabaseOracle.SuspendLayout()
        CType(Me.picOraclePassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOracleUsername, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOracleDatasource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageDatabaseMYSQL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageDatabaseMYSQL.SuspendLayout()
        CType(Me.picMysqlPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMysqlUsername, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMysqlDatabase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMysqlServer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageDatabaseMDB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageDatabaseMDB.SuspendLayout()
        CType(Me.picMDB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageText, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageText.SuspendLayout()
        CType(Me.picSchemaFolder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbTextSchemaEntry, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageXML, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageXML.SuspendLayout()
        CType(Me.picXML, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pagePreset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pagePreset.SuspendLayout()
        CType(Me.panelPreset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelPreset.SuspendLayout()
        CType(Me.cmbHandle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHandle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageQuery, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageQuery.SuspendLayout()
        CType(Me.KryptonNavigator1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonNavigator1.SuspendLayout()
        CType(Me.navQuery, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navQuery.SuspendLayout()
        CType(Me.picQuery, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageTrigger, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageTrigger.SuspendLayout()
        CType(Me.panelColdata, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelColdata.SuspendLayout()
        CType(Me.picColData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picColName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.panelNumrec, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelNumrec.SuspendLayout()
        CType(Me.picNumrec, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageOptions.SuspendLayout()
        CType(Me.picQueryTimeout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picConnectionTimeout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sbStatus.SuspendLayout()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.cmdTest)
        Me.KryptonPanel.Controls.Add(Me.navMain)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Controls.Add(Me.PictureBox2)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.PictureBox1)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = CType(19, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.KryptonPanel.Size = New System.Drawing.Size(805, 357)
        Me.KryptonPanel.TabIndex = 0
        '
        'cmdTest
        '
        Me.cmdTest.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdTest.Location = New System.Drawing.Point(728, 307)
        Me.cmdTest.Name = "cmdTest"
        Me.cmdTest.Size = New System.Drawing.Size(72, 25)
        Me.cmdTest.StateCommon.Content.Image.ImageH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.cmdTest.StateCommon.Content.Padding = New System.Windows.Forms.Padding(5, -1, -1, -1)
        Me.cmdTest.TabIndex = 115
        Me.cmdTest.Values.Image = CType(resources.GetObject("cmdTest.Values.Image"), System.Drawing.Image)
        Me.cmdTest.Values.Text = "&Test"
        '
        'navMain
        '
        Me.navMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.navMain.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navMain.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navMain.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navMain.Group.GroupBorderStyle = CType(24, ComponentFactory.Krypton.Toolkit.PaletteBorderStyle)
        Me.navMain.Location = New System.Drawing.Point(5, 10)
        Me.navMain.Name = "navMain"
        Me.navMain.NavigatorMode = CType(2, ComponentFactory.Krypton.Navigator.NavigatorMode)
        Me.navMain.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.pageDatabase, Me.pageQuery, Me.pageTrigger, Me.pageOptions})
        Me.navMain.SelectedIndex = 0
        Me.navMain.Size = New System.Drawing.Size(795, 287)
        Me.navMain.TabIndex = 114
        Me.navMain.Text = "KryptonNavigator1"
        '
        'pageDatabase
        '
        Me.pageDatabase.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageDatabase.Controls.Add(Me.navDatabase)
        Me.pageDatabase.Controls.Add(Me.KryptonHeader1)
        Me.pageDatabase.Flags = 65535
        Me.pageDatabase.ImageSmall = CType(resources.GetObject("pageDatabase.ImageSmall"), System.Drawing.Image)
        Me.pageDatabase.LastVisibleSet = True
        Me.pageDatabase.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageDatabase.Name = "pageDatabase"
        Me.pageDatabase.Size = New System.Drawing.Size(791, 256)
        Me.pageDatabase.Text = "Database"
        Me.pageDatabase.TextTitle = "Database"
        Me.pageDatabase.ToolTipTitle = "Page ToolTip"
        Me.pageDatabase.UniqueName = "D9880D5339794A59D9880D5339794A59"
        '
        'navDatabase
        '
        Me.navDatabase.AllowPageReorder = False
        Me.navDatabase.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navDatabase.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navDatabase.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navDatabase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.navDatabase.Location = New System.Drawing.Point(0, 22)
        Me.navDatabase.Name = "navDatabase"
        Me.navDatabase.NavigatorMode = CType(8, ComponentFactory.Krypton.Navigator.NavigatorMode)
        Me.navDatabase.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.pageDatabaseODBC, Me.pageDatabaseOLEDB, Me.pageDatabaseSQLserver, Me.pageDatabaseOracle, Me.pageDatabaseMYSQL, Me.pageDatabaseMDB, Me.pageText, Me.pageXML, Me.pagePreset})
        Me.navDatabase.SelectedIndex = 0
        Me.navDatabase.Size = New System.Drawing.Size(791, 234)
        Me.navDatabase.TabIndex = 0
        Me.navDatabase.Text = "KryptonNavigator1"
        '
        'pageDatabaseODBC
        '
        Me.pageDatabaseODBC.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageDatabaseODBC.Controls.Add(Me.KryptonLabel4)
        Me.pageDatabaseODBC.Controls.Add(Me.txtODBCdatabase)
        Me.pageDatabaseODBC.Controls.Add(Me.picODBCdatabase)
        Me.pageDatabaseODBC.Controls.Add(Me.KryptonLabel3)
        Me.pageDatabaseODBC.Controls.Add(Me.txtODBCpassword)
        Me.pageDatabaseODBC.Controls.Add(Me.picODBCpassword)
        Me.pageDatabaseODBC.Controls.Add(Me.KryptonLabel2)
        Me.pageDatabaseODBC.Controls.Add(Me.txtODBCusername)
        Me.pageDatabaseODBC.Controls.Add(Me.picODBCusername)
        Me.pageDatabaseODBC.Controls.Add(Me.KryptonLabel1)
        Me.pageDatabaseODBC.Controls.Add(Me.cmbDSN)
        Me.pageDatabaseODBC.Controls.Add(Me.picODBCdsn)
        Me.pageDatabaseODBC.Flags = 65535
        Me.pageDatabaseODBC.ImageSmall = CType(resources.GetObject("pageDatabaseODBC.ImageSmall"), System.Drawing.Image)
        Me.pageDatabaseODBC.LastVisibleSet = True
        Me.pageDatabaseODBC.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageDatabaseODBC.Name = "pageDatabaseODBC"
        Me.pageDatabaseODBC.Size = New System.Drawing.Size(789, 201)
        Me.pageDatabaseODBC.Text = "ODBC"
        Me.pageDatabaseODBC.ToolTipTitle = "Page ToolTip"
        Me.pageDatabaseODBC.UniqueName = "2DADB1E536F941752DADB1E536F94175"
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(30, 115)
        Me.KryptonLabel4.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(67, 20)
        Me.KryptonLabel4.TabIndex = 131
        Me.KryptonLabel4.Values.Text = "Database :"
        '
        'txtODBCdatabase
        '
        Me.txtODBCdatabase.Location = New System.Drawing.Point(121, 115)
        Me.txtODBCdatabase.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtODBCdatabase.Name = "txtODBCdatabase"
        Me.txtODBCdatabase.Size = New System.Drawing.Size(300, 23)
        Me.txtODBCdatabase.TabIndex = 130
        '
        'picODBCdatabase
        '
        Me.picODBCdatabase.BackColor = System.Drawing.Color.Transparent
        Me.picODBCdatabase.Image = My.Resources.Resources.pin_green
        Me.picODBCdatabase.Location = New System.Drawing.Point(99, 117)
        Me.picODBCdatabase.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picODBCdatabase.Name = "picODBCdatabase"
        Me.picODBCdatabase.Size = New System.Drawing.Size(16, 16)
        Me.picODBCdatabase.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picODBCdatabase.TabIndex = 129
        Me.picODBCdatabase.TabStop = False
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(29, 82)
        Me.KryptonLabel3.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(68, 20)
        Me.KryptonLabel3.TabIndex = 128
        Me.KryptonLabel3.Values.Text = "Password :"
        '
        'txtODBCpassword
        '
        Me.txtODBCpassword.Location = New System.Drawing.Point(121, 82)
        Me.txtODBCpassword.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtODBCpassword.Name = "txtODBCpassword"
        Me.txtODBCpassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtODBCpassword.Size = New System.Drawing.Size(300, 23)
        Me.txtODBCpassword.TabIndex = 127
        Me.txtODBCpassword.UseSystemPasswordChar = True
        '
        'picODBCpassword
        '
        Me.picODBCpassword.BackColor = System.Drawing.Color.Transparent
        Me.picODBCpassword.Image = My.Resources.Resources.pin_green
        Me.picODBCpassword.Location = New System.Drawing.Point(99, 84)
        Me.picODBCpassword.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picODBCpassword.Name = "picODBCpassword"
        Me.picODBCpassword.Size = New System.Drawing.Size(16, 16)
        Me.picODBCpassword.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picODBCpassword.TabIndex = 126
        Me.picODBCpassword.TabStop = False
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(26, 49)
        Me.KryptonLabel2.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(71, 20)
        Me.KryptonLabel2.TabIndex = 125
        Me.KryptonLabel2.Values.Text = "Username :"
        '
        'txtODBCusername
        '
        Me.txtODBCusername.Location = New System.Drawing.Point(121, 49)
        Me.txtODBCusername.Margin = New System.Windows.Forms.Padding(3, 10, 15, 3)
        Me.txtODBCusername.Name = "txtODBCusername"
        Me.txtODBCusername.Size = New System.Drawing.Size(300, 23)
        Me.txtODBCusername.TabIndex = 124
        '
        'picODBCusername
        '
        Me.picODBCusername.BackColor = System.Drawing.Color.Transparent
        Me.picODBCusername.Image = My.Resources.Resources.pin_green
        Me.picODBCusername.Location = New System.Drawing.Point(99, 51)
        Me.picODBCusername.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picODBCusername.Name = "picODBCusername"
        Me.picODBCusername.Size = New System.Drawing.Size(16, 16)
        Me.picODBCusername.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picODBCusername.TabIndex = 123
        Me.picODBCusername.TabStop = False
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(56, 16)
        Me.KryptonLabel1.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(41, 20)
        Me.KryptonLabel1.TabIndex = 117
        Me.KryptonLabel1.Values.Text = "DSN :"
        '
        'cmbDSN
        '
        Me.cmbDSN.DropDownWidth = 300
        Me.cmbDSN.Location = New System.Drawing.Point(121, 15)
        Me.cmbDSN.Margin = New System.Windows.Forms.Padding(3, 15, 3, 3)
        Me.cmbDSN.Name = "cmbDSN"
        Me.cmbDSN.Size = New System.Drawing.Size(300, 21)
        Me.cmbDSN.TabIndex = 116
        '
        'picODBCdsn
        '
        Me.picODBCdsn.BackColor = System.Drawing.Color.Transparent
        Me.picODBCdsn.Image = My.Resources.Resources.pin_green
        Me.picODBCdsn.Location = New System.Drawing.Point(99, 18)
        Me.picODBCdsn.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picODBCdsn.Name = "picODBCdsn"
        Me.picODBCdsn.Size = New System.Drawing.Size(16, 16)
        Me.picODBCdsn.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picODBCdsn.TabIndex = 115
        Me.picODBCdsn.TabStop = False
        '
        'pageDatabaseOLEDB
        '
        Me.pageDatabaseOLEDB.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageDatabaseOLEDB.Controls.Add(Me.KryptonLinkLabel1)
        Me.pageDatabaseOLEDB.Controls.Add(Me.KryptonLabel26)
        Me.pageDatabaseOLEDB.Controls.Add(Me.picOLEDBconnectstring)
        Me.pageDatabaseOLEDB.Controls.Add(Me.KryptonLabel25)
        Me.pageDatabaseOLEDB.Controls.Add(Me.txtOLEDBconnectstring)
        Me.pageDatabaseOLEDB.Flags = 65534
        Me.pageDatabaseOLEDB.ImageSmall = CType(resources.GetObject("pageDatabaseOLEDB.ImageSmall"), System.Drawing.Image)
        Me.pageDatabaseOLEDB.LastVisibleSet = True
        Me.pageDatabaseOLEDB.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageDatabaseOLEDB.Name = "pageDatabaseOLEDB"
        Me.pageDatabaseOLEDB.Size = New System.Drawing.Size(789, 197)
        Me.pageDatabaseOLEDB.Text = "OLEDB"
        Me.pageDatabaseOLEDB.ToolTipTitle = "Page ToolTip"
        Me.pageDatabaseOLEDB.UniqueName = "4CD67C41B7B14D0271B5B78421A63C0F"
        '
        'KryptonLinkLabel1
        '
        Me.KryptonLinkLabel1.LinkBehavior = ComponentFactory.Krypton.Toolkit.KryptonLinkBehavior.HoverUnderline
        Me.KryptonLinkLabel1.Location = New System.Drawing.Point(580, 11)
        Me.KryptonLinkLabel1.Name = "KryptonLinkLabel1"
        Me.KryptonLinkLabel1.Size = New System.Drawing.Size(198, 20)
        Me.KryptonLinkLabel1.TabIndex = 185
        Me.KryptonLinkLabel1.Values.Text = "http://www.connectionstrings.com"
        '
        'KryptonLabel26
        '
        Me.KryptonLabel26.Location = New System.Drawing.Point(386, 11)
        Me.KryptonLabel26.Name = "KryptonLabel26"
        Me.KryptonLabel26.Size = New System.Drawing.Size(205, 20)
        Me.KryptonLabel26.TabIndex = 188
        Me.KryptonLabel26.Values.Text = "for more info on connectstrings see"
        '
        'picOLEDBconnectstring
        '
        Me.picOLEDBconnectstring.BackColor = System.Drawing.Color.Transparent
        Me.picOLEDBconnectstring.Image = My.Resources.Resources.pin_green
        Me.picOLEDBconnectstring.Location = New System.Drawing.Point(11, 35)
        Me.picOLEDBconnectstring.Name = "picOLEDBconnectstring"
        Me.picOLEDBconnectstring.Size = New System.Drawing.Size(16, 16)
        Me.picOLEDBconnectstring.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picOLEDBconnectstring.TabIndex = 184
        Me.picOLEDBconnectstring.TabStop = False
        '
        'KryptonLabel25
        '
        Me.KryptonLabel25.Location = New System.Drawing.Point(30, 11)
        Me.KryptonLabel25.Margin = New System.Windows.Forms.Padding(10, 5, 3, 3)
        Me.KryptonLabel25.Name = "KryptonLabel25"
        Me.KryptonLabel25.Size = New System.Drawing.Size(93, 20)
        Me.KryptonLabel25.TabIndex = 183
        Me.KryptonLabel25.Values.Text = "Connectstring :"
        '
        'txtOLEDBconnectstring
        '
        Me.txtOLEDBconnectstring.Location = New System.Drawing.Point(33, 33)
        Me.txtOLEDBconnectstring.Margin = New System.Windows.Forms.Padding(3, 15, 3, 3)
        Me.txtOLEDBconnectstring.Multiline = True
        Me.txtOLEDBconnectstring.Name = "txtOLEDBconnectstring"
        Me.txtOLEDBconnectstring.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtOLEDBconnectstring.Size = New System.Drawing.Size(738, 147)
        Me.txtOLEDBconnectstring.TabIndex = 182
        '
        'pageDatabaseSQLserver
        '
        Me.pageDatabaseSQLserver.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageDatabaseSQLserver.Controls.Add(Me.chkSQLserverPersist)
        Me.pageDatabaseSQLserver.Controls.Add(Me.chkSQLserverUseLogon)
        Me.pageDatabaseSQLserver.Controls.Add(Me.lblSQLpassword)
        Me.pageDatabaseSQLserver.Controls.Add(Me.txtSQLpassword)
        Me.pageDatabaseSQLserver.Controls.Add(Me.picSQLpassword)
        Me.pageDatabaseSQLserver.Controls.Add(Me.lblSQLusername)
        Me.pageDatabaseSQLserver.Controls.Add(Me.txtSQLusername)
        Me.pageDatabaseSQLserver.Controls.Add(Me.picSQLusername)
        Me.pageDatabaseSQLserver.Controls.Add(Me.KryptonLabel6)
        Me.pageDatabaseSQLserver.Controls.Add(Me.txtSQLcatalog)
        Me.pageDatabaseSQLserver.Controls.Add(Me.picSQLcatalog)
        Me.pageDatabaseSQLserver.Controls.Add(Me.KryptonLabel7)
        Me.pageDatabaseSQLserver.Controls.Add(Me.txtSQLserver)
        Me.pageDatabaseSQLserver.Controls.Add(Me.picSQLserver)
        Me.pageDatabaseSQLserver.Flags = 65535
        Me.pageDatabaseSQLserver.ImageSmall = CType(resources.GetObject("pageDatabaseSQLserver.ImageSmall"), System.Drawing.Image)
        Me.pageDatabaseSQLserver.LastVisibleSet = True
        Me.pageDatabaseSQLserver.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageDatabaseSQLserver.Name = "pageDatabaseSQLserver"
        Me.pageDatabaseSQLserver.Size = New System.Drawing.Size(789, 197)
        Me.pageDatabaseSQLserver.Text = "SQLserver"
        Me.pageDatabaseSQLserver.ToolTipTitle = "Page ToolTip"
        Me.pageDatabaseSQLserver.UniqueName = "03CB4F1E8E8D41B203CB4F1E8E8D41B2"
        '
        'chkSQLserverPersist
        '
        Me.chkSQLserverPersist.Location = New System.Drawing.Point(295, 115)
        Me.chkSQLserverPersist.Name = "chkSQLserverPersist"
        Me.chkSQLserverPersist.Size = New System.Drawing.Size(130, 20)
        Me.chkSQLserverPersist.TabIndex = 145
        Me.chkSQLserverPersist.Values.Text = "Persist Security Info"
        '
        'chkSQLserverUseLogon
        '
        Me.chkSQLserverUseLogon.Checked = True
        Me.chkSQLserverUseLogon.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSQLserverUseLogon.Location = New System.Drawing.Point(295, 82)
        Me.chkSQLserverUseLogon.Name = "chkSQLserverUseLogon"
        Me.chkSQLserverUseLogon.Size = New System.Drawing.Size(130, 20)
        Me.chkSQLserverUseLogon.TabIndex = 144
        Me.chkSQLserverUseLogon.Values.Text = "Trusted Connection"
        '
        'lblSQLpassword
        '
        Me.lblSQLpassword.Enabled = False
        Me.lblSQLpassword.Location = New System.Drawing.Point(26, 115)
        Me.lblSQLpassword.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.lblSQLpassword.Name = "lblSQLpassword"
        Me.lblSQLpassword.Size = New System.Drawing.Size(68, 20)
        Me.lblSQLpassword.TabIndex = 143
        Me.lblSQLpassword.Values.Text = "Password :"
        '
        'txtSQLpassword
        '
        Me.txtSQLpassword.Enabled = False
        Me.txtSQLpassword.Location = New System.Drawing.Point(121, 115)
        Me.txtSQLpassword.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtSQLpassword.Name = "txtSQLpassword"
        Me.txtSQLpassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtSQLpassword.Size = New System.Drawing.Size(156, 23)
        Me.txtSQLpassword.TabIndex = 142
        Me.txtSQLpassword.UseSystemPasswordChar = True
        '
        'picSQLpassword
        '
        Me.picSQLpassword.BackColor = System.Drawing.Color.Transparent
        Me.picSQLpassword.Enabled = False
        Me.picSQLpassword.Image = My.Resources.Resources.pin_green
        Me.picSQLpassword.Location = New System.Drawing.Point(99, 117)
        Me.picSQLpassword.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSQLpassword.Name = "picSQLpassword"
        Me.picSQLpassword.Size = New System.Drawing.Size(16, 16)
        Me.picSQLpassword.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSQLpassword.TabIndex = 141
        Me.picSQLpassword.TabStop = False
        '
        'lblSQLusername
        '
        Me.lblSQLusername.Enabled = False
        Me.lblSQLusername.Location = New System.Drawing.Point(26, 82)
        Me.lblSQLusername.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.lblSQLusername.Name = "lblSQLusername"
        Me.lblSQLusername.Size = New System.Drawing.Size(71, 20)
        Me.lblSQLusername.TabIndex = 140
        Me.lblSQLusername.Values.Text = "Username :"
        '
        'txtSQLusername
        '
        Me.txtSQLusername.Enabled = False
        Me.txtSQLusername.Location = New System.Drawing.Point(121, 82)
        Me.txtSQLusername.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtSQLusername.Name = "txtSQLusername"
        Me.txtSQLusername.Size = New System.Drawing.Size(156, 23)
        Me.txtSQLusername.TabIndex = 139
        '
        'picSQLusername
        '
        Me.picSQLusername.BackColor = System.Drawing.Color.Transparent
        Me.picSQLusername.Enabled = False
        Me.picSQLusername.Image = My.Resources.Resources.pin_green
        Me.picSQLusername.Location = New System.Drawing.Point(99, 84)
        Me.picSQLusername.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSQLusername.Name = "picSQLusername"
        Me.picSQLusername.Size = New System.Drawing.Size(16, 16)
        Me.picSQLusername.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSQLusername.TabIndex = 138
        Me.picSQLusername.TabStop = False
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.Location = New System.Drawing.Point(30, 49)
        Me.KryptonLabel6.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(67, 20)
        Me.KryptonLabel6.TabIndex = 137
        Me.KryptonLabel6.Values.Text = "Database :"
        '
        'txtSQLcatalog
        '
        Me.txtSQLcatalog.Location = New System.Drawing.Point(121, 49)
        Me.txtSQLcatalog.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtSQLcatalog.Name = "txtSQLcatalog"
        Me.txtSQLcatalog.Size = New System.Drawing.Size(300, 23)
        Me.txtSQLcatalog.TabIndex = 136
        '
        'picSQLcatalog
        '
        Me.picSQLcatalog.BackColor = System.Drawing.Color.Transparent
        Me.picSQLcatalog.Image = My.Resources.Resources.pin_green
        Me.picSQLcatalog.Location = New System.Drawing.Point(99, 51)
        Me.picSQLcatalog.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSQLcatalog.Name = "picSQLcatalog"
        Me.picSQLcatalog.Size = New System.Drawing.Size(16, 16)
        Me.picSQLcatalog.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSQLcatalog.TabIndex = 135
        Me.picSQLcatalog.TabStop = False
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(46, 15)
        Me.KryptonLabel7.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(51, 20)
        Me.KryptonLabel7.TabIndex = 134
        Me.KryptonLabel7.Values.Text = "Server :"
        '
        'txtSQLserver
        '
        Me.txtSQLserver.Location = New System.Drawing.Point(121, 15)
        Me.txtSQLserver.Margin = New System.Windows.Forms.Padding(3, 15, 15, 3)
        Me.txtSQLserver.Name = "txtSQLserver"
        Me.txtSQLserver.Size = New System.Drawing.Size(300, 23)
        Me.txtSQLserver.TabIndex = 133
        '
        'picSQLserver
        '
        Me.picSQLserver.BackColor = System.Drawing.Color.Transparent
        Me.picSQLserver.Image = My.Resources.Resources.pin_green
        Me.picSQLserver.Location = New System.Drawing.Point(99, 17)
        Me.picSQLserver.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSQLserver.Name = "picSQLserver"
        Me.picSQLserver.Size = New System.Drawing.Size(16, 16)
        Me.picSQLserver.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSQLserver.TabIndex = 132
        Me.picSQLserver.TabStop = False
        '
        'pageDatabaseOracle
        '
        Me.pageDatabaseOracle.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageDatabaseOracle.Controls.Add(Me.chkOracleTrusted)
        Me.pageDatabaseOracle.Controls.Add(Me.chkMicrosoftOracleODBC)
        Me.pageDatabaseOracle.Controls.Add(Me.lblOraclePassword)
        Me.pageDatabaseOracle.Controls.Add(Me.txtOraclePassword)
        Me.pageDatabaseOracle.Controls.Add(Me.picOraclePassword)
        Me.pageDatabaseOracle.Controls.Add(Me.lblOracleUsername)
        Me.pageDatabaseOracle.Controls.Add(Me.txtOracleUsername)
        Me.pageDatabaseOracle.Controls.Add(Me.picOracleUsername)
        Me.pageDatabaseOracle.Controls.Add(Me.KryptonLabel12)
        Me.pageDatabaseOracle.Controls.Add(Me.txtOracleDatasource)
        Me.pageDatabaseOracle.Controls.Add(Me.picOracleDatasource)
        Me.pageDatabaseOracle.Flags = 65535
        Me.pageDatabaseOracle.ImageSmall = CType(resources.GetObject("pageDatabaseOracle.ImageSmall"), System.Drawing.Image)
        Me.pageDatabaseOracle.LastVisibleSet = True
        Me.pageDatabaseOracle.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageDatabaseOracle.Name = "pageDatabaseOracle"
        Me.pageDatabaseOracle.Size = New System.Drawing.Size(789, 197)
        Me.pageDatabaseOracle.Text = "Oracle"
        Me.pageDatabaseOracle.ToolTipTitle = "Page ToolTip"
        Me.pageDatabaseOracle.UniqueName = "D203F783C5E443DCD203F783C5E443DC"
        '
        'chkOracleTrusted
        '
        Me.chkOracleTrusted.Location = New System.Drawing.Point(121, 108)
        Me.chkOracleTrusted.Name = "chkOracleTrusted"
        Me.chkOracleTrusted.Size = New System.Drawing.Size(130, 20)
        Me.chkOracleTrusted.TabIndex = 157
        Me.chkOracleTrusted.Values.Text = "Trusted Connection"
        '
        'chkMicrosoftOracleODBC
        '
        Me.chkMicrosoftOracleODBC.Location = New System.Drawing.Point(293, 108)
        Me.chkMicrosoftOracleODBC.Name = "chkMicrosoftOracleODBC"
        Me.chkMicrosoftOracleODBC.Size = New System.Drawing.Size(135, 20)
        Me.chkMicrosoftOracleODBC.TabIndex = 156
        Me.chkMicrosoftOracleODBC.Values.Text = "Use Microsoft Driver"
        '
        'lblOraclePassword
        '
        Me.lblOraclePassword.Location = New System.Drawing.Point(29, 82)
        Me.lblOraclePassword.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.lblOraclePassword.Name = "lblOraclePassword"
        Me.lblOraclePassword.Size = New System.Drawing.Size(68, 20)
        Me.lblOraclePassword.TabIndex = 155
        Me.lblOraclePassword.Values.Text = "Password :"
        '
        'txtOraclePassword
        '
        Me.txtOraclePassword.Location = New System.Drawing.Point(121, 82)
        Me.txtOraclePassword.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtOraclePassword.Name = "txtOraclePassword"
        Me.txtOraclePassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtOraclePassword.Size = New System.Drawing.Size(300, 23)
        Me.txtOraclePassword.TabIndex = 154
        Me.txtOraclePassword.UseSystemPasswordChar = True
        '
        'picOraclePassword
        '
        Me.picOraclePassword.BackColor = System.Drawing.Color.Transparent
        Me.picOraclePassword.Image = My.Resources.Resources.pin_green
        Me.picOraclePassword.Location = New System.Drawing.Point(99, 84)
        Me.picOraclePassword.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picOraclePassword.Name = "picOraclePassword"
        Me.picOraclePassword.Size = New System.Drawing.Size(16, 16)
        Me.picOraclePassword.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picOraclePassword.TabIndex = 153
        Me.picOraclePassword.TabStop = False
        '
        'lblOracleUsername
        '
        Me.lblOracleUsername.Location = New System.Drawing.Point(26, 49)
        Me.lblOracleUsername.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.lblOracleUsername.Name = "lblOracleUsername"
        Me.lblOracleUsername.Size = New System.Drawing.Size(71, 20)
        Me.lblOracleUsername.TabIndex = 149
        Me.lblOracleUsername.Values.Text = "Username :"
        '
        'txtOracleUsername
        '
        Me.txtOracleUsername.Location = New System.Drawing.Point(121, 49)
        Me.txtOracleUsername.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtOracleUsername.Name = "txtOracleUsername"
        Me.txtOracleUsername.Size = New System.Drawing.Size(300, 23)
        Me.txtOracleUsername.TabIndex = 148
        '
        'picOracleUsername
        '
        Me.picOracleUsername.BackColor = System.Drawing.Color.Transparent
        Me.picOracleUsername.Image = My.Resources.Resources.pin_green
        Me.picOracleUsername.Location = New System.Drawing.Point(99, 51)
        Me.picOracleUsername.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picOracleUsername.Name = "picOracleUsername"
        Me.picOracleUsername.Size = New System.Drawing.Size(16, 16)
        Me.picOracleUsername.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picOracleUsername.TabIndex = 147
        Me.picOracleUsername.TabStop = False
        '
        'KryptonLabel12
        '
        Me.KryptonLabel12.Location = New System.Drawing.Point(14, 15)
        Me.KryptonLabel12.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel12.Name = "KryptonLabel12"
        Me.KryptonLabel12.Size = New System.Drawing.Size(83, 20)
        Me.KryptonLabel12.TabIndex = 146
        Me.KryptonLabel12.Values.Text = "Data Source :"
        '
        'txtOracleDatasource
        '
        Me.txtOracleDatasource.Location = New System.Drawing.Point(121, 15)
        Me.txtOracleDatasource.Margin = New System.Windows.Forms.Padding(3, 15, 15, 3)
        Me.txtOracleDatasource.Name = "txtOracleDatasource"
        Me.txtOracleDatasource.Size = New System.Drawing.Size(300, 23)
        Me.txtOracleDatasource.TabIndex = 145
        '
        'picOracleDatasource
        '
        Me.picOracleDatasource.BackColor = System.Drawing.Color.Transparent
        Me.picOracleDatasource.Image = My.Resources.Resources.pin_green
        Me.picOracleDatasource.Location = New System.Drawing.Point(99, 17)
        Me.picOracleDatasource.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picOracleDatasource.Name = "picOracleDatasource"
        Me.picOracleDatasource.Size = New System.Drawing.Size(16, 16)
        Me.picOracleDatasource.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picOracleDatasource.TabIndex = 144
        Me.picOracleDatasource.TabStop = False
        '
        'pageDatabaseMYSQL
        '
        Me.pageDatabaseMYSQL.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageDatabaseMYSQL.Controls.Add(Me.KryptonLabel9)
        Me.pageDatabaseMYSQL.Controls.Add(Me.txtMysqlPassword)
        Me.pageDatabaseMYSQL.Controls.Add(Me.picMysqlPassword)
        Me.pageDatabaseMYSQL.Controls.Add(Me.KryptonLabel11)
        Me.pageDatabaseMYSQL.Controls.Add(Me.txtMysqlUsername)
        Me.pageDatabaseMYSQL.Controls.Add(Me.picMysqlUsername)
        Me.pageDatabaseMYSQL.Controls.Add(Me.KryptonLabel22)
        Me.pageDatabaseMYSQL.Controls.Add(Me.txtMysqlDatabase)
        Me.pageDatabaseMYSQL.Controls.Add(Me.picMysqlDatabase)
        Me.pageDatabaseMYSQL.Controls.Add(Me.KryptonLabel24)
        Me.pageDatabaseMYSQL.Controls.Add(Me.txtMysqlServer)
        Me.pageDatabaseMYSQL.Controls.Add(Me.picMysqlServer)
        Me.pageDatabaseMYSQL.Flags = 65534
        Me.pageDatabaseMYSQL.ImageSmall = CType(resources.GetObject("pageDatabaseMYSQL.ImageSmall"), System.Drawing.Image)
        Me.pageDatabaseMYSQL.LastVisibleSet = True
        Me.pageDatabaseMYSQL.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageDatabaseMYSQL.Name = "pageDatabaseMYSQL"
        Me.pageDatabaseMYSQL.Size = New System.Drawing.Size(789, 197)
        Me.pageDatabaseMYSQL.Text = "MySQL"
        Me.pageDatabaseMYSQL.ToolTipTitle = "Page ToolTip"
        Me.pageDatabaseMYSQL.UniqueName = "3B688FB70C834B3433A91B77D3E76E42"
        '
        'KryptonLabel9
        '
        Me.KryptonLabel9.Location = New System.Drawing.Point(26, 115)
        Me.KryptonLabel9.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel9.Name = "KryptonLabel9"
        Me.KryptonLabel9.Size = New System.Drawing.Size(68, 20)
        Me.KryptonLabel9.TabIndex = 155
        Me.KryptonLabel9.Values.Text = "Password :"
        '
        'txtMysqlPassword
        '
        Me.txtMysqlPassword.Location = New System.Drawing.Point(121, 115)
        Me.txtMysqlPassword.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtMysqlPassword.Name = "txtMysqlPassword"
        Me.txtMysqlPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtMysqlPassword.Size = New System.Drawing.Size(300, 23)
        Me.txtMysqlPassword.TabIndex = 154
        Me.txtMysqlPassword.UseSystemPasswordChar = True
        '
        'picMysqlPassword
        '
        Me.picMysqlPassword.BackColor = System.Drawing.Color.Transparent
        Me.picMysqlPassword.Image = My.Resources.Resources.pin_green
        Me.picMysqlPassword.Location = New System.Drawing.Point(99, 117)
        Me.picMysqlPassword.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picMysqlPassword.Name = "picMysqlPassword"
        Me.picMysqlPassword.Size = New System.Drawing.Size(16, 16)
        Me.picMysqlPassword.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMysqlPassword.TabIndex = 153
        Me.picMysqlPassword.TabStop = False
        '
        'KryptonLabel11
        '
        Me.KryptonLabel11.Location = New System.Drawing.Point(26, 82)
        Me.KryptonLabel11.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel11.Name = "KryptonLabel11"
        Me.KryptonLabel11.Size = New System.Drawing.Size(71, 20)
        Me.KryptonLabel11.TabIndex = 152
        Me.KryptonLabel11.Values.Text = "Username :"
        '
        'txtMysqlUsername
        '
        Me.txtMysqlUsername.Location = New System.Drawing.Point(121, 82)
        Me.txtMysqlUsername.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtMysqlUsername.Name = "txtMysqlUsername"
        Me.txtMysqlUsername.Size = New System.Drawing.Size(300, 23)
        Me.txtMysqlUsername.TabIndex = 151
        '
        'picMysqlUsername
        '
        Me.picMysqlUsername.BackColor = System.Drawing.Color.Transparent
        Me.picMysqlUsername.Image = My.Resources.Resources.pin_green
        Me.picMysqlUsername.Location = New System.Drawing.Point(99, 84)
        Me.picMysqlUsername.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picMysqlUsername.Name = "picMysqlUsername"
        Me.picMysqlUsername.Size = New System.Drawing.Size(16, 16)
        Me.picMysqlUsername.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMysqlUsername.TabIndex = 150
        Me.picMysqlUsername.TabStop = False
        '
        'KryptonLabel22
        '
        Me.KryptonLabel22.Location = New System.Drawing.Point(30, 49)
        Me.KryptonLabel22.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel22.Name = "KryptonLabel22"
        Me.KryptonLabel22.Size = New System.Drawing.Size(67, 20)
        Me.KryptonLabel22.TabIndex = 149
        Me.KryptonLabel22.Values.Text = "Database :"
        '
        'txtMysqlDatabase
        '
        Me.txtMysqlDatabase.Location = New System.Drawing.Point(121, 49)
        Me.txtMysqlDatabase.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtMysqlDatabase.Name = "txtMysqlDatabase"
        Me.txtMysqlDatabase.Size = New System.Drawing.Size(300, 23)
        Me.txtMysqlDatabase.TabIndex = 148
        '
        'picMysqlDatabase
        '
        Me.picMysqlDatabase.BackColor = System.Drawing.Color.Transparent
        Me.picMysqlDatabase.Image = My.Resources.Resources.pin_green
        Me.picMysqlDatabase.Location = New System.Drawing.Point(99, 51)
        Me.picMysqlDatabase.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picMysqlDatabase.Name = "picMysqlDatabase"
        Me.picMysqlDatabase.Size = New System.Drawing.Size(16, 16)
        Me.picMysqlDatabase.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMysqlDatabase.TabIndex = 147
        Me.picMysqlDatabase.TabStop = False
        '
        'KryptonLabel24
        '
        Me.KryptonLabel24.Location = New System.Drawing.Point(46, 15)
        Me.KryptonLabel24.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel24.Name = "KryptonLabel24"
        Me.KryptonLabel24.Size = New System.Drawing.Size(51, 20)
        Me.KryptonLabel24.TabIndex = 146
        Me.KryptonLabel24.Values.Text = "Server :"
        '
        'txtMysqlServer
        '
        Me.txtMysqlServer.Location = New System.Drawing.Point(121, 15)
        Me.txtMysqlServer.Margin = New System.Windows.Forms.Padding(3, 15, 15, 3)
        Me.txtMysqlServer.Name = "txtMysqlServer"
        Me.txtMysqlServer.Size = New System.Drawing.Size(300, 23)
        Me.txtMysqlServer.TabIndex = 145
        '
        'picMysqlServer
        '
        Me.picMysqlServer.BackColor = System.Drawing.Color.Transparent
        Me.picMysqlServer.Image = My.Resources.Resources.pin_green
        Me.picMysqlServer.Location = New System.Drawing.Point(99, 17)
        Me.picMysqlServer.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picMysqlServer.Name = "picMysqlServer"
        Me.picMysqlServer.Size = New System.Drawing.Size(16, 16)
        Me.picMysqlServer.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMysqlServer.TabIndex = 144
        Me.picMysqlServer.TabStop = False
        '
        'pageDatabaseMDB
        '
        Me.pageDatabaseMDB.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageDatabaseMDB.Controls.Add(Me.cmdBrowseMDB)
        Me.pageDatabaseMDB.Controls.Add(Me.KryptonLabel10)
        Me.pageDatabaseMDB.Controls.Add(Me.txtMDB)
        Me.pageDatabaseMDB.Controls.Add(Me.picMDB)
        Me.pageDatabaseMDB.Flags = 65535
        Me.pageDatabaseMDB.ImageSmall = CType(resources.GetObject("pageDatabaseMDB.ImageSmall"), System.Drawing.Image)
        Me.pageDatabaseMDB.LastVisibleSet = True
        Me.pageDatabaseMDB.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageDatabaseMDB.Name = "pageDatabaseMDB"
        Me.pageDatabaseMDB.Size = New System.Drawing.Size(789, 197)
        Me.pageDatabaseMDB.Text = "MS-Access"
        Me.pageDatabaseMDB.ToolTipTitle = "Page ToolTip"
        Me.pageDatabaseMDB.UniqueName = "049003B24D80476D049003B24D80476D"
        '
        'cmdBrowseMDB
        '
        Me.cmdBrowseMDB.AutoSize = True
        Me.cmdBrowseMDB.Location = New System.Drawing.Point(749, 29)
        Me.cmdBrowseMDB.Margin = New System.Windows.Forms.Padding(3, 3, 15, 3)
        Me.cmdBrowseMDB.Name = "cmdBrowseMDB"
        Me.cmdBrowseMDB.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseMDB.TabIndex = 158
        Me.cmdBrowseMDB.Values.Image = CType(resources.GetObject("cmdBrowseMDB.Values.Image"), System.Drawing.Image)
        Me.cmdBrowseMDB.Values.Text = ""
        '
        'KryptonLabel10
        '
        Me.KryptonLabel10.Location = New System.Drawing.Point(31, 11)
        Me.KryptonLabel10.Margin = New System.Windows.Forms.Padding(10, 5, 3, 3)
        Me.KryptonLabel10.Name = "KryptonLabel10"
        Me.KryptonLabel10.Size = New System.Drawing.Size(43, 20)
        Me.KryptonLabel10.TabIndex = 149
        Me.KryptonLabel10.Values.Text = "MDB :"
        '
        'txtMDB
        '
        Me.txtMDB.Location = New System.Drawing.Point(33, 33)
        Me.txtMDB.Margin = New System.Windows.Forms.Padding(3, 15, 3, 3)
        Me.txtMDB.Name = "txtMDB"
        Me.txtMDB.Size = New System.Drawing.Size(710, 23)
        Me.txtMDB.TabIndex = 148
        '
        'picMDB
        '
        Me.picMDB.BackColor = System.Drawing.Color.Transparent
        Me.picMDB.Image = My.Resources.Resources.pin_green
        Me.picMDB.Location = New System.Drawing.Point(11, 35)
        Me.picMDB.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picMDB.Name = "picMDB"
        Me.picMDB.Size = New System.Drawing.Size(16, 16)
        Me.picMDB.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMDB.TabIndex = 147
        Me.picMDB.TabStop = False
        '
        'pageText
        '
        Me.pageText.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageText.Controls.Add(Me.cmdSchemaProperties)
        Me.pageText.Controls.Add(Me.picSchemaFolder)
        Me.pageText.Controls.Add(Me.cmdBrowseTextfile)
        Me.pageText.Controls.Add(Me.lblSchemaFolder)
        Me.pageText.Controls.Add(Me.txtSchemaFolder)
        Me.pageText.Controls.Add(Me.KryptonLabel5)
        Me.pageText.Controls.Add(Me.cmbTextSchemaEntry)
        Me.pageText.Flags = 65534
        Me.pageText.ImageSmall = CType(resources.GetObject("pageText.ImageSmall"), System.Drawing.Image)
        Me.pageText.LastVisibleSet = True
        Me.pageText.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageText.Name = "pageText"
        Me.pageText.Size = New System.Drawing.Size(789, 197)
        Me.pageText.Text = "Text"
        Me.pageText.TextTitle = "Text"
        Me.pageText.ToolTipTitle = "Page ToolTip"
        Me.pageText.UniqueName = "C7ADBCB1CB18489C678C074DE4B1DE7D"
        '
        'cmdSchemaProperties
        '
        Me.cmdSchemaProperties.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSchemaProperties.Location = New System.Drawing.Point(624, 28)
        Me.cmdSchemaProperties.Name = "cmdSchemaProperties"
        Me.cmdSchemaProperties.Size = New System.Drawing.Size(150, 25)
        Me.cmdSchemaProperties.StateCommon.Content.AdjacentGap = 15
        Me.cmdSchemaProperties.TabIndex = 174
        Me.cmdSchemaProperties.Values.Image = CType(resources.GetObject("cmdSchemaProperties.Values.Image"), System.Drawing.Image)
        Me.cmdSchemaProperties.Values.Text = "Schema Properties"
        '
        'picSchemaFolder
        '
        Me.picSchemaFolder.BackColor = System.Drawing.Color.Transparent
        Me.picSchemaFolder.Image = My.Resources.Resources.pin_green
        Me.picSchemaFolder.Location = New System.Drawing.Point(15, 85)
        Me.picSchemaFolder.Name = "picSchemaFolder"
        Me.picSchemaFolder.Size = New System.Drawing.Size(16, 16)
        Me.picSchemaFolder.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSchemaFolder.TabIndex = 177
        Me.picSchemaFolder.TabStop = False
        '
        'cmdBrowseTextfile
        '
        Me.cmdBrowseTextfile.AutoSize = True
        Me.cmdBrowseTextfile.Location = New System.Drawing.Point(749, 79)
        Me.cmdBrowseTextfile.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseTextfile.Name = "cmdBrowseTextfile"
        Me.cmdBrowseTextfile.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseTextfile.TabIndex = 173
        Me.cmdBrowseTextfile.Values.Image = CType(resources.GetObject("cmdBrowseTextfile.Values.Image"), System.Drawing.Image)
        Me.cmdBrowseTextfile.Values.Text = ""
        '
        'lblSchemaFolder
        '
        Me.lblSchemaFolder.Location = New System.Drawing.Point(34, 61)
        Me.lblSchemaFolder.Margin = New System.Windows.Forms.Padding(10, 5, 3, 3)
        Me.lblSchemaFolder.Name = "lblSchemaFolder"
        Me.lblSchemaFolder.Size = New System.Drawing.Size(95, 20)
        Me.lblSchemaFolder.TabIndex = 176
        Me.lblSchemaFolder.Values.Text = "Schema folder :"
        '
        'txtSchemaFolder
        '
        Me.txtSchemaFolder.Location = New System.Drawing.Point(37, 83)
        Me.txtSchemaFolder.Margin = New System.Windows.Forms.Padding(3, 15, 3, 3)
        Me.txtSchemaFolder.Name = "txtSchemaFolder"
        Me.txtSchemaFolder.Size = New System.Drawing.Size(706, 23)
        Me.txtSchemaFolder.TabIndex = 172
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(34, 10)
        Me.KryptonLabel5.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(46, 20)
        Me.KryptonLabel5.TabIndex = 173
        Me.KryptonLabel5.Values.Text = "Table :"
        '
        'cmbTextSchemaEntry
        '
        Me.cmbTextSchemaEntry.DropDownWidth = 300
        Me.cmbTextSchemaEntry.Location = New System.Drawing.Point(37, 32)
        Me.cmbTextSchemaEntry.Margin = New System.Windows.Forms.Padding(3, 15, 3, 3)
        Me.cmbTextSchemaEntry.Name = "cmbTextSchemaEntry"
        Me.cmbTextSchemaEntry.Size = New System.Drawing.Size(243, 21)
        Me.cmbTextSchemaEntry.TabIndex = 171
        '
        'pageXML
        '
        Me.pageXML.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageXML.Controls.Add(Me.chkXMLhorizontal)
        Me.pageXML.Controls.Add(Me.picXML)
        Me.pageXML.Controls.Add(Me.cmdBrowseXML)
        Me.pageXML.Controls.Add(Me.KryptonLabel8)
        Me.pageXML.Controls.Add(Me.txtXMLfile)
        Me.pageXML.Flags = 65534
        Me.pageXML.ImageSmall = CType(resources.GetObject("pageXML.ImageSmall"), System.Drawing.Image)
        Me.pageXML.LastVisibleSet = True
        Me.pageXML.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageXML.Name = "pageXML"
        Me.pageXML.Size = New System.Drawing.Size(789, 197)
        Me.pageXML.Text = "XML"
        Me.pageXML.ToolTipTitle = "Page ToolTip"
        Me.pageXML.UniqueName = "B40CFA8DF9C24BECFF83B550254A2031"
        '
        'chkXMLhorizontal
        '
        Me.chkXMLhorizontal.Checked = True
        Me.chkXMLhorizontal.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkXMLhorizontal.Location = New System.Drawing.Point(33, 59)
        Me.chkXMLhorizontal.Name = "chkXMLhorizontal"
        Me.chkXMLhorizontal.Size = New System.Drawing.Size(122, 20)
        Me.chkXMLhorizontal.TabIndex = 182
        Me.chkXMLhorizontal.Values.Text = "Horizontal Output"
        '
        'picXML
        '
        Me.picXML.BackColor = System.Drawing.Color.Transparent
        Me.picXML.Image = My.Resources.Resources.pin_green
        Me.picXML.Location = New System.Drawing.Point(11, 35)
        Me.picXML.Name = "picXML"
        Me.picXML.Size = New System.Drawing.Size(16, 16)
        Me.picXML.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picXML.TabIndex = 181
        Me.picXML.TabStop = False
        '
        'cmdBrowseXML
        '
        Me.cmdBrowseXML.AutoSize = True
        Me.cmdBrowseXML.Location = New System.Drawing.Point(753, 29)
        Me.cmdBrowseXML.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseXML.Name = "cmdBrowseXML"
        Me.cmdBrowseXML.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseXML.TabIndex = 179
        Me.cmdBrowseXML.Values.Image = CType(resources.GetObject("cmdBrowseXML.Values.Image"), System.Drawing.Image)
        Me.cmdBrowseXML.Values.Text = ""
        '
        'KryptonLabel8
        '
        Me.KryptonLabel8.Location = New System.Drawing.Point(30, 11)
        Me.KryptonLabel8.Margin = New System.Windows.Forms.Padding(10, 5, 3, 3)
        Me.KryptonLabel8.Name = "KryptonLabel8"
        Me.KryptonLabel8.Size = New System.Drawing.Size(60, 20)
        Me.KryptonLabel8.TabIndex = 180
        Me.KryptonLabel8.Values.Text = "XML file :"
        '
        'txtXMLfile
        '
        Me.txtXMLfile.Location = New System.Drawing.Point(33, 33)
        Me.txtXMLfile.Margin = New System.Windows.Forms.Padding(3, 15, 3, 3)
        Me.txtXMLfile.Name = "txtXMLfile"
        Me.txtXMLfile.Size = New System.Drawing.Size(714, 23)
        Me.txtXMLfile.TabIndex = 178
        '
        'pagePreset
        '
        Me.pagePreset.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pagePreset.Controls.Add(Me.panelPreset)
        Me.pagePreset.Controls.Add(Me.KryptonLabel20)
        Me.pagePreset.Controls.Add(Me.cmbHandle)
        Me.pagePreset.Controls.Add(Me.picHandle)
        Me.pagePreset.Flags = 65535
        Me.pagePreset.ImageSmall = CType(resources.GetObject("pagePreset.ImageSmall"), System.Drawing.Image)
        Me.pagePreset.LastVisibleSet = True
        Me.pagePreset.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pagePreset.Name = "pagePreset"
        Me.pagePreset.Size = New System.Drawing.Size(789, 197)
        Me.pagePreset.Text = "Preset Database"
        Me.pagePreset.ToolTipTitle = "Page ToolTip"
        Me.pagePreset.UniqueName = "3626CA8A59F74FEF3626CA8A59F74FEF"
        '
        'panelPreset
        '
        Me.panelPreset.Controls.Add(Me.lblDriver)
        Me.panelPreset.Controls.Add(Me.KryptonLabel23)
        Me.panelPreset.Controls.Add(Me.lblDescription)
        Me.panelPreset.Controls.Add(Me.KryptonLabel21)
        Me.panelPreset.Location = New System.Drawing.Point(12, 42)
        Me.panelPreset.Name = "panelPreset"
        Me.panelPreset.PanelBackStyle = CType(19, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.panelPreset.Size = New System.Drawing.Size(417, 97)
        Me.panelPreset.TabIndex = 121
        Me.panelPreset.Visible = False
        '
        'lblDriver
        '
        Me.lblDriver.Location = New System.Drawing.Point(109, 42)
        Me.lblDriver.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.lblDriver.Name = "lblDriver"
        Me.lblDriver.Size = New System.Drawing.Size(42, 20)
        Me.lblDriver.TabIndex = 124
        Me.lblDriver.Values.Text = "driver"
        '
        'KryptonLabel23
        '
        Me.KryptonLabel23.LabelStyle = CType(10, ComponentFactory.Krypton.Toolkit.LabelStyle)
        Me.KryptonLabel23.Location = New System.Drawing.Point(45, 39)
        Me.KryptonLabel23.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel23.Name = "KryptonLabel23"
        Me.KryptonLabel23.Size = New System.Drawing.Size(55, 26)
        Me.KryptonLabel23.TabIndex = 123
        Me.KryptonLabel23.Values.Text = "Driver :"
        '
        'lblDescription
        '
        Me.lblDescription.Location = New System.Drawing.Point(109, 16)
        Me.lblDescription.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(71, 20)
        Me.lblDescription.TabIndex = 122
        Me.lblDescription.Values.Text = "description"
        '
        'KryptonLabel21
        '
        Me.KryptonLabel21.LabelStyle = CType(10, ComponentFactory.Krypton.Toolkit.LabelStyle)
        Me.KryptonLabel21.Location = New System.Drawing.Point(18, 13)
        Me.KryptonLabel21.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel21.Name = "KryptonLabel21"
        Me.KryptonLabel21.Size = New System.Drawing.Size(86, 26)
        Me.KryptonLabel21.TabIndex = 121
        Me.KryptonLabel21.Values.Text = "Description :"
        '
        'KryptonLabel20
        '
        Me.KryptonLabel20.Location = New System.Drawing.Point(42, 16)
        Me.KryptonLabel20.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel20.Name = "KryptonLabel20"
        Me.KryptonLabel20.Size = New System.Drawing.Size(55, 20)
        Me.KryptonLabel20.TabIndex = 120
        Me.KryptonLabel20.Values.Text = "Handle :"
        '
        'cmbHandle
        '
        Me.cmbHandle.DropDownWidth = 300
        Me.cmbHandle.Location = New System.Drawing.Point(121, 15)
        Me.cmbHandle.Margin = New System.Windows.Forms.Padding(3, 15, 3, 3)
        Me.cmbHandle.Name = "cmbHandle"
        Me.cmbHandle.Size = New System.Drawing.Size(300, 21)
        Me.cmbHandle.Sorted = True
        Me.cmbHandle.TabIndex = 119
        '
        'picHandle
        '
        Me.picHandle.BackColor = System.Drawing.Color.Transparent
        Me.picHandle.Image = My.Resources.Resources.pin_green
        Me.picHandle.Location = New System.Drawing.Point(99, 18)
        Me.picHandle.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picHandle.Name = "picHandle"
        Me.picHandle.Size = New System.Drawing.Size(16, 16)
        Me.picHandle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picHandle.TabIndex = 118
        Me.picHandle.TabStop = False
        '
        'KryptonHeader1
        '
        Me.KryptonHeader1.Dock = System.Windows.Forms.DockStyle.Top
        Me.KryptonHeader1.HeaderStyle = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.KryptonHeader1.Location = New System.Drawing.Point(0, 0)
        Me.KryptonHeader1.Name = "KryptonHeader1"
        Me.KryptonHeader1.Size = New System.Drawing.Size(791, 22)
        Me.KryptonHeader1.TabIndex = 1
        Me.KryptonHeader1.Values.Description = "Only the selected driver will be used!"
        Me.KryptonHeader1.Values.Heading = "Database Driver"
        Me.KryptonHeader1.Values.Image = CType(resources.GetObject("KryptonHeader1.Values.Image"), System.Drawing.Image)
        '
        'pageQuery
        '
        Me.pageQuery.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageQuery.Controls.Add(Me.KryptonNavigator1)
        Me.pageQuery.Controls.Add(Me.KryptonHeader2)
        Me.pageQuery.Flags = 65535
        Me.pageQuery.ImageSmall = CType(resources.GetObject("pageQuery.ImageSmall"), System.Drawing.Image)
        Me.pageQuery.LastVisibleSet = True
        Me.pageQuery.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageQuery.Name = "pageQuery"
        Me.pageQuery.Size = New System.Drawing.Size(791, 256)
        Me.pageQuery.Text = "Query"
        Me.pageQuery.ToolTipTitle = "Page ToolTip"
        Me.pageQuery.UniqueName = "078D3CCFEB0346F5078D3CCFEB0346F5"
        '
        'KryptonNavigator1
        '
        Me.KryptonNavigator1.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.KryptonNavigator1.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.KryptonNavigator1.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.KryptonNavigator1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonNavigator1.Group.GroupBorderStyle = CType(24, ComponentFactory.Krypton.Toolkit.PaletteBorderStyle)
        Me.KryptonNavigator1.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.KryptonNavigator1.Header.HeaderVisiblePrimary = False
        Me.KryptonNavigator1.Header.HeaderVisibleSecondary = False
        Me.KryptonNavigator1.Location = New System.Drawing.Point(0, 22)
        Me.KryptonNavigator1.Name = "KryptonNavigator1"
        Me.KryptonNavigator1.NavigatorMode = CType(15, ComponentFactory.Krypton.Navigator.NavigatorMode)
        Me.KryptonNavigator1.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.navQuery})
        Me.KryptonNavigator1.SelectedIndex = 0
        Me.KryptonNavigator1.Size = New System.Drawing.Size(791, 234)
        Me.KryptonNavigator1.TabIndex = 0
        Me.KryptonNavigator1.Text = "KryptonNavigator1"
        '
        'navQuery
        '
        Me.navQuery.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.navQuery.Controls.Add(Me.picQuery)
        Me.navQuery.Controls.Add(Me.rtQuery)
        Me.navQuery.Flags = 65535
        Me.navQuery.LastVisibleSet = True
        Me.navQuery.MinimumSize = New System.Drawing.Size(50, 50)
        Me.navQuery.Name = "navQuery"
        Me.navQuery.Size = New System.Drawing.Size(787, 230)
        Me.navQuery.Text = "KryptonPage1"
        Me.navQuery.TextTitle = "Trigger Query - close query with ;"
        Me.navQuery.ToolTipTitle = "Page ToolTip"
        Me.navQuery.UniqueName = "22FC5792945642C622FC5792945642C6"
        '
        'picQuery
        '
        Me.picQuery.BackColor = System.Drawing.Color.Transparent
        Me.picQuery.Image = My.Resources.Resources.pin_green
        Me.picQuery.Location = New System.Drawing.Point(6, 6)
        Me.picQuery.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picQuery.Name = "picQuery"
        Me.picQuery.Size = New System.Drawing.Size(16, 16)
        Me.picQuery.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picQuery.TabIndex = 129
        Me.picQuery.TabStop = False
        '
        'rtQuery
        '
        Me.rtQuery.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtQuery.CurrentLineHighlightingVisible = True
        Me.rtQuery.Document = Document1
        Me.rtQuery.IndicatorMarginVisible = False
        Me.rtQuery.LineNumberMarginVisible = True
        Me.rtQuery.LineNumberMarginWidth = 30
        Me.rtQuery.Location = New System.Drawing.Point(26, 0)
        Me.rtQuery.Name = "rtQuery"
        Me.rtQuery.SelectionMarginWidth = 10
        Me.rtQuery.Size = New System.Drawing.Size(761, 230)
        Me.rtQuery.SplitType = CType(0, ActiproSoftware.SyntaxEditor.SyntaxEditorSplitType)
        Me.rtQuery.TabIndex = 0
        '
        'KryptonHeader2
        '
        Me.KryptonHeader2.Dock = System.Windows.Forms.DockStyle.Top
        Me.KryptonHeader2.HeaderStyle = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.KryptonHeader2.Location = New System.Drawing.Point(0, 0)
        Me.KryptonHeader2.Name = "KryptonHeader2"
        Me.KryptonHeader2.Size = New System.Drawing.Size(791, 22)
        Me.KryptonHeader2.TabIndex = 2
        Me.KryptonHeader2.Values.Description = "Close query with ;"
        Me.KryptonHeader2.Values.Heading = "Trigger Query"
        Me.KryptonHeader2.Values.Image = CType(resources.GetObject("KryptonHeader2.Values.Image"), System.Drawing.Image)
        '
        'pageTrigger
        '
        Me.pageTrigger.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageTrigger.Controls.Add(Me.panelColdata)
        Me.pageTrigger.Controls.Add(Me.panelNumrec)
        Me.pageTrigger.Controls.Add(Me.optColData)
        Me.pageTrigger.Controls.Add(Me.optNumrec)
        Me.pageTrigger.Flags = 65535
        Me.pageTrigger.ImageSmall = CType(resources.GetObject("pageTrigger.ImageSmall"), System.Drawing.Image)
        Me.pageTrigger.LastVisibleSet = True
        Me.pageTrigger.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageTrigger.Name = "pageTrigger"
        Me.pageTrigger.Size = New System.Drawing.Size(791, 254)
        Me.pageTrigger.Text = "Condition"
        Me.pageTrigger.ToolTipTitle = "Page ToolTip"
        Me.pageTrigger.UniqueName = "3B51BC54731344DA3B51BC54731344DA"
        '
        'panelColdata
        '
        Me.panelColdata.Controls.Add(Me.picColData)
        Me.panelColdata.Controls.Add(Me.picColName)
        Me.panelColdata.Controls.Add(Me.chkCheckAll)
        Me.panelColdata.Controls.Add(Me.KryptonLabel15)
        Me.panelColdata.Controls.Add(Me.txtColData)
        Me.panelColdata.Controls.Add(Me.KryptonLabel14)
        Me.panelColdata.Controls.Add(Me.txtColName)
        Me.panelColdata.Enabled = False
        Me.panelColdata.Location = New System.Drawing.Point(32, 104)
        Me.panelColdata.Name = "panelColdata"
        Me.panelColdata.PanelBackStyle = CType(19, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.panelColdata.Size = New System.Drawing.Size(398, 83)
        Me.panelColdata.TabIndex = 7
        '
        'picColData
        '
        Me.picColData.BackColor = System.Drawing.Color.Transparent
        Me.picColData.Image = My.Resources.Resources.pin_green
        Me.picColData.Location = New System.Drawing.Point(103, 38)
        Me.picColData.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picColData.Name = "picColData"
        Me.picColData.Size = New System.Drawing.Size(16, 16)
        Me.picColData.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picColData.TabIndex = 132
        Me.picColData.TabStop = False
        '
        'picColName
        '
        Me.picColName.BackColor = System.Drawing.Color.Transparent
        Me.picColName.Image = My.Resources.Resources.pin_green
        Me.picColName.Location = New System.Drawing.Point(103, 12)
        Me.picColName.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picColName.Name = "picColName"
        Me.picColName.Size = New System.Drawing.Size(16, 16)
        Me.picColName.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picColName.TabIndex = 131
        Me.picColName.TabStop = False
        '
        'chkCheckAll
        '
        Me.chkCheckAll.Location = New System.Drawing.Point(125, 60)
        Me.chkCheckAll.Name = "chkCheckAll"
        Me.chkCheckAll.Size = New System.Drawing.Size(121, 20)
        Me.chkCheckAll.TabIndex = 130
        Me.chkCheckAll.Values.Text = "Check All Records"
        '
        'KryptonLabel15
        '
        Me.KryptonLabel15.Location = New System.Drawing.Point(13, 36)
        Me.KryptonLabel15.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel15.Name = "KryptonLabel15"
        Me.KryptonLabel15.Size = New System.Drawing.Size(88, 20)
        Me.KryptonLabel15.TabIndex = 129
        Me.KryptonLabel15.Values.Text = "Column Data :"
        '
        'txtColData
        '
        Me.txtColData.Location = New System.Drawing.Point(125, 36)
        Me.txtColData.Margin = New System.Windows.Forms.Padding(3, 3, 15, 3)
        Me.txtColData.Name = "txtColData"
        Me.txtColData.Size = New System.Drawing.Size(238, 23)
        Me.txtColData.TabIndex = 128
        '
        'KryptonLabel14
        '
        Me.KryptonLabel14.Location = New System.Drawing.Point(6, 10)
        Me.KryptonLabel14.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel14.Name = "KryptonLabel14"
        Me.KryptonLabel14.Size = New System.Drawing.Size(95, 20)
        Me.KryptonLabel14.TabIndex = 127
        Me.KryptonLabel14.Values.Text = "Column Name :"
        '
        'txtColName
        '
        Me.txtColName.Location = New System.Drawing.Point(125, 10)
        Me.txtColName.Margin = New System.Windows.Forms.Padding(3, 10, 15, 3)
        Me.txtColName.Name = "txtColName"
        Me.txtColName.Size = New System.Drawing.Size(238, 23)
        Me.txtColName.TabIndex = 126
        '
        'panelNumrec
        '
        Me.panelNumrec.Controls.Add(Me.picNumrec)
        Me.panelNumrec.Controls.Add(Me.KryptonLabel13)
        Me.panelNumrec.Controls.Add(Me.txtNumrec)
        Me.panelNumrec.Controls.Add(Me.optLE)
        Me.panelNumrec.Controls.Add(Me.optGE)
        Me.panelNumrec.Controls.Add(Me.optEQ)
        Me.panelNumrec.Location = New System.Drawing.Point(32, 36)
        Me.panelNumrec.Name = "panelNumrec"
        Me.panelNumrec.PanelBackStyle = CType(19, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.panelNumrec.Size = New System.Drawing.Size(398, 34)
        Me.panelNumrec.TabIndex = 6
        '
        'picNumrec
        '
        Me.picNumrec.BackColor = System.Drawing.Color.Transparent
        Me.picNumrec.Image = My.Resources.Resources.pin_green
        Me.picNumrec.Location = New System.Drawing.Point(139, 12)
        Me.picNumrec.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picNumrec.Name = "picNumrec"
        Me.picNumrec.Size = New System.Drawing.Size(16, 16)
        Me.picNumrec.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picNumrec.TabIndex = 128
        Me.picNumrec.TabStop = False
        '
        'KryptonLabel13
        '
        Me.KryptonLabel13.Location = New System.Drawing.Point(272, 10)
        Me.KryptonLabel13.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel13.Name = "KryptonLabel13"
        Me.KryptonLabel13.Size = New System.Drawing.Size(58, 20)
        Me.KryptonLabel13.TabIndex = 127
        Me.KryptonLabel13.Values.Text = "record(s)"
        '
        'txtNumrec
        '
        Me.txtNumrec.Location = New System.Drawing.Point(161, 10)
        Me.txtNumrec.Margin = New System.Windows.Forms.Padding(3, 10, 15, 3)
        Me.txtNumrec.Name = "txtNumrec"
        Me.txtNumrec.Size = New System.Drawing.Size(109, 23)
        Me.txtNumrec.TabIndex = 125
        Me.txtNumrec.Text = "1"
        Me.txtNumrec.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'optLE
        '
        Me.optLE.Location = New System.Drawing.Point(92, 10)
        Me.optLE.Name = "optLE"
        Me.optLE.Size = New System.Drawing.Size(39, 20)
        Me.optLE.TabIndex = 2
        Me.optLE.Values.Text = "<="
        '
        'optGE
        '
        Me.optGE.Location = New System.Drawing.Point(47, 10)
        Me.optGE.Name = "optGE"
        Me.optGE.Size = New System.Drawing.Size(39, 20)
        Me.optGE.TabIndex = 1
        Me.optGE.Values.Text = ">="
        '
        'optEQ
        '
        Me.optEQ.Checked = True
        Me.optEQ.Location = New System.Drawing.Point(10, 10)
        Me.optEQ.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.optEQ.Name = "optEQ"
        Me.optEQ.Size = New System.Drawing.Size(31, 20)
        Me.optEQ.TabIndex = 0
        Me.optEQ.Values.Text = "="
        '
        'optColData
        '
        Me.optColData.Location = New System.Drawing.Point(15, 82)
        Me.optColData.Margin = New System.Windows.Forms.Padding(15, 15, 3, 3)
        Me.optColData.Name = "optColData"
        Me.optColData.Size = New System.Drawing.Size(141, 20)
        Me.optColData.TabIndex = 5
        Me.optColData.Values.Text = "Column contains data"
        '
        'optNumrec
        '
        Me.optNumrec.Checked = True
        Me.optNumrec.Location = New System.Drawing.Point(15, 14)
        Me.optNumrec.Margin = New System.Windows.Forms.Padding(15, 15, 3, 3)
        Me.optNumrec.Name = "optNumrec"
        Me.optNumrec.Size = New System.Drawing.Size(126, 20)
        Me.optNumrec.TabIndex = 4
        Me.optNumrec.Values.Text = "Number of records"
        '
        'pageOptions
        '
        Me.pageOptions.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageOptions.Controls.Add(Me.KryptonLabel17)
        Me.pageOptions.Controls.Add(Me.KryptonLabel19)
        Me.pageOptions.Controls.Add(Me.txtQueryTimeout)
        Me.pageOptions.Controls.Add(Me.picQueryTimeout)
        Me.pageOptions.Controls.Add(Me.KryptonLabel18)
        Me.pageOptions.Controls.Add(Me.KryptonLabel16)
        Me.pageOptions.Controls.Add(Me.txtConnectionTimeout)
        Me.pageOptions.Controls.Add(Me.picConnectionTimeout)
        Me.pageOptions.Flags = 65535
        Me.pageOptions.ImageSmall = CType(resources.GetObject("pageOptions.ImageSmall"), System.Drawing.Image)
        Me.pageOptions.LastVisibleSet = True
        Me.pageOptions.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageOptions.Name = "pageOptions"
        Me.pageOptions.Size = New System.Drawing.Size(791, 254)
        Me.pageOptions.Text = "Options"
        Me.pageOptions.ToolTipTitle = "Page ToolTip"
        Me.pageOptions.UniqueName = "D9B6250287D245A9D9B6250287D245A9"
        '
        'KryptonLabel17
        '
        Me.KryptonLabel17.Location = New System.Drawing.Point(283, 53)
        Me.KryptonLabel17.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel17.Name = "KryptonLabel17"
        Me.KryptonLabel17.Size = New System.Drawing.Size(31, 20)
        Me.KryptonLabel17.TabIndex = 134
        Me.KryptonLabel17.Values.Text = "sec."
        '
        'KryptonLabel19
        '
        Me.KryptonLabel19.Location = New System.Drawing.Point(50, 53)
        Me.KryptonLabel19.Margin = New System.Windows.Forms.Padding(15, 15, 3, 3)
        Me.KryptonLabel19.Name = "KryptonLabel19"
        Me.KryptonLabel19.Size = New System.Drawing.Size(98, 20)
        Me.KryptonLabel19.TabIndex = 133
        Me.KryptonLabel19.Values.Text = "Query Timeout :"
        '
        'txtQueryTimeout
        '
        Me.txtQueryTimeout.Location = New System.Drawing.Point(172, 53)
        Me.txtQueryTimeout.Margin = New System.Windows.Forms.Padding(3, 10, 15, 3)
        Me.txtQueryTimeout.Name = "txtQueryTimeout"
        Me.txtQueryTimeout.Size = New System.Drawing.Size(109, 23)
        Me.txtQueryTimeout.TabIndex = 132
        Me.txtQueryTimeout.Text = "300"
        Me.txtQueryTimeout.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'picQueryTimeout
        '
        Me.picQueryTimeout.BackColor = System.Drawing.Color.Transparent
        Me.picQueryTimeout.Image = My.Resources.Resources.pin_green
        Me.picQueryTimeout.Location = New System.Drawing.Point(150, 55)
        Me.picQueryTimeout.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.picQueryTimeout.Name = "picQueryTimeout"
        Me.picQueryTimeout.Size = New System.Drawing.Size(16, 16)
        Me.picQueryTimeout.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picQueryTimeout.TabIndex = 131
        Me.picQueryTimeout.TabStop = False
        '
        'KryptonLabel18
        '
        Me.KryptonLabel18.Location = New System.Drawing.Point(283, 20)
        Me.KryptonLabel18.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel18.Name = "KryptonLabel18"
        Me.KryptonLabel18.Size = New System.Drawing.Size(31, 20)
        Me.KryptonLabel18.TabIndex = 130
        Me.KryptonLabel18.Values.Text = "sec."
        '
        'KryptonLabel16
        '
        Me.KryptonLabel16.Location = New System.Drawing.Point(21, 20)
        Me.KryptonLabel16.Margin = New System.Windows.Forms.Padding(15, 15, 3, 3)
        Me.KryptonLabel16.Name = "KryptonLabel16"
        Me.KryptonLabel16.Size = New System.Drawing.Size(127, 20)
        Me.KryptonLabel16.TabIndex = 128
        Me.KryptonLabel16.Values.Text = "Connection Timeout :"
        '
        'txtConnectionTimeout
        '
        Me.txtConnectionTimeout.Location = New System.Drawing.Point(172, 20)
        Me.txtConnectionTimeout.Margin = New System.Windows.Forms.Padding(3, 10, 15, 3)
        Me.txtConnectionTimeout.Name = "txtConnectionTimeout"
        Me.txtConnectionTimeout.Size = New System.Drawing.Size(109, 23)
        Me.txtConnectionTimeout.TabIndex = 127
        Me.txtConnectionTimeout.Text = "30"
        Me.txtConnectionTimeout.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'picConnectionTimeout
        '
        Me.picConnectionTimeout.BackColor = System.Drawing.Color.Transparent
        Me.picConnectionTimeout.Image = My.Resources.Resources.pin_green
        Me.picConnectionTimeout.Location = New System.Drawing.Point(150, 22)
        Me.picConnectionTimeout.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.picConnectionTimeout.Name = "picConnectionTimeout"
        Me.picConnectionTimeout.Size = New System.Drawing.Size(16, 16)
        Me.picConnectionTimeout.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picConnectionTimeout.TabIndex = 126
        Me.picConnectionTimeout.TabStop = False
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = My.Resources.Resources.trigger_query_32
        Me.picIcon.Location = New System.Drawing.Point(5, 300)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 112
        Me.picIcon.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(72, 284)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 113
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Visible = False
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(43, 307)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(562, 25)
        Me.cmdOk.TabIndex = 102
        Me.cmdOk.Values.Text = "&Ok"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(611, 307)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 103
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.trigger_query_16
        Me.PictureBox1.Location = New System.Drawing.Point(50, 305)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 111
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'sbStatus
        '
        Me.sbStatus.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.sbStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtStatusInfo})
        Me.sbStatus.Location = New System.Drawing.Point(0, 335)
        Me.sbStatus.Name = "sbStatus"
        Me.sbStatus.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.sbStatus.Size = New System.Drawing.Size(805, 22)
        Me.sbStatus.SizingGrip = False
        Me.sbStatus.TabIndex = 116
        Me.sbStatus.Text = "StatusStrip1"
        '
        'txtStatusInfo
        '
        Me.txtStatusInfo.Name = "txtStatusInfo"
        Me.txtStatusInfo.Size = New System.Drawing.Size(98, 17)
        Me.txtStatusInfo.Text = "Configure trigger"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(508, 17)
        Me.ToolStripStatusLabel1.Spring = True
        Me.ToolStripStatusLabel1.Text = "Configure trigger"
        Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmTriggerSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(805, 357)
        Me.ControlBox = False
        Me.Controls.Add(Me.sbStatus)
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmTriggerSetup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Query Trigger Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.navMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navMain.ResumeLayout(False)
        CType(Me.pageDatabase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageDatabase.ResumeLayout(False)
        Me.pageDatabase.PerformLayout()
        CType(Me.navDatabase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navDatabase.ResumeLayout(False)
        CType(Me.pageDatabaseODBC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageDatabaseODBC.ResumeLayout(False)
        Me.pageDatabaseODBC.PerformLayout()
        CType(Me.picODBCdatabase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picODBCpassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picODBCusername, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbDSN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picODBCdsn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageDatabaseOLEDB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageDatabaseOLEDB.ResumeLayout(False)
        Me.pageDatabaseOLEDB.PerformLayout()
        CType(Me.picOLEDBconnectstring, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageDatabaseSQLserver, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageDatabaseSQLserver.ResumeLayout(False)
        Me.pageDatabaseSQLserver.PerformLayout()
        CType(Me.picSQLpassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSQLusername, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSQLcatalog, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSQLserver, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageDatabaseOracle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageDatabaseOracle.ResumeLayout(False)
        Me.pageDatabaseOracle.PerformLayout()
        CType(Me.picOraclePassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOracleUsername, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOracleDatasource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageDatabaseMYSQL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageDatabaseMYSQL.ResumeLayout(False)
        Me.pageDatabaseMYSQL.PerformLayout()
        CType(Me.picMysqlPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMysqlUsername, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMysqlDatabase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMysqlServer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageDatabaseMDB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageDatabaseMDB.ResumeLayout(False)
        Me.pageDatabaseMDB.PerformLayout()
        CType(Me.picMDB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageText, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageText.ResumeLayout(False)
        Me.pageText.PerformLayout()
        CType(Me.picSchemaFolder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbTextSchemaEntry, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageXML, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageXML.ResumeLayout(False)
        Me.pageXML.PerformLayout()
        CType(Me.picXML, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pagePreset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pagePreset.ResumeLayout(False)
        Me.pagePreset.PerformLayout()
        CType(Me.panelPreset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelPreset.ResumeLayout(False)
        Me.panelPreset.PerformLayout()
        CType(Me.cmbHandle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHandle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageQuery, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageQuery.ResumeLayout(False)
        Me.pageQuery.PerformLayout()
        CType(Me.KryptonNavigator1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonNavigator1.ResumeLayout(False)
        CType(Me.navQuery, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navQuery.ResumeLayout(False)
        Me.navQuery.PerformLayout()
        CType(Me.picQuery, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageTrigger, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageTrigger.ResumeLayout(False)
        Me.pageTrigger.PerformLayout()
        CType(Me.panelColdata, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelColdata.ResumeLayout(False)
        Me.panelColdata.PerformLayout()
        CType(Me.picColData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picColName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.panelNumrec, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelNumrec.ResumeLayout(False)
        Me.panelNumrec.PerformLayout()
        CType(Me.picNumrec, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageOptions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageOptions.ResumeLayout(False)
        Me.pageOptions.PerformLayout()
        CType(Me.picQueryTimeout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picConnectionTimeout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sbStatus.ResumeLayout(False)
        Me.sbStatus.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
