' Runs one step of a workflow for the daemon. A command whose plugin entry is not internal goes to
' a plugin control object; an internal command goes to a helper routine chosen by its upper-cased
' name. On the plugin path the shared settings tables are pushed into the control, and the first
' runtime row is reset and filled with the workflow's identity. After Execute, the routine pulls
' back the error state, the updated variables, the error counts, any posted record data or
' dataset, and any error list. With late binding, a fresh control is built for each call and
' disposed afterwards, including when an exception is caught. Script-type commands then read log
' messages and variable assignments left in the registry and clear them.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.Runtime.InteropServices
Imports pluginTools
Imports System.Text.RegularExpressions
Imports pluginCore
Imports System.Messaging
Imports System.Data.Sql
Imports GemBox.Spreadsheet
Imports nsoftware.IPWorks

Partial Module modCommonDaemons

#Region "Run commands (daemon)"
    ''' <summary>
    ''' Returns False on a caught exception, a missing FTPquickDownload value, an unknown internal
    ''' command, or a gated command whose gInfo.DBO is False; other paths return True.
    ''' CurrentCommand indexes gActiveWorkflow.Commands and is reused as the error ID source,
    ''' OnErrorCommandIndex and RescheduleID. arData holds the resolved arguments and arOrgData the
    ''' original ones. Every fixed argument index read here is 1 or higher.
    ''' </summary>
    Private Function RunCommandsSubSub(CurrentCommand As Integer, Command As String, arData() As String, arOrgData() As String) As Boolean
        ' Holds the control only when late binding created it in this call, so the Catch block
        ' disposes just that instance and nothing else.
        Dim lateBoundControl As Object = Nothing
        Try
            ' Recorded before any branching, so the attempted command is stored even if the call
            ' later throws.
            gLastCommand = Command
            ' gPlugins is read in two steps: the command's entry gives ControlName, and that name
            ' keys the entry holding Registered, Control and classPath.
            If Not gPlugins(Command).isInternal Then
                ' Stays set while the plugin runs and is reset to empty once its results have been
                ' collected.
                gCommandPlugin = Command
                If gPlugins(gPlugins(Command).ControlName).Registered Then
                    ' SetVariable and FTPquickDownload are finished here and return True. SendMail
                    ' only overwrites its server arguments and then falls through to the generic
                    ' plugin path.
                    Select Case Command
                        Case "SetVariable"
                            RunSetVariable(arData, arOrgData)
                            Return True
                        Case "SendMail"
                            ' The workflow's values in slots 1 and 12 to 16 are replaced by the
                            ' configured mail server. The array is changed in place, so the plugin
                            ' and the caller both see the configured values.
                            arData(1) = gConfiguration.MailServer1Name
                            arData(12) = gConfiguration.MailServer1Port
                            arData(13) = gConfiguration.MailServer1Timeout
                            arData(14) = gConfiguration.MailServer1Username
                            arData(15) = gConfiguration.MailServer1Password
                            arData(16) = gConfiguration.MailServer1SSL
                        Case "FTPquickDownload"
                            ' The download source comes from the fldFtpQuickDownload column of the
                            ' current file's row in the file queue. A missing column or an
                            ' out-of-range row throws, and the command is logged and fails here
                            ' instead of reaching the outer Catch.
                            Try
                                FTPdata(1) = gActiveWorkflow.FileQueue.DefaultView.Item(gActiveWorkflow.CurrentFile)("fldFtpQuickDownload").ToString
                            Catch ex As Exception
                                LogMessage(">>> ERROR: <FtpQuickDownload> has no valid value!", LogMessageEnum.eError, True)
                                Return False
                            End Try
                            ' Slots 2 to 4, 6 and 7 are copied from the arguments. FTPdata(5) is
                            ' not assigned here, so it keeps whatever value FTPdata already held.
                            FTPdata(2) = arData(2)
                            FTPdata(3) = arData(3)
                            FTPdata(4) = arData(4)
                            FTPdata(6) = arData(6)
                            FTPdata(7) = arData(7)
                            RunFTPquickDownload(FTPdata, "DOWNLOAD", "")
                            Return True
                    End Select
                    ' Known plugin names get a new instance of their comClass, and any other name
                    ' is created through COM from its classPath. Without late binding, the control
                    ' already stored in gPlugins is used.
                    If gConfiguration.PluginLateBinding Then
                        Select Case gPlugins(Command).ControlName
                            Case "PluginCore"
                                gPlugins(gPlugins(Command).ControlName).Control = New pluginCore.comClass
                            Case "PluginActiveDirectory"
                                gPlugins(gPlugins(Command).ControlName).Control = New pluginActiveDirectory.comClass
                            Case "PluginDatabase"
                                gPlugins(gPlugins(Command).ControlName).Control = New pluginDatabase.comClass
                            Case "PluginFile"
                                gPlugins(gPlugins(Command).ControlName).Control = New pluginFile.comClass
                            Case "PluginFTP"
                                gPlugins(gPlugins(Command).ControlName).Control = New pluginFTP.comClass
                            Case "PluginImaging"
                                gPlugins(gPlugins(Command).ControlName).Control = New pluginImaging.comClass
                            Case "PluginIPtools"
                                gPlugins(gPlugins(Command).ControlName).Control = New pluginIPtools.comClass
                            Case "PluginMail"
                                gPlugins(gPlugins(Command).ControlName).Control = New pluginMail.comClass
                            Case "PluginNetwork"
                                gPlugins(gPlugins(Command).ControlName).Control = New pluginNetwork.comClass
                            Case "PluginPDFtools"
                                gPlugins(gPlugins(Command).ControlName).Control = New pluginPDFtools.comClass
                            Case "PluginSecureFTP"
                                gPlugins(gPlugins(Command).ControlName).Control = New pluginSecureFTP.comClass
                            Case "PluginTools"
                                gPlugins(gPlugins(Command).ControlName).Control = New pluginTools.comClass
                            Case "PluginWebServices"
                                gPlugins(gPlugins(Command).ControlName).Control = New pluginWebServices.comClass
                            Case "PluginWindows"
                                gPlugins(gPlugins(Command).ControlName).Control = New pluginWindows.comClass
                            Case Else
                                gPlugins(gPlugins(Command).ControlName).Control = CreateObject(gPlugins(gPlugins(Command).ControlName).classPath)
                        End Select
                        ' Kept so that if anything below throws, the Catch block can dispose this
                        ' new instance.
                        lateBoundControl = gPlugins(gPlugins(Command).ControlName).Control
                    End If
                    ' The settings tables are assigned before the plugin opens its log database or
                    ' executes.
                    gPlugins(gPlugins(Command).ControlName).Control.Settings = gSettings
                    gPlugins(gPlugins(Command).ControlName).Control.SettingsDB = gSettingsDB
                    gPlugins(gPlugins(Command).ControlName).Control.SettingsRuntime = gSettingsRuntime
                    gPlugins(gPlugins(Command).ControlName).Control.Settings = gSettings
                    ' The plugin opens its own log database only when BackgroundLogging is False
                    ' and at least one of database logging, warning monitoring or error monitoring
                    ' is on.
                    If gConfiguration.BackgroundLogging = False AndAlso (gConfiguration.Log2Database = True Or gConfiguration.MonitorWarning = True Or gConfiguration.MonitorError = True) Then
                        gPlugins(gPlugins(Command).ControlName).Control.OpenLogDatabase()
                    End If
                    ' The first runtime row carries data both ways between daemon and plugin.
                    ' Resetting the error fields and record-data flags keeps values from the
                    ' previous command out of this command's results. WorkflowID is padded to
                    ' three characters: "7" becomes "007", while "1234" stays unchanged.
                    gSettingsRuntime.Rows(0)("AutoLog") = gAutoLog
                    gSettingsRuntime.Rows(0)("ErrorCounter") = 0
                    gSettingsRuntime.Rows(0)("ErrorMessage") = ""
                    gSettingsRuntime.Rows(0)("ErrorList") = ""
                    gSettingsRuntime.Rows(0)("WorkflowName") = gActiveWorkflow.Name
                    gSettingsRuntime.Rows(0)("WorkflowID") = gActiveWorkflow.ID.PadLeft(3, "0"c)
                    gSettingsRuntime.Rows(0)("RecordDataName") = ""
                    gSettingsRuntime.Rows(0)("RecordDataSetName") = ""
                    gSettingsRuntime.Rows(0)("PostRecordDataSet") = False
                    gSettingsRuntime.Rows(0)("PostRecordData") = False
                    ' Assigned again after the row edits, so the control holds the runtime table
                    ' with the reset values.
                    gPlugins(gPlugins(Command).ControlName).Control.SettingsRuntime = gSettingsRuntime
                    gPlugins(gPlugins(Command).ControlName).Control.SettingsDB = gSettingsDB
                    ' Finds the first argument that contains @RecordSet@name@RecordSet@ and gives
                    ' the plugin a copy of that handle's rsTable1. Empty arguments are skipped,
                    ' and scanning stops at the first match.
                    For Each Value As String In arData
                        If Value = "" Then Continue For
                        ' The pattern is greedy. For "@RecordSet@a@RecordSet@ x
                        ' @RecordSet@b@RecordSet@", the match spans both markers and the handle
                        ' name becomes "a@RecordSet@ x @RecordSet@b".
                        Dim recordSetMatch As Match = Regex.Match(Value, "@RecordSet@.+@RecordSet@")
                        If recordSetMatch.Success Then
                            gPlugins(gPlugins(Command).ControlName).Control.Recordset = gDatabase(Regex.Replace(recordSetMatch.Value, "@RecordSet@(.+)@RecordSet@", "$1")).rsTable1.Copy
                            Exit For
                        End If
                    Next
                    ' Execute receives the command name and both argument arrays. Everything the
                    ' plugin reports back is then read from the control's properties.
                    gPlugins(gPlugins(Command).ControlName).Control.Execute(Command, arData, arOrgData)
                    ' RunError becomes the global error state. On error, the message is taken from
                    ' the runtime row the plugin returned, and the error ID from the current
                    ' command's iTag.
                    gOnError = gPlugins(gPlugins(Command).ControlName).Control.RunError
                    ' The runtime table is taken back from the control, so every later read of
                    ' gSettingsRuntime in this call sees the plugin's values.
                    gSettingsRuntime = gPlugins(gPlugins(Command).ControlName).Control.SettingsRuntime
                    If gOnError Then
                        gErrorMessage = gSettingsRuntime.Rows(0)("ErrorMessage").ToString
                        gErrorID = gActiveWorkflow.Commands(CurrentCommand).iTag.ToString
                    End If
                    ' Each row of UpdatedVariables sets one user variable from its varName and
                    ' varValue columns.
                    For Each dRow As DataRow In gPlugins(gPlugins(Command).ControlName).Control.UpdatedVariables.Rows
                        SetUserVar(dRow("varName").ToString, dRow("varValue").ToString)
                    Next
                    ' The plugin's error count is added to both the global counter and the
                    ' workflow's counter. Because it was reset to 0 above, a plugin that leaves it
                    ' alone adds nothing.
                    gErrorCounter = gErrorCounter + CInt(gSettingsRuntime.Rows(0)("ErrorCounter"))
                    gActiveWorkflow.ErrorCounter += CInt(gSettingsRuntime.Rows(0)("ErrorCounter"))
                    ' PostRecordData publishes the plugin's RecordData under the RecordDataName
                    ' handle. A recordset-driver handle is created the first time that name is
                    ' unused; after that the existing handle is reused.
                    If gSettingsRuntime.Rows(0)("PostRecordData") Then
                        If Not HandleUsed(gSettingsRuntime.Rows(0)("RecordDataName").ToString) Then
                            Dim dbHandle As New clsDatabase
                            dbHandle.dbCONrecordset = New clsRecordset
                            dbHandle.dbDriver = DatabaseDriver.dbRecordset
                            dbHandle.strHandle = gSettingsRuntime.Rows(0)("RecordDataName").ToString
                            dbHandle.strDescription = "Plugin Recordset Handle"
                            gDatabase.Add(dbHandle, gSettingsRuntime.Rows(0)("RecordDataName").ToString)
                        End If
                        ' The handle's table and record count are refreshed from a copy of
                        ' RecordData, and then the cursor moves to the first row.
                        gDatabase(gSettingsRuntime.Rows(0)("RecordDataName").ToString).rsTable1 = gPlugins(gPlugins(Command).ControlName).Control.RecordData.Copy
                        gDatabase(gSettingsRuntime.Rows(0)("RecordDataName").ToString).intNumrec = gDatabase(gSettingsRuntime.Rows(0)("RecordDataName").ToString).rsTable1.Rows.Count
                        gDatabase(gSettingsRuntime.Rows(0)("RecordDataName").ToString).MoveFirst()
                        ' A second copy goes into the handle's ReadDataset under
                        ' RecordDataTableName, or under the handle name when that field is empty.
                        ' A table with the same name is removed first, because a DataSet rejects
                        ' duplicate table names.
                        Dim dtTable As DataTable = gPlugins(gPlugins(Command).ControlName).Control.RecordData.Copy()
                        If gSettingsRuntime.Rows(0)("RecordDataTableName").ToString <> "" Then
                            dtTable.TableName = gSettingsRuntime.Rows(0)("RecordDataTableName").ToString
                        Else
                            dtTable.TableName = gSettingsRuntime.Rows(0)("RecordDataName").ToString
                        End If
                        If gDatabase(gSettingsRuntime.Rows(0)("RecordDataName").ToString).ReadDataset.Tables.Item(dtTable.TableName) IsNot Nothing Then
                            gDatabase(gSettingsRuntime.Rows(0)("RecordDataName").ToString).ReadDataset.Tables.Remove(dtTable.TableName)
                        End If
                        gDatabase(gSettingsRuntime.Rows(0)("RecordDataName").ToString).ReadDataset.Tables.Add(dtTable.Copy)
                    End If
                    ' PostRecordDataSet starts a fresh handle every time. Any handle already using
                    ' the name is closed and removed, and the new handle's ReadDataset becomes the
                    ' plugin's RecordDataset when the plugin returned one.
                    If gSettingsRuntime.Rows(0)("PostRecordDataSet") Then
                        If HandleUsed(gSettingsRuntime.Rows(0)("RecordDataSetName").ToString) Then
                            gDatabase(gSettingsRuntime.Rows(0)("RecordDataSetName").ToString).Close()
                            gDatabase.Remove(gSettingsRuntime.Rows(0)("RecordDataSetName").ToString)
                        End If
                        Dim dbHandle As New clsDatabase
                        dbHandle.dbCONrecordset = New clsRecordset
                        dbHandle.dbDriver = DatabaseDriver.dbRecordset
                        dbHandle.strHandle = gSettingsRuntime.Rows(0)("RecordDataSetName").ToString
                        dbHandle.strDescription = "Plugin Dataset Handle"
                        gDatabase.Add(dbHandle, gSettingsRuntime.Rows(0)("RecordDataSetName").ToString)
                        If gPlugins(gPlugins(Command).ControlName).Control.RecordDataset IsNot Nothing Then
                            DirectCast(gDatabase(gSettingsRuntime.Rows(0)("RecordDataSetName").ToString), clsDatabase).ReadDataset = DirectCast(gPlugins(gPlugins(Command).ControlName), clsPlugin).Control.RecordDataset
                        End If
                    End If
                    ' The plugin's collected errors are appended to gErrorList only when error
                    ' saving is on and the list is not empty.
                    If gSaveErrors Then
                        If gSettingsRuntime.Rows(0)("ErrorList").ToString <> "" Then
                            ' The error list holds records split by MASTER_SEP_6. Each record has
                            ' six fields split by MASTER_SEP_5: Command, ErrorID, ErrorMessage,
                            ' Logfile, Timestamp, WorkflowName. A record with fewer fields throws
                            ' into the outer Catch, which disposes a late-bound plugin, returns
                            ' False and skips every step after it.
                            For Each errorLine In Split(gSettingsRuntime.Rows(0)("ErrorList").ToString, MASTER_SEP_6, -1, CompareMethod.Text)
                                ' Skips empty records, such as the one produced after a trailing
                                ' separator.
                                If errorLine = "" Then Continue For
                                Dim errorElement As New clsErrorList
                                errorElement.Command = Split(errorLine, MASTER_SEP_5, -1, CompareMethod.Text)(0)
                                errorElement.ErrorID = Split(errorLine, MASTER_SEP_5, -1, CompareMethod.Text)(1)
                                errorElement.ErrorMessage = Split(errorLine, MASTER_SEP_5, -1, CompareMethod.Text)(2)
                                errorElement.Logfile = Split(errorLine, MASTER_SEP_5, -1, CompareMethod.Text)(3)
                                errorElement.Timestamp = Split(errorLine, MASTER_SEP_5, -1, CompareMethod.Text)(4)
                                errorElement.WorkflowName = Split(errorLine, MASTER_SEP_5, -1, CompareMethod.Text)(5)
                                gErrorList.Add(errorElement)
                            Next
                        End If
                    End If
                    ' Once the results are copied out, the late-bound control is disposed.
                    ' Clearing lateBoundControl afterwards keeps the Catch block from disposing
                    ' the same instance again.
                    If gConfiguration.PluginLateBinding Then gPlugins(gPlugins(Command).ControlName).Control.Dispose()
                    lateBoundControl = Nothing
                    gCommandPlugin = ""
                    ' Follow-up work after the plugin ran, chosen by the upper-cased command name.
                    Select Case Command.ToUpper
                        Case "OUTLOOKRECEIVEMAIL"
                            ' When the wait flag is "1" (slot 16 for receiving, slot 10 for
                            ' sending), the daemon waits for Outlook using the value in the next
                            ' slot.
                            If arData(16) = "1" Then
                                WaitForOutlook(arData(17))
                            End If
                        Case "OUTLOOKSENDMAIL"
                            If arData(10) = "1" Then
                                WaitForOutlook(arData(11))
                            End If
                        Case "RUNVBDOTNETCODE", "RUNCSHARPDOTNETCODE", "RUNSCRIPT"
                            ' Script commands leave messages in ApiLogMessage plus this daemon's
                            ' instance suffix, under the company's Tools key. Records are split by
                            ' MASTER_SEP_4, and each record's text and level are split by
                            ' MASTER_SEP_7.
                            Dim toolsKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\Tools", True)
                            ' GetValue yields Nothing when the value does not exist, and then this
                            ' block is skipped.
                            Dim tmpMessages = toolsKey.GetValue("ApiLogMessage" & dInstance)
                            toolsKey.Close()
                            If tmpMessages IsNot Nothing Then
                                For Each arTmpMessage In Split(tmpMessages.ToString, MASTER_SEP_4, -1, CompareMethod.Text)
                                    If arTmpMessage = "" Then Continue For
                                    ' Level 0 is logged as normal under gAutoLog, 1 as a warning
                                    ' and 2 as an error; warnings and errors are always logged.
                                    ' Any other level is ignored.
                                    Select Case Split(arTmpMessage, MASTER_SEP_7, -1, CompareMethod.Text)(1)
                                        Case "0"
                                            LogMessage(Split(arTmpMessage, MASTER_SEP_7, -1, CompareMethod.Text)(0), LogMessageEnum.eNormal, gAutoLog)
                                        Case "1"
                                            LogMessage(Split(arTmpMessage, MASTER_SEP_7, -1, CompareMethod.Text)(0), LogMessageEnum.eWarning, True)
                                        Case "2"
                                            LogMessage(Split(arTmpMessage, MASTER_SEP_7, -1, CompareMethod.Text)(0), LogMessageEnum.eError, True)
                                    End Select
                                Next
                                ' Emptied after reading, so the next script command does not
                                ' replay the same messages.
                                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\Tools", "ApiLogMessage" & dInstance, "")
                            End If
                            ' Variable assignments are read from ApiSetVariable in the same record
                            ' format, with field 0 the name and field 1 the value.
                            toolsKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\Tools", True)
                            tmpMessages = toolsKey.GetValue("ApiSetVariable" & dInstance)
                            toolsKey.Close()
                            If tmpMessages IsNot Nothing Then
                                For Each arTmpMessage In Split(tmpMessages.ToString, MASTER_SEP_4, -1, CompareMethod.Text)
                                    If arTmpMessage = "" Then Continue For
                                    ' The name is wrapped in angle brackets before SetUserVar, so
                                    ' "Count" becomes "<Count>". Only assignments that SetUserVar
                                    ' reports as successful are logged.
                                    Dim rc = SetUserVar("<" & Split(arTmpMessage, MASTER_SEP_7, -1, CompareMethod.Text)(0) & ">", Split(arTmpMessage, MASTER_SEP_7, -1, CompareMethod.Text)(1))
                                    If rc Then
                                        LogMessage("Variable <" & Split(arTmpMessage, MASTER_SEP_7, -1, CompareMethod.Text)(0) & "> set to value: " & Split(arTmpMessage, MASTER_SEP_7, -1, CompareMethod.Text)(1), LogMessageEnum.eNormal, gAutoLog)
                                    End If
                                Next
                                ' Cleared after reading for the same reason as the log messages.
                                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\Tools", "ApiSetVariable" & dInstance, "")
                            End If
                    End Select
                Else
                    ' The command is not run, but nothing returns False here, so control reaches
                    ' the final Return True.
                    LogMessage(">>> ERROR: Unregistered plugin: " & Command, LogMessageEnum.eError, True)
                End If
            Else
                ' Internal commands are dispatched by upper-cased name. A listed case that
                ' completes falls through to Return True.
                Select Case Command.ToUpper
                    Case "ERRORACTION"
                        ' Only the value CONTINUE clears OnError; any other value sets it. The
                        ' command's own index is remembered as OnErrorCommandIndex before the rest
                        ' of the settings are applied.
                        If arData(1) = "CONTINUE" Then
                            gActiveWorkflow.OnError = False
                        Else
                            gActiveWorkflow.OnError = True
                        End If
                        gActiveWorkflow.OnErrorCommandIndex = CurrentCommand
                        DoOnErrorSetting(arData)
                    Case "ABORTWORKFLOWTREE"
                        DoAbortWorkflowTree()
                    Case "BACKUPCONFIG"
                        DoBackupConfig(arData)
                    Case "SELECTCASE"
                        DoSelectCase(arData, arOrgData)
                    Case "FORNEXT"
                        DoForNext(arData, arOrgData, False)
                    Case "FOREACH"
                        DoForEach(arData, arOrgData)
                    ' Both fork commands call the same routine with slots 1 and 2.
                    Case "FORKFILESCANNER"
                        DoForkWorkflow(arData(1), arData(2))
                    Case "FORKWORKFLOW"
                        DoForkWorkflow(arData(1), arData(2))
                    Case "IFTHENELSE"
                        DoIfThenElse(arData, arOrgData)
                    Case "ONCONDITION"
                        ' The result is stored in bLastCondition rather than being used here.
                        bLastCondition = DoOnCondition(arData, False)
                    Case "DOWHILE"
                        ' DoWhile receives only the original, unresolved arguments.
                        DoDoWhile(arOrgData)
                    Case "STOPDAEMON"
                        ' When slot 1 is "other", slot 2 names the instance to stop; otherwise
                        ' this daemon's own dInstance is used.
                        If arData(1) = "other" Then
                            DoStopDaemon(arData(2))
                        Else
                            DoStopDaemon(dInstance)
                        End If
                    Case "LOADCONFIG"
                        DoLoadConfig(arData(1))
                    Case "RESCHEDULE"
                        ' Only records the reschedule value and this command's index on the
                        ' workflow; this routine reschedules nothing itself.
                        With gActiveWorkflow
                            .Reschedule = arData(1)
                            .RescheduleID = CurrentCommand
                        End With
                    Case "RESTARTDAEMON"
                        ' Same instance choice as STOPDAEMON: "other" in slot 1 takes the instance
                        ' from slot 2.
                        If arData(1) = "other" Then
                            DoRestartDaemon(arData(2))
                        Else
                            DoRestartDaemon(dInstance)
                        End If
                    Case "COLLECTERRORS"
                        DoCollectErrors(arData)
                    Case "SETWORKFLOW"
                        DoSetWorkflow(arData, arOrgData)
                    Case "LOGCONTROL"
                        DoLogControl(arData)
                    Case "PROCESMONITOR"
                        RunProcesMonitor(arData)
                    Case "JOBTICKET"
                        RunJobTicket(arData, arOrgData)
                    Case "SECUREFILEUPLOAD"
                        DoSecureFileUpload(arData)
                    Case "SECUREFILEDOWNLOAD"
                        DoSecureFileDownload(arData)
                    Case "TRACKING"
                        ' From here down, each command first checks gInfo.DBO and returns False
                        ' without logging when it is False.
                        If gInfo.DBO = False Then Return False
                        RunTracking(arData)
                    Case "TRACKINGADDFLOW"
                        If gInfo.DBO = False Then Return False
                        RunTrackingAddFlow(arData)
                    Case "TRACKINGDELETEFLOW"
                        If gInfo.DBO = False Then Return False
                        RunTrackingDeleteFlow(arData)
                    Case "TRACKINGADDGROUP"
                        If gInfo.DBO = False Then Return False
                        RunTrackingAddGroup(arData)
                    Case "TRACKINGDELETEGROUP"
                        If gInfo.DBO = False Then Return False
                        RunTrackingDeleteGroup(arData)
                    Case "TRACKINGUPDATEJOB"
                        If gInfo.DBO = False Then Return False
                        RunTrackingUpdateLog(arData)
                    Case "TRACKINGUPDATESTEP"
                        If gInfo.DBO = False Then Return False
                        RunTrackingUpdateStep(arData)
                    Case "TRACKINGUPDATEFLOW"
                        If gInfo.DBO = False Then Return False
                        RunTrackingUpdateFlow(arData)
                    Case "OPENDATABASE"
                        If gInfo.DBO = False Then Return False
                        ' A valid preset name in slot 1 is resolved to its database definition.
                        ' Otherwise OpenDatabase receives Nothing together with the same
                        ' arguments.
                        If isValidDBpreset(arData(1)) Then
                            OpenDatabase(GetPresetDatabase(arData(1), False), arData, False)
                        Else
                            OpenDatabase(Nothing, arData, False)
                        End If
                    Case "VISUALEXPORTER"
                        If gInfo.DBO = False Then Return False
                        RunVisualExporter(arData)
                    Case "RSMOVEFIRST"
                        If gInfo.DBO = False Then Return False
                        rsMoveFirst(arData(1))
                    Case "RSMOVETO"
                        If gInfo.DBO = False Then Return False
                        rsMoveTo(arData(1), arData(2), arData(3))
                    Case "RSMOVENEXT"
                        If gInfo.DBO = False Then Return False
                        rsMoveNext(arData(1), False)
                    Case "RSGETTABLES"
                        If gInfo.DBO = False Then Return False
                        rsGetTables(arData(1), arData(2))
                    Case "RSGETTABLE"
                        If gInfo.DBO = False Then Return False
                        rsGetTable(arData(1), arData(2), arData(3))
                    Case "RSGETCOLUMNS"
                        If gInfo.DBO = False Then Return False
                        rsGetColumns(arData(1), arData(2), arData(3))
                    Case "QUERYDATABASE"
                        If gInfo.DBO = False Then Return False
                        QueryDatabase(arData, False)
                    Case "EXCEL2DB"
                        If gInfo.DBO = False Then Return False
                        RunExcel2DB(arData)
                    ' CSV2DB runs through the same routine as EXCEL2DB.
                    Case "CSV2DB"
                        If gInfo.DBO = False Then Return False
                        RunExcel2DB(arData)
                    Case "RSOUTPUT2DATABASE"
                        If gInfo.DBO = False Then Return False
                        Output2Database(arData)
                    Case "RSOUTPUT2FILE"
                        If gInfo.DBO = False Then Return False
                        rsOutput2File(arData)
                    Case "WRITEBLOB2FILE"
                        If gInfo.DBO = False Then Return False
                        RunWriteBlob2File(arData)
                    Case "RSOUTPUT2LOG"
                        If gInfo.DBO = False Then Return False
                        rsOutput2Log(arData)
                    Case "UPDATEWEBCONFIG"
                        If gInfo.DBO = False Then Return False
                        DoUpdateWebConfig(arData)
                    Case "RSFILELIST"
                        If gInfo.DBO = False Then Return False
                        rsFileList(arData(1), arData(2))
                    Case "RSREPORT"
                        If gInfo.DBO = False Then Return False
                        rsReport(arData(1), arData(2), arData(3), arData(4))
                    Case "CLOSEHANDLE"
                        If gInfo.DBO = False Then Return False
                        DoCloseHandle(arData, False)
                    Case "RSFUNCTION"
                        If gInfo.DBO = False Then Return False
                        rsFunction(arData)
                    Case "RSEXPORT2FILE"
                        If gInfo.DBO = False Then Return False
                        rsExport2File(arData)
                    Case "BEGINTRANSACTION"
                        If gInfo.DBO = False Then Return False
                        BeginTransaction(arData(1))
                    Case "COMMITTRANSACTION"
                        If gInfo.DBO = False Then Return False
                        CommitTransaction(arData(1))
                    Case "ROLLBACKTRANSACTION"
                        If gInfo.DBO = False Then Return False
                        RollbackTransaction(arData(1))
                    Case "ADINFO"
                        If gInfo.DBO = False Then Return False
                        RunADinfo(arData)
                    Case "READEVENTLOG"
                        If gInfo.DBO = False Then Return False
                        RunReadEventLog(arData)
                    Case "RUNSTOREDPROCEDURE"
                        If gInfo.DBO = False Then Return False
                        RunStoredProcedure(arData, arOrgData)
                    ' The three list variants share one routine, which receives the full argument
                    ' array.
                    Case "FTPLIST", "FTPSLIST", "SFTPLIST"
                        If gInfo.DBO = False Then Return False
                        RunFTPlist(arData)
                    Case "XMLIMPORT"
                        If gInfo.DBO = False Then Return False
                        RunXMLimport(arData)
                    Case "READRSS"
                        If gInfo.DBO = False Then Return False
                        DoReadRSS(arData)
                    Case "PDF_GETPDFSUMMARY"
                        If gInfo.DBO = False Then Return False
                        RunPDF_GetPDFsummary(arData)
                    ' Unknown internal names return False without logging.
                    Case Else
                        Return False
                End Select
                Return True
            End If
            ' Plugin commands that run to the end return True, and so does the unregistered case.
            Return True
        Catch ex As Exception
            LogMessage(">>> ERROR in RunCommands[3]: " & ex.Message, LogMessageEnum.eError, True)
            If lateBoundControl IsNot Nothing Then lateBoundControl.Dispose()
            Return False
        End Try
    End Function

#End Region

End Module
