Imports System.Windows.Forms
Imports System.Drawing
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports System.Data.OleDb
Imports System.Data
Imports Microsoft.VisualBasic
Imports triggerAwsGlacier.modDatabaseObjects

''' <summary>
''' <para>classID   :   {7CA6C06B-2653-4AC1-B52E-AFCC888AF601}</para>
''' <para>InterfaceID   :   {D7E88F8D-987F-4387-94AA-726DF2EC517A}</para>
''' <para>EventsID  :   {EB86B8C9-EFE9-4017-92B2-23364E4C2D7D}</para>
''' </summary>
<ComClass(comClass.ClassId, comClass.InterfaceId, comClass.EventsId)>
Public Class comClass
    Implements IDisposable
    ' A creatable COM class must have a Public Sub New() 
    ' with no parameters, otherwise, the class will not be 
    ' registered in the COM registry and cannot be created 
    ' via CreateObject.
    Public Const ClassId As String = "7ca6c06b-2653-4ac1-b52e-afcc888af601"
    Public Const InterfaceId As String = "d7e88f8d-987f-4387-94aa-726df2ec517a"
    Public Const EventsId As String = "eb86b8c9-efe9-4017-92b2-23364e4c2d7d"

    ' local variable(s) to hold property value(s)
    Private lAuthor As String
    Private lInfo As String

    ' Store list of small icons
    Private lImageSmall As New ImageList
    Private lImageLarge As New ImageList

    Private _disposed As Boolean = False

#Region "Public properties"
    ''' <summary>Set global data in Queue: true = disable normal email processing (queue checking) </summary>
    Public WriteOnly Property AllowTest As Boolean
        Set(value As Boolean)
            gAllowTest = value
        End Set
    End Property ' AllowTest

    ''' <summary>Set Variables setting as DataTable in comClass.vb, readonly in NextAction.vb</summary>
    Public WriteOnly Property Settings As DataTable
        Set(value As DataTable)
            ' Save settings-table in global memory: 
            gSettingsTriggers = value

            ' Set global ACR list:
            gACRlist = New Collection
            ' Reads only the first row, so the table must hold at least one row. Items are split
            ' on MASTER_SEP_5, and each item holds trigger and description separated by
            ' MASTER_SEP_2. An item without MASTER_SEP_2 makes index (1) throw, which leaves the
            ' setter with the entries added so far.
            If gSettingsTriggers.Rows(0).Item("ACRlist").ToString <> "" Then
                Dim sACRlist() As String = Split(gSettingsTriggers.Rows(0).Item("ACRlist").ToString, MASTER_SEP_5, , CompareMethod.Text)
                For Each sListItem As String In sACRlist
                    ' Empty items come from adjacent or trailing separators and are skipped.
                    If sListItem <> "" Then
                        Dim clsList As New clsTrigger
                        clsList.varTrigger = Split(sListItem, MASTER_SEP_2, , CompareMethod.Text)(0)
                        clsList.varDescription = Split(sListItem, MASTER_SEP_2, , CompareMethod.Text)(1)
                        gACRlist.Add(clsList)
                    End If
                Next
            End If
        End Set
    End Property ' Settings

    ''' <summary>Get runtime-settings</summary>
    ''' <value>Runtime-settings to save in Queue</value>
    Public Property SettingsRuntime As DataTable
        Get
            ' Set new SetupData before returning runtime-settings
            If gData IsNot Nothing Then
                Dim sData As String = ""
                For Each sLine As String In gData
                    sData &= sLine & MASTER_SEP_5
                Next
                ' Removes the trailing separator. For example, gData {"a", "b"} gives "a" & sep &
                ' "b" & sep, which is trimmed to "a" & sep & "b". Nothing entries still add a
                ' separator, so field positions are kept.
                If sData <> "" Then sData = sData.Substring(0, sData.Length - MASTER_SEP_5.Length)
                ' The runtime table must already be set and must have a SetupData column in row 0.
                gSettingsTriggersRuntime.Rows(0).Item("SetupData") = sData
            End If

            Return gSettingsTriggersRuntime
        End Get
        Set(value As DataTable)
            ' Set runtime settings previously stored in Queue:
            gSettingsTriggersRuntime = value

            ' Set boolean to set DBO permissions depending on database activity of this trigger type (if any DB Object is used)
            gInfo.DBO = CBool(gSettingsTriggersRuntime.Rows(0).Item("DBO"))

            ' Set global Preset list:
            gPresetList = New Collection
            ' Items here are split on ":" rather than MASTER_SEP_5. Only the part before
            ' MASTER_SEP_2 is stored in the preset list.
            If gSettingsTriggersRuntime.Rows(0).Item("PresetList").ToString <> "" Then
                Dim sPresetList() As String = Split(gSettingsTriggersRuntime.Rows(0).Item("PresetList").ToString, ":", , CompareMethod.Text)
                For Each sListItem As String In sPresetList
                    If sListItem <> "" Then
                        gPresetList.Add(Split(sListItem, MASTER_SEP_2, , CompareMethod.Text)(0))
                    End If
                Next
            End If
        End Set
    End Property ' SettingsRuntime

    ''' <summary>Trigger settings form database</summary>
    Public Property SettingsDB As DataTable
        Get
            Return gSettingsTriggersDB
        End Get
        Set(value As DataTable)
            ' Save settings-table in global memory:
            gSettingsTriggersDB = value

            ' DBlogConfig is one string of 14 fields split on MASTER_SEP_5, in this order:
            ' connection timeout, DB, driver enum name, DSN, MDB, name, persist-security flag,
            ' password, query timeout, server, trusted flag, type, UID, logon-identity flag. A
            ' missing field or a failed parse is logged here, and any gDBlog fields assigned
            ' before the failure keep their new values.
            Try
                ' DB-log activity:
                If gSettingsTriggersDB.Rows(0).Item("DBlogConfig").ToString <> "" Then
                    gDBlog.dbConnectionTimeout = Integer.Parse(Split(gSettingsTriggersDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, , CompareMethod.Text)(0))
                    gDBlog.dbDB = Split(gSettingsTriggersDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, , CompareMethod.Text)(1)
                    gDBlog.dbDriver = CType([Enum].Parse(GetType(DatabaseDriver), Split(gSettingsTriggersDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, , CompareMethod.Text)(2)), DatabaseDriver)
                    gDBlog.dbDSN = Split(gSettingsTriggersDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, , CompareMethod.Text)(3)
                    gDBlog.dbMDB = Split(gSettingsTriggersDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, , CompareMethod.Text)(4)
                    gDBlog.dbName = Split(gSettingsTriggersDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, , CompareMethod.Text)(5)
                    gDBlog.dbPersistSecurityInfo = CBool(Split(gSettingsTriggersDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, , CompareMethod.Text)(6))
                    gDBlog.dbPWD = Split(gSettingsTriggersDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, , CompareMethod.Text)(7)
                    gDBlog.dbQueryTimeout = Integer.Parse(Split(gSettingsTriggersDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, , CompareMethod.Text)(8))
                    gDBlog.dbServer = Split(gSettingsTriggersDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, , CompareMethod.Text)(9)
                    gDBlog.dbTrustedConnection = CBool(Split(gSettingsTriggersDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, , CompareMethod.Text)(10))
                    gDBlog.dbType = Split(gSettingsTriggersDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, , CompareMethod.Text)(11)
                    gDBlog.dbUID = Split(gSettingsTriggersDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, , CompareMethod.Text)(12)
                    gDBlog.dbUseLogonIdentity = CBool(Split(gSettingsTriggersDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, , CompareMethod.Text)(13))
                End If
            Catch ex As Exception
                LogEvent(">>> ERROR in SettingsDB: " & ex.Message, EventLogEntryType.Error)
            End Try
        End Set
    End Property ' SettingsDB

    ''' <summary>Send RecordData to Action</summary>
    ''' <value>RecordData to save in Queue</value>
    Public ReadOnly Property RecordDataset As DataSet
        Get
            Return gRecordDataSet
        End Get
    End Property ' RecordDataset

    ''' <summary>Send RecordData to Action</summary>
    ''' <value>RecordData to save in Queue</value>
    Public WriteOnly Property Recordset As DataTable
        Set(value As DataTable)
            ' Save Data-table in global memory: 
            gDataTable = value
        End Set
    End Property ' Recordset

    ''' <summary>Send RecordData to Action</summary>
    ''' <value>RecordData to save in Queue</value>
    Public ReadOnly Property RecordData As DataTable
        Get
            Return gRecordData
        End Get
    End Property ' RecordData

    ''' <summary>Initializes vault global parameter</summary>
    ''' <value>String: vault name</value>
    Public ReadOnly Property GlacierType As String
        Get
            Return gGlacierType
        End Get
    End Property ' GlacierType
#End Region

#Region "Public methods"
    ''' <summary>
    ''' <para>Open log database on demand</para>
    ''' <para>New in version 4.5  Avoid database connection when NOT required</para>
    ''' </summary>
    Public Sub OpenLogDatabase()
        ' Open Log2Database if activated
        If CBool(gSettingsTriggersRuntime.Rows(0).Item("Log2Database")) _
          Or CBool(gSettingsTriggersDB.Rows(0).Item("MonitorWarning")) _
          Or CBool(gSettingsTriggersDB.Rows(0).Item("MonitorError")) Then
            modCommon.OpenLogDatabase()
        End If
    End Sub ' OpenLogDatabase

    Public Sub SetPresetDatabases(DBpreset As DataTable)
        Try
            ' The collection is replaced before the loop. If a row fails, for example CInt or
            ' CBool on DBNull, the error is logged and only the presets added before that row
            ' remain.
            gDatabasePresets = New Collection
            For Each rowPreset As DataRow In DBpreset.Rows
                Dim pObj As New clsDBpreset
                pObj.dbName = rowPreset("dbName").ToString
                pObj.dbDescription = rowPreset("dbDescription").ToString
                'Set Driver Direct to fix storage type
                Select Case rowPreset("dbDriver").ToString
                    ' Besides the current enum names, the stored names "dbmsOracle" and
                    ' "dbOracleODP" are also accepted and mapped. A driver name matching no case
                    ' leaves dbDriver unassigned here.
                    Case "dbmsOracle", [Enum].GetName(GetType(DatabaseDriver), DatabaseDriver.dbOracleMS)
                        pObj.dbDriver = DatabaseDriver.dbOracleMS
                    Case [Enum].GetName(GetType(DatabaseDriver), DatabaseDriver.dbMYSQL)
                        pObj.dbDriver = DatabaseDriver.dbMYSQL
                    Case [Enum].GetName(GetType(DatabaseDriver), DatabaseDriver.dbOdbc)
                        pObj.dbDriver = DatabaseDriver.dbOdbc
                    Case [Enum].GetName(GetType(DatabaseDriver), DatabaseDriver.dbOLEDB)
                        pObj.dbDriver = DatabaseDriver.dbOLEDB
                    Case [Enum].GetName(GetType(DatabaseDriver), DatabaseDriver.dbOracle)
                        pObj.dbDriver = DatabaseDriver.dbOracle
                    Case "dbOracleODP", [Enum].GetName(GetType(DatabaseDriver), DatabaseDriver.dbOracleOLEDB)
                        pObj.dbDriver = DatabaseDriver.dbOracleOLEDB
                    Case [Enum].GetName(GetType(DatabaseDriver), DatabaseDriver.dbSQLserver)
                        pObj.dbDriver = DatabaseDriver.dbSQLserver
                    Case [Enum].GetName(GetType(DatabaseDriver), DatabaseDriver.dbText)
                        pObj.dbDriver = DatabaseDriver.dbText
                    Case [Enum].GetName(GetType(DatabaseDriver), DatabaseDriver.dbXML)
                        pObj.dbDriver = DatabaseDriver.dbXML
                End Select
                pObj.dbConnectionTimeout = CInt(rowPreset("dbConnectionTimeout"))
                pObj.dbQueryTimeout = CInt(rowPreset("dbQueryTimeout"))
                pObj.dbServer = rowPreset("dbServer").ToString
                pObj.dbDSN = rowPreset("dbDSN").ToString
                pObj.dbUID = rowPreset("dbUID").ToString
                pObj.dbPWD = rowPreset("dbPWD").ToString
                pObj.dbDB = rowPreset("dbDB").ToString
                pObj.dbMDB = rowPreset("dbMDB").ToString
                pObj.dbUseLogonIdentity = CBool(rowPreset("dbUseLogonIdentity"))
                pObj.dbPersistSecurityInfo = CBool(rowPreset("dbPersistSecurityInfo"))

                ' Add object to global collection
                gDatabasePresets.Add(pObj)
            Next
        Catch ex As Exception
            LogEvent(">>> ERROR in SetPresetDatabases: " & ex.Message, EventLogEntryType.Error)
        End Try
    End Sub ' SetPresetDatabases

    ''' <summary>
    ''' License boolean passed on from Core dll.
    ''' </summary>
    ''' <value>TRUE if valid registration dongle is attached.</value>
    Public ReadOnly Property Registered As Boolean
        Get
            Return gRegistered
        End Get
    End Property ' Registered

    ''' <summary>
    ''' Small icon to visualize trigger type in actions task treeView.
    ''' </summary>
    ''' <value>16x16 icon typically (24x24 in Developer Guide).</value>
    Public ReadOnly Property TriggerImageSmall() As Image
        Get
            ' Returns Nothing until Init has added the image under this key.
            Return lImageSmall.Images(gTriggerName)
        End Get
    End Property ' TriggerImageSmall

    ''' <summary>
    ''' Large icon will be shown in wizard form.
    ''' </summary>
    ''' <value>48x48 icon (24x24 in Developer Guide).</value>
    Public ReadOnly Property TriggerImageLarge() As Image
        Get
            Return lImageLarge.Images(gTriggerName)
        End Get
    End Property ' TriggerImageLarge

    ''' <summary>
    ''' Information about this trigger plug-in.
    ''' </summary>
    ''' <value>String with free format.</value>
    Public ReadOnly Property Info() As String
        Get
            Return lInfo
        End Get
    End Property ' Info

    ''' <summary>
    ''' Company who owns the copyright and/or is responsible for maintenance.
    ''' </summary>
    ''' <value>String with free format, like company name; supplier; owner.</value>
    Public ReadOnly Property Author() As String
        Get
            Return lAuthor
        End Get
    End Property ' Author

    ''' <summary>
    ''' Trigger plug-in name used in setup form, in combobox [Choose Trigger type].
    ''' </summary>
    ''' <value>The internal name of this trigger plug-in.</value>
    Public ReadOnly Property Name() As String
        Get
            ' Return the Trigger name
            Return gTriggerName
        End Get
    End Property ' Name

    ''' <summary>
    ''' Version of this plug-in, used in Setup and About section.
    ''' </summary>
    ''' <value>String like 1.2.3.4 (shown as is).</value>
    Public ReadOnly Property Version() As String
        Get
            ' Get the version number
            Return Assembly.GetExecutingAssembly.GetName.Version.ToString
        End Get
    End Property ' Version

    ''' <summary>
    ''' Set global Variables collection used for setup UI (version 2.4).
    ''' </summary>
    ''' <param name="dVariables">DataTable with all variables available.</param>
    Public Sub SetVariables(ByVal dVariables As DataTable)
        ' v4.9.4 Add global collection used by UI
        Try
            ' The collection is rebuilt on every call. Variables are keyed by varName, and
            ' Collection keys ignore case, so a duplicate name is skipped and the first one kept.
            ' A DBNull in a CBool column is logged and keeps only the rows before it.
            gVariables = New Collection
            For Each rowVar As DataRow In dVariables.Rows
                Dim varObj As New clsVariable
                varObj.varName = rowVar("varName").ToString
                varObj.varGroup = rowVar("varGroup").ToString
                varObj.varReadOnly = CBool(rowVar("varReadOnly"))
                varObj.varHidden = CBool(rowVar("varHidden"))
                ' New version 1.1.0 pick up both Value and Description
                varObj.varValue = rowVar("varValue").ToString

                ' Add object to global collection
                If Not gVariables.Contains(varObj.varName) Then gVariables.Add(varObj, varObj.varName)
            Next
        Catch ex As Exception : LogEvent(">>> ERROR in SetVariables: " & ex.Message, EventLogEntryType.Error) : End Try
    End Sub ' SetVariables

    ''' <summary>
    ''' <para>Set global shared-Variables collection used for setup UI (version 4.9.4).</para>
    ''' <para>Shared variables are NOT linked to physical trigger but works for ALL triggers in this environment</para>
    ''' </summary>
    ''' <param name="dVariables">DataTable with all variables available.</param>
    Public Sub SetVariablesShared(ByVal dVariables As DataTable)
        Try
            ' Follows the same rules as SetVariables: a fresh collection on every call, keyed by
            ' varName, a duplicate skipped, and a logged stop at the first failed conversion.
            gVariablesShared = New Collection
            For Each rowVar As DataRow In dVariables.Rows
                Dim varObj As New clsVariable
                varObj.varName = rowVar("varName").ToString
                varObj.varGroup = rowVar("varGroup").ToString
                varObj.varReadOnly = CBool(rowVar("varReadOnly"))
                varObj.varHidden = CBool(rowVar("varHidden"))
                ' New version 1.1.0 pick up both Value and Description
                varObj.varValue = rowVar("varValue").ToString

                ' Add object to global collection
                If Not gVariablesShared.Contains(varObj.varName) Then gVariablesShared.Add(varObj, varObj.varName)
            Next
        Catch ex As Exception : LogEvent(">>> ERROR in SetVariablesShared: " & ex.Message, EventLogEntryType.Error) : End Try
    End Sub ' SetVariablesShared

    ''' <summary>
    ''' Set global Variables-group collection for setup UI.
    ''' </summary>
    ''' <param name="dGroups">DataTable with all groups available.</param>
    Public Sub SetVariableGroups(ByVal dGroups As DataTable)
        ' This method has no Try, so a missing column throws to the host. Groups are added without
        ' a key, so duplicates are kept.
        gVarGroups = New Collection
        For Each rowGroup As DataRow In dGroups.Rows
            Dim varObj As New clsGroups
            varObj.varName = rowGroup("varName").ToString

            ' Add object to global collection
            gVarGroups.Add(varObj)
        Next
    End Sub ' SetVariableGroups
#End Region

    Public Sub Init()
        ' First run!!
        ' It is at this time the Version and Name property are available.
        ' After [Init()], the Properties() and Execute() method will run indepentent of other Trigger types.

        ' All initialization can be done now - do NOT use Properties() and Execute() subs for this purpose!
        Try
            ' Put image in the list with STANDARD dimension 16x16 pixels
            lImageSmall.ImageSize = New Size(16, 16)
            lImageSmall.ColorDepth = ColorDepth.Depth32Bit
            ' The image is stored under the key gTriggerName, which TriggerImageSmall and
            ' TriggerImageLarge use to read it back. Before Init runs, the key lookup returns
            ' Nothing.
            lImageSmall.Images.Add(gTriggerName, My.Resources.trigger_awsglacier_16)

            ' Put image in the list with STANDARD dimension 48x48 pixels
            lImageLarge.ImageSize = New Size(48, 48)
            lImageLarge.ColorDepth = ColorDepth.Depth32Bit
            lImageLarge.Images.Add(gTriggerName, My.Resources.trigger_awsglacier_48)
        Catch ex As Exception
            ' Empty exception messages are not logged.
            If ex.Message.Trim <> "" Then LogMessage(">>> ERROR in SetupInit: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub ' Init

    ''' <summary>
    ''' CommandData fields are split on MASTER_SEP_5 and resized to MAXDATA + 1 entries. Extra
    ''' fields are dropped and missing ones are added as Nothing, so code can index gData up to
    ''' MAXDATA without a bounds check.
    ''' </summary>
    Public Function Properties(ByVal CommandData As String) As String
        ' The HOST will send the current task-action string in CommandData; empty of first time
        ' This module will then
        '   handle the data (show settings as relevant)
        '   set the new data to be saved in return value
        '   set module variable gSettingsTriggersRuntime.Rows(0).Item("SetupCanceled") = TRUE if user pressed [Cancel]
        ' As there may be more than 1 active Trigger, this Sub/function must be able to run multiple times before Execute is called.

        Try
            ' Get current trigger data (if any)
            If CommandData <> "" Then
                ' Split CommandData into array:
                gData = Split(CommandData, MASTER_SEP_5, , CompareMethod.Binary)

                ' Resize array to accomodate ALL values
                ReDim Preserve gData(MAXDATA)
            Else
                ' No data previously saved by user; application-call of Setup
                ReDim gData(MAXDATA)
            End If

            ' !-!-!-!-!-!-!-!-!-!-!-!-!-!-!-!-!-!-!-!-!-!-!-!-!-!-!-!
            ' Set Runtime data - will be saved in Queue after [Ok]
            gSettingsTriggersRuntime.Rows(0).Item("SetupCanceled") = False ' User did NOT press [Cancel] 
            ' !-!-!-!-!-!-!-!-!-!-!-!-!-!-!-!-!-!-!-!-!-!-!-!-!-!-!-!-!-!-!-!-!-!-!-!-!-!-!-!-!-!-!-!

            ' New version 4.9.7 Add/reset "new" variables after EACH run
            VariablesNew = New Collection
            ' Reset on every Properties call, so new variables from an earlier dialog are not
            ' carried into this run.
            VariablesSharedNew = New Collection
            ' These flags come from the Settings table, so Settings must be set before Properties
            ' runs.
            gAllowAddVar = CBool(gSettingsTriggers.Rows(0).Item("AllowAddVar"))
            gAllowAddSharedVar = CBool(gSettingsTriggers.Rows(0).Item("AllowAddSharedVar"))

            ' Instantiate Form Object (Form Frame)
            '---------------------------------------------
            bInteractive = True
            Using frmActivity As New frmTriggerSetup
                ' The form is disposed at End Using, so this reference is only usable while the
                ' dialog is open.
                myActiveForm = frmActivity
                ' Modal RUN:
                If frmActivity.ShowDialog() <> DialogResult.OK Then
                    ' User pressed [Cancel] - do NOT save changes that was done in Properties.
                    gSettingsTriggersRuntime.Rows(0).Item("SetupCanceled") = True
                End If
            End Using
            '=============================================

            ' New version 3.6.0 Set system OR User input NEW variables as TEMPORARY current
            Return PrepareNewVariables()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Reached only after an exception, which has already been shown to the user. An empty
        ' string is returned instead of the prepared variables.
        Return ""
    End Function ' Properties

    ''' <summary>
    ''' The steps run in this order: the error list is reset, the run is marked as non-interactive,
    ''' AutoLog is read, and the error counter is zeroed, all before the main routine. The Finally
    ''' block closes the log database on success, failure and exception alike.
    ''' </summary>
    Public Function Execute(ByVal CommandData() As String) As Boolean
        ' This module will carry out the core work.
        ' When result (TRUE or FALSE) is returned, the HOST will initiate other tasks-actions
        '  depending on the defined action sequence. Things like
        '   - Call another Trigger type (SomethingElse, MailAction, DbAction, WmiAction)
        '   - Perform Unix actions (GzipAction, PgpAction)
        '   - Run some Command line interface, DLL and Windows activities

        ' If there is a need to pick up a value from previous jobs, 
        '   some collection objects (T.B.D.) will be available with settings from those tasks.
        ' (For instance, the last attachment from MailActions can be extracted, renamed and
        '   modified before saved to filesystem or FTP-ed)

        Try
            ' Clear global error message collection
            gErrorList = New Collection

            ' Set global reference to indicate non-interactive run (ADN running as service)
            bInteractive = False

            ' New version 5.0.0 include database auto log calls
            ' Variable defined in modDatabaseObjects.vb
            dbAutoLog = CBool(gSettingsTriggersRuntime.Rows(0).Item("AutoLog"))

            ' Reset autolog error counter
            gSettingsTriggersRuntime.Rows(0).Item("ErrorCounter") = 0

            ' Call main function (all the core has been moved here to be able to run background thread)
            Return modAwsGlacier.TriggerAwsGlacier(CommandData)

        Catch ex As Exception
            ' Exceptions from the main routine are logged and returned as False, so the host sees
            ' a failed action rather than an exception.
            LogMessage(">>> ERROR in Execute: " & ex.Message, LogMessageEnum.eError, True)
            Return False
        Finally
            ' Always close Log database if open
            CloseLogDatabase()
        End Try
    End Function ' Execute

#Region "class utility methods"
    ''' <summary>
    ''' SET_MASTER_SEPARATORS runs first because the Settings, SettingsRuntime and SettingsDB
    ''' setters all split on the MASTER_SEP_* values. gTriggerName is assigned last, so if
    ''' CheckLicense throws, the name stays unset, and Init and the icon properties key their images
    ''' by that name.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        ' Constructor:

        Try
            ' Mandatory init function - set constants:
            SET_MASTER_SEPARATORS()

            ' set global info object
            gInfo = New ProductInfo
            gInfo.ApplicationID = "WebServices"

            ' init session temp variables
            PluginInit()

            ' Step up global database objects collection
            gDatabase = New Collection
            gDatabasePresets = New Collection

            ' Check license (otherwise run in demo mode)
            Dim objDongle As New DongleCode
            gRegistered = objDongle.CheckLicense

            ' Set the general Trigger Plug-in Properties
            '-------------------------------------------
            gTriggerName = "AwsGlacier"
            lAuthor = "BranoNix Holding BV"
            lInfo = "Trigger AwsGlacier:native"
        Catch ex As Exception
            LogEvent(">>> ERROR in Base.New: " & ex.Message, EventLogEntryType.Error)
        End Try
    End Sub ' New

#Region "IDisposable Support"
    ' Do not change or add Overridable to these methods.
    ' Put cleanup code in Dispose(disposing As Boolean).
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    Protected Overridable Sub Dispose(disposing As Boolean)
        ' Repeated Dispose calls do nothing once _disposed is True.
        If Not _disposed Then
            Try
                If disposing Then
                    ' Dispose local objects
                    lImageSmall.Dispose()
                    lImageLarge.Dispose()

                    ' Runs after the icon lists are released, and only on an explicit Dispose,
                    ' never from finalization.
                    ShutdownPlugin()
                End If
                ' _disposed is set only when cleanup finished without an exception, so a failed
                ' cleanup runs again on the next Dispose call.
                _disposed = True
            Catch ex As Exception
                ' A failure here is written to the event log and is not passed on to the caller.
                LogEvent(ex.Message, EventLogEntryType.Error)   ' Sets Application Event code, but NOT object variable in host
            End Try
        End If
    End Sub

#End Region

#End Region

End Class
