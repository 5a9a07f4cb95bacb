<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandForEach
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommandForEach))
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.KryptonNavigator2 = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage2 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.cmdSetupScript = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.optRunScript = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbVarname = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.cmdSetupPlugin = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmbPlugins = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.optRunPlugin = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.chkCommandsOnly = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmbWorkflows = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.optWorkflow = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.navMain = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.pageLineInFile = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.chkIgnore = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmdBrowseFile = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtFile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picFile = New System.Windows.Forms.PictureBox()
        Me.pagePartInString = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtSeparator = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picSeparator = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtString = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picString = New System.Windows.Forms.PictureBox()
        Me.pageRecordInRecordset = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtColName = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.cmbHandle = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.pageExcel = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.cmdBrowseWorkbook = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel8 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtWorkbook = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picWorkbook = New System.Windows.Forms.PictureBox()
        Me.pageFileInDirectory = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.KryptonLabel12 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel11 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtFilter = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picFilter = New System.Windows.Forms.PictureBox()
        Me.chkIncludeSubdirFile = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonButton1 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel9 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtFileInDirectoryDirectory = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picFileInDirectoryDirectory = New System.Windows.Forms.PictureBox()
        Me.pageDirectoryInDirectory = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.KryptonLabel13 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkIncludeSubdirDir = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonButton2 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel10 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtDirectoryInDirectoryDirectory = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picDirectoryInDirectoryDirectory = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.KryptonNavigator2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonNavigator2.SuspendLayout()
        CType(Me.KryptonPage2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage2.SuspendLayout()
        CType(Me.cmbVarname, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbPlugins, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbWorkflows, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.navMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navMain.SuspendLayout()
        CType(Me.pageLineInFile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageLineInFile.SuspendLayout()
        CType(Me.picFile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pagePartInString, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pagePartInString.SuspendLayout()
        CType(Me.picSeparator, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picString, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageRecordInRecordset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageRecordInRecordset.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbHandle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageExcel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageExcel.SuspendLayout()
        CType(Me.picWorkbook, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageFileInDirectory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageFileInDirectory.SuspendLayout()
        CType(Me.picFilter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFileInDirectoryDirectory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageDirectoryInDirectory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageDirectoryInDirectory.SuspendLayout()
        CType(Me.picDirectoryInDirectoryDirectory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.KryptonNavigator2)
        Me.KryptonPanel.Controls.Add(Me.navMain)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.ControlAlternate
        Me.KryptonPanel.Size = New System.Drawing.Size(707, 462)
        Me.KryptonPanel.TabIndex = 0
        '
        'KryptonNavigator2
        '
        Me.KryptonNavigator2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KryptonNavigator2.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.KryptonNavigator2.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.KryptonNavigator2.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.KryptonNavigator2.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.ButtonStandalone
        Me.KryptonNavigator2.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.KryptonNavigator2.Header.HeaderVisibleSecondary = False
        Me.KryptonNavigator2.Location = New System.Drawing.Point(122, 198)
        Me.KryptonNavigator2.Margin = New System.Windows.Forms.Padding(10, 3, 10, 3)
        Me.KryptonNavigator2.Name = "KryptonNavigator2"
        Me.KryptonNavigator2.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.HeaderGroup
        Me.KryptonNavigator2.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage2})
        Me.KryptonNavigator2.SelectedIndex = 0
        Me.KryptonNavigator2.Size = New System.Drawing.Size(465, 211)
        Me.KryptonNavigator2.TabIndex = 66
        Me.KryptonNavigator2.Text = "KryptonNavigator2"
        '
        'KryptonPage2
        '
        Me.KryptonPage2.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage2.Controls.Add(Me.cmdSetupScript)
        Me.KryptonPage2.Controls.Add(Me.optRunScript)
        Me.KryptonPage2.Controls.Add(Me.KryptonLabel7)
        Me.KryptonPage2.Controls.Add(Me.cmbVarname)
        Me.KryptonPage2.Controls.Add(Me.cmdSetupPlugin)
        Me.KryptonPage2.Controls.Add(Me.cmbPlugins)
        Me.KryptonPage2.Controls.Add(Me.optRunPlugin)
        Me.KryptonPage2.Controls.Add(Me.chkCommandsOnly)
        Me.KryptonPage2.Controls.Add(Me.cmbWorkflows)
        Me.KryptonPage2.Controls.Add(Me.optWorkflow)
        Me.KryptonPage2.Controls.Add(Me.PictureBox1)
        Me.KryptonPage2.Controls.Add(Me.GroupBox2)
        Me.KryptonPage2.Flags = 65535
        Me.KryptonPage2.LastVisibleSet = True
        Me.KryptonPage2.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage2.Name = "KryptonPage2"
        Me.KryptonPage2.Size = New System.Drawing.Size(461, 187)
        Me.KryptonPage2.Text = "KryptonPage2"
        Me.KryptonPage2.TextTitle = "Execute For Each Step"
        Me.KryptonPage2.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage2.UniqueName = "98DB6EFE8D054DFB98DB6EFE8D054DFB"
        '
        'cmdSetupScript
        '
        Me.cmdSetupScript.Enabled = False
        Me.cmdSetupScript.Location = New System.Drawing.Point(137, 97)
        Me.cmdSetupScript.Name = "cmdSetupScript"
        Me.cmdSetupScript.Size = New System.Drawing.Size(49, 24)
        Me.cmdSetupScript.TabIndex = 72
        Me.cmdSetupScript.Values.Text = "setup"
        '
        'optRunScript
        '
        Me.optRunScript.Location = New System.Drawing.Point(12, 101)
        Me.optRunScript.Margin = New System.Windows.Forms.Padding(3, 3, 3, 5)
        Me.optRunScript.Name = "optRunScript"
        Me.optRunScript.Size = New System.Drawing.Size(78, 20)
        Me.optRunScript.TabIndex = 71
        Me.optRunScript.Values.Text = "Run Script"
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(22, 132)
        Me.KryptonLabel7.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(181, 20)
        Me.KryptonLabel7.TabIndex = 72
        Me.KryptonLabel7.Values.Text = "Save ForEach value to variable :"
        '
        'cmbVarname
        '
        Me.cmbVarname.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVarname.DropDownWidth = 202
        Me.cmbVarname.Location = New System.Drawing.Point(27, 154)
        Me.cmbVarname.Margin = New System.Windows.Forms.Padding(10, 3, 10, 3)
        Me.cmbVarname.Name = "cmbVarname"
        Me.cmbVarname.Size = New System.Drawing.Size(413, 21)
        Me.cmbVarname.TabIndex = 73
        '
        'cmdSetupPlugin
        '
        Me.cmdSetupPlugin.Enabled = False
        Me.cmdSetupPlugin.Location = New System.Drawing.Point(391, 69)
        Me.cmdSetupPlugin.Name = "cmdSetupPlugin"
        Me.cmdSetupPlugin.Size = New System.Drawing.Size(49, 24)
        Me.cmdSetupPlugin.TabIndex = 70
        Me.cmdSetupPlugin.Values.Text = "setup"
        '
        'cmbPlugins
        '
        Me.cmbPlugins.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPlugins.DropDownWidth = 244
        Me.cmbPlugins.Enabled = False
        Me.cmbPlugins.Location = New System.Drawing.Point(137, 72)
        Me.cmbPlugins.Name = "cmbPlugins"
        Me.cmbPlugins.Size = New System.Drawing.Size(248, 21)
        Me.cmbPlugins.TabIndex = 69
        '
        'optRunPlugin
        '
        Me.optRunPlugin.Location = New System.Drawing.Point(12, 73)
        Me.optRunPlugin.Margin = New System.Windows.Forms.Padding(3, 3, 3, 5)
        Me.optRunPlugin.Name = "optRunPlugin"
        Me.optRunPlugin.Size = New System.Drawing.Size(81, 20)
        Me.optRunPlugin.TabIndex = 68
        Me.optRunPlugin.Values.Text = "Run Plugin"
        '
        'chkCommandsOnly
        '
        Me.chkCommandsOnly.Checked = True
        Me.chkCommandsOnly.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCommandsOnly.Location = New System.Drawing.Point(325, 37)
        Me.chkCommandsOnly.Name = "chkCommandsOnly"
        Me.chkCommandsOnly.Size = New System.Drawing.Size(114, 20)
        Me.chkCommandsOnly.TabIndex = 67
        Me.chkCommandsOnly.Values.Text = "Commands Only"
        '
        'cmbWorkflows
        '
        Me.cmbWorkflows.DropDownWidth = 244
        Me.cmbWorkflows.Location = New System.Drawing.Point(137, 10)
        Me.cmbWorkflows.Margin = New System.Windows.Forms.Padding(3, 3, 20, 3)
        Me.cmbWorkflows.Name = "cmbWorkflows"
        Me.cmbWorkflows.Size = New System.Drawing.Size(303, 21)
        Me.cmbWorkflows.TabIndex = 66
        '
        'optWorkflow
        '
        Me.optWorkflow.Checked = True
        Me.optWorkflow.Location = New System.Drawing.Point(12, 11)
        Me.optWorkflow.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.optWorkflow.Name = "optWorkflow"
        Me.optWorkflow.Size = New System.Drawing.Size(100, 20)
        Me.optWorkflow.TabIndex = 65
        Me.optWorkflow.Values.Text = "Run Workflow"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.pin_blue
        Me.PictureBox1.InitialImage = CType(resources.GetObject("PictureBox1.InitialImage"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(115, 13)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 63
        Me.PictureBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(331, 16)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(2, 31)
        Me.GroupBox2.TabIndex = 64
        Me.GroupBox2.TabStop = False
        '
        'navMain
        '
        Me.navMain.AllowPageReorder = False
        Me.navMain.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.navMain.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navMain.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navMain.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navMain.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.ButtonStandalone
        Me.navMain.Location = New System.Drawing.Point(13, 40)
        Me.navMain.Margin = New System.Windows.Forms.Padding(10, 3, 10, 3)
        Me.navMain.Name = "navMain"
        Me.navMain.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.HeaderBarCheckButtonGroup
        Me.navMain.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.pageLineInFile, Me.pagePartInString, Me.pageRecordInRecordset, Me.pageExcel, Me.pageFileInDirectory, Me.pageDirectoryInDirectory})
        Me.navMain.SelectedIndex = 0
        Me.navMain.Size = New System.Drawing.Size(682, 152)
        Me.navMain.TabIndex = 65
        Me.navMain.Text = "KryptonNavigator1"
        '
        'pageLineInFile
        '
        Me.pageLineInFile.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageLineInFile.Controls.Add(Me.chkIgnore)
        Me.pageLineInFile.Controls.Add(Me.cmdBrowseFile)
        Me.pageLineInFile.Controls.Add(Me.KryptonLabel2)
        Me.pageLineInFile.Controls.Add(Me.txtFile)
        Me.pageLineInFile.Controls.Add(Me.picFile)
        Me.pageLineInFile.Flags = 65535
        Me.pageLineInFile.LastVisibleSet = True
        Me.pageLineInFile.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageLineInFile.Name = "pageLineInFile"
        Me.pageLineInFile.Size = New System.Drawing.Size(678, 118)
        Me.pageLineInFile.Text = "Line in File"
        Me.pageLineInFile.ToolTipTitle = "Page ToolTip"
        Me.pageLineInFile.UniqueName = "E324CDAFEB20410EE324CDAFEB20410E"
        '
        'chkIgnore
        '
        Me.chkIgnore.Location = New System.Drawing.Point(27, 58)
        Me.chkIgnore.Name = "chkIgnore"
        Me.chkIgnore.Size = New System.Drawing.Size(128, 20)
        Me.chkIgnore.TabIndex = 69
        Me.chkIgnore.Values.Text = "Ignore Empty Lines"
        '
        'cmdBrowseFile
        '
        Me.cmdBrowseFile.AutoSize = True
        Me.cmdBrowseFile.Location = New System.Drawing.Point(643, 28)
        Me.cmdBrowseFile.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseFile.Name = "cmdBrowseFile"
        Me.cmdBrowseFile.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseFile.TabIndex = 68
        Me.cmdBrowseFile.Values.Image = CType(resources.GetObject("cmdBrowseFile.Values.Image"), System.Drawing.Image)
        Me.cmdBrowseFile.Values.Text = ""
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(22, 10)
        Me.KryptonLabel2.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(35, 20)
        Me.KryptonLabel2.TabIndex = 33
        Me.KryptonLabel2.Values.Text = "File :"
        '
        'txtFile
        '
        Me.txtFile.Location = New System.Drawing.Point(27, 32)
        Me.txtFile.Name = "txtFile"
        Me.txtFile.Size = New System.Drawing.Size(610, 23)
        Me.txtFile.TabIndex = 32
        '
        'picFile
        '
        Me.picFile.BackColor = System.Drawing.Color.Transparent
        Me.picFile.Image = My.Resources.Resources.pin_blue
        Me.picFile.Location = New System.Drawing.Point(5, 34)
        Me.picFile.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picFile.Name = "picFile"
        Me.picFile.Size = New System.Drawing.Size(16, 16)
        Me.picFile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFile.TabIndex = 31
        Me.picFile.TabStop = False
        '
        'pagePartInString
        '
        Me.pagePartInString.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pagePartInString.Controls.Add(Me.KryptonLabel6)
        Me.pagePartInString.Controls.Add(Me.txtSeparator)
        Me.pagePartInString.Controls.Add(Me.picSeparator)
        Me.pagePartInString.Controls.Add(Me.KryptonLabel5)
        Me.pagePartInString.Controls.Add(Me.txtString)
        Me.pagePartInString.Controls.Add(Me.picString)
        Me.pagePartInString.Flags = 65535
        Me.pagePartInString.LastVisibleSet = True
        Me.pagePartInString.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pagePartInString.Name = "pagePartInString"
        Me.pagePartInString.Size = New System.Drawing.Size(678, 118)
        Me.pagePartInString.Text = "Part in String"
        Me.pagePartInString.TextTitle = "Part In String"
        Me.pagePartInString.ToolTipTitle = "Page ToolTip"
        Me.pagePartInString.UniqueName = "CDE3B82A6AA746EDCDE3B82A6AA746ED"
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.Location = New System.Drawing.Point(22, 66)
        Me.KryptonLabel6.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(105, 20)
        Me.KryptonLabel6.TabIndex = 44
        Me.KryptonLabel6.Values.Text = "Separator String :"
        '
        'txtSeparator
        '
        Me.txtSeparator.Location = New System.Drawing.Point(27, 88)
        Me.txtSeparator.Name = "txtSeparator"
        Me.txtSeparator.Size = New System.Drawing.Size(641, 23)
        Me.txtSeparator.TabIndex = 43
        '
        'picSeparator
        '
        Me.picSeparator.BackColor = System.Drawing.Color.Transparent
        Me.picSeparator.Image = My.Resources.Resources.pin_blue
        Me.picSeparator.Location = New System.Drawing.Point(5, 90)
        Me.picSeparator.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSeparator.Name = "picSeparator"
        Me.picSeparator.Size = New System.Drawing.Size(16, 16)
        Me.picSeparator.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSeparator.TabIndex = 42
        Me.picSeparator.TabStop = False
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(22, 10)
        Me.KryptonLabel5.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(49, 20)
        Me.KryptonLabel5.TabIndex = 41
        Me.KryptonLabel5.Values.Text = "String :"
        '
        'txtString
        '
        Me.txtString.Location = New System.Drawing.Point(27, 32)
        Me.txtString.Name = "txtString"
        Me.txtString.Size = New System.Drawing.Size(641, 23)
        Me.txtString.TabIndex = 40
        '
        'picString
        '
        Me.picString.BackColor = System.Drawing.Color.Transparent
        Me.picString.Image = My.Resources.Resources.pin_blue
        Me.picString.Location = New System.Drawing.Point(5, 34)
        Me.picString.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picString.Name = "picString"
        Me.picString.Size = New System.Drawing.Size(16, 16)
        Me.picString.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picString.TabIndex = 39
        Me.picString.TabStop = False
        '
        'pageRecordInRecordset
        '
        Me.pageRecordInRecordset.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageRecordInRecordset.Controls.Add(Me.PictureBox3)
        Me.pageRecordInRecordset.Controls.Add(Me.KryptonLabel4)
        Me.pageRecordInRecordset.Controls.Add(Me.txtColName)
        Me.pageRecordInRecordset.Controls.Add(Me.PictureBox2)
        Me.pageRecordInRecordset.Controls.Add(Me.cmbHandle)
        Me.pageRecordInRecordset.Controls.Add(Me.KryptonLabel3)
        Me.pageRecordInRecordset.Enabled = False
        Me.pageRecordInRecordset.Flags = 65535
        Me.pageRecordInRecordset.LastVisibleSet = True
        Me.pageRecordInRecordset.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageRecordInRecordset.Name = "pageRecordInRecordset"
        Me.pageRecordInRecordset.Size = New System.Drawing.Size(678, 118)
        Me.pageRecordInRecordset.Text = "Record in Recordset"
        Me.pageRecordInRecordset.ToolTipTitle = "Page ToolTip"
        Me.pageRecordInRecordset.UniqueName = "EC71B50466C5422BEC71B50466C5422B"
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox3.Image = My.Resources.Resources.pin_blue
        Me.PictureBox3.Location = New System.Drawing.Point(5, 35)
        Me.PictureBox3.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 39
        Me.PictureBox3.TabStop = False
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(22, 66)
        Me.KryptonLabel4.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(95, 20)
        Me.KryptonLabel4.TabIndex = 38
        Me.KryptonLabel4.Values.Text = "Column Name :"
        '
        'txtColName
        '
        Me.txtColName.Location = New System.Drawing.Point(27, 88)
        Me.txtColName.Name = "txtColName"
        Me.txtColName.Size = New System.Drawing.Size(641, 23)
        Me.txtColName.TabIndex = 37
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Image = My.Resources.Resources.pin_blue
        Me.PictureBox2.Location = New System.Drawing.Point(5, 90)
        Me.PictureBox2.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 36
        Me.PictureBox2.TabStop = False
        '
        'cmbHandle
        '
        Me.cmbHandle.DropDownWidth = 335
        Me.cmbHandle.Location = New System.Drawing.Point(27, 32)
        Me.cmbHandle.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmbHandle.Name = "cmbHandle"
        Me.cmbHandle.Size = New System.Drawing.Size(345, 21)
        Me.cmbHandle.Sorted = True
        Me.cmbHandle.TabIndex = 35
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(21, 10)
        Me.KryptonLabel3.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(55, 20)
        Me.KryptonLabel3.TabIndex = 34
        Me.KryptonLabel3.Values.Text = "Handle :"
        '
        'pageExcel
        '
        Me.pageExcel.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageExcel.Controls.Add(Me.cmdBrowseWorkbook)
        Me.pageExcel.Controls.Add(Me.KryptonLabel8)
        Me.pageExcel.Controls.Add(Me.txtWorkbook)
        Me.pageExcel.Controls.Add(Me.picWorkbook)
        Me.pageExcel.Enabled = False
        Me.pageExcel.Flags = 65534
        Me.pageExcel.LastVisibleSet = True
        Me.pageExcel.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageExcel.Name = "pageExcel"
        Me.pageExcel.Size = New System.Drawing.Size(678, 118)
        Me.pageExcel.Text = "Worksheet in Workbook"
        Me.pageExcel.ToolTipTitle = "Page ToolTip"
        Me.pageExcel.UniqueName = "9FC408B7571040AE639AC492EB382E27"
        '
        'cmdBrowseWorkbook
        '
        Me.cmdBrowseWorkbook.AutoSize = True
        Me.cmdBrowseWorkbook.Location = New System.Drawing.Point(643, 28)
        Me.cmdBrowseWorkbook.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseWorkbook.Name = "cmdBrowseWorkbook"
        Me.cmdBrowseWorkbook.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseWorkbook.TabIndex = 72
        Me.cmdBrowseWorkbook.Values.Image = CType(resources.GetObject("cmdBrowseWorkbook.Values.Image"), System.Drawing.Image)
        Me.cmdBrowseWorkbook.Values.Text = ""
        '
        'KryptonLabel8
        '
        Me.KryptonLabel8.Location = New System.Drawing.Point(22, 10)
        Me.KryptonLabel8.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel8.Name = "KryptonLabel8"
        Me.KryptonLabel8.Size = New System.Drawing.Size(104, 20)
        Me.KryptonLabel8.TabIndex = 71
        Me.KryptonLabel8.Values.Text = "Excel Workbook :"
        '
        'txtWorkbook
        '
        Me.txtWorkbook.Location = New System.Drawing.Point(27, 32)
        Me.txtWorkbook.Name = "txtWorkbook"
        Me.txtWorkbook.Size = New System.Drawing.Size(610, 23)
        Me.txtWorkbook.TabIndex = 70
        '
        'picWorkbook
        '
        Me.picWorkbook.BackColor = System.Drawing.Color.Transparent
        Me.picWorkbook.Image = My.Resources.Resources.pin_blue
        Me.picWorkbook.Location = New System.Drawing.Point(5, 34)
        Me.picWorkbook.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picWorkbook.Name = "picWorkbook"
        Me.picWorkbook.Size = New System.Drawing.Size(16, 16)
        Me.picWorkbook.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picWorkbook.TabIndex = 69
        Me.picWorkbook.TabStop = False
        '
        'pageFileInDirectory
        '
        Me.pageFileInDirectory.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageFileInDirectory.Controls.Add(Me.KryptonLabel12)
        Me.pageFileInDirectory.Controls.Add(Me.KryptonLabel11)
        Me.pageFileInDirectory.Controls.Add(Me.txtFilter)
        Me.pageFileInDirectory.Controls.Add(Me.picFilter)
        Me.pageFileInDirectory.Controls.Add(Me.chkIncludeSubdirFile)
        Me.pageFileInDirectory.Controls.Add(Me.KryptonButton1)
        Me.pageFileInDirectory.Controls.Add(Me.KryptonLabel9)
        Me.pageFileInDirectory.Controls.Add(Me.txtFileInDirectoryDirectory)
        Me.pageFileInDirectory.Controls.Add(Me.picFileInDirectoryDirectory)
        Me.pageFileInDirectory.Flags = 65534
        Me.pageFileInDirectory.LastVisibleSet = True
        Me.pageFileInDirectory.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageFileInDirectory.Name = "pageFileInDirectory"
        Me.pageFileInDirectory.Size = New System.Drawing.Size(678, 118)
        Me.pageFileInDirectory.Text = "File in Directory"
        Me.pageFileInDirectory.ToolTipTitle = "Page ToolTip"
        Me.pageFileInDirectory.UniqueName = "25471B6DDB2F44061A9120EAF4E9E476"
        '
        'KryptonLabel12
        '
        Me.KryptonLabel12.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.KryptonLabel12.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.ToolTip
        Me.KryptonLabel12.Location = New System.Drawing.Point(0, 80)
        Me.KryptonLabel12.Name = "KryptonLabel12"
        Me.KryptonLabel12.Size = New System.Drawing.Size(678, 38)
        Me.KryptonLabel12.StateCommon.ShortText.MultiLineH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.KryptonLabel12.StateCommon.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.KryptonLabel12.TabIndex = 81
        Me.KryptonLabel12.Values.Text = "NOTE: If the parent-workflow is a Hotfolder-triggered workflow," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "this function" & _
    " will overwrite all files 'seen' by the Hotfolder-trigger!"
        '
        'KryptonLabel11
        '
        Me.KryptonLabel11.Location = New System.Drawing.Point(54, 59)
        Me.KryptonLabel11.Name = "KryptonLabel11"
        Me.KryptonLabel11.Size = New System.Drawing.Size(44, 20)
        Me.KryptonLabel11.TabIndex = 80
        Me.KryptonLabel11.Values.Text = "Filter :"
        '
        'txtFilter
        '
        Me.txtFilter.Location = New System.Drawing.Point(124, 59)
        Me.txtFilter.Name = "txtFilter"
        Me.txtFilter.Size = New System.Drawing.Size(108, 23)
        Me.txtFilter.TabIndex = 77
        Me.txtFilter.Text = "*.*"
        '
        'picFilter
        '
        Me.picFilter.BackColor = System.Drawing.Color.Transparent
        Me.picFilter.Image = My.Resources.Resources.pin_blue
        Me.picFilter.Location = New System.Drawing.Point(102, 61)
        Me.picFilter.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picFilter.Name = "picFilter"
        Me.picFilter.Size = New System.Drawing.Size(16, 16)
        Me.picFilter.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFilter.TabIndex = 78
        Me.picFilter.TabStop = False
        '
        'chkIncludeSubdirFile
        '
        Me.chkIncludeSubdirFile.Location = New System.Drawing.Point(238, 59)
        Me.chkIncludeSubdirFile.Name = "chkIncludeSubdirFile"
        Me.chkIncludeSubdirFile.Size = New System.Drawing.Size(145, 20)
        Me.chkIncludeSubdirFile.TabIndex = 78
        Me.chkIncludeSubdirFile.Values.Text = "Include Subdirectories"
        '
        'KryptonButton1
        '
        Me.KryptonButton1.AutoSize = True
        Me.KryptonButton1.Location = New System.Drawing.Point(643, 28)
        Me.KryptonButton1.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.KryptonButton1.Name = "KryptonButton1"
        Me.KryptonButton1.Size = New System.Drawing.Size(25, 24)
        Me.KryptonButton1.TabIndex = 76
        Me.KryptonButton1.Values.Image = My.Resources.Resources.folder_open
        Me.KryptonButton1.Values.Text = ""
        '
        'KryptonLabel9
        '
        Me.KryptonLabel9.Location = New System.Drawing.Point(22, 10)
        Me.KryptonLabel9.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel9.Name = "KryptonLabel9"
        Me.KryptonLabel9.Size = New System.Drawing.Size(66, 20)
        Me.KryptonLabel9.TabIndex = 75
        Me.KryptonLabel9.Values.Text = "Directory :"
        '
        'txtFileInDirectoryDirectory
        '
        Me.txtFileInDirectoryDirectory.Location = New System.Drawing.Point(27, 32)
        Me.txtFileInDirectoryDirectory.Name = "txtFileInDirectoryDirectory"
        Me.txtFileInDirectoryDirectory.Size = New System.Drawing.Size(610, 23)
        Me.txtFileInDirectoryDirectory.TabIndex = 74
        '
        'picFileInDirectoryDirectory
        '
        Me.picFileInDirectoryDirectory.BackColor = System.Drawing.Color.Transparent
        Me.picFileInDirectoryDirectory.Image = My.Resources.Resources.pin_blue
        Me.picFileInDirectoryDirectory.Location = New System.Drawing.Point(5, 34)
        Me.picFileInDirectoryDirectory.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picFileInDirectoryDirectory.Name = "picFileInDirectoryDirectory"
        Me.picFileInDirectoryDirectory.Size = New System.Drawing.Size(16, 16)
        Me.picFileInDirectoryDirectory.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFileInDirectoryDirectory.TabIndex = 73
        Me.picFileInDirectoryDirectory.TabStop = False
        '
        'pageDirectoryInDirectory
        '
        Me.pageDirectoryInDirectory.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageDirectoryInDirectory.Controls.Add(Me.KryptonLabel13)
        Me.pageDirectoryInDirectory.Controls.Add(Me.chkIncludeSubdirDir)
        Me.pageDirectoryInDirectory.Controls.Add(Me.KryptonButton2)
        Me.pageDirectoryInDirectory.Controls.Add(Me.KryptonLabel10)
        Me.pageDirectoryInDirectory.Controls.Add(Me.txtDirectoryInDirectoryDirectory)
        Me.pageDirectoryInDirectory.Controls.Add(Me.picDirectoryInDirectoryDirectory)
        Me.pageDirectoryInDirectory.Flags = 65534
        Me.pageDirectoryInDirectory.LastVisibleSet = True
        Me.pageDirectoryInDirectory.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageDirectoryInDirectory.Name = "pageDirectoryInDirectory"
        Me.pageDirectoryInDirectory.Size = New System.Drawing.Size(678, 118)
        Me.pageDirectoryInDirectory.Text = "Directory in Directory"
        Me.pageDirectoryInDirectory.ToolTipTitle = "Page ToolTip"
        Me.pageDirectoryInDirectory.UniqueName = "E0768A343A4E45FCEFADE232DB966F94"
        '
        'KryptonLabel13
        '
        Me.KryptonLabel13.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.KryptonLabel13.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.ToolTip
        Me.KryptonLabel13.Location = New System.Drawing.Point(0, 80)
        Me.KryptonLabel13.Name = "KryptonLabel13"
        Me.KryptonLabel13.Size = New System.Drawing.Size(678, 38)
        Me.KryptonLabel13.StateCommon.ShortText.MultiLineH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.KryptonLabel13.StateCommon.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.KryptonLabel13.TabIndex = 82
        Me.KryptonLabel13.Values.Text = "NOTE: If the parent-workflow is a Hotfolder-triggered workflow," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "this function" & _
    " will overwrite all files 'seen' by the Hotfolder-trigger!"
        '
        'chkIncludeSubdirDir
        '
        Me.chkIncludeSubdirDir.Location = New System.Drawing.Point(27, 59)
        Me.chkIncludeSubdirDir.Name = "chkIncludeSubdirDir"
        Me.chkIncludeSubdirDir.Size = New System.Drawing.Size(145, 20)
        Me.chkIncludeSubdirDir.TabIndex = 81
        Me.chkIncludeSubdirDir.Values.Text = "Include Subdirectories"
        '
        'KryptonButton2
        '
        Me.KryptonButton2.AutoSize = True
        Me.KryptonButton2.Location = New System.Drawing.Point(643, 28)
        Me.KryptonButton2.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.KryptonButton2.Name = "KryptonButton2"
        Me.KryptonButton2.Size = New System.Drawing.Size(25, 24)
        Me.KryptonButton2.TabIndex = 80
        Me.KryptonButton2.Values.Image = My.Resources.Resources.folder_open
        Me.KryptonButton2.Values.Text = ""
        '
        'KryptonLabel10
        '
        Me.KryptonLabel10.Location = New System.Drawing.Point(22, 10)
        Me.KryptonLabel10.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel10.Name = "KryptonLabel10"
        Me.KryptonLabel10.Size = New System.Drawing.Size(66, 20)
        Me.KryptonLabel10.TabIndex = 79
        Me.KryptonLabel10.Values.Text = "Directory :"
        '
        'txtDirectoryInDirectoryDirectory
        '
        Me.txtDirectoryInDirectoryDirectory.Location = New System.Drawing.Point(27, 32)
        Me.txtDirectoryInDirectoryDirectory.Name = "txtDirectoryInDirectoryDirectory"
        Me.txtDirectoryInDirectoryDirectory.Size = New System.Drawing.Size(610, 23)
        Me.txtDirectoryInDirectoryDirectory.TabIndex = 78
        '
        'picDirectoryInDirectoryDirectory
        '
        Me.picDirectoryInDirectoryDirectory.BackColor = System.Drawing.Color.Transparent
        Me.picDirectoryInDirectoryDirectory.Image = My.Resources.Resources.pin_blue
        Me.picDirectoryInDirectoryDirectory.Location = New System.Drawing.Point(5, 34)
        Me.picDirectoryInDirectoryDirectory.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDirectoryInDirectoryDirectory.Name = "picDirectoryInDirectoryDirectory"
        Me.picDirectoryInDirectoryDirectory.Size = New System.Drawing.Size(16, 16)
        Me.picDirectoryInDirectoryDirectory.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDirectoryInDirectoryDirectory.TabIndex = 77
        Me.picDirectoryInDirectoryDirectory.TabStop = False
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.TitleControl
        Me.KryptonLabel1.Location = New System.Drawing.Point(8, 5)
        Me.KryptonLabel1.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(86, 29)
        Me.KryptonLabel1.TabIndex = 64
        Me.KryptonLabel1.Values.Text = "For Each"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = CType(resources.GetObject("picIcon.Image"), System.Drawing.Image)
        Me.picIcon.Location = New System.Drawing.Point(11, 418)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 61
        Me.picIcon.TabStop = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(560, 425)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(135, 25)
        Me.cmdCancel.TabIndex = 63
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(49, 425)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(505, 25)
        Me.cmdOk.TabIndex = 62
        Me.cmdOk.Values.Text = "&Ok"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandForEach
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(707, 462)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandForEach"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ForEach Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.KryptonNavigator2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonNavigator2.ResumeLayout(False)
        CType(Me.KryptonPage2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage2.ResumeLayout(False)
        Me.KryptonPage2.PerformLayout()
        CType(Me.cmbVarname, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbPlugins, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbWorkflows, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.navMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navMain.ResumeLayout(False)
        CType(Me.pageLineInFile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageLineInFile.ResumeLayout(False)
        Me.pageLineInFile.PerformLayout()
        CType(Me.picFile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pagePartInString, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pagePartInString.ResumeLayout(False)
        Me.pagePartInString.PerformLayout()
        CType(Me.picSeparator, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picString, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageRecordInRecordset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageRecordInRecordset.ResumeLayout(False)
        Me.pageRecordInRecordset.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbHandle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageExcel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageExcel.ResumeLayout(False)
        Me.pageExcel.PerformLayout()
        CType(Me.picWorkbook, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageFileInDirectory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageFileInDirectory.ResumeLayout(False)
        Me.pageFileInDirectory.PerformLayout()
        CType(Me.picFilter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFileInDirectoryDirectory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageDirectoryInDirectory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageDirectoryInDirectory.ResumeLayout(False)
        Me.pageDirectoryInDirectory.PerformLayout()
        CType(Me.picDirectoryInDirectoryDirectory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents navMain As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents pageLineInFile As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtFile As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picFile As System.Windows.Forms.PictureBox
    Friend WithEvents cmdBrowseFile As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents pageRecordInRecordset As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents cmbHandle As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtColName As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonNavigator2 As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage2 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents cmdSetupPlugin As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmbPlugins As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents optRunPlugin As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents chkCommandsOnly As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents cmbWorkflows As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents optWorkflow As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkIgnore As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents pagePartInString As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtString As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picString As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtSeparator As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picSeparator As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmbVarname As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents pageExcel As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents cmdBrowseWorkbook As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel8 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtWorkbook As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picWorkbook As System.Windows.Forms.PictureBox
    Friend WithEvents cmdSetupScript As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents optRunScript As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents pageFileInDirectory As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents pageDirectoryInDirectory As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents KryptonButton1 As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel9 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtFileInDirectoryDirectory As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picFileInDirectoryDirectory As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonButton2 As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel10 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtDirectoryInDirectoryDirectory As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picDirectoryInDirectoryDirectory As System.Windows.Forms.PictureBox
    Friend WithEvents chkIncludeSubdirFile As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkIncludeSubdirDir As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents KryptonLabel11 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtFilter As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picFilter As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel12 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel13 As ComponentFactory.Krypton.Toolkit.KryptonLabel
End Class
