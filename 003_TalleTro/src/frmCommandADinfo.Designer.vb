<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandADinfo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommandADinfo))
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.picPassword = New System.Windows.Forms.PictureBox()
        Me.txtPassword = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picUsername = New System.Windows.Forms.PictureBox()
        Me.txtUsername = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkIncludeGroups = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.optOU = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.picHandle = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picDomain = New System.Windows.Forms.PictureBox()
        Me.txtDateFormat = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtDomain = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picDateFormat = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkLocalMachine = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.txtFilter = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picOU = New System.Windows.Forms.PictureBox()
        Me.picFilter = New System.Windows.Forms.PictureBox()
        Me.txtOU = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.optListMembers = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.lblOU = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.optContact = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.gridProperties = New ComponentFactory.Krypton.Toolkit.KryptonDataGridView()
        Me.ColGroupDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDescriptionDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPropertyDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dsMain = New System.Data.DataSet()
        Me.tableProperties = New System.Data.DataTable()
        Me.DataColumn1 = New System.Data.DataColumn()
        Me.DataColumn2 = New System.Data.DataColumn()
        Me.DataColumn3 = New System.Data.DataColumn()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.chkIncludeSubtree = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdLoadPropertyList = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmbHandle = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.optGetGroupInfo = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.optGetUserInfo = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.picPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUsername, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHandle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDomain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDateFormat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOU, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFilter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.gridProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dsMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tableProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbHandle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.picPassword)
        Me.KryptonPanel.Controls.Add(Me.txtPassword)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel6)
        Me.KryptonPanel.Controls.Add(Me.picUsername)
        Me.KryptonPanel.Controls.Add(Me.txtUsername)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel5)
        Me.KryptonPanel.Controls.Add(Me.chkIncludeGroups)
        Me.KryptonPanel.Controls.Add(Me.optOU)
        Me.KryptonPanel.Controls.Add(Me.picHandle)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel3)
        Me.KryptonPanel.Controls.Add(Me.picDomain)
        Me.KryptonPanel.Controls.Add(Me.txtDateFormat)
        Me.KryptonPanel.Controls.Add(Me.txtDomain)
        Me.KryptonPanel.Controls.Add(Me.picDateFormat)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel.Controls.Add(Me.chkLocalMachine)
        Me.KryptonPanel.Controls.Add(Me.txtFilter)
        Me.KryptonPanel.Controls.Add(Me.picOU)
        Me.KryptonPanel.Controls.Add(Me.picFilter)
        Me.KryptonPanel.Controls.Add(Me.txtOU)
        Me.KryptonPanel.Controls.Add(Me.optListMembers)
        Me.KryptonPanel.Controls.Add(Me.lblOU)
        Me.KryptonPanel.Controls.Add(Me.optContact)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Controls.Add(Me.Panel1)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.chkIncludeSubtree)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.cmdLoadPropertyList)
        Me.KryptonPanel.Controls.Add(Me.cmbHandle)
        Me.KryptonPanel.Controls.Add(Me.optGetGroupInfo)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel4)
        Me.KryptonPanel.Controls.Add(Me.optGetUserInfo)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelCustom1
        Me.KryptonPanel.Size = New System.Drawing.Size(486, 621)
        Me.KryptonPanel.TabIndex = 0
        '
        'picPassword
        '
        Me.picPassword.BackColor = System.Drawing.Color.Transparent
        Me.picPassword.Image = Global.TalleTro.My.Resources.Resources.pin_blue
        Me.picPassword.Location = New System.Drawing.Point(182, 134)
        Me.picPassword.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPassword.Name = "picPassword"
        Me.picPassword.Size = New System.Drawing.Size(16, 16)
        Me.picPassword.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPassword.TabIndex = 178
        Me.picPassword.TabStop = False
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(204, 132)
        Me.txtPassword.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtPassword.Size = New System.Drawing.Size(137, 20)
        Me.txtPassword.TabIndex = 177
        Me.txtPassword.UseSystemPasswordChar = True
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.Location = New System.Drawing.Point(199, 110)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(124, 20)
        Me.KryptonLabel6.TabIndex = 179
        Me.KryptonLabel6.Values.Text = "Password (optional) :"
        '
        'picUsername
        '
        Me.picUsername.BackColor = System.Drawing.Color.Transparent
        Me.picUsername.Image = Global.TalleTro.My.Resources.Resources.pin_blue
        Me.picUsername.Location = New System.Drawing.Point(13, 134)
        Me.picUsername.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picUsername.Name = "picUsername"
        Me.picUsername.Size = New System.Drawing.Size(16, 16)
        Me.picUsername.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picUsername.TabIndex = 175
        Me.picUsername.TabStop = False
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(35, 132)
        Me.txtUsername.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(137, 20)
        Me.txtUsername.TabIndex = 174
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(30, 110)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(128, 20)
        Me.KryptonLabel5.TabIndex = 176
        Me.KryptonLabel5.Values.Text = "Username (optional) :"
        '
        'chkIncludeGroups
        '
        Me.chkIncludeGroups.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkIncludeGroups.Location = New System.Drawing.Point(349, 279)
        Me.chkIncludeGroups.Name = "chkIncludeGroups"
        Me.chkIncludeGroups.Size = New System.Drawing.Size(106, 20)
        Me.chkIncludeGroups.TabIndex = 10
        Me.chkIncludeGroups.Values.Text = "Include Groups"
        '
        'optOU
        '
        Me.optOU.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.optOU.Location = New System.Drawing.Point(349, 252)
        Me.optOU.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.optOU.Name = "optOU"
        Me.optOU.Size = New System.Drawing.Size(130, 20)
        Me.optOU.TabIndex = 9
        Me.optOU.Values.Text = "Get OU Information"
        '
        'picHandle
        '
        Me.picHandle.BackColor = System.Drawing.Color.Transparent
        Me.picHandle.Image = Global.TalleTro.My.Resources.Resources.pin_blue
        Me.picHandle.Location = New System.Drawing.Point(13, 38)
        Me.picHandle.Name = "picHandle"
        Me.picHandle.Size = New System.Drawing.Size(16, 16)
        Me.picHandle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picHandle.TabIndex = 164
        Me.picHandle.TabStop = False
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.KryptonLabel3.Location = New System.Drawing.Point(16, 549)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(82, 20)
        Me.KryptonLabel3.TabIndex = 173
        Me.KryptonLabel3.Values.Text = "Date format :"
        Me.KryptonLabel3.Visible = False
        '
        'picDomain
        '
        Me.picDomain.BackColor = System.Drawing.Color.Transparent
        Me.picDomain.Image = Global.TalleTro.My.Resources.Resources.pin_blue
        Me.picDomain.Location = New System.Drawing.Point(13, 86)
        Me.picDomain.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDomain.Name = "picDomain"
        Me.picDomain.Size = New System.Drawing.Size(16, 16)
        Me.picDomain.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDomain.TabIndex = 153
        Me.picDomain.TabStop = False
        '
        'txtDateFormat
        '
        Me.txtDateFormat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtDateFormat.Location = New System.Drawing.Point(123, 549)
        Me.txtDateFormat.Margin = New System.Windows.Forms.Padding(3, 10, 15, 3)
        Me.txtDateFormat.Name = "txtDateFormat"
        Me.txtDateFormat.Size = New System.Drawing.Size(139, 20)
        Me.txtDateFormat.TabIndex = 12
        Me.txtDateFormat.Visible = False
        '
        'txtDomain
        '
        Me.txtDomain.Location = New System.Drawing.Point(35, 84)
        Me.txtDomain.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtDomain.Name = "txtDomain"
        Me.txtDomain.Size = New System.Drawing.Size(306, 20)
        Me.txtDomain.TabIndex = 2
        '
        'picDateFormat
        '
        Me.picDateFormat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picDateFormat.BackColor = System.Drawing.Color.Transparent
        Me.picDateFormat.Image = Global.TalleTro.My.Resources.Resources.pin_blue
        Me.picDateFormat.Location = New System.Drawing.Point(101, 551)
        Me.picDateFormat.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDateFormat.Name = "picDateFormat"
        Me.picDateFormat.Size = New System.Drawing.Size(16, 16)
        Me.picDateFormat.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDateFormat.TabIndex = 172
        Me.picDateFormat.TabStop = False
        Me.picDateFormat.Visible = False
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(30, 62)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(59, 20)
        Me.KryptonLabel2.TabIndex = 154
        Me.KryptonLabel2.Values.Text = "Domain :"
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.KryptonLabel1.Location = New System.Drawing.Point(30, 207)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(100, 20)
        Me.KryptonLabel1.TabIndex = 170
        Me.KryptonLabel1.Values.Text = "Filter (optional) :"
        '
        'chkLocalMachine
        '
        Me.chkLocalMachine.Location = New System.Drawing.Point(347, 85)
        Me.chkLocalMachine.Name = "chkLocalMachine"
        Me.chkLocalMachine.Size = New System.Drawing.Size(98, 20)
        Me.chkLocalMachine.TabIndex = 3
        Me.chkLocalMachine.Values.Text = "LocalMachine"
        '
        'txtFilter
        '
        Me.txtFilter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtFilter.Location = New System.Drawing.Point(35, 229)
        Me.txtFilter.Margin = New System.Windows.Forms.Padding(3, 10, 15, 3)
        Me.txtFilter.Name = "txtFilter"
        Me.txtFilter.Size = New System.Drawing.Size(306, 20)
        Me.txtFilter.TabIndex = 6
        '
        'picOU
        '
        Me.picOU.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picOU.BackColor = System.Drawing.Color.Transparent
        Me.picOU.Image = Global.TalleTro.My.Resources.Resources.pin_blue
        Me.picOU.Location = New System.Drawing.Point(13, 183)
        Me.picOU.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picOU.Name = "picOU"
        Me.picOU.Size = New System.Drawing.Size(16, 16)
        Me.picOU.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picOU.TabIndex = 157
        Me.picOU.TabStop = False
        '
        'picFilter
        '
        Me.picFilter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picFilter.BackColor = System.Drawing.Color.Transparent
        Me.picFilter.Image = Global.TalleTro.My.Resources.Resources.pin_blue
        Me.picFilter.Location = New System.Drawing.Point(13, 231)
        Me.picFilter.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picFilter.Name = "picFilter"
        Me.picFilter.Size = New System.Drawing.Size(16, 16)
        Me.picFilter.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFilter.TabIndex = 169
        Me.picFilter.TabStop = False
        '
        'txtOU
        '
        Me.txtOU.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtOU.Location = New System.Drawing.Point(35, 181)
        Me.txtOU.Margin = New System.Windows.Forms.Padding(3, 10, 15, 3)
        Me.txtOU.Name = "txtOU"
        Me.txtOU.Size = New System.Drawing.Size(306, 20)
        Me.txtOU.TabIndex = 4
        '
        'optListMembers
        '
        Me.optListMembers.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.optListMembers.Location = New System.Drawing.Point(196, 279)
        Me.optListMembers.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.optListMembers.Name = "optListMembers"
        Me.optListMembers.Size = New System.Drawing.Size(148, 20)
        Me.optListMembers.TabIndex = 11
        Me.optListMembers.Values.Text = "List Members of Group"
        '
        'lblOU
        '
        Me.lblOU.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblOU.Location = New System.Drawing.Point(30, 159)
        Me.lblOU.Name = "lblOU"
        Me.lblOU.Size = New System.Drawing.Size(177, 20)
        Me.lblOU.TabIndex = 158
        Me.lblOU.Values.Text = "Organizational unit (optional) :"
        '
        'optContact
        '
        Me.optContact.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.optContact.Location = New System.Drawing.Point(35, 279)
        Me.optContact.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.optContact.Name = "optContact"
        Me.optContact.Size = New System.Drawing.Size(155, 20)
        Me.optContact.TabIndex = 10
        Me.optContact.Values.Text = "Get Contact Information"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = CType(resources.GetObject("picIcon.Image"), System.Drawing.Image)
        Me.picIcon.Location = New System.Drawing.Point(12, 577)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 161
        Me.picIcon.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.gridProperties)
        Me.Panel1.Location = New System.Drawing.Point(12, 305)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(462, 236)
        Me.Panel1.TabIndex = 167
        '
        'gridProperties
        '
        Me.gridProperties.AllowUserToResizeRows = False
        Me.gridProperties.AutoGenerateColumns = False
        Me.gridProperties.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.gridProperties.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColGroupDataGridViewTextBoxColumn, Me.ColDescriptionDataGridViewTextBoxColumn, Me.ColPropertyDataGridViewTextBoxColumn})
        Me.gridProperties.DataMember = "tableProperties"
        Me.gridProperties.DataSource = Me.dsMain
        Me.gridProperties.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridProperties.Location = New System.Drawing.Point(0, 0)
        Me.gridProperties.Name = "gridProperties"
        Me.gridProperties.Size = New System.Drawing.Size(460, 234)
        Me.gridProperties.TabIndex = 11
        '
        'ColGroupDataGridViewTextBoxColumn
        '
        Me.ColGroupDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColGroupDataGridViewTextBoxColumn.DataPropertyName = "colGroup"
        Me.ColGroupDataGridViewTextBoxColumn.HeaderText = "Group"
        Me.ColGroupDataGridViewTextBoxColumn.Name = "ColGroupDataGridViewTextBoxColumn"
        Me.ColGroupDataGridViewTextBoxColumn.Width = 69
        '
        'ColDescriptionDataGridViewTextBoxColumn
        '
        Me.ColDescriptionDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColDescriptionDataGridViewTextBoxColumn.DataPropertyName = "colDescription"
        Me.ColDescriptionDataGridViewTextBoxColumn.HeaderText = "Description"
        Me.ColDescriptionDataGridViewTextBoxColumn.Name = "ColDescriptionDataGridViewTextBoxColumn"
        Me.ColDescriptionDataGridViewTextBoxColumn.Width = 96
        '
        'ColPropertyDataGridViewTextBoxColumn
        '
        Me.ColPropertyDataGridViewTextBoxColumn.DataPropertyName = "colProperty"
        Me.ColPropertyDataGridViewTextBoxColumn.HeaderText = "Property"
        Me.ColPropertyDataGridViewTextBoxColumn.Name = "ColPropertyDataGridViewTextBoxColumn"
        '
        'dsMain
        '
        Me.dsMain.DataSetName = "DataSetVariables"
        Me.dsMain.Tables.AddRange(New System.Data.DataTable() {Me.tableProperties})
        '
        'tableProperties
        '
        Me.tableProperties.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn1, Me.DataColumn2, Me.DataColumn3})
        Me.tableProperties.TableName = "tableProperties"
        '
        'DataColumn1
        '
        Me.DataColumn1.ColumnName = "colGroup"
        '
        'DataColumn2
        '
        Me.DataColumn2.ColumnName = "colDescription"
        '
        'DataColumn3
        '
        Me.DataColumn3.ColumnName = "colProperty"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(49, 584)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(291, 25)
        Me.cmdOk.TabIndex = 14
        Me.cmdOk.Values.Text = "&Ok"
        '
        'chkIncludeSubtree
        '
        Me.chkIncludeSubtree.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkIncludeSubtree.Location = New System.Drawing.Point(347, 182)
        Me.chkIncludeSubtree.Name = "chkIncludeSubtree"
        Me.chkIncludeSubtree.Size = New System.Drawing.Size(109, 20)
        Me.chkIncludeSubtree.TabIndex = 5
        Me.chkIncludeSubtree.Values.Text = "Include Subtree"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(349, 584)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(125, 25)
        Me.cmdCancel.TabIndex = 15
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmdLoadPropertyList
        '
        Me.cmdLoadPropertyList.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdLoadPropertyList.Location = New System.Drawing.Point(281, 547)
        Me.cmdLoadPropertyList.Margin = New System.Windows.Forms.Padding(5, 3, 5, 5)
        Me.cmdLoadPropertyList.Name = "cmdLoadPropertyList"
        Me.cmdLoadPropertyList.Size = New System.Drawing.Size(193, 25)
        Me.cmdLoadPropertyList.TabIndex = 13
        Me.cmdLoadPropertyList.Values.Text = "Load Property List"
        '
        'cmbHandle
        '
        Me.cmbHandle.DropDownWidth = 207
        Me.cmbHandle.Location = New System.Drawing.Point(35, 35)
        Me.cmbHandle.Name = "cmbHandle"
        Me.cmbHandle.Size = New System.Drawing.Size(306, 21)
        Me.cmbHandle.Sorted = True
        Me.cmbHandle.TabIndex = 1
        '
        'optGetGroupInfo
        '
        Me.optGetGroupInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.optGetGroupInfo.Location = New System.Drawing.Point(196, 252)
        Me.optGetGroupInfo.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.optGetGroupInfo.Name = "optGetGroupInfo"
        Me.optGetGroupInfo.Size = New System.Drawing.Size(147, 20)
        Me.optGetGroupInfo.TabIndex = 8
        Me.optGetGroupInfo.Values.Text = "Get Group Information"
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(30, 13)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(121, 20)
        Me.KryptonLabel4.TabIndex = 165
        Me.KryptonLabel4.Values.Text = "Destination Handle :"
        '
        'optGetUserInfo
        '
        Me.optGetUserInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.optGetUserInfo.Checked = True
        Me.optGetUserInfo.Location = New System.Drawing.Point(35, 252)
        Me.optGetUserInfo.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.optGetUserInfo.Name = "optGetUserInfo"
        Me.optGetUserInfo.Size = New System.Drawing.Size(137, 20)
        Me.optGetUserInfo.TabIndex = 7
        Me.optGetUserInfo.Values.Text = "Get User Information"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandADinfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(486, 621)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandADinfo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ADinfo Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.picPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUsername, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHandle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDomain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDateFormat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOU, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFilter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.gridProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dsMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tableProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbHandle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Friend WithEvents lblOU As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtOU As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picOU As System.Windows.Forms.PictureBox
    Friend WithEvents chkLocalMachine As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtDomain As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picDomain As System.Windows.Forms.PictureBox
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picHandle As System.Windows.Forms.PictureBox
    Friend WithEvents cmbHandle As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents optGetGroupInfo As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optGetUserInfo As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents cmdLoadPropertyList As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents gridProperties As ComponentFactory.Krypton.Toolkit.KryptonDataGridView
    Friend WithEvents dsMain As System.Data.DataSet
    Friend WithEvents tableProperties As System.Data.DataTable
    Friend WithEvents DataColumn1 As System.Data.DataColumn
    Friend WithEvents DataColumn2 As System.Data.DataColumn
    Friend WithEvents DataColumn3 As System.Data.DataColumn
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents ColGroupDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDescriptionDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPropertyDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chkIncludeSubtree As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents optContact As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optListMembers As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtFilter As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picFilter As PictureBox
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtDateFormat As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picDateFormat As PictureBox
    Friend WithEvents optOU As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents chkIncludeGroups As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents picPassword As PictureBox
    Friend WithEvents txtPassword As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picUsername As PictureBox
    Friend WithEvents txtUsername As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
End Class
