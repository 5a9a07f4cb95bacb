''' <summary>
''' Dialog that edits the settings of an Active Directory contact command, in either create or
''' modify mode depending on gCommandName. On load it unpacks the shared gData array into the
''' controls: slot 4 holds property rows and slots 5 and 6 hold group lists. On OK it validates the
''' domain and contact name, then rebuilds gData with the same ten-slot layout and sets
''' DialogResult. The property grid can also be filled from ActiveDirectoryContact.config beside the
''' executable and pruned of rows that have no value.
''' </summary>
Friend Class frmCommandADcreateContact

    Private Sub frmCommandADcreateContact_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = gCommandName & " Properties:"

        ' Any other command name leaves the panels at their designer visibility. Only the modify
        ' mode shows the group-removal panel.
        Select Case gCommandName
            Case "ADcreateContact"
                panelGroupRemove.Visible = False
                ilCreateContact.Visible = True
                ilModifyContact.Visible = False
            Case "ADmodifyContact"
                panelGroupRemove.Visible = True
                ilCreateContact.Visible = False
                ilModifyContact.Visible = True
        End Select

        txtDomain.Text = gData(0)
        ' Checking the box here raises chkLocalMachine_CheckedChanged, which replaces the domain
        ' just loaded on the previous line with "RootDSE". The "1"/"0" written by cmdOk_Click
        ' convert to True/False.
        If gData(1) <> "" Then chkLocalMachine.Checked = CType(gData(1), Boolean)
        txtContactName.Text = gData(2)
        txtOU.Text = gData(3)

        If gData(4) <> "" Then
            ' Each entry is group, description, property and value joined by MASTER_SEP_7,
            ' matching what cmdOk_Click writes. The trailing MASTER_SEP_4 yields an empty last
            ' element, which the empty check skips.
            Dim aProperties() As String = Split(gData(4), MASTER_SEP_4, -1, CompareMethod.Text)
            Dim aProperty() As String
            Dim bFound As Boolean

            For Each cProperty As String In aProperties
                If cProperty <> "" Then
                    aProperty = Split(cProperty, MASTER_SEP_7, -1, CompareMethod.Text)

                    bFound = False
                    ' Rows are keyed by property name, so a property that is already in the table
                    ' is ignored and its first occurrence wins.
                    For Each rowItem As DataRow In tableProperties.Rows
                        If rowItem("colProperty").ToString = aProperty(2) Then
                            bFound = True
                            Exit For
                        End If
                    Next

                    If bFound = False Then
                        Dim rowItem As DataRow = tableProperties.NewRow
                        rowItem("colGroup") = aProperty(0)
                        rowItem("colDescription") = aProperty(1)
                        rowItem("colProperty") = aProperty(2)
                        rowItem("colValue") = aProperty(3)
                        tableProperties.Rows.Add(rowItem)
                    End If
                End If
            Next
        End If

        ' Both MASTER_SEP_9 and MASTER_SEP_6 are read as line breaks, but saving writes only
        ' MASTER_SEP_9.
        If gData(5) <> "" Then txtGroupsAdd.Text = Replace(Replace(gData(5), MASTER_SEP_9, vbNewLine), MASTER_SEP_6, vbNewLine)
        If gData(6) <> "" Then txtGroupsRemove.Text = Replace(Replace(gData(6), MASTER_SEP_9, vbNewLine), MASTER_SEP_6, vbNewLine)

        ' Only the exact string "2012" selects that option. Anything else keeps the designer
        ' default and is saved back as "2008".
        If gData(7) = "2012" Then opt2012.Checked = True

        txtUsername.Text = gData(8)
        txtPassword.Text = gData(9)

    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        ' Validation exits before gData is touched, so a rejected OK keeps the old data and the
        ' dialog open. Each passing check clears its earlier error mark.
        If txtDomain.Text = "" Then
            ErrorProvider1.SetError(txtDomain, "Domain not configured!")
            Exit Sub
        End If
        ErrorProvider1.SetError(txtDomain, "")

        If txtContactName.Text = "" Then
            ErrorProvider1.SetError(txtContactName, "Contact name not configured!")
            Exit Sub
        End If
        ErrorProvider1.SetError(txtContactName, "")

        ' ReDim without Preserve creates a fresh ten-element array (indices 0 to 9), discarding
        ' every previous slot.
        ReDim gData(9)

        gData(0) = txtDomain.Text
        If chkLocalMachine.Checked Then
            gData(1) = "1"
        Else
            gData(1) = "0"
        End If
        gData(2) = txtContactName.Text
        gData(3) = txtOU.Text

        gData(4) = ""
        For Each row As DataGridViewRow In gridProperties.Rows
            ' The grid's new-row placeholder is skipped. The four cells are serialized in order,
            ' and null cells become empty strings.
            If row.IsNewRow = False Then
                gData(4) &= (Convert.ToString(row.Cells(0).Value) & "").ToString & MASTER_SEP_7 & (Convert.ToString(row.Cells(1).Value) & "").ToString & MASTER_SEP_7 & (Convert.ToString(row.Cells(2).Value) & "").ToString & MASTER_SEP_7 & (Convert.ToString(row.Cells(3).Value) & "").ToString & MASTER_SEP_4
            End If
        Next

        gData(5) = txtGroupsAdd.Text.Replace(vbNewLine, MASTER_SEP_9)
        gData(6) = txtGroupsRemove.Text.Replace(vbNewLine, MASTER_SEP_9)

        If opt2012.Checked Then
            gData(7) = "2012"
        Else
            gData(7) = "2008"
        End If

        gData(8) = txtUsername.Text
        ' The password is stored with the fixed suffix "_$PW$_" appended.
        gData(9) = txtPassword.Text & "_$PW$_"

        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' bSilent only suppresses the error boxes. Failures are caught either way, and rows read
    ''' before an exception stay in the table.
    ''' </summary>
    Private Sub LoadPropertyList(Optional ByVal bSilent As Boolean = False)
        Try
            If FileExists(Application.StartupPath & "\ActiveDirectoryContact.config") Then
                Using sr As New IO.StreamReader(Application.StartupPath & "\ActiveDirectoryContact.config", System.Text.Encoding.Default)
                    While Not sr.EndOfStream
                        ' Expected line format is group:description:property, for example
                        ' "General:Phone:telephoneNumber". A line with more or fewer than three
                        ' colon-separated parts, such as one whose description contains a colon,
                        ' is ignored.
                        Dim aData() As String = sr.ReadLine.Split(":"c)
                        If aData.Length = 3 Then
                            ' Lines starting with an apostrophe are treated as comments.
                            If aData(0).Substring(0, 1) <> "'" Then
                                Dim bFound As Boolean = False

                                For Each rowItem As DataRow In tableProperties.Rows
                                    If rowItem("colProperty").ToString = aData(2) Then
                                        bFound = True
                                        Exit For
                                    End If
                                Next

                                If bFound = False Then
                                    ' Rows loaded from the file carry no value, so Clean up list
                                    ' will remove them again unless the user fills one in.
                                    Dim rowItem As DataRow = tableProperties.NewRow
                                    rowItem("colGroup") = aData(0)
                                    rowItem("colDescription") = aData(1)
                                    rowItem("colProperty") = aData(2)
                                    tableProperties.Rows.Add(rowItem)
                                End If
                            End If
                        End If
                    End While
                End Using
            Else
                If Not bSilent Then
                    MessageBox.Show("[" & Application.StartupPath & "\ActiveDirectoryContact.config] not found!", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        Catch ex As Exception
            If Not bSilent Then
                MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    Private Sub cmdLoadPropertyList_Click(sender As Object, e As EventArgs) Handles cmdLoadPropertyList.Click
        ' Called non-silently, so a missing file or read error is reported to the user.
        LoadPropertyList()
    End Sub

    Private Sub cmdCleanupList_Click(sender As Object, e As EventArgs) Handles cmdCleanupList.Click
        Dim loopFlag As Boolean = True

        While loopFlag
            loopFlag = False

            ' Removing a row invalidates the enumeration, so the loop removes one row, exits and
            ' rescans. Example: with rows 1 and 3 empty, pass one removes row 1, pass two removes
            ' row 3, and pass three finds none and stops.
            For Each row As DataGridViewRow In gridProperties.Rows
                If row.IsNewRow = False Then
                    ' A row counts as empty when its fourth cell, the value, is null or blank.
                    If (Convert.ToString(row.Cells(3).Value) & "").ToString = "" Then
                        gridProperties.Rows.Remove(row)
                        loopFlag = True
                        Exit For
                    End If
                End If
            Next
        End While
    End Sub

    Private Sub chkLocalMachine_CheckedChanged(sender As Object, e As EventArgs) Handles chkLocalMachine.CheckedChanged
        picDomain.Enabled = Not chkLocalMachine.Checked
        txtDomain.Enabled = Not chkLocalMachine.Checked

        ' Unchecking does not restore the previous domain text.
        If chkLocalMachine.Checked Then
            txtDomain.Text = "RootDSE"
        End If
    End Sub

#Region "context menu event handlers"
    Private Sub picContactName_MouseDown(sender As Object, e As MouseEventArgs) Handles picContactName.MouseDown
        txtContactName.Focus()
        ' The paired text box is focused first, then the menu from ContextPopupMenu opens at the
        ' mouse position relative to the clicked picture box. Each handler below repeats this
        ' pattern for its own field.
        Call ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picDomain_MouseDown(sender As Object, e As MouseEventArgs) Handles picDomain.MouseDown
        txtDomain.Focus()
        Call ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picGroupsAdd_MouseDown(sender As Object, e As MouseEventArgs) Handles picGroupsAdd.MouseDown
        txtGroupsAdd.Focus()
        Call ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picOU_MouseDown(sender As Object, e As MouseEventArgs) Handles picOU.MouseDown
        txtOU.Focus()
        Call ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picGroupsRemove_MouseDown(sender As Object, e As MouseEventArgs) Handles picGroupsRemove.MouseDown
        txtGroupsRemove.Focus()
        Call ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picUsername_MouseDown(sender As Object, e As MouseEventArgs) Handles picUsername.MouseDown
        txtUsername.Focus()
        Call ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picPassword_MouseDown(sender As Object, e As MouseEventArgs) Handles picPassword.MouseDown
        txtPassword.Focus()
        Call ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub
#End Region

End Class
