''' <summary>
''' Dialog for editing one tracking-step setting: flow group, flow name, step status, progress, step
''' number, description and queue. On load it fills the group list from the WEB database and
''' restores the seven values from garrData. Choosing a group loads its flows, and choosing a flow
''' loads its steps, falling back to 25 numbered defaults. On OK the same seven values are joined
''' with MASTER_SEP_5 into gData in garrData's order, so the two orders must stay aligned. Each
''' database lookup opens the WEB connection and closes it with dbCloseHandle when done.
''' </summary>
Public Class frmCommandTrackingUpdateStep

    Private Sub frmCommandTrackingUpdateStep_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim rowTmp As DataRow

        ' Any exception stops loading silently and leaves the fields set so far as they are.
        Try
            ' OPEN WEB DATABASE
            If OpenWEBDatabase(CType(gDatabasePresets("WEB"), clsDBpreset), True, False) Then
                ' GET FLOW GROUPS
                If CType(gDatabase("WEB"), clsDatabase).Query("SELECT * FROM WEB_GROUPS WHERE colName<>'@System Tracking' ORDER BY colName") Then
                    ' READ DATA
                    For Each rowTmp In CType(gDatabase("WEB"), clsDatabase).ReadDataset.Tables(0).Rows
                        ' ADD GROUP
                        cmbFlowGroup.Items.Add(rowTmp("colName") & "")
                    Next
                End If
                ' CLOSE DATABASE
                dbCloseHandle("WEB")
            End If

            ' INIT STEPS
            InitSteps()

            ' Setting the text to a name that is in the list selects it, which raises the
            ' SelectedIndexChanged handlers below. The group change reloads the flows and clears
            ' the steps, and the flow name then reloads the steps, all before the saved step is
            ' applied.
            If garrData(0) <> "" Then cmbFlowGroup.Text = garrData(0)
            If garrData(1) <> "" Then cmbFlowName.Text = garrData(1)
            If garrData(2) <> "" Then cmbStepStatus.Text = garrData(2)
            ' SET PROGRESS
            txtStepProgress.Text = garrData(3)
            If garrData(4) <> "" Then
                ' A group change clears listSteps, so if no flow refilled it, the defaults are
                ' restored to give the saved step number items to select.
                If listSteps.Items.Count = 0 Then
                    InitSteps()
                End If
                ' The step number is stored 1-based, so 1 selects the first list item. If it does
                ' not parse or is out of range, no step is selected.
                Dim iStep As Integer
                ' A value of 0 passes this check and sets SelectedIndex to -1, which clears any
                ' step the flow handler chose from gSelectedWorkflow.
                If Integer.TryParse(garrData(4), iStep) AndAlso iStep >= 0 AndAlso iStep <= listSteps.Items.Count Then
                    listSteps.SelectedIndex = iStep - 1
                End If
            End If
            txtStepDescription.Text = garrData(5)
            txtQueue.Text = garrData(6)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        ' Checks run in order and each failure returns at once, so only the first missing field
        ' gets an error mark. Passing a check clears a mark left from an earlier attempt.
        If cmbFlowGroup.Text = "" Then
            ErrorProvider1.SetError(cmbFlowGroup, "Flow Group not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(cmbFlowGroup, "")
        End If

        If cmbFlowName.Text = "" Then
            ErrorProvider1.SetError(cmbFlowName, "Flow Name not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(cmbFlowName, "")
        End If

        If listSteps.SelectedItem Is Nothing Then
            ErrorProvider1.SetError(listSteps, "Tracking Step not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(listSteps, "")
        End If

        ' COMPOSE DATA
        gData = cmbFlowGroup.Text & MASTER_SEP_5
        gData = gData & cmbFlowName.Text & MASTER_SEP_5
        gData = gData & cmbStepStatus.Text & MASTER_SEP_5
        gData = gData & txtStepProgress.Text & MASTER_SEP_5
        ' The index is written 1-based, as Load reads it back; for example, the third item (index
        ' 2) is written as 3.
        gData = gData & (listSteps.SelectedIndex + 1).ToString() & MASTER_SEP_5
        gData = gData & txtStepDescription.Text & MASTER_SEP_5
        gData = gData & txtQueue.Text

        ' SAVE
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        ' CANCEL
        Me.DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Fills the list with 25 default entries, each a two-digit number, a dot and a label; for
    ''' example, 7 becomes 07.Step-7. It is used when a flow has no stored steps or when the user
    ''' asks for it.
    ''' </summary>
    Private Sub InitSteps()
        Dim i As Integer = 1

        listSteps.Items.Clear()
        While i <= 25
            listSteps.Items.Add(i.ToString.PadLeft(2, "0"c) & ".Step-" & i.ToString)
            i += 1
        End While
    End Sub

    ''' <summary>
    ''' Clears both the flow list and the steps first so nothing from the previous group remains.
    ''' Single quotes in the group name are doubled to keep the SQL literal intact. If the database
    ''' cannot be opened, both lists stay empty.
    ''' </summary>
    Private Sub cmbFlowGroup_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbFlowGroup.SelectedIndexChanged
        Dim rowTmp As DataRow

        ' CLEAR FLOW
        cmbFlowName.Items.Clear()
        ' CLEAR STEPS
        listSteps.Items.Clear()
        ' IF needed GET AVAILABLE DATABASE CONNECTION
        If OpenWEBDatabase(CType(gDatabasePresets("WEB"), clsDBpreset), True, False) Then
            ' GET FLOWS
            If CType(gDatabase("WEB"), clsDatabase).Query("SELECT * FROM WEB_FLOWS WHERE colGroup='" & cmbFlowGroup.Text.Replace("'", "''") & "' ORDER BY colName") Then
                ' READ DATA
                For Each rowTmp In CType(gDatabase("WEB"), clsDatabase).ReadDataset.Tables(0).Rows
                    ' ADD FLOW
                    cmbFlowName.Items.Add(rowTmp("colName") & "")
                Next
            End If
            ' CLOSE DATABASE
            dbCloseHandle("WEB")
        End If
    End Sub

    Private Sub picFlowGroup_MouseDown(sender As Object, e As MouseEventArgs) Handles picFlowGroup.MouseDown
        ' Focusing can change the combo's text selection, so the selection is saved here and put
        ' back afterwards, and the context menu acts on what the user had selected.
        Dim iSelStart As Integer = cmbFlowGroup.SelectionStart
        Dim iSelLen As Integer = cmbFlowGroup.SelectionLength

        ' INITIALIZE
        cmbFlowGroup.Focus()
        cmbFlowGroup.SelectionStart = iSelStart
        cmbFlowGroup.SelectionLength = iSelLen

        ' SHOW CONTEXT MENU
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picFlowName_MouseDown(sender As Object, e As MouseEventArgs) Handles picFlowName.MouseDown
        ' Same selection save and restore as for the flow group.
        Dim iSelStart As Integer = cmbFlowName.SelectionStart
        Dim iSelLen As Integer = cmbFlowName.SelectionLength

        ' INITIALIZE
        cmbFlowName.Focus()
        cmbFlowName.SelectionStart = iSelStart
        cmbFlowName.SelectionLength = iSelLen

        ' SHOW CONTEXT MENU
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picStepStatus_MouseDown(sender As Object, e As MouseEventArgs) Handles picStepStatus.MouseDown
        ' Same selection save and restore as for the flow group.
        Dim iSelStart As Integer = cmbStepStatus.SelectionStart
        Dim iSelLen As Integer = cmbStepStatus.SelectionLength

        ' INITIALIZE
        cmbStepStatus.Focus()
        cmbStepStatus.SelectionStart = iSelStart
        cmbStepStatus.SelectionLength = iSelLen

        ' SHOW CONTEXT MENU
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    ''' <summary>
    ''' Only focuses the text box; unlike the combos, its selection is not saved and restored.
    ''' </summary>
    Private Sub picStepProgress_MouseDown(sender As Object, e As MouseEventArgs) Handles picStepProgress.MouseDown
        ' INITIALIZE
        txtStepProgress.Focus()

        ' SHOW CONTEXT MENU
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    ''' <summary>
    ''' Steps are matched on both flow and group, and each entry is the step number padded to two
    ''' digits, a dot and its description; for example, step 3 "Check" gives 03.Check. If the query
    ''' fails, the list is left as it was.
    ''' </summary>
    Private Sub cmbFlowName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbFlowName.SelectedIndexChanged
        Dim rowTmp As DataRow
        Dim sTmp As String

        ' IF needed GET AVAILABLE DATABASE CONNECTION
        If OpenWEBDatabase(CType(gDatabasePresets("WEB"), clsDBpreset), True, False) Then
            ' GET STEPS
            If CType(gDatabase("WEB"), clsDatabase).Query("SELECT * FROM WEB_STEPS WHERE colFlow='" & cmbFlowName.Text.Replace("'", "''") & "' AND colGroup='" & cmbFlowGroup.Text.Replace("'", "''") & "' ORDER BY colStep") Then
                ' CLEAR STEPS
                listSteps.Items.Clear()
                ' CHECK COUNT
                If CType(gDatabase("WEB"), clsDatabase).ReadDataset.Tables(0).Rows.Count > 0 Then
                    ' SELECT DATA
                    For Each rowTmp In CType(gDatabase("WEB"), clsDatabase).ReadDataset.Tables(0).Rows
                        ' ADD STEP
                        sTmp = rowTmp("colStep").ToString.PadLeft(2, "0"c) & "." & rowTmp("colDescription") & ""
                        listSteps.Items.Add(sTmp)
                    Next
                Else
                    ' INIT STEPS
                    InitSteps()
                End If
                ' Preselects the workflow's tracking step, which is stored 1-based. A value of 0
                ' means none, and a number beyond the list leaves nothing selected. When this runs
                ' during Load, the garrData step applied afterwards takes precedence.
                If gSelectedWorkflow.TrackingStep <> 0 Then
                    If gSelectedWorkflow.TrackingStep <= listSteps.Items.Count Then
                        ' SELECT RIGHT STEP
                        listSteps.SelectedIndex = gSelectedWorkflow.TrackingStep - 1
                    End If
                End If
            End If
            ' CLOSE DATABASE
            dbCloseHandle("WEB")
        End If
    End Sub

    ''' <summary>
    ''' Replaces any loaded steps with the 25 defaults, which drops the current selection.
    ''' </summary>
    Private Sub cmdInitSteps_Click(sender As Object, e As EventArgs) Handles cmdInitSteps.Click
        InitSteps()
    End Sub

    Private Sub picStepDescription_MouseDown(sender As Object, e As MouseEventArgs) Handles picStepDescription.MouseDown
        ' INITIALIZE
        txtStepDescription.Focus()

        ' SHOW CONTEXT MENU
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    ''' <summary>
    ''' Like the progress and description boxes, this only focuses the text box before showing the
    ''' menu.
    ''' </summary>
    Private Sub picQueue_MouseDown(sender As Object, e As MouseEventArgs) Handles picQueue.MouseDown
        ' INITIALIZE
        txtQueue.Focus()

        ' SHOW CONTEXT MENU
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

End Class
