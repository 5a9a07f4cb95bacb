''' <summary>
''' Exposes a set of tool commands to a host through COM, with one settings dialog and one run
''' routine per command, both chosen by command name. The constructor builds the command list and
''' runs the license check, and the host then passes settings, settings-DB, runtime settings and
''' variable tables through the setters, which parse them into shared globals. Properties opens the
''' command's form over the shared gData array, Execute resets the run outputs and hands Data to the
''' matching module, and the host reads results back through UpdatedVariables, RecordData,
''' RecordDataset and RunError. Most state lives in globals, so each call reads whatever an earlier
''' call left there. Init fills the icon lists, which Dispose releases.
''' </summary>
<ComClass(comClass.ClassId, comClass.InterfaceId, comClass.EventsId)> _
Public Class comClass
    Implements IDisposable
#Region "ComClass"
    Public Const ClassId As String = "a3881209-c2ee-46d0-a4bf-82aa40035b82"
    Public Const InterfaceId As String = "b7b19d3b-2dc4-4a23-8eee-e1dd0271a5e0"
    Public Const EventsId As String = "40c1ff74-dab1-43dc-946f-4bf129f10b57"
#End Region

    ' A creatable COM class must have a Public Sub New() 
    ' with no parameters, otherwise, the class will not be 
    ' registered in the COM registry and cannot be created 
    ' via CreateObject.
    Public Sub New()
        ' The steps run in a fixed order: the separators are set first, then the product info and
        ' plugin init, then the license check, then the result tables and the command list. If any
        ' step throws, the Catch only logs it, so every field after the failing step stays unset;
        ' for example, pluginInfo can be Nothing and ModCount would then throw.
        MyBase.New()

        Try

            SET_MASTER_SEPARATORS()

            gInfo = New ProductInfo
            gInfo.ApplicationID = "Tools"

            'Initialize the plugin
            PluginInit()

            'Check for license
            Dim cDongle As New DongleCode
            ' The result is stored once here and not checked again; Execute reads gRegistered to
            ' decide whether any command runs, and Registered returns it to the host.
            gRegistered = cDongle.CheckLicense()

            'Global DB-objects
            gDatabase = New Collection
            gDatabasePresets = New Collection

            ' Holds the name/value pairs a run hands back to the host. Both columns are strings,
            ' and Execute clears the rows but keeps the columns, so callers can rely on this shape
            ' from construction onward.
            gUpdatedVariables = New DataTable
            gUpdatedVariables.Columns.Add(New DataColumn("varName", System.Type.GetType("System.String")))
            gUpdatedVariables.Columns.Add(New DataColumn("varValue", System.Type.GetType("System.String")))

            'Initialize plugin related data
            pluginInfo = New List(Of clsPluginInfo)

            ' gPluginName is the value returned by Name, and Properties overwrites it with the
            ' command name it is given.
            gPluginName = "Tools"
            lAuthor = "BranoNix Holding BV"
            lInfo = "Tools Plugin Pack:native"

            'Document Engines
            pluginInfo.Add(New clsPluginInfo("SetVariable", "Tools", ""))
            ' The order of these Add calls sets the zero-based Index used by ModName, ModCat and
            ' ModMetaData, so inserting an entry shifts every later index. Each entry holds a
            ' name, a category and a metadata string, and ModMetaData returns that string for
            ' every command except SetVariable.
            pluginInfo.Add(New clsPluginInfo("KillProcess", "Tools", ""))
            pluginInfo.Add(New clsPluginInfo("RunVBscript", "Tools", ""))
            pluginInfo.Add(New clsPluginInfo("InDesignAutomation", "Tools", "adobe"))
            pluginInfo.Add(New clsPluginInfo("PhotoshopAutomation", "Imaging", "adobe"))
            pluginInfo.Add(New clsPluginInfo("RunJscript", "Tools", "java"))
            pluginInfo.Add(New clsPluginInfo("RunVBDotNetCode", "Tools", "vb.net"))
            pluginInfo.Add(New clsPluginInfo("RunCSharpDotNetCode", "Tools", "csharp.netc#"))
            pluginInfo.Add(New clsPluginInfo("ReadEXIF", "Imaging", "readexif"))
            pluginInfo.Add(New clsPluginInfo("XMLformat", "XML", ""))
            pluginInfo.Add(New clsPluginInfo("PsExec", "Tools", ""))
            pluginInfo.Add(New clsPluginInfo("Base64Decode", "Tools", ""))
            pluginInfo.Add(New clsPluginInfo("Base64Encode", "Tools", ""))
            pluginInfo.Add(New clsPluginInfo("DecodeXML", "XML", ""))
            pluginInfo.Add(New clsPluginInfo("HMACsign", "Encryption", ""))
            pluginInfo.Add(New clsPluginInfo("SIE-import", "Tools", ""))
            pluginInfo.Add(New clsPluginInfo("ISSUU-upload", "Tools", ""))
            pluginInfo.Add(New clsPluginInfo("Curl", "Tools", "commandlineurl"))
            pluginInfo.Add(New clsPluginInfo("XslTransform", "XML", ""))
            pluginInfo.Add(New clsPluginInfo("RsaSignAndEncrypt", "Encryption", ""))
            pluginInfo.Add(New clsPluginInfo("RsaDecryptAndVerify", "Encryption", ""))
            pluginInfo.Add(New clsPluginInfo("MSreport", "Tools", ""))
            pluginInfo.Add(New clsPluginInfo("XMLupdate", "XML", ""))
            pluginInfo.Add(New clsPluginInfo("SignXML", "XML", ""))
            pluginInfo.Add(New clsPluginInfo("CreateXMLenvelope", "XML", ""))
            pluginInfo.Add(New clsPluginInfo("PgpEncrypt", "Encryption", ""))
            pluginInfo.Add(New clsPluginInfo("PgpDecrypt", "Encryption", ""))
            pluginInfo.Add(New clsPluginInfo("PgpSignAndEncrypt", "Encryption", ""))
            pluginInfo.Add(New clsPluginInfo("SmsService", "Tools", ""))
            pluginInfo.Add(New clsPluginInfo("RunScript", "Tools", "csharp.netvbc#"))

            ' PaymentAnalyze is listed only when this check passes, and it is always added last.
            ' With the check passing ModCount is one larger and the new entry's index is ModCount
            ' - 1.
            If CheckPaymentAnalyzeLicense() Then
                pluginInfo.Add(New clsPluginInfo("PaymentAnalyze", "Financial", "pa"))
            End If

        Catch ex As Exception
            LogEvent(">>> ERROR in Base.New: " & ex.Message, EventLogEntryType.Error)
        End Try
    End Sub

#Region "IDisposable Implementation"

    Private _disposed As Boolean = False

    ''' <summary>
    ''' Standard dispose pattern. With disposing True it releases the four icon lists and calls
    ''' ShutdownPlugin. _disposed is set only after those steps succeed; if one throws, the Catch
    ''' logs it, _disposed stays False, and a later Dispose call runs the whole sequence again.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)

        If Not _disposed Then
            Try
                If disposing Then
                    lIconsLarge.Dispose()
                    lIconsSmall.Dispose()
                    lCatIconsLarge.Dispose()
                    lCatIconsSmall.Dispose()

                    ShutdownPlugin()

                End If
                _disposed = True
            Catch ex As Exception
                LogEvent(ex.Message, EventLogEntryType.Error)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Dispose 
    ''' Required to implement for correct destruction of objects
    ''' </summary>
    ''' <remarks></remarks>
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me) ' Prevent finalization code for this object from executing a second time.
    End Sub

#End Region

#Region "Plugin Properties"

    ''' <summary>
    ''' Set the settings table for the plugin
    ''' </summary>
    ''' <remarks>Possible use: Reading application parameters</remarks>
    Public WriteOnly Property Settings() As DataTable
        Set(ByVal value As DataTable)
            ' The table must have at least one row, because Rows(0) is read straight away and this
            ' setter has no Try, so an empty table throws back to the caller. gACRlist is rebuilt
            ' from scratch on every set.
            gSettings = value

            'Access to layer 5 trigger tables
            gACRlist = New Collection
            If gSettings.Rows(0)("ACRlist").ToString.ToString <> "" Then
                ' ACRlist holds entries separated by MASTER_SEP_5, and each entry holds a trigger
                ' and a description separated by MASTER_SEP_2. For example, "T1" & MASTER_SEP_2 &
                ' "first" & MASTER_SEP_5 & "T2" & MASTER_SEP_2 & "second" gives two triggers.
                ' Empty entries, such as one after a trailing separator, are skipped, but a
                ' non-empty entry with no MASTER_SEP_2 fails on index 1 and throws to the caller.
                Dim aData As String() = Split(gSettings.Rows(0)("ACRlist").ToString, MASTER_SEP_5, -1, CompareMethod.Text)
                For Each sData As String In aData
                    If sData <> "" Then
                        Dim data1 As New clsTrigger
                        data1.varTrigger = Split(sData, MASTER_SEP_2, -1, CompareMethod.Text)(0)
                        data1.varDescription = Split(sData, MASTER_SEP_2, -1, CompareMethod.Text)(1)
                        gACRlist.Add(data1)
                    End If
                Next
            End If

        End Set
    End Property

    ''' <summary>
    ''' Set the settings-DB table for the plugin
    ''' </summary>
    ''' <remarks>Possible use: Connecting to databases</remarks>
    Public WriteOnly Property SettingsDB() As DataTable
        Set(ByVal value As DataTable)

            ' The table is stored before the Try, so gSettingsDB keeps the new table even when the
            ' log configuration below fails to parse.
            gSettingsDB = value

            'Logging
            Try
                If gSettingsDB.Rows(0)("DBlogConfig").ToString <> "" Then
                    ' DBlogConfig holds 14 fields separated by MASTER_SEP_5, in this fixed order.
                    ' Index 0 and 8 must parse as integers, and index 2 must be a DatabaseDriver
                    ' name or number. Any parse error, missing field or empty table is logged
                    ' by the Catch. gDBlog then keeps the fields assigned before the
                    ' failure.
                    gDBlog.dbConnectionTimeout = Integer.Parse(Split(gSettingsDB.Rows(0)("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(0))
                    ' Each field is found by splitting the whole DBlogConfig string again and
                    ' taking one index, so the fields depend only on their position, not on any
                    ' earlier assignment.
                    gDBlog.dbDB = Split(gSettingsDB.Rows(0)("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(1)
                    gDBlog.dbDriver = [Enum].Parse(GetType(DatabaseDriver), Split(gSettingsDB.Rows(0)("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(2))
                    gDBlog.dbDSN = Split(gSettingsDB.Rows(0)("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(3)
                    gDBlog.dbMDB = Split(gSettingsDB.Rows(0)("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(4)
                    gDBlog.dbName = Split(gSettingsDB.Rows(0)("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(5)
                    gDBlog.dbPersistSecurityInfo = Split(gSettingsDB.Rows(0)("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(6)
                    gDBlog.dbPWD = Split(gSettingsDB.Rows(0)("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(7)
                    gDBlog.dbQueryTimeout = Integer.Parse(Split(gSettingsDB.Rows(0)("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(8))
                    gDBlog.dbServer = Split(gSettingsDB.Rows(0)("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(9)
                    gDBlog.dbTrustedConnection = Split(gSettingsDB.Rows(0)("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(10)
                    gDBlog.dbType = Split(gSettingsDB.Rows(0)("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(11)
                    gDBlog.dbUID = Split(gSettingsDB.Rows(0)("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(12)
                    gDBlog.dbUseLogonIdentity = Split(gSettingsDB.Rows(0)("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(13)
                End If
            Catch ex As Exception
                LogEvent(">>> ERROR in SettingsDB: " & ex.Message, EventLogEntryType.Error)
            End Try

        End Set
    End Property

    ''' <summary>
    ''' Get/Set the runtime settings for the plugin
    ''' </summary>
    ''' <remarks>Possible use: Get/Set all runtime options</remarks>
    Public Property SettingsRuntime() As DataTable
        Get
            'Recreate the data-array
            If Not gData Is Nothing Then
                ' Rebuilds SetupData from gData on every read, so edits a settings form makes to
                ' gData reach the host only through this getter. The values are joined with
                ' MASTER_SEP_5 and the last separator is cut off; for example, {"a", "b", ""}
                ' gives "a" & MASTER_SEP_5 & "b" & MASTER_SEP_5. Entries that are Nothing join as
                ' empty text. When gData is Nothing the existing SetupData is left as it is.
                Dim sData As String = ""
                For Each data As String In gData
                    sData &= data & MASTER_SEP_5
                Next
                If sData <> "" Then sData = sData.Substring(0, sData.Length - MASTER_SEP_5.Length)
                gSettingsRuntime.Rows(0)("SetupData") = sData
            End If

            Return gSettingsRuntime
        End Get
        Set(ByVal value As DataTable)
            ' The table must have at least one row with DBO and PresetList columns, and there is
            ' no Try, so a missing row or column throws to the caller. gPresetList is rebuilt from
            ' scratch on every set.
            gSettingsRuntime = value

            'Test of db-only modus
            gInfo.DBO = gSettingsRuntime.Rows(0)("DBO")

            'Presetlist
            gPresetList = New Collection
            If gSettingsRuntime.Rows(0)("PresetList").ToString <> "" Then
                ' PresetList is split on a literal colon, not on a master separator, and only the
                ' part of each entry before MASTER_SEP_2 is kept. For example, "P1" & MASTER_SEP_2
                ' & "x:P2" gives the presets "P1" and "P2". Empty entries are skipped, and the
                ' Collection has no key, so a repeated name is stored twice.
                Dim aTmp As String() = Split(gSettingsRuntime.Rows(0)("PresetList").ToString, ":", -1, CompareMethod.Text)
                For Each sData As String In aTmp
                    If sData <> "" Then
                        gPresetList.Add(Split(sData, MASTER_SEP_2, -1, CompareMethod.Text)(0))
                    End If
                Next
            End If

        End Set
    End Property

    ''' <summary>
    ''' Returns the same table object each time; Execute empties its rows at the start of every
    ''' registered run, so a caller should read it after a run and before the next one.
    ''' </summary>
    Public ReadOnly Property UpdatedVariables() As DataTable
        Get
            Return gUpdatedVariables
        End Get
    End Property

    ''' <summary>
    ''' Execute replaces this with a new, empty DataSet at the start of every registered run, so a
    ''' reference taken earlier keeps the previous run's data.
    ''' </summary>
    Public ReadOnly Property RecordDataset() As DataSet
        Get
            Return gRecordDataSet
        End Get
    End Property

    ''' <summary>
    ''' Only stores the table in gDataTable; nothing in this class reads it back.
    ''' </summary>
    Public WriteOnly Property Recordset() As DataTable
        Set(ByVal value As DataTable)
            gDataTable = value
        End Set
    End Property

    ''' <summary>
    ''' Like RecordDataset, this is replaced with a new, empty DataTable at the start of every
    ''' registered run.
    ''' </summary>
    Public ReadOnly Property RecordData() As DataTable
        Get
            Return gRecordData
        End Get
    End Property

    ''' <summary>
    ''' Open the logging database
    ''' </summary>
    ''' <remarks>Possible use: Logging</remarks>
    Public Sub OpenLogDatabase()
        'Open the logging database
        modCommon.OpenLogDatabase()
    End Sub

    ''' <summary>
    ''' Set the variables for the plugin
    ''' </summary>
    ''' <remarks>Possible use: Actions related to variables</remarks>
    Public Sub SetVariables(ByVal dVariables As DataTable)
        ' Replaces gVariables entirely, and SetVariablesRuntime replaces the same collection, so
        ' whichever of the two was called last decides what the commands see.
        Try
            'Get the local variables
            gVariables = New Collection
            For Each row As DataRow In dVariables.Rows
                Dim oVar As New clsVariable
                oVar.varName = row("varName").ToString
                oVar.varGroup = row("varGroup").ToString
                oVar.varReadOnly = row("varReadOnly")
                oVar.varHidden = row("varHidden")
                oVar.varValue = row("varValue").ToString
                ' The Collection is keyed on varName, and Visual Basic Collection keys are
                ' case-insensitive. A duplicate name, including one differing only in case, is
                ' skipped and the first one is kept. A DBNull in varReadOnly or varHidden fails
                ' the Boolean conversion; the Catch only logs it, so gVariables keeps the
                ' variables added before it.
                If Not gVariables.Contains(oVar.varName) Then gVariables.Add(oVar, oVar.varName)
            Next

        Catch ex As Exception
            LogEvent(">>> ERROR in SetVariables: " & ex.Message, EventLogEntryType.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Set the shared variables for the plugin
    ''' </summary>
    ''' <remarks>Possible use: Actions related to variables</remarks>
    Public Sub SetVariablesShared(ByVal dVariables As DataTable)
        ' Same steps as SetVariables, except the result goes into gVariablesShared, which
        ' SetVariablesRuntime does not touch. Duplicate and DBNull handling are the same, so a
        ' failure leaves only the rows read before it.
        Try
            'Get the shared variables
            gVariablesShared = New Collection
            For Each row As DataRow In dVariables.Rows
                Dim oVar As New clsVariable
                oVar.varName = row("varName").ToString
                oVar.varGroup = row("varGroup").ToString
                oVar.varReadOnly = row("varReadOnly")
                oVar.varHidden = row("varHidden")
                oVar.varValue = row("varValue").ToString
                If Not gVariablesShared.Contains(oVar.varName) Then gVariablesShared.Add(oVar, oVar.varName)
            Next

        Catch ex As Exception
            LogEvent(">>> ERROR in SetVariablesShared: " & ex.Message, EventLogEntryType.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Set the variable groups for the plugin
    ''' </summary>
    ''' <remarks>Possible use: Actions related to variables</remarks>
    Public Sub SetVariableGroups(ByVal dGroups As DataTable)
        ' Groups are added without a key, in row order, so duplicate names are kept and lookup is
        ' by position only. A failure partway leaves the groups read before it.
        Try
            'Get the variable groups
            gvarGroups = New Collection
            For Each row As DataRow In dGroups.Rows
                Dim oGroup As New clsGroups
                oGroup.varName = row("varName").ToString
                gvarGroups.Add(oGroup)
            Next

        Catch ex As Exception
            LogEvent(">>> ERROR in SetVariableGroups: " & ex.Message, EventLogEntryType.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Set the variables for the plugin
    ''' </summary>
    ''' <remarks>Possible use: Actions related to variables</remarks>
    Public Sub SetVariablesRuntime(ByVal dVariables As DataTable)
        ' Reads only varName, varValue and varReadOnly, so varGroup and varHidden are not filled
        ' from this table. Add is called with the name as key and no Contains check, so a repeated
        ' name, even one differing only in case, throws; the Catch logs it and gVariables keeps
        ' only the rows before it.
        Try
            'Get all the variables (local+activeWIP+runtime)
            gVariables = New Collection
            For Each row As DataRow In dVariables.Rows
                Dim oVar As New clsVariable
                oVar.varName = row("varName").ToString
                oVar.varValue = row("varValue").ToString
                oVar.varReadOnly = row("varReadOnly")
                gVariables.Add(oVar, oVar.varName)
            Next

        Catch ex As Exception
            LogEvent(">>> ERROR in SetVariablesRuntime: " & ex.Message, EventLogEntryType.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Abort the run
    ''' </summary>
    ''' <remarks>Possible use: Allow other threads to abort</remarks>
    Public Sub Abort()
        'Abort the run
        gAbort = True
    End Sub

    ''' <summary>
    ''' Is there an error occured
    ''' </summary>
    ''' <remarks>Possible use: Determine errornous plugin execution</remarks>
    Public ReadOnly Property [RunError]() As Boolean
        Get
            ' gError is set to False at the start of every registered Execute, so this reports on
            ' the last run only. A test-mode Execute or an unregistered one leaves the earlier
            ' value in place.
            Return gError
        End Get
    End Property

    ''' <summary>
    ''' The four icon lists are created with the object, filled by Init and released by Dispose;
    ''' until Init runs they are empty.
    ''' </summary>
    Private lIconsSmall As ImageList = New ImageList
    ''' <summary>
    ''' Get smallicons for the plugin
    ''' </summary>
    ''' <remarks>Possible use: Showing smallicons instead of text</remarks>
    Public ReadOnly Property IconsSmall() As ImageList
        Get
            Return lIconsSmall
        End Get
    End Property

    Private lIconsLarge As ImageList = New ImageList
    ''' <summary>
    ''' Get largeicons for the plugin
    ''' </summary>
    ''' <remarks>Possible use: Showing largeicons instead of text</remarks>
    Public ReadOnly Property IconsLarge() As ImageList
        Get
            Return lIconsLarge
        End Get
    End Property

    Private lCatIconsSmall As ImageList = New ImageList
    ''' <summary>
    ''' Get small-categoryicons for the plugin
    ''' </summary>
    ''' <remarks>Possible use: Showing the small plugin branding instead of text</remarks>
    Public ReadOnly Property CatIconsSmall() As ImageList
        Get
            Return lCatIconsSmall
        End Get
    End Property

    Private lCatIconsLarge As ImageList = New ImageList
    ''' <summary>
    ''' Get large-categoryicons for the plugin
    ''' </summary>
    ''' <remarks>Possible use: Showing the large plugin branding instead of text</remarks>
    Public ReadOnly Property CatIconsLarge() As ImageList
        Get
            Return lCatIconsLarge
        End Get
    End Property

    ''' <summary>
    ''' lInfo and lAuthor are set only in the constructor and never change afterwards.
    ''' </summary>
    Private lInfo As String
    ''' <summary>
    ''' Get the version of the plugin
    ''' </summary>
    ''' <remarks>Possible use: Showing plugin information</remarks>
    Public ReadOnly Property Version() As String
        Get
            ' Read from the assembly holding this class on each call, not from a stored field.
            Return System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString()
        End Get
    End Property

    ''' <summary>
    ''' Get the info for the plugin
    ''' </summary>
    ''' <remarks>Possible use: Showing plugin information</remarks>
    Public ReadOnly Property Info() As String
        Get
            Return lInfo
        End Get
    End Property

    Private lAuthor As String
    ''' <summary>
    ''' Get the author of the plugin
    ''' </summary>
    ''' <remarks>Possible use: Showing plugin information</remarks>
    Public ReadOnly Property Author() As String
        Get
            Return lAuthor
        End Get
    End Property

    ''' <summary>
    ''' Get the plugin's name
    ''' </summary>
    ''' <remarks>Possible use: Allow users to query the plugin</remarks>
    Public ReadOnly Property Name() As String
        Get
            ' Returns "Tools" after construction, and after any Properties call it returns the
            ' command name last passed to Properties.
            Return gPluginName
        End Get
    End Property

#End Region

#Region "Plugin Commands"

    ''' <summary>
    ''' Get the number of command modules of the plugin
    ''' </summary>
    ''' <remarks>Possible use: Determine the number of commands/modules in the plugin</remarks>
    Public ReadOnly Property ModCount() As Short
        Get
            ' Counts pluginInfo, so the value is one higher when the PaymentAnalyze check passed
            ' in the constructor.
            Return pluginInfo.Count
        End Get
    End Property

    ''' <summary>
    ''' Get the munged name of command module
    ''' </summary>
    ''' <remarks>Possible use: Show the name of the plugin's command</remarks>
    Public ReadOnly Property ModName(ByVal Index As Integer) As String
        Get
            ' Index is zero-based into pluginInfo in the order the constructor added entries. An
            ' index outside 0 to ModCount - 1 throws from the List indexer.
            Return pluginInfo(Index).varName
        End Get
    End Property

    ''' <summary>
    ''' Get the munged name categories of the command modules
    ''' </summary>
    ''' <remarks>Possible use: Organize the modules via categories instead of a list</remarks>
    Public ReadOnly Property ModCat(ByVal Index As Integer) As String
        Get
            Return pluginInfo(Index).varCategory
        End Get
    End Property

    ''' <summary>
    ''' Get the metadata for the command module
    ''' </summary>
    ''' <remarks>Possible use: Used for in-place searching of functionalities</remarks>
    Public ReadOnly Property ModMetaData(ByVal Index As Integer) As String
        Get
            ' SetVariable's metadata is built from its form, not from pluginInfo, so each read of
            ' this property for that command creates and disposes a form.
            Select Case pluginInfo(Index).varName
                Case "SetVariable"
                    ' The combo items are lowercased and joined with no separator; items "Add" and
                    ' "Clear" give "addclear".
                    Dim sMeta As String = ""
                    'Need to open the form to retrieve the metadata
                    Using frmTool As New frmCommandSetVariable
                        For Each sItem As String In frmTool.cmbFunction1.Items
                            sMeta &= sItem.ToLower
                        Next
                    End Using
                    Return sMeta
                Case Else
                    ' Returns the third constructor argument for the entry, so most commands
                    ' return an empty string.
                    Return pluginInfo(Index).varMetaData
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Test if the plugin is registered correctly
    ''' </summary>
    ''' <remarks>Possible use: Block plugin usage until registered</remarks>
    Public ReadOnly Property Registered() As Boolean
        Get
            ' Fixed at construction from the license check; nothing in this class updates it.
            Return gRegistered
        End Get
    End Property

#End Region

#Region "Methods"

    ''' <summary>
    ''' Fills all four icon lists with one entry per command, keyed by the command name, so the host
    ''' can look up an icon by the name ModName returns. Every category-list entry uses the same
    ''' image, sysImg.
    ''' </summary>
    Public Sub Init()
        Dim sysImg As System.Drawing.Image
        sysImg = My.Resources.is_SetVariable

        ' Size and colour depth are set before any image is added, so every image is stored at
        ' 16x16 in the small lists and 32x32 in the large ones, at 32-bit depth.
        lIconsSmall.ImageSize = New System.Drawing.Size(16, 16)
        lIconsLarge.ImageSize = New System.Drawing.Size(32, 32)
        lCatIconsSmall.ImageSize = New System.Drawing.Size(16, 16)
        lCatIconsLarge.ImageSize = New System.Drawing.Size(32, 32)

        lIconsSmall.ColorDepth = ColorDepth.Depth32Bit
        lIconsLarge.ColorDepth = ColorDepth.Depth32Bit
        lCatIconsSmall.ColorDepth = ColorDepth.Depth32Bit
        lCatIconsLarge.ColorDepth = ColorDepth.Depth32Bit

        lIconsSmall.Images.Add("SetVariable", My.Resources.is_SetVariable)
        lIconsLarge.Images.Add("SetVariable", My.Resources.il_SetVariable)
        lCatIconsSmall.Images.Add("SetVariable", sysImg)
        lCatIconsLarge.Images.Add("SetVariable", sysImg)

        lIconsSmall.Images.Add("KillProcess", My.Resources.is_killprocess)
        lIconsLarge.Images.Add("KillProcess", My.Resources.il_killprocess)
        lCatIconsSmall.Images.Add("KillProcess", sysImg)
        lCatIconsLarge.Images.Add("KillProcess", sysImg)

        lIconsSmall.Images.Add("RunVBscript", My.Resources.is_RunVBscript)
        lIconsLarge.Images.Add("RunVBscript", My.Resources.il_RunVBscript)
        lCatIconsSmall.Images.Add("RunVBscript", sysImg)
        lCatIconsLarge.Images.Add("RunVBscript", sysImg)

        lIconsSmall.Images.Add("RunJscript", My.Resources.code_java1)
        lIconsLarge.Images.Add("RunJscript", My.Resources.code_java)
        lCatIconsSmall.Images.Add("RunJscript", sysImg)
        lCatIconsLarge.Images.Add("RunJscript", sysImg)

        lIconsSmall.Images.Add("RunVBDotNetCode", My.Resources.is_RunVBscriptVB)
        lIconsLarge.Images.Add("RunVBDotNetCode", My.Resources.il_RunVBscriptVB)
        lCatIconsSmall.Images.Add("RunVBDotNetCode", sysImg)
        lCatIconsLarge.Images.Add("RunVBDotNetCode", sysImg)

        lIconsSmall.Images.Add("RunCSharpDotNetCode", My.Resources.is_RunVBscriptCS)
        lIconsLarge.Images.Add("RunCSharpDotNetCode", My.Resources.il_RunVBscriptCS)
        lCatIconsSmall.Images.Add("RunCSharpDotNetCode", sysImg)
        lCatIconsLarge.Images.Add("RunCSharpDotNetCode", sysImg)

        ' JobTicket gets icons here although the constructor adds no JobTicket command, so ModName
        ' never returns this key.
        lIconsSmall.Images.Add("JobTicket", My.Resources.is_JobTicket)
        lIconsLarge.Images.Add("JobTicket", My.Resources.il_JobTicket)
        lCatIconsSmall.Images.Add("JobTicket", sysImg)
        lCatIconsLarge.Images.Add("JobTicket", sysImg)

        lIconsSmall.Images.Add("InDesignAutomation", My.Resources.is_InDesignAutomation)
        lIconsLarge.Images.Add("InDesignAutomation", My.Resources.il_InDesignAutomation)
        lCatIconsSmall.Images.Add("InDesignAutomation", sysImg)
        lCatIconsLarge.Images.Add("InDesignAutomation", sysImg)

        lIconsSmall.Images.Add("PhotoshopAutomation", My.Resources.is_InDesignAutomation)
        lIconsLarge.Images.Add("PhotoshopAutomation", My.Resources.il_InDesignAutomation)
        lCatIconsSmall.Images.Add("PhotoshopAutomation", sysImg)
        lCatIconsLarge.Images.Add("PhotoshopAutomation", sysImg)

        lIconsSmall.Images.Add("ReadEXIF", My.Resources.is_ReadEXIF)
        lIconsLarge.Images.Add("ReadEXIF", My.Resources.il_ReadEXIF)
        lCatIconsSmall.Images.Add("ReadEXIF", sysImg)
        lCatIconsLarge.Images.Add("ReadEXIF", sysImg)

        lIconsSmall.Images.Add("XMLformat", My.Resources.is_xml)
        lIconsLarge.Images.Add("XMLformat", My.Resources.il_xml)
        lCatIconsSmall.Images.Add("XMLformat", sysImg)
        lCatIconsLarge.Images.Add("XMLformat", sysImg)

        lIconsSmall.Images.Add("PsExec", My.Resources.is_psexec)
        lIconsLarge.Images.Add("PsExec", My.Resources.il_psexec)
        lCatIconsSmall.Images.Add("PsExec", sysImg)
        lCatIconsLarge.Images.Add("PsExec", sysImg)

        lIconsSmall.Images.Add("Base64Decode", My.Resources.box_out)
        lIconsLarge.Images.Add("Base64Decode", My.Resources.box_out1)
        lCatIconsSmall.Images.Add("Base64Decode", sysImg)
        lCatIconsLarge.Images.Add("Base64Decode", sysImg)

        lIconsSmall.Images.Add("Base64Encode", My.Resources.box_into1)
        lIconsLarge.Images.Add("Base64Encode", My.Resources.box_into)
        lCatIconsSmall.Images.Add("Base64Encode", sysImg)
        lCatIconsLarge.Images.Add("Base64Encode", sysImg)

        lIconsSmall.Images.Add("DecodeXML", My.Resources.is_DecodeXML)
        lIconsLarge.Images.Add("DecodeXML", My.Resources.il_DecodeXML)
        lCatIconsSmall.Images.Add("DecodeXML", sysImg)
        lCatIconsLarge.Images.Add("DecodeXML", sysImg)

        lIconsSmall.Images.Add("HMACsign", My.Resources.is_HMACsign)
        lIconsLarge.Images.Add("HMACsign", My.Resources.il_HMACsign)
        lCatIconsSmall.Images.Add("HMACsign", sysImg)
        lCatIconsLarge.Images.Add("HMACsign", sysImg)

        lIconsSmall.Images.Add("SIE-import", My.Resources.is_SIEimport)
        lIconsLarge.Images.Add("SIE-import", My.Resources.il_SIEimport)
        lCatIconsSmall.Images.Add("SIE-import", sysImg)
        lCatIconsLarge.Images.Add("SIE-import", sysImg)

        lIconsSmall.Images.Add("ISSUU-Upload", My.Resources.issuu_16)
        lIconsLarge.Images.Add("ISSUU-Upload", My.Resources.issuu_32)
        lCatIconsSmall.Images.Add("ISSUU-Upload", sysImg)
        lCatIconsLarge.Images.Add("ISSUU-Upload", sysImg)

        lIconsSmall.Images.Add("Curl", My.Resources.is_Curl)
        lIconsLarge.Images.Add("Curl", My.Resources.il_Curl)
        lCatIconsSmall.Images.Add("Curl", sysImg)
        lCatIconsLarge.Images.Add("Curl", sysImg)

        lIconsSmall.Images.Add("XslTransform", My.Resources.xsl_16)
        lIconsLarge.Images.Add("XslTransform", My.Resources.xsl_32)
        lCatIconsSmall.Images.Add("XslTransform", sysImg)
        lCatIconsLarge.Images.Add("XslTransform", sysImg)

        lIconsSmall.Images.Add("RsaSignAndEncrypt", My.Resources.certificate_ok)
        lIconsLarge.Images.Add("RsaSignAndEncrypt", My.Resources.certificate_ok1)
        lCatIconsSmall.Images.Add("RsaSignAndEncrypt", sysImg)
        lCatIconsLarge.Images.Add("RsaSignAndEncrypt", sysImg)

        lIconsSmall.Images.Add("RsaDecryptAndVerify", My.Resources.certificate_ok)
        lIconsLarge.Images.Add("RsaDecryptAndVerify", My.Resources.certificate_ok1)
        lCatIconsSmall.Images.Add("RsaDecryptAndVerify", sysImg)
        lCatIconsLarge.Images.Add("RsaDecryptAndVerify", sysImg)

        lIconsSmall.Images.Add("MSreport", My.Resources.MSreport_16)
        lIconsLarge.Images.Add("MSreport", My.Resources.MSreport_32)
        lCatIconsSmall.Images.Add("MSreport", sysImg)
        lCatIconsLarge.Images.Add("MSreport", sysImg)

        lIconsSmall.Images.Add("XMLupdate", My.Resources.xsl_16)
        lIconsLarge.Images.Add("XMLupdate", My.Resources.xsl_32)
        lCatIconsSmall.Images.Add("XMLupdate", sysImg)
        lCatIconsLarge.Images.Add("XMLupdate", sysImg)

        lIconsSmall.Images.Add("SignXML", My.Resources.document_tag_edit1)
        lIconsLarge.Images.Add("SignXML", My.Resources.document_tag_edit)
        lCatIconsSmall.Images.Add("SignXML", sysImg)
        lCatIconsLarge.Images.Add("SignXML", sysImg)

        lIconsSmall.Images.Add("CreateXMLenvelope", My.Resources.document_tag_earth1)
        lIconsLarge.Images.Add("CreateXMLenvelope", My.Resources.document_tag_earth)
        lCatIconsSmall.Images.Add("CreateXMLenvelope", sysImg)
        lCatIconsLarge.Images.Add("CreateXMLenvelope", sysImg)

        ' These icons are added whether or not the PaymentAnalyze check passed, so the icon lists
        ' can have a PaymentAnalyze entry that ModName never returns.
        lIconsSmall.Images.Add("PaymentAnalyze", My.Resources.cash_register_view1)
        lIconsLarge.Images.Add("PaymentAnalyze", My.Resources.cash_register_view)
        lCatIconsSmall.Images.Add("PaymentAnalyze", sysImg)
        lCatIconsLarge.Images.Add("PaymentAnalyze", sysImg)

        lIconsSmall.Images.Add("PgpEncrypt", My.Resources.document_text_lock1)
        lIconsLarge.Images.Add("PgpEncrypt", My.Resources.document_text_lock)
        lCatIconsSmall.Images.Add("PgpEncrypt", sysImg)
        lCatIconsLarge.Images.Add("PgpEncrypt", sysImg)

        lIconsSmall.Images.Add("PgpDecrypt", My.Resources.document_text_lock1)
        lIconsLarge.Images.Add("PgpDecrypt", My.Resources.document_text_lock)
        lCatIconsSmall.Images.Add("PgpDecrypt", sysImg)
        lCatIconsLarge.Images.Add("PgpDecrypt", sysImg)

        lIconsSmall.Images.Add("PgpSignAndEncrypt", My.Resources.document_text_certificate1)
        lIconsLarge.Images.Add("PgpSignAndEncrypt", My.Resources.document_text_certificate)
        lCatIconsSmall.Images.Add("PgpSignAndEncrypt", sysImg)
        lCatIconsLarge.Images.Add("PgpSignAndEncrypt", sysImg)

        lIconsSmall.Images.Add("SmsService", My.Resources.sms)
        lIconsLarge.Images.Add("SmsService", My.Resources.sms1)
        lCatIconsSmall.Images.Add("SmsService", sysImg)
        lCatIconsLarge.Images.Add("SmsService", sysImg)

        lIconsSmall.Images.Add("RunScript", My.Resources.code1)
        lIconsLarge.Images.Add("RunScript", My.Resources.code)
        lCatIconsSmall.Images.Add("RunScript", sysImg)
        lCatIconsLarge.Images.Add("RunScript", sysImg)

    End Sub

    ''' <summary>
    ''' Properties: Get a tool specific properties-dialog for the user to fill,
    ''' this proprieties-dialog is called through the plugin-call
    ''' </summary>
    ''' <param name="PluginName"></param>
    ''' <param name="CommandData"></param>
    ''' <param name="wOwner"></param>
    ''' <param name="bTestMode"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Properties(ByVal PluginName As String, ByVal CommandData As String, ByVal wOwner As System.Windows.Forms.IWin32Window, Optional ByVal bTestMode As Boolean = False) As String
        ' Sets up the shared state a settings form reads, opens the form chosen by PluginName, and
        ' returns the string from PrepareNewVariables. An unknown name, or any exception, returns
        ' an empty string. Settings and SettingsRuntime must already have been set, because their
        ' Rows(0) are read here.
        Try
            Dim frmTool As Form = Nothing

            ' gData always ends up with MAXDATA + 1 entries, so a form can read any index from 0
            ' to MAXDATA without a bounds check. Extra fields past MAXDATA are dropped, and padded
            ' ones are Nothing. For example, with MAXDATA 20, "a" & MASTER_SEP_5 & "b" fills
            ' indexes 0 and 1 and leaves 2 to 20 as Nothing.
            If CommandData <> "" Then
                'Get the arguments
                gData = Split(CommandData, MASTER_SEP_5)
                ReDim Preserve gData(MAXDATA)
            Else
                'Prepare empty data
                ReDim gData(MAXDATA)
            End If

            'Always start with evaluate property cancel
            gSettingsRuntime.Rows(0)("SetupCanceled") = False

            'Set the global variables lists
            VariablesNew = New Collection         'Runtime
            ' Both lists are recreated empty on every call, so variables added in an earlier
            ' dialog do not carry over to this one.
            VariablesSharedNew = New Collection   'Runtime

            'Set the allowable variables types
            gAllowAddVar = gSettings.Rows(0)("AllowAddVar")
            ' Both flags come from the Settings table, so Settings must be set before the first
            ' Properties call.
            gAllowAddSharedVar = gSettings.Rows(0)("AllowAddSharedVar")

            'Create the tool's name
            gPluginName = PluginName

            'Create the tool's form
            Select Case PluginName.ToUpper
                ' Matching is on the uppercased name, so any casing of a command name opens the
                ' same form. A name with no case here leaves frmTool as Nothing, and the function
                ' returns an empty string without opening anything.
                Case "SETVARIABLE"
                    frmTool = New frmCommandSetVariable
                Case "KILLPROCESS"
                    frmTool = New frmCommandKillProces
                Case "RUNVBSCRIPT"
                    frmTool = New frmCommandRunVBscript
                Case "INDESIGNAUTOMATION"
                    frmTool = New frmCommandInDesignAutomation
                Case "PHOTOSHOPAUTOMATION"
                    frmTool = New frmCommandPhotoshopAutomation
                Case "RUNJSCRIPT"
                    frmTool = New frmCommandRunJscript
                Case "RUNVBDOTNETCODE"
                    frmTool = New frmCommandRunVBdotnetCode
                Case "RUNCSHARPDOTNETCODE"
                    frmTool = New frmCommandRunCsharpDotNetCode
                Case "READEXIF"
                    frmTool = New frmCommandReadEXIF
                Case "XMLFORMAT"
                    frmTool = New frmCommandXMLformat
                Case "PSEXEC"
                    frmTool = New frmCommandPSEXEC
                Case "BASE64DECODE"
                    frmTool = New frmCommandBase64Decode
                Case "BASE64ENCODE"
                    frmTool = New frmCommandBase64Encode
                Case "DECODEXML"
                    frmTool = New frmCommandDecodeXML
                Case "HMACSIGN"
                    frmTool = New frmCommandHMACsign
                Case "SIE-IMPORT"
                    frmTool = New frmCommandSIEimport
                Case "ISSUU-UPLOAD"
                    frmTool = New frmCommandISSUU_upload
                Case "CURL"
                    frmTool = New frmCommandCurl
                Case "XSLTRANSFORM"
                    frmTool = New frmCommandXslTransform
                Case "RSASIGNANDENCRYPT"
                    frmTool = New frmCommandRsaSignAndEncrypt
                Case "RSADECRYPTANDVERIFY"
                    frmTool = New frmCommandRsaDecryptAndVerify
                Case "MSREPORT"
                    frmTool = New frmCommandMSreport
                Case "XMLUPDATE"
                    frmTool = New frmCommandXMLupdate
                Case "SIGNXML"
                    frmTool = New frmCommandSignXML
                Case "CREATEXMLENVELOPE"
                    frmTool = New frmCommandCreateXMLenvelope
                Case "PGPENCRYPT"
                    frmTool = New frmCommandPgpEncrypt
                Case "PGPDECRYPT"
                    frmTool = New frmCommandPgpDecrypt
                Case "PGPSIGNANDENCRYPT"
                    frmTool = New frmCommandPgpSignAndEncrypt
                Case "PAYMENTANALYZE"
                    frmTool = New frmCommandPaymentAnalyze
                Case "SMSSERVICE"
                    frmTool = New frmCommandSmsService
                Case "RUNSCRIPT"
                    frmTool = New frmCommandRunScript
            End Select

            ' myActiveForm is set before the form is shown, so other code can reach the open form
            ' while it runs.
            If Not frmTool Is Nothing Then
                myActiveForm = frmTool
                ' Using disposes the form when the block ends, including after a test-mode Show,
                ' so a caller cannot keep a reference to it.
                Using (frmTool)
                    ' Test mode shows the form without blocking, repaints it and waits one second,
                    ' so SetupCanceled stays False. In normal mode, any result other than OK,
                    ' including closing the window, sets SetupCanceled to True.
                    If bTestMode Then
                        frmTool.Show()
                        frmTool.Refresh()
                        System.Threading.Thread.Sleep(1000)
                    Else
                        If frmTool.ShowDialog(wOwner) <> Windows.Forms.DialogResult.OK Then gSettingsRuntime.Rows(0)("SetupCanceled") = True
                    End If
                End Using
                ' PrepareNewVariables runs after the form is closed and disposed, whether the user
                ' confirmed or cancelled.
                Return PrepareNewVariables()
            End If

        Catch ex As Exception
            ' Errors here are shown to the user rather than logged, and the flow continues to the
            ' empty return below.
            MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        'Prepare empty return
        Return ""
    End Function

    ''' <summary>
    ''' Execute: Execute the plugin
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Execute(ByVal PluginName As String, ByVal Data As String(), ByVal DataOrg As String(), Optional ByVal bTestMode As Boolean = False)
        ' Runs the module chosen by PluginName with Data and DataOrg. In test mode nothing runs
        ' and no output is reset, so RunError, UpdatedVariables and the record objects keep their
        ' values from before.
        Try
            If bTestMode Then Exit Sub

            ' When the license check failed, only a message is logged; gError and the outputs are
            ' not reset in that case.
            If gRegistered Then

                'Run the tool
                gCommandName = PluginName

                'Reset run-flags
                gError = False

                'Reset variables that will be returned to the system
                gUpdatedVariables.Rows.Clear()

                'Reset the recordset-object
                gRecordData = New DataTable
                ' These resets come before the dispatch so a module starts with no error flag, no
                ' returned variables and empty record objects, and nothing from an earlier run
                ' reaches the host.
                gRecordDataSet = New DataSet

                ' Names are matched uppercased, as in Properties. Any name without a case here,
                ' whatever Properties accepts for it, reaches Case Else and is only logged.
                Select Case PluginName.ToUpper
                    Case "KILLPROCESS"
                        modKillProcess.RunKillProcess(Data, DataOrg)

                    Case "RUNVBSCRIPT"
                        modRunVBscript.RunRunVBscript(Data, DataOrg)

                    Case "INDESIGNAUTOMATION"
                        modInDesignAutomation.RunInDesignAutomation(Data, DataOrg)

                    Case "PHOTOSHOPAUTOMATION"
                        modPhotoshopAutomation.RunPhotoshopAutomation(Data, DataOrg)

                    Case "RUNJSCRIPT"
                        modRunJscript.RunRunJscript(Data, DataOrg)

                    Case "RUNVBDOTNETCODE"
                        modRunVBDotNetCode.RunRunVBDotNetCode(Data, DataOrg)

                    Case "RUNCSHARPDOTNETCODE"
                        modRUNCsharpDotNetCode.RunRunCSharpDotNetCode(Data, DataOrg)

                    Case "READEXIF"
                        modReadEXIF.RunReadEXIF(Data, DataOrg)

                    Case "XMLFORMAT"
                        modXMLformat.RunXMLformat(Data, DataOrg)

                    Case "PSEXEC"
                        modPSEXEC.RunPSEXEC(Data, DataOrg)

                    Case "BASE64DECODE"
                        modBase64Decode.RunBase64Decode(Data, DataOrg)

                    Case "BASE64ENCODE"
                        modBase64Encode.RunBase64Encode(Data, DataOrg)

                    Case "DECODEXML"
                        modDecodeXML.RunDecodeXML(Data, DataOrg)

                    Case "HMACSIGN"
                        modHMACsign.RunHMACsign(Data, DataOrg)

                    Case "SIE-IMPORT"
                        modSIEimport.RunSIEimport(Data, DataOrg)

                    Case "ISSUU-UPLOAD"
                        modISSUUupload.RunISSUUupload(Data, DataOrg)

                    Case "CURL"
                        modCurl.RunCurl(Data, DataOrg)

                    Case "XSLTRANSFORM"
                        modXslTransform.RunXslTransform(Data, DataOrg)

                    Case "RSASIGNANDENCRYPT"
                        modRsaSignAndEncrypt.RunRsaSignAndEncrypt(Data, DataOrg)

                    Case "RSADECRYPTANDVERIFY"
                        modRsaDecryptAndVerify.RunRsaDecryptAndVerify(Data, DataOrg)

                    Case "MSREPORT"
                        modMSreport.RunMSreport(Data, DataOrg)

                    Case "XMLUPDATE"
                        modXMLupdate.RunXMLupdate(Data, DataOrg)

                    Case "SIGNXML"
                        modSignXML.RunSignXML(Data, DataOrg)

                    Case "CREATEXMLENVELOPE"
                        modCreateXMLenvelope.RunCreateXMLenvelope(Data, DataOrg)

                    Case "PGPENCRYPT"
                        modPgpEncrypt.RunPgpEncrypt(Data, DataOrg)

                    Case "PGPDECRYPT"
                        modPgpDecrypt.RunPgpDecrypt(Data, DataOrg)

                    Case "PGPSIGNANDENCRYPT"
                        modPgpSignAndEncrypt.RunPgpSignAndEncrypt(Data, DataOrg)

                    Case "PAYMENTANALYZE"
                        modPaymentAnalyze.RunPaymentAnalyze(Data, DataOrg)

                    Case "SMSSERVICE"
                        modSmsService.RunSmsService(Data, DataOrg)

                    Case "RUNSCRIPT"
                        'Changed to unified language script
                        modRunScript.RunScript(Data, DataOrg)

                    ' An unknown name is logged and Execute returns normally; gError is not set
                    ' here.
                    Case Else
                        'Missing command/module
                        LogMessage(">>> ERROR: " & PluginName & " is unknown!", LogMessageEnum.eError, True)

                End Select
            Else
                'Not registered
                LogMessage(">>> ERROR: " & PluginName & " is not registered!", LogMessageEnum.eError, True)
            End If

        Catch ex As Exception
            ' An exception from a module is logged and not rethrown, so the host sees a normal
            ' return.
            LogMessage(">>> ERROR in Execute: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

#End Region

End Class
