' Checks a collection of workflows and reports two kinds of problem one at a time in a modal
' frmValidate dialog: a command value that CheckScanner does not accept, and a <name> variable
' that is not a system, local or shared user variable. ValidateWorkflows walks each workflow's
' commands and then its triggers, updating frmMessage as it goes. Before each dialog,
' SelectCommand (or SelectCommandTrigger) points frmMain at the workflow and the command's diagram
' node, and OpenGroups expands the list so that item shows. The dialog result decides whether to
' skip the problem, stop with False, or finish with True once bIgnoreValidation is set. State
' shared with the rest of the module includes frmMessage, frmMain, bIgnoreValidation and
' gConfiguration.ValidationIgnoreList.
Imports System.Text.RegularExpressions

Partial Module modManagerCommon

#Region "Validate Workflow"
    ''' <summary>
    ''' Returns False only when the user answers No in a validation dialog, because Exit Function
    ''' leaves the Boolean result at its default. Every other path returns True: a full pass,
    ''' bIgnoreValidation becoming True, or an exception shown in the Catch dialog. bSilent only
    ''' suppresses the per-command text on frmMessage. Dialogs still appear and the progress bar
    ''' still moves.
    ''' </summary>
    Friend Function ValidateWorkflows(ByVal bSilent As Boolean, ByVal vWorkflows As Collection) As Boolean
        Dim sData As String = ""
        Dim sName As String = ""
        Dim lWorkflow As clsWorkflow

        Try
            Dim sCommandData() As String
            Dim sCommand As String
            Dim sValue As String
            Dim iTag As Integer
            ' Local copy of the ignore list. Names the user skips in this run are appended here,
            ' so they stay skipped for the rest of the run even when they are not saved to the
            ' configuration.
            Dim sIgnoreList As String = gConfiguration.ValidationIgnoreList
            ' Reset at the start, so a True left over from an earlier run cannot end this pass
            ' early. The loops return True as soon as they read it as True.
            bIgnoreValidation = False
            ' One-based position of the current workflow, used only to drive the progress bar.
            Dim iPBcnt As Integer = 1

            For Each lWorkflow In vWorkflows
                If Not frmMessage.pbMain.Visible Then
                    ' Maximum is one more than the workflow count, so setting Value to iPBcnt + 1
                    ' stays in range on the last workflow. For example, with 3 workflows Maximum
                    ' is 4, and the last pass sets 4 and then 3. A Value above Maximum would
                    ' throw.
                    frmMessage.pbMain.Maximum = vWorkflows.Count + 1
                    ' Sets the value one step ahead and then back, so the bar ends at iPBcnt for
                    ' this workflow.
                    frmMessage.pbMain.Value = iPBcnt + 1
                    frmMessage.pbMain.Value = iPBcnt
                    frmMessage.pbMain.Visible = True
                Else
                    frmMessage.pbMain.Value = iPBcnt + 1
                    frmMessage.pbMain.Value = iPBcnt
                End If
                iPBcnt += 1
                frmMessage.pbMain.Refresh()

                sName = lWorkflow.Name
                ' Commands are indexed from 1 to CommandsCounter inclusive.
                For i As Integer = 1 To lWorkflow.CommandsCounter
                    sCommand = lWorkflow.Commands(i).Command
                    If Not bSilent Then
                        frmMessage.lbMessage.Text = "Validating [" & sName & "]"
                        frmMessage.lbData.Text = "Command: " & sCommand
                        frmMessage.Refresh()
                    End If
                    ' iTag is what SelectCommand compares with a diagram node's CommandIndex to
                    ' highlight the offending command.
                    iTag = lWorkflow.Commands(i).iTag
                    ' Only commands that carry Data are checked. The variable scan below runs
                    ' only inside this block.
                    If lWorkflow.Commands(i).Data IsNot Nothing Then
                        ' The Data string holds positional fields separated by MASTER_SEP_5. The
                        ' separator is matched case-insensitively because of CompareMethod.Text.
                        ' Each Case below reads fixed field positions for its command type.
                        sCommandData = Split(lWorkflow.Commands(i).Data, MASTER_SEP_5, , CompareMethod.Text)
                        ' Command types not listed here get no field check, but their Data is
                        ' still scanned for variables below.
                        Select Case sCommand
                            ' ErrorAction: when field 0 is "WORKFLOW", field 1 is passed to
                            ' CheckScanner.
                            Case "ErrorAction"
                                If sCommandData.Length >= 2 Then
                                    sValue = sCommandData(1)
                                    If sCommandData(0) = "WORKFLOW" Then
                                        If Not CheckScanner(sValue) AndAlso Not bIgnoreValidation Then
                                            ' No ends the whole validation with False. Cancel, and
                                            ' any other result such as the None returned when
                                            ' ShowValidationMessage fails, falls through and
                                            ' validation goes on to the next check. The same
                                            ' pattern is repeated in every Case.
                                            Select Case ShowValidationMessage(lWorkflow, iTag, sName, sCommand, sValue)
                                                Case Windows.Forms.DialogResult.Cancel
                                                Case Windows.Forms.DialogResult.No
                                                    Exit Function
                                            End Select

                                        End If
                                    End If
                                End If

                            ' ForNext needs at least 5 fields. When field 3 is "WORKFLOW", field 4
                            ' is checked.
                            Case "ForNext"
                                If sCommandData.Length >= 5 Then
                                    sValue = sCommandData(4)
                                    If sCommandData(3) = "WORKFLOW" Then
                                        If Not CheckScanner(sValue) AndAlso Not bIgnoreValidation Then
                                            Select Case ShowValidationMessage(lWorkflow, iTag, sName, sCommand, sValue)
                                                Case Windows.Forms.DialogResult.Cancel
                                                Case Windows.Forms.DialogResult.No
                                                    Exit Function
                                            End Select
                                        End If
                                    End If
                                End If

                            ' ForEach uses the same layout as ErrorAction: field 0 is "WORKFLOW"
                            ' and field 1 is the checked value.
                            Case "ForEach"
                                If sCommandData.Length >= 2 Then
                                    sValue = sCommandData(1)
                                    If sCommandData(0) = "WORKFLOW" Then
                                        If Not CheckScanner(sValue) AndAlso Not bIgnoreValidation Then
                                            Select Case ShowValidationMessage(lWorkflow, iTag, sName, sCommand, sValue)
                                                Case Windows.Forms.DialogResult.Cancel
                                                Case Windows.Forms.DialogResult.No
                                                    Exit Function
                                            End Select
                                        End If
                                    End If
                                End If

                            ' IfThenElse has two independently flagged values, so it needs at
                            ' least 12 fields. Field 3 = "True" checks field 4.
                            Case "IfThenElse"
                                If sCommandData.Length >= 12 Then
                                    sValue = sCommandData(4)
                                    If sCommandData(3) = "True" Then
                                        If Not CheckScanner(sValue) AndAlso Not bIgnoreValidation Then
                                            Select Case ShowValidationMessage(lWorkflow, iTag, sName, sCommand, sValue)
                                                Case Windows.Forms.DialogResult.Cancel
                                                Case Windows.Forms.DialogResult.No
                                                    Exit Function
                                            End Select
                                        End If
                                    End If

                                    ' The second branch: field 10 = "True" checks field 11. Both
                                    ' branches can raise their own dialog for the same command.
                                    sValue = sCommandData(11)
                                    If sCommandData(10) = "True" Then
                                        If Not CheckScanner(sValue) AndAlso Not bIgnoreValidation Then
                                            Select Case ShowValidationMessage(lWorkflow, iTag, sName, sCommand, sValue)
                                                Case Windows.Forms.DialogResult.Cancel
                                                Case Windows.Forms.DialogResult.No
                                                    Exit Function
                                            End Select
                                        End If
                                    End If
                                End If

                            ' ForkWorkflow has no flag field, so field 0 is always checked.
                            Case "ForkWorkflow"
                                If sCommandData.Length >= 1 Then
                                    sValue = sCommandData(0)
                                    If Not CheckScanner(sValue) AndAlso Not bIgnoreValidation Then
                                        Select Case ShowValidationMessage(lWorkflow, iTag, sName, sCommand, sValue)
                                            Case Windows.Forms.DialogResult.Cancel
                                            Case Windows.Forms.DialogResult.No
                                                Exit Function
                                        End Select
                                    End If
                                End If

                            ' DoWhile checks field 4, but only when field 7 is "WORKFLOW".
                            Case "DoWhile"
                                If sCommandData.Length >= 8 Then
                                    sValue = sCommandData(4)
                                    If sCommandData(7) = "WORKFLOW" Then
                                        If Not CheckScanner(sValue) AndAlso Not bIgnoreValidation Then
                                            Select Case ShowValidationMessage(lWorkflow, iTag, sName, sCommand, sValue)
                                                Case Windows.Forms.DialogResult.Cancel
                                                Case Windows.Forms.DialogResult.No
                                                    Exit Function
                                            End Select
                                        End If
                                    End If
                                End If

                            ' SelectCase stores up to eight cases in groups of four fields
                            ' starting at field 1. The first seven blocks check value field 4k+3
                            ' only when field 4k+1 is non-empty and field 4k+2 is at least six
                            ' characters long and does not start with "PLUGIN". For example, the
                            ' third block (k = 2) tests fields 9 and 10 and checks field 11.
                            Case "SelectCase"
                                If sCommandData.Length > 2 Then
                                    sValue = sCommandData(3)
                                    ' The length test has to come first, because Substring(0, 6)
                                    ' throws on a shorter string. And evaluates both sides of the
                                    ' next condition, so that condition relies on this guard.
                                    ' Fields shorter than six characters skip the check entirely.
                                    If sCommandData(2).Length >= 6 Then
                                        If sCommandData(1) <> "" And sCommandData(2).Substring(0, 6) <> "PLUGIN" Then
                                            If Not CheckScanner(sValue) AndAlso Not bIgnoreValidation Then
                                                Select Case ShowValidationMessage(lWorkflow, iTag, sName, sCommand, sValue)
                                                    Case Windows.Forms.DialogResult.Cancel
                                                    Case Windows.Forms.DialogResult.No
                                                        Exit Function
                                                End Select
                                            End If
                                        End If
                                    End If
                                End If
                                ' Second case group: fields 5, 6 and 7.
                                If sCommandData.Length > 6 Then
                                    sValue = sCommandData(7)
                                    If sCommandData(6).Length >= 6 Then
                                        If sCommandData(5) <> "" And sCommandData(6).Substring(0, 6) <> "PLUGIN" Then
                                            If Not CheckScanner(sValue) AndAlso Not bIgnoreValidation Then
                                                Select Case ShowValidationMessage(lWorkflow, iTag, sName, sCommand, sValue)
                                                    Case Windows.Forms.DialogResult.Cancel
                                                    Case Windows.Forms.DialogResult.No
                                                        Exit Function
                                                End Select
                                            End If
                                        End If
                                    End If
                                End If
                                ' Third case group: fields 9, 10 and 11.
                                If sCommandData.Length > 10 Then
                                    sValue = sCommandData(11)
                                    If sCommandData(10).Length >= 6 Then
                                        If sCommandData(9) <> "" And sCommandData(10).Substring(0, 6) <> "PLUGIN" Then
                                            If Not CheckScanner(sValue) AndAlso Not bIgnoreValidation Then
                                                Select Case ShowValidationMessage(lWorkflow, iTag, sName, sCommand, sValue)
                                                    Case Windows.Forms.DialogResult.Cancel
                                                    Case Windows.Forms.DialogResult.No
                                                        Exit Function
                                                End Select
                                            End If
                                        End If
                                    End If
                                End If
                                ' Fourth case group: fields 13, 14 and 15.
                                If sCommandData.Length > 14 Then
                                    sValue = sCommandData(15)
                                    If sCommandData(14).Length >= 6 Then
                                        If sCommandData(13) <> "" And sCommandData(14).Substring(0, 6) <> "PLUGIN" Then
                                            If Not CheckScanner(sValue) AndAlso Not bIgnoreValidation Then
                                                Select Case ShowValidationMessage(lWorkflow, iTag, sName, sCommand, sValue)
                                                    Case Windows.Forms.DialogResult.Cancel
                                                    Case Windows.Forms.DialogResult.No
                                                        Exit Function
                                                End Select
                                            End If
                                        End If
                                    End If
                                End If
                                ' Fifth case group: fields 17, 18 and 19.
                                If sCommandData.Length > 18 Then
                                    sValue = sCommandData(19)
                                    If sCommandData(18).Length >= 6 Then
                                        If sCommandData(17) <> "" And sCommandData(18).Substring(0, 6) <> "PLUGIN" Then
                                            If Not CheckScanner(sValue) AndAlso Not bIgnoreValidation Then
                                                Select Case ShowValidationMessage(lWorkflow, iTag, sName, sCommand, sValue)
                                                    Case Windows.Forms.DialogResult.Cancel
                                                    Case Windows.Forms.DialogResult.No
                                                        Exit Function
                                                End Select
                                            End If
                                        End If
                                    End If
                                End If
                                ' Sixth case group: fields 21, 22 and 23.
                                If sCommandData.Length > 22 Then
                                    sValue = sCommandData(23)
                                    If sCommandData(22).Length >= 6 Then
                                        If sCommandData(21) <> "" And sCommandData(22).Substring(0, 6) <> "PLUGIN" Then
                                            If Not CheckScanner(sValue) AndAlso Not bIgnoreValidation Then
                                                Select Case ShowValidationMessage(lWorkflow, iTag, sName, sCommand, sValue)
                                                    Case Windows.Forms.DialogResult.Cancel
                                                    Case Windows.Forms.DialogResult.No
                                                        Exit Function
                                                End Select
                                            End If
                                        End If
                                    End If
                                End If
                                ' Seventh case group: fields 25, 26 and 27.
                                If sCommandData.Length > 26 Then
                                    sValue = sCommandData(27)
                                    If sCommandData(26).Length >= 6 Then
                                        If sCommandData(25) <> "" And sCommandData(26).Substring(0, 6) <> "PLUGIN" Then
                                            If Not CheckScanner(sValue) AndAlso Not bIgnoreValidation Then
                                                Select Case ShowValidationMessage(lWorkflow, iTag, sName, sCommand, sValue)
                                                    Case Windows.Forms.DialogResult.Cancel
                                                    Case Windows.Forms.DialogResult.No
                                                        Exit Function
                                                End Select
                                            End If
                                        End If
                                    End If
                                End If
                                ' The last group uses a different rule. Field 29 is not tested.
                                ' Field 30 must not start with "PLUGIN" and must not equal
                                ' "DISABLED" before field 31 is checked.
                                If sCommandData.Length > 30 Then
                                    sValue = sCommandData(31)
                                    If sCommandData(30).Length >= 6 Then
                                        If sCommandData(30).Substring(0, 6) <> "PLUGIN" And sCommandData(30) <> "DISABLED" Then
                                            If Not CheckScanner(sValue) AndAlso Not bIgnoreValidation Then
                                                Select Case ShowValidationMessage(lWorkflow, iTag, sName, sCommand, sValue)
                                                    Case Windows.Forms.DialogResult.Cancel
                                                    Case Windows.Forms.DialogResult.No
                                                        Exit Function
                                                End Select
                                            End If
                                        End If
                                    End If
                                End If

                            ' SetWorkflow checks field 1 only when field 0 is "OTHER".
                            Case "SetWorkflow"
                                If sCommandData.Length >= 2 Then
                                    sValue = sCommandData(1)
                                    If sCommandData(0) = "OTHER" Then
                                        If Not CheckScanner(sValue) AndAlso Not bIgnoreValidation Then
                                            Select Case ShowValidationMessage(lWorkflow, iTag, sName, sCommand, sValue)
                                                Case Windows.Forms.DialogResult.Cancel
                                                Case Windows.Forms.DialogResult.No
                                                    Exit Function
                                            End Select
                                        End If
                                    End If
                                End If

                        End Select

                        ' search command data (local and shared variables) and validate inline variable exists
                        frmMessage.lbData.Text = "...validating variables..."
                        frmMessage.Refresh()
                        ' The variable scan works on the raw Data, not the split fields, so a
                        ' <name> in any field is found.
                        sData = lWorkflow.Commands(i).Data
                        ' The pattern matches any <...> run with no angle bracket inside it. For
                        ' example, "<a<b>" yields only "<b>".
                        For Each m As Match In Regex.Matches(sData, "<[^<>]+>")
                            ' The text between the brackets is tested against a character class.
                            ' Its commas are literal members of that class, so the allowed
                            ' characters are digits, letters, comma, hyphen, underscore and colon.
                            ' A token with any other character, such as "<my var>" with its space,
                            ' is not treated as a variable and is skipped.
                            If Not Regex.IsMatch(m.Value.Substring(1, m.Length - 2), "[^0-9,a-z,A-Z,\-,_,:]") Then
                                ' Entries in the ignore list are delimited by asterisks. Given
                                ' "*<a>*", the name <a> is found as "*<a>*".
                                If sIgnoreList.Contains("*" & m.Value & "*") = False Then
                                    ' isSystemVariable receives the name with its brackets. The
                                    ' two user-variable tests below receive it without them.
                                    If Not isSystemVariable(m.Value) Then
                                        ' Variable must either be a local user variable or shared user variable
                                        ' These two tests finds if the variable has been stored somewhere in the workflow
                                        If Not LocalUserVarTest(m.Value.Substring(1, m.Value.Length - 2)) And Not SharedUserVarTest(m.Value.Substring(1, m.Value.Length - 2)) Then
                                            ' Points the main window at the workflow and command
                                            ' before the dialog opens, so the user can see what is
                                            ' being reported.
                                            SelectCommand(lWorkflow, iTag)
                                            Using frmVal As New frmValidate
                                                frmVal.lblWorkflow.Text = sName
                                                frmVal.lblOption1.Visible = True
                                                frmVal.lblOption2.Visible = False
                                                frmVal.lblOption3.Visible = False
                                                frmVal.lblCommand.Text = sCommand
                                                frmVal.lblProblem.Text = "Undefined Variable: " & m.Value
                                                ' frmMessage is hidden while the modal dialog is
                                                ' open and shown again after it closes.
                                                frmMessage.Hide()
                                                Select Case frmVal.ShowDialog
                                                    Case Windows.Forms.DialogResult.Cancel
                                                        ' Appending "<b>*" to "*<a>*" gives "*<a>*<b>*", so
                                                        ' the Contains test above then skips <b> for the
                                                        ' rest of this run.
                                                        sIgnoreList &= m.Value & "*"
                                                        ' Only when the user ticks the global option is the
                                                        ' extended list written back to the configuration,
                                                        ' followed by LoadValidationExceptions.
                                                        If frmVal.chkGlobalIgnore.Checked Then
                                                            gConfiguration.ValidationIgnoreList = sIgnoreList
                                                            LoadValidationExceptions()
                                                        End If
                                                        ' bIgnoreValidation is read right after the dialog
                                                        ' closes. If it is True, validation ends at once
                                                        ' with True.
                                                        If bIgnoreValidation = True Then
                                                            Return True
                                                        Else
                                                            If Not bSilent Then
                                                                frmMessage.lbMessage.Text = "Validating, workflow: " & sName
                                                                frmMessage.lbData.Text = "Command: " & sCommand
                                                                frmMessage.Show()
                                                                frmMessage.Refresh()
                                                            End If
                                                        End If
                                                    ' No stops validation and returns False. The Finally
                                                    ' block still hides the progress bar and the message
                                                    ' form.
                                                    Case Windows.Forms.DialogResult.No
                                                        Exit Function
                                                End Select
                                                ' Runs after any dialog result that did not exit,
                                                ' including in silent mode.
                                                frmMessage.Show()
                                            End Using
                                        End If
                                    End If
                                End If
                            End If
                        Next

                    End If
                    ' Checked after every command so that validation stops between commands once
                    ' the flag is set.
                    If bIgnoreValidation = True Then Return True
                Next

                ' search triggers (local and shared variables) and validate inline variable exists;  assign to object 't'
                frmMessage.lbData.Text = "...validating triggers..."
                frmMessage.Refresh()
                ' The trigger scan applies the same variable rules as the command scan, with the
                ' same ignore list, dialog outcomes and return values.
                If lWorkflow.Triggers IsNot Nothing Then
                    For Each t As TriggerType In lWorkflow.Triggers
                        ' In Visual Basic a string that is Nothing compares equal to "", so
                        ' triggers with a missing Trigger or Data are skipped here as well as
                        ' empty ones.
                        If t.Trigger <> "" And t.Data <> "" Then
                            sData = t.Data
                            For Each m As Match In Regex.Matches(sData, "<[^<>]+>")
                                If Not Regex.IsMatch(m.Value.Substring(1, m.Value.Length - 2), "[^0-9,a-z,A-Z,\-,_,:]") Then
                                    If sIgnoreList.Contains("*" & m.Value & "*") = False Then
                                        If Not isSystemVariable(m.Value) Then
                                            If Not LocalUserVarTest(m.Value.Substring(1, m.Value.Length - 2)) And Not SharedUserVarTest(m.Value.Substring(1, m.Value.Length - 2)) Then
                                                ' SelectCommandTrigger locates the trigger instead
                                                ' of a command node.
                                                SelectCommandTrigger(lWorkflow, t)
                                                Using frmVal As New frmValidate
                                                    frmVal.lblWorkflow.Text = lWorkflow.Name
                                                    frmVal.lblOption1.Visible = False
                                                    frmVal.lblOption2.Visible = False
                                                    ' Only option label 3 is shown for trigger problems.
                                                    ' Command problems show option label 1.
                                                    frmVal.lblOption3.Visible = True
                                                    frmVal.lblCommand.Text = t.Label
                                                    frmVal.lblProblem.Text = "Undefined Variable: " & m.Value
                                                    frmMessage.Hide()
                                                    Select Case frmVal.ShowDialog
                                                        Case Windows.Forms.DialogResult.Cancel
                                                            ' Shares the same ignore list as the command scan,
                                                            ' so a name skipped here is also skipped in later
                                                            ' workflows.
                                                            sIgnoreList &= m.Value & "*"
                                                            If frmVal.chkGlobalIgnore.Checked Then
                                                                gConfiguration.ValidationIgnoreList = sIgnoreList
                                                                LoadValidationExceptions()
                                                            End If
                                                            If bIgnoreValidation = True Then
                                                                Return True
                                                            Else
                                                                If Not bSilent Then
                                                                    frmMessage.lbMessage.Text = "Validating, workflow: " & sName
                                                                    frmMessage.lbData.Text = "Trigger: " & t.Label
                                                                    frmMessage.Show()
                                                                    frmMessage.Refresh()
                                                                End If
                                                            End If
                                                        ' No ends validation with False, the same as in the
                                                        ' command scan.
                                                        Case Windows.Forms.DialogResult.No
                                                            Exit Function
                                                    End Select
                                                    frmMessage.Show()
                                                End Using
                                            End If
                                        End If
                                    End If
                                End If
                            Next
                        End If
                    Next
                End If

                ' Clears the detail line between workflows.
                frmMessage.lbData.Text = ""
                frmMessage.lbData.Refresh()
                ' Stops after the triggers if the flag was set during this workflow.
                If bIgnoreValidation = True Then Return True
            Next

            ' Reached only when every workflow was checked without No and without the ignore flag
            ' being set.
            Return True
        Catch ex As Exception
            ' Any exception during the scan is reported to the user rather than rethrown. sName
            ' tells them which workflow was being checked.
            frmMessage.Hide()
            Using frmVal As New frmValidate
                frmVal.lblWorkflow.Text = sName
                frmVal.lblOption1.Visible = True
                frmVal.lblOption2.Visible = False
                frmVal.lblOption3.Visible = False
                frmVal.lblCommand.Text = "[Validation Error]"
                frmVal.lblProblem.Text = ex.Message
                ' Fix is disabled because there is no command to go to for an internal error.
                frmVal.cmdFix.Enabled = False
                frmVal.ShowDialog()
            End Using
            ' An error still counts as a pass, so the caller continues as if validation succeeded.
            Return True
        Finally
            ' Runs on every exit, including Exit Function and the early Return True paths, so the
            ' progress bar and message form never stay visible.
            frmMessage.lbData.Text = ""
            frmMessage.pbMain.Visible = False
            MessageHide(True)
        End Try

    End Function
    ''' <summary>
    ''' Highlights the command, shows the CheckScanner failure in frmValidate and returns the button
    ''' the user chose. If anything throws, the Catch swallows it and the function returns its
    ''' default, DialogResult.None. ValidateWorkflows treats that result like Cancel and carries on.
    ''' </summary>
    Private Function ShowValidationMessage(ByRef lWorkflow As clsWorkflow, ByVal itag As Integer, ByVal strName As String, ByVal strCommand As String, ByVal strData As String) As Windows.Forms.DialogResult
        Try
            ' Selection happens before the dialog so the affected diagram node is visible behind
            ' it.
            SelectCommand(lWorkflow, itag)
            Using frmVal As New frmValidate
                frmVal.lblWorkflow.Text = strName
                frmVal.lblOption1.Visible = True
                frmVal.lblOption2.Visible = False
                frmVal.lblOption3.Visible = False
                frmVal.lblCommand.Text = strCommand
                ' The same problem text is used for every command type that calls this function.
                frmVal.lblProblem.Text = "Invalid ForkWorkflow: " & strData
                frmMessage.Hide()
                ' The Return value is kept while the Using disposes the form and the Finally block
                ' runs.
                Return frmVal.ShowDialog
            End Using
        Catch ex As Exception
        Finally
            ' frmMessage is shown again whatever the outcome, including when ValidateWorkflows was
            ' called with bSilent True.
            frmMessage.Show()
        End Try
    End Function

    ''' <summary>
    ''' Switches frmMain to the workflow script page, then selects the workflow's list item and the
    ''' diagram node for the command. Items are found by comparing their Tag text with
    ''' lWorkflow.Index, and nodes by CommandIndex = iTag. Every failure is swallowed, so a missing
    ''' item or node only leaves the selection unchanged and never stops validation.
    ''' </summary>
    Private Sub SelectCommand(ByRef lWorkflow As clsWorkflow, ByVal iTag As Integer)
        Try
            frmMain.navMain.SelectedPage = frmMain.navWorkflowScript
            ' Clears the selection first, so only the item added below is selected.
            frmMain.myView.SelectedItems.Clear()
            Dim bFound As Boolean = False
            ' Searches the top-level items and one level of their children. Deeper items are not
            ' searched.
            For Each b As ComponentOwl.BetterListView.BetterListViewItem In frmMain.myView.Items
                ' Tag is compared as text with the workflow index.
                If b.Tag.ToString = lWorkflow.Index Then
                    frmMain.myView.SelectedItems.Add(b)
                    OpenGroups(b)
                    ' SetWorkflow loads the matched workflow, presumably into diaWorkflow, before
                    ' the node search below.
                    SetWorkflow(lWorkflow.Index)
                    Exit For
                Else
                    ' For a child match the parent b is passed to OpenGroups. That expands b
                    ' itself, which makes the child visible.
                    For Each a As ComponentOwl.BetterListView.BetterListViewItem In b.ChildItems
                        If a.Tag.ToString = lWorkflow.Index Then
                            frmMain.myView.SelectedItems.Add(a)
                            OpenGroups(b)
                            SetWorkflow(lWorkflow.Index)
                            bFound = True
                            Exit For
                        End If
                    Next
                    ' Exit For in the inner loop only leaves that loop. bFound carries the match
                    ' out so the outer loop stops as well.
                    If bFound Then Exit For
                End If
            Next

            ' Declared as Object so that CommandIndex and Selected are reached by late binding
            ' after the TypeOf test.
            Dim i As Object

            ' Only IconNode instances carry a CommandIndex. Other diagram nodes are passed over.
            For Each i In frmMain.diaWorkflow.Nodes
                If TypeOf i Is IconNode Then
                    ' Selects the first node whose CommandIndex equals the command's iTag and
                    ' scrolls the diagram to it.
                    If i.CommandIndex = iTag Then
                        i.Selected = True
                        frmMain.dvWorkflow.BringIntoView(i)
                        Exit For
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Expands everything around an item so that it can be seen: its group, its parent and the
    ''' parent's group, then the item itself. Each step has its own Try, so a failure in one does
    ''' not skip the rest. EnsureVisible is outside any Try, so an exception there reaches the
    ''' caller's handler.
    ''' </summary>
    Private Sub OpenGroups(ByRef myItem As ComponentOwl.BetterListView.BetterListViewItem)
        ' An item outside any group has Group set to Nothing, so that case is skipped.
        Try
            If myItem.Group IsNot Nothing Then
                myItem.Group.IsExpanded = True
            End If
        Catch ex As Exception
        End Try

        ' Only the direct parent and its group are expanded. Ancestors further up are left as they
        ' are.
        Try
            If myItem.ParentItem IsNot Nothing Then
                myItem.ParentItem.IsExpanded = True
                If myItem.ParentItem.Group IsNot Nothing Then
                    myItem.ParentItem.Group.IsExpanded = True
                End If
            End If
        Catch ex As Exception
        End Try

        ' Expanding the item itself shows its child items, which SelectCommand relies on when it
        ' passes in the parent of a matched child.
        Try
            myItem.IsExpanded = True
        Catch ex As Exception
        End Try

        ' Scrolls the list so the item is on screen after the expansions above.
        myItem.EnsureVisible()
    End Sub
#End Region

End Module
