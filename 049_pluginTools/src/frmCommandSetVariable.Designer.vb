<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandSetVariable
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
        Me.cmdZoom4 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdZoom3 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdZoom2 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdZoom1 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdBrowse4 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdBrowse3 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.cmdBrowse2 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdBrowse1 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdReloadVariables = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel11 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.navMain = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.navPage1 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.picVar1 = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbVarName1 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbFunction1 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.navPage2 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.picVar2 = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbVarName2 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbFunction2 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.navPage3 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.picVar3 = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbVarName3 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbFunction3 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.navPage4 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.picVar4 = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbVarName4 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel8 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbFunction4 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.navPage5 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.picVar5 = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel9 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbVarName5 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel10 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbFunction5 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.cmdTest = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.chkDisableVerboseLog = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.picDataA4 = New System.Windows.Forms.PictureBox()
        Me.cmdClear = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.txtDataA4 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.lblA1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblA4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtDataA1 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picDataA3 = New System.Windows.Forms.PictureBox()
        Me.picDataA1 = New System.Windows.Forms.PictureBox()
        Me.txtDataA3 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.lblA2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblA3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtDataA2 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picDataA2 = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.navMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navMain.SuspendLayout()
        CType(Me.navPage1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navPage1.SuspendLayout()
        CType(Me.picVar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbVarName1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbFunction1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.navPage2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navPage2.SuspendLayout()
        CType(Me.picVar2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbVarName2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbFunction2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.navPage3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navPage3.SuspendLayout()
        CType(Me.picVar3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbVarName3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbFunction3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.navPage4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navPage4.SuspendLayout()
        CType(Me.picVar4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbVarName4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbFunction4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.navPage5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navPage5.SuspendLayout()
        CType(Me.picVar5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbVarName5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbFunction5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDataA4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDataA3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDataA1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDataA2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.cmdZoom4)
        Me.KryptonPanel.Controls.Add(Me.cmdZoom3)
        Me.KryptonPanel.Controls.Add(Me.cmdZoom2)
        Me.KryptonPanel.Controls.Add(Me.cmdZoom1)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowse4)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowse3)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowse2)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowse1)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.cmdReloadVariables)
        Me.KryptonPanel.Controls.Add(Me.PictureBox1)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel11)
        Me.KryptonPanel.Controls.Add(Me.navMain)
        Me.KryptonPanel.Controls.Add(Me.cmdTest)
        Me.KryptonPanel.Controls.Add(Me.chkDisableVerboseLog)
        Me.KryptonPanel.Controls.Add(Me.picDataA4)
        Me.KryptonPanel.Controls.Add(Me.cmdClear)
        Me.KryptonPanel.Controls.Add(Me.txtDataA4)
        Me.KryptonPanel.Controls.Add(Me.lblA1)
        Me.KryptonPanel.Controls.Add(Me.lblA4)
        Me.KryptonPanel.Controls.Add(Me.txtDataA1)
        Me.KryptonPanel.Controls.Add(Me.picDataA3)
        Me.KryptonPanel.Controls.Add(Me.picDataA1)
        Me.KryptonPanel.Controls.Add(Me.txtDataA3)
        Me.KryptonPanel.Controls.Add(Me.lblA2)
        Me.KryptonPanel.Controls.Add(Me.lblA3)
        Me.KryptonPanel.Controls.Add(Me.txtDataA2)
        Me.KryptonPanel.Controls.Add(Me.picDataA2)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.KryptonPanel.Size = New System.Drawing.Size(431, 503)
        Me.KryptonPanel.TabIndex = 0
        '
        'cmdZoom4
        '
        Me.cmdZoom4.AutoSize = True
        Me.cmdZoom4.Location = New System.Drawing.Point(394, 344)
        Me.cmdZoom4.Name = "cmdZoom4"
        Me.cmdZoom4.Size = New System.Drawing.Size(25, 24)
        Me.cmdZoom4.TabIndex = 140
        Me.ToolTip1.SetToolTip(Me.cmdZoom4, "edit in larger window")
        Me.cmdZoom4.Values.Image = My.Resources.Resources.document_zoom_in
        Me.cmdZoom4.Values.Text = ""
        '
        'cmdZoom3
        '
        Me.cmdZoom3.AutoSize = True
        Me.cmdZoom3.Location = New System.Drawing.Point(394, 300)
        Me.cmdZoom3.Name = "cmdZoom3"
        Me.cmdZoom3.Size = New System.Drawing.Size(25, 24)
        Me.cmdZoom3.TabIndex = 137
        Me.ToolTip1.SetToolTip(Me.cmdZoom3, "edit in larger window")
        Me.cmdZoom3.Values.Image = My.Resources.Resources.document_zoom_in
        Me.cmdZoom3.Values.Text = ""
        '
        'cmdZoom2
        '
        Me.cmdZoom2.AutoSize = True
        Me.cmdZoom2.Location = New System.Drawing.Point(394, 256)
        Me.cmdZoom2.Name = "cmdZoom2"
        Me.cmdZoom2.Size = New System.Drawing.Size(25, 24)
        Me.cmdZoom2.TabIndex = 134
        Me.ToolTip1.SetToolTip(Me.cmdZoom2, "edit in larger window")
        Me.cmdZoom2.Values.Image = My.Resources.Resources.document_zoom_in
        Me.cmdZoom2.Values.Text = ""
        '
        'cmdZoom1
        '
        Me.cmdZoom1.AutoSize = True
        Me.cmdZoom1.Location = New System.Drawing.Point(394, 212)
        Me.cmdZoom1.Name = "cmdZoom1"
        Me.cmdZoom1.Size = New System.Drawing.Size(25, 24)
        Me.cmdZoom1.TabIndex = 131
        Me.ToolTip1.SetToolTip(Me.cmdZoom1, "edit in larger window")
        Me.cmdZoom1.Values.Image = My.Resources.Resources.document_zoom_in
        Me.cmdZoom1.Values.Text = ""
        '
        'cmdBrowse4
        '
        Me.cmdBrowse4.AutoSize = True
        Me.cmdBrowse4.Location = New System.Drawing.Point(363, 344)
        Me.cmdBrowse4.Name = "cmdBrowse4"
        Me.cmdBrowse4.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowse4.TabIndex = 139
        Me.ToolTip1.SetToolTip(Me.cmdBrowse4, "<click> to browse file, <shift><click> to browse folder")
        Me.cmdBrowse4.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowse4.Values.Text = ""
        '
        'cmdBrowse3
        '
        Me.cmdBrowse3.AutoSize = True
        Me.cmdBrowse3.Location = New System.Drawing.Point(363, 300)
        Me.cmdBrowse3.Name = "cmdBrowse3"
        Me.cmdBrowse3.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowse3.TabIndex = 136
        Me.ToolTip1.SetToolTip(Me.cmdBrowse3, "<click> to browse file, <shift><click> to browse folder")
        Me.cmdBrowse3.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowse3.Values.Text = ""
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = My.Resources.Resources.il_SetVariable
        Me.picIcon.Location = New System.Drawing.Point(10, 459)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 111
        Me.picIcon.TabStop = False
        '
        'cmdBrowse2
        '
        Me.cmdBrowse2.AutoSize = True
        Me.cmdBrowse2.Location = New System.Drawing.Point(363, 256)
        Me.cmdBrowse2.Name = "cmdBrowse2"
        Me.cmdBrowse2.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowse2.TabIndex = 133
        Me.ToolTip1.SetToolTip(Me.cmdBrowse2, "<click> to browse file, <shift><click> to browse folder")
        Me.cmdBrowse2.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowse2.Values.Text = ""
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(48, 466)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(254, 25)
        Me.cmdOk.TabIndex = 112
        Me.cmdOk.Values.Text = "&Ok"
        '
        'cmdBrowse1
        '
        Me.cmdBrowse1.AutoSize = True
        Me.cmdBrowse1.Location = New System.Drawing.Point(363, 212)
        Me.cmdBrowse1.Name = "cmdBrowse1"
        Me.cmdBrowse1.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowse1.TabIndex = 130
        Me.ToolTip1.SetToolTip(Me.cmdBrowse1, "<click> to browse file, <shift><click> to browse folder")
        Me.cmdBrowse1.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowse1.Values.Text = ""
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(308, 466)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 113
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmdReloadVariables
        '
        Me.cmdReloadVariables.Location = New System.Drawing.Point(316, 149)
        Me.cmdReloadVariables.Name = "cmdReloadVariables"
        Me.cmdReloadVariables.Size = New System.Drawing.Size(24, 25)
        Me.cmdReloadVariables.TabIndex = 132
        Me.ToolTip1.SetToolTip(Me.cmdReloadVariables, "refresh variables")
        Me.cmdReloadVariables.Values.Image = My.Resources.Resources.refresh
        Me.cmdReloadVariables.Values.Text = ""
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.is_SetVariable
        Me.PictureBox1.Location = New System.Drawing.Point(48, 459)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 114
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'KryptonLabel11
        '
        Me.KryptonLabel11.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.SuperTip
        Me.KryptonLabel11.Location = New System.Drawing.Point(21, 380)
        Me.KryptonLabel11.Name = "KryptonLabel11"
        Me.KryptonLabel11.Size = New System.Drawing.Size(391, 74)
        Me.KryptonLabel11.TabIndex = 141
        Me.KryptonLabel11.Values.Text = "NOTE: variables are set in the order ""Variable1"" first, ""Variable2""" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "second etc." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "The updated value" & _
    " of a variable set in ""Variable-n"" is inherited by" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the next one (""Variable-n+1"" etc.)"
        '
        'navMain
        '
        Me.navMain.AllowPageReorder = False
        Me.navMain.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navMain.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navMain.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navMain.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.ButtonCluster
        Me.navMain.Location = New System.Drawing.Point(5, 4)
        Me.navMain.Name = "navMain"
        Me.navMain.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.BarRibbonTabGroup
        Me.navMain.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.navPage1, Me.navPage2, Me.navPage3, Me.navPage4, Me.navPage5})
        Me.navMain.SelectedIndex = 0
        Me.navMain.Size = New System.Drawing.Size(421, 140)
        Me.navMain.TabIndex = 116
        Me.navMain.Text = "KryptonNavigator1"
        '
        'navPage1
        '
        Me.navPage1.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.navPage1.Controls.Add(Me.picVar1)
        Me.navPage1.Controls.Add(Me.KryptonLabel2)
        Me.navPage1.Controls.Add(Me.cmbVarName1)
        Me.navPage1.Controls.Add(Me.KryptonLabel1)
        Me.navPage1.Controls.Add(Me.cmbFunction1)
        Me.navPage1.Flags = 65535
        Me.navPage1.LastVisibleSet = True
        Me.navPage1.MinimumSize = New System.Drawing.Size(50, 50)
        Me.navPage1.Name = "navPage1"
        Me.navPage1.Size = New System.Drawing.Size(417, 109)
        Me.navPage1.Text = "Variable1"
        Me.navPage1.ToolTipTitle = "Page ToolTip"
        Me.navPage1.UniqueName = "D8956E1094DF4587D8956E1094DF4587"
        '
        'picVar1
        '
        Me.picVar1.BackColor = System.Drawing.Color.Transparent
        Me.picVar1.Image = My.Resources.Resources.pin_green
        Me.picVar1.Location = New System.Drawing.Point(9, 35)
        Me.picVar1.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picVar1.Name = "picVar1"
        Me.picVar1.Size = New System.Drawing.Size(16, 16)
        Me.picVar1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picVar1.TabIndex = 131
        Me.picVar1.TabStop = False
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(28, 55)
        Me.KryptonLabel2.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(64, 20)
        Me.KryptonLabel2.TabIndex = 118
        Me.KryptonLabel2.Values.Text = "Function :"
        '
        'cmbVarName1
        '
        Me.cmbVarName1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVarName1.DropDownWidth = 299
        Me.cmbVarName1.Location = New System.Drawing.Point(32, 32)
        Me.cmbVarName1.Margin = New System.Windows.Forms.Padding(10, 3, 15, 3)
        Me.cmbVarName1.Name = "cmbVarName1"
        Me.cmbVarName1.Size = New System.Drawing.Size(370, 21)
        Me.cmbVarName1.TabIndex = 117
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(30, 10)
        Me.KryptonLabel1.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(97, 20)
        Me.KryptonLabel1.TabIndex = 116
        Me.KryptonLabel1.Values.Text = "Variable Name :"
        '
        'cmbFunction1
        '
        Me.cmbFunction1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFunction1.DropDownWidth = 299
        Me.cmbFunction1.Items.AddRange(New Object() {"Add", "AwsGlacierJobStatus", "CheckDigit", "ConvertUnixDateTime", "CreateHash", "CreateSha1Hash", "CreateSha256Hash", "CreateSha384Hash", "CreateSha512Hash", "DateAdd", "DateTimeDiff", "DateTimeFormat", "DaysInMonth", "DecryptAesPassword", "DirectoryGetCreationTime", "DirectoryGetLastAccessTime", "DirectoryGetLastWriteTime", "Divide", "ExtractStringFromFile", "FileGetCreationTime", "FileGetLastAccessTime", "FileGetLastWriteTime", "FindString", "GetComputerName", "GetCpuLoad", "GetDefaultPrinter", "GetDirectoryNameFromPath", "GetDirectoryNumFiles", "GetDriveFormat", "GetDriveFreeSpace", "GetDriveTotalSpace", "GetDriveType", "GetDriveUsedSpace", "GetEncoding", "GetEnvironVariable", "GetExcelSheetCellValue", "GetFileContent", "GetFileLine", "GetFileNameFromPath", "GetFileSize", "GetFileTotalLines", "GetHttpWebRequestStatusCode", "GetHttpWebRequestStatusDescription", "GetImageResolutionX", "GetImageResolutionY", "GetImageSizeX", "GetImageSizeY", "GetPDFPageCount", "GetPhysicalMemoryAvailable", "GetPhysicalMemoryTotal", "GetPSInfo", "GetSystemDecimalSign", "GetTempDirectory", "GetUptimeMinutes", "GetUserName", "GetVirtualMemoryAvailable", "GetVirtualMemoryTotal", "GetXPathCount", "GetXPathData", "InitVariable", "Int", "LastDayInMonth", "LowerCase", "Multiply", "PadLeft", "PadRight", "RandomGUID", "RandomKey", "RegExpReplace", "RegExpReplaceGroup", "RegExpTest", "ReplaceChar", "ReplaceSpace", "ReplaceString", "SetExcelSheetCellValue", "StringLength", "StripChar", "SubString", "Subtract", "TrialKeyExp", "TrimString", "UpperCase"})
        Me.cmbFunction1.Location = New System.Drawing.Point(32, 77)
        Me.cmbFunction1.Name = "cmbFunction1"
        Me.cmbFunction1.Size = New System.Drawing.Size(370, 21)
        Me.cmbFunction1.Sorted = True
        Me.cmbFunction1.TabIndex = 119
        '
        'navPage2
        '
        Me.navPage2.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.navPage2.Controls.Add(Me.picVar2)
        Me.navPage2.Controls.Add(Me.KryptonLabel3)
        Me.navPage2.Controls.Add(Me.cmbVarName2)
        Me.navPage2.Controls.Add(Me.KryptonLabel4)
        Me.navPage2.Controls.Add(Me.cmbFunction2)
        Me.navPage2.Flags = 65535
        Me.navPage2.LastVisibleSet = True
        Me.navPage2.MinimumSize = New System.Drawing.Size(50, 50)
        Me.navPage2.Name = "navPage2"
        Me.navPage2.Size = New System.Drawing.Size(417, 109)
        Me.navPage2.Text = "Variable2"
        Me.navPage2.ToolTipTitle = "Page ToolTip"
        Me.navPage2.UniqueName = "E718C3726A7A4D99E718C3726A7A4D99"
        '
        'picVar2
        '
        Me.picVar2.BackColor = System.Drawing.Color.Transparent
        Me.picVar2.Image = My.Resources.Resources.pin_green
        Me.picVar2.Location = New System.Drawing.Point(9, 35)
        Me.picVar2.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picVar2.Name = "picVar2"
        Me.picVar2.Size = New System.Drawing.Size(16, 16)
        Me.picVar2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picVar2.TabIndex = 132
        Me.picVar2.TabStop = False
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(28, 55)
        Me.KryptonLabel3.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(64, 20)
        Me.KryptonLabel3.TabIndex = 118
        Me.KryptonLabel3.Values.Text = "Function :"
        '
        'cmbVarName2
        '
        Me.cmbVarName2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVarName2.DropDownWidth = 299
        Me.cmbVarName2.Location = New System.Drawing.Point(32, 32)
        Me.cmbVarName2.Margin = New System.Windows.Forms.Padding(10, 3, 15, 3)
        Me.cmbVarName2.Name = "cmbVarName2"
        Me.cmbVarName2.Size = New System.Drawing.Size(370, 21)
        Me.cmbVarName2.TabIndex = 117
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(30, 10)
        Me.KryptonLabel4.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(97, 20)
        Me.KryptonLabel4.TabIndex = 116
        Me.KryptonLabel4.Values.Text = "Variable Name :"
        '
        'cmbFunction2
        '
        Me.cmbFunction2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFunction2.DropDownWidth = 299
        Me.cmbFunction2.Items.AddRange(New Object() {"Add", "AwsGlacierJobStatus", "CheckDigit", "ConvertUnixDateTime", "CreateHash", "CreateSha1Hash", "CreateSha256Hash", "CreateSha384Hash", "CreateSha512Hash", "DateAdd", "DateTimeDiff", "DateTimeFormat", "DaysInMonth", "DecryptAesPassword", "DirectoryGetCreationTime", "DirectoryGetLastAccessTime", "DirectoryGetLastWriteTime", "Divide", "ExtractStringFromFile", "FileGetCreationTime", "FileGetLastAccessTime", "FileGetLastWriteTime", "FindString", "GetComputerName", "GetCpuLoad", "GetDefaultPrinter", "GetDirectoryNameFromPath", "GetDirectoryNumFiles", "GetDriveFormat", "GetDriveFreeSpace", "GetDriveTotalSpace", "GetDriveType", "GetDriveUsedSpace", "GetEncoding", "GetEnvironVariable", "GetExcelSheetCellValue", "GetFileContent", "GetFileLine", "GetFileNameFromPath", "GetFileSize", "GetFileTotalLines", "GetHttpWebRequestStatusCode", "GetHttpWebRequestStatusDescription", "GetImageResolutionX", "GetImageResolutionY", "GetImageSizeX", "GetImageSizeY", "GetPDFPageCount", "GetPhysicalMemoryAvailable", "GetPhysicalMemoryTotal", "GetPSInfo", "GetSystemDecimalSign", "GetTempDirectory", "GetUptimeMinutes", "GetUserName", "GetVirtualMemoryAvailable", "GetVirtualMemoryTotal", "GetXPathCount", "GetXPathData", "InitVariable", "Int", "LastDayInMonth", "LowerCase", "Multiply", "PadLeft", "PadRight", "RandomGUID", "RandomKey", "RegExpReplace", "RegExpReplaceGroup", "RegExpTest", "ReplaceChar", "ReplaceSpace", "ReplaceString", "SetExcelSheetCellValue", "StringLength", "StripChar", "SubString", "Subtract", "TrialKeyExp", "TrimString", "UpperCase"})
        Me.cmbFunction2.Location = New System.Drawing.Point(32, 77)
        Me.cmbFunction2.Name = "cmbFunction2"
        Me.cmbFunction2.Size = New System.Drawing.Size(370, 21)
        Me.cmbFunction2.Sorted = True
        Me.cmbFunction2.TabIndex = 119
        '
        'navPage3
        '
        Me.navPage3.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.navPage3.Controls.Add(Me.picVar3)
        Me.navPage3.Controls.Add(Me.KryptonLabel5)
        Me.navPage3.Controls.Add(Me.cmbVarName3)
        Me.navPage3.Controls.Add(Me.KryptonLabel6)
        Me.navPage3.Controls.Add(Me.cmbFunction3)
        Me.navPage3.Flags = 65535
        Me.navPage3.LastVisibleSet = True
        Me.navPage3.MinimumSize = New System.Drawing.Size(50, 50)
        Me.navPage3.Name = "navPage3"
        Me.navPage3.Size = New System.Drawing.Size(417, 109)
        Me.navPage3.Text = "Variable3"
        Me.navPage3.ToolTipTitle = "Page ToolTip"
        Me.navPage3.UniqueName = "C044C5FC17A04540C044C5FC17A04540"
        '
        'picVar3
        '
        Me.picVar3.BackColor = System.Drawing.Color.Transparent
        Me.picVar3.Image = My.Resources.Resources.pin_green
        Me.picVar3.Location = New System.Drawing.Point(9, 35)
        Me.picVar3.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picVar3.Name = "picVar3"
        Me.picVar3.Size = New System.Drawing.Size(16, 16)
        Me.picVar3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picVar3.TabIndex = 132
        Me.picVar3.TabStop = False
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(28, 55)
        Me.KryptonLabel5.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(64, 20)
        Me.KryptonLabel5.TabIndex = 118
        Me.KryptonLabel5.Values.Text = "Function :"
        '
        'cmbVarName3
        '
        Me.cmbVarName3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVarName3.DropDownWidth = 299
        Me.cmbVarName3.Location = New System.Drawing.Point(32, 32)
        Me.cmbVarName3.Margin = New System.Windows.Forms.Padding(10, 3, 15, 3)
        Me.cmbVarName3.Name = "cmbVarName3"
        Me.cmbVarName3.Size = New System.Drawing.Size(370, 21)
        Me.cmbVarName3.TabIndex = 117
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.Location = New System.Drawing.Point(30, 10)
        Me.KryptonLabel6.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(97, 20)
        Me.KryptonLabel6.TabIndex = 116
        Me.KryptonLabel6.Values.Text = "Variable Name :"
        '
        'cmbFunction3
        '
        Me.cmbFunction3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFunction3.DropDownWidth = 299
        Me.cmbFunction3.Items.AddRange(New Object() {"Add", "AwsGlacierJobStatus", "CheckDigit", "ConvertUnixDateTime", "CreateHash", "CreateSha1Hash", "CreateSha256Hash", "CreateSha384Hash", "CreateSha512Hash", "DateAdd", "DateTimeDiff", "DateTimeFormat", "DaysInMonth", "DecryptAesPassword", "DirectoryGetCreationTime", "DirectoryGetLastAccessTime", "DirectoryGetLastWriteTime", "Divide", "ExtractStringFromFile", "FileGetCreationTime", "FileGetLastAccessTime", "FileGetLastWriteTime", "FindString", "GetComputerName", "GetCpuLoad", "GetDefaultPrinter", "GetDirectoryNameFromPath", "GetDirectoryNumFiles", "GetDriveFormat", "GetDriveFreeSpace", "GetDriveTotalSpace", "GetDriveType", "GetDriveUsedSpace", "GetEncoding", "GetEnvironVariable", "GetExcelSheetCellValue", "GetFileContent", "GetFileLine", "GetFileNameFromPath", "GetFileSize", "GetFileTotalLines", "GetHttpWebRequestStatusCode", "GetHttpWebRequestStatusDescription", "GetImageResolutionX", "GetImageResolutionY", "GetImageSizeX", "GetImageSizeY", "GetPDFPageCount", "GetPhysicalMemoryAvailable", "GetPhysicalMemoryTotal", "GetPSInfo", "GetSystemDecimalSign", "GetTempDirectory", "GetUptimeMinutes", "GetUserName", "GetVirtualMemoryAvailable", "GetVirtualMemoryTotal", "GetXPathCount", "GetXPathData", "InitVariable", "Int", "LastDayInMonth", "LowerCase", "Multiply", "PadLeft", "PadRight", "RandomGUID", "RandomKey", "RegExpReplace", "RegExpReplaceGroup", "RegExpTest", "ReplaceChar", "ReplaceSpace", "ReplaceString", "SetExcelSheetCellValue", "StringLength", "StripChar", "SubString", "Subtract", "TrialKeyExp", "TrimString", "UpperCase"})
        Me.cmbFunction3.Location = New System.Drawing.Point(32, 77)
        Me.cmbFunction3.Name = "cmbFunction3"
        Me.cmbFunction3.Size = New System.Drawing.Size(370, 21)
        Me.cmbFunction3.Sorted = True
        Me.cmbFunction3.TabIndex = 119
        '
        'navPage4
        '
        Me.navPage4.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.navPage4.Controls.Add(Me.picVar4)
        Me.navPage4.Controls.Add(Me.KryptonLabel7)
        Me.navPage4.Controls.Add(Me.cmbVarName4)
        Me.navPage4.Controls.Add(Me.KryptonLabel8)
        Me.navPage4.Controls.Add(Me.cmbFunction4)
        Me.navPage4.Flags = 65535
        Me.navPage4.LastVisibleSet = True
        Me.navPage4.MinimumSize = New System.Drawing.Size(50, 50)
        Me.navPage4.Name = "navPage4"
        Me.navPage4.Size = New System.Drawing.Size(417, 109)
        Me.navPage4.Text = "Variable4"
        Me.navPage4.ToolTipTitle = "Page ToolTip"
        Me.navPage4.UniqueName = "52C54D3F275D49EA52C54D3F275D49EA"
        '
        'picVar4
        '
        Me.picVar4.BackColor = System.Drawing.Color.Transparent
        Me.picVar4.Image = My.Resources.Resources.pin_green
        Me.picVar4.Location = New System.Drawing.Point(9, 35)
        Me.picVar4.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picVar4.Name = "picVar4"
        Me.picVar4.Size = New System.Drawing.Size(16, 16)
        Me.picVar4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picVar4.TabIndex = 132
        Me.picVar4.TabStop = False
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(28, 55)
        Me.KryptonLabel7.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(64, 20)
        Me.KryptonLabel7.TabIndex = 118
        Me.KryptonLabel7.Values.Text = "Function :"
        '
        'cmbVarName4
        '
        Me.cmbVarName4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVarName4.DropDownWidth = 299
        Me.cmbVarName4.Location = New System.Drawing.Point(32, 32)
        Me.cmbVarName4.Margin = New System.Windows.Forms.Padding(10, 3, 15, 3)
        Me.cmbVarName4.Name = "cmbVarName4"
        Me.cmbVarName4.Size = New System.Drawing.Size(370, 21)
        Me.cmbVarName4.TabIndex = 117
        '
        'KryptonLabel8
        '
        Me.KryptonLabel8.Location = New System.Drawing.Point(30, 10)
        Me.KryptonLabel8.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel8.Name = "KryptonLabel8"
        Me.KryptonLabel8.Size = New System.Drawing.Size(97, 20)
        Me.KryptonLabel8.TabIndex = 116
        Me.KryptonLabel8.Values.Text = "Variable Name :"
        '
        'cmbFunction4
        '
        Me.cmbFunction4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFunction4.DropDownWidth = 299
        Me.cmbFunction4.Items.AddRange(New Object() {"Add", "AwsGlacierJobStatus", "CheckDigit", "ConvertUnixDateTime", "CreateHash", "CreateSha1Hash", "CreateSha256Hash", "CreateSha384Hash", "CreateSha512Hash", "DateAdd", "DateTimeDiff", "DateTimeFormat", "DaysInMonth", "DecryptAesPassword", "DirectoryGetCreationTime", "DirectoryGetLastAccessTime", "DirectoryGetLastWriteTime", "Divide", "ExtractStringFromFile", "FileGetCreationTime", "FileGetLastAccessTime", "FileGetLastWriteTime", "FindString", "GetComputerName", "GetCpuLoad", "GetDefaultPrinter", "GetDirectoryNameFromPath", "GetDirectoryNumFiles", "GetDriveFormat", "GetDriveFreeSpace", "GetDriveTotalSpace", "GetDriveType", "GetDriveUsedSpace", "GetEncoding", "GetEnvironVariable", "GetExcelSheetCellValue", "GetFileContent", "GetFileLine", "GetFileNameFromPath", "GetFileSize", "GetFileTotalLines", "GetHttpWebRequestStatusCode", "GetHttpWebRequestStatusDescription", "GetImageResolutionX", "GetImageResolutionY", "GetImageSizeX", "GetImageSizeY", "GetPDFPageCount", "GetPhysicalMemoryAvailable", "GetPhysicalMemoryTotal", "GetPSInfo", "GetSystemDecimalSign", "GetTempDirectory", "GetUptimeMinutes", "GetUserName", "GetVirtualMemoryAvailable", "GetVirtualMemoryTotal", "GetXPathCount", "GetXPathData", "InitVariable", "Int", "LastDayInMonth", "LowerCase", "Multiply", "PadLeft", "PadRight", "RandomGUID", "RandomKey", "RegExpReplace", "RegExpReplaceGroup", "RegExpTest", "ReplaceChar", "ReplaceSpace", "ReplaceString", "SetExcelSheetCellValue", "StringLength", "StripChar", "SubString", "Subtract", "TrialKeyExp", "TrimString", "UpperCase"})
        Me.cmbFunction4.Location = New System.Drawing.Point(32, 77)
        Me.cmbFunction4.Name = "cmbFunction4"
        Me.cmbFunction4.Size = New System.Drawing.Size(370, 21)
        Me.cmbFunction4.Sorted = True
        Me.cmbFunction4.TabIndex = 119
        '
        'navPage5
        '
        Me.navPage5.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.navPage5.Controls.Add(Me.picVar5)
        Me.navPage5.Controls.Add(Me.KryptonLabel9)
        Me.navPage5.Controls.Add(Me.cmbVarName5)
        Me.navPage5.Controls.Add(Me.KryptonLabel10)
        Me.navPage5.Controls.Add(Me.cmbFunction5)
        Me.navPage5.Flags = 65535
        Me.navPage5.LastVisibleSet = True
        Me.navPage5.MinimumSize = New System.Drawing.Size(50, 50)
        Me.navPage5.Name = "navPage5"
        Me.navPage5.Size = New System.Drawing.Size(417, 109)
        Me.navPage5.Text = "Variable5"
        Me.navPage5.ToolTipTitle = "Page ToolTip"
        Me.navPage5.UniqueName = "4B99AED453264C764B99AED453264C76"
        '
        'picVar5
        '
        Me.picVar5.BackColor = System.Drawing.Color.Transparent
        Me.picVar5.Image = My.Resources.Resources.pin_green
        Me.picVar5.Location = New System.Drawing.Point(9, 35)
        Me.picVar5.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picVar5.Name = "picVar5"
        Me.picVar5.Size = New System.Drawing.Size(16, 16)
        Me.picVar5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picVar5.TabIndex = 132
        Me.picVar5.TabStop = False
        '
        'KryptonLabel9
        '
        Me.KryptonLabel9.Location = New System.Drawing.Point(28, 55)
        Me.KryptonLabel9.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel9.Name = "KryptonLabel9"
        Me.KryptonLabel9.Size = New System.Drawing.Size(64, 20)
        Me.KryptonLabel9.TabIndex = 118
        Me.KryptonLabel9.Values.Text = "Function :"
        '
        'cmbVarName5
        '
        Me.cmbVarName5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVarName5.DropDownWidth = 299
        Me.cmbVarName5.Location = New System.Drawing.Point(32, 32)
        Me.cmbVarName5.Margin = New System.Windows.Forms.Padding(10, 3, 15, 3)
        Me.cmbVarName5.Name = "cmbVarName5"
        Me.cmbVarName5.Size = New System.Drawing.Size(370, 21)
        Me.cmbVarName5.TabIndex = 117
        '
        'KryptonLabel10
        '
        Me.KryptonLabel10.Location = New System.Drawing.Point(30, 10)
        Me.KryptonLabel10.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel10.Name = "KryptonLabel10"
        Me.KryptonLabel10.Size = New System.Drawing.Size(97, 20)
        Me.KryptonLabel10.TabIndex = 116
        Me.KryptonLabel10.Values.Text = "Variable Name :"
        '
        'cmbFunction5
        '
        Me.cmbFunction5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFunction5.DropDownWidth = 299
        Me.cmbFunction5.Items.AddRange(New Object() {"Add", "AwsGlacierJobStatus", "CheckDigit", "ConvertUnixDateTime", "CreateHash", "CreateSha1Hash", "CreateSha256Hash", "CreateSha384Hash", "CreateSha512Hash", "DateAdd", "DateTimeDiff", "DateTimeFormat", "DaysInMonth", "DecryptAesPassword", "DirectoryGetCreationTime", "DirectoryGetLastAccessTime", "DirectoryGetLastWriteTime", "Divide", "ExtractStringFromFile", "FileGetCreationTime", "FileGetLastAccessTime", "FileGetLastWriteTime", "FindString", "GetComputerName", "GetCpuLoad", "GetDefaultPrinter", "GetDirectoryNameFromPath", "GetDirectoryNumFiles", "GetDriveFormat", "GetDriveFreeSpace", "GetDriveTotalSpace", "GetDriveType", "GetDriveUsedSpace", "GetEncoding", "GetEnvironVariable", "GetExcelSheetCellValue", "GetFileContent", "GetFileLine", "GetFileNameFromPath", "GetFileSize", "GetFileTotalLines", "GetHttpWebRequestStatusCode", "GetHttpWebRequestStatusDescription", "GetImageResolutionX", "GetImageResolutionY", "GetImageSizeX", "GetImageSizeY", "GetPDFPageCount", "GetPhysicalMemoryAvailable", "GetPhysicalMemoryTotal", "GetPSInfo", "GetSystemDecimalSign", "GetTempDirectory", "GetUptimeMinutes", "GetUserName", "GetVirtualMemoryAvailable", "GetVirtualMemoryTotal", "GetXPathCount", "GetXPathData", "InitVariable", "Int", "LastDayInMonth", "LowerCase", "Multiply", "PadLeft", "PadRight", "RandomGUID", "RandomKey", "RegExpReplace", "RegExpReplaceGroup", "RegExpTest", "ReplaceChar", "ReplaceSpace", "ReplaceString", "SetExcelSheetCellValue", "StringLength", "StripChar", "SubString", "Subtract", "TrialKeyExp", "TrimString", "UpperCase"})
        Me.cmbFunction5.Location = New System.Drawing.Point(32, 77)
        Me.cmbFunction5.Name = "cmbFunction5"
        Me.cmbFunction5.Size = New System.Drawing.Size(370, 21)
        Me.cmbFunction5.Sorted = True
        Me.cmbFunction5.TabIndex = 119
        '
        'cmdTest
        '
        Me.cmdTest.Location = New System.Drawing.Point(258, 180)
        Me.cmdTest.Name = "cmdTest"
        Me.cmdTest.Size = New System.Drawing.Size(151, 25)
        Me.cmdTest.TabIndex = 140
        Me.cmdTest.Values.Text = "Test Regular-Expressions"
        Me.cmdTest.Visible = False
        '
        'chkDisableVerboseLog
        '
        Me.chkDisableVerboseLog.Location = New System.Drawing.Point(12, 149)
        Me.chkDisableVerboseLog.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.chkDisableVerboseLog.Name = "chkDisableVerboseLog"
        Me.chkDisableVerboseLog.Size = New System.Drawing.Size(160, 20)
        Me.chkDisableVerboseLog.TabIndex = 117
        Me.chkDisableVerboseLog.Values.Text = "Disable Verbose Logging"
        '
        'picDataA4
        '
        Me.picDataA4.BackColor = System.Drawing.Color.Transparent
        Me.picDataA4.Image = My.Resources.Resources.pin_blue
        Me.picDataA4.Location = New System.Drawing.Point(16, 350)
        Me.picDataA4.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDataA4.Name = "picDataA4"
        Me.picDataA4.Size = New System.Drawing.Size(16, 16)
        Me.picDataA4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDataA4.TabIndex = 139
        Me.picDataA4.TabStop = False
        Me.picDataA4.Visible = False
        '
        'cmdClear
        '
        Me.cmdClear.Location = New System.Drawing.Point(346, 149)
        Me.cmdClear.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(63, 25)
        Me.cmdClear.TabIndex = 118
        Me.cmdClear.Values.Text = "Clear"
        '
        'txtDataA4
        '
        Me.txtDataA4.Location = New System.Drawing.Point(38, 348)
        Me.txtDataA4.Name = "txtDataA4"
        Me.txtDataA4.Size = New System.Drawing.Size(319, 23)
        Me.txtDataA4.TabIndex = 138
        Me.txtDataA4.Visible = False
        '
        'lblA1
        '
        Me.lblA1.Location = New System.Drawing.Point(33, 194)
        Me.lblA1.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.lblA1.Name = "lblA1"
        Me.lblA1.Size = New System.Drawing.Size(46, 20)
        Me.lblA1.TabIndex = 128
        Me.lblA1.Values.Text = "Label1"
        Me.lblA1.Visible = False
        '
        'lblA4
        '
        Me.lblA4.Location = New System.Drawing.Point(33, 326)
        Me.lblA4.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.lblA4.Name = "lblA4"
        Me.lblA4.Size = New System.Drawing.Size(46, 20)
        Me.lblA4.TabIndex = 137
        Me.lblA4.Values.Text = "Label4"
        Me.lblA4.Visible = False
        '
        'txtDataA1
        '
        Me.txtDataA1.Location = New System.Drawing.Point(38, 216)
        Me.txtDataA1.Name = "txtDataA1"
        Me.txtDataA1.Size = New System.Drawing.Size(319, 23)
        Me.txtDataA1.TabIndex = 129
        Me.txtDataA1.Visible = False
        '
        'picDataA3
        '
        Me.picDataA3.BackColor = System.Drawing.Color.Transparent
        Me.picDataA3.Image = My.Resources.Resources.pin_blue
        Me.picDataA3.Location = New System.Drawing.Point(16, 306)
        Me.picDataA3.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDataA3.Name = "picDataA3"
        Me.picDataA3.Size = New System.Drawing.Size(16, 16)
        Me.picDataA3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDataA3.TabIndex = 136
        Me.picDataA3.TabStop = False
        Me.picDataA3.Visible = False
        '
        'picDataA1
        '
        Me.picDataA1.BackColor = System.Drawing.Color.Transparent
        Me.picDataA1.Image = My.Resources.Resources.pin_blue
        Me.picDataA1.Location = New System.Drawing.Point(16, 218)
        Me.picDataA1.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDataA1.Name = "picDataA1"
        Me.picDataA1.Size = New System.Drawing.Size(16, 16)
        Me.picDataA1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDataA1.TabIndex = 130
        Me.picDataA1.TabStop = False
        Me.picDataA1.Visible = False
        '
        'txtDataA3
        '
        Me.txtDataA3.Location = New System.Drawing.Point(38, 304)
        Me.txtDataA3.Name = "txtDataA3"
        Me.txtDataA3.Size = New System.Drawing.Size(319, 23)
        Me.txtDataA3.TabIndex = 135
        Me.txtDataA3.Visible = False
        '
        'lblA2
        '
        Me.lblA2.Location = New System.Drawing.Point(33, 238)
        Me.lblA2.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.lblA2.Name = "lblA2"
        Me.lblA2.Size = New System.Drawing.Size(46, 20)
        Me.lblA2.TabIndex = 131
        Me.lblA2.Values.Text = "Label2"
        Me.lblA2.Visible = False
        '
        'lblA3
        '
        Me.lblA3.Location = New System.Drawing.Point(33, 282)
        Me.lblA3.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.lblA3.Name = "lblA3"
        Me.lblA3.Size = New System.Drawing.Size(46, 20)
        Me.lblA3.TabIndex = 134
        Me.lblA3.Values.Text = "Label3"
        Me.lblA3.Visible = False
        '
        'txtDataA2
        '
        Me.txtDataA2.Location = New System.Drawing.Point(38, 260)
        Me.txtDataA2.Name = "txtDataA2"
        Me.txtDataA2.Size = New System.Drawing.Size(319, 23)
        Me.txtDataA2.TabIndex = 132
        Me.txtDataA2.Visible = False
        '
        'picDataA2
        '
        Me.picDataA2.BackColor = System.Drawing.Color.Transparent
        Me.picDataA2.Image = My.Resources.Resources.pin_blue
        Me.picDataA2.Location = New System.Drawing.Point(16, 262)
        Me.picDataA2.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDataA2.Name = "picDataA2"
        Me.picDataA2.Size = New System.Drawing.Size(16, 16)
        Me.picDataA2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDataA2.TabIndex = 133
        Me.picDataA2.TabStop = False
        Me.picDataA2.Visible = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frmCommandSetVariable
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(431, 503)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandSetVariable"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SetVariable Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.navMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navMain.ResumeLayout(False)
        CType(Me.navPage1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navPage1.ResumeLayout(False)
        Me.navPage1.PerformLayout()
        CType(Me.picVar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbVarName1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbFunction1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.navPage2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navPage2.ResumeLayout(False)
        Me.navPage2.PerformLayout()
        CType(Me.picVar2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbVarName2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbFunction2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.navPage3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navPage3.ResumeLayout(False)
        Me.navPage3.PerformLayout()
        CType(Me.picVar3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbVarName3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbFunction3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.navPage4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navPage4.ResumeLayout(False)
        Me.navPage4.PerformLayout()
        CType(Me.picVar4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbVarName4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbFunction4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.navPage5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navPage5.ResumeLayout(False)
        Me.navPage5.PerformLayout()
        CType(Me.picVar5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbVarName5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbFunction5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDataA4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDataA3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDataA1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDataA2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents navMain As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents navPage1 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents navPage2 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents navPage3 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents navPage4 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents cmdClear As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents chkDisableVerboseLog As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents picDataA4 As System.Windows.Forms.PictureBox
    Friend WithEvents txtDataA4 As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents lblA4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picDataA3 As System.Windows.Forms.PictureBox
    Friend WithEvents txtDataA3 As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents lblA3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picDataA2 As System.Windows.Forms.PictureBox
    Friend WithEvents txtDataA2 As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents lblA2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picDataA1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtDataA1 As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents lblA1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmdTest As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents navPage5 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmbVarName1 As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmbFunction1 As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmbVarName2 As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmbFunction2 As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmbVarName3 As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmbFunction3 As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmbVarName4 As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel8 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmbFunction4 As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel9 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmbVarName5 As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel10 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmbFunction5 As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picVar1 As System.Windows.Forms.PictureBox
    Friend WithEvents picVar2 As System.Windows.Forms.PictureBox
    Friend WithEvents picVar3 As System.Windows.Forms.PictureBox
    Friend WithEvents picVar4 As System.Windows.Forms.PictureBox
    Friend WithEvents picVar5 As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel11 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmdReloadVariables As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmdBrowse1 As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdBrowse4 As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdBrowse3 As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdBrowse2 As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents cmdZoom1 As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdZoom4 As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdZoom3 As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdZoom2 As ComponentFactory.Krypton.Toolkit.KryptonButton
End Class
