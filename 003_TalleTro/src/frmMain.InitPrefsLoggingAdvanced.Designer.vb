Partial Class frmMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.KryptonLabel48.Size = New System.Drawing.Size(354, 22)
        Me.KryptonLabel48.TabIndex = 45
        Me.KryptonLabel48.Values.Text = "These settings are automatically used by the ""SendMail"" plugin."
        Me.KryptonLabel41.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.TitlePanel
        Me.KryptonLabel41.Location = New System.Drawing.Point(5, 157)
        Me.KryptonLabel41.Name = "KryptonLabel41"
        Me.KryptonLabel41.Size = New System.Drawing.Size(238, 29)
        Me.KryptonLabel41.StateCommon.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.KryptonLabel41.StateNormal.ShortText.Color1 = System.Drawing.Color.Green
        Me.KryptonLabel41.TabIndex = 41
        Me.KryptonLabel41.Values.Text = "Mail Server Configuration"
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.Location = New System.Drawing.Point(10, 8)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(109, 20)
        Me.KryptonLabel6.StateCommon.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.KryptonLabel6.StateNormal.ShortText.Color1 = System.Drawing.Color.Green
        Me.KryptonLabel6.TabIndex = 33
        Me.KryptonLabel6.Values.Text = "Backup Directory :"
        '
        'kbBrowseBackupDir
        '
        Me.kbBrowseBackupDir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.kbBrowseBackupDir.AutoSize = True
        Me.kbBrowseBackupDir.Location = New System.Drawing.Point(699, 4)
        Me.kbBrowseBackupDir.Name = "kbBrowseBackupDir"
        Me.kbBrowseBackupDir.Size = New System.Drawing.Size(25, 24)
        Me.kbBrowseBackupDir.TabIndex = 29
        Me.kbBrowseBackupDir.Values.Image = CType(resources.GetObject("kbBrowseBackupDir.Values.Image"), System.Drawing.Image)
        Me.kbBrowseBackupDir.Values.Text = ""
        '
        'cmbAutoBackup
        '
        Me.cmbAutoBackup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAutoBackup.DropDownWidth = 42
        Me.cmbAutoBackup.Items.AddRange(New Object() {"5", "10", "15", "20", "25", "30", "35", "40", "45", "50"})
        Me.cmbAutoBackup.Location = New System.Drawing.Point(272, 36)
        Me.cmbAutoBackup.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.cmbAutoBackup.Name = "cmbAutoBackup"
        Me.cmbAutoBackup.Size = New System.Drawing.Size(42, 21)
        Me.cmbAutoBackup.TabIndex = 30
        '
        'chkAutoBackup
        '
        Me.chkAutoBackup.Location = New System.Drawing.Point(120, 36)
        Me.chkAutoBackup.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.chkAutoBackup.Name = "chkAutoBackup"
        Me.chkAutoBackup.Size = New System.Drawing.Size(93, 20)
        Me.chkAutoBackup.StateCommon.ShortText.Color1 = System.Drawing.Color.Green
        Me.chkAutoBackup.TabIndex = 35
        Me.chkAutoBackup.Values.Text = "Auto Backup"
        '
        'KryptonLabel8
        '
        Me.KryptonLabel8.Location = New System.Drawing.Point(222, 36)
        Me.KryptonLabel8.Name = "KryptonLabel8"
        Me.KryptonLabel8.Size = New System.Drawing.Size(44, 20)
        Me.KryptonLabel8.StateNormal.ShortText.Color1 = System.Drawing.Color.Green
        Me.KryptonLabel8.TabIndex = 36
        Me.KryptonLabel8.Values.Text = "Keep :"
        '
        'txtBackupDirectory
        '
        Me.txtBackupDirectory.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBackupDirectory.Location = New System.Drawing.Point(120, 8)
        Me.txtBackupDirectory.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.txtBackupDirectory.Name = "txtBackupDirectory"
        Me.txtBackupDirectory.Size = New System.Drawing.Size(573, 23)
        Me.txtBackupDirectory.TabIndex = 40
        '
        'KryptonLabel9
        '
        Me.KryptonLabel9.Location = New System.Drawing.Point(320, 36)
        Me.KryptonLabel9.Name = "KryptonLabel9"
        Me.KryptonLabel9.Size = New System.Drawing.Size(75, 20)
        Me.KryptonLabel9.StateNormal.ShortText.Color1 = System.Drawing.Color.Green
        Me.KryptonLabel9.TabIndex = 37
        Me.KryptonLabel9.Values.Text = "generations"
        '
        'txtDaemonDescription
        '
        Me.txtDaemonDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDaemonDescription.Location = New System.Drawing.Point(128, 10)
        Me.txtDaemonDescription.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtDaemonDescription.Name = "txtDaemonDescription"
        Me.txtDaemonDescription.Size = New System.Drawing.Size(604, 23)
        Me.txtDaemonDescription.TabIndex = 38
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(48, 10)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(79, 20)
        Me.KryptonLabel1.StateCommon.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.KryptonLabel1.TabIndex = 31
        Me.KryptonLabel1.Values.Text = "Description :"
        '
        'navPrefsLogging
        '
        Me.navPrefsLogging.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.navPrefsLogging.Controls.Add(Me.KryptonLabel12)
        Me.navPrefsLogging.Controls.Add(Me.KryptonHeader10)
        Me.navPrefsLogging.Controls.Add(Me.chkMonitorError)
        Me.navPrefsLogging.Controls.Add(Me.chkMonitorWarning)
        Me.navPrefsLogging.Controls.Add(Me.chkLog2Database)
        Me.navPrefsLogging.Controls.Add(Me.navLog2Database)
        Me.navPrefsLogging.Controls.Add(Me.panelLog)
        Me.navPrefsLogging.Controls.Add(Me.chkVerboseLogging)
        Me.navPrefsLogging.Controls.Add(Me.chkAutologInternal)
        Me.navPrefsLogging.Controls.Add(Me.chkLog2Disk)
        Me.navPrefsLogging.Flags = 65535
        Me.navPrefsLogging.ImageSmall = CType(resources.GetObject("navPrefsLogging.ImageSmall"), System.Drawing.Image)
        Me.navPrefsLogging.LastVisibleSet = True
        Me.navPrefsLogging.MinimumSize = New System.Drawing.Size(50, 50)
        Me.navPrefsLogging.Name = "navPrefsLogging"
        Me.navPrefsLogging.Size = New System.Drawing.Size(742, 479)
        Me.navPrefsLogging.Text = "Logging"
        Me.navPrefsLogging.ToolTipTitle = "Page ToolTip"
        Me.navPrefsLogging.UniqueName = "81B52375E55B444A81B52375E55B444A"
        '
        'KryptonLabel12
        '
        Me.KryptonLabel12.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.KryptonLabel12.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.TitleControl
        Me.KryptonLabel12.Location = New System.Drawing.Point(0, 410)
        Me.KryptonLabel12.Name = "KryptonLabel12"
        Me.KryptonLabel12.Size = New System.Drawing.Size(742, 47)
        Me.KryptonLabel12.StateCommon.Padding = New System.Windows.Forms.Padding(10)
        Me.KryptonLabel12.StateNormal.ShortText.Color1 = System.Drawing.Color.Green
        Me.KryptonLabel12.TabIndex = 35
        Me.KryptonLabel12.Values.Text = "NOTE: green colored settings are global-settings (not daemon-specific)"
        '
        'KryptonHeader10
        '
        Me.KryptonHeader10.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.KryptonHeader10.HeaderStyle = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.KryptonHeader10.Location = New System.Drawing.Point(0, 457)
        Me.KryptonHeader10.Name = "KryptonHeader10"
        Me.KryptonHeader10.Size = New System.Drawing.Size(742, 22)
        Me.KryptonHeader10.TabIndex = 85
        Me.KryptonHeader10.Values.Description = ""
        Me.KryptonHeader10.Values.Heading = "Logging Configuration"
        Me.KryptonHeader10.Values.Image = CType(resources.GetObject("KryptonHeader10.Values.Image"), System.Drawing.Image)
        '
        'chkMonitorError
        '
        Me.chkMonitorError.Location = New System.Drawing.Point(209, 161)
        Me.chkMonitorError.Margin = New System.Windows.Forms.Padding(10, 5, 3, 3)
        Me.chkMonitorError.Name = "chkMonitorError"
        Me.chkMonitorError.Size = New System.Drawing.Size(169, 20)
        Me.chkMonitorError.TabIndex = 9
        Me.chkMonitorError.Values.Text = "Log Errors to WEB Monitor"
        '
        'chkMonitorWarning
        '
        Me.chkMonitorWarning.Location = New System.Drawing.Point(209, 133)
        Me.chkMonitorWarning.Margin = New System.Windows.Forms.Padding(10, 5, 3, 3)
        Me.chkMonitorWarning.Name = "chkMonitorWarning"
        Me.chkMonitorWarning.Size = New System.Drawing.Size(189, 20)
        Me.chkMonitorWarning.TabIndex = 8
        Me.chkMonitorWarning.Values.Text = "Log Warnings to WEB Monitor"
        '
        'chkLog2Database
        '
        Me.chkLog2Database.Location = New System.Drawing.Point(451, 203)
        Me.chkLog2Database.Margin = New System.Windows.Forms.Padding(10, 5, 3, 3)
        Me.chkLog2Database.Name = "chkLog2Database"
        Me.chkLog2Database.Size = New System.Drawing.Size(60, 20)
        Me.chkLog2Database.TabIndex = 10
        Me.chkLog2Database.Values.Text = "Enable"
        '
        'navLog2Database
        '
        Me.navLog2Database.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navLog2Database.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navLog2Database.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navLog2Database.Enabled = False
        Me.navLog2Database.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.ButtonStandalone
        Me.navLog2Database.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.navLog2Database.Header.HeaderVisibleSecondary = False
        Me.navLog2Database.Location = New System.Drawing.Point(62, 202)
        Me.navLog2Database.Name = "navLog2Database"
        Me.navLog2Database.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.StackCheckButtonGroup
        Me.navLog2Database.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage2})
        Me.navLog2Database.SelectedIndex = 0
        Me.navLog2Database.Size = New System.Drawing.Size(450, 176)
        Me.navLog2Database.TabIndex = 36
        Me.navLog2Database.Text = "KryptonNavigator1"
        '
        'KryptonPage2
        '
        Me.KryptonPage2.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage2.Controls.Add(Me.Panel1)
        Me.KryptonPage2.Controls.Add(Me.txtQueryLogTablename)
        Me.KryptonPage2.Controls.Add(Me.lblQueryLog)
        Me.KryptonPage2.Controls.Add(Me.picQueryLogTablename)
        Me.KryptonPage2.Controls.Add(Me.chkLogOnlineQueries)
        Me.KryptonPage2.Controls.Add(Me.chkOnlyLogErrors)
        Me.KryptonPage2.Controls.Add(Me.KryptonLabel14)
        Me.KryptonPage2.Controls.Add(Me.txtLog2DatabaseTablename)
        Me.KryptonPage2.Controls.Add(Me.KryptonLabel13)
        Me.KryptonPage2.Controls.Add(Me.picLog2DatabaseTablename)
        Me.KryptonPage2.Flags = 65534
        Me.KryptonPage2.LastVisibleSet = True
        Me.KryptonPage2.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage2.Name = "KryptonPage2"
        Me.KryptonPage2.Size = New System.Drawing.Size(446, 152)
        Me.KryptonPage2.Text = "KryptonPage2"
        Me.KryptonPage2.TextTitle = "Log to database"
        Me.KryptonPage2.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage2.UniqueName = "DCBE06537E1E4150E89298ABAAC1B9D0"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Location = New System.Drawing.Point(149, 131)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(68, 1)
        Me.Panel1.TabIndex = 53
        '
        'txtQueryLogTablename
        '
        Me.txtQueryLogTablename.Enabled = False
        Me.txtQueryLogTablename.Location = New System.Drawing.Point(244, 121)
        Me.txtQueryLogTablename.Name = "txtQueryLogTablename"
        Me.txtQueryLogTablename.Size = New System.Drawing.Size(181, 23)
        Me.txtQueryLogTablename.TabIndex = 14
        Me.txtQueryLogTablename.Text = "QUERYLOG"
        '
        'lblQueryLog
        '
        Me.lblQueryLog.Enabled = False
        Me.lblQueryLog.Location = New System.Drawing.Point(239, 99)
        Me.lblQueryLog.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.lblQueryLog.Name = "lblQueryLog"
        Me.lblQueryLog.Size = New System.Drawing.Size(82, 20)
        Me.lblQueryLog.TabIndex = 52
        Me.lblQueryLog.Values.Text = "Table Name :"
        '
        'picQueryLogTablename
        '
        Me.picQueryLogTablename.BackColor = System.Drawing.Color.Transparent
        Me.picQueryLogTablename.Enabled = False
        Me.picQueryLogTablename.Image = Global.TalleTro.My.Resources.Resources.pin_green
        Me.picQueryLogTablename.Location = New System.Drawing.Point(222, 123)
        Me.picQueryLogTablename.Name = "picQueryLogTablename"
        Me.picQueryLogTablename.Size = New System.Drawing.Size(16, 16)
        Me.picQueryLogTablename.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picQueryLogTablename.TabIndex = 51
        Me.picQueryLogTablename.TabStop = False
        '
        'chkLogOnlineQueries
        '
        Me.chkLogOnlineQueries.Location = New System.Drawing.Point(22, 119)
        Me.chkLogOnlineQueries.Margin = New System.Windows.Forms.Padding(10, 5, 3, 3)
        Me.chkLogOnlineQueries.Name = "chkLogOnlineQueries"
        Me.chkLogOnlineQueries.Size = New System.Drawing.Size(128, 20)
        Me.chkLogOnlineQueries.TabIndex = 13
        Me.chkLogOnlineQueries.Values.Text = "Log Online Queries"
        '
        'chkOnlyLogErrors
        '
        Me.chkOnlyLogErrors.Location = New System.Drawing.Point(22, 31)
        Me.chkOnlyLogErrors.Margin = New System.Windows.Forms.Padding(10, 5, 3, 3)
        Me.chkOnlyLogErrors.Name = "chkOnlyLogErrors"
        Me.chkOnlyLogErrors.Size = New System.Drawing.Size(108, 20)
        Me.chkOnlyLogErrors.TabIndex = 11
        Me.chkOnlyLogErrors.Values.Text = "Only Log Errors"
        '
        'KryptonLabel14
        '
        Me.KryptonLabel14.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.ToolTip
        Me.KryptonLabel14.Location = New System.Drawing.Point(244, 56)
        Me.KryptonLabel14.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel14.Name = "KryptonLabel14"
        Me.KryptonLabel14.Size = New System.Drawing.Size(141, 38)
        Me.KryptonLabel14.TabIndex = 50
        Me.KryptonLabel14.Values.Text = "Instance # will be added" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "automatically"
        '
        'txtLog2DatabaseTablename
        '
        Me.txtLog2DatabaseTablename.Location = New System.Drawing.Point(244, 33)
        Me.txtLog2DatabaseTablename.Name = "txtLog2DatabaseTablename"
        Me.txtLog2DatabaseTablename.Size = New System.Drawing.Size(181, 23)
        Me.txtLog2DatabaseTablename.TabIndex = 12
        Me.txtLog2DatabaseTablename.Text = "LOGGING"
        '
        'KryptonLabel13
        '
        Me.KryptonLabel13.Location = New System.Drawing.Point(239, 11)
        Me.KryptonLabel13.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel13.Name = "KryptonLabel13"
        Me.KryptonLabel13.Size = New System.Drawing.Size(130, 20)
        Me.KryptonLabel13.TabIndex = 49
        Me.KryptonLabel13.Values.Text = "Logging Table Name :"
        '
        'picLog2DatabaseTablename
        '
        Me.picLog2DatabaseTablename.BackColor = System.Drawing.Color.Transparent
        Me.picLog2DatabaseTablename.Image = Global.TalleTro.My.Resources.Resources.pin_green
        Me.picLog2DatabaseTablename.Location = New System.Drawing.Point(222, 35)
        Me.picLog2DatabaseTablename.Name = "picLog2DatabaseTablename"
        Me.picLog2DatabaseTablename.Size = New System.Drawing.Size(16, 16)
        Me.picLog2DatabaseTablename.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picLog2DatabaseTablename.TabIndex = 48
        Me.picLog2DatabaseTablename.TabStop = False
        '
        'panelLog
        '
        Me.panelLog.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelLog.Controls.Add(Me.cmbDebugLogging)
        Me.panelLog.Controls.Add(Me.KryptonLabel40)
        Me.panelLog.Controls.Add(Me.chkBackgroundLogging)
        Me.panelLog.Controls.Add(Me.panelBackground)
        Me.panelLog.Controls.Add(Me.kbBrowseLogdir)
        Me.panelLog.Controls.Add(Me.txtLogDirectory)
        Me.panelLog.Controls.Add(Me.KryptonLabel10)
        Me.panelLog.Controls.Add(Me.picLogDirectory)
        Me.panelLog.Enabled = False
        Me.panelLog.Location = New System.Drawing.Point(31, 32)
        Me.panelLog.Name = "panelLog"
        Me.panelLog.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelNavigatorCustom1
        Me.panelLog.Size = New System.Drawing.Size(708, 90)
        Me.panelLog.TabIndex = 30
        '
        'cmbDebugLogging
        '
        Me.cmbDebugLogging.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDebugLogging.DropDownWidth = 137
        Me.cmbDebugLogging.Items.AddRange(New Object() {"None", "All", "System", "Pairing", "Pooling"})
        Me.cmbDebugLogging.Location = New System.Drawing.Point(509, 54)
        Me.cmbDebugLogging.Name = "cmbDebugLogging"
        Me.cmbDebugLogging.Size = New System.Drawing.Size(99, 21)
        Me.cmbDebugLogging.TabIndex = 6
        '
        'KryptonLabel40
        '
        Me.KryptonLabel40.Location = New System.Drawing.Point(401, 53)
        Me.KryptonLabel40.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel40.Name = "KryptonLabel40"
        Me.KryptonLabel40.Size = New System.Drawing.Size(102, 20)
        Me.KryptonLabel40.TabIndex = 34
        Me.KryptonLabel40.Values.Text = "Debug Logging :"
        '
        'chkBackgroundLogging
        '
        Me.chkBackgroundLogging.Location = New System.Drawing.Point(31, 53)
        Me.chkBackgroundLogging.Margin = New System.Windows.Forms.Padding(10, 5, 3, 3)
        Me.chkBackgroundLogging.Name = "chkBackgroundLogging"
        Me.chkBackgroundLogging.Size = New System.Drawing.Size(137, 20)
        Me.chkBackgroundLogging.TabIndex = 4
        Me.chkBackgroundLogging.Values.Text = "Background Logging"
        '
        'panelBackground
        '
        Me.panelBackground.Controls.Add(Me.KryptonLabel35)
        Me.panelBackground.Controls.Add(Me.cmbBLbuffer)
        Me.panelBackground.Controls.Add(Me.KryptonLabel34)
        Me.panelBackground.Enabled = False
        Me.panelBackground.Location = New System.Drawing.Point(151, 48)
        Me.panelBackground.Name = "panelBackground"
        Me.panelBackground.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelNavigatorCustom1
        Me.panelBackground.Size = New System.Drawing.Size(216, 32)
        Me.panelBackground.TabIndex = 32
        '
        'KryptonLabel35
        '
        Me.KryptonLabel35.Location = New System.Drawing.Point(162, 5)
        Me.KryptonLabel35.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel35.Name = "KryptonLabel35"
        Me.KryptonLabel35.Size = New System.Drawing.Size(35, 20)
        Me.KryptonLabel35.TabIndex = 33
        Me.KryptonLabel35.Values.Text = "lines"
        '
        'cmbBLbuffer
        '
        Me.cmbBLbuffer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBLbuffer.DropDownWidth = 137
        Me.cmbBLbuffer.Items.AddRange(New Object() {"5000", "10000", "15000", "20000", "Unlimited"})
        Me.cmbBLbuffer.Location = New System.Drawing.Point(84, 6)
        Me.cmbBLbuffer.Name = "cmbBLbuffer"
        Me.cmbBLbuffer.Size = New System.Drawing.Size(74, 21)
        Me.cmbBLbuffer.TabIndex = 5
        '
        'KryptonLabel34
        '
        Me.KryptonLabel34.Location = New System.Drawing.Point(33, 5)
        Me.KryptonLabel34.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel34.Name = "KryptonLabel34"
        Me.KryptonLabel34.Size = New System.Drawing.Size(49, 20)
        Me.KryptonLabel34.TabIndex = 31
        Me.KryptonLabel34.Values.Text = "Buffer :"
        '
        'kbBrowseLogdir
        '
        Me.kbBrowseLogdir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.kbBrowseLogdir.AutoSize = True
        Me.kbBrowseLogdir.Location = New System.Drawing.Point(674, 21)
        Me.kbBrowseLogdir.Name = "kbBrowseLogdir"
        Me.kbBrowseLogdir.Size = New System.Drawing.Size(25, 24)
        Me.kbBrowseLogdir.TabIndex = 3
        Me.kbBrowseLogdir.Values.Image = CType(resources.GetObject("kbBrowseLogdir.Values.Image"), System.Drawing.Image)
        Me.kbBrowseLogdir.Values.Text = ""
        '
        'txtLogDirectory
        '
        Me.txtLogDirectory.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLogDirectory.Location = New System.Drawing.Point(31, 25)
        Me.txtLogDirectory.Name = "txtLogDirectory"
        Me.txtLogDirectory.Size = New System.Drawing.Size(637, 23)
        Me.txtLogDirectory.TabIndex = 2
        '
        'KryptonLabel10
        '
        Me.KryptonLabel10.Location = New System.Drawing.Point(26, 3)
        Me.KryptonLabel10.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel10.Name = "KryptonLabel10"
        Me.KryptonLabel10.Size = New System.Drawing.Size(90, 20)
        Me.KryptonLabel10.StateNormal.ShortText.Color1 = System.Drawing.Color.Green
        Me.KryptonLabel10.TabIndex = 30
        Me.KryptonLabel10.Values.Text = "Log Directory :"
        '
        'picLogDirectory
        '
        Me.picLogDirectory.BackColor = System.Drawing.Color.Transparent
        Me.picLogDirectory.Image = Global.TalleTro.My.Resources.Resources.pin_green
        Me.picLogDirectory.Location = New System.Drawing.Point(9, 27)
        Me.picLogDirectory.Name = "picLogDirectory"
        Me.picLogDirectory.Size = New System.Drawing.Size(16, 16)
        Me.picLogDirectory.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picLogDirectory.TabIndex = 29
        Me.picLogDirectory.TabStop = False
        '
        'chkVerboseLogging
        '
        Me.chkVerboseLogging.Location = New System.Drawing.Point(10, 161)
        Me.chkVerboseLogging.Margin = New System.Windows.Forms.Padding(10, 5, 3, 3)
        Me.chkVerboseLogging.Name = "chkVerboseLogging"
        Me.chkVerboseLogging.Size = New System.Drawing.Size(116, 20)
        Me.chkVerboseLogging.TabIndex = 7
        Me.chkVerboseLogging.Values.Text = "Verbose Logging"
        '
        'chkAutologInternal
        '
        Me.chkAutologInternal.Location = New System.Drawing.Point(10, 133)
        Me.chkAutologInternal.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.chkAutologInternal.Name = "chkAutologInternal"
        Me.chkAutologInternal.Size = New System.Drawing.Size(151, 20)
        Me.chkAutologInternal.TabIndex = 6
        Me.chkAutologInternal.Values.Text = "Plugin Internal Logging"
        '
        'chkLog2Disk
        '
        Me.chkLog2Disk.Location = New System.Drawing.Point(10, 10)
        Me.chkLog2Disk.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.chkLog2Disk.Name = "chkLog2Disk"
        Me.chkLog2Disk.Size = New System.Drawing.Size(85, 20)
        Me.chkLog2Disk.TabIndex = 1
        Me.chkLog2Disk.Values.Text = "Log to Disk"
        '
        'navPrefsAdvanced
        '
        Me.navPrefsAdvanced.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.navPrefsAdvanced.Controls.Add(Me.navAdvanced)
        Me.navPrefsAdvanced.Flags = 65535
        Me.navPrefsAdvanced.ImageSmall = CType(resources.GetObject("navPrefsAdvanced.ImageSmall"), System.Drawing.Image)
        Me.navPrefsAdvanced.LastVisibleSet = True
        Me.navPrefsAdvanced.MinimumSize = New System.Drawing.Size(50, 50)
        Me.navPrefsAdvanced.Name = "navPrefsAdvanced"
        Me.navPrefsAdvanced.Size = New System.Drawing.Size(742, 479)
        Me.navPrefsAdvanced.Text = "Advanced"
        Me.navPrefsAdvanced.ToolTipTitle = "Page ToolTip"
        Me.navPrefsAdvanced.UniqueName = "78DA3F2361D345D378DA3F2361D345D3"
        '
        'navAdvanced
        '
        Me.navAdvanced.AllowPageReorder = False
        Me.navAdvanced.AllowTabFocus = False
        Me.navAdvanced.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.Context
        Me.navAdvanced.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navAdvanced.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navAdvanced.Dock = System.Windows.Forms.DockStyle.Fill
        Me.navAdvanced.Location = New System.Drawing.Point(0, 0)
        Me.navAdvanced.Name = "navAdvanced"
        Me.navAdvanced.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.BarRibbonTabGroup
        Me.navAdvanced.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.groupInterface, Me.pageAdvancedRuntime, Me.pageAdvancedRemoteControl, Me.groupSyslog})
        Me.navAdvanced.SelectedIndex = 0
        Me.navAdvanced.Size = New System.Drawing.Size(742, 479)
        Me.navAdvanced.TabIndex = 60
        Me.navAdvanced.Text = "KryptonNavigator7"
        '
        'groupInterface
        '
        Me.groupInterface.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.groupInterface.Controls.Add(Me.chkRestartConfirmation)
        Me.groupInterface.Controls.Add(Me.chkIncludeTriggerStatus)
        Me.groupInterface.Controls.Add(Me.KryptonLabel5)
        Me.groupInterface.Controls.Add(Me.cmbDefaultMonitorView)
        Me.groupInterface.Controls.Add(Me.KryptonHeader5)
        Me.groupInterface.Controls.Add(Me.KryptonLabel36)
        Me.groupInterface.Controls.Add(Me.chkDaemonTabStatus)
        Me.groupInterface.Controls.Add(Me.chkHideUnregistered)
        Me.groupInterface.Controls.Add(Me.chkAutosizeWorkflowColumn)
        Me.groupInterface.Controls.Add(Me.chkValidate)
        Me.groupInterface.Controls.Add(Me.cmdResetSeparators)
        Me.groupInterface.Controls.Add(Me.chkShowIdent)
        Me.groupInterface.Controls.Add(Me.cmdResetSubgroups)
        Me.groupInterface.Controls.Add(Me.KryptonLabel25)
        Me.groupInterface.Controls.Add(Me.cmdResetGroups)
        Me.groupInterface.Controls.Add(Me.cmbGridlines)
        Me.groupInterface.Controls.Add(Me.colSeparator)
        Me.groupInterface.Controls.Add(Me.KryptonLabel24)
        Me.groupInterface.Controls.Add(Me.KryptonLabel33)
        Me.groupInterface.Controls.Add(Me.cmbMainFont)
        Me.groupInterface.Controls.Add(Me.colSubgroup)
        Me.groupInterface.Controls.Add(Me.cmbGroupState)
        Me.groupInterface.Controls.Add(Me.colGroup)
        Me.groupInterface.Controls.Add(Me.KryptonLabel26)
        Me.groupInterface.Controls.Add(Me.chkWorkflowRowSameColor)
        Me.groupInterface.Controls.Add(Me.colEnabled)
        Me.groupInterface.Controls.Add(Me.KryptonLabel28)
        Me.groupInterface.Controls.Add(Me.colStandby)
        Me.groupInterface.Controls.Add(Me.colDisabled)
        Me.groupInterface.Flags = 65534
        Me.groupInterface.ImageSmall = CType(resources.GetObject("groupInterface.ImageSmall"), System.Drawing.Image)
        Me.groupInterface.LastVisibleSet = True
        Me.groupInterface.MinimumSize = New System.Drawing.Size(50, 50)
        Me.groupInterface.Name = "groupInterface"
        Me.groupInterface.Size = New System.Drawing.Size(740, 450)
        Me.groupInterface.Text = "Interface"
        Me.groupInterface.ToolTipTitle = "Page ToolTip"
        Me.groupInterface.UniqueName = "A24F42F3469D478E1B910E9A49BFA006"
        '
        'chkRestartConfirmation
        '
        Me.chkRestartConfirmation.Location = New System.Drawing.Point(14, 330)
        Me.chkRestartConfirmation.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.chkRestartConfirmation.Name = "chkRestartConfirmation"
        Me.chkRestartConfirmation.Size = New System.Drawing.Size(321, 20)
        Me.chkRestartConfirmation.TabIndex = 35
        Me.chkRestartConfirmation.Values.Text = "Show Confirmation on Daemon/Pool stop/start/restart"
        '
        'chkIncludeTriggerStatus
        '
        Me.chkIncludeTriggerStatus.Location = New System.Drawing.Point(14, 136)
        Me.chkIncludeTriggerStatus.Name = "chkIncludeTriggerStatus"
        Me.chkIncludeTriggerStatus.Size = New System.Drawing.Size(169, 20)
        Me.chkIncludeTriggerStatus.StateNormal.ShortText.Color1 = System.Drawing.Color.Green
        Me.chkIncludeTriggerStatus.TabIndex = 30
        Me.chkIncludeTriggerStatus.Values.Text = "Show Trigger-active Status"
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.KryptonLabel5.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.TitleControl
        Me.KryptonLabel5.Location = New System.Drawing.Point(0, 381)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(740, 47)
        Me.KryptonLabel5.StateCommon.Padding = New System.Windows.Forms.Padding(10)
        Me.KryptonLabel5.StateNormal.ShortText.Color1 = System.Drawing.Color.Green
        Me.KryptonLabel5.TabIndex = 59
        Me.KryptonLabel5.Values.Text = "NOTE: green colored settings are global-settings (not daemon-specific)"
        '
        'cmbDefaultMonitorView
        '
        Me.cmbDefaultMonitorView.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDefaultMonitorView.DropDownWidth = 115
        Me.cmbDefaultMonitorView.Items.AddRange(New Object() {"All Log", "Workflow Log"})
        Me.cmbDefaultMonitorView.Location = New System.Drawing.Point(344, 88)
        Me.cmbDefaultMonitorView.Name = "cmbDefaultMonitorView"
        Me.cmbDefaultMonitorView.Size = New System.Drawing.Size(135, 21)
        Me.cmbDefaultMonitorView.TabIndex = 39
        '
        'KryptonHeader5
        '
        Me.KryptonHeader5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.KryptonHeader5.HeaderStyle = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.KryptonHeader5.Location = New System.Drawing.Point(0, 428)
        Me.KryptonHeader5.Name = "KryptonHeader5"
        Me.KryptonHeader5.Size = New System.Drawing.Size(740, 22)
        Me.KryptonHeader5.TabIndex = 62
        Me.KryptonHeader5.Values.Description = "Advanced Configuration"
        Me.KryptonHeader5.Values.Heading = "Interface"
        Me.KryptonHeader5.Values.Image = CType(resources.GetObject("KryptonHeader5.Values.Image"), System.Drawing.Image)
        '
        'KryptonLabel36
        '
        Me.KryptonLabel36.Location = New System.Drawing.Point(208, 88)
        Me.KryptonLabel36.Name = "KryptonLabel36"
        Me.KryptonLabel36.Size = New System.Drawing.Size(133, 20)
        Me.KryptonLabel36.StateCommon.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.KryptonLabel36.StateNormal.ShortText.Color1 = System.Drawing.Color.Green
        Me.KryptonLabel36.TabIndex = 333
        Me.KryptonLabel36.Values.Text = "Default Monitor View :"
        '
        'chkDaemonTabStatus
        '
        Me.chkDaemonTabStatus.Location = New System.Drawing.Point(14, 112)
        Me.chkDaemonTabStatus.Name = "chkDaemonTabStatus"
        Me.chkDaemonTabStatus.Size = New System.Drawing.Size(223, 20)
        Me.chkDaemonTabStatus.StateNormal.ShortText.Color1 = System.Drawing.Color.Green
        Me.chkDaemonTabStatus.TabIndex = 29
        Me.chkDaemonTabStatus.Values.Text = "Show Servicestatus on Daemon Tabs"
        '
        'chkHideUnregistered
        '
        Me.chkHideUnregistered.Location = New System.Drawing.Point(14, 16)
        Me.chkHideUnregistered.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.chkHideUnregistered.Name = "chkHideUnregistered"
        Me.chkHideUnregistered.Size = New System.Drawing.Size(166, 20)
        Me.chkHideUnregistered.StateNormal.ShortText.Color1 = System.Drawing.Color.Green
        Me.chkHideUnregistered.TabIndex = 25
        Me.chkHideUnregistered.Values.Text = "Hide Unregistered Plugins"
        '
        'chkAutosizeWorkflowColumn
        '
        Me.chkAutosizeWorkflowColumn.Location = New System.Drawing.Point(14, 88)
        Me.chkAutosizeWorkflowColumn.Name = "chkAutosizeWorkflowColumn"
        Me.chkAutosizeWorkflowColumn.Size = New System.Drawing.Size(172, 20)
        Me.chkAutosizeWorkflowColumn.StateNormal.ShortText.Color1 = System.Drawing.Color.Green
        Me.chkAutosizeWorkflowColumn.TabIndex = 28
        Me.chkAutosizeWorkflowColumn.Values.Text = "Autosize Workflow Column"
        '
        'chkValidate
        '
        Me.chkValidate.Location = New System.Drawing.Point(14, 64)
        Me.chkValidate.Name = "chkValidate"
        Me.chkValidate.Size = New System.Drawing.Size(134, 20)
        Me.chkValidate.StateNormal.ShortText.Color1 = System.Drawing.Color.Green
        Me.chkValidate.TabIndex = 27
        Me.chkValidate.Values.Text = "Workflow Validation"
        '
        'cmdResetSeparators
        '
        Me.cmdResetSeparators.Location = New System.Drawing.Point(13, 290)
        Me.cmdResetSeparators.Name = "cmdResetSeparators"
        Me.cmdResetSeparators.Size = New System.Drawing.Size(28, 23)
        Me.cmdResetSeparators.TabIndex = 32
        Me.ToolTip1.SetToolTip(Me.cmdResetSeparators, "reset all separators to default color")
        Me.cmdResetSeparators.Values.Image = CType(resources.GetObject("cmdResetSeparators.Values.Image"), System.Drawing.Image)
        Me.cmdResetSeparators.Values.Text = ""
        '
        'chkShowIdent
        '
        Me.chkShowIdent.Location = New System.Drawing.Point(14, 40)
        Me.chkShowIdent.Name = "chkShowIdent"
        Me.chkShowIdent.Size = New System.Drawing.Size(150, 20)
        Me.chkShowIdent.StateCommon.ShortText.Color1 = System.Drawing.Color.Green
        Me.chkShowIdent.TabIndex = 26
        Me.chkShowIdent.Values.Text = "Show Plugin-Identifiers"
        '
        'cmdResetSubgroups
        '
        Me.cmdResetSubgroups.Location = New System.Drawing.Point(141, 290)
        Me.cmdResetSubgroups.Name = "cmdResetSubgroups"
        Me.cmdResetSubgroups.Size = New System.Drawing.Size(28, 23)
        Me.cmdResetSubgroups.TabIndex = 33
        Me.ToolTip1.SetToolTip(Me.cmdResetSubgroups, "reset all subgroups to default color")
        Me.cmdResetSubgroups.Values.Image = CType(resources.GetObject("cmdResetSubgroups.Values.Image"), System.Drawing.Image)
        Me.cmdResetSubgroups.Values.Text = ""
        '
        'KryptonLabel25
        '
        Me.KryptonLabel25.Location = New System.Drawing.Point(271, 64)
        Me.KryptonLabel25.Name = "KryptonLabel25"
        Me.KryptonLabel25.Size = New System.Drawing.Size(72, 20)
        Me.KryptonLabel25.StateCommon.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.KryptonLabel25.StateNormal.ShortText.Color1 = System.Drawing.Color.Green
        Me.KryptonLabel25.TabIndex = 56
        Me.KryptonLabel25.Values.Text = "Main Font :"
        '
        'cmdResetGroups
        '
        Me.cmdResetGroups.Location = New System.Drawing.Point(269, 290)
        Me.cmdResetGroups.Name = "cmdResetGroups"
        Me.cmdResetGroups.Size = New System.Drawing.Size(28, 23)
        Me.cmdResetGroups.TabIndex = 34
        Me.ToolTip1.SetToolTip(Me.cmdResetGroups, "reset all groups to default color")
        Me.cmdResetGroups.Values.Image = CType(resources.GetObject("cmdResetGroups.Values.Image"), System.Drawing.Image)
        Me.cmdResetGroups.Values.Text = ""
        '
        'cmbGridlines
        '
        Me.cmbGridlines.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGridlines.DropDownWidth = 115
        Me.cmbGridlines.Items.AddRange(New Object() {"None", "Horizontal", "Vertical", "Both"})
        Me.cmbGridlines.Location = New System.Drawing.Point(344, 16)
        Me.cmbGridlines.Name = "cmbGridlines"
        Me.cmbGridlines.Size = New System.Drawing.Size(135, 21)
        Me.cmbGridlines.TabIndex = 36
        '
        'colSeparator
        '
        Me.colSeparator.BackColor = System.Drawing.Color.DarkGray
        Me.colSeparator.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.colSeparator.ForeColor = System.Drawing.Color.White
        Me.colSeparator.Location = New System.Drawing.Point(13, 264)
        Me.colSeparator.Name = "colSeparator"
        Me.colSeparator.Size = New System.Drawing.Size(126, 23)
        Me.colSeparator.TabIndex = 331
        Me.colSeparator.Text = "Separator"
        Me.colSeparator.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.colSeparator, "click to set color")
        '
        'KryptonLabel24
        '
        Me.KryptonLabel24.Location = New System.Drawing.Point(208, 16)
        Me.KryptonLabel24.Name = "KryptonLabel24"
        Me.KryptonLabel24.Size = New System.Drawing.Size(135, 20)
        Me.KryptonLabel24.StateCommon.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.KryptonLabel24.StateNormal.ShortText.Color1 = System.Drawing.Color.Green
        Me.KryptonLabel24.TabIndex = 54
        Me.KryptonLabel24.Values.Text = "Workflowlist Gridlines :"
        '
        'KryptonLabel33
        '
        Me.KryptonLabel33.Location = New System.Drawing.Point(9, 240)
        Me.KryptonLabel33.Name = "KryptonLabel33"
        Me.KryptonLabel33.Size = New System.Drawing.Size(92, 20)
        Me.KryptonLabel33.StateCommon.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.KryptonLabel33.StateNormal.ShortText.Color1 = System.Drawing.Color.Green
        Me.KryptonLabel33.TabIndex = 330
        Me.KryptonLabel33.Values.Text = "Default colors :"
        '
        'cmbMainFont
        '
        Me.cmbMainFont.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMainFont.DropDownWidth = 115
        Me.cmbMainFont.Items.AddRange(New Object() {"Consolas", "Segoe UI", "Microsoft Sans Serif", "Arial", "Tahoma"})
        Me.cmbMainFont.Location = New System.Drawing.Point(344, 64)
        Me.cmbMainFont.Name = "cmbMainFont"
        Me.cmbMainFont.Size = New System.Drawing.Size(135, 21)
        Me.cmbMainFont.TabIndex = 38
        '
        'colSubgroup
        '
        Me.colSubgroup.BackColor = System.Drawing.Color.White
        Me.colSubgroup.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.colSubgroup.ForeColor = System.Drawing.Color.Black
        Me.colSubgroup.Location = New System.Drawing.Point(141, 264)
        Me.colSubgroup.Name = "colSubgroup"
        Me.colSubgroup.Size = New System.Drawing.Size(126, 23)
        Me.colSubgroup.TabIndex = 329
        Me.colSubgroup.Text = "Subgroup"
        Me.colSubgroup.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.colSubgroup, "click to set color")
        '
        'cmbGroupState
        '
        Me.cmbGroupState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGroupState.DropDownWidth = 115
        Me.cmbGroupState.Items.AddRange(New Object() {"Default", "Expanded on Reload", "Closed on Reload"})
        Me.cmbGroupState.Location = New System.Drawing.Point(344, 40)
        Me.cmbGroupState.Name = "cmbGroupState"
        Me.cmbGroupState.Size = New System.Drawing.Size(135, 21)
        Me.cmbGroupState.TabIndex = 37
        '
        'colGroup
        '
        Me.colGroup.BackColor = System.Drawing.Color.White
        Me.colGroup.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.colGroup.ForeColor = System.Drawing.Color.DarkBlue
        Me.colGroup.Location = New System.Drawing.Point(269, 264)
        Me.colGroup.Name = "colGroup"
        Me.colGroup.Size = New System.Drawing.Size(126, 23)
        Me.colGroup.TabIndex = 328
        Me.colGroup.Text = "Group"
        Me.colGroup.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.colGroup, "click to set color")
        '
        'KryptonLabel26
        '
        Me.KryptonLabel26.Location = New System.Drawing.Point(216, 40)
        Me.KryptonLabel26.Name = "KryptonLabel26"
        Me.KryptonLabel26.Size = New System.Drawing.Size(127, 20)
        Me.KryptonLabel26.StateCommon.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.KryptonLabel26.StateNormal.ShortText.Color1 = System.Drawing.Color.Green
        Me.KryptonLabel26.TabIndex = 58
        Me.KryptonLabel26.Values.Text = "Workflowlist Groups :"
        '
        'chkWorkflowRowSameColor
        '
        Me.chkWorkflowRowSameColor.Location = New System.Drawing.Point(14, 216)
        Me.chkWorkflowRowSameColor.Margin = New System.Windows.Forms.Padding(10, 5, 3, 3)
        Me.chkWorkflowRowSameColor.Name = "chkWorkflowRowSameColor"
        Me.chkWorkflowRowSameColor.Size = New System.Drawing.Size(145, 20)
        Me.chkWorkflowRowSameColor.StateNormal.ShortText.Color1 = System.Drawing.Color.Green
        Me.chkWorkflowRowSameColor.TabIndex = 31
        Me.chkWorkflowRowSameColor.Values.Text = "Whole row same color"
        '
        'colEnabled
        '
        Me.colEnabled.BackColor = System.Drawing.Color.Green
        Me.colEnabled.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.colEnabled.ForeColor = System.Drawing.Color.White
        Me.colEnabled.Location = New System.Drawing.Point(13, 188)
        Me.colEnabled.Name = "colEnabled"
        Me.colEnabled.Size = New System.Drawing.Size(126, 23)
        Me.colEnabled.TabIndex = 322
        Me.colEnabled.Text = "workflow enabled"
        Me.colEnabled.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.colEnabled, "click to set color")
        '
        'KryptonLabel28
        '
        Me.KryptonLabel28.Location = New System.Drawing.Point(9, 164)
        Me.KryptonLabel28.Name = "KryptonLabel28"
        Me.KryptonLabel28.Size = New System.Drawing.Size(120, 20)
        Me.KryptonLabel28.StateCommon.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.KryptonLabel28.StateNormal.ShortText.Color1 = System.Drawing.Color.Green
        Me.KryptonLabel28.TabIndex = 326
        Me.KryptonLabel28.Values.Text = "Workflowlist colors :"
        '
        'colStandby
        '
        Me.colStandby.BackColor = System.Drawing.Color.Gray
        Me.colStandby.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.colStandby.ForeColor = System.Drawing.Color.White
        Me.colStandby.Location = New System.Drawing.Point(269, 188)
        Me.colStandby.Name = "colStandby"
        Me.colStandby.Size = New System.Drawing.Size(126, 23)
        Me.colStandby.TabIndex = 323
        Me.colStandby.Text = "workflow standby"
        Me.colStandby.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.colStandby, "click to set color")
        '
        'colDisabled
        '
        Me.colDisabled.BackColor = System.Drawing.Color.Firebrick
        Me.colDisabled.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.colDisabled.ForeColor = System.Drawing.Color.White
        Me.colDisabled.Location = New System.Drawing.Point(141, 188)
        Me.colDisabled.Name = "colDisabled"
        Me.colDisabled.Size = New System.Drawing.Size(126, 23)
        Me.colDisabled.TabIndex = 324
        Me.colDisabled.Text = "workflow disabled"
        Me.colDisabled.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.colDisabled, "click to set color")
        '
        'pageAdvancedRuntime
        '
        Me.pageAdvancedRuntime.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageAdvancedRuntime.Controls.Add(Me.chkPluginLateBinding)
        Me.pageAdvancedRuntime.Controls.Add(Me.KryptonLabel29)
        Me.pageAdvancedRuntime.Controls.Add(Me.chkProcesReadOnly)
        Me.pageAdvancedRuntime.Controls.Add(Me.chkShowNotStable)
        Me.pageAdvancedRuntime.Controls.Add(Me.KryptonHeader6)
        Me.pageAdvancedRuntime.Controls.Add(Me.cmdConfigurePairing)
        Me.pageAdvancedRuntime.Controls.Add(Me.chkDisableAllLog)
        Me.pageAdvancedRuntime.Controls.Add(Me.chkEnablePairing)
        Me.pageAdvancedRuntime.Controls.Add(Me.panelMonitor)
        Me.pageAdvancedRuntime.Controls.Add(Me.chkFilterCS)
        Me.pageAdvancedRuntime.Controls.Add(Me.chkACR)
        Me.pageAdvancedRuntime.Controls.Add(Me.chkMonitorThread)
        Me.pageAdvancedRuntime.Flags = 65534
        Me.pageAdvancedRuntime.ImageSmall = CType(resources.GetObject("pageAdvancedRuntime.ImageSmall"), System.Drawing.Image)
        Me.pageAdvancedRuntime.LastVisibleSet = True
        Me.pageAdvancedRuntime.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageAdvancedRuntime.Name = "pageAdvancedRuntime"
        Me.pageAdvancedRuntime.Size = New System.Drawing.Size(591, 450)
        Me.pageAdvancedRuntime.Text = "Runtime"
        Me.pageAdvancedRuntime.ToolTipTitle = "Page ToolTip"
        Me.pageAdvancedRuntime.UniqueName = "EB323D24E47D434023877EFA818A91AF"
        '
        'chkPluginLateBinding
        '
        Me.chkPluginLateBinding.Location = New System.Drawing.Point(14, 160)
        Me.chkPluginLateBinding.Name = "chkPluginLateBinding"
        Me.chkPluginLateBinding.Size = New System.Drawing.Size(173, 20)
        Me.chkPluginLateBinding.StateNormal.ShortText.Color1 = System.Drawing.Color.Green
        Me.chkPluginLateBinding.TabIndex = 42
        Me.chkPluginLateBinding.Values.Text = "Plugin Objects Late Binding"
        '
        'KryptonLabel29
        '
        Me.KryptonLabel29.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.KryptonLabel29.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.TitleControl
        Me.KryptonLabel29.Location = New System.Drawing.Point(0, 381)
        Me.KryptonLabel29.Name = "KryptonLabel29"
        Me.KryptonLabel29.Size = New System.Drawing.Size(591, 47)
        Me.KryptonLabel29.StateCommon.Padding = New System.Windows.Forms.Padding(10)
        Me.KryptonLabel29.StateNormal.ShortText.Color1 = System.Drawing.Color.Green
        Me.KryptonLabel29.TabIndex = 60
        Me.KryptonLabel29.Values.Text = "NOTE: green colored settings are global-settings (not daemon-specific)"
        '
        'chkProcesReadOnly
        '
        Me.chkProcesReadOnly.Location = New System.Drawing.Point(14, 16)
        Me.chkProcesReadOnly.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.chkProcesReadOnly.Name = "chkProcesReadOnly"
        Me.chkProcesReadOnly.Size = New System.Drawing.Size(143, 20)
        Me.chkProcesReadOnly.TabIndex = 35
        Me.chkProcesReadOnly.Values.Text = "Proces ReadOnly Files"
        '
        'chkShowNotStable
        '
        Me.chkShowNotStable.Location = New System.Drawing.Point(14, 40)
        Me.chkShowNotStable.Name = "chkShowNotStable"
        Me.chkShowNotStable.Size = New System.Drawing.Size(185, 20)
        Me.chkShowNotStable.TabIndex = 36
        Me.chkShowNotStable.Values.Text = "Show ""...not stable"" Messages"
        '
        'KryptonHeader6
        '
        Me.KryptonHeader6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.KryptonHeader6.HeaderStyle = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
    End Sub

End Class
