' Builds the program's plugin catalog and category list from scratch each time it runs. It fills
' the shared collections gPlugins and gCategories and the small and large image lists on frmMain.
' Built-in commands are registered first. Next, each bundled plugin pack is asked for its modules,
' and then each COM DLL found in the Plugins folder, each adding one pack entry plus one entry per
' visible module. Whether an entry is marked registered comes from gInfo, from gTriggers, or from
' the pack's own Registered property. Categories are then seeded, completed from the plugins'
' category lists, pruned of unused names and sorted, and "Workflow" is finally pinned in first
' place.
Partial Module modManagerCommon

    ''' <summary>
    ''' Both collections are replaced with new ones at the start, so a repeat call discards earlier
    ''' entries instead of adding to them. Any exception that the per-DLL handler does not catch
    ''' ends the whole load at that point. It leaves gPlugins and gCategories only partly filled and
    ''' is reported in a message box owned by the splash form. A duplicate collection key on any Add
    ''' is one such case.
    ''' </summary>
    Friend Sub LoadPlugins()
        ' Holds the file name of the external DLL being processed, so that both error messages can
        ' say which one failed. It stays empty while the built-in entries and bundled packs load,
        ' and is cleared again once the DLL loop ends.
        Dim CurrentPlugin As String = ""

        Try

            ' The collection stores a reference to each object added, not a copy. Every block
            ' therefore assigns a fresh clsPlugin to p before setting fields; reusing the old
            ' object would silently change the entry already added.
            Dim p As New clsPlugin
            Dim cat As New clsCategory
            ' Late-bound holder for the object created from each external DLL. Its members are
            ' resolved only at run time, so a DLL class lacking Init, Registered, ModCount or the
            ' image lists throws inside that DLL's own Try block.
            Dim obj As Object
            Dim sOperators As String
            ' Starts empty so that the concatenation below has a defined starting value even when
            ' the operator list has no items.
            sOperators = ""

            ' Joins every operator shown in the DoWhile command's combo box, lower-cased and
            ' without separators. For example, items "Equals" and "Contains" would give
            ' "equalscontains". The result is later stored as search metadata on several workflow
            ' entries.
            For Each tItem As String In frmCommandDoWhile.cmbOperator.Items
                sOperators &= tItem.ToLower
            Next

            ' The unpacked key list is wrapped in "::" on both sides. A search for "::X::" then
            ' matches whole entries only, including the first and last one. For example, with the
            ' list "K1::K2" the text becomes "::K1::K2::", so "::K2::" is found but "::K::" is
            ' not.
            Dim sKey As String = "::" & UnZip(gInfo.lApiKeyList, True) & "::"

            ' Fresh collections. Entries are keyed by upper-case command names, and VB Collection
            ' keys are compared without regard to case, so no two entries may share a command
            ' name.
            gPlugins = New Collection
            gCategories = New Collection

            '----- Internal Plugins -----
            p = New clsPlugin
            ' Built-in entries are keyed by the upper-case command and store the same text in
            ' MyKey. Images are later added to frmMain's image lists under the unchanged Command,
            ' so the command spelling here is also the image key.
            p.Command = "BackupConfig"
            p.MetaData = ""
            p.MyKey = p.Command.ToUpper
            p.Category = "Tools"
            ' This entry takes its icons from its own command form, while most built-in entries
            ' take theirs from the shared picture boxes on frmLib.
            p.IconSmall = frmCommandBackupConfig.picIconSmall.Image
            p.IconLarge = frmCommandBackupConfig.picIcon.Image
            p.isInternal = True
            p.Version = Application.ProductVersion
            p.Info = "Core Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            ' Core workflow and tool entries are marked registered without any license check,
            ' unlike the tracking and database entries further down.
            p.Registered = True
            gPlugins.Add(p, p.Command.ToUpper)

            p = New clsPlugin
            p.Command = "CollectErrors"
            p.MetaData = ""
            p.MyKey = p.Command.ToUpper
            p.Category = "Workflow"
            ' Category "Workflow" on these entries is what places them under the Workflow category
            ' that is pinned first at the end.
            p.IconSmall = frmLib.picCollectErrorsSmall.Image
            p.IconLarge = frmLib.picCollectErrorsLarge.Image
            p.isInternal = True
            p.Version = Application.ProductVersion
            p.Info = "Core Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            p.Registered = True
            gPlugins.Add(p, p.Command.ToUpper)


            p = New clsPlugin
            p.Command = "DoWhile"
            ' Gets the operator text collected above as metadata, so searching for an operator
            ' word can find this command.
            p.MetaData = sOperators
            p.MyKey = p.Command.ToUpper
            p.Category = "Workflow"
            p.IconSmall = frmLib.picDoWhileSmall.Image
            p.IconLarge = frmLib.picDoWhileLarge.Image
            p.isInternal = True
            p.Version = Application.ProductVersion
            p.Info = "Core Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            p.Registered = True
            ' IncludeSetup is set to False only on some workflow entries. Entries that never
            ' assign it keep whatever default clsPlugin gives it.
            p.IncludeSetup = False
            gPlugins.Add(p, p.Command.ToUpper)

            p = New clsPlugin
            p.Command = "ForkWorkflow"
            ' Literal metadata word for this command, used in the same way as the operator text on
            ' the conditional commands.
            p.MetaData = "subroutine"
            p.MyKey = p.Command.ToUpper
            p.Category = "Workflow"
            p.IconSmall = frmLib.picForkWorkflowSmall.Image
            p.IconLarge = frmLib.picForkWorkflowLarge.Image
            p.isInternal = True
            p.Version = Application.ProductVersion
            p.Info = "Core Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            p.Registered = True
            p.IncludeSetup = False
            gPlugins.Add(p, p.Command.ToUpper)

            p = New clsPlugin
            p.Command = "ForNext"
            ' ForNext and ForEach share the same "loop" metadata, so one search word finds both.
            p.MetaData = "loop"
            p.MyKey = p.Command.ToUpper
            p.Category = "Workflow"
            p.IconSmall = frmLib.picForNextSmall.Image
            p.IconLarge = frmLib.picForNextLarge.Image
            p.isInternal = True
            p.Version = Application.ProductVersion
            p.Info = "Core Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            p.Registered = True
            p.IncludeSetup = False
            gPlugins.Add(p, p.Command.ToUpper)

            p = New clsPlugin
            p.Command = "IfThenElse"
            ' Uses the same operator text as DoWhile, so both conditional commands appear for the
            ' same operator search terms.
            p.MetaData = sOperators
            p.MyKey = p.Command.ToUpper
            p.Category = "Workflow"
            p.IconSmall = frmLib.picIfThenElseSmall.Image
            p.IconLarge = frmLib.picIfThenElseLarge.Image
            p.isInternal = True
            p.Version = Application.ProductVersion
            p.Info = "Core Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            p.Registered = True
            p.IncludeSetup = False
            gPlugins.Add(p, p.Command.ToUpper)

            p = New clsPlugin
            p.Command = "LoadConfig"
            p.MetaData = ""
            p.MyKey = p.Command.ToUpper
            p.Category = "Workflow"
            p.IconSmall = frmLib.picLoadConfigSmall.Image
            p.IconLarge = frmLib.picLoadConfigLarge.Image
            p.isInternal = True
            p.Version = Application.ProductVersion
            p.Info = "Core Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            p.Registered = True
            gPlugins.Add(p, p.Command.ToUpper)

            p = New clsPlugin
            p.Command = "LogControl"
            p.MetaData = "logging"
            p.MyKey = p.Command.ToUpper
            p.Category = "Workflow"
            p.IconSmall = frmLib.picLogControlSmall.Image
            p.IconLarge = frmLib.picLogControlLarge.Image
            p.isInternal = True
            p.Version = Application.ProductVersion
            p.Info = "Core Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            p.Registered = True
            gPlugins.Add(p, p.Command.ToUpper)


            p = New clsPlugin
            p.Command = "OnCondition"
            ' Metadata is "branch" followed directly by the operator text with no separator. With
            ' the example operators above it would be "branchequalscontains".
            p.MetaData = "branch" & sOperators
            p.MyKey = p.Command.ToUpper
            p.Category = "Workflow"
            p.IconSmall = frmLib.picOnConditionSmall.Image
            p.IconLarge = frmLib.picOnConditionLarge.Image
            p.isInternal = True
            p.Version = Application.ProductVersion
            p.Info = "Core Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            p.Registered = True
            p.IncludeSetup = False
            gPlugins.Add(p, p.Command.ToUpper)

            p = New clsPlugin
            p.Command = "ErrorAction"
            p.MetaData = ""
            p.MyKey = p.Command.ToUpper
            p.Category = "Workflow"
            p.IconSmall = frmLib.picErrorActionSmall.Image
            p.IconLarge = frmLib.picErrorActionLarge.Image
            p.isInternal = True
            p.Version = Application.ProductVersion
            p.Info = "Core Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            p.Registered = True
            p.IncludeSetup = False
            ' The icon fields must be set on every entry, because the icon loop near the end adds
            ' IconSmall and IconLarge for each entry with a Command to the image lists.
            gPlugins.Add(p, p.Command.ToUpper)


            p = New clsPlugin
            p.Command = "AbortWorkflowTree"
            p.MetaData = ""
            p.MyKey = p.Command.ToUpper
            p.Category = "Workflow"
            p.IconSmall = frmLib.picAbortWorkflowTreeSmall.Image
            p.IconLarge = frmLib.picAbortWorkflowTreeLarge.Image
            p.isInternal = True
            p.Version = Application.ProductVersion
            p.Info = "Core Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            p.Registered = True
            p.IncludeSetup = False
            gPlugins.Add(p, p.Command.ToUpper)

            p = New clsPlugin
            p.Command = "Reschedule"
            p.MetaData = ""
            p.MyKey = p.Command.ToUpper
            p.Category = "Workflow"
            p.IconSmall = frmLib.picReScheduleSmall.Image
            p.IconLarge = frmLib.picReScheduleLarge.Image
            p.isInternal = True
            p.Version = Application.ProductVersion
            p.Info = "Core Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            p.Registered = True
            ' Reschedule leaves IncludeSetup unset, unlike the neighbouring workflow entries that
            ' set it to False.
            gPlugins.Add(p, p.Command.ToUpper)

            p = New clsPlugin
            p.Command = "RestartDaemon"
            p.MetaData = ""
            p.MyKey = p.Command.ToUpper
            p.Category = "Workflow"
            p.IconSmall = frmLib.picRestartDaemonSmall.Image
            p.IconLarge = frmLib.picRestartDaemonLarge.Image
            p.isInternal = True
            p.Version = Application.ProductVersion
            p.Info = "Core Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            p.Registered = True
            gPlugins.Add(p, p.Command.ToUpper)


            p = New clsPlugin
            p.Command = "SelectCase"
            p.MetaData = ""
            p.MyKey = p.Command.ToUpper
            p.Category = "Workflow"
            p.IconSmall = frmLib.picSelectCaseSmall.Image
            p.IconLarge = frmLib.picSelectCaseLarge.Image
            p.isInternal = True
            p.Version = Application.ProductVersion
            p.Info = "Core Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            p.Registered = True
            p.IncludeSetup = False
            gPlugins.Add(p, p.Command.ToUpper)

            p = New clsPlugin
            p.Command = "StopDaemon"
            p.MetaData = ""
            p.MyKey = p.Command.ToUpper
            p.Category = "Workflow"
            ' The picture box names for StopDaemon follow a different naming pattern on frmLib;
            ' the entry reads them like any other.
            p.IconSmall = frmLib.picIconSmallStopDaemon.Image
            p.IconLarge = frmLib.picIconStopDaemon.Image
            p.isInternal = True
            p.Version = Application.ProductVersion
            p.Info = "Core Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            p.Registered = True
            gPlugins.Add(p, p.Command.ToUpper)

            p = New clsPlugin
            p.Command = "ForEach"
            p.MetaData = "loop"
            p.MyKey = p.Command.ToUpper
            p.Category = "Workflow"
            p.IconSmall = frmLib.picForEachSmall.Image
            p.IconLarge = frmLib.picForEachLarge.Image
            p.isInternal = True
            p.Version = Application.ProductVersion
            p.Info = "Core Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            p.Registered = True
            p.IncludeSetup = False
            gPlugins.Add(p, p.Command.ToUpper)

            p = New clsPlugin
            p.Command = "SetWorkflow"
            p.MetaData = "runtime"
            p.MyKey = p.Command.ToUpper
            p.Category = "Workflow"
            p.IconSmall = frmLib.picSetWorkflowSmall.Image
            p.IconLarge = frmLib.picSetWorkflowLarge.Image
            p.isInternal = True
            p.Version = Application.ProductVersion
            p.Info = "Core Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            p.Registered = True
            gPlugins.Add(p, p.Command.ToUpper)

            p = New clsPlugin
            p.Command = "JobTicket"
            ' JobTicket sits under "Tools" but carries workflow-style metadata, "webforms", for
            ' search.
            p.MetaData = "webforms"
            p.MyKey = p.Command.ToUpper
            p.Category = "Tools"
            p.IconSmall = frmLib.picJobTicketSmall.Image
            p.IconLarge = frmLib.picJobTicketLarge.Image
            p.isInternal = True
            p.Version = Application.ProductVersion
            p.Info = "Core Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            p.Registered = True
            gPlugins.Add(p, p.Command.ToUpper)


            p = New clsPlugin
            ' The tracking entries form their own category and Info text. Their registration
            ' follows gInfo.DBO rather than being fixed to True.
            p.Command = "Tracking"
            p.MetaData = ""
            p.MyKey = p.Command.ToUpper
            p.Category = "Tracking"
            p.IconSmall = frmLib.picIconTrackingSmall.Image
            p.IconLarge = frmLib.picIconTrackingLarge.Image
            p.isInternal = True
            p.Version = Application.ProductVersion
            p.Info = "Tracking Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            ' Every tracking and database entry copies the same gInfo.DBO flag, so one license
            ' value switches all of them at once.
            p.Registered = gInfo.DBO
            gPlugins.Add(p, p.Command.ToUpper)

            p = New clsPlugin
            p.Command = "TrackingAddFlow"
            p.MetaData = ""
            p.MyKey = p.Command.ToUpper
            p.Category = "Tracking"
            p.IconSmall = frmLib.picTrackingAddFlowSmall.Image
            p.IconLarge = frmLib.picTrackingAddFlowLarge.Image
            p.isInternal = True
            p.Version = Application.ProductVersion
            p.Info = "Tracking Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            p.Registered = gInfo.DBO
            gPlugins.Add(p, p.Command.ToUpper)

            p = New clsPlugin
            p.Command = "TrackingDeleteFlow"
            p.MetaData = ""
            p.MyKey = p.Command.ToUpper
            p.Category = "Tracking"
            p.IconSmall = frmLib.picTrackingDeleteFlowSmall.Image
            p.IconLarge = frmLib.picTrackingDeleteFlowLarge.Image
            p.isInternal = True
            p.Version = Application.ProductVersion
            p.Info = "Tracking Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            p.Registered = gInfo.DBO
            gPlugins.Add(p, p.Command.ToUpper)

            p = New clsPlugin
            p.Command = "TrackingAddGroup"
            p.MetaData = ""
            p.MyKey = p.Command.ToUpper
            p.Category = "Tracking"
            ' Group entries reuse the flow add and delete pictures. Each still has its own image
            ' key, because images are stored under the command name.
            p.IconSmall = frmLib.picTrackingAddFlowSmall.Image
            p.IconLarge = frmLib.picTrackingAddFlowLarge.Image
            p.isInternal = True
            p.Version = Application.ProductVersion
            p.Info = "Tracking Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            p.Registered = gInfo.DBO
            gPlugins.Add(p, p.Command.ToUpper)

            p = New clsPlugin
            p.Command = "TrackingDeleteGroup"
            p.MetaData = ""
            p.MyKey = p.Command.ToUpper
            p.Category = "Tracking"
            p.IconSmall = frmLib.picTrackingDeleteFlowSmall.Image
            p.IconLarge = frmLib.picTrackingDeleteFlowLarge.Image
            p.isInternal = True
            p.Version = Application.ProductVersion
            p.Info = "Tracking Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            p.Registered = gInfo.DBO
            gPlugins.Add(p, p.Command.ToUpper)


            p = New clsPlugin
            p.Command = "TrackingUpdateJob"
            p.MetaData = ""
            p.MyKey = p.Command.ToUpper
            p.Category = "Tracking"
            p.IconSmall = frmLib.picTrackingUpdateJobSmall.Image
            p.IconLarge = frmLib.picTrackingUpdateJobLarge.Image
            p.isInternal = True
            p.Version = Application.ProductVersion
            p.Info = "Tracking Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            p.Registered = gInfo.DBO
            gPlugins.Add(p, p.Command.ToUpper)

            p = New clsPlugin
            p.Command = "TrackingUpdateStep"
            p.MetaData = ""
            p.MyKey = p.Command.ToUpper
            p.Category = "Tracking"
            ' TrackingUpdateStep and TrackingUpdateFlow reuse the UpdateJob pictures; only the key
            ' differs.
            p.IconSmall = frmLib.picTrackingUpdateJobSmall.Image
            p.IconLarge = frmLib.picTrackingUpdateJobLarge.Image
            p.isInternal = True
            p.Version = Application.ProductVersion
            p.Info = "Tracking Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            p.Registered = gInfo.DBO
            gPlugins.Add(p, p.Command.ToUpper)

            p = New clsPlugin
            p.Command = "TrackingUpdateFlow"
            p.MetaData = ""
            p.MyKey = p.Command.ToUpper
            p.Category = "Tracking"
            p.IconSmall = frmLib.picTrackingUpdateJobSmall.Image
            p.IconLarge = frmLib.picTrackingUpdateJobLarge.Image
            p.isInternal = True
            p.Version = Application.ProductVersion
            p.Info = "Tracking Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            p.Registered = gInfo.DBO
            gPlugins.Add(p, p.Command.ToUpper)


            p = New clsPlugin
            ' The database entries below share Category "Database", Info "Database Plugin
            ' Pack:native" and the DBO registration flag.
            p.Command = "OpenDatabase"
            p.MetaData = ""
            p.MyKey = p.Command.ToUpper
            p.Category = "Database"
            p.IconSmall = frmLib.picOpenDatabaseSmall.Image
            p.IconLarge = frmLib.picOpenDatabaseLarge.Image
            p.isInternal = True
            p.Version = Application.ProductVersion
            p.Info = "Database Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            p.Registered = gInfo.DBO
            gPlugins.Add(p, p.Command.ToUpper)

            p = New clsPlugin
            p.Command = "QueryDatabase"
            p.MetaData = ""
            p.MyKey = p.Command.ToUpper
            p.Category = "Database"
            p.IconSmall = frmLib.picQueryDatabaseSmall.Image
            p.IconLarge = frmLib.picQueryDatabaseLarge.Image
            p.isInternal = True
            p.Version = Application.ProductVersion
            p.Info = "Database Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            p.Registered = gInfo.DBO
            gPlugins.Add(p, p.Command.ToUpper)

            p = New clsPlugin
            p.Command = "Excel2DB"
            p.MetaData = ""
            p.MyKey = p.Command.ToUpper
            p.Category = "Database"
            p.IconSmall = frmLib.picExcel2DBSmall.Image
            p.IconLarge = frmLib.picExcel2DBLarge.Image
            p.isInternal = True
            p.Version = Application.ProductVersion
            p.Info = "Database Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            p.Registered = gInfo.DBO
            gPlugins.Add(p, p.Command.ToUpper)

            p = New clsPlugin
            p.Command = "CSV2DB"
            p.MetaData = ""
            p.MyKey = p.Command.ToUpper
            p.Category = "Database"
            ' CSV2DB reuses the Excel2DB pictures but gets its own key and image list entry.
            p.IconSmall = frmLib.picExcel2DBSmall.Image
            p.IconLarge = frmLib.picExcel2DBLarge.Image
            p.isInternal = True
            p.Version = Application.ProductVersion
            p.Info = "Database Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            p.Registered = gInfo.DBO
            gPlugins.Add(p, p.Command.ToUpper)

            p = New clsPlugin
            p.Command = "CloseHandle"
            ' The metadata word "database" lets this generic close command turn up in searches for
            ' database steps.
            p.MetaData = "database"
            p.MyKey = p.Command.ToUpper
            p.Category = "Database"
            p.IconSmall = frmLib.picCloseHandleSmall.Image
            p.IconLarge = frmLib.picCloseHandleLarge.Image
            p.isInternal = True
            p.Version = Application.ProductVersion
            p.Info = "Database Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            p.Registered = gInfo.DBO
            gPlugins.Add(p, p.Command.ToUpper)

            p = New clsPlugin
            p.Command = "rsMoveFirst"
            ' Recordset-handling entries share the metadata word "recordset" so they can be found
            ' together.
            p.MetaData = "recordset"
            p.MyKey = p.Command.ToUpper
            p.Category = "Database"
            p.IconSmall = frmLib.picrsMoveFirstSmall.Image
            p.IconLarge = frmLib.picrsMoveFirstLarge.Image
            p.isInternal = True
            p.Version = Application.ProductVersion
            p.Info = "Database Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            p.Registered = gInfo.DBO
            gPlugins.Add(p, p.Command.ToUpper)

            p = New clsPlugin
            p.Command = "rsGetTable"
            p.MetaData = "recordset"
            p.MyKey = p.Command.ToUpper
            p.Category = "Database"
            ' rsGetTable, rsGetTables, rsGetColumns and rsReport all reuse the rsFileList
            ' pictures.
            p.IconSmall = frmLib.picrsFileListSmall.Image
            p.IconLarge = frmLib.picrsFileListLarge.Image
            p.isInternal = True
            p.Version = Application.ProductVersion
            p.Info = "Database Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            p.Registered = gInfo.DBO
            gPlugins.Add(p, p.Command.ToUpper)

            p = New clsPlugin
            p.Command = "rsGetTables"
            p.MetaData = "recordset"
            p.MyKey = p.Command.ToUpper
            p.Category = "Database"
            p.IconSmall = frmLib.picrsFileListSmall.Image
            p.IconLarge = frmLib.picrsFileListLarge.Image
            p.isInternal = True
            p.Version = Application.ProductVersion
            p.Info = "Database Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            p.Registered = gInfo.DBO
            gPlugins.Add(p, p.Command.ToUpper)

            p = New clsPlugin
            p.Command = "rsGetColumns"
            p.MetaData = "recordset"
            p.MyKey = p.Command.ToUpper
            p.Category = "Database"
            p.IconSmall = frmLib.picrsFileListSmall.Image
            p.IconLarge = frmLib.picrsFileListLarge.Image
            p.isInternal = True
            p.Version = Application.ProductVersion
            p.Info = "Database Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            p.Registered = gInfo.DBO
            gPlugins.Add(p, p.Command.ToUpper)

            p = New clsPlugin
            p.Command = "rsMoveNext"
            p.MetaData = "recordset"
            p.MyKey = p.Command.ToUpper
            p.Category = "Database"
            p.IconSmall = frmLib.picrsMoveNextSmall.Image
            p.IconLarge = frmLib.picrsMoveNextLarge.Image
            p.isInternal = True
            p.Version = Application.ProductVersion
            p.Info = "Database Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            p.Registered = gInfo.DBO
            gPlugins.Add(p, p.Command.ToUpper)

            p = New clsPlugin
            p.Command = "rsMoveTo"
            p.MetaData = "recordset"
            p.MyKey = p.Command.ToUpper
            p.Category = "Database"
            p.IconSmall = frmLib.picrsMoveNextSmall.Image
            p.IconLarge = frmLib.picrsMoveNextLarge.Image
            p.isInternal = True
            p.Version = Application.ProductVersion
            p.Info = "Database Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            p.Registered = gInfo.DBO
            gPlugins.Add(p, p.Command.ToUpper)

            p = New clsPlugin
            p.Command = "VisualExporter"
            p.MetaData = ""
            p.MyKey = p.Command.ToUpper
            p.Category = "Database"
            p.IconSmall = frmLib.picVisualExporterSmall.Image
            p.IconLarge = frmLib.picVisualExporterLarge.Image
            p.isInternal = True
            p.Version = Application.ProductVersion
            p.Info = "Database Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            p.Registered = gInfo.DBO
            gPlugins.Add(p, p.Command.ToUpper)

            p = New clsPlugin
            p.Command = "rsOutput2Database"
            p.MetaData = ""
            p.MyKey = p.Command.ToUpper
            p.Category = "Database"
            p.IconSmall = frmLib.picOutput2DatabaseSmall.Image
            p.IconLarge = frmLib.picOutput2DatabaseLarge.Image
            p.isInternal = True
            p.Version = Application.ProductVersion
            p.Info = "Database Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            p.Registered = gInfo.DBO
            gPlugins.Add(p, p.Command.ToUpper)

            p = New clsPlugin
            p.Command = "rsOutput2File"
            p.MetaData = ""
            p.MyKey = p.Command.ToUpper
            p.Category = "Database"
            p.IconSmall = frmLib.picOutput2FileSmall.Image
            p.IconLarge = frmLib.picOutput2FileLarge.Image
            p.isInternal = True
            p.Version = Application.ProductVersion
            p.Info = "Database Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            p.Registered = gInfo.DBO
            gPlugins.Add(p, p.Command.ToUpper)

            p = New clsPlugin
            p.Command = "WriteBlob2File"
            p.MetaData = ""
            p.MyKey = p.Command.ToUpper
            p.Category = "Database"
            p.IconSmall = frmLib.picOutput2DatabaseSmall.Image
            p.IconLarge = frmLib.picOutput2DatabaseLarge.Image
            p.isInternal = True
            p.Version = Application.ProductVersion
            p.Info = "Database Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            p.Registered = gInfo.DBO
            gPlugins.Add(p, p.Command.ToUpper)

            p = New clsPlugin
            p.Command = "UpdateWebConfig"
            p.MetaData = ""
            p.MyKey = p.Command.ToUpper
            p.Category = "Database"
            ' Like BackupConfig, UpdateWebConfig takes its icons from its own command form instead
            ' of frmLib.
            p.IconSmall = frmCommandUpdateWebConfig.picIconSmall.Image
            p.IconLarge = frmCommandUpdateWebConfig.picIcon.Image
            p.isInternal = True
            p.Version = Application.ProductVersion
            p.Info = "Database Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            p.Registered = gInfo.DBO
            gPlugins.Add(p, p.Command.ToUpper)

            p = New clsPlugin
            p.Command = "BeginTransaction"
            p.MetaData = ""
            p.MyKey = p.Command.ToUpper
            p.Category = "Database"
            p.IconSmall = frmLib.picBeginTransactionSmall.Image
            p.IconLarge = frmLib.picBeginTransactionLarge.Image
            p.isInternal = True
            p.Version = Application.ProductVersion
            p.Info = "Database Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            p.Registered = gInfo.DBO
            gPlugins.Add(p, p.Command.ToUpper)

            p = New clsPlugin
            p.Command = "CommitTransaction"
            p.MetaData = ""
            p.MyKey = p.Command.ToUpper
            p.Category = "Database"
            p.IconSmall = frmLib.picCommitTransactionSmall.Image
            p.IconLarge = frmLib.picCommitTransactionLarge.Image
            p.isInternal = True
            p.Version = Application.ProductVersion
            p.Info = "Database Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            p.Registered = gInfo.DBO
            gPlugins.Add(p, p.Command.ToUpper)

            p = New clsPlugin
            p.Command = "RollbackTransaction"
            p.MetaData = ""
            p.MyKey = p.Command.ToUpper
            p.Category = "Database"
            p.IconSmall = frmLib.picRollbackTransactionSmall.Image
            p.IconLarge = frmLib.picRollbackTransactionLarge.Image
            p.isInternal = True
            p.Version = Application.ProductVersion
            p.Info = "Database Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            p.Registered = gInfo.DBO
            gPlugins.Add(p, p.Command.ToUpper)

            p = New clsPlugin
            p.Command = "XMLimport"
            p.MetaData = ""
            p.MyKey = p.Command.ToUpper
            ' The category decides where the entry appears, so XMLimport is shown under "XML" even
            ' though its Info names the database pack.
            p.Category = "XML"
            p.IconSmall = frmLib.picXMLimportSmall.Image
            p.IconLarge = frmLib.picXMLimportLarge.Image
            p.isInternal = True
            p.Version = Application.ProductVersion
            p.Info = "Database Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            p.Registered = gInfo.DBO
            gPlugins.Add(p, p.Command.ToUpper)

            p = New clsPlugin
            p.Command = "ADinfo"
            p.MetaData = "activedirectory"
            p.MyKey = p.Command.ToUpper
            ' Category names are matched by exact text later. This one, with its space, must match
            ' the seeded "Active Directory" category to share its icons.
            p.Category = "Active Directory"
            p.IconSmall = frmLib.picADinfoSmall.Image
            p.IconLarge = frmLib.picADinfoLarge.Image
            p.isInternal = True
            p.Version = Application.ProductVersion
            p.Info = "Active Directory Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            p.Registered = gInfo.DBO
            gPlugins.Add(p, p.Command.ToUpper)

            p = New clsPlugin
            p.Command = "ReadEventLog"
            p.MetaData = ""
            p.MyKey = p.Command.ToUpper
            ' "Windows" is also one of the seeded categories below, so this entry keeps the
            ' category from being pruned even when no external Windows module exists.
            p.Category = "Windows"
            p.IconSmall = frmLib.picReadEventLogSmall.Image
            p.IconLarge = frmLib.picReadEventLogLarge.Image
            p.isInternal = True
            p.Version = Application.ProductVersion
            p.Info = "Windows Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            p.Registered = gInfo.DBO
            gPlugins.Add(p, p.Command.ToUpper)


            p = New clsPlugin
            p.Command = "RunStoredProcedure"
            p.MetaData = ""
            p.MyKey = p.Command.ToUpper
            p.Category = "Database"
            p.IconSmall = frmLib.picRunStoredProcedureSmall.Image
            p.IconLarge = frmLib.picRunStoredProcedureLarge.Image
            p.isInternal = True
            p.Version = Application.ProductVersion
            p.Info = "Database Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            p.Registered = gInfo.DBO
            gPlugins.Add(p, p.Command.ToUpper)

            p = New clsPlugin
            p.Command = "rsOutput2Log"
            p.MetaData = ""
            p.MyKey = p.Command.ToUpper
            p.Category = "Database"
            p.IconSmall = frmLib.picrsOutput2LogSmall.Image
            p.IconLarge = frmLib.picrsOutput2LogLarge.Image
            p.isInternal = True
            p.Version = Application.ProductVersion
            p.Info = "Database Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            p.Registered = gInfo.DBO
            gPlugins.Add(p, p.Command.ToUpper)

            p = New clsPlugin
            p.Command = "rsFileList"
            p.MetaData = "recordset"
            p.MyKey = p.Command.ToUpper
            p.Category = "Database"
            p.IconSmall = frmLib.picrsFileListSmall.Image
            p.IconLarge = frmLib.picrsFileListLarge.Image
            p.isInternal = True
            p.Version = Application.ProductVersion
            p.Info = "Database Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            p.Registered = gInfo.DBO
            gPlugins.Add(p, p.Command.ToUpper)

            p = New clsPlugin
            p.Command = "rsReport"
            p.MetaData = "recordset"
            p.MyKey = p.Command.ToUpper
            p.Category = "Database"
            p.IconSmall = frmLib.picrsFileListSmall.Image
            p.IconLarge = frmLib.picrsFileListLarge.Image
            p.isInternal = True
            p.Version = Application.ProductVersion
            p.Info = "Database Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            p.Registered = gInfo.DBO
            gPlugins.Add(p, p.Command.ToUpper)

            p = New clsPlugin
            p.Command = "rsFunction"
            p.MetaData = "recordset"
            p.MyKey = p.Command.ToUpper
            p.Category = "Database"
            p.IconSmall = frmLib.picrsFunctionSmall.Image
            p.IconLarge = frmLib.picrsFunctionLarge.Image
            p.isInternal = True
            p.Version = Application.ProductVersion
            p.Info = "Database Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            p.Registered = gInfo.DBO
            gPlugins.Add(p, p.Command.ToUpper)

            p = New clsPlugin
            p.Command = "rsExport2File"
            p.MetaData = "recordset"
            p.MyKey = p.Command.ToUpper
            p.Category = "Database"
            p.IconSmall = frmLib.picrsExport2FileSmall.Image
            p.IconLarge = frmLib.picrsExport2FileLarge.Image
            p.isInternal = True
            p.Version = Application.ProductVersion
            p.Info = "Database Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            p.Registered = gInfo.DBO
            gPlugins.Add(p, p.Command.ToUpper)


            p = New clsPlugin
            p.Command = "FTPlist"
            p.MetaData = ""
            p.MyKey = p.Command.ToUpper
            p.Category = "FTP"
            p.IconSmall = frmLib.picFTPlistSmall.Image
            p.IconLarge = frmLib.picFTPlistLarge.Image
            p.isInternal = True
            p.Version = Application.ProductVersion
            p.Info = "FTP Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            ' FTP list registration is copied from the "FTP" trigger. gTriggers must therefore be
            ' filled before LoadPlugins runs, and without that trigger the entry is unregistered.
            If TriggerExists("FTP") Then
                p.Registered = DirectCast(gTriggers.Item("FTP"), clsTrigger).Registered
            Else
                p.Registered = False
            End If
            gPlugins.Add(p, p.Command.ToUpper)

            p = New clsPlugin
            ' The secure FTP list entries also read the "FTP" trigger, so all three FTP list
            ' commands share one registration state.
            p.Command = "FTPSlist"
            p.MetaData = ""
            p.MyKey = p.Command.ToUpper
            p.Category = "SecureFTP"
            p.IconSmall = frmLib.picFTPlistSmall.Image
            p.IconLarge = frmLib.picFTPlistLarge.Image
            p.isInternal = True
            p.Version = Application.ProductVersion
            p.Info = "Secure FTP Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            If TriggerExists("FTP") Then
                p.Registered = DirectCast(gTriggers.Item("FTP"), clsTrigger).Registered
            Else
                p.Registered = False
            End If
            gPlugins.Add(p, p.Command.ToUpper)

            p = New clsPlugin
            p.Command = "SFTPlist"
            p.MetaData = ""
            p.MyKey = p.Command.ToUpper
            p.Category = "SecureFTP"
            p.IconSmall = frmLib.picFTPlistSmall.Image
            p.IconLarge = frmLib.picFTPlistLarge.Image
            p.isInternal = True
            p.Version = Application.ProductVersion
            p.Info = "Secure FTP Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            If TriggerExists("FTP") Then
                p.Registered = DirectCast(gTriggers.Item("FTP"), clsTrigger).Registered
            Else
                p.Registered = False
            End If
            gPlugins.Add(p, p.Command.ToUpper)

            p = New clsPlugin
            p.Command = "ReadRSS"
            p.MetaData = "atomfeed"
            p.MyKey = p.Command.ToUpper
            p.Category = "IPtools"
            p.IconSmall = frmLib.picReadRSSSmall.Image
            p.IconLarge = frmLib.picReadRSSLarge.Image
            p.isInternal = True
            p.Version = Application.ProductVersion
            p.Info = "IPtools Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            ' ReadRSS follows the "RSSfeed" trigger in the same way. A missing trigger leaves it
            ' unregistered, but the entry is still added.
            If TriggerExists("RSSfeed") Then
                p.Registered = DirectCast(gTriggers.Item("RSSfeed"), clsTrigger).Registered
            Else
                p.Registered = False
            End If
            gPlugins.Add(p, p.Command.ToUpper)

            p = New clsPlugin
            p.Command = "ProcesMonitor"
            p.MetaData = ""
            p.MyKey = p.Command.ToUpper
            p.Category = "Tools"
            p.IconSmall = frmLib.picProcesMonitorSmall.Image
            p.IconLarge = frmLib.picProcesMonitorLarge.Image
            p.isInternal = True
            ' ProcesMonitor and the two secure-file entries below are registered unconditionally,
            ' like the core workflow entries.
            p.Registered = True
            p.Version = Application.ProductVersion
            p.Info = "Tools Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            gPlugins.Add(p, p.Command.ToUpper)


            p = New clsPlugin
            p.Command = "SecureFileUpload"
            p.MetaData = ""
            p.MyKey = p.Command.ToUpper
            p.Category = "Encryption"
            p.IconSmall = frmLib.picRemoteUploadSmall.Image
            p.IconLarge = frmLib.picRemoteUploadLarge.Image
            p.isInternal = True
            p.Registered = True
            p.Version = Application.ProductVersion
            p.Info = "Encryption Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            gPlugins.Add(p, p.Command.ToUpper)

            p = New clsPlugin
            p.Command = "SecureFileDownload"
            p.MetaData = ""
            p.MyKey = p.Command.ToUpper
            p.Category = "Encryption"
            ' Download reuses the upload pictures; only the key and image list entry differ.
            p.IconSmall = frmLib.picRemoteUploadSmall.Image
            p.IconLarge = frmLib.picRemoteUploadLarge.Image
            p.isInternal = True
            p.Registered = True
            p.Version = Application.ProductVersion
            p.Info = "Encryption Plugin Pack:native"
            p.Author = "Melvomex Products AB"
            gPlugins.Add(p, p.Command.ToUpper)


            '----- External Plugins -----
            '=== Init ===
            If Not gStartup Then
                ' The splash progress text is updated only when gStartup is False. Refresh
                ' repaints the label at once, because this method runs on the UI thread and would
                ' otherwise block painting.
                frmSplash.lblInit.Text = ".....loading plugins [external]"
                frmSplash.lblInit.Refresh()
            End If

            '--- Plugins Core -------

            Using cls As New pluginCore.comClass

                ' Keeps the pack's registration flag so that every module entry of this pack gets
                ' the same value.
                Dim sPluginRegistered As Boolean
                ' Each pack is initialised before its Registered flag, module lists and image
                ' lists are read. Every pack block below follows the same order.
                cls.Init()
                p = New clsPlugin
                p.Registered = cls.Registered
                sPluginRegistered = p.Registered
                ' Equivalent to "not hiding, or registered". With HideUnregisteredPlugins False
                ' the pack is always added; with it True, only a registered pack is added. A
                ' skipped pack adds none of its modules either.
                If Not gConfiguration.HideUnregisteredPlugins Or (gConfiguration.HideUnregisteredPlugins And p.Registered) Then
                    p.isInternal = False
                    ' The Using instance cls is disposed at End Using. The pack entry therefore
                    ' gets its own separately initialised instance as Control, which stays alive
                    ' in gPlugins.
                    p.Control = New pluginCore.comClass
                    CType(p.Control, pluginCore.comClass).Init()
                    ' The pack entry is keyed by the pack name and has no Command. Its Command is
                    ' empty, so the icon loop skips it, and the empty category keeps it out of
                    ' category creation.
                    p.MyKey = "PluginCore"
                    gPlugins.Add(p, p.MyKey)

                    ' Module indexes run from 0 to ModCount - 1. A pack with no modules makes the
                    ' range 0 To -1, so the loop body never runs. The count is converted to Short,
                    ' so it must fit that type.
                    For x As Short = 0 To CShort(cls.ModCount - 1)

                        ' gInfo.Special is either "*" for all modules or a list of names each
                        ' wrapped in asterisks. For example, "*A*B*" contains "*B*", so module B
                        ' is loaded while module C is skipped.
                        If gInfo.Special = "*" Or gInfo.Special.Contains("*" & cls.ModName(x) & "*") Then

                            p = New clsPlugin
                            p.Registered = cls.Registered
                            ' Registered is taken from the saved pack flag, so every module of the
                            ' pack reports the same state as the pack entry.
                            p.Registered = sPluginRegistered
                            ' ControlName holds the key of the pack entry above, which links each
                            ' module to the Control that runs it.
                            p.ControlName = "PluginCore"
                            p.isInternal = False
                            p.Version = cls.Version
                            p.Info = cls.Info
                            p.Author = cls.Author

                            ' ModCat may hold several category names separated by commas. The
                            ' category passes further down split it and create or keep each name.
                            p.Category = cls.ModCat(x)
                            p.Command = cls.ModName(x)
                            p.MetaData = cls.ModMetaData(x)

                            ' The pack's image lists are indexed by module name, so the command
                            ' name must match the key used inside the pack.
                            p.IconSmall = cls.IconsSmall.Images.Item(p.Command)
                            p.IconLarge = cls.IconsLarge.Images.Item(p.Command)
                            p.CatIconSmall = cls.CatIconsSmall.Images.Item(p.Command)
                            p.CatIconLarge = cls.CatIconsLarge.Images.Item(p.Command)

                            p.MyKey = p.Command.ToUpper

                            ' hidePlugins uses the same asterisk-wrapped name format as
                            ' gInfo.Special. A hidden module gets no entry, but its pack entry
                            ' above is still present.
                            If Not hidePlugins.Contains("*" & p.Command & "*") Then
                                ' If two packs expose the same command name, this Add fails on the
                                ' duplicate key. The outer Catch then stops all loading that
                                ' follows.
                                gPlugins.Add(p, p.Command.ToUpper)
                            End If

                        End If

                    Next
                End If
            End Using

            '--- Plugins Active Directory -------

            Using cls As New pluginActiveDirectory.comClass

                Dim sPluginRegistered As Boolean
                cls.Init()
                p = New clsPlugin
                p.Registered = cls.Registered
                sPluginRegistered = p.Registered
                ' Same registration gate as for the core pack: when unregistered packs are hidden,
                ' an unregistered Active Directory pack adds nothing.
                If Not gConfiguration.HideUnregisteredPlugins Or (gConfiguration.HideUnregisteredPlugins And p.Registered) Then
                    p.isInternal = False
                    p.Control = New pluginActiveDirectory.comClass
                    CType(p.Control, pluginActiveDirectory.comClass).Init()
                    ' Pack entry keys such as "PluginActiveDirectory" must not collide with any
                    ' upper-case command name in the same collection.
                    p.MyKey = "PluginActiveDirectory"
                    gPlugins.Add(p, p.MyKey)

                    For x As Short = 0 To CShort(cls.ModCount - 1)

                        ' Each module is filtered by gInfo.Special in the same asterisk-delimited
                        ' way as in the core pack.
                        If gInfo.Special = "*" Or gInfo.Special.Contains("*" & cls.ModName(x) & "*") Then

                            p = New clsPlugin
                            p.Registered = cls.Registered
                            p.Registered = sPluginRegistered
                            p.ControlName = "PluginActiveDirectory"
                            p.isInternal = False
                            p.Version = cls.Version
                            p.Info = cls.Info
                            p.Author = cls.Author

                            p.Category = cls.ModCat(x)
                            p.Command = cls.ModName(x)
                            p.MetaData = cls.ModMetaData(x)

                            p.IconSmall = cls.IconsSmall.Images.Item(p.Command)
                            p.IconLarge = cls.IconsLarge.Images.Item(p.Command)
                            p.CatIconSmall = cls.CatIconsSmall.Images.Item(p.Command)
                            p.CatIconLarge = cls.CatIconsLarge.Images.Item(p.Command)

                            p.MyKey = p.Command.ToUpper

                            If Not hidePlugins.Contains("*" & p.Command & "*") Then
                                gPlugins.Add(p, p.Command.ToUpper)
                            End If

                        End If

                    Next
                End If
            End Using

            '--- Plugins Database -------

            Using cls As New pluginDatabase.comClass

                Dim sPluginRegistered As Boolean
                cls.Init()
                p = New clsPlugin
                p.Registered = cls.Registered
                sPluginRegistered = p.Registered
                If Not gConfiguration.HideUnregisteredPlugins Or (gConfiguration.HideUnregisteredPlugins And p.Registered) Then
                    p.isInternal = False
                    p.Control = New pluginDatabase.comClass
                    CType(p.Control, pluginDatabase.comClass).Init()
                    ' The database pack entry key is the text that its modules store in
                    ' ControlName just below.
                    p.MyKey = "PluginDatabase"
                    gPlugins.Add(p, p.MyKey)

                    For x As Short = 0 To CShort(cls.ModCount - 1)

                        If gInfo.Special = "*" Or gInfo.Special.Contains("*" & cls.ModName(x) & "*") Then

                            p = New clsPlugin
                            p.Registered = cls.Registered
                            p.Registered = sPluginRegistered
                            ' Must equal the pack key used above. A module whose ControlName
                            ' differs would point at no pack entry.
                            p.ControlName = "PluginDatabase"
                            p.isInternal = False
                            p.Version = cls.Version
                            p.Info = cls.Info
                            p.Author = cls.Author

                            p.Category = cls.ModCat(x)
                            p.Command = cls.ModName(x)
                            p.MetaData = cls.ModMetaData(x)

                            p.IconSmall = cls.IconsSmall.Images.Item(p.Command)
                            p.IconLarge = cls.IconsLarge.Images.Item(p.Command)
                            p.CatIconSmall = cls.CatIconsSmall.Images.Item(p.Command)
                            p.CatIconLarge = cls.CatIconsLarge.Images.Item(p.Command)

                            p.MyKey = p.Command.ToUpper

                            If Not hidePlugins.Contains("*" & p.Command & "*") Then
                                gPlugins.Add(p, p.Command.ToUpper)
                            End If

                        End If

                    Next
                End If
            End Using

            '--- Plugins File -------

            Using cls As New pluginFile.comClass

                Dim sPluginRegistered As Boolean
                cls.Init()
                p = New clsPlugin
                p.Registered = cls.Registered
                sPluginRegistered = p.Registered
                If Not gConfiguration.HideUnregisteredPlugins Or (gConfiguration.HideUnregisteredPlugins And p.Registered) Then
                    p.isInternal = False
                    p.Control = New pluginFile.comClass
                    CType(p.Control, pluginFile.comClass).Init()
                    ' File pack entry. Its modules' categories, for example "File", keep the
                    ' seeded category of that name from being pruned.
                    p.MyKey = "PluginFile"
                    gPlugins.Add(p, p.MyKey)

                    For x As Short = 0 To CShort(cls.ModCount - 1)

                        ' Modules left out here by the Special filter are not added at all, so
                        ' their category may end up pruned if nothing else uses it.
                        If gInfo.Special = "*" Or gInfo.Special.Contains("*" & cls.ModName(x) & "*") Then

                            p = New clsPlugin
                            p.Registered = cls.Registered
                            p.Registered = sPluginRegistered
                            p.ControlName = "PluginFile"
                            p.isInternal = False
                            p.Version = cls.Version
                            p.Info = cls.Info
                            p.Author = cls.Author

                            p.Category = cls.ModCat(x)
                            p.Command = cls.ModName(x)
                            p.MetaData = cls.ModMetaData(x)

                            p.IconSmall = cls.IconsSmall.Images.Item(p.Command)
                            p.IconLarge = cls.IconsLarge.Images.Item(p.Command)
                            p.CatIconSmall = cls.CatIconsSmall.Images.Item(p.Command)
                            p.CatIconLarge = cls.CatIconsLarge.Images.Item(p.Command)

                            p.MyKey = p.Command.ToUpper

                            If Not hidePlugins.Contains("*" & p.Command & "*") Then
                                gPlugins.Add(p, p.Command.ToUpper)
                            End If

                        End If

                    Next
                End If
            End Using

            '--- Plugins FTP -------

            Using cls As New pluginFTP.comClass

                Dim sPluginRegistered As Boolean
                cls.Init()
                p = New clsPlugin
                p.Registered = cls.Registered
                sPluginRegistered = p.Registered
                If Not gConfiguration.HideUnregisteredPlugins Or (gConfiguration.HideUnregisteredPlugins And p.Registered) Then
                    p.isInternal = False
                    p.Control = New pluginFTP.comClass
                    CType(p.Control, pluginFTP.comClass).Init()
                    ' FTP pack entry. It is separate from the built-in FTP list entries, whose
                    ' registration comes from gTriggers instead.
                    p.MyKey = "PluginFTP"
                    gPlugins.Add(p, p.MyKey)

                    For x As Short = 0 To CShort(cls.ModCount - 1)

                        If gInfo.Special = "*" Or gInfo.Special.Contains("*" & cls.ModName(x) & "*") Then

                            p = New clsPlugin
                            p.Registered = cls.Registered
                            p.Registered = sPluginRegistered
                            p.ControlName = "PluginFTP"
                            p.isInternal = False
                            p.Version = cls.Version
                            p.Info = cls.Info
                            p.Author = cls.Author

                            p.Category = cls.ModCat(x)
                            p.Command = cls.ModName(x)
                            p.MetaData = cls.ModMetaData(x)

                            p.IconSmall = cls.IconsSmall.Images.Item(p.Command)
                            p.IconLarge = cls.IconsLarge.Images.Item(p.Command)
                            p.CatIconSmall = cls.CatIconsSmall.Images.Item(p.Command)
                            p.CatIconLarge = cls.CatIconsLarge.Images.Item(p.Command)

                            p.MyKey = p.Command.ToUpper

                            If Not hidePlugins.Contains("*" & p.Command & "*") Then
                                ' Module command names here must differ from the built-in entries'
                                ' names, such as FTPlist, or this Add fails on the duplicate key.
                                gPlugins.Add(p, p.Command.ToUpper)
                            End If

                        End If

                    Next
                End If
            End Using

            '--- Plugins Imaging -------

            Using cls As New pluginImaging.comClass

                Dim sPluginRegistered As Boolean
                cls.Init()
                p = New clsPlugin
                p.Registered = cls.Registered
                sPluginRegistered = p.Registered
                If Not gConfiguration.HideUnregisteredPlugins Or (gConfiguration.HideUnregisteredPlugins And p.Registered) Then
                    p.isInternal = False
                    p.Control = New pluginImaging.comClass
                    CType(p.Control, pluginImaging.comClass).Init()
                    ' Imaging pack entry, keyed "PluginImaging" and built the same way as the
                    ' packs above.
                    p.MyKey = "PluginImaging"
                    gPlugins.Add(p, p.MyKey)

                    For x As Short = 0 To CShort(cls.ModCount - 1)

                        If gInfo.Special = "*" Or gInfo.Special.Contains("*" & cls.ModName(x) & "*") Then

                            p = New clsPlugin
                            p.Registered = cls.Registered
                            p.Registered = sPluginRegistered
                            p.ControlName = "PluginImaging"
                            p.isInternal = False
                            p.Version = cls.Version
                            p.Info = cls.Info
                            p.Author = cls.Author

                            p.Category = cls.ModCat(x)
                            p.Command = cls.ModName(x)
                            p.MetaData = cls.ModMetaData(x)

                            p.IconSmall = cls.IconsSmall.Images.Item(p.Command)
                            p.IconLarge = cls.IconsLarge.Images.Item(p.Command)
                            p.CatIconSmall = cls.CatIconsSmall.Images.Item(p.Command)
                            p.CatIconLarge = cls.CatIconsLarge.Images.Item(p.Command)

                            p.MyKey = p.Command.ToUpper

                            If Not hidePlugins.Contains("*" & p.Command & "*") Then
                                gPlugins.Add(p, p.Command.ToUpper)
                            End If

                        End If

                    Next
                End If
            End Using

            '--- Plugins IPtools -------

            Using cls As New pluginIPtools.comClass

                Dim sPluginRegistered As Boolean
                cls.Init()
                p = New clsPlugin
                p.Registered = cls.Registered
                sPluginRegistered = p.Registered
                If Not gConfiguration.HideUnregisteredPlugins Or (gConfiguration.HideUnregisteredPlugins And p.Registered) Then
                    p.isInternal = False
                    p.Control = New pluginIPtools.comClass
                    CType(p.Control, pluginIPtools.comClass).Init()
                    p.MyKey = "PluginIPtools"
                    gPlugins.Add(p, p.MyKey)

                    For x As Short = 0 To CShort(cls.ModCount - 1)

                        If gInfo.Special = "*" Or gInfo.Special.Contains("*" & cls.ModName(x) & "*") Then

                            p = New clsPlugin
                            p.Registered = cls.Registered
                            p.Registered = sPluginRegistered
                            p.ControlName = "PluginIPtools"
                            p.isInternal = False
                            p.Version = cls.Version
                            p.Info = cls.Info
                            p.Author = cls.Author

                            ' In this block Command is set before Category. The order makes no
                            ' difference, because neither field depends on the other.
                            p.Command = cls.ModName(x)
                            p.MetaData = cls.ModMetaData(x)
                            p.Category = cls.ModCat(x)

                            p.IconSmall = cls.IconsSmall.Images.Item(p.Command)
                            p.IconLarge = cls.IconsLarge.Images.Item(p.Command)
                            p.CatIconSmall = cls.CatIconsSmall.Images.Item(p.Command)
                            p.CatIconLarge = cls.CatIconsLarge.Images.Item(p.Command)

                            p.MyKey = p.Command.ToUpper

                            If Not hidePlugins.Contains("*" & p.Command & "*") Then
                                gPlugins.Add(p, p.Command.ToUpper)
                            End If

                        End If

                    Next
                End If
            End Using

            '--- Plugins Mail -------

            Using cls As New pluginMail.comClass

                Dim sPluginRegistered As Boolean
                cls.Init()
                p = New clsPlugin
                p.Registered = cls.Registered
                sPluginRegistered = p.Registered
                If Not gConfiguration.HideUnregisteredPlugins Or (gConfiguration.HideUnregisteredPlugins And p.Registered) Then
                    p.isInternal = False
                    p.Control = New pluginMail.comClass
                    CType(p.Control, pluginMail.comClass).Init()
                    ' Mail pack entry; its Control instance is initialised before being stored.
                    p.MyKey = "PluginMail"
                    gPlugins.Add(p, p.MyKey)

                    For x As Short = 0 To CShort(cls.ModCount - 1)

                        If gInfo.Special = "*" Or gInfo.Special.Contains("*" & cls.ModName(x) & "*") Then

                            p = New clsPlugin
                            p.Registered = cls.Registered
                            p.Registered = sPluginRegistered
                            p.ControlName = "PluginMail"
                            p.isInternal = False
                            p.Version = cls.Version
                            p.Info = cls.Info
                            p.Author = cls.Author

                            p.Category = cls.ModCat(x)
                            p.Command = cls.ModName(x)
                            p.MetaData = cls.ModMetaData(x)

                            p.IconSmall = cls.IconsSmall.Images.Item(p.Command)
                            p.IconLarge = cls.IconsLarge.Images.Item(p.Command)
                            p.CatIconSmall = cls.CatIconsSmall.Images.Item(p.Command)
                            p.CatIconLarge = cls.CatIconsLarge.Images.Item(p.Command)

                            p.MyKey = p.Command.ToUpper

                            ' Hidden mail modules are skipped, while their pack entry and Control
                            ' remain in the catalog.
                            If Not hidePlugins.Contains("*" & p.Command & "*") Then
                                gPlugins.Add(p, p.Command.ToUpper)
                            End If

                        End If

                    Next
                End If
            End Using

            '--- Plugins Network -------

            Using cls As New pluginNetwork.comClass

                Dim sPluginRegistered As Boolean
                cls.Init()
                p = New clsPlugin
                p.Registered = cls.Registered
                sPluginRegistered = p.Registered
                If Not gConfiguration.HideUnregisteredPlugins Or (gConfiguration.HideUnregisteredPlugins And p.Registered) Then
                    p.isInternal = False
                    p.Control = New pluginNetwork.comClass
                    CType(p.Control, pluginNetwork.comClass).Init()
                    ' Network pack entry, with the same registration gate and keying as the other
                    ' packs.
                    p.MyKey = "PluginNetwork"
                    gPlugins.Add(p, p.MyKey)

                    For x As Short = 0 To CShort(cls.ModCount - 1)

                        If gInfo.Special = "*" Or gInfo.Special.Contains("*" & cls.ModName(x) & "*") Then

                            p = New clsPlugin
                            p.Registered = cls.Registered
                            p.Registered = sPluginRegistered
                            p.ControlName = "PluginNetwork"
                            p.isInternal = False
                            p.Version = cls.Version
                            p.Info = cls.Info
                            p.Author = cls.Author

                            p.Category = cls.ModCat(x)
                            p.Command = cls.ModName(x)
                            p.MetaData = cls.ModMetaData(x)

                            p.IconSmall = cls.IconsSmall.Images.Item(p.Command)
                            p.IconLarge = cls.IconsLarge.Images.Item(p.Command)
                            p.CatIconSmall = cls.CatIconsSmall.Images.Item(p.Command)
                            p.CatIconLarge = cls.CatIconsLarge.Images.Item(p.Command)

                            p.MyKey = p.Command.ToUpper

                            If Not hidePlugins.Contains("*" & p.Command & "*") Then
                                gPlugins.Add(p, p.Command.ToUpper)
                            End If

                        End If

                    Next
                End If
            End Using

            '--- Plugins PDFtools -------

            Using cls As New pluginPDFtools.comClass

                Dim sPluginRegistered As Boolean
                cls.Init()
                p = New clsPlugin
                p.Registered = cls.Registered
                sPluginRegistered = p.Registered
                If Not gConfiguration.HideUnregisteredPlugins Or (gConfiguration.HideUnregisteredPlugins And p.Registered) Then
                    p.isInternal = False
                    p.Control = New pluginPDFtools.comClass
                    CType(p.Control, pluginPDFtools.comClass).Init()
                    ' The PDFtools pack must load before the PDF_SPLITPAGES check further down,
                    ' which looks for one of its module keys.
                    p.MyKey = "PluginPDFtools"
                    gPlugins.Add(p, p.MyKey)

                    For x As Short = 0 To CShort(cls.ModCount - 1)

                        If gInfo.Special = "*" Or gInfo.Special.Contains("*" & cls.ModName(x) & "*") Then

                            p = New clsPlugin
                            p.Registered = cls.Registered
                            p.Registered = sPluginRegistered
                            p.ControlName = "PluginPDFtools"
                            p.isInternal = False
                            p.Version = cls.Version
                            p.Info = cls.Info
                            p.Author = cls.Author

                            p.Category = cls.ModCat(x)
                            p.Command = cls.ModName(x)
                            p.MetaData = cls.ModMetaData(x)

                            p.IconSmall = cls.IconsSmall.Images.Item(p.Command)
                            p.IconLarge = cls.IconsLarge.Images.Item(p.Command)
                            p.CatIconSmall = cls.CatIconsSmall.Images.Item(p.Command)
                            p.CatIconLarge = cls.CatIconsLarge.Images.Item(p.Command)

                            p.MyKey = p.Command.ToUpper

                            If Not hidePlugins.Contains("*" & p.Command & "*") Then
                                gPlugins.Add(p, p.Command.ToUpper)
                            End If

                        End If

                    Next
                End If
            End Using

            '--- Plugins SecureFTP -------

            Using cls As New pluginSecureFTP.comClass

                Dim sPluginRegistered As Boolean
                cls.Init()
                p = New clsPlugin
                p.Registered = cls.Registered
                sPluginRegistered = p.Registered
                If Not gConfiguration.HideUnregisteredPlugins Or (gConfiguration.HideUnregisteredPlugins And p.Registered) Then
                    p.isInternal = False
                    p.Control = New pluginSecureFTP.comClass
                    CType(p.Control, pluginSecureFTP.comClass).Init()
                    ' Secure FTP pack entry. Its modules' category "SecureFTP" matches the
                    ' built-in FTPS and SFTP entries and the seeded category.
                    p.MyKey = "PluginSecureFTP"
                    gPlugins.Add(p, p.MyKey)

                    For x As Short = 0 To CShort(cls.ModCount - 1)

                        If gInfo.Special = "*" Or gInfo.Special.Contains("*" & cls.ModName(x) & "*") Then

                            p = New clsPlugin
                            p.Registered = cls.Registered
                            p.Registered = sPluginRegistered
                            p.ControlName = "PluginSecureFTP"
                            p.isInternal = False
                            p.Version = cls.Version
                            p.Info = cls.Info
                            p.Author = cls.Author

                            p.Category = cls.ModCat(x)
                            p.Command = cls.ModName(x)
                            p.MetaData = cls.ModMetaData(x)

                            p.IconSmall = cls.IconsSmall.Images.Item(p.Command)
                            p.IconLarge = cls.IconsLarge.Images.Item(p.Command)
                            p.CatIconSmall = cls.CatIconsSmall.Images.Item(p.Command)
                            p.CatIconLarge = cls.CatIconsLarge.Images.Item(p.Command)

                            p.MyKey = p.Command.ToUpper

                            If Not hidePlugins.Contains("*" & p.Command & "*") Then
                                gPlugins.Add(p, p.Command.ToUpper)
                            End If

                        End If

                    Next
                End If
            End Using

            '--- Plugins Tools -------

            Using cls As New pluginTools.comClass

                Dim sPluginRegistered As Boolean
                cls.Init()
                p = New clsPlugin
                p.Registered = cls.Registered
                sPluginRegistered = p.Registered
                If Not gConfiguration.HideUnregisteredPlugins Or (gConfiguration.HideUnregisteredPlugins And p.Registered) Then
                    p.isInternal = False
                    p.Control = New pluginTools.comClass
                    CType(p.Control, pluginTools.comClass).Init()
                    ' Tools pack entry. Tools modules share the "Tools" category with built-in
                    ' entries such as BackupConfig.
                    p.MyKey = "PluginTools"
                    gPlugins.Add(p, p.MyKey)

                    For x As Short = 0 To CShort(cls.ModCount - 1)

                        If gInfo.Special = "*" Or gInfo.Special.Contains("*" & cls.ModName(x) & "*") Then

                            p = New clsPlugin
                            p.Registered = cls.Registered
                            p.Registered = sPluginRegistered
                            p.ControlName = "PluginTools"
                            p.isInternal = False
                            p.Version = cls.Version
                            p.Info = cls.Info
                            p.Author = cls.Author

                            p.Category = cls.ModCat(x)
                            p.Command = cls.ModName(x)
                            p.MetaData = cls.ModMetaData(x)

                            p.IconSmall = cls.IconsSmall.Images.Item(p.Command)
                            p.IconLarge = cls.IconsLarge.Images.Item(p.Command)
                            p.CatIconSmall = cls.CatIconsSmall.Images.Item(p.Command)
                            p.CatIconLarge = cls.CatIconsLarge.Images.Item(p.Command)

                            p.MyKey = p.Command.ToUpper

                            If Not hidePlugins.Contains("*" & p.Command & "*") Then
                                gPlugins.Add(p, p.Command.ToUpper)
                            End If

                        End If

                    Next
                End If
            End Using

            '--- Plugins WebServices  -------

            Using cls As New pluginWebServices.comClass

                Dim sPluginRegistered As Boolean
                cls.Init()
                p = New clsPlugin
                p.Registered = cls.Registered
                sPluginRegistered = p.Registered
                If Not gConfiguration.HideUnregisteredPlugins Or (gConfiguration.HideUnregisteredPlugins And p.Registered) Then
                    p.isInternal = False
                    p.Control = New pluginWebServices.comClass
                    CType(p.Control, pluginWebServices.comClass).Init()
                    ' Web services pack entry, built in the same order: initialise, gate, store
                    ' Control, then add the modules.
                    p.MyKey = "PluginWebServices"
                    gPlugins.Add(p, p.MyKey)

                    For x As Short = 0 To CShort(cls.ModCount - 1)

                        If gInfo.Special = "*" Or gInfo.Special.Contains("*" & cls.ModName(x) & "*") Then

                            p = New clsPlugin
                            p.Registered = cls.Registered
                            p.Registered = sPluginRegistered
                            p.ControlName = "PluginWebServices"
                            p.isInternal = False
                            p.Version = cls.Version
                            p.Info = cls.Info
                            p.Author = cls.Author

                            p.Category = cls.ModCat(x)
                            p.Command = cls.ModName(x)
                            p.MetaData = cls.ModMetaData(x)

                            p.IconSmall = cls.IconsSmall.Images.Item(p.Command)
                            p.IconLarge = cls.IconsLarge.Images.Item(p.Command)
                            p.CatIconSmall = cls.CatIconsSmall.Images.Item(p.Command)
                            p.CatIconLarge = cls.CatIconsLarge.Images.Item(p.Command)

                            p.MyKey = p.Command.ToUpper

                            If Not hidePlugins.Contains("*" & p.Command & "*") Then
                                gPlugins.Add(p, p.Command.ToUpper)
                            End If

                        End If

                    Next
                End If
            End Using

            '--- Plugins Windows -------

            Using cls As New pluginWindows.comClass

                Dim sPluginRegistered As Boolean
                cls.Init()
                p = New clsPlugin
                p.Registered = cls.Registered
                sPluginRegistered = p.Registered
                If Not gConfiguration.HideUnregisteredPlugins Or (gConfiguration.HideUnregisteredPlugins And p.Registered) Then
                    p.isInternal = False
                    p.Control = New pluginWindows.comClass
                    CType(p.Control, pluginWindows.comClass).Init()
                    ' Windows pack entry; the last of the bundled packs before the folder scan.
                    p.MyKey = "PluginWindows"
                    gPlugins.Add(p, p.MyKey)

                    For x As Short = 0 To CShort(cls.ModCount - 1)

                        If gInfo.Special = "*" Or gInfo.Special.Contains("*" & cls.ModName(x) & "*") Then

                            p = New clsPlugin
                            p.Registered = cls.Registered
                            p.Registered = sPluginRegistered
                            p.ControlName = "PluginWindows"
                            p.isInternal = False
                            p.Version = cls.Version
                            p.Info = cls.Info
                            p.Author = cls.Author

                            p.Category = cls.ModCat(x)
                            p.Command = cls.ModName(x)
                            p.MetaData = cls.ModMetaData(x)

                            p.IconSmall = cls.IconsSmall.Images.Item(p.Command)
                            p.IconLarge = cls.IconsLarge.Images.Item(p.Command)
                            p.CatIconSmall = cls.CatIconsSmall.Images.Item(p.Command)
                            p.CatIconLarge = cls.CatIconsLarge.Images.Item(p.Command)

                            p.MyKey = p.Command.ToUpper

                            If Not hidePlugins.Contains("*" & p.Command & "*") Then
                                gPlugins.Add(p, p.Command.ToUpper)
                            End If

                        End If

                    Next
                End If
            End Using

            '--- Other plugins ---
            If DirectoryExists(gInfo.StartupDir & "\Plugins") Then
                ' Only DLLs directly in the Plugins folder under the startup directory whose names
                ' start with gInfo.PluginPrefix are considered. If the folder is missing, this
                ' stage is skipped.
                For Each PlugIn As String In System.IO.Directory.GetFiles(gInfo.StartupDir & "\Plugins", gInfo.PluginPrefix & "*.dll", IO.SearchOption.TopDirectoryOnly)

                    ' Each DLL has its own Try block, so a failure shows one message and the loop
                    ' moves on to the next file.
                    Try
                        ' Set before CreateObject, so that a failure to create or initialise the
                        ' object is reported with this DLL's name.
                        CurrentPlugin = System.IO.Path.GetFileNameWithoutExtension(PlugIn)
                        ' The COM ProgID is the file name without its extension plus ".comClass".
                        ' For example, a file named with the prefix followed by "Demo.dll" needs a
                        ' registered class "<prefix>Demo.comClass"; without it, CreateObject
                        ' throws.
                        obj = CreateObject(System.IO.Path.GetFileNameWithoutExtension(PlugIn) & ".comClass")
                        obj.Init()

                        p = New clsPlugin
                        p.Registered = obj.Registered
                        ' Same role as in the bundled packs: all module entries of this DLL get
                        ' the DLL's own Registered value.
                        Dim sPluginRegistered As Boolean = p.Registered
                        If Not gConfiguration.HideUnregisteredPlugins Or (gConfiguration.HideUnregisteredPlugins And p.Registered) Then
                            ' Only the ProgID is stored, not the object. Code that runs the plugin
                            ' later can create a new instance from classPath.
                            p.classPath = System.IO.Path.GetFileNameWithoutExtension(PlugIn) & ".comClass"
                            p.isInternal = False
                            ' The DLL entry is keyed by its upper-case file name, so a DLL name
                            ' equal to an existing command or pack key fails here with a
                            ' duplicate-key error.
                            p.MyKey = System.IO.Path.GetFileNameWithoutExtension(PlugIn).ToUpper
                            gPlugins.Add(p, System.IO.Path.GetFileNameWithoutExtension(PlugIn).ToUpper)

                            ' Module count comes from the late-bound object; zero modules means
                            ' the DLL contributes only its pack entry.
                            For x As Short = 0 To CShort(obj.ModCount - 1)

                                If gInfo.Special = "*" Or gInfo.Special.Contains("*" & obj.ModName(x) & "*") Then

                                    p = New clsPlugin
                                    p.Registered = obj.Registered
                                    p.Registered = sPluginRegistered
                                    p.ControlName = System.IO.Path.GetFileNameWithoutExtension(PlugIn)
                                    p.isInternal = False
                                    p.Version = obj.Version
                                    p.Info = obj.Info
                                    p.Author = obj.Author
                                    ' Starts False for every module, so each module must pass the
                                    ' check below before it is added.
                                    Dim lRegistered As Boolean = False
                                    ' A pack whose Name equals this one literal skips the key
                                    ' check and is always treated as passing.
                                    If obj.Name = "Garlavia" Then
                                        lRegistered = True
                                    Else
                                        Try
                                            ' Any failure while reading or decrypting APIkey,
                                            ' including a missing APIkey member, is absorbed here.
                                            ' lRegistered then stays False and the module is
                                            ' simply not added.
                                            p.APIkey = obj.APIkey
                                            ' The APIkey is decrypted with gInfo.CertificateKEY,
                                            ' and the part before the first "::" must appear as a
                                            ' whole entry in sKey. For example, a decrypted
                                            ' "K2::extra" yields "K2", and "::K2::" is found in
                                            ' "::K1::K2::".
                                            lRegistered = sKey.Contains("::" & Split(DecryptString128Bit(p.APIkey, gInfo.CertificateKEY), "::", -1, CompareMethod.Text)(0) & "::")
                                        Catch lEx As Exception
                                        End Try
                                    End If

                                    ' Modules that fail the check are dropped without a message;
                                    ' the DLL's pack entry added above stays in gPlugins.
                                    If lRegistered Then
                                        ' External modules are filed under the object's Name
                                        ' rather than a per-module category. Any comma in that
                                        ' name therefore splits it into several categories later
                                        ' on.
                                        p.Category = obj.Name
                                        p.Command = obj.ModName(x)
                                        p.MetaData = obj.ModMetaData(x)

                                        p.IconSmall = obj.IconsSmall.Images.Item(p.Command)
                                        p.IconLarge = obj.IconsLarge.Images.Item(p.Command)
                                        p.CatIconSmall = obj.CatIconsSmall.Images.Item(p.Command)
                                        p.CatIconLarge = obj.CatIconsLarge.Images.Item(p.Command)

                                        p.MyKey = p.Command.ToUpper

                                        If Not hidePlugins.Contains("*" & p.Command & "*") Then
                                            gPlugins.Add(p, p.Command.ToUpper)
                                        End If
                                    End If
                                End If
                            Next
                        End If
                        ' The object is disposed here, or in the Catch below if loading fails. The
                        ' pack entry does not keep it, because only classPath is stored.
                        If obj IsNot Nothing Then
                            obj.Dispose()
                            obj = Nothing
                        End If

                    Catch ex As Exception
                        ' On failure the object is disposed inside its own Try, so an error from
                        ' Dispose cannot replace the original error shown below.
                        If obj IsNot Nothing Then
                            Try
                                obj.Dispose()
                            Catch
                            End Try
                            obj = Nothing
                        End If
                        ' The message names the DLL through CurrentPlugin. The loop then continues
                        ' with the next file.
                        MessageBox.Show(frmSplash, "ERROR in LoadExternalPlugins: " & vbCrLf & vbCrLf & ex.Message & vbCrLf & CurrentPlugin, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End Try
                Next
            End If
            ' Cleared so that an error in the later stages is not reported against the last DLL.
            CurrentPlugin = ""


            ' Extra built-in PDF entry, added only when the PDFtools pack supplied PDF_SPLITPAGES
            ' and that entry is registered. AndAlso avoids reading the item when it does not
            ' exist.
            If PluginExists("PDF_SPLITPAGES") AndAlso CType(gPlugins.Item("PDF_SPLITPAGES"), clsPlugin).Registered Then
                p = New clsPlugin
                p.Command = "PDF_GetPDFsummary"
                p.MetaData = ""
                p.MyKey = p.Command.ToUpper
                p.Category = "PDFtools"
                p.IconSmall = frmLib.picIconPDFtoolsSmall.Image
                p.IconLarge = frmLib.picIconPDFtoolsLarge.Image
                p.isInternal = True
                p.Version = Application.ProductVersion
                p.Info = "PDFtools Plugin Pack:native"
                p.Author = "Melvomex Products AB"
                ' Copies the registration of PDF_SPLITPAGES, which is always True at this point
                ' because of the condition above.
                p.Registered = CType(gPlugins.Item("PDF_SPLITPAGES"), clsPlugin).Registered
                gPlugins.Add(p, p.Command.ToUpper)
            End If

            ' Adds one themed icon per command to both frmMain image lists, keyed by Command. Pack
            ' and DLL entries have no Command, because VB treats Nothing as equal to "", so they
            ' add no images.
            For Each p In gPlugins
                If p.Command <> "" Then
                    ' GetItemImage receives the configured plugin icon theme together with the
                    ' entry's own image, so the theme may affect which image is stored.
                    frmMain.ilSmall.Images.Add(p.Command, GetItemImage(gConfiguration.IconThemePlugins, p.IconSmall, iconType.Other))
                    frmMain.ilLarge.Images.Add(p.Command, GetItemImage(gConfiguration.IconThemePlugins, p.IconLarge, iconType.Other))
                End If
            Next

            'add another dummy category
            cat = New clsCategory
            ' Seeded categories are added without a key, so the later prune loop removes them by
            ' index. All of them share the generic frmLib category pictures.
            cat.CategoryName = "Database"
            cat.IconSmall = frmLib.picCategorySmall.Image
            cat.IconSmallClosed = frmLib.picCategorySmallClosed.Image
            cat.IconLarge = frmLib.picCategoryLarge.Image
            cat.MyKey = cat.CategoryName
            gCategories.Add(cat)

            cat = New clsCategory
            cat.CategoryName = "File"
            cat.IconSmall = frmLib.picCategorySmall.Image
            cat.IconSmallClosed = frmLib.picCategorySmallClosed.Image
            cat.IconLarge = frmLib.picCategoryLarge.Image
            cat.MyKey = cat.CategoryName
            gCategories.Add(cat)

            cat = New clsCategory
            cat.CategoryName = "FTP"
            cat.IconSmall = frmLib.picCategorySmall.Image
            cat.IconSmallClosed = frmLib.picCategorySmallClosed.Image
            cat.IconLarge = frmLib.picCategoryLarge.Image
            cat.MyKey = cat.CategoryName
            gCategories.Add(cat)

            cat = New clsCategory
            cat.CategoryName = "Mail"
            cat.IconSmall = frmLib.picCategorySmall.Image
            cat.IconSmallClosed = frmLib.picCategorySmallClosed.Image
            cat.IconLarge = frmLib.picCategoryLarge.Image
            cat.MyKey = cat.CategoryName
            gCategories.Add(cat)

            cat = New clsCategory
            cat.CategoryName = "Network"
            cat.IconSmall = frmLib.picCategorySmall.Image
            cat.IconSmallClosed = frmLib.picCategorySmallClosed.Image
            cat.IconLarge = frmLib.picCategoryLarge.Image
            cat.MyKey = cat.CategoryName
            gCategories.Add(cat)

            cat = New clsCategory
            ' Every seeded category is kept only if some plugin names it; the prune loop below
            ' removes the rest.
            cat.CategoryName = "Amazon"
            cat.IconSmall = frmLib.picCategorySmall.Image
            cat.IconSmallClosed = frmLib.picCategorySmallClosed.Image
            cat.IconLarge = frmLib.picCategoryLarge.Image
            cat.MyKey = cat.CategoryName
            gCategories.Add(cat)

            cat = New clsCategory
            cat.CategoryName = "SecureFTP"
            cat.IconSmall = frmLib.picCategorySmall.Image
            cat.IconSmallClosed = frmLib.picCategorySmallClosed.Image
            cat.IconLarge = frmLib.picCategoryLarge.Image
            cat.MyKey = cat.CategoryName
            gCategories.Add(cat)

            cat = New clsCategory
            cat.CategoryName = "Tools"
            cat.IconSmall = frmLib.picCategorySmall.Image
            cat.IconSmallClosed = frmLib.picCategorySmallClosed.Image
            cat.IconLarge = frmLib.picCategoryLarge.Image
            cat.MyKey = cat.CategoryName
            gCategories.Add(cat)

            cat = New clsCategory
            cat.CategoryName = "Windows"
            cat.IconSmall = frmLib.picCategorySmall.Image
            cat.IconSmallClosed = frmLib.picCategorySmallClosed.Image
            cat.IconLarge = frmLib.picCategoryLarge.Image
            cat.MyKey = cat.CategoryName
            gCategories.Add(cat)

            cat = New clsCategory
            cat.CategoryName = "Active Directory"
            cat.IconSmall = frmLib.picCategorySmall.Image
            cat.IconSmallClosed = frmLib.picCategorySmallClosed.Image
            cat.IconLarge = frmLib.picCategoryLarge.Image
            cat.MyKey = cat.CategoryName
            gCategories.Add(cat)

            cat = New clsCategory
            cat.CategoryName = "Web"
            cat.IconSmall = frmLib.picCategorySmall.Image
            cat.IconSmallClosed = frmLib.picCategorySmallClosed.Image
            cat.IconLarge = frmLib.picCategoryLarge.Image
            cat.MyKey = cat.CategoryName
            gCategories.Add(cat)

            cat = New clsCategory
            cat.CategoryName = "IPtools"
            cat.IconSmall = frmLib.picCategorySmall.Image
            cat.IconSmallClosed = frmLib.picCategorySmallClosed.Image
            cat.IconLarge = frmLib.picCategoryLarge.Image
            cat.MyKey = cat.CategoryName
            gCategories.Add(cat)

            cat = New clsCategory
            cat.CategoryName = "PDFtools"
            cat.IconSmall = frmLib.picCategorySmall.Image
            cat.IconSmallClosed = frmLib.picCategorySmallClosed.Image
            cat.IconLarge = frmLib.picCategoryLarge.Image
            cat.MyKey = cat.CategoryName
            gCategories.Add(cat)

            cat = New clsCategory
            cat.CategoryName = "Imaging"
            cat.IconSmall = frmLib.picCategorySmall.Image
            cat.IconSmallClosed = frmLib.picCategorySmallClosed.Image
            cat.IconLarge = frmLib.picCategoryLarge.Image
            cat.MyKey = cat.CategoryName
            gCategories.Add(cat)

            cat = New clsCategory
            ' Seeded categories give a fixed icon to names that external packs may use. Categories
            ' created later take their icons from the first plugin that names them.
            cat.CategoryName = "SharePoint"
            cat.IconSmall = frmLib.picCategorySmall.Image
            cat.IconSmallClosed = frmLib.picCategorySmallClosed.Image
            cat.IconLarge = frmLib.picCategoryLarge.Image
            cat.MyKey = cat.CategoryName
            gCategories.Add(cat)

            cat = New clsCategory
            cat.CategoryName = "WebServices"
            cat.IconSmall = frmLib.picCategorySmall.Image
            cat.IconSmallClosed = frmLib.picCategorySmallClosed.Image
            cat.IconLarge = frmLib.picCategoryLarge.Image
            cat.MyKey = cat.CategoryName
            gCategories.Add(cat)

            cat = New clsCategory
            cat.CategoryName = "Tracking"
            cat.IconSmall = frmLib.picCategorySmall.Image
            cat.IconSmallClosed = frmLib.picCategorySmallClosed.Image
            cat.IconLarge = frmLib.picCategoryLarge.Image
            cat.MyKey = cat.CategoryName
            gCategories.Add(cat)

            cat = New clsCategory
            cat.CategoryName = "XML"
            cat.IconSmall = frmLib.picCategorySmall.Image
            cat.IconSmallClosed = frmLib.picCategorySmallClosed.Image
            cat.IconLarge = frmLib.picCategoryLarge.Image
            cat.MyKey = cat.CategoryName
            gCategories.Add(cat)

            cat = New clsCategory
            cat.CategoryName = "Encryption"
            cat.IconSmall = frmLib.picCategorySmall.Image
            cat.IconSmallClosed = frmLib.picCategorySmallClosed.Image
            cat.IconLarge = frmLib.picCategoryLarge.Image
            cat.MyKey = cat.CategoryName
            gCategories.Add(cat)

            cat = New clsCategory
            cat.CategoryName = "Financial"
            cat.IconSmall = frmLib.picCategorySmall.Image
            cat.IconSmallClosed = frmLib.picCategorySmallClosed.Image
            cat.IconLarge = frmLib.picCategoryLarge.Image
            cat.MyKey = cat.CategoryName
            gCategories.Add(cat)

            cat = New clsCategory
            cat.CategoryName = "Office365"
            cat.IconSmall = frmLib.picCategorySmall.Image
            cat.IconSmallClosed = frmLib.picCategorySmallClosed.Image
            cat.IconLarge = frmLib.picCategoryLarge.Image
            cat.MyKey = cat.CategoryName
            gCategories.Add(cat)

            cat = New clsCategory
            ' After this block cat refers to "User Defined", unless the missing-category loop
            ' below creates further categories and reassigns cat.
            cat.CategoryName = "User Defined"
            cat.IconSmall = frmLib.picCategorySmall.Image
            cat.IconSmallClosed = frmLib.picCategorySmallClosed.Image
            cat.IconLarge = frmLib.picCategoryLarge.Image
            cat.MyKey = cat.CategoryName
            gCategories.Add(cat)


            For Each p In gPlugins
                ' Only external entries with a non-empty category are scanned. Built-in categories
                ' must match one of the seeded names, or they get no category object at all.
                If Not p.isInternal And p.Category <> Nothing Then
                    ' Categories are comma-separated. For example, "File,Tools" gives "File" and
                    ' "Tools", and an empty piece such as one left by a trailing comma is ignored.
                    For Each sCat As String In p.Category.Split(CChar(","))
                        ' catExists prevents a second category object for a name already present,
                        ' whether seeded or created by an earlier plugin.
                        If sCat <> "" AndAlso Not catExists(sCat) Then ' create missing categories
                            cat = New clsCategory
                            cat.CategoryName = sCat
                            ' The new category takes the icons of the first plugin that names it.
                            ' The small icon is used for both the open and the closed state.
                            cat.IconSmall = p.CatIconSmall
                            cat.IconSmallClosed = p.CatIconSmall
                            cat.IconLarge = p.CatIconLarge
                            cat.MyKey = cat.CategoryName
                            gCategories.Add(cat)
                        End If
                    Next
                End If
            Next

            ' Walks from the last index down to 1, because the Collection is 1-based. Removing an
            ' item then shifts only items that have already been checked.
            For Idx As Integer = gCategories.Count To 1 Step -1
                Dim bfound As Boolean = False
                For Each p In gPlugins
                    ' The inner Exit For leaves only the split loop. The plugin loop keeps
                    ' running, which changes nothing once bfound is True.
                    For Each sCat As String In p.Category.Split(CChar(","))
                        ' Compares against every plugin's categories, built-in ones included, so a
                        ' seeded name survives if any entry, for example "Workflow" or "Tools",
                        ' uses it.
                        If sCat <> "" AndAlso sCat = DirectCast(gCategories(Idx), clsCategory).CategoryName Then
                            bfound = True
                            Exit For
                        End If
                    Next
                Next
                If Not bfound Then
                    ' A category that no plugin names is removed, so seeded names such as "Amazon"
                    ' vanish when no loaded module uses them.
                    gCategories.Remove(Idx)
                End If
            Next

            ' Tracks which category names already have images, in the same asterisk-wrapped form
            ' as gInfo.Special.
            Dim sFound As String = "*"

            ' The generic open and closed folder images come from whatever category object cat
            ' last held. After the loops above, that is "User Defined" or the last category
            ' created from a plugin.
            frmMain.ilSmall.Images.Add("cat_closed", cat.IconSmallClosed)
            frmMain.ilSmall.Images.Add("cat_open", cat.IconSmall)

            For Each cat In gCategories
                ' Skips names already handled. Starting from "*", adding "Database" gives
                ' "*Database*", so a second "Database" object finds "*Database*" and adds no
                ' images.
                If Not sFound.Contains("*" & cat.CategoryName & "*") Then
                    frmMain.ilSmall.Images.Add("cat_" & cat.CategoryName, cat.IconSmall)
                    frmMain.ilSmall.Images.Add("cat_closed_" & cat.CategoryName, cat.IconSmallClosed)
                    frmMain.ilLarge.Images.Add("cat_" & cat.CategoryName, cat.IconLarge)
                    ' Each name is appended with a trailing asterisk, so the next test can use "*"
                    ' & name & "*" without extra separators.
                    sFound &= cat.CategoryName & "*"
                End If
            Next

            ' Both collections are sorted by name. The insertion order used above therefore has no
            ' effect on display order.
            SortCollection(gPlugins, "Command", True, "")
            SortCollection(gCategories, "CategoryName", True, "")


            ' Workflow is added after sorting and at position 1, so it always comes first. It is
            ' never part of the prune loop and has no closed-state icon.
            cat = New clsCategory
            cat.CategoryName = "Workflow"
            cat.IconSmall = frmLib.picWorkflow.Image
            cat.IconLarge = frmLib.picWorkflow.Image
            cat.MyKey = cat.CategoryName
            gCategories.Add(cat, Before:=1)
            ' Its images are added here because the category image loop has already run.
            frmMain.ilSmall.Images.Add("cat_" & cat.CategoryName, cat.IconSmall)
            frmMain.ilLarge.Images.Add("cat_" & cat.CategoryName, cat.IconLarge)

        Catch ex As Exception
            ' Catches any failure not handled per DLL; the catalog keeps whatever was added before
            ' the error.
            MessageBox.Show(frmSplash, "ERROR in LoadPlugins: " & vbCrLf & vbCrLf & ex.Message & vbCrLf & CurrentPlugin, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub


End Module
