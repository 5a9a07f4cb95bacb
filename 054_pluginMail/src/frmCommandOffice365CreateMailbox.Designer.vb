<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandOffice365CreateMailbox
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommandOffice365CreateMailbox))
        Me.KryptonGroupBox2 = New ComponentFactory.Krypton.Toolkit.KryptonGroupBox()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtRemoteRoutingAddress = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picRemoteRoutingAddress = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel12 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel13 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblOU = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picPrimaryEmailAddress = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtPrimaryEmailAddress = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picWaitTime = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel20 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtWaitTime = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtUserPrincipalName = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtOnPremiseURL = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picOnPremiseURL = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel18 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picUserPrincipalName = New System.Windows.Forms.PictureBox()
        Me.picLicenseType = New System.Windows.Forms.PictureBox()
        Me.txtLicenseType = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picUsageLocation = New System.Windows.Forms.PictureBox()
        Me.lblAccountName = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtUsageLocation = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtAccountName = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel19 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picAccountName = New System.Windows.Forms.PictureBox()
        Me.KryptonGroupBox1 = New ComponentFactory.Krypton.Toolkit.KryptonGroupBox()
        Me.chkKerberos = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtPassword = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picPassword = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblServer = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtPowerShellURL = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtUsername = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picPowerShellURL = New System.Windows.Forms.PictureBox()
        Me.picUsername = New System.Windows.Forms.PictureBox()
        Me.ilModifyUser = New System.Windows.Forms.PictureBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.KryptonPanel1 = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        CType(Me.KryptonGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroupBox2.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonGroupBox2.Panel.SuspendLayout()
        Me.KryptonGroupBox2.SuspendLayout()
        CType(Me.picRemoteRoutingAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPrimaryEmailAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWaitTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOnPremiseURL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUserPrincipalName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLicenseType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUsageLocation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAccountName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroupBox1.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonGroupBox1.Panel.SuspendLayout()
        Me.KryptonGroupBox1.SuspendLayout()
        CType(Me.picPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPowerShellURL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUsername, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ilModifyUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'KryptonGroupBox2
        '
        Me.KryptonGroupBox2.CaptionStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.ItalicPanel
        Me.KryptonGroupBox2.GroupBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelAlternate
        Me.KryptonGroupBox2.Location = New System.Drawing.Point(322, 12)
        Me.KryptonGroupBox2.Name = "KryptonGroupBox2"
        '
        'KryptonGroupBox2.Panel
        '
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.KryptonLabel4)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.txtRemoteRoutingAddress)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.picRemoteRoutingAddress)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.KryptonLabel12)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.KryptonLabel13)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.lblOU)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.picPrimaryEmailAddress)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.txtPrimaryEmailAddress)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.picWaitTime)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.KryptonLabel20)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.txtWaitTime)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.txtUserPrincipalName)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.txtOnPremiseURL)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.picOnPremiseURL)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.KryptonLabel18)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.picUserPrincipalName)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.picLicenseType)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.txtLicenseType)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.picUsageLocation)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.lblAccountName)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.txtUsageLocation)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.txtAccountName)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.KryptonLabel19)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.picAccountName)
        Me.KryptonGroupBox2.Size = New System.Drawing.Size(511, 243)
        Me.KryptonGroupBox2.TabIndex = 155
        Me.KryptonGroupBox2.Values.Heading = "Mailbox Configuration"
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(34, 156)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(148, 20)
        Me.KryptonLabel4.TabIndex = 199
        Me.KryptonLabel4.Values.Text = "Remote routing address :"
        '
        'txtRemoteRoutingAddress
        '
        Me.txtRemoteRoutingAddress.Location = New System.Drawing.Point(39, 178)
        Me.txtRemoteRoutingAddress.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtRemoteRoutingAddress.Name = "txtRemoteRoutingAddress"
        Me.txtRemoteRoutingAddress.Size = New System.Drawing.Size(211, 23)
        Me.txtRemoteRoutingAddress.TabIndex = 6
        '
        'picRemoteRoutingAddress
        '
        Me.picRemoteRoutingAddress.BackColor = System.Drawing.Color.Transparent
        Me.picRemoteRoutingAddress.Image = CType(resources.GetObject("picRemoteRoutingAddress.Image"), System.Drawing.Image)
        Me.picRemoteRoutingAddress.Location = New System.Drawing.Point(17, 180)
        Me.picRemoteRoutingAddress.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picRemoteRoutingAddress.Name = "picRemoteRoutingAddress"
        Me.picRemoteRoutingAddress.Size = New System.Drawing.Size(16, 16)
        Me.picRemoteRoutingAddress.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRemoteRoutingAddress.TabIndex = 198
        Me.picRemoteRoutingAddress.TabStop = False
        '
        'KryptonLabel12
        '
        Me.KryptonLabel12.Location = New System.Drawing.Point(463, 179)
        Me.KryptonLabel12.Name = "KryptonLabel12"
        Me.KryptonLabel12.Size = New System.Drawing.Size(31, 20)
        Me.KryptonLabel12.TabIndex = 196
        Me.KryptonLabel12.Values.Text = "sec."
        '
        'KryptonLabel13
        '
        Me.KryptonLabel13.Location = New System.Drawing.Point(34, 108)
        Me.KryptonLabel13.Name = "KryptonLabel13"
        Me.KryptonLabel13.Size = New System.Drawing.Size(138, 20)
        Me.KryptonLabel13.TabIndex = 172
        Me.KryptonLabel13.Values.Text = "Primary SMTP address :"
        '
        'lblOU
        '
        Me.lblOU.Location = New System.Drawing.Point(34, 12)
        Me.lblOU.Name = "lblOU"
        Me.lblOU.Size = New System.Drawing.Size(120, 20)
        Me.lblOU.TabIndex = 169
        Me.lblOU.Values.Text = "UserPrincipalName :"
        '
        'picPrimaryEmailAddress
        '
        Me.picPrimaryEmailAddress.BackColor = System.Drawing.Color.Transparent
        Me.picPrimaryEmailAddress.Image = CType(resources.GetObject("picPrimaryEmailAddress.Image"), System.Drawing.Image)
        Me.picPrimaryEmailAddress.Location = New System.Drawing.Point(17, 132)
        Me.picPrimaryEmailAddress.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPrimaryEmailAddress.Name = "picPrimaryEmailAddress"
        Me.picPrimaryEmailAddress.Size = New System.Drawing.Size(16, 16)
        Me.picPrimaryEmailAddress.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPrimaryEmailAddress.TabIndex = 171
        Me.picPrimaryEmailAddress.TabStop = False
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(278, 156)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(69, 20)
        Me.KryptonLabel2.TabIndex = 195
        Me.KryptonLabel2.Values.Text = "Wait time :"
        '
        'txtPrimaryEmailAddress
        '
        Me.txtPrimaryEmailAddress.Location = New System.Drawing.Point(39, 130)
        Me.txtPrimaryEmailAddress.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtPrimaryEmailAddress.Name = "txtPrimaryEmailAddress"
        Me.txtPrimaryEmailAddress.Size = New System.Drawing.Size(211, 23)
        Me.txtPrimaryEmailAddress.TabIndex = 5
        '
        'picWaitTime
        '
        Me.picWaitTime.BackColor = System.Drawing.Color.Transparent
        Me.picWaitTime.Image = CType(resources.GetObject("picWaitTime.Image"), System.Drawing.Image)
        Me.picWaitTime.Location = New System.Drawing.Point(261, 180)
        Me.picWaitTime.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picWaitTime.Name = "picWaitTime"
        Me.picWaitTime.Size = New System.Drawing.Size(16, 16)
        Me.picWaitTime.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picWaitTime.TabIndex = 194
        Me.picWaitTime.TabStop = False
        '
        'KryptonLabel20
        '
        Me.KryptonLabel20.Location = New System.Drawing.Point(278, 108)
        Me.KryptonLabel20.Name = "KryptonLabel20"
        Me.KryptonLabel20.Size = New System.Drawing.Size(106, 20)
        Me.KryptonLabel20.TabIndex = 192
        Me.KryptonLabel20.Values.Text = "On-premise URL :"
        '
        'txtWaitTime
        '
        Me.txtWaitTime.Location = New System.Drawing.Point(283, 178)
        Me.txtWaitTime.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtWaitTime.Name = "txtWaitTime"
        Me.txtWaitTime.Size = New System.Drawing.Size(174, 23)
        Me.txtWaitTime.TabIndex = 10
        Me.txtWaitTime.Text = "30"
        Me.txtWaitTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtUserPrincipalName
        '
        Me.txtUserPrincipalName.Location = New System.Drawing.Point(39, 34)
        Me.txtUserPrincipalName.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtUserPrincipalName.Name = "txtUserPrincipalName"
        Me.txtUserPrincipalName.Size = New System.Drawing.Size(211, 23)
        Me.txtUserPrincipalName.TabIndex = 3
        '
        'txtOnPremiseURL
        '
        Me.txtOnPremiseURL.Location = New System.Drawing.Point(283, 130)
        Me.txtOnPremiseURL.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtOnPremiseURL.Name = "txtOnPremiseURL"
        Me.txtOnPremiseURL.Size = New System.Drawing.Size(211, 23)
        Me.txtOnPremiseURL.TabIndex = 9
        '
        'picOnPremiseURL
        '
        Me.picOnPremiseURL.BackColor = System.Drawing.Color.Transparent
        Me.picOnPremiseURL.Image = CType(resources.GetObject("picOnPremiseURL.Image"), System.Drawing.Image)
        Me.picOnPremiseURL.Location = New System.Drawing.Point(261, 132)
        Me.picOnPremiseURL.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picOnPremiseURL.Name = "picOnPremiseURL"
        Me.picOnPremiseURL.Size = New System.Drawing.Size(16, 16)
        Me.picOnPremiseURL.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picOnPremiseURL.TabIndex = 191
        Me.picOnPremiseURL.TabStop = False
        '
        'KryptonLabel18
        '
        Me.KryptonLabel18.Location = New System.Drawing.Point(278, 12)
        Me.KryptonLabel18.Name = "KryptonLabel18"
        Me.KryptonLabel18.Size = New System.Drawing.Size(140, 20)
        Me.KryptonLabel18.TabIndex = 186
        Me.KryptonLabel18.Values.Text = "License type (optional) :"
        '
        'picUserPrincipalName
        '
        Me.picUserPrincipalName.BackColor = System.Drawing.Color.Transparent
        Me.picUserPrincipalName.Image = CType(resources.GetObject("picUserPrincipalName.Image"), System.Drawing.Image)
        Me.picUserPrincipalName.Location = New System.Drawing.Point(17, 36)
        Me.picUserPrincipalName.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picUserPrincipalName.Name = "picUserPrincipalName"
        Me.picUserPrincipalName.Size = New System.Drawing.Size(16, 16)
        Me.picUserPrincipalName.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picUserPrincipalName.TabIndex = 168
        Me.picUserPrincipalName.TabStop = False
        '
        'picLicenseType
        '
        Me.picLicenseType.BackColor = System.Drawing.Color.Transparent
        Me.picLicenseType.Image = CType(resources.GetObject("picLicenseType.Image"), System.Drawing.Image)
        Me.picLicenseType.Location = New System.Drawing.Point(261, 36)
        Me.picLicenseType.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picLicenseType.Name = "picLicenseType"
        Me.picLicenseType.Size = New System.Drawing.Size(16, 16)
        Me.picLicenseType.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picLicenseType.TabIndex = 185
        Me.picLicenseType.TabStop = False
        '
        'txtLicenseType
        '
        Me.txtLicenseType.Location = New System.Drawing.Point(283, 34)
        Me.txtLicenseType.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtLicenseType.Name = "txtLicenseType"
        Me.txtLicenseType.Size = New System.Drawing.Size(211, 23)
        Me.txtLicenseType.TabIndex = 7
        '
        'picUsageLocation
        '
        Me.picUsageLocation.BackColor = System.Drawing.Color.Transparent
        Me.picUsageLocation.Image = CType(resources.GetObject("picUsageLocation.Image"), System.Drawing.Image)
        Me.picUsageLocation.Location = New System.Drawing.Point(261, 84)
        Me.picUsageLocation.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picUsageLocation.Name = "picUsageLocation"
        Me.picUsageLocation.Size = New System.Drawing.Size(16, 16)
        Me.picUsageLocation.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picUsageLocation.TabIndex = 188
        Me.picUsageLocation.TabStop = False
        '
        'lblAccountName
        '
        Me.lblAccountName.Location = New System.Drawing.Point(34, 60)
        Me.lblAccountName.Name = "lblAccountName"
        Me.lblAccountName.Size = New System.Drawing.Size(207, 20)
        Me.lblAccountName.TabIndex = 150
        Me.lblAccountName.Values.Text = "Account name (SamAccountName) :"
        '
        'txtUsageLocation
        '
        Me.txtUsageLocation.Location = New System.Drawing.Point(283, 82)
        Me.txtUsageLocation.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtUsageLocation.Name = "txtUsageLocation"
        Me.txtUsageLocation.Size = New System.Drawing.Size(211, 23)
        Me.txtUsageLocation.TabIndex = 8
        '
        'txtAccountName
        '
        Me.txtAccountName.Location = New System.Drawing.Point(39, 82)
        Me.txtAccountName.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtAccountName.Name = "txtAccountName"
        Me.txtAccountName.Size = New System.Drawing.Size(211, 23)
        Me.txtAccountName.TabIndex = 4
        '
        'KryptonLabel19
        '
        Me.KryptonLabel19.Location = New System.Drawing.Point(278, 60)
        Me.KryptonLabel19.Name = "KryptonLabel19"
        Me.KryptonLabel19.Size = New System.Drawing.Size(153, 20)
        Me.KryptonLabel19.TabIndex = 189
        Me.KryptonLabel19.Values.Text = "Usage location (optional) :"
        '
        'picAccountName
        '
        Me.picAccountName.BackColor = System.Drawing.Color.Transparent
        Me.picAccountName.Image = CType(resources.GetObject("picAccountName.Image"), System.Drawing.Image)
        Me.picAccountName.Location = New System.Drawing.Point(17, 84)
        Me.picAccountName.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picAccountName.Name = "picAccountName"
        Me.picAccountName.Size = New System.Drawing.Size(16, 16)
        Me.picAccountName.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picAccountName.TabIndex = 149
        Me.picAccountName.TabStop = False
        '
        'KryptonGroupBox1
        '
        Me.KryptonGroupBox1.CaptionStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.ItalicPanel
        Me.KryptonGroupBox1.GroupBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelAlternate
        Me.KryptonGroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.KryptonGroupBox1.Name = "KryptonGroupBox1"
        '
        'KryptonGroupBox1.Panel
        '
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.chkKerberos)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.KryptonLabel5)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.KryptonLabel3)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.txtPassword)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.picPassword)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.lblServer)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.txtPowerShellURL)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.txtUsername)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.picPowerShellURL)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.picUsername)
        Me.KryptonGroupBox1.Size = New System.Drawing.Size(304, 243)
        Me.KryptonGroupBox1.TabIndex = 154
        Me.KryptonGroupBox1.Values.Heading = "Office365 Server Configuration"
        '
        'chkKerberos
        '
        Me.chkKerberos.Location = New System.Drawing.Point(34, 190)
        Me.chkKerberos.Name = "chkKerberos"
        Me.chkKerberos.Size = New System.Drawing.Size(262, 20)
        Me.chkKerberos.TabIndex = 3
        Me.chkKerberos.Values.Text = "Use Kerberos authentication for on-premise"
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.ItalicPanel
        Me.KryptonLabel5.Location = New System.Drawing.Point(21, 63)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(99, 26)
        Me.KryptonLabel5.TabIndex = 154
        Me.KryptonLabel5.Values.Text = "Authentication"
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(29, 139)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(68, 20)
        Me.KryptonLabel3.TabIndex = 153
        Me.KryptonLabel3.Values.Text = "Password :"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(34, 161)
        Me.txtPassword.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtPassword.Size = New System.Drawing.Size(253, 23)
        Me.txtPassword.TabIndex = 2
        Me.txtPassword.UseSystemPasswordChar = True
        '
        'picPassword
        '
        Me.picPassword.BackColor = System.Drawing.Color.Transparent
        Me.picPassword.Image = CType(resources.GetObject("picPassword.Image"), System.Drawing.Image)
        Me.picPassword.Location = New System.Drawing.Point(12, 163)
        Me.picPassword.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPassword.Name = "picPassword"
        Me.picPassword.Size = New System.Drawing.Size(16, 16)
        Me.picPassword.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPassword.TabIndex = 152
        Me.picPassword.TabStop = False
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(29, 91)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(71, 20)
        Me.KryptonLabel1.TabIndex = 150
        Me.KryptonLabel1.Values.Text = "Username :"
        '
        'lblServer
        '
        Me.lblServer.Location = New System.Drawing.Point(29, 12)
        Me.lblServer.Name = "lblServer"
        Me.lblServer.Size = New System.Drawing.Size(156, 20)
        Me.lblServer.TabIndex = 147
        Me.lblServer.Values.Text = "Office365 powershell URL :"
        '
        'txtPowerShellURL
        '
        Me.txtPowerShellURL.Location = New System.Drawing.Point(34, 34)
        Me.txtPowerShellURL.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtPowerShellURL.Name = "txtPowerShellURL"
        Me.txtPowerShellURL.Size = New System.Drawing.Size(253, 23)
        Me.txtPowerShellURL.TabIndex = 0
        Me.txtPowerShellURL.Text = "https://outlook.office365.com/powershell-liveid"
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(34, 113)
        Me.txtUsername.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(253, 23)
        Me.txtUsername.TabIndex = 1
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
        Me.picUsername.Image = CType(resources.GetObject("picUsername.Image"), System.Drawing.Image)
        Me.picUsername.Location = New System.Drawing.Point(12, 115)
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
        Me.ilModifyUser.Image = My.Resources.Resources.mail_earth_add
        Me.ilModifyUser.Location = New System.Drawing.Point(12, 261)
        Me.ilModifyUser.Name = "ilModifyUser"
        Me.ilModifyUser.Size = New System.Drawing.Size(32, 32)
        Me.ilModifyUser.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ilModifyUser.TabIndex = 153
        Me.ilModifyUser.TabStop = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(708, 268)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(125, 25)
        Me.cmdCancel.TabIndex = 13
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(49, 268)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(653, 25)
        Me.cmdOk.TabIndex = 12
        Me.cmdOk.Values.Text = "&Ok"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'KryptonPanel1
        '
        Me.KryptonPanel1.Controls.Add(Me.KryptonGroupBox2)
        Me.KryptonPanel1.Controls.Add(Me.KryptonGroupBox1)
        Me.KryptonPanel1.Controls.Add(Me.cmdOk)
        Me.KryptonPanel1.Controls.Add(Me.ilModifyUser)
        Me.KryptonPanel1.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel1.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel1.Name = "KryptonPanel1"
        Me.KryptonPanel1.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelAlternate
        Me.KryptonPanel1.Size = New System.Drawing.Size(845, 305)
        Me.KryptonPanel1.TabIndex = 156
        '
        'frmCommandOffice365CreateMailbox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(845, 305)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandOffice365CreateMailbox"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Office365CreateMailbox Properties"
        CType(Me.KryptonGroupBox2.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroupBox2.Panel.ResumeLayout(False)
        Me.KryptonGroupBox2.Panel.PerformLayout()
        CType(Me.KryptonGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroupBox2.ResumeLayout(False)
        CType(Me.picRemoteRoutingAddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPrimaryEmailAddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWaitTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOnPremiseURL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUserPrincipalName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLicenseType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUsageLocation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAccountName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KryptonGroupBox1.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroupBox1.Panel.ResumeLayout(False)
        Me.KryptonGroupBox1.Panel.PerformLayout()
        CType(Me.KryptonGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroupBox1.ResumeLayout(False)
        CType(Me.picPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPowerShellURL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUsername, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ilModifyUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KryptonPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel1.ResumeLayout(False)
        Me.KryptonPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents KryptonGroupBox2 As ComponentFactory.Krypton.Toolkit.KryptonGroupBox
    Friend WithEvents lblOU As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtUserPrincipalName As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picUserPrincipalName As PictureBox
    Friend WithEvents lblAccountName As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtAccountName As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picAccountName As PictureBox
    Friend WithEvents KryptonLabel12 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtWaitTime As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picWaitTime As PictureBox
    Friend WithEvents KryptonLabel20 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel18 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picLicenseType As PictureBox
    Friend WithEvents txtOnPremiseURL As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents txtLicenseType As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picUsageLocation As PictureBox
    Friend WithEvents picOnPremiseURL As PictureBox
    Friend WithEvents txtUsageLocation As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel19 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel13 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picPrimaryEmailAddress As PictureBox
    Friend WithEvents txtPrimaryEmailAddress As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonGroupBox1 As ComponentFactory.Krypton.Toolkit.KryptonGroupBox
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtPassword As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picPassword As PictureBox
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents lblServer As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtPowerShellURL As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents txtUsername As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picPowerShellURL As PictureBox
    Friend WithEvents picUsername As PictureBox
    Friend WithEvents ilModifyUser As PictureBox
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents KryptonPanel1 As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtRemoteRoutingAddress As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picRemoteRoutingAddress As PictureBox
    Friend WithEvents chkKerberos As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
End Class
