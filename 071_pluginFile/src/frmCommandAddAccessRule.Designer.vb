<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandAddAccessRule
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.picLogonType = New System.Windows.Forms.PictureBox()
        Me.cmbLogonType = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel10 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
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
        Me.picAccessControlType = New System.Windows.Forms.PictureBox()
        Me.cmbAccessControlType = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picPropagationFlags = New System.Windows.Forms.PictureBox()
        Me.cmbPropagationFlags = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picInheritanceFlags = New System.Windows.Forms.PictureBox()
        Me.cmbInheritanceFlags = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picRights = New System.Windows.Forms.PictureBox()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.cmbRights = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picSource = New System.Windows.Forms.PictureBox()
        Me.txtSource = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.lblSource = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdBrowseSource = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.lblPassword = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtPassword = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picPassword = New System.Windows.Forms.PictureBox()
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
        CType(Me.picAccessControlType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbAccessControlType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPropagationFlags, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbPropagationFlags, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picInheritanceFlags, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbInheritanceFlags, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRights, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbRights, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.picLogonType)
        Me.KryptonPanel.Controls.Add(Me.cmbLogonType)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel10)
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
        Me.KryptonPanel.Controls.Add(Me.picAccessControlType)
        Me.KryptonPanel.Controls.Add(Me.cmbAccessControlType)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonPanel.Controls.Add(Me.picPropagationFlags)
        Me.KryptonPanel.Controls.Add(Me.cmbPropagationFlags)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel5)
        Me.KryptonPanel.Controls.Add(Me.picInheritanceFlags)
        Me.KryptonPanel.Controls.Add(Me.cmbInheritanceFlags)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel4)
        Me.KryptonPanel.Controls.Add(Me.picRights)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Controls.Add(Me.cmbRights)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.picSource)
        Me.KryptonPanel.Controls.Add(Me.txtSource)
        Me.KryptonPanel.Controls.Add(Me.lblSource)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseSource)
        Me.KryptonPanel.Controls.Add(Me.lblPassword)
        Me.KryptonPanel.Controls.Add(Me.txtPassword)
        Me.KryptonPanel.Controls.Add(Me.picPassword)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.KryptonPanel.Size = New System.Drawing.Size(661, 394)
        Me.KryptonPanel.TabIndex = 1
        '
        'picLogonType
        '
        Me.picLogonType.BackColor = System.Drawing.Color.Transparent
        Me.picLogonType.Image = My.Resources.Resources.pin_blue
        Me.picLogonType.Location = New System.Drawing.Point(352, 315)
        Me.picLogonType.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picLogonType.Name = "picLogonType"
        Me.picLogonType.Size = New System.Drawing.Size(16, 16)
        Me.picLogonType.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picLogonType.TabIndex = 153
        Me.picLogonType.TabStop = False
        '
        'cmbLogonType
        '
        Me.cmbLogonType.DropDownWidth = 79
        Me.cmbLogonType.Items.AddRange(New Object() {"None", "1M", "4M", "10M", "25M", "32M", "50M", "100M", "250M", "650M", "700M"})
        Me.cmbLogonType.Location = New System.Drawing.Point(374, 313)
        Me.cmbLogonType.Name = "cmbLogonType"
        Me.cmbLogonType.Size = New System.Drawing.Size(253, 21)
        Me.cmbLogonType.TabIndex = 10
        '
        'KryptonLabel10
        '
        Me.KryptonLabel10.Location = New System.Drawing.Point(369, 292)
        Me.KryptonLabel10.Name = "KryptonLabel10"
        Me.KryptonLabel10.Size = New System.Drawing.Size(77, 20)
        Me.KryptonLabel10.TabIndex = 152
        Me.KryptonLabel10.Values.Text = "LogonType :"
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
        Me.txtUsername.TabIndex = 8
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
        Me.txtDomain.TabIndex = 7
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
        Me.KryptonLabel6.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.TitleControl
        Me.KryptonLabel6.Location = New System.Drawing.Point(333, 112)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(202, 29)
        Me.KryptonLabel6.TabIndex = 141
        Me.KryptonLabel6.Values.Text = "Credentials (optional)"
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.TitleControl
        Me.KryptonLabel3.Location = New System.Drawing.Point(29, 112)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(184, 29)
        Me.KryptonLabel3.TabIndex = 140
        Me.KryptonLabel3.Values.Text = "Permission Settings"
        '
        'picAccessControlType
        '
        Me.picAccessControlType.BackColor = System.Drawing.Color.Transparent
        Me.picAccessControlType.Image = My.Resources.Resources.pin_blue
        Me.picAccessControlType.Location = New System.Drawing.Point(48, 314)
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
        Me.cmbAccessControlType.Location = New System.Drawing.Point(70, 312)
        Me.cmbAccessControlType.Name = "cmbAccessControlType"
        Me.cmbAccessControlType.Size = New System.Drawing.Size(253, 21)
        Me.cmbAccessControlType.TabIndex = 6
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(65, 291)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(120, 20)
        Me.KryptonLabel2.TabIndex = 138
        Me.KryptonLabel2.Values.Text = "AccessControlType :"
        '
        'picPropagationFlags
        '
        Me.picPropagationFlags.BackColor = System.Drawing.Color.Transparent
        Me.picPropagationFlags.Image = My.Resources.Resources.pin_blue
        Me.picPropagationFlags.Location = New System.Drawing.Point(48, 266)
        Me.picPropagationFlags.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPropagationFlags.Name = "picPropagationFlags"
        Me.picPropagationFlags.Size = New System.Drawing.Size(16, 16)
        Me.picPropagationFlags.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPropagationFlags.TabIndex = 136
        Me.picPropagationFlags.TabStop = False
        '
        'cmbPropagationFlags
        '
        Me.cmbPropagationFlags.DropDownWidth = 79
        Me.cmbPropagationFlags.Items.AddRange(New Object() {"None", "1M", "4M", "10M", "25M", "32M", "50M", "100M", "250M", "650M", "700M"})
        Me.cmbPropagationFlags.Location = New System.Drawing.Point(70, 264)
        Me.cmbPropagationFlags.Name = "cmbPropagationFlags"
        Me.cmbPropagationFlags.Size = New System.Drawing.Size(253, 21)
        Me.cmbPropagationFlags.TabIndex = 5
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(65, 243)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(111, 20)
        Me.KryptonLabel5.TabIndex = 135
        Me.KryptonLabel5.Values.Text = "PropagationFlags :"
        '
        'picInheritanceFlags
        '
        Me.picInheritanceFlags.BackColor = System.Drawing.Color.Transparent
        Me.picInheritanceFlags.Image = My.Resources.Resources.pin_blue
        Me.picInheritanceFlags.Location = New System.Drawing.Point(48, 218)
        Me.picInheritanceFlags.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picInheritanceFlags.Name = "picInheritanceFlags"
        Me.picInheritanceFlags.Size = New System.Drawing.Size(16, 16)
        Me.picInheritanceFlags.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picInheritanceFlags.TabIndex = 133
        Me.picInheritanceFlags.TabStop = False
        '
        'cmbInheritanceFlags
        '
        Me.cmbInheritanceFlags.DropDownWidth = 79
        Me.cmbInheritanceFlags.Items.AddRange(New Object() {"None", "1M", "4M", "10M", "25M", "32M", "50M", "100M", "250M", "650M", "700M"})
        Me.cmbInheritanceFlags.Location = New System.Drawing.Point(70, 216)
        Me.cmbInheritanceFlags.Name = "cmbInheritanceFlags"
        Me.cmbInheritanceFlags.Size = New System.Drawing.Size(253, 21)
        Me.cmbInheritanceFlags.TabIndex = 4
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(65, 195)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(105, 20)
        Me.KryptonLabel4.TabIndex = 132
        Me.KryptonLabel4.Values.Text = "InheritanceFlags :"
        '
        'picRights
        '
        Me.picRights.BackColor = System.Drawing.Color.Transparent
        Me.picRights.Image = My.Resources.Resources.pin_blue
        Me.picRights.Location = New System.Drawing.Point(48, 170)
        Me.picRights.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picRights.Name = "picRights"
        Me.picRights.Size = New System.Drawing.Size(16, 16)
        Me.picRights.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRights.TabIndex = 123
        Me.picRights.TabStop = False
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = My.Resources.Resources.window_key_add
        Me.picIcon.Location = New System.Drawing.Point(13, 350)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 97
        Me.picIcon.TabStop = False
        '
        'cmbRights
        '
        Me.cmbRights.DropDownWidth = 79
        Me.cmbRights.Items.AddRange(New Object() {"None", "1M", "4M", "10M", "25M", "32M", "50M", "100M", "250M", "650M", "700M"})
        Me.cmbRights.Location = New System.Drawing.Point(70, 168)
        Me.cmbRights.Name = "cmbRights"
        Me.cmbRights.Size = New System.Drawing.Size(253, 21)
        Me.cmbRights.TabIndex = 3
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(49, 357)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(483, 25)
        Me.cmdOk.TabIndex = 11
        Me.cmdOk.Values.Text = "&Ok"
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(65, 147)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(108, 20)
        Me.KryptonLabel1.TabIndex = 122
        Me.KryptonLabel1.Values.Text = "FileSystemRights :"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(538, 357)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 12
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
        Me.txtPassword.TabIndex = 9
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
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'FolderBrowserDialog
        '
        Me.FolderBrowserDialog.ShowNewFolderButton = False
        '
        'frmCommandAddAccessRule
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(661, 394)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandAddAccessRule"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AddAccessRule Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.picLogonType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbLogonType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIdentity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUsername, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDomain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAccessControlType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbAccessControlType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPropagationFlags, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbPropagationFlags, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picInheritanceFlags, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbInheritanceFlags, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRights, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbRights, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents picRights As System.Windows.Forms.PictureBox
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents cmbRights As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picSource As System.Windows.Forms.PictureBox
    Friend WithEvents txtSource As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents lblSource As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmdBrowseSource As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents lblPassword As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtPassword As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picPassword As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents picPropagationFlags As System.Windows.Forms.PictureBox
    Friend WithEvents cmbPropagationFlags As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picInheritanceFlags As System.Windows.Forms.PictureBox
    Friend WithEvents cmbInheritanceFlags As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picAccessControlType As System.Windows.Forms.PictureBox
    Friend WithEvents cmbAccessControlType As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picUsername As System.Windows.Forms.PictureBox
    Friend WithEvents txtUsername As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel8 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picDomain As System.Windows.Forms.PictureBox
    Friend WithEvents txtDomain As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picIdentity As System.Windows.Forms.PictureBox
    Friend WithEvents txtIdentity As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel9 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents FolderBrowserDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents picLogonType As System.Windows.Forms.PictureBox
    Friend WithEvents cmbLogonType As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel10 As ComponentFactory.Krypton.Toolkit.KryptonLabel
End Class
