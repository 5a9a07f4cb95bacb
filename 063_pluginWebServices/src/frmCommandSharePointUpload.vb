''' <summary>
''' Dialog that edits the settings of a SharePoint upload action stored in the shared gData array,
''' whose eleven slots 0 to 10 hold domain, copy URL, list, document, auth type, user, password,
''' metadata, check-in flag, comment and check-in type. Load copies each slot into its control,
''' rebuilding metadata grid rows from a separator-joined string. OK validates three required
''' fields, rewrites gData in the same slot order and sets DialogResult OK, while Cancel leaves
''' gData alone. Option and checkbox handlers enable or disable the login and check-in panels, and
''' the small pictures focus their text box and show a shared popup menu.
''' </summary>
Friend Class frmCommandSharePointUpload
#Region "Load and Close Functions"
    ''' <summary>
    ''' Reads gData(0) through gData(10) without a length check, so the array must already hold at
    ''' least eleven entries before the form is shown. The check-in type starts as "Major" and is
    ''' replaced only when gData(10) is non-empty.
    ''' </summary>
    Private Sub frmCommandSharePointUpload_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'If we are editing an existing action (gDATA has action info to edit)
        'rebuild the dialog to match previous settings
        cmbCheckinType.Text = "Major"

        'domain
        txtDomain.Text = gData(0)

        'copy webservice url
        If gData(1) <> "" Then
            ' Overwritten only when the slot is non-empty, so any text already in the box stays
            ' for an empty slot.
            txtCopyURL.Text = gData(1)
        End If

        'site/folder
        txtListName.Text = gData(2)

        'document path
        txtDocument.Text = gData(3)

        'authentication type
        Select Case gData(4)
            ' These tokens match what cmdOk writes to gData(4); "DEFAULT", an empty string or any
            ' other value selects optDefault. Setting Checked raises the CheckedChanged handlers
            ' below, which set the panel states.
            Case "LOGIN"
                optNetwork.Checked = True
            Case "ONLINE"
                optOnline.Checked = True
            Case Else
                optDefault.Checked = True
        End Select

        'user name
        txtUsername.Text = gData(5)

        'password
        txtPassword.Text = gData(6)

        'build metadata grid
        If gData(7) <> "" Then
            'convert the old separator format
            If gData(7).Contains(MASTER_SEP_6) Then
                ' Older strings separate columns with MASTER_SEP_6, so they are rewritten in gData
                ' itself to MASTER_SEP_M before splitting.
                gData(7) = Replace(gData(7), MASTER_SEP_6, MASTER_SEP_M)
            End If

            ' Each piece is one metadata column; empty pieces, such as the one after the trailing
            ' MASTER_SEP_M that cmdOk always appends, are skipped.
            For Each strColumn As String In Split(gData(7), MASTER_SEP_M, -1, CompareMethod.Text)
                If strColumn <> "" Then
                    'Setup items
                    Dim newMetadataRow = New DataGridViewRow()

                    'split details
                    Dim columnDetail() As String = Split(strColumn, MASTER_SEP_7, -1, CompareMethod.Text)

                    'setup template objects
                    Dim displayNameCell = New DataGridViewTextBoxCell()
                    ' Each combo cell gets its own item list; a stored type outside this list
                    ' leads the grid to raise DataError, which gridMetadata_DataError reports.
                    Dim itemTypeCell = New DataGridViewComboBoxCell()

                    With itemTypeCell
                        .Items.Add("AllDayEvent")
                        .Items.Add("Boolean")
                        .Items.Add("Calculated")
                        .Items.Add("Choice")
                        .Items.Add("ContentType")
                        .Items.Add("Counter")
                        .Items.Add("Currency")
                        .Items.Add("DateTime")
                        .Items.Add("GridChoice")
                        .Items.Add("Integer")
                        .Items.Add("Lookup")
                        .Items.Add("ModStat")
                        .Items.Add("MultiChoice")
                        .Items.Add("Note")
                        .Items.Add("Number")
                        .Items.Add("Recurrence")
                        .Items.Add("Text")
                        .Items.Add("URL")
                        .Items.Add("User")
                    End With

                    Dim valueCell = New DataGridViewTextBoxCell()

                    'assign data
                    displayNameCell.Value = columnDetail(0)
                    ' Each entry must split into at least three parts or indexing throws. For
                    ' example "Title" & MASTER_SEP_7 & "Text" & MASTER_SEP_7 & "Report" becomes a
                    ' row Title | Text | Report.
                    itemTypeCell.Value = columnDetail(1)
                    valueCell.Value = columnDetail(2)

                    'Append templates with data -> must be added in order
                    newMetadataRow.Cells.Add(displayNameCell)
                    ' Cell order must match column indexes 0, 1 and 2, which cmdOk reads back by
                    ' position.
                    newMetadataRow.Cells.Add(itemTypeCell)
                    newMetadataRow.Cells.Add(valueCell)

                    'Append the item to the existing grid
                    gridMetadata.Rows.Add(newMetadataRow)
                End If
            Next
        End If

        'Checkin
        If gData(8) <> "" Then
            ' cmdOk stores "1" or "0", which CBool turns into True or False; text that is neither
            ' numeric nor a Boolean word throws.
            chkCheckin.Checked = CBool(gData(8))
        End If

        'Comment
        txtComment.Text = gData(9)

        'Checkin type
        If gData(10) <> "" Then
            cmbCheckinType.Text = gData(10)
        End If

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        'Set to cancel (meaning do not update the expression)
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Checks copy URL, list name and document in that order; the first empty one gets an error
    ''' marker and the method returns before gData or DialogResult change, so the dialog stays open.
    ''' Domain, user name and password are optional. Once all pass, ReDim without Preserve clears
    ''' gData to eleven fresh slots.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        'Validate Data
        If txtCopyURL.Text = "" Then
            ErrorProvider1.SetError(txtCopyURL, "Copy webservice URL not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtCopyURL, "")
        End If

        If txtListName.Text = "" Then
            ErrorProvider1.SetError(txtListName, "List name not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtListName, "")
        End If

        If txtDocument.Text = "" Then
            ErrorProvider1.SetError(txtDocument, "Document to upload not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtDocument, "")
        End If

        'Resize array
        ReDim gData(10)

        'domain
        gData(0) = txtDomain.Text

        'copy webservice URL
        gData(1) = txtCopyURL.Text

        'site/folder
        gData(2) = txtListName.Text

        'document path
        gData(3) = txtDocument.Text

        'security type
        If optDefault.Checked Then
            gData(4) = "DEFAULT"
        ElseIf optOnline.Checked Then
            gData(4) = "ONLINE"
        Else
            ' Reached only when optNetwork is chosen, giving the "LOGIN" token that Load maps back
            ' to that button.
            gData(4) = "LOGIN"
        End If

        'username
        gData(5) = txtUsername.Text

        'password
        gData(6) = txtPassword.Text & "_$PW$_"

        'Get metadata
        gData(7) = ""
        ' Rows whose first cell is Nothing, such as a blank new row, are left out. Each kept row
        ' adds name, type and value joined by MASTER_SEP_7, followed by MASTER_SEP_M.
        For Each oDataGridRow As DataGridViewRow In gridMetadata.Rows
            If Not oDataGridRow.Cells.Item(0).Value Is Nothing Then 'possible issue with empty spaces
                ' CStr of Nothing gives an empty string, so a row with an empty type or value
                ' still keeps three parts.
                gData(7) &= CStr(oDataGridRow.Cells(0).Value) & MASTER_SEP_7 & CStr(oDataGridRow.Cells(1).Value) & MASTER_SEP_7 & CStr(oDataGridRow.Cells(2).Value)
                gData(7) &= MASTER_SEP_M
            End If
        Next

        'set checkin
        If chkCheckin.Checked Then
            ' Stored as "1" or "0" so Load can convert it back with CBool.
            gData(8) = "1"
        Else
            gData(8) = "0"
        End If

        'set comment
        gData(9) = txtComment.Text

        'set checkin type
        gData(10) = cmbCheckinType.Text

        'Set to ok (meaning update expression)
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
#End Region

    ''' <summary>
    ''' Default is the only choice that disables the whole login panel. None of these handlers test
    ''' Checked, so each runs when its button is unchecked as well as checked.
    ''' </summary>
    Private Sub optDefault_CheckedChanged(sender As Object, e As EventArgs) Handles optDefault.CheckedChanged
        panelLogin.Enabled = False
    End Sub

    ''' <summary>
    ''' Network login needs the domain, while Online, handled below, enables the panel but disables
    ''' the domain.
    ''' </summary>
    Private Sub optNetwork_CheckedChanged(sender As Object, e As EventArgs) Handles optNetwork.CheckedChanged
        panelLogin.Enabled = True
        picDomain.Enabled = True
        txtDomain.Enabled = True
    End Sub

    ''' <summary>
    ''' Focusing the box first makes it the active control when the popup menu from
    ''' ContextPopupMenu(Me) appears at the click point; the other picture handlers follow the same
    ''' pattern.
    ''' </summary>
    Private Sub picCopyURL_MouseDown(sender As Object, e As MouseEventArgs) Handles picCopyURL.MouseDown
        txtCopyURL.Focus()

        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picDocument_MouseDown(sender As Object, e As MouseEventArgs) Handles picDocument.MouseDown
        txtDocument.Focus()

        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picListName_MouseDown(sender As Object, e As MouseEventArgs) Handles picListName.MouseDown
        txtListName.Focus()

        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picPassword_MouseDown(sender As Object, e As MouseEventArgs) Handles picPassword.MouseDown
        txtPassword.Focus()

        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picUsername_MouseDown(sender As Object, e As MouseEventArgs) Handles picUsername.MouseDown
        txtUsername.Focus()

        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub cmdBrowseDocument_Click(sender As Object, e As EventArgs) Handles cmdBrowseDocument.Click
        'Set up for browsing
        With OpenFileDialog1
            'Filter out the files we want to look at
            .Filter = "All files (*.*)|*.*"

            'Set filenames
            If txtDocument.Text <> "" And txtDocument.Text.IndexOfAny(System.IO.Path.GetInvalidPathChars()) < 0 Then
                ' The path is split only when non-empty and free of invalid path characters,
                ' because GetDirectoryName rejects those. For example "C:\docs\report.pdf" opens
                ' in C:\docs with report.pdf preselected.
                .InitialDirectory = System.IO.Path.GetDirectoryName(txtDocument.Text)
                .FileName = System.IO.Path.GetFileName(txtDocument.Text)
            Else
                .FileName = ""
            End If

            'If OK update
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The document path changes only when the user confirms a file.
                txtDocument.Text = .FileName
            End If
        End With
    End Sub

    Private Sub picDomain_MouseDown(sender As Object, e As MouseEventArgs) Handles picDomain.MouseDown
        txtDomain.Focus()

        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub


    Private Sub chkCheckin_CheckedChanged(sender As Object, e As EventArgs) Handles chkCheckin.CheckedChanged
        ' The check-in options are usable only while check-in is ticked; this also runs when Load
        ' changes the checkbox.
        panelCheckin.Enabled = chkCheckin.Checked
    End Sub

    Private Sub picComment_MouseDown(sender As Object, e As MouseEventArgs) Handles picComment.MouseDown
        txtComment.Focus()

        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub gridMetadata_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles gridMetadata.DataError
        ' Having this handler replaces the grid's default error dialog with a message box showing
        ' the exception text.
        MessageBox.Show(e.Exception.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

    Private Sub optOnline_CheckedChanged(sender As Object, e As EventArgs) Handles optOnline.CheckedChanged
        panelLogin.Enabled = True
        picDomain.Enabled = False
        txtDomain.Enabled = False
    End Sub
End Class
