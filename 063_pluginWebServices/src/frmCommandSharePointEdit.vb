''' <summary>
''' Edits a SharePoint command's settings through the shared gData string array, which must hold at
''' least seven entries before the form loads. Load unpacks slots 0–6 into text boxes, an
''' authentication option and a metadata grid. cmdOk validates the fields and repacks them into a
''' new seven-slot array before closing with OK. Slot 6 carries the grid: the four cells of each row
''' are joined by MASTER_SEP_7, and each row ends with MASTER_SEP_M. The radio buttons'
''' CheckedChanged handlers enable or disable the login controls for the chosen mode.
''' </summary>
Friend Class frmCommandSharePointEdit

    Private Sub frmCommandSharePointEdit_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'GET DATA
        If Not gData(0) = "" Then txtBaseURL.Text = gData(0)
        txtListName.Text = gData(1)

        ' Any value other than LOGIN or ONLINE, including empty, selects the default option, which
        ' cmdOk writes back as DEFAULT.
        Select Case gData(2)

            Case "LOGIN"
                optNetwork.Checked = True

            Case "ONLINE"
                optOnline.Checked = True

            Case Else
                optDefault.Checked = True

        End Select

        txtUsername.Text = gData(3)
        txtPassword.Text = gData(4)
        txtDomain.Text = gData(5)

        If Not gData(6) = "" Then

            ' Rows separated by MASTER_SEP_6 are converted to MASTER_SEP_M so one split handles
            ' either separator.
            If gData(6).Contains(MASTER_SEP_6) Then
                gData(6) = Replace(gData(6), MASTER_SEP_6, MASTER_SEP_M)
            End If

            ' A trailing MASTER_SEP_M, as cmdOk writes, yields an empty last element that the
            ' check below skips.
            Dim _arr = Split(gData(6), MASTER_SEP_M, -1, CompareMethod.Text)
            For Each _field As String In _arr

                If Not _field = "" Then

                    'ITEMID | FIELDNAME | VALUE | OPERATION
                    Dim _row As DataGridViewRow = New DataGridViewRow()
                    Dim _values As String() = Split(_field, MASTER_SEP_7, -1, CompareMethod.Text)

                    ' Pads the array to five slots so indexes 0–3 exist even for short rows; a row
                    ' with only an item ID and field name gets Nothing for value and operation,
                    ' and Nothing compares equal to "" so the operation defaults to Update.
                    ReDim Preserve _values(4)
                    If _values(3) = "" Then
                        _values(3) = "Update"
                    End If

                    Dim clm1 As New DataGridViewTextBoxCell
                    Dim clm2 As New DataGridViewTextBoxCell
                    Dim clm3 As New DataGridViewTextBoxCell
                    Dim clm4 As New DataGridViewComboBoxCell

                    With clm4
                        .Items.Add("Update")
                        .Items.Add("Delete")
                        .Items.Add("New")
                    End With

                    clm1.Value = _values(0)
                    clm2.Value = _values(1)
                    clm3.Value = _values(2)
                    clm4.Value = _values(3)

                    _row.Cells.Add(clm1)
                    _row.Cells.Add(clm2)
                    _row.Cells.Add(clm3)
                    _row.Cells.Add(clm4)

                    gridMetadata.Rows.Add(_row)

                End If
            Next

        End If

    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        'DATA VALIDATION
        If txtBaseURL.Text = "" Then
            ' Validation stops at the first empty required field and leaves the dialog open; a
            ' passing field has its error cleared.
            ErrorProvider1.SetError(txtBaseURL, "SharePoint Base URL not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtBaseURL, "")
        End If

        If txtListName.Text = "" Then
            ErrorProvider1.SetError(txtListName, "List Name not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtListName, "")
        End If

        'STORE DATA
        ReDim gData(6)
        gData(0) = txtBaseURL.Text
        gData(1) = txtListName.Text

        If optDefault.Checked Then
            gData(2) = "DEFAULT"
        Else
            If optOnline.Checked Then
                gData(2) = "ONLINE"
            Else
                gData(2) = "LOGIN"
            End If

        End If

        gData(3) = txtUsername.Text
        ' The password is stored with the _$PW$_ marker appended to the typed text.
        gData(4) = txtPassword.Text & "_$PW$_"
        gData(5) = txtDomain.Text
        gData(6) = "" 'CUSTOM METADATA

        ' Rows with no item ID, including the grid's empty new-row line, are skipped; Nothing in
        ' the other cells becomes an empty string.
        For Each _row As DataGridViewRow In gridMetadata.Rows

            If Not _row.Cells(0).Value Is Nothing Then
                gData(6) &= (If(CStr(_row.Cells(0).Value), "")).ToString & MASTER_SEP_7 &
                (If(CStr(_row.Cells(1).Value), "")).ToString & MASTER_SEP_7 &
                (If(CStr(_row.Cells(2).Value), "")).ToString & MASTER_SEP_7 &
                (If(CStr(_row.Cells(3).Value), "")).ToString

                gData(6) &= MASTER_SEP_M
            End If

        Next

        ' Setting DialogResult closes the modal form and reports OK to the caller.
        Me.DialogResult = DialogResult.OK

    End Sub

    ''' <summary>
    ''' Focuses the matching text box before showing the shared popup menu at the click point.
    ''' </summary>
    Private Sub picBaseURL_MouseDown(sender As Object, e As MouseEventArgs) Handles picBaseURL.MouseDown
        txtBaseURL.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picDomain_MouseDown(sender As Object, e As MouseEventArgs) Handles picDomain.MouseDown
        txtDomain.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picPassword_MouseDown(sender As Object, e As MouseEventArgs) Handles picPassword.MouseDown
        txtPassword.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picUsername_MouseDown(sender As Object, e As MouseEventArgs) Handles picUsername.MouseDown
        txtUsername.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub optDefault_CheckedChanged(sender As Object, e As EventArgs) Handles optDefault.CheckedChanged
        ' Default mode uses no credentials, so the whole login panel is disabled.
        panelLogin.Enabled = False
    End Sub

    Private Sub optNetwork_CheckedChanged(sender As Object, e As EventArgs) Handles optNetwork.CheckedChanged
        panelLogin.Enabled = True
        picDomain.Enabled = True
        txtDomain.Enabled = True
    End Sub

    Private Sub picListName_MouseDown(sender As Object, e As MouseEventArgs) Handles picListName.MouseDown
        txtListName.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' Online mode keeps the username and password but disables the domain field.
    ''' </summary>
    Private Sub optOnline_CheckedChanged(sender As Object, e As EventArgs) Handles optOnline.CheckedChanged
        panelLogin.Enabled = True
        picDomain.Enabled = False
        txtDomain.Enabled = False
    End Sub

End Class
