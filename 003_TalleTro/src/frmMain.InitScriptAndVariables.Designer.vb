Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Dim DataGridViewCellStyle4 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Me.tsWorkflowExport2PDF.Text = "PDF"
        Me.tsWorkflowExport2PDF.ToolTipText = "Export Diagram to PDF"
        Me.tsWorkflowExport2SVG.Image = CType(resources.GetObject("tsWorkflowExport2SVG.Image"), System.Drawing.Image)
        Me.tsWorkflowExport2SVG.Name = "tsWorkflowExport2SVG"
        Me.tsWorkflowExport2SVG.Size = New System.Drawing.Size(99, 22)
        Me.tsWorkflowExport2SVG.Text = "SVG"
        Me.tsWorkflowExport2SVG.ToolTipText = "Export Diagram to SVG"
        Me.tsWorkflowExport2Visio.Image = CType(resources.GetObject("tsWorkflowExport2Visio.Image"), System.Drawing.Image)
        Me.tsWorkflowExport2Visio.Name = "tsWorkflowExport2Visio"
        Me.tsWorkflowExport2Visio.Size = New System.Drawing.Size(99, 22)
        Me.tsWorkflowExport2Visio.Text = "Visio"
        Me.tsWorkflowExport2Visio.ToolTipText = "Export Diagram to Visio"
        Me.tsWorkflowExport2Visio.Visible = False
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(6, 25)
        '
        'tsWorkflowPrint
        '
        Me.tsWorkflowPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsWorkflowPrint.Image = CType(resources.GetObject("tsWorkflowPrint.Image"), System.Drawing.Image)
        Me.tsWorkflowPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsWorkflowPrint.Name = "tsWorkflowPrint"
        Me.tsWorkflowPrint.Size = New System.Drawing.Size(23, 22)
        Me.tsWorkflowPrint.Text = "Print Workflow Diagram"
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        Me.ToolStripSeparator23.Size = New System.Drawing.Size(6, 25)
        '
        'tsWorkflowClearScript
        '
        Me.tsWorkflowClearScript.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsWorkflowClearScript.Image = CType(resources.GetObject("tsWorkflowClearScript.Image"), System.Drawing.Image)
        Me.tsWorkflowClearScript.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsWorkflowClearScript.Name = "tsWorkflowClearScript"
        Me.tsWorkflowClearScript.Size = New System.Drawing.Size(23, 22)
        Me.tsWorkflowClearScript.ToolTipText = "Clear Workflow"
        '
        'tsWorkflowRefresh
        '
        Me.tsWorkflowRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsWorkflowRefresh.Image = CType(resources.GetObject("tsWorkflowRefresh.Image"), System.Drawing.Image)
        Me.tsWorkflowRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsWorkflowRefresh.Name = "tsWorkflowRefresh"
        Me.tsWorkflowRefresh.Size = New System.Drawing.Size(23, 22)
        Me.tsWorkflowRefresh.Text = "Refresh Diagram"
        '
        'tsWorkflowDrawCommentBoxes
        '
        Me.tsWorkflowDrawCommentBoxes.CheckOnClick = True
        Me.tsWorkflowDrawCommentBoxes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsWorkflowDrawCommentBoxes.Image = CType(resources.GetObject("tsWorkflowDrawCommentBoxes.Image"), System.Drawing.Image)
        Me.tsWorkflowDrawCommentBoxes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsWorkflowDrawCommentBoxes.Name = "tsWorkflowDrawCommentBoxes"
        Me.tsWorkflowDrawCommentBoxes.Size = New System.Drawing.Size(23, 22)
        Me.tsWorkflowDrawCommentBoxes.ToolTipText = "Draw Commentboxes"
        '
        'ToolStripSeparator25
        '
        Me.ToolStripSeparator25.Name = "ToolStripSeparator25"
        Me.ToolStripSeparator25.Size = New System.Drawing.Size(6, 25)
        '
        'tsWorkflowPresetDatabases
        '
        Me.tsWorkflowPresetDatabases.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsWorkflowPresetDatabases.Image = CType(resources.GetObject("tsWorkflowPresetDatabases.Image"), System.Drawing.Image)
        Me.tsWorkflowPresetDatabases.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsWorkflowPresetDatabases.Name = "tsWorkflowPresetDatabases"
        Me.tsWorkflowPresetDatabases.Size = New System.Drawing.Size(23, 22)
        Me.tsWorkflowPresetDatabases.Text = "ToolStripButton1"
        Me.tsWorkflowPresetDatabases.ToolTipText = "Manage Databases"
        '
        'tsWorkflowQueryDatabase
        '
        Me.tsWorkflowQueryDatabase.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsWorkflowQueryDatabase.Image = CType(resources.GetObject("tsWorkflowQueryDatabase.Image"), System.Drawing.Image)
        Me.tsWorkflowQueryDatabase.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsWorkflowQueryDatabase.Name = "tsWorkflowQueryDatabase"
        Me.tsWorkflowQueryDatabase.Size = New System.Drawing.Size(23, 22)
        Me.tsWorkflowQueryDatabase.Text = "ToolStripButton1"
        Me.tsWorkflowQueryDatabase.ToolTipText = "Query Database"
        '
        'tsWorkflowSepDatabase
        '
        Me.tsWorkflowSepDatabase.Name = "tsWorkflowSepDatabase"
        Me.tsWorkflowSepDatabase.Size = New System.Drawing.Size(6, 25)
        '
        'navDaemonVariables
        '
        Me.navDaemonVariables.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.navDaemonVariables.Controls.Add(Me.Panel3)
        Me.navDaemonVariables.Controls.Add(Me.tsVariables)
        Me.navDaemonVariables.Flags = 65535
        Me.navDaemonVariables.ImageSmall = CType(resources.GetObject("navDaemonVariables.ImageSmall"), System.Drawing.Image)
        Me.navDaemonVariables.LastVisibleSet = True
        Me.navDaemonVariables.MinimumSize = New System.Drawing.Size(50, 50)
        Me.navDaemonVariables.Name = "navDaemonVariables"
        Me.navDaemonVariables.Size = New System.Drawing.Size(744, 508)
        Me.navDaemonVariables.Text = "Variables"
        Me.navDaemonVariables.ToolTipTitle = "Page ToolTip"
        Me.navDaemonVariables.UniqueName = "8E8BC259BECD49558E8BC259BECD4955"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.gridVariables)
        Me.Panel3.Controls.Add(Me.KryptonHeader13)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 25)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(744, 483)
        Me.Panel3.TabIndex = 8
        '
        'gridVariables
        '
        Me.gridVariables.AllowUserToResizeRows = False
        Me.gridVariables.AutoGenerateColumns = False
        Me.gridVariables.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.gridVariables.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewComboBoxColumn1, Me.Column1, Me.DataGridViewCheckBoxColumn1, Me.DataGridViewTextBoxColumn3, Me.varLastUpdate})
        Me.gridVariables.ContextMenuStrip = Me.cmVariables
        Me.gridVariables.DataMember = "tableVariables"
        Me.gridVariables.DataSource = Me.dataVariables
        Me.gridVariables.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridVariables.Location = New System.Drawing.Point(0, 0)
        Me.gridVariables.Name = "gridVariables"
        Me.gridVariables.RowTemplate.Height = 27
        Me.gridVariables.Size = New System.Drawing.Size(742, 459)
        Me.gridVariables.TabIndex = 3
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "varName"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Name"
        Me.DataGridViewTextBoxColumn1.MinimumWidth = 50
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn1.Width = 68
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "varValue"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Value"
        Me.DataGridViewTextBoxColumn2.MinimumWidth = 50
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn2.Width = 65
        '
        'DataGridViewComboBoxColumn1
        '
        Me.DataGridViewComboBoxColumn1.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewComboBoxColumn1.DataPropertyName = "varGroup"
        DataGridViewCellStyle4.NullValue = "DEFAULT"
        Me.DataGridViewComboBoxColumn1.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewComboBoxColumn1.HeaderText = "Group"
        Me.DataGridViewComboBoxColumn1.Name = "DataGridViewComboBoxColumn1"
        Me.DataGridViewComboBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewComboBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewComboBoxColumn1.Width = 82
        '
        'Column1
        '
        Me.Column1.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        Me.Column1.DataPropertyName = "varHidden"
        DataGridViewCellStyle1.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.NullValue = False
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle1
        Me.Column1.FalseValue = Nothing
        Me.Column1.HeaderText = "Hidden"
        Me.Column1.IndeterminateValue = Nothing
        Me.Column1.Name = "Column1"
        Me.Column1.TrueValue = Nothing
        Me.Column1.Width = 56
        '
        'DataGridViewCheckBoxColumn1
        '
        Me.DataGridViewCheckBoxColumn1.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewCheckBoxColumn1.DataPropertyName = "varReadOnly"
        DataGridViewCellStyle2.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.NullValue = False
        Me.DataGridViewCheckBoxColumn1.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewCheckBoxColumn1.FalseValue = Nothing
        Me.DataGridViewCheckBoxColumn1.HeaderText = "ReadOnly"
        Me.DataGridViewCheckBoxColumn1.IndeterminateValue = Nothing
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCheckBoxColumn1.TrueValue = Nothing
        Me.DataGridViewCheckBoxColumn1.Width = 68
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "varDescription"
        Me.DataGridViewTextBoxColumn3.HeaderText = "Description"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn3.Width = 96
        '
        'varLastUpdate
        '
        Me.varLastUpdate.DataPropertyName = "varLastUpdate"
        DataGridViewCellStyle3.Format = "dd-MMM-yyyy HH:mm:ss"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.varLastUpdate.DefaultCellStyle = DataGridViewCellStyle3
        Me.varLastUpdate.HeaderText = "Last Update"
        Me.varLastUpdate.Name = "varLastUpdate"
        Me.varLastUpdate.ReadOnly = True
        Me.varLastUpdate.Width = 98
        '
        'cmVariables
        '
        Me.cmVariables.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.World)
        Me.cmVariables.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmVariablesCut, Me.cmVariablesCopy, Me.cmVariablesPaste})
        Me.cmVariables.Name = "cmWorkflowItem"
        Me.cmVariables.Size = New System.Drawing.Size(103, 70)
        '
        'cmVariablesCut
        '
        Me.cmVariablesCut.Image = CType(resources.GetObject("cmVariablesCut.Image"), System.Drawing.Image)
        Me.cmVariablesCut.Name = "cmVariablesCut"
        Me.cmVariablesCut.Size = New System.Drawing.Size(102, 22)
        Me.cmVariablesCut.Text = "Cut"
        '
        'cmVariablesCopy
        '
        Me.cmVariablesCopy.Image = CType(resources.GetObject("cmVariablesCopy.Image"), System.Drawing.Image)
        Me.cmVariablesCopy.Name = "cmVariablesCopy"
        Me.cmVariablesCopy.Size = New System.Drawing.Size(102, 22)
        Me.cmVariablesCopy.Text = "Copy"
        '
        'cmVariablesPaste
        '
        Me.cmVariablesPaste.Enabled = False
        Me.cmVariablesPaste.Image = CType(resources.GetObject("cmVariablesPaste.Image"), System.Drawing.Image)
        Me.cmVariablesPaste.Name = "cmVariablesPaste"
        Me.cmVariablesPaste.Size = New System.Drawing.Size(102, 22)
        Me.cmVariablesPaste.Text = "Paste"
        '
        'dataVariables
        '
        Me.dataVariables.DataSetName = "DataSetVariables"
        Me.dataVariables.Tables.AddRange(New System.Data.DataTable() {Me.dtVariables, Me.dtSharedVariables, Me.dtACR, Me.dtVarGroups, Me.dtExceptions, Me.dtCredentials})
        '
        'dtVariables
        '
        Me.dtVariables.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn1, Me.DataColumn2, Me.DataColumn3, Me.DataColumn11, Me.DataColumn7, Me.DataColumn15, Me.DataColumn24})
        Me.dtVariables.Constraints.AddRange(New System.Data.Constraint() {New System.Data.UniqueConstraint("UniqueVarName", New String() {"varName"}, False)})
        Me.dtVariables.TableName = "tableVariables"
        '
        'DataColumn1
        '
        Me.DataColumn1.AllowDBNull = False
        Me.DataColumn1.Caption = "Variable Name"
        Me.DataColumn1.ColumnName = "varName"
        Me.DataColumn1.DefaultValue = ""
        '
        'DataColumn2
        '
        Me.DataColumn2.Caption = "Variable Data"
        Me.DataColumn2.ColumnName = "varValue"
        Me.DataColumn2.DefaultValue = ""
        '
        'DataColumn3
        '
        Me.DataColumn3.Caption = "Description"
        Me.DataColumn3.ColumnName = "varDescription"
        Me.DataColumn3.DefaultValue = ""
        '
        'DataColumn11
        '
        Me.DataColumn11.ColumnName = "varGroup"
        Me.DataColumn11.DefaultValue = "DEFAULT"
        '
        'DataColumn7
        '
        Me.DataColumn7.AllowDBNull = False
        Me.DataColumn7.ColumnName = "varReadOnly"
        Me.DataColumn7.DataType = GetType(Boolean)
        Me.DataColumn7.DefaultValue = False
        '
        'DataColumn15
        '
        Me.DataColumn15.AllowDBNull = False
        Me.DataColumn15.ColumnName = "varLastUpdate"
        Me.DataColumn15.DataType = GetType(Date)
        '
        'DataColumn24
        '
        Me.DataColumn24.AllowDBNull = False
        Me.DataColumn24.ColumnName = "varHidden"
        Me.DataColumn24.DataType = GetType(Boolean)
        Me.DataColumn24.DefaultValue = False
        '
        'dtSharedVariables
        '
        Me.dtSharedVariables.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn4, Me.DataColumn5, Me.DataColumn6, Me.DataColumn12, Me.DataColumn8, Me.DataColumn16, Me.DataColumn26})
        Me.dtSharedVariables.Constraints.AddRange(New System.Data.Constraint() {New System.Data.UniqueConstraint("UniqueVarName", New String() {"varName"}, False)})
        Me.dtSharedVariables.TableName = "tableSharedVariables"
        '
        'DataColumn4
        '
        Me.DataColumn4.AllowDBNull = False
        Me.DataColumn4.Caption = "Name"
        Me.DataColumn4.ColumnName = "varName"
        Me.DataColumn4.DefaultValue = ""
        '
        'DataColumn5
        '
        Me.DataColumn5.Caption = "Value"
        Me.DataColumn5.ColumnName = "varValue"
        Me.DataColumn5.DefaultValue = ""
        '
        'DataColumn6
        '
        Me.DataColumn6.Caption = "Description"
        Me.DataColumn6.ColumnName = "varDescription"
        Me.DataColumn6.DefaultValue = ""
        '
        'DataColumn12
        '
        Me.DataColumn12.ColumnName = "varGroup"
        Me.DataColumn12.DefaultValue = "DEFAULT"
        '
        'DataColumn8
        '
        Me.DataColumn8.AllowDBNull = False
        Me.DataColumn8.ColumnName = "varReadOnly"
        Me.DataColumn8.DataType = GetType(Boolean)
        Me.DataColumn8.DefaultValue = False
        '
        'DataColumn16
        '
        Me.DataColumn16.AllowDBNull = False
        Me.DataColumn16.ColumnName = "varLastUpdate"
        Me.DataColumn16.DataType = GetType(Date)
        '
        'DataColumn26
        '
        Me.DataColumn26.AllowDBNull = False
        Me.DataColumn26.ColumnName = "varHidden"
        Me.DataColumn26.DataType = GetType(Boolean)
        Me.DataColumn26.DefaultValue = False
        '
        'dtACR
        '
        Me.dtACR.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn9, Me.DataColumn10})
        Me.dtACR.TableName = "tableACR"
        '
        'DataColumn9
        '
        Me.DataColumn9.AllowDBNull = False
        Me.DataColumn9.ColumnName = "varACR"
        Me.DataColumn9.DefaultValue = ""
        '
        'DataColumn10
        '
        Me.DataColumn10.ColumnName = "varDescription"
        Me.DataColumn10.DefaultValue = ""
        '
        'dtVarGroups
        '
        Me.dtVarGroups.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn13, Me.DataColumn14})
        Me.dtVarGroups.Constraints.AddRange(New System.Data.Constraint() {New System.Data.UniqueConstraint("UniqueGroupName", New String() {"varGroup"}, False)})
        Me.dtVarGroups.TableName = "tableVariableGroups"
        '
        'DataColumn13
        '
        Me.DataColumn13.AllowDBNull = False
        Me.DataColumn13.ColumnName = "varGroup"
        Me.DataColumn13.DefaultValue = ""
        '
        'DataColumn14
        '
        Me.DataColumn14.ColumnName = "varDescription"
        Me.DataColumn14.DefaultValue = ""
        '
        'dtExceptions
        '
        Me.dtExceptions.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn17})
        Me.dtExceptions.TableName = "tableExceptions"
        '
        'DataColumn17
        '
        Me.DataColumn17.AllowDBNull = False
        Me.DataColumn17.ColumnName = "colEntry"
        '
        'dtCredentials
        '
        Me.dtCredentials.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn18, Me.DataColumn19, Me.DataColumn20, Me.DataColumn21, Me.DataColumn22, Me.DataColumn23, Me.DataColumn25, Me.DataColumn27})
        Me.dtCredentials.TableName = "tableCredentials"
        '
        'DataColumn18
        '
        Me.DataColumn18.AllowDBNull = False
        Me.DataColumn18.Caption = "UNC Path"
        Me.DataColumn18.ColumnName = "colUNCpath"
        Me.DataColumn18.DefaultValue = ""
        '
        'DataColumn19
        '
        Me.DataColumn19.AllowDBNull = False
        Me.DataColumn19.Caption = "Username"
        Me.DataColumn19.ColumnName = "colUsername"
        Me.DataColumn19.DefaultValue = ""
        '
        'DataColumn20
        '
        Me.DataColumn20.AllowDBNull = False
        Me.DataColumn20.Caption = "Password"
        Me.DataColumn20.ColumnName = "colPassword"
        Me.DataColumn20.DefaultValue = ""
        '
        'DataColumn21
        '
        Me.DataColumn21.AllowDBNull = False
        Me.DataColumn21.Caption = "colShared"
        Me.DataColumn21.ColumnName = "colShared"
        Me.DataColumn21.DataType = GetType(Boolean)
        Me.DataColumn21.DefaultValue = False
        '
        'DataColumn22
        '
        Me.DataColumn22.AllowDBNull = False
        Me.DataColumn22.Caption = "Description"
        Me.DataColumn22.ColumnName = "colDescription"
        Me.DataColumn22.DefaultValue = ""
        '
        'DataColumn23
        '
        Me.DataColumn23.AllowDBNull = False
        Me.DataColumn23.ColumnName = "colDriveLetter"
        Me.DataColumn23.DefaultValue = "None"
        '
        'DataColumn25
        '
        Me.DataColumn25.AllowDBNull = False
        Me.DataColumn25.ColumnName = "colDaemons"
        Me.DataColumn25.DefaultValue = ""
        '
        'DataColumn27
        '
        Me.DataColumn27.AllowDBNull = False
        Me.DataColumn27.Caption = "Enabled"
        Me.DataColumn27.ColumnName = "colEnabled"
        Me.DataColumn27.DataType = GetType(Boolean)
        Me.DataColumn27.DefaultValue = True
        '
        'KryptonHeader13
        '
        Me.KryptonHeader13.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.KryptonHeader13.HeaderStyle = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.KryptonHeader13.Location = New System.Drawing.Point(0, 459)
        Me.KryptonHeader13.Name = "KryptonHeader13"
        Me.KryptonHeader13.Size = New System.Drawing.Size(742, 22)
        Me.KryptonHeader13.TabIndex = 85
        Me.KryptonHeader13.Values.Description = ""
        Me.KryptonHeader13.Values.Heading = "Configure Variables"
        Me.KryptonHeader13.Values.Image = CType(resources.GetObject("KryptonHeader13.Values.Image"), System.Drawing.Image)
        '
        'tsVariables
        '
        Me.tsVariables.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.tsVariables.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsVariables.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator9, Me.tsCleanVariables, Me.ToolStripSeparator44})
        Me.tsVariables.Location = New System.Drawing.Point(0, 0)
        Me.tsVariables.Name = "tsVariables"
        Me.tsVariables.Size = New System.Drawing.Size(744, 25)
        Me.tsVariables.TabIndex = 7
        Me.tsVariables.Text = "ToolStrip1"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 25)
        '
        'tsCleanVariables
        '
        Me.tsCleanVariables.Image = CType(resources.GetObject("tsCleanVariables.Image"), System.Drawing.Image)
        Me.tsCleanVariables.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsCleanVariables.Name = "tsCleanVariables"
        Me.tsCleanVariables.Size = New System.Drawing.Size(120, 22)
        Me.tsCleanVariables.Text = "Cleanup Variables"
        Me.tsCleanVariables.ToolTipText = "Check For Unused Variables"
        '
        'ToolStripSeparator44
        '
        Me.ToolStripSeparator44.Name = "ToolStripSeparator44"
        Me.ToolStripSeparator44.Size = New System.Drawing.Size(6, 25)
        '
        'navMainSharedVariables
        '
        Me.navMainSharedVariables.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.navMainSharedVariables.Controls.Add(Me.Panel4)
        Me.navMainSharedVariables.Controls.Add(Me.ToolStrip2)
        Me.navMainSharedVariables.Flags = 65534
        Me.navMainSharedVariables.ImageSmall = CType(resources.GetObject("navMainSharedVariables.ImageSmall"), System.Drawing.Image)
        Me.navMainSharedVariables.LastVisibleSet = True
        Me.navMainSharedVariables.MinimumSize = New System.Drawing.Size(50, 50)
        Me.navMainSharedVariables.Name = "navMainSharedVariables"
        Me.navMainSharedVariables.Size = New System.Drawing.Size(595, 506)
        Me.navMainSharedVariables.Text = "Shared Variables"
        Me.navMainSharedVariables.ToolTipTitle = "Page ToolTip"
        Me.navMainSharedVariables.UniqueName = "C97699CB56924E8A9B8FDDFE836ABFC7"
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.gridSharedVariables)
        Me.Panel4.Controls.Add(Me.KryptonHeader14)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(0, 25)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(595, 481)
        Me.Panel4.TabIndex = 9
        '
        'gridSharedVariables
        '
        Me.gridSharedVariables.AllowUserToResizeRows = False
        Me.gridSharedVariables.AutoGenerateColumns = False
        Me.gridSharedVariables.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colSharedName, Me.colSharedValue, Me.colSharedGroup, Me.KryptonDataGridViewCheckBoxColumn1, Me.colSharedReadOnly, Me.colSharedDescription, Me.KryptonDataGridViewTextBoxColumn1})
        Me.gridSharedVariables.ContextMenuStrip = Me.cmVariablesShared
        Me.gridSharedVariables.DataMember = "tableSharedVariables"
        Me.gridSharedVariables.DataSource = Me.dataVariables
        Me.gridSharedVariables.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridSharedVariables.Location = New System.Drawing.Point(0, 0)
        Me.gridSharedVariables.Name = "gridSharedVariables"
        Me.gridSharedVariables.RowTemplate.Height = 27
        Me.gridSharedVariables.Size = New System.Drawing.Size(593, 457)
        Me.gridSharedVariables.TabIndex = 2
        '
        'colSharedName
        '
        Me.colSharedName.DataPropertyName = "varName"
        Me.colSharedName.HeaderText = "Name"
        Me.colSharedName.MinimumWidth = 50
        Me.colSharedName.Name = "colSharedName"
        Me.colSharedName.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colSharedName.Width = 68
        '
        'colSharedValue
        '
        Me.colSharedValue.DataPropertyName = "varValue"
        Me.colSharedValue.HeaderText = "Value"
        Me.colSharedValue.MinimumWidth = 50
        Me.colSharedValue.Name = "colSharedValue"
        Me.colSharedValue.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colSharedValue.Width = 65
        '
        'colSharedGroup
        '
        Me.colSharedGroup.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        Me.colSharedGroup.DataPropertyName = "varGroup"
        DataGridViewCellStyle5.NullValue = "DEFAULT"
        Me.colSharedGroup.DefaultCellStyle = DataGridViewCellStyle5
        Me.colSharedGroup.HeaderText = "Group"
        Me.colSharedGroup.Name = "colSharedGroup"
        Me.colSharedGroup.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colSharedGroup.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colSharedGroup.Width = 82
        '
        'KryptonDataGridViewCheckBoxColumn1
        '
        Me.KryptonDataGridViewCheckBoxColumn1.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        Me.KryptonDataGridViewCheckBoxColumn1.DataPropertyName = "varHidden"
        DataGridViewCellStyle6.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.NullValue = False
        Me.KryptonDataGridViewCheckBoxColumn1.DefaultCellStyle = DataGridViewCellStyle6
        Me.KryptonDataGridViewCheckBoxColumn1.FalseValue = Nothing
        Me.KryptonDataGridViewCheckBoxColumn1.HeaderText = "Hidden"
        Me.KryptonDataGridViewCheckBoxColumn1.IndeterminateValue = Nothing
        Me.KryptonDataGridViewCheckBoxColumn1.Name = "KryptonDataGridViewCheckBoxColumn1"
        Me.KryptonDataGridViewCheckBoxColumn1.TrueValue = Nothing
        Me.KryptonDataGridViewCheckBoxColumn1.Width = 56
        '
        'colSharedReadOnly
        '
        Me.colSharedReadOnly.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        Me.colSharedReadOnly.DataPropertyName = "varReadOnly"
        DataGridViewCellStyle7.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.NullValue = False
        Me.colSharedReadOnly.DefaultCellStyle = DataGridViewCellStyle7
        Me.colSharedReadOnly.FalseValue = Nothing
        Me.colSharedReadOnly.HeaderText = "ReadOnly"
        Me.colSharedReadOnly.IndeterminateValue = Nothing
        Me.colSharedReadOnly.Name = "colSharedReadOnly"
        Me.colSharedReadOnly.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colSharedReadOnly.TrueValue = Nothing
        Me.colSharedReadOnly.Width = 68
        '
        'colSharedDescription
        '
        Me.colSharedDescription.DataPropertyName = "varDescription"
        Me.colSharedDescription.HeaderText = "Description"
        Me.colSharedDescription.Name = "colSharedDescription"
        Me.colSharedDescription.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colSharedDescription.Width = 96
        '
        'KryptonDataGridViewTextBoxColumn1
        '
        Me.KryptonDataGridViewTextBoxColumn1.DataPropertyName = "varLastUpdate"
        DataGridViewCellStyle8.Format = "dd-MMM-yyyy HH:mm:ss"
        Me.KryptonDataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle8
        Me.KryptonDataGridViewTextBoxColumn1.HeaderText = "Last Update"
        Me.KryptonDataGridViewTextBoxColumn1.Name = "KryptonDataGridViewTextBoxColumn1"
        Me.KryptonDataGridViewTextBoxColumn1.ReadOnly = True
        Me.KryptonDataGridViewTextBoxColumn1.Width = 98
        '
        'cmVariablesShared
        '
        Me.cmVariablesShared.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.World)
        Me.cmVariablesShared.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmVariablesSharedCut, Me.cmVariablesSharedCopy, Me.cmVariablesSharedPaste})
        Me.cmVariablesShared.Name = "cmWorkflowItem"
        Me.cmVariablesShared.Size = New System.Drawing.Size(103, 70)
        '
        'cmVariablesSharedCut
        '
        Me.cmVariablesSharedCut.Image = CType(resources.GetObject("cmVariablesSharedCut.Image"), System.Drawing.Image)
        Me.cmVariablesSharedCut.Name = "cmVariablesSharedCut"
        Me.cmVariablesSharedCut.Size = New System.Drawing.Size(102, 22)
        Me.cmVariablesSharedCut.Text = "Cut"
        '
        'cmVariablesSharedCopy
        '
        Me.cmVariablesSharedCopy.Image = CType(resources.GetObject("cmVariablesSharedCopy.Image"), System.Drawing.Image)
        Me.cmVariablesSharedCopy.Name = "cmVariablesSharedCopy"
        Me.cmVariablesSharedCopy.Size = New System.Drawing.Size(102, 22)
        Me.cmVariablesSharedCopy.Text = "Copy"
        '
        'cmVariablesSharedPaste
        '
        Me.cmVariablesSharedPaste.Enabled = False
        Me.cmVariablesSharedPaste.Image = CType(resources.GetObject("cmVariablesSharedPaste.Image"), System.Drawing.Image)
        Me.cmVariablesSharedPaste.Name = "cmVariablesSharedPaste"
        Me.cmVariablesSharedPaste.Size = New System.Drawing.Size(102, 22)
        Me.cmVariablesSharedPaste.Text = "Paste"
        '
        'KryptonHeader14
        '
        Me.KryptonHeader14.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.KryptonHeader14.HeaderStyle = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.KryptonHeader14.Location = New System.Drawing.Point(0, 457)
        Me.KryptonHeader14.Name = "KryptonHeader14"
        Me.KryptonHeader14.Size = New System.Drawing.Size(593, 22)
        Me.KryptonHeader14.TabIndex = 86
        Me.KryptonHeader14.Values.Description = ""
        Me.KryptonHeader14.Values.Heading = "Configure Shared Variables"
        Me.KryptonHeader14.Values.Image = CType(resources.GetObject("KryptonHeader14.Values.Image"), System.Drawing.Image)
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.World)
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator45, Me.tsCleanupVariablesShared, Me.ToolStripSeparator46})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(595, 25)
        Me.ToolStrip2.TabIndex = 8
        Me.ToolStrip2.Text = "ToolStrip1"
        '
        'ToolStripSeparator45
        '
        Me.ToolStripSeparator45.Name = "ToolStripSeparator45"
        Me.ToolStripSeparator45.Size = New System.Drawing.Size(6, 25)
        '
        'tsCleanupVariablesShared
        '
        Me.tsCleanupVariablesShared.Image = CType(resources.GetObject("tsCleanupVariablesShared.Image"), System.Drawing.Image)
        Me.tsCleanupVariablesShared.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsCleanupVariablesShared.Name = "tsCleanupVariablesShared"
        Me.tsCleanupVariablesShared.Size = New System.Drawing.Size(120, 22)
        Me.tsCleanupVariablesShared.Text = "Cleanup Variables"
        Me.tsCleanupVariablesShared.ToolTipText = "Check For Unused Shared Variables"
        '
        'ToolStripSeparator46
        '
        Me.ToolStripSeparator46.Name = "ToolStripSeparator46"
        Me.ToolStripSeparator46.Size = New System.Drawing.Size(6, 25)
        '
        'navPrefs
        '
        Me.navPrefs.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.navPrefs.Controls.Add(Me.navPrefsMain)
        Me.navPrefs.Flags = 65535
        Me.navPrefs.ImageSmall = CType(resources.GetObject("navPrefs.ImageSmall"), System.Drawing.Image)
        Me.navPrefs.LastVisibleSet = True
        Me.navPrefs.MinimumSize = New System.Drawing.Size(50, 50)
        Me.navPrefs.Name = "navPrefs"
        Me.navPrefs.Size = New System.Drawing.Size(744, 508)
        Me.navPrefs.Text = "Configuration"
        Me.navPrefs.ToolTipTitle = "Page ToolTip"
        Me.navPrefs.UniqueName = "EDD0CDF918824E3BEDD0CDF918824E3B"
        '
        'navPrefsMain
        '
        Me.navPrefsMain.AllowPageReorder = False
        Me.navPrefsMain.AllowTabFocus = False
        Me.navPrefsMain.Bar.ItemOrientation = ComponentFactory.Krypton.Toolkit.ButtonOrientation.FixedTop
        Me.navPrefsMain.Bar.ItemSizing = ComponentFactory.Krypton.Navigator.BarItemSizing.Individual
        Me.navPrefsMain.Bar.TabBorderStyle = ComponentFactory.Krypton.Toolkit.TabBorderStyle.SquareEqualMedium
        Me.navPrefsMain.Bar.TabStyle = ComponentFactory.Krypton.Toolkit.TabStyle.StandardProfile
        Me.navPrefsMain.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.Context
        Me.navPrefsMain.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navPrefsMain.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navPrefsMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.navPrefsMain.Location = New System.Drawing.Point(0, 0)
        Me.navPrefsMain.Name = "navPrefsMain"
        Me.navPrefsMain.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.BarRibbonTabGroup
        Me.navPrefsMain.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.navPrefsGeneral, Me.navPrefsLogging, Me.navPrefsAdvanced, Me.navPrefsLists, Me.navPrefsTracking, Me.navPrefsPools})
        Me.navPrefsMain.SelectedIndex = 0
        Me.navPrefsMain.Size = New System.Drawing.Size(744, 508)
        Me.navPrefsMain.StateCommon.RibbonTab.Content.DrawFocus = ComponentFactory.Krypton.Toolkit.InheritBool.[False]
        Me.navPrefsMain.StateCommon.RibbonTab.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.navPrefsMain.TabIndex = 1
        Me.navPrefsMain.Text = "KryptonNavigator3"
        '
        'navPrefsGeneral
        '
        Me.navPrefsGeneral.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.navPrefsGeneral.Controls.Add(Me.KryptonLabel7)
        Me.navPrefsGeneral.Controls.Add(Me.KryptonHeader9)
        Me.navPrefsGeneral.Controls.Add(Me.panelGeneral)
        Me.navPrefsGeneral.Controls.Add(Me.txtDaemonDescription)
        Me.navPrefsGeneral.Controls.Add(Me.KryptonLabel1)
        Me.navPrefsGeneral.Flags = 65535
        Me.navPrefsGeneral.ImageSmall = Global.TalleTro.My.Resources.Resources.prefs_16xp
        Me.navPrefsGeneral.LastVisibleSet = True
        Me.navPrefsGeneral.MinimumSize = New System.Drawing.Size(50, 50)
        Me.navPrefsGeneral.Name = "navPrefsGeneral"
        Me.navPrefsGeneral.Size = New System.Drawing.Size(742, 479)
        Me.navPrefsGeneral.Text = "General"
        Me.navPrefsGeneral.ToolTipTitle = "Page ToolTip"
        Me.navPrefsGeneral.UniqueName = "BCE66FB7C033403EBCE66FB7C033403E"
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.KryptonLabel7.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.TitleControl
        Me.KryptonLabel7.Location = New System.Drawing.Point(0, 410)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(742, 47)
        Me.KryptonLabel7.StateCommon.Padding = New System.Windows.Forms.Padding(10)
        Me.KryptonLabel7.StateNormal.ShortText.Color1 = System.Drawing.Color.Green
        Me.KryptonLabel7.TabIndex = 34
        Me.KryptonLabel7.Values.Text = "NOTE: green colored settings are global-settings (not daemon-specific)"
        '
        'KryptonHeader9
        '
        Me.KryptonHeader9.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.KryptonHeader9.HeaderStyle = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.KryptonHeader9.Location = New System.Drawing.Point(0, 457)
        Me.KryptonHeader9.Name = "KryptonHeader9"
        Me.KryptonHeader9.Size = New System.Drawing.Size(742, 22)
        Me.KryptonHeader9.TabIndex = 84
        Me.KryptonHeader9.Values.Description = ""
        Me.KryptonHeader9.Values.Heading = "General Configuration"
        Me.KryptonHeader9.Values.Image = CType(resources.GetObject("KryptonHeader9.Values.Image"), System.Drawing.Image)
        '
        'panelGeneral
        '
        Me.panelGeneral.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelGeneral.BackColor = System.Drawing.Color.Transparent
        Me.panelGeneral.Controls.Add(Me.KryptonNavigator9)
        Me.panelGeneral.Controls.Add(Me.KryptonNavigator2)
        Me.panelGeneral.Controls.Add(Me.KryptonLabel48)
        Me.panelGeneral.Controls.Add(Me.KryptonLabel41)
        Me.panelGeneral.Controls.Add(Me.KryptonLabel6)
        Me.panelGeneral.Controls.Add(Me.kbBrowseBackupDir)
        Me.panelGeneral.Controls.Add(Me.cmbAutoBackup)
        Me.panelGeneral.Controls.Add(Me.chkAutoBackup)
        Me.panelGeneral.Controls.Add(Me.KryptonLabel8)
        Me.panelGeneral.Controls.Add(Me.txtBackupDirectory)
        Me.panelGeneral.Controls.Add(Me.KryptonLabel9)
        Me.panelGeneral.Location = New System.Drawing.Point(8, 32)
        Me.panelGeneral.Name = "panelGeneral"
        Me.panelGeneral.Size = New System.Drawing.Size(729, 352)
        Me.panelGeneral.TabIndex = 45
        '
        'KryptonNavigator9
        '
        Me.KryptonNavigator9.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.KryptonNavigator9.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.KryptonNavigator9.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.KryptonNavigator9.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.ControlGroupBox
        Me.KryptonNavigator9.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.KryptonNavigator9.Header.HeaderVisibleSecondary = False
        Me.KryptonNavigator9.Location = New System.Drawing.Point(120, 197)
        Me.KryptonNavigator9.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonNavigator9.Name = "KryptonNavigator9"
        Me.KryptonNavigator9.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.HeaderGroup
        Me.KryptonNavigator9.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage10})
        Me.KryptonNavigator9.SelectedIndex = 0
        Me.KryptonNavigator9.Size = New System.Drawing.Size(406, 116)
        Me.KryptonNavigator9.TabIndex = 41
        Me.KryptonNavigator9.Text = "KryptonNavigator9"
        '
        'KryptonPage10
        '
        Me.KryptonPage10.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage10.Controls.Add(Me.KryptonLabel47)
        Me.KryptonPage10.Controls.Add(Me.KryptonLabel42)
        Me.KryptonPage10.Controls.Add(Me.KryptonLabel46)
        Me.KryptonPage10.Controls.Add(Me.txtMailServer1Name)
        Me.KryptonPage10.Controls.Add(Me.txtMailServer1Timeout)
        Me.KryptonPage10.Controls.Add(Me.txtMailServer1Port)
        Me.KryptonPage10.Controls.Add(Me.chkMailServer1SSL)
        Me.KryptonPage10.Controls.Add(Me.KryptonLabel43)
        Me.KryptonPage10.Controls.Add(Me.KryptonLabel45)
        Me.KryptonPage10.Controls.Add(Me.txtMailServer1Username)
        Me.KryptonPage10.Controls.Add(Me.txtMailServer1Password)
        Me.KryptonPage10.Controls.Add(Me.KryptonLabel44)
        Me.KryptonPage10.Flags = 65535
        Me.KryptonPage10.LastVisibleSet = True
        Me.KryptonPage10.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage10.Name = "KryptonPage10"
        Me.KryptonPage10.Size = New System.Drawing.Size(402, 92)
        Me.KryptonPage10.Text = "KryptonPage10"
        Me.KryptonPage10.TextTitle = "Primary Mail Server"
        Me.KryptonPage10.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage10.UniqueName = "89D859812B99473089D859812B994730"
        '
        'KryptonLabel47
        '
        Me.KryptonLabel47.Location = New System.Drawing.Point(370, 33)
        Me.KryptonLabel47.Name = "KryptonLabel47"
        Me.KryptonLabel47.Size = New System.Drawing.Size(31, 20)
        Me.KryptonLabel47.StateCommon.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.KryptonLabel47.StateNormal.ShortText.Color1 = System.Drawing.Color.Green
        Me.KryptonLabel47.TabIndex = 54
        Me.KryptonLabel47.Values.Text = "sec."
        '
        'KryptonLabel42
        '
        Me.KryptonLabel42.Location = New System.Drawing.Point(4, 7)
        Me.KryptonLabel42.Name = "KryptonLabel42"
        Me.KryptonLabel42.Size = New System.Drawing.Size(85, 20)
        Me.KryptonLabel42.StateCommon.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.KryptonLabel42.StateNormal.ShortText.Color1 = System.Drawing.Color.Green
        Me.KryptonLabel42.TabIndex = 42
        Me.KryptonLabel42.Values.Text = "SMTP Server :"
        '
        'KryptonLabel46
        '
        Me.KryptonLabel46.Location = New System.Drawing.Point(248, 33)
        Me.KryptonLabel46.Name = "KryptonLabel46"
        Me.KryptonLabel46.Size = New System.Drawing.Size(62, 20)
        Me.KryptonLabel46.StateCommon.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.KryptonLabel46.StateNormal.ShortText.Color1 = System.Drawing.Color.Green
        Me.KryptonLabel46.TabIndex = 52
        Me.KryptonLabel46.Values.Text = "Timeout :"
        '
        'txtMailServer1Name
        '
        Me.txtMailServer1Name.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMailServer1Name.Location = New System.Drawing.Point(92, 8)
        Me.txtMailServer1Name.Name = "txtMailServer1Name"
        Me.txtMailServer1Name.Size = New System.Drawing.Size(153, 23)
        Me.txtMailServer1Name.TabIndex = 43
        '
        'txtMailServer1Timeout
        '
        Me.txtMailServer1Timeout.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMailServer1Timeout.Location = New System.Drawing.Point(313, 34)
        Me.txtMailServer1Timeout.Name = "txtMailServer1Timeout"
        Me.txtMailServer1Timeout.Size = New System.Drawing.Size(53, 23)
        Me.txtMailServer1Timeout.TabIndex = 49
        Me.txtMailServer1Timeout.Text = "300"
        Me.txtMailServer1Timeout.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMailServer1Port
        '
        Me.txtMailServer1Port.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMailServer1Port.Location = New System.Drawing.Point(313, 8)
        Me.txtMailServer1Port.Name = "txtMailServer1Port"
        Me.txtMailServer1Port.Size = New System.Drawing.Size(53, 23)
        Me.txtMailServer1Port.TabIndex = 44
        Me.txtMailServer1Port.Text = "25"
        Me.txtMailServer1Port.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkMailServer1SSL
        '
        Me.chkMailServer1SSL.Location = New System.Drawing.Point(313, 59)
        Me.chkMailServer1SSL.Name = "chkMailServer1SSL"
        Me.chkMailServer1SSL.Size = New System.Drawing.Size(42, 20)
        Me.chkMailServer1SSL.StateCommon.ShortText.Color1 = System.Drawing.Color.Green
        Me.chkMailServer1SSL.TabIndex = 48
        Me.chkMailServer1SSL.Values.Text = "SSL"
        '
        'KryptonLabel43
        '
        Me.KryptonLabel43.Location = New System.Drawing.Point(271, 7)
        Me.KryptonLabel43.Name = "KryptonLabel43"
        Me.KryptonLabel43.Size = New System.Drawing.Size(39, 20)
        Me.KryptonLabel43.StateCommon.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.KryptonLabel43.StateNormal.ShortText.Color1 = System.Drawing.Color.Green
        Me.KryptonLabel43.TabIndex = 44
        Me.KryptonLabel43.Values.Text = "Port :"
        '
        'KryptonLabel45
        '
        Me.KryptonLabel45.Location = New System.Drawing.Point(21, 59)
        Me.KryptonLabel45.Name = "KryptonLabel45"
        Me.KryptonLabel45.Size = New System.Drawing.Size(68, 20)
        Me.KryptonLabel45.StateCommon.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.KryptonLabel45.StateNormal.ShortText.Color1 = System.Drawing.Color.Green
        Me.KryptonLabel45.TabIndex = 48
        Me.KryptonLabel45.Values.Text = "Password :"
        '
        'txtMailServer1Username
        '
        Me.txtMailServer1Username.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMailServer1Username.Location = New System.Drawing.Point(92, 34)
        Me.txtMailServer1Username.Name = "txtMailServer1Username"
        Me.txtMailServer1Username.Size = New System.Drawing.Size(153, 23)
        Me.txtMailServer1Username.TabIndex = 45
        '
        'txtMailServer1Password
        '
        Me.txtMailServer1Password.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMailServer1Password.Location = New System.Drawing.Point(92, 60)
        Me.txtMailServer1Password.Name = "txtMailServer1Password"
        Me.txtMailServer1Password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtMailServer1Password.Size = New System.Drawing.Size(153, 23)
        Me.txtMailServer1Password.TabIndex = 46
        Me.txtMailServer1Password.UseSystemPasswordChar = True
        '
        'KryptonLabel44
        '
        Me.KryptonLabel44.Location = New System.Drawing.Point(18, 33)
        Me.KryptonLabel44.Name = "KryptonLabel44"
        Me.KryptonLabel44.Size = New System.Drawing.Size(71, 20)
        Me.KryptonLabel44.StateCommon.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.KryptonLabel44.StateNormal.ShortText.Color1 = System.Drawing.Color.Green
        Me.KryptonLabel44.TabIndex = 46
        Me.KryptonLabel44.Values.Text = "Username :"
        '
        'KryptonNavigator2
        '
        Me.KryptonNavigator2.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.KryptonNavigator2.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.KryptonNavigator2.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.KryptonNavigator2.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.ControlGroupBox
        Me.KryptonNavigator2.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.KryptonNavigator2.Header.HeaderVisibleSecondary = False
        Me.KryptonNavigator2.Location = New System.Drawing.Point(120, 71)
        Me.KryptonNavigator2.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonNavigator2.Name = "KryptonNavigator2"
        Me.KryptonNavigator2.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.HeaderGroup
        Me.KryptonNavigator2.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage1})
        Me.KryptonNavigator2.SelectedIndex = 0
        Me.KryptonNavigator2.Size = New System.Drawing.Size(406, 70)
        Me.KryptonNavigator2.TabIndex = 46
        Me.KryptonNavigator2.Text = "KryptonNavigator2"
        '
        'KryptonPage1
        '
        Me.KryptonPage1.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage1.Controls.Add(Me.cmdClearRevision)
        Me.KryptonPage1.Controls.Add(Me.txtRevision)
        Me.KryptonPage1.Controls.Add(Me.KryptonLabel4)
        Me.KryptonPage1.Controls.Add(Me.txtMinor)
        Me.KryptonPage1.Controls.Add(Me.KryptonLabel3)
        Me.KryptonPage1.Controls.Add(Me.txtMajor)
        Me.KryptonPage1.Controls.Add(Me.KryptonLabel2)
        Me.KryptonPage1.Flags = 65535
        Me.KryptonPage1.LastVisibleSet = True
        Me.KryptonPage1.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage1.Name = "KryptonPage1"
        Me.KryptonPage1.Size = New System.Drawing.Size(402, 50)
        Me.KryptonPage1.Text = "KryptonPage1"
        Me.KryptonPage1.TextTitle = "Version Info"
        Me.KryptonPage1.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage1.UniqueName = "89D859812B99473089D859812B994730"
        '
        'cmdClearRevision
        '
        Me.cmdClearRevision.Location = New System.Drawing.Point(377, 11)
        Me.cmdClearRevision.Name = "cmdClearRevision"
        Me.cmdClearRevision.Size = New System.Drawing.Size(18, 24)
        Me.cmdClearRevision.TabIndex = 30
        Me.cmdClearRevision.Values.Text = "x"
        '
        'txtRevision
        '
        Me.txtRevision.Location = New System.Drawing.Point(286, 15)
        Me.txtRevision.Name = "txtRevision"
        Me.txtRevision.ReadOnly = True
        Me.txtRevision.Size = New System.Drawing.Size(87, 23)
        Me.txtRevision.TabIndex = 29
        Me.txtRevision.Text = "0"
        Me.txtRevision.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(218, 15)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(62, 20)
        Me.KryptonLabel4.TabIndex = 20
        Me.KryptonLabel4.Values.Text = "Revision :"
        '
        'txtMinor
        '
        Me.txtMinor.Location = New System.Drawing.Point(165, 15)
        Me.txtMinor.Name = "txtMinor"
        Me.txtMinor.Size = New System.Drawing.Size(30, 23)
        Me.txtMinor.TabIndex = 28
        Me.txtMinor.Text = "0"
        Me.txtMinor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(110, 15)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(49, 20)
        Me.KryptonLabel3.TabIndex = 19
        Me.KryptonLabel3.Values.Text = "Minor :"
        '
        'txtMajor
        '
        Me.txtMajor.Location = New System.Drawing.Point(69, 15)
        Me.txtMajor.Name = "txtMajor"
        Me.txtMajor.Size = New System.Drawing.Size(30, 23)
        Me.txtMajor.TabIndex = 27
        Me.txtMajor.Text = "0"
        Me.txtMajor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(15, 15)
        Me.KryptonLabel2.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(48, 20)
        Me.KryptonLabel2.TabIndex = 18
        Me.KryptonLabel2.Values.Text = "Major :"
        '
        'KryptonLabel48
        '
        Me.KryptonLabel48.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.ToolTip
        Me.KryptonLabel48.Location = New System.Drawing.Point(120, 319)
        Me.KryptonLabel48.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel48.Name = "KryptonLabel48"
    End Sub
End Class
