<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogin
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLogin))
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.chkValidateLogon = New System.Windows.Forms.CheckBox()
        Me.chkAdminLogon = New System.Windows.Forms.CheckBox()
        Me.cmdNetworkConnect = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picRemote = New System.Windows.Forms.PictureBox()
        Me.headerStatus = New ComponentFactory.Krypton.Toolkit.KryptonHeader()
        Me.picLibLocked = New System.Windows.Forms.PictureBox()
        Me.picLocked = New System.Windows.Forms.PictureBox()
        Me.picLibUnlocked = New System.Windows.Forms.PictureBox()
        Me.txtUsername = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonButton1 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.txtPassword = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.lblPassword = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblLogin = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.tmrFade = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.picRemote, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLibLocked, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLocked, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLibUnlocked, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.chkValidateLogon)
        Me.KryptonPanel.Controls.Add(Me.chkAdminLogon)
        Me.KryptonPanel.Controls.Add(Me.cmdNetworkConnect)
        Me.KryptonPanel.Controls.Add(Me.picRemote)
        Me.KryptonPanel.Controls.Add(Me.headerStatus)
        Me.KryptonPanel.Controls.Add(Me.picLibLocked)
        Me.KryptonPanel.Controls.Add(Me.picLocked)
        Me.KryptonPanel.Controls.Add(Me.picLibUnlocked)
        Me.KryptonPanel.Controls.Add(Me.txtUsername)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonPanel.Controls.Add(Me.KryptonButton1)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.txtPassword)
        Me.KryptonPanel.Controls.Add(Me.lblPassword)
        Me.KryptonPanel.Controls.Add(Me.lblLogin)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = CType(19, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.KryptonPanel.Size = New System.Drawing.Size(369, 239)
        Me.KryptonPanel.StateCommon.Color1 = System.Drawing.Color.White
        Me.KryptonPanel.StateCommon.Image = CType(resources.GetObject("KryptonPanel.StateCommon.Image"), System.Drawing.Image)
        Me.KryptonPanel.TabIndex = 0
        '
        'chkValidateLogon
        '
        Me.chkValidateLogon.AutoSize = True
        Me.chkValidateLogon.Location = New System.Drawing.Point(104, 145)
        Me.chkValidateLogon.Name = "chkValidateLogon"
        Me.chkValidateLogon.Size = New System.Drawing.Size(85, 17)
        Me.chkValidateLogon.TabIndex = 17
        Me.chkValidateLogon.Text = "AdminLogon"
        Me.chkValidateLogon.UseVisualStyleBackColor = True
        Me.chkValidateLogon.Visible = False
        '
        'chkAdminLogon
        '
        Me.chkAdminLogon.AutoSize = True
        Me.chkAdminLogon.Location = New System.Drawing.Point(13, 145)
        Me.chkAdminLogon.Name = "chkAdminLogon"
        Me.chkAdminLogon.Size = New System.Drawing.Size(85, 17)
        Me.chkAdminLogon.TabIndex = 16
        Me.chkAdminLogon.Text = "AdminLogon"
        Me.chkAdminLogon.UseVisualStyleBackColor = True
        Me.chkAdminLogon.Visible = False
        '
        'cmdNetworkConnect
        '
        Me.cmdNetworkConnect.Location = New System.Drawing.Point(331, 10)
        Me.cmdNetworkConnect.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
        Me.cmdNetworkConnect.Name = "cmdNetworkConnect"
        Me.cmdNetworkConnect.Size = New System.Drawing.Size(26, 22)
        Me.cmdNetworkConnect.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.cmdNetworkConnect, "Connect to remote server")
        Me.cmdNetworkConnect.Values.Image = CType(resources.GetObject("cmdNetworkConnect.Values.Image"), System.Drawing.Image)
        Me.cmdNetworkConnect.Values.Text = ""
        Me.cmdNetworkConnect.Visible = False
        '
        'picRemote
        '
        Me.picRemote.Image = CType(resources.GetObject("picRemote.Image"), System.Drawing.Image)
        Me.picRemote.Location = New System.Drawing.Point(280, -196)
        Me.picRemote.Name = "picRemote"
        Me.picRemote.Size = New System.Drawing.Size(371, 212)
        Me.picRemote.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRemote.TabIndex = 14
        Me.picRemote.TabStop = False
        Me.picRemote.Visible = False
        '
        'headerStatus
        '
        Me.headerStatus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.headerStatus.HeaderStyle = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.headerStatus.Location = New System.Drawing.Point(0, 214)
        Me.headerStatus.Name = "headerStatus"
        Me.headerStatus.Size = New System.Drawing.Size(369, 25)
        Me.headerStatus.StateCommon.Back.Color1 = System.Drawing.Color.Silver
        Me.headerStatus.StateCommon.Back.Color2 = System.Drawing.Color.Silver
        Me.headerStatus.StateCommon.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top
        Me.headerStatus.StateCommon.Content.ShortText.Color1 = System.Drawing.Color.DimGray
        Me.headerStatus.StateCommon.Content.ShortText.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.headerStatus.TabIndex = 13
        Me.headerStatus.Values.Description = ""
        Me.headerStatus.Values.Heading = "Enter username and password..."
        Me.headerStatus.Values.Image = CType(resources.GetObject("headerStatus.Values.Image"), System.Drawing.Image)
        '
        'picLibLocked
        '
        Me.picLibLocked.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picLibLocked.BackColor = System.Drawing.Color.White
        Me.picLibLocked.Image = CType(resources.GetObject("picLibLocked.Image"), System.Drawing.Image)
        Me.picLibLocked.Location = New System.Drawing.Point(144, -112)
        Me.picLibLocked.Name = "picLibLocked"
        Me.picLibLocked.Size = New System.Drawing.Size(128, 128)
        Me.picLibLocked.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picLibLocked.TabIndex = 12
        Me.picLibLocked.TabStop = False
        Me.picLibLocked.Visible = False
        '
        'picLocked
        '
        Me.picLocked.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picLocked.BackColor = System.Drawing.Color.White
        Me.picLocked.Image = CType(resources.GetObject("picLocked.Image"), System.Drawing.Image)
        Me.picLocked.Location = New System.Drawing.Point(229, 22)
        Me.picLocked.Name = "picLocked"
        Me.picLocked.Size = New System.Drawing.Size(128, 128)
        Me.picLocked.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picLocked.TabIndex = 1
        Me.picLocked.TabStop = False
        '
        'picLibUnlocked
        '
        Me.picLibUnlocked.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picLibUnlocked.BackColor = System.Drawing.Color.White
        Me.picLibUnlocked.Image = CType(resources.GetObject("picLibUnlocked.Image"), System.Drawing.Image)
        Me.picLibUnlocked.Location = New System.Drawing.Point(10, -112)
        Me.picLibUnlocked.Name = "picLibUnlocked"
        Me.picLibUnlocked.Size = New System.Drawing.Size(128, 128)
        Me.picLibUnlocked.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picLibUnlocked.TabIndex = 11
        Me.picLibUnlocked.TabStop = False
        Me.picLibUnlocked.Visible = False
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(47, 70)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(163, 24)
        Me.txtUsername.StateCommon.Content.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUsername.TabIndex = 0
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.LabelStyle = CType(10, ComponentFactory.Krypton.Toolkit.LabelStyle)
        Me.KryptonLabel2.Location = New System.Drawing.Point(41, 41)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(71, 26)
        Me.KryptonLabel2.TabIndex = 2
        Me.KryptonLabel2.Values.Text = "Username"
        '
        'KryptonButton1
        '
        Me.KryptonButton1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.KryptonButton1.Location = New System.Drawing.Point(252, 168)
        Me.KryptonButton1.Name = "KryptonButton1"
        Me.KryptonButton1.Size = New System.Drawing.Size(105, 34)
        Me.KryptonButton1.StateCommon.Content.Image.ImageH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.KryptonButton1.StateCommon.Content.Padding = New System.Windows.Forms.Padding(10, -1, -1, -1)
        Me.KryptonButton1.TabIndex = 3
        Me.KryptonButton1.Values.Image = CType(resources.GetObject("KryptonButton1.Values.Image"), System.Drawing.Image)
        Me.KryptonButton1.Values.Text = "&Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(12, 168)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(234, 34)
        Me.cmdOk.StateCommon.Content.Image.ImageH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.cmdOk.StateCommon.Content.Padding = New System.Windows.Forms.Padding(10, -1, -1, -1)
        Me.cmdOk.TabIndex = 2
        Me.cmdOk.Values.Image = CType(resources.GetObject("cmdOk.Values.Image"), System.Drawing.Image)
        Me.cmdOk.Values.Text = "&Login"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(47, 126)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(163, 24)
        Me.txtPassword.StateCommon.Content.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold)
        Me.txtPassword.TabIndex = 1
        '
        'lblPassword
        '
        Me.lblPassword.LabelStyle = CType(10, ComponentFactory.Krypton.Toolkit.LabelStyle)
        Me.lblPassword.Location = New System.Drawing.Point(41, 97)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(68, 26)
        Me.lblPassword.TabIndex = 4
        Me.lblPassword.Values.Text = "Password"
        '
        'lblLogin
        '
        Me.lblLogin.LabelStyle = CType(3, ComponentFactory.Krypton.Toolkit.LabelStyle)
        Me.lblLogin.Location = New System.Drawing.Point(12, 12)
        Me.lblLogin.Name = "lblLogin"
        Me.lblLogin.Size = New System.Drawing.Size(121, 29)
        Me.lblLogin.TabIndex = 0
        Me.lblLogin.Values.Text = "Please Login"
        '
        'tmrFade
        '
        Me.tmrFade.Interval = 10
        '
        'frmLogin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.KryptonButton1
        Me.ClientSize = New System.Drawing.Size(369, 239)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmLogin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Login"
        Me.TopMost = True
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.picRemote, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLibLocked, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLocked, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLibUnlocked, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents KryptonButton1 As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents txtPassword As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents lblPassword As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtUsername As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picLocked As System.Windows.Forms.PictureBox
    Friend WithEvents lblLogin As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picLibUnlocked As System.Windows.Forms.PictureBox
    Friend WithEvents tmrFade As System.Windows.Forms.Timer
    Friend WithEvents picLibLocked As System.Windows.Forms.PictureBox
    Friend WithEvents headerStatus As ComponentFactory.Krypton.Toolkit.KryptonHeader
    Friend WithEvents picRemote As PictureBox
    Friend WithEvents cmdNetworkConnect As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents chkAdminLogon As CheckBox
    Friend WithEvents chkValidateLogon As CheckBox
End Class
