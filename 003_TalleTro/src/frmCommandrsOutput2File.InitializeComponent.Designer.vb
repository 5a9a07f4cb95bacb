Partial Class frmCommandrsOutput2File
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommandrsOutput2File))
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.navMain = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.pageFormat = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.navOutput = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.pageTextfile = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.chkEnableTextfile = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.navTextfile = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage1 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.cmbEncoding = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel28 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picEncoding = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel13 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkCreateNewFile = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.txtEOFtext = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picEOFtext = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel12 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtFooterText = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picFooterText = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel11 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtEORtext = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picEORtext = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel10 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtHeaderText = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picHeaderText = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel9 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtDelimiter = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picDelimiter = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtTextfile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picTextfile = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdBrowseTextfile = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.pageExcelInternal = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.chkEnableExcelInternal = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.navExcelInternal = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage4 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.txtSheetInternal = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picSheetInternal = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel30 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel29 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtExcelInternal = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picExcelInternal = New System.Windows.Forms.PictureBox()
        Me.KryptonButton1 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.pageExcel = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.chkEnableExcel = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.navExcel = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage2 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.KryptonNavigator1 = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage6 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.picFormat = New System.Windows.Forms.PictureBox()
        Me.cmbFormat = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel8 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbCellType = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel21 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picCellType = New System.Windows.Forms.PictureBox()
        Me.cmdBrowseExcelFile = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel27 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picExcelfile = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.txtExcelFile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel22 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtPostMacro = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picWorksheet = New System.Windows.Forms.PictureBox()
        Me.picPostMacro = New System.Windows.Forms.PictureBox()
        Me.txtWorksheet = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel34 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkUpdateExistingWorkbook = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.txtPreMacro = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.chkCreateWorksheet = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.picPreMacro = New System.Windows.Forms.PictureBox()
        Me.chkClearCellsOnly = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonLabel33 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel23 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkClearCells = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.picStartCell = New System.Windows.Forms.PictureBox()
        Me.txtClearCellsEnd = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtStartCell = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picClearCellsEnd = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel24 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel26 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picStartRow = New System.Windows.Forms.PictureBox()
        Me.txtClearCellsStart = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtStartRow = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picClearCellsStart = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel25 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonPage7 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.gridCells = New ComponentFactory.Krypton.Toolkit.KryptonDataGridView()
        Me.colCell = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colType = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pageWord = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.chkEnableWord = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.navWord = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage3 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.optLandscape = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optPortrait = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.KryptonLabel15 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkCreateNewWord = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.txtEOFword = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picEOFword = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel16 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtFooterWord = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picFooterWord = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel17 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtEORword = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picEORword = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel18 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtHeaderWord = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picHeaderWord = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel19 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtDelimiterWord = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picDelimiterWord = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel20 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel14 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtWordFile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picWordfile = New System.Windows.Forms.PictureBox()
        Me.cmdBrowseWord = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.pageXML = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.chkEnableXML = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.navXML = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage5 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbXMLencoding = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel35 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picXMLencoding = New System.Windows.Forms.PictureBox()
        Me.chkFormatXML = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkSQLserverXML = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkInlineXSD = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonLabel32 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtXMLschema = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picXMLschema = New System.Windows.Forms.PictureBox()
        Me.cmdBrowseSchema = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel31 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtXMLfile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picXML = New System.Windows.Forms.PictureBox()
        Me.cmdBrowseXML = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.pageJSON = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.chkEnableJSON = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.navJSON = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage8 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.KryptonLabel38 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbEncodingJSON = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel37 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picEncodingJSON = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel36 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtJSONoutput = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picJSONoutput = New System.Windows.Forms.PictureBox()
        Me.cmdBrowseJSONoutput = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonPage9 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.pagePDF = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.chkEnablePDF = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.navPDF = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage10 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.KryptonPage11 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.txtFitWorksheetWidthToPages = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picFitWorksheetWidthToPages = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel47 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtFitWorksheetHeightToPages = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picFitWorksheetHeightToPages = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel46 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkFitToPage = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkVerticalCentered = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkHorizontalCentered = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkPrintGridlines = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.picPageSize = New System.Windows.Forms.PictureBox()
        Me.cmbPageSize = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel48 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.optPDFlandscape = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optPDFportrait = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.KryptonLabel45 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtPDFfile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picPDFfile = New System.Windows.Forms.PictureBox()
        Me.cmdBrowsePDF = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.pageOptions = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.chkAutoCreate = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkFixedLength = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.picList = New System.Windows.Forms.PictureBox()
        Me.txtFixedLengthList = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkAddRecordNumber = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkAddColumnNames = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmbConversionTable = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picConversionTable = New System.Windows.Forms.PictureBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbInputHandle = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.picInputHandle = New System.Windows.Forms.PictureBox()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.navMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navMain.SuspendLayout()
        CType(Me.pageFormat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageFormat.SuspendLayout()
        CType(Me.navOutput, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navOutput.SuspendLayout()
        CType(Me.pageTextfile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageTextfile.SuspendLayout()
        CType(Me.navTextfile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navTextfile.SuspendLayout()
        CType(Me.KryptonPage1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage1.SuspendLayout()
        CType(Me.cmbEncoding, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEncoding, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEOFtext, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFooterText, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEORtext, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHeaderText, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDelimiter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTextfile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageExcelInternal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageExcelInternal.SuspendLayout()
        CType(Me.navExcelInternal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navExcelInternal.SuspendLayout()
        CType(Me.KryptonPage4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage4.SuspendLayout()
        CType(Me.picSheetInternal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picExcelInternal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageExcel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageExcel.SuspendLayout()
        CType(Me.navExcel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navExcel.SuspendLayout()
        CType(Me.KryptonPage2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage2.SuspendLayout()
        CType(Me.KryptonNavigator1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonNavigator1.SuspendLayout()
        CType(Me.KryptonPage6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage6.SuspendLayout()
        CType(Me.picFormat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbFormat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbCellType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCellType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picExcelfile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWorksheet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPostMacro, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPreMacro, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStartCell, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picClearCellsEnd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStartRow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picClearCellsStart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonPage7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage7.SuspendLayout()
        CType(Me.gridCells, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageWord, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageWord.SuspendLayout()
        CType(Me.navWord, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navWord.SuspendLayout()
        CType(Me.KryptonPage3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage3.SuspendLayout()
        CType(Me.picEOFword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFooterWord, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEORword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHeaderWord, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDelimiterWord, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWordfile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageXML, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageXML.SuspendLayout()
        CType(Me.navXML, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navXML.SuspendLayout()
        CType(Me.KryptonPage5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage5.SuspendLayout()
        CType(Me.cmbXMLencoding, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picXMLencoding, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picXMLschema, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picXML, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageJSON, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageJSON.SuspendLayout()
        CType(Me.navJSON, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navJSON.SuspendLayout()
        CType(Me.KryptonPage8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage8.SuspendLayout()
        CType(Me.cmbEncodingJSON, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEncodingJSON, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picJSONoutput, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonPage9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pagePDF, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pagePDF.SuspendLayout()
        CType(Me.navPDF, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navPDF.SuspendLayout()
        CType(Me.KryptonPage10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonPage11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage11.SuspendLayout()
        CType(Me.picFitWorksheetWidthToPages, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFitWorksheetHeightToPages, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPageSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbPageSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPDFfile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageOptions.SuspendLayout()
        CType(Me.picList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbConversionTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picConversionTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbInputHandle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picInputHandle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.navMain)
        Me.KryptonPanel.Controls.Add(Me.cmbConversionTable)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel6)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.picConversionTable)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonPanel.Controls.Add(Me.cmbInputHandle)
        Me.KryptonPanel.Controls.Add(Me.picInputHandle)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = CType(19, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.KryptonPanel.Size = New System.Drawing.Size(634, 489)
        Me.KryptonPanel.TabIndex = 0
        '
        'navMain
        '
        Me.navMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.navMain.Bar.TabBorderStyle = CType(1, ComponentFactory.Krypton.Toolkit.TabBorderStyle)
        Me.navMain.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navMain.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navMain.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navMain.Group.GroupBorderStyle = CType(24, ComponentFactory.Krypton.Toolkit.PaletteBorderStyle)
        Me.navMain.Location = New System.Drawing.Point(7, 109)
        Me.navMain.Name = "navMain"
        Me.navMain.NavigatorMode = CType(2, ComponentFactory.Krypton.Navigator.NavigatorMode)
        Me.navMain.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.pageFormat, Me.pageOptions})
        Me.navMain.SelectedIndex = 0
        Me.navMain.Size = New System.Drawing.Size(617, 330)
        Me.navMain.TabIndex = 189
        Me.navMain.Text = "KryptonNavigator1"
        '
        'pageFormat
        '
        Me.pageFormat.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageFormat.Controls.Add(Me.navOutput)
        Me.pageFormat.Flags = 65535
        Me.pageFormat.ImageSmall = CType(resources.GetObject("pageFormat.ImageSmall"), System.Drawing.Image)
        Me.pageFormat.LastVisibleSet = True
        Me.pageFormat.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageFormat.Name = "pageFormat"
        Me.pageFormat.Size = New System.Drawing.Size(613, 299)
        Me.pageFormat.Text = "Output Format"
        Me.pageFormat.ToolTipTitle = "Page ToolTip"
        Me.pageFormat.UniqueName = "91B50E3052C64D0691B50E3052C64D06"
        '
        'navOutput
        '
        Me.navOutput.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navOutput.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navOutput.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navOutput.Dock = System.Windows.Forms.DockStyle.Fill
        Me.navOutput.Location = New System.Drawing.Point(0, 0)
        Me.navOutput.Name = "navOutput"
        Me.navOutput.NavigatorMode = CType(8, ComponentFactory.Krypton.Navigator.NavigatorMode)
        Me.navOutput.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.pageTextfile, Me.pageExcelInternal, Me.pageExcel, Me.pageWord, Me.pageXML, Me.pageJSON, Me.pagePDF})
        Me.navOutput.SelectedIndex = 0
        Me.navOutput.Size = New System.Drawing.Size(613, 299)
        Me.navOutput.TabIndex = 181
        Me.navOutput.Text = "KryptonNavigator1"
        '
        'pageTextfile
        '
        Me.pageTextfile.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageTextfile.Controls.Add(Me.chkEnableTextfile)
        Me.pageTextfile.Controls.Add(Me.navTextfile)
        Me.pageTextfile.Flags = 65535
        Me.pageTextfile.ImageSmall = CType(resources.GetObject("pageTextfile.ImageSmall"), System.Drawing.Image)
        Me.pageTextfile.LastVisibleSet = True
        Me.pageTextfile.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageTextfile.Name = "pageTextfile"
        Me.pageTextfile.Size = New System.Drawing.Size(611, 266)
        Me.pageTextfile.Text = "Textfile"
        Me.pageTextfile.ToolTipTitle = "Page ToolTip"
        Me.pageTextfile.UniqueName = "35193F77DB2E445635193F77DB2E4456"
        '
        'chkEnableTextfile
        '
        Me.chkEnableTextfile.Location = New System.Drawing.Point(547, 1)
        Me.chkEnableTextfile.Name = "chkEnableTextfile"
        Me.chkEnableTextfile.Size = New System.Drawing.Size(60, 20)
        Me.chkEnableTextfile.TabIndex = 1
        Me.chkEnableTextfile.Values.Text = "Enable"
        '
        'navTextfile
        '
        Me.navTextfile.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navTextfile.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navTextfile.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navTextfile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.navTextfile.Enabled = False
        Me.navTextfile.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.navTextfile.Header.HeaderVisibleSecondary = False
        Me.navTextfile.Location = New System.Drawing.Point(0, 0)
        Me.navTextfile.Name = "navTextfile"
        Me.navTextfile.NavigatorMode = CType(15, ComponentFactory.Krypton.Navigator.NavigatorMode)
        Me.navTextfile.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage1})
        Me.navTextfile.SelectedIndex = 0
        Me.navTextfile.Size = New System.Drawing.Size(611, 266)
        Me.navTextfile.TabIndex = 2
        Me.navTextfile.Text = "KryptonNavigator1"
        '
        'KryptonPage1
        '
        Me.KryptonPage1.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage1.Controls.Add(Me.cmbEncoding)
        Me.KryptonPage1.Controls.Add(Me.KryptonLabel28)
        Me.KryptonPage1.Controls.Add(Me.picEncoding)
        Me.KryptonPage1.Controls.Add(Me.KryptonLabel13)
        Me.KryptonPage1.Controls.Add(Me.chkCreateNewFile)
        Me.KryptonPage1.Controls.Add(Me.txtEOFtext)
        Me.KryptonPage1.Controls.Add(Me.picEOFtext)
        Me.KryptonPage1.Controls.Add(Me.KryptonLabel12)
        Me.KryptonPage1.Controls.Add(Me.txtFooterText)
        Me.KryptonPage1.Controls.Add(Me.picFooterText)
        Me.KryptonPage1.Controls.Add(Me.KryptonLabel11)
        Me.KryptonPage1.Controls.Add(Me.txtEORtext)
        Me.KryptonPage1.Controls.Add(Me.picEORtext)
        Me.KryptonPage1.Controls.Add(Me.KryptonLabel10)
        Me.KryptonPage1.Controls.Add(Me.txtHeaderText)
        Me.KryptonPage1.Controls.Add(Me.picHeaderText)
        Me.KryptonPage1.Controls.Add(Me.KryptonLabel9)
        Me.KryptonPage1.Controls.Add(Me.txtDelimiter)
        Me.KryptonPage1.Controls.Add(Me.picDelimiter)
        Me.KryptonPage1.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPage1.Controls.Add(Me.txtTextfile)
        Me.KryptonPage1.Controls.Add(Me.picTextfile)
        Me.KryptonPage1.Controls.Add(Me.KryptonLabel3)
        Me.KryptonPage1.Controls.Add(Me.cmdBrowseTextfile)
        Me.KryptonPage1.Flags = 65535
        Me.KryptonPage1.LastVisibleSet = True
        Me.KryptonPage1.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage1.Name = "KryptonPage1"
        Me.KryptonPage1.Size = New System.Drawing.Size(609, 243)
        Me.KryptonPage1.Text = ""
        Me.KryptonPage1.TextTitle = "Textfile Configuration"
        Me.KryptonPage1.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage1.UniqueName = "5E33D9310CC049F45E33D9310CC049F4"
        '
        'cmbEncoding
        '
        Me.cmbEncoding.DropDownWidth = 137
        Me.cmbEncoding.Location = New System.Drawing.Point(387, 188)
        Me.cmbEncoding.Name = "cmbEncoding"
        Me.cmbEncoding.Size = New System.Drawing.Size(181, 21)
        Me.cmbEncoding.Sorted = True
        Me.cmbEncoding.TabIndex = 112
        '
        'KryptonLabel28
        '
        Me.KryptonLabel28.Location = New System.Drawing.Point(317, 189)
        Me.KryptonLabel28.Name = "KryptonLabel28"
        Me.KryptonLabel28.Size = New System.Drawing.Size(67, 20)
        Me.KryptonLabel28.TabIndex = 143
        Me.KryptonLabel28.Values.Text = "Encoding :"
        '
        'picEncoding
        '
        Me.picEncoding.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picEncoding.BackColor = System.Drawing.Color.Transparent
        Me.picEncoding.Image = My.Resources.Resources.pin_blue
        Me.picEncoding.Location = New System.Drawing.Point(412, 191)
        Me.picEncoding.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picEncoding.Name = "picEncoding"
        Me.picEncoding.Size = New System.Drawing.Size(16, 16)
        Me.picEncoding.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picEncoding.TabIndex = 142
        Me.picEncoding.TabStop = False
        '
        'KryptonLabel13
        '
        Me.KryptonLabel13.AutoSize = False
        Me.KryptonLabel13.LabelStyle = CType(11, ComponentFactory.Krypton.Toolkit.LabelStyle)
        Me.KryptonLabel13.Location = New System.Drawing.Point(27, 110)
        Me.KryptonLabel13.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel13.Name = "KryptonLabel13"
        Me.KryptonLabel13.Size = New System.Drawing.Size(118, 53)
        Me.KryptonLabel13.StateCommon.ShortText.Color1 = System.Drawing.Color.Green
        Me.KryptonLabel13.TabIndex = 113
        Me.KryptonLabel13.Values.Text = "Special strings:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[CrLf]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[Chr(nnn)]"
        '
        'chkCreateNewFile
        '
        Me.chkCreateNewFile.Location = New System.Drawing.Point(27, 58)
        Me.chkCreateNewFile.Name = "chkCreateNewFile"
        Me.chkCreateNewFile.Size = New System.Drawing.Size(109, 20)
        Me.chkCreateNewFile.TabIndex = 112
        Me.chkCreateNewFile.Values.Text = "Create New File"
        '
        'txtEOFtext
        '
        Me.txtEOFtext.Location = New System.Drawing.Point(387, 162)
        Me.txtEOFtext.Name = "txtEOFtext"
        Me.txtEOFtext.Size = New System.Drawing.Size(181, 23)
        Me.txtEOFtext.TabIndex = 111
        '
        'picEOFtext
        '
        Me.picEOFtext.BackColor = System.Drawing.Color.Transparent
        Me.picEOFtext.Image = My.Resources.Resources.pin_blue
        Me.picEOFtext.Location = New System.Drawing.Point(365, 164)
        Me.picEOFtext.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picEOFtext.Name = "picEOFtext"
        Me.picEOFtext.Size = New System.Drawing.Size(16, 16)
        Me.picEOFtext.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picEOFtext.TabIndex = 110
        Me.picEOFtext.TabStop = False
        '
        'KryptonLabel12
        '
        Me.KryptonLabel12.Location = New System.Drawing.Point(287, 162)
        Me.KryptonLabel12.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel12.Name = "KryptonLabel12"
        Me.KryptonLabel12.Size = New System.Drawing.Size(76, 20)
        Me.KryptonLabel12.TabIndex = 109
        Me.KryptonLabel12.Values.Text = "End Of File :"
        '
        'txtFooterText
        '
        Me.txtFooterText.Location = New System.Drawing.Point(387, 136)
        Me.txtFooterText.Name = "txtFooterText"
        Me.txtFooterText.Size = New System.Drawing.Size(181, 23)
        Me.txtFooterText.TabIndex = 108
        '
        'picFooterText
        '
        Me.picFooterText.BackColor = System.Drawing.Color.Transparent
        Me.picFooterText.Image = My.Resources.Resources.pin_blue
        Me.picFooterText.Location = New System.Drawing.Point(365, 138)
        Me.picFooterText.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picFooterText.Name = "picFooterText"
        Me.picFooterText.Size = New System.Drawing.Size(16, 16)
        Me.picFooterText.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFooterText.TabIndex = 107
        Me.picFooterText.TabStop = False
        '
        'KryptonLabel11
        '
        Me.KryptonLabel11.Location = New System.Drawing.Point(311, 136)
        Me.KryptonLabel11.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel11.Name = "KryptonLabel11"
        Me.KryptonLabel11.Size = New System.Drawing.Size(52, 20)
        Me.KryptonLabel11.TabIndex = 106
        Me.KryptonLabel11.Values.Text = "Footer :"
        '
        'txtEORtext
        '
        Me.txtEORtext.Location = New System.Drawing.Point(387, 110)
        Me.txtEORtext.Name = "txtEORtext"
        Me.txtEORtext.Size = New System.Drawing.Size(181, 23)
        Me.txtEORtext.TabIndex = 105
        '
        'picEORtext
        '
        Me.picEORtext.BackColor = System.Drawing.Color.Transparent
        Me.picEORtext.Image = My.Resources.Resources.pin_blue
        Me.picEORtext.Location = New System.Drawing.Point(365, 112)
        Me.picEORtext.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picEORtext.Name = "picEORtext"
        Me.picEORtext.Size = New System.Drawing.Size(16, 16)
        Me.picEORtext.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picEORtext.TabIndex = 104
        Me.picEORtext.TabStop = False
        '
        'KryptonLabel10
        '
        Me.KryptonLabel10.Location = New System.Drawing.Point(268, 110)
        Me.KryptonLabel10.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel10.Name = "KryptonLabel10"
        Me.KryptonLabel10.Size = New System.Drawing.Size(95, 20)
        Me.KryptonLabel10.TabIndex = 103
        Me.KryptonLabel10.Values.Text = "End Of Record :"
        '
        'txtHeaderText
        '
        Me.txtHeaderText.Location = New System.Drawing.Point(387, 84)
        Me.txtHeaderText.Name = "txtHeaderText"
        Me.txtHeaderText.Size = New System.Drawing.Size(181, 23)
        Me.txtHeaderText.TabIndex = 102
        '
        'picHeaderText
        '
        Me.picHeaderText.BackColor = System.Drawing.Color.Transparent
        Me.picHeaderText.Image = My.Resources.Resources.pin_blue
        Me.picHeaderText.Location = New System.Drawing.Point(365, 86)
        Me.picHeaderText.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picHeaderText.Name = "picHeaderText"
        Me.picHeaderText.Size = New System.Drawing.Size(16, 16)
        Me.picHeaderText.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picHeaderText.TabIndex = 101
        Me.picHeaderText.TabStop = False
        '
        'KryptonLabel9
        '
        Me.KryptonLabel9.Location = New System.Drawing.Point(307, 84)
        Me.KryptonLabel9.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel9.Name = "KryptonLabel9"
        Me.KryptonLabel9.Size = New System.Drawing.Size(56, 20)
        Me.KryptonLabel9.TabIndex = 100
        Me.KryptonLabel9.Values.Text = "Header :"
        '
        'txtDelimiter
        '
        Me.txtDelimiter.Location = New System.Drawing.Point(387, 58)
        Me.txtDelimiter.Name = "txtDelimiter"
        Me.txtDelimiter.Size = New System.Drawing.Size(181, 23)
        Me.txtDelimiter.TabIndex = 85
        Me.txtDelimiter.Text = ","
        '
        'picDelimiter
        '
        Me.picDelimiter.BackColor = System.Drawing.Color.Transparent
        Me.picDelimiter.Image = My.Resources.Resources.pin_blue
        Me.picDelimiter.Location = New System.Drawing.Point(365, 60)
        Me.picDelimiter.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDelimiter.Name = "picDelimiter"
        Me.picDelimiter.Size = New System.Drawing.Size(16, 16)
        Me.picDelimiter.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDelimiter.TabIndex = 84
        Me.picDelimiter.TabStop = False
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(23, 10)
        Me.KryptonLabel1.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(98, 20)
        Me.KryptonLabel1.TabIndex = 81
        Me.KryptonLabel1.Values.Text = "Output Textfile :"
        '
        'txtTextfile
        '
        Me.txtTextfile.Location = New System.Drawing.Point(27, 32)
        Me.txtTextfile.Name = "txtTextfile"
        Me.txtTextfile.Size = New System.Drawing.Size(541, 23)
        Me.txtTextfile.TabIndex = 80
        '
        'picTextfile
        '
        Me.picTextfile.BackColor = System.Drawing.Color.Transparent
        Me.picTextfile.Image = My.Resources.Resources.pin_blue
        Me.picTextfile.Location = New System.Drawing.Point(5, 34)
        Me.picTextfile.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picTextfile.Name = "picTextfile"
        Me.picTextfile.Size = New System.Drawing.Size(16, 16)
        Me.picTextfile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTextfile.TabIndex = 79
        Me.picTextfile.TabStop = False
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(251, 58)
        Me.KryptonLabel3.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(112, 20)
        Me.KryptonLabel3.TabIndex = 83
        Me.KryptonLabel3.Values.Text = "Column Delimiter :"
        '
        'cmdBrowseTextfile
        '
        Me.cmdBrowseTextfile.AutoSize = True
        Me.cmdBrowseTextfile.Location = New System.Drawing.Point(574, 28)
        Me.cmdBrowseTextfile.Name = "cmdBrowseTextfile"
        Me.cmdBrowseTextfile.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseTextfile.TabIndex = 82
        Me.cmdBrowseTextfile.Values.Image = CType(resources.GetObject("cmdBrowseTextfile.Values.Image"), System.Drawing.Image)
        Me.cmdBrowseTextfile.Values.Text = ""
        '
        'pageExcelInternal
        '
        Me.pageExcelInternal.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageExcelInternal.Controls.Add(Me.chkEnableExcelInternal)
        Me.pageExcelInternal.Controls.Add(Me.navExcelInternal)
        Me.pageExcelInternal.Flags = 65534
        Me.pageExcelInternal.ImageSmall = CType(resources.GetObject("pageExcelInternal.ImageSmall"), System.Drawing.Image)
        Me.pageExcelInternal.LastVisibleSet = True
        Me.pageExcelInternal.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageExcelInternal.Name = "pageExcelInternal"
        Me.pageExcelInternal.Size = New System.Drawing.Size(611, 266)
        Me.pageExcelInternal.Text = "Spreadsheet"
        Me.pageExcelInternal.ToolTipTitle = "Page ToolTip"
        Me.pageExcelInternal.UniqueName = "BA38C0B68B4F4D943E85AD03E67EE83F"
        '
        'chkEnableExcelInternal
        '
        Me.chkEnableExcelInternal.Location = New System.Drawing.Point(547, 1)
        Me.chkEnableExcelInternal.Name = "chkEnableExcelInternal"
        Me.chkEnableExcelInternal.Size = New System.Drawing.Size(60, 20)
        Me.chkEnableExcelInternal.TabIndex = 4
        Me.chkEnableExcelInternal.Values.Text = "Enable"
        '
        'navExcelInternal
        '
        Me.navExcelInternal.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navExcelInternal.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navExcelInternal.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navExcelInternal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.navExcelInternal.Enabled = False
        Me.navExcelInternal.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.navExcelInternal.Header.HeaderVisibleSecondary = False
        Me.navExcelInternal.Location = New System.Drawing.Point(0, 0)
        Me.navExcelInternal.Name = "navExcelInternal"
        Me.navExcelInternal.NavigatorMode = CType(15, ComponentFactory.Krypton.Navigator.NavigatorMode)
        Me.navExcelInternal.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage4})
        Me.navExcelInternal.SelectedIndex = 0
        Me.navExcelInternal.Size = New System.Drawing.Size(611, 266)
        Me.navExcelInternal.TabIndex = 0
        Me.navExcelInternal.Text = "KryptonNavigator1"
        '
        'KryptonPage4
        '
        Me.KryptonPage4.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage4.Controls.Add(Me.txtSheetInternal)
        Me.KryptonPage4.Controls.Add(Me.picSheetInternal)
        Me.KryptonPage4.Controls.Add(Me.KryptonLabel30)
        Me.KryptonPage4.Controls.Add(Me.KryptonLabel29)
        Me.KryptonPage4.Controls.Add(Me.txtExcelInternal)
        Me.KryptonPage4.Controls.Add(Me.picExcelInternal)
        Me.KryptonPage4.Controls.Add(Me.KryptonButton1)
        Me.KryptonPage4.Flags = 65534
        Me.KryptonPage4.LastVisibleSet = True
        Me.KryptonPage4.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage4.Name = "KryptonPage4"
        Me.KryptonPage4.Size = New System.Drawing.Size(609, 243)
        Me.KryptonPage4.Text = "KryptonPage4"
        Me.KryptonPage4.TextTitle = "Spreadsheet Configuration"
        Me.KryptonPage4.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage4.UniqueName = "111E016A14EC4D8C2487E0633D9F126E"
        '
        'txtSheetInternal
        '
        Me.txtSheetInternal.Location = New System.Drawing.Point(387, 58)
        Me.txtSheetInternal.Name = "txtSheetInternal"
        Me.txtSheetInternal.Size = New System.Drawing.Size(180, 23)
        Me.txtSheetInternal.TabIndex = 7
        Me.txtSheetInternal.Text = "Sheet1"
        '
        'picSheetInternal
        '
        Me.picSheetInternal.BackColor = System.Drawing.Color.Transparent
        Me.picSheetInternal.Image = My.Resources.Resources.pin_blue
        Me.picSheetInternal.Location = New System.Drawing.Point(365, 60)
        Me.picSheetInternal.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSheetInternal.Name = "picSheetInternal"
        Me.picSheetInternal.Size = New System.Drawing.Size(16, 16)
        Me.picSheetInternal.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSheetInternal.TabIndex = 92
        Me.picSheetInternal.TabStop = False
        '
        'KryptonLabel30
        '
        Me.KryptonLabel30.Location = New System.Drawing.Point(288, 58)
        Me.KryptonLabel30.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel30.Name = "KryptonLabel30"
        Me.KryptonLabel30.Size = New System.Drawing.Size(75, 20)
        Me.KryptonLabel30.TabIndex = 91
        Me.KryptonLabel30.Values.Text = "Worksheet :"
        '
        'KryptonLabel29
        '
        Me.KryptonLabel29.Location = New System.Drawing.Point(23, 10)
        Me.KryptonLabel29.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel29.Name = "KryptonLabel29"
        Me.KryptonLabel29.Size = New System.Drawing.Size(75, 20)
        Me.KryptonLabel29.TabIndex = 89
        Me.KryptonLabel29.Values.Text = "Output file :"
        '
        'txtExcelInternal
        '
        Me.txtExcelInternal.Location = New System.Drawing.Point(27, 32)
        Me.txtExcelInternal.Name = "txtExcelInternal"
        Me.txtExcelInternal.Size = New System.Drawing.Size(540, 23)
        Me.txtExcelInternal.TabIndex = 5
        '
        'picExcelInternal
        '
        Me.picExcelInternal.BackColor = System.Drawing.Color.Transparent
        Me.picExcelInternal.Image = My.Resources.Resources.pin_blue
        Me.picExcelInternal.Location = New System.Drawing.Point(5, 34)
        Me.picExcelInternal.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picExcelInternal.Name = "picExcelInternal"
        Me.picExcelInternal.Size = New System.Drawing.Size(16, 16)
        Me.picExcelInternal.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picExcelInternal.TabIndex = 87
        Me.picExcelInternal.TabStop = False
        '
        'KryptonButton1
        '
        Me.KryptonButton1.AutoSize = True
        Me.KryptonButton1.Location = New System.Drawing.Point(573, 28)
        Me.KryptonButton1.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.KryptonButton1.Name = "KryptonButton1"
        Me.KryptonButton1.Size = New System.Drawing.Size(25, 24)
        Me.KryptonButton1.TabIndex = 6
        Me.KryptonButton1.Values.Image = CType(resources.GetObject("KryptonButton1.Values.Image"), System.Drawing.Image)
        Me.KryptonButton1.Values.Text = ""
        '
        'pageExcel
        '
        Me.pageExcel.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageExcel.Controls.Add(Me.chkEnableExcel)
        Me.pageExcel.Controls.Add(Me.navExcel)
        Me.pageExcel.Flags = 65535
        Me.pageExcel.ImageSmall = CType(resources.GetObject("pageExcel.ImageSmall"), System.Drawing.Image)
        Me.pageExcel.LastVisibleSet = True
        Me.pageExcel.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageExcel.Name = "pageExcel"
        Me.pageExcel.Size = New System.Drawing.Size(611, 266)
        Me.pageExcel.Text = "Microsoft Excel"
        Me.pageExcel.ToolTipTitle = "Page ToolTip"
        Me.pageExcel.UniqueName = "8CD3C98658AB4D5D8CD3C98658AB4D5D"
        '
        'chkEnableExcel
        '
        Me.chkEnableExcel.Location = New System.Drawing.Point(547, 1)
        Me.chkEnableExcel.Name = "chkEnableExcel"
        Me.chkEnableExcel.Size = New System.Drawing.Size(60, 20)
        Me.chkEnableExcel.TabIndex = 2
        Me.chkEnableExcel.Values.Text = "Enable"
        '
        'navExcel
        '
        Me.navExcel.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navExcel.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navExcel.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navExcel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.navExcel.Enabled = False
        Me.navExcel.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.navExcel.Header.HeaderVisibleSecondary = False
        Me.navExcel.Location = New System.Drawing.Point(0, 0)
        Me.navExcel.Name = "navExcel"
        Me.navExcel.NavigatorMode = CType(15, ComponentFactory.Krypton.Navigator.NavigatorMode)
        Me.navExcel.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage2})
        Me.navExcel.SelectedIndex = 0
        Me.navExcel.Size = New System.Drawing.Size(611, 266)
        Me.navExcel.TabIndex = 1
        Me.navExcel.Text = "KryptonNavigator1"
        '
        'KryptonPage2
        '
        Me.KryptonPage2.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage2.Controls.Add(Me.KryptonNavigator1)
        Me.KryptonPage2.Flags = 65535
        Me.KryptonPage2.LastVisibleSet = True
        Me.KryptonPage2.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage2.Name = "KryptonPage2"
        Me.KryptonPage2.Size = New System.Drawing.Size(609, 243)
        Me.KryptonPage2.Text = "KryptonPage2"
        Me.KryptonPage2.TextTitle = "Microsoft Excel Configuration"
        Me.KryptonPage2.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage2.UniqueName = "9EA390F0909540C49EA390F0909540C4"
        '
        'KryptonNavigator1
        '
        Me.KryptonNavigator1.Bar.ItemSizing = ComponentFactory.Krypton.Navigator.BarItemSizing.SameWidthAndHeight
        Me.KryptonNavigator1.Bar.TabBorderStyle = CType(1, ComponentFactory.Krypton.Toolkit.TabBorderStyle)
        Me.KryptonNavigator1.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.KryptonNavigator1.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.KryptonNavigator1.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.KryptonNavigator1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonNavigator1.Location = New System.Drawing.Point(0, 0)
        Me.KryptonNavigator1.Name = "KryptonNavigator1"
        Me.KryptonNavigator1.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage6, Me.KryptonPage7})
        Me.KryptonNavigator1.SelectedIndex = 0
        Me.KryptonNavigator1.Size = New System.Drawing.Size(609, 243)
        Me.KryptonNavigator1.TabIndex = 190
        Me.KryptonNavigator1.Text = "KryptonNavigator1"
        '
        'KryptonPage6
        '
        Me.KryptonPage6.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage6.Controls.Add(Me.picFormat)
        Me.KryptonPage6.Controls.Add(Me.cmbFormat)
        Me.KryptonPage6.Controls.Add(Me.KryptonLabel8)
        Me.KryptonPage6.Controls.Add(Me.cmbCellType)
        Me.KryptonPage6.Controls.Add(Me.KryptonLabel21)
        Me.KryptonPage6.Controls.Add(Me.picCellType)
        Me.KryptonPage6.Controls.Add(Me.cmdBrowseExcelFile)
        Me.KryptonPage6.Controls.Add(Me.KryptonLabel27)
        Me.KryptonPage6.Controls.Add(Me.picExcelfile)
        Me.KryptonPage6.Controls.Add(Me.PictureBox2)
        Me.KryptonPage6.Controls.Add(Me.txtExcelFile)
        Me.KryptonPage6.Controls.Add(Me.PictureBox1)
        Me.KryptonPage6.Controls.Add(Me.KryptonLabel22)
        Me.KryptonPage6.Controls.Add(Me.txtPostMacro)
        Me.KryptonPage6.Controls.Add(Me.picWorksheet)
        Me.KryptonPage6.Controls.Add(Me.picPostMacro)
        Me.KryptonPage6.Controls.Add(Me.txtWorksheet)
        Me.KryptonPage6.Controls.Add(Me.KryptonLabel34)
        Me.KryptonPage6.Controls.Add(Me.chkUpdateExistingWorkbook)
        Me.KryptonPage6.Controls.Add(Me.txtPreMacro)
        Me.KryptonPage6.Controls.Add(Me.chkCreateWorksheet)
        Me.KryptonPage6.Controls.Add(Me.picPreMacro)
        Me.KryptonPage6.Controls.Add(Me.chkClearCellsOnly)
        Me.KryptonPage6.Controls.Add(Me.KryptonLabel33)
        Me.KryptonPage6.Controls.Add(Me.KryptonLabel23)
        Me.KryptonPage6.Controls.Add(Me.chkClearCells)
        Me.KryptonPage6.Controls.Add(Me.picStartCell)
        Me.KryptonPage6.Controls.Add(Me.txtClearCellsEnd)
        Me.KryptonPage6.Controls.Add(Me.txtStartCell)
        Me.KryptonPage6.Controls.Add(Me.picClearCellsEnd)
        Me.KryptonPage6.Controls.Add(Me.KryptonLabel24)
        Me.KryptonPage6.Controls.Add(Me.KryptonLabel26)
        Me.KryptonPage6.Controls.Add(Me.picStartRow)
        Me.KryptonPage6.Controls.Add(Me.txtClearCellsStart)
        Me.KryptonPage6.Controls.Add(Me.txtStartRow)
        Me.KryptonPage6.Controls.Add(Me.picClearCellsStart)
        Me.KryptonPage6.Controls.Add(Me.KryptonLabel25)
        Me.KryptonPage6.Flags = 65534
        Me.KryptonPage6.LastVisibleSet = True
        Me.KryptonPage6.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage6.Name = "KryptonPage6"
        Me.KryptonPage6.Size = New System.Drawing.Size(607, 217)
        Me.KryptonPage6.Text = "Configuration"
        Me.KryptonPage6.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage6.UniqueName = "14C90DE094F645C5D987EFEB03593A06"
        '
        'picFormat
        '
        Me.picFormat.BackColor = System.Drawing.Color.Transparent
        Me.picFormat.Image = My.Resources.Resources.pin_blue
        Me.picFormat.Location = New System.Drawing.Point(369, 123)
        Me.picFormat.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picFormat.Name = "picFormat"
        Me.picFormat.Size = New System.Drawing.Size(16, 16)
        Me.picFormat.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFormat.TabIndex = 117
        Me.picFormat.TabStop = False
        '
        'cmbFormat
        '
        Me.cmbFormat.DropDownWidth = 134
        Me.cmbFormat.Items.AddRange(New Object() {"Normal", "Detect", "Recordset", "Worksheet"})
        Me.cmbFormat.Location = New System.Drawing.Point(391, 120)
        Me.cmbFormat.Name = "cmbFormat"
        Me.cmbFormat.Size = New System.Drawing.Size(94, 21)
        Me.cmbFormat.TabIndex = 116
        Me.cmbFormat.Text = "Normal"
        '
        'KryptonLabel8
        '
        Me.KryptonLabel8.Location = New System.Drawing.Point(272, 121)
        Me.KryptonLabel8.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel8.Name = "KryptonLabel8"
        Me.KryptonLabel8.Size = New System.Drawing.Size(98, 20)
        Me.KryptonLabel8.TabIndex = 115
        Me.KryptonLabel8.Values.Text = "Numberformat :"
        '
        'cmbCellType
        '
        Me.cmbCellType.DropDownWidth = 134
        Me.cmbCellType.Items.AddRange(New Object() {"Normal", "Hyperlink", "AutoDetect"})
        Me.cmbCellType.Location = New System.Drawing.Point(125, 120)
        Me.cmbCellType.Name = "cmbCellType"
        Me.cmbCellType.Size = New System.Drawing.Size(134, 21)
        Me.cmbCellType.TabIndex = 89
        '
        'KryptonLabel21
        '
        Me.KryptonLabel21.Location = New System.Drawing.Point(25, 6)
        Me.KryptonLabel21.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel21.Name = "KryptonLabel21"
        Me.KryptonLabel21.Size = New System.Drawing.Size(102, 20)
        Me.KryptonLabel21.TabIndex = 85
        Me.KryptonLabel21.Values.Text = "Output Excelfile :"
        '
        'picCellType
        '
        Me.picCellType.BackColor = System.Drawing.Color.Transparent
        Me.picCellType.Image = My.Resources.Resources.pin_blue
        Me.picCellType.Location = New System.Drawing.Point(103, 123)
        Me.picCellType.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picCellType.Name = "picCellType"
        Me.picCellType.Size = New System.Drawing.Size(16, 16)
        Me.picCellType.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picCellType.TabIndex = 114
        Me.picCellType.TabStop = False
        '
        'cmdBrowseExcelFile
        '
        Me.cmdBrowseExcelFile.AutoSize = True
        Me.cmdBrowseExcelFile.Location = New System.Drawing.Point(573, 24)
        Me.cmdBrowseExcelFile.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseExcelFile.Name = "cmdBrowseExcelFile"
        Me.cmdBrowseExcelFile.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseExcelFile.TabIndex = 85
        Me.cmdBrowseExcelFile.Values.Image = CType(resources.GetObject("cmdBrowseExcelFile.Values.Image"), System.Drawing.Image)
        Me.cmdBrowseExcelFile.Values.Text = ""
        '
        'KryptonLabel27
        '
        Me.KryptonLabel27.Location = New System.Drawing.Point(35, 121)
        Me.KryptonLabel27.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel27.Name = "KryptonLabel27"
        Me.KryptonLabel27.Size = New System.Drawing.Size(66, 20)
        Me.KryptonLabel27.TabIndex = 113
        Me.KryptonLabel27.Values.Text = "Cell Type :"
        '
        'picExcelfile
        '
        Me.picExcelfile.BackColor = System.Drawing.Color.Transparent
        Me.picExcelfile.Image = My.Resources.Resources.pin_blue
        Me.picExcelfile.Location = New System.Drawing.Point(7, 30)
        Me.picExcelfile.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picExcelfile.Name = "picExcelfile"
        Me.picExcelfile.Size = New System.Drawing.Size(16, 16)
        Me.picExcelfile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picExcelfile.TabIndex = 83
        Me.picExcelfile.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(573, 192)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 112
        Me.PictureBox2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox2, "Separate multiple macros with a ; (semi-colon)")
        Me.PictureBox2.Visible = False
        '
        'txtExcelFile
        '
        Me.txtExcelFile.Location = New System.Drawing.Point(29, 28)
        Me.txtExcelFile.Name = "txtExcelFile"
        Me.txtExcelFile.Size = New System.Drawing.Size(537, 23)
        Me.txtExcelFile.TabIndex = 84
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(573, 169)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 111
        Me.PictureBox1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox1, "Separate multiple macros with a ; (semi-colon)")
        Me.PictureBox1.Visible = False
        '
        'KryptonLabel22
        '
        Me.KryptonLabel22.Location = New System.Drawing.Point(26, 52)
        Me.KryptonLabel22.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel22.Name = "KryptonLabel22"
        Me.KryptonLabel22.Size = New System.Drawing.Size(75, 20)
        Me.KryptonLabel22.TabIndex = 87
        Me.KryptonLabel22.Values.Text = "Worksheet :"
        '
        'txtPostMacro
        '
        Me.txtPostMacro.Location = New System.Drawing.Point(125, 190)
        Me.txtPostMacro.Name = "txtPostMacro"
        Me.txtPostMacro.Size = New System.Drawing.Size(441, 23)
        Me.txtPostMacro.TabIndex = 94
        Me.txtPostMacro.Visible = False
        '
        'picWorksheet
        '
        Me.picWorksheet.BackColor = System.Drawing.Color.Transparent
        Me.picWorksheet.Image = My.Resources.Resources.pin_blue
        Me.picWorksheet.Location = New System.Drawing.Point(103, 54)
        Me.picWorksheet.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picWorksheet.Name = "picWorksheet"
        Me.picWorksheet.Size = New System.Drawing.Size(16, 16)
        Me.picWorksheet.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picWorksheet.TabIndex = 88
        Me.picWorksheet.TabStop = False
        '
        'picPostMacro
        '
        Me.picPostMacro.BackColor = System.Drawing.Color.Transparent
        Me.picPostMacro.Image = My.Resources.Resources.pin_blue
        Me.picPostMacro.Location = New System.Drawing.Point(103, 192)
        Me.picPostMacro.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPostMacro.Name = "picPostMacro"
        Me.picPostMacro.Size = New System.Drawing.Size(16, 16)
        Me.picPostMacro.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPostMacro.TabIndex = 110
        Me.picPostMacro.TabStop = False
        Me.picPostMacro.Visible = False
        '
        'txtWorksheet
        '
        Me.txtWorksheet.Location = New System.Drawing.Point(125, 52)
        Me.txtWorksheet.Name = "txtWorksheet"
        Me.txtWorksheet.Size = New System.Drawing.Size(134, 23)
        Me.txtWorksheet.TabIndex = 86
        Me.txtWorksheet.Text = "Sheet1"
        '
        'KryptonLabel34
        '
        Me.KryptonLabel34.Location = New System.Drawing.Point(9, 190)
        Me.KryptonLabel34.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel34.Name = "KryptonLabel34"
        Me.KryptonLabel34.Size = New System.Drawing.Size(92, 20)
        Me.KryptonLabel34.TabIndex = 109
        Me.KryptonLabel34.Values.Text = "Post-Macro(s) :"
        Me.KryptonLabel34.Visible = False
        '
        'chkUpdateExistingWorkbook
        '
        Me.chkUpdateExistingWorkbook.Location = New System.Drawing.Point(272, 52)
        Me.chkUpdateExistingWorkbook.Name = "chkUpdateExistingWorkbook"
        Me.chkUpdateExistingWorkbook.Size = New System.Drawing.Size(169, 20)
        Me.chkUpdateExistingWorkbook.TabIndex = 95
        Me.chkUpdateExistingWorkbook.Values.Text = "Update Existing Workbook"
        '
        'txtPreMacro
        '
        Me.txtPreMacro.Location = New System.Drawing.Point(125, 167)
        Me.txtPreMacro.Name = "txtPreMacro"
        Me.txtPreMacro.Size = New System.Drawing.Size(441, 23)
        Me.txtPreMacro.TabIndex = 93
        Me.txtPreMacro.Visible = False
        '
        'chkCreateWorksheet
        '
        Me.chkCreateWorksheet.Enabled = False
        Me.chkCreateWorksheet.Location = New System.Drawing.Point(272, 75)
        Me.chkCreateWorksheet.Name = "chkCreateWorksheet"
        Me.chkCreateWorksheet.Size = New System.Drawing.Size(121, 20)
        Me.chkCreateWorksheet.TabIndex = 96
        Me.chkCreateWorksheet.Values.Text = "Create Worksheet"
        '
        'picPreMacro
        '
        Me.picPreMacro.BackColor = System.Drawing.Color.Transparent
        Me.picPreMacro.Image = My.Resources.Resources.pin_blue
        Me.picPreMacro.Location = New System.Drawing.Point(103, 169)
        Me.picPreMacro.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPreMacro.Name = "picPreMacro"
        Me.picPreMacro.Size = New System.Drawing.Size(16, 16)
        Me.picPreMacro.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPreMacro.TabIndex = 107
        Me.picPreMacro.TabStop = False
        Me.picPreMacro.Visible = False
        '
        'chkClearCellsOnly
        '
        Me.chkClearCellsOnly.Enabled = False
        Me.chkClearCellsOnly.Location = New System.Drawing.Point(272, 98)
        Me.chkClearCellsOnly.Name = "chkClearCellsOnly"
        Me.chkClearCellsOnly.Size = New System.Drawing.Size(109, 20)
        Me.chkClearCellsOnly.TabIndex = 97
        Me.chkClearCellsOnly.Values.Text = "Clear Cells Only"
        '
        'KryptonLabel33
        '
        Me.KryptonLabel33.Location = New System.Drawing.Point(14, 167)
        Me.KryptonLabel33.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel33.Name = "KryptonLabel33"
        Me.KryptonLabel33.Size = New System.Drawing.Size(87, 20)
        Me.KryptonLabel33.TabIndex = 106
        Me.KryptonLabel33.Values.Text = "Pre-Macro(s) :"
        Me.KryptonLabel33.Visible = False
        '
        'KryptonLabel23
        '
        Me.KryptonLabel23.Location = New System.Drawing.Point(35, 75)
        Me.KryptonLabel23.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel23.Name = "KryptonLabel23"
        Me.KryptonLabel23.Size = New System.Drawing.Size(66, 20)
        Me.KryptonLabel23.TabIndex = 93
        Me.KryptonLabel23.Values.Text = "Start Cell :"
        '
        'chkClearCells
        '
        Me.chkClearCells.Enabled = False
        Me.chkClearCells.Location = New System.Drawing.Point(328, 144)
        Me.chkClearCells.Name = "chkClearCells"
        Me.chkClearCells.Size = New System.Drawing.Size(80, 20)
        Me.chkClearCells.TabIndex = 92
        Me.chkClearCells.Values.Text = "Clear Cells"
        '
        'picStartCell
        '
        Me.picStartCell.BackColor = System.Drawing.Color.Transparent
        Me.picStartCell.Image = My.Resources.Resources.pin_blue
        Me.picStartCell.Location = New System.Drawing.Point(103, 77)
        Me.picStartCell.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picStartCell.Name = "picStartCell"
        Me.picStartCell.Size = New System.Drawing.Size(16, 16)
        Me.picStartCell.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picStartCell.TabIndex = 94
        Me.picStartCell.TabStop = False
        '
        'txtClearCellsEnd
        '
        Me.txtClearCellsEnd.Enabled = False
        Me.txtClearCellsEnd.Location = New System.Drawing.Point(251, 144)
        Me.txtClearCellsEnd.Name = "txtClearCellsEnd"
        Me.txtClearCellsEnd.Size = New System.Drawing.Size(71, 23)
        Me.txtClearCellsEnd.TabIndex = 91
        Me.txtClearCellsEnd.Text = "B2"
        '
        'txtStartCell
        '
        Me.txtStartCell.Location = New System.Drawing.Point(125, 75)
        Me.txtStartCell.Name = "txtStartCell"
        Me.txtStartCell.Size = New System.Drawing.Size(134, 23)
        Me.txtStartCell.TabIndex = 87
        Me.txtStartCell.Text = "A"
        '
        'picClearCellsEnd
        '
        Me.picClearCellsEnd.BackColor = System.Drawing.Color.Transparent
        Me.picClearCellsEnd.Enabled = False
        Me.picClearCellsEnd.Image = CType(resources.GetObject("picClearCellsEnd.Image"), System.Drawing.Image)
        Me.picClearCellsEnd.Location = New System.Drawing.Point(229, 146)
        Me.picClearCellsEnd.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picClearCellsEnd.Name = "picClearCellsEnd"
        Me.picClearCellsEnd.Size = New System.Drawing.Size(16, 16)
        Me.picClearCellsEnd.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picClearCellsEnd.TabIndex = 103
        Me.picClearCellsEnd.TabStop = False
        '
        'KryptonLabel24
        '
        Me.KryptonLabel24.Location = New System.Drawing.Point(32, 98)
        Me.KryptonLabel24.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel24.Name = "KryptonLabel24"
        Me.KryptonLabel24.Size = New System.Drawing.Size(69, 20)
        Me.KryptonLabel24.TabIndex = 96
        Me.KryptonLabel24.Values.Text = "Start Row :"
        '
        'KryptonLabel26
        '
        Me.KryptonLabel26.Location = New System.Drawing.Point(198, 144)
        Me.KryptonLabel26.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel26.Name = "KryptonLabel26"
        Me.KryptonLabel26.Size = New System.Drawing.Size(28, 20)
        Me.KryptonLabel26.TabIndex = 102
        Me.KryptonLabel26.Values.Text = "to :"
        '
        'picStartRow
        '
        Me.picStartRow.BackColor = System.Drawing.Color.Transparent
        Me.picStartRow.Image = My.Resources.Resources.pin_blue
        Me.picStartRow.Location = New System.Drawing.Point(103, 100)
        Me.picStartRow.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picStartRow.Name = "picStartRow"
        Me.picStartRow.Size = New System.Drawing.Size(16, 16)
        Me.picStartRow.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picStartRow.TabIndex = 97
        Me.picStartRow.TabStop = False
        '
        'txtClearCellsStart
        '
        Me.txtClearCellsStart.Enabled = False
        Me.txtClearCellsStart.Location = New System.Drawing.Point(125, 144)
        Me.txtClearCellsStart.Name = "txtClearCellsStart"
        Me.txtClearCellsStart.Size = New System.Drawing.Size(71, 23)
        Me.txtClearCellsStart.TabIndex = 90
        Me.txtClearCellsStart.Text = "A1"
        '
        'txtStartRow
        '
        Me.txtStartRow.Location = New System.Drawing.Point(125, 98)
        Me.txtStartRow.Name = "txtStartRow"
        Me.txtStartRow.Size = New System.Drawing.Size(134, 23)
        Me.txtStartRow.TabIndex = 88
        Me.txtStartRow.Text = "1"
        '
        'picClearCellsStart
        '
        Me.picClearCellsStart.BackColor = System.Drawing.Color.Transparent
        Me.picClearCellsStart.Enabled = False
        Me.picClearCellsStart.Image = My.Resources.Resources.pin_blue
        Me.picClearCellsStart.Location = New System.Drawing.Point(103, 146)
        Me.picClearCellsStart.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picClearCellsStart.Name = "picClearCellsStart"
        Me.picClearCellsStart.Size = New System.Drawing.Size(16, 16)
        Me.picClearCellsStart.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picClearCellsStart.TabIndex = 100
        Me.picClearCellsStart.TabStop = False
        '
        'KryptonLabel25
        '
        Me.KryptonLabel25.Location = New System.Drawing.Point(28, 144)
        Me.KryptonLabel25.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel25.Name = "KryptonLabel25"
        Me.KryptonLabel25.Size = New System.Drawing.Size(73, 20)
        Me.KryptonLabel25.TabIndex = 99
        Me.KryptonLabel25.Values.Text = "Clear Cells :"
        '
        'KryptonPage7
        '
        Me.KryptonPage7.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage7.Controls.Add(Me.gridCells)
        Me.KryptonPage7.Flags = 65534
        Me.KryptonPage7.LastVisibleSet = True
        Me.KryptonPage7.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage7.Name = "KryptonPage7"
        Me.KryptonPage7.Size = New System.Drawing.Size(607, 217)
        Me.KryptonPage7.Text = "Cell Output"
        Me.KryptonPage7.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage7.UniqueName = "F7AC9C20DC574B843E9CDA769063A38E"
        '
        'gridCells
        '
        Me.gridCells.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colCell, Me.colType, Me.colValue})
        Me.gridCells.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridCells.Location = New System.Drawing.Point(0, 0)
        Me.gridCells.Name = "gridCells"
        Me.gridCells.Size = New System.Drawing.Size(607, 217)
        Me.gridCells.TabIndex = 4
        '
        'colCell
        '
        Me.colCell.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colCell.HeaderText = "Cell"
        Me.colCell.MinimumWidth = 80
        Me.colCell.Name = "colCell"
        Me.colCell.Width = 80
        '
        'colType
        '
        Me.colType.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colType.HeaderText = "Type"
        Me.colType.Items.AddRange(New Object() {"Normal", "Hyperlink", "AutoDetect"})
        Me.colType.MinimumWidth = 80
        Me.colType.Name = "colType"
        Me.colType.Width = 80
        '
        'colValue
        '
        Me.colValue.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colValue.HeaderText = "Value"
        Me.colValue.Name = "colValue"
        '
        'pageWord
        '
        Me.pageWord.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageWord.Controls.Add(Me.chkEnableWord)
        Me.pageWord.Controls.Add(Me.navWord)
        Me.pageWord.Flags = 65535
        Me.pageWord.ImageSmall = CType(resources.GetObject("pageWord.ImageSmall"), System.Drawing.Image)
        Me.pageWord.LastVisibleSet = True
        Me.pageWord.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageWord.Name = "pageWord"
        Me.pageWord.Size = New System.Drawing.Size(611, 266)
        Me.pageWord.Text = "Microsoft Word"
        Me.pageWord.ToolTipTitle = "Page ToolTip"
        Me.pageWord.UniqueName = "86A7292C961D494586A7292C961D4945"
        '
        'chkEnableWord
        '
        Me.chkEnableWord.Location = New System.Drawing.Point(547, 1)
        Me.chkEnableWord.Name = "chkEnableWord"
        Me.chkEnableWord.Size = New System.Drawing.Size(60, 20)
        Me.chkEnableWord.TabIndex = 3
        Me.chkEnableWord.Values.Text = "Enable"
        '
        'navWord
        '
        Me.navWord.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navWord.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navWord.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navWord.Dock = System.Windows.Forms.DockStyle.Fill
        Me.navWord.Enabled = False
        Me.navWord.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.navWord.Header.HeaderVisibleSecondary = False
        Me.navWord.Location = New System.Drawing.Point(0, 0)
        Me.navWord.Name = "navWord"
        Me.navWord.NavigatorMode = CType(15, ComponentFactory.Krypton.Navigator.NavigatorMode)
        Me.navWord.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage3})
        Me.navWord.SelectedIndex = 0
        Me.navWord.Size = New System.Drawing.Size(611, 266)
        Me.navWord.TabIndex = 2
        Me.navWord.Text = "KryptonNavigator1"
        '
        'KryptonPage3
        '
        Me.KryptonPage3.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage3.Controls.Add(Me.optLandscape)
        Me.KryptonPage3.Controls.Add(Me.optPortrait)
        Me.KryptonPage3.Controls.Add(Me.KryptonLabel15)
        Me.KryptonPage3.Controls.Add(Me.chkCreateNewWord)
        Me.KryptonPage3.Controls.Add(Me.txtEOFword)
        Me.KryptonPage3.Controls.Add(Me.picEOFword)
        Me.KryptonPage3.Controls.Add(Me.KryptonLabel16)
        Me.KryptonPage3.Controls.Add(Me.txtFooterWord)
        Me.KryptonPage3.Controls.Add(Me.picFooterWord)
        Me.KryptonPage3.Controls.Add(Me.KryptonLabel17)
        Me.KryptonPage3.Controls.Add(Me.txtEORword)
        Me.KryptonPage3.Controls.Add(Me.picEORword)
        Me.KryptonPage3.Controls.Add(Me.KryptonLabel18)
        Me.KryptonPage3.Controls.Add(Me.txtHeaderWord)
        Me.KryptonPage3.Controls.Add(Me.picHeaderWord)
        Me.KryptonPage3.Controls.Add(Me.KryptonLabel19)
        Me.KryptonPage3.Controls.Add(Me.txtDelimiterWord)
        Me.KryptonPage3.Controls.Add(Me.picDelimiterWord)
        Me.KryptonPage3.Controls.Add(Me.KryptonLabel20)
        Me.KryptonPage3.Controls.Add(Me.KryptonLabel14)
        Me.KryptonPage3.Controls.Add(Me.txtWordFile)
        Me.KryptonPage3.Controls.Add(Me.picWordfile)
        Me.KryptonPage3.Controls.Add(Me.cmdBrowseWord)
        Me.KryptonPage3.Flags = 65535
        Me.KryptonPage3.LastVisibleSet = True
        Me.KryptonPage3.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage3.Name = "KryptonPage3"
        Me.KryptonPage3.Size = New System.Drawing.Size(609, 243)
        Me.KryptonPage3.Text = "KryptonPage3"
        Me.KryptonPage3.TextTitle = "Microsoft Word Configuration"
        Me.KryptonPage3.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage3.UniqueName = "9EA390F0909540C49EA390F0909540C4"
        '
        'optLandscape
        '
        Me.optLandscape.Location = New System.Drawing.Point(27, 81)
        Me.optLandscape.Name = "optLandscape"
        Me.optLandscape.Size = New System.Drawing.Size(80, 20)
        Me.optLandscape.TabIndex = 132
        Me.optLandscape.Values.Text = "Landscape"
        '
        'optPortrait
        '
        Me.optPortrait.Checked = True
        Me.optPortrait.Location = New System.Drawing.Point(27, 58)
        Me.optPortrait.Name = "optPortrait"
        Me.optPortrait.Size = New System.Drawing.Size(63, 20)
        Me.optPortrait.TabIndex = 131
        Me.optPortrait.Values.Text = "Portrait"
        '
        'KryptonLabel15
        '
        Me.KryptonLabel15.AutoSize = False
        Me.KryptonLabel15.LabelStyle = CType(11, ComponentFactory.Krypton.Toolkit.LabelStyle)
        Me.KryptonLabel15.Location = New System.Drawing.Point(27, 110)
        Me.KryptonLabel15.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel15.Name = "KryptonLabel15"
        Me.KryptonLabel15.Size = New System.Drawing.Size(118, 53)
        Me.KryptonLabel15.StateCommon.ShortText.Color1 = System.Drawing.Color.Green
        Me.KryptonLabel15.TabIndex = 130
        Me.KryptonLabel15.Values.Text = "Special strings:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[CrLf]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[Chr(nnn)]"
        '
        'chkCreateNewWord
        '
        Me.chkCreateNewWord.Location = New System.Drawing.Point(126, 58)
        Me.chkCreateNewWord.Name = "chkCreateNewWord"
        Me.chkCreateNewWord.Size = New System.Drawing.Size(109, 20)
        Me.chkCreateNewWord.TabIndex = 129
        Me.chkCreateNewWord.Values.Text = "Create New File"
        Me.chkCreateNewWord.Visible = False
        '
        'txtEOFword
        '
        Me.txtEOFword.Location = New System.Drawing.Point(394, 162)
        Me.txtEOFword.Name = "txtEOFword"
        Me.txtEOFword.Size = New System.Drawing.Size(174, 23)
        Me.txtEOFword.TabIndex = 128
        '
        'picEOFword
        '
        Me.picEOFword.BackColor = System.Drawing.Color.Transparent
        Me.picEOFword.Image = My.Resources.Resources.pin_blue
        Me.picEOFword.Location = New System.Drawing.Point(372, 164)
        Me.picEOFword.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picEOFword.Name = "picEOFword"
        Me.picEOFword.Size = New System.Drawing.Size(16, 16)
        Me.picEOFword.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picEOFword.TabIndex = 127
        Me.picEOFword.TabStop = False
        '
        'KryptonLabel16
        '
        Me.KryptonLabel16.Location = New System.Drawing.Point(294, 162)
        Me.KryptonLabel16.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel16.Name = "KryptonLabel16"
        Me.KryptonLabel16.Size = New System.Drawing.Size(76, 20)
        Me.KryptonLabel16.TabIndex = 126
        Me.KryptonLabel16.Values.Text = "End Of File :"
        '
        'txtFooterWord
        '
        Me.txtFooterWord.Location = New System.Drawing.Point(394, 136)
        Me.txtFooterWord.Name = "txtFooterWord"
        Me.txtFooterWord.Size = New System.Drawing.Size(174, 23)
        Me.txtFooterWord.TabIndex = 125
        '
        'picFooterWord
        '
        Me.picFooterWord.BackColor = System.Drawing.Color.Transparent
        Me.picFooterWord.Image = My.Resources.Resources.pin_blue
        Me.picFooterWord.Location = New System.Drawing.Point(372, 138)
        Me.picFooterWord.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picFooterWord.Name = "picFooterWord"
        Me.picFooterWord.Size = New System.Drawing.Size(16, 16)
        Me.picFooterWord.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFooterWord.TabIndex = 124
        Me.picFooterWord.TabStop = False
        '
        'KryptonLabel17
        '
        Me.KryptonLabel17.Location = New System.Drawing.Point(318, 136)
        Me.KryptonLabel17.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel17.Name = "KryptonLabel17"
        Me.KryptonLabel17.Size = New System.Drawing.Size(52, 20)
        Me.KryptonLabel17.TabIndex = 123
        Me.KryptonLabel17.Values.Text = "Footer :"
        '
        'txtEORword
        '
        Me.txtEORword.Location = New System.Drawing.Point(394, 110)
        Me.txtEORword.Name = "txtEORword"
        Me.txtEORword.Size = New System.Drawing.Size(174, 23)
        Me.txtEORword.TabIndex = 122
        '
        'picEORword
        '
        Me.picEORword.BackColor = System.Drawing.Color.Transparent
        Me.picEORword.Image = My.Resources.Resources.pin_blue
        Me.picEORword.Location = New System.Drawing.Point(372, 112)
        Me.picEORword.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picEORword.Name = "picEORword"
        Me.picEORword.Size = New System.Drawing.Size(16, 16)
        Me.picEORword.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picEORword.TabIndex = 121
        Me.picEORword.TabStop = False
        '
        'KryptonLabel18
        '
        Me.KryptonLabel18.Location = New System.Drawing.Point(275, 110)
        Me.KryptonLabel18.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel18.Name = "KryptonLabel18"
        Me.KryptonLabel18.Size = New System.Drawing.Size(95, 20)
        Me.KryptonLabel18.TabIndex = 120
        Me.KryptonLabel18.Values.Text = "End Of Record :"
        '
        'txtHeaderWord
        '
        Me.txtHeaderWord.Location = New System.Drawing.Point(394, 84)
        Me.txtHeaderWord.Name = "txtHeaderWord"
        Me.txtHeaderWord.Size = New System.Drawing.Size(174, 23)
        Me.txtHeaderWord.TabIndex = 119
        '
        'picHeaderWord
        '
        Me.picHeaderWord.BackColor = System.Drawing.Color.Transparent
        Me.picHeaderWord.Image = My.Resources.Resources.pin_blue
        Me.picHeaderWord.Location = New System.Drawing.Point(372, 86)
        Me.picHeaderWord.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picHeaderWord.Name = "picHeaderWord"
        Me.picHeaderWord.Size = New System.Drawing.Size(16, 16)
        Me.picHeaderWord.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picHeaderWord.TabIndex = 118
        Me.picHeaderWord.TabStop = False
        '
        'KryptonLabel19
        '
        Me.KryptonLabel19.Location = New System.Drawing.Point(314, 84)
        Me.KryptonLabel19.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel19.Name = "KryptonLabel19"
        Me.KryptonLabel19.Size = New System.Drawing.Size(56, 20)
        Me.KryptonLabel19.TabIndex = 117
        Me.KryptonLabel19.Values.Text = "Header :"
        '
        'txtDelimiterWord
        '
        Me.txtDelimiterWord.Location = New System.Drawing.Point(394, 58)
        Me.txtDelimiterWord.Name = "txtDelimiterWord"
        Me.txtDelimiterWord.Size = New System.Drawing.Size(174, 23)
        Me.txtDelimiterWord.TabIndex = 116
        Me.txtDelimiterWord.Text = ","
        '
        'picDelimiterWord
        '
        Me.picDelimiterWord.BackColor = System.Drawing.Color.Transparent
        Me.picDelimiterWord.Image = My.Resources.Resources.pin_blue
        Me.picDelimiterWord.Location = New System.Drawing.Point(372, 60)
        Me.picDelimiterWord.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDelimiterWord.Name = "picDelimiterWord"
        Me.picDelimiterWord.Size = New System.Drawing.Size(16, 16)
        Me.picDelimiterWord.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDelimiterWord.TabIndex = 115
        Me.picDelimiterWord.TabStop = False
        '
        'KryptonLabel20
        '
        Me.KryptonLabel20.Location = New System.Drawing.Point(257, 58)
        Me.KryptonLabel20.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel20.Name = "KryptonLabel20"
        Me.KryptonLabel20.Size = New System.Drawing.Size(116, 20)
        Me.KryptonLabel20.TabIndex = 114
        Me.KryptonLabel20.Values.Text = "Column Delimeter :"
        '
        'KryptonLabel14
        '
        Me.KryptonLabel14.Location = New System.Drawing.Point(23, 10)
        Me.KryptonLabel14.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel14.Name = "KryptonLabel14"
        Me.KryptonLabel14.Size = New System.Drawing.Size(106, 20)
        Me.KryptonLabel14.TabIndex = 85
        Me.KryptonLabel14.Values.Text = "Output Wordfile :"
        '
        'txtWordFile
        '
        Me.txtWordFile.Location = New System.Drawing.Point(27, 32)
        Me.txtWordFile.Name = "txtWordFile"
        Me.txtWordFile.Size = New System.Drawing.Size(541, 23)
        Me.txtWordFile.TabIndex = 84
        '
        'picWordfile
        '
        Me.picWordfile.BackColor = System.Drawing.Color.Transparent
        Me.picWordfile.Image = My.Resources.Resources.pin_blue
        Me.picWordfile.Location = New System.Drawing.Point(5, 34)
        Me.picWordfile.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picWordfile.Name = "picWordfile"
        Me.picWordfile.Size = New System.Drawing.Size(16, 16)
        Me.picWordfile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picWordfile.TabIndex = 83
        Me.picWordfile.TabStop = False
        '
        'cmdBrowseWord
        '
        Me.cmdBrowseWord.AutoSize = True
        Me.cmdBrowseWord.Location = New System.Drawing.Point(574, 28)
        Me.cmdBrowseWord.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseWord.Name = "cmdBrowseWord"
        Me.cmdBrowseWord.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseWord.TabIndex = 86
        Me.cmdBrowseWord.Values.Image = CType(resources.GetObject("cmdBrowseWord.Values.Image"), System.Drawing.Image)
        Me.cmdBrowseWord.Values.Text = ""
        '
        'pageXML
        '
        Me.pageXML.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageXML.Controls.Add(Me.chkEnableXML)
        Me.pageXML.Controls.Add(Me.navXML)
        Me.pageXML.Flags = 65534
        Me.pageXML.ImageSmall = CType(resources.GetObject("pageXML.ImageSmall"), System.Drawing.Image)
        Me.pageXML.LastVisibleSet = True
        Me.pageXML.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageXML.Name = "pageXML"
        Me.pageXML.Size = New System.Drawing.Size(611, 266)
        Me.pageXML.Text = "XML"
        Me.pageXML.ToolTipTitle = "Page ToolTip"
        Me.pageXML.UniqueName = "BFB93E339EE44F4C7F95001192B48367"
        '
        'chkEnableXML
        '
        Me.chkEnableXML.Location = New System.Drawing.Point(547, 1)
        Me.chkEnableXML.Name = "chkEnableXML"
        Me.chkEnableXML.Size = New System.Drawing.Size(60, 20)
        Me.chkEnableXML.TabIndex = 4
        Me.chkEnableXML.Values.Text = "Enable"
        '
        'navXML
        '
        Me.navXML.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navXML.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navXML.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navXML.Dock = System.Windows.Forms.DockStyle.Fill
        Me.navXML.Enabled = False
        Me.navXML.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.navXML.Header.HeaderVisibleSecondary = False
        Me.navXML.Location = New System.Drawing.Point(0, 0)
        Me.navXML.Name = "navXML"
        Me.navXML.NavigatorMode = CType(15, ComponentFactory.Krypton.Navigator.NavigatorMode)
        Me.navXML.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage5})
        Me.navXML.SelectedIndex = 0
        Me.navXML.Size = New System.Drawing.Size(611, 266)
        Me.navXML.TabIndex = 0
        Me.navXML.Text = "KryptonNavigator1"
        '
        'KryptonPage5
        '
        Me.KryptonPage5.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage5.Controls.Add(Me.KryptonLabel7)
        Me.KryptonPage5.Controls.Add(Me.cmbXMLencoding)
        Me.KryptonPage5.Controls.Add(Me.KryptonLabel35)
        Me.KryptonPage5.Controls.Add(Me.picXMLencoding)
        Me.KryptonPage5.Controls.Add(Me.chkFormatXML)
        Me.KryptonPage5.Controls.Add(Me.chkSQLserverXML)
        Me.KryptonPage5.Controls.Add(Me.chkInlineXSD)
        Me.KryptonPage5.Controls.Add(Me.KryptonLabel32)
        Me.KryptonPage5.Controls.Add(Me.txtXMLschema)
        Me.KryptonPage5.Controls.Add(Me.picXMLschema)
        Me.KryptonPage5.Controls.Add(Me.cmdBrowseSchema)
        Me.KryptonPage5.Controls.Add(Me.KryptonLabel31)
        Me.KryptonPage5.Controls.Add(Me.txtXMLfile)
        Me.KryptonPage5.Controls.Add(Me.picXML)
        Me.KryptonPage5.Controls.Add(Me.cmdBrowseXML)
        Me.KryptonPage5.Flags = 65534
        Me.KryptonPage5.LastVisibleSet = True
        Me.KryptonPage5.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage5.Name = "KryptonPage5"
        Me.KryptonPage5.Size = New System.Drawing.Size(609, 243)
        Me.KryptonPage5.Text = "KryptonPage5"
        Me.KryptonPage5.TextTitle = "XML Configuration"
        Me.KryptonPage5.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage5.UniqueName = "AA44EA05C62244E593ACABB8F75E19EC"
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KryptonLabel7.LabelStyle = CType(9, ComponentFactory.Krypton.Toolkit.LabelStyle)
        Me.KryptonLabel7.Location = New System.Drawing.Point(74, 195)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(396, 38)
        Me.KryptonLabel7.TabIndex = 144
        Me.KryptonLabel7.Values.Text = "If ""Use SQLserver XML is enabled the option ""XML-Output Compatible""" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "in QueryDatabase also needs to be enabled!"
        '
        'cmbXMLencoding
        '
        Me.cmbXMLencoding.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbXMLencoding.DropDownWidth = 137
        Me.cmbXMLencoding.Location = New System.Drawing.Point(399, 58)
        Me.cmbXMLencoding.Name = "cmbXMLencoding"
        Me.cmbXMLencoding.Size = New System.Drawing.Size(169, 21)
        Me.cmbXMLencoding.TabIndex = 93
        '
        'KryptonLabel35
        '
        Me.KryptonLabel35.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KryptonLabel35.Location = New System.Drawing.Point(307, 59)
        Me.KryptonLabel35.Name = "KryptonLabel35"
        Me.KryptonLabel35.Size = New System.Drawing.Size(67, 20)
        Me.KryptonLabel35.TabIndex = 143
        Me.KryptonLabel35.Values.Text = "Encoding :"
        '
        'picXMLencoding
        '
        Me.picXMLencoding.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picXMLencoding.BackColor = System.Drawing.Color.Transparent
        Me.picXMLencoding.Image = My.Resources.Resources.pin_blue
        Me.picXMLencoding.Location = New System.Drawing.Point(377, 61)
        Me.picXMLencoding.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picXMLencoding.Name = "picXMLencoding"
        Me.picXMLencoding.Size = New System.Drawing.Size(16, 16)
        Me.picXMLencoding.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picXMLencoding.TabIndex = 142
        Me.picXMLencoding.TabStop = False
        '
        'chkFormatXML
        '
        Me.chkFormatXML.Checked = True
        Me.chkFormatXML.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFormatXML.Enabled = False
        Me.chkFormatXML.Location = New System.Drawing.Point(27, 110)
        Me.chkFormatXML.Name = "chkFormatXML"
        Me.chkFormatXML.Size = New System.Drawing.Size(90, 20)
        Me.chkFormatXML.TabIndex = 95
        Me.chkFormatXML.Values.Text = "Format XML"
        '
        'chkSQLserverXML
        '
        Me.chkSQLserverXML.Location = New System.Drawing.Point(27, 84)
        Me.chkSQLserverXML.Name = "chkSQLserverXML"
        Me.chkSQLserverXML.Size = New System.Drawing.Size(129, 20)
        Me.chkSQLserverXML.TabIndex = 94
        Me.chkSQLserverXML.Values.Text = "Use SQLserver XML"
        '
        'chkInlineXSD
        '
        Me.chkInlineXSD.Location = New System.Drawing.Point(27, 58)
        Me.chkInlineXSD.Name = "chkInlineXSD"
        Me.chkInlineXSD.Size = New System.Drawing.Size(167, 20)
        Me.chkInlineXSD.TabIndex = 92
        Me.chkInlineXSD.Values.Text = "Include inline XSD schema"
        '
        'KryptonLabel32
        '
        Me.KryptonLabel32.Location = New System.Drawing.Point(23, 147)
        Me.KryptonLabel32.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel32.Name = "KryptonLabel32"
        Me.KryptonLabel32.Size = New System.Drawing.Size(200, 20)
        Me.KryptonLabel32.TabIndex = 97
        Me.KryptonLabel32.Values.Text = "XSD schema output file (optional) :"
        '
        'txtXMLschema
        '
        Me.txtXMLschema.Location = New System.Drawing.Point(27, 169)
        Me.txtXMLschema.Name = "txtXMLschema"
        Me.txtXMLschema.Size = New System.Drawing.Size(541, 23)
        Me.txtXMLschema.TabIndex = 96
        '
        'picXMLschema
        '
        Me.picXMLschema.BackColor = System.Drawing.Color.Transparent
        Me.picXMLschema.Image = My.Resources.Resources.pin_blue
        Me.picXMLschema.Location = New System.Drawing.Point(5, 171)
        Me.picXMLschema.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picXMLschema.Name = "picXMLschema"
        Me.picXMLschema.Size = New System.Drawing.Size(16, 16)
        Me.picXMLschema.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picXMLschema.TabIndex = 96
        Me.picXMLschema.TabStop = False
        '
        'cmdBrowseSchema
        '
        Me.cmdBrowseSchema.AutoSize = True
        Me.cmdBrowseSchema.Location = New System.Drawing.Point(574, 165)
        Me.cmdBrowseSchema.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseSchema.Name = "cmdBrowseSchema"
        Me.cmdBrowseSchema.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseSchema.TabIndex = 97
        Me.cmdBrowseSchema.Values.Image = CType(resources.GetObject("cmdBrowseSchema.Values.Image"), System.Drawing.Image)
        Me.cmdBrowseSchema.Values.Text = ""
        '
        'KryptonLabel31
        '
        Me.KryptonLabel31.Location = New System.Drawing.Point(23, 10)
        Me.KryptonLabel31.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel31.Name = "KryptonLabel31"
        Me.KryptonLabel31.Size = New System.Drawing.Size(101, 20)
        Me.KryptonLabel31.TabIndex = 93
        Me.KryptonLabel31.Values.Text = "XML output file :"
        '
        'txtXMLfile
        '
        Me.txtXMLfile.Location = New System.Drawing.Point(27, 32)
        Me.txtXMLfile.Name = "txtXMLfile"
        Me.txtXMLfile.Size = New System.Drawing.Size(541, 23)
        Me.txtXMLfile.TabIndex = 90
        '
        'picXML
        '
        Me.picXML.BackColor = System.Drawing.Color.Transparent
        Me.picXML.Image = My.Resources.Resources.pin_blue
        Me.picXML.Location = New System.Drawing.Point(5, 34)
        Me.picXML.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picXML.Name = "picXML"
        Me.picXML.Size = New System.Drawing.Size(16, 16)
        Me.picXML.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picXML.TabIndex = 92
        Me.picXML.TabStop = False
        '
        'cmdBrowseXML
        '
        Me.cmdBrowseXML.AutoSize = True
        Me.cmdBrowseXML.Location = New System.Drawing.Point(574, 28)
        Me.cmdBrowseXML.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseXML.Name = "cmdBrowseXML"
        Me.cmdBrowseXML.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseXML.TabIndex = 91
        Me.cmdBrowseXML.Values.Image = CType(resources.GetObject("cmdBrowseXML.Values.Image"), System.Drawing.Image)
        Me.cmdBrowseXML.Values.Text = ""
        '
        'pageJSON
        '
        Me.pageJSON.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageJSON.Controls.Add(Me.chkEnableJSON)
        Me.pageJSON.Controls.Add(Me.navJSON)
        Me.pageJSON.Flags = 65534
        Me.pageJSON.ImageSmall = CType(resources.GetObject("pageJSON.ImageSmall"), System.Drawing.Image)
        Me.pageJSON.LastVisibleSet = True
        Me.pageJSON.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageJSON.Name = "pageJSON"
        Me.pageJSON.Size = New System.Drawing.Size(611, 266)
        Me.pageJSON.Text = "JSON"
        Me.pageJSON.ToolTipTitle = "Page ToolTip"
        Me.pageJSON.UniqueName = "CCB484BC55F94B56749633134710F393"
        '
        'chkEnableJSON
        '
        Me.chkEnableJSON.Location = New System.Drawing.Point(547, 1)
        Me.chkEnableJSON.Name = "chkEnableJSON"
        Me.chkEnableJSON.Size = New System.Drawing.Size(60, 20)
        Me.chkEnableJSON.TabIndex = 5
        Me.chkEnableJSON.Values.Text = "Enable"
        '
        'navJSON
        '
        Me.navJSON.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navJSON.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navJSON.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navJSON.Dock = System.Windows.Forms.DockStyle.Fill
        Me.navJSON.Enabled = False
        Me.navJSON.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.navJSON.Header.HeaderVisibleSecondary = False
        Me.navJSON.Location = New System.Drawing.Point(0, 0)
        Me.navJSON.Name = "navJSON"
        Me.navJSON.NavigatorMode = CType(15, ComponentFactory.Krypton.Navigator.NavigatorMode)
        Me.navJSON.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage8, Me.KryptonPage9})
        Me.navJSON.SelectedIndex = 0
        Me.navJSON.Size = New System.Drawing.Size(611, 266)
        Me.navJSON.TabIndex = 0
        Me.navJSON.Text = "KryptonNavigator2"
        '
        'KryptonPage8
        '
        Me.KryptonPage8.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage8.Controls.Add(Me.KryptonLabel38)
        Me.KryptonPage8.Controls.Add(Me.cmbEncodingJSON)
        Me.KryptonPage8.Controls.Add(Me.KryptonLabel37)
        Me.KryptonPage8.Controls.Add(Me.picEncodingJSON)
        Me.KryptonPage8.Controls.Add(Me.KryptonLabel36)
        Me.KryptonPage8.Controls.Add(Me.txtJSONoutput)
        Me.KryptonPage8.Controls.Add(Me.picJSONoutput)
        Me.KryptonPage8.Controls.Add(Me.cmdBrowseJSONoutput)
        Me.KryptonPage8.Flags = 65534
        Me.KryptonPage8.LastVisibleSet = True
        Me.KryptonPage8.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage8.Name = "KryptonPage8"
        Me.KryptonPage8.Size = New System.Drawing.Size(609, 243)
        Me.KryptonPage8.Text = "KryptonPage8"
        Me.KryptonPage8.TextDescription = ""
        Me.KryptonPage8.TextTitle = "JSON Configuration"
        Me.KryptonPage8.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage8.UniqueName = "01908C6EB2D04FBE7F8EE2C29F8735ED"
        '
        'KryptonLabel38
        '
        Me.KryptonLabel38.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KryptonLabel38.LabelStyle = CType(9, ComponentFactory.Krypton.Toolkit.LabelStyle)
        Me.KryptonLabel38.Location = New System.Drawing.Point(74, 193)
        Me.KryptonLabel38.Name = "KryptonLabel38"
        Me.KryptonLabel38.Size = New System.Drawing.Size(457, 38)
        Me.KryptonLabel38.TabIndex = 147
        Me.KryptonLabel38.Values.Text = "Using this option requires a query to be executed with ""JSON-Output Compatible""" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "enabled in QueryDatabase!"
        '
        'cmbEncodingJSON
        '
        Me.cmbEncodingJSON.DropDownWidth = 137
        Me.cmbEncodingJSON.Location = New System.Drawing.Point(399, 58)
        Me.cmbEncodingJSON.Name = "cmbEncodingJSON"
        Me.cmbEncodingJSON.Size = New System.Drawing.Size(169, 21)
        Me.cmbEncodingJSON.TabIndex = 144
        '
        'KryptonLabel37
        '
        Me.KryptonLabel37.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KryptonLabel37.Location = New System.Drawing.Point(307, 59)
        Me.KryptonLabel37.Name = "KryptonLabel37"
        Me.KryptonLabel37.Size = New System.Drawing.Size(67, 20)
        Me.KryptonLabel37.TabIndex = 146
        Me.KryptonLabel37.Values.Text = "Encoding :"
        '
        'picEncodingJSON
        '
        Me.picEncodingJSON.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picEncodingJSON.BackColor = System.Drawing.Color.Transparent
        Me.picEncodingJSON.Image = My.Resources.Resources.pin_blue
        Me.picEncodingJSON.Location = New System.Drawing.Point(377, 61)
        Me.picEncodingJSON.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picEncodingJSON.Name = "picEncodingJSON"
        Me.picEncodingJSON.Size = New System.Drawing.Size(16, 16)
        Me.picEncodingJSON.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picEncodingJSON.TabIndex = 145
        Me.picEncodingJSON.TabStop = False
        '
        'KryptonLabel36
        '
        Me.KryptonLabel36.Location = New System.Drawing.Point(23, 10)
        Me.KryptonLabel36.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel36.Name = "KryptonLabel36"
        Me.KryptonLabel36.Size = New System.Drawing.Size(106, 20)
        Me.KryptonLabel36.TabIndex = 97
        Me.KryptonLabel36.Values.Text = "JSON output file :"
        '
        'txtJSONoutput
        '
        Me.txtJSONoutput.Location = New System.Drawing.Point(27, 32)
        Me.txtJSONoutput.Name = "txtJSONoutput"
        Me.txtJSONoutput.Size = New System.Drawing.Size(541, 23)
        Me.txtJSONoutput.TabIndex = 94
        '
        'picJSONoutput
        '
        Me.picJSONoutput.BackColor = System.Drawing.Color.Transparent
        Me.picJSONoutput.Image = My.Resources.Resources.pin_blue
        Me.picJSONoutput.Location = New System.Drawing.Point(5, 34)
        Me.picJSONoutput.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picJSONoutput.Name = "picJSONoutput"
        Me.picJSONoutput.Size = New System.Drawing.Size(16, 16)
        Me.picJSONoutput.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picJSONoutput.TabIndex = 96
        Me.picJSONoutput.TabStop = False
        '
        'cmdBrowseJSONoutput
        '
        Me.cmdBrowseJSONoutput.AutoSize = True
        Me.cmdBrowseJSONoutput.Location = New System.Drawing.Point(574, 28)
        Me.cmdBrowseJSONoutput.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseJSONoutput.Name = "cmdBrowseJSONoutput"
        Me.cmdBrowseJSONoutput.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseJSONoutput.TabIndex = 95
        Me.cmdBrowseJSONoutput.Values.Image = CType(resources.GetObject("cmdBrowseJSONoutput.Values.Image"), System.Drawing.Image)
        Me.cmdBrowseJSONoutput.Values.Text = ""
        '
        'KryptonPage9
        '
        Me.KryptonPage9.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage9.Flags = 65534
        Me.KryptonPage9.LastVisibleSet = True
        Me.KryptonPage9.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage9.Name = "KryptonPage9"
        Me.KryptonPage9.Size = New System.Drawing.Size(100, 100)
        Me.KryptonPage9.Text = "KryptonPage9"
        Me.KryptonPage9.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage9.UniqueName = "B78767BA890A4B60988129E35E0EB48F"
        '
        'pagePDF
        '
        Me.pagePDF.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pagePDF.Controls.Add(Me.chkEnablePDF)
        Me.pagePDF.Controls.Add(Me.navPDF)
        Me.pagePDF.Flags = 65534
        Me.pagePDF.ImageSmall = CType(resources.GetObject("pagePDF.ImageSmall"), System.Drawing.Image)
        Me.pagePDF.LastVisibleSet = True
        Me.pagePDF.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pagePDF.Name = "pagePDF"
        Me.pagePDF.Size = New System.Drawing.Size(611, 266)
        Me.pagePDF.Text = "PDF"
        Me.pagePDF.ToolTipTitle = "Page ToolTip"
        Me.pagePDF.UniqueName = "BB00CD2FB79748EAE5A326CAC10588B8"
        '
        'chkEnablePDF
        '
        Me.chkEnablePDF.Location = New System.Drawing.Point(547, 1)
        Me.chkEnablePDF.Name = "chkEnablePDF"
        Me.chkEnablePDF.Size = New System.Drawing.Size(60, 20)
        Me.chkEnablePDF.TabIndex = 6
        Me.chkEnablePDF.Values.Text = "Enable"
        '
        'navPDF
        '
        Me.navPDF.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navPDF.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navPDF.Dock = System.Windows.Forms.DockStyle.Fill
        Me.navPDF.Enabled = False
        Me.navPDF.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.navPDF.Header.HeaderVisibleSecondary = False
        Me.navPDF.Location = New System.Drawing.Point(0, 0)
        Me.navPDF.Name = "navPDF"
        Me.navPDF.NavigatorMode = CType(15, ComponentFactory.Krypton.Navigator.NavigatorMode)
        Me.navPDF.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage10, Me.KryptonPage11})
        Me.navPDF.SelectedIndex = 1
        Me.navPDF.Size = New System.Drawing.Size(611, 266)
        Me.navPDF.TabIndex = 0
        Me.navPDF.Text = "KryptonNavigator2"
        '
        'KryptonPage10
        '
        Me.KryptonPage10.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage10.Flags = 65534
        Me.KryptonPage10.LastVisibleSet = True
        Me.KryptonPage10.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage10.Name = "KryptonPage10"
        Me.KryptonPage10.Size = New System.Drawing.Size(248, 123)
        Me.KryptonPage10.Text = "KryptonPage10"
        Me.KryptonPage10.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage10.UniqueName = "2B7070F4B7F34EFFFFB1CEDCBFC7540E"
        '
        'KryptonPage11
        '
        Me.KryptonPage11.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage11.Controls.Add(Me.txtFitWorksheetWidthToPages)
        Me.KryptonPage11.Controls.Add(Me.picFitWorksheetWidthToPages)
        Me.KryptonPage11.Controls.Add(Me.KryptonLabel47)
        Me.KryptonPage11.Controls.Add(Me.txtFitWorksheetHeightToPages)
        Me.KryptonPage11.Controls.Add(Me.picFitWorksheetHeightToPages)
        Me.KryptonPage11.Controls.Add(Me.KryptonLabel46)
        Me.KryptonPage11.Controls.Add(Me.chkFitToPage)
        Me.KryptonPage11.Controls.Add(Me.chkVerticalCentered)
        Me.KryptonPage11.Controls.Add(Me.chkHorizontalCentered)
        Me.KryptonPage11.Controls.Add(Me.chkPrintGridlines)
        Me.KryptonPage11.Controls.Add(Me.picPageSize)
        Me.KryptonPage11.Controls.Add(Me.cmbPageSize)
        Me.KryptonPage11.Controls.Add(Me.KryptonLabel48)
        Me.KryptonPage11.Controls.Add(Me.optPDFlandscape)
        Me.KryptonPage11.Controls.Add(Me.optPDFportrait)
        Me.KryptonPage11.Controls.Add(Me.KryptonLabel45)
        Me.KryptonPage11.Controls.Add(Me.txtPDFfile)
        Me.KryptonPage11.Controls.Add(Me.picPDFfile)
        Me.KryptonPage11.Controls.Add(Me.cmdBrowsePDF)
        Me.KryptonPage11.Flags = 65534
        Me.KryptonPage11.LastVisibleSet = True
        Me.KryptonPage11.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage11.Name = "KryptonPage11"
        Me.KryptonPage11.Size = New System.Drawing.Size(609, 243)
        Me.KryptonPage11.Text = "KryptonPage11"
        Me.KryptonPage11.TextTitle = "PDF Output Configuration"
        Me.KryptonPage11.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage11.UniqueName = "3A741B126EDC484751802FD6971AD71D"
        '
        'txtFitWorksheetWidthToPages
        '
        Me.txtFitWorksheetWidthToPages.Location = New System.Drawing.Point(515, 87)
        Me.txtFitWorksheetWidthToPages.Name = "txtFitWorksheetWidthToPages"
        Me.txtFitWorksheetWidthToPages.Size = New System.Drawing.Size(53, 23)
        Me.txtFitWorksheetWidthToPages.TabIndex = 170
        Me.txtFitWorksheetWidthToPages.Text = "1"
        Me.txtFitWorksheetWidthToPages.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'picFitWorksheetWidthToPages
        '
        Me.picFitWorksheetWidthToPages.BackColor = System.Drawing.Color.Transparent
        Me.picFitWorksheetWidthToPages.Image = My.Resources.Resources.pin_blue
        Me.picFitWorksheetWidthToPages.Location = New System.Drawing.Point(493, 89)
        Me.picFitWorksheetWidthToPages.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picFitWorksheetWidthToPages.Name = "picFitWorksheetWidthToPages"
        Me.picFitWorksheetWidthToPages.Size = New System.Drawing.Size(16, 16)
        Me.picFitWorksheetWidthToPages.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFitWorksheetWidthToPages.TabIndex = 169
        Me.picFitWorksheetWidthToPages.TabStop = False
        '
        'KryptonLabel47
        '
        Me.KryptonLabel47.Location = New System.Drawing.Point(323, 87)
        Me.KryptonLabel47.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel47.Name = "KryptonLabel47"
        Me.KryptonLabel47.Size = New System.Drawing.Size(167, 20)
        Me.KryptonLabel47.TabIndex = 168
        Me.KryptonLabel47.Values.Text = "FitWorksheetWidthToPages :"
        '
        'txtFitWorksheetHeightToPages
        '
        Me.txtFitWorksheetHeightToPages.Location = New System.Drawing.Point(515, 61)
        Me.txtFitWorksheetHeightToPages.Name = "txtFitWorksheetHeightToPages"
        Me.txtFitWorksheetHeightToPages.Size = New System.Drawing.Size(53, 23)
        Me.txtFitWorksheetHeightToPages.TabIndex = 167
        Me.txtFitWorksheetHeightToPages.Text = "1"
        Me.txtFitWorksheetHeightToPages.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'picFitWorksheetHeightToPages
        '
        Me.picFitWorksheetHeightToPages.BackColor = System.Drawing.Color.Transparent
        Me.picFitWorksheetHeightToPages.Image = My.Resources.Resources.pin_blue
        Me.picFitWorksheetHeightToPages.Location = New System.Drawing.Point(493, 63)
        Me.picFitWorksheetHeightToPages.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picFitWorksheetHeightToPages.Name = "picFitWorksheetHeightToPages"
        Me.picFitWorksheetHeightToPages.Size = New System.Drawing.Size(16, 16)
        Me.picFitWorksheetHeightToPages.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFitWorksheetHeightToPages.TabIndex = 166
        Me.picFitWorksheetHeightToPages.TabStop = False
        '
        'KryptonLabel46
        '
        Me.KryptonLabel46.Location = New System.Drawing.Point(319, 61)
        Me.KryptonLabel46.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel46.Name = "KryptonLabel46"
        Me.KryptonLabel46.Size = New System.Drawing.Size(171, 20)
        Me.KryptonLabel46.TabIndex = 165
        Me.KryptonLabel46.Values.Text = "FitWorksheetHeightToPages :"
        '
        'chkFitToPage
        '
        Me.chkFitToPage.Location = New System.Drawing.Point(427, 143)
        Me.chkFitToPage.Name = "chkFitToPage"
        Me.chkFitToPage.Size = New System.Drawing.Size(77, 20)
        Me.chkFitToPage.TabIndex = 164
        Me.chkFitToPage.Values.Text = "FitToPage"
        '
        'chkVerticalCentered
        '
        Me.chkVerticalCentered.Location = New System.Drawing.Point(427, 212)
        Me.chkVerticalCentered.Name = "chkVerticalCentered"
        Me.chkVerticalCentered.Size = New System.Drawing.Size(114, 20)
        Me.chkVerticalCentered.TabIndex = 163
        Me.chkVerticalCentered.Values.Text = "VerticalCentered"
        '
        'chkHorizontalCentered
        '
        Me.chkHorizontalCentered.Location = New System.Drawing.Point(427, 189)
        Me.chkHorizontalCentered.Name = "chkHorizontalCentered"
        Me.chkHorizontalCentered.Size = New System.Drawing.Size(130, 20)
        Me.chkHorizontalCentered.TabIndex = 162
        Me.chkHorizontalCentered.Values.Text = "HorizontalCentered"
        '
        'chkPrintGridlines
        '
        Me.chkPrintGridlines.Location = New System.Drawing.Point(427, 166)
        Me.chkPrintGridlines.Name = "chkPrintGridlines"
        Me.chkPrintGridlines.Size = New System.Drawing.Size(97, 20)
        Me.chkPrintGridlines.TabIndex = 161
        Me.chkPrintGridlines.Values.Text = "PrintGridlines"
        '
        'picPageSize
        '
        Me.picPageSize.BackColor = System.Drawing.Color.Transparent
        Me.picPageSize.Image = My.Resources.Resources.pin_blue
        Me.picPageSize.Location = New System.Drawing.Point(405, 118)
        Me.picPageSize.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPageSize.Name = "picPageSize"
        Me.picPageSize.Size = New System.Drawing.Size(16, 16)
        Me.picPageSize.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPageSize.TabIndex = 160
        Me.picPageSize.TabStop = False
        '
        'cmbPageSize
        '
        Me.cmbPageSize.DropDownWidth = 168
        Me.cmbPageSize.Items.AddRange(New Object() {"A2", "A3", "A4", "A5", "A5", "A6", "B4", "B5", "Letter", "Legal", "Executive"})
        Me.cmbPageSize.Location = New System.Drawing.Point(427, 116)
        Me.cmbPageSize.Name = "cmbPageSize"
        Me.cmbPageSize.Size = New System.Drawing.Size(141, 21)
        Me.cmbPageSize.TabIndex = 156
        '
        'KryptonLabel48
        '
        Me.KryptonLabel48.Location = New System.Drawing.Point(339, 117)
        Me.KryptonLabel48.Name = "KryptonLabel48"
        Me.KryptonLabel48.Size = New System.Drawing.Size(64, 20)
        Me.KryptonLabel48.TabIndex = 159
        Me.KryptonLabel48.Values.Text = "Pagesize :"
        '
        'optPDFlandscape
        '
        Me.optPDFlandscape.Location = New System.Drawing.Point(95, 67)
        Me.optPDFlandscape.Name = "optPDFlandscape"
        Me.optPDFlandscape.Size = New System.Drawing.Size(80, 20)
        Me.optPDFlandscape.TabIndex = 155
        Me.optPDFlandscape.Values.Text = "Landscape"
        '
        'optPDFportrait
        '
        Me.optPDFportrait.Checked = True
        Me.optPDFportrait.Location = New System.Drawing.Point(26, 67)
        Me.optPDFportrait.Name = "optPDFportrait"
        Me.optPDFportrait.Size = New System.Drawing.Size(63, 20)
        Me.optPDFportrait.TabIndex = 154
        Me.optPDFportrait.Values.Text = "Portrait"
        '
        'KryptonLabel45
        '
        Me.KryptonLabel45.Location = New System.Drawing.Point(23, 10)
        Me.KryptonLabel45.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel45.Name = "KryptonLabel45"
        Me.KryptonLabel45.Size = New System.Drawing.Size(100, 20)
        Me.KryptonLabel45.TabIndex = 135
        Me.KryptonLabel45.Values.Text = "Output PDF file :"
        '
        'txtPDFfile
        '
        Me.txtPDFfile.Location = New System.Drawing.Point(27, 32)
        Me.txtPDFfile.Name = "txtPDFfile"
        Me.txtPDFfile.Size = New System.Drawing.Size(541, 23)
        Me.txtPDFfile.TabIndex = 134
        '
        'picPDFfile
        '
        Me.picPDFfile.BackColor = System.Drawing.Color.Transparent
        Me.picPDFfile.Image = My.Resources.Resources.pin_blue
        Me.picPDFfile.Location = New System.Drawing.Point(5, 34)
        Me.picPDFfile.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPDFfile.Name = "picPDFfile"
        Me.picPDFfile.Size = New System.Drawing.Size(16, 16)
        Me.picPDFfile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPDFfile.TabIndex = 133
        Me.picPDFfile.TabStop = False
        '
        'cmdBrowsePDF
        '
        Me.cmdBrowsePDF.AutoSize = True
        Me.cmdBrowsePDF.Location = New System.Drawing.Point(574, 28)
        Me.cmdBrowsePDF.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowsePDF.Name = "cmdBrowsePDF"
        Me.cmdBrowsePDF.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowsePDF.TabIndex = 136
        Me.cmdBrowsePDF.Values.Image = CType(resources.GetObject("cmdBrowsePDF.Values.Image"), System.Drawing.Image)
        Me.cmdBrowsePDF.Values.Text = ""
        '
        'pageOptions
        '
        Me.pageOptions.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageOptions.Controls.Add(Me.chkAutoCreate)
        Me.pageOptions.Controls.Add(Me.chkFixedLength)
        Me.pageOptions.Controls.Add(Me.picList)
        Me.pageOptions.Controls.Add(Me.txtFixedLengthList)
        Me.pageOptions.Controls.Add(Me.KryptonLabel5)
        Me.pageOptions.Controls.Add(Me.KryptonLabel4)
        Me.pageOptions.Controls.Add(Me.chkAddRecordNumber)
        Me.pageOptions.Controls.Add(Me.chkAddColumnNames)
        Me.pageOptions.Flags = 65535
        Me.pageOptions.ImageSmall = CType(resources.GetObject("pageOptions.ImageSmall"), System.Drawing.Image)
        Me.pageOptions.LastVisibleSet = True
        Me.pageOptions.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageOptions.Name = "pageOptions"
        Me.pageOptions.Size = New System.Drawing.Size(613, 299)
        Me.pageOptions.Text = "Options"
        Me.pageOptions.ToolTipTitle = "Page ToolTip"
        Me.pageOptions.UniqueName = "361723FD497C4444361723FD497C4444"
        '
        'chkAutoCreate
        '
        Me.chkAutoCreate.Location = New System.Drawing.Point(14, 105)
        Me.chkAutoCreate.Name = "chkAutoCreate"
        Me.chkAutoCreate.Size = New System.Drawing.Size(151, 20)
        Me.chkAutoCreate.TabIndex = 98
        Me.chkAutoCreate.Values.Text = "Auto Create Directories"
        '
        'chkFixedLength
        '
        Me.chkFixedLength.Location = New System.Drawing.Point(14, 27)
        Me.chkFixedLength.Name = "chkFixedLength"
        Me.chkFixedLength.Size = New System.Drawing.Size(93, 20)
        Me.chkFixedLength.TabIndex = 86
        Me.chkFixedLength.Values.Text = "Fixed Length"
        '
        'picList
        '
        Me.picList.BackColor = System.Drawing.Color.Transparent
        Me.picList.Enabled = False
        Me.picList.Image = My.Resources.Resources.pin_blue
        Me.picList.Location = New System.Drawing.Point(180, 29)
        Me.picList.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picList.Name = "picList"
        Me.picList.Size = New System.Drawing.Size(16, 16)
        Me.picList.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picList.TabIndex = 103
        Me.picList.TabStop = False
        '
        'txtFixedLengthList
        '
        Me.txtFixedLengthList.Enabled = False
        Me.txtFixedLengthList.Location = New System.Drawing.Point(202, 27)
        Me.txtFixedLengthList.Margin = New System.Windows.Forms.Padding(3, 3, 10, 10)
        Me.txtFixedLengthList.Multiline = True
        Me.txtFixedLengthList.Name = "txtFixedLengthList"
        Me.txtFixedLengthList.Size = New System.Drawing.Size(351, 260)
        Me.txtFixedLengthList.StateCommon.Content.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFixedLengthList.TabIndex = 99
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.AutoSize = False
        Me.KryptonLabel5.LabelStyle = CType(11, ComponentFactory.Krypton.Toolkit.LabelStyle)
        Me.KryptonLabel5.Location = New System.Drawing.Point(14, 234)
        Me.KryptonLabel5.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(189, 53)
        Me.KryptonLabel5.TabIndex = 101
        Me.KryptonLabel5.Values.Text = "fieldname:type:length" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "type: n=numerical s=string" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "leave list empty for default length"
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(197, 5)
        Me.KryptonLabel4.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(148, 20)
        Me.KryptonLabel4.TabIndex = 100
        Me.KryptonLabel4.Values.Text = "Forced Fixed Length List :"
        '
        'chkAddRecordNumber
        '
        Me.chkAddRecordNumber.Location = New System.Drawing.Point(14, 79)
        Me.chkAddRecordNumber.Name = "chkAddRecordNumber"
        Me.chkAddRecordNumber.Size = New System.Drawing.Size(136, 20)
        Me.chkAddRecordNumber.TabIndex = 97
        Me.chkAddRecordNumber.Values.Text = "Add Record Number"
        '
        'chkAddColumnNames
        '
        Me.chkAddColumnNames.Location = New System.Drawing.Point(14, 53)
        Me.chkAddColumnNames.Name = "chkAddColumnNames"
        Me.chkAddColumnNames.Size = New System.Drawing.Size(133, 20)
        Me.chkAddColumnNames.TabIndex = 96
        Me.chkAddColumnNames.Values.Text = "Add Column Names"
        '
        'cmbConversionTable
        '
        Me.cmbConversionTable.DropDownWidth = 207
        Me.cmbConversionTable.Location = New System.Drawing.Point(143, 75)
        Me.cmbConversionTable.Margin = New System.Windows.Forms.Padding(3, 15, 3, 3)
        Me.cmbConversionTable.Name = "cmbConversionTable"
        Me.cmbConversionTable.Size = New System.Drawing.Size(291, 21)
        Me.cmbConversionTable.Sorted = True
        Me.cmbConversionTable.TabIndex = 188
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = CType(resources.GetObject("picIcon.Image"), System.Drawing.Image)
        Me.picIcon.Location = New System.Drawing.Point(14, 445)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 174
        Me.picIcon.TabStop = False
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.Location = New System.Drawing.Point(138, 53)
        Me.KryptonLabel6.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(155, 20)
        Me.KryptonLabel6.TabIndex = 187
        Me.KryptonLabel6.Values.Text = "Internal Conversion Table :"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(52, 452)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(282, 25)
        Me.cmdOk.TabIndex = 175
        Me.cmdOk.Values.Text = "&Ok"
        '
        'picConversionTable
        '
        Me.picConversionTable.BackColor = System.Drawing.Color.Transparent
        Me.picConversionTable.Image = My.Resources.Resources.pin_blue
        Me.picConversionTable.Location = New System.Drawing.Point(121, 78)
        Me.picConversionTable.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.picConversionTable.Name = "picConversionTable"
        Me.picConversionTable.Size = New System.Drawing.Size(16, 16)
        Me.picConversionTable.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picConversionTable.TabIndex = 186
        Me.picConversionTable.TabStop = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(340, 452)
        Me.cmdCancel.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(284, 25)
        Me.cmdCancel.TabIndex = 176
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(139, 7)
        Me.KryptonLabel2.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(96, 20)
        Me.KryptonLabel2.TabIndex = 180
        Me.KryptonLabel2.Values.Text = "Source Handle :"
        '
        'cmbInputHandle
        '
        Me.cmbInputHandle.DropDownWidth = 207
        Me.cmbInputHandle.Location = New System.Drawing.Point(143, 29)
        Me.cmbInputHandle.Margin = New System.Windows.Forms.Padding(3, 15, 3, 3)
        Me.cmbInputHandle.Name = "cmbInputHandle"
        Me.cmbInputHandle.Size = New System.Drawing.Size(291, 21)
        Me.cmbInputHandle.Sorted = True
        Me.cmbInputHandle.TabIndex = 178
        '
        'picInputHandle
        '
        Me.picInputHandle.BackColor = System.Drawing.Color.Transparent
        Me.picInputHandle.Image = My.Resources.Resources.pin_blue
        Me.picInputHandle.Location = New System.Drawing.Point(121, 32)
        Me.picInputHandle.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.picInputHandle.Name = "picInputHandle"
        Me.picInputHandle.Size = New System.Drawing.Size(16, 16)
        Me.picInputHandle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picInputHandle.TabIndex = 179
        Me.picInputHandle.TabStop = False
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandrsOutput2File
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(634, 489)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandrsOutput2File"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "rsOutput2File Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.navMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navMain.ResumeLayout(False)
        CType(Me.pageFormat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageFormat.ResumeLayout(False)
        CType(Me.navOutput, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navOutput.ResumeLayout(False)
        CType(Me.pageTextfile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageTextfile.ResumeLayout(False)
        Me.pageTextfile.PerformLayout()
        CType(Me.navTextfile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navTextfile.ResumeLayout(False)
        CType(Me.KryptonPage1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage1.ResumeLayout(False)
        Me.KryptonPage1.PerformLayout()
        CType(Me.cmbEncoding, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEncoding, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEOFtext, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFooterText, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEORtext, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHeaderText, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDelimiter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTextfile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageExcelInternal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageExcelInternal.ResumeLayout(False)
        Me.pageExcelInternal.PerformLayout()
        CType(Me.navExcelInternal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navExcelInternal.ResumeLayout(False)
        CType(Me.KryptonPage4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage4.ResumeLayout(False)
        Me.KryptonPage4.PerformLayout()
        CType(Me.picSheetInternal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picExcelInternal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageExcel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageExcel.ResumeLayout(False)
        Me.pageExcel.PerformLayout()
        CType(Me.navExcel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navExcel.ResumeLayout(False)
        CType(Me.KryptonPage2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage2.ResumeLayout(False)
        CType(Me.KryptonNavigator1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonNavigator1.ResumeLayout(False)
        CType(Me.KryptonPage6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage6.ResumeLayout(False)
        Me.KryptonPage6.PerformLayout()
        CType(Me.picFormat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbFormat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbCellType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCellType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picExcelfile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWorksheet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPostMacro, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPreMacro, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStartCell, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picClearCellsEnd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStartRow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picClearCellsStart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KryptonPage7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage7.ResumeLayout(False)
        CType(Me.gridCells, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageWord, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageWord.ResumeLayout(False)
        Me.pageWord.PerformLayout()
        CType(Me.navWord, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navWord.ResumeLayout(False)
        CType(Me.KryptonPage3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage3.ResumeLayout(False)
        Me.KryptonPage3.PerformLayout()
        CType(Me.picEOFword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFooterWord, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEORword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHeaderWord, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDelimiterWord, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWordfile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageXML, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageXML.ResumeLayout(False)
        Me.pageXML.PerformLayout()
        CType(Me.navXML, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navXML.ResumeLayout(False)
        CType(Me.KryptonPage5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage5.ResumeLayout(False)
        Me.KryptonPage5.PerformLayout()
        CType(Me.cmbXMLencoding, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picXMLencoding, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picXMLschema, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picXML, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageJSON, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageJSON.ResumeLayout(False)
        Me.pageJSON.PerformLayout()
        CType(Me.navJSON, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navJSON.ResumeLayout(False)
        CType(Me.KryptonPage8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage8.ResumeLayout(False)
        Me.KryptonPage8.PerformLayout()
        CType(Me.cmbEncodingJSON, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEncodingJSON, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picJSONoutput, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KryptonPage9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pagePDF, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pagePDF.ResumeLayout(False)
        Me.pagePDF.PerformLayout()
        CType(Me.navPDF, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navPDF.ResumeLayout(False)
        CType(Me.KryptonPage10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KryptonPage11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage11.ResumeLayout(False)
        Me.KryptonPage11.PerformLayout()
        CType(Me.picFitWorksheetWidthToPages, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFitWorksheetHeightToPages, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPageSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbPageSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPDFfile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageOptions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageOptions.ResumeLayout(False)
        Me.pageOptions.PerformLayout()
        CType(Me.picList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbConversionTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picConversionTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbInputHandle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picInputHandle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
