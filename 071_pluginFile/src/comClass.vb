' Exposes a pack of file commands to a host through COM and keeps their shared state in
' module-level globals (the g-prefixed names) that the rest of the plugin reads. The constructor
' must run first: it sets the separators, checks the licence, creates gUpdatedVariables and lists
' the 30 command modules. The host then pushes its DataTables in through Settings, SettingsDB,
' SettingsRuntime and the SetVariables methods. Properties builds the setup form for one command
' name, and Execute sends the same names to their Run routines. The host reads results back
' through UpdatedVariables, RecordData, RecordDataset, RunError and the SettingsRuntime getter.
' Init fills the icon lists, and Dispose frees them and calls ShutdownPlugin.
Imports System.Drawing
Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.Windows.Forms


''' <summary>
''' The three GUIDs given here are the same values as ClassId, InterfaceId and EventsId below, so
''' any change has to be made in both places at once.
''' </summary>
<ComClass("ee3d8457-27df-447f-964e-7c9b5427e251", "22cf28bb-027d-48c0-87b5-f053fdf7c4b5", "721f7cf5-187d-4d4d-ad13-00ca941707a9")>
Public Class comClass
    Implements IDisposable

#Region "COM GUIDs"

    ' These GUIDs provide the COM identity for this class 
    ' and its COM interfaces. If you change them, existing 
    ' clients will no longer be able to access the class.
    Public Const ClassId As String = "ee3d8457-27df-447f-964e-7c9b5427e251"
    Public Const InterfaceId As String = "22cf28bb-027d-48c0-87b5-f053fdf7c4b5"
    Public Const EventsId As String = "721f7cf5-187d-4d4d-ad13-00ca941707a9"

#End Region

    ''' <summary>
    ''' Author and Info return these two fields. Only the constructor sets them.
    ''' </summary>
    Private lAuthor As String
    Private lInfo As String
    ''' <summary>
    ''' The four image lists are created with the instance and stay empty until Init fills them. The
    ''' Icons properties return the lists themselves, not copies, and Dispose(True) disposes them,
    ''' so a list the host still holds becomes unusable after that.
    ''' </summary>
    Private lIconsSmall As New ImageList
    Private lIconsLarge As New ImageList
    Private lCatIconsSmall As New ImageList
    Private lCatIconsLarge As New ImageList

    ' Setting ACR String
    Public WriteOnly Property Settings As DataTable
        Set(value As DataTable)
            Dim nTrig As clsTrigger
            Dim sTrig As String

            ' The whole table is kept, because Properties later reads AllowAddVar and
            ' AllowAddSharedVar from its first row. Row 0 must exist: an empty table throws here,
            ' and this setter has no Catch, so the exception goes back to the host.
            gSettings = value

            ' ACR triggers
            gACRlist = New Collection
            If gSettings.Rows(0).Item("ACRlist").ToString <> "" Then
                ' Entries are split on MASTER_SEP_5, and the empty pieces left by leading,
                ' trailing or doubled separators are skipped.
                For Each sTrig In Split(gSettings.Rows(0).Item("ACRlist").ToString, MASTER_SEP_5, -1, CompareMethod.Text)
                    If sTrig <> "" Then
                        nTrig = New clsTrigger
                        ' Each entry is split on MASTER_SEP_2 into trigger and description, so
                        ' "T1<SEP_2>first" gives trigger T1 with description "first". Anything
                        ' after a second MASTER_SEP_2 is ignored. An entry with no MASTER_SEP_2
                        ' yields a one-element array, so index (1) throws and gACRlist keeps only
                        ' the triggers added before that entry.
                        nTrig.varTrigger = Split(sTrig, MASTER_SEP_2, -1, CompareMethod.Text)(0)
                        nTrig.varDescription = Split(sTrig, MASTER_SEP_2, -1, CompareMethod.Text)(1)
                        gACRlist.Add(nTrig)
                    End If
                Next
            End If
        End Set
    End Property

    ' Setting database parameters
    Public WriteOnly Property SettingsDB As DataTable
        Set(value As DataTable)
            ' The table is stored before the Try, so it is kept even when parsing DBlogConfig
            ' fails.
            gSettingsDB = value

            Try
                ' DBlogConfig is a fixed list of 14 fields, indexed 0 to 13, in the order assigned
                ' below. A missing field or a bad integer, enum or boolean throws part way
                ' through. The Catch then logs it and leaves gDBlog with only the fields before
                ' the failing one updated.
                If gSettingsDB.Rows(0).Item("DBlogConfig").ToString <> "" Then
                    ' Each field splits the full string again and takes one index from it. A
                    ' string with fewer than 14 parts throws IndexOutOfRangeException at the first
                    ' missing index.
                    gDBlog.dbConnectionTimeout = Integer.Parse(Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(0))
                    gDBlog.dbDB = Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(1)
                    ' Enum.Parse takes a DatabaseDriver member name, matched with case, or a
                    ' numeric string.
                    gDBlog.dbDriver = DirectCast([Enum].Parse(GetType(DatabaseDriver), Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(2)), DatabaseDriver)
                    gDBlog.dbDSN = Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(3)
                    gDBlog.dbMDB = Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(4)
                    gDBlog.dbName = Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(5)
                    ' CBool on a string accepts "True" or "False" in any case, or a number where
                    ' "0" gives False and "1" gives True. Any other text throws
                    ' InvalidCastException.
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
                LogEvent(">>> ERROR in SettingsDB: " & ex.Message, EventLogEntryType.Error)
            End Try
        End Set
    End Property

    Public Property SettingsRuntime As DataTable
        Set(value As DataTable)
            Dim sTrig As String

            gSettingsRuntime = value
            ' gInfo.DBO takes the raw item with no conversion. gInfo exists only if the
            ' constructor got past its creation.
            gInfo.DBO = gSettingsRuntime.Rows(0).Item("DBO")

            ' Presets are split on a literal ":", not on a master separator, and only the part
            ' before MASTER_SEP_2 is kept. For example, "P1<SEP_2>x:P2" gives P1 and P2. Unlike
            ' the ACR list, an entry with no MASTER_SEP_2 does not throw, because index 0 always
            ' exists.
            gPresetList = New Collection
            If gSettingsRuntime.Rows(0).Item("PresetList").ToString <> "" Then
                For Each sTrig In Split(gSettingsRuntime.Rows(0).Item("PresetList").ToString, ":", -1, CompareMethod.Text)
                    If sTrig <> "" Then
                        gPresetList.Add(Split(sTrig, MASTER_SEP_2, -1, CompareMethod.Text)(0))
                    End If
                Next
            End If
        End Set
        Get
            Dim sData As String

            ' gData is set only by Properties, so before the first setup call the table is
            ' returned unchanged.
            If gData IsNot Nothing Then
                sData = ""
                ' Each element is appended with a trailing MASTER_SEP_5 and the last separator is
                ' then cut off. For example, elements "a", "b" and "" give "a S b S " and then
                ' "aSb S"? No: they give "aSbS". Elements that are Nothing from the ReDim padding
                ' join as empty strings, so the result always holds every slot up to MAXDATA.
                For Each sLine As String In gData
                    sData = sData & sLine & MASTER_SEP_5
                Next
                If sData <> "" Then
                    sData = sData.Substring(0, sData.Length - MASTER_SEP_5.Length)
                End If
                ' The joined string is written into the same table reference that the setter
                ' stored, so a host still holding that table sees the change too.
                gSettingsRuntime.Rows(0).Item("SetupData") = sData
            End If

            Return gSettingsRuntime
        End Get
    End Property

    Public ReadOnly Property UpdatedVariables As DataTable
        Get
            ' The constructor creates this table once, with string columns varName and varValue.
            ' Execute clears its rows at the start of each registered run, so the rows describe
            ' only the last run.
            Return gUpdatedVariables
        End Get
    End Property

    ''' <summary>
    ''' Execute replaces both RecordDataset and RecordData with new instances, so a reference read
    ''' before a run keeps the old objects.
    ''' </summary>
    Public ReadOnly Property RecordDataset As DataSet
        Get
            Return gRecordDataSet
        End Get
    End Property

    ''' <summary>
    ''' Only the reference is stored, and nothing in this class reads gDataTable.
    ''' </summary>
    Public WriteOnly Property Recordset As DataTable
        Set(value As DataTable)
            gDataTable = value
        End Set
    End Property

    Public ReadOnly Property RecordData As DataTable
        Get
            Return gRecordData
        End Get
    End Property

    Public Sub OpenLogDatabase()
        ' The modCommon qualifier is needed: an unqualified call would bind to this class's own
        ' OpenLogDatabase and recurse forever.
        Call modCommon.OpenLogDatabase()
    End Sub

    ' Set variables
    Public Sub SetVariables(ByVal dVariables As DataTable)
        Try
            Dim oDR As DataRow
            Dim nVariable As clsVariable

            ' The collection is replaced, not merged, on each call, so the variables from a
            ' previous call are gone even if this load fails part way.
            gVariables = New Collection
            For Each oDR In dVariables.Rows
                nVariable = New clsVariable
                nVariable.varName = oDR.Item("varName").ToString
                nVariable.varGroup = oDR.Item("varGroup").ToString
                nVariable.varReadOnly = CBool(oDR.Item("varReadOnly"))
                nVariable.varHidden = CBool(oDR.Item("varHidden"))
                nVariable.varValue = oDR.Item("varValue").ToString
                ' The variable name is the Collection key, and Collection keys compare
                ' case-insensitively. A duplicate name is skipped and the first one is kept. A
                ' DBNull in varReadOnly or varHidden fails CBool, is logged by the Catch and
                ' leaves only the variables added before it.
                If Not gVariables.Contains(nVariable.varName) Then gVariables.Add(nVariable, nVariable.varName)
            Next
        Catch ex As Exception
            LogEvent(">>> ERROR in SetVariables: " & ex.Message, EventLogEntryType.Error)
        End Try
    End Sub

    ' Set shared variables
    Public Sub SetVariablesShared(ByVal dVariables As DataTable)
        Try
            Dim oDR As DataRow
            Dim nVariable As clsVariable

            ' Like SetVariables, this replaces the whole shared collection first, so an exception
            ' part way leaves only the rows before the failing one.
            gVariablesShared = New Collection
            For Each oDR In dVariables.Rows
                nVariable = New clsVariable
                nVariable.varName = oDR.Item("varName").ToString
                nVariable.varGroup = oDR.Item("varGroup").ToString
                nVariable.varReadOnly = CBool(oDR.Item("varReadOnly"))
                nVariable.varHidden = CBool(oDR.Item("varHidden"))
                nVariable.varValue = oDR.Item("varValue").ToString
                ' Same keying rule as SetVariables: a duplicate name is skipped, the first one kept.
                If Not gVariablesShared.Contains(nVariable.varName) Then gVariablesShared.Add(nVariable, nVariable.varName)
            Next
        Catch ex As Exception
            LogEvent(">>> ERROR in SetVariablesShared: " & ex.Message, EventLogEntryType.Error)
        End Try
    End Sub

    ' Set variable groups
    Public Sub SetVariableGroups(ByVal dGroups As DataTable)
        Try
            Dim oDR As DataRow
            Dim nGroup As clsGroups

            ' Groups are added without a key, so duplicate names are kept and the row order is
            ' preserved.
            gvarGroups = New Collection
            For Each oDR In dGroups.Rows
                nGroup = New clsGroups
                nGroup.varName = oDR.Item("varName").ToString
                gvarGroups.Add(nGroup)
            Next
        Catch ex As Exception
            LogEvent(">>> ERROR in SetVariableGroups: " & ex.Message, EventLogEntryType.Error)
        End Try
    End Sub

    ' Abort
    Public Sub Abort()
        ' This only raises the flag, and running code must poll gAbort to stop. Nothing in this
        ' class sets it back to False.
        gAbort = True
    End Sub

    ' Return error status
    Public ReadOnly Property RunError As Boolean
        Get
            ' Execute resets gError to False only on a registered, non-test run, so this reports
            ' the state left by the last such run.
            RunError = gError
        End Get
    End Property

    ' Support icons
    Public ReadOnly Property IconsSmall As ImageList
        Get
            Return lIconsSmall
        End Get
    End Property
    Public ReadOnly Property IconsLarge As ImageList
        Get
            Return lIconsLarge
        End Get
    End Property
    Public ReadOnly Property CatIconsSmall As ImageList
        Get
            Return lCatIconsSmall
        End Get
    End Property
    Public ReadOnly Property CatIconsLarge As ImageList
        Get
            Return lCatIconsLarge
        End Get
    End Property

    ' Return version info
    Public ReadOnly Property Version As String
        Get
            ' The version read here belongs to the assembly containing this class, returned as
            ' four dotted parts.
            Return System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString
        End Get
    End Property

    ' Return plugin info
    Public ReadOnly Property Info As String
        Get
            Return lInfo
        End Get
    End Property

    ' Return plugin author
    Public ReadOnly Property Author As String
        Get
            Return lAuthor
        End Get
    End Property

    ' Return plugin name
    Public ReadOnly Property Name As String
        Get
            Return gPluginName
        End Get
    End Property

    ' Return number of modules
    Public ReadOnly Property ModCount As Short
        Get
            ' The count is the number of entries in pluginInfo, which the constructor fills with
            ' 30 modules.
            Return CShort(pluginInfo.Count)
        End Get
    End Property

    ' Return module info
    Public ReadOnly Property ModName(Index As Integer) As String
        Get
            ' Index is a zero-based List index in constructor order, so 0 is MoveFile and 29 is
            ' WordContentControlList. An index outside that range throws
            ' ArgumentOutOfRangeException.
            Return pluginInfo.Item(Index).varName
        End Get
    End Property
    Public ReadOnly Property ModCat(Index As Integer) As String
        Get
            ' Every module's category is "File" except XMLcombine, whose category is "XML".
            Return pluginInfo.Item(Index).varCategory
        End Get
    End Property
    Public ReadOnly Property ModMetaData(Index As Integer) As String
        Get
            ' The metadata is the third constructor argument, for example "zip" for CompressFile,
            ' or an empty string for most modules.
            Return pluginInfo.Item(Index).varMetaData
        End Get
    End Property

    ' Return true if plugin is properly registered
    Public ReadOnly Property Registered As Boolean
        Get
            ' This holds the result of the licence check in the constructor, and Execute refuses
            ' to run any command while it is False.
            Return gRegistered
        End Get
    End Property

    ' Init
    Public Sub Init()
        ' One image serves as the category icon for every command in both category lists, so the
        ' 32-pixel category list holds the same picture stored at the larger size.
        Dim oImage As Image = My.Resources.is_movefile

        ' Size and depth are set before any image is added, because the ImageList stores each
        ' added image at its current ImageSize and ColorDepth.
        lIconsSmall.ImageSize = New Size(16, 16)
        lIconsLarge.ImageSize = New Size(32, 32)
        lCatIconsSmall.ImageSize = New Size(16, 16)
        lCatIconsLarge.ImageSize = New Size(32, 32)

        lIconsSmall.ColorDepth = ColorDepth.Depth32Bit
        lIconsLarge.ColorDepth = ColorDepth.Depth32Bit
        lCatIconsSmall.ColorDepth = ColorDepth.Depth32Bit
        lCatIconsLarge.ColorDepth = ColorDepth.Depth32Bit

        ' The keys are the module names as they appear in pluginInfo, so a host can look up an
        ' icon by ModName. ImageList key lookup ignores case.
        lIconsSmall.Images.Add("MoveFile", My.Resources.is_movefile)
        lIconsLarge.Images.Add("MoveFile", My.Resources.il_movefile)
        lCatIconsSmall.Images.Add("MoveFile", oImage)
        lCatIconsLarge.Images.Add("MoveFile", oImage)

        lIconsSmall.Images.Add("PurgeFile", My.Resources.is_PurgeFile)
        lIconsLarge.Images.Add("PurgeFile", My.Resources.il_PurgeFile)
        lCatIconsSmall.Images.Add("PurgeFile", oImage)
        lCatIconsLarge.Images.Add("PurgeFile", oImage)

        lIconsSmall.Images.Add("CreateDirectory", My.Resources.is_createdirectory)
        lIconsLarge.Images.Add("CreateDirectory", My.Resources.il_createdirectory)
        lCatIconsSmall.Images.Add("CreateDirectory", oImage)
        lCatIconsLarge.Images.Add("CreateDirectory", oImage)

        lIconsSmall.Images.Add("RemoveDirectory", My.Resources.is_removedirectory)
        lIconsLarge.Images.Add("RemoveDirectory", My.Resources.il_removedirectory)
        lCatIconsSmall.Images.Add("RemoveDirectory", oImage)
        lCatIconsLarge.Images.Add("RemoveDirectory", oImage)

        lIconsSmall.Images.Add("CompressFile", My.Resources.is_CompressFile)
        lIconsLarge.Images.Add("CompressFile", My.Resources.il_CompressFile)
        lCatIconsSmall.Images.Add("CompressFile", oImage)
        lCatIconsLarge.Images.Add("CompressFile", oImage)

        ' CompressDirectory reuses the CompressFile pictures, just as Properties and Execute reuse
        ' the CompressFile form and routine for it.
        lIconsSmall.Images.Add("CompressDirectory", My.Resources.is_CompressFile)
        lIconsLarge.Images.Add("CompressDirectory", My.Resources.il_CompressFile)
        lCatIconsSmall.Images.Add("CompressDirectory", oImage)
        lCatIconsLarge.Images.Add("CompressDirectory", oImage)

        lIconsSmall.Images.Add("DecompressFile", My.Resources.is_DecompressFile)
        lIconsLarge.Images.Add("DecompressFile", My.Resources.il_DecompressFile)
        lCatIconsSmall.Images.Add("DecompressFile", oImage)
        lCatIconsLarge.Images.Add("DecompressFile", oImage)

        lIconsSmall.Images.Add("FileDistributor", My.Resources.is_FileDistributor)
        lIconsLarge.Images.Add("FileDistributor", My.Resources.il_FileDistributor)
        lCatIconsSmall.Images.Add("FileDistributor", oImage)
        lCatIconsLarge.Images.Add("FileDistributor", oImage)

        lIconsSmall.Images.Add("AppendFile", My.Resources.is_AppendFile)
        lIconsLarge.Images.Add("AppendFile", My.Resources.il_AppendFile)
        lCatIconsSmall.Images.Add("AppendFile", oImage)
        lCatIconsLarge.Images.Add("AppendFile", oImage)

        lIconsSmall.Images.Add("SetFileAttribute", My.Resources.is_SetFileAttribute)
        lIconsLarge.Images.Add("SetFileAttribute", My.Resources.il_SetFileAttribute)
        lCatIconsSmall.Images.Add("SetFileAttribute", oImage)
        lCatIconsLarge.Images.Add("SetFileAttribute", oImage)

        lIconsSmall.Images.Add("ReplaceText", My.Resources.is_ReplaceText)
        lIconsLarge.Images.Add("ReplaceText", My.Resources.il_ReplaceText)
        lCatIconsSmall.Images.Add("ReplaceText", oImage)
        lCatIconsLarge.Images.Add("ReplaceText", oImage)

        lIconsSmall.Images.Add("ExportXLS2CSV", My.Resources.is_ExportXLS2CSV)
        lIconsLarge.Images.Add("ExportXLS2CSV", My.Resources.il_ExportXLS2CSV)
        lCatIconsSmall.Images.Add("ExportXLS2CSV", oImage)
        lCatIconsLarge.Images.Add("ExportXLS2CSV", oImage)

        lIconsSmall.Images.Add("ExportXLS2PDF", My.Resources.is_ExportXLS2PDF)
        lIconsLarge.Images.Add("ExportXLS2PDF", My.Resources.il_ExportXLS2PDF)
        lCatIconsSmall.Images.Add("ExportXLS2PDF", oImage)
        lCatIconsLarge.Images.Add("ExportXLS2PDF", oImage)

        lIconsSmall.Images.Add("ExportDOC2PDF", My.Resources.is_DOC2PDF)
        lIconsLarge.Images.Add("ExportDOC2PDF", My.Resources.il_DOC2PDF)
        lCatIconsSmall.Images.Add("ExportDOC2PDF", oImage)
        lCatIconsLarge.Images.Add("ExportDOC2PDF", oImage)

        lIconsSmall.Images.Add("PS2PDF", My.Resources.is_PS2PDF)
        lIconsLarge.Images.Add("PS2PDF", My.Resources.il_PS2PDF)
        lCatIconsSmall.Images.Add("PS2PDF", oImage)
        lCatIconsLarge.Images.Add("PS2PDF", oImage)

        lIconsSmall.Images.Add("PrintFile", My.Resources.is_PrintFile)
        lIconsLarge.Images.Add("PrintFile", My.Resources.il_PrintFile)
        lCatIconsSmall.Images.Add("PrintFile", oImage)
        lCatIconsLarge.Images.Add("PrintFile", oImage)

        lIconsSmall.Images.Add("PrintPDF", My.Resources.is_PrintPDF)
        lIconsLarge.Images.Add("PrintPDF", My.Resources.il_PrintPDF)
        lCatIconsSmall.Images.Add("PrintPDF", oImage)
        lCatIconsLarge.Images.Add("PrintPDF", oImage)

        lIconsSmall.Images.Add("FilterLog", My.Resources.is_FilterLog)
        lIconsLarge.Images.Add("FilterLog", My.Resources.il_FilterLog)
        lCatIconsSmall.Images.Add("FilterLog", oImage)
        lCatIconsLarge.Images.Add("FilterLog", oImage)

        lIconsSmall.Images.Add("SyncDirectories", My.Resources.is_SyncDirectories)
        lIconsLarge.Images.Add("SyncDirectories", My.Resources.il_SyncDirectories)
        lCatIconsSmall.Images.Add("SyncDirectories", oImage)
        lCatIconsLarge.Images.Add("SyncDirectories", oImage)

        lIconsSmall.Images.Add("LimitFileSize", My.Resources.is_LimitFileSize)
        lIconsLarge.Images.Add("LimitFileSize", My.Resources.il_LimitFileSize)
        lCatIconsSmall.Images.Add("LimitFileSize", oImage)
        lCatIconsLarge.Images.Add("LimitFileSize", oImage)

        lIconsSmall.Images.Add("MoveDirectory", My.Resources.is_MoveDirectory)
        lIconsLarge.Images.Add("MoveDirectory", My.Resources.il_MoveDirectory)
        lCatIconsSmall.Images.Add("MoveDirectory", oImage)
        lCatIconsLarge.Images.Add("MoveDirectory", oImage)

        lIconsSmall.Images.Add("SplitXLS", My.Resources.is_SplitXLS)
        lIconsLarge.Images.Add("SplitXLS", My.Resources.il_SplitXLS)
        lCatIconsSmall.Images.Add("SplitXLS", oImage)
        lCatIconsLarge.Images.Add("SplitXLS", oImage)

        ' CloseOpenFile uses the DeleteFile pictures.
        lIconsSmall.Images.Add("CloseOpenFile", My.Resources.is_DeleteFile)
        lIconsLarge.Images.Add("CloseOpenFile", My.Resources.il_DeleteFile)
        lCatIconsSmall.Images.Add("CloseOpenFile", oImage)
        lCatIconsLarge.Images.Add("CloseOpenFile", oImage)

        lIconsSmall.Images.Add("ExportXLS2HTML", My.Resources.ExportXLS2HTML_16)
        lIconsLarge.Images.Add("ExportXLS2HTML", My.Resources.ExportXLS2HTML_32)
        lCatIconsSmall.Images.Add("ExportXLS2HTML", oImage)
        lCatIconsLarge.Images.Add("ExportXLS2HTML", oImage)

        lIconsSmall.Images.Add("ExcelRunMacro", My.Resources.Excel_16_play)
        lIconsLarge.Images.Add("ExcelRunMacro", My.Resources.Excel_32_play)
        lCatIconsSmall.Images.Add("ExcelRunMacro", oImage)
        lCatIconsLarge.Images.Add("ExcelRunMacro", oImage)

        lIconsSmall.Images.Add("PrintXLS", My.Resources.Excel_16_print)
        lIconsLarge.Images.Add("PrintXLS", My.Resources.Excel_32_print)
        lCatIconsSmall.Images.Add("PrintXLS", oImage)
        lCatIconsLarge.Images.Add("PrintXLS", oImage)

        lIconsSmall.Images.Add("AddAccessRule", My.Resources.window_key_add1)
        lIconsLarge.Images.Add("AddAccessRule", My.Resources.window_key_add)
        lCatIconsSmall.Images.Add("AddAccessRule", oImage)
        lCatIconsLarge.Images.Add("AddAccessRule", oImage)

        lIconsSmall.Images.Add("RemoveAccessRule", My.Resources.window_key_delete1)
        lIconsLarge.Images.Add("RemoveAccessRule", My.Resources.window_key_delete)
        lCatIconsSmall.Images.Add("RemoveAccessRule", oImage)
        lCatIconsLarge.Images.Add("RemoveAccessRule", oImage)

        lIconsSmall.Images.Add("XMLcombine", My.Resources.document_tag_tool1)
        lIconsLarge.Images.Add("XMLcombine", My.Resources.document_tag_tool)
        lCatIconsSmall.Images.Add("XMLcombine", oImage)
        lCatIconsLarge.Images.Add("XMLcombine", oImage)

        ' Both sizes use the same resource here. The 16-pixel list stores it scaled down to its
        ' ImageSize.
        lIconsSmall.Images.Add("WordContentControlList", My.Resources.il_WordContentControl)
        lIconsLarge.Images.Add("WordContentControlList", My.Resources.il_WordContentControl)
        lCatIconsSmall.Images.Add("WordContentControlList", oImage)
        lCatIconsLarge.Images.Add("WordContentControlList", oImage)
    End Sub

    ' Parse plugin properties
    Public Function Properties(ByVal PluginName As String, ByVal CommandData As String, ByVal wOwner As IWin32Window, Optional ByVal bTestMode As Boolean = False) As String
        Try
            Dim oSetup As Form = Nothing

            ' CommandData is split on MASTER_SEP_5 and resized to indices 0 to MAXDATA. Parsed
            ' fields keep their places, missing slots become Nothing, and fields past MAXDATA are
            ' dropped. For example, "a<SEP_5>b" gives gData(0) = "a", gData(1) = "b" and Nothing
            ' in the rest.
            If CommandData <> "" Then
                gData = Split(CommandData, MASTER_SEP_5)
                ReDim Preserve gData(MAXDATA)
            Else
                ReDim gData(MAXDATA)
            End If

            ' SetupCanceled is reset before the form opens and set to True only when a dialog ends
            ' with something other than OK.
            gSettingsRuntime.Rows(0).Item("SetupCanceled") = False
            gCommandName = PluginName

            ' These two collections start empty for each setup session. They are rebuilt before
            ' any form is created.
            VariablesNew = New Collection
            VariablesSharedNew = New Collection
            ' This reads the first row of the table given to Settings, so Settings must have been
            ' set first. Otherwise the Catch below shows the error and returns "".
            gAllowAddVar = gSettings.Rows(0).Item("AllowAddVar")
            gAllowAddSharedVar = gSettings.Rows(0).Item("AllowAddSharedVar")

            ' Upper-casing makes command names case-insensitive. A name not listed leaves oSetup
            ' as Nothing, so no form opens, "" is returned and SetupCanceled stays False.
            Select Case PluginName.ToUpper
                Case "MOVEFILE"
                    oSetup = New frmCommandMoveFile

                Case "PURGEFILE"
                    oSetup = New frmCommandPurgeFile

                Case "CREATEDIRECTORY"
                    oSetup = New frmCommandCreateDirectory

                Case "REMOVEDIRECTORY"
                    oSetup = New frmCommandRemoveDirectory

                Case "COMPRESSFILE"
                    oSetup = New frmCommandCompressFile

                Case "COMPRESSDIRECTORY"
                    oSetup = New frmCommandCompressFile

                Case "DECOMPRESSFILE"
                    oSetup = New frmCommandDecompressFile

                Case "FILEDISTRIBUTOR"
                    oSetup = New frmCommandFileDistributor

                Case "APPENDFILE"
                    oSetup = New frmCommandAppendFile

                Case "SETFILEATTRIBUTE"
                    oSetup = New frmCommandSetFileAttribute

                Case "REPLACETEXT"
                    oSetup = New frmCommandReplaceText

                Case "EXPORTXLS2CSV"
                    oSetup = New frmCommandExportXLS2CSV

                Case "PS2PDF"
                    oSetup = New frmCommandPS2PDF

                Case "PRINTFILE"
                    oSetup = New frmCommandPrintFile

                Case "PRINTPDF"
                    oSetup = New frmCommandPrintPDF

                Case "FILTERLOG"
                    oSetup = New frmCommandFilterLog

                Case "SYNCDIRECTORIES"
                    oSetup = New frmCommandSyncDirectories

                Case "LIMITFILESIZE"
                    oSetup = New frmCommandLimitFileSize

                Case "EXPORTXLS2PDF"
                    oSetup = New frmCommandExportXLS2PDF

                Case "EXPORTXLS2HTML"
                    oSetup = New frmCommandExportXLS2HTML

                Case "EXPORTDOC2PDF"
                    oSetup = New frmCommandExportDOC2PDF

                Case "MOVEDIRECTORY"
                    oSetup = New frmCommandMoveDirectory

                Case "SPLITXLS"
                    oSetup = New frmCommandSplitXLS

                Case "CLOSEOPENFILE"
                    oSetup = New frmCommandCloseOpenFile

                Case "EXCELRUNMACRO"
                    oSetup = New frmCommandExcelRunMacro

                Case "PRINTXLS"
                    oSetup = New frmCommandPrintXLS

                Case "ADDACCESSRULE"
                    oSetup = New frmCommandAddAccessRule

                Case "REMOVEACCESSRULE"
                    oSetup = New frmCommandRemoveAccessRule

                Case "XMLCOMBINE"
                    oSetup = New frmCommandXmlCombine

                Case "WORDCONTENTCONTROLLIST"
                    oSetup = New frmCommandWordContentControlList
            End Select

            If oSetup IsNot Nothing Then
                myActiveForm = oSetup

                Using oSetup
                    ' Test mode shows the form without a dialog for one second on the calling
                    ' thread and then disposes it, so SetupCanceled stays False.
                    If bTestMode Then
                        oSetup.Show()
                        oSetup.Refresh()
                        Thread.Sleep(1000)
                    Else
                        ' Any dialog result other than OK, including closing the window, marks
                        ' setup as cancelled. PrepareNewVariables still runs afterwards either
                        ' way.
                        If oSetup.ShowDialog(wOwner) <> DialogResult.OK Then gSettingsRuntime.Rows(0).Item("SetupCanceled") = True
                    End If
                End Using

                Properties = PrepareNewVariables()
            Else
                Properties = ""
            End If
        Catch ex As Exception
            ' Errors here go to a message box instead of the event log, and the caller gets an
            ' empty string.
            MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Properties = ""
        End Try
    End Function

    ' Execute plugin
    Public Sub Execute(ByVal PluginName As String, ByVal Data() As String, ByVal DataOrg() As String, Optional ByVal bTestMode As Boolean = False)
        Try
            ' A test run returns before anything is reset, so RunError, UpdatedVariables and the
            ' record objects keep their values from the previous run.
            If bTestMode Then Exit Sub

            ' When the licence check has failed, the error is always logged, whatever AutoLog
            ' says, and no state is reset.
            If gRegistered Then
                gCommandName = PluginName
                gError = False
                ' Only the rows are cleared, so the columns and the table reference the host may
                ' hold stay the same.
                gUpdatedVariables.Rows.Clear()

                ' Each run starts from new, empty record objects, which RecordData and
                ' RecordDataset then return.
                gRecordData = New DataTable
                gRecordDataSet = New DataSet

                ' The names match the ones in Properties. COMPRESSDIRECTORY shares
                ' RunCompressFile, and EXCELRUNMACRO calls ExcelRunMacro with no Run prefix.
                Select Case PluginName.ToUpper
                    Case "MOVEFILE"
                        Call RunMoveFile(Data, DataOrg)

                    Case "PURGEFILE"
                        Call RunPurgeFile(Data, DataOrg)

                    Case "CREATEDIRECTORY"
                        Call RunCreateDirectory(Data, DataOrg)

                    Case "REMOVEDIRECTORY"
                        Call RunRemoveDirectory(Data, DataOrg)

                    Case "COMPRESSFILE"
                        Call RunCompressFile(Data, DataOrg)

                    Case "COMPRESSDIRECTORY"
                        Call RunCompressFile(Data, DataOrg)

                    Case "DECOMPRESSFILE"
                        Call RunDecompressFile(Data, DataOrg)

                    Case "FILEDISTRIBUTOR"
                        Call RunFileDistributor(Data, DataOrg)

                    Case "APPENDFILE"
                        Call RunAppendFile(Data, DataOrg)

                    Case "SETFILEATTRIBUTE"
                        Call RunSetFileAttribute(Data, DataOrg)

                    Case "REPLACETEXT"
                        Call RunReplaceText(Data, DataOrg)

                    Case "EXPORTXLS2CSV"
                        Call RunExportXLS2CSV(Data, DataOrg)

                    Case "PS2PDF"
                        Call RunPS2PDF(Data, DataOrg)

                    Case "PRINTFILE"
                        Call RunPrintFile(Data, DataOrg)

                    Case "PRINTPDF"
                        Call RunPrintPDF(Data, DataOrg)

                    Case "FILTERLOG"
                        Call RunFilterLog(Data, DataOrg)

                    Case "SYNCDIRECTORIES"
                        Call RunSyncDirectories(Data, DataOrg)

                    Case "LIMITFILESIZE"
                        Call RunLimitFileSize(Data, DataOrg)

                    Case "EXPORTXLS2PDF"
                        Call RunExportXLS2PDF(Data, DataOrg)

                    Case "EXPORTXLS2HTML"
                        Call RunExportXLS2HTML(Data, DataOrg)

                    Case "EXPORTDOC2PDF"
                        Call RunExportDOC2PDF(Data, DataOrg)

                    Case "MOVEDIRECTORY"
                        Call RunMoveDirectory(Data, DataOrg)

                    Case "SPLITXLS"
                        Call RunSplitXLS(Data, DataOrg)

                    Case "CLOSEOPENFILE"
                        Call RunCloseOpenFile(Data, DataOrg)

                    Case "EXCELRUNMACRO"
                        Call ExcelRunMacro(Data, DataOrg)

                    Case "PRINTXLS"
                        Call RunPrintXLS(Data, DataOrg)

                    Case "ADDACCESSRULE"
                        Call RunAddAccessRule(Data, DataOrg)

                    Case "REMOVEACCESSRULE"
                        Call RunRemoveAccessRule(Data, DataOrg)

                    Case "XMLCOMBINE"
                        Call RunXmlCombine(Data, DataOrg)

                    Case "WORDCONTENTCONTROLLIST"
                        Call RunWordContentControlList(Data, DataOrg)

                    Case Else
                        ' An unknown name is logged according to the AutoLog flag in the runtime
                        ' settings. If that item cannot be converted by CBool, the outer Catch
                        ' logs the conversion error instead.
                        LogMessage(">>> ERROR: " & PluginName & " is unknown!", LogMessageEnum.eError, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                End Select
            Else
                LogMessage(">>> ERROR: " & PluginName & " is not registered!", LogMessageEnum.eError, True)
            End If
        Catch ex As Exception
            ' This Catch only logs, so RunError reports whatever gError held when the exception
            ' was thrown.
            LogMessage(">>> ERROR in Execute: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    ' Dispose
    Private _disposed As Boolean = False
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        ' The flag is set only after cleanup succeeds. If ShutdownPlugin throws, the flag stays
        ' False and a later Dispose repeats both the image-list disposal and ShutdownPlugin.
        If Not Me._disposed Then
            Try
                If disposing Then
                    lIconsLarge.Dispose()
                    lIconsSmall.Dispose()
                    lCatIconsLarge.Dispose()
                    lCatIconsSmall.Dispose()

                    ' ShutdownPlugin runs only on the explicit Dispose path, never when disposing
                    ' is False.
                    ShutdownPlugin()
                End If

                Me._disposed = True
            Catch ex As Exception
                LogEvent(ex.Message, EventLogEntryType.Error)
            End Try
        End If
    End Sub

    ' Init
    Public Sub New()
        Try
            SET_MASTER_SEPARATORS() ' Always must be first one
            ' gInfo is created before PluginInit, and its DBO is filled later by the
            ' SettingsRuntime setter.
            gInfo = New ProductInfo
            gInfo.ApplicationID = "File"
            PluginInit()

            Dim DongleCode As New DongleCode

            ' This check runs once per instance. Its result is cached in gRegistered, which gates
            ' every Execute call and is reported by Registered.
            gRegistered = DongleCode.CheckLicense()

            ' Both database collections start empty for each new instance.
            gDatabase = New Collection
            gDatabasePresets = New Collection

            ' The table is created once here and afterwards only cleared, so UpdatedVariables
            ' always returns this same instance.
            gUpdatedVariables = New DataTable
            gUpdatedVariables.Columns.Add(New DataColumn("varName", Type.GetType("System.String")))
            gUpdatedVariables.Columns.Add(New DataColumn("varValue", Type.GetType("System.String")))

            ' The order of these entries fixes the Index values used by ModName, ModCat and
            ' ModMetaData. For example, index 4 is CompressFile and index 28 is XMLcombine.
            pluginInfo = New List(Of clsPluginInfo)
            gPluginName = "File"
            lAuthor = "BranoNix Holding BV"
            lInfo = "File Plugin Pack:native"

            pluginInfo.Add(New clsPluginInfo("MoveFile", "File", ""))
            pluginInfo.Add(New clsPluginInfo("PurgeFile", "File", ""))
            pluginInfo.Add(New clsPluginInfo("CreateDirectory", "File", ""))
            pluginInfo.Add(New clsPluginInfo("RemoveDirectory", "File", ""))
            ' The third argument is the metadata string that ModMetaData returns for this module.
            pluginInfo.Add(New clsPluginInfo("CompressFile", "File", "zip"))
            pluginInfo.Add(New clsPluginInfo("CompressDirectory", "File", "zip"))
            pluginInfo.Add(New clsPluginInfo("DecompressFile", "File", "unzip"))
            pluginInfo.Add(New clsPluginInfo("FileDistributor", "File", "distributeloadbalancing"))
            pluginInfo.Add(New clsPluginInfo("AppendFile", "File", ""))
            pluginInfo.Add(New clsPluginInfo("SetFileAttribute", "File", ""))
            pluginInfo.Add(New clsPluginInfo("ReplaceText", "File", ""))
            pluginInfo.Add(New clsPluginInfo("ExportXLS2CSV", "File", ""))
            pluginInfo.Add(New clsPluginInfo("PS2PDF", "File", "postscript"))
            pluginInfo.Add(New clsPluginInfo("PrintFile", "File", ""))
            pluginInfo.Add(New clsPluginInfo("PrintPDF", "File", ""))
            pluginInfo.Add(New clsPluginInfo("FilterLog", "File", ""))
            pluginInfo.Add(New clsPluginInfo("SyncDirectories", "File", ""))
            pluginInfo.Add(New clsPluginInfo("LimitFileSize", "File", ""))
            pluginInfo.Add(New clsPluginInfo("ExportXLS2PDF", "File", ""))
            pluginInfo.Add(New clsPluginInfo("ExportDOC2PDF", "File", ""))
            pluginInfo.Add(New clsPluginInfo("MoveDirectory", "File", ""))
            pluginInfo.Add(New clsPluginInfo("SplitXLS", "File", ""))
            pluginInfo.Add(New clsPluginInfo("CloseOpenFile", "File", ""))
            pluginInfo.Add(New clsPluginInfo("ExportXLS2HTML", "File", ""))
            pluginInfo.Add(New clsPluginInfo("ExcelRunMacro", "File", ""))
            pluginInfo.Add(New clsPluginInfo("PrintXLS", "File", ""))
            pluginInfo.Add(New clsPluginInfo("AddAccessRule", "File", ""))
            pluginInfo.Add(New clsPluginInfo("RemoveAccessRule", "File", ""))
            pluginInfo.Add(New clsPluginInfo("XMLcombine", "XML", ""))
            pluginInfo.Add(New clsPluginInfo("WordContentControlList", "File", ""))
        Catch ex As Exception
            ' A failure in the constructor is logged, not thrown, so the object still exists and
            ' keeps only the state set before the failing step, for example a partly filled
            ' pluginInfo.
            LogEvent(">>> ERROR in Base.New: " & ex.Message, EventLogEntryType.Error)
        End Try
    End Sub

End Class
