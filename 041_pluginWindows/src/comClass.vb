Imports System.Windows.Forms

''' <summary>
''' The ComClass attribute registers this class for COM under these three GUIDs. Changing any of
''' them makes it a different COM class to callers.
''' </summary>
<Microsoft.VisualBasic.ComClass(comClass.ClassId, comClass.InterfaceId, comClass.EventsId)>
Public Class comClass
    Implements IDisposable

    Public Const ClassId As String = "090498c4-0a4a-443f-bfbd-964d8e854a86"
    Public Const InterfaceId As String = "d15246e4-f024-4a4e-94a2-2b9e36460b32"
    Public Const EventsId As String = "aeb9dc20-0416-4e39-b343-6ce9947092cc"

    ''' <summary>
    ''' Any exception is only logged. Globals assigned after the failing step stay unset, so
    ''' ModCount or Execute would then fail.
    ''' </summary>
    Public Sub New()
        Try
            SET_MASTER_SEPARATORS()
            gInfo = New ProductInfo
            gInfo.ApplicationID = "Windows"
            modBranoNix.PluginInit()
            Dim myDongle As New DongleCode
            ' The licence is checked once, at construction. Execute refuses every command while
            ' this is False.
            gRegistered = myDongle.CheckLicense()
            gDatabase = New Collection
            gDatabasePresets = New Collection
            gUpdatedVariables = New DataTable
            ' Execute clears the rows of this table before each run but keeps the two string
            ' columns.
            gUpdatedVariables.Columns.Add(New DataColumn("varName", System.Type.GetType("System.String")))
            gUpdatedVariables.Columns.Add(New DataColumn("varValue", System.Type.GetType("System.String")))
            pluginInfo = New List(Of clsPluginInfo)
            gPluginName = "Windows"
            lAuthor = "BranoNix Holding BV"
            lInfo = "Windows Plugin Pack:native"
            ' List order sets the Index used by ModName, ModCat and ModMetaData. Names must match
            ' the upper-cased Select Case branches in Properties and Execute and the icon keys
            ' added in Init.
            pluginInfo.Add(New clsPluginInfo("ServicesControl", "Windows", ""))
            pluginInfo.Add(New clsPluginInfo("RegEdit", "Windows", ""))
        Catch ex As Exception
            LogEvent(">>> ERROR in Base.New: " & ex.Message, EventLogEntryType.Error)
        End Try
    End Sub


#Region "IDisposable Support"
    ' To detect redundant calls
    Private _disposed As Boolean = False

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' Image lists are released before ShutdownPlugin. If anything throws, _disposed stays False,
    ''' so a later Dispose call tries again.
    ''' </summary>
    Protected Overridable Sub Dispose(disposing As Boolean)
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


#End Region


#Region "PLUGIN ROUTINES - NO NEED TO EDIT"
    '####################################
    '##### PLUGIN ROUTINES
    '####################################
    Public WriteOnly Property Settings() As DataTable
        Set(value As DataTable) 'The actual information is set by the DLL object
            gSettings = value

            gACRlist = New Collection
            ' Requires at least one row. Entries are separated by MASTER_SEP_5, and each entry is
            ' a trigger and a description split by MASTER_SEP_2. An entry without MASTER_SEP_2
            ' throws at index 1, and no Try catches it here.
            If gSettings.Rows(0).Item("ACRlist").ToString <> "" Then
                For Each myItem As String In Split(gSettings.Rows(0).Item("ACRlist").ToString, MASTER_SEP_5, -1, CompareMethod.Text)
                    If myItem <> "" Then
                        Dim myACRitem As New clsTrigger
                        myACRitem.varTrigger = Split(myItem, MASTER_SEP_2, -1, CompareMethod.Text)(0)
                        myACRitem.varDescription = Split(myItem, MASTER_SEP_2, -1, CompareMethod.Text)(1)
                        gACRlist.Add(myACRitem)
                    End If
                Next myItem
            End If

        End Set
    End Property
    ' --------------------------------
    Public WriteOnly Property SettingsDB() As DataTable
        Set(value As DataTable)
            gSettingsDB = value
            Try
                ' DBlogConfig holds fourteen MASTER_SEP_5 fields in this fixed order, and fields 0
                ' and 8 must be integers. On a missing column, too few fields, a bad number or an
                ' unknown driver name, the fields before the failure keep their new values. The
                ' rest keep their old ones.
                If gSettingsDB.Rows(0).Item("DBlogConfig").ToString <> "" Then
                    gDBlog.dbConnectionTimeout = Integer.Parse(Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(0))
                    gDBlog.dbDB = Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(1)
                    gDBlog.dbDriver = [Enum].Parse(GetType(DatabaseDriver), Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(2))
                    gDBlog.dbDSN = Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(3)
                    gDBlog.dbMDB = Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(4)
                    gDBlog.dbName = Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(5)
                    gDBlog.dbPersistSecurityInfo = Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(6)
                    gDBlog.dbPWD = Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(7)
                    gDBlog.dbQueryTimeout = Integer.Parse(Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(8))
                    gDBlog.dbServer = Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(9)
                    gDBlog.dbTrustedConnection = Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(10)
                    gDBlog.dbType = Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(11)
                    gDBlog.dbUID = Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(12)
                    gDBlog.dbUseLogonIdentity = Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(13)
                End If
            Catch ex As Exception
                'a missing DBlogConfig column (not set by an older core, upgrade) is not logged; any other failure is
                If gSettingsDB.Columns.Contains("DBlogConfig") Then LogEvent(">>> ERROR in SettingsDB: " & ex.Message, EventLogEntryType.Error)
            End Try
        End Set
    End Property
    ' --------------------------------

    Public Property SettingsRuntime() As DataTable
        Get
            ' SetupData is rebuilt from gData on every read, joined by MASTER_SEP_5 without a
            ' trailing separator. For example, the items "a", "b" and "" give "a", separator, "b",
            ' separator.
            If gData IsNot Nothing Then
                Dim myData As String = ""
                For Each myItem In gData
                    myData &= myItem & MASTER_SEP_5
                Next myItem
                ' Only an empty gData leaves the string empty, so the trim is skipped only in that
                ' case.
                If myData <> "" Then myData = myData.Substring(0, myData.Length - (MASTER_SEP_5.Length))
                gSettingsRuntime.Rows(0).Item("SetupData") = myData
            End If
            Return gSettingsRuntime
        End Get
        Set(value As DataTable)
            gSettingsRuntime = value
            gInfo.DBO = gSettingsRuntime.Rows(0).Item("DBO")

            gPresetList = New Collection
            If gSettingsRuntime.Rows(0).Item("PresetList").ToString <> "" Then
                ' Presets are split on ":", not on MASTER_SEP_5, so a preset name cannot contain
                ' ":". Only the part before MASTER_SEP_2 is kept.
                For Each myItem As String In Split(gSettingsRuntime.Rows(0).Item("PresetList").ToString, ":", -1, CompareMethod.Text)
                    If myItem <> "" Then
                        gPresetList.Add(Split(myItem, MASTER_SEP_2, -1, CompareMethod.Text)(0))
                    End If
                Next myItem
            End If
        End Set
    End Property
    ' --------------------------------
    Public ReadOnly Property UpdatedVariables() As DataTable
        Get
            Return gUpdatedVariables
        End Get
    End Property
    ' --------------------------------
    Public ReadOnly Property RecordDataset() As DataSet
        Get
            Return gRecordDataSet
        End Get
    End Property
    ' --------------------------------
    Public WriteOnly Property Recordset() As DataTable
        Set(value As DataTable)
            gDataTable = value
        End Set
    End Property
    ' --------------------------------
    Public ReadOnly Property RecordData() As DataTable
        Get
            Return gRecordData
        End Get
    End Property
    ' --------------------------------
    Public Sub OpenLogDatabase()
        modCommon.OpenLogDatabase()
    End Sub
    ' --------------------------------
    Public Sub SetVariables(dVariables As DataTable)
        Try
            ' Each call replaces the previous set. Items are keyed by varName, and Collection keys
            ' ignore case. A row with a duplicate name is skipped and the first one is kept.
            gVariables = New Collection
            For Each dr As DataRow In dVariables.Rows
                Dim myVariable As New clsVariable
                myVariable.varName = dr.Item("varName").ToString()
                myVariable.varGroup = dr.Item("varGroup").ToString()
                myVariable.varReadOnly = dr.Item("varReadOnly")
                myVariable.varHidden = dr.Item("varHidden")
                myVariable.varValue = dr.Item("varValue").ToString()
                If Not gVariables.Contains(myVariable.varName) Then gVariables.Add(myVariable, myVariable.varName)
            Next dr
        Catch ex As Exception
            LogEvent(">>> ERROR in SetVariables: " & ex.Message, EventLogEntryType.Error)
        End Try
    End Sub
    ' --------------------------------
    Public Sub SetVariablesShared(dVariables As DataTable)
        Try
            ' Same rules as SetVariables: a duplicate name, even differing only in case, is skipped
            ' and the first one is kept.
            gVariablesShared = New Collection
            For Each dr As DataRow In dVariables.Rows
                Dim myVariable As New clsVariable
                myVariable.varName = dr.Item("varName").ToString()
                myVariable.varGroup = dr.Item("varGroup").ToString()
                myVariable.varReadOnly = dr.Item("varReadOnly")
                myVariable.varHidden = dr.Item("varHidden")
                myVariable.varValue = dr.Item("varValue").ToString()
                If Not gVariablesShared.Contains(myVariable.varName) Then gVariablesShared.Add(myVariable, myVariable.varName)
            Next dr
        Catch ex As Exception
            LogEvent(">>> ERROR in SetVariablesShared: " & ex.Message, EventLogEntryType.Error)
        End Try
    End Sub
    ' --------------------------------
    Public Sub SetVariableGroups(dGroups As DataTable)
        Try
            ' Groups are added without a key, so duplicate names are kept.
            gvarGroups = New Collection
            For Each dr As DataRow In dGroups.Rows
                Dim myGroup As New clsGroups
                myGroup.varName = dr.Item("varName").ToString()
                gvarGroups.Add(myGroup)
            Next dr
        Catch ex As Exception
            LogEvent(">>> ERROR in SetVariableGroups: " & ex.Message, EventLogEntryType.Error)
        End Try
    End Sub
    ' --------------------------------
    Public Sub Abort()
        ' Only sets the flag; nothing here stops a command that is already running.
        gAbort = True
    End Sub
    ' --------------------------------
    Public ReadOnly Property RunError() As Boolean
        Get
            Return gError
        End Get
    End Property
    ' --------------------------------
    Public ReadOnly Property IconsSmall() As System.Windows.Forms.ImageList
        Get
            Return lIconsSmall
        End Get
    End Property
    Public ReadOnly Property IconsLarge() As System.Windows.Forms.ImageList
        Get
            Return lIconsLarge
        End Get
    End Property
    ''' <summary>
    ''' Created with the instance, so the icon properties never return Nothing. They stay empty
    ''' until Init runs.
    ''' </summary>
    Dim lIconsSmall As New System.Windows.Forms.ImageList
    Dim lIconsLarge As New System.Windows.Forms.ImageList
    Dim lCatIconsSmall As New System.Windows.Forms.ImageList
    Dim lCatIconsLarge As New System.Windows.Forms.ImageList
    Public ReadOnly Property CatIconsSmall() As System.Windows.Forms.ImageList
        Get
            Return lCatIconsSmall
        End Get
    End Property
    Public ReadOnly Property CatIconsLarge() As System.Windows.Forms.ImageList
        Get
            Return lCatIconsLarge
        End Get
    End Property
    Public ReadOnly Property Version() As String
        Get
            Return Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString
        End Get
    End Property
    Dim lInfo As String
    Dim lAuthor As String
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
            Return gPluginName
        End Get
    End Property
    ' --------------------------------
    Public ReadOnly Property ModCount() As Short
        Get
            Return pluginInfo.Count
        End Get
    End Property
    ' --------------------------------
    Public ReadOnly Property ModName(Index As Integer) As String
        Get
            Return pluginInfo.Item(Index).varName
        End Get
    End Property
    ' --------------------------------
    Public ReadOnly Property ModCat(Index As Integer) As String
        Get
            Return pluginInfo.Item(Index).varCategory
        End Get
    End Property
    ' --------------------------------
    Public ReadOnly Property ModMetaData(Index As Integer) As String
        Get
            Return pluginInfo.Item(Index).varMetaData
        End Get
    End Property
    ' --------------------------------
    Public ReadOnly Property Registered() As Boolean
        Get
            Return gRegistered
        End Get
    End Property
    Public Sub Init()
        Dim res_default_cat_16 As Image = My.Resources.is_ServicesControl

        lIconsSmall.ImageSize = New System.Drawing.Size(16, 16)
        lIconsLarge.ImageSize = New System.Drawing.Size(32, 32)
        lCatIconsSmall.ImageSize = New System.Drawing.Size(16, 16)
        lCatIconsLarge.ImageSize = New System.Drawing.Size(32, 32)

        lIconsSmall.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        lIconsLarge.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        lCatIconsSmall.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        lCatIconsLarge.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit

        lIconsSmall.Images.Add("ServicesControl", My.Resources.is_ServicesControl)
        lIconsLarge.Images.Add("ServicesControl", My.Resources.il_ServicesControl)
        lCatIconsSmall.Images.Add("ServicesControl", res_default_cat_16)
        lCatIconsLarge.Images.Add("ServicesControl", res_default_cat_16)

        lIconsSmall.Images.Add("RegEdit", My.Resources.is_RegEdit)
        lIconsLarge.Images.Add("RegEdit", My.Resources.il_RegEdit)
        lCatIconsSmall.Images.Add("RegEdit", res_default_cat_16)
        lCatIconsLarge.Images.Add("RegEdit", res_default_cat_16)
    End Sub
    ' --------------------------------
    Public Function Properties(PluginName As String, CommandData As String, wOwner As IWin32Window, Optional bTestMode As Boolean = False) As String
        Try
            Dim myForm As Form = Nothing
            If CommandData <> "" Then
                gData = Split(CommandData, MASTER_SEP_5)
                ReDim Preserve gData(MAXDATA)
            Else
                ReDim gData(MAXDATA)
            End If

            gSettingsRuntime.Rows(0).Item("SetupCanceled") = False

            VariablesNew = New Collection
            VariablesSharedNew = New Collection
            gAllowAddVar = gSettings.Rows(0).Item("AllowAddVar")
            gAllowAddSharedVar = gSettings.Rows(0).Item("AllowAddSharedVar")

            Select Case PluginName.ToUpper
                Case "SERVICESCONTROL"
                    myForm = New frmCommandServicesControl
                Case "REGEDIT"
                    myForm = New frmCommandRegEdit
            End Select

            If myForm IsNot Nothing Then
                myActiveForm = myForm
                Using myForm
                    If bTestMode Then
                        myForm.Show()
                        myForm.Refresh()
                        Threading.Thread.Sleep(1000)
                    Else
                        If myForm.ShowDialog(wOwner) <> System.Windows.Forms.DialogResult.OK Then
                            gSettingsRuntime.Rows(0).Item("SetupCanceled") = True
                        End If
                    End If
                End Using
                Return PrepareNewVariables()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return ""
    End Function
    '--------------------------------
    Public Sub Execute(PluginName As String, Data() As String, DataOrg() As String, Optional bTestMode As Boolean = False)
        Try
            If bTestMode Then Return

            If gRegistered Then
                gCommandName = PluginName
                gError = False
                gUpdatedVariables.Rows.Clear()
                gRecordData = New DataTable
                gRecordDataSet = New DataSet
                Select Case PluginName.ToUpper
                    Case "SERVICESCONTROL"
                        modServicesControl.RunServicesControl(Data, DataOrg)
                    Case "REGEDIT"
                        modRegEdit.RunRegEdit(Data, DataOrg)
                    Case Else
                        LogMessage(">>> ERROR: " & PluginName & " is unknown!", LogMessageEnum.eError, True)
                End Select
            Else
                LogMessage(">>> ERROR: " & PluginName & " is not registered!", LogMessageEnum.eError, True)
            End If

        Catch ex As Exception
            LogMessage(">>> ERROR in Execute: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

#End Region


End Class
