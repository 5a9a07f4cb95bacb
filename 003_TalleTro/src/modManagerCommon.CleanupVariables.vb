' Finds and deletes variables that no workflow references, and jumps the editor to a given
' trigger. Both cleanup routines reset each variable's isUsed flag and search command and trigger
' Data for the name in angle brackets. They then select the grid rows of unused names, ask the
' user, and remove the confirmed ones from the collection and the grid. The grid selection carries
' the unused set from the scan to the delete step. Local variables are checked against gWorkflows;
' shared variables are checked against workflows loaded from every .ini file in the Config folder.
Imports TalleTro.modCommonAll
Imports ComponentOwl.BetterListView
Imports MindFusion.Diagramming

Partial Module modManagerCommon

    ''' <summary>
    ''' Shows the workflow script page, selects the list item for lWorkflow, makes it current, then
    ''' selects and scrolls to the trigger node that sits at the trigger's stored position; any
    ''' error is silently ignored.
    ''' </summary>
    Private Sub SelectCommandTrigger(lWorkflow As clsWorkflow, myTrigger As TriggerType)
        Try

            frmMain.navMain.SelectedPage = frmMain.navWorkflowScript

            frmMain.myView.SelectedItems.Clear()
            For Each tmpBListItem As ComponentOwl.BetterListView.BetterListViewItem In frmMain.myView.Items
                ' Tag text is compared with the workflow index. A top-level item that matches but
                ' has children falls to the Else branch, so only its children are searched.
                If tmpBListItem.Tag.ToString = lWorkflow.Index And tmpBListItem.ChildItems.Count = 0 Then
                    frmMain.myView.SelectedItems.Add(tmpBListItem)
                    OpenGroups(tmpBListItem)
                    SetWorkflow(lWorkflow.Index)
                    Exit For
                Else
                    For Each lChildItem As BetterListViewItem In tmpBListItem.ChildItems
                        If lChildItem.Tag.ToString = lWorkflow.Index Then
                            frmMain.myView.SelectedItems.Add(lChildItem)
                            ' The parent item, not the child, is passed to OpenGroups.
                            OpenGroups(tmpBListItem)
                            SetWorkflow(lWorkflow.Index)
                            ' GoTo leaves both the child loop and the top-level loop at once; Exit
                            ' For would only end the inner loop.
                            GoTo NodesSearch
                        End If
                    Next
                End If
            Next
NodesSearch:
            Dim item As Object
            ' Nodes are matched by exact position: a trigger with xPos 120 and yPos 40 selects the
            ' IconNodeTrigger whose Bounds are at X 120, Y 40. Because item is declared As Object,
            ' Bounds, Selected and BringIntoView are resolved at run time.
            For Each item In frmMain.diaWorkflow.Nodes
                If TypeOf item Is IconNodeTrigger Then
                    If item.Bounds.X = myTrigger.xPos And item.Bounds.Y = myTrigger.yPos Then
                        item.Selected = True
                        frmMain.dvWorkflow.BringIntoView(item)
                        Exit For
                    End If
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Marks each variable in gVariables as used or unused, selects the grid rows of unused ones,
    ''' and on confirmation deletes them and flags the document as changed.
    ''' </summary>
    Friend Sub CleanupVariables()
        Try
            Dim blnDelete As Boolean = False
            ' Clearing first means the only rows selected later are the ones this scan picks, and
            ' those are the rows that get deleted.
            frmMain.gridVariables.ClearSelection()

            For Each myVar As clsVariable In gVariables
                myVar.isUsed = False
                For Each lWork As clsWorkflow In gWorkflows
                    ' Commands are indexed from 1 to CommandsCounter; a counter of 0 skips the
                    ' loop.
                    For i As Integer = 1 To lWork.CommandsCounter
                        If lWork.Commands(i).Data IsNot Nothing Then
                            ' The search ignores case: a variable named Count is found in the data
                            ' "Set <count> = 1" because both sides become "<COUNT>".
                            If lWork.Commands(i).Data.ToUpper().Contains("<" & myVar.varName.ToUpper & ">") Then
                                myVar.isUsed = True
                                ' This leaves only the command loop; the triggers of the same
                                ' workflow are still checked.
                                Exit For
                            End If
                        End If
                    Next
                    If lWork.Triggers IsNot Nothing Then
                        For Each tmpTrigger As TriggerType In lWork.Triggers
                            ' A trigger whose Data is Nothing is searched as an empty string, so
                            ' it never counts as a use.
                            If If(tmpTrigger.Data, "").ToUpper.Contains("<" & myVar.varName.ToUpper & ">") Then
                                myVar.isUsed = True
                                Exit For
                            End If
                        Next
                    End If
                    ' Once any workflow uses the variable, the remaining workflows are not
                    ' scanned.
                    If myVar.isUsed Then
                        Exit For
                    End If
                Next
                If Not myVar.isUsed Then
                    ' variable isn't used so can be deleted
                    For Each tmpRow As DataGridViewRow In frmMain.gridVariables.Rows
                        If Not IsDBNull(tmpRow.Cells(0).Value) Then
                            ' The row match is exact and case-sensitive, unlike the
                            ' case-insensitive usage search.
                            If If(CStr(tmpRow.Cells(0).Value), "") = myVar.varName Then
                                tmpRow.Selected = True
                            End If
                        End If
                    Next
                End If
            Next
            ' The number of selected rows picks the message: none, one, or a count with a delete
            ' prompt.
            If frmMain.gridVariables.SelectedRows.Count = 0 Then
                MessageBox.Show("There are no unused variables.", "Unused Variables", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ElseIf frmMain.gridVariables.SelectedRows.Count = 1 Then
                If MessageBox.Show("There is 1 unused variable1!" & vbCrLf & vbCrLf & "Do you want to delete it?", "Unused Variables", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    blnDelete = True
                End If
            Else
                If MessageBox.Show("There are " & frmMain.gridVariables.SelectedRows.Count.ToString & " unused variables!" & vbCrLf & vbCrLf & "Do you want to delete them?", "Unused Variables", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    blnDelete = True
                End If
            End If
            If blnDelete Then
                For Each tmpRow As DataGridViewRow In frmMain.gridVariables.SelectedRows
                    If Not IsDBNull(tmpRow.Cells(0).Value) Then
                        ' The name in the row's first cell is what gets passed to Remove on
                        ' gVariables.
                        gVariables.Remove(If(CStr(tmpRow.Cells(0).Value), ""))
                        frmMain.gridVariables.Rows.Remove(tmpRow)
                    End If
                Next
                ' Marks the document as modified so the deletions are treated as unsaved changes.
                gDocument.Changed()
                MessageBox.Show("Variable cleanup complete!", "Unused Variables", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch Excp As Exception
            MessageBox.Show(Excp.Message, "Cleanup Variables", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Does the same cleanup for gVariablesShared, but counts a variable as used if any workflow in
    ''' any configuration file references it.
    ''' </summary>
    Friend Sub CleanupVariablesShared()
        Try

            ' dInstance is captured before any configuration file is loaded and written back only
            ' when rows are deleted.
            Dim CI As String = dInstance
            Dim blnDelete As Boolean = False
            frmMain.gridSharedVariables.ClearSelection()
            For Each myVar As clsVariable In gVariablesShared
                ' Flags are reset once before all files are read, so a use found in one file keeps
                ' the variable marked as used.
                myVar.isUsed = False
            Next

            Dim tmpColl As Microsoft.VisualBasic.Collection
            For Each configFile As String In IO.Directory.GetFiles(gInfo.StartupDir & "\Config", "*.ini")
                ' Each file gets a fresh collection, so workflows from earlier files are not
                ' searched again.
                tmpColl = New Collection

                ' Loads the workflows of this file into tmpColl with the arguments shown.
                ConfigurationLoad(configFile, False, "0", tmpColl, Nothing)
                For Each myVar As clsVariable In gVariablesShared
                    For Each lWork As clsWorkflow In tmpColl
                        For i As Integer = 1 To lWork.CommandsCounter
                            If lWork.Commands(i).Data IsNot Nothing Then
                                If lWork.Commands(i).Data.ToUpper().Contains("<" & myVar.varName.ToUpper & ">") Then
                                    myVar.isUsed = True
                                    Exit For
                                End If
                            End If
                        Next
                        If lWork.Triggers IsNot Nothing Then
                            For Each tmpTrigger As TriggerType In lWork.Triggers
                                If If(tmpTrigger.Data, "").ToUpper.Contains("<" & myVar.varName.ToUpper & ">") Then
                                    myVar.isUsed = True
                                    Exit For
                                End If
                            Next
                        End If
                        ' Stops scanning this file's workflows once the variable is found; later
                        ' files are still loaded.
                        If myVar.isUsed Then
                            Exit For
                        End If
                    Next
                Next
            Next

            For Each myVar As clsVariable In gVariablesShared
                If Not myVar.isUsed Then
                    ' variable isn't used so can be deleted
                    For Each tmpRow As DataGridViewRow In frmMain.gridSharedVariables.Rows
                        If Not IsDBNull(tmpRow.Cells(0).Value) Then
                            If If(CStr(tmpRow.Cells(0).Value), "") = myVar.varName Then
                                tmpRow.Selected = True
                            End If
                        End If
                    Next
                End If
            Next
            If frmMain.gridSharedVariables.SelectedRows.Count = 0 Then
                MessageBox.Show("There are no unused shared variables.", "Unused Shared Variables", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ElseIf frmMain.gridSharedVariables.SelectedRows.Count = 1 Then
                If MessageBox.Show("There is 1 unused shared variable1!" & vbCrLf & vbCrLf & "Do you want to delete it?", "Unused Shared Variables", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    blnDelete = True
                End If
            Else
                If MessageBox.Show("There are " & frmMain.gridSharedVariables.SelectedRows.Count.ToString & " unused shared variables!" & vbCrLf & vbCrLf & "Do you want to delete them?", "Unused Shared Variables", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    blnDelete = True
                End If
            End If
            If blnDelete Then
                For Each tmpRow As DataGridViewRow In frmMain.gridSharedVariables.SelectedRows
                    If Not IsDBNull(tmpRow.Cells(0).Value) Then
                        gVariablesShared.Remove(If(CStr(tmpRow.Cells(0).Value), ""))
                        frmMain.gridSharedVariables.Rows.Remove(tmpRow)
                    End If
                Next
                dInstance = CI
                MessageBox.Show("Variable cleanup complete!", "Unused Variables", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch Excp As Exception
            MessageBox.Show(Excp.Message, "Cleanup Shared Variables", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when the name matches an entry in GlobalVarList (ignoring case) or starts with
    ''' one of the reserved prefixes; returns False otherwise, including when an exception is
    ''' caught.
    ''' </summary>
    Private Function isSystemVariable(ByVal strVarname As String) As Boolean
        Try

            For Each strItem As String In GlobalVarList
                If strVarname.ToUpper() = strItem.ToUpper Then
                    Return True
                End If
            Next

            ' The length check keeps Substring(0, 4) from throwing. For example, "<sf_Name>"
            ' upper-cases to the prefix "<SF_" and returns True.
            If strVarname.Length >= 4 Then
                If strVarname.Substring(0, 4).ToUpper = "<RE_" Then Return True
                If strVarname.Substring(0, 4).ToUpper = "<SF_" Then Return True
                If strVarname.Substring(0, 4).ToUpper = "<MF_" Then Return True
                If strVarname.Substring(0, 4).ToUpper = "<OF_" Then Return True
                If strVarname.Substring(0, 4).ToUpper = "<RS:" Then Return True
            End If
        Catch ex As Exception
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Returns True for any name containing "&lt;", or for a name that exactly matches the Name of
    ''' a workflow in gWorkflows.
    ''' </summary>
    Private Function CheckScanner(ByVal strName As String) As Boolean
        Try

            If strName.Contains("<") Then
                Return True
            End If

            ' gWorkflows is read with 1-based Item indices from 1 to Count.
            For i As Integer = 1 To gWorkflows.Count
                If gWorkflows.Item(i).Name = strName Then
                    Return True
                Else
                    CheckScanner = True
                End If
            Next
            Return False
        Catch
        End Try

    End Function

End Module
