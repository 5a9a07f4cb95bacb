' Handles several parts of the main form: it finishes a diagram link after the diagram timer
' fires, and it stores the pairing and logging settings in gConfiguration. It also opens modal
' dialogs from menu items and moves variable rows between the local and shared variable grids.
' Most handlers act only while gStartup is True, and after an edit they call gDocument.Changed or
' SharedChanged so the change is recorded. Copy and cut fill gVarBuffer with clsVariable objects
' and enable both paste items, and either paste reads that buffer, so a copy or cut must come
' before any paste. The pairing handler clears gStartup while it rebuilds the daemon pages, so the
' guarded handlers skip the control changes that rebuild causes.
Imports MindFusion.Diagramming

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds one link from orgOrigin to orgDestination and colours it by branch. The timer turns
    ''' itself off first, so each time it is enabled it creates at most one link. Any exception is
    ''' discarded.
    ''' </summary>
    Private Sub tmrDiagram_Tick(sender As Object, e As EventArgs) Handles tmrDiagram.Tick

        Try
            'Disable timer
            tmrDiagram.Enabled = False
            Dim vSDrule As DiagramLink

            If gStartup = True Then
                ' A link is created only when both endpoints have been recorded and the form is
                ' past startup; otherwise the tick only disables the timer.
                If (Not orgOrigin Is Nothing And Not orgDestination Is Nothing) Then
                    vSDrule = diaWorkflow.Factory.CreateDiagramLink(orgOrigin, orgDestination)

                    Dim vCondition As Boolean = False
                    If TypeOf orgOrigin Is IconNode Then
                        vCondition = (CType(orgOrigin, IconNode).Command = "OnCondition")
                    End If
                    ' For an OnCondition origin, the True or False branch comes from the origin's
                    ' first outgoing link. Example: the first link gives count 1, so it becomes
                    ' green "T". The second link gives count 2, and OutgoingLinks(0) is "T", so it
                    ' becomes red "F". A third link also sees "T" first and becomes "F" again.
                    If vCondition Then
                        ' The first link drawn from an OnCondition node becomes the True branch:
                        ' green pen, HyperLink "T". The new link already counts among its
                        ' outgoing links.
                        If CType(orgOrigin, IconNode).OutgoingLinks.Count = 1 Then
                            vSDrule.Pen = New MindFusion.Drawing.Pen(Color.Green)
                            vSDrule.HyperLink = "T"
                            vSDrule.ToolTip = "True"
                        Else

                            ' If the first link's HyperLink is neither "T" nor "F", no case
                            ' matches and the new link keeps the pen and HyperLink the factory
                            ' gave it.
                            Select Case CType(orgOrigin, IconNode).OutgoingLinks(0).HyperLink
                                Case "T"
                                    vSDrule.Pen = New MindFusion.Drawing.Pen(Color.Red)
                                    vSDrule.HyperLink = "F"
                                    vSDrule.ToolTip = "False"
                                Case "F"
                                    vSDrule.Pen = New MindFusion.Drawing.Pen(Color.Green)
                                    vSDrule.HyperLink = "T"
                                    vSDrule.ToolTip = "True"
                            End Select
                        End If
                    Else
                        ' Links that leave any other kind of node use the form's main arrow colour
                        ' and carry no branch marker or tooltip.
                        vSDrule.Pen = New MindFusion.Drawing.Pen(MainArrowColor)
                        vSDrule.HyperLink = ""
                        vSDrule.ToolTip = ""
                    End If
                    ' The arrowhead outline and fill copy the line pen's colour, so a green or red
                    ' branch is drawn in one colour from end to end.
                    vSDrule.HeadPen = New MindFusion.Drawing.Pen(vSDrule.Pen.Color)
                    vSDrule.HeadShape = MainArrowShape
                    vSDrule.Brush = New MindFusion.Drawing.SolidBrush(vSDrule.Pen.Color)

                    ' The endpoints are cleared after use, so a later tick cannot create the same
                    ' link a second time.
                    orgOrigin = Nothing
                    orgDestination = Nothing
                    gDocument.Changed()
                End If
            End If

        Catch Ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Updates the configure button and gConfiguration.Pairing on every change, including during
    ''' startup. It saves the settings and rebuilds the daemon pages only once gStartup is True, and
    ''' it always flags the shared document as changed.
    ''' </summary>
    Private Sub chkEnablePairing_CheckedChanged(sender As Object, e As EventArgs) Handles chkEnablePairing.CheckedChanged
        Try

            cmdConfigurePairing.Enabled = chkEnablePairing.Checked
            gConfiguration.Pairing = chkEnablePairing.Checked
            If gStartup Then
                MainSave(False, True, False, True, False)

                ' The selected daemon page is saved here and restored after the rebuild, so the
                ' user stays on the same page.
                Dim lDaemon = navDaemons.SelectedIndex
                ' gStartup is False during the rebuild, so handlers guarded by it do not treat the
                ' rebuilt controls as user edits. It is set back to True once the selection is
                ' restored.
                gStartup = False
                ' A remote connection to any server other than "localhost" builds pages from the
                ' server's daemon count; otherwise the local gInfo count is used.
                If gRemoteConnected And lRemoteServer <> "localhost" Then
                    InitDaemonPages(serverNumDaemons, True)
                Else
                    InitDaemonPages(gInfo.NumDaemons, False)
                End If
                navDaemons.SelectedIndex = lDaemon
                gStartup = True

            End If
            gDocument.SharedChanged()

        Catch ex As Exception

        End Try

    End Sub
    Private Sub cmdConfigurePairing_Click(sender As Object, e As EventArgs) Handles cmdConfigurePairing.Click
        Try
            Using pairForm As New frmPairing
                pairForm.ShowDialog(Me)
            End Using

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Each style menu item passes its style number to SetMainStyle as text.
    ''' </summary>
    Private Sub mnuStyle6_Click1(sender As Object, e As EventArgs) Handles mnuStyle6.Click
        SetMainStyle("6")
    End Sub
    Private Sub mnuStyle8_Click1(sender As Object, e As EventArgs) Handles mnuStyle8.Click
        SetMainStyle("8")
    End Sub
    Private Sub mnuStyle7_Click1(sender As Object, e As EventArgs) Handles mnuStyle7.Click
        SetMainStyle("7")
    End Sub
    ''' <summary>
    ''' Turns database logging on or off and enables its panel to match. A blank table name gets the
    ''' default LOGGING.
    ''' </summary>
    Private Sub chkLog2Database_CheckedChanged(sender As Object, e As EventArgs) Handles chkLog2Database.CheckedChanged

        Try
            If gStartup Then
                navLog2Database.Enabled = chkLog2Database.Checked
                gConfiguration.Log2Database = chkLog2Database.Checked
                ' Filling in the default fires txtLog2DatabaseTablename_TextChanged. Because
                ' gStartup is True there, gConfiguration.LogTable also becomes "LOGGING".
                If txtLog2DatabaseTablename.Text = "" Then txtLog2DatabaseTablename.Text = "LOGGING"

                gDocument.Changed()
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Enables the query-log label, picture and table-name box together. A blank name gets
    ''' QUERYLOG, which the TextChanged handler then copies into gConfiguration.LogQueryTable.
    ''' </summary>
    Private Sub chkLogOnlineQueries_CheckedChanged(sender As Object, e As EventArgs) Handles chkLogOnlineQueries.CheckedChanged

        Try

            If gStartup Then
                lblQueryLog.Enabled = chkLogOnlineQueries.Checked
                picQueryLogTablename.Enabled = chkLogOnlineQueries.Checked
                txtQueryLogTablename.Enabled = chkLogOnlineQueries.Checked
                gConfiguration.LogQueries = chkLogOnlineQueries.Checked
                If txtQueryLogTablename.Text = "" Then txtQueryLogTablename.Text = "QUERYLOG"

                gDocument.Changed()
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Moves focus to the log table-name box, then opens the shared popup menu at the point clicked
    ''' inside the picture.
    ''' </summary>
    Private Sub picLog2DatabaseTablename_MouseDown(sender As Object, e As MouseEventArgs) Handles picLog2DatabaseTablename.MouseDown
        Try
            txtLog2DatabaseTablename.Focus()
            ManagerContextPopupMenu(Me).Show(sender, e.Location)
        Catch Ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Works the same way for the query-log table name: the box gets focus before the popup opens.
    ''' </summary>
    Private Sub picQueryLogTablename_MouseDown(sender As Object, e As MouseEventArgs) Handles picQueryLogTablename.MouseDown
        Try
            txtQueryLogTablename.Focus()
            ManagerContextPopupMenu(Me).Show(sender, e.Location)
        Catch Ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Writes every edit of the table name straight into gConfiguration.LogTable, keystroke by
    ''' keystroke, and marks the document changed.
    ''' </summary>
    Private Sub txtLog2DatabaseTablename_TextChanged(sender As Object, e As EventArgs) Handles txtLog2DatabaseTablename.TextChanged
        Try
            If gStartup Then
                gConfiguration.LogTable = txtLog2DatabaseTablename.Text
                gDocument.Changed()
            End If
        Catch Ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Stores whether only errors are logged; changes made before gStartup is True are ignored.
    ''' </summary>
    Private Sub chkOnlyLogErrors_CheckedChanged(sender As Object, e As EventArgs) Handles chkOnlyLogErrors.CheckedChanged
        Try
            If gStartup Then
                gConfiguration.LogErrors = chkOnlyLogErrors.Checked
                gDocument.Changed()
            End If

        Catch Ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Copies each edit of the query-log table name into gConfiguration.LogQueryTable.
    ''' </summary>
    Private Sub txtQueryLogTablename_TextChanged(sender As Object, e As EventArgs) Handles txtQueryLogTablename.TextChanged
        Try
            If gStartup Then
                gConfiguration.LogQueryTable = txtQueryLogTablename.Text
                gDocument.Changed()
            End If
        Catch Ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Sets the report option on the form's default frmReportViewer instance and shows it modally.
    ''' Unlike mnuFilePrint, it reports failures in a message box.
    ''' </summary>
    Private Sub tsMainPrint_Click(sender As Object, e As EventArgs) Handles tsMainPrint.Click
        Try
            frmReportViewer.lReportOption = "workflows"
            frmReportViewer.ShowDialog(Me)

        Catch Ex As Exception
            MessageBox.Show(Ex.Message, "tsMainPrint_Click", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub
    ''' <summary>
    ''' Opens the workflows report in a new viewer instance, which is disposed when the dialog
    ''' closes; errors are discarded.
    ''' </summary>
    Private Sub mnuFilePrint_Click(sender As Object, e As EventArgs) Handles mnuFilePrint.Click
        Try
            Using printForm As New frmReportViewer
                printForm.lReportOption = "workflows"
                printForm.ShowDialog(Me)
            End Using

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Shows the import dialog modally and disposes it afterwards.
    ''' </summary>
    Private Sub mnuFileImport_Click(sender As Object, e As EventArgs) Handles mnuFileImport.Click
        Try
            Using importForm As New frmImport
                importForm.ShowDialog(Me)
            End Using

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Shows the workflow wizard modally and disposes it afterwards.
    ''' </summary>
    Private Sub mnuWorkflowsWizard_Click(sender As Object, e As EventArgs) Handles mnuWorkflowsWizard.Click
        Try
            Using wizardForm As New frmWizard
                wizardForm.ShowDialog(Me)
            End Using

        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmVariablesCopy_Click(sender As Object, e As EventArgs) Handles cmVariablesCopy.Click
        VariablesCopy()
    End Sub

    ''' <summary>
    ''' Replaces gVarBuffer with a clsVariable for each selected local row that has a name. Cells
    ''' are read by position: 0 name, 1 value, 2 group, 3 hidden, 4 read-only, 5 description. Both
    ''' paste items are enabled even when no row was taken.
    ''' </summary>
    Private Sub VariablesCopy()
        Try

            MainCursorBusy()

            ' A new Collection drops whatever an earlier copy or cut left in the buffer.
            gVarBuffer = New Collection

            For Each row As DataGridViewRow In gridVariables.SelectedRows
                ' Rows with an empty name cell are skipped, so they never reach the buffer.
                If (row.Cells(0).Value Is Nothing) Then
                    'Do nothing
                Else
                    Dim vChoice As New clsVariable
                    vChoice.varName = CStr(row.Cells(0).Value).ToString
                    vChoice.varValue = CStr(row.Cells(1).Value).ToString
                    vChoice.varGroup = CStr(row.Cells(2).Value).ToString
                    vChoice.varHidden = row.Cells(3).Value
                    vChoice.varReadOnly = row.Cells(4).Value
                    vChoice.varDescription = row.Cells(5).Value.ToString

                    gVarBuffer.Add(vChoice)
                End If
            Next

            cmVariablesPaste.Enabled = True
            cmVariablesSharedPaste.Enabled = True
        Catch Ex As Exception
            ' A failure is shown to the user, and the finally block always restores the cursor.
            MessageBox.Show(Ex.Message, "Copy Variable", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            MainCursorDefault()

        End Try


    End Sub

    Private Sub cmVariablesPaste_Click(sender As Object, e As EventArgs) Handles cmVariablesPaste.Click
        VariablesPaste()
    End Sub

    ''' <summary>
    ''' Adds each buffered variable that passes CheckUserVar to dtVariables, stamped with the
    ''' current time, and saves the local variables after each added row. It then selects and
    ''' scrolls to the row of the last variable pasted.
    ''' </summary>
    Private Sub VariablesPaste()
        Try
            MainCursorBusy()
            myView.Focus()
            Dim lVarName As String = ""

            For Each vChoice As clsVariable In gVarBuffer

                If CheckUserVar(vChoice.varName, False, True, 0) Then
                    Dim lRow As DataRow
                    lRow = dtVariables.NewRow()

                    ' A group that does not exist yet is registered in gVarGroups and dtVarGroups
                    ' with an empty description. It is also added to the combo items of grid
                    ' column 2, so the cell can show it.
                    If Not isVarGroup(vChoice.varGroup) Then
                        Dim vGroup As New clsGroups
                        vGroup.varName = vChoice.varGroup
                        gVarGroups.Add(vGroup)

                        Dim lGroup As DataRow
                        lGroup = dtVarGroups.NewRow()
                        lGroup("varGroup") = vChoice.varGroup
                        lGroup("varDescription") = ""
                        dtVarGroups.Rows.Add(lGroup)

                        CType(gridVariables.Columns(2), DataGridViewComboBoxColumn).Items.Add(vChoice.varGroup)
                    End If

                    lRow("varName") = vChoice.varName
                    lRow("varValue") = vChoice.varValue
                    ' The row stores the group in upper case, while a newly created group keeps
                    ' its original case. Example: group "net" adds "net" to dtVarGroups and writes
                    ' "NET" to the row.
                    lRow("varGroup") = vChoice.varGroup.ToUpper
                    lRow("varHidden") = vChoice.varHidden
                    lRow("varReadOnly") = vChoice.varReadOnly
                    lRow("varDescription") = vChoice.varDescription
                    lRow("varLastUpdate") = DateTime.Now

                    dtVariables.Rows.Add(lRow)


                    ' Update the variables spreadsheet & settings file
                    CheckSaveUserDefinedVariables(UserDefType.optLocal)

                    ' Only the last accepted name is kept. If no variable passes the check, it
                    ' stays "" and the grid is left with no selection.
                    lVarName = vChoice.varName

                End If
            Next
            gridVariables.ClearSelection()
            If lVarName <> "" Then
                For Each row As DataGridViewRow In gridVariables.Rows
                    ' The first grid row whose name equals the last pasted name is scrolled to the
                    ' top and selected, and the search then stops.
                    If (CStr(row.Cells(0).Value).ToString = lVarName) Then
                        gridVariables.FirstDisplayedScrollingRowIndex = row.Index
                        row.Selected = True
                        Exit For
                    End If
                Next
            End If
            gridVariables.Focus()

        Catch Ex As Exception
            MessageBox.Show(Ex.Message, "Paste", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            MainCursorDefault()

        End Try

    End Sub

    Private Sub cmVariablesSharedCopy_Click(sender As Object, e As EventArgs) Handles cmVariablesSharedCopy.Click
        VariablesSharedCopy()
    End Sub

    ''' <summary>
    ''' Fills the buffer from the selected rows of the shared grid, reading cells in the same order
    ''' as VariablesCopy. Errors are not shown here.
    ''' </summary>
    Private Sub VariablesSharedCopy()
        Try
            MainCursorBusy()

            gVarBuffer = New Collection

            For Each row As DataGridViewRow In gridSharedVariables.SelectedRows
                If (row.Cells(0).Value Is Nothing) Then
                    'Do nothing
                Else
                    Dim vChoice As New clsVariable
                    vChoice.varName = CStr(row.Cells(0).Value).ToString
                    vChoice.varValue = CStr(row.Cells(1).Value).ToString
                    vChoice.varGroup = CStr(row.Cells(2).Value).ToString
                    vChoice.varHidden = row.Cells(3).Value
                    vChoice.varReadOnly = row.Cells(4).Value
                    vChoice.varDescription = row.Cells(5).Value.ToString

                    gVarBuffer.Add(vChoice)
                End If
            Next
            cmVariablesPaste.Enabled = True
            cmVariablesSharedPaste.Enabled = True
        Catch Ex As Exception

        Finally
            MainCursorDefault()

        End Try

    End Sub

    Private Sub cmVariablesSharedPaste_Click(sender As Object, e As EventArgs) Handles cmVariablesSharedPaste.Click
        VariableSharedPaste()
    End Sub

    ''' <summary>
    ''' Works like VariablesPaste but writes into dtSharedVariables and saves the shared variables.
    ''' Any new group is added to dtVarGroups, gVarGroups and the shared grid's column, not the
    ''' local grid's.
    ''' </summary>
    Private Sub VariableSharedPaste()
        Try
            MainCursorBusy()
            myView.Focus()
            Dim lVarName As String = ""

            For Each vChoice As clsVariable In gVarBuffer

                ' The name passes the same CheckUserVar test used by the local paste before
                ' anything is added.
                If CheckUserVar(vChoice.varName, False, True, 0) Then
                    If Not isVarGroup(vChoice.varGroup) Then
                        Dim vGroup As New clsGroups
                        vGroup.varName = vChoice.varGroup
                        gVarGroups.Add(vGroup)

                        Dim lGroup As DataRow
                        lGroup = dtVarGroups.NewRow()
                        lGroup("varGroup") = vChoice.varGroup
                        lGroup("varDescription") = ""
                        dtVarGroups.Rows.Add(lGroup)

                        CType(gridSharedVariables.Columns(2), DataGridViewComboBoxColumn).Items.Add(vChoice.varGroup)
                    End If

                    Dim lRow As DataRow
                    lRow = dtSharedVariables.NewRow()

                    lRow("varName") = vChoice.varName
                    lRow("varValue") = vChoice.varValue
                    lRow("varGroup") = vChoice.varGroup.ToUpper
                    lRow("varHidden") = vChoice.varHidden
                    lRow("varReadOnly") = vChoice.varReadOnly
                    lRow("varDescription") = vChoice.varDescription
                    lRow("varLastUpdate") = DateTime.Now

                    dtSharedVariables.Rows.Add(lRow)


                    ' Update the variables spreadsheet & settings file
                    CheckSaveUserDefinedVariables(UserDefType.optShared)

                    ' The last accepted name is used after the loop to select and scroll to its
                    ' row in the shared grid.
                    lVarName = vChoice.varName

                End If
            Next
            gridSharedVariables.ClearSelection()
            If lVarName <> "" Then
                For Each row As DataGridViewRow In gridSharedVariables.Rows
                    If (CStr(row.Cells(0).Value).ToString = lVarName) Then
                        gridSharedVariables.FirstDisplayedScrollingRowIndex = row.Index
                        row.Selected = True
                        Exit For
                    End If
                Next
            End If

        Catch Ex As Exception

        Finally
            MainCursorDefault()

        End Try

    End Sub

    Private Sub cmVariablesCut_Click(sender As Object, e As EventArgs) Handles cmVariablesCut.Click
        VariablesCut()
    End Sub

    ''' <summary>
    ''' Copies each selected named row into a fresh buffer, then removes that row from the grid and
    ''' removes its name from gVariables. Removing a row fires RowsRemoved, which marks the document
    ''' changed while gStartup is True.
    ''' </summary>
    Private Sub VariablesCut()
        Try
            MainCursorBusy()

            gVarBuffer = New Collection

            For Each row As DataGridViewRow In gridVariables.SelectedRows
                If (row.Cells(0).Value Is Nothing) Then
                    'Do nothing
                Else
                    Dim vChoice As New clsVariable
                    vChoice.varName = CStr(row.Cells(0).Value).ToString
                    vChoice.varValue = CStr(row.Cells(1).Value).ToString
                    vChoice.varGroup = CStr(row.Cells(2).Value).ToString
                    vChoice.varHidden = row.Cells(3).Value
                    vChoice.varReadOnly = row.Cells(4).Value
                    vChoice.varDescription = row.Cells(5).Value.ToString

                    gVarBuffer.Add(vChoice)

                    gridVariables.Rows.Remove(row)

                    gVariables.Remove(vChoice.varName)
                End If
            Next

            cmVariablesPaste.Enabled = True
            cmVariablesSharedPaste.Enabled = True
        Catch Ex As Exception

        Finally
            MainCursorDefault()

        End Try

    End Sub

    Private Sub cmVariablesSharedCut_Click(sender As Object, e As EventArgs) Handles cmVariablesSharedCut.Click
        VariablesSharedCut()
    End Sub

    ''' <summary>
    ''' The shared version of cut: the rows leave gridSharedVariables and the names leave
    ''' gVariablesShared, and both paste items are enabled afterwards.
    ''' </summary>
    Private Sub VariablesSharedCut()
        Try
            MainCursorBusy()

            gVarBuffer = New Collection

            For Each row As DataGridViewRow In gridSharedVariables.SelectedRows
                If (row.Cells(0).Value Is Nothing) Then
                    'Do nothing
                Else
                    Dim vChoice As New clsVariable
                    vChoice.varName = CStr(row.Cells(0).Value).ToString
                    vChoice.varValue = CStr(row.Cells(1).Value).ToString
                    vChoice.varGroup = CStr(row.Cells(2).Value).ToString
                    vChoice.varHidden = row.Cells(3).Value
                    vChoice.varReadOnly = row.Cells(4).Value
                    vChoice.varDescription = row.Cells(5).Value.ToString

                    gVarBuffer.Add(vChoice)

                    gridSharedVariables.Rows.Remove(row)

                    gVariablesShared.Remove(vChoice.varName)
                End If
            Next

            cmVariablesPaste.Enabled = True
            cmVariablesSharedPaste.Enabled = True
        Catch Ex As Exception

        Finally
            MainCursorDefault()

        End Try

    End Sub

    ''' <summary>
    ''' Handling DataError replaces the grid's built-in error dialog with a plain warning that shows
    ''' the exception message.
    ''' </summary>
    Private Sub gridVariables_DataError(sender As Object, e As System.Windows.Forms.DataGridViewDataErrorEventArgs
                                       ) Handles gridVariables.DataError
        MessageBox.Show(e.Exception.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub

    ''' <summary>
    ''' Copy and cut are enabled at mouse down only when at least one row is selected, before the
    ''' context menu can be used.
    ''' </summary>
    Private Sub gridVariables_MouseDown(sender As Object, e As MouseEventArgs) Handles gridVariables.MouseDown
        Try
            If gridVariables.SelectedRows.Count > 0 Then
                cmVariablesCopy.Enabled = True
                cmVariablesCut.Enabled = True
            Else
                cmVariablesCopy.Enabled = False
                cmVariablesCut.Enabled = False
            End If
        Catch Ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adding rows counts as an unsaved change once startup has finished.
    ''' </summary>
    Private Sub gridVariables_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles gridVariables.RowsAdded
        If gStartup Then
            gDocument.Changed()
        End If
    End Sub

    ''' <summary>
    ''' Removing rows, including removals made by cut, marks the document changed while gStartup is
    ''' True.
    ''' </summary>
    Private Sub gridVariables_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles gridVariables.RowsRemoved
        If gStartup Then
            gDocument.Changed()
        End If
    End Sub

    ''' <summary>
    ''' Entering the name cell saves its current value in rowVariableSave. Appending "" turns an
    ''' empty cell into "". Entering the group column starts editing and drops the combo list open,
    ''' so a single click shows the groups.
    ''' </summary>
    Private Sub gridVariables_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles gridVariables.CellEnter
        If gStartup Then
            If e.ColumnIndex = 0 Then
                rowVariableSave = (CStr(gridVariables.Rows(e.RowIndex).Cells(0).Value) & "").ToString
            End If
        End If
        If e.ColumnIndex = 2 Then
            gridVariables.BeginEdit(True)
            ' Column 2 is a DataGridViewComboBoxColumn, so its editing control is a ComboBox.
            CType(gridVariables.EditingControl, ComboBox).DroppedDown = True
        End If
    End Sub

    ''' <summary>
    ''' Checks a new variable name with CheckUserVar. A False result cancels validation, which keeps
    ''' the cell in edit until the name is accepted. If the check throws, the exception is discarded
    ''' and the edit is accepted.
    ''' </summary>
    Private Sub gridVariables_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles gridVariables.CellValidating

        Try
            If gStartup Then
                If e.ColumnIndex = 0 Then
                    e.Cancel = Not CheckUserVar(e.FormattedValue.ToString, True, False, 2)
                End If
            End If

        Catch ex As Exception

        End Try

    End Sub

End Class
