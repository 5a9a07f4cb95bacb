' Serves as the COM-visible entry point of a plugin that a host application loads, configures and
' then drives through a fixed set of named commands. The host pushes configuration through the
' setting properties, which fill global variables declared outside this class, such as gSettings,
' gACRlist, gDBlog and gPresetList. Properties opens a setup form for one command and returns the
' collected variable text. Execute sends the same command names to run routines, whose results the
' host reads back from UpdatedVariables, RecordData and RecordDataset. The constructor must run
' first because it sets the separators, the license flag and the command list, and SettingsRuntime
' and Settings must be assigned before Properties reads their first rows. Init fills the icon
' lists, and Dispose releases them and shuts the plugin down.
Imports System.Windows.Forms
Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices

''' <summary>
''' The three GUID constants fix the COM identity of the class, its default interface and its events
''' interface. Changing any of them gives COM clients a different class to register against.
''' </summary>
<ComClass(comClass.ClassId, comClass.InterfaceId, comClass.EventsId)>
Public Class comClass
    Implements IDisposable

    Public Const ClassId As String = "33a66329-a3a8-46a5-94f7-12766aed8335"
    Public Const InterfaceId As String = "176d74d9-a768-4a8e-8668-0db1b4a9675b"
    Public Const EventsId As String = "ee6c32dd-54bf-4d35-93be-92a5f1930976"

    ''' <summary>
    ''' lAuthor and lInfo are set once in the constructor and are only read by the Author and Info
    ''' properties.
    ''' </summary>
    Private lAuthor As String
    Private lInfo As String
    ''' <summary>
    ''' The four image lists exist from construction but stay empty until Init fills them. Dispose
    ''' releases all four.
    ''' </summary>
    Private lIconsSmall As New ImageList
    Private lIconsLarge As New ImageList
    Private lCatIconsSmall As New ImageList
    Private lCatIconsLarge As New ImageList

    ' ************************************************
    ' Define PlugIn settings
    ' ************************************************
    Public WriteOnly Property Settings() As DataTable
        Set(ByVal Value As DataTable)
            ' *********************************************************************
            ' Receive settings from BranoNix
            ' *********************************************************************
            gSettings = Value
            ' *********************************************************************

            ' *********************************************************************
            ' Initialize global collections
            ' *********************************************************************
            gACRlist = New Collection
            ' gACRlist is rebuilt on every assignment, so an empty ACRlist leaves it empty rather
            ' than keeping earlier triggers. Only row 0 is read, so a table with no rows throws
            ' here, and this setter has no Try to catch it.
            If gSettings.Rows(0).Item("ACRlist").ToString <> "" Then
                ' Entries are separated by MASTER_SEP_5, and CompareMethod.Text matches the
                ' separator without regard to letter case. An empty piece, such as the one after a
                ' trailing separator, is skipped.
                For Each _ACR As String In Split(gSettings.Rows(0).Item("ACRlist").ToString, MASTER_SEP_5, , CompareMethod.Text)
                    If _ACR <> "" Then
                        Dim _trigger As New clsTrigger
                        ' Each entry is a trigger and a description joined by MASTER_SEP_2. Only
                        ' parts 0 and 1 are used, so further parts are dropped. An entry with no
                        ' MASTER_SEP_2 has no part 1, so the next line throws, and gACRlist keeps
                        ' only the entries added before it.
                        _trigger.varTrigger = Split(_ACR, MASTER_SEP_2, , CompareMethod.Text)(0)
                        _trigger.varDescription = Split(_ACR, MASTER_SEP_2, , CompareMethod.Text)(1)
                        gACRlist.Add(_trigger)
                    End If
                Next
            End If

        End Set
    End Property

    Public WriteOnly Property SettingsDB() As DataTable
        Set(ByVal Value As DataTable)
            ' *********************************************************************
            ' Receive settings from BranoNix
            ' *********************************************************************
            gSettingsDB = Value
            ' gSettingsDB is assigned before the Try, so it keeps the new table even when parsing
            ' fails. A table with no rows, or with no DBlogConfig column, throws inside the Try
            ' and is only logged.
            Try
                ' DBlogConfig holds fourteen positional fields, 0 to 13, in the order assigned
                ' below. If a field is missing or fails to parse, the remaining assignments stop,
                ' fields already set keep their new values, and the error is logged.
                If gSettingsDB.Rows(0).Item("DBlogConfig").ToString <> "" Then
                    ' Every field re-splits the whole string and picks its own index. Field 0 must
                    ' be an integer, and field 2 must name a DatabaseDriver member, matched by
                    ' Enum.Parse in a case-sensitive way.
                    gDBlog.dbConnectionTimeout = Integer.Parse(Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, , CompareMethod.Text)(0))
                    gDBlog.dbDB = Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, , CompareMethod.Text)(1)
                    gDBlog.dbDriver = DirectCast([Enum].Parse(GetType(DatabaseDriver), Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, , CompareMethod.Text)(2)), DatabaseDriver)
                    gDBlog.dbDSN = Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, , CompareMethod.Text)(3)
                    gDBlog.dbMDB = Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, , CompareMethod.Text)(4)
                    gDBlog.dbName = Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, , CompareMethod.Text)(5)
                    gDBlog.dbPersistSecurityInfo = Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, , CompareMethod.Text)(6)
                    gDBlog.dbPWD = Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, , CompareMethod.Text)(7)
                    ' Field 8 is the second integer. A blank or non-numeric value throws
                    ' FormatException here, so fields 9 to 13 keep whatever values they held
                    ' before.
                    gDBlog.dbQueryTimeout = Integer.Parse(Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, , CompareMethod.Text)(8))
                    gDBlog.dbServer = Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, , CompareMethod.Text)(9)
                    gDBlog.dbTrustedConnection = Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, , CompareMethod.Text)(10)
                    gDBlog.dbType = Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, , CompareMethod.Text)(11)
                    gDBlog.dbUID = Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, , CompareMethod.Text)(12)
                    gDBlog.dbUseLogonIdentity = Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, , CompareMethod.Text)(13)

                End If
            Catch ex As Exception
                LogEvent(">>> ERROR in SettingsDB: " & ex.Message, Diagnostics.EventLogEntryType.Error)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Reading writes the current command fields back into the SetupData column of the same table.
    ''' Setting replaces the table and rebuilds the preset list.
    ''' </summary>
    Public Property SettingsRuntime() As DataTable
        Get
            If Not gData Is Nothing Then
                Dim _data As String = ""
                ' Each element of gData is appended followed by MASTER_SEP_5, and the final
                ' separator is cut afterwards. With gData {"a", "b", Nothing} the loop builds a S
                ' b S S, and the cut leaves a S b S. Slots never filled still take a position, so
                ' field indexes stay stable.
                For Each _line As String In gData
                    _data = _data & _line & MASTER_SEP_5
                Next
                ' The check keeps Substring from running on an empty string, which only happens
                ' when gData has no elements.
                If _data <> "" Then _data = _data.Substring(0, _data.Length - MASTER_SEP_5.Length)
                ' Row 0 must already exist, which requires the setter to have been called with a
                ' populated table.
                gSettingsRuntime.Rows(0).Item("SetupData") = _data
            End If
            Return gSettingsRuntime
        End Get
        Set(ByVal Value As DataTable)
            gSettingsRuntime = Value
            ' gInfo must exist before this line runs, and the constructor creates it. The cell
            ' value is assigned through implicit conversion.
            gInfo.DBO = gSettingsRuntime.Rows(0).Item("DBO")
            ' *********************************************************************
            ' Initialize global collections (PresetList)
            ' *********************************************************************
            gPresetList = New Collection
            ' Presets are separated by a literal colon, not by MASTER_SEP_5. Only the part before
            ' the first MASTER_SEP_2 is kept. For example, p1 S2 x : p2 gives p1 and p2. Presets
            ' are added without a key, so duplicates are all kept.
            If gSettingsRuntime.Rows(0).Item("PresetList").ToString <> "" Then
                For Each _Preset As String In Split(gSettingsRuntime.Rows(0).Item("PresetList").ToString, ":", , CompareMethod.Text)
                    If _Preset <> "" Then
                        gPresetList.Add(Split(_Preset, MASTER_SEP_2, , CompareMethod.Text)(0))
                    End If
                Next
            End If
        End Set
    End Property

    ''' <summary>
    ''' Returns the table instance built in the constructor. Execute clears its rows at the start of
    ''' each run, so the host must read it before calling Execute again.
    ''' </summary>
    Public ReadOnly Property UpdatedVariables() As DataTable
        Get
            Return gUpdatedVariables
        End Get
    End Property

    ''' <summary>
    ''' Execute replaces gRecordDataSet with a new empty DataSet before it dispatches. A reference
    ''' the host kept from an earlier read still points to the older set.
    ''' </summary>
    Public ReadOnly Property RecordDataset() As DataSet
        Get
            ' *********************************************************************
            ' Deliver Dataset to Branonix class (for Queries)
            ' *********************************************************************
            Return gRecordDataSet
        End Get
    End Property
    ''' <summary>
    ''' The table reference is stored as given, without a copy, so code reading gDataTable sees
    ''' whatever the host assigned most recently.
    ''' </summary>
    Public WriteOnly Property Recordset As DataTable
        Set(value As DataTable)
            ' *********************************************************************
            ' Received a (Select) table to the Plugin 
            ' *********************************************************************
            gDataTable = value
        End Set
    End Property

    ''' <summary>
    ''' Like RecordDataset, gRecordData is replaced with a new empty DataTable at the start of each
    ''' registered, non-test Execute.
    ''' </summary>
    Public ReadOnly Property RecordData() As DataTable
        Get
            ' *********************************************************************
            ' Deliver Data for container loop operations
            ' *********************************************************************
            Return gRecordData
        End Get
    End Property


    ''' <summary>
    ''' The modCommon qualifier makes the call resolve to the module routine of the same name
    ''' instead of recursing into this method.
    ''' </summary>
    Public Sub OpenLogDatabase()
        modCommon.OpenLogDatabase()
    End Sub

    ''' <summary>
    ''' Replaces gVariables with one clsVariable per row. The columns varName, varGroup,
    ''' varReadOnly, varHidden and varValue must exist. varReadOnly and varHidden are assigned from
    ''' the raw cell through implicit conversion, so a cell that cannot convert throws. Any
    ''' exception skips the remaining rows, and gVariables keeps the rows added before the failure.
    ''' </summary>
    Public Sub SetVariables(dVariables As DataTable)
        Try
            gVariables = New Collection
            For Each _dVariable As DataRow In dVariables.Rows
                Dim _var As New clsVariable
                _var.varName = _dVariable.Item("varName").ToString
                _var.varGroup = _dVariable.Item("varGroup").ToString
                _var.varReadOnly = _dVariable.Item("varReadOnly")
                _var.varHidden = _dVariable.Item("varHidden")
                _var.varValue = _dVariable.Item("varValue").ToString
                ' varName is the collection key. Microsoft.VisualBasic.Collection keys are
                ' case-insensitive, so names differing only in case count as duplicates. A
                ' duplicate is skipped and the first one is kept.
                If Not gVariables.Contains(_var.varName) Then gVariables.Add(_var, _var.varName)
            Next
        Catch ex As Exception
            LogEvent(">>> ERROR in SetVariables: " & ex.Message, Diagnostics.EventLogEntryType.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same steps as SetVariables, but fills gVariablesShared. A failure here leaves
    ''' that collection partly filled and does not touch gVariables.
    ''' </summary>
    Public Sub SetVariablesShared(dVariables As DataTable)
        Try
            gVariablesShared = New Collection
            For Each _dVariable As DataRow In dVariables.Rows
                Dim _var As New clsVariable
                _var.varName = _dVariable.Item("varName").ToString
                _var.varGroup = _dVariable.Item("varGroup").ToString
                _var.varReadOnly = _dVariable.Item("varReadOnly")
                _var.varHidden = _dVariable.Item("varHidden")
                _var.varValue = _dVariable.Item("varValue").ToString
                ' The same key rule applies to shared variables. A duplicate name is skipped and
                ' the first one is kept.
                If Not gVariablesShared.Contains(_var.varName) Then gVariablesShared.Add(_var, _var.varName)
            Next
        Catch ex As Exception
            LogEvent(">>> ERROR in SetVariablesShared: " & ex.Message, Diagnostics.EventLogEntryType.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Groups are added without a key, so duplicate names are all kept in row order. Only varName
    ''' is read from each row.
    ''' </summary>
    Public Sub SetVariableGroups(dGroups As DataTable)
        Try
            gvarGroups = New Collection
            For Each _dGroup As DataRow In dGroups.Rows
                Dim _grp As New clsGroups
                _grp.varName = _dGroup.Item("varName").ToString
                gvarGroups.Add(_grp)
            Next
        Catch ex As Exception
            LogEvent(">>> ERROR in SetVariableGroups: " & ex.Message, Diagnostics.EventLogEntryType.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Only raises gAbort. Nothing in this class reads or clears it, and Execute does not reset it
    ''' before a new run.
    ''' </summary>
    Public Sub Abort()
        gAbort = True
    End Sub

    ''' <summary>
    ''' Execute clears gError before each registered, non-test run, so after such a run the value
    ''' reflects that run. Test-mode calls leave the previous value in place.
    ''' </summary>
    Public ReadOnly Property RunError() As Boolean
        Get
            Return gError
        End Get
    End Property


    ''' <summary>
    ''' Each icon property returns the same ImageList instance every time, not a copy. A caller that
    ''' disposes or changes it therefore affects this object. The list is empty until Init runs.
    ''' </summary>
    Public ReadOnly Property IconsSmall() As ImageList
        Get
            IconsSmall = lIconsSmall
        End Get
    End Property

    Public ReadOnly Property IconsLarge() As ImageList
        Get
            IconsLarge = lIconsLarge
        End Get
    End Property

    Public ReadOnly Property CatIconsSmall() As ImageList
        Get
            CatIconsSmall = lCatIconsSmall
        End Get
    End Property

    Public ReadOnly Property CatIconsLarge() As ImageList
        Get
            CatIconsLarge = lCatIconsLarge
        End Get
    End Property

    ''' <summary>
    ''' The version comes from the executing assembly, which is this plugin's own, and is formatted
    ''' as four dot-separated numbers.
    ''' </summary>
    Public ReadOnly Property Version() As String
        Get
            Version = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString
        End Get
    End Property

    Public ReadOnly Property Info() As String
        Get
            Info = lInfo
        End Get
    End Property

    Public ReadOnly Property Author() As String
        Get
            Author = lAuthor
        End Get
    End Property

    ''' <summary>
    ''' gPluginName is set to "WebServices" in the constructor.
    ''' </summary>
    Public ReadOnly Property Name() As String
        Get
            Name = gPluginName
        End Get
    End Property

    ''' <summary>
    ''' Narrows pluginInfo.Count to Short. With the list built in the constructor, this returns 19.
    ''' </summary>
    Public ReadOnly Property ModCount() As Short
        Get
            ModCount = pluginInfo.Count
        End Get
    End Property

    ''' <summary>
    ''' Index is zero-based into the constructor's list, so 0 is SharePointUpload and 18 is
    ''' WebRequest. An index outside 0 to ModCount-1 throws ArgumentOutOfRangeException.
    ''' </summary>
    Public ReadOnly Property ModName(Index As Integer) As String
        Get
            ModName = pluginInfo.Item(Index).varName
        End Get
    End Property

    ''' <summary>
    ''' Returns the category given in the constructor. For example, ModCat(6) is S3list's category,
    ''' "Amazon".
    ''' </summary>
    Public ReadOnly Property ModCat(Index As Integer) As String
        Get
            ModCat = pluginInfo.Item(Index).varCategory
        End Get
    End Property

    ''' <summary>
    ''' The metadata is "amazon" for the six S3 and six AwsGlacier entries and empty for the other
    ''' seven.
    ''' </summary>
    Public ReadOnly Property ModMetaData(Index As Integer) As String
        Get
            ModMetaData = pluginInfo.Item(Index).varMetaData
        End Get
    End Property

    ''' <summary>
    ''' Reports the license check that the constructor made once. Execute refuses every command
    ''' while this is False.
    ''' </summary>
    Public ReadOnly Property Registered() As Boolean
        Get
            Registered = gRegistered
        End Get
    End Property

    ''' <summary>
    ''' Fills the four image lists, keyed by the same command names the constructor lists, so the
    ''' host can look up a command's icon by its name. Each category entry in both category lists
    ''' uses the one image oIconCat. Because an ImageList scales every image to its ImageSize, that
    ''' image is stretched to 32x32 in the large list. Calling Init again appends another image for
    ''' each key.
    ''' </summary>
    Public Sub Init()

        ' ******************************************************************************
        ' Initialise routine
        ' ******************************************************************************

        ' *********************************************************************
        ' Define PluginPack Module Icons (small[16x16] and large [32x32])
        ' *********************************************************************
        Dim oIconCat As System.Drawing.Image
        ' oIconCat is loaded once and shared by all 38 category entries.
        oIconCat = My.Resources.is_SharePointUpload
        ' *********************************************************************
        ' Determine icon size
        ' *********************************************************************
        lIconsSmall.ImageSize = New System.Drawing.Size(16, 16)
        ' Sizes and color depth are set before any image is added, so each image is stored at
        ' these settings.
        lIconsLarge.ImageSize = New System.Drawing.Size(32, 32)
        lCatIconsSmall.ImageSize = New System.Drawing.Size(16, 16)
        lCatIconsLarge.ImageSize = New System.Drawing.Size(32, 32)

        ' *********************************************************************
        ' Determine icon color depth
        ' *********************************************************************
        lIconsSmall.ColorDepth = ColorDepth.Depth32Bit
        lIconsLarge.ColorDepth = ColorDepth.Depth32Bit
        lCatIconsSmall.ColorDepth = ColorDepth.Depth32Bit
        lCatIconsLarge.ColorDepth = ColorDepth.Depth32Bit

        ' *********************************************************************
        ' Define Icon and add to the Imagelist
        ' *********************************************************************
        ' Module iconds (Category)
        ' *********************************************************************
        ' Signature of SharePoint
        lIconsSmall.Images.Add("SharePointUpload", My.Resources.is_SharePointUpload)
        ' Under the same key, the small list gets the is_ resource and the large list gets the il_
        ' resource, so a key resolves to an icon in both lists.
        lIconsLarge.Images.Add("SharePointUpload", My.Resources.il_SharePointUpload)

        lCatIconsSmall.Images.Add("SharePointUpload", oIconCat)
        lCatIconsLarge.Images.Add("SharePointUpload", oIconCat)

        lIconsSmall.Images.Add("SharePointDownload", My.Resources.is_SharePointDownload)
        lIconsLarge.Images.Add("SharePointDownload", My.Resources.il_SharePointDownload)

        lCatIconsSmall.Images.Add("SharePointDownload", oIconCat)
        lCatIconsLarge.Images.Add("SharePointDownload", oIconCat)

        lIconsSmall.Images.Add("SharePointInfo", My.Resources.is_SharePointInfo)
        lIconsLarge.Images.Add("SharePointInfo", My.Resources.il_SharePointInfo)

        lCatIconsSmall.Images.Add("SharePointInfo", oIconCat)
        lCatIconsLarge.Images.Add("SharePointInfo", oIconCat)

        lIconsSmall.Images.Add("SharePointTest", My.Resources.is_SharePointTest)
        lIconsLarge.Images.Add("SharePointTest", My.Resources.il_SharePointTest)

        lCatIconsSmall.Images.Add("SharePointTest", oIconCat)
        lCatIconsLarge.Images.Add("SharePointTest", oIconCat)

        lIconsSmall.Images.Add("SharePointEdit", My.Resources.is_SharePointEdit)
        lIconsLarge.Images.Add("SharePointEdit", My.Resources.il_SharePointEdit)

        lCatIconsSmall.Images.Add("SharePointEdit", oIconCat)
        lCatIconsLarge.Images.Add("SharePointEdit", oIconCat)

        ' Item icons (Plugin)
        ' *********************************************************************
        ' Signature of ElbenixUserImport
        lIconsSmall.Images.Add("ElbenixUserImport", My.Resources.webservice_16)
        lIconsLarge.Images.Add("ElbenixUserImport", My.Resources.webservice_32)

        lCatIconsSmall.Images.Add("ElbenixUserImport", oIconCat)
        lCatIconsLarge.Images.Add("ElbenixUserImport", oIconCat)
        ' *********************************************************************
        ' Signature of S3
        lIconsSmall.Images.Add("S3list", My.Resources.S3_list_16)
        lIconsLarge.Images.Add("S3list", My.Resources.S3_list_32)

        lCatIconsSmall.Images.Add("S3list", oIconCat)
        lCatIconsLarge.Images.Add("S3list", oIconCat)

        lIconsSmall.Images.Add("S3download", My.Resources.S3_download_16)
        lIconsLarge.Images.Add("S3download", My.Resources.S3_download_32)

        lCatIconsSmall.Images.Add("S3download", oIconCat)
        lCatIconsLarge.Images.Add("S3download", oIconCat)

        lIconsSmall.Images.Add("S3delete", My.Resources.S3_delete_16)
        lIconsLarge.Images.Add("S3delete", My.Resources.S3_delete_32)

        lCatIconsSmall.Images.Add("S3delete", oIconCat)
        lCatIconsLarge.Images.Add("S3delete", oIconCat)

        lIconsSmall.Images.Add("S3upload", My.Resources.S3_upload_16)
        lIconsLarge.Images.Add("S3upload", My.Resources.S3_upload_32)

        lCatIconsSmall.Images.Add("S3upload", oIconCat)
        lCatIconsLarge.Images.Add("S3upload", oIconCat)

        ' *********************************************************************
        ' Signature of S3move
        lIconsSmall.Images.Add("S3move", My.Resources.S3_move_16)
        lIconsLarge.Images.Add("S3move", My.Resources.S3_move_32)

        lCatIconsSmall.Images.Add("S3move", oIconCat)
        lCatIconsLarge.Images.Add("S3move", oIconCat)

        ' *********************************************************************
        ' Signature of S3copy
        lIconsSmall.Images.Add("S3copy", My.Resources.S3_copy_16)
        lIconsLarge.Images.Add("S3copy", My.Resources.S3_copy_32)

        lCatIconsSmall.Images.Add("S3copy", oIconCat)
        lCatIconsLarge.Images.Add("S3copy", oIconCat)

        ' *********************************************************************
        ' Signature of AwsGlacierupload
        lIconsSmall.Images.Add("AwsGlacierUpload", My.Resources.cloud_snowflake_up)
        lIconsLarge.Images.Add("AwsGlacierUpload", My.Resources.cloud_snowflake_up1)

        lCatIconsSmall.Images.Add("AwsGlacierUpload", oIconCat)
        lCatIconsLarge.Images.Add("AwsGlacierUpload", oIconCat)

        ' *********************************************************************
        ' Signature of AwsGlacierDownload
        lIconsSmall.Images.Add("AwsGlacierDownload", My.Resources.cloud_snowflake_down1)
        lIconsLarge.Images.Add("AwsGlacierDownload", My.Resources.cloud_snowflake_down)

        lCatIconsSmall.Images.Add("AwsGlacierDownload", oIconCat)
        lCatIconsLarge.Images.Add("AwsGlacierDownload", oIconCat)

        ' *********************************************************************
        ' Signature of AwsGlacierDelete
        lIconsSmall.Images.Add("AwsGlacierDelete", My.Resources.cloud_snowflake_delete)
        lIconsLarge.Images.Add("AwsGlacierDelete", My.Resources.cloud_snowflake_delete1)

        lCatIconsSmall.Images.Add("AwsGlacierDelete", oIconCat)
        lCatIconsLarge.Images.Add("AwsGlacierDelete", oIconCat)

        lIconsSmall.Images.Add("AwsGlacierJobRequest", My.Resources.cloud_snowflake_tool1)
        lIconsLarge.Images.Add("AwsGlacierJobRequest", My.Resources.cloud_snowflake_tool)

        lCatIconsSmall.Images.Add("AwsGlacierJobRequest", oIconCat)
        lCatIconsLarge.Images.Add("AwsGlacierJobRequest", oIconCat)

        ' *********************************************************************
        ' Signature of AwsGlacierCreateVault
        lIconsSmall.Images.Add("AwsGlacierCreateVault", My.Resources.cloud_snowflake_add1)
        lIconsLarge.Images.Add("AwsGlacierCreateVault", My.Resources.cloud_snowflake_add)

        lCatIconsSmall.Images.Add("AwsGlacierCreateVault", oIconCat)
        lCatIconsLarge.Images.Add("AwsGlacierCreateVault", oIconCat)

        ' *********************************************************************
        ' Signature of AwsGlacierDeleteVault
        lIconsSmall.Images.Add("AwsGlacierDeleteVault", My.Resources.cloud_snowflake_delete)
        lIconsLarge.Images.Add("AwsGlacierDeleteVault", My.Resources.cloud_snowflake_delete1)

        lCatIconsSmall.Images.Add("AwsGlacierDeleteVault", oIconCat)
        lCatIconsLarge.Images.Add("AwsGlacierDeleteVault", oIconCat)

        lIconsSmall.Images.Add("WebRequest", My.Resources.window_earth1)
        lIconsLarge.Images.Add("WebRequest", My.Resources.window_earth)

        lCatIconsSmall.Images.Add("WebRequest", oIconCat)
        lCatIconsLarge.Images.Add("WebRequest", oIconCat)

        ' *********************************************************************
    End Sub

    Public Function Properties(ByVal PluginName As String, ByVal CommandData As String, ByVal wOwner As System.Windows.Forms.IWin32Window, Optional bTestMode As Boolean = False) As String
        ' *********************************************************************
        ' Purpose: Handles BranoNix direct call to Properties or Plugin Item
        '
        ' In:      PluginName  
        '          wOwner - Parent window
        '          bTestMode - on true do not execute the GUI (except test runs)
        ' *********************************************************************
        Try
            ' myForm stays Nothing when the name matches no case, and that selects the
            ' empty-string return below.
            Dim myForm As Form = Nothing

            ' CommandData is split with CompareMethod.Binary, which is case-sensitive, unlike the
            ' other splits here. ReDim Preserve then sizes gData to exactly MAXDATA+1 slots.
            ' Shorter input gets Nothing in the missing slots, and input longer than that loses
            ' the fields past index MAXDATA.
            If CommandData <> "" Then
                gData = Split(CommandData, MASTER_SEP_5, , CompareMethod.Binary)
                ReDim Preserve gData(MAXDATA)
            Else
                ' With empty CommandData, all MAXDATA+1 slots are Nothing, and the SettingsRuntime
                ' getter writes them back as empty fields.
                ReDim gData(MAXDATA)
            End If

            ' The flag is cleared before each call so the host sees only this dialog's outcome.
            ' This requires SettingsRuntime to have been assigned.
            gSettingsRuntime.Rows(0).Item("SetupCanceled") = False

            ' Fresh collections on each call keep variables proposed in an earlier dialog out of
            ' this call's PrepareNewVariables result.
            VariablesNew = New Collection
            VariablesSharedNew = New Collection

            ' Both flags are read from row 0 of gSettings, so Settings must be assigned before
            ' Properties runs.
            gAllowAddVar = gSettings.Rows(0).Item("AllowAddVar")
            gAllowAddSharedVar = gSettings.Rows(0).Item("AllowAddSharedVar")

            ' ToUpper makes the match case-insensitive, so "s3list" and "S3List" open the same
            ' form.
            Select Case PluginName.ToUpper
                Case "SHAREPOINTUPLOAD"
                    myForm = New frmCommandSharePointUpload
                Case "SHAREPOINTDOWNLOAD"
                    myForm = New frmCommandSharePointDownload
                Case "SHAREPOINTINFO"
                    myForm = New frmCommandSharePointInfo
                Case "SHAREPOINTTEST"
                    myForm = New frmCommandSharePointTest
                Case "SHAREPOINTEDIT"
                    myForm = New frmCommandSharePointEdit
                Case "ELBENIXUSERIMPORT"
                    myForm = New frmCommandElbenixUserIn
                Case "S3LIST"
                    myForm = New frmCommandS3list
                Case "S3DOWNLOAD"
                    myForm = New frmCommandS3download
                Case "S3DELETE"
                    myForm = New frmCommandS3delete
                Case "S3UPLOAD"
                    myForm = New frmCommandS3upload
                Case "S3MOVE"
                    myForm = New frmCommandS3move
                Case "S3COPY"
                    myForm = New frmCommandS3copy
                Case "AWSGLACIERUPLOAD"
                    myForm = New frmCommandAwsGlacierUpload
                Case "AWSGLACIERDOWNLOAD"
                    myForm = New frmCommandAwsGlacierDownload
                Case "AWSGLACIERDELETE"
                    myForm = New frmCommandAwsGlacierDelete
                Case "AWSGLACIERJOBREQUEST"
                    myForm = New frmCommandAwsGlacierJobRequest
                Case "AWSGLACIERCREATEVAULT"
                    myForm = New frmCommandAwsGlacierCreateVault
                Case "AWSGLACIERDELETEVAULT"
                    myForm = New frmCommandAwsGlacierDeleteVault
                Case "WEBREQUEST"
                    myForm = New frmCommandWebRequest
            End Select

            If Not myForm Is Nothing Then

                ' myActiveForm keeps its reference to the form after the Using block has disposed
                ' it.
                myActiveForm = myForm

                Using (myForm)
                    ' In test mode, the form is shown modeless and repainted, the calling thread
                    ' sleeps for one second, and then Using disposes the form. SetupCanceled stays
                    ' False, and PrepareNewVariables still runs.
                    If bTestMode Then
                        ' ****************************************************************************
                        ' We are running in testmode (load a form and refresh has to be executed)
                        ' ****************************************************************************
                        myForm.Show()
                        myForm.Refresh()
                        Threading.Thread.Sleep(1000)
                    Else ' Normal execution
                        ' Any result other than OK, including closing the window, marks setup as
                        ' canceled. The variables are still prepared and returned afterwards.
                        If myForm.ShowDialog(wOwner) = DialogResult.OK Then
                            ' Execution continues
                        Else
                            gSettingsRuntime.Rows(0).Item("SetupCanceled") = True
                        End If
                    End If
                End Using
                ' This is called after the form has been disposed, so the form's controls are no
                ' longer usable at this point.
                Properties = PrepareNewVariables()
            Else
                ' An unknown name returns an empty string, but gData, SetupCanceled and the
                ' new-variable collections have already been reset.
                Properties = ""
            End If

        Catch ex As Exception
            ' Errors here are shown to the user in a message box rather than logged, and the
            ' caller receives an empty string.
            MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Properties = ""
        End Try
    End Function

    Public Sub Execute(ByVal PluginName As String, ByVal Data() As String, ByVal DataOrg() As String, Optional bTestMode As Boolean = False)
        ' *********************************************************************
        ' Purpose: Handles BranoNix direct call
        '
        ' In:      PluginName  
        ' *********************************************************************
        Try
            ' In test mode the whole call does nothing, so the result tables and gError keep their
            ' earlier state.
            If Not bTestMode Then

                ' An unregistered plugin only logs an error, and the results of the previous run
                ' stay readable.
                If gRegistered Then
                    ' The name is stored exactly as passed, not upper-cased.
                    gCommandName = PluginName

                    gError = False
                    ' Rows are cleared but the table and its two columns are kept, so a reference
                    ' the host already holds stays valid. The other two result objects are
                    ' replaced with new ones.
                    gUpdatedVariables.Rows.Clear()
                    gRecordData = New DataTable
                    gRecordDataSet = New DataSet

                    ' The same case-insensitive names as in Properties are used, and Data and
                    ' DataOrg are passed on unchanged.
                    Select Case PluginName.ToUpper
                        Case "SHAREPOINTUPLOAD"
                            RunSharePointUpload(Data, DataOrg)
                        Case "SHAREPOINTDOWNLOAD"
                            RunSharePointDownload(Data, DataOrg)
                        Case "SHAREPOINTINFO"
                            RunSharePointInfo(Data, DataOrg)
                        Case "SHAREPOINTTEST"
                            RunSharePointTest(Data, DataOrg)
                        Case "SHAREPOINTEDIT"
                            RunSharePointEdit(Data, DataOrg)
                        Case "ELBENIXUSERIMPORT"
                            RunElbenixUserImport(Data, DataOrg)
                        Case "S3LIST"
                            RunS3list(Data, DataOrg)
                        Case "S3DOWNLOAD"
                            RunS3download(Data, DataOrg)
                        Case "S3DELETE"
                            RunS3delete(Data, DataOrg)
                        Case "S3UPLOAD"
                            RunS3upload(Data, DataOrg)
                        Case "S3MOVE"
                            RunS3move(Data, DataOrg)
                        Case "S3COPY"
                            RunS3copy(Data, DataOrg)
                        Case "AWSGLACIERUPLOAD"
                            RunAwsGlacierUpload(Data, DataOrg)
                        Case "AWSGLACIERDOWNLOAD"
                            RunAwsGlacierDownload(Data, DataOrg)
                        Case "AWSGLACIERDELETE"
                            RunAwsGlacierDelete(Data, DataOrg)
                        Case "AWSGLACIERJOBREQUEST"
                            RunAwsGlacierJobRequest(Data, DataOrg)
                        Case "AWSGLACIERCREATEVAULT"
                            RunAwsGlacierCreateVault(Data, DataOrg)
                        Case "AWSGLACIERDELETEVAULT"
                            RunAwsGlacierDeleteVault(Data, DataOrg)
                        Case "WEBREQUEST"
                            RunWebRequest(Data, DataOrg)
                        ' An unknown name is logged rather than thrown, and this branch does not
                        ' set gError.
                        Case Else
                            LogMessage(">>> ERROR: " & PluginName & " is unknown!", LogMessageEnum.eError, True)
                    End Select
                Else
                    LogMessage(">>> ERROR: " & PluginName & " is not registered!", LogMessageEnum.eError, True)
                End If
            End If
        Catch ex As Exception
            ' Exceptions escaping a run routine end up here and are only logged. This handler does
            ' not set gError.
            LogMessage(">>> ERROR in Execute: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    ' **********************************************************
    ' * Standard Class routines
    ' **********************************************************

    Public Sub New()
        MyBase.New()
        ' SET_MASTER_SEPARATORS runs first so the MASTER_SEP values used by every Split in this
        ' class are ready before any setting arrives.
        Try
            ' Define SEPARATORS (ASCII)  (RND and MASTER!)
            SET_MASTER_SEPARATORS()

            ' gInfo is created and given its ApplicationID before PluginInit is called, and later
            ' the SettingsRuntime setter writes DBO into it.
            gInfo = New ProductInfo
            gInfo.ApplicationID = "WebServices"

            ' Initialize branonix items
            PluginInit()

            ' ********************************************************************
            ' Check License and initialize GLOBAL License variables (collections)
            ' ********************************************************************
            Dim oDongle = New DongleCode
            ' The license is checked only here. The result is cached in gRegistered, which
            ' Registered and Execute read.
            gRegistered = oDongle.CheckLicense()

            ' *********************************************************************
            ' Initialize global collections (PRESETS)
            ' *********************************************************************
            gDatabase = New Collection
            gDatabasePresets = New Collection
            ' *********************************************************************

            gUpdatedVariables = New DataTable
            ' Two string columns are defined once here. Execute later clears only rows, so the
            ' schema lasts for the object's lifetime.
            gUpdatedVariables.Columns.Add(New DataColumn("varName", Type.GetType("System.String")))
            gUpdatedVariables.Columns.Add(New DataColumn("varValue", Type.GetType("System.String")))

            ' Defines which modules are available in this plugin
            ' *** ADD new modules in this list
            pluginInfo = New List(Of clsPluginInfo)

            gPluginName = "WebServices"
            lAuthor = "BranoNix Holding BV"
            lInfo = "WebServices Plugin Pack:native"

            ' *************************************
            ' Group SharePoint
            ' *************************************

            pluginInfo.Add(New clsPluginInfo("SharePointUpload", "SharePoint", ""))
            pluginInfo.Add(New clsPluginInfo("SharePointDownload", "SharePoint", ""))
            pluginInfo.Add(New clsPluginInfo("SharePointInfo", "SharePoint", ""))
            pluginInfo.Add(New clsPluginInfo("SharePointTest", "SharePoint", ""))
            pluginInfo.Add(New clsPluginInfo("SharePointEdit", "SharePoint", ""))

            ' *************************************
            ' Group elbenix
            ' *************************************
            pluginInfo.Add(New clsPluginInfo("ElbenixUserImport", "WebServices", ""))

            ' *************************************
            ' Group Amazon
            ' *************************************
            pluginInfo.Add(New clsPluginInfo("S3list", "Amazon", "amazon"))
            pluginInfo.Add(New clsPluginInfo("S3download", "Amazon", "amazon"))
            pluginInfo.Add(New clsPluginInfo("S3delete", "Amazon", "amazon"))
            pluginInfo.Add(New clsPluginInfo("S3upload", "Amazon", "amazon"))
            pluginInfo.Add(New clsPluginInfo("S3move", "Amazon", "amazon"))
            pluginInfo.Add(New clsPluginInfo("S3copy", "Amazon", "amazon"))

            pluginInfo.Add(New clsPluginInfo("AwsGlacierUpload", "Amazon", "amazon"))
            pluginInfo.Add(New clsPluginInfo("AwsGlacierDownload", "Amazon", "amazon"))
            pluginInfo.Add(New clsPluginInfo("AwsGlacierDelete", "Amazon", "amazon"))
            pluginInfo.Add(New clsPluginInfo("AwsGlacierJobRequest", "Amazon", "amazon"))
            pluginInfo.Add(New clsPluginInfo("AwsGlacierCreateVault", "Amazon", "amazon"))
            pluginInfo.Add(New clsPluginInfo("AwsGlacierDeleteVault", "Amazon", "amazon"))

            ' *************************************
            ' Group Internet
            ' *************************************
            pluginInfo.Add(New clsPluginInfo("WebRequest", "Web", ""))

        Catch ex As Exception
            ' An exception is logged and construction still completes, with every step after the
            ' failing one left undone.
            LogEvent(">>> ERROR in Base.New: " & ex.Message, Diagnostics.EventLogEntryType.Error)
        End Try
    End Sub


    Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
        ' The public Dispose runs the managed cleanup through Dispose(True) and then tells the
        ' runtime that no finalization is needed.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    Private _disposed As Boolean = False

    Protected Overridable Overloads Sub Dispose(disposing As Boolean)
        ' The _disposed flag makes repeated calls do nothing. It is set only after every step
        ' succeeds, so if a step throws, a later Dispose repeats the whole sequence.
        If Not _disposed Then ' only dispose once!
            Try
                If disposing Then
                    ' Dispose the managed objects
                    lIconsLarge.Dispose()
                    lIconsSmall.Dispose()
                    lCatIconsLarge.Dispose()
                    lCatIconsSmall.Dispose()
                    ' ShutdownPlugin runs after the icon lists are released, and only on the
                    ' disposing path.
                    ShutdownPlugin()
                End If
                _disposed = True
            Catch ex As Exception
                LogEvent(ex.Message, Diagnostics.EventLogEntryType.Error)
            End Try
        End If
    End Sub

End Class
