' Builds and handles the workflow context menus: clicking a menu item can type its text into the
' focused control, and the Copy To and Move To submenus are rebuilt to list the pools and
' stand-alone daemons the active account may use. ManagerContextPopupMenuWorkflows fills both
' submenus from gPools and the daemon count. It wires each entry to a handler that asks for
' confirmation and then calls CopyMoveWorkflows with a move flag. Each rebuild clears both
' submenus first, so repeated calls do not stack duplicate entries. Account rights are tested by
' wrapping a colon-separated list in colons and searching it for ":name:".
Option Strict Off
Option Explicit On

Imports Microsoft.Win32
Imports System.ServiceModel
Imports System.Security.Cryptography

Partial Module modManagerCommon

    ''' <summary>
    ''' Puts the clicked item's text at the caret of the focused text box, or expands variables when
    ''' the item is "Replace Variables". Other controls, and any error, get the text through
    ''' SendKeys, with + ^ % ~ put in braces so that they are typed as they are; ( ) { } are still read
    ''' as key codes.
    ''' </summary>
    Friend Sub myContextMenu_Click(sender As Object, e As EventArgs)

        Try
            Dim cursorStart As Integer = 0

            Select Case CType(sender, ToolStripMenuItem).Text
                Case "Replace Variables"
                    'WORKS ONLY ON TEXTBOXES
                    Try
                        ' The whole text is replaced, so the caret position is lost. An exception
                        ' here is swallowed and never reaches the outer SendKeys fallback.
                        myActiveForm.ActiveControl.Text = ReplaceCommandInterpreter(myActiveForm.ActiveControl.Text)
                    Catch ex As Exception
                    End Try

                Case Else

                    If TypeOf myActiveForm.ActiveControl Is TextBox Then

                        ' The caret is read before the selection is deleted, so the insert lands
                        ' where the selection began. For example, with "abcdef" and "cd" selected
                        ' (start 2, length 2), item "XY" gives "abef", then "abXYef", with the
                        ' caret at 4.
                        cursorStart = CType(myActiveForm.ActiveControl, TextBox).SelectionStart

                        If CType(myActiveForm.ActiveControl, TextBox).SelectionLength > 0 Then
                            CType(myActiveForm.ActiveControl, TextBox).SelectedText = ""
                        End If

                        ' Assigning Text moves the caret, so the next line puts it back just after
                        ' the inserted text.
                        myActiveForm.ActiveControl.Text = myActiveForm.ActiveControl.Text.Insert(cursorStart, CType(sender, ToolStripMenuItem).Text)
                        CType(myActiveForm.ActiveControl, TextBox).SelectionStart = cursorStart + CType(sender, ToolStripMenuItem).Text.Length

                    ElseIf TypeOf myActiveForm.ActiveControl Is ComponentFactory.Krypton.Toolkit.KryptonTextBox Then

                        ' This branch is reached only when the control failed the TextBox test
                        ' above, and it repeats the same delete, insert and caret steps.
                        cursorStart = CType(myActiveForm.ActiveControl, ComponentFactory.Krypton.Toolkit.KryptonTextBox).SelectionStart

                        If CType(myActiveForm.ActiveControl, ComponentFactory.Krypton.Toolkit.KryptonTextBox).SelectionLength > 0 Then
                            CType(myActiveForm.ActiveControl, ComponentFactory.Krypton.Toolkit.KryptonTextBox).SelectedText = ""
                        End If

                        myActiveForm.ActiveControl.Text = myActiveForm.ActiveControl.Text.Insert(cursorStart, CType(sender, ToolStripMenuItem).Text)
                        CType(myActiveForm.ActiveControl, ComponentFactory.Krypton.Toolkit.KryptonTextBox).SelectionStart = cursorStart + CType(sender, ToolStripMenuItem).Text.Length

                    Else
                        ' Each special character is wrapped in braces, so "a+b" is sent as
                        ' "a{+}b".
                        System.Windows.Forms.SendKeys.Send(System.Text.RegularExpressions.Regex.Replace(CType(sender, ToolStripMenuItem).Text, "[+^%~]", "{$0}"))

                    End If

            End Select

        Catch ex As Exception
            ' Any failure above, such as there being no active control to cast, falls back to
            ' typing the item text with SendKeys.
            System.Windows.Forms.SendKeys.Send(System.Text.RegularExpressions.Regex.Replace(CType(sender, ToolStripMenuItem).Text, "[+^%~]", "{$0}"))
        End Try

    End Sub

    Friend Sub ManagerContextPopupMenuWorkflows()
        Try
            Dim myItem As New ToolStripMenuItem
            Dim subCopyTo, subMoveTo As ToolStripMenuItem
            Dim authorized As Boolean = True
            ' The list starts with a colon so that a ":n:" search can match the first number
            ' collected from the pools' daemon lists.
            Dim addDaemons As String = ":"
            Dim localDaemons As Integer


            frmMain.cmWorkflowsCopyTo.DropDownItems.Clear()
            frmMain.cmWorkflowsMoveTo.DropDownItems.Clear()

            ' Every pool's daemons are recorded whether or not the account may see that pool, so a
            ' daemon that belongs to any pool never gets its own entry below.
            For Each myPool As clsPool In gPools


                ' The flag is reset for each pool. With no account, or an account named ADMIN in
                ' any letter case, every pool is shown. For any other account, AuthorizedDaemons
                ' "P1:3" becomes ":P1:3:", which matches ":P1:" but not ":P10:".
                authorized = True
                If Not gActiveAccount Is Nothing Then
                    If gActiveAccount.Username.ToUpper <> "ADMIN" Then
                        If (":" & gActiveAccount.AuthorizedDaemons & ":").Contains(":" & myPool.varName & ":") = False Then
                            authorized = False
                        End If
                    End If
                End If

                If authorized Then

                    'populate local or remote menu
                    subCopyTo = New ToolStripMenuItem(myPool.varName)
                    frmMain.cmWorkflowsCopyTo.DropDownItems.Add(subCopyTo)
                    ' The clicked item is passed on as sender, which is how CopyMoveWorkflows
                    ' receives the chosen target.
                    AddHandler CType(subCopyTo, ToolStripMenuItem).Click, AddressOf myContextMenuCopyTo_Click

                    subMoveTo = New ToolStripMenuItem(myPool.varName)
                    frmMain.cmWorkflowsMoveTo.DropDownItems.Add(subMoveTo)
                    AddHandler CType(subMoveTo, ToolStripMenuItem).Click, AddressOf myContextMenuMoveTo_Click


                End If

                'keep track of all existing daemons
                addDaemons = addDaemons & myPool.varDaemons

            Next

            'add other daemons not included in the pools
            localDaemons = gInfo.NumDaemons
            ' When connected to a server other than localhost, that server's daemon count replaces
            ' the local count.
            If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then localDaemons = frmMain.serverNumDaemons

            For i As Integer = 1 To localDaemons

                ' Daemons already listed under a pool are skipped, and only the rest get single
                ' entries, each with its own rights check.
                If (addDaemons.Contains(":" & i.ToString & ":")) = False Then
                    authorized = True
                    If Not gActiveAccount Is Nothing Then
                        If gActiveAccount.Username.ToUpper <> "ADMIN" Then
                            If (":" & gActiveAccount.AuthorizedDaemons & ":").Contains(":" & i.ToString & ":") = False Then
                                authorized = False
                            End If
                        End If
                    End If

                    If authorized Then
                        ' Numbers are padded to two digits, so 7 shows as "Daemon#07" and 12 as
                        ' "Daemon#12".
                        subCopyTo = New ToolStripMenuItem("Daemon#" & i.ToString.PadLeft(2, "0"))
                        frmMain.cmWorkflowsCopyTo.DropDownItems.Add(subCopyTo)
                        AddHandler CType(subCopyTo, ToolStripMenuItem).Click, AddressOf myContextMenuCopyTo_Click


                        subMoveTo = New ToolStripMenuItem("Daemon#" & i.ToString.PadLeft(2, "0"))
                        frmMain.cmWorkflowsMoveTo.DropDownItems.Add(subMoveTo)
                        AddHandler CType(subMoveTo, ToolStripMenuItem).Click, AddressOf myContextMenuMoveTo_Click

                    End If

                End If
            Next


        Catch ex As Exception
            ' An error stops the rebuild partway, and the entries added before it stay in the
            ' menus.
            MessageBox.Show(ex.Message, "ManagerContextPopupMenuWorkflows", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub

    Friend Sub myContextMenuCopyTo_Click(sender As Object, e As EventArgs)
        ' Only a Yes answer proceeds, and the False argument makes this a copy.
        If MessageBox.Show("Are you sure you want to copy the selected workflows?", "Copy Workflows", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            CopyMoveWorkflows(sender, e, False)
        End If
    End Sub

    Friend Sub myContextMenuMoveTo_Click(sender As Object, e As EventArgs)
        ' The True argument tells CopyMoveWorkflows to move rather than copy.
        If MessageBox.Show("Are you sure you want to move the selected workflows?", "Copy Workflows", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            CopyMoveWorkflows(sender, e, True)
        End If
    End Sub

End Module
