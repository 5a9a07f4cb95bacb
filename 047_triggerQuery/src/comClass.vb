' Exposes a COM-visible plugin object through which a host hands configuration tables to the Query
' trigger, opens its setup dialog and runs it. Each setter parses its table or string into shared
' module-level globals (settings tables, the ACR trigger list, preset names, database presets,
' variables and groups) that the setup form and modQuery.TriggerQuery read later. Properties
' splits the stored setup string into gData, shows frmTriggerSetup and returns
' PrepareNewVariables' result, and the SettingsRuntime getter writes gData back into the runtime
' table. Execute resets error state, runs the query and closes the log database on every path. The
' constructor must run first, since it sets the separators and trigger name that the other members
' rely on.
Imports System.Text.RegularExpressions
Imports System.Reflection
Imports System.Security.Cryptography
Imports System.ComponentModel
''' <summary>
''' The three constants below repeat the class, interface and events IDs given in this attribute, so
''' changing one needs the same change in the other.
''' </summary>
<Microsoft.VisualBasic.ComClass("a78623e3-cce4-4514-bfd7-b1d67196082b", "58f6b879-3ae9-4989-9912-02404af338c6", "98bf2fbc-b2bb-47e5-9061-8e8e4165d400")> _
Public Class comClass
    Implements System.IDisposable
    Public Const ClassId As String = "a78623e3-cce4-4514-bfd7-b1d67196082b"
    Public Const InterfaceId As String = "58f6b879-3ae9-4989-9912-02404af338c6"
    Public Const EventsId As String = "98bf2fbc-b2bb-47e5-9061-8e8e4165d400"

    '###########################################################
    '###   D I S P A T C H   S P E C I F I C   C O D E       ###
    '###########################################################
#Region "DispatchCode"
    ''' <summary>
    ''' lAuthor and lInfo are filled by the constructor; the two image lists are filled by Init,
    ''' keyed by gTriggerName, and released in Dispose.
    ''' </summary>
    Private lAuthor As String
    Private lInfo As String
    Private lImageSmall As New System.Windows.Forms.ImageList
    Private lImageLarge As New System.Windows.Forms.ImageList
    ''' <summary>
    ''' Only stores the flag in the shared gAllowTest; nothing here reads it back.
    ''' </summary>
    Public WriteOnly Property AllowTest() As Boolean
        Set(ByVal Value As Boolean)
            gAllowTest = Value
        End Set
    End Property

    ''' <summary>
    ''' Reads only row 0 and rebuilds gACRlist on every set. ACRlist holds entries separated by
    ''' MASTER_SEP_5, each being trigger and description joined by MASTER_SEP_2, so
    ''' "T1&lt;2&gt;first&lt;5&gt;T2&lt;2&gt;second" yields two clsTrigger objects.
    ''' </summary>
    Public WriteOnly Property Settings() As System.Data.DataTable
        Set(ByVal Value As System.Data.DataTable)
            gSettingsTriggers = Value
            gACRlist = New Collection
            If gSettingsTriggers.Rows(0)("ACRlist").ToString <> "" Then
                Dim strConfig As String = gSettingsTriggers.Rows(0)("ACRlist").ToString
                Dim strList() As String = Split(strConfig, MASTER_SEP_5, -1, CompareMethod.Text)
                For Each temp In strList
                    ' Empty entries, such as the one after a trailing MASTER_SEP_5, are skipped.
                    If temp <> "" Then
                        Dim objACR As New clsTrigger
                        ' An entry without MASTER_SEP_2 has no index 1, so the next line throws
                        ' and, with no Try here, the exception reaches the caller; text after a
                        ' second MASTER_SEP_2 is ignored.
                        objACR.varTrigger = Split(temp, MASTER_SEP_2, -1, CompareMethod.Text)(0)
                        objACR.varDescription = Split(temp, MASTER_SEP_2, -1, CompareMethod.Text)(1)
                        gACRlist.Add(objACR)
                    End If
                Next temp
            End If
        End Set
    End Property

    ''' <summary>
    ''' The setter copies DBO into gInfo and rebuilds gPresetList from row 0; the getter first
    ''' writes gData back into SetupData.
    ''' </summary>
    Public Property SettingsRuntime() As System.Data.DataTable
        Set(ByVal Value As System.Data.DataTable)
            gSettingsTriggersRuntime = Value
            gInfo.DBO = gSettingsTriggersRuntime.Rows(0)("DBO")
            gPresetList = New Collection
            If gSettingsTriggersRuntime.Rows(0)("PresetList").ToString <> "" Then
                Dim strConfig As String = gSettingsTriggersRuntime.Rows(0)("PresetList").ToString
                ' Preset entries are separated by ":" rather than MASTER_SEP_5, and only the part
                ' before the first MASTER_SEP_2 is kept, so "P1<2>x:P2" gives P1 and P2.
                Dim strList() As String = Split(strConfig, ":", -1, CompareMethod.Text)
                For Each temp In strList
                    If temp <> "" Then
                        gPresetList.Add(Split(temp, MASTER_SEP_2, -1, CompareMethod.Text)(0))
                    End If
                Next
            End If
        End Set
        Get
            'make sure the data array is copied to the datatable
            If Not gData Is Nothing Then
                ' If Properties has not run, gData is Nothing and SetupData keeps whatever the
                ' host supplied.
                Dim strData As String = ""
                For Each temp In gData
                    ' Elements padded by ReDim are Nothing, which & treats as an empty string; for
                    ' "a", Nothing, "c" the loop builds "a<5><5>c<5>" and the trim below leaves
                    ' "a<5><5>c".
                    strData &= temp & MASTER_SEP_5
                Next
                If strData <> "" Then
                    ' Removes only the final separator, so empty trailing fields still appear as
                    ' separators in SetupData.
                    strData = strData.Substring(0, strData.Length - MASTER_SEP_5.Length)
                End If
                gSettingsTriggersRuntime.Rows(0).Item("SetupData") = strData
            End If
            Return gSettingsTriggersRuntime
        End Get
    End Property

    Public Property SettingsDB() As System.Data.DataTable
        Set(ByVal Value As System.Data.DataTable)
            gSettingsTriggersDB = Value
            Try
                ' DBlogConfig is a fixed 14-field MASTER_SEP_5 list read by position 0 to 13.
                ' Fields 0 and 8 must be integers and field 2 a DatabaseDriver name. Any failure
                ' is caught and logged, and gDBlog keeps the fields set before it.
                If gSettingsTriggersDB.Rows(0)("DBlogConfig").ToString <> "" Then
                    ' When DBlogConfig is empty this block is skipped and gDBlog keeps the object
                    ' from any earlier set.
                    gDBlog = New clsDBpreset
                    ' The same string is split again for each field; a list with fewer than 14
                    ' fields throws at the first missing index.
                    gDBlog.dbConnectionTimeout = Integer.Parse(Split(gSettingsTriggersDB.Rows(0)("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(0))
                    gDBlog.dbDB = Split(gSettingsTriggersDB.Rows(0)("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(1)
                    ' Enum.Parse accepts a DatabaseDriver member name or a numeric string.
                    gDBlog.dbDriver = [Enum].Parse(GetType(DatabaseDriver), Split(gSettingsTriggersDB.Rows(0)("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(2))
                    gDBlog.dbDSN = Split(gSettingsTriggersDB.Rows(0)("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(3)
                    gDBlog.dbMDB = Split(gSettingsTriggersDB.Rows(0)("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(4)
                    gDBlog.dbName = Split(gSettingsTriggersDB.Rows(0)("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(5)
                    gDBlog.dbPersistSecurityInfo = Split(gSettingsTriggersDB.Rows(0)("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(6)
                    gDBlog.dbPWD = Split(gSettingsTriggersDB.Rows(0)("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(7)
                    gDBlog.dbQueryTimeout = Integer.Parse(Split(gSettingsTriggersDB.Rows(0)("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(8))
                    gDBlog.dbServer = Split(gSettingsTriggersDB.Rows(0)("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(9)
                    gDBlog.dbTrustedConnection = Split(gSettingsTriggersDB.Rows(0)("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(10)
                    gDBlog.dbType = Split(gSettingsTriggersDB.Rows(0)("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(11)
                    gDBlog.dbUID = Split(gSettingsTriggersDB.Rows(0)("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(12)
                    gDBlog.dbUseLogonIdentity = Split(gSettingsTriggersDB.Rows(0)("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(13)
                End If
            Catch ex As Exception
                LogEvent(">>> ERROR in SettingsDB: " & ex.Message, EventLogEntryType.Error)

            End Try
        End Set
        Get
            Return gSettingsTriggersDB
        End Get
    End Property

    ''' <summary>
    ''' RecordDataset and RecordData only hand out the shared gRecordDataSet and gRecordData as they
    ''' currently stand.
    ''' </summary>
    Public ReadOnly Property RecordDataset() As System.Data.DataSet
        Get
            Return gRecordDataSet
        End Get
    End Property
    ''' <summary>
    ''' Only stores the table in gDataTable for the query code.
    ''' </summary>
    Public WriteOnly Property Recordset() As System.Data.DataTable
        Set(ByVal Value As System.Data.DataTable)
            gDataTable = Value
        End Set
    End Property

    Public ReadOnly Property RecordData() As System.Data.DataTable
        Get
            Return gRecordData
        End Get
    End Property

    ''' <summary>
    ''' SettingsRuntime and SettingsDB must both be set first, because all three flags are read from
    ''' row 0 of their tables.
    ''' </summary>
    Public Sub OpenLogDatabase()
        ' Or does not short-circuit, so all three flags are converted and a DBNull in any of them
        ' throws even when an earlier flag is True.
        If CBool(gSettingsTriggersRuntime.Rows(0)("Log2Database")) Or _
            CBool(gSettingsTriggersDB.Rows(0)("MonitorWarning")) Or _
            CBool(gSettingsTriggersDB.Rows(0)("MonitorError")) Then
            modCommon.OpenLogDatabase()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds gDatabasePresets from every row; on an error the collection keeps only the rows
    ''' finished before it, and the error is logged.
    ''' </summary>
    Public Sub SetPresetDatabases(ByVal DBpreset As System.Data.DataTable)
        Try
            gDatabasePresets = New Collection
            For Each drwPreset As DataRow In DBpreset.Rows
                Dim clsPreset As New clsDBpreset
                clsPreset.dbName = drwPreset("dbName").ToString
                clsPreset.dbDescription = drwPreset("dbDescription").ToString
                'select the correct driver
                Select Case drwPreset("dbDriver").ToString
                    Case "dbmsOracle", "dbOracleMS"
                        clsPreset.dbDriver = DatabaseDriver.dbOracleMS
                    Case DatabaseDriver.dbMYSQL.ToString
                        clsPreset.dbDriver = DatabaseDriver.dbMYSQL
                    Case DatabaseDriver.dbOdbc.ToString
                        clsPreset.dbDriver = DatabaseDriver.dbOdbc
                    Case DatabaseDriver.dbOLEDB.ToString
                        clsPreset.dbDriver = DatabaseDriver.dbOLEDB
                    Case DatabaseDriver.dbOracle.ToString
                        clsPreset.dbDriver = DatabaseDriver.dbOracle
                    Case "dbOracleODP", DatabaseDriver.dbOracleOLEDB.ToString
                        clsPreset.dbDriver = DatabaseDriver.dbOracleOLEDB
                    Case DatabaseDriver.dbSQLserver.ToString
                        clsPreset.dbDriver = DatabaseDriver.dbSQLserver
                    Case DatabaseDriver.dbText.ToString
                        clsPreset.dbDriver = DatabaseDriver.dbText
                    Case DatabaseDriver.dbXML.ToString
                        clsPreset.dbDriver = DatabaseDriver.dbXML
                End Select
                ' Timeouts and the two flags rely on implicit conversion from the row object, so a
                ' DBNull there throws and ends the loop.
                clsPreset.dbConnectionTimeout = drwPreset("dbConnectionTimeout")
                clsPreset.dbQueryTimeout = drwPreset("dbQueryTimeout")
                clsPreset.dbServer = drwPreset("dbServer").ToString
                ' Each *Org field keeps a second copy of the connection value as loaded, so the
                ' working field can change while the loaded value stays available.
                clsPreset.dbServerOrg = clsPreset.dbServer
                clsPreset.dbDSN = drwPreset("dbDSN").ToString
                clsPreset.dbDSNOrg = clsPreset.dbDSN
                clsPreset.dbUID = drwPreset("dbUID").ToString
                clsPreset.dbUIDOrg = clsPreset.dbUID
                clsPreset.dbPWD = drwPreset("dbPWD").ToString
                clsPreset.dbPWDOrg = clsPreset.dbPWD
                clsPreset.dbDB = drwPreset("dbDB").ToString
                clsPreset.dbDBOrg = clsPreset.dbDB
                clsPreset.dbMDB = drwPreset("dbMDB").ToString
                clsPreset.dbMDBOrg = clsPreset.dbMDB
                clsPreset.dbUseLogonIdentity = drwPreset("dbUseLogonIdentity")
                clsPreset.dbPersistSecurityInfo = drwPreset("dbPersistSecurityInfo")

                gDatabasePresets.Add(clsPreset)
            Next
        Catch error_ As System.Exception
            LogEvent(">>> ERROR in SetPresetDatabases: " & error_.Message, EventLogEntryType.Error)
        End Try
    End Sub

    ''' <summary>
    ''' gRegistered is computed once by the constructor from the license check.
    ''' </summary>
    Public ReadOnly Property Registered() As Boolean
        Get
            Return gRegistered
        End Get
    End Property

    ''' <summary>
    ''' Looks up by gTriggerName; before Init runs the list holds no such key and the lookup returns
    ''' Nothing.
    ''' </summary>
    Public ReadOnly Property TriggerImageSmall() As System.Drawing.Image
        Get
            Return lImageSmall.Images(gTriggerName)
        End Get
    End Property

    Public ReadOnly Property TriggerImageLarge() As System.Drawing.Image
        Get
            Return lImageLarge.Images(gTriggerName)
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
            Return gTriggerName
        End Get
    End Property

    ''' <summary>
    ''' Reports the version of the assembly that contains this class.
    ''' </summary>
    Public ReadOnly Property Version() As String
        Get
            Return Assembly.GetExecutingAssembly().GetName().Version.ToString
        End Get
    End Property

    Public WriteOnly Property DSNlist() As String
        Set(ByVal Value As String)
            gDSNlist = Value
        End Set
    End Property
    ''' <summary>
    ''' The greedy first group splits at the last MASTER_SEP_7, so "host&lt;7&gt;id" gives host and
    ''' id, while "a&lt;7&gt;b&lt;7&gt;c" gives "a&lt;7&gt;b" and "c".
    ''' </summary>
    Public WriteOnly Property RemoteServer() As String
        Set(ByVal Value As String)
            If Value.Contains(MASTER_SEP_7) Then
                ' If either side of the separator is empty the pattern does not match and Replace
                ' returns the whole value to both fields.
                frmMain.lRemoteServer = Regex.Replace(Value, "(.+)" & Regex.Escape(MASTER_SEP_7) & "(.+)", "$1")
                frmMain.serverSessionID = Regex.Replace(Value, "(.+)" & Regex.Escape(MASTER_SEP_7) & "(.+)", "$2")
            Else
                ' Without the separator serverSessionID is not touched and keeps any earlier
                ' session ID.
                frmMain.lRemoteServer = Value
            End If
        End Set
    End Property
    Public WriteOnly Property RemoteConnected() As Boolean
        Set(ByVal Value As Boolean)
            gRemoteConnected = Value
        End Set
    End Property
    ''' <summary>
    ''' Rebuilds gVariables, keyed by name. varReadOnly and varHidden are converted implicitly, so a
    ''' DBNull there stops the loop and leaves the rows read so far.
    ''' </summary>
    Public Sub SetVariables(ByVal dVariables As System.Data.DataTable)
        Try
            gVariables = New Collection
            Dim objVar As clsVariable
            For Each dr As DataRow In dVariables.Rows
                objVar = New clsVariable
                objVar.varName = dr("varName").ToString
                objVar.varGroup = dr("varGroup").ToString
                objVar.varReadOnly = dr("varReadOnly")
                objVar.varHidden = dr("varHidden")
                objVar.varValue = dr("varValue").ToString
                ' Variables are keyed by name, so a row with a duplicate name is skipped and the
                ' first one is kept.
                If Not gVariables.Contains(objVar.varName) Then
                    gVariables.Add(objVar, objVar.varName)
                End If
            Next
        Catch ex As Exception
            LogEvent(">>> ERROR in SetVariables: " & ex.Message, EventLogEntryType.Error)

        End Try
    End Sub
    ''' <summary>
    ''' Same parsing as SetVariables, but fills gVariablesShared, which is kept apart from the
    ''' trigger's own variables.
    ''' </summary>
    Public Sub SetVariablesShared(ByVal dVariables As System.Data.DataTable)
        Try
            gVariablesShared = New Collection
            Dim objVar As clsVariable
            For Each dr As DataRow In dVariables.Rows
                objVar = New clsVariable
                objVar.varName = dr("varName").ToString
                objVar.varGroup = dr("varGroup").ToString
                objVar.varReadOnly = dr("varReadOnly")
                objVar.varHidden = dr("varHidden")
                objVar.varValue = dr("varValue").ToString
                If Not gVariablesShared.Contains(objVar.varName) Then
                    gVariablesShared.Add(objVar, objVar.varName)
                End If
            Next
        Catch ex As Exception
            LogEvent(">>> ERROR in SetVariablesShared: " & ex.Message, EventLogEntryType.Error)

        End Try
    End Sub
    ''' <summary>
    ''' Unlike the variable setters, groups are added without a key or duplicate check, and any
    ''' exception reaches the caller.
    ''' </summary>
    Public Sub SetVariableGroups(ByVal dGroups As System.Data.DataTable)
        gVarGroups = New Collection
        Dim objGroups As clsGroups
        For Each dr As DataRow In dGroups.Rows
            objGroups = New clsGroups
            objGroups.varName = dr("varName").ToString
            gVarGroups.Add(objGroups)
        Next
    End Sub
    ''' <summary>
    ''' Must run after the constructor, because both images are stored under gTriggerName, which the
    ''' constructor sets.
    ''' </summary>
    Public Sub Init()
        Try
            lImageSmall.ImageSize = New Size(16, 16)
            lImageSmall.ColorDepth = ColorDepth.Depth32Bit
            lImageSmall.Images.Add(gTriggerName, My.Resources.trigger_query_16)

            lImageLarge.ImageSize = New Size(48, 48)
            lImageLarge.ColorDepth = ColorDepth.Depth32Bit
            lImageLarge.Images.Add(gTriggerName, My.Resources.trigger_query_48)
        Catch error_ As System.Exception
            ' Errors are logged only when their message is not blank.
            If (error_.Message.Trim <> "") Then
                LogMessage(">>> ERROR in SetupInit: " & error_.Message, LogMessageEnum.eError, True)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Fills gData from the setup string, runs the interactive dialog and returns what
    ''' PrepareNewVariables builds; on an exception it shows a message box and returns "".
    ''' </summary>
    Public Function Properties(ByVal CommandData As String) As String
        Try
            If CommandData <> "" Then
                gData = Split(CommandData, MASTER_SEP_5)
                ' Resizes to MAXDATA + 1 elements: a shorter list is padded with Nothing and a
                ' longer one is cut off after index MAXDATA.
                ReDim Preserve gData(MAXDATA)
            Else
                ReDim gData(MAXDATA)
            End If
            ' Cleared before the dialog so a cancel from an earlier setup does not carry over.
            gSettingsTriggersRuntime.Rows(0)("SetupCanceled") = False 'in case CAL is executed
            ' Emptied before each dialog so that PrepareNewVariables sees only variables added in
            ' this session.
            VariablesNew = New Collection
            VariablesSharedNew = New Collection
            gAllowAddVar = gSettingsTriggers.Rows(0)("AllowAddVar")
            gAllowAddSharedVar = gSettingsTriggers.Rows(0)("AllowAddSharedVar")

            'Call the Triggers's setup for interactive setting
            bInteractive = True
            Using dlg = New frmTriggerSetup   'this Using statement will dispose the dlg object automatically when closing
                myActiveForm = dlg
                ' Any result other than OK, such as closing the window, counts as a cancel;
                ' PrepareNewVariables still runs in both cases.
                If dlg.ShowDialog() <> DialogResult.OK Then ' Dialog: Interactive Setup
                    'setup canceled
                    gSettingsTriggersRuntime.Rows(0)("SetupCanceled") = True
                End If
            End Using
            'handle new variables
            Return PrepareNewVariables()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Clears gErrorList, marks the run as non-interactive, zeroes ErrorCounter and delegates to
    ''' modQuery.TriggerQuery; an exception is logged and gives False.
    ''' </summary>
    Public Function Execute(ByVal CommandData As String()) As Boolean
        Try
            gErrorList = New Collection
            bInteractive = False

            ' AutoLog comes from row 0 of the runtime table, so SettingsRuntime must be set before
            ' Execute.
            dbAutoLog = gSettingsTriggersRuntime.Rows(0)("AutoLog")

            gSettingsTriggersRuntime.Rows(0)("ErrorCounter") = 0 'ALWAYS Reset errorcounter to 0

            Return modQuery.TriggerQuery(CommandData)
        Catch ex As Exception 'catch unexpected error
            LogMessage(">>> ERROR in Execute: " & ex.Message, LogMessageEnum.eError, True)
            Return False
        Finally
            'close the log database if necessary
            CloseLogDatabase()
        End Try
    End Function

    ''' <summary>
    ''' SET_MASTER_SEPARATORS runs first because every setter splits on the MASTER_SEP values. An
    ''' exception is only logged, so if the license check throws, gTriggerName, lAuthor and lInfo
    ''' stay unset.
    ''' </summary>
    Public Sub New()
        Try
            'here we initialize all global objects, e.c.t.
            SET_MASTER_SEPARATORS()
            gInfo = New ProductInfo
            gInfo.ApplicationID = "Database"
            PluginInit()
            gDatabase = New Collection
            gDatabasePresets = New Collection


            Dim dongle As New DongleCode
            gRegistered = dongle.CheckLicense
            gTriggerName = "Query"
            lAuthor = "BranoNix Holding BV"
            lInfo = "Trigger Query:native"

        Catch error_ As System.Exception
            LogEvent(">>> ERROR in Base.New: " & error_.Message, EventLogEntryType.Error)
        End Try
    End Sub

#End Region

#Region " IDispose "

    ''' <summary>
    ''' Makes a second Dispose call do nothing once the first has finished.
    ''' </summary>
    Private _disposed As Boolean = False

    ' Implement IDisposable.
    Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        If Not _disposed Then
            Try
                ' A False argument only sets the flag and skips releasing the image lists and
                ' ShutdownPlugin.
                If disposing Then
                    lImageSmall.Dispose()
                    lImageLarge.Dispose()
                    ShutdownPlugin()
                End If
                ' Set only after cleanup succeeds, so a failed Dispose leaves the flag False and a
                ' later call repeats the whole cleanup.
                _disposed = True
            Catch exp As System.Exception
                LogEvent(exp.Message, EventLogEntryType.Error)
            End Try
        End If
    End Sub

#End Region

End Class
