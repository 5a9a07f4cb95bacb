' Exposes the SecureFTP plugin pack to a COM host. The host pushes settings, runtime data and
' variable tables in through write-only properties and Set* methods, which parse them into shared
' module-level g* fields. It then calls Properties to edit one command's setup in a dialog, or
' Execute to run it. Six commands exist, three FTPS and three SFTP, and both entry points match
' their names case-insensitively. Settings and SettingsRuntime must be set before Properties,
' which reads AllowAddVar and writes SetupCanceled into their first rows. The setup string that
' Properties splits into gData is joined back by the SettingsRuntime getter.
Imports System.Reflection
Imports System.Drawing
Imports System.Windows.Forms

''' <summary>
''' The attribute takes the three constants below as the COM class, interface and events
''' identifiers, so changing any of them breaks COM clients registered against the old values.
''' </summary>
<ComClass(comClass.ClassId, comClass.InterfaceId, comClass.EventsId)>
Public Class comClass
    Implements IDisposable

#Region "Public ComClass Auto-Generated GUIDs"
    Public Const ClassId As String = "97cdc9f6-9d87-418e-8188-4a2b93533c75"
    Public Const EventsId As String = "f3aa82a1-f8cf-4b17-89fb-5c6ae1b22a2b"
    Public Const InterfaceId As String = "266e5f93-1a90-47f3-b535-759b365ce7eb"
#End Region

#Region "Methods, Properties and Interface"

    ''' <summary>
    ''' Rebuilds gACRlist from row 0, column ACRlist, on every set. The table needs at least one
    ''' row. There is no Try here, so a parse failure reaches the caller.
    ''' </summary>
    Public WriteOnly Property Settings As DataTable
        Set(value As DataTable)
            gSettings = value
            gACRlist = New Collection
            ' Entries are separated by MASTER_SEP_5, and each holds a trigger and a description
            ' separated by MASTER_SEP_2. Example: "a" & SEP2 & "x" & SEP5 & "b" & SEP2 & "y"
            ' yields two triggers, a/x and b/y. Empty entries, such as one after a trailing
            ' separator, are skipped.
            If gSettings.Rows(0).Item("ACRlist").ToString <> "" Then
                For Each ACR As String In Split(gSettings.Rows(0).Item("ACRlist").ToString, MASTER_SEP_5, -1, CompareMethod.Text)
                    If ACR <> "" Then
                        Dim o As New clsTrigger
                        o.varTrigger = Split(ACR, MASTER_SEP_2, -1, CompareMethod.Text)(0)
                        o.varDescription = Split(ACR, MASTER_SEP_2, -1, CompareMethod.Text)(1)
                        gACRlist.Add(o)
                    End If
                Next
            End If
        End Set
    End Property

    Public WriteOnly Property SettingsDB As DataTable
        Set(value As DataTable)
            ' DBlogConfig must hold at least 14 MASTER_SEP_5 fields in this fixed order, with
            ' fields 0 and 8 as integers and field 2 as a DatabaseDriver name. Any failure is
            ' logged, and the fields assigned before it keep their new values.
            gSettingsDB = value
            Try
                If gSettingsDB.Rows(0).Item("DBlogConfig").ToString <> "" Then
                    ' Each field re-splits the whole DBlogConfig string and takes one index from
                    ' the result.
                    gDBlog.dbConnectionTimeout = Integer.Parse(Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(0))
                    gDBlog.dbDB = Split(gSettingsDB.Rows(0).Item("DBlogConfig").ToString, MASTER_SEP_5, -1, CompareMethod.Text)(1)
                    ' Enum.Parse is called without ignoreCase, so field 2 must match a
                    ' DatabaseDriver member name in exact case.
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
                ' Failures go to the event log and are not rethrown, unlike the Settings setter.
                LogEvent(">>> ERROR in SettingsDB: " & ex.Message, EventLogEntryType.Error)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' The getter first writes the current gData, joined by MASTER_SEP_5, into SetupData of row 0,
    ''' so the host reads back whatever the dialog changed. It does this only when gData exists.
    ''' </summary>
    Public Property SettingsRuntime As DataTable
        Get
            'get the setupData
            If gData IsNot Nothing Then
                Dim strSetupData As String = ""
                ' Slots padded by ReDim in Properties hold Nothing, which concatenates as empty
                ' text, so they come back as empty fields between separators.
                For Each strData As String In gData
                    strSetupData = strSetupData & strData & MASTER_SEP_5
                Next

                ' Every element adds one trailing separator, and this strips the last one.
                ' Example: {"a","b"} builds "a" & SEP & "b" & SEP and becomes "a" & SEP & "b".
                If strSetupData <> "" Then
                    'remove last seperator
                    strSetupData = strSetupData.Substring(0, strSetupData.Length - MASTER_SEP_5.Length)
                End If
                'add setupdata to settings table
                gSettingsRuntime.Rows(0).Item("SetupData") = strSetupData
            End If
            Return gSettingsRuntime
        End Get
        Set(value As DataTable)
            gSettingsRuntime = value
            ' DBO from the runtime row is copied into the shared ProductInfo.
            gInfo.DBO = gSettingsRuntime.Rows(0).Item("DBO")
            gPresetList = New Collection
            If gSettingsRuntime.Rows(0).Item("PresetList").ToString <> "" Then
                ' PresetList uses ":" between entries rather than a master separator. Of each
                ' entry, only the part before the first MASTER_SEP_2 is kept.
                For Each t As String In Split(gSettingsRuntime.Rows(0).Item("PresetList").ToString, ":", -1, CompareMethod.Text)
                    If t <> "" Then
                        gPresetList.Add(Split(t, MASTER_SEP_2, -1, CompareMethod.Text)(0))
                    End If
                Next
            End If
        End Set
    End Property

    ''' <summary>
    ''' Execute clears this same table rather than replacing it, so a reference the host already
    ''' holds shows each run's rows.
    ''' </summary>
    Public ReadOnly Property UpdatedVariables As DataTable
        Get
            Return gUpdatedVariables
        End Get
    End Property

    ''' <summary>
    ''' Execute assigns a new DataSet on every run, so a reference taken earlier keeps the previous
    ''' run's data.
    ''' </summary>
    Public ReadOnly Property RecordDataset As System.Data.DataSet
        Get
            Return gRecordDataSet
        End Get
    End Property

    Public WriteOnly Property Recordset As DataTable
        Set(value As DataTable)
            ' Only the reference is stored.
            gDataTable = value
        End Set
    End Property

    Public ReadOnly Property RecordData As DataTable
        Get
            Return gRecordData
        End Get
    End Property

    Public Sub OpenLogDatabase()
        Call modCommon.OpenLogDatabase()
    End Sub

    ''' <summary>
    ''' Replaces gVariables with a new collection keyed by varName. varReadOnly and varHidden take
    ''' the raw cell values, so a value that cannot be converted raises an error. That error is
    ''' logged, and the collection keeps the rows added before it.
    ''' </summary>
    Public Sub SetVariables(dVariables As DataTable)
        Try
            gVariables = New Collection
            For Each dr As DataRow In dVariables.Rows
                Dim o As New clsVariable
                o.varName = dr.Item("varName").ToString
                o.varGroup = dr.Item("varGroup").ToString
                o.varReadOnly = dr.Item("varReadOnly")
                o.varHidden = dr.Item("varHidden")
                o.varValue = dr.Item("varValue").ToString

                ' The Collection is keyed by varName, so a row with a duplicate name is skipped and
                ' the first one is kept.
                If Not gVariables.Contains(o.varName) Then gVariables.Add(o, o.varName)
            Next
        Catch ex As Exception
            LogEvent(">>> ERROR in SetVariables: " & ex.Message, EventLogEntryType.Error)
        End Try
    End Sub

    Public Sub SetVariablesShared(dVariables As DataTable)
        Try
            gVariablesShared = New Collection
            For Each dr As DataRow In dVariables.Rows
                Dim o As New clsVariable
                o.varName = dr.Item("varName").ToString
                o.varGroup = dr.Item("varGroup").ToString
                o.varReadOnly = dr.Item("varReadOnly")
                o.varHidden = dr.Item("varHidden")
                o.varValue = dr.Item("varValue").ToString

                ' Uses the same keyed-by-name rule as SetVariables, so the first row with a given
                ' name wins.
                If Not gVariablesShared.Contains(o.varName) Then gVariablesShared.Add(o, o.varName)
            Next
        Catch ex As Exception
            LogEvent(">>> ERROR in SetVariablesShared: " & ex.Message, EventLogEntryType.Error)
        End Try
    End Sub

    Public Sub SetVariableGroups(dGroups As DataTable)
        Try
            ' This collection is not keyed, so duplicate group names are all kept.
            gvarGroups = New Collection
            For Each dr As DataRow In dGroups.Rows
                Dim o As New clsGroups
                o.varName = dr.Item("varName").ToString

                gvarGroups.Add(o)
            Next
        Catch ex As Exception
            LogEvent(">>> ERROR in SetVariableGroups: " & ex.Message, EventLogEntryType.Error)
        End Try
    End Sub

    Public Sub Abort()
        ' Only sets the shared gAbort flag. Nothing in this class stops work itself.
        gAbort = True
    End Sub

    Public ReadOnly Property RunError() As Boolean
        Get
            Return gError
        End Get
    End Property

    Private lIconsSmall As New ImageList
    Public ReadOnly Property IconsSmall As ImageList
        Get
            Return lIconsSmall
        End Get
    End Property

    Private lIconsLarge As New ImageList
    Public ReadOnly Property IconsLarge As ImageList
        Get
            Return lIconsLarge
        End Get
    End Property

    Private lCatIconsSmall As New ImageList
    Public ReadOnly Property CatIconsSmall As ImageList
        Get
            Return lCatIconsSmall
        End Get
    End Property

    Private lCatIconsLarge As New ImageList
    Public ReadOnly Property CatIconsLarge As ImageList
        Get
            Return lCatIconsLarge
        End Get
    End Property

    Public ReadOnly Property Version As String
        Get
            Return Assembly.GetExecutingAssembly.GetName.Version.ToString()
        End Get
    End Property

    Private lInfo As String
    Public ReadOnly Property Info As String
        Get
            Return lInfo
        End Get
    End Property

    Private lAuthor As String
    Public ReadOnly Property Author As String
        Get
            Return lAuthor
        End Get
    End Property

    Public ReadOnly Property Name As String
        Get
            Return gPluginName
        End Get
    End Property

    Public ReadOnly Property ModCount As Short
        Get
            ' The List count is returned as a Short.
            Return pluginInfo.Count
        End Get
    End Property

    Public ReadOnly Property ModName(Index As Integer) As String
        Get
            ' Index is zero-based into pluginInfo in the order the constructor adds entries: 0 is
            ' FTPSdownload, 4 is FTPSrename, 5 is SFTPrename. An index outside 0 to ModCount-1
            ' throws ArgumentOutOfRangeException.
            Return pluginInfo.Item(Index).varName
        End Get
    End Property
    Public ReadOnly Property ModCat(Index As Integer) As String
        Get
            Return pluginInfo.Item(Index).varCategory
        End Get
    End Property

    Public ReadOnly Property ModMetaData(Index As Integer) As String
        Get
            Return pluginInfo.Item(Index).varMetaData
        End Get
    End Property

    Public ReadOnly Property Registered As Boolean
        Get
            Return gRegistered
        End Get
    End Property

    ''' <summary>
    ''' Fills the four icon lists. The constructor does not call it, so the host must call it before
    ''' reading IconsSmall, IconsLarge, CatIconsSmall or CatIconsLarge, or they stay empty.
    ''' </summary>
    Public Sub Init()
        With Me
            'set the global values for ICON properties
            lIconsSmall.ImageSize = New Size(16, 16)
            lIconsLarge.ImageSize = New Size(32, 32)
            lCatIconsSmall.ImageSize = New Size(16, 16)
            lCatIconsLarge.ImageSize = New Size(32, 32)

            ' Size and colour depth are set before any image is added, so every image is stored at
            ' 16x16 or 32x32 with 32-bit colour.
            lIconsSmall.ColorDepth = ColorDepth.Depth32Bit
            lIconsLarge.ColorDepth = ColorDepth.Depth32Bit
            lCatIconsSmall.ColorDepth = ColorDepth.Depth32Bit
            lCatIconsLarge.ColorDepth = ColorDepth.Depth32Bit

            ' A single category image serves all six commands in both category lists.
            Dim imgCategory As Image = My.Resources.is_FTPSrename

            '## module FTPSdownload
            .lIconsSmall.Images.Add("FTPSdownload", My.Resources.is_SecureFTPdownload)
            ' Image keys are the command names used in pluginInfo and in Properties/Execute, so a
            ' host can look up an icon by ModName.
            .lIconsLarge.Images.Add("FTPSdownload", My.Resources.il_SecureFTPdownload)
            .lCatIconsSmall.Images.Add("FTPSdownload", imgCategory)
            .lCatIconsLarge.Images.Add("FTPSdownload", imgCategory)

            '## module FTPSupload
            .lIconsSmall.Images.Add("FTPSupload", My.Resources.is_SecureFTPupload)
            .lIconsLarge.Images.Add("FTPSupload", My.Resources.il_SecureFTPupload)
            .lCatIconsSmall.Images.Add("FTPSupload", imgCategory)
            .lCatIconsLarge.Images.Add("FTPSupload", imgCategory)

            '## module FTPSrename
            .lIconsSmall.Images.Add("FTPSrename", My.Resources.is_FTPSrename)
            .lIconsLarge.Images.Add("FTPSrename", My.Resources.il_FTPSrename)
            .lCatIconsSmall.Images.Add("FTPSrename", imgCategory)
            .lCatIconsLarge.Images.Add("FTPSrename", imgCategory)

            '## module SFTPdownload
            .lIconsSmall.Images.Add("SFTPdownload", My.Resources.is_SecureFTPdownload)
            ' The SFTP commands reuse the FTPS download, upload and rename images.
            .lIconsLarge.Images.Add("SFTPdownload", My.Resources.il_SecureFTPdownload)
            .lCatIconsSmall.Images.Add("SFTPdownload", imgCategory)
            .lCatIconsLarge.Images.Add("SFTPdownload", imgCategory)

            '## module SFTPupload
            .lIconsSmall.Images.Add("SFTPupload", My.Resources.is_SecureFTPupload)
            .lIconsLarge.Images.Add("SFTPupload", My.Resources.il_SecureFTPupload)
            .lCatIconsSmall.Images.Add("SFTPupload", imgCategory)
            .lCatIconsLarge.Images.Add("SFTPupload", imgCategory)

            '## module SFTPrename
            .lIconsSmall.Images.Add("SFTPrename", My.Resources.is_FTPSrename)
            .lIconsLarge.Images.Add("SFTPrename", My.Resources.il_FTPSrename)
            .lCatIconsSmall.Images.Add("SFTPrename", imgCategory)
            .lCatIconsLarge.Images.Add("SFTPrename", imgCategory)
        End With
    End Sub

    ''' <summary>
    ''' Shows the setup dialog for one command and returns the result of PrepareNewVariables. It
    ''' returns "" when the name matches no command or when an error occurs.
    ''' </summary>
    Public Function Properties(PluginName As String, _
                               CommandData As String, _
                               wOwner As Windows.Forms.IWin32Window, _
                               Optional bTestMode As Boolean = False) As String
        Try
            Dim f As Form = Nothing
            If CommandData <> "" Then
                ' CommandData is split into shared gData, and ReDim forces its upper bound to
                ' MAXDATA. Shorter input is padded with Nothing so the form can index every slot;
                ' longer input is truncated. Empty CommandData gives an array with every slot
                ' Nothing.
                gData = Split(CommandData, MASTER_SEP_5)
                'make sure all data can be shown
                ReDim Preserve gData(MAXDATA)
            Else
                ReDim gData(MAXDATA)
            End If

            'rebuild settings table from data - will be filled/changed during execute
            gSettingsRuntime.Rows(0).Item("SetupCanceled") = False
            gCommandName = PluginName
            ' Both collections start empty on every call.
            VariablesNew = New Collection
            VariablesSharedNew = New Collection
            gAllowAddVar = gSettings.Rows(0).Item("AllowAddVar")
            gAllowAddSharedVar = gSettings.Rows(0).Item("AllowAddSharedVar")

            ' FTPS commands use frmCommandFTP and SFTP commands use frmCommandsFTP. An unmatched
            ' name leaves f as Nothing.
            Select Case PluginName.ToUpper
                Case "FTPSDOWNLOAD" : f = New frmCommandFTP : f.Text = "FTPSdownload Properties"
                Case "FTPSUPLOAD" : f = New frmCommandFTP : f.Text = "FTPSupload Properties"
                Case "FTPSRENAME" : f = New frmCommandFTP : f.Text = "FTPSrename Properties"
                Case "SFTPDOWNLOAD" : f = New frmCommandsFTP : f.Text = "SFTPdownload Properties"
                Case "SFTPUPLOAD" : f = New frmCommandsFTP : f.Text = "SFTPupload Properties"
                Case "SFTPRENAME" : f = New frmCommandsFTP : f.Text = "SFTPrename Properties"
            End Select

            If Not f Is Nothing Then
                myActiveForm = f
                ' Using disposes the form when it closes, in both test and normal mode.
                Using (f)
                    ' In test mode the form is shown non-modally for one second and SetupCanceled
                    ' stays False.
                    If bTestMode Then
                        f.Show()
                        f.Refresh()
                        System.Threading.Thread.Sleep(1000)
                    Else
                        ' Any result other than OK, including closing the window, marks the setup
                        ' as canceled.
                        If f.ShowDialog(wOwner) <> DialogResult.OK Then
                            gSettingsRuntime.Rows(0).Item("SetupCanceled") = True
                        End If
                    End If
                End Using
                Return PrepareNewVariables()
            End If
        Catch ex As Exception
            ' Errors are shown to the user rather than logged, and execution falls through to
            ' return "".
            MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Runs one command by name. Execute logs errors through LogMessage instead of throwing, and it
    ''' does nothing in test mode.
    ''' </summary>
    Public Sub Execute(PluginName As String, _
                       Data() As String, _
                       DataOrg() As String, _
                       Optional bTestMode As Boolean = False)
        Try
            ' Test mode returns before any result state is reset.
            If bTestMode Then Exit Sub

            If gRegistered Then
                gCommandName = PluginName
                ' Per-run outputs are reset so RunError, UpdatedVariables, RecordData and
                ' RecordDataset report only this run.
                gError = False
                gUpdatedVariables.Rows.Clear()
                gRecordData = New DataTable
                gRecordDataSet = New DataSet

                ' Data and DataOrg are ByVal, so this resizes local copies to indexes 0 to 42
                ' without affecting the caller. Example: a 10-element array gets indexes 10 to 42
                ' set to Nothing.
                ReDim Preserve Data(42)
                ReDim Preserve DataOrg(42)

                ' Command names are matched in upper case, so "sftpupload" and "SFTPupload" both
                ' reach RetrySFTPupload.
                Select Case PluginName.ToUpper
                    Case "FTPSDOWNLOAD" : RetryFTPdownload(Data, DataOrg)
                    Case "FTPSUPLOAD" : RetryFTPupload(Data, DataOrg)
                    Case "FTPSRENAME" : RetryFTPrename(Data, DataOrg)
                    Case "SFTPDOWNLOAD" : RetrySFTPdownload(Data, DataOrg)
                    Case "SFTPUPLOAD" : RetrySFTPupload(Data, DataOrg)
                    Case "SFTPRENAME" : RetrySFTPrename(Data, DataOrg)
                    Case Else : LogMessage(">>> ERROR: " & PluginName & " is unknown!", LogMessageEnum.eError, True)
                End Select
            Else
                LogMessage(">>> ERROR: " & PluginName & " is not registered!", LogMessageEnum.eError, True)
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in Execute: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

#End Region

#Region "Initialize and Terminate"
    ' Initialization code
    Public Sub New()
        ' Constructor errors are logged, not thrown, so a failure leaves the remaining steps
        ' undone and the object partly set up.
        MyBase.New()
        Try
            ' Sets the separators first, because every setter and Properties/Execute split on
            ' them.
            SET_MASTER_SEPARATORS()

            'init info
            gInfo = New ProductInfo
            gInfo.ApplicationID = "SecureFTP"

            'init plugin settings
            PluginInit()

            'check if there is a os platform neutral dongle
            Dim lic As New DongleCode
            ' gRegistered is fixed here once. Execute refuses every command while it is False.
            gRegistered = lic.CheckLicense

            'database objects
            gDatabase = New Collection
            gDatabasePresets = New Collection

            ' A two-column string table that Execute clears at the start of each run.
            gUpdatedVariables = New DataTable
            gUpdatedVariables.Columns.Add(New DataColumn("varName", Type.GetType("System.String")))
            gUpdatedVariables.Columns.Add(New DataColumn("varValue", Type.GetType("System.String")))

            ' Adding order here defines the indexes used by ModName, ModCat and ModMetaData.
            pluginInfo = New List(Of clsPluginInfo)

            gPluginName = "SecureFTP"
            lAuthor = "BranoNix Holding BV"
            lInfo = "SecureFTP Plugin Pack:native"

            pluginInfo.Add(New clsPluginInfo("FTPSdownload", "SecureFTP", "secureftp"))
            pluginInfo.Add(New clsPluginInfo("FTPSupload", "SecureFTP", "secureftp"))
            pluginInfo.Add(New clsPluginInfo("SFTPdownload", "SecureFTP", "secureftp"))
            pluginInfo.Add(New clsPluginInfo("SFTPupload", "SecureFTP", "secureftp"))
            pluginInfo.Add(New clsPluginInfo("FTPSrename", "SecureFTP", "secureftp"))
            pluginInfo.Add(New clsPluginInfo("SFTPrename", "SecureFTP", "secureftp"))
        Catch ex As Exception
            LogEvent(">>> ERROR in Base.New: " & ex.Message, EventLogEntryType.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Makes repeated Dispose calls no-ops once cleanup has succeeded.
    ''' </summary>
    Private _disposed As Boolean = False

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
    End Sub

    ''' <summary>
    ''' With disposing False, only the flag is set. Icons and database objects are released only on
    ''' the disposing path.
    ''' </summary>
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not (_disposed) Then
            Try
                If (disposing) Then
                    lIconsLarge.Dispose()
                    lIconsSmall.Dispose()
                    lCatIconsLarge.Dispose()
                    lCatIconsSmall.Dispose()

                    'close the databaseObjects
                    ShutdownPlugin()
                End If
                ' The flag is set only after cleanup finishes, so if cleanup throws, a later
                ' Dispose call tries again.
                _disposed = True
            Catch ex As Exception
                LogEvent(ex.Message, EventLogEntryType.Error)
            End Try
        End If
    End Sub
#End Region

End Class
