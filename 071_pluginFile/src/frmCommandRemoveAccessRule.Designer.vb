<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandRemoveAccessRule
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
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
        Me.picLogonType = New System.Windows.Forms.PictureBox()
        Me.cmbLogonType = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel10 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkRemoveAll = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.picIdentity = New System.Windows.Forms.PictureBox()
        Me.txtIdentity = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel9 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picUsername = New System.Windows.Forms.PictureBox()
        Me.txtUsername = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel8 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picDomain = New System.Windows.Forms.PictureBox()
        Me.txtDomain = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picSource = New System.Windows.Forms.PictureBox()
        Me.txtSource = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.lblSource = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdBrowseSource = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.lblPassword = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtPassword = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picPassword = New System.Windows.Forms.PictureBox()
        Me.panelPermissions = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.picPropagationFlags = New System.Windows.Forms.PictureBox()
        Me.cmbPropagationFlags = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picInheritanceFlags = New System.Windows.Forms.PictureBox()
        Me.cmbInheritanceFlags = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picRights = New System.Windows.Forms.PictureBox()
        Me.cmbRights = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.picAccessControlType = New System.Windows.Forms.PictureBox()
        Me.cmbAccessControlType = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.FolderBrowserDialog = New System.Windows.Forms.FolderBrowserDialog()
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.picLogonType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbLogonType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIdentity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUsername, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDomain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.panelPermissions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelPermissions.SuspendLayout()
        CType(Me.picPropagationFlags, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbPropagationFlags, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picInheritanceFlags, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbInheritanceFlags, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRights, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbRights, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAccessControlType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbAccessControlType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.picLogonType)
        Me.KryptonPanel.Controls.Add(Me.cmbLogonType)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel10)
        Me.KryptonPanel.Controls.Add(Me.chkRemoveAll)
        Me.KryptonPanel.Controls.Add(Me.picIdentity)
        Me.KryptonPanel.Controls.Add(Me.txtIdentity)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel9)
        Me.KryptonPanel.Controls.Add(Me.picUsername)
        Me.KryptonPanel.Controls.Add(Me.txtUsername)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel8)
        Me.KryptonPanel.Controls.Add(Me.picDomain)
        Me.KryptonPanel.Controls.Add(Me.txtDomain)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel7)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel6)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel3)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.picSource)
        Me.KryptonPanel.Controls.Add(Me.txtSource)
        Me.KryptonPanel.Controls.Add(Me.lblSource)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseSource)
        Me.KryptonPanel.Controls.Add(Me.lblPassword)
        Me.KryptonPanel.Controls.Add(Me.txtPassword)
        Me.KryptonPanel.Controls.Add(Me.picPassword)
        Me.KryptonPanel.Controls.Add(Me.panelPermissions)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelStandalone
        Me.KryptonPanel.Size = New System.Drawing.Size(661, 402)
        Me.KryptonPanel.TabIndex = 2
        '
        'picLogonType
        '
        Me.picLogonType.BackColor = System.Drawing.Color.Transparent
        Me.picLogonType.Image = My.Resources.Resources.pin_blue
        Me.picLogonType.Location = New System.Drawing.Point(352, 313)
        Me.picLogonType.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picLogonType.Name = "picLogonType"
        Me.picLogonType.Size = New System.Drawing.Size(16, 16)
        Me.picLogonType.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picLogonType.TabIndex = 156
        Me.picLogonType.TabStop = False
        '
        'cmbLogonType
        '
        Me.cmbLogonType.DropDownWidth = 79
        Me.cmbLogonType.Items.AddRange(New Object() {"None", "1M", "4M", "10M", "25M", "32M", "50M", "100M", "250M", "650M", "700M"})
        Me.cmbLogonType.Location = New System.Drawing.Point(374, 311)
        Me.cmbLogonType.Name = "cmbLogonType"
        Me.cmbLogonType.Size = New System.Drawing.Size(253, 21)
        Me.cmbLogonType.TabIndex = 11
        '
        'KryptonLabel10
        '
        Me.KryptonLabel10.Location = New System.Drawing.Point(369, 290)
        Me.KryptonLabel10.Name = "KryptonLabel10"
        Me.KryptonLabel10.Size = New System.Drawing.Size(77, 20)
        Me.KryptonLabel10.TabIndex = 155
        Me.KryptonLabel10.Values.Text = "LogonType :"
        '
        'chkRemoveAll
        '
        Me.chkRemoveAll.Location = New System.Drawing.Point(71, 338)
        Me.chkRemoveAll.Name = "chkRemoveAll"
        Me.chkRemoveAll.Size = New System.Drawing.Size(117, 20)
        Me.chkRemoveAll.TabIndex = 7
        Me.chkRemoveAll.Values.Text = "Remove All Rules"
        '
        'picIdentity
        '
        Me.picIdentity.BackColor = System.Drawing.Color.Transparent
        Me.picIdentity.Image = My.Resources.Resources.pin_blue
        Me.picIdentity.Location = New System.Drawing.Point(7, 85)
        Me.picIdentity.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picIdentity.Name = "picIdentity"
        Me.picIdentity.Size = New System.Drawing.Size(16, 16)
        Me.picIdentity.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIdentity.TabIndex = 149
        Me.picIdentity.TabStop = False
        '
        'txtIdentity
        '
        Me.txtIdentity.Location = New System.Drawing.Point(29, 83)
        Me.txtIdentity.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtIdentity.Name = "txtIdentity"
        Me.txtIdentity.Size = New System.Drawing.Size(294, 20)
        Me.txtIdentity.TabIndex = 2
        '
        'KryptonLabel9
        '
        Me.KryptonLabel9.Location = New System.Drawing.Point(25, 61)
        Me.KryptonLabel9.Name = "KryptonLabel9"
        Me.KryptonLabel9.Size = New System.Drawing.Size(112, 20)
        Me.KryptonLabel9.TabIndex = 150
        Me.KryptonLabel9.Values.Text = "Identity (account) :"
        '
        'picUsername
        '
        Me.picUsername.BackColor = System.Drawing.Color.Transparent
        Me.picUsername.Image = My.Resources.Resources.pin_blue
        Me.picUsername.Location = New System.Drawing.Point(351, 218)
        Me.picUsername.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picUsername.Name = "picUsername"
        Me.picUsername.Size = New System.Drawing.Size(16, 16)
        Me.picUsername.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picUsername.TabIndex = 146
        Me.picUsername.TabStop = False
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(373, 216)
        Me.txtUsername.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(254, 20)
        Me.txtUsername.TabIndex = 9
        '
        'KryptonLabel8
        '
        Me.KryptonLabel8.Location = New System.Drawing.Point(369, 194)
        Me.KryptonLabel8.Name = "KryptonLabel8"
        Me.KryptonLabel8.Size = New System.Drawing.Size(71, 20)
        Me.KryptonLabel8.TabIndex = 147
        Me.KryptonLabel8.Values.Text = "Username :"
        '
        'picDomain
        '
        Me.picDomain.BackColor = System.Drawing.Color.Transparent
        Me.picDomain.Image = My.Resources.Resources.pin_blue
        Me.picDomain.Location = New System.Drawing.Point(351, 170)
        Me.picDomain.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDomain.Name = "picDomain"
        Me.picDomain.Size = New System.Drawing.Size(16, 16)
        Me.picDomain.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDomain.TabIndex = 143
        Me.picDomain.TabStop = False
        '
        'txtDomain
        '
        Me.txtDomain.Location = New System.Drawing.Point(373, 168)
        Me.txtDomain.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtDomain.Name = "txtDomain"
        Me.txtDomain.Size = New System.Drawing.Size(254, 20)
        Me.txtDomain.TabIndex = 8
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(369, 146)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(59, 20)
        Me.KryptonLabel7.TabIndex = 144
        Me.KryptonLabel7.Values.Text = "Domain :"
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.TitlePanel
        Me.KryptonLabel6.Location = New System.Drawing.Point(333, 112)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(202, 29)
        Me.KryptonLabel6.TabIndex = 141
        Me.KryptonLabel6.Values.Text = "Credentials (optional)"
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.TitlePanel
        Me.KryptonLabel3.Location = New System.Drawing.Point(29, 112)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(184, 29)
        Me.KryptonLabel3.TabIndex = 140
        Me.KryptonLabel3.Values.Text = "Permission Settings"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = My.Resources.Resources.window_key_delete
        Me.picIcon.Location = New System.Drawing.Point(13, 358)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 97
        Me.picIcon.TabStop = False
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(49, 365)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(483, 25)
        Me.cmdOk.TabIndex = 12
        Me.cmdOk.Values.Text = "&Ok"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(538, 365)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 13
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'picSource
        '
        Me.picSource.BackColor = System.Drawing.Color.Transparent
        Me.picSource.Image = My.Resources.Resources.pin_blue
        Me.picSource.Location = New System.Drawing.Point(7, 34)
        Me.picSource.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSource.Name = "picSource"
        Me.picSource.Size = New System.Drawing.Size(16, 16)
        Me.picSource.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSource.TabIndex = 102
        Me.picSource.TabStop = False
        '
        'txtSource
        '
        Me.txtSource.Location = New System.Drawing.Point(29, 32)
        Me.txtSource.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtSource.Name = "txtSource"
        Me.txtSource.Size = New System.Drawing.Size(589, 20)
        Me.txtSource.TabIndex = 0
        '
        'lblSource
        '
        Me.lblSource.Location = New System.Drawing.Point(25, 10)
        Me.lblSource.Name = "lblSource"
        Me.lblSource.Size = New System.Drawing.Size(103, 20)
        Me.lblSource.TabIndex = 104
        Me.lblSource.Values.Text = "File or Directory :"
        '
        'cmdBrowseSource
        '
        Me.cmdBrowseSource.AutoSize = True
        Me.cmdBrowseSource.Location = New System.Drawing.Point(624, 28)
        Me.cmdBrowseSource.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseSource.Name = "cmdBrowseSource"
        Me.cmdBrowseSource.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseSource.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cmdBrowseSource, "click to browse file, shift-click to browse directory")
        Me.cmdBrowseSource.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseSource.Values.Text = ""
        '
        'lblPassword
        '
        Me.lblPassword.Location = New System.Drawing.Point(369, 241)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(68, 20)
        Me.lblPassword.TabIndex = 114
        Me.lblPassword.Values.Text = "Password :"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(373, 263)
        Me.txtPassword.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtPassword.Size = New System.Drawing.Size(254, 20)
        Me.txtPassword.TabIndex = 10
        Me.txtPassword.UseSystemPasswordChar = True
        '
        'picPassword
        '
        Me.picPassword.BackColor = System.Drawing.Color.Transparent
        Me.picPassword.Image = My.Resources.Resources.pin_blue
        Me.picPassword.Location = New System.Drawing.Point(351, 265)
        Me.picPassword.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPassword.Name = "picPassword"
        Me.picPassword.Size = New System.Drawing.Size(16, 16)
        Me.picPassword.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPassword.TabIndex = 112
        Me.picPassword.TabStop = False
        '
        'panelPermissions
        '
        Me.panelPermissions.Controls.Add(Me.picPropagationFlags)
        Me.panelPermissions.Controls.Add(Me.cmbPropagationFlags)
        Me.panelPermissions.Controls.Add(Me.KryptonLabel5)
        Me.panelPermissions.Controls.Add(Me.picInheritanceFlags)
        Me.panelPermissions.Controls.Add(Me.cmbInheritanceFlags)
        Me.panelPermissions.Controls.Add(Me.KryptonLabel4)
        Me.panelPermissions.Controls.Add(Me.KryptonLabel1)
        Me.panelPermissions.Controls.Add(Me.picRights)
        Me.panelPermissions.Controls.Add(Me.cmbRights)
        Me.panelPermissions.Controls.Add(Me.picAccessControlType)
        Me.panelPermissions.Controls.Add(Me.cmbAccessControlType)
        Me.panelPermissions.Controls.Add(Me.KryptonLabel2)
        Me.panelPermissions.Location = New System.Drawing.Point(28, 112)
        Me.panelPermissions.Name = "panelPermissions"
        Me.panelPermissions.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelStandalone
        Me.panelPermissions.Size = New System.Drawing.Size(303, 222)
        Me.panelPermissions.TabIndex = 151
        '
        'picPropagationFlags
        '
        Me.picPropagationFlags.BackColor = System.Drawing.Color.Transparent
        Me.picPropagationFlags.Image = My.Resources.Resources.pin_blue
        Me.picPropagationFlags.Location = New System.Drawing.Point(21, 153)
        Me.picPropagationFlags.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPropagationFlags.Name = "picPropagationFlags"
        Me.picPropagationFlags.Size = New System.Drawing.Size(16, 16)
        Me.picPropagationFlags.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPropagationFlags.TabIndex = 145
        Me.picPropagationFlags.TabStop = False
        '
        'cmbPropagationFlags
        '
        Me.cmbPropagationFlags.DropDownWidth = 79
        Me.cmbPropagationFlags.Items.AddRange(New Object() {"None", "1M", "4M", "10M", "25M", "32M", "50M", "100M", "250M", "650M", "700M"})
        Me.cmbPropagationFlags.Location = New System.Drawing.Point(43, 151)
        Me.cmbPropagationFlags.Name = "cmbPropagationFlags"
        Me.cmbPropagationFlags.Size = New System.Drawing.Size(253, 21)
        Me.cmbPropagationFlags.TabIndex = 5
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(38, 130)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(111, 20)
        Me.KryptonLabel5.TabIndex = 144
        Me.KryptonLabel5.Values.Text = "PropagationFlags :"
        '
        'picInheritanceFlags
        '
        Me.picInheritanceFlags.BackColor = System.Drawing.Color.Transparent
        Me.picInheritanceFlags.Image = My.Resources.Resources.pin_blue
        Me.picInheritanceFlags.Location = New System.Drawing.Point(21, 105)
        Me.picInheritanceFlags.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picInheritanceFlags.Name = "picInheritanceFlags"
        Me.picInheritanceFlags.Size = New System.Drawing.Size(16, 16)
        Me.picInheritanceFlags.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picInheritanceFlags.TabIndex = 143
        Me.picInheritanceFlags.TabStop = False
        '
        'cmbInheritanceFlags
        '
        Me.cmbInheritanceFlags.DropDownWidth = 79
        Me.cmbInheritanceFlags.Items.AddRange(New Object() {"None", "1M", "4M", "10M", "25M", "32M", "50M", "100M", "250M", "650M", "700M"})
        Me.cmbInheritanceFlags.Location = New System.Drawing.Point(43, 103)
        Me.cmbInheritanceFlags.Name = "cmbInheritanceFlags"
        Me.cmbInheritanceFlags.Size = New System.Drawing.Size(253, 21)
        Me.cmbInheritanceFlags.TabIndex = 4
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(38, 82)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(105, 20)
        Me.KryptonLabel4.TabIndex = 142
        Me.KryptonLabel4.Values.Text = "InheritanceFlags :"
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(38, 35)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(108, 20)
        Me.KryptonLabel1.TabIndex = 122
        Me.KryptonLabel1.Values.Text = "FileSystemRights :"
        '
        'picRights
        '
        Me.picRights.BackColor = System.Drawing.Color.Transparent
        Me.picRights.Image = My.Resources.Resources.pin_blue
        Me.picRights.Location = New System.Drawing.Point(21, 58)
        Me.picRights.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picRights.Name = "picRights"
        Me.picRights.Size = New System.Drawing.Size(16, 16)
        Me.picRights.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRights.TabIndex = 123
        Me.picRights.TabStop = False
        '
        'cmbRights
        '
        Me.cmbRights.DropDownWidth = 79
        Me.cmbRights.Items.AddRange(New Object() {"None", "1M", "4M", "10M", "25M", "32M", "50M", "100M", "250M", "650M", "700M"})
        Me.cmbRights.Location = New System.Drawing.Point(43, 56)
        Me.cmbRights.Name = "cmbRights"
        Me.cmbRights.Size = New System.Drawing.Size(253, 21)
        Me.cmbRights.TabIndex = 3
        '
        'picAccessControlType
        '
        Me.picAccessControlType.BackColor = System.Drawing.Color.Transparent
        Me.picAccessControlType.Image = My.Resources.Resources.pin_blue
        Me.picAccessControlType.Location = New System.Drawing.Point(21, 201)
        Me.picAccessControlType.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picAccessControlType.Name = "picAccessControlType"
        Me.picAccessControlType.Size = New System.Drawing.Size(16, 16)
        Me.picAccessControlType.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picAccessControlType.TabIndex = 139
        Me.picAccessControlType.TabStop = False
        '
        'cmbAccessControlType
        '
        Me.cmbAccessControlType.DropDownWidth = 79
        Me.cmbAccessControlType.Items.AddRange(New Object() {"None", "1M", "4M", "10M", "25M", "32M", "50M", "100M", "250M", "650M", "700M"})
        Me.cmbAccessControlType.Location = New System.Drawing.Point(43, 199)
        Me.cmbAccessControlType.Name = "cmbAccessControlType"
        Me.cmbAccessControlType.Size = New System.Drawing.Size(253, 21)
        Me.cmbAccessControlType.TabIndex = 6
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(38, 178)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(120, 20)
        Me.KryptonLabel2.TabIndex = 138
        Me.KryptonLabel2.Values.Text = "AccessControlType :"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'FolderBrowserDialog
        '
        Me.FolderBrowserDialog.ShowNewFolderButton = False
        '
        'frmCommandRemoveAccessRule
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(661, 402)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandRemoveAccessRule"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "RemoveAccessRule Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.picLogonType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbLogonType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIdentity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUsername, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDomain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.panelPermissions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelPermissions.ResumeLayout(False)
        Me.panelPermissions.PerformLayout()
        CType(Me.picPropagationFlags, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbPropagationFlags, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picInheritanceFlags, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbInheritanceFlags, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRights, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbRights, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAccessControlType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbAccessControlType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents picIdentity As PictureBox
    Friend WithEvents txtIdentity As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel9 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picUsername As PictureBox
    Friend WithEvents txtUsername As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel8 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picDomain As PictureBox
    Friend WithEvents txtDomain As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picAccessControlType As PictureBox
    Friend WithEvents cmbAccessControlType As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picRights As PictureBox
    Friend WithEvents picIcon As PictureBox
    Friend WithEvents cmbRights As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picSource As PictureBox
    Friend WithEvents txtSource As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents lblSource As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmdBrowseSource As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents lblPassword As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtPassword As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picPassword As PictureBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents FolderBrowserDialog As FolderBrowserDialog
    Friend WithEvents chkRemoveAll As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents panelPermissions As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents picLogonType As PictureBox
    Friend WithEvents cmbLogonType As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel10 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picPropagationFlags As PictureBox
    Friend WithEvents cmbPropagationFlags As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picInheritanceFlags As PictureBox
    Friend WithEvents cmbInheritanceFlags As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
End Class
