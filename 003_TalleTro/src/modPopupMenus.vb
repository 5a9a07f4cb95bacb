''' <summary>
''' Builds the context menu of insertable tokens for text-entry forms, and puts the chosen token
''' into the form's focused control. ContextPopupMenu assembles fixed submenus of placeholder
''' tokens. It then adds Variables and Shared Variables submenus from the global variable lists,
''' grouped by gVarGroups, and wires every leaf item to one click handler. The form passed to
''' ContextPopupMenu is kept in a module field that the handler reads, so a menu must be built for a
''' form before its clicks can reach that form's controls. GroupHasItems and SharedGroupHasItems
''' decide whether DEFAULT variables get their own submenu or sit directly under the section header.
''' </summary>
Module modPopupMenus
    ''' <summary>
    ''' Form whose ActiveControl receives the inserted text. It is set on every ContextPopupMenu
    ''' call and shared by all menus built here, so a click on an older menu acts on the form from
    ''' the most recent call. When it is Nothing, the handler's access to ActiveControl throws and
    ''' its Catch falls back to SendKeys.
    ''' </summary>
    Private myActiveForm As Form

    ''' <summary>
    ''' Returns a new ContextMenuStrip on each call; the caller attaches it to its controls. Which
    ''' sections appear depends on globals read at call time: gAllowAddVar and gAllowAddSharedVar
    ''' add "New" entries, the variable lists fill the variable sections, and gInfo.DBO adds the
    ''' database sections. Later changes to those globals show only after the menu is rebuilt.
    ''' </summary>
    Friend Function ContextPopupMenu(Optional ByVal _activeform As Form = Nothing) As ContextMenuStrip
        Dim myContextMenu As New ContextMenuStrip
        Dim myMenuItemMain As ToolStripMenuItem
        Dim myMenuItemSub As ToolStripMenuItem
        Dim myMenuItemItem As ToolStripMenuItem
        Dim myToolStripMenuItem1 As ToolStripMenuItem
        Dim mySearchGroups As String

        Try
            ' Stored before any item is built, so the handler has its target form even if building
            ' fails part way through.
            myActiveForm = _activeform
            myMenuItemMain = New ToolStripMenuItem
            myMenuItemSub = New ToolStripMenuItem
            myMenuItemItem = New ToolStripMenuItem
            myToolStripMenuItem1 = New ToolStripMenuItem
            ' Running list of group names that already have a submenu, kept as "*name1*name2*".
            ' Wrapping each name in asterisks makes the Contains test match whole names only, so
            ' "*Path*" is not found in "*Paths*".
            mySearchGroups = "*"

            'File menu
            myMenuItemMain = New ToolStripMenuItem("File")
            ' Each token item is created, added under its header and wired to myContextMenu_Click
            ' on one line. The handler inserts the item's Text exactly as shown, angle brackets
            ' included, so the label and the inserted token are the same string. Header items such
            ' as "File" get no handler and only open their drop-down.
            myMenuItemItem = New ToolStripMenuItem("<ScanPathFilename>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("<Filename>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("<FilenameExt>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("<FilenameNoExt>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            ' Headers are added to the strip in build order, which sets the top-to-bottom order
            ' the user sees.
            myContextMenu.Items.Add(myMenuItemMain)

            'Directory menu
            myMenuItemMain = New ToolStripMenuItem("Directory")
            myMenuItemItem = New ToolStripMenuItem("<ScanDir>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("<ScanPath>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("<SubDir>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myContextMenu.Items.Add(myMenuItemMain)

            'File info menu
            myMenuItemMain = New ToolStripMenuItem("FileInfo")
            myMenuItemItem = New ToolStripMenuItem("<FileSize>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("<FileTimestamp>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("<FileCreationDate>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("<FileLastAccessed>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("<FileLastWritten>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("<FileOwner>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("<CurrentFileNumber>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("<TotalFileNumber>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myContextMenu.Items.Add(myMenuItemMain)

            'FTP
            myMenuItemMain = New ToolStripMenuItem("FTP")
            myMenuItemItem = New ToolStripMenuItem("<FtpQuickDownload>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("<FtpFileName>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("<FtpDirectory>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("<FtpSubDir>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myContextMenu.Items.Add(myMenuItemMain)

            'AWS
            myMenuItemMain = New ToolStripMenuItem("AWS")
            myMenuItemItem = New ToolStripMenuItem("<S3key>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("<GlacierArchiveID>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("<GlacierArchiveName>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myContextMenu.Items.Add(myMenuItemMain)

            'Variables command menu
            myContextMenu.Items.Add(New ToolStripSeparator())
            ' A command rather than a token. The handler recognises this exact text and rewrites
            ' the active control's whole text instead of inserting anything. Changing the label
            ' without changing the handler's test would make a click insert the label as plain
            ' text.
            myMenuItemItem = New ToolStripMenuItem("Replace Variables") : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click : myContextMenu.Items.Add(myMenuItemItem)

            myContextMenu.Items.Add(New ToolStripSeparator())

            '------------------------------------------------------
            'Variables section
            '------------------------------------------------------
            'Add New variable
            Dim varHolder As ToolStripMenuItem = New ToolStripMenuItem("Variables")
            ' The "New" entry is wired to AddVariable_Click instead of the insert handler, so
            ' clicking it inserts no text.
            If gAllowAddVar = True Then
                myMenuItemSub = New ToolStripMenuItem("New") : AddHandler myMenuItemSub.Click, AddressOf AddVariable_Click : varHolder.DropDownItems.Add(myMenuItemSub)
            End If

            ' With no variables the Variables header still appears, holding only "New" when adding
            ' is allowed and nothing otherwise.
            If gVariables Is Nothing = False AndAlso gVariables.Count > 0 Then

                'Add variables
                If gAllowAddVar = True Then varHolder.DropDownItems.Add(New ToolStripSeparator())

                'Add DEFAULT variables first
                If GroupHasItems() = True Then
                    ' Reached only when some non-DEFAULT group holds at least one variable, so
                    ' DEFAULT variables get their own submenu beside the other groups. Example:
                    ' variable A in DEFAULT and B in group "Paths" give Variables > DEFAULT > <A>
                    ' and Variables > Paths > <B>. With only A, the else branch lists <A> directly
                    ' under Variables.
                    myMenuItemSub = New ToolStripMenuItem("DEFAULT")
                    ' Walks the whole list once per section and keeps list order within the
                    ' submenu.
                    For Each myVariable As clsVariable In gVariables
                        If myVariable.varGroup = "DEFAULT" Then
                            myMenuItemItem = New ToolStripMenuItem("<" & myVariable.varName & ">")
                            ' The tooltip shows the current value only when one exists and the
                            ' variable is not hidden, so hovering never reveals a hidden value.
                            If myVariable.varValue <> "" AndAlso myVariable.varHidden = False Then myMenuItemItem.ToolTipText = myVariable.varValue
                            ' Read-only variables get a lock icon but insert their token like any
                            ' other.
                            If myVariable.varReadOnly = True Then myMenuItemItem.Image = My.Resources.lock
                            myMenuItemSub.DropDownItems.Add(myMenuItemItem)
                            AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
                        End If
                    Next

                    'Add variables to menu
                    If myMenuItemSub.DropDownItems.Count > 0 Then varHolder.DropDownItems.Add(myMenuItemSub)

                Else
                    'When the DEFAULT variables are the only variables, add them in the first layer of the menu
                    For Each myVariable As clsVariable In gVariables
                        ' Same item construction as the DEFAULT submenu, but items go straight
                        ' into varHolder. This branch also runs when gVarGroups is Nothing,
                        ' because GroupHasItems then returns False.
                        If myVariable.varGroup = "DEFAULT" Then
                            myMenuItemItem = New ToolStripMenuItem("<" & myVariable.varName & ">")
                            If myVariable.varValue <> "" AndAlso myVariable.varHidden = False Then myMenuItemItem.ToolTipText = myVariable.varValue
                            If myVariable.varReadOnly = True Then myMenuItemItem.Image = My.Resources.lock
                            varHolder.DropDownItems.Add(myMenuItemItem)
                            AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
                        End If
                    Next
                End If

                'Add the rest of the groups
                mySearchGroups = "*"
                ' When the group list is missing, the non-DEFAULT groups are skipped and only
                ' DEFAULT variables are listed.
                If gVarGroups Is Nothing = False Then
                    For Each myGroup As clsGroups In gVarGroups
                        ' DEFAULT was handled above, and any name already recorded in
                        ' mySearchGroups is skipped, so a group listed twice in gVarGroups gives
                        ' one submenu. Example: groups "Paths", "Mail", "Paths", each with
                        ' variables. After "Paths" the string is "*Paths*", after "Mail" it is
                        ' "*Paths*Mail*", and the second "Paths" finds "*Paths*" and is skipped.
                        If myGroup.varName <> "DEFAULT" AndAlso mySearchGroups.Contains(String.Concat("*", myGroup.varName, "*")) = False Then
                            ' Submenus are built only by walking gVarGroups, so a variable whose
                            ' varGroup is neither DEFAULT nor a name in that list is not shown
                            ' anywhere.
                            myMenuItemSub = New ToolStripMenuItem(myGroup.varName)
                            For Each myVariable As clsVariable In gVariables
                                If myVariable.varGroup = myGroup.varName Then
                                    myMenuItemItem = New ToolStripMenuItem("<" & myVariable.varName & ">")
                                    If myVariable.varValue <> "" AndAlso myVariable.varHidden = False Then myMenuItemItem.ToolTipText = myVariable.varValue
                                    If myVariable.varReadOnly = True Then myMenuItemItem.Image = My.Resources.lock
                                    myMenuItemSub.DropDownItems.Add(myMenuItemItem)
                                    AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
                                End If
                            Next

                            ' Empty groups are neither shown nor recorded, so a later duplicate of
                            ' an empty group is scanned again and dropped again.
                            If myMenuItemSub.DropDownItems.Count > 0 Then
                                varHolder.DropDownItems.Add(myMenuItemSub)
                                ' Recorded only after the submenu is added, keeping the search
                                ' string in step with what the menu actually shows.
                                mySearchGroups = String.Concat(mySearchGroups, myGroup.varName, "*")
                            End If
                        End If
                    Next
                End If

            End If

            ' The Variables header is added even when it has no children.
            myContextMenu.Items.Add(varHolder)

            '------------------------------------------------------
            'Shared variables section
            '------------------------------------------------------
            Dim shVarHolder As ToolStripMenuItem = New ToolStripMenuItem("Shared Variables")
            ' Mirrors the Variables section, but reads gVariablesShared and gAllowAddSharedVar and
            ' uses SharedGroupHasItems to place DEFAULT entries. Group names still come from the
            ' same gVarGroups list. The "New" entry here is wired to AddVariableShared_Click.
            If gAllowAddSharedVar = True Then
                myMenuItemSub = New ToolStripMenuItem("New") : AddHandler myMenuItemSub.Click, AddressOf AddVariableShared_Click : shVarHolder.DropDownItems.Add(myMenuItemSub)
            End If

            ' Same rule as above: an empty or missing shared list leaves the header with only the
            ' optional "New" entry.
            If gVariablesShared Is Nothing = False AndAlso gVariablesShared.Count > 0 Then

                'Add variables
                If gAllowAddSharedVar = True Then shVarHolder.DropDownItems.Add(New ToolStripSeparator())

                'Add DEFAULT variables first
                If SharedGroupHasItems() = True Then
                    ' Shared DEFAULT variables get a submenu only when SharedGroupHasItems finds a
                    ' shared variable in some other group.
                    myMenuItemSub = New ToolStripMenuItem("DEFAULT")
                    For Each myVariable As clsVariable In gVariablesShared
                        If myVariable.varGroup = "DEFAULT" Then
                            myMenuItemItem = New ToolStripMenuItem("<" & myVariable.varName & ">")
                            If myVariable.varValue <> "" AndAlso myVariable.varHidden = False Then myMenuItemItem.ToolTipText = myVariable.varValue
                            If myVariable.varReadOnly = True Then myMenuItemItem.Image = My.Resources.lock
                            myMenuItemSub.DropDownItems.Add(myMenuItemItem)
                            AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
                        End If
                    Next

                    'Add variables to menu
                    If myMenuItemSub.DropDownItems.Count > 0 Then shVarHolder.DropDownItems.Add(myMenuItemSub)

                Else
                    'When the DEFAULT variables are the only variables, add them in the first layer of the menu
                    For Each myVariable As clsVariable In gVariablesShared
                        If myVariable.varGroup = "DEFAULT" Then
                            myMenuItemItem = New ToolStripMenuItem("<" & myVariable.varName & ">")
                            If myVariable.varValue <> "" AndAlso myVariable.varHidden = False Then myMenuItemItem.ToolTipText = myVariable.varValue
                            If myVariable.varReadOnly = True Then myMenuItemItem.Image = My.Resources.lock
                            shVarHolder.DropDownItems.Add(myMenuItemItem)
                            AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
                        End If
                    Next
                End If

                'Add the rest of the groups
                mySearchGroups = "*"
                If gVarGroups Is Nothing = False Then
                    For Each myGroup As clsGroups In gVarGroups
                        ' mySearchGroups was reset to "*" just before this loop, so a group
                        ' already shown under Variables still gets its own submenu here when it
                        ' has shared variables.
                        If myGroup.varName <> "DEFAULT" AndAlso mySearchGroups.Contains(String.Concat("*", myGroup.varName, "*")) = False Then
                            myMenuItemSub = New ToolStripMenuItem(myGroup.varName)
                            For Each myVariable As clsVariable In gVariablesShared
                                If myVariable.varGroup = myGroup.varName Then
                                    myMenuItemItem = New ToolStripMenuItem("<" & myVariable.varName & ">")
                                    If myVariable.varValue <> "" AndAlso myVariable.varHidden = False Then myMenuItemItem.ToolTipText = myVariable.varValue
                                    If myVariable.varReadOnly = True Then myMenuItemItem.Image = My.Resources.lock
                                    myMenuItemSub.DropDownItems.Add(myMenuItemItem)
                                    AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
                                End If
                            Next

                            If myMenuItemSub.DropDownItems.Count > 0 Then
                                shVarHolder.DropDownItems.Add(myMenuItemSub)
                                mySearchGroups = String.Concat(mySearchGroups, myGroup.varName, "*")
                            End If
                        End If
                    Next
                End If

            End If

            ' Shared Variables header is always added, whether or not it has children.
            myContextMenu.Items.Add(shVarHolder)

            ' The separator before Date is added when either list has at least one entry. Example:
            ' gVariables is Nothing and gVariablesShared holds two entries, so the flag becomes
            ' True and the separator appears.
            Dim myVariablesAvailable As Boolean = False
            If gVariables Is Nothing = False AndAlso gVariables.Count > 0 Then
                myVariablesAvailable = True
            End If
            If gVariablesShared Is Nothing = False AndAlso gVariablesShared.Count > 0 Then
                myVariablesAvailable = True
            End If

            If myVariablesAvailable = True Then myContextMenu.Items.Add(New ToolStripSeparator())

            'Date menu
            myMenuItemMain = New ToolStripMenuItem("Date")
            ' Date and time tokens are inserted as literal text; this module does not format them.
            myMenuItemItem = New ToolStripMenuItem("<dd-mmm-yyyy>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("<dd-mm-yyyy>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("<yyyy-mm-dd>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("<yyyy-mmm-dd>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("<yyyy-mm-dd hh:mm:ss.ms>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("<dd-mm-yyyy hh:mm:ss>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click

            myMenuItemItem = New ToolStripMenuItem("<ddmmyyyy>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("<yyyymmdd>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("<yymmdd>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("<dd>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("<mmm>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("<date_mm>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("<date_m>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("<yyyy>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("<yy>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click

            myMenuItemItem = New ToolStripMenuItem("<weeknum>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click

            myMenuItemItem = New ToolStripMenuItem("<DayOfWeek>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myContextMenu.Items.Add(myMenuItemMain)

            myMenuItemItem = New ToolStripMenuItem("<DayOfYear>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myContextMenu.Items.Add(myMenuItemMain)

            myMenuItemItem = New ToolStripMenuItem("<Quarter>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click

            myMenuItemItem = New ToolStripMenuItem("<Yesterday>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("<Tomorrow>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myContextMenu.Items.Add(myMenuItemMain)

            'Time menu
            myMenuItemMain = New ToolStripMenuItem("Time")
            myMenuItemItem = New ToolStripMenuItem("<hh:mm:ss>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("<hhmmss>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("<hh>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("<mm>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("<ss>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("<ms>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myContextMenu.Items.Add(myMenuItemMain)

            'Workflow menu
            myContextMenu.Items.Add(New ToolStripSeparator())

            ' Workflow tokens follow the same one-line pattern and the same insert handler as the
            ' other token menus.
            myMenuItemMain = New ToolStripMenuItem("Workflow")
            myMenuItemItem = New ToolStripMenuItem("<WorkflowName>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("<WorkflowDescription>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("<WorkflowHotfolder>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("<WorkflowLog>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("<ParentWorkflow>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("<ParentWorkflowLog>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("<ParentHotfolder>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("<RootWorkflow>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("<ForNextValue>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("<ForEachValue>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("<ForEachStepNo>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("<ForEachMaxStep>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click

            myMenuItemItem = New ToolStripMenuItem("<ProcessedFilesWorkflow>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("<WorkflowValue>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("<WorkflowErrorCounter>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click

            myContextMenu.Items.Add(myMenuItemMain)

            'Database menu
            If gInfo.DBO = True Then

                ' Database and Database Presets appear only when gInfo.DBO is True. The separator
                ' before System is added either way.
                myContextMenu.Items.Add(New ToolStripSeparator())

                myMenuItemMain = New ToolStripMenuItem("Database")
                ' Inserted verbatim, argument names included. The ¦ and : separators inside these
                ' tokens are not interpreted here.
                myMenuItemItem = New ToolStripMenuItem("<RS¦QUERY¦handle¦query¦columnname>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
                myMenuItemItem = New ToolStripMenuItem("<RS:READ:handle:column:recnum>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
                myMenuItemItem = New ToolStripMenuItem("<RS:RECORD:handle:separator>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
                myMenuItemItem = New ToolStripMenuItem("<RS:RECORD:handle:HTML>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
                myMenuItemItem = New ToolStripMenuItem("<RS:ALL:handle:separator>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
                myMenuItemItem = New ToolStripMenuItem("<RS:ALL:handle:HTML>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
                myMenuItemItem = New ToolStripMenuItem("<RS:LIST:handle:column:separator>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
                myMenuItemItem = New ToolStripMenuItem("<RS:COUNT:handle>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
                myMenuItemItem = New ToolStripMenuItem("<DatabaseErrors>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
                myContextMenu.Items.Add(myMenuItemMain)

                myMenuItemItem = New ToolStripMenuItem("<LastAffectedRecordsCount>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
                myContextMenu.Items.Add(myMenuItemMain)

                'database presets
                myMenuItemMain = New ToolStripMenuItem("Database Presets")
                ' When gPresetList is Nothing, the Database Presets header is still added with no
                ' children.
                If Not gPresetList Is Nothing Then
                    ' Item order follows the collection returned by SortStringCollection. Preset
                    ' items carry the bare preset name without angle brackets, and clicking one
                    ' inserts that name as-is.
                    For Each lType As String In SortStringCollection(gPresetList)
                        myMenuItemItem = New ToolStripMenuItem(lType)
                        myMenuItemMain.DropDownItems.Add(myMenuItemItem)
                        AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
                    Next
                End If
                myContextMenu.Items.Add(myMenuItemMain)
            End If

            'System menu
            myContextMenu.Items.Add(New ToolStripSeparator())

            ' System tokens such as <CrLf> and <TAB> are inserted as their token text, not as the
            ' characters themselves.
            myMenuItemMain = New ToolStripMenuItem("System")
            myMenuItemItem = New ToolStripMenuItem("<ComputerName>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("<DaemonInstance>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("<DaemonDescription>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("<CrLf>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("<Cr>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("<Lf>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("<TAB>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("[Chr(nnn)]") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("<ErrorMessage>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("<ErrorCommandID>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("<ErrorCounter>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myMenuItemItem = New ToolStripMenuItem("<ProcessedFilesCounter>") : myMenuItemMain.DropDownItems.Add(myMenuItemItem) : AddHandler myMenuItemItem.Click, AddressOf myContextMenu_Click
            myContextMenu.Items.Add(myMenuItemMain)

            'Functions menu
            myMenuItemMain = New ToolStripMenuItem("Functions")

            ' Functions is three levels deep (Functions > category > token). The category items
            ' have no handler, so only the tokens under them insert text.
            myMenuItemItem = New ToolStripMenuItem("Regular Expression")
            myMenuItemMain.DropDownItems.Add(myMenuItemItem)
            myToolStripMenuItem1 = New ToolStripMenuItem("<RE_Test¦str¦expr¦opt>") : myMenuItemItem.DropDownItems.Add(myToolStripMenuItem1) : AddHandler myToolStripMenuItem1.Click, AddressOf myContextMenu_Click
            myToolStripMenuItem1 = New ToolStripMenuItem("<RE_Test_File¦filepath¦expr¦opt>") : myMenuItemItem.DropDownItems.Add(myToolStripMenuItem1) : AddHandler myToolStripMenuItem1.Click, AddressOf myContextMenu_Click

            myToolStripMenuItem1 = New ToolStripMenuItem("<RE_Replace¦str¦expr¦replstr¦opt>") : myMenuItemItem.DropDownItems.Add(myToolStripMenuItem1) : AddHandler myToolStripMenuItem1.Click, AddressOf myContextMenu_Click
            myToolStripMenuItem1 = New ToolStripMenuItem("<RE_Replace_File¦filepath¦expr¦replstr¦opt>") : myMenuItemItem.DropDownItems.Add(myToolStripMenuItem1) : AddHandler myToolStripMenuItem1.Click, AddressOf myContextMenu_Click

            myMenuItemItem = New ToolStripMenuItem("String")
            myMenuItemMain.DropDownItems.Add(myMenuItemItem)
            myToolStripMenuItem1 = New ToolStripMenuItem("<SF_Format¦str¦format>") : myMenuItemItem.DropDownItems.Add(myToolStripMenuItem1) : AddHandler myToolStripMenuItem1.Click, AddressOf myContextMenu_Click
            myToolStripMenuItem1 = New ToolStripMenuItem("<SF_HtmlDecode¦str>") : myMenuItemItem.DropDownItems.Add(myToolStripMenuItem1) : AddHandler myToolStripMenuItem1.Click, AddressOf myContextMenu_Click
            myToolStripMenuItem1 = New ToolStripMenuItem("<SF_HtmlEncode¦str>") : myMenuItemItem.DropDownItems.Add(myToolStripMenuItem1) : AddHandler myToolStripMenuItem1.Click, AddressOf myContextMenu_Click
            myToolStripMenuItem1 = New ToolStripMenuItem("<SF_Left¦str¦len>") : myMenuItemItem.DropDownItems.Add(myToolStripMenuItem1) : AddHandler myToolStripMenuItem1.Click, AddressOf myContextMenu_Click
            myToolStripMenuItem1 = New ToolStripMenuItem("<SF_Length¦str>") : myMenuItemItem.DropDownItems.Add(myToolStripMenuItem1) : AddHandler myToolStripMenuItem1.Click, AddressOf myContextMenu_Click
            myToolStripMenuItem1 = New ToolStripMenuItem("<SF_Lowercase¦str>") : myMenuItemItem.DropDownItems.Add(myToolStripMenuItem1) : AddHandler myToolStripMenuItem1.Click, AddressOf myContextMenu_Click
            myToolStripMenuItem1 = New ToolStripMenuItem("<SF_PadLeft¦str¦width¦char>") : myMenuItemItem.DropDownItems.Add(myToolStripMenuItem1) : AddHandler myToolStripMenuItem1.Click, AddressOf myContextMenu_Click
            myToolStripMenuItem1 = New ToolStripMenuItem("<SF_PadRight¦str¦width¦char>") : myMenuItemItem.DropDownItems.Add(myToolStripMenuItem1) : AddHandler myToolStripMenuItem1.Click, AddressOf myContextMenu_Click
            myToolStripMenuItem1 = New ToolStripMenuItem("<SF_RandomString¦type¦len>") : myMenuItemItem.DropDownItems.Add(myToolStripMenuItem1) : AddHandler myToolStripMenuItem1.Click, AddressOf myContextMenu_Click
            myToolStripMenuItem1 = New ToolStripMenuItem("<SF_Right¦str¦len>") : myMenuItemItem.DropDownItems.Add(myToolStripMenuItem1) : AddHandler myToolStripMenuItem1.Click, AddressOf myContextMenu_Click
            myToolStripMenuItem1 = New ToolStripMenuItem("<SF_Split¦str¦sep¦pos>") : myMenuItemItem.DropDownItems.Add(myToolStripMenuItem1) : AddHandler myToolStripMenuItem1.Click, AddressOf myContextMenu_Click
            myToolStripMenuItem1 = New ToolStripMenuItem("<SF_Substring¦str¦start¦len>") : myMenuItemItem.DropDownItems.Add(myToolStripMenuItem1) : AddHandler myToolStripMenuItem1.Click, AddressOf myContextMenu_Click
            myToolStripMenuItem1 = New ToolStripMenuItem("<SF_Trim¦str>") : myMenuItemItem.DropDownItems.Add(myToolStripMenuItem1) : AddHandler myToolStripMenuItem1.Click, AddressOf myContextMenu_Click
            myToolStripMenuItem1 = New ToolStripMenuItem("<SF_Uppercase¦str>") : myMenuItemItem.DropDownItems.Add(myToolStripMenuItem1) : AddHandler myToolStripMenuItem1.Click, AddressOf myContextMenu_Click

            myMenuItemItem = New ToolStripMenuItem("Mathematical")
            myMenuItemMain.DropDownItems.Add(myMenuItemItem)
            ' When the focused control is neither a TextBox nor a KryptonTextBox, the "+" in this
            ' token is sent as "{+}" so it is typed as a plus sign instead of being read as Shift.
            myToolStripMenuItem1 = New ToolStripMenuItem("<MF_Calculate¦val1+val2-val3...>") : myMenuItemItem.DropDownItems.Add(myToolStripMenuItem1) : AddHandler myToolStripMenuItem1.Click, AddressOf myContextMenu_Click
            myToolStripMenuItem1 = New ToolStripMenuItem("<MF_CheckDigit¦number¦option>") : myMenuItemItem.DropDownItems.Add(myToolStripMenuItem1) : AddHandler myToolStripMenuItem1.Click, AddressOf myContextMenu_Click

            myMenuItemItem = New ToolStripMenuItem("Other")
            myMenuItemMain.DropDownItems.Add(myMenuItemItem)
            myToolStripMenuItem1 = New ToolStripMenuItem("<OF_PID¦processname>") : myMenuItemItem.DropDownItems.Add(myToolStripMenuItem1) : AddHandler myToolStripMenuItem1.Click, AddressOf myContextMenu_Click
            myToolStripMenuItem1 = New ToolStripMenuItem("<OF_WFvalue¦workflowname¦commandsonly>") : myMenuItemItem.DropDownItems.Add(myToolStripMenuItem1) : AddHandler myToolStripMenuItem1.Click, AddressOf myContextMenu_Click

            ' Functions is the last section added.
            myContextMenu.Items.Add(myMenuItemMain)

        Catch ex As Exception
            ' Any exception shows a message, and the method still returns the menu with whatever
            ' sections were added before the failure.
            MessageBox.Show(ex.Message, "ContextPopupMenu", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return myContextMenu
    End Function

    ''' <summary>
    ''' Shared Click handler for every token item; the item's Text is the payload. There are three
    ''' routes: the "Replace Variables" command, a direct edit at the caret of a TextBox or
    ''' KryptonTextBox, or keystrokes via SendKeys for any other focused control. It depends on
    ''' myActiveForm having been set by ContextPopupMenu.
    ''' </summary>
    Private Sub myContextMenu_Click(sender As Object, e As EventArgs)
        Try
            Dim lPos As Integer = 0
            'Get the caret position and then insert the selected text
            Dim txt As String = DirectCast(sender, ToolStripMenuItem).Text

            'Special command to replace variables
            If txt = "Replace Variables" Then
                Try
                    ' Passes the control's whole current text through ReplaceCommandInterpreter
                    ' and writes the result back. Any exception, including there being no active
                    ' form or control, is swallowed, so the command then does nothing.
                    myActiveForm.ActiveControl.Text = ReplaceCommandInterpreter(myActiveForm.ActiveControl.Text)
                Catch ex As Exception

                End Try

            ElseIf TypeOf myActiveForm.ActiveControl Is TextBox Then
                ' The caret position is read before the selection is cleared, and clearing leaves
                ' the caret at the selection start, so lPos marks where the selection was.
                ' Example: Text "abcXYZdef" with "XYZ" selected (start 3). Clicking "<dd>" clears
                ' it to "abcdef", inserts at 3 to give "abc<dd>def", then sets the caret to 3 + 4
                ' = 7, right after ">".
                lPos = DirectCast(myActiveForm.ActiveControl, TextBox).SelectionStart
                ' Clearing the selection first makes the token replace selected text instead of
                ' being inserted in front of it.
                If DirectCast(myActiveForm.ActiveControl, TextBox).SelectionLength > 0 Then DirectCast(myActiveForm.ActiveControl, TextBox).SelectedText = ""
                'Insert the text at the caret position.
                myActiveForm.ActiveControl.Text = myActiveForm.ActiveControl.Text.Insert(lPos, DirectCast(sender, ToolStripMenuItem).Text)
                'Set the caret's position directly after the inserted text.
                DirectCast(myActiveForm.ActiveControl, TextBox).SelectionStart = lPos + DirectCast(sender, ToolStripMenuItem).Text.Length
            ElseIf TypeOf myActiveForm.ActiveControl Is ComponentFactory.Krypton.Toolkit.KryptonTextBox Then
                ' Same steps as the TextBox branch, using the KryptonTextBox selection members.
                ' Reassigning Text moves the caret, which is why the caret is set again after the
                ' insert.
                lPos = DirectCast(myActiveForm.ActiveControl, ComponentFactory.Krypton.Toolkit.KryptonTextBox).SelectionStart
                If DirectCast(myActiveForm.ActiveControl, ComponentFactory.Krypton.Toolkit.KryptonTextBox).SelectionLength > 0 Then DirectCast(myActiveForm.ActiveControl, ComponentFactory.Krypton.Toolkit.KryptonTextBox).SelectedText = ""
                'Insert the text at the caret position.
                myActiveForm.ActiveControl.Text = myActiveForm.ActiveControl.Text.Insert(lPos, DirectCast(sender, ToolStripMenuItem).Text)
                'Set the caret's position directly after the inserted text.
                DirectCast(myActiveForm.ActiveControl, ComponentFactory.Krypton.Toolkit.KryptonTextBox).SelectionStart = lPos + DirectCast(sender, ToolStripMenuItem).Text.Length
            Else
                ' SendKeys reads +, ^, % and ~ as Shift, Ctrl, Alt and Enter. The replacement
                ' "{$0}" wraps each one in braces so it is sent as a literal character, for
                ' example "a+b" becomes "a{+}b".
                SendKeys.Send(System.Text.RegularExpressions.Regex.Replace(DirectCast(sender, ToolStripMenuItem).Text, "[+^%~]", "{$0}"))
            End If

        Catch ex As Exception
            ' Any failure in the routes above, such as myActiveForm being Nothing, ends here. The
            ' text is then typed into whichever control has focus, with the same escaping.
            SendKeys.Send(System.Text.RegularExpressions.Regex.Replace(DirectCast(sender, ToolStripMenuItem).Text, "[+^%~]", "{$0}"))
        End Try

    End Sub

    ''' <summary>
    ''' Returns True when at least one group in gVarGroups other than DEFAULT has a variable in
    ''' gVariables. ContextPopupMenu uses it to decide whether DEFAULT variables get their own
    ''' submenu. Returns False when gVarGroups has exactly one entry, whatever its name, and when
    ''' any exception occurs, such as gVarGroups being Nothing.
    ''' </summary>
    Friend Function GroupHasItems() As Boolean
        Try
            ' With a single group there is no other group to hold variables, so the scan is
            ' skipped. An empty list skips the loop and also returns False.
            If gVarGroups.Count = 1 Then Return False
            ' Stops at the first match, so the cost is small when an early group has variables.
            For Each grp As clsGroups In gVarGroups
                If grp.varName <> "DEFAULT" Then
                    For Each itm As clsVariable In gVariables
                        If itm.varGroup = grp.varName Then Return True
                    Next
                End If
            Next
        Catch ex As Exception

        End Try
        Return False
    End Function

    ''' <summary>
    ''' Same test as GroupHasItems, applied to gVariablesShared with the same gVarGroups list. The
    ''' same single-group shortcut applies, and any exception gives False.
    ''' </summary>
    Friend Function SharedGroupHasItems() As Boolean
        Try
            If gVarGroups.Count = 1 Then Return False
            For Each grp As clsGroups In gVarGroups
                If grp.varName <> "DEFAULT" Then
                    For Each itm As clsVariable In gVariablesShared
                        If itm.varGroup = grp.varName Then Return True
                    Next
                End If
            Next
        Catch ex As Exception

        End Try
        ' Reached when no non-DEFAULT group has a shared variable or when an exception was
        ' swallowed; either way, shared DEFAULT variables go directly under their header.
        Return False
    End Function

End Module
