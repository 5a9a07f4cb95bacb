' Builds the right-click menu of every placeholder token a user can pick. It contains a Replace
' Variables command, local and shared variables arranged by group, date and time tokens, optional
' database tokens and presets, system tokens, and string and regex function templates. Each
' insertable entry carries its token as its text and is wired to myContextMenu_Click, while the
' New entries go to AddVariable_Click or AddVariableShared_Click. The function reads module-wide
' state (gVariables, gVariablesShared, gVarGroups, gPresetList, gInfo and the gAllowAdd flags), so
' these must be filled before it is called. The object passed in is kept in myActiveForm until the
' next call.
Imports System.Data.OleDb
Imports System.IO.Compression '20200410
Imports System.Reflection
Imports System.Runtime.InteropServices 'used to hide form sysmenu
Imports System.Security 'ENCRYPT / DECRYPT
Imports MySql.Data.MySqlClient
Imports System.Threading
Imports System.Text.RegularExpressions
Imports System.Net.Mail
Imports ActiproSoftware.Text
Imports ActiproSoftware.Text.Parsing
Imports ActiproSoftware.Text.Languages.DotNet
Imports ActiproSoftware.Text.Languages.DotNet.Reflection
Imports ActiproSoftware.Text.Lexing.LineState
Imports ActiproSoftware.Text.RegularExpressions
Imports ActiproSoftware.SyntaxEditor
Imports System.Windows.Forms.ListView
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D
Imports Microsoft.SqlServer.Server
Imports System.ServiceModel.Dispatcher
Imports ActiproSoftware.Text.Parsing.LALR
Imports System.Threading.Timer
Imports System.Security.Cryptography
Imports System.ServiceProcess

Imports System.Xml.Xsl
Imports System.Timers
Imports System.Management
Imports System.Runtime.Serialization.Formatters.Binary
Imports GemBox.Spreadsheet
Imports System.Text.RegularExpressions.Regex
Imports MindFusion.Diagramming
Imports MindFusion.Diagramming.Serialization
Imports MindFusion.Diagramming.Layout
Imports MindFusion.Collections
Imports MindFusion.Common
Imports System.Security.Permissions
Imports MindFusion
Imports System.Runtime.CompilerServices
Imports MindFusion.Text

Partial Module modManagerCommon

    ''' <summary>
    ''' Holds whatever object was last passed to ManagerContextPopupMenu; each call overwrites it,
    ''' so with several forms it refers only to the most recent one that asked for a menu.
    ''' </summary>
    Friend myActiveForm As Object

    ''' <summary>
    ''' Returns a new ContextMenuStrip on each call, so handlers are attached to fresh items rather
    ''' than stacking on old ones; on any exception it shows the message and returns Nothing, so
    ''' callers must check the result before using it.
    ''' </summary>
    Friend Function ManagerContextPopupMenu(ByVal _activeform As Object) As ContextMenuStrip
        Try

            ' Stored before any item is built, so the value is already in place by the time the
            ' menu is shown and an item is clicked.
            myActiveForm = _activeform

            Dim cmMenu As New ContextMenuStrip : Dim cmiVAR As New ToolStripMenuItem
            Dim cmiNEW As New ToolStripMenuItem : Dim cmiRT As New ToolStripMenuItem
            Dim cmiTmp As New ToolStripMenuItem
            ' Records which group submenus were already added, as names between asterisks; e.g.
            ' after groups Sales and Ops are added it reads "*Sales*Ops*", and a later check for
            ' "*Ops*" skips a second Ops entry.
            Dim lstGroups As String = "*"

            '****************************************
            'REPLACE VARIABLE
            cmiTmp = New ToolStripMenuItem("Replace Variables")
            ' Replace Variables shares myContextMenu_Click with all the token entries, so that
            ' handler receives this command as well as the tokens.
            AddHandler cmiTmp.Click, AddressOf myContextMenu_Click

            cmMenu.Items.Add(cmiTmp)
            cmMenu.Items.Add(New ToolStripSeparator)

            '****************************************
            'VARIABLES LOCAL
            cmiVAR = New ToolStripMenuItem("Variables")

            ' The New entry is offered only when gAllowAddVar is set, and it goes to
            ' AddVariable_Click rather than the token handler.
            If gAllowAddVar Then
                cmiNEW = New ToolStripMenuItem("New")
                AddHandler cmiNEW.Click, AddressOf AddVariable_Click
                cmiVAR.DropDownItems.Add(cmiNEW)
            End If

            ' The separator is placed only when a New entry exists and at least one local variable
            ' of any group exists; with gAllowAddVar False the list starts directly with variables
            ' and has no leading separator.
            If gVariables.Count > 0 AndAlso gAllowAddVar Then cmiVAR.DropDownItems.Add(New ToolStripSeparator)

            'add variables to dropdownitems
            If GroupHasItems() Then
                cmiNEW = New ToolStripMenuItem("DEFAULT")
                For Each ovar As clsVariable In gVariables
                    If ovar.varGroup = "DEFAULT" Then
                        ' The caption wraps the variable name in angle brackets, e.g. a variable
                        ' named Path becomes <Path>, matching the token form used by every other
                        ' entry.
                        cmiTmp = New ToolStripMenuItem("<" & ovar.varName & ">")
                        ' The tooltip shows the current value only when the value is non-empty and
                        ' the variable is not hidden, so hidden values never appear on hover.
                        If ovar.varValue <> "" Then
                            If ovar.varHidden = False Then cmiTmp.ToolTipText = ovar.varValue
                        End If
                        ' Read-only variables still appear and stay clickable; the lock image only
                        ' marks them.
                        If ovar.varReadOnly Then
                            cmiTmp.Image = My.Resources.lock
                        End If
                        cmiNEW.DropDownItems.Add(cmiTmp)
                        AddHandler cmiTmp.Click, AddressOf myContextMenu_Click
                    End If
                Next
                ' An empty DEFAULT submenu is discarded, so the Variables list never shows a group
                ' with nothing to pick.
                If cmiNEW.DropDownItems.Count > 0 Then cmiVAR.DropDownItems.Add(cmiNEW)
            Else
                For Each ovar As clsVariable In gVariables
                    If ovar.varGroup = "DEFAULT" Then
                        cmiTmp = New ToolStripMenuItem("<" & ovar.varName & ">")
                        If ovar.varValue <> "" Then
                            If ovar.varHidden = False Then cmiTmp.ToolTipText = ovar.varValue
                        End If
                        If ovar.varReadOnly Then
                            cmiTmp.Image = My.Resources.lock
                        End If
                        cmiVAR.DropDownItems.Add(cmiTmp)
                        AddHandler cmiTmp.Click, AddressOf myContextMenu_Click
                    End If
                Next
            End If
            lstGroups = "*"
            'add groups
            If gVarGroups.Count > 1 Then
                For Each ogrp As clsGroups In gVarGroups
                    ' DEFAULT is skipped here because its variables were already placed above.
                    If ogrp.varName <> "DEFAULT" Then
                        ' Each group name is built once even if gVarGroups repeats it; the
                        ' surrounding asterisks stop one name from matching inside a longer one,
                        ' e.g. "*Ops*" is not found in "*DevOps*".
                        If Not lstGroups.Contains("*" & ogrp.varName & "*") Then
                            cmiNEW = New ToolStripMenuItem(ogrp.varName)
                            ' Variables are matched by exact group name, so a variable is shown
                            ' only if its group is DEFAULT or appears in gVarGroups.
                            For Each ovar As clsVariable In gVariables
                                If ovar.varGroup = ogrp.varName Then
                                    cmiTmp = New ToolStripMenuItem("<" & ovar.varName & ">")
                                    If ovar.varValue <> "" Then
                                        If ovar.varHidden = False Then cmiTmp.ToolTipText = ovar.varValue
                                    End If
                                    If ovar.varReadOnly Then
                                        cmiTmp.Image = My.Resources.lock
                                    End If
                                    cmiNEW.DropDownItems.Add(cmiTmp)
                                    AddHandler cmiTmp.Click, AddressOf myContextMenu_Click
                                End If
                            Next
                            'add this group to the group
                            If cmiNEW.DropDownItems.Count > 0 Then
                                cmiVAR.DropDownItems.Add(cmiNEW)
                                lstGroups &= ogrp.varName & "*"
                            End If
                        End If
                    End If
                Next
            End If
            'add to menu
            cmMenu.Items.Add(cmiVAR)

            '****************************************
            'VARIABLES GLOBAL
            cmiVAR = New ToolStripMenuItem("Shared Variables")
            ' Shared variables follow the same layout as local ones, but their New entry depends
            ' on gAllowAddSharedVar and calls AddVariableShared_Click.
            If gAllowAddSharedVar Then
                cmiNEW = New ToolStripMenuItem("New")
                AddHandler cmiNEW.Click, AddressOf AddVariableShared_Click
                cmiVAR.DropDownItems.Add(cmiNEW)
            End If

            If gVariablesShared.Count > 0 AndAlso gAllowAddSharedVar Then cmiVAR.DropDownItems.Add(New ToolStripSeparator)
            'add variables to dropdownitems
            If SharedGroupHasItems() Then
                cmiNEW = New ToolStripMenuItem("DEFAULT")
                For Each ovar As clsVariable In gVariablesShared
                    If ovar.varGroup = "DEFAULT" Then
                        cmiTmp = New ToolStripMenuItem("<" & ovar.varName & ">")
                        If ovar.varValue <> "" Then
                            If ovar.varHidden = False Then cmiTmp.ToolTipText = ovar.varValue
                        End If
                        If ovar.varReadOnly Then
                            cmiTmp.Image = My.Resources.lock
                        End If
                        cmiNEW.DropDownItems.Add(cmiTmp)
                        AddHandler cmiTmp.Click, AddressOf myContextMenu_Click
                    End If
                Next
                If cmiNEW.DropDownItems.Count > 0 Then
                    cmiVAR.DropDownItems.Add(cmiNEW)
                End If
            Else
                For Each ovar As clsVariable In gVariablesShared
                    If ovar.varGroup = "DEFAULT" Then
                        cmiTmp = New ToolStripMenuItem("<" & ovar.varName & ">")
                        If ovar.varValue <> "" Then
                            If ovar.varHidden = False Then cmiTmp.ToolTipText = ovar.varValue
                        End If
                        If ovar.varReadOnly Then
                            cmiTmp.Image = My.Resources.lock
                        End If
                        cmiVAR.DropDownItems.Add(cmiTmp)
                        AddHandler cmiTmp.Click, AddressOf myContextMenu_Click
                    End If
                Next
            End If
            ' This reset is required: without it, any group already added to the local Variables
            ' menu would be skipped for shared variables.
            lstGroups = "*"
            'add groups
            If gVarGroups.Count > 1 Then
                For Each ogrp As clsGroups In gVarGroups
                    If ogrp.varName <> "DEFAULT" Then
                        If Not lstGroups.Contains("*" & ogrp.varName & "*") Then
                            cmiNEW = New ToolStripMenuItem(ogrp.varName)
                            For Each ovar As clsVariable In gVariablesShared
                                If ovar.varGroup = ogrp.varName Then
                                    cmiTmp = New ToolStripMenuItem("<" & ovar.varName & ">")
                                    If ovar.varValue <> "" Then
                                        If ovar.varHidden = False Then cmiTmp.ToolTipText = ovar.varValue
                                    End If
                                    If ovar.varReadOnly Then
                                        cmiTmp.Image = My.Resources.lock
                                    End If
                                    cmiNEW.DropDownItems.Add(cmiTmp)
                                    AddHandler cmiTmp.Click, AddressOf myContextMenu_Click
                                End If
                            Next
                            'add this group to the group
                            If cmiNEW.DropDownItems.Count > 0 Then
                                cmiVAR.DropDownItems.Add(cmiNEW)
                                lstGroups &= ogrp.varName & "*"
                            End If
                        End If
                    End If
                Next
            End If
            'add to menu
            cmMenu.Items.Add(cmiVAR)
            cmMenu.Items.Add(New ToolStripSeparator)

            '****************************************
            'date
            cmiVAR = New ToolStripMenuItem("Date")
            ' Each date entry's caption is the literal token, e.g. <yyyy-mm-dd>; since every entry
            ' shares myContextMenu_Click and carries no other data, the caption alone tells which
            ' token was chosen, so renaming a caption changes the token offered.
            cmiTmp = New ToolStripMenuItem("<dd-mmm-yyyy>")
            cmiVAR.DropDownItems.Add(cmiTmp)
            AddHandler cmiTmp.Click, AddressOf myContextMenu_Click
            cmiTmp = New ToolStripMenuItem("<dd-mm-yyyy>")
            cmiVAR.DropDownItems.Add(cmiTmp)
            AddHandler cmiTmp.Click, AddressOf myContextMenu_Click
            cmiTmp = New ToolStripMenuItem("<yyyy-mm-dd>")
            cmiVAR.DropDownItems.Add(cmiTmp)
            AddHandler cmiTmp.Click, AddressOf myContextMenu_Click
            cmiTmp = New ToolStripMenuItem("<yyyy-mmm-dd>")
            cmiVAR.DropDownItems.Add(cmiTmp)
            AddHandler cmiTmp.Click, AddressOf myContextMenu_Click
            cmiTmp = New ToolStripMenuItem("<yyyy-mm-dd hh:mm:ss.ms>")
            cmiVAR.DropDownItems.Add(cmiTmp)
            AddHandler cmiTmp.Click, AddressOf myContextMenu_Click
            cmiTmp = New ToolStripMenuItem("<dd-mm-yyyy hh:mm:ss>")
            cmiVAR.DropDownItems.Add(cmiTmp)
            AddHandler cmiTmp.Click, AddressOf myContextMenu_Click
            cmiTmp = New ToolStripMenuItem("<ddmmyyyy>")
            cmiVAR.DropDownItems.Add(cmiTmp)
            AddHandler cmiTmp.Click, AddressOf myContextMenu_Click
            cmiTmp = New ToolStripMenuItem("<yyyymmdd>")
            cmiVAR.DropDownItems.Add(cmiTmp)
            AddHandler cmiTmp.Click, AddressOf myContextMenu_Click
            cmiTmp = New ToolStripMenuItem("<dd>")
            cmiVAR.DropDownItems.Add(cmiTmp)
            AddHandler cmiTmp.Click, AddressOf myContextMenu_Click
            cmiTmp = New ToolStripMenuItem("<mmm>")
            cmiVAR.DropDownItems.Add(cmiTmp)
            AddHandler cmiTmp.Click, AddressOf myContextMenu_Click
            cmiTmp = New ToolStripMenuItem("<date_mm>")
            cmiVAR.DropDownItems.Add(cmiTmp)
            AddHandler cmiTmp.Click, AddressOf myContextMenu_Click
            cmiTmp = New ToolStripMenuItem("<date_m>")
            cmiVAR.DropDownItems.Add(cmiTmp)
            AddHandler cmiTmp.Click, AddressOf myContextMenu_Click
            cmiTmp = New ToolStripMenuItem("<yyyy>")
            cmiVAR.DropDownItems.Add(cmiTmp)
            AddHandler cmiTmp.Click, AddressOf myContextMenu_Click
            cmiTmp = New ToolStripMenuItem("<yy>")
            cmiVAR.DropDownItems.Add(cmiTmp)
            AddHandler cmiTmp.Click, AddressOf myContextMenu_Click
            cmiTmp = New ToolStripMenuItem("<weeknum>")
            cmiVAR.DropDownItems.Add(cmiTmp)
            AddHandler cmiTmp.Click, AddressOf myContextMenu_Click
            cmiTmp = New ToolStripMenuItem("<DayOfWeek>")
            cmiVAR.DropDownItems.Add(cmiTmp)
            AddHandler cmiTmp.Click, AddressOf myContextMenu_Click
            cmMenu.Items.Add(cmiVAR)

            ' These three entries go into the same Date submenu object, so they appear after
            ' <DayOfWeek>.
            cmiTmp = New ToolStripMenuItem("<Quarter>")
            cmiVAR.DropDownItems.Add(cmiTmp)
            AddHandler cmiTmp.Click, AddressOf myContextMenu_Click
            cmiTmp = New ToolStripMenuItem("<Yesterday>")
            cmiVAR.DropDownItems.Add(cmiTmp)
            AddHandler cmiTmp.Click, AddressOf myContextMenu_Click
            cmiTmp = New ToolStripMenuItem("<Tomorrow>")
            cmiVAR.DropDownItems.Add(cmiTmp)
            AddHandler cmiTmp.Click, AddressOf myContextMenu_Click
            cmMenu.Items.Add(cmiVAR)

            '****************************************
            'time
            cmiVAR = New ToolStripMenuItem("Time")
            ' Time tokens use the shared handler like the date entries; <mm> here is a separate
            ' item from the month tokens under Date.
            cmiTmp = New ToolStripMenuItem("<hh:mm:ss>")
            cmiVAR.DropDownItems.Add(cmiTmp)
            AddHandler cmiTmp.Click, AddressOf myContextMenu_Click
            cmiTmp = New ToolStripMenuItem("<hhmmss>")
            cmiVAR.DropDownItems.Add(cmiTmp)
            AddHandler cmiTmp.Click, AddressOf myContextMenu_Click
            cmiTmp = New ToolStripMenuItem("<hh>")
            cmiVAR.DropDownItems.Add(cmiTmp)
            AddHandler cmiTmp.Click, AddressOf myContextMenu_Click
            cmiTmp = New ToolStripMenuItem("<mm>")
            cmiVAR.DropDownItems.Add(cmiTmp)
            AddHandler cmiTmp.Click, AddressOf myContextMenu_Click
            cmiTmp = New ToolStripMenuItem("<ss>")
            cmiVAR.DropDownItems.Add(cmiTmp)
            AddHandler cmiTmp.Click, AddressOf myContextMenu_Click
            cmiTmp = New ToolStripMenuItem("<ms>")
            cmiVAR.DropDownItems.Add(cmiTmp)
            AddHandler cmiTmp.Click, AddressOf myContextMenu_Click
            cmMenu.Items.Add(cmiVAR)

            ' Database and preset entries are offered only when gInfo.DBO is True; otherwise the
            ' menu goes straight from Time to System.
            If gInfo.DBO Then
                '****************************************
                'database
                cmMenu.Items.Add(New ToolStripSeparator)
                cmiVAR = New ToolStripMenuItem("Database")
                ' These templates show their fields as placeholders; the query template separates
                ' fields with ¦ and the read template with colons, and each caption is offered
                ' exactly as written.
                cmiTmp = New ToolStripMenuItem("<RS¦QUERY¦handle¦query¦columnname>")
                cmiVAR.DropDownItems.Add(cmiTmp)
                AddHandler cmiTmp.Click, AddressOf myContextMenu_Click
                cmiTmp = New ToolStripMenuItem("<RS:READ:handle:column:recnum>")
                cmiVAR.DropDownItems.Add(cmiTmp)
                AddHandler cmiTmp.Click, AddressOf myContextMenu_Click
                cmMenu.Items.Add(cmiVAR)

                cmiVAR = New ToolStripMenuItem("Database Presets")
                ' Presets are listed in the order returned by SortStringCollection; when
                ' gPresetList is Nothing, the Database Presets submenu is still added, but empty.
                If gPresetList IsNot Nothing Then
                    For Each _preset As String In SortStringCollection(gPresetList)
                        cmiTmp = New ToolStripMenuItem(_preset)
                        cmiVAR.DropDownItems.Add(cmiTmp)
                        AddHandler cmiTmp.Click, AddressOf myContextMenu_Click
                    Next
                End If
                cmMenu.Items.Add(cmiVAR)
            End If

            '****************************************
            'system
            cmMenu.Items.Add(New ToolStripSeparator)
            ' System tokens are always present, regardless of gInfo.DBO or the variable flags.
            cmiVAR = New ToolStripMenuItem("System")
            cmiTmp = New ToolStripMenuItem("<ComputerName>")
            cmiVAR.DropDownItems.Add(cmiTmp)
            AddHandler cmiTmp.Click, AddressOf myContextMenu_Click
            cmiTmp = New ToolStripMenuItem("<DaemonInstance>")
            cmiVAR.DropDownItems.Add(cmiTmp)
            AddHandler cmiTmp.Click, AddressOf myContextMenu_Click
            cmMenu.Items.Add(cmiVAR)

            '****************************************
            'functions
            cmMenu.Items.Add(New ToolStripSeparator)
            cmiVAR = New ToolStripMenuItem("Functions")
            ' Regular Expression and String are container items with no click handler; only their
            ' leaf templates are wired.
            cmiTmp = New ToolStripMenuItem("Regular Expression")
            cmiVAR.DropDownItems.Add(cmiTmp)
            cmiRT = New ToolStripMenuItem("<RE_Replace¦str¦expr¦replstr¦opt>")
            cmiTmp.DropDownItems.Add(cmiRT)
            AddHandler cmiRT.Click, AddressOf myContextMenu_Click

            cmiTmp = New ToolStripMenuItem("String")
            cmiVAR.DropDownItems.Add(cmiTmp)
            ' This template uses square brackets rather than angle brackets and is offered as
            ' written.
            cmiRT = New ToolStripMenuItem("[Chr(asciicode)]")
            cmiTmp.DropDownItems.Add(cmiRT)
            AddHandler cmiRT.Click, AddressOf myContextMenu_Click
            ' Each string template lists its arguments in order, separated by ¦, e.g.
            ' <SF_Left¦str¦len> names a string and a length.
            cmiRT = New ToolStripMenuItem("<SF_Left¦str¦len>")
            cmiTmp.DropDownItems.Add(cmiRT)
            AddHandler cmiRT.Click, AddressOf myContextMenu_Click
            cmiRT = New ToolStripMenuItem("<SF_PadLeft¦str¦width¦char>")
            cmiTmp.DropDownItems.Add(cmiRT)
            AddHandler cmiRT.Click, AddressOf myContextMenu_Click
            cmiRT = New ToolStripMenuItem("<SF_PadRight¦str¦width¦char>")
            cmiTmp.DropDownItems.Add(cmiRT)
            AddHandler cmiRT.Click, AddressOf myContextMenu_Click
            cmiRT = New ToolStripMenuItem("<SF_Right¦str¦len>")
            cmiTmp.DropDownItems.Add(cmiRT)
            AddHandler cmiRT.Click, AddressOf myContextMenu_Click
            cmiRT = New ToolStripMenuItem("<SF_Split¦str¦sep¦pos>")
            cmiTmp.DropDownItems.Add(cmiRT)
            AddHandler cmiRT.Click, AddressOf myContextMenu_Click
            cmiRT = New ToolStripMenuItem("<SF_Substring¦str¦start¦len>")
            cmiTmp.DropDownItems.Add(cmiRT)
            AddHandler cmiRT.Click, AddressOf myContextMenu_Click
            cmiRT = New ToolStripMenuItem("<SF_Trim¦str>")
            cmiTmp.DropDownItems.Add(cmiRT)
            AddHandler cmiRT.Click, AddressOf myContextMenu_Click

            cmMenu.Items.Add(cmiVAR)

            Return cmMenu

        Catch ex As Exception
            ' The caption names this function so the source of the error is visible; the partly
            ' built menu is discarded.
            MessageBox.Show(ex.Message, "ManagerContextPopupMenu", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' Reached only after an exception, because the Try block returns the finished menu.
        Return Nothing

    End Function

End Module
