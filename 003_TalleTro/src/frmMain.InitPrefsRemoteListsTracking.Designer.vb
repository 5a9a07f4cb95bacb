Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.KryptonHeader6.Location = New System.Drawing.Point(0, 428)
        Me.KryptonHeader6.Name = "KryptonHeader6"
        Me.KryptonHeader6.Size = New System.Drawing.Size(591, 22)
        Me.KryptonHeader6.TabIndex = 62
        Me.KryptonHeader6.Values.Description = "Advanced Configuration"
        Me.KryptonHeader6.Values.Heading = "Runtime"
        Me.KryptonHeader6.Values.Image = CType(resources.GetObject("KryptonHeader6.Values.Image"), System.Drawing.Image)
        Me.cmdConfigurePairing.Enabled = False
        Me.cmdConfigurePairing.Location = New System.Drawing.Point(32, 208)
        Me.cmdConfigurePairing.Name = "cmdConfigurePairing"
        Me.cmdConfigurePairing.Size = New System.Drawing.Size(139, 25)
        Me.cmdConfigurePairing.StateCommon.Content.Image.ImageH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.cmdConfigurePairing.StateCommon.Content.Padding = New System.Windows.Forms.Padding(5, -1, 5, -1)
        Me.cmdConfigurePairing.StateCommon.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.cmdConfigurePairing.TabIndex = 44
        Me.cmdConfigurePairing.Values.Image = CType(resources.GetObject("cmdConfigurePairing.Values.Image"), System.Drawing.Image)
        Me.cmdConfigurePairing.Values.Text = "Configure Pairing"
        Me.chkDisableAllLog.Location = New System.Drawing.Point(14, 112)
        Me.chkDisableAllLog.Name = "chkDisableAllLog"
        Me.chkDisableAllLog.Size = New System.Drawing.Size(101, 20)
        Me.chkDisableAllLog.TabIndex = 40
        Me.chkDisableAllLog.Values.Text = "Disable All.log"
        Me.chkEnablePairing.Location = New System.Drawing.Point(14, 184)
        Me.chkEnablePairing.Name = "chkEnablePairing"
        Me.chkEnablePairing.Size = New System.Drawing.Size(101, 20)
        Me.chkEnablePairing.StateNormal.ShortText.Color1 = System.Drawing.Color.Green
        Me.chkEnablePairing.TabIndex = 43
        Me.chkEnablePairing.Values.Text = "Enable Pairing"
        Me.panelMonitor.Controls.Add(Me.KryptonLabel22)
        Me.panelMonitor.Controls.Add(Me.txtMonitorRestartDelay)
        Me.panelMonitor.Controls.Add(Me.KryptonLabel21)
        Me.panelMonitor.Enabled = False
        Me.panelMonitor.Location = New System.Drawing.Point(169, 82)
        Me.panelMonitor.Name = "panelMonitor"
        Me.panelMonitor.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelAlternate
        Me.panelMonitor.Size = New System.Drawing.Size(273, 29)
        Me.panelMonitor.TabIndex = 53
        Me.KryptonLabel22.Location = New System.Drawing.Point(203, 6)
        Me.KryptonLabel22.Name = "KryptonLabel22"
        Me.KryptonLabel22.Size = New System.Drawing.Size(54, 20)
        Me.KryptonLabel22.StateCommon.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.KryptonLabel22.TabIndex = 53
        Me.KryptonLabel22.Values.Text = "minutes"
        Me.txtMonitorRestartDelay.Location = New System.Drawing.Point(128, 7)
        Me.txtMonitorRestartDelay.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.txtMonitorRestartDelay.Name = "txtMonitorRestartDelay"
        Me.txtMonitorRestartDelay.Size = New System.Drawing.Size(72, 23)
        Me.txtMonitorRestartDelay.TabIndex = 39
        Me.txtMonitorRestartDelay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.KryptonLabel21.Location = New System.Drawing.Point(5, 6)
        Me.KryptonLabel21.Name = "KryptonLabel21"
        Me.KryptonLabel21.Size = New System.Drawing.Size(122, 20)
        Me.KryptonLabel21.StateCommon.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.KryptonLabel21.TabIndex = 52
        Me.KryptonLabel21.Values.Text = "Force Restart Delay :"
        Me.chkFilterCS.Location = New System.Drawing.Point(14, 64)
        Me.chkFilterCS.Name = "chkFilterCS"
        Me.chkFilterCS.Size = New System.Drawing.Size(291, 20)
        Me.chkFilterCS.TabIndex = 37
        Me.chkFilterCS.Values.Text = "Filter Regular-Expressions are NOT case-sensitive"
        Me.chkACR.Location = New System.Drawing.Point(14, 136)
        Me.chkACR.Name = "chkACR"
        Me.chkACR.Size = New System.Drawing.Size(166, 20)
        Me.chkACR.TabIndex = 41
        Me.chkACR.Values.Text = "Automatic Crash Recovery"
        Me.chkMonitorThread.Location = New System.Drawing.Point(14, 88)
        Me.chkMonitorThread.Name = "chkMonitorThread"
        Me.chkMonitorThread.Size = New System.Drawing.Size(158, 20)
        Me.chkMonitorThread.TabIndex = 38
        Me.chkMonitorThread.Values.Text = "Daemon Monitor Thread"
        '
        'pageAdvancedRemoteControl
        '
        Me.pageAdvancedRemoteControl.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageAdvancedRemoteControl.Controls.Add(Me.cmdRemoteControlViewPassword)
        Me.pageAdvancedRemoteControl.Controls.Add(Me.txtRCpassword)
        Me.pageAdvancedRemoteControl.Controls.Add(Me.tsRemoteControl)
        Me.pageAdvancedRemoteControl.Controls.Add(Me.KryptonLabel50)
        Me.pageAdvancedRemoteControl.Controls.Add(Me.KryptonLabel31)
        Me.pageAdvancedRemoteControl.Controls.Add(Me.chkAutoStartServices)
        Me.pageAdvancedRemoteControl.Controls.Add(Me.KryptonHeader7)
        Me.pageAdvancedRemoteControl.Controls.Add(Me.KryptonLabel39)
        Me.pageAdvancedRemoteControl.Controls.Add(Me.panelValidation)
        Me.pageAdvancedRemoteControl.Controls.Add(Me.optValidationRemote)
        Me.pageAdvancedRemoteControl.Controls.Add(Me.optValidationLocal)
        Me.pageAdvancedRemoteControl.Controls.Add(Me.optValidationServer)
        Me.pageAdvancedRemoteControl.Controls.Add(Me.txtRCport)
        Me.pageAdvancedRemoteControl.Controls.Add(Me.KryptonLabel18)
        Me.pageAdvancedRemoteControl.Flags = 65534
        Me.pageAdvancedRemoteControl.ImageSmall = CType(resources.GetObject("pageAdvancedRemoteControl.ImageSmall"), System.Drawing.Image)
        Me.pageAdvancedRemoteControl.LastVisibleSet = True
        Me.pageAdvancedRemoteControl.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageAdvancedRemoteControl.Name = "pageAdvancedRemoteControl"
        Me.pageAdvancedRemoteControl.Size = New System.Drawing.Size(740, 450)
        Me.pageAdvancedRemoteControl.Text = "Remote Control"
        Me.pageAdvancedRemoteControl.ToolTipTitle = "Page ToolTip"
        Me.pageAdvancedRemoteControl.UniqueName = "9E10DAB72E964B200C831A72D8A911CB"
        '
        'cmdRemoteControlViewPassword
        '
        Me.cmdRemoteControlViewPassword.Location = New System.Drawing.Point(333, 202)
        Me.cmdRemoteControlViewPassword.Name = "cmdRemoteControlViewPassword"
        Me.cmdRemoteControlViewPassword.Size = New System.Drawing.Size(28, 23)
        Me.cmdRemoteControlViewPassword.TabIndex = 83
        Me.ToolTip1.SetToolTip(Me.cmdRemoteControlViewPassword, "show password")
        Me.cmdRemoteControlViewPassword.Values.Image = CType(resources.GetObject("cmdRemoteControlViewPassword.Values.Image"), System.Drawing.Image)
        Me.cmdRemoteControlViewPassword.Values.Text = ""
        '
        'txtRCpassword
        '
        Me.txtRCpassword.Location = New System.Drawing.Point(150, 205)
        Me.txtRCpassword.Name = "txtRCpassword"
        Me.txtRCpassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtRCpassword.Size = New System.Drawing.Size(177, 23)
        Me.txtRCpassword.TabIndex = 53
        Me.txtRCpassword.UseSystemPasswordChar = True
        '
        'tsRemoteControl
        '
        Me.tsRemoteControl.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.tsRemoteControl.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsRemoteControlStop, Me.tsRemoteControlStart, Me.tsRemoteControlRestart, Me.ToolStripSeparator51, Me.cmdRemoteConnect, Me.tsRemoteConnect})
        Me.tsRemoteControl.Location = New System.Drawing.Point(0, 0)
        Me.tsRemoteControl.Name = "tsRemoteControl"
        Me.tsRemoteControl.Size = New System.Drawing.Size(740, 25)
        Me.tsRemoteControl.TabIndex = 82
        Me.tsRemoteControl.Text = "ToolStrip4"
        '
        'tsRemoteControlStop
        '
        Me.tsRemoteControlStop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsRemoteControlStop.Image = CType(resources.GetObject("tsRemoteControlStop.Image"), System.Drawing.Image)
        Me.tsRemoteControlStop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsRemoteControlStop.Name = "tsRemoteControlStop"
        Me.tsRemoteControlStop.Size = New System.Drawing.Size(23, 22)
        Me.tsRemoteControlStop.Text = "Stop"
        Me.tsRemoteControlStop.ToolTipText = "Stop Service"
        '
        'tsRemoteControlStart
        '
        Me.tsRemoteControlStart.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsRemoteControlStart.Image = CType(resources.GetObject("tsRemoteControlStart.Image"), System.Drawing.Image)
        Me.tsRemoteControlStart.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsRemoteControlStart.Name = "tsRemoteControlStart"
        Me.tsRemoteControlStart.Size = New System.Drawing.Size(23, 22)
        Me.tsRemoteControlStart.Text = "Start"
        Me.tsRemoteControlStart.ToolTipText = "Start Service"
        '
        'tsRemoteControlRestart
        '
        Me.tsRemoteControlRestart.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsRemoteControlRestart.Image = CType(resources.GetObject("tsRemoteControlRestart.Image"), System.Drawing.Image)
        Me.tsRemoteControlRestart.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsRemoteControlRestart.Name = "tsRemoteControlRestart"
        Me.tsRemoteControlRestart.Size = New System.Drawing.Size(23, 22)
        Me.tsRemoteControlRestart.Text = "Restart"
        Me.tsRemoteControlRestart.ToolTipText = "Restart Service"
        '
        'ToolStripSeparator51
        '
        Me.ToolStripSeparator51.Name = "ToolStripSeparator51"
        Me.ToolStripSeparator51.Size = New System.Drawing.Size(6, 25)
        '
        'cmdRemoteConnect
        '
        Me.cmdRemoteConnect.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdRemoteConnect.Image = CType(resources.GetObject("cmdRemoteConnect.Image"), System.Drawing.Image)
        Me.cmdRemoteConnect.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdRemoteConnect.Name = "cmdRemoteConnect"
        Me.cmdRemoteConnect.Size = New System.Drawing.Size(23, 22)
        Me.cmdRemoteConnect.Text = "ToolStripButton1"
        Me.cmdRemoteConnect.ToolTipText = "Connect Remote Computer"
        '
        'tsRemoteConnect
        '
        Me.tsRemoteConnect.Name = "tsRemoteConnect"
        Me.tsRemoteConnect.Size = New System.Drawing.Size(6, 25)
        '
        'KryptonLabel50
        '
        Me.KryptonLabel50.Location = New System.Drawing.Point(12, 204)
        Me.KryptonLabel50.Name = "KryptonLabel50"
        Me.KryptonLabel50.Size = New System.Drawing.Size(137, 20)
        Me.KryptonLabel50.StateCommon.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.KryptonLabel50.StateNormal.ShortText.Color1 = System.Drawing.Color.Green
        Me.KryptonLabel50.TabIndex = 81
        Me.KryptonLabel50.Values.Text = "File Transfer Password :"
        '
        'KryptonLabel31
        '
        Me.KryptonLabel31.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.KryptonLabel31.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.TitleControl
        Me.KryptonLabel31.Location = New System.Drawing.Point(0, 381)
        Me.KryptonLabel31.Name = "KryptonLabel31"
        Me.KryptonLabel31.Size = New System.Drawing.Size(740, 47)
        Me.KryptonLabel31.StateCommon.Padding = New System.Windows.Forms.Padding(10)
        Me.KryptonLabel31.StateNormal.ShortText.Color1 = System.Drawing.Color.Green
        Me.KryptonLabel31.TabIndex = 60
        Me.KryptonLabel31.Values.Text = "NOTE: green colored settings are global-settings (not daemon-specific)"
        '
        'chkAutoStartServices
        '
        Me.chkAutoStartServices.Location = New System.Drawing.Point(12, 234)
        Me.chkAutoStartServices.Margin = New System.Windows.Forms.Padding(10, 5, 3, 3)
        Me.chkAutoStartServices.Name = "chkAutoStartServices"
        Me.chkAutoStartServices.Size = New System.Drawing.Size(225, 20)
        Me.chkAutoStartServices.StateNormal.ShortText.Color1 = System.Drawing.Color.Green
        Me.chkAutoStartServices.TabIndex = 54
        Me.chkAutoStartServices.Values.Text = "Autostart Services set to ""Automatic"""
        '
        'KryptonHeader7
        '
        Me.KryptonHeader7.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.KryptonHeader7.HeaderStyle = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.KryptonHeader7.Location = New System.Drawing.Point(0, 428)
        Me.KryptonHeader7.Name = "KryptonHeader7"
        Me.KryptonHeader7.Size = New System.Drawing.Size(740, 22)
        Me.KryptonHeader7.TabIndex = 82
        Me.KryptonHeader7.Values.Description = "Advanced Configuration"
        Me.KryptonHeader7.Values.Heading = "Remote Control"
        Me.KryptonHeader7.Values.Image = CType(resources.GetObject("KryptonHeader7.Values.Image"), System.Drawing.Image)
        '
        'KryptonLabel39
        '
        Me.KryptonLabel39.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.ToolTip
        Me.KryptonLabel39.Location = New System.Drawing.Point(12, 269)
        Me.KryptonLabel39.Name = "KryptonLabel39"
        Me.KryptonLabel39.Size = New System.Drawing.Size(537, 54)
        Me.KryptonLabel39.TabIndex = 80
        Me.KryptonLabel39.Values.Text = "If you make changes to the remote-control settings be sure to restart the remote-" &
    "control service!" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Remote Control uses a compressed and SSL encr" &
    "ypted webservice for all communications."
        '
        'panelValidation
        '
        Me.panelValidation.Controls.Add(Me.txtRemoteLoginServerName)
        Me.panelValidation.Controls.Add(Me.txtRemoteLoginServerPort)
        Me.panelValidation.Controls.Add(Me.KryptonLabel37)
        Me.panelValidation.Controls.Add(Me.KryptonLabel38)
        Me.panelValidation.Enabled = False
        Me.panelValidation.Location = New System.Drawing.Point(11, 145)
        Me.panelValidation.Name = "panelValidation"
        Me.panelValidation.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelAlternate
        Me.panelValidation.Size = New System.Drawing.Size(429, 52)
        Me.panelValidation.TabIndex = 57
        '
        'txtRemoteLoginServerName
        '
        Me.txtRemoteLoginServerName.Location = New System.Drawing.Point(140, 7)
        Me.txtRemoteLoginServerName.Name = "txtRemoteLoginServerName"
        Me.txtRemoteLoginServerName.Size = New System.Drawing.Size(176, 23)
        Me.txtRemoteLoginServerName.TabIndex = 51
        '
        'txtRemoteLoginServerPort
        '
        Me.txtRemoteLoginServerPort.Location = New System.Drawing.Point(140, 29)
        Me.txtRemoteLoginServerPort.Name = "txtRemoteLoginServerPort"
        Me.txtRemoteLoginServerPort.Size = New System.Drawing.Size(40, 23)
        Me.txtRemoteLoginServerPort.TabIndex = 52
        Me.txtRemoteLoginServerPort.Text = "7520"
        Me.txtRemoteLoginServerPort.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'KryptonLabel37
        '
        Me.KryptonLabel37.Location = New System.Drawing.Point(50, 6)
        Me.KryptonLabel37.Name = "KryptonLabel37"
        Me.KryptonLabel37.Size = New System.Drawing.Size(87, 20)
        Me.KryptonLabel37.StateCommon.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.KryptonLabel37.StateNormal.ShortText.Color1 = System.Drawing.Color.Green
        Me.KryptonLabel37.TabIndex = 50
        Me.KryptonLabel37.Values.Text = "Server Name :"
        '
        'KryptonLabel38
        '
        Me.KryptonLabel38.Location = New System.Drawing.Point(98, 29)
        Me.KryptonLabel38.Name = "KryptonLabel38"
        Me.KryptonLabel38.Size = New System.Drawing.Size(39, 20)
        Me.KryptonLabel38.StateCommon.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.KryptonLabel38.StateNormal.ShortText.Color1 = System.Drawing.Color.Green
        Me.KryptonLabel38.TabIndex = 52
        Me.KryptonLabel38.Values.Text = "Port :"
        '
        'optValidationRemote
        '
        Me.optValidationRemote.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.TitleControl
        Me.optValidationRemote.Location = New System.Drawing.Point(10, 117)
        Me.optValidationRemote.Name = "optValidationRemote"
        Me.optValidationRemote.Size = New System.Drawing.Size(230, 29)
        Me.optValidationRemote.TabIndex = 50
        Me.optValidationRemote.Values.Text = "Delegate Validation to :"
        '
        'optValidationLocal
        '
        Me.optValidationLocal.Checked = True
        Me.optValidationLocal.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.TitleControl
        Me.optValidationLocal.Location = New System.Drawing.Point(10, 61)
        Me.optValidationLocal.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.optValidationLocal.Name = "optValidationLocal"
        Me.optValidationLocal.Size = New System.Drawing.Size(148, 29)
        Me.optValidationLocal.TabIndex = 48
        Me.optValidationLocal.Values.Text = "Validate Users"
        '
        'optValidationServer
        '
        Me.optValidationServer.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.TitleControl
        Me.optValidationServer.Location = New System.Drawing.Point(10, 89)
        Me.optValidationServer.Name = "optValidationServer"
        Me.optValidationServer.Size = New System.Drawing.Size(174, 29)
        Me.optValidationServer.TabIndex = 49
        Me.optValidationServer.Values.Text = "Validation Server"
        '
        'txtRCport
        '
        Me.txtRCport.Location = New System.Drawing.Point(94, 35)
        Me.txtRCport.Name = "txtRCport"
        Me.txtRCport.Size = New System.Drawing.Size(53, 23)
        Me.txtRCport.TabIndex = 47
        Me.txtRCport.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'KryptonLabel18
        '
        Me.KryptonLabel18.Location = New System.Drawing.Point(12, 34)
        Me.KryptonLabel18.Name = "KryptonLabel18"
        Me.KryptonLabel18.Size = New System.Drawing.Size(85, 20)
        Me.KryptonLabel18.StateCommon.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.KryptonLabel18.StateNormal.ShortText.Color1 = System.Drawing.Color.Green
        Me.KryptonLabel18.TabIndex = 48
        Me.KryptonLabel18.Values.Text = "Listener port :"
        '
        'groupSyslog
        '
        Me.groupSyslog.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.groupSyslog.Controls.Add(Me.txtSyslogDaemonPort)
        Me.groupSyslog.Controls.Add(Me.KryptonLabel20)
        Me.groupSyslog.Controls.Add(Me.tsSyslog)
        Me.groupSyslog.Controls.Add(Me.KryptonLabel32)
        Me.groupSyslog.Controls.Add(Me.KryptonHeader8)
        Me.groupSyslog.Flags = 65534
        Me.groupSyslog.ImageSmall = CType(resources.GetObject("groupSyslog.ImageSmall"), System.Drawing.Image)
        Me.groupSyslog.LastVisibleSet = True
        Me.groupSyslog.MinimumSize = New System.Drawing.Size(50, 50)
        Me.groupSyslog.Name = "groupSyslog"
        Me.groupSyslog.Size = New System.Drawing.Size(591, 450)
        Me.groupSyslog.Text = "Syslog Daemon"
        Me.groupSyslog.ToolTipTitle = "Page ToolTip"
        Me.groupSyslog.UniqueName = "BDE166A88F6342D529B8F9AF5B34BB24"
        '
        'txtSyslogDaemonPort
        '
        Me.txtSyslogDaemonPort.Location = New System.Drawing.Point(94, 35)
        Me.txtSyslogDaemonPort.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.txtSyslogDaemonPort.Name = "txtSyslogDaemonPort"
        Me.txtSyslogDaemonPort.Size = New System.Drawing.Size(53, 23)
        Me.txtSyslogDaemonPort.TabIndex = 49
        Me.txtSyslogDaemonPort.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'KryptonLabel20
        '
        Me.KryptonLabel20.Location = New System.Drawing.Point(12, 34)
        Me.KryptonLabel20.Name = "KryptonLabel20"
        Me.KryptonLabel20.Size = New System.Drawing.Size(85, 20)
        Me.KryptonLabel20.StateCommon.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.KryptonLabel20.StateNormal.ShortText.Color1 = System.Drawing.Color.Green
        Me.KryptonLabel20.TabIndex = 48
        Me.KryptonLabel20.Values.Text = "Listener port :"
        '
        'tsSyslog
        '
        Me.tsSyslog.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.tsSyslog.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsSyslogStop, Me.tsSyslogStart, Me.tsSyslogRestart, Me.ToolStripSeparator52})
        Me.tsSyslog.Location = New System.Drawing.Point(0, 0)
        Me.tsSyslog.Name = "tsSyslog"
        Me.tsSyslog.Size = New System.Drawing.Size(591, 25)
        Me.tsSyslog.TabIndex = 83
        Me.tsSyslog.Text = "ToolStrip5"
        '
        'tsSyslogStop
        '
        Me.tsSyslogStop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsSyslogStop.Image = CType(resources.GetObject("tsSyslogStop.Image"), System.Drawing.Image)
        Me.tsSyslogStop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSyslogStop.Name = "tsSyslogStop"
        Me.tsSyslogStop.Size = New System.Drawing.Size(23, 22)
        Me.tsSyslogStop.Text = "Stop"
        Me.tsSyslogStop.ToolTipText = "Stop Service"
        '
        'tsSyslogStart
        '
        Me.tsSyslogStart.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsSyslogStart.Image = CType(resources.GetObject("tsSyslogStart.Image"), System.Drawing.Image)
        Me.tsSyslogStart.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSyslogStart.Name = "tsSyslogStart"
        Me.tsSyslogStart.Size = New System.Drawing.Size(23, 22)
        Me.tsSyslogStart.Text = "Start"
        Me.tsSyslogStart.ToolTipText = "Start Service"
        '
        'tsSyslogRestart
        '
        Me.tsSyslogRestart.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsSyslogRestart.Image = CType(resources.GetObject("tsSyslogRestart.Image"), System.Drawing.Image)
        Me.tsSyslogRestart.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSyslogRestart.Name = "tsSyslogRestart"
        Me.tsSyslogRestart.Size = New System.Drawing.Size(23, 22)
        Me.tsSyslogRestart.Text = "Restart"
        Me.tsSyslogRestart.ToolTipText = "Restart Service"
        '
        'ToolStripSeparator52
        '
        Me.ToolStripSeparator52.Name = "ToolStripSeparator52"
        Me.ToolStripSeparator52.Size = New System.Drawing.Size(6, 25)
        '
        'KryptonLabel32
        '
        Me.KryptonLabel32.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.KryptonLabel32.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.TitleControl
        Me.KryptonLabel32.Location = New System.Drawing.Point(0, 381)
        Me.KryptonLabel32.Name = "KryptonLabel32"
        Me.KryptonLabel32.Size = New System.Drawing.Size(591, 47)
        Me.KryptonLabel32.StateCommon.Padding = New System.Windows.Forms.Padding(10)
        Me.KryptonLabel32.StateNormal.ShortText.Color1 = System.Drawing.Color.Green
        Me.KryptonLabel32.TabIndex = 60
        Me.KryptonLabel32.Values.Text = "NOTE: green colored settings are global-settings (not daemon-specific)"
        '
        'KryptonHeader8
        '
        Me.KryptonHeader8.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.KryptonHeader8.HeaderStyle = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.KryptonHeader8.Location = New System.Drawing.Point(0, 428)
        Me.KryptonHeader8.Name = "KryptonHeader8"
        Me.KryptonHeader8.Size = New System.Drawing.Size(591, 22)
        Me.KryptonHeader8.TabIndex = 83
        Me.KryptonHeader8.Values.Description = "Advanced Configuration"
        Me.KryptonHeader8.Values.Heading = "Syslog Daemon"
        Me.KryptonHeader8.Values.Image = CType(resources.GetObject("KryptonHeader8.Values.Image"), System.Drawing.Image)
        '
        'navPrefsLists
        '
        Me.navPrefsLists.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.navPrefsLists.Controls.Add(Me.navPrefsListsSub)
        Me.navPrefsLists.Flags = 65535
        Me.navPrefsLists.ImageSmall = CType(resources.GetObject("navPrefsLists.ImageSmall"), System.Drawing.Image)
        Me.navPrefsLists.LastVisibleSet = True
        Me.navPrefsLists.MinimumSize = New System.Drawing.Size(50, 50)
        Me.navPrefsLists.Name = "navPrefsLists"
        Me.navPrefsLists.Size = New System.Drawing.Size(742, 479)
        Me.navPrefsLists.Text = "Lists"
        Me.navPrefsLists.ToolTipTitle = "Page ToolTip"
        Me.navPrefsLists.UniqueName = "E83C176D5EE34410E83C176D5EE34410"
        '
        'navPrefsListsSub
        '
        Me.navPrefsListsSub.AllowPageReorder = False
        Me.navPrefsListsSub.AllowTabFocus = False
        Me.navPrefsListsSub.Bar.ItemSizing = ComponentFactory.Krypton.Navigator.BarItemSizing.SameWidthAndHeight
        Me.navPrefsListsSub.Bar.TabBorderStyle = ComponentFactory.Krypton.Toolkit.TabBorderStyle.SlantEqualFar
        Me.navPrefsListsSub.Bar.TabStyle = ComponentFactory.Krypton.Toolkit.TabStyle.StandardProfile
        Me.navPrefsListsSub.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navPrefsListsSub.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navPrefsListsSub.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navPrefsListsSub.Dock = System.Windows.Forms.DockStyle.Fill
        Me.navPrefsListsSub.Location = New System.Drawing.Point(0, 0)
        Me.navPrefsListsSub.Name = "navPrefsListsSub"
        Me.navPrefsListsSub.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.BarRibbonTabGroup
        Me.navPrefsListsSub.PageBackStyle = CType(74, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.navPrefsListsSub.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.navListGroups, Me.navListACR, Me.pageListExceptions, Me.pageListCredentials})
        Me.navPrefsListsSub.SelectedIndex = 0
        Me.navPrefsListsSub.Size = New System.Drawing.Size(742, 479)
        Me.navPrefsListsSub.StateCommon.RibbonTab.Content.DrawFocus = ComponentFactory.Krypton.Toolkit.InheritBool.[False]
        Me.navPrefsListsSub.StateCommon.Tab.Content.DrawFocus = ComponentFactory.Krypton.Toolkit.InheritBool.[False]
        Me.navPrefsListsSub.TabIndex = 36
        Me.navPrefsListsSub.Text = "KryptonNavigator7"
        '
        'navListGroups
        '
        Me.navListGroups.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.navListGroups.Controls.Add(Me.gridVariableGroups)
        Me.navListGroups.Controls.Add(Me.KryptonHeader4)
        Me.navListGroups.Flags = 65535
        Me.navListGroups.ImageSmall = CType(resources.GetObject("navListGroups.ImageSmall"), System.Drawing.Image)
        Me.navListGroups.LastVisibleSet = True
        Me.navListGroups.MinimumSize = New System.Drawing.Size(50, 50)
        Me.navListGroups.Name = "navListGroups"
        Me.navListGroups.Size = New System.Drawing.Size(740, 450)
        Me.navListGroups.Text = "Variable Groups"
        Me.navListGroups.ToolTipTitle = "Page ToolTip"
        Me.navListGroups.UniqueName = "28C1621482EA44F328C1621482EA44F3"
        '
        'gridVariableGroups
        '
        Me.gridVariableGroups.AllowUserToResizeRows = False
        Me.gridVariableGroups.AutoGenerateColumns = False
        Me.gridVariableGroups.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.gridVariableGroups.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colGroupName, Me.colGroupDescription})
        Me.gridVariableGroups.DataMember = "tableVariableGroups"
        Me.gridVariableGroups.DataSource = Me.dataVariables
        Me.gridVariableGroups.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridVariableGroups.Location = New System.Drawing.Point(0, 0)
        Me.gridVariableGroups.MultiSelect = False
        Me.gridVariableGroups.Name = "gridVariableGroups"
        Me.gridVariableGroups.RowTemplate.Height = 27
        Me.gridVariableGroups.Size = New System.Drawing.Size(740, 428)
        Me.gridVariableGroups.TabIndex = 58
        '
        'colGroupName
        '
        Me.colGroupName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colGroupName.DataPropertyName = "varGroup"
        Me.colGroupName.HeaderText = "Group Name"
        Me.colGroupName.Name = "colGroupName"
        Me.colGroupName.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colGroupName.Width = 104
        '
        'colGroupDescription
        '
        Me.colGroupDescription.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colGroupDescription.DataPropertyName = "varDescription"
        Me.colGroupDescription.HeaderText = "Description"
        Me.colGroupDescription.Name = "colGroupDescription"
        Me.colGroupDescription.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colGroupDescription.Width = 96
        '
        'KryptonHeader4
        '
        Me.KryptonHeader4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.KryptonHeader4.HeaderStyle = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.KryptonHeader4.Location = New System.Drawing.Point(0, 428)
        Me.KryptonHeader4.Name = "KryptonHeader4"
        Me.KryptonHeader4.Size = New System.Drawing.Size(740, 22)
        Me.KryptonHeader4.TabIndex = 63
        Me.KryptonHeader4.Values.Description = "Make the variables-list more readable by using groups"
        Me.KryptonHeader4.Values.Heading = "Variable Groups"
        Me.KryptonHeader4.Values.Image = CType(resources.GetObject("KryptonHeader4.Values.Image"), System.Drawing.Image)
        '
        'navListACR
        '
        Me.navListACR.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.navListACR.Controls.Add(Me.gridACR)
        Me.navListACR.Controls.Add(Me.KryptonHeader3)
        Me.navListACR.Flags = 65535
        Me.navListACR.ImageSmall = CType(resources.GetObject("navListACR.ImageSmall"), System.Drawing.Image)
        Me.navListACR.LastVisibleSet = True
        Me.navListACR.MinimumSize = New System.Drawing.Size(50, 50)
        Me.navListACR.Name = "navListACR"
        Me.navListACR.Size = New System.Drawing.Size(591, 444)
        Me.navListACR.Text = "ACR Trigger List"
        Me.navListACR.ToolTipTitle = "Page ToolTip"
        Me.navListACR.UniqueName = "EBC3B41CFAF64312EBC3B41CFAF64312"
        '
        'gridACR
        '
        Me.gridACR.AllowUserToResizeRows = False
        Me.gridACR.AutoGenerateColumns = False
        Me.gridACR.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.gridACR.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colACRtrigger, Me.colACRdescription})
        Me.gridACR.DataMember = "tableACR"
        Me.gridACR.DataSource = Me.dataVariables
        Me.gridACR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridACR.Location = New System.Drawing.Point(0, 0)
        Me.gridACR.Name = "gridACR"
        Me.gridACR.RowTemplate.Height = 27
        Me.gridACR.Size = New System.Drawing.Size(591, 422)
        Me.gridACR.TabIndex = 57
        '
        'colACRtrigger
        '
        Me.colACRtrigger.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colACRtrigger.DataPropertyName = "varACR"
        Me.colACRtrigger.HeaderText = "Trigger"
        Me.colACRtrigger.Name = "colACRtrigger"
        Me.colACRtrigger.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colACRtrigger.Width = 72
        '
        'colACRdescription
        '
        Me.colACRdescription.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colACRdescription.DataPropertyName = "varDescription"
        Me.colACRdescription.HeaderText = "Description"
        Me.colACRdescription.Name = "colACRdescription"
        Me.colACRdescription.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colACRdescription.Width = 96
        '
        'KryptonHeader3
        '
        Me.KryptonHeader3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.KryptonHeader3.HeaderStyle = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.KryptonHeader3.Location = New System.Drawing.Point(0, 422)
        Me.KryptonHeader3.Name = "KryptonHeader3"
        Me.KryptonHeader3.Size = New System.Drawing.Size(591, 22)
        Me.KryptonHeader3.TabIndex = 62
        Me.KryptonHeader3.Values.Description = "A service-restart is triggered when a ""trigger"" is found in the logging"
        Me.KryptonHeader3.Values.Heading = "Automatic Crash Recovery"
        Me.KryptonHeader3.Values.Image = CType(resources.GetObject("KryptonHeader3.Values.Image"), System.Drawing.Image)
        '
        'pageListExceptions
        '
        Me.pageListExceptions.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageListExceptions.Controls.Add(Me.gridExceptions)
        Me.pageListExceptions.Controls.Add(Me.KryptonHeader2)
        Me.pageListExceptions.Flags = 65534
        Me.pageListExceptions.ImageSmall = CType(resources.GetObject("pageListExceptions.ImageSmall"), System.Drawing.Image)
        Me.pageListExceptions.LastVisibleSet = True
        Me.pageListExceptions.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageListExceptions.Name = "pageListExceptions"
        Me.pageListExceptions.Size = New System.Drawing.Size(591, 444)
        Me.pageListExceptions.Text = "Validation Exception List"
        Me.pageListExceptions.ToolTipTitle = "Page ToolTip"
        Me.pageListExceptions.UniqueName = "B3A30A5026AD477125A6272D671F6F09"
        '
        'gridExceptions
        '
        Me.gridExceptions.AllowUserToResizeRows = False
        Me.gridExceptions.AutoGenerateColumns = False
        Me.gridExceptions.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.gridExceptions.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColEntryDataGridViewTextBoxColumn})
        Me.gridExceptions.DataMember = "tableExceptions"
        Me.gridExceptions.DataSource = Me.dataVariables
        Me.gridExceptions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridExceptions.Location = New System.Drawing.Point(0, 0)
        Me.gridExceptions.Name = "gridExceptions"
        Me.gridExceptions.RowTemplate.Height = 27
        Me.gridExceptions.Size = New System.Drawing.Size(591, 422)
        Me.gridExceptions.TabIndex = 58
        '
        'ColEntryDataGridViewTextBoxColumn
        '
        Me.ColEntryDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColEntryDataGridViewTextBoxColumn.DataPropertyName = "colEntry"
        Me.ColEntryDataGridViewTextBoxColumn.HeaderText = "String"
        Me.ColEntryDataGridViewTextBoxColumn.MinimumWidth = 50
        Me.ColEntryDataGridViewTextBoxColumn.Name = "ColEntryDataGridViewTextBoxColumn"
        Me.ColEntryDataGridViewTextBoxColumn.Width = 67
        '
        'KryptonHeader2
        '
        Me.KryptonHeader2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.KryptonHeader2.HeaderStyle = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.KryptonHeader2.Location = New System.Drawing.Point(0, 422)
        Me.KryptonHeader2.Name = "KryptonHeader2"
        Me.KryptonHeader2.Size = New System.Drawing.Size(591, 22)
        Me.KryptonHeader2.TabIndex = 61
        Me.KryptonHeader2.Values.Description = "The configured strings will be excluded during validation"
        Me.KryptonHeader2.Values.Heading = "Validation Exception List"
        Me.KryptonHeader2.Values.Image = CType(resources.GetObject("KryptonHeader2.Values.Image"), System.Drawing.Image)
        '
        'pageListCredentials
        '
        Me.pageListCredentials.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageListCredentials.Controls.Add(Me.gridCredentials)
        Me.pageListCredentials.Controls.Add(Me.KryptonHeader1)
        Me.pageListCredentials.Flags = 65534
        Me.pageListCredentials.ImageSmall = CType(resources.GetObject("pageListCredentials.ImageSmall"), System.Drawing.Image)
        Me.pageListCredentials.LastVisibleSet = True
        Me.pageListCredentials.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageListCredentials.Name = "pageListCredentials"
        Me.pageListCredentials.Size = New System.Drawing.Size(740, 450)
        Me.pageListCredentials.Text = "Network Credentials"
        Me.pageListCredentials.ToolTipTitle = "Page ToolTip"
        Me.pageListCredentials.UniqueName = "1FDC97875D1C2CCA0DD2E6255A2D69C6"
        '
        'gridCredentials
        '
        Me.gridCredentials.AllowUserToResizeRows = False
        Me.gridCredentials.AutoGenerateColumns = False
        Me.gridCredentials.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.gridCredentials.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn2, Me.colUNCpath, Me.colDriveLetter, Me.colUsername, Me.colPassword, Me.colShared, Me.colDaemons, Me.DataGridViewTextBoxColumn4})
        Me.gridCredentials.ContextMenuStrip = Me.cmCredentials
        Me.gridCredentials.DataMember = "tableCredentials"
        Me.gridCredentials.DataSource = Me.dataVariables
        Me.gridCredentials.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridCredentials.Location = New System.Drawing.Point(0, 0)
        Me.gridCredentials.Name = "gridCredentials"
        Me.gridCredentials.RowTemplate.Height = 27
        Me.gridCredentials.Size = New System.Drawing.Size(740, 428)
        Me.gridCredentials.TabIndex = 59
        Me.ToolTip1.SetToolTip(Me.gridCredentials, "right-click entry to edit properties")
        '
        'DataGridViewCheckBoxColumn2
        '
        Me.DataGridViewCheckBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewCheckBoxColumn2.DataPropertyName = "colEnabled"
        Me.DataGridViewCheckBoxColumn2.HeaderText = ""
        Me.DataGridViewCheckBoxColumn2.MinimumWidth = 30
        Me.DataGridViewCheckBoxColumn2.Name = "DataGridViewCheckBoxColumn2"
        Me.DataGridViewCheckBoxColumn2.Width = 30
        '
        'colUNCpath
        '
        Me.colUNCpath.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colUNCpath.DataPropertyName = "colUNCpath"
        Me.colUNCpath.HeaderText = "UNC Path"
        Me.colUNCpath.MinimumWidth = 200
        Me.colUNCpath.Name = "colUNCpath"
        Me.colUNCpath.Width = 200
        '
        'colDriveLetter
        '
        Me.colDriveLetter.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.colDriveLetter.DataPropertyName = "colDriveLetter"
        Me.colDriveLetter.HeaderText = "Drive Letter"
        Me.colDriveLetter.Items.AddRange(New Object() {"None", "D:", "E:", "F:", "G:", "H:", "I:", "J:", "K:", "L:", "M:", "N:", "O:", "P:", "Q:", "R:", "S:", "T:", "U:", "V:", "W:", "X:", "Y:", "Z:"})
        Me.colDriveLetter.Name = "colDriveLetter"
        Me.colDriveLetter.Width = 77
        '
        'colUsername
        '
        Me.colUsername.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colUsername.DataPropertyName = "colUsername"
        Me.colUsername.HeaderText = "Username"
        Me.colUsername.Name = "colUsername"
        Me.colUsername.Width = 89
        '
        'colPassword
        '
        Me.colPassword.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colPassword.DataPropertyName = "colPassword"
        Me.colPassword.HeaderText = "Password"
        Me.colPassword.Name = "colPassword"
        Me.colPassword.Width = 125
        '
        'colShared
        '
        Me.colShared.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colShared.DataPropertyName = "colShared"
        Me.colShared.HeaderText = "RC"
        Me.colShared.MinimumWidth = 50
        Me.colShared.Name = "colShared"
        Me.colShared.Width = 50
        '
        'colDaemons
        '
        Me.colDaemons.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colDaemons.DataPropertyName = "colDaemons"
        Me.colDaemons.HeaderText = "Daemons"
        Me.colDaemons.Name = "colDaemons"
        Me.colDaemons.ReadOnly = True
        Me.colDaemons.Width = 86
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "colDescription"
        Me.DataGridViewTextBoxColumn4.HeaderText = "Description"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        '
        'cmCredentials
        '
        Me.cmCredentials.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.World)
        Me.cmCredentials.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmCredentialsEdit})
        Me.cmCredentials.Name = "cmCredentials"
        Me.cmCredentials.Size = New System.Drawing.Size(156, 26)
        '
        'cmCredentialsEdit
        '
        Me.cmCredentialsEdit.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.World)
        Me.cmCredentialsEdit.Image = Global.TalleTro.My.Resources.Resources.prefs_16xp
        Me.cmCredentialsEdit.Name = "cmCredentialsEdit"
        Me.cmCredentialsEdit.Size = New System.Drawing.Size(155, 22)
        Me.cmCredentialsEdit.Text = "Edit Credential"
        '
        'KryptonHeader1
        '
        Me.KryptonHeader1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.KryptonHeader1.HeaderStyle = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.KryptonHeader1.Location = New System.Drawing.Point(0, 428)
        Me.KryptonHeader1.Name = "KryptonHeader1"
        Me.KryptonHeader1.Size = New System.Drawing.Size(740, 22)
        Me.KryptonHeader1.TabIndex = 60
        Me.KryptonHeader1.Values.Description = "Right-click on entry to setup all properties"
        Me.KryptonHeader1.Values.Heading = "Network Credentials"
        Me.KryptonHeader1.Values.Image = CType(resources.GetObject("KryptonHeader1.Values.Image"), System.Drawing.Image)
        '
        'navPrefsTracking
        '
        Me.navPrefsTracking.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.navPrefsTracking.Controls.Add(Me.KryptonHeader11)
        Me.navPrefsTracking.Controls.Add(Me.KryptonLabel49)
        Me.navPrefsTracking.Controls.Add(Me.chkAutoTracking)
        Me.navPrefsTracking.Controls.Add(Me.cmdTrackingReport)
        Me.navPrefsTracking.Controls.Add(Me.cmdTrackingRefresh)
        Me.navPrefsTracking.Controls.Add(Me.chkTracking)
        Me.navPrefsTracking.Controls.Add(Me.lblTrackingAlert)
        Me.navPrefsTracking.Controls.Add(Me.panelTrackingGroups)
        Me.navPrefsTracking.Controls.Add(Me.panelTrackingSteps)
        Me.navPrefsTracking.Controls.Add(Me.panelTrackingFlows)
        Me.navPrefsTracking.Flags = 65534
        Me.navPrefsTracking.ImageSmall = CType(resources.GetObject("navPrefsTracking.ImageSmall"), System.Drawing.Image)
        Me.navPrefsTracking.LastVisibleSet = True
        Me.navPrefsTracking.MinimumSize = New System.Drawing.Size(50, 50)
        Me.navPrefsTracking.Name = "navPrefsTracking"
        Me.navPrefsTracking.Size = New System.Drawing.Size(742, 479)
        Me.navPrefsTracking.Text = "Tracking"
        Me.navPrefsTracking.ToolTipTitle = "Page ToolTip"
        Me.navPrefsTracking.UniqueName = "FC93E43B72CF4D863EA7C9414688BDE2"
        '
        'KryptonHeader11
        '
        Me.KryptonHeader11.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.KryptonHeader11.HeaderStyle = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.KryptonHeader11.Location = New System.Drawing.Point(0, 457)
        Me.KryptonHeader11.Name = "KryptonHeader11"
        Me.KryptonHeader11.Size = New System.Drawing.Size(742, 22)
        Me.KryptonHeader11.TabIndex = 85
        Me.KryptonHeader11.Values.Description = ""
        Me.KryptonHeader11.Values.Heading = "Tracking Configuration"
        Me.KryptonHeader11.Values.Image = CType(resources.GetObject("KryptonHeader11.Values.Image"), System.Drawing.Image)
        '
        'KryptonLabel49
        '
        Me.KryptonLabel49.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.ToolTip
        Me.KryptonLabel49.Location = New System.Drawing.Point(344, 12)
        Me.KryptonLabel49.Name = "KryptonLabel49"
        Me.KryptonLabel49.Size = New System.Drawing.Size(361, 38)
        Me.KryptonLabel49.StateCommon.ShortText.MultiLineH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.KryptonLabel49.TabIndex = 77
        Me.KryptonLabel49.Values.Text = "With 'Automatic Tracking' enabled the '@System Tracking' group" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "will automatically contain" &
    " all 'Enabled' workflows."
        '
        'chkAutoTracking
        '
        Me.chkAutoTracking.Enabled = False
        Me.chkAutoTracking.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.SuperTip
        Me.chkAutoTracking.Location = New System.Drawing.Point(153, 12)
        Me.chkAutoTracking.Name = "chkAutoTracking"
        Me.chkAutoTracking.Size = New System.Drawing.Size(140, 26)
        Me.chkAutoTracking.TabIndex = 76
        Me.chkAutoTracking.Values.Text = "Automatic Tracking"
        '
        'cmdTrackingReport
        '
        Me.cmdTrackingReport.Enabled = False
        Me.cmdTrackingReport.Location = New System.Drawing.Point(520, 201)
        Me.cmdTrackingReport.Name = "cmdTrackingReport"
        Me.cmdTrackingReport.Size = New System.Drawing.Size(98, 25)
        Me.cmdTrackingReport.StateCommon.Content.AdjacentGap = 5
        Me.cmdTrackingReport.TabIndex = 75
        Me.cmdTrackingReport.Values.Image = CType(resources.GetObject("cmdTrackingReport.Values.Image"), System.Drawing.Image)
        Me.cmdTrackingReport.Values.Text = "report"
        '
        'cmdTrackingRefresh
        '
        Me.cmdTrackingRefresh.Enabled = False
        Me.cmdTrackingRefresh.Location = New System.Drawing.Point(520, 170)
        Me.cmdTrackingRefresh.Name = "cmdTrackingRefresh"
        Me.cmdTrackingRefresh.Size = New System.Drawing.Size(98, 25)
        Me.cmdTrackingRefresh.StateCommon.Content.AdjacentGap = 5
        Me.cmdTrackingRefresh.TabIndex = 74
        Me.cmdTrackingRefresh.Values.Image = CType(resources.GetObject("cmdTrackingRefresh.Values.Image"), System.Drawing.Image)
        Me.cmdTrackingRefresh.Values.Text = "refresh"
        '
        'chkTracking
        '
        Me.chkTracking.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.TitleControl
        Me.chkTracking.Location = New System.Drawing.Point(10, 10)
        Me.chkTracking.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.chkTracking.Name = "chkTracking"
        Me.chkTracking.Size = New System.Drawing.Size(101, 29)
        Me.chkTracking.StateCommon.ShortText.Color1 = System.Drawing.Color.Green
        Me.chkTracking.TabIndex = 73
        Me.chkTracking.Values.Text = "Tracking"
        '
        'lblTrackingAlert
        '
        Me.lblTrackingAlert.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTrackingAlert.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.SuperTip
        Me.lblTrackingAlert.Location = New System.Drawing.Point(493, 57)
        Me.lblTrackingAlert.Name = "lblTrackingAlert"
        Me.lblTrackingAlert.Size = New System.Drawing.Size(228, 42)
        Me.lblTrackingAlert.StateCommon.ShortText.Color1 = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblTrackingAlert.TabIndex = 72
        Me.lblTrackingAlert.Values.Text = "WEB database could not be opened!" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(is preset database WEB configured?)"
        Me.lblTrackingAlert.Visible = False
        '
        'panelTrackingGroups
        '
        Me.panelTrackingGroups.Controls.Add(Me.KryptonLabel16)
        Me.panelTrackingGroups.Controls.Add(Me.cmbTrackingGroups)
        Me.panelTrackingGroups.Controls.Add(Me.cmdTrackingGroupEdit)
        Me.panelTrackingGroups.Controls.Add(Me.cmdTrackingGroupAdd)
        Me.panelTrackingGroups.Controls.Add(Me.cmdTrackingGroupRemove)
        Me.panelTrackingGroups.Enabled = False
        Me.panelTrackingGroups.Location = New System.Drawing.Point(3, 45)
    End Sub
    
End Class
