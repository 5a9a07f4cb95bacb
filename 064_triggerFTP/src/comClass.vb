Imports System.Runtime.InteropServices ' Used for COM Components (Interop)
Imports System.Reflection

<ComClass(comClass.ClassId, comClass.InterfaceId, comClass.EventsId)> _
Public Class comClass : Implements IDisposable

#Region "COM Registration"

    ' These  GUIDs provide the COM identity for this class 
    ' and its COM interfaces. If you change them, existing 
    ' clients will no longer be able to access the class.
    Public Const ClassId As String = "92ab8f14-a1ed-4af8-ac8b-e83937c9efe3"
    Public Const InterfaceId As String = "9b06a1e2-8c38-4546-b8ff-d95aa306fabe"
    Public Const EventsId As String = "c2321491-0df3-4794-a7ed-1bfca55370c8"

#End Region

#Region "Class Variables"

    ' That local copy of the Property 
    Private lAuthor As String
    Private lInfo As String
    Private lTriggerName As String

    Private lImageSmall As ImageList = New ImageList
    Private lImageLarge As ImageList = New ImageList

    ' A creatable COM class must have a Public Sub New() 
    ' with no parameters. Otherwise, the class will not be 
    ' registered in the COM registry and cannot be created 
    ' via CreateObject
    Public Sub New()
        MyBase.New()
        Try

            ' Trigger Details (made Private)
            modEncryption.SET_MASTER_SEPARATORS()

            ' Trigger/Application details (used for DB administration)
            gInfo = New ProductInfo With {.ApplicationID = "FTP"}

            ' Determine known objects
            PluginInit()
            gDatabase = New Collection
            gDatabasePresets = New Collection

            Dim DC As New DongleCode()
            ' The licence is checked once at construction. Registered returns this cached result.
            gRegistered = DC.CheckLicense()

            ' Depends on SET_MASTER_SEPARATORS having run earlier in this constructor. A copy of
            ' this name is the ImageList key used by Init and the image properties.
            gTriggerName = "FTP" & MASTER_SEP_M & "FTP Hotfolder"
            lTriggerName = gTriggerName

            lAuthor = "BranoNix Holding BV"
            lInfo = "Trigger FTP:native"
        Catch ex As Exception
            ' Errors are logged, not rethrown, so COM creation still succeeds. The object may then
            ' be only partly set up.
            LogEvent(">>> ERROR in Base.New: " & ex.Message, EventLogEntryType.Error)
        End Try
    End Sub

#End Region

#Region "OOP Implementation"

    Private _disposed As Boolean = False

    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    Protected Overridable Overloads Sub Dispose(disposing As Boolean)
        If Not _disposed Then
            Try
                If disposing Then
                    ' Additional clean-up hereafter
                    lImageSmall.Dispose()
                    lImageLarge.Dispose()

                    ' Shared code
                    ShutdownPlugin()
                End If

                ' Set only if cleanup succeeded. If ShutdownPlugin throws, a later Dispose call
                ' runs the whole cleanup again.
                _disposed = True
            Catch ex As Exception
                LogEvent(ex.Message, EventLogEntryType.Error)
            End Try
        End If

    End Sub

#End Region

#Region "Properties"

    Public WriteOnly Property AllowTest() As Boolean
        Set(value As Boolean)
            gAllowTest = value
        End Set
    End Property

    Public WriteOnly Property Settings() As DataTable
        Set(value As DataTable)
            gSettingsTriggers = value

            'fill ACRlist with Triggers
            gACRlist = New Collection

            ' Needs at least one row; only row 0 is read.
            If gSettingsTriggers.Rows(0)("ACRlist").ToString <> "" Then

                Dim ACRarr() As String = Split(gSettingsTriggers.Rows(0)("ACRlist").ToString, MASTER_SEP_5, -1, CompareMethod.Text)
                For Each sValue As String In ACRarr
                    If sValue <> "" Then
                        Dim clsMyTrigger As New clsTrigger
                        ' Each entry must contain MASTER_SEP_2, or the index (1) on the next line
                        ' throws. This setter has no Try, so the exception reaches the caller.
                        clsMyTrigger.varTrigger = Split(sValue, MASTER_SEP_2, -1, CompareMethod.Text)(0)
                        clsMyTrigger.varDescription = Split(sValue, MASTER_SEP_2, -1, CompareMethod.Text)(1)
                        gACRlist.Add(clsMyTrigger)
                    End If
                Next
            End If

        End Set
    End Property


    ''' <summary>
    ''' Reading this property has a side effect: once Properties has filled gData, the getter first
    ''' writes gData back into SetupData of row 0, then returns the table.
    ''' </summary>
    Public Property SettingsRuntime() As DataTable
        Get
            ' write 'gData' array to gSettingsTriggersRuntime
            If Not gData Is Nothing Then
                Dim sTemp As String = ""
                For Each sEntry As String In gData
                    sTemp &= sEntry & MASTER_SEP_5
                Next

                ' Drops the one trailing separator added by the loop. For example, {"a","b"}
                ' builds "a" & sep & "b" & sep, which trims to "a" & sep & "b". Nothing slots left
                ' by the padding in Properties join as empty fields, so the saved string keeps all
                ' MAXDATA+1 positions.
                If sTemp <> "" Then sTemp = sTemp.Substring(0, sTemp.Length - MASTER_SEP_5.Length)
                gSettingsTriggersRuntime.Rows(0)("SetupData") = sTemp
            End If

            Return gSettingsTriggersRuntime
        End Get
        Set(value As DataTable)
            gSettingsTriggersRuntime = value

            ' Needs at least one row. Exceptions are not caught here. DBO is copied into gInfo,
            ' which the constructor creates.
            gInfo.DBO = gSettingsTriggersRuntime.Rows(0)("DBO")
            'fill Presets List with triggers
            gPresetList = New Collection

            If gSettingsTriggersRuntime.Rows(0)("PresetList").ToString <> "" Then

                ' PresetList entries are separated by ":", not MASTER_SEP_5. Only the part before
                ' MASTER_SEP_2 is kept.
                Dim PresetList() As String = Split(gSettingsTriggersRuntime.Rows(0)("PresetList").ToString, ":", -1, CompareMethod.Text)
                For Each sValue As String In PresetList
                    If sValue <> "" Then
                        gPresetList.Add(Split(sValue, MASTER_SEP_2, -1, CompareMethod.Text)(0))
                    End If
                Next
            End If

        End Set
    End Property

    ''' <summary>
    ''' Used for setting database object values
    ''' </summary>
    ''' <value>The DBO table</value>
    ''' <returns></returns>
    Public Property SettingsDB() As DataTable
        Get
            SettingsDB = gSettingsTriggersDB
        End Get
        Set(value As DataTable)
            gSettingsTriggersDB = value

            ' Any parse failure is logged here. gDBlog then keeps the fields assigned before
            ' the failing one, and the rest keep their earlier values.
            Try
                'Fill DBlog for later use even if preset is in use
                With gDBlog
                    If gSettingsTriggersDB.Rows(0)("DBlogConfig").ToString() <> "" Then
                        ' DBlogConfig holds 14 fields split by MASTER_SEP_5, in the fixed order
                        ' assigned below. Fields 0 and 8 must parse as integers, and field 2 must
                        ' be a DatabaseDriver member name. For example, a field 0 of "30" gives a
                        ' 30 second connection timeout.
                        .dbConnectionTimeout = Integer.Parse(Split(gSettingsTriggersDB.Rows(0)("DBlogConfig").ToString(), MASTER_SEP_5, -1, CompareMethod.Text)(0))
                        .dbDB = Split(gSettingsTriggersDB.Rows(0)("DBlogConfig").ToString(), MASTER_SEP_5, -1, CompareMethod.Text)(1)
                        .dbDriver = DirectCast([Enum].Parse(GetType(DatabaseDriver), Split(gSettingsTriggersDB.Rows(0)("DBlogConfig").ToString(), MASTER_SEP_5, -1, CompareMethod.Text)(2)), DatabaseDriver)
                        .dbDSN = Split(gSettingsTriggersDB.Rows(0)("DBlogConfig").ToString(), MASTER_SEP_5, -1, CompareMethod.Text)(3)
                        .dbMDB = Split(gSettingsTriggersDB.Rows(0)("DBlogConfig").ToString(), MASTER_SEP_5, -1, CompareMethod.Text)(4)
                        .dbName = Split(gSettingsTriggersDB.Rows(0)("DBlogConfig").ToString(), MASTER_SEP_5, -1, CompareMethod.Text)(5)
                        .dbPersistSecurityInfo = Split(gSettingsTriggersDB.Rows(0)("DBlogConfig").ToString(), MASTER_SEP_5, -1, CompareMethod.Text)(6)
                        .dbPWD = Split(gSettingsTriggersDB.Rows(0)("DBlogConfig").ToString(), MASTER_SEP_5, -1, CompareMethod.Text)(7)
                        .dbQueryTimeout = Integer.Parse(Split(gSettingsTriggersDB.Rows(0)("DBlogConfig").ToString(), MASTER_SEP_5, -1, CompareMethod.Text)(8))
                        .dbServer = Split(gSettingsTriggersDB.Rows(0)("DBlogConfig").ToString(), MASTER_SEP_5, -1, CompareMethod.Text)(9)
                        .dbTrustedConnection = Split(gSettingsTriggersDB.Rows(0)("DBlogConfig").ToString(), MASTER_SEP_5, -1, CompareMethod.Text)(10)
                        .dbType = Split(gSettingsTriggersDB.Rows(0)("DBlogConfig").ToString(), MASTER_SEP_5, -1, CompareMethod.Text)(11)
                        .dbUID = Split(gSettingsTriggersDB.Rows(0)("DBlogConfig").ToString(), MASTER_SEP_5, -1, CompareMethod.Text)(12)
                        .dbUseLogonIdentity = Split(gSettingsTriggersDB.Rows(0)("DBlogConfig").ToString(), MASTER_SEP_5, -1, CompareMethod.Text)(13)
                    End If

                End With
            Catch ex As Exception
                LogEvent(">>> ERROR in SettingsDB: " & ex.Message, EventLogEntryType.Error)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Used for setting Record Data
    ''' </summary>
    ''' <value>Read/Write</value>
    ''' <returns>Dataset with all records from Command</returns>
    Public ReadOnly Property RecordDataset() As DataSet
        Get
            RecordDataset = gRecordDataSet
        End Get
    End Property

    ''' <summary>
    ''' Used for setting Record Data
    ''' </summary>
    ''' <value>Datatable from memory</value>
    ''' <returns></returns>
    Public WriteOnly Property Recordset() As DataTable
        Set(value As DataTable)
            gDataTable = value
        End Set
    End Property

    Public ReadOnly Property RecordData() As DataTable
        Get
            'We expect only 1 Record returned by the Notifier
            RecordData = gRecordData
        End Get
    End Property

    Public Sub OpenLogDatabase()
        ' The log database is opened only if at least one of the three flags is set. CBool throws
        ' on DBNull, and this method has no Try.
        If CBool(gSettingsTriggersRuntime.Rows(0)("Log2Database")) Or CBool(gSettingsTriggersDB.Rows(0)("MonitorWarning")) Or CBool(gSettingsTriggersDB.Rows(0)("MonitorError")) Then
            'Open Database (again)
            modCommon.OpenLogDatabase()
        End If
    End Sub

    Public Sub SetPresetDatabases(ByVal DBpreset As DataTable)
        Try
            gDatabasePresets = New Collection
            For Each row As DataRow In DBpreset.Rows
                Dim myDBpreset As New clsDBpreset
                With myDBpreset
                    .dbName = row("dbName").ToString
                    .dbDescription = row("dbDescription").ToString
                    ' Besides the enum member names, this also accepts "dbmsOracle" for dbOracleMS
                    ' and "dbOracleODP" for dbOracleOLEDB. Any other text leaves dbDriver at its
                    ' default value.
                    Select Case row("dbDriver").ToString.ToString
                        Case "dbmsOracle", DatabaseDriver.dbOracleMS.ToString
                            .dbDriver = DatabaseDriver.dbOracleMS
                        Case DatabaseDriver.dbMYSQL.ToString
                            .dbDriver = DatabaseDriver.dbMYSQL
                        Case DatabaseDriver.dbOdbc.ToString
                            .dbDriver = DatabaseDriver.dbOdbc
                        Case DatabaseDriver.dbOLEDB.ToString
                            .dbDriver = DatabaseDriver.dbOLEDB
                        Case DatabaseDriver.dbOracle.ToString
                            .dbDriver = DatabaseDriver.dbOracle
                        Case "dbOracleODP", DatabaseDriver.dbOracleOLEDB.ToString
                            .dbDriver = DatabaseDriver.dbOracleOLEDB
                        Case DatabaseDriver.dbSQLserver.ToString
                            .dbDriver = DatabaseDriver.dbSQLserver
                        Case DatabaseDriver.dbText.ToString
                            .dbDriver = DatabaseDriver.dbText
                        Case DatabaseDriver.dbXML.ToString
                            .dbDriver = DatabaseDriver.dbXML
                    End Select
                    ' A DBNull or non-numeric value here throws, so the remaining rows are
                    ' skipped. Presets added before that row stay in gDatabasePresets.
                    .dbConnectionTimeout = row("dbConnectionTimeout")
                    .dbQueryTimeout = row("dbQueryTimeout")
                    .dbServer = row("dbServer").ToString
                    .dbDSN = row("dbDSN").ToString
                    .dbUID = row("dbUID").ToString
                    .dbPWD = row("dbPWD").ToString
                    .dbDB = row("dbDB").ToString
                    .dbMDB = row("dbMDB").ToString
                    .dbUseLogonIdentity = row("dbUseLogonIdentity")
                    .dbPersistSecurityInfo = row("dbPersistSecurityInfo")
                End With
                gDatabasePresets.Add(myDBpreset)
            Next
        Catch ex As Exception
            LogEvent(">>> ERROR in SetPresetDatabases: " & ex.Message, EventLogEntryType.Error)
        End Try
    End Sub

    Public ReadOnly Property Registered() As Boolean
        Get
            Return gRegistered
        End Get
    End Property

    Public ReadOnly Property TriggerImageSmall() As Image
        Get
            ' Returns Nothing until Init has added the image under this name.
            Return lImageSmall.Images(lTriggerName)
        End Get
    End Property

    Public ReadOnly Property TriggerImageLarge() As Image
        Get
            Return lImageLarge.Images(lTriggerName)
        End Get
    End Property

    Public ReadOnly Property Info() As String
        Get
            Return lInfo
        End Get
    End Property

    Public ReadOnly Property Author() As String
        Get
            Return lAuthor
        End Get
    End Property

    Public ReadOnly Property Name() As String
        Get
            Return lTriggerName
        End Get
    End Property

    Public ReadOnly Property Version() As String
        Get
            Dim AppAssembly As Assembly = Assembly.GetExecutingAssembly
            Dim AppAssemblyName As System.Reflection.AssemblyName = AppAssembly.GetName
            Return AppAssemblyName.Version.ToString
        End Get
    End Property

    Public Sub SetVariables(ByVal dVariables As DataTable)
        Try
            gVariables = New Collection
            For Each row As DataRow In dVariables.Rows
                Dim myVariable As New clsVariable
                With myVariable
                    .varName = row("varName").ToString
                    myVariable.varGroup = row("varGroup").ToString
                    myVariable.varReadOnly = row("varReadOnly")
                    myVariable.varHidden = row("varHidden")
                    myVariable.varValue = row("varValue").ToString
                End With
                ' The varName is the Collection key, and these keys are case-insensitive. A
                ' duplicate name is skipped and the first one is kept.
                If Not gVariables.Contains(myVariable.varName) Then gVariables.Add(myVariable, myVariable.varName)
            Next

            'BUG: Notifier sometimes does not fill this DataTable properly 
        Catch ex As Exception
            LogEvent(">>> ERROR in SetVariables: " & ex.Message, EventLogEntryType.Error)
        End Try
    End Sub

    Public Sub SetVariablesShared(ByVal dVariables As DataTable)
        Try
            gVariablesShared = New Collection
            For Each row As DataRow In dVariables.Rows
                Dim myVariable As New clsVariable
                With myVariable
                    .varName = row("varName").ToString
                    .varGroup = row("varGroup").ToString
                    .varReadOnly = row("varReadOnly")
                    .varHidden = row("varHidden")
                    .varValue = row("varValue").ToString
                End With
                ' Same rule as SetVariables: a duplicate varName is skipped and the first one is
                ' kept.
                If Not gVariablesShared.Contains(myVariable.varName) Then gVariablesShared.Add(myVariable, myVariable.varName)
            Next

        Catch ex As Exception
            LogEvent(">>> ERROR in SetVariablesShared: " & ex.Message, EventLogEntryType.Error)
        End Try
    End Sub

    Public Sub SetVariableGroups(ByVal dGroups As DataTable)
        gVarGroups = New Collection
        For Each row As DataRow In dGroups.Rows
            Dim myGroup As New clsGroups
            With myGroup
                .varName = row("varName").ToString
            End With
            ' Unlike the variable setters, this has no Try, so a missing column reaches the
            ' caller.
            gVarGroups.Add(myGroup)
        Next
    End Sub

#End Region

#Region "Methods"

    Public Sub Init()
        Try
            ' Initial actions, if any, to be executed prior to startup
            lImageSmall.ImageSize = New System.Drawing.Size(16, 16)
            lImageSmall.ColorDepth = ColorDepth.Depth32Bit
            ' The key is the plugin name kept in lTriggerName, which Execute does not change, so the
            ' image properties keep finding it.
            lImageSmall.Images.Add(lTriggerName, My.Resources.trigger_ftp_16)

            lImageLarge.ImageSize = New System.Drawing.Size(48, 48)
            lImageLarge.ColorDepth = ColorDepth.Depth32Bit
            lImageLarge.Images.Add(lTriggerName, My.Resources.trigger_ftp_481)

        Catch ex As Exception
            ' Exceptions with a blank message are not logged.
            If ex.Message.Trim <> "" Then LogMessage(">>> ERROR in SetupInit: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    Public Function Properties(ByVal CommandData As String) As String
        Try
            'split CommandData
            If CommandData <> "" Then
                gData = Split(CommandData, MASTER_SEP_5)
                ' Pads or truncates the split fields to exactly MAXDATA+1 entries, so later code
                ' can index any slot up to MAXDATA without a range check. Missing slots stay
                ' Nothing, and fields beyond MAXDATA are dropped.
                ReDim Preserve gData(MAXDATA)
            Else
                ReDim gData(MAXDATA)
            End If

            ' Reset before the dialog opens, so a cancel from an earlier setup does not carry
            ' over.
            gSettingsTriggersRuntime.Rows(0)("SetupCanceled") = False

            VariablesNew = New Collection
            VariablesSharedNew = New Collection

            gAllowAddVar = gSettingsTriggers.Rows(0)("AllowAddVar")
            gAllowAddSharedVar = gSettingsTriggers.Rows(0)("AllowAddSharedVar")
            bInteractive = True

            'Use Windows Form to configure/add a Trigger
            Using S As New frmTriggerSetup
                'Use 'MyActiveForm' object to show windows ON TOP of the TriggerSetup
                myActiveForm = S
                ' Any result other than OK, including closing the window, counts as canceled.
                If S.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    'Nothing changed
                Else
                    gSettingsTriggersRuntime.Rows(0)("SetupCanceled") = True
                End If
            End Using

            ' The new variables are returned only when the dialog completes without an exception.
            ' Otherwise the error is shown and "" is returned.
            Return PrepareNewVariables()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return ""
    End Function

    ''' <summary>
    ''' CommandData(0) must hold the trigger name used for logging. An empty array throws inside the
    ''' Try and gives False.
    ''' </summary>
    Public Function Execute(ByVal CommandData() As String) As Boolean
        Try
            ' Reset Error Collection; not needed but who knows...
            gErrorList = New Collection

            'entry starting the Trigger
            bInteractive = False

            'Set triggername for easy logging
            gTriggerName = CommandData(0)

            ' Write log to database [true | false]
            dbAutoLog = gSettingsTriggersRuntime.Rows(0)("AutoLog")
            ' Reset error counter
            gSettingsTriggersRuntime.Rows(0)("ErrorCounter") = 0

            ' Start execution of the trigger
            Return TriggerFTP(CommandData)

        Catch ex As Exception
            ' The Finally below still runs, so the log database is closed on both success and
            ' failure.
            LogMessage(">>> ERROR in Execute: " & ex.Message, LogMessageEnum.eError, True)
            Return False
        Finally
            'End-of-Trigger: disconnect any connected database(s)
            CloseLogDatabase()
        End Try

    End Function

#End Region

End Class
