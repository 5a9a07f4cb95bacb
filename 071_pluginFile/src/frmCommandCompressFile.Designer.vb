<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandCompressFile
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
        Me.picTempDir = New System.Windows.Forms.PictureBox()
        Me.txtTempdir = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdBrowseTempdir = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.panelPreserve = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.optFullPath = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optRelativePath = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.picVolumeSpanning = New System.Windows.Forms.PictureBox()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.cmbVolumeSpanning = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmbCompression = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblCompression = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picSource = New System.Windows.Forms.PictureBox()
        Me.cmbEncryption = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.txtSource = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.lblEncryption = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblSource = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkIncludeSubdir = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmdBrowseSource = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.chkStoreFullPath = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.picDestination = New System.Windows.Forms.PictureBox()
        Me.lblPassword = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtDestination = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtPassword = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picPassword = New System.Windows.Forms.PictureBox()
        Me.cmdBrowseDestination = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.chkRemoveSource = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.FolderBrowserDialog = New System.Windows.Forms.FolderBrowserDialog()
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.picTempDir, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.panelPreserve, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelPreserve.SuspendLayout()
        CType(Me.picVolumeSpanning, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbVolumeSpanning, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbCompression, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbEncryption, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDestination, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.picTempDir)
        Me.KryptonPanel.Controls.Add(Me.txtTempdir)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel3)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseTempdir)
        Me.KryptonPanel.Controls.Add(Me.panelPreserve)
        Me.KryptonPanel.Controls.Add(Me.picVolumeSpanning)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Controls.Add(Me.cmbVolumeSpanning)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.cmbCompression)
        Me.KryptonPanel.Controls.Add(Me.PictureBox1)
        Me.KryptonPanel.Controls.Add(Me.lblCompression)
        Me.KryptonPanel.Controls.Add(Me.picSource)
        Me.KryptonPanel.Controls.Add(Me.cmbEncryption)
        Me.KryptonPanel.Controls.Add(Me.txtSource)
        Me.KryptonPanel.Controls.Add(Me.lblEncryption)
        Me.KryptonPanel.Controls.Add(Me.lblSource)
        Me.KryptonPanel.Controls.Add(Me.chkIncludeSubdir)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseSource)
        Me.KryptonPanel.Controls.Add(Me.chkStoreFullPath)
        Me.KryptonPanel.Controls.Add(Me.picDestination)
        Me.KryptonPanel.Controls.Add(Me.lblPassword)
        Me.KryptonPanel.Controls.Add(Me.txtDestination)
        Me.KryptonPanel.Controls.Add(Me.txtPassword)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonPanel.Controls.Add(Me.picPassword)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseDestination)
        Me.KryptonPanel.Controls.Add(Me.chkRemoveSource)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.KryptonPanel.Size = New System.Drawing.Size(412, 360)
        Me.KryptonPanel.TabIndex = 0
        '
        'picTempDir
        '
        Me.picTempDir.BackColor = System.Drawing.Color.Transparent
        Me.picTempDir.Image = My.Resources.Resources.pin_blue
        Me.picTempDir.Location = New System.Drawing.Point(7, 286)
        Me.picTempDir.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picTempDir.Name = "picTempDir"
        Me.picTempDir.Size = New System.Drawing.Size(16, 16)
        Me.picTempDir.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTempDir.TabIndex = 129
        Me.picTempDir.TabStop = False
        '
        'txtTempdir
        '
        Me.txtTempdir.Location = New System.Drawing.Point(29, 284)
        Me.txtTempdir.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtTempdir.Name = "txtTempdir"
        Me.txtTempdir.Size = New System.Drawing.Size(340, 23)
        Me.txtTempdir.TabIndex = 15
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(24, 262)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(173, 20)
        Me.KryptonLabel3.TabIndex = 130
        Me.KryptonLabel3.Values.Text = "Tempfile Directory (optional) :"
        '
        'cmdBrowseTempdir
        '
        Me.cmdBrowseTempdir.AutoSize = True
        Me.cmdBrowseTempdir.Location = New System.Drawing.Point(375, 280)
        Me.cmdBrowseTempdir.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseTempdir.Name = "cmdBrowseTempdir"
        Me.cmdBrowseTempdir.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseTempdir.TabIndex = 16
        Me.cmdBrowseTempdir.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseTempdir.Values.Text = ""
        '
        'panelPreserve
        '
        Me.panelPreserve.Controls.Add(Me.optFullPath)
        Me.panelPreserve.Controls.Add(Me.optRelativePath)
        Me.panelPreserve.Enabled = False
        Me.panelPreserve.Location = New System.Drawing.Point(236, 56)
        Me.panelPreserve.Name = "panelPreserve"
        Me.panelPreserve.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.panelPreserve.Size = New System.Drawing.Size(133, 61)
        Me.panelPreserve.TabIndex = 126
        '
        'optFullPath
        '
        Me.optFullPath.Checked = True
        Me.optFullPath.Location = New System.Drawing.Point(10, 3)
        Me.optFullPath.Name = "optFullPath"
        Me.optFullPath.Size = New System.Drawing.Size(69, 20)
        Me.optFullPath.TabIndex = 7
        Me.optFullPath.Values.Text = "Full Path"
        '
        'optRelativePath
        '
        Me.optRelativePath.Location = New System.Drawing.Point(10, 29)
        Me.optRelativePath.Name = "optRelativePath"
        Me.optRelativePath.Size = New System.Drawing.Size(93, 20)
        Me.optRelativePath.TabIndex = 8
        Me.optRelativePath.Values.Text = "Relative Path"
        '
        'picVolumeSpanning
        '
        Me.picVolumeSpanning.BackColor = System.Drawing.Color.Transparent
        Me.picVolumeSpanning.Image = My.Resources.Resources.pin_blue
        Me.picVolumeSpanning.Location = New System.Drawing.Point(7, 237)
        Me.picVolumeSpanning.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picVolumeSpanning.Name = "picVolumeSpanning"
        Me.picVolumeSpanning.Size = New System.Drawing.Size(16, 16)
        Me.picVolumeSpanning.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picVolumeSpanning.TabIndex = 123
        Me.picVolumeSpanning.TabStop = False
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = My.Resources.Resources.il_CompressFile
        Me.picIcon.Location = New System.Drawing.Point(13, 316)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 97
        Me.picIcon.TabStop = False
        '
        'cmbVolumeSpanning
        '
        Me.cmbVolumeSpanning.DropDownWidth = 79
        Me.cmbVolumeSpanning.Items.AddRange(New Object() {"None", "1M", "4M", "10M", "25M", "32M", "50M", "100M", "250M", "650M", "700M"})
        Me.cmbVolumeSpanning.Location = New System.Drawing.Point(29, 235)
        Me.cmbVolumeSpanning.Name = "cmbVolumeSpanning"
        Me.cmbVolumeSpanning.Size = New System.Drawing.Size(201, 21)
        Me.cmbVolumeSpanning.TabIndex = 14
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(49, 323)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(234, 25)
        Me.cmdOk.TabIndex = 17
        Me.cmdOk.Values.Text = "&Ok"
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(24, 214)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(90, 20)
        Me.KryptonLabel1.TabIndex = 122
        Me.KryptonLabel1.Values.Text = "Multi Volume :"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(289, 323)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 18
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmbCompression
        '
        Me.cmbCompression.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCompression.DropDownWidth = 79
        Me.cmbCompression.Items.AddRange(New Object() {"None", "Low", "Medium", "High"})
        Me.cmbCompression.Location = New System.Drawing.Point(321, 187)
        Me.cmbCompression.Name = "cmbCompression"
        Me.cmbCompression.Size = New System.Drawing.Size(79, 21)
        Me.cmbCompression.TabIndex = 13
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.is_CompressFile
        Me.PictureBox1.Location = New System.Drawing.Point(49, 316)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 100
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'lblCompression
        '
        Me.lblCompression.Location = New System.Drawing.Point(316, 166)
        Me.lblCompression.Name = "lblCompression"
        Me.lblCompression.Size = New System.Drawing.Size(88, 20)
        Me.lblCompression.TabIndex = 120
        Me.lblCompression.Values.Text = "Compression :"
        '
        'picSource
        '
        Me.picSource.BackColor = System.Drawing.Color.Transparent
        Me.picSource.Image = My.Resources.Resources.pin_blue
        Me.picSource.Location = New System.Drawing.Point(7, 34)
        Me.picSource.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSource.Name = "picSource"
        Me.picSource.Size = New System.Drawing.Size(16, 16)
        Me.picSource.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSource.TabIndex = 102
        Me.picSource.TabStop = False
        '
        'cmbEncryption
        '
        Me.cmbEncryption.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEncryption.DropDownWidth = 79
        Me.cmbEncryption.Items.AddRange(New Object() {"None", "Standard", "AES128", "AES192", "AES256"})
        Me.cmbEncryption.Location = New System.Drawing.Point(236, 187)
        Me.cmbEncryption.Name = "cmbEncryption"
        Me.cmbEncryption.Size = New System.Drawing.Size(79, 21)
        Me.cmbEncryption.TabIndex = 12
        '
        'txtSource
        '
        Me.txtSource.Location = New System.Drawing.Point(29, 32)
        Me.txtSource.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtSource.Name = "txtSource"
        Me.txtSource.Size = New System.Drawing.Size(340, 23)
        Me.txtSource.TabIndex = 2
        '
        'lblEncryption
        '
        Me.lblEncryption.Location = New System.Drawing.Point(231, 166)
        Me.lblEncryption.Name = "lblEncryption"
        Me.lblEncryption.Size = New System.Drawing.Size(74, 20)
        Me.lblEncryption.TabIndex = 118
        Me.lblEncryption.Values.Text = "Encryption :"
        '
        'lblSource
        '
        Me.lblSource.Location = New System.Drawing.Point(25, 10)
        Me.lblSource.Name = "lblSource"
        Me.lblSource.Size = New System.Drawing.Size(144, 20)
        Me.lblSource.TabIndex = 104
        Me.lblSource.Values.Text = "Source File or Directory :"
        '
        'chkIncludeSubdir
        '
        Me.chkIncludeSubdir.Location = New System.Drawing.Point(29, 84)
        Me.chkIncludeSubdir.Name = "chkIncludeSubdir"
        Me.chkIncludeSubdir.Size = New System.Drawing.Size(145, 20)
        Me.chkIncludeSubdir.TabIndex = 5
        Me.chkIncludeSubdir.Values.Text = "Include Subdirectories"
        '
        'cmdBrowseSource
        '
        Me.cmdBrowseSource.AutoSize = True
        Me.cmdBrowseSource.Location = New System.Drawing.Point(375, 28)
        Me.cmdBrowseSource.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseSource.Name = "cmdBrowseSource"
        Me.cmdBrowseSource.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseSource.TabIndex = 3
        Me.cmdBrowseSource.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseSource.Values.Text = ""
        '
        'chkStoreFullPath
        '
        Me.chkStoreFullPath.Location = New System.Drawing.Point(143, 58)
        Me.chkStoreFullPath.Name = "chkStoreFullPath"
        Me.chkStoreFullPath.Size = New System.Drawing.Size(97, 20)
        Me.chkStoreFullPath.TabIndex = 6
        Me.chkStoreFullPath.Values.Text = "Preserve Path"
        '
        'picDestination
        '
        Me.picDestination.BackColor = System.Drawing.Color.Transparent
        Me.picDestination.Image = My.Resources.Resources.pin_blue
        Me.picDestination.Location = New System.Drawing.Point(7, 143)
        Me.picDestination.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDestination.Name = "picDestination"
        Me.picDestination.Size = New System.Drawing.Size(16, 16)
        Me.picDestination.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDestination.TabIndex = 106
        Me.picDestination.TabStop = False
        '
        'lblPassword
        '
        Me.lblPassword.Location = New System.Drawing.Point(25, 166)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(124, 20)
        Me.lblPassword.TabIndex = 114
        Me.lblPassword.Values.Text = "Password (optional) :"
        '
        'txtDestination
        '
        Me.txtDestination.Location = New System.Drawing.Point(29, 141)
        Me.txtDestination.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtDestination.Name = "txtDestination"
        Me.txtDestination.Size = New System.Drawing.Size(340, 23)
        Me.txtDestination.TabIndex = 9
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(29, 188)
        Me.txtPassword.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtPassword.Size = New System.Drawing.Size(201, 23)
        Me.txtPassword.TabIndex = 11
        Me.txtPassword.UseSystemPasswordChar = True
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(24, 119)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(101, 20)
        Me.KryptonLabel2.TabIndex = 108
        Me.KryptonLabel2.Values.Text = "Destination File :"
        '
        'picPassword
        '
        Me.picPassword.BackColor = System.Drawing.Color.Transparent
        Me.picPassword.Image = My.Resources.Resources.pin_blue
        Me.picPassword.Location = New System.Drawing.Point(7, 190)
        Me.picPassword.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPassword.Name = "picPassword"
        Me.picPassword.Size = New System.Drawing.Size(16, 16)
        Me.picPassword.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPassword.TabIndex = 112
        Me.picPassword.TabStop = False
        '
        'cmdBrowseDestination
        '
        Me.cmdBrowseDestination.AutoSize = True
        Me.cmdBrowseDestination.Location = New System.Drawing.Point(375, 137)
        Me.cmdBrowseDestination.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseDestination.Name = "cmdBrowseDestination"
        Me.cmdBrowseDestination.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseDestination.TabIndex = 10
        Me.cmdBrowseDestination.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseDestination.Values.Text = ""
        '
        'chkRemoveSource
        '
        Me.chkRemoveSource.Location = New System.Drawing.Point(29, 58)
        Me.chkRemoveSource.Name = "chkRemoveSource"
        Me.chkRemoveSource.Size = New System.Drawing.Size(108, 20)
        Me.chkRemoveSource.TabIndex = 4
        Me.chkRemoveSource.Values.Text = "Remove Source"
        '
        'OpenFileDialog
        '
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'SaveFileDialog1
        '
        '
        'frmCommandCompressFile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(412, 360)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandCompressFile"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CompressFile Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.picTempDir, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.panelPreserve, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelPreserve.ResumeLayout(False)
        Me.panelPreserve.PerformLayout()
        CType(Me.picVolumeSpanning, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbVolumeSpanning, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbCompression, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbEncryption, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDestination, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Public Sub New()
        InitializeComponent()
    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents cmdBrowseDestination As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtDestination As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picDestination As System.Windows.Forms.PictureBox
    Friend WithEvents cmdBrowseSource As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents lblSource As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtSource As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picSource As System.Windows.Forms.PictureBox
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents chkRemoveSource As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents lblPassword As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtPassword As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picPassword As System.Windows.Forms.PictureBox
    Friend WithEvents chkStoreFullPath As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkIncludeSubdir As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents FolderBrowserDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents cmbEncryption As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents lblEncryption As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmbCompression As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents lblCompression As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picVolumeSpanning As System.Windows.Forms.PictureBox
    Friend WithEvents cmbVolumeSpanning As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents panelPreserve As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents optFullPath As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optRelativePath As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents picTempDir As System.Windows.Forms.PictureBox
    Friend WithEvents txtTempdir As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmdBrowseTempdir As ComponentFactory.Krypton.Toolkit.KryptonButton
End Class
