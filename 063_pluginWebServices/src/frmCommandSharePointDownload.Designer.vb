<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandSharePointDownload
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

    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtCopyURL = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picCopyURL = New System.Windows.Forms.PictureBox()
        Me.KryptonGroupBox1 = New ComponentFactory.Krypton.Toolkit.KryptonGroupBox()
        Me.optOnline = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optNetwork = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.panelLogin = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picDomain = New System.Windows.Forms.PictureBox()
        Me.txtDomain = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picUsername = New System.Windows.Forms.PictureBox()
        Me.txtPassword = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtUsername = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picPassword = New System.Windows.Forms.PictureBox()
        Me.optDefault = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.cmdBrowseOutputFile = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtOutputFile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picOutputFile = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtDocumentURL = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picDocumentURL = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.picCopyURL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroupBox1.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonGroupBox1.Panel.SuspendLayout()
        Me.KryptonGroupBox1.SuspendLayout()
        CType(Me.panelLogin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelLogin.SuspendLayout()
        CType(Me.picDomain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUsername, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOutputFile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDocumentURL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonPanel.Controls.Add(Me.txtCopyURL)
        Me.KryptonPanel.Controls.Add(Me.picCopyURL)
        Me.KryptonPanel.Controls.Add(Me.KryptonGroupBox1)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseOutputFile)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel6)
        Me.KryptonPanel.Controls.Add(Me.txtOutputFile)
        Me.KryptonPanel.Controls.Add(Me.picOutputFile)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel.Controls.Add(Me.txtDocumentURL)
        Me.KryptonPanel.Controls.Add(Me.picDocumentURL)
        Me.KryptonPanel.Controls.Add(Me.PictureBox1)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.KryptonPanel.Size = New System.Drawing.Size(432, 353)
        Me.KryptonPanel.TabIndex = 0
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(29, 7)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(104, 20)
        Me.KryptonLabel2.TabIndex = 169
        Me.KryptonLabel2.Values.Text = "Webservice URL :"
        '
        'txtCopyURL
        '
        Me.txtCopyURL.Location = New System.Drawing.Point(33, 29)
        Me.txtCopyURL.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtCopyURL.Name = "txtCopyURL"
        Me.txtCopyURL.Size = New System.Drawing.Size(387, 20)
        Me.txtCopyURL.TabIndex = 0
        Me.txtCopyURL.Text = "http://servername/{sitename}"
        '
        'picCopyURL
        '
        Me.picCopyURL.BackColor = System.Drawing.Color.Transparent
        Me.picCopyURL.Image = My.Resources.Resources.pin_blue
        Me.picCopyURL.Location = New System.Drawing.Point(11, 31)
        Me.picCopyURL.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picCopyURL.Name = "picCopyURL"
        Me.picCopyURL.Size = New System.Drawing.Size(16, 16)
        Me.picCopyURL.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picCopyURL.TabIndex = 168
        Me.picCopyURL.TabStop = False
        '
        'KryptonGroupBox1
        '
        Me.KryptonGroupBox1.CaptionStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.KryptonGroupBox1.GroupBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.KryptonGroupBox1.Location = New System.Drawing.Point(33, 153)
        Me.KryptonGroupBox1.Name = "KryptonGroupBox1"
        '
        'KryptonGroupBox1.Panel
        '
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.optOnline)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.optNetwork)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.panelLogin)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.optDefault)
        Me.KryptonGroupBox1.Size = New System.Drawing.Size(356, 145)
        Me.KryptonGroupBox1.TabIndex = 166
        Me.KryptonGroupBox1.Values.Heading = "Credentials"
        '
        'optOnline
        '
        Me.optOnline.Location = New System.Drawing.Point(10, 56)
        Me.optOnline.Name = "optOnline"
        Me.optOnline.Size = New System.Drawing.Size(58, 20)
        Me.optOnline.TabIndex = 6
        Me.optOnline.Values.Text = "Online"
        '
        'optNetwork
        '
        Me.optNetwork.Location = New System.Drawing.Point(10, 30)
        Me.optNetwork.Name = "optNetwork"
        Me.optNetwork.Size = New System.Drawing.Size(53, 20)
        Me.optNetwork.TabIndex = 5
        Me.optNetwork.Values.Text = "Login"
        '
        'panelLogin
        '
        Me.panelLogin.Controls.Add(Me.KryptonLabel3)
        Me.panelLogin.Controls.Add(Me.picDomain)
        Me.panelLogin.Controls.Add(Me.txtDomain)
        Me.panelLogin.Controls.Add(Me.KryptonLabel4)
        Me.panelLogin.Controls.Add(Me.KryptonLabel5)
        Me.panelLogin.Controls.Add(Me.picUsername)
        Me.panelLogin.Controls.Add(Me.txtPassword)
        Me.panelLogin.Controls.Add(Me.txtUsername)
        Me.panelLogin.Controls.Add(Me.picPassword)
        Me.panelLogin.Enabled = False
        Me.panelLogin.Location = New System.Drawing.Point(80, 26)
        Me.panelLogin.Name = "panelLogin"
        Me.panelLogin.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.panelLogin.Size = New System.Drawing.Size(269, 83)
        Me.panelLogin.TabIndex = 3
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(19, 56)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(59, 20)
        Me.KryptonLabel3.TabIndex = 144
        Me.KryptonLabel3.Values.Text = "Domain :"
        '
        'picDomain
        '
        Me.picDomain.BackColor = System.Drawing.Color.Transparent
        Me.picDomain.Image = My.Resources.Resources.pin_blue
        Me.picDomain.Location = New System.Drawing.Point(81, 58)
        Me.picDomain.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDomain.Name = "picDomain"
        Me.picDomain.Size = New System.Drawing.Size(16, 16)
        Me.picDomain.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDomain.TabIndex = 143
        Me.picDomain.TabStop = False
        '
        'txtDomain
        '
        Me.txtDomain.Location = New System.Drawing.Point(103, 56)
        Me.txtDomain.Name = "txtDomain"
        Me.txtDomain.Size = New System.Drawing.Size(154, 20)
        Me.txtDomain.TabIndex = 9
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(10, 30)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(68, 20)
        Me.KryptonLabel4.TabIndex = 141
        Me.KryptonLabel4.Values.Text = "Password :"
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(7, 4)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(71, 20)
        Me.KryptonLabel5.TabIndex = 138
        Me.KryptonLabel5.Values.Text = "Username :"
        '
        'picUsername
        '
        Me.picUsername.BackColor = System.Drawing.Color.Transparent
        Me.picUsername.Image = My.Resources.Resources.pin_blue
        Me.picUsername.Location = New System.Drawing.Point(81, 6)
        Me.picUsername.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picUsername.Name = "picUsername"
        Me.picUsername.Size = New System.Drawing.Size(16, 16)
        Me.picUsername.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picUsername.TabIndex = 137
        Me.picUsername.TabStop = False
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(103, 30)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtPassword.Size = New System.Drawing.Size(154, 20)
        Me.txtPassword.TabIndex = 8
        Me.txtPassword.UseSystemPasswordChar = True
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(103, 4)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(154, 20)
        Me.txtUsername.TabIndex = 7
        '
        'picPassword
        '
        Me.picPassword.BackColor = System.Drawing.Color.Transparent
        Me.picPassword.Image = My.Resources.Resources.pin_blue
        Me.picPassword.Location = New System.Drawing.Point(81, 32)
        Me.picPassword.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPassword.Name = "picPassword"
        Me.picPassword.Size = New System.Drawing.Size(16, 16)
        Me.picPassword.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPassword.TabIndex = 140
        Me.picPassword.TabStop = False
        '
        'optDefault
        '
        Me.optDefault.Checked = True
        Me.optDefault.Location = New System.Drawing.Point(10, 4)
        Me.optDefault.Name = "optDefault"
        Me.optDefault.Size = New System.Drawing.Size(112, 20)
        Me.optDefault.TabIndex = 4
        Me.optDefault.Values.Text = "Default Network"
        '
        'cmdBrowseOutputFile
        '
        Me.cmdBrowseOutputFile.AutoSize = True
        Me.cmdBrowseOutputFile.Location = New System.Drawing.Point(395, 121)
        Me.cmdBrowseOutputFile.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseOutputFile.Name = "cmdBrowseOutputFile"
        Me.cmdBrowseOutputFile.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseOutputFile.TabIndex = 3
        Me.cmdBrowseOutputFile.Values.Image = My.Resources.Resources.folder_document
        Me.cmdBrowseOutputFile.Values.Text = ""
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.Location = New System.Drawing.Point(29, 103)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(75, 20)
        Me.KryptonLabel6.TabIndex = 165
        Me.KryptonLabel6.Values.Text = "Output file :"
        '
        'txtOutputFile
        '
        Me.txtOutputFile.Location = New System.Drawing.Point(33, 125)
        Me.txtOutputFile.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtOutputFile.Name = "txtOutputFile"
        Me.txtOutputFile.Size = New System.Drawing.Size(356, 20)
        Me.txtOutputFile.TabIndex = 2
        '
        'picOutputFile
        '
        Me.picOutputFile.BackColor = System.Drawing.Color.Transparent
        Me.picOutputFile.Image = My.Resources.Resources.pin_blue
        Me.picOutputFile.Location = New System.Drawing.Point(11, 127)
        Me.picOutputFile.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picOutputFile.Name = "picOutputFile"
        Me.picOutputFile.Size = New System.Drawing.Size(16, 16)
        Me.picOutputFile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picOutputFile.TabIndex = 164
        Me.picOutputFile.TabStop = False
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(29, 55)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(142, 20)
        Me.KryptonLabel1.TabIndex = 158
        Me.KryptonLabel1.Values.Text = "Document relative URL :"
        '
        'txtDocumentURL
        '
        Me.txtDocumentURL.Location = New System.Drawing.Point(33, 77)
        Me.txtDocumentURL.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtDocumentURL.Name = "txtDocumentURL"
        Me.txtDocumentURL.Size = New System.Drawing.Size(387, 20)
        Me.txtDocumentURL.TabIndex = 1
        Me.txtDocumentURL.Text = "/{list}/documentname"
        '
        'picDocumentURL
        '
        Me.picDocumentURL.BackColor = System.Drawing.Color.Transparent
        Me.picDocumentURL.Image = My.Resources.Resources.pin_blue
        Me.picDocumentURL.Location = New System.Drawing.Point(11, 79)
        Me.picDocumentURL.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDocumentURL.Name = "picDocumentURL"
        Me.picDocumentURL.Size = New System.Drawing.Size(16, 16)
        Me.picDocumentURL.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDocumentURL.TabIndex = 157
        Me.picDocumentURL.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.is_SharePointDownload
        Me.PictureBox1.Location = New System.Drawing.Point(48, 309)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 155
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(309, 316)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 11
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(48, 316)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(254, 25)
        Me.cmdOk.TabIndex = 10
        Me.cmdOk.Values.Text = "&Ok"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = My.Resources.Resources.il_SharePointDownload
        Me.picIcon.Location = New System.Drawing.Point(12, 309)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 154
        Me.picIcon.TabStop = False
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandSharePointDownload
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(432, 353)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandSharePointDownload"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SharePointDownload Propertis"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.picCopyURL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KryptonGroupBox1.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroupBox1.Panel.ResumeLayout(False)
        Me.KryptonGroupBox1.Panel.PerformLayout()
        CType(Me.KryptonGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroupBox1.ResumeLayout(False)
        CType(Me.panelLogin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelLogin.ResumeLayout(False)
        Me.panelLogin.PerformLayout()
        CType(Me.picDomain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUsername, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOutputFile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDocumentURL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtDocumentURL As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picDocumentURL As System.Windows.Forms.PictureBox
    Friend WithEvents cmdBrowseOutputFile As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtOutputFile As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picOutputFile As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonGroupBox1 As ComponentFactory.Krypton.Toolkit.KryptonGroupBox
    Friend WithEvents optNetwork As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents panelLogin As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picUsername As System.Windows.Forms.PictureBox
    Friend WithEvents txtPassword As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents txtUsername As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picPassword As System.Windows.Forms.PictureBox
    Friend WithEvents optDefault As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtCopyURL As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picCopyURL As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picDomain As System.Windows.Forms.PictureBox
    Friend WithEvents txtDomain As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents optOnline As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
End Class
