<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandISSUU_upload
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
        Me.KryptonLabel9 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel8 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtTimeout = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picTimeout = New System.Windows.Forms.PictureBox()
        Me.chkRatingsAllowed = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmbAccess = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkDownloadable = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtDescription = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picDescription = New System.Windows.Forms.PictureBox()
        Me.chkCommentsAllowed = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtTitle = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picTitle = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtSecretKey = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picSecretKey = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtAPIkey = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picAPIkey = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtURL = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picURL = New System.Windows.Forms.PictureBox()
        Me.cmdBrowsePublication = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtPublication = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picPublication = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.picTimeout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbAccess, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDescription, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSecretKey, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAPIkey, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picURL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPublication, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel9)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel8)
        Me.KryptonPanel.Controls.Add(Me.txtTimeout)
        Me.KryptonPanel.Controls.Add(Me.picTimeout)
        Me.KryptonPanel.Controls.Add(Me.chkRatingsAllowed)
        Me.KryptonPanel.Controls.Add(Me.cmbAccess)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel7)
        Me.KryptonPanel.Controls.Add(Me.chkDownloadable)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel6)
        Me.KryptonPanel.Controls.Add(Me.txtDescription)
        Me.KryptonPanel.Controls.Add(Me.picDescription)
        Me.KryptonPanel.Controls.Add(Me.chkCommentsAllowed)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel5)
        Me.KryptonPanel.Controls.Add(Me.txtTitle)
        Me.KryptonPanel.Controls.Add(Me.picTitle)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel4)
        Me.KryptonPanel.Controls.Add(Me.txtSecretKey)
        Me.KryptonPanel.Controls.Add(Me.picSecretKey)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel3)
        Me.KryptonPanel.Controls.Add(Me.txtAPIkey)
        Me.KryptonPanel.Controls.Add(Me.picAPIkey)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonPanel.Controls.Add(Me.txtURL)
        Me.KryptonPanel.Controls.Add(Me.picURL)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowsePublication)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel.Controls.Add(Me.txtPublication)
        Me.KryptonPanel.Controls.Add(Me.picPublication)
        Me.KryptonPanel.Controls.Add(Me.PictureBox1)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.KryptonPanel.Size = New System.Drawing.Size(472, 400)
        Me.KryptonPanel.TabIndex = 8
        '
        'KryptonLabel9
        '
        Me.KryptonLabel9.Location = New System.Drawing.Point(436, 326)
        Me.KryptonLabel9.Name = "KryptonLabel9"
        Me.KryptonLabel9.Size = New System.Drawing.Size(31, 20)
        Me.KryptonLabel9.TabIndex = 156
        Me.KryptonLabel9.Values.Text = "sec."
        '
        'KryptonLabel8
        '
        Me.KryptonLabel8.Location = New System.Drawing.Point(252, 326)
        Me.KryptonLabel8.Name = "KryptonLabel8"
        Me.KryptonLabel8.Size = New System.Drawing.Size(62, 20)
        Me.KryptonLabel8.TabIndex = 155
        Me.KryptonLabel8.Values.Text = "Timeout :"
        '
        'txtTimeout
        '
        Me.txtTimeout.Location = New System.Drawing.Point(339, 326)
        Me.txtTimeout.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtTimeout.Name = "txtTimeout"
        Me.txtTimeout.Size = New System.Drawing.Size(96, 20)
        Me.txtTimeout.TabIndex = 11
        Me.txtTimeout.Text = "900"
        Me.txtTimeout.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'picTimeout
        '
        Me.picTimeout.BackColor = System.Drawing.Color.Transparent
        Me.picTimeout.Image = Global.pluginTools.My.Resources.Resources.pin_blue
        Me.picTimeout.Location = New System.Drawing.Point(317, 328)
        Me.picTimeout.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picTimeout.Name = "picTimeout"
        Me.picTimeout.Size = New System.Drawing.Size(16, 16)
        Me.picTimeout.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTimeout.TabIndex = 154
        Me.picTimeout.TabStop = False
        '
        'chkRatingsAllowed
        '
        Me.chkRatingsAllowed.Checked = True
        Me.chkRatingsAllowed.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRatingsAllowed.Location = New System.Drawing.Point(31, 326)
        Me.chkRatingsAllowed.Name = "chkRatingsAllowed"
        Me.chkRatingsAllowed.Size = New System.Drawing.Size(111, 20)
        Me.chkRatingsAllowed.TabIndex = 8
        Me.chkRatingsAllowed.Values.Text = "Ratings Allowed"
        '
        'cmbAccess
        '
        Me.cmbAccess.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAccess.DropDownWidth = 121
        Me.cmbAccess.Items.AddRange(New Object() {"public", "private"})
        Me.cmbAccess.Location = New System.Drawing.Point(339, 300)
        Me.cmbAccess.Name = "cmbAccess"
        Me.cmbAccess.Size = New System.Drawing.Size(121, 21)
        Me.cmbAccess.TabIndex = 10
        Me.cmbAccess.Text = "public"
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(283, 300)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(53, 20)
        Me.KryptonLabel7.TabIndex = 150
        Me.KryptonLabel7.Values.Text = "Access :"
        '
        'chkDownloadable
        '
        Me.chkDownloadable.Location = New System.Drawing.Point(167, 300)
        Me.chkDownloadable.Name = "chkDownloadable"
        Me.chkDownloadable.Size = New System.Drawing.Size(102, 20)
        Me.chkDownloadable.TabIndex = 9
        Me.chkDownloadable.Values.Text = "Downloadable"
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.Location = New System.Drawing.Point(26, 252)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(79, 20)
        Me.KryptonLabel6.TabIndex = 148
        Me.KryptonLabel6.Values.Text = "Description :"
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(31, 274)
        Me.txtDescription.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(429, 20)
        Me.txtDescription.TabIndex = 6
        '
        'picDescription
        '
        Me.picDescription.BackColor = System.Drawing.Color.Transparent
        Me.picDescription.Image = Global.pluginTools.My.Resources.Resources.pin_blue
        Me.picDescription.Location = New System.Drawing.Point(9, 276)
        Me.picDescription.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDescription.Name = "picDescription"
        Me.picDescription.Size = New System.Drawing.Size(16, 16)
        Me.picDescription.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDescription.TabIndex = 147
        Me.picDescription.TabStop = False
        '
        'chkCommentsAllowed
        '
        Me.chkCommentsAllowed.Checked = True
        Me.chkCommentsAllowed.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCommentsAllowed.Location = New System.Drawing.Point(31, 300)
        Me.chkCommentsAllowed.Name = "chkCommentsAllowed"
        Me.chkCommentsAllowed.Size = New System.Drawing.Size(130, 20)
        Me.chkCommentsAllowed.TabIndex = 7
        Me.chkCommentsAllowed.Values.Text = "Comments Allowed"
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(26, 204)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(40, 20)
        Me.KryptonLabel5.TabIndex = 144
        Me.KryptonLabel5.Values.Text = "Title :"
        '
        'txtTitle
        '
        Me.txtTitle.Location = New System.Drawing.Point(31, 226)
        Me.txtTitle.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(429, 20)
        Me.txtTitle.TabIndex = 5
        '
        'picTitle
        '
        Me.picTitle.BackColor = System.Drawing.Color.Transparent
        Me.picTitle.Image = Global.pluginTools.My.Resources.Resources.pin_blue
        Me.picTitle.Location = New System.Drawing.Point(9, 228)
        Me.picTitle.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picTitle.Name = "picTitle"
        Me.picTitle.Size = New System.Drawing.Size(16, 16)
        Me.picTitle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTitle.TabIndex = 143
        Me.picTitle.TabStop = False
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(26, 156)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(73, 20)
        Me.KryptonLabel4.TabIndex = 141
        Me.KryptonLabel4.Values.Text = "Secret Key :"
        '
        'txtSecretKey
        '
        Me.txtSecretKey.Location = New System.Drawing.Point(31, 178)
        Me.txtSecretKey.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtSecretKey.Name = "txtSecretKey"
        Me.txtSecretKey.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtSecretKey.Size = New System.Drawing.Size(429, 20)
        Me.txtSecretKey.TabIndex = 4
        Me.txtSecretKey.UseSystemPasswordChar = True
        '
        'picSecretKey
        '
        Me.picSecretKey.BackColor = System.Drawing.Color.Transparent
        Me.picSecretKey.Image = Global.pluginTools.My.Resources.Resources.pin_blue
        Me.picSecretKey.Location = New System.Drawing.Point(9, 180)
        Me.picSecretKey.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSecretKey.Name = "picSecretKey"
        Me.picSecretKey.Size = New System.Drawing.Size(16, 16)
        Me.picSecretKey.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSecretKey.TabIndex = 140
        Me.picSecretKey.TabStop = False
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(26, 108)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(58, 20)
        Me.KryptonLabel3.TabIndex = 138
        Me.KryptonLabel3.Values.Text = "API Key :"
        '
        'txtAPIkey
        '
        Me.txtAPIkey.Location = New System.Drawing.Point(31, 130)
        Me.txtAPIkey.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtAPIkey.Name = "txtAPIkey"
        Me.txtAPIkey.Size = New System.Drawing.Size(429, 20)
        Me.txtAPIkey.TabIndex = 3
        '
        'picAPIkey
        '
        Me.picAPIkey.BackColor = System.Drawing.Color.Transparent
        Me.picAPIkey.Image = Global.pluginTools.My.Resources.Resources.pin_blue
        Me.picAPIkey.Location = New System.Drawing.Point(9, 132)
        Me.picAPIkey.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picAPIkey.Name = "picAPIkey"
        Me.picAPIkey.Size = New System.Drawing.Size(16, 16)
        Me.picAPIkey.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picAPIkey.TabIndex = 137
        Me.picAPIkey.TabStop = False
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(26, 60)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(69, 20)
        Me.KryptonLabel2.TabIndex = 135
        Me.KryptonLabel2.Values.Text = "ISSUU Url :"
        '
        'txtURL
        '
        Me.txtURL.Location = New System.Drawing.Point(31, 82)
        Me.txtURL.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtURL.Name = "txtURL"
        Me.txtURL.Size = New System.Drawing.Size(429, 20)
        Me.txtURL.TabIndex = 2
        '
        'picURL
        '
        Me.picURL.BackColor = System.Drawing.Color.Transparent
        Me.picURL.Image = Global.pluginTools.My.Resources.Resources.pin_blue
        Me.picURL.Location = New System.Drawing.Point(9, 84)
        Me.picURL.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picURL.Name = "picURL"
        Me.picURL.Size = New System.Drawing.Size(16, 16)
        Me.picURL.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picURL.TabIndex = 134
        Me.picURL.TabStop = False
        '
        'cmdBrowsePublication
        '
        Me.cmdBrowsePublication.AutoSize = True
        Me.cmdBrowsePublication.Location = New System.Drawing.Point(435, 30)
        Me.cmdBrowsePublication.Name = "cmdBrowsePublication"
        Me.cmdBrowsePublication.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowsePublication.TabIndex = 1
        Me.cmdBrowsePublication.Values.Image = Global.pluginTools.My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowsePublication.Values.Text = ""
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(26, 12)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(77, 20)
        Me.KryptonLabel1.TabIndex = 132
        Me.KryptonLabel1.Values.Text = "Publication :"
        '
        'txtPublication
        '
        Me.txtPublication.Location = New System.Drawing.Point(31, 34)
        Me.txtPublication.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtPublication.Name = "txtPublication"
        Me.txtPublication.Size = New System.Drawing.Size(398, 20)
        Me.txtPublication.TabIndex = 0
        '
        'picPublication
        '
        Me.picPublication.BackColor = System.Drawing.Color.Transparent
        Me.picPublication.Image = Global.pluginTools.My.Resources.Resources.pin_blue
        Me.picPublication.Location = New System.Drawing.Point(9, 36)
        Me.picPublication.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPublication.Name = "picPublication"
        Me.picPublication.Size = New System.Drawing.Size(16, 16)
        Me.picPublication.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPublication.TabIndex = 131
        Me.picPublication.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = Global.pluginTools.My.Resources.Resources.issuu_16
        Me.PictureBox1.Location = New System.Drawing.Point(48, 356)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 128
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(349, 363)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 12
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(48, 363)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(294, 25)
        Me.cmdOk.TabIndex = 11
        Me.cmdOk.Values.Text = "&Ok"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = Global.pluginTools.My.Resources.Resources.issuu_32
        Me.picIcon.Location = New System.Drawing.Point(12, 356)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 127
        Me.picIcon.TabStop = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandISSUU_upload
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(472, 400)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandISSUU_upload"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Command ISSUU-upload"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.picTimeout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbAccess, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDescription, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTitle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSecretKey, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAPIkey, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picURL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPublication, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents cmdBrowsePublication As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtPublication As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picPublication As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtSecretKey As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picSecretKey As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtAPIkey As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picAPIkey As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtURL As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picURL As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtTitle As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picTitle As System.Windows.Forms.PictureBox
    Friend WithEvents cmbAccess As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents chkDownloadable As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtDescription As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picDescription As System.Windows.Forms.PictureBox
    Friend WithEvents chkCommentsAllowed As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkRatingsAllowed As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents KryptonLabel9 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel8 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtTimeout As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picTimeout As System.Windows.Forms.PictureBox
End Class
