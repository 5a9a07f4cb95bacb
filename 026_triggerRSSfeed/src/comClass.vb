Imports System.Reflection

''' <summary>
''' The trigger's face to the engine and the manager, on the pattern of the other triggers' comClass:
''' settings and variables in, Properties for the setup dialog, Execute for one poll (True fires the workflow).
''' </summary>
<Microsoft.VisualBasic.ComClass(comClass.ClassId, comClass.InterfaceId, comClass.EventsId)>
Public Class comClass
    Implements System.IDisposable
    Public Const ClassId As String = "c6b9da7d-27e0-4716-a68a-96f6bbf73ce2"
    Public Const InterfaceId As String = "1ce9660d-8742-4e73-b6d2-f6a0374db782"
    Public Const EventsId As String = "a504f3ef-ef0e-49d0-b436-b00bf4e41c2b"

    Private lAuthor As String
    Private lInfo As String
    Private lImageSmall As New System.Windows.Forms.ImageList
    Private lImageLarge As New System.Windows.Forms.ImageList

    Public WriteOnly Property AllowTest() As Boolean
        Set(ByVal Value As Boolean)
            gAllowTest = Value
        End Set
    End Property

    Public WriteOnly Property Settings() As System.Data.DataTable
        Set(ByVal Value As System.Data.DataTable)
            gSettingsTriggers = Value
            gACRlist = New Collection
            If gSettingsTriggers.Rows(0)("ACRlist").ToString <> "" Then
                For Each temp As String In Split(gSettingsTriggers.Rows(0)("ACRlist").ToString, MASTER_SEP_5, -1, CompareMethod.Text)
                    If temp <> "" Then
                        Dim objACR As New clsTrigger
                        objACR.varTrigger = Split(temp, MASTER_SEP_2, -1, CompareMethod.Text)(0)
                        objACR.varDescription = Split(temp, MASTER_SEP_2, -1, CompareMethod.Text)(1)
                        gACRlist.Add(objACR)
                    End If
                Next temp
            End If
        End Set
    End Property

    Public Property SettingsRuntime() As System.Data.DataTable
        Set(ByVal Value As System.Data.DataTable)
            gSettingsTriggersRuntime = Value
            gInfo.DBO = gSettingsTriggersRuntime.Rows(0)("DBO")
            gPresetList = New Collection
            If gSettingsTriggersRuntime.Rows(0)("PresetList").ToString <> "" Then
                For Each temp As String In Split(gSettingsTriggersRuntime.Rows(0)("PresetList").ToString, ":", -1, CompareMethod.Text)
                    If temp <> "" Then
                        gPresetList.Add(Split(temp, MASTER_SEP_2, -1, CompareMethod.Text)(0))
                    End If
                Next
            End If
        End Set
        Get
            'make sure the data array is copied to the datatable
            If Not gData Is Nothing Then
                Dim strData As String = ""
                For Each temp In gData
                    strData &= temp & MASTER_SEP_5
                Next
                If strData <> "" Then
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
                ' DBlogConfig: 14 fields split by MASTER_SEP_5, in the order the engine writes them.
                If gSettingsTriggersDB.Rows(0)("DBlogConfig").ToString <> "" Then
                    Dim strConfig() As String = Split(gSettingsTriggersDB.Rows(0)("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)
                    gDBlog = New clsDBpreset
                    gDBlog.dbConnectionTimeout = Integer.Parse(strConfig(0))
                    gDBlog.dbDB = strConfig(1)
                    gDBlog.dbDriver = [Enum].Parse(GetType(DatabaseDriver), strConfig(2))
                    gDBlog.dbDSN = strConfig(3)
                    gDBlog.dbMDB = strConfig(4)
                    gDBlog.dbName = strConfig(5)
                    gDBlog.dbPersistSecurityInfo = strConfig(6)
                    gDBlog.dbPWD = strConfig(7)
                    gDBlog.dbQueryTimeout = Integer.Parse(strConfig(8))
                    gDBlog.dbServer = strConfig(9)
                    gDBlog.dbTrustedConnection = strConfig(10)
                    gDBlog.dbType = strConfig(11)
                    gDBlog.dbUID = strConfig(12)
                    gDBlog.dbUseLogonIdentity = strConfig(13)
                End If
            Catch ex As Exception
                LogEvent(">>> ERROR in SettingsDB: " & ex.Message, EventLogEntryType.Error)
            End Try
        End Set
        Get
            Return gSettingsTriggersDB
        End Get
    End Property

    Public ReadOnly Property RecordDataset() As System.Data.DataSet
        Get
            Return gRecordDataSet
        End Get
    End Property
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

    Public Sub OpenLogDatabase()
        If CBool(gSettingsTriggersRuntime.Rows(0)("Log2Database")) Or _
            CBool(gSettingsTriggersDB.Rows(0)("MonitorWarning")) Or _
            CBool(gSettingsTriggersDB.Rows(0)("MonitorError")) Then
            modCommon.OpenLogDatabase()
        End If
    End Sub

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
                clsPreset.dbConnectionTimeout = drwPreset("dbConnectionTimeout")
                clsPreset.dbQueryTimeout = drwPreset("dbQueryTimeout")
                clsPreset.dbServer = drwPreset("dbServer").ToString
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

    Public ReadOnly Property Registered() As Boolean
        Get
            Return gRegistered
        End Get
    End Property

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

    Public ReadOnly Property Version() As String
        Get
            Return Assembly.GetExecutingAssembly().GetName().Version.ToString
        End Get
    End Property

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
                If Not gVariables.Contains(objVar.varName) Then gVariables.Add(objVar, objVar.varName)
            Next
        Catch ex As Exception
            LogEvent(">>> ERROR in SetVariables: " & ex.Message, EventLogEntryType.Error)
        End Try
    End Sub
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
                If Not gVariablesShared.Contains(objVar.varName) Then gVariablesShared.Add(objVar, objVar.varName)
            Next
        Catch ex As Exception
            LogEvent(">>> ERROR in SetVariablesShared: " & ex.Message, EventLogEntryType.Error)
        End Try
    End Sub
    Public Sub SetVariableGroups(ByVal dGroups As System.Data.DataTable)
        gVarGroups = New Collection
        Dim objGroups As clsGroups
        For Each dr As DataRow In dGroups.Rows
            objGroups = New clsGroups
            objGroups.varName = dr("varName").ToString
            gVarGroups.Add(objGroups)
        Next
    End Sub
    Public Sub Init()
        Try
            lImageSmall.ImageSize = New Size(16, 16)
            lImageSmall.ColorDepth = ColorDepth.Depth32Bit
            lImageSmall.Images.Add(gTriggerName, My.Resources.trigger_rss_16)

            lImageLarge.ImageSize = New Size(48, 48)
            lImageLarge.ColorDepth = ColorDepth.Depth32Bit
            lImageLarge.Images.Add(gTriggerName, My.Resources.trigger_rss_48)
        Catch error_ As System.Exception
            If (error_.Message.Trim <> "") Then
                LogMessage(">>> ERROR in SetupInit: " & error_.Message, LogMessageEnum.eError, True)
            End If
        End Try
    End Sub

    Public Function Properties(ByVal CommandData As String) As String
        Try
            If CommandData <> "" Then
                gData = Split(CommandData, MASTER_SEP_5)
                ReDim Preserve gData(MAXDATA)
            Else
                ReDim gData(MAXDATA)
            End If
            gSettingsTriggersRuntime.Rows(0)("SetupCanceled") = False 'in case CAL is executed
            VariablesNew = New Collection
            VariablesSharedNew = New Collection
            gAllowAddVar = gSettingsTriggers.Rows(0)("AllowAddVar")
            gAllowAddSharedVar = gSettingsTriggers.Rows(0)("AllowAddSharedVar")

            'Call the Triggers's setup for interactive setting
            bInteractive = True
            Using dlg = New frmTriggerSetup
                myActiveForm = dlg
                If dlg.ShowDialog() <> DialogResult.OK Then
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

    Public Function Execute(ByVal CommandData As String()) As Boolean
        Try
            gErrorList = New Collection
            bInteractive = False

            dbAutoLog = gSettingsTriggersRuntime.Rows(0)("AutoLog")
            gSettingsTriggersRuntime.Rows(0)("ErrorCounter") = 0 'ALWAYS Reset errorcounter to 0

            Return modRSSfeed.TriggerRSSfeed(CommandData)
        Catch ex As Exception 'catch unexpected error
            LogMessage(">>> ERROR in Execute: " & ex.Message, LogMessageEnum.eError, True)
            Return False
        Finally
            'close the log database if necessary
            CloseLogDatabase()
        End Try
    End Function

    Public Sub New()
        Try
            SET_MASTER_SEPARATORS()
            gInfo = New ProductInfo
            gInfo.ApplicationID = "IPtools"
            PluginInit()
            gDatabase = New Collection
            gDatabasePresets = New Collection

            Dim dongle As New DongleCode
            gRegistered = dongle.CheckLicense
            gTriggerName = "RSSfeed"
            lAuthor = "BranoNix Holding BV"
            lInfo = "Trigger RSSfeed:native"

        Catch error_ As System.Exception
            LogEvent(">>> ERROR in Base.New: " & error_.Message, EventLogEntryType.Error)
        End Try
    End Sub

#Region " IDispose "

    Private _disposed As Boolean = False

    Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        If Not _disposed Then
            Try
                If disposing Then
                    lImageSmall.Dispose()
                    lImageLarge.Dispose()
                    ShutdownPlugin()
                End If
                _disposed = True
            Catch exp As System.Exception
                LogEvent(exp.Message, EventLogEntryType.Error)
            End Try
        End If
    End Sub

#End Region

End Class
