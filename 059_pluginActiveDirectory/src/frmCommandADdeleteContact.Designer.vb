<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandADdeleteContact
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
		Me.picPasswordLogon = New System.Windows.Forms.PictureBox()
		Me.txtPasswordLogon = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
		Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
		Me.picUsername = New System.Windows.Forms.PictureBox()
		Me.txtUsername = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
		Me.KryptonLabel8 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
		Me.opt2012 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
		Me.opt2008 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
		Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
		Me.txtOU = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
		Me.picOU = New System.Windows.Forms.PictureBox()
		Me.chkLocalMachine = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
		Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
		Me.txtContactName = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
		Me.picContactName = New System.Windows.Forms.PictureBox()
		Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
		Me.txtDomain = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
		Me.picDomain = New System.Windows.Forms.PictureBox()
		Me.PictureBox1 = New System.Windows.Forms.PictureBox()
		Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
		Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
		Me.picIcon = New System.Windows.Forms.PictureBox()
		Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
		CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.KryptonPanel.SuspendLayout()
		CType(Me.picPasswordLogon, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.picUsername, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.picOU, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.picContactName, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.picDomain, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'KryptonPanel
		'
		Me.KryptonPanel.Controls.Add(Me.picPasswordLogon)
		Me.KryptonPanel.Controls.Add(Me.txtPasswordLogon)
		Me.KryptonPanel.Controls.Add(Me.KryptonLabel7)
		Me.KryptonPanel.Controls.Add(Me.picUsername)
		Me.KryptonPanel.Controls.Add(Me.txtUsername)
		Me.KryptonPanel.Controls.Add(Me.KryptonLabel8)
		Me.KryptonPanel.Controls.Add(Me.opt2012)
		Me.KryptonPanel.Controls.Add(Me.opt2008)
		Me.KryptonPanel.Controls.Add(Me.KryptonLabel3)
		Me.KryptonPanel.Controls.Add(Me.txtOU)
		Me.KryptonPanel.Controls.Add(Me.picOU)
		Me.KryptonPanel.Controls.Add(Me.chkLocalMachine)
		Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
		Me.KryptonPanel.Controls.Add(Me.txtContactName)
		Me.KryptonPanel.Controls.Add(Me.picContactName)
		Me.KryptonPanel.Controls.Add(Me.KryptonLabel2)
		Me.KryptonPanel.Controls.Add(Me.txtDomain)
		Me.KryptonPanel.Controls.Add(Me.picDomain)
		Me.KryptonPanel.Controls.Add(Me.PictureBox1)
		Me.KryptonPanel.Controls.Add(Me.cmdCancel)
		Me.KryptonPanel.Controls.Add(Me.cmdOk)
		Me.KryptonPanel.Controls.Add(Me.picIcon)
		Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
		Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
		Me.KryptonPanel.Name = "KryptonPanel"
		Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelCustom2
		Me.KryptonPanel.Size = New System.Drawing.Size(585, 250)
		Me.KryptonPanel.TabIndex = 0
		'
		'picPasswordLogon
		'
		Me.picPasswordLogon.BackColor = System.Drawing.Color.Transparent
		Me.picPasswordLogon.Image = My.Resources.Resources.pin_blue
		Me.picPasswordLogon.Location = New System.Drawing.Point(177, 83)
		Me.picPasswordLogon.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
		Me.picPasswordLogon.Name = "picPasswordLogon"
		Me.picPasswordLogon.Size = New System.Drawing.Size(16, 16)
		Me.picPasswordLogon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.picPasswordLogon.TabIndex = 196
		Me.picPasswordLogon.TabStop = False
		'
		'txtPasswordLogon
		'
		Me.txtPasswordLogon.Location = New System.Drawing.Point(199, 81)
		Me.txtPasswordLogon.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
		Me.txtPasswordLogon.Name = "txtPasswordLogon"
		Me.txtPasswordLogon.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
		Me.txtPasswordLogon.Size = New System.Drawing.Size(137, 20)
		Me.txtPasswordLogon.TabIndex = 3
		Me.txtPasswordLogon.UseSystemPasswordChar = True
		'
		'KryptonLabel7
		'
		Me.KryptonLabel7.Location = New System.Drawing.Point(194, 59)
		Me.KryptonLabel7.Name = "KryptonLabel7"
		Me.KryptonLabel7.Size = New System.Drawing.Size(124, 20)
		Me.KryptonLabel7.TabIndex = 197
		Me.KryptonLabel7.Values.Text = "Password (optional) :"
		'
		'picUsername
		'
		Me.picUsername.BackColor = System.Drawing.Color.Transparent
		Me.picUsername.Image = My.Resources.Resources.pin_blue
		Me.picUsername.Location = New System.Drawing.Point(8, 83)
		Me.picUsername.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
		Me.picUsername.Name = "picUsername"
		Me.picUsername.Size = New System.Drawing.Size(16, 16)
		Me.picUsername.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.picUsername.TabIndex = 194
		Me.picUsername.TabStop = False
		'
		'txtUsername
		'
		Me.txtUsername.Location = New System.Drawing.Point(30, 81)
		Me.txtUsername.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
		Me.txtUsername.Name = "txtUsername"
		Me.txtUsername.Size = New System.Drawing.Size(137, 20)
		Me.txtUsername.TabIndex = 2
		'
		'KryptonLabel8
		'
		Me.KryptonLabel8.Location = New System.Drawing.Point(25, 59)
		Me.KryptonLabel8.Name = "KryptonLabel8"
		Me.KryptonLabel8.Size = New System.Drawing.Size(128, 20)
		Me.KryptonLabel8.TabIndex = 195
		Me.KryptonLabel8.Values.Text = "Username (optional) :"
		'
		'opt2012
		'
		Me.opt2012.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.opt2012.Location = New System.Drawing.Point(470, 38)
		Me.opt2012.Name = "opt2012"
		Me.opt2012.Size = New System.Drawing.Size(103, 20)
		Me.opt2012.TabIndex = 170
		Me.opt2012.Values.Text = "Windows 2012"
		'
		'opt2008
		'
		Me.opt2008.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.opt2008.Checked = True
		Me.opt2008.Location = New System.Drawing.Point(470, 12)
		Me.opt2008.Name = "opt2008"
		Me.opt2008.Size = New System.Drawing.Size(103, 20)
		Me.opt2008.TabIndex = 169
		Me.opt2008.Values.Text = "Windows 2008"
		'
		'KryptonLabel3
		'
		Me.KryptonLabel3.Location = New System.Drawing.Point(25, 155)
		Me.KryptonLabel3.Name = "KryptonLabel3"
		Me.KryptonLabel3.Size = New System.Drawing.Size(240, 20)
		Me.KryptonLabel3.TabIndex = 157
		Me.KryptonLabel3.Values.Text = "Organizational unit (optional, OU=name) :"
		'
		'txtOU
		'
		Me.txtOU.Location = New System.Drawing.Point(30, 177)
		Me.txtOU.Margin = New System.Windows.Forms.Padding(3, 10, 15, 3)
		Me.txtOU.Name = "txtOU"
		Me.txtOU.Size = New System.Drawing.Size(543, 20)
		Me.txtOU.TabIndex = 5
		'
		'picOU
		'
		Me.picOU.BackColor = System.Drawing.Color.Transparent
		Me.picOU.Image = My.Resources.Resources.pin_blue
		Me.picOU.Location = New System.Drawing.Point(8, 179)
		Me.picOU.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
		Me.picOU.Name = "picOU"
		Me.picOU.Size = New System.Drawing.Size(16, 16)
		Me.picOU.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.picOU.TabIndex = 156
		Me.picOU.TabStop = False
		'
		'chkLocalMachine
		'
		Me.chkLocalMachine.Location = New System.Drawing.Point(342, 34)
		Me.chkLocalMachine.Name = "chkLocalMachine"
		Me.chkLocalMachine.Size = New System.Drawing.Size(98, 20)
		Me.chkLocalMachine.TabIndex = 1
		Me.chkLocalMachine.Values.Text = "LocalMachine"
		'
		'KryptonLabel1
		'
		Me.KryptonLabel1.Location = New System.Drawing.Point(25, 107)
		Me.KryptonLabel1.Name = "KryptonLabel1"
		Me.KryptonLabel1.Size = New System.Drawing.Size(93, 20)
		Me.KryptonLabel1.TabIndex = 146
		Me.KryptonLabel1.Values.Text = "Contact name :"
		'
		'txtContactName
		'
		Me.txtContactName.Location = New System.Drawing.Point(30, 129)
		Me.txtContactName.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
		Me.txtContactName.Name = "txtContactName"
		Me.txtContactName.Size = New System.Drawing.Size(543, 20)
		Me.txtContactName.TabIndex = 4
		'
		'picContactName
		'
		Me.picContactName.BackColor = System.Drawing.Color.Transparent
		Me.picContactName.Image = My.Resources.Resources.pin_blue
		Me.picContactName.Location = New System.Drawing.Point(8, 131)
		Me.picContactName.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
		Me.picContactName.Name = "picContactName"
		Me.picContactName.Size = New System.Drawing.Size(16, 16)
		Me.picContactName.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.picContactName.TabIndex = 145
		Me.picContactName.TabStop = False
		'
		'KryptonLabel2
		'
		Me.KryptonLabel2.Location = New System.Drawing.Point(25, 11)
		Me.KryptonLabel2.Name = "KryptonLabel2"
		Me.KryptonLabel2.Size = New System.Drawing.Size(59, 20)
		Me.KryptonLabel2.TabIndex = 144
		Me.KryptonLabel2.Values.Text = "Domain :"
		'
		'txtDomain
		'
		Me.txtDomain.Location = New System.Drawing.Point(30, 33)
		Me.txtDomain.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
		Me.txtDomain.Name = "txtDomain"
		Me.txtDomain.Size = New System.Drawing.Size(306, 20)
		Me.txtDomain.TabIndex = 0
		'
		'picDomain
		'
		Me.picDomain.BackColor = System.Drawing.Color.Transparent
		Me.picDomain.Image = My.Resources.Resources.pin_blue
		Me.picDomain.Location = New System.Drawing.Point(8, 35)
		Me.picDomain.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
		Me.picDomain.Name = "picDomain"
		Me.picDomain.Size = New System.Drawing.Size(16, 16)
		Me.picDomain.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.picDomain.TabIndex = 143
		Me.picDomain.TabStop = False
		'
		'PictureBox1
		'
		Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
		Me.PictureBox1.Image = My.Resources.Resources.user_delete1
		Me.PictureBox1.Location = New System.Drawing.Point(50, 206)
		Me.PictureBox1.Name = "PictureBox1"
		Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
		Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.PictureBox1.TabIndex = 142
		Me.PictureBox1.TabStop = False
		Me.PictureBox1.Visible = False
		'
		'cmdCancel
		'
		Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.Location = New System.Drawing.Point(462, 213)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
		Me.cmdCancel.TabIndex = 7
		Me.cmdCancel.Values.Text = "&Cancel"
		'
		'cmdOk
		'
		Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.cmdOk.Location = New System.Drawing.Point(49, 213)
		Me.cmdOk.Name = "cmdOk"
		Me.cmdOk.Size = New System.Drawing.Size(407, 25)
		Me.cmdOk.TabIndex = 6
		Me.cmdOk.Values.Text = "&Ok"
		'
		'picIcon
		'
		Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.picIcon.BackColor = System.Drawing.Color.Transparent
		Me.picIcon.Image = My.Resources.Resources.user_delete
		Me.picIcon.Location = New System.Drawing.Point(12, 206)
		Me.picIcon.Name = "picIcon"
		Me.picIcon.Size = New System.Drawing.Size(32, 32)
		Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.picIcon.TabIndex = 141
		Me.picIcon.TabStop = False
		'
		'ErrorProvider1
		'
		Me.ErrorProvider1.ContainerControl = Me
		'
		'frmCommandADdeleteContact
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(585, 250)
		Me.ControlBox = False
		Me.Controls.Add(Me.KryptonPanel)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Name = "frmCommandADdeleteContact"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "ADdeleteContact Properties"
		CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
		Me.KryptonPanel.ResumeLayout(False)
		Me.KryptonPanel.PerformLayout()
		CType(Me.picPasswordLogon, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.picUsername, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.picOU, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.picContactName, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.picDomain, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
	Friend WithEvents chkLocalMachine As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
	Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
	Friend WithEvents txtContactName As ComponentFactory.Krypton.Toolkit.KryptonTextBox
	Friend WithEvents picContactName As PictureBox
	Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
	Friend WithEvents txtDomain As ComponentFactory.Krypton.Toolkit.KryptonTextBox
	Friend WithEvents picDomain As PictureBox
	Friend WithEvents PictureBox1 As PictureBox
	Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
	Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
	Friend WithEvents picIcon As PictureBox
	Friend WithEvents ErrorProvider1 As ErrorProvider
	Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
	Friend WithEvents txtOU As ComponentFactory.Krypton.Toolkit.KryptonTextBox
	Friend WithEvents picOU As PictureBox
	Friend WithEvents opt2012 As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
	Friend WithEvents opt2008 As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
	Friend WithEvents picPasswordLogon As PictureBox
	Friend WithEvents txtPasswordLogon As ComponentFactory.Krypton.Toolkit.KryptonTextBox
	Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
	Friend WithEvents picUsername As PictureBox
	Friend WithEvents txtUsername As ComponentFactory.Krypton.Toolkit.KryptonTextBox
	Friend WithEvents KryptonLabel8 As ComponentFactory.Krypton.Toolkit.KryptonLabel
End Class
