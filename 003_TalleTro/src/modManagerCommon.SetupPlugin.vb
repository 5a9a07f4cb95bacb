' Runs the setup step for one plugin command. It checks that the command is known, rebuilds the
' shared settings tables from the global variable, group and preset collections, creates a fresh
' plugin instance, hands it those tables and calls its Properties method. The text that Properties
' returns is parsed into new local or shared variables. These are added both to the global
' collections and to the main form's tables, then saved, and the document is marked as changed.
' The plugin's SettingsRuntime table is then copied back into gSettingsRuntime and the instance
' disposed, and the method returns SetupData unless SetupCanceled is set. Each named plugin is
' handled early-bound in two matching Select blocks, and any other plugin is created late-bound
' from its classPath.
Partial Module modManagerCommon

#Region "Setup Plugin"
    ''' <summary>
    ''' Returns the SetupData text from the runtime table after the plugin's setup, or an empty
    ''' string when the command is unknown, the setup was canceled or any step threw. Callers cannot
    ''' tell those three cases apart by the result. pData is passed unchanged to the plugin's
    ''' Properties call.
    ''' </summary>
    Public Function SetupPlugin(strCommand As String, pData As String) As String
        ' Every exception ends in the message box at the outer Catch and falls through to the
        ' final Return "", including exceptions rethrown from the inner handler.
        Try
            'verify if we have the plugin to do it!
            If Not frmMain.ilLarge.Images.ContainsKey(strCommand) Then
                ' The main form's large image list acts as the set of known commands. A command
                ' without an image key is rejected here, before any global table is touched.
                MessageBox.Show(strCommand + " is an unknown command!", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return ""
            End If

            'create all the info we need as runtime
            gSettingsRuntime.Rows(0).Item("DBO") = gInfo.DBO
            'let's create a little list of the presets working for now
            gSettingsRuntime.Rows(0).Item("PresetList") = ""
            ' PresetList is reset to empty just before this loop, so repeated calls rebuild it
            ' instead of appending. Each kept name is followed by a colon: presets Sales, INTERNAL
            ' and HR give "Sales:HR:". If there are no other presets, the value stays empty.
            For Each dbPreset As clsDBpreset In gDatabasePresets
                ' Presets named INTERNAL, LOGGING, WEB or PAIRING are left out. Every other preset
                ' is added in the order gDatabasePresets yields it.
                If dbPreset.dbName <> "INTERNAL" And dbPreset.dbName <> "LOGGING" And dbPreset.dbName <> "WEB" And dbPreset.dbName <> "PAIRING" Then
                    gSettingsRuntime.Rows(0).Item("PresetList") = gSettingsRuntime.Rows(0).Item("PresetList").ToString() & dbPreset.dbName & ":"
                End If
            Next

            Dim lPluginName As String
            'create all the variables
            gSettingsVariables.Rows.Clear()
            ' The table was emptied just before and is refilled from gVariables, so the plugin
            ' gets one row per current variable and no rows left from an earlier call. Description
            ' and last-update time are not copied into this table.
            For Each Variable As clsVariable In gVariables
                Dim nRow As DataRow = gSettingsVariables.NewRow
                nRow("varName") = Variable.varName
                nRow("varGroup") = Variable.varGroup
                nRow("varReadOnly") = Variable.varReadOnly
                nRow("varHidden") = Variable.varHidden
                nRow("varValue") = Variable.varValue
                gSettingsVariables.Rows.Add(nRow)
            Next
            gSettingsVariablesShared.Rows.Clear()
            ' Same rebuild for the shared set, from gVariablesShared into
            ' gSettingsVariablesShared.
            For Each Variable As clsVariable In gVariablesShared
                Dim nRow As DataRow = gSettingsVariablesShared.NewRow
                nRow("varName") = Variable.varName
                nRow("varGroup") = Variable.varGroup
                nRow("varReadOnly") = Variable.varReadOnly
                nRow("varHidden") = Variable.varHidden
                nRow("varValue") = Variable.varValue
                gSettingsVariablesShared.Rows.Add(nRow)
            Next
            gSettingsGroups.Rows.Clear()
            ' Groups carry only their name, so gSettingsGroups gets exactly one row per entry of
            ' gVarGroups.
            For Each Group As clsGroups In gVarGroups
                Dim nRow As DataRow = gSettingsGroups.NewRow
                nRow("varName") = Group.varName
                gSettingsGroups.Rows.Add(nRow)
            Next
            Dim pValues As String
            ' lPlugin and lPrevControl are set before the Select. This lets the inner Catch tell
            ' an instance created during this call apart from whatever Control held before.
            Dim lPlugin As clsPlugin = Nothing
            Dim lPrevControl As Object = Nothing
            ' The entry stored under the command supplies ControlName. That name is then the key
            ' of the plugin entry whose Control is replaced and called, so the two lookups may
            ' resolve to different entries.
            lPluginName = CType(gPlugins(strCommand), clsPlugin).ControlName
            Try
                lPlugin = CType(gPlugins(lPluginName), clsPlugin)
                ' If lPlugin is Nothing, reading Control throws here. The inner Catch then has
                ' nothing to dispose and just rethrows.
                lPrevControl = lPlugin.Control
            ' Known plugin names are bound early to their own comClass types. Every branch keeps
            ' the same order: new instance, Settings, SettingsRuntime, the three variable tables,
            ' then Properties. This way the plugin holds all data before Properties runs.
            Select Case lPluginName
                Case "PluginCore"
                    'now create the plugin and call it!
                    CType(gPlugins(lPluginName), clsPlugin).Control = New pluginCore.comClass
                    ' A new instance is created on every call and stored in the shared entry,
                    ' which keeps this reference after the method returns.
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginCore.comClass).Settings = gSettings
                    ' The same gSettingsRuntime object is handed over. Whatever table the plugin
                    ' exposes as SettingsRuntime afterwards is read back in the second Select.
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginCore.comClass).SettingsRuntime = gSettingsRuntime

                    'set the variables
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginCore.comClass).SetVariables(gSettingsVariables)
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginCore.comClass).SetVariablesShared(gSettingsVariablesShared)
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginCore.comClass).SetVariableGroups(gSettingsGroups)

                    ' The returned text is the variable list parsed after this Select. The fourth
                    ' argument False is passed in every early-bound branch.
                    pValues = CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginCore.comClass).Properties(strCommand, pData, frmMain, False)
                ' The branches from here to PluginWindows repeat the PluginCore sequence with
                ' their own comClass type. A new plugin name needs a branch here and a matching
                ' one in the second Select; otherwise it falls to the late-bound Case Else in
                ' both.
                Case "PluginActiveDirectory"
                    'now create the plugin and call it!
                    CType(gPlugins(lPluginName), clsPlugin).Control = New pluginActiveDirectory.comClass
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginActiveDirectory.comClass).Settings = gSettings
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginActiveDirectory.comClass).SettingsRuntime = gSettingsRuntime

                    'set the variables
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginActiveDirectory.comClass).SetVariables(gSettingsVariables)
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginActiveDirectory.comClass).SetVariablesShared(gSettingsVariablesShared)
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginActiveDirectory.comClass).SetVariableGroups(gSettingsGroups)
                    pValues = CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginActiveDirectory.comClass).Properties(strCommand, pData, frmMain, False)
                Case "PluginDatabase"
                    'now create the plugin and call it!
                    CType(gPlugins(lPluginName), clsPlugin).Control = New pluginDatabase.comClass
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginDatabase.comClass).Settings = gSettings
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginDatabase.comClass).SettingsRuntime = gSettingsRuntime

                    'set the variables
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginDatabase.comClass).SetVariables(gSettingsVariables)
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginDatabase.comClass).SetVariablesShared(gSettingsVariablesShared)
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginDatabase.comClass).SetVariableGroups(gSettingsGroups)
                    pValues = CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginDatabase.comClass).Properties(strCommand, pData, frmMain, False)
                Case "PluginFile"
                    'now create the plugin and call it!
                    CType(gPlugins(lPluginName), clsPlugin).Control = New pluginFile.comClass
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginFile.comClass).Settings = gSettings
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginFile.comClass).SettingsRuntime = gSettingsRuntime

                    'set the variables
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginFile.comClass).SetVariables(gSettingsVariables)
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginFile.comClass).SetVariablesShared(gSettingsVariablesShared)
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginFile.comClass).SetVariableGroups(gSettingsGroups)
                    pValues = CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginFile.comClass).Properties(strCommand, pData, frmMain, False)
                Case "PluginFTP"
                    'now create the plugin and call it!
                    CType(gPlugins(lPluginName), clsPlugin).Control = New pluginFTP.comClass
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginFTP.comClass).Settings = gSettings
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginFTP.comClass).SettingsRuntime = gSettingsRuntime

                    'set the variables
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginFTP.comClass).SetVariables(gSettingsVariables)
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginFTP.comClass).SetVariablesShared(gSettingsVariablesShared)
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginFTP.comClass).SetVariableGroups(gSettingsGroups)
                    pValues = CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginFTP.comClass).Properties(strCommand, pData, frmMain, False)
                Case "PluginImaging"
                    'now create the plugin and call it!
                    CType(gPlugins(lPluginName), clsPlugin).Control = New pluginImaging.comClass
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginImaging.comClass).Settings = gSettings
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginImaging.comClass).SettingsRuntime = gSettingsRuntime

                    'set the variables
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginImaging.comClass).SetVariables(gSettingsVariables)
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginImaging.comClass).SetVariablesShared(gSettingsVariablesShared)
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginImaging.comClass).SetVariableGroups(gSettingsGroups)
                    pValues = CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginImaging.comClass).Properties(strCommand, pData, frmMain, False)
                Case "PluginIPtools"
                    'now create the plugin and call it!
                    CType(gPlugins(lPluginName), clsPlugin).Control = New pluginIPtools.comClass
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginIPtools.comClass).Settings = gSettings
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginIPtools.comClass).SettingsRuntime = gSettingsRuntime

                    'set the variables
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginIPtools.comClass).SetVariables(gSettingsVariables)
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginIPtools.comClass).SetVariablesShared(gSettingsVariablesShared)
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginIPtools.comClass).SetVariableGroups(gSettingsGroups)
                    pValues = CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginIPtools.comClass).Properties(strCommand, pData, frmMain, False)
                Case "PluginMail"
                    'now create the plugin and call it!
                    CType(gPlugins(lPluginName), clsPlugin).Control = New pluginMail.comClass
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginMail.comClass).Settings = gSettings
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginMail.comClass).SettingsRuntime = gSettingsRuntime

                    'set the variables
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginMail.comClass).SetVariables(gSettingsVariables)
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginMail.comClass).SetVariablesShared(gSettingsVariablesShared)
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginMail.comClass).SetVariableGroups(gSettingsGroups)
                    pValues = CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginMail.comClass).Properties(strCommand, pData, frmMain, False)
                Case "PluginNetwork"
                    'now create the plugin and call it!
                    CType(gPlugins(lPluginName), clsPlugin).Control = New pluginNetwork.comClass
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginNetwork.comClass).Settings = gSettings
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginNetwork.comClass).SettingsRuntime = gSettingsRuntime

                    'set the variables
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginNetwork.comClass).SetVariables(gSettingsVariables)
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginNetwork.comClass).SetVariablesShared(gSettingsVariablesShared)
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginNetwork.comClass).SetVariableGroups(gSettingsGroups)
                    pValues = CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginNetwork.comClass).Properties(strCommand, pData, frmMain, False)
                Case "PluginPDFtools"
                    'now create the plugin and call it!
                    CType(gPlugins(lPluginName), clsPlugin).Control = New pluginPDFtools.comClass
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginPDFtools.comClass).Settings = gSettings
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginPDFtools.comClass).SettingsRuntime = gSettingsRuntime

                    'set the variables
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginPDFtools.comClass).SetVariables(gSettingsVariables)
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginPDFtools.comClass).SetVariablesShared(gSettingsVariablesShared)
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginPDFtools.comClass).SetVariableGroups(gSettingsGroups)
                    pValues = CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginPDFtools.comClass).Properties(strCommand, pData, frmMain, False)
                Case "PluginSecureFTP"
                    'now create the plugin and call it!
                    CType(gPlugins(lPluginName), clsPlugin).Control = New pluginSecureFTP.comClass
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginSecureFTP.comClass).Settings = gSettings
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginSecureFTP.comClass).SettingsRuntime = gSettingsRuntime

                    'set the variables
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginSecureFTP.comClass).SetVariables(gSettingsVariables)
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginSecureFTP.comClass).SetVariablesShared(gSettingsVariablesShared)
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginSecureFTP.comClass).SetVariableGroups(gSettingsGroups)
                    pValues = CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginSecureFTP.comClass).Properties(strCommand, pData, frmMain, False)
                Case "PluginTools"
                    'now create the plugin and call it!
                    CType(gPlugins(lPluginName), clsPlugin).Control = New pluginTools.comClass
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginTools.comClass).Settings = gSettings
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginTools.comClass).SettingsRuntime = gSettingsRuntime

                    'set the variables
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginTools.comClass).SetVariables(gSettingsVariables)
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginTools.comClass).SetVariablesShared(gSettingsVariablesShared)
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginTools.comClass).SetVariableGroups(gSettingsGroups)
                    pValues = CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginTools.comClass).Properties(strCommand, pData, frmMain, False)
                Case "PluginWebServices"
                    'now create the plugin and call it!
                    CType(gPlugins(lPluginName), clsPlugin).Control = New pluginWebServices.comClass
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginWebServices.comClass).Settings = gSettings
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginWebServices.comClass).SettingsRuntime = gSettingsRuntime

                    'set the variables
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginWebServices.comClass).SetVariables(gSettingsVariables)
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginWebServices.comClass).SetVariablesShared(gSettingsVariablesShared)
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginWebServices.comClass).SetVariableGroups(gSettingsGroups)
                    pValues = CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginWebServices.comClass).Properties(strCommand, pData, frmMain, False)
                Case "PluginWindows"
                    'now create the plugin and call it!
                    CType(gPlugins(lPluginName), clsPlugin).Control = New pluginWindows.comClass
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginWindows.comClass).Settings = gSettings
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginWindows.comClass).SettingsRuntime = gSettingsRuntime

                    'set the variables
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginWindows.comClass).SetVariables(gSettingsVariables)
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginWindows.comClass).SetVariablesShared(gSettingsVariablesShared)
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginWindows.comClass).SetVariableGroups(gSettingsGroups)
                    pValues = CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginWindows.comClass).Properties(strCommand, pData, frmMain, False)
                Case Else
                    'now create the plugin and call it!
                    CType(gPlugins(lPluginName), clsPlugin).Control = CreateObject(CType(gPlugins(lPluginName), clsPlugin).classPath)
                    CType(gPlugins(lPluginName), clsPlugin).Control.Settings = gSettings
                    CType(gPlugins(lPluginName), clsPlugin).Control.SettingsRuntime = gSettingsRuntime

                    'set the variables
                    CType(gPlugins(lPluginName), clsPlugin).Control.SetVariables(gSettingsVariables)
                    CType(gPlugins(lPluginName), clsPlugin).Control.SetVariablesShared(gSettingsVariablesShared)
                    CType(gPlugins(lPluginName), clsPlugin).Control.SetVariableGroups(gSettingsGroups)

                    ' The late-bound call passes three arguments, without the False that the
                    ' early-bound branches add.
                    pValues = CType(gPlugins(lPluginName), clsPlugin).Control.Properties(strCommand, pData, frmMain)
            End Select
            Catch
                ' An instance created above is released before the error reaches the outer Catch.
                If lPlugin IsNot Nothing AndAlso lPlugin.Control IsNot Nothing AndAlso lPlugin.Control IsNot lPrevControl Then lPlugin.Control.Dispose()
                ' Throw without an argument rethrows the original exception to the outer Catch, so
                ' the user sees its message and the method returns an empty string. pValues is
                ' never read on this path.
                Throw
            End Try

            ' An empty result skips parsing and saving entirely, but the plugin's SettingsRuntime
            ' is still read back and the instance disposed.
            If pValues <> "" Then
                Try
                    ' Records are separated by "]::[", matched with text comparison. A trailing
                    ' separator leaves an empty last element: "A]::[" gives "A" and "", and the
                    ' check below skips the empty one.
                    Dim cVars As String() = Split(pValues, "]::[", -1, CompareMethod.Text)
                    For Each cVar As String In cVars
                        If cVar <> "" Then
                            Dim nVar As New clsVariable

                            ' A record whose text before its first "::" is empty, such as one
                            ' starting with "::", is ignored.
                            If Split(cVar, "::", -1, CompareMethod.Text)(0) <> "" Then
                                ' Splitting on MASTER_SEP_7 gives kind, name, value, group,
                                ' description and read-only flag at indexes 0 to 5. A record with
                                ' fewer than six fields throws IndexOutOfRangeException into the
                                ' Catch below.
                                nVar.varName = Split(cVar, MASTER_SEP_7, -1, CompareMethod.Text)(1)
                                nVar.varValue = Split(cVar, MASTER_SEP_7, -1, CompareMethod.Text)(2)
                                nVar.varGroup = Split(cVar, MASTER_SEP_7, -1, CompareMethod.Text)(3)
                                nVar.varDescription = Split(cVar, MASTER_SEP_7, -1, CompareMethod.Text)(4)
                                ' CBool accepts text such as True or False, or a number. Any other
                                ' text throws InvalidCastException and ends the loop, with earlier
                                ' records already added.
                                nVar.varReadOnly = CBool(Split(cVar, MASTER_SEP_7, -1, CompareMethod.Text)(5))
                                ' The last-update time is the moment of parsing, not a value
                                ' supplied by the plugin.
                                nVar.varLastUpdate = Date.Now
                                ' Here the record is split on the first character of MASTER_SEP_7
                                ' only. A leading field of exactly STD makes a local variable, and
                                ' any other kind makes a shared one.
                                If cVar.Split(CChar(MASTER_SEP_7))(0) = "STD" Then
                                    ' The variable name is the collection key. A name already
                                    ' present makes Add throw, and the Catch below then stops
                                    ' processing the remaining records.
                                    gVariables.Add(nVar, nVar.varName, Nothing, Nothing)
                                    ' The main form's dtVariables gets a matching row that also
                                    ' carries description and timestamp, keeping that table in
                                    ' step with gVariables.
                                    Dim newRow As DataRow = frmMain.dtVariables.NewRow
                                    newRow("varName") = nVar.varName
                                    newRow("varValue") = nVar.varValue
                                    newRow("varGroup") = nVar.varGroup
                                    newRow("varReadOnly") = nVar.varReadOnly
                                    newRow("varDescription") = nVar.varDescription
                                    newRow("varLastUpdate") = nVar.varLastUpdate
                                    frmMain.dtVariables.Rows.Add(newRow)
                                Else
                                    ' Shared variables follow the same path into gVariablesShared
                                    ' and dtSharedVariables.
                                    gVariablesShared.Add(nVar, nVar.varName, Nothing, Nothing)
                                    Dim newRow As DataRow = frmMain.dtSharedVariables.NewRow
                                    newRow("varName") = nVar.varName
                                    newRow("varValue") = nVar.varValue
                                    newRow("varGroup") = nVar.varGroup
                                    newRow("varReadOnly") = nVar.varReadOnly
                                    newRow("varDescription") = nVar.varDescription
                                    newRow("varLastUpdate") = nVar.varLastUpdate
                                    frmMain.dtSharedVariables.Rows.Add(newRow)
                                End If
                            End If
                        End If
                    Next
                    ' Runs once after all records, for both the local and the shared set,
                    ' whichever kinds were actually added. It is skipped if any record threw.
                    CheckSaveUserDefinedVariables(UserDefType.optLocal)
                    CheckSaveUserDefinedVariables(UserDefType.optShared)
                    ' The document is marked as changed only after a parse that completed without
                    ' an exception.
                    gDocument.Changed()
                Catch ex As Exception
                    ' The raw pValues is shown with the error message. The exception is not
                    ' rethrown, so the read-back and Dispose below still run and the method can
                    ' still return SetupData.
                    MessageBox.Show(ex.Message + vbNewLine + pValues)
                End Try
            End If
            ' The plugin's table replaces the global gSettingsRuntime, and it is read before
            ' Dispose is called on the same instance. Each branch must stay paired with its branch
            ' in the first Select.
            Select Case lPluginName
                Case "PluginCore"
                    'get the new updated
                    gSettingsRuntime = CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginCore.comClass).SettingsRuntime
                    ' Dispose is called on the instance created above, while the entry in gPlugins
                    ' still holds that reference.
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginCore.comClass).Dispose()
                ' The branches from here to PluginWindows mirror the PluginCore read-back and
                ' Dispose, each with its own comClass type.
                Case "PluginActiveDirectory"
                    'get the new updated
                    gSettingsRuntime = CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginActiveDirectory.comClass).SettingsRuntime
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginActiveDirectory.comClass).Dispose()
                Case "PluginDatabase"
                    'get the new updated
                    gSettingsRuntime = CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginDatabase.comClass).SettingsRuntime
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginDatabase.comClass).Dispose()
                Case "PluginFile"
                    'get the new updated
                    gSettingsRuntime = CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginFile.comClass).SettingsRuntime
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginFile.comClass).Dispose()
                Case "PluginFTP"
                    'get the new updated
                    gSettingsRuntime = CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginFTP.comClass).SettingsRuntime
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginFTP.comClass).Dispose()
                Case "PluginImaging"
                    'get the new updated
                    gSettingsRuntime = CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginImaging.comClass).SettingsRuntime
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginImaging.comClass).Dispose()
                Case "PluginIPtools"
                    'get the new updated
                    gSettingsRuntime = CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginIPtools.comClass).SettingsRuntime
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginIPtools.comClass).Dispose()
                Case "PluginMail"
                    'get the new updated
                    gSettingsRuntime = CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginMail.comClass).SettingsRuntime
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginMail.comClass).Dispose()
                Case "PluginNetwork"
                    'get the new updated
                    gSettingsRuntime = CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginNetwork.comClass).SettingsRuntime
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginNetwork.comClass).Dispose()
                Case "PluginPDFtools"
                    'get the new updated
                    gSettingsRuntime = CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginPDFtools.comClass).SettingsRuntime
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginPDFtools.comClass).Dispose()
                Case "PluginSecureFTP"
                    'get the new updated
                    gSettingsRuntime = CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginSecureFTP.comClass).SettingsRuntime
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginSecureFTP.comClass).Dispose()
                Case "PluginTools"
                    'get the new updated
                    gSettingsRuntime = CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginTools.comClass).SettingsRuntime
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginTools.comClass).Dispose()
                Case "PluginWebServices"
                    'get the new updated
                    gSettingsRuntime = CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginWebServices.comClass).SettingsRuntime
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginWebServices.comClass).Dispose()
                Case "PluginWindows"
                    'get the new updated
                    gSettingsRuntime = CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginWindows.comClass).SettingsRuntime
                    CType(CType(gPlugins(lPluginName), clsPlugin).Control, pluginWindows.comClass).Dispose()
                Case Else
                    'get the new updated
                    gSettingsRuntime = CType(gPlugins(lPluginName), clsPlugin).Control.SettingsRuntime
                    ' Late-bound read-back and Dispose for plugins created from classPath,
                    ' resolved at run time like their creation.
                    CType(gPlugins(lPluginName), clsPlugin).Control.Dispose()
            End Select
            ' Both flags are read from row 0 of the table the plugin handed back. A missing row,
            ' or a SetupCanceled value that CBool cannot convert, throws, and the outer Catch
            ' reports it, giving an empty result.
            If Not CBool(gSettingsRuntime.Rows(0).Item("SetupCanceled")) Then
                ' SetupData is converted with ToString, so a DBNull value also yields an empty
                ' string.
                Return gSettingsRuntime.Rows(0).Item("SetupData").ToString()
            Else
                Return ""
            End If
        Catch ex As Exception
            ' Any failure is reported under the SetupPlugin title, and control then falls through
            ' to return an empty string.
            MessageBox.Show(ex.Message, "SetupPlugin", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return ""
    End Function

#End Region
End Module
