<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandADcreateUser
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
        Me.picPasswordLogon = New System.Windows.Forms.PictureBox()
        Me.txtPasswordLogon = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picUsername = New System.Windows.Forms.PictureBox()
        Me.txtUsername = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel8 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.opt2012 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.opt2008 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkEnable3 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.chkEnable2 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.chkEnable1 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.navMain = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.pageAccountProperties = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.navAccountProperties = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage1 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.chkOptionsEnable = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.groupOptions = New ComponentFactory.Krypton.Toolkit.KryptonGroupBox()
        Me.chkMustChangePassword = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkPasswordNeverExpires = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkNoChangePassword = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonGroupBox1 = New ComponentFactory.Krypton.Toolkit.KryptonGroupBox()
        Me.txtExpirationDate = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picExpirationDate = New System.Windows.Forms.PictureBox()
        Me.picExpiration = New System.Windows.Forms.PictureBox()
        Me.optPasswordUnchanged = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optPasswordNeverExpires = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optPasswordExpires = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.lbDate = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtPasswordExpiration = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.lblDays = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkUnlock = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.optEnableAccount = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optDisableAccount = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.picPassword = New System.Windows.Forms.PictureBox()
        Me.txtPassword = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.lblP2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblP1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtVerifyPassword = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.chkChangePassword = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.picVerifyPassword = New System.Windows.Forms.PictureBox()
        Me.pageGroupMembershipCreate = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.KryptonNavigator2 = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage4 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtGroups = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picGroups = New System.Windows.Forms.PictureBox()
        Me.pageGroupMembershipModify = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.navGroupMembership = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage2 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtGroupsAdd = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtGroupRemove = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picGroupsAdd = New System.Windows.Forms.PictureBox()
        Me.picGroupRemove = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.pageADproperties = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.navADproperties = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage3 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.gridProperties = New ComponentFactory.Krypton.Toolkit.KryptonDataGridView()
        Me.ColGroupDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDescriptionDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPropertyDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColValueDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dsMain = New System.Data.DataSet()
        Me.tableProperties = New System.Data.DataTable()
        Me.DataColumn1 = New System.Data.DataColumn()
        Me.DataColumn2 = New System.Data.DataColumn()
        Me.DataColumn3 = New System.Data.DataColumn()
        Me.DataColumn4 = New System.Data.DataColumn()
        Me.cmdCleanupList = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdLoadPropertyList = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.ilModifyUser = New System.Windows.Forms.PictureBox()
        Me.txtOU = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picDomain = New System.Windows.Forms.PictureBox()
        Me.picOU = New System.Windows.Forms.PictureBox()
        Me.txtDomain = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.chkLocalMachine = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.picLogonName = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtLogonName = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.picPasswordLogon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUsername, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.navMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navMain.SuspendLayout()
        CType(Me.pageAccountProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageAccountProperties.SuspendLayout()
        CType(Me.navAccountProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navAccountProperties.SuspendLayout()
        CType(Me.KryptonPage1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage1.SuspendLayout()
        CType(Me.groupOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.groupOptions.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupOptions.Panel.SuspendLayout()
        Me.groupOptions.SuspendLayout()
        CType(Me.KryptonGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroupBox1.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonGroupBox1.Panel.SuspendLayout()
        Me.KryptonGroupBox1.SuspendLayout()
        CType(Me.picExpirationDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picExpiration, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVerifyPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageGroupMembershipCreate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageGroupMembershipCreate.SuspendLayout()
        CType(Me.KryptonNavigator2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonNavigator2.SuspendLayout()
        CType(Me.KryptonPage4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage4.SuspendLayout()
        CType(Me.picGroups, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageGroupMembershipModify, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageGroupMembershipModify.SuspendLayout()
        CType(Me.navGroupMembership, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navGroupMembership.SuspendLayout()
        CType(Me.KryptonPage2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage2.SuspendLayout()
        CType(Me.picGroupsAdd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picGroupRemove, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageADproperties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageADproperties.SuspendLayout()
        CType(Me.navADproperties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navADproperties.SuspendLayout()
        CType(Me.KryptonPage3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage3.SuspendLayout()
        CType(Me.gridProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dsMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tableProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ilModifyUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDomain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOU, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLogonName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.picPasswordLogon)
        Me.KryptonPanel.Controls.Add(Me.txtPasswordLogon)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel7)
        Me.KryptonPanel.Controls.Add(Me.picUsername)
        Me.KryptonPanel.Controls.Add(Me.txtUsername)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel8)
        Me.KryptonPanel.Controls.Add(Me.opt2012)
        Me.KryptonPanel.Controls.Add(Me.opt2008)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonPanel.Controls.Add(Me.chkEnable3)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Controls.Add(Me.chkEnable2)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.chkEnable1)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.navMain)
        Me.KryptonPanel.Controls.Add(Me.PictureBox1)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel3)
        Me.KryptonPanel.Controls.Add(Me.ilModifyUser)
        Me.KryptonPanel.Controls.Add(Me.txtOU)
        Me.KryptonPanel.Controls.Add(Me.picDomain)
        Me.KryptonPanel.Controls.Add(Me.picOU)
        Me.KryptonPanel.Controls.Add(Me.txtDomain)
        Me.KryptonPanel.Controls.Add(Me.chkLocalMachine)
        Me.KryptonPanel.Controls.Add(Me.picLogonName)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel.Controls.Add(Me.txtLogonName)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelAlternate
        Me.KryptonPanel.Size = New System.Drawing.Size(611, 610)
        Me.KryptonPanel.TabIndex = 0
        '
        'picPasswordLogon
        '
        Me.picPasswordLogon.BackColor = System.Drawing.Color.Transparent
        Me.picPasswordLogon.Image = My.Resources.Resources.pin_blue
        Me.picPasswordLogon.Location = New System.Drawing.Point(177, 83)
        Me.picPasswordLogon.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPasswordLogon.Name = "picPasswordLogon"
        Me.picPasswordLogon.Size = New System.Drawing.Size(16, 16)
        Me.picPasswordLogon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPasswordLogon.TabIndex = 190
        Me.picPasswordLogon.TabStop = False
        '
        'txtPasswordLogon
        '
        Me.txtPasswordLogon.Location = New System.Drawing.Point(199, 81)
        Me.txtPasswordLogon.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtPasswordLogon.Name = "txtPasswordLogon"
        Me.txtPasswordLogon.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtPasswordLogon.Size = New System.Drawing.Size(137, 20)
        Me.txtPasswordLogon.TabIndex = 4
        Me.txtPasswordLogon.UseSystemPasswordChar = True
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(194, 59)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(124, 20)
        Me.KryptonLabel7.TabIndex = 191
        Me.KryptonLabel7.Values.Text = "Password (optional) :"
        '
        'picUsername
        '
        Me.picUsername.BackColor = System.Drawing.Color.Transparent
        Me.picUsername.Image = My.Resources.Resources.pin_blue
        Me.picUsername.Location = New System.Drawing.Point(8, 83)
        Me.picUsername.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picUsername.Name = "picUsername"
        Me.picUsername.Size = New System.Drawing.Size(16, 16)
        Me.picUsername.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picUsername.TabIndex = 188
        Me.picUsername.TabStop = False
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(30, 81)
        Me.txtUsername.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(137, 20)
        Me.txtUsername.TabIndex = 3
        '
        'KryptonLabel8
        '
        Me.KryptonLabel8.Location = New System.Drawing.Point(25, 59)
        Me.KryptonLabel8.Name = "KryptonLabel8"
        Me.KryptonLabel8.Size = New System.Drawing.Size(128, 20)
        Me.KryptonLabel8.TabIndex = 189
        Me.KryptonLabel8.Values.Text = "Username (optional) :"
        '
        'opt2012
        '
        Me.opt2012.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.opt2012.Location = New System.Drawing.Point(496, 38)
        Me.opt2012.Name = "opt2012"
        Me.opt2012.Size = New System.Drawing.Size(103, 20)
        Me.opt2012.TabIndex = 170
        Me.opt2012.Values.Text = "Windows 2012"
        '
        'opt2008
        '
        Me.opt2008.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.opt2008.Checked = True
        Me.opt2008.Location = New System.Drawing.Point(496, 12)
        Me.opt2008.Name = "opt2008"
        Me.opt2008.Size = New System.Drawing.Size(103, 20)
        Me.opt2008.TabIndex = 169
        Me.opt2008.Values.Text = "Windows 2008"
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(25, 11)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(59, 20)
        Me.KryptonLabel2.TabIndex = 144
        Me.KryptonLabel2.Values.Text = "Domain :"
        '
        'chkEnable3
        '
        Me.chkEnable3.Location = New System.Drawing.Point(530, 237)
        Me.chkEnable3.Name = "chkEnable3"
        Me.chkEnable3.Size = New System.Drawing.Size(60, 20)
        Me.chkEnable3.TabIndex = 152
        Me.chkEnable3.Values.Text = "Enable"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = My.Resources.Resources.user_add
        Me.picIcon.Location = New System.Drawing.Point(12, 566)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 119
        Me.picIcon.TabStop = False
        '
        'chkEnable2
        '
        Me.chkEnable2.Location = New System.Drawing.Point(530, 237)
        Me.chkEnable2.Name = "chkEnable2"
        Me.chkEnable2.Size = New System.Drawing.Size(60, 20)
        Me.chkEnable2.TabIndex = 151
        Me.chkEnable2.Values.Text = "Enable"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(49, 573)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(419, 25)
        Me.cmdOk.TabIndex = 19
        Me.cmdOk.Values.Text = "&Ok"
        '
        'chkEnable1
        '
        Me.chkEnable1.Location = New System.Drawing.Point(530, 237)
        Me.chkEnable1.Name = "chkEnable1"
        Me.chkEnable1.Size = New System.Drawing.Size(60, 20)
        Me.chkEnable1.TabIndex = 150
        Me.chkEnable1.Values.Text = "Enable"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(474, 573)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(125, 25)
        Me.cmdCancel.TabIndex = 20
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'navMain
        '
        Me.navMain.AllowPageReorder = False
        Me.navMain.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navMain.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navMain.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navMain.Location = New System.Drawing.Point(19, 211)
        Me.navMain.Margin = New System.Windows.Forms.Padding(10, 3, 10, 3)
        Me.navMain.Name = "navMain"
        Me.navMain.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.pageAccountProperties, Me.pageGroupMembershipCreate, Me.pageGroupMembershipModify, Me.pageADproperties})
        Me.navMain.SelectedIndex = 0
        Me.navMain.Size = New System.Drawing.Size(573, 347)
        Me.navMain.TabIndex = 149
        Me.navMain.Text = "KryptonNavigator1"
        '
        'pageAccountProperties
        '
        Me.pageAccountProperties.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageAccountProperties.Controls.Add(Me.navAccountProperties)
        Me.pageAccountProperties.Flags = 65534
        Me.pageAccountProperties.LastVisibleSet = True
        Me.pageAccountProperties.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageAccountProperties.Name = "pageAccountProperties"
        Me.pageAccountProperties.Size = New System.Drawing.Size(571, 320)
        Me.pageAccountProperties.Text = "Account Properties"
        Me.pageAccountProperties.ToolTipTitle = "Page ToolTip"
        Me.pageAccountProperties.UniqueName = "B0DE348E569E44D99B9471317E9C6D3F"
        '
        'navAccountProperties
        '
        Me.navAccountProperties.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navAccountProperties.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navAccountProperties.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navAccountProperties.Dock = System.Windows.Forms.DockStyle.Fill
        Me.navAccountProperties.Enabled = False
        Me.navAccountProperties.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.navAccountProperties.Header.HeaderVisibleSecondary = False
        Me.navAccountProperties.Location = New System.Drawing.Point(0, 0)
        Me.navAccountProperties.Name = "navAccountProperties"
        Me.navAccountProperties.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.HeaderBarCheckButtonGroup
        Me.navAccountProperties.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage1})
        Me.navAccountProperties.SelectedIndex = 0
        Me.navAccountProperties.Size = New System.Drawing.Size(571, 320)
        Me.navAccountProperties.TabIndex = 150
        Me.navAccountProperties.Text = "KryptonNavigator2"
        '
        'KryptonPage1
        '
        Me.KryptonPage1.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage1.Controls.Add(Me.chkOptionsEnable)
        Me.KryptonPage1.Controls.Add(Me.groupOptions)
        Me.KryptonPage1.Controls.Add(Me.KryptonGroupBox1)
        Me.KryptonPage1.Controls.Add(Me.chkUnlock)
        Me.KryptonPage1.Controls.Add(Me.optEnableAccount)
        Me.KryptonPage1.Controls.Add(Me.optDisableAccount)
        Me.KryptonPage1.Controls.Add(Me.picPassword)
        Me.KryptonPage1.Controls.Add(Me.txtPassword)
        Me.KryptonPage1.Controls.Add(Me.lblP2)
        Me.KryptonPage1.Controls.Add(Me.lblP1)
        Me.KryptonPage1.Controls.Add(Me.txtVerifyPassword)
        Me.KryptonPage1.Controls.Add(Me.chkChangePassword)
        Me.KryptonPage1.Controls.Add(Me.picVerifyPassword)
        Me.KryptonPage1.Flags = 65534
        Me.KryptonPage1.LastVisibleSet = True
        Me.KryptonPage1.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage1.Name = "KryptonPage1"
        Me.KryptonPage1.Size = New System.Drawing.Size(569, 297)
        Me.KryptonPage1.Text = "KryptonPage1"
        Me.KryptonPage1.TextTitle = "Configuration"
        Me.KryptonPage1.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage1.UniqueName = "9B665991EA7D4043E783C33D8CF69DCD"
        '
        'chkOptionsEnable
        '
        Me.chkOptionsEnable.Checked = True
        Me.chkOptionsEnable.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkOptionsEnable.Location = New System.Drawing.Point(319, 191)
        Me.chkOptionsEnable.Name = "chkOptionsEnable"
        Me.chkOptionsEnable.Size = New System.Drawing.Size(60, 20)
        Me.chkOptionsEnable.TabIndex = 152
        Me.chkOptionsEnable.Values.Text = "Enable"
        '
        'groupOptions
        '
        Me.groupOptions.GroupBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelAlternate
        Me.groupOptions.Location = New System.Drawing.Point(12, 189)
        Me.groupOptions.Name = "groupOptions"
        '
        'groupOptions.Panel
        '
        Me.groupOptions.Panel.Controls.Add(Me.chkMustChangePassword)
        Me.groupOptions.Panel.Controls.Add(Me.chkPasswordNeverExpires)
        Me.groupOptions.Panel.Controls.Add(Me.chkNoChangePassword)
        Me.groupOptions.Size = New System.Drawing.Size(386, 90)
        Me.groupOptions.TabIndex = 157
        Me.groupOptions.Values.Heading = "Password Options"
        '
        'chkMustChangePassword
        '
        Me.chkMustChangePassword.Location = New System.Drawing.Point(10, 10)
        Me.chkMustChangePassword.Name = "chkMustChangePassword"
        Me.chkMustChangePassword.Size = New System.Drawing.Size(252, 20)
        Me.chkMustChangePassword.TabIndex = 153
        Me.chkMustChangePassword.Values.Text = "User must change password at next logon"
        '
        'chkPasswordNeverExpires
        '
        Me.chkPasswordNeverExpires.Location = New System.Drawing.Point(203, 36)
        Me.chkPasswordNeverExpires.Name = "chkPasswordNeverExpires"
        Me.chkPasswordNeverExpires.Size = New System.Drawing.Size(152, 20)
        Me.chkPasswordNeverExpires.TabIndex = 155
        Me.chkPasswordNeverExpires.Values.Text = "Password Never Expires"
        '
        'chkNoChangePassword
        '
        Me.chkNoChangePassword.Location = New System.Drawing.Point(10, 36)
        Me.chkNoChangePassword.Name = "chkNoChangePassword"
        Me.chkNoChangePassword.Size = New System.Drawing.Size(187, 20)
        Me.chkNoChangePassword.TabIndex = 154
        Me.chkNoChangePassword.Values.Text = "User cannot change password"
        '
        'KryptonGroupBox1
        '
        Me.KryptonGroupBox1.GroupBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelAlternate
        Me.KryptonGroupBox1.Location = New System.Drawing.Point(12, 75)
        Me.KryptonGroupBox1.Name = "KryptonGroupBox1"
        '
        'KryptonGroupBox1.Panel
        '
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.txtExpirationDate)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.picExpirationDate)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.picExpiration)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.optPasswordUnchanged)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.optPasswordNeverExpires)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.optPasswordExpires)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.lbDate)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.txtPasswordExpiration)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.lblDays)
        Me.KryptonGroupBox1.Size = New System.Drawing.Size(547, 109)
        Me.KryptonGroupBox1.TabIndex = 156
        Me.KryptonGroupBox1.Values.Heading = "Account Expires"
        '
        'txtExpirationDate
        '
        Me.txtExpirationDate.Enabled = False
        Me.txtExpirationDate.Location = New System.Drawing.Point(319, 56)
        Me.txtExpirationDate.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtExpirationDate.Name = "txtExpirationDate"
        Me.txtExpirationDate.Size = New System.Drawing.Size(130, 20)
        Me.txtExpirationDate.TabIndex = 151
        '
        'picExpirationDate
        '
        Me.picExpirationDate.BackColor = System.Drawing.Color.Transparent
        Me.picExpirationDate.Enabled = False
        Me.picExpirationDate.Image = My.Resources.Resources.pin_blue
        Me.picExpirationDate.Location = New System.Drawing.Point(299, 58)
        Me.picExpirationDate.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picExpirationDate.Name = "picExpirationDate"
        Me.picExpirationDate.Size = New System.Drawing.Size(16, 16)
        Me.picExpirationDate.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picExpirationDate.TabIndex = 152
        Me.picExpirationDate.TabStop = False
        '
        'picExpiration
        '
        Me.picExpiration.BackColor = System.Drawing.Color.Transparent
        Me.picExpiration.Enabled = False
        Me.picExpiration.Image = My.Resources.Resources.pin_blue
        Me.picExpiration.Location = New System.Drawing.Point(157, 58)
        Me.picExpiration.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picExpiration.Name = "picExpiration"
        Me.picExpiration.Size = New System.Drawing.Size(16, 16)
        Me.picExpiration.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picExpiration.TabIndex = 147
        Me.picExpiration.TabStop = False
        '
        'optPasswordUnchanged
        '
        Me.optPasswordUnchanged.Checked = True
        Me.optPasswordUnchanged.Location = New System.Drawing.Point(15, 4)
        Me.optPasswordUnchanged.Name = "optPasswordUnchanged"
        Me.optPasswordUnchanged.Size = New System.Drawing.Size(189, 20)
        Me.optPasswordUnchanged.TabIndex = 154
        Me.optPasswordUnchanged.Values.Text = "Account expiration unchanged"
        '
        'optPasswordNeverExpires
        '
        Me.optPasswordNeverExpires.Location = New System.Drawing.Point(15, 30)
        Me.optPasswordNeverExpires.Name = "optPasswordNeverExpires"
        Me.optPasswordNeverExpires.Size = New System.Drawing.Size(143, 20)
        Me.optPasswordNeverExpires.TabIndex = 10
        Me.optPasswordNeverExpires.Values.Text = "Account never expires"
        '
        'optPasswordExpires
        '
        Me.optPasswordExpires.Location = New System.Drawing.Point(15, 56)
        Me.optPasswordExpires.Name = "optPasswordExpires"
        Me.optPasswordExpires.Size = New System.Drawing.Size(144, 20)
        Me.optPasswordExpires.TabIndex = 11
        Me.optPasswordExpires.Values.Text = "Account expires after :"
        '
        'lbDate
        '
        Me.lbDate.Enabled = False
        Me.lbDate.Location = New System.Drawing.Point(452, 48)
        Me.lbDate.Name = "lbDate"
        Me.lbDate.Size = New System.Drawing.Size(84, 36)
        Me.lbDate.TabIndex = 153
        Me.lbDate.Values.Text = "(dd-mm-yyyy" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "HH:mm)"
        '
        'txtPasswordExpiration
        '
        Me.txtPasswordExpiration.Enabled = False
        Me.txtPasswordExpiration.Location = New System.Drawing.Point(177, 56)
        Me.txtPasswordExpiration.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtPasswordExpiration.Name = "txtPasswordExpiration"
        Me.txtPasswordExpiration.Size = New System.Drawing.Size(34, 20)
        Me.txtPasswordExpiration.TabIndex = 12
        Me.txtPasswordExpiration.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDays
        '
        Me.lblDays.Enabled = False
        Me.lblDays.Location = New System.Drawing.Point(214, 56)
        Me.lblDays.Name = "lblDays"
        Me.lblDays.Size = New System.Drawing.Size(84, 20)
        Me.lblDays.TabIndex = 150
        Me.lblDays.Values.Text = "day(s), or on :"
        '
        'chkUnlock
        '
        Me.chkUnlock.Location = New System.Drawing.Point(442, 247)
        Me.chkUnlock.Name = "chkUnlock"
        Me.chkUnlock.Size = New System.Drawing.Size(108, 20)
        Me.chkUnlock.TabIndex = 156
        Me.chkUnlock.Values.Text = "Unlock account"
        '
        'optEnableAccount
        '
        Me.optEnableAccount.Checked = True
        Me.optEnableAccount.Location = New System.Drawing.Point(12, 6)
        Me.optEnableAccount.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.optEnableAccount.Name = "optEnableAccount"
        Me.optEnableAccount.Size = New System.Drawing.Size(107, 20)
        Me.optEnableAccount.TabIndex = 5
        Me.optEnableAccount.Values.Text = "Enable Account"
        '
        'optDisableAccount
        '
        Me.optDisableAccount.Location = New System.Drawing.Point(132, 6)
        Me.optDisableAccount.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.optDisableAccount.Name = "optDisableAccount"
        Me.optDisableAccount.Size = New System.Drawing.Size(111, 20)
        Me.optDisableAccount.TabIndex = 6
        Me.optDisableAccount.Values.Text = "Disable Account"
        '
        'picPassword
        '
        Me.picPassword.BackColor = System.Drawing.Color.Transparent
        Me.picPassword.Enabled = False
        Me.picPassword.Image = My.Resources.Resources.pin_blue
        Me.picPassword.Location = New System.Drawing.Point(140, 53)
        Me.picPassword.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPassword.Name = "picPassword"
        Me.picPassword.Size = New System.Drawing.Size(16, 16)
        Me.picPassword.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPassword.TabIndex = 148
        Me.picPassword.TabStop = False
        '
        'txtPassword
        '
        Me.txtPassword.Enabled = False
        Me.txtPassword.Location = New System.Drawing.Point(162, 51)
        Me.txtPassword.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtPassword.Size = New System.Drawing.Size(177, 20)
        Me.txtPassword.TabIndex = 8
        Me.txtPassword.UseSystemPasswordChar = True
        '
        'lblP2
        '
        Me.lblP2.Enabled = False
        Me.lblP2.Location = New System.Drawing.Point(364, 29)
        Me.lblP2.Name = "lblP2"
        Me.lblP2.Size = New System.Drawing.Size(103, 20)
        Me.lblP2.TabIndex = 153
        Me.lblP2.Values.Text = "Verify password :"
        '
        'lblP1
        '
        Me.lblP1.Enabled = False
        Me.lblP1.Location = New System.Drawing.Point(157, 29)
        Me.lblP1.Name = "lblP1"
        Me.lblP1.Size = New System.Drawing.Size(68, 20)
        Me.lblP1.TabIndex = 149
        Me.lblP1.Values.Text = "Password :"
        '
        'txtVerifyPassword
        '
        Me.txtVerifyPassword.Enabled = False
        Me.txtVerifyPassword.Location = New System.Drawing.Point(369, 51)
        Me.txtVerifyPassword.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtVerifyPassword.Name = "txtVerifyPassword"
        Me.txtVerifyPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtVerifyPassword.Size = New System.Drawing.Size(177, 20)
        Me.txtVerifyPassword.TabIndex = 9
        Me.txtVerifyPassword.UseSystemPasswordChar = True
        '
        'chkChangePassword
        '
        Me.chkChangePassword.Location = New System.Drawing.Point(12, 51)
        Me.chkChangePassword.Name = "chkChangePassword"
        Me.chkChangePassword.Size = New System.Drawing.Size(120, 20)
        Me.chkChangePassword.TabIndex = 7
        Me.chkChangePassword.Values.Text = "Change password"
        '
        'picVerifyPassword
        '
        Me.picVerifyPassword.BackColor = System.Drawing.Color.Transparent
        Me.picVerifyPassword.Enabled = False
        Me.picVerifyPassword.Image = My.Resources.Resources.pin_blue
        Me.picVerifyPassword.Location = New System.Drawing.Point(347, 53)
        Me.picVerifyPassword.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picVerifyPassword.Name = "picVerifyPassword"
        Me.picVerifyPassword.Size = New System.Drawing.Size(16, 16)
        Me.picVerifyPassword.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picVerifyPassword.TabIndex = 152
        Me.picVerifyPassword.TabStop = False
        '
        'pageGroupMembershipCreate
        '
        Me.pageGroupMembershipCreate.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageGroupMembershipCreate.Controls.Add(Me.KryptonNavigator2)
        Me.pageGroupMembershipCreate.Flags = 65534
        Me.pageGroupMembershipCreate.LastVisibleSet = True
        Me.pageGroupMembershipCreate.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageGroupMembershipCreate.Name = "pageGroupMembershipCreate"
        Me.pageGroupMembershipCreate.Size = New System.Drawing.Size(571, 320)
        Me.pageGroupMembershipCreate.Text = "Group Membership"
        Me.pageGroupMembershipCreate.ToolTipTitle = "Page ToolTip"
        Me.pageGroupMembershipCreate.UniqueName = "DFACFDAB3B5A4102A180720F35E2527F"
        '
        'KryptonNavigator2
        '
        Me.KryptonNavigator2.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.KryptonNavigator2.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.KryptonNavigator2.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.KryptonNavigator2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonNavigator2.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.KryptonNavigator2.Header.HeaderVisibleSecondary = False
        Me.KryptonNavigator2.Location = New System.Drawing.Point(0, 0)
        Me.KryptonNavigator2.Name = "KryptonNavigator2"
        Me.KryptonNavigator2.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.HeaderBarCheckButtonGroup
        Me.KryptonNavigator2.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage4})
        Me.KryptonNavigator2.SelectedIndex = 0
        Me.KryptonNavigator2.Size = New System.Drawing.Size(571, 320)
        Me.KryptonNavigator2.TabIndex = 152
        Me.KryptonNavigator2.Text = "KryptonNavigator2"
        '
        'KryptonPage4
        '
        Me.KryptonPage4.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage4.Controls.Add(Me.KryptonLabel4)
        Me.KryptonPage4.Controls.Add(Me.txtGroups)
        Me.KryptonPage4.Controls.Add(Me.picGroups)
        Me.KryptonPage4.Flags = 65534
        Me.KryptonPage4.LastVisibleSet = True
        Me.KryptonPage4.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage4.Name = "KryptonPage4"
        Me.KryptonPage4.Size = New System.Drawing.Size(569, 297)
        Me.KryptonPage4.Text = "KryptonPage4"
        Me.KryptonPage4.TextTitle = "Configuration"
        Me.KryptonPage4.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage4.UniqueName = "9B665991EA7D4043E783C33D8CF69DCD"
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(24, 6)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(329, 20)
        Me.KryptonLabel4.TabIndex = 147
        Me.KryptonLabel4.Values.Text = "Make user member of groups : (CN=group{,OU=ouname})"
        '
        'txtGroups
        '
        Me.txtGroups.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtGroups.Location = New System.Drawing.Point(29, 28)
        Me.txtGroups.Margin = New System.Windows.Forms.Padding(3, 10, 10, 10)
        Me.txtGroups.Multiline = True
        Me.txtGroups.Name = "txtGroups"
        Me.txtGroups.Size = New System.Drawing.Size(530, 259)
        Me.txtGroups.TabIndex = 16
        '
        'picGroups
        '
        Me.picGroups.BackColor = System.Drawing.Color.Transparent
        Me.picGroups.Image = My.Resources.Resources.pin_blue
        Me.picGroups.Location = New System.Drawing.Point(7, 30)
        Me.picGroups.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picGroups.Name = "picGroups"
        Me.picGroups.Size = New System.Drawing.Size(16, 16)
        Me.picGroups.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picGroups.TabIndex = 146
        Me.picGroups.TabStop = False
        '
        'pageGroupMembershipModify
        '
        Me.pageGroupMembershipModify.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageGroupMembershipModify.Controls.Add(Me.navGroupMembership)
        Me.pageGroupMembershipModify.Flags = 65534
        Me.pageGroupMembershipModify.LastVisibleSet = True
        Me.pageGroupMembershipModify.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageGroupMembershipModify.Name = "pageGroupMembershipModify"
        Me.pageGroupMembershipModify.Size = New System.Drawing.Size(571, 320)
        Me.pageGroupMembershipModify.Text = "Group Membership"
        Me.pageGroupMembershipModify.ToolTipTitle = "Page ToolTip"
        Me.pageGroupMembershipModify.UniqueName = "00732BD19E754075F4A1CA3EABD5123B"
        '
        'navGroupMembership
        '
        Me.navGroupMembership.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navGroupMembership.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navGroupMembership.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navGroupMembership.Dock = System.Windows.Forms.DockStyle.Fill
        Me.navGroupMembership.Enabled = False
        Me.navGroupMembership.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.navGroupMembership.Header.HeaderVisibleSecondary = False
        Me.navGroupMembership.Location = New System.Drawing.Point(0, 0)
        Me.navGroupMembership.Name = "navGroupMembership"
        Me.navGroupMembership.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.HeaderBarCheckButtonGroup
        Me.navGroupMembership.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage2})
        Me.navGroupMembership.SelectedIndex = 0
        Me.navGroupMembership.Size = New System.Drawing.Size(571, 320)
        Me.navGroupMembership.TabIndex = 151
        Me.navGroupMembership.Text = "KryptonNavigator3"
        '
        'KryptonPage2
        '
        Me.KryptonPage2.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage2.Controls.Add(Me.KryptonLabel6)
        Me.KryptonPage2.Controls.Add(Me.txtGroupsAdd)
        Me.KryptonPage2.Controls.Add(Me.txtGroupRemove)
        Me.KryptonPage2.Controls.Add(Me.picGroupsAdd)
        Me.KryptonPage2.Controls.Add(Me.picGroupRemove)
        Me.KryptonPage2.Controls.Add(Me.KryptonLabel5)
        Me.KryptonPage2.Flags = 65534
        Me.KryptonPage2.LastVisibleSet = True
        Me.KryptonPage2.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage2.Name = "KryptonPage2"
        Me.KryptonPage2.Size = New System.Drawing.Size(569, 297)
        Me.KryptonPage2.Text = "KryptonPage2"
        Me.KryptonPage2.TextTitle = "Configuration"
        Me.KryptonPage2.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage2.UniqueName = "9B665991EA7D4043E783C33D8CF69DCD"
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.Location = New System.Drawing.Point(24, 142)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(309, 20)
        Me.KryptonLabel6.TabIndex = 153
        Me.KryptonLabel6.Values.Text = "Remove user from groups : (CN=group{,OU=ouname})"
        '
        'txtGroupsAdd
        '
        Me.txtGroupsAdd.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtGroupsAdd.Location = New System.Drawing.Point(29, 28)
        Me.txtGroupsAdd.Margin = New System.Windows.Forms.Padding(3, 10, 10, 10)
        Me.txtGroupsAdd.Multiline = True
        Me.txtGroupsAdd.Name = "txtGroupsAdd"
        Me.txtGroupsAdd.Size = New System.Drawing.Size(530, 107)
        Me.txtGroupsAdd.TabIndex = 17
        '
        'txtGroupRemove
        '
        Me.txtGroupRemove.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtGroupRemove.Location = New System.Drawing.Point(29, 165)
        Me.txtGroupRemove.Margin = New System.Windows.Forms.Padding(3, 10, 10, 10)
        Me.txtGroupRemove.Multiline = True
        Me.txtGroupRemove.Name = "txtGroupRemove"
        Me.txtGroupRemove.Size = New System.Drawing.Size(530, 107)
        Me.txtGroupRemove.TabIndex = 18
        '
        'picGroupsAdd
        '
        Me.picGroupsAdd.BackColor = System.Drawing.Color.Transparent
        Me.picGroupsAdd.Image = My.Resources.Resources.pin_blue
        Me.picGroupsAdd.Location = New System.Drawing.Point(7, 30)
        Me.picGroupsAdd.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picGroupsAdd.Name = "picGroupsAdd"
        Me.picGroupsAdd.Size = New System.Drawing.Size(16, 16)
        Me.picGroupsAdd.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picGroupsAdd.TabIndex = 149
        Me.picGroupsAdd.TabStop = False
        '
        'picGroupRemove
        '
        Me.picGroupRemove.BackColor = System.Drawing.Color.Transparent
        Me.picGroupRemove.Image = My.Resources.Resources.pin_blue
        Me.picGroupRemove.Location = New System.Drawing.Point(7, 165)
        Me.picGroupRemove.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picGroupRemove.Name = "picGroupRemove"
        Me.picGroupRemove.Size = New System.Drawing.Size(16, 16)
        Me.picGroupRemove.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picGroupRemove.TabIndex = 152
        Me.picGroupRemove.TabStop = False
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(24, 6)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(329, 20)
        Me.KryptonLabel5.TabIndex = 150
        Me.KryptonLabel5.Values.Text = "Make user member of groups : (CN=group{,OU=ouname})"
        '
        'pageADproperties
        '
        Me.pageADproperties.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageADproperties.Controls.Add(Me.navADproperties)
        Me.pageADproperties.Flags = 65534
        Me.pageADproperties.LastVisibleSet = True
        Me.pageADproperties.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageADproperties.Name = "pageADproperties"
        Me.pageADproperties.Size = New System.Drawing.Size(571, 320)
        Me.pageADproperties.Text = "Active Directory Properties"
        Me.pageADproperties.ToolTipTitle = "Page ToolTip"
        Me.pageADproperties.UniqueName = "A342A044B034434CB9B55A4389992A32"
        '
        'navADproperties
        '
        Me.navADproperties.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navADproperties.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navADproperties.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navADproperties.Dock = System.Windows.Forms.DockStyle.Fill
        Me.navADproperties.Enabled = False
        Me.navADproperties.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.navADproperties.Header.HeaderVisibleSecondary = False
        Me.navADproperties.Location = New System.Drawing.Point(0, 0)
        Me.navADproperties.Name = "navADproperties"
        Me.navADproperties.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.HeaderBarCheckButtonGroup
        Me.navADproperties.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage3})
        Me.navADproperties.SelectedIndex = 0
        Me.navADproperties.Size = New System.Drawing.Size(571, 320)
        Me.navADproperties.TabIndex = 152
        Me.navADproperties.Text = "KryptonNavigator2"
        '
        'KryptonPage3
        '
        Me.KryptonPage3.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage3.Controls.Add(Me.gridProperties)
        Me.KryptonPage3.Controls.Add(Me.cmdCleanupList)
        Me.KryptonPage3.Controls.Add(Me.cmdLoadPropertyList)
        Me.KryptonPage3.Flags = 65534
        Me.KryptonPage3.LastVisibleSet = True
        Me.KryptonPage3.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage3.Name = "KryptonPage3"
        Me.KryptonPage3.Size = New System.Drawing.Size(569, 297)
        Me.KryptonPage3.Text = "KryptonPage3"
        Me.KryptonPage3.TextTitle = "Configuration"
        Me.KryptonPage3.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage3.UniqueName = "9B665991EA7D4043E783C33D8CF69DCD"
        '
        'gridProperties
        '
        Me.gridProperties.AllowUserToResizeRows = False
        Me.gridProperties.AutoGenerateColumns = False
        Me.gridProperties.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.gridProperties.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColGroupDataGridViewTextBoxColumn, Me.ColDescriptionDataGridViewTextBoxColumn, Me.ColPropertyDataGridViewTextBoxColumn, Me.ColValueDataGridViewTextBoxColumn})
        Me.gridProperties.DataMember = "tableProperties"
        Me.gridProperties.DataSource = Me.dsMain
        Me.gridProperties.Dock = System.Windows.Forms.DockStyle.Top
        Me.gridProperties.Location = New System.Drawing.Point(0, 0)
        Me.gridProperties.Name = "gridProperties"
        Me.gridProperties.Size = New System.Drawing.Size(569, 259)
        Me.gridProperties.TabIndex = 15
        '
        'ColGroupDataGridViewTextBoxColumn
        '
        Me.ColGroupDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColGroupDataGridViewTextBoxColumn.DataPropertyName = "colGroup"
        Me.ColGroupDataGridViewTextBoxColumn.HeaderText = "Group"
        Me.ColGroupDataGridViewTextBoxColumn.Name = "ColGroupDataGridViewTextBoxColumn"
        Me.ColGroupDataGridViewTextBoxColumn.Width = 69
        '
        'ColDescriptionDataGridViewTextBoxColumn
        '
        Me.ColDescriptionDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColDescriptionDataGridViewTextBoxColumn.DataPropertyName = "colDescription"
        Me.ColDescriptionDataGridViewTextBoxColumn.HeaderText = "Description"
        Me.ColDescriptionDataGridViewTextBoxColumn.Name = "ColDescriptionDataGridViewTextBoxColumn"
        Me.ColDescriptionDataGridViewTextBoxColumn.Width = 96
        '
        'ColPropertyDataGridViewTextBoxColumn
        '
        Me.ColPropertyDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColPropertyDataGridViewTextBoxColumn.DataPropertyName = "colProperty"
        Me.ColPropertyDataGridViewTextBoxColumn.HeaderText = "Property"
        Me.ColPropertyDataGridViewTextBoxColumn.Name = "ColPropertyDataGridViewTextBoxColumn"
        Me.ColPropertyDataGridViewTextBoxColumn.Width = 81
        '
        'ColValueDataGridViewTextBoxColumn
        '
        Me.ColValueDataGridViewTextBoxColumn.DataPropertyName = "colValue"
        Me.ColValueDataGridViewTextBoxColumn.HeaderText = "Value"
        Me.ColValueDataGridViewTextBoxColumn.Name = "ColValueDataGridViewTextBoxColumn"
        '
        'dsMain
        '
        Me.dsMain.DataSetName = "DataSetVariables"
        Me.dsMain.Tables.AddRange(New System.Data.DataTable() {Me.tableProperties})
        '
        'tableProperties
        '
        Me.tableProperties.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn1, Me.DataColumn2, Me.DataColumn3, Me.DataColumn4})
        Me.tableProperties.TableName = "tableProperties"
        '
        'DataColumn1
        '
        Me.DataColumn1.ColumnName = "colGroup"
        '
        'DataColumn2
        '
        Me.DataColumn2.ColumnName = "colDescription"
        '
        'DataColumn3
        '
        Me.DataColumn3.ColumnName = "colProperty"
        '
        'DataColumn4
        '
        Me.DataColumn4.ColumnName = "colValue"
        '
        'cmdCleanupList
        '
        Me.cmdCleanupList.Location = New System.Drawing.Point(145, 265)
        Me.cmdCleanupList.Margin = New System.Windows.Forms.Padding(5, 3, 5, 5)
        Me.cmdCleanupList.Name = "cmdCleanupList"
        Me.cmdCleanupList.Size = New System.Drawing.Size(130, 25)
        Me.cmdCleanupList.TabIndex = 61
        Me.cmdCleanupList.Values.Text = "Cleanup List"
        '
        'cmdLoadPropertyList
        '
        Me.cmdLoadPropertyList.Location = New System.Drawing.Point(5, 265)
        Me.cmdLoadPropertyList.Margin = New System.Windows.Forms.Padding(5, 3, 5, 5)
        Me.cmdLoadPropertyList.Name = "cmdLoadPropertyList"
        Me.cmdLoadPropertyList.Size = New System.Drawing.Size(130, 25)
        Me.cmdLoadPropertyList.TabIndex = 60
        Me.cmdLoadPropertyList.Values.Text = "Load Property List"
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.user_edit1
        Me.PictureBox1.Location = New System.Drawing.Point(50, 566)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 120
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(25, 155)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(177, 20)
        Me.KryptonLabel3.TabIndex = 148
        Me.KryptonLabel3.Values.Text = "Organizational unit (optional) :"
        '
        'ilModifyUser
        '
        Me.ilModifyUser.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ilModifyUser.BackColor = System.Drawing.Color.Transparent
        Me.ilModifyUser.Image = My.Resources.Resources.user_edit
        Me.ilModifyUser.Location = New System.Drawing.Point(12, 566)
        Me.ilModifyUser.Name = "ilModifyUser"
        Me.ilModifyUser.Size = New System.Drawing.Size(32, 32)
        Me.ilModifyUser.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ilModifyUser.TabIndex = 121
        Me.ilModifyUser.TabStop = False
        Me.ilModifyUser.Visible = False
        '
        'txtOU
        '
        Me.txtOU.Location = New System.Drawing.Point(30, 177)
        Me.txtOU.Margin = New System.Windows.Forms.Padding(3, 10, 15, 3)
        Me.txtOU.Name = "txtOU"
        Me.txtOU.Size = New System.Drawing.Size(410, 20)
        Me.txtOU.TabIndex = 6
        '
        'picDomain
        '
        Me.picDomain.BackColor = System.Drawing.Color.Transparent
        Me.picDomain.Image = My.Resources.Resources.pin_blue
        Me.picDomain.Location = New System.Drawing.Point(8, 35)
        Me.picDomain.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDomain.Name = "picDomain"
        Me.picDomain.Size = New System.Drawing.Size(16, 16)
        Me.picDomain.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDomain.TabIndex = 143
        Me.picDomain.TabStop = False
        '
        'picOU
        '
        Me.picOU.BackColor = System.Drawing.Color.Transparent
        Me.picOU.Image = My.Resources.Resources.pin_blue
        Me.picOU.Location = New System.Drawing.Point(8, 179)
        Me.picOU.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picOU.Name = "picOU"
        Me.picOU.Size = New System.Drawing.Size(16, 16)
        Me.picOU.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picOU.TabIndex = 147
        Me.picOU.TabStop = False
        '
        'txtDomain
        '
        Me.txtDomain.Location = New System.Drawing.Point(30, 33)
        Me.txtDomain.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtDomain.Name = "txtDomain"
        Me.txtDomain.Size = New System.Drawing.Size(306, 20)
        Me.txtDomain.TabIndex = 1
        '
        'chkLocalMachine
        '
        Me.chkLocalMachine.Location = New System.Drawing.Point(342, 34)
        Me.chkLocalMachine.Name = "chkLocalMachine"
        Me.chkLocalMachine.Size = New System.Drawing.Size(98, 20)
        Me.chkLocalMachine.TabIndex = 2
        Me.chkLocalMachine.Values.Text = "LocalMachine"
        '
        'picLogonName
        '
        Me.picLogonName.BackColor = System.Drawing.Color.Transparent
        Me.picLogonName.Image = My.Resources.Resources.pin_blue
        Me.picLogonName.Location = New System.Drawing.Point(8, 131)
        Me.picLogonName.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picLogonName.Name = "picLogonName"
        Me.picLogonName.Size = New System.Drawing.Size(16, 16)
        Me.picLogonName.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picLogonName.TabIndex = 145
        Me.picLogonName.TabStop = False
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(25, 107)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(85, 20)
        Me.KryptonLabel1.TabIndex = 146
        Me.KryptonLabel1.Values.Text = "Logon name :"
        '
        'txtLogonName
        '
        Me.txtLogonName.Location = New System.Drawing.Point(30, 129)
        Me.txtLogonName.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtLogonName.Name = "txtLogonName"
        Me.txtLogonName.Size = New System.Drawing.Size(410, 20)
        Me.txtLogonName.TabIndex = 5
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandADcreateUser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(611, 610)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandADcreateUser"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ADcreateUser Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.picPasswordLogon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUsername, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.navMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navMain.ResumeLayout(False)
        CType(Me.pageAccountProperties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageAccountProperties.ResumeLayout(False)
        CType(Me.navAccountProperties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navAccountProperties.ResumeLayout(False)
        CType(Me.KryptonPage1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage1.ResumeLayout(False)
        Me.KryptonPage1.PerformLayout()
        CType(Me.groupOptions.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupOptions.Panel.ResumeLayout(False)
        Me.groupOptions.Panel.PerformLayout()
        CType(Me.groupOptions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupOptions.ResumeLayout(False)
        CType(Me.KryptonGroupBox1.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroupBox1.Panel.ResumeLayout(False)
        Me.KryptonGroupBox1.Panel.PerformLayout()
        CType(Me.KryptonGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroupBox1.ResumeLayout(False)
        CType(Me.picExpirationDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picExpiration, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVerifyPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageGroupMembershipCreate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageGroupMembershipCreate.ResumeLayout(False)
        CType(Me.KryptonNavigator2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonNavigator2.ResumeLayout(False)
        CType(Me.KryptonPage4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage4.ResumeLayout(False)
        Me.KryptonPage4.PerformLayout()
        CType(Me.picGroups, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageGroupMembershipModify, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageGroupMembershipModify.ResumeLayout(False)
        CType(Me.navGroupMembership, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navGroupMembership.ResumeLayout(False)
        CType(Me.KryptonPage2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage2.ResumeLayout(False)
        Me.KryptonPage2.PerformLayout()
        CType(Me.picGroupsAdd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picGroupRemove, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageADproperties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageADproperties.ResumeLayout(False)
        CType(Me.navADproperties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navADproperties.ResumeLayout(False)
        CType(Me.KryptonPage3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage3.ResumeLayout(False)
        CType(Me.gridProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dsMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tableProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ilModifyUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDomain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOU, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLogonName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Friend WithEvents ilModifyUser As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picIcon As PictureBox
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtOU As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picOU As PictureBox
    Friend WithEvents chkLocalMachine As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtLogonName As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picLogonName As PictureBox
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtDomain As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picDomain As PictureBox
    Friend WithEvents navMain As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents pageAccountProperties As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents pageADproperties As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents pageGroupMembershipCreate As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents optDisableAccount As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optEnableAccount As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents lblP2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtVerifyPassword As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picVerifyPassword As PictureBox
    Friend WithEvents chkChangePassword As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents lblP1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtPassword As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picPassword As PictureBox
    Friend WithEvents lblDays As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtPasswordExpiration As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picExpiration As PictureBox
    Friend WithEvents optPasswordExpires As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optPasswordNeverExpires As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents chkNoChangePassword As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkMustChangePassword As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtGroups As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picGroups As PictureBox
    Friend WithEvents gridProperties As ComponentFactory.Krypton.Toolkit.KryptonDataGridView
    Friend WithEvents dsMain As DataSet
    Friend WithEvents tableProperties As DataTable
    Friend WithEvents DataColumn1 As DataColumn
    Friend WithEvents DataColumn2 As DataColumn
    Friend WithEvents DataColumn3 As DataColumn
    Friend WithEvents DataColumn4 As DataColumn
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents cmdLoadPropertyList As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdCleanupList As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents ColGroupDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents ColDescriptionDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents ColPropertyDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents ColValueDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents pageGroupMembershipModify As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtGroupRemove As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picGroupRemove As PictureBox
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtGroupsAdd As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picGroupsAdd As PictureBox
    Friend WithEvents chkUnlock As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents navGroupMembership As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage2 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents navAccountProperties As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage1 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents navADproperties As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage3 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents KryptonNavigator2 As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage4 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents chkEnable2 As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkEnable1 As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkEnable3 As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents opt2012 As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents opt2008 As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents lbDate As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtExpirationDate As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picExpirationDate As PictureBox
    Friend WithEvents optPasswordUnchanged As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents KryptonGroupBox1 As ComponentFactory.Krypton.Toolkit.KryptonGroupBox
    Friend WithEvents chkPasswordNeverExpires As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkOptionsEnable As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents groupOptions As ComponentFactory.Krypton.Toolkit.KryptonGroupBox
    Friend WithEvents picPasswordLogon As PictureBox
    Friend WithEvents txtPasswordLogon As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picUsername As PictureBox
    Friend WithEvents txtUsername As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel8 As ComponentFactory.Krypton.Toolkit.KryptonLabel
End Class
