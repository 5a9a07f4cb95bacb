<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandRsaDecryptAndVerify
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.KryptonLinkLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.chkVerifySigner = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.panelVerify = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picSignerCertificate = New System.Windows.Forms.PictureBox()
        Me.txtSignerCertificate = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.cmdBrowseRecipientCertificate = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtPassword = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picPassword = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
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
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.panelVerify, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelVerify.SuspendLayout()
        CType(Me.picSignerCertificate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPrivateKeyFile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOutputfile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDatafile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.KryptonLinkLabel1)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Controls.Add(Me.PictureBox1)
        Me.KryptonPanel.Controls.Add(Me.chkVerifySigner)
        Me.KryptonPanel.Controls.Add(Me.panelVerify)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel7)
        Me.KryptonPanel.Controls.Add(Me.txtPassword)
        Me.KryptonPanel.Controls.Add(Me.picPassword)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel6)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel5)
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
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.GridBackgroundSheet
        Me.KryptonPanel.Size = New System.Drawing.Size(472, 292)
        Me.KryptonPanel.TabIndex = 0
        '
        'KryptonLinkLabel1
        '
        Me.KryptonLinkLabel1.Location = New System.Drawing.Point(275, 217)
        Me.KryptonLinkLabel1.Name = "KryptonLinkLabel1"
        Me.KryptonLinkLabel1.Size = New System.Drawing.Size(185, 20)
        Me.KryptonLinkLabel1.TabIndex = 158
        Me.KryptonLinkLabel1.Values.Text = "(This plugin uses Bouncy Castle)"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(349, 255)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 11
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(48, 255)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(294, 25)
        Me.cmdOk.TabIndex = 10
        Me.cmdOk.Values.Text = "&Ok"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = My.Resources.Resources.certificate_ok1
        Me.picIcon.Location = New System.Drawing.Point(12, 248)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 123
        Me.picIcon.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.certificate_ok
        Me.PictureBox1.Location = New System.Drawing.Point(48, 248)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 124
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'chkVerifySigner
        '
        Me.chkVerifySigner.Location = New System.Drawing.Point(36, 282)
        Me.chkVerifySigner.Name = "chkVerifySigner"
        Me.chkVerifySigner.Size = New System.Drawing.Size(151, 20)
        Me.chkVerifySigner.TabIndex = 7
        Me.chkVerifySigner.Values.Text = "Verify Signer Certificate"
        Me.chkVerifySigner.Visible = False
        '
        'panelVerify
        '
        Me.panelVerify.Controls.Add(Me.KryptonLabel4)
        Me.panelVerify.Controls.Add(Me.picSignerCertificate)
        Me.panelVerify.Controls.Add(Me.txtSignerCertificate)
        Me.panelVerify.Controls.Add(Me.cmdBrowseRecipientCertificate)
        Me.panelVerify.Enabled = False
        Me.panelVerify.Location = New System.Drawing.Point(3, 293)
        Me.panelVerify.Name = "panelVerify"
        Me.panelVerify.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.GridBackgroundSheet
        Me.panelVerify.Size = New System.Drawing.Size(466, 66)
        Me.panelVerify.TabIndex = 157
        Me.panelVerify.Visible = False
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(28, 15)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(199, 20)
        Me.KryptonLabel4.TabIndex = 156
        Me.KryptonLabel4.Values.Text = "Signer certificate (*.cer) (optional) :"
        '
        'picSignerCertificate
        '
        Me.picSignerCertificate.BackColor = System.Drawing.Color.Transparent
        Me.picSignerCertificate.Image = My.Resources.Resources.pin_blue
        Me.picSignerCertificate.Location = New System.Drawing.Point(11, 39)
        Me.picSignerCertificate.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSignerCertificate.Name = "picSignerCertificate"
        Me.picSignerCertificate.Size = New System.Drawing.Size(16, 16)
        Me.picSignerCertificate.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSignerCertificate.TabIndex = 155
        Me.picSignerCertificate.TabStop = False
        '
        'txtSignerCertificate
        '
        Me.txtSignerCertificate.Location = New System.Drawing.Point(33, 37)
        Me.txtSignerCertificate.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtSignerCertificate.Name = "txtSignerCertificate"
        Me.txtSignerCertificate.Size = New System.Drawing.Size(393, 23)
        Me.txtSignerCertificate.TabIndex = 8
        '
        'cmdBrowseRecipientCertificate
        '
        Me.cmdBrowseRecipientCertificate.AutoSize = True
        Me.cmdBrowseRecipientCertificate.Location = New System.Drawing.Point(432, 33)
        Me.cmdBrowseRecipientCertificate.Name = "cmdBrowseRecipientCertificate"
        Me.cmdBrowseRecipientCertificate.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseRecipientCertificate.TabIndex = 9
        Me.cmdBrowseRecipientCertificate.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseRecipientCertificate.Values.Text = ""
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(31, 192)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(124, 20)
        Me.KryptonLabel7.TabIndex = 151
        Me.KryptonLabel7.Values.Text = "Password (optional) :"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(36, 214)
        Me.txtPassword.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtPassword.Size = New System.Drawing.Size(206, 23)
        Me.txtPassword.TabIndex = 6
        Me.txtPassword.UseSystemPasswordChar = True
        '
        'picPassword
        '
        Me.picPassword.BackColor = System.Drawing.Color.Transparent
        Me.picPassword.Image = My.Resources.Resources.pin_blue
        Me.picPassword.Location = New System.Drawing.Point(14, 216)
        Me.picPassword.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPassword.Name = "picPassword"
        Me.picPassword.Size = New System.Drawing.Size(16, 16)
        Me.picPassword.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPassword.TabIndex = 150
        Me.picPassword.TabStop = False
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.TitlePanel
        Me.KryptonLabel6.Location = New System.Drawing.Point(31, 247)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(93, 29)
        Me.KryptonLabel6.TabIndex = 149
        Me.KryptonLabel6.Values.Text = "Verifying"
        Me.KryptonLabel6.Visible = False
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.TitlePanel
        Me.KryptonLabel5.Location = New System.Drawing.Point(31, 111)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(109, 29)
        Me.KryptonLabel5.TabIndex = 148
        Me.KryptonLabel5.Values.Text = "Decrypting"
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
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(31, 144)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(299, 20)
        Me.KryptonLabel3.TabIndex = 147
        Me.KryptonLabel3.Values.Text = "Decryption Personal Information Exchange file (.pfx) :"
        '
        'txtPrivateKeyFile
        '
        Me.txtPrivateKeyFile.Location = New System.Drawing.Point(36, 166)
        Me.txtPrivateKeyFile.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtPrivateKeyFile.Name = "txtPrivateKeyFile"
        Me.txtPrivateKeyFile.Size = New System.Drawing.Size(393, 23)
        Me.txtPrivateKeyFile.TabIndex = 4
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
        Me.picPrivateKeyFile.TabIndex = 146
        Me.picPrivateKeyFile.TabStop = False
        '
        'cmdBrowseOutputfile
        '
        Me.cmdBrowseOutputfile.AutoSize = True
        Me.cmdBrowseOutputfile.Location = New System.Drawing.Point(435, 79)
        Me.cmdBrowseOutputfile.Name = "cmdBrowseOutputfile"
        Me.cmdBrowseOutputfile.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseOutputfile.TabIndex = 3
        Me.cmdBrowseOutputfile.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseOutputfile.Values.Text = ""
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(31, 61)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(72, 20)
        Me.KryptonLabel2.TabIndex = 132
        Me.KryptonLabel2.Values.Text = "Outputfile :"
        '
        'txtOutputfile
        '
        Me.txtOutputfile.Location = New System.Drawing.Point(36, 83)
        Me.txtOutputfile.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtOutputfile.Name = "txtOutputfile"
        Me.txtOutputfile.Size = New System.Drawing.Size(393, 23)
        Me.txtOutputfile.TabIndex = 2
        '
        'picOutputfile
        '
        Me.picOutputfile.BackColor = System.Drawing.Color.Transparent
        Me.picOutputfile.Image = My.Resources.Resources.pin_blue
        Me.picOutputfile.Location = New System.Drawing.Point(14, 85)
        Me.picOutputfile.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picOutputfile.Name = "picOutputfile"
        Me.picOutputfile.Size = New System.Drawing.Size(16, 16)
        Me.picOutputfile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picOutputfile.TabIndex = 131
        Me.picOutputfile.TabStop = False
        '
        'cmdBrowseDatafile
        '
        Me.cmdBrowseDatafile.AutoSize = True
        Me.cmdBrowseDatafile.Location = New System.Drawing.Point(435, 31)
        Me.cmdBrowseDatafile.Name = "cmdBrowseDatafile"
        Me.cmdBrowseDatafile.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseDatafile.TabIndex = 1
        Me.cmdBrowseDatafile.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseDatafile.Values.Text = ""
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(31, 13)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(152, 20)
        Me.KryptonLabel1.TabIndex = 128
        Me.KryptonLabel1.Values.Text = "Datafile to decrypt/verify :"
        '
        'txtDatafile
        '
        Me.txtDatafile.Location = New System.Drawing.Point(36, 35)
        Me.txtDatafile.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtDatafile.Name = "txtDatafile"
        Me.txtDatafile.Size = New System.Drawing.Size(393, 23)
        Me.txtDatafile.TabIndex = 0
        '
        'picDatafile
        '
        Me.picDatafile.BackColor = System.Drawing.Color.Transparent
        Me.picDatafile.Image = My.Resources.Resources.pin_blue
        Me.picDatafile.Location = New System.Drawing.Point(14, 37)
        Me.picDatafile.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDatafile.Name = "picDatafile"
        Me.picDatafile.Size = New System.Drawing.Size(16, 16)
        Me.picDatafile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDatafile.TabIndex = 127
        Me.picDatafile.TabStop = False
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frmCommandRsaDecryptAndVerify
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(472, 292)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandRsaDecryptAndVerify"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "RsaDecryptAndVerify Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.panelVerify, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelVerify.ResumeLayout(False)
        Me.panelVerify.PerformLayout()
        CType(Me.picSignerCertificate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPrivateKeyFile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOutputfile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDatafile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
    End Sub
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents cmdBrowseDatafile As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtDatafile As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picDatafile As System.Windows.Forms.PictureBox
    Friend WithEvents cmdBrowseOutputfile As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtOutputfile As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picOutputfile As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtPassword As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picPassword As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmdBrowsePrivateKeyfile As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtPrivateKeyFile As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picPrivateKeyFile As System.Windows.Forms.PictureBox
    Friend WithEvents chkVerifySigner As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents cmdBrowseRecipientCertificate As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtSignerCertificate As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picSignerCertificate As System.Windows.Forms.PictureBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents panelVerify As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents KryptonLinkLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
End Class
