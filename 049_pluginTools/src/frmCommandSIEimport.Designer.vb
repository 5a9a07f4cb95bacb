<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandSIEimport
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
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtSEPvar = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.chkSave2Handle = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.picSEPvar = New System.Windows.Forms.PictureBox()
        Me.chkSave2File = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.navSaveHandle = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage2 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtRecordsetName = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picRecordsetName = New System.Windows.Forms.PictureBox()
        Me.navSaveFile = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage1 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.cmdBrowseOutput = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtOutputFile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picOutputFile = New System.Windows.Forms.PictureBox()
        Me.chkSave2Var = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.navSaveVar = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage5 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.cmbVarName = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel12 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbOption = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdBrowseXML = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtSIEfile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picSIEfile = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.picSEPvar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.navSaveHandle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navSaveHandle.SuspendLayout()
        CType(Me.KryptonPage2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage2.SuspendLayout()
        CType(Me.picRecordsetName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.navSaveFile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navSaveFile.SuspendLayout()
        CType(Me.KryptonPage1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage1.SuspendLayout()
        CType(Me.picOutputFile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.navSaveVar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navSaveVar.SuspendLayout()
        CType(Me.KryptonPage5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage5.SuspendLayout()
        CType(Me.cmbVarName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbOption, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSIEfile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel5)
        Me.KryptonPanel.Controls.Add(Me.txtSEPvar)
        Me.KryptonPanel.Controls.Add(Me.chkSave2Handle)
        Me.KryptonPanel.Controls.Add(Me.picSEPvar)
        Me.KryptonPanel.Controls.Add(Me.chkSave2File)
        Me.KryptonPanel.Controls.Add(Me.navSaveHandle)
        Me.KryptonPanel.Controls.Add(Me.navSaveFile)
        Me.KryptonPanel.Controls.Add(Me.chkSave2Var)
        Me.KryptonPanel.Controls.Add(Me.navSaveVar)
        Me.KryptonPanel.Controls.Add(Me.cmbOption)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseXML)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel.Controls.Add(Me.txtSIEfile)
        Me.KryptonPanel.Controls.Add(Me.picSIEfile)
        Me.KryptonPanel.Controls.Add(Me.PictureBox1)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelAlternate
        Me.KryptonPanel.Size = New System.Drawing.Size(472, 465)
        Me.KryptonPanel.TabIndex = 0
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(66, 95)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(123, 20)
        Me.KryptonLabel5.TabIndex = 135
        Me.KryptonLabel5.Values.Text = "Separator character :"
        '
        'txtSEPvar
        '
        Me.txtSEPvar.Location = New System.Drawing.Point(214, 95)
        Me.txtSEPvar.Name = "txtSEPvar"
        Me.txtSEPvar.Size = New System.Drawing.Size(215, 20)
        Me.txtSEPvar.TabIndex = 5
        Me.txtSEPvar.Text = ";"
        '
        'chkSave2Handle
        '
        Me.chkSave2Handle.Location = New System.Drawing.Point(34, 323)
        Me.chkSave2Handle.Name = "chkSave2Handle"
        Me.chkSave2Handle.Size = New System.Drawing.Size(60, 20)
        Me.chkSave2Handle.TabIndex = 10
        Me.chkSave2Handle.Values.Text = "Enable"
        '
        'picSEPvar
        '
        Me.picSEPvar.BackColor = System.Drawing.Color.Transparent
        Me.picSEPvar.Image = My.Resources.Resources.pin_blue
        Me.picSEPvar.Location = New System.Drawing.Point(192, 97)
        Me.picSEPvar.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSEPvar.Name = "picSEPvar"
        Me.picSEPvar.Size = New System.Drawing.Size(16, 16)
        Me.picSEPvar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSEPvar.TabIndex = 134
        Me.picSEPvar.TabStop = False
        '
        'chkSave2File
        '
        Me.chkSave2File.Location = New System.Drawing.Point(34, 227)
        Me.chkSave2File.Name = "chkSave2File"
        Me.chkSave2File.Size = New System.Drawing.Size(60, 20)
        Me.chkSave2File.TabIndex = 6
        Me.chkSave2File.Values.Text = "Enable"
        '
        'navSaveHandle
        '
        Me.navSaveHandle.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navSaveHandle.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navSaveHandle.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navSaveHandle.Enabled = False
        Me.navSaveHandle.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.GroupGroupBox
        Me.navSaveHandle.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.navSaveHandle.Header.HeaderVisibleSecondary = False
        Me.navSaveHandle.Location = New System.Drawing.Point(32, 322)
        Me.navSaveHandle.Name = "navSaveHandle"
        Me.navSaveHandle.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.HeaderGroup
        Me.navSaveHandle.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage2})
        Me.navSaveHandle.SelectedIndex = 0
        Me.navSaveHandle.Size = New System.Drawing.Size(397, 90)
        Me.navSaveHandle.StateCommon.HeaderGroup.HeaderPrimary.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.navSaveHandle.TabIndex = 139
        Me.navSaveHandle.Text = "KryptonNavigator1"
        '
        'KryptonPage2
        '
        Me.KryptonPage2.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage2.Controls.Add(Me.KryptonLabel4)
        Me.KryptonPage2.Controls.Add(Me.txtRecordsetName)
        Me.KryptonPage2.Controls.Add(Me.picRecordsetName)
        Me.KryptonPage2.Flags = 65535
        Me.KryptonPage2.LastVisibleSet = True
        Me.KryptonPage2.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage2.Name = "KryptonPage2"
        Me.KryptonPage2.Size = New System.Drawing.Size(393, 66)
        Me.KryptonPage2.Text = "KryptonPage2"
        Me.KryptonPage2.TextTitle = "Save Output to Recordset"
        Me.KryptonPage2.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage2.UniqueName = "BEB20855427D4A33BEB20855427D4A33"
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(28, 11)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(107, 20)
        Me.KryptonLabel4.TabIndex = 135
        Me.KryptonLabel4.Values.Text = "Recordset Name :"
        '
        'txtRecordsetName
        '
        Me.txtRecordsetName.Location = New System.Drawing.Point(33, 33)
        Me.txtRecordsetName.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtRecordsetName.Name = "txtRecordsetName"
        Me.txtRecordsetName.Size = New System.Drawing.Size(345, 20)
        Me.txtRecordsetName.TabIndex = 11
        '
        'picRecordsetName
        '
        Me.picRecordsetName.BackColor = System.Drawing.Color.Transparent
        Me.picRecordsetName.Image = My.Resources.Resources.pin_blue
        Me.picRecordsetName.Location = New System.Drawing.Point(11, 35)
        Me.picRecordsetName.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picRecordsetName.Name = "picRecordsetName"
        Me.picRecordsetName.Size = New System.Drawing.Size(16, 16)
        Me.picRecordsetName.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRecordsetName.TabIndex = 134
        Me.picRecordsetName.TabStop = False
        '
        'navSaveFile
        '
        Me.navSaveFile.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navSaveFile.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navSaveFile.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navSaveFile.Enabled = False
        Me.navSaveFile.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.GroupGroupBox
        Me.navSaveFile.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.navSaveFile.Header.HeaderVisibleSecondary = False
        Me.navSaveFile.Location = New System.Drawing.Point(32, 226)
        Me.navSaveFile.Name = "navSaveFile"
        Me.navSaveFile.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.HeaderGroup
        Me.navSaveFile.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage1})
        Me.navSaveFile.SelectedIndex = 0
        Me.navSaveFile.Size = New System.Drawing.Size(397, 90)
        Me.navSaveFile.StateCommon.HeaderGroup.HeaderPrimary.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.navSaveFile.TabIndex = 138
        Me.navSaveFile.Text = "KryptonNavigator1"
        '
        'KryptonPage1
        '
        Me.KryptonPage1.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage1.Controls.Add(Me.cmdBrowseOutput)
        Me.KryptonPage1.Controls.Add(Me.KryptonLabel3)
        Me.KryptonPage1.Controls.Add(Me.txtOutputFile)
        Me.KryptonPage1.Controls.Add(Me.picOutputFile)
        Me.KryptonPage1.Flags = 65535
        Me.KryptonPage1.LastVisibleSet = True
        Me.KryptonPage1.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage1.Name = "KryptonPage1"
        Me.KryptonPage1.Size = New System.Drawing.Size(393, 66)
        Me.KryptonPage1.Text = "KryptonPage1"
        Me.KryptonPage1.TextTitle = "Save Output to File"
        Me.KryptonPage1.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage1.UniqueName = "BEB20855427D4A33BEB20855427D4A33"
        '
        'cmdBrowseOutput
        '
        Me.cmdBrowseOutput.AutoSize = True
        Me.cmdBrowseOutput.Location = New System.Drawing.Point(353, 31)
        Me.cmdBrowseOutput.Name = "cmdBrowseOutput"
        Me.cmdBrowseOutput.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseOutput.TabIndex = 8
        Me.cmdBrowseOutput.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseOutput.Values.Text = ""
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(28, 13)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(75, 20)
        Me.KryptonLabel3.TabIndex = 135
        Me.KryptonLabel3.Values.Text = "Output file :"
        '
        'txtOutputFile
        '
        Me.txtOutputFile.Location = New System.Drawing.Point(33, 35)
        Me.txtOutputFile.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtOutputFile.Name = "txtOutputFile"
        Me.txtOutputFile.Size = New System.Drawing.Size(314, 20)
        Me.txtOutputFile.TabIndex = 7
        '
        'picOutputFile
        '
        Me.picOutputFile.BackColor = System.Drawing.Color.Transparent
        Me.picOutputFile.Image = My.Resources.Resources.pin_blue
        Me.picOutputFile.Location = New System.Drawing.Point(11, 37)
        Me.picOutputFile.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picOutputFile.Name = "picOutputFile"
        Me.picOutputFile.Size = New System.Drawing.Size(16, 16)
        Me.picOutputFile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picOutputFile.TabIndex = 134
        Me.picOutputFile.TabStop = False
        '
        'chkSave2Var
        '
        Me.chkSave2Var.Location = New System.Drawing.Point(34, 131)
        Me.chkSave2Var.Name = "chkSave2Var"
        Me.chkSave2Var.Size = New System.Drawing.Size(60, 20)
        Me.chkSave2Var.TabIndex = 3
        Me.chkSave2Var.Values.Text = "Enable"
        '
        'navSaveVar
        '
        Me.navSaveVar.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navSaveVar.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navSaveVar.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navSaveVar.Enabled = False
        Me.navSaveVar.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.GroupGroupBox
        Me.navSaveVar.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.navSaveVar.Header.HeaderVisibleSecondary = False
        Me.navSaveVar.Location = New System.Drawing.Point(32, 130)
        Me.navSaveVar.Name = "navSaveVar"
        Me.navSaveVar.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.HeaderGroup
        Me.navSaveVar.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage5})
        Me.navSaveVar.SelectedIndex = 0
        Me.navSaveVar.Size = New System.Drawing.Size(397, 90)
        Me.navSaveVar.StateCommon.HeaderGroup.HeaderPrimary.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.navSaveVar.TabIndex = 136
        Me.navSaveVar.Text = "KryptonNavigator1"
        '
        'KryptonPage5
        '
        Me.KryptonPage5.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage5.Controls.Add(Me.cmbVarName)
        Me.KryptonPage5.Controls.Add(Me.KryptonLabel12)
        Me.KryptonPage5.Flags = 65535
        Me.KryptonPage5.LastVisibleSet = True
        Me.KryptonPage5.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage5.Name = "KryptonPage5"
        Me.KryptonPage5.Size = New System.Drawing.Size(393, 66)
        Me.KryptonPage5.Text = "KryptonPage5"
        Me.KryptonPage5.TextTitle = "Save Output to Variable"
        Me.KryptonPage5.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage5.UniqueName = "BEB20855427D4A33BEB20855427D4A33"
        '
        'cmbVarName
        '
        Me.cmbVarName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVarName.DropDownWidth = 299
        Me.cmbVarName.Location = New System.Drawing.Point(13, 34)
        Me.cmbVarName.Margin = New System.Windows.Forms.Padding(10, 3, 15, 3)
        Me.cmbVarName.Name = "cmbVarName"
        Me.cmbVarName.Size = New System.Drawing.Size(365, 21)
        Me.cmbVarName.TabIndex = 4
        '
        'KryptonLabel12
        '
        Me.KryptonLabel12.Location = New System.Drawing.Point(11, 12)
        Me.KryptonLabel12.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel12.Name = "KryptonLabel12"
        Me.KryptonLabel12.Size = New System.Drawing.Size(97, 20)
        Me.KryptonLabel12.TabIndex = 122
        Me.KryptonLabel12.Values.Text = "Variable Name :"
        '
        'cmbOption
        '
        Me.cmbOption.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOption.DropDownWidth = 176
        Me.cmbOption.Items.AddRange(New Object() {"Type-4", "Type-4 Alternative DIM"})
        Me.cmbOption.Location = New System.Drawing.Point(214, 68)
        Me.cmbOption.Name = "cmbOption"
        Me.cmbOption.Size = New System.Drawing.Size(215, 21)
        Me.cmbOption.TabIndex = 2
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(156, 69)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(55, 20)
        Me.KryptonLabel2.TabIndex = 134
        Me.KryptonLabel2.Values.Text = "Option :"
        '
        'cmdBrowseXML
        '
        Me.cmdBrowseXML.AutoSize = True
        Me.cmdBrowseXML.Location = New System.Drawing.Point(435, 30)
        Me.cmdBrowseXML.Name = "cmdBrowseXML"
        Me.cmdBrowseXML.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseXML.TabIndex = 1
        Me.cmdBrowseXML.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseXML.Values.Text = ""
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(27, 12)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(52, 20)
        Me.KryptonLabel1.TabIndex = 132
        Me.KryptonLabel1.Values.Text = "SIE file :"
        '
        'txtSIEfile
        '
        Me.txtSIEfile.Location = New System.Drawing.Point(32, 34)
        Me.txtSIEfile.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtSIEfile.Name = "txtSIEfile"
        Me.txtSIEfile.Size = New System.Drawing.Size(397, 20)
        Me.txtSIEfile.TabIndex = 0
        '
        'picSIEfile
        '
        Me.picSIEfile.BackColor = System.Drawing.Color.Transparent
        Me.picSIEfile.Image = My.Resources.Resources.pin_blue
        Me.picSIEfile.Location = New System.Drawing.Point(10, 36)
        Me.picSIEfile.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSIEfile.Name = "picSIEfile"
        Me.picSIEfile.Size = New System.Drawing.Size(16, 16)
        Me.picSIEfile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSIEfile.TabIndex = 131
        Me.picSIEfile.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.is_SIEimport
        Me.PictureBox1.Location = New System.Drawing.Point(48, 421)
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
        Me.cmdCancel.Location = New System.Drawing.Point(349, 428)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 13
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(48, 428)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(294, 25)
        Me.cmdOk.TabIndex = 12
        Me.cmdOk.Values.Text = "&Ok"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = My.Resources.Resources.il_SIEimport
        Me.picIcon.Location = New System.Drawing.Point(12, 421)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 127
        Me.picIcon.TabStop = False
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandSIEimport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(472, 465)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandSIEimport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SIE-import Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.picSEPvar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.navSaveHandle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navSaveHandle.ResumeLayout(False)
        CType(Me.KryptonPage2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage2.ResumeLayout(False)
        Me.KryptonPage2.PerformLayout()
        CType(Me.picRecordsetName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.navSaveFile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navSaveFile.ResumeLayout(False)
        CType(Me.KryptonPage1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage1.ResumeLayout(False)
        Me.KryptonPage1.PerformLayout()
        CType(Me.picOutputFile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.navSaveVar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navSaveVar.ResumeLayout(False)
        CType(Me.KryptonPage5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage5.ResumeLayout(False)
        Me.KryptonPage5.PerformLayout()
        CType(Me.cmbVarName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbOption, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSIEfile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Public Sub New()

        ' Denna anrop krävs av Windows Forms-designern.
        InitializeComponent()

        ' Lägg till eventuell initialiseringskod efter anrop av InitializeComponent().

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents cmdBrowseXML As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtSIEfile As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picSIEfile As PictureBox
    Friend WithEvents cmbOption As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents navSaveVar As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage5 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents chkSave2Var As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents navSaveHandle As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage2 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents navSaveFile As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage1 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents cmbVarName As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel12 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents chkSave2Handle As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkSave2File As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents cmdBrowseOutput As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtOutputFile As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picOutputFile As PictureBox
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtRecordsetName As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picRecordsetName As PictureBox
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtSEPvar As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picSEPvar As PictureBox
End Class
