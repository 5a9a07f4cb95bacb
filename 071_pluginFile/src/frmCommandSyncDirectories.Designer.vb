<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandSyncDirectories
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
        Me.chkUseCRC = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkDeleteEmptyDir = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.chkContinueOnError = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.chkKeepNewerFiles = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.chkForce = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.chkDeleteSurplus = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.picMasterDirectory = New System.Windows.Forms.PictureBox()
        Me.chkIncludeHidden = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.txtMasterDirectory = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.chkIncludeSubdir = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdBrowseDestination = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdBrowseSource = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picSlaveDirectory = New System.Windows.Forms.PictureBox()
        Me.txtSlaveDirectory = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMasterDirectory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSlaveDirectory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.chkUseCRC)
        Me.KryptonPanel.Controls.Add(Me.chkDeleteEmptyDir)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Controls.Add(Me.chkContinueOnError)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.chkKeepNewerFiles)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.chkForce)
        Me.KryptonPanel.Controls.Add(Me.PictureBox1)
        Me.KryptonPanel.Controls.Add(Me.chkDeleteSurplus)
        Me.KryptonPanel.Controls.Add(Me.picMasterDirectory)
        Me.KryptonPanel.Controls.Add(Me.chkIncludeHidden)
        Me.KryptonPanel.Controls.Add(Me.txtMasterDirectory)
        Me.KryptonPanel.Controls.Add(Me.chkIncludeSubdir)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseDestination)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseSource)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonPanel.Controls.Add(Me.picSlaveDirectory)
        Me.KryptonPanel.Controls.Add(Me.txtSlaveDirectory)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = CType(19, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.KryptonPanel.Size = New System.Drawing.Size(412, 263)
        Me.KryptonPanel.TabIndex = 0
        '
        'chkUseCRC
        '
        Me.chkUseCRC.Location = New System.Drawing.Point(180, 188)
        Me.chkUseCRC.Name = "chkUseCRC"
        Me.chkUseCRC.Size = New System.Drawing.Size(83, 20)
        Me.chkUseCRC.TabIndex = 12
        Me.chkUseCRC.Values.Text = "Use CRC32"
        '
        'chkDeleteEmptyDir
        '
        Me.chkDeleteEmptyDir.Location = New System.Drawing.Point(180, 136)
        Me.chkDeleteEmptyDir.Name = "chkDeleteEmptyDir"
        Me.chkDeleteEmptyDir.Size = New System.Drawing.Size(158, 20)
        Me.chkDeleteEmptyDir.TabIndex = 10
        Me.chkDeleteEmptyDir.Values.Text = "Delete Empty Directories"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = My.Resources.Resources.il_SyncDirectories
        Me.picIcon.Location = New System.Drawing.Point(12, 219)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 111
        Me.picIcon.TabStop = False
        '
        'chkContinueOnError
        '
        Me.chkContinueOnError.Location = New System.Drawing.Point(180, 162)
        Me.chkContinueOnError.Name = "chkContinueOnError"
        Me.chkContinueOnError.Size = New System.Drawing.Size(122, 20)
        Me.chkContinueOnError.TabIndex = 11
        Me.chkContinueOnError.Values.Text = "Continue On Error"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(48, 226)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(235, 25)
        Me.cmdOk.TabIndex = 13
        Me.cmdOk.Values.Text = "&Ok"
        '
        'chkKeepNewerFiles
        '
        Me.chkKeepNewerFiles.Location = New System.Drawing.Point(29, 188)
        Me.chkKeepNewerFiles.Name = "chkKeepNewerFiles"
        Me.chkKeepNewerFiles.Size = New System.Drawing.Size(117, 20)
        Me.chkKeepNewerFiles.TabIndex = 9
        Me.chkKeepNewerFiles.Values.Text = "Keep Newer Files"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(289, 226)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 14
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'chkForce
        '
        Me.chkForce.Location = New System.Drawing.Point(29, 162)
        Me.chkForce.Name = "chkForce"
        Me.chkForce.Size = New System.Drawing.Size(144, 20)
        Me.chkForce.TabIndex = 8
        Me.chkForce.Values.Text = "Force Synchronization"
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.is_SyncDirectories
        Me.PictureBox1.Location = New System.Drawing.Point(48, 219)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 112
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'chkDeleteSurplus
        '
        Me.chkDeleteSurplus.Location = New System.Drawing.Point(29, 136)
        Me.chkDeleteSurplus.Name = "chkDeleteSurplus"
        Me.chkDeleteSurplus.Size = New System.Drawing.Size(130, 20)
        Me.chkDeleteSurplus.TabIndex = 7
        Me.chkDeleteSurplus.Values.Text = "Delete Surplus Files"
        '
        'picMasterDirectory
        '
        Me.picMasterDirectory.BackColor = System.Drawing.Color.Transparent
        Me.picMasterDirectory.Image = My.Resources.Resources.pin_blue
        Me.picMasterDirectory.Location = New System.Drawing.Point(7, 34)
        Me.picMasterDirectory.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picMasterDirectory.Name = "picMasterDirectory"
        Me.picMasterDirectory.Size = New System.Drawing.Size(16, 16)
        Me.picMasterDirectory.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMasterDirectory.TabIndex = 113
        Me.picMasterDirectory.TabStop = False
        '
        'chkIncludeHidden
        '
        Me.chkIncludeHidden.Location = New System.Drawing.Point(180, 58)
        Me.chkIncludeHidden.Name = "chkIncludeHidden"
        Me.chkIncludeHidden.Size = New System.Drawing.Size(134, 20)
        Me.chkIncludeHidden.TabIndex = 4
        Me.chkIncludeHidden.Values.Text = "Include Hidden Files"
        '
        'txtMasterDirectory
        '
        Me.txtMasterDirectory.Location = New System.Drawing.Point(29, 32)
        Me.txtMasterDirectory.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtMasterDirectory.Name = "txtMasterDirectory"
        Me.txtMasterDirectory.Size = New System.Drawing.Size(340, 20)
        Me.txtMasterDirectory.TabIndex = 2
        '
        'chkIncludeSubdir
        '
        Me.chkIncludeSubdir.Location = New System.Drawing.Point(29, 58)
        Me.chkIncludeSubdir.Name = "chkIncludeSubdir"
        Me.chkIncludeSubdir.Size = New System.Drawing.Size(145, 20)
        Me.chkIncludeSubdir.TabIndex = 3
        Me.chkIncludeSubdir.Values.Text = "Include Subdirectories"
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(25, 10)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(106, 20)
        Me.KryptonLabel1.TabIndex = 115
        Me.KryptonLabel1.Values.Text = "Master directory :"
        '
        'cmdBrowseDestination
        '
        Me.cmdBrowseDestination.AutoSize = True
        Me.cmdBrowseDestination.Location = New System.Drawing.Point(375, 106)
        Me.cmdBrowseDestination.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseDestination.Name = "cmdBrowseDestination"
        Me.cmdBrowseDestination.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseDestination.TabIndex = 6
        Me.cmdBrowseDestination.Values.Image = My.Resources.Resources.open2_xp
        Me.cmdBrowseDestination.Values.Text = ""
        '
        'cmdBrowseSource
        '
        Me.cmdBrowseSource.AutoSize = True
        Me.cmdBrowseSource.Location = New System.Drawing.Point(375, 28)
        Me.cmdBrowseSource.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseSource.Name = "cmdBrowseSource"
        Me.cmdBrowseSource.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseSource.TabIndex = 116
        Me.cmdBrowseSource.Values.Image = My.Resources.Resources.open2_xp
        Me.cmdBrowseSource.Values.Text = ""
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(25, 88)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(97, 20)
        Me.KryptonLabel2.TabIndex = 119
        Me.KryptonLabel2.Values.Text = "Slave directory :"
        '
        'picSlaveDirectory
        '
        Me.picSlaveDirectory.BackColor = System.Drawing.Color.Transparent
        Me.picSlaveDirectory.Image = My.Resources.Resources.pin_blue
        Me.picSlaveDirectory.Location = New System.Drawing.Point(7, 112)
        Me.picSlaveDirectory.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSlaveDirectory.Name = "picSlaveDirectory"
        Me.picSlaveDirectory.Size = New System.Drawing.Size(16, 16)
        Me.picSlaveDirectory.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSlaveDirectory.TabIndex = 117
        Me.picSlaveDirectory.TabStop = False
        '
        'txtSlaveDirectory
        '
        Me.txtSlaveDirectory.Location = New System.Drawing.Point(29, 110)
        Me.txtSlaveDirectory.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtSlaveDirectory.Name = "txtSlaveDirectory"
        Me.txtSlaveDirectory.Size = New System.Drawing.Size(340, 20)
        Me.txtSlaveDirectory.TabIndex = 5
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandSyncDirectories
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(412, 263)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandSyncDirectories"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SyncDirectories Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMasterDirectory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSlaveDirectory, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents txtSlaveDirectory As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picSlaveDirectory As System.Windows.Forms.PictureBox
    Friend WithEvents cmdBrowseSource As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtMasterDirectory As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picMasterDirectory As System.Windows.Forms.PictureBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents chkIncludeHidden As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkIncludeSubdir As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkKeepNewerFiles As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkForce As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkDeleteSurplus As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkDeleteEmptyDir As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkContinueOnError As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkUseCRC As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
End Class
