Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices

''' <summary>
''' COM-visible entry point the host creates; it passes settings, variables and records in through
''' these members and reads results back. The three GUID constants identify the class and its
''' interfaces to the host, so changing any of them breaks registration.
''' </summary>
<ComClass(comClass.ClassId, comClass.InterfaceId, comClass.EventsId)> Public Class comClass
    Implements IDisposable
    ' NOTE: The COM GUIDs are required in order for Breeze to recognize your plugin, so don't lose them!
    'This ClassID should be changed to a new value for each implementation of ICommand. To create a new value use Tools->Create GUID.
    Public Const ClassId As String = "869cbc43-38e0-4e28-b84d-f90208071584"
    'This interface id is used by Breeze to communicate to the plugin layer in Breeze. It should remain unchanged for use with Breeze.
    Public Const InterfaceId As String = "7b06cc7a-a69a-4e12-b4e9-bb3534ca3526"
    'This interface id is used by the plugin layer to communicate with Breeze. It should remain unchanged for use with Breeze.
    Public Const EventsId As String = "829ccf51-61af-4b6c-9fa5-b4fba1e0f304"


    Private lAuthor As String
    Private lInfo As String
    Private lIconsSmall As New ImageList
    Private lIconsLarge As New ImageList
    Private lCatIconsSmall As New ImageList
    Private lCatIconsLarge As New ImageList
    Private _disposed As Boolean = False

    '----------------------------------------------------------------------------------------
    WriteOnly Property Settings() As System.Data.DataTable
        Set(ByVal Value As System.Data.DataTable)
            gSettings = Value
            'get ACR-list
            gACRlist = New Collection
            If gSettings.Rows(0)("ACRlist").ToString() <> "" Then
                ' Entries are separated by MASTER_SEP_5, and each holds a trigger and a
                ' description joined by MASTER_SEP_2. Empty entries, such as those left by a
                ' trailing separator, are skipped.
                Dim acrTest() As String = Split(gSettings.Rows(0)("ACRlist").ToString(), MASTER_SEP_5, -1, CompareMethod.Text)
                For Each strACR As String In acrTest
                    If strACR <> "" Then
                        Dim sTrigger As New clsTrigger
                        sTrigger.varTrigger = Split(strACR, MASTER_SEP_2, -1, CompareMethod.Text)(0)
                        sTrigger.varDescription = Split(strACR, MASTER_SEP_2, -1, CompareMethod.Text)(1)
                        gACRlist.Add(sTrigger)
                    End If
                Next
            End If
        End Set
    End Property

    WriteOnly Property SettingsDB() As System.Data.DataTable
        Set(ByVal Value As System.Data.DataTable)
            gSettingsDB = Value
            ' The first field that fails to parse ends the block. Fields assigned before it keep
            ' their new values and later ones are not set.
            Try
                If gSettingsDB.Rows(0)("DBlogConfig").ToString() <> "" Then
                    ' DBlogConfig is positional: fields 0 to 13 in exactly this order. Reordering
                    ' or inserting a field shifts every later value.
                    gDBlog.dbConnectionTimeout = Integer.Parse(Split(gSettingsDB.Rows(0)("DBlogConfig").ToString(), MASTER_SEP_5, -1, CompareMethod.Text)(0))
                    gDBlog.dbDB = Split(gSettingsDB.Rows(0)("DBlogConfig").ToString(), MASTER_SEP_5, -1, CompareMethod.Text)(1)
                    gDBlog.dbDriver = [Enum].Parse(GetType(DatabaseDriver), Split(gSettingsDB.Rows(0)("DBlogConfig").ToString(), MASTER_SEP_5, -1, CompareMethod.Text)(2))
                    gDBlog.dbDSN = Split(gSettingsDB.Rows(0)("DBlogConfig").ToString(), MASTER_SEP_5, -1, CompareMethod.Text)(3)
                    gDBlog.dbMDB = Split(gSettingsDB.Rows(0)("DBlogConfig").ToString(), MASTER_SEP_5, -1, CompareMethod.Text)(4)
                    gDBlog.dbName = Split(gSettingsDB.Rows(0)("DBlogConfig").ToString(), MASTER_SEP_5, -1, CompareMethod.Text)(5)
                    gDBlog.dbPersistSecurityInfo = CBool(Split(gSettingsDB.Rows(0)("DBlogConfig").ToString(), MASTER_SEP_5, -1, CompareMethod.Text)(6))
                    gDBlog.dbPWD = Split(gSettingsDB.Rows(0)("DBlogConfig").ToString(), MASTER_SEP_5, -1, CompareMethod.Text)(7)
                    gDBlog.dbQueryTimeout = Integer.Parse(Split(gSettingsDB.Rows(0)("DBlogConfig").ToString(), MASTER_SEP_5, -1, CompareMethod.Text)(8))
                    gDBlog.dbServer = Split(gSettingsDB.Rows(0)("DBlogConfig").ToString(), MASTER_SEP_5, -1, CompareMethod.Text)(9)
                    gDBlog.dbTrustedConnection = CBool(Split(gSettingsDB.Rows(0)("DBlogConfig").ToString(), MASTER_SEP_5, -1, CompareMethod.Text)(10))
                    gDBlog.dbType = Split(gSettingsDB.Rows(0)("DBlogConfig").ToString(), MASTER_SEP_5, -1, CompareMethod.Text)(11)
                    gDBlog.dbUID = Split(gSettingsDB.Rows(0)("DBlogConfig").ToString(), MASTER_SEP_5, -1, CompareMethod.Text)(12)
                    gDBlog.dbUseLogonIdentity = CBool(Split(gSettingsDB.Rows(0)("DBlogConfig").ToString(), MASTER_SEP_5, -1, CompareMethod.Text)(13))
                End If

            Catch ex As Exception
                LogEvent(">>> ERROR in SettingsDB: " & ex.Message, EventLogEntryType.Error)
            End Try
        End Set
    End Property

    Property SettingsRuntime() As System.Data.DataTable
        Get
            ' When no setup has been loaded, the table is returned without touching SetupData.
            If Not gData Is Nothing Then
                Dim setData As String = ""
                ' Joins gData back into the single SetupData string with MASTER_SEP_5. Empty slots
                ' still add a separator, so field positions survive the round trip.
                For Each strSetting As String In gData
                    setData &= strSetting & MASTER_SEP_5
                Next
                If setData <> "" Then
                    ' Removes only the trailing separator. For example, "a", "b", "c" become "a S
                    ' b S c S", which is trimmed to "a S b S c" (S being MASTER_SEP_5).
                    setData = setData.Substring(0, setData.Length - MASTER_SEP_5.Length)
                End If
                gSettingsRuntime.Rows(0)("SetupData") = setData
            End If

            Return gSettingsRuntime
        End Get

        Set(ByVal Value As System.Data.DataTable)
            gSettingsRuntime = Value
            gInfo.DBO = CBool(gSettingsRuntime.Rows(0)("DBO"))
            'fill objects from colPresets
            gPresetList = New Collection
            If gSettingsRuntime.Rows(0)("PresetList").ToString() <> "" Then
                ' Presets are separated by ":", not by MASTER_SEP_5, and only the part before
                ' MASTER_SEP_2 is kept as the preset name.
                Dim preTest() As String = Split(gSettingsRuntime.Rows(0)("PresetList").ToString(), ":", -1, CompareMethod.Text)
                For Each strPRE As String In preTest
                    If strPRE <> "" Then
                        gPresetList.Add(Split(strPRE, MASTER_SEP_2, -1, CompareMethod.Text)(0))
                    End If
                Next
            End If
        End Set
    End Property

    ReadOnly Property UpdatedVariables() As System.Data.DataTable
        'enable read only for updated plugin variables
        Get
            UpdatedVariables = gUpdatedVariables
        End Get
    End Property

    ReadOnly Property RecordDataset() As System.Data.DataSet
        Get
            RecordDataset = gRecordDataSet
        End Get
    End Property

    WriteOnly Property Recordset() As System.Data.DataTable
        Set(ByVal Value As System.Data.DataTable)
            gDataTable = Value
        End Set
    End Property
    ReadOnly Property RecordData() As System.Data.DataTable
        Get
            RecordData = gRecordData
        End Get
    End Property
    '----------------------------------------------------------------------------------------

    Sub OpenLogDatabase()
        Call modCommon.OpenLogDatabase()
    End Sub

    Sub SetVariables(ByVal dVariables As System.Data.DataTable)
        Try
            gVariables = New Collection
            For Each sRow As DataRow In dVariables.Rows
                Dim sVar As New clsVariable
                sVar.varName = sRow("varName").ToString()
                sVar.varGroup = sRow("varGroup").ToString()
                sVar.varReadOnly = CBool(sRow("varReadOnly"))
                sVar.varHidden = CBool(sRow("varHidden"))
                sVar.varValue = sRow("varValue").ToString()
                ' The Collection is keyed by varName, so a row with a duplicate name is skipped and
                ' the first one is kept.
                If Not gVariables.Contains(sVar.varName) Then gVariables.Add(sVar, sVar.varName)
            Next
        Catch ex As Exception
            LogEvent(">>> ERROR in SetVariables: " & ex.Message, EventLogEntryType.Error)
        End Try
    End Sub

    Sub SetVariablesShared(ByVal dVariables As System.Data.DataTable)
        Try
            gVariablesShared = New Collection
            For Each sRow As DataRow In dVariables.Rows
                Dim sVar As New clsVariable
                sVar.varName = sRow("varName").ToString()
                sVar.varGroup = sRow("varGroup").ToString()
                sVar.varReadOnly = CBool(sRow("varReadOnly"))
                sVar.varHidden = CBool(sRow("varHidden"))
                sVar.varValue = sRow("varValue").ToString()
                If Not gVariablesShared.Contains(sVar.varName) Then gVariablesShared.Add(sVar, sVar.varName)
            Next
        Catch ex As Exception
            LogEvent(">>> ERROR in SetVariablesShared: " & ex.Message, EventLogEntryType.Error)
        End Try
    End Sub

    Sub SetVariableGroups(ByVal dGroups As System.Data.DataTable)
        Try
            gvarGroups = New Collection
            For Each sRow As DataRow In dGroups.Rows
                Dim ssGroup As New clsGroups
                ssGroup.varName = sRow("varName").ToString()
                ' Added without a key, so duplicate group names are accepted.
                gvarGroups.Add(ssGroup)
            Next
        Catch ex As Exception
            LogEvent(">>> ERROR in SetVariableGroups: " & ex.Message, EventLogEntryType.Error)
        End Try
    End Sub

    Sub Abort()
        ' This only raises a flag; a running command stops only where it checks gAbort.
        modCommon.gAbort = True
    End Sub

    ReadOnly Property RunError() As Boolean
        Get
            RunError = modCommon.gError
        End Get
    End Property

    ReadOnly Property IconsSmall() As System.Windows.Forms.ImageList
        Get
            IconsSmall = lIconsSmall
        End Get
    End Property

    ReadOnly Property IconsLarge() As System.Windows.Forms.ImageList
        Get
            IconsLarge = lIconsLarge
        End Get
    End Property


    ReadOnly Property CatIconsSmall() As System.Windows.Forms.ImageList
        Get
            CatIconsSmall = lCatIconsSmall
        End Get
    End Property

    ReadOnly Property CatIconsLarge() As System.Windows.Forms.ImageList
        Get
            CatIconsLarge = lCatIconsLarge
        End Get
    End Property


    ReadOnly Property Version() As String
        Get
            ' Reported version is the assembly version of this plugin, not a fixed string.
            Version = System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString
        End Get
    End Property


    ReadOnly Property Info() As String
        Get
            Info = lInfo
        End Get
    End Property


    ReadOnly Property Author() As String
        Get
            Author = lAuthor
        End Get
    End Property


    ReadOnly Property Name() As String
        Get
            Name = gPluginName
        End Get
    End Property

    '----------------------------------------------------------------------------------------

    ReadOnly Property ModCount() As Short
        Get
            ' Result is narrowed to Short.
            ModCount = pluginInfo.Count
        End Get
    End Property

    ReadOnly Property ModName(ByVal Index As Integer) As String
        Get
            ' pluginInfo is a List, so Index is zero-based and follows the order of the Add calls
            ' in New.
            ModName = pluginInfo(Index).varName
        End Get
    End Property

    ReadOnly Property ModCat(ByVal Index As Integer) As String
        Get
            ModCat = pluginInfo(Index).varCategory
        End Get
    End Property

    ReadOnly Property ModMetaData(ByVal Index As Integer) As String
        Get
            ModMetaData = pluginInfo(Index).varMetaData
        End Get
    End Property
    '----------------------------------------------------------------------------------------

    ReadOnly Property Registered() As Boolean
        Get
            Registered = modCommon.gRegistered
        End Get
    End Property

    '----------------------------------------------------------------------------------------
    Sub Init()
        ' One image is shared as the category icon of every command, since all commands are in the
        ' same category.
        Dim sImg As Image = My.Resources.il_pdftools

        lIconsSmall.ImageSize = New System.Drawing.Size(16, 16)
        lIconsLarge.ImageSize = New System.Drawing.Size(32, 32)
        lCatIconsSmall.ImageSize = New System.Drawing.Size(16, 16)
        lCatIconsLarge.ImageSize = New System.Drawing.Size(32, 32)

        lIconsSmall.ColorDepth = ColorDepth.Depth32Bit
        lIconsLarge.ColorDepth = ColorDepth.Depth32Bit
        lCatIconsSmall.ColorDepth = ColorDepth.Depth32Bit
        lCatIconsLarge.ColorDepth = ColorDepth.Depth32Bit

        ' The key is the command name, so each command's icon can be found by its ModName.
        For Each cmd As clsPluginInfo In pluginInfo
            lIconsSmall.Images.Add(cmd.varName, CType(My.Resources.il_pdftools, Image))
            lIconsLarge.Images.Add(cmd.varName, CType(My.Resources.il_pdftools, Image))
            lCatIconsSmall.Images.Add(cmd.varName, sImg)
            lCatIconsLarge.Images.Add(cmd.varName, sImg)
        Next
    End Sub

    Function Properties(ByVal PluginName As String, ByVal CommandData As String, ByVal wOwner As System.Windows.Forms.IWin32Window, Optional ByVal bTestMode As Boolean = False) As String

        Try
            Dim myForm As Form = Nothing
            'split data
            If CommandData <> "" Then
                ' Stored setup data is one string with fields separated by MASTER_SEP_5. Resizing
                ' to MAXDATA keeps the existing fields and pads with empty slots, so forms can
                ' read any index 0..MAXDATA. Fields beyond MAXDATA are dropped.
                gData = Split(CommandData, MASTER_SEP_5)
                ReDim Preserve gData(MAXDATA)
            Else
                ReDim gData(MAXDATA)
            End If

            'property form
            gSettingsRuntime.Rows(0)("SetupCanceled") = False

            'init new varaibles collection
            VariablesNew = New Collection
            'init new shared varaibles collection
            VariablesSharedNew = New Collection

            ' Get Once
            gAllowAddVar = CBool(gSettings.Rows(0)("AllowAddVar"))
            gAllowAddSharedVar = CBool(gSettings.Rows(0)("AllowAddSharedVar"))

            ' Names are compared upper-cased, so matching ignores case. For an unknown name myForm
            ' stays Nothing, no variables are prepared and "" is returned.
            Select Case PluginName.ToUpper()
                Case "PDF_ACROFORMLIST"
                    myForm = New frmCommandPDFAcroFormList
                Case "PDF_ADDBOOKMARKS"
                    myForm = New frmCommandPDFAddBookmarks
                Case "PDF_ADDWATERMARKIMAGE"
                    myForm = New frmCommandPDFAddWatermarkImage
                Case "PDF_ADDWATERMARKTEXT"
                    myForm = New frmCommandPDFAddWatermarkText
                Case "PDF_ADD1DBARCODE"
                    myForm = New frmCommandPDFDraw1Dbarcode
                Case "PDF_ADD2DBARCODE"
                    myForm = New frmCommandPDFDraw2Dbarcode
                Case "PDF_COMPAREFILES"
                    myForm = New frmCommandPDFCompareFiles
                Case "PDF_COMPRESS"
                    myForm = New frmCommandPDFCompress
                Case "PDF_CREATEPDFFROMTEXT"
                    myForm = New frmCommandPDFCreatePdfFromText
                Case "PDF_CROPPAGE"
                    myForm = New frmCommandPDFCropPage
                Case "PDF_EXTRACTPAGES"
                    myForm = New frmCommandPDFExtractPages
                Case "PDF_EXTRACTTEXT"
                    myForm = New frmCommandPDFExtractText
                Case "PDF_FILLACROFORM"
                    myForm = New frmCommandPDFFillAcroForm
                Case "PDF_GETNUMPAGES"
                    myForm = New frmCommandPDFGetNumPages
                Case "PDF_HTMLTOPDF"
                    myForm = New frmCommandPDFHtmlToPDF
                Case "PDF_MERGEFILES"
                    myForm = New frmCommandPDFMergeFiles
                Case "PDF_PUBLISH"
                    myForm = New frmCommandPDFpublish
                Case "PDF_REMOVEPAGES"
                    myForm = New frmCommandPDFRemovePages
                Case "PDF_REMOVERESTRICTIONS"
                    myForm = New frmCommandPDFRemoveRestrictions
                Case "PDF_REVERSEPAGES"
                    myForm = New frmCommandPDFReverse
                Case "PDF_SPLITPAGES"
                    myForm = New frmCommandPDFSplitPages

            End Select

            If Not myForm Is Nothing Then
                ' Set before the form is shown so code that runs while the dialog is open can
                ' reach it through myActiveForm.
                myActiveForm = myForm
                Using myForm
                    ' TestModus
                    If bTestMode Then
                        ' Test mode shows the form without blocking for about one second, then the
                        ' Using block disposes it. SetupCanceled stays False.
                        myForm.Show()
                        myForm.Refresh()
                        Threading.Thread.Sleep(1000)
                    Else
                        If myForm.ShowDialog(wOwner) <> Windows.Forms.DialogResult.OK Then
                            gSettingsRuntime.Rows(0)("SetupCanceled") = True
                        End If
                    End If
                End Using

                ' Runs after the form is disposed, and also when the dialog was cancelled.
                Return PrepareNewVariables()

            End If

        Catch ex As Exception
            ' Errors are shown to the user instead of being passed back to the host, and the
            ' caller receives "".
            System.Windows.Forms.MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return ""
    End Function
    '----------------------------------------------------------------------------------------

    Sub Execute(ByVal PluginName As String, ByVal Data() As String, ByVal DataOrg() As String, Optional ByVal bTestMode As Boolean = False)
        Try
            ' Test Mode
            If bTestMode Then
                ' Test mode returns before the licence check and before any result state is
                ' cleared.
                Return
            End If

            ' gRegistered is set once, in the constructor. An unlicensed instance logs an error
            ' for every command and never runs one.
            If gRegistered = True Then

                'set commandname
                gCommandName = PluginName
                ' Error flag, updated variables and record data are reset for each run so results
                ' from the previous command cannot leak into this one.
                gError = False
                'clear updated variables
                gUpdatedVariables.Rows.Clear()

                'reset record data
                gRecordData = New DataTable
                gRecordDataSet = New DataSet

                'run command here or spawn a command task
                Select Case PluginName.ToUpper()
                    Case "PDF_ACROFORMLIST"
                        RunPDFAcroFormList(Data, DataOrg)
                    Case "PDF_ADDBOOKMARKS"
                        RunPDFAddBookmarks(Data, DataOrg)
                    Case "PDF_ADDWATERMARKIMAGE"
                        RunPDFAddWatermarkImage(Data, DataOrg)
                    Case "PDF_ADDWATERMARKTEXT"
                        RunPDFAddWatermarkText(Data, DataOrg)
                    Case "PDF_ADD1DBARCODE"
                        RunPDFDraw1Dbarcode(Data, DataOrg)
                    Case "PDF_ADD2DBARCODE"
                        RunPDFDraw2Dbarcode(Data, DataOrg)
                    Case "PDF_COMPAREFILES"
                        RunPDFCompareFiles(Data, DataOrg)
                    Case "PDF_COMPRESS"
                        RunPDFCompress(Data, DataOrg)
                    Case "PDF_CREATEPDFFROMTEXT"
                        RunPDFCreatePdfFromText(Data, DataOrg)
                    Case "PDF_CROPPAGE"
                        RunPDFCropPage(Data, DataOrg)
                    Case "PDF_EXTRACTPAGES"
                        RunPDFExtractPages(Data, DataOrg)
                    Case "PDF_EXTRACTTEXT"
                        RunPDFExtractText(Data, DataOrg)
                    Case "PDF_FILLACROFORM"
                        RunPDFFillAcroForm(Data, DataOrg)
                    Case "PDF_GETNUMPAGES"
                        RunPDFGetNumPages(Data, DataOrg)
                    Case "PDF_HTMLTOPDF"
                        RunPDFHtmlToPDF(Data, DataOrg)
                    Case "PDF_MERGEFILES"
                        RunPDFMergeFilesNEW(Data, DataOrg)
                    Case "PDF_PUBLISH"
                        RunPDFpublish(Data, DataOrg)
                    Case "PDF_REMOVEPAGES"
                        RunPDFRemovePages(Data, DataOrg)
                    Case "PDF_REMOVERESTRICTIONS"
                        RunPDFRemoveRestrictions(Data, DataOrg)
                    Case "PDF_REVERSEPAGES"
                        RunPDFReverse(Data, DataOrg)
                    Case "PDF_SPLITPAGES"
                        RunPDFSplitPages(Data, DataOrg)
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
    '----------------------------------------------------------------------------------------
    Public Sub New()
        ' An exception here is only logged, so the object can exist with later fields still unset.
        Try
            'startup
            SET_MASTER_SEPARATORS()
            gInfo = New ProductInfo
            gInfo.ApplicationID = "PDFtools"
            PluginInit()

            ' Dongle
            Dim oDongle As New pluginPDFtools.DongleCode
            gRegistered = oDongle.CheckLicense()

            'database settings
            gDatabase = New Collection
            gDatabasePresets = New Collection

            'datatable for updated varables
            gUpdatedVariables = New DataTable
            ' The columns varName and varValue make up the row layout the host reads through
            ' UpdatedVariables.
            gUpdatedVariables.Columns.Add(New DataColumn("varName", GetType(System.String)))
            gUpdatedVariables.Columns.Add(New DataColumn("varValue", GetType(System.String)))

            'plugin list
            pluginInfo = New List(Of clsPluginInfo)
            gPluginName = "PDFtools"
            lAuthor = "Melvomex Products AB"
            lInfo = "PDFtools Plugin Pack:native"

            ' Command names must match the icon keys in Init and, upper-cased, the Select Case
            ' strings in Properties and Execute. ModMetaData returns the third argument.
            pluginInfo.Add(New clsPluginInfo("PDF_AcroFormList", gPluginName, ""))
            pluginInfo.Add(New clsPluginInfo("PDF_AddBookmarks", gPluginName, ""))
            pluginInfo.Add(New clsPluginInfo("PDF_AddWatermarkImage", gPluginName, ""))
            pluginInfo.Add(New clsPluginInfo("PDF_AddWatermarkText", gPluginName, ""))
            pluginInfo.Add(New clsPluginInfo("PDF_Add1Dbarcode", gPluginName, ""))
            pluginInfo.Add(New clsPluginInfo("PDF_Add2Dbarcode", gPluginName, ""))
            pluginInfo.Add(New clsPluginInfo("PDF_CompareFiles", gPluginName, ""))
            pluginInfo.Add(New clsPluginInfo("PDF_Compress", gPluginName, ""))
            pluginInfo.Add(New clsPluginInfo("PDF_CreatePdfFromText", gPluginName, ""))
            pluginInfo.Add(New clsPluginInfo("PDF_CropPage", gPluginName, ""))
            pluginInfo.Add(New clsPluginInfo("PDF_ExtractPages", gPluginName, ""))
            pluginInfo.Add(New clsPluginInfo("PDF_ExtractText", gPluginName, ""))
            pluginInfo.Add(New clsPluginInfo("PDF_FillAcroForm", gPluginName, ""))
            pluginInfo.Add(New clsPluginInfo("PDF_GetNumPages", gPluginName, ""))
            pluginInfo.Add(New clsPluginInfo("PDF_HtmlToPDF", gPluginName, ""))
            pluginInfo.Add(New clsPluginInfo("PDF_MergeFiles", gPluginName, ""))
            pluginInfo.Add(New clsPluginInfo("PDF_Publish", gPluginName, ""))
            pluginInfo.Add(New clsPluginInfo("PDF_RemovePages", gPluginName, ""))
            pluginInfo.Add(New clsPluginInfo("PDF_RemoveRestrictions", gPluginName, ""))
            pluginInfo.Add(New clsPluginInfo("PDF_ReversePages", gPluginName, ""))
            pluginInfo.Add(New clsPluginInfo("PDF_SplitPages", gPluginName, ""))
        Catch ex As Exception
            LogEvent(">>> ERROR in Base.New: " & ex.Message, EventLogEntryType.Error)
        End Try
    End Sub

    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        ' A repeated Dispose call does nothing once _disposed is set.
        If Not Me._disposed Then
            Try
                If disposing Then
                    lIconsLarge.Dispose()
                    lIconsSmall.Dispose()
                    lCatIconsLarge.Dispose()
                    lCatIconsSmall.Dispose()
                    ' Runs after the icon lists are released and only on an explicit Dispose,
                    ' never from finalization.
                    Call ShutdownPlugin()
                End If
                Me._disposed = True
            Catch ex As Exception
                LogEvent(ex.Message, EventLogEntryType.Error)
            End Try
        End If
    End Sub

End Class
