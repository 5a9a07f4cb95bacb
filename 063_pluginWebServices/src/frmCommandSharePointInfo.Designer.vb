<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandSharePointInfo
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
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.KryptonPanel1 = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.chkMDincludeSubitem = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonLabel12 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel11 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtMDtermSet = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtMDgroup = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picMDtermSet = New System.Windows.Forms.PictureBox()
        Me.picMDgroup = New System.Windows.Forms.PictureBox()
        Me.KryptonNavigator1 = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage2 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.gridCustomProperties = New ComponentFactory.Krypton.Toolkit.KryptonDataGridView()
        Me.colPropertyName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1A = New System.Windows.Forms.Panel()
        Me.panelListName = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtListName = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picListName = New System.Windows.Forms.PictureBox()
        Me.navViewFields = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage1 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.gridViewFields = New ComponentFactory.Krypton.Toolkit.KryptonDataGridView()
        Me.colName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chkIncludeMandatoryColumns = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.panelViewName = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.KryptonLabel8 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtViewName = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picViewName = New System.Windows.Forms.PictureBox()
        Me.Panel1B = New System.Windows.Forms.Panel()
        Me.KryptonLabel9 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picRowLimit = New System.Windows.Forms.PictureBox()
        Me.txtRowLimit = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonGroupBox1 = New ComponentFactory.Krypton.Toolkit.KryptonGroupBox()
        Me.optOnline = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optNetwork = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.panelLogin = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtDomain = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picDomain = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picUsername = New System.Windows.Forms.PictureBox()
        Me.txtPassword = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtUsername = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picPassword = New System.Windows.Forms.PictureBox()
        Me.optDefault = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optGetManagedMetadata = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.KryptonGroupBox2 = New ComponentFactory.Krypton.Toolkit.KryptonGroupBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picTableName = New System.Windows.Forms.PictureBox()
        Me.txtTableName = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picHandleName = New System.Windows.Forms.PictureBox()
        Me.txtHandleName = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.optGetItemCollection = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optGetViewCollection = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optGetListCollection = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.lblURL = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtBaseURL = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picBaseURL = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.KryptonPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel1.SuspendLayout()
        CType(Me.picMDtermSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMDgroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonNavigator1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonNavigator1.SuspendLayout()
        CType(Me.KryptonPage2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage2.SuspendLayout()
        CType(Me.gridCustomProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1A.SuspendLayout()
        CType(Me.panelListName, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelListName.SuspendLayout()
        CType(Me.picListName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.navViewFields, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navViewFields.SuspendLayout()
        CType(Me.KryptonPage1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage1.SuspendLayout()
        CType(Me.gridViewFields, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.panelViewName, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelViewName.SuspendLayout()
        CType(Me.picViewName, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1B.SuspendLayout()
        CType(Me.picRowLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroupBox1.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonGroupBox1.Panel.SuspendLayout()
        Me.KryptonGroupBox1.SuspendLayout()
        CType(Me.panelLogin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelLogin.SuspendLayout()
        CType(Me.picDomain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUsername, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroupBox2.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonGroupBox2.Panel.SuspendLayout()
        Me.KryptonGroupBox2.SuspendLayout()
        CType(Me.picTableName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHandleName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBaseURL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.Panel1A)
        Me.KryptonPanel.Controls.Add(Me.Panel2)
        Me.KryptonPanel.Controls.Add(Me.Panel1B)
        Me.KryptonPanel.Controls.Add(Me.KryptonGroupBox1)
        Me.KryptonPanel.Controls.Add(Me.optGetManagedMetadata)
        Me.KryptonPanel.Controls.Add(Me.KryptonGroupBox2)
        Me.KryptonPanel.Controls.Add(Me.optGetItemCollection)
        Me.KryptonPanel.Controls.Add(Me.optGetViewCollection)
        Me.KryptonPanel.Controls.Add(Me.optGetListCollection)
        Me.KryptonPanel.Controls.Add(Me.lblURL)
        Me.KryptonPanel.Controls.Add(Me.txtBaseURL)
        Me.KryptonPanel.Controls.Add(Me.picBaseURL)
        Me.KryptonPanel.Controls.Add(Me.PictureBox1)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelCustom1
        Me.KryptonPanel.Size = New System.Drawing.Size(582, 603)
        Me.KryptonPanel.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.KryptonPanel1)
        Me.Panel2.Controls.Add(Me.KryptonNavigator1)
        Me.Panel2.Location = New System.Drawing.Point(3, 269)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(576, 283)
        Me.Panel2.TabIndex = 179
        Me.Panel2.Visible = False
        '
        'KryptonPanel1
        '
        Me.KryptonPanel1.Controls.Add(Me.chkMDincludeSubitem)
        Me.KryptonPanel1.Controls.Add(Me.KryptonLabel12)
        Me.KryptonPanel1.Controls.Add(Me.KryptonLabel11)
        Me.KryptonPanel1.Controls.Add(Me.txtMDtermSet)
        Me.KryptonPanel1.Controls.Add(Me.txtMDgroup)
        Me.KryptonPanel1.Controls.Add(Me.picMDtermSet)
        Me.KryptonPanel1.Controls.Add(Me.picMDgroup)
        Me.KryptonPanel1.Location = New System.Drawing.Point(45, 4)
        Me.KryptonPanel1.Name = "KryptonPanel1"
        Me.KryptonPanel1.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelCustom1
        Me.KryptonPanel1.Size = New System.Drawing.Size(484, 49)
        Me.KryptonPanel1.TabIndex = 181
        '
        'chkMDincludeSubitem
        '
        Me.chkMDincludeSubitem.Location = New System.Drawing.Point(358, 26)
        Me.chkMDincludeSubitem.Name = "chkMDincludeSubitem"
        Me.chkMDincludeSubitem.Size = New System.Drawing.Size(112, 20)
        Me.chkMDincludeSubitem.TabIndex = 183
        Me.chkMDincludeSubitem.Values.Text = "Include SubItem"
        '
        'KryptonLabel12
        '
        Me.KryptonLabel12.Location = New System.Drawing.Point(202, 4)
        Me.KryptonLabel12.Name = "KryptonLabel12"
        Me.KryptonLabel12.Size = New System.Drawing.Size(98, 20)
        Me.KryptonLabel12.TabIndex = 169
        Me.KryptonLabel12.Values.Text = "TermSet Name :"
        '
        'KryptonLabel11
        '
        Me.KryptonLabel11.Location = New System.Drawing.Point(26, 4)
        Me.KryptonLabel11.Name = "KryptonLabel11"
        Me.KryptonLabel11.Size = New System.Drawing.Size(87, 20)
        Me.KryptonLabel11.TabIndex = 169
        Me.KryptonLabel11.Values.Text = "Group Name :"
        '
        'txtMDtermSet
        '
        Me.txtMDtermSet.Location = New System.Drawing.Point(206, 26)
        Me.txtMDtermSet.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtMDtermSet.Name = "txtMDtermSet"
        Me.txtMDtermSet.Size = New System.Drawing.Size(146, 20)
        Me.txtMDtermSet.TabIndex = 160
        '
        'txtMDgroup
        '
        Me.txtMDgroup.Location = New System.Drawing.Point(30, 26)
        Me.txtMDgroup.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtMDgroup.Name = "txtMDgroup"
        Me.txtMDgroup.Size = New System.Drawing.Size(146, 20)
        Me.txtMDgroup.TabIndex = 159
        '
        'picMDtermSet
        '
        Me.picMDtermSet.BackColor = System.Drawing.Color.Transparent
        Me.picMDtermSet.Image = My.Resources.Resources.pin_blue
        Me.picMDtermSet.Location = New System.Drawing.Point(184, 28)
        Me.picMDtermSet.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picMDtermSet.Name = "picMDtermSet"
        Me.picMDtermSet.Size = New System.Drawing.Size(16, 16)
        Me.picMDtermSet.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMDtermSet.TabIndex = 168
        Me.picMDtermSet.TabStop = False
        '
        'picMDgroup
        '
        Me.picMDgroup.BackColor = System.Drawing.Color.Transparent
        Me.picMDgroup.Image = My.Resources.Resources.pin_blue
        Me.picMDgroup.Location = New System.Drawing.Point(8, 28)
        Me.picMDgroup.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picMDgroup.Name = "picMDgroup"
        Me.picMDgroup.Size = New System.Drawing.Size(16, 16)
        Me.picMDgroup.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMDgroup.TabIndex = 168
        Me.picMDgroup.TabStop = False
        '
        'KryptonNavigator1
        '
        Me.KryptonNavigator1.AllowPageReorder = False
        Me.KryptonNavigator1.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.KryptonNavigator1.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.KryptonNavigator1.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.KryptonNavigator1.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.KryptonNavigator1.Header.HeaderVisibleSecondary = False
        Me.KryptonNavigator1.Location = New System.Drawing.Point(31, 60)
        Me.KryptonNavigator1.Name = "KryptonNavigator1"
        Me.KryptonNavigator1.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.HeaderOnlyTab
        Me.KryptonNavigator1.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage2})
        Me.KryptonNavigator1.SelectedIndex = 0
        Me.KryptonNavigator1.Size = New System.Drawing.Size(536, 209)
        Me.KryptonNavigator1.TabIndex = 180
        Me.KryptonNavigator1.Text = "KryptonNavigator1"
        '
        'KryptonPage2
        '
        Me.KryptonPage2.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage2.Controls.Add(Me.gridCustomProperties)
        Me.KryptonPage2.Flags = 65534
        Me.KryptonPage2.LastVisibleSet = True
        Me.KryptonPage2.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage2.Name = "KryptonPage2"
        Me.KryptonPage2.Size = New System.Drawing.Size(534, 186)
        Me.KryptonPage2.Text = "Custom Properties"
        Me.KryptonPage2.TextTitle = "Custom Properties"
        Me.KryptonPage2.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage2.UniqueName = "AAC54A71E79144572290D28AAB548AF2"
        '
        'gridCustomProperties
        '
        Me.gridCustomProperties.AllowUserToResizeRows = False
        Me.gridCustomProperties.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colPropertyName})
        Me.gridCustomProperties.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridCustomProperties.Location = New System.Drawing.Point(0, 0)
        Me.gridCustomProperties.Name = "gridCustomProperties"
        Me.gridCustomProperties.Size = New System.Drawing.Size(534, 186)
        Me.gridCustomProperties.TabIndex = 161
        '
        'colPropertyName
        '
        Me.colPropertyName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colPropertyName.HeaderText = "Property Name"
        Me.colPropertyName.Name = "colPropertyName"
        '
        'Panel1A
        '
        Me.Panel1A.BackColor = System.Drawing.Color.Transparent
        Me.Panel1A.Controls.Add(Me.panelListName)
        Me.Panel1A.Controls.Add(Me.navViewFields)
        Me.Panel1A.Controls.Add(Me.chkIncludeMandatoryColumns)
        Me.Panel1A.Controls.Add(Me.panelViewName)
        Me.Panel1A.Location = New System.Drawing.Point(3, 269)
        Me.Panel1A.Name = "Panel1A"
        Me.Panel1A.Size = New System.Drawing.Size(576, 283)
        Me.Panel1A.TabIndex = 176
        '
        'panelListName
        '
        Me.panelListName.Controls.Add(Me.KryptonLabel6)
        Me.panelListName.Controls.Add(Me.txtListName)
        Me.panelListName.Controls.Add(Me.picListName)
        Me.panelListName.Enabled = False
        Me.panelListName.Location = New System.Drawing.Point(45, 4)
        Me.panelListName.Name = "panelListName"
        Me.panelListName.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelCustom1
        Me.panelListName.Size = New System.Drawing.Size(244, 49)
        Me.panelListName.TabIndex = 170
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.Location = New System.Drawing.Point(26, 4)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(71, 20)
        Me.KryptonLabel6.TabIndex = 169
        Me.KryptonLabel6.Values.Text = "List Name :"
        '
        'txtListName
        '
        Me.txtListName.Location = New System.Drawing.Point(30, 26)
        Me.txtListName.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtListName.Name = "txtListName"
        Me.txtListName.Size = New System.Drawing.Size(205, 20)
        Me.txtListName.TabIndex = 6
        '
        'picListName
        '
        Me.picListName.BackColor = System.Drawing.Color.Transparent
        Me.picListName.Image = My.Resources.Resources.pin_blue
        Me.picListName.Location = New System.Drawing.Point(8, 28)
        Me.picListName.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picListName.Name = "picListName"
        Me.picListName.Size = New System.Drawing.Size(16, 16)
        Me.picListName.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picListName.TabIndex = 168
        Me.picListName.TabStop = False
        '
        'navViewFields
        '
        Me.navViewFields.AllowPageReorder = False
        Me.navViewFields.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navViewFields.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navViewFields.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navViewFields.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.navViewFields.Header.HeaderVisibleSecondary = False
        Me.navViewFields.Location = New System.Drawing.Point(31, 60)
        Me.navViewFields.Name = "navViewFields"
        Me.navViewFields.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.HeaderOnlyTab
        Me.navViewFields.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage1})
        Me.navViewFields.SelectedIndex = 0
        Me.navViewFields.Size = New System.Drawing.Size(536, 193)
        Me.navViewFields.TabIndex = 175
        Me.navViewFields.Text = "KryptonNavigator1"
        '
        'KryptonPage1
        '
        Me.KryptonPage1.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage1.Controls.Add(Me.gridViewFields)
        Me.KryptonPage1.Flags = 65534
        Me.KryptonPage1.LastVisibleSet = True
        Me.KryptonPage1.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage1.Name = "KryptonPage1"
        Me.KryptonPage1.Size = New System.Drawing.Size(534, 170)
        Me.KryptonPage1.Text = "ViewFields"
        Me.KryptonPage1.TextTitle = "ViewFields"
        Me.KryptonPage1.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage1.UniqueName = "AAC54A71E79144572290D28AAB548AF2"
        '
        'gridViewFields
        '
        Me.gridViewFields.AllowUserToResizeRows = False
        Me.gridViewFields.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colName})
        Me.gridViewFields.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridViewFields.Location = New System.Drawing.Point(0, 0)
        Me.gridViewFields.Name = "gridViewFields"
        Me.gridViewFields.Size = New System.Drawing.Size(534, 170)
        Me.gridViewFields.TabIndex = 16
        '
        'colName
        '
        Me.colName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colName.HeaderText = "Column Name"
        Me.colName.Name = "colName"
        '
        'chkIncludeMandatoryColumns
        '
        Me.chkIncludeMandatoryColumns.Location = New System.Drawing.Point(31, 259)
        Me.chkIncludeMandatoryColumns.Name = "chkIncludeMandatoryColumns"
        Me.chkIncludeMandatoryColumns.Size = New System.Drawing.Size(177, 20)
        Me.chkIncludeMandatoryColumns.TabIndex = 5
        Me.chkIncludeMandatoryColumns.Values.Text = "Include Mandatory Columns"
        '
        'panelViewName
        '
        Me.panelViewName.Controls.Add(Me.KryptonLabel8)
        Me.panelViewName.Controls.Add(Me.txtViewName)
        Me.panelViewName.Controls.Add(Me.picViewName)
        Me.panelViewName.Enabled = False
        Me.panelViewName.Location = New System.Drawing.Point(296, 4)
        Me.panelViewName.Name = "panelViewName"
        Me.panelViewName.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelCustom1
        Me.panelViewName.Size = New System.Drawing.Size(244, 49)
        Me.panelViewName.TabIndex = 171
        '
        'KryptonLabel8
        '
        Me.KryptonLabel8.Location = New System.Drawing.Point(26, 4)
        Me.KryptonLabel8.Name = "KryptonLabel8"
        Me.KryptonLabel8.Size = New System.Drawing.Size(79, 20)
        Me.KryptonLabel8.TabIndex = 169
        Me.KryptonLabel8.Values.Text = "View Name :"
        '
        'txtViewName
        '
        Me.txtViewName.Location = New System.Drawing.Point(30, 26)
        Me.txtViewName.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtViewName.Name = "txtViewName"
        Me.txtViewName.Size = New System.Drawing.Size(205, 20)
        Me.txtViewName.TabIndex = 7
        '
        'picViewName
        '
        Me.picViewName.BackColor = System.Drawing.Color.Transparent
        Me.picViewName.Image = My.Resources.Resources.pin_blue
        Me.picViewName.Location = New System.Drawing.Point(8, 28)
        Me.picViewName.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picViewName.Name = "picViewName"
        Me.picViewName.Size = New System.Drawing.Size(16, 16)
        Me.picViewName.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picViewName.TabIndex = 168
        Me.picViewName.TabStop = False
        '
        'Panel1B
        '
        Me.Panel1B.BackColor = System.Drawing.Color.Transparent
        Me.Panel1B.Controls.Add(Me.KryptonLabel9)
        Me.Panel1B.Controls.Add(Me.picRowLimit)
        Me.Panel1B.Controls.Add(Me.txtRowLimit)
        Me.Panel1B.Location = New System.Drawing.Point(439, 9)
        Me.Panel1B.Name = "Panel1B"
        Me.Panel1B.Size = New System.Drawing.Size(137, 48)
        Me.Panel1B.TabIndex = 177
        '
        'KryptonLabel9
        '
        Me.KryptonLabel9.Location = New System.Drawing.Point(23, 3)
        Me.KryptonLabel9.Name = "KryptonLabel9"
        Me.KryptonLabel9.Size = New System.Drawing.Size(70, 20)
        Me.KryptonLabel9.TabIndex = 174
        Me.KryptonLabel9.Values.Text = "Row Limit :"
        '
        'picRowLimit
        '
        Me.picRowLimit.BackColor = System.Drawing.Color.Transparent
        Me.picRowLimit.Image = My.Resources.Resources.pin_blue
        Me.picRowLimit.Location = New System.Drawing.Point(5, 27)
        Me.picRowLimit.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picRowLimit.Name = "picRowLimit"
        Me.picRowLimit.Size = New System.Drawing.Size(16, 16)
        Me.picRowLimit.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRowLimit.TabIndex = 173
        Me.picRowLimit.TabStop = False
        '
        'txtRowLimit
        '
        Me.txtRowLimit.Location = New System.Drawing.Point(27, 25)
        Me.txtRowLimit.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtRowLimit.Name = "txtRowLimit"
        Me.txtRowLimit.Size = New System.Drawing.Size(105, 20)
        Me.txtRowLimit.TabIndex = 1
        Me.txtRowLimit.Text = "1000"
        Me.txtRowLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'KryptonGroupBox1
        '
        Me.KryptonGroupBox1.CaptionStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.GroupBoxCaption
        Me.KryptonGroupBox1.GroupBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelCustom1
        Me.KryptonGroupBox1.Location = New System.Drawing.Point(34, 122)
        Me.KryptonGroupBox1.Name = "KryptonGroupBox1"
        '
        'KryptonGroupBox1.Panel
        '
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.optOnline)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.optNetwork)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.panelLogin)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.optDefault)
        Me.KryptonGroupBox1.Size = New System.Drawing.Size(307, 143)
        Me.KryptonGroupBox1.TabIndex = 160
        Me.KryptonGroupBox1.Values.Heading = "Credentials"
        '
        'optOnline
        '
        Me.optOnline.Location = New System.Drawing.Point(10, 56)
        Me.optOnline.Name = "optOnline"
        Me.optOnline.Size = New System.Drawing.Size(58, 20)
        Me.optOnline.TabIndex = 10
        Me.optOnline.Values.Text = "Online"
        '
        'optNetwork
        '
        Me.optNetwork.Location = New System.Drawing.Point(10, 30)
        Me.optNetwork.Name = "optNetwork"
        Me.optNetwork.Size = New System.Drawing.Size(53, 20)
        Me.optNetwork.TabIndex = 9
        Me.optNetwork.Values.Text = "Login"
        '
        'panelLogin
        '
        Me.panelLogin.Controls.Add(Me.KryptonLabel7)
        Me.panelLogin.Controls.Add(Me.txtDomain)
        Me.panelLogin.Controls.Add(Me.picDomain)
        Me.panelLogin.Controls.Add(Me.KryptonLabel4)
        Me.panelLogin.Controls.Add(Me.KryptonLabel5)
        Me.panelLogin.Controls.Add(Me.picUsername)
        Me.panelLogin.Controls.Add(Me.txtPassword)
        Me.panelLogin.Controls.Add(Me.txtUsername)
        Me.panelLogin.Controls.Add(Me.picPassword)
        Me.panelLogin.Enabled = False
        Me.panelLogin.Location = New System.Drawing.Point(67, 26)
        Me.panelLogin.Name = "panelLogin"
        Me.panelLogin.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelCustom1
        Me.panelLogin.Size = New System.Drawing.Size(230, 86)
        Me.panelLogin.TabIndex = 3
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(20, 56)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(59, 20)
        Me.KryptonLabel7.TabIndex = 144
        Me.KryptonLabel7.Values.Text = "Domain :"
        '
        'txtDomain
        '
        Me.txtDomain.Location = New System.Drawing.Point(104, 56)
        Me.txtDomain.Name = "txtDomain"
        Me.txtDomain.Size = New System.Drawing.Size(120, 20)
        Me.txtDomain.TabIndex = 13
        '
        'picDomain
        '
        Me.picDomain.BackColor = System.Drawing.Color.Transparent
        Me.picDomain.Image = My.Resources.Resources.pin_blue
        Me.picDomain.Location = New System.Drawing.Point(82, 58)
        Me.picDomain.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDomain.Name = "picDomain"
        Me.picDomain.Size = New System.Drawing.Size(16, 16)
        Me.picDomain.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDomain.TabIndex = 143
        Me.picDomain.TabStop = False
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(11, 30)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(68, 20)
        Me.KryptonLabel4.TabIndex = 141
        Me.KryptonLabel4.Values.Text = "Password :"
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(8, 4)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(71, 20)
        Me.KryptonLabel5.TabIndex = 138
        Me.KryptonLabel5.Values.Text = "Username :"
        '
        'picUsername
        '
        Me.picUsername.BackColor = System.Drawing.Color.Transparent
        Me.picUsername.Image = My.Resources.Resources.pin_blue
        Me.picUsername.Location = New System.Drawing.Point(82, 6)
        Me.picUsername.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picUsername.Name = "picUsername"
        Me.picUsername.Size = New System.Drawing.Size(16, 16)
        Me.picUsername.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picUsername.TabIndex = 137
        Me.picUsername.TabStop = False
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(104, 30)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtPassword.Size = New System.Drawing.Size(120, 20)
        Me.txtPassword.TabIndex = 12
        Me.txtPassword.UseSystemPasswordChar = True
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(104, 4)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(120, 20)
        Me.txtUsername.TabIndex = 11
        '
        'picPassword
        '
        Me.picPassword.BackColor = System.Drawing.Color.Transparent
        Me.picPassword.Image = My.Resources.Resources.pin_blue
        Me.picPassword.Location = New System.Drawing.Point(82, 32)
        Me.picPassword.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPassword.Name = "picPassword"
        Me.picPassword.Size = New System.Drawing.Size(16, 16)
        Me.picPassword.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPassword.TabIndex = 140
        Me.picPassword.TabStop = False
        '
        'optDefault
        '
        Me.optDefault.Checked = True
        Me.optDefault.Location = New System.Drawing.Point(10, 4)
        Me.optDefault.Name = "optDefault"
        Me.optDefault.Size = New System.Drawing.Size(112, 20)
        Me.optDefault.TabIndex = 8
        Me.optDefault.Values.Text = "Default Network"
        '
        'optGetManagedMetadata
        '
        Me.optGetManagedMetadata.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.GroupBoxCaption
        Me.optGetManagedMetadata.Location = New System.Drawing.Point(207, 92)
        Me.optGetManagedMetadata.Name = "optGetManagedMetadata"
        Me.optGetManagedMetadata.Size = New System.Drawing.Size(162, 26)
        Me.optGetManagedMetadata.TabIndex = 178
        Me.optGetManagedMetadata.Values.Text = "Get Managed Metadata"
        '
        'KryptonGroupBox2
        '
        Me.KryptonGroupBox2.CaptionStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.GroupBoxCaption
        Me.KryptonGroupBox2.GroupBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelCustom1
        Me.KryptonGroupBox2.Location = New System.Drawing.Point(347, 122)
        Me.KryptonGroupBox2.Name = "KryptonGroupBox2"
        '
        'KryptonGroupBox2.Panel
        '
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.picTableName)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.txtTableName)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.KryptonLabel3)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.picHandleName)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.txtHandleName)
        Me.KryptonGroupBox2.Size = New System.Drawing.Size(223, 143)
        Me.KryptonGroupBox2.TabIndex = 164
        Me.KryptonGroupBox2.Values.Heading = "Recordset Output Configuration"
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(26, 52)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(138, 20)
        Me.KryptonLabel1.TabIndex = 166
        Me.KryptonLabel1.Values.Text = "Table Name (optional) :"
        '
        'picTableName
        '
        Me.picTableName.BackColor = System.Drawing.Color.Transparent
        Me.picTableName.Image = My.Resources.Resources.pin_blue
        Me.picTableName.Location = New System.Drawing.Point(8, 76)
        Me.picTableName.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picTableName.Name = "picTableName"
        Me.picTableName.Size = New System.Drawing.Size(16, 16)
        Me.picTableName.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTableName.TabIndex = 165
        Me.picTableName.TabStop = False
        '
        'txtTableName
        '
        Me.txtTableName.Location = New System.Drawing.Point(30, 74)
        Me.txtTableName.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtTableName.Name = "txtTableName"
        Me.txtTableName.Size = New System.Drawing.Size(177, 20)
        Me.txtTableName.TabIndex = 15
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(26, 4)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(91, 20)
        Me.KryptonLabel3.TabIndex = 163
        Me.KryptonLabel3.Values.Text = "Handle Name :"
        '
        'picHandleName
        '
        Me.picHandleName.BackColor = System.Drawing.Color.Transparent
        Me.picHandleName.Image = My.Resources.Resources.pin_blue
        Me.picHandleName.Location = New System.Drawing.Point(8, 28)
        Me.picHandleName.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picHandleName.Name = "picHandleName"
        Me.picHandleName.Size = New System.Drawing.Size(16, 16)
        Me.picHandleName.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picHandleName.TabIndex = 162
        Me.picHandleName.TabStop = False
        '
        'txtHandleName
        '
        Me.txtHandleName.Location = New System.Drawing.Point(30, 26)
        Me.txtHandleName.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtHandleName.Name = "txtHandleName"
        Me.txtHandleName.Size = New System.Drawing.Size(177, 20)
        Me.txtHandleName.TabIndex = 14
        '
        'optGetItemCollection
        '
        Me.optGetItemCollection.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.GroupBoxCaption
        Me.optGetItemCollection.Location = New System.Drawing.Point(207, 60)
        Me.optGetItemCollection.Name = "optGetItemCollection"
        Me.optGetItemCollection.Size = New System.Drawing.Size(142, 26)
        Me.optGetItemCollection.TabIndex = 4
        Me.optGetItemCollection.Values.Text = "Get Items Collection"
        '
        'optGetViewCollection
        '
        Me.optGetViewCollection.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.GroupBoxCaption
        Me.optGetViewCollection.Location = New System.Drawing.Point(34, 92)
        Me.optGetViewCollection.Name = "optGetViewCollection"
        Me.optGetViewCollection.Size = New System.Drawing.Size(144, 26)
        Me.optGetViewCollection.TabIndex = 3
        Me.optGetViewCollection.Values.Text = "Get Views Collection"
        '
        'optGetListCollection
        '
        Me.optGetListCollection.Checked = True
        Me.optGetListCollection.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.GroupBoxCaption
        Me.optGetListCollection.Location = New System.Drawing.Point(34, 60)
        Me.optGetListCollection.Name = "optGetListCollection"
        Me.optGetListCollection.Size = New System.Drawing.Size(135, 26)
        Me.optGetListCollection.TabIndex = 2
        Me.optGetListCollection.Values.Text = "Get Lists Collection"
        '
        'lblURL
        '
        Me.lblURL.Location = New System.Drawing.Point(30, 12)
        Me.lblURL.Name = "lblURL"
        Me.lblURL.Size = New System.Drawing.Size(200, 20)
        Me.lblURL.TabIndex = 158
        Me.lblURL.Values.Text = "SharePoint Webservices Base URL :"
        '
        'txtBaseURL
        '
        Me.txtBaseURL.Location = New System.Drawing.Point(34, 34)
        Me.txtBaseURL.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtBaseURL.Name = "txtBaseURL"
        Me.txtBaseURL.Size = New System.Drawing.Size(401, 20)
        Me.txtBaseURL.TabIndex = 0
        Me.txtBaseURL.Text = "http://servername/{sitename}"
        '
        'picBaseURL
        '
        Me.picBaseURL.BackColor = System.Drawing.Color.Transparent
        Me.picBaseURL.Image = My.Resources.Resources.pin_blue
        Me.picBaseURL.Location = New System.Drawing.Point(12, 36)
        Me.picBaseURL.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picBaseURL.Name = "picBaseURL"
        Me.picBaseURL.Size = New System.Drawing.Size(16, 16)
        Me.picBaseURL.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picBaseURL.TabIndex = 157
        Me.picBaseURL.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.is_SharePointInfo
        Me.PictureBox1.Location = New System.Drawing.Point(48, 559)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 155
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(459, 566)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 18
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(48, 566)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(404, 25)
        Me.cmdOk.TabIndex = 17
        Me.cmdOk.Values.Text = "&Ok"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = My.Resources.Resources.il_SharePointInfo
        Me.picIcon.Location = New System.Drawing.Point(12, 559)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 154
        Me.picIcon.TabStop = False
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandSharePointInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(582, 603)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandSharePointInfo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SharePointInfo Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.KryptonPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel1.ResumeLayout(False)
        Me.KryptonPanel1.PerformLayout()
        CType(Me.picMDtermSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMDgroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KryptonNavigator1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonNavigator1.ResumeLayout(False)
        CType(Me.KryptonPage2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage2.ResumeLayout(False)
        CType(Me.gridCustomProperties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1A.ResumeLayout(False)
        Me.Panel1A.PerformLayout()
        CType(Me.panelListName, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelListName.ResumeLayout(False)
        Me.panelListName.PerformLayout()
        CType(Me.picListName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.navViewFields, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navViewFields.ResumeLayout(False)
        CType(Me.KryptonPage1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage1.ResumeLayout(False)
        CType(Me.gridViewFields, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.panelViewName, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelViewName.ResumeLayout(False)
        Me.panelViewName.PerformLayout()
        CType(Me.picViewName, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1B.ResumeLayout(False)
        Me.Panel1B.PerformLayout()
        CType(Me.picRowLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KryptonGroupBox1.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroupBox1.Panel.ResumeLayout(False)
        Me.KryptonGroupBox1.Panel.PerformLayout()
        CType(Me.KryptonGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroupBox1.ResumeLayout(False)
        CType(Me.panelLogin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelLogin.ResumeLayout(False)
        Me.panelLogin.PerformLayout()
        CType(Me.picDomain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUsername, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KryptonGroupBox2.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroupBox2.Panel.ResumeLayout(False)
        Me.KryptonGroupBox2.Panel.PerformLayout()
        CType(Me.KryptonGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroupBox2.ResumeLayout(False)
        CType(Me.picTableName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHandleName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBaseURL, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents lblURL As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtBaseURL As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picBaseURL As System.Windows.Forms.PictureBox
    Friend WithEvents optGetListCollection As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents KryptonGroupBox1 As ComponentFactory.Krypton.Toolkit.KryptonGroupBox
    Friend WithEvents optNetwork As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents panelLogin As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtDomain As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picDomain As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picUsername As System.Windows.Forms.PictureBox
    Friend WithEvents txtPassword As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents txtUsername As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picPassword As System.Windows.Forms.PictureBox
    Friend WithEvents optDefault As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents KryptonGroupBox2 As ComponentFactory.Krypton.Toolkit.KryptonGroupBox
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picTableName As System.Windows.Forms.PictureBox
    Friend WithEvents txtTableName As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picHandleName As System.Windows.Forms.PictureBox
    Friend WithEvents txtHandleName As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents optGetItemCollection As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optGetViewCollection As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents panelListName As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtListName As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picListName As System.Windows.Forms.PictureBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents panelViewName As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents KryptonLabel8 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtViewName As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picViewName As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel9 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtRowLimit As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picRowLimit As System.Windows.Forms.PictureBox
    Friend WithEvents chkIncludeMandatoryColumns As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents navViewFields As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage1 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents optOnline As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optGetManagedMetadata As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents Panel1A As System.Windows.Forms.Panel
    Friend WithEvents Panel1B As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents KryptonNavigator1 As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage2 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents gridCustomProperties As ComponentFactory.Krypton.Toolkit.KryptonDataGridView
    Friend WithEvents colPropertyName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gridViewFields As ComponentFactory.Krypton.Toolkit.KryptonDataGridView
    Friend WithEvents colName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents KryptonPanel1 As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents KryptonLabel11 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtMDgroup As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picMDgroup As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel12 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtMDtermSet As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picMDtermSet As System.Windows.Forms.PictureBox
    Friend WithEvents chkMDincludeSubitem As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
End Class
