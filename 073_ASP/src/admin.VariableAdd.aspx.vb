' Handles the OK click of the variable dialog for one ticket form, either appending a new variable
' definition or rewriting an existing one inside the Tck_Variables column of CD_Tickets. All
' definitions for a ticket live in one delimited string: records are split on cSeparator and
' fields on cFieldSeparator. The handler rebuilds that whole string and writes it back with one
' UPDATE keyed by the ticket name selected in lbTickets. txtVariableName.Enabled decides the mode:
' enabled means add, disabled means edit. After a successful write the dialog controls return to
' their textbox defaults, and any exception is reported through ShowMessage while Finally closes
' the reader and connection.
Imports System.Data.SqlClient
Imports System.Configuration
Imports System.Text.RegularExpressions

Partial Class Admin
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Both branches follow the same steps: read the ticket row, walk its variable records, build a
    ''' new string s, close the reader, then UPDATE. If the SELECT returns no row, nothing is
    ''' written and no message is shown.
    ''' </summary>
    Protected Sub cmdVariableAddOK_Click(sender As Object, e As EventArgs) Handles cmdVariableAddOK.Click
        ' These are declared as Nothing outside the Try so that Finally can test them whether or
        ' not Open or ExecuteReader was reached.
        Dim objConnection As SqlConnection = Nothing
        Dim objDataReader As SqlDataReader = Nothing

        Try

            Dim cmd As New System.Data.SqlClient.SqlCommand
            ' If the configuration has no "db" entry, the ConnectionStrings indexer returns
            ' Nothing, and reading ConnectionString throws into the Catch below.
            objConnection = New SqlConnection(ConfigurationManager.ConnectionStrings("db").ConnectionString)

            objConnection.Open()

            ' The name box being enabled selects add mode, and the Else branch is edit mode. The
            ' edit branch re-enables the box at its end, so the next click adds again.
            If txtVariableName.Enabled = True Then
                cmd = New SqlCommand("SELECT * FROM CD_Tickets WHERE TicketName=@TicketName", objConnection)
                ' SelectedItem is Nothing when no ticket is selected, so .Text throws and the
                ' Catch reports it. The same selected name keys the later UPDATE, so both
                ' statements address the same row.
                cmd.Parameters.AddWithValue("@TicketName", lbTickets.SelectedItem.Text)
                objDataReader = cmd.ExecuteReader()
                ' Only the first matching row is read, but the UPDATE uses the same WHERE clause,
                ' so it writes s to every row with that ticket name.
                If objDataReader.Read Then
                    Dim s As String = ""
                    ' Starts True and flips once any stored record matches the entered name. The
                    ' loop still runs to the end, but s is discarded when the flag is False.
                    Dim bVariableNameIsUnique As Boolean = True
                    Dim sVariable As String
                    Dim sVariableCaptionDisplay As String
                    Dim sVariableCaption As String
                    Dim sVariableHelpDisplay As String
                    Dim sVariableHelp As String
                    Dim sVar_OnAfterSubmit As String
                    Dim sVar_Mandatory As String
                    Dim sVar_MandatoryMessage As String
                    ' Split with limit -1 returns every piece, and CompareMethod.Text matches the
                    ' delimiter case-insensitively. For a stored value of A, sep, B, sep, the
                    ' pieces are A, B and an empty string.
                    For Each sVariable In Split(objDataReader.Item("Tck_Variables") & "", cSeparator, -1, CompareMethod.Text)
                        ' Empty pieces are skipped, and each kept record gets one cSeparator
                        ' appended back. A trailing or doubled separator therefore collapses, so a
                        ' rebuilt string always ends with exactly one separator per record.
                        If sVariable <> "" Then
                            ' The record is split again for each field it reads, so indexes 0 to 5
                            ' all refer to the same cFieldSeparator-delimited list.
                            sVariableCaptionDisplay = Split(sVariable, cFieldSeparator, -1, CompareMethod.Text)(0)
                            sVariableCaption = Split(sVariable, cFieldSeparator, -1, CompareMethod.Text)(1)
                            sVariableHelp = Split(sVariable, cFieldSeparator, -1, CompareMethod.Text)(2)

                            sVariableHelpDisplay = cMissingValue
                            ' When the third field contains CRLF, one copy gets <br/> in place of
                            ' each line break and the compared copy gets the breaks removed.
                            ' Otherwise the display copy keeps cMissingValue and the text is
                            ' compared as stored.
                            If sVariableHelp.Contains(vbCrLf) Then
                                sVariableHelpDisplay = Regex.Replace(sVariableHelp, vbCrLf, "<br/>")
                                sVariableHelp = Regex.Replace(sVariableHelp, vbCrLf, "")
                            End If

                            sVar_OnAfterSubmit = Split(sVariable, cFieldSeparator, -1, CompareMethod.Text)(3)
                            sVar_MandatoryMessage = Split(sVariable, cFieldSeparator, -1, CompareMethod.Text)(4)
                            ' Reading index 5 needs at least six fields in every stored record. A
                            ' shorter record throws IndexOutOfRangeException, the Catch shows it,
                            ' and nothing is written.
                            sVar_Mandatory = Split(sVariable, cFieldSeparator, -1, CompareMethod.Text)(5)

                            ' The third field, after CRLF removal, is compared with the typed name
                            ' after both are upper-cased. Email and EMAIL therefore collide as
                            ' duplicates.
                            If sVariableHelp.ToUpper() = txtVariableName.Text.ToUpper() Then
                                bVariableNameIsUnique = False
                            Else
                                ' Non-matching records are copied back verbatim in their stored
                                ' order, so the new record ends up last.
                                s = s & sVariable & cSeparator
                            End If

                        End If
                    Next

                    ' On a duplicate, no UPDATE runs and the dialog keeps what was typed, so the
                    ' user can change the name and press OK again.
                    If Not bVariableNameIsUnique Then
                        ShowMessage("Variable name already exists", "Variable name already exists", True)
                    Else
                        ' The new record is built field by field in a fixed order. The edit branch
                        ' writes the same layout, so a change to one must be made to the other.
                        s = s & cmbVariableType.Text & cFieldSeparator '1
                        ' The mandatory token is appended straight after the type's
                        ' cFieldSeparator, with no separator added here after it.
                        If chkMandatory.Checked = True Then
                            s = s & cTrue
                        Else
                            s = s & cFalse
                        End If
                        s = s & txtMandatoryMessage.Text & cFieldSeparator & txtVariableCaption.Text & cFieldSeparator '3,4,5
                        ' Only one after-submit token is written, checked in the order Clear,
                        ' Reset, Reload. If none is ticked, cUnchanged is written, so
                        ' chkAfterSubmitUnchanged itself is never read.
                        If chkAfterSubmitClear.Checked Then
                            s = s & cClear
                        ElseIf chkAfterSubmitReset.Checked Then
                            s = s & cReset
                        ElseIf chkAfterSubmitReload.Checked Then
                            s = s & cReload
                        Else
                            s = s & cUnchanged
                        End If

                        ' Name, width and help are stored exactly as typed, with help text kept
                        ' with its line breaks. Those breaks are what the CRLF handling above
                        ' strips when records are compared.
                        s = s & txtVariableName.Text & cFieldSeparator & txtVariableWidth.Text & cFieldSeparator & txtVariableHelp.Text & cFieldSeparator '9,10,11
                        ' The type-specific tail is chosen by comparing the combo text with the
                        ' cFieldType constants. If the text matches none of them, nothing more is
                        ' appended to the record.
                        If cmbVariableType.Text = cFieldTypeTextbox Then
                            If chkDate.Checked Then
                                s = s & cTrue
                            Else
                                s = s & cFalse
                            End If
                            '13
                            If chkTextPassword.Checked = True Then
                                ' The password flag reuses the cClear and cUnchanged tokens rather
                                ' than cTrue and cFalse.
                                s = s & cClear
                            Else
                                s = s & cUnchanged
                            End If

                            '14, 15
                            s = s & txtDateFormat.Text & cFieldSeparatorInternal & txtTextboxDefault.Text & cSeparator
                        ElseIf cmbVariableType.Text = cFieldTypeListbox Then
                            '12: Items in the List
                            s = s & Replace(Replace(txtVariableItems.Text, vbCrLf, cMultilineSeparator), vbLf, cMultilineSeparator) & cFieldSeparator

                            '13: MaxCheckCount & MultiSelect checkbox
                            s = s & txtListboxMaxCheckCount.Text & cFieldSeparatorInternal
                            ' MaxCheckCount is stored as typed, joined to the multi-select flag by
                            ' cFieldSeparatorInternal so that both sit in one field.
                            If chkMultiSelect.Checked = True Then
                                s = s & cTrue
                            Else
                                s = s & cFalse
                            End If
                        ElseIf cmbVariableType.Text = cFieldTypePulldownList Then
                            '12= Items in the List, 13: blank
                            s = s & Replace(Replace(txtPulldownItems.Text, vbCrLf, cMultilineSeparator), vbLf, cMultilineSeparator) & cFieldSeparator & cSeparator
                        ElseIf cmbVariableType.Text = cFieldTypeLabel Then
                            ' A label has no type-specific settings, so it gets one empty field
                            ' and then the record separator.
                            s = s & cFieldSeparator & cSeparator
                        ElseIf cmbVariableType.Text = cFieldTypeCheckboxList Then
                            ' CRLF is replaced before lone LF in the item text, so "a" CRLF "b" LF
                            ' "c" becomes a, b, c joined by single cMultilineSeparator tokens.
                            ' Reversing the order would leave stray CR characters.
                            Dim sChkbox As String = cFalse
                            If chkCheckBoxHideCheckallButtons.Checked = True Then
                                sChkbox = cTrue
                            End If

                            '12= Items in the List, 13: Column count, MaxCheckCount, HideCheckallButtons.
                            s = s & Replace(Replace(txtCheckboxListItems.Text, vbCrLf, cMultilineSeparator), vbLf, cMultilineSeparator) & cFieldSeparator & txtCheckBoxColumns.Text & cFieldSeparatorInternal & txtCheckBoxMaxCheckedCount.Text & cFieldSeparatorInternal & sChkbox & cSeparator
                        ElseIf cmbVariableType.Text = cFieldTypeFileUpload Then
                            '12: AllowMultipleFiles
                            If chkFileUploadAllowMulti.Checked = True Then
                                ' The two file-upload flags, allow-multiple and then ZIP, are
                                ' appended back to back with no separator between them here.
                                s = s & cTrue
                            Else
                                s = s & cFalse
                            End If

                            '13: ZIP files
                            If chkFileUploadZIP.Checked = True Then
                                s = s & cTrue
                            Else
                                s = s & cFalse
                            End If
                            ' This closes the file-upload record.
                            s = s & cSeparator
                        ElseIf cmbVariableType.Text = cFieldTypeTextArea Then
                            '12: Columns and rows, 13: TextareaText
                            s = s & txtTextareaCols.Text & cFieldSeparator & txtTextareaRows.Text & cFieldSeparatorInternal & Replace(Replace(txtTextAreaText.Text, vbCrLf, cMultilineSeparator), vbLf, cMultilineSeparator) & cSeparator
                        End If
                        ' The reader must be closed first, because a SqlConnection without MARS
                        ' allows only one open reader. ExecuteNonQuery on the same connection
                        ' would otherwise throw InvalidOperationException.
                        objDataReader.Close()
                        ' The whole column is replaced with s, not just one record. The parameters
                        ' keep the user's text as data rather than SQL.
                        cmd = New SqlCommand("UPDATE CD_Tickets SET Tck_Variables=@Variables WHERE TicketName=@TicketName", objConnection)
                        cmd.Parameters.AddWithValue("@Variables", s)
                        cmd.Parameters.AddWithValue("@TicketName", lbTickets.SelectedItem.Text)
                        Dim n As Integer = cmd.ExecuteNonQuery

                        ' The name is appended to the end of lbVariables, the same position its
                        ' record has in s.
                        lbVariables.Items.Add(txtVariableName.Text)

                        ' The remove, edit and move buttons are switched off after an add.
                        cmdVariableRemove.Enabled = False
                        cmdVariableEdit.Enabled = False
                        cmdVariablesMoveUP.Enabled = False
                        cmdVariablesMoveDOWN.Enabled = False

                        ' This resets every dialog control to the textbox-type defaults. The edit
                        ' branch repeats the same block, so any new control needs resetting in
                        ' both.
                        cmbVariableType.Text = cFieldTypeTextbox
                        txtVariableName.Text = ""
                        txtVariableWidth.Text = cDefault_Variable_Width
                        txtVariableCaption.Text = ""
                        txtVariableHelp.Text = ""
                        txtVariableItems.Text = ""
                        txtPulldownItems.Text = ""
                        txtCheckboxListItems.Text = ""
                        txtCheckBoxColumns.Text = cDefault_Checkbox_Columns
                        chkCheckBoxHideCheckallButtons.Checked = False
                        txtDateFormat.Text = cDefault_Date_Format
                        txtTextareaCols.Text = ""
                        txtTextareaRows.Text = ""
                        txtTextAreaText.Text = ""
                        txtTextboxDefault.Text = ""
                        chkDate.Checked = False
                        chkTextPassword.Checked = False
                        chkMandatory.Checked = False
                        ' The default message is stored literally, including its {0} placeholder.
                        txtMandatoryMessage.Text = "Please provide a value in the field {0}"
                        chkMultiSelect.Checked = False

                        ' The after-submit choice goes back to Unchanged, with the other three
                        ' cleared.
                        chkAfterSubmitUnchanged.Checked = True
                        chkAfterSubmitClear.Checked = False
                        chkAfterSubmitReset.Checked = False
                        chkAfterSubmitReload.Checked = False
                        chkFileUploadAllowMulti.Checked = False
                        chkFileUploadZIP.Checked = False


                        ' Panel visibility matches the textbox type restored above: the textbox,
                        ' date-picker and mandatory panels are shown, and the others are hidden.
                        panelTextbox.Visible = True
                        txtTextboxDefault.Text = ""
                        panelListbox.Visible = False
                        panelDropdownlist.Visible = False
                        panelCheckboxList.Visible = False
                        panelTextarea.Visible = False
                        panelFileUpload.Visible = False
                        panelDatePicker.Visible = True
                        panelMandatory.Visible = True

                        ' This is reached only after ExecuteNonQuery returned without an
                        ' exception.
                        ShowMessage("Variabled added to the ticket form.", "Variable added to the form", False)
                    End If
                End If

            Else
                ' Edit mode re-reads the ticket row the same way, keyed by the selected ticket
                ' name.
                cmd = New SqlCommand("SELECT * FROM CD_Tickets WHERE TicketName=@TicketName", objConnection)
                cmd.Parameters.AddWithValue("@TicketName", lbTickets.SelectedItem.Text)
                objDataReader = cmd.ExecuteReader()
                ' As in add mode, a missing row means nothing is written and no message is shown.
                If objDataReader.Read Then
                    Dim s As String = ""
                    Dim sVariable As String
                    Dim sVariableCaptionDisplay As String
                    Dim sVariableCaption As String
                    Dim sVariableHelpDisplay As String
                    Dim sVariableHelp As String
                    Dim sVar_OnAfterSubmit As String
                    Dim sVar_Mandatory As String
                    Dim sVar_MandatoryMessage As String
                    ' The records are split and skipped exactly as in the add branch, with the
                    ' same six-field minimum per record.
                    For Each sVariable In Split(objDataReader.Item("Tck_Variables") & "", cSeparator, -1, CompareMethod.Text)
                        If sVariable <> "" Then
                            sVariableCaptionDisplay = Split(sVariable, cFieldSeparator, -1, CompareMethod.Text)(0)
                            sVariableCaption = Split(sVariable, cFieldSeparator, -1, CompareMethod.Text)(1)
                            sVariableHelp = Split(sVariable, cFieldSeparator, -1, CompareMethod.Text)(2)

                            sVariableHelpDisplay = cMissingValue
                            If sVariableHelp.Contains(vbCrLf) Then
                                sVariableHelpDisplay = Regex.Replace(sVariableHelp, vbCrLf, "<br/>")
                                sVariableHelp = Regex.Replace(sVariableHelp, vbCrLf, "")
                            End If

                            sVar_OnAfterSubmit = Split(sVariable, cFieldSeparator, -1, CompareMethod.Text)(3)
                            sVar_MandatoryMessage = Split(sVariable, cFieldSeparator, -1, CompareMethod.Text)(4)
                            sVar_Mandatory = Split(sVariable, cFieldSeparator, -1, CompareMethod.Text)(5)

                            ' A record whose third field matches the name case-insensitively is
                            ' replaced in place, keeping its position. If no record matches, s is
                            ' only the old records re-joined, yet the UPDATE still runs and the
                            ' success message still shows.
                            If sVariableHelp.ToUpper() = txtVariableName.Text.ToUpper() Then
                                ' The replacement record uses the same field layout as the add
                                ' branch.
                                s = s & cmbVariableType.Text & cFieldSeparator '1
                                If chkMandatory.Checked = True Then
                                    s = s & cTrue
                                Else
                                    s = s & cFalse
                                End If
                                s = s & txtMandatoryMessage.Text & cFieldSeparator & txtVariableCaption.Text & cFieldSeparator '3,4,5
                                If chkAfterSubmitClear.Checked Then
                                    s = s & cClear
                                ElseIf chkAfterSubmitReset.Checked Then
                                    s = s & cReset
                                ElseIf chkAfterSubmitReload.Checked Then
                                    s = s & cReload
                                Else
                                    s = s & cUnchanged
                                End If

                                s = s & txtVariableName.Text & cFieldSeparator & txtVariableWidth.Text & cFieldSeparator & txtVariableHelp.Text & cFieldSeparator '9,10,11
                                If cmbVariableType.Text = cFieldTypeTextbox Then
                                    If chkDate.Checked Then
                                        s = s & cTrue
                                    Else
                                        s = s & cFalse
                                    End If
                                    '13
                                    If chkTextPassword.Checked = True Then
                                        s = s & cClear
                                    Else
                                        s = s & cUnchanged
                                    End If

                                    '14, 15
                                    s = s & txtDateFormat.Text & cFieldSeparatorInternal & txtTextboxDefault.Text & cSeparator
                                ElseIf cmbVariableType.Text = cFieldTypeListbox Then
                                    '12: Items in the List
                                    s = s & Replace(Replace(txtVariableItems.Text, vbCrLf, cMultilineSeparator), vbLf, cMultilineSeparator) & cFieldSeparator

                                    '13: MaxCheckCount & MultiSelect checkbox
                                    s = s & txtListboxMaxCheckCount.Text & cFieldSeparatorInternal
                                    If chkMultiSelect.Checked = True Then
                                        s = s & cTrue
                                    Else
                                        s = s & cFalse
                                    End If
                                    ' This closes the list-box record with the record separator.
                                    s = s & cSeparator
                                ElseIf cmbVariableType.Text = cFieldTypePulldownList Then
                                    '12= Items in the List, 13: blank
                                    s = s & Replace(Replace(txtPulldownItems.Text, vbCrLf, cMultilineSeparator), vbLf, cMultilineSeparator) & cFieldSeparator & cSeparator
                                ElseIf cmbVariableType.Text = cFieldTypeLabel Then
                                    s = s & cFieldSeparator & cSeparator
                                ElseIf cmbVariableType.Text = cFieldTypeCheckboxList Then
                                    Dim sChkbox As String = cFalse
                                    If chkCheckBoxHideCheckallButtons.Checked = True Then
                                        sChkbox = cTrue
                                    End If

                                    '12= Items in the List, 13: Column count, MaxCheckCount, HideCheckallButtons.
                                    s = s & Replace(Replace(txtCheckboxListItems.Text, vbCrLf, cMultilineSeparator), vbLf, cMultilineSeparator) & cFieldSeparator & txtCheckBoxColumns.Text & cFieldSeparatorInternal & txtCheckBoxMaxCheckedCount.Text & cFieldSeparatorInternal & sChkbox & cSeparator
                                ElseIf cmbVariableType.Text = cFieldTypeFileUpload Then
                                    '12: AllowMultipleFiles
                                    If chkFileUploadAllowMulti.Checked = True Then
                                        s = s & cTrue
                                    Else
                                        s = s & cFalse
                                    End If

                                    '13: ZIP files
                                    If chkFileUploadZIP.Checked = True Then
                                        s = s & cTrue
                                    Else
                                        s = s & cFalse
                                    End If
                                    s = s & cSeparator
                                ElseIf cmbVariableType.Text = cFieldTypeTextArea Then
                                    '12: Columns and rows, 13: TextareaText
                                    s = s & txtTextareaCols.Text & cFieldSeparator & txtTextareaRows.Text & cFieldSeparatorInternal & Replace(Replace(txtTextAreaText.Text, vbCrLf, cMultilineSeparator), vbLf, cMultilineSeparator) & cSeparator
                                End If
                            Else
                                ' Records other than the edited one are kept unchanged and in
                                ' order.
                                s = s & sVariable & cSeparator
                            End If
                        End If
                    Next
                    ' The reader is closed before the UPDATE on the same connection, for the same
                    ' reason as in the add branch.
                    objDataReader.Close()
                    cmd = New SqlCommand("UPDATE CD_Tickets SET Tck_Variables=@Variables WHERE TicketName=@TicketName", objConnection)
                    cmd.Parameters.AddWithValue("@Variables", s)
                    cmd.Parameters.AddWithValue("@TicketName", lbTickets.SelectedItem.Text)
                    Dim n As Integer = cmd.ExecuteNonQuery



                    ' lbVariables is not touched here. The name shown in the list stays as it was.
                    cmbVariableType.Text = cFieldTypeTextbox
                    txtVariableName.Text = ""
                    txtVariableWidth.Text = cDefault_Variable_Width
                    txtVariableCaption.Text = ""
                    txtVariableHelp.Text = ""
                    txtVariableItems.Text = ""
                    txtPulldownItems.Text = ""
                    txtCheckboxListItems.Text = ""
                    txtCheckBoxColumns.Text = cDefault_Checkbox_Columns
                    chkCheckBoxHideCheckallButtons.Checked = False
                    txtDateFormat.Text = cDefault_Date_Format
                    txtTextareaCols.Text = ""
                    txtTextareaRows.Text = ""
                    txtTextAreaText.Text = ""
                    txtTextboxDefault.Text = ""
                    chkDate.Checked = False
                    chkTextPassword.Checked = False
                    chkMandatory.Checked = False
                    txtMandatoryMessage.Text = "Please provide a value in the field {0}"
                    chkMultiSelect.Checked = False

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
                    ' Re-enabling the name box puts the dialog back into add mode for the next
                    ' click.
                    txtVariableName.Enabled = True

                    ' The message warns that renaming a variable does not update the ticket
                    ' itself.
                    ShowMessage("Variabled altered. If you changed its name, you also have to alter the tickte itself.", "Variable altered", False)
                End If

            End If


        Catch ex As Exception
            ' Every exception lands here under the "SQL Error" caption, including a missing
            ' selection, a short record or a closed connection. A failure before ExecuteNonQuery
            ' leaves the column unchanged.
            ShowMessage(ex.Message, "SQL Error", True)
        Finally
            ' This covers exceptions thrown while the reader was still open. Calling Close on a
            ' reader the branches already closed is harmless.
            If Not objDataReader Is Nothing Then
                objDataReader.Close()
            End If
            ' This runs after success as well as after failure, so each click opens and releases
            ' its own connection.
            If Not objConnection Is Nothing Then
                objConnection.Close()
                objConnection.Dispose()
            End If
        End Try
    End Sub
End Class
