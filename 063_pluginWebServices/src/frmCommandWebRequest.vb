''' <summary>
''' Edits a web-request command's settings in a dialog that reads from and writes back to the
''' sixteen-slot string array gData. On load, the form fills the encoding and variable lists first,
''' then restores each control from gData indexes 0 to 15. cmdOk checks that a method is set,
''' rebuilds gData in the same index order and closes with OK, while cmdCancel closes with Cancel
''' and leaves gData untouched. The parameter and header grids are flattened into rows ended by
''' MASTER_SEP_M, each row holding a name and a value joined by MASTER_SEP_7. Checkbox states are
''' stored as "1" or "0", and line breaks in the body as the literal "[CrLf]".
''' </summary>
Friend Class frmCommandWebRequest

    Private Sub frmCommandWebRequest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The encoding list is filled before gData(11) is applied further down, so a stored value
        ' lands on a listed entry; "Default" is preset for when that slot is empty.
        cmbEncoding.Items.Clear()
        cmbEncoding.Items.Add("Default")
        cmbEncoding.Items.Add("AUTODETECT")
        cmbEncoding.Items.Add("ANSI")
        cmbEncoding.Items.Add("ASCII")
        cmbEncoding.Items.Add("BigEndianUnicode")
        cmbEncoding.Items.Add("BigEndianUnicode NoBOM")
        cmbEncoding.Items.Add("Unicode")
        cmbEncoding.Items.Add("Unicode NoBOM")
        cmbEncoding.Items.Add("UTF32")
        cmbEncoding.Items.Add("UTF32 NoBOM")
        cmbEncoding.Items.Add("BigEndianUTF32")
        cmbEncoding.Items.Add("BigEndianUTF32 NoBOM")
        cmbEncoding.Items.Add("UTF7")
        cmbEncoding.Items.Add("UTF7 NoBOM")
        cmbEncoding.Items.Add("UTF8")
        cmbEncoding.Items.Add("UTF8 NoBOM")
        cmbEncoding.Items.Add("Codepage 437")
        cmbEncoding.Items.Add("Codepage 850")
        cmbEncoding.Items.Add("Codepage 852")
        cmbEncoding.Items.Add("Codepage 865")
        cmbEncoding.Items.Add("Codepage 1250")
        cmbEncoding.Items.Add("Codepage 1252")
        cmbEncoding.Text = "Default"

        'load variable list
        If gVariables IsNot Nothing Then
            ' Local and shared variables are both listed inside angle brackets, so a variable
            ' named count appears as "<count>". The check on gData(13) only accepts a stored name
            ' that matches one of these entries exactly.
            For Each gVar As clsVariable In gVariables
                cmbVarName.Items.Add("<" & gVar.varName & ">")
            Next
        End If
        If gVariablesShared IsNot Nothing Then
            For Each gVar As clsVariable In gVariablesShared
                cmbVarName.Items.Add("<" & gVar.varName & ">")
            Next
        End If

        'load data from control building parameters
        cmbMethod.Text = gData(0)
        txtURL.Text = gData(1)

        'load parameters
        If gData(2) <> "" Then
            ' Empty pieces are skipped, which covers the separator cmdOk appends after every row.
            ' For example, "a" & MASTER_SEP_7 & "1" & MASTER_SEP_M splits into one row a/1 plus an
            ' empty trailing piece. Each non-empty piece must contain MASTER_SEP_7, because
            ' values(1) is read without a check.
            For Each strParam As String In Split(gData(2), MASTER_SEP_M, -1, CompareMethod.Text)
                If strParam <> "" Then
                    Dim newRow As New DataGridViewRow
                    Dim values As String() = Split(strParam, MASTER_SEP_7, -1, CompareMethod.Text)
                    'add cells in new row
                    Dim cell As New DataGridViewTextBoxCell
                    Dim cell2 As New DataGridViewTextBoxCell
                    cell.Value = values(0)
                    cell2.Value = values(1)
                    newRow.Cells.Add(cell)
                    newRow.Cells.Add(cell2)
                    gridParams.Rows.Add(newRow)
                End If
            Next
        End If

        'load authorization
        Select Case gData(3)
            Case "BASIC"
                optAuthBasic.Checked = True
            Case Else 'NONE
                optAuthNoAuth.Checked = True
        End Select
        txtAuthUsername.Text = gData(4)
        txtAuthPassword.Text = gData(5)

        'load headers
        If gData(6) <> "" Then
            ' Headers use the same row format and splitting as the parameters above, but fill
            ' gridHeaders.
            For Each strParam As String In Split(gData(6), MASTER_SEP_M, -1, CompareMethod.Text)
                If strParam <> "" Then
                    Dim newRow As New DataGridViewRow
                    Dim values As String() = Split(strParam, MASTER_SEP_7, -1, CompareMethod.Text)
                    'add cells in new row
                    Dim cell As New DataGridViewTextBoxCell
                    Dim cell2 As New DataGridViewTextBoxCell
                    cell.Value = values(0)
                    cell2.Value = values(1)
                    newRow.Cells.Add(cell)
                    newRow.Cells.Add(cell2)
                    gridHeaders.Rows.Add(newRow)
                End If
            Next
        End If

        'load content
        txtBodyFile.Text = gData(7)
        ' Turns the "[CrLf]" markers written by cmdOk back into real line breaks.
        If gData(8) <> "" Then txtBody.Text = gData(8).Replace("[CrLf]", vbNewLine)

        'load output
        If gData(9) <> "" Then chkOutput2File.Checked = CBool(gData(9))
        txtOutputFile.Text = gData(10)
        If gData(11) <> "" Then cmbEncoding.Text = gData(11)
        ' These flags are stored as "1" or "0" by cmdOk, and CBool turns those strings into True
        ' or False. An empty slot leaves the control at its designer default.
        If gData(12) <> "" Then chkOutput2Variable.Checked = CBool(gData(12))
        If gData(13) <> "" Then
            ' A stored name that is in neither variable list is ignored, and the combo box stays
            ' as it is.
            If cmbVarName.Items.Contains(gData(13)) Then cmbVarName.Text = gData(13)
        End If

        'load settings
        If gData(14) <> "" Then chkSSL.Checked = CBool(gData(14))
        If gData(15) <> "" Then chkFollowRedirects.Checked = CBool(gData(15))
    End Sub

    ''' <summary>
    ''' Cancel leaves gData exactly as it was when the form loaded.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        'clean
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' When no method is given, the handler returns without setting DialogResult, so the dialog
    ''' stays open and shows the error. A later valid click clears the error.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        'validate
        If cmbMethod.Text = "" Then
            ErrorProvider1.SetError(cmbMethod, "Method not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(cmbMethod, "")
        End If

        'pass data back to the control
        ReDim gData(15) 'IMPORTANT
        ' ReDim without Preserve discards the old contents and creates exactly 16 slots (0 to 15).
        ' Every slot is written below, so these indexes must stay in step with the load handler.
        gData(0) = cmbMethod.Text
        gData(1) = txtURL.Text

        gData(2) = ""
        For Each row As DataGridViewRow In gridParams.Rows
            ' Rows whose name cell holds no value are left out, such as the grid's empty entry
            ' row. A missing value cell is stored as an empty string through If(..., "").
            If Not row.Cells(0).Value Is Nothing Then
                gData(2) &= If(CStr(row.Cells(0).Value), "").ToString & MASTER_SEP_7 & If(CStr(row.Cells(1).Value), "").ToString
                gData(2) &= MASTER_SEP_M
            End If
        Next

        If optAuthNoAuth.Checked Then
            gData(3) = "NONE"
        Else
            gData(3) = "BASIC"
        End If
        gData(4) = txtAuthUsername.Text
        ' The stored password carries the fixed suffix "_$PW$_" after the typed text, so "abc" is
        ' stored as "abc_$PW$_".
        gData(5) = txtAuthPassword.Text & "_$PW$_"

        gData(6) = ""
        For Each row As DataGridViewRow In gridHeaders.Rows
            If Not row.Cells(0).Value Is Nothing Then
                gData(6) &= If(CStr(row.Cells(0).Value), "").ToString & MASTER_SEP_7 & If(CStr(row.Cells(1).Value), "").ToString
                gData(6) &= MASTER_SEP_M
            End If
        Next

        gData(7) = txtBodyFile.Text
        ' Line breaks become the literal "[CrLf]" so the body fits in one string slot; the load
        ' handler reverses this.
        gData(8) = txtBody.Text.Replace(vbNewLine, "[CrLf]")

        If chkOutput2File.Checked Then gData(9) = "1" Else gData(9) = "0"
        gData(10) = txtOutputFile.Text
        gData(11) = cmbEncoding.Text
        If chkOutput2Variable.Checked Then gData(12) = "1" Else gData(12) = "0"
        ' The variable name is stored with its angle brackets, matching the list entries the load
        ' handler compares against.
        gData(13) = cmbVarName.Text

        If chkSSL.Checked Then gData(14) = "1" Else gData(14) = "0"
        If chkFollowRedirects.Checked Then gData(15) = "1" Else gData(15) = "0"

        'clean
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub picMethod_MouseDown(sender As Object, e As MouseEventArgs) Handles picMethod.MouseDown
        'this is needed to store selection and normalize mouse other than right click
        Dim intSavedSelectionStart As Integer = cmbMethod.SelectionStart
        Dim intSavedSelectionLength As Integer = cmbMethod.SelectionLength
        cmbMethod.Focus()
        cmbMethod.SelectionStart = intSavedSelectionStart
        cmbMethod.SelectionLength = intSavedSelectionLength

        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub cmdBrowseBodyFile_Click(sender As Object, e As EventArgs) Handles cmdBrowseBodyFile.Click
        With OpenFileDialog1
            .Filter = "All files (*.*)|*.*"
            ' The dialog is seeded with the current path only when the path is non-empty and has
            ' no invalid path characters, because GetDirectoryName and GetFileName need a usable
            ' path.
            If Not txtBodyFile.Text = "" And txtBodyFile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtBodyFile.Text)
                .FileName = IO.Path.GetFileName(txtBodyFile.Text)
            End If
            ' The text box changes only when the user confirms a file.
            If .ShowDialog = DialogResult.OK Then txtBodyFile.Text = .FileName
        End With
    End Sub

    Private Sub picURL_MouseDown(sender As Object, e As MouseEventArgs) Handles picURL.MouseDown
        txtURL.Focus()

        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub cmdZoomBody_Click(sender As Object, e As EventArgs) Handles cmdZoomBody.Click

        ' The body is edited in a larger window and copied back only on OK; Using disposes of the
        ' window afterwards.
        Using zoomWindow As New frmZoom
            zoomWindow.txtData.Text = txtBody.Text

            If zoomWindow.ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtBody.Text = zoomWindow.txtData.Text
            End If
        End Using

    End Sub

    Private Sub optAuthNoAuth_CheckedChanged(sender As Object, e As EventArgs) Handles optAuthNoAuth.CheckedChanged
        ' Both radio handlers set the same panel, so whichever one fires, the panel ends up
        ' enabled exactly when Basic is selected.
        panelBasicAuth.Enabled = Not optAuthNoAuth.Checked
    End Sub

    Private Sub optAuthBasic_CheckedChanged(sender As Object, e As EventArgs) Handles optAuthBasic.CheckedChanged
        panelBasicAuth.Enabled = optAuthBasic.Checked
    End Sub

    Private Sub chkOutput2File_CheckedChanged(sender As Object, e As EventArgs) Handles chkOutput2File.CheckedChanged
        ' Setting Checked in the load handler fires this when the value changes, so the panel
        ' matches the restored setting.
        panelOutputFile.Enabled = chkOutput2File.Checked
    End Sub

    Private Sub chkOutput2Variable_CheckedChanged(sender As Object, e As EventArgs) Handles chkOutput2Variable.CheckedChanged
        ' Works the same way as the file option: the variable panel is usable only while output to
        ' a variable is ticked.
        panelOutputVariable.Enabled = chkOutput2Variable.Checked
    End Sub

    Private Sub cmdBrowseOutputFile_Click(sender As Object, e As EventArgs) Handles cmdBrowseOutputFile.Click
        With SaveFileDialog1
            .Filter = "All files|*.*"
            If Not txtOutputFile.Text = "" And txtOutputFile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtOutputFile.Text)
                .FileName = IO.Path.GetFileName(txtOutputFile.Text)
            Else
                ' Unlike the body-file browse, the file name is cleared here, so an earlier choice
                ' is not offered when the box is empty or holds invalid characters.
                .FileName = ""
            End If
            If .ShowDialog = DialogResult.OK Then txtOutputFile.Text = .FileName
        End With
    End Sub

End Class
