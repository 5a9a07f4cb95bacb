' Exposes a set of FTP commands to a host program as a COM-visible plugin that the host
' configures, edits and runs through properties and methods. The host passes DataTables through
' the Settings, SettingsDB, SettingsRuntime and Recordset properties and the SetVariables methods,
' and each is parsed into shared module state such as gACRlist, gDBlog, gPresetList and
' gVariables. Properties opens an edit form for one command and returns the result of
' PrepareNewVariables, while SettingsRuntime hands the edited fields back as one joined string.
' Execute dispatches a command by name and leaves results in UpdatedVariables, RecordData,
' RecordDataset and RunError. The constructor must run first, because it sets the separators, the
' registration flag and the command list that everything else reads.
Option Explicit On

'------------------------------------------------------------------------------
<ComClass(comClass.ClassId, comClass.InterfaceId, comClass.EventsId)>
Public Class comClass
    Implements IDisposable

    '------------------------------------------------------------------------------
    Public Const ClassId As String = "c7482d48-ce33-45c4-aa7b-3d51826ab508"
    ''' <summary>
    ''' Together with ClassId, these constants give the COM class, interface and event interface
    ''' identities named in the ComClass attribute, so changing any of them makes the class a
    ''' different COM type to existing clients.
    ''' </summary>
    Public Const InterfaceId As String = "70ab4365-da8a-4068-aa55-50b89b9694b1"
    Public Const EventsId As String = "51206790-1af2-499d-b089-0deb4044d773"

    '------------------------------------------------------------------------------

#Region "Update IBase to add/change default properties"
    '------------------------------------------------------------------------------
    Private lAuthor As String                                                               'Plugin Author
    ''' <summary>
    ''' Returned by Info; the constructor sets it to the pack caption with a ":native" suffix
    ''' appended.
    ''' </summary>
    Private lInfo As String
    '------------------------------------------------------------------------------
    Public WriteOnly Property Settings As DataTable
        Set(value As DataTable)
            ' Row 0 is the only row read, so the table must hold at least one row.
            gSettings = value

            ' The trigger list is rebuilt on every assignment, so triggers from an earlier table
            ' never remain; an empty ACRlist leaves it empty.
            gACRlist = New Collection
            If Not gSettings.Rows(0).Item("ACRlist").ToString = "" Then
                ' Entries are separated by MASTER_SEP_5, and empty entries such as a trailing
                ' separator are skipped; SET_MASTER_SEPARATORS in the constructor must already
                ' have set the separator.
                For Each item As String In Split(gSettings.Rows(0).Item("ACRlist").ToString, MASTER_SEP_5, -1, CompareMethod.Text)
                    If item <> "" Then
                        Dim thisTrigger As clsTrigger = New clsTrigger
                        ' Each entry is read as trigger, MASTER_SEP_2, description, and only parts
                        ' 0 and 1 are used, so "T1<sep2>Start<sep2>x" gives trigger "T1" and
                        ' description "Start".
                        thisTrigger.varTrigger = Split(item, MASTER_SEP_2, -1, CompareMethod.Text)(0)
                        thisTrigger.varDescription = Split(item, MASTER_SEP_2, -1, CompareMethod.Text)(1)
                        gACRlist.Add(thisTrigger)
                    End If
                Next item
            End If
        End Set
    End Property
    '------------------------------------------------------------------------------
    Public WriteOnly Property SettingsDB As DataTable
        Set(value As DataTable)
            ' Only row 0 of the table is read; when DBlogConfig is empty, gDBlog keeps whatever
            ' values it already held.
            gSettingsDB = value

            Try
                If Not gSettingsDB.Rows(0).Item("DBlogConfig").ToString = "" Then
                    ' DBlogConfig must hold at least 14 MASTER_SEP_5 fields in this fixed order.
                    ' The fields are assigned one by one, so a parse error at field N leaves
                    ' fields 0 to N-1 already set in gDBlog. The exception is then caught and
                    ' logged.
                    gDBlog.dbConnectionTimeout = Integer.Parse(Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(0))
                    gDBlog.dbDB = Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(1)
                    ' The third field must be a DatabaseDriver member name or its numeric value;
                    ' Enum.Parse here matches names with case.
                    gDBlog.dbDriver = DirectCast([Enum].Parse(GetType(DatabaseDriver), Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(2)), DatabaseDriver)
                    gDBlog.dbDSN = Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(3)
                    gDBlog.dbMDB = Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(4)
                    gDBlog.dbName = Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(5)
                    ' CBool accepts "True"/"False" or a number, where 0 gives False and any other
                    ' number gives True.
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
    '------------------------------------------------------------------------------
    Public Property SettingsRuntime As DataTable
        Get
            ' Before returning the table, the getter writes the current edit fields back into
            ' SetupData so that the host reads the form's latest values.
            If gData IsNot Nothing Then
                Dim varGData As String = ""
                For Each item As String In gData
                    varGData &= item & MASTER_SEP_5
                Next
                ' The loop adds a separator after every field, so only the last one is cut off.
                ' For gData = {"a","b",Nothing} the loop builds "a|b||" (with | standing for
                ' MASTER_SEP_5), and this becomes "a|b|", which keeps the empty last field.
                If varGData <> "" Then varGData = varGData.Substring(0, varGData.Length - MASTER_SEP_5.Length)
                ' SetupData holds the same MASTER_SEP_5 layout that Properties later splits back
                ' into gData, so the two stay in step.
                gSettingsRuntime.Rows(0).Item("SetupData") = varGData
            End If
            Return gSettingsRuntime
        End Get
        Set(value As DataTable)
            gSettingsRuntime = value
            ' The DBO flag is copied into gInfo on every assignment, and a non-Boolean value
            ' throws here because this setter has no Try.
            gInfo.DBO = CBool(gSettingsRuntime.Rows(0).Item("DBO"))

            gPresetList = New Collection
            If Not gSettingsRuntime.Rows(0).Item("PresetList").ToString = "" Then
                ' Presets are split on ":" rather than a master separator, and from each preset
                ' only the part before MASTER_SEP_2 is kept. For example, "P1<sep2>x:P2" gives
                ' "P1" and "P2".
                For Each item As String In Split(gSettingsRuntime.Rows(0).Item("PresetList").ToString, ":", -1, CompareMethod.Text)
                    If item <> "" Then gPresetList.Add(Split(item, MASTER_SEP_2, -1, CompareMethod.Text)(0))
                Next item
            End If
        End Set
    End Property
    '------------------------------------------------------------------------------
    Public ReadOnly Property UpdatedVariables As DataTable
        Get
            ' The constructor creates this table with the columns varName and varValue, and
            ' Execute clears its rows at the start of each run.
            Return gUpdatedVariables
        End Get
    End Property
    '------------------------------------------------------------------------------
    Public ReadOnly Property RecordDataset As DataSet
        Get
            Return gRecordDataSet
        End Get
    End Property
    '------------------------------------------------------------------------------
    Public WriteOnly Property Recordset As DataTable
        Set(value As DataTable)
            ' The reference is stored as it is, so later changes the host makes to the same table
            ' object are visible through gDataTable.
            gDataTable = value
        End Set
    End Property
    '------------------------------------------------------------------------------
    Public ReadOnly Property RecordData As DataTable
        Get
            Return gRecordData
        End Get
    End Property
    '------------------------------------------------------------------------------
    Public Sub OpenLogDatabase()
        modCommon.OpenLogDatabase()
    End Sub
    '------------------------------------------------------------------------------
    Public Sub SetVariables(dVariables As DataTable)
        ' The collection is replaced before the loop. If a row fails, for example a varReadOnly
        ' value that CBool cannot convert, the rows read before it stay and the rest are dropped,
        ' and the error is logged.
        Try
            gVariables = New Collection

            For Each row As DataRow In dVariables.Rows
                Dim newVariable As clsVariable = New clsVariable
                newVariable.varName = row("varName").ToString
                newVariable.varGroup = row("varGroup").ToString
                ' varReadOnly and varHidden must convert with CBool; a DBNull value throws and
                ' ends the loop.
                newVariable.varReadOnly = CBool(row("varReadOnly"))
                newVariable.varHidden = CBool(row("varHidden"))
                newVariable.varValue = row("varValue").ToString
                ' The Collection key is the variable name, and keys compare without case. "Var"
                ' and "var" therefore collide, so the later row is skipped and the first one kept.
                If Not gVariables.Contains(newVariable.varName) Then gVariables.Add(newVariable, newVariable.varName)
            Next row

        Catch ex As Exception
            LogEvent(">>> ERROR in SetVariables: " & ex.Message, EventLogEntryType.Error)
        End Try
    End Sub
    '------------------------------------------------------------------------------
    Public Sub SetVariablesShared(dVariables As DataTable)
        Try
            gVariablesShared = New Collection

            For Each row As DataRow In dVariables.Rows
                Dim newVariable As clsVariable = New clsVariable
                newVariable.varName = row("varName").ToString
                newVariable.varGroup = row("varGroup").ToString
                newVariable.varReadOnly = CBool(row("varReadOnly"))
                newVariable.varHidden = CBool(row("varHidden"))
                newVariable.varValue = row("varValue").ToString
                ' Same keying rule as SetVariables. A duplicate name is skipped, the first one kept.
                If Not gVariablesShared.Contains(newVariable.varName) Then gVariablesShared.Add(newVariable, newVariable.varName)
            Next row

        Catch ex As Exception
            LogEvent(">>> ERROR in SetVariablesShared: " & ex.Message, EventLogEntryType.Error)
        End Try
    End Sub
    '------------------------------------------------------------------------------
    Public Sub SetVariableGroups(dGroups As DataTable)
        Try
            ' Groups are added without a key, so unlike the variable collections, duplicate group
            ' names are all kept.
            gvarGroups = New Collection

            For Each row As DataRow In dGroups.Rows
                Dim newVariable As clsGroups = New clsGroups
                newVariable.varName = row("varName").ToString
                gvarGroups.Add(newVariable)
            Next row

        Catch ex As Exception
            LogEvent(">>> ERROR in SetVariableGroups: " & ex.Message, EventLogEntryType.Error)
        End Try
    End Sub
    '------------------------------------------------------------------------------
    Public Sub Abort()
        ' Only sets the shared gAbort flag; this class reads it nowhere and does not reset it.
        gAbort = True
    End Sub
    '------------------------------------------------------------------------------
    Public ReadOnly Property RunError As Boolean
        Get
            ' Execute resets gError to False before it dispatches, so the value reflects only the
            ' most recent run.
            Return gError
        End Get
    End Property
    '------------------------------------------------------------------------------
    Private lIconsSmall As ImageList = New ImageList
    Private lIconsLarge As ImageList = New ImageList
    Private lCatIconsSmall As ImageList = New ImageList
    Private lCatIconsLarge As ImageList = New ImageList

    Public ReadOnly Property IconsSmall As ImageList
        Get                                                                                 'This property returns the software icon in 16x16
            Return lIconsSmall
        End Get
    End Property

    Public ReadOnly Property IconsLarge As ImageList
        Get                                                                                 'This property returns the software icon in 32x32
            Return lIconsLarge
        End Get
    End Property

    Public ReadOnly Property CatIconsSmall As ImageList
        Get                                                                                 'This property returns the software icon in 16x16
            Return lCatIconsSmall
        End Get
    End Property

    Public ReadOnly Property CatIconsLarge As ImageList
        Get                                                                                 'This property returns the software icon in 32x32
            Return lCatIconsLarge
        End Get
    End Property
    '------------------------------------------------------------------------------
    Public ReadOnly Property Version As String
        Get
            Return Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString       'Returns the software version without LETTER
        End Get
    End Property
    '------------------------------------------------------------------------------
    Public ReadOnly Property Info As String
        Get
            Return lInfo                                                                    'This is the tooltip of the software name
        End Get
    End Property
    '------------------------------------------------------------------------------
    Public ReadOnly Property Author As String
        Get
            Return lAuthor
        End Get
    End Property
    '------------------------------------------------------------------------------
    Public ReadOnly Property Name As String
        Get
            Return gPluginName
        End Get
    End Property
    '------------------------------------------------------------------------------
    Public ReadOnly Property ModCount As Short                        'Count Modules
        Get
            ' The count comes from the list built in the constructor, which holds six commands,
            ' and is narrowed to Short.
            Return pluginInfo.Count
        End Get
    End Property
    '------------------------------------------------------------------------------
    Public ReadOnly Property ModName(Index As Integer) As String
        Get
            ' Index is zero-based in the order the constructor adds entries, so 0 is FTPdownload
            ' and 2 is FTPdelete.
            Return pluginInfo.Item(Index).varName
        End Get
    End Property
    '------------------------------------------------------------------------------
    Public ReadOnly Property ModCat(Index As Integer) As String
        Get
            Return pluginInfo.Item(Index).varCategory
        End Get
    End Property
    '------------------------------------------------------------------------------
    Public ReadOnly Property ModMetaData(Index As Integer) As String
        Get
            Return pluginInfo.Item(Index).varMetaData
        End Get
    End Property
    '------------------------------------------------------------------------------
    Public ReadOnly Property Registered As Boolean
        Get
            Return gRegistered
        End Get
    End Property
    '------------------------------------------------------------------------------
    Public Sub Init()
        '----------------------------------------------------------------------------------------
        'Reading icons in different sizes
        '----------------------------------------------------------------------------------------
        Dim imageCat As Drawing.Image = My.Resources.is_FTPdownload

        ' Size and depth are set before any image is added, so each added image is scaled to 16x16
        ' or 32x32 at 32-bit color.
        lIconsSmall.ImageSize = New Drawing.Size(16, 16)
        lIconsLarge.ImageSize = New Drawing.Size(32, 32)
        lCatIconsSmall.ImageSize = New Drawing.Size(16, 16)
        lCatIconsLarge.ImageSize = New Drawing.Size(32, 32)
        lIconsSmall.ColorDepth = ColorDepth.Depth32Bit
        lIconsLarge.ColorDepth = ColorDepth.Depth32Bit
        lCatIconsSmall.ColorDepth = ColorDepth.Depth32Bit
        lCatIconsLarge.ColorDepth = ColorDepth.Depth32Bit
        '------------------------------------------------------------------------------------------------------------------------------------------------
        lIconsSmall.Images.Add("FTPdownload", My.Resources.is_FTPdownload)
        lIconsLarge.Images.Add("FTPdownload", My.Resources.il_FTPdownload)
        ' Every command uses the same small download image as its category icon, and in the large
        ' category list it is scaled up to 32x32.
        lCatIconsSmall.Images.Add("FTPdownload", imageCat)
        lCatIconsLarge.Images.Add("FTPdownload", imageCat)
        '------------------------------------------------------------------------------------------------------------------------------------------------
        lIconsSmall.Images.Add("FTPupload", My.Resources.is_FTPupload)
        lIconsLarge.Images.Add("FTPupload", My.Resources.il_FTPupload)
        lCatIconsSmall.Images.Add("FTPupload", imageCat)
        lCatIconsLarge.Images.Add("FTPupload", imageCat)
        '------------------------------------------------------------------------------------------------------------------------------------------------
        lIconsSmall.Images.Add("FTPdelete", My.Resources.is_FTPdelete)
        lIconsLarge.Images.Add("FTPdelete", My.Resources.il_FTPdelete)
        lCatIconsSmall.Images.Add("FTPdelete", imageCat)
        lCatIconsLarge.Images.Add("FTPdelete", imageCat)
        '------------------------------------------------------------------------------------------------------------------------------------------------
        lIconsSmall.Images.Add("FTPrename", My.Resources.is_ftprename)
        lIconsLarge.Images.Add("FTPrename", My.Resources.il_ftprename)
        lCatIconsSmall.Images.Add("FTPrename", imageCat)
        lCatIconsLarge.Images.Add("FTPrename", imageCat)
        '------------------------------------------------------------------------------------------------------------------------------------------------
        lIconsSmall.Images.Add("FTPcommand", My.Resources.is_FTPcommand)
        lIconsLarge.Images.Add("FTPcommand", My.Resources.il_FTPcommand)
        lCatIconsSmall.Images.Add("FTPcommand", imageCat)
        lCatIconsLarge.Images.Add("FTPcommand", imageCat)
        '------------------------------------------------------------------------------------------------------------------------------------------------
        lIconsSmall.Images.Add("FTPquickDownload", My.Resources.is_FTPdownload)
        lIconsLarge.Images.Add("FTPquickDownload", My.Resources.il_FTPdownload)
        lCatIconsSmall.Images.Add("FTPquickDownload", imageCat)
        lCatIconsLarge.Images.Add("FTPquickDownload", imageCat)
        '------------------------------------------------------------------------------------------------------------------------------------------------
    End Sub
    '------------------------------------------------------------------------------
    Public Function Properties(PluginName As String, CommandData As String, wOwner As IWin32Window, Optional bTestMode As Boolean = False) As String
        ' Unknown command names create no form, so the function falls through and returns "".
        Try
            Dim fNewCommand As Form = Nothing

            If CommandData <> "" Then
                ' The stored command data is split into fields, and ReDim Preserve fixes the upper
                ' bound at MAXDATA. Fewer fields are padded with Nothing and any extra fields are
                ' dropped, so forms can index up to MAXDATA safely.
                gData = Split(CommandData, MASTER_SEP_5)
                ReDim Preserve gData(MAXDATA)
            Else
                ReDim gData(MAXDATA)
            End If

            ' The cancel flag is cleared first, so only this dialog's result can set it again.
            gSettingsRuntime.Rows(0).Item("SetupCanceled") = False
            gCommandName = PluginName
            ' The new-variable collections start empty on each call, so variables added in an
            ' earlier edit are not reported again.
            VariablesNew = New Collection
            VariablesSharedNew = New Collection
            ' Both flags are read fresh from the Settings table on each call, so Settings must
            ' have been assigned before Properties runs.
            gAllowAddVar = CBool(gSettings.Rows(0).Item("AllowAddVar"))
            gAllowAddSharedVar = CBool(gSettings.Rows(0).Item("AllowAddSharedVar"))
            '----------------------------------------------------------------------------------------------------------
            Select Case PluginName.ToUpper
                Case "FTPDOWNLOAD"
                    fNewCommand = New frmCommandFTP
                    fNewCommand.Text = "FTPdownload Properties"
                Case "FTPUPLOAD"
                    fNewCommand = New frmCommandFTP
                    fNewCommand.Text = "FTPupload Properties"
                Case "FTPRENAME"
                    fNewCommand = New frmCommandFTP
                    fNewCommand.Text = "FTPrename Properties"
                Case "FTPDELETE"
                    ' The delete command uses its own form and leaves its caption at that form's
                    ' default, while the other commands share frmCommandFTP and differ only by
                    ' caption.
                    fNewCommand = New frmCommandFTPdelete
                Case "FTPCOMMAND"
                    fNewCommand = New frmCommandFTP
                    fNewCommand.Text = "FTPcommand Properties"
                Case "FTPQUICKDOWNLOAD"
                    fNewCommand = New frmCommandFTP
                    fNewCommand.Text = "FTPquickDownload Properties"
            End Select
            '----------------------------------------------------------------------------------------------------------
            If fNewCommand IsNot Nothing Then
                ' The open form is stored in shared state before it is shown, and Using disposes
                ' it when it closes.
                myActiveForm = fNewCommand

                Using fNewCommand
                    ' In test mode the form is shown without blocking for about one second and
                    ' then disposed, so SetupCanceled stays False.
                    If bTestMode Then
                        fNewCommand.Show()
                        fNewCommand.Refresh()
                        Threading.Thread.Sleep(1000)
                    Else
                        ' Any result other than OK, including closing the window, marks the setup
                        ' as canceled; the edited gData is still left in place.
                        If fNewCommand.ShowDialog(wOwner) <> DialogResult.OK Then gSettingsRuntime.Rows(0).Item("SetupCanceled") = True
                    End If
                End Using

                ' PrepareNewVariables runs after the form is disposed, both after OK and after
                ' cancel, and its result is what this function returns.
                Return PrepareNewVariables()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Reached when the name matches no command or after an exception has been shown in the
        ' message box.
        Return ""
    End Function
    '------------------------------------------------------------------------------
    Public Sub Execute(PluginName As String, Data() As String, DataOrg() As String, Optional bTestMode As Boolean = False)
        Try
            ' Test mode returns before any state is touched, so results from the last real run
            ' stay readable.
            If bTestMode Then Exit Sub

            ' The registration flag is set once in the constructor, so an unregistered instance
            ' only logs and runs nothing.
            If gRegistered Then
                gCommandName = PluginName
                gError = False
                ' The rows are cleared but the varName and varValue columns are kept, and fresh
                ' record containers replace the old ones, so each run's results start empty.
                gUpdatedVariables.Rows.Clear()
                gRecordData = New DataTable
                gRecordDataSet = New DataSet

                ' ReDim Preserve makes local copies with 46 slots (indices 0 to 45). Shorter
                ' arrays are padded with Nothing and longer ones are cut, so the runners can read
                ' fixed positions.
                ReDim Preserve Data(45)
                ReDim Preserve DataOrg(45)

                '----------------------------------------------------------------------------------------------------------
                Select Case PluginName.ToUpper
                    Case "FTPDOWNLOAD"
                        ' Download, upload, rename and command receive both the resolved data and
                        ' the original DataOrg, while delete below receives only Data.
                        RetryFTPdownload(Data, DataOrg)
                    Case "FTPUPLOAD"
                        RetryFTPupload(Data, DataOrg)
                    Case "FTPRENAME"
                        RetryFTPrename(Data, DataOrg)
                    Case "FTPDELETE"
                        RunFTPdelete(Data)
                    Case "FTPCOMMAND"
                        RetryFTPcommand(Data, DataOrg)
                    Case "FTPQUICKDOWNLOAD"
                    Case Else
                        ' Unknown names are logged as errors; this does not set gError here.
                        LogMessage(">>> ERROR: " & PluginName & " is unknown!", LogMessageEnum.eError, True)
                End Select
                '----------------------------------------------------------------------------------------------------------
            Else
                LogMessage(">>> ERROR: " & PluginName & " is not registered!", LogMessageEnum.eError, True)
            End If

        Catch ex As Exception
            LogMessage(">>> ERROR in Execute: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub
    '------------------------------------------------------------------------------
#End Region

#Region "IDISPOSABLE"
    Public Sub New()
        MyBase.New()
        ' SET_MASTER_SEPARATORS must run first, because every setter and Properties splits on the
        ' separators it sets. An exception here is logged, and the remaining steps after the
        ' failing one are skipped.
        Try
            'Initialize internal Data
            Call SET_MASTER_SEPARATORS()

            gInfo = New ProductInfo
            gInfo.ApplicationID = "FTP"

            'Initialize settings
            PluginInit()

            Dim myDongleCode As DongleCode = New DongleCode
            ' The license is checked only once per instance, and Execute relies on the stored
            ' result.
            gRegistered = myDongleCode.CheckLicense

            gDatabase = New Collection 'for direct Database connection
            gDatabasePresets = New Collection

            ' The column names must match the ones the host reads back through UpdatedVariables.
            gUpdatedVariables = New DataTable
            gUpdatedVariables.Columns.Add(New DataColumn("varName", System.Type.GetType("System.String")))
            gUpdatedVariables.Columns.Add(New DataColumn("varValue", System.Type.GetType("System.String")))

            pluginInfo = New List(Of clsPluginInfo)
            gPluginName = "FTP" 'Software Name
            lAuthor = "BranoNix Holding BV"                                        'Plugin Author
            lInfo = "FTP Plugin Pack" & ":native"
            ' The order of these additions fixes the Index values that ModName, ModCat and
            ' ModMetaData use.
            pluginInfo.Add(New clsPluginInfo("FTPdownload", "FTP", ""))
            pluginInfo.Add(New clsPluginInfo("FTPupload", "FTP", ""))
            pluginInfo.Add(New clsPluginInfo("FTPdelete", "FTP", ""))
            pluginInfo.Add(New clsPluginInfo("FTPrename", "FTP", ""))
            pluginInfo.Add(New clsPluginInfo("FTPcommand", "FTP", ""))
            pluginInfo.Add(New clsPluginInfo("FTPquickDownload", "FTP", ""))

        Catch ex As Exception
            LogEvent(">>> ERROR in Base.New: " & ex.Message, EventLogEntryType.Error)
        End Try
    End Sub
    '------------------------------------------------------------------------------
    Public Sub Dispose() Implements IDisposable.Dispose
        ' SuppressFinalize follows because all cleanup is done in Dispose(True).
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    '------------------------------------------------------------------------------
    Dim _disposed As Boolean = False

    Protected Overridable Sub Dispose(disposing As Boolean)
        ' The guard makes repeated Dispose calls do nothing. If an exception occurs before the
        ' flag is set, it stays False, so a later call tries again.
        If _disposed Then Exit Sub

        Try
            ' The image lists and ShutdownPlugin are handled only on an explicit Dispose; with
            ' disposing False, only the flag is set.
            If disposing Then
                lIconsLarge.Dispose()
                lIconsSmall.Dispose()
                lCatIconsLarge.Dispose()
                lCatIconsSmall.Dispose()

                Call ShutdownPlugin()
            End If

            ' The flag is set only after cleanup succeeds.
            _disposed = True

        Catch ex As Exception
            LogEvent(ex.Message, EventLogEntryType.Error)
        End Try
    End Sub
    '------------------------------------------------------------------------------
#End Region

End Class
'------------------------------------------------------------------------------
