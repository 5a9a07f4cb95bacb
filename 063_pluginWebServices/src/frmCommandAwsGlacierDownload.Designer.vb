<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandAwsGlacierDownload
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommandAwsGlacierDownload))
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtSecretKey = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtAccessKey = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.cmbRegionEndpoint = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtVault = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtArchiveID = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdBrowseFile = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtFilename = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picFilename = New System.Windows.Forms.PictureBox()
        Me.picSecretKey = New System.Windows.Forms.PictureBox()
        Me.picAccesskey = New System.Windows.Forms.PictureBox()
        Me.picRegionEndpoint = New System.Windows.Forms.PictureBox()
        Me.picVault = New System.Windows.Forms.PictureBox()
        Me.picArchiveID = New System.Windows.Forms.PictureBox()
        Me.picIconSmall = New System.Windows.Forms.PictureBox()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        CType(Me.cmbRegionEndpoint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFilename, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSecretKey, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAccesskey, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRegionEndpoint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVault, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picArchiveID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIconSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(30, 251)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(72, 20)
        Me.KryptonLabel4.TabIndex = 230
        Me.KryptonLabel4.Values.Text = "Secret key :"
        '
        'txtSecretKey
        '
        Me.txtSecretKey.Location = New System.Drawing.Point(34, 273)
        Me.txtSecretKey.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtSecretKey.Name = "txtSecretKey"
        Me.txtSecretKey.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtSecretKey.Size = New System.Drawing.Size(386, 20)
        Me.txtSecretKey.TabIndex = 6
        Me.txtSecretKey.UseSystemPasswordChar = True
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(30, 203)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(75, 20)
        Me.KryptonLabel3.TabIndex = 228
        Me.KryptonLabel3.Values.Text = "Access key :"
        '
        'txtAccessKey
        '
        Me.txtAccessKey.Location = New System.Drawing.Point(34, 225)
        Me.txtAccessKey.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtAccessKey.Name = "txtAccessKey"
        Me.txtAccessKey.Size = New System.Drawing.Size(386, 20)
        Me.txtAccessKey.TabIndex = 5
        '
        'cmbRegionEndpoint
        '
        Me.cmbRegionEndpoint.DropDownWidth = 386
        Me.cmbRegionEndpoint.Location = New System.Drawing.Point(34, 176)
        Me.cmbRegionEndpoint.Name = "cmbRegionEndpoint"
        Me.cmbRegionEndpoint.Size = New System.Drawing.Size(386, 21)
        Me.cmbRegionEndpoint.TabIndex = 4
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(30, 155)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(108, 20)
        Me.KryptonLabel2.TabIndex = 226
        Me.KryptonLabel2.Values.Text = "Region endpoint :"
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(30, 107)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(78, 20)
        Me.KryptonLabel1.TabIndex = 224
        Me.KryptonLabel1.Values.Text = "Vault name :"
        '
        'txtVault
        '
        Me.txtVault.Location = New System.Drawing.Point(34, 129)
        Me.txtVault.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtVault.Name = "txtVault"
        Me.txtVault.Size = New System.Drawing.Size(386, 20)
        Me.txtVault.TabIndex = 3
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.Location = New System.Drawing.Point(30, 11)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(69, 20)
        Me.KryptonLabel6.TabIndex = 222
        Me.KryptonLabel6.Values.Text = "ArchiveID :"
        '
        'txtArchiveID
        '
        Me.txtArchiveID.Location = New System.Drawing.Point(34, 33)
        Me.txtArchiveID.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtArchiveID.Name = "txtArchiveID"
        Me.txtArchiveID.Size = New System.Drawing.Size(386, 20)
        Me.txtArchiveID.TabIndex = 0
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(309, 524)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 8
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(48, 524)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(254, 25)
        Me.cmdOk.TabIndex = 7
        Me.cmdOk.Values.Text = "&Ok"
        '
        'cmdBrowseFile
        '
        Me.cmdBrowseFile.AutoSize = True
        Me.cmdBrowseFile.Location = New System.Drawing.Point(395, 77)
        Me.cmdBrowseFile.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseFile.Name = "cmdBrowseFile"
        Me.cmdBrowseFile.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseFile.TabIndex = 2
        Me.cmdBrowseFile.Values.Image = My.Resources.Resources.folder_document
        Me.cmdBrowseFile.Values.Text = ""
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(30, 59)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(106, 20)
        Me.KryptonLabel5.TabIndex = 237
        Me.KryptonLabel5.Values.Text = "Output filename :"
        '
        'txtFilename
        '
        Me.txtFilename.Location = New System.Drawing.Point(34, 81)
        Me.txtFilename.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtFilename.Name = "txtFilename"
        Me.txtFilename.Size = New System.Drawing.Size(355, 20)
        Me.txtFilename.TabIndex = 1
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.AlternatePanel
        Me.KryptonLabel7.Location = New System.Drawing.Point(34, 308)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(397, 198)
        Me.KryptonLabel7.TabIndex = 238
        Me.KryptonLabel7.Values.Text = resources.GetString("KryptonLabel7.Values.Text")
        '
        'picFilename
        '
        Me.picFilename.BackColor = System.Drawing.Color.Transparent
        Me.picFilename.Image = My.Resources.Resources.pin_blue
        Me.picFilename.Location = New System.Drawing.Point(12, 83)
        Me.picFilename.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picFilename.Name = "picFilename"
        Me.picFilename.Size = New System.Drawing.Size(16, 16)
        Me.picFilename.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFilename.TabIndex = 236
        Me.picFilename.TabStop = False
        '
        'picSecretKey
        '
        Me.picSecretKey.BackColor = System.Drawing.Color.Transparent
        Me.picSecretKey.Image = My.Resources.Resources.pin_blue
        Me.picSecretKey.Location = New System.Drawing.Point(12, 275)
        Me.picSecretKey.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSecretKey.Name = "picSecretKey"
        Me.picSecretKey.Size = New System.Drawing.Size(16, 16)
        Me.picSecretKey.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSecretKey.TabIndex = 229
        Me.picSecretKey.TabStop = False
        '
        'picAccesskey
        '
        Me.picAccesskey.BackColor = System.Drawing.Color.Transparent
        Me.picAccesskey.Image = My.Resources.Resources.pin_blue
        Me.picAccesskey.Location = New System.Drawing.Point(12, 227)
        Me.picAccesskey.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picAccesskey.Name = "picAccesskey"
        Me.picAccesskey.Size = New System.Drawing.Size(16, 16)
        Me.picAccesskey.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picAccesskey.TabIndex = 227
        Me.picAccesskey.TabStop = False
        '
        'picRegionEndpoint
        '
        Me.picRegionEndpoint.BackColor = System.Drawing.Color.Transparent
        Me.picRegionEndpoint.Image = My.Resources.Resources.pin_blue
        Me.picRegionEndpoint.Location = New System.Drawing.Point(12, 179)
        Me.picRegionEndpoint.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picRegionEndpoint.Name = "picRegionEndpoint"
        Me.picRegionEndpoint.Size = New System.Drawing.Size(16, 16)
        Me.picRegionEndpoint.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRegionEndpoint.TabIndex = 225
        Me.picRegionEndpoint.TabStop = False
        '
        'picVault
        '
        Me.picVault.BackColor = System.Drawing.Color.Transparent
        Me.picVault.Image = My.Resources.Resources.pin_blue
        Me.picVault.Location = New System.Drawing.Point(12, 131)
        Me.picVault.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picVault.Name = "picVault"
        Me.picVault.Size = New System.Drawing.Size(16, 16)
        Me.picVault.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picVault.TabIndex = 223
        Me.picVault.TabStop = False
        '
        'picArchiveID
        '
        Me.picArchiveID.BackColor = System.Drawing.Color.Transparent
        Me.picArchiveID.Image = My.Resources.Resources.pin_blue
        Me.picArchiveID.Location = New System.Drawing.Point(12, 35)
        Me.picArchiveID.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picArchiveID.Name = "picArchiveID"
        Me.picArchiveID.Size = New System.Drawing.Size(16, 16)
        Me.picArchiveID.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picArchiveID.TabIndex = 221
        Me.picArchiveID.TabStop = False
        '
        'picIconSmall
        '
        Me.picIconSmall.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIconSmall.BackColor = System.Drawing.Color.Transparent
        Me.picIconSmall.Image = My.Resources.Resources.cloud_snowflake_down1
        Me.picIconSmall.Location = New System.Drawing.Point(48, 517)
        Me.picIconSmall.Name = "picIconSmall"
        Me.picIconSmall.Size = New System.Drawing.Size(16, 16)
        Me.picIconSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIconSmall.TabIndex = 220
        Me.picIconSmall.TabStop = False
        Me.picIconSmall.Visible = False
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = My.Resources.Resources.cloud_snowflake_down
        Me.picIcon.Location = New System.Drawing.Point(12, 517)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 219
        Me.picIcon.TabStop = False
        '
        'frmCommandAwsGlacierDownload
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(432, 561)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonLabel7)
        Me.Controls.Add(Me.cmdBrowseFile)
        Me.Controls.Add(Me.KryptonLabel5)
        Me.Controls.Add(Me.txtFilename)
        Me.Controls.Add(Me.picFilename)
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
        Me.Controls.Add(Me.KryptonLabel6)
        Me.Controls.Add(Me.txtArchiveID)
        Me.Controls.Add(Me.picArchiveID)
        Me.Controls.Add(Me.picIconSmall)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.picIcon)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandAwsGlacierDownload"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AwsGlacierDownload Properties"
        CType(Me.cmbRegionEndpoint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFilename, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSecretKey, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAccesskey, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRegionEndpoint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVault, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picArchiveID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIconSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtArchiveID As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picArchiveID As System.Windows.Forms.PictureBox
    Friend WithEvents picIconSmall As System.Windows.Forms.PictureBox
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents cmdBrowseFile As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtFilename As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picFilename As System.Windows.Forms.PictureBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
End Class
