<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandPurgeFile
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
        Me.chkEnableMove = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.navMove = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage2 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.chkAutoCreate = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonButton1 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picDestination = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtDestination = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.panelNumFiles = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picNumFiles = New System.Windows.Forms.PictureBox()
        Me.txtNumFiles = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.panelTimestamp = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.picDays = New System.Windows.Forms.PictureBox()
        Me.txtDays = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblFilter = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.panelTimestamp2 = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.optCreationDate = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optModifiedDate = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.txtFilter = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.picFilter = New System.Windows.Forms.PictureBox()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.optPurgeFile = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optPurgeTree = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.picSource = New System.Windows.Forms.PictureBox()
        Me.txtSourcefile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.lblOption = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkPurgeEmpty = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmdBrowseSource = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.chkIncludeHidden = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkIncludeSubdir = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonPanel2 = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.chkPurgeTimestamp = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.chkPurgeNumfiles = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.navMove, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navMove.SuspendLayout()
        CType(Me.KryptonPage2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage2.SuspendLayout()
        CType(Me.picDestination, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.panelNumFiles, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelNumFiles.SuspendLayout()
        CType(Me.picNumFiles, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.panelTimestamp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelTimestamp.SuspendLayout()
        CType(Me.picDays, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.panelTimestamp2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelTimestamp2.SuspendLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFilter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel2.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.chkEnableMove)
        Me.KryptonPanel.Controls.Add(Me.navMove)
        Me.KryptonPanel.Controls.Add(Me.panelNumFiles)
        Me.KryptonPanel.Controls.Add(Me.panelTimestamp)
        Me.KryptonPanel.Controls.Add(Me.lblFilter)
        Me.KryptonPanel.Controls.Add(Me.panelTimestamp2)
        Me.KryptonPanel.Controls.Add(Me.txtFilter)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Controls.Add(Me.picFilter)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.PictureBox1)
        Me.KryptonPanel.Controls.Add(Me.optPurgeFile)
        Me.KryptonPanel.Controls.Add(Me.optPurgeTree)
        Me.KryptonPanel.Controls.Add(Me.picSource)
        Me.KryptonPanel.Controls.Add(Me.txtSourcefile)
        Me.KryptonPanel.Controls.Add(Me.lblOption)
        Me.KryptonPanel.Controls.Add(Me.chkPurgeEmpty)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseSource)
        Me.KryptonPanel.Controls.Add(Me.chkIncludeHidden)
        Me.KryptonPanel.Controls.Add(Me.chkIncludeSubdir)
        Me.KryptonPanel.Controls.Add(Me.KryptonPanel2)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.KryptonPanel.Size = New System.Drawing.Size(412, 472)
        Me.KryptonPanel.TabIndex = 0
        '
        'chkEnableMove
        '
        Me.chkEnableMove.Location = New System.Drawing.Point(339, 309)
        Me.chkEnableMove.Name = "chkEnableMove"
        Me.chkEnableMove.Size = New System.Drawing.Size(60, 22)
        Me.chkEnableMove.StateCommon.ShortText.Color2 = System.Drawing.Color.Transparent
        Me.chkEnableMove.TabIndex = 15
        Me.chkEnableMove.Values.Text = "Enable"
        '
        'navMove
        '
        Me.navMove.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navMove.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navMove.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navMove.Enabled = False
        Me.navMove.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.ButtonForm
        Me.navMove.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.navMove.Header.HeaderVisibleSecondary = False
        Me.navMove.Location = New System.Drawing.Point(40, 308)
        Me.navMove.Name = "navMove"
        Me.navMove.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.HeaderGroup
        Me.navMove.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage2})
        Me.navMove.SelectedIndex = 0
        Me.navMove.Size = New System.Drawing.Size(360, 111)
        Me.navMove.TabIndex = 138
        Me.navMove.Text = "KryptonNavigator1"
        '
        'KryptonPage2
        '
        Me.KryptonPage2.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage2.Controls.Add(Me.chkAutoCreate)
        Me.KryptonPage2.Controls.Add(Me.KryptonButton1)
        Me.KryptonPage2.Controls.Add(Me.picDestination)
        Me.KryptonPage2.Controls.Add(Me.KryptonLabel3)
        Me.KryptonPage2.Controls.Add(Me.txtDestination)
        Me.KryptonPage2.Flags = 65534
        Me.KryptonPage2.LastVisibleSet = True
        Me.KryptonPage2.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage2.Name = "KryptonPage2"
        Me.KryptonPage2.Size = New System.Drawing.Size(356, 85)
        Me.KryptonPage2.Text = "KryptonPage2"
        Me.KryptonPage2.TextTitle = "Move Purged Files"
        Me.KryptonPage2.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage2.UniqueName = "0964743E36C84F26AFAD9DA23EF566EB"
        '
        'chkAutoCreate
        '
        Me.chkAutoCreate.Location = New System.Drawing.Point(28, 58)
        Me.chkAutoCreate.Name = "chkAutoCreate"
        Me.chkAutoCreate.Size = New System.Drawing.Size(151, 22)
        Me.chkAutoCreate.TabIndex = 18
        Me.chkAutoCreate.Values.Text = "Auto Create Directories"
        '
        'KryptonButton1
        '
        Me.KryptonButton1.AutoSize = True
        Me.KryptonButton1.Location = New System.Drawing.Point(324, 28)
        Me.KryptonButton1.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.KryptonButton1.Name = "KryptonButton1"
        Me.KryptonButton1.Size = New System.Drawing.Size(25, 24)
        Me.KryptonButton1.TabIndex = 17
        Me.KryptonButton1.Values.Image = My.Resources.Resources.open2_xp
        Me.KryptonButton1.Values.Text = ""
        '
        'picDestination
        '
        Me.picDestination.BackColor = System.Drawing.Color.Transparent
        Me.picDestination.Image = My.Resources.Resources.pin_blue
        Me.picDestination.Location = New System.Drawing.Point(6, 34)
        Me.picDestination.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDestination.Name = "picDestination"
        Me.picDestination.Size = New System.Drawing.Size(16, 16)
        Me.picDestination.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDestination.TabIndex = 120
        Me.picDestination.TabStop = False
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(24, 10)
        Me.KryptonLabel3.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(132, 22)
        Me.KryptonLabel3.TabIndex = 122
        Me.KryptonLabel3.Values.Text = "Destination Directory :"
        '
        'txtDestination
        '
        Me.txtDestination.Location = New System.Drawing.Point(28, 32)
        Me.txtDestination.Name = "txtDestination"
        Me.txtDestination.Size = New System.Drawing.Size(290, 20)
        Me.txtDestination.TabIndex = 16
        '
        'panelNumFiles
        '
        Me.panelNumFiles.Controls.Add(Me.KryptonLabel4)
        Me.panelNumFiles.Controls.Add(Me.picNumFiles)
        Me.panelNumFiles.Controls.Add(Me.txtNumFiles)
        Me.panelNumFiles.Controls.Add(Me.KryptonLabel1)
        Me.panelNumFiles.Location = New System.Drawing.Point(174, 254)
        Me.panelNumFiles.Name = "panelNumFiles"
        Me.panelNumFiles.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.panelNumFiles.Size = New System.Drawing.Size(235, 51)
        Me.panelNumFiles.TabIndex = 136
        Me.panelNumFiles.Visible = False
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.TitlePanel
        Me.KryptonLabel4.Location = New System.Drawing.Point(27, 28)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(164, 22)
        Me.KryptonLabel4.TabIndex = 131
        Me.KryptonLabel4.Values.Text = "(oldest files will be removed)"
        '
        'picNumFiles
        '
        Me.picNumFiles.BackColor = System.Drawing.Color.Transparent
        Me.picNumFiles.Image = My.Resources.Resources.pin_blue
        Me.picNumFiles.Location = New System.Drawing.Point(5, 7)
        Me.picNumFiles.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picNumFiles.Name = "picNumFiles"
        Me.picNumFiles.Size = New System.Drawing.Size(16, 16)
        Me.picNumFiles.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picNumFiles.TabIndex = 129
        Me.picNumFiles.TabStop = False
        '
        'txtNumFiles
        '
        Me.txtNumFiles.Location = New System.Drawing.Point(27, 5)
        Me.txtNumFiles.Name = "txtNumFiles"
        Me.txtNumFiles.Size = New System.Drawing.Size(154, 20)
        Me.txtNumFiles.TabIndex = 14
        Me.txtNumFiles.Text = "100"
        Me.txtNumFiles.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(183, 5)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(40, 22)
        Me.KryptonLabel1.TabIndex = 130
        Me.KryptonLabel1.Values.Text = "file(s)"
        '
        'panelTimestamp
        '
        Me.panelTimestamp.Controls.Add(Me.picDays)
        Me.panelTimestamp.Controls.Add(Me.txtDays)
        Me.panelTimestamp.Controls.Add(Me.KryptonLabel2)
        Me.panelTimestamp.Location = New System.Drawing.Point(174, 177)
        Me.panelTimestamp.Name = "panelTimestamp"
        Me.panelTimestamp.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.panelTimestamp.Size = New System.Drawing.Size(235, 24)
        Me.panelTimestamp.TabIndex = 134
        '
        'picDays
        '
        Me.picDays.BackColor = System.Drawing.Color.Transparent
        Me.picDays.Image = My.Resources.Resources.pin_blue
        Me.picDays.Location = New System.Drawing.Point(5, 3)
        Me.picDays.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDays.Name = "picDays"
        Me.picDays.Size = New System.Drawing.Size(16, 16)
        Me.picDays.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDays.TabIndex = 125
        Me.picDays.TabStop = False
        '
        'txtDays
        '
        Me.txtDays.Location = New System.Drawing.Point(27, 1)
        Me.txtDays.Name = "txtDays"
        Me.txtDays.Size = New System.Drawing.Size(154, 20)
        Me.txtDays.TabIndex = 10
        Me.txtDays.Text = "7"
        Me.txtDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(183, 1)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(43, 22)
        Me.KryptonLabel2.TabIndex = 127
        Me.KryptonLabel2.Values.Text = "day(s)"
        '
        'lblFilter
        '
        Me.lblFilter.Location = New System.Drawing.Point(34, 142)
        Me.lblFilter.Name = "lblFilter"
        Me.lblFilter.Size = New System.Drawing.Size(44, 22)
        Me.lblFilter.TabIndex = 132
        Me.lblFilter.Values.Text = "Filter :"
        Me.lblFilter.Visible = False
        '
        'panelTimestamp2
        '
        Me.panelTimestamp2.Controls.Add(Me.optCreationDate)
        Me.panelTimestamp2.Controls.Add(Me.optModifiedDate)
        Me.panelTimestamp2.Location = New System.Drawing.Point(174, 206)
        Me.panelTimestamp2.Name = "panelTimestamp2"
        Me.panelTimestamp2.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.panelTimestamp2.Size = New System.Drawing.Size(235, 50)
        Me.panelTimestamp2.TabIndex = 129
        '
        'optCreationDate
        '
        Me.optCreationDate.Checked = True
        Me.optCreationDate.Location = New System.Drawing.Point(27, 3)
        Me.optCreationDate.Name = "optCreationDate"
        Me.optCreationDate.Size = New System.Drawing.Size(155, 22)
        Me.optCreationDate.TabIndex = 11
        Me.optCreationDate.Values.Text = "Use Creation timestamp"
        '
        'optModifiedDate
        '
        Me.optModifiedDate.Location = New System.Drawing.Point(27, 24)
        Me.optModifiedDate.Name = "optModifiedDate"
        Me.optModifiedDate.Size = New System.Drawing.Size(177, 22)
        Me.optModifiedDate.TabIndex = 12
        Me.optModifiedDate.Values.Text = "Use Modification timestamp"
        '
        'txtFilter
        '
        Me.txtFilter.Location = New System.Drawing.Point(102, 142)
        Me.txtFilter.Name = "txtFilter"
        Me.txtFilter.Size = New System.Drawing.Size(298, 20)
        Me.txtFilter.TabIndex = 8
        Me.txtFilter.Text = "."
        Me.txtFilter.Visible = False
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = My.Resources.Resources.il_PurgeFile
        Me.picIcon.Location = New System.Drawing.Point(15, 428)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 111
        Me.picIcon.TabStop = False
        '
        'picFilter
        '
        Me.picFilter.BackColor = System.Drawing.Color.Transparent
        Me.picFilter.Image = My.Resources.Resources.pin_blue
        Me.picFilter.Location = New System.Drawing.Point(80, 144)
        Me.picFilter.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picFilter.Name = "picFilter"
        Me.picFilter.Size = New System.Drawing.Size(16, 16)
        Me.picFilter.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFilter.TabIndex = 131
        Me.picFilter.TabStop = False
        Me.picFilter.Visible = False
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(53, 435)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(237, 25)
        Me.cmdOk.TabIndex = 19
        Me.cmdOk.Values.Text = "&Ok"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(296, 435)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(104, 25)
        Me.cmdCancel.TabIndex = 20
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.is_PurgeFile
        Me.PictureBox1.Location = New System.Drawing.Point(53, 428)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 114
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'optPurgeFile
        '
        Me.optPurgeFile.Checked = True
        Me.optPurgeFile.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.GroupBoxCaption
        Me.optPurgeFile.Location = New System.Drawing.Point(118, 17)
        Me.optPurgeFile.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.optPurgeFile.Name = "optPurgeFile"
        Me.optPurgeFile.Size = New System.Drawing.Size(85, 26)
        Me.optPurgeFile.TabIndex = 1
        Me.optPurgeFile.Values.Text = "Single File"
        '
        'optPurgeTree
        '
        Me.optPurgeTree.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.GroupBoxCaption
        Me.optPurgeTree.Location = New System.Drawing.Point(208, 17)
        Me.optPurgeTree.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.optPurgeTree.Name = "optPurgeTree"
        Me.optPurgeTree.Size = New System.Drawing.Size(109, 26)
        Me.optPurgeTree.TabIndex = 2
        Me.optPurgeTree.Values.Text = "Directory Tree"
        '
        'picSource
        '
        Me.picSource.BackColor = System.Drawing.Color.Transparent
        Me.picSource.Image = My.Resources.Resources.pin_blue
        Me.picSource.Location = New System.Drawing.Point(17, 63)
        Me.picSource.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSource.Name = "picSource"
        Me.picSource.Size = New System.Drawing.Size(16, 16)
        Me.picSource.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSource.TabIndex = 117
        Me.picSource.TabStop = False
        '
        'txtSourcefile
        '
        Me.txtSourcefile.Location = New System.Drawing.Point(39, 61)
        Me.txtSourcefile.Name = "txtSourcefile"
        Me.txtSourcefile.Size = New System.Drawing.Size(330, 20)
        Me.txtSourcefile.TabIndex = 3
        '
        'lblOption
        '
        Me.lblOption.Location = New System.Drawing.Point(35, 39)
        Me.lblOption.Name = "lblOption"
        Me.lblOption.Size = New System.Drawing.Size(35, 22)
        Me.lblOption.TabIndex = 119
        Me.lblOption.Values.Text = "File :"
        '
        'chkPurgeEmpty
        '
        Me.chkPurgeEmpty.Location = New System.Drawing.Point(190, 87)
        Me.chkPurgeEmpty.Name = "chkPurgeEmpty"
        Me.chkPurgeEmpty.Size = New System.Drawing.Size(167, 22)
        Me.chkPurgeEmpty.TabIndex = 7
        Me.chkPurgeEmpty.Values.Text = "Remove Empty Directories"
        '
        'cmdBrowseSource
        '
        Me.cmdBrowseSource.AutoSize = True
        Me.cmdBrowseSource.Location = New System.Drawing.Point(375, 57)
        Me.cmdBrowseSource.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseSource.Name = "cmdBrowseSource"
        Me.cmdBrowseSource.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseSource.TabIndex = 4
        Me.cmdBrowseSource.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseSource.Values.Text = ""
        '
        'chkIncludeHidden
        '
        Me.chkIncludeHidden.Location = New System.Drawing.Point(39, 113)
        Me.chkIncludeHidden.Name = "chkIncludeHidden"
        Me.chkIncludeHidden.Size = New System.Drawing.Size(134, 22)
        Me.chkIncludeHidden.TabIndex = 6
        Me.chkIncludeHidden.Values.Text = "Include Hidden Files"
        '
        'chkIncludeSubdir
        '
        Me.chkIncludeSubdir.Location = New System.Drawing.Point(39, 87)
        Me.chkIncludeSubdir.Name = "chkIncludeSubdir"
        Me.chkIncludeSubdir.Size = New System.Drawing.Size(145, 22)
        Me.chkIncludeSubdir.TabIndex = 5
        Me.chkIncludeSubdir.Values.Text = "Include Subdirectories"
        '
        'KryptonPanel2
        '
        Me.KryptonPanel2.Controls.Add(Me.chkPurgeTimestamp)
        Me.KryptonPanel2.Controls.Add(Me.chkPurgeNumfiles)
        Me.KryptonPanel2.Location = New System.Drawing.Point(17, 168)
        Me.KryptonPanel2.Name = "KryptonPanel2"
        Me.KryptonPanel2.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.KryptonPanel2.Size = New System.Drawing.Size(194, 133)
        Me.KryptonPanel2.TabIndex = 137
        '
        'chkPurgeTimestamp
        '
        Me.chkPurgeTimestamp.Checked = True
        Me.chkPurgeTimestamp.Location = New System.Drawing.Point(22, 10)
        Me.chkPurgeTimestamp.Name = "chkPurgeTimestamp"
        Me.chkPurgeTimestamp.Size = New System.Drawing.Size(140, 22)
        Me.chkPurgeTimestamp.TabIndex = 9
        Me.chkPurgeTimestamp.Values.Text = "Purge files older then"
        '
        'chkPurgeNumfiles
        '
        Me.chkPurgeNumfiles.Location = New System.Drawing.Point(22, 91)
        Me.chkPurgeNumfiles.Name = "chkPurgeNumfiles"
        Me.chkPurgeNumfiles.Size = New System.Drawing.Size(136, 22)
        Me.chkPurgeNumfiles.TabIndex = 13
        Me.chkPurgeNumfiles.Values.Text = "Keep number of files"
        Me.chkPurgeNumfiles.Visible = False
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandPurgeFile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(412, 472)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandPurgeFile"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PurgeFile Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.navMove, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navMove.ResumeLayout(False)
        CType(Me.KryptonPage2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage2.ResumeLayout(False)
        Me.KryptonPage2.PerformLayout()
        CType(Me.picDestination, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.panelNumFiles, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelNumFiles.ResumeLayout(False)
        Me.panelNumFiles.PerformLayout()
        CType(Me.picNumFiles, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.panelTimestamp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelTimestamp.ResumeLayout(False)
        Me.panelTimestamp.PerformLayout()
        CType(Me.picDays, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.panelTimestamp2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelTimestamp2.ResumeLayout(False)
        Me.panelTimestamp2.PerformLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFilter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KryptonPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel2.ResumeLayout(False)
        Me.KryptonPanel2.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents optPurgeTree As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optPurgeFile As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtDays As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picDays As System.Windows.Forms.PictureBox
    Friend WithEvents chkPurgeEmpty As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkIncludeHidden As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkIncludeSubdir As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents cmdBrowseSource As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents lblOption As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtSourcefile As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picSource As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtDestination As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picDestination As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonButton1 As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents chkEnableMove As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkAutoCreate As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents optModifiedDate As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optCreationDate As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents panelTimestamp2 As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents lblFilter As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtFilter As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picFilter As System.Windows.Forms.PictureBox
    Friend WithEvents panelNumFiles As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picNumFiles As System.Windows.Forms.PictureBox
    Friend WithEvents txtNumFiles As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents chkPurgeNumfiles As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents panelTimestamp As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents chkPurgeTimestamp As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents KryptonPanel2 As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents navMove As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage2 As ComponentFactory.Krypton.Navigator.KryptonPage
End Class
