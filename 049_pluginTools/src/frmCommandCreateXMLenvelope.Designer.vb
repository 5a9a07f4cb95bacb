<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandCreateXMLenvelope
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
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.navType = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.pageStandard = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.KryptonLabel9 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtStandardDescription = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picStandardDescription = New System.Windows.Forms.PictureBox()
        Me.pageNordea = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.navNordea = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.pageApplicationRequest = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.cmbNordeaARfiletype = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.cmbNordeaARenvironment = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel8 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtNordeaARTargetId = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picNordeaARTargetId = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtNordeaARcommand = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picNordeaARcommand = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtNordeaARcustomerId = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picNordeaARcustomerId = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.cmdBrowseOutputfile = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtXMLenvelope = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picXMLenvelope = New System.Windows.Forms.PictureBox()
        Me.cmdBrowseDatafile = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtXMLfile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picXMLfile = New System.Windows.Forms.PictureBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.navType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navType.SuspendLayout()
        CType(Me.pageStandard, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageStandard.SuspendLayout()
        CType(Me.picStandardDescription, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageNordea, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageNordea.SuspendLayout()
        CType(Me.navNordea, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navNordea.SuspendLayout()
        CType(Me.pageApplicationRequest, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageApplicationRequest.SuspendLayout()
        CType(Me.cmbNordeaARfiletype, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbNordeaARenvironment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNordeaARTargetId, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNordeaARcommand, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNordeaARcustomerId, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picXMLenvelope, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picXMLfile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel3)
        Me.KryptonPanel.Controls.Add(Me.navType)
        Me.KryptonPanel.Controls.Add(Me.PictureBox1)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseOutputfile)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonPanel.Controls.Add(Me.txtXMLenvelope)
        Me.KryptonPanel.Controls.Add(Me.picXMLenvelope)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseDatafile)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel.Controls.Add(Me.txtXMLfile)
        Me.KryptonPanel.Controls.Add(Me.picXMLfile)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelAlternate
        Me.KryptonPanel.Size = New System.Drawing.Size(486, 409)
        Me.KryptonPanel.TabIndex = 1
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.SuperTip
        Me.KryptonLabel3.Location = New System.Drawing.Point(31, 109)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(97, 26)
        Me.KryptonLabel3.TabIndex = 134
        Me.KryptonLabel3.Values.Text = "Envelope Type"
        '
        'navType
        '
        Me.navType.AllowPageReorder = False
        Me.navType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.navType.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navType.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navType.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navType.Location = New System.Drawing.Point(36, 141)
        Me.navType.Name = "navType"
        Me.navType.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.pageStandard, Me.pageNordea})
        Me.navType.SelectedIndex = 0
        Me.navType.Size = New System.Drawing.Size(438, 218)
        Me.navType.TabIndex = 4
        Me.navType.Text = "KryptonNavigator1"
        '
        'pageStandard
        '
        Me.pageStandard.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageStandard.Controls.Add(Me.KryptonLabel9)
        Me.pageStandard.Controls.Add(Me.txtStandardDescription)
        Me.pageStandard.Controls.Add(Me.picStandardDescription)
        Me.pageStandard.Flags = 65534
        Me.pageStandard.LastVisibleSet = True
        Me.pageStandard.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageStandard.Name = "pageStandard"
        Me.pageStandard.Size = New System.Drawing.Size(436, 191)
        Me.pageStandard.Text = "Standard"
        Me.pageStandard.ToolTipTitle = "Page ToolTip"
        Me.pageStandard.UniqueName = "44CC533458AB497855A6DFD2974ABBC0"
        '
        'KryptonLabel9
        '
        Me.KryptonLabel9.Location = New System.Drawing.Point(29, 10)
        Me.KryptonLabel9.Name = "KryptonLabel9"
        Me.KryptonLabel9.Size = New System.Drawing.Size(79, 20)
        Me.KryptonLabel9.TabIndex = 134
        Me.KryptonLabel9.Values.Text = "Description :"
        '
        'txtStandardDescription
        '
        Me.txtStandardDescription.Location = New System.Drawing.Point(34, 32)
        Me.txtStandardDescription.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtStandardDescription.Name = "txtStandardDescription"
        Me.txtStandardDescription.Size = New System.Drawing.Size(372, 20)
        Me.txtStandardDescription.TabIndex = 132
        '
        'picStandardDescription
        '
        Me.picStandardDescription.BackColor = System.Drawing.Color.Transparent
        Me.picStandardDescription.Image = Global.pluginTools.My.Resources.Resources.pin_blue
        Me.picStandardDescription.Location = New System.Drawing.Point(12, 34)
        Me.picStandardDescription.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picStandardDescription.Name = "picStandardDescription"
        Me.picStandardDescription.Size = New System.Drawing.Size(16, 16)
        Me.picStandardDescription.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picStandardDescription.TabIndex = 133
        Me.picStandardDescription.TabStop = False
        '
        'pageNordea
        '
        Me.pageNordea.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageNordea.Controls.Add(Me.navNordea)
        Me.pageNordea.Flags = 65534
        Me.pageNordea.LastVisibleSet = True
        Me.pageNordea.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageNordea.Name = "pageNordea"
        Me.pageNordea.Size = New System.Drawing.Size(436, 191)
        Me.pageNordea.Text = "Nordea"
        Me.pageNordea.ToolTipTitle = "Page ToolTip"
        Me.pageNordea.UniqueName = "9ED674452ACA41B0D9A7861A1F58FB2E"
        '
        'navNordea
        '
        Me.navNordea.AllowPageReorder = False
        Me.navNordea.Bar.ItemSizing = ComponentFactory.Krypton.Navigator.BarItemSizing.SameWidthAndHeight
        Me.navNordea.Bar.TabBorderStyle = ComponentFactory.Krypton.Toolkit.TabBorderStyle.SlantOutsizeFar
        Me.navNordea.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navNordea.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navNordea.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navNordea.Dock = System.Windows.Forms.DockStyle.Fill
        Me.navNordea.Location = New System.Drawing.Point(0, 0)
        Me.navNordea.Name = "navNordea"
        Me.navNordea.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.pageApplicationRequest})
        Me.navNordea.SelectedIndex = 0
        Me.navNordea.Size = New System.Drawing.Size(436, 191)
        Me.navNordea.TabIndex = 0
        Me.navNordea.Text = "KryptonNavigator1"
        '
        'pageApplicationRequest
        '
        Me.pageApplicationRequest.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageApplicationRequest.Controls.Add(Me.cmbNordeaARfiletype)
        Me.pageApplicationRequest.Controls.Add(Me.cmbNordeaARenvironment)
        Me.pageApplicationRequest.Controls.Add(Me.KryptonLabel8)
        Me.pageApplicationRequest.Controls.Add(Me.KryptonLabel7)
        Me.pageApplicationRequest.Controls.Add(Me.txtNordeaARTargetId)
        Me.pageApplicationRequest.Controls.Add(Me.picNordeaARTargetId)
        Me.pageApplicationRequest.Controls.Add(Me.KryptonLabel6)
        Me.pageApplicationRequest.Controls.Add(Me.KryptonLabel5)
        Me.pageApplicationRequest.Controls.Add(Me.txtNordeaARcommand)
        Me.pageApplicationRequest.Controls.Add(Me.picNordeaARcommand)
        Me.pageApplicationRequest.Controls.Add(Me.KryptonLabel4)
        Me.pageApplicationRequest.Controls.Add(Me.txtNordeaARcustomerId)
        Me.pageApplicationRequest.Controls.Add(Me.picNordeaARcustomerId)
        Me.pageApplicationRequest.Flags = 65534
        Me.pageApplicationRequest.LastVisibleSet = True
        Me.pageApplicationRequest.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageApplicationRequest.Name = "pageApplicationRequest"
        Me.pageApplicationRequest.Size = New System.Drawing.Size(434, 164)
        Me.pageApplicationRequest.Text = "Application Request"
        Me.pageApplicationRequest.ToolTipTitle = "Page ToolTip"
        Me.pageApplicationRequest.UniqueName = "734FC1B2F2004C02D3ACDB95A8961BEC"
        '
        'cmbNordeaARfiletype
        '
        Me.cmbNordeaARfiletype.DropDownWidth = 168
        Me.cmbNordeaARfiletype.Items.AddRange(New Object() {"NDCAPXMLI"})
        Me.cmbNordeaARfiletype.Location = New System.Drawing.Point(237, 32)
        Me.cmbNordeaARfiletype.Name = "cmbNordeaARfiletype"
        Me.cmbNordeaARfiletype.Size = New System.Drawing.Size(168, 21)
        Me.cmbNordeaARfiletype.TabIndex = 8
        Me.cmbNordeaARfiletype.Text = "NDCAPXMLI"
        '
        'cmbNordeaARenvironment
        '
        Me.cmbNordeaARenvironment.DropDownWidth = 168
        Me.cmbNordeaARenvironment.Items.AddRange(New Object() {"PRODUCTION"})
        Me.cmbNordeaARenvironment.Location = New System.Drawing.Point(32, 128)
        Me.cmbNordeaARenvironment.Name = "cmbNordeaARenvironment"
        Me.cmbNordeaARenvironment.Size = New System.Drawing.Size(168, 21)
        Me.cmbNordeaARenvironment.TabIndex = 7
        Me.cmbNordeaARenvironment.Text = "PRODUCTION"
        '
        'KryptonLabel8
        '
        Me.KryptonLabel8.Location = New System.Drawing.Point(232, 11)
        Me.KryptonLabel8.Name = "KryptonLabel8"
        Me.KryptonLabel8.Size = New System.Drawing.Size(61, 20)
        Me.KryptonLabel8.TabIndex = 143
        Me.KryptonLabel8.Values.Text = "FileType :"
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(232, 59)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(62, 20)
        Me.KryptonLabel7.TabIndex = 140
        Me.KryptonLabel7.Values.Text = "TargetId :"
        '
        'txtNordeaARTargetId
        '
        Me.txtNordeaARTargetId.Location = New System.Drawing.Point(237, 81)
        Me.txtNordeaARTargetId.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtNordeaARTargetId.Name = "txtNordeaARTargetId"
        Me.txtNordeaARTargetId.Size = New System.Drawing.Size(168, 20)
        Me.txtNordeaARTargetId.TabIndex = 9
        '
        'picNordeaARTargetId
        '
        Me.picNordeaARTargetId.BackColor = System.Drawing.Color.Transparent
        Me.picNordeaARTargetId.Image = Global.pluginTools.My.Resources.Resources.pin_blue
        Me.picNordeaARTargetId.Location = New System.Drawing.Point(215, 83)
        Me.picNordeaARTargetId.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picNordeaARTargetId.Name = "picNordeaARTargetId"
        Me.picNordeaARTargetId.Size = New System.Drawing.Size(16, 16)
        Me.picNordeaARTargetId.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picNordeaARTargetId.TabIndex = 139
        Me.picNordeaARTargetId.TabStop = False
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.Location = New System.Drawing.Point(27, 107)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(86, 20)
        Me.KryptonLabel6.TabIndex = 137
        Me.KryptonLabel6.Values.Text = "Environment :"
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(27, 59)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(73, 20)
        Me.KryptonLabel5.TabIndex = 134
        Me.KryptonLabel5.Values.Text = "Command :"
        '
        'txtNordeaARcommand
        '
        Me.txtNordeaARcommand.Location = New System.Drawing.Point(32, 81)
        Me.txtNordeaARcommand.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtNordeaARcommand.Name = "txtNordeaARcommand"
        Me.txtNordeaARcommand.Size = New System.Drawing.Size(168, 20)
        Me.txtNordeaARcommand.TabIndex = 6
        '
        'picNordeaARcommand
        '
        Me.picNordeaARcommand.BackColor = System.Drawing.Color.Transparent
        Me.picNordeaARcommand.Image = Global.pluginTools.My.Resources.Resources.pin_blue
        Me.picNordeaARcommand.Location = New System.Drawing.Point(10, 83)
        Me.picNordeaARcommand.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picNordeaARcommand.Name = "picNordeaARcommand"
        Me.picNordeaARcommand.Size = New System.Drawing.Size(16, 16)
        Me.picNordeaARcommand.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picNordeaARcommand.TabIndex = 133
        Me.picNordeaARcommand.TabStop = False
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(27, 11)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(80, 20)
        Me.KryptonLabel4.TabIndex = 131
        Me.KryptonLabel4.Values.Text = "CustomerId :"
        '
        'txtNordeaARcustomerId
        '
        Me.txtNordeaARcustomerId.Location = New System.Drawing.Point(32, 33)
        Me.txtNordeaARcustomerId.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtNordeaARcustomerId.Name = "txtNordeaARcustomerId"
        Me.txtNordeaARcustomerId.Size = New System.Drawing.Size(168, 20)
        Me.txtNordeaARcustomerId.TabIndex = 5
        '
        'picNordeaARcustomerId
        '
        Me.picNordeaARcustomerId.BackColor = System.Drawing.Color.Transparent
        Me.picNordeaARcustomerId.Image = Global.pluginTools.My.Resources.Resources.pin_blue
        Me.picNordeaARcustomerId.Location = New System.Drawing.Point(10, 35)
        Me.picNordeaARcustomerId.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picNordeaARcustomerId.Name = "picNordeaARcustomerId"
        Me.picNordeaARcustomerId.Size = New System.Drawing.Size(16, 16)
        Me.picNordeaARcustomerId.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picNordeaARcustomerId.TabIndex = 130
        Me.picNordeaARcustomerId.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = Global.pluginTools.My.Resources.Resources.document_tag_earth1
        Me.PictureBox1.Location = New System.Drawing.Point(48, 365)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 124
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(363, 372)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 11
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(48, 372)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(308, 25)
        Me.cmdOk.TabIndex = 10
        Me.cmdOk.Values.Text = "&Ok"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = Global.pluginTools.My.Resources.Resources.document_tag_earth
        Me.picIcon.Location = New System.Drawing.Point(12, 365)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 123
        Me.picIcon.TabStop = False
        '
        'cmdBrowseOutputfile
        '
        Me.cmdBrowseOutputfile.AutoSize = True
        Me.cmdBrowseOutputfile.Location = New System.Drawing.Point(449, 79)
        Me.cmdBrowseOutputfile.Name = "cmdBrowseOutputfile"
        Me.cmdBrowseOutputfile.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseOutputfile.TabIndex = 3
        Me.cmdBrowseOutputfile.Values.Image = Global.pluginTools.My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseOutputfile.Values.Text = ""
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(31, 61)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(113, 20)
        Me.KryptonLabel2.TabIndex = 132
        Me.KryptonLabel2.Values.Text = "XML Envelope file :"
        '
        'txtXMLenvelope
        '
        Me.txtXMLenvelope.Location = New System.Drawing.Point(36, 83)
        Me.txtXMLenvelope.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtXMLenvelope.Name = "txtXMLenvelope"
        Me.txtXMLenvelope.Size = New System.Drawing.Size(407, 20)
        Me.txtXMLenvelope.TabIndex = 2
        '
        'picXMLenvelope
        '
        Me.picXMLenvelope.BackColor = System.Drawing.Color.Transparent
        Me.picXMLenvelope.Image = Global.pluginTools.My.Resources.Resources.pin_blue
        Me.picXMLenvelope.Location = New System.Drawing.Point(14, 85)
        Me.picXMLenvelope.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picXMLenvelope.Name = "picXMLenvelope"
        Me.picXMLenvelope.Size = New System.Drawing.Size(16, 16)
        Me.picXMLenvelope.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picXMLenvelope.TabIndex = 131
        Me.picXMLenvelope.TabStop = False
        '
        'cmdBrowseDatafile
        '
        Me.cmdBrowseDatafile.AutoSize = True
        Me.cmdBrowseDatafile.Location = New System.Drawing.Point(449, 31)
        Me.cmdBrowseDatafile.Name = "cmdBrowseDatafile"
        Me.cmdBrowseDatafile.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseDatafile.TabIndex = 1
        Me.cmdBrowseDatafile.Values.Image = Global.pluginTools.My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseDatafile.Values.Text = ""
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(31, 13)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(138, 20)
        Me.KryptonLabel1.TabIndex = 128
        Me.KryptonLabel1.Values.Text = "File to put in envelope :"
        '
        'txtXMLfile
        '
        Me.txtXMLfile.Location = New System.Drawing.Point(36, 35)
        Me.txtXMLfile.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtXMLfile.Name = "txtXMLfile"
        Me.txtXMLfile.Size = New System.Drawing.Size(407, 20)
        Me.txtXMLfile.TabIndex = 0
        '
        'picXMLfile
        '
        Me.picXMLfile.BackColor = System.Drawing.Color.Transparent
        Me.picXMLfile.Image = Global.pluginTools.My.Resources.Resources.pin_blue
        Me.picXMLfile.Location = New System.Drawing.Point(14, 37)
        Me.picXMLfile.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picXMLfile.Name = "picXMLfile"
        Me.picXMLfile.Size = New System.Drawing.Size(16, 16)
        Me.picXMLfile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picXMLfile.TabIndex = 127
        Me.picXMLfile.TabStop = False
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frmCommandCreateXMLenvelope
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(486, 409)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandCreateXMLenvelope"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CreateXMLenvelope Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.navType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navType.ResumeLayout(False)
        CType(Me.pageStandard, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageStandard.ResumeLayout(False)
        Me.pageStandard.PerformLayout()
        CType(Me.picStandardDescription, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageNordea, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageNordea.ResumeLayout(False)
        CType(Me.navNordea, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navNordea.ResumeLayout(False)
        CType(Me.pageApplicationRequest, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageApplicationRequest.ResumeLayout(False)
        Me.pageApplicationRequest.PerformLayout()
        CType(Me.cmbNordeaARfiletype, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbNordeaARenvironment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNordeaARTargetId, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNordeaARcommand, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNordeaARcustomerId, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picXMLenvelope, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picXMLfile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdBrowseOutputfile As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtXMLenvelope As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picXMLenvelope As System.Windows.Forms.PictureBox
    Friend WithEvents cmdBrowseDatafile As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtXMLfile As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picXMLfile As System.Windows.Forms.PictureBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents navType As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents pageNordea As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents navNordea As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents pageApplicationRequest As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtNordeaARcustomerId As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picNordeaARcustomerId As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtNordeaARcommand As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picNordeaARcommand As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtNordeaARTargetId As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picNordeaARTargetId As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel8 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmbNordeaARfiletype As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents cmbNordeaARenvironment As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents pageStandard As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents KryptonLabel9 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtStandardDescription As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picStandardDescription As System.Windows.Forms.PictureBox
End Class
