Partial Class frmDatabaseProperties
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDatabaseProperties))
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.KryptonGroup1 = New ComponentFactory.Krypton.Toolkit.KryptonGroup()
        Me.navProperties = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage1 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.cmdRecreateTracking = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.chkShared = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.picQueryTimeout = New System.Windows.Forms.PictureBox()
        Me.picConnectionTimeout = New System.Windows.Forms.PictureBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.sbInfo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cmdTest = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.navDatabase = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.pageDatabaseODBC = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.picODBCpwd = New System.Windows.Forms.PictureBox()
        Me.picODBCuid = New System.Windows.Forms.PictureBox()
        Me.picODBCdsn = New System.Windows.Forms.PictureBox()
        Me.picODBCdb = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtODBCdatabase = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtODBCpassword = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtODBCusername = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbDSN = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.pageDatabaseOLEDB = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.picOLEDB = New System.Windows.Forms.PictureBox()
        Me.KryptonLinkLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel()
        Me.KryptonLabel25 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel24 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtOLEDBconnectstring = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.pageDatabaseSQLserver = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.picSQLpassword = New System.Windows.Forms.PictureBox()
        Me.picSQLusername = New System.Windows.Forms.PictureBox()
        Me.picSQLdb = New System.Windows.Forms.PictureBox()
        Me.picSQLserver = New System.Windows.Forms.PictureBox()
        Me.chkSQLserverPersist = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkSQLserverUseLogon = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.lblSQLpassword = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtSQLpassword = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.lblSQLusername = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtSQLusername = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtSQLcatalog = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel9 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtSQLserver = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.pageDatabaseOracle = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.picORACLEpassword = New System.Windows.Forms.PictureBox()
        Me.picORACLEusername = New System.Windows.Forms.PictureBox()
        Me.picORACLEdatasource = New System.Windows.Forms.PictureBox()
        Me.chkOracleODP = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkOracleTrusted = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkMicrosoftOracleODBC = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.lblOraclePassword = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtOraclePassword = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.lblOracleUsername = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtOracleUsername = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel12 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtOracleDatasource = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.pageDatabaseMYSQL = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.picMYSQLpassword = New System.Windows.Forms.PictureBox()
        Me.picMYSQLusername = New System.Windows.Forms.PictureBox()
        Me.picMYSQLdatabase = New System.Windows.Forms.PictureBox()
        Me.picMYSQLserver = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel10 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtMysqlPassword = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel11 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtMysqlUsername = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel15 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtMysqlDatabase = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel20 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtMysqlServer = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.pageDatabaseMDB = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.picMDB = New System.Windows.Forms.PictureBox()
        Me.cmdBrowseMDB = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel13 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtMDB = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.pageDatabaseText = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.picSchemaFolder = New System.Windows.Forms.PictureBox()
        Me.cmdSchemaProperties = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdBrowseTextfile = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.lblSchemaFolder = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtSchemaFolder = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbTextSchemaEntry = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.pageDatabaseXML = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.picXMLfile = New System.Windows.Forms.PictureBox()
        Me.chkXMLhorizontal = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmdBrowseXML = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel8 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtXMLfile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel14 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtDescription = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel17 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtHandle = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtQueryTimeout = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel19 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtConnectionTimeout = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel18 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel16 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.FolderBrowserDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pageNotConfigured = New ComponentFactory.Krypton.Navigator.KryptonPage()
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.KryptonGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroup1.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonGroup1.Panel.SuspendLayout()
        Me.KryptonGroup1.SuspendLayout()
        CType(Me.navProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navProperties.SuspendLayout()
        CType(Me.KryptonPage1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage1.SuspendLayout()
        CType(Me.picQueryTimeout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picConnectionTimeout, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.navDatabase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navDatabase.SuspendLayout()
        CType(Me.pageDatabaseODBC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageDatabaseODBC.SuspendLayout()
        CType(Me.picODBCpwd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picODBCuid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picODBCdsn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picODBCdb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbDSN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageDatabaseOLEDB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageDatabaseOLEDB.SuspendLayout()
        CType(Me.picOLEDB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageDatabaseSQLserver, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageDatabaseSQLserver.SuspendLayout()
        CType(Me.picSQLpassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSQLusername, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSQLdb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSQLserver, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageDatabaseOracle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageDatabaseOracle.SuspendLayout()
        CType(Me.picORACLEpassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picORACLEusername, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picORACLEdatasource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageDatabaseMYSQL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageDatabaseMYSQL.SuspendLayout()
        CType(Me.picMYSQLpassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMYSQLusername, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMYSQLdatabase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMYSQLserver, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageDatabaseMDB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageDatabaseMDB.SuspendLayout()
        CType(Me.picMDB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageDatabaseText, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageDatabaseText.SuspendLayout()
        CType(Me.picSchemaFolder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbTextSchemaEntry, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageDatabaseXML, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageDatabaseXML.SuspendLayout()
        CType(Me.picXMLfile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageNotConfigured, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.KryptonGroup1)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.Size = New System.Drawing.Size(695, 448)
        Me.KryptonPanel.TabIndex = 0
        '
        'KryptonGroup1
        '
        Me.KryptonGroup1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonGroup1.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.HeaderSecondary
        Me.KryptonGroup1.Location = New System.Drawing.Point(0, 0)
        Me.KryptonGroup1.Name = "KryptonGroup1"
        '
        'KryptonGroup1.Panel
        '
        Me.KryptonGroup1.Panel.Controls.Add(Me.navProperties)
        Me.KryptonGroup1.Size = New System.Drawing.Size(695, 448)
        Me.KryptonGroup1.TabIndex = 0
        '
        'navProperties
        '
        '
        'navProperties.Button
        '
        Me.navProperties.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navProperties.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navProperties.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navProperties.Dock = System.Windows.Forms.DockStyle.Fill
        Me.navProperties.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.HeaderSecondary
        Me.navProperties.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.navProperties.Header.HeaderVisiblePrimary = False
        Me.navProperties.Header.HeaderVisibleSecondary = False
        Me.navProperties.Location = New System.Drawing.Point(0, 0)
        Me.navProperties.Margin = New System.Windows.Forms.Padding(10)
        Me.navProperties.Name = "navProperties"
        Me.navProperties.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.StackCheckButtonOnly
        Me.navProperties.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage1})
        Me.navProperties.SelectedIndex = 0
        Me.navProperties.Size = New System.Drawing.Size(691, 444)
        Me.navProperties.TabIndex = 2
        Me.navProperties.Text = "KryptonNavigator1"
        '
        'KryptonPage1
        '
        Me.KryptonPage1.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage1.Controls.Add(Me.cmdRecreateTracking)
        Me.KryptonPage1.Controls.Add(Me.chkShared)
        Me.KryptonPage1.Controls.Add(Me.picQueryTimeout)
        Me.KryptonPage1.Controls.Add(Me.picConnectionTimeout)
        Me.KryptonPage1.Controls.Add(Me.StatusStrip1)
        Me.KryptonPage1.Controls.Add(Me.cmdTest)
        Me.KryptonPage1.Controls.Add(Me.cmdCancel)
        Me.KryptonPage1.Controls.Add(Me.cmdOk)
        Me.KryptonPage1.Controls.Add(Me.navDatabase)
        Me.KryptonPage1.Controls.Add(Me.KryptonLabel14)
        Me.KryptonPage1.Controls.Add(Me.txtDescription)
        Me.KryptonPage1.Controls.Add(Me.KryptonLabel17)
        Me.KryptonPage1.Controls.Add(Me.KryptonLabel2)
        Me.KryptonPage1.Controls.Add(Me.txtHandle)
        Me.KryptonPage1.Controls.Add(Me.txtQueryTimeout)
        Me.KryptonPage1.Controls.Add(Me.KryptonLabel19)
        Me.KryptonPage1.Controls.Add(Me.txtConnectionTimeout)
        Me.KryptonPage1.Controls.Add(Me.KryptonLabel18)
        Me.KryptonPage1.Controls.Add(Me.KryptonLabel16)
        Me.KryptonPage1.Flags = 65535
        Me.KryptonPage1.LastVisibleSet = True
        Me.KryptonPage1.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage1.Name = "KryptonPage1"
        Me.KryptonPage1.Size = New System.Drawing.Size(687, 440)
        Me.KryptonPage1.Text = "KryptonPage1"
        Me.KryptonPage1.TextTitle = "Properties :"
        Me.KryptonPage1.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage1.UniqueName = "C965F262ED484C5DC965F262ED484C5D"
        '
        'cmdRecreateTracking
        '
        Me.cmdRecreateTracking.Location = New System.Drawing.Point(3, 99)
        Me.cmdRecreateTracking.Name = "cmdRecreateTracking"
        Me.cmdRecreateTracking.Size = New System.Drawing.Size(153, 25)
        Me.cmdRecreateTracking.TabIndex = 155
        Me.cmdRecreateTracking.Values.Image = CType(resources.GetObject("cmdRecreateTracking.Values.Image"), System.Drawing.Image)
        Me.cmdRecreateTracking.Values.Text = "Recreate WEB Tables"
        Me.cmdRecreateTracking.Visible = False
        '
        'chkShared
        '
        Me.chkShared.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.ItalicPanel
        Me.chkShared.Location = New System.Drawing.Point(143, 70)
        Me.chkShared.Name = "chkShared"
        Me.chkShared.Size = New System.Drawing.Size(66, 26)
        Me.chkShared.TabIndex = 3
        Me.chkShared.Values.Text = "Shared"
        '
        'picQueryTimeout
        '
        Me.picQueryTimeout.BackColor = System.Drawing.Color.Transparent
        Me.picQueryTimeout.Image = My.Resources.Resources.pin_green
        Me.picQueryTimeout.Location = New System.Drawing.Point(517, 98)
        Me.picQueryTimeout.Name = "picQueryTimeout"
        Me.picQueryTimeout.Size = New System.Drawing.Size(16, 16)
        Me.picQueryTimeout.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picQueryTimeout.TabIndex = 197
        Me.picQueryTimeout.TabStop = False
        '
        'picConnectionTimeout
        '
        Me.picConnectionTimeout.BackColor = System.Drawing.Color.Transparent
        Me.picConnectionTimeout.Image = My.Resources.Resources.pin_green
        Me.picConnectionTimeout.Location = New System.Drawing.Point(517, 71)
        Me.picConnectionTimeout.Name = "picConnectionTimeout"
        Me.picConnectionTimeout.Size = New System.Drawing.Size(16, 16)
        Me.picConnectionTimeout.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picConnectionTimeout.TabIndex = 196
        Me.picConnectionTimeout.TabStop = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sbInfo})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 418)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.StatusStrip1.Size = New System.Drawing.Size(687, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 154
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'sbInfo
        '
        Me.sbInfo.Name = "sbInfo"
        Me.sbInfo.Size = New System.Drawing.Size(672, 17)
        Me.sbInfo.Spring = True
        Me.sbInfo.Text = "Database Properties"
        Me.sbInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdTest
        '
        Me.cmdTest.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdTest.Location = New System.Drawing.Point(8, 332)
        Me.cmdTest.Name = "cmdTest"
        Me.cmdTest.Size = New System.Drawing.Size(671, 48)
        Me.cmdTest.StateCommon.Content.Image.ImageH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.cmdTest.StateCommon.Content.Padding = New System.Windows.Forms.Padding(20, -1, -1, -1)
        Me.cmdTest.StateCommon.Content.ShortText.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTest.TabIndex = 153
        Me.cmdTest.Values.Image = CType(resources.GetObject("cmdTest.Values.Image"), System.Drawing.Image)
        Me.cmdTest.Values.Text = "Test Connection"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(568, 386)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 152
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(8, 386)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(554, 25)
        Me.cmdOk.TabIndex = 151
        Me.cmdOk.Values.Text = "&Ok"
        '
        'navDatabase
        '
        Me.navDatabase.AllowPageReorder = False
        Me.navDatabase.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'navDatabase.Button
        '
        Me.navDatabase.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navDatabase.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navDatabase.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navDatabase.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.HeaderSecondary
        Me.navDatabase.Location = New System.Drawing.Point(3, 130)
        Me.navDatabase.Name = "navDatabase"
        Me.navDatabase.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.HeaderBarCheckButtonGroup
        Me.navDatabase.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.pageDatabaseODBC, Me.pageDatabaseOLEDB, Me.pageDatabaseSQLserver, Me.pageDatabaseOracle, Me.pageDatabaseMYSQL, Me.pageDatabaseMDB, Me.pageDatabaseText, Me.pageDatabaseXML, Me.pageNotConfigured})
        Me.navDatabase.SelectedIndex = 0
        Me.navDatabase.Size = New System.Drawing.Size(681, 196)
        Me.navDatabase.TabIndex = 150
        Me.navDatabase.Text = "KryptonNavigator1"
        '
        'pageDatabaseODBC
        '
        Me.pageDatabaseODBC.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageDatabaseODBC.Controls.Add(Me.picODBCpwd)
        Me.pageDatabaseODBC.Controls.Add(Me.picODBCuid)
        Me.pageDatabaseODBC.Controls.Add(Me.picODBCdsn)
        Me.pageDatabaseODBC.Controls.Add(Me.picODBCdb)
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
        Me.pageDatabaseODBC.Size = New System.Drawing.Size(677, 162)
        Me.pageDatabaseODBC.Text = "ODBC"
        Me.pageDatabaseODBC.ToolTipTitle = "Page ToolTip"
        Me.pageDatabaseODBC.UniqueName = "2DADB1E536F941752DADB1E536F94175"
        '
        'picODBCpwd
        '
        Me.picODBCpwd.BackColor = System.Drawing.Color.Transparent
        Me.picODBCpwd.Image = My.Resources.Resources.pin_green
        Me.picODBCpwd.Location = New System.Drawing.Point(79, 78)
        Me.picODBCpwd.Name = "picODBCpwd"
        Me.picODBCpwd.Size = New System.Drawing.Size(16, 16)
        Me.picODBCpwd.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picODBCpwd.TabIndex = 151
        Me.picODBCpwd.TabStop = False
        '
        'picODBCuid
        '
        Me.picODBCuid.BackColor = System.Drawing.Color.Transparent
        Me.picODBCuid.Image = My.Resources.Resources.pin_green
        Me.picODBCuid.Location = New System.Drawing.Point(79, 45)
        Me.picODBCuid.Name = "picODBCuid"
        Me.picODBCuid.Size = New System.Drawing.Size(16, 16)
        Me.picODBCuid.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picODBCuid.TabIndex = 150
        Me.picODBCuid.TabStop = False
        '
        'picODBCdsn
        '
        Me.picODBCdsn.BackColor = System.Drawing.Color.Transparent
        Me.picODBCdsn.Image = My.Resources.Resources.pin_green
        Me.picODBCdsn.Location = New System.Drawing.Point(79, 12)
        Me.picODBCdsn.Name = "picODBCdsn"
        Me.picODBCdsn.Size = New System.Drawing.Size(16, 16)
        Me.picODBCdsn.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picODBCdsn.TabIndex = 149
        Me.picODBCdsn.TabStop = False
        '
        'picODBCdb
        '
        Me.picODBCdb.BackColor = System.Drawing.Color.Transparent
        Me.picODBCdb.Image = My.Resources.Resources.pin_green
        Me.picODBCdb.Location = New System.Drawing.Point(79, 111)
        Me.picODBCdb.Name = "picODBCdb"
        Me.picODBCdb.Size = New System.Drawing.Size(16, 16)
        Me.picODBCdb.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picODBCdb.TabIndex = 148
        Me.picODBCdb.TabStop = False
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(9, 109)
        Me.KryptonLabel4.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(67, 20)
        Me.KryptonLabel4.TabIndex = 147
        Me.KryptonLabel4.Values.Text = "Database :"
        '
        'txtODBCdatabase
        '
        Me.txtODBCdatabase.Location = New System.Drawing.Point(101, 109)
        Me.txtODBCdatabase.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtODBCdatabase.Name = "txtODBCdatabase"
        Me.txtODBCdatabase.Size = New System.Drawing.Size(302, 23)
        Me.txtODBCdatabase.TabIndex = 146
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(8, 76)
        Me.KryptonLabel3.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(68, 20)
        Me.KryptonLabel3.TabIndex = 145
        Me.KryptonLabel3.Values.Text = "Password :"
        '
        'txtODBCpassword
        '
        Me.txtODBCpassword.Location = New System.Drawing.Point(101, 76)
        Me.txtODBCpassword.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtODBCpassword.Name = "txtODBCpassword"
        Me.txtODBCpassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtODBCpassword.Size = New System.Drawing.Size(302, 23)
        Me.txtODBCpassword.TabIndex = 144
        Me.txtODBCpassword.UseSystemPasswordChar = True
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(5, 43)
        Me.KryptonLabel1.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(71, 20)
        Me.KryptonLabel1.TabIndex = 143
        Me.KryptonLabel1.Values.Text = "Username :"
        '
        'txtODBCusername
        '
        Me.txtODBCusername.Location = New System.Drawing.Point(101, 43)
        Me.txtODBCusername.Margin = New System.Windows.Forms.Padding(3, 10, 15, 3)
        Me.txtODBCusername.Name = "txtODBCusername"
        Me.txtODBCusername.Size = New System.Drawing.Size(302, 23)
        Me.txtODBCusername.TabIndex = 142
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(35, 10)
        Me.KryptonLabel5.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(41, 20)
        Me.KryptonLabel5.TabIndex = 141
        Me.KryptonLabel5.Values.Text = "DSN :"
        '
        'cmbDSN
        '
        Me.cmbDSN.DropDownWidth = 300
        Me.cmbDSN.Location = New System.Drawing.Point(101, 9)
        Me.cmbDSN.Margin = New System.Windows.Forms.Padding(3, 15, 3, 3)
        Me.cmbDSN.Name = "cmbDSN"
        Me.cmbDSN.Size = New System.Drawing.Size(302, 21)
        Me.cmbDSN.Sorted = True
        Me.cmbDSN.TabIndex = 140
        '
        'pageDatabaseOLEDB
        '
        Me.pageDatabaseOLEDB.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageDatabaseOLEDB.Controls.Add(Me.picOLEDB)
        Me.pageDatabaseOLEDB.Controls.Add(Me.KryptonLinkLabel1)
        Me.pageDatabaseOLEDB.Controls.Add(Me.KryptonLabel25)
        Me.pageDatabaseOLEDB.Controls.Add(Me.KryptonLabel24)
        Me.pageDatabaseOLEDB.Controls.Add(Me.txtOLEDBconnectstring)
        Me.pageDatabaseOLEDB.Flags = 65534
        Me.pageDatabaseOLEDB.ImageSmall = CType(resources.GetObject("pageDatabaseOLEDB.ImageSmall"), System.Drawing.Image)
        Me.pageDatabaseOLEDB.LastVisibleSet = True
        Me.pageDatabaseOLEDB.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageDatabaseOLEDB.Name = "pageDatabaseOLEDB"
        Me.pageDatabaseOLEDB.Size = New System.Drawing.Size(677, 162)
        Me.pageDatabaseOLEDB.Text = "OLEDB"
        Me.pageDatabaseOLEDB.ToolTipTitle = "Page ToolTip"
        Me.pageDatabaseOLEDB.UniqueName = "92A15DA8EAC0495C3D9A45C2F3B6D5B0"
        '
        'picOLEDB
        '
        Me.picOLEDB.BackColor = System.Drawing.Color.Transparent
        Me.picOLEDB.Image = My.Resources.Resources.pin_green
        Me.picOLEDB.Location = New System.Drawing.Point(6, 35)
        Me.picOLEDB.Name = "picOLEDB"
        Me.picOLEDB.Size = New System.Drawing.Size(16, 16)
        Me.picOLEDB.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picOLEDB.TabIndex = 189
        Me.picOLEDB.TabStop = False
        '
        'KryptonLinkLabel1
        '
        Me.KryptonLinkLabel1.LinkBehavior = ComponentFactory.Krypton.Toolkit.KryptonLinkBehavior.HoverUnderline
        Me.KryptonLinkLabel1.Location = New System.Drawing.Point(466, 13)
        Me.KryptonLinkLabel1.Name = "KryptonLinkLabel1"
        Me.KryptonLinkLabel1.Size = New System.Drawing.Size(198, 20)
        Me.KryptonLinkLabel1.TabIndex = 187
        Me.KryptonLinkLabel1.Values.Text = "http://www.connectionstrings.com"
        '
        'KryptonLabel25
        '
        Me.KryptonLabel25.Location = New System.Drawing.Point(272, 13)
        Me.KryptonLabel25.Name = "KryptonLabel25"
        Me.KryptonLabel25.Size = New System.Drawing.Size(205, 20)
        Me.KryptonLabel25.TabIndex = 188
        Me.KryptonLabel25.Values.Text = "for more info on connectstrings see"
        '
        'KryptonLabel24
        '
        Me.KryptonLabel24.Location = New System.Drawing.Point(25, 13)
        Me.KryptonLabel24.Margin = New System.Windows.Forms.Padding(10, 5, 3, 3)
        Me.KryptonLabel24.Name = "KryptonLabel24"
        Me.KryptonLabel24.Size = New System.Drawing.Size(93, 20)
        Me.KryptonLabel24.TabIndex = 171
        Me.KryptonLabel24.Values.Text = "Connectstring :"
        '
        'txtOLEDBconnectstring
        '
        Me.txtOLEDBconnectstring.Location = New System.Drawing.Point(28, 35)
        Me.txtOLEDBconnectstring.Margin = New System.Windows.Forms.Padding(3, 15, 3, 3)
        Me.txtOLEDBconnectstring.Multiline = True
        Me.txtOLEDBconnectstring.Name = "txtOLEDBconnectstring"
        Me.txtOLEDBconnectstring.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtOLEDBconnectstring.Size = New System.Drawing.Size(629, 109)
        Me.txtOLEDBconnectstring.TabIndex = 170
        '
        'pageDatabaseSQLserver
        '
        Me.pageDatabaseSQLserver.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageDatabaseSQLserver.Controls.Add(Me.picSQLpassword)
        Me.pageDatabaseSQLserver.Controls.Add(Me.picSQLusername)
        Me.pageDatabaseSQLserver.Controls.Add(Me.picSQLdb)
        Me.pageDatabaseSQLserver.Controls.Add(Me.picSQLserver)
        Me.pageDatabaseSQLserver.Controls.Add(Me.chkSQLserverPersist)
        Me.pageDatabaseSQLserver.Controls.Add(Me.chkSQLserverUseLogon)
        Me.pageDatabaseSQLserver.Controls.Add(Me.lblSQLpassword)
        Me.pageDatabaseSQLserver.Controls.Add(Me.txtSQLpassword)
        Me.pageDatabaseSQLserver.Controls.Add(Me.lblSQLusername)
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
        Me.pageDatabaseSQLserver.Size = New System.Drawing.Size(677, 162)
        Me.pageDatabaseSQLserver.Text = "SQLserver"
        Me.pageDatabaseSQLserver.ToolTipTitle = "Page ToolTip"
        Me.pageDatabaseSQLserver.UniqueName = "03CB4F1E8E8D41B203CB4F1E8E8D41B2"
        '
        'picSQLpassword
        '
        Me.picSQLpassword.BackColor = System.Drawing.Color.Transparent
        Me.picSQLpassword.Image = My.Resources.Resources.pin_green
        Me.picSQLpassword.Location = New System.Drawing.Point(82, 111)
        Me.picSQLpassword.Name = "picSQLpassword"
        Me.picSQLpassword.Size = New System.Drawing.Size(16, 16)
        Me.picSQLpassword.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSQLpassword.TabIndex = 193
        Me.picSQLpassword.TabStop = False
        '
        'picSQLusername
        '
        Me.picSQLusername.BackColor = System.Drawing.Color.Transparent
        Me.picSQLusername.Image = My.Resources.Resources.pin_green
        Me.picSQLusername.Location = New System.Drawing.Point(82, 78)
        Me.picSQLusername.Name = "picSQLusername"
        Me.picSQLusername.Size = New System.Drawing.Size(16, 16)
        Me.picSQLusername.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSQLusername.TabIndex = 192
        Me.picSQLusername.TabStop = False
        '
        'picSQLdb
        '
        Me.picSQLdb.BackColor = System.Drawing.Color.Transparent
        Me.picSQLdb.Image = My.Resources.Resources.pin_green
        Me.picSQLdb.Location = New System.Drawing.Point(82, 45)
        Me.picSQLdb.Name = "picSQLdb"
        Me.picSQLdb.Size = New System.Drawing.Size(16, 16)
        Me.picSQLdb.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSQLdb.TabIndex = 191
        Me.picSQLdb.TabStop = False
        '
        'picSQLserver
        '
        Me.picSQLserver.BackColor = System.Drawing.Color.Transparent
        Me.picSQLserver.Image = My.Resources.Resources.pin_green
        Me.picSQLserver.Location = New System.Drawing.Point(82, 12)
        Me.picSQLserver.Name = "picSQLserver"
        Me.picSQLserver.Size = New System.Drawing.Size(16, 16)
        Me.picSQLserver.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSQLserver.TabIndex = 190
        Me.picSQLserver.TabStop = False
        '
        'chkSQLserverPersist
        '
        Me.chkSQLserverPersist.Location = New System.Drawing.Point(236, 135)
        Me.chkSQLserverPersist.Name = "chkSQLserverPersist"
        Me.chkSQLserverPersist.Size = New System.Drawing.Size(130, 20)
        Me.chkSQLserverPersist.TabIndex = 165
        Me.chkSQLserverPersist.Values.Text = "Persist Security Info"
        '
        'chkSQLserverUseLogon
        '
        Me.chkSQLserverUseLogon.Checked = True
        Me.chkSQLserverUseLogon.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSQLserverUseLogon.Location = New System.Drawing.Point(104, 135)
        Me.chkSQLserverUseLogon.Name = "chkSQLserverUseLogon"
        Me.chkSQLserverUseLogon.Size = New System.Drawing.Size(130, 20)
        Me.chkSQLserverUseLogon.TabIndex = 164
        Me.chkSQLserverUseLogon.Values.Text = "Trusted Connection"
        '
        'lblSQLpassword
        '
        Me.lblSQLpassword.Enabled = False
        Me.lblSQLpassword.Location = New System.Drawing.Point(11, 109)
        Me.lblSQLpassword.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.lblSQLpassword.Name = "lblSQLpassword"
        Me.lblSQLpassword.Size = New System.Drawing.Size(68, 20)
        Me.lblSQLpassword.TabIndex = 163
        Me.lblSQLpassword.Values.Text = "Password :"
        '
        'txtSQLpassword
        '
        Me.txtSQLpassword.Enabled = False
        Me.txtSQLpassword.Location = New System.Drawing.Point(104, 109)
        Me.txtSQLpassword.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtSQLpassword.Name = "txtSQLpassword"
        Me.txtSQLpassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtSQLpassword.Size = New System.Drawing.Size(299, 23)
        Me.txtSQLpassword.TabIndex = 162
        Me.txtSQLpassword.UseSystemPasswordChar = True
        '
        'lblSQLusername
        '
        Me.lblSQLusername.Enabled = False
        Me.lblSQLusername.Location = New System.Drawing.Point(8, 76)
        Me.lblSQLusername.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.lblSQLusername.Name = "lblSQLusername"
        Me.lblSQLusername.Size = New System.Drawing.Size(71, 20)
        Me.lblSQLusername.TabIndex = 161
        Me.lblSQLusername.Values.Text = "Username :"
        '
        'txtSQLusername
        '
        Me.txtSQLusername.Enabled = False
        Me.txtSQLusername.Location = New System.Drawing.Point(104, 76)
        Me.txtSQLusername.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtSQLusername.Name = "txtSQLusername"
        Me.txtSQLusername.Size = New System.Drawing.Size(299, 23)
        Me.txtSQLusername.TabIndex = 160
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(12, 43)
        Me.KryptonLabel7.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(67, 20)
        Me.KryptonLabel7.TabIndex = 159
        Me.KryptonLabel7.Values.Text = "Database :"
        '
        'txtSQLcatalog
        '
        Me.txtSQLcatalog.Location = New System.Drawing.Point(104, 43)
        Me.txtSQLcatalog.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtSQLcatalog.Name = "txtSQLcatalog"
        Me.txtSQLcatalog.Size = New System.Drawing.Size(299, 23)
        Me.txtSQLcatalog.TabIndex = 158
        '
        'KryptonLabel9
        '
        Me.KryptonLabel9.Location = New System.Drawing.Point(28, 10)
        Me.KryptonLabel9.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel9.Name = "KryptonLabel9"
        Me.KryptonLabel9.Size = New System.Drawing.Size(51, 20)
        Me.KryptonLabel9.TabIndex = 157
        Me.KryptonLabel9.Values.Text = "Server :"
        '
        'txtSQLserver
        '
        Me.txtSQLserver.Location = New System.Drawing.Point(104, 10)
        Me.txtSQLserver.Margin = New System.Windows.Forms.Padding(3, 15, 15, 3)
        Me.txtSQLserver.Name = "txtSQLserver"
        Me.txtSQLserver.Size = New System.Drawing.Size(299, 23)
        Me.txtSQLserver.TabIndex = 156
        '
        'pageDatabaseOracle
        '
        Me.pageDatabaseOracle.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageDatabaseOracle.Controls.Add(Me.picORACLEpassword)
        Me.pageDatabaseOracle.Controls.Add(Me.picORACLEusername)
        Me.pageDatabaseOracle.Controls.Add(Me.picORACLEdatasource)
        Me.pageDatabaseOracle.Controls.Add(Me.chkOracleODP)
        Me.pageDatabaseOracle.Controls.Add(Me.chkOracleTrusted)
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
        Me.pageDatabaseOracle.Size = New System.Drawing.Size(677, 162)
        Me.pageDatabaseOracle.Text = "Oracle"
        Me.pageDatabaseOracle.ToolTipTitle = "Page ToolTip"
        Me.pageDatabaseOracle.UniqueName = "D203F783C5E443DCD203F783C5E443DC"
        '
        'picORACLEpassword
        '
        Me.picORACLEpassword.BackColor = System.Drawing.Color.Transparent
        Me.picORACLEpassword.Image = My.Resources.Resources.pin_green
        Me.picORACLEpassword.Location = New System.Drawing.Point(97, 78)
        Me.picORACLEpassword.Name = "picORACLEpassword"
        Me.picORACLEpassword.Size = New System.Drawing.Size(16, 16)
        Me.picORACLEpassword.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picORACLEpassword.TabIndex = 193
        Me.picORACLEpassword.TabStop = False
        '
        'picORACLEusername
        '
        Me.picORACLEusername.BackColor = System.Drawing.Color.Transparent
        Me.picORACLEusername.Image = My.Resources.Resources.pin_green
        Me.picORACLEusername.Location = New System.Drawing.Point(97, 45)
        Me.picORACLEusername.Name = "picORACLEusername"
        Me.picORACLEusername.Size = New System.Drawing.Size(16, 16)
        Me.picORACLEusername.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picORACLEusername.TabIndex = 192
        Me.picORACLEusername.TabStop = False
        '
        'picORACLEdatasource
        '
        Me.picORACLEdatasource.BackColor = System.Drawing.Color.Transparent
        Me.picORACLEdatasource.Image = My.Resources.Resources.pin_green
        Me.picORACLEdatasource.Location = New System.Drawing.Point(97, 12)
        Me.picORACLEdatasource.Name = "picORACLEdatasource"
        Me.picORACLEdatasource.Size = New System.Drawing.Size(16, 16)
        Me.picORACLEdatasource.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picORACLEdatasource.TabIndex = 191
        Me.picORACLEdatasource.TabStop = False
        '
        'chkOracleODP
        '
        Me.chkOracleODP.Checked = True
        Me.chkOracleODP.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkOracleODP.Location = New System.Drawing.Point(260, 128)
        Me.chkOracleODP.Name = "chkOracleODP"
        Me.chkOracleODP.Size = New System.Drawing.Size(160, 20)
        Me.chkOracleODP.TabIndex = 173
        Me.chkOracleODP.Values.Text = "Use Oracle Data Provider"
        '
        'chkOracleTrusted
        '
        Me.chkOracleTrusted.Enabled = False
        Me.chkOracleTrusted.Location = New System.Drawing.Point(119, 102)
        Me.chkOracleTrusted.Name = "chkOracleTrusted"
        Me.chkOracleTrusted.Size = New System.Drawing.Size(130, 20)
        Me.chkOracleTrusted.TabIndex = 171
        Me.chkOracleTrusted.Values.Text = "Trusted Connection"
        '
        'chkMicrosoftOracleODBC
        '
        Me.chkMicrosoftOracleODBC.Location = New System.Drawing.Point(119, 128)
        Me.chkMicrosoftOracleODBC.Name = "chkMicrosoftOracleODBC"
        Me.chkMicrosoftOracleODBC.Size = New System.Drawing.Size(135, 20)
        Me.chkMicrosoftOracleODBC.TabIndex = 172
        Me.chkMicrosoftOracleODBC.Values.Text = "Use Microsoft Driver"
        '
        'lblOraclePassword
        '
        Me.lblOraclePassword.Location = New System.Drawing.Point(26, 76)
        Me.lblOraclePassword.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.lblOraclePassword.Name = "lblOraclePassword"
        Me.lblOraclePassword.Size = New System.Drawing.Size(68, 20)
        Me.lblOraclePassword.TabIndex = 169
        Me.lblOraclePassword.Values.Text = "Password :"
        '
        'txtOraclePassword
        '
        Me.txtOraclePassword.Location = New System.Drawing.Point(119, 76)
        Me.txtOraclePassword.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtOraclePassword.Name = "txtOraclePassword"
        Me.txtOraclePassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtOraclePassword.Size = New System.Drawing.Size(284, 23)
        Me.txtOraclePassword.TabIndex = 168
        Me.txtOraclePassword.UseSystemPasswordChar = True
        '
        'lblOracleUsername
        '
        Me.lblOracleUsername.Location = New System.Drawing.Point(23, 43)
        Me.lblOracleUsername.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.lblOracleUsername.Name = "lblOracleUsername"
        Me.lblOracleUsername.Size = New System.Drawing.Size(71, 20)
        Me.lblOracleUsername.TabIndex = 167
        Me.lblOracleUsername.Values.Text = "Username :"
        '
        'txtOracleUsername
        '
        Me.txtOracleUsername.Location = New System.Drawing.Point(119, 43)
        Me.txtOracleUsername.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtOracleUsername.Name = "txtOracleUsername"
        Me.txtOracleUsername.Size = New System.Drawing.Size(284, 23)
        Me.txtOracleUsername.TabIndex = 166
        '
        'KryptonLabel12
        '
        Me.KryptonLabel12.Location = New System.Drawing.Point(11, 10)
        Me.KryptonLabel12.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel12.Name = "KryptonLabel12"
        Me.KryptonLabel12.Size = New System.Drawing.Size(83, 20)
        Me.KryptonLabel12.TabIndex = 165
        Me.KryptonLabel12.Values.Text = "Data Source :"
        '
        'txtOracleDatasource
        '
        Me.txtOracleDatasource.Location = New System.Drawing.Point(119, 10)
        Me.txtOracleDatasource.Margin = New System.Windows.Forms.Padding(3, 15, 15, 3)
        Me.txtOracleDatasource.Name = "txtOracleDatasource"
        Me.txtOracleDatasource.Size = New System.Drawing.Size(284, 23)
        Me.txtOracleDatasource.TabIndex = 164
        '
        'pageDatabaseMYSQL
        '
        Me.pageDatabaseMYSQL.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageDatabaseMYSQL.Controls.Add(Me.picMYSQLpassword)
        Me.pageDatabaseMYSQL.Controls.Add(Me.picMYSQLusername)
        Me.pageDatabaseMYSQL.Controls.Add(Me.picMYSQLdatabase)
        Me.pageDatabaseMYSQL.Controls.Add(Me.picMYSQLserver)
        Me.pageDatabaseMYSQL.Controls.Add(Me.KryptonLabel10)
        Me.pageDatabaseMYSQL.Controls.Add(Me.txtMysqlPassword)
        Me.pageDatabaseMYSQL.Controls.Add(Me.KryptonLabel11)
        Me.pageDatabaseMYSQL.Controls.Add(Me.txtMysqlUsername)
        Me.pageDatabaseMYSQL.Controls.Add(Me.KryptonLabel15)
        Me.pageDatabaseMYSQL.Controls.Add(Me.txtMysqlDatabase)
        Me.pageDatabaseMYSQL.Controls.Add(Me.KryptonLabel20)
        Me.pageDatabaseMYSQL.Controls.Add(Me.txtMysqlServer)
        Me.pageDatabaseMYSQL.Flags = 65534
        Me.pageDatabaseMYSQL.ImageSmall = CType(resources.GetObject("pageDatabaseMYSQL.ImageSmall"), System.Drawing.Image)
        Me.pageDatabaseMYSQL.LastVisibleSet = True
        Me.pageDatabaseMYSQL.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageDatabaseMYSQL.Name = "pageDatabaseMYSQL"
        Me.pageDatabaseMYSQL.Size = New System.Drawing.Size(677, 162)
        Me.pageDatabaseMYSQL.Text = "MySQL"
        Me.pageDatabaseMYSQL.ToolTipTitle = "Page ToolTip"
        Me.pageDatabaseMYSQL.UniqueName = "6A46CC497CB047BA85A314404EDB0931"
        '
        'picMYSQLpassword
        '
        Me.picMYSQLpassword.BackColor = System.Drawing.Color.Transparent
        Me.picMYSQLpassword.Image = My.Resources.Resources.pin_green
        Me.picMYSQLpassword.Location = New System.Drawing.Point(82, 111)
        Me.picMYSQLpassword.Name = "picMYSQLpassword"
        Me.picMYSQLpassword.Size = New System.Drawing.Size(16, 16)
        Me.picMYSQLpassword.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMYSQLpassword.TabIndex = 195
        Me.picMYSQLpassword.TabStop = False
        '
        'picMYSQLusername
        '
        Me.picMYSQLusername.BackColor = System.Drawing.Color.Transparent
        Me.picMYSQLusername.Image = My.Resources.Resources.pin_green
        Me.picMYSQLusername.Location = New System.Drawing.Point(82, 78)
        Me.picMYSQLusername.Name = "picMYSQLusername"
        Me.picMYSQLusername.Size = New System.Drawing.Size(16, 16)
        Me.picMYSQLusername.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMYSQLusername.TabIndex = 194
        Me.picMYSQLusername.TabStop = False
        '
        'picMYSQLdatabase
        '
        Me.picMYSQLdatabase.BackColor = System.Drawing.Color.Transparent
        Me.picMYSQLdatabase.Image = My.Resources.Resources.pin_green
        Me.picMYSQLdatabase.Location = New System.Drawing.Point(82, 45)
        Me.picMYSQLdatabase.Name = "picMYSQLdatabase"
        Me.picMYSQLdatabase.Size = New System.Drawing.Size(16, 16)
        Me.picMYSQLdatabase.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMYSQLdatabase.TabIndex = 193
        Me.picMYSQLdatabase.TabStop = False
        '
        'picMYSQLserver
        '
        Me.picMYSQLserver.BackColor = System.Drawing.Color.Transparent
        Me.picMYSQLserver.Image = My.Resources.Resources.pin_green
        Me.picMYSQLserver.Location = New System.Drawing.Point(82, 12)
        Me.picMYSQLserver.Name = "picMYSQLserver"
        Me.picMYSQLserver.Size = New System.Drawing.Size(16, 16)
        Me.picMYSQLserver.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMYSQLserver.TabIndex = 192
        Me.picMYSQLserver.TabStop = False
        '
        'KryptonLabel10
        '
        Me.KryptonLabel10.Location = New System.Drawing.Point(11, 109)
        Me.KryptonLabel10.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel10.Name = "KryptonLabel10"
        Me.KryptonLabel10.Size = New System.Drawing.Size(68, 20)
        Me.KryptonLabel10.TabIndex = 171
        Me.KryptonLabel10.Values.Text = "Password :"
        '
        'txtMysqlPassword
        '
        Me.txtMysqlPassword.Location = New System.Drawing.Point(104, 109)
        Me.txtMysqlPassword.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtMysqlPassword.Name = "txtMysqlPassword"
        Me.txtMysqlPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtMysqlPassword.Size = New System.Drawing.Size(299, 23)
        Me.txtMysqlPassword.TabIndex = 170
        Me.txtMysqlPassword.UseSystemPasswordChar = True
        '
        'KryptonLabel11
        '
        Me.KryptonLabel11.Location = New System.Drawing.Point(8, 76)
        Me.KryptonLabel11.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel11.Name = "KryptonLabel11"
        Me.KryptonLabel11.Size = New System.Drawing.Size(71, 20)
        Me.KryptonLabel11.TabIndex = 169
        Me.KryptonLabel11.Values.Text = "Username :"
        '
        'txtMysqlUsername
        '
        Me.txtMysqlUsername.Location = New System.Drawing.Point(104, 76)
        Me.txtMysqlUsername.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtMysqlUsername.Name = "txtMysqlUsername"
        Me.txtMysqlUsername.Size = New System.Drawing.Size(299, 23)
        Me.txtMysqlUsername.TabIndex = 168
        '
        'KryptonLabel15
        '
        Me.KryptonLabel15.Location = New System.Drawing.Point(12, 43)
        Me.KryptonLabel15.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel15.Name = "KryptonLabel15"
        Me.KryptonLabel15.Size = New System.Drawing.Size(67, 20)
        Me.KryptonLabel15.TabIndex = 167
        Me.KryptonLabel15.Values.Text = "Database :"
        '
        'txtMysqlDatabase
        '
        Me.txtMysqlDatabase.Location = New System.Drawing.Point(104, 43)
        Me.txtMysqlDatabase.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtMysqlDatabase.Name = "txtMysqlDatabase"
        Me.txtMysqlDatabase.Size = New System.Drawing.Size(299, 23)
        Me.txtMysqlDatabase.TabIndex = 166
        '
        'KryptonLabel20
        '
        Me.KryptonLabel20.Location = New System.Drawing.Point(28, 10)
        Me.KryptonLabel20.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel20.Name = "KryptonLabel20"
        Me.KryptonLabel20.Size = New System.Drawing.Size(51, 20)
        Me.KryptonLabel20.TabIndex = 165
        Me.KryptonLabel20.Values.Text = "Server :"
        '
        'txtMysqlServer
        '
        Me.txtMysqlServer.Location = New System.Drawing.Point(104, 10)
        Me.txtMysqlServer.Margin = New System.Windows.Forms.Padding(3, 15, 15, 3)
        Me.txtMysqlServer.Name = "txtMysqlServer"
        Me.txtMysqlServer.Size = New System.Drawing.Size(299, 23)
        Me.txtMysqlServer.TabIndex = 164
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
        Me.pageDatabaseMDB.Size = New System.Drawing.Size(677, 162)
        Me.pageDatabaseMDB.Text = "MS-Access"
        Me.pageDatabaseMDB.ToolTipTitle = "Page ToolTip"
        Me.pageDatabaseMDB.UniqueName = "049003B24D80476D049003B24D80476D"
        '
        'picMDB
        '
        Me.picMDB.BackColor = System.Drawing.Color.Transparent
        Me.picMDB.Image = My.Resources.Resources.pin_green
        Me.picMDB.Location = New System.Drawing.Point(10, 39)
        Me.picMDB.Name = "picMDB"
        Me.picMDB.Size = New System.Drawing.Size(16, 16)
        Me.picMDB.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMDB.TabIndex = 193
        Me.picMDB.TabStop = False
        '
        'cmdBrowseMDB
        '
        Me.cmdBrowseMDB.AutoSize = True
        Me.cmdBrowseMDB.Location = New System.Drawing.Point(639, 33)
        Me.cmdBrowseMDB.Margin = New System.Windows.Forms.Padding(3, 3, 15, 3)
        Me.cmdBrowseMDB.Name = "cmdBrowseMDB"
        Me.cmdBrowseMDB.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseMDB.TabIndex = 162
        Me.cmdBrowseMDB.Values.Image = CType(resources.GetObject("cmdBrowseMDB.Values.Image"), System.Drawing.Image)
        Me.cmdBrowseMDB.Values.Text = ""
        '
        'KryptonLabel13
        '
        Me.KryptonLabel13.Location = New System.Drawing.Point(29, 15)
        Me.KryptonLabel13.Margin = New System.Windows.Forms.Padding(10, 5, 3, 3)
        Me.KryptonLabel13.Name = "KryptonLabel13"
        Me.KryptonLabel13.Size = New System.Drawing.Size(43, 20)
        Me.KryptonLabel13.TabIndex = 161
        Me.KryptonLabel13.Values.Text = "MDB :"
        '
        'txtMDB
        '
        Me.txtMDB.Location = New System.Drawing.Point(32, 37)
        Me.txtMDB.Margin = New System.Windows.Forms.Padding(3, 15, 3, 3)
        Me.txtMDB.Name = "txtMDB"
        Me.txtMDB.Size = New System.Drawing.Size(601, 23)
        Me.txtMDB.TabIndex = 160
        '
        'pageDatabaseText
        '
        Me.pageDatabaseText.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageDatabaseText.Controls.Add(Me.picSchemaFolder)
        Me.pageDatabaseText.Controls.Add(Me.cmdSchemaProperties)
        Me.pageDatabaseText.Controls.Add(Me.cmdBrowseTextfile)
        Me.pageDatabaseText.Controls.Add(Me.lblSchemaFolder)
        Me.pageDatabaseText.Controls.Add(Me.txtSchemaFolder)
        Me.pageDatabaseText.Controls.Add(Me.KryptonLabel6)
        Me.pageDatabaseText.Controls.Add(Me.cmbTextSchemaEntry)
        Me.pageDatabaseText.Flags = 65534
        Me.pageDatabaseText.ImageSmall = CType(resources.GetObject("pageDatabaseText.ImageSmall"), System.Drawing.Image)
        Me.pageDatabaseText.LastVisibleSet = True
        Me.pageDatabaseText.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageDatabaseText.Name = "pageDatabaseText"
        Me.pageDatabaseText.Size = New System.Drawing.Size(677, 162)
        Me.pageDatabaseText.Text = "Text"
        Me.pageDatabaseText.TextDescription = "Text Driver"
        Me.pageDatabaseText.ToolTipTitle = "Page ToolTip"
        Me.pageDatabaseText.UniqueName = "E271A61E49674257378476A8F7B6E3FD"
        '
        'picSchemaFolder
        '
        Me.picSchemaFolder.BackColor = System.Drawing.Color.Transparent
        Me.picSchemaFolder.Image = My.Resources.Resources.pin_green
        Me.picSchemaFolder.Location = New System.Drawing.Point(8, 85)
        Me.picSchemaFolder.Name = "picSchemaFolder"
        Me.picSchemaFolder.Size = New System.Drawing.Size(16, 16)
        Me.picSchemaFolder.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSchemaFolder.TabIndex = 194
        Me.picSchemaFolder.TabStop = False
        '
        'cmdSchemaProperties
        '
        Me.cmdSchemaProperties.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSchemaProperties.Location = New System.Drawing.Point(519, 127)
        Me.cmdSchemaProperties.Name = "cmdSchemaProperties"
        Me.cmdSchemaProperties.Size = New System.Drawing.Size(150, 25)
        Me.cmdSchemaProperties.StateCommon.Content.AdjacentGap = 15
        Me.cmdSchemaProperties.TabIndex = 146
        Me.cmdSchemaProperties.Values.Image = My.Resources.Resources.prefs_16xp
        Me.cmdSchemaProperties.Values.Text = "Schema Properties"
        '
        'cmdBrowseTextfile
        '
        Me.cmdBrowseTextfile.AutoSize = True
        Me.cmdBrowseTextfile.Location = New System.Drawing.Point(644, 79)
        Me.cmdBrowseTextfile.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseTextfile.Name = "cmdBrowseTextfile"
        Me.cmdBrowseTextfile.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseTextfile.TabIndex = 144
        Me.cmdBrowseTextfile.Values.Image = CType(resources.GetObject("cmdBrowseTextfile.Values.Image"), System.Drawing.Image)
        Me.cmdBrowseTextfile.Values.Text = ""
        '
        'lblSchemaFolder
        '
        Me.lblSchemaFolder.Location = New System.Drawing.Point(25, 61)
        Me.lblSchemaFolder.Margin = New System.Windows.Forms.Padding(10, 5, 3, 3)
        Me.lblSchemaFolder.Name = "lblSchemaFolder"
        Me.lblSchemaFolder.Size = New System.Drawing.Size(95, 20)
        Me.lblSchemaFolder.TabIndex = 172
        Me.lblSchemaFolder.Values.Text = "Schema folder :"
        '
        'txtSchemaFolder
        '
        Me.txtSchemaFolder.Location = New System.Drawing.Point(30, 83)
        Me.txtSchemaFolder.Margin = New System.Windows.Forms.Padding(3, 15, 3, 3)
        Me.txtSchemaFolder.Name = "txtSchemaFolder"
        Me.txtSchemaFolder.Size = New System.Drawing.Size(608, 23)
        Me.txtSchemaFolder.TabIndex = 143
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.Location = New System.Drawing.Point(25, 10)
        Me.KryptonLabel6.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(46, 20)
        Me.KryptonLabel6.TabIndex = 143
        Me.KryptonLabel6.Values.Text = "Table :"
        '
        'cmbTextSchemaEntry
        '
        Me.cmbTextSchemaEntry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTextSchemaEntry.DropDownWidth = 300
        Me.cmbTextSchemaEntry.Location = New System.Drawing.Point(30, 32)
        Me.cmbTextSchemaEntry.Margin = New System.Windows.Forms.Padding(3, 15, 3, 3)
        Me.cmbTextSchemaEntry.Name = "cmbTextSchemaEntry"
        Me.cmbTextSchemaEntry.Size = New System.Drawing.Size(275, 21)
        Me.cmbTextSchemaEntry.TabIndex = 142
        '
        'pageDatabaseXML
        '
        Me.pageDatabaseXML.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageDatabaseXML.Controls.Add(Me.picXMLfile)
        Me.pageDatabaseXML.Controls.Add(Me.chkXMLhorizontal)
        Me.pageDatabaseXML.Controls.Add(Me.cmdBrowseXML)
        Me.pageDatabaseXML.Controls.Add(Me.KryptonLabel8)
        Me.pageDatabaseXML.Controls.Add(Me.txtXMLfile)
        Me.pageDatabaseXML.Flags = 65534
        Me.pageDatabaseXML.ImageSmall = CType(resources.GetObject("pageDatabaseXML.ImageSmall"), System.Drawing.Image)
        Me.pageDatabaseXML.LastVisibleSet = True
        Me.pageDatabaseXML.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageDatabaseXML.Name = "pageDatabaseXML"
        Me.pageDatabaseXML.Size = New System.Drawing.Size(677, 162)
        Me.pageDatabaseXML.Text = "XML"
        Me.pageDatabaseXML.ToolTipTitle = "Page ToolTip"
        Me.pageDatabaseXML.UniqueName = "5440A5D9004149BA7CA03896724A0FEE"
        '
        'picXMLfile
        '
        Me.picXMLfile.BackColor = System.Drawing.Color.Transparent
        Me.picXMLfile.Image = My.Resources.Resources.pin_green
        Me.picXMLfile.Location = New System.Drawing.Point(10, 39)
        Me.picXMLfile.Name = "picXMLfile"
        Me.picXMLfile.Size = New System.Drawing.Size(16, 16)
        Me.picXMLfile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picXMLfile.TabIndex = 195
        Me.picXMLfile.TabStop = False
        '
        'chkXMLhorizontal
        '
        Me.chkXMLhorizontal.Checked = True
        Me.chkXMLhorizontal.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkXMLhorizontal.Location = New System.Drawing.Point(32, 63)
        Me.chkXMLhorizontal.Name = "chkXMLhorizontal"
        Me.chkXMLhorizontal.Size = New System.Drawing.Size(122, 20)
        Me.chkXMLhorizontal.TabIndex = 176
        Me.chkXMLhorizontal.Values.Text = "Horizontal Output"
        '
        'cmdBrowseXML
        '
        Me.cmdBrowseXML.AutoSize = True
        Me.cmdBrowseXML.Location = New System.Drawing.Point(642, 33)
        Me.cmdBrowseXML.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseXML.Name = "cmdBrowseXML"
        Me.cmdBrowseXML.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseXML.TabIndex = 174
        Me.cmdBrowseXML.Values.Image = CType(resources.GetObject("cmdBrowseXML.Values.Image"), System.Drawing.Image)
        Me.cmdBrowseXML.Values.Text = ""
        '
        'KryptonLabel8
        '
        Me.KryptonLabel8.Location = New System.Drawing.Point(27, 15)
        Me.KryptonLabel8.Margin = New System.Windows.Forms.Padding(10, 5, 3, 3)
        Me.KryptonLabel8.Name = "KryptonLabel8"
        Me.KryptonLabel8.Size = New System.Drawing.Size(60, 20)
        Me.KryptonLabel8.TabIndex = 175
        Me.KryptonLabel8.Values.Text = "XML file :"
        '
        'txtXMLfile
        '
        Me.txtXMLfile.Location = New System.Drawing.Point(32, 37)
        Me.txtXMLfile.Margin = New System.Windows.Forms.Padding(3, 15, 3, 3)
        Me.txtXMLfile.Name = "txtXMLfile"
        Me.txtXMLfile.Size = New System.Drawing.Size(604, 23)
        Me.txtXMLfile.TabIndex = 173
        '
        'KryptonLabel14
        '
        Me.KryptonLabel14.Location = New System.Drawing.Point(61, 42)
        Me.KryptonLabel14.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel14.Name = "KryptonLabel14"
        Me.KryptonLabel14.Size = New System.Drawing.Size(79, 20)
        Me.KryptonLabel14.TabIndex = 149
        Me.KryptonLabel14.Values.Text = "Description :"
        '
        'txtDescription
        '
        Me.txtDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescription.Location = New System.Drawing.Point(143, 42)
        Me.txtDescription.Margin = New System.Windows.Forms.Padding(3, 10, 15, 5)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(448, 23)
        Me.txtDescription.TabIndex = 2
        '
        'KryptonLabel17
        '
        Me.KryptonLabel17.Location = New System.Drawing.Point(593, 96)
        Me.KryptonLabel17.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel17.Name = "KryptonLabel17"
        Me.KryptonLabel17.Size = New System.Drawing.Size(31, 20)
        Me.KryptonLabel17.TabIndex = 147
        Me.KryptonLabel17.Values.Text = "sec."
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(43, 15)
        Me.KryptonLabel2.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(97, 20)
        Me.KryptonLabel2.TabIndex = 141
        Me.KryptonLabel2.Values.Text = "Name (handle) :"
        '
        'txtHandle
        '
        Me.txtHandle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtHandle.Location = New System.Drawing.Point(143, 15)
        Me.txtHandle.Margin = New System.Windows.Forms.Padding(3, 10, 15, 5)
        Me.txtHandle.Name = "txtHandle"
        Me.txtHandle.Size = New System.Drawing.Size(448, 23)
        Me.txtHandle.TabIndex = 1
        '
        'txtQueryTimeout
        '
        Me.txtQueryTimeout.Location = New System.Drawing.Point(539, 96)
        Me.txtQueryTimeout.Margin = New System.Windows.Forms.Padding(3, 10, 15, 3)
        Me.txtQueryTimeout.Name = "txtQueryTimeout"
        Me.txtQueryTimeout.Size = New System.Drawing.Size(52, 23)
        Me.txtQueryTimeout.TabIndex = 5
        Me.txtQueryTimeout.Text = "300"
        Me.txtQueryTimeout.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'KryptonLabel19
        '
        Me.KryptonLabel19.Location = New System.Drawing.Point(416, 96)
        Me.KryptonLabel19.Margin = New System.Windows.Forms.Padding(15, 15, 3, 3)
        Me.KryptonLabel19.Name = "KryptonLabel19"
        Me.KryptonLabel19.Size = New System.Drawing.Size(98, 20)
        Me.KryptonLabel19.TabIndex = 146
        Me.KryptonLabel19.Values.Text = "Query Timeout :"
        '
        'txtConnectionTimeout
        '
        Me.txtConnectionTimeout.Location = New System.Drawing.Point(539, 69)
        Me.txtConnectionTimeout.Margin = New System.Windows.Forms.Padding(3, 10, 15, 3)
        Me.txtConnectionTimeout.Name = "txtConnectionTimeout"
        Me.txtConnectionTimeout.Size = New System.Drawing.Size(52, 23)
        Me.txtConnectionTimeout.TabIndex = 4
        Me.txtConnectionTimeout.Text = "30"
        Me.txtConnectionTimeout.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'KryptonLabel18
        '
        Me.KryptonLabel18.Location = New System.Drawing.Point(593, 69)
        Me.KryptonLabel18.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel18.Name = "KryptonLabel18"
        Me.KryptonLabel18.Size = New System.Drawing.Size(31, 20)
        Me.KryptonLabel18.TabIndex = 144
        Me.KryptonLabel18.Values.Text = "sec."
        '
        'KryptonLabel16
        '
        Me.KryptonLabel16.Location = New System.Drawing.Point(387, 69)
        Me.KryptonLabel16.Margin = New System.Windows.Forms.Padding(15, 15, 3, 3)
        Me.KryptonLabel16.Name = "KryptonLabel16"
        Me.KryptonLabel16.Size = New System.Drawing.Size(127, 20)
        Me.KryptonLabel16.TabIndex = 143
        Me.KryptonLabel16.Values.Text = "Connection Timeout :"
        '
        'pageNotConfigured
        '
        Me.pageNotConfigured.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageNotConfigured.Flags = 65534
        Me.pageNotConfigured.LastVisibleSet = True
        Me.pageNotConfigured.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageNotConfigured.Name = "pageNotConfigured"
        Me.pageNotConfigured.Size = New System.Drawing.Size(677, 162)
        Me.pageNotConfigured.Text = "[not configured]"
        Me.pageNotConfigured.ToolTipTitle = "Page ToolTip"
        Me.pageNotConfigured.UniqueName = "58991B3AEA2B4E24C299E510903F38EB"
        '
        'frmDatabaseProperties
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(695, 448)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmDatabaseProperties"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Preset Database Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        CType(Me.KryptonGroup1.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroup1.Panel.ResumeLayout(False)
        CType(Me.KryptonGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroup1.ResumeLayout(False)
        CType(Me.navProperties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navProperties.ResumeLayout(False)
        CType(Me.KryptonPage1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage1.ResumeLayout(False)
        Me.KryptonPage1.PerformLayout()
        CType(Me.picQueryTimeout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picConnectionTimeout, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.navDatabase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navDatabase.ResumeLayout(False)
        CType(Me.pageDatabaseODBC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageDatabaseODBC.ResumeLayout(False)
        Me.pageDatabaseODBC.PerformLayout()
        CType(Me.picODBCpwd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picODBCuid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picODBCdsn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picODBCdb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbDSN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageDatabaseOLEDB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageDatabaseOLEDB.ResumeLayout(False)
        Me.pageDatabaseOLEDB.PerformLayout()
        CType(Me.picOLEDB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageDatabaseSQLserver, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageDatabaseSQLserver.ResumeLayout(False)
        Me.pageDatabaseSQLserver.PerformLayout()
        CType(Me.picSQLpassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSQLusername, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSQLdb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSQLserver, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageDatabaseOracle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageDatabaseOracle.ResumeLayout(False)
        Me.pageDatabaseOracle.PerformLayout()
        CType(Me.picORACLEpassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picORACLEusername, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picORACLEdatasource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageDatabaseMYSQL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageDatabaseMYSQL.ResumeLayout(False)
        Me.pageDatabaseMYSQL.PerformLayout()
        CType(Me.picMYSQLpassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMYSQLusername, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMYSQLdatabase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMYSQLserver, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.picXMLfile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageNotConfigured, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
