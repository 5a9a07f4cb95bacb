' Validates and stores the user-defined variables, and switches the workflow being edited. Rows
' from the local or shared variable grid are checked by CheckUserVar, then copied into clsVariable
' objects kept in gVariables or gVariablesShared, keyed by name. The add-variable handlers write a
' dialog's result into the backing table and then rerun that save routine. SetWorkflow saves the
' current diagram, looks up and loads the requested workflow, and builds its log file path. The
' path comes from the remote server's log directory or from the configured one. Finally it puts
' the document's changed flag back to its earlier state.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Diagnostics.Eventing
Imports System.Dynamic
Imports System.IO
Imports System.Management
Imports System.Reflection
Imports System.ServiceModel
Imports System.Text.RegularExpressions
Imports GdPicture
Imports Integration.ToolActions
Imports Krypton.Ribbon
Imports Krypton.Workspace
Imports MindFusion.Diagramming
Imports MindFusion.Diagramming.Export
Imports MindFusion.Diagramming.Layout
Imports MindFusion.Diagramming.WinForms
Imports MindFusion.Diagramming.WinForms.Layout
Imports TalleTro.My
Imports wcfRemoteControl

Partial Module modManagerCommon


    ''' <summary>
    ''' Walks the grid for the chosen option and skips rows whose name cell is DBNull or empty. It
    ''' returns True only after every row is stored and the collection is sorted. It returns False
    ''' at the first invalid name, leaving that cell in edit mode. After an exception it shows the
    ''' message and falls through to the Boolean default, False.
    ''' </summary>
    Friend Function CheckSaveUserDefinedVariables(ByVal sharedOption As UserDefType) As Boolean
        Dim bSuccess As Boolean
        Dim row As DataGridViewRow
        Dim uvar As clsVariable
        Dim newVar As Boolean = False

        MainCursorBusy()
        Try
            Select Case sharedOption
                Case UserDefType.optLocal
                    For Each row In frmMain.gridVariables.Rows()
                        If Not IsDBNull(row.Cells(0).Value) Then
                            If If(CType(row.Cells(0).Value, String), "") <> "" Then
                                ' Passing True with extraCheck 0 runs only the name checks
                                ' (reserved name, characters, database handle). No duplicate test
                                ' runs, so names already in the collection pass and are updated in
                                ' place.
                                If CheckUserVar(If(CType(row.Cells(0).Value, String), ""), True, False, 0) Then
                                    ' An existing local variable is updated in place. Otherwise a
                                    ' fresh clsVariable is filled and added to the collection
                                    ' after its fields are copied.
                                    If IsLocalUserVar(If(CType(row.Cells(0).Value, String), "")) Then
                                        uvar = CType(gVariables(If(CType(row.Cells(0).Value, String), "")), clsVariable)
                                        newVar = False
                                    Else
                                        uvar = New clsVariable
                                        newVar = True
                                    End If

                                    ' Each field that differs from the row stamps varLastUpdate
                                    ' with Now. A row with no changes keeps its old timestamp, and
                                    ' that value is written back to column 6 below.
                                    If uvar.varName <> If(CType(row.Cells(0).Value, String), "") Then
                                        uvar.varLastUpdate = Now
                                    End If
                                    If uvar.varValue <> row.Cells(1).Value.ToString().ToString Then
                                        uvar.varLastUpdate = Now
                                    End If
                                    If uvar.varGroup <> CType(row.Cells(2), DataGridViewComboBoxCell).Value & "" Then
                                        uvar.varLastUpdate = Now
                                    End If
                                    If uvar.varHidden <> CBool(row.Cells(3).Value) Then
                                        uvar.varLastUpdate = Now
                                    End If
                                    If uvar.varReadOnly <> CBool(row.Cells(4).Value) Then
                                        uvar.varLastUpdate = Now
                                    End If
                                    If uvar.varDescription <> row.Cells(5).Value.ToString() Then
                                        uvar.varLastUpdate = Now
                                    End If

                                    ' Copying happens after all the comparisons, so the timestamp
                                    ' reflects the old values versus the row, not the row versus
                                    ' itself.
                                    uvar.varName = If(CType(row.Cells(0).Value, String), "")
                                    uvar.varValue = row.Cells(1).Value.ToString
                                    uvar.varGroup = CType(row.Cells(2), DataGridViewComboBoxCell).Value & ""
                                    uvar.varHidden = row.Cells(3).Value
                                    uvar.varReadOnly = row.Cells(4).Value
                                    uvar.varDescription = row.Cells(5).Value.ToString
                                    row.Cells(6).Value = uvar.varLastUpdate

                                    ' New variables are keyed by their name and then checked
                                    ' against the validation exception list.
                                    If newVar Then
                                        gVariables.Add(uvar, uvar.varName)
                                        CheckVar2Validationlist(uvar.varName)
                                    End If
                                Else
                                    'invalid variable
                                    gStartup = False
                                    ' Shows the variables page, makes the offending name cell
                                    ' current and opens it for editing so the user can correct it.
                                    ' gStartup is False during this and ends True whatever its
                                    ' earlier value was.
                                    frmMain.navMain.SelectedPage = frmMain.navDaemonVariables
                                    frmMain.gridVariables.ClearSelection()
                                    frmMain.gridVariables.CurrentCell = row.Cells(0)
                                    frmMain.gridVariables.BeginEdit(False)
                                    gStartup = True

                                    Return False
                                End If
                            End If
                        End If
                    Next
                    ' Sorting happens once after the loop, so the collection order follows
                    ' variable names.
                    SortCollection(gVariables, "varName", True, "varName")
                ' Mirrors the local branch, but stamps varLastUpdate with a string formatted as
                ' dd-MMM-yyyy HH:mm:ss instead of a Date value.
                Case UserDefType.optShared
                    For Each row In frmMain.gridSharedVariables.Rows()
                        If Not IsDBNull(row.Cells(0).Value) Then
                            If If(CType(row.Cells(0).Value, String), "") <> "" Then
                                If CheckUserVar(If(CType(row.Cells(0).Value, String), ""), True, False, 0) Then
                                    If IsSharedUserVar(If(CType(row.Cells(0).Value, String), "")) Then
                                        uvar = CType(gVariablesShared(If(CType(row.Cells(0).Value, String), "")), clsVariable)
                                        newVar = False
                                    Else
                                        uvar = New clsVariable
                                        newVar = True
                                    End If

                                    If uvar.varName <> If(CType(row.Cells(0).Value, String), "") Then
                                        uvar.varLastUpdate = Format(Now, "dd-MMM-yyyy HH:mm:ss")
                                    End If
                                    If uvar.varValue <> row.Cells(1).Value.ToString Then
                                        uvar.varLastUpdate = Format(Now, "dd-MMM-yyyy HH:mm:ss")
                                    End If
                                    If uvar.varGroup <> CType(row.Cells(2), DataGridViewComboBoxCell).Value & "" Then
                                        uvar.varLastUpdate = Format(Now, "dd-MMM-yyyy HH:mm:ss")
                                    End If
                                    If uvar.varHidden <> CBool(row.Cells(3).Value) Then
                                        uvar.varLastUpdate = Format(Now, "dd-MMM-yyyy HH:mm:ss")
                                    End If
                                    If uvar.varReadOnly <> CBool(row.Cells(4).Value) Then
                                        uvar.varLastUpdate = Format(Now, "dd-MMM-yyyy HH:mm:ss")
                                    End If
                                    If uvar.varDescription <> row.Cells(5).Value.ToString Then
                                        uvar.varLastUpdate = Format(Now, "dd-MMM-yyyy HH:mm:ss")
                                    End If

                                    uvar.varName = If(CType(row.Cells(0).Value, String), "")
                                    uvar.varValue = row.Cells(1).Value.ToString
                                    uvar.varGroup = CType(row.Cells(2), DataGridViewComboBoxCell).Value & ""
                                    uvar.varHidden = row.Cells(3).Value
                                    uvar.varReadOnly = row.Cells(4).Value
                                    uvar.varDescription = row.Cells(5).Value.ToString
                                    row.Cells(6).Value = uvar.varLastUpdate

                                    If newVar Then
                                        gVariablesShared.Add(uvar, uvar.varName)
                                        CheckVar2Validationlist(uvar.varName)
                                    End If
                                Else
                                    'invalid variable
                                    frmMain.navMain.SelectedPage = frmMain.navMainSharedVariables
                                    ' Unlike the local branch, the shared error path leaves
                                    ' gStartup untouched while it selects the cell.
                                    frmMain.gridSharedVariables.ClearSelection()
                                    frmMain.gridSharedVariables.CurrentCell = row.Cells(0)
                                    frmMain.gridSharedVariables.BeginEdit(False)

                                    Return False
                                End If
                            End If
                        End If
                    Next
                    SortCollection(gVariablesShared, "varName", True, "varName")
            End Select

            bSuccess = True
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "CheckSaveUserdefinedVariables", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Runs on every exit, including the early Return False, so the busy cursor is always
            ' cleared.
            MainCursorDefault()
        End Try
    End Function

    ''' <summary>
    ''' The ignore list is one string in which each entry appears as *&lt;name&gt;*. If the user
    ''' agrees, the regex keeps the text on both sides and a single star. For example,
    ''' *&lt;a&gt;**&lt;b&gt;* with name a becomes **&lt;b&gt;*. LoadValidationExceptions then
    ''' reloads the list.
    ''' </summary>
    Private Sub CheckVar2Validationlist(strVarname As String)
        Try
            If gConfiguration.ValidationIgnoreList.Contains("*<" + strVarname + ">*") Then
                If MessageBox.Show("Variable <" + strVarname + "> is in the ""Validation Exception List""!" + vbCrLf + vbCrLf + "Do you want to remove it from the Exception List?", "Validation Exception List", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    gConfiguration.ValidationIgnoreList = Regex.Replace(gConfiguration.ValidationIgnoreList, "(.*)\*\<" + strVarname + "\>\*(.*)", "$1*$2")
                    LoadValidationExceptions()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "CheckVar2Validationlist", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order: reserved name, illegal characters, database handle name, then
    ''' the optional duplicate tests. An empty name returns True immediately. bSilent hides only the
    ''' reserved-name and duplicate messages. After an exception the message is shown and the result
    ''' is False.
    ''' </summary>
    Friend Function CheckUserVar(ByVal varName As String, ByVal bOnlyCheckName As Boolean, ByVal bSilent As Boolean, Optional ByVal extraCheck As Integer = 0) As Boolean
        '0 check local & shared variables
        '1 check only local vars
        '2 check only shared vars
        Try
            If varName = "" Then Return True

            ' The name is wrapped in angle brackets before the reserved-name lookup, so callers
            ' pass it bare.
            If isSystemVariable("<" + varName + ">") Then
                If Not bSilent Then MessageBox.Show("Variable <" + varName + "> is a reserved internal variable!", "Invalid Variable", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If

            ' The accepted characters are digits, letters, "-", "_" and ":".
            If Regex.IsMatch(varName, "[^0-9a-zA-Z\-_:]") Then
                ' Any character outside digits, ASCII letters, hyphen, underscore and colon
                ' rejects the name. So "my var" fails on the space, while "Pool_1:x" passes.
                MessageBox.Show("Variable contains illegal characters!" + vbCrLf + vbCrLf + "Allowed are: 0-9 a-Z -_:", "Invalid Variable", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If

            ' DatabaseHandleTest returns False when the name matches a database preset name,
            ' ignoring case, so that clash blocks the variable.
            If Not DatabaseHandleTest(varName) Then
                MessageBox.Show("Variable already exists as Database handle name!", "Invalid Variable", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If

            ' Name-only mode skips the duplicate tests only when extraCheck is 0. With 1 or 2 the
            ' chosen collection is still tested. Any extraCheck outside 0 to 2 matches no case and
            ' returns True.
            If bOnlyCheckName And extraCheck = 0 Then
                Return True
            End If

            Select Case extraCheck
                Case 0
                    ' Mode 0 rejects a name that is already in either collection, which makes
                    ' local and shared names mutually exclusive for callers that use it.
                    If LocalUserVarTest(varName) Then
                        If Not bSilent Then MessageBox.Show("Variable <" + varName + "> already exists!", "Invalid Variable", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return False
                    End If

                    If SharedUserVarTest(varName) Then
                        If Not bSilent Then MessageBox.Show("Variable <" + varName + "> already exists!", "Invalid Variable", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return False
                    End If
                Case 1
                    If LocalUserVarTest(varName) Then
                        If Not bSilent Then MessageBox.Show("Variable <" + varName + "> already exists!", "Invalid Variable", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return False
                    End If
                Case 2
                    If SharedUserVarTest(varName) Then
                        If Not bSilent Then MessageBox.Show("Variable <" + varName + "> already exists!", "Invalid Variable", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return False
                    End If
            End Select

            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "CheckUservar", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Opens the add dialog and, on OK, appends a row to dtVariables stamped with Now. It then
    ''' reruns the local save over the whole grid, whose Boolean result is ignored here.
    ''' </summary>
    Public Sub AddVariable_Click(sender As Object, e As EventArgs)
        Dim newRow As DataRow

        Try
            Using va As New frmAddVariable
                va.lblHeader.Text = "Add Variable"

                If va.ShowDialog = DialogResult.OK Then
                    newRow = frmMain.dtVariables.NewRow()

                    newRow("varName") = va.newVar.varName
                    newRow("varValue") = va.newVar.varValue
                    newRow("varGroup") = va.newVar.varGroup
                    newRow("varReadOnly") = va.newVar.varReadOnly
                    newRow("varDescription") = va.newVar.varDescription
                    newRow("varLastUpdate") = Now

                    ' Mono's grid, holding only its new row, enters that row when the first row
                    ' arrives (its position moves before the row is added) and starts a blank row
                    ' of its own in place of the added one. Without its new row it takes the row.
                    Dim bAddRows As Boolean = frmMain.gridVariables.AllowUserToAddRows
                    frmMain.gridVariables.AllowUserToAddRows = False
                    frmMain.dtVariables.Rows.Add(newRow)
                    ' Restores the add-rows setting the grid had before, so the user's ability to
                    ' add rows is unchanged afterwards.
                    frmMain.gridVariables.AllowUserToAddRows = bAddRows
                    CheckSaveUserDefinedVariables(UserDefType.optLocal)
                End If
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow for shared variables, adding directly to dtSharedVariables without the add-rows
    ''' toggle used in the local handler.
    ''' </summary>
    Public Sub AddVariableShared_Click(sender As Object, e As EventArgs)
        Dim newRow As DataRow

        Try
            Using va As New frmAddVariable
                va.lblHeader.Text = "Add Shared Variable"

                If va.ShowDialog = DialogResult.OK Then
                    newRow = frmMain.dtSharedVariables.NewRow()

                    newRow("varName") = va.newVar.varName
                    newRow("varValue") = va.newVar.varValue
                    newRow("varGroup") = va.newVar.varGroup
                    newRow("varReadOnly") = va.newVar.varReadOnly
                    newRow("varDescription") = va.newVar.varDescription
                    newRow("varLastUpdate") = Now

                    frmMain.dtSharedVariables.Rows.Add(newRow)
                    CheckSaveUserDefinedVariables(UserDefType.optShared)
                End If
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Existence is detected by reading varValue under the given key; a failed lookup throws and
    ''' yields False. The names "0" and "1" always count as existing, so duplicate checks reject
    ''' them.
    ''' </summary>
    Private Function LocalUserVarTest(ByVal strVarname As String) As Boolean
        Dim strtmp As String

        Try
            If strVarname = "0" Or strVarname = "1" Then Return True
            strtmp = CType(gVariables(strVarname).varValue, String)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same test against gVariablesShared, with the same fixed answers for "0" and "1".
    ''' </summary>
    Private Function SharedUserVarTest(ByVal strVarname As String) As Boolean
        Dim strtmp As String

        Try
            If strVarname = "0" Or strVarname = "1" Then Return True
            strtmp = CType(gVariablesShared(strVarname).varValue, String)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' True means no preset has this name, compared in upper case. An exception returns False,
    ''' which CheckUserVar treats as a clash.
    ''' </summary>
    Private Function DatabaseHandleTest(ByVal strVarname As String) As Boolean

        Try
            For Each d As clsDBpreset In gDatabasePresets
                If d.dbName.ToUpper = strVarname.ToUpper Then Return False
            Next
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

#Region "Workflow Functions"
    ''' <summary>
    ''' Does nothing when more than one item is selected in myView. repaint is nullable so the error
    ''' handler can tell whether the changed flag was captured before the failure.
    ''' </summary>
    Friend Sub SetWorkflow(ByVal iIndex As String)
        Dim w As clsWorkflow
        Dim strTmp As String
        Dim repaint As Boolean? = Nothing

        ' Any exception in this method shows a message after the button state and changed flag are restored.
        Try
            'save before selecting new workflow
            If frmMain.myView.SelectedItems.Count > 1 Then Exit Sub
            ' The flag is captured before SaveDiagram and LoadDiagram, so the steps below can
            ' restore the state it had before the switch.
            repaint = gDocument.isChanged
            SaveDiagram()
            frmMain.tsSelectLog.Text = " "
            frmMain.navPoolMembers.Visible = False

            ' An unknown key gives Nothing, which clears gSelectedWorkflow and skips loading. The
            ' button state and changed flag are still reset below.
            w = SelectWorkflow(iIndex)
            gSelectedWorkflow = w
            If gSelectedWorkflow IsNot Nothing Then
                LoadDiagram(gSelectedWorkflow, False)

                ' When connected to a server other than localhost, the log root comes from the
                ' server's logdirectory task. The path is root\pool\year\month\day\WFid_name.log:
                ' month 3 and day 5 become 03 and 05, and ID 7 becomes WF007.
                If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                    If RemoteAlive() Then
                        strTmp = frmMain.server.Task(frmMain.serverSessionID, "logdirectory", Nothing)
                        If strTmp <> "" Then
                            If gActivePool IsNot Nothing Then
                                gLogfile = strTmp + "\" + gActivePool.varName + "\" + Date.Now.Year.ToString() + "\" + Date.Now.Month.ToString.PadLeft(2, "0"c) + "\" +
                                     Date.Now.Day.ToString.PadLeft(2, "0"c) + "\WF" + gSelectedWorkflow.ID.ToString.PadLeft(3, "0"c) + "_" + gSelectedWorkflow.Name + ".log"
                            Else
                                ' Without an active pool the folder is Daemon plus the instance
                                ' padded to two digits, so instance 1 gives Daemon01.
                                gLogfile = strTmp + "\Daemon" + dInstance.PadLeft(2, "0"c) + "\" + Date.Now.Year.ToString() + "\" + Date.Now.Month.ToString.PadLeft(2, "0"c) + "\" +
                                    Date.Now.Day.ToString.PadLeft(2, "0"c) + "\WF" + gSelectedWorkflow.ID.ToString.PadLeft(3, "0"c) + "_" + gSelectedWorkflow.Name + ".log"
                            End If

                            ' The log view is reinitialised only when the Monitor page is showing
                            ' or the default monitor view is Workflow Log.
                            If frmMain.navMain.SelectedPage.Text = "Monitor" Or gConfiguration.DefaultMonitorView = "Workflow Log" Then
                                LogInit()
                            End If
                        End If
                    Else
                        ' An unreachable server ends the remote session, and gLogfile keeps its
                        ' previous value.
                        RemoteDie()
                    End If
                Else
                    ' An empty LogDirectory leaves gLogfile unchanged and skips LogInit.
                    If gConfiguration.LogDirectory <> "" Then
                        If gActivePool IsNot Nothing Then
                            gLogfile = gConfiguration.LogDirectory + "\" + gActivePool.varName + "\" + Date.Now.Year.ToString() + "\" + Date.Now.Month.ToString.PadLeft(2, "0"c) + "\" +
                                        Date.Now.Day.ToString.PadLeft(2, "0"c) + "\WF" + gSelectedWorkflow.ID.ToString.PadLeft(3, "0"c) + "_" + gSelectedWorkflow.Name + ".log"
                        Else
                            Try
                                ' Looks in today's daemon folder for any file matching
                                ' WF*_name.log and takes the first one. A missing folder or an
                                ' empty match throws, which is swallowed, so gLogfile keeps its
                                ' earlier value.
                                gLogfile = Directory.GetFiles(gConfiguration.LogDirectory + "\Daemon" + dInstance.PadLeft(2, "0"c) + "\" + Date.Now.Year.ToString() + "\" + Date.Now.Month.ToString.PadLeft(2, "0"c) + "\" +
                                                 Date.Now.Day.ToString.PadLeft(2, "0"c), "WF*_" + gSelectedWorkflow.Name + ".log")(0)
                            Catch

                            End Try
                        End If

                        If frmMain.navMain.SelectedPage.Text = "Monitor" Or gConfiguration.DefaultMonitorView = "Workflow Log" Then
                            LogInit()
                        End If
                    End If
                End If
            End If

            SetButtonState()
            ' A False value resets the document's changed state, so switching workflows does not
            ' leave an unsaved mark unless one existed before.
            If repaint Then
                gDocument.Changed()
            Else
                gDocument.Reset()
            End If
        Catch ex As Exception
            ' Repeats the button and flag restore only if the flag was captured. Errors here are
            ' swallowed so the original message is still shown.
            Try
                SetButtonState()
                If repaint.HasValue Then
                    If repaint.Value Then gDocument.Changed() Else gDocument.Reset()
                End If
            Catch
            End Try
            MessageBox.Show(ex.Message, "SetWorkflow", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Looks up gWorkflows by key and turns any lookup failure into Nothing, which SetWorkflow
    ''' checks for.
    ''' </summary>
    Friend Function SelectWorkflow(ByVal iIndex As String) As clsWorkflow
        Try
            Return gWorkflows(iIndex)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' After confirmation, loads an empty diagram, blanks the stored connections and diagram text
    ''' of the selected workflow, and marks the document changed so the clear can be saved.
    ''' </summary>
    Friend Sub WorkflowClear()
        If MessageBox.Show("Are you sure you want to clear the workflow?", "Attention", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            LoadDiagram(Nothing, False)
            gSelectedWorkflow.WorkflowConnections = ""
            gSelectedWorkflow.WorkflowDiagram = ""
            gDocument.Changed()
        End If
    End Sub

    ''' <summary>
    ''' Counts the top-level items in myView, but a subgroup adds its child count instead of itself.
    ''' Two plain items plus a subgroup with three children give 5. After an exception it shows the
    ''' message and returns "0".
    ''' </summary>
    Friend Function GetWorkflowCount() As String
        Dim val As Integer = 0

        Try
            For Each item In frmMain.myView.Items
                If gWorkflows(item.Tag).Enabled = enumEnabled.eSubgroup Then
                    val += item.ChildItems.Count
                Else
                    val += 1
                End If
            Next
            Return val.ToString
        Catch ex As Exception
            MessageBox.Show(ex.Message, "GetWorkflowCount", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
        Return "0"
    End Function
#End Region


End Module
