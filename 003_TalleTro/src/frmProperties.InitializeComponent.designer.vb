Imports System.ComponentModel
Imports System.Globalization
Imports System.Xml.XPath
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.IO.Compression
Imports System.Security.Cryptography
Imports GemBox
Imports GemBox.Spreadsheet
Imports System.Drawing.Printing
Imports MindFusion.Diagramming
Imports MindFusion.Common
Imports System.Management
Imports System.Text.RegularExpressions
Imports System.Xml.Serialization

Partial Class frmProperties
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProperties))
        Me.KryptonPanel1 = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.navProperties = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.pageProperties = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.chkNoPairing = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkRunOnce = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonNavigator2 = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage3 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.optMonthly = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.lblSet = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.optSingle = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.cmdToday = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.myCal = New Pabo.Calendar.MonthCalendar()
        Me.KryptonPanel2 = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.optNORUN = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optRUN = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.cmdClearAll = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.optWeekly = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.cmbOnErrorWorkflow = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkAutoLog = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.navRunDays = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage1 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.chkSunday = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmRunDays = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmDaysSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmDaysUnselectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.chkThursday = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkFriday = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkSaturday = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkTuesday = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkWednesday = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkMonday = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkFSenabled = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmbInterval = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.optEnabled = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.KryptonLabel21 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblInterval = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtAutoStop = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.optDisabled = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optStandby = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.KryptonLabel20 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.navRunHours = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage2 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.chk23 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmRunHours = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmRunHoursSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmRunHoursUnselectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.chk22 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chk21 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chk20 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chk19 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chk18 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chk17 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chk16 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chk15 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chk14 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chk13 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chk12 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chk09 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chk10 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chk11 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chk06 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chk07 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chk08 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chk03 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chk04 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chk05 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chk02 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chk01 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chk00 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonNavigator1 = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.navFixedScheduling = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.chkFS55 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmFixedScheduling = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmFixedSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmFixedUnselectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.chkFS50 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkFS45 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkFS30 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkFS40 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkFS35 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkFS15 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkFS20 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkFS25 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkFS10 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkFS05 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkFS00 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.txtDescription = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.pageTracking = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.panelMain = New System.Windows.Forms.Panel()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbTrackingGroup = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.panelTracking = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.KryptonLabel8 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkReportingOnly = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.panelSteps = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.listSteps = New ComponentFactory.Krypton.Toolkit.KryptonListBox()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbTrackingFlow = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.KryptonPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel1.SuspendLayout()
        CType(Me.navProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navProperties.SuspendLayout()
        CType(Me.pageProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageProperties.SuspendLayout()
        CType(Me.KryptonNavigator2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonNavigator2.SuspendLayout()
        CType(Me.KryptonPage3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage3.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel2.SuspendLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbOnErrorWorkflow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.navRunDays, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navRunDays.SuspendLayout()
        CType(Me.KryptonPage1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage1.SuspendLayout()
        Me.cmRunDays.SuspendLayout()
        CType(Me.cmbInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.navRunHours, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navRunHours.SuspendLayout()
        CType(Me.KryptonPage2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage2.SuspendLayout()
        Me.cmRunHours.SuspendLayout()
        CType(Me.KryptonNavigator1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonNavigator1.SuspendLayout()
        CType(Me.navFixedScheduling, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navFixedScheduling.SuspendLayout()
        Me.cmFixedScheduling.SuspendLayout()
        CType(Me.pageTracking, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageTracking.SuspendLayout()
        Me.panelMain.SuspendLayout()
        CType(Me.cmbTrackingGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.panelTracking, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelTracking.SuspendLayout()
        CType(Me.panelSteps, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelSteps.SuspendLayout()
        CType(Me.cmbTrackingFlow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel1
        '
        Me.KryptonPanel1.Controls.Add(Me.navProperties)
        Me.KryptonPanel1.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel1.Controls.Add(Me.cmdOk)
        Me.KryptonPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel1.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel1.Name = "KryptonPanel1"
        Me.KryptonPanel1.PanelBackStyle = CType(19, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.KryptonPanel1.Size = New System.Drawing.Size(717, 560)
        Me.KryptonPanel1.TabIndex = 1
        '
        'navProperties
        '
        Me.navProperties.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.navProperties.Bar.TabBorderStyle = CType(1, ComponentFactory.Krypton.Toolkit.TabBorderStyle)
        Me.navProperties.Button.ButtonDisplayLogic = CType(0, ComponentFactory.Krypton.Navigator.ButtonDisplayLogic)
        Me.navProperties.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navProperties.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navProperties.Location = New System.Drawing.Point(7, 7)
        Me.navProperties.Name = "navProperties"
        Me.navProperties.NavigatorMode = CType(2, ComponentFactory.Krypton.Navigator.NavigatorMode)
        Me.navProperties.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.pageProperties, Me.pageTracking})
        Me.navProperties.SelectedIndex = 0
        Me.navProperties.Size = New System.Drawing.Size(703, 504)
        Me.navProperties.TabIndex = 54
        Me.navProperties.Text = "KryptonNavigator2"
        '
        'pageProperties
        '
        Me.pageProperties.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageProperties.Controls.Add(Me.chkNoPairing)
        Me.pageProperties.Controls.Add(Me.chkRunOnce)
        Me.pageProperties.Controls.Add(Me.KryptonNavigator2)
        Me.pageProperties.Controls.Add(Me.cmbOnErrorWorkflow)
        Me.pageProperties.Controls.Add(Me.KryptonLabel7)
        Me.pageProperties.Controls.Add(Me.chkAutoLog)
        Me.pageProperties.Controls.Add(Me.navRunDays)
        Me.pageProperties.Controls.Add(Me.chkFSenabled)
        Me.pageProperties.Controls.Add(Me.cmbInterval)
        Me.pageProperties.Controls.Add(Me.optEnabled)
        Me.pageProperties.Controls.Add(Me.KryptonLabel21)
        Me.pageProperties.Controls.Add(Me.lblInterval)
        Me.pageProperties.Controls.Add(Me.txtAutoStop)
        Me.pageProperties.Controls.Add(Me.optDisabled)
        Me.pageProperties.Controls.Add(Me.optStandby)
        Me.pageProperties.Controls.Add(Me.KryptonLabel20)
        Me.pageProperties.Controls.Add(Me.navRunHours)
        Me.pageProperties.Controls.Add(Me.KryptonLabel1)
        Me.pageProperties.Controls.Add(Me.KryptonLabel2)
        Me.pageProperties.Controls.Add(Me.KryptonNavigator1)
        Me.pageProperties.Controls.Add(Me.txtDescription)
        Me.pageProperties.Flags = 65534
        Me.pageProperties.ImageSmall = CType(resources.GetObject("pageProperties.ImageSmall"), System.Drawing.Image)
        Me.pageProperties.LastVisibleSet = True
        Me.pageProperties.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageProperties.Name = "pageProperties"
        Me.pageProperties.Size = New System.Drawing.Size(701, 473)
        Me.pageProperties.Text = "Properties"
        Me.pageProperties.ToolTipTitle = "Page ToolTip"
        Me.pageProperties.UniqueName = "CD988E8AE6DF4E4F018C5FA939F4DD0E"
        '
        'chkNoPairing
        '
        Me.chkNoPairing.Location = New System.Drawing.Point(494, 92)
        Me.chkNoPairing.Margin = New System.Windows.Forms.Padding(10, 2, 2, 2)
        Me.chkNoPairing.Name = "chkNoPairing"
        Me.chkNoPairing.Size = New System.Drawing.Size(105, 22)
        Me.chkNoPairing.TabIndex = 11
        Me.chkNoPairing.Values.Text = "Disable Pairing"
        '
        'chkRunOnce
        '
        Me.chkRunOnce.Location = New System.Drawing.Point(262, 39)
        Me.chkRunOnce.Margin = New System.Windows.Forms.Padding(10, 2, 2, 2)
        Me.chkRunOnce.Name = "chkRunOnce"
        Me.chkRunOnce.Size = New System.Drawing.Size(130, 22)
        Me.chkRunOnce.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.chkRunOnce, "Only valid when running in pool:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Workflow wil" & _
        "l only run on one pooled daemon!")
        Me.chkRunOnce.Values.Text = "Run Once (pooling)"
        '
        'KryptonNavigator2
        '
        Me.KryptonNavigator2.Button.ButtonDisplayLogic = CType(0, ComponentFactory.Krypton.Navigator.ButtonDisplayLogic)
        Me.KryptonNavigator2.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.KryptonNavigator2.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.KryptonNavigator2.Group.GroupBorderStyle = CType(24, ComponentFactory.Krypton.Toolkit.PaletteBorderStyle)
        Me.KryptonNavigator2.Header.HeaderStylePrimary = CType(1, ComponentFactory.Krypton.Toolkit.HeaderStyle)
        Me.KryptonNavigator2.Header.HeaderVisibleSecondary = False
        Me.KryptonNavigator2.Location = New System.Drawing.Point(6, 239)
        Me.KryptonNavigator2.Name = "KryptonNavigator2"
        Me.KryptonNavigator2.NavigatorMode = CType(15, ComponentFactory.Krypton.Navigator.NavigatorMode)
        Me.KryptonNavigator2.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage3})
        Me.KryptonNavigator2.SelectedIndex = 0
        Me.KryptonNavigator2.Size = New System.Drawing.Size(688, 229)
        Me.KryptonNavigator2.TabIndex = 44
        Me.KryptonNavigator2.Text = "KryptonNavigator2"
        '
        'KryptonPage3
        '
        Me.KryptonPage3.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage3.Controls.Add(Me.optMonthly)
        Me.KryptonPage3.Controls.Add(Me.lblSet)
        Me.KryptonPage3.Controls.Add(Me.PictureBox4)
        Me.KryptonPage3.Controls.Add(Me.PictureBox3)
        Me.KryptonPage3.Controls.Add(Me.optSingle)
        Me.KryptonPage3.Controls.Add(Me.cmdToday)
        Me.KryptonPage3.Controls.Add(Me.myCal)
        Me.KryptonPage3.Controls.Add(Me.KryptonPanel2)
        Me.KryptonPage3.Controls.Add(Me.cmdClearAll)
        Me.KryptonPage3.Controls.Add(Me.optWeekly)
        Me.KryptonPage3.Controls.Add(Me.PictureBox2)
        Me.KryptonPage3.Flags = 65534
        Me.KryptonPage3.LastVisibleSet = True
        Me.KryptonPage3.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage3.Name = "KryptonPage3"
        Me.KryptonPage3.Size = New System.Drawing.Size(684, 203)
        Me.KryptonPage3.Text = "KryptonPage3"
        Me.KryptonPage3.TextTitle = "Calendar"
        Me.KryptonPage3.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage3.UniqueName = "3B6F664D93444C66129BFB6E564E5B46"
        '
        'optMonthly
        '
        Me.optMonthly.Location = New System.Drawing.Point(361, 64)
        Me.optMonthly.Name = "optMonthly"
        Me.optMonthly.Size = New System.Drawing.Size(130, 22)
        Me.optMonthly.TabIndex = 52
        Me.optMonthly.Values.Text = "Monthly Occurance"
        '
        'lblSet
        '
        Me.lblSet.AutoSize = False
        Me.lblSet.LabelStyle = CType(10, ComponentFactory.Krypton.Toolkit.LabelStyle)
        Me.lblSet.Location = New System.Drawing.Point(502, 70)
        Me.lblSet.Name = "lblSet"
        Me.lblSet.Size = New System.Drawing.Size(178, 33)
        Me.lblSet.StateCommon.ShortText.Color1 = System.Drawing.Color.Crimson
        Me.lblSet.StateCommon.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.lblSet.TabIndex = 57
        Me.lblSet.Values.Text = "Calendar contains set dates!"
        Me.lblSet.Visible = False
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.Purple
        Me.PictureBox4.Location = New System.Drawing.Point(328, 62)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox4.TabIndex = 56
        Me.PictureBox4.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.DarkGoldenrod
        Me.PictureBox3.Location = New System.Drawing.Point(328, 34)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox3.TabIndex = 55
        Me.PictureBox3.TabStop = False
        '
        'optSingle
        '
        Me.optSingle.Checked = True
        Me.optSingle.Location = New System.Drawing.Point(361, 8)
        Me.optSingle.Name = "optSingle"
        Me.optSingle.Size = New System.Drawing.Size(118, 22)
        Me.optSingle.TabIndex = 50
        Me.optSingle.Values.Text = "Single Occurance"
        '
        'cmdToday
        '
        Me.cmdToday.Location = New System.Drawing.Point(545, 39)
        Me.cmdToday.Name = "cmdToday"
        Me.cmdToday.Size = New System.Drawing.Size(129, 25)
        Me.cmdToday.StateCommon.Content.Image.ImageH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.cmdToday.StateCommon.Content.Padding = New System.Windows.Forms.Padding(10, -1, 10, -1)
        Me.cmdToday.StateCommon.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.cmdToday.TabIndex = 56
        Me.cmdToday.Values.Image = CType(resources.GetObject("cmdToday.Values.Image"), System.Drawing.Image)
        Me.cmdToday.Values.Text = "Go To Today"
        '
        'myCal
        '
        Me.myCal.ActiveMonth.Month = 8
        Me.myCal.ActiveMonth.Year = 2012
        Me.myCal.BorderColor = System.Drawing.Color.FromArgb(CType(CType(197, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.myCal.Culture = New System.Globalization.CultureInfo("en-US")
        Me.myCal.Footer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.myCal.Header.BackColor1 = System.Drawing.Color.Gray
        Me.myCal.Header.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.myCal.Header.TextColor = System.Drawing.Color.White
        Me.myCal.ImageList = Nothing
        Me.myCal.Location = New System.Drawing.Point(5, 6)
        Me.myCal.MaxDate = New Date(2022, 8, 26, 13, 39, 41, 897)
        Me.myCal.MinDate = New Date(2002, 8, 26, 13, 39, 41, 897)
        Me.myCal.Month.BackgroundImage = Nothing
        Me.myCal.Month.Colors.Focus.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.myCal.Month.Colors.Focus.Border = System.Drawing.Color.FromArgb(CType(CType(197, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.myCal.Month.Colors.Selected.BackColor = System.Drawing.Color.FromArgb(CType(CType(197, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.myCal.Month.Colors.Selected.Border = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.myCal.Month.DateFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.myCal.Month.TextFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.myCal.Name = "myCal"
        Me.myCal.SelectionMode = CType(1, Pabo.Calendar.mcSelectionMode)
        Me.myCal.ShowFooter = False
        Me.myCal.ShowWeeknumbers = True
        Me.myCal.Size = New System.Drawing.Size(314, 194)
        Me.myCal.TabIndex = 49
        Me.ToolTip1.SetToolTip(Me.myCal, "Click to set date")
        Me.myCal.Weekdays.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.myCal.Weekdays.TextColor = System.Drawing.Color.FromArgb(CType(CType(177, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.myCal.Weeknumbers.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.myCal.Weeknumbers.TextColor = System.Drawing.Color.FromArgb(CType(CType(177, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(200, Byte), Integer))
        '
        'KryptonPanel2
        '
        Me.KryptonPanel2.Controls.Add(Me.PictureBox6)
        Me.KryptonPanel2.Controls.Add(Me.PictureBox5)
        Me.KryptonPanel2.Controls.Add(Me.optNORUN)
        Me.KryptonPanel2.Controls.Add(Me.optRUN)
        Me.KryptonPanel2.Location = New System.Drawing.Point(392, 109)
        Me.KryptonPanel2.Name = "KryptonPanel2"
        Me.KryptonPanel2.PanelBackStyle = CType(19, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.KryptonPanel2.Size = New System.Drawing.Size(203, 79)
        Me.KryptonPanel2.TabIndex = 48
        '
        'PictureBox6
        '
        Me.PictureBox6.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(5, 44)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox6.TabIndex = 48
        Me.PictureBox6.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(5, 8)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox5.TabIndex = 47
        Me.PictureBox5.TabStop = False
        '
        'optNORUN
        '
        Me.optNORUN.LabelStyle = CType(10, ComponentFactory.Krypton.Toolkit.LabelStyle)
        Me.optNORUN.Location = New System.Drawing.Point(38, 43)
        Me.optNORUN.Name = "optNORUN"
        Me.optNORUN.Size = New System.Drawing.Size(155, 26)
        Me.optNORUN.StateCommon.ShortText.Color1 = System.Drawing.Color.Maroon
        Me.optNORUN.TabIndex = 58
        Me.ToolTip1.SetToolTip(Me.optNORUN, "Workflow will not run on set dates")
        Me.optNORUN.Values.Text = "Don't run on set dates"
        '
        'optRUN
        '
        Me.optRUN.Checked = True
        Me.optRUN.LabelStyle = CType(10, ComponentFactory.Krypton.Toolkit.LabelStyle)
        Me.optRUN.Location = New System.Drawing.Point(38, 7)
        Me.optRUN.Name = "optRUN"
        Me.optRUN.Size = New System.Drawing.Size(122, 26)
        Me.optRUN.StateCommon.ShortText.Color1 = System.Drawing.Color.Green
        Me.optRUN.TabIndex = 57
        Me.ToolTip1.SetToolTip(Me.optRUN, "Workflow can only run on set dates")
        Me.optRUN.Values.Text = "Run on set dates"
        '
        'cmdClearAll
        '
        Me.cmdClearAll.Location = New System.Drawing.Point(545, 8)
        Me.cmdClearAll.Name = "cmdClearAll"
        Me.cmdClearAll.Size = New System.Drawing.Size(129, 25)
        Me.cmdClearAll.StateCommon.Content.Image.ImageH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.cmdClearAll.StateCommon.Content.Padding = New System.Windows.Forms.Padding(10, -1, 10, -1)
        Me.cmdClearAll.StateCommon.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.cmdClearAll.TabIndex = 55
        Me.cmdClearAll.Values.Image = CType(resources.GetObject("cmdClearAll.Values.Image"), System.Drawing.Image)
        Me.cmdClearAll.Values.Text = "Clear All"
        '
        'optWeekly
        '
        Me.optWeekly.Location = New System.Drawing.Point(361, 36)
        Me.optWeekly.Name = "optWeekly"
        Me.optWeekly.Size = New System.Drawing.Size(124, 22)
        Me.optWeekly.TabIndex = 51
        Me.optWeekly.Values.Text = "Weekly Occurance"
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Blue
        Me.PictureBox2.Location = New System.Drawing.Point(328, 6)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox2.TabIndex = 54
        Me.PictureBox2.TabStop = False
        '
        'cmbOnErrorWorkflow
        '
        Me.cmbOnErrorWorkflow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOnErrorWorkflow.DropDownWidth = 121
        Me.cmbOnErrorWorkflow.Location = New System.Drawing.Point(123, 92)
        Me.cmbOnErrorWorkflow.Name = "cmbOnErrorWorkflow"
        Me.cmbOnErrorWorkflow.Size = New System.Drawing.Size(263, 21)
        Me.cmbOnErrorWorkflow.TabIndex = 9
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(5, 92)
        Me.KryptonLabel7.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(115, 22)
        Me.KryptonLabel7.StateCommon.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.KryptonLabel7.TabIndex = 42
        Me.KryptonLabel7.Values.Text = "OnError Workflow :"
        '
        'chkAutoLog
        '
        Me.chkAutoLog.Location = New System.Drawing.Point(394, 92)
        Me.chkAutoLog.Margin = New System.Windows.Forms.Padding(10, 2, 2, 2)
        Me.chkAutoLog.Name = "chkAutoLog"
        Me.chkAutoLog.Size = New System.Drawing.Size(99, 22)
        Me.chkAutoLog.TabIndex = 10
        Me.chkAutoLog.Values.Text = "Force logging"
        '
        'navRunDays
        '
        Me.navRunDays.Button.ButtonDisplayLogic = CType(0, ComponentFactory.Krypton.Navigator.ButtonDisplayLogic)
        Me.navRunDays.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navRunDays.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navRunDays.Group.GroupBorderStyle = CType(24, ComponentFactory.Krypton.Toolkit.PaletteBorderStyle)
        Me.navRunDays.Header.HeaderStylePrimary = CType(1, ComponentFactory.Krypton.Toolkit.HeaderStyle)
        Me.navRunDays.Header.HeaderVisibleSecondary = False
        Me.navRunDays.Location = New System.Drawing.Point(7, 125)
        Me.navRunDays.Name = "navRunDays"
        Me.navRunDays.NavigatorMode = CType(15, ComponentFactory.Krypton.Navigator.NavigatorMode)
        Me.navRunDays.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage1})
        Me.navRunDays.SelectedIndex = 0
        Me.navRunDays.Size = New System.Drawing.Size(161, 107)
        Me.navRunDays.TabIndex = 27
        Me.navRunDays.Text = "KryptonNavigator1"
        '
        'KryptonPage1
        '
        Me.KryptonPage1.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage1.Controls.Add(Me.chkSunday)
        Me.KryptonPage1.Controls.Add(Me.chkThursday)
        Me.KryptonPage1.Controls.Add(Me.chkFriday)
        Me.KryptonPage1.Controls.Add(Me.chkSaturday)
        Me.KryptonPage1.Controls.Add(Me.chkTuesday)
        Me.KryptonPage1.Controls.Add(Me.chkWednesday)
        Me.KryptonPage1.Controls.Add(Me.chkMonday)
        Me.KryptonPage1.Flags = 65535
        Me.KryptonPage1.LastVisibleSet = True
        Me.KryptonPage1.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage1.Name = "KryptonPage1"
        Me.KryptonPage1.Size = New System.Drawing.Size(157, 81)
        Me.KryptonPage1.Text = "KryptonPage1"
        Me.KryptonPage1.TextTitle = "Valid Run Days"
        Me.KryptonPage1.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage1.UniqueName = "BB5377EC120B419CBB5377EC120B419C"
        '
        'chkSunday
        '
        Me.chkSunday.ContextMenuStrip = Me.cmRunDays
        Me.chkSunday.Location = New System.Drawing.Point(111, 10)
        Me.chkSunday.Margin = New System.Windows.Forms.Padding(2)
        Me.chkSunday.Name = "chkSunday"
        Me.chkSunday.Size = New System.Drawing.Size(44, 22)
        Me.chkSunday.TabIndex = 6
        Me.chkSunday.Values.Text = "Sun"
        '
        'cmRunDays
        '
        Me.cmRunDays.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmRunDays.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmDaysSelectAll, Me.cmDaysUnselectAll})
        Me.cmRunDays.Name = "cmRunHours"
        Me.cmRunDays.Size = New System.Drawing.Size(137, 48)
        '
        'cmDaysSelectAll
        '
        Me.cmDaysSelectAll.Name = "cmDaysSelectAll"
        Me.cmDaysSelectAll.Size = New System.Drawing.Size(136, 22)
        Me.cmDaysSelectAll.Text = "Select All"
        '
        'cmDaysUnselectAll
        '
        Me.cmDaysUnselectAll.Name = "cmDaysUnselectAll"
        Me.cmDaysUnselectAll.Size = New System.Drawing.Size(136, 22)
        Me.cmDaysUnselectAll.Text = "Unselect All"
        '
        'chkThursday
        '
        Me.chkThursday.ContextMenuStrip = Me.cmRunDays
        Me.chkThursday.Location = New System.Drawing.Point(63, 10)
        Me.chkThursday.Margin = New System.Windows.Forms.Padding(2)
        Me.chkThursday.Name = "chkThursday"
        Me.chkThursday.Size = New System.Drawing.Size(44, 22)
        Me.chkThursday.TabIndex = 12
        Me.chkThursday.Values.Text = "Thu"
        '
        'chkFriday
        '
        Me.chkFriday.ContextMenuStrip = Me.cmRunDays
        Me.chkFriday.Location = New System.Drawing.Point(63, 34)
        Me.chkFriday.Margin = New System.Windows.Forms.Padding(2)
        Me.chkFriday.Name = "chkFriday"
        Me.chkFriday.Size = New System.Drawing.Size(37, 22)
        Me.chkFriday.TabIndex = 13
        Me.chkFriday.Values.Text = "Fri"
        '
        'chkSaturday
        '
        Me.chkSaturday.ContextMenuStrip = Me.cmRunDays
        Me.chkSaturday.Location = New System.Drawing.Point(63, 58)
        Me.chkSaturday.Margin = New System.Windows.Forms.Padding(2)
        Me.chkSaturday.Name = "chkSaturday"
        Me.chkSaturday.Size = New System.Drawing.Size(41, 22)
        Me.chkSaturday.TabIndex = 14
        Me.chkSaturday.Values.Text = "Sat"
        '
        'chkTuesday
        '
        Me.chkTuesday.ContextMenuStrip = Me.cmRunDays
        Me.chkTuesday.Location = New System.Drawing.Point(10, 34)
        Me.chkTuesday.Margin = New System.Windows.Forms.Padding(2)
        Me.chkTuesday.Name = "chkTuesday"
        Me.chkTuesday.Size = New System.Drawing.Size(43, 22)
        Me.chkTuesday.TabIndex = 10
        Me.chkTuesday.Values.Text = "Tue"
        '
        'chkWednesday
        '
        Me.chkWednesday.ContextMenuStrip = Me.cmRunDays
        Me.chkWednesday.Location = New System.Drawing.Point(10, 58)
        Me.chkWednesday.Margin = New System.Windows.Forms.Padding(2)
        Me.chkWednesday.Name = "chkWednesday"
        Me.chkWednesday.Size = New System.Drawing.Size(49, 22)
        Me.chkWednesday.TabIndex = 11
        Me.chkWednesday.Values.Text = "Wed"
        '
        'chkMonday
        '
        Me.chkMonday.ContextMenuStrip = Me.cmRunDays
        Me.chkMonday.Location = New System.Drawing.Point(10, 10)
        Me.chkMonday.Margin = New System.Windows.Forms.Padding(10, 10, 2, 2)
        Me.chkMonday.Name = "chkMonday"
        Me.chkMonday.Size = New System.Drawing.Size(49, 22)
        Me.chkMonday.TabIndex = 9
        Me.chkMonday.Values.Text = "Mon"
        '
        'chkFSenabled
        '
        Me.chkFSenabled.Location = New System.Drawing.Point(522, 126)
        Me.chkFSenabled.Name = "chkFSenabled"
        Me.chkFSenabled.Size = New System.Drawing.Size(67, 22)
        Me.chkFSenabled.TabIndex = 39
        Me.chkFSenabled.Values.Text = "Enabled"
        '
        'cmbInterval
        '
        Me.cmbInterval.DropDownWidth = 121
        Me.cmbInterval.Items.AddRange(New Object() {"30", "dd-mm-yyyy", "hh:mm", "dd-mm-yyyy hh:mm", "*ON-STARTUP*", "*ON-SHUTDOWN*", "*FIXED*"})
        Me.cmbInterval.Location = New System.Drawing.Point(123, 39)
        Me.cmbInterval.Name = "cmbInterval"
        Me.cmbInterval.Size = New System.Drawing.Size(132, 21)
        Me.cmbInterval.TabIndex = 6
        Me.cmbInterval.Text = "30"
        '
        'optEnabled
        '
        Me.optEnabled.Checked = True
        Me.optEnabled.LabelStyle = CType(3, ComponentFactory.Krypton.Toolkit.LabelStyle)
        Me.optEnabled.Location = New System.Drawing.Point(394, 9)
        Me.optEnabled.Name = "optEnabled"
        Me.optEnabled.Size = New System.Drawing.Size(98, 27)
        Me.optEnabled.StateCommon.ShortText.Color1 = System.Drawing.Color.Green
        Me.optEnabled.TabIndex = 1
        Me.optEnabled.Values.Text = "Enabled"
        '
        'KryptonLabel21
        '
        Me.KryptonLabel21.Location = New System.Drawing.Point(11, 66)
        Me.KryptonLabel21.Margin = New System.Windows.Forms.Padding(10, 10, 0, 3)
        Me.KryptonLabel21.Name = "KryptonLabel21"
        Me.KryptonLabel21.Size = New System.Drawing.Size(111, 22)
        Me.KryptonLabel21.TabIndex = 38
        Me.KryptonLabel21.Values.Text = "AutoDisable after :"
        '
        'lblInterval
        '
        Me.lblInterval.Location = New System.Drawing.Point(257, 40)
        Me.lblInterval.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.lblInterval.Name = "lblInterval"
        Me.lblInterval.Size = New System.Drawing.Size(31, 22)
        Me.lblInterval.StateCommon.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.lblInterval.TabIndex = 31
        Me.lblInterval.Values.Text = "sec."
        '
        'txtAutoStop
        '
        Me.txtAutoStop.Location = New System.Drawing.Point(123, 66)
        Me.txtAutoStop.Name = "txtAutoStop"
        Me.txtAutoStop.Size = New System.Drawing.Size(36, 20)
        Me.txtAutoStop.TabIndex = 8
        Me.txtAutoStop.Text = "0"
        Me.txtAutoStop.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'optDisabled
        '
        Me.optDisabled.LabelStyle = CType(3, ComponentFactory.Krypton.Toolkit.LabelStyle)
        Me.optDisabled.Location = New System.Drawing.Point(494, 9)
        Me.optDisabled.Name = "optDisabled"
        Me.optDisabled.Size = New System.Drawing.Size(103, 27)
        Me.optDisabled.StateCommon.ShortText.Color1 = System.Drawing.Color.Red
        Me.optDisabled.TabIndex = 2
        Me.optDisabled.Values.Text = "Disabled"
        '
        'optStandby
        '
        Me.optStandby.LabelStyle = CType(3, ComponentFactory.Krypton.Toolkit.LabelStyle)
        Me.optStandby.Location = New System.Drawing.Point(600, 9)
        Me.optStandby.Name = "optStandby"
        Me.optStandby.Size = New System.Drawing.Size(99, 27)
        Me.optStandby.StateCommon.ShortText.Color1 = System.Drawing.Color.Silver
        Me.optStandby.TabIndex = 3
        Me.optStandby.Values.Text = "Standby"
        '
        'KryptonLabel20
        '
        Me.KryptonLabel20.Location = New System.Drawing.Point(161, 66)
        Me.KryptonLabel20.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
        Me.KryptonLabel20.Name = "KryptonLabel20"
        Me.KryptonLabel20.Size = New System.Drawing.Size(50, 22)
        Me.KryptonLabel20.TabIndex = 40
        Me.KryptonLabel20.Values.Text = "error(s)"
        '
        'navRunHours
        '
        Me.navRunHours.Button.ButtonDisplayLogic = CType(0, ComponentFactory.Krypton.Navigator.ButtonDisplayLogic)
        Me.navRunHours.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navRunHours.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navRunHours.Group.GroupBorderStyle = CType(24, ComponentFactory.Krypton.Toolkit.PaletteBorderStyle)
        Me.navRunHours.Header.HeaderStylePrimary = CType(1, ComponentFactory.Krypton.Toolkit.HeaderStyle)
        Me.navRunHours.Header.HeaderVisibleSecondary = False
        Me.navRunHours.Location = New System.Drawing.Point(174, 125)
        Me.navRunHours.Name = "navRunHours"
        Me.navRunHours.NavigatorMode = CType(15, ComponentFactory.Krypton.Navigator.NavigatorMode)
        Me.navRunHours.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage2})
        Me.navRunHours.SelectedIndex = 0
        Me.navRunHours.Size = New System.Drawing.Size(340, 107)
        Me.navRunHours.TabIndex = 28
        Me.navRunHours.Text = "KryptonNavigator1"
        '
        'KryptonPage2
        '
        Me.KryptonPage2.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage2.Controls.Add(Me.chk23)
        Me.KryptonPage2.Controls.Add(Me.chk22)
        Me.KryptonPage2.Controls.Add(Me.chk21)
        Me.KryptonPage2.Controls.Add(Me.chk20)
        Me.KryptonPage2.Controls.Add(Me.chk19)
        Me.KryptonPage2.Controls.Add(Me.chk18)
        Me.KryptonPage2.Controls.Add(Me.chk17)
        Me.KryptonPage2.Controls.Add(Me.chk16)
        Me.KryptonPage2.Controls.Add(Me.chk15)
        Me.KryptonPage2.Controls.Add(Me.chk14)
        Me.KryptonPage2.Controls.Add(Me.chk13)
        Me.KryptonPage2.Controls.Add(Me.chk12)
        Me.KryptonPage2.Controls.Add(Me.chk09)
        Me.KryptonPage2.Controls.Add(Me.chk10)
        Me.KryptonPage2.Controls.Add(Me.chk11)
        Me.KryptonPage2.Controls.Add(Me.chk06)
        Me.KryptonPage2.Controls.Add(Me.chk07)
        Me.KryptonPage2.Controls.Add(Me.chk08)
        Me.KryptonPage2.Controls.Add(Me.chk03)
        Me.KryptonPage2.Controls.Add(Me.chk04)
        Me.KryptonPage2.Controls.Add(Me.chk05)
        Me.KryptonPage2.Controls.Add(Me.chk02)
        Me.KryptonPage2.Controls.Add(Me.chk01)
        Me.KryptonPage2.Controls.Add(Me.chk00)
        Me.KryptonPage2.Flags = 65535
        Me.KryptonPage2.LastVisibleSet = True
        Me.KryptonPage2.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage2.Name = "KryptonPage2"
        Me.KryptonPage2.Size = New System.Drawing.Size(336, 81)
        Me.KryptonPage2.Text = "KryptonPage2"
        Me.KryptonPage2.TextTitle = "Valid Run Hours"
        Me.KryptonPage2.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage2.UniqueName = "363AB6D553B047E9363AB6D553B047E9"
        '
        'chk23
        '
        Me.chk23.ContextMenuStrip = Me.cmRunHours
        Me.chk23.Location = New System.Drawing.Point(297, 58)
        Me.chk23.Margin = New System.Windows.Forms.Padding(2)
        Me.chk23.Name = "chk23"
        Me.chk23.Size = New System.Drawing.Size(37, 22)
        Me.chk23.TabIndex = 38
        Me.chk23.Values.Text = "23"
        '
        'cmRunHours
        '
        Me.cmRunHours.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmRunHours.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmRunHoursSelectAll, Me.cmRunHoursUnselectAll})
        Me.cmRunHours.Name = "cmRunHours"
        Me.cmRunHours.Size = New System.Drawing.Size(137, 48)
        '
        'cmRunHoursSelectAll
        '
        Me.cmRunHoursSelectAll.Name = "cmRunHoursSelectAll"
        Me.cmRunHoursSelectAll.Size = New System.Drawing.Size(136, 22)
        Me.cmRunHoursSelectAll.Text = "Select All"
        '
        'cmRunHoursUnselectAll
        '
        Me.cmRunHoursUnselectAll.Name = "cmRunHoursUnselectAll"
        Me.cmRunHoursUnselectAll.Size = New System.Drawing.Size(136, 22)
        Me.cmRunHoursUnselectAll.Text = "Unselect All"
        '
        'chk22
        '
        Me.chk22.ContextMenuStrip = Me.cmRunHours
        Me.chk22.Location = New System.Drawing.Point(297, 34)
        Me.chk22.Margin = New System.Windows.Forms.Padding(2)
        Me.chk22.Name = "chk22"
        Me.chk22.Size = New System.Drawing.Size(37, 22)
        Me.chk22.TabIndex = 37
        Me.chk22.Values.Text = "22"
        '
        'chk21
        '
        Me.chk21.ContextMenuStrip = Me.cmRunHours
        Me.chk21.Location = New System.Drawing.Point(297, 10)
        Me.chk21.Margin = New System.Windows.Forms.Padding(2)
        Me.chk21.Name = "chk21"
        Me.chk21.Size = New System.Drawing.Size(37, 22)
        Me.chk21.TabIndex = 36
        Me.chk21.Values.Text = "21"
        '
        'chk20
        '
        Me.chk20.ContextMenuStrip = Me.cmRunHours
        Me.chk20.Location = New System.Drawing.Point(256, 58)
        Me.chk20.Margin = New System.Windows.Forms.Padding(2)
        Me.chk20.Name = "chk20"
        Me.chk20.Size = New System.Drawing.Size(37, 22)
        Me.chk20.TabIndex = 35
        Me.chk20.Values.Text = "20"
        '
        'chk19
        '
        Me.chk19.ContextMenuStrip = Me.cmRunHours
        Me.chk19.Location = New System.Drawing.Point(256, 34)
        Me.chk19.Margin = New System.Windows.Forms.Padding(2)
        Me.chk19.Name = "chk19"
        Me.chk19.Size = New System.Drawing.Size(37, 22)
        Me.chk19.TabIndex = 34
        Me.chk19.Values.Text = "19"
        '
        'chk18
        '
        Me.chk18.ContextMenuStrip = Me.cmRunHours
        Me.chk18.Location = New System.Drawing.Point(256, 10)
        Me.chk18.Margin = New System.Windows.Forms.Padding(2)
        Me.chk18.Name = "chk18"
        Me.chk18.Size = New System.Drawing.Size(37, 22)
        Me.chk18.TabIndex = 33
        Me.chk18.Values.Text = "18"
        '
        'chk17
        '
        Me.chk17.ContextMenuStrip = Me.cmRunHours
        Me.chk17.Location = New System.Drawing.Point(215, 58)
        Me.chk17.Margin = New System.Windows.Forms.Padding(2)
        Me.chk17.Name = "chk17"
        Me.chk17.Size = New System.Drawing.Size(37, 22)
        Me.chk17.TabIndex = 32
        Me.chk17.Values.Text = "17"
        '
        'chk16
        '
        Me.chk16.ContextMenuStrip = Me.cmRunHours
        Me.chk16.Location = New System.Drawing.Point(215, 34)
        Me.chk16.Margin = New System.Windows.Forms.Padding(2)
        Me.chk16.Name = "chk16"
        Me.chk16.Size = New System.Drawing.Size(37, 22)
        Me.chk16.TabIndex = 31
        Me.chk16.Values.Text = "16"
        '
        'chk15
        '
        Me.chk15.ContextMenuStrip = Me.cmRunHours
        Me.chk15.Location = New System.Drawing.Point(215, 10)
        Me.chk15.Margin = New System.Windows.Forms.Padding(2)
        Me.chk15.Name = "chk15"
        Me.chk15.Size = New System.Drawing.Size(37, 22)
        Me.chk15.TabIndex = 30
        Me.chk15.Values.Text = "15"
        '
        'chk14
        '
        Me.chk14.ContextMenuStrip = Me.cmRunHours
        Me.chk14.Location = New System.Drawing.Point(174, 58)
        Me.chk14.Margin = New System.Windows.Forms.Padding(2)
        Me.chk14.Name = "chk14"
        Me.chk14.Size = New System.Drawing.Size(37, 22)
        Me.chk14.TabIndex = 29
        Me.chk14.Values.Text = "14"
        '
        'chk13
        '
        Me.chk13.ContextMenuStrip = Me.cmRunHours
        Me.chk13.Location = New System.Drawing.Point(174, 34)
        Me.chk13.Margin = New System.Windows.Forms.Padding(2)
        Me.chk13.Name = "chk13"
        Me.chk13.Size = New System.Drawing.Size(37, 22)
        Me.chk13.TabIndex = 28
        Me.chk13.Values.Text = "13"
        '
        'chk12
        '
        Me.chk12.ContextMenuStrip = Me.cmRunHours
        Me.chk12.Location = New System.Drawing.Point(174, 10)
        Me.chk12.Margin = New System.Windows.Forms.Padding(2)
        Me.chk12.Name = "chk12"
        Me.chk12.Size = New System.Drawing.Size(37, 22)
        Me.chk12.TabIndex = 27
        Me.chk12.Values.Text = "12"
        '
        'chk09
        '
        Me.chk09.ContextMenuStrip = Me.cmRunHours
        Me.chk09.Location = New System.Drawing.Point(133, 10)
        Me.chk09.Margin = New System.Windows.Forms.Padding(2)
        Me.chk09.Name = "chk09"
        Me.chk09.Size = New System.Drawing.Size(37, 22)
        Me.chk09.TabIndex = 24
        Me.chk09.Values.Text = "09"
        '
        'chk10
        '
        Me.chk10.ContextMenuStrip = Me.cmRunHours
        Me.chk10.Location = New System.Drawing.Point(133, 34)
        Me.chk10.Margin = New System.Windows.Forms.Padding(2)
        Me.chk10.Name = "chk10"
        Me.chk10.Size = New System.Drawing.Size(37, 22)
        Me.chk10.TabIndex = 25
        Me.chk10.Values.Text = "10"
        '
        'chk11
        '
        Me.chk11.ContextMenuStrip = Me.cmRunHours
        Me.chk11.Location = New System.Drawing.Point(133, 58)
        Me.chk11.Margin = New System.Windows.Forms.Padding(2)
        Me.chk11.Name = "chk11"
        Me.chk11.Size = New System.Drawing.Size(37, 22)
        Me.chk11.TabIndex = 26
        Me.chk11.Values.Text = "11"
        '
        'chk06
        '
        Me.chk06.ContextMenuStrip = Me.cmRunHours
        Me.chk06.Location = New System.Drawing.Point(92, 10)
        Me.chk06.Margin = New System.Windows.Forms.Padding(2)
        Me.chk06.Name = "chk06"
        Me.chk06.Size = New System.Drawing.Size(37, 22)
        Me.chk06.TabIndex = 21
        Me.chk06.Values.Text = "06"
        '
        'chk07
        '
        Me.chk07.ContextMenuStrip = Me.cmRunHours
        Me.chk07.Location = New System.Drawing.Point(92, 34)
        Me.chk07.Margin = New System.Windows.Forms.Padding(2)
        Me.chk07.Name = "chk07"
        Me.chk07.Size = New System.Drawing.Size(37, 22)
        Me.chk07.TabIndex = 22
        Me.chk07.Values.Text = "07"
        '
        'chk08
        '
        Me.chk08.ContextMenuStrip = Me.cmRunHours
        Me.chk08.Location = New System.Drawing.Point(92, 58)
        Me.chk08.Margin = New System.Windows.Forms.Padding(2)
        Me.chk08.Name = "chk08"
        Me.chk08.Size = New System.Drawing.Size(37, 22)
        Me.chk08.TabIndex = 23
        Me.chk08.Values.Text = "08"
        '
        'chk03
        '
        Me.chk03.ContextMenuStrip = Me.cmRunHours
        Me.chk03.Location = New System.Drawing.Point(51, 10)
        Me.chk03.Margin = New System.Windows.Forms.Padding(2)
        Me.chk03.Name = "chk03"
        Me.chk03.Size = New System.Drawing.Size(37, 22)
        Me.chk03.TabIndex = 18
        Me.chk03.Values.Text = "03"
        '
        'chk04
        '
        Me.chk04.ContextMenuStrip = Me.cmRunHours
        Me.chk04.Location = New System.Drawing.Point(51, 34)
        Me.chk04.Margin = New System.Windows.Forms.Padding(2)
        Me.chk04.Name = "chk04"
        Me.chk04.Size = New System.Drawing.Size(37, 22)
        Me.chk04.TabIndex = 19
        Me.chk04.Values.Text = "04"
        '
        'chk05
        '
        Me.chk05.ContextMenuStrip = Me.cmRunHours
        Me.chk05.Location = New System.Drawing.Point(51, 58)
        Me.chk05.Margin = New System.Windows.Forms.Padding(2)
        Me.chk05.Name = "chk05"
        Me.chk05.Size = New System.Drawing.Size(37, 22)
        Me.chk05.TabIndex = 20
        Me.chk05.Values.Text = "05"
        '
        'chk02
        '
        Me.chk02.ContextMenuStrip = Me.cmRunHours
        Me.chk02.Location = New System.Drawing.Point(10, 58)
        Me.chk02.Margin = New System.Windows.Forms.Padding(2)
        Me.chk02.Name = "chk02"
        Me.chk02.Size = New System.Drawing.Size(37, 22)
        Me.chk02.TabIndex = 17
        Me.chk02.Values.Text = "02"
        '
        'chk01
        '
        Me.chk01.ContextMenuStrip = Me.cmRunHours
        Me.chk01.Location = New System.Drawing.Point(10, 34)
        Me.chk01.Margin = New System.Windows.Forms.Padding(2)
        Me.chk01.Name = "chk01"
        Me.chk01.Size = New System.Drawing.Size(37, 22)
        Me.chk01.TabIndex = 16
        Me.chk01.Values.Text = "01"
        '
        'chk00
        '
        Me.chk00.ContextMenuStrip = Me.cmRunHours
        Me.chk00.Location = New System.Drawing.Point(10, 10)
        Me.chk00.Margin = New System.Windows.Forms.Padding(10, 10, 2, 2)
        Me.chk00.Name = "chk00"
        Me.chk00.Size = New System.Drawing.Size(37, 22)
        Me.chk00.TabIndex = 15
        Me.chk00.Values.Text = "00"
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(42, 13)
        Me.KryptonLabel1.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(79, 22)
        Me.KryptonLabel1.StateCommon.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.KryptonLabel1.TabIndex = 18
        Me.KryptonLabel1.Values.Text = "Description :"
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(35, 40)
        Me.KryptonLabel2.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(86, 22)
        Me.KryptonLabel2.StateCommon.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.KryptonLabel2.TabIndex = 21
        Me.KryptonLabel2.Values.Text = "Scan Interval :"
        '
        'KryptonNavigator1
        '
        Me.KryptonNavigator1.Button.ButtonDisplayLogic = CType(0, ComponentFactory.Krypton.Navigator.ButtonDisplayLogic)
        Me.KryptonNavigator1.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.KryptonNavigator1.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.KryptonNavigator1.Group.GroupBorderStyle = CType(24, ComponentFactory.Krypton.Toolkit.PaletteBorderStyle)
        Me.KryptonNavigator1.Header.HeaderStylePrimary = CType(1, ComponentFactory.Krypton.Toolkit.HeaderStyle)
        Me.KryptonNavigator1.Header.HeaderVisibleSecondary = False
        Me.KryptonNavigator1.Location = New System.Drawing.Point(520, 125)
        Me.KryptonNavigator1.Name = "KryptonNavigator1"
        Me.KryptonNavigator1.NavigatorMode = CType(15, ComponentFactory.Krypton.Navigator.NavigatorMode)
        Me.KryptonNavigator1.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.navFixedScheduling})
        Me.KryptonNavigator1.SelectedIndex = 0
        Me.KryptonNavigator1.Size = New System.Drawing.Size(174, 107)
        Me.KryptonNavigator1.TabIndex = 29
        Me.KryptonNavigator1.Text = "KryptonNavigator1"
        '
        'navFixedScheduling
        '
        Me.navFixedScheduling.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.navFixedScheduling.Controls.Add(Me.chkFS55)
        Me.navFixedScheduling.Controls.Add(Me.chkFS50)
        Me.navFixedScheduling.Controls.Add(Me.chkFS45)
        Me.navFixedScheduling.Controls.Add(Me.chkFS30)
        Me.navFixedScheduling.Controls.Add(Me.chkFS40)
        Me.navFixedScheduling.Controls.Add(Me.chkFS35)
        Me.navFixedScheduling.Controls.Add(Me.chkFS15)
        Me.navFixedScheduling.Controls.Add(Me.chkFS20)
        Me.navFixedScheduling.Controls.Add(Me.chkFS25)
        Me.navFixedScheduling.Controls.Add(Me.chkFS10)
        Me.navFixedScheduling.Controls.Add(Me.chkFS05)
        Me.navFixedScheduling.Controls.Add(Me.chkFS00)
        Me.navFixedScheduling.Enabled = False
        Me.navFixedScheduling.Flags = 65535
        Me.navFixedScheduling.LastVisibleSet = True
        Me.navFixedScheduling.MinimumSize = New System.Drawing.Size(50, 50)
        Me.navFixedScheduling.Name = "navFixedScheduling"
        Me.navFixedScheduling.Size = New System.Drawing.Size(170, 81)
        Me.navFixedScheduling.StateCommon.HeaderGroup.HeaderPrimary.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.navFixedScheduling.Text = "KryptonPage3"
        Me.navFixedScheduling.TextTitle = "Fixed Scheduling"
        Me.navFixedScheduling.ToolTipTitle = "Page ToolTip"
        Me.navFixedScheduling.UniqueName = "032B67B74E584D1D032B67B74E584D1D"
        '
        'chkFS55
        '
        Me.chkFS55.ContextMenuStrip = Me.cmFixedScheduling
        Me.chkFS55.Location = New System.Drawing.Point(131, 58)
        Me.chkFS55.Margin = New System.Windows.Forms.Padding(2)
        Me.chkFS55.Name = "chkFS55"
        Me.chkFS55.Size = New System.Drawing.Size(37, 22)
        Me.chkFS55.TabIndex = 51
        Me.chkFS55.Values.Text = "55"
        '
        'cmFixedScheduling
        '
        Me.cmFixedScheduling.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmFixedScheduling.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmFixedSelectAll, Me.cmFixedUnselectAll})
        Me.cmFixedScheduling.Name = "cmRunHours"
        Me.cmFixedScheduling.Size = New System.Drawing.Size(137, 48)
        '
        'cmFixedSelectAll
        '
        Me.cmFixedSelectAll.Name = "cmFixedSelectAll"
        Me.cmFixedSelectAll.Size = New System.Drawing.Size(136, 22)
        Me.cmFixedSelectAll.Text = "Select All"
        '
        'cmFixedUnselectAll
        '
        Me.cmFixedUnselectAll.Name = "cmFixedUnselectAll"
        Me.cmFixedUnselectAll.Size = New System.Drawing.Size(136, 22)
        Me.cmFixedUnselectAll.Text = "Unselect All"
        '
        'chkFS50
        '
        Me.chkFS50.ContextMenuStrip = Me.cmFixedScheduling
        Me.chkFS50.Location = New System.Drawing.Point(131, 34)
        Me.chkFS50.Margin = New System.Windows.Forms.Padding(2)
        Me.chkFS50.Name = "chkFS50"
        Me.chkFS50.Size = New System.Drawing.Size(37, 22)
        Me.chkFS50.TabIndex = 50
        Me.chkFS50.Values.Text = "50"
        '
        'chkFS45
        '
        Me.chkFS45.ContextMenuStrip = Me.cmFixedScheduling
        Me.chkFS45.Location = New System.Drawing.Point(131, 10)
        Me.chkFS45.Margin = New System.Windows.Forms.Padding(2)
        Me.chkFS45.Name = "chkFS45"
        Me.chkFS45.Size = New System.Drawing.Size(37, 22)
        Me.chkFS45.TabIndex = 49
        Me.chkFS45.Values.Text = "45"
        '
        'chkFS30
        '
        Me.chkFS30.ContextMenuStrip = Me.cmFixedScheduling
        Me.chkFS30.Location = New System.Drawing.Point(90, 10)
        Me.chkFS30.Margin = New System.Windows.Forms.Padding(2)
        Me.chkFS30.Name = "chkFS30"
        Me.chkFS30.Size = New System.Drawing.Size(37, 22)
        Me.chkFS30.TabIndex = 46
        Me.chkFS30.Values.Text = "30"
        '
        'chkFS40
        '
        Me.chkFS40.ContextMenuStrip = Me.cmFixedScheduling
        Me.chkFS40.Location = New System.Drawing.Point(90, 58)
        Me.chkFS40.Margin = New System.Windows.Forms.Padding(2)
        Me.chkFS40.Name = "chkFS40"
        Me.chkFS40.Size = New System.Drawing.Size(37, 22)
        Me.chkFS40.TabIndex = 48
        Me.chkFS40.Values.Text = "40"
        '
        'chkFS35
        '
        Me.chkFS35.ContextMenuStrip = Me.cmFixedScheduling
        Me.chkFS35.Location = New System.Drawing.Point(90, 34)
        Me.chkFS35.Margin = New System.Windows.Forms.Padding(2)
        Me.chkFS35.Name = "chkFS35"
        Me.chkFS35.Size = New System.Drawing.Size(37, 22)
        Me.chkFS35.TabIndex = 47
        Me.chkFS35.Values.Text = "35"
        '
        'chkFS15
        '
        Me.chkFS15.ContextMenuStrip = Me.cmFixedScheduling
        Me.chkFS15.Location = New System.Drawing.Point(49, 10)
        Me.chkFS15.Margin = New System.Windows.Forms.Padding(2)
        Me.chkFS15.Name = "chkFS15"
        Me.chkFS15.Size = New System.Drawing.Size(37, 22)
        Me.chkFS15.TabIndex = 43
        Me.chkFS15.Values.Text = "15"
        '
        'chkFS20
        '
        Me.chkFS20.ContextMenuStrip = Me.cmFixedScheduling
        Me.chkFS20.Location = New System.Drawing.Point(49, 34)
        Me.chkFS20.Margin = New System.Windows.Forms.Padding(2)
        Me.chkFS20.Name = "chkFS20"
        Me.chkFS20.Size = New System.Drawing.Size(37, 22)
        Me.chkFS20.TabIndex = 44
        Me.chkFS20.Values.Text = "20"
        '
        'chkFS25
        '
        Me.chkFS25.ContextMenuStrip = Me.cmFixedScheduling
        Me.chkFS25.Location = New System.Drawing.Point(49, 58)
        Me.chkFS25.Margin = New System.Windows.Forms.Padding(2)
        Me.chkFS25.Name = "chkFS25"
        Me.chkFS25.Size = New System.Drawing.Size(37, 22)
        Me.chkFS25.TabIndex = 45
        Me.chkFS25.Values.Text = "25"
        '
        'chkFS10
        '
        Me.chkFS10.ContextMenuStrip = Me.cmFixedScheduling
        Me.chkFS10.Location = New System.Drawing.Point(8, 58)
        Me.chkFS10.Margin = New System.Windows.Forms.Padding(2)
        Me.chkFS10.Name = "chkFS10"
        Me.chkFS10.Size = New System.Drawing.Size(37, 22)
        Me.chkFS10.TabIndex = 42
        Me.chkFS10.Values.Text = "10"
        '
        'chkFS05
        '
        Me.chkFS05.ContextMenuStrip = Me.cmFixedScheduling
        Me.chkFS05.Location = New System.Drawing.Point(8, 34)
        Me.chkFS05.Margin = New System.Windows.Forms.Padding(2)
        Me.chkFS05.Name = "chkFS05"
        Me.chkFS05.Size = New System.Drawing.Size(37, 22)
        Me.chkFS05.TabIndex = 41
        Me.chkFS05.Values.Text = "05"
        '
        'chkFS00
        '
        Me.chkFS00.Checked = True
        Me.chkFS00.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFS00.ContextMenuStrip = Me.cmFixedScheduling
        Me.chkFS00.Location = New System.Drawing.Point(8, 10)
        Me.chkFS00.Margin = New System.Windows.Forms.Padding(10, 10, 2, 2)
        Me.chkFS00.Name = "chkFS00"
        Me.chkFS00.Size = New System.Drawing.Size(37, 22)
        Me.chkFS00.TabIndex = 40
        Me.chkFS00.Values.Text = "00"
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(123, 13)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(263, 20)
        Me.txtDescription.TabIndex = 5
        '
        'pageTracking
        '
        Me.pageTracking.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageTracking.Controls.Add(Me.panelMain)
        Me.pageTracking.Flags = 65534
        Me.pageTracking.ImageSmall = CType(resources.GetObject("pageTracking.ImageSmall"), System.Drawing.Image)
        Me.pageTracking.LastVisibleSet = True
        Me.pageTracking.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageTracking.Name = "pageTracking"
        Me.pageTracking.Size = New System.Drawing.Size(701, 475)
        Me.pageTracking.Text = "Tracking"
        Me.pageTracking.ToolTipTitle = "Page ToolTip"
        Me.pageTracking.UniqueName = "036F818C3E4E41AFD9A014BF78D245AC"
        '
        'panelMain
        '
        Me.panelMain.BackColor = System.Drawing.Color.Transparent
        Me.panelMain.Controls.Add(Me.KryptonLabel3)
        Me.panelMain.Controls.Add(Me.cmbTrackingGroup)
        Me.panelMain.Controls.Add(Me.KryptonLabel6)
        Me.panelMain.Controls.Add(Me.panelTracking)
        Me.panelMain.Location = New System.Drawing.Point(6, 13)
        Me.panelMain.Name = "panelMain"
        Me.panelMain.Size = New System.Drawing.Size(691, 457)
        Me.panelMain.TabIndex = 12
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(43, 50)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(51, 22)
        Me.KryptonLabel3.TabIndex = 0
        Me.KryptonLabel3.Values.Text = "Group :"
        '
        'cmbTrackingGroup
        '
        Me.cmbTrackingGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTrackingGroup.DropDownWidth = 160
        Me.cmbTrackingGroup.Location = New System.Drawing.Point(100, 49)
        Me.cmbTrackingGroup.Name = "cmbTrackingGroup"
        Me.cmbTrackingGroup.Size = New System.Drawing.Size(219, 21)
        Me.cmbTrackingGroup.TabIndex = 1
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.LabelStyle = CType(10, ComponentFactory.Krypton.Toolkit.LabelStyle)
        Me.KryptonLabel6.Location = New System.Drawing.Point(7, 7)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(178, 26)
        Me.KryptonLabel6.TabIndex = 6
        Me.KryptonLabel6.Values.Text = "WEB Tracking Configuration"
        '
        'panelTracking
        '
        Me.panelTracking.Controls.Add(Me.KryptonLabel8)
        Me.panelTracking.Controls.Add(Me.chkReportingOnly)
        Me.panelTracking.Controls.Add(Me.panelSteps)
        Me.panelTracking.Controls.Add(Me.cmbTrackingFlow)
        Me.panelTracking.Controls.Add(Me.KryptonLabel4)
        Me.panelTracking.Enabled = False
        Me.panelTracking.Location = New System.Drawing.Point(43, 15)
        Me.panelTracking.Name = "panelTracking"
        Me.panelTracking.PanelBackStyle = CType(19, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.panelTracking.Size = New System.Drawing.Size(642, 359)
        Me.panelTracking.TabIndex = 9
        '
        'KryptonLabel8
        '
        Me.KryptonLabel8.LabelStyle = CType(10, ComponentFactory.Krypton.Toolkit.LabelStyle)
        Me.KryptonLabel8.Location = New System.Drawing.Point(51, 112)
        Me.KryptonLabel8.Name = "KryptonLabel8"
        Me.KryptonLabel8.Size = New System.Drawing.Size(240, 90)
        Me.KryptonLabel8.TabIndex = 10
        Me.KryptonLabel8.Values.Text = "With ""Reporting Only"" enabled there" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "will be no live tracking during runtime!" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "This is used to include this flow in the" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & """T" & _
            "racking Reporting"" functionality"
        '
        'chkReportingOnly
        '
        Me.chkReportingOnly.Location = New System.Drawing.Point(57, 88)
        Me.chkReportingOnly.Name = "chkReportingOnly"
        Me.chkReportingOnly.Size = New System.Drawing.Size(106, 22)
        Me.chkReportingOnly.TabIndex = 4
        Me.chkReportingOnly.Values.Text = "Reporting Only"
        '
        'panelSteps
        '
        Me.panelSteps.Controls.Add(Me.listSteps)
        Me.panelSteps.Controls.Add(Me.KryptonLabel5)
        Me.panelSteps.Enabled = False
        Me.panelSteps.Location = New System.Drawing.Point(287, 4)
        Me.panelSteps.Name = "panelSteps"
        Me.panelSteps.PanelBackStyle = CType(19, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.panelSteps.Size = New System.Drawing.Size(350, 352)
        Me.panelSteps.TabIndex = 10
        '
        'listSteps
        '
        Me.listSteps.Location = New System.Drawing.Point(12, 30)
        Me.listSteps.Name = "listSteps"
        Me.listSteps.Size = New System.Drawing.Size(326, 301)
        Me.listSteps.TabIndex = 5
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(8, 7)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(126, 22)
        Me.KryptonLabel5.TabIndex = 8
        Me.KryptonLabel5.Values.Text = "Select Tracking Step :"
        '
        'cmbTrackingFlow
        '
        Me.cmbTrackingFlow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTrackingFlow.DropDownWidth = 160
        Me.cmbTrackingFlow.Location = New System.Drawing.Point(57, 61)
        Me.cmbTrackingFlow.Name = "cmbTrackingFlow"
        Me.cmbTrackingFlow.Size = New System.Drawing.Size(219, 21)
        Me.cmbTrackingFlow.TabIndex = 2
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(9, 62)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(42, 22)
        Me.KryptonLabel4.TabIndex = 2
        Me.KryptonLabel4.Values.Text = "Flow :"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(568, 519)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(142, 34)
        Me.cmdCancel.TabIndex = 53
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(7, 519)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(555, 34)
        Me.cmdOk.TabIndex = 52
        Me.cmdOk.Values.Text = "&Ok"
        '
        'frmProperties
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(717, 560)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmProperties"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Workflow Properties"
        CType(Me.KryptonPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel1.ResumeLayout(False)
        CType(Me.navProperties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navProperties.ResumeLayout(False)
        CType(Me.pageProperties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageProperties.ResumeLayout(False)
        Me.pageProperties.PerformLayout()
        CType(Me.KryptonNavigator2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonNavigator2.ResumeLayout(False)
        CType(Me.KryptonPage3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage3.ResumeLayout(False)
        Me.KryptonPage3.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KryptonPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel2.ResumeLayout(False)
        Me.KryptonPanel2.PerformLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbOnErrorWorkflow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.navRunDays, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navRunDays.ResumeLayout(False)
        CType(Me.KryptonPage1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage1.ResumeLayout(False)
        Me.KryptonPage1.PerformLayout()
        Me.cmRunDays.ResumeLayout(False)
        CType(Me.cmbInterval, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.navRunHours, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navRunHours.ResumeLayout(False)
        CType(Me.KryptonPage2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage2.ResumeLayout(False)
        Me.KryptonPage2.PerformLayout()
        Me.cmRunHours.ResumeLayout(False)
        CType(Me.KryptonNavigator1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonNavigator1.ResumeLayout(False)
        CType(Me.navFixedScheduling, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navFixedScheduling.ResumeLayout(False)
        Me.navFixedScheduling.PerformLayout()
        Me.cmFixedScheduling.ResumeLayout(False)
        CType(Me.pageTracking, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageTracking.ResumeLayout(False)
        Me.panelMain.ResumeLayout(False)
        Me.panelMain.PerformLayout()
        CType(Me.cmbTrackingGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.panelTracking, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelTracking.ResumeLayout(False)
        Me.panelTracking.PerformLayout()
        CType(Me.panelSteps, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelSteps.ResumeLayout(False)
        Me.panelSteps.PerformLayout()
        CType(Me.cmbTrackingFlow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
