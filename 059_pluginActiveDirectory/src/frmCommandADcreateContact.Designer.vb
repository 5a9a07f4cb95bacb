<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandADcreateContact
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommandADcreateContact))
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.picPassword = New System.Windows.Forms.PictureBox()
        Me.txtPassword = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picUsername = New System.Windows.Forms.PictureBox()
        Me.txtUsername = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.opt2012 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.opt2008 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.ilCreateContact = New System.Windows.Forms.PictureBox()
        Me.ilModifyContact = New System.Windows.Forms.PictureBox()
        Me.KryptonNavigator1 = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.pageProperties = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.gridProperties = New ComponentFactory.Krypton.Toolkit.KryptonDataGridView()
        Me.colGroup = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDescriptionDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPropertyDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColValueDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dsMain = New System.Data.DataSet()
        Me.tableProperties = New System.Data.DataTable()
        Me.DataColumn2 = New System.Data.DataColumn()
        Me.DataColumn3 = New System.Data.DataColumn()
        Me.DataColumn4 = New System.Data.DataColumn()
        Me.DataColumn1 = New System.Data.DataColumn()
        Me.cmdLoadPropertyList = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdCleanupList = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.pageGroupMembership = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.txtGroupsAdd = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.panelGroupRemove = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.txtGroupsRemove = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picGroupsRemove = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picGroupsAdd = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtContactName = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picContactName = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtOU = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picOU = New System.Windows.Forms.PictureBox()
        Me.chkLocalMachine = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtDomain = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picDomain = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.picPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUsername, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ilCreateContact, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ilModifyContact, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonNavigator1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonNavigator1.SuspendLayout()
        CType(Me.pageProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageProperties.SuspendLayout()
        CType(Me.gridProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dsMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tableProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageGroupMembership, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageGroupMembership.SuspendLayout()
        CType(Me.panelGroupRemove, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelGroupRemove.SuspendLayout()
        CType(Me.picGroupsRemove, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picGroupsAdd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picContactName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOU, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDomain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel7)
        Me.KryptonPanel.Controls.Add(Me.opt2012)
        Me.KryptonPanel.Controls.Add(Me.opt2008)
        Me.KryptonPanel.Controls.Add(Me.ilCreateContact)
        Me.KryptonPanel.Controls.Add(Me.ilModifyContact)
        Me.KryptonPanel.Controls.Add(Me.KryptonNavigator1)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel4)
        Me.KryptonPanel.Controls.Add(Me.txtContactName)
        Me.KryptonPanel.Controls.Add(Me.picContactName)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel3)
        Me.KryptonPanel.Controls.Add(Me.txtOU)
        Me.KryptonPanel.Controls.Add(Me.picOU)
        Me.KryptonPanel.Controls.Add(Me.chkLocalMachine)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonPanel.Controls.Add(Me.txtDomain)
        Me.KryptonPanel.Controls.Add(Me.picDomain)
        Me.KryptonPanel.Controls.Add(Me.PictureBox1)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = CType(19, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.KryptonPanel.Size = New System.Drawing.Size(611, 540)
        Me.KryptonPanel.TabIndex = 0
        '
        'picPassword
        '
        Me.picPassword.BackColor = System.Drawing.Color.Transparent
        Me.picPassword.Location = New System.Drawing.Point(177, 83)
        Me.picPassword.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPassword.Name = "picPassword"
        Me.picPassword.Size = New System.Drawing.Size(16, 16)
        Me.picPassword.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPassword.TabIndex = 184
        Me.picPassword.TabStop = False
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(199, 81)
        Me.txtPassword.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtPassword.Size = New System.Drawing.Size(137, 20)
        Me.txtPassword.TabIndex = 3
        Me.txtPassword.UseSystemPasswordChar = True
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.Location = New System.Drawing.Point(194, 59)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(124, 20)
        Me.KryptonLabel6.TabIndex = 185
        Me.KryptonLabel6.Values.Text = "Password (optional) :"
        '
        'picUsername
        '
        Me.picUsername.BackColor = System.Drawing.Color.Transparent
        Me.picUsername.Image = My.Resources.Resources.pin_blue
        Me.picUsername.Location = New System.Drawing.Point(8, 83)
        Me.picUsername.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picUsername.Name = "picUsername"
        Me.picUsername.Size = New System.Drawing.Size(16, 16)
        Me.picUsername.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picUsername.TabIndex = 181
        Me.picUsername.TabStop = False
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(30, 81)
        Me.txtUsername.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(137, 20)
        Me.txtUsername.TabIndex = 2
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(25, 59)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(128, 20)
        Me.KryptonLabel7.TabIndex = 182
        Me.KryptonLabel7.Values.Text = "Username (optional) :"
        '
        'opt2012
        '
        Me.opt2012.Location = New System.Drawing.Point(496, 38)
        Me.opt2012.Name = "opt2012"
        Me.opt2012.Size = New System.Drawing.Size(103, 20)
        Me.opt2012.TabIndex = 166
        Me.opt2012.Values.Text = "Windows 2012"
        '
        'opt2008
        '
        Me.opt2008.Checked = True
        Me.opt2008.Location = New System.Drawing.Point(496, 12)
        Me.opt2008.Name = "opt2008"
        Me.opt2008.Size = New System.Drawing.Size(103, 20)
        Me.opt2008.TabIndex = 165
        Me.opt2008.Values.Text = "Windows 2008"
        '
        'ilCreateContact
        '
        Me.ilCreateContact.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ilCreateContact.BackColor = System.Drawing.Color.Transparent
        Me.ilCreateContact.Image = My.Resources.Resources.users_add
        Me.ilCreateContact.Location = New System.Drawing.Point(12, 496)
        Me.ilCreateContact.Name = "ilCreateContact"
        Me.ilCreateContact.Size = New System.Drawing.Size(32, 32)
        Me.ilCreateContact.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ilCreateContact.TabIndex = 125
        Me.ilCreateContact.TabStop = False
        '
        'ilModifyContact
        '
        Me.ilModifyContact.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ilModifyContact.BackColor = System.Drawing.Color.Transparent
        Me.ilModifyContact.Location = New System.Drawing.Point(12, 496)
        Me.ilModifyContact.Name = "ilModifyContact"
        Me.ilModifyContact.Size = New System.Drawing.Size(32, 32)
        Me.ilModifyContact.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ilModifyContact.TabIndex = 163
        Me.ilModifyContact.TabStop = False
        Me.ilModifyContact.Visible = False
        '
        'KryptonNavigator1
        '
        Me.KryptonNavigator1.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.KryptonNavigator1.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.KryptonNavigator1.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.KryptonNavigator1.Location = New System.Drawing.Point(30, 203)
        Me.KryptonNavigator1.Name = "KryptonNavigator1"
        Me.KryptonNavigator1.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.pageProperties, Me.pageGroupMembership})
        Me.KryptonNavigator1.SelectedIndex = 0
        Me.KryptonNavigator1.Size = New System.Drawing.Size(569, 285)
        Me.KryptonNavigator1.TabIndex = 162
        Me.KryptonNavigator1.Text = "KryptonNavigator1"
        '
        'pageProperties
        '
        Me.pageProperties.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageProperties.Controls.Add(Me.gridProperties)
        Me.pageProperties.Controls.Add(Me.cmdLoadPropertyList)
        Me.pageProperties.Controls.Add(Me.cmdCleanupList)
        Me.pageProperties.Flags = 65534
        Me.pageProperties.LastVisibleSet = True
        Me.pageProperties.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageProperties.Name = "pageProperties"
        Me.pageProperties.Size = New System.Drawing.Size(567, 258)
        Me.pageProperties.Text = "Properties"
        Me.pageProperties.ToolTipTitle = "Page ToolTip"
        Me.pageProperties.UniqueName = "EE3DD05BCC6E45D0ACAC2A207D813BFF"
        '
        'gridProperties
        '
        Me.gridProperties.AllowUserToResizeRows = False
        Me.gridProperties.AutoGenerateColumns = False
        Me.gridProperties.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.gridProperties.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colGroup, Me.ColDescriptionDataGridViewTextBoxColumn, Me.ColPropertyDataGridViewTextBoxColumn, Me.ColValueDataGridViewTextBoxColumn})
        Me.gridProperties.DataMember = "tableProperties"
        Me.gridProperties.DataSource = Me.dsMain
        Me.gridProperties.Dock = System.Windows.Forms.DockStyle.Top
        Me.gridProperties.Location = New System.Drawing.Point(0, 0)
        Me.gridProperties.Name = "gridProperties"
        Me.gridProperties.Size = New System.Drawing.Size(567, 222)
        Me.gridProperties.TabIndex = 6
        '
        'colGroup
        '
        Me.colGroup.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colGroup.DataPropertyName = "colGroup"
        Me.colGroup.HeaderText = "Group"
        Me.colGroup.Name = "colGroup"
        Me.colGroup.Width = 69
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
        Me.ColPropertyDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColPropertyDataGridViewTextBoxColumn.DataPropertyName = "colProperty"
        Me.ColPropertyDataGridViewTextBoxColumn.HeaderText = "Property"
        Me.ColPropertyDataGridViewTextBoxColumn.Name = "ColPropertyDataGridViewTextBoxColumn"
        Me.ColPropertyDataGridViewTextBoxColumn.Width = 81
        '
        'ColValueDataGridViewTextBoxColumn
        '
        Me.ColValueDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColValueDataGridViewTextBoxColumn.DataPropertyName = "colValue"
        Me.ColValueDataGridViewTextBoxColumn.HeaderText = "Value"
        Me.ColValueDataGridViewTextBoxColumn.Name = "ColValueDataGridViewTextBoxColumn"
        '
        'dsMain
        '
        Me.dsMain.DataSetName = "DataSetVariables"
        Me.dsMain.Tables.AddRange(New System.Data.DataTable() {Me.tableProperties})
        '
        'tableProperties
        '
        Me.tableProperties.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn2, Me.DataColumn3, Me.DataColumn4, Me.DataColumn1})
        Me.tableProperties.TableName = "tableProperties"
        '
        'DataColumn2
        '
        Me.DataColumn2.ColumnName = "colDescription"
        '
        'DataColumn3
        '
        Me.DataColumn3.ColumnName = "colProperty"
        '
        'DataColumn4
        '
        Me.DataColumn4.ColumnName = "colValue"
        '
        'DataColumn1
        '
        Me.DataColumn1.ColumnName = "colGroup"
        '
        'cmdLoadPropertyList
        '
        Me.cmdLoadPropertyList.Location = New System.Drawing.Point(5, 228)
        Me.cmdLoadPropertyList.Margin = New System.Windows.Forms.Padding(5, 3, 5, 5)
        Me.cmdLoadPropertyList.Name = "cmdLoadPropertyList"
        Me.cmdLoadPropertyList.Size = New System.Drawing.Size(130, 25)
        Me.cmdLoadPropertyList.TabIndex = 9
        Me.cmdLoadPropertyList.Values.Text = "Load Property List"
        '
        'cmdCleanupList
        '
        Me.cmdCleanupList.Location = New System.Drawing.Point(145, 228)
        Me.cmdCleanupList.Margin = New System.Windows.Forms.Padding(5, 3, 5, 5)
        Me.cmdCleanupList.Name = "cmdCleanupList"
        Me.cmdCleanupList.Size = New System.Drawing.Size(130, 25)
        Me.cmdCleanupList.TabIndex = 10
        Me.cmdCleanupList.Values.Text = "Cleanup List"
        '
        'pageGroupMembership
        '
        Me.pageGroupMembership.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageGroupMembership.Controls.Add(Me.txtGroupsAdd)
        Me.pageGroupMembership.Controls.Add(Me.panelGroupRemove)
        Me.pageGroupMembership.Controls.Add(Me.picGroupsAdd)
        Me.pageGroupMembership.Controls.Add(Me.KryptonLabel5)
        Me.pageGroupMembership.Flags = 65534
        Me.pageGroupMembership.LastVisibleSet = True
        Me.pageGroupMembership.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageGroupMembership.Name = "pageGroupMembership"
        Me.pageGroupMembership.Size = New System.Drawing.Size(567, 258)
        Me.pageGroupMembership.Text = "Group Membership"
        Me.pageGroupMembership.ToolTipTitle = "Page ToolTip"
        Me.pageGroupMembership.UniqueName = "51D477FDF56947DF12AD0CE6EFE11BC0"
        '
        'txtGroupsAdd
        '
        Me.txtGroupsAdd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtGroupsAdd.Location = New System.Drawing.Point(29, 28)
        Me.txtGroupsAdd.Margin = New System.Windows.Forms.Padding(3, 10, 10, 10)
        Me.txtGroupsAdd.Multiline = True
        Me.txtGroupsAdd.Name = "txtGroupsAdd"
        Me.txtGroupsAdd.Size = New System.Drawing.Size(530, 91)
        Me.txtGroupsAdd.TabIndex = 7
        '
        'panelGroupRemove
        '
        Me.panelGroupRemove.Controls.Add(Me.txtGroupsRemove)
        Me.panelGroupRemove.Controls.Add(Me.picGroupsRemove)
        Me.panelGroupRemove.Controls.Add(Me.KryptonLabel1)
        Me.panelGroupRemove.Location = New System.Drawing.Point(3, 124)
        Me.panelGroupRemove.Name = "panelGroupRemove"
        Me.panelGroupRemove.PanelBackStyle = CType(19, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.panelGroupRemove.Size = New System.Drawing.Size(561, 128)
        Me.panelGroupRemove.TabIndex = 154
        '
        'txtGroupsRemove
        '
        Me.txtGroupsRemove.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtGroupsRemove.Location = New System.Drawing.Point(26, 25)
        Me.txtGroupsRemove.Margin = New System.Windows.Forms.Padding(3, 10, 10, 10)
        Me.txtGroupsRemove.Multiline = True
        Me.txtGroupsRemove.Name = "txtGroupsRemove"
        Me.txtGroupsRemove.Size = New System.Drawing.Size(530, 101)
        Me.txtGroupsRemove.TabIndex = 8
        '
        'picGroupsRemove
        '
        Me.picGroupsRemove.BackColor = System.Drawing.Color.Transparent
        Me.picGroupsRemove.Location = New System.Drawing.Point(4, 27)
        Me.picGroupsRemove.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picGroupsRemove.Name = "picGroupsRemove"
        Me.picGroupsRemove.Size = New System.Drawing.Size(16, 16)
        Me.picGroupsRemove.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picGroupsRemove.TabIndex = 155
        Me.picGroupsRemove.TabStop = False
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(21, 3)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(333, 20)
        Me.KryptonLabel1.TabIndex = 156
        Me.KryptonLabel1.Values.Text = "Remove contact from group(s) : (CN=group{,OU=ouname})"
        '
        'picGroupsAdd
        '
        Me.picGroupsAdd.BackColor = System.Drawing.Color.Transparent
        Me.picGroupsAdd.Location = New System.Drawing.Point(7, 30)
        Me.picGroupsAdd.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picGroupsAdd.Name = "picGroupsAdd"
        Me.picGroupsAdd.Size = New System.Drawing.Size(16, 16)
        Me.picGroupsAdd.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picGroupsAdd.TabIndex = 152
        Me.picGroupsAdd.TabStop = False
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(24, 6)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(363, 20)
        Me.KryptonLabel5.TabIndex = 153
        Me.KryptonLabel5.Values.Text = "Make contact a member of group(s) : (CN=group{,OU=ouname})"
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(25, 107)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(93, 20)
        Me.KryptonLabel4.TabIndex = 161
        Me.KryptonLabel4.Values.Text = "Contact name :"
        '
        'txtContactName
        '
        Me.txtContactName.Location = New System.Drawing.Point(30, 129)
        Me.txtContactName.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtContactName.Name = "txtContactName"
        Me.txtContactName.Size = New System.Drawing.Size(410, 20)
        Me.txtContactName.TabIndex = 4
        '
        'picContactName
        '
        Me.picContactName.BackColor = System.Drawing.Color.Transparent
        Me.picContactName.Image = My.Resources.Resources.pin_blue
        Me.picContactName.Location = New System.Drawing.Point(8, 131)
        Me.picContactName.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picContactName.Name = "picContactName"
        Me.picContactName.Size = New System.Drawing.Size(16, 16)
        Me.picContactName.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picContactName.TabIndex = 160
        Me.picContactName.TabStop = False
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(25, 155)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(240, 20)
        Me.KryptonLabel3.TabIndex = 154
        Me.KryptonLabel3.Values.Text = "Organizational unit (optional, OU=name) :"
        '
        'txtOU
        '
        Me.txtOU.Location = New System.Drawing.Point(30, 177)
        Me.txtOU.Margin = New System.Windows.Forms.Padding(3, 10, 15, 3)
        Me.txtOU.Name = "txtOU"
        Me.txtOU.Size = New System.Drawing.Size(410, 20)
        Me.txtOU.TabIndex = 5
        '
        'picOU
        '
        Me.picOU.BackColor = System.Drawing.Color.Transparent
        Me.picOU.Image = My.Resources.Resources.pin_blue
        Me.picOU.Location = New System.Drawing.Point(8, 179)
        Me.picOU.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picOU.Name = "picOU"
        Me.picOU.Size = New System.Drawing.Size(16, 16)
        Me.picOU.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picOU.TabIndex = 153
        Me.picOU.TabStop = False
        '
        'chkLocalMachine
        '
        Me.chkLocalMachine.Location = New System.Drawing.Point(254, 33)
        Me.chkLocalMachine.Name = "chkLocalMachine"
        Me.chkLocalMachine.Size = New System.Drawing.Size(98, 20)
        Me.chkLocalMachine.TabIndex = 1
        Me.chkLocalMachine.Values.Text = "LocalMachine"
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(25, 11)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(59, 20)
        Me.KryptonLabel2.TabIndex = 148
        Me.KryptonLabel2.Values.Text = "Domain :"
        '
        'txtDomain
        '
        Me.txtDomain.Location = New System.Drawing.Point(30, 33)
        Me.txtDomain.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtDomain.Name = "txtDomain"
        Me.txtDomain.Size = New System.Drawing.Size(218, 20)
        Me.txtDomain.TabIndex = 0
        '
        'picDomain
        '
        Me.picDomain.BackColor = System.Drawing.Color.Transparent
        Me.picDomain.Image = My.Resources.Resources.pin_blue
        Me.picDomain.Location = New System.Drawing.Point(8, 35)
        Me.picDomain.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDomain.Name = "picDomain"
        Me.picDomain.Size = New System.Drawing.Size(16, 16)
        Me.picDomain.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDomain.TabIndex = 147
        Me.picDomain.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(50, 496)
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
        Me.cmdCancel.Location = New System.Drawing.Point(474, 503)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(125, 25)
        Me.cmdCancel.TabIndex = 10
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(49, 503)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(419, 25)
        Me.cmdOk.TabIndex = 9
        Me.cmdOk.Values.Text = "&Ok"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandADcreateContact
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(611, 540)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandADcreateContact"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ADcreateContact Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.picPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUsername, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ilCreateContact, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ilModifyContact, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KryptonNavigator1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonNavigator1.ResumeLayout(False)
        CType(Me.pageProperties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageProperties.ResumeLayout(False)
        CType(Me.gridProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dsMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tableProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageGroupMembership, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageGroupMembership.ResumeLayout(False)
        Me.pageGroupMembership.PerformLayout()
        CType(Me.panelGroupRemove, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelGroupRemove.ResumeLayout(False)
        Me.panelGroupRemove.PerformLayout()
        CType(Me.picGroupsRemove, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picGroupsAdd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picContactName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOU, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDomain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents ilCreateContact As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents chkLocalMachine As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtDomain As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picDomain As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtOU As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picOU As System.Windows.Forms.PictureBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents gridProperties As ComponentFactory.Krypton.Toolkit.KryptonDataGridView
    Friend WithEvents dsMain As System.Data.DataSet
    Friend WithEvents tableProperties As System.Data.DataTable
    Friend WithEvents DataColumn2 As System.Data.DataColumn
    Friend WithEvents DataColumn3 As System.Data.DataColumn
    Friend WithEvents DataColumn4 As System.Data.DataColumn
    Friend WithEvents cmdCleanupList As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdLoadPropertyList As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtContactName As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picContactName As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonNavigator1 As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents pageProperties As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents pageGroupMembership As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents txtGroupsAdd As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picGroupsAdd As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents panelGroupRemove As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents txtGroupsRemove As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picGroupsRemove As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents ilModifyContact As System.Windows.Forms.PictureBox
    Friend WithEvents DataColumn1 As System.Data.DataColumn
    Friend WithEvents colGroup As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDescriptionDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPropertyDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColValueDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents opt2012 As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents opt2008 As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents picPassword As System.Windows.Forms.PictureBox
    Friend WithEvents txtPassword As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picUsername As System.Windows.Forms.PictureBox
    Friend WithEvents txtUsername As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
End Class
