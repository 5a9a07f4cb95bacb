<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandExcel2DB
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommandExcel2DB))
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdBrowseExcel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.txtExcelfile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.panelSeparator = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.cmbEncoding = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel10 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picEncoding = New System.Windows.Forms.PictureBox()
        Me.chkParseNumbers = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.picCustomSeparator = New System.Windows.Forms.PictureBox()
        Me.txtCustomSeparator = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel9 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkSkip = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.picRowNum = New System.Windows.Forms.PictureBox()
        Me.txtRowNum = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblPivotType = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picPivotType = New System.Windows.Forms.PictureBox()
        Me.cmbPivotType = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.chkUseNULL = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkUseFirstRow = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonLabel8 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.optPivot = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optExport = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picHandle = New System.Windows.Forms.PictureBox()
        Me.cmbHandle = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picExcelFile = New System.Windows.Forms.PictureBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.panelExcel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.txtSheetName = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picSheetName = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.panelSeparator, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelSeparator.SuspendLayout()
        CType(Me.cmbEncoding, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEncoding, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCustomSeparator, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRowNum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPivotType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbPivotType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHandle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbHandle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picExcelFile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.panelExcel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelExcel.SuspendLayout()
        CType(Me.picSheetName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel7)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseExcel)
        Me.KryptonPanel.Controls.Add(Me.txtExcelfile)
        Me.KryptonPanel.Controls.Add(Me.panelSeparator)
        Me.KryptonPanel.Controls.Add(Me.chkSkip)
        Me.KryptonPanel.Controls.Add(Me.picRowNum)
        Me.KryptonPanel.Controls.Add(Me.txtRowNum)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel4)
        Me.KryptonPanel.Controls.Add(Me.lblPivotType)
        Me.KryptonPanel.Controls.Add(Me.picPivotType)
        Me.KryptonPanel.Controls.Add(Me.cmbPivotType)
        Me.KryptonPanel.Controls.Add(Me.chkUseNULL)
        Me.KryptonPanel.Controls.Add(Me.chkUseFirstRow)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel8)
        Me.KryptonPanel.Controls.Add(Me.optPivot)
        Me.KryptonPanel.Controls.Add(Me.optExport)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel3)
        Me.KryptonPanel.Controls.Add(Me.picHandle)
        Me.KryptonPanel.Controls.Add(Me.cmbHandle)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel.Controls.Add(Me.picExcelFile)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Controls.Add(Me.panelExcel)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelAlternate
        Me.KryptonPanel.Size = New System.Drawing.Size(414, 477)
        Me.KryptonPanel.TabIndex = 0
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.TitlePanel
        Me.KryptonLabel7.Location = New System.Drawing.Point(17, 162)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(88, 29)
        Me.KryptonLabel7.TabIndex = 179
        Me.KryptonLabel7.Values.Text = "Function"
        '
        'cmdBrowseExcel
        '
        Me.cmdBrowseExcel.AutoSize = True
        Me.cmdBrowseExcel.Location = New System.Drawing.Point(377, 30)
        Me.cmdBrowseExcel.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseExcel.Name = "cmdBrowseExcel"
        Me.cmdBrowseExcel.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseExcel.TabIndex = 1
        Me.cmdBrowseExcel.Values.Image = CType(resources.GetObject("cmdBrowseExcel.Values.Image"), System.Drawing.Image)
        Me.cmdBrowseExcel.Values.Text = ""
        '
        'txtExcelfile
        '
        Me.txtExcelfile.Location = New System.Drawing.Point(29, 34)
        Me.txtExcelfile.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtExcelfile.Name = "txtExcelfile"
        Me.txtExcelfile.Size = New System.Drawing.Size(342, 23)
        Me.txtExcelfile.TabIndex = 0
        '
        'panelSeparator
        '
        Me.panelSeparator.Controls.Add(Me.cmbEncoding)
        Me.panelSeparator.Controls.Add(Me.KryptonLabel10)
        Me.panelSeparator.Controls.Add(Me.picEncoding)
        Me.panelSeparator.Controls.Add(Me.chkParseNumbers)
        Me.panelSeparator.Controls.Add(Me.picCustomSeparator)
        Me.panelSeparator.Controls.Add(Me.txtCustomSeparator)
        Me.panelSeparator.Controls.Add(Me.KryptonLabel5)
        Me.panelSeparator.Controls.Add(Me.KryptonLabel9)
        Me.panelSeparator.Location = New System.Drawing.Point(58, 49)
        Me.panelSeparator.Name = "panelSeparator"
        Me.panelSeparator.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelAlternate
        Me.panelSeparator.Size = New System.Drawing.Size(331, 115)
        Me.panelSeparator.TabIndex = 197
        '
        'cmbEncoding
        '
        Me.cmbEncoding.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbEncoding.DropDownWidth = 137
        Me.cmbEncoding.Location = New System.Drawing.Point(131, 64)
        Me.cmbEncoding.Name = "cmbEncoding"
        Me.cmbEncoding.Size = New System.Drawing.Size(182, 21)
        Me.cmbEncoding.Sorted = True
        Me.cmbEncoding.TabIndex = 3
        '
        'KryptonLabel10
        '
        Me.KryptonLabel10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KryptonLabel10.Location = New System.Drawing.Point(39, 65)
        Me.KryptonLabel10.Name = "KryptonLabel10"
        Me.KryptonLabel10.Size = New System.Drawing.Size(67, 20)
        Me.KryptonLabel10.TabIndex = 143
        Me.KryptonLabel10.Values.Text = "Encoding :"
        '
        'picEncoding
        '
        Me.picEncoding.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picEncoding.BackColor = System.Drawing.Color.Transparent
        Me.picEncoding.Image = My.Resources.Resources.pin_blue
        Me.picEncoding.Location = New System.Drawing.Point(109, 67)
        Me.picEncoding.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picEncoding.Name = "picEncoding"
        Me.picEncoding.Size = New System.Drawing.Size(16, 16)
        Me.picEncoding.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picEncoding.TabIndex = 142
        Me.picEncoding.TabStop = False
        '
        'chkParseNumbers
        '
        Me.chkParseNumbers.Checked = True
        Me.chkParseNumbers.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkParseNumbers.Location = New System.Drawing.Point(131, 91)
        Me.chkParseNumbers.Name = "chkParseNumbers"
        Me.chkParseNumbers.Size = New System.Drawing.Size(104, 20)
        Me.chkParseNumbers.TabIndex = 4
        Me.chkParseNumbers.Values.Text = "Parse numbers"
        '
        'picCustomSeparator
        '
        Me.picCustomSeparator.BackColor = System.Drawing.Color.Transparent
        Me.picCustomSeparator.Image = My.Resources.Resources.pin_blue
        Me.picCustomSeparator.Location = New System.Drawing.Point(109, 16)
        Me.picCustomSeparator.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picCustomSeparator.Name = "picCustomSeparator"
        Me.picCustomSeparator.Size = New System.Drawing.Size(16, 16)
        Me.picCustomSeparator.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picCustomSeparator.TabIndex = 136
        Me.picCustomSeparator.TabStop = False
        '
        'txtCustomSeparator
        '
        Me.txtCustomSeparator.Location = New System.Drawing.Point(131, 14)
        Me.txtCustomSeparator.Name = "txtCustomSeparator"
        Me.txtCustomSeparator.Size = New System.Drawing.Size(182, 23)
        Me.txtCustomSeparator.TabIndex = 2
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.ItalicPanel
        Me.KryptonLabel5.Location = New System.Drawing.Point(120, 34)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(216, 22)
        Me.KryptonLabel5.TabIndex = 138
        Me.KryptonLabel5.Values.Text = "(leave empty for auto-detect , ; # TAB)"
        '
        'KryptonLabel9
        '
        Me.KryptonLabel9.Location = New System.Drawing.Point(-2, 14)
        Me.KryptonLabel9.Name = "KryptonLabel9"
        Me.KryptonLabel9.Size = New System.Drawing.Size(113, 20)
        Me.KryptonLabel9.TabIndex = 137
        Me.KryptonLabel9.Values.Text = "Custom separator :"
        '
        'chkSkip
        '
        Me.chkSkip.Location = New System.Drawing.Point(74, 322)
        Me.chkSkip.Name = "chkSkip"
        Me.chkSkip.Size = New System.Drawing.Size(94, 20)
        Me.chkSkip.TabIndex = 8
        Me.chkSkip.Values.Text = "Skip first row"
        '
        'picRowNum
        '
        Me.picRowNum.BackColor = System.Drawing.Color.Transparent
        Me.picRowNum.Image = My.Resources.Resources.pin_blue
        Me.picRowNum.Location = New System.Drawing.Point(145, 350)
        Me.picRowNum.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picRowNum.Name = "picRowNum"
        Me.picRowNum.Size = New System.Drawing.Size(16, 16)
        Me.picRowNum.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRowNum.TabIndex = 195
        Me.picRowNum.TabStop = False
        '
        'txtRowNum
        '
        Me.txtRowNum.Location = New System.Drawing.Point(167, 348)
        Me.txtRowNum.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtRowNum.Name = "txtRowNum"
        Me.txtRowNum.Size = New System.Drawing.Size(87, 23)
        Me.txtRowNum.TabIndex = 10
        Me.txtRowNum.Text = "1"
        Me.txtRowNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(260, 348)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(109, 20)
        Me.KryptonLabel4.TabIndex = 193
        Me.KryptonLabel4.Values.Text = "for column names"
        '
        'lblPivotType
        '
        Me.lblPivotType.Enabled = False
        Me.lblPivotType.Location = New System.Drawing.Point(69, 409)
        Me.lblPivotType.Name = "lblPivotType"
        Me.lblPivotType.Size = New System.Drawing.Size(71, 20)
        Me.lblPivotType.TabIndex = 192
        Me.lblPivotType.Values.Text = "Pivot type :"
        '
        'picPivotType
        '
        Me.picPivotType.BackColor = System.Drawing.Color.Transparent
        Me.picPivotType.Enabled = False
        Me.picPivotType.Image = My.Resources.Resources.pin_blue
        Me.picPivotType.Location = New System.Drawing.Point(143, 411)
        Me.picPivotType.Name = "picPivotType"
        Me.picPivotType.Size = New System.Drawing.Size(16, 16)
        Me.picPivotType.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPivotType.TabIndex = 191
        Me.picPivotType.TabStop = False
        '
        'cmbPivotType
        '
        Me.cmbPivotType.DropDownWidth = 207
        Me.cmbPivotType.Enabled = False
        Me.cmbPivotType.Items.AddRange(New Object() {"Type-0 (Default Pivot)", "Type-1", "Type-2", "Type-3", "Type-4", "Type-5", "Type-6"})
        Me.cmbPivotType.Location = New System.Drawing.Point(165, 409)
        Me.cmbPivotType.Name = "cmbPivotType"
        Me.cmbPivotType.Size = New System.Drawing.Size(206, 21)
        Me.cmbPivotType.Sorted = True
        Me.cmbPivotType.TabIndex = 12
        '
        'chkUseNULL
        '
        Me.chkUseNULL.Location = New System.Drawing.Point(74, 374)
        Me.chkUseNULL.Name = "chkUseNULL"
        Me.chkUseNULL.Size = New System.Drawing.Size(201, 20)
        Me.chkUseNULL.TabIndex = 11
        Me.chkUseNULL.Values.Text = "Insert NULL when value is empty"
        '
        'chkUseFirstRow
        '
        Me.chkUseFirstRow.Location = New System.Drawing.Point(74, 348)
        Me.chkUseFirstRow.Name = "chkUseFirstRow"
        Me.chkUseFirstRow.Size = New System.Drawing.Size(68, 20)
        Me.chkUseFirstRow.TabIndex = 9
        Me.chkUseFirstRow.Values.Text = "Use row"
        '
        'KryptonLabel8
        '
        Me.KryptonLabel8.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.TitlePanel
        Me.KryptonLabel8.Location = New System.Drawing.Point(17, 238)
        Me.KryptonLabel8.Name = "KryptonLabel8"
        Me.KryptonLabel8.Size = New System.Drawing.Size(81, 29)
        Me.KryptonLabel8.TabIndex = 189
        Me.KryptonLabel8.Values.Text = "Options"
        '
        'optPivot
        '
        Me.optPivot.Checked = True
        Me.optPivot.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.GroupBoxCaption
        Me.optPivot.Location = New System.Drawing.Point(182, 197)
        Me.optPivot.Name = "optPivot"
        Me.optPivot.Size = New System.Drawing.Size(157, 26)
        Me.optPivot.TabIndex = 6
        Me.optPivot.Values.Text = "Export to Pivot Handle"
        '
        'optExport
        '
        Me.optExport.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.GroupBoxCaption
        Me.optExport.Location = New System.Drawing.Point(53, 197)
        Me.optExport.Name = "optExport"
        Me.optExport.Size = New System.Drawing.Size(123, 26)
        Me.optExport.TabIndex = 5
        Me.optExport.Values.Text = "Export to Handle"
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(70, 273)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(98, 20)
        Me.KryptonLabel3.TabIndex = 172
        Me.KryptonLabel3.Values.Text = "Output Handle :"
        '
        'picHandle
        '
        Me.picHandle.BackColor = System.Drawing.Color.Transparent
        Me.picHandle.Image = My.Resources.Resources.pin_blue
        Me.picHandle.Location = New System.Drawing.Point(52, 297)
        Me.picHandle.Name = "picHandle"
        Me.picHandle.Size = New System.Drawing.Size(16, 16)
        Me.picHandle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picHandle.TabIndex = 171
        Me.picHandle.TabStop = False
        '
        'cmbHandle
        '
        Me.cmbHandle.DropDownWidth = 207
        Me.cmbHandle.Location = New System.Drawing.Point(74, 295)
        Me.cmbHandle.Name = "cmbHandle"
        Me.cmbHandle.Size = New System.Drawing.Size(297, 21)
        Me.cmbHandle.Sorted = True
        Me.cmbHandle.TabIndex = 7
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(24, 12)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(65, 20)
        Me.KryptonLabel1.TabIndex = 135
        Me.KryptonLabel1.Values.Text = "Input file :"
        '
        'picExcelFile
        '
        Me.picExcelFile.BackColor = System.Drawing.Color.Transparent
        Me.picExcelFile.Image = My.Resources.Resources.pin_blue
        Me.picExcelFile.Location = New System.Drawing.Point(7, 36)
        Me.picExcelFile.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picExcelFile.Name = "picExcelFile"
        Me.picExcelFile.Size = New System.Drawing.Size(16, 16)
        Me.picExcelFile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picExcelFile.TabIndex = 134
        Me.picExcelFile.TabStop = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(293, 440)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(109, 25)
        Me.cmdCancel.TabIndex = 14
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(50, 440)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(237, 25)
        Me.cmdOk.TabIndex = 13
        Me.cmdOk.Values.Text = "&Ok"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = CType(resources.GetObject("picIcon.Image"), System.Drawing.Image)
        Me.picIcon.Location = New System.Drawing.Point(12, 433)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 128
        Me.picIcon.TabStop = False
        '
        'panelExcel
        '
        Me.panelExcel.Controls.Add(Me.txtSheetName)
        Me.panelExcel.Controls.Add(Me.picSheetName)
        Me.panelExcel.Controls.Add(Me.KryptonLabel6)
        Me.panelExcel.Controls.Add(Me.KryptonLabel2)
        Me.panelExcel.Location = New System.Drawing.Point(58, 49)
        Me.panelExcel.Name = "panelExcel"
        Me.panelExcel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelAlternate
        Me.panelExcel.Size = New System.Drawing.Size(331, 58)
        Me.panelExcel.TabIndex = 196
        '
        'txtSheetName
        '
        Me.txtSheetName.Location = New System.Drawing.Point(131, 14)
        Me.txtSheetName.Name = "txtSheetName"
        Me.txtSheetName.Size = New System.Drawing.Size(182, 23)
        Me.txtSheetName.TabIndex = 2
        '
        'picSheetName
        '
        Me.picSheetName.BackColor = System.Drawing.Color.Transparent
        Me.picSheetName.Image = My.Resources.Resources.pin_blue
        Me.picSheetName.Location = New System.Drawing.Point(109, 16)
        Me.picSheetName.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSheetName.Name = "picSheetName"
        Me.picSheetName.Size = New System.Drawing.Size(16, 16)
        Me.picSheetName.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSheetName.TabIndex = 136
        Me.picSheetName.TabStop = False
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.ItalicPanel
        Me.KryptonLabel6.Location = New System.Drawing.Point(133, 34)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(175, 22)
        Me.KryptonLabel6.TabIndex = 138
        Me.KryptonLabel6.Values.Text = "(leave empty for default sheet)"
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(19, 14)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(87, 20)
        Me.KryptonLabel2.TabIndex = 137
        Me.KryptonLabel2.Values.Text = "Sheet Name  :"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandExcel2DB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(414, 477)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandExcel2DB"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Excel2DB Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.panelSeparator, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelSeparator.ResumeLayout(False)
        Me.panelSeparator.PerformLayout()
        CType(Me.cmbEncoding, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEncoding, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCustomSeparator, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRowNum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPivotType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbPivotType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHandle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbHandle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picExcelFile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.panelExcel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelExcel.ResumeLayout(False)
        Me.panelExcel.PerformLayout()
        CType(Me.picSheetName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents txtSheetName As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picSheetName As System.Windows.Forms.PictureBox
    Friend WithEvents cmdBrowseExcel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtExcelfile As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picExcelFile As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picHandle As System.Windows.Forms.PictureBox
    Friend WithEvents cmbHandle As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents optPivot As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optExport As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents KryptonLabel8 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents chkUseFirstRow As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkUseNULL As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents lblPivotType As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picPivotType As System.Windows.Forms.PictureBox
    Friend WithEvents cmbPivotType As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents picRowNum As System.Windows.Forms.PictureBox
    Friend WithEvents txtRowNum As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents chkSkip As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents panelExcel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents panelSeparator As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents txtCustomSeparator As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picCustomSeparator As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel9 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents chkParseNumbers As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents cmbEncoding As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel10 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picEncoding As System.Windows.Forms.PictureBox
End Class
