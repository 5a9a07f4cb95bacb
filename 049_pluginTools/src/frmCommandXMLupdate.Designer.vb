<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandXMLupdate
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
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.navOption = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.pageUpdateValue = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.navMetadata = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage1 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.gridConfiguration = New ComponentFactory.Krypton.Toolkit.KryptonDataGridView()
        Me.colTagName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTagValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCurrentValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.pageRemoveTags = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.KryptonLabel9 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.navRules = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage2 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.gridRules = New ComponentFactory.Krypton.Toolkit.KryptonDataGridView()
        Me.colID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colXpathQuery = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.KryptonLabel8 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picRemoveConfigFile = New System.Windows.Forms.PictureBox()
        Me.txtRemoveConfigFile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdBrowseConfigFile = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.optKeepMatch = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optRemoveMatch = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.picRemoveMainTag = New System.Windows.Forms.PictureBox()
        Me.txtRemoveMainTag = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbEncoding = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picEncoding = New System.Windows.Forms.PictureBox()
        Me.chkUpdateInputfile = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.picXMLoutput = New System.Windows.Forms.PictureBox()
        Me.txtXMLoutput = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdBrowseOutput = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picXMLinput = New System.Windows.Forms.PictureBox()
        Me.txtXMLinput = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdBrowseXMLinput = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.pageINsert = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.picInsertXPATH = New System.Windows.Forms.PictureBox()
        Me.txtInsertXPATH = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel10 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picInsertNewElement = New System.Windows.Forms.PictureBox()
        Me.txtInsertNewElement = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel11 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picInsertNewPrefix = New System.Windows.Forms.PictureBox()
        Me.txtInsertNewPrefix = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel12 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picInsertNewValue = New System.Windows.Forms.PictureBox()
        Me.txtInsertNewValue = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel13 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.navOption, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navOption.SuspendLayout()
        CType(Me.pageUpdateValue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageUpdateValue.SuspendLayout()
        CType(Me.navMetadata, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navMetadata.SuspendLayout()
        CType(Me.KryptonPage1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage1.SuspendLayout()
        CType(Me.gridConfiguration, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageRemoveTags, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageRemoveTags.SuspendLayout()
        CType(Me.navRules, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navRules.SuspendLayout()
        CType(Me.KryptonPage2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage2.SuspendLayout()
        CType(Me.gridRules, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRemoveConfigFile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRemoveMainTag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbEncoding, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEncoding, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picXMLoutput, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picXMLinput, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageINsert, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageINsert.SuspendLayout()
        CType(Me.picInsertXPATH, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picInsertNewElement, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picInsertNewPrefix, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picInsertNewValue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel6)
        Me.KryptonPanel.Controls.Add(Me.navOption)
        Me.KryptonPanel.Controls.Add(Me.cmbEncoding)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel4)
        Me.KryptonPanel.Controls.Add(Me.picEncoding)
        Me.KryptonPanel.Controls.Add(Me.chkUpdateInputfile)
        Me.KryptonPanel.Controls.Add(Me.picXMLoutput)
        Me.KryptonPanel.Controls.Add(Me.txtXMLoutput)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseOutput)
        Me.KryptonPanel.Controls.Add(Me.picXMLinput)
        Me.KryptonPanel.Controls.Add(Me.txtXMLinput)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseXMLinput)
        Me.KryptonPanel.Controls.Add(Me.PictureBox1)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.HeaderCustom2
        Me.KryptonPanel.Size = New System.Drawing.Size(907, 592)
        Me.KryptonPanel.TabIndex = 0
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KryptonLabel6.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.ToolTip
        Me.KryptonLabel6.Location = New System.Drawing.Point(562, 140)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(331, 22)
        Me.KryptonLabel6.TabIndex = 177
        Me.KryptonLabel6.Values.Text = "note: only the function of the selected tab will be executed!"
        '
        'navOption
        '
        Me.navOption.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.navOption.Bar.ItemSizing = ComponentFactory.Krypton.Navigator.BarItemSizing.SameWidthAndHeight
        Me.navOption.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navOption.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navOption.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navOption.Location = New System.Drawing.Point(12, 139)
        Me.navOption.Name = "navOption"
        Me.navOption.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.pageUpdateValue, Me.pageRemoveTags, Me.pageINsert})
        Me.navOption.SelectedIndex = 0
        Me.navOption.Size = New System.Drawing.Size(883, 403)
        Me.navOption.TabIndex = 176
        Me.navOption.Text = "KryptonNavigator1"
        '
        'pageUpdateValue
        '
        Me.pageUpdateValue.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageUpdateValue.Controls.Add(Me.navMetadata)
        Me.pageUpdateValue.Controls.Add(Me.KryptonLabel3)
        Me.pageUpdateValue.Flags = 65534
        Me.pageUpdateValue.LastVisibleSet = True
        Me.pageUpdateValue.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageUpdateValue.Name = "pageUpdateValue"
        Me.pageUpdateValue.Size = New System.Drawing.Size(881, 376)
        Me.pageUpdateValue.Text = "Update Value(s)"
        Me.pageUpdateValue.ToolTipTitle = "Page ToolTip"
        Me.pageUpdateValue.UniqueName = "B58605139E524028DCAEEAC257AD7045"
        '
        'navMetadata
        '
        Me.navMetadata.AllowPageReorder = False
        Me.navMetadata.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navMetadata.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navMetadata.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navMetadata.Dock = System.Windows.Forms.DockStyle.Top
        Me.navMetadata.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.navMetadata.Header.HeaderVisibleSecondary = False
        Me.navMetadata.Location = New System.Drawing.Point(0, 0)
        Me.navMetadata.Name = "navMetadata"
        Me.navMetadata.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.Panel
        Me.navMetadata.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage1})
        Me.navMetadata.SelectedIndex = 0
        Me.navMetadata.Size = New System.Drawing.Size(881, 337)
        Me.navMetadata.TabIndex = 166
        Me.navMetadata.Text = "KryptonNavigator1"
        '
        'KryptonPage1
        '
        Me.KryptonPage1.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage1.Controls.Add(Me.gridConfiguration)
        Me.KryptonPage1.Flags = 65534
        Me.KryptonPage1.LastVisibleSet = True
        Me.KryptonPage1.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage1.Name = "KryptonPage1"
        Me.KryptonPage1.Size = New System.Drawing.Size(879, 314)
        Me.KryptonPage1.Text = "Configuration"
        Me.KryptonPage1.TextTitle = ""
        Me.KryptonPage1.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage1.UniqueName = "AAC54A71E79144572290D28AAB548AF2"
        '
        'gridConfiguration
        '
        Me.gridConfiguration.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colTagName, Me.colTagValue, Me.colCurrentValue})
        Me.gridConfiguration.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridConfiguration.Location = New System.Drawing.Point(0, 0)
        Me.gridConfiguration.Name = "gridConfiguration"
        Me.gridConfiguration.Size = New System.Drawing.Size(879, 314)
        Me.gridConfiguration.TabIndex = 7
        '
        'colTagName
        '
        Me.colTagName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colTagName.HeaderText = "XPath Query"
        Me.colTagName.MinimumWidth = 100
        Me.colTagName.Name = "colTagName"
        Me.colTagName.Width = 102
        '
        'colTagValue
        '
        Me.colTagValue.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colTagValue.HeaderText = "New Value"
        Me.colTagValue.MinimumWidth = 100
        Me.colTagValue.Name = "colTagValue"
        '
        'colCurrentValue
        '
        Me.colCurrentValue.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colCurrentValue.HeaderText = "Current Value"
        Me.colCurrentValue.Name = "colCurrentValue"
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.KryptonLabel3.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.SuperTip
        Me.KryptonLabel3.Location = New System.Drawing.Point(0, 334)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(881, 42)
        Me.KryptonLabel3.TabIndex = 175
        Me.KryptonLabel3.Values.Text = "If ""Current Value"" is not empty ""New Value"" will only be set if the query" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "returns ""Current Value""."
        '
        'pageRemoveTags
        '
        Me.pageRemoveTags.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageRemoveTags.Controls.Add(Me.KryptonLabel9)
        Me.pageRemoveTags.Controls.Add(Me.navRules)
        Me.pageRemoveTags.Controls.Add(Me.KryptonLabel8)
        Me.pageRemoveTags.Controls.Add(Me.picRemoveConfigFile)
        Me.pageRemoveTags.Controls.Add(Me.txtRemoveConfigFile)
        Me.pageRemoveTags.Controls.Add(Me.KryptonLabel7)
        Me.pageRemoveTags.Controls.Add(Me.cmdBrowseConfigFile)
        Me.pageRemoveTags.Controls.Add(Me.optKeepMatch)
        Me.pageRemoveTags.Controls.Add(Me.optRemoveMatch)
        Me.pageRemoveTags.Controls.Add(Me.picRemoveMainTag)
        Me.pageRemoveTags.Controls.Add(Me.txtRemoveMainTag)
        Me.pageRemoveTags.Controls.Add(Me.KryptonLabel5)
        Me.pageRemoveTags.Flags = 65534
        Me.pageRemoveTags.LastVisibleSet = True
        Me.pageRemoveTags.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageRemoveTags.Name = "pageRemoveTags"
        Me.pageRemoveTags.Size = New System.Drawing.Size(881, 376)
        Me.pageRemoveTags.Text = "Keep/Remove Record(s)"
        Me.pageRemoveTags.ToolTipTitle = "Page ToolTip"
        Me.pageRemoveTags.UniqueName = "88B7A09B6CCA4656AFA49E89BBCA9597"
        '
        'KryptonLabel9
        '
        Me.KryptonLabel9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KryptonLabel9.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.ToolTip
        Me.KryptonLabel9.Location = New System.Drawing.Point(257, 108)
        Me.KryptonLabel9.Name = "KryptonLabel9"
        Me.KryptonLabel9.Size = New System.Drawing.Size(357, 22)
        Me.KryptonLabel9.TabIndex = 179
        Me.KryptonLabel9.Values.Text = "syntax for configuration file, one rule per line : ID]#[XPath Query"
        '
        'navRules
        '
        Me.navRules.AllowPageReorder = False
        Me.navRules.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navRules.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navRules.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navRules.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.navRules.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.navRules.Header.HeaderVisibleSecondary = False
        Me.navRules.Location = New System.Drawing.Point(0, 136)
        Me.navRules.Name = "navRules"
        Me.navRules.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.Panel
        Me.navRules.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage2})
        Me.navRules.SelectedIndex = 0
        Me.navRules.Size = New System.Drawing.Size(881, 218)
        Me.navRules.TabIndex = 167
        Me.navRules.Text = "KryptonNavigator1"
        '
        'KryptonPage2
        '
        Me.KryptonPage2.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage2.Controls.Add(Me.gridRules)
        Me.KryptonPage2.Flags = 65534
        Me.KryptonPage2.LastVisibleSet = True
        Me.KryptonPage2.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage2.Name = "KryptonPage2"
        Me.KryptonPage2.Size = New System.Drawing.Size(879, 195)
        Me.KryptonPage2.Text = "Match Rules"
        Me.KryptonPage2.TextTitle = ""
        Me.KryptonPage2.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage2.UniqueName = "AAC54A71E79144572290D28AAB548AF2"
        '
        'gridRules
        '
        Me.gridRules.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colID, Me.colXpathQuery})
        Me.gridRules.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridRules.Location = New System.Drawing.Point(0, 0)
        Me.gridRules.Name = "gridRules"
        Me.gridRules.Size = New System.Drawing.Size(879, 195)
        Me.gridRules.TabIndex = 138
        '
        'colID
        '
        Me.colID.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colID.HeaderText = "ID"
        Me.colID.MinimumWidth = 50
        Me.colID.Name = "colID"
        Me.colID.Width = 50
        '
        'colXpathQuery
        '
        Me.colXpathQuery.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colXpathQuery.HeaderText = "XPath Query"
        Me.colXpathQuery.MinimumWidth = 100
        Me.colXpathQuery.Name = "colXpathQuery"
        '
        'KryptonLabel8
        '
        Me.KryptonLabel8.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.KryptonLabel8.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.ToolTip
        Me.KryptonLabel8.Location = New System.Drawing.Point(0, 354)
        Me.KryptonLabel8.Name = "KryptonLabel8"
        Me.KryptonLabel8.Size = New System.Drawing.Size(881, 22)
        Me.KryptonLabel8.TabIndex = 178
        Me.KryptonLabel8.Values.Text = "All queries with the same 'ID' must match for a record to be selected."
        '
        'picRemoveConfigFile
        '
        Me.picRemoveConfigFile.BackColor = System.Drawing.Color.Transparent
        Me.picRemoveConfigFile.Image = My.Resources.Resources.pin_blue
        Me.picRemoveConfigFile.Location = New System.Drawing.Point(14, 84)
        Me.picRemoveConfigFile.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picRemoveConfigFile.Name = "picRemoveConfigFile"
        Me.picRemoveConfigFile.Size = New System.Drawing.Size(16, 16)
        Me.picRemoveConfigFile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRemoveConfigFile.TabIndex = 170
        Me.picRemoveConfigFile.TabStop = False
        '
        'txtRemoveConfigFile
        '
        Me.txtRemoveConfigFile.Location = New System.Drawing.Point(36, 82)
        Me.txtRemoveConfigFile.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtRemoveConfigFile.Name = "txtRemoveConfigFile"
        Me.txtRemoveConfigFile.Size = New System.Drawing.Size(797, 23)
        Me.txtRemoveConfigFile.TabIndex = 136
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(31, 60)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(198, 20)
        Me.KryptonLabel7.TabIndex = 171
        Me.KryptonLabel7.Values.Text = "Load rules from configuration file :"
        '
        'cmdBrowseConfigFile
        '
        Me.cmdBrowseConfigFile.AutoSize = True
        Me.cmdBrowseConfigFile.Location = New System.Drawing.Point(839, 78)
        Me.cmdBrowseConfigFile.Name = "cmdBrowseConfigFile"
        Me.cmdBrowseConfigFile.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseConfigFile.TabIndex = 137
        Me.cmdBrowseConfigFile.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseConfigFile.Values.Text = ""
        '
        'optKeepMatch
        '
        Me.optKeepMatch.Checked = True
        Me.optKeepMatch.Location = New System.Drawing.Point(545, 32)
        Me.optKeepMatch.Name = "optKeepMatch"
        Me.optKeepMatch.Size = New System.Drawing.Size(148, 20)
        Me.optKeepMatch.TabIndex = 134
        Me.optKeepMatch.Values.Text = "Keep matching records"
        '
        'optRemoveMatch
        '
        Me.optRemoveMatch.Location = New System.Drawing.Point(699, 32)
        Me.optRemoveMatch.Name = "optRemoveMatch"
        Me.optRemoveMatch.Size = New System.Drawing.Size(165, 20)
        Me.optRemoveMatch.TabIndex = 135
        Me.optRemoveMatch.Values.Text = "Remove matching records"
        '
        'picRemoveMainTag
        '
        Me.picRemoveMainTag.BackColor = System.Drawing.Color.Transparent
        Me.picRemoveMainTag.Image = My.Resources.Resources.pin_blue
        Me.picRemoveMainTag.Location = New System.Drawing.Point(14, 33)
        Me.picRemoveMainTag.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picRemoveMainTag.Name = "picRemoveMainTag"
        Me.picRemoveMainTag.Size = New System.Drawing.Size(16, 16)
        Me.picRemoveMainTag.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRemoveMainTag.TabIndex = 134
        Me.picRemoveMainTag.TabStop = False
        '
        'txtRemoveMainTag
        '
        Me.txtRemoveMainTag.Location = New System.Drawing.Point(36, 31)
        Me.txtRemoveMainTag.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtRemoveMainTag.Name = "txtRemoveMainTag"
        Me.txtRemoveMainTag.Size = New System.Drawing.Size(503, 23)
        Me.txtRemoveMainTag.TabIndex = 133
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(31, 9)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(227, 20)
        Me.KryptonLabel5.TabIndex = 135
        Me.KryptonLabel5.Values.Text = "XPath of main records to keep/remove :"
        '
        'cmbEncoding
        '
        Me.cmbEncoding.DropDownWidth = 137
        Me.cmbEncoding.Location = New System.Drawing.Point(696, 56)
        Me.cmbEncoding.Name = "cmbEncoding"
        Me.cmbEncoding.Size = New System.Drawing.Size(168, 21)
        Me.cmbEncoding.Sorted = True
        Me.cmbEncoding.TabIndex = 3
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(604, 57)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(67, 20)
        Me.KryptonLabel4.TabIndex = 174
        Me.KryptonLabel4.Values.Text = "Encoding :"
        '
        'picEncoding
        '
        Me.picEncoding.BackColor = System.Drawing.Color.Transparent
        Me.picEncoding.Image = My.Resources.Resources.pin_blue
        Me.picEncoding.Location = New System.Drawing.Point(674, 59)
        Me.picEncoding.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picEncoding.Name = "picEncoding"
        Me.picEncoding.Size = New System.Drawing.Size(16, 16)
        Me.picEncoding.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picEncoding.TabIndex = 173
        Me.picEncoding.TabStop = False
        '
        'chkUpdateInputfile
        '
        Me.chkUpdateInputfile.Location = New System.Drawing.Point(32, 57)
        Me.chkUpdateInputfile.Name = "chkUpdateInputfile"
        Me.chkUpdateInputfile.Size = New System.Drawing.Size(115, 20)
        Me.chkUpdateInputfile.TabIndex = 2
        Me.chkUpdateInputfile.Values.Text = "Update input file"
        '
        'picXMLoutput
        '
        Me.picXMLoutput.BackColor = System.Drawing.Color.Transparent
        Me.picXMLoutput.Image = My.Resources.Resources.pin_blue
        Me.picXMLoutput.Location = New System.Drawing.Point(10, 107)
        Me.picXMLoutput.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picXMLoutput.Name = "picXMLoutput"
        Me.picXMLoutput.Size = New System.Drawing.Size(16, 16)
        Me.picXMLoutput.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picXMLoutput.TabIndex = 169
        Me.picXMLoutput.TabStop = False
        '
        'txtXMLoutput
        '
        Me.txtXMLoutput.Location = New System.Drawing.Point(32, 105)
        Me.txtXMLoutput.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtXMLoutput.Name = "txtXMLoutput"
        Me.txtXMLoutput.Size = New System.Drawing.Size(832, 23)
        Me.txtXMLoutput.TabIndex = 4
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(27, 83)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(101, 20)
        Me.KryptonLabel2.TabIndex = 170
        Me.KryptonLabel2.Values.Text = "XML output file :"
        '
        'cmdBrowseOutput
        '
        Me.cmdBrowseOutput.AutoSize = True
        Me.cmdBrowseOutput.Location = New System.Drawing.Point(870, 101)
        Me.cmdBrowseOutput.Name = "cmdBrowseOutput"
        Me.cmdBrowseOutput.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseOutput.TabIndex = 5
        Me.cmdBrowseOutput.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseOutput.Values.Text = ""
        '
        'picXMLinput
        '
        Me.picXMLinput.BackColor = System.Drawing.Color.Transparent
        Me.picXMLinput.Image = My.Resources.Resources.pin_blue
        Me.picXMLinput.Location = New System.Drawing.Point(10, 30)
        Me.picXMLinput.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picXMLinput.Name = "picXMLinput"
        Me.picXMLinput.Size = New System.Drawing.Size(16, 16)
        Me.picXMLinput.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picXMLinput.TabIndex = 131
        Me.picXMLinput.TabStop = False
        '
        'txtXMLinput
        '
        Me.txtXMLinput.Location = New System.Drawing.Point(32, 28)
        Me.txtXMLinput.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtXMLinput.Name = "txtXMLinput"
        Me.txtXMLinput.Size = New System.Drawing.Size(832, 23)
        Me.txtXMLinput.TabIndex = 0
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(27, 6)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(92, 20)
        Me.KryptonLabel1.TabIndex = 132
        Me.KryptonLabel1.Values.Text = "XML input file :"
        '
        'cmdBrowseXMLinput
        '
        Me.cmdBrowseXMLinput.AutoSize = True
        Me.cmdBrowseXMLinput.Location = New System.Drawing.Point(870, 24)
        Me.cmdBrowseXMLinput.Name = "cmdBrowseXMLinput"
        Me.cmdBrowseXMLinput.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseXMLinput.TabIndex = 1
        Me.cmdBrowseXMLinput.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseXMLinput.Values.Text = ""
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.xsl_16
        Me.PictureBox1.Location = New System.Drawing.Point(48, 548)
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
        Me.cmdCancel.Location = New System.Drawing.Point(784, 555)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 8
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(48, 555)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(729, 25)
        Me.cmdOk.TabIndex = 7
        Me.cmdOk.Values.Text = "&Ok"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = My.Resources.Resources.xsl_32
        Me.picIcon.Location = New System.Drawing.Point(12, 548)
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
        'pageINsert
        '
        Me.pageINsert.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageINsert.Controls.Add(Me.picInsertNewValue)
        Me.pageINsert.Controls.Add(Me.txtInsertNewValue)
        Me.pageINsert.Controls.Add(Me.KryptonLabel13)
        Me.pageINsert.Controls.Add(Me.picInsertNewPrefix)
        Me.pageINsert.Controls.Add(Me.txtInsertNewPrefix)
        Me.pageINsert.Controls.Add(Me.KryptonLabel12)
        Me.pageINsert.Controls.Add(Me.picInsertNewElement)
        Me.pageINsert.Controls.Add(Me.txtInsertNewElement)
        Me.pageINsert.Controls.Add(Me.KryptonLabel11)
        Me.pageINsert.Controls.Add(Me.picInsertXPATH)
        Me.pageINsert.Controls.Add(Me.txtInsertXPATH)
        Me.pageINsert.Controls.Add(Me.KryptonLabel10)
        Me.pageINsert.Flags = 65534
        Me.pageINsert.LastVisibleSet = True
        Me.pageINsert.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageINsert.Name = "pageINsert"
        Me.pageINsert.Size = New System.Drawing.Size(881, 376)
        Me.pageINsert.Text = "Insert"
        Me.pageINsert.ToolTipTitle = "Page ToolTip"
        Me.pageINsert.UniqueName = "552B88E0BD2D4D19D29279A816C919B5"
        '
        'picInsertXPATH
        '
        Me.picInsertXPATH.BackColor = System.Drawing.Color.Transparent
        Me.picInsertXPATH.Image = My.Resources.Resources.pin_blue
        Me.picInsertXPATH.Location = New System.Drawing.Point(14, 33)
        Me.picInsertXPATH.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picInsertXPATH.Name = "picInsertXPATH"
        Me.picInsertXPATH.Size = New System.Drawing.Size(16, 16)
        Me.picInsertXPATH.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picInsertXPATH.TabIndex = 137
        Me.picInsertXPATH.TabStop = False
        '
        'txtInsertXPATH
        '
        Me.txtInsertXPATH.Location = New System.Drawing.Point(36, 31)
        Me.txtInsertXPATH.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtInsertXPATH.Name = "txtInsertXPATH"
        Me.txtInsertXPATH.Size = New System.Drawing.Size(815, 23)
        Me.txtInsertXPATH.TabIndex = 136
        '
        'KryptonLabel10
        '
        Me.KryptonLabel10.Location = New System.Drawing.Point(31, 9)
        Me.KryptonLabel10.Name = "KryptonLabel10"
        Me.KryptonLabel10.Size = New System.Drawing.Size(218, 20)
        Me.KryptonLabel10.TabIndex = 138
        Me.KryptonLabel10.Values.Text = "XPath query to insert element before :"
        '
        'picInsertNewElement
        '
        Me.picInsertNewElement.BackColor = System.Drawing.Color.Transparent
        Me.picInsertNewElement.Image = My.Resources.Resources.pin_blue
        Me.picInsertNewElement.Location = New System.Drawing.Point(14, 84)
        Me.picInsertNewElement.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picInsertNewElement.Name = "picInsertNewElement"
        Me.picInsertNewElement.Size = New System.Drawing.Size(16, 16)
        Me.picInsertNewElement.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picInsertNewElement.TabIndex = 140
        Me.picInsertNewElement.TabStop = False
        '
        'txtInsertNewElement
        '
        Me.txtInsertNewElement.Location = New System.Drawing.Point(36, 82)
        Me.txtInsertNewElement.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtInsertNewElement.Name = "txtInsertNewElement"
        Me.txtInsertNewElement.Size = New System.Drawing.Size(815, 23)
        Me.txtInsertNewElement.TabIndex = 139
        '
        'KryptonLabel11
        '
        Me.KryptonLabel11.Location = New System.Drawing.Point(31, 60)
        Me.KryptonLabel11.Name = "KryptonLabel11"
        Me.KryptonLabel11.Size = New System.Drawing.Size(123, 20)
        Me.KryptonLabel11.TabIndex = 141
        Me.KryptonLabel11.Values.Text = "New element name :"
        '
        'picInsertNewPrefix
        '
        Me.picInsertNewPrefix.BackColor = System.Drawing.Color.Transparent
        Me.picInsertNewPrefix.Image = My.Resources.Resources.pin_blue
        Me.picInsertNewPrefix.Location = New System.Drawing.Point(14, 186)
        Me.picInsertNewPrefix.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picInsertNewPrefix.Name = "picInsertNewPrefix"
        Me.picInsertNewPrefix.Size = New System.Drawing.Size(16, 16)
        Me.picInsertNewPrefix.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picInsertNewPrefix.TabIndex = 143
        Me.picInsertNewPrefix.TabStop = False
        '
        'txtInsertNewPrefix
        '
        Me.txtInsertNewPrefix.Location = New System.Drawing.Point(36, 184)
        Me.txtInsertNewPrefix.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtInsertNewPrefix.Name = "txtInsertNewPrefix"
        Me.txtInsertNewPrefix.Size = New System.Drawing.Size(815, 23)
        Me.txtInsertNewPrefix.TabIndex = 142
        '
        'KryptonLabel12
        '
        Me.KryptonLabel12.Location = New System.Drawing.Point(31, 162)
        Me.KryptonLabel12.Name = "KryptonLabel12"
        Me.KryptonLabel12.Size = New System.Drawing.Size(187, 20)
        Me.KryptonLabel12.TabIndex = 144
        Me.KryptonLabel12.Values.Text = "New element namespace prefix :"
        '
        'picInsertNewValue
        '
        Me.picInsertNewValue.BackColor = System.Drawing.Color.Transparent
        Me.picInsertNewValue.Image = My.Resources.Resources.pin_blue
        Me.picInsertNewValue.Location = New System.Drawing.Point(14, 135)
        Me.picInsertNewValue.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picInsertNewValue.Name = "picInsertNewValue"
        Me.picInsertNewValue.Size = New System.Drawing.Size(16, 16)
        Me.picInsertNewValue.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picInsertNewValue.TabIndex = 146
        Me.picInsertNewValue.TabStop = False
        '
        'txtInsertNewValue
        '
        Me.txtInsertNewValue.Location = New System.Drawing.Point(36, 133)
        Me.txtInsertNewValue.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtInsertNewValue.Name = "txtInsertNewValue"
        Me.txtInsertNewValue.Size = New System.Drawing.Size(815, 23)
        Me.txtInsertNewValue.TabIndex = 145
        '
        'KryptonLabel13
        '
        Me.KryptonLabel13.Location = New System.Drawing.Point(31, 111)
        Me.KryptonLabel13.Name = "KryptonLabel13"
        Me.KryptonLabel13.Size = New System.Drawing.Size(121, 20)
        Me.KryptonLabel13.TabIndex = 147
        Me.KryptonLabel13.Values.Text = "New element value :"
        '
        'frmCommandXMLupdate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(907, 592)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandXMLupdate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "XMLupdate Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.navOption, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navOption.ResumeLayout(False)
        CType(Me.pageUpdateValue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageUpdateValue.ResumeLayout(False)
        Me.pageUpdateValue.PerformLayout()
        CType(Me.navMetadata, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navMetadata.ResumeLayout(False)
        CType(Me.KryptonPage1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage1.ResumeLayout(False)
        CType(Me.gridConfiguration, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageRemoveTags, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageRemoveTags.ResumeLayout(False)
        Me.pageRemoveTags.PerformLayout()
        CType(Me.navRules, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navRules.ResumeLayout(False)
        CType(Me.KryptonPage2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage2.ResumeLayout(False)
        CType(Me.gridRules, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRemoveConfigFile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRemoveMainTag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbEncoding, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEncoding, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picXMLoutput, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picXMLinput, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageINsert, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageINsert.ResumeLayout(False)
        Me.pageINsert.PerformLayout()
        CType(Me.picInsertXPATH, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picInsertNewElement, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picInsertNewPrefix, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picInsertNewValue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents picXMLinput As System.Windows.Forms.PictureBox
    Friend WithEvents txtXMLinput As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmdBrowseXMLinput As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents navMetadata As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage1 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents gridRules As ComponentFactory.Krypton.Toolkit.KryptonDataGridView
    Friend WithEvents picXMLoutput As System.Windows.Forms.PictureBox
    Friend WithEvents txtXMLoutput As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmdBrowseOutput As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents chkUpdateInputfile As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents cmbEncoding As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picEncoding As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents navOption As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents pageUpdateValue As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents pageRemoveTags As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents picRemoveMainTag As System.Windows.Forms.PictureBox
    Friend WithEvents txtRemoveMainTag As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents navRules As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage2 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents gridConfiguration As ComponentFactory.Krypton.Toolkit.KryptonDataGridView
    Friend WithEvents colTagName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTagValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCurrentValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents optKeepMatch As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optRemoveMatch As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents colID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colXpathQuery As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents picRemoveConfigFile As System.Windows.Forms.PictureBox
    Friend WithEvents txtRemoveConfigFile As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents cmdBrowseConfigFile As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel9 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel8 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents pageINsert As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents picInsertXPATH As System.Windows.Forms.PictureBox
    Friend WithEvents txtInsertXPATH As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel10 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picInsertNewPrefix As System.Windows.Forms.PictureBox
    Friend WithEvents txtInsertNewPrefix As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel12 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picInsertNewElement As System.Windows.Forms.PictureBox
    Friend WithEvents txtInsertNewElement As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel11 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picInsertNewValue As PictureBox
    Friend WithEvents txtInsertNewValue As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel13 As ComponentFactory.Krypton.Toolkit.KryptonLabel
End Class
