<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandS3download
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
        Me.chkAutoCreate = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmdBrowseDocument = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.chkOverwrite = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picDestinationFilename = New System.Windows.Forms.PictureBox()
        Me.txtDestinationFilename = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonGroupBox1 = New ComponentFactory.Krypton.Toolkit.KryptonGroupBox()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtS3triggerPath = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picS3triggerPath = New System.Windows.Forms.PictureBox()
        Me.picAccessKey = New System.Windows.Forms.PictureBox()
        Me.txtAccessKey = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picSecretKey = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtSecretKey = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.panelData = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picBucketName = New System.Windows.Forms.PictureBox()
        Me.txtBucketName = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbServiceURL = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.picKey = New System.Windows.Forms.PictureBox()
        Me.picServiceURL = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtKey = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.chkAutoDelete = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.KryptonGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroupBox2.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonGroupBox2.Panel.SuspendLayout()
        Me.KryptonGroupBox2.SuspendLayout()
        CType(Me.picDestinationFilename, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroupBox1.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonGroupBox1.Panel.SuspendLayout()
        Me.KryptonGroupBox1.SuspendLayout()
        CType(Me.picS3triggerPath, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAccessKey, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSecretKey, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.panelData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelData.SuspendLayout()
        CType(Me.picBucketName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbServiceURL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picKey, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picServiceURL, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.KryptonPanel.PanelBackStyle = CType(19, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.KryptonPanel.Size = New System.Drawing.Size(432, 530)
        Me.KryptonPanel.TabIndex = 0
        '
        'KryptonGroupBox2
        '
        Me.KryptonGroupBox2.CaptionStyle = CType(10, ComponentFactory.Krypton.Toolkit.LabelStyle)
        Me.KryptonGroupBox2.GroupBackStyle = CType(19, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.KryptonGroupBox2.Location = New System.Drawing.Point(12, 344)
        Me.KryptonGroupBox2.Name = "KryptonGroupBox2"
        '
        'KryptonGroupBox2.Panel
        '
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.chkAutoDelete)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.chkAutoCreate)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.cmdBrowseDocument)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.chkOverwrite)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.KryptonLabel7)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.picDestinationFilename)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.txtDestinationFilename)
        Me.KryptonGroupBox2.Size = New System.Drawing.Size(408, 135)
        Me.KryptonGroupBox2.TabIndex = 185
        Me.KryptonGroupBox2.Values.Heading = "Output Configuration"
        '
        'chkAutoCreate
        '
        Me.chkAutoCreate.Location = New System.Drawing.Point(176, 52)
        Me.chkAutoCreate.Name = "chkAutoCreate"
        Me.chkAutoCreate.Size = New System.Drawing.Size(146, 20)
        Me.chkAutoCreate.TabIndex = 10
        Me.chkAutoCreate.Values.Text = "AutoCreate directories"
        '
        'cmdBrowseDocument
        '
        Me.cmdBrowseDocument.AutoSize = True
        Me.cmdBrowseDocument.Location = New System.Drawing.Point(366, 22)
        Me.cmdBrowseDocument.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseDocument.Name = "cmdBrowseDocument"
        Me.cmdBrowseDocument.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseDocument.TabIndex = 8
        Me.cmdBrowseDocument.Values.Image = My.Resources.Resources.folder_document
        Me.cmdBrowseDocument.Values.Text = ""
        '
        'chkOverwrite
        '
        Me.chkOverwrite.Location = New System.Drawing.Point(30, 52)
        Me.chkOverwrite.Name = "chkOverwrite"
        Me.chkOverwrite.Size = New System.Drawing.Size(140, 20)
        Me.chkOverwrite.TabIndex = 9
        Me.chkOverwrite.Values.Text = "Overwrite if file exists"
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(26, 4)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(132, 20)
        Me.KryptonLabel7.TabIndex = 163
        Me.KryptonLabel7.Values.Text = "Destination  filename :"
        '
        'picDestinationFilename
        '
        Me.picDestinationFilename.BackColor = System.Drawing.Color.Transparent
        Me.picDestinationFilename.Image = My.Resources.Resources.pin_blue
        Me.picDestinationFilename.Location = New System.Drawing.Point(8, 28)
        Me.picDestinationFilename.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDestinationFilename.Name = "picDestinationFilename"
        Me.picDestinationFilename.Size = New System.Drawing.Size(16, 16)
        Me.picDestinationFilename.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDestinationFilename.TabIndex = 162
        Me.picDestinationFilename.TabStop = False
        '
        'txtDestinationFilename
        '
        Me.txtDestinationFilename.Location = New System.Drawing.Point(30, 26)
        Me.txtDestinationFilename.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtDestinationFilename.Name = "txtDestinationFilename"
        Me.txtDestinationFilename.Size = New System.Drawing.Size(330, 23)
        Me.txtDestinationFilename.TabIndex = 7
        '
        'KryptonGroupBox1
        '
        Me.KryptonGroupBox1.CaptionStyle = CType(10, ComponentFactory.Krypton.Toolkit.LabelStyle)
        Me.KryptonGroupBox1.GroupBackStyle = CType(19, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.KryptonGroupBox1.Location = New System.Drawing.Point(12, 7)
        Me.KryptonGroupBox1.Name = "KryptonGroupBox1"
        '
        'KryptonGroupBox1.Panel
        '
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.KryptonLabel6)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.txtS3triggerPath)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.picS3triggerPath)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.picAccessKey)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.txtAccessKey)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.picSecretKey)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.KryptonLabel3)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.txtSecretKey)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.panelData)
        Me.KryptonGroupBox1.Size = New System.Drawing.Size(408, 331)
        Me.KryptonGroupBox1.TabIndex = 184
        Me.KryptonGroupBox1.Values.Heading = "S3 Service Configuration"
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.Location = New System.Drawing.Point(26, 8)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(249, 20)
        Me.KryptonLabel6.TabIndex = 185
        Me.KryptonLabel6.Values.Text = "S3-trigger <ScanPathFileName> (optional) :"
        '
        'txtS3triggerPath
        '
        Me.txtS3triggerPath.Location = New System.Drawing.Point(30, 30)
        Me.txtS3triggerPath.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtS3triggerPath.Name = "txtS3triggerPath"
        Me.txtS3triggerPath.Size = New System.Drawing.Size(360, 23)
        Me.txtS3triggerPath.TabIndex = 0
        '
        'picS3triggerPath
        '
        Me.picS3triggerPath.BackColor = System.Drawing.Color.Transparent
        Me.picS3triggerPath.Image = My.Resources.Resources.pin_blue
        Me.picS3triggerPath.Location = New System.Drawing.Point(8, 32)
        Me.picS3triggerPath.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picS3triggerPath.Name = "picS3triggerPath"
        Me.picS3triggerPath.Size = New System.Drawing.Size(16, 16)
        Me.picS3triggerPath.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picS3triggerPath.TabIndex = 184
        Me.picS3triggerPath.TabStop = False
        '
        'picAccessKey
        '
        Me.picAccessKey.BackColor = System.Drawing.Color.Transparent
        Me.picAccessKey.Image = My.Resources.Resources.pin_blue
        Me.picAccessKey.Location = New System.Drawing.Point(8, 80)
        Me.picAccessKey.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picAccessKey.Name = "picAccessKey"
        Me.picAccessKey.Size = New System.Drawing.Size(16, 16)
        Me.picAccessKey.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picAccessKey.TabIndex = 172
        Me.picAccessKey.TabStop = False
        '
        'txtAccessKey
        '
        Me.txtAccessKey.Location = New System.Drawing.Point(30, 78)
        Me.txtAccessKey.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtAccessKey.Name = "txtAccessKey"
        Me.txtAccessKey.Size = New System.Drawing.Size(360, 23)
        Me.txtAccessKey.TabIndex = 1
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(26, 56)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(76, 20)
        Me.KryptonLabel2.TabIndex = 173
        Me.KryptonLabel2.Values.Text = "Access Key :"
        '
        'picSecretKey
        '
        Me.picSecretKey.BackColor = System.Drawing.Color.Transparent
        Me.picSecretKey.Image = My.Resources.Resources.pin_blue
        Me.picSecretKey.Location = New System.Drawing.Point(8, 128)
        Me.picSecretKey.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSecretKey.Name = "picSecretKey"
        Me.picSecretKey.Size = New System.Drawing.Size(16, 16)
        Me.picSecretKey.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSecretKey.TabIndex = 175
        Me.picSecretKey.TabStop = False
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(26, 104)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(73, 20)
        Me.KryptonLabel3.TabIndex = 176
        Me.KryptonLabel3.Values.Text = "Secret Key :"
        '
        'txtSecretKey
        '
        Me.txtSecretKey.Location = New System.Drawing.Point(30, 126)
        Me.txtSecretKey.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtSecretKey.Name = "txtSecretKey"
        Me.txtSecretKey.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtSecretKey.Size = New System.Drawing.Size(360, 23)
        Me.txtSecretKey.TabIndex = 2
        Me.txtSecretKey.UseSystemPasswordChar = True
        '
        'panelData
        '
        Me.panelData.Controls.Add(Me.KryptonLabel1)
        Me.panelData.Controls.Add(Me.picBucketName)
        Me.panelData.Controls.Add(Me.txtBucketName)
        Me.panelData.Controls.Add(Me.KryptonLabel4)
        Me.panelData.Controls.Add(Me.cmbServiceURL)
        Me.panelData.Controls.Add(Me.picKey)
        Me.panelData.Controls.Add(Me.picServiceURL)
        Me.panelData.Controls.Add(Me.KryptonLabel5)
        Me.panelData.Controls.Add(Me.txtKey)
        Me.panelData.Location = New System.Drawing.Point(3, 143)
        Me.panelData.Name = "panelData"
        Me.panelData.PanelBackStyle = CType(19, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.panelData.Size = New System.Drawing.Size(398, 155)
        Me.panelData.TabIndex = 186
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(23, 9)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(176, 20)
        Me.KryptonLabel1.TabIndex = 170
        Me.KryptonLabel1.Values.Text = "Service URL/Region Endpoint :"
        '
        'picBucketName
        '
        Me.picBucketName.BackColor = System.Drawing.Color.Transparent
        Me.picBucketName.Image = My.Resources.Resources.pin_blue
        Me.picBucketName.Location = New System.Drawing.Point(5, 81)
        Me.picBucketName.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picBucketName.Name = "picBucketName"
        Me.picBucketName.Size = New System.Drawing.Size(16, 16)
        Me.picBucketName.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picBucketName.TabIndex = 178
        Me.picBucketName.TabStop = False
        '
        'txtBucketName
        '
        Me.txtBucketName.Location = New System.Drawing.Point(27, 79)
        Me.txtBucketName.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtBucketName.Name = "txtBucketName"
        Me.txtBucketName.Size = New System.Drawing.Size(360, 23)
        Me.txtBucketName.TabIndex = 4
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(23, 57)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(89, 20)
        Me.KryptonLabel4.TabIndex = 179
        Me.KryptonLabel4.Values.Text = "Bucket Name :"
        '
        'cmbServiceURL
        '
        Me.cmbServiceURL.DropDownWidth = 360
        Me.cmbServiceURL.Items.AddRange(New Object() {"http://s3.amazonaws.com", "http://s3-external-1.amazonaws.com", "http://s3-us-west-2.amazonaws.com", "http://s3-us-west-1.amazonaws.com", "http://s3-eu-west-1.amazonaws.com", "http://s3.eu-central-1.amazonaws.com", "http://s3-eu-central-1.amazonaws.com", "http://s3-ap-southeast-1.amazonaws.com", "http://s3-ap-southeast-2.amazonaws.com", "http://s3-ap-northeast-1.amazonaws.com", "http://s3-sa-east-1.amazonaws.com"})
        Me.cmbServiceURL.Location = New System.Drawing.Point(27, 31)
        Me.cmbServiceURL.Name = "cmbServiceURL"
        Me.cmbServiceURL.Size = New System.Drawing.Size(360, 21)
        Me.cmbServiceURL.TabIndex = 3
        '
        'picKey
        '
        Me.picKey.BackColor = System.Drawing.Color.Transparent
        Me.picKey.Image = My.Resources.Resources.pin_blue
        Me.picKey.Location = New System.Drawing.Point(5, 129)
        Me.picKey.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picKey.Name = "picKey"
        Me.picKey.Size = New System.Drawing.Size(16, 16)
        Me.picKey.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picKey.TabIndex = 181
        Me.picKey.TabStop = False
        '
        'picServiceURL
        '
        Me.picServiceURL.BackColor = System.Drawing.Color.Transparent
        Me.picServiceURL.Image = My.Resources.Resources.pin_blue
        Me.picServiceURL.Location = New System.Drawing.Point(5, 33)
        Me.picServiceURL.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picServiceURL.Name = "picServiceURL"
        Me.picServiceURL.Size = New System.Drawing.Size(16, 16)
        Me.picServiceURL.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picServiceURL.TabIndex = 169
        Me.picServiceURL.TabStop = False
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(23, 105)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(36, 20)
        Me.KryptonLabel5.TabIndex = 182
        Me.KryptonLabel5.Values.Text = "Key :"
        '
        'txtKey
        '
        Me.txtKey.Location = New System.Drawing.Point(27, 127)
        Me.txtKey.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtKey.Name = "txtKey"
        Me.txtKey.Size = New System.Drawing.Size(360, 23)
        Me.txtKey.TabIndex = 5
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.S3_download_16
        Me.PictureBox1.Location = New System.Drawing.Point(48, 486)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 159
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(309, 493)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 13
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(48, 493)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(254, 25)
        Me.cmdOk.TabIndex = 12
        Me.cmdOk.Values.Text = "&Ok"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = My.Resources.Resources.S3_download_32
        Me.picIcon.Location = New System.Drawing.Point(12, 486)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 158
        Me.picIcon.TabStop = False
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.CheckFileExists = True
        '
        'chkAutoDelete
        '
        Me.chkAutoDelete.Location = New System.Drawing.Point(30, 78)
        Me.chkAutoDelete.Name = "chkAutoDelete"
        Me.chkAutoDelete.Size = New System.Drawing.Size(143, 20)
        Me.chkAutoDelete.TabIndex = 11
        Me.chkAutoDelete.Values.Text = "Auto-delete file on S3"
        '
        'frmCommandS3download
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(432, 530)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandS3download"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "S3download Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.KryptonGroupBox2.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroupBox2.Panel.ResumeLayout(False)
        Me.KryptonGroupBox2.Panel.PerformLayout()
        CType(Me.KryptonGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroupBox2.ResumeLayout(False)
        CType(Me.picDestinationFilename, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KryptonGroupBox1.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroupBox1.Panel.ResumeLayout(False)
        Me.KryptonGroupBox1.Panel.PerformLayout()
        CType(Me.KryptonGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroupBox1.ResumeLayout(False)
        CType(Me.picS3triggerPath, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAccessKey, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSecretKey, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.panelData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelData.ResumeLayout(False)
        Me.panelData.PerformLayout()
        CType(Me.picBucketName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbServiceURL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picKey, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picServiceURL, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents KryptonGroupBox1 As ComponentFactory.Krypton.Toolkit.KryptonGroupBox
    Friend WithEvents cmbServiceURL As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtKey As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picServiceURL As System.Windows.Forms.PictureBox
    Friend WithEvents picKey As System.Windows.Forms.PictureBox
    Friend WithEvents picAccessKey As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtAccessKey As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents txtBucketName As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picBucketName As System.Windows.Forms.PictureBox
    Friend WithEvents picSecretKey As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtSecretKey As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonGroupBox2 As ComponentFactory.Krypton.Toolkit.KryptonGroupBox
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picDestinationFilename As System.Windows.Forms.PictureBox
    Friend WithEvents txtDestinationFilename As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents chkOverwrite As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents cmdBrowseDocument As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents chkAutoCreate As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtS3triggerPath As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picS3triggerPath As System.Windows.Forms.PictureBox
    Friend WithEvents panelData As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents chkAutoDelete As ComponentFactory.Krypton.Toolkit.KryptonCheckBox

End Class
