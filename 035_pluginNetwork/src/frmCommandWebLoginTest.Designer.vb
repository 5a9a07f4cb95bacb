<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandWebLoginTest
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
        Me.KryptonLabel8 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtPasswordField = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picPasswordField = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtUsernameField = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picUsernameField = New System.Windows.Forms.PictureBox()
        Me.chkSaveDuration = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.navSaveDuration = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage1 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.cmbVarDuration = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkSaveResult = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.navSaveResult = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage5 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.cmbVarResult = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel12 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtLogoutURL = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picLogoutURL = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtLoginFailSearchText = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picLoginFailSearchText = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtPassword = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picPassword = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtUsername = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picUsername = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtURL = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picURL = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.picPasswordField, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUsernameField, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.navSaveDuration, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navSaveDuration.SuspendLayout()
        CType(Me.KryptonPage1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage1.SuspendLayout()
        CType(Me.cmbVarDuration, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.navSaveResult, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navSaveResult.SuspendLayout()
        CType(Me.KryptonPage5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage5.SuspendLayout()
        CType(Me.cmbVarResult, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLogoutURL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoginFailSearchText, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUsername, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picURL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel8)
        Me.KryptonPanel.Controls.Add(Me.txtPasswordField)
        Me.KryptonPanel.Controls.Add(Me.picPasswordField)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel7)
        Me.KryptonPanel.Controls.Add(Me.txtUsernameField)
        Me.KryptonPanel.Controls.Add(Me.picUsernameField)
        Me.KryptonPanel.Controls.Add(Me.chkSaveDuration)
        Me.KryptonPanel.Controls.Add(Me.navSaveDuration)
        Me.KryptonPanel.Controls.Add(Me.chkSaveResult)
        Me.KryptonPanel.Controls.Add(Me.navSaveResult)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel5)
        Me.KryptonPanel.Controls.Add(Me.txtLogoutURL)
        Me.KryptonPanel.Controls.Add(Me.picLogoutURL)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel4)
        Me.KryptonPanel.Controls.Add(Me.txtLoginFailSearchText)
        Me.KryptonPanel.Controls.Add(Me.picLoginFailSearchText)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel3)
        Me.KryptonPanel.Controls.Add(Me.txtPassword)
        Me.KryptonPanel.Controls.Add(Me.picPassword)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonPanel.Controls.Add(Me.txtUsername)
        Me.KryptonPanel.Controls.Add(Me.picUsername)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel.Controls.Add(Me.txtURL)
        Me.KryptonPanel.Controls.Add(Me.picURL)
        Me.KryptonPanel.Controls.Add(Me.PictureBox1)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.KryptonPanel.Size = New System.Drawing.Size(423, 510)
        Me.KryptonPanel.TabIndex = 0
        '
        'KryptonLabel8
        '
        Me.KryptonLabel8.Location = New System.Drawing.Point(32, 104)
        Me.KryptonLabel8.Name = "KryptonLabel8"
        Me.KryptonLabel8.Size = New System.Drawing.Size(124, 20)
        Me.KryptonLabel8.TabIndex = 142
        Me.KryptonLabel8.Values.Text = "Password  formfield :"
        '
        'txtPasswordField
        '
        Me.txtPasswordField.Location = New System.Drawing.Point(35, 126)
        Me.txtPasswordField.Name = "txtPasswordField"
        Me.txtPasswordField.Size = New System.Drawing.Size(161, 20)
        Me.txtPasswordField.TabIndex = 3
        '
        'picPasswordField
        '
        Me.picPasswordField.BackColor = System.Drawing.Color.Transparent
        Me.picPasswordField.Image = My.Resources.Resources.pin_blue
        Me.picPasswordField.Location = New System.Drawing.Point(13, 128)
        Me.picPasswordField.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPasswordField.Name = "picPasswordField"
        Me.picPasswordField.Size = New System.Drawing.Size(16, 16)
        Me.picPasswordField.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPasswordField.TabIndex = 141
        Me.picPasswordField.TabStop = False
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(32, 56)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(128, 20)
        Me.KryptonLabel7.TabIndex = 139
        Me.KryptonLabel7.Values.Text = "Username  formfield :"
        '
        'txtUsernameField
        '
        Me.txtUsernameField.Location = New System.Drawing.Point(35, 78)
        Me.txtUsernameField.Name = "txtUsernameField"
        Me.txtUsernameField.Size = New System.Drawing.Size(161, 20)
        Me.txtUsernameField.TabIndex = 1
        '
        'picUsernameField
        '
        Me.picUsernameField.BackColor = System.Drawing.Color.Transparent
        Me.picUsernameField.Image = My.Resources.Resources.pin_blue
        Me.picUsernameField.Location = New System.Drawing.Point(13, 80)
        Me.picUsernameField.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picUsernameField.Name = "picUsernameField"
        Me.picUsernameField.Size = New System.Drawing.Size(16, 16)
        Me.picUsernameField.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picUsernameField.TabIndex = 138
        Me.picUsernameField.TabStop = False
        '
        'chkSaveDuration
        '
        Me.chkSaveDuration.Location = New System.Drawing.Point(37, 359)
        Me.chkSaveDuration.Name = "chkSaveDuration"
        Me.chkSaveDuration.Size = New System.Drawing.Size(60, 20)
        Me.chkSaveDuration.TabIndex = 9
        Me.chkSaveDuration.Values.Text = "Enable"
        '
        'navSaveDuration
        '
        Me.navSaveDuration.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navSaveDuration.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navSaveDuration.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navSaveDuration.Enabled = False
        Me.navSaveDuration.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.HeaderGroupSeparator
        Me.navSaveDuration.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.navSaveDuration.Header.HeaderVisibleSecondary = False
        Me.navSaveDuration.Location = New System.Drawing.Point(35, 358)
        Me.navSaveDuration.Name = "navSaveDuration"
        Me.navSaveDuration.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.HeaderGroup
        Me.navSaveDuration.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage1})
        Me.navSaveDuration.SelectedIndex = 0
        Me.navSaveDuration.Size = New System.Drawing.Size(371, 92)
        Me.navSaveDuration.StateCommon.HeaderGroup.HeaderPrimary.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.navSaveDuration.TabIndex = 136
        Me.navSaveDuration.Text = "KryptonNavigator1"
        '
        'KryptonPage1
        '
        Me.KryptonPage1.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage1.Controls.Add(Me.cmbVarDuration)
        Me.KryptonPage1.Controls.Add(Me.KryptonLabel6)
        Me.KryptonPage1.Flags = 65535
        Me.KryptonPage1.LastVisibleSet = True
        Me.KryptonPage1.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage1.Name = "KryptonPage1"
        Me.KryptonPage1.Size = New System.Drawing.Size(367, 68)
        Me.KryptonPage1.Text = "KryptonPage1"
        Me.KryptonPage1.TextTitle = "Save Duration to Variable"
        Me.KryptonPage1.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage1.UniqueName = "BEB20855427D4A33BEB20855427D4A33"
        '
        'cmbVarDuration
        '
        Me.cmbVarDuration.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVarDuration.DropDownWidth = 299
        Me.cmbVarDuration.Location = New System.Drawing.Point(28, 35)
        Me.cmbVarDuration.Margin = New System.Windows.Forms.Padding(10, 3, 15, 3)
        Me.cmbVarDuration.Name = "cmbVarDuration"
        Me.cmbVarDuration.Size = New System.Drawing.Size(313, 21)
        Me.cmbVarDuration.TabIndex = 10
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.Location = New System.Drawing.Point(26, 13)
        Me.KryptonLabel6.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(97, 20)
        Me.KryptonLabel6.TabIndex = 122
        Me.KryptonLabel6.Values.Text = "Variable Name :"
        '
        'chkSaveResult
        '
        Me.chkSaveResult.Location = New System.Drawing.Point(37, 255)
        Me.chkSaveResult.Name = "chkSaveResult"
        Me.chkSaveResult.Size = New System.Drawing.Size(60, 20)
        Me.chkSaveResult.TabIndex = 7
        Me.chkSaveResult.Values.Text = "Enable"
        '
        'navSaveResult
        '
        Me.navSaveResult.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navSaveResult.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navSaveResult.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navSaveResult.Enabled = False
        Me.navSaveResult.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.HeaderGroupSeparator
        Me.navSaveResult.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.navSaveResult.Header.HeaderVisibleSecondary = False
        Me.navSaveResult.Location = New System.Drawing.Point(35, 254)
        Me.navSaveResult.Name = "navSaveResult"
        Me.navSaveResult.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.HeaderGroup
        Me.navSaveResult.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage5})
        Me.navSaveResult.SelectedIndex = 0
        Me.navSaveResult.Size = New System.Drawing.Size(371, 92)
        Me.navSaveResult.StateCommon.HeaderGroup.HeaderPrimary.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.navSaveResult.TabIndex = 134
        Me.navSaveResult.Text = "KryptonNavigator1"
        '
        'KryptonPage5
        '
        Me.KryptonPage5.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage5.Controls.Add(Me.cmbVarResult)
        Me.KryptonPage5.Controls.Add(Me.KryptonLabel12)
        Me.KryptonPage5.Flags = 65535
        Me.KryptonPage5.LastVisibleSet = True
        Me.KryptonPage5.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage5.Name = "KryptonPage5"
        Me.KryptonPage5.Size = New System.Drawing.Size(367, 68)
        Me.KryptonPage5.Text = "KryptonPage5"
        Me.KryptonPage5.TextTitle = "Save Result to Variable"
        Me.KryptonPage5.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage5.UniqueName = "BEB20855427D4A33BEB20855427D4A33"
        '
        'cmbVarResult
        '
        Me.cmbVarResult.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVarResult.DropDownWidth = 299
        Me.cmbVarResult.Location = New System.Drawing.Point(28, 35)
        Me.cmbVarResult.Margin = New System.Windows.Forms.Padding(10, 3, 15, 3)
        Me.cmbVarResult.Name = "cmbVarResult"
        Me.cmbVarResult.Size = New System.Drawing.Size(313, 21)
        Me.cmbVarResult.TabIndex = 8
        '
        'KryptonLabel12
        '
        Me.KryptonLabel12.Location = New System.Drawing.Point(26, 13)
        Me.KryptonLabel12.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel12.Name = "KryptonLabel12"
        Me.KryptonLabel12.Size = New System.Drawing.Size(97, 20)
        Me.KryptonLabel12.TabIndex = 122
        Me.KryptonLabel12.Values.Text = "Variable Name :"
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(32, 200)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(136, 20)
        Me.KryptonLabel5.TabIndex = 128
        Me.KryptonLabel5.Values.Text = "Logout URL (optional) :"
        '
        'txtLogoutURL
        '
        Me.txtLogoutURL.Location = New System.Drawing.Point(35, 222)
        Me.txtLogoutURL.Name = "txtLogoutURL"
        Me.txtLogoutURL.Size = New System.Drawing.Size(371, 20)
        Me.txtLogoutURL.TabIndex = 6
        '
        'picLogoutURL
        '
        Me.picLogoutURL.BackColor = System.Drawing.Color.Transparent
        Me.picLogoutURL.Image = My.Resources.Resources.pin_blue
        Me.picLogoutURL.Location = New System.Drawing.Point(13, 224)
        Me.picLogoutURL.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picLogoutURL.Name = "picLogoutURL"
        Me.picLogoutURL.Size = New System.Drawing.Size(16, 16)
        Me.picLogoutURL.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picLogoutURL.TabIndex = 127
        Me.picLogoutURL.TabStop = False
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(32, 152)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(129, 20)
        Me.KryptonLabel4.TabIndex = 125
        Me.KryptonLabel4.Values.Text = "Login fail search text :"
        '
        'txtLoginFailSearchText
        '
        Me.txtLoginFailSearchText.Location = New System.Drawing.Point(35, 174)
        Me.txtLoginFailSearchText.Name = "txtLoginFailSearchText"
        Me.txtLoginFailSearchText.Size = New System.Drawing.Size(371, 20)
        Me.txtLoginFailSearchText.TabIndex = 5
        '
        'picLoginFailSearchText
        '
        Me.picLoginFailSearchText.BackColor = System.Drawing.Color.Transparent
        Me.picLoginFailSearchText.Image = My.Resources.Resources.pin_blue
        Me.picLoginFailSearchText.Location = New System.Drawing.Point(13, 176)
        Me.picLoginFailSearchText.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picLoginFailSearchText.Name = "picLoginFailSearchText"
        Me.picLoginFailSearchText.Size = New System.Drawing.Size(16, 16)
        Me.picLoginFailSearchText.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picLoginFailSearchText.TabIndex = 124
        Me.picLoginFailSearchText.TabStop = False
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(242, 104)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(62, 20)
        Me.KryptonLabel3.TabIndex = 122
        Me.KryptonLabel3.Values.Text = "Password"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(245, 126)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtPassword.Size = New System.Drawing.Size(161, 20)
        Me.txtPassword.TabIndex = 4
        Me.txtPassword.UseSystemPasswordChar = True
        '
        'picPassword
        '
        Me.picPassword.BackColor = System.Drawing.Color.Transparent
        Me.picPassword.Image = My.Resources.Resources.pin_blue
        Me.picPassword.Location = New System.Drawing.Point(223, 128)
        Me.picPassword.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPassword.Name = "picPassword"
        Me.picPassword.Size = New System.Drawing.Size(16, 16)
        Me.picPassword.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPassword.TabIndex = 121
        Me.picPassword.TabStop = False
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(241, 56)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(71, 20)
        Me.KryptonLabel2.TabIndex = 119
        Me.KryptonLabel2.Values.Text = "Username :"
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(244, 78)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(161, 20)
        Me.txtUsername.TabIndex = 2
        '
        'picUsername
        '
        Me.picUsername.BackColor = System.Drawing.Color.Transparent
        Me.picUsername.Image = My.Resources.Resources.pin_blue
        Me.picUsername.Location = New System.Drawing.Point(222, 80)
        Me.picUsername.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picUsername.Name = "picUsername"
        Me.picUsername.Size = New System.Drawing.Size(16, 16)
        Me.picUsername.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picUsername.TabIndex = 118
        Me.picUsername.TabStop = False
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(32, 8)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(38, 20)
        Me.KryptonLabel1.TabIndex = 116
        Me.KryptonLabel1.Values.Text = "URL :"
        '
        'txtURL
        '
        Me.txtURL.Location = New System.Drawing.Point(35, 30)
        Me.txtURL.Name = "txtURL"
        Me.txtURL.Size = New System.Drawing.Size(371, 20)
        Me.txtURL.TabIndex = 0
        '
        'picURL
        '
        Me.picURL.BackColor = System.Drawing.Color.Transparent
        Me.picURL.Image = My.Resources.Resources.pin_blue
        Me.picURL.Location = New System.Drawing.Point(13, 32)
        Me.picURL.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picURL.Name = "picURL"
        Me.picURL.Size = New System.Drawing.Size(16, 16)
        Me.picURL.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picURL.TabIndex = 115
        Me.picURL.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.is_WebRequestPost
        Me.PictureBox1.Location = New System.Drawing.Point(50, 466)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 112
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(301, 473)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(110, 25)
        Me.cmdCancel.TabIndex = 12
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(49, 473)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(246, 25)
        Me.cmdOk.TabIndex = 11
        Me.cmdOk.Values.Text = "&Ok"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = My.Resources.Resources.il_WebRequestPost
        Me.picIcon.Location = New System.Drawing.Point(12, 466)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 111
        Me.picIcon.TabStop = False
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandWebLoginTest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(423, 510)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandWebLoginTest"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "WebLoginTest Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.picPasswordField, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUsernameField, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.navSaveDuration, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navSaveDuration.ResumeLayout(False)
        CType(Me.KryptonPage1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage1.ResumeLayout(False)
        Me.KryptonPage1.PerformLayout()
        CType(Me.cmbVarDuration, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.navSaveResult, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navSaveResult.ResumeLayout(False)
        CType(Me.KryptonPage5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage5.ResumeLayout(False)
        Me.KryptonPage5.PerformLayout()
        CType(Me.cmbVarResult, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLogoutURL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoginFailSearchText, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUsername, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picURL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtPassword As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picPassword As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtUsername As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picUsername As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtURL As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picURL As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtLogoutURL As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picLogoutURL As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtLoginFailSearchText As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picLoginFailSearchText As System.Windows.Forms.PictureBox
    Friend WithEvents chkSaveResult As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents navSaveResult As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage5 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents chkSaveDuration As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents navSaveDuration As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage1 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents cmbVarDuration As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmbVarResult As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel12 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents KryptonLabel8 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtPasswordField As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picPasswordField As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtUsernameField As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picUsernameField As System.Windows.Forms.PictureBox
End Class
