<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTriggerS3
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTriggerS3))
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.KryptonGroupBox1 = New ComponentFactory.Krypton.Toolkit.KryptonGroupBox()
        Me.cmdREfilter = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel10 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkSingle = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonLabel9 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonPanel1 = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.optSortBiggestFirst = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optSortZA = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optSortAZ = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optSortSmallesFirst = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optSortNewestFirst = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optSortOldestFirst = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.KryptonLabel8 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtFilter = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picFilter = New System.Windows.Forms.PictureBox()
        Me.chkIncludeSubfolders = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmbServiceURL = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtPrefix = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picServiceURL = New System.Windows.Forms.PictureBox()
        Me.picPrefix = New System.Windows.Forms.PictureBox()
        Me.picAccessKey = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtAccessKey = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtBucketName = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picBucketName = New System.Windows.Forms.PictureBox()
        Me.picSecretKey = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtSecretKey = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picSmall = New System.Windows.Forms.PictureBox()
        Me.picLarge = New System.Windows.Forms.PictureBox()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.sbStatus = New System.Windows.Forms.StatusStrip()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.KryptonGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroupBox1.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonGroupBox1.Panel.SuspendLayout()
        Me.KryptonGroupBox1.SuspendLayout()
        CType(Me.KryptonPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel1.SuspendLayout()
        CType(Me.picFilter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbServiceURL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picServiceURL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPrefix, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAccessKey, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBucketName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSecretKey, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.KryptonGroupBox1)
        Me.KryptonPanel.Controls.Add(Me.picSmall)
        Me.KryptonPanel.Controls.Add(Me.picLarge)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Controls.Add(Me.sbStatus)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelAlternate
        Me.KryptonPanel.Size = New System.Drawing.Size(795, 369)
        Me.KryptonPanel.TabIndex = 0
        '
        'KryptonGroupBox1
        '
        Me.KryptonGroupBox1.CaptionStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.GroupBoxCaption
        Me.KryptonGroupBox1.GroupBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelAlternate
        Me.KryptonGroupBox1.Location = New System.Drawing.Point(12, 3)
        Me.KryptonGroupBox1.Name = "KryptonGroupBox1"
        '
        'KryptonGroupBox1.Panel
        '
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.cmdREfilter)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.KryptonLabel10)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.chkSingle)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.KryptonLabel9)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.KryptonPanel1)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.KryptonLabel8)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.KryptonLabel7)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.txtFilter)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.picFilter)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.chkIncludeSubfolders)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.cmbServiceURL)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.KryptonLabel5)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.txtPrefix)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.picServiceURL)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.picPrefix)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.picAccessKey)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.KryptonLabel4)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.txtAccessKey)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.txtBucketName)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.KryptonLabel3)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.picBucketName)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.picSecretKey)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.KryptonLabel6)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.txtSecretKey)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonGroupBox1.Size = New System.Drawing.Size(771, 303)
        Me.KryptonGroupBox1.TabIndex = 216
        Me.KryptonGroupBox1.Values.Heading = "Trigger Condition"
        '
        'cmdREfilter
        '
        Me.cmdREfilter.Location = New System.Drawing.Point(725, 46)
        Me.cmdREfilter.Margin = New System.Windows.Forms.Padding(3, 3, 5, 3)
        Me.cmdREfilter.Name = "cmdREfilter"
        Me.cmdREfilter.Size = New System.Drawing.Size(28, 28)
        Me.cmdREfilter.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.cmdREfilter, "edit and test filter")
        Me.cmdREfilter.Values.Image = My.Resources.Resources.document_zoom_in
        Me.cmdREfilter.Values.Text = ""
        '
        'KryptonLabel10
        '
        Me.KryptonLabel10.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.TitlePanel
        Me.KryptonLabel10.Location = New System.Drawing.Point(480, 113)
        Me.KryptonLabel10.Name = "KryptonLabel10"
        Me.KryptonLabel10.Size = New System.Drawing.Size(199, 22)
        Me.KryptonLabel10.TabIndex = 210
        Me.KryptonLabel10.Values.Text = "Note: Filter is also applied to S3key"
        '
        'chkSingle
        '
        Me.chkSingle.Location = New System.Drawing.Point(570, 83)
        Me.chkSingle.Name = "chkSingle"
        Me.chkSingle.Size = New System.Drawing.Size(132, 20)
        Me.chkSingle.TabIndex = 8
        Me.chkSingle.Values.Text = "Single File Handling"
        '
        'KryptonLabel9
        '
        Me.KryptonLabel9.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.GroupBoxCaption
        Me.KryptonLabel9.Location = New System.Drawing.Point(394, 137)
        Me.KryptonLabel9.Name = "KryptonLabel9"
        Me.KryptonLabel9.Size = New System.Drawing.Size(74, 26)
        Me.KryptonLabel9.TabIndex = 209
        Me.KryptonLabel9.Values.Text = "Sort Order"
        '
        'KryptonPanel1
        '
        Me.KryptonPanel1.Controls.Add(Me.optSortBiggestFirst)
        Me.KryptonPanel1.Controls.Add(Me.optSortZA)
        Me.KryptonPanel1.Controls.Add(Me.optSortAZ)
        Me.KryptonPanel1.Controls.Add(Me.optSortSmallesFirst)
        Me.KryptonPanel1.Controls.Add(Me.optSortNewestFirst)
        Me.KryptonPanel1.Controls.Add(Me.optSortOldestFirst)
        Me.KryptonPanel1.Location = New System.Drawing.Point(417, 162)
        Me.KryptonPanel1.Name = "KryptonPanel1"
        Me.KryptonPanel1.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelAlternate
        Me.KryptonPanel1.Size = New System.Drawing.Size(249, 82)
        Me.KryptonPanel1.TabIndex = 208
        '
        'optSortBiggestFirst
        '
        Me.optSortBiggestFirst.Location = New System.Drawing.Point(140, 30)
        Me.optSortBiggestFirst.Margin = New System.Windows.Forms.Padding(5, 3, 3, 0)
        Me.optSortBiggestFirst.Name = "optSortBiggestFirst"
        Me.optSortBiggestFirst.Size = New System.Drawing.Size(89, 20)
        Me.optSortBiggestFirst.TabIndex = 12
        Me.optSortBiggestFirst.Values.Text = "Biggest First"
        '
        'optSortZA
        '
        Me.optSortZA.Location = New System.Drawing.Point(140, 53)
        Me.optSortZA.Margin = New System.Windows.Forms.Padding(5, 3, 3, 0)
        Me.optSortZA.Name = "optSortZA"
        Me.optSortZA.Size = New System.Drawing.Size(95, 20)
        Me.optSortZA.TabIndex = 14
        Me.optSortZA.Values.Text = "Filename Z-A"
        '
        'optSortAZ
        '
        Me.optSortAZ.Location = New System.Drawing.Point(22, 53)
        Me.optSortAZ.Margin = New System.Windows.Forms.Padding(5, 3, 3, 0)
        Me.optSortAZ.Name = "optSortAZ"
        Me.optSortAZ.Size = New System.Drawing.Size(95, 20)
        Me.optSortAZ.TabIndex = 13
        Me.optSortAZ.Values.Text = "Filename A-Z"
        '
        'optSortSmallesFirst
        '
        Me.optSortSmallesFirst.Location = New System.Drawing.Point(22, 30)
        Me.optSortSmallesFirst.Margin = New System.Windows.Forms.Padding(5, 3, 3, 0)
        Me.optSortSmallesFirst.Name = "optSortSmallesFirst"
        Me.optSortSmallesFirst.Size = New System.Drawing.Size(94, 20)
        Me.optSortSmallesFirst.TabIndex = 11
        Me.optSortSmallesFirst.Values.Text = "Smallest First"
        '
        'optSortNewestFirst
        '
        Me.optSortNewestFirst.Location = New System.Drawing.Point(140, 7)
        Me.optSortNewestFirst.Margin = New System.Windows.Forms.Padding(5, 3, 3, 0)
        Me.optSortNewestFirst.Name = "optSortNewestFirst"
        Me.optSortNewestFirst.Size = New System.Drawing.Size(89, 20)
        Me.optSortNewestFirst.TabIndex = 10
        Me.optSortNewestFirst.Values.Text = "Newest First"
        '
        'optSortOldestFirst
        '
        Me.optSortOldestFirst.Checked = True
        Me.optSortOldestFirst.Location = New System.Drawing.Point(22, 7)
        Me.optSortOldestFirst.Margin = New System.Windows.Forms.Padding(5, 3, 3, 0)
        Me.optSortOldestFirst.Name = "optSortOldestFirst"
        Me.optSortOldestFirst.Size = New System.Drawing.Size(84, 20)
        Me.optSortOldestFirst.TabIndex = 9
        Me.optSortOldestFirst.Values.Text = "Oldest First"
        '
        'KryptonLabel8
        '
        Me.KryptonLabel8.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.GroupBoxCaption
        Me.KryptonLabel8.Location = New System.Drawing.Point(394, 5)
        Me.KryptonLabel8.Name = "KryptonLabel8"
        Me.KryptonLabel8.Size = New System.Drawing.Size(58, 26)
        Me.KryptonLabel8.TabIndex = 207
        Me.KryptonLabel8.Values.Text = "Options"
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(435, 32)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(156, 20)
        Me.KryptonLabel7.TabIndex = 206
        Me.KryptonLabel7.Values.Text = "Filter (regular-expression) :"
        '
        'txtFilter
        '
        Me.txtFilter.Location = New System.Drawing.Point(439, 54)
        Me.txtFilter.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtFilter.Name = "txtFilter"
        Me.txtFilter.Size = New System.Drawing.Size(280, 23)
        Me.txtFilter.TabIndex = 5
        Me.txtFilter.Text = "."
        '
        'picFilter
        '
        Me.picFilter.BackColor = System.Drawing.Color.Transparent
        Me.picFilter.Image = My.Resources.Resources.pin_green
        Me.picFilter.Location = New System.Drawing.Point(417, 56)
        Me.picFilter.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picFilter.Name = "picFilter"
        Me.picFilter.Size = New System.Drawing.Size(16, 16)
        Me.picFilter.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFilter.TabIndex = 205
        Me.picFilter.TabStop = False
        '
        'chkIncludeSubfolders
        '
        Me.chkIncludeSubfolders.Location = New System.Drawing.Point(439, 83)
        Me.chkIncludeSubfolders.Name = "chkIncludeSubfolders"
        Me.chkIncludeSubfolders.Size = New System.Drawing.Size(125, 20)
        Me.chkIncludeSubfolders.TabIndex = 7
        Me.chkIncludeSubfolders.Values.Text = "Include Subfolders"
        '
        'cmbServiceURL
        '
        Me.cmbServiceURL.DropDownWidth = 360
        Me.cmbServiceURL.Items.AddRange(New Object() {"http://s3.amazonaws.com", "http://s3-external-1.amazonaws.com", "http://s3-us-west-2.amazonaws.com", "http://s3-us-west-1.amazonaws.com", "http://s3-eu-west-1.amazonaws.com", "http://s3.eu-central-1.amazonaws.com", "http://s3-eu-central-1.amazonaws.com", "http://s3-ap-southeast-1.amazonaws.com", "http://s3-ap-southeast-2.amazonaws.com", "http://s3-ap-northeast-1.amazonaws.com", "http://s3-sa-east-1.amazonaws.com"})
        Me.cmbServiceURL.Location = New System.Drawing.Point(51, 53)
        Me.cmbServiceURL.Name = "cmbServiceURL"
        Me.cmbServiceURL.Size = New System.Drawing.Size(320, 21)
        Me.cmbServiceURL.TabIndex = 0
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(47, 32)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(176, 20)
        Me.KryptonLabel2.TabIndex = 195
        Me.KryptonLabel2.Values.Text = "Service URL/Region Endpoint :"
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(47, 224)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(47, 20)
        Me.KryptonLabel5.TabIndex = 203
        Me.KryptonLabel5.Values.Text = "Prefix :"
        '
        'txtPrefix
        '
        Me.txtPrefix.Location = New System.Drawing.Point(51, 246)
        Me.txtPrefix.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtPrefix.Name = "txtPrefix"
        Me.txtPrefix.Size = New System.Drawing.Size(320, 23)
        Me.txtPrefix.TabIndex = 4
        '
        'picServiceURL
        '
        Me.picServiceURL.BackColor = System.Drawing.Color.Transparent
        Me.picServiceURL.Image = My.Resources.Resources.pin_green
        Me.picServiceURL.Location = New System.Drawing.Point(29, 56)
        Me.picServiceURL.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picServiceURL.Name = "picServiceURL"
        Me.picServiceURL.Size = New System.Drawing.Size(16, 16)
        Me.picServiceURL.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picServiceURL.TabIndex = 194
        Me.picServiceURL.TabStop = False
        '
        'picPrefix
        '
        Me.picPrefix.BackColor = System.Drawing.Color.Transparent
        Me.picPrefix.Image = My.Resources.Resources.pin_green
        Me.picPrefix.Location = New System.Drawing.Point(29, 248)
        Me.picPrefix.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPrefix.Name = "picPrefix"
        Me.picPrefix.Size = New System.Drawing.Size(16, 16)
        Me.picPrefix.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPrefix.TabIndex = 202
        Me.picPrefix.TabStop = False
        '
        'picAccessKey
        '
        Me.picAccessKey.BackColor = System.Drawing.Color.Transparent
        Me.picAccessKey.Image = My.Resources.Resources.pin_green
        Me.picAccessKey.Location = New System.Drawing.Point(29, 104)
        Me.picAccessKey.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picAccessKey.Name = "picAccessKey"
        Me.picAccessKey.Size = New System.Drawing.Size(16, 16)
        Me.picAccessKey.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picAccessKey.TabIndex = 196
        Me.picAccessKey.TabStop = False
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(47, 176)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(89, 20)
        Me.KryptonLabel4.TabIndex = 201
        Me.KryptonLabel4.Values.Text = "Bucket Name :"
        '
        'txtAccessKey
        '
        Me.txtAccessKey.Location = New System.Drawing.Point(51, 102)
        Me.txtAccessKey.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtAccessKey.Name = "txtAccessKey"
        Me.txtAccessKey.Size = New System.Drawing.Size(320, 23)
        Me.txtAccessKey.TabIndex = 1
        '
        'txtBucketName
        '
        Me.txtBucketName.Location = New System.Drawing.Point(51, 198)
        Me.txtBucketName.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtBucketName.Name = "txtBucketName"
        Me.txtBucketName.Size = New System.Drawing.Size(320, 23)
        Me.txtBucketName.TabIndex = 3
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(47, 80)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(76, 20)
        Me.KryptonLabel3.TabIndex = 197
        Me.KryptonLabel3.Values.Text = "Access Key :"
        '
        'picBucketName
        '
        Me.picBucketName.BackColor = System.Drawing.Color.Transparent
        Me.picBucketName.Image = My.Resources.Resources.pin_green
        Me.picBucketName.Location = New System.Drawing.Point(29, 200)
        Me.picBucketName.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picBucketName.Name = "picBucketName"
        Me.picBucketName.Size = New System.Drawing.Size(16, 16)
        Me.picBucketName.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picBucketName.TabIndex = 200
        Me.picBucketName.TabStop = False
        '
        'picSecretKey
        '
        Me.picSecretKey.BackColor = System.Drawing.Color.Transparent
        Me.picSecretKey.Image = My.Resources.Resources.pin_green
        Me.picSecretKey.Location = New System.Drawing.Point(29, 152)
        Me.picSecretKey.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSecretKey.Name = "picSecretKey"
        Me.picSecretKey.Size = New System.Drawing.Size(16, 16)
        Me.picSecretKey.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSecretKey.TabIndex = 198
        Me.picSecretKey.TabStop = False
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.Location = New System.Drawing.Point(47, 128)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(73, 20)
        Me.KryptonLabel6.TabIndex = 199
        Me.KryptonLabel6.Values.Text = "Secret Key :"
        '
        'txtSecretKey
        '
        Me.txtSecretKey.Location = New System.Drawing.Point(51, 150)
        Me.txtSecretKey.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtSecretKey.Name = "txtSecretKey"
        Me.txtSecretKey.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtSecretKey.Size = New System.Drawing.Size(320, 23)
        Me.txtSecretKey.TabIndex = 2
        Me.txtSecretKey.UseSystemPasswordChar = True
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.GroupBoxCaption
        Me.KryptonLabel1.Location = New System.Drawing.Point(12, 5)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(156, 26)
        Me.KryptonLabel1.TabIndex = 187
        Me.KryptonLabel1.Values.Text = "S3 Service Configuration"
        '
        'picSmall
        '
        Me.picSmall.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picSmall.BackColor = System.Drawing.Color.Transparent
        Me.picSmall.Image = CType(resources.GetObject("picSmall.Image"), System.Drawing.Image)
        Me.picSmall.Location = New System.Drawing.Point(50, 312)
        Me.picSmall.Name = "picSmall"
        Me.picSmall.Size = New System.Drawing.Size(16, 16)
        Me.picSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSmall.TabIndex = 124
        Me.picSmall.TabStop = False
        Me.picSmall.Visible = False
        '
        'picLarge
        '
        Me.picLarge.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picLarge.BackColor = System.Drawing.Color.Transparent
        Me.picLarge.Image = CType(resources.GetObject("picLarge.Image"), System.Drawing.Image)
        Me.picLarge.Location = New System.Drawing.Point(72, 296)
        Me.picLarge.Name = "picLarge"
        Me.picLarge.Size = New System.Drawing.Size(48, 48)
        Me.picLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picLarge.TabIndex = 126
        Me.picLarge.TabStop = False
        Me.picLarge.Visible = False
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(43, 319)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(613, 25)
        Me.cmdOk.TabIndex = 15
        Me.cmdOk.Values.Text = "&Ok"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(662, 319)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(130, 25)
        Me.cmdCancel.TabIndex = 16
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = CType(resources.GetObject("picIcon.Image"), System.Drawing.Image)
        Me.picIcon.Location = New System.Drawing.Point(5, 312)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 125
        Me.picIcon.TabStop = False
        '
        'sbStatus
        '
        Me.sbStatus.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.sbStatus.Location = New System.Drawing.Point(0, 347)
        Me.sbStatus.Name = "sbStatus"
        Me.sbStatus.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.sbStatus.Size = New System.Drawing.Size(795, 22)
        Me.sbStatus.SizingGrip = False
        Me.sbStatus.TabIndex = 120
        Me.sbStatus.Text = "StatusStrip1"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmTriggerS3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(795, 369)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmTriggerS3"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "S3 Hotfolder Trigger Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.KryptonGroupBox1.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroupBox1.Panel.ResumeLayout(False)
        Me.KryptonGroupBox1.Panel.PerformLayout()
        CType(Me.KryptonGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroupBox1.ResumeLayout(False)
        CType(Me.KryptonPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel1.ResumeLayout(False)
        Me.KryptonPanel1.PerformLayout()
        CType(Me.picFilter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbServiceURL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picServiceURL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPrefix, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAccessKey, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBucketName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSecretKey, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents sbStatus As System.Windows.Forms.StatusStrip
    Friend WithEvents picSmall As System.Windows.Forms.PictureBox
    Friend WithEvents picLarge As System.Windows.Forms.PictureBox
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents KryptonGroupBox1 As ComponentFactory.Krypton.Toolkit.KryptonGroupBox
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents chkIncludeSubfolders As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents cmbServiceURL As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtPrefix As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picServiceURL As System.Windows.Forms.PictureBox
    Friend WithEvents picPrefix As System.Windows.Forms.PictureBox
    Friend WithEvents picAccessKey As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtAccessKey As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents txtBucketName As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picBucketName As System.Windows.Forms.PictureBox
    Friend WithEvents picSecretKey As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtSecretKey As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtFilter As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picFilter As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel8 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonPanel1 As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents optSortBiggestFirst As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optSortZA As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optSortAZ As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optSortSmallesFirst As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optSortNewestFirst As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optSortOldestFirst As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents KryptonLabel9 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents chkSingle As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonLabel10 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmdREfilter As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
