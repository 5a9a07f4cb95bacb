<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandSMTPmail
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
        Me.picSendMail = New System.Windows.Forms.PictureBox()
        Me.KryptonNavigator1 = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage1 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.chkAddressValidation = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmbNotification = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel16 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbPriority = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel15 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkHTML = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.panelSendMail2 = New System.Windows.Forms.Panel()
        Me.KryptonLabel17 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtPassword = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picPort = New System.Windows.Forms.PictureBox()
        Me.txtPort = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel11 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picTimeout = New System.Windows.Forms.PictureBox()
        Me.txtTimeout = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel12 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picUsername = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel14 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtUsername = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel13 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picPassword = New System.Windows.Forms.PictureBox()
        Me.chkEnableSSL = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonPage2 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.cmdBrowseAttachments = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel10 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.txtAttachments = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picAttachments = New System.Windows.Forms.PictureBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel9 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.txtMessage = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picMessage = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel8 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picSenderName = New System.Windows.Forms.PictureBox()
        Me.txtSubject = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtSenderName = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picSubject = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picSenderAddress = New System.Windows.Forms.PictureBox()
        Me.txtBCCaddress = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtSenderAddress = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picBCCaddress = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picRecipientName = New System.Windows.Forms.PictureBox()
        Me.txtCCaddress = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtRecipientName = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picCCaddress = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picRecipientAddress = New System.Windows.Forms.PictureBox()
        Me.txtCCname = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtRecipientAddress = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picCCname = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.PanelSendMail1 = New System.Windows.Forms.Panel()
        Me.txtSMTPserver = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picSMTPserver = New System.Windows.Forms.PictureBox()
        Me.lblSource = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.picSendMail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonNavigator1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonNavigator1.SuspendLayout()
        CType(Me.KryptonPage1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage1.SuspendLayout()
        CType(Me.cmbNotification, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbPriority, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelSendMail2.SuspendLayout()
        CType(Me.picPort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTimeout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUsername, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonPage2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAttachments, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMessage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSenderName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSubject, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSenderAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBCCaddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRecipientName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCCaddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRecipientAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCCname, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelSendMail1.SuspendLayout()
        CType(Me.picSMTPserver, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.picSendMail)
        Me.KryptonPanel.Controls.Add(Me.KryptonNavigator1)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseAttachments)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel10)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Controls.Add(Me.txtAttachments)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.picAttachments)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel9)
        Me.KryptonPanel.Controls.Add(Me.PictureBox1)
        Me.KryptonPanel.Controls.Add(Me.txtMessage)
        Me.KryptonPanel.Controls.Add(Me.picMessage)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel8)
        Me.KryptonPanel.Controls.Add(Me.picSenderName)
        Me.KryptonPanel.Controls.Add(Me.txtSubject)
        Me.KryptonPanel.Controls.Add(Me.txtSenderName)
        Me.KryptonPanel.Controls.Add(Me.picSubject)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel7)
        Me.KryptonPanel.Controls.Add(Me.picSenderAddress)
        Me.KryptonPanel.Controls.Add(Me.txtBCCaddress)
        Me.KryptonPanel.Controls.Add(Me.txtSenderAddress)
        Me.KryptonPanel.Controls.Add(Me.picBCCaddress)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel6)
        Me.KryptonPanel.Controls.Add(Me.picRecipientName)
        Me.KryptonPanel.Controls.Add(Me.txtCCaddress)
        Me.KryptonPanel.Controls.Add(Me.txtRecipientName)
        Me.KryptonPanel.Controls.Add(Me.picCCaddress)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel3)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel5)
        Me.KryptonPanel.Controls.Add(Me.picRecipientAddress)
        Me.KryptonPanel.Controls.Add(Me.txtCCname)
        Me.KryptonPanel.Controls.Add(Me.txtRecipientAddress)
        Me.KryptonPanel.Controls.Add(Me.picCCname)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel4)
        Me.KryptonPanel.Controls.Add(Me.PanelSendMail1)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelStandalone
        Me.KryptonPanel.Size = New System.Drawing.Size(614, 470)
        Me.KryptonPanel.TabIndex = 0
        '
        'picSendMail
        '
        Me.picSendMail.BackColor = System.Drawing.Color.Transparent
        Me.picSendMail.Image = My.Resources.Resources.mail_earth_gearwheel1
        Me.picSendMail.Location = New System.Drawing.Point(12, 426)
        Me.picSendMail.Name = "picSendMail"
        Me.picSendMail.Size = New System.Drawing.Size(32, 32)
        Me.picSendMail.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSendMail.TabIndex = 141
        Me.picSendMail.TabStop = False
        '
        'KryptonNavigator1
        '
        Me.KryptonNavigator1.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.KryptonNavigator1.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.KryptonNavigator1.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.KryptonNavigator1.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.ButtonStandalone
        Me.KryptonNavigator1.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.KryptonNavigator1.Header.HeaderVisibleSecondary = False
        Me.KryptonNavigator1.Location = New System.Drawing.Point(352, 11)
        Me.KryptonNavigator1.Name = "KryptonNavigator1"
        Me.KryptonNavigator1.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.BarTabGroup
        Me.KryptonNavigator1.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage1, Me.KryptonPage2})
        Me.KryptonNavigator1.SelectedIndex = 0
        Me.KryptonNavigator1.Size = New System.Drawing.Size(250, 244)
        Me.KryptonNavigator1.TabIndex = 140
        Me.KryptonNavigator1.Text = "KryptonNavigator1"
        '
        'KryptonPage1
        '
        Me.KryptonPage1.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage1.Controls.Add(Me.chkAddressValidation)
        Me.KryptonPage1.Controls.Add(Me.cmbNotification)
        Me.KryptonPage1.Controls.Add(Me.KryptonLabel16)
        Me.KryptonPage1.Controls.Add(Me.cmbPriority)
        Me.KryptonPage1.Controls.Add(Me.KryptonLabel15)
        Me.KryptonPage1.Controls.Add(Me.chkHTML)
        Me.KryptonPage1.Controls.Add(Me.panelSendMail2)
        Me.KryptonPage1.Flags = 65535
        Me.KryptonPage1.LastVisibleSet = True
        Me.KryptonPage1.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage1.Name = "KryptonPage1"
        Me.KryptonPage1.Size = New System.Drawing.Size(246, 220)
        Me.KryptonPage1.Text = "KryptonPage1"
        Me.KryptonPage1.TextTitle = "Options"
        Me.KryptonPage1.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage1.UniqueName = "55FE071C688646D955FE071C688646D9"
        '
        'chkAddressValidation
        '
        Me.chkAddressValidation.Checked = True
        Me.chkAddressValidation.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAddressValidation.Location = New System.Drawing.Point(100, 175)
        Me.chkAddressValidation.Name = "chkAddressValidation"
        Me.chkAddressValidation.Size = New System.Drawing.Size(126, 20)
        Me.chkAddressValidation.TabIndex = 128
        Me.chkAddressValidation.Values.Text = "Address Validation"
        '
        'cmbNotification
        '
        Me.cmbNotification.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNotification.DropDownWidth = 121
        Me.cmbNotification.Location = New System.Drawing.Point(100, 151)
        Me.cmbNotification.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.cmbNotification.Name = "cmbNotification"
        Me.cmbNotification.Size = New System.Drawing.Size(121, 21)
        Me.cmbNotification.TabIndex = 127
        '
        'KryptonLabel16
        '
        Me.KryptonLabel16.Location = New System.Drawing.Point(17, 152)
        Me.KryptonLabel16.Name = "KryptonLabel16"
        Me.KryptonLabel16.Size = New System.Drawing.Size(81, 20)
        Me.KryptonLabel16.TabIndex = 126
        Me.KryptonLabel16.Values.Text = "Notification :"
        '
        'cmbPriority
        '
        Me.cmbPriority.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPriority.DropDownWidth = 121
        Me.cmbPriority.Items.AddRange(New Object() {"Low", "Normal", "High"})
        Me.cmbPriority.Location = New System.Drawing.Point(100, 122)
        Me.cmbPriority.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.cmbPriority.Name = "cmbPriority"
        Me.cmbPriority.Size = New System.Drawing.Size(121, 21)
        Me.cmbPriority.TabIndex = 125
        '
        'KryptonLabel15
        '
        Me.KryptonLabel15.Location = New System.Drawing.Point(43, 123)
        Me.KryptonLabel15.Name = "KryptonLabel15"
        Me.KryptonLabel15.Size = New System.Drawing.Size(55, 20)
        Me.KryptonLabel15.TabIndex = 124
        Me.KryptonLabel15.Values.Text = "Priority :"
        '
        'chkHTML
        '
        Me.chkHTML.Location = New System.Drawing.Point(100, 195)
        Me.chkHTML.Name = "chkHTML"
        Me.chkHTML.Size = New System.Drawing.Size(50, 20)
        Me.chkHTML.TabIndex = 121
        Me.chkHTML.Values.Text = "Html"
        '
        'panelSendMail2
        '
        Me.panelSendMail2.BackColor = System.Drawing.Color.Transparent
        Me.panelSendMail2.Controls.Add(Me.KryptonLabel17)
        Me.panelSendMail2.Controls.Add(Me.txtPassword)
        Me.panelSendMail2.Controls.Add(Me.picPort)
        Me.panelSendMail2.Controls.Add(Me.txtPort)
        Me.panelSendMail2.Controls.Add(Me.KryptonLabel11)
        Me.panelSendMail2.Controls.Add(Me.picTimeout)
        Me.panelSendMail2.Controls.Add(Me.txtTimeout)
        Me.panelSendMail2.Controls.Add(Me.KryptonLabel12)
        Me.panelSendMail2.Controls.Add(Me.picUsername)
        Me.panelSendMail2.Controls.Add(Me.KryptonLabel14)
        Me.panelSendMail2.Controls.Add(Me.txtUsername)
        Me.panelSendMail2.Controls.Add(Me.KryptonLabel13)
        Me.panelSendMail2.Controls.Add(Me.picPassword)
        Me.panelSendMail2.Controls.Add(Me.chkEnableSSL)
        Me.panelSendMail2.Location = New System.Drawing.Point(7, 7)
        Me.panelSendMail2.Name = "panelSendMail2"
        Me.panelSendMail2.Size = New System.Drawing.Size(235, 111)
        Me.panelSendMail2.TabIndex = 143
        '
        'KryptonLabel17
        '
        Me.KryptonLabel17.Location = New System.Drawing.Point(151, 31)
        Me.KryptonLabel17.Name = "KryptonLabel17"
        Me.KryptonLabel17.Size = New System.Drawing.Size(31, 20)
        Me.KryptonLabel17.TabIndex = 141
        Me.KryptonLabel17.Values.Text = "sec."
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(93, 87)
        Me.txtPassword.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtPassword.Size = New System.Drawing.Size(121, 20)
        Me.txtPassword.TabIndex = 118
        Me.txtPassword.UseSystemPasswordChar = True
        '
        'picPort
        '
        Me.picPort.BackColor = System.Drawing.Color.Transparent
        Me.picPort.Image = My.Resources.Resources.pin_blue
        Me.picPort.Location = New System.Drawing.Point(71, 5)
        Me.picPort.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPort.Name = "picPort"
        Me.picPort.Size = New System.Drawing.Size(16, 16)
        Me.picPort.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPort.TabIndex = 108
        Me.picPort.TabStop = False
        '
        'txtPort
        '
        Me.txtPort.Location = New System.Drawing.Point(93, 3)
        Me.txtPort.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtPort.Name = "txtPort"
        Me.txtPort.Size = New System.Drawing.Size(56, 20)
        Me.txtPort.TabIndex = 109
        Me.txtPort.Text = "25"
        Me.txtPort.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'KryptonLabel11
        '
        Me.KryptonLabel11.Location = New System.Drawing.Point(30, 3)
        Me.KryptonLabel11.Name = "KryptonLabel11"
        Me.KryptonLabel11.Size = New System.Drawing.Size(39, 20)
        Me.KryptonLabel11.TabIndex = 110
        Me.KryptonLabel11.Values.Text = "Port :"
        '
        'picTimeout
        '
        Me.picTimeout.BackColor = System.Drawing.Color.Transparent
        Me.picTimeout.Image = My.Resources.Resources.pin_blue
        Me.picTimeout.Location = New System.Drawing.Point(71, 33)
        Me.picTimeout.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picTimeout.Name = "picTimeout"
        Me.picTimeout.Size = New System.Drawing.Size(16, 16)
        Me.picTimeout.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTimeout.TabIndex = 111
        Me.picTimeout.TabStop = False
        '
        'txtTimeout
        '
        Me.txtTimeout.Location = New System.Drawing.Point(93, 31)
        Me.txtTimeout.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.txtTimeout.Name = "txtTimeout"
        Me.txtTimeout.Size = New System.Drawing.Size(56, 20)
        Me.txtTimeout.TabIndex = 112
        Me.txtTimeout.Text = "30"
        Me.txtTimeout.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'KryptonLabel12
        '
        Me.KryptonLabel12.Location = New System.Drawing.Point(7, 31)
        Me.KryptonLabel12.Name = "KryptonLabel12"
        Me.KryptonLabel12.Size = New System.Drawing.Size(62, 20)
        Me.KryptonLabel12.TabIndex = 113
        Me.KryptonLabel12.Values.Text = "Timeout :"
        '
        'picUsername
        '
        Me.picUsername.BackColor = System.Drawing.Color.Transparent
        Me.picUsername.Image = My.Resources.Resources.pin_blue
        Me.picUsername.Location = New System.Drawing.Point(71, 61)
        Me.picUsername.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picUsername.Name = "picUsername"
        Me.picUsername.Size = New System.Drawing.Size(16, 16)
        Me.picUsername.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picUsername.TabIndex = 114
        Me.picUsername.TabStop = False
        '
        'KryptonLabel14
        '
        Me.KryptonLabel14.Location = New System.Drawing.Point(1, 87)
        Me.KryptonLabel14.Name = "KryptonLabel14"
        Me.KryptonLabel14.Size = New System.Drawing.Size(68, 20)
        Me.KryptonLabel14.TabIndex = 119
        Me.KryptonLabel14.Values.Text = "Password :"
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(93, 59)
        Me.txtUsername.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(121, 20)
        Me.txtUsername.TabIndex = 115
        '
        'KryptonLabel13
        '
        Me.KryptonLabel13.Location = New System.Drawing.Point(-2, 59)
        Me.KryptonLabel13.Name = "KryptonLabel13"
        Me.KryptonLabel13.Size = New System.Drawing.Size(71, 20)
        Me.KryptonLabel13.TabIndex = 116
        Me.KryptonLabel13.Values.Text = "Username :"
        '
        'picPassword
        '
        Me.picPassword.BackColor = System.Drawing.Color.Transparent
        Me.picPassword.Image = My.Resources.Resources.pin_blue
        Me.picPassword.Location = New System.Drawing.Point(71, 89)
        Me.picPassword.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPassword.Name = "picPassword"
        Me.picPassword.Size = New System.Drawing.Size(16, 16)
        Me.picPassword.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPassword.TabIndex = 117
        Me.picPassword.TabStop = False
        '
        'chkEnableSSL
        '
        Me.chkEnableSSL.Location = New System.Drawing.Point(154, 3)
        Me.chkEnableSSL.Name = "chkEnableSSL"
        Me.chkEnableSSL.Size = New System.Drawing.Size(82, 20)
        Me.chkEnableSSL.TabIndex = 120
        Me.chkEnableSSL.Values.Text = "Enable SSL"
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
        Me.KryptonPage2.UniqueName = "99F203D60D12448D99F203D60D12448D"
        '
        'cmdBrowseAttachments
        '
        Me.cmdBrowseAttachments.AutoSize = True
        Me.cmdBrowseAttachments.Location = New System.Drawing.Point(577, 396)
        Me.cmdBrowseAttachments.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseAttachments.Name = "cmdBrowseAttachments"
        Me.cmdBrowseAttachments.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseAttachments.TabIndex = 139
        Me.cmdBrowseAttachments.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseAttachments.Values.Text = ""
        '
        'KryptonLabel10
        '
        Me.KryptonLabel10.Location = New System.Drawing.Point(37, 400)
        Me.KryptonLabel10.Name = "KryptonLabel10"
        Me.KryptonLabel10.Size = New System.Drawing.Size(85, 20)
        Me.KryptonLabel10.TabIndex = 138
        Me.KryptonLabel10.Values.Text = "Attachments :"
        '
        'picIcon
        '
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = My.Resources.Resources.il_SMTPmail
        Me.picIcon.Location = New System.Drawing.Point(12, 426)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 101
        Me.picIcon.TabStop = False
        '
        'txtAttachments
        '
        Me.txtAttachments.Location = New System.Drawing.Point(146, 400)
        Me.txtAttachments.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.txtAttachments.Name = "txtAttachments"
        Me.txtAttachments.Size = New System.Drawing.Size(425, 20)
        Me.txtAttachments.TabIndex = 137
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(49, 433)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(436, 25)
        Me.cmdOk.TabIndex = 102
        Me.cmdOk.Values.Text = "&Ok"
        '
        'picAttachments
        '
        Me.picAttachments.BackColor = System.Drawing.Color.Transparent
        Me.picAttachments.Image = My.Resources.Resources.pin_blue
        Me.picAttachments.Location = New System.Drawing.Point(124, 402)
        Me.picAttachments.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picAttachments.Name = "picAttachments"
        Me.picAttachments.Size = New System.Drawing.Size(16, 16)
        Me.picAttachments.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picAttachments.TabIndex = 136
        Me.picAttachments.TabStop = False
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(491, 433)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 103
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'KryptonLabel9
        '
        Me.KryptonLabel9.Location = New System.Drawing.Point(57, 263)
        Me.KryptonLabel9.Name = "KryptonLabel9"
        Me.KryptonLabel9.Size = New System.Drawing.Size(65, 20)
        Me.KryptonLabel9.TabIndex = 135
        Me.KryptonLabel9.Values.Text = "Message :"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.is_SMTPmail
        Me.PictureBox1.Location = New System.Drawing.Point(50, 426)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 104
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'txtMessage
        '
        Me.txtMessage.Location = New System.Drawing.Point(146, 263)
        Me.txtMessage.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.txtMessage.Multiline = True
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMessage.Size = New System.Drawing.Size(456, 129)
        Me.txtMessage.TabIndex = 134
        '
        'picMessage
        '
        Me.picMessage.BackColor = System.Drawing.Color.Transparent
        Me.picMessage.Image = My.Resources.Resources.pin_blue
        Me.picMessage.Location = New System.Drawing.Point(124, 265)
        Me.picMessage.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picMessage.Name = "picMessage"
        Me.picMessage.Size = New System.Drawing.Size(16, 16)
        Me.picMessage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMessage.TabIndex = 133
        Me.picMessage.TabStop = False
        '
        'KryptonLabel8
        '
        Me.KryptonLabel8.Location = New System.Drawing.Point(65, 235)
        Me.KryptonLabel8.Name = "KryptonLabel8"
        Me.KryptonLabel8.Size = New System.Drawing.Size(57, 20)
        Me.KryptonLabel8.TabIndex = 132
        Me.KryptonLabel8.Values.Text = "Subject :"
        '
        'picSenderName
        '
        Me.picSenderName.BackColor = System.Drawing.Color.Transparent
        Me.picSenderName.Image = My.Resources.Resources.pin_blue
        Me.picSenderName.Location = New System.Drawing.Point(124, 41)
        Me.picSenderName.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSenderName.Name = "picSenderName"
        Me.picSenderName.Size = New System.Drawing.Size(16, 16)
        Me.picSenderName.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSenderName.TabIndex = 109
        Me.picSenderName.TabStop = False
        '
        'txtSubject
        '
        Me.txtSubject.Location = New System.Drawing.Point(146, 235)
        Me.txtSubject.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.txtSubject.Name = "txtSubject"
        Me.txtSubject.Size = New System.Drawing.Size(198, 20)
        Me.txtSubject.TabIndex = 131
        '
        'txtSenderName
        '
        Me.txtSenderName.Location = New System.Drawing.Point(146, 39)
        Me.txtSenderName.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.txtSenderName.Name = "txtSenderName"
        Me.txtSenderName.Size = New System.Drawing.Size(198, 20)
        Me.txtSenderName.TabIndex = 110
        '
        'picSubject
        '
        Me.picSubject.BackColor = System.Drawing.Color.Transparent
        Me.picSubject.Image = My.Resources.Resources.pin_blue
        Me.picSubject.Location = New System.Drawing.Point(124, 237)
        Me.picSubject.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSubject.Name = "picSubject"
        Me.picSubject.Size = New System.Drawing.Size(16, 16)
        Me.picSubject.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSubject.TabIndex = 130
        Me.picSubject.TabStop = False
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(31, 39)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(91, 20)
        Me.KryptonLabel2.TabIndex = 111
        Me.KryptonLabel2.Values.Text = "Sender Name :"
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(36, 207)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(86, 20)
        Me.KryptonLabel7.TabIndex = 129
        Me.KryptonLabel7.Values.Text = "BCC Address :"
        '
        'picSenderAddress
        '
        Me.picSenderAddress.BackColor = System.Drawing.Color.Transparent
        Me.picSenderAddress.Image = My.Resources.Resources.pin_blue
        Me.picSenderAddress.Location = New System.Drawing.Point(124, 69)
        Me.picSenderAddress.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSenderAddress.Name = "picSenderAddress"
        Me.picSenderAddress.Size = New System.Drawing.Size(16, 16)
        Me.picSenderAddress.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSenderAddress.TabIndex = 112
        Me.picSenderAddress.TabStop = False
        '
        'txtBCCaddress
        '
        Me.txtBCCaddress.Location = New System.Drawing.Point(146, 207)
        Me.txtBCCaddress.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.txtBCCaddress.Name = "txtBCCaddress"
        Me.txtBCCaddress.Size = New System.Drawing.Size(198, 20)
        Me.txtBCCaddress.TabIndex = 128
        '
        'txtSenderAddress
        '
        Me.txtSenderAddress.Location = New System.Drawing.Point(146, 67)
        Me.txtSenderAddress.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.txtSenderAddress.Name = "txtSenderAddress"
        Me.txtSenderAddress.Size = New System.Drawing.Size(198, 20)
        Me.txtSenderAddress.TabIndex = 113
        '
        'picBCCaddress
        '
        Me.picBCCaddress.BackColor = System.Drawing.Color.Transparent
        Me.picBCCaddress.Image = My.Resources.Resources.pin_blue
        Me.picBCCaddress.Location = New System.Drawing.Point(124, 209)
        Me.picBCCaddress.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picBCCaddress.Name = "picBCCaddress"
        Me.picBCCaddress.Size = New System.Drawing.Size(16, 16)
        Me.picBCCaddress.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picBCCaddress.TabIndex = 127
        Me.picBCCaddress.TabStop = False
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(20, 67)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(102, 20)
        Me.KryptonLabel1.TabIndex = 114
        Me.KryptonLabel1.Values.Text = "Sender Address :"
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.Location = New System.Drawing.Point(43, 179)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(79, 20)
        Me.KryptonLabel6.TabIndex = 126
        Me.KryptonLabel6.Values.Text = "CC Address :"
        '
        'picRecipientName
        '
        Me.picRecipientName.BackColor = System.Drawing.Color.Transparent
        Me.picRecipientName.Image = My.Resources.Resources.pin_blue
        Me.picRecipientName.Location = New System.Drawing.Point(124, 97)
        Me.picRecipientName.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picRecipientName.Name = "picRecipientName"
        Me.picRecipientName.Size = New System.Drawing.Size(16, 16)
        Me.picRecipientName.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRecipientName.TabIndex = 115
        Me.picRecipientName.TabStop = False
        '
        'txtCCaddress
        '
        Me.txtCCaddress.Location = New System.Drawing.Point(146, 179)
        Me.txtCCaddress.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.txtCCaddress.Name = "txtCCaddress"
        Me.txtCCaddress.Size = New System.Drawing.Size(198, 20)
        Me.txtCCaddress.TabIndex = 125
        '
        'txtRecipientName
        '
        Me.txtRecipientName.Location = New System.Drawing.Point(146, 95)
        Me.txtRecipientName.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.txtRecipientName.Name = "txtRecipientName"
        Me.txtRecipientName.Size = New System.Drawing.Size(198, 20)
        Me.txtRecipientName.TabIndex = 116
        '
        'picCCaddress
        '
        Me.picCCaddress.BackColor = System.Drawing.Color.Transparent
        Me.picCCaddress.Image = My.Resources.Resources.pin_blue
        Me.picCCaddress.Location = New System.Drawing.Point(124, 181)
        Me.picCCaddress.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picCCaddress.Name = "picCCaddress"
        Me.picCCaddress.Size = New System.Drawing.Size(16, 16)
        Me.picCCaddress.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picCCaddress.TabIndex = 124
        Me.picCCaddress.TabStop = False
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(19, 95)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(103, 20)
        Me.KryptonLabel3.TabIndex = 117
        Me.KryptonLabel3.Values.Text = "Recipient Name :"
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(54, 151)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(68, 20)
        Me.KryptonLabel5.TabIndex = 123
        Me.KryptonLabel5.Values.Text = "CC Name :"
        '
        'picRecipientAddress
        '
        Me.picRecipientAddress.BackColor = System.Drawing.Color.Transparent
        Me.picRecipientAddress.Image = My.Resources.Resources.pin_blue
        Me.picRecipientAddress.Location = New System.Drawing.Point(124, 125)
        Me.picRecipientAddress.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picRecipientAddress.Name = "picRecipientAddress"
        Me.picRecipientAddress.Size = New System.Drawing.Size(16, 16)
        Me.picRecipientAddress.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRecipientAddress.TabIndex = 118
        Me.picRecipientAddress.TabStop = False
        '
        'txtCCname
        '
        Me.txtCCname.Location = New System.Drawing.Point(146, 151)
        Me.txtCCname.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.txtCCname.Name = "txtCCname"
        Me.txtCCname.Size = New System.Drawing.Size(198, 20)
        Me.txtCCname.TabIndex = 122
        '
        'txtRecipientAddress
        '
        Me.txtRecipientAddress.Location = New System.Drawing.Point(146, 123)
        Me.txtRecipientAddress.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.txtRecipientAddress.Name = "txtRecipientAddress"
        Me.txtRecipientAddress.Size = New System.Drawing.Size(198, 20)
        Me.txtRecipientAddress.TabIndex = 119
        '
        'picCCname
        '
        Me.picCCname.BackColor = System.Drawing.Color.Transparent
        Me.picCCname.Image = My.Resources.Resources.pin_blue
        Me.picCCname.Location = New System.Drawing.Point(124, 153)
        Me.picCCname.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picCCname.Name = "picCCname"
        Me.picCCname.Size = New System.Drawing.Size(16, 16)
        Me.picCCname.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picCCname.TabIndex = 121
        Me.picCCname.TabStop = False
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(8, 123)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(114, 20)
        Me.KryptonLabel4.TabIndex = 120
        Me.KryptonLabel4.Values.Text = "Recipient Address :"
        '
        'PanelSendMail1
        '
        Me.PanelSendMail1.BackColor = System.Drawing.Color.Transparent
        Me.PanelSendMail1.Controls.Add(Me.txtSMTPserver)
        Me.PanelSendMail1.Controls.Add(Me.picSMTPserver)
        Me.PanelSendMail1.Controls.Add(Me.lblSource)
        Me.PanelSendMail1.Location = New System.Drawing.Point(8, 3)
        Me.PanelSendMail1.Name = "PanelSendMail1"
        Me.PanelSendMail1.Size = New System.Drawing.Size(340, 32)
        Me.PanelSendMail1.TabIndex = 142
        '
        'txtSMTPserver
        '
        Me.txtSMTPserver.Location = New System.Drawing.Point(138, 8)
        Me.txtSMTPserver.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtSMTPserver.Name = "txtSMTPserver"
        Me.txtSMTPserver.Size = New System.Drawing.Size(198, 20)
        Me.txtSMTPserver.TabIndex = 106
        '
        'picSMTPserver
        '
        Me.picSMTPserver.BackColor = System.Drawing.Color.Transparent
        Me.picSMTPserver.Image = My.Resources.Resources.pin_blue
        Me.picSMTPserver.Location = New System.Drawing.Point(116, 10)
        Me.picSMTPserver.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSMTPserver.Name = "picSMTPserver"
        Me.picSMTPserver.Size = New System.Drawing.Size(16, 16)
        Me.picSMTPserver.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSMTPserver.TabIndex = 105
        Me.picSMTPserver.TabStop = False
        '
        'lblSource
        '
        Me.lblSource.Location = New System.Drawing.Point(29, 8)
        Me.lblSource.Name = "lblSource"
        Me.lblSource.Size = New System.Drawing.Size(85, 20)
        Me.lblSource.TabIndex = 107
        Me.lblSource.Values.Text = "SMTP Server :"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandSMTPmail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(614, 470)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandSMTPmail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SMTPmail Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.picSendMail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KryptonNavigator1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonNavigator1.ResumeLayout(False)
        CType(Me.KryptonPage1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage1.ResumeLayout(False)
        Me.KryptonPage1.PerformLayout()
        CType(Me.cmbNotification, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbPriority, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelSendMail2.ResumeLayout(False)
        Me.panelSendMail2.PerformLayout()
        CType(Me.picPort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTimeout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUsername, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KryptonPage2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAttachments, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMessage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSenderName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubject, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSenderAddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBCCaddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRecipientName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCCaddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRecipientAddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCCname, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelSendMail1.ResumeLayout(False)
        Me.PanelSendMail1.PerformLayout()
        CType(Me.picSMTPserver, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents lblSource As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtSMTPserver As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picSMTPserver As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtCCaddress As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picCCaddress As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtCCname As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picCCname As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtRecipientAddress As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picRecipientAddress As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtRecipientName As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picRecipientName As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtSenderAddress As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picSenderAddress As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtSenderName As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picSenderName As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel10 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtAttachments As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picAttachments As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel9 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtMessage As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picMessage As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel8 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtSubject As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picSubject As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtBCCaddress As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picBCCaddress As System.Windows.Forms.PictureBox
    Friend WithEvents cmdBrowseAttachments As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents KryptonNavigator1 As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage1 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents KryptonPage2 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents KryptonLabel11 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtPort As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picPort As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel12 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtTimeout As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picTimeout As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel13 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtUsername As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picUsername As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel14 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtPassword As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picPassword As System.Windows.Forms.PictureBox
    Friend WithEvents chkEnableSSL As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkHTML As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents cmbPriority As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel15 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmbNotification As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel16 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents chkAddressValidation As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonLabel17 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picSendMail As System.Windows.Forms.PictureBox
    Friend WithEvents panelSendMail2 As System.Windows.Forms.Panel
    Friend WithEvents PanelSendMail1 As System.Windows.Forms.Panel
End Class
