' Runs an external trigger plugin named in a separator-delimited property string and merges what
' it produces back into the running workflow. Trigger_EXTERNAL resolves the instance name and
' applies the pairing gate. It can create a fresh plugin object for the source, copies global
' configuration into the shared single-row settings tables, and passes those tables to the plugin
' before calling Execute with the whole split property array. Afterwards it reads the runtime
' table back, adds the error counts, and publishes any returned record data or dataset under
' database handles. For FTP sources it also fills the workflow file queue, and on a false result
' or an exception a paired workflow is reset.
Imports System.IO
Imports System.Management
Imports System.Security.Cryptography
Imports System.ServiceProcess
Imports Dart
Imports GdPicture14
Imports Microsoft.Win32
Imports nsoftware.IPWorks
Imports nsoftware.SecureBlackbox
Imports Oracle.DataAccess.Client
Imports PDFTechLib
Imports triggerActiveDirectory
Imports triggerAwsGlacier
Imports triggerFTP
Imports triggerMailOnServer
Imports triggerQuery
Imports triggerRSSfeed
Imports System.Data.SqlClient
Imports System.Data.Sql

Imports pluginCore

Partial Module modCommonDaemons

#Region "Triggers"

    ''' <summary>
    ''' Field 0 of the properties holds the trigger instance name and later fields hold plugin
    ''' arguments; the whole array, name included, goes to Execute. Returns the plugin's result, or
    ''' False when the pairing gate blocks the run, the name is not registered, or an exception is
    ''' caught.
    ''' </summary>
    Private Function Trigger_EXTERNAL(ByVal strProperties As String) As Boolean

        ' CommandInterpreter expands the raw string first, then every PWIDENT occurrence is
        ' removed, so neither survives into the fields the plugin receives.
        strProperties = Replace(CommandInterpreter(strProperties), PWIDENT, "")
        Dim pluginCollection As String()
        ' CompareMethod.Text makes the separator match case-insensitive.
        pluginCollection = Split(strProperties, MASTER_SEP_5, , CompareMethod.Text)
        ' Only the lookup key loses its spaces, e.g. "My Trigger" is looked up as "MyTrigger",
        ' while pluginCollection(0) and the log messages keep the original text.
        Dim instanceName As String = pluginCollection(0).Replace(" ", "")

        Dim result As Boolean = False
        Try
            ' Both excluded trigger values are assigned further down in this method, so after an
            ' FTP or Glacier inventory run the gate is skipped; a Glacier archive run does not
            ' skip it.
            If gConfiguration.Pairing Then
                If gActiveWorkflow.Trigger <> enumTrigger.eFTP And
                    gActiveWorkflow.Trigger <> enumTrigger.eAmazonGlacierInventory Then
                    If gActiveWorkflow.isPaired Then
                        ' A paired workflow that may not run now ends here with False; the Finally
                        ' block below still executes.
                        If Not P_CanWorkflowRun(5) Then
                            Return False
                        End If
                    End If
                End If
            End If

            If isValidTrigger(instanceName) Then
                ' With late binding, each call puts a new object in Control for the six listed
                ' source names; any other source keeps the Control it already holds.
                If gConfiguration.PluginLateBinding Then
                    Select Case gTriggers(instanceName).[Source]
                        Case "ActiveDirectory"
                            gTriggers(instanceName).Control = New triggerActiveDirectory.comClass
                        Case "FTP"
                            gTriggers(instanceName).Control = New triggerFTP.comClass
                        Case "MailOnServer"
                            gTriggers(instanceName).Control = New triggerMailOnServer.comClass
                        Case "Query"
                            gTriggers(instanceName).Control = New triggerQuery.comClass
                        Case "RSSfeed"
                            gTriggers(instanceName).Control = New triggerRSSfeed.comClass
                        Case "AwsGlacier"
                            gTriggers(instanceName).Control = New triggerAwsGlacier.comClass
                    End Select
                End If
                UpdateStatistics(True, gTriggers(instanceName).[Source], False)
                'activate and init monitor
                gSettingsTriggersRuntime.Rows(0).Item("ErrorMessage") = ""
                gSettingsTriggers.Rows(0).Item("Instance") = dInstance
                gSettingsTriggers.Rows(0).Item("LogDirectory") = gConfiguration.LogDirectory
                gSettingsTriggers.Rows(0).Item("BackgroundLogging") = gConfiguration.BackgroundLogging
                gSettingsTriggers.Rows(0).Item("ACR") = gConfiguration.AutomaticCrashRecovery
                gSettingsTriggers.Rows(0).Item("ACRlist") = lACRlist
                gSettingsTriggers.Rows(0).Item("LogAll") = Not gConfiguration.DisableAllLog
                gSettingsTriggersRuntime.Rows(0).Item("AutoLog") = gAutoLog
                gSettingsTriggersRuntime.Rows(0).Item("EnableLogging") = gConfiguration.EnableLogging
                gSettingsTriggersRuntime.Rows(0).Item("CollectErrors") = gSaveErrors
                gSettingsTriggersRuntime.Rows(0).Item("WorkflowName") = gActiveWorkflow.Name
                ' Zero-padded to at least three characters, e.g. ID "7" becomes "007"; an ID of
                ' three or more characters is unchanged.
                gSettingsTriggersRuntime.Rows(0).Item("WorkflowID") = gActiveWorkflow.ID.PadLeft(3, "0"c)
                gSettingsTriggersRuntime.Rows(0).Item("RecordDataName") = ""
                gSettingsTriggersRuntime.Rows(0).Item("RecordDataSetName") = ""
                gSettingsTriggersRuntime.Rows(0).Item("PostRecordDataSet") = False
                gSettingsTriggersRuntime.Rows(0).Item("PostRecordData") = False
                ' The plugin receives the tables and preset databases before OpenLogDatabase or
                ' Execute is called on it.
                gTriggers(instanceName).Control.Settings = gSettingsTriggers
                gTriggers(instanceName).Control.SettingsRuntime = gSettingsTriggersRuntime
                gTriggers(instanceName).Control.SetPresetDatabases(gSettingsPresetDatabases)
                ' The plugin writes its own database log only when DBO is set, at least one of
                ' Log2Database, MonitorWarning or MonitorError is on, and background logging is
                ' off.
                If gInfo.DBO And (gConfiguration.Log2Database Or gConfiguration.MonitorWarning Or gConfiguration.MonitorError) And Not gConfiguration.BackgroundLogging Then
                    ' Builds one string from the LOGGING preset in a fixed order: connection
                    ' timeout, DB, driver, DSN, MDB, name, persist flag, password, query timeout,
                    ' server, trusted flag, type, UID, logon-identity flag. Flags are written as
                    ' "1" or "0", and each field but the last is followed by MASTER_SEP_5, giving
                    ' 14 fields for the plugin to split.
                    Dim strDBlogConfig As String = gDatabasePresets("LOGGING").dbConnectionTimeout.ToString & MASTER_SEP_5 _
                                & gDatabasePresets("LOGGING").dbDB & MASTER_SEP_5 _
                                & gDatabasePresets("LOGGING").dbDriver.ToString & MASTER_SEP_5 _
                                & gDatabasePresets("LOGGING").dbDSN & MASTER_SEP_5 _
                                & gDatabasePresets("LOGGING").dbMDB & MASTER_SEP_5 _
                                & gDatabasePresets("LOGGING").dbName & MASTER_SEP_5
                    If gDatabasePresets("LOGGING").dbPersistSecurityInfo Then
                        strDBlogConfig &= "1" & MASTER_SEP_5
                    Else
                        strDBlogConfig &= "0" & MASTER_SEP_5
                    End If
                    strDBlogConfig &= gDatabasePresets("LOGGING").dbPWD & MASTER_SEP_5 _
                                & gDatabasePresets("LOGGING").dbQueryTimeout.ToString & MASTER_SEP_5 _
                                & gDatabasePresets("LOGGING").dbServer & MASTER_SEP_5
                    If gDatabasePresets("LOGGING").dbTrustedConnection Then
                        strDBlogConfig &= "1" & MASTER_SEP_5
                    Else
                        strDBlogConfig &= "0" & MASTER_SEP_5
                    End If
                    strDBlogConfig &= gDatabasePresets("LOGGING").dbType & MASTER_SEP_5 _
                                & gDatabasePresets("LOGGING").dbUID & MASTER_SEP_5
                    If gDatabasePresets("LOGGING").dbUseLogonIdentity Then
                        strDBlogConfig &= "1"
                    Else
                        strDBlogConfig &= "0"
                    End If
                    gSettingsTriggersRuntime.Rows(0).Item("Log2Database") = True
                    gSettingsTriggersDB.Rows(0).Item("MonitorWarning") = gConfiguration.MonitorWarning
                    gSettingsTriggersDB.Rows(0).Item("MonitorError") = gConfiguration.MonitorError
                    gSettingsTriggersDB.Rows(0).Item("Title") = gConfiguration.Title
                    gSettingsTriggersDB.Rows(0).Item("LogErrors") = gConfiguration.LogErrors
                    gSettingsTriggersRuntime.Rows(0).Item("LogTable") = gConfiguration.LogTable
                    gSettingsTriggersDB.Rows(0).Item("DBlogConfig") = strDBlogConfig
                    gTriggers(instanceName).Control.SettingsDB = gSettingsTriggersDB
                    ' The outer condition already requires background logging off, so the log
                    ' database is opened whenever this block runs.
                    If Not gConfiguration.BackgroundLogging Then gTriggers(instanceName).Control.OpenLogDatabase()
                End If

                result = gTriggers(instanceName).Control.Execute(pluginCollection)
                ' The globals are reassigned from the plugin's properties, so every row value read
                ' below is what the plugin's tables hold after Execute.
                gSettingsTriggersRuntime = gTriggers(instanceName).Control.SettingsRuntime
                gSettingsTriggersDB = gTriggers(instanceName).Control.SettingsDB

                gErrorMessage = gSettingsTriggersRuntime.Rows(0).Item("ErrorMessage").ToString()
                ' The same ErrorCounter value is added to both the global total and the active
                ' workflow's total.
                gErrorCounter += gSettingsTriggersRuntime.Rows(0).Item("ErrorCounter")
                gActiveWorkflow.ErrorCounter += gSettingsTriggersRuntime.Rows(0).Item("ErrorCounter")

                ' The plugin's RecordData table is published under the handle RecordDataName. A
                ' new recordset handle is registered only if that name is unused, otherwise the
                ' existing handle is reused and its table replaced. The row count and cursor are
                ' then reset so consumers start at the first row.
                If CBool(gSettingsTriggersRuntime.Rows(0).Item("PostRecordData")) Then
                    If Not HandleUsed(gSettingsTriggersRuntime.Rows(0).Item("RecordDataName").ToString) Then
                        Dim objTempDB As New clsDatabase
                        objTempDB.dbCONrecordset = New clsRecordset
                        objTempDB.dbDriver = DatabaseDriver.dbRecordset
                        objTempDB.strHandle = gSettingsTriggersRuntime.Rows(0).Item("RecordDataName").ToString
                        objTempDB.strDescription = "Trigger Recordset Handle"
                        gDatabase.Add(objTempDB, gSettingsTriggersRuntime.Rows(0).Item("RecordDataName").ToString)
                    End If
                    gDatabase(gSettingsTriggersRuntime.Rows(0).Item("RecordDataName").ToString).rsTable1 = gTriggers(instanceName).Control.RecordData.Copy
                    gDatabase(gSettingsTriggersRuntime.Rows(0).Item("RecordDataName").ToString).intNumrec = gDatabase(gSettingsTriggersRuntime.Rows(0).Item("RecordDataName").ToString).rsTable1.Rows.Count
                    gDatabase(gSettingsTriggersRuntime.Rows(0).Item("RecordDataName").ToString).MoveFirst()
                End If
                ' Unlike the record-data handle, the dataset handle is always rebuilt: an existing
                ' handle of that name is closed and removed before a new one is added.
                If CBool(gSettingsTriggersRuntime.Rows(0).Item("PostRecordDataSet")) Then
                    If HandleUsed(gSettingsTriggersRuntime.Rows(0).Item("RecordDataSetName").ToString) Then
                        gDatabase(gSettingsTriggersRuntime.Rows(0).Item("RecordDataSetName").ToString).Close()
                        gDatabase.Remove(gSettingsTriggersRuntime.Rows(0).Item("RecordDataSetName").ToString)
                    End If
                    Dim objTempDB As New clsDatabase
                    objTempDB.dbCONrecordset = New clsRecordset
                    objTempDB.dbDriver = DatabaseDriver.dbRecordset
                    objTempDB.strHandle = gSettingsTriggersRuntime.Rows(0).Item("RecordDataSetName").ToString
                    objTempDB.strDescription = "Plugin Dataset Handle"
                    gDatabase.Add(objTempDB, gSettingsTriggersRuntime.Rows(0).Item("RecordDataSetName").ToString)

                    ' When the plugin returns no dataset, the new handle stays registered but
                    ' without ReadDataset content.
                    If Not gTriggers(instanceName).Control.RecordDataset Is Nothing Then
                        gDatabase(gSettingsTriggersRuntime.Rows(0).Item("RecordDataSetName").ToString).ReadDataset = gTriggers(instanceName).Control.RecordDataset.Copy()
                    End If
                End If
                Select Case gTriggers(instanceName).[Source]
                    Case "AwsGlacier"
                        ' Only the exact value "InventoryRetrieval" selects the inventory route;
                        ' any other GlacierType, including an empty one, selects the archive
                        ' route.
                        If gTriggers(instanceName).Control.GlacierType = "InventoryRetrieval" Then
                            gActiveWorkflow.Trigger = enumTrigger.eAmazonGlacierInventory
                        Else
                            gActiveWorkflow.Trigger = enumTrigger.eAmazonGlacierArchive
                        End If
                    Case "FTP", "FTP Hotfolder"
                        ' Resizing to 41 elements makes index 40 safe to read. Fields the caller
                        ' did not supply become Nothing and reach Case Else below, and any fields
                        ' past index 40 are dropped.
                        ReDim Preserve pluginCollection(40)

                        If CBool(gSettingsTriggersRuntime.Rows(0).Item("PostRecordData")) Then

                            'Route to correct actions
                            gActiveWorkflow.Trigger = enumTrigger.eFTP
                            ' Counters restart at zero so they reflect only the rows copied in
                            ' this run.
                            gActiveWorkflow.FileListCount = 0
                            gActiveWorkflow.RealFileListCount = 0

                            ' The queue is read from the fixed handle "_FTP_TRIGGER_", not from
                            ' RecordDataName; if that handle is not registered the queue is left
                            ' empty and both counts stay zero.
                            If HandleUsed("_FTP_TRIGGER_") Then

                                Call InitGetFileListRecordSet()

                                Dim sourceRow As DataRow
                                Dim destinationRow As DataRow

                                For Each sourceRow In gDatabase("_FTP_TRIGGER_").rsTable1.Rows
                                    destinationRow = gActiveWorkflow.FileQueue.NewRow

                                    destinationRow.Item("fldFilePathName") = sourceRow.Item("fldFullPath")
                                    destinationRow.Item("fldFilePath") = sourceRow.Item("fldDirectory")
                                    destinationRow.Item("fldSubdir") = sourceRow.Item("fldSubdir")
                                    destinationRow.Item("fldFileName") = sourceRow.Item("fldFileName")
                                    destinationRow.Item("fldFileSize") = sourceRow.Item("fldFilesize")
                                    destinationRow.Item("fldTimestamp") = sourceRow.Item("fldTimestamp") 'file date

                                    ' The FTP listing supplies only one file date, kept in
                                    ' fldTimestamp; the local date fields are filled with the
                                    ' current time.
                                    destinationRow.Item("fldLastAccessed") = Date.Now
                                    destinationRow.Item("fldLastWritten") = Date.Now
                                    destinationRow.Item("fldCreationDate") = Date.Now

                                    ' Extension fields stay empty and sorting uses the plain file
                                    ' name.
                                    destinationRow.Item("fldFileExt") = ""
                                    destinationRow.Item("fldFileNameNoExt") = ""
                                    destinationRow.Item("fldSortName") = sourceRow.Item("fldFileName")
                                    destinationRow.Item("fldS3key") = ""
                                    destinationRow.Item("fldGlacierArchiveID") = ""
                                    destinationRow.Item("fldGlacierArchiveName") = ""

                                    'ADDITIONAL FIELDS
                                    destinationRow.Item("fldFtpDirectory") = sourceRow.Item("fldDirectory")
                                    destinationRow.Item("fldFtpSubdir") = sourceRow.Item("fldSubdir")
                                    destinationRow.Item("fldFtpFilename") = sourceRow.Item("fldFileName")
                                    ' The quick-download flag and root directory are carried over
                                    ' so later actions can fetch the remote file.
                                    destinationRow.Item("fldFtpQuickDownload") = sourceRow.Item("fldQuickDownload")
                                    destinationRow.Item("fldFtpQuickDownloadRoot") = sourceRow.Item("fldRootDirectory")

                                    gActiveWorkflow.FileQueue.Rows.Add(destinationRow)
                                    gActiveWorkflow.FileListCount += 1
                                Next sourceRow

                                ' Both counts end equal to the number of rows copied from the
                                ' handle.
                                gActiveWorkflow.RealFileListCount = gActiveWorkflow.FileListCount

                                ' The sort is applied only to DefaultView; table rows stay in
                                ' insertion order. For example, with sizes 10, 300 and 25,
                                ' "BIGGEST" orders the view 300, 25, 10, and an unknown or missing
                                ' value sorts by oldest timestamp first.
                                Select Case pluginCollection(40)
                                    Case "NEWEST"
                                        gActiveWorkflow.FileQueue.DefaultView.Sort = "fldTimestamp DESC"
                                    Case "SMALLEST"
                                        gActiveWorkflow.FileQueue.DefaultView.Sort = "fldFileSize ASC"
                                    Case "BIGGEST"
                                        gActiveWorkflow.FileQueue.DefaultView.Sort = "fldFileSize DESC"
                                    Case "AZ"
                                        gActiveWorkflow.FileQueue.DefaultView.Sort = "fldSortName ASC"
                                    Case "ZA"
                                        gActiveWorkflow.FileQueue.DefaultView.Sort = "fldSortName DESC"
                                    Case Else
                                        gActiveWorkflow.FileQueue.DefaultView.Sort = "fldTimestamp ASC"
                                End Select

                            End If

                        End If

                End Select

                ' ErrorList holds entries separated by MASTER_SEP_6, each with six MASTER_SEP_5
                ' fields in the order command, error ID, message, log file, timestamp, workflow
                ' name. An entry with fewer fields raises an exception that Catch turns into a
                ' False return.
                If gSaveErrors Then
                    'Add errors list to global list
                    Dim strErrorProperties As String
                    If gSettingsTriggersRuntime.Rows(0).Item("ErrorList").ToString() <> "" Then
                        Dim strAllErrors() As String = Split(gSettingsTriggersRuntime.Rows(0).Item("ErrorList").ToString(), MASTER_SEP_6, , CompareMethod.Text)
                        For Each strErrorProperties In strAllErrors
                            If strErrorProperties <> "" Then
                                Dim strAllProperties() As String = Split(strErrorProperties, MASTER_SEP_5, , CompareMethod.Text)
                                Dim objErrorItem As New clsErrorList
                                objErrorItem.Command = strAllProperties(0)
                                objErrorItem.ErrorID = strAllProperties(1)
                                objErrorItem.ErrorMessage = strAllProperties(2)
                                objErrorItem.Logfile = strAllProperties(3)
                                objErrorItem.Timestamp = strAllProperties(4)
                                objErrorItem.WorkflowName = strAllProperties(5)
                                gErrorList.Add(objErrorItem)
                            End If
                        Next
                    End If

                End If

                ' Runs even when Execute returned True, so a plugin can report an error and still
                ' let the workflow proceed.
                If gErrorMessage <> "" Then
                    ExecuteTriggerError(gErrorMessage)
                End If
            Else
                ' An unregistered name logs the original field 0, including any spaces, and ends
                ' the call with False.
                LogMessage(">>> ERROR: Unknown or unregistered trigger: [Trigger.External." & pluginCollection(0) & "]", LogMessageEnum.eError, True)
                If gConfiguration.Pairing Then
                    If gActiveWorkflow.isPaired Then
                        P_ResetWorkflow("")
                    End If
                End If
                Return False
            End If
            If result Then
                ' The success line is logged only when verbose logging is on.
                If gConfiguration.VerboseLogging Then LogMessage("[Trigger.External." & pluginCollection(0) & "]", LogMessageEnum.eNormal, gAutoLog)
            Else
                If gConfiguration.Pairing Then
                    If gActiveWorkflow.isPaired Then
                        P_ResetWorkflow("")
                    End If
                End If
            End If
            Return result

        Catch objException As Exception
            ' Any exception from the plugin or the table reads is logged as a system error and
            ' makes the trigger report False.
            LogMessage(">>> ERROR in Trigger_EXTERNAL [" & gActiveWorkflow.Name & "]: " & objException.Message, LogMessageEnum.eSystemError, True)
            If gConfiguration.Pairing Then
                If gActiveWorkflow.isPaired Then
                    P_ResetWorkflow("")
                End If
            End If
            Return False
        Finally
            ' Finally runs on every path, including the early Return False after the pairing
            ' check, so each late-bound plugin instance created above is disposed after one call.
            ' An unregistered name has no instance to dispose.
            If gConfiguration.PluginLateBinding AndAlso isValidTrigger(instanceName) Then gTriggers(instanceName).Control.Dispose()
            ' A trigger that fired keeps the pairing claim for the run that follows, which lets it
            ' go when it ends.
            If gConfiguration.Pairing And Not result Then
                If gActiveWorkflow.isPaired Then
                    P_ResetWorkflow("")
                End If
            End If
        End Try

    End Function
#End Region

End Module
