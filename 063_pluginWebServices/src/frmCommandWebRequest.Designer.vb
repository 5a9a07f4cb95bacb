<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandWebRequest
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommandWebRequest))
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.navMain = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.pageParams = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.gridParams = New ComponentFactory.Krypton.Toolkit.KryptonDataGridView()
        Me.colParamKey = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colParamValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.KryptonHeader1 = New ComponentFactory.Krypton.Toolkit.KryptonHeader()
        Me.pageAuthorization = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.optAuthBasic = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optAuthNoAuth = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.KryptonHeader5 = New ComponentFactory.Krypton.Toolkit.KryptonHeader()
        Me.panelBasicAuth = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtAuthPassword = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picAuthPassword = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtAuthUsername = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picAuthUsername = New System.Windows.Forms.PictureBox()
        Me.pageHeaders = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.gridHeaders = New ComponentFactory.Krypton.Toolkit.KryptonDataGridView()
        Me.colHeaderKey = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colHeadersValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.KryptonHeader2 = New ComponentFactory.Krypton.Toolkit.KryptonHeader()
        Me.pageContent = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.KryptonHeader4 = New ComponentFactory.Krypton.Toolkit.KryptonHeader()
        Me.cmdZoomBody = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtBody = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picBody = New System.Windows.Forms.PictureBox()
        Me.cmdBrowseBodyFile = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtBodyFile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picBodyFile = New System.Windows.Forms.PictureBox()
        Me.pageOutput = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.chkOutput2Variable = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkOutput2File = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonHeader6 = New ComponentFactory.Krypton.Toolkit.KryptonHeader()
        Me.panelOutputFile = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.cmbEncoding = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel10 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picEncoding = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picOutputFile = New System.Windows.Forms.PictureBox()
        Me.cmdBrowseOutputFile = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.txtOutputFile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.panelOutputVariable = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.cmbVarName = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel8 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.pageSettings = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.chkFollowRedirects = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonHeader3 = New ComponentFactory.Krypton.Toolkit.KryptonHeader()
        Me.chkSSL = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmbMethod = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtURL = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picMethod = New System.Windows.Forms.PictureBox()
        Me.picURL = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.navMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navMain.SuspendLayout()
        CType(Me.pageParams, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageParams.SuspendLayout()
        CType(Me.gridParams, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageAuthorization, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageAuthorization.SuspendLayout()
        CType(Me.panelBasicAuth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelBasicAuth.SuspendLayout()
        CType(Me.picAuthPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAuthUsername, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageHeaders, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageHeaders.SuspendLayout()
        CType(Me.gridHeaders, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageContent.SuspendLayout()
        CType(Me.picBody, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBodyFile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageOutput, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageOutput.SuspendLayout()
        CType(Me.panelOutputFile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelOutputFile.SuspendLayout()
        CType(Me.cmbEncoding, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEncoding, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOutputFile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.panelOutputVariable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelOutputVariable.SuspendLayout()
        CType(Me.cmbVarName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageSettings, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageSettings.SuspendLayout()
        CType(Me.cmbMethod, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMethod, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picURL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.navMain)
        Me.KryptonPanel.Controls.Add(Me.cmbMethod)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel4)
        Me.KryptonPanel.Controls.Add(Me.txtURL)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel.Controls.Add(Me.picMethod)
        Me.KryptonPanel.Controls.Add(Me.picURL)
        Me.KryptonPanel.Controls.Add(Me.PictureBox1)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.KryptonPanel.Size = New System.Drawing.Size(648, 455)
        Me.KryptonPanel.TabIndex = 0
        '
        'navMain
        '
        Me.navMain.AllowPageReorder = False
        Me.navMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.navMain.Bar.ItemSizing = ComponentFactory.Krypton.Navigator.BarItemSizing.SameWidthAndHeight
        Me.navMain.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navMain.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navMain.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navMain.Location = New System.Drawing.Point(12, 63)
        Me.navMain.Name = "navMain"
        Me.navMain.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.pageParams, Me.pageAuthorization, Me.pageHeaders, Me.pageContent, Me.pageOutput, Me.pageSettings})
        Me.navMain.SelectedIndex = 0
        Me.navMain.Size = New System.Drawing.Size(624, 342)
        Me.navMain.TabIndex = 184
        Me.navMain.Text = "KryptonNavigator1"
        '
        'pageParams
        '
        Me.pageParams.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageParams.Controls.Add(Me.gridParams)
        Me.pageParams.Controls.Add(Me.KryptonHeader1)
        Me.pageParams.Flags = 65534
        Me.pageParams.LastVisibleSet = True
        Me.pageParams.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageParams.Name = "pageParams"
        Me.pageParams.Size = New System.Drawing.Size(622, 315)
        Me.pageParams.Text = "Params"
        Me.pageParams.ToolTipTitle = "Page ToolTip"
        Me.pageParams.UniqueName = "7FDA620DEB284A05F2B20A5D10D290DA"
        '
        'gridParams
        '
        Me.gridParams.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colParamKey, Me.colParamValue})
        Me.gridParams.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridParams.Location = New System.Drawing.Point(0, 22)
        Me.gridParams.Name = "gridParams"
        Me.gridParams.Size = New System.Drawing.Size(622, 293)
        Me.gridParams.TabIndex = 7
        '
        'colParamKey
        '
        Me.colParamKey.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colParamKey.HeaderText = "Key"
        Me.colParamKey.MinimumWidth = 100
        Me.colParamKey.Name = "colParamKey"
        '
        'colParamValue
        '
        Me.colParamValue.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colParamValue.HeaderText = "Value"
        Me.colParamValue.Name = "colParamValue"
        '
        'KryptonHeader1
        '
        Me.KryptonHeader1.Dock = System.Windows.Forms.DockStyle.Top
        Me.KryptonHeader1.HeaderStyle = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.KryptonHeader1.Location = New System.Drawing.Point(0, 0)
        Me.KryptonHeader1.Name = "KryptonHeader1"
        Me.KryptonHeader1.Size = New System.Drawing.Size(622, 22)
        Me.KryptonHeader1.TabIndex = 0
        Me.KryptonHeader1.Values.Description = ""
        Me.KryptonHeader1.Values.Heading = "Parameters"
        Me.KryptonHeader1.Values.Image = Nothing
        '
        'pageAuthorization
        '
        Me.pageAuthorization.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageAuthorization.Controls.Add(Me.optAuthBasic)
        Me.pageAuthorization.Controls.Add(Me.optAuthNoAuth)
        Me.pageAuthorization.Controls.Add(Me.KryptonHeader5)
        Me.pageAuthorization.Controls.Add(Me.panelBasicAuth)
        Me.pageAuthorization.Flags = 65534
        Me.pageAuthorization.LastVisibleSet = True
        Me.pageAuthorization.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageAuthorization.Name = "pageAuthorization"
        Me.pageAuthorization.Size = New System.Drawing.Size(622, 315)
        Me.pageAuthorization.Text = "Authorization"
        Me.pageAuthorization.ToolTipTitle = "Page ToolTip"
        Me.pageAuthorization.UniqueName = "82346FB20C284D206482AEDD5ECA09BA"
        '
        'optAuthBasic
        '
        Me.optAuthBasic.LabelStyle = CType(10, ComponentFactory.Krypton.Toolkit.LabelStyle)
        Me.optAuthBasic.Location = New System.Drawing.Point(28, 78)
        Me.optAuthBasic.Name = "optAuthBasic"
        Me.optAuthBasic.Size = New System.Drawing.Size(144, 26)
        Me.optAuthBasic.TabIndex = 4
        Me.optAuthBasic.Values.Text = "Basic Authentication"
        '
        'optAuthNoAuth
        '
        Me.optAuthNoAuth.Checked = True
        Me.optAuthNoAuth.LabelStyle = CType(10, ComponentFactory.Krypton.Toolkit.LabelStyle)
        Me.optAuthNoAuth.Location = New System.Drawing.Point(28, 39)
        Me.optAuthNoAuth.Name = "optAuthNoAuth"
        Me.optAuthNoAuth.Size = New System.Drawing.Size(132, 26)
        Me.optAuthNoAuth.TabIndex = 3
        Me.optAuthNoAuth.Values.Text = "No Authentication"
        '
        'KryptonHeader5
        '
        Me.KryptonHeader5.Dock = System.Windows.Forms.DockStyle.Top
        Me.KryptonHeader5.HeaderStyle = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.KryptonHeader5.Location = New System.Drawing.Point(0, 0)
        Me.KryptonHeader5.Name = "KryptonHeader5"
        Me.KryptonHeader5.Size = New System.Drawing.Size(622, 22)
        Me.KryptonHeader5.TabIndex = 2
        Me.KryptonHeader5.Values.Description = ""
        Me.KryptonHeader5.Values.Heading = "Authorization"
        Me.KryptonHeader5.Values.Image = Nothing
        '
        'panelBasicAuth
        '
        Me.panelBasicAuth.Controls.Add(Me.KryptonLabel5)
        Me.panelBasicAuth.Controls.Add(Me.txtAuthPassword)
        Me.panelBasicAuth.Controls.Add(Me.picAuthPassword)
        Me.panelBasicAuth.Controls.Add(Me.KryptonLabel3)
        Me.panelBasicAuth.Controls.Add(Me.txtAuthUsername)
        Me.panelBasicAuth.Controls.Add(Me.picAuthUsername)
        Me.panelBasicAuth.Enabled = False
        Me.panelBasicAuth.Location = New System.Drawing.Point(32, 78)
        Me.panelBasicAuth.Name = "panelBasicAuth"
        Me.panelBasicAuth.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.panelBasicAuth.Size = New System.Drawing.Size(311, 140)
        Me.panelBasicAuth.TabIndex = 5
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(39, 82)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(68, 20)
        Me.KryptonLabel5.TabIndex = 185
        Me.KryptonLabel5.Values.Text = "Password :"
        '
        'txtAuthPassword
        '
        Me.txtAuthPassword.Location = New System.Drawing.Point(43, 103)
        Me.txtAuthPassword.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtAuthPassword.Name = "txtAuthPassword"
        Me.txtAuthPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtAuthPassword.Size = New System.Drawing.Size(251, 23)
        Me.txtAuthPassword.TabIndex = 183
        Me.txtAuthPassword.UseSystemPasswordChar = True
        '
        'picAuthPassword
        '
        Me.picAuthPassword.BackColor = System.Drawing.Color.Transparent
        Me.picAuthPassword.Image = My.Resources.Resources.pin_blue
        Me.picAuthPassword.Location = New System.Drawing.Point(21, 106)
        Me.picAuthPassword.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picAuthPassword.Name = "picAuthPassword"
        Me.picAuthPassword.Size = New System.Drawing.Size(16, 16)
        Me.picAuthPassword.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picAuthPassword.TabIndex = 184
        Me.picAuthPassword.TabStop = False
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(39, 32)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(71, 20)
        Me.KryptonLabel3.TabIndex = 182
        Me.KryptonLabel3.Values.Text = "Username :"
        '
        'txtAuthUsername
        '
        Me.txtAuthUsername.Location = New System.Drawing.Point(43, 53)
        Me.txtAuthUsername.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtAuthUsername.Name = "txtAuthUsername"
        Me.txtAuthUsername.Size = New System.Drawing.Size(251, 23)
        Me.txtAuthUsername.TabIndex = 180
        '
        'picAuthUsername
        '
        Me.picAuthUsername.BackColor = System.Drawing.Color.Transparent
        Me.picAuthUsername.Image = My.Resources.Resources.pin_blue
        Me.picAuthUsername.Location = New System.Drawing.Point(21, 56)
        Me.picAuthUsername.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picAuthUsername.Name = "picAuthUsername"
        Me.picAuthUsername.Size = New System.Drawing.Size(16, 16)
        Me.picAuthUsername.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picAuthUsername.TabIndex = 181
        Me.picAuthUsername.TabStop = False
        '
        'pageHeaders
        '
        Me.pageHeaders.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageHeaders.Controls.Add(Me.gridHeaders)
        Me.pageHeaders.Controls.Add(Me.KryptonHeader2)
        Me.pageHeaders.Flags = 65534
        Me.pageHeaders.LastVisibleSet = True
        Me.pageHeaders.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageHeaders.Name = "pageHeaders"
        Me.pageHeaders.Size = New System.Drawing.Size(622, 315)
        Me.pageHeaders.Text = "Headers"
        Me.pageHeaders.ToolTipTitle = "Page ToolTip"
        Me.pageHeaders.UniqueName = "450F826A7B064EFE9983A698CD857726"
        '
        'gridHeaders
        '
        Me.gridHeaders.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colHeaderKey, Me.colHeadersValue})
        Me.gridHeaders.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridHeaders.Location = New System.Drawing.Point(0, 22)
        Me.gridHeaders.Name = "gridHeaders"
        Me.gridHeaders.Size = New System.Drawing.Size(622, 293)
        Me.gridHeaders.TabIndex = 9
        '
        'colHeaderKey
        '
        Me.colHeaderKey.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colHeaderKey.HeaderText = "Key"
        Me.colHeaderKey.MinimumWidth = 100
        Me.colHeaderKey.Name = "colHeaderKey"
        '
        'colHeadersValue
        '
        Me.colHeadersValue.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colHeadersValue.HeaderText = "Value"
        Me.colHeadersValue.Name = "colHeadersValue"
        '
        'KryptonHeader2
        '
        Me.KryptonHeader2.Dock = System.Windows.Forms.DockStyle.Top
        Me.KryptonHeader2.HeaderStyle = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.KryptonHeader2.Location = New System.Drawing.Point(0, 0)
        Me.KryptonHeader2.Name = "KryptonHeader2"
        Me.KryptonHeader2.Size = New System.Drawing.Size(622, 22)
        Me.KryptonHeader2.TabIndex = 0
        Me.KryptonHeader2.Values.Description = ""
        Me.KryptonHeader2.Values.Heading = "Headers"
        Me.KryptonHeader2.Values.Image = Nothing
        '
        'pageContent
        '
        Me.pageContent.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageContent.Controls.Add(Me.KryptonHeader4)
        Me.pageContent.Controls.Add(Me.cmdZoomBody)
        Me.pageContent.Controls.Add(Me.KryptonLabel2)
        Me.pageContent.Controls.Add(Me.txtBody)
        Me.pageContent.Controls.Add(Me.picBody)
        Me.pageContent.Controls.Add(Me.cmdBrowseBodyFile)
        Me.pageContent.Controls.Add(Me.KryptonLabel6)
        Me.pageContent.Controls.Add(Me.txtBodyFile)
        Me.pageContent.Controls.Add(Me.picBodyFile)
        Me.pageContent.Flags = 65534
        Me.pageContent.LastVisibleSet = True
        Me.pageContent.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageContent.Name = "pageContent"
        Me.pageContent.Size = New System.Drawing.Size(622, 315)
        Me.pageContent.Text = "Content"
        Me.pageContent.ToolTipTitle = "Page ToolTip"
        Me.pageContent.UniqueName = "88ACECF4624A4BAF80B80203E2CBE283"
        '
        'KryptonHeader4
        '
        Me.KryptonHeader4.Dock = System.Windows.Forms.DockStyle.Top
        Me.KryptonHeader4.HeaderStyle = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.KryptonHeader4.Location = New System.Drawing.Point(0, 0)
        Me.KryptonHeader4.Name = "KryptonHeader4"
        Me.KryptonHeader4.Size = New System.Drawing.Size(622, 22)
        Me.KryptonHeader4.TabIndex = 170
        Me.KryptonHeader4.Values.Description = ""
        Me.KryptonHeader4.Values.Heading = "Content"
        Me.KryptonHeader4.Values.Image = Nothing
        '
        'cmdZoomBody
        '
        Me.cmdZoomBody.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdZoomBody.AutoSize = True
        Me.cmdZoomBody.Location = New System.Drawing.Point(587, 100)
        Me.cmdZoomBody.Name = "cmdZoomBody"
        Me.cmdZoomBody.Size = New System.Drawing.Size(25, 24)
        Me.cmdZoomBody.TabIndex = 169
        Me.ToolTip1.SetToolTip(Me.cmdZoomBody, "Zoom Edit")
        Me.cmdZoomBody.Values.Image = CType(resources.GetObject("cmdZoomBody.Values.Image"), System.Drawing.Image)
        Me.cmdZoomBody.Values.Text = ""
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(28, 78)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(84, 20)
        Me.KryptonLabel2.TabIndex = 168
        Me.KryptonLabel2.Values.Text = "Raw content :"
        '
        'txtBody
        '
        Me.txtBody.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBody.Location = New System.Drawing.Point(32, 100)
        Me.txtBody.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtBody.Multiline = True
        Me.txtBody.Name = "txtBody"
        Me.txtBody.Size = New System.Drawing.Size(549, 205)
        Me.txtBody.TabIndex = 166
        '
        'picBody
        '
        Me.picBody.BackColor = System.Drawing.Color.Transparent
        Me.picBody.Image = My.Resources.Resources.pin_blue
        Me.picBody.Location = New System.Drawing.Point(10, 102)
        Me.picBody.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picBody.Name = "picBody"
        Me.picBody.Size = New System.Drawing.Size(16, 16)
        Me.picBody.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picBody.TabIndex = 167
        Me.picBody.TabStop = False
        '
        'cmdBrowseBodyFile
        '
        Me.cmdBrowseBodyFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBrowseBodyFile.AutoSize = True
        Me.cmdBrowseBodyFile.Location = New System.Drawing.Point(587, 45)
        Me.cmdBrowseBodyFile.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseBodyFile.Name = "cmdBrowseBodyFile"
        Me.cmdBrowseBodyFile.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseBodyFile.TabIndex = 163
        Me.cmdBrowseBodyFile.Values.Image = My.Resources.Resources.folder_document
        Me.cmdBrowseBodyFile.Values.Text = ""
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.Location = New System.Drawing.Point(28, 27)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(148, 20)
        Me.KryptonLabel6.TabIndex = 165
        Me.KryptonLabel6.Values.Text = "Import content from file :"
        '
        'txtBodyFile
        '
        Me.txtBodyFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBodyFile.Location = New System.Drawing.Point(32, 49)
        Me.txtBodyFile.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtBodyFile.Name = "txtBodyFile"
        Me.txtBodyFile.Size = New System.Drawing.Size(549, 23)
        Me.txtBodyFile.TabIndex = 162
        '
        'picBodyFile
        '
        Me.picBodyFile.BackColor = System.Drawing.Color.Transparent
        Me.picBodyFile.Image = My.Resources.Resources.pin_blue
        Me.picBodyFile.Location = New System.Drawing.Point(10, 51)
        Me.picBodyFile.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picBodyFile.Name = "picBodyFile"
        Me.picBodyFile.Size = New System.Drawing.Size(16, 16)
        Me.picBodyFile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picBodyFile.TabIndex = 164
        Me.picBodyFile.TabStop = False
        '
        'pageOutput
        '
        Me.pageOutput.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageOutput.Controls.Add(Me.chkOutput2Variable)
        Me.pageOutput.Controls.Add(Me.chkOutput2File)
        Me.pageOutput.Controls.Add(Me.KryptonHeader6)
        Me.pageOutput.Controls.Add(Me.panelOutputFile)
        Me.pageOutput.Controls.Add(Me.panelOutputVariable)
        Me.pageOutput.Flags = 65534
        Me.pageOutput.LastVisibleSet = True
        Me.pageOutput.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageOutput.Name = "pageOutput"
        Me.pageOutput.Size = New System.Drawing.Size(622, 315)
        Me.pageOutput.Text = "Output"
        Me.pageOutput.ToolTipTitle = "Page ToolTip"
        Me.pageOutput.UniqueName = "2DEBB792A4AD495227B734873D65B1EB"
        '
        'chkOutput2Variable
        '
        Me.chkOutput2Variable.Location = New System.Drawing.Point(28, 185)
        Me.chkOutput2Variable.Name = "chkOutput2Variable"
        Me.chkOutput2Variable.Size = New System.Drawing.Size(169, 20)
        Me.chkOutput2Variable.TabIndex = 143
        Me.chkOutput2Variable.Values.Text = "Save Response To Variable"
        '
        'chkOutput2File
        '
        Me.chkOutput2File.Location = New System.Drawing.Point(28, 45)
        Me.chkOutput2File.Name = "chkOutput2File"
        Me.chkOutput2File.Size = New System.Drawing.Size(143, 20)
        Me.chkOutput2File.TabIndex = 141
        Me.chkOutput2File.Values.Text = "Save Response To File"
        '
        'KryptonHeader6
        '
        Me.KryptonHeader6.Dock = System.Windows.Forms.DockStyle.Top
        Me.KryptonHeader6.HeaderStyle = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.KryptonHeader6.Location = New System.Drawing.Point(0, 0)
        Me.KryptonHeader6.Name = "KryptonHeader6"
        Me.KryptonHeader6.Size = New System.Drawing.Size(622, 22)
        Me.KryptonHeader6.TabIndex = 2
        Me.KryptonHeader6.Values.Description = ""
        Me.KryptonHeader6.Values.Heading = "Output"
        Me.KryptonHeader6.Values.Image = Nothing
        '
        'panelOutputFile
        '
        Me.panelOutputFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelOutputFile.Controls.Add(Me.cmbEncoding)
        Me.panelOutputFile.Controls.Add(Me.KryptonLabel10)
        Me.panelOutputFile.Controls.Add(Me.picEncoding)
        Me.panelOutputFile.Controls.Add(Me.KryptonLabel7)
        Me.panelOutputFile.Controls.Add(Me.picOutputFile)
        Me.panelOutputFile.Controls.Add(Me.cmdBrowseOutputFile)
        Me.panelOutputFile.Controls.Add(Me.txtOutputFile)
        Me.panelOutputFile.Enabled = False
        Me.panelOutputFile.Location = New System.Drawing.Point(28, 44)
        Me.panelOutputFile.Name = "panelOutputFile"
        Me.panelOutputFile.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.panelOutputFile.Size = New System.Drawing.Size(590, 128)
        Me.panelOutputFile.TabIndex = 142
        '
        'cmbEncoding
        '
        Me.cmbEncoding.DropDownWidth = 137
        Me.cmbEncoding.Location = New System.Drawing.Point(47, 100)
        Me.cmbEncoding.Name = "cmbEncoding"
        Me.cmbEncoding.Size = New System.Drawing.Size(237, 21)
        Me.cmbEncoding.Sorted = True
        Me.cmbEncoding.TabIndex = 165
        '
        'KryptonLabel10
        '
        Me.KryptonLabel10.Location = New System.Drawing.Point(43, 78)
        Me.KryptonLabel10.Name = "KryptonLabel10"
        Me.KryptonLabel10.Size = New System.Drawing.Size(67, 20)
        Me.KryptonLabel10.TabIndex = 167
        Me.KryptonLabel10.Values.Text = "Encoding :"
        '
        'picEncoding
        '
        Me.picEncoding.BackColor = System.Drawing.Color.Transparent
        Me.picEncoding.Image = My.Resources.Resources.pin_blue
        Me.picEncoding.Location = New System.Drawing.Point(25, 103)
        Me.picEncoding.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picEncoding.Name = "picEncoding"
        Me.picEncoding.Size = New System.Drawing.Size(16, 16)
        Me.picEncoding.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picEncoding.TabIndex = 166
        Me.picEncoding.TabStop = False
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(43, 27)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(77, 20)
        Me.KryptonLabel7.TabIndex = 140
        Me.KryptonLabel7.Values.Text = "Output File :"
        '
        'picOutputFile
        '
        Me.picOutputFile.BackColor = System.Drawing.Color.Transparent
        Me.picOutputFile.Image = My.Resources.Resources.pin_blue
        Me.picOutputFile.Location = New System.Drawing.Point(26, 51)
        Me.picOutputFile.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picOutputFile.Name = "picOutputFile"
        Me.picOutputFile.Size = New System.Drawing.Size(16, 16)
        Me.picOutputFile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picOutputFile.TabIndex = 139
        Me.picOutputFile.TabStop = False
        '
        'cmdBrowseOutputFile
        '
        Me.cmdBrowseOutputFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBrowseOutputFile.AutoSize = True
        Me.cmdBrowseOutputFile.Location = New System.Drawing.Point(554, 45)
        Me.cmdBrowseOutputFile.Name = "cmdBrowseOutputFile"
        Me.cmdBrowseOutputFile.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseOutputFile.TabIndex = 138
        Me.cmdBrowseOutputFile.Values.Image = My.Resources.Resources.folder_document
        Me.cmdBrowseOutputFile.Values.Text = ""
        '
        'txtOutputFile
        '
        Me.txtOutputFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOutputFile.Location = New System.Drawing.Point(48, 49)
        Me.txtOutputFile.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtOutputFile.Name = "txtOutputFile"
        Me.txtOutputFile.Size = New System.Drawing.Size(500, 23)
        Me.txtOutputFile.TabIndex = 137
        '
        'panelOutputVariable
        '
        Me.panelOutputVariable.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelOutputVariable.Controls.Add(Me.cmbVarName)
        Me.panelOutputVariable.Controls.Add(Me.KryptonLabel8)
        Me.panelOutputVariable.Enabled = False
        Me.panelOutputVariable.Location = New System.Drawing.Point(28, 184)
        Me.panelOutputVariable.Name = "panelOutputVariable"
        Me.panelOutputVariable.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.panelOutputVariable.Size = New System.Drawing.Size(590, 81)
        Me.panelOutputVariable.TabIndex = 143
        '
        'cmbVarName
        '
        Me.cmbVarName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVarName.DropDownWidth = 299
        Me.cmbVarName.Location = New System.Drawing.Point(48, 50)
        Me.cmbVarName.Margin = New System.Windows.Forms.Padding(10, 3, 15, 3)
        Me.cmbVarName.Name = "cmbVarName"
        Me.cmbVarName.Size = New System.Drawing.Size(365, 21)
        Me.cmbVarName.TabIndex = 141
        '
        'KryptonLabel8
        '
        Me.KryptonLabel8.Location = New System.Drawing.Point(43, 27)
        Me.KryptonLabel8.Name = "KryptonLabel8"
        Me.KryptonLabel8.Size = New System.Drawing.Size(97, 20)
        Me.KryptonLabel8.TabIndex = 140
        Me.KryptonLabel8.Values.Text = "Variable Name :"
        '
        'pageSettings
        '
        Me.pageSettings.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageSettings.Controls.Add(Me.chkFollowRedirects)
        Me.pageSettings.Controls.Add(Me.KryptonHeader3)
        Me.pageSettings.Controls.Add(Me.chkSSL)
        Me.pageSettings.Flags = 65534
        Me.pageSettings.LastVisibleSet = True
        Me.pageSettings.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageSettings.Name = "pageSettings"
        Me.pageSettings.Size = New System.Drawing.Size(622, 315)
        Me.pageSettings.Text = "Settings"
        Me.pageSettings.ToolTipTitle = "Page ToolTip"
        Me.pageSettings.UniqueName = "4137EB8087A540215E834926F086E00A"
        '
        'chkFollowRedirects
        '
        Me.chkFollowRedirects.Checked = True
        Me.chkFollowRedirects.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFollowRedirects.Location = New System.Drawing.Point(28, 71)
        Me.chkFollowRedirects.Name = "chkFollowRedirects"
        Me.chkFollowRedirects.Size = New System.Drawing.Size(190, 20)
        Me.chkFollowRedirects.TabIndex = 2
        Me.chkFollowRedirects.Values.Text = "Automatically Follow Redirects"
        '
        'KryptonHeader3
        '
        Me.KryptonHeader3.Dock = System.Windows.Forms.DockStyle.Top
        Me.KryptonHeader3.HeaderStyle = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.KryptonHeader3.Location = New System.Drawing.Point(0, 0)
        Me.KryptonHeader3.Name = "KryptonHeader3"
        Me.KryptonHeader3.Size = New System.Drawing.Size(622, 22)
        Me.KryptonHeader3.TabIndex = 1
        Me.KryptonHeader3.Values.Description = ""
        Me.KryptonHeader3.Values.Heading = "Settings"
        Me.KryptonHeader3.Values.Image = Nothing
        '
        'chkSSL
        '
        Me.chkSSL.Checked = True
        Me.chkSSL.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSSL.Location = New System.Drawing.Point(28, 45)
        Me.chkSSL.Name = "chkSSL"
        Me.chkSSL.Size = New System.Drawing.Size(166, 20)
        Me.chkSSL.TabIndex = 0
        Me.chkSSL.Values.Text = "SSL Certificate Verification"
        '
        'cmbMethod
        '
        Me.cmbMethod.DropDownWidth = 360
        Me.cmbMethod.Items.AddRange(New Object() {"GET", "POST", "PUT", "PATCH", "DELETE", "COPY", "HEAD", "OPTIONS", "LINK", "UNLINK", "PURGE", "LOCK", "UNLOCK", "PROPFIND", "VIEW"})
        Me.cmbMethod.Location = New System.Drawing.Point(36, 34)
        Me.cmbMethod.Name = "cmbMethod"
        Me.cmbMethod.Size = New System.Drawing.Size(135, 21)
        Me.cmbMethod.TabIndex = 0
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(197, 12)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(32, 20)
        Me.KryptonLabel4.TabIndex = 179
        Me.KryptonLabel4.Values.Text = "Url :"
        '
        'txtURL
        '
        Me.txtURL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtURL.Location = New System.Drawing.Point(201, 33)
        Me.txtURL.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtURL.Name = "txtURL"
        Me.txtURL.Size = New System.Drawing.Size(434, 23)
        Me.txtURL.TabIndex = 3
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(32, 12)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(60, 20)
        Me.KryptonLabel1.TabIndex = 170
        Me.KryptonLabel1.Values.Text = "Method :"
        '
        'picMethod
        '
        Me.picMethod.BackColor = System.Drawing.Color.Transparent
        Me.picMethod.Image = My.Resources.Resources.pin_blue
        Me.picMethod.Location = New System.Drawing.Point(14, 36)
        Me.picMethod.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picMethod.Name = "picMethod"
        Me.picMethod.Size = New System.Drawing.Size(16, 16)
        Me.picMethod.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMethod.TabIndex = 169
        Me.picMethod.TabStop = False
        '
        'picURL
        '
        Me.picURL.BackColor = System.Drawing.Color.Transparent
        Me.picURL.Image = My.Resources.Resources.pin_blue
        Me.picURL.Location = New System.Drawing.Point(179, 36)
        Me.picURL.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picURL.Name = "picURL"
        Me.picURL.Size = New System.Drawing.Size(16, 16)
        Me.picURL.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picURL.TabIndex = 178
        Me.picURL.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.window_earth1
        Me.PictureBox1.Location = New System.Drawing.Point(48, 411)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 163
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(525, 418)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 9
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(48, 418)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(470, 25)
        Me.cmdOk.TabIndex = 8
        Me.cmdOk.Values.Text = "&Ok"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = My.Resources.Resources.window_earth
        Me.picIcon.Location = New System.Drawing.Point(12, 411)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 162
        Me.picIcon.TabStop = False
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandWebRequest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(648, 455)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandWebRequest"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "WebRequest Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.navMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navMain.ResumeLayout(False)
        CType(Me.pageParams, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageParams.ResumeLayout(False)
        Me.pageParams.PerformLayout()
        CType(Me.gridParams, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageAuthorization, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageAuthorization.ResumeLayout(False)
        Me.pageAuthorization.PerformLayout()
        CType(Me.panelBasicAuth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelBasicAuth.ResumeLayout(False)
        Me.panelBasicAuth.PerformLayout()
        CType(Me.picAuthPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAuthUsername, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageHeaders, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageHeaders.ResumeLayout(False)
        Me.pageHeaders.PerformLayout()
        CType(Me.gridHeaders, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageContent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageContent.ResumeLayout(False)
        Me.pageContent.PerformLayout()
        CType(Me.picBody, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBodyFile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageOutput, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageOutput.ResumeLayout(False)
        Me.pageOutput.PerformLayout()
        CType(Me.panelOutputFile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelOutputFile.ResumeLayout(False)
        Me.panelOutputFile.PerformLayout()
        CType(Me.cmbEncoding, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEncoding, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOutputFile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.panelOutputVariable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelOutputVariable.ResumeLayout(False)
        Me.panelOutputVariable.PerformLayout()
        CType(Me.cmbVarName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageSettings, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageSettings.ResumeLayout(False)
        Me.pageSettings.PerformLayout()
        CType(Me.cmbMethod, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMethod, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picURL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Public Sub New()
        InitializeComponent()
    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents cmbMethod As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picMethod As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtURL As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picURL As System.Windows.Forms.PictureBox
    Friend WithEvents navMain As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents pageParams As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents pageAuthorization As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents pageHeaders As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents pageContent As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents pageSettings As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents gridParams As ComponentFactory.Krypton.Toolkit.KryptonDataGridView
    Friend WithEvents KryptonHeader1 As ComponentFactory.Krypton.Toolkit.KryptonHeader
    Friend WithEvents gridHeaders As ComponentFactory.Krypton.Toolkit.KryptonDataGridView
    Friend WithEvents KryptonHeader2 As ComponentFactory.Krypton.Toolkit.KryptonHeader
    Friend WithEvents cmdBrowseBodyFile As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtBodyFile As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picBodyFile As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtBody As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picBody As System.Windows.Forms.PictureBox
    Friend WithEvents cmdZoomBody As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonHeader5 As ComponentFactory.Krypton.Toolkit.KryptonHeader
    Friend WithEvents KryptonHeader4 As ComponentFactory.Krypton.Toolkit.KryptonHeader
    Friend WithEvents chkFollowRedirects As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonHeader3 As ComponentFactory.Krypton.Toolkit.KryptonHeader
    Friend WithEvents chkSSL As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents pageOutput As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents KryptonHeader6 As ComponentFactory.Krypton.Toolkit.KryptonHeader
    Friend WithEvents colParamKey As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colParamValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colHeaderKey As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colHeadersValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents optAuthBasic As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optAuthNoAuth As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents panelBasicAuth As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtAuthPassword As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picAuthPassword As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtAuthUsername As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picAuthUsername As System.Windows.Forms.PictureBox
    Friend WithEvents chkOutput2File As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents panelOutputFile As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picOutputFile As System.Windows.Forms.PictureBox
    Friend WithEvents cmdBrowseOutputFile As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents txtOutputFile As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents chkOutput2Variable As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents panelOutputVariable As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents KryptonLabel8 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmbVarName As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents cmbEncoding As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel10 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picEncoding As PictureBox
End Class
