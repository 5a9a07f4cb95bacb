' Holds the shared state of the manager front end as module-level fields and runs its start-up
' sequence. Initialize calls SetVersion first, which adapts menus to flags in gInfo and builds
' gConfiguration.DaemonList. It then fills the placeholder list, prepares the workflow info lexer,
' copies palette colours into gConfigManager, prunes the Logging.tmp folder and hands over to
' CommonInit, PreReload and InitDaemonPages in that order. The colour fields are read from labels
' on frmLib, so that form's designer supplies the palette the rest of the program uses.
#Region "Imports"

Imports MindFusion.Diagramming
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Globalization
Imports Microsoft.Win32

Imports MindFusion.Licensing
Imports System.Threading

#End Region

Partial Module modManagerCommon

#Region "Declarations"

    ''' <summary>
    ''' Substring test whose case handling is picked by comp, for example
    ''' StringComparison.OrdinalIgnoreCase matches "Log" inside "WORKFLOW.LOG". An empty toCheck
    ''' always gives True because IndexOf returns 0 for it, and a Nothing source throws.
    ''' </summary>
    Public Function Contains(ByVal source As String, ByVal toCheck As String, ByVal comp As StringComparison) As Boolean
        Return source.IndexOf(toCheck, comp) >= 0
    End Function

    Public Const boxAlpha = 200
    Public Const MAINNAME As String = "Manager"

#End Region

#Region "Variable Declarations"

    Friend MainArrowShape As Shape = ArrowHeads.Triangle
    Friend MainArrowColor As Color = Color.Gray
    Friend gDragWorkflowOk As Boolean = False

    ''' <summary>
    ''' These colours are taken from frmLib's labels when the module is first used, so changing a
    ''' label's colours in the designer changes every state colour copied from them.
    ''' </summary>
    Friend colorEnabled As Color = frmLib.lblEnabled.BackColor
    Friend colorEnabledText As Color = frmLib.lblEnabled.ForeColor
    Friend colorEnabledAlternate As Color = frmLib.lblEnabledAlternate.BackColor
    Friend colorEnabledAlternateText As Color = frmLib.lblEnabledAlternate.ForeColor
    Friend colorDisabled As Color = frmLib.lblDisabled.BackColor
    Friend colorDisabledText As Color = frmLib.lblDisabled.ForeColor
    Friend colorDisabledLight As Color = frmLib.lblDisabledLight.BackColor
    Friend colorDisabledLightText As Color = frmLib.lblDisabledLight.ForeColor
    Friend colorStandby As Color = frmLib.lblStandby.BackColor
    Friend colorStandbyText As Color = frmLib.lblStandby.ForeColor
    Friend colorStandbyLight As Color = frmLib.lblStandbyLight.BackColor
    Friend colorStandbyLightText As Color = frmLib.lblStandbyLight.ForeColor
    Friend colorWarning As Color = frmLib.lblWarning.BackColor
    Friend colorWarningText As Color = frmLib.lblWarning.ForeColor
    Friend colorWarningLight As Color = frmLib.lblWarningLight.BackColor
    Friend colorWarningLightText As Color = frmLib.lblWarningLight.ForeColor
    Friend colorBusy As Color = Color.DarkViolet

    ''' <summary>
    ''' Created as soon as the module is first touched, so one document instance exists before
    ''' Initialize runs.
    ''' </summary>
    Public gDocument As New myDocument

    Private myAssembly As Reflection.Assembly = Reflection.Assembly.GetExecutingAssembly()

    Friend gBootup As Boolean = True
    Friend gStartup As Boolean = False
    Public gConnectMessage As String = "Destination icon already has incoming links!" & vbCrLf & vbCrLf & "Are you sure you want to connect?"

    Friend gCategories As New Collection
    Friend gPlugins As New Collection

    Friend gShowIdent As Boolean = False

    Friend gData As String 'Script and paste data
    Friend garrData() As String  'Script and paste data

    ''' <summary>
    ''' VB sizes arrays by upper bound, so SetVarOptions and SetVarSCRIPT each have nine slots,
    ''' indexes 0 to 8.
    ''' </summary>
    Friend SetVarOptions(8) As String
    Friend SetVarOptionsTHEN As String
    Friend SetVarOptionsELSE As String
    Friend SetVarOptionsSCRIPT As String
    Friend SetVarOptionsSCRIPTelse As String
    Friend SetVarSCRIPT(8) As String
    Friend gUserInput As String = ""
    Friend gFindLastStart As Integer = 0
    Friend gAutoLog As Boolean = False
    Friend gLogQueries As Boolean = False
    Friend gSchemaFolder As String = ""
    Friend roMode As Boolean 'Make document readonly
    Friend gRecentList As New Collection
    Friend bForceLogUpdate As Boolean = False
    Friend gCommandListInit As Boolean = False
    Friend colRemoveGroups As New Collection

    Friend bIgnoreValidation As Boolean = False
    Friend gAutoBackup As Boolean
    Friend gConfigManager As New clsConfigManager
    Friend gNoScript As Boolean = False

    Friend gAllowAddVar As Boolean = True
    Friend gAllowAddSharedVar As Boolean = True

    Friend gLogfile As String
    Friend gReadLogsize As Long
    Friend GlobalVarList() As String
    Friend lTest
    Friend gCommandName As String
    Friend gLastLogHash As Integer
    Friend gLastLogSize As Long
    Friend gSelectLog As String
    Friend gLastSupervisorStatus As Integer = 0
    Friend gLastRemoteControlStatus As Integer = -1
    Friend gLastSyslogStatus As Integer = -1


    ''' <summary>
    ''' Captured when the module is first initialised, not when the process starts, so it can be
    ''' slightly later than the real launch.
    ''' </summary>
    Friend gStartTime As Date = Now

    Friend gRemoteConnected As Boolean = False
    Friend gRemoteIsLocal As Boolean = False


    ''' <summary>
    ''' The invariant culture's calendar is Gregorian and does not follow the user's regional
    ''' settings.
    ''' </summary>
    Private cal As Calendar = CultureInfo.InvariantCulture.Calendar

#End Region

#Region "Initialization"

    Friend Sub SetVersion()

        ' With no update path configured, the web update menu entry is hidden.
        If gInfo.WebUpdatePath = "" Then
            frmMain.mnuHelpWebUpdate.Visible = False
        End If

        ' The database menus, toolbar buttons and pairing controls are disabled only when DBO is
        ' off and regName is not empty. With an empty regName they keep their designer state.
        If Not gInfo.DBO Then
            If regName <> "" Then
                frmMain.mnuOptionsManageDatabases.Enabled = False
                frmMain.mnuOptionsQueryDatabase.Enabled = False
                frmMain.tsWorkflowPresetDatabases.Enabled = False
                frmMain.tsWorkflowQueryDatabase.Enabled = False
                frmMain.chkEnablePairing.Enabled = False
                frmMain.cmdConfigurePairing.Visible = False
                frmMain.navLog2Database.Enabled = False
                frmMain.chkLog2Database.Enabled = False
            End If
        End If

        ' One "1" per daemon, so NumDaemons = 3 gives "111". This default stays unless the
        ' registry value below is found.
        gConfiguration.DaemonList = ""
        For i As Integer = 1 To gInfo.NumDaemons
            gConfiguration.DaemonList += "1"
        Next

        frmMain.mnuOptionsLockDaemons.Visible = True

        Dim tmp
        tmp = Nothing
        ' If the key is missing, OpenSubKey returns Nothing and GetValue throws. The empty Catch then
        ' leaves tmp as Nothing, so the default list is kept.
        Try
            tmp = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\" & "WebDaemon", False).GetValue("LogInfo")
        Catch ex As Exception
        End Try

        If tmp IsNot Nothing Then
            ' The stored value is decrypted with a key made of "LogInfo" joined to the machine ID.
            ' A value written on another machine therefore is not decoded with the same key.
            gConfiguration.DaemonList = psDecrypt(tmp.ToString, "LogInfo" & GetMachineID)
        End If

    End Sub

    ''' <summary>
    ''' Initializes the main interface.
    ''' </summary>
    Friend Sub Initialize()

        Try

            ' SetVersion must come first so DaemonList and the menu states are settled before the
            ' rest of start-up reads them.
            SetVersion()

            ' Rebuilt on every call, replacing any earlier list of angle-bracket placeholder
            ' names.
            GlobalVarList =
                       New String() {
                           "<ComputerName>", "<Cr>", "<CrLf>", "<CurrentFileNumber>",
                           "<DaemonInstance>", "<DaemonDescription>", "<DatabaseErrors>",
                           "<date_m>", "<date_mm>", "<DayOfWeek>", "<DayOfYear>", "<dd-mm-yyyy>",
                           "<dd-mmm-yyyy>", "<dd>", "<ddmmyyyy>", "<ErrorCommandID>", "<ErrorCounter>",
                           "<ErrorMessage>", "<FileCreationDate>", "<FileLastAccessed>",
                           "<FileLastWritten>", "<Filename>", "<FilenameExt>", "<FilenameNoExt>",
                           "<FileOwner>", "<FileSize>", "<FileTimestamp>", "<ForEachMaxStep>",
                           "<ForEachStepNo>", "<ForEachValue>", "<ForNextValue>", "<hh:mm:ss>",
                           "<hh>", "<hhmmss>", "<Lf>", "<mm>", "<mmm>", "<ms>", "<Yesterday>", "<Tomorrow>",
                           "<ParentHotfolder>",
                           "<ParentWorkflow>", "<ParentWorkflowLog>", "<ProcessedFilesCounter>",
                           "<ProcessedFilesWorkflow>", "<Quarter>", "<RootWorkflow>", "<S3key>",
                           "<GlacierArchiveID>", "<GlacierArchiveName>", "<FtpDirectory>",
                           "<FtpFileName>", "<FtpQuickDownload>", "<FtpSubDir>", "<ScanDir>",
                           "<ScanPath>",
                           "<ScanPathFilename>", "<ss>", "<SubDir>", "<TAB>", "<TotalFileNumber>",
                           "<weeknum>", "<WorkflowDescription>", "<WorkflowErrorCounter>",
                           "<WorkflowHotfolder>", "<WorkflowLog>", "<WorkflowName>",
                           "<WorkflowValue>", "<yy>", "<yymmdd>", "<yyyy-mm-dd>", "<yyyy-mmm-dd>",
                           "<yyyy-mm-dd hh:mm:ss.ms>", "<dd-mm-yyyy hh:mm:ss>", "<yyyy>",
                           "<yyyymmdd>", "<LastAffectedRecordsCount>"
                       }


            CreateWorkflowinfoLexer()

            ' The language file is optional. It is loaded into rtWorkflowInfo only when present
            ' next to the executable, and a missing file is not an error.
            If FileExists(Application.StartupPath & "\Lexer.Internal.xml") Then
                frmMain.rtWorkflowInfo.Document.LoadLanguageFromXml(
                    Application.StartupPath & "\Lexer.Internal.xml", 0)
            End If

            ' gConfigManager receives its default workflow, group, subgroup and separator colours
            ' from the palette fields and from sample controls on frmMain.
            gConfigManager.WorkflowColorEnabled = colorEnabled
            gConfigManager.WorkflowColorEnabledText = colorEnabledText

            gConfigManager.WorkflowColorDisabled = colorDisabled
            gConfigManager.WorkflowColorDisabledText = colorDisabledText

            gConfigManager.WorkflowColorStandby = colorStandby
            gConfigManager.WorkflowColorStandbyText = colorStandbyText

            gConfigManager.defaultColorGroup = frmMain.colGroup.BackColor
            gConfigManager.defaultColorGroupText = frmMain.colGroup.ForeColor
            gConfigManager.defaultColorSubgroup = frmMain.colSubgroup.BackColor
            gConfigManager.defaultColorSubgroupText = frmMain.colSubgroup.ForeColor
            gConfigManager.defaultColorSeparator = frmMain.colSeparator.BackColor
            gConfigManager.defaultColorSeparatorText = frmMain.colSeparator.ForeColor

            isDaemon = False

            ' The folder comes from the executing assembly's location, and Logging.tmp is created
            ' beneath it when absent so the cleanup loop below has a folder to scan.
            gInfo.StartupDir = IO.Path.GetDirectoryName(myAssembly.Location.ToString)

            If Not DirectoryExists(gInfo.StartupDir & "\" & "Logging.tmp") Then
                System.IO.Directory.CreateDirectory(gInfo.StartupDir & "\" & "Logging.tmp")
            End If

            'Remove all older then 1 day
            Dim myFile As String

            ' A file is deleted once its creation time is more than 24 hours ago. For example, a
            ' file created at 09:00 yesterday goes after 09:00 today, even if it was written to
            ' since. A file that can't be deleted because it is still in use is left for a later
            ' run.
            For Each myFile In System.IO.Directory.GetFiles(gInfo.StartupDir & "\" & "Logging.tmp")
                If New System.IO.FileInfo(myFile).CreationTime.AddDays(1) < Date.Now Then
                    Try
                        System.IO.File.Delete(myFile)
                    Catch exDelete As System.IO.IOException
                    End Try
                End If
            Next

            ' CommonInit runs only after StartupDir is set and the temporary folder exists.
            CommonInit()

            frmMain.Text = "TalleTro v" & Application.ProductVersion

            ' Both tags can be appended, giving a title like "TalleTro vX [BETA] [TRIAL]".
            If gInfo.isBeta Then frmMain.Text &= " [BETA]"
            If gInfo.isTrial Then frmMain.Text &= " [TRIAL]"

            ' The log filter starts at "All" on every start.
            frmMain.tsLogFilter.Text = "All"

            LoadRecentList()

            ' The tracking page is removed from the preferences navigator when DBO is off, so it
            ' is never shown for that session.
            If Not gInfo.DBO Then
                frmMain.navPrefsMain.Pages.Remove(frmMain.navPrefsTracking)
            End If

            ' PreReload runs before the daemon pages are built, which happens in the branch below.
            PreReload(False)

            ' The server's daemon count is used only when connected to a remote server other than
            ' "localhost". Otherwise the local count from gInfo is used.
            If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                InitDaemonPages(frmMain.serverNumDaemons, True)
            Else
                InitDaemonPages(gInfo.NumDaemons, False)
            End If

        Catch ex As Exception
            ' Any exception stops the remaining start-up steps and is only reported in an error
            ' box, so later steps such as building the daemon pages may not have run.
            MessageBox.Show(ex.Message, "Initialize", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Sleep(0) gives up the rest of the time slice to other ready threads. DoEvents then processes
    ''' pending window messages so the UI repaints during long loops on the UI thread. Event
    ''' handlers can run inside this call, so callers must tolerate re-entry.
    ''' </summary>
    Friend Sub MainDoEvents()
        Thread.Sleep(0)
        My.Application.DoEvents()
    End Sub
End Module
