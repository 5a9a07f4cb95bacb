' Code-behind handlers for an admin page that edits ticket templates and their variables, stored
' in the hdTickets table and reached through the "htConnection" connection string. Each template
' row keeps its variables in the fdFields column as CRLF-separated lines. Each line is split on
' "<#*ht*#>" into segments: 0 is type, 1 is caption, 2 is name, 3 is help, and 4 and 5 hold
' type-specific settings. A segment can be split further on "<->". The edit handlers read a row,
' fill the dialog's controls and show a modal popup. The cancel handlers reset those same
' controls. The type-change handler and the variable editor share one show/hide pattern for the
' type-specific panels.
Imports System.Data.SqlClient
Imports System.Configuration
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports ComponentArt.Web.UI
Imports System.Web
Imports System.Xml.XPath
Imports System.Text.RegularExpressions
Imports System.Text
Partial Class Admin
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Finds the selected variable's encoded line in the selected ticket's fdFields and
    ''' reverse-maps each segment into the variable dialog's controls, then opens the dialog. Any
    ''' parse or conversion error, such as a line with too few segments, is caught below and
    ''' reported through ShowMessage.
    ''' </summary>
    Protected Sub cmdVariableEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdVariableEdit.Click
        Dim conn As SqlConnection = Nothing
        Dim dr As SqlDataReader = Nothing
        Try
            Dim cmd As New SqlCommand() 'Open a new command
            ' A new connection is opened per click and released in the Finally block, whether the
            ' load succeeds or fails.
            conn = New SqlConnection(ConfigurationManager.ConnectionStrings("htConnection").ConnectionString)
            conn.Open()
            cmd = New SqlCommand("select * from hdTickets where fdName = @fdName", conn)
            cmd.Parameters.AddWithValue("@fdName", lbTickets.SelectedItem.Text)
            dr = cmd.ExecuteReader()
            If dr.Read Then
                ' Appending "" turns a DBNull fdFields into an empty string, so a template with no
                ' variables yields no lines instead of an exception.
                Dim SplitTemp() As String = Split(dr("fdFields") & "", [String].Concat(vbCrLf), , CompareMethod.Text)
                For Each Line As String In SplitTemp
                    ' Blank lines, such as the one left after a trailing CRLF, are skipped so they
                    ' are not indexed into.
                    If (Line <> "") Then
                        Dim SplitTemp2() As String = Split(Line, "<#*ht*#>", , CompareMethod.Text)
                        ' Segment 2 is the variable identity; a line with fewer than three
                        ' segments throws here and ends the whole load via the outer Catch.
                        Dim tempstr As String = SplitTemp2(2)
                        ' When segment 2 holds "name<->width", the variable list shows it as
                        ' "name~width", so the separator is swapped before comparing. For example,
                        ' "city<->200" becomes "city~200".
                        If tempstr.Contains("<->") Then
                            tempstr = RegularExpressions.Regex.Replace(Split(Line, "<#*ht*#>", , CompareMethod.Text)(2), "<->", "~")
                        End If

                        ' Every line that matches is applied, so if two lines carry the same
                        ' identity the last one wins.
                        If (tempstr = lbVariables.SelectedItem.Text) Then
                            ' Got through the line seems to be the right one

                            If (Split(Line, "<#*ht*#>", , CompareMethod.Text)(0).Contains("<->")) Then
                                cmbVariableType.Text = Split(Split(Line, "<#*ht*#>", , CompareMethod.Text)(0), "<->", , CompareMethod.Text)(0)
                                ' The string part is converted implicitly to Boolean, so values
                                ' like "True", "False", "1" and "0" work; any other text throws
                                ' and is reported by the outer Catch.
                                chkMandatory.Checked = Split(Split(Line, "<#*ht*#>", , CompareMethod.Text)(0), "<->", , CompareMethod.Text)(1)
                                txtMandatoryMessage.Text = Split(Split(Line, "<#*ht*#>", , CompareMethod.Text)(0), "<->", , CompareMethod.Text)(2)
                            Else
                                cmbVariableType.Text = Split(Line, "<#*ht*#>", , CompareMethod.Text)(0)
                            End If

                            ' Segment 1 is either a bare caption or "caption<->after-submit code".
                            If (Split(Line, "<#*ht*#>", , CompareMethod.Text)(1).Contains("<->")) Then
                                txtVariableCaption.Text = Split(Split(Line, "<#*ht*#>", , CompareMethod.Text)(1), "<->", , CompareMethod.Text)(0)

                                Dim temp2 As String = Split(Split(Line, "<#*ht*#>", , CompareMethod.Text)(1), "<->", , CompareMethod.Text)(1)
                                ' The after-submit code maps to one checkbox: NO_MAX to unchanged,
                                ' set_blank to clear, reset to reset, "1" to reload. An
                                ' unrecognized code leaves all four as they were, and none of the
                                ' others are unchecked here.
                                If (temp2 = "NO_MAX") Then
                                    chkAfterSubmitUnchanged.Checked = True
                                ElseIf (temp2 = "set_blank") Then
                                    chkAfterSubmitClear.Checked = True
                                ElseIf (temp2 = "reset") Then
                                    chkAfterSubmitReset.Checked = True
                                ElseIf (temp2 = "1") Then
                                    chkAfterSubmitReload.Checked = True
                                End If
                            Else
                                txtVariableCaption.Text = Split(Line, "<#*ht*#>", , CompareMethod.Text)(1)
                            End If

                            If (Split(Line, "<#*ht*#>", , CompareMethod.Text)(2).Contains("<->")) Then
                                ' Width and name both come from segment 2, split on "<->" into
                                ' name then width.
                                txtVariableWidth.Text = Split(Split(Line, "<#*ht*#>", , CompareMethod.Text)(2), "<->", , CompareMethod.Text)(1)
                                txtVariableName.Text = Split(Split(Line, "<#*ht*#>", , CompareMethod.Text)(2), "<->", , CompareMethod.Text)(0)
                            Else
                                txtVariableName.Text = Split(Line, "<#*ht*#>", , CompareMethod.Text)(2)
                                ' Without a width part, "%" is used, which is the same default
                                ' cmdVariableAddCancel_Click restores.
                                txtVariableWidth.Text = "%"
                            End If

                            ' Segment 3 is the help text and is required; a line with only three
                            ' segments throws here.
                            txtVariableHelp.Text = Split(Line, "<#*ht*#>", , CompareMethod.Text)(3)

                            'Clear Items that may not apply
                            txtVariableItems.Text = ""
                            chkMultiSelect.Checked = False
                            ' The name box stays disabled while an existing variable is being
                            ' edited; cmdVariableAddCancel_Click is what enables it again.
                            txtVariableName.Enabled = False

                            ' The type strings compared here are the same ones
                            ' cmbVariableType_SelectedIndexChanged uses, and each branch sets the
                            ' same panel visibility that handler does for that type.
                            If (cmbVariableType.Text = "textbox") Then
                                ' For textboxes, segment 4 holds flag characters. An empty segment
                                ' leaves both checkboxes unchanged.
                                If (Split(Line, "<#*ht*#>", , CompareMethod.Text)(4) <> "") Then
                                    ' One character is just the date flag. Two characters are date
                                    ' then password; for example, "10" checks date and unchecks
                                    ' password.
                                    If (Split(Line, "<#*ht*#>", , CompareMethod.Text)(4).Length = 1) Then
                                        chkDate.Checked = Split(Line, "<#*ht*#>", , CompareMethod.Text)(4)
                                        chkTextPassword.Checked = False
                                    Else
                                        chkDate.Checked = Split(Line, "<#*ht*#>", , CompareMethod.Text)(4).Substring(0, 1)
                                        chkTextPassword.Checked = Split(Line, "<#*ht*#>", , CompareMethod.Text)(4).Substring(1, 1)
                                    End If
                                End If

                                ' Segment 5 is "date format<->default text" or just the date
                                ' format.
                                If (Split(Line, "<#*ht*#>", , CompareMethod.Text)(5).Contains("<->")) Then
                                    ' An empty date format keeps whatever txtDateFormat already
                                    ' shows, for example "NONE" after a cancel.
                                    If (Split(Split(Line, "<#*ht*#>", , CompareMethod.Text)(5), "<->", , CompareMethod.Text)(0) <> "") Then
                                        txtDateFormat.Text = Split(Split(Line, "<#*ht*#>", , CompareMethod.Text)(5), "<->", , CompareMethod.Text)(0)
                                    End If
                                    txtTextboxDefault.Text = Split(Split(Line, "<#*ht*#>", , CompareMethod.Text)(5), "<->", , CompareMethod.Text)(1)
                                Else
                                    If (Split(Line, "<#*ht*#>", , CompareMethod.Text)(5) <> "") Then
                                        txtDateFormat.Text = Split(Line, "<#*ht*#>", , CompareMethod.Text)(5)
                                    End If
                                    txtTextboxDefault.Text = ""
                                End If
                                panelTextbox.Visible = True
                                panelListbox.Visible = False
                                panelDropdownlist.Visible = False
                                panelCheckboxList.Visible = False
                                panelTextarea.Visible = False
                                panelFileUpload.Visible = False
                                panelDatePicker.Visible = True
                                panelMandatory.Visible = True

                            ElseIf (cmbVariableType.Text = "listbox") Then
                                ' For listboxes, segment 5 is "max count<->multi-select flag".
                                ' Without a separator the whole segment is the multi-select flag,
                                ' and the maximum falls back to NO_MAX.
                                If (Split(Line, "<#*ht*#>", , CompareMethod.Text)(5).Contains("<->")) Then
                                    txtListboxMaxCheckCount.Text = Split(Split(Line, "<#*ht*#>", , CompareMethod.Text)(5), "<->", , CompareMethod.Text)(0)
                                    chkMultiSelect.Checked = Split(Split(Line, "<#*ht*#>", , CompareMethod.Text)(5), "<->", , CompareMethod.Text)(1)
                                Else
                                    txtListboxMaxCheckCount.Text = "NO_MAX"
                                    chkMultiSelect.Checked = Split(Line, "<#*ht*#>", , CompareMethod.Text)(5)
                                End If

                                ' Items are stored "~"-separated and edited one per line. For
                                ' example, "Red~Green~Blue" becomes three lines.
                                txtVariableItems.Text = Replace(Split(Line, "<#*ht*#>", , CompareMethod.Text)(4), "~", ControlChars.CrLf)

                                panelTextbox.Visible = False
                                panelListbox.Visible = True
                                panelDropdownlist.Visible = False
                                panelCheckboxList.Visible = False
                                panelDatePicker.Visible = False 'No Default
                                panelTextarea.Visible = False
                                panelFileUpload.Visible = False
                                panelMandatory.Visible = True

                            ElseIf (cmbVariableType.Text = "dropdown") Then
                                ' Dropdown items use the same "~" to line-break mapping as listbox
                                ' items; dropdowns have no mandatory option, so that panel is
                                ' hidden.
                                txtPulldownItems.Text = Replace(Split(Line, "<#*ht*#>", , CompareMethod.Text)(4), "~", ControlChars.CrLf)
                                panelTextbox.Visible = False
                                panelListbox.Visible = False
                                panelDropdownlist.Visible = True
                                panelCheckboxList.Visible = False
                                panelTextarea.Visible = False
                                panelFileUpload.Visible = False
                                panelDatePicker.Visible = False
                                panelMandatory.Visible = False

                            ElseIf (cmbVariableType.Text = "lable") Then
                                panelTextbox.Visible = False
                                panelListbox.Visible = False
                                panelDropdownlist.Visible = False
                                panelCheckboxList.Visible = False
                                panelTextarea.Visible = False
                                panelFileUpload.Visible = False
                                panelDatePicker.Visible = False
                                panelMandatory.Visible = False

                            ElseIf (cmbVariableType.Text = "checkboxlist") Then
                                ' Checkbox list items use the same "~" encoding; the
                                ' hide-check-all box is reset first so it stays unchecked when the
                                ' stored value is missing.
                                txtCheckboxListItems.Text = Replace(Split(Line, "<#*ht*#>", , CompareMethod.Text)(4), "~", ControlChars.CrLf)
                                chkCheckBoxHideCheckallButtons.Checked = False
                                ' Segment 5 is "columns<->max checked<->hide check-all flag".
                                ' Without a separator it is just the column count, with NO_MAX as
                                ' the maximum.
                                If (Split(Line, "<#*ht*#>", , CompareMethod.Text)(5).Contains("<->")) Then
                                    txtCheckBoxColumns.Text = Split(Split(Line, "<#*ht*#>", , CompareMethod.Text)(5), "<->", , CompareMethod.Text)(0)
                                    txtCheckBoxMaxCheckedCount.Text = Split(Split(Line, "<#*ht*#>", , CompareMethod.Text)(5), "<->", , CompareMethod.Text)(1)
                                    ' The third part is optional, so a missing part or an
                                    ' unconvertible value is swallowed, leaving the box unchecked
                                    ' from above.
                                    Try
                                        chkCheckBoxHideCheckallButtons.Checked = Split(Split(Line, "<#*ht*#>", , CompareMethod.Text)(5), "<->", , CompareMethod.Text)(2)
                                    Catch ex As Exception
                                    End Try

                                Else
                                    txtCheckBoxColumns.Text = Split(Line, "<#*ht*#>", , CompareMethod.Text)(5)
                                    txtCheckBoxMaxCheckedCount.Text = "NO_MAX"
                                End If
                                panelTextbox.Visible = False
                                panelListbox.Visible = False
                                panelTextarea.Visible = False
                                panelFileUpload.Visible = False
                                panelDropdownlist.Visible = False
                                panelCheckboxList.Visible = True
                                panelDatePicker.Visible = False 'No Default
                                panelMandatory.Visible = True
                            ElseIf (cmbVariableType.Text = "fileupload") Then
                                ' Segment 4 for file uploads is two flag characters,
                                ' allow-multiple then ZIP. For example, "01" allows a single file
                                ' and checks ZIP. A one-character value throws on the second
                                ' Substring.
                                If (Split(Line, "<#*ht*#>", , CompareMethod.Text)(4) <> "") Then
                                    chkFileUploadAllowMulti.Checked = Split(Line, "<#*ht*#>", , CompareMethod.Text)(4).Substring(0, 1)
                                    chkFileUploadZIP.Checked = Split(Line, "<#*ht*#>", , CompareMethod.Text)(4).Substring(1, 1)
                                End If

                                panelTextbox.Visible = False
                                panelListbox.Visible = False
                                panelTextarea.Visible = False
                                panelFileUpload.Visible = True
                                panelDropdownlist.Visible = False
                                panelCheckboxList.Visible = False
                                panelDatePicker.Visible = False
                                panelMandatory.Visible = True
                            ElseIf (cmbVariableType.Text = "textarea") Then
                                ' For textareas, segment 4 is the column count and segment 5 is
                                ' "rows<->default text" or just rows.
                                txtTextareaCols.Text = Split(Line, "<#*ht*#>", , CompareMethod.Text)(4)
                                If (Split(Line, "<#*ht*#>", , CompareMethod.Text)(5).Contains("<->")) Then
                                    txtTextareaRows.Text = Split(Split(Line, "<#*ht*#>", , CompareMethod.Text)(5), "<->", , CompareMethod.Text)(0)
                                    txtTextAreaText.Text = Split(Split(Line, "<#*ht*#>", , CompareMethod.Text)(5), "<->", , CompareMethod.Text)(1)
                                Else
                                    txtTextareaRows.Text = Split(Line, "<#*ht*#>", , CompareMethod.Text)(5)
                                    txtTextAreaText.Text = ""
                                End If
                                panelTextbox.Visible = False
                                panelListbox.Visible = False
                                panelDropdownlist.Visible = False
                                panelCheckboxList.Visible = False
                                panelDatePicker.Visible = False 'No Default
                                panelTextarea.Visible = True
                                panelFileUpload.Visible = False
                                panelMandatory.Visible = True

                            End If
                            ' The popup opens only when a matching line was found; otherwise the
                            ' click ends silently with no dialog.
                            ModalPopupVariableAdd.Show()
                        End If
                    End If
                Next

            End If


        Catch ex As Exception
            ' Errors from the query, from parsing or from Boolean conversion all surface here as a
            ' message instead of breaking the page.
            ShowMessage(ex.Message, "Edit Ticket Variable Error", True)
        Finally
            ' The reader is closed before the connection; either may still be Nothing if the
            ' failure happened before it was assigned.
            If (Not dr Is Nothing) Then
                dr.Close()
            End If

            If (Not conn Is Nothing) Then 'Make sure we destroy the SQL Connection
                conn.Close()
                conn.Dispose()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Loads the selected ticket's description into the add-ticket dialog and reopens it in edit
    ''' mode. The name box is locked so the name cannot change here; renaming goes through
    ''' cmdTicketRename_Click instead.
    ''' </summary>
    Protected Sub cmdTicketEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTicketEdit.Click
        Dim conn As SqlConnection = Nothing
        Dim dr As SqlDataReader = Nothing
        Try
            Dim cmd As New SqlCommand() 'Open a new command
            conn = New SqlConnection(ConfigurationManager.ConnectionStrings("htConnection").ConnectionString)
            conn.Open()
            cmd = New SqlCommand("select * from hdTickets where fdName = @fdName", conn)
            cmd.Parameters.AddWithValue("@fdName", lbTickets.SelectedItem.Text)
            dr = cmd.ExecuteReader()
            ' If no row matches the selected name, nothing is filled and the dialog is not shown.
            If dr.Read Then
                txtNewTicketName.Text = lbTickets.SelectedItem.Text
                txtNewTicketName.Enabled = False
                ' Concatenating "" turns a DBNull description into an empty string.
                txtNewTicketDescription.Text = dr("fdDescription") & ""
                ModalPopupAddTicket.Show()
            End If

        Catch ex As Exception
            ShowMessage(ex.Message, "Template Name Change Error", True)
        Finally
            If (Not dr Is Nothing) Then
                dr.Close()
            End If
            If (Not conn Is Nothing) Then 'Make sure we destroy the SQL Connection
                conn.Close()
                conn.Dispose()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Restores the variable dialog to the new-textbox state. It re-enables the name box that
    ''' cmdVariableEdit_Click disabled and sets the panel layout that the "textbox" branch of
    ''' cmbVariableType_SelectedIndexChanged uses.
    ''' </summary>
    Protected Sub cmdVariableAddCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdVariableAddCancel.Click
        'Clear at least the main ones
        cmbVariableType.Text = "textbox"
        txtVariableName.Text = ""
        txtVariableName.Enabled = True
        txtVariableWidth.Text = "%"
        txtVariableCaption.Text = ""
        txtVariableHelp.Text = ""
        txtVariableItems.Text = ""
        txtPulldownItems.Text = ""
        txtCheckboxListItems.Text = ""
        txtCheckBoxColumns.Text = "1"
        chkCheckBoxHideCheckallButtons.Checked = False
        txtDateFormat.Text = "NONE"
        txtTextareaCols.Text = ""
        txtTextareaRows.Text = ""
        txtTextAreaText.Text = ""
        txtTextboxDefault.Text = ""
        chkDate.Checked = False
        chkTextPassword.Checked = False
        chkMandatory.Checked = False
        txtMandatoryMessage.Text = "This field is required"
        chkMultiSelect.Checked = False
        ' Unchanged is the default after-submit choice, matching the NO_MAX code read back in
        ' cmdVariableEdit_Click.
        chkAfterSubmitUnchanged.Checked = True
        chkAfterSubmitClear.Checked = False
        chkAfterSubmitReset.Checked = False
        chkAfterSubmitReload.Checked = False
        chkFileUploadAllowMulti.Checked = False
        chkFileUploadZIP.Checked = False

        panelTextbox.Visible = True
        txtTextboxDefault.Text = ""
        panelListbox.Visible = False
        panelDropdownlist.Visible = False
        panelCheckboxList.Visible = False
        panelTextarea.Visible = False
        panelFileUpload.Visible = False
        panelDatePicker.Visible = True
        panelMandatory.Visible = True
    End Sub
    ''' <summary>
    ''' Undoes the edit-mode state set by cmdTicketEdit_Click, so the next open of the ticket dialog
    ''' starts with an empty, editable name.
    ''' </summary>
    Protected Sub cmdAddTicketCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAddTicketCancel.Click
        'Clear my values
        txtNewTicketName.Text = ""
        txtNewTicketName.Enabled = True
        txtNewTicketDescription.Text = ""
    End Sub

    ''' <summary>
    ''' Shows only the option panels relevant to the newly chosen variable type. Any type not listed
    ''' leaves the panels as they were.
    ''' </summary>
    Protected Sub cmbVariableType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbVariableType.SelectedIndexChanged
        'hide/show options
        Dim selctedVar As String = cmbVariableType.SelectedItem.Text

        ' The date picker and mandatory panels go with textbox, while dropdown and "lable" hide
        ' the mandatory panel. This matches the branches in cmdVariableEdit_Click.
        If (selctedVar = "textbox") Then
            panelTextbox.Visible = True
            panelListbox.Visible = False
            panelDropdownlist.Visible = False
            panelCheckboxList.Visible = False
            panelDatePicker.Visible = True
            panelMandatory.Visible = True
            panelTextarea.Visible = False
            panelFileUpload.Visible = False
        ElseIf (selctedVar = "lable") Then
            panelTextbox.Visible = False
            panelListbox.Visible = False
            panelDropdownlist.Visible = False
            panelCheckboxList.Visible = False
            panelDatePicker.Visible = False
            panelMandatory.Visible = False
            panelTextarea.Visible = False
            panelFileUpload.Visible = False
        ElseIf (selctedVar = "listbox") Then
            panelTextbox.Visible = False
            panelListbox.Visible = True
            panelDropdownlist.Visible = False
            panelCheckboxList.Visible = False
            panelDatePicker.Visible = False
            panelMandatory.Visible = True
            panelTextarea.Visible = False
            panelFileUpload.Visible = False
        ElseIf (selctedVar = "dropdown") Then
            panelTextbox.Visible = False
            panelListbox.Visible = False
            panelDropdownlist.Visible = True
            panelCheckboxList.Visible = False
            panelDatePicker.Visible = False
            panelMandatory.Visible = False
            panelTextarea.Visible = False
            panelFileUpload.Visible = False
        ElseIf (selctedVar = "checkboxlist") Then
            panelTextbox.Visible = False
            panelListbox.Visible = False
            panelDropdownlist.Visible = False
            panelCheckboxList.Visible = True
            panelDatePicker.Visible = False
            panelMandatory.Visible = True
            panelTextarea.Visible = False
            panelFileUpload.Visible = False
        ElseIf (selctedVar = "fileupload") Then
            panelTextbox.Visible = False
            panelListbox.Visible = False
            panelDropdownlist.Visible = False
            panelCheckboxList.Visible = False
            panelDatePicker.Visible = False
            panelMandatory.Visible = True
            panelTextarea.Visible = False
            panelFileUpload.Visible = True
        ElseIf (selctedVar = "textarea") Then
            panelTextbox.Visible = False
            panelListbox.Visible = False
            panelDropdownlist.Visible = False
            panelCheckboxList.Visible = False
            panelDatePicker.Visible = False
            panelMandatory.Visible = True
            panelTextarea.Visible = True
            panelFileUpload.Visible = False
        End If

        ' Shown again so the dialog stays open after the postback caused by changing the dropdown.
        ModalPopupVariableAdd.Show()
    End Sub

    ''' <summary>
    ''' Opens the rename dialog prefilled with the current name, but only if the selected ticket
    ''' still exists in hdTickets.
    ''' </summary>
    Protected Sub cmdTicketRename_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTicketRename.Click
        Dim conn As SqlConnection = Nothing
        Dim dr As SqlDataReader = Nothing
        Try

            Dim cmd As New SqlCommand() 'Open a new command
            conn = New SqlConnection(ConfigurationManager.ConnectionStrings("htConnection").ConnectionString)
            conn.Open()
            cmd = New SqlCommand("select * from hdTickets where fdName = @fdName", conn)
            cmd.Parameters.AddWithValue("@fdName", lbTickets.SelectedItem.Text)
            dr = cmd.ExecuteReader()
            If dr.Read Then
                txtRenameTicketName.Text = lbTickets.SelectedItem.Text
                ModalPopupRenameTicket.Show()
            End If

        Catch ex As Exception
            ' A failed lookup, or no ticket selected so that SelectedItem is Nothing, is reported
            ' instead of opening the dialog.
            ShowMessage(ex.Message, "Ticket Rename", True)
        Finally
            If (Not dr Is Nothing) Then
                dr.Close()
            End If
            If (Not conn Is Nothing) Then 'Make sure we destroy the SQL Connection
                conn.Close()
                conn.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Renames the selected ticket after checking that the new name is unused, then refreshes the
    ''' list and confirms. The rename dialog's text box is cleared on every path.
    ''' </summary>
    Protected Sub cmdRenameTicketOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRenameTicketOK.Click
        Dim conn As SqlConnection = Nothing
        Try

            Dim cmd As New SqlCommand() 'Open a new command
            conn = New SqlConnection(ConfigurationManager.ConnectionStrings("htConnection").ConnectionString)
            conn.Open()

            'check if new name is already used in another ticket                
            For Each item As ListItem In lbTickets.Items
                ' The comparison is case-insensitive and includes the selected ticket itself, so
                ' "Printer" cannot be renamed to "PRINTER" or to its own name.
                If txtRenameTicketName.Text.ToUpper = item.Text.ToUpper Then
                    ShowMessage("I am ashamed that the program design is broken if you get this message.  The item you selected already exitst.  It sure would be helpful to the developers to know how you got here and what you did to get here?", "Ticket Name Already Exists", True)
                    ' Exiting inside the Try still runs the Finally block, so the connection is
                    ' closed and the text box cleared.
                    Exit Sub
                End If
            Next

            'If exit sub was not issued then no duplicate name exist and we can rename the ticket
            cmd = New SqlCommand("update hdTickets set fdName = @newName where fdName = @oldName", conn)
            cmd.Parameters.AddWithValue("@newName", txtRenameTicketName.Text)
            cmd.Parameters.AddWithValue("@oldName", lbTickets.SelectedItem.Text)
            cmd.ExecuteNonQuery()
            ' LoadTickets is called after the update so the list shows the new name; the old
            ' selection text is no longer valid after this.
            LoadTickets()
            ShowMessage("Ticket renamed successfully.", "Ticket Rename", False)

        Catch ex As Exception
            ShowMessage(ex.Message, "Ticket Rename", True)
        Finally
            If (Not conn Is Nothing) Then 'Make sure we destroy the SQL Connection
                conn.Close()
                conn.Dispose()
            End If
            ' Clearing in Finally leaves the rename box empty for the next use, whether the rename
            ' succeeded, was rejected or failed.
            txtRenameTicketName.Text = ""
        End Try
    End Sub

End Class
