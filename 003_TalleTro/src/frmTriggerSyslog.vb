''' <summary>
''' Lets the user configure a syslog trigger and keeps the whole configuration in setupData, a
''' single string of sixteen fields joined by MASTER_SEP_5. The caller may fill setupData before
''' showing the form, and on load it is split to restore the checkbox, text boxes and combo boxes.
''' On OK the same fields are rebuilt in the same order, and DialogResult is set to OK so the caller
''' can read setupData back. The combo boxes list "&lt;name&gt;" entries for every variable in
''' gVariables and gVariablesShared. The picture-box handlers open a shared popup menu next to the
''' matching text box.
''' </summary>
Public Class frmTriggerSyslog
    ''' <summary>
    ''' Field order: 0 receive-all flag, 1–4 source, facility, severity and message text, 5–10
    ''' variable combos, 11 always empty, 12–13 code text, 14–15 code combos.
    ''' </summary>
    Public setupData As String = ""
    Private Sub frmTriggerSyslog_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

        Try

            ' Combos are filled before setupData is restored, because a saved combo value is only
            ' applied when it is already in the list.
            If gVariables IsNot Nothing Then
                Dim aVariable As clsVariable
                For Each aVariable In gVariables
                    cmbSource.Items.Add("<" & aVariable.varName & ">")
                    cmbHostname.Items.Add("<" & aVariable.varName & ">")
                    cmbMessage.Items.Add("<" & aVariable.varName & ">")
                    cmbFacility.Items.Add("<" & aVariable.varName & ">")
                    cmbSeverity.Items.Add("<" & aVariable.varName & ">")
                    cmbTimestamp.Items.Add("<" & aVariable.varName & ">")
                    cmbFacilityCode.Items.Add("<" & aVariable.varName & ">")
                    cmbSeverityCode.Items.Add("<" & aVariable.varName & ">")
                Next
            End If
            If gVariablesShared IsNot Nothing Then
                For Each aVariable As clsVariable In gVariablesShared
                    cmbSource.Items.Add("<" & aVariable.varName & ">")
                    cmbHostname.Items.Add("<" & aVariable.varName & ">")
                    cmbMessage.Items.Add("<" & aVariable.varName & ">")
                    cmbFacility.Items.Add("<" & aVariable.varName & ">")
                    cmbSeverity.Items.Add("<" & aVariable.varName & ">")
                    cmbTimestamp.Items.Add("<" & aVariable.varName & ">")
                    cmbFacilityCode.Items.Add("<" & aVariable.varName & ">")
                    cmbSeverityCode.Items.Add("<" & aVariable.varName & ">")
                Next
            End If
            ' Any exception, such as a saved string with fewer than sixteen fields, silently ends
            ' the restore. Fields set before that point keep their values.
            If setupData <> "" Then
                ' CompareMethod.Text makes matching of the separator case-insensitive.
                Dim data() As String = Split(setupData, MASTER_SEP_5, , CompareMethod.Text)
                ' The string "1" or "0" converts implicitly to True or False. Setting Checked also
                ' raises chkReceiveAll_CheckedChanged, which enables or disables the source
                ' controls.
                If data(0) <> "" Then chkReceiveAll.Checked = data(0)
                txtSource.Text = data(1)
                txtFacility.Text = data(2)
                txtSeverity.Text = data(3)
                txtMessage.Text = data(4)
                ' A saved variable that no longer exists in either list is skipped, so that combo
                ' stays blank and saves as empty.
                If data(5) <> "" Then If cmbSource.Items.Contains(data(5)) Then cmbSource.Text = data(5)
                If data(6) <> "" Then If cmbHostname.Items.Contains(data(6)) Then cmbHostname.Text = data(6)
                If data(7) <> "" Then If cmbMessage.Items.Contains(data(7)) Then cmbMessage.Text = data(7)
                If data(8) <> "" Then If cmbFacility.Items.Contains(data(8)) Then cmbFacility.Text = data(8)
                If data(9) <> "" Then If cmbSeverity.Items.Contains(data(9)) Then cmbSeverity.Text = data(9)
                If data(10) <> "" Then If cmbTimestamp.Items.Contains(data(10)) Then cmbTimestamp.Text = data(10)
                ' Index 11 is skipped because cmdOk_Click only writes a bare separator there.
                txtFacilityCode.Text = data(12)
                txtSeverityCode.Text = data(13)
                If data(14) <> "" Then If cmbFacilityCode.Items.Contains(data(14)) Then cmbFacilityCode.Text = data(14)
                If data(15) <> "" Then If cmbSeverityCode.Items.Contains(data(15)) Then cmbSeverityCode.Text = data(15)
            End If

        Catch ex As Exception

        End Try

    End Sub
    Private Sub cmdOk_Click(sender As System.Object, e As System.EventArgs) Handles cmdOk.Click
        ' A specific source host is required unless "Receive All" is checked.
        If chkReceiveAll.Checked = False And txtSource.Text = "" Then
            MessageBox.Show("You must configure a hostname or select ""Receive All""!", "No Hostname Configured", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Appends must stay in the same order as the indexes read in the Load handler, or fields
        ' would shift on the next load.
        setupData = ""
        If chkReceiveAll.Checked = True Then
            setupData &= "1" & MASTER_SEP_5
        Else
            setupData &= "0" & MASTER_SEP_5
        End If
        setupData &= txtSource.Text & MASTER_SEP_5
        setupData &= txtFacility.Text & MASTER_SEP_5
        setupData &= txtSeverity.Text & MASTER_SEP_5
        setupData &= txtMessage.Text & MASTER_SEP_5
        setupData &= cmbSource.Text & MASTER_SEP_5
        setupData &= cmbHostname.Text & MASTER_SEP_5
        setupData &= cmbMessage.Text & MASTER_SEP_5
        setupData &= cmbFacility.Text & MASTER_SEP_5
        setupData &= cmbSeverity.Text & MASTER_SEP_5
        setupData &= cmbTimestamp.Text & MASTER_SEP_5
        ' Writes the empty field at index 11 so the code fields land at indexes 12–15.
        setupData &= MASTER_SEP_5
        setupData &= txtFacilityCode.Text & MASTER_SEP_5
        setupData &= txtSeverityCode.Text & MASTER_SEP_5
        setupData &= cmbFacilityCode.Text & MASTER_SEP_5
        setupData &= cmbSeverityCode.Text
        ' Setting DialogResult closes a modal dialog. OK tells the caller that setupData holds the
        ' new configuration.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        ' Abort rather than Cancel is what the caller receives, and setupData is left unchanged.
        Me.DialogResult = Windows.Forms.DialogResult.Abort
    End Sub
    Private Sub chkReceiveAll_CheckedChanged(sender As Object, e As EventArgs) Handles chkReceiveAll.CheckedChanged
        ' With "Receive All" checked, the source host is ignored, so its editor and popup trigger
        ' are disabled.
        picSource.Enabled = Not chkReceiveAll.Checked
        txtSource.Enabled = Not chkReceiveAll.Checked
    End Sub
    Private Sub picFacility_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picFacility.MouseDown
        ' The matching text box takes focus before the popup is shown at the click point, relative
        ' to the clicked picture box. The same pattern repeats for each picture-box handler below.
        txtFacility.Focus()
        Dim acontextPopup = ManagerContextPopupMenu(Me)
        acontextPopup.Show(CType(sender, Control), e.Location)
    End Sub
    Private Sub picMessage_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picMessage.MouseDown
        txtMessage.Focus()
        Dim acontextPopup = ManagerContextPopupMenu(Me)
        acontextPopup.Show(CType(sender, Control), e.Location)
    End Sub
    Private Sub picSeverity_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSeverity.MouseDown
        txtSeverity.Focus()
        Dim acontextPopup = ManagerContextPopupMenu(Me)
        acontextPopup.Show(CType(sender, Control), e.Location)
    End Sub
    Private Sub picSource_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSource.MouseDown
        txtSource.Focus()
        Dim acontextPopup = ManagerContextPopupMenu(Me)
        acontextPopup.Show(CType(sender, Control), e.Location)
    End Sub
    Private Sub picFacilityCode_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picFacilityCode.MouseDown
        txtFacilityCode.Focus()
        Dim acontextPopup = ManagerContextPopupMenu(Me)
        acontextPopup.Show(CType(sender, Control), e.Location)
    End Sub
    Private Sub picSeverityCode_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSeverityCode.MouseDown
        txtSeverityCode.Focus()
        Dim acontextPopup = ManagerContextPopupMenu(Me)
        acontextPopup.Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub cmdReset_Click(sender As Object, e As EventArgs) Handles cmdReset.Click
        ' Clears only the variable combo selections, so they save as empty fields. Text boxes and
        ' the checkbox keep their values.
        cmbFacility.SelectedItem = Nothing
        cmbFacilityCode.SelectedItem = Nothing
        cmbHostname.SelectedItem = Nothing
        cmbMessage.SelectedItem = Nothing
        cmbSeverity.SelectedItem = Nothing
        cmbSeverityCode.SelectedItem = Nothing
        cmbSource.SelectedItem = Nothing
        cmbTimestamp.SelectedItem = Nothing
    End Sub
End Class
