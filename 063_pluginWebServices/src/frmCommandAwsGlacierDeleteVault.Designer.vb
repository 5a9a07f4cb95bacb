<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandAwsGlacierDeleteVault
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtSecretKey = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picSecretKey = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtAccessKey = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picAccesskey = New System.Windows.Forms.PictureBox()
        Me.cmbRegionEndpoint = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picRegionEndpoint = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtVault = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picVault = New System.Windows.Forms.PictureBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.picSecretKey, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAccesskey, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbRegionEndpoint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRegionEndpoint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVault, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(30, 108)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(72, 20)
        Me.KryptonLabel4.TabIndex = 274
        Me.KryptonLabel4.Values.Text = "Secret key :"
        '
        'txtSecretKey
        '
        Me.txtSecretKey.Location = New System.Drawing.Point(34, 130)
        Me.txtSecretKey.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtSecretKey.Name = "txtSecretKey"
        Me.txtSecretKey.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtSecretKey.Size = New System.Drawing.Size(386, 20)
        Me.txtSecretKey.TabIndex = 2
        Me.txtSecretKey.UseSystemPasswordChar = True
        '
        'picSecretKey
        '
        Me.picSecretKey.BackColor = System.Drawing.Color.Transparent
        Me.picSecretKey.Image = Global.pluginWebServices.My.Resources.Resources.pin_blue
        Me.picSecretKey.Location = New System.Drawing.Point(12, 132)
        Me.picSecretKey.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSecretKey.Name = "picSecretKey"
        Me.picSecretKey.Size = New System.Drawing.Size(16, 16)
        Me.picSecretKey.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSecretKey.TabIndex = 273
        Me.picSecretKey.TabStop = False
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(30, 60)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(75, 20)
        Me.KryptonLabel3.TabIndex = 272
        Me.KryptonLabel3.Values.Text = "Access key :"
        '
        'txtAccessKey
        '
        Me.txtAccessKey.Location = New System.Drawing.Point(34, 82)
        Me.txtAccessKey.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtAccessKey.Name = "txtAccessKey"
        Me.txtAccessKey.Size = New System.Drawing.Size(386, 20)
        Me.txtAccessKey.TabIndex = 1
        '
        'picAccesskey
        '
        Me.picAccesskey.BackColor = System.Drawing.Color.Transparent
        Me.picAccesskey.Image = Global.pluginWebServices.My.Resources.Resources.pin_blue
        Me.picAccesskey.Location = New System.Drawing.Point(12, 84)
        Me.picAccesskey.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picAccesskey.Name = "picAccesskey"
        Me.picAccesskey.Size = New System.Drawing.Size(16, 16)
        Me.picAccesskey.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picAccesskey.TabIndex = 271
        Me.picAccesskey.TabStop = False
        '
        'cmbRegionEndpoint
        '
        Me.cmbRegionEndpoint.DropDownWidth = 386
        Me.cmbRegionEndpoint.Location = New System.Drawing.Point(34, 33)
        Me.cmbRegionEndpoint.Name = "cmbRegionEndpoint"
        Me.cmbRegionEndpoint.Size = New System.Drawing.Size(386, 21)
        Me.cmbRegionEndpoint.TabIndex = 0
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(30, 12)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(108, 20)
        Me.KryptonLabel2.TabIndex = 270
        Me.KryptonLabel2.Values.Text = "Region endpoint :"
        '
        'picRegionEndpoint
        '
        Me.picRegionEndpoint.BackColor = System.Drawing.Color.Transparent
        Me.picRegionEndpoint.Image = Global.pluginWebServices.My.Resources.Resources.pin_blue
        Me.picRegionEndpoint.Location = New System.Drawing.Point(12, 36)
        Me.picRegionEndpoint.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picRegionEndpoint.Name = "picRegionEndpoint"
        Me.picRegionEndpoint.Size = New System.Drawing.Size(16, 16)
        Me.picRegionEndpoint.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRegionEndpoint.TabIndex = 269
        Me.picRegionEndpoint.TabStop = False
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(30, 156)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(78, 20)
        Me.KryptonLabel1.TabIndex = 268
        Me.KryptonLabel1.Values.Text = "Vault name :"
        '
        'txtVault
        '
        Me.txtVault.Location = New System.Drawing.Point(34, 178)
        Me.txtVault.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtVault.Name = "txtVault"
        Me.txtVault.Size = New System.Drawing.Size(386, 20)
        Me.txtVault.TabIndex = 3
        '
        'picVault
        '
        Me.picVault.BackColor = System.Drawing.Color.Transparent
        Me.picVault.Image = Global.pluginWebServices.My.Resources.Resources.pin_blue
        Me.picVault.Location = New System.Drawing.Point(12, 180)
        Me.picVault.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picVault.Name = "picVault"
        Me.picVault.Size = New System.Drawing.Size(16, 16)
        Me.picVault.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picVault.TabIndex = 267
        Me.picVault.TabStop = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(309, 221)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 5
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(48, 221)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(254, 25)
        Me.cmdOk.TabIndex = 4
        Me.cmdOk.Values.Text = "&Ok"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = Global.pluginWebServices.My.Resources.Resources.cloud_snowflake_delete1
        Me.picIcon.Location = New System.Drawing.Point(12, 214)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 265
        Me.picIcon.TabStop = False
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandAwsGlacierDeleteVault
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(432, 258)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonLabel4)
        Me.Controls.Add(Me.txtSecretKey)
        Me.Controls.Add(Me.picSecretKey)
        Me.Controls.Add(Me.KryptonLabel3)
        Me.Controls.Add(Me.txtAccessKey)
        Me.Controls.Add(Me.picAccesskey)
        Me.Controls.Add(Me.cmbRegionEndpoint)
        Me.Controls.Add(Me.KryptonLabel2)
        Me.Controls.Add(Me.picRegionEndpoint)
        Me.Controls.Add(Me.KryptonLabel1)
        Me.Controls.Add(Me.txtVault)
        Me.Controls.Add(Me.picVault)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.picIcon)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandAwsGlacierDeleteVault"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AwsGlacierDeleteVault Properties"
        CType(Me.picSecretKey, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAccesskey, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbRegionEndpoint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRegionEndpoint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVault, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtSecretKey As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picSecretKey As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtAccessKey As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picAccesskey As System.Windows.Forms.PictureBox
    Friend WithEvents cmbRegionEndpoint As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picRegionEndpoint As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtVault As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picVault As System.Windows.Forms.PictureBox
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
End Class
