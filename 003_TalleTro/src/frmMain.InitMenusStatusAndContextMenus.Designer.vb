Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart7()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.mnuEnableWorkflows.Size = New System.Drawing.Size(290, 22)
        Me.mnuEnableWorkflows.Text = "Enable Disabled Workflows"
        Me.ToolStripSeparator31.Name = "ToolStripSeparator31"
        Me.ToolStripSeparator31.Size = New System.Drawing.Size(287, 6)
        Me.mnuWorkflowsHide.CheckOnClick = True
        Me.mnuWorkflowsHide.Image = CType(resources.GetObject("mnuWorkflowsHide.Image"), System.Drawing.Image)
        Me.mnuWorkflowsHide.Name = "mnuWorkflowsHide"
        Me.mnuWorkflowsHide.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.mnuWorkflowsHide.Size = New System.Drawing.Size(290, 22)
        Me.mnuWorkflowsHide.Text = "Hide Disabled Workflows"
        Me.ToolStripSeparator33.Name = "ToolStripSeparator33"
        Me.ToolStripSeparator33.Size = New System.Drawing.Size(287, 6)
        Me.mnuWorkflowsGroupsExpand.Image = CType(resources.GetObject("mnuWorkflowsGroupsExpand.Image"), System.Drawing.Image)
        Me.mnuWorkflowsGroupsExpand.Name = "mnuWorkflowsGroupsExpand"
        Me.mnuWorkflowsGroupsExpand.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.mnuWorkflowsGroupsExpand.Size = New System.Drawing.Size(290, 22)
        Me.mnuWorkflowsGroupsExpand.Text = "Expand All Groups"
        Me.mnuWorkflowsGroupsClose.Image = CType(resources.GetObject("mnuWorkflowsGroupsClose.Image"), System.Drawing.Image)
        Me.mnuWorkflowsGroupsClose.Name = "mnuWorkflowsGroupsClose"
        Me.mnuWorkflowsGroupsClose.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnuWorkflowsGroupsClose.Size = New System.Drawing.Size(290, 22)
        Me.mnuWorkflowsGroupsClose.Text = "Close All Groups"
        '
        'mnuOptions
        '
        Me.mnuOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOptionsManageServices, Me.ToolStripSeparator7, Me.mnuOptionsAccessControl, Me.mnuOptionsManageAccounts, Me.mnuOptionsSetAdminPassword, Me.mnuOptionsChangePassword, Me.mnuOptionsShowStatus, Me.mnuOptionsChat, Me.ToolStripSeparator29, Me.mnuOptionsManageDatabases, Me.mnuOptionsQueryDatabase, Me.mnuOptionsSepDB, Me.mnuOptionsTestExpressions})
        Me.mnuOptions.Name = "mnuOptions"
        Me.mnuOptions.Size = New System.Drawing.Size(61, 20)
        Me.mnuOptions.Text = "&Options"
        '
        'mnuOptionsManageServices
        '
        Me.mnuOptionsManageServices.Image = CType(resources.GetObject("mnuOptionsManageServices.Image"), System.Drawing.Image)
        Me.mnuOptionsManageServices.Name = "mnuOptionsManageServices"
        Me.mnuOptionsManageServices.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.J), System.Windows.Forms.Keys)
        Me.mnuOptionsManageServices.Size = New System.Drawing.Size(250, 22)
        Me.mnuOptionsManageServices.Text = "&Manage Daemons"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(247, 6)
        '
        'mnuOptionsAccessControl
        '
        Me.mnuOptionsAccessControl.CheckOnClick = True
        Me.mnuOptionsAccessControl.Image = CType(resources.GetObject("mnuOptionsAccessControl.Image"), System.Drawing.Image)
        Me.mnuOptionsAccessControl.Name = "mnuOptionsAccessControl"
        Me.mnuOptionsAccessControl.Size = New System.Drawing.Size(250, 22)
        Me.mnuOptionsAccessControl.Text = "Access Control"
        '
        'mnuOptionsManageAccounts
        '
        Me.mnuOptionsManageAccounts.Enabled = False
        Me.mnuOptionsManageAccounts.Image = CType(resources.GetObject("mnuOptionsManageAccounts.Image"), System.Drawing.Image)
        Me.mnuOptionsManageAccounts.Name = "mnuOptionsManageAccounts"
        Me.mnuOptionsManageAccounts.Size = New System.Drawing.Size(250, 22)
        Me.mnuOptionsManageAccounts.Text = "Manage Accounts"
        '
        'mnuOptionsSetAdminPassword
        '
        Me.mnuOptionsSetAdminPassword.Image = CType(resources.GetObject("mnuOptionsSetAdminPassword.Image"), System.Drawing.Image)
        Me.mnuOptionsSetAdminPassword.Name = "mnuOptionsSetAdminPassword"
        Me.mnuOptionsSetAdminPassword.Size = New System.Drawing.Size(250, 22)
        Me.mnuOptionsSetAdminPassword.Text = "Set Admin Password"
        Me.mnuOptionsSetAdminPassword.Visible = False
        '
        'mnuOptionsChangePassword
        '
        Me.mnuOptionsChangePassword.Image = Global.TalleTro.My.Resources.Resources.lock
        Me.mnuOptionsChangePassword.Name = "mnuOptionsChangePassword"
        Me.mnuOptionsChangePassword.Size = New System.Drawing.Size(250, 22)
        Me.mnuOptionsChangePassword.Text = "Change Password"
        '
        'mnuOptionsShowStatus
        '
        Me.mnuOptionsShowStatus.Image = CType(resources.GetObject("mnuOptionsShowStatus.Image"), System.Drawing.Image)
        Me.mnuOptionsShowStatus.Name = "mnuOptionsShowStatus"
        Me.mnuOptionsShowStatus.Size = New System.Drawing.Size(250, 22)
        Me.mnuOptionsShowStatus.Text = "Show Users"
        '
        'mnuOptionsChat
        '
        Me.mnuOptionsChat.Image = CType(resources.GetObject("mnuOptionsChat.Image"), System.Drawing.Image)
        Me.mnuOptionsChat.Name = "mnuOptionsChat"
        Me.mnuOptionsChat.Size = New System.Drawing.Size(250, 22)
        Me.mnuOptionsChat.Text = "Chat"
        '
        'ToolStripSeparator29
        '
        Me.ToolStripSeparator29.Name = "ToolStripSeparator29"
        Me.ToolStripSeparator29.Size = New System.Drawing.Size(247, 6)
        '
        'mnuOptionsManageDatabases
        '
        Me.mnuOptionsManageDatabases.Image = CType(resources.GetObject("mnuOptionsManageDatabases.Image"), System.Drawing.Image)
        Me.mnuOptionsManageDatabases.Name = "mnuOptionsManageDatabases"
        Me.mnuOptionsManageDatabases.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.mnuOptionsManageDatabases.Size = New System.Drawing.Size(250, 22)
        Me.mnuOptionsManageDatabases.Text = "Manage &Databases"
        '
        'mnuOptionsQueryDatabase
        '
        Me.mnuOptionsQueryDatabase.Image = CType(resources.GetObject("mnuOptionsQueryDatabase.Image"), System.Drawing.Image)
        Me.mnuOptionsQueryDatabase.Name = "mnuOptionsQueryDatabase"
        Me.mnuOptionsQueryDatabase.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.mnuOptionsQueryDatabase.Size = New System.Drawing.Size(250, 22)
        Me.mnuOptionsQueryDatabase.Text = "&Query Database"
        '
        'mnuOptionsSepDB
        '
        Me.mnuOptionsSepDB.Name = "mnuOptionsSepDB"
        Me.mnuOptionsSepDB.Size = New System.Drawing.Size(247, 6)
        '
        'mnuOptionsTestExpressions
        '
        Me.mnuOptionsTestExpressions.Image = CType(resources.GetObject("mnuOptionsTestExpressions.Image"), System.Drawing.Image)
        Me.mnuOptionsTestExpressions.Name = "mnuOptionsTestExpressions"
        Me.mnuOptionsTestExpressions.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.mnuOptionsTestExpressions.Size = New System.Drawing.Size(250, 22)
        Me.mnuOptionsTestExpressions.Text = "&Test Regular-Expressions"
        '
        'mnuView
        '
        Me.mnuView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StyleToolStripMenuItem, Me.IconThemeToolStripMenuItem, Me.ToolStripSeparator8, Me.mnuViewDaemonStatus, Me.mnuViewShowPasswords, Me.ToolStripSeparator49, Me.mnuViewRestoreWorkspace})
        Me.mnuView.Name = "mnuView"
        Me.mnuView.Size = New System.Drawing.Size(44, 20)
        Me.mnuView.Text = "&View"
        '
        'StyleToolStripMenuItem
        '
        Me.StyleToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuStyle1, Me.mnuStyle2, Me.mnuStyle3, Me.mnuStyle4, Me.mnuStyle5, Me.mnuStyle6, Me.mnuStyle7, Me.mnuStyle8, Me.mnuStyle13, Me.mnuStyle12, Me.mnuStyle9, Me.mnuStyle10, Me.mnuStyle11, Me.mnuStyleMore})
        Me.StyleToolStripMenuItem.Name = "StyleToolStripMenuItem"
        Me.StyleToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.StyleToolStripMenuItem.Text = "Style"
        '
        'mnuStyle1
        '
        Me.mnuStyle1.Name = "mnuStyle1"
        Me.mnuStyle1.Size = New System.Drawing.Size(208, 22)
        Me.mnuStyle1.Text = "Professional - System"
        '
        'mnuStyle2
        '
        Me.mnuStyle2.Name = "mnuStyle2"
        Me.mnuStyle2.Size = New System.Drawing.Size(208, 22)
        Me.mnuStyle2.Text = "Professional - Office 2003"
        '
        'mnuStyle3
        '
        Me.mnuStyle3.Name = "mnuStyle3"
        Me.mnuStyle3.Size = New System.Drawing.Size(208, 22)
        Me.mnuStyle3.Text = "Office 2007 - Blue"
        '
        'mnuStyle4
        '
        Me.mnuStyle4.Name = "mnuStyle4"
        Me.mnuStyle4.Size = New System.Drawing.Size(208, 22)
        Me.mnuStyle4.Text = "Office 2007 - Silver"
        '
        'mnuStyle5
        '
        Me.mnuStyle5.Name = "mnuStyle5"
        Me.mnuStyle5.Size = New System.Drawing.Size(208, 22)
        Me.mnuStyle5.Text = "Office 2007 - Black"
        '
        'mnuStyle6
        '
        Me.mnuStyle6.Name = "mnuStyle6"
        Me.mnuStyle6.Size = New System.Drawing.Size(208, 22)
        Me.mnuStyle6.Text = "Office 2010 - Blue"
        '
        'mnuStyle7
        '
        Me.mnuStyle7.Name = "mnuStyle7"
        Me.mnuStyle7.Size = New System.Drawing.Size(208, 22)
        Me.mnuStyle7.Text = "Office 2010 - Silver"
        '
        'mnuStyle8
        '
        Me.mnuStyle8.Name = "mnuStyle8"
        Me.mnuStyle8.Size = New System.Drawing.Size(208, 22)
        Me.mnuStyle8.Text = "Office 2010 - Black"
        '
        'mnuStyle13
        '
        Me.mnuStyle13.Name = "mnuStyle13"
        Me.mnuStyle13.Size = New System.Drawing.Size(208, 22)
        Me.mnuStyle13.Text = "Office 2013"
        '
        'mnuStyle12
        '
        Me.mnuStyle12.Name = "mnuStyle12"
        Me.mnuStyle12.Size = New System.Drawing.Size(208, 22)
        Me.mnuStyle12.Text = "Office 2013 - White"
        '
        'mnuStyle9
        '
        Me.mnuStyle9.Name = "mnuStyle9"
        Me.mnuStyle9.Size = New System.Drawing.Size(208, 22)
        Me.mnuStyle9.Text = "Sparkle - Blue"
        '
        'mnuStyle10
        '
        Me.mnuStyle10.Name = "mnuStyle10"
        Me.mnuStyle10.Size = New System.Drawing.Size(208, 22)
        Me.mnuStyle10.Text = "Sparkle - Orange"
        '
        'mnuStyle11
        '
        Me.mnuStyle11.Name = "mnuStyle11"
        Me.mnuStyle11.Size = New System.Drawing.Size(208, 22)
        Me.mnuStyle11.Text = "Sparkle - Purple"
        '
        'mnuStyleMore
        '
        Me.mnuStyleMore.Name = "mnuStyleMore"
        Me.mnuStyleMore.Size = New System.Drawing.Size(208, 22)
        Me.mnuStyleMore.Text = "More ..."
        '
        'IconThemeToolStripMenuItem
        '
        Me.IconThemeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TriggersToolStripMenuItem, Me.PluginsToolStripMenuItem})
        Me.IconThemeToolStripMenuItem.Name = "IconThemeToolStripMenuItem"
        Me.IconThemeToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.IconThemeToolStripMenuItem.Text = "Icon Theme"
        '
        'TriggersToolStripMenuItem
        '
        Me.TriggersToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTriggerColorDefault, Me.mnuTriggerColorGrey, Me.mnuTriggerColorRed, Me.mnuTriggerColorGreen, Me.mnuTriggerColorBlue, Me.mnuTriggerColorFlatRed, Me.mnuTriggerColorFlatGreen, Me.mnuTriggerColorFlatBlue})
        Me.TriggersToolStripMenuItem.Name = "TriggersToolStripMenuItem"
        Me.TriggersToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.TriggersToolStripMenuItem.Text = "Triggers"
        '
        'mnuTriggerColorDefault
        '
        Me.mnuTriggerColorDefault.Name = "mnuTriggerColorDefault"
        Me.mnuTriggerColorDefault.Size = New System.Drawing.Size(127, 22)
        Me.mnuTriggerColorDefault.Text = "Default"
        '
        'mnuTriggerColorGrey
        '
        Me.mnuTriggerColorGrey.Name = "mnuTriggerColorGrey"
        Me.mnuTriggerColorGrey.Size = New System.Drawing.Size(127, 22)
        Me.mnuTriggerColorGrey.Text = "Grey"
        '
        'mnuTriggerColorRed
        '
        Me.mnuTriggerColorRed.Name = "mnuTriggerColorRed"
        Me.mnuTriggerColorRed.Size = New System.Drawing.Size(127, 22)
        Me.mnuTriggerColorRed.Text = "Red"
        '
        'mnuTriggerColorGreen
        '
        Me.mnuTriggerColorGreen.Name = "mnuTriggerColorGreen"
        Me.mnuTriggerColorGreen.Size = New System.Drawing.Size(127, 22)
        Me.mnuTriggerColorGreen.Text = "Green"
        '
        'mnuTriggerColorBlue
        '
        Me.mnuTriggerColorBlue.Name = "mnuTriggerColorBlue"
        Me.mnuTriggerColorBlue.Size = New System.Drawing.Size(127, 22)
        Me.mnuTriggerColorBlue.Text = "Blue"
        '
        'mnuTriggerColorFlatRed
        '
        Me.mnuTriggerColorFlatRed.Name = "mnuTriggerColorFlatRed"
        Me.mnuTriggerColorFlatRed.Size = New System.Drawing.Size(127, 22)
        Me.mnuTriggerColorFlatRed.Text = "Flat Red"
        '
        'mnuTriggerColorFlatGreen
        '
        Me.mnuTriggerColorFlatGreen.Name = "mnuTriggerColorFlatGreen"
        Me.mnuTriggerColorFlatGreen.Size = New System.Drawing.Size(127, 22)
        Me.mnuTriggerColorFlatGreen.Text = "Flat Green"
        '
        'mnuTriggerColorFlatBlue
        '
        Me.mnuTriggerColorFlatBlue.Name = "mnuTriggerColorFlatBlue"
        Me.mnuTriggerColorFlatBlue.Size = New System.Drawing.Size(127, 22)
        Me.mnuTriggerColorFlatBlue.Text = "Flat Blue"
        '
        'PluginsToolStripMenuItem
        '
        Me.PluginsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPluginColorDefault, Me.mnuPluginColorGrey, Me.mnuPluginColorRed, Me.mnuPluginColorGreen, Me.mnuPluginColorBlue, Me.mnuPluginColorFlatRed, Me.mnuPluginColorFlatGreen, Me.mnuPluginColorFlatBlue})
        Me.PluginsToolStripMenuItem.Name = "PluginsToolStripMenuItem"
        Me.PluginsToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.PluginsToolStripMenuItem.Text = "Plugins"
        '
        'mnuPluginColorDefault
        '
        Me.mnuPluginColorDefault.Name = "mnuPluginColorDefault"
        Me.mnuPluginColorDefault.Size = New System.Drawing.Size(124, 22)
        Me.mnuPluginColorDefault.Text = "Default"
        '
        'mnuPluginColorGrey
        '
        Me.mnuPluginColorGrey.Name = "mnuPluginColorGrey"
        Me.mnuPluginColorGrey.Size = New System.Drawing.Size(124, 22)
        Me.mnuPluginColorGrey.Text = "Grey"
        '
        'mnuPluginColorRed
        '
        Me.mnuPluginColorRed.Name = "mnuPluginColorRed"
        Me.mnuPluginColorRed.Size = New System.Drawing.Size(124, 22)
        Me.mnuPluginColorRed.Text = "Red"
        '
        'mnuPluginColorGreen
        '
        Me.mnuPluginColorGreen.Name = "mnuPluginColorGreen"
        Me.mnuPluginColorGreen.Size = New System.Drawing.Size(124, 22)
        Me.mnuPluginColorGreen.Text = "Green"
        '
        'mnuPluginColorBlue
        '
        Me.mnuPluginColorBlue.Name = "mnuPluginColorBlue"
        Me.mnuPluginColorBlue.Size = New System.Drawing.Size(124, 22)
        Me.mnuPluginColorBlue.Text = "Blue"
        '
        'mnuPluginColorFlatRed
        '
        Me.mnuPluginColorFlatRed.Name = "mnuPluginColorFlatRed"
        Me.mnuPluginColorFlatRed.Size = New System.Drawing.Size(124, 22)
        Me.mnuPluginColorFlatRed.Text = "FlatRed"
        '
        'mnuPluginColorFlatGreen
        '
        Me.mnuPluginColorFlatGreen.Name = "mnuPluginColorFlatGreen"
        Me.mnuPluginColorFlatGreen.Size = New System.Drawing.Size(124, 22)
        Me.mnuPluginColorFlatGreen.Text = "FlatGreen"
        '
        'mnuPluginColorFlatBlue
        '
        Me.mnuPluginColorFlatBlue.Name = "mnuPluginColorFlatBlue"
        Me.mnuPluginColorFlatBlue.Size = New System.Drawing.Size(124, 22)
        Me.mnuPluginColorFlatBlue.Text = "FlatBlue"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(222, 6)
        '
        'mnuViewDaemonStatus
        '
        Me.mnuViewDaemonStatus.Checked = True
        Me.mnuViewDaemonStatus.CheckOnClick = True
        Me.mnuViewDaemonStatus.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuViewDaemonStatus.Name = "mnuViewDaemonStatus"
        Me.mnuViewDaemonStatus.Size = New System.Drawing.Size(225, 22)
        Me.mnuViewDaemonStatus.Text = "Daemon Status"
        '
        'mnuViewShowPasswords
        '
        Me.mnuViewShowPasswords.CheckOnClick = True
        Me.mnuViewShowPasswords.Name = "mnuViewShowPasswords"
        Me.mnuViewShowPasswords.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
                    Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mnuViewShowPasswords.Size = New System.Drawing.Size(225, 22)
        Me.mnuViewShowPasswords.Text = "Show Passwords"
        '
        'ToolStripSeparator49
        '
        Me.ToolStripSeparator49.Name = "ToolStripSeparator49"
        Me.ToolStripSeparator49.Size = New System.Drawing.Size(222, 6)
        '
        'mnuViewRestoreWorkspace
        '
        Me.mnuViewRestoreWorkspace.Name = "mnuViewRestoreWorkspace"
        Me.mnuViewRestoreWorkspace.Size = New System.Drawing.Size(225, 22)
        Me.mnuViewRestoreWorkspace.Text = "Restore Workspace"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpWebUpdate, Me.mnuHelpHelp, Me.mnuHelpBuyOnline, Me.mnuHelpSep1, Me.mnuHelpLicenseManager, Me.mnuOptionsLockDaemons, Me.ToolStripSeparator12, Me.mnuHelpAboutPlugins, Me.mnuHelpAbout})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(44, 20)
        Me.mnuHelp.Text = "&Help"
        '
        'mnuHelpWebUpdate
        '
        Me.mnuHelpWebUpdate.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpWebUpdateCheckNow, Me.mnuHelpWebUpdateAutocheck})
        Me.mnuHelpWebUpdate.Image = CType(resources.GetObject("mnuHelpWebUpdate.Image"), System.Drawing.Image)
        Me.mnuHelpWebUpdate.Name = "mnuHelpWebUpdate"
        Me.mnuHelpWebUpdate.Size = New System.Drawing.Size(172, 22)
        Me.mnuHelpWebUpdate.Text = "Web Update"
        '
        'mnuHelpWebUpdateCheckNow
        '
        Me.mnuHelpWebUpdateCheckNow.Image = CType(resources.GetObject("mnuHelpWebUpdateCheckNow.Image"), System.Drawing.Image)
        Me.mnuHelpWebUpdateCheckNow.Name = "mnuHelpWebUpdateCheckNow"
        Me.mnuHelpWebUpdateCheckNow.Size = New System.Drawing.Size(201, 22)
        Me.mnuHelpWebUpdateCheckNow.Text = "&Check For Updates Now"
        '
        'mnuHelpWebUpdateAutocheck
        '
        Me.mnuHelpWebUpdateAutocheck.Checked = True
        Me.mnuHelpWebUpdateAutocheck.CheckOnClick = True
        Me.mnuHelpWebUpdateAutocheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuHelpWebUpdateAutocheck.Name = "mnuHelpWebUpdateAutocheck"
        Me.mnuHelpWebUpdateAutocheck.Size = New System.Drawing.Size(201, 22)
        Me.mnuHelpWebUpdateAutocheck.Text = "Autocheck"
        '
        'mnuHelpHelp
        '
        Me.mnuHelpHelp.Image = CType(resources.GetObject("mnuHelpHelp.Image"), System.Drawing.Image)
        Me.mnuHelpHelp.Name = "mnuHelpHelp"
        Me.mnuHelpHelp.Size = New System.Drawing.Size(172, 22)
        Me.mnuHelpHelp.Text = "&Help"
        '
        'mnuHelpBuyOnline
        '
        Me.mnuHelpBuyOnline.Image = CType(resources.GetObject("mnuHelpBuyOnline.Image"), System.Drawing.Image)
        Me.mnuHelpBuyOnline.Name = "mnuHelpBuyOnline"
        Me.mnuHelpBuyOnline.Size = New System.Drawing.Size(172, 22)
        Me.mnuHelpBuyOnline.Text = "Buy Now"
        Me.mnuHelpBuyOnline.Visible = False
        '
        'mnuHelpSep1
        '
        Me.mnuHelpSep1.Name = "mnuHelpSep1"
        Me.mnuHelpSep1.Size = New System.Drawing.Size(169, 6)
        '
        'mnuHelpLicenseManager
        '
        Me.mnuHelpLicenseManager.Image = CType(resources.GetObject("mnuHelpLicenseManager.Image"), System.Drawing.Image)
        Me.mnuHelpLicenseManager.Name = "mnuHelpLicenseManager"
        Me.mnuHelpLicenseManager.Size = New System.Drawing.Size(172, 22)
        Me.mnuHelpLicenseManager.Text = "&License Manager"
        '
        'mnuOptionsLockDaemons
        '
        Me.mnuOptionsLockDaemons.Image = CType(resources.GetObject("mnuOptionsLockDaemons.Image"), System.Drawing.Image)
        Me.mnuOptionsLockDaemons.Name = "mnuOptionsLockDaemons"
        Me.mnuOptionsLockDaemons.Size = New System.Drawing.Size(172, 22)
        Me.mnuOptionsLockDaemons.Text = "(Un)lock Daemons"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(169, 6)
        '
        'mnuHelpAboutPlugins
        '
        Me.mnuHelpAboutPlugins.Image = CType(resources.GetObject("mnuHelpAboutPlugins.Image"), System.Drawing.Image)
        Me.mnuHelpAboutPlugins.Name = "mnuHelpAboutPlugins"
        Me.mnuHelpAboutPlugins.Size = New System.Drawing.Size(172, 22)
        Me.mnuHelpAboutPlugins.Text = "About &Plugins"
        '
        'mnuHelpAbout
        '
        Me.mnuHelpAbout.Image = CType(resources.GetObject("mnuHelpAbout.Image"), System.Drawing.Image)
        Me.mnuHelpAbout.Name = "mnuHelpAbout"
        Me.mnuHelpAbout.Size = New System.Drawing.Size(172, 22)
        Me.mnuHelpAbout.Text = "&About Obterel"
        '
        'statusMain
        '
        Me.statusMain.Font = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.statusMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsMainLabel, Me.tsMainTransactions, Me.tsMainTime, Me.lblStatusAccount, Me.tsMainRW, Me.lblStatusName, Me.tsMainScriptVersion})
        Me.statusMain.Location = New System.Drawing.Point(0, 588)
        Me.statusMain.Name = "statusMain"
        Me.statusMain.ShowItemToolTips = True
        Me.statusMain.Size = New System.Drawing.Size(1298, 24)
        Me.statusMain.TabIndex = 5
        '
        'tsMainLabel
        '
        Me.tsMainLabel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsMainLabel.Name = "tsMainLabel"
        Me.tsMainLabel.Padding = New System.Windows.Forms.Padding(0, 0, 5, 0)
        Me.tsMainLabel.Size = New System.Drawing.Size(1021, 19)
        Me.tsMainLabel.Spring = True
        Me.tsMainLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tsMainTransactions
        '
        Me.tsMainTransactions.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.tsMainTransactions.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.tsMainTransactions.Name = "tsMainTransactions"
        Me.tsMainTransactions.Size = New System.Drawing.Size(18, 19)
        Me.tsMainTransactions.Text = "0"
        Me.tsMainTransactions.ToolTipText = "Number Of Transactions Since Last Startup"
        '
        'tsMainTime
        '
        Me.tsMainTime.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.tsMainTime.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.tsMainTime.Name = "tsMainTime"
        Me.tsMainTime.Size = New System.Drawing.Size(67, 19)
        Me.tsMainTime.Text = "HH:mm:ss"
        '
        'lblStatusAccount
        '
        Me.lblStatusAccount.BackColor = System.Drawing.Color.Green
        Me.lblStatusAccount.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.lblStatusAccount.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.lblStatusAccount.ForeColor = System.Drawing.Color.White
        Me.lblStatusAccount.Name = "lblStatusAccount"
        Me.lblStatusAccount.Size = New System.Drawing.Size(60, 19)
        Me.lblStatusAccount.Text = "account"
        '
        'tsMainRW
        '
        Me.tsMainRW.BackColor = System.Drawing.Color.Green
        Me.tsMainRW.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.tsMainRW.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.tsMainRW.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsMainRW.ForeColor = System.Drawing.Color.White
        Me.tsMainRW.Name = "tsMainRW"
        Me.tsMainRW.Size = New System.Drawing.Size(25, 19)
        Me.tsMainRW.Text = "RW"
        '
        'lblStatusName
        '
        Me.lblStatusName.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.lblStatusName.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.lblStatusName.Name = "lblStatusName"
        Me.lblStatusName.Size = New System.Drawing.Size(39, 19)
        Me.lblStatusName.Text = "name"
        '
        'tsMainScriptVersion
        '
        Me.tsMainScriptVersion.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.tsMainScriptVersion.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.tsMainScriptVersion.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsMainScriptVersion.Name = "tsMainScriptVersion"
        Me.tsMainScriptVersion.Size = New System.Drawing.Size(53, 19)
        Me.tsMainScriptVersion.Text = "v0.0.0"
        '
        'cmWorkflows
        '
        Me.cmWorkflows.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmWorkflows.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmWorkflowsProperties, Me.cmWorkflowsDescription, Me.cmWorkflowsPropertiesSEP, Me.cmWorkflowsNewMain, Me.cmWorkflowsNewSEP, Me.cmWorkflowsRunNow, Me.cmWorkflowsRunNowSEP, Me.cmWorkflowsEnable, Me.cmWorkflowsDisable, Me.cmWorkflowsEnableDisableSEP, Me.cmWorkflowsCopyTo, Me.cmWorkflowsMoveTo, Me.cmWorkflowsMoveToSEP, Me.cmWorkflowsGroups, Me.cmWorkflowsValidateSEP, Me.cmWorkflowsTasksValidate, Me.cmWorkflowsOptionsRename, Me.cmWorkflowsOptionsDuplicate, Me.cmWorkflowsOptionsDelete, Me.cmWorkflowsTasksOpenLogfile})
        Me.cmWorkflows.Name = "cmWorkflows"
        Me.cmWorkflows.Size = New System.Drawing.Size(143, 348)
        '
        'cmWorkflowsProperties
        '
        Me.cmWorkflowsProperties.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.cmWorkflowsProperties.Image = Global.TalleTro.My.Resources.Resources.prefs_16xp
        Me.cmWorkflowsProperties.Name = "cmWorkflowsProperties"
        Me.cmWorkflowsProperties.Size = New System.Drawing.Size(142, 22)
        Me.cmWorkflowsProperties.Text = "Properties"
        '
        'cmWorkflowsDescription
        '
        Me.cmWorkflowsDescription.Image = CType(resources.GetObject("cmWorkflowsDescription.Image"), System.Drawing.Image)
        Me.cmWorkflowsDescription.Name = "cmWorkflowsDescription"
        Me.cmWorkflowsDescription.Size = New System.Drawing.Size(142, 22)
        Me.cmWorkflowsDescription.Text = "Description"
        '
        'cmWorkflowsPropertiesSEP
        '
        Me.cmWorkflowsPropertiesSEP.Name = "cmWorkflowsPropertiesSEP"
        Me.cmWorkflowsPropertiesSEP.Size = New System.Drawing.Size(139, 6)
        '
        'cmWorkflowsNewMain
        '
        Me.cmWorkflowsNewMain.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmWorkflowsMainNewWorkflow, Me.cmWorkflowsMainNewSeparator, Me.cmWorkflowsMainNewHeader, Me.cmWorkflowsMainNewGroup})
        Me.cmWorkflowsNewMain.Name = "cmWorkflowsNewMain"
        Me.cmWorkflowsNewMain.Size = New System.Drawing.Size(142, 22)
        Me.cmWorkflowsNewMain.Text = "New"
        '
        'cmWorkflowsMainNewWorkflow
        '
        Me.cmWorkflowsMainNewWorkflow.Image = CType(resources.GetObject("cmWorkflowsMainNewWorkflow.Image"), System.Drawing.Image)
        Me.cmWorkflowsMainNewWorkflow.Name = "cmWorkflowsMainNewWorkflow"
        Me.cmWorkflowsMainNewWorkflow.Size = New System.Drawing.Size(126, 22)
        Me.cmWorkflowsMainNewWorkflow.Text = "Workflow"
        '
        'cmWorkflowsMainNewSeparator
        '
        Me.cmWorkflowsMainNewSeparator.Image = CType(resources.GetObject("cmWorkflowsMainNewSeparator.Image"), System.Drawing.Image)
        Me.cmWorkflowsMainNewSeparator.Name = "cmWorkflowsMainNewSeparator"
        Me.cmWorkflowsMainNewSeparator.Size = New System.Drawing.Size(126, 22)
        Me.cmWorkflowsMainNewSeparator.Text = "Separator"
        '
        'cmWorkflowsMainNewHeader
        '
        Me.cmWorkflowsMainNewHeader.Image = CType(resources.GetObject("cmWorkflowsMainNewHeader.Image"), System.Drawing.Image)
        Me.cmWorkflowsMainNewHeader.Name = "cmWorkflowsMainNewHeader"
        Me.cmWorkflowsMainNewHeader.Size = New System.Drawing.Size(126, 22)
        Me.cmWorkflowsMainNewHeader.Text = "Subgroup"
        '
        'cmWorkflowsMainNewGroup
        '
        Me.cmWorkflowsMainNewGroup.Image = CType(resources.GetObject("cmWorkflowsMainNewGroup.Image"), System.Drawing.Image)
        Me.cmWorkflowsMainNewGroup.Name = "cmWorkflowsMainNewGroup"
        Me.cmWorkflowsMainNewGroup.Size = New System.Drawing.Size(126, 22)
        Me.cmWorkflowsMainNewGroup.Text = "Group"
        '
        'cmWorkflowsNewSEP
        '
        Me.cmWorkflowsNewSEP.Name = "cmWorkflowsNewSEP"
        Me.cmWorkflowsNewSEP.Size = New System.Drawing.Size(139, 6)
        '
        'cmWorkflowsRunNow
        '
        Me.cmWorkflowsRunNow.Image = CType(resources.GetObject("cmWorkflowsRunNow.Image"), System.Drawing.Image)
        Me.cmWorkflowsRunNow.Name = "cmWorkflowsRunNow"
        Me.cmWorkflowsRunNow.Size = New System.Drawing.Size(142, 22)
        Me.cmWorkflowsRunNow.Text = "Run Now"
        '
        'cmWorkflowsRunNowSEP
        '
        Me.cmWorkflowsRunNowSEP.Name = "cmWorkflowsRunNowSEP"
        Me.cmWorkflowsRunNowSEP.Size = New System.Drawing.Size(139, 6)
        '
        'cmWorkflowsEnable
        '
        Me.cmWorkflowsEnable.Image = CType(resources.GetObject("cmWorkflowsEnable.Image"), System.Drawing.Image)
        Me.cmWorkflowsEnable.Name = "cmWorkflowsEnable"
        Me.cmWorkflowsEnable.Size = New System.Drawing.Size(142, 22)
        Me.cmWorkflowsEnable.Text = "Enable"
        '
        'cmWorkflowsDisable
        '
        Me.cmWorkflowsDisable.Image = CType(resources.GetObject("cmWorkflowsDisable.Image"), System.Drawing.Image)
        Me.cmWorkflowsDisable.Name = "cmWorkflowsDisable"
        Me.cmWorkflowsDisable.Size = New System.Drawing.Size(142, 22)
        Me.cmWorkflowsDisable.Text = "Disable"
        '
        'cmWorkflowsEnableDisableSEP
        '
        Me.cmWorkflowsEnableDisableSEP.Name = "cmWorkflowsEnableDisableSEP"
        Me.cmWorkflowsEnableDisableSEP.Size = New System.Drawing.Size(139, 6)
        '
        'cmWorkflowsCopyTo
        '
        Me.cmWorkflowsCopyTo.Image = CType(resources.GetObject("cmWorkflowsCopyTo.Image"), System.Drawing.Image)
        Me.cmWorkflowsCopyTo.Name = "cmWorkflowsCopyTo"
        Me.cmWorkflowsCopyTo.Size = New System.Drawing.Size(142, 22)
        Me.cmWorkflowsCopyTo.Text = "Copy To"
        '
        'cmWorkflowsMoveTo
        '
        Me.cmWorkflowsMoveTo.Image = CType(resources.GetObject("cmWorkflowsMoveTo.Image"), System.Drawing.Image)
        Me.cmWorkflowsMoveTo.Name = "cmWorkflowsMoveTo"
        Me.cmWorkflowsMoveTo.Size = New System.Drawing.Size(142, 22)
        Me.cmWorkflowsMoveTo.Text = "Move To"
        '
        'cmWorkflowsMoveToSEP
        '
        Me.cmWorkflowsMoveToSEP.Name = "cmWorkflowsMoveToSEP"
        Me.cmWorkflowsMoveToSEP.Size = New System.Drawing.Size(139, 6)
        '
        'cmWorkflowsGroups
        '
        Me.cmWorkflowsGroups.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmWorkflowsGroupsAdd, Me.cmWorkflowsTasksUngroup})
        Me.cmWorkflowsGroups.Name = "cmWorkflowsGroups"
        Me.cmWorkflowsGroups.Size = New System.Drawing.Size(142, 22)
        Me.cmWorkflowsGroups.Text = "Groups"
        '
        'cmWorkflowsGroupsAdd
        '
        Me.cmWorkflowsGroupsAdd.Name = "cmWorkflowsGroupsAdd"
        Me.cmWorkflowsGroupsAdd.Size = New System.Drawing.Size(159, 22)
        Me.cmWorkflowsGroupsAdd.Text = "Assign to Group"
        '
        'cmWorkflowsTasksUngroup
        '
        Me.cmWorkflowsTasksUngroup.Image = CType(resources.GetObject("cmWorkflowsTasksUngroup.Image"), System.Drawing.Image)
        Me.cmWorkflowsTasksUngroup.Name = "cmWorkflowsTasksUngroup"
        Me.cmWorkflowsTasksUngroup.Size = New System.Drawing.Size(159, 22)
        Me.cmWorkflowsTasksUngroup.Text = "Ungroup"
        '
        'cmWorkflowsValidateSEP
        '
        Me.cmWorkflowsValidateSEP.Name = "cmWorkflowsValidateSEP"
        Me.cmWorkflowsValidateSEP.Size = New System.Drawing.Size(139, 6)
        '
        'cmWorkflowsTasksValidate
        '
        Me.cmWorkflowsTasksValidate.Image = CType(resources.GetObject("cmWorkflowsTasksValidate.Image"), System.Drawing.Image)
        Me.cmWorkflowsTasksValidate.Name = "cmWorkflowsTasksValidate"
        Me.cmWorkflowsTasksValidate.Size = New System.Drawing.Size(142, 22)
        Me.cmWorkflowsTasksValidate.Text = "Validate"
        '
        'cmWorkflowsOptionsRename
        '
        Me.cmWorkflowsOptionsRename.Image = CType(resources.GetObject("cmWorkflowsOptionsRename.Image"), System.Drawing.Image)
        Me.cmWorkflowsOptionsRename.Name = "cmWorkflowsOptionsRename"
        Me.cmWorkflowsOptionsRename.Size = New System.Drawing.Size(142, 22)
        Me.cmWorkflowsOptionsRename.Text = "Rename"
        '
        'cmWorkflowsOptionsDuplicate
        '
        Me.cmWorkflowsOptionsDuplicate.Image = CType(resources.GetObject("cmWorkflowsOptionsDuplicate.Image"), System.Drawing.Image)
        Me.cmWorkflowsOptionsDuplicate.Name = "cmWorkflowsOptionsDuplicate"
        Me.cmWorkflowsOptionsDuplicate.Size = New System.Drawing.Size(142, 22)
        Me.cmWorkflowsOptionsDuplicate.Text = "Duplicate"
        '
        'cmWorkflowsOptionsDelete
        '
        Me.cmWorkflowsOptionsDelete.Image = CType(resources.GetObject("cmWorkflowsOptionsDelete.Image"), System.Drawing.Image)
        Me.cmWorkflowsOptionsDelete.Name = "cmWorkflowsOptionsDelete"
        Me.cmWorkflowsOptionsDelete.Size = New System.Drawing.Size(142, 22)
        Me.cmWorkflowsOptionsDelete.Text = "Delete"
        '
        'cmWorkflowsTasksOpenLogfile
        '
        Me.cmWorkflowsTasksOpenLogfile.Image = CType(resources.GetObject("cmWorkflowsTasksOpenLogfile.Image"), System.Drawing.Image)
        Me.cmWorkflowsTasksOpenLogfile.Name = "cmWorkflowsTasksOpenLogfile"
        Me.cmWorkflowsTasksOpenLogfile.Size = New System.Drawing.Size(142, 22)
        Me.cmWorkflowsTasksOpenLogfile.Text = "Open Logfile"
        '
        'FolderBrowserDialog
        '
        Me.FolderBrowserDialog.RootFolder = System.Environment.SpecialFolder.MyComputer
        '
        'ilSmall
        '
        Me.ilSmall.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilSmall.ImageSize = New System.Drawing.Size(16, 16)
        Me.ilSmall.TransparentColor = System.Drawing.Color.Transparent
        '
        'ilLarge
        '
        Me.ilLarge.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilLarge.ImageSize = New System.Drawing.Size(32, 32)
        Me.ilLarge.TransparentColor = System.Drawing.Color.Transparent
        '
        'tmrQueueInfo
        '
        Me.tmrQueueInfo.Interval = 5000
        '
        'KryptonManagerMain
        '
        Me.KryptonManagerMain.GlobalPaletteMode = ComponentFactory.Krypton.Toolkit.PaletteModeManager.Office2010Silver
        '
        'tmrDiagram
        '
        Me.tmrDiagram.Interval = 50
        '
        'ilTriggers
        '
        Me.ilTriggers.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilTriggers.ImageSize = New System.Drawing.Size(48, 48)
        Me.ilTriggers.TransparentColor = System.Drawing.Color.Transparent
        '
        'tmrTimeout
        '
        Me.tmrTimeout.Interval = 250
        '
        'ilServices
        '
        Me.ilServices.ImageStream = CType(resources.GetObject("ilServices.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilServices.TransparentColor = System.Drawing.Color.Transparent
        Me.ilServices.Images.SetKeyName(0, "poolstart")
        Me.ilServices.Images.SetKeyName(1, "poolrestart")
        Me.ilServices.Images.SetKeyName(2, "poolstop")
        '
        'bwServiceStatus
        '
        Me.bwServiceStatus.WorkerSupportsCancellation = True
        '
        'bwLogging
        '
        Me.bwLogging.WorkerSupportsCancellation = True
        '
        'miniToolStrip
        '
        Me.miniToolStrip.AutoSize = False
        Me.miniToolStrip.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.miniToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.miniToolStrip.Font = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.miniToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.miniToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.miniToolStrip.Name = "miniToolStrip"
        Me.miniToolStrip.ShowItemToolTips = True
        Me.miniToolStrip.Size = New System.Drawing.Size(24, 311)
        Me.miniToolStrip.SizingGrip = False
        Me.miniToolStrip.TabIndex = 7
        '
        'bwQueueInfo
        '
        Me.bwQueueInfo.WorkerSupportsCancellation = True
        '
        'tmrAutoLogout
        '
        Me.tmrAutoLogout.Interval = 5000
        '
        'tmrTime
        '
        Me.tmrTime.Enabled = True
        Me.tmrTime.Interval = 1000
        '
        'tmrTransactions
        '
        Me.tmrTransactions.Enabled = True
        Me.tmrTransactions.Interval = 5000
        '
        'KryptonContextMenuItem1
        '
        Me.KryptonContextMenuItem1.Text = "Edit"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1298, 612)
        Me.Controls.Add(Me.KryptonPanel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain"
        Me.Text = "Title"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        Me.kSplitMain.Panel1.ResumeLayout(False)
        Me.kSplitMain.Panel1.PerformLayout()
        Me.kSplitMain.Panel2.ResumeLayout(False)
        Me.kSplitMain.Panel2.PerformLayout()
        CType(Me.kSplitMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.kSplitMain.ResumeLayout(False)
        CType(Me.dockLeft, System.ComponentModel.ISupportInitialize).EndInit()
        Me.dockLeft.ResumeLayout(False)
        CType(Me.myDockableWorkspace1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.navWorkflowList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navWorkflowList.ResumeLayout(False)
        CType(Me.dockPageWorkflows, System.ComponentModel.ISupportInitialize).EndInit()
        Me.dockPageWorkflows.ResumeLayout(False)
        Me.panelFind.ResumeLayout(False)
        Me.panelFind.PerformLayout()
        Me.tsWorkflowsBottom.ResumeLayout(False)
        Me.tsWorkflowsBottom.PerformLayout()
        Me.tsWorkflows.ResumeLayout(False)
        Me.tsWorkflows.PerformLayout()
        CType(Me.navMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navMain.ResumeLayout(False)
        CType(Me.navWorkflowScript, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navWorkflowScript.ResumeLayout(False)
        Me.navWorkflowScript.PerformLayout()
        CType(Me.dockMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.dockMain.ResumeLayout(False)
        CType(Me.dockPageDiagram, System.ComponentModel.ISupportInitialize).EndInit()
        Me.dockPageDiagram.ResumeLayout(False)
        CType(Me.pageWorkflowDiagram, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageWorkflowDiagram.ResumeLayout(False)
        Me.pageWorkflowDiagram.PerformLayout()
        Me.cmDiagram.ResumeLayout(False)
        CType(Me.KryptonNavigator7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonNavigator7.ResumeLayout(False)
        CType(Me.dockPageLibrary, System.ComponentModel.ISupportInitialize).EndInit()
        Me.dockPageLibrary.ResumeLayout(False)
        Me.panelPluginFind.ResumeLayout(False)
        Me.panelPluginFind.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        CType(Me.dockPageNavigator, System.ComponentModel.ISupportInitialize).EndInit()
        Me.dockPageNavigator.ResumeLayout(False)
        CType(Me.dockPageWorkflowInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.dockPageWorkflowInfo.ResumeLayout(False)
        CType(Me.dockPageProperties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.dockPageProperties.ResumeLayout(False)
        CType(Me.myDockableWorkspace2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsWorkflow.ResumeLayout(False)
        Me.tsWorkflow.PerformLayout()
        CType(Me.navDaemonVariables, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navDaemonVariables.ResumeLayout(False)
        Me.navDaemonVariables.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.gridVariables, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmVariables.ResumeLayout(False)
        CType(Me.dataVariables, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtVariables, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtSharedVariables, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtACR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtVarGroups, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtExceptions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtCredentials, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsVariables.ResumeLayout(False)
        Me.tsVariables.PerformLayout()
        CType(Me.navMainSharedVariables, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navMainSharedVariables.ResumeLayout(False)
        Me.navMainSharedVariables.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.gridSharedVariables, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmVariablesShared.ResumeLayout(False)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        CType(Me.navPrefs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navPrefs.ResumeLayout(False)
        CType(Me.navPrefsMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navPrefsMain.ResumeLayout(False)
        CType(Me.navPrefsGeneral, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navPrefsGeneral.ResumeLayout(False)
        Me.navPrefsGeneral.PerformLayout()
        Me.panelGeneral.ResumeLayout(False)
        Me.panelGeneral.PerformLayout()
        CType(Me.KryptonNavigator9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonNavigator9.ResumeLayout(False)
        CType(Me.KryptonPage10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage10.ResumeLayout(False)
        Me.KryptonPage10.PerformLayout()
        CType(Me.KryptonNavigator2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonNavigator2.ResumeLayout(False)
        CType(Me.KryptonPage1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage1.ResumeLayout(False)
        Me.KryptonPage1.PerformLayout()
        CType(Me.cmbAutoBackup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.navPrefsLogging, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navPrefsLogging.ResumeLayout(False)
        Me.navPrefsLogging.PerformLayout()
        CType(Me.navLog2Database, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navLog2Database.ResumeLayout(False)
        CType(Me.KryptonPage2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage2.ResumeLayout(False)
        Me.KryptonPage2.PerformLayout()
        CType(Me.picQueryLogTablename, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLog2DatabaseTablename, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.panelLog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelLog.ResumeLayout(False)
        Me.panelLog.PerformLayout()
        CType(Me.cmbDebugLogging, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.panelBackground, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelBackground.ResumeLayout(False)
        Me.panelBackground.PerformLayout()
        CType(Me.cmbBLbuffer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLogDirectory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.navPrefsAdvanced, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navPrefsAdvanced.ResumeLayout(False)
        CType(Me.navAdvanced, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navAdvanced.ResumeLayout(False)
        CType(Me.groupInterface, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupInterface.ResumeLayout(False)
        Me.groupInterface.PerformLayout()
        CType(Me.cmbDefaultMonitorView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbGridlines, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbMainFont, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbGroupState, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageAdvancedRuntime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageAdvancedRuntime.ResumeLayout(False)
        Me.pageAdvancedRuntime.PerformLayout()
        CType(Me.panelMonitor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelMonitor.ResumeLayout(False)
        Me.panelMonitor.PerformLayout()
        CType(Me.pageAdvancedRemoteControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageAdvancedRemoteControl.ResumeLayout(False)
        Me.pageAdvancedRemoteControl.PerformLayout()
        Me.tsRemoteControl.ResumeLayout(False)
        Me.tsRemoteControl.PerformLayout()
        CType(Me.panelValidation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelValidation.ResumeLayout(False)
        Me.panelValidation.PerformLayout()
        CType(Me.groupSyslog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupSyslog.ResumeLayout(False)
        Me.groupSyslog.PerformLayout()
        Me.tsSyslog.ResumeLayout(False)
        Me.tsSyslog.PerformLayout()
        CType(Me.navPrefsLists, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navPrefsLists.ResumeLayout(False)
        CType(Me.navPrefsListsSub, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navPrefsListsSub.ResumeLayout(False)
        CType(Me.navListGroups, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navListGroups.ResumeLayout(False)
        Me.navListGroups.PerformLayout()
        CType(Me.gridVariableGroups, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.navListACR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navListACR.ResumeLayout(False)
        Me.navListACR.PerformLayout()
        CType(Me.gridACR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageListExceptions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageListExceptions.ResumeLayout(False)
        Me.pageListExceptions.PerformLayout()
        CType(Me.gridExceptions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageListCredentials, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageListCredentials.ResumeLayout(False)
        Me.pageListCredentials.PerformLayout()
        CType(Me.gridCredentials, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmCredentials.ResumeLayout(False)
        CType(Me.navPrefsTracking, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navPrefsTracking.ResumeLayout(False)
        Me.navPrefsTracking.PerformLayout()
        CType(Me.panelTrackingGroups, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelTrackingGroups.ResumeLayout(False)
        Me.panelTrackingGroups.PerformLayout()
        CType(Me.cmbTrackingGroups, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.panelTrackingSteps, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelTrackingSteps.ResumeLayout(False)
        Me.panelTrackingSteps.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.gridTrackingGroupSteps, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.panelTrackingFlows, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelTrackingFlows.ResumeLayout(False)
        Me.panelTrackingFlows.PerformLayout()
        CType(Me.cmbTrackingGroupFlows, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.navPrefsPools, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navPrefsPools.ResumeLayout(False)
        Me.navPrefsPools.PerformLayout()
        CType(Me.KryptonPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel2.ResumeLayout(False)
        CType(Me.panelPooling, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelPooling.ResumeLayout(False)
        CType(Me.KryptonNavigator1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonNavigator1.ResumeLayout(False)
        CType(Me.KryptonPage6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage6.ResumeLayout(False)
        Me.cmDiagramPool.ResumeLayout(False)
        CType(Me.KryptonPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel1.ResumeLayout(False)
        Me.tsPooling.ResumeLayout(False)
        Me.tsPooling.PerformLayout()
        CType(Me.KryptonPanel3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel3.ResumeLayout(False)
        Me.KryptonPanel3.PerformLayout()
        CType(Me.navLogViewer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navLogViewer.ResumeLayout(False)
        Me.navLogViewer.PerformLayout()
        CType(Me.navMainLogviewer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navMainLogviewer.ResumeLayout(False)
        CType(Me.pageLogViewer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageLogViewer.ResumeLayout(False)
        CType(Me.navPoolMembers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navPoolMembers.ResumeLayout(False)
        CType(Me.KryptonPage4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.tsLogviewer.ResumeLayout(False)
        Me.tsLogviewer.PerformLayout()
        CType(Me.navDaemons, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navDaemons.ResumeLayout(False)
        Me.cmInstance.ResumeLayout(False)
        CType(Me.pageOther, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.statusMain.ResumeLayout(False)
        Me.statusMain.PerformLayout()
        Me.cmWorkflows.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
