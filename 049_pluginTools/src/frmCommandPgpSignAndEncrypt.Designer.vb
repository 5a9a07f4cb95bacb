<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandPgpSignAndEncrypt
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
        Me.chkIntegrityCheck = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonLabel13 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtPassword = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picPassword = New System.Windows.Forms.PictureBox()
        Me.cmbHashingAlgorithm = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel11 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picHashingAlgorithm = New System.Windows.Forms.PictureBox()
        Me.cmdBrowsePrivateKeyfile = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel10 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtPrivatekeyFile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picPrivateKeyFile = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel9 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbFileType = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picFileType = New System.Windows.Forms.PictureBox()
        Me.cmbEncryption = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picEncryption = New System.Windows.Forms.PictureBox()
        Me.cmbCompression = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picCompression = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdBrowsePublicKeyfile = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtPublicKeyFile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picPublicKeyFile = New System.Windows.Forms.PictureBox()
        Me.cmdBrowseOutputfile = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtOutputfile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picOutputfile = New System.Windows.Forms.PictureBox()
        Me.cmdBrowseDatafile = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtDatafile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picDatafile = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.KryptonLinkLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel()
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.picPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbHashingAlgorithm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHashingAlgorithm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPrivateKeyFile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbFileType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFileType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbEncryption, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEncryption, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbCompression, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCompression, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPublicKeyFile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOutputfile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDatafile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.KryptonLinkLabel1)
        Me.KryptonPanel.Controls.Add(Me.chkIntegrityCheck)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel13)
        Me.KryptonPanel.Controls.Add(Me.txtPassword)
        Me.KryptonPanel.Controls.Add(Me.picPassword)
        Me.KryptonPanel.Controls.Add(Me.cmbHashingAlgorithm)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel11)
        Me.KryptonPanel.Controls.Add(Me.picHashingAlgorithm)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowsePrivateKeyfile)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel10)
        Me.KryptonPanel.Controls.Add(Me.txtPrivatekeyFile)
        Me.KryptonPanel.Controls.Add(Me.picPrivateKeyFile)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel9)
        Me.KryptonPanel.Controls.Add(Me.cmbFileType)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel7)
        Me.KryptonPanel.Controls.Add(Me.picFileType)
        Me.KryptonPanel.Controls.Add(Me.cmbEncryption)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel6)
        Me.KryptonPanel.Controls.Add(Me.picEncryption)
        Me.KryptonPanel.Controls.Add(Me.cmbCompression)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel4)
        Me.KryptonPanel.Controls.Add(Me.picCompression)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel5)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowsePublicKeyfile)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel3)
        Me.KryptonPanel.Controls.Add(Me.txtPublicKeyFile)
        Me.KryptonPanel.Controls.Add(Me.picPublicKeyFile)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseOutputfile)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonPanel.Controls.Add(Me.txtOutputfile)
        Me.KryptonPanel.Controls.Add(Me.picOutputfile)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseDatafile)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel.Controls.Add(Me.txtDatafile)
        Me.KryptonPanel.Controls.Add(Me.picDatafile)
        Me.KryptonPanel.Controls.Add(Me.PictureBox1)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.KryptonPanel.Size = New System.Drawing.Size(472, 501)
        Me.KryptonPanel.TabIndex = 2
        '
        'chkIntegrityCheck
        '
        Me.chkIntegrityCheck.Location = New System.Drawing.Point(262, 403)
        Me.chkIntegrityCheck.Name = "chkIntegrityCheck"
        Me.chkIntegrityCheck.Size = New System.Drawing.Size(106, 20)
        Me.chkIntegrityCheck.TabIndex = 18
        Me.chkIntegrityCheck.Values.Text = "Integrity Check"
        '
        'KryptonLabel13
        '
        Me.KryptonLabel13.Location = New System.Drawing.Point(31, 195)
        Me.KryptonLabel13.Name = "KryptonLabel13"
        Me.KryptonLabel13.Size = New System.Drawing.Size(68, 20)
        Me.KryptonLabel13.TabIndex = 165
        Me.KryptonLabel13.Values.Text = "Password :"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(36, 217)
        Me.txtPassword.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtPassword.Size = New System.Drawing.Size(167, 23)
        Me.txtPassword.TabIndex = 8
        Me.txtPassword.UseSystemPasswordChar = True
        '
        'picPassword
        '
        Me.picPassword.BackColor = System.Drawing.Color.Transparent
        Me.picPassword.Image = My.Resources.Resources.pin_blue
        Me.picPassword.Location = New System.Drawing.Point(14, 219)
        Me.picPassword.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPassword.Name = "picPassword"
        Me.picPassword.Size = New System.Drawing.Size(16, 16)
        Me.picPassword.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPassword.TabIndex = 164
        Me.picPassword.TabStop = False
        '
        'cmbHashingAlgorithm
        '
        Me.cmbHashingAlgorithm.DropDownWidth = 167
        Me.cmbHashingAlgorithm.Location = New System.Drawing.Point(262, 217)
        Me.cmbHashingAlgorithm.Name = "cmbHashingAlgorithm"
        Me.cmbHashingAlgorithm.Size = New System.Drawing.Size(167, 21)
        Me.cmbHashingAlgorithm.Sorted = True
        Me.cmbHashingAlgorithm.TabIndex = 9
        '
        'KryptonLabel11
        '
        Me.KryptonLabel11.Location = New System.Drawing.Point(257, 195)
        Me.KryptonLabel11.Name = "KryptonLabel11"
        Me.KryptonLabel11.Size = New System.Drawing.Size(117, 20)
        Me.KryptonLabel11.TabIndex = 158
        Me.KryptonLabel11.Values.Text = "Hashing algorithm :"
        '
        'picHashingAlgorithm
        '
        Me.picHashingAlgorithm.BackColor = System.Drawing.Color.Transparent
        Me.picHashingAlgorithm.Image = My.Resources.Resources.pin_blue
        Me.picHashingAlgorithm.Location = New System.Drawing.Point(240, 219)
        Me.picHashingAlgorithm.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picHashingAlgorithm.Name = "picHashingAlgorithm"
        Me.picHashingAlgorithm.Size = New System.Drawing.Size(16, 16)
        Me.picHashingAlgorithm.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picHashingAlgorithm.TabIndex = 157
        Me.picHashingAlgorithm.TabStop = False
        '
        'cmdBrowsePrivateKeyfile
        '
        Me.cmdBrowsePrivateKeyfile.AutoSize = True
        Me.cmdBrowsePrivateKeyfile.Location = New System.Drawing.Point(435, 162)
        Me.cmdBrowsePrivateKeyfile.Name = "cmdBrowsePrivateKeyfile"
        Me.cmdBrowsePrivateKeyfile.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowsePrivateKeyfile.TabIndex = 5
        Me.cmdBrowsePrivateKeyfile.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowsePrivateKeyfile.Values.Text = ""
        '
        'KryptonLabel10
        '
        Me.KryptonLabel10.Location = New System.Drawing.Point(31, 144)
        Me.KryptonLabel10.Name = "KryptonLabel10"
        Me.KryptonLabel10.Size = New System.Drawing.Size(97, 20)
        Me.KryptonLabel10.TabIndex = 155
        Me.KryptonLabel10.Values.Text = "Private-key file :"
        '
        'txtPrivatekeyFile
        '
        Me.txtPrivatekeyFile.Location = New System.Drawing.Point(36, 166)
        Me.txtPrivatekeyFile.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtPrivatekeyFile.Name = "txtPrivatekeyFile"
        Me.txtPrivatekeyFile.Size = New System.Drawing.Size(393, 23)
        Me.txtPrivatekeyFile.TabIndex = 4
        '
        'picPrivateKeyFile
        '
        Me.picPrivateKeyFile.BackColor = System.Drawing.Color.Transparent
        Me.picPrivateKeyFile.Image = My.Resources.Resources.pin_blue
        Me.picPrivateKeyFile.Location = New System.Drawing.Point(14, 168)
        Me.picPrivateKeyFile.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPrivateKeyFile.Name = "picPrivateKeyFile"
        Me.picPrivateKeyFile.Size = New System.Drawing.Size(16, 16)
        Me.picPrivateKeyFile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPrivateKeyFile.TabIndex = 154
        Me.picPrivateKeyFile.TabStop = False
        '
        'KryptonLabel9
        '
        Me.KryptonLabel9.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.KryptonLabel9.Location = New System.Drawing.Point(31, 109)
        Me.KryptonLabel9.Name = "KryptonLabel9"
        Me.KryptonLabel9.Size = New System.Drawing.Size(205, 29)
        Me.KryptonLabel9.TabIndex = 151
        Me.KryptonLabel9.Values.Text = "Signing Configuration"
        '
        'cmbFileType
        '
        Me.cmbFileType.DropDownWidth = 167
        Me.cmbFileType.Items.AddRange(New Object() {"Binary", "Text", "Utf8"})
        Me.cmbFileType.Location = New System.Drawing.Point(36, 403)
        Me.cmbFileType.Name = "cmbFileType"
        Me.cmbFileType.Size = New System.Drawing.Size(167, 21)
        Me.cmbFileType.TabIndex = 16
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(31, 381)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(62, 20)
        Me.KryptonLabel7.TabIndex = 146
        Me.KryptonLabel7.Values.Text = "File type :"
        '
        'picFileType
        '
        Me.picFileType.BackColor = System.Drawing.Color.Transparent
        Me.picFileType.Image = My.Resources.Resources.pin_blue
        Me.picFileType.Location = New System.Drawing.Point(14, 405)
        Me.picFileType.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picFileType.Name = "picFileType"
        Me.picFileType.Size = New System.Drawing.Size(16, 16)
        Me.picFileType.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFileType.TabIndex = 145
        Me.picFileType.TabStop = False
        '
        'cmbEncryption
        '
        Me.cmbEncryption.DropDownWidth = 167
        Me.cmbEncryption.Location = New System.Drawing.Point(262, 354)
        Me.cmbEncryption.Name = "cmbEncryption"
        Me.cmbEncryption.Size = New System.Drawing.Size(167, 21)
        Me.cmbEncryption.Sorted = True
        Me.cmbEncryption.TabIndex = 15
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.Location = New System.Drawing.Point(257, 332)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(131, 20)
        Me.KryptonLabel6.TabIndex = 143
        Me.KryptonLabel6.Values.Text = "Encryption algorithm :"
        '
        'picEncryption
        '
        Me.picEncryption.BackColor = System.Drawing.Color.Transparent
        Me.picEncryption.Image = My.Resources.Resources.pin_blue
        Me.picEncryption.Location = New System.Drawing.Point(240, 356)
        Me.picEncryption.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picEncryption.Name = "picEncryption"
        Me.picEncryption.Size = New System.Drawing.Size(16, 16)
        Me.picEncryption.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picEncryption.TabIndex = 142
        Me.picEncryption.TabStop = False
        '
        'cmbCompression
        '
        Me.cmbCompression.DropDownWidth = 167
        Me.cmbCompression.Location = New System.Drawing.Point(36, 354)
        Me.cmbCompression.Name = "cmbCompression"
        Me.cmbCompression.Size = New System.Drawing.Size(167, 21)
        Me.cmbCompression.TabIndex = 14
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(31, 332)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(144, 20)
        Me.KryptonLabel4.TabIndex = 140
        Me.KryptonLabel4.Values.Text = "Compression algorithm :"
        '
        'picCompression
        '
        Me.picCompression.BackColor = System.Drawing.Color.Transparent
        Me.picCompression.Image = My.Resources.Resources.pin_blue
        Me.picCompression.Location = New System.Drawing.Point(14, 356)
        Me.picCompression.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picCompression.Name = "picCompression"
        Me.picCompression.Size = New System.Drawing.Size(16, 16)
        Me.picCompression.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picCompression.TabIndex = 139
        Me.picCompression.TabStop = False
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.KryptonLabel5.Location = New System.Drawing.Point(31, 246)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(233, 29)
        Me.KryptonLabel5.TabIndex = 137
        Me.KryptonLabel5.Values.Text = "Encryption Configuration"
        '
        'cmdBrowsePublicKeyfile
        '
        Me.cmdBrowsePublicKeyfile.AutoSize = True
        Me.cmdBrowsePublicKeyfile.Location = New System.Drawing.Point(435, 299)
        Me.cmdBrowsePublicKeyfile.Name = "cmdBrowsePublicKeyfile"
        Me.cmdBrowsePublicKeyfile.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowsePublicKeyfile.TabIndex = 11
        Me.cmdBrowsePublicKeyfile.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowsePublicKeyfile.Values.Text = ""
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(31, 281)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(93, 20)
        Me.KryptonLabel3.TabIndex = 132
        Me.KryptonLabel3.Values.Text = "Public-key file :"
        '
        'txtPublicKeyFile
        '
        Me.txtPublicKeyFile.Location = New System.Drawing.Point(36, 303)
        Me.txtPublicKeyFile.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtPublicKeyFile.Name = "txtPublicKeyFile"
        Me.txtPublicKeyFile.Size = New System.Drawing.Size(393, 23)
        Me.txtPublicKeyFile.TabIndex = 10
        '
        'picPublicKeyFile
        '
        Me.picPublicKeyFile.BackColor = System.Drawing.Color.Transparent
        Me.picPublicKeyFile.Image = My.Resources.Resources.pin_blue
        Me.picPublicKeyFile.Location = New System.Drawing.Point(14, 305)
        Me.picPublicKeyFile.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPublicKeyFile.Name = "picPublicKeyFile"
        Me.picPublicKeyFile.Size = New System.Drawing.Size(16, 16)
        Me.picPublicKeyFile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPublicKeyFile.TabIndex = 131
        Me.picPublicKeyFile.TabStop = False
        '
        'cmdBrowseOutputfile
        '
        Me.cmdBrowseOutputfile.AutoSize = True
        Me.cmdBrowseOutputfile.Location = New System.Drawing.Point(435, 76)
        Me.cmdBrowseOutputfile.Name = "cmdBrowseOutputfile"
        Me.cmdBrowseOutputfile.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseOutputfile.TabIndex = 3
        Me.cmdBrowseOutputfile.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseOutputfile.Values.Text = ""
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(31, 58)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(72, 20)
        Me.KryptonLabel2.TabIndex = 128
        Me.KryptonLabel2.Values.Text = "Outputfile :"
        '
        'txtOutputfile
        '
        Me.txtOutputfile.Location = New System.Drawing.Point(36, 80)
        Me.txtOutputfile.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtOutputfile.Name = "txtOutputfile"
        Me.txtOutputfile.Size = New System.Drawing.Size(393, 23)
        Me.txtOutputfile.TabIndex = 2
        '
        'picOutputfile
        '
        Me.picOutputfile.BackColor = System.Drawing.Color.Transparent
        Me.picOutputfile.Image = My.Resources.Resources.pin_blue
        Me.picOutputfile.Location = New System.Drawing.Point(14, 82)
        Me.picOutputfile.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picOutputfile.Name = "picOutputfile"
        Me.picOutputfile.Size = New System.Drawing.Size(16, 16)
        Me.picOutputfile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picOutputfile.TabIndex = 127
        Me.picOutputfile.TabStop = False
        '
        'cmdBrowseDatafile
        '
        Me.cmdBrowseDatafile.AutoSize = True
        Me.cmdBrowseDatafile.Location = New System.Drawing.Point(435, 28)
        Me.cmdBrowseDatafile.Name = "cmdBrowseDatafile"
        Me.cmdBrowseDatafile.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseDatafile.TabIndex = 1
        Me.cmdBrowseDatafile.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseDatafile.Values.Text = ""
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(31, 10)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(144, 20)
        Me.KryptonLabel1.TabIndex = 124
        Me.KryptonLabel1.Values.Text = "File to sign and encrypt :"
        '
        'txtDatafile
        '
        Me.txtDatafile.Location = New System.Drawing.Point(36, 32)
        Me.txtDatafile.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtDatafile.Name = "txtDatafile"
        Me.txtDatafile.Size = New System.Drawing.Size(393, 23)
        Me.txtDatafile.TabIndex = 0
        '
        'picDatafile
        '
        Me.picDatafile.BackColor = System.Drawing.Color.Transparent
        Me.picDatafile.Image = My.Resources.Resources.pin_blue
        Me.picDatafile.Location = New System.Drawing.Point(14, 34)
        Me.picDatafile.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDatafile.Name = "picDatafile"
        Me.picDatafile.Size = New System.Drawing.Size(16, 16)
        Me.picDatafile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDatafile.TabIndex = 123
        Me.picDatafile.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.document_text_certificate1
        Me.PictureBox1.Location = New System.Drawing.Point(48, 457)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 120
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(349, 464)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 20
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(48, 464)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(294, 25)
        Me.cmdOk.TabIndex = 19
        Me.cmdOk.Values.Text = "&Ok"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = My.Resources.Resources.document_text_certificate
        Me.picIcon.Location = New System.Drawing.Point(12, 457)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 119
        Me.picIcon.TabStop = False
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'KryptonLinkLabel1
        '
        Me.KryptonLinkLabel1.Location = New System.Drawing.Point(144, 434)
        Me.KryptonLinkLabel1.Name = "KryptonLinkLabel1"
        Me.KryptonLinkLabel1.Size = New System.Drawing.Size(185, 20)
        Me.KryptonLinkLabel1.TabIndex = 171
        Me.KryptonLinkLabel1.Values.Text = "(This plugin uses Bouncy Castle)"
        '
        'frmCommandPgpSignAndEncrypt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(472, 501)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandPgpSignAndEncrypt"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.[Show]
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PgpSignAndEncrypt Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.picPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbHashingAlgorithm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHashingAlgorithm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPrivateKeyFile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbFileType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFileType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbEncryption, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEncryption, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbCompression, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCompression, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPublicKeyFile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOutputfile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDatafile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents cmbFileType As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picFileType As System.Windows.Forms.PictureBox
    Friend WithEvents cmbEncryption As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picEncryption As System.Windows.Forms.PictureBox
    Friend WithEvents cmbCompression As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picCompression As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmdBrowsePublicKeyfile As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtPublicKeyFile As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picPublicKeyFile As System.Windows.Forms.PictureBox
    Friend WithEvents cmdBrowseOutputfile As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtOutputfile As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picOutputfile As System.Windows.Forms.PictureBox
    Friend WithEvents cmdBrowseDatafile As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtDatafile As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picDatafile As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents KryptonLabel9 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmdBrowsePrivateKeyfile As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel10 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtPrivatekeyFile As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picPrivateKeyFile As System.Windows.Forms.PictureBox
    Friend WithEvents cmbHashingAlgorithm As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel11 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picHashingAlgorithm As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel13 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtPassword As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picPassword As System.Windows.Forms.PictureBox
    Friend WithEvents chkIntegrityCheck As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonLinkLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
End Class
