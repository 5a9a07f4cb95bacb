<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmCommandTFTPdownload
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.cmdBrowseLocalFile = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.txtLocalFile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picLocalFile = New System.Windows.Forms.PictureBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.txtRemoteFile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picTFTPserver = New System.Windows.Forms.PictureBox()
        Me.picRemoteFile = New System.Windows.Forms.PictureBox()
        Me.txtTFTPserver = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel8 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtTimeout = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picTimeout = New System.Windows.Forms.PictureBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLocalFile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTFTPserver, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRemoteFile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTimeout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseLocalFile)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel3)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Controls.Add(Me.txtLocalFile)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.picLocalFile)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel.Controls.Add(Me.PictureBox1)
        Me.KryptonPanel.Controls.Add(Me.txtRemoteFile)
        Me.KryptonPanel.Controls.Add(Me.picTFTPserver)
        Me.KryptonPanel.Controls.Add(Me.picRemoteFile)
        Me.KryptonPanel.Controls.Add(Me.txtTFTPserver)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel8)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel6)
        Me.KryptonPanel.Controls.Add(Me.txtTimeout)
        Me.KryptonPanel.Controls.Add(Me.picTimeout)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.KryptonPanel.Size = New System.Drawing.Size(411, 206)
        Me.KryptonPanel.TabIndex = 0
        '
        'cmdBrowseLocalFile
        '
        Me.cmdBrowseLocalFile.AutoSize = True
        Me.cmdBrowseLocalFile.Location = New System.Drawing.Point(374, 126)
        Me.cmdBrowseLocalFile.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseLocalFile.Name = "cmdBrowseLocalFile"
        Me.cmdBrowseLocalFile.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseLocalFile.TabIndex = 5
        Me.cmdBrowseLocalFile.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseLocalFile.Values.Text = ""
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(27, 108)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(64, 20)
        Me.KryptonLabel3.TabIndex = 171
        Me.KryptonLabel3.Values.Text = "Local file :"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = My.Resources.Resources.il_TFTPdownload
        Me.picIcon.Location = New System.Drawing.Point(12, 162)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 155
        Me.picIcon.TabStop = False
        '
        'txtLocalFile
        '
        Me.txtLocalFile.Location = New System.Drawing.Point(31, 130)
        Me.txtLocalFile.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtLocalFile.Name = "txtLocalFile"
        Me.txtLocalFile.Size = New System.Drawing.Size(337, 20)
        Me.txtLocalFile.TabIndex = 4
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(48, 169)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(234, 25)
        Me.cmdOk.TabIndex = 6
        Me.cmdOk.Values.Text = "&Ok"
        '
        'picLocalFile
        '
        Me.picLocalFile.BackColor = System.Drawing.Color.Transparent
        Me.picLocalFile.Image = My.Resources.Resources.pin_blue
        Me.picLocalFile.Location = New System.Drawing.Point(9, 132)
        Me.picLocalFile.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picLocalFile.Name = "picLocalFile"
        Me.picLocalFile.Size = New System.Drawing.Size(16, 16)
        Me.picLocalFile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picLocalFile.TabIndex = 170
        Me.picLocalFile.TabStop = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(288, 169)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 7
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(27, 60)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(79, 20)
        Me.KryptonLabel1.TabIndex = 168
        Me.KryptonLabel1.Values.Text = "Remote file :"
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.is_TFTPdownload
        Me.PictureBox1.Location = New System.Drawing.Point(50, 162)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 156
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'txtRemoteFile
        '
        Me.txtRemoteFile.Location = New System.Drawing.Point(31, 82)
        Me.txtRemoteFile.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtRemoteFile.Name = "txtRemoteFile"
        Me.txtRemoteFile.Size = New System.Drawing.Size(368, 20)
        Me.txtRemoteFile.TabIndex = 3
        '
        'picTFTPserver
        '
        Me.picTFTPserver.BackColor = System.Drawing.Color.Transparent
        Me.picTFTPserver.Image = My.Resources.Resources.pin_blue
        Me.picTFTPserver.Location = New System.Drawing.Point(9, 36)
        Me.picTFTPserver.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picTFTPserver.Name = "picTFTPserver"
        Me.picTFTPserver.Size = New System.Drawing.Size(16, 16)
        Me.picTFTPserver.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTFTPserver.TabIndex = 160
        Me.picTFTPserver.TabStop = False
        '
        'picRemoteFile
        '
        Me.picRemoteFile.BackColor = System.Drawing.Color.Transparent
        Me.picRemoteFile.Image = My.Resources.Resources.pin_blue
        Me.picRemoteFile.Location = New System.Drawing.Point(9, 84)
        Me.picRemoteFile.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picRemoteFile.Name = "picRemoteFile"
        Me.picRemoteFile.Size = New System.Drawing.Size(16, 16)
        Me.picRemoteFile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRemoteFile.TabIndex = 167
        Me.picRemoteFile.TabStop = False
        '
        'txtTFTPserver
        '
        Me.txtTFTPserver.Location = New System.Drawing.Point(31, 34)
        Me.txtTFTPserver.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtTFTPserver.Name = "txtTFTPserver"
        Me.txtTFTPserver.Size = New System.Drawing.Size(233, 20)
        Me.txtTFTPserver.TabIndex = 1
        '
        'KryptonLabel8
        '
        Me.KryptonLabel8.Location = New System.Drawing.Point(368, 34)
        Me.KryptonLabel8.Name = "KryptonLabel8"
        Me.KryptonLabel8.Size = New System.Drawing.Size(31, 20)
        Me.KryptonLabel8.TabIndex = 165
        Me.KryptonLabel8.Values.Text = "sec."
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(27, 12)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(79, 20)
        Me.KryptonLabel2.TabIndex = 161
        Me.KryptonLabel2.Values.Text = "TFTP server :"
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.Location = New System.Drawing.Point(295, 12)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(62, 20)
        Me.KryptonLabel6.TabIndex = 164
        Me.KryptonLabel6.Values.Text = "Timeout :"
        '
        'txtTimeout
        '
        Me.txtTimeout.Location = New System.Drawing.Point(299, 34)
        Me.txtTimeout.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtTimeout.Name = "txtTimeout"
        Me.txtTimeout.Size = New System.Drawing.Size(66, 20)
        Me.txtTimeout.TabIndex = 2
        Me.txtTimeout.Text = "30"
        Me.txtTimeout.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'picTimeout
        '
        Me.picTimeout.BackColor = System.Drawing.Color.Transparent
        Me.picTimeout.Image = My.Resources.Resources.pin_blue
        Me.picTimeout.Location = New System.Drawing.Point(277, 36)
        Me.picTimeout.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picTimeout.Name = "picTimeout"
        Me.picTimeout.Size = New System.Drawing.Size(16, 16)
        Me.picTimeout.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTimeout.TabIndex = 163
        Me.picTimeout.TabStop = False
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandTFTPdownload
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(411, 206)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandTFTPdownload"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TFTPdownload Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLocalFile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTFTPserver, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRemoteFile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTimeout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Public Sub New()
        InitializeComponent()
    End Sub
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picIcon As PictureBox
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtTFTPserver As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picTFTPserver As PictureBox
    Friend WithEvents KryptonLabel8 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picTimeout As PictureBox
    Friend WithEvents txtTimeout As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtLocalFile As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picLocalFile As PictureBox
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtRemoteFile As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picRemoteFile As PictureBox
    Friend WithEvents cmdBrowseLocalFile As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
End Class
