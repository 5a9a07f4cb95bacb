' Writes the whole configuration to disk, and optionally to a remote server and a pairing
' database, in one long sequence driven by module-wide state: gConfiguration, gWorkflows,
' gDatabasePresets, gPools and controls on frmMain. When the main form is visible, it first runs
' the interactive gates (read-only mode, logged-on users, variable checks, workflow validation,
' empty scripts), saves the diagram, runs auto-backup and rewrites the tracking table. It then
' builds the main ini in a temp file and appends workflows through Save2Ini. It optionally
' encrypts the file and copies it over gInifile, then repeats the same temp-file pattern for the
' shared ini and the registry settings. Any exception is caught and the user may retry, which
' calls the method again; the Finally block removes the temp file and restores the cursor and
' progress bar.
Imports System.Text
Imports System.IO
Imports System.Management
Imports System.Xml
Imports ComponentFactory.Krypton.Toolkit
Imports System.ServiceProcess
Imports System.ServiceModel
Imports MindFusion.Diagramming
Imports MindFusion.Diagramming.Layout
Imports System.Configuration
Imports System.Configuration.ConfigurationSettings
Imports MindFusion.Diagramming.Export
Imports System.Security.Cryptography
Imports System.Threading
Imports IWshRuntimeLibrary
Imports System.Web
Imports Amazon.Core
Imports System.Text.RegularExpressions
Imports System.Math

Partial Module modManagerCommon
#Region "Configuration Management"
    ' ***************************************************************************************************************************
    ' Config Options
    '   bSharedOnly = save shared config only
    '   bSaveVariables = save variables automatically too
    '   bForceSharedSave = force to save shared configuration
    ' ***************************************************************************************************************************
    Friend Sub ConfigurationSave(bUpgrade As Boolean, Silent As Boolean, bSharedOnly As Boolean, Optional bSaveVariables As Boolean = True, Optional bForceSharedSave As Boolean = False)
        ' The busy cursor is set before the Try, so every exit path reaches the Finally block that
        ' calls MainCursorDefault, including the early Exit Sub returns below.
        MainCursorBusy()

        ' GetTempFileName creates an empty file and returns its path. The same temp file holds
        ' first the main ini and later the shared ini, each time overwritten. The Finally block
        ' deletes it whether the save succeeds, returns early or fails.
        Dim sFileCrypted As String = System.IO.Path.GetTempFileName
        Try
            Dim sConfig As String
            Dim sMainIniContents As StringBuilder

            ' Stays True for local work. For a non-localhost remote connection it is cleared, then
            ' set back only for the ADMIN user or an administrator account. It gates the
            ' tracking-table update, the shared ini with its registry writes, and the pool copies.
            Dim bSaveDatabases As Boolean = True
            ' Set only when the user agrees to push the main ini to member servers. The shared-ini
            ' section reads it, so the shared configuration goes to the pairing table only in that
            ' same case.
            Dim bSavedRemote As Boolean = False

            sConfig = ""
            sMainIniContents = New StringBuilder("")

            ' Read-only mode blocks the save before anything is touched; the Finally block still
            ' runs, so the temp file is removed and the cursor restored.
            If roMode Then
                MessageBox.Show("You are in read-only mode, save disabled!", "Save Configuration", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ' Only the ADMIN account is warned about remote users who are still logged on;
            ' answering No abandons the save with nothing written.
            If gActiveAccount IsNot Nothing Then
                If gActiveAccount.Username.ToUpper = "ADMIN" Then
                    If RemoteUsersConnected() Then
                        If MessageBox.Show("There are users logged-on to the server!" & vbCrLf & vbCrLf & "Are you sure you want to save the current configuration?", "Attention", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                            Exit Sub
                        End If
                    End If
                End If
            End If

            ' The interactive checks, diagram save, auto-backup and tracking update run only while
            ' the main form is visible. With a hidden form the method goes straight to the
            ' revision number and file writing.
            If frmMain.Visible Then
                ' Save variables
                If bSaveVariables Then
                    ' Local variables are checked before shared ones; if either check returns
                    ' False the save stops before any file is written.
                    If CheckSaveUserDefinedVariables(UserDefType.optLocal) = False Then Exit Sub
                    If CheckSaveUserDefinedVariables(UserDefType.optShared) = False Then Exit Sub
                End If

                ' Check workflows
                If bUpgrade = False AndAlso gConfiguration.Validation Then
                    ' Validation is skipped during an upgrade or when validation is switched off.
                    ' The progress message appears only in interactive saves, but
                    ' ValidateWorkflows always receives the Silent flag, and a False result
                    ' abandons the save before anything is written.
                    If Silent = False Then
                        frmMessage.lbMessage.Text = "Validating workflows....."
                        frmMessage.Show()
                        frmMessage.Refresh()
                    End If
                    If ValidateWorkflows(Silent, gWorkflows) = False Then
                        Exit Sub
                    End If
                End If

                ' Save diagram
                SaveDiagram()

                ' Save pool definitions
                SaveDiagramPools()

                ' Save workflow order
                SaveWorkflowOrder()

                ' The diagram, pools and workflow order have already been saved when this check
                ' runs. Answering No here therefore stops only the ini files and the later steps,
                ' not those three saves.
                If bUpgrade = False Then
                    ' Check for empty workflows
                    For Each wflow As clsWorkflow In gWorkflows
                        ' Only enabled and standby workflows are checked; disabled workflows and
                        ' group entries may keep an empty script without a prompt. The ID is
                        ' left-padded with zeros to three characters in the message, so ID 7 of a
                        ' workflow named Import shows as 007_Import.
                        If wflow.Enabled = enumEnabled.eEnabled Or wflow.Enabled = enumEnabled.eStandby Then
                            If EmptyWorkflowScript(wflow) Then
                                If MessageBox.Show("WARNING: Workflow [" & wflow.ID.PadLeft(3, "0"c) & "_" & wflow.Name & "] has an empty workflow-script!" & vbCrLf & vbCrLf & "Do you want to continue?", "Empty Workflow Script", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                                    Exit Sub
                                End If
                            End If
                        End If
                    Next
                End If

                ' Auto-backup is skipped for shared-only saves, for silent saves and when
                ' gAutoBackup is off. A non-localhost remote connection runs it on the server
                ' through the autobackup task, with the backup directory and generation count
                ' taken from the form; every other case runs DoAutoBackup locally.
                If Not bSharedOnly AndAlso gAutoBackup And Silent = False Then
                    ' Run Auto-Backup
                    If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                        If RemoteAlive() Then
                            frmMessage.lbMessage.Text = "Making Auto-backup....."
                            frmMessage.Show()
                            frmMessage.Refresh()

                            ' The remote task reports success as the string "1"; any other reply
                            ' only shows a warning, and the save continues.
                            If frmMain.server.Task(frmMain.serverSessionID, "autobackup", New String() {frmMain.txtBackupDirectory.Text, frmMain.cmbAutoBackup.Text, "0", "autobackup"}) <> "1" Then
                                MessageBox.Show("Error running AutoBackup on remote server [" & frmMain.lRemoteServer & "]!", "AutoBackup", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            End If
                        Else
                            ' Here and in every remote branch below, a failed RemoteAlive leads to
                            ' RemoteDie and the step that needed the server is skipped; the rest
                            ' of the save continues.
                            RemoteDie()
                        End If
                    Else
                        ' Run locally
                        DoAutoBackup(False, "")
                    End If
                End If

                ' Again...
                If Silent = False Then
                    ' The same message form serves as the progress dialog for every stage; its
                    ' label is rewritten and refreshed before each slow step so that the text
                    ' shows while the UI thread is busy.
                    frmMessage.lbMessage.Text = "Saving configuration....."
                    frmMessage.Show()
                    frmMessage.Refresh()
                    Threading.Thread.Sleep(500)
                End If

                ' Resave tracking DB
                If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                    ' For a remote session, bSaveDatabases stays False unless the account is ADMIN
                    ' or an administrator. That skips the tracking table and the pool copies, and
                    ' it also skips the shared ini and registry section unless bForceSharedSave is
                    ' set. The main ini is still written either way.
                    bSaveDatabases = False

                    If gActiveAccount IsNot Nothing Then
                        ' Check if user is administrator
                        If gActiveAccount.Username.ToUpper = "ADMIN" Or gActiveAccount.Administrator Then
                            bSaveDatabases = True
                        End If
                    End If
                End If

                If bSharedOnly = False Then
                    ' Update selected workflows for tracking
                    If bSaveDatabases AndAlso gConfiguration.Tracking Then
                        If Silent = False Then
                            frmMessage.lbMessage.Text = "Saving tracking configuration....."
                            frmMessage.Show()
                            frmMessage.Refresh()
                        End If

                        ' bDBopen becomes True in two cases: when the remote server is alive and
                        ' the account may describe the WEB preset, or locally when OpenWEBDatabase
                        ' succeeds. sDBdetail is filled only in the remote case and is checked
                        ' again before each remote query.
                        Dim bDBopen As Boolean = False
                        Dim sDBdetail As String = ""
                        If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                            If RemoteAlive() Then
                                ' The administrator test is repeated here and again per workflow,
                                ' because each remote query needs both a live server and an
                                ' administrator account.
                                If gActiveAccount.Administrator Or gActiveAccount.Username.ToUpper = "ADMIN" Then
                                    sDBdetail = GetDBinfo(GetPresetDatabase("WEB", True))
                                    bDBopen = True
                                End If
                            Else
                                RemoteDie()
                            End If
                        ElseIf OpenWEBDatabase(gDatabasePresets("WEB"), True, False) Then
                            bDBopen = True
                        End If

                        If bDBopen Then
                            For Each wflow As clsWorkflow In gWorkflows
                                ' A workflow takes part only when group, flow and step are all set
                                ' and the group is not the literal [Disabled]. Its old row for
                                ' this server, daemon and workflow is deleted first, so repeated
                                ' saves leave one row per workflow rather than duplicates.
                                If wflow.TrackingGroup <> "" And wflow.TrackingGroup <> "[Disabled]" And wflow.TrackingFlow <> "" And wflow.TrackingStep <> "" Then
                                    If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                                        If RemoteAlive() Then
                                            If gActiveAccount.Administrator Or gActiveAccount.Username.ToUpper = "ADMIN" Then
                                                If sDBdetail <> "" Then
                                                    ' The remote query writes the literal token
                                                    ' @COMPUTERNAME@ into colServer, where the local
                                                    ' branch writes My.Computer.Name. Single quotes in
                                                    ' names are doubled to keep the SQL literals intact,
                                                    ' so a flow named Night's run is sent as Night''s
                                                    ' run.
                                                    frmMain.server.QueryDatabase(frmMain.serverSessionID, sDBdetail, "DELETE FROM WEB_TRACKING_CONFIG WHERE [colServer]='@COMPUTERNAME@' AND [colDaemon]='" & dInstance & "' AND [colWorkflow]='" & wflow.Name.Replace("'", "''") & "'")
                                                    ' Check if tracking is valid
                                                    Dim sOrgText As DataSet = frmMain.server.QueryDatabase(frmMain.serverSessionID, sDBdetail, "SELECT colDescription FROM WEB_STEPS WHERE colFlow='" & wflow.TrackingFlow.Replace("'", "''") & "' AND colGroup='" & wflow.TrackingGroup.Replace("'", "''") & "' AND colStep='" & wflow.TrackingStep.Replace("'", "''") & "'")
                                                    ' The step must exist in WEB_STEPS, and its
                                                    ' description is copied into the new tracking row.
                                                    ' With no matching row, the workflow's tracking
                                                    ' group, flow and reporting flag are cleared in
                                                    ' memory. Because Save2Ini runs later in this
                                                    ' method, those cleared values are what ends up in
                                                    ' the ini.
                                                    If sOrgText.Tables(0).Rows.Count > 0 Then
                                                        frmMain.server.QueryDatabase(frmMain.serverSessionID, sDBdetail, "INSERT INTO WEB_TRACKING_CONFIG ([colServer],[colDaemon],[colWorkflow],[colGroup],[colFlow],[colStep],[colStepDescription]) VALUES ('@COMPUTERNAME@','" & dInstance & "','" & wflow.Name.Replace("'", "''") & "','" & wflow.TrackingGroup.Replace("'", "''") & "','" & wflow.TrackingFlow.Replace("'", "''") & "','" & wflow.TrackingStep.Replace("'", "''") & "','" & sOrgText.Tables(0).Rows(0).Item("colDescription").ToString.Replace("'", "''") & "')")
                                                    Else
                                                        wflow.TrackingGroup = ""
                                                        wflow.TrackingFlow = ""
                                                        wflow.TrackingReportingOnly = False
                                                    End If
                                                End If
                                            End If
                                        Else
                                            RemoteDie()
                                        End If
                                    Else
                                        ' The local branch runs the same delete, lookup and insert
                                        ' against the WEB connection in gDatabase, which
                                        ' OpenWEBDatabase opened above, and uses this machine's
                                        ' name for colServer.
                                        gDatabase("WEB").Query("DELETE FROM WEB_TRACKING_CONFIG WHERE [colServer]='" & My.Computer.Name & "' AND [colDaemon]='" & dInstance & "' AND [colWorkflow]='" & wflow.Name.Replace("'", "''") & "'")
                                        ' Check if tracking is valid
                                        If gDatabase("WEB").Query("SELECT colDescription FROM WEB_STEPS WHERE colFlow='" & wflow.TrackingFlow.Replace("'", "''") & "' AND colGroup='" & wflow.TrackingGroup.Replace("'", "''") & "' AND colStep='" & wflow.TrackingStep.Replace("'", "''") & "'") Then
                                            ' Locally, Query returns a success flag and the rows
                                            ' are read afterwards from ReadDataset. A lookup query
                                            ' that fails leaves the workflow's tracking settings
                                            ' unchanged, whereas an empty result clears them.
                                            If gDatabase("WEB").ReadDataset.Tables(0).Rows.Count > 0 Then
                                                gDatabase("WEB").Query("INSERT INTO WEB_TRACKING_CONFIG ([colServer],[colDaemon],[colWorkflow],[colGroup],[colFlow],[colStep],[colStepDescription]) VALUES ('" & My.Computer.Name & "','" & dInstance & "','" & wflow.Name.Replace("'", "''") & "','" & wflow.TrackingGroup.Replace("'", "''") & "','" & wflow.TrackingFlow.Replace("'", "''") & "','" & wflow.TrackingStep.Replace("'", "''") & "','" & gDatabase("WEB").ReadDataset.Tables(0).Rows(0).Item("colDescription").ToString.Replace("'", "''") & "')")
                                            Else
                                                wflow.TrackingGroup = ""
                                                wflow.TrackingFlow = ""
                                                wflow.TrackingReportingOnly = False
                                            End If
                                        End If
                                    End If
                                End If
                            Next
                            If gRemoteConnected = False And frmMain.lRemoteServer <> "localhost" Then
                                dbCloseHandle("WEB")
                            End If
                        End If
                    End If
                End If

                If Silent = False Then
                    frmMessage.lbMessage.Text = "Saving workflow configuration....."
                    frmMessage.Show()
                    frmMessage.Refresh()
                End If

                ' A shared-only save jumps past the revision bump and the main ini, straight to
                ' SkipNonShared. With a hidden form this GoTo is never reached, so a shared-only
                ' call bumps the revision but writes neither ini file.
                If bSharedOnly Then GoTo SkipNonShared

            End If
            Dim sSaveDBtext As String

            ' Save Version number
            If gDocument.isChanged() Then
                ' The revision grows by one only when the document reports a change, for example
                ' 41 becomes 42. Integer.Parse throws on a non-numeric revision box; that lands in
                ' the Catch, which offers a retry.
                frmMain.txtRevision.Text = (Integer.Parse(frmMain.txtRevision.Text) + 1).ToString
            End If
            ' The status strip shows the version as v followed by major, minor and revision joined
            ' by dots, for example v2.3.42.
            frmMain.tsMainScriptVersion.Text = "v" & frmMain.txtMajor.Text & "." & frmMain.txtMinor.Text & "." & frmMain.txtRevision.Text

            ' TEMPFILE
            If DirectoryExists(IO.Path.GetDirectoryName(gInifile)) = False Then
                ' CreateDirectory builds any missing part of the path to the main ini's folder, so
                ' the later copy onto gInifile has a target.
                Directory.CreateDirectory(IO.Path.GetDirectoryName(gInifile))
            End If

            ' The main ini is assembled in three stages: the header, [CONFIGURATION] and
            ' [DATABASES] are written with a StreamWriter, [GROUPS] is appended, and then the
            ' workflows are added through a StringBuilder.
            If bSharedOnly = False Then
                ' Save General config and browse
                Using objWriter As New System.IO.StreamWriter(sFileCrypted, False, System.Text.Encoding.Default) With {.NewLine = vbCrLf}
                    ' MAIN.INI or LOCAL.INI
                    objWriter.WriteLine(";")
                    ' The comment header records the product version, configuration version,
                    ' machine information, processor architecture and daemon instance. The CFGV2
                    ' line with its timestamp is written only when USE_OLD_SEPS is False.
                    objWriter.WriteLine("; " & gInfo.ProductName & " v" & Application.ProductVersion & " - Configuration v" & frmMain.txtMajor.Text & "." & frmMain.txtMinor.Text & "." & frmMain.txtRevision.Text)
                    objWriter.WriteLine("; " & gInfo.MachineInfo & " (" & Environment.GetEnvironmentVariable("PROCESSOR_ARCHITECTURE") & ") #" & dInstance)
                    If USE_OLD_SEPS = False Then
                        objWriter.WriteLine("; CFGV2 " & Now.ToString("dd-MMM-yyyy HH:mm:ss"))
                    End If
                    objWriter.WriteLine(";")
                    objWriter.WriteLine("; ATTENTION: do not change this file manually!")
                    objWriter.WriteLine(";")
                    ' Boolean settings are written as 1 or 0 throughout this section. Several keys
                    ' differ from their property names: AutoLogInternal is stored as
                    ' AutoLogInternalCommands, MonitorDaemon as MonitorThread and
                    ' AutomaticCrashRecovery as ACR.
                    objWriter.WriteLine("[CONFIGURATION]")
                    objWriter.WriteLine("Major=" & frmMain.txtMajor.Text)
                    objWriter.WriteLine("Minor=" & frmMain.txtMinor.Text)
                    objWriter.WriteLine("Revision=" & frmMain.txtRevision.Text)
                    objWriter.WriteLine("FileScanTitle=" & frmMain.txtDaemonDescription.Text)
                    If gConfiguration.BackgroundLogging Then
                        objWriter.WriteLine("BackgroundLogging=1")
                    Else
                        objWriter.WriteLine("BackgroundLogging=0")
                    End If
                    If gConfiguration.RestartConfirmation Then
                        objWriter.WriteLine("RestartConfirmation=1")
                    Else
                        objWriter.WriteLine("RestartConfirmation=0")
                    End If
                    objWriter.WriteLine("RestartConfirmationMessage=" & gConfiguration.RestartConfirmationMessage)
                    ' Only the five listed levels produce a DebugLoggingLevel line; any other enum
                    ' value leaves the key out of the file.
                    Select Case gConfiguration.DebugLoggingLevel
                        Case enumDebugLogging.None : objWriter.WriteLine("DebugLoggingLevel=None")
                        Case enumDebugLogging.All : objWriter.WriteLine("DebugLoggingLevel=All")
                        Case enumDebugLogging.System : objWriter.WriteLine("DebugLoggingLevel=System")
                        Case enumDebugLogging.Pairing : objWriter.WriteLine("DebugLoggingLevel=Pairing")
                        Case enumDebugLogging.Pooling : objWriter.WriteLine("DebugLoggingLevel=Pooling")
                    End Select
                    objWriter.WriteLine("BackgroundLoggingBuffer=" & gConfiguration.BackgroundLoggingBuffer)
                    If gConfiguration.EnableLogging Then
                        objWriter.WriteLine("EnableLogging=1")
                    Else
                        objWriter.WriteLine("EnableLogging=0")
                    End If
                    If gConfiguration.VerboseLogging Then
                        objWriter.WriteLine("VerboseLogging=1")
                    Else
                        objWriter.WriteLine("VerboseLogging=0")
                    End If
                    If gConfiguration.MonitorWarning Then
                        objWriter.WriteLine("MonitorWarning=1")
                    Else
                        objWriter.WriteLine("MonitorWarning=0")
                    End If
                    If gConfiguration.MonitorError Then
                        objWriter.WriteLine("MonitorError=1")
                    Else
                        objWriter.WriteLine("MonitorError=0")
                    End If
                    If gConfiguration.AutoLogInternal Then
                        objWriter.WriteLine("AutoLogInternalCommands=1")
                    Else
                        objWriter.WriteLine("AutoLogInternalCommands=0")
                    End If
                    If gConfiguration.MonitorDaemon Then
                        objWriter.WriteLine("MonitorThread=1")
                    Else
                        objWriter.WriteLine("MonitorThread=0")
                    End If
                    objWriter.WriteLine("MonitorThreadDelay=" & gConfiguration.MonitorDaemonDelay.ToString)
                    ' This flag comes straight from the checkbox on the main form, not from
                    ' gConfiguration.
                    If frmMain.chkProcesReadOnly.Checked Then
                        objWriter.WriteLine("ProcessReadOnlyFiles=1")
                    Else
                        objWriter.WriteLine("ProcessReadOnlyFiles=0")
                    End If
                    If gConfiguration.ShowUnstableMessages Then
                        objWriter.WriteLine("ShowUnstableMessages=1")
                    Else
                        objWriter.WriteLine("ShowUnstableMessages=0")
                    End If
                    If gConfiguration.AutoTracking Then
                        objWriter.WriteLine("AutoTracking=1")
                    Else
                        objWriter.WriteLine("AutoTracking=0")
                    End If
                    If gConfiguration.AutomaticCrashRecovery Then
                        objWriter.WriteLine("ACR=1")
                    Else
                        objWriter.WriteLine("ACR=0")
                    End If
                    ' Writes one ACRtrigger line per entry in gACRlist, with trigger and
                    ' description joined by MASTER_SEP_2; an empty list writes no lines.
                    For Each acr As clsACRlist In gACRlist
                        objWriter.WriteLine("ACRtrigger=" & acr.varTrigger & MASTER_SEP_2 & acr.varDescription)
                    Next
                    If gConfiguration.Log2Database Then
                        objWriter.WriteLine("Log2Database=1")
                    Else
                        objWriter.WriteLine("Log2Database=0")
                    End If
                    If gConfiguration.LogErrors Then
                        objWriter.WriteLine("LogErrors=1")
                    Else
                        objWriter.WriteLine("LogErrors=0")
                    End If
                    objWriter.WriteLine("LogTable=" & gConfiguration.LogTable)
                    If gConfiguration.LogQueries Then
                        objWriter.WriteLine("LogQueries=1")
                    Else
                        objWriter.WriteLine("LogQueries=0")
                    End If
                    objWriter.WriteLine("LogQueryTable=" & gConfiguration.LogQueryTable)

                    If gConfiguration.DisableAllLog Then
                        objWriter.WriteLine("DisableAllLog=1")
                    Else
                        objWriter.WriteLine("DisableAllLog=0")
                    End If

                    ' The key is FilterCase, but the value written is 1 when filters are not case
                    ' sensitive.
                    If gConfiguration.FiltersNotCaseSensitive Then
                        objWriter.WriteLine("FilterCase=1")
                    Else
                        objWriter.WriteLine("FilterCase=0")
                    End If

                    ' Variables
                    If gVariables IsNot Nothing Then
                        ' Each local variable becomes one UserDefinedVariable line of seven fields
                        ' separated by MASTER_SEP_2: name, value, group, read-only, description,
                        ' last update as dd-MM-yyyy HH:mm:ss, and hidden. CInt of a VB Boolean
                        ' gives -1 for True, so the read-only and hidden fields hold -1 or 0, not
                        ' 1 or 0.
                        For Each uvar As clsVariable In gVariables
                            objWriter.WriteLine("UserDefinedVariable=" & uvar.varName & MASTER_SEP_2 & uvar.varValue & MASTER_SEP_2 & uvar.varGroup & MASTER_SEP_2 & CInt(uvar.varReadOnly).ToString & MASTER_SEP_2 & uvar.varDescription & MASTER_SEP_2 & Format(uvar.varLastUpdate, "dd-MM-yyyy HH:mm:ss") & MASTER_SEP_2 & CInt(uvar.varHidden).ToString)
                        Next
                    End If
                    ' The blank line closes [CONFIGURATION] before [DATABASES] begins.
                    objWriter.WriteLine()

                    ' DATABASES
                    objWriter.WriteLine("[DATABASES]")
                    If gDatabasePresets IsNot Nothing Then
                        For Each database As clsDBpreset In gDatabasePresets
                            If (database.dbName = "LOGGING" Or database.dbName = "WEB" Or database.dbName <> "PAIRING") And database.isShared = False Then       ' Don't save shared databases here
                                ' A preset line joins its fields with MASTER_SEP_6 in a fixed
                                ' order: name, driver keyword, MDB, DSN, UID, PWD, DB, connection
                                ' timeout, query timeout, description and server. Three flags
                                ' follow as 1 or 0: logon identity, persist security info and
                                ' trusted connection. A driver outside the nine listed cases adds
                                ' neither a keyword nor a separator.
                                sSaveDBtext = "Database=" & database.dbName & MASTER_SEP_6
                                Select Case database.dbDriver
                                    Case DatabaseDriver.dbOdbc : sSaveDBtext &= "ODBC" & MASTER_SEP_6
                                    Case DatabaseDriver.dbOracleOLEDB : sSaveDBtext &= "ORACLE" & MASTER_SEP_6
                                    Case DatabaseDriver.dbOracle : sSaveDBtext &= "ORACLEODP" & MASTER_SEP_6
                                    Case DatabaseDriver.dbOLEDB : sSaveDBtext &= "OLEDB" & MASTER_SEP_6
                                    Case DatabaseDriver.dbOracleMS : sSaveDBtext &= "MSORACLE" & MASTER_SEP_6
                                    Case DatabaseDriver.dbSQLserver : sSaveDBtext &= "SQLSERVER" & MASTER_SEP_6
                                    Case DatabaseDriver.dbMYSQL : sSaveDBtext &= "MYSQL" & MASTER_SEP_6
                                    Case DatabaseDriver.dbText : sSaveDBtext &= "TEXT" & MASTER_SEP_6
                                    Case DatabaseDriver.dbXML : sSaveDBtext &= "XML" & MASTER_SEP_6
                                End Select
                                sSaveDBtext &= database.dbMDB & MASTER_SEP_6
                                sSaveDBtext &= database.dbDSN & MASTER_SEP_6 & database.dbUID & MASTER_SEP_6 & database.dbPWD & MASTER_SEP_6 & database.dbDB & MASTER_SEP_6
                                sSaveDBtext &= database.dbConnectionTimeout.ToString & MASTER_SEP_6 & database.dbQueryTimeout.ToString & MASTER_SEP_6 & database.dbDescription & MASTER_SEP_6 & database.dbServer
                                If database.dbUseLogonIdentity Then sSaveDBtext &= MASTER_SEP_6 & "1" Else sSaveDBtext &= MASTER_SEP_6 & "0"
                                If database.dbPersistSecurityInfo Then sSaveDBtext &= MASTER_SEP_6 & "1" Else sSaveDBtext &= MASTER_SEP_6 & "0"
                                If database.dbTrustedConnection Then sSaveDBtext &= MASTER_SEP_6 & "1" Else sSaveDBtext &= MASTER_SEP_6 & "0"

                                objWriter.WriteLine(sSaveDBtext)
                            End If
                        Next
                    End If
                End Using

            End If

            ' GROUP
            ' 20180705: First save all groups
            If bSharedOnly = False Then
                ' The writer reopens the temp file in append mode, so [GROUPS] follows the
                ' databases written above and the Using block closes the file before it is read
                ' back.
                Using objWriter As New System.IO.StreamWriter(sFileCrypted, True, System.Text.Encoding.Default) With {.NewLine = vbCrLf}
                    objWriter.WriteLine("")
                    objWriter.WriteLine("[GROUPS]")
                End Using

                If gWorkflows IsNot Nothing Then
                    ' The maximum is the workflow count plus one, so the momentary add-two on the
                    ' last workflow reaches the maximum without passing it. With 10 workflows, the
                    ' last step goes 9 to 11 and back to 10, for a net gain of one per saved
                    ' workflow.
                    frmMessage.pbMain.Maximum = gWorkflows.Count + 1
                    frmMessage.pbMain.Value = 0
                    frmMessage.pbMain.Visible = True
                    frmMessage.pbMain.Refresh()

                    ' Read ini
                    sMainIniContents = New StringBuilder(GetDecrypted(sFileCrypted))

                    ' Save groups first.
                    For Each Workflow As clsWorkflow In gWorkflows
                        ' Everything written so far is read back into sMainIniContents, and
                        ' Save2Ini appends each workflow to that builder rather than to the file.
                        ' Group entries go first, skipping one named Shared, so every group
                        ' precedes the ordinary workflows in the file.
                        If Workflow.isShared = False And Workflow.Enabled = enumEnabled.eGroup Then
                            If Workflow.Name <> "Shared" Then
                                Save2Ini(sMainIniContents, Workflow)
                                frmMessage.pbMain.Value += 2
                                frmMessage.pbMain.Value -= 1
                                frmMessage.pbMain.Refresh()
                            End If
                        End If
                    Next

                    ' Save workflows.
                    For Each Workflow As clsWorkflow In gWorkflows
                        ' The second pass takes every non-shared workflow that is not a group
                        ' entry, in gWorkflows order; shared workflows are written later into the
                        ' shared ini.
                        If Workflow.isShared = False And Workflow.Enabled <> enumEnabled.eGroup Then
                            Save2Ini(sMainIniContents, Workflow)
                            frmMessage.pbMain.Value += 2
                            frmMessage.pbMain.Value -= 1
                            frmMessage.pbMain.Refresh()
                        End If
                    Next
                End If

                ' Save ini
                File.WriteAllText(sFileCrypted, sMainIniContents.ToString, System.Text.Encoding.Default)

                ' Save to pairing database
                Dim bPairingDB As Boolean = True
                ' By this point the builder has been written back over the temp file. Pairing is
                ' offered only in interactive saves on a paired MASTER. When an account is logged
                ' in, only ADMIN or an administrator may push; with no account, bPairingDB stays
                ' True.
                If Silent = False Then
                    If gConfiguration.Pairing And gConfiguration.PairingType = "MASTER" And CheckIfPaired("") Then

                        If gActiveAccount IsNot Nothing Then
                            ' Check if user is administrator
                            bPairingDB = False
                            If gActiveAccount.Username.ToUpper = "ADMIN" Or gActiveAccount.Administrator Then
                                bPairingDB = True
                            End If
                        End If

                        If bPairingDB Then
                            ' Yes pushes the main ini to the pairing table and sets bSavedRemote,
                            ' which later makes the shared ini follow the same route.
                            If MessageBox.Show("Do you want to save the configuration to the Member servers?", "Update Member Servers", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                                bSavedRemote = True

                                If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                                    If RemoteAlive() Then
                                        ' The remote branch asks the server for the PAIRING
                                        ' preset's connection details; an empty answer skips all
                                        ' pairing queries for this save.
                                        Dim sRemoteDatabasePairing As String = GetDBinfo(GetPresetDatabase("PAIRING", True))
                                        If sRemoteDatabasePairing <> "" Then
                                            ' First delete for myself the other pairing daemon records 
                                            For ID As Integer = 1 To frmMain.serverNumDaemons
                                                ' PairedDaemons holds one character per daemon, at
                                                ' position ID-1 for daemon ID, and a 0 there selects
                                                ' the daemon; with 1011, only daemon 2 qualifies.
                                                ' For a selected daemon, the master rows of pools
                                                ' whose daemon list contains its ID text are
                                                ' removed, along with its own master row. Substring
                                                ' throws when the string is shorter than the daemon
                                                ' count.
                                                If gConfiguration.PairedDaemons.Substring(ID - 1, 1) = 0 Then
                                                    ' Check if any pool is attached to this
                                                    For Each sPool As clsPool In gPools
                                                        If (":" & sPool.varDaemons).Contains(ID.ToString) Then
                                                            frmMain.server.QueryDatabase(frmMain.serverSessionID, sRemoteDatabasePairing, "DELETE FROM " & gConfiguration.PairedPartnerTable & " WHERE [strServer] LIKE '::MASTER::%' AND [strInstance]='" & sPool.varName.Replace("'", "''") & "'")
                                                        End If
                                                    Next
                                                    frmMain.server.QueryDatabase(frmMain.serverSessionID, sRemoteDatabasePairing, "DELETE FROM " & gConfiguration.PairedPartnerTable & " WHERE [strServer] LIKE '::MASTER::%' AND [strInstance]='" & ID.ToString & "'")
                                                End If
                                            Next
                                            ' Delete main server
                                            ' Delete from master to avoid further incidents
                                            frmMain.server.QueryDatabase(frmMain.serverSessionID, sRemoteDatabasePairing, "DELETE FROM " & gConfiguration.PairedPartnerTable & " WHERE [strServer] LIKE '::MASTER::%' AND [strInstance]='" & dInstance & "'")
                                            ' The master row is keyed by ::MASTER:: plus the
                                            ' remote server name and this daemon instance. It
                                            ' carries the zipped main ini with intRestart set to
                                            ' 0, and the earlier delete on the same instance keeps
                                            ' a single row.
                                            frmMain.server.QueryDatabase(frmMain.serverSessionID, sRemoteDatabasePairing, "INSERT INTO " & gConfiguration.PairedPartnerTable & " ([strServer],[strInstance],[strConfig],[intRestart]) VALUES ('::MASTER::" & frmMain.lRemoteServer & "','" & dInstance & "','" & Zip(sMainIniContents.ToString, True) & "',0)")
                                        End If
                                    Else
                                        RemoteDie()
                                    End If

                                Else
                                    ' The local route opens a fresh clsDatabase from the PAIRING
                                    ' preset, runs the same deletions, and writes this machine's
                                    ' name after ::MASTER::. A failed delete of this instance's
                                    ' row skips the insert; each failure shows a warning, and the
                                    ' connection is closed afterwards.
                                    Dim sqlDB As New clsDatabase
                                    If isValidDBpreset("PAIRING") Then
                                        If PresetOpenDatabase(gDatabasePresets("PAIRING"), sqlDB) Then
                                            ' First delete for myself the other pairing daemon records 
                                            For ID As Integer = 1 To gInfo.NumDaemons
                                                If gConfiguration.PairedDaemons.Substring(ID - 1, 1) = 0 Then
                                                    ' Check if any pool is attached to this
                                                    For Each sPool As clsPool In gPools
                                                        If (":" & sPool.varDaemons).Contains(ID.ToString) Then
                                                            sqlDB.Query("DELETE FROM " & gConfiguration.PairedPartnerTable & " WHERE [strServer] LIKE '::MASTER::%' AND [strInstance]='" & sPool.varName.Replace("'", "''") & "'")
                                                        End If
                                                    Next
                                                    sqlDB.Query("DELETE FROM " & gConfiguration.PairedPartnerTable & " WHERE [strServer] LIKE '::MASTER::%' AND [strInstance]='" & ID.ToString & "'")
                                                End If
                                            Next
                                            ' Delete main server
                                            ' Delete from master to avoid further incidents
                                            If sqlDB.Query("DELETE FROM " & gConfiguration.PairedPartnerTable & " WHERE [strServer] LIKE '::MASTER::%' AND [strInstance]='" & dInstance & "'") Then
                                                If sqlDB.Query("INSERT INTO " & gConfiguration.PairedPartnerTable & " ([strServer],[strInstance],[strConfig],[intRestart]) VALUES ('::MASTER::" & System.Environment.MachineName & "','" & dInstance & "','" & Zip(sMainIniContents.ToString, True) & "',0)") = False Then
                                                    MessageBox.Show("Error saving configuration to pairing database!" & vbCrLf & vbCrLf & sqlDB.ErrorMessage, "Pairing", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                                End If
                                            Else
                                                MessageBox.Show("Error saving configuration to pairing database!" & vbCrLf & vbCrLf & sqlDB.ErrorMessage, "Pairing", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                            End If
                                            sqlDB.Close()
                                        Else
                                            MessageBox.Show("Error saving configuration to pairing database!" & vbCrLf & vbCrLf & "Could not open pairing database!", "Pairing", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                        End If
                                    Else
                                        ' A missing PAIRING preset or a connection that will not
                                        ' open is reported, and the save goes on with the file
                                        ' writes.
                                        MessageBox.Show("Error saving configuration to pairing database!" & vbCrLf & vbCrLf & "Pairing database not configured!", "Pairing", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    End If
                                    sqlDB = Nothing
                                End If
                            End If
                        End If
                    End If
                End If

                ' A remote session sends the ini text to the server through the saveconfiguration
                ' task, under gInifile's file name, before the local temp file is encrypted.
                If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                    If RemoteAlive() Then
                        If frmMain.server.Task(frmMain.serverSessionID, "saveconfiguration", New String() {IO.Path.GetFileName(gInifile), sMainIniContents.ToString}) <> "1" Then
                            MessageBox.Show("Error saving configuration to remote server!", "Remote Control", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If
                    Else
                        RemoteDie()
                    End If

                    ' Encrypt file
                    EncryptFile(sFileCrypted)
                Else
                    ' Outside a remote session, the temp file is encrypted only when the
                    ' access-control option is checked on the main menu.
                    If frmMain.mnuOptionsAccessControl.Checked Then EncryptFile(sFileCrypted)
                End If

                ' The temp file, encrypted or not, overwrites gInifile; the same temp path is
                ' reused for the shared ini below.
                _FileCopy(sFileCrypted, gInifile, True)

                'ENDOFTEMPFILE
            End If
' Shared-only saves arrive here directly from the GoTo; all other saves arrive after the main ini
' has been copied into place.
SkipNonShared:
            ' Shared configuration
            Dim sIniShared As String

            ' The shared ini is written only from a visible form, and only when databases may be
            ' saved or the caller forces it. Locally it lives in the Config folder under the
            ' startup directory; in a remote session the folder name comes from GetConfigRemote.
            If frmMain.Visible And (bSaveDatabases Or bForceSharedSave) Then
                sIniShared = gInfo.StartupDir & "\Config\" & gInfo.SharedIni
                If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                    sIniShared = gInfo.StartupDir & "\" & GetConfigRemote(False) & "\" & gInfo.SharedIni
                End If

                ' Append is False, so the temp file is emptied and reused for the shared ini.
                ' Unlike in the main ini, the CFGV2 line is always written here, using the default
                ' Now.ToString format.
                Using objWriter As New System.IO.StreamWriter(sFileCrypted, False, System.Text.Encoding.Default) With {.NewLine = vbCrLf}
                    objWriter.WriteLine(";")
                    objWriter.WriteLine("; " & gInfo.ProductName & " v" & Application.ProductVersion & " - Shared Configuration v" & frmMain.txtMajor.Text & "." & frmMain.txtMinor.Text & "." & frmMain.txtRevision.Text)
                    objWriter.WriteLine("; " & gInfo.MachineInfo & " (" & Environment.GetEnvironmentVariable("PROCESSOR_ARCHITECTURE") & ")")
                    objWriter.WriteLine("; CFGV2 " & Now.ToString)
                    objWriter.WriteLine(";" & vbCrLf)
                    objWriter.WriteLine("; ATTENTION: do not change this file manually!")
                    objWriter.WriteLine(";")
                    objWriter.WriteLine("[CONFIGURATION]")
                    If gConfiguration.AutoStartServices Then
                        objWriter.WriteLine("AutoStartServices=1")
                    Else
                        objWriter.WriteLine("AutoStartServices=0")
                    End If
                    objWriter.WriteLine("LogDirectory=" & gConfiguration.LogDirectory)
                    ' HideUnregisteredPlugins, AutoBackup and ShowCommandIdentifiers come from
                    ' form checkboxes, and the backup directory and generation count from form
                    ' controls. The other keys come from gConfiguration or gConfigManager.
                    If frmMain.chkHideUnregistered.Checked Then
                        objWriter.WriteLine("HideUnregisteredPlugins=1")
                    Else
                        objWriter.WriteLine("HideUnregisteredPlugins=0")
                    End If
                    If frmMain.chkAutoBackup.Checked Then
                        objWriter.WriteLine("AutoBackup=1")
                    Else
                        objWriter.WriteLine("AutoBackup=0")
                    End If
                    If gConfiguration.LogPoolActivity Then
                        objWriter.WriteLine("LogPoolActivity=1")
                    Else
                        objWriter.WriteLine("LogPoolActivity=0")
                    End If
                    If gConfiguration.ShowDaemonTabStatus Then
                        objWriter.WriteLine("ShowDaemonTabStatus=1")
                    Else
                        objWriter.WriteLine("ShowDaemonTabStatus=0")
                    End If
                    If gConfiguration.ShowTriggerTabStatus Then
                        objWriter.WriteLine("IncludeTriggerStatus=1")
                    Else
                        objWriter.WriteLine("IncludeTriggerStatus=0")
                    End If
                    If gConfiguration.AutosizeWorkflowColumn Then
                        objWriter.WriteLine("AutosizeWorkflowColumn=1")
                    Else
                        objWriter.WriteLine("AutosizeWorkflowColumn=0")
                    End If
                    objWriter.WriteLine("BackupDirectory=" & frmMain.txtBackupDirectory.Text)
                    objWriter.WriteLine("BackupGenerations=" & frmMain.cmbAutoBackup.Text)
                    objWriter.WriteLine("Gridlines=" & gConfiguration.GridLines)
                    If gConfiguration.PluginLateBinding Then
                        objWriter.WriteLine("PluginLateBinding=1")
                    Else
                        objWriter.WriteLine("PluginLateBinding=0")
                    End If
                    objWriter.WriteLine("DefaultMonitorView=" & gConfiguration.DefaultMonitorView)
                    objWriter.WriteLine("MainFont=" & gConfiguration.MainFont)
                    objWriter.WriteLine("GroupState=" & gConfiguration.GroupState)
                    If gConfigManager.WorkflowRowSameColor Then
                        objWriter.WriteLine("WorkflowRowSameColor=1")
                    Else
                        objWriter.WriteLine("WorkflowRowSameColor=0")
                    End If
                    ' ColorTranslator.ToHtml writes an unnamed color with RGB 255,0,0 as #FF0000,
                    ' while a named web or system color is written by its name.
                    objWriter.WriteLine("WorkflowColorEnabled=" & ColorTranslator.ToHtml(gConfigManager.WorkflowColorEnabled))
                    objWriter.WriteLine("WorkflowColorEnabledText=" & ColorTranslator.ToHtml(gConfigManager.WorkflowColorEnabledText))
                    objWriter.WriteLine("WorkflowColorDisabled=" & ColorTranslator.ToHtml(gConfigManager.WorkflowColorDisabled))
                    objWriter.WriteLine("WorkflowColorDisabledText=" & ColorTranslator.ToHtml(gConfigManager.WorkflowColorDisabledText))
                    objWriter.WriteLine("WorkflowColorStandby=" & ColorTranslator.ToHtml(gConfigManager.WorkflowColorStandby))
                    objWriter.WriteLine("WorkflowColorStandbyText=" & ColorTranslator.ToHtml(gConfigManager.WorkflowColorStandbyText))
                    objWriter.WriteLine("DefaultColorGroup=" & ColorTranslator.ToHtml(gConfigManager.defaultColorGroup))
                    objWriter.WriteLine("DefaultColorGroupText=" & ColorTranslator.ToHtml(gConfigManager.defaultColorGroupText))
                    objWriter.WriteLine("DefaultColorSubgroup=" & ColorTranslator.ToHtml(gConfigManager.defaultColorSubgroup))
                    objWriter.WriteLine("DefaultColorSubgroupText=" & ColorTranslator.ToHtml(gConfigManager.defaultColorSubgroupText))
                    objWriter.WriteLine("DefaultColorSeparator=" & ColorTranslator.ToHtml(gConfigManager.defaultColorSeparator))
                    objWriter.WriteLine("DefaultColorSeparatorText=" & ColorTranslator.ToHtml(gConfigManager.defaultColorSeparatorText))
                    If gConfiguration.Tracking Then
                        objWriter.WriteLine("Tracking=1")
                    Else
                        objWriter.WriteLine("Tracking=0")
                    End If
                    If gConfiguration.Validation Then
                        objWriter.WriteLine("Validation=1")
                    Else
                        objWriter.WriteLine("Validation=0")
                    End If
                    objWriter.WriteLine("ValidationIgnoreList=" & gConfiguration.ValidationIgnoreList)
                    If frmMain.chkShowIdent.Checked Then
                        objWriter.WriteLine("ShowCommandIdentifiers=1")
                    Else
                        objWriter.WriteLine("ShowCommandIdentifiers=0")
                    End If
                    objWriter.WriteLine("SyslogDaemonPort=" & gConfiguration.SyslogDaemonPort)
                    objWriter.WriteLine("MailServer1Name=" & gConfiguration.MailServer1Name)
                    objWriter.WriteLine("MailServer1Port=" & gConfiguration.MailServer1Port)
                    objWriter.WriteLine("MailServer1Username=" & gConfiguration.MailServer1Username)
                    ' Of the mail settings, only the password is passed through psEncrypt before
                    ' writing; the others are written as held in gConfiguration.
                    objWriter.WriteLine("MailServer1Password=" & psEncrypt(gConfiguration.MailServer1Password, "CONFIG_KEY_PLACEHOLDER"))
                    objWriter.WriteLine("MailServer1Timeout=" & gConfiguration.MailServer1Timeout)
                    objWriter.WriteLine("MailServer1SSL=" & gConfiguration.MailServer1SSL)

                    ' Credentials
                    Dim temp As String
                    ' Each credential line has eight MASTER_SEP_2 fields: UNC path, drive letter,
                    ' user name, password, description, daemons, a remote-control flag and an
                    ' enabled flag, both flags as 1 or 0.
                    For Each xCredential As clsCredential In gCredentials
                        temp = "1"
                        If xCredential.colEnabled = False Then temp = "0"
                        If xCredential.colRemoteControl Then
                            objWriter.WriteLine("Credential=" & xCredential.colUNCpath & MASTER_SEP_2 & xCredential.colDriveLetter & MASTER_SEP_2 & xCredential.colUsername & MASTER_SEP_2 & xCredential.colPassword & MASTER_SEP_2 & xCredential.colDescription & MASTER_SEP_2 & xCredential.colDaemons & MASTER_SEP_2 & "1" & MASTER_SEP_2 & temp)
                        Else
                            objWriter.WriteLine("Credential=" & xCredential.colUNCpath & MASTER_SEP_2 & xCredential.colDriveLetter & MASTER_SEP_2 & xCredential.colUsername & MASTER_SEP_2 & xCredential.colPassword & MASTER_SEP_2 & xCredential.colDescription & MASTER_SEP_2 & xCredential.colDaemons & MASTER_SEP_2 & "0" & MASTER_SEP_2 & temp)
                        End If
                    Next

                    ' VariableGroups
                    For Each vargroup As clsGroups In gVarGroups
                        ' The DEFAULT group is never written; every other variable group is stored
                        ' as name and description.
                        If vargroup.varName <> "DEFAULT" Then objWriter.WriteLine("VariableGroup=" & vargroup.varName & MASTER_SEP_2 & vargroup.varDescription)
                    Next

                    ' Shared variables
                    If gVariablesShared IsNot Nothing Then
                        ' Shared variables use the same seven-field layout as local ones, so their
                        ' read-only and hidden fields are again -1 or 0.
                        For Each uvar As clsVariable In gVariablesShared
                            objWriter.WriteLine("UserDefinedVariable=" & uvar.varName & MASTER_SEP_2 & uvar.varValue & MASTER_SEP_2 & uvar.varGroup & MASTER_SEP_2 & CInt(uvar.varReadOnly).ToString & MASTER_SEP_2 & uvar.varDescription & MASTER_SEP_2 & Format(uvar.varLastUpdate, "dd-MM-yyyy HH:mm:ss") & MASTER_SEP_2 & CInt(uvar.varHidden).ToString)
                        Next
                    End If

                    objWriter.WriteLine()

                    ' DATABASES
                    objWriter.WriteLine("[DATABASES]")
                    If gDatabasePresets IsNot Nothing Then
                        For Each database As clsDBpreset In gDatabasePresets
                            ' Only shared presets are written here, and the LOGGING, WEB, PAIRING
                            ' and _JOBTICKET_ presets never are, even when marked shared. The line
                            ' layout matches the main ini's [DATABASES] entries.
                            If database.dbName <> "LOGGING" And database.dbName <> "WEB" And database.dbName <> "PAIRING" And database.dbName <> "_JOBTICKET_" And database.isShared Then       ' Save shared databases only
                                sSaveDBtext = "Database=" & database.dbName & MASTER_SEP_6
                                Select Case database.dbDriver
                                    Case DatabaseDriver.dbOdbc : sSaveDBtext &= "ODBC" & MASTER_SEP_6
                                    Case DatabaseDriver.dbOracleOLEDB : sSaveDBtext &= "ORACLE" & MASTER_SEP_6
                                    Case DatabaseDriver.dbOracle : sSaveDBtext &= "ORACLEODP" & MASTER_SEP_6
                                    Case DatabaseDriver.dbOLEDB : sSaveDBtext &= "OLEDB" & MASTER_SEP_6
                                    Case DatabaseDriver.dbOracleMS : sSaveDBtext &= "MSORACLE" & MASTER_SEP_6
                                    Case DatabaseDriver.dbSQLserver : sSaveDBtext &= "SQLSERVER" & MASTER_SEP_6
                                    Case DatabaseDriver.dbMYSQL : sSaveDBtext &= "MYSQL" & MASTER_SEP_6
                                    Case DatabaseDriver.dbText : sSaveDBtext &= "TEXT" & MASTER_SEP_6
                                    Case DatabaseDriver.dbXML : sSaveDBtext &= "XML" & MASTER_SEP_6
                                End Select
                                sSaveDBtext &= database.dbMDB & MASTER_SEP_6
                                sSaveDBtext &= database.dbDSN & MASTER_SEP_6 & database.dbUID & MASTER_SEP_6 & database.dbPWD & MASTER_SEP_6 & database.dbDB & MASTER_SEP_6
                                sSaveDBtext &= database.dbConnectionTimeout.ToString & MASTER_SEP_6 & database.dbQueryTimeout.ToString & MASTER_SEP_6 & database.dbDescription & MASTER_SEP_6 & database.dbServer
                                If database.dbUseLogonIdentity Then sSaveDBtext &= MASTER_SEP_6 & "1" Else sSaveDBtext &= MASTER_SEP_6 & "0"
                                If database.dbPersistSecurityInfo Then sSaveDBtext &= MASTER_SEP_6 & "1" Else sSaveDBtext &= MASTER_SEP_6 & "0"
                                If database.dbTrustedConnection Then sSaveDBtext &= MASTER_SEP_6 & "1" Else sSaveDBtext &= MASTER_SEP_6 & "0"

                                objWriter.WriteLine(sSaveDBtext)
                            End If
                        Next
                    End If

                    objWriter.WriteLine()


                    ' POOLS
                    objWriter.WriteLine("[POOLS]")
                    For Each objPool As clsPool In gPools
                        ' Only initialized pools are stored, so the initialized field of every
                        ' written line is 1. The fields, joined by MASTER_SEP_6, are name,
                        ' daemons, clean flag, root position, daemon positions, daemon labels,
                        ' initialized and autostart.
                        If objPool.varInitialized Then
                            Dim bInitialized As String = "0"
                            If objPool.varInitialized Then bInitialized = "1"
                            Dim bAutostart As String = "0"
                            If objPool.varAutoStart Then bAutostart = "1"
                            If objPool.varClean Then
                                objWriter.WriteLine("Pool=" & objPool.varName & MASTER_SEP_6 & objPool.varDaemons & MASTER_SEP_6 & "1" & MASTER_SEP_6 & objPool.varRootPosition & MASTER_SEP_6 & objPool.varDaemonPositions & MASTER_SEP_6 & objPool.varDaemonLabels & MASTER_SEP_6 & bInitialized & MASTER_SEP_6 & bAutostart)
                            Else
                                objWriter.WriteLine("Pool=" & objPool.varName & MASTER_SEP_6 & objPool.varDaemons & MASTER_SEP_6 & "0" & MASTER_SEP_6 & objPool.varRootPosition & MASTER_SEP_6 & objPool.varDaemonPositions & MASTER_SEP_6 & objPool.varDaemonLabels & MASTER_SEP_6 & bInitialized & MASTER_SEP_6 & bAutostart)
                            End If
                        End If
                    Next
                End Using

                ' Read ini
                sMainIniContents = New StringBuilder(GetDecrypted(sFileCrypted))

                ' Save shared workflows to shared.ini
                If gWorkflows IsNot Nothing Then
                    ' Save workflows.
                    For Each Workflow As clsWorkflow In gWorkflows
                        ' Shared workflows that are not group entries are appended to the shared
                        ' text through the same Save2Ini builder; group entries are never written
                        ' to the shared ini.
                        If Workflow.isShared = True And Workflow.Enabled <> enumEnabled.eGroup Then
                            Save2Ini(sMainIniContents, Workflow)
                            frmMessage.pbMain.Value += 2
                            frmMessage.pbMain.Value -= 1
                            frmMessage.pbMain.Refresh()
                        End If
                    Next
                End If

                ' Save ini
                File.WriteAllText(sFileCrypted, sMainIniContents.ToString, System.Text.Encoding.Default)

                ' Save to pairing database
                If gConfiguration.Pairing And gConfiguration.PairingType = "MASTER" And CheckIfPaired("") Then
                    ' The shared ini reaches the pairing table only when the user already agreed
                    ' to update member servers during the main save. It is stored under instance
                    ' 0, apart from the per-daemon rows written earlier.
                    If bSavedRemote Then
                        If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                            If RemoteAlive() Then
                                Dim sRemoteDatabasePairing As String = GetDBinfo(GetPresetDatabase("PAIRING", True))
                                If sRemoteDatabasePairing <> "" Then
                                    frmMain.server.QueryDatabase(frmMain.serverSessionID, sRemoteDatabasePairing, "DELETE FROM " & gConfiguration.PairedPartnerTable & " WHERE [strServer] LIKE '::MASTER::%' AND [strInstance]='0'")

                                    frmMain.server.QueryDatabase(frmMain.serverSessionID, sRemoteDatabasePairing, "INSERT INTO " & gConfiguration.PairedPartnerTable & " ([strServer],[strInstance],[strConfig],[intRestart]) VALUES ('::MASTER::" & frmMain.lRemoteServer & "','0','" & Zip(sMainIniContents.ToString, True) & "',0)")

                                    ' Answering Yes sets intRestart to 1 on every row whose server
                                    ' does not start with ::MASTER::.
                                    If MessageBox.Show("Do you want to restart the Member servers (daemons)?", "Restart Member Servers", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                                        ' Restart
                                        frmMain.server.QueryDatabase(frmMain.serverSessionID, sRemoteDatabasePairing, "UPDATE " & gConfiguration.PairedPartnerTable & " SET [intRestart]=1 WHERE [strServer] NOT LIKE '::MASTER::%'")
                                    End If
                                End If
                            Else
                                RemoteDie()
                            End If
                        Else
                            Dim sqlDB As New clsDatabase
                            If isValidDBpreset("PAIRING") Then
                                If PresetOpenDatabase(gDatabasePresets("PAIRING"), sqlDB) Then
                                    ' Locally, a failed delete skips the insert and the restart
                                    ' prompt, and a failed insert skips the prompt; both failures
                                    ' show the database's error message.
                                    If sqlDB.Query("DELETE FROM " & gConfiguration.PairedPartnerTable & " WHERE [strServer] LIKE '::MASTER::%' AND [strInstance]='0'") = False Then
                                        MessageBox.Show("Error saving configuration to pairing database!" & vbCrLf & vbCrLf & sqlDB.ErrorMessage, "Pairing", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    Else
                                        If sqlDB.Query("INSERT INTO " & gConfiguration.PairedPartnerTable & " ([strServer],[strInstance],[strConfig],[intRestart]) VALUES ('::MASTER::" & System.Environment.MachineName & "','0','" & Zip(sMainIniContents.ToString, True) & "',0)") = False Then
                                            MessageBox.Show("Error saving configuration to pairing database!" & vbCrLf & vbCrLf & sqlDB.ErrorMessage, "Pairing", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                        Else
                                            If MessageBox.Show("Do you want to restart the Member servers (daemons)?", "Restart Member Servers", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                                                ' Restart
                                                sqlDB.Query("UPDATE " & gConfiguration.PairedPartnerTable & " SET [intRestart]=1 WHERE [strServer] NOT LIKE '::MASTER::%'")
                                            End If
                                        End If
                                    End If
                                    sqlDB.Close()
                                Else
                                    MessageBox.Show("Error saving configuration to pairing database!" & vbCrLf & vbCrLf & "Could not open pairing database!", "Pairing", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                End If
                            Else
                                MessageBox.Show("Error saving configuration to pairing database!" & vbCrLf & vbCrLf & "Pairing database not configured!", "Pairing", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            End If
                            sqlDB = Nothing
                        End If
                    End If
                End If

                ' The temp file is encrypted under the same rule as the main ini and then copied
                ' to sIniShared.
                If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                    ' Encrypt file
                    EncryptFile(sFileCrypted)
                Else
                    If frmMain.mnuOptionsAccessControl.Checked Then EncryptFile(sFileCrypted)
                End If

                _FileCopy(sFileCrypted, sIniShared, True)
                If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                    ' The shared text is sent to the server only when the shared part has changed
                    ' or the user is ADMIN. Afterwards the local copy at sIniShared is encrypted
                    ' in place in a remote session, or locally when access control is checked.
                    If gDocument.isSharedChanged Or gActiveAccount.Username.ToUpper = "ADMIN" Then
                        If RemoteAlive() Then
                            If frmMain.server.Task(frmMain.serverSessionID, "saveconfiguration", New String() {"shared", sMainIniContents.ToString}) <> "1" Then
                                MessageBox.Show("Error saving shared configuration to remote server!", "Remote Control", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            End If
                        Else
                            RemoteDie()
                        End If

                    End If

                    ' Encrypt file
                    EncryptFile(sIniShared)
                Else
                    If frmMain.mnuOptionsAccessControl.Checked Then EncryptFile(sIniShared)
                End If

                ' Pairing and remote-control settings go under HKEY_LOCAL_MACHINE, below the
                ' company and short product name: through the registrysave task in a remote
                ' session, or through My.Computer.Registry locally. The file-transfer password is
                ' passed through Zip before it is stored.
                If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                    If RemoteAlive() Then
                        If gConfiguration.Pairing Then
                            frmMain.server.Task(frmMain.serverSessionID, "registrysave", New String() {"HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pairing", "PairingEnabled", "1"})
                        Else
                            frmMain.server.Task(frmMain.serverSessionID, "registrysave", New String() {"HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pairing", "PairingEnabled", "0"})
                        End If
                        ' The pairing database value is whatever GetDBinfo returns for the PAIRING
                        ' preset, the same connection description used for the remote pairing
                        ' queries above.
                        frmMain.server.Task(frmMain.serverSessionID, "registrysave", New String() {"HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pairing", "PairingDatabaseServer", GetDBinfo(gDatabasePresets("PAIRING"))})
                        frmMain.server.Task(frmMain.serverSessionID, "registrysave", New String() {"HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", "Port", gConfiguration.RemoteControlPort})
                        frmMain.server.Task(frmMain.serverSessionID, "registrysave", New String() {"HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", "ValidationServerOption", gConfiguration.ValidationOption})
                        frmMain.server.Task(frmMain.serverSessionID, "registrysave", New String() {"HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", "RemoteLoginServerName", gConfiguration.RemoteLoginServerName})
                        frmMain.server.Task(frmMain.serverSessionID, "registrysave", New String() {"HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", "RemoteLoginServerPort", gConfiguration.RemoteLoginServerPort})
                        frmMain.server.Task(frmMain.serverSessionID, "registrysave", New String() {"HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", "FileTransferPassword", Zip(gConfiguration.RemoteControlFileTransferPassword, True)})
                    Else
                        RemoteDie()
                    End If

                Else
                    ' Save pairing info to registry
                    If gConfiguration.Pairing Then
                        ' The local branch writes the same registry values as the remote calls and
                        ' also writes the log directory to $_logdir.info in the Windows directory.
                        ' SetValue under HKEY_LOCAL_MACHINE throws without write rights there,
                        ' which ends in the Catch and its retry prompt.
                        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pairing", "PairingEnabled", "1")
                    Else
                        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pairing", "PairingEnabled", "0")
                    End If
                    ' Save pairing database info to registry
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pairing", "PairingDatabaseServer", GetDBinfo(gDatabasePresets("PAIRING")))

                    ' Save log directory path
                    File.WriteAllText(Environment.GetEnvironmentVariable("WINDIR") & "\$_logdir.info", gConfiguration.LogDirectory)

                    ' RemoteControl
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", "Port", gConfiguration.RemoteControlPort)
                    ' Save Workflow Validation
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", "ValidationServerOption", gConfiguration.ValidationOption)
                    ' Save RemoteLoginServerName
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", "RemoteLoginServerName", gConfiguration.RemoteLoginServerName)
                    ' Save RemoteLoginServerPort
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", "RemoteLoginServerPort", gConfiguration.RemoteLoginServerPort)
                    ' Save FileTransferPassword
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", "FileTransferPassword", Zip(gConfiguration.RemoteControlFileTransferPassword, True))

                End If
            End If

            ' Copy pool configurations
            If frmMain.Visible And (bSaveDatabases And Not bSharedOnly) Then
                ' Pool copies are made only for a visible, non-shared-only save where databases
                ' may be saved and a pool is active.
                If gActivePool IsNot Nothing Then
                    ' The greedy pattern keeps only the text between the last d and .ini, ignoring
                    ' case, so C:\App\Config\cfgd3.ini gives 3. A name that does not match is
                    ' returned unchanged.
                    Dim activeDaemon As String = System.Text.RegularExpressions.Regex.Replace(gInifile, "(?i:.+d(.*)\.ini$)", "$1")
                    Dim sPath As String = System.Text.RegularExpressions.Regex.Replace(gInifile, "(?i:(.+)\\[^\\]+\.ini$)", "$1")
                    ' varDaemons is a colon-separated list, so :1:3 splits into an empty entry, 1
                    ' and 3. With active daemon 3, the only copy written is ConfigIni followed by
                    ' 1 and .ini.pool, overwriting any earlier copy of that name.
                    Dim pickDaemons() As String = gActivePool.varDaemons.Split(":"c)
                    Dim xDaem As Integer = 0
                    While xDaem < pickDaemons.Length
                        Dim pickDaemon = pickDaemons(xDaem)
                        If pickDaemon <> "" And pickDaemon <> activeDaemon Then
                            ' The source is gInifile as just written, so every other daemon in the
                            ' pool receives the same file, encrypted or not.
                            _FileCopy(gInifile, sPath & "\" & gInfo.ConfigIni & pickDaemon & ".ini.pool", True)
                        End If
                        xDaem += 1
                    End While
                End If
            End If

            ' Done
            If Silent = False Then
                MessageHide(True)
            End If
            ' Focus returns to the main view only when the form is shown; hidden-form saves leave
            ' focus alone.
            If frmMain.Visible Then
                CType(frmMain.myView, Control).Focus()
            End If

            ' This line is reached only after every step above has finished without an exception.
            ' The Catch path and the early Exit Sub returns both skip it, leaving the document's
            ' state untouched.
            gDocument.Reset()

            Exit Sub
        Catch ex As Exception
            ' The error path hides the message form and resets the bar before asking, so the
            ' prompt is not hidden behind the progress dialog.
            frmMessage.Hide()
            frmMessage.pbMain.Visible = False
            frmMessage.pbMain.Value = 0
            frmMessage.pbMain.Refresh()
            Dim result As System.Windows.Forms.DialogResult = MessageBox.Show("There was an error saving the configuration!" & vbCrLf & vbCrLf & ex.Message & vbCrLf & vbCrLf & "Try again?" & vbCrLf & If(ex.InnerException IsNot Nothing, ex.InnerException.Message, ""), "Save Configuration", MessageBoxButtons.YesNo)
            If (result = System.Windows.Forms.DialogResult.Yes) Then
                ' Yes runs the whole save again with the same flags, except that bForceSharedSave
                ' is passed as False. The nested call runs inside this Catch, so this call's
                ' Finally, and its temp-file deletion, run only after the retry returns.
                ConfigurationSave(bUpgrade, Silent, bSharedOnly, bSaveVariables, False)
            Else
                ' No closes the message form and shows the bare exception message once more as an
                ' error.
                MessageHide(True)
                MessageBox.Show(ex.Message, "ConfigurationSave", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Exit Sub
        Finally
            ' Removes this call's temp file on every path, including the early returns and a
            ' retry; a nested retry creates and deletes its own temp file.
            If FileExists(sFileCrypted) Then File.Delete(sFileCrypted)

            ' The bar is reset even after a successful save, so the next use of the message form
            ' starts from zero.
            frmMessage.pbMain.Visible = False
            frmMessage.pbMain.Value = 0
            frmMessage.pbMain.Refresh()
            MainCursorDefault()
        End Try

    End Sub

#End Region

End Module
