Partial Class frmCommandFTPdelete
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.lblHostname = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtHostname = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picHostname = New System.Windows.Forms.PictureBox()
        Me.lblPort = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtPort = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picPort = New System.Windows.Forms.PictureBox()
        Me.lblUsername = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtUsername = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picUsername = New System.Windows.Forms.PictureBox()
        Me.lblPassword = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtPassword = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picPassword = New System.Windows.Forms.PictureBox()
        Me.lblRootPath = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtRootPath = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picRootPath = New System.Windows.Forms.PictureBox()
        Me.lblSearchPattern = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtSearchPattern = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picSearchPattern = New System.Windows.Forms.PictureBox()
        Me.lblProxyHost = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtProxyHost = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picProxyHost = New System.Windows.Forms.PictureBox()
        Me.lblProxyPort = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtProxyPort = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picProxyPort = New System.Windows.Forms.PictureBox()
        Me.lblProxyUsername = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtProxyUsername = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picProxyUsername = New System.Windows.Forms.PictureBox()
        Me.lblProxyPassword = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtProxyPassword = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picProxyPassword = New System.Windows.Forms.PictureBox()
        Me.chkIncludeSubdir = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkPassive = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkSecurePassive = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.lblProxyType = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbProxyType = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.KryptonPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.lblHostname)
        Me.KryptonPanel.Controls.Add(Me.txtHostname)
        Me.KryptonPanel.Controls.Add(Me.picHostname)
        Me.KryptonPanel.Controls.Add(Me.lblPort)
        Me.KryptonPanel.Controls.Add(Me.txtPort)
        Me.KryptonPanel.Controls.Add(Me.picPort)
        Me.KryptonPanel.Controls.Add(Me.lblUsername)
        Me.KryptonPanel.Controls.Add(Me.txtUsername)
        Me.KryptonPanel.Controls.Add(Me.picUsername)
        Me.KryptonPanel.Controls.Add(Me.lblPassword)
        Me.KryptonPanel.Controls.Add(Me.txtPassword)
        Me.KryptonPanel.Controls.Add(Me.picPassword)
        Me.KryptonPanel.Controls.Add(Me.lblRootPath)
        Me.KryptonPanel.Controls.Add(Me.txtRootPath)
        Me.KryptonPanel.Controls.Add(Me.picRootPath)
        Me.KryptonPanel.Controls.Add(Me.lblSearchPattern)
        Me.KryptonPanel.Controls.Add(Me.txtSearchPattern)
        Me.KryptonPanel.Controls.Add(Me.picSearchPattern)
        Me.KryptonPanel.Controls.Add(Me.lblProxyHost)
        Me.KryptonPanel.Controls.Add(Me.txtProxyHost)
        Me.KryptonPanel.Controls.Add(Me.picProxyHost)
        Me.KryptonPanel.Controls.Add(Me.lblProxyPort)
        Me.KryptonPanel.Controls.Add(Me.txtProxyPort)
        Me.KryptonPanel.Controls.Add(Me.picProxyPort)
        Me.KryptonPanel.Controls.Add(Me.lblProxyUsername)
        Me.KryptonPanel.Controls.Add(Me.txtProxyUsername)
        Me.KryptonPanel.Controls.Add(Me.picProxyUsername)
        Me.KryptonPanel.Controls.Add(Me.lblProxyPassword)
        Me.KryptonPanel.Controls.Add(Me.txtProxyPassword)
        Me.KryptonPanel.Controls.Add(Me.picProxyPassword)
        Me.KryptonPanel.Controls.Add(Me.chkIncludeSubdir)
        Me.KryptonPanel.Controls.Add(Me.chkPassive)
        Me.KryptonPanel.Controls.Add(Me.chkSecurePassive)
        Me.KryptonPanel.Controls.Add(Me.lblProxyType)
        Me.KryptonPanel.Controls.Add(Me.cmbProxyType)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.FormMain
        Me.KryptonPanel.Size = New System.Drawing.Size(460, 390)
        Me.KryptonPanel.TabIndex = 0
        '
        'lblHostname
        '
        Me.lblHostname.Location = New System.Drawing.Point(23, 10)
        Me.lblHostname.Name = "lblHostname"
        Me.lblHostname.Size = New System.Drawing.Size(300, 20)
        Me.lblHostname.TabIndex = 1
        Me.lblHostname.Values.Text = "Hostname :"
        '
        'txtHostname
        '
        Me.txtHostname.Location = New System.Drawing.Point(27, 32)
        Me.txtHostname.Name = "txtHostname"
        Me.txtHostname.Size = New System.Drawing.Size(300, 20)
        Me.txtHostname.TabIndex = 2
        '
        'picHostname
        '
        Me.picHostname.BackColor = System.Drawing.Color.Transparent
        Me.picHostname.Image = My.Resources.Resources.pin_blue
        Me.picHostname.Location = New System.Drawing.Point(5, 34)
        Me.picHostname.Name = "picHostname"
        Me.picHostname.Size = New System.Drawing.Size(16, 16)
        Me.picHostname.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picHostname.TabStop = False
        '
        'lblPort
        '
        Me.lblPort.Location = New System.Drawing.Point(346, 10)
        Me.lblPort.Name = "lblPort"
        Me.lblPort.Size = New System.Drawing.Size(100, 20)
        Me.lblPort.TabIndex = 3
        Me.lblPort.Values.Text = "Port :"
        '
        'txtPort
        '
        Me.txtPort.Location = New System.Drawing.Point(350, 32)
        Me.txtPort.Name = "txtPort"
        Me.txtPort.Size = New System.Drawing.Size(80, 20)
        Me.txtPort.TabIndex = 4
        '
        'picPort
        '
        Me.picPort.BackColor = System.Drawing.Color.Transparent
        Me.picPort.Image = My.Resources.Resources.pin_blue
        Me.picPort.Location = New System.Drawing.Point(328, 34)
        Me.picPort.Name = "picPort"
        Me.picPort.Size = New System.Drawing.Size(16, 16)
        Me.picPort.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPort.TabStop = False
        '
        'lblUsername
        '
        Me.lblUsername.Location = New System.Drawing.Point(23, 60)
        Me.lblUsername.Name = "lblUsername"
        Me.lblUsername.Size = New System.Drawing.Size(190, 20)
        Me.lblUsername.TabIndex = 5
        Me.lblUsername.Values.Text = "Username :"
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(27, 82)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(190, 20)
        Me.txtUsername.TabIndex = 6
        '
        'picUsername
        '
        Me.picUsername.BackColor = System.Drawing.Color.Transparent
        Me.picUsername.Image = My.Resources.Resources.pin_blue
        Me.picUsername.Location = New System.Drawing.Point(5, 84)
        Me.picUsername.Name = "picUsername"
        Me.picUsername.Size = New System.Drawing.Size(16, 16)
        Me.picUsername.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picUsername.TabStop = False
        '
        'lblPassword
        '
        Me.lblPassword.Location = New System.Drawing.Point(236, 60)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(190, 20)
        Me.lblPassword.TabIndex = 7
        Me.lblPassword.Values.Text = "Password :"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(240, 82)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(190, 20)
        Me.txtPassword.TabIndex = 8
        '
        'picPassword
        '
        Me.picPassword.BackColor = System.Drawing.Color.Transparent
        Me.picPassword.Image = My.Resources.Resources.pin_blue
        Me.picPassword.Location = New System.Drawing.Point(218, 84)
        Me.picPassword.Name = "picPassword"
        Me.picPassword.Size = New System.Drawing.Size(16, 16)
        Me.picPassword.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPassword.TabStop = False
        '
        'lblRootPath
        '
        Me.lblRootPath.Location = New System.Drawing.Point(23, 110)
        Me.lblRootPath.Name = "lblRootPath"
        Me.lblRootPath.Size = New System.Drawing.Size(190, 20)
        Me.lblRootPath.TabIndex = 9
        Me.lblRootPath.Values.Text = "Remote directory :"
        '
        'txtRootPath
        '
        Me.txtRootPath.Location = New System.Drawing.Point(27, 132)
        Me.txtRootPath.Name = "txtRootPath"
        Me.txtRootPath.Size = New System.Drawing.Size(190, 20)
        Me.txtRootPath.TabIndex = 10
        '
        'picRootPath
        '
        Me.picRootPath.BackColor = System.Drawing.Color.Transparent
        Me.picRootPath.Image = My.Resources.Resources.pin_blue
        Me.picRootPath.Location = New System.Drawing.Point(5, 134)
        Me.picRootPath.Name = "picRootPath"
        Me.picRootPath.Size = New System.Drawing.Size(16, 16)
        Me.picRootPath.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRootPath.TabStop = False
        '
        'lblSearchPattern
        '
        Me.lblSearchPattern.Location = New System.Drawing.Point(236, 110)
        Me.lblSearchPattern.Name = "lblSearchPattern"
        Me.lblSearchPattern.Size = New System.Drawing.Size(190, 20)
        Me.lblSearchPattern.TabIndex = 11
        Me.lblSearchPattern.Values.Text = "Search pattern (regular expression) :"
        '
        'txtSearchPattern
        '
        Me.txtSearchPattern.Location = New System.Drawing.Point(240, 132)
        Me.txtSearchPattern.Name = "txtSearchPattern"
        Me.txtSearchPattern.Size = New System.Drawing.Size(190, 20)
        Me.txtSearchPattern.TabIndex = 12
        '
        'picSearchPattern
        '
        Me.picSearchPattern.BackColor = System.Drawing.Color.Transparent
        Me.picSearchPattern.Image = My.Resources.Resources.pin_blue
        Me.picSearchPattern.Location = New System.Drawing.Point(218, 134)
        Me.picSearchPattern.Name = "picSearchPattern"
        Me.picSearchPattern.Size = New System.Drawing.Size(16, 16)
        Me.picSearchPattern.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSearchPattern.TabStop = False
        '
        'lblProxyHost
        '
        Me.lblProxyHost.Location = New System.Drawing.Point(23, 220)
        Me.lblProxyHost.Name = "lblProxyHost"
        Me.lblProxyHost.Size = New System.Drawing.Size(190, 20)
        Me.lblProxyHost.TabIndex = 13
        Me.lblProxyHost.Values.Text = "Proxy host :"
        '
        'txtProxyHost
        '
        Me.txtProxyHost.Location = New System.Drawing.Point(27, 242)
        Me.txtProxyHost.Name = "txtProxyHost"
        Me.txtProxyHost.Size = New System.Drawing.Size(190, 20)
        Me.txtProxyHost.TabIndex = 14
        '
        'picProxyHost
        '
        Me.picProxyHost.BackColor = System.Drawing.Color.Transparent
        Me.picProxyHost.Image = My.Resources.Resources.pin_blue
        Me.picProxyHost.Location = New System.Drawing.Point(5, 244)
        Me.picProxyHost.Name = "picProxyHost"
        Me.picProxyHost.Size = New System.Drawing.Size(16, 16)
        Me.picProxyHost.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picProxyHost.TabStop = False
        '
        'lblProxyPort
        '
        Me.lblProxyPort.Location = New System.Drawing.Point(236, 220)
        Me.lblProxyPort.Name = "lblProxyPort"
        Me.lblProxyPort.Size = New System.Drawing.Size(100, 20)
        Me.lblProxyPort.TabIndex = 15
        Me.lblProxyPort.Values.Text = "Proxy port :"
        '
        'txtProxyPort
        '
        Me.txtProxyPort.Location = New System.Drawing.Point(240, 242)
        Me.txtProxyPort.Name = "txtProxyPort"
        Me.txtProxyPort.Size = New System.Drawing.Size(80, 20)
        Me.txtProxyPort.TabIndex = 16
        '
        'picProxyPort
        '
        Me.picProxyPort.BackColor = System.Drawing.Color.Transparent
        Me.picProxyPort.Image = My.Resources.Resources.pin_blue
        Me.picProxyPort.Location = New System.Drawing.Point(218, 244)
        Me.picProxyPort.Name = "picProxyPort"
        Me.picProxyPort.Size = New System.Drawing.Size(16, 16)
        Me.picProxyPort.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picProxyPort.TabStop = False
        '
        'lblProxyUsername
        '
        Me.lblProxyUsername.Location = New System.Drawing.Point(23, 270)
        Me.lblProxyUsername.Name = "lblProxyUsername"
        Me.lblProxyUsername.Size = New System.Drawing.Size(190, 20)
        Me.lblProxyUsername.TabIndex = 17
        Me.lblProxyUsername.Values.Text = "Proxy username :"
        '
        'txtProxyUsername
        '
        Me.txtProxyUsername.Location = New System.Drawing.Point(27, 292)
        Me.txtProxyUsername.Name = "txtProxyUsername"
        Me.txtProxyUsername.Size = New System.Drawing.Size(190, 20)
        Me.txtProxyUsername.TabIndex = 18
        '
        'picProxyUsername
        '
        Me.picProxyUsername.BackColor = System.Drawing.Color.Transparent
        Me.picProxyUsername.Image = My.Resources.Resources.pin_blue
        Me.picProxyUsername.Location = New System.Drawing.Point(5, 294)
        Me.picProxyUsername.Name = "picProxyUsername"
        Me.picProxyUsername.Size = New System.Drawing.Size(16, 16)
        Me.picProxyUsername.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picProxyUsername.TabStop = False
        '
        'lblProxyPassword
        '
        Me.lblProxyPassword.Location = New System.Drawing.Point(236, 270)
        Me.lblProxyPassword.Name = "lblProxyPassword"
        Me.lblProxyPassword.Size = New System.Drawing.Size(190, 20)
        Me.lblProxyPassword.TabIndex = 19
        Me.lblProxyPassword.Values.Text = "Proxy password :"
        '
        'txtProxyPassword
        '
        Me.txtProxyPassword.Location = New System.Drawing.Point(240, 292)
        Me.txtProxyPassword.Name = "txtProxyPassword"
        Me.txtProxyPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtProxyPassword.Size = New System.Drawing.Size(190, 20)
        Me.txtProxyPassword.TabIndex = 20
        '
        'picProxyPassword
        '
        Me.picProxyPassword.BackColor = System.Drawing.Color.Transparent
        Me.picProxyPassword.Image = My.Resources.Resources.pin_blue
        Me.picProxyPassword.Location = New System.Drawing.Point(218, 294)
        Me.picProxyPassword.Name = "picProxyPassword"
        Me.picProxyPassword.Size = New System.Drawing.Size(16, 16)
        Me.picProxyPassword.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picProxyPassword.TabStop = False
        '
        'chkIncludeSubdir
        '
        Me.chkIncludeSubdir.Location = New System.Drawing.Point(27, 162)
        Me.chkIncludeSubdir.Name = "chkIncludeSubdir"
        Me.chkIncludeSubdir.Size = New System.Drawing.Size(160, 20)
        Me.chkIncludeSubdir.TabIndex = 21
        Me.chkIncludeSubdir.Values.Text = "Include subdirectories"
        '
        'chkPassive
        '
        Me.chkPassive.Location = New System.Drawing.Point(200, 162)
        Me.chkPassive.Name = "chkPassive"
        Me.chkPassive.Size = New System.Drawing.Size(110, 20)
        Me.chkPassive.TabIndex = 22
        Me.chkPassive.Values.Text = "Passive"
        '
        'chkSecurePassive
        '
        Me.chkSecurePassive.Location = New System.Drawing.Point(290, 162)
        Me.chkSecurePassive.Name = "chkSecurePassive"
        Me.chkSecurePassive.Size = New System.Drawing.Size(110, 20)
        Me.chkSecurePassive.TabIndex = 23
        Me.chkSecurePassive.Values.Text = "Secure passive"
        '
        'lblProxyType
        '
        Me.lblProxyType.Location = New System.Drawing.Point(23, 190)
        Me.lblProxyType.Name = "lblProxyType"
        Me.lblProxyType.Size = New System.Drawing.Size(100, 20)
        Me.lblProxyType.TabIndex = 24
        Me.lblProxyType.Values.Text = "Proxy type :"
        '
        'cmbProxyType
        '
        Me.cmbProxyType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbProxyType.Items.AddRange(New Object() {"None", "Socks V4", "Socks V5", "SITE Hostname", "USER", "OPEN", "HTTP Connect"})
        Me.cmbProxyType.Location = New System.Drawing.Point(27, 212)
        Me.cmbProxyType.Name = "cmbProxyType"
        Me.cmbProxyType.Size = New System.Drawing.Size(190, 21)
        Me.cmbProxyType.TabIndex = 25
        '
        'picIcon
        '
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = My.Resources.Resources.il_FTPdelete
        Me.picIcon.Location = New System.Drawing.Point(12, 346)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabStop = False
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(50, 353)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(280, 25)
        Me.cmdOk.TabIndex = 26
        Me.cmdOk.Values.Text = "&Ok"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(336, 353)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 27
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandFTPdelete
        '
        Me.AcceptButton = Me.cmdOk
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(460, 390)
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCommandFTPdelete"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "FTPdelete Properties"
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents lblHostname As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtHostname As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picHostname As System.Windows.Forms.PictureBox
    Friend WithEvents lblPort As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtPort As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picPort As System.Windows.Forms.PictureBox
    Friend WithEvents lblUsername As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtUsername As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picUsername As System.Windows.Forms.PictureBox
    Friend WithEvents lblPassword As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtPassword As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picPassword As System.Windows.Forms.PictureBox
    Friend WithEvents lblRootPath As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtRootPath As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picRootPath As System.Windows.Forms.PictureBox
    Friend WithEvents lblSearchPattern As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtSearchPattern As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picSearchPattern As System.Windows.Forms.PictureBox
    Friend WithEvents lblProxyHost As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtProxyHost As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picProxyHost As System.Windows.Forms.PictureBox
    Friend WithEvents lblProxyPort As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtProxyPort As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picProxyPort As System.Windows.Forms.PictureBox
    Friend WithEvents lblProxyUsername As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtProxyUsername As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picProxyUsername As System.Windows.Forms.PictureBox
    Friend WithEvents lblProxyPassword As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtProxyPassword As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picProxyPassword As System.Windows.Forms.PictureBox
    Friend WithEvents chkIncludeSubdir As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkPassive As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkSecurePassive As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents lblProxyType As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmbProxyType As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
End Class
