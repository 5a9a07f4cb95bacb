''' <summary>
''' Dialog that edits the settings of an SMS command through the shared gData array. On load it
''' fills the controls from gData entries 0 to 11, and on OK it rebuilds gData with twelve entries
''' in the same order, so both handlers must keep the same index layout. The function combo switches
''' between a send panel and a status panel. Two combos offer the user variables from gVariables and
''' gVariablesShared, wrapped in angle brackets, and can be reloaded while keeping the current
''' choice. Small picture controls move focus to their field and open the popup menu returned by
''' ContextPopupMenu.
''' </summary>
Public Class frmCommandSmsService

    Private Sub frmCommandSmsService_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'check if variables are defined. if not inform the user to define at least one user variable before using "set variable value" command
        If gVariables Is Nothing And gVariablesShared Is Nothing Then
            MessageBox.Show("There are no variables defined!" & vbNewLine & vbNewLine &
                            "Please define at least one user-defined variable!", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
        End If

        Call LoadVariables()

        ' An empty first entry leaves the combo's designer default in place instead of blanking
        ' it.
        If gData(0) <> "" Then cmbFunction.Text = gData(0)
        txtCustomerID.Text = gData(1)
        txtPassword.Text = gData(2)
        txtReferral.Text = gData(3)
        txtFromField.Text = gData(4)
        txtMobileNr.Text = gData(5)
        ' The message is stored on one entry with line breaks replaced by MASTER_SEP_9; this
        ' reverses what cmdOk_Click does to entry 6.
        txtMessage.Text = Replace(gData(6), MASTER_SEP_9, vbNewLine)

        cmbRequestReply.Text = gData(7)

        txtReplyMail.Text = gData(8)
        cmbVarName.Text = gData(9)

        txtSMSid.Text = gData(10)
        cmbVarNumID.Text = gData(11)


    End Sub

    Private Sub LoadVariables()
        Try
            ' Both combos get the same list, local variables first, then shared ones. A name
            ' present in both lists appears twice. Any exception is swallowed and can leave the
            ' lists partly filled.
            cmbVarName.Items.Clear()
            cmbVarNumID.Items.Clear()

            If gVariables IsNot Nothing Then
                For Each var As clsVariable In gVariables
                    cmbVarName.Items.Add("<" & var.varName & ">")
                    cmbVarNumID.Items.Add("<" & var.varName & ">")
                Next
            End If
            If gVariablesShared IsNot Nothing Then
                For Each var As clsVariable In gVariablesShared
                    cmbVarName.Items.Add("<" & var.varName & ">")
                    cmbVarNumID.Items.Add("<" & var.varName & ">")
                Next
            End If
        Catch ex As Exception
            'do nothing
        End Try
    End Sub

    Private Sub RefreshVariables()
        Try
            'refresh variables list of choice
            Dim str1 As String = cmbVarName.Text
            Dim str2 As String = cmbVarNumID.Text
            Call LoadVariables()
            ' A saved text is put back only if it was not empty and the reloaded list still
            ' contains it, for example after a variable was renamed the old name is dropped.
            If str1 <> "" And cmbVarName.Items.Contains(str1) Then cmbVarName.Text = str1
            If str2 <> "" And cmbVarNumID.Items.Contains(str2) Then cmbVarNumID.Text = str2
        Catch ex As Exception
            'do nothing
        End Try
    End Sub


    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        ' ReDim without Preserve discards the old entries; upper bound 11 gives the twelve slots
        ' read by the load handler.
        ReDim gData(11)

        gData(0) = cmbFunction.Text
        gData(1) = txtCustomerID.Text
        gData(2) = txtPassword.Text & "_$PW$_"
        gData(3) = txtReferral.Text
        gData(4) = txtFromField.Text
        gData(5) = txtMobileNr.Text
        ' Line breaks become MASTER_SEP_9 so the multi-line message fits into a single entry.
        gData(6) = Replace(txtMessage.Text, vbNewLine, MASTER_SEP_9)
        gData(7) = cmbRequestReply.Text
        gData(8) = txtReplyMail.Text
        gData(9) = cmbVarName.Text
        gData(10) = txtSMSid.Text
        gData(11) = cmbVarNumID.Text

        Me.DialogResult = DialogResult.OK

    End Sub

    Private Sub cmbFunction_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbFunction.SelectedIndexChanged

        ' Any text other than these two names leaves both panels as they were.
        Select Case cmbFunction.Text
            Case "SendSMS"
                panelGetSmsStatus.Visible = False
                panelSendSMS.Visible = True

            Case "GetSmsStatus"
                panelGetSmsStatus.Visible = True
                panelSendSMS.Visible = False

        End Select

    End Sub

    Private Sub cmdRefreshID_Click(sender As Object, e As EventArgs) Handles cmdRefreshID.Click
        ' Both reload buttons run the same refresh for the two variable combos.
        Me.RefreshVariables()
    End Sub

    Private Sub cmdReloadVariables_Click(sender As Object, e As EventArgs) Handles cmdReloadVariables.Click
        Me.RefreshVariables()
    End Sub

    Private Sub picCustomerID_MouseDown(sender As Object, e As MouseEventArgs) Handles picCustomerID.MouseDown
        ' The matching field gets focus before the menu opens at the click point, given relative
        ' to the picture control; the handlers below follow the same pattern.
        txtCustomerID.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picFromField_MouseDown(sender As Object, e As MouseEventArgs) Handles picFromField.MouseDown
        txtFromField.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picMessage_MouseDown(sender As Object, e As MouseEventArgs) Handles picMessage.MouseDown
        txtMessage.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picMobileNr_MouseDown(sender As Object, e As MouseEventArgs) Handles picMobileNr.MouseDown
        txtMobileNr.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picPassword_MouseDown(sender As Object, e As MouseEventArgs) Handles picPassword.MouseDown
        txtPassword.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picReferral_MouseDown(sender As Object, e As MouseEventArgs) Handles picReferral.MouseDown
        txtReferral.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picReplyMail_MouseDown(sender As Object, e As MouseEventArgs) Handles picReplyMail.MouseDown
        txtReplyMail.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picRequestReply_MouseDown(sender As Object, e As MouseEventArgs) Handles picRequestReply.MouseDown
        ' The selection is saved before Focus and set again afterwards, so the user's selection in
        ' the combo survives the focus change.
        With cmbRequestReply
            Dim start As Integer = .SelectionStart
            Dim length As Integer = .SelectionLength
            .Focus()
            .SelectionStart = start
            .SelectionLength = length
        End With
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picSMSid_MouseDown(sender As Object, e As MouseEventArgs) Handles picSMSid.MouseDown
        txtSMSid.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

End Class
