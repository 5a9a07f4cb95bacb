<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTriggerHotfolder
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTriggerHotfolder))
        Me.panelBackground = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.knFiledate = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage3 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.chkTimestamp = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.panelTimestamp = New System.Windows.Forms.Panel()
        Me.txtTimestamp = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.optTimestampAfter = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optTimestampBefore = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optTimestampExact = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.panelFileTimestampOption1 = New System.Windows.Forms.Panel()
        Me.optModificationDate = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optCreationDate = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picTimestamp = New System.Windows.Forms.PictureBox()
        Me.picPopupStabletimer = New System.Windows.Forms.PictureBox()
        Me.KryptonNavigator2 = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage2 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.chkAutoTouch = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkIncludeSubdir = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkIncludeHidden = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkAllowLockedFiles = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.grArchive = New System.Windows.Forms.GroupBox()
        Me.optArchiveOff = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optArchiveOn = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.chkSingleFileHandling = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkDirTrigger = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonGroup2 = New ComponentFactory.Krypton.Toolkit.KryptonGroup()
        Me.chkUseArchiveBit = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonNavigator1 = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage1 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.txtDOSfilter = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtFilter = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtRejectFilter = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.cmdREfilter = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picFilterReject = New System.Windows.Forms.PictureBox()
        Me.picDOSfilter = New System.Windows.Forms.PictureBox()
        Me.picFilter = New System.Windows.Forms.PictureBox()
        Me.cmdREReject = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.grReject = New System.Windows.Forms.GroupBox()
        Me.optRejectMove = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optRejectDelete = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optRejectSkip = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.panelMove = New System.Windows.Forms.Panel()
        Me.cmdBrowseRejectDir = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel22 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtRejectDir = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picRejectMove = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel8 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonNavigator6 = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage11 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.optSortBiggestFirst = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optSortZA = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optSortAZ = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optSortSmallesFirst = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optSortNewestFirst = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optSortOldestFirst = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtStabletimer = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.navHotfolder = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.pageDefault = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.picPopupHotfolder = New System.Windows.Forms.PictureBox()
        Me.cmdHotfolderRemove = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdHotfolderAdd = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmbHotfolder = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.kbBrowseLogdir = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.pageRecordset = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.picHotfolderColumn = New System.Windows.Forms.PictureBox()
        Me.txtHotfolderColumn = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel12 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picHandle = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel11 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbHandle = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.pageQuery = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.picQuery = New System.Windows.Forms.PictureBox()
        Me.txtQuery = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel16 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picQueryHotfolderColumn = New System.Windows.Forms.PictureBox()
        Me.txtQueryHotfolderColumn = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel14 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picQueryHandle = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel15 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbQueryHandle = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.cmStabletimer = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuStabletimerDefault = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuStabletimerDisable = New System.Windows.Forms.ToolStripMenuItem()
        Me.FolderBrowserDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.lblInfo = New System.Windows.Forms.ToolStripStatusLabel()
        CType(Me.panelBackground, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelBackground.SuspendLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.knFiledate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.knFiledate.SuspendLayout()
        CType(Me.KryptonPage3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage3.SuspendLayout()
        Me.panelTimestamp.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.panelFileTimestampOption1.SuspendLayout()
        CType(Me.picTimestamp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPopupStabletimer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonNavigator2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonNavigator2.SuspendLayout()
        CType(Me.KryptonPage2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage2.SuspendLayout()
        Me.grArchive.SuspendLayout()
        CType(Me.KryptonGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroup2.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonGroup2.SuspendLayout()
        CType(Me.KryptonNavigator1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonNavigator1.SuspendLayout()
        CType(Me.KryptonPage1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage1.SuspendLayout()
        CType(Me.picFilterReject, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDOSfilter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFilter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grReject.SuspendLayout()
        Me.panelMove.SuspendLayout()
        CType(Me.picRejectMove, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonNavigator6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonNavigator6.SuspendLayout()
        CType(Me.KryptonPage11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage11.SuspendLayout()
        CType(Me.navHotfolder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navHotfolder.SuspendLayout()
        CType(Me.pageDefault, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageDefault.SuspendLayout()
        CType(Me.picPopupHotfolder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbHotfolder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageRecordset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageRecordset.SuspendLayout()
        CType(Me.picHotfolderColumn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHandle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbHandle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageQuery, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageQuery.SuspendLayout()
        CType(Me.picQuery, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picQueryHotfolderColumn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picQueryHandle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbQueryHandle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmStabletimer.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'panelBackground
        '
        Me.panelBackground.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.panelBackground.Controls.Add(Me.picIcon)
        Me.panelBackground.Controls.Add(Me.cmdOk)
        Me.panelBackground.Controls.Add(Me.cmdCancel)
        Me.panelBackground.Controls.Add(Me.knFiledate)
        Me.panelBackground.Controls.Add(Me.picPopupStabletimer)
        Me.panelBackground.Controls.Add(Me.KryptonNavigator2)
        Me.panelBackground.Controls.Add(Me.KryptonNavigator1)
        Me.panelBackground.Controls.Add(Me.KryptonNavigator6)
        Me.panelBackground.Controls.Add(Me.KryptonLabel6)
        Me.panelBackground.Controls.Add(Me.txtStabletimer)
        Me.panelBackground.Controls.Add(Me.KryptonLabel5)
        Me.panelBackground.Controls.Add(Me.navHotfolder)
        Me.panelBackground.Location = New System.Drawing.Point(0, 0)
        Me.panelBackground.Name = "panelBackground"
        Me.panelBackground.PanelBackStyle = CType(19, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.panelBackground.Size = New System.Drawing.Size(911, 403)
        Me.panelBackground.TabIndex = 0
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = CType(resources.GetObject("picIcon.Image"), System.Drawing.Image)
        Me.picIcon.Location = New System.Drawing.Point(11, 359)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 122
        Me.picIcon.TabStop = False
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(49, 366)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(697, 25)
        Me.cmdOk.TabIndex = 36
        Me.cmdOk.Values.Text = "&Ok"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(752, 366)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(147, 25)
        Me.cmdCancel.TabIndex = 0
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'knFiledate
        '
        Me.knFiledate.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.knFiledate.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.knFiledate.Group.GroupBorderStyle = CType(24, ComponentFactory.Krypton.Toolkit.PaletteBorderStyle)
        Me.knFiledate.Header.HeaderStylePrimary = CType(1, ComponentFactory.Krypton.Toolkit.HeaderStyle)
        Me.knFiledate.Header.HeaderVisibleSecondary = False
        Me.knFiledate.Location = New System.Drawing.Point(701, 96)
        Me.knFiledate.Name = "knFiledate"
        Me.knFiledate.NavigatorMode = CType(15, ComponentFactory.Krypton.Navigator.NavigatorMode)
        Me.knFiledate.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage3})
        Me.knFiledate.SelectedIndex = 0
        Me.knFiledate.Size = New System.Drawing.Size(198, 258)
        Me.knFiledate.TabIndex = 155
        Me.knFiledate.Text = "KryptonNavigator3"
        '
        'KryptonPage3
        '
        Me.KryptonPage3.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage3.Controls.Add(Me.chkTimestamp)
        Me.KryptonPage3.Controls.Add(Me.panelTimestamp)
        Me.KryptonPage3.Flags = 65534
        Me.KryptonPage3.LastVisibleSet = True
        Me.KryptonPage3.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage3.Name = "KryptonPage3"
        Me.KryptonPage3.Size = New System.Drawing.Size(194, 234)
        Me.KryptonPage3.Text = "KryptonPage3"
        Me.KryptonPage3.TextTitle = "Timestamp"
        Me.KryptonPage3.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage3.UniqueName = "2D92334A73E7435E239A6F325DD19AB9"
        '
        'chkTimestamp
        '
        Me.chkTimestamp.Location = New System.Drawing.Point(8, 6)
        Me.chkTimestamp.Name = "chkTimestamp"
        Me.chkTimestamp.Size = New System.Drawing.Size(107, 20)
        Me.chkTimestamp.TabIndex = 29
        Me.chkTimestamp.Values.Text = "Use Timestamp"
        '
        'panelTimestamp
        '
        Me.panelTimestamp.BackColor = System.Drawing.Color.Transparent
        Me.panelTimestamp.Controls.Add(Me.txtTimestamp)
        Me.panelTimestamp.Controls.Add(Me.KryptonLabel3)
        Me.panelTimestamp.Controls.Add(Me.Panel1)
        Me.panelTimestamp.Controls.Add(Me.panelFileTimestampOption1)
        Me.panelTimestamp.Controls.Add(Me.KryptonLabel2)
        Me.panelTimestamp.Controls.Add(Me.picTimestamp)
        Me.panelTimestamp.Enabled = False
        Me.panelTimestamp.Location = New System.Drawing.Point(3, 25)
        Me.panelTimestamp.Name = "panelTimestamp"
        Me.panelTimestamp.Size = New System.Drawing.Size(188, 205)
        Me.panelTimestamp.TabIndex = 157
        '
        'txtTimestamp
        '
        Me.txtTimestamp.Location = New System.Drawing.Point(28, 178)
        Me.txtTimestamp.Margin = New System.Windows.Forms.Padding(3, 1, 3, 3)
        Me.txtTimestamp.Name = "txtTimestamp"
        Me.txtTimestamp.Size = New System.Drawing.Size(156, 22)
        Me.txtTimestamp.StateCommon.Content.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTimestamp.TabIndex = 35
        Me.ToolTip1.SetToolTip(Me.txtTimestamp, "Standard filter (like *.* or *.txt or ?.txt)")
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.LabelStyle = CType(10, ComponentFactory.Krypton.Toolkit.LabelStyle)
        Me.KryptonLabel3.Location = New System.Drawing.Point(3, 59)
        Me.KryptonLabel3.Margin = New System.Windows.Forms.Padding(0, 10, 3, 0)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(148, 26)
        Me.KryptonLabel3.TabIndex = 157
        Me.KryptonLabel3.Values.Text = "File timestamp must be"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.optTimestampAfter)
        Me.Panel1.Controls.Add(Me.optTimestampBefore)
        Me.Panel1.Controls.Add(Me.optTimestampExact)
        Me.Panel1.Location = New System.Drawing.Point(6, 75)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(166, 76)
        Me.Panel1.TabIndex = 156
        '
        'optTimestampAfter
        '
        Me.optTimestampAfter.Location = New System.Drawing.Point(22, 53)
        Me.optTimestampAfter.Name = "optTimestampAfter"
        Me.optTimestampAfter.Size = New System.Drawing.Size(61, 20)
        Me.optTimestampAfter.TabIndex = 34
        Me.optTimestampAfter.Values.Text = "After ..."
        '
        'optTimestampBefore
        '
        Me.optTimestampBefore.Checked = True
        Me.optTimestampBefore.Location = New System.Drawing.Point(22, 30)
        Me.optTimestampBefore.Name = "optTimestampBefore"
        Me.optTimestampBefore.Size = New System.Drawing.Size(69, 20)
        Me.optTimestampBefore.TabIndex = 33
        Me.optTimestampBefore.Values.Text = "Before ..."
        '
        'optTimestampExact
        '
        Me.optTimestampExact.Checked = True
        Me.optTimestampExact.Location = New System.Drawing.Point(22, 7)
        Me.optTimestampExact.Name = "optTimestampExact"
        Me.optTimestampExact.Size = New System.Drawing.Size(129, 20)
        Me.optTimestampExact.TabIndex = 32
        Me.optTimestampExact.Values.Text = "Exact Match With ..."
        '
        'panelFileTimestampOption1
        '
        Me.panelFileTimestampOption1.BackColor = System.Drawing.Color.Transparent
        Me.panelFileTimestampOption1.Controls.Add(Me.optModificationDate)
        Me.panelFileTimestampOption1.Controls.Add(Me.optCreationDate)
        Me.panelFileTimestampOption1.Location = New System.Drawing.Point(25, 1)
        Me.panelFileTimestampOption1.Name = "panelFileTimestampOption1"
        Me.panelFileTimestampOption1.Size = New System.Drawing.Size(151, 51)
        Me.panelFileTimestampOption1.TabIndex = 14
        '
        'optModificationDate
        '
        Me.optModificationDate.Location = New System.Drawing.Point(3, 26)
        Me.optModificationDate.Name = "optModificationDate"
        Me.optModificationDate.Size = New System.Drawing.Size(144, 20)
        Me.optModificationDate.TabIndex = 31
        Me.optModificationDate.Values.Text = "Use Modification Date"
        '
        'optCreationDate
        '
        Me.optCreationDate.Checked = True
        Me.optCreationDate.Location = New System.Drawing.Point(3, 3)
        Me.optCreationDate.Name = "optCreationDate"
        Me.optCreationDate.Size = New System.Drawing.Size(121, 20)
        Me.optCreationDate.TabIndex = 30
        Me.optCreationDate.Values.Text = "Use Creation Date"
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(22, 157)
        Me.KryptonLabel2.Margin = New System.Windows.Forms.Padding(0, 10, 3, 0)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(142, 20)
        Me.KryptonLabel2.TabIndex = 154
        Me.ToolTip1.SetToolTip(Me.KryptonLabel2, "Timestamp to compare with")
        Me.KryptonLabel2.Values.Text = "dd-mm-yyyy {hh:mm:ss}"
        '
        'picTimestamp
        '
        Me.picTimestamp.BackColor = System.Drawing.Color.Transparent
        Me.picTimestamp.Image = My.Resources.Resources.pin_green
        Me.picTimestamp.Location = New System.Drawing.Point(6, 179)
        Me.picTimestamp.Name = "picTimestamp"
        Me.picTimestamp.Size = New System.Drawing.Size(16, 16)
        Me.picTimestamp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTimestamp.TabIndex = 155
        Me.picTimestamp.TabStop = False
        '
        'picPopupStabletimer
        '
        Me.picPopupStabletimer.BackColor = System.Drawing.Color.Transparent
        Me.picPopupStabletimer.Image = My.Resources.Resources.pin_green
        Me.picPopupStabletimer.Location = New System.Drawing.Point(84, 67)
        Me.picPopupStabletimer.Name = "picPopupStabletimer"
        Me.picPopupStabletimer.Size = New System.Drawing.Size(16, 16)
        Me.picPopupStabletimer.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPopupStabletimer.TabIndex = 127
        Me.picPopupStabletimer.TabStop = False
        '
        'KryptonNavigator2
        '
        Me.KryptonNavigator2.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.KryptonNavigator2.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.KryptonNavigator2.Group.GroupBorderStyle = CType(24, ComponentFactory.Krypton.Toolkit.PaletteBorderStyle)
        Me.KryptonNavigator2.Header.HeaderStylePrimary = CType(1, ComponentFactory.Krypton.Toolkit.HeaderStyle)
        Me.KryptonNavigator2.Header.HeaderVisibleSecondary = False
        Me.KryptonNavigator2.Location = New System.Drawing.Point(393, 203)
        Me.KryptonNavigator2.Name = "KryptonNavigator2"
        Me.KryptonNavigator2.NavigatorMode = CType(15, ComponentFactory.Krypton.Navigator.NavigatorMode)
        Me.KryptonNavigator2.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage2})
        Me.KryptonNavigator2.SelectedIndex = 0
        Me.KryptonNavigator2.Size = New System.Drawing.Size(302, 151)
        Me.KryptonNavigator2.TabIndex = 154
        Me.KryptonNavigator2.Text = "KryptonNavigator2"
        '
        'KryptonPage2
        '
        Me.KryptonPage2.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage2.Controls.Add(Me.chkAutoTouch)
        Me.KryptonPage2.Controls.Add(Me.chkIncludeSubdir)
        Me.KryptonPage2.Controls.Add(Me.chkIncludeHidden)
        Me.KryptonPage2.Controls.Add(Me.chkAllowLockedFiles)
        Me.KryptonPage2.Controls.Add(Me.grArchive)
        Me.KryptonPage2.Controls.Add(Me.chkSingleFileHandling)
        Me.KryptonPage2.Controls.Add(Me.chkDirTrigger)
        Me.KryptonPage2.Controls.Add(Me.KryptonGroup2)
        Me.KryptonPage2.Controls.Add(Me.chkUseArchiveBit)
        Me.KryptonPage2.Flags = 65534
        Me.KryptonPage2.LastVisibleSet = True
        Me.KryptonPage2.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage2.Name = "KryptonPage2"
        Me.KryptonPage2.Size = New System.Drawing.Size(298, 127)
        Me.KryptonPage2.Text = "KryptonPage2"
        Me.KryptonPage2.TextTitle = "Options"
        Me.KryptonPage2.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage2.UniqueName = "79FFAC060E8041D41296B337D770BD75"
        '
        'chkAutoTouch
        '
        Me.chkAutoTouch.Location = New System.Drawing.Point(164, 64)
        Me.chkAutoTouch.Name = "chkAutoTouch"
        Me.chkAutoTouch.Size = New System.Drawing.Size(87, 20)
        Me.chkAutoTouch.TabIndex = 25
        Me.chkAutoTouch.Values.Text = "Auto Touch"
        '
        'chkIncludeSubdir
        '
        Me.chkIncludeSubdir.Location = New System.Drawing.Point(13, 12)
        Me.chkIncludeSubdir.Name = "chkIncludeSubdir"
        Me.chkIncludeSubdir.Size = New System.Drawing.Size(145, 20)
        Me.chkIncludeSubdir.TabIndex = 20
        Me.chkIncludeSubdir.Values.Text = "Include Subdirectories"
        '
        'chkIncludeHidden
        '
        Me.chkIncludeHidden.Location = New System.Drawing.Point(13, 38)
        Me.chkIncludeHidden.Name = "chkIncludeHidden"
        Me.chkIncludeHidden.Size = New System.Drawing.Size(134, 20)
        Me.chkIncludeHidden.TabIndex = 22
        Me.chkIncludeHidden.Values.Text = "Include Hidden Files"
        '
        'chkAllowLockedFiles
        '
        Me.chkAllowLockedFiles.Location = New System.Drawing.Point(164, 12)
        Me.chkAllowLockedFiles.Name = "chkAllowLockedFiles"
        Me.chkAllowLockedFiles.Size = New System.Drawing.Size(123, 20)
        Me.chkAllowLockedFiles.TabIndex = 21
        Me.chkAllowLockedFiles.Values.Text = "Allow Locked Files"
        '
        'grArchive
        '
        Me.grArchive.BackColor = System.Drawing.Color.Transparent
        Me.grArchive.Controls.Add(Me.optArchiveOff)
        Me.grArchive.Controls.Add(Me.optArchiveOn)
        Me.grArchive.Enabled = False
        Me.grArchive.Location = New System.Drawing.Point(164, 83)
        Me.grArchive.Name = "grArchive"
        Me.grArchive.Size = New System.Drawing.Size(110, 39)
        Me.grArchive.TabIndex = 140
        Me.grArchive.TabStop = False
        '
        'optArchiveOff
        '
        Me.optArchiveOff.Location = New System.Drawing.Point(57, 12)
        Me.optArchiveOff.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.optArchiveOff.Name = "optArchiveOff"
        Me.optArchiveOff.Size = New System.Drawing.Size(40, 20)
        Me.optArchiveOff.TabIndex = 28
        Me.optArchiveOff.Values.Text = "Off"
        '
        'optArchiveOn
        '
        Me.optArchiveOn.Checked = True
        Me.optArchiveOn.Location = New System.Drawing.Point(12, 12)
        Me.optArchiveOn.Margin = New System.Windows.Forms.Padding(5, 3, 3, 0)
        Me.optArchiveOn.Name = "optArchiveOn"
        Me.optArchiveOn.Size = New System.Drawing.Size(39, 20)
        Me.optArchiveOn.TabIndex = 27
        Me.optArchiveOn.Values.Text = "On"
        '
        'chkSingleFileHandling
        '
        Me.chkSingleFileHandling.Location = New System.Drawing.Point(164, 38)
        Me.chkSingleFileHandling.Name = "chkSingleFileHandling"
        Me.chkSingleFileHandling.Size = New System.Drawing.Size(132, 20)
        Me.chkSingleFileHandling.TabIndex = 23
        Me.chkSingleFileHandling.Values.Text = "Single File Handling"
        '
        'chkDirTrigger
        '
        Me.chkDirTrigger.Location = New System.Drawing.Point(13, 64)
        Me.chkDirTrigger.Name = "chkDirTrigger"
        Me.chkDirTrigger.Size = New System.Drawing.Size(116, 20)
        Me.chkDirTrigger.TabIndex = 24
        Me.ToolTip1.SetToolTip(Me.chkDirTrigger, "trigger when a directory is created")
        Me.chkDirTrigger.Values.Text = "Directory Trigger"
        '
        'KryptonGroup2
        '
        Me.KryptonGroup2.GroupBackStyle = CType(50, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.KryptonGroup2.Location = New System.Drawing.Point(123, 103)
        Me.KryptonGroup2.Name = "KryptonGroup2"
        Me.KryptonGroup2.Size = New System.Drawing.Size(56, 2)
        Me.KryptonGroup2.TabIndex = 137
        '
        'chkUseArchiveBit
        '
        Me.chkUseArchiveBit.Location = New System.Drawing.Point(13, 94)
        Me.chkUseArchiveBit.Name = "chkUseArchiveBit"
        Me.chkUseArchiveBit.Size = New System.Drawing.Size(107, 20)
        Me.chkUseArchiveBit.TabIndex = 26
        Me.chkUseArchiveBit.Values.Text = "Use Archive-bit"
        '
        'KryptonNavigator1
        '
        Me.KryptonNavigator1.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.KryptonNavigator1.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.KryptonNavigator1.Group.GroupBorderStyle = CType(24, ComponentFactory.Krypton.Toolkit.PaletteBorderStyle)
        Me.KryptonNavigator1.Header.HeaderStylePrimary = CType(1, ComponentFactory.Krypton.Toolkit.HeaderStyle)
        Me.KryptonNavigator1.Header.HeaderVisibleSecondary = False
        Me.KryptonNavigator1.Location = New System.Drawing.Point(11, 96)
        Me.KryptonNavigator1.Name = "KryptonNavigator1"
        Me.KryptonNavigator1.NavigatorMode = CType(15, ComponentFactory.Krypton.Navigator.NavigatorMode)
        Me.KryptonNavigator1.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage1})
        Me.KryptonNavigator1.SelectedIndex = 0
        Me.KryptonNavigator1.Size = New System.Drawing.Size(376, 258)
        Me.KryptonNavigator1.TabIndex = 153
        Me.KryptonNavigator1.Text = "KryptonNavigator1"
        '
        'KryptonPage1
        '
        Me.KryptonPage1.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage1.Controls.Add(Me.txtDOSfilter)
        Me.KryptonPage1.Controls.Add(Me.txtFilter)
        Me.KryptonPage1.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPage1.Controls.Add(Me.txtRejectFilter)
        Me.KryptonPage1.Controls.Add(Me.cmdREfilter)
        Me.KryptonPage1.Controls.Add(Me.KryptonLabel7)
        Me.KryptonPage1.Controls.Add(Me.picFilterReject)
        Me.KryptonPage1.Controls.Add(Me.picDOSfilter)
        Me.KryptonPage1.Controls.Add(Me.picFilter)
        Me.KryptonPage1.Controls.Add(Me.cmdREReject)
        Me.KryptonPage1.Controls.Add(Me.grReject)
        Me.KryptonPage1.Controls.Add(Me.KryptonLabel8)
        Me.KryptonPage1.Flags = 65534
        Me.KryptonPage1.LastVisibleSet = True
        Me.KryptonPage1.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage1.Name = "KryptonPage1"
        Me.KryptonPage1.Size = New System.Drawing.Size(372, 234)
        Me.KryptonPage1.Text = "KryptonPage1"
        Me.KryptonPage1.TextTitle = "Filters"
        Me.KryptonPage1.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage1.UniqueName = "2D92334A73E7435E239A6F325DD19AB9"
        '
        'txtDOSfilter
        '
        Me.txtDOSfilter.Location = New System.Drawing.Point(30, 32)
        Me.txtDOSfilter.Margin = New System.Windows.Forms.Padding(3, 1, 3, 3)
        Me.txtDOSfilter.Name = "txtDOSfilter"
        Me.txtDOSfilter.Size = New System.Drawing.Size(331, 22)
        Me.txtDOSfilter.StateCommon.Content.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDOSfilter.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.txtDOSfilter, "Standard filter (like *.* or *.txt or ?.txt)")
        '
        'txtFilter
        '
        Me.txtFilter.Location = New System.Drawing.Point(30, 77)
        Me.txtFilter.Margin = New System.Windows.Forms.Padding(3, 1, 3, 3)
        Me.txtFilter.Name = "txtFilter"
        Me.txtFilter.Size = New System.Drawing.Size(300, 25)
        Me.txtFilter.StateCommon.Content.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFilter.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.txtFilter, "Use standard reg-exp delimiter | (pipe) to specify more then one filter")
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(26, 11)
        Me.KryptonLabel1.Margin = New System.Windows.Forms.Padding(0, 10, 3, 0)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(126, 20)
        Me.KryptonLabel1.TabIndex = 151
        Me.KryptonLabel1.Values.Text = "Pre-filter (wildcards) :"
        '
        'txtRejectFilter
        '
        Me.txtRejectFilter.Location = New System.Drawing.Point(30, 129)
        Me.txtRejectFilter.Margin = New System.Windows.Forms.Padding(3, 1, 3, 3)
        Me.txtRejectFilter.Name = "txtRejectFilter"
        Me.txtRejectFilter.Size = New System.Drawing.Size(300, 25)
        Me.txtRejectFilter.StateCommon.Content.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtRejectFilter.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.txtRejectFilter, "Use standard reg-exp delimiter | (pipe) to specify more then one filter")
        '
        'cmdREfilter
        '
        Me.cmdREfilter.Location = New System.Drawing.Point(336, 71)
        Me.cmdREfilter.Margin = New System.Windows.Forms.Padding(3, 3, 5, 3)
        Me.cmdREfilter.Name = "cmdREfilter"
        Me.cmdREfilter.Size = New System.Drawing.Size(28, 28)
        Me.cmdREfilter.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.cmdREfilter, "edit and test filter")
        Me.cmdREfilter.Values.Image = My.Resources.Resources.document_zoom_in
        Me.cmdREfilter.Values.Text = ""
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(26, 56)
        Me.KryptonLabel7.Margin = New System.Windows.Forms.Padding(0, 3, 3, 0)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(156, 20)
        Me.KryptonLabel7.TabIndex = 141
        Me.KryptonLabel7.Values.Text = "Filter (regular-expression) :"
        '
        'picFilterReject
        '
        Me.picFilterReject.BackColor = System.Drawing.Color.Transparent
        Me.picFilterReject.Image = My.Resources.Resources.pin_green
        Me.picFilterReject.Location = New System.Drawing.Point(8, 132)
        Me.picFilterReject.Name = "picFilterReject"
        Me.picFilterReject.Size = New System.Drawing.Size(16, 16)
        Me.picFilterReject.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFilterReject.TabIndex = 145
        Me.picFilterReject.TabStop = False
        '
        'picDOSfilter
        '
        Me.picDOSfilter.BackColor = System.Drawing.Color.Transparent
        Me.picDOSfilter.Image = My.Resources.Resources.pin_green
        Me.picDOSfilter.Location = New System.Drawing.Point(8, 33)
        Me.picDOSfilter.Name = "picDOSfilter"
        Me.picDOSfilter.Size = New System.Drawing.Size(16, 16)
        Me.picDOSfilter.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDOSfilter.TabIndex = 152
        Me.picDOSfilter.TabStop = False
        '
        'picFilter
        '
        Me.picFilter.BackColor = System.Drawing.Color.Transparent
        Me.picFilter.Image = My.Resources.Resources.pin_green
        Me.picFilter.Location = New System.Drawing.Point(8, 80)
        Me.picFilter.Name = "picFilter"
        Me.picFilter.Size = New System.Drawing.Size(16, 16)
        Me.picFilter.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFilter.TabIndex = 142
        Me.picFilter.TabStop = False
        '
        'cmdREReject
        '
        Me.cmdREReject.Location = New System.Drawing.Point(336, 123)
        Me.cmdREReject.Margin = New System.Windows.Forms.Padding(3, 3, 5, 3)
        Me.cmdREReject.Name = "cmdREReject"
        Me.cmdREReject.Size = New System.Drawing.Size(28, 28)
        Me.cmdREReject.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.cmdREReject, "edit and test filter")
        Me.cmdREReject.Values.Image = My.Resources.Resources.document_zoom_in
        Me.cmdREReject.Values.Text = ""
        '
        'grReject
        '
        Me.grReject.BackColor = System.Drawing.Color.Transparent
        Me.grReject.Controls.Add(Me.optRejectMove)
        Me.grReject.Controls.Add(Me.optRejectDelete)
        Me.grReject.Controls.Add(Me.optRejectSkip)
        Me.grReject.Controls.Add(Me.panelMove)
        Me.grReject.Enabled = False
        Me.grReject.Location = New System.Drawing.Point(30, 158)
        Me.grReject.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.grReject.Name = "grReject"
        Me.grReject.Size = New System.Drawing.Size(334, 69)
        Me.grReject.TabIndex = 147
        Me.grReject.TabStop = False
        Me.grReject.Text = "Reject Option"
        '
        'optRejectMove
        '
        Me.optRejectMove.Location = New System.Drawing.Point(236, 17)
        Me.optRejectMove.Margin = New System.Windows.Forms.Padding(5, 3, 3, 0)
        Me.optRejectMove.Name = "optRejectMove"
        Me.optRejectMove.Size = New System.Drawing.Size(53, 20)
        Me.optRejectMove.TabIndex = 14
        Me.optRejectMove.Values.Text = "Move"
        '
        'optRejectDelete
        '
        Me.optRejectDelete.Location = New System.Drawing.Point(170, 17)
        Me.optRejectDelete.Margin = New System.Windows.Forms.Padding(5, 3, 3, 0)
        Me.optRejectDelete.Name = "optRejectDelete"
        Me.optRejectDelete.Size = New System.Drawing.Size(58, 20)
        Me.optRejectDelete.TabIndex = 13
        Me.optRejectDelete.Values.Text = "Delete"
        '
        'optRejectSkip
        '
        Me.optRejectSkip.Checked = True
        Me.optRejectSkip.Location = New System.Drawing.Point(117, 17)
        Me.optRejectSkip.Margin = New System.Windows.Forms.Padding(5, 3, 3, 0)
        Me.optRejectSkip.Name = "optRejectSkip"
        Me.optRejectSkip.Size = New System.Drawing.Size(45, 20)
        Me.optRejectSkip.TabIndex = 12
        Me.optRejectSkip.Values.Text = "Skip"
        '
        'panelMove
        '
        Me.panelMove.BackColor = System.Drawing.Color.Transparent
        Me.panelMove.Controls.Add(Me.cmdBrowseRejectDir)
        Me.panelMove.Controls.Add(Me.KryptonLabel22)
        Me.panelMove.Controls.Add(Me.txtRejectDir)
        Me.panelMove.Controls.Add(Me.picRejectMove)
        Me.panelMove.Enabled = False
        Me.panelMove.Location = New System.Drawing.Point(-4, 37)
        Me.panelMove.Name = "panelMove"
        Me.panelMove.Size = New System.Drawing.Size(340, 28)
        Me.panelMove.TabIndex = 155
        '
        'cmdBrowseRejectDir
        '
        Me.cmdBrowseRejectDir.AutoSize = True
        Me.cmdBrowseRejectDir.Location = New System.Drawing.Point(310, 1)
        Me.cmdBrowseRejectDir.Name = "cmdBrowseRejectDir"
        Me.cmdBrowseRejectDir.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseRejectDir.TabIndex = 16
        Me.cmdBrowseRejectDir.Values.Image = CType(resources.GetObject("cmdBrowseRejectDir.Values.Image"), System.Drawing.Image)
        Me.cmdBrowseRejectDir.Values.Text = ""
        '
        'KryptonLabel22
        '
        Me.KryptonLabel22.Location = New System.Drawing.Point(6, 5)
        Me.KryptonLabel22.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel22.Name = "KryptonLabel22"
        Me.KryptonLabel22.Size = New System.Drawing.Size(33, 20)
        Me.KryptonLabel22.TabIndex = 11
        Me.KryptonLabel22.Values.Text = "Dir :"
        '
        'txtRejectDir
        '
        Me.txtRejectDir.Location = New System.Drawing.Point(61, 5)
        Me.txtRejectDir.Name = "txtRejectDir"
        Me.txtRejectDir.Size = New System.Drawing.Size(243, 23)
        Me.txtRejectDir.TabIndex = 15
        '
        'picRejectMove
        '
        Me.picRejectMove.BackColor = System.Drawing.Color.Transparent
        Me.picRejectMove.Image = My.Resources.Resources.pin_green
        Me.picRejectMove.Location = New System.Drawing.Point(39, 7)
        Me.picRejectMove.Name = "picRejectMove"
        Me.picRejectMove.Size = New System.Drawing.Size(16, 16)
        Me.picRejectMove.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRejectMove.TabIndex = 12
        Me.picRejectMove.TabStop = False
        '
        'KryptonLabel8
        '
        Me.KryptonLabel8.Location = New System.Drawing.Point(26, 108)
        Me.KryptonLabel8.Margin = New System.Windows.Forms.Padding(0, 3, 3, 0)
        Me.KryptonLabel8.Name = "KryptonLabel8"
        Me.KryptonLabel8.Size = New System.Drawing.Size(192, 20)
        Me.KryptonLabel8.TabIndex = 144
        Me.KryptonLabel8.Values.Text = "Reject Filter (regular-expression) :"
        '
        'KryptonNavigator6
        '
        Me.KryptonNavigator6.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.KryptonNavigator6.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.KryptonNavigator6.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.KryptonNavigator6.Group.GroupBorderStyle = CType(24, ComponentFactory.Krypton.Toolkit.PaletteBorderStyle)
        Me.KryptonNavigator6.Header.HeaderStylePrimary = CType(1, ComponentFactory.Krypton.Toolkit.HeaderStyle)
        Me.KryptonNavigator6.Header.HeaderVisibleSecondary = False
        Me.KryptonNavigator6.Location = New System.Drawing.Point(393, 96)
        Me.KryptonNavigator6.Name = "KryptonNavigator6"
        Me.KryptonNavigator6.NavigatorMode = CType(15, ComponentFactory.Krypton.Navigator.NavigatorMode)
        Me.KryptonNavigator6.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage11})
        Me.KryptonNavigator6.SelectedIndex = 0
        Me.KryptonNavigator6.Size = New System.Drawing.Size(302, 101)
        Me.KryptonNavigator6.TabIndex = 148
        Me.KryptonNavigator6.Text = "KryptonNavigator6"
        '
        'KryptonPage11
        '
        Me.KryptonPage11.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage11.Controls.Add(Me.optSortBiggestFirst)
        Me.KryptonPage11.Controls.Add(Me.optSortZA)
        Me.KryptonPage11.Controls.Add(Me.optSortAZ)
        Me.KryptonPage11.Controls.Add(Me.optSortSmallesFirst)
        Me.KryptonPage11.Controls.Add(Me.optSortNewestFirst)
        Me.KryptonPage11.Controls.Add(Me.optSortOldestFirst)
        Me.KryptonPage11.Flags = 65535
        Me.KryptonPage11.LastVisibleSet = True
        Me.KryptonPage11.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage11.Name = "KryptonPage11"
        Me.KryptonPage11.Size = New System.Drawing.Size(298, 77)
        Me.KryptonPage11.Text = "KryptonPage11"
        Me.KryptonPage11.TextTitle = "Sort Order"
        Me.KryptonPage11.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage11.UniqueName = "BB2666AC63D9441CBB2666AC63D9441C"
        '
        'optSortBiggestFirst
        '
        Me.optSortBiggestFirst.Location = New System.Drawing.Point(131, 29)
        Me.optSortBiggestFirst.Margin = New System.Windows.Forms.Padding(5, 3, 3, 0)
        Me.optSortBiggestFirst.Name = "optSortBiggestFirst"
        Me.optSortBiggestFirst.Size = New System.Drawing.Size(89, 20)
        Me.optSortBiggestFirst.TabIndex = 17
        Me.optSortBiggestFirst.Values.Text = "Biggest First"
        '
        'optSortZA
        '
        Me.optSortZA.Location = New System.Drawing.Point(131, 52)
        Me.optSortZA.Margin = New System.Windows.Forms.Padding(5, 3, 3, 0)
        Me.optSortZA.Name = "optSortZA"
        Me.optSortZA.Size = New System.Drawing.Size(95, 20)
        Me.optSortZA.TabIndex = 19
        Me.optSortZA.Values.Text = "Filename Z-A"
        '
        'optSortAZ
        '
        Me.optSortAZ.Location = New System.Drawing.Point(13, 52)
        Me.optSortAZ.Margin = New System.Windows.Forms.Padding(5, 3, 3, 0)
        Me.optSortAZ.Name = "optSortAZ"
        Me.optSortAZ.Size = New System.Drawing.Size(95, 20)
        Me.optSortAZ.TabIndex = 18
        Me.optSortAZ.Values.Text = "Filename A-Z"
        '
        'optSortSmallesFirst
        '
        Me.optSortSmallesFirst.Location = New System.Drawing.Point(13, 29)
        Me.optSortSmallesFirst.Margin = New System.Windows.Forms.Padding(5, 3, 3, 0)
        Me.optSortSmallesFirst.Name = "optSortSmallesFirst"
        Me.optSortSmallesFirst.Size = New System.Drawing.Size(94, 20)
        Me.optSortSmallesFirst.TabIndex = 15
        Me.optSortSmallesFirst.Values.Text = "Smallest First"
        '
        'optSortNewestFirst
        '
        Me.optSortNewestFirst.Location = New System.Drawing.Point(131, 6)
        Me.optSortNewestFirst.Margin = New System.Windows.Forms.Padding(5, 3, 3, 0)
        Me.optSortNewestFirst.Name = "optSortNewestFirst"
        Me.optSortNewestFirst.Size = New System.Drawing.Size(89, 20)
        Me.optSortNewestFirst.TabIndex = 15
        Me.optSortNewestFirst.Values.Text = "Newest First"
        '
        'optSortOldestFirst
        '
        Me.optSortOldestFirst.Checked = True
        Me.optSortOldestFirst.Location = New System.Drawing.Point(13, 6)
        Me.optSortOldestFirst.Margin = New System.Windows.Forms.Padding(5, 3, 3, 0)
        Me.optSortOldestFirst.Name = "optSortOldestFirst"
        Me.optSortOldestFirst.Size = New System.Drawing.Size(84, 20)
        Me.optSortOldestFirst.TabIndex = 14
        Me.optSortOldestFirst.Values.Text = "Oldest First"
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.Location = New System.Drawing.Point(185, 65)
        Me.KryptonLabel6.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(31, 20)
        Me.KryptonLabel6.TabIndex = 139
        Me.KryptonLabel6.Values.Text = "sec."
        '
        'txtStabletimer
        '
        Me.txtStabletimer.Location = New System.Drawing.Point(106, 65)
        Me.txtStabletimer.Name = "txtStabletimer"
        Me.txtStabletimer.Size = New System.Drawing.Size(79, 23)
        Me.txtStabletimer.TabIndex = 5
        Me.txtStabletimer.Text = "20"
        Me.txtStabletimer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(11, 65)
        Me.KryptonLabel5.Margin = New System.Windows.Forms.Padding(10, 10, 0, 3)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(78, 20)
        Me.KryptonLabel5.TabIndex = 126
        Me.KryptonLabel5.Values.Text = "Stable time :"
        '
        'navHotfolder
        '
        Me.navHotfolder.AllowPageReorder = False
        Me.navHotfolder.AllowTabFocus = False
        Me.navHotfolder.Bar.ItemAlignment = CType(2, ComponentFactory.Krypton.Toolkit.RelativePositionAlign)
        Me.navHotfolder.Bar.ItemSizing = CType(3, ComponentFactory.Krypton.Navigator.BarItemSizing)
        Me.navHotfolder.Bar.TabBorderStyle = CType(2, ComponentFactory.Krypton.Toolkit.TabBorderStyle)
        Me.navHotfolder.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navHotfolder.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navHotfolder.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navHotfolder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.navHotfolder.Header.HeaderValuesPrimary.Heading = ""
        Me.navHotfolder.Header.HeaderValuesPrimary.MapHeading = ComponentFactory.Krypton.Navigator.MapKryptonPageText.None
        Me.navHotfolder.Header.HeaderValuesSecondary.Heading = ""
        Me.navHotfolder.Header.HeaderValuesSecondary.MapDescription = CType(8, ComponentFactory.Krypton.Navigator.MapKryptonPageText)
        Me.navHotfolder.Header.HeaderVisibleBar = False
        Me.navHotfolder.Location = New System.Drawing.Point(0, 0)
        Me.navHotfolder.Name = "navHotfolder"
        Me.navHotfolder.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.pageDefault, Me.pageRecordset, Me.pageQuery})
        Me.navHotfolder.SelectedIndex = 0
        Me.navHotfolder.Size = New System.Drawing.Size(911, 403)
        Me.navHotfolder.TabIndex = 156
        Me.navHotfolder.Text = "KryptonNavigator3"
        '
        'pageDefault
        '
        Me.pageDefault.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageDefault.Controls.Add(Me.picPopupHotfolder)
        Me.pageDefault.Controls.Add(Me.cmdHotfolderRemove)
        Me.pageDefault.Controls.Add(Me.KryptonLabel4)
        Me.pageDefault.Controls.Add(Me.cmdHotfolderAdd)
        Me.pageDefault.Controls.Add(Me.cmbHotfolder)
        Me.pageDefault.Controls.Add(Me.kbBrowseLogdir)
        Me.pageDefault.Flags = 65534
        Me.pageDefault.LastVisibleSet = True
        Me.pageDefault.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageDefault.Name = "pageDefault"
        Me.pageDefault.Size = New System.Drawing.Size(909, 377)
        Me.pageDefault.Text = "Default"
        Me.pageDefault.ToolTipTitle = "Page ToolTip"
        Me.pageDefault.UniqueName = "07997247CA8E4E80498227E86F30E4A9"
        '
        'picPopupHotfolder
        '
        Me.picPopupHotfolder.BackColor = System.Drawing.Color.Transparent
        Me.picPopupHotfolder.Image = My.Resources.Resources.pin_green
        Me.picPopupHotfolder.Location = New System.Drawing.Point(83, 15)
        Me.picPopupHotfolder.Name = "picPopupHotfolder"
        Me.picPopupHotfolder.Size = New System.Drawing.Size(16, 16)
        Me.picPopupHotfolder.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPopupHotfolder.TabIndex = 131
        Me.picPopupHotfolder.TabStop = False
        '
        'cmdHotfolderRemove
        '
        Me.cmdHotfolderRemove.AutoSize = True
        Me.cmdHotfolderRemove.Location = New System.Drawing.Point(842, 10)
        Me.cmdHotfolderRemove.Name = "cmdHotfolderRemove"
        Me.cmdHotfolderRemove.Size = New System.Drawing.Size(25, 24)
        Me.cmdHotfolderRemove.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.cmdHotfolderRemove, "remove from list")
        Me.cmdHotfolderRemove.Values.Text = "-"
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(17, 14)
        Me.KryptonLabel4.Margin = New System.Windows.Forms.Padding(10, 10, 0, 3)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(69, 20)
        Me.KryptonLabel4.TabIndex = 130
        Me.KryptonLabel4.Values.Text = "Hotfolder :"
        '
        'cmdHotfolderAdd
        '
        Me.cmdHotfolderAdd.AutoSize = True
        Me.cmdHotfolderAdd.Location = New System.Drawing.Point(811, 10)
        Me.cmdHotfolderAdd.Name = "cmdHotfolderAdd"
        Me.cmdHotfolderAdd.Size = New System.Drawing.Size(25, 24)
        Me.cmdHotfolderAdd.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.cmdHotfolderAdd, "add to list")
        Me.cmdHotfolderAdd.Values.Text = "+"
        '
        'cmbHotfolder
        '
        Me.cmbHotfolder.DropDownWidth = 352
        Me.cmbHotfolder.Location = New System.Drawing.Point(105, 13)
        Me.cmbHotfolder.Name = "cmbHotfolder"
        Me.cmbHotfolder.Size = New System.Drawing.Size(700, 21)
        Me.cmbHotfolder.TabIndex = 1
        '
        'kbBrowseLogdir
        '
        Me.kbBrowseLogdir.AutoSize = True
        Me.kbBrowseLogdir.Location = New System.Drawing.Point(873, 10)
        Me.kbBrowseLogdir.Name = "kbBrowseLogdir"
        Me.kbBrowseLogdir.Size = New System.Drawing.Size(25, 24)
        Me.kbBrowseLogdir.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.kbBrowseLogdir, "<shift><click> to open folder")
        Me.kbBrowseLogdir.Values.Image = CType(resources.GetObject("kbBrowseLogdir.Values.Image"), System.Drawing.Image)
        Me.kbBrowseLogdir.Values.Text = ""
        '
        'pageRecordset
        '
        Me.pageRecordset.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageRecordset.Controls.Add(Me.picHotfolderColumn)
        Me.pageRecordset.Controls.Add(Me.txtHotfolderColumn)
        Me.pageRecordset.Controls.Add(Me.KryptonLabel12)
        Me.pageRecordset.Controls.Add(Me.picHandle)
        Me.pageRecordset.Controls.Add(Me.KryptonLabel11)
        Me.pageRecordset.Controls.Add(Me.cmbHandle)
        Me.pageRecordset.Flags = 65534
        Me.pageRecordset.LastVisibleSet = True
        Me.pageRecordset.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageRecordset.Name = "pageRecordset"
        Me.pageRecordset.Size = New System.Drawing.Size(909, 423)
        Me.pageRecordset.Text = "Recordset"
        Me.pageRecordset.ToolTipTitle = "Page ToolTip"
        Me.pageRecordset.UniqueName = "3E847B97F7EC40AFF7BD52DB14B4CDD6"
        '
        'picHotfolderColumn
        '
        Me.picHotfolderColumn.BackColor = System.Drawing.Color.Transparent
        Me.picHotfolderColumn.Image = My.Resources.Resources.pin_green
        Me.picHotfolderColumn.Location = New System.Drawing.Point(469, 16)
        Me.picHotfolderColumn.Name = "picHotfolderColumn"
        Me.picHotfolderColumn.Size = New System.Drawing.Size(16, 16)
        Me.picHotfolderColumn.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picHotfolderColumn.TabIndex = 137
        Me.picHotfolderColumn.TabStop = False
        '
        'txtHotfolderColumn
        '
        Me.txtHotfolderColumn.Location = New System.Drawing.Point(491, 13)
        Me.txtHotfolderColumn.Name = "txtHotfolderColumn"
        Me.txtHotfolderColumn.Size = New System.Drawing.Size(237, 23)
        Me.txtHotfolderColumn.TabIndex = 135
        '
        'KryptonLabel12
        '
        Me.KryptonLabel12.Location = New System.Drawing.Point(355, 14)
        Me.KryptonLabel12.Margin = New System.Windows.Forms.Padding(10, 10, 0, 3)
        Me.KryptonLabel12.Name = "KryptonLabel12"
        Me.KryptonLabel12.Size = New System.Drawing.Size(115, 20)
        Me.KryptonLabel12.TabIndex = 136
        Me.KryptonLabel12.Values.Text = "Hotfolder Column :"
        '
        'picHandle
        '
        Me.picHandle.BackColor = System.Drawing.Color.Transparent
        Me.picHandle.Image = My.Resources.Resources.pin_green
        Me.picHandle.Location = New System.Drawing.Point(83, 15)
        Me.picHandle.Name = "picHandle"
        Me.picHandle.Size = New System.Drawing.Size(16, 16)
        Me.picHandle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picHandle.TabIndex = 134
        Me.picHandle.TabStop = False
        '
        'KryptonLabel11
        '
        Me.KryptonLabel11.Location = New System.Drawing.Point(30, 14)
        Me.KryptonLabel11.Margin = New System.Windows.Forms.Padding(10, 10, 0, 3)
        Me.KryptonLabel11.Name = "KryptonLabel11"
        Me.KryptonLabel11.Size = New System.Drawing.Size(55, 20)
        Me.KryptonLabel11.TabIndex = 133
        Me.KryptonLabel11.Values.Text = "Handle :"
        '
        'cmbHandle
        '
        Me.cmbHandle.DropDownWidth = 352
        Me.cmbHandle.Location = New System.Drawing.Point(105, 13)
        Me.cmbHandle.Name = "cmbHandle"
        Me.cmbHandle.Size = New System.Drawing.Size(237, 21)
        Me.cmbHandle.Sorted = True
        Me.cmbHandle.TabIndex = 132
        '
        'pageQuery
        '
        Me.pageQuery.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageQuery.Controls.Add(Me.picQuery)
        Me.pageQuery.Controls.Add(Me.txtQuery)
        Me.pageQuery.Controls.Add(Me.KryptonLabel16)
        Me.pageQuery.Controls.Add(Me.picQueryHotfolderColumn)
        Me.pageQuery.Controls.Add(Me.txtQueryHotfolderColumn)
        Me.pageQuery.Controls.Add(Me.KryptonLabel14)
        Me.pageQuery.Controls.Add(Me.picQueryHandle)
        Me.pageQuery.Controls.Add(Me.KryptonLabel15)
        Me.pageQuery.Controls.Add(Me.cmbQueryHandle)
        Me.pageQuery.Flags = 65534
        Me.pageQuery.LastVisibleSet = True
        Me.pageQuery.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageQuery.Name = "pageQuery"
        Me.pageQuery.Size = New System.Drawing.Size(909, 423)
        Me.pageQuery.Text = "Query"
        Me.pageQuery.ToolTipTitle = "Page ToolTip"
        Me.pageQuery.UniqueName = "365A02A267964209E0A7DCC9A4E4B773"
        '
        'picQuery
        '
        Me.picQuery.BackColor = System.Drawing.Color.Transparent
        Me.picQuery.Image = My.Resources.Resources.pin_green
        Me.picQuery.Location = New System.Drawing.Point(275, 42)
        Me.picQuery.Name = "picQuery"
        Me.picQuery.Size = New System.Drawing.Size(16, 16)
        Me.picQuery.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picQuery.TabIndex = 146
        Me.picQuery.TabStop = False
        '
        'txtQuery
        '
        Me.txtQuery.Location = New System.Drawing.Point(297, 39)
        Me.txtQuery.Name = "txtQuery"
        Me.txtQuery.Size = New System.Drawing.Size(601, 23)
        Me.txtQuery.StateCommon.Content.Font = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQuery.TabIndex = 144
        '
        'KryptonLabel16
        '
        Me.KryptonLabel16.Location = New System.Drawing.Point(224, 40)
        Me.KryptonLabel16.Margin = New System.Windows.Forms.Padding(10, 10, 0, 3)
        Me.KryptonLabel16.Name = "KryptonLabel16"
        Me.KryptonLabel16.Size = New System.Drawing.Size(50, 20)
        Me.KryptonLabel16.TabIndex = 145
        Me.KryptonLabel16.Values.Text = "Query :"
        '
        'picQueryHotfolderColumn
        '
        Me.picQueryHotfolderColumn.BackColor = System.Drawing.Color.Transparent
        Me.picQueryHotfolderColumn.Image = My.Resources.Resources.pin_green
        Me.picQueryHotfolderColumn.Location = New System.Drawing.Point(469, 16)
        Me.picQueryHotfolderColumn.Name = "picQueryHotfolderColumn"
        Me.picQueryHotfolderColumn.Size = New System.Drawing.Size(16, 16)
        Me.picQueryHotfolderColumn.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picQueryHotfolderColumn.TabIndex = 143
        Me.picQueryHotfolderColumn.TabStop = False
        '
        'txtQueryHotfolderColumn
        '
        Me.txtQueryHotfolderColumn.Location = New System.Drawing.Point(491, 13)
        Me.txtQueryHotfolderColumn.Name = "txtQueryHotfolderColumn"
        Me.txtQueryHotfolderColumn.Size = New System.Drawing.Size(237, 23)
        Me.txtQueryHotfolderColumn.TabIndex = 141
        '
        'KryptonLabel14
        '
        Me.KryptonLabel14.Location = New System.Drawing.Point(355, 14)
        Me.KryptonLabel14.Margin = New System.Windows.Forms.Padding(10, 10, 0, 3)
        Me.KryptonLabel14.Name = "KryptonLabel14"
        Me.KryptonLabel14.Size = New System.Drawing.Size(115, 20)
        Me.KryptonLabel14.TabIndex = 142
        Me.KryptonLabel14.Values.Text = "Hotfolder Column :"
        '
        'picQueryHandle
        '
        Me.picQueryHandle.BackColor = System.Drawing.Color.Transparent
        Me.picQueryHandle.Image = My.Resources.Resources.pin_green
        Me.picQueryHandle.Location = New System.Drawing.Point(83, 15)
        Me.picQueryHandle.Name = "picQueryHandle"
        Me.picQueryHandle.Size = New System.Drawing.Size(16, 16)
        Me.picQueryHandle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picQueryHandle.TabIndex = 140
        Me.picQueryHandle.TabStop = False
        '
        'KryptonLabel15
        '
        Me.KryptonLabel15.Location = New System.Drawing.Point(30, 14)
        Me.KryptonLabel15.Margin = New System.Windows.Forms.Padding(10, 10, 0, 3)
        Me.KryptonLabel15.Name = "KryptonLabel15"
        Me.KryptonLabel15.Size = New System.Drawing.Size(55, 20)
        Me.KryptonLabel15.TabIndex = 139
        Me.KryptonLabel15.Values.Text = "Handle :"
        '
        'cmbQueryHandle
        '
        Me.cmbQueryHandle.DropDownWidth = 352
        Me.cmbQueryHandle.Location = New System.Drawing.Point(105, 13)
        Me.cmbQueryHandle.Name = "cmbQueryHandle"
        Me.cmbQueryHandle.Size = New System.Drawing.Size(237, 21)
        Me.cmbQueryHandle.Sorted = True
        Me.cmbQueryHandle.TabIndex = 138
        '
        'cmStabletimer
        '
        Me.cmStabletimer.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmStabletimer.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuStabletimerDefault, Me.ToolStripSeparator3, Me.mnuStabletimerDisable})
        Me.cmStabletimer.Name = "cmStabletimer"
        Me.cmStabletimer.Size = New System.Drawing.Size(211, 54)
        '
        'mnuStabletimerDefault
        '
        Me.mnuStabletimerDefault.Name = "mnuStabletimerDefault"
        Me.mnuStabletimerDefault.Size = New System.Drawing.Size(210, 22)
        Me.mnuStabletimerDefault.Text = "Default"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(207, 6)
        '
        'mnuStabletimerDisable
        '
        Me.mnuStabletimerDisable.Name = "mnuStabletimerDisable"
        Me.mnuStabletimerDisable.Size = New System.Drawing.Size(210, 22)
        Me.mnuStabletimerDisable.Text = "Disable Timestamp Check"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblInfo})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 404)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(911, 22)
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'lblInfo
        '
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(0, 17)
        '
        'frmTriggerHotfolder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(911, 426)
        Me.ControlBox = False
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.panelBackground)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmTriggerHotfolder"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Hotfolder Trigger Properties"
        CType(Me.panelBackground, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelBackground.ResumeLayout(False)
        Me.panelBackground.PerformLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.knFiledate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.knFiledate.ResumeLayout(False)
        CType(Me.KryptonPage3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage3.ResumeLayout(False)
        Me.KryptonPage3.PerformLayout()
        Me.panelTimestamp.ResumeLayout(False)
        Me.panelTimestamp.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.panelFileTimestampOption1.ResumeLayout(False)
        Me.panelFileTimestampOption1.PerformLayout()
        CType(Me.picTimestamp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPopupStabletimer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KryptonNavigator2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonNavigator2.ResumeLayout(False)
        CType(Me.KryptonPage2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage2.ResumeLayout(False)
        Me.KryptonPage2.PerformLayout()
        Me.grArchive.ResumeLayout(False)
        Me.grArchive.PerformLayout()
        CType(Me.KryptonGroup2.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KryptonGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroup2.ResumeLayout(False)
        CType(Me.KryptonNavigator1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonNavigator1.ResumeLayout(False)
        CType(Me.KryptonPage1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage1.ResumeLayout(False)
        Me.KryptonPage1.PerformLayout()
        CType(Me.picFilterReject, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDOSfilter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFilter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grReject.ResumeLayout(False)
        Me.grReject.PerformLayout()
        Me.panelMove.ResumeLayout(False)
        Me.panelMove.PerformLayout()
        CType(Me.picRejectMove, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KryptonNavigator6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonNavigator6.ResumeLayout(False)
        CType(Me.KryptonPage11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage11.ResumeLayout(False)
        Me.KryptonPage11.PerformLayout()
        CType(Me.navHotfolder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navHotfolder.ResumeLayout(False)
        CType(Me.pageDefault, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageDefault.ResumeLayout(False)
        Me.pageDefault.PerformLayout()
        CType(Me.picPopupHotfolder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbHotfolder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageRecordset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageRecordset.ResumeLayout(False)
        Me.pageRecordset.PerformLayout()
        CType(Me.picHotfolderColumn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHandle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbHandle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageQuery, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageQuery.ResumeLayout(False)
        Me.pageQuery.PerformLayout()
        CType(Me.picQuery, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picQueryHotfolderColumn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picQueryHandle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbQueryHandle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmStabletimer.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents panelBackground As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Public Sub New()
        InitializeComponent()
    End Sub
    Friend WithEvents picIcon As PictureBox
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdREReject As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdREfilter As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonNavigator6 As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage11 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents grReject As GroupBox
    Friend WithEvents cmdBrowseRejectDir As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents txtRejectDir As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picRejectMove As PictureBox
    Friend WithEvents KryptonLabel22 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents optRejectMove As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optRejectDelete As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optRejectSkip As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents txtRejectFilter As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picFilterReject As PictureBox
    Friend WithEvents KryptonLabel8 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtFilter As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picFilter As PictureBox
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents grArchive As GroupBox
    Friend WithEvents optArchiveOff As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optArchiveOn As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents chkAllowLockedFiles As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonGroup2 As ComponentFactory.Krypton.Toolkit.KryptonGroup
    Friend WithEvents chkUseArchiveBit As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkSingleFileHandling As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkDirTrigger As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkIncludeHidden As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkIncludeSubdir As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents txtStabletimer As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picPopupStabletimer As PictureBox
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents optSortBiggestFirst As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optSortZA As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optSortAZ As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optSortSmallesFirst As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optSortNewestFirst As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optSortOldestFirst As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents cmStabletimer As ContextMenuStrip
    Friend WithEvents mnuStabletimerDefault As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents mnuStabletimerDisable As ToolStripMenuItem
    Friend WithEvents FolderBrowserDialog As FolderBrowserDialog
    Friend WithEvents txtDOSfilter As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picDOSfilter As PictureBox
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents KryptonNavigator2 As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage2 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents KryptonNavigator1 As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage1 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents chkAutoTouch As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents panelMove As Panel
    Friend WithEvents knFiledate As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage3 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents chkTimestamp As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents panelTimestamp As Panel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents optTimestampAfter As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optTimestampBefore As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optTimestampExact As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents panelFileTimestampOption1 As Panel
    Friend WithEvents optModificationDate As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optCreationDate As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents picTimestamp As PictureBox
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtTimestamp As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents navHotfolder As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents pageDefault As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents pageRecordset As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents picPopupHotfolder As PictureBox
    Friend WithEvents cmdHotfolderRemove As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmdHotfolderAdd As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmbHotfolder As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents kbBrowseLogdir As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picHandle As PictureBox
    Friend WithEvents KryptonLabel11 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmbHandle As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents picHotfolderColumn As PictureBox
    Friend WithEvents txtHotfolderColumn As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel12 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents pageQuery As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents picQuery As PictureBox
    Friend WithEvents txtQuery As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel16 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picQueryHotfolderColumn As PictureBox
    Friend WithEvents txtQueryHotfolderColumn As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel14 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picQueryHandle As PictureBox
    Friend WithEvents KryptonLabel15 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmbQueryHandle As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents lblInfo As ToolStripStatusLabel
End Class
