<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmCommandS3upload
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
        Me.KryptonGroupBox2 = New ComponentFactory.Krypton.Toolkit.KryptonGroupBox()
        Me.navMetadata = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage1 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.gridMetadata = New ComponentFactory.Krypton.Toolkit.KryptonDataGridView()
        Me.colName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdBrowseDocument = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtKey = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picFilename = New System.Windows.Forms.PictureBox()
        Me.txtFilename = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picKey = New System.Windows.Forms.PictureBox()
        Me.KryptonGroupBox1 = New ComponentFactory.Krypton.Toolkit.KryptonGroupBox()
        Me.cmbServiceURL = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picServiceURL = New System.Windows.Forms.PictureBox()
        Me.picAccessKey = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtAccessKey = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtBucketName = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picBucketName = New System.Windows.Forms.PictureBox()
        Me.picSecretKey = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtSecretKey = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.KryptonGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroupBox2.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonGroupBox2.Panel.SuspendLayout()
        Me.KryptonGroupBox2.SuspendLayout()
        CType(Me.navMetadata, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navMetadata.SuspendLayout()
        CType(Me.KryptonPage1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage1.SuspendLayout()
        CType(Me.gridMetadata, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFilename, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picKey, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroupBox1.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonGroupBox1.Panel.SuspendLayout()
        Me.KryptonGroupBox1.SuspendLayout()
        CType(Me.cmbServiceURL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picServiceURL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAccessKey, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBucketName, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelStandalone
        Me.KryptonPanel.Size = New System.Drawing.Size(847, 357)
        Me.KryptonPanel.TabIndex = 0
        '
        'KryptonGroupBox2
        '
        Me.KryptonGroupBox2.CaptionStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.GroupBoxCaption
        Me.KryptonGroupBox2.GroupBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelStandalone
        Me.KryptonGroupBox2.Location = New System.Drawing.Point(426, 7)
        Me.KryptonGroupBox2.Name = "KryptonGroupBox2"
        '
        'KryptonGroupBox2.Panel
        '
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.navMetadata)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.cmdBrowseDocument)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.KryptonLabel7)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.KryptonLabel5)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.txtKey)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.picFilename)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.txtFilename)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.picKey)
        Me.KryptonGroupBox2.Size = New System.Drawing.Size(408, 297)
        Me.KryptonGroupBox2.TabIndex = 186
        Me.KryptonGroupBox2.Values.Heading = "Upload Configuration"
        '
        'navMetadata
        '
        Me.navMetadata.AllowPageReorder = False
        Me.navMetadata.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navMetadata.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navMetadata.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navMetadata.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.navMetadata.Header.HeaderVisibleSecondary = False
        Me.navMetadata.Location = New System.Drawing.Point(30, 102)
        Me.navMetadata.Name = "navMetadata"
        Me.navMetadata.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.BarTabGroup
        Me.navMetadata.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage1})
        Me.navMetadata.SelectedIndex = 0
        Me.navMetadata.Size = New System.Drawing.Size(361, 158)
        Me.navMetadata.TabIndex = 183
        Me.navMetadata.Text = "KryptonNavigator1"
        '
        'KryptonPage1
        '
        Me.KryptonPage1.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage1.Controls.Add(Me.gridMetadata)
        Me.KryptonPage1.Flags = 65534
        Me.KryptonPage1.LastVisibleSet = True
        Me.KryptonPage1.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage1.Name = "KryptonPage1"
        Me.KryptonPage1.Size = New System.Drawing.Size(359, 135)
        Me.KryptonPage1.Text = "User-defined Metadata"
        Me.KryptonPage1.TextTitle = "User-defined Metadata"
        Me.KryptonPage1.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage1.UniqueName = "AAC54A71E79144572290D28AAB548AF2"
        '
        'gridMetadata
        '
        Me.gridMetadata.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colName, Me.colValue})
        Me.gridMetadata.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridMetadata.Location = New System.Drawing.Point(0, 0)
        Me.gridMetadata.Name = "gridMetadata"
        Me.gridMetadata.Size = New System.Drawing.Size(359, 135)
        Me.gridMetadata.TabIndex = 7
        '
        'colName
        '
        Me.colName.HeaderText = "Name"
        Me.colName.Name = "colName"
        Me.colName.Width = 150
        '
        'colValue
        '
        Me.colValue.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colValue.HeaderText = "Value"
        Me.colValue.Name = "colValue"
        '
        'cmdBrowseDocument
        '
        Me.cmdBrowseDocument.AutoSize = True
        Me.cmdBrowseDocument.Location = New System.Drawing.Point(366, 69)
        Me.cmdBrowseDocument.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseDocument.Name = "cmdBrowseDocument"
        Me.cmdBrowseDocument.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseDocument.TabIndex = 6
        Me.cmdBrowseDocument.Values.Image = My.Resources.Resources.folder_document
        Me.cmdBrowseDocument.Values.Text = ""
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(26, 51)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(91, 20)
        Me.KryptonLabel7.TabIndex = 163
        Me.KryptonLabel7.Values.Text = "File to upload :"
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(26, 3)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(36, 20)
        Me.KryptonLabel5.TabIndex = 182
        Me.KryptonLabel5.Values.Text = "Key :"
        '
        'txtKey
        '
        Me.txtKey.Location = New System.Drawing.Point(30, 25)
        Me.txtKey.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtKey.Name = "txtKey"
        Me.txtKey.Size = New System.Drawing.Size(361, 20)
        Me.txtKey.TabIndex = 4
        '
        'picFilename
        '
        Me.picFilename.BackColor = System.Drawing.Color.Transparent
        Me.picFilename.Image = My.Resources.Resources.pin_blue
        Me.picFilename.Location = New System.Drawing.Point(8, 75)
        Me.picFilename.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picFilename.Name = "picFilename"
        Me.picFilename.Size = New System.Drawing.Size(16, 16)
        Me.picFilename.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFilename.TabIndex = 162
        Me.picFilename.TabStop = False
        '
        'txtFilename
        '
        Me.txtFilename.Location = New System.Drawing.Point(30, 73)
        Me.txtFilename.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtFilename.Name = "txtFilename"
        Me.txtFilename.Size = New System.Drawing.Size(330, 20)
        Me.txtFilename.TabIndex = 5
        '
        'picKey
        '
        Me.picKey.BackColor = System.Drawing.Color.Transparent
        Me.picKey.Image = My.Resources.Resources.pin_blue
        Me.picKey.Location = New System.Drawing.Point(8, 27)
        Me.picKey.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picKey.Name = "picKey"
        Me.picKey.Size = New System.Drawing.Size(16, 16)
        Me.picKey.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picKey.TabIndex = 181
        Me.picKey.TabStop = False
        '
        'KryptonGroupBox1
        '
        Me.KryptonGroupBox1.CaptionStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.GroupBoxCaption
        Me.KryptonGroupBox1.GroupBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelStandalone
        Me.KryptonGroupBox1.Location = New System.Drawing.Point(12, 7)
        Me.KryptonGroupBox1.Name = "KryptonGroupBox1"
        '
        'KryptonGroupBox1.Panel
        '
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.cmbServiceURL)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.picServiceURL)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.picAccessKey)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.KryptonLabel4)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.txtAccessKey)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.txtBucketName)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.picBucketName)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.picSecretKey)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.KryptonLabel3)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.txtSecretKey)
        Me.KryptonGroupBox1.Size = New System.Drawing.Size(408, 297)
        Me.KryptonGroupBox1.TabIndex = 185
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
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(27, 147)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(89, 20)
        Me.KryptonLabel4.TabIndex = 179
        Me.KryptonLabel4.Values.Text = "Bucket Name :"
        '
        'txtAccessKey
        '
        Me.txtAccessKey.Location = New System.Drawing.Point(31, 73)
        Me.txtAccessKey.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtAccessKey.Name = "txtAccessKey"
        Me.txtAccessKey.Size = New System.Drawing.Size(360, 20)
        Me.txtAccessKey.TabIndex = 1
        '
        'txtBucketName
        '
        Me.txtBucketName.Location = New System.Drawing.Point(31, 169)
        Me.txtBucketName.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtBucketName.Name = "txtBucketName"
        Me.txtBucketName.Size = New System.Drawing.Size(360, 20)
        Me.txtBucketName.TabIndex = 3
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(27, 51)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(76, 20)
        Me.KryptonLabel2.TabIndex = 173
        Me.KryptonLabel2.Values.Text = "Access Key :"
        '
        'picBucketName
        '
        Me.picBucketName.BackColor = System.Drawing.Color.Transparent
        Me.picBucketName.Image = My.Resources.Resources.pin_blue
        Me.picBucketName.Location = New System.Drawing.Point(9, 171)
        Me.picBucketName.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picBucketName.Name = "picBucketName"
        Me.picBucketName.Size = New System.Drawing.Size(16, 16)
        Me.picBucketName.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picBucketName.TabIndex = 178
        Me.picBucketName.TabStop = False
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
        Me.PictureBox1.Image = My.Resources.Resources.S3_upload_16
        Me.PictureBox1.Location = New System.Drawing.Point(48, 313)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 163
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(724, 320)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 9
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(48, 320)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(669, 25)
        Me.cmdOk.TabIndex = 8
        Me.cmdOk.Values.Text = "&Ok"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = My.Resources.Resources.S3_upload_32
        Me.picIcon.Location = New System.Drawing.Point(12, 313)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 162
        Me.picIcon.TabStop = False
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandS3upload
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(847, 357)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandS3upload"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "S3upload Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.KryptonGroupBox2.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroupBox2.Panel.ResumeLayout(False)
        Me.KryptonGroupBox2.Panel.PerformLayout()
        CType(Me.KryptonGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroupBox2.ResumeLayout(False)
        CType(Me.navMetadata, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navMetadata.ResumeLayout(False)
        CType(Me.KryptonPage1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage1.ResumeLayout(False)
        CType(Me.gridMetadata, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFilename, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picKey, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KryptonGroupBox1.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroupBox1.Panel.ResumeLayout(False)
        Me.KryptonGroupBox1.Panel.PerformLayout()
        CType(Me.KryptonGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroupBox1.ResumeLayout(False)
        CType(Me.cmbServiceURL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picServiceURL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAccessKey, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBucketName, System.ComponentModel.ISupportInitialize).EndInit()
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

    End Sub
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
    Friend WithEvents picFilename As System.Windows.Forms.PictureBox
    Friend WithEvents txtFilename As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents cmdBrowseDocument As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents navMetadata As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage1 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents gridMetadata As ComponentFactory.Krypton.Toolkit.KryptonDataGridView
    Friend WithEvents colName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colValue As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
