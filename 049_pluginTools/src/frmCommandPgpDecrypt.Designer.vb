<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandPgpDecrypt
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
        Me.KryptonLabel13 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtPassword = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picPassword = New System.Windows.Forms.PictureBox()
        Me.cmdGetKeyIds = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmbKeyID = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel8 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picKeyID = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdBrowseSecretKeyfile = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtSecetKeyFile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picSecretKeyFile = New System.Windows.Forms.PictureBox()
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
        CType(Me.cmbKeyID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picKeyID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSecretKeyFile, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel13)
        Me.KryptonPanel.Controls.Add(Me.txtPassword)
        Me.KryptonPanel.Controls.Add(Me.picPassword)
        Me.KryptonPanel.Controls.Add(Me.cmdGetKeyIds)
        Me.KryptonPanel.Controls.Add(Me.cmbKeyID)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel8)
        Me.KryptonPanel.Controls.Add(Me.picKeyID)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel5)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseSecretKeyfile)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel3)
        Me.KryptonPanel.Controls.Add(Me.txtSecetKeyFile)
        Me.KryptonPanel.Controls.Add(Me.picSecretKeyFile)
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
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.GridBackgroundSheet
        Me.KryptonPanel.Size = New System.Drawing.Size(472, 320)
        Me.KryptonPanel.TabIndex = 2
        '
        'KryptonLabel13
        '
        Me.KryptonLabel13.Location = New System.Drawing.Point(31, 196)
        Me.KryptonLabel13.Name = "KryptonLabel13"
        Me.KryptonLabel13.Size = New System.Drawing.Size(68, 20)
        Me.KryptonLabel13.TabIndex = 168
        Me.KryptonLabel13.Values.Text = "Password :"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(36, 218)
        Me.txtPassword.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtPassword.Size = New System.Drawing.Size(231, 23)
        Me.txtPassword.TabIndex = 6
        Me.txtPassword.UseSystemPasswordChar = True
        '
        'picPassword
        '
        Me.picPassword.BackColor = System.Drawing.Color.Transparent
        Me.picPassword.Image = My.Resources.Resources.pin_blue
        Me.picPassword.Location = New System.Drawing.Point(14, 220)
        Me.picPassword.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPassword.Name = "picPassword"
        Me.picPassword.Size = New System.Drawing.Size(16, 16)
        Me.picPassword.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPassword.TabIndex = 167
        Me.picPassword.TabStop = False
        '
        'cmdGetKeyIds
        '
        Me.cmdGetKeyIds.AutoSize = True
        Me.cmdGetKeyIds.Location = New System.Drawing.Point(435, 384)
        Me.cmdGetKeyIds.Name = "cmdGetKeyIds"
        Me.cmdGetKeyIds.Size = New System.Drawing.Size(25, 24)
        Me.cmdGetKeyIds.TabIndex = 150
        Me.cmdGetKeyIds.Values.Image = My.Resources.Resources.refresh
        Me.cmdGetKeyIds.Values.Text = ""
        Me.cmdGetKeyIds.Visible = False
        '
        'cmbKeyID
        '
        Me.cmbKeyID.DropDownWidth = 167
        Me.cmbKeyID.Location = New System.Drawing.Point(36, 387)
        Me.cmbKeyID.Name = "cmbKeyID"
        Me.cmbKeyID.Size = New System.Drawing.Size(393, 21)
        Me.cmbKeyID.TabIndex = 147
        Me.cmbKeyID.Visible = False
        '
        'KryptonLabel8
        '
        Me.KryptonLabel8.Location = New System.Drawing.Point(31, 365)
        Me.KryptonLabel8.Name = "KryptonLabel8"
        Me.KryptonLabel8.Size = New System.Drawing.Size(77, 20)
        Me.KryptonLabel8.TabIndex = 149
        Me.KryptonLabel8.Values.Text = "Use Key-ID :"
        Me.KryptonLabel8.Visible = False
        '
        'picKeyID
        '
        Me.picKeyID.BackColor = System.Drawing.Color.Transparent
        Me.picKeyID.Image = My.Resources.Resources.pin_blue
        Me.picKeyID.Location = New System.Drawing.Point(14, 389)
        Me.picKeyID.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picKeyID.Name = "picKeyID"
        Me.picKeyID.Size = New System.Drawing.Size(16, 16)
        Me.picKeyID.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picKeyID.TabIndex = 148
        Me.picKeyID.TabStop = False
        Me.picKeyID.Visible = False
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.TitlePanel
        Me.KryptonLabel5.Location = New System.Drawing.Point(31, 110)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(236, 29)
        Me.KryptonLabel5.TabIndex = 137
        Me.KryptonLabel5.Values.Text = "Decryption Configuration"
        '
        'cmdBrowseSecretKeyfile
        '
        Me.cmdBrowseSecretKeyfile.AutoSize = True
        Me.cmdBrowseSecretKeyfile.Location = New System.Drawing.Point(435, 163)
        Me.cmdBrowseSecretKeyfile.Name = "cmdBrowseSecretKeyfile"
        Me.cmdBrowseSecretKeyfile.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseSecretKeyfile.TabIndex = 5
        Me.cmdBrowseSecretKeyfile.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseSecretKeyfile.Values.Text = ""
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(31, 145)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(97, 20)
        Me.KryptonLabel3.TabIndex = 132
        Me.KryptonLabel3.Values.Text = "Private-key file :"
        '
        'txtSecetKeyFile
        '
        Me.txtSecetKeyFile.Location = New System.Drawing.Point(36, 167)
        Me.txtSecetKeyFile.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtSecetKeyFile.Name = "txtSecetKeyFile"
        Me.txtSecetKeyFile.Size = New System.Drawing.Size(393, 23)
        Me.txtSecetKeyFile.TabIndex = 4
        '
        'picSecretKeyFile
        '
        Me.picSecretKeyFile.BackColor = System.Drawing.Color.Transparent
        Me.picSecretKeyFile.Image = My.Resources.Resources.pin_blue
        Me.picSecretKeyFile.Location = New System.Drawing.Point(14, 169)
        Me.picSecretKeyFile.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSecretKeyFile.Name = "picSecretKeyFile"
        Me.picSecretKeyFile.Size = New System.Drawing.Size(16, 16)
        Me.picSecretKeyFile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSecretKeyFile.TabIndex = 131
        Me.picSecretKeyFile.TabStop = False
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
        Me.KryptonLabel1.Size = New System.Drawing.Size(94, 20)
        Me.KryptonLabel1.TabIndex = 124
        Me.KryptonLabel1.Values.Text = "File to decrypt :"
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
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.document_text_lock1
        Me.PictureBox1.Location = New System.Drawing.Point(48, 276)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 120
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Right Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(349, 283)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 8
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right) _
            Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(48, 283)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(294, 25)
        Me.cmdOk.TabIndex = 7
        Me.cmdOk.Values.Text = "&Ok"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = My.Resources.Resources.document_text_lock
        Me.picIcon.Location = New System.Drawing.Point(12, 276)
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
        Me.KryptonLinkLabel1.Location = New System.Drawing.Point(144, 254)
        Me.KryptonLinkLabel1.Name = "KryptonLinkLabel1"
        Me.KryptonLinkLabel1.Size = New System.Drawing.Size(185, 20)
        Me.KryptonLinkLabel1.TabIndex = 170
        Me.KryptonLinkLabel1.Values.Text = "(This plugin uses Bouncy Castle)"
        '
        'frmCommandPgpDecrypt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(472, 320)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandPgpDecrypt"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PgpDecrypt Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.picPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbKeyID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picKeyID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSecretKeyFile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOutputfile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDatafile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents cmdGetKeyIds As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmbKeyID As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel8 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picKeyID As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmdBrowseSecretKeyfile As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtSecetKeyFile As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picSecretKeyFile As System.Windows.Forms.PictureBox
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
    Friend WithEvents KryptonLabel13 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtPassword As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picPassword As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLinkLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
End Class
