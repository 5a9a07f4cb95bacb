''' <summary>
''' Builds a context menu of the regular and shared variables, and copies the name of a clicked
''' entry into a Krypton combo box. The two lists become separate top-level items, "Variables" and
''' "Shared Variables". Inside each, variables are grouped by the group names in gvarGroups. DEFAULT
''' variables sit flat under the top item, unless some other group has variables, in which case they
''' get their own DEFAULT submenu. lVarObject must point to the target combo box before an entry is
''' clicked, because the click handler reaches the window only through it.
''' </summary>
Module modSetVariable

    Private lVarGroups As New Collection
    ''' <summary>
    ''' Set by the caller to the KryptonComboBox that should receive the chosen variable; the click
    ''' handler casts it to that type.
    ''' </summary>
    Friend lVarObject As Object


    Friend Function VariablePopupMenu() As ContextMenuStrip

        Try

            Dim retContext As New ContextMenuStrip
            Dim newMenu As New ToolStripMenuItem
            Dim newMenuItem As New ToolStripMenuItem
            ' Holds the groups already added as a "*"-delimited list, e.g. "*" then "*Net*" after
            ' group Net; the Contains test on "*Net*" stops a repeated group name in gvarGroups
            ' from adding a second submenu.
            Dim tmpGroup As String = "*"

            Dim subMenu As New ToolStripMenuItem("Variables")
            ' With no variables, the "Variables" item is still added below, just without entries.
            If gVariables.Count > 0 Then
                ' The same DEFAULT entries are built either into a DEFAULT submenu or straight
                ' under "Variables", depending on whether another group has variables.
                If GroupHasItems() Then
                    newMenu = New ToolStripMenuItem("DEFAULT")
                    For Each rVariable As clsVariable In gVariables
                        If rVariable.varGroup = "DEFAULT" Then
                            ' Each entry's text is the name in angle brackets, e.g. "<Path>", and
                            ' the click handler copies exactly this text.
                            newMenuItem = New ToolStripMenuItem("<" & rVariable.varName & ">")
                            ' Read-only variables only get a lock icon; they stay clickable like
                            ' the others.
                            If rVariable.varReadOnly Then newMenuItem.Image = My.Resources.lock
                            newMenu.DropDownItems.Add(newMenuItem)
                            AddHandler newMenuItem.Click, AddressOf myContextMenu_Click
                        End If
                    Next
                    ' A DEFAULT submenu with no entries is left out rather than shown empty.
                    If newMenu.DropDownItems.Count > 0 Then
                        subMenu.DropDownItems.Add(newMenu)
                    End If
                Else
                    For Each rVariable As clsVariable In gVariables
                        If rVariable.varGroup = "DEFAULT" Then
                            newMenuItem = New ToolStripMenuItem("<" & rVariable.varName & ">")
                            If rVariable.varReadOnly Then newMenuItem.Image = My.Resources.lock
                            subMenu.DropDownItems.Add(newMenuItem)
                            AddHandler newMenuItem.Click, AddressOf myContextMenu_Click
                        End If
                    Next
                End If
                tmpGroup = "*"
                ' With a single group nothing else is listed, so only DEFAULT entries appear;
                ' variables whose group is not in gvarGroups never appear.
                If gvarGroups.Count > 1 Then
                    For Each rGroups As clsGroups In gvarGroups
                        If rGroups.varName <> "DEFAULT" Then
                            If Not tmpGroup.Contains("*" & rGroups.varName & "*") Then
                                newMenu = New ToolStripMenuItem(rGroups.varName)
                                For Each rVariable As clsVariable In gVariables
                                    If rVariable.varGroup = rGroups.varName Then
                                        newMenuItem = New ToolStripMenuItem("<" & rVariable.varName & ">")
                                        If rVariable.varReadOnly Then newMenuItem.Image = My.Resources.lock
                                        newMenu.DropDownItems.Add(newMenuItem)
                                        AddHandler newMenuItem.Click, AddressOf myContextMenu_Click
                                    End If
                                Next
                                If newMenu.DropDownItems.Count > 0 Then
                                    subMenu.DropDownItems.Add(newMenu)
                                    ' Only a group that produced entries is recorded, so a
                                    ' repeated name of an empty group is scanned again but still
                                    ' adds nothing.
                                    tmpGroup &= rGroups.varName & "*"
                                End If
                            End If
                        End If
                    Next
                End If
            End If
            retContext.Items.Add(subMenu)

            ' Same layout for the shared variables, still driven by the group names in gvarGroups.
            Dim subMenuShared As New ToolStripMenuItem("Shared Variables")
            If gVariablesShared.Count > 0 Then
                If SharedGroupHasItems() Then
                    newMenu = New ToolStripMenuItem("DEFAULT")
                    For Each rVariable As clsVariable In gVariablesShared
                        If rVariable.varGroup = "DEFAULT" Then
                            newMenuItem = New ToolStripMenuItem("<" & rVariable.varName & ">")
                            If rVariable.varReadOnly Then newMenuItem.Image = My.Resources.lock
                            newMenu.DropDownItems.Add(newMenuItem)
                            AddHandler newMenuItem.Click, AddressOf myContextMenu_Click
                        End If
                    Next
                    If newMenu.DropDownItems.Count > 0 Then
                        subMenuShared.DropDownItems.Add(newMenu)
                    End If
                Else
                    For Each rVariable As clsVariable In gVariablesShared
                        If rVariable.varGroup = "DEFAULT" Then
                            newMenuItem = New ToolStripMenuItem("<" & rVariable.varName & ">")
                            If rVariable.varReadOnly Then newMenuItem.Image = My.Resources.lock
                            subMenuShared.DropDownItems.Add(newMenuItem)
                            AddHandler newMenuItem.Click, AddressOf myContextMenu_Click
                        End If
                    Next
                End If
                ' Reset, so a group already shown under "Variables" is not skipped under "Shared
                ' Variables".
                tmpGroup = "*"
                If gvarGroups.Count > 1 Then
                    For Each rGroups As clsGroups In gvarGroups
                        If rGroups.varName <> "DEFAULT" Then
                            If Not tmpGroup.Contains("*" & rGroups.varName & "*") Then
                                newMenu = New ToolStripMenuItem(rGroups.varName)
                                For Each rVariableNew As clsVariable In gVariablesShared
                                    If rVariableNew.varGroup = rGroups.varName Then
                                        newMenuItem = New ToolStripMenuItem("<" & rVariableNew.varName & ">")
                                        If rVariableNew.varReadOnly Then newMenuItem.Image = My.Resources.lock
                                        newMenu.DropDownItems.Add(newMenuItem)
                                        AddHandler newMenuItem.Click, AddressOf myContextMenu_Click
                                    End If
                                Next
                                If newMenu.DropDownItems.Count > 0 Then
                                    subMenuShared.DropDownItems.Add(newMenu)
                                    tmpGroup &= rGroups.varName & "*"
                                End If
                            End If
                        End If
                    Next
                End If
            End If
            retContext.Items.Add(subMenuShared)
            VariablePopupMenu = retContext

        Catch e As Exception
            ' On any error the user sees a message box and the caller gets Nothing instead of a
            ' menu.
            MessageBox.Show(e.Message,
                    "ContextPopupMenu",
                    MessageBoxButtons.OK,
                    MessageBoxIcon.Error)
            VariablePopupMenu = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Copies the clicked entry's text, angle brackets included, into the combo box held in
    ''' lVarObject; the sender is the ToolStripMenuItem that was clicked.
    ''' </summary>
    Public Sub myContextMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        'does not have access to the called container window. However, a reference to the object can be passed with the sender object.
        DirectCast(lVarObject, ComponentFactory.Krypton.Toolkit.KryptonComboBox).Text = DirectCast(sender, ToolStripMenuItem).Text
    End Sub

    ''' <summary>
    ''' Decides whether DEFAULT variables need their own submenu: True when a group other than
    ''' DEFAULT in gvarGroups has variables. Any exception yields False and the flat layout.
    ''' </summary>
    Private Function GroupHasItems() As Boolean

        Try
            ' One group returns False without scanning, which keeps the DEFAULT variables flat.
            If gvarGroups.Count = 1 Then
                Return False
            End If
            For Each rGroup As clsGroups In gvarGroups
                If rGroup.varName <> "DEFAULT" Then
                    For Each rVariable As clsVariable In gVariables
                        ' The first match ends the scan; only whether any match exists matters
                        ' here.
                        If rVariable.varGroup = rGroup.varName Then
                            Return True
                        End If
                    Next
                End If
            Next

            Return False

        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Same test as GroupHasItems over the same gvarGroups, but against the shared variables.
    ''' </summary>
    Private Function SharedGroupHasItems() As Boolean

        Try
            ' One group returns False without scanning the shared list.
            If gvarGroups.Count = 1 Then
                Return False
            End If
            For Each rGroup As clsGroups In gvarGroups
                If rGroup.varName <> "DEFAULT" Then
                    For Each rVariable As clsVariable In gVariablesShared
                        If rVariable.varGroup = rGroup.varName Then
                            ' The first shared variable found in a non-DEFAULT group is enough to
                            ' give DEFAULT its own submenu.
                            Return True
                        End If
                    Next
                End If
            Next

            Return False

        Catch ex As Exception
            Return False
        End Try

    End Function

End Module
