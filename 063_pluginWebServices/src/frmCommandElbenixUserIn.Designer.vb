<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandElbenixUserIn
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
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picOutputDataset = New System.Windows.Forms.PictureBox()
        Me.txtOutputDataset = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.cmbHandle = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picHandle = New System.Windows.Forms.PictureBox()
        Me.KryptonGroupBox1 = New ComponentFactory.Krypton.Toolkit.KryptonGroupBox()
        Me.optNetwork = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.panelLogin = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtDomain = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picDomain = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picUsername = New System.Windows.Forms.PictureBox()
        Me.txtPassword = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtUsername = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picPassword = New System.Windows.Forms.PictureBox()
        Me.optDefault = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtBaseURL = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picBaseURL = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.picOutputDataset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbHandle,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.picHandle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroupBox1,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.KryptonGroupBox1.Panel,System.ComponentModel.ISupportInitialize).BeginInit
        Me.KryptonGroupBox1.Panel.SuspendLayout()
        Me.KryptonGroupBox1.SuspendLayout
        CType(Me.panelLogin,System.ComponentModel.ISupportInitialize).BeginInit
        Me.panelLogin.SuspendLayout
        CType(Me.picDomain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUsername, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBaseURL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel.Controls.Add(Me.picOutputDataset)
        Me.KryptonPanel.Controls.Add(Me.txtOutputDataset)
        Me.KryptonPanel.Controls.Add(Me.cmbHandle)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel6)
        Me.KryptonPanel.Controls.Add(Me.picHandle)
        Me.KryptonPanel.Controls.Add(Me.KryptonGroupBox1)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonPanel.Controls.Add(Me.txtBaseURL)
        Me.KryptonPanel.Controls.Add(Me.picBaseURL)
        Me.KryptonPanel.Controls.Add(Me.PictureBox1)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.KryptonPanel.Size = New System.Drawing.Size(582, 308)
        Me.KryptonPanel.TabIndex = 0
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(287, 60)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(136, 20)
        Me.KryptonLabel1.TabIndex = 175
        Me.KryptonLabel1.Values.Text = "Output Dataset Name :"
        '
        'picOutputDataset
        '
        Me.picOutputDataset.BackColor = System.Drawing.Color.Transparent
        Me.picOutputDataset.Image = Global.pluginWebServices.My.Resources.Resources.pin_blue
        Me.picOutputDataset.Location = New System.Drawing.Point(269, 84)
        Me.picOutputDataset.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picOutputDataset.Name = "picOutputDataset"
        Me.picOutputDataset.Size = New System.Drawing.Size(16, 16)
        Me.picOutputDataset.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picOutputDataset.TabIndex = 162
        Me.picOutputDataset.TabStop = false
        '
        'txtOutputDataset
        '
        Me.txtOutputDataset.Location = New System.Drawing.Point(291, 82)
        Me.txtOutputDataset.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtOutputDataset.Name = "txtOutputDataset"
        Me.txtOutputDataset.Size = New System.Drawing.Size(279, 20)
        Me.txtOutputDataset.TabIndex = 2
        '
        'cmbHandle
        '
        Me.cmbHandle.DropDownWidth = 239
        Me.cmbHandle.Location = New System.Drawing.Point(34, 81)
        Me.cmbHandle.Name = "cmbHandle"
        Me.cmbHandle.Size = New System.Drawing.Size(218, 21)
        Me.cmbHandle.TabIndex = 1
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.Location = New System.Drawing.Point(30, 60)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(181, 20)
        Me.KryptonLabel6.TabIndex = 172
        Me.KryptonLabel6.Values.Text = "Input Recordset/handle Name :"
        '
        'picHandle
        '
        Me.picHandle.BackColor = System.Drawing.Color.Transparent
        Me.picHandle.Image = Global.pluginWebServices.My.Resources.Resources.pin_blue
        Me.picHandle.Location = New System.Drawing.Point(12, 84)
        Me.picHandle.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picHandle.Name = "picHandle"
        Me.picHandle.Size = New System.Drawing.Size(16, 16)
        Me.picHandle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picHandle.TabIndex = 171
        Me.picHandle.TabStop = false
        '
        'KryptonGroupBox1
        '
        Me.KryptonGroupBox1.CaptionStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.ItalicPanel
        Me.KryptonGroupBox1.GroupBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.KryptonGroupBox1.Location = New System.Drawing.Point(34, 108)
        Me.KryptonGroupBox1.Name = "KryptonGroupBox1"
        '
        'KryptonGroupBox1.Panel
        '
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.optNetwork)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.panelLogin)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.optDefault)
        Me.KryptonGroupBox1.Size = New System.Drawing.Size(402, 143)
        Me.KryptonGroupBox1.TabIndex = 165
        Me.KryptonGroupBox1.Values.Heading = "Credentials"
        '
        'optNetwork
        '
        Me.optNetwork.Location = New System.Drawing.Point(10, 30)
        Me.optNetwork.Name = "optNetwork"
        Me.optNetwork.Size = New System.Drawing.Size(53, 20)
        Me.optNetwork.TabIndex = 4
        Me.optNetwork.Values.Text = "Login"
        '
        'panelLogin
        '
        Me.panelLogin.Controls.Add(Me.KryptonLabel7)
        Me.panelLogin.Controls.Add(Me.txtDomain)
        Me.panelLogin.Controls.Add(Me.picDomain)
        Me.panelLogin.Controls.Add(Me.KryptonLabel4)
        Me.panelLogin.Controls.Add(Me.KryptonLabel5)
        Me.panelLogin.Controls.Add(Me.picUsername)
        Me.panelLogin.Controls.Add(Me.txtPassword)
        Me.panelLogin.Controls.Add(Me.txtUsername)
        Me.panelLogin.Controls.Add(Me.picPassword)
        Me.panelLogin.Enabled = false
        Me.panelLogin.Location = New System.Drawing.Point(67, 26)
        Me.panelLogin.Name = "panelLogin"
        Me.panelLogin.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.panelLogin.Size = New System.Drawing.Size(328, 86)
        Me.panelLogin.TabIndex = 3
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(20, 56)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(59, 20)
        Me.KryptonLabel7.TabIndex = 144
        Me.KryptonLabel7.Values.Text = "Domain :"
        '
        'txtDomain
        '
        Me.txtDomain.Location = New System.Drawing.Point(104, 56)
        Me.txtDomain.Name = "txtDomain"
        Me.txtDomain.Size = New System.Drawing.Size(211, 20)
        Me.txtDomain.TabIndex = 7
        '
        'picDomain
        '
        Me.picDomain.BackColor = System.Drawing.Color.Transparent
        Me.picDomain.Image = Global.pluginWebServices.My.Resources.Resources.pin_blue
        Me.picDomain.Location = New System.Drawing.Point(82, 58)
        Me.picDomain.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDomain.Name = "picDomain"
        Me.picDomain.Size = New System.Drawing.Size(16, 16)
        Me.picDomain.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDomain.TabIndex = 143
        Me.picDomain.TabStop = false
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(11, 30)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(68, 20)
        Me.KryptonLabel4.TabIndex = 141
        Me.KryptonLabel4.Values.Text = "Password :"
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(8, 4)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(71, 20)
        Me.KryptonLabel5.TabIndex = 138
        Me.KryptonLabel5.Values.Text = "Username :"
        '
        'picUsername
        '
        Me.picUsername.BackColor = System.Drawing.Color.Transparent
        Me.picUsername.Image = Global.pluginWebServices.My.Resources.Resources.pin_blue
        Me.picUsername.Location = New System.Drawing.Point(82, 6)
        Me.picUsername.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picUsername.Name = "picUsername"
        Me.picUsername.Size = New System.Drawing.Size(16, 16)
        Me.picUsername.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picUsername.TabIndex = 137
        Me.picUsername.TabStop = false
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(104, 30)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtPassword.Size = New System.Drawing.Size(211, 20)
        Me.txtPassword.TabIndex = 6
        Me.txtPassword.UseSystemPasswordChar = true
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(104, 4)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(211, 20)
        Me.txtUsername.TabIndex = 5
        '
        'picPassword
        '
        Me.picPassword.BackColor = System.Drawing.Color.Transparent
        Me.picPassword.Image = Global.pluginWebServices.My.Resources.Resources.pin_blue
        Me.picPassword.Location = New System.Drawing.Point(82, 32)
        Me.picPassword.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPassword.Name = "picPassword"
        Me.picPassword.Size = New System.Drawing.Size(16, 16)
        Me.picPassword.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPassword.TabIndex = 140
        Me.picPassword.TabStop = false
        '
        'optDefault
        '
        Me.optDefault.Checked = true
        Me.optDefault.Location = New System.Drawing.Point(10, 4)
        Me.optDefault.Name = "optDefault"
        Me.optDefault.Size = New System.Drawing.Size(112, 20)
        Me.optDefault.TabIndex = 3
        Me.optDefault.Values.Text = "Default Network"
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(30, 12)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(203, 20)
        Me.KryptonLabel2.TabIndex = 162
        Me.KryptonLabel2.Values.Text = "Elbenix UserImport Webservice URL :"
        '
        'txtBaseURL
        '
        Me.txtBaseURL.Location = New System.Drawing.Point(34, 34)
        Me.txtBaseURL.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtBaseURL.Name = "txtBaseURL"
        Me.txtBaseURL.Size = New System.Drawing.Size(536, 20)
        Me.txtBaseURL.TabIndex = 0
        '
        'picBaseURL
        '
        Me.picBaseURL.BackColor = System.Drawing.Color.Transparent
        Me.picBaseURL.Image = Global.pluginWebServices.My.Resources.Resources.pin_blue
        Me.picBaseURL.Location = New System.Drawing.Point(12, 36)
        Me.picBaseURL.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picBaseURL.Name = "picBaseURL"
        Me.picBaseURL.Size = New System.Drawing.Size(16, 16)
        Me.picBaseURL.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picBaseURL.TabIndex = 161
        Me.picBaseURL.TabStop = false
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = Global.pluginWebServices.My.Resources.Resources.webservice_16
        Me.PictureBox1.Location = New System.Drawing.Point(48, 264)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 159
        Me.PictureBox1.TabStop = false
        Me.PictureBox1.Visible = false
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(459, 271)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 9
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(48, 271)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(404, 25)
        Me.cmdOk.TabIndex = 8
        Me.cmdOk.Values.Text = "&Ok"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = Global.pluginWebServices.My.Resources.Resources.webservice_32
        Me.picIcon.Location = New System.Drawing.Point(12, 264)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 158
        Me.picIcon.TabStop = false
        '
        'frmCommandElbenixUserIn
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(582, 308)
        Me.ControlBox = false
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandElbenixUserIn"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ElbenixUserImport Properties"
        CType(Me.KryptonPanel,System.ComponentModel.ISupportInitialize).EndInit
        Me.KryptonPanel.ResumeLayout(false)
        Me.KryptonPanel.PerformLayout
        CType(Me.picOutputDataset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbHandle,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.picHandle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KryptonGroupBox1.Panel,System.ComponentModel.ISupportInitialize).EndInit
        Me.KryptonGroupBox1.Panel.ResumeLayout(false)
        Me.KryptonGroupBox1.Panel.PerformLayout
        CType(Me.KryptonGroupBox1,System.ComponentModel.ISupportInitialize).EndInit
        Me.KryptonGroupBox1.ResumeLayout(false)
        CType(Me.panelLogin,System.ComponentModel.ISupportInitialize).EndInit
        Me.panelLogin.ResumeLayout(false)
        Me.panelLogin.PerformLayout
        CType(Me.picDomain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUsername, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBaseURL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(false)

End Sub

    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picIcon As PictureBox
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtBaseURL As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picBaseURL As PictureBox
    Friend WithEvents picOutputDataset As PictureBox
    Friend WithEvents KryptonGroupBox1 As ComponentFactory.Krypton.Toolkit.KryptonGroupBox
    Friend WithEvents optNetwork As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents panelLogin As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtDomain As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picDomain As PictureBox
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picUsername As PictureBox
    Friend WithEvents txtPassword As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents txtUsername As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picPassword As PictureBox
    Friend WithEvents optDefault As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picHandle As PictureBox
    Friend WithEvents cmbHandle As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtOutputDataset As ComponentFactory.Krypton.Toolkit.KryptonTextBox
End Class
