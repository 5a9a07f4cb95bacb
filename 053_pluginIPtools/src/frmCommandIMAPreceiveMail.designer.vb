<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandIMAPreceiveMail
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommandIMAPreceiveMail))
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.chkIncludeHeader = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkHTML = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmbMailbox = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.cmdSelectMailbox = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel9 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtMessageBodyFilename = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.picMessageFilename = New System.Windows.Forms.PictureBox()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdBrowseDir = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel10 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.txtDirectory = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picIMAPserver = New System.Windows.Forms.PictureBox()
        Me.picDirectory = New System.Windows.Forms.PictureBox()
        Me.txtIMAPserver = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel8 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picUsername = New System.Windows.Forms.PictureBox()
        Me.txtUsername = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picMailbox = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picPassword = New System.Windows.Forms.PictureBox()
        Me.KryptonNavigator2 = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage2 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtFilterSubject = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picSubject = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtFilterSenderName = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picSenderName = New System.Windows.Forms.PictureBox()
        Me.txtPassword = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonNavigator1 = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage1 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.chkMarkAsRead = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonLabel11 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel12 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picTimeout = New System.Windows.Forms.PictureBox()
        Me.txtTimeout = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.chkSave2File = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkAutoDelete = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkSaveAttachments = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkCreateSubdir = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkFetchUnreadOnly = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.cmbMailbox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMessageFilename, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIMAPserver, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDirectory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUsername, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMailbox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonNavigator2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonNavigator2.SuspendLayout()
        CType(Me.KryptonPage2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage2.SuspendLayout()
        CType(Me.picSubject, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSenderName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonNavigator1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonNavigator1.SuspendLayout()
        CType(Me.KryptonPage1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage1.SuspendLayout()
        CType(Me.picTimeout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.chkIncludeHeader)
        Me.KryptonPanel.Controls.Add(Me.chkHTML)
        Me.KryptonPanel.Controls.Add(Me.cmbMailbox)
        Me.KryptonPanel.Controls.Add(Me.cmdSelectMailbox)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel9)
        Me.KryptonPanel.Controls.Add(Me.txtMessageBodyFilename)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Controls.Add(Me.picMessageFilename)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseDir)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel10)
        Me.KryptonPanel.Controls.Add(Me.PictureBox1)
        Me.KryptonPanel.Controls.Add(Me.txtDirectory)
        Me.KryptonPanel.Controls.Add(Me.picIMAPserver)
        Me.KryptonPanel.Controls.Add(Me.picDirectory)
        Me.KryptonPanel.Controls.Add(Me.txtIMAPserver)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel8)
        Me.KryptonPanel.Controls.Add(Me.picUsername)
        Me.KryptonPanel.Controls.Add(Me.txtUsername)
        Me.KryptonPanel.Controls.Add(Me.picMailbox)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel3)
        Me.KryptonPanel.Controls.Add(Me.picPassword)
        Me.KryptonPanel.Controls.Add(Me.KryptonNavigator2)
        Me.KryptonPanel.Controls.Add(Me.txtPassword)
        Me.KryptonPanel.Controls.Add(Me.KryptonNavigator1)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelAlternate
        Me.KryptonPanel.Size = New System.Drawing.Size(771, 350)
        Me.KryptonPanel.TabIndex = 0
        '
        'chkIncludeHeader
        '
        Me.chkIncludeHeader.Location = New System.Drawing.Point(484, 274)
        Me.chkIncludeHeader.Name = "chkIncludeHeader"
        Me.chkIncludeHeader.Size = New System.Drawing.Size(106, 20)
        Me.chkIncludeHeader.TabIndex = 10
        Me.chkIncludeHeader.Values.Text = "Include Header"
        Me.chkIncludeHeader.Visible = False
        '
        'chkHTML
        '
        Me.chkHTML.Location = New System.Drawing.Point(368, 274)
        Me.chkHTML.Name = "chkHTML"
        Me.chkHTML.Size = New System.Drawing.Size(110, 20)
        Me.chkHTML.TabIndex = 9
        Me.chkHTML.Values.Text = "Use HTML body"
        '
        'cmbMailbox
        '
        Me.cmbMailbox.DropDownWidth = 176
        Me.cmbMailbox.Location = New System.Drawing.Point(32, 177)
        Me.cmbMailbox.Name = "cmbMailbox"
        Me.cmbMailbox.Size = New System.Drawing.Size(176, 21)
        Me.cmbMailbox.TabIndex = 4
        '
        'cmdSelectMailbox
        '
        Me.cmdSelectMailbox.AutoSize = True
        Me.cmdSelectMailbox.Location = New System.Drawing.Point(214, 174)
        Me.cmdSelectMailbox.Name = "cmdSelectMailbox"
        Me.cmdSelectMailbox.Size = New System.Drawing.Size(25, 24)
        Me.cmdSelectMailbox.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.cmdSelectMailbox, "Retrieve Folders")
        Me.cmdSelectMailbox.Values.Image = CType(resources.GetObject("cmdSelectMailbox.Values.Image"), System.Drawing.Image)
        Me.cmdSelectMailbox.Values.Text = ""
        '
        'KryptonLabel9
        '
        Me.KryptonLabel9.Location = New System.Drawing.Point(27, 252)
        Me.KryptonLabel9.Name = "KryptonLabel9"
        Me.KryptonLabel9.Size = New System.Drawing.Size(146, 20)
        Me.KryptonLabel9.TabIndex = 140
        Me.KryptonLabel9.Values.Text = "Message body filename :"
        '
        'txtMessageBodyFilename
        '
        Me.txtMessageBodyFilename.Location = New System.Drawing.Point(32, 274)
        Me.txtMessageBodyFilename.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtMessageBodyFilename.Name = "txtMessageBodyFilename"
        Me.txtMessageBodyFilename.Size = New System.Drawing.Size(330, 20)
        Me.txtMessageBodyFilename.TabIndex = 8
        Me.txtMessageBodyFilename.Text = "Message"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = Global.pluginIPtools.My.Resources.Resources.il_ImapReceiveMail
        Me.picIcon.Location = New System.Drawing.Point(12, 306)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 115
        Me.picIcon.TabStop = False
        '
        'picMessageFilename
        '
        Me.picMessageFilename.BackColor = System.Drawing.Color.Transparent
        Me.picMessageFilename.Image = Global.pluginIPtools.My.Resources.Resources.pin_blue
        Me.picMessageFilename.Location = New System.Drawing.Point(10, 276)
        Me.picMessageFilename.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picMessageFilename.Name = "picMessageFilename"
        Me.picMessageFilename.Size = New System.Drawing.Size(16, 16)
        Me.picMessageFilename.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMessageFilename.TabIndex = 139
        Me.picMessageFilename.TabStop = False
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(48, 313)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(483, 25)
        Me.cmdOk.TabIndex = 18
        Me.cmdOk.Values.Text = "&Ok"
        '
        'cmdBrowseDir
        '
        Me.cmdBrowseDir.AutoSize = True
        Me.cmdBrowseDir.Location = New System.Drawing.Point(473, 222)
        Me.cmdBrowseDir.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseDir.Name = "cmdBrowseDir"
        Me.cmdBrowseDir.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseDir.TabIndex = 7
        Me.cmdBrowseDir.Values.Image = Global.pluginIPtools.My.Resources.Resources.open2_xp
        Me.cmdBrowseDir.Values.Text = ""
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(537, 313)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(222, 25)
        Me.cmdCancel.TabIndex = 19
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'KryptonLabel10
        '
        Me.KryptonLabel10.Location = New System.Drawing.Point(27, 204)
        Me.KryptonLabel10.Name = "KryptonLabel10"
        Me.KryptonLabel10.Size = New System.Drawing.Size(107, 20)
        Me.KryptonLabel10.TabIndex = 138
        Me.KryptonLabel10.Values.Text = "Output directory :"
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = Global.pluginIPtools.My.Resources.Resources.is_ImapReceiveMail
        Me.PictureBox1.Location = New System.Drawing.Point(48, 306)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 116
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'txtDirectory
        '
        Me.txtDirectory.Location = New System.Drawing.Point(32, 226)
        Me.txtDirectory.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtDirectory.Name = "txtDirectory"
        Me.txtDirectory.Size = New System.Drawing.Size(435, 20)
        Me.txtDirectory.TabIndex = 6
        '
        'picIMAPserver
        '
        Me.picIMAPserver.BackColor = System.Drawing.Color.Transparent
        Me.picIMAPserver.Image = Global.pluginIPtools.My.Resources.Resources.pin_blue
        Me.picIMAPserver.Location = New System.Drawing.Point(10, 36)
        Me.picIMAPserver.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picIMAPserver.Name = "picIMAPserver"
        Me.picIMAPserver.Size = New System.Drawing.Size(16, 16)
        Me.picIMAPserver.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIMAPserver.TabIndex = 120
        Me.picIMAPserver.TabStop = False
        '
        'picDirectory
        '
        Me.picDirectory.BackColor = System.Drawing.Color.Transparent
        Me.picDirectory.Image = Global.pluginIPtools.My.Resources.Resources.pin_blue
        Me.picDirectory.Location = New System.Drawing.Point(10, 228)
        Me.picDirectory.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDirectory.Name = "picDirectory"
        Me.picDirectory.Size = New System.Drawing.Size(16, 16)
        Me.picDirectory.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDirectory.TabIndex = 137
        Me.picDirectory.TabStop = False
        '
        'txtIMAPserver
        '
        Me.txtIMAPserver.Location = New System.Drawing.Point(32, 34)
        Me.txtIMAPserver.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
        Me.txtIMAPserver.Name = "txtIMAPserver"
        Me.txtIMAPserver.Size = New System.Drawing.Size(207, 20)
        Me.txtIMAPserver.TabIndex = 1
        '
        'KryptonLabel8
        '
        Me.KryptonLabel8.Location = New System.Drawing.Point(27, 156)
        Me.KryptonLabel8.Name = "KryptonLabel8"
        Me.KryptonLabel8.Size = New System.Drawing.Size(60, 20)
        Me.KryptonLabel8.TabIndex = 132
        Me.KryptonLabel8.Values.Text = "Mailbox :"
        '
        'picUsername
        '
        Me.picUsername.BackColor = System.Drawing.Color.Transparent
        Me.picUsername.Image = Global.pluginIPtools.My.Resources.Resources.pin_blue
        Me.picUsername.Location = New System.Drawing.Point(10, 84)
        Me.picUsername.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picUsername.Name = "picUsername"
        Me.picUsername.Size = New System.Drawing.Size(16, 16)
        Me.picUsername.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picUsername.TabIndex = 123
        Me.picUsername.TabStop = False
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(32, 82)
        Me.txtUsername.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(207, 20)
        Me.txtUsername.TabIndex = 2
        '
        'picMailbox
        '
        Me.picMailbox.BackColor = System.Drawing.Color.Transparent
        Me.picMailbox.Image = Global.pluginIPtools.My.Resources.Resources.pin_blue
        Me.picMailbox.Location = New System.Drawing.Point(10, 180)
        Me.picMailbox.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picMailbox.Name = "picMailbox"
        Me.picMailbox.Size = New System.Drawing.Size(16, 16)
        Me.picMailbox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMailbox.TabIndex = 131
        Me.picMailbox.TabStop = False
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(27, 60)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(71, 20)
        Me.KryptonLabel1.TabIndex = 124
        Me.KryptonLabel1.Values.Text = "Username :"
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(27, 12)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(82, 20)
        Me.KryptonLabel3.TabIndex = 121
        Me.KryptonLabel3.Values.Text = "IMAP server :"
        '
        'picPassword
        '
        Me.picPassword.BackColor = System.Drawing.Color.Transparent
        Me.picPassword.Image = Global.pluginIPtools.My.Resources.Resources.pin_blue
        Me.picPassword.Location = New System.Drawing.Point(10, 132)
        Me.picPassword.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPassword.Name = "picPassword"
        Me.picPassword.Size = New System.Drawing.Size(16, 16)
        Me.picPassword.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPassword.TabIndex = 126
        Me.picPassword.TabStop = False
        '
        'KryptonNavigator2
        '
        Me.KryptonNavigator2.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.KryptonNavigator2.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.KryptonNavigator2.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.KryptonNavigator2.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.GroupRegionRecessed
        Me.KryptonNavigator2.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.KryptonNavigator2.Header.HeaderVisibleSecondary = False
        Me.KryptonNavigator2.Location = New System.Drawing.Point(506, 19)
        Me.KryptonNavigator2.Margin = New System.Windows.Forms.Padding(5, 5, 10, 5)
        Me.KryptonNavigator2.Name = "KryptonNavigator2"
        Me.KryptonNavigator2.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.HeaderBarCheckButtonOnlyGroupPanel
        Me.KryptonNavigator2.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage2})
        Me.KryptonNavigator2.SelectedIndex = 0
        Me.KryptonNavigator2.Size = New System.Drawing.Size(247, 191)
        Me.KryptonNavigator2.TabIndex = 129
        Me.KryptonNavigator2.Text = "KryptonNavigator2"
        '
        'KryptonPage2
        '
        Me.KryptonPage2.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage2.Controls.Add(Me.KryptonLabel6)
        Me.KryptonPage2.Controls.Add(Me.KryptonLabel5)
        Me.KryptonPage2.Controls.Add(Me.txtFilterSubject)
        Me.KryptonPage2.Controls.Add(Me.picSubject)
        Me.KryptonPage2.Controls.Add(Me.KryptonLabel7)
        Me.KryptonPage2.Controls.Add(Me.txtFilterSenderName)
        Me.KryptonPage2.Controls.Add(Me.picSenderName)
        Me.KryptonPage2.Flags = 65534
        Me.KryptonPage2.LastVisibleSet = True
        Me.KryptonPage2.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage2.Name = "KryptonPage2"
        Me.KryptonPage2.Size = New System.Drawing.Size(243, 167)
        Me.KryptonPage2.Text = "KryptonPage2"
        Me.KryptonPage2.TextTitle = "Filters"
        Me.KryptonPage2.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage2.UniqueName = "AAAB983FB4C845F0A986F5A0B035BB73"
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.KryptonLabel6.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.SuperTip
        Me.KryptonLabel6.Location = New System.Drawing.Point(0, 148)
        Me.KryptonLabel6.Margin = New System.Windows.Forms.Padding(0)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(243, 19)
        Me.KryptonLabel6.StateCommon.Padding = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.KryptonLabel6.StateCommon.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Center
        Me.KryptonLabel6.TabIndex = 131
        Me.KryptonLabel6.Values.Text = "filters are regular-expressions"
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(24, 51)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(57, 20)
        Me.KryptonLabel5.TabIndex = 134
        Me.KryptonLabel5.Values.Text = "Subject :"
        '
        'txtFilterSubject
        '
        Me.txtFilterSubject.Location = New System.Drawing.Point(29, 73)
        Me.txtFilterSubject.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
        Me.txtFilterSubject.Name = "txtFilterSubject"
        Me.txtFilterSubject.Size = New System.Drawing.Size(207, 20)
        Me.txtFilterSubject.TabIndex = 17
        '
        'picSubject
        '
        Me.picSubject.BackColor = System.Drawing.Color.Transparent
        Me.picSubject.Image = Global.pluginIPtools.My.Resources.Resources.pin_blue
        Me.picSubject.Location = New System.Drawing.Point(7, 75)
        Me.picSubject.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSubject.Name = "picSubject"
        Me.picSubject.Size = New System.Drawing.Size(16, 16)
        Me.picSubject.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSubject.TabIndex = 133
        Me.picSubject.TabStop = False
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(24, 3)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(149, 20)
        Me.KryptonLabel7.TabIndex = 129
        Me.KryptonLabel7.Values.Text = "Sender name or address :"
        '
        'txtFilterSenderName
        '
        Me.txtFilterSenderName.Location = New System.Drawing.Point(29, 25)
        Me.txtFilterSenderName.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
        Me.txtFilterSenderName.Name = "txtFilterSenderName"
        Me.txtFilterSenderName.Size = New System.Drawing.Size(207, 20)
        Me.txtFilterSenderName.TabIndex = 15
        '
        'picSenderName
        '
        Me.picSenderName.BackColor = System.Drawing.Color.Transparent
        Me.picSenderName.Image = Global.pluginIPtools.My.Resources.Resources.pin_blue
        Me.picSenderName.Location = New System.Drawing.Point(7, 27)
        Me.picSenderName.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSenderName.Name = "picSenderName"
        Me.picSenderName.Size = New System.Drawing.Size(16, 16)
        Me.picSenderName.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSenderName.TabIndex = 128
        Me.picSenderName.TabStop = False
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(32, 130)
        Me.txtPassword.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtPassword.Size = New System.Drawing.Size(207, 20)
        Me.txtPassword.TabIndex = 3
        Me.txtPassword.UseSystemPasswordChar = True
        '
        'KryptonNavigator1
        '
        Me.KryptonNavigator1.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.KryptonNavigator1.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.KryptonNavigator1.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.KryptonNavigator1.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.GroupRegionRecessed
        Me.KryptonNavigator1.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.KryptonNavigator1.Header.HeaderVisibleSecondary = False
        Me.KryptonNavigator1.Location = New System.Drawing.Point(252, 19)
        Me.KryptonNavigator1.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonNavigator1.Name = "KryptonNavigator1"
        Me.KryptonNavigator1.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.HeaderBarCheckButtonOnlyGroupPanel
        Me.KryptonNavigator1.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage1})
        Me.KryptonNavigator1.SelectedIndex = 0
        Me.KryptonNavigator1.Size = New System.Drawing.Size(246, 191)
        Me.KryptonNavigator1.TabIndex = 128
        Me.KryptonNavigator1.Text = "KryptonNavigator1"
        '
        'KryptonPage1
        '
        Me.KryptonPage1.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage1.Controls.Add(Me.chkMarkAsRead)
        Me.KryptonPage1.Controls.Add(Me.KryptonLabel11)
        Me.KryptonPage1.Controls.Add(Me.KryptonLabel12)
        Me.KryptonPage1.Controls.Add(Me.picTimeout)
        Me.KryptonPage1.Controls.Add(Me.txtTimeout)
        Me.KryptonPage1.Controls.Add(Me.chkSave2File)
        Me.KryptonPage1.Controls.Add(Me.chkAutoDelete)
        Me.KryptonPage1.Controls.Add(Me.chkSaveAttachments)
        Me.KryptonPage1.Controls.Add(Me.chkCreateSubdir)
        Me.KryptonPage1.Controls.Add(Me.chkFetchUnreadOnly)
        Me.KryptonPage1.Flags = 65534
        Me.KryptonPage1.LastVisibleSet = True
        Me.KryptonPage1.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage1.Name = "KryptonPage1"
        Me.KryptonPage1.Size = New System.Drawing.Size(242, 167)
        Me.KryptonPage1.Text = "KryptonPage1"
        Me.KryptonPage1.TextTitle = "Options"
        Me.KryptonPage1.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage1.UniqueName = "AAAB983FB4C845F0A986F5A0B035BB73"
        '
        'chkMarkAsRead
        '
        Me.chkMarkAsRead.Checked = True
        Me.chkMarkAsRead.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMarkAsRead.Location = New System.Drawing.Point(136, 113)
        Me.chkMarkAsRead.Name = "chkMarkAsRead"
        Me.chkMarkAsRead.Size = New System.Drawing.Size(94, 20)
        Me.chkMarkAsRead.TabIndex = 13
        Me.chkMarkAsRead.Values.Text = "Mark as read"
        '
        'KryptonLabel11
        '
        Me.KryptonLabel11.Location = New System.Drawing.Point(206, 142)
        Me.KryptonLabel11.Name = "KryptonLabel11"
        Me.KryptonLabel11.Size = New System.Drawing.Size(31, 20)
        Me.KryptonLabel11.TabIndex = 171
        Me.KryptonLabel11.Values.Text = "sec."
        '
        'KryptonLabel12
        '
        Me.KryptonLabel12.Location = New System.Drawing.Point(49, 142)
        Me.KryptonLabel12.Name = "KryptonLabel12"
        Me.KryptonLabel12.Size = New System.Drawing.Size(62, 20)
        Me.KryptonLabel12.TabIndex = 170
        Me.KryptonLabel12.Values.Text = "Timeout :"
        '
        'picTimeout
        '
        Me.picTimeout.BackColor = System.Drawing.Color.Transparent
        Me.picTimeout.Image = Global.pluginIPtools.My.Resources.Resources.pin_blue
        Me.picTimeout.Location = New System.Drawing.Point(114, 144)
        Me.picTimeout.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picTimeout.Name = "picTimeout"
        Me.picTimeout.Size = New System.Drawing.Size(16, 16)
        Me.picTimeout.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTimeout.TabIndex = 169
        Me.picTimeout.TabStop = False
        '
        'txtTimeout
        '
        Me.txtTimeout.Location = New System.Drawing.Point(136, 142)
        Me.txtTimeout.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtTimeout.Name = "txtTimeout"
        Me.txtTimeout.Size = New System.Drawing.Size(67, 20)
        Me.txtTimeout.TabIndex = 14
        Me.txtTimeout.Text = "30"
        Me.txtTimeout.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkSave2File
        '
        Me.chkSave2File.Checked = True
        Me.chkSave2File.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSave2File.Location = New System.Drawing.Point(7, 7)
        Me.chkSave2File.Name = "chkSave2File"
        Me.chkSave2File.Size = New System.Drawing.Size(134, 20)
        Me.chkSave2File.TabIndex = 8
        Me.chkSave2File.Values.Text = "Save message to file"
        '
        'chkAutoDelete
        '
        Me.chkAutoDelete.Location = New System.Drawing.Point(7, 111)
        Me.chkAutoDelete.Name = "chkAutoDelete"
        Me.chkAutoDelete.Size = New System.Drawing.Size(110, 20)
        Me.chkAutoDelete.TabIndex = 12
        Me.chkAutoDelete.Values.Text = "Delete message"
        '
        'chkSaveAttachments
        '
        Me.chkSaveAttachments.Checked = True
        Me.chkSaveAttachments.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSaveAttachments.Location = New System.Drawing.Point(7, 85)
        Me.chkSaveAttachments.Name = "chkSaveAttachments"
        Me.chkSaveAttachments.Size = New System.Drawing.Size(119, 20)
        Me.chkSaveAttachments.TabIndex = 11
        Me.chkSaveAttachments.Values.Text = "Save attachments"
        '
        'chkCreateSubdir
        '
        Me.chkCreateSubdir.Checked = True
        Me.chkCreateSubdir.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCreateSubdir.Location = New System.Drawing.Point(7, 59)
        Me.chkCreateSubdir.Name = "chkCreateSubdir"
        Me.chkCreateSubdir.Size = New System.Drawing.Size(229, 20)
        Me.chkCreateSubdir.TabIndex = 10
        Me.chkCreateSubdir.Values.Text = "Create subdirectory for each message"
        '
        'chkFetchUnreadOnly
        '
        Me.chkFetchUnreadOnly.Location = New System.Drawing.Point(7, 33)
        Me.chkFetchUnreadOnly.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.chkFetchUnreadOnly.Name = "chkFetchUnreadOnly"
        Me.chkFetchUnreadOnly.Size = New System.Drawing.Size(177, 20)
        Me.chkFetchUnreadOnly.TabIndex = 9
        Me.chkFetchUnreadOnly.Values.Text = "Fetch unread messages only"
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(27, 108)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(68, 20)
        Me.KryptonLabel2.TabIndex = 127
        Me.KryptonLabel2.Values.Text = "Password :"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandIMAPreceiveMail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(771, 350)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandIMAPreceiveMail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "IMAPreceiveMail Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.cmbMailbox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMessageFilename, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIMAPserver, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDirectory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUsername, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMailbox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KryptonNavigator2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonNavigator2.ResumeLayout(False)
        CType(Me.KryptonPage2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage2.ResumeLayout(False)
        Me.KryptonPage2.PerformLayout()
        CType(Me.picSubject, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSenderName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KryptonNavigator1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonNavigator1.ResumeLayout(False)
        CType(Me.KryptonPage1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage1.ResumeLayout(False)
        Me.KryptonPage1.PerformLayout()
        CType(Me.picTimeout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtPassword As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picPassword As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtUsername As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picUsername As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtIMAPserver As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picIMAPserver As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonNavigator2 As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage2 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents KryptonNavigator1 As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage1 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents chkAutoDelete As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkSaveAttachments As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkCreateSubdir As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkFetchUnreadOnly As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtFilterSubject As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picSubject As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtFilterSenderName As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picSenderName As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel8 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picMailbox As System.Windows.Forms.PictureBox
    Friend WithEvents chkSave2File As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonLabel9 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtMessageBodyFilename As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picMessageFilename As System.Windows.Forms.PictureBox
    Friend WithEvents cmdBrowseDir As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel10 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtDirectory As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picDirectory As System.Windows.Forms.PictureBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents KryptonLabel11 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel12 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picTimeout As System.Windows.Forms.PictureBox
    Friend WithEvents txtTimeout As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents cmdSelectMailbox As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmbMailbox As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents chkMarkAsRead As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkHTML As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkIncludeHeader As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
End Class
