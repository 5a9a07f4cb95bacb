Imports System.Windows.Forms

''' <summary>
''' The ComClass attribute registers this class for COM under these three GUIDs. Changing any of
''' them makes it a different COM class to callers.
''' </summary>
<Microsoft.VisualBasic.ComClass(comClass.ClassId, comClass.InterfaceId, comClass.EventsId)>
Public Class comClass
    Implements IDisposable

    Public Const ClassId As String = "84997e87-bf44-431f-9619-486aa9aaed6b"
    Public Const InterfaceId As String = "6cd00eb8-1443-46d0-b80f-8068c63b9c85"
    Public Const EventsId As String = "ee7c0f72-3c2e-401d-8511-166b9ac02ae1"

    ''' <summary>
    ''' Any exception is only logged. Globals assigned after the failing step stay unset, so
    ''' ModCount or Execute would then fail.
    ''' </summary>
    Public Sub New()
        Try
            SET_MASTER_SEPARATORS()
            gInfo = New ProductInfo
            gInfo.ApplicationID = "Mail"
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
            gPluginName = "Mail"
            lAuthor = "BranoNix Holding BV"
            lInfo = "Mail Plugin Pack:native"
            ' List order sets the Index used by ModName, ModCat and ModMetaData. Names must match
            ' the upper-cased Select Case branches in Properties and Execute and the icon keys
            ' added in Init.
            pluginInfo.Add(New clsPluginInfo("SMTPmail", "Mail", ""))
            pluginInfo.Add(New clsPluginInfo("SendMail", "Mail", ""))
            pluginInfo.Add(New clsPluginInfo("OutlookSendMail", "Mail", ""))
            pluginInfo.Add(New clsPluginInfo("Office365CreateMailbox", "Office365", ""))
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
        Dim res_default_cat_16 As Image = My.Resources.is_SMTPmail

        lIconsSmall.ImageSize = New System.Drawing.Size(16, 16)
        lIconsLarge.ImageSize = New System.Drawing.Size(32, 32)
        lCatIconsSmall.ImageSize = New System.Drawing.Size(16, 16)
        lCatIconsLarge.ImageSize = New System.Drawing.Size(32, 32)

        lIconsSmall.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        lIconsLarge.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        lCatIconsSmall.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        lCatIconsLarge.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit

        lIconsSmall.Images.Add("SMTPmail", My.Resources.is_SMTPmail)
        lIconsLarge.Images.Add("SMTPmail", My.Resources.il_SMTPmail)
        lCatIconsSmall.Images.Add("SMTPmail", res_default_cat_16)
        lCatIconsLarge.Images.Add("SMTPmail", res_default_cat_16)

        ' SendMail shows the icon its setup form shows for it.
        lIconsSmall.Images.Add("SendMail", My.Resources.mail_earth_gearwheel1)
        lIconsLarge.Images.Add("SendMail", My.Resources.mail_earth_gearwheel1)
        lCatIconsSmall.Images.Add("SendMail", res_default_cat_16)
        lCatIconsLarge.Images.Add("SendMail", res_default_cat_16)

        lIconsSmall.Images.Add("OutlookSendMail", My.Resources.is_OutlookSendMail)
        lIconsLarge.Images.Add("OutlookSendMail", My.Resources.il_OutlookSendMail)
        lCatIconsSmall.Images.Add("OutlookSendMail", res_default_cat_16)
        lCatIconsLarge.Images.Add("OutlookSendMail", res_default_cat_16)

        lIconsSmall.Images.Add("Office365CreateMailbox", My.Resources.mail_earth_add)
        lIconsLarge.Images.Add("Office365CreateMailbox", My.Resources.mail_earth_add)
        lCatIconsSmall.Images.Add("Office365CreateMailbox", res_default_cat_16)
        lCatIconsLarge.Images.Add("Office365CreateMailbox", res_default_cat_16)

    End Sub
    ' --------------------------------
    Public Function Properties(PluginName As String, CommandData As String, wOwner As IWin32Window, Optional bTestMode As Boolean = False) As String
        Dim sReturn As String
        Try
            Dim myForm As Form = Nothing
            If CommandData <> "" Then
                ' gData always ends with MAXDATA + 1 elements. Missing fields become Nothing, and
                ' any beyond index MAXDATA are dropped. This lets the forms index gData(0) to
                ' gData(MAXDATA) directly.
                gData = Split(CommandData, MASTER_SEP_5)
                ReDim Preserve gData(MAXDATA)
            Else
                ReDim gData(MAXDATA)
            End If

            ' Reset before the dialog, so a cancel from an earlier setup does not carry over.
            gSettingsRuntime.Rows(0).Item("SetupCanceled") = False

            VariablesNew = New Collection
            VariablesSharedNew = New Collection
            gAllowAddVar = gSettings.Rows(0).Item("AllowAddVar")
            gAllowAddSharedVar = gSettings.Rows(0).Item("AllowAddSharedVar")

            ' An unknown name leaves myForm as Nothing, and the function returns "" without
            ' calling PrepareNewVariables. gData has already been replaced at that point.
            Select Case PluginName.ToUpper
                Case "SMTPMAIL", "SENDMAIL"
                    ' The form reads gCommandName: SendMail takes its server settings from the host.
                    gCommandName = PluginName
                    myForm = New frmCommandSMTPmail
                Case "OUTLOOKSENDMAIL"
                    myForm = New frmCommandOutlookSendMail
                Case "OFFICE365CREATEMAILBOX"
                    myForm = New frmCommandOffice365CreateMailbox
            End Select

            If myForm IsNot Nothing Then
                myActiveForm = myForm
                ' The form is disposed at End Using, before PrepareNewVariables runs, even though
                ' myActiveForm still refers to it.
                Using myForm
                    ' Test mode shows the form modelessly for one second and never marks the setup
                    ' as cancelled.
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
                ' Runs after a cancel as well as after OK.
                sReturn = PrepareNewVariables()
                Return sReturn
            End If

        Catch ex As Exception
            ' On an error a message box is shown and "" is returned.
            MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return ""
    End Function
    '--------------------------------
    Public Sub Execute(PluginName As String, Data() As String, DataOrg() As String, Optional bTestMode As Boolean = False)
        Try
            ' Test mode returns before any per-run state is reset, so RunError and the result
            ' tables still hold the previous run's values.
            If bTestMode Then Return

            If gRegistered Then
                gCommandName = PluginName
                ' Per-run results are reset here, and fresh DataTable and DataSet objects are
                ' created, so the host never reads a previous run's output.
                gError = False
                gUpdatedVariables.Rows.Clear()
                gRecordData = New DataTable
                gRecordDataSet = New DataSet
                Select Case PluginName.ToUpper
                    Case "SMTPMAIL", "SENDMAIL"
                        modSMTPmail.RunSMTPmail(Data, DataOrg)
                    Case "OUTLOOKSENDMAIL"
                        modOutlookSendMail.RunOutlookSendMail(Data, DataOrg)
                    Case "OFFICE365CREATEMAILBOX"
                        modOffice365CreateMailbox.RunOffice365CreateMailbox(Data, DataOrg)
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
