<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandBackupConfig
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommandBackupConfig))
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.optAllDaemons = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optThisDaemon = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.chkResetPool = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkIncludePool = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkResetSystem = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkIncludeSystem = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.picIconSmall = New System.Windows.Forms.PictureBox()
        Me.chkCleanAllLog = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkIncludeLogging = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.txtDirectory = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picDirectory = New System.Windows.Forms.PictureBox()
        Me.lblDirectory = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdBrowseDirectory = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.picIconSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDirectory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.optAllDaemons)
        Me.KryptonPanel.Controls.Add(Me.optThisDaemon)
        Me.KryptonPanel.Controls.Add(Me.chkResetPool)
        Me.KryptonPanel.Controls.Add(Me.chkIncludePool)
        Me.KryptonPanel.Controls.Add(Me.chkResetSystem)
        Me.KryptonPanel.Controls.Add(Me.chkIncludeSystem)
        Me.KryptonPanel.Controls.Add(Me.picIconSmall)
        Me.KryptonPanel.Controls.Add(Me.chkCleanAllLog)
        Me.KryptonPanel.Controls.Add(Me.chkIncludeLogging)
        Me.KryptonPanel.Controls.Add(Me.txtDirectory)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.picDirectory)
        Me.KryptonPanel.Controls.Add(Me.lblDirectory)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseDirectory)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.KryptonPanel.Size = New System.Drawing.Size(414, 229)
        Me.KryptonPanel.TabIndex = 0
        '
        'optAllDaemons
        '
        Me.optAllDaemons.Checked = true
        Me.optAllDaemons.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.optAllDaemons.Location = New System.Drawing.Point(141, 12)
        Me.optAllDaemons.Name = "optAllDaemons"
        Me.optAllDaemons.Size = New System.Drawing.Size(98, 26)
        Me.optAllDaemons.TabIndex = 1
        Me.optAllDaemons.Values.Text = "All Daemons"
        '
        'optThisDaemon
        '
        Me.optThisDaemon.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.optThisDaemon.Location = New System.Drawing.Point(35, 12)
        Me.optThisDaemon.Name = "optThisDaemon"
        Me.optThisDaemon.Size = New System.Drawing.Size(100, 26)
        Me.optThisDaemon.TabIndex = 0
        Me.optThisDaemon.Values.Text = "This Daemon"
        '
        'chkResetPool
        '
        Me.chkResetPool.Location = New System.Drawing.Point(192, 148)
        Me.chkResetPool.Name = "chkResetPool"
        Me.chkResetPool.Size = New System.Drawing.Size(126, 20)
        Me.chkResetPool.TabIndex = 9
        Me.chkResetPool.Values.Text = "Reset Pool Logfiles"
        '
        'chkIncludePool
        '
        Me.chkIncludePool.Location = New System.Drawing.Point(35, 148)
        Me.chkIncludePool.Name = "chkIncludePool"
        Me.chkIncludePool.Size = New System.Drawing.Size(136, 20)
        Me.chkIncludePool.TabIndex = 8
        Me.chkIncludePool.Values.Text = "Include Pool Logfiles"
        '
        'chkResetSystem
        '
        Me.chkResetSystem.Location = New System.Drawing.Point(192, 122)
        Me.chkResetSystem.Name = "chkResetSystem"
        Me.chkResetSystem.Size = New System.Drawing.Size(141, 20)
        Me.chkResetSystem.TabIndex = 7
        Me.chkResetSystem.Values.Text = "Reset System Logfiles"
        '
        'chkIncludeSystem
        '
        Me.chkIncludeSystem.Location = New System.Drawing.Point(35, 122)
        Me.chkIncludeSystem.Name = "chkIncludeSystem"
        Me.chkIncludeSystem.Size = New System.Drawing.Size(151, 20)
        Me.chkIncludeSystem.TabIndex = 6
        Me.chkIncludeSystem.Values.Text = "Include System Logfiles"
        '
        'picIconSmall
        '
        Me.picIconSmall.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIconSmall.BackColor = System.Drawing.Color.Transparent
        Me.picIconSmall.Image = CType(resources.GetObject("picIconSmall.Image"),System.Drawing.Image)
        Me.picIconSmall.Location = New System.Drawing.Point(50, 185)
        Me.picIconSmall.Name = "picIconSmall"
        Me.picIconSmall.Size = New System.Drawing.Size(16, 16)
        Me.picIconSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIconSmall.TabIndex = 85
        Me.picIconSmall.TabStop = false
        Me.picIconSmall.Visible = false
        '
        'chkCleanAllLog
        '
        Me.chkCleanAllLog.Location = New System.Drawing.Point(192, 94)
        Me.chkCleanAllLog.Name = "chkCleanAllLog"
        Me.chkCleanAllLog.Size = New System.Drawing.Size(91, 20)
        Me.chkCleanAllLog.TabIndex = 5
        Me.chkCleanAllLog.Values.Text = "Reset All.log"
        '
        'chkIncludeLogging
        '
        Me.chkIncludeLogging.Location = New System.Drawing.Point(35, 94)
        Me.chkIncludeLogging.Name = "chkIncludeLogging"
        Me.chkIncludeLogging.Size = New System.Drawing.Size(104, 20)
        Me.chkIncludeLogging.TabIndex = 4
        Me.chkIncludeLogging.Values.Text = "Include All.Log"
        '
        'txtDirectory
        '
        Me.txtDirectory.Location = New System.Drawing.Point(35, 68)
        Me.txtDirectory.Name = "txtDirectory"
        Me.txtDirectory.Size = New System.Drawing.Size(336, 20)
        Me.txtDirectory.TabIndex = 2
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = CType(resources.GetObject("picIcon.Image"),System.Drawing.Image)
        Me.picIcon.Location = New System.Drawing.Point(12, 185)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 108
        Me.picIcon.TabStop = false
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(50, 192)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(235, 25)
        Me.cmdOk.TabIndex = 10
        Me.cmdOk.Values.Text = "&Ok"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(291, 192)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 11
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'picDirectory
        '
        Me.picDirectory.BackColor = System.Drawing.Color.Transparent
        Me.picDirectory.Image = My.Resources.Resources.pin_blue
        Me.picDirectory.Location = New System.Drawing.Point(13, 70)
        Me.picDirectory.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDirectory.Name = "picDirectory"
        Me.picDirectory.Size = New System.Drawing.Size(16, 16)
        Me.picDirectory.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDirectory.TabIndex = 111
        Me.picDirectory.TabStop = false
        '
        'lblDirectory
        '
        Me.lblDirectory.Location = New System.Drawing.Point(30, 46)
        Me.lblDirectory.Name = "lblDirectory"
        Me.lblDirectory.Size = New System.Drawing.Size(108, 20)
        Me.lblDirectory.TabIndex = 112
        Me.lblDirectory.Values.Text = "Backup directory :"
        '
        'cmdBrowseDirectory
        '
        Me.cmdBrowseDirectory.AutoSize = true
        Me.cmdBrowseDirectory.Location = New System.Drawing.Point(377, 64)
        Me.cmdBrowseDirectory.Name = "cmdBrowseDirectory"
        Me.cmdBrowseDirectory.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseDirectory.TabIndex = 3
        Me.cmdBrowseDirectory.Values.Image = CType(resources.GetObject("cmdBrowseDirectory.Values.Image"),System.Drawing.Image)
        Me.cmdBrowseDirectory.Values.Text = ""
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandBackupConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(414, 229)
        Me.ControlBox = false
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandBackupConfig"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Properties: BackupConfig"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(false)
        Me.KryptonPanel.PerformLayout
        CType(Me.picIconSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDirectory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picDirectory As System.Windows.Forms.PictureBox
    Friend WithEvents lblDirectory As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmdBrowseDirectory As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents txtDirectory As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents chkCleanAllLog As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkIncludeLogging As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents picIconSmall As System.Windows.Forms.PictureBox
    Friend WithEvents chkResetSystem As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkIncludeSystem As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkResetPool As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkIncludePool As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents optAllDaemons As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optThisDaemon As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
End Class
