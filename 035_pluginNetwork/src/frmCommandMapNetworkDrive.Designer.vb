<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandMapNetworkDrive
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
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtPassword = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.picPassword = New System.Windows.Forms.PictureBox()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.txtUsername = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.picUsername = New System.Windows.Forms.PictureBox()
        Me.picUNCpath = New System.Windows.Forms.PictureBox()
        Me.txtUNCpath = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.panelMap = New System.Windows.Forms.Panel()
        Me.picDriveLetter = New System.Windows.Forms.PictureBox()
        Me.cmbDriveLetter = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.chkMap = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.KryptonPanel,System.ComponentModel.ISupportInitialize).BeginInit
        Me.KryptonPanel.SuspendLayout
        CType(Me.picIcon,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.picPassword,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.PictureBox1,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.picUsername,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.picUNCpath,System.ComponentModel.ISupportInitialize).BeginInit
        Me.panelMap.SuspendLayout
        CType(Me.picDriveLetter,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.cmbDriveLetter,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.ErrorProvider1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel5)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel4)
        Me.KryptonPanel.Controls.Add(Me.txtPassword)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Controls.Add(Me.picPassword)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel3)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.txtUsername)
        Me.KryptonPanel.Controls.Add(Me.PictureBox1)
        Me.KryptonPanel.Controls.Add(Me.picUsername)
        Me.KryptonPanel.Controls.Add(Me.picUNCpath)
        Me.KryptonPanel.Controls.Add(Me.txtUNCpath)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel.Controls.Add(Me.panelMap)
        Me.KryptonPanel.Controls.Add(Me.chkMap)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = CType(19, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.KryptonPanel.Size = New System.Drawing.Size(404, 277)
        Me.KryptonPanel.TabIndex = 0
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.LabelStyle = CType(10, ComponentFactory.Krypton.Toolkit.LabelStyle)
        Me.KryptonLabel5.Location = New System.Drawing.Point(12, 96)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(78, 26)
        Me.KryptonLabel5.TabIndex = 117
        Me.KryptonLabel5.Values.Text = "Credentials"
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(47, 176)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(68, 20)
        Me.KryptonLabel4.TabIndex = 116
        Me.KryptonLabel4.Values.Text = "Password :"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(51, 198)
        Me.txtPassword.Margin = New System.Windows.Forms.Padding(3, 10, 20, 3)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtPassword.Size = New System.Drawing.Size(341, 20)
        Me.txtPassword.TabIndex = 4
        Me.txtPassword.UseSystemPasswordChar = true
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = Global.pluginNetwork.My.Resources.Resources.il_MapNetworkDrive
        Me.picIcon.Location = New System.Drawing.Point(11, 233)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 101
        Me.picIcon.TabStop = false
        '
        'picPassword
        '
        Me.picPassword.BackColor = System.Drawing.Color.Transparent
        Me.picPassword.Image = Global.pluginNetwork.My.Resources.Resources.pin_blue
        Me.picPassword.Location = New System.Drawing.Point(29, 200)
        Me.picPassword.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPassword.Name = "picPassword"
        Me.picPassword.Size = New System.Drawing.Size(16, 16)
        Me.picPassword.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPassword.TabIndex = 114
        Me.picPassword.TabStop = false
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(48, 240)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(227, 25)
        Me.cmdOk.TabIndex = 5
        Me.cmdOk.Values.Text = "&Ok"
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(47, 128)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(71, 20)
        Me.KryptonLabel3.TabIndex = 113
        Me.KryptonLabel3.Values.Text = "Username :"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(281, 240)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 6
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(51, 150)
        Me.txtUsername.Margin = New System.Windows.Forms.Padding(3, 10, 20, 3)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(341, 20)
        Me.txtUsername.TabIndex = 3
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = Global.pluginNetwork.My.Resources.Resources.is_MapNetworkDrive
        Me.PictureBox1.Location = New System.Drawing.Point(49, 233)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 104
        Me.PictureBox1.TabStop = false
        Me.PictureBox1.Visible = false
        '
        'picUsername
        '
        Me.picUsername.BackColor = System.Drawing.Color.Transparent
        Me.picUsername.Image = Global.pluginNetwork.My.Resources.Resources.pin_blue
        Me.picUsername.Location = New System.Drawing.Point(29, 152)
        Me.picUsername.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picUsername.Name = "picUsername"
        Me.picUsername.Size = New System.Drawing.Size(16, 16)
        Me.picUsername.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picUsername.TabIndex = 111
        Me.picUsername.TabStop = false
        '
        'picUNCpath
        '
        Me.picUNCpath.BackColor = System.Drawing.Color.Transparent
        Me.picUNCpath.Image = Global.pluginNetwork.My.Resources.Resources.pin_blue
        Me.picUNCpath.Location = New System.Drawing.Point(29, 36)
        Me.picUNCpath.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picUNCpath.Name = "picUNCpath"
        Me.picUNCpath.Size = New System.Drawing.Size(16, 16)
        Me.picUNCpath.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picUNCpath.TabIndex = 105
        Me.picUNCpath.TabStop = false
        '
        'txtUNCpath
        '
        Me.txtUNCpath.Location = New System.Drawing.Point(51, 34)
        Me.txtUNCpath.Margin = New System.Windows.Forms.Padding(3, 10, 20, 3)
        Me.txtUNCpath.Name = "txtUNCpath"
        Me.txtUNCpath.Size = New System.Drawing.Size(341, 20)
        Me.txtUNCpath.TabIndex = 0
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(47, 12)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(157, 20)
        Me.KryptonLabel1.TabIndex = 107
        Me.KryptonLabel1.Values.Text = "UNC Path (\\server\share) :"
        '
        'panelMap
        '
        Me.panelMap.BackColor = System.Drawing.Color.Transparent
        Me.panelMap.Controls.Add(Me.picDriveLetter)
        Me.panelMap.Controls.Add(Me.cmbDriveLetter)
        Me.panelMap.Location = New System.Drawing.Point(176, 56)
        Me.panelMap.Name = "panelMap"
        Me.panelMap.Size = New System.Drawing.Size(225, 30)
        Me.panelMap.TabIndex = 118
        '
        'picDriveLetter
        '
        Me.picDriveLetter.BackColor = System.Drawing.Color.Transparent
        Me.picDriveLetter.Image = Global.pluginNetwork.My.Resources.Resources.pin_blue
        Me.picDriveLetter.Location = New System.Drawing.Point(4, 7)
        Me.picDriveLetter.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDriveLetter.Name = "picDriveLetter"
        Me.picDriveLetter.Size = New System.Drawing.Size(16, 16)
        Me.picDriveLetter.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDriveLetter.TabIndex = 110
        Me.picDriveLetter.TabStop = false
        '
        'cmbDriveLetter
        '
        Me.cmbDriveLetter.DropDownWidth = 144
        Me.cmbDriveLetter.Location = New System.Drawing.Point(26, 5)
        Me.cmbDriveLetter.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.cmbDriveLetter.Name = "cmbDriveLetter"
        Me.cmbDriveLetter.Size = New System.Drawing.Size(190, 21)
        Me.cmbDriveLetter.TabIndex = 2
        '
        'chkMap
        '
        Me.chkMap.Checked = true
        Me.chkMap.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMap.Location = New System.Drawing.Point(51, 60)
        Me.chkMap.Name = "chkMap"
        Me.chkMap.Size = New System.Drawing.Size(131, 20)
        Me.chkMap.TabIndex = 1
        Me.chkMap.Values.Text = "Map to drive letter :"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandMapNetworkDrive
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(404, 277)
        Me.ControlBox = false
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandMapNetworkDrive"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MapNetworkDrive Properties"
        CType(Me.KryptonPanel,System.ComponentModel.ISupportInitialize).EndInit
        Me.KryptonPanel.ResumeLayout(false)
        Me.KryptonPanel.PerformLayout
        CType(Me.picIcon,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.picPassword,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.PictureBox1,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.picUsername,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.picUNCpath,System.ComponentModel.ISupportInitialize).EndInit
        Me.panelMap.ResumeLayout(false)
        Me.panelMap.PerformLayout
        CType(Me.picDriveLetter,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.cmbDriveLetter,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.ErrorProvider1,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtUNCpath As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picUNCpath As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtPassword As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picPassword As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtUsername As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picUsername As System.Windows.Forms.PictureBox
    Friend WithEvents picDriveLetter As System.Windows.Forms.PictureBox
    Friend WithEvents cmbDriveLetter As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents chkMap As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents panelMap As System.Windows.Forms.Panel
End Class
