''' <summary>
''' Edits the settings of a read-event-log command: Load fills the form from the shared garrData
''' array by index, and cmdOk_Click writes every setting back into gData as one
''' MASTER_SEP_5-separated string. The fields cmdOk_Click writes, in order, match the indexes Load
''' reads, so a new field must be added to both methods at the same position. Event types and output
''' columns are each packed into one field as a run of '0'/'1' digits. The remaining handlers enable
''' or disable dependent inputs, or focus a field and show the form's popup menu.
''' </summary>
Public Class frmCommandReadEventLog

    Private Sub frmCommandReadEventLog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any exception, such as a short flag string or a non-digit character, ends loading
        ' silently, and controls set before it keep their new values.
        Try
            Dim objDatabaseSettings As Object

            ' load log name
            cmbLogName.Items.Add("Application")
            cmbLogName.Items.Add("Security")
            cmbLogName.Items.Add("System")
            ' This default holds only until garrData(3) supplies a non-empty log name below.
            cmbLogName.Text = "Application"

            ' load output handle
            cmbHandle.Items.Clear()
            ' The loop variable is Object, so dbName is resolved by late binding on each preset.
            For Each objDatabaseSettings In gDatabasePresets
                cmbHandle.Items.Add(objDatabaseSettings.dbName)
            Next

            ' Load existing data
            If garrData(0) = "REMOTE" Then
                ' Changing Checked raises the CheckedChanged handlers, which enable or disable the
                ' remote machine inputs.
                optRemoteMachine.Checked = True
            Else
                optLocalMachine.Checked = True
            End If
            txtRemoteMachine.Text = garrData(1)
            If garrData(2) <> "" Then cmbHandle.Text = garrData(2)
            If garrData(3) <> "" Then cmbLogName.Text = garrData(3)
            If garrData(4) <> "" Then
                ' Each of the five characters maps to one checkbox. For example, "10100" checks
                ' Information and Error only. A string shorter than five characters throws and is
                ' caught.
                chkTypeInformation.Checked = CBool(Integer.Parse(garrData(4).Substring(0, 1)))
                chkTypeWarning.Checked = CBool(Integer.Parse(garrData(4).Substring(1, 1)))
                chkTypeError.Checked = CBool(Integer.Parse(garrData(4).Substring(2, 1)))
                chkTypeAuditSuccess.Checked = CBool(Integer.Parse(garrData(4).Substring(3, 1)))
                chkTypeAuditFailure.Checked = CBool(Integer.Parse(garrData(4).Substring(4, 1)))
            End If
            ' Checking this box runs its handler, which enables navFilterByDate.
            If garrData(5) <> "" Then chkEnableFilterByDate.Checked = CBool(Integer.Parse(garrData(5)))
            If garrData(6) <> "" Then txtFilterFrom.Text = garrData(6)
            If garrData(7) <> "" Then txtFilterTo.Text = garrData(7)
            If garrData(8) <> "" Then chkToday.Checked = CBool(Integer.Parse(garrData(8)))
            txtCategory.Text = garrData(9)
            txtSourceName.Text = garrData(10)
            ' Nine digits in the order shown. For example, "110100001" checks SourceName,
            ' TimeGenerated, EventID and Message, the set cmdDefault_Click selects.
            If garrData(11) <> "" Then
                chkSourceName.Checked = CBool(Integer.Parse(garrData(11).Substring(0, 1)))
                chkTimeGenerated.Checked = CBool(Integer.Parse(garrData(11).Substring(1, 1)))
                chkTimeWritten.Checked = CBool(Integer.Parse(garrData(11).Substring(2, 1)))
                chkEventID.Checked = CBool(Integer.Parse(garrData(11).Substring(3, 1)))
                chkComputerName.Checked = CBool(Integer.Parse(garrData(11).Substring(4, 1)))
                chkUserName.Checked = CBool(Integer.Parse(garrData(11).Substring(5, 1)))
                chkData.Checked = CBool(Integer.Parse(garrData(11).Substring(6, 1)))
                chkCategory.Checked = CBool(Integer.Parse(garrData(11).Substring(7, 1)))
                chkMessage.Checked = CBool(Integer.Parse(garrData(11).Substring(8, 1)))
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        ' Checks run in order, and the first failure marks its control and returns without setting
        ' DialogResult, so the dialog stays open. A passing check clears any error icon left from
        ' an earlier attempt.
        If cmbHandle.Text = "" Then
            ErrorProvider1.SetError(cmbHandle, "Output Handle not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(cmbHandle, "")
        End If
        ' A remote machine name is required only when the remote option is selected.
        If optRemoteMachine.Checked Then
            If txtRemoteMachine.Text = "" Then
                ErrorProvider1.SetError(txtRemoteMachine, "Remote Machine not configured!")
                Exit Sub
            Else
                ErrorProvider1.SetError(txtRemoteMachine, "")
            End If
        End If
        If cmbLogName.Text = "" Then
            ErrorProvider1.SetError(cmbLogName, "Log Name not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(cmbLogName, "")
        End If

        ' Field 0, read back by Load as "REMOTE" or anything else.
        If optLocalMachine.Checked Then
            gData = "LOCAL" & MASTER_SEP_5
        Else
            gData = "REMOTE" & MASTER_SEP_5
        End If
        ' The name is written upper-cased even in local mode, so text the user left in the
        ' disabled box is kept.
        gData &= txtRemoteMachine.Text.ToUpper() & MASTER_SEP_5
        gData &= cmbHandle.Text & MASTER_SEP_5
        gData &= cmbLogName.Text & MASTER_SEP_5
        ' The five type flags are appended with no separator between them, and the separator
        ' follows only the last one, so together they form the single field 4.
        If chkTypeInformation.Checked Then
            gData &= "1"
        Else
            gData &= "0"
        End If
        If chkTypeWarning.Checked Then
            gData &= "1"
        Else
            gData &= "0"
        End If
        If chkTypeError.Checked Then
            gData &= "1"
        Else
            gData &= "0"
        End If
        If chkTypeAuditSuccess.Checked Then
            gData &= "1"
        Else
            gData &= "0"
        End If
        If chkTypeAuditFailure.Checked Then
            gData &= "1" & MASTER_SEP_5
        Else
            gData &= "0" & MASTER_SEP_5
        End If
        If chkEnableFilterByDate.Checked Then
            gData &= "1" & MASTER_SEP_5
        Else
            gData &= "0" & MASTER_SEP_5
        End If
        ' Dates are stored exactly as typed. They are written even when the date filter is off or
        ' Today is checked.
        gData &= txtFilterFrom.Text & MASTER_SEP_5
        gData &= txtFilterTo.Text & MASTER_SEP_5
        If chkToday.Checked Then
            gData &= "1" & MASTER_SEP_5
        Else
            gData &= "0" & MASTER_SEP_5
        End If
        gData &= txtCategory.Text & MASTER_SEP_5
        gData &= txtSourceName.Text & MASTER_SEP_5
        ' The nine column flags form the last field, with no trailing separator, in the order Load
        ' reads them at index 11.
        If chkSourceName.Checked Then
            gData &= "1"
        Else
            gData &= "0"
        End If
        If chkTimeGenerated.Checked Then
            gData &= "1"
        Else
            gData &= "0"
        End If
        If chkTimeWritten.Checked Then
            gData &= "1"
        Else
            gData &= "0"
        End If
        If chkEventID.Checked Then
            gData &= "1"
        Else
            gData &= "0"
        End If
        If chkComputerName.Checked Then
            gData &= "1"
        Else
            gData &= "0"
        End If
        If chkUserName.Checked Then
            gData &= "1"
        Else
            gData &= "0"
        End If
        If chkData.Checked Then
            gData &= "1"
        Else
            gData &= "0"
        End If
        If chkCategory.Checked Then
            gData &= "1"
        Else
            gData &= "0"
        End If
        If chkMessage.Checked Then
            gData &= "1"
        Else
            gData &= "0"
        End If

        ' Setting DialogResult closes a form shown with ShowDialog and reports OK, with gData
        ' already built.
        DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub optLocalMachine_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optLocalMachine.CheckedChanged
        ' The remote name is only disabled, not cleared, so it is still saved by cmdOk_Click.
        picRemoteMachine.Enabled = False
        txtRemoteMachine.Enabled = False
    End Sub

    Private Sub optRemoteMachine_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optRemoteMachine.CheckedChanged
        picRemoteMachine.Enabled = True
        txtRemoteMachine.Enabled = True
    End Sub

    Private Sub chkEnableFilterByDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnableFilterByDate.CheckedChanged
        navFilterByDate.Enabled = chkEnableFilterByDate.Checked
    End Sub

    Private Sub chkToday_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkToday.CheckedChanged
        ' When Today is checked, the manual From/To inputs and their pickers are disabled but keep
        ' their text.
        picFilterFrom.Enabled = Not (chkToday.Checked)
        txtFilterFrom.Enabled = Not (chkToday.Checked)
        picFilterTo.Enabled = Not (chkToday.Checked)
        txtFilterTo.Enabled = Not (chkToday.Checked)
    End Sub

    ''' <summary>
    ''' Sets all nine output-column checkboxes to the same state.
    ''' </summary>
    Private Sub SetColumns(ByVal bOption As Boolean)
        chkSourceName.Checked = bOption
        chkTimeGenerated.Checked = bOption
        chkTimeWritten.Checked = bOption
        chkCategory.Checked = bOption
        chkMessage.Checked = bOption
        chkComputerName.Checked = bOption
        chkData.Checked = bOption
        chkUserName.Checked = bOption
        chkEventID.Checked = bOption
    End Sub

    Private Sub cmdAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAll.Click
        SetColumns(True)
    End Sub

    Private Sub cmdNone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNone.Click
        SetColumns(False)
    End Sub

    Private Sub cmdDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDefault.Click
        ' Clearing all columns first leaves exactly these four checked, whatever was checked
        ' before.
        SetColumns(False)
        chkTimeGenerated.Checked = True
        chkSourceName.Checked = True
        chkMessage.Checked = True
        chkEventID.Checked = True
    End Sub

    Private Sub picHandle_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picHandle.MouseDown
        With cmbHandle
            ' The selection is saved before Focus and restored after it, so the combo keeps the
            ' user's selected text while the popup menu is open.
            Dim iSelectionStart As Integer = .SelectionStart
            Dim iSelectionLength As Integer = .SelectionLength
            .Focus()
            .SelectionStart = iSelectionStart
            .SelectionLength = iSelectionLength
        End With
        ' Shows the menu for this form at the click point, relative to the clicked picture.
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picLogName_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picLogName.MouseDown
        With cmbLogName
            Dim iSelectionStart As Integer = .SelectionStart
            Dim iSelectionLength As Integer = .SelectionLength
            .Focus()
            .SelectionStart = iSelectionStart
            .SelectionLength = iSelectionLength
        End With
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    ''' <summary>
    ''' This handler is wired to picCategory and focuses the category box.
    ''' </summary>
    Private Sub picEventCode_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picCategory.MouseDown
        txtCategory.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picFilterFrom_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picFilterFrom.MouseDown
        txtFilterFrom.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picFilterTo_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picFilterTo.MouseDown
        txtFilterTo.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picRemoteMachine_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picRemoteMachine.MouseDown
        txtRemoteMachine.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picSourceName_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSourceName.MouseDown
        txtSourceName.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub txtFilterFrom_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFilterFrom.GotFocus
        ' Selecting all on focus lets a typed or inserted date replace the old value.
        txtFilterFrom.SelectAll()
    End Sub

    Private Sub txtFilterTo_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFilterTo.GotFocus
        txtFilterTo.SelectAll()
    End Sub

    Private Sub frmCommandReadEventLog_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Initial focus goes to Cancel, not to the first input field.
        cmdCancel.Focus()
    End Sub
End Class
