' Collects a workflow-command setting from the tabs of this dialog and, on OK, writes it into the
' shared gData string as positional fields joined by MASTER_SEP_5, then sets DialogResult for the
' caller. Each "Enabled" checkbox toggles an asterisk on its tab title, so the user can see which
' tabs take part. Picture-box clicks open popup menus, either cmInterval or the shared
' ContextPopupMenu(Me). Menu items fill txtScanInterval with templates, which fires
' txtScanInterval_TextChanged and updates the interval label. The hotfolder buttons maintain the
' item list of cmbHotfolder that cmdOk_Click later joins with semicolons, and the select-all menus
' call SetFixed, SetDays and SetHours.
#Region "Imports"

Imports System.IO

#End Region

Partial Public Class frmCommandSetWorkflow
  Inherits System.Windows.Forms.Form

  'Handles OK button, saves entered data
  Private Sub cmdOk_Click(sender As System.Object, e As System.EventArgs) Handles cmdOk.Click
    ' Holds the hotfolder field. It is built from the combo's items, or from its typed text when
    ' the list is empty.
    Dim sList As String = ""

    'Workflow (ThisFlow)
    If optCurrent.Checked Then gData = "THIS" & MASTER_SEP_5 Else gData = "OTHER" & MASTER_SEP_5 'this flow or other flow
    ' The workflow name is written even when "THIS" is chosen and cmbWorkflows is disabled, so
    ' field two is always present.
    gData = gData & cmbWorkflows.Text & MASTER_SEP_5               'Workflow

    'Enabled
    If chkEnabledEnabled.Checked = True Then gData = gData & "1" & MASTER_SEP_5 Else gData = gData & "0" & MASTER_SEP_5                    'Is the Enabled page active ?
    ' Three-way field: "1" for enable, "0" for disable, and "2" when neither option is checked.
    If optEnableEnable.Checked Then gData = gData & "1" & MASTER_SEP_5 Else If optEnableDisable.Checked Then gData = gData & "0" & MASTER_SEP_5 Else gData = gData & "2" & MASTER_SEP_5 'Enable(1) or disable(0) or otherwise(2) Workflow

    'Interval
    If chkEnabledInterval.Checked Then gData = gData & "1" & MASTER_SEP_5 Else gData = gData & "0" & MASTER_SEP_5    'Is interval enabled ?
    ' Written verbatim with no validation. It can be a number such as "20", a keyword such as
    ' "*FIXED*", or a date pattern from the interval menu.
    gData = gData & txtScanInterval.Text & MASTER_SEP_5                  'Interval

    'Stabletimer
    If chkEnabledStabletimer.Checked Then gData = gData & "1" & MASTER_SEP_5 Else gData = gData & "0" & MASTER_SEP_5 'Is stabletimer enabled ?
    gData = gData & txtStabletimer.Text & MASTER_SEP_5      'Stabletimer

    'Valid Run Days
    If chkEnabledRunDays.Checked Then gData = gData & "1" & MASTER_SEP_5 Else gData = gData & "0" & MASTER_SEP_5    'Is Valid Run Days enabled ?
    ' The seven day flags are packed into one field with no separators, Monday first, and a
    ' separator follows only Sunday. For example, Monday to Friday checked gives "1111100".
    If chkMonday.Checked Then gData = gData & "1" Else gData = gData & "0"     'Enable Monday
    If chkTuesday.Checked Then gData = gData & "1" Else gData = gData & "0"    'Enable Tuesday
    If chkWednesday.Checked Then gData = gData & "1" Else gData = gData & "0"  'Enable Wednesday
    If chkThursday.Checked Then gData = gData & "1" Else gData = gData & "0"   'Enable Thursday
    If chkFriday.Checked Then gData = gData & "1" Else gData = gData & "0"     'Enable Friday
    If chkSaturday.Checked Then gData = gData & "1" Else gData = gData & "0"   'Enable Saturday
    If chkSunday.Checked Then gData = gData & "1" & MASTER_SEP_5 Else gData = gData & "0" & MASTER_SEP_5    'Enable Sunday

    'Valid Run Hours
    If chkEnabledRunHours.Checked Then gData = gData & "1" & MASTER_SEP_5 Else gData = gData & "0" & MASTER_SEP_5    'Is Valid Run Hours enabled ?
    ' The 24 hour flags form one field in which character i stands for hour i. For example, only
    ' chk08 and chk09 checked gives eight "0", then "11", then fourteen "0".
    If chk00.Checked Then gData = gData & "1" Else gData = gData & "0"         'Enable 00:00-01:00
    If chk01.Checked Then gData = gData & "1" Else gData = gData & "0"         'Enable 01:00-02:00
    If chk02.Checked Then gData = gData & "1" Else gData = gData & "0"         'Enable 02:00-03:00
    If chk03.Checked Then gData = gData & "1" Else gData = gData & "0"         'Enable 03:00-04:00
    If chk04.Checked Then gData = gData & "1" Else gData = gData & "0"         'Enable 04:00-05:00
    If chk05.Checked Then gData = gData & "1" Else gData = gData & "0"         'Enable 05:00-06:00
    If chk06.Checked Then gData = gData & "1" Else gData = gData & "0"         'Enable 06:00-07:00
    If chk07.Checked Then gData = gData & "1" Else gData = gData & "0"         'Enable 07:00-08:00
    If chk08.Checked Then gData = gData & "1" Else gData = gData & "0"         'Enable 08:00-09:00
    If chk09.Checked Then gData = gData & "1" Else gData = gData & "0"         'Enable 09:00-10:00
    If chk10.Checked Then gData = gData & "1" Else gData = gData & "0"         'Enable 10:00-11:00
    If chk11.Checked Then gData = gData & "1" Else gData = gData & "0"         'Enable 11:00-12:00
    If chk12.Checked Then gData = gData & "1" Else gData = gData & "0"         'Enable 12:00-13:00
    If chk13.Checked Then gData = gData & "1" Else gData = gData & "0"         'Enable 13:00-14:00
    If chk14.Checked Then gData = gData & "1" Else gData = gData & "0"         'Enable 14:00-15:00
    If chk15.Checked Then gData = gData & "1" Else gData = gData & "0"         'Enable 15:00-16:00
    If chk16.Checked Then gData = gData & "1" Else gData = gData & "0"         'Enable 16:00-17:00
    If chk17.Checked Then gData = gData & "1" Else gData = gData & "0"         'Enable 17:00-18:00
    If chk18.Checked Then gData = gData & "1" Else gData = gData & "0"         'Enable 18:00-19:00
    If chk19.Checked Then gData = gData & "1" Else gData = gData & "0"         'Enable 19:00-20:00
    If chk20.Checked Then gData = gData & "1" Else gData = gData & "0"         'Enable 20:00-21:00
    If chk21.Checked Then gData = gData & "1" Else gData = gData & "0"         'Enable 21:00-22:00
    If chk22.Checked Then gData = gData & "1" Else gData = gData & "0"         'Enable 22:00-23:00
    If chk23.Checked Then gData = gData & "1" & MASTER_SEP_5 Else gData = gData & "0" & MASTER_SEP_5         'Enable 23:00-00:00

    'Fixed scheduling
    If chkEnabledFixed.Checked Then gData = gData & "1" & MASTER_SEP_5 Else gData = gData & "0" & MASTER_SEP_5
    ' The twelve fixed-minute flags form one field in which character i stands for minute 5*i. For
    ' example, only :15 and :45 checked gives "000100000100".
    If chkFS00.Checked Then gData = gData & "1" Else gData = gData & "0"          'Enable Fix :00
    If chkFS05.Checked Then gData = gData & "1" Else gData = gData & "0"          'Enable Fix :05
    If chkFS10.Checked Then gData = gData & "1" Else gData = gData & "0"          'Enable Fix :10
    If chkFS15.Checked Then gData = gData & "1" Else gData = gData & "0"          'Enable Fix :15
    If chkFS20.Checked Then gData = gData & "1" Else gData = gData & "0"          'Enable Fix :20
    If chkFS25.Checked Then gData = gData & "1" Else gData = gData & "0"          'Enable Fix :25
    If chkFS30.Checked Then gData = gData & "1" Else gData = gData & "0"          'Enable Fix :30
    If chkFS35.Checked Then gData = gData & "1" Else gData = gData & "0"          'Enable Fix :35
    If chkFS40.Checked Then gData = gData & "1" Else gData = gData & "0"          'Enable Fix :40
    If chkFS45.Checked Then gData = gData & "1" Else gData = gData & "0"          'Enable Fix :45
    If chkFS50.Checked Then gData = gData & "1" Else gData = gData & "0"          'Enable Fix :50
    If chkFS55.Checked Then gData = gData & "1" & MASTER_SEP_5 Else gData = gData & "0" & MASTER_SEP_5          'Enable Fix :55

    'Hotfolders
    If chkEnabledHotfolder.Checked Then gData = gData & "1" & MASTER_SEP_5 Else gData = gData & "0" & MASTER_SEP_5 'Is hotfolder checked ?

    'Loop over Hotfolders
    If cmbHotfolder.Items.Count > 0 Then
      sList = ""
      For Each it As Object In cmbHotfolder.Items
        sList = sList & it & ";"
      Next
      ' The trailing semicolon is removed only when there is exactly one item. Items "A" and "B"
      ' give "A;B;", while item "A" alone gives "A".
      If cmbHotfolder.Items.Count = 1 Then sList = sList.Substring(0, sList.Length - 1)
    Else
      ' With an empty list, whatever is typed in the combo is used as a single hotfolder, and it
      ' may be an empty string.
      sList = cmbHotfolder.Text
    End If

    ' The hotfolder list is one field. Its parts are joined by ";" rather than MASTER_SEP_5, so
    ' they stay inside that one field.
    gData = gData & sList & MASTER_SEP_5

    'Hotfolder Options
    If chkEnabledHotfolderOptions.Checked Then gData = gData & "1" & MASTER_SEP_5 Else gData = gData & "0" & MASTER_SEP_5 'Are hotfolder options enabled ?
    ' The four hotfolder options are each written as a separate "1"/"0" field, in the order
    ' subdirectories, locked files, hidden, single-file handling.
    If chkIncludeSubdir.Checked Then gData = gData & "1" & MASTER_SEP_5 Else gData = gData & "0" & MASTER_SEP_5 'Include Subdirectories TRUE/FALSE
    If chkAllowLockedFiles.Checked Then gData = gData & "1" & MASTER_SEP_5 Else gData = gData & "0" & MASTER_SEP_5 'AllowLockedFiles TRUE/FALSE
    If chkIncludeHidden.Checked Then gData = gData & "1" & MASTER_SEP_5 Else gData = gData & "0" & MASTER_SEP_5 'IncludeHidden TRUE/FALSE
    If chkSingleFileHandling.Checked Then gData = gData & "1" & MASTER_SEP_5 Else gData = gData & "0" & MASTER_SEP_5 'SingleFileHandling TRUE/FALSE

    'Filenames
    If chkEnabledFilter.Checked Then gData = gData & "1" & MASTER_SEP_5 Else gData = gData & "0" & MASTER_SEP_5 'Is file filter enabled ?
    ' The filter text is written as entered. It may have been filled by the frmEditFilter dialog
    ' opened from cmdREfilter_Click.
    gData = gData & txtFilter.Text & MASTER_SEP_5                'Filter

    'Sort Order
    If chkEnabledSortOrder.Checked Then gData = gData & "1" & MASTER_SEP_5 Else gData = gData & "0" & MASTER_SEP_5    'Is sort order enabled ?
    ' The options are checked in order, and "ZA" is the fallback. If none of the first five sort
    ' options is checked, the field is "ZA".
    If optSortOldestFirst.Checked Then gData = gData & "OLDEST" & MASTER_SEP_5 Else If optSortNewestFirst.Checked Then gData = gData & "NEWEST" & MASTER_SEP_5 Else If optSortSmallesFirst.Checked Then gData = gData & "SMALLEST" & MASTER_SEP_5 Else If optSortBiggestFirst.Checked Then gData = gData & "BIGGEST" & MASTER_SEP_5 Else If optSortAZ.Checked Then gData = gData & "AZ" & MASTER_SEP_5 Else gData = gData & "ZA" & MASTER_SEP_5    'Sort Order

    'Value
    If chkEnabledValue.Checked Then gData = gData & "1" & MASTER_SEP_5 Else gData = gData & "0" & MASTER_SEP_5   'Is Workflow Value enabled
    ' The workflow value is written verbatim, followed by the separator that comes before the
    ' trigger, which is the last field.
    gData = gData & txtWorkflowValue.Text & MASTER_SEP_5               'Value

    'Trigger
    If optTriggerTrue.Checked Then gData = gData & "TRUE" Else If optTriggerFalse.Checked Then gData = gData & "FALSE"

    'Set the dialog result to OK. The code calling this form will read the gData variable and decode it.
    Me.DialogResult = System.Windows.Forms.DialogResult.OK
  End Sub

  'Handles Cancel button
  Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
    'Set the dialog result to CANCEL. The code calling this form will not know what this form is doing.
    Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
  End Sub

  ''' <summary>
  ''' The asterisk in a tab title marks that tab's settings as enabled. The same pattern repeats for
  ''' each chkEnabled* handler below.
  ''' </summary>
  Private Sub chkEnabledEnabled_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkEnabledEnabled.CheckedChanged
    'Toggles the tab text
    If chkEnabledEnabled.Checked Then pageEnabled.Text = "Enabled*" Else pageEnabled.Text = "Enabled"
  End Sub

  ''' <summary>
  ''' Shows lblInterval only for plain interval values. For example, "20" shows it, while "*FIXED*",
  ''' "dd-mm-yyyy" and "dd-mm-yyyy hh:mm" hide it.
  ''' </summary>
  Private Sub txtScanInterval_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtScanInterval.TextChanged
    Select Case txtScanInterval.Text
      Case "*ON-STARTUP*", "*ON-SHUTDOWN*", "*FIXED*"
        lblInterval.Visible = False
      Case Else
        ' Any text containing ":" or "-" counts as a date or time pattern and hides the label.
        If txtScanInterval.Text.Contains(":") Or txtScanInterval.Text.Contains("-") Then
          lblInterval.Visible = False
          Exit Sub
        End If

        lblInterval.Visible = True
    End Select
  End Sub

  ''' <summary>
  ''' Opens the interval menu at the click point, given relative to the clicked picture box.
  ''' </summary>
  Private Sub picInterval_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picInterval.MouseDown
    cmInterval.Show(sender, e.Location)
  End Sub

  Private Sub chkEnabledInterval_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkEnabledInterval.CheckedChanged
    'Toggle the tab texts
    If chkEnabledInterval.Checked Then pageInterval.Text = "Interval*" Else pageInterval.Text = "Interval"
  End Sub

  Private Sub picPopupStabletimer_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles picPopupStabletimer.MouseDown
    ' Moves focus to the stabletimer text box before the shared popup menu opens at the click
    ' point.
    txtStabletimer.Focus()
    ContextPopupMenu(Me).Show(sender, e.Location)
  End Sub

  Private Sub chkEnabledStabletimer_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkEnabledStabletimer.CheckedChanged
    'Toggle the tab texts
    If chkEnabledStabletimer.Checked Then pageStabletimer.Text = "Stabletimer*" Else pageStabletimer.Text = "Stabletimer"
  End Sub

  Private Sub chkEnabledRunDays_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkEnabledRunDays.CheckedChanged
    'Toggle the tab texts
    If chkEnabledRunDays.Checked Then pageRunDays.Text = "Valid Run Days*" Else pageRunDays.Text = "Valid Run Days"
  End Sub

  Private Sub chkEnabledRunHours_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkEnabledRunHours.CheckedChanged
    'Toggle the tab texts
    If chkEnabledRunHours.Checked Then pageRunHours.Text = "Valid Run Hours*" Else pageRunHours.Text = "Valid Run Hours"
  End Sub

  Private Sub chkEnabledFixed_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkEnabledFixed.CheckedChanged
    'Toggle the tab texts
    If chkEnabledFixed.Checked Then pageFixedScheduling.Text = "Fixed Scheduling*" Else pageFixedScheduling.Text = "Fixed Scheduling"
  End Sub

  Private Sub picPopupHotfolder_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles picPopupHotfolder.MouseDown
    ' The current selection is saved before Focus() and restored afterwards, so the user's caret
    ' or selection in the combo survives the focus change.
    Dim cb As ComponentFactory.Krypton.Toolkit.KryptonComboBox = cmbHotfolder
    Dim iSelStart As Integer = cb.SelectionStart
    Dim iSelLen As Integer = cb.SelectionLength
    cb.Focus()
    cb.SelectionStart = iSelStart
    cb.SelectionLength = iSelLen

    ' The shared popup menu opens at the click position, given relative to the picture box.
    ContextPopupMenu(Me).Show(sender, e.Location)
  End Sub

  Private Sub kbBrowseLogdir_Click(sender As System.Object, e As System.EventArgs) Handles kbBrowseLogdir.Click
    Try
      With FolderBrowserDialog
        ' Starts the browser at the folder typed in the combo, or at the executable's folder when
        ' the combo is empty.
        If cmbHotfolder.Text <> "" Then .SelectedPath = cmbHotfolder.Text Else .SelectedPath = Path.GetDirectoryName(Application.ExecutablePath)
        .Description = "Select Hotfolder"
        ' Only an OK result replaces the combo text. Any exception from setting the path or
        ' showing the dialog is caught, and the text stays unchanged.
        If .ShowDialog() = DialogResult.OK Then
          cmbHotfolder.Text = .SelectedPath
        End If
      End With
    Catch ex As Exception
    End Try
  End Sub

  Private Sub cmdHotfolderRemove_Click(sender As System.Object, e As System.EventArgs) Handles cmdHotfolderRemove.Click
    ' Does nothing when no list item is selected, so text that is typed but not added is never
    ' removed.
    If cmbHotfolder.SelectedItem Is Nothing Then Exit Sub

    cmbHotfolder.Items.Remove(cmbHotfolder.SelectedItem)
    ' After a removal the first remaining item is selected. When the list becomes empty, the typed
    ' text is cleared instead.
    If cmbHotfolder.Items.Count > 0 Then
      cmbHotfolder.SelectedItem = cmbHotfolder.Items(0) 'Set to top item
      Exit Sub
    End If

    cmbHotfolder.Text = ""

  End Sub

  ''' <summary>
  ''' Adds the typed text only if it is not blank and not already listed. Items.Contains compares
  ''' with the untrimmed text and uses string equality, which is case-sensitive, so "C:\X" and
  ''' "c:\x" can both be added.
  ''' </summary>
  Private Sub cmdHotfolderAdd_Click(sender As System.Object, e As System.EventArgs) Handles cmdHotfolderAdd.Click
    Try
      'Add hotfolder to list
      If cmbHotfolder.Text.Trim <> "" And Not cmbHotfolder.Items.Contains(cmbHotfolder.Text) Then cmbHotfolder.Items.Add(cmbHotfolder.Text)

      'Set backcolor if there is more than 1 entry
      If cmbHotfolder.Items.Count > 1 Then cmbHotfolder.BackColor = Color.Khaki

    Catch ex As Exception

    End Try

  End Sub

  ''' <summary>
  ''' Marks the Hotfolder tab when the hotfolder field is enabled.
  ''' </summary>
  Private Sub chkEnabledHotfolder_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkEnabledHotfolder.CheckedChanged
    'Toggle the tab texts
    If chkEnabledHotfolder.Checked Then pageHotfolder.Text = "Hotfolder*" Else pageHotfolder.Text = "Hotfolder"
  End Sub

  Private Sub chkEnabledSortOrder_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkEnabledSortOrder.CheckedChanged
    'Toggle the tab texts
    If chkEnabledSortOrder.Checked Then pageSortOrder.Text = "File Sort Order*" Else pageSortOrder.Text = "File Sort Order"
  End Sub

  Private Sub chkEnabledValue_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkEnabledValue.CheckedChanged
    'Toggle the tab texts
    If chkEnabledValue.Checked Then pageWorkflowValue.Text = "Workflow Value/Trigger*" Else pageWorkflowValue.Text = "Workflow Value/Trigger"
  End Sub

  ''' <summary>
  ''' Focuses the value text box, then opens the shared popup menu at the click point.
  ''' </summary>
  Private Sub picWorkflowValue_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picWorkflowValue.MouseDown
    txtWorkflowValue.Focus()
    ContextPopupMenu(Me).Show(sender, e.Location)
  End Sub

  Private Sub chkEnabledFilter_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkEnabledFilter.CheckedChanged
    'Toggle the tab texts
    If chkEnabledFilter.Checked Then pageFilter.Text = "Filter*" Else pageFilter.Text = "Filter"
  End Sub

  ''' <summary>
  ''' Focuses the filter text box, then opens the shared popup menu at the click point.
  ''' </summary>
  Private Sub picFilter_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picFilter.MouseDown
    txtFilter.Focus()
    ContextPopupMenu(Me).Show(sender, e.Location)
  End Sub

  Private Sub cmdREfilter_Click(sender As System.Object, e As System.EventArgs) Handles cmdREfilter.Click
    ' The editor works on a copy of the filter. Its result is copied back only when it was not
    ' canceled, and Using disposes the editor form afterwards.
    Using f As New frmEditFilter
      f.txtFilter.Text = txtFilter.Text
      f.ShowDialog()
      If f.isCanceled = False Then txtFilter.Text = f.strData
    End Using
  End Sub

  ''' <summary>
  ''' The handler name differs from the checkbox name, but the Handles clause binds it to
  ''' chkEnabledHotfolderOptions.
  ''' </summary>
  Private Sub chkEnableHotfolderOptions_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkEnabledHotfolderOptions.CheckedChanged
    'Toggle the tab texts
    If chkEnabledHotfolderOptions.Checked Then pageHotfolderOptions.Text = "Hotfolder Options*" Else pageHotfolderOptions.Text = "Hotfolder Options"
  End Sub

  ''' <summary>
  ''' Each interval menu item replaces the interval text. That fires txtScanInterval_TextChanged,
  ''' which hides or shows lblInterval for the new text.
  ''' </summary>
  Private Sub mnuIntervalDate_Click(sender As System.Object, e As System.EventArgs) Handles mnuIntervalDate.Click
    txtScanInterval.Text = "dd-mm-yyyy"
  End Sub

  Private Sub mnuIntervalDateTime_Click(sender As System.Object, e As System.EventArgs) Handles mnuIntervalDateTime.Click
    txtScanInterval.Text = "dd-mm-yyyy hh:mm"
  End Sub

  Private Sub mnuIntervalFixed_Click(sender As System.Object, e As System.EventArgs) Handles mnuIntervalFixed.Click
    txtScanInterval.Text = "*FIXED*"
  End Sub

  Private Sub mnuIntervalInterval_Click(sender As System.Object, e As System.EventArgs) Handles mnuIntervalInterval.Click
    ' A plain number is the one template that leaves lblInterval visible.
    txtScanInterval.Text = "20"
  End Sub

  Private Sub mnuIntervalOnShutdown_Click(sender As System.Object, e As System.EventArgs) Handles mnuIntervalOnShutdown.Click
    txtScanInterval.Text = "*ON-SHUTDOWN*"
  End Sub

  Private Sub mnuIntervalOnStartup_Click(sender As System.Object, e As System.EventArgs) Handles mnuIntervalOnStartup.Click
    txtScanInterval.Text = "*ON-STARTUP*"
  End Sub

  ''' <summary>
  ''' Checks all twelve fixed-minute boxes.
  ''' </summary>
  Private Sub cmFixedSelectAll_Click(sender As System.Object, e As System.EventArgs) Handles cmFixedSelectAll.Click
    SetFixed(True)
  End Sub

  Private Sub cmFixedUnselectAll_Click(sender As System.Object, e As System.EventArgs) Handles cmFixedUnselectAll.Click
    SetFixed(False)
  End Sub

  ''' <summary>
  ''' Sets all twelve fixed-minute checkboxes, from :00 to :55, to bChecked. Used by the
  ''' fixed-scheduling select and unselect menu items.
  ''' </summary>
  Private Sub SetFixed(bChecked As Boolean)
    chkFS00.Checked = bChecked          'Enable Fix :00
    chkFS05.Checked = bChecked          'Enable Fix :05
    chkFS10.Checked = bChecked          'Enable Fix :10
    chkFS15.Checked = bChecked          'Enable Fix :15
    chkFS20.Checked = bChecked          'Enable Fix :20
    chkFS25.Checked = bChecked          'Enable Fix :25
    chkFS30.Checked = bChecked          'Enable Fix :30
    chkFS35.Checked = bChecked          'Enable Fix :35
    chkFS40.Checked = bChecked          'Enable Fix :40
    chkFS45.Checked = bChecked          'Enable Fix :45
    chkFS50.Checked = bChecked          'Enable Fix :50
    chkFS55.Checked = bChecked          'Enable Fix :55
  End Sub

  ''' <summary>
  ''' Checks all seven day boxes through SetDays.
  ''' </summary>
  Private Sub cmDaysSelectAll_Click(sender As System.Object, e As System.EventArgs) Handles cmDaysSelectAll.Click
    SetDays(True)
  End Sub

  'Sets all run days to bChecked 
  Private Sub SetDays(bChecked As Boolean)
    chkMonday.Checked = bChecked        'Enable Monday
    chkTuesday.Checked = bChecked       'Enable Tuesday
    chkWednesday.Checked = bChecked     'Enable Wednesday
    chkThursday.Checked = bChecked      'Enable Thursday
    chkFriday.Checked = bChecked        'Enable Friday
    chkSaturday.Checked = bChecked      'Enable Saturday
    chkSunday.Checked = bChecked        'Enable Sunday
  End Sub

  ''' <summary>
  ''' Clears all seven day boxes through SetDays.
  ''' </summary>
  Private Sub cmDaysUnselectAll_Click(sender As System.Object, e As System.EventArgs) Handles cmDaysUnselectAll.Click
    SetDays(False)
  End Sub

  ''' <summary>
  ''' Sets all 24 hour checkboxes to bChecked. Used by the run-hours select and unselect menu items.
  ''' </summary>
  Private Sub SetHours(bChecked As Boolean)
    chk00.Checked = bChecked     'Enable 00:00-01:00
    chk01.Checked = bChecked     'Enable 01:00-02:00
    chk02.Checked = bChecked     'Enable 02:00-03:00
    chk03.Checked = bChecked     'Enable 03:00-04:00
    chk04.Checked = bChecked     'Enable 04:00-05:00
    chk05.Checked = bChecked     'Enable 05:00-06:00
    chk06.Checked = bChecked     'Enable 06:00-07:00
    chk07.Checked = bChecked     'Enable 07:00-08:00
    chk08.Checked = bChecked     'Enable 08:00-09:00
    chk09.Checked = bChecked     'Enable 09:00-10:00
    chk10.Checked = bChecked     'Enable 10:00-11:00
    chk11.Checked = bChecked     'Enable 11:00-12:00
    chk12.Checked = bChecked     'Enable 12:00-13:00
    chk13.Checked = bChecked     'Enable 13:00-14:00
    chk14.Checked = bChecked     'Enable 14:00-15:00
    chk15.Checked = bChecked     'Enable 15:00-16:00
    chk16.Checked = bChecked     'Enable 16:00-17:00
    chk17.Checked = bChecked     'Enable 17:00-18:00
    chk18.Checked = bChecked     'Enable 18:00-19:00
    chk19.Checked = bChecked     'Enable 19:00-20:00
    chk20.Checked = bChecked     'Enable 20:00-21:00
    chk21.Checked = bChecked     'Enable 21:00-22:00
    chk22.Checked = bChecked     'Enable 22:00-23:00
    chk23.Checked = bChecked     'Enable 23:00-00:00
  End Sub

  ''' <summary>
  ''' Checks all 24 hour boxes through SetHours.
  ''' </summary>
  Private Sub cmRunHoursSelectAll_Click(sender As System.Object, e As System.EventArgs) Handles cmRunHoursSelectAll.Click
    SetHours(True)
  End Sub

  ''' <summary>
  ''' Clears all 24 hour boxes through SetHours.
  ''' </summary>
  Private Sub cmRunHoursUnselectAll_Click(sender As System.Object, e As System.EventArgs) Handles cmRunHoursUnselectAll.Click
    SetHours(False)
  End Sub

  ''' <summary>
  ''' Choosing the current workflow disables the workflow combo and its popup picture. This handler
  ''' does not read Checked, so it also runs when optCurrent is unchecked.
  ''' </summary>
  Private Sub optCurrent_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optCurrent.CheckedChanged
    cmbWorkflows.Enabled = False
    picWorkflow.Enabled = False
  End Sub

  ''' <summary>
  ''' Choosing another workflow enables the workflow combo and its popup picture, so a name can be
  ''' picked.
  ''' </summary>
  Private Sub optOther_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optOther.CheckedChanged
    cmbWorkflows.Enabled = True
    picWorkflow.Enabled = True
  End Sub

  Private Sub picWorkflow_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picWorkflow.MouseDown
    ' Saves and restores the combo's selection around Focus(), as in picPopupHotfolder_MouseDown,
    ' so the shared popup menu opens without losing the user's selection.
    Dim cb As ComponentFactory.Krypton.Toolkit.KryptonComboBox = cmbWorkflows
    Dim iSelStart As Integer = cb.SelectionStart
    Dim iSelLen As Integer = cb.SelectionLength
    cb.Focus()
    cb.SelectionStart = iSelStart
    cb.SelectionLength = iSelLen

    ContextPopupMenu(Me).Show(sender, e.Location)
  End Sub

  ''' <summary>
  ''' Each time the dialog is shown, it opens on the Enabled page, whatever page was selected at
  ''' design time.
  ''' </summary>
  Private Sub frmCommandSetWorkflow_Shown(sender As System.Object, e As System.EventArgs) Handles Me.Shown
    navMain.SelectedPage = pageEnabled
  End Sub

End Class
