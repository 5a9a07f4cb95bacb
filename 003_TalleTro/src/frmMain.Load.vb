' Starts the manager's main window. With the "-InitConfiguration" argument, the Load handler
' writes any missing per-daemon ini files and ends the process. Otherwise it runs the normal
' startup: it checks for another running copy, validates the license, licenses the diagramming
' library, applies styles and icon themes, builds the workflow list, sets up both diagrams,
' restores saved settings and then builds the docking layout through CreateWorkspace. Most
' settings come from VB's GetSetting store under a "Company_ProductNameShort" application key,
' while access control and inactivity logout come from the machine registry. The Finally block
' starts the timers on every path that does not End the process.
Imports System.Management
Imports MindFusion.Diagramming
Imports System.IO
Imports System.Security
Imports ComponentFactory.Krypton.Toolkit
Imports ComponentFactory.Krypton.Navigator
Imports ComponentFactory.Krypton.Docking
Imports System.Drawing.Drawing2D
Imports System.Threading
Imports System.CodeDom.Compiler
Imports MindFusion.Drawing
Imports System.ServiceProcess
Imports System.Security.Permissions
Imports ComponentOwl.BetterListView

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs once when the form loads; steps are order-dependent, and an exception anywhere in the
    ''' Try skips all remaining setup steps but still reaches the Finally block.
    ''' </summary>
    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            ' Only the first command-line argument is examined; any other value falls through to
            ' the normal startup.
            If My.Application.CommandLineArgs.Count > 0 Then
                Dim ca As String = My.Application.CommandLineArgs(0)

                If ca = "-InitConfiguration" Then

                    ' Initialisation mode shows no UI and finishes with End, so nothing after this
                    ' branch runs.
                    frmSplash.Hide()
                    Me.Visible = False

                    gConfiguration = New clsConfiguration

                    ' One ini file per daemon, numbered from 1. For example, with NumDaemons = 3
                    ' the paths end in ServiceName1.ini, ServiceName2.ini and ServiceName3.ini;
                    ' with 0 the loop does nothing.
                    For i = 1 To gInfo.NumDaemons
                        gInifile = gInfo.StartupDir & "\Config\" & gInfo.ServiceName & i.ToString & ".ini"

                        ' gInifile and dInstance are both assigned for index i before the save
                        ' call for that same index.
                        dInstance = i.ToString


                        ' Existing ini files are left untouched, so rerunning this mode only fills
                        ' gaps.
                        If FileExists(gInifile) = False Then
                            ConfigurationSave(False, True, False, True, False)
                        End If
                    Next

                    End

                End If
            End If

            frmSplash.WindowState = FormWindowState.Normal

            ' The count includes this process, so a value above 1 means another copy with the same
            ' process name is running.
            If Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName).Count > 1 Then
                frmSplash.Hide()
                Dim AccessControlEnabled
                Try
                    ' OpenSubKey returns Nothing when the key is absent, so GetValue throws. The
                    ' empty Catch leaves the value as Nothing. The key is opened read-only, so
                    ' no elevated rights are needed.
                    Using managerKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Manager", False)
                        AccessControlEnabled = managerKey.GetValue("AccessControl")
                    End Using
                Catch ex As Exception

                End Try
                ' The registry value maps to three states: missing gives "", decrypted to
                ' "AccessControlDisabled" or empty gives "0", and anything else gives "1".
                If AccessControlEnabled IsNot Nothing Then
                    AccessControlEnabled = DecryptString128Bit(AccessControlEnabled.ToString, GetMachineID)
                    If AccessControlEnabled.ToString = "AccessControlDisabled" Or AccessControlEnabled.ToString = "" Then
                        AccessControlEnabled = "0"
                    Else
                        AccessControlEnabled = "1"
                    End If
                Else
                    AccessControlEnabled = ""
                End If
                ' Only an enabled access control ("1") skips the prompt; in every other state the
                ' user must confirm running a second copy.
                If AccessControlEnabled.ToString <> "1" Then


                    Dim rsd = MessageBox.Show("Another Manager is already running!" + ControlChars.NewLine + ControlChars.NewLine + "Continue?", gInfo.ProductNameShort & " Startup", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
                    ' Yes does nothing here and startup continues below; No marks the session as
                    ' not to be saved and closes the form.
                    If rsd = DialogResult.Yes Then
                    ElseIf rsd = DialogResult.No Then
                        bNoSave = True
                        Me.Close()
                        ' Exit Sub inside the Try still runs the Finally block, so the timers are
                        ' enabled even on this path.
                        Exit Sub
                    End If
                    frmSplash.Show()
                    frmSplash.Refresh()


                End If


            End If
            ' The machine ID from GetComputerID(True) is stored globally before the license check
            ' that follows.
            GetMachineID = GetComputerID(True)


#Region "Get License"

            Dim oSerial As New DongleCode

            gInfo.MachineInfo = oSerial.MachineInfo
            ' regName, regCompany and regExpiration are tested after CheckLicense has run.
            Dim serialOK = oSerial.CheckLicense
            gInfo.DBO = oSerial.dbUnlocked


            If Not serialOK Then
                ' A failed check ends the program only when all three registration fields are
                ' filled in; with any field empty, startup continues.
                If regName <> "" And regCompany <> "" And regExpiration <> "" Then
                    MessageBox.Show("Your license has expired!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End
                End If
            End If

            ' When both name and company are empty, DBO is forced on, overriding the value just
            ' taken from dbUnlocked.
            If regName = "" And regCompany = "" Then
                gInfo.DBO = True
            End If


            oSerial = Nothing

#End Region

#Region "License MindFusion Diagramming"

            ' The diagramming license is registered before any diagram below is configured.
            Dim serialDiagram = ReadSerial("MindFusionDiagramming")

            MindFusion.Licensing.LicenseManager.AddLicense(serialDiagram)

#End Region


            LoadMoreStyles()
            ' GetSetting reads the per-user VB settings store; "Hazel" is used when no style has
            ' been saved.
            SetMainStyle(GetSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "MainStyle", "Hazel"))

            ' All three icon-theme values must be set before SetIconTheme applies them; "DEFAULT"
            ' is used for any that were never saved.
            gConfiguration.IconThemeTriggers = GetSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "IconThemeTriggers", "DEFAULT")
            gConfiguration.IconThemePlugins = GetSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "IconThemePlugins", "DEFAULT")
            gConfiguration.IconThemeTriggersIcons = GetSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "IconThemeTriggersIcons", "DEFAULT")

            SetIconTheme()

#Region "My View"

            ' The workflow list is built in code and docked to fill its page. The columns are "#",
            ' "Name", an untitled 24-pixel column, "Info" and a hidden "Queue" column.
            myView = New myWorkflowView

            With myView
                .Dock = DockStyle.Fill
                .ShowGroups = True
                .HideSelection = False
                .HideSelectionMode = BetterListViewHideSelectionMode.Always
                .BorderStyle = BorderStyle.None
                .EmptyText = New BetterListViewEmptyText("no workflows configured")
                .ShowDefaultGroupHeader = False
                .ShowEmptyGroups = True
                .SortOnCollectionChange = False


                .GridLines = BetterListViewGridLines.Both
                .AutosizeWorkflowColumn = True

                .HScrollBarDisplayMode = BetterListViewScrollBarDisplayMode.Auto
                .VScrollBarDisplayMode = BetterListViewScrollBarDisplayMode.AutoHideHScrollBar

                .AllowDrag = True
                .AllowDrop = True
                .AutoExpandDelay = 2500
                .HotTracking = BetterListViewHotTracking.AutoColor

                .ItemReorderMode = BetterListViewItemReorderMode.ToNextGroup
                .ItemReorderOptions = BetterListViewItemReorderOptions.CancelIfChanging
                .ItemDropDisplayInternal = BetterListViewDragDropDisplay.HotTracking

                .Font = New Font("Consolas", 9, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
                .FontItems = New Font("Consolas", 9, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
                .FontGroups = New Font("Consolas", 10.25, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point)

                .Columns.Add(New WorkflowViewColumnHeader(WorkflowViewColumnType.Standard, "#", 75))
                .Columns.Add(New WorkflowViewColumnHeader(WorkflowViewColumnType.Standard, "Name", 200))
                .Columns.Add(New WorkflowViewColumnHeader(WorkflowViewColumnType.Standard, "", 24))
                .Columns.Add(New WorkflowViewColumnHeader(WorkflowViewColumnType.Standard, "Info", 100))
                .Columns.Add(New WorkflowViewColumnHeader(WorkflowViewColumnType.Standard, "Queue", 50))

                .Columns(0).AlignHorizontal = TextAlignmentHorizontal.Far
                .Columns(4).Visible = False

            End With

            dockPageWorkflows.Controls.Add(myView)
            myView.BringToFront()

            ' Saved widths are parsed with Integer.Parse, so a non-numeric stored value throws and
            ' the outer Catch skips the rest of the load.
            myView.Columns(0).Width = Integer.Parse(GetSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "MainCol1width", "75"))
            myView.Columns(1).Width = Integer.Parse(GetSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "MainCol2width", "200"))
            myView.Columns(2).Width = Integer.Parse(GetSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "MainCol3width", "24"))
            myView.Columns(3).Width = Integer.Parse(GetSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "MainCol4width", "100"))
            myView.Columns(4).Width = Integer.Parse(GetSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "MainCol5width", "1"))


            ' A Queue width of 1 is the default used when no width was saved, so it acts as a
            ' marker to restore all five default widths. For example, a first run reads
            ' 75/200/24/100/1 and ends with Queue at 50.
            If myView.Columns(4).Width = 1 Then
                myView.Columns(0).Width = 75
                myView.Columns(1).Width = 200
                myView.Columns(2).Width = 24
                myView.Columns(3).Width = 100
                myView.Columns(4).Width = 50
            End If

#End Region

            ' The shape is created under the id "myShape": an outer 100x100 square outline and an
            ' inner outline inset by 1. Shape.FromId looks up this id below, so this construction
            ' must come first.
            Dim tmpShape = New Shape(New ElementTemplate() _
                     {New LineTemplate(0, 0, 100, 0), New LineTemplate(100, 0, 100, 100), New LineTemplate(100, 100, 0, 100), New LineTemplate(0, 100, 0, 0)}, Nothing, _
                     New ElementTemplate() {New LineTemplate(1, 1, 99, 1), New LineTemplate(99, 1, 99, 99), New LineTemplate(99, 99, 1, 99), New LineTemplate(1, 99, 1, 1)}, FillMode.Winding, "myShape")


            dvPools.ToolTipControl.IsBalloon = True
            dvPools.ToolTipControl.ToolTipIcon = ToolTipIcon.Info
            dvPools.ToolTipControl.ToolTipTitle = "Description"
            diaPool.UndoManager.UndoEnabled = True
            ' The pool and workflow diagrams get the same undo, brush, default shape and
            ' balloon-tooltip setup.
            diaPool.ShapeBrush = diaPool.ScriptHelper.CreateSolidBrush(200, 220, 220, 240)

            diaPool.DefaultShape = Shape.FromId("myShape")

            dvWorkflow.ToolTipControl.IsBalloon = True
            dvWorkflow.ToolTipControl.ToolTipIcon = ToolTipIcon.Info
            dvWorkflow.ToolTipControl.ToolTipTitle = "Description"

            diaWorkflow.UndoManager.UndoEnabled = True
            diaWorkflow.ShapeBrush = diaWorkflow.ScriptHelper.CreateSolidBrush(200, 220, 220, 240)

            diaWorkflow.DefaultShape = Shape.FromId("myShape")


            ' The property grid is bound to selectedProps but stays hidden at startup.
            PropertyGridCommand.SelectedObject = selectedProps
            PropertyGridCommand.Visible = False

            UpdateEditMenu()

            ' The stored string is converted implicitly to Boolean, so "False"/"True" are expected
            ' here.
            mnuWorkflowsHide.Checked = GetSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "HideDisabledWorkflows", "False")

            ' The status label is set to a fixed local admin account shown in green, and the
            ' toolbar takes the same colour.
            lblStatusAccount.Text = "admin@localhost (admin)"
            lblStatusAccount.ToolTipText = "Administrator"
            lblStatusAccount.BackColor = Color.Green
            tsMainRW.BackColor = lblStatusAccount.BackColor
            CheckUpdateConfiguration("0", "", False)


            UpdateRemoteServerList()

            gActiveAccount = Nothing

            tsLogViewSize.Text = GetSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "LogviewSize", "10")
            ' The log view size is stored in kilobytes, e.g. the default "10" gives 10 * 1024 =
            ' 10240 for gReadLogsize.
            gReadLogsize = Integer.Parse(tsLogViewSize.Text) * 1024

            Try
                If GetSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "FindHistory", "") <> "" Then
                    ' The history is split on every MASTER_SEP_A with text comparison; empty
                    ' entries are skipped, and any error is swallowed so bad history cannot stop
                    ' startup.
                    For Each oElem As String In Split(GetSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "FindHistory", ""), MASTER_SEP_A, -1, CompareMethod.Text)
                        If oElem <> "" Then tsLogFind.Items.Add(oElem)
                    Next
                End If
            Catch ex As Exception

            End Try

            ' "1" converts implicitly to True, so the daemon status bar is shown by default and
            ' follows the menu check.
            mnuViewDaemonStatus.Checked = GetSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "ShowDaemonStatus", "1")
            statusDaemons.Visible = mnuViewDaemonStatus.Checked

            ' The saved view type is applied only when it is non-empty; otherwise the control
            ' keeps its current text.
            If GetSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "LogViewType", "HTML Log") <> "" Then
                tsViewType.Text = GetSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "LogViewType", "HTML Log")

            End If

            Initialize()

            Me.WindowState = FormWindowState.Maximized
            ' The splitter position is applied only when the saved value is positive; the default
            ' is 550.
            If Integer.Parse(GetSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "SplitterMain", "550")) > 0 Then
                kSplitMain.SplitterDistance = Integer.Parse(GetSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "SplitterMain", "550"))
            End If

            CreateWorkspace(False)
        Catch ex As Exception
            ' Errors from any step are shown under "MainLoad", and the form still opens with
            ' whatever was set up before the failure.
            MessageBox.Show(ex.Message, "MainLoad", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Status and log refresh timers start whatever happened in the Try, including after
            ' the user chose not to continue.
            tmrStatusRefresh.Enabled = True
            tmrLogRefresh.Enabled = True

            Dim oInactivity As Object = Nothing
            Try
                Using managerKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Manager", False)
                    oInactivity = managerKey.GetValue("InactivityLogout")
                End Using

            Catch ex As Exception

            Finally
                ' Only a present, non-empty registry value replaces INACTIVITY_LOGOUT; otherwise
                ' its existing value is kept.
                If Not oInactivity Is Nothing AndAlso oInactivity.ToString <> "" Then
                    INACTIVITY_LOGOUT = Integer.Parse(oInactivity.ToString)
                End If
            End Try

            ' The auto-logout timer runs only for a positive timeout, so 0 or a negative value
            ' disables it.
            If INACTIVITY_LOGOUT > 0 Then
                tmrAutoLogout.Enabled = True
            End If

        End Try
    End Sub
    ''' <summary>
    ''' Builds the docking layout. With False it registers both workspaces, the floating form and
    ''' four dockspace pages, then loads the layout. With True it registers nothing and only reloads
    ''' Docking.default.
    ''' </summary>
    Private Sub CreateWorkspace(ByVal bDefault As Boolean)
        Try

            If Not DirectoryExists(gInfo.StartupDir & "\Workspace") Then
                ' The Workspace folder is created up front so per-user layout files have a place
                ' to live.
                IO.Directory.CreateDirectory(gInfo.StartupDir & "\Workspace")
            End If

            If bDefault = False Then
                navWorkflowList.Dock = DockStyle.Fill
                dockPageDiagram.Dock = DockStyle.Fill

                Dim ws1W = Me.myDockingManager1.ManageWorkspace("Workspace1", myDockableWorkspace1)
                Me.myDockingManager1.ManageControl("MainLeft", dockLeft, ws1W)

                Dim ws2w = Me.myDockingManager1.ManageWorkspace("Workspace2", myDockableWorkspace2)
                Me.myDockingManager1.ManageControl("MainRight", Me.dockMain, ws2w)

                Me.myDockingManager1.ManageFloating("Form", Me)

                ' Clearing AllowConfigSave leaves these four pages out of saved layouts, and
                ' clearing the overflow flag keeps them out of the Outlook-mode overflow bar.
                dockPageWorkflowInfo.ClearFlags(KryptonPageFlags.AllowConfigSave)
                dockPageWorkflowInfo.ClearFlags(KryptonPageFlags.PageInOverflowBarForOutlookMode)

                dockPageProperties.ClearFlags(KryptonPageFlags.AllowConfigSave)
                dockPageProperties.ClearFlags(KryptonPageFlags.PageInOverflowBarForOutlookMode)

                dockPageLibrary.ClearFlags(KryptonPageFlags.AllowConfigSave)
                dockPageLibrary.ClearFlags(KryptonPageFlags.PageInOverflowBarForOutlookMode)


                dockPageNavigator.ClearFlags(KryptonPageFlags.AllowConfigSave)
                dockPageNavigator.ClearFlags(KryptonPageFlags.PageInOverflowBarForOutlookMode)

                ' Each page is docked to its own edge of "MainRight": info at the top, properties
                ' at the bottom, library on the left and navigator on the right.
                myDockingManager1.AddDockspace("MainRight", ComponentFactory.Krypton.Docking.DockingEdge.Top, New KryptonPage() {dockPageWorkflowInfo})
                myDockingManager1.AddDockspace("MainRight", ComponentFactory.Krypton.Docking.DockingEdge.Bottom, New KryptonPage() {dockPageProperties})
                myDockingManager1.AddDockspace("MainRight", ComponentFactory.Krypton.Docking.DockingEdge.Left, New KryptonPage() {dockPageLibrary})
                myDockingManager1.AddDockspace("MainRight", ComponentFactory.Krypton.Docking.DockingEdge.Right, New KryptonPage() {dockPageNavigator})

                ' A layout saved for the current Windows user (USERNAME.config) takes priority
                ' over Docking.default; with neither file present, the layout just built is kept.
                If FileExists(gInfo.StartupDir & "\Workspace\" & Environment.GetEnvironmentVariable("USERNAME") & ".config") Then
                    myDockingManager1.LoadConfigFromFile(gInfo.StartupDir & "\Workspace\" & Environment.GetEnvironmentVariable("USERNAME") & ".config")
                ElseIf FileExists(gInfo.StartupDir & "\Docking.default") Then
                    myDockingManager1.LoadConfigFromFile(gInfo.StartupDir & "\Docking.default")
                End If

            Else
                If FileExists(gInfo.StartupDir & "\Docking.default") Then
                    myDockingManager1.LoadConfigFromFile(gInfo.StartupDir & "\Docking.default")
                End If
            End If
        Catch ex As Exception
            ' Layout errors are shown as a warning and do not stop the form from loading.
            MessageBox.Show(ex.Message, "Create Workspace", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub



End Class
