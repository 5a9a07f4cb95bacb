' Handles the job-ticket form's interactive and helper events: the Remove-row clear buttons and
' tab-caption markers, the Interactive page's read, save, add and remove of single ticket
' variables, the picture-box helpers that focus a field and pop up ContextPopupMenu(Me) at the
' click point, and the FILE/DATABASE mode switch. Each change the Interactive page makes to a
' ticket goes through a Ticket* call that takes txtJobTicket's text and the current variable name,
' and is then followed by ImportVarNames. The two mode radios decide which pages and fields are
' usable. DATABASE mode fills the ticket list through LoadTickets and re-imports variable names
' whenever a ticket is picked, while FILE mode empties that list and leaves importing to the
' Import button.
Partial Public Class frmCommandJobTicket
    Inherits System.Windows.Forms.Form

    ' Clear the entire Variable Row
    Private Sub cmdAddClear5_Click(sender As System.Object, e As System.EventArgs) Handles cmdAddClear5.Click
        ' Both boxes of row 5 are emptied. The text is set to empty strings, so any "" comparisons
        ' made on these fields later see the row as blank.
        txtAddVar5.Text = ""
        txtAddValue5.Text = ""
    End Sub

    ''' <summary>
    ''' SelectedIndexChanged sets the star unconditionally, even when a Clear button sets the index
    ''' to -1. Only the TextChanged handler below can return the caption to plain "Var1", once the
    ''' combo's text is empty.
    ''' </summary>
    Private Sub cmbRemoveVar1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbRemoveVar1.SelectedIndexChanged
        pageRemove1.Text = "Var1*"
    End Sub

    Private Sub cmbRemoveVar1_TextChanged(sender As System.Object, e As System.EventArgs) Handles cmbRemoveVar1.TextChanged
        ' The starred caption marks a Remove tab whose variable box holds any text, whether typed
        ' or picked. An empty box gives the bare caption, so a glance at the tab strip shows which
        ' rows are in use.
        If cmbRemoveVar1.Text = "" Then
            pageRemove1.Text = "Var1"
        Else
            pageRemove1.Text = "Var1*"
        End If
    End Sub

    ''' <summary>
    ''' Same marker rule as row 1, applied to the second Remove tab.
    ''' </summary>
    Private Sub cmbRemoveVar2_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbRemoveVar2.SelectedIndexChanged
        pageRemove2.Text = "Var2*"
    End Sub

    Private Sub cmbRemoveVar2_TextChanged(sender As System.Object, e As System.EventArgs) Handles cmbRemoveVar2.TextChanged
        ' Empty text restores "Var2"; any other text, including whitespace only, keeps the star.
        If cmbRemoveVar2.Text = "" Then
            pageRemove2.Text = "Var2"
        Else
            pageRemove2.Text = "Var2*"
        End If
    End Sub

    ''' <summary>
    ''' Same marker rule as row 1, applied to the third Remove tab.
    ''' </summary>
    Private Sub cmbRemoveVar3_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbRemoveVar3.SelectedIndexChanged
        pageRemove3.Text = "Var3*"
    End Sub

    Private Sub cmbRemoveVar3_TextChanged(sender As System.Object, e As System.EventArgs) Handles cmbRemoveVar3.TextChanged
        ' Empty text restores "Var3"; any other text, including whitespace only, keeps the star.
        If cmbRemoveVar3.Text = "" Then
            pageRemove3.Text = "Var3"
        Else
            pageRemove3.Text = "Var3*"
        End If
    End Sub

    ''' <summary>
    ''' Same marker rule as row 1, applied to the fourth Remove tab.
    ''' </summary>
    Private Sub cmbRemoveVar4_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbRemoveVar4.SelectedIndexChanged
        pageRemove4.Text = "Var4*"
    End Sub

    Private Sub cmbRemoveVar4_TextChanged(sender As System.Object, e As System.EventArgs) Handles cmbRemoveVar4.TextChanged
        ' Empty text restores "Var4"; any other text, including whitespace only, keeps the star.
        If cmbRemoveVar4.Text = "" Then
            pageRemove4.Text = "Var4"
        Else
            pageRemove4.Text = "Var4*"
        End If
    End Sub

    ''' <summary>
    ''' Same marker rule as row 1, applied to the fifth Remove tab.
    ''' </summary>
    Private Sub cmbRemoveVar5_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbRemoveVar5.SelectedIndexChanged
        pageRemove5.Text = "Var5*"
    End Sub

    Private Sub cmbRemoveVar5_TextChanged(sender As System.Object, e As System.EventArgs) Handles cmbRemoveVar5.TextChanged
        ' Empty text restores "Var5"; any other text, including whitespace only, keeps the star.
        If cmbRemoveVar5.Text = "" Then
            pageRemove5.Text = "Var5"
        Else
            pageRemove5.Text = "Var5*"
        End If
    End Sub

    ''' <summary>
    ''' Clearing is done only by deselecting, so the caption change depends on the resulting
    ''' SelectedIndexChanged and TextChanged events rather than on a direct caption write.
    ''' </summary>
    Private Sub cmdRemoveClear1_Click(sender As Object, e As System.EventArgs) Handles cmdRemoveClear1.Click
        ' An index of -1 means no item is selected. The items themselves stay in the list, so the
        ' user can pick one again.
        cmbRemoveVar1.SelectedIndex = -1
    End Sub

    Private Sub cmdRemoveClear2_Click(sender As Object, e As System.EventArgs) Handles cmdRemoveClear2.Click
        cmbRemoveVar2.SelectedIndex = -1
    End Sub

    Private Sub cmdRemoveClear3_Click(sender As Object, e As System.EventArgs) Handles cmdRemoveClear3.Click
        cmbRemoveVar3.SelectedIndex = -1
    End Sub

    Private Sub cmdRemoveClear4_Click(sender As Object, e As System.EventArgs) Handles cmdRemoveClear4.Click
        cmbRemoveVar4.SelectedIndex = -1
    End Sub

    Private Sub cmdRemoveClear5_Click(sender As Object, e As System.EventArgs) Handles cmdRemoveClear5.Click
        cmbRemoveVar5.SelectedIndex = -1
    End Sub

    Private Sub cmdImportJobticket_Click(sender As System.Object, e As System.EventArgs) Handles cmdImportJobticket.Click
        ' The message appears only when ImportVarNames returns True. The count it shows is read
        ' from cmbReadTicketVar1's items after that call, so it reports whatever that list holds
        ' at that moment.
        If ImportVarNames() = True Then MessageBox.Show(Me.cmbReadTicketVar1.Items.Count.ToString & " variables imported from jobticket file.", "Import Complete", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub cmbInteractiveVariable_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbInteractiveVariable.SelectedIndexChanged
        ' The value box is refilled on each selection change. It shows GetTicketVariable's result
        ' for the ticket named in txtJobTicket and the variable now shown in the combo, with True
        ' passed as the last argument.
        Me.txtInteractiveValue.Text = GetTicketVariable(Me.txtJobTicket.Text, Me.cmbInteractiveVariable.Text, True)
    End Sub

    Private Sub cmdInteractiveSave_Click(sender As System.Object, e As System.EventArgs) Handles cmdInteractiveSave.Click
        ' Nothing is written unless the user answers Yes. The variable name in the prompt is the
        ' combo's current text, which may be typed rather than picked.
        If (MessageBox.Show("Are you sure you want to save variable [" & Me.cmbInteractiveVariable.Text & "]?", "Save", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes) Then
            TicketWriteValue(Me.txtJobTicket.Text, Me.cmbInteractiveVariable.Text, Me.txtInteractiveValue.Text, True)
            ' The names are re-imported after the write, and the Boolean result is discarded here,
            ' unlike in the Import button handler.
            Call ImportVarNames()
        End If
    End Sub

    Private Sub cmdInteractiveAdd_Click(sender As Object, e As EventArgs) Handles cmdInteractiveAdd.Click
        ' InputBox returns an empty string on Cancel, so cancelling the name prompt and leaving it
        ' blank both end up in the exit below.
        Dim sVarName As String = InputBox("Variable Name :", "Add Variable")
        If sVarName = "" Then Exit Sub
        ' A cancelled or blank value prompt does not stop the add: the variable is still added
        ' with an empty value.
        Dim sVarValue As String = InputBox("Value :", "Add Variable")
        TicketAddValue(Me.txtJobTicket.Text, sVarName, sVarValue, True)
        Call ImportVarNames()
        ' The new name is put in the combo only after ImportVarNames runs, so it is written into
        ' the combo after the import call rather than before.
        Me.cmbInteractiveVariable.Text = sVarName
    End Sub

    Private Sub cmdInteractiveRemove_Click(sender As Object, e As EventArgs) Handles cmdInteractiveRemove.Click
        ' Nothing is removed unless the user answers Yes. The name sent for removal is the combo's
        ' current text.
        If (MessageBox.Show("Are you sure you want to remove variable [" & Me.cmbInteractiveVariable.Text & "]?", "Remove", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes) Then
            TicketRemoveValue(Me.txtJobTicket.Text, Me.cmbInteractiveVariable.Text, True)
            Call ImportVarNames()
            ' The value box is emptied because the variable it showed was just removed. The combo
            ' text is left as it is.
            Me.txtInteractiveValue.Text = ""
        End If
    End Sub

    Private Sub picReadVar1_MouseDown(sender As Object, e As MouseEventArgs) Handles picReadVar1.MouseDown
        Dim oCombo As ComponentFactory.Krypton.Toolkit.KryptonComboBox = Me.cmbReadTicketVar1
        ' Focus can change the selection in the combo's edit part, so the start and length are
        ' captured first and written back afterwards. This leaves the caret or selection where the
        ' user had it while the popup menu is open.
        Dim iStart As Integer = oCombo.SelectionStart
        Dim iLength As Integer = oCombo.SelectionLength
        oCombo.Focus()
        oCombo.SelectionStart = iStart
        oCombo.SelectionLength = iLength
        ' e.Location is in the clicked picture's own coordinates, which matches passing that
        ' picture as the control the menu is shown against. The menu therefore opens at the click
        ' point.
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picReadVar2_MouseDown(sender As Object, e As MouseEventArgs) Handles picReadVar2.MouseDown
        ' The same save, focus, restore and popup sequence as for read row 1, targeting the second
        ' read combo.
        Dim oCombo As ComponentFactory.Krypton.Toolkit.KryptonComboBox = Me.cmbReadJobticketVar2
        Dim iStart As Integer = oCombo.SelectionStart
        Dim iLength As Integer = oCombo.SelectionLength
        oCombo.Focus()
        oCombo.SelectionStart = iStart
        oCombo.SelectionLength = iLength
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picReadVar3_MouseDown(sender As Object, e As MouseEventArgs) Handles picReadVar3.MouseDown
        ' The same sequence for the third read combo.
        Dim oCombo As ComponentFactory.Krypton.Toolkit.KryptonComboBox = Me.cmbReadJobticketVar3
        Dim iStart As Integer = oCombo.SelectionStart
        Dim iLength As Integer = oCombo.SelectionLength
        oCombo.Focus()
        oCombo.SelectionStart = iStart
        oCombo.SelectionLength = iLength
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picReadVar4_MouseDown(sender As Object, e As MouseEventArgs) Handles picReadVar4.MouseDown
        ' The same sequence for the fourth read combo.
        Dim oCombo As ComponentFactory.Krypton.Toolkit.KryptonComboBox = Me.cmbReadJobticketVar4
        Dim iStart As Integer = oCombo.SelectionStart
        Dim iLength As Integer = oCombo.SelectionLength
        oCombo.Focus()
        oCombo.SelectionStart = iStart
        oCombo.SelectionLength = iLength
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picReadVar5_MouseDown(sender As Object, e As MouseEventArgs) Handles picReadVar5.MouseDown
        ' The same sequence for the fifth read combo.
        Dim oCombo As ComponentFactory.Krypton.Toolkit.KryptonComboBox = Me.cmbReadJobticketVar5
        Dim iStart As Integer = oCombo.SelectionStart
        Dim iLength As Integer = oCombo.SelectionLength
        oCombo.Focus()
        oCombo.SelectionStart = iStart
        oCombo.SelectionLength = iLength
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picWriteVar1_MouseDown(sender As Object, e As MouseEventArgs) Handles picWriteVar1.MouseDown
        ' The write-variable combos use the same selection-preserving sequence as the read combos.
        Dim oCombo As ComponentFactory.Krypton.Toolkit.KryptonComboBox = Me.cmbWriteJobticketVar1
        Dim iStart As Integer = oCombo.SelectionStart
        Dim iLength As Integer = oCombo.SelectionLength
        oCombo.Focus()
        oCombo.SelectionStart = iStart
        oCombo.SelectionLength = iLength
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picWriteVar2_MouseDown(sender As Object, e As MouseEventArgs) Handles picWriteVar2.MouseDown
        Dim oCombo As ComponentFactory.Krypton.Toolkit.KryptonComboBox = Me.cmbWriteJobticketVar2
        Dim iStart As Integer = oCombo.SelectionStart
        Dim iLength As Integer = oCombo.SelectionLength
        oCombo.Focus()
        oCombo.SelectionStart = iStart
        oCombo.SelectionLength = iLength
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picWriteVar3_MouseDown(sender As Object, e As MouseEventArgs) Handles picWriteVar3.MouseDown
        Dim oCombo As ComponentFactory.Krypton.Toolkit.KryptonComboBox = Me.cmbWriteJobticketVar3
        Dim iStart As Integer = oCombo.SelectionStart
        Dim iLength As Integer = oCombo.SelectionLength
        oCombo.Focus()
        oCombo.SelectionStart = iStart
        oCombo.SelectionLength = iLength
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picWriteVar4_MouseDown(sender As Object, e As MouseEventArgs) Handles picWriteVar4.MouseDown
        Dim oCombo As ComponentFactory.Krypton.Toolkit.KryptonComboBox = Me.cmbWriteJobticketVar4
        Dim iStart As Integer = oCombo.SelectionStart
        Dim iLength As Integer = oCombo.SelectionLength
        oCombo.Focus()
        oCombo.SelectionStart = iStart
        oCombo.SelectionLength = iLength
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picWriteVar5_MouseDown(sender As Object, e As MouseEventArgs) Handles picWriteVar5.MouseDown
        Dim oCombo As ComponentFactory.Krypton.Toolkit.KryptonComboBox = Me.cmbWriteJobticketVar5
        Dim iStart As Integer = oCombo.SelectionStart
        Dim iLength As Integer = oCombo.SelectionLength
        oCombo.Focus()
        oCombo.SelectionStart = iStart
        oCombo.SelectionLength = iLength
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picWriteValue1_MouseDown(sender As Object, e As MouseEventArgs) Handles picWriteValue1.MouseDown
        ' For these text boxes only focus is moved before the menu opens. No selection is saved or
        ' restored, unlike the combo handlers.
        Me.txtWriteValue1.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picWriteValue2_MouseDown(sender As Object, e As MouseEventArgs) Handles picWriteValue2.MouseDown
        Me.txtWriteValue2.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picWriteValue3_MouseDown(sender As Object, e As MouseEventArgs) Handles picWriteValue3.MouseDown
        Me.txtWriteValue3.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picWriteValue4_MouseDown(sender As Object, e As MouseEventArgs) Handles picWriteValue4.MouseDown
        Me.txtWriteValue4.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picWriteValue5_MouseDown(sender As Object, e As MouseEventArgs) Handles picWriteValue5.MouseDown
        Me.txtWriteValue5.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picAddVar1_MouseDown(sender As Object, e As MouseEventArgs) Handles picAddVar1.MouseDown
        ' The Add page's name boxes follow the focus-then-popup pattern of the write-value boxes.
        Me.txtAddVar1.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picAddVar2_MouseDown(sender As Object, e As MouseEventArgs) Handles picAddVar2.MouseDown
        Me.txtAddVar2.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picAddVar3_MouseDown(sender As Object, e As MouseEventArgs) Handles picAddVar3.MouseDown
        Me.txtAddVar3.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picAddVar4_MouseDown(sender As Object, e As MouseEventArgs) Handles picAddVar4.MouseDown
        Me.txtAddVar4.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picAddVar5_MouseDown(sender As Object, e As MouseEventArgs) Handles picAddVar5.MouseDown
        Me.txtAddVar5.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picAddValue1_MouseDown(sender As Object, e As MouseEventArgs) Handles picAddValue1.MouseDown
        ' The Add page's value boxes follow the same focus-then-popup pattern.
        Me.txtAddValue1.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picAddValue2_MouseDown(sender As Object, e As MouseEventArgs) Handles picAddValue2.MouseDown
        Me.txtAddValue2.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picAddValue3_MouseDown(sender As Object, e As MouseEventArgs) Handles picAddValue3.MouseDown
        Me.txtAddValue3.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picAddValue4_MouseDown(sender As Object, e As MouseEventArgs) Handles picAddValue4.MouseDown
        Me.txtAddValue4.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picAddValue5_MouseDown(sender As Object, e As MouseEventArgs) Handles picAddValue5.MouseDown
        Me.txtAddValue5.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picRemoveVar1_MouseDown(sender As Object, e As MouseEventArgs) Handles picRemoveVar1.MouseDown
        ' The Remove combos restore the selection after focusing, like the read and write combos,
        ' because focusing can alter the edit text's selection.
        Dim oCombo As ComponentFactory.Krypton.Toolkit.KryptonComboBox = Me.cmbRemoveVar1
        Dim iStart As Integer = oCombo.SelectionStart
        Dim iLength As Integer = oCombo.SelectionLength
        oCombo.Focus()
        oCombo.SelectionStart = iStart
        oCombo.SelectionLength = iLength
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picRemoveVar2_MouseDown(sender As Object, e As MouseEventArgs) Handles picRemoveVar2.MouseDown
        Dim oCombo As ComponentFactory.Krypton.Toolkit.KryptonComboBox = Me.cmbRemoveVar2
        Dim iStart As Integer = oCombo.SelectionStart
        Dim iLength As Integer = oCombo.SelectionLength
        oCombo.Focus()
        oCombo.SelectionStart = iStart
        oCombo.SelectionLength = iLength
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picRemoveVar3_MouseDown(sender As Object, e As MouseEventArgs) Handles picRemoveVar3.MouseDown
        Dim oCombo As ComponentFactory.Krypton.Toolkit.KryptonComboBox = Me.cmbRemoveVar3
        Dim iStart As Integer = oCombo.SelectionStart
        Dim iLength As Integer = oCombo.SelectionLength
        oCombo.Focus()
        oCombo.SelectionStart = iStart
        oCombo.SelectionLength = iLength
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picRemoveVar4_MouseDown(sender As Object, e As MouseEventArgs) Handles picRemoveVar4.MouseDown
        Dim oCombo As ComponentFactory.Krypton.Toolkit.KryptonComboBox = Me.cmbRemoveVar4
        Dim iStart As Integer = oCombo.SelectionStart
        Dim iLength As Integer = oCombo.SelectionLength
        oCombo.Focus()
        oCombo.SelectionStart = iStart
        oCombo.SelectionLength = iLength
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picRemoveVar5_MouseDown(sender As Object, e As MouseEventArgs) Handles picRemoveVar5.MouseDown
        Dim oCombo As ComponentFactory.Krypton.Toolkit.KryptonComboBox = Me.cmbRemoveVar5
        Dim iStart As Integer = oCombo.SelectionStart
        Dim iLength As Integer = oCombo.SelectionLength
        oCombo.Focus()
        oCombo.SelectionStart = iStart
        oCombo.SelectionLength = iLength
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picJobticket_MouseDown(sender As Object, e As MouseEventArgs) Handles picJobticket.MouseDown
        ' txtJobTicket is a KryptonComboBox, so it gets the selection-preserving sequence rather
        ' than the plain focus used for text boxes.
        Dim oCombo As ComponentFactory.Krypton.Toolkit.KryptonComboBox = Me.txtJobTicket
        Dim iStart As Integer = oCombo.SelectionStart
        Dim iLength As Integer = oCombo.SelectionLength
        oCombo.Focus()
        oCombo.SelectionStart = iStart
        oCombo.SelectionLength = iLength
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub optFILE_CheckedChanged(sender As Object, e As EventArgs) Handles optFILE.CheckedChanged
        ' CheckedChanged fires both for the radio being checked and for the one being unchecked,
        ' so the settings are applied only on the newly checked side.
        If Me.optFILE.Checked = True Then
            Me.cmdBrowseJobticket.Enabled = True
            Me.cmdImportJobticket.Enabled = True
            Me.pageWrite.Visible = True
            Me.pageAdd.Visible = True
            Me.pageRemove.Visible = True
            Me.pageInteractive.Visible = True
            ' File mode offers the write, add, remove and interactive pages and hides the
            ' send-file page. This is the exact inverse of the database branch below.
            Me.pageSendFile.Visible = False

            Me.picTicketID.Enabled = False
            Me.txtTicketID.Enabled = False
            Me.lblTicketID.Enabled = False
            Me.chkCloseTicket.Enabled = False
            ' The close-ticket box is also unchecked, not just disabled, so a choice made in
            ' database mode does not carry over while it is greyed out.
            Me.chkCloseTicket.Checked = False

            Me.picFeedback.Enabled = False
            Me.lblFeedback.Enabled = False
            Me.txtFeedback.Enabled = False
            ' Any tickets listed in database mode are dropped and the text is blanked, so no
            ' database entry remains as the file path.
            Me.txtJobTicket.Items.Clear()
            Me.txtJobTicket.Text = ""

            Me.panelRetries.Enabled = False

        End If
    End Sub

    Private Sub optDATABASE_CheckedChanged(sender As Object, e As EventArgs) Handles optDATABASE.CheckedChanged
        ' Only the radio that becomes checked applies its settings. The database branch leaves
        ' chkCloseTicket's checked state as it was.
        If Me.optDATABASE.Checked = True Then
            Me.cmdBrowseJobticket.Enabled = False
            Me.cmdImportJobticket.Enabled = False
            Me.pageWrite.Visible = False
            Me.pageAdd.Visible = False
            Me.pageRemove.Visible = False
            Me.pageInteractive.Visible = False
            Me.pageSendFile.Visible = True

            Me.picTicketID.Enabled = True
            Me.txtTicketID.Enabled = True
            Me.lblTicketID.Enabled = True
            Me.chkCloseTicket.Enabled = True

            Me.picFeedback.Enabled = True
            Me.lblFeedback.Enabled = True
            Me.txtFeedback.Enabled = True

            Me.panelRetries.Enabled = True

            ' LoadTickets runs last, after the ticket and feedback controls and the retries panel
            ' have been enabled.
            LoadTickets()

        End If
    End Sub

    Private Sub txtJobTicket_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtJobTicket.SelectedIndexChanged
        ' Picking a ticket triggers a variable import only in database mode. In file mode the
        ' Import button, which only file mode enables, does that job.
        If optDATABASE.Checked Then ImportVarNames()
    End Sub

    Private Sub picTicketID_MouseDown(sender As Object, e As MouseEventArgs) Handles picTicketID.MouseDown
        ' The ticket ID and feedback helpers focus their text box before showing the shared popup,
        ' with no selection handling.
        Me.txtTicketID.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picFeedback_MouseDown(sender As Object, e As MouseEventArgs) Handles picFeedback.MouseDown
        Me.txtFeedback.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    ' WEBfile
    Private Sub picWEBfile_MouseDown(sender As Object, e As MouseEventArgs) Handles picWEBfile.MouseDown
        Me.txtWEBfile.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub cmdBrowseWEBfile_Click(sender As Object, e As EventArgs) Handles cmdBrowseWEBfile.Click
        With Me.OpenFileDialog
            ' A path holding "<" is not opened in the dialog, because "<" is an invalid path
            ' character and Path.GetDirectoryName throws on it under .NET Framework. Note that And
            ' evaluates both sides, so IndexOfAny runs even on empty text.
            If Me.txtWEBfile.Text <> "" And Me.txtWEBfile.Text.IndexOfAny(System.IO.Path.GetInvalidPathChars()) < 0 Then
                ' For example, "C:\out\page.htm" opens the dialog in "C:\out" with "page.htm"
                ' preselected. A bare file name gives an empty directory.
                .InitialDirectory = System.IO.Path.GetDirectoryName(Me.txtWEBfile.Text)
                .FileName = System.IO.Path.GetFileName(Me.txtWEBfile.Text)
            Else
                ' Only the file name is reset on this path. InitialDirectory keeps whatever value
                ' the dialog already held.
                .FileName = ""
            End If
            ' The text box changes only on OK. A cancelled dialog leaves the typed path untouched.
            If .ShowDialog = DialogResult.OK Then
                Me.txtWEBfile.Text = .FileName
            End If
        End With
    End Sub

    ' WEBfileDescription
    Private Sub picWEBfileDescription_MouseDown(sender As Object, e As MouseEventArgs) Handles picWEBfileDescription.MouseDown
        Me.txtWEBfileDescription.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picWEBroot_MouseDown(sender As Object, e As MouseEventArgs) Handles picWEBroot.MouseDown
        Me.txtWEBroot.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub cmdBrowseWEBroot_Click(sender As Object, e As EventArgs) Handles cmdBrowseWEBroot.Click
        With Me.FolderBrowserDialog1
            ' Only "<" is screened here; any other text is passed straight to the dialog as the
            ' starting folder. As with the file browse, And evaluates both conditions even when
            ' the text is empty.
            If Me.txtWEBroot.Text <> "" And Not Me.txtWEBroot.Text.Contains("<") Then
                .SelectedPath = Me.txtWEBroot.Text
            End If
            ' The folder text is replaced only on OK. Cancel keeps the current root.
            If .ShowDialog = DialogResult.OK Then
                Me.txtWEBroot.Text = .SelectedPath
            End If
        End With
    End Sub

    Private Sub picRetries_MouseDown(sender As Object, e As MouseEventArgs) Handles picRetries.MouseDown
        ' The retries helper focuses txtRetries before showing the shared popup, in the same way
        ' as the other text-box helpers.
        Me.txtRetries.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub
End Class
