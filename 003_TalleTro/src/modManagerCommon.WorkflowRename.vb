' Renames entries in the workflow designer and checks proposed names. WorkflowRename prompts
' through GetUserInput, which leaves the entered text in gUserInput, and validates that text with
' WorkflowCheckName. It then writes the new name to either the selected group's header or the
' selected list item. For a workflow or separator it also walks the nodes of frmMain.diaWorkflow
' and every command of every entry in gWorkflows. In each command's data, split on MASTER_SEP_5,
' it swaps the old name wherever a field holds a workflow name and rejoins the data through
' UpdateIconNode or UpdateWorkflowName. The global gSelectedWorkflow identifies the target, and
' gDocument.Changed follows each completed rename.
Imports MindFusion.Diagramming
Imports ComponentOwl.BetterListView


Partial Module modManagerCommon

#Region "WORKFLOW DESIGNER"

    ''' <summary>
    ''' Renames the selected group, or else the single selected list item (workflow, subgroup or
    ''' separator). strNewName pre-fills the prompt and defaults to the current name. Only the
    ''' single-item branch rewrites references. Both branches mark the document changed.
    ''' </summary>
    Friend Sub WorkflowRename(Optional ByVal strNewName As String = "")
        ' tStr is a breadcrumb set before each command is examined, so the message in the Catch
        ' names the command kind, its field count and, in the second pass, the owning workflow
        ' when something throws.
        Dim tStr As String = ""
        Try

            ' A selected group takes precedence; the list-item branch runs only when no group is
            ' selected.
            If frmMain.myView.GroupSelected Then
                ' gSelectedWorkflow is the loop variable, so after a match it points at the group
                ' entry renamed below. A group entry matches when Enabled is eGroup and its
                ' GroupIndex equals the selected index as text, e.g. selected index 3 matches
                ' GroupIndex "3".
                For Each gSelectedWorkflow In gWorkflows
                    If gSelectedWorkflow.Enabled = enumEnabled.eGroup And gSelectedWorkflow.GroupIndex = frmMain.myView.SelectedGroupIndex.ToString Then
                        If strNewName = "" Then strNewName = gSelectedWorkflow.Name
                        ' The prompt repeats only when WorkflowCheckName rejects the entry. Cancel
                        ' leaves both the Do and the For, so nothing is renamed and Changed is not
                        ' called.
                        Do
                            If GetUserInput("Rename Group", "Name :", strNewName) = False Then
                                Exit For
                            End If
                            ' Unchanged or empty input ends the method with no change, and the
                            ' Finally still restores the cursor. The comparison is against
                            ' strNewName, which is the current name unless the caller passed one.
                            If gUserInput = strNewName Or gUserInput = "" Then
                                Return
                            End If
                            ' A case-only change such as "Main" to "MAIN" is accepted without
                            ' WorkflowCheckName. That check would otherwise reject it as a
                            ' duplicate, because the entry itself is in gWorkflows and names are
                            ' compared case-insensitively.
                            If gUserInput.ToUpper <> strNewName.ToUpper Then
                                ' On rejection, WorkflowCheckName has already shown its warning,
                                ' and the loop prompts again with the same pre-filled text.
                                If WorkflowCheckName(gUserInput, True, gSelectedWorkflow.Name) = True Then
                                    Exit Do
                                End If
                            Else
                                Exit Do
                            End If
                        Loop

                        ' The header is rebuilt from scratch: the new name first, then any
                        ' description on the following lines, with each {CRLF} token turned into a
                        ' line break.
                        frmMain.myView.Groups(frmMain.myView.SelectedGroupIndex).Header = gUserInput
                        If gSelectedWorkflow.Description <> "" Then
                            frmMain.myView.Groups(frmMain.myView.SelectedGroupIndex).Header &= vbNewLine & Replace(gSelectedWorkflow.Description, "{CRLF}", vbNewLine)
                        End If
                        gSelectedWorkflow.Name = gUserInput
                        gDocument.Changed()

                        frmMain.UpdateCMgroups()
                        Exit For
                    End If
                Next
            ElseIf frmMain.myView.SelectedItems.Count = 1 Then
                ' gSelectedWorkflow is used as it stands here; this branch does not search
                ' gWorkflows for the selected item.
                If strNewName = "" Then strNewName = gSelectedWorkflow.Name
                Dim RenameText As String = "Rename Workflow"
                If gSelectedWorkflow.Enabled = enumEnabled.eSubgroup Then
                    RenameText = "Rename Subgroup"
                ElseIf gSelectedWorkflow.Enabled = enumEnabled.eNewSeparator Then
                    RenameText = "Rename Separator"
                End If
                ' Same acceptance rules as the group loop, except that cancel leaves the whole
                ' method.
                Do
                    If GetUserInput(RenameText, "Name :", strNewName) = False Then
                        Exit Sub
                    End If
                    If gUserInput = strNewName Or gUserInput = "" Then
                        Return
                    End If
                    If gUserInput.ToUpper <> strNewName.ToUpper Then
                        If WorkflowCheckName(gUserInput, True, gSelectedWorkflow.Name) = True Then
                            Exit Do
                        End If
                    Else
                        Exit Do
                    End If
                Loop
                ' The busy cursor is reset in the Finally, so every exit, including an exception,
                ' restores it.
                MainCursorBusy()
                ' The old name is kept before Name is overwritten, because both reference passes
                ' below match against it.
                Dim tmpWorkflowName = gSelectedWorkflow.Name
                gSelectedWorkflow.Name = gUserInput
                ' The list item is rebuilt from the entry after its Name has changed, so it shows
                ' the new name.
                CreateItemContent(frmMain.myView.SelectedItems(0), gSelectedWorkflow)

                'changing in a workflow diagram
                If gSelectedWorkflow.Enabled <> enumEnabled.eSubgroup Then
                    ' Reached for workflows and separators only; for a subgroup, no command data
                    ' is searched for the old name.
                    frmMain.pageWorkflowDiagram.TextTitle = "Workflow Diagram • " & gUserInput

                    ' First pass: only IconNode instances carry Command and CommandData, so other
                    ' node types are skipped.
                    For Each tmpNode As DiagramNode In frmMain.diaWorkflow.Nodes
                        If TypeOf tmpNode Is IconNode Then
                            Dim tSplit() As String = Split(CType(tmpNode, IconNode).CommandData, MASTER_SEP_5, , vbTextCompare)
                            Dim lCommand = CType(tmpNode, IconNode).Command
                            tStr = "1:" & lCommand & "_" & tSplit.Length.ToString
                            ' Each command kind keeps a workflow name at a fixed field. The length
                            ' guard comes first, so short data is skipped rather than raising an
                            ' index error. For example, ForNext data with 4 fields is left alone,
                            ' since its name sits at index 4.
                            Select Case lCommand
                                Case "DoWhile"
                                    If tSplit.Length >= 5 AndAlso tSplit(4) = tmpWorkflowName Then
                                        tSplit(4) = gUserInput
                                        UpdateIconNode(CType(tmpNode, IconNode), tSplit)
                                    End If
                                Case "ErrorAction"
                                    If tSplit.Length >= 2 AndAlso tSplit(1) = tmpWorkflowName Then
                                        tSplit(1) = gUserInput
                                        UpdateIconNode(CType(tmpNode, IconNode), tSplit)
                                    End If
                                Case "ForEach"
                                    If tSplit.Length >= 2 AndAlso tSplit(1) = tmpWorkflowName Then
                                        tSplit(1) = gUserInput
                                        UpdateIconNode(CType(tmpNode, IconNode), tSplit)
                                    End If
                                Case "ForNext"
                                    If tSplit.Length >= 5 AndAlso tSplit(4) = tmpWorkflowName Then
                                        tSplit(4) = gUserInput
                                        UpdateIconNode(CType(tmpNode, IconNode), tSplit)
                                    End If
                                Case "ForkWorkflow"
                                    If tSplit.Length >= 1 AndAlso tSplit(0) = tmpWorkflowName Then
                                        tSplit(0) = gUserInput
                                        UpdateIconNode(CType(tmpNode, IconNode), tSplit)
                                    End If
                                Case "IfThenElse"
                                    ' Both branch fields are checked independently. The second
                                    ' UpdateIconNode writes the whole array, so when both fields
                                    ' match, both replacements end up in CommandData.
                                    If tSplit.Length >= enumIfThenElse.TOTAL Then
                                        If tSplit(enumIfThenElse.CommandOne) = tmpWorkflowName Then
                                            tSplit(enumIfThenElse.CommandOne) = gUserInput
                                            UpdateIconNode(CType(tmpNode, IconNode), tSplit)
                                        End If

                                        If tSplit(enumIfThenElse.CommandElse) = tmpWorkflowName Then
                                            tSplit(enumIfThenElse.CommandElse) = gUserInput
                                            UpdateIconNode(CType(tmpNode, IconNode), tSplit)
                                        End If
                                    End If
                                Case "SelectCase"
                                    ' SelectCase data is read as eight blocks of four fields.
                                    ' Field 4k+2 holds a type and field 4k+3 a value, for k from 0
                                    ' to 7, giving pairs (2,3) through (30,31); hence the 32-field
                                    ' minimum. Only blocks whose type begins with "WORKFLOW" under
                                    ' a case-sensitive ordinal test are rewritten.
                                    If tSplit.Length >= 32 Then
                                        If tSplit(2) <> "" AndAlso tSplit(2).StartsWith("WORKFLOW", StringComparison.Ordinal) AndAlso tSplit(3) = tmpWorkflowName Then
                                            tSplit(3) = gUserInput
                                            UpdateIconNode(CType(tmpNode, IconNode), tSplit)
                                        End If

                                        If tSplit(6) <> "" AndAlso tSplit(6).StartsWith("WORKFLOW", StringComparison.Ordinal) AndAlso tSplit(7) = tmpWorkflowName Then
                                            tSplit(7) = gUserInput
                                            UpdateIconNode(CType(tmpNode, IconNode), tSplit)
                                        End If

                                        If tSplit(10) <> "" AndAlso tSplit(10).StartsWith("WORKFLOW", StringComparison.Ordinal) AndAlso tSplit(11) = tmpWorkflowName Then
                                            tSplit(11) = gUserInput
                                            UpdateIconNode(CType(tmpNode, IconNode), tSplit)
                                        End If

                                        If tSplit(14) <> "" AndAlso tSplit(14).StartsWith("WORKFLOW", StringComparison.Ordinal) AndAlso tSplit(15) = tmpWorkflowName Then
                                            tSplit(15) = gUserInput
                                            UpdateIconNode(CType(tmpNode, IconNode), tSplit)
                                        End If

                                        If tSplit(18) <> "" AndAlso tSplit(18).StartsWith("WORKFLOW", StringComparison.Ordinal) AndAlso tSplit(19) = tmpWorkflowName Then
                                            tSplit(19) = gUserInput
                                            UpdateIconNode(CType(tmpNode, IconNode), tSplit)
                                        End If

                                        If tSplit(22) <> "" AndAlso tSplit(22).StartsWith("WORKFLOW", StringComparison.Ordinal) AndAlso tSplit(23) = tmpWorkflowName Then
                                            tSplit(23) = gUserInput
                                            UpdateIconNode(CType(tmpNode, IconNode), tSplit)
                                        End If

                                        If tSplit(26) <> "" AndAlso tSplit(26).StartsWith("WORKFLOW", StringComparison.Ordinal) AndAlso tSplit(27) = tmpWorkflowName Then
                                            tSplit(27) = gUserInput
                                            UpdateIconNode(CType(tmpNode, IconNode), tSplit)
                                        End If

                                        If tSplit(30) <> "" AndAlso tSplit(30).StartsWith("WORKFLOW", StringComparison.Ordinal) AndAlso tSplit(31) = tmpWorkflowName Then
                                            tSplit(31) = gUserInput
                                            UpdateIconNode(CType(tmpNode, IconNode), tSplit)
                                        End If
                                    End If
                            End Select
                        End If
                    Next


                    Dim tWorkflow As New clsWorkflow
                    ' Second pass: every entry in gWorkflows is scanned, including the renamed
                    ' one, so references inside its own commands are updated too.
                    For Each tWorkflow In gWorkflows
                        ' Commands are addressed from index 1 through CommandsCounter.
                        For mcc = 1 To tWorkflow.CommandsCounter
                            Dim tData() As String = Split(tWorkflow.Commands(mcc).Data, MASTER_SEP_5, , vbTextCompare)
                            Dim tCommand As String = tWorkflow.Commands(mcc).Command
                            ' A leading "!" is stripped only for matching, e.g. "!ForEach" is
                            ' handled as "ForEach". The stored Command keeps its prefix, because
                            ' only Data is rewritten.
                            If tCommand.Substring(0, 1) = "!" Then
                                tCommand = tCommand.Substring(1, tCommand.Length - 1)
                            End If
                            tStr = "2:" & tCommand & "_" & tData.Length.ToString & "_" & tWorkflow.Name
                            ' Field positions match the diagram pass, plus SetWorkflow with its
                            ' name at field 1, which is handled only in this pass.
                            Select Case tCommand
                                Case "DoWhile"
                                    If tData.Length >= 5 AndAlso tData(4) = tmpWorkflowName Then
                                        tData(4) = gUserInput
                                        UpdateWorkflowName(tWorkflow, mcc, tData)
                                    End If
                                Case "ErrorAction"
                                    If tData.Length >= 2 AndAlso tData(1) = tmpWorkflowName Then
                                        tData(1) = gUserInput
                                        UpdateWorkflowName(tWorkflow, mcc, tData)
                                    End If
                                Case "ForEach"
                                    If tData.Length >= 2 AndAlso tData(1) = tmpWorkflowName Then
                                        tData(1) = gUserInput
                                        UpdateWorkflowName(tWorkflow, mcc, tData)
                                    End If
                                Case "ForNext"
                                    If tData.Length >= 5 AndAlso tData(4) = tmpWorkflowName Then
                                        tData(4) = gUserInput
                                        UpdateWorkflowName(tWorkflow, mcc, tData)
                                    End If
                                Case "ForkWorkflow"
                                    If tData.Length >= 1 AndAlso tData(0) = tmpWorkflowName Then
                                        tData(0) = gUserInput
                                        UpdateWorkflowName(tWorkflow, mcc, tData)
                                    End If
                                Case "IfThenElse"
                                    If tData.Length >= enumIfThenElse.TOTAL Then
                                        If tData(enumIfThenElse.CommandOne) = tmpWorkflowName Then
                                            tData(enumIfThenElse.CommandOne) = gUserInput
                                            UpdateWorkflowName(tWorkflow, mcc, tData)
                                        End If

                                        If tData(enumIfThenElse.CommandElse) = tmpWorkflowName Then
                                            tData(enumIfThenElse.CommandElse) = gUserInput
                                            UpdateWorkflowName(tWorkflow, mcc, tData)
                                        End If
                                    End If
                                Case "SetWorkflow"
                                    If tData.Length >= 2 AndAlso tData(1) = tmpWorkflowName Then
                                        tData(1) = gUserInput
                                        UpdateWorkflowName(tWorkflow, mcc, tData)
                                    End If
                                Case "SelectCase"
                                    If tData.Length >= 32 Then
                                        ' Here a block qualifies when its type field contains
                                        ' "WORKFLOW" anywhere, not only as a prefix as in the
                                        ' diagram pass.
                                        If tData(2) <> "" AndAlso tData(2).Contains("WORKFLOW") AndAlso tData(3) = tmpWorkflowName Then
                                            tData(3) = gUserInput
                                            UpdateWorkflowName(tWorkflow, mcc, tData)
                                        End If

                                        If tData(6) <> "" AndAlso tData(6).Contains("WORKFLOW") AndAlso tData(7) = tmpWorkflowName Then
                                            tData(7) = gUserInput
                                            UpdateWorkflowName(tWorkflow, mcc, tData)
                                        End If

                                        If tData(10) <> "" AndAlso tData(10).Contains("WORKFLOW") AndAlso tData(11) = tmpWorkflowName Then
                                            tData(11) = gUserInput
                                            UpdateWorkflowName(tWorkflow, mcc, tData)
                                        End If

                                        If tData(14) <> "" AndAlso tData(14).Contains("WORKFLOW") AndAlso tData(15) = tmpWorkflowName Then
                                            tData(15) = gUserInput
                                            UpdateWorkflowName(tWorkflow, mcc, tData)
                                        End If

                                        If tData(18) <> "" AndAlso tData(18).Contains("WORKFLOW") AndAlso tData(19) = tmpWorkflowName Then
                                            tData(19) = gUserInput
                                            UpdateWorkflowName(tWorkflow, mcc, tData)
                                        End If

                                        If tData(22) <> "" AndAlso tData(22).Contains("WORKFLOW") AndAlso tData(23) = tmpWorkflowName Then
                                            tData(23) = gUserInput
                                            UpdateWorkflowName(tWorkflow, mcc, tData)
                                        End If

                                        If tData(26) <> "" AndAlso tData(26).Contains("WORKFLOW") AndAlso tData(27) = tmpWorkflowName Then
                                            tData(27) = gUserInput
                                            UpdateWorkflowName(tWorkflow, mcc, tData)
                                        End If

                                        If tData(30) <> "" AndAlso tData(30).Contains("WORKFLOW") AndAlso tData(31) = tmpWorkflowName Then
                                            tData(31) = gUserInput
                                            UpdateWorkflowName(tWorkflow, mcc, tData)
                                        End If
                                    End If
                            End Select
                        Next
                    Next

                End If
                ' Only reached by the single-item branch. The group rename calls Changed itself.
                gDocument.Changed()
            End If

        Catch ex As Exception
            ' The breadcrumb is appended to the message to identify the command being handled when
            ' the error occurred.
            MessageBox.Show(ex.Message & " (" & tStr & ")", "WorkflowRename", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            MainCursorDefault()
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds Data by appending every field followed by MASTER_SEP_5, so the result always ends
    ''' with the separator, e.g. {"A","B"} gives "A", separator, "B", separator. Errors are shown
    ''' with the workflow name and then swallowed, so WorkflowRename goes on with the next command.
    ''' </summary>
    Private Sub UpdateWorkflowName(lWorkflow As clsWorkflow, cIndex As Integer, cData() As String)
        Try
            lWorkflow.Commands(cIndex).Data = ""
            For Each tString In cData
                lWorkflow.Commands(cIndex).Data &= tString & MASTER_SEP_5
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message & " (" & lWorkflow.Name & ")", "UpdateWorkflowName", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Same join as UpdateWorkflowName, but with no handler of its own, so an exception reaches the
    ''' Catch in WorkflowRename along with its tStr breadcrumb.
    ''' </summary>
    Private Sub UpdateIconNode(lNode As IconNode, cData() As String)
        lNode.CommandData = ""
        For Each tString In cData
            lNode.CommandData &= tString & MASTER_SEP_5
        Next
    End Sub

    ''' <summary>
    ''' Checks run in order: exact match with orgName, empty name, illegal characters, reserved
    ''' words, then duplicates. Each failure shows a warning and returns False. When an exception is
    ''' caught, the function ends without Return, so it yields False, the Boolean default.
    ''' </summary>
    Friend Function WorkflowCheckName(ByVal strName As String, ByVal bCheckWorkflows As Boolean, Optional ByVal orgName As String = "") As Boolean
        Try
            ' Exact, case-sensitive equality with a non-empty orgName accepts the name at once and
            ' skips every other check.
            If orgName <> "" And strName = orgName Then Return True

            ' Trim makes a whitespace-only name count as empty. A name with leading or trailing
            ' spaces still passes this check unchanged.
            If strName.Trim = "" Then
                MessageBox.Show("Name can't be empty!", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
            ' Every occurrence of a listed character is collected in order, so "a/b:c/" reports
            ' "/:/".
            Dim tSearch As String = "&/\:*?" & Chr(34) & "<>|"
            Dim tChar As Char
            Dim tStr As String = ""
            For Each tChar In strName
                If tSearch.Contains(tChar) Then tStr &= tChar
            Next

            If tStr <> "" Then
                MessageBox.Show("Workflow name contains illegal characters: " & vbCrLf & vbCrLf & tStr, "Attention", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If

            ' Only the whole name is compared, ignoring case: "groups" is rejected but "Groups1"
            ' passes.
            Dim tString1 As String() = New String() {"CONFIGURATION", "DATABASES", "GROUPS", "SHARED"}
            For Each string1 In tString1
                If strName.ToUpper = string1 Then
                    MessageBox.Show("[" & strName & "] is a reserved word!", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
            Next

            ' The duplicate check ignores case and covers every entry in gWorkflows. Group entries
            ' are kept there too, so a workflow cannot take a group's name.
            If bCheckWorkflows = True Then
                For Each tWorkflow As clsWorkflow In gWorkflows
                    If tWorkflow.Name.ToUpper = strName.ToUpper Then
                        MessageBox.Show("Workflow [" & strName & "] already exists!", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return False
                    End If
                Next
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "WorkflowCheckName", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

#End Region

End Module
