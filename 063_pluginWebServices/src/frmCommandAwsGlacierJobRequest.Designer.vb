<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandAwsGlacierJobRequest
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
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtSecretKey = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtAccessKey = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.cmbRegionEndpoint = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtVault = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtSNStopic = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.cmdReloadVariables = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmbVarname = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.navMain = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.pageRequest = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.pageDownload = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.panelRecordSet = New ComponentFactory.Krypton.Toolkit.KryptonGroupBox()
        Me.KryptonLabel12 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtTableName = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtRecordSet = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel11 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdBrowseFile = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtFilename = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel8 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtJobID = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.KryptonLabel9 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.optInventory = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optArchive = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.panelArchive = New System.Windows.Forms.Panel()
        Me.KryptonLabel10 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtArchiveID = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picArchiveID = New System.Windows.Forms.PictureBox()
        Me.picIconSmall = New System.Windows.Forms.PictureBox()
        Me.picSNStopic = New System.Windows.Forms.PictureBox()
        Me.picTableName = New System.Windows.Forms.PictureBox()
        Me.picRecordSet = New System.Windows.Forms.PictureBox()
        Me.picFilename = New System.Windows.Forms.PictureBox()
        Me.picJobID = New System.Windows.Forms.PictureBox()
        Me.picVault = New System.Windows.Forms.PictureBox()
        Me.picRegionEndpoint = New System.Windows.Forms.PictureBox()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.picAccesskey = New System.Windows.Forms.PictureBox()
        Me.picSecretKey = New System.Windows.Forms.PictureBox()
        CType(Me.cmbRegionEndpoint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbVarname, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.navMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navMain.SuspendLayout()
        CType(Me.pageRequest, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageRequest.SuspendLayout()
        CType(Me.pageDownload, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageDownload.SuspendLayout()
        CType(Me.panelRecordSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.panelRecordSet.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelRecordSet.Panel.SuspendLayout()
        Me.panelRecordSet.SuspendLayout()
        Me.panelArchive.SuspendLayout()
        CType(Me.picArchiveID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIconSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSNStopic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTableName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRecordSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFilename, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picJobID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVault, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRegionEndpoint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAccesskey, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSecretKey, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(30, 155)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(72, 20)
        Me.KryptonLabel4.TabIndex = 258
        Me.KryptonLabel4.Values.Text = "Secret key :"
        '
        'txtSecretKey
        '
        Me.txtSecretKey.Location = New System.Drawing.Point(34, 177)
        Me.txtSecretKey.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtSecretKey.Name = "txtSecretKey"
        Me.txtSecretKey.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtSecretKey.Size = New System.Drawing.Size(386, 20)
        Me.txtSecretKey.TabIndex = 3
        Me.txtSecretKey.UseSystemPasswordChar = True
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(30, 107)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(75, 20)
        Me.KryptonLabel3.TabIndex = 256
        Me.KryptonLabel3.Values.Text = "Access key :"
        '
        'txtAccessKey
        '
        Me.txtAccessKey.Location = New System.Drawing.Point(34, 129)
        Me.txtAccessKey.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtAccessKey.Name = "txtAccessKey"
        Me.txtAccessKey.Size = New System.Drawing.Size(386, 20)
        Me.txtAccessKey.TabIndex = 2
        '
        'cmbRegionEndpoint
        '
        Me.cmbRegionEndpoint.DropDownWidth = 386
        Me.cmbRegionEndpoint.Location = New System.Drawing.Point(34, 80)
        Me.cmbRegionEndpoint.Name = "cmbRegionEndpoint"
        Me.cmbRegionEndpoint.Size = New System.Drawing.Size(386, 21)
        Me.cmbRegionEndpoint.TabIndex = 1
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(30, 59)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(108, 20)
        Me.KryptonLabel2.TabIndex = 254
        Me.KryptonLabel2.Values.Text = "Region endpoint :"
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(30, 11)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(78, 20)
        Me.KryptonLabel1.TabIndex = 252
        Me.KryptonLabel1.Values.Text = "Vault name :"
        '
        'txtVault
        '
        Me.txtVault.Location = New System.Drawing.Point(34, 33)
        Me.txtVault.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtVault.Name = "txtVault"
        Me.txtVault.Size = New System.Drawing.Size(386, 20)
        Me.txtVault.TabIndex = 0
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(733, 292)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 16
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(48, 292)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(678, 25)
        Me.cmdOk.TabIndex = 15
        Me.cmdOk.Values.Text = "&Ok"
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(26, 15)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(154, 20)
        Me.KryptonLabel5.TabIndex = 261
        Me.KryptonLabel5.Values.Text = "SNS topic ARN (optional) :"
        '
        'txtSNStopic
        '
        Me.txtSNStopic.Location = New System.Drawing.Point(28, 37)
        Me.txtSNStopic.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtSNStopic.Name = "txtSNStopic"
        Me.txtSNStopic.Size = New System.Drawing.Size(361, 20)
        Me.txtSNStopic.TabIndex = 7
        '
        'cmdReloadVariables
        '
        Me.cmdReloadVariables.Location = New System.Drawing.Point(365, 86)
        Me.cmdReloadVariables.Name = "cmdReloadVariables"
        Me.cmdReloadVariables.Size = New System.Drawing.Size(24, 23)
        Me.cmdReloadVariables.TabIndex = 9
        Me.cmdReloadVariables.Values.Image = My.Resources.Resources.refresh
        Me.cmdReloadVariables.Values.Text = ""
        '
        'cmbVarname
        '
        Me.cmbVarname.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVarname.DropDownWidth = 202
        Me.cmbVarname.Location = New System.Drawing.Point(28, 88)
        Me.cmbVarname.Name = "cmbVarname"
        Me.cmbVarname.Size = New System.Drawing.Size(331, 21)
        Me.cmbVarname.TabIndex = 8
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(26, 66)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(137, 20)
        Me.KryptonLabel7.TabIndex = 264
        Me.KryptonLabel7.Values.Text = "Save JobID to variable :"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'navMain
        '
        Me.navMain.AllowPageReorder = False
        Me.navMain.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.navMain.Bar.ItemSizing = CType(3, ComponentFactory.Krypton.Navigator.BarItemSizing)
        Me.navMain.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navMain.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navMain.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navMain.Location = New System.Drawing.Point(436, 7)
        Me.navMain.Name = "navMain"
        Me.navMain.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.pageRequest, Me.pageDownload})
        Me.navMain.SelectedIndex = 0
        Me.navMain.Size = New System.Drawing.Size(408, 267)
        Me.navMain.TabIndex = 265
        Me.navMain.Text = "KryptonNavigator1"
        '
        'pageRequest
        '
        Me.pageRequest.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageRequest.Controls.Add(Me.cmdReloadVariables)
        Me.pageRequest.Controls.Add(Me.cmbVarname)
        Me.pageRequest.Controls.Add(Me.KryptonLabel7)
        Me.pageRequest.Controls.Add(Me.KryptonLabel5)
        Me.pageRequest.Controls.Add(Me.txtSNStopic)
        Me.pageRequest.Controls.Add(Me.picSNStopic)
        Me.pageRequest.Flags = 65534
        Me.pageRequest.LastVisibleSet = True
        Me.pageRequest.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageRequest.Name = "pageRequest"
        Me.pageRequest.Size = New System.Drawing.Size(406, 240)
        Me.pageRequest.Text = "Request"
        Me.pageRequest.ToolTipTitle = "Page ToolTip"
        Me.pageRequest.UniqueName = "28CD1F5E8DE644C86E8300FA58ECD98B"
        '
        'pageDownload
        '
        Me.pageDownload.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageDownload.Controls.Add(Me.panelRecordSet)
        Me.pageDownload.Controls.Add(Me.cmdBrowseFile)
        Me.pageDownload.Controls.Add(Me.KryptonLabel6)
        Me.pageDownload.Controls.Add(Me.txtFilename)
        Me.pageDownload.Controls.Add(Me.picFilename)
        Me.pageDownload.Controls.Add(Me.KryptonLabel8)
        Me.pageDownload.Controls.Add(Me.txtJobID)
        Me.pageDownload.Controls.Add(Me.picJobID)
        Me.pageDownload.Flags = 65534
        Me.pageDownload.LastVisibleSet = True
        Me.pageDownload.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageDownload.Name = "pageDownload"
        Me.pageDownload.Size = New System.Drawing.Size(406, 240)
        Me.pageDownload.Text = "Download"
        Me.pageDownload.ToolTipTitle = "Page ToolTip"
        Me.pageDownload.UniqueName = "5B2AD46FAD9F4C0CE7BCD254A3F99A11"
        '
        'panelRecordSet
        '
        Me.panelRecordSet.GroupBackStyle = CType(19, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.panelRecordSet.Location = New System.Drawing.Point(30, 108)
        Me.panelRecordSet.Name = "panelRecordSet"
        '
        'panelRecordSet.Panel
        '
        Me.panelRecordSet.Panel.Controls.Add(Me.picTableName)
        Me.panelRecordSet.Panel.Controls.Add(Me.KryptonLabel12)
        Me.panelRecordSet.Panel.Controls.Add(Me.txtTableName)
        Me.panelRecordSet.Panel.Controls.Add(Me.txtRecordSet)
        Me.panelRecordSet.Panel.Controls.Add(Me.KryptonLabel11)
        Me.panelRecordSet.Panel.Controls.Add(Me.picRecordSet)
        Me.panelRecordSet.Size = New System.Drawing.Size(361, 124)
        Me.panelRecordSet.TabIndex = 245
        Me.panelRecordSet.Values.Heading = "Save to Dataset"
        '
        'KryptonLabel12
        '
        Me.KryptonLabel12.Location = New System.Drawing.Point(30, 3)
        Me.KryptonLabel12.Name = "KryptonLabel12"
        Me.KryptonLabel12.Size = New System.Drawing.Size(195, 20)
        Me.KryptonLabel12.TabIndex = 190
        Me.KryptonLabel12.Values.Text = "Save data to recordset (optional) :"
        '
        'txtTableName
        '
        Me.txtTableName.Location = New System.Drawing.Point(34, 73)
        Me.txtTableName.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtTableName.Name = "txtTableName"
        Me.txtTableName.Size = New System.Drawing.Size(294, 20)
        Me.txtTableName.TabIndex = 14
        '
        'txtRecordSet
        '
        Me.txtRecordSet.Location = New System.Drawing.Point(34, 25)
        Me.txtRecordSet.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtRecordSet.Name = "txtRecordSet"
        Me.txtRecordSet.Size = New System.Drawing.Size(294, 20)
        Me.txtRecordSet.TabIndex = 13
        '
        'KryptonLabel11
        '
        Me.KryptonLabel11.Location = New System.Drawing.Point(30, 51)
        Me.KryptonLabel11.Name = "KryptonLabel11"
        Me.KryptonLabel11.Size = New System.Drawing.Size(136, 20)
        Me.KryptonLabel11.TabIndex = 192
        Me.KryptonLabel11.Values.Text = "Table name (optional) :"
        '
        'cmdBrowseFile
        '
        Me.cmdBrowseFile.AutoSize = True
        Me.cmdBrowseFile.Location = New System.Drawing.Point(366, 77)
        Me.cmdBrowseFile.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseFile.Name = "cmdBrowseFile"
        Me.cmdBrowseFile.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseFile.TabIndex = 12
        Me.cmdBrowseFile.Values.Image = My.Resources.Resources.folder_document
        Me.cmdBrowseFile.Values.Text = ""
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.Location = New System.Drawing.Point(26, 59)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(162, 20)
        Me.KryptonLabel6.TabIndex = 244
        Me.KryptonLabel6.Values.Text = "Output filename (optional) :"
        '
        'txtFilename
        '
        Me.txtFilename.Location = New System.Drawing.Point(30, 81)
        Me.txtFilename.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtFilename.Name = "txtFilename"
        Me.txtFilename.Size = New System.Drawing.Size(330, 20)
        Me.txtFilename.TabIndex = 11
        '
        'KryptonLabel8
        '
        Me.KryptonLabel8.Location = New System.Drawing.Point(26, 11)
        Me.KryptonLabel8.Name = "KryptonLabel8"
        Me.KryptonLabel8.Size = New System.Drawing.Size(51, 20)
        Me.KryptonLabel8.TabIndex = 242
        Me.KryptonLabel8.Values.Text = "Job ID :"
        '
        'txtJobID
        '
        Me.txtJobID.Location = New System.Drawing.Point(30, 33)
        Me.txtJobID.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtJobID.Name = "txtJobID"
        Me.txtJobID.Size = New System.Drawing.Size(361, 20)
        Me.txtJobID.TabIndex = 10
        '
        'KryptonLabel9
        '
        Me.KryptonLabel9.LabelStyle = CType(10, ComponentFactory.Krypton.Toolkit.LabelStyle)
        Me.KryptonLabel9.Location = New System.Drawing.Point(115, 207)
        Me.KryptonLabel9.Name = "KryptonLabel9"
        Me.KryptonLabel9.Size = New System.Drawing.Size(48, 26)
        Me.KryptonLabel9.TabIndex = 267
        Me.KryptonLabel9.Values.Text = "Type :"
        '
        'optInventory
        '
        Me.optInventory.Checked = True
        Me.optInventory.LabelStyle = CType(10, ComponentFactory.Krypton.Toolkit.LabelStyle)
        Me.optInventory.Location = New System.Drawing.Point(169, 207)
        Me.optInventory.Name = "optInventory"
        Me.optInventory.Size = New System.Drawing.Size(81, 26)
        Me.optInventory.TabIndex = 4
        Me.optInventory.Values.Text = "Inventory"
        '
        'optArchive
        '
        Me.optArchive.LabelStyle = CType(10, ComponentFactory.Krypton.Toolkit.LabelStyle)
        Me.optArchive.Location = New System.Drawing.Point(256, 207)
        Me.optArchive.Name = "optArchive"
        Me.optArchive.Size = New System.Drawing.Size(68, 26)
        Me.optArchive.TabIndex = 5
        Me.optArchive.Values.Text = "Archive"
        '
        'panelArchive
        '
        Me.panelArchive.Controls.Add(Me.picArchiveID)
        Me.panelArchive.Controls.Add(Me.KryptonLabel10)
        Me.panelArchive.Controls.Add(Me.txtArchiveID)
        Me.panelArchive.Enabled = False
        Me.panelArchive.Location = New System.Drawing.Point(3, 216)
        Me.panelArchive.Name = "panelArchive"
        Me.panelArchive.Size = New System.Drawing.Size(425, 61)
        Me.panelArchive.TabIndex = 270
        '
        'KryptonLabel10
        '
        Me.KryptonLabel10.Location = New System.Drawing.Point(27, 13)
        Me.KryptonLabel10.Name = "KryptonLabel10"
        Me.KryptonLabel10.Size = New System.Drawing.Size(72, 20)
        Me.KryptonLabel10.TabIndex = 261
        Me.KryptonLabel10.Values.Text = "Archive ID :"
        '
        'txtArchiveID
        '
        Me.txtArchiveID.Location = New System.Drawing.Point(31, 35)
        Me.txtArchiveID.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtArchiveID.Name = "txtArchiveID"
        Me.txtArchiveID.Size = New System.Drawing.Size(386, 20)
        Me.txtArchiveID.TabIndex = 6
        '
        'picArchiveID
        '
        Me.picArchiveID.BackColor = System.Drawing.Color.Transparent
        Me.picArchiveID.Image = My.Resources.Resources.pin_blue
        Me.picArchiveID.Location = New System.Drawing.Point(9, 37)
        Me.picArchiveID.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picArchiveID.Name = "picArchiveID"
        Me.picArchiveID.Size = New System.Drawing.Size(16, 16)
        Me.picArchiveID.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picArchiveID.TabIndex = 260
        Me.picArchiveID.TabStop = False
        '
        'picIconSmall
        '
        Me.picIconSmall.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIconSmall.BackColor = System.Drawing.Color.Transparent
        Me.picIconSmall.Image = My.Resources.Resources.cloud_snowflake_tool1
        Me.picIconSmall.Location = New System.Drawing.Point(48, 285)
        Me.picIconSmall.Name = "picIconSmall"
        Me.picIconSmall.Size = New System.Drawing.Size(16, 16)
        Me.picIconSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIconSmall.TabIndex = 266
        Me.picIconSmall.TabStop = False
        Me.picIconSmall.Visible = False
        '
        'picSNStopic
        '
        Me.picSNStopic.BackColor = System.Drawing.Color.Transparent
        Me.picSNStopic.Image = My.Resources.Resources.pin_blue
        Me.picSNStopic.Location = New System.Drawing.Point(8, 39)
        Me.picSNStopic.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSNStopic.Name = "picSNStopic"
        Me.picSNStopic.Size = New System.Drawing.Size(16, 16)
        Me.picSNStopic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSNStopic.TabIndex = 260
        Me.picSNStopic.TabStop = False
        '
        'picTableName
        '
        Me.picTableName.BackColor = System.Drawing.Color.Transparent
        Me.picTableName.Image = My.Resources.Resources.pin_blue
        Me.picTableName.Location = New System.Drawing.Point(12, 75)
        Me.picTableName.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picTableName.Name = "picTableName"
        Me.picTableName.Size = New System.Drawing.Size(16, 16)
        Me.picTableName.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTableName.TabIndex = 191
        Me.picTableName.TabStop = False
        '
        'picRecordSet
        '
        Me.picRecordSet.BackColor = System.Drawing.Color.Transparent
        Me.picRecordSet.Image = My.Resources.Resources.pin_blue
        Me.picRecordSet.Location = New System.Drawing.Point(12, 27)
        Me.picRecordSet.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picRecordSet.Name = "picRecordSet"
        Me.picRecordSet.Size = New System.Drawing.Size(16, 16)
        Me.picRecordSet.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRecordSet.TabIndex = 189
        Me.picRecordSet.TabStop = False
        '
        'picFilename
        '
        Me.picFilename.BackColor = System.Drawing.Color.Transparent
        Me.picFilename.Image = My.Resources.Resources.pin_blue
        Me.picFilename.Location = New System.Drawing.Point(8, 83)
        Me.picFilename.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picFilename.Name = "picFilename"
        Me.picFilename.Size = New System.Drawing.Size(16, 16)
        Me.picFilename.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFilename.TabIndex = 243
        Me.picFilename.TabStop = False
        '
        'picJobID
        '
        Me.picJobID.BackColor = System.Drawing.Color.Transparent
        Me.picJobID.Image = My.Resources.Resources.pin_blue
        Me.picJobID.Location = New System.Drawing.Point(8, 35)
        Me.picJobID.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picJobID.Name = "picJobID"
        Me.picJobID.Size = New System.Drawing.Size(16, 16)
        Me.picJobID.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picJobID.TabIndex = 241
        Me.picJobID.TabStop = False
        '
        'picVault
        '
        Me.picVault.BackColor = System.Drawing.Color.Transparent
        Me.picVault.Image = My.Resources.Resources.pin_blue
        Me.picVault.Location = New System.Drawing.Point(12, 35)
        Me.picVault.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picVault.Name = "picVault"
        Me.picVault.Size = New System.Drawing.Size(16, 16)
        Me.picVault.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picVault.TabIndex = 251
        Me.picVault.TabStop = False
        '
        'picRegionEndpoint
        '
        Me.picRegionEndpoint.BackColor = System.Drawing.Color.Transparent
        Me.picRegionEndpoint.Image = My.Resources.Resources.pin_blue
        Me.picRegionEndpoint.Location = New System.Drawing.Point(12, 83)
        Me.picRegionEndpoint.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picRegionEndpoint.Name = "picRegionEndpoint"
        Me.picRegionEndpoint.Size = New System.Drawing.Size(16, 16)
        Me.picRegionEndpoint.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRegionEndpoint.TabIndex = 253
        Me.picRegionEndpoint.TabStop = False
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = My.Resources.Resources.cloud_snowflake_tool
        Me.picIcon.Location = New System.Drawing.Point(12, 285)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 247
        Me.picIcon.TabStop = False
        '
        'picAccesskey
        '
        Me.picAccesskey.BackColor = System.Drawing.Color.Transparent
        Me.picAccesskey.Image = My.Resources.Resources.pin_blue
        Me.picAccesskey.Location = New System.Drawing.Point(12, 131)
        Me.picAccesskey.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picAccesskey.Name = "picAccesskey"
        Me.picAccesskey.Size = New System.Drawing.Size(16, 16)
        Me.picAccesskey.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picAccesskey.TabIndex = 255
        Me.picAccesskey.TabStop = False
        '
        'picSecretKey
        '
        Me.picSecretKey.BackColor = System.Drawing.Color.Transparent
        Me.picSecretKey.Image = My.Resources.Resources.pin_blue
        Me.picSecretKey.Location = New System.Drawing.Point(12, 179)
        Me.picSecretKey.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSecretKey.Name = "picSecretKey"
        Me.picSecretKey.Size = New System.Drawing.Size(16, 16)
        Me.picSecretKey.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSecretKey.TabIndex = 257
        Me.picSecretKey.TabStop = False
        '
        'frmCommandAwsGlacierJobRequest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(856, 329)
        Me.ControlBox = False
        Me.Controls.Add(Me.optArchive)
        Me.Controls.Add(Me.optInventory)
        Me.Controls.Add(Me.KryptonLabel9)
        Me.Controls.Add(Me.panelArchive)
        Me.Controls.Add(Me.picIconSmall)
        Me.Controls.Add(Me.cmbRegionEndpoint)
        Me.Controls.Add(Me.KryptonLabel1)
        Me.Controls.Add(Me.navMain)
        Me.Controls.Add(Me.picVault)
        Me.Controls.Add(Me.picRegionEndpoint)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.KryptonLabel2)
        Me.Controls.Add(Me.txtVault)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.picIcon)
        Me.Controls.Add(Me.picAccesskey)
        Me.Controls.Add(Me.picSecretKey)
        Me.Controls.Add(Me.KryptonLabel4)
        Me.Controls.Add(Me.KryptonLabel3)
        Me.Controls.Add(Me.txtAccessKey)
        Me.Controls.Add(Me.txtSecretKey)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandAwsGlacierJobRequest"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AwsGlacierJobRequest Properties"
        CType(Me.cmbRegionEndpoint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbVarname, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.navMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navMain.ResumeLayout(False)
        CType(Me.pageRequest, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageRequest.ResumeLayout(False)
        Me.pageRequest.PerformLayout()
        CType(Me.pageDownload, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageDownload.ResumeLayout(False)
        Me.pageDownload.PerformLayout()
        CType(Me.panelRecordSet.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelRecordSet.Panel.ResumeLayout(False)
        Me.panelRecordSet.Panel.PerformLayout()
        CType(Me.panelRecordSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelRecordSet.ResumeLayout(False)
        Me.panelArchive.ResumeLayout(False)
        Me.panelArchive.PerformLayout()
        CType(Me.picArchiveID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIconSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSNStopic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTableName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRecordSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFilename, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picJobID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVault, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRegionEndpoint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAccesskey, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSecretKey, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtSNStopic As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picSNStopic As System.Windows.Forms.PictureBox
    Friend WithEvents cmdReloadVariables As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmbVarname As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents navMain As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents pageRequest As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents pageDownload As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents cmdBrowseFile As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtFilename As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picFilename As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel8 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtJobID As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picJobID As System.Windows.Forms.PictureBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents picIconSmall As System.Windows.Forms.PictureBox
    Friend WithEvents optArchive As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optInventory As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents KryptonLabel9 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents panelArchive As System.Windows.Forms.Panel
    Friend WithEvents picArchiveID As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel10 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtArchiveID As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picTableName As System.Windows.Forms.PictureBox
    Friend WithEvents txtTableName As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel11 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picRecordSet As System.Windows.Forms.PictureBox
    Friend WithEvents txtRecordSet As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel12 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents panelRecordSet As ComponentFactory.Krypton.Toolkit.KryptonGroupBox
End Class
