''' <summary>
''' Edits one Active Directory query command in a modal dialog, moving its settings between the
''' global array garrData and the delimited string gData. On load, fields 0 to 10 of garrData fill
''' the controls, and the property list is split into rows of tableProperties. OK rebuilds gData in
''' that same field order, separated by MASTER_SEP_5, so the order in Load and in cmdOk_Click must
''' stay in step. The option buttons' CheckedChanged handlers relabel and show or hide controls to
''' suit the chosen query type. LoadPropertyList merges properties from a config file beside the
''' executable into tableProperties, skipping any property name already present.
''' </summary>
Public Class frmCommandADinfo
    Private Sub frmCommandADinfo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Load list of available database connections
            Dim row As Object
            Dim arrProperties() As String
            Dim arrProperty() As String
            Dim bDuplicate As Boolean
            Dim Row2 As DataRow

            ' Fills the handle list from the dbName of each preset, so a saved handle can be
            ' selected before the saved text is applied below.
            cmbHandle.Items.Clear()
            For Each row In gDatabasePresets
                cmbHandle.Items.Add(row.dbName)
            Next

            ' Load data from array into various dialog controls
            If garrData(0) <> "" Then cmbHandle.Text = garrData(0)
            ' The domain is set before the local-machine flag, because checking chkLocalMachine
            ' runs its CheckedChanged handler, which replaces this text with "RootDSE".
            txtDomain.Text = garrData(1)
            If garrData(2) <> "" Then chkLocalMachine.Checked = CBool(garrData(2))
            txtOU.Text = garrData(3)
            ' Checking an option runs that option's CheckedChanged handler, so the label and
            ' checkbox visibility follow the loaded type. Both "MEMBERS" and "LISTUSERS" select
            ' the members option, but OK always writes "MEMBERS". Any other value, including
            ' empty, falls back to user info.
            If garrData(4) = "GROUP" Then
                optGetGroupInfo.Checked = True
            ElseIf garrData(4) = "CONTACT" Then
                optContact.Checked = True
            ElseIf garrData(4) = "OU" Then
                optOU.Checked = True
            ElseIf garrData(4) = "MEMBERS" Or garrData(4) = "LISTUSERS" Then
                optListMembers.Checked = True
            Else
                optGetUserInfo.Checked = True
            End If
            If garrData(5) <> "" Then
                ' Entries are separated by MASTER_SEP_4, and each entry ends with one. For
                ' example, rows A,B,C and D,E,F give three pieces, the last one empty, and the
                ' empty-string check skips it.
                arrProperties = Split(garrData(5), MASTER_SEP_4, -1, CompareMethod.Text)
                For Each [property] As String In arrProperties
                    If [property] <> "" Then
                        ' Each entry holds group, description and property, separated by
                        ' MASTER_SEP_7. An entry with fewer than three parts throws at
                        ' arrProperty(2), and the empty Catch then ends loading, leaving the later
                        ' fields unset.
                        arrProperty = Split([property], MASTER_SEP_7, -1, CompareMethod.Text)
                        bDuplicate = False
                        ' A row whose property name already exists in tableProperties is not added
                        ' again, so properties are unique by name only.
                        For Each searchRow As DataRow In tableProperties.Rows
                            If searchRow("colProperty").ToString = arrProperty(2) Then
                                bDuplicate = True
                                Exit For
                            End If
                        Next
                        If bDuplicate = False Then
                            Row2 = tableProperties.NewRow()
                            Row2("colGroup") = arrProperty(0)
                            Row2("colDescription") = arrProperty(1)
                            Row2("colProperty") = arrProperty(2)
                            tableProperties.Rows.Add(Row2)
                        End If
                    End If
                Next
            End If
            If garrData(6) <> "" Then chkIncludeSubtree.Checked = CBool(garrData(6))
            If garrData(7) <> "" Then txtFilter.Text = garrData(7)
            If garrData(8) <> "" Then chkIncludeGroups.Checked = CBool(garrData(8))
            txtUsername.Text = garrData(9)
            txtPassword.Text = garrData(10)

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Leaving with Exit Sub keeps the dialog open with the ErrorProvider mark shown. Each check
    ''' clears its mark once it passes.
    ''' </summary>
    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        ' Display error if no handle is specified
        If cmbHandle.Text = "" Then
            ErrorProvider1.SetError(cmbHandle, "Handle not configured!")
            Exit Sub
        End If
        ErrorProvider1.SetError(cmbHandle, "")

        ' Display error if no domain is specified
        If txtDomain.Text = "" Then
            ErrorProvider1.SetError(txtDomain, "Domain not configured!")
            Exit Sub
        End If
        ErrorProvider1.SetError(txtDomain, "")

        ' Parse data from dialog controls into data string
        gData = cmbHandle.Text & MASTER_SEP_5
        gData = gData & txtDomain.Text & MASTER_SEP_5
        ' Boolean settings are written as "1" or "0", which CBool turns back into True or False on
        ' the next load.
        If chkLocalMachine.Checked = True Then
            gData = gData & "1" & MASTER_SEP_5
        Else
            gData = gData & "0" & MASTER_SEP_5
        End If
        gData = gData & txtOU.Text & MASTER_SEP_5
        If optGetGroupInfo.Checked = True Then
            gData = gData & "GROUP" & MASTER_SEP_5
        ElseIf optContact.Checked = True Then
            gData = gData & "CONTACT" & MASTER_SEP_5
        ElseIf optListMembers.Checked = True Then
            gData = gData & "MEMBERS" & MASTER_SEP_5
        ElseIf optOU.Checked = True Then
            gData = gData & "OU" & MASTER_SEP_5
        Else
            gData = gData & "USER" & MASTER_SEP_5
        End If
        ' Reads from the grid rather than tableProperties, and skips the blank new-entry row. A
        ' Nothing cell becomes an empty string through If(CStr(...), "").
        For Each row As DataGridViewRow In gridProperties.Rows
            If Not row.IsNewRow Then
                gData = gData & If(CStr(row.Cells(0).Value), "").ToString & MASTER_SEP_7 & If(CStr(row.Cells(1).Value), "").ToString & MASTER_SEP_7 & If(CStr(row.Cells(2).Value), "").ToString & MASTER_SEP_4
            End If
        Next
        ' Closes the property field. With no rows, the field is empty, and Load then skips parsing
        ' it.
        gData = gData & MASTER_SEP_5
        If chkIncludeSubtree.Checked = True Then
            gData = gData & "1" & MASTER_SEP_5
        Else
            gData = gData & "0" & MASTER_SEP_5
        End If
        gData = gData & txtFilter.Text & MASTER_SEP_5
        If chkIncludeGroups.Checked = True Then
            gData = gData & "1" & MASTER_SEP_5
        Else
            gData = gData & "0" & MASTER_SEP_5
        End If
        gData = gData & txtUsername.Text & MASTER_SEP_5
        ' The password is the last field and is followed by the literal marker "_$PW$_" instead of
        ' a separator.
        gData = gData & txtPassword.Text & "_$PW$_"

        ' Setting DialogResult closes the modal dialog and reports OK to the caller, which reads
        ' gData.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub picHandle_MouseDown(sender As Object, e As MouseEventArgs) Handles picHandle.MouseDown
        Dim mnu As ContextMenuStrip
        cmbHandle.Focus()
        ' Focuses the related field first, then shows the shared popup menu at the click point,
        ' relative to the clicked picture box.
        mnu = ContextPopupMenu(Me)
        mnu.Show(sender, e.Location)
    End Sub

    Private Sub cmdLoadPropertyList_Click(sender As Object, e As EventArgs) Handles cmdLoadPropertyList.Click
        LoadPropertyList()
    End Sub

    Private Sub picDomain_MouseDown(sender As Object, e As MouseEventArgs) Handles picDomain.MouseDown
        Dim mnu As ContextMenuStrip
        txtDomain.Focus()
        mnu = ContextPopupMenu(Me)
        mnu.Show(sender, e.Location)
    End Sub

    Private Sub picOU_MouseDown(sender As Object, e As MouseEventArgs) Handles picOU.MouseDown
        Dim mnu As ContextMenuStrip
        txtOU.Focus()
        mnu = ContextPopupMenu(Me)
        mnu.Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' The contact option selects ActiveDirectoryContact.config, and every other option uses
    ''' ActiveDirectoryEdit.config. bSilent suppresses both the missing-file and the exception
    ''' messages, and the only call here leaves it False.
    ''' </summary>
    Private Sub LoadPropertyList(Optional ByVal bSilent As Boolean = False)
        ' Load list of ADinfo properties from config file
        Try
            Dim bDuplicate As Boolean
            Dim file_path As String
            Dim oRow As DataRow

            file_path = Application.StartupPath & "\ActiveDirectoryEdit.config"
            If optContact.Checked = True Then
                file_path = Application.StartupPath & "\ActiveDirectoryContact.config"
            End If
            If FileExists(file_path) Then
                Using sr As IO.StreamReader = New IO.StreamReader(file_path, System.Text.Encoding.Default)
                    ' Read lines from the file until the end 
                    ' of the file is reached.
                    Do While sr.EndOfStream = False
                        ' Parse individual properties out of string
                        Dim values() As String = sr.ReadLine.Split(":")
                        ' Only lines with exactly three colon-separated parts are used. An empty
                        ' line splits into one part, and AndAlso then skips the Substring call.
                        ' Lines starting with an apostrophe are skipped as comments.
                        If values.Length = 3 AndAlso values(0).Substring(0, 1) <> "'" Then
                            bDuplicate = False
                            ' Existing rows win, so loading the list twice, or after saved
                            ' properties were restored, adds only new property names.
                            For Each searchRow As DataRow In tableProperties.Rows
                                If searchRow("colProperty").ToString = values(2) Then
                                    bDuplicate = True
                                    Exit For
                                End If
                            Next
                            If bDuplicate = False Then
                                oRow = tableProperties.NewRow()
                                oRow("colGroup") = values(0)
                                oRow("colDescription") = values(1)
                                oRow("colProperty") = values(2)
                                tableProperties.Rows.Add(oRow)
                            End If
                        End If
                    Loop
                End Using
            Else
                If bSilent = False Then
                    MessageBox.Show("[" & file_path & "] not found!", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        Catch ex As Exception
            If bSilent = False Then
                MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    Private Sub chkLocalMachine_CheckedChanged(sender As Object, e As EventArgs) Handles chkLocalMachine.CheckedChanged
        ' Local-machine mode disables manual domain entry and forces the domain to "RootDSE".
        ' Unchecking re-enables the field but keeps that text.
        picDomain.Enabled = Not (chkLocalMachine.Checked)
        txtDomain.Enabled = Not (chkLocalMachine.Checked)
        If chkLocalMachine.Checked = True Then
            txtDomain.Text = "RootDSE"
        End If
    End Sub

    Private Sub optGetUserInfo_CheckedChanged(sender As Object, e As EventArgs) Handles optGetUserInfo.CheckedChanged
        lblOU.Text = "Organizational unit (optional) :"
        chkIncludeSubtree.Visible = True
        ' The user query is the only type that shows the include-groups option.
        chkIncludeGroups.Visible = True
    End Sub

    Private Sub optGetGroupInfo_CheckedChanged(sender As Object, e As EventArgs) Handles optGetGroupInfo.CheckedChanged
        lblOU.Text = "Organizational unit (optional) :"
        chkIncludeSubtree.Visible = True
        chkIncludeGroups.Visible = False
    End Sub


    Private Sub frmCommandADinfo_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Gives the Cancel button the initial focus, so pressing Enter on open does not confirm
        ' the dialog.
        cmdCancel.Focus()
    End Sub

    Private Sub optContact_CheckedChanged(sender As Object, e As EventArgs) Handles optContact.CheckedChanged
        lblOU.Text = "Organizational unit (optional) :"
        chkIncludeSubtree.Visible = True
        chkIncludeGroups.Visible = False
    End Sub

    Private Sub optListMembers_CheckedChanged(sender As Object, e As EventArgs) Handles optListMembers.CheckedChanged
        ' For member listing, the OU field names the group to list, and neither subtree nor group
        ' inclusion applies.
        lblOU.Text = "Container (group) :"
        chkIncludeSubtree.Visible = False
        chkIncludeGroups.Visible = False
    End Sub

    Private Sub picFilter_MouseDown(sender As Object, e As MouseEventArgs) Handles picFilter.MouseDown
        Dim mnu As ContextMenuStrip
        txtFilter.Focus()
        mnu = ContextPopupMenu(Me)
        mnu.Show(sender, e.Location)
    End Sub

    Private Sub optOU_CheckedChanged(sender As Object, e As EventArgs) Handles optOU.CheckedChanged
        lblOU.Text = "Organizational unit (optional) :"
        chkIncludeSubtree.Visible = False
        chkIncludeGroups.Visible = False
    End Sub

    Private Sub picUsername_MouseDown(sender As Object, e As MouseEventArgs) Handles picUsername.MouseDown
        Dim mnu As ContextMenuStrip
        txtUsername.Focus()
        mnu = ContextPopupMenu(Me)
        mnu.Show(sender, e.Location)
    End Sub

    Private Sub picPassword_MouseDown(sender As Object, e As MouseEventArgs) Handles picPassword.MouseDown
        Dim mnu As ContextMenuStrip
        txtPassword.Focus()
        mnu = ContextPopupMenu(Me)
        mnu.Show(sender, e.Location)
    End Sub
End Class
