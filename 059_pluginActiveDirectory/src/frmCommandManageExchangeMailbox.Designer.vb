<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandManageExchangeMailbox
    Inherits System.Windows.Forms.Form

    'Formularüberschreibungen bereinigen nach dem Löschen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommandManageExchangeMailbox))
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.KryptonGroupBox2 = New ComponentFactory.Krypton.Toolkit.KryptonGroupBox()
        Me.optDelete = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.panelDelete = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.optRemove = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.chkPermanent = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.optDisable = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.lblOU = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtOU = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picOU = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtDomain = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picDomain = New System.Windows.Forms.PictureBox()
        Me.lblAccountName = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtAccountName = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picAccountName = New System.Windows.Forms.PictureBox()
        Me.optChange = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optEnable = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optCreate = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.panel2010 = New System.Windows.Forms.Panel()
        Me.txtFirstname = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtLastname = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtUserPassword = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel8 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picLastname = New System.Windows.Forms.PictureBox()
        Me.picFirstname = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel9 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel10 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picUserPassword = New System.Windows.Forms.PictureBox()
        Me.panelExtra = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.KryptonLabel13 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picPrimaryEmailAddress = New System.Windows.Forms.PictureBox()
        Me.lblFallback1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtPrimaryEmailAddress = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtFallback1 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picFallback1 = New System.Windows.Forms.PictureBox()
        Me.panel2010B = New System.Windows.Forms.Panel()
        Me.KryptonLabel15 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picFallback2 = New System.Windows.Forms.PictureBox()
        Me.cmdReloadVariables = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.chkResetPassword = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.txtFallback2 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picEmail = New System.Windows.Forms.PictureBox()
        Me.chkRemoveAddresses = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonLabel11 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbVarName = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel16 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtEmail = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonGroupBox1 = New ComponentFactory.Krypton.Toolkit.KryptonGroupBox()
        Me.optServer2013OP = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optServerOther = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optServer2013 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.KryptonLabel17 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtDatabase = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picDatabase = New System.Windows.Forms.PictureBox()
        Me.txtPassword = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picPassword = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblServer = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtPowerShellURL = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtUsername = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picPowerShellURL = New System.Windows.Forms.PictureBox()
        Me.picUsername = New System.Windows.Forms.PictureBox()
        Me.ilModifyUser = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.KryptonGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroupBox2.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonGroupBox2.Panel.SuspendLayout()
        Me.KryptonGroupBox2.SuspendLayout()
        CType(Me.panelDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelDelete.SuspendLayout()
        CType(Me.picOU, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDomain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAccountName, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panel2010.SuspendLayout()
        CType(Me.picLastname, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFirstname, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUserPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.panelExtra, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelExtra.SuspendLayout()
        CType(Me.picPrimaryEmailAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFallback1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panel2010B.SuspendLayout()
        CType(Me.picFallback2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEmail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbVarName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroupBox1.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonGroupBox1.Panel.SuspendLayout()
        Me.KryptonGroupBox1.SuspendLayout()
        CType(Me.picDatabase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPowerShellURL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUsername, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ilModifyUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.KryptonGroupBox2)
        Me.KryptonPanel.Controls.Add(Me.KryptonGroupBox1)
        Me.KryptonPanel.Controls.Add(Me.ilModifyUser)
        Me.KryptonPanel.Controls.Add(Me.PictureBox1)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.GroupBackgroundCustom2
        Me.KryptonPanel.Size = New System.Drawing.Size(845, 449)
        Me.KryptonPanel.TabIndex = 0
        '
        'KryptonGroupBox2
        '
        Me.KryptonGroupBox2.CaptionStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.KryptonGroupBox2.GroupBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.GroupBackgroundCustom2
        Me.KryptonGroupBox2.Location = New System.Drawing.Point(322, 12)
        Me.KryptonGroupBox2.Name = "KryptonGroupBox2"
        '
        'KryptonGroupBox2.Panel
        '
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.optDelete)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.panelDelete)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.lblOU)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.txtOU)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.picOU)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.KryptonLabel7)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.txtDomain)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.picDomain)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.lblAccountName)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.txtAccountName)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.picAccountName)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.optChange)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.optEnable)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.optCreate)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.panel2010)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.panelExtra)
        Me.KryptonGroupBox2.Size = New System.Drawing.Size(511, 386)
        Me.KryptonGroupBox2.TabIndex = 149
        Me.KryptonGroupBox2.Values.Heading = "Mailbox Configuration"
        '
        'optDelete
        '
        Me.optDelete.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.optDelete.Location = New System.Drawing.Point(224, 6)
        Me.optDelete.Name = "optDelete"
        Me.optDelete.Size = New System.Drawing.Size(62, 26)
        Me.optDelete.TabIndex = 10
        Me.optDelete.Values.Text = "Delete"
        '
        'panelDelete
        '
        Me.panelDelete.Controls.Add(Me.optRemove)
        Me.panelDelete.Controls.Add(Me.chkPermanent)
        Me.panelDelete.Controls.Add(Me.optDisable)
        Me.panelDelete.Location = New System.Drawing.Point(264, 33)
        Me.panelDelete.Name = "panelDelete"
        Me.panelDelete.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.GroupBackgroundCustom2
        Me.panelDelete.Size = New System.Drawing.Size(241, 102)
        Me.panelDelete.TabIndex = 183
        Me.panelDelete.Visible = False
        '
        'optRemove
        '
        Me.optRemove.Location = New System.Drawing.Point(19, 51)
        Me.optRemove.Name = "optRemove"
        Me.optRemove.Size = New System.Drawing.Size(184, 20)
        Me.optRemove.TabIndex = 12
        Me.optRemove.Values.Text = "Remove mailbox and account"
        '
        'chkPermanent
        '
        Me.chkPermanent.Location = New System.Drawing.Point(36, 76)
        Me.chkPermanent.Name = "chkPermanent"
        Me.chkPermanent.Size = New System.Drawing.Size(83, 20)
        Me.chkPermanent.TabIndex = 13
        Me.chkPermanent.Values.Text = "Permanent"
        Me.chkPermanent.Visible = False
        '
        'optDisable
        '
        Me.optDisable.Checked = True
        Me.optDisable.Location = New System.Drawing.Point(19, 25)
        Me.optDisable.Name = "optDisable"
        Me.optDisable.Size = New System.Drawing.Size(139, 20)
        Me.optDisable.TabIndex = 11
        Me.optDisable.Values.Text = "Only remove mailbox"
        '
        'lblOU
        '
        Me.lblOU.Location = New System.Drawing.Point(34, 86)
        Me.lblOU.Name = "lblOU"
        Me.lblOU.Size = New System.Drawing.Size(177, 20)
        Me.lblOU.TabIndex = 169
        Me.lblOU.Values.Text = "Organizational unit (optional) :"
        '
        'txtOU
        '
        Me.txtOU.Location = New System.Drawing.Point(39, 108)
        Me.txtOU.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtOU.Name = "txtOU"
        Me.txtOU.Size = New System.Drawing.Size(211, 23)
        Me.txtOU.TabIndex = 11
        '
        'picOU
        '
        Me.picOU.BackColor = System.Drawing.Color.Transparent
        Me.picOU.Image = My.Resources.Resources.pin_blue
        Me.picOU.Location = New System.Drawing.Point(17, 110)
        Me.picOU.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picOU.Name = "picOU"
        Me.picOU.Size = New System.Drawing.Size(16, 16)
        Me.picOU.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picOU.TabIndex = 168
        Me.picOU.TabStop = False
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(34, 38)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(59, 20)
        Me.KryptonLabel7.TabIndex = 153
        Me.KryptonLabel7.Values.Text = "Domain :"
        '
        'txtDomain
        '
        Me.txtDomain.Location = New System.Drawing.Point(39, 60)
        Me.txtDomain.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtDomain.Name = "txtDomain"
        Me.txtDomain.Size = New System.Drawing.Size(211, 23)
        Me.txtDomain.TabIndex = 10
        '
        'picDomain
        '
        Me.picDomain.BackColor = System.Drawing.Color.Transparent
        Me.picDomain.Image = My.Resources.Resources.pin_blue
        Me.picDomain.Location = New System.Drawing.Point(17, 62)
        Me.picDomain.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDomain.Name = "picDomain"
        Me.picDomain.Size = New System.Drawing.Size(16, 16)
        Me.picDomain.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDomain.TabIndex = 152
        Me.picDomain.TabStop = False
        '
        'lblAccountName
        '
        Me.lblAccountName.Location = New System.Drawing.Point(34, 134)
        Me.lblAccountName.Name = "lblAccountName"
        Me.lblAccountName.Size = New System.Drawing.Size(207, 20)
        Me.lblAccountName.TabIndex = 150
        Me.lblAccountName.Values.Text = "Account name (SamAccountName) :"
        '
        'txtAccountName
        '
        Me.txtAccountName.Location = New System.Drawing.Point(39, 156)
        Me.txtAccountName.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtAccountName.Name = "txtAccountName"
        Me.txtAccountName.Size = New System.Drawing.Size(211, 23)
        Me.txtAccountName.TabIndex = 12
        '
        'picAccountName
        '
        Me.picAccountName.BackColor = System.Drawing.Color.Transparent
        Me.picAccountName.Image = My.Resources.Resources.pin_blue
        Me.picAccountName.Location = New System.Drawing.Point(17, 158)
        Me.picAccountName.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picAccountName.Name = "picAccountName"
        Me.picAccountName.Size = New System.Drawing.Size(16, 16)
        Me.picAccountName.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picAccountName.TabIndex = 149
        Me.picAccountName.TabStop = False
        '
        'optChange
        '
        Me.optChange.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.optChange.Location = New System.Drawing.Point(150, 6)
        Me.optChange.Name = "optChange"
        Me.optChange.Size = New System.Drawing.Size(68, 26)
        Me.optChange.TabIndex = 9
        Me.optChange.Values.Text = "Change"
        '
        'optEnable
        '
        Me.optEnable.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.optEnable.Location = New System.Drawing.Point(81, 6)
        Me.optEnable.Name = "optEnable"
        Me.optEnable.Size = New System.Drawing.Size(63, 26)
        Me.optEnable.TabIndex = 8
        Me.optEnable.Values.Text = "Enable"
        '
        'optCreate
        '
        Me.optCreate.Checked = True
        Me.optCreate.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.optCreate.Location = New System.Drawing.Point(13, 6)
        Me.optCreate.Name = "optCreate"
        Me.optCreate.Size = New System.Drawing.Size(62, 26)
        Me.optCreate.TabIndex = 7
        Me.optCreate.Values.Text = "Create"
        '
        'panel2010
        '
        Me.panel2010.BackColor = System.Drawing.Color.Transparent
        Me.panel2010.Controls.Add(Me.txtFirstname)
        Me.panel2010.Controls.Add(Me.txtLastname)
        Me.panel2010.Controls.Add(Me.txtUserPassword)
        Me.panel2010.Controls.Add(Me.KryptonLabel8)
        Me.panel2010.Controls.Add(Me.picLastname)
        Me.panel2010.Controls.Add(Me.picFirstname)
        Me.panel2010.Controls.Add(Me.KryptonLabel9)
        Me.panel2010.Controls.Add(Me.KryptonLabel10)
        Me.panel2010.Controls.Add(Me.picUserPassword)
        Me.panel2010.Location = New System.Drawing.Point(4, 177)
        Me.panel2010.Name = "panel2010"
        Me.panel2010.Size = New System.Drawing.Size(252, 150)
        Me.panel2010.TabIndex = 194
        '
        'txtFirstname
        '
        Me.txtFirstname.Location = New System.Drawing.Point(35, 30)
        Me.txtFirstname.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtFirstname.Name = "txtFirstname"
        Me.txtFirstname.Size = New System.Drawing.Size(211, 23)
        Me.txtFirstname.TabIndex = 13
        '
        'txtLastname
        '
        Me.txtLastname.Location = New System.Drawing.Point(35, 78)
        Me.txtLastname.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtLastname.Name = "txtLastname"
        Me.txtLastname.Size = New System.Drawing.Size(211, 23)
        Me.txtLastname.TabIndex = 14
        '
        'txtUserPassword
        '
        Me.txtUserPassword.Location = New System.Drawing.Point(35, 126)
        Me.txtUserPassword.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtUserPassword.Name = "txtUserPassword"
        Me.txtUserPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtUserPassword.Size = New System.Drawing.Size(211, 23)
        Me.txtUserPassword.TabIndex = 15
        Me.txtUserPassword.UseSystemPasswordChar = True
        '
        'KryptonLabel8
        '
        Me.KryptonLabel8.Location = New System.Drawing.Point(30, 8)
        Me.KryptonLabel8.Name = "KryptonLabel8"
        Me.KryptonLabel8.Size = New System.Drawing.Size(70, 20)
        Me.KryptonLabel8.TabIndex = 156
        Me.KryptonLabel8.Values.Text = "Firstname :"
        '
        'picLastname
        '
        Me.picLastname.BackColor = System.Drawing.Color.Transparent
        Me.picLastname.Image = My.Resources.Resources.pin_blue
        Me.picLastname.Location = New System.Drawing.Point(13, 80)
        Me.picLastname.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picLastname.Name = "picLastname"
        Me.picLastname.Size = New System.Drawing.Size(16, 16)
        Me.picLastname.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picLastname.TabIndex = 158
        Me.picLastname.TabStop = False
        '
        'picFirstname
        '
        Me.picFirstname.BackColor = System.Drawing.Color.Transparent
        Me.picFirstname.Image = My.Resources.Resources.pin_blue
        Me.picFirstname.Location = New System.Drawing.Point(13, 32)
        Me.picFirstname.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picFirstname.Name = "picFirstname"
        Me.picFirstname.Size = New System.Drawing.Size(16, 16)
        Me.picFirstname.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFirstname.TabIndex = 155
        Me.picFirstname.TabStop = False
        '
        'KryptonLabel9
        '
        Me.KryptonLabel9.Location = New System.Drawing.Point(30, 56)
        Me.KryptonLabel9.Name = "KryptonLabel9"
        Me.KryptonLabel9.Size = New System.Drawing.Size(68, 20)
        Me.KryptonLabel9.TabIndex = 159
        Me.KryptonLabel9.Values.Text = "Lastname :"
        '
        'KryptonLabel10
        '
        Me.KryptonLabel10.Location = New System.Drawing.Point(30, 104)
        Me.KryptonLabel10.Name = "KryptonLabel10"
        Me.KryptonLabel10.Size = New System.Drawing.Size(68, 20)
        Me.KryptonLabel10.TabIndex = 162
        Me.KryptonLabel10.Values.Text = "Password :"
        '
        'picUserPassword
        '
        Me.picUserPassword.BackColor = System.Drawing.Color.Transparent
        Me.picUserPassword.Image = My.Resources.Resources.pin_blue
        Me.picUserPassword.Location = New System.Drawing.Point(13, 128)
        Me.picUserPassword.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picUserPassword.Name = "picUserPassword"
        Me.picUserPassword.Size = New System.Drawing.Size(16, 16)
        Me.picUserPassword.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picUserPassword.TabIndex = 161
        Me.picUserPassword.TabStop = False
        '
        'panelExtra
        '
        Me.panelExtra.Controls.Add(Me.KryptonLabel13)
        Me.panelExtra.Controls.Add(Me.picPrimaryEmailAddress)
        Me.panelExtra.Controls.Add(Me.lblFallback1)
        Me.panelExtra.Controls.Add(Me.txtPrimaryEmailAddress)
        Me.panelExtra.Controls.Add(Me.txtFallback1)
        Me.panelExtra.Controls.Add(Me.picFallback1)
        Me.panelExtra.Controls.Add(Me.panel2010B)
        Me.panelExtra.Location = New System.Drawing.Point(247, 6)
        Me.panelExtra.Name = "panelExtra"
        Me.panelExtra.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.GroupBackgroundCustom2
        Me.panelExtra.Size = New System.Drawing.Size(257, 320)
        Me.panelExtra.TabIndex = 182
        '
        'KryptonLabel13
        '
        Me.KryptonLabel13.Location = New System.Drawing.Point(31, 32)
        Me.KryptonLabel13.Name = "KryptonLabel13"
        Me.KryptonLabel13.Size = New System.Drawing.Size(194, 20)
        Me.KryptonLabel13.TabIndex = 172
        Me.KryptonLabel13.Values.Text = "Primary SMTP address (optional) :"
        '
        'picPrimaryEmailAddress
        '
        Me.picPrimaryEmailAddress.BackColor = System.Drawing.Color.Transparent
        Me.picPrimaryEmailAddress.Image = My.Resources.Resources.pin_blue
        Me.picPrimaryEmailAddress.Location = New System.Drawing.Point(14, 56)
        Me.picPrimaryEmailAddress.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPrimaryEmailAddress.Name = "picPrimaryEmailAddress"
        Me.picPrimaryEmailAddress.Size = New System.Drawing.Size(16, 16)
        Me.picPrimaryEmailAddress.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPrimaryEmailAddress.TabIndex = 171
        Me.picPrimaryEmailAddress.TabStop = False
        '
        'lblFallback1
        '
        Me.lblFallback1.Location = New System.Drawing.Point(31, 80)
        Me.lblFallback1.Name = "lblFallback1"
        Me.lblFallback1.Size = New System.Drawing.Size(219, 20)
        Me.lblFallback1.TabIndex = 175
        Me.lblFallback1.Values.Text = "Fallback-1 primary address (optional) :"
        '
        'txtPrimaryEmailAddress
        '
        Me.txtPrimaryEmailAddress.Location = New System.Drawing.Point(36, 54)
        Me.txtPrimaryEmailAddress.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtPrimaryEmailAddress.Name = "txtPrimaryEmailAddress"
        Me.txtPrimaryEmailAddress.Size = New System.Drawing.Size(211, 23)
        Me.txtPrimaryEmailAddress.TabIndex = 16
        '
        'txtFallback1
        '
        Me.txtFallback1.Location = New System.Drawing.Point(36, 102)
        Me.txtFallback1.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtFallback1.Name = "txtFallback1"
        Me.txtFallback1.Size = New System.Drawing.Size(211, 23)
        Me.txtFallback1.TabIndex = 17
        '
        'picFallback1
        '
        Me.picFallback1.BackColor = System.Drawing.Color.Transparent
        Me.picFallback1.Image = My.Resources.Resources.pin_blue
        Me.picFallback1.Location = New System.Drawing.Point(14, 104)
        Me.picFallback1.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picFallback1.Name = "picFallback1"
        Me.picFallback1.Size = New System.Drawing.Size(16, 16)
        Me.picFallback1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFallback1.TabIndex = 174
        Me.picFallback1.TabStop = False
        '
        'panel2010B
        '
        Me.panel2010B.BackColor = System.Drawing.Color.Transparent
        Me.panel2010B.Controls.Add(Me.KryptonLabel15)
        Me.panel2010B.Controls.Add(Me.picFallback2)
        Me.panel2010B.Controls.Add(Me.cmdReloadVariables)
        Me.panel2010B.Controls.Add(Me.chkResetPassword)
        Me.panel2010B.Controls.Add(Me.txtFallback2)
        Me.panel2010B.Controls.Add(Me.picEmail)
        Me.panel2010B.Controls.Add(Me.chkRemoveAddresses)
        Me.panel2010B.Controls.Add(Me.KryptonLabel11)
        Me.panel2010B.Controls.Add(Me.cmbVarName)
        Me.panel2010B.Controls.Add(Me.KryptonLabel16)
        Me.panel2010B.Controls.Add(Me.txtEmail)
        Me.panel2010B.Location = New System.Drawing.Point(6, 126)
        Me.panel2010B.Name = "panel2010B"
        Me.panel2010B.Size = New System.Drawing.Size(246, 191)
        Me.panel2010B.TabIndex = 183
        '
        'KryptonLabel15
        '
        Me.KryptonLabel15.Location = New System.Drawing.Point(25, 5)
        Me.KryptonLabel15.Name = "KryptonLabel15"
        Me.KryptonLabel15.Size = New System.Drawing.Size(219, 20)
        Me.KryptonLabel15.TabIndex = 182
        Me.KryptonLabel15.Values.Text = "Fallback-2 primary address (optional) :"
        '
        'picFallback2
        '
        Me.picFallback2.BackColor = System.Drawing.Color.Transparent
        Me.picFallback2.Image = My.Resources.Resources.pin_blue
        Me.picFallback2.Location = New System.Drawing.Point(8, 29)
        Me.picFallback2.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picFallback2.Name = "picFallback2"
        Me.picFallback2.Size = New System.Drawing.Size(16, 16)
        Me.picFallback2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFallback2.TabIndex = 177
        Me.picFallback2.TabStop = False
        '
        'cmdReloadVariables
        '
        Me.cmdReloadVariables.Location = New System.Drawing.Point(217, 73)
        Me.cmdReloadVariables.Name = "cmdReloadVariables"
        Me.cmdReloadVariables.Size = New System.Drawing.Size(24, 23)
        Me.cmdReloadVariables.TabIndex = 181
        Me.ToolTip1.SetToolTip(Me.cmdReloadVariables, "refresh variables")
        Me.cmdReloadVariables.Values.Image = CType(resources.GetObject("cmdReloadVariables.Values.Image"), System.Drawing.Image)
        Me.cmdReloadVariables.Values.Text = ""
        '
        'chkResetPassword
        '
        Me.chkResetPassword.Location = New System.Drawing.Point(30, 171)
        Me.chkResetPassword.Name = "chkResetPassword"
        Me.chkResetPassword.Size = New System.Drawing.Size(195, 20)
        Me.chkResetPassword.TabIndex = 22
        Me.chkResetPassword.Values.Text = "Reset Password On Next Logon"
        '
        'txtFallback2
        '
        Me.txtFallback2.Location = New System.Drawing.Point(30, 27)
        Me.txtFallback2.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtFallback2.Name = "txtFallback2"
        Me.txtFallback2.Size = New System.Drawing.Size(211, 23)
        Me.txtFallback2.TabIndex = 18
        '
        'picEmail
        '
        Me.picEmail.BackColor = System.Drawing.Color.Transparent
        Me.picEmail.Image = My.Resources.Resources.pin_blue
        Me.picEmail.Location = New System.Drawing.Point(8, 125)
        Me.picEmail.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picEmail.Name = "picEmail"
        Me.picEmail.Size = New System.Drawing.Size(16, 16)
        Me.picEmail.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picEmail.TabIndex = 164
        Me.picEmail.TabStop = False
        '
        'chkRemoveAddresses
        '
        Me.chkRemoveAddresses.Location = New System.Drawing.Point(30, 149)
        Me.chkRemoveAddresses.Name = "chkRemoveAddresses"
        Me.chkRemoveAddresses.Size = New System.Drawing.Size(134, 20)
        Me.chkRemoveAddresses.TabIndex = 21
        Me.chkRemoveAddresses.Values.Text = "Remove Address(es)"
        '
        'KryptonLabel11
        '
        Me.KryptonLabel11.Location = New System.Drawing.Point(25, 101)
        Me.KryptonLabel11.Name = "KryptonLabel11"
        Me.KryptonLabel11.Size = New System.Drawing.Size(197, 20)
        Me.KryptonLabel11.TabIndex = 165
        Me.KryptonLabel11.Values.Text = "Extra email address(es) (optional) :"
        '
        'cmbVarName
        '
        Me.cmbVarName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVarName.DropDownWidth = 299
        Me.cmbVarName.Location = New System.Drawing.Point(30, 75)
        Me.cmbVarName.Margin = New System.Windows.Forms.Padding(10, 3, 15, 3)
        Me.cmbVarName.Name = "cmbVarName"
        Me.cmbVarName.Size = New System.Drawing.Size(183, 21)
        Me.cmbVarName.TabIndex = 19
        '
        'KryptonLabel16
        '
        Me.KryptonLabel16.Location = New System.Drawing.Point(25, 53)
        Me.KryptonLabel16.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel16.Name = "KryptonLabel16"
        Me.KryptonLabel16.Size = New System.Drawing.Size(148, 20)
        Me.KryptonLabel16.TabIndex = 180
        Me.KryptonLabel16.Values.Text = "Save address to variable :"
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(30, 123)
        Me.txtEmail.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(211, 23)
        Me.txtEmail.TabIndex = 20
        Me.ToolTip1.SetToolTip(Me.txtEmail, "address1;address2;etc")
        '
        'KryptonGroupBox1
        '
        Me.KryptonGroupBox1.CaptionStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.KryptonGroupBox1.GroupBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.GroupBackgroundCustom2
        Me.KryptonGroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.KryptonGroupBox1.Name = "KryptonGroupBox1"
        '
        'KryptonGroupBox1.Panel
        '
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.optServer2013OP)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.optServerOther)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.optServer2013)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.KryptonLabel17)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.KryptonLabel5)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.KryptonLabel4)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.txtDatabase)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.KryptonLabel3)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.picDatabase)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.txtPassword)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.picPassword)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.lblServer)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.txtPowerShellURL)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.txtUsername)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.picPowerShellURL)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.picUsername)
        Me.KryptonGroupBox1.Size = New System.Drawing.Size(304, 386)
        Me.KryptonGroupBox1.TabIndex = 148
        Me.KryptonGroupBox1.Values.Heading = "Exchange Server Configuration"
        '
        'optServer2013OP
        '
        Me.optServer2013OP.Location = New System.Drawing.Point(44, 328)
        Me.optServer2013OP.Name = "optServer2013OP"
        Me.optServer2013OP.Size = New System.Drawing.Size(128, 20)
        Me.optServer2013OP.TabIndex = 6
        Me.optServer2013OP.Values.Text = "2013 (on-premises)"
        '
        'optServerOther
        '
        Me.optServerOther.Checked = True
        Me.optServerOther.Location = New System.Drawing.Point(44, 276)
        Me.optServerOther.Name = "optServerOther"
        Me.optServerOther.Size = New System.Drawing.Size(49, 20)
        Me.optServerOther.TabIndex = 4
        Me.optServerOther.Values.Text = "2010"
        '
        'optServer2013
        '
        Me.optServer2013.Location = New System.Drawing.Point(44, 302)
        Me.optServer2013.Name = "optServer2013"
        Me.optServer2013.Size = New System.Drawing.Size(49, 20)
        Me.optServer2013.TabIndex = 5
        Me.optServer2013.Values.Text = "2013"
        '
        'KryptonLabel17
        '
        Me.KryptonLabel17.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.KryptonLabel17.Location = New System.Drawing.Point(21, 244)
        Me.KryptonLabel17.Name = "KryptonLabel17"
        Me.KryptonLabel17.Size = New System.Drawing.Size(81, 26)
        Me.KryptonLabel17.TabIndex = 155
        Me.KryptonLabel17.Values.Text = "Server Type"
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.KryptonLabel5.Location = New System.Drawing.Point(21, 112)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(99, 26)
        Me.KryptonLabel5.TabIndex = 154
        Me.KryptonLabel5.Values.Text = "Authentication"
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(29, 60)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(177, 20)
        Me.KryptonLabel4.TabIndex = 151
        Me.KryptonLabel4.Values.Text = "Exchange database (optional) :"
        '
        'txtDatabase
        '
        Me.txtDatabase.Location = New System.Drawing.Point(34, 82)
        Me.txtDatabase.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtDatabase.Name = "txtDatabase"
        Me.txtDatabase.Size = New System.Drawing.Size(253, 23)
        Me.txtDatabase.TabIndex = 1
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(29, 188)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(68, 20)
        Me.KryptonLabel3.TabIndex = 153
        Me.KryptonLabel3.Values.Text = "Password :"
        '
        'picDatabase
        '
        Me.picDatabase.BackColor = System.Drawing.Color.Transparent
        Me.picDatabase.Image = My.Resources.Resources.pin_blue
        Me.picDatabase.Location = New System.Drawing.Point(12, 84)
        Me.picDatabase.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDatabase.Name = "picDatabase"
        Me.picDatabase.Size = New System.Drawing.Size(16, 16)
        Me.picDatabase.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDatabase.TabIndex = 150
        Me.picDatabase.TabStop = False
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(34, 210)
        Me.txtPassword.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtPassword.Size = New System.Drawing.Size(253, 23)
        Me.txtPassword.TabIndex = 3
        Me.txtPassword.UseSystemPasswordChar = True
        '
        'picPassword
        '
        Me.picPassword.BackColor = System.Drawing.Color.Transparent
        Me.picPassword.Image = My.Resources.Resources.pin_blue
        Me.picPassword.Location = New System.Drawing.Point(12, 212)
        Me.picPassword.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPassword.Name = "picPassword"
        Me.picPassword.Size = New System.Drawing.Size(16, 16)
        Me.picPassword.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPassword.TabIndex = 152
        Me.picPassword.TabStop = False
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(29, 140)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(71, 20)
        Me.KryptonLabel1.TabIndex = 150
        Me.KryptonLabel1.Values.Text = "Username :"
        '
        'lblServer
        '
        Me.lblServer.Location = New System.Drawing.Point(29, 12)
        Me.lblServer.Name = "lblServer"
        Me.lblServer.Size = New System.Drawing.Size(192, 20)
        Me.lblServer.TabIndex = 147
        Me.lblServer.Values.Text = "Exchange server powershell URL :"
        '
        'txtPowerShellURL
        '
        Me.txtPowerShellURL.Location = New System.Drawing.Point(34, 34)
        Me.txtPowerShellURL.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtPowerShellURL.Name = "txtPowerShellURL"
        Me.txtPowerShellURL.Size = New System.Drawing.Size(253, 23)
        Me.txtPowerShellURL.TabIndex = 0
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(34, 162)
        Me.txtUsername.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(253, 23)
        Me.txtUsername.TabIndex = 2
        '
        'picPowerShellURL
        '
        Me.picPowerShellURL.BackColor = System.Drawing.Color.Transparent
        Me.picPowerShellURL.Image = My.Resources.Resources.pin_blue
        Me.picPowerShellURL.Location = New System.Drawing.Point(12, 36)
        Me.picPowerShellURL.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPowerShellURL.Name = "picPowerShellURL"
        Me.picPowerShellURL.Size = New System.Drawing.Size(16, 16)
        Me.picPowerShellURL.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPowerShellURL.TabIndex = 146
        Me.picPowerShellURL.TabStop = False
        '
        'picUsername
        '
        Me.picUsername.BackColor = System.Drawing.Color.Transparent
        Me.picUsername.Image = My.Resources.Resources.pin_blue
        Me.picUsername.Location = New System.Drawing.Point(12, 164)
        Me.picUsername.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picUsername.Name = "picUsername"
        Me.picUsername.Size = New System.Drawing.Size(16, 16)
        Me.picUsername.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picUsername.TabIndex = 149
        Me.picUsername.TabStop = False
        '
        'ilModifyUser
        '
        Me.ilModifyUser.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ilModifyUser.BackColor = System.Drawing.Color.Transparent
        Me.ilModifyUser.Image = My.Resources.Resources.mail_earth
        Me.ilModifyUser.Location = New System.Drawing.Point(12, 405)
        Me.ilModifyUser.Name = "ilModifyUser"
        Me.ilModifyUser.Size = New System.Drawing.Size(32, 32)
        Me.ilModifyUser.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ilModifyUser.TabIndex = 125
        Me.ilModifyUser.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.mail_earth1
        Me.PictureBox1.Location = New System.Drawing.Point(50, 405)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 124
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(708, 412)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(125, 25)
        Me.cmdCancel.TabIndex = 24
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(49, 412)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(653, 25)
        Me.cmdOk.TabIndex = 23
        Me.cmdOk.Values.Text = "&Ok"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandManageExchangeMailbox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(845, 449)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandManageExchangeMailbox"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ManageExchangeMailbox Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.KryptonGroupBox2.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroupBox2.Panel.ResumeLayout(False)
        Me.KryptonGroupBox2.Panel.PerformLayout()
        CType(Me.KryptonGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroupBox2.ResumeLayout(False)
        CType(Me.panelDelete, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelDelete.ResumeLayout(False)
        Me.panelDelete.PerformLayout()
        CType(Me.picOU, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDomain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAccountName, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panel2010.ResumeLayout(False)
        Me.panel2010.PerformLayout()
        CType(Me.picLastname, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFirstname, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUserPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.panelExtra, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelExtra.ResumeLayout(False)
        Me.panelExtra.PerformLayout()
        CType(Me.picPrimaryEmailAddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFallback1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panel2010B.ResumeLayout(False)
        Me.panel2010B.PerformLayout()
        CType(Me.picFallback2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEmail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbVarName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KryptonGroupBox1.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroupBox1.Panel.ResumeLayout(False)
        Me.KryptonGroupBox1.Panel.PerformLayout()
        CType(Me.KryptonGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroupBox1.ResumeLayout(False)
        CType(Me.picDatabase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPowerShellURL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUsername, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ilModifyUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Public Sub New()
        InitializeComponent()
    End Sub
    Friend WithEvents ilModifyUser As PictureBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonGroupBox1 As ComponentFactory.Krypton.Toolkit.KryptonGroupBox
    Friend WithEvents lblServer As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtPowerShellURL As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picPowerShellURL As PictureBox
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtPassword As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picPassword As PictureBox
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtUsername As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picUsername As PictureBox
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtDatabase As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picDatabase As PictureBox
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonGroupBox2 As ComponentFactory.Krypton.Toolkit.KryptonGroupBox
    Friend WithEvents optChange As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optEnable As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optCreate As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents lblAccountName As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtAccountName As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picAccountName As PictureBox
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtDomain As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picDomain As PictureBox
    Friend WithEvents KryptonLabel10 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtUserPassword As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picUserPassword As PictureBox
    Friend WithEvents KryptonLabel9 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtLastname As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picLastname As PictureBox
    Friend WithEvents KryptonLabel8 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtFirstname As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picFirstname As PictureBox
    Friend WithEvents KryptonLabel11 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtEmail As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picEmail As PictureBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents chkRemoveAddresses As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents lblOU As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtOU As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picOU As PictureBox
    Friend WithEvents chkResetPassword As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents KryptonLabel13 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtPrimaryEmailAddress As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picPrimaryEmailAddress As PictureBox
    Friend WithEvents txtFallback2 As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picFallback2 As PictureBox
    Friend WithEvents lblFallback1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtFallback1 As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picFallback1 As PictureBox
    Friend WithEvents cmbVarName As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel16 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents optServerOther As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optServer2013 As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents KryptonLabel17 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents optServer2013OP As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents cmdReloadVariables As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents optDelete As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents panelExtra As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents chkPermanent As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents panelDelete As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents optRemove As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optDisable As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents KryptonLabel15 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents panel2010 As Panel
    Friend WithEvents panel2010B As Panel
End Class
