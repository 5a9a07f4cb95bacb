' Runs a trigger's setup through its control and also holds three helpers: a resolver for the
' config folder, an in-place sort for Collections, and a restart for the Supervisor service.
' SetupTrigger copies module-wide state into the shared settings DataTables and passes them to the
' control chosen for the trigger. It then asks the control for its properties, adds any variables
' they define, and reads back the runtime table the control leaves behind. It needs gTriggers to
' already hold an entry under the trigger name and the runtime table to have a first row.
' RestartSupervisor drives the Windows service through ServiceController and refreshes the status
' display when it finishes.
Imports System.ServiceProcess

Partial Module modManagerCommon

    ''' <summary>
    ''' Returns the control's SetupData when setup was not canceled, and "" on cancel or on any
    ''' exception. Every error is reported in a message box rather than passed to the caller.
    ''' </summary>
    Public Function SetupTrigger(ByVal strTrigger As String, ByVal pData As String) As String

        Try

            ' Turns a null pData into "" and removes every PWIDENT occurrence before the data
            ' reaches the control.
            pData = If(pData, "").Replace(PWIDENT, "")

            Dim tProps As String

            ' The match ignores case, but gTriggers is still indexed with strTrigger exactly as
            ' the caller passed it.
            Select Case strTrigger.ToUpper
                Case "ACTIVEDIRECTORY"
                    CType(gTriggers(strTrigger), clsTrigger).Control = New triggerActiveDirectory.comClass
                Case "FTP", "FTP HOTFOLDER"
                    CType(gTriggers(strTrigger), clsTrigger).Control = New triggerFTP.comClass
                    ' An FTP trigger with no data gets its own trigger name as data, so the
                    ' control never receives an empty string.
                    If pData = "" Then pData = strTrigger
                Case "MAILONSERVER"
                    CType(gTriggers(strTrigger), clsTrigger).Control = New triggerMailOnServer.comClass
                Case "QUERY"
                    CType(gTriggers(strTrigger), clsTrigger).Control = New triggerQuery.comClass
                Case "RSSFEED"
                    CType(gTriggers(strTrigger), clsTrigger).Control = New triggerRSSfeed.comClass
                Case "AWSGLACIER"
                    CType(gTriggers(strTrigger), clsTrigger).Control = New triggerAwsGlacier.comClass
                ' The method does not return here, so the steps below run against whatever Control
                ' gTriggers already holds for this name.
                Case Else
                    MessageBox.Show("Unknown trigger: [" & strTrigger & "]", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Select

            ' The table is cleared and rebuilt on each call, so the control only sees the current
            ' presets. Four reserved preset names are left out.
            gSettingsPresetDatabases.Rows.Clear()
            For Each preset As clsDBpreset In gDatabasePresets
                If preset.dbName <> "INTERNAL" And preset.dbName <> "LOGGING" And preset.dbName <> "WEB" And preset.dbName <> "PAIRING" Then
                    Dim dtrNew As DataRow = gSettingsPresetDatabases.NewRow
                    dtrNew.Item("dbName") = preset.dbName
                    dtrNew.Item("dbDescription") = preset.dbDescription
                    dtrNew.Item("dbDriver") = preset.dbDriver.ToString
                    dtrNew.Item("dbConnectionTimeout") = preset.dbConnectionTimeout
                    dtrNew.Item("dbQueryTimeout") = preset.dbQueryTimeout
                    dtrNew.Item("dbServer") = preset.dbServer
                    dtrNew.Item("dbDSN") = preset.dbDSN
                    dtrNew.Item("dbUID") = preset.dbUID
                    dtrNew.Item("dbPWD") = preset.dbPWD
                    dtrNew.Item("dbDB") = preset.dbDB
                    dtrNew.Item("dbMDB") = preset.dbMDB
                    dtrNew.Item("dbUseLogonIdentity") = preset.dbUseLogonIdentity
                    dtrNew.Item("dbPersistSecurityInfo") = preset.dbPersistSecurityInfo
                    gSettingsPresetDatabases.Rows.Add(dtrNew)
                End If
            Next

            gTriggers(strTrigger).Control.SetPresetDatabases(gSettingsPresetDatabases)

            gTriggers(strTrigger).Control.Settings = gSettingsTriggers

            ' Row 0 of the runtime table carries single values to the control. It must exist,
            ' otherwise an exception sends the method to its outer Catch and it returns "".
            gSettingsTriggersRuntime.Rows(0).Item("DBO") = gInfo.DBO

            ' Builds a list of preset names, each followed by ":". With the same reserved names
            ' skipped, presets INTERNAL, Sales and Stock give "Sales:Stock:".
            gSettingsTriggersRuntime.Rows(0).Item("PresetList") = ""
            For Each preset As clsDBpreset In gDatabasePresets
                If preset.dbName <> "INTERNAL" And preset.dbName <> "LOGGING" And preset.dbName <> "WEB" And preset.dbName <> "PAIRING" Then
                    gSettingsTriggersRuntime.Rows(0).Item("PresetList") = gSettingsTriggersRuntime.Rows(0).Item("PresetList").ToString & preset.dbName & ":"
                End If
            Next
            gTriggers(strTrigger).Control.SettingsRuntime = gSettingsTriggersRuntime
            ' This comparison is case-sensitive, unlike the Select above, so only the exact
            ' spelling "Query" receives remote details.
            If strTrigger = "Query" Then
                gTriggers(strTrigger).Control.RemoteConnected = gRemoteConnected
                If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                    ' If the remote check fails, RemoteDie runs and the control keeps RemoteServer
                    ' and DSNlist unset.
                    If RemoteAlive() = True Then
                        gTriggers(strTrigger).Control.RemoteServer = frmMain.lRemoteServer
                        gTriggers(strTrigger).Control.DSNlist = frmMain.server.Task(frmMain.serverSessionID, "getdsnlist", Nothing)
                    Else
                        RemoteDie()
                    End If
                End If
            End If
            ' Testing from the dialog is disabled only while connected to a remote server other
            ' than localhost.
            gTriggers(strTrigger).Control.AllowTest = Not (gRemoteConnected And frmMain.lRemoteServer <> "localhost")

            ' Local variables, shared variables and groups are each copied into their own cleared
            ' table before the control receives them, in the same way as the presets.
            gSettingsVariables.Rows.Clear()
            For Each var As clsVariable In gVariables
                Dim drNew As DataRow = gSettingsVariables.NewRow
                drNew.Item("varName") = var.varName
                drNew.Item("varGroup") = var.varGroup
                drNew.Item("varReadOnly") = var.varReadOnly
                drNew.Item("varHidden") = var.varHidden
                drNew.Item("varValue") = var.varValue
                gSettingsVariables.Rows.Add(drNew)
            Next
            gTriggers(strTrigger).Control.SetVariables(gSettingsVariables)

            gSettingsVariablesShared.Rows.Clear()
            For Each var As clsVariable In gVariablesShared
                Dim drNew As DataRow = gSettingsVariablesShared.NewRow
                drNew.Item("varName") = var.varName
                drNew.Item("varGroup") = var.varGroup
                drNew.Item("varReadOnly") = var.varReadOnly
                drNew.Item("varHidden") = var.varHidden
                drNew.Item("varValue") = var.varValue
                gSettingsVariablesShared.Rows.Add(drNew)
            Next
            gTriggers(strTrigger).Control.SetVariablesShared(gSettingsVariablesShared)

            gSettingsGroups.Rows.Clear()
            For Each var As clsGroups In gVarGroups
                Dim drNew As DataRow = gSettingsGroups.NewRow
                drNew.Item("varName") = var.varName
                gSettingsGroups.Rows.Add(drNew)
            Next
            gTriggers(strTrigger).Control.SetVariableGroups(gSettingsGroups)

            ' Properties returns entries separated by "]::[". Each entry's fields are separated by
            ' MASTER_SEP_7 in this order: kind, name, value, group, description, read-only flag.
            tProps = gTriggers(strTrigger).Control.Properties(pData)
            If tProps <> "" Then
                Try
                    For Each var As String In Split(tProps, "]::[", -1, CompareMethod.Text)
                        If var <> "" Then
                            Dim varNew As New clsVariable
                            ' Entries whose text before the first "::" is empty are skipped.
                            If Split(var, "::", -1, CompareMethod.Text)(0) <> "" Then
                                varNew.varName = Split(var, MASTER_SEP_7, -1, CompareMethod.Text)(1)
                                varNew.varValue = Split(var, MASTER_SEP_7, -1, CompareMethod.Text)(2)
                                varNew.varGroup = Split(var, MASTER_SEP_7, -1, CompareMethod.Text)(3)
                                varNew.varDescription = Split(var, MASTER_SEP_7, -1, CompareMethod.Text)(4)
                                varNew.varReadOnly = Split(var, MASTER_SEP_7, -1, CompareMethod.Text)(5)
                                varNew.varLastUpdate = DateTime.Now
                                ' Kind "STD" adds the variable to the local collection and the
                                ' main form's variable table. Any other kind adds it to the shared
                                ' collection and table.
                                If var.Split(MASTER_SEP_7)(0) = "STD" Then
                                    ' Collection keys must be unique. A name that already exists
                                    ' throws into the inner Catch, so CheckSave and Changed below
                                    ' are skipped, while earlier entries stay added.
                                    gVariables.Add(varNew, varNew.varName)
                                    Dim drNew As DataRow = frmMain.dtVariables.NewRow
                                    drNew("varName") = varNew.varName
                                    drNew("varValue") = varNew.varValue
                                    drNew("varGroup") = varNew.varGroup
                                    drNew("varReadOnly") = varNew.varReadOnly
                                    drNew("varDescription") = varNew.varDescription
                                    drNew("varLastUpdate") = varNew.varLastUpdate
                                    frmMain.dtVariables.Rows.Add(drNew)
                                Else
                                    gVariablesShared.Add(varNew, varNew.varName)
                                    Dim drNew As DataRow = frmMain.dtSharedVariables.NewRow
                                    drNew("varName") = varNew.varName
                                    drNew("varValue") = varNew.varValue
                                    drNew("varGroup") = varNew.varGroup
                                    drNew("varReadOnly") = varNew.varReadOnly
                                    drNew("varDescription") = varNew.varDescription
                                    drNew("varLastUpdate") = varNew.varLastUpdate
                                    frmMain.dtSharedVariables.Rows.Add(drNew)
                                End If
                            End If
                        End If
                    Next
                    ' Runs only after every entry was added without error, then marks the document
                    ' changed.
                    CheckSaveUserDefinedVariables(UserDefType.optLocal)
                    CheckSaveUserDefinedVariables(UserDefType.optShared)
                    gDocument.Changed()
                Catch ex As Exception
                    ' Shows the raw property string together with the error so the entry that
                    ' failed can be found.
                    MessageBox.Show(ex.Message & ControlChars.NewLine & tProps)
                End Try
            End If

            ' The control may replace the runtime table during setup, so the global is reassigned
            ' from the control before SetupCanceled and SetupData are read.
            gSettingsTriggersRuntime = CType(gTriggers(strTrigger).Control.SettingsRuntime, DataTable)

            If Not CBool(gSettingsTriggersRuntime.Rows(0).Item("SetupCanceled")) Then
                Return gSettingsTriggersRuntime.Rows(0).Item("SetupData").ToString
            Else
                Return ""
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "SetupTrigger", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return ""

    End Function

    ''' <summary>
    ''' Returns a folder path relative to the startup path and creates it if needed. "Config" is the
    ''' default and the fallback on error.
    ''' </summary>
    Friend Function GetConfigRemote(Optional ByVal bForce As Boolean = False) As String
        Try
            Dim RemotePath As String = "Config"
            ' And binds tighter than Or, so a remote folder is used when the server is not
            ' localhost and either a connection exists or bForce is set.
            If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Or (bForce And frmMain.lRemoteServer <> "localhost") Then
                If gActiveAccount IsNot Nothing Then
                    ' With an active account the folder is per session, for example
                    ' "Config.Remote\42" for session 42. Without one, a single admin folder is
                    ' shared.
                    RemotePath = "Config.Remote\" + frmMain.serverSessionID
                Else
                    RemotePath = "Config.Remote.Admin"
                End If
            End If
            If Not DirectoryExists(Application.StartupPath & "\" & RemotePath) Then
                System.IO.Directory.CreateDirectory(Application.StartupPath & "\" & RemotePath)
            End If
            Return RemotePath
        Catch ex As Exception
            MessageBox.Show(ex.Message, "GetConfigRemote", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
        Return "Config"
    End Function

    ''' <summary>
    ''' Performs a selection sort on a 1-based Collection. Each pass finds the extreme item among
    ''' the rest and moves it into the current position by removing it and re-adding it.
    ''' </summary>
    Friend Sub SortCollection(ByVal col As Collection, ByVal psSortPropertyName As String, ByVal pbAscending As Boolean, Optional ByVal psKeyPropertyName As String = "")

        'This sort algorithm is more efficient than a bubble sort.
        'Also sorts objects rather than items in a listview or treeview control.
        'Sorts quickly when the collection contains reference type objects 
        'referenced by multiple variables.
        Try
            Dim lCount As Integer
            Dim lPos As Integer
            Dim lOuterPos As Integer
            Dim sValueOuter As String
            Dim sValueInner As String
            Dim bolTest As Boolean
            Dim vTemp1 As Object
            Dim sKey As String
            Dim bHasKey As Boolean

            'Do we use a key in case of duplicate values (not necessary for VarDates)
            bHasKey = psKeyPropertyName <> ""

            ' Positions up to Count-1 are enough, because after the final pass the last item is
            ' already in place.
            For lOuterPos = 1 To col.Count - 1
                'Use for..next for better performance: don't need progress bar

                'Get a reference to the object in the 1st position.
                vTemp1 = col(lOuterPos)
                'Get the value to be sorted in the object.
                sValueOuter = CallByName(vTemp1, psSortPropertyName, CallType.Get).ToString.ToUpper

                lPos = lOuterPos
                For lCount = lOuterPos + 1 To col.Count
                    'Compare current value with the next object.
                    vTemp1 = col(lCount)
                    'Get the next value to be sorted.
                    sValueInner = CallByName(vTemp1, psSortPropertyName, CallType.Get).ToString.ToUpper

                    'Compare the sort values.
                    If pbAscending Then 'Ascending
                        ' Values are compared as uppercase strings, so numbers sort as text:
                        ' ascending puts "10" before "9". The comparison is strict, so among equal
                        ' values the earliest one found is moved.
                        bolTest = sValueInner < sValueOuter
                    Else 'Descending
                        bolTest = sValueInner > sValueOuter
                    End If

                    If bolTest Then
                        'Arrange the smallest/greatest value in the 1st position.
                        sValueOuter = sValueInner
                        lPos = lCount
                    End If
                    'Release object memory
                    vTemp1 = Nothing

                Next lCount
                If lPos <> lOuterPos Then
                    'Move current lowest/greatest object to the 1st position in the collection.
                    vTemp1 = col(lPos)
                    Dim oKey As Object
                    ' Re-adding an item needs its key again. It comes from the named key property,
                    ' or else from a late-bound MyKey member that every item must then expose.
                    If bHasKey Then
                        'Use specified key property if supplied
                        sKey = CallByName(vTemp1, psKeyPropertyName, CallType.Get).ToString
                        oKey = sKey
                    Else
                        'Use existing property
                        oKey = vTemp1.MyKey
                    End If
                    col.Remove(lPos)
                    Try
                        ' The third argument is Before, so the item is inserted at lOuterPos and
                        ' the items between shift back by one.
                        col.Add(vTemp1, oKey, lOuterPos)
                    Catch
                        ' Put the item back at its old position, without a key, so it is not lost.
                        col.Add(vTemp1, After:=lPos - 1)
                        ' Rethrowing sends the failure to the outer Catch, which shows it and ends
                        ' the sort with the collection partly ordered.
                        Throw
                    End Try

                    'Release object memory
                    vTemp1 = Nothing
                End If
                'Release object memory
                vTemp1 = Nothing

            Next lOuterPos
        Catch exc As Exception
            MessageBox.Show(exc.Message, "SortCollection", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Takes "stop", "start" or any other value; any other value means restart. Only "stop" skips
    ''' starting the service again.
    ''' </summary>
    Friend Sub RestartSupervisor(Optional ByVal myOption As String = "")

        MainCursorBusy()
        Try
            Select Case myOption
                Case "stop"
                    frmMessage.lbMessage.Text = "Stopping Supervisor service..."
                Case "start"
                    frmMessage.lbMessage.Text = "Starting Supervisor service..."
                Case Else
                    frmMessage.lbMessage.Text = "Restarting Supervisor service..."
            End Select

            frmMessage.Show()
            frmMessage.Refresh()

            ' The service name is gInfo.ServiceName with "sv" appended. A new controller is
            ' created on each check so that Status reflects the current state.
            Using sv As New ServiceController(gInfo.ServiceName & "sv")
                If sv.Status = ServiceControllerStatus.Running Then sv.Stop()
            End Using
            ' Polls every 250 ms and keeps the UI responsive between polls. The loop ends only
            ' once the service reports Stopped, so "start" on a stopped service leaves the loop at
            ' once.
            Do
                Using sv As New ServiceController(gInfo.ServiceName & "sv")
                    If sv.Status = ServiceControllerStatus.Stopped Then Exit Do
                End Using
                System.Threading.Thread.Sleep(250)
                MainDoEvents()
            Loop
            If myOption <> "stop" Then
                ' Waits briefly after the stop before calling Start.
                System.Threading.Thread.Sleep(500)
                Using sv As New ServiceController(gInfo.ServiceName & "sv")
                    sv.Start()
                End Using
            End If

            MessageHide(True)

            Select Case myOption
                Case "stop"
                    MessageBox.Show("Supervisor service stopped successfully!", "Stop Supervisor", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Case "start"
                    MessageBox.Show("Supervisor service started successfully!", "Start Supervisor", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Case Else
                    MessageBox.Show("Supervisor service restarted successfully!", "Restart Supervisor", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Select

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Supervisor", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' The message form is hidden again here so it also closes when an exception skips the
            ' earlier call. The cursor and Supervisor status are always restored.
            MessageHide(True)
            MainCursorDefault()
            RefreshSupervisorStatus()
        End Try

    End Sub

End Module
