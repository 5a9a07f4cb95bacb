<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandS3copy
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
        Me.KryptonGroupBox2 = New ComponentFactory.Krypton.Toolkit.KryptonGroupBox()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picSourceKey = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtSourceKey = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtDestinationKey = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picSourceBucketName = New System.Windows.Forms.PictureBox()
        Me.picDestinationKey = New System.Windows.Forms.PictureBox()
        Me.txtSourceBucketName = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picDestinationBucketName = New System.Windows.Forms.PictureBox()
        Me.txtDestinationBucketName = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonGroupBox1 = New ComponentFactory.Krypton.Toolkit.KryptonGroupBox()
        Me.cmbServiceURL = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picServiceURL = New System.Windows.Forms.PictureBox()
        Me.picAccessKey = New System.Windows.Forms.PictureBox()
        Me.txtAccessKey = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picSecretKey = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtSecretKey = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.KryptonGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroupBox2.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonGroupBox2.Panel.SuspendLayout()
        Me.KryptonGroupBox2.SuspendLayout()
        CType(Me.picSourceKey, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSourceBucketName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDestinationKey, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDestinationBucketName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroupBox1.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonGroupBox1.Panel.SuspendLayout()
        Me.KryptonGroupBox1.SuspendLayout()
        CType(Me.cmbServiceURL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picServiceURL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAccessKey, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSecretKey, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.KryptonGroupBox2)
        Me.KryptonPanel.Controls.Add(Me.KryptonGroupBox1)
        Me.KryptonPanel.Controls.Add(Me.PictureBox1)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.KryptonPanel.Size = New System.Drawing.Size(432, 476)
        Me.KryptonPanel.TabIndex = 0
        '
        'KryptonGroupBox2
        '
        Me.KryptonGroupBox2.CaptionStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.SuperTip
        Me.KryptonGroupBox2.GroupBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.KryptonGroupBox2.Location = New System.Drawing.Point(12, 194)
        Me.KryptonGroupBox2.Name = "KryptonGroupBox2"
        '
        'KryptonGroupBox2.Panel
        '
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.KryptonLabel6)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.picSourceKey)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.KryptonLabel5)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.txtSourceKey)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.txtDestinationKey)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.KryptonLabel7)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.picSourceBucketName)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.picDestinationKey)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.txtSourceBucketName)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.KryptonLabel4)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.picDestinationBucketName)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.txtDestinationBucketName)
        Me.KryptonGroupBox2.Size = New System.Drawing.Size(408, 230)
        Me.KryptonGroupBox2.TabIndex = 191
        Me.KryptonGroupBox2.Values.Heading = "Copy Configuration"
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.Location = New System.Drawing.Point(26, 52)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(77, 20)
        Me.KryptonLabel6.TabIndex = 166
        Me.KryptonLabel6.Values.Text = "Source Key :"
        '
        'picSourceKey
        '
        Me.picSourceKey.BackColor = System.Drawing.Color.Transparent
        Me.picSourceKey.Image = My.Resources.Resources.pin_blue
        Me.picSourceKey.Location = New System.Drawing.Point(8, 76)
        Me.picSourceKey.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSourceKey.Name = "picSourceKey"
        Me.picSourceKey.Size = New System.Drawing.Size(16, 16)
        Me.picSourceKey.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSourceKey.TabIndex = 165
        Me.picSourceKey.TabStop = False
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(26, 148)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(102, 20)
        Me.KryptonLabel5.TabIndex = 182
        Me.KryptonLabel5.Values.Text = "Destination Key :"
        '
        'txtSourceKey
        '
        Me.txtSourceKey.Location = New System.Drawing.Point(30, 74)
        Me.txtSourceKey.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtSourceKey.Name = "txtSourceKey"
        Me.txtSourceKey.Size = New System.Drawing.Size(361, 20)
        Me.txtSourceKey.TabIndex = 4
        '
        'txtDestinationKey
        '
        Me.txtDestinationKey.Location = New System.Drawing.Point(30, 170)
        Me.txtDestinationKey.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtDestinationKey.Name = "txtDestinationKey"
        Me.txtDestinationKey.Size = New System.Drawing.Size(360, 20)
        Me.txtDestinationKey.TabIndex = 6
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(26, 4)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(130, 20)
        Me.KryptonLabel7.TabIndex = 163
        Me.KryptonLabel7.Values.Text = "Source Bucket Name :"
        '
        'picSourceBucketName
        '
        Me.picSourceBucketName.BackColor = System.Drawing.Color.Transparent
        Me.picSourceBucketName.Image = My.Resources.Resources.pin_blue
        Me.picSourceBucketName.Location = New System.Drawing.Point(8, 28)
        Me.picSourceBucketName.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSourceBucketName.Name = "picSourceBucketName"
        Me.picSourceBucketName.Size = New System.Drawing.Size(16, 16)
        Me.picSourceBucketName.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSourceBucketName.TabIndex = 162
        Me.picSourceBucketName.TabStop = False
        '
        'picDestinationKey
        '
        Me.picDestinationKey.BackColor = System.Drawing.Color.Transparent
        Me.picDestinationKey.Image = My.Resources.Resources.pin_blue
        Me.picDestinationKey.Location = New System.Drawing.Point(8, 172)
        Me.picDestinationKey.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDestinationKey.Name = "picDestinationKey"
        Me.picDestinationKey.Size = New System.Drawing.Size(16, 16)
        Me.picDestinationKey.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDestinationKey.TabIndex = 181
        Me.picDestinationKey.TabStop = False
        '
        'txtSourceBucketName
        '
        Me.txtSourceBucketName.Location = New System.Drawing.Point(30, 26)
        Me.txtSourceBucketName.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtSourceBucketName.Name = "txtSourceBucketName"
        Me.txtSourceBucketName.Size = New System.Drawing.Size(361, 20)
        Me.txtSourceBucketName.TabIndex = 3
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(26, 100)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(155, 20)
        Me.KryptonLabel4.TabIndex = 179
        Me.KryptonLabel4.Values.Text = "Destination Bucket Name :"
        '
        'picDestinationBucketName
        '
        Me.picDestinationBucketName.BackColor = System.Drawing.Color.Transparent
        Me.picDestinationBucketName.Image = My.Resources.Resources.pin_blue
        Me.picDestinationBucketName.Location = New System.Drawing.Point(8, 124)
        Me.picDestinationBucketName.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDestinationBucketName.Name = "picDestinationBucketName"
        Me.picDestinationBucketName.Size = New System.Drawing.Size(16, 16)
        Me.picDestinationBucketName.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDestinationBucketName.TabIndex = 178
        Me.picDestinationBucketName.TabStop = False
        '
        'txtDestinationBucketName
        '
        Me.txtDestinationBucketName.Location = New System.Drawing.Point(30, 122)
        Me.txtDestinationBucketName.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtDestinationBucketName.Name = "txtDestinationBucketName"
        Me.txtDestinationBucketName.Size = New System.Drawing.Size(360, 20)
        Me.txtDestinationBucketName.TabIndex = 5
        '
        'KryptonGroupBox1
        '
        Me.KryptonGroupBox1.CaptionStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.SuperTip
        Me.KryptonGroupBox1.GroupBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.KryptonGroupBox1.Location = New System.Drawing.Point(12, 7)
        Me.KryptonGroupBox1.Name = "KryptonGroupBox1"
        '
        'KryptonGroupBox1.Panel
        '
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.cmbServiceURL)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.picServiceURL)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.picAccessKey)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.txtAccessKey)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.picSecretKey)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.KryptonLabel3)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.txtSecretKey)
        Me.KryptonGroupBox1.Size = New System.Drawing.Size(408, 181)
        Me.KryptonGroupBox1.TabIndex = 190
        Me.KryptonGroupBox1.Values.Heading = "S3 Service Configuration"
        '
        'cmbServiceURL
        '
        Me.cmbServiceURL.DropDownWidth = 360
        Me.cmbServiceURL.Items.AddRange(New Object() {"http://s3.amazonaws.com", "http://s3-external-1.amazonaws.com", "http://s3-us-west-2.amazonaws.com", "http://s3-us-west-1.amazonaws.com", "http://s3-eu-west-1.amazonaws.com", "http://s3.eu-central-1.amazonaws.com", "http://s3-eu-central-1.amazonaws.com", "http://s3-ap-southeast-1.amazonaws.com", "http://s3-ap-southeast-2.amazonaws.com", "http://s3-ap-northeast-1.amazonaws.com", "http://s3-sa-east-1.amazonaws.com"})
        Me.cmbServiceURL.Location = New System.Drawing.Point(31, 24)
        Me.cmbServiceURL.Name = "cmbServiceURL"
        Me.cmbServiceURL.Size = New System.Drawing.Size(360, 21)
        Me.cmbServiceURL.TabIndex = 0
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(27, 3)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(176, 20)
        Me.KryptonLabel1.TabIndex = 170
        Me.KryptonLabel1.Values.Text = "Service URL/Region Endpoint :"
        '
        'picServiceURL
        '
        Me.picServiceURL.BackColor = System.Drawing.Color.Transparent
        Me.picServiceURL.Image = My.Resources.Resources.pin_blue
        Me.picServiceURL.Location = New System.Drawing.Point(9, 27)
        Me.picServiceURL.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picServiceURL.Name = "picServiceURL"
        Me.picServiceURL.Size = New System.Drawing.Size(16, 16)
        Me.picServiceURL.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picServiceURL.TabIndex = 169
        Me.picServiceURL.TabStop = False
        '
        'picAccessKey
        '
        Me.picAccessKey.BackColor = System.Drawing.Color.Transparent
        Me.picAccessKey.Image = My.Resources.Resources.pin_blue
        Me.picAccessKey.Location = New System.Drawing.Point(9, 75)
        Me.picAccessKey.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picAccessKey.Name = "picAccessKey"
        Me.picAccessKey.Size = New System.Drawing.Size(16, 16)
        Me.picAccessKey.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picAccessKey.TabIndex = 172
        Me.picAccessKey.TabStop = False
        '
        'txtAccessKey
        '
        Me.txtAccessKey.Location = New System.Drawing.Point(31, 73)
        Me.txtAccessKey.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtAccessKey.Name = "txtAccessKey"
        Me.txtAccessKey.Size = New System.Drawing.Size(360, 20)
        Me.txtAccessKey.TabIndex = 1
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(27, 51)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(76, 20)
        Me.KryptonLabel2.TabIndex = 173
        Me.KryptonLabel2.Values.Text = "Access Key :"
        '
        'picSecretKey
        '
        Me.picSecretKey.BackColor = System.Drawing.Color.Transparent
        Me.picSecretKey.Image = My.Resources.Resources.pin_blue
        Me.picSecretKey.Location = New System.Drawing.Point(9, 123)
        Me.picSecretKey.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSecretKey.Name = "picSecretKey"
        Me.picSecretKey.Size = New System.Drawing.Size(16, 16)
        Me.picSecretKey.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSecretKey.TabIndex = 175
        Me.picSecretKey.TabStop = False
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(27, 99)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(73, 20)
        Me.KryptonLabel3.TabIndex = 176
        Me.KryptonLabel3.Values.Text = "Secret Key :"
        '
        'txtSecretKey
        '
        Me.txtSecretKey.Location = New System.Drawing.Point(31, 121)
        Me.txtSecretKey.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtSecretKey.Name = "txtSecretKey"
        Me.txtSecretKey.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtSecretKey.Size = New System.Drawing.Size(360, 20)
        Me.txtSecretKey.TabIndex = 2
        Me.txtSecretKey.UseSystemPasswordChar = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.S3_copy_16
        Me.PictureBox1.Location = New System.Drawing.Point(48, 432)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 189
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(309, 439)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 8
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(48, 439)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(254, 25)
        Me.cmdOk.TabIndex = 7
        Me.cmdOk.Values.Text = "&Ok"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = My.Resources.Resources.S3_copy_32
        Me.picIcon.Location = New System.Drawing.Point(10, 432)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 188
        Me.picIcon.TabStop = False
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandS3copy
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(432, 476)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandS3copy"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "S3copy Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.KryptonGroupBox2.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroupBox2.Panel.ResumeLayout(False)
        Me.KryptonGroupBox2.Panel.PerformLayout()
        CType(Me.KryptonGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroupBox2.ResumeLayout(False)
        CType(Me.picSourceKey, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSourceBucketName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDestinationKey, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDestinationBucketName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KryptonGroupBox1.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroupBox1.Panel.ResumeLayout(False)
        Me.KryptonGroupBox1.Panel.PerformLayout()
        CType(Me.KryptonGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroupBox1.ResumeLayout(False)
        CType(Me.cmbServiceURL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picServiceURL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAccessKey, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSecretKey, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents KryptonGroupBox1 As ComponentFactory.Krypton.Toolkit.KryptonGroupBox
    Friend WithEvents cmbServiceURL As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picServiceURL As System.Windows.Forms.PictureBox
    Friend WithEvents picAccessKey As System.Windows.Forms.PictureBox
    Friend WithEvents txtAccessKey As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picSecretKey As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtSecretKey As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonGroupBox2 As ComponentFactory.Krypton.Toolkit.KryptonGroupBox
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picSourceKey As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtSourceKey As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents txtDestinationKey As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picSourceBucketName As System.Windows.Forms.PictureBox
    Friend WithEvents picDestinationKey As System.Windows.Forms.PictureBox
    Friend WithEvents txtSourceBucketName As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picDestinationBucketName As System.Windows.Forms.PictureBox
    Friend WithEvents txtDestinationBucketName As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
End Class
