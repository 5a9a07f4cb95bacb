<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmCommandrsOutput2Database
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommandrsOutput2Database))
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.chkExportDataset = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonNavigator2 = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage2 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.chkBrackets = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkReplaceChars = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.picReplaceChars = New System.Windows.Forms.PictureBox()
        Me.txtReplaceChars = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.cmdRetrieveColumns = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbConversionTable = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.picRecnum = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbRecnum = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.picConversionTable = New System.Windows.Forms.PictureBox()
        Me.picRecnumStart = New System.Windows.Forms.PictureBox()
        Me.txtRecnumStart = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonNavigator1 = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage1 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.chkSaveOnly = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.txtQueryFile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonButton1 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picQueryFile = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel8 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkTrimSpaces = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkNULL = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picDatatype = New System.Windows.Forms.PictureBox()
        Me.cmbOutputHandle = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.cmbDatatype = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.picOutputHandle = New System.Windows.Forms.PictureBox()
        Me.cmdRetrieveTables = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmbDestinationTable = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.chkTruncate = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.picDestinationTable = New System.Windows.Forms.PictureBox()
        Me.optAppend = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.optCreate = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picInputHandle = New System.Windows.Forms.PictureBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmbInputHandle = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout
        CType(Me.KryptonNavigator2,System.ComponentModel.ISupportInitialize).BeginInit
        Me.KryptonNavigator2.SuspendLayout
        CType(Me.KryptonPage2,System.ComponentModel.ISupportInitialize).BeginInit
        Me.KryptonPage2.SuspendLayout
        CType(Me.picReplaceChars,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.cmbConversionTable,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.picRecnum,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.cmbRecnum,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.picConversionTable,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.picRecnumStart,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.KryptonNavigator1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.KryptonNavigator1.SuspendLayout
        CType(Me.KryptonPage1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.KryptonPage1.SuspendLayout
        CType(Me.picQueryFile,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.picDatatype,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.cmbOutputHandle,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.cmbDatatype,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.picOutputHandle,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.cmbDestinationTable,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.picDestinationTable,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.picIcon,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.picInputHandle,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.cmbInputHandle,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.chkExportDataset)
        Me.KryptonPanel.Controls.Add(Me.KryptonNavigator2)
        Me.KryptonPanel.Controls.Add(Me.KryptonNavigator1)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.picInputHandle)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.cmbInputHandle)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.KryptonPanel.Size = New System.Drawing.Size(671, 495)
        Me.KryptonPanel.TabIndex = 0
        '
        'chkExportDataset
        '
        Me.chkExportDataset.Location = New System.Drawing.Point(226, 55)
        Me.chkExportDataset.Name = "chkExportDataset"
        Me.chkExportDataset.Size = New System.Drawing.Size(171, 20)
        Me.chkExportDataset.TabIndex = 1
        Me.chkExportDataset.Values.Text = "Output all tables in dataset"
        '
        'KryptonNavigator2
        '
        Me.KryptonNavigator2.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.KryptonNavigator2.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.KryptonNavigator2.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.KryptonNavigator2.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.BreadCrumbInactive
        Me.KryptonNavigator2.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.KryptonNavigator2.Header.HeaderVisibleSecondary = false
        Me.KryptonNavigator2.Location = New System.Drawing.Point(350, 81)
        Me.KryptonNavigator2.Name = "KryptonNavigator2"
        Me.KryptonNavigator2.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.BarTabGroup
        Me.KryptonNavigator2.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage2})
        Me.KryptonNavigator2.SelectedIndex = 0
        Me.KryptonNavigator2.Size = New System.Drawing.Size(302, 362)
        Me.KryptonNavigator2.TabIndex = 180
        Me.KryptonNavigator2.Text = "KryptonNavigator2"
        '
        'KryptonPage2
        '
        Me.KryptonPage2.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage2.Controls.Add(Me.chkBrackets)
        Me.KryptonPage2.Controls.Add(Me.chkReplaceChars)
        Me.KryptonPage2.Controls.Add(Me.picReplaceChars)
        Me.KryptonPage2.Controls.Add(Me.txtReplaceChars)
        Me.KryptonPage2.Controls.Add(Me.cmdRetrieveColumns)
        Me.KryptonPage2.Controls.Add(Me.KryptonLabel4)
        Me.KryptonPage2.Controls.Add(Me.cmbConversionTable)
        Me.KryptonPage2.Controls.Add(Me.picRecnum)
        Me.KryptonPage2.Controls.Add(Me.KryptonLabel6)
        Me.KryptonPage2.Controls.Add(Me.cmbRecnum)
        Me.KryptonPage2.Controls.Add(Me.picConversionTable)
        Me.KryptonPage2.Controls.Add(Me.picRecnumStart)
        Me.KryptonPage2.Controls.Add(Me.txtRecnumStart)
        Me.KryptonPage2.Controls.Add(Me.KryptonLabel5)
        Me.KryptonPage2.Flags = 65534
        Me.KryptonPage2.ImageSmall = CType(resources.GetObject("KryptonPage2.ImageSmall"),System.Drawing.Image)
        Me.KryptonPage2.LastVisibleSet = true
        Me.KryptonPage2.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage2.Name = "KryptonPage2"
        Me.KryptonPage2.Size = New System.Drawing.Size(298, 338)
        Me.KryptonPage2.Text = "KryptonPage2"
        Me.KryptonPage2.TextTitle = "Options"
        Me.KryptonPage2.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage2.UniqueName = "294B85CD556442C0CF8F78B120F9C931"
        '
        'chkBrackets
        '
        Me.chkBrackets.Location = New System.Drawing.Point(32, 209)
        Me.chkBrackets.Name = "chkBrackets"
        Me.chkBrackets.Size = New System.Drawing.Size(152, 20)
        Me.chkBrackets.TabIndex = 16
        Me.chkBrackets.Values.Text = "Put column names in [ ]"
        '
        'chkReplaceChars
        '
        Me.chkReplaceChars.Location = New System.Drawing.Point(32, 161)
        Me.chkReplaceChars.Name = "chkReplaceChars"
        Me.chkReplaceChars.Size = New System.Drawing.Size(209, 20)
        Me.chkReplaceChars.TabIndex = 14
        Me.chkReplaceChars.Values.Text = "Replace Column Name Characters"
        '
        'picReplaceChars
        '
        Me.picReplaceChars.BackColor = System.Drawing.Color.Transparent
        Me.picReplaceChars.Enabled = false
        Me.picReplaceChars.Image = My.Resources.Resources.pin_blue
        Me.picReplaceChars.Location = New System.Drawing.Point(9, 185)
        Me.picReplaceChars.Name = "picReplaceChars"
        Me.picReplaceChars.Size = New System.Drawing.Size(16, 16)
        Me.picReplaceChars.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picReplaceChars.TabIndex = 186
        Me.picReplaceChars.TabStop = false
        '
        'txtReplaceChars
        '
        Me.txtReplaceChars.Enabled = false
        Me.txtReplaceChars.Location = New System.Drawing.Point(32, 183)
        Me.txtReplaceChars.Name = "txtReplaceChars"
        Me.txtReplaceChars.Size = New System.Drawing.Size(248, 20)
        Me.txtReplaceChars.TabIndex = 15
        Me.txtReplaceChars.Text = "-"
        '
        'cmdRetrieveColumns
        '
        Me.cmdRetrieveColumns.Enabled = false
        Me.cmdRetrieveColumns.Location = New System.Drawing.Point(256, 30)
        Me.cmdRetrieveColumns.Name = "cmdRetrieveColumns"
        Me.cmdRetrieveColumns.Size = New System.Drawing.Size(24, 24)
        Me.cmdRetrieveColumns.TabIndex = 11
        Me.cmdRetrieveColumns.Values.Image = CType(resources.GetObject("cmdRetrieveColumns.Values.Image"),System.Drawing.Image)
        Me.cmdRetrieveColumns.Values.Text = ""
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(27, 11)
        Me.KryptonLabel4.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(178, 20)
        Me.KryptonLabel4.TabIndex = 174
        Me.KryptonLabel4.Values.Text = "Put Recordnumber in Column :"
        '
        'cmbConversionTable
        '
        Me.cmbConversionTable.DropDownWidth = 207
        Me.cmbConversionTable.Location = New System.Drawing.Point(32, 128)
        Me.cmbConversionTable.Margin = New System.Windows.Forms.Padding(3, 15, 3, 3)
        Me.cmbConversionTable.Name = "cmbConversionTable"
        Me.cmbConversionTable.Size = New System.Drawing.Size(248, 21)
        Me.cmbConversionTable.Sorted = true
        Me.cmbConversionTable.TabIndex = 13
        '
        'picRecnum
        '
        Me.picRecnum.BackColor = System.Drawing.Color.Transparent
        Me.picRecnum.Image = My.Resources.Resources.pin_blue
        Me.picRecnum.Location = New System.Drawing.Point(10, 36)
        Me.picRecnum.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.picRecnum.Name = "picRecnum"
        Me.picRecnum.Size = New System.Drawing.Size(16, 16)
        Me.picRecnum.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRecnum.TabIndex = 173
        Me.picRecnum.TabStop = false
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.Location = New System.Drawing.Point(27, 106)
        Me.KryptonLabel6.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(155, 20)
        Me.KryptonLabel6.TabIndex = 184
        Me.KryptonLabel6.Values.Text = "Internal Conversion Table :"
        '
        'cmbRecnum
        '
        Me.cmbRecnum.DropDownWidth = 207
        Me.cmbRecnum.Location = New System.Drawing.Point(32, 33)
        Me.cmbRecnum.Margin = New System.Windows.Forms.Padding(3, 15, 3, 3)
        Me.cmbRecnum.Name = "cmbRecnum"
        Me.cmbRecnum.Size = New System.Drawing.Size(218, 21)
        Me.cmbRecnum.TabIndex = 10
        '
        'picConversionTable
        '
        Me.picConversionTable.BackColor = System.Drawing.Color.Transparent
        Me.picConversionTable.Image = My.Resources.Resources.pin_blue
        Me.picConversionTable.Location = New System.Drawing.Point(10, 131)
        Me.picConversionTable.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.picConversionTable.Name = "picConversionTable"
        Me.picConversionTable.Size = New System.Drawing.Size(16, 16)
        Me.picConversionTable.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picConversionTable.TabIndex = 183
        Me.picConversionTable.TabStop = false
        '
        'picRecnumStart
        '
        Me.picRecnumStart.BackColor = System.Drawing.Color.Transparent
        Me.picRecnumStart.Image = My.Resources.Resources.pin_blue
        Me.picRecnumStart.Location = New System.Drawing.Point(155, 69)
        Me.picRecnumStart.Name = "picRecnumStart"
        Me.picRecnumStart.Size = New System.Drawing.Size(16, 16)
        Me.picRecnumStart.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRecnumStart.TabIndex = 180
        Me.picRecnumStart.TabStop = false
        '
        'txtRecnumStart
        '
        Me.txtRecnumStart.Location = New System.Drawing.Point(178, 67)
        Me.txtRecnumStart.Name = "txtRecnumStart"
        Me.txtRecnumStart.Size = New System.Drawing.Size(102, 20)
        Me.txtRecnumStart.TabIndex = 12
        Me.txtRecnumStart.Text = "1"
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(26, 67)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(127, 20)
        Me.KryptonLabel5.TabIndex = 181
        Me.KryptonLabel5.Values.Text = "Recordnumber Start :"
        '
        'KryptonNavigator1
        '
        Me.KryptonNavigator1.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.KryptonNavigator1.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.KryptonNavigator1.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.KryptonNavigator1.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.BreadCrumbInactive
        Me.KryptonNavigator1.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.KryptonNavigator1.Header.HeaderVisibleSecondary = false
        Me.KryptonNavigator1.Location = New System.Drawing.Point(33, 81)
        Me.KryptonNavigator1.Name = "KryptonNavigator1"
        Me.KryptonNavigator1.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.BarTabGroup
        Me.KryptonNavigator1.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage1})
        Me.KryptonNavigator1.SelectedIndex = 0
        Me.KryptonNavigator1.Size = New System.Drawing.Size(302, 362)
        Me.KryptonNavigator1.TabIndex = 179
        Me.KryptonNavigator1.Text = "KryptonNavigator1"
        '
        'KryptonPage1
        '
        Me.KryptonPage1.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage1.Controls.Add(Me.chkSaveOnly)
        Me.KryptonPage1.Controls.Add(Me.txtQueryFile)
        Me.KryptonPage1.Controls.Add(Me.KryptonButton1)
        Me.KryptonPage1.Controls.Add(Me.picQueryFile)
        Me.KryptonPage1.Controls.Add(Me.KryptonLabel8)
        Me.KryptonPage1.Controls.Add(Me.chkTrimSpaces)
        Me.KryptonPage1.Controls.Add(Me.chkNULL)
        Me.KryptonPage1.Controls.Add(Me.KryptonLabel7)
        Me.KryptonPage1.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPage1.Controls.Add(Me.picDatatype)
        Me.KryptonPage1.Controls.Add(Me.cmbOutputHandle)
        Me.KryptonPage1.Controls.Add(Me.cmbDatatype)
        Me.KryptonPage1.Controls.Add(Me.picOutputHandle)
        Me.KryptonPage1.Controls.Add(Me.cmdRetrieveTables)
        Me.KryptonPage1.Controls.Add(Me.cmbDestinationTable)
        Me.KryptonPage1.Controls.Add(Me.chkTruncate)
        Me.KryptonPage1.Controls.Add(Me.picDestinationTable)
        Me.KryptonPage1.Controls.Add(Me.optAppend)
        Me.KryptonPage1.Controls.Add(Me.KryptonLabel3)
        Me.KryptonPage1.Controls.Add(Me.optCreate)
        Me.KryptonPage1.Flags = 65534
        Me.KryptonPage1.ImageSmall = CType(resources.GetObject("KryptonPage1.ImageSmall"),System.Drawing.Image)
        Me.KryptonPage1.LastVisibleSet = true
        Me.KryptonPage1.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage1.Name = "KryptonPage1"
        Me.KryptonPage1.Size = New System.Drawing.Size(298, 338)
        Me.KryptonPage1.Text = "KryptonPage1"
        Me.KryptonPage1.TextTitle = "Output"
        Me.KryptonPage1.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage1.UniqueName = "294B85CD556442C0CF8F78B120F9C931"
        '
        'chkSaveOnly
        '
        Me.chkSaveOnly.Location = New System.Drawing.Point(34, 311)
        Me.chkSaveOnly.Name = "chkSaveOnly"
        Me.chkSaveOnly.Size = New System.Drawing.Size(238, 20)
        Me.chkSaveOnly.TabIndex = 13
        Me.chkSaveOnly.Values.Text = "Only save queries to file (don't execute)"
        '
        'txtQueryFile
        '
        Me.txtQueryFile.Location = New System.Drawing.Point(34, 285)
        Me.txtQueryFile.Name = "txtQueryFile"
        Me.txtQueryFile.Size = New System.Drawing.Size(218, 20)
        Me.txtQueryFile.TabIndex = 11
        '
        'KryptonButton1
        '
        Me.KryptonButton1.Location = New System.Drawing.Point(257, 281)
        Me.KryptonButton1.Name = "KryptonButton1"
        Me.KryptonButton1.Size = New System.Drawing.Size(24, 24)
        Me.KryptonButton1.TabIndex = 12
        Me.KryptonButton1.Values.Image = My.Resources.Resources.folder_document
        Me.KryptonButton1.Values.Text = ""
        '
        'picQueryFile
        '
        Me.picQueryFile.BackColor = System.Drawing.Color.Transparent
        Me.picQueryFile.Image = My.Resources.Resources.pin_blue
        Me.picQueryFile.Location = New System.Drawing.Point(12, 287)
        Me.picQueryFile.Name = "picQueryFile"
        Me.picQueryFile.Size = New System.Drawing.Size(16, 16)
        Me.picQueryFile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picQueryFile.TabIndex = 188
        Me.picQueryFile.TabStop = false
        '
        'KryptonLabel8
        '
        Me.KryptonLabel8.Location = New System.Drawing.Point(29, 262)
        Me.KryptonLabel8.Name = "KryptonLabel8"
        Me.KryptonLabel8.Size = New System.Drawing.Size(172, 20)
        Me.KryptonLabel8.TabIndex = 189
        Me.KryptonLabel8.Values.Text = "Save queries to file (optional):"
        '
        'chkTrimSpaces
        '
        Me.chkTrimSpaces.Location = New System.Drawing.Point(34, 236)
        Me.chkTrimSpaces.Name = "chkTrimSpaces"
        Me.chkTrimSpaces.Size = New System.Drawing.Size(89, 20)
        Me.chkTrimSpaces.TabIndex = 10
        Me.chkTrimSpaces.Values.Text = "Trim Spaces"
        '
        'chkNULL
        '
        Me.chkNULL.Location = New System.Drawing.Point(34, 210)
        Me.chkNULL.Name = "chkNULL"
        Me.chkNULL.Size = New System.Drawing.Size(181, 20)
        Me.chkNULL.TabIndex = 9
        Me.chkNULL.Values.Text = "Insert NULL for empty values"
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(30, 161)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(116, 20)
        Me.KryptonLabel7.TabIndex = 185
        Me.KryptonLabel7.Values.Text = "Force Datatype To :"
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(29, 9)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(121, 20)
        Me.KryptonLabel1.TabIndex = 175
        Me.KryptonLabel1.Values.Text = "Destination Handle :"
        '
        'picDatatype
        '
        Me.picDatatype.BackColor = System.Drawing.Color.Transparent
        Me.picDatatype.Image = My.Resources.Resources.pin_blue
        Me.picDatatype.Location = New System.Drawing.Point(12, 186)
        Me.picDatatype.Name = "picDatatype"
        Me.picDatatype.Size = New System.Drawing.Size(16, 16)
        Me.picDatatype.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDatatype.TabIndex = 184
        Me.picDatatype.TabStop = false
        '
        'cmbOutputHandle
        '
        Me.cmbOutputHandle.DropDownWidth = 207
        Me.cmbOutputHandle.Location = New System.Drawing.Point(34, 31)
        Me.cmbOutputHandle.Margin = New System.Windows.Forms.Padding(3, 15, 3, 3)
        Me.cmbOutputHandle.Name = "cmbOutputHandle"
        Me.cmbOutputHandle.Size = New System.Drawing.Size(248, 21)
        Me.cmbOutputHandle.Sorted = true
        Me.cmbOutputHandle.TabIndex = 2
        '
        'cmbDatatype
        '
        Me.cmbDatatype.DropDownWidth = 207
        Me.cmbDatatype.Location = New System.Drawing.Point(34, 183)
        Me.cmbDatatype.Margin = New System.Windows.Forms.Padding(3, 15, 3, 3)
        Me.cmbDatatype.Name = "cmbDatatype"
        Me.cmbDatatype.Size = New System.Drawing.Size(248, 21)
        Me.cmbDatatype.TabIndex = 8
        '
        'picOutputHandle
        '
        Me.picOutputHandle.BackColor = System.Drawing.Color.Transparent
        Me.picOutputHandle.Image = My.Resources.Resources.pin_blue
        Me.picOutputHandle.Location = New System.Drawing.Point(12, 34)
        Me.picOutputHandle.Name = "picOutputHandle"
        Me.picOutputHandle.Size = New System.Drawing.Size(16, 16)
        Me.picOutputHandle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picOutputHandle.TabIndex = 174
        Me.picOutputHandle.TabStop = false
        '
        'cmdRetrieveTables
        '
        Me.cmdRetrieveTables.Enabled = false
        Me.cmdRetrieveTables.Location = New System.Drawing.Point(258, 77)
        Me.cmdRetrieveTables.Name = "cmdRetrieveTables"
        Me.cmdRetrieveTables.Size = New System.Drawing.Size(24, 24)
        Me.cmdRetrieveTables.TabIndex = 4
        Me.cmdRetrieveTables.Values.Image = CType(resources.GetObject("cmdRetrieveTables.Values.Image"),System.Drawing.Image)
        Me.cmdRetrieveTables.Values.Text = ""
        '
        'cmbDestinationTable
        '
        Me.cmbDestinationTable.DropDownWidth = 207
        Me.cmbDestinationTable.Location = New System.Drawing.Point(34, 80)
        Me.cmbDestinationTable.Margin = New System.Windows.Forms.Padding(3, 15, 3, 3)
        Me.cmbDestinationTable.Name = "cmbDestinationTable"
        Me.cmbDestinationTable.Size = New System.Drawing.Size(218, 21)
        Me.cmbDestinationTable.Sorted = true
        Me.cmbDestinationTable.TabIndex = 3
        '
        'chkTruncate
        '
        Me.chkTruncate.Enabled = false
        Me.chkTruncate.Location = New System.Drawing.Point(184, 133)
        Me.chkTruncate.Name = "chkTruncate"
        Me.chkTruncate.Size = New System.Drawing.Size(104, 20)
        Me.chkTruncate.TabIndex = 7
        Me.chkTruncate.Values.Text = "Truncate Table"
        '
        'picDestinationTable
        '
        Me.picDestinationTable.BackColor = System.Drawing.Color.Transparent
        Me.picDestinationTable.Image = My.Resources.Resources.pin_blue
        Me.picDestinationTable.Location = New System.Drawing.Point(12, 83)
        Me.picDestinationTable.Name = "picDestinationTable"
        Me.picDestinationTable.Size = New System.Drawing.Size(16, 16)
        Me.picDestinationTable.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDestinationTable.TabIndex = 177
        Me.picDestinationTable.TabStop = false
        '
        'optAppend
        '
        Me.optAppend.Location = New System.Drawing.Point(34, 133)
        Me.optAppend.Name = "optAppend"
        Me.optAppend.Size = New System.Drawing.Size(144, 20)
        Me.optAppend.TabIndex = 6
        Me.optAppend.Values.Text = "Append Existing Table"
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(30, 58)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(112, 20)
        Me.KryptonLabel3.TabIndex = 178
        Me.KryptonLabel3.Values.Text = "Destination Table :"
        '
        'optCreate
        '
        Me.optCreate.Checked = true
        Me.optCreate.Location = New System.Drawing.Point(34, 107)
        Me.optCreate.Name = "optCreate"
        Me.optCreate.Size = New System.Drawing.Size(138, 20)
        Me.optCreate.TabIndex = 5
        Me.optCreate.Values.Text = "Create/Replace Table"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = CType(resources.GetObject("picIcon.Image"),System.Drawing.Image)
        Me.picIcon.Location = New System.Drawing.Point(10, 451)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 174
        Me.picIcon.TabStop = false
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(222, 6)
        Me.KryptonLabel2.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(96, 20)
        Me.KryptonLabel2.TabIndex = 172
        Me.KryptonLabel2.Values.Text = "Source Handle :"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(48, 458)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(449, 25)
        Me.cmdOk.TabIndex = 17
        Me.cmdOk.Values.Text = "&Ok"
        '
        'picInputHandle
        '
        Me.picInputHandle.BackColor = System.Drawing.Color.Transparent
        Me.picInputHandle.Image = My.Resources.Resources.pin_blue
        Me.picInputHandle.Location = New System.Drawing.Point(204, 31)
        Me.picInputHandle.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.picInputHandle.Name = "picInputHandle"
        Me.picInputHandle.Size = New System.Drawing.Size(16, 16)
        Me.picInputHandle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picInputHandle.TabIndex = 171
        Me.picInputHandle.TabStop = false
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(503, 458)
        Me.cmdCancel.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(149, 25)
        Me.cmdCancel.TabIndex = 18
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmbInputHandle
        '
        Me.cmbInputHandle.DropDownWidth = 207
        Me.cmbInputHandle.Location = New System.Drawing.Point(226, 28)
        Me.cmbInputHandle.Margin = New System.Windows.Forms.Padding(3, 15, 3, 3)
        Me.cmbInputHandle.Name = "cmbInputHandle"
        Me.cmbInputHandle.Size = New System.Drawing.Size(248, 21)
        Me.cmbInputHandle.Sorted = true
        Me.cmbInputHandle.TabIndex = 0
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandrsOutput2Database
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(671, 495)
        Me.ControlBox = false
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandrsOutput2Database"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "rsOutput2Database Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(false)
        Me.KryptonPanel.PerformLayout
        CType(Me.KryptonNavigator2,System.ComponentModel.ISupportInitialize).EndInit
        Me.KryptonNavigator2.ResumeLayout(false)
        CType(Me.KryptonPage2,System.ComponentModel.ISupportInitialize).EndInit
        Me.KryptonPage2.ResumeLayout(false)
        Me.KryptonPage2.PerformLayout
        CType(Me.picReplaceChars,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.cmbConversionTable,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.picRecnum,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.cmbRecnum,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.picConversionTable,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.picRecnumStart,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.KryptonNavigator1,System.ComponentModel.ISupportInitialize).EndInit
        Me.KryptonNavigator1.ResumeLayout(false)
        CType(Me.KryptonPage1,System.ComponentModel.ISupportInitialize).EndInit
        Me.KryptonPage1.ResumeLayout(false)
        Me.KryptonPage1.PerformLayout
        CType(Me.picQueryFile,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.picDatatype,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.cmbOutputHandle,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.cmbDatatype,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.picOutputHandle,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.cmbDestinationTable,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.picDestinationTable,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.picIcon,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.picInputHandle,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.cmbInputHandle,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.ErrorProvider1,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)

End Sub

    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picInputHandle As System.Windows.Forms.PictureBox
    Friend WithEvents cmbInputHandle As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picOutputHandle As System.Windows.Forms.PictureBox
    Friend WithEvents cmbOutputHandle As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picDestinationTable As System.Windows.Forms.PictureBox
    Friend WithEvents cmbDestinationTable As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents chkTruncate As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents optAppend As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optCreate As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picRecnum As System.Windows.Forms.PictureBox
    Friend WithEvents cmbRecnum As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents cmbConversionTable As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picConversionTable As System.Windows.Forms.PictureBox
    Friend WithEvents txtRecnumStart As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picRecnumStart As System.Windows.Forms.PictureBox
    Friend WithEvents cmdRetrieveTables As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdRetrieveColumns As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents KryptonNavigator2 As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage2 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents KryptonNavigator1 As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage1 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picDatatype As System.Windows.Forms.PictureBox
    Friend WithEvents cmbDatatype As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents chkReplaceChars As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents picReplaceChars As System.Windows.Forms.PictureBox
    Friend WithEvents txtReplaceChars As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents chkBrackets As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkNULL As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkExportDataset As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkTrimSpaces As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents txtQueryFile As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonButton1 As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picQueryFile As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel8 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents chkSaveOnly As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
End Class
