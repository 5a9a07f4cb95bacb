Imports ComponentFactory.Krypton.Toolkit
Imports ExportDLL
Imports System.Text.RegularExpressions
Imports System.ComponentModel
Imports System.IO
Imports System.Xml.Serialization

Module modPopupMenus
    ''' <summary>
    ''' Set on every ContextPopupMenu call and read by the click handler, so a click always acts on
    ''' the form passed to the most recent call, whichever menu it came from.
    ''' </summary>
    Private myActiveForm As Form

    ''' <summary>
    ''' Builds a new menu on each call and remembers the given form for the click handler. Every
    ''' placeholder item shares myContextMenu_Click, which inserts the item's caption. If building
    ''' fails, a message is shown and the items added so far are returned.
    ''' </summary>
    Friend Function ContextPopupMenu(Optional _activeform As Form = Nothing) As ContextMenuStrip
        ' Created outside the Try so that a failure partway through still returns a usable partial
        ' menu.
        Dim _result As New ContextMenuStrip
        ' Everything from here to the Functions menu runs inside this one Try. An exception at any
        ' step stops every later section, and the caller gets whatever top-level menus were
        ' already added to _result.
        Try
            ' The field is overwritten even when no form is passed. A call with Nothing therefore
            ' replaces the form an earlier call stored. After that, clicks on any menu built by
            ' this module hit a null reference and fall back to SendKeys, and "Replace Variables"
            ' does nothing.
            myActiveForm = _activeform
            ' These four variables are reused all through the method. The first holds the current
            ' top-level menu and the second collects variable entries (in Functions it holds
            ' single snippet items). The third holds one placeholder item or a group submenu, and
            ' the fourth one variable item. Each is reassigned before it is first read, so these
            ' initial instances are never shown.
            Dim myContext_File_Menu As New ToolStripMenuItem
            Dim myContext_Item_Submenu As New ToolStripMenuItem
            Dim myContext_Item_Menu As New ToolStripMenuItem
            Dim myContext_Other_Menu As New ToolStripMenuItem
            ' Starts as a single asterisk so that even the first group name can be looked up as
            ' "*name*". It is reset to "*" before each of the two group passes.
            Dim sVarGroups As String = "*"
            'file
            myContext_File_Menu = New ToolStripMenuItem("File")
            ' Each placeholder follows the same three steps: create the item with its caption, add
            ' it to the open submenu, then attach the shared handler. The caption is the only data
            ' the handler reads, so no Tag or Name is set.
            myContext_Item_Menu = New ToolStripMenuItem("<ScanPathFilename>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            ' A menu built by an earlier call keeps its own items and handlers. A new call does
            ' not touch them; it only repoints myActiveForm, which those older items also use.
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            myContext_Item_Menu = New ToolStripMenuItem("<Filename>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            myContext_Item_Menu = New ToolStripMenuItem("<FilenameExt>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            myContext_Item_Menu = New ToolStripMenuItem("<FilenameNoExt>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            ' Top-level entries appear from top to bottom in the order of these Items.Add calls,
            ' so moving a section means moving its whole block.
            _result.Items.Add(myContext_File_Menu)

            'directory
            myContext_File_Menu = New ToolStripMenuItem("Directory")
            myContext_Item_Menu = New ToolStripMenuItem("<ScanDir>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            myContext_Item_Menu = New ToolStripMenuItem("<ScanPath>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            myContext_Item_Menu = New ToolStripMenuItem("<SubDir>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            _result.Items.Add(myContext_File_Menu)

            'file info
            myContext_File_Menu = New ToolStripMenuItem("FileInfo")
            ' FileInfo lists eight placeholders, each inserted exactly as written. This module
            ' computes none of the file values.
            myContext_Item_Menu = New ToolStripMenuItem("<FileSize>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            myContext_Item_Menu = New ToolStripMenuItem("<FileTimestamp>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            myContext_Item_Menu = New ToolStripMenuItem("<FileCreationDate>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            myContext_Item_Menu = New ToolStripMenuItem("<FileLastAccessed>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            myContext_Item_Menu = New ToolStripMenuItem("<FileLastWritten>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            myContext_Item_Menu = New ToolStripMenuItem("<FileOwner>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            myContext_Item_Menu = New ToolStripMenuItem("<CurrentFileNumber>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            myContext_Item_Menu = New ToolStripMenuItem("<TotalFileNumber>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            _result.Items.Add(myContext_File_Menu)

            'ftp
            myContext_File_Menu = New ToolStripMenuItem("FTP")
            ' Like every other section, the FTP and AWS items only insert their captions. Nothing
            ' here contacts a server.
            myContext_Item_Menu = New ToolStripMenuItem("<FtpQuickDownload>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            myContext_Item_Menu = New ToolStripMenuItem("<FtpFileName>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            myContext_Item_Menu = New ToolStripMenuItem("<FtpDirectory>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            myContext_Item_Menu = New ToolStripMenuItem("<FtpSubDir>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            _result.Items.Add(myContext_File_Menu)

            'aws
            myContext_File_Menu = New ToolStripMenuItem("AWS")
            ' The AWS captions mix letter case, for example "<S3key>" against
            ' "<GlacierArchiveID>". The text inserted is exactly this spelling.
            myContext_Item_Menu = New ToolStripMenuItem("<S3key>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            myContext_Item_Menu = New ToolStripMenuItem("<GlacierArchiveID>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            myContext_Item_Menu = New ToolStripMenuItem("<GlacierArchiveName>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            _result.Items.Add(myContext_File_Menu)

            ' "Replace Variables" sits between two separators and is handled by the shared click
            ' handler through its caption.
            _result.Items.Add(New System.Windows.Forms.ToolStripSeparator)
            ' The handler recognises this item by comparing its caption with the literal "Replace
            ' Variables". Changing either string without the other makes a click insert the
            ' caption instead of rewriting the field.
            myContext_Item_Menu = New ToolStripMenuItem("Replace Variables")
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            _result.Items.Add(myContext_Item_Menu)
            _result.Items.Add(New System.Windows.Forms.ToolStripSeparator)

            ' Variables is filled in this order: the optional "New" item, a separator, the DEFAULT
            ' variables (flat or in their own submenu), then one submenu per named group.
            myContext_Item_Submenu = New ToolStripMenuItem("Variables")
            'add new
            If gAllowAddVar Then
                myContext_Item_Menu = New ToolStripMenuItem("New")
                ' "New" is wired to AddVariable_Click instead of the shared handler, so its
                ' caption is never inserted into a field.
                AddHandler myContext_Item_Menu.Click, AddressOf AddVariable_Click
                myContext_Item_Submenu.DropDownItems.Add(myContext_Item_Menu)
            End If

            ' With gVariables Nothing or empty, this submenu holds at most "New", and no group
            ' lookup runs.
            If gVariables IsNot Nothing Then
                If gVariables.Count > 0 Then
                    ' The separator is added only when both "New" and at least one variable are
                    ' present, so the list never starts with a bare separator.
                    If gAllowAddVar Then
                        ' This separator divides "New" from the variable entries that follow it.
                        myContext_Item_Submenu.DropDownItems.Add(New ToolStripSeparator)
                    End If
                    ' When at least one non-DEFAULT group holds variables, DEFAULT variables get
                    ' their own "DEFAULT" submenu beside the named groups. Otherwise they are
                    ' listed flat under Variables.
                    If GroupHasItems() Then
                        ' This "DEFAULT" submenu is created even if no variable is in that group.
                        ' It is attached only when the loop below fills it.
                        myContext_Item_Menu = New ToolStripMenuItem("DEFAULT")
                        ' Items appear in the order they have in gVariables; nothing here sorts
                        ' them by name.
                        For Each _item As clsVariable In gVariables
                            ' Only an exact match on the group text counts. A variable whose group
                            ' is neither "DEFAULT" nor a name in gVarGroups is not listed anywhere
                            ' in this menu.
                            If _item.varGroup = "DEFAULT" Then
                                ' Example: a variable named OutDir gets the caption "<OutDir>",
                                ' which is exactly the text a click inserts.
                                myContext_Other_Menu = New ToolStripMenuItem("<" & _item.varname & ">")
                                ' The value is shown as a tooltip only when it is non-empty and
                                ' the variable is not hidden, so hidden values never appear on
                                ' hover.
                                If _item.varValue <> "" AndAlso Not _item.varHidden Then myContext_Other_Menu.ToolTipText = _item.varValue
                                'add lock image to readonly items
                                If _item.varReadOnly Then myContext_Other_Menu.Image = My.Resources.lock
                                myContext_Item_Menu.DropDownItems.Add(myContext_Other_Menu)
                                AddHandler myContext_Other_Menu.Click, AddressOf myContextMenu_Click
                            End If
                        Next
                        ' Added only when it has entries, so no empty "DEFAULT" submenu is shown.
                        If myContext_Item_Menu.DropDownItems.Count > 0 Then myContext_Item_Submenu.DropDownItems.Add(myContext_Item_Menu)
                    Else
                        ' Reached when GroupHasItems is False. That function returns False
                        ' whenever gVarGroups has exactly one entry. So if that single entry is a
                        ' named group with variables, the group loop below still gives it a
                        ' submenu, while DEFAULT variables stay flat above it.
                        For Each _item As clsVariable In gVariables
                            If _item.varGroup = "DEFAULT" Then
                                myContext_Other_Menu = New ToolStripMenuItem("<" & _item.varname & ">")
                                If _item.varValue <> "" AndAlso Not _item.varHidden Then myContext_Other_Menu.ToolTipText = _item.varValue
                                'add lock image to readonly items
                                If _item.varReadOnly Then myContext_Other_Menu.Image = My.Resources.lock
                                myContext_Item_Submenu.DropDownItems.Add(myContext_Other_Menu)
                                AddHandler myContext_Other_Menu.Click, AddressOf myContextMenu_Click
                            End If
                        Next
                    End If
                    ' Holds the names of groups that already have a submenu, separated by
                    ' asterisks. Example: after "Paths" and "Mail" it holds "*Paths*Mail*". A
                    ' later "Paths" then finds "*Paths*" and is skipped, so a group listed twice
                    ' gets only one submenu.
                    sVarGroups = "*"
                    ' With gVarGroups Nothing, no named submenus are built. GroupHasItems also
                    ' returns False then, so DEFAULT variables are listed flat and grouped ones
                    ' are left out.
                    If gVarGroups IsNot Nothing Then
                        For Each _varGroup As clsGroups In gVarGroups
                            ' DEFAULT is skipped here because its variables were already placed
                            ' above, either flat or in their own submenu.
                            If _varGroup.varName <> "DEFAULT" Then
                                If Not sVarGroups.Contains("*" & _varGroup.varName & "*") Then
                                    ' A fresh submenu is made for each group and named with the
                                    ' group's text. It is discarded if no variable belongs to that
                                    ' group.
                                    myContext_Item_Menu = New ToolStripMenuItem(_varGroup.varName)
                                    ' The whole variable list is scanned once per group, so this
                                    ' part costs groups times variables comparisons.
                                    For Each _item As clsVariable In gVariables
                                        If _item.varGroup = _varGroup.varName Then
                                            myContext_Other_Menu = New ToolStripMenuItem("<" & _item.varname & ">")
                                            If _item.varValue <> "" AndAlso Not _item.varHidden Then myContext_Other_Menu.ToolTipText = _item.varValue
                                            'add lock image to readonly items
                                            If _item.varReadOnly Then myContext_Other_Menu.Image = My.Resources.lock
                                            myContext_Item_Menu.DropDownItems.Add(myContext_Other_Menu)
                                            AddHandler myContext_Other_Menu.Click, AddressOf myContextMenu_Click
                                        End If
                                    Next
                                    ' A group with no matching variable is neither shown nor
                                    ' recorded.
                                    If myContext_Item_Menu.DropDownItems.Count > 0 Then
                                        ' Group submenus follow the order of gVarGroups. Example:
                                        ' groups listed as DEFAULT, Mail, Paths give a Mail
                                        ' submenu above a Paths submenu.
                                        myContext_Item_Submenu.DropDownItems.Add(myContext_Item_Menu)
                                        ' The name is recorded only after its submenu is added. A
                                        ' repeated entry for an empty group is therefore scanned
                                        ' again and dropped again.
                                        sVarGroups &= _varGroup.varName & "*"
                                    End If
                                End If
                            End If
                        Next
                    End If
                End If
            End If
            ' Added even when it has no entries, so the Variables submenu is always present.
            _result.Items.Add(myContext_Item_Submenu)

            ' Follows the same layout rules as Variables, but is built from gVariablesShared and
            ' gated by gAllowAddSharedVar.
            myContext_Item_Submenu = New ToolStripMenuItem("Shared Variables")
            'add new
            If gAllowAddSharedVar Then
                ' "New" under Shared Variables is wired to AddVariableShared_Click, so it too is
                ' never inserted as text.
                myContext_Item_Menu = New ToolStripMenuItem("New")
                AddHandler myContext_Item_Menu.Click, AddressOf AddVariableShared_Click
                myContext_Item_Submenu.DropDownItems.Add(myContext_Item_Menu)
            End If
            ' These null and empty checks mirror the Variables block. With no shared variables,
            ' this submenu holds at most "New".
            If gVariablesShared IsNot Nothing Then
                If gVariablesShared.Count > 0 Then
                    ' Added only when "New" exists and shared variables follow, for the same
                    ' reason as in the Variables block.
                    If gAllowAddSharedVar Then
                        myContext_Item_Submenu.DropDownItems.Add(New ToolStripSeparator)
                    End If
                    ' Chooses between a "DEFAULT" submenu and a flat list exactly as for user
                    ' variables, but tests the shared list.
                    If SharedGroupHasItems() Then
                        myContext_Item_Menu = New ToolStripMenuItem("DEFAULT")
                        For Each _item As clsVariable In gVariablesShared
                            If _item.varGroup = "DEFAULT" Then
                                ' Shared variables get the same "<name>" caption as user
                                ' variables. A shared and a user variable with the same name
                                ' therefore insert identical text.
                                myContext_Other_Menu = New ToolStripMenuItem("<" & _item.varname & ">")
                                If _item.varValue <> "" AndAlso Not _item.varHidden Then myContext_Other_Menu.ToolTipText = _item.varValue
                                'add lock image to readonly items
                                If _item.varReadOnly Then myContext_Other_Menu.Image = My.Resources.lock
                                myContext_Item_Menu.DropDownItems.Add(myContext_Other_Menu)
                                AddHandler myContext_Other_Menu.Click, AddressOf myContextMenu_Click
                            End If
                        Next
                        If myContext_Item_Menu.DropDownItems.Count > 0 Then myContext_Item_Submenu.DropDownItems.Add(myContext_Item_Menu)
                    Else
                        ' Flat branch for shared DEFAULT variables. As with the user list, a
                        ' gVarGroups holding one entry always leads here.
                        For Each _item As clsVariable In gVariablesShared
                            If _item.varGroup = "DEFAULT" Then
                                myContext_Other_Menu = New ToolStripMenuItem("<" & _item.varname & ">")
                                If _item.varValue <> "" AndAlso Not _item.varHidden Then myContext_Other_Menu.ToolTipText = _item.varValue
                                'add lock image to readonly items
                                If _item.varReadOnly Then myContext_Other_Menu.Image = My.Resources.lock
                                myContext_Item_Submenu.DropDownItems.Add(myContext_Other_Menu)
                                AddHandler myContext_Other_Menu.Click, AddressOf myContextMenu_Click
                            End If
                        Next
                    End If
                    ' Reset so that shared groups are deduplicated independently of the user
                    ' groups. The group list is the same gVarGroups used for user variables.
                    sVarGroups = "*"
                    If gVarGroups IsNot Nothing Then
                        ' Groups come from gVarGroups. A group used only by shared variables but
                        ' absent from that list gets no submenu, and its variables are not shown.
                        For Each _varGroup As clsGroups In gVarGroups
                            If _varGroup.varName <> "DEFAULT" Then
                                If Not sVarGroups.Contains("*" & _varGroup.varName & "*") Then
                                    ' One candidate submenu per group name, kept only if some
                                    ' shared variable belongs to that group.
                                    myContext_Item_Menu = New ToolStripMenuItem(_varGroup.varName)
                                    For Each _item As clsVariable In gVariablesShared
                                        If _item.varGroup = _varGroup.varName Then
                                            myContext_Other_Menu = New ToolStripMenuItem("<" & _item.varname & ">")
                                            If _item.varValue <> "" AndAlso Not _item.varHidden Then myContext_Other_Menu.ToolTipText = _item.varValue
                                            'add lock image to readonly items
                                            If _item.varReadOnly Then myContext_Other_Menu.Image = My.Resources.lock
                                            myContext_Item_Menu.DropDownItems.Add(myContext_Other_Menu)
                                            AddHandler myContext_Other_Menu.Click, AddressOf myContextMenu_Click
                                        End If
                                    Next
                                    If myContext_Item_Menu.DropDownItems.Count > 0 Then
                                        myContext_Item_Submenu.DropDownItems.Add(myContext_Item_Menu)
                                        ' Recording works as in the user pass, so each group name
                                        ' gets at most one submenu under Shared Variables.
                                        sVarGroups &= _varGroup.varName & "*"
                                    End If
                                End If
                            End If
                        Next
                    End If
                End If
            End If
            ' Shared Variables is likewise always added, even when it holds no entries.
            _result.Items.Add(myContext_Item_Submenu)

            ' The separator after the two variable menus appears only when at least one of the
            ' lists has entries.
            Dim blnSep As Boolean = False
            ' Each list is tested on its own, so the separator appears when either list has
            ' entries. The "New" items alone do not count.
            If gVariables IsNot Nothing Then
                If gVariables.Count > 0 Then
                    blnSep = True
                End If
            End If
            If gVariablesShared IsNot Nothing Then
                If gVariablesShared.Count > 0 Then
                    blnSep = True
                End If
            End If
            If blnSep Then _result.Items.Add(New System.Windows.Forms.ToolStripSeparator)

            'system: date
            myContext_File_Menu = New ToolStripMenuItem("Date")
            ' Date captions are plain text too; this menu formats no date. A click on
            ' "<yyyy-mm-dd>" inserts exactly those twelve characters.
            myContext_Item_Menu = New ToolStripMenuItem("<dd-mmm-yyyy>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            myContext_Item_Menu = New ToolStripMenuItem("<dd-mm-yyyy>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            myContext_Item_Menu = New ToolStripMenuItem("<yyyy-mm-dd>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            myContext_Item_Menu = New ToolStripMenuItem("<yyyy-mmm-dd>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            myContext_Item_Menu = New ToolStripMenuItem("<yyyy-mm-dd hh:mm:ss.ms>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            myContext_Item_Menu = New ToolStripMenuItem("<dd-mm-yyyy hh:mm:ss>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            myContext_Item_Menu = New ToolStripMenuItem("<ddmmyyyy>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            myContext_Item_Menu = New ToolStripMenuItem("<yyyymmdd>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            myContext_Item_Menu = New ToolStripMenuItem("<yymmdd>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click

            ' The single-part tokens go into the same Date submenu, after the combined formats.
            myContext_Item_Menu = New ToolStripMenuItem("<dd>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            myContext_Item_Menu = New ToolStripMenuItem("<mmm>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            ' The "date_" prefix keeps these captions distinct from "<mm>" in the Time menu, so
            ' each click inserts a different string.
            myContext_Item_Menu = New ToolStripMenuItem("<date_mm>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            myContext_Item_Menu = New ToolStripMenuItem("<date_m>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            myContext_Item_Menu = New ToolStripMenuItem("<yyyy>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            myContext_Item_Menu = New ToolStripMenuItem("<yy>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            myContext_Item_Menu = New ToolStripMenuItem("<weeknum>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            myContext_Item_Menu = New ToolStripMenuItem("<DayOfWeek>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            _result.Items.Add(myContext_File_Menu)

            'date (day of year)
            myContext_Item_Menu = New ToolStripMenuItem("<DayOfYear>")
            ' DayOfYear, Quarter, Yesterday and Tomorrow are all added to myContext_File_Menu,
            ' which still refers to the Date submenu. All four therefore appear there, after
            ' "<DayOfWeek>".
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            _result.Items.Add(myContext_File_Menu)

            'date (quarter)
            myContext_Item_Menu = New ToolStripMenuItem("<Quarter>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click

            myContext_Item_Menu = New ToolStripMenuItem("<Yesterday>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            myContext_Item_Menu = New ToolStripMenuItem("<Tomorrow>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            _result.Items.Add(myContext_File_Menu)

            'system: time
            myContext_File_Menu = New ToolStripMenuItem("Time")
            ' Time holds six tokens. The separator after it divides the date and time section from
            ' the workflow section.
            myContext_Item_Menu = New ToolStripMenuItem("<hh:mm:ss>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            myContext_Item_Menu = New ToolStripMenuItem("<hhmmss>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            myContext_Item_Menu = New ToolStripMenuItem("<hh>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            myContext_Item_Menu = New ToolStripMenuItem("<mm>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            myContext_Item_Menu = New ToolStripMenuItem("<ss>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            myContext_Item_Menu = New ToolStripMenuItem("<ms>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            _result.Items.Add(myContext_File_Menu)
            _result.Items.Add(New System.Windows.Forms.ToolStripSeparator)

            '' runtime variables
            myContext_File_Menu = New ToolStripMenuItem("Workflow")
            ' All workflow runtime placeholders go into this one submenu; the blank lines only
            ' group them in the source.
            myContext_Item_Menu = New ToolStripMenuItem("<WorkflowName>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            myContext_Item_Menu = New ToolStripMenuItem("<WorkflowDescription>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            myContext_Item_Menu = New ToolStripMenuItem("<WorkflowHotfolder>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            myContext_Item_Menu = New ToolStripMenuItem("<WorkflowLog>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            myContext_Item_Menu = New ToolStripMenuItem("<ParentWorkflow>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            myContext_Item_Menu = New ToolStripMenuItem("<ParentWorkflowLog>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            myContext_Item_Menu = New ToolStripMenuItem("<ParentHotfolder>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            myContext_Item_Menu = New ToolStripMenuItem("<RootWorkflow>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click

            ' The loop-related tokens share the Workflow submenu rather than getting their own.
            myContext_Item_Menu = New ToolStripMenuItem("<ForNextValue>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            myContext_Item_Menu = New ToolStripMenuItem("<ForEachValue>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            myContext_Item_Menu = New ToolStripMenuItem("<ForEachStepNo>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            myContext_Item_Menu = New ToolStripMenuItem("<ForEachMaxStep>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click

            myContext_Item_Menu = New ToolStripMenuItem("<ProcessedFilesWorkflow>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            ' These three end the Workflow list; the submenu is added to the menu right after
            ' them.
            myContext_Item_Menu = New ToolStripMenuItem("<WorkflowValue>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            myContext_Item_Menu = New ToolStripMenuItem("<WorkflowErrorCounter>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            _result.Items.Add(myContext_File_Menu)


            'system: db: init
            If gInfo.DBO Then
                ' The separator is added inside the condition. Without gInfo.DBO, neither the
                ' Database menus nor their leading separator appear.
                _result.Items.Add(New System.Windows.Forms.ToolStripSeparator)
                myContext_File_Menu = New ToolStripMenuItem("Database")
                ' Captions are inserted verbatim, so the separators shown here are exactly what
                ' the user gets: "¦" in the QUERY item and ":" in the others.
                myContext_Item_Menu = New ToolStripMenuItem("<RS¦QUERY¦handle¦query¦columnname>")
                ' A click inserts the whole template, with the words handle, query and columnname
                ' still in place for the user to overwrite.
                myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
                AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
                ' The READ, RECORD, ALL, LIST and COUNT templates all start with "RS:" and use ":"
                ' between their parts.
                myContext_Item_Menu = New ToolStripMenuItem("<RS:READ:handle:column:recnum>")
                myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
                AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
                myContext_Item_Menu = New ToolStripMenuItem("<RS:RECORD:handle:separator>")
                myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
                AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
                myContext_Item_Menu = New ToolStripMenuItem("<RS:RECORD:handle:HTML>")
                myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
                AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
                myContext_Item_Menu = New ToolStripMenuItem("<RS:ALL:handle:separator>")
                myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
                AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
                myContext_Item_Menu = New ToolStripMenuItem("<RS:ALL:handle:HTML>")
                myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
                AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
                myContext_Item_Menu = New ToolStripMenuItem("<RS:LIST:handle:column:separator>")
                myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
                AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
                myContext_Item_Menu = New ToolStripMenuItem("<RS:COUNT:handle>")
                myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
                AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
                ' "<DatabaseErrors>" is a plain placeholder rather than a template, so it has no
                ' parameter words to replace.
                myContext_Item_Menu = New ToolStripMenuItem("<DatabaseErrors>")
                myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
                AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
                _result.Items.Add(myContext_File_Menu)

                ' This lands in the Database submenu, because myContext_File_Menu still refers to
                ' it.
                myContext_Item_Menu = New ToolStripMenuItem("<LastAffectedRecordsCount>")
                myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
                AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
                _result.Items.Add(myContext_File_Menu)

                'system: db: snippets
                myContext_File_Menu = New ToolStripMenuItem("Database Presets")
                ' Without a preset list, the "Database Presets" menu is still added, but empty.
                If gPresetList IsNot Nothing Then
                    ' Presets are listed in sorted order, and each one is inserted as its own
                    ' text.
                    For Each _item As String In SortStringCollection(gPresetList)
                        ' Each preset string is both the caption and the inserted text, so a
                        ' preset appears exactly as stored in gPresetList.
                        myContext_Item_Menu = New ToolStripMenuItem(_item)
                        myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
                        AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
                    Next
                End If
                _result.Items.Add(myContext_File_Menu)
            End If

            'system: computer
            _result.Items.Add(New System.Windows.Forms.ToolStripSeparator)
            ' System is always built, with its leading separator, whether or not the Database
            ' section was added.
            myContext_File_Menu = New ToolStripMenuItem("System")
            myContext_Item_Menu = New ToolStripMenuItem("<ComputerName>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            myContext_Item_Menu = New ToolStripMenuItem("<DaemonInstance>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            myContext_Item_Menu = New ToolStripMenuItem("<DaemonDescription>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            ' "<CrLf>", "<Cr>", "<Lf>" and "<TAB>" insert the token text itself, not the control
            ' characters.
            myContext_Item_Menu = New ToolStripMenuItem("<CrLf>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            myContext_Item_Menu = New ToolStripMenuItem("<Cr>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            myContext_Item_Menu = New ToolStripMenuItem("<Lf>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            myContext_Item_Menu = New ToolStripMenuItem("<TAB>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            ' Inserted verbatim like the rest; the square brackets are part of the inserted text.
            myContext_Item_Menu = New ToolStripMenuItem("[Chr(nnn)]")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            ' The error and counter placeholders share the System submenu with the machine and
            ' line-break tokens.
            myContext_Item_Menu = New ToolStripMenuItem("<ErrorMessage>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            myContext_Item_Menu = New ToolStripMenuItem("<ErrorCommandID>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            myContext_Item_Menu = New ToolStripMenuItem("<ErrorCounter>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            myContext_Item_Menu = New ToolStripMenuItem("<ProcessedFilesCounter>")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            AddHandler myContext_Item_Menu.Click, AddressOf myContextMenu_Click
            _result.Items.Add(myContext_File_Menu)

            'update this section when new function is added/deleted 
            'functions: menu
            myContext_File_Menu = New ToolStripMenuItem("Functions")
            'RegEx
            myContext_Item_Menu = New ToolStripMenuItem("Regular Expression")
            ' Functions nests three levels: Functions, then a category, then one snippet per item.
            ' Category items get no handler, so clicking "Regular Expression" only opens its list.
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            'insert individual snippets
            myContext_Item_Submenu = New ToolStripMenuItem("<RE_Test¦str¦expr¦opt>")
            ' Here myContext_Item_Submenu holds a single snippet item, not a submenu.
            myContext_Item_Menu.DropDownItems.Add(myContext_Item_Submenu)
            ' Snippets use the shared handler. Each inserts its template with the parameter names,
            ' such as str, expr and opt, still to be replaced.
            AddHandler myContext_Item_Submenu.Click, AddressOf myContextMenu_Click
            myContext_Item_Submenu = New ToolStripMenuItem("<RE_Test_File¦filepath¦expr¦opt>")
            myContext_Item_Menu.DropDownItems.Add(myContext_Item_Submenu)
            AddHandler myContext_Item_Submenu.Click, AddressOf myContextMenu_Click
            myContext_Item_Submenu = New ToolStripMenuItem("<RE_Replace¦str¦expr¦replstr¦opt>")
            myContext_Item_Menu.DropDownItems.Add(myContext_Item_Submenu)
            AddHandler myContext_Item_Submenu.Click, AddressOf myContextMenu_Click
            myContext_Item_Submenu = New ToolStripMenuItem("<RE_Replace_File¦filepath¦expr¦replstr¦opt>")
            myContext_Item_Menu.DropDownItems.Add(myContext_Item_Submenu)
            AddHandler myContext_Item_Submenu.Click, AddressOf myContextMenu_Click

            'String Functions
            myContext_Item_Menu = New ToolStripMenuItem("String")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            'insert individual snippets
            myContext_Item_Submenu = New ToolStripMenuItem("<SF_Format¦str¦format>")
            ' String snippets use the same "¦" layout: the function name, then one field per
            ' argument.
            myContext_Item_Menu.DropDownItems.Add(myContext_Item_Submenu)
            AddHandler myContext_Item_Submenu.Click, AddressOf myContextMenu_Click
            myContext_Item_Submenu = New ToolStripMenuItem("<SF_HtmlDecode¦str>")
            myContext_Item_Menu.DropDownItems.Add(myContext_Item_Submenu)
            AddHandler myContext_Item_Submenu.Click, AddressOf myContextMenu_Click
            myContext_Item_Submenu = New ToolStripMenuItem("<SF_HtmlEncode¦str>")
            myContext_Item_Menu.DropDownItems.Add(myContext_Item_Submenu)
            AddHandler myContext_Item_Submenu.Click, AddressOf myContextMenu_Click
            myContext_Item_Submenu = New ToolStripMenuItem("<SF_Left¦str¦len>")
            myContext_Item_Menu.DropDownItems.Add(myContext_Item_Submenu)
            AddHandler myContext_Item_Submenu.Click, AddressOf myContextMenu_Click
            myContext_Item_Submenu = New ToolStripMenuItem("<SF_Length¦str>")
            myContext_Item_Menu.DropDownItems.Add(myContext_Item_Submenu)
            AddHandler myContext_Item_Submenu.Click, AddressOf myContextMenu_Click
            myContext_Item_Submenu = New ToolStripMenuItem("<SF_Lowercase¦str>")
            myContext_Item_Menu.DropDownItems.Add(myContext_Item_Submenu)
            AddHandler myContext_Item_Submenu.Click, AddressOf myContextMenu_Click
            myContext_Item_Submenu = New ToolStripMenuItem("<SF_PadLeft¦str¦width¦char>")
            myContext_Item_Menu.DropDownItems.Add(myContext_Item_Submenu)
            AddHandler myContext_Item_Submenu.Click, AddressOf myContextMenu_Click
            myContext_Item_Submenu = New ToolStripMenuItem("<SF_PadRight¦str¦width¦char>")
            myContext_Item_Menu.DropDownItems.Add(myContext_Item_Submenu)
            AddHandler myContext_Item_Submenu.Click, AddressOf myContextMenu_Click
            myContext_Item_Submenu = New ToolStripMenuItem("<SF_RandomString¦type¦len>")
            myContext_Item_Menu.DropDownItems.Add(myContext_Item_Submenu)
            AddHandler myContext_Item_Submenu.Click, AddressOf myContextMenu_Click
            myContext_Item_Submenu = New ToolStripMenuItem("<SF_Right¦str¦len>")
            myContext_Item_Menu.DropDownItems.Add(myContext_Item_Submenu)
            AddHandler myContext_Item_Submenu.Click, AddressOf myContextMenu_Click
            myContext_Item_Submenu = New ToolStripMenuItem("<SF_Split¦str¦sep¦pos>")
            myContext_Item_Menu.DropDownItems.Add(myContext_Item_Submenu)
            AddHandler myContext_Item_Submenu.Click, AddressOf myContextMenu_Click
            myContext_Item_Submenu = New ToolStripMenuItem("<SF_Substring¦str¦start¦len>")
            myContext_Item_Menu.DropDownItems.Add(myContext_Item_Submenu)
            AddHandler myContext_Item_Submenu.Click, AddressOf myContextMenu_Click
            myContext_Item_Submenu = New ToolStripMenuItem("<SF_Trim¦str>")
            myContext_Item_Menu.DropDownItems.Add(myContext_Item_Submenu)
            AddHandler myContext_Item_Submenu.Click, AddressOf myContextMenu_Click
            myContext_Item_Submenu = New ToolStripMenuItem("<SF_Uppercase¦str>")
            myContext_Item_Menu.DropDownItems.Add(myContext_Item_Submenu)
            AddHandler myContext_Item_Submenu.Click, AddressOf myContextMenu_Click

            'math Functions
            myContext_Item_Menu = New ToolStripMenuItem("Mathematical")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            'insert individual snippets
            myContext_Item_Submenu = New ToolStripMenuItem("<MF_Calculate¦val1+val2-val3...>")
            ' In the SendKeys fallback, this caption's "+" is wrapped in braces. The text is sent
            ' as "<MF_Calculate¦val1{+}val2-val3...>", so a plus sign is typed instead of acting
            ' as Shift.
            myContext_Item_Menu.DropDownItems.Add(myContext_Item_Submenu)
            AddHandler myContext_Item_Submenu.Click, AddressOf myContextMenu_Click
            myContext_Item_Submenu = New ToolStripMenuItem("<MF_CheckDigit¦number¦option>")
            myContext_Item_Menu.DropDownItems.Add(myContext_Item_Submenu)
            AddHandler myContext_Item_Submenu.Click, AddressOf myContextMenu_Click

            'Other Functions
            myContext_Item_Menu = New ToolStripMenuItem("Other")
            myContext_File_Menu.DropDownItems.Add(myContext_Item_Menu)
            'insert individual snippets
            myContext_Item_Submenu = New ToolStripMenuItem("<OF_PID¦processname>")
            ' Other holds two snippets and is the last category added before Functions goes into
            ' the menu.
            myContext_Item_Menu.DropDownItems.Add(myContext_Item_Submenu)
            AddHandler myContext_Item_Submenu.Click, AddressOf myContextMenu_Click
            myContext_Item_Submenu = New ToolStripMenuItem("<OF_WFvalue¦workflowname¦commandsonly>")
            myContext_Item_Menu.DropDownItems.Add(myContext_Item_Submenu)
            AddHandler myContext_Item_Submenu.Click, AddressOf myContextMenu_Click
            ' Functions is the final top-level entry. An exception anywhere above leaves it out of
            ' the returned menu.
            _result.Items.Add(myContext_File_Menu)

        Catch ex As Exception
            ' The error is not rethrown, so after this message the caller still receives the
            ' partial menu.
            MessageBox.Show(ex.Message, "ContextPopupMenu", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' The return sits after End Try, so the caller receives _result after both the normal path
        ' and the Catch.
        Return _result
    End Function

    ''' <summary>
    ''' Handles every placeholder item and "Replace Variables". It inserts the clicked caption at
    ''' the caret of the remembered form's focused control, replacing any selection.
    ''' </summary>
    Private Sub myContextMenu_Click(sender As Object, e As EventArgs)
        ' Everything below is inside one Try. An exception in the insert paths, for example from a
        ' Nothing myActiveForm, leads to the SendKeys fallback in the Catch.
        Try
            ' Holds the caret position read before the selection is cleared. It is not used on the
            ' SendKeys path.
            Dim iSelstart As Integer = 0
            ' The caption is both the label and the text that gets inserted, so each caption must
            ' be spelled exactly like the placeholder it stands for. Renaming an item changes what
            ' lands in the field.
            Dim sText As String = CType(sender, ToolStripMenuItem).Text
            'Replace Variables
            If sText = "Replace Variables" Then
                ' This inner Try keeps a failure here from reaching the outer Catch, which would
                ' otherwise type the caption.
                Try
                    ' Rewrites the whole text of the focused control with its placeholders
                    ' resolved. Any failure, including no form or no focused control, is swallowed
                    ' and the field is left unchanged.
                    myActiveForm.ActiveControl.Text = ReplaceCommandInterpreter(myActiveForm.ActiveControl.Text)
                Catch : End Try
                ' Returning here keeps "Replace Variables" from ever being inserted as text, even
                ' when the rewrite above fails.
                Exit Sub
            End If

            'regular textbox
            If TypeOf myActiveForm.ActiveControl Is TextBox Then
                ' The caret position is read first. Clearing the selection leaves the caret at its
                ' start, and assigning Text afterwards moves it. Example: in "abcdef" with "cd"
                ' selected, start is 2, the result is "ab<dd>ef", and the caret ends at 2 + 4 = 6,
                ' just after the insert.
                iSelstart = CType(myActiveForm.ActiveControl, TextBox).SelectionStart
                ' Deleting the selection first makes the placeholder replace it. With no
                ' selection, the placeholder is inserted at the caret.
                If CType(myActiveForm.ActiveControl, TextBox).SelectionLength > 0 Then CType(myActiveForm.ActiveControl, TextBox).SelectedText = ""
                ' The insert rewrites the whole Text rather than setting SelectedText, so
                ' iSelstart must be a valid index into the shortened text. Once the selection is
                ' removed, it is at most the new length.
                myActiveForm.ActiveControl.Text = myActiveForm.ActiveControl.Text.Insert(iSelstart, CType(sender, ToolStripMenuItem).Text)
                ' Needed because setting Text moves the caret. Without this, the caret would not
                ' sit after the inserted placeholder.
                CType(myActiveForm.ActiveControl, TextBox).SelectionStart = iSelstart + CType(sender, ToolStripMenuItem).Text.Length

            ElseIf TypeOf myActiveForm.ActiveControl Is KryptonTextBox Then 'komponent textbox
                ' Same steps as the TextBox branch. Each control type is tested on its own, so a
                ' text control of any other type skips both branches and falls through to
                ' SendKeys.
                iSelstart = CType(myActiveForm.ActiveControl, KryptonTextBox).SelectionStart
                If CType(myActiveForm.ActiveControl, KryptonTextBox).SelectionLength > 0 Then CType(myActiveForm.ActiveControl, KryptonTextBox).SelectedText = ""
                myActiveForm.ActiveControl.Text = myActiveForm.ActiveControl.Text.Insert(iSelstart, CType(sender, ToolStripMenuItem).Text)
                CType(myActiveForm.ActiveControl, KryptonTextBox).SelectionStart = iSelstart + CType(sender, ToolStripMenuItem).Text.Length
            Else
                ' Any other focused control gets the caption as simulated keystrokes, typed
                ' wherever keyboard focus is. SendKeys' modifier characters + ^ % ~ go in braces, so
                ' that they are typed as they are.
                SendKeys.Send(Regex.Replace(CType(sender, ToolStripMenuItem).Text, "[+^%~]", "{$0}"))
            End If
        Catch ex As Exception
            ' Any exception above, for example when no form was given, falls back to typing the
            ' caption.
            SendKeys.Send(Regex.Replace(CType(sender, ToolStripMenuItem).Text, "[+^%~]", "{$0}"))
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when some non-DEFAULT group has at least one variable in gVariables.
    ''' ContextPopupMenu uses this to decide whether DEFAULT variables get their own submenu.
    ''' </summary>
    Friend Function GroupHasItems() As Boolean
        ' The Try also covers gVariables being Nothing once a named group is reached. In that case
        ' the function returns False.
        Try
            ' With exactly one group, this returns False without inspecting that group.
            If gVarGroups.Count = 1 Then Return False
            ' Groups are checked in list order, and the first non-DEFAULT group with a matching
            ' variable ends the search.
            For Each _vargroup As clsGroups In gVarGroups
                If _vargroup.varName <> "DEFAULT" Then
                    For Each _var As clsVariable In gVariables
                        ' Example: with groups DEFAULT and Paths and one variable in Paths, this
                        ' returns True at that variable. If every variable is in DEFAULT, both
                        ' loops finish and the result is False.
                        If _var.varGroup = _vargroup.varName Then Return True
                    Next
                End If
            Next
        Catch ex As Exception
        End Try
        ' Also reached after any exception, for example when gVarGroups is Nothing, so a failure
        ' reads as "no grouped items".
        Return False
    End Function

    ''' <summary>
    ''' Same test as GroupHasItems, but over gVariablesShared, while still using the shared
    ''' gVarGroups list.
    ''' </summary>
    Friend Function SharedGroupHasItems() As Boolean
        ' Behaves like GroupHasItems. Exceptions, such as gVarGroups or gVariablesShared being
        ' Nothing, yield False.
        Try
            ' Tests the count of the same gVarGroups list, so a single group forces False here
            ' too, even if shared variables use that group.
            If gVarGroups.Count = 1 Then Return False
            For Each _vargroup As clsGroups In gVarGroups
                If _vargroup.varName <> "DEFAULT" Then
                    For Each _var As clsVariable In gVariablesShared
                        ' Returns at the first shared variable whose group matches a non-DEFAULT
                        ' group name. A shared variable in a group absent from gVarGroups is never
                        ' counted.
                        If _var.varGroup = _vargroup.varName Then Return True
                    Next
                End If
            Next
        Catch ex As Exception
        End Try
        ' Also reached after any exception, so a failure reads as "no grouped shared items".
        Return False
    End Function

End Module
