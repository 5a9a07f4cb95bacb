' Reloads the daemon's configuration into module-level state and republishes it to the settings
' tables. The shared ini is decided first: it may be encrypted depending on a registry flag, and
' for a pairing member it is refreshed from the master's database copy. LoadPooling and
' ConfigurationLoad then read the shared ini and this instance's own ini. With bRunNow False, the
' collections are reset first, and afterwards the workflows are reordered, logging is opened and
' the workflow pairing hashes are computed. Each stage sets iStep, so any exception is logged with
' the stage it came from.
Imports System.Reflection

Imports System.Security.Cryptography
Imports System.Text
Imports System.IO
Imports System.Runtime.CompilerServices
Imports System.Net.Mail

Partial Module modCommonDaemons

    ''' <summary>
    ''' bRunNow True skips the collection reset, the pairing fetch of the shared ini and every stage
    ''' after the ini loads, so only the configuration files are re-read into the existing
    ''' collections.
    ''' </summary>
    Private Sub Reload(Optional bRunNow As Boolean = False)
        ' Stage counter used only in the error message of the outer Catch, so a failure can be
        ' traced to a stage.
        Dim iStep As Int32 = 1
        Try
            '' Initialize
            If Not bRunNow Then
                gDatabasePresets = New Collection
                gPresetList = New Collection
                gWorkflows = New Collection
                gVariables = New Collection
                gVariablesShared = New Collection
                gCredentials = New Collection
                gACRlist = New Collection
                gVarGroups = New Collection
                ' A DEFAULT variable group is always present after a full reload, before any ini
                ' adds its own groups.
                Dim group As New clsGroups
                group.varName = "DEFAULT"
                group.varDescription = "Default Variable Group"
                gVarGroups.Add(group)
                gConfiguration.MajorVersion = "0"
                gConfiguration.MinorVersion = "0"
                gConfiguration.RevisionVersion = "0"
                gPools = New Collection
            End If

            iStep = 2
            gConfiguration.FiltersNotCaseSensitive = True
            Dim bEncryption As Boolean = False
            ' Stays Nothing when the key or value is missing; a missing key makes oKey Nothing,
            ' and the resulting exception ends in the empty Catch below.
            Dim sAccessControl As Object = Nothing
            Try
                Using oKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Manager", True)
                    sAccessControl = oKey.GetValue("AccessControl")
                End Using
            Catch ex As Exception
            End Try

            If Not sAccessControl Is Nothing Then
                ' The registry value is stored encrypted with the machine ID as key, so it only
                ' decrypts on the same machine.
                sAccessControl = DecryptString128Bit(sAccessControl.ToString, GetMachineID)
            Else
                sAccessControl = ""
            End If
            ' Encryption is on for any decrypted value other than "AccessControlDisabled" or
            ' empty, so a missing registry value leaves the files plain.
            If sAccessControl.ToString <> "AccessControlDisabled" And sAccessControl.ToString <> "" Then
                bEncryption = True
            End If

            If bEncryption Then
                ' Encrypts the shared ini only if it is still plain, so repeated reloads do not
                ' encrypt it twice.
                If Not isEncrypted(gInfo.StartupDir & "\Config\" & gInfo.SharedIni) Then
                    EncryptFile(gInfo.StartupDir & "\Config\" & gInfo.SharedIni)
                End If
            End If


            iStep = 3
            If Not bRunNow Then
                ' Pairing settings must come from the registry before the ini is read, because the
                ' member check below depends on them.
                LoadPairingFromRegistry(True)
                If gConfiguration.Pairing = True And gConfiguration.PairingType = "MEMBER" Then
                    If P_OpenDatabase(True) Then
                        Try
                        ' Instance '0' holds the master's shared configuration; exactly one row
                        ' must match, otherwise the local file is kept.
                        If gDatabase.Item("PAIRING").Query("SELECT [strConfig] FROM " & gConfiguration.PairedPartnerTable & " WHERE strServer LIKE '::MASTER::%' AND strInstance='0'") AndAlso gDatabase.Item("PAIRING").ReadDataset().Tables.Item(0).Rows.Count = 1 Then
                            ' The stored config is compressed, so it is unzipped and compared with
                            ' the decrypted local text; the file is rewritten only when the hash
                            ' codes differ.
                            Dim sCT As String = UnZip(gDatabase.Item("PAIRING").ReadDataset().Tables.Item(0).Rows.Item(0).Item(0).ToString, True)
                            Dim sCF As String = GetDecrypted(gInfo.StartupDir & "\Config\" & gInfo.SharedIni)
                            If sCT.GetHashCode <> sCF.GetHashCode Then
                                File.WriteAllText(gInfo.StartupDir & "\Config\" & gInfo.SharedIni, sCT, Encoding.Default)
                                If bEncryption Then
                                    ' The rewrite stores plain text, so the file is encrypted
                                    ' again when encryption is on.
                                    EncryptFile(gInfo.StartupDir & "\Config\" & gInfo.SharedIni)
                                End If
                            End If
                        End If
                        Finally
                        ' The pairing connection is closed even if the query or the file write
                        ' throws; the outer Catch then logs the exception.
                        gDatabase.Item("PAIRING").Close()
                        End Try
                    End If
                End If
            End If

            iStep = 4
            ' Pool definitions come from the shared ini before ConfigurationLoad, which later
            ' stages need when they walk gPools.
            LoadPooling(gInfo.StartupDir & "\Config\" & gInfo.SharedIni)

            iStep = 5
            ' Loads the shared part of the configuration under instance "0"; the instance-specific
            ' ini is loaded in stage 7 and can override it.
            ConfigurationLoad(gInfo.StartupDir & "\Config\" & gInfo.SharedIni, True, "0", Nothing, Nothing)

            iStep = 6
            If gConfiguration.Pairing = True And gConfiguration.PairingType = "MEMBER" And CheckIfPaired() Then
                If P_OpenDatabase(True) Then
                    ' The master stores instance configs under the pool name when this daemon
                    ' belongs to an active pool, otherwise under the instance name.
                    Dim sNAME As String = dInstance
                    If Not gActivePool Is Nothing Then sNAME = gActivePool.varName
                    Try
                    If gDatabase.Item("PAIRING").Query("SELECT [strConfig] FROM " & gConfiguration.PairedPartnerTable & " WHERE strServer LIKE '::MASTER::%' AND strInstance='" & sNAME.Replace("'", "''") & "'") AndAlso gDatabase.Item("PAIRING").ReadDataset().Tables.Item(0).Rows.Count = 1 Then
                        Dim sCT As String = UnZip(gDatabase.Item("PAIRING").ReadDataset().Tables.Item(0).Rows.Item(0).Item(0).ToString, True)
                        Dim sIniFile As String = ""

                        If gConfiguration.DaemonPooling = True Then
                            ' gPool, a module field, is the loop variable, so afterwards it keeps
                            ' the last pool enumerated; step 7 then sets it to this instance's
                            ' pool, which step 14 reads to prefix the workflow hashes.
                            For Each gPool In gPools
                                ' A pool's ini is named after the first daemon in its
                                ' colon-separated list: for varDaemons "2:5:7" and dInstance "5",
                                ' the file is ConfigIni & "2.ini".
                                If gPool.varInitialized Then
                                    For Each xx In gPool.varDaemons.Split(":"c)
                                        If xx = dInstance Then
                                            sIniFile = gInfo.StartupDir & "\Config\" & gInfo.ConfigIni & gPool.varDaemons.Split(":"c)(0) & ".ini"
                                        End If
                                    Next
                                End If
                            Next
                        Else
                            ' Without pooling, the instance's own ini path held in gInifile is the
                            ' target.
                            sIniFile = gInifile
                        End If

                        ' If no initialized pool lists this instance, sIniFile stays empty and
                        ' GetDecrypted is given an empty path.
                        Dim sCF As String = GetDecrypted(sIniFile)
                        If sCT.GetHashCode <> sCF.GetHashCode Then
                            File.WriteAllText(sIniFile, sCT, Encoding.Default)
                            If bEncryption Then
                                EncryptFile(sIniFile)
                            End If
                        End If
                    End If
                    Finally
                    gDatabase.Item("PAIRING").Close()
                    End Try
                End If
            End If

            iStep = 7
            If gConfiguration.DaemonPooling = True Then
                Dim oOwnPool As clsPool = Nothing
                For Each gPool In gPools
                    If gPool.varInitialized Then
                        ' Every initialized pool that lists this instance has its ini loaded, and
                        ' oOwnPool ends as the last such pool.
                        For Each xx In gPool.varDaemons.Split(":"c)
                            If xx = dInstance Then
                                oOwnPool = gPool
                                If bEncryption Then
                                    If Not isEncrypted(gInfo.StartupDir & "\Config\" & gInfo.ConfigIni & gPool.varDaemons.Split(":"c)(0) & ".ini") Then
                                        EncryptFile(gInfo.StartupDir & "\Config\" & gInfo.ConfigIni & gPool.varDaemons.Split(":"c)(0) & ".ini")
                                    End If
                                End If
                                ' Loaded after the shared ini with this instance's name, so the
                                ' pool ini's values override the shared ones.
                                ConfigurationLoad(gInfo.StartupDir & "\Config\" & gInfo.ConfigIni & gPool.varDaemons.Split(":"c)(0) & ".ini", False, dInstance, Nothing, Nothing)
                            End If
                        Next
                    End If
                Next
                ' Restores gPool from the loop variable to this instance's pool, or Nothing when
                ' no pool lists it; stage 14 relies on this value.
                gPool = oOwnPool
            Else
                If bEncryption Then
                    If Not isEncrypted(gInifile) Then
                        EncryptFile(gInifile)
                    End If
                End If
                ' Without pooling, the instance reads its own ini, encrypted first if required.
                ConfigurationLoad(gInifile, False, dInstance, Nothing, Nothing)
            End If

            iStep = 8
            If Not bRunNow Then
                '' Loop through all Workflows and put the shared workflows to the bottom of the pile
                Dim iMoved As Int32 = 0
Restart:
                For i As Int32 = 1 To gWorkflows.Count
                    ' Only the first item is examined each pass: a shared workflow at the front is
                    ' moved to the end and the loop restarts. For [S1, S2, N1] two passes give
                    ' [N1, S1, S2]. The iMoved cap stops endless rotation when every workflow is
                    ' shared.
                    If Not gWorkflows.Item(i).isShared OrElse iMoved >= gWorkflows.Count Then Exit For
                    Dim W As clsWorkflow = gWorkflows.Item(i)
                    gWorkflows.Remove(i)
                    gWorkflows.Add(W, W.Index)
                    iMoved += 1
                    GoTo Restart
                Next

                ' The Windows service entry for this instance takes the configured title as its
                ' description.
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Services\" & gInfo.ServiceName & dInstance, "Description", gConfiguration.Title)

                '' Filter CommandLineParameters in RunParameters
                gConfiguration.LogDirectory = CommandInterpreter(gConfiguration.LogDirectory)
                ' The log settings may contain command-line placeholders, which CommandInterpreter
                ' resolves before they are stored in the settings tables.
                gConfiguration.LogTable = CommandInterpreter(gConfiguration.LogTable)
                gConfiguration.LogQueryTable = CommandInterpreter(gConfiguration.LogQueryTable)

            End If

            iStep = 9

            iStep = 10
            If Not bRunNow Then
                '' try to open logging database
                Dim bLoggingEnableBackup As Boolean = gConfiguration.Log2Database
                ' Database logging stays off until OpenLogDatabase succeeds, so no log write
                ' targets an unopened database; the requested value is kept in
                ' bLoggingEnableBackup.
                gConfiguration.Log2Database = False

                iStep = 11
                Dim sLogDBconfig As String = ""
                If gInfo.DBO AndAlso isValidDBpreset("LOGGING") Then
                    ' Builds a MASTER_SEP_5-delimited record of the LOGGING preset in a fixed
                    ' field order, with booleans written as "1" or "0" and no separator after the
                    ' last field. Readers of DBlogConfig depend on this order.
                    sLogDBconfig = gDatabasePresets.Item("LOGGING").dbConnectionTimeout.ToString & MASTER_SEP_5 &
                                   gDatabasePresets.Item("LOGGING").dbDB & MASTER_SEP_5 &
                                   gDatabasePresets.Item("LOGGING").dbDriver.ToString & MASTER_SEP_5 &
                                   gDatabasePresets.Item("LOGGING").dbDSN & MASTER_SEP_5 &
                                   gDatabasePresets.Item("LOGGING").dbMDB & MASTER_SEP_5 &
                                   gDatabasePresets.Item("LOGGING").dbName & MASTER_SEP_5
                    If gDatabasePresets.Item("LOGGING").dbPersistSecurityInfo Then
                        sLogDBconfig = sLogDBconfig & "1" & MASTER_SEP_5
                    Else
                        sLogDBconfig = sLogDBconfig & "0" & MASTER_SEP_5
                    End If
                    sLogDBconfig = sLogDBconfig &
                                    gDatabasePresets.Item("LOGGING").dbPWD & MASTER_SEP_5 &
                                    gDatabasePresets.Item("LOGGING").dbQueryTimeout.ToString & MASTER_SEP_5 &
                                    gDatabasePresets.Item("LOGGING").dbServer & MASTER_SEP_5
                    If gDatabasePresets.Item("LOGGING").dbTrustedConnection Then
                        sLogDBconfig = sLogDBconfig & "1" & MASTER_SEP_5
                    Else
                        sLogDBconfig = sLogDBconfig & "0" & MASTER_SEP_5
                    End If
                    sLogDBconfig = sLogDBconfig &
                                    gDatabasePresets.Item("LOGGING").dbType & MASTER_SEP_5 &
                                    gDatabasePresets.Item("LOGGING").dbUID & MASTER_SEP_5
                    If gDatabasePresets.Item("LOGGING").dbUseLogonIdentity Then
                        sLogDBconfig = sLogDBconfig & "1"
                    Else
                        sLogDBconfig = sLogDBconfig & "0"
                    End If
                End If
                iStep = 12

                '' Store configuration in database
                gSettings.Rows(0).Item("Instance") = dInstance
                gSettings.Rows(0).Item("BackgroundLogging") = gConfiguration.BackgroundLogging
                gSettings.Rows(0).Item("LogDirectory") = gConfiguration.LogDirectory
                gSettings.Rows(0).Item("ACR") = gConfiguration.AutomaticCrashRecovery
                gSettings.Rows(0).Item("ACRlist") = lACRlist
                gSettings.Rows(0).Item("LogAll") = Not gConfiguration.DisableAllLog

                gSettingsRuntime.Rows(0)("AutoLog") = gAutoLog
                gSettingsRuntime.Rows(0)("EnableLogging") = gConfiguration.EnableLogging
                gSettingsRuntime.Rows(0)("CollectErrors") = gSaveErrors
                ' This still writes False from the temporary reset; the real value is written
                ' again after OpenLogDatabase.
                gSettingsRuntime.Rows(0)("Log2Database") = gConfiguration.Log2Database
                gSettingsRuntime.Rows(0)("LogTable") = gConfiguration.LogTable
                gSettingsDB.Rows(0).Item("MonitorWarning") = gConfiguration.MonitorWarning
                gSettingsDB.Rows(0).Item("MonitorError") = gConfiguration.MonitorError
                gSettingsDB.Rows(0).Item("Title") = gConfiguration.Title
                gSettingsDB.Rows(0).Item("LogErrors") = gConfiguration.LogErrors
                gSettingsDB.Rows(0).Item("DBlogConfig") = sLogDBconfig

                iStep = 13
                ' An empty log table name falls back to "LOGGING" before the database is opened.
                If gConfiguration.LogTable = "" Then gConfiguration.LogTable = "LOGGING"

                If gInfo.DBO AndAlso (bLoggingEnableBackup Or gConfiguration.MonitorWarning Or gConfiguration.MonitorError) Then
                    If bLoggingEnableBackup Then
                        ' Database logging is switched on only when it was requested and
                        ' OpenLogDatabase succeeds. For monitoring alone, the database is opened
                        ' but logging stays off.
                        gConfiguration.Log2Database = OpenLogDatabase()
                    Else
                        OpenLogDatabase()
                    End If
                End If

                gSettingsRuntime.Rows(0)("Log2Database") = gConfiguration.Log2Database
                gSettingsRuntime.Rows(0)("LogTable") = gConfiguration.LogTable

                iStep = 14
                For Each oWorkflow As clsWorkflow In gWorkflows
                    If Not gPool Is Nothing Then
                        ' The hash key is the pool or instance name plus the upper-cased workflow
                        ' name, with apostrophes replaced: instance "3" and workflow "Scan's" give
                        ' "3_SCAN_S".
                        oWorkflow.PairingHashString = (gPool.varName & "_" & oWorkflow.Name.ToUpper).Replace("'", "_")
                    Else
                        oWorkflow.PairingHashString = (dInstance & "_" & oWorkflow.Name.ToUpper).Replace("'", "_")
                    End If
                    oWorkflow.PairingHash = GenerateHashFromString(oWorkflow.PairingHashString)
                    ' Every workflow is reset to ParentScanner "-2" on each full reload.
                    oWorkflow.ParentScanner = "-2"
                    If Not oWorkflow.Triggers Is Nothing Then
                        For Each oTR As TriggerType In oWorkflow.Triggers
                            If oTR.Trigger = "Hotfolder" Then
                                ' Only the first Hotfolder trigger of each workflow is disabled;
                                ' later ones keep their state.
                                oTR.Enabled = 0
                                Exit For
                            End If
                        Next
                    End If
                Next

                iStep = 15
                ' The preset table is cleared and rebuilt from gDatabasePresets, so removed
                ' presets do not linger between reloads.
                gSettingsPresetDatabases.Rows.Clear()
                For Each oPR As clsDBpreset In gDatabasePresets
                    Dim rRow As DataRow = gSettingsPresetDatabases.NewRow
                    rRow("dbName") = oPR.dbName
                    rRow("dbDescription") = oPR.dbDescription
                    rRow("dbDriver") = oPR.dbDriver.ToString
                    rRow("dbConnectionTimeout") = oPR.dbConnectionTimeout
                    rRow("dbQueryTimeout") = oPR.dbQueryTimeout
                    rRow("dbServer") = oPR.dbServer
                    rRow("dbDSN") = oPR.dbDSN
                    rRow("dbUID") = oPR.dbUID
                    rRow("dbPWD") = oPR.dbPWD
                    rRow("dbDB") = oPR.dbDB
                    rRow("dbMDB") = oPR.dbMDB
                    rRow("dbUseLogonIdentity") = oPR.dbUseLogonIdentity
                    rRow("dbPersistSecurityInfo") = oPR.dbPersistSecurityInfo
                    gSettingsPresetDatabases.Rows.Add(rRow)
                Next

            End If
        Catch ex As Exception
            ' Exceptions are logged with the stage number, not rethrown; stages after the failing
            ' one do not run, and state set so far stays as it is.
            LogEvent("ERROR_Reload[" & iStep.ToString & "]: " & ex.Message, EventLogEntryType.Error)
        End Try
    End Sub


End Module
