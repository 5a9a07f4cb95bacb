<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandSharePointUpload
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
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.panelCheckin = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbCheckinType = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.picComment = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel8 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtComment = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.chkCheckin = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmdBrowseDocument = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtDocument = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picDocument = New System.Windows.Forms.PictureBox()
        Me.navMetadata = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage1 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.gridMetadata = New ComponentFactory.Krypton.Toolkit.KryptonDataGridView()
        Me.colDisplayName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colType = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colData = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.KryptonGroupBox1 = New ComponentFactory.Krypton.Toolkit.KryptonGroupBox()
        Me.optOnline = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optNetwork = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.panelLogin = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtDomain = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picDomain = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picUsername = New System.Windows.Forms.PictureBox()
        Me.txtPassword = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtUsername = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picPassword = New System.Windows.Forms.PictureBox()
        Me.optDefault = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtListName = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picListName = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtCopyURL = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picCopyURL = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.panelCheckin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelCheckin.SuspendLayout()
        CType(Me.cmbCheckinType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picComment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDocument, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.navMetadata, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navMetadata.SuspendLayout()
        CType(Me.KryptonPage1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage1.SuspendLayout()
        CType(Me.gridMetadata, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroupBox1.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonGroupBox1.Panel.SuspendLayout()
        Me.KryptonGroupBox1.SuspendLayout()
        CType(Me.panelLogin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelLogin.SuspendLayout()
        CType(Me.picDomain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUsername, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picListName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCopyURL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.panelCheckin)
        Me.KryptonPanel.Controls.Add(Me.chkCheckin)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseDocument)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel6)
        Me.KryptonPanel.Controls.Add(Me.txtDocument)
        Me.KryptonPanel.Controls.Add(Me.picDocument)
        Me.KryptonPanel.Controls.Add(Me.navMetadata)
        Me.KryptonPanel.Controls.Add(Me.KryptonGroupBox1)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel3)
        Me.KryptonPanel.Controls.Add(Me.txtListName)
        Me.KryptonPanel.Controls.Add(Me.picListName)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonPanel.Controls.Add(Me.txtCopyURL)
        Me.KryptonPanel.Controls.Add(Me.picCopyURL)
        Me.KryptonPanel.Controls.Add(Me.PictureBox1)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelAlternate
        Me.KryptonPanel.Size = New System.Drawing.Size(615, 534)
        Me.KryptonPanel.TabIndex = 0
        '
        'panelCheckin
        '
        Me.panelCheckin.Controls.Add(Me.KryptonLabel1)
        Me.panelCheckin.Controls.Add(Me.cmbCheckinType)
        Me.panelCheckin.Controls.Add(Me.picComment)
        Me.panelCheckin.Controls.Add(Me.KryptonLabel8)
        Me.panelCheckin.Controls.Add(Me.txtComment)
        Me.panelCheckin.Enabled = False
        Me.panelCheckin.Location = New System.Drawing.Point(101, 203)
        Me.panelCheckin.Name = "panelCheckin"
        Me.panelCheckin.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelAlternate
        Me.panelCheckin.Size = New System.Drawing.Size(501, 30)
        Me.panelCheckin.TabIndex = 168
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(3, 5)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(70, 20)
        Me.KryptonLabel1.TabIndex = 165
        Me.KryptonLabel1.Values.Text = "Comment :"
        '
        'cmbCheckinType
        '
        Me.cmbCheckinType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCheckinType.DropDownWidth = 122
        Me.cmbCheckinType.Items.AddRange(New Object() {"Minor", "Major", "Overwrite"})
        Me.cmbCheckinType.Location = New System.Drawing.Point(349, 4)
        Me.cmbCheckinType.Name = "cmbCheckinType"
        Me.cmbCheckinType.Size = New System.Drawing.Size(122, 21)
        Me.cmbCheckinType.TabIndex = 15
        '
        'picComment
        '
        Me.picComment.BackColor = System.Drawing.Color.Transparent
        Me.picComment.Image = My.Resources.Resources.pin_blue
        Me.picComment.Location = New System.Drawing.Point(76, 7)
        Me.picComment.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picComment.Name = "picComment"
        Me.picComment.Size = New System.Drawing.Size(16, 16)
        Me.picComment.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picComment.TabIndex = 164
        Me.picComment.TabStop = False
        '
        'KryptonLabel8
        '
        Me.KryptonLabel8.Location = New System.Drawing.Point(300, 5)
        Me.KryptonLabel8.Name = "KryptonLabel8"
        Me.KryptonLabel8.Size = New System.Drawing.Size(43, 20)
        Me.KryptonLabel8.TabIndex = 166
        Me.KryptonLabel8.Values.Text = "Type :"
        '
        'txtComment
        '
        Me.txtComment.Location = New System.Drawing.Point(98, 5)
        Me.txtComment.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtComment.Name = "txtComment"
        Me.txtComment.Size = New System.Drawing.Size(196, 20)
        Me.txtComment.TabIndex = 14
        '
        'chkCheckin
        '
        Me.chkCheckin.Location = New System.Drawing.Point(32, 208)
        Me.chkCheckin.Name = "chkCheckin"
        Me.chkCheckin.Size = New System.Drawing.Size(71, 20)
        Me.chkCheckin.TabIndex = 13
        Me.chkCheckin.Values.Text = "Check-in"
        '
        'cmdBrowseDocument
        '
        Me.cmdBrowseDocument.AutoSize = True
        Me.cmdBrowseDocument.Location = New System.Drawing.Point(578, 171)
        Me.cmdBrowseDocument.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseDocument.Name = "cmdBrowseDocument"
        Me.cmdBrowseDocument.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseDocument.TabIndex = 12
        Me.cmdBrowseDocument.Values.Image = My.Resources.Resources.folder_document
        Me.cmdBrowseDocument.Values.Text = ""
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.Location = New System.Drawing.Point(28, 153)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(130, 20)
        Me.KryptonLabel6.TabIndex = 161
        Me.KryptonLabel6.Values.Text = "Document to upload :"
        '
        'txtDocument
        '
        Me.txtDocument.Location = New System.Drawing.Point(32, 175)
        Me.txtDocument.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtDocument.Name = "txtDocument"
        Me.txtDocument.Size = New System.Drawing.Size(540, 20)
        Me.txtDocument.TabIndex = 11
        '
        'picDocument
        '
        Me.picDocument.BackColor = System.Drawing.Color.Transparent
        Me.picDocument.Image = My.Resources.Resources.pin_blue
        Me.picDocument.Location = New System.Drawing.Point(10, 177)
        Me.picDocument.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDocument.Name = "picDocument"
        Me.picDocument.Size = New System.Drawing.Size(16, 16)
        Me.picDocument.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDocument.TabIndex = 160
        Me.picDocument.TabStop = False
        '
        'navMetadata
        '
        Me.navMetadata.AllowPageReorder = False
        Me.navMetadata.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navMetadata.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navMetadata.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navMetadata.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.navMetadata.Header.HeaderVisibleSecondary = False
        Me.navMetadata.Location = New System.Drawing.Point(32, 239)
        Me.navMetadata.Name = "navMetadata"
        Me.navMetadata.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.HeaderGroup
        Me.navMetadata.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage1})
        Me.navMetadata.SelectedIndex = 0
        Me.navMetadata.Size = New System.Drawing.Size(571, 245)
        Me.navMetadata.TabIndex = 159
        Me.navMetadata.Text = "KryptonNavigator1"
        '
        'KryptonPage1
        '
        Me.KryptonPage1.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage1.Controls.Add(Me.gridMetadata)
        Me.KryptonPage1.Flags = 65534
        Me.KryptonPage1.LastVisibleSet = True
        Me.KryptonPage1.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage1.Name = "KryptonPage1"
        Me.KryptonPage1.Size = New System.Drawing.Size(569, 222)
        Me.KryptonPage1.Text = "Metadata"
        Me.KryptonPage1.TextTitle = "Metadata"
        Me.KryptonPage1.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage1.UniqueName = "AAC54A71E79144572290D28AAB548AF2"
        '
        'gridMetadata
        '
        Me.gridMetadata.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colDisplayName, Me.colType, Me.colData})
        Me.gridMetadata.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridMetadata.Location = New System.Drawing.Point(0, 0)
        Me.gridMetadata.Name = "gridMetadata"
        Me.gridMetadata.Size = New System.Drawing.Size(569, 222)
        Me.gridMetadata.TabIndex = 16
        '
        'colDisplayName
        '
        Me.colDisplayName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colDisplayName.HeaderText = "Display Name"
        Me.colDisplayName.Name = "colDisplayName"
        Me.colDisplayName.Width = 109
        '
        'colType
        '
        Me.colType.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colType.HeaderText = "Type"
        Me.colType.Items.AddRange(New Object() {"AllDayEvent", "Boolean", "Calculated", "Choice", "ContentType", "Counter", "Currency", "DateTime", "GridChoice", "Integer", "Lookup", "ModStat", "MultiChoice", "Note", "Number", "Recurrence", "Text", "URL", "User"})
        Me.colType.Name = "colType"
        Me.colType.Width = 43
        '
        'colData
        '
        Me.colData.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colData.HeaderText = "Value"
        Me.colData.Name = "colData"
        '
        'KryptonGroupBox1
        '
        Me.KryptonGroupBox1.CaptionStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.ItalicPanel
        Me.KryptonGroupBox1.GroupBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelAlternate
        Me.KryptonGroupBox1.Location = New System.Drawing.Point(296, 19)
        Me.KryptonGroupBox1.Name = "KryptonGroupBox1"
        '
        'KryptonGroupBox1.Panel
        '
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.optOnline)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.optNetwork)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.panelLogin)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.optDefault)
        Me.KryptonGroupBox1.Size = New System.Drawing.Size(307, 143)
        Me.KryptonGroupBox1.TabIndex = 158
        Me.KryptonGroupBox1.Values.Heading = "Credentials"
        '
        'optOnline
        '
        Me.optOnline.Location = New System.Drawing.Point(10, 56)
        Me.optOnline.Name = "optOnline"
        Me.optOnline.Size = New System.Drawing.Size(58, 20)
        Me.optOnline.TabIndex = 7
        Me.optOnline.Values.Text = "Online"
        '
        'optNetwork
        '
        Me.optNetwork.Location = New System.Drawing.Point(10, 30)
        Me.optNetwork.Name = "optNetwork"
        Me.optNetwork.Size = New System.Drawing.Size(53, 20)
        Me.optNetwork.TabIndex = 6
        Me.optNetwork.Values.Text = "Login"
        '
        'panelLogin
        '
        Me.panelLogin.Controls.Add(Me.KryptonLabel7)
        Me.panelLogin.Controls.Add(Me.txtDomain)
        Me.panelLogin.Controls.Add(Me.picDomain)
        Me.panelLogin.Controls.Add(Me.KryptonLabel4)
        Me.panelLogin.Controls.Add(Me.KryptonLabel5)
        Me.panelLogin.Controls.Add(Me.picUsername)
        Me.panelLogin.Controls.Add(Me.txtPassword)
        Me.panelLogin.Controls.Add(Me.txtUsername)
        Me.panelLogin.Controls.Add(Me.picPassword)
        Me.panelLogin.Enabled = False
        Me.panelLogin.Location = New System.Drawing.Point(80, 26)
        Me.panelLogin.Name = "panelLogin"
        Me.panelLogin.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelAlternate
        Me.panelLogin.Size = New System.Drawing.Size(220, 86)
        Me.panelLogin.TabIndex = 3
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(20, 56)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(59, 20)
        Me.KryptonLabel7.TabIndex = 144
        Me.KryptonLabel7.Values.Text = "Domain :"
        '
        'txtDomain
        '
        Me.txtDomain.Location = New System.Drawing.Point(104, 56)
        Me.txtDomain.Name = "txtDomain"
        Me.txtDomain.Size = New System.Drawing.Size(113, 20)
        Me.txtDomain.TabIndex = 10
        '
        'picDomain
        '
        Me.picDomain.BackColor = System.Drawing.Color.Transparent
        Me.picDomain.Image = My.Resources.Resources.pin_blue
        Me.picDomain.Location = New System.Drawing.Point(82, 58)
        Me.picDomain.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDomain.Name = "picDomain"
        Me.picDomain.Size = New System.Drawing.Size(16, 16)
        Me.picDomain.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDomain.TabIndex = 143
        Me.picDomain.TabStop = False
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(11, 30)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(68, 20)
        Me.KryptonLabel4.TabIndex = 141
        Me.KryptonLabel4.Values.Text = "Password :"
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(7, 4)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(71, 20)
        Me.KryptonLabel5.TabIndex = 138
        Me.KryptonLabel5.Values.Text = "Username :"
        '
        'picUsername
        '
        Me.picUsername.BackColor = System.Drawing.Color.Transparent
        Me.picUsername.Image = My.Resources.Resources.pin_blue
        Me.picUsername.Location = New System.Drawing.Point(81, 6)
        Me.picUsername.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picUsername.Name = "picUsername"
        Me.picUsername.Size = New System.Drawing.Size(16, 16)
        Me.picUsername.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picUsername.TabIndex = 137
        Me.picUsername.TabStop = False
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(104, 30)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtPassword.Size = New System.Drawing.Size(113, 20)
        Me.txtPassword.TabIndex = 9
        Me.txtPassword.UseSystemPasswordChar = True
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(103, 4)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(113, 20)
        Me.txtUsername.TabIndex = 8
        '
        'picPassword
        '
        Me.picPassword.BackColor = System.Drawing.Color.Transparent
        Me.picPassword.Image = My.Resources.Resources.pin_blue
        Me.picPassword.Location = New System.Drawing.Point(82, 32)
        Me.picPassword.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPassword.Name = "picPassword"
        Me.picPassword.Size = New System.Drawing.Size(16, 16)
        Me.picPassword.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPassword.TabIndex = 140
        Me.picPassword.TabStop = False
        '
        'optDefault
        '
        Me.optDefault.Checked = True
        Me.optDefault.Location = New System.Drawing.Point(10, 4)
        Me.optDefault.Name = "optDefault"
        Me.optDefault.Size = New System.Drawing.Size(112, 20)
        Me.optDefault.TabIndex = 5
        Me.optDefault.Values.Text = "Default Network"
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(28, 57)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(94, 20)
        Me.KryptonLabel3.TabIndex = 157
        Me.KryptonLabel3.Values.Text = "List name  URL:"
        '
        'txtListName
        '
        Me.txtListName.Location = New System.Drawing.Point(32, 79)
        Me.txtListName.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtListName.Name = "txtListName"
        Me.txtListName.Size = New System.Drawing.Size(256, 20)
        Me.txtListName.TabIndex = 3
        '
        'picListName
        '
        Me.picListName.BackColor = System.Drawing.Color.Transparent
        Me.picListName.Image = My.Resources.Resources.pin_blue
        Me.picListName.Location = New System.Drawing.Point(10, 81)
        Me.picListName.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picListName.Name = "picListName"
        Me.picListName.Size = New System.Drawing.Size(16, 16)
        Me.picListName.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picListName.TabIndex = 156
        Me.picListName.TabStop = False
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(28, 9)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(104, 20)
        Me.KryptonLabel2.TabIndex = 155
        Me.KryptonLabel2.Values.Text = "Webservice URL :"
        '
        'txtCopyURL
        '
        Me.txtCopyURL.Location = New System.Drawing.Point(32, 31)
        Me.txtCopyURL.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtCopyURL.Name = "txtCopyURL"
        Me.txtCopyURL.Size = New System.Drawing.Size(256, 20)
        Me.txtCopyURL.TabIndex = 1
        Me.txtCopyURL.Text = "http://servername/{sitename}"
        '
        'picCopyURL
        '
        Me.picCopyURL.BackColor = System.Drawing.Color.Transparent
        Me.picCopyURL.Image = My.Resources.Resources.pin_blue
        Me.picCopyURL.Location = New System.Drawing.Point(10, 33)
        Me.picCopyURL.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picCopyURL.Name = "picCopyURL"
        Me.picCopyURL.Size = New System.Drawing.Size(16, 16)
        Me.picCopyURL.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picCopyURL.TabIndex = 154
        Me.picCopyURL.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.is_SharePointUpload
        Me.PictureBox1.Location = New System.Drawing.Point(48, 490)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 151
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(492, 497)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 18
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(48, 497)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(437, 25)
        Me.cmdOk.TabIndex = 17
        Me.cmdOk.Values.Text = "&Ok"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = My.Resources.Resources.il_SharePointUpload
        Me.picIcon.Location = New System.Drawing.Point(12, 490)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 150
        Me.picIcon.TabStop = False
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandSharePointUpload
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(615, 534)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandSharePointUpload"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SharePointUpload Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.panelCheckin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelCheckin.ResumeLayout(False)
        Me.panelCheckin.PerformLayout()
        CType(Me.cmbCheckinType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picComment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDocument, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.navMetadata, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navMetadata.ResumeLayout(False)
        CType(Me.KryptonPage1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage1.ResumeLayout(False)
        CType(Me.gridMetadata, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KryptonGroupBox1.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroupBox1.Panel.ResumeLayout(False)
        Me.KryptonGroupBox1.Panel.PerformLayout()
        CType(Me.KryptonGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroupBox1.ResumeLayout(False)
        CType(Me.panelLogin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelLogin.ResumeLayout(False)
        Me.panelLogin.PerformLayout()
        CType(Me.picDomain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUsername, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picListName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCopyURL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents cmdBrowseDocument As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtDocument As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picDocument As PictureBox
    Friend WithEvents navMetadata As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage1 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents KryptonGroupBox1 As ComponentFactory.Krypton.Toolkit.KryptonGroupBox
    Friend WithEvents optNetwork As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents panelLogin As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picUsername As PictureBox
    Friend WithEvents txtPassword As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents txtUsername As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picPassword As PictureBox
    Friend WithEvents optDefault As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtListName As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picListName As PictureBox
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtCopyURL As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picCopyURL As PictureBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picIcon As PictureBox
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents gridMetadata As ComponentFactory.Krypton.Toolkit.KryptonDataGridView
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtDomain As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picDomain As PictureBox
    Friend WithEvents colDisplayName As DataGridViewTextBoxColumn
    Friend WithEvents colType As DataGridViewComboBoxColumn
    Friend WithEvents colData As DataGridViewTextBoxColumn
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtComment As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picComment As PictureBox
    Friend WithEvents chkCheckin As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents panelCheckin As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents cmbCheckinType As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel8 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents optOnline As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
End Class
