' Serves as the COM-visible entry class that a host engine creates to configure, edit and run the
' Active Directory commands of this plug-in. The engine pushes configuration through the Settings,
' SettingsDB and SettingsRuntime setters and the SetVariables* methods. These fill module-level
' globals such as gSettings, gDBlog, gSettingsRuntime and gVariables, which this class shares with
' the command forms and Run* routines. Properties splits a command's stored data into gData, shows
' the form for that command and returns PrepareNewVariables(). Execute dispatches the upper-cased
' command name to its Run* routine, then the engine reads RunError, UpdatedVariables, RecordData
' and RecordDataset. Init must run before the icon lists hold any images, and Dispose frees those
' lists and calls ShutdownPlugin.
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports System.Drawing.Graphics

#Region "Documentation"
REM *************************************************************************************************************************
REM General Plug-in Information
REM =========================================================================================================================
REM Plug-in Name: Active Directory
REM *************************************************************************************************************************
#End Region

''' <summary>
''' The ComClass attribute takes its class, interface and events identities from the three constants
''' below, so COM clients bind to those exact values.
''' </summary>
<ComClass(comClass.ClassId, comClass.InterfaceId, comClass.EventsId)>
Public Class comClass
    Implements IDisposable

    ''' <summary>
    ''' Changing any of these three values gives the class a different COM identity, so clients
    ''' registered against the current ones would no longer find it.
    ''' </summary>
    Public Const ClassId As String = "e8a4b52f-d89d-410e-bcdc-844c1b6bebbd"
    Public Const InterfaceId As String = "eb3412da-e894-41de-ace0-06c1a2b93bcc"
    Public Const EventsId As String = "dcfbde87-a034-4e70-84db-50670d40177e"

#Region "Enumeration definitions"

    ''' <summary>
    ''' lAuthor and lInfo are set only in the constructor and are read only through the Author and
    ''' Info properties.
    ''' </summary>
    Private lAuthor As String
    Private lInfo As String

    'Icons
    Private lIconsSmall As ImageList = New ImageList
    Private lIconsLarge As ImageList = New ImageList
    ''' <summary>
    ''' The category lists use the same keys as the module icon lists, but Init puts the same
    ''' MainImage under every key.
    ''' </summary>
    Private lCatIconsSmall As ImageList = New ImageList
    Private lCatIconsLarge As ImageList = New ImageList
#End Region

#Region "Global System Event Handlers"
    ''' <summary>
    ''' Dispose(Boolean) sets this flag only after its cleanup finishes without an exception, so a
    ''' failed cleanup leaves it False and a later Dispose call runs the cleanup again.
    ''' </summary>
    Private _disposed As Boolean = False

#End Region

#Region "Public Interface"

    ' Commands to Engine
    '====================
    ' Settings
    WriteOnly Property Settings() As DataTable
        Set(value As DataTable)
            ' The setter has no Try block, so a table with no rows makes Rows(0) throw straight
            ' back to the engine.
            gSettings = value

            ' MAKE ACR list
            gACRlist = New Collection
            ' ACRlist holds entries separated by MASTER_SEP_5, each being trigger, MASTER_SEP_2,
            ' description; "T1"+SEP2+"d1"+SEP5+"T2"+SEP2+"d2"+SEP5 yields two triggers, and the
            ' empty part after the trailing separator is skipped.
            If gSettings.Rows(0).Item("ACRlist").ToString <> "" Then
                Dim varACRlist() As String = Split(gSettings.Rows(0).Item("ACRlist").ToString, MASTER_SEP_5, -1, CompareMethod.Text)
                For Each vACR As String In varACRlist
                    If vACR <> "" Then
                        Dim trigger As New clsTrigger
                        ' Only parts (0) and (1) are read, so text after a second MASTER_SEP_2 is
                        ' dropped, and a non-empty entry with no MASTER_SEP_2 at all makes the (1)
                        ' index throw out of the setter.
                        trigger.varTrigger = Split(vACR, MASTER_SEP_2, -1, CompareMethod.Text)(0)
                        trigger.varDescription = Split(vACR, MASTER_SEP_2, -1, CompareMethod.Text)(1)
                        gACRlist.Add(trigger)
                    End If
                Next
            End If
        End Set
    End Property

    ' Settings Database
    WriteOnly Property SettingsDB() As DataTable
        Set(value As DataTable)
            gSettingsDB = value

            ' DBlogConfig must hold at least 14 MASTER_SEP_5 fields in this fixed order. Any
            ' parse or index failure is logged, and fields assigned before it keep their
            ' new values, so gDBlog can end up partly updated.
            Try
                If gSettingsDB.Rows(0).Item("DBlogConfig").ToString <> "" Then
                    gDBlog.dbConnectionTimeout = Integer.Parse(Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(0))
                    gDBlog.dbDB = Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(1)
                    ' Enum.Parse accepts either a DatabaseDriver member name, matched
                    ' case-sensitively, or its numeric value as text.
                    gDBlog.dbDriver = CType([Enum].Parse(GetType(DatabaseDriver), Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(2)), DatabaseDriver)
                    gDBlog.dbDSN = Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(3)
                    gDBlog.dbMDB = Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(4)
                    gDBlog.dbName = Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(5)
                    ' CBool on text accepts "True" or "False" in any case, or a number, where "0"
                    ' gives False and any other number gives True.
                    gDBlog.dbPersistSecurityInfo = CBool(Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(6))
                    gDBlog.dbPWD = Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(7)
                    gDBlog.dbQueryTimeout = Integer.Parse(Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(8))
                    gDBlog.dbServer = Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(9)
                    gDBlog.dbTrustedConnection = CBool(Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(10))
                    gDBlog.dbType = Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(11)
                    gDBlog.dbUID = Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(12)
                    gDBlog.dbUseLogonIdentity = CBool(Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(13))
                End If
            Catch ex As Exception
                Call LogEvent(">>> ERROR in SettingsDB: " & ex.Message, EventLogEntryType.Error)
            End Try
        End Set
    End Property

    ' Settings Runtime
    Property SettingsRuntime() As DataTable
        Get
            ' Serialises gData back into SetupData joined by MASTER_SEP_5; unused slots padded
            ' with Nothing add only a separator, so {"a", Nothing, "b"} becomes "a"+SEP+SEP+"b".
            If gData IsNot Nothing Then
                Dim StringToAdd As String = ""
                For Each sData As String In gData
                    StringToAdd = StringToAdd & sData & MASTER_SEP_5
                Next sData
                ' Each element appends one separator, so exactly one trailing separator is cut;
                ' the string stays empty only when gData has no elements.
                If StringToAdd <> "" Then StringToAdd = StringToAdd.Substring(0, StringToAdd.Length - MASTER_SEP_5.Length)
                gSettingsRuntime.Rows(0).Item("SetupData") = StringToAdd
            End If
            ' When gData is Nothing, SetupData keeps whatever value the engine last supplied.
            Return gSettingsRuntime
        End Get
        Set(value As DataTable)
            gSettingsRuntime = value

            ' Inform Plug-in of engine type (prior to call to gInfo.AppPath)
            gInfo.DBO = CBool(gSettingsRuntime.Rows(0).Item("DBO"))

            ' MAKE PresetList
            gPresetList = New Collection
            ' PresetList is split on ":" rather than MASTER_SEP_5, and each entry keeps only its
            ' text before MASTER_SEP_2; "P1"+SEP2+"x:P2" yields P1 and P2, since an entry without
            ' SEP2 is kept whole.
            If gSettingsRuntime.Rows(0).Item("PresetList").ToString <> "" Then
                Dim varPresetList() As String = Split(gSettingsRuntime.Rows(0).Item("PresetList").ToString, ":", -1, CompareMethod.Text)
                For Each vPreset As String In varPresetList
                    If vPreset <> "" Then
                        gPresetList.Add(Split(vPreset, MASTER_SEP_2, -1, CompareMethod.Text)(0))
                    End If
                Next
            End If
        End Set
    End Property

    ' Update Variables
    ReadOnly Property UpdatedVariables() As DataTable
        Get
            ' Execute empties this table's rows before each dispatch, so after a run it holds only
            ' what that run added, with its varName and varValue columns kept.
            Return gUpdatedVariables
        End Get
    End Property

    ' Record Dataset
    ReadOnly Property RecordDataset() As DataSet
        Get
            ' Execute assigns a new DataSet on every registered run, so a reference the engine
            ' kept from an earlier run still points at that run's data.
            Return gRecordDataSet
        End Get
    End Property

    ' Recordset
    WriteOnly Property Recordset() As DataTable
        Set(value As DataTable)
            ' The table is only stored in gDataTable here; nothing in this class reads it.
            gDataTable = value
        End Set
    End Property

    ' Record Data
    ReadOnly Property RecordData() As DataTable
        Get
            Return gRecordData
        End Get
    End Property

    ' OpenLogDatabase
    Sub OpenLogDatabase()
        Call modCommon.OpenLogDatabase()
    End Sub

    ' SetVariables
    Sub SetVariables(ByVal dVariables As DataTable)
        Try
            ' gVariables is replaced on every call rather than merged, so variables from an
            ' earlier call are dropped.
            gVariables = New Collection

            ' Each row needs the varName, varGroup, varReadOnly, varHidden and varValue columns; a
            ' missing column or a DBNull flag makes CBool throw, which logs the error and leaves
            ' gVariables holding only the rows before it.
            For Each r As DataRow In dVariables.Rows
                Dim v As New clsVariable
                v.varName = r.Item("varName").ToString
                v.varGroup = r.Item("varGroup").ToString
                v.varReadOnly = CBool(r.Item("varReadOnly"))
                v.varHidden = CBool(r.Item("varHidden"))
                v.varValue = r.Item("varValue").ToString
                ' The Collection key is varName, so a row with a duplicate name is skipped and
                ' the first one is kept. Collection keys compare case-insensitively, so names
                ' differing only in case also collide.
                If Not gVariables.Contains(v.varName) Then gVariables.Add(v, v.varName)
            Next
        Catch ex As Exception
            Call LogEvent(">>> ERROR in SetVariables: " & ex.Message, EventLogEntryType.Error)
        End Try
    End Sub

    ' SetVariablesShared
    Sub SetVariablesShared(ByVal dVariables As DataTable)
        Try
            ' gVariablesShared is rebuilt from scratch in the same way, and a failing row likewise
            ' leaves only the rows read before it.
            gVariablesShared = New Collection

            For Each r As DataRow In dVariables.Rows
                Dim v As New clsVariable
                v.varName = r.Item("varName").ToString
                v.varGroup = r.Item("varGroup").ToString
                v.varReadOnly = CBool(r.Item("varReadOnly"))
                v.varHidden = CBool(r.Item("varHidden"))
                v.varValue = r.Item("varValue").ToString
                ' Same rule as SetVariables: a duplicate varName is skipped and the first one
                ' is kept in gVariablesShared.
                If Not gVariablesShared.Contains(v.varName) Then gVariablesShared.Add(v, v.varName)
            Next
        Catch ex As Exception
            Call LogEvent(">>> ERROR in SetVariablesShared: " & ex.Message, EventLogEntryType.Error)
        End Try
    End Sub

    ' SetVariableGroups
    Sub SetVariableGroups(ByVal dGroups As DataTable)
        Try
            ' Groups are added without a key, so duplicate group names are all kept, and only the
            ' varName column is read.
            gvarGroups = New Collection

            For Each r As DataRow In dGroups.Rows
                Dim g As New clsGroups
                g.varName = r.Item("varName").ToString
                gvarGroups.Add(g)
            Next
        Catch ex As Exception
            Call LogEvent(">>> ERROR in SetVariableGroups: " & ex.Message, EventLogEntryType.Error)
        End Try
    End Sub

    ' Abort
    Sub Abort()
        ' Only the shared flag is set here, and nothing in this class clears it, so Execute does
        ' not reset it between runs.
        gAbort = True
    End Sub


    ' Events to Engine
    '==================
    ' RunError
    ReadOnly Property RunError() As Boolean
        Get
            ' Execute resets gError only for registered runs, so after an unregistered or
            ' test-mode call this still reports the previous run's state.
            Return gError
        End Get
    End Property

    ' IconsSmall
    ReadOnly Property IconsSmall() As ImageList
        Get
            ' All four icon lists stay empty until Init has run.
            Return lIconsSmall
        End Get
    End Property

    ' IconsLarge
    ReadOnly Property IconsLarge() As ImageList
        Get
            Return lIconsLarge
        End Get
    End Property

    ' Category_IconsSmall
    ReadOnly Property CatIconsSmall() As ImageList
        Get
            Return lCatIconsSmall
        End Get
    End Property

    ' Category_IconsLarge
    ReadOnly Property CatIconsLarge() As ImageList
        Get
            Return lCatIconsLarge
        End Get
    End Property

    ' Version
    ReadOnly Property Version() As String
        Get
            Dim MyAssembly As Assembly
            Dim MyAssemblyVersion As String
            ' Get a reference to to currently-executing assembly.
            MyAssembly = Assembly.GetExecutingAssembly
            ' Get the full name of the assembly.
            MyAssemblyVersion = MyAssembly.GetName.Version.ToString
            Return MyAssemblyVersion
        End Get
    End Property

    ' Info
    ReadOnly Property Info() As String
        Get
            Return lInfo
        End Get
    End Property

    ' Author
    ReadOnly Property Author() As String
        Get
            Return lAuthor
        End Get
    End Property

    ' Name
    ReadOnly Property Name() As String
        Get
            Return gPluginName
        End Get
    End Property

    ' ModuleCount
    ReadOnly Property ModCount() As Short
        Get
            ' Counts the entries the constructor adds to pluginInfo, which is 12 when the
            ' constructor completes.
            Return CShort(pluginInfo.Count)
        End Get
    End Property

    ' ModuleName
    <ComVisible(False)>
    ReadOnly Property ModName(ByVal Index As Integer) As String
        Get
            ' pluginInfo is zero-based, so valid indexes run from 0 to ModCount - 1; index 0 is
            ' ADcreateGroup, and an index outside that range throws. ComVisible(False) hides this
            ' property from COM clients, unlike ModCat and ModMetaData.
            Return pluginInfo(Index).varName
        End Get
    End Property

    ' ModuleCat
    ReadOnly Property ModCat(ByVal Index As Integer) As String
        Get
            Return pluginInfo(Index).varCategory
        End Get
    End Property

    ' ModuleMetaData
    ReadOnly Property ModMetaData(ByVal Index As Integer) As String
        Get
            Return pluginInfo(Index).varMetaData
        End Get
    End Property

    ' Registered
    ReadOnly Property Registered() As Boolean
        Get
            Return gRegistered
        End Get
    End Property

    ' Init
    Sub Init()
        ' MainImage is loaded once and reused as the category icon of every module.
        Dim MainImage As Image = My.Resources.mail_earth1

        ' Set image
        ' default size is 16x16
        lIconsSmall.ImageSize = New Size(16, 16)
        ' An ImageList stores every image at its ImageSize, so MainImage, used in both category
        ' lists, is held at 16x16 in one and 32x32 in the other.
        lIconsLarge.ImageSize = New Size(32, 32)
        lCatIconsSmall.ImageSize = New Size(16, 16)
        lCatIconsLarge.ImageSize = New Size(32, 32)
        ' Pixel depth
        ' default is 8-bit color
        lIconsSmall.ColorDepth = ColorDepth.Depth32Bit
        lIconsLarge.ColorDepth = ColorDepth.Depth32Bit
        lCatIconsSmall.ColorDepth = ColorDepth.Depth32Bit
        lCatIconsLarge.ColorDepth = ColorDepth.Depth32Bit

        ' Modules
        lIconsSmall.Images.Add("ADcreateGroup", My.Resources.users_add1)
        lIconsLarge.Images.Add("ADcreateGroup", My.Resources.users_add)
        lCatIconsSmall.Images.Add("ADcreateGroup", MainImage)
        lCatIconsLarge.Images.Add("ADcreateGroup", MainImage)

        ' Modules
        lIconsSmall.Images.Add("ADdeleteGroup", My.Resources.users_delete1)
        lIconsLarge.Images.Add("ADdeleteGroup", My.Resources.users_delete)
        lCatIconsSmall.Images.Add("ADdeleteGroup", MainImage)
        lCatIconsLarge.Images.Add("ADdeleteGroup", MainImage)

        ' Modules
        lIconsSmall.Images.Add("ADdeleteUser", My.Resources.user_delete1)
        lIconsLarge.Images.Add("ADdeleteUser", My.Resources.user_delete)
        lCatIconsSmall.Images.Add("ADdeleteUser", MainImage)
        lCatIconsLarge.Images.Add("ADdeleteUser", MainImage)

        ' Modules
        lIconsSmall.Images.Add("ADcreateUser", My.Resources.user_add1)
        lIconsLarge.Images.Add("ADcreateUser", My.Resources.user_add)
        lCatIconsSmall.Images.Add("ADcreateUser", MainImage)
        lCatIconsLarge.Images.Add("ADcreateUser", MainImage)

        ' Modules
        lIconsSmall.Images.Add("ADmodifyUser", My.Resources.user_edit1)
        lIconsLarge.Images.Add("ADmodifyUser", My.Resources.user_edit)
        lCatIconsSmall.Images.Add("ADmodifyUser", MainImage)
        lCatIconsLarge.Images.Add("ADmodifyUser", MainImage)

        ' Modules
        lIconsSmall.Images.Add("ADcreateContact", My.Resources.user_add1)
        ' The image keys are the same strings as the module names added to pluginInfo in the
        ' constructor; the contact modules reuse the user icons.
        lIconsLarge.Images.Add("ADcreateContact", My.Resources.user_add)
        lCatIconsSmall.Images.Add("ADcreateContact", MainImage)
        lCatIconsLarge.Images.Add("ADcreateContact", MainImage)

        ' Modules
        lIconsSmall.Images.Add("ADmodifyContact", My.Resources.user_edit1)
        lIconsLarge.Images.Add("ADmodifyContact", My.Resources.user_edit)
        lCatIconsSmall.Images.Add("ADmodifyContact", MainImage)
        lCatIconsLarge.Images.Add("ADmodifyContact", MainImage)

        ' Modules
        lIconsSmall.Images.Add("ADdeleteContact", My.Resources.user_delete1)
        lIconsLarge.Images.Add("ADdeleteContact", My.Resources.user_delete)
        lCatIconsSmall.Images.Add("ADdeleteContact", MainImage)
        lCatIconsLarge.Images.Add("ADdeleteContact", MainImage)

        ' Modules
        lIconsSmall.Images.Add("ADmoveObject", My.Resources.users_right1)
        lIconsLarge.Images.Add("ADmoveObject", My.Resources.users_right)
        lCatIconsSmall.Images.Add("ADmoveObject", MainImage)
        lCatIconsLarge.Images.Add("ADmoveObject", MainImage)

        ' Modules
        lIconsSmall.Images.Add("ManageExchangeMailbox", My.Resources.mail_earth1)
        lIconsLarge.Images.Add("ManageExchangeMailbox", My.Resources.mail_earth)
        lCatIconsSmall.Images.Add("ManageExchangeMailbox", MainImage)
        lCatIconsLarge.Images.Add("ManageExchangeMailbox", MainImage)

        ' Modules
        lIconsSmall.Images.Add("ADaddGroupMember", My.Resources.users_add1)
        lIconsLarge.Images.Add("ADaddGroupMember", My.Resources.users_add)
        lCatIconsSmall.Images.Add("ADaddGroupMember", MainImage)
        lCatIconsLarge.Images.Add("ADaddGroupMember", MainImage)

        ' Modules
        lIconsSmall.Images.Add("ADremoveGroupMember", My.Resources.users_delete1)
        lIconsLarge.Images.Add("ADremoveGroupMember", My.Resources.users_delete)
        lCatIconsSmall.Images.Add("ADremoveGroupMember", MainImage)
        lCatIconsLarge.Images.Add("ADremoveGroupMember", MainImage)
    End Sub

    ' Properties
    Function Properties(ByVal PluginName As String, ByVal CommandData As String, ByVal wOwner As Windows.Forms.IWin32Window, Optional ByVal bTestMode As Boolean = False) As String
        ' Properties needs Settings and SettingsRuntime to have been set first, because it reads
        ' AllowAddVar, AllowAddSharedVar and SetupCanceled from row 0; a failure there is caught
        ' below and the call returns "".
        Try
            Dim frmCommand As Form = Nothing

            If CommandData <> "" Then
                ' A CommandData of "a"+SEP+"b" gives gData(0)="a" and gData(1)="b"; ReDim Preserve
                ' then sizes the array to indexes 0..MAXDATA, padding with Nothing or dropping
                ' fields past MAXDATA.
                gData = Split(CommandData, MASTER_SEP_5)
                ReDim Preserve gData(MAXDATA)
            Else
                ' Empty CommandData is handled separately because Split of "" returns one empty
                ' element; here the array is all Nothing.
                ReDim gData(MAXDATA)
            End If

            ' Initialize
            gSettingsRuntime.Rows(0).Item("SetupCanceled") = False

            ' gCommandName is set before any form is created, and it is the only value here that
            ' tells ADCREATEUSER from ADMODIFYUSER, and ADCREATECONTACT from ADMODIFYCONTACT,
            ' since each pair opens the same form class.
            gCommandName = PluginName

            ' Initialize new variables
            VariablesNew = New Collection
            ' Both new-variable collections are recreated on every call, so variables added during
            ' an earlier Properties call do not carry over.
            VariablesSharedNew = New Collection

            ' Allow add variable
            gAllowAddVar = CBool(gSettings.Rows(0).Item("AllowAddVar"))

            ' Allow add shared variable
            gAllowAddSharedVar = CBool(gSettings.Rows(0).Item("AllowAddSharedVar"))

            ' An unmatched name leaves frmCommand as Nothing, so no form is shown and the method
            ' returns "".
            Select Case PluginName.ToUpper
                Case "ADCREATEGROUP"
                    frmCommand = New frmCommandADcreateGroup
                Case "ADDELETEGROUP"
                    frmCommand = New frmCommandADdeleteGroup
                Case "ADDELETEUSER"
                    frmCommand = New frmCommandADdeleteUser
                Case "ADCREATEUSER", "ADMODIFYUSER"
                    frmCommand = New frmCommandADcreateUser
                Case "ADCREATECONTACT", "ADMODIFYCONTACT"
                    frmCommand = New frmCommandADcreateContact
                Case "ADDELETECONTACT"
                    frmCommand = New frmCommandADdeleteContact
                Case "ADMOVEOBJECT"
                    frmCommand = New frmCommandADmoveObject
                Case "MANAGEEXCHANGEMAILBOX"
                    frmCommand = New frmCommandManageExchangeMailbox
                Case "ADADDGROUPMEMBER"
                    frmCommand = New frmCommandADaddGroupMember
                Case "ADREMOVEGROUPMEMBER"
                    frmCommand = New frmCommandADremoveGroupMember
            End Select

            ' myActiveForm is assigned the form before it opens; the Using block disposes the form
            ' when the block is left, so afterwards that global refers to a disposed form.
            If frmCommand IsNot Nothing Then

                ' Get data from selected command
                myActiveForm = frmCommand

                ' Ask for properties
                Using frmCommand
                    ' Load the command parameters
                    If bTestMode = True Then
                        ' In test mode the form is shown modelessly, repainted and held for one
                        ' second on the calling thread, and SetupCanceled stays False.
                        frmCommand.Show()
                        frmCommand.Refresh()
                        System.Threading.Thread.Sleep(1000)
                    ElseIf frmCommand.ShowDialog(wOwner) <> DialogResult.OK Then
                        ' SetupCanceled was reset to False above, so it is True only when this
                        ' dialog closed with a result other than OK.
                        gSettingsRuntime.Rows(0).Item("SetupCanceled") = True
                    End If

                    ' The result is returned whether or not the dialog was cancelled, so the
                    ' engine must check SetupCanceled; the form is disposed after
                    ' PrepareNewVariables has returned.
                    Return PrepareNewVariables()

                End Using

            End If
        Catch ex As Exception
            ' Unlike the other members, this reports errors in a message box instead of logging
            ' them, then falls through to return "".
            MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return ""
    End Function

    ' Execute
    Sub Execute(ByVal PluginName As String, ByVal [Data]() As String, ByVal DataOrg() As String, Optional ByVal bTestMode As Boolean = False)
        Try
            ' Test mode leaves at once, before gError, gUpdatedVariables and the record data are
            ' reset.
            If bTestMode = True Then Exit Sub

            ' gRegistered comes from the constructor's licence check, so an unregistered instance
            ' only logs an error and leaves the previous run's outputs untouched.
            If gRegistered = True Then
                gCommandName = PluginName

                ' Always initialize the error condition
                gError = False

                ' Clear update variables
                gUpdatedVariables.Rows.Clear()

                ' Clear record data
                gRecordData = New DataTable
                ' gRecordData and gRecordDataSet are replaced rather than cleared, so each run
                ' starts with empty tables.
                gRecordDataSet = New DataSet

                ' Names match case-insensitively because of ToUpper; unlike Properties, create and
                ' modify each get their own Run routine, and only four routines also receive
                ' DataOrg.
                Select Case PluginName.ToUpper
                    Case "ADCREATEGROUP"
                        RunADcreateGroup([Data], DataOrg)
                    Case "ADDELETEGROUP"
                        RunADdeleteGroup([Data])
                    Case "ADDELETEUSER"
                        modActiveDirectory.RunADdeleteUser([Data])
                    Case "ADCREATEUSER"
                        modActiveDirectory.RunADcreateUser([Data])
                    Case "ADMODIFYUSER"
                        modActiveDirectory.RunADmodifyUser([Data])
                    Case "ADCREATECONTACT"
                        modActiveDirectory.RunADcreateContact([Data])
                    Case "ADMODIFYCONTACT"
                        modActiveDirectory.RunADmodifyContact([Data])
                    Case "ADDELETECONTACT"
                        modActiveDirectory.RunADdeleteContact([Data])
                    Case "ADMOVEOBJECT"
                        RunADmoveObject([Data])
                    Case "MANAGEEXCHANGEMAILBOX"
                        RunManageExchangeMailbox([Data], DataOrg)
                    Case "ADADDGROUPMEMBER"
                        RunADaddGroupMember([Data], DataOrg)
                    Case "ADREMOVEGROUPMEMBER"
                        RunADremoveGroupMember([Data], DataOrg)
                    Case Else
                        ' An unknown name is logged as an error, after the outputs above have
                        ' already been reset.
                        LogMessage(">>> ERROR: " & PluginName & " is unknown!", LogMessageEnum.eError, True)
                End Select
            Else
                LogMessage(">>> ERROR: " & PluginName & " is not registered!", LogMessageEnum.eError, True)
            End If
        Catch ex As Exception
            ' Any exception from a Run routine ends up here, so Execute never throws back to the
            ' engine.
            LogMessage(">>> ERROR in Execute: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub


#End Region

#Region "IDisposable Members"

    ' Standard dispose sub
    '---------------------
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        ' Dispose of this object's resources
        Dispose(True)
        ' Make sure other objects do not call it
        GC.SuppressFinalize(Me)
    End Sub

    ' Overloaded dispose sub
    '-----------------------
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        ' Only an explicit Dispose passes True; a False call frees nothing and just marks the
        ' instance disposed.
        If Not Me._disposed Then ' If not already disposed
            Try
                If disposing Then
                    ' dispose components
                    lIconsLarge.Dispose()
                    ' The image lists are freed before ShutdownPlugin, so an exception from one of
                    ' them skips ShutdownPlugin and leaves _disposed False.
                    lIconsSmall.Dispose()
                    lCatIconsLarge.Dispose()
                    lCatIconsSmall.Dispose()

                    ' Shutdown plug-in
                    ShutdownPlugin()
                End If
                Me._disposed = True
            Catch ex As Exception
                ' Log error
                Call LogEvent(ex.Message, EventLogEntryType.Error)
            End Try
        End If
    End Sub
#End Region

#Region "Constructor + Destructor"
    Public Sub New()
        MyBase.New()
        Try
            ' The separators must be set first, because every setter and Properties split their
            ' input on MASTER_SEP_* values.
            Call SET_MASTER_SEPARATORS()

            ' gInfo is created and given its ApplicationID before PluginInit runs.
            gInfo = New ProductInfo()
            gInfo.ApplicationID = "ActiveDirectory"

            ' Plugin init
            Call PluginInit()

            ' Check registration
            Dim DongleCheck As New DongleCode
            ' The licence is checked once per instance, and Execute and Registered only read the
            ' stored result.
            gRegistered = DongleCheck.CheckLicense()

            ' Init
            gDatabase = New Collection
            gDatabasePresets = New Collection

            ' SET UPDATE VARIABLE TABLE
            gUpdatedVariables = New DataTable
            ' Execute clears only the rows of this table, so these two String columns remain for
            ' the life of the instance.
            gUpdatedVariables.Columns.Add(New DataColumn("varName", Type.GetType("System.String")))
            gUpdatedVariables.Columns.Add(New DataColumn("varValue", Type.GetType("System.String")))

            ' Always load name and info here
            pluginInfo = New List(Of clsPluginInfo)

            ' An exception anywhere in this Try block is only logged, so later steps may not run;
            ' for example, a throwing licence check leaves pluginInfo without any entries.
            gPluginName = "Active Directory"
            lAuthor = "BranoNix Holding BV"
            lInfo = "Active Directory Plugin Pack:native"

            ' The order of these Add calls fixes the indexes used by ModName, ModCat and
            ' ModMetaData; index 8 is ManageExchangeMailbox, whereas Init adds that icon after
            ' ADmoveObject.
            pluginInfo.Add(New clsPluginInfo("ADcreateGroup", "Active Directory", "activedirectory"))
            pluginInfo.Add(New clsPluginInfo("ADdeleteGroup", "Active Directory", "activedirectory"))
            pluginInfo.Add(New clsPluginInfo("ADdeleteUser", "Active Directory", "activedirectory"))
            pluginInfo.Add(New clsPluginInfo("ADcreateUser", "Active Directory", "activedirectory"))
            pluginInfo.Add(New clsPluginInfo("ADmodifyUser", "Active Directory", "activedirectory"))
            pluginInfo.Add(New clsPluginInfo("ADcreateContact", "Active Directory", "activedirectory"))
            pluginInfo.Add(New clsPluginInfo("ADmodifyContact", "Active Directory", "activedirectory"))
            pluginInfo.Add(New clsPluginInfo("ADdeleteContact", "Active Directory", "activedirectory"))
            ' This is the only entry with a second category value and empty metadata.
            pluginInfo.Add(New clsPluginInfo("ManageExchangeMailbox", "Active Directory,Mail", ""))
            pluginInfo.Add(New clsPluginInfo("ADmoveObject", "Active Directory", "activedirectory"))
            pluginInfo.Add(New clsPluginInfo("ADaddGroupMember", "Active Directory", "activedirectory"))
            pluginInfo.Add(New clsPluginInfo("ADremoveGroupMember", "Active Directory", "activedirectory"))

        Catch ex As Exception
            Call LogEvent(">>> ERROR in Base.New " & ex.Message, EventLogEntryType.Error)
        End Try
    End Sub
#End Region

End Class
