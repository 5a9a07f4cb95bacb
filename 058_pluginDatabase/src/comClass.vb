Imports System.Drawing
Imports System.Windows.Forms

''' <summary>
''' The <c>comClass</c> class is the main entry point for the plugin.
''' </summary>
<ComClass(comClass.ClassId, comClass.InterfaceId, comClass.EventsId)>
Public Class comClass
    Implements IDisposable

#Region "Public Implementation"

#Region "COM GUIDs"
    ' These  GUIDs provide the COM identity for this class 
    ' and its COM interfaces. If you change them, existing 
    ' clients will no  longer be able to access the class.
    Public Const ClassId As String = "ce3455e1-9e22-4717-bcbe-d428f4161fbb"
    Public Const InterfaceId As String = "e852f2a2-efac-4051-aec9-650b026e582f"
    Public Const EventsId As String = "b3bcb080-139a-41e1-b78b-4867b645074c"
#End Region

#Region "COM default methods"

    ''' <summary>
    ''' Passes the system settings to the plugin.
    ''' </summary>
    ''' <value>[in] A datatable with system settings.</value>
    ''' <remarks></remarks>
    Public WriteOnly Property Settings As DataTable
        Set(value As DataTable)

            gSettings = value
            gACRlist = New Collection
            ' Settings must contain at least one row. An empty ACRlist leaves gACRlist empty.
            If gSettings.Rows(0).Item("ACRlist").ToString <> "" Then
                For Each sRow As String In Split(gSettings.Rows(0).Item("ACRlist").ToString, MASTER_SEP_5, -1, CompareMethod.Text)
                    If sRow <> "" Then
                        Dim mTrigger As New clsTrigger
                        ' Every non-empty entry must contain MASTER_SEP_2, or reading element (1)
                        ' throws out of the setter. gACRlist then keeps the triggers added before
                        ' it.
                        mTrigger.varTrigger = Split(sRow, MASTER_SEP_2, -1, CompareMethod.Text)(0)
                        mTrigger.varDescription = Split(sRow, MASTER_SEP_2, -1, CompareMethod.Text)(1)

                        gACRlist.Add(mTrigger)
                    End If
                Next
            End If

        End Set
    End Property

    ''' <summary>
    ''' Passes the system settings for the database to the plugin.
    ''' </summary>
    ''' <value>[in] A datatable with system settings for the database.</value>
    ''' <remarks></remarks>
    Public WriteOnly Property SettingsDB As DataTable
        Set(value As DataTable)

            gSettingsDB = value
            ' Any parse failure is logged and gDBlog is left partly assigned. Fields are
            ' written in order, so a bad value at index 8 leaves indexes 0 to 7 set and 8 to 13
            ' unchanged. The config needs at least 14 MASTER_SEP_5 fields, or the index reads
            ' throw.
            Try
                If gSettingsDB.Rows(0).Item("DBlogConfig").ToString <> "" Then
                    gDBlog.dbConnectionTimeout = Integer.Parse(Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(0))
                    gDBlog.dbDB = Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(1)
                    ' Field 2 must name a DatabaseDriver member, matched case-sensitively, or be a
                    ' numeric string. Otherwise Enum.Parse throws and the remaining fields stay
                    ' unchanged.
                    gDBlog.dbDriver = DirectCast(System.Enum.Parse(GetType(DatabaseDriver), Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(2)), DatabaseDriver)
                    gDBlog.dbDSN = Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(3)
                    gDBlog.dbMDB = Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(4)
                    gDBlog.dbName = Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(5)
                    gDBlog.dbPersistSecurityInfo = CBool(Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(6))
                    gDBlog.dbPWD = Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(7)
                    gDBlog.dbQueryTimeout = Integer.Parse(Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(8))
                    gDBlog.dbServer = Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(9)
                    gDBlog.dbTrustedConnection = CBool(Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(10))
                    gDBlog.dbType = Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(11)
                    gDBlog.dbUID = Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(12)
                    gDBlog.dbUseLogonIdentity = CBool(Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(13))
                End If
            Catch ex As Exception 'a missing DBlogConfig column (not set by an older core, upgrade) is not logged; any other failure is
                If gSettingsDB.Columns.Contains("DBlogConfig") Then LogEvent(">>> ERROR in SettingsDB: " & ex.Message, EventLogEntryType.Error)
            End Try

        End Set
    End Property

    ''' <summary>
    ''' Property to pass runtime settings to and from the plugin
    ''' </summary>
    ''' <value>[in] A datatable with runtime plugin settings></value>
    ''' <returns>[out] A datatable with runtime plugin settings</returns>
    ''' <remarks></remarks>
    Public Property SettingsRuntime As DataTable
        Get
            'fix for multiple data being separate by a <CHR11> tag instead of a new line
            If gData IsNot Nothing Then
                ' SetupData is rebuilt from gData on every read, so the host receives what the
                ' setup form left in gData. For {"a","b"} the loop builds "a" SEP "b" SEP, and the
                ' trailing separator is then cut off. Empty slots still add separators, so the
                ' result is "" only when gData has no elements.
                Dim str As String = ""
                For Each s As String In gData
                    str &= s & MASTER_SEP_5
                Next
                If str <> "" Then str = str.Substring(0, str.Length - MASTER_SEP_5.Length)
                ' gSettingsRuntime must already hold at least one row. Otherwise this read throws
                ' after gData has been set.
                gSettingsRuntime.Rows(0).Item("SetupData") = str
            End If
            Return gSettingsRuntime
        End Get
        Set(value As DataTable)

            gSettingsRuntime = value
            ' A DBNull or non-boolean DBO value throws here, after gSettingsRuntime has already
            ' been replaced.
            gInfo.DBO = CBool(gSettingsRuntime.Rows(0).Item("DBO"))
            gPresetList = New Collection
            If gSettingsRuntime.Rows(0).Item("PresetList").ToString <> "" Then
                ' PresetList entries are split on ":" rather than MASTER_SEP_5. Only the part
                ' before the first MASTER_SEP_2 of each entry is kept.
                For Each sRow As String In Split(gSettingsRuntime.Rows(0).Item("PresetList").ToString, ":", -1, CompareMethod.Text)
                    If sRow <> "" Then
                        gPresetList.Add(Split(sRow, MASTER_SEP_2, -1, CompareMethod.Text)(0))
                    End If
                Next
            End If

        End Set
    End Property

    ''' <summary>
    ''' Returns the new and updated variables of the current session
    ''' </summary>
    ''' <returns>[out] A datatable with updated variables</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property UpdatedVariables As DataTable
        Get

            ' The same instance is returned every time. The next Execute clears its rows, so a
            ' caller holding it sees them disappear.
            Return gUpdatedVariables

        End Get
    End Property


    ''' <summary>
    ''' Returns the SQL query dataset in the form of {tablename, data tabletotal}, when executed by the command<para></para>
    ''' The dataset could contain one or more tables, depending on the SQL query<para></para>
    ''' When the plugin is executed, its RecordData property has to be filled with the datatable of the first table.
    ''' </summary>
    ''' <returns>[out] A dataset with results from an SQL query</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property RecordDataset As DataSet
        Get

            ' Execute creates a new DataSet, so a reference held from a previous run keeps that
            ' run's result.
            Return gRecordDataSet

        End Get
    End Property

    ''' <summary>
    ''' Passes the SQL query dataset from a previous command to the plugin in the form of {tablename, data table}.
    ''' The dataset could contain one or more tables, depending on the SQL query.
    ''' </summary>
    ''' <value>[in] The result dataset from a previous SQL query</value>
    ''' <remarks></remarks>
    Public WriteOnly Property Recordset As DataTable
        Set(value As DataTable)

            gDataTable = value

        End Set
    End Property

    ''' <summary>
    ''' Returns the SQL query data when executed by the command.<para></para>This data will be passed to a next plugin command
    ''' </summary>
    ''' <returns>[out] A datatable with the SQL query results</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property RecordData As DataTable
        Get

            Return gRecordData

        End Get
    End Property

    ''' <summary>
    ''' Opens the application log database for web-based communication.<para></para>
    ''' Not used in desktop-based applications.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub OpenLogDatabase()

        Call modCommon.OpenLogDatabase()

    End Sub

    ''' <summary>
    ''' Sets the local variables in a Collection(). Local variables are variables that can only be used in the current session.
    ''' </summary>
    ''' <param name="dVariables">[in] A datatable containing the local variable settings</param>
    ''' <remarks></remarks>
    Public Sub SetVariables(dVariables As DataTable)

        Try
            ' The collection is replaced before the loop. A row with a duplicate varName key (keys
            ' are compared case-insensitively) is skipped and the first one kept. A failing row, such
            ' as a non-boolean varReadOnly, stops loading and leaves only the rows before it. The
            ' previous list is not kept.
            gVariables = New Collection
            For Each dRow As DataRow In dVariables.Rows
                Dim cVar As New clsVariable
                cVar.varName = dRow.Item("varName").ToString
                cVar.varGroup = dRow.Item("varGroup").ToString
                cVar.varReadOnly = CBool(dRow.Item("varReadOnly"))
                cVar.varHidden = CBool(dRow.Item("varHidden"))
                cVar.varValue = dRow.Item("varValue").ToString
                If Not gVariables.Contains(cVar.varName) Then gVariables.Add(cVar, cVar.varName)
            Next
        Catch ex As Exception
            LogEvent(">>> ERROR in SetVariables: " & ex.Message, EventLogEntryType.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Sets the global variables in a Collection(). Global variables are users variables that can be used in all sessions.
    ''' </summary>
    ''' <param name="dVariables">[in] A datatable containing the global variable settings.</param>
    ''' <remarks></remarks>
    Public Sub SetVariablesShared(dVariables As DataTable)

        Try
            ' Same rules as SetVariables: a duplicate name is skipped, a bad row leaves only the rows
            ' loaded before it.
            gVariablesShared = New Collection
            For Each dRow As DataRow In dVariables.Rows
                Dim cVar As New clsVariable
                cVar.varName = dRow.Item("varName").ToString
                cVar.varGroup = dRow.Item("varGroup").ToString
                cVar.varReadOnly = CBool(dRow.Item("varReadOnly"))
                cVar.varHidden = CBool(dRow.Item("varHidden"))
                cVar.varValue = dRow.Item("varValue").ToString
                If Not gVariablesShared.Contains(cVar.varName) Then gVariablesShared.Add(cVar, cVar.varName)
            Next
        Catch ex As Exception
            LogEvent(">>> ERROR in SetVariablesShared: " & ex.Message, EventLogEntryType.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Sets the variable groups in a Collection()
    ''' </summary>
    ''' <param name="dGroups">[in] A datatable containing the group settings.</param>
    ''' <remarks></remarks>
    Public Sub SetVariableGroups(dGroups As DataTable)

        Try
            ' Groups are added without a key, so duplicate names are kept.
            gvarGroups = New Collection
            For Each dRow As DataRow In dGroups.Rows
                Dim cGroup As New clsGroups
                cGroup.varName = dRow.Item("varName").ToString
                gvarGroups.Add(cGroup)
            Next
        Catch ex As Exception
            LogEvent(">>> ERROR in SetVariableGroups: " & ex.Message, EventLogEntryType.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Sets the cancel flag to stop the runtime execution of the command.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Abort()

        gAbort = True

    End Sub

    ''' <summary>
    ''' Returns the error state of the plugin.<para></para>
    ''' True = Error<para></para>
    ''' False = OK
    ''' </summary>
    ''' <returns>[out] The error state of the command.</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property RunError As Boolean

        Get

            Return gError

        End Get
    End Property

    ''' <summary>
    ''' Returns a list of small icons to display in the GUI for the command selection.
    ''' </summary>
    ''' <remarks></remarks>
    Public ReadOnly Property IconsSmall As ImageList

        Get

            Return lIconsSmall

        End Get
    End Property

    ''' <summary>
    ''' Returns a list of large icons to display in the GUI for the command selection.
    ''' </summary>
    ''' <remarks></remarks>
    Public ReadOnly Property IconsLarge As ImageList

        Get

            Return lIconsLarge

        End Get
    End Property

    ''' <summary>
    ''' Returns a list of small icons to display in the GUI for the category selection.
    ''' </summary>
    ''' <remarks></remarks>
    Public ReadOnly Property CatIconsSmall As ImageList

        Get

            Return lCatIconsSmall

        End Get
    End Property

    ''' <summary>
    ''' Returns a list of large icons to display in the GUI for the category selection.
    ''' </summary>
    ''' <remarks></remarks>
    Public ReadOnly Property CatIconsLarge As ImageList

        Get

            Return lCatIconsLarge

        End Get
    End Property

    ''' <summary>
    ''' Returns the library version.
    ''' </summary>
    ''' <remarks></remarks>
    Public ReadOnly Property Version As String

        Get

            Return System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString

        End Get
    End Property

    ''' <summary>
    ''' Returns the library info.
    ''' </summary>
    ''' <remarks></remarks>
    Public ReadOnly Property Info As String

        Get

            Return lInfo

        End Get
    End Property

    ''' <summary>
    ''' Returns the library author.
    ''' </summary>
    ''' <remarks></remarks>
    Public ReadOnly Property Author As String

        Get

            Return lAuthor

        End Get
    End Property

    ''' <summary>
    ''' Returns the library package name.
    ''' </summary>
    ''' <remarks></remarks>
    Public ReadOnly Property Name As String

        Get

            Return gPluginName

        End Get
    End Property

    ''' <summary>
    ''' Returns the number of commands in the library.
    ''' </summary>
    ''' <remarks></remarks>
    Public ReadOnly Property ModCount As Short

        Get

            Return CShort(pluginInfo.Count)

        End Get
    End Property

    ''' <summary>
    ''' Index runs from 0 to ModCount-1. A value outside that range throws.
    ''' </summary>
    Public ReadOnly Property ModName(Index As Integer) As String

        Get

            Return pluginInfo(Index).varName

        End Get
    End Property

    Public ReadOnly Property ModCat(Index As Integer) As String

        Get

            Return pluginInfo(Index).varCategory

        End Get
    End Property

    Public ReadOnly Property ModMetaData(Index As Integer) As String

        Get

            Return pluginInfo(Index).varMetaData

        End Get
    End Property

    ''' <summary>
    ''' Returns the registration state of the plugin.<para></para>
    ''' True = The plugin is registered<para></para>
    ''' False = The plugin is not registered
    ''' </summary>
    ''' <returns>[out] The registration state of the plugin.</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Registered As Boolean
        Get

            Return gRegistered

        End Get
    End Property

    ''' <summary>
    ''' Initiates the Base class. Sets the library information
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Init()

        Dim bmp As Image = My.Resources.is_BulkImport
        ' Size and depth are set before any image is added: 16x16 for small lists, 32x32 for large
        ' lists, all 32-bit.
        lIconsSmall.ImageSize = New System.Drawing.Size(16, 16)
        lIconsLarge.ImageSize = New System.Drawing.Size(32, 32)
        lCatIconsSmall.ImageSize = New System.Drawing.Size(16, 16)
        lCatIconsLarge.ImageSize = New System.Drawing.Size(32, 32)
        lIconsSmall.ColorDepth = ColorDepth.Depth32Bit
        lIconsLarge.ColorDepth = ColorDepth.Depth32Bit
        lCatIconsSmall.ColorDepth = ColorDepth.Depth32Bit
        lCatIconsLarge.ColorDepth = ColorDepth.Depth32Bit

        lIconsSmall.Images.Add("BulkImport", My.Resources.is_BulkImport)
        lIconsLarge.Images.Add("BulkImport", My.Resources.il_BulkImport)
        ' Every category entry uses the same small BulkImport bitmap, keyed by command name so
        ' lookups by command still succeed.
        lCatIconsSmall.Images.Add("BulkImport", bmp)
        lCatIconsLarge.Images.Add("BulkImport", bmp)

        lIconsSmall.Images.Add("ExportTable", My.Resources.is_ExportTable)
        lIconsLarge.Images.Add("ExportTable", My.Resources.il_ExportTable)
        lCatIconsSmall.Images.Add("ExportTable", bmp)
        lCatIconsLarge.Images.Add("ExportTable", bmp)

        lIconsSmall.Images.Add("XMLexport", My.Resources.is_XMLexport)
        lIconsLarge.Images.Add("XMLexport", My.Resources.il_XMLexport)
        lCatIconsSmall.Images.Add("XMLexport", bmp)
        lCatIconsLarge.Images.Add("XMLexport", bmp)

        lIconsSmall.Images.Add("DBcompact", My.Resources.is_DBcompact)
        lIconsLarge.Images.Add("DBcompact", My.Resources.il_DBcompact)
        lCatIconsSmall.Images.Add("DBcompact", bmp)
        lCatIconsLarge.Images.Add("DBcompact", bmp)

        lIconsSmall.Images.Add("ScriptObject", My.Resources.is_ScriptObject)
        lIconsLarge.Images.Add("ScriptObject", My.Resources.il_ScriptObject)
        lCatIconsSmall.Images.Add("ScriptObject", bmp)
        lCatIconsLarge.Images.Add("ScriptObject", bmp)

    End Sub

    ''' <summary>
    ''' Main Properties handler
    ''' </summary>
    ''' <param name="PluginName">[in] The name of the command</param>
    ''' <param name="CommandData">[in] The current command data</param>
    ''' <returns>[out] The new command data after the Properties are closed. If "" then none 
    ''' has changed.</returns>
    ''' <remarks></remarks>
    Public Function Properties(PluginName As String, CommandData As String, wOwner As System.Windows.Forms.IWin32Window, Optional bTestMode As Boolean = False) As String

        Try

            Dim frmMod As Form = Nothing

            'split the data
            If CommandData <> "" Then
                gData = Split(CommandData, MASTER_SEP_5)
                ' ReDim Preserve fixes gData at MAXDATA+1 slots. Stored data with fewer fields is
                ' padded with Nothing, so the forms can read any index up to MAXDATA. Fields
                ' beyond MAXDATA are dropped.
                ReDim Preserve gData(MAXDATA)
            Else
                ReDim gData(MAXDATA) ' new command
            End If

            ' Reset before the dialog so a cancel from an earlier setup does not carry over. In
            ' test mode it stays False.
            gSettingsRuntime.Rows(0).Item("SetupCanceled") = False
            gCommandName = PluginName

            VariablesNew = New Collection
            VariablesSharedNew = New Collection
            ' Settings must be assigned before Properties is called. A missing table or a
            ' non-boolean AllowAddVar throws, is shown in the message box, and "" is returned.
            gAllowAddVar = CBool(gSettings.Rows(0).Item("AllowAddVar"))
            gAllowAddSharedVar = CBool(gSettings.Rows(0).Item("AllowAddSharedVar"))
            ' Matching ignores case. An unknown name leaves frmMod as Nothing and falls through to
            ' return "".
            Select Case PluginName.ToUpper
                Case "BULKIMPORT"
                    frmMod = New frmCommandBulkImport
                Case "EXPORTTABLE"
                    frmMod = New frmCommandExportTable
                Case "XMLEXPORT"
                    ' Setup sets this flag to False and Execute sets it to True before
                    ' RunXMLexport. The flag therefore tells which of the two paths is active.
                    xmlIsRunning = False
                    frmMod = New frmCommandXMLexport
                Case "DBCOMPACT"
                    frmMod = New frmCommandDBcompact
                Case "SCRIPTOBJECT"
                    frmMod = New frmCommandScriptObject
            End Select

            If Not frmMod Is Nothing Then

                myActiveForm = frmMod
                'load the form
                Using frmMod

                    ' Plugin Builder: When TestMode = True, the global TestMode flag is set TRUE automatically when the library is loaded 
                    If bTestMode Then
                        ' In test mode the form is shown modeless for one second and then disposed
                        ' when the Using block ends.
                        frmMod.Show()
                        frmMod.Refresh()
                        Threading.Thread.Sleep(1000)
                    Else
                        ' Any result other than OK, including closing the window, marks the setup
                        ' canceled. PrepareNewVariables is still called in both cases.
                        If frmMod.ShowDialog(wOwner) <> DialogResult.OK Then
                            gSettingsRuntime.Rows(0).Item("SetupCanceled") = True
                        End If
                    End If

                    ' Exit Function inside Using still disposes the form.
                    Properties = PrepareNewVariables()
                    Exit Function

                End Using

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' Reached for an unknown command name or after an exception.
        Properties = ""

    End Function

    ''' <summary>
    ''' main Execution handler
    ''' </summary>
    ''' <param name="PluginName">[in] The name of the command</param>
    ''' <param name="Data">[in] The command data</param>    
    ''' <param name="DataOrg">[in] The contents of DataOrg is identical to Data, except that the variables 
    ''' are not translated to their values.</param>    
    ''' <remarks>If bTestMode is TRUE (Plugin Builder) the engine, variables and global settings are already added to the code.</remarks>
    Public Sub Execute(PluginName As String, Data() As String, DataOrg() As String, Optional bTestMode As Boolean = False)
        Try

            ' Not needed so return
            If bTestMode Then
                ' Test mode returns before the registration check and before any state is reset,
                ' so nothing runs and no output changes.
                Exit Sub
            End If

            'check if the plugin is registered
            If gRegistered Then
                ' Outputs are reset only on the registered path. When unregistered, gError,
                ' gUpdatedVariables and the record data keep the values from the previous run.
                gCommandName = PluginName
                gError = False
                gUpdatedVariables.Rows.Clear()
                gRecordData = New DataTable
                gRecordDataSet = New DataSet

                Select Case PluginName.ToUpper
                    Case "BULKIMPORT"
                        RunBulkImport(Data)
                    Case "EXPORTTABLE"
                        RunExportTable(Data, DataOrg)
                    Case "XMLEXPORT"
                        ' Set before the run so the export code sees the runtime path.
                        xmlIsRunning = True
                        RunXMLexport(Data, DataOrg)
                    Case "DBCOMPACT"
                        RunDBcompact(Data)
                    Case "SCRIPTOBJECT"
                        RunScriptObject(Data, DataOrg)
                    Case Else
                        LogMessage(">>> ERROR: " & PluginName & " is unknown!", LogMessageEnum.eError, True)
                End Select

            Else 'not registerd
                LogMessage(">>> ERROR: " & PluginName & " is not registered!", LogMessageEnum.eError, True)
            End If

        Catch ex As Exception
            LogMessage(">>> ERROR in Execute: " & ex.Message, LogMessageEnum.eError, True)
        End Try

    End Sub

#End Region

#Region "New and Dispose"

    Public Sub New() 'Constructor for Initialization
        ' An exception stops initialization at that step and is only logged. Objects created after
        ' it stay Nothing, yet the instance is still returned to the host.
        Try

            'set the master repeat Seperators
            SET_MASTER_SEPARATORS()

            gInfo = New ProductInfo 'Set the product info for the plugin
            gInfo.ApplicationID = "Database"

            'init the translations
            PluginInit()

            'register
            Dim lic As New DongleCode
            ' The licence is checked once, at construction. Execute tests only this cached value.
            gRegistered = lic.CheckLicense

            'Init the objects
            gDatabase = New Collection
            gDatabasePresets = New Collection

            ' Both columns are strings. Execute clears only the rows, so this layout is kept for
            ' every run.
            gUpdatedVariables = New DataTable
            gUpdatedVariables.Columns.Add(New DataColumn("varName", Type.GetType("System.String")))
            gUpdatedVariables.Columns.Add(New DataColumn("varValue", Type.GetType("System.String")))

            pluginInfo = New List(Of clsPluginInfo)
            gPluginName = "Database"
            lAuthor = "Northwind Software Ltd"
            lInfo = "Database Plugin Pack:native"

            ' Insertion order defines the zero-based Index used by ModName, ModCat and
            ' ModMetaData. The names must match the Select Case strings, ignoring case, and the
            ' image keys added in Init.
            pluginInfo.Add(New pluginDatabase.clsPluginInfo("BulkImport", "Database", "database"))
            pluginInfo.Add(New pluginDatabase.clsPluginInfo("ExportTable", "Database", "database"))
            ' XMLexport is filed under XML and is the only entry with empty metadata.
            pluginInfo.Add(New pluginDatabase.clsPluginInfo("XMLexport", "XML", ""))
            pluginInfo.Add(New pluginDatabase.clsPluginInfo("DBcompact", "Database", "database"))
            pluginInfo.Add(New pluginDatabase.clsPluginInfo("ScriptObject", "Database", "database"))

        Catch ex As Exception
            LogEvent(">>> ERROR in Base.New: " & ex.Message, EventLogEntryType.Error)
        End Try
    End Sub

    Private _disposed As Boolean = False

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Releases the image lists and plugin settings. The call with False only marks the
        ' instance as disposed.
        Dispose(True)

        ' Call GC.SupressFinalize in case a subclass implements a finalizer.
        GC.SuppressFinalize(Me)
    End Sub

    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' Check to see if Dispose has already been called.
        If Not Me._disposed Then
            Try
                ' If disposing equals true, dispose all managed
                ' and unmanaged resources.
                If disposing Then
                    lIconsLarge.Dispose()
                    lIconsSmall.Dispose()
                    lCatIconsLarge.Dispose()
                    lCatIconsSmall.Dispose()

                    'Shutdown the general Settings of the Plugin
                    ShutdownPlugin()
                End If

                'indicate that the instance has been disposed.
                _disposed = True
            Catch ex As Exception
                LogEvent(ex.Message, EventLogEntryType.Error)
            End Try
        End If
    End Sub

#End Region

#End Region

#Region "Private Implementation"

    Private lAuthor As String
    Private lInfo As String

    Private lIconsSmall As New ImageList
    Private lIconsLarge As New ImageList
    Private lCatIconsSmall As New ImageList
    Private lCatIconsLarge As New ImageList

#End Region


End Class
