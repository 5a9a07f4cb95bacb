Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class admin_aspx
    Inherits Global.Admin

    <DebuggerNonUserCode>
    Private Function __BuildControlchkMonitor() As CheckBox
        Dim result As CheckBox
        Dim ctrl As New CheckBox()
        chkMonitor = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Lookup(26541)
        ctrl.Text = StringTable.Lookup(26562)
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlchkRealtimeLogging() As CheckBox
        Dim result As CheckBox
        Dim ctrl As New CheckBox()
        chkRealtimeLogging = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Lookup(26587)
        ctrl.Text = StringTable.Lookup(26624)
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlchkAllowProcesMonitor() As CheckBox
        Dim result As CheckBox
        Dim ctrl As New CheckBox()
        chkAllowProcesMonitor = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Lookup(26649)
        ctrl.Text = StringTable.Lookup(26692)
        ctrl.Visible = True
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlchkAllowFileManager() As CheckBox
        Dim result As CheckBox
        Dim ctrl As New CheckBox()
        chkAllowFileManager = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Lookup(26733)
        ctrl.Text = StringTable.Lookup(26772)
        ctrl.Visible = True
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlchkAllowLinks() As CheckBox
        Dim result As CheckBox
        Dim ctrl As New CheckBox()
        chkAllowLinks = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Lookup(26807)
        ctrl.Text = StringTable.Lookup(26834)
        ctrl.Visible = True
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlchkAllowVault() As CheckBox
        Dim result As CheckBox
        Dim ctrl As New CheckBox()
        chkAllowVault = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Lookup(26855)
        ctrl.Text = StringTable.Lookup(26882)
        ctrl.Visible = True
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlchkAllowPaymentAnalyze() As CheckBox
        Dim result As CheckBox
        Dim ctrl As New CheckBox()
        chkAllowPaymentAnalyze = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Lookup(26903)
        ctrl.Text = StringTable.Lookup(26948)
        ctrl.Visible = False
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlchkAllowCompost() As CheckBox
        Dim result As CheckBox
        Dim ctrl As New CheckBox()
        chkAllowCompost = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Lookup(26987)
        ctrl.Text = StringTable.Lookup(27018)
        ctrl.Visible = False
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlpanelPrivileges() As Panel
        Dim result As Panel
        Dim ctrl As New Panel()
        panelPrivileges = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Lookup(27043)
        ctrl.Enabled = False
        Dim allowChangePassword, allowFileManager, allowLinks, allowVault, allowPaymentAnalyze, allowCompost, allowTracking, allowSearch, allowServices, allowControlServices, jobTickets, monitor, realtimeLogging, allowProcesMonitor As CheckBox
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(27501, 300, True))
        allowChangePassword = __BuildControlchkAllowChangePassword()
        parser.AddParsedSubObject(allowChangePassword)
        parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(27074)))
        allowTracking = __BuildControlchkAllowTracking()
        parser.AddParsedSubObject(allowTracking)
        parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(27428)))
        allowSearch = __BuildControlchkAllowSearch()
        parser.AddParsedSubObject(allowSearch)
        parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(27428)))
        allowServices = __BuildControlchkAllowServices()
        parser.AddParsedSubObject(allowServices)
        parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(27428)))
        allowControlServices = __BuildControlchkAllowControlServices()
        parser.AddParsedSubObject(allowControlServices)
        parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(27428)))
        jobTickets = __BuildControlchkJobTickets()
        parser.AddParsedSubObject(jobTickets)
        parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(27428)))
        monitor = __BuildControlchkMonitor()
        parser.AddParsedSubObject(monitor)
        parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(27428)))
        realtimeLogging = __BuildControlchkRealtimeLogging()
        parser.AddParsedSubObject(realtimeLogging)
        parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(27428)))
        allowProcesMonitor = __BuildControlchkAllowProcesMonitor()
        parser.AddParsedSubObject(allowProcesMonitor)
        parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(27428)))
        allowFileManager = __BuildControlchkAllowFileManager()
        parser.AddParsedSubObject(allowFileManager)
        parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(27428)))
        allowLinks = __BuildControlchkAllowLinks()
        parser.AddParsedSubObject(allowLinks)
        parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(27428)))
        allowVault = __BuildControlchkAllowVault()
        parser.AddParsedSubObject(allowVault)
        parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(27428)))
        allowPaymentAnalyze = __BuildControlchkAllowPaymentAnalyze()
        parser.AddParsedSubObject(allowPaymentAnalyze)
        parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(27428)))
        allowCompost = __BuildControlchkAllowCompost()
        parser.AddParsedSubObject(allowCompost)
        parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(23853)))
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControllistDaemons() As ListBox
        Dim result As ListBox
        Dim ctrl As New ListBox()
        listDaemons = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Lookup(27770)
        ctrl.AutoPostBack = True
        ctrl.Width = New Unit(125.0R, UnitType.Pixel)
        ctrl.Height = New Unit(450.0R, UnitType.Pixel)
        ctrl.SelectionMode = ListSelectionMode.Multiple
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlcmdClearDaemons() As Button
        Dim result As Button
        Dim ctrl As New Button()
        cmdClearDaemons = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = StringTable.Lookup(20059)
        ctrl.ID = StringTable.Lookup(27793)
        ctrl.Text = StringTable.Lookup(27824)
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlpanelDaemons() As Panel
        Dim result As Panel
        Dim ctrl As New Panel()
        panelDaemons = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Lookup(27835)
        Dim daemonList As ListBox
        Dim clearButton As Button
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(21921)))
        daemonList = __BuildControllistDaemons()
        parser.AddParsedSubObject(daemonList)
        parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(27860)))
        clearButton = __BuildControlcmdClearDaemons()
        parser.AddParsedSubObject(clearButton)
        parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(23853)))
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControllistServers() As ListBox
        Dim result As ListBox
        Dim ctrl As New ListBox()
        listServers = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Lookup(28038)
        ctrl.AutoPostBack = True
        ctrl.Width = New Unit(160.0R, UnitType.Pixel)
        ctrl.Height = New Unit(450.0R, UnitType.Pixel)
        ctrl.SelectionMode = ListSelectionMode.Single
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlcmdServersAdd() As Button
        Dim result As Button
        Dim ctrl As New Button()
        cmdServersAdd = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = StringTable.Lookup(20059)
        ctrl.ID = StringTable.Lookup(25771)
        ctrl.Text = StringTable.Lookup(2877)
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlcmdServersRemove() As Button
        Dim result As Button
        Dim ctrl As New Button()
        cmdServersRemove = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = StringTable.Lookup(20059)
        ctrl.ID = StringTable.Lookup(26006)
        ctrl.Text = StringTable.Lookup(28061)
        ctrl.Enabled = False
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlpanelServers() As Panel
        Dim result As Panel
        Dim ctrl As New Panel()
        panelServers = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Lookup(28074)
        Dim serverList As ListBox
        Dim addButton, removeButton As Button
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(21921)))
        serverList = __BuildControllistServers()
        parser.AddParsedSubObject(serverList)
        parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(27860)))
        addButton = __BuildControlcmdServersAdd()
        parser.AddParsedSubObject(addButton)
        parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(28099)))
        removeButton = __BuildControlcmdServersRemove()
        parser.AddParsedSubObject(removeButton)
        parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(23853)))
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControltabAccountProperties() As Global.ComponentArt.Web.UI.PageView
        Dim result As Global.ComponentArt.Web.UI.PageView
        Dim ctrl As New Global.ComponentArt.Web.UI.PageView()
        tabAccountProperties = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Lookup(28112)
        Dim daemonsLabel, label1 As Label
        Dim secGroupList As ListBox
        Dim privilegesPanel, daemonsPanel, serversPanel As Panel
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(27801, 617, True))
        daemonsLabel = __BuildControllblDaemons()
        parser.AddParsedSubObject(daemonsLabel)
        parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(28153)))
        label1 = __BuildControlLabel1()
        parser.AddParsedSubObject(label1)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(28418, 465, True))
        secGroupList = __BuildControllistSecGroups()
        parser.AddParsedSubObject(secGroupList)
        parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(28435)))
        privilegesPanel = __BuildControlpanelPrivileges()
        parser.AddParsedSubObject(privilegesPanel)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(28883, 280, True))
        daemonsPanel = __BuildControlpanelDaemons()
        parser.AddParsedSubObject(daemonsPanel)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(29163, 280, True))
        serversPanel = __BuildControlpanelServers()
        parser.AddParsedSubObject(serversPanel)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(29443, 1820, True))
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControllistFlowGroups() As ListBox
        Dim result As ListBox
        Dim ctrl As New ListBox()
        listFlowGroups = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Lookup(28929)
        ctrl.AutoPostBack = True
        ctrl.Width = New Unit(225.0R, UnitType.Pixel)
        ctrl.Height = New Unit(450.0R, UnitType.Pixel)
        ctrl.SelectionMode = ListSelectionMode.Multiple
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlcmdClearFlowGroups() As Button
        Dim result As Button
        Dim ctrl As New Button()
        cmdClearFlowGroups = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = StringTable.Lookup(20059)
        ctrl.ID = StringTable.Lookup(28958)
        ctrl.Text = StringTable.Lookup(27824)
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControltabTracking() As Global.ComponentArt.Web.UI.PageView
        Dim result As Global.ComponentArt.Web.UI.PageView
        Dim ctrl As New Global.ComponentArt.Web.UI.PageView()
        tabTracking = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Lookup(28995)
        Dim flowGroupList As ListBox
        Dim clearButton As Button
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(31263, 793, True))
        flowGroupList = __BuildControllistFlowGroups()
        parser.AddParsedSubObject(flowGroupList)
        parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(29018)))
        clearButton = __BuildControlcmdClearFlowGroups()
        parser.AddParsedSubObject(clearButton)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(32056, 354, True))
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControllistTickets() As ListBox
        Dim result As ListBox
        Dim ctrl As New ListBox()
        listTickets = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Lookup(29188)
        ctrl.AutoPostBack = True
        ctrl.Width = New Unit(500.0R, UnitType.Pixel)
        ctrl.Height = New Unit(450.0R, UnitType.Pixel)
        ctrl.SelectionMode = ListSelectionMode.Multiple
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlcmdClearTickets() As Button
        Dim result As Button
        Dim ctrl As New Button()
        cmdClearTickets = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = StringTable.Lookup(20059)
        ctrl.ID = StringTable.Lookup(29211)
        ctrl.Text = StringTable.Lookup(27824)
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControltabTickets() As Global.ComponentArt.Web.UI.PageView
        Dim result As Global.ComponentArt.Web.UI.PageView
        Dim ctrl As New Global.ComponentArt.Web.UI.PageView()
        tabTickets = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Lookup(29242)
        Dim ticketList As ListBox
        Dim clearButton As Button
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(32410, 929, True))
        ticketList = __BuildControllistTickets()
        parser.AddParsedSubObject(ticketList)
        parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(29018)))
        clearButton = __BuildControlcmdClearTickets()
        parser.AddParsedSubObject(clearButton)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(33339, 354, True))
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControltxtMonitorServers() As TextBox
        Dim result As TextBox
        Dim ctrl As New TextBox()
        txtMonitorServers = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Lookup(29263)
        ctrl.TextMode = TextBoxMode.MultiLine
        ctrl.Rows = 25
        ctrl.Wrap = False
        ctrl.Width = New Unit(350.0R, UnitType.Pixel)
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlchkMonitorShowServer() As CheckBox
        Dim result As CheckBox
        Dim ctrl As New CheckBox()
        chkMonitorShowServer = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Lookup(29298)
        ctrl.Checked = True
        ctrl.Text = StringTable.Lookup(29339)
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlchkMonitorShowDescription() As CheckBox
        Dim result As CheckBox
        Dim ctrl As New CheckBox()
        chkMonitorShowDescription = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Lookup(29366)
        ctrl.Checked = True
        ctrl.Text = StringTable.Lookup(29417)
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlchkMonitorShowWorkflow() As CheckBox
        Dim result As CheckBox
        Dim ctrl As New CheckBox()
        chkMonitorShowWorkflow = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Lookup(29450)
        ctrl.Checked = True
        ctrl.Text = StringTable.Lookup(29495)
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlchkMonitorShowWorkflowID() As CheckBox
        Dim result As CheckBox
        Dim ctrl As New CheckBox()
        chkMonitorShowWorkflowID = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Lookup(29522)
        ctrl.Checked = True
        ctrl.Text = StringTable.Lookup(29571)
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlpanelMonitor() As Panel
        Dim result As Panel
        Dim ctrl As New Panel()
        panelMonitor = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Lookup(29604)
        ctrl.Enabled = False
        Dim showServer, showDescription, showWorkflow, showWorkflowID As CheckBox
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(21921)))
        showServer = __BuildControlchkMonitorShowServer()
        parser.AddParsedSubObject(showServer)
        parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(27860)))
        showDescription = __BuildControlchkMonitorShowDescription()
        parser.AddParsedSubObject(showDescription)
        parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(27860)))
        showWorkflow = __BuildControlchkMonitorShowWorkflow()
        parser.AddParsedSubObject(showWorkflow)
        parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(27860)))
        showWorkflowID = __BuildControlchkMonitorShowWorkflowID()
        parser.AddParsedSubObject(showWorkflowID)
        parser.AddParsedSubObject(New LiteralControl(StringTable.Lookup(23853)))
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControltabMonitor() As Global.ComponentArt.Web.UI.PageView
        Dim result As Global.ComponentArt.Web.UI.PageView
        Dim ctrl As New Global.ComponentArt.Web.UI.PageView()
        tabMonitor = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Lookup(29629)
        Dim serversText As TextBox
        Dim monitorPanel As Panel
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(33693, 953, True))
        serversText = __BuildControltxtMonitorServers()
        parser.AddParsedSubObject(serversText)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(34646, 300, True))
        monitorPanel = __BuildControlpanelMonitor()
        parser.AddParsedSubObject(monitorPanel)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(34946, 986, True))
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControllistProcesMonitorServers() As ListBox
        Dim result As ListBox
        Dim ctrl As New ListBox()
        listProcesMonitorServers = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Lookup(29650)
        ctrl.AutoPostBack = True
        ctrl.Width = New Unit(400.0R, UnitType.Pixel)
        ctrl.Height = New Unit(450.0R, UnitType.Pixel)
        ctrl.SelectionMode = ListSelectionMode.Multiple
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlcmdClearProcesMonitorServers() As Button
        Dim result As Button
        Dim ctrl As New Button()
        cmdClearProcesMonitorServers = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = StringTable.Lookup(20059)
        ctrl.ID = StringTable.Lookup(29699)
        ctrl.Text = StringTable.Lookup(27824)
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlchkUserUseGlobalLayout() As CheckBox
        Dim result As CheckBox
        Dim ctrl As New CheckBox()
        chkUserUseGlobalLayout = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Lookup(29756)
        ctrl.Text = StringTable.Lookup(29801)
        ctrl.AutoPostBack = True
        ctrl.Checked = True
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlcmbUserIconSize() As DropDownList
        Dim result As DropDownList
        Dim ctrl As New DropDownList()
        cmbUserIconSize = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Lookup(29836)
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControltxtUserNumIcons() As TextBox
        Dim result As TextBox
        Dim ctrl As New TextBox()
        txtUserNumIcons = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Lookup(29867)
        ctrl.Width = New Unit(50.0R, UnitType.Pixel)
        ctrl.Text = StringTable.Lookup(29898)
        result = ctrl
        Return result
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlchkUserGroupByCategory() As CheckBox
        Dim result As CheckBox
        Dim ctrl As New CheckBox()
        chkUserGroupByCategory = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = StringTable.Lookup(29901)
        ctrl.Text = StringTable.Lookup(29946)
        result = ctrl
        Return result
    End Function
End Class
End Namespace
