<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandADmoveObject
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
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
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtParentPath = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picParentPath = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtPath = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picPath = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.picPasswordLogon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUsername, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picParentPath, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPath, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonPanel.Controls.Add(Me.txtParentPath)
        Me.KryptonPanel.Controls.Add(Me.picParentPath)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel.Controls.Add(Me.txtPath)
        Me.KryptonPanel.Controls.Add(Me.picPath)
        Me.KryptonPanel.Controls.Add(Me.PictureBox1)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = CType(19, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.KryptonPanel.Size = New System.Drawing.Size(461, 204)
        Me.KryptonPanel.TabIndex = 0
        '
        'picPasswordLogon
        '
        Me.picPasswordLogon.BackColor = System.Drawing.Color.Transparent
        Me.picPasswordLogon.Image = Global.pluginActiveDirectory.My.Resources.Resources.pin_blue
        Me.picPasswordLogon.Location = New System.Drawing.Point(179, 84)
        Me.picPasswordLogon.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPasswordLogon.Name = "picPasswordLogon"
        Me.picPasswordLogon.Size = New System.Drawing.Size(16, 16)
        Me.picPasswordLogon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPasswordLogon.TabIndex = 214
        Me.picPasswordLogon.TabStop = False
        '
        'txtPasswordLogon
        '
        Me.txtPasswordLogon.Location = New System.Drawing.Point(201, 82)
        Me.txtPasswordLogon.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtPasswordLogon.Name = "txtPasswordLogon"
        Me.txtPasswordLogon.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtPasswordLogon.Size = New System.Drawing.Size(137, 20)
        Me.txtPasswordLogon.TabIndex = 2
        Me.txtPasswordLogon.UseSystemPasswordChar = True
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(196, 60)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(124, 20)
        Me.KryptonLabel7.TabIndex = 215
        Me.KryptonLabel7.Values.Text = "Password (optional) :"
        '
        'picUsername
        '
        Me.picUsername.BackColor = System.Drawing.Color.Transparent
        Me.picUsername.Image = Global.pluginActiveDirectory.My.Resources.Resources.pin_blue
        Me.picUsername.Location = New System.Drawing.Point(10, 84)
        Me.picUsername.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picUsername.Name = "picUsername"
        Me.picUsername.Size = New System.Drawing.Size(16, 16)
        Me.picUsername.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picUsername.TabIndex = 212
        Me.picUsername.TabStop = False
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(32, 82)
        Me.txtUsername.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(137, 20)
        Me.txtUsername.TabIndex = 1
        '
        'KryptonLabel8
        '
        Me.KryptonLabel8.Location = New System.Drawing.Point(27, 60)
        Me.KryptonLabel8.Name = "KryptonLabel8"
        Me.KryptonLabel8.Size = New System.Drawing.Size(128, 20)
        Me.KryptonLabel8.TabIndex = 213
        Me.KryptonLabel8.Values.Text = "Username (optional) :"
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(27, 108)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(108, 20)
        Me.KryptonLabel2.TabIndex = 182
        Me.KryptonLabel2.Values.Text = "New parent path :"
        '
        'txtParentPath
        '
        Me.txtParentPath.Location = New System.Drawing.Point(32, 130)
        Me.txtParentPath.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtParentPath.Name = "txtParentPath"
        Me.txtParentPath.Size = New System.Drawing.Size(417, 20)
        Me.txtParentPath.TabIndex = 3
        '
        'picParentPath
        '
        Me.picParentPath.BackColor = System.Drawing.Color.Transparent
        Me.picParentPath.Image = Global.pluginActiveDirectory.My.Resources.Resources.pin_blue
        Me.picParentPath.Location = New System.Drawing.Point(10, 132)
        Me.picParentPath.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picParentPath.Name = "picParentPath"
        Me.picParentPath.Size = New System.Drawing.Size(16, 16)
        Me.picParentPath.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picParentPath.TabIndex = 181
        Me.picParentPath.TabStop = False
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(27, 12)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(168, 20)
        Me.KryptonLabel1.TabIndex = 179
        Me.KryptonLabel1.Values.Text = "Active Directory object path :"
        '
        'txtPath
        '
        Me.txtPath.Location = New System.Drawing.Point(32, 34)
        Me.txtPath.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtPath.Name = "txtPath"
        Me.txtPath.Size = New System.Drawing.Size(417, 20)
        Me.txtPath.TabIndex = 0
        '
        'picPath
        '
        Me.picPath.BackColor = System.Drawing.Color.Transparent
        Me.picPath.Image = Global.pluginActiveDirectory.My.Resources.Resources.pin_blue
        Me.picPath.Location = New System.Drawing.Point(10, 36)
        Me.picPath.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPath.Name = "picPath"
        Me.picPath.Size = New System.Drawing.Size(16, 16)
        Me.picPath.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPath.TabIndex = 178
        Me.picPath.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = Global.pluginActiveDirectory.My.Resources.Resources.users_right1
        Me.PictureBox1.Location = New System.Drawing.Point(50, 160)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 174
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(338, 167)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 5
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(49, 167)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(283, 25)
        Me.cmdOk.TabIndex = 4
        Me.cmdOk.Values.Text = "&Ok"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = Global.pluginActiveDirectory.My.Resources.Resources.users_right
        Me.picIcon.Location = New System.Drawing.Point(12, 160)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 173
        Me.picIcon.TabStop = False
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandADmoveObject
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(461, 204)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandADmoveObject"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ADmoveObject Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.picPasswordLogon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUsername, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picParentPath, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPath, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtParentPath As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picParentPath As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtPath As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picPath As System.Windows.Forms.PictureBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents picPasswordLogon As System.Windows.Forms.PictureBox
    Friend WithEvents txtPasswordLogon As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picUsername As System.Windows.Forms.PictureBox
    Friend WithEvents txtUsername As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel8 As ComponentFactory.Krypton.Toolkit.KryptonLabel

End Class
