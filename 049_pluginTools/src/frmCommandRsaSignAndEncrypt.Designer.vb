<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandRsaSignAndEncrypt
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
        Me.KryptonGroupBox2 = New ComponentFactory.Krypton.Toolkit.KryptonGroupBox()
        Me.optEncAES256 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optEncDES = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtPassword = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picPassword = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonGroupBox1 = New ComponentFactory.Krypton.Toolkit.KryptonGroupBox()
        Me.optSHA256 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optSHA1 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdBrowseRecipientCertificate = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtRecipientCertificate = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picRecipientCertificate = New System.Windows.Forms.PictureBox()
        Me.cmdBrowsePrivateKeyfile = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtPrivateKeyFile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picPrivateKeyFile = New System.Windows.Forms.PictureBox()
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
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.KryptonGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroupBox2.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonGroupBox2.Panel.SuspendLayout()
        Me.KryptonGroupBox2.SuspendLayout()
        CType(Me.picPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroupBox1.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonGroupBox1.Panel.SuspendLayout()
        Me.KryptonGroupBox1.SuspendLayout()
        CType(Me.picRecipientCertificate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPrivateKeyFile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOutputfile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDatafile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.KryptonGroupBox2)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel7)
        Me.KryptonPanel.Controls.Add(Me.txtPassword)
        Me.KryptonPanel.Controls.Add(Me.picPassword)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel6)
        Me.KryptonPanel.Controls.Add(Me.KryptonGroupBox1)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel5)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseRecipientCertificate)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel4)
        Me.KryptonPanel.Controls.Add(Me.txtRecipientCertificate)
        Me.KryptonPanel.Controls.Add(Me.picRecipientCertificate)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowsePrivateKeyfile)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel3)
        Me.KryptonPanel.Controls.Add(Me.txtPrivateKeyFile)
        Me.KryptonPanel.Controls.Add(Me.picPrivateKeyFile)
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
        Me.KryptonPanel.PanelBackStyle = CType(19, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.KryptonPanel.Size = New System.Drawing.Size(472, 515)
        Me.KryptonPanel.TabIndex = 0
        '
        'KryptonGroupBox2
        '
        Me.KryptonGroupBox2.CaptionStyle = CType(1, ComponentFactory.Krypton.Toolkit.LabelStyle)
        Me.KryptonGroupBox2.GroupBackStyle = CType(19, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.KryptonGroupBox2.Location = New System.Drawing.Point(36, 396)
        Me.KryptonGroupBox2.Name = "KryptonGroupBox2"
        '
        'KryptonGroupBox2.Panel
        '
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.optEncAES256)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.optEncDES)
        Me.KryptonGroupBox2.Size = New System.Drawing.Size(224, 62)
        Me.KryptonGroupBox2.TabIndex = 143
        Me.KryptonGroupBox2.Values.Heading = "Encryption Algorithm"
        '
        'optEncAES256
        '
        Me.optEncAES256.Checked = True
        Me.optEncAES256.Location = New System.Drawing.Point(137, 9)
        Me.optEncAES256.Name = "optEncAES256"
        Me.optEncAES256.Size = New System.Drawing.Size(63, 20)
        Me.optEncAES256.TabIndex = 12
        Me.optEncAES256.Values.Text = "AES256"
        '
        'optEncDES
        '
        Me.optEncDES.Location = New System.Drawing.Point(27, 9)
        Me.optEncDES.Name = "optEncDES"
        Me.optEncDES.Size = New System.Drawing.Size(104, 20)
        Me.optEncDES.TabIndex = 11
        Me.optEncDES.Values.Text = "DES-EDE3-CBC"
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(31, 193)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(68, 20)
        Me.KryptonLabel7.TabIndex = 142
        Me.KryptonLabel7.Values.Text = "Password :"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(36, 215)
        Me.txtPassword.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtPassword.Size = New System.Drawing.Size(393, 20)
        Me.txtPassword.TabIndex = 6
        Me.txtPassword.UseSystemPasswordChar = True
        '
        'picPassword
        '
        Me.picPassword.BackColor = System.Drawing.Color.Transparent
        Me.picPassword.Image = My.Resources.Resources.pin_blue
        Me.picPassword.Location = New System.Drawing.Point(14, 217)
        Me.picPassword.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPassword.Name = "picPassword"
        Me.picPassword.Size = New System.Drawing.Size(16, 16)
        Me.picPassword.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPassword.TabIndex = 141
        Me.picPassword.TabStop = False
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.LabelStyle = CType(3, ComponentFactory.Krypton.Toolkit.LabelStyle)
        Me.KryptonLabel6.Location = New System.Drawing.Point(31, 313)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(106, 29)
        Me.KryptonLabel6.TabIndex = 139
        Me.KryptonLabel6.Values.Text = "Encrypting"
        '
        'KryptonGroupBox1
        '
        Me.KryptonGroupBox1.CaptionStyle = CType(1, ComponentFactory.Krypton.Toolkit.LabelStyle)
        Me.KryptonGroupBox1.GroupBackStyle = CType(19, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.KryptonGroupBox1.Location = New System.Drawing.Point(36, 241)
        Me.KryptonGroupBox1.Name = "KryptonGroupBox1"
        '
        'KryptonGroupBox1.Panel
        '
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.optSHA256)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.optSHA1)
        Me.KryptonGroupBox1.Size = New System.Drawing.Size(224, 62)
        Me.KryptonGroupBox1.TabIndex = 138
        Me.KryptonGroupBox1.Values.Heading = "Signing Algorithm"
        '
        'optSHA256
        '
        Me.optSHA256.Checked = True
        Me.optSHA256.Location = New System.Drawing.Point(85, 9)
        Me.optSHA256.Name = "optSHA256"
        Me.optSHA256.Size = New System.Drawing.Size(66, 20)
        Me.optSHA256.TabIndex = 8
        Me.optSHA256.Values.Text = "SHA256"
        '
        'optSHA1
        '
        Me.optSHA1.Location = New System.Drawing.Point(27, 9)
        Me.optSHA1.Name = "optSHA1"
        Me.optSHA1.Size = New System.Drawing.Size(52, 20)
        Me.optSHA1.TabIndex = 7
        Me.optSHA1.Values.Text = "SHA1"
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.LabelStyle = CType(3, ComponentFactory.Krypton.Toolkit.LabelStyle)
        Me.KryptonLabel5.Location = New System.Drawing.Point(31, 110)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(79, 29)
        Me.KryptonLabel5.TabIndex = 137
        Me.KryptonLabel5.Values.Text = "Signing"
        '
        'cmdBrowseRecipientCertificate
        '
        Me.cmdBrowseRecipientCertificate.AutoSize = True
        Me.cmdBrowseRecipientCertificate.Location = New System.Drawing.Point(435, 366)
        Me.cmdBrowseRecipientCertificate.Name = "cmdBrowseRecipientCertificate"
        Me.cmdBrowseRecipientCertificate.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseRecipientCertificate.TabIndex = 10
        Me.cmdBrowseRecipientCertificate.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseRecipientCertificate.Values.Text = ""
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(31, 348)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(150, 20)
        Me.KryptonLabel4.TabIndex = 136
        Me.KryptonLabel4.Values.Text = "Recipient certificate (.cer):"
        '
        'txtRecipientCertificate
        '
        Me.txtRecipientCertificate.Location = New System.Drawing.Point(36, 370)
        Me.txtRecipientCertificate.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtRecipientCertificate.Name = "txtRecipientCertificate"
        Me.txtRecipientCertificate.Size = New System.Drawing.Size(393, 20)
        Me.txtRecipientCertificate.TabIndex = 9
        '
        'picRecipientCertificate
        '
        Me.picRecipientCertificate.BackColor = System.Drawing.Color.Transparent
        Me.picRecipientCertificate.Image = My.Resources.Resources.pin_blue
        Me.picRecipientCertificate.Location = New System.Drawing.Point(14, 372)
        Me.picRecipientCertificate.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picRecipientCertificate.Name = "picRecipientCertificate"
        Me.picRecipientCertificate.Size = New System.Drawing.Size(16, 16)
        Me.picRecipientCertificate.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRecipientCertificate.TabIndex = 135
        Me.picRecipientCertificate.TabStop = False
        '
        'cmdBrowsePrivateKeyfile
        '
        Me.cmdBrowsePrivateKeyfile.AutoSize = True
        Me.cmdBrowsePrivateKeyfile.Location = New System.Drawing.Point(435, 163)
        Me.cmdBrowsePrivateKeyfile.Name = "cmdBrowsePrivateKeyfile"
        Me.cmdBrowsePrivateKeyfile.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowsePrivateKeyfile.TabIndex = 5
        Me.cmdBrowsePrivateKeyfile.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowsePrivateKeyfile.Values.Text = ""
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(31, 145)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(273, 20)
        Me.KryptonLabel3.TabIndex = 132
        Me.KryptonLabel3.Values.Text = "Signer Personal Information Exchange file (.pfx) :"
        '
        'txtPrivateKeyFile
        '
        Me.txtPrivateKeyFile.Location = New System.Drawing.Point(36, 167)
        Me.txtPrivateKeyFile.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtPrivateKeyFile.Name = "txtPrivateKeyFile"
        Me.txtPrivateKeyFile.Size = New System.Drawing.Size(393, 20)
        Me.txtPrivateKeyFile.TabIndex = 4
        '
        'picPrivateKeyFile
        '
        Me.picPrivateKeyFile.BackColor = System.Drawing.Color.Transparent
        Me.picPrivateKeyFile.Image = My.Resources.Resources.pin_blue
        Me.picPrivateKeyFile.Location = New System.Drawing.Point(14, 169)
        Me.picPrivateKeyFile.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPrivateKeyFile.Name = "picPrivateKeyFile"
        Me.picPrivateKeyFile.Size = New System.Drawing.Size(16, 16)
        Me.picPrivateKeyFile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPrivateKeyFile.TabIndex = 131
        Me.picPrivateKeyFile.TabStop = False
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
        Me.txtOutputfile.Size = New System.Drawing.Size(393, 20)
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
        Me.KryptonLabel1.Size = New System.Drawing.Size(145, 20)
        Me.KryptonLabel1.TabIndex = 124
        Me.KryptonLabel1.Values.Text = "Datafile to sign/encrypt :"
        '
        'txtDatafile
        '
        Me.txtDatafile.Location = New System.Drawing.Point(36, 32)
        Me.txtDatafile.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtDatafile.Name = "txtDatafile"
        Me.txtDatafile.Size = New System.Drawing.Size(393, 20)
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
        Me.PictureBox1.Image = My.Resources.Resources.certificate_ok
        Me.PictureBox1.Location = New System.Drawing.Point(48, 471)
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
        Me.cmdCancel.Location = New System.Drawing.Point(349, 478)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 14
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(48, 478)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(294, 25)
        Me.cmdOk.TabIndex = 13
        Me.cmdOk.Values.Text = "&Ok"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = My.Resources.Resources.certificate_ok1
        Me.picIcon.Location = New System.Drawing.Point(12, 471)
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
        'frmCommandRsaSignAndEncrypt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(472, 515)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandRsaSignAndEncrypt"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "RsaSignAndEncrypt Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.KryptonGroupBox2.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroupBox2.Panel.ResumeLayout(False)
        Me.KryptonGroupBox2.Panel.PerformLayout()
        CType(Me.KryptonGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroupBox2.ResumeLayout(False)
        CType(Me.picPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KryptonGroupBox1.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroupBox1.Panel.ResumeLayout(False)
        Me.KryptonGroupBox1.Panel.PerformLayout()
        CType(Me.KryptonGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroupBox1.ResumeLayout(False)
        CType(Me.picRecipientCertificate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPrivateKeyFile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOutputfile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDatafile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cmdBrowseDatafile As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtDatafile As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picDatafile As System.Windows.Forms.PictureBox
    Friend WithEvents cmdBrowsePrivateKeyfile As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtPrivateKeyFile As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picPrivateKeyFile As System.Windows.Forms.PictureBox
    Friend WithEvents cmdBrowseOutputfile As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtOutputfile As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picOutputfile As System.Windows.Forms.PictureBox
    Friend WithEvents cmdBrowseRecipientCertificate As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtRecipientCertificate As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picRecipientCertificate As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonGroupBox1 As ComponentFactory.Krypton.Toolkit.KryptonGroupBox
    Friend WithEvents optSHA256 As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optSHA1 As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtPassword As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picPassword As PictureBox
    Friend WithEvents KryptonGroupBox2 As ComponentFactory.Krypton.Toolkit.KryptonGroupBox
    Friend WithEvents optEncAES256 As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optEncDES As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
End Class
