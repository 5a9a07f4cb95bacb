Partial Public Class frmCommandQueryDatabase

    ''' <summary>
    ''' Creates the editor's controls: the connection and options on top, then the Query page
    ''' (script editor beside the statement, table, column and function lists), the Preview page
    ''' (result grid, export buttons and the interactive query) and the Batch page (statements to
    ''' run one by one).
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picHandle = New System.Windows.Forms.PictureBox()
        Me.cmbHandle = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.cmbFunctions = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.navMain = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.pageQuery = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.pagePreview = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.picQuery = New System.Windows.Forms.PictureBox()
        Me.txtQuery = New ActiproSoftware.SyntaxEditor.SyntaxEditor()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.gridPreview = New ComponentFactory.Krypton.Toolkit.KryptonDataGridView()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.cmbQueries = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.tsPreview = New System.Windows.Forms.ToolStrip()
        Me.cmdGetDatabaseInfo = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.sbInfo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cmStatements = New System.Windows.Forms.ContextMenuStrip()
        Me.mnuAddToQueryStatements = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmTables = New System.Windows.Forms.ContextMenuStrip()
        Me.mnuAddToQueryTables = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmColumns = New System.Windows.Forms.ContextMenuStrip()
        Me.mnuAddToQueryColumns = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmFunctions = New System.Windows.Forms.ContextMenuStrip()
        Me.mnuAddToQueryFunctions = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsQuery = New System.Windows.Forms.ToolStrip()
        Me.tsQueryUppercase = New System.Windows.Forms.ToolStripButton()
        Me.tsQueryLowercase = New System.Windows.Forms.ToolStripButton()
        Me.tsPreviewRefresh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsPreviewMoveToFirst = New System.Windows.Forms.ToolStripButton()
        Me.tsPreviewMoveToLast = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsPreviewInfo = New System.Windows.Forms.ToolStripLabel()
        Me.KryptonLabel8 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblDestination = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picDestination = New System.Windows.Forms.PictureBox()
        Me.cmbDestination = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSelectTable = New System.Windows.Forms.ToolStripMenuItem()
        Me.navInteractive = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage1 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.txtInteractive = New ActiproSoftware.SyntaxEditor.SyntaxEditor()
        Me.cmdRunQuery = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picSave2Handle = New System.Windows.Forms.PictureBox()
        Me.chkSave2Handle = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.txtSave2Handle = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.splitBatch = New System.Windows.Forms.SplitContainer()
        Me.KryptonNavigator1 = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage3 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.KryptonPage4 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.lblFunctionDescription = New System.Windows.Forms.Label()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.chkXML = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkJSON = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.mnuFunctionsAdd2Interactive = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTablesAdd2Interactive = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuColumnsAdd2Interactive = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuStatementAdd2Interactive = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsPreviewAutosizeColumns = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsPreviewToggleInteractive = New System.Windows.Forms.ToolStripButton()
        Me.tsExport2Excel = New System.Windows.Forms.ToolStripButton()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsOutput2Database = New System.Windows.Forms.ToolStripButton()
        Me.tsExport2Text = New System.Windows.Forms.ToolStripButton()
        Me.tsExport2MsExcel = New System.Windows.Forms.ToolStripButton()
        Me.tsExport2XML = New System.Windows.Forms.ToolStripButton()
        Me.tsExport2Word = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.pageBatch = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.navQueries = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage2 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.gridBatch = New ComponentFactory.Krypton.Toolkit.KryptonDataGridView()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.lblInfo = New System.Windows.Forms.ToolStripLabel()
        Me.listQueries = New ComponentFactory.Krypton.Toolkit.KryptonCheckedListBox()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tsClearSelection = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsSelectAll = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsRunbatch = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsSingleStep = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.listStatements = New ComponentFactory.Krypton.Toolkit.KryptonListBox()
        Me.listTables = New ComponentFactory.Krypton.Toolkit.KryptonListBox()
        Me.listColumns = New ComponentFactory.Krypton.Toolkit.KryptonListBox()
        Me.listFunctions = New ComponentFactory.Krypton.Toolkit.KryptonListBox()
        Me.mnuAddToQueryColumns2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.chkSorted = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.tsQueryCI = New System.Windows.Forms.ToolStripButton()
        Me.picSQLscript = New System.Windows.Forms.PictureBox()
        Me.cmdBrowseScript = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtSQLscript = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.tsImport = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.chkQueryRecordSet = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkIgnoreErrors = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.txtName = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picName = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel9 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmStatements.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAddToQueryStatements, Me.mnuStatementAdd2Interactive})
        Me.cmTables.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAddToQueryTables, Me.mnuTablesAdd2Interactive, Me.mnuSelectTable})
        Me.cmColumns.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAddToQueryColumns, Me.mnuAddToQueryColumns2, Me.mnuColumnsAdd2Interactive})
        Me.cmFunctions.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAddToQueryFunctions, Me.mnuFunctionsAdd2Interactive})
        Me.mnuAddToQueryStatements.Text = "Add to Query"
        Me.mnuStatementAdd2Interactive.Text = "Add to Interactive"
        Me.mnuAddToQueryTables.Text = "Add to Query"
        Me.mnuTablesAdd2Interactive.Text = "Add to Interactive"
        Me.mnuSelectTable.Text = "Select Table"
        Me.mnuAddToQueryColumns.Text = "Add to Query"
        Me.mnuAddToQueryColumns2.Text = "Add to Query (with table)"
        Me.mnuColumnsAdd2Interactive.Text = "Add to Interactive"
        Me.mnuAddToQueryFunctions.Text = "Add to Query"
        Me.mnuFunctionsAdd2Interactive.Text = "Add to Interactive"
        Me.listStatements.ContextMenuStrip = Me.cmStatements
        Me.listTables.ContextMenuStrip = Me.cmTables
        Me.listColumns.ContextMenuStrip = Me.cmColumns
        Me.listFunctions.ContextMenuStrip = Me.cmFunctions
        Me.tsQuery.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsQueryUppercase, Me.tsQueryLowercase, Me.tsQueryCI})
        Me.tsQueryUppercase.Text = "UPPERCASE"
        Me.tsQueryLowercase.Text = "lowercase"
        Me.tsQueryCI.Text = "Code Insight"
        Me.tsPreview.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsPreviewRefresh, Me.ToolStripSeparator1, Me.tsPreviewMoveToFirst, Me.tsPreviewMoveToLast, Me.ToolStripSeparator2, Me.tsPreviewAutosizeColumns, Me.ToolStripSeparator5, Me.tsPreviewToggleInteractive, Me.ToolStripSeparator6, Me.tsOutput2Database, Me.tsExport2Text, Me.tsExport2Excel, Me.tsExport2MsExcel, Me.tsExport2XML, Me.tsExport2Word, Me.ToolStripSeparator7, Me.tsImport, Me.ToolStripSeparator11, Me.tsPreviewInfo})
        Me.tsPreviewRefresh.Text = "Refresh"
        Me.tsPreviewMoveToFirst.Text = "First"
        Me.tsPreviewMoveToLast.Text = "Last"
        Me.tsPreviewAutosizeColumns.Text = "Autosize"
        Me.tsPreviewToggleInteractive.Text = "Interactive"
        Me.tsOutput2Database.Text = "Database"
        Me.tsExport2Text.Text = "Text"
        Me.tsExport2Excel.Text = "Excel"
        Me.tsExport2MsExcel.Text = "MS Excel"
        Me.tsExport2XML.Text = "XML"
        Me.tsExport2Word.Text = "Word"
        Me.tsImport.Text = "Import"
        Me.tsPreviewToggleInteractive.CheckOnClick = True
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsClearSelection, Me.ToolStripSeparator8, Me.tsSelectAll, Me.ToolStripSeparator13, Me.tsRunbatch, Me.ToolStripSeparator9, Me.tsSingleStep, Me.ToolStripSeparator10})
        Me.tsClearSelection.Text = "Clear Selection"
        Me.tsSelectAll.Text = "Select All"
        Me.tsRunbatch.Text = "Run Batch"
        Me.tsSingleStep.Text = "Single Step"
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblInfo})
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sbInfo})
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonLabel9.Text = "Name"
        Me.KryptonLabel9.SetBounds(8, 8, 90, 20)
        Me.txtName.SetBounds(100, 8, 300, 22)
        Me.picName.SetBounds(404, 11, 16, 16)
        Me.KryptonLabel2.Text = "Handle"
        Me.KryptonLabel2.SetBounds(8, 36, 90, 20)
        Me.cmbHandle.SetBounds(100, 36, 300, 22)
        Me.picHandle.SetBounds(404, 39, 16, 16)
        Me.cmdGetDatabaseInfo.SetBounds(424, 36, 110, 24)
        Me.KryptonLabel3.Text = "Queries"
        Me.KryptonLabel3.SetBounds(8, 64, 90, 20)
        Me.cmbQueries.SetBounds(100, 64, 300, 22)
        Me.KryptonLabel4.Text = "SQL Script"
        Me.KryptonLabel4.SetBounds(8, 92, 90, 20)
        Me.txtSQLscript.SetBounds(100, 92, 300, 22)
        Me.picSQLscript.SetBounds(404, 95, 16, 16)
        Me.cmdBrowseScript.SetBounds(424, 92, 110, 24)
        Me.lblDestination.Text = "Destination"
        Me.lblDestination.SetBounds(8, 120, 90, 20)
        Me.cmbDestination.SetBounds(100, 120, 300, 22)
        Me.picDestination.SetBounds(404, 123, 16, 16)
        Me.cmdGetDatabaseInfo.Text = "Get Info"
        Me.cmdBrowseScript.Text = "Browse..."
        Me.chkSave2Handle.Text = "Save to Handle"
        Me.chkSave2Handle.SetBounds(8, 148, 110, 20)
        Me.chkQueryRecordSet.Text = "Query Recordset"
        Me.chkQueryRecordSet.SetBounds(120, 148, 110, 20)
        Me.chkIgnoreErrors.Text = "Ignore Errors"
        Me.chkIgnoreErrors.SetBounds(232, 148, 110, 20)
        Me.chkXML.Text = "XML"
        Me.chkXML.SetBounds(344, 148, 110, 20)
        Me.chkJSON.Text = "JSON"
        Me.chkJSON.SetBounds(456, 148, 110, 20)
        Me.chkSorted.Text = "Sorted"
        Me.chkSorted.SetBounds(568, 148, 110, 20)
        Me.txtSave2Handle.SetBounds(100, 172, 300, 22)
        Me.picSave2Handle.SetBounds(404, 175, 16, 16)
        Me.KryptonLabel5.Text = "Save Handle"
        Me.KryptonLabel5.SetBounds(8, 172, 90, 20)
        Me.picIcon.SetBounds(560, 8, 48, 48)
        Me.KryptonLabel1.Text = "Functions"
        Me.KryptonLabel1.SetBounds(560, 64, 90, 20)
        Me.cmbFunctions.SetBounds(560, 86, 200, 22)
        Me.KryptonLabel6.Text = ""
        Me.KryptonLabel7.Text = ""
        Me.KryptonLabel8.Text = ""
        Me.navMain.SetBounds(8, 200, 760, 420)
        Me.navMain.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.navMain.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.pageQuery, Me.pagePreview, Me.pageBatch})
        Me.pageQuery.Text = "Query"
        Me.pagePreview.Text = "Preview"
        Me.pageBatch.Text = "Batch"
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtQuery.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonNavigator1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tsQuery.Dock = System.Windows.Forms.DockStyle.Top
        Me.picQuery.SetBounds(0, 0, 16, 16)
        Me.SplitContainer1.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.txtQuery, Me.picQuery})
        Me.KryptonNavigator1.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage3, Me.KryptonPage4})
        Me.KryptonPage3.Text = "Database"
        Me.KryptonPage4.Text = "Functions"
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.listStatements.Dock = System.Windows.Forms.DockStyle.Top
        Me.listTables.Dock = System.Windows.Forms.DockStyle.Fill
        Me.listColumns.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.listTables, Me.listStatements})
        Me.SplitContainer2.Panel2.Controls.AddRange(New System.Windows.Forms.Control() {Me.listColumns})
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.KryptonPage3.Controls.AddRange(New System.Windows.Forms.Control() {Me.SplitContainer2})
        Me.listFunctions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblFunctionDescription.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblFunctionDescription.Height = 60
        Me.KryptonPage4.Controls.AddRange(New System.Windows.Forms.Control() {Me.listFunctions, Me.lblFunctionDescription})
        Me.SplitContainer1.Panel2.Controls.AddRange(New System.Windows.Forms.Control() {Me.KryptonNavigator1})
        Me.pageQuery.Controls.AddRange(New System.Windows.Forms.Control() {Me.SplitContainer1, Me.tsQuery})
        Me.gridPreview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tsPreview.Dock = System.Windows.Forms.DockStyle.Top
        Me.navInteractive.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.navInteractive.Height = 120
        Me.navInteractive.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage1})
        Me.KryptonPage1.Text = "Interactive"
        Me.txtInteractive.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdRunQuery.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdRunQuery.Text = "Run"
        Me.KryptonPage1.Controls.AddRange(New System.Windows.Forms.Control() {Me.txtInteractive, Me.cmdRunQuery})
        Me.pagePreview.Controls.AddRange(New System.Windows.Forms.Control() {Me.gridPreview, Me.navInteractive, Me.tsPreview})
        Me.splitBatch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.listQueries.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Top
        Me.splitBatch.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.listQueries, Me.ToolStrip2})
        Me.navQueries.Dock = System.Windows.Forms.DockStyle.Fill
        Me.navQueries.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage2})
        Me.KryptonPage2.Text = "Result"
        Me.gridBatch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Top
        Me.KryptonPage2.Controls.AddRange(New System.Windows.Forms.Control() {Me.gridBatch, Me.ToolStrip1})
        Me.splitBatch.Panel2.Controls.AddRange(New System.Windows.Forms.Control() {Me.navQueries})
        Me.pageBatch.Controls.AddRange(New System.Windows.Forms.Control() {Me.splitBatch})
        Me.cmdOk.Text = "OK"
        Me.cmdCancel.Text = "Cancel"
        Me.cmdOk.SetBounds(580, 630, 90, 28)
        Me.cmdCancel.SetBounds(678, 630, 90, 28)
        Me.cmdOk.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        Me.cmdCancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        Me.KryptonPanel.Controls.AddRange(New System.Windows.Forms.Control() {Me.KryptonLabel9, Me.txtName, Me.picName, Me.KryptonLabel2, Me.cmbHandle, Me.picHandle, Me.cmdGetDatabaseInfo, Me.KryptonLabel3, Me.cmbQueries, Me.KryptonLabel4, Me.txtSQLscript, Me.picSQLscript, Me.cmdBrowseScript, Me.lblDestination, Me.cmbDestination, Me.picDestination, Me.chkSave2Handle, Me.chkQueryRecordSet, Me.chkIgnoreErrors, Me.chkXML, Me.chkJSON, Me.chkSorted, Me.KryptonLabel5, Me.txtSave2Handle, Me.picSave2Handle, Me.picIcon, Me.KryptonLabel1, Me.cmbFunctions, Me.KryptonLabel6, Me.KryptonLabel7, Me.KryptonLabel8, Me.navMain, Me.cmdOk, Me.cmdCancel})
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.KryptonPanel, Me.StatusStrip1})
        Me.ClientSize = New System.Drawing.Size(780, 690)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "QueryDatabase Properties"
    End Sub

End Class
