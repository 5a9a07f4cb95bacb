' Reload rebuilds the application's configuration and workspace state. In order, it asks about
' unsaved changes, may download the shared and instance ini files from a remote server, and clears
' the global collections and UI panes. It then loads pooling and configuration from the shared and
' instance ini files, reads remote-control settings and adds any missing default database presets.
' Finally it calls the loaders for forms, variable groups, workflows, variables, triggers and
' credentials. The helpers work around the gDatabase collection keyed by handle: HandleUsed tests
' for a key, dbCloseHandle closes and removes it, and OpenDatabaseC replaces it before reopening.
' gStartup is False while Reload runs and set True only when it finishes without an exception.
Imports GemBox.Spreadsheet
Imports MindFusion.Diagramming
Imports System.Data.OleDb
Imports System.IO
Imports System.ServiceProcess
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports System.Xml
Imports TalleTro.clsWorkflow

Partial Module modManagerCommon

    ''' <summary>
    ''' Returns True when at least one non-empty status entry has a first field, split on
    ''' MASTER_SEP_7, that does not start with "ADMIN" in any letter case. The status comes from the
    ''' server's "getlogonstatus" task when connected to a non-localhost remote; otherwise it comes
    ''' from two local registry values joined by "]#[". Example:
    ''' "admin1&lt;sep&gt;a]#[bob&lt;sep&gt;b" splits into two entries, and "bob" returns True. Any
    ''' exception gives False.
    ''' </summary>
    Private Function RemoteUsersConnected() As Boolean
        Try
            Dim sInstance As String = ""
            If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                If RemoteAlive() Then
                    sInstance = frmMain.server.Task(frmMain.serverSessionID, "getlogonstatus", Nothing)
                Else
                    ' When the remote is not alive, sInstance stays empty, so the function falls
                    ' through to False.
                    RemoteDie()
                End If
            Else
                Dim test As Object = Nothing
                Try
                    ' The key is opened for reading; any failure to open or read is swallowed and
                    ' test stays as it was.
                    test = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort, False).GetValue("RemoteStatusInfoLocal")
                Catch ex As Exception
                End Try
                If test IsNot Nothing Then
                    ' The separator keeps the local entries apart from the RemoteStatusInfo
                    ' entries after the Split below.
                    sInstance = test.ToString & "]#["
                End If
                Try
                    test = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort, False).GetValue("RemoteStatusInfo")
                Catch ex As Exception
                End Try
                If test IsNot Nothing Then
                    sInstance = sInstance & test.ToString
                End If
            End If

            ' Empty items are skipped, which covers the trailing "]#[" left when only the local
            ' value was found.
            If sInstance <> "" Then
                Dim items() As String
                items = Split(sInstance, "]#[", -1, CompareMethod.Text)
                For Each item As String In items
                    If item <> "" Then
                        If Not Split(item, MASTER_SEP_7, -1, CompareMethod.Text)(0).ToUpper.StartsWith("ADMIN") Then
                            Return True
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Checks whether a handle exists by reading its item: a missing key, or an item that is not a
    ''' clsDatabase, throws. The exception is caught and turned into False.
    ''' </summary>
    Private Function HandleUsed(strHandle As String) As Boolean
        Try
            Dim s As String = CType(gDatabase(strHandle), clsDatabase).strHandle
            HandleUsed = True
        Catch ex As Exception
            HandleUsed = False
        End Try
    End Function

    ''' <summary>
    ''' Removing the key lets OpenDatabaseC add a new clsDatabase under the same handle; a
    ''' Collection rejects a duplicate key. An unknown handle does nothing.
    ''' </summary>
    Friend Sub dbCloseHandle(strHandle As String)
        Try
            If HandleUsed(strHandle) Then
                If CType(gDatabase(strHandle), clsDatabase).isOpen Then
                    CType(gDatabase(strHandle), clsDatabase).Close()
                End If
                CType(gDatabase(strHandle), clsDatabase).rsTable1 = Nothing
                gDatabase.Remove(strHandle)
            End If
        Catch ex As Exception
            MessageBox.Show("ERROR in dbCloseHandle: Could not close database [" & strHandle & "] [" & Err.Description & "]", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Doubles single quotes so the text can sit inside a quoted SQL literal, e.g. O'Neil becomes
    ''' O''Neil; Nothing becomes an empty string.
    ''' </summary>
    Friend Function DR(strData As String) As String
        If strData Is Nothing Then
            Return ""
        Else
            Return strData.Replace("'", "''")
        End If
    End Function

    ''' <summary>
    ''' Any existing entry for the preset name is closed and removed first, so the Add below cannot
    ''' fail on a duplicate key. The new clsDatabase is registered before PresetOpenDatabase runs,
    ''' so it stays in gDatabase even when opening fails. bSilent suppresses both error boxes.
    ''' </summary>
    Private Sub OpenDatabaseC(lDatabase As clsDBpreset, Optional bSilent As Boolean = False)
        Try
            dbCloseHandle(lDatabase.dbName)

            Dim tDatabase As New clsDatabase
            tDatabase.dbDriver = lDatabase.dbDriver
            tDatabase.strHandle = lDatabase.dbName
            tDatabase.strDescription = lDatabase.dbDescription
            tDatabase.intConnectionTimeout = lDatabase.dbConnectionTimeout
            tDatabase.intQueryTimeout = lDatabase.dbQueryTimeout
            gDatabase.Add(tDatabase, lDatabase.dbName)
            ' Cleared so that the failure message shows only text produced by this open attempt.
            gDatabaseError = ""
            If Not PresetOpenDatabase(lDatabase, gDatabase.Item(lDatabase.dbName)) Then
                If Not bSilent Then
                    MessageBox.Show("ERROR in OpenDatabaseCsystem: " & gDatabaseError, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        Catch ex As Exception
            If Not bSilent Then
                MessageBox.Show("ERROR in OpenDatabaseCsystem: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Writes Lexer.Internal.xml as the text of Lexer.Internal.1.xml, then one line with every
    ''' GlobalVarList entry space-separated and its &lt; and &gt; escaped as XML entities, then
    ''' Lexer.Internal.2.xml. It returns quietly if part 1 is missing; a missing part 2 raises an
    ''' exception that is shown in a message box.
    ''' </summary>
    Private Sub CreateWorkflowinfoLexer()
        Try
            If Not FileExists(Application.StartupPath & "\Lexer.Internal.1.xml") Then Exit Sub
            Dim sContents As String = ""
            Using reader As StreamReader = New StreamReader(Application.StartupPath & "\Lexer.Internal.1.xml", System.Text.Encoding.Default)
                sContents = reader.ReadToEnd
                reader.Close()
                sContents &= vbCrLf
                For Each item As String In GlobalVarList
                    sContents &= Replace(Replace(item, "<", "&lt;"), ">", "&gt;") & " "
                Next
                sContents &= vbCrLf
            End Using
            Using reader As StreamReader = New StreamReader(Application.StartupPath & "\Lexer.Internal.2.xml", System.Text.Encoding.Default)
                sContents &= reader.ReadToEnd
            End Using

            Using writer As StreamWriter = New StreamWriter(Application.StartupPath & "\Lexer.Internal.xml", False, System.Text.Encoding.Default)
                ' The combined text is split on CRLF and written back line by line, so every piece
                ' ends with the writer's line terminator.
                For Each item As String In Split(sContents, vbCrLf, -1, CompareMethod.Text)
                    writer.WriteLine(item)
                Next
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, "CreateWorkflowinfoLexer", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Yes saves and continues, Cancel returns to the ini page and aborts, and No discards the
    ''' changed flag and continues.
    ''' </summary>
    Friend Sub Reload(Optional bUpgrade As Boolean = False)
        Try
            If gDocument.isChanged Then
                Dim iAwns As DialogResult = MessageBox.Show("There are unsaved changes! Save now?", "Attention", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                Select Case iAwns
                    Case DialogResult.Yes
                        MainSave(False, False, False, True, False)
                    Case DialogResult.Cancel
                        SelectPageInifile()
                        Exit Sub
                    Case DialogResult.No
                        gDocument.Reset()
                End Select
            End If
            ' Stays False for the whole reload and is restored only at the end, so an exception
            ' leaves it False.
            gStartup = False

            CheckUpdateConfiguration(dInstance, "", False)

            ' A new configuration object means no setting from the previous load survives; each
            ' one comes again from the ini files and registry below.
            gConfiguration = New clsConfiguration

            'clear presetlist
            gDatabasePresets = New Collection
            gPresetList = New Collection

            gConfiguration.FiltersNotCaseSensitive = True
            LoadPairingFromRegistry(True)
            ' The remote download is skipped only when pairing is on with type MEMBER; any other
            ' pairing state still downloads.
            If (Not gConfiguration.Pairing Or (gConfiguration.Pairing And gConfiguration.PairingType <> "MEMBER")) Then
                If (gRemoteConnected And frmMain.lRemoteServer <> "localhost") Then
                    If RemoteAlive() Then
                        If gActiveAccount IsNot Nothing AndAlso frmMain.lRemoteServer <> "localhost" Then
                            Dim inicontents As String = frmMain.server.Task(frmMain.serverSessionID, "downloadconfiguration", New String() {"shared"})
                            If inicontents <> "" Then
                                ' The server returns encrypted text; it is decrypted with
                                ' serverKey, written, then re-encrypted in place by EncryptFile.
                                File.WriteAllText(Application.StartupPath & "\" & GetConfigRemote(False) & "\" & gInfo.SharedIni, newDecrypt(inicontents, frmMain.serverKey), System.Text.Encoding.Default)
                                EncryptFile(Application.StartupPath & "\" & GetConfigRemote(False) & "\" & gInfo.SharedIni)
                            Else
                                MessageBox.Show("The shared configuration could not be retrieved!", "Error Loading Shared", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            End If
                            ' With an active pool, the instance is the part of varDaemons before
                            ' the first colon: "A1:B2" gives "A1"; otherwise it is dInstance.
                            Dim tInstance As String = dInstance
                            If gActivePool IsNot Nothing Then
                                tInstance = gActivePool.varDaemons.Split(":"c)(0)
                            End If
                            inicontents = frmMain.server.Task(frmMain.serverSessionID, "downloadconfiguration", New String() {tInstance})
                            ' An empty response leaves any existing instance file untouched and,
                            ' unlike the shared file, shows no warning.
                            If inicontents <> "" Then
                                File.WriteAllText(Application.StartupPath & "\" & GetConfigRemote(False) & "\" & gInfo.ConfigIni & tInstance & ".ini", newDecrypt(inicontents, frmMain.serverKey), System.Text.Encoding.Default)
                                EncryptFile(Application.StartupPath & "\" & GetConfigRemote(False) & "\" & gInfo.ConfigIni & tInstance & ".ini")
                            End If
                        End If
                    Else
                        RemoteDie()
                    End If
                End If
            End If

            ' The diagram and the workflow view are emptied before LoadWorkflows refills them.
            gSelectedWorkflow = Nothing
            gDragWorkflowOk = False
            frmMain.diaWorkflow.ClearAll()
            frmMain.myView.Items.Clear()

            'clear logviewpane
            gLogfile = ""
            frmMain.myHTML.Text = ""
            gLastLogSize = 0
            frmMain.pageLogViewer.TextTitle = ""

            'stop logTracking and service check
            frmMain.chkTracking.Checked = False
            frmMain.lastServiceStatus = -1
            frmMain.prevSelItem = Nothing

            'clear logged in user info
            gCredentials = New Collection
            ' All user, workflow, variable and trigger collections are replaced so the loaders
            ' below start from empty.
            gWorkflows = New Collection
            gVariables = New Collection
            gVariablesShared = New Collection
            gACRlist = New Collection
            gVarGroups = New Collection

            ' The DEFAULT group is added before LoadVariableGroups runs, so it is always the first
            ' entry in gVarGroups.
            Dim varGroup As New clsGroups
            varGroup.varName = "DEFAULT"
            varGroup.varDescription = "Default Variable Group"
            gVarGroups.Add(varGroup)

            frmMain.mnuViewShowPasswords.Checked = False
            gConfiguration.LogDirectory = gInfo.StartupDir & "\Logging"
            ' With a non-localhost remote, the log refreshes every 2000 ms and the status every
            ' 500 ms; locally they refresh every 250 ms and 50 ms.
            If (gRemoteConnected And frmMain.lRemoteServer <> "localhost") Then
                If frmMain.lRemoteServer = "localhost" Then
                    frmMain.tmrLogRefresh.Interval = 250
                    frmMain.tmrStatusRefresh.Interval = 500
                Else
                    frmMain.tmrLogRefresh.Interval = 2000
                    frmMain.tmrStatusRefresh.Interval = 500
                End If
            Else
                frmMain.tmrLogRefresh.Interval = 250
                frmMain.tmrStatusRefresh.Interval = 50
            End If
            frmMain.UpdateSave2Daemons()

            If (gRemoteConnected And frmMain.lRemoteServer <> "localhost") Then
                ' Remote sessions read the copies downloaded above from the GetConfigRemote
                ' folder; local sessions read the Config folder.
                LoadPooling(gInfo.StartupDir & "\" & GetConfigRemote(False) & "\" & gInfo.SharedIni)
            Else 'opens the configuration which is defined in the ini file
                LoadPooling(gInfo.StartupDir & "\Config\" & gInfo.SharedIni)
            End If

            If (gRemoteConnected And frmMain.lRemoteServer <> "localhost") Then
                ' The shared file is loaded first with "0", and the instance file gInifile with
                ' dInstance is loaded afterwards.
                ConfigurationLoad(gInfo.StartupDir & "\" & GetConfigRemote(False) & "\" & gInfo.SharedIni, True, "0", Nothing, Nothing)
            Else
                ConfigurationLoad(gInfo.StartupDir & "\Config\" & gInfo.SharedIni, True, "0", Nothing, Nothing)
            End If
            If gConfiguration.DaemonPooling Then
                frmMain.tsMainLabel.Text = dInstance & " [" & gInifile & "]"
            Else
                frmMain.tsMainLabel.Text = gInifile
            End If
            frmMain.tsMainLabel.Text &= " [" & gInfo.SharedIni & "]"
            ConfigurationLoad(gInifile, False, dInstance, Nothing, Nothing)

            If (gRemoteConnected And frmMain.lRemoteServer <> "localhost") Then
                If RemoteAlive() Then
                    Dim var As String = ""
                    ' Each remote-control value is read from the server's registry; an empty reply
                    ' keeps the value already held by gConfiguration.
                    var = frmMain.server.Task(frmMain.serverSessionID, "registryload", New String() {"Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", "Port"})
                    If var <> "" Then
                        gConfiguration.RemoteControlPort = var
                    End If
                    var = frmMain.server.Task(frmMain.serverSessionID, "registryload", New String() {"Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", "ValidationServerOption"})
                    If var <> "" Then
                        gConfiguration.ValidationOption = var
                    End If
                    var = frmMain.server.Task(frmMain.serverSessionID, "registryload", New String() {"Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", "RemoteLoginServerName"})
                    If var <> "" Then
                        gConfiguration.RemoteLoginServerName = var
                    End If
                    var = frmMain.server.Task(frmMain.serverSessionID, "registryload", New String() {"Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", "RemoteLoginServerPort"})
                    If var <> "" Then
                        gConfiguration.RemoteLoginServerPort = var
                    End If
                    var = frmMain.server.Task(frmMain.serverSessionID, "registryload", New String() {"Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", "FileTransferPassword"})
                    If var <> "" Then
                        ' The file transfer password is stored in the registry in a form that
                        ' UnZip turns back into plain text.
                        gConfiguration.RemoteControlFileTransferPassword = UnZip(var, True)
                    End If
                Else
                    RemoteDie()
                End If
            Else
                ' Locally only Port is read. The Finally block applies whatever value was obtained
                ' even if the registry access threw.
                Dim var As Object = Nothing
                Try
                    var = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", False).GetValue("Port")
                Catch ex As Exception
                Finally
                    If var IsNot Nothing AndAlso var.ToString <> "" Then
                        gConfiguration.RemoteControlPort = var.ToString
                    End If
                End Try
                var = Nothing
            End If
            ' When neither the ini files nor the registry gave a port, the built-in default from
            ' gInfo is used.
            If gConfiguration.RemoteControlPort = "" Then gConfiguration.RemoteControlPort = gInfo.RemoteControlPort

            ' Each of the four fixed presets INTERNAL, PAIRING, LOGGING and WEB is created
            ' unconfigured only when the ini files did not define it. It is keyed by its own name
            ' in both gDatabasePresets and gPresetList. INTERNAL and PAIRING are marked shared;
            ' LOGGING and WEB are not.
            If Not isValidDBpreset("INTERNAL") Then
                Dim lDatabase As New clsDBpreset
                lDatabase.isShared = True
                lDatabase.dbName = "INTERNAL"
                lDatabase.dbDescription = "Internal Database"
                lDatabase.dbDriver = DatabaseDriver.dbNotConfigured
                ' INTERNAL gets a DSN only when Internal.mdb sits next to the executable.
                If FileExists(Application.StartupPath & "\Internal.mdb") Then
                    lDatabase.dbDSN = "INTERNAL"
                End If
                gDatabasePresets.Add(lDatabase, "INTERNAL")
                gPresetList.Add("INTERNAL", "INTERNAL")
            End If
            'Check pairing database
            If Not isValidDBpreset("PAIRING") Then
                Dim lDatabase As New clsDBpreset
                lDatabase.dbName = "PAIRING"
                lDatabase.isShared = True
                lDatabase.dbDescription = "Pairing Database"
                lDatabase.dbDriver = DatabaseDriver.dbNotConfigured
                gDatabasePresets.Add(lDatabase, "PAIRING")
                gPresetList.Add("PAIRING", "PAIRING")
            End If
            If Not isValidDBpreset("LOGGING") Then
                Dim lDatabase As New clsDBpreset
                lDatabase.isShared = False
                lDatabase.dbName = "LOGGING"
                lDatabase.dbDescription = "Logging Database"
                lDatabase.dbDriver = DatabaseDriver.dbNotConfigured
                gDatabasePresets.Add(lDatabase, "LOGGING")
                gPresetList.Add("LOGGING", "LOGGING")
            End If

            If Not isValidDBpreset("WEB") Then
                Dim lDatabase As New clsDBpreset
                lDatabase.isShared = False
                lDatabase.dbName = "WEB"
                lDatabase.dbDescription = "WEB & Tracking Database"
                lDatabase.dbDriver = DatabaseDriver.dbNotConfigured
                gDatabasePresets.Add(lDatabase, "WEB")
                gPresetList.Add("WEB", "WEB")
            End If

            ' These run after the presets and configuration exist. The variable groups are loaded
            ' before the workflows that LoadWorkflows adds to the view.
            LoadFormConfig()
            LoadVariableGroups()
            LoadDiagramPools()
            PrepareWorkflows()
            LoadWorkflows("_!_!_")

            'collapse the views when set
            Select Case gConfiguration.GroupState
                ' Expansion is set for top-level items and for items inside groups, but only on
                ' items that have children. Any other GroupState leaves the view as loaded. The
                ' last group is collapsed after this Select, so it ends closed even under
                ' "Expanded on Reload".
                Case "Expanded on Reload"
                    frmMain.myView.BeginUpdate()
                    For Each v In frmMain.myView.Items
                        If v.ChildItems.Count > 0 Then
                            v.IsExpanded = True
                        End If
                    Next
                    For Each g In frmMain.myView.Groups
                        g.IsExpanded = True
                        For Each v In g.Items
                            If v.ChildItems.Count > 0 Then
                                v.IsExpanded = True
                            End If
                        Next
                    Next
                    frmMain.myView.EndUpdate()
                Case "Closed on Reload"
                    frmMain.myView.BeginUpdate()
                    For Each v In frmMain.myView.Items
                        If v.ChildItems.Count > 0 Then
                            v.IsExpanded = False
                        End If
                    Next
                    For Each g In frmMain.myView.Groups
                        g.IsExpanded = False
                        For Each v In g.Items
                            If v.ChildItems.Count > 0 Then
                                v.IsExpanded = False
                            End If
                        Next
                    Next
                    frmMain.myView.EndUpdate()
            End Select
            'always close the last group (default group)
            frmMain.myView.Groups(frmMain.myView.Groups.Count - 1).IsExpanded = False


            ' Variables, ACR triggers, validation exceptions and credentials are loaded only after
            ' the workflows and the view are rebuilt.
            LoadUserVariables()
            LoadACRtriggers()
            LoadValidationExceptions()
            LoadCredentials()
            ' The status bar shows the script version as "v" followed by the major, minor and
            ' revision fields joined with dots.
            frmMain.tsMainScriptVersion.Text = "v" & frmMain.txtMajor.Text & "." & frmMain.txtMinor.Text & "." & frmMain.txtRevision.Text
            dbAutoLog = gAutoLog
            frmMain.startPos = 0
            SetButtonState()

            ' Reset comes after all loading so the edits made while loading are not reported as
            ' unsaved changes.
            gDocument.Reset()
            'clear form status
            gStartup = True
        Catch ex As Exception
            ' Any exception stops the remaining steps, leaving the reload partly done and gStartup
            ' False.
            MessageBox.Show(ex.Message, "Reload", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Module
