' Edits one command's settings, held in the shared 30-slot string array gData: SQL Server
' connection fields, then table, view, stored procedure, function, trigger and index sections,
' each with an enable flag, an object name, a variable name and some options. Load fills the
' variable combos from gVariables and gVariablesShared and copies gData into the controls, and OK
' rebuilds gData from the controls. Cancel leaves gData as it was. LoadDatabaseInfo, started by
' the browse button, connects with the typed credentials and fills the object combos from catalog
' queries, keeping earlier choices that still exist. The checkbox and picture handlers enable
' sections and open the shared context menu.
Imports System.Data.OleDb
Imports ComponentFactory.Krypton.Navigator
Imports ComponentFactory.Krypton.Toolkit

Partial Friend Class frmCommandScriptObject
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Expects gData to hold at least 30 elements (indices 0 to 29), because every slot is read by
    ''' index. The variable lists are filled first so that the stored variable names in slots 8, 13,
    ''' 18, 21, 24 and 27 can be matched against them.
    ''' </summary>
    Private Sub frmCommandScriptObject_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim objVar As clsVariable

        ' Starts all six variable combos empty, so each variable appears only once for each time
        ' it is added below.
        Me.cmbVarTable.Items.Clear()
        Me.cmbVarView.Items.Clear()
        Me.cmbVarStoredProcedure.Items.Clear()
        Me.cmbVarFunction.Items.Clear()
        Me.cmbVarTrigger.Items.Clear()
        Me.cmbVarIndex.Items.Clear()

        'update local variable list
        If gVariables Is Nothing = False Then
            ' Each name is wrapped in angle brackets, so a variable named count is listed as
            ' "<count>". OK stores that same bracketed text, and Load later matches it against
            ' these items.
            For Each objVar In gVariables
                Me.cmbVarTable.Items.Add("<" & objVar.varName & ">")
                Me.cmbVarView.Items.Add("<" & objVar.varName & ">")
                Me.cmbVarStoredProcedure.Items.Add("<" & objVar.varName & ">")
                Me.cmbVarFunction.Items.Add("<" & objVar.varName & ">")
                Me.cmbVarTrigger.Items.Add("<" & objVar.varName & ">")
                Me.cmbVarIndex.Items.Add("<" & objVar.varName & ">")
            Next
        End If

        'update shared variable list
        If gVariablesShared Is Nothing = False Then
            ' Shared variables follow the local ones; a name present in both collections is listed
            ' twice.
            For Each objVar In gVariablesShared
                Me.cmbVarTable.Items.Add("<" & objVar.varName & ">")
                Me.cmbVarView.Items.Add("<" & objVar.varName & ">")
                Me.cmbVarStoredProcedure.Items.Add("<" & objVar.varName & ">")
                Me.cmbVarFunction.Items.Add("<" & objVar.varName & ">")
                Me.cmbVarTrigger.Items.Add("<" & objVar.varName & ">")
                Me.cmbVarIndex.Items.Add("<" & objVar.varName & ">")
            Next
        End If

        ' Slots 0 to 3 hold the server, database, username and password, copied as they are.
        Me.txtSQLexportServer.Text = gData(0)
        Me.txtSQLexportDatabase.Text = gData(1)
        Me.txtSQLexportUsername.Text = gData(2)
        Me.txtSQLexportPassword.Text = gData(3)

        ' An empty slot keeps the designer's checkbox state. Otherwise the "1" or "0" written by
        ' OK converts through CBool to True or False, and text CBool cannot convert raises an
        ' exception here.
        If gData(4) <> "" Then Me.chkSQLexportTrusted.Checked = CBool(gData(4))
        If gData(5) <> "" Then Me.chkSQLexportPersist.Checked = CBool(gData(5))
        If gData(6) <> "" Then Me.chkEnableTable.Checked = CBool(gData(6))
        ' The object name is set as free text even though the table list is still empty; it only
        ' gains items after a browse.
        Me.cmbTable.Text = gData(7)
        ' The variable is restored only if it is still in the list, so a saved "<x>" whose
        ' variable no longer exists leaves the combo unchanged.
        If gData(8) <> "" Then
            If (Me.cmbVarTable.Items.Contains(gData(8))) Then Me.cmbVarTable.Text = gData(8)
        End If
        If gData(9) <> "" Then Me.chkIfNotExistTable.Checked = CBool(gData(9))
        If gData(10) <> "" Then Me.chkIncludeTable.Checked = CBool(gData(10))

        ' Slots 11 to 15 mirror the table block: enable flag, view name, variable, if-not-exist
        ' flag and include flag.
        If gData(11) <> "" Then Me.chkEnableView.Checked = CBool(gData(11))
        Me.cmbView.Text = gData(12)
        If gData(13) <> "" Then
            If (Me.cmbVarView.Items.Contains(gData(13))) Then Me.cmbVarView.Text = gData(13)
        End If
        If gData(14) <> "" Then Me.chkIfNotExistView.Checked = CBool(gData(14))
        If gData(15) <> "" Then Me.chkIncludeView.Checked = CBool(gData(15))

        ' Stored procedures, functions and triggers use three slots each: enable flag, object name
        ' and variable (16 to 18, 19 to 21, 22 to 24).
        If gData(16) <> "" Then Me.chkEnableStoredProcedure.Checked = CBool(gData(16))
        Me.cmbSPlist.Text = gData(17)
        If gData(18) <> "" Then
            If (Me.cmbVarStoredProcedure.Items.Contains(gData(18))) Then Me.cmbVarStoredProcedure.Text = gData(18)
        End If

        If gData(19) <> "" Then Me.chkEnableFunction.Checked = CBool(gData(19))
        Me.cmbFunctions.Text = gData(20)
        If gData(21) <> "" Then
            If (Me.cmbVarFunction.Items.Contains(gData(21))) Then Me.cmbVarFunction.Text = gData(21)
        End If

        If gData(22) <> "" Then Me.chkEnableTrigger.Checked = CBool(gData(22))
        Me.cmbTriggers.Text = gData(23)
        If gData(24) <> "" Then
            If (Me.cmbVarTrigger.Items.Contains(gData(24))) Then Me.cmbVarTrigger.Text = gData(24)
        End If

        ' Slots 25 to 29 cover the index section: enable flag, table, variable, drop-if-exists
        ' flag and filter text.
        If gData(25) <> "" Then Me.chkEnableIndex.Checked = CBool(gData(25))
        Me.cmbTableIndex.Text = gData(26)
        If gData(27) <> "" Then
            If (Me.cmbVarIndex.Items.Contains(gData(27))) Then Me.cmbVarIndex.Text = gData(27)
        End If

        If gData(28) <> "" Then Me.chkIfExistsDropIndex.Checked = CBool(gData(28))

        ' The filter overwrites the designer text only when the slot is non-empty.
        If gData(29) <> "" Then Me.txtIndexFilter.Text = gData(29)

    End Sub

    ''' <summary>
    ''' Only sets the result; gData keeps the values it had before the dialog opened.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    ''' <summary>
    ''' Writes every control back into gData in the same slot order that Load reads, then closes the
    ''' dialog with OK.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        ' ReDim without Preserve replaces the array with 30 empty slots, so every index from 0 to
        ' 29 must be assigned below.
        ReDim gData(29)
        gData(0) = Me.txtSQLexportServer.Text
        gData(1) = Me.txtSQLexportDatabase.Text
        gData(2) = Me.txtSQLexportUsername.Text
        ' The password is stored with a literal suffix appended, and Load in this form copies slot
        ' 3 into the text box without changing it.
        gData(3) = Me.txtSQLexportPassword.Text & "_$PW$_"
        ' Flags are written as "1" or "0", which Load's CBool turns back into True or False.
        If Me.chkSQLexportTrusted.Checked Then
            gData(4) = "1"
        Else
            gData(4) = "0"
        End If
        If Me.chkSQLexportPersist.Checked Then
            gData(5) = "1"
        Else
            gData(5) = "0"
        End If
        If (Me.chkEnableTable.Checked) Then
            gData(6) = "1"
        Else
            gData(6) = "0"
        End If
        gData(7) = Me.cmbTable.Text
        ' The variable combo text is stored as shown, brackets included, or as an empty string
        ' when nothing is chosen.
        gData(8) = Me.cmbVarTable.Text
        If (Me.chkIfNotExistTable.Checked) Then
            gData(9) = "1"
        Else
            gData(9) = "0"
        End If
        If (Me.chkIncludeTable.Checked) Then
            gData(10) = "1"
        Else
            gData(10) = "0"
        End If

        If (Me.chkEnableView.Checked) Then
            gData(11) = "1"
        Else
            gData(11) = "0"
        End If
        gData(12) = Me.cmbView.Text
        gData(13) = Me.cmbVarView.Text
        If (Me.chkIfNotExistView.Checked) Then
            gData(14) = "1"
        Else
            gData(14) = "0"
        End If
        If (Me.chkIncludeView.Checked) Then
            gData(15) = "1"
        Else
            gData(15) = "0"
        End If


        If (Me.chkEnableStoredProcedure.Checked) Then
            gData(16) = "1"
        Else
            gData(16) = "0"
        End If
        gData(17) = Me.cmbSPlist.Text
        gData(18) = Me.cmbVarStoredProcedure.Text

        If (Me.chkEnableFunction.Checked) Then
            gData(19) = "1"
        Else
            gData(19) = "0"
        End If
        gData(20) = Me.cmbFunctions.Text
        gData(21) = Me.cmbVarFunction.Text

        If (Me.chkEnableTrigger.Checked) Then
            gData(22) = "1"
        Else
            gData(22) = "0"
        End If
        gData(23) = Me.cmbTriggers.Text
        gData(24) = Me.cmbVarTrigger.Text

        If (Me.chkEnableIndex.Checked) Then
            gData(25) = "1"
        Else
            gData(25) = "0"
        End If
        gData(26) = Me.cmbTableIndex.Text
        gData(27) = Me.cmbVarIndex.Text

        If (Me.chkIfExistsDropIndex.Checked) Then
            gData(28) = "1"
        Else
            gData(28) = "0"
        End If

        ' The filter is always written, even when empty, while Load skips an empty slot 29.
        gData(29) = Me.txtIndexFilter.Text

        ' Setting DialogResult on a modal form closes it and returns OK to the caller.
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    ''' <summary>
    ''' Fills the six object combos from the database described by the connection fields, running
    ''' five catalog queries in sequence on one connection. The table query feeds both the table
    ''' combo and the index-table combo.
    ''' </summary>
    Private Sub LoadDatabaseInfo()

        ' A new export object is used for each call and is closed in Finally, whether or not the
        ' steps below succeed.
        Dim objExport As DatabaseSQLSERVERexport = New DatabaseSQLSERVERexport

        Try

            Me.Cursor = Windows.Forms.Cursors.WaitCursor

            ' The current texts are captured before the lists are cleared, because clearing and
            ' blanking would lose the user's earlier picks.
            Dim selectTable As String = Me.cmbTable.Text
            Dim selectView As String = Me.cmbView.Text
            Dim selectSPList As String = Me.cmbSPlist.Text
            Dim selectFunctions As String = Me.cmbFunctions.Text
            Dim selectTriggers As String = Me.cmbTriggers.Text
            Dim selectTableIndex As String = Me.cmbTableIndex.Text

            Me.cmbTable.Items.Clear()
            Me.cmbTableIndex.Items.Clear()
            Me.cmbView.Items.Clear()
            Me.cmbSPlist.Items.Clear()
            Me.cmbFunctions.Items.Clear()
            Me.cmbTriggers.Items.Clear()

            Me.cmbTable.Text = ""
            Me.cmbTableIndex.Text = ""
            Me.cmbView.Text = ""
            Me.cmbSPlist.Text = ""
            Me.cmbFunctions.Text = ""
            Me.cmbTriggers.Text = ""

            ' Connection values come from the form fields, not from gData, so unsaved edits are
            ' used for browsing.
            objExport.Server = Me.txtSQLexportServer.Text
            objExport.Username = Me.txtSQLexportUsername.Text
            objExport.Password = Me.txtSQLexportPassword.Text
            objExport.Database = Me.txtSQLexportDatabase.Text
            objExport.UseLogonIdentity = Me.chkSQLexportTrusted.Checked
            objExport.PersisSecurityInfo = Me.chkSQLexportPersist.Checked

            ' If Open fails, no query runs and only its error is shown, leaving every object combo
            ' empty.
            If objExport.Open() = True Then

                ' The BASE TABLE filter leaves views out of the table list, and the results are
                ' sorted by name.
                If objExport.Query("SELECT DISTINCT TABLE_NAME FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_TYPE='BASE TABLE' ORDER BY TABLE_NAME") = True Then
                    ' The loop advances and reads through Read(), relying on it to return the
                    ' reader of the last Query each time it is called.
                    Do While objExport.Read().Read
                        Me.cmbTable.Items.Add(objExport.Read()("TABLE_NAME").ToString)
                        ' The same table names go to the index combo, so both lists always match
                        ' after a successful table query.
                        Me.cmbTableIndex.Items.Add(objExport.Read()("TABLE_NAME").ToString)

                    Loop
                    ' Restores the earlier choice only if it is still listed. Otherwise the first
                    ' item is picked: with tables A and B and a previous pick of C, the combo
                    ' shows A, and with no items the text stays blank.
                    If Me.cmbTable.Items.Count > 0 Then
                        If ((selectTable <> "") And Me.cmbTable.Items.Contains(selectTable)) Then
                            Me.cmbTable.Text = selectTable
                        Else
                            Me.cmbTable.Text = Me.cmbTable.Items.Item(0).ToString
                        End If
                    End If
                    If Me.cmbTableIndex.Items.Count > 0 Then
                        If ((selectTableIndex <> "") And Me.cmbTableIndex.Items.Contains(selectTableIndex)) Then
                            Me.cmbTableIndex.Text = selectTableIndex
                        Else
                            Me.cmbTableIndex.Text = Me.cmbTableIndex.Items.Item(0).ToString
                        End If
                    End If
                Else
                    ' A failed query shows its error but does not stop the later queries from
                    ' running.
                    MessageBox.Show(objExport.ErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If

                ' Views come from INFORMATION_SCHEMA.VIEWS, sorted by name, and use the same
                ' restore-or-first rule.
                If objExport.Query("SELECT DISTINCT TABLE_NAME FROM INFORMATION_SCHEMA.VIEWS ORDER BY TABLE_NAME") Then
                    Do While objExport.Read().Read
                        Me.cmbView.Items.Add(objExport.Read()("TABLE_NAME").ToString)
                    Loop
                    If Me.cmbView.Items.Count > 0 Then
                        If ((selectView <> "") And Me.cmbView.Items.Contains(selectView)) Then
                            Me.cmbView.Text = selectView
                        Else
                            Me.cmbView.Text = Me.cmbView.Items.Item(0).ToString
                        End If
                    End If
                Else
                    MessageBox.Show(objExport.ErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If

                ' Procedure names are reached through a join with syscolumns and systypes, so only
                ' procedures with matching column rows are listed, once each because of DISTINCT.
                If objExport.Query("SELECT DISTINCT so.name FROM syscolumns sc,master..systypes st,sysobjects so WHERE sc.id in (select id from sysobjects where type ='P') AND so.type ='P' AND sc.id = so.id AND sc.type = st.type AND sc.type <> 39 ORDER BY so.name") Then
                    Do While objExport.Read().Read
                        Me.cmbSPlist.Items.Add(objExport.Read()("name").ToString)
                    Loop
                    If Me.cmbSPlist.Items.Count > 0 Then
                        If ((selectSPList <> "") And Me.cmbSPlist.Items.Contains(selectSPList)) Then
                            Me.cmbSPlist.Text = selectSPList
                        Else
                            Me.cmbSPlist.Text = Me.cmbSPlist.Items.Item(0).ToString
                        End If
                    End If
                Else
                    MessageBox.Show(objExport.ErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If

                ' Matches every sys.objects type description that contains FUNCTION. With no ORDER
                ' BY, the first item used as the default follows the server's row order.
                If objExport.Query("SELECT DISTINCT name FROM sys.objects WHERE type_desc LIKE '%FUNCTION%'") Then
                    Do While objExport.Read().Read
                        Me.cmbFunctions.Items.Add(objExport.Read()("name").ToString)
                    Loop
                    If Me.cmbFunctions.Items.Count > 0 Then
                        If ((selectFunctions <> "") And Me.cmbFunctions.Items.Contains(selectFunctions)) Then
                            Me.cmbFunctions.Text = selectFunctions
                        Else
                            Me.cmbFunctions.Text = Me.cmbFunctions.Items.Item(0).ToString
                        End If
                    End If
                Else
                    MessageBox.Show(objExport.ErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If

                ' Triggers come from sysobjects with xtype TR, also unordered, so the fallback
                ' choice is whatever row comes first.
                If objExport.Query("SELECT DISTINCT name FROM sysobjects WHERE xtype = 'TR'") Then
                    Do While objExport.Read().Read
                        Me.cmbTriggers.Items.Add(objExport.Read()("name").ToString)
                    Loop
                    If Me.cmbTriggers.Items.Count > 0 Then
                        If ((selectTriggers <> "") And Me.cmbTriggers.Items.Contains(selectTriggers)) Then
                            Me.cmbTriggers.Text = selectTriggers
                        Else
                            Me.cmbTriggers.Text = Me.cmbTriggers.Items.Item(0).ToString
                        End If
                    End If
                Else
                    MessageBox.Show(objExport.ErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If

            Else
                ' Reports the open failure using the error text held by the export object.
                MessageBox.Show(objExport.ErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As Exception
            ' An exception leaves the combos in whatever state they had reached, possibly cleared,
            ' and shows its message.
            MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The cursor is reset and the connection closed on every path. A Close failure is
            ' ignored so that it cannot hide an earlier error.
            Me.Cursor = Windows.Forms.Cursors.Default
            Try
                objExport.Close()
            Catch ex As Exception
            End Try
            objExport = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' When the trusted option is checked, the username and password controls are disabled. Their
    ''' text is still saved by OK and still passed to the export object.
    ''' </summary>
    Private Sub chkSQLexportTrusted_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSQLexportTrusted.CheckedChanged

        Me.lblSQLexportUsername.Enabled = Not Me.chkSQLexportTrusted.Checked
        Me.lblSQLexportPassword.Enabled = Not Me.chkSQLexportTrusted.Checked
        Me.picSQLexportUsername.Enabled = Not Me.chkSQLexportTrusted.Checked
        Me.picSQLexportPassword.Enabled = Not Me.chkSQLexportTrusted.Checked
        Me.txtSQLexportUsername.Enabled = Not Me.chkSQLexportTrusted.Checked
        Me.txtSQLexportPassword.Enabled = Not Me.chkSQLexportTrusted.Checked

    End Sub

    ''' <summary>
    ''' The only trigger shown for LoadDatabaseInfo; the object lists stay empty until it is
    ''' pressed.
    ''' </summary>
    Private Sub cmdBrowseTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseTable.Click

        Me.LoadDatabaseInfo()

    End Sub

    ''' <summary>
    ''' CheckedChanged also fires when Load changes the checkbox, so the section panel follows the
    ''' restored flag whenever that flag differs from the designer state.
    ''' </summary>
    Private Sub chkEnableStoredProcedure_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkEnableStoredProcedure.CheckedChanged

        Me.navSPlist.Enabled = Me.chkEnableStoredProcedure.Checked

    End Sub

    Private Sub chkEnableView_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkEnableView.CheckedChanged

        Me.navView.Enabled = Me.chkEnableView.Checked

    End Sub

    Private Sub chkEnableTable_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkEnableTable.CheckedChanged

        Me.navTable.Enabled = Me.chkEnableTable.Checked

    End Sub

    ''' <summary>
    ''' Moves focus to the matching text box before showing the shared popup menu at the click point
    ''' on the picture.
    ''' </summary>
    Private Sub picSQLexportDatabase_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSQLexportDatabase.MouseDown

        Me.txtSQLexportDatabase.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub

    Private Sub picSQLexportPassword_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSQLexportPassword.MouseDown

        Me.txtSQLexportPassword.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub

    Private Sub picSQLexportServer_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSQLexportServer.MouseDown

        Me.txtSQLexportServer.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub

    Private Sub picSQLexportUsername_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSQLexportUsername.MouseDown

        Me.txtSQLexportUsername.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub

    ''' <summary>
    ''' Focus can change the combo's text selection, so the caret position and selection length are
    ''' saved and put back before the popup menu appears.
    ''' </summary>
    Private Sub picTable_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picTable.MouseDown

        With Me.cmbTable

            Dim intSelectionStart As Integer = .SelectionStart
            Dim intSelectLength As Integer = .SelectionLength

            .Focus()
            .SelectionStart = intSelectionStart
            .SelectionLength = intSelectLength

            ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

        End With

    End Sub

    Private Sub picView_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picView.MouseDown

        With Me.cmbView

            Dim intSelectionStart As Integer = .SelectionStart
            Dim intSelectLength As Integer = .SelectionLength

            .Focus()
            .SelectionStart = intSelectionStart
            .SelectionLength = intSelectLength

            ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

        End With

    End Sub

    ''' <summary>
    ''' Uses the same selection-preserving steps as the table picture, applied to the stored
    ''' procedure combo.
    ''' </summary>
    Private Sub picSPlist_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSPlist.MouseDown

        With Me.cmbSPlist

            Dim intSelectionStart As Integer = .SelectionStart
            Dim intSelectLength As Integer = .SelectionLength

            .Focus()
            .SelectionStart = intSelectionStart
            .SelectionLength = intSelectLength

            ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

        End With

    End Sub


    ''' <summary>
    ''' Enables or disables the function section to match its checkbox.
    ''' </summary>
    Private Sub chkEnableFunction_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnableFunction.CheckedChanged

        Me.navFunction.Enabled = Me.chkEnableFunction.Checked

    End Sub

    ''' <summary>
    ''' Enables or disables the trigger section to match its checkbox.
    ''' </summary>
    Private Sub chkEnableTrigger_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkEnableTrigger.CheckedChanged

        Me.navTrigger.Enabled = Me.chkEnableTrigger.Checked

    End Sub

    ''' <summary>
    ''' Keeps the function combo's selection across Focus, then shows the shared menu.
    ''' </summary>
    Private Sub picFunctions_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picFunctions.MouseDown

        With Me.cmbFunctions

            Dim intSelectionStart As Integer = .SelectionStart
            Dim intSelectLength As Integer = .SelectionLength

            .Focus()
            .SelectionStart = intSelectionStart
            .SelectionLength = intSelectLength

            ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

        End With

    End Sub

    ''' <summary>
    ''' Keeps the trigger combo's selection across Focus, then shows the shared menu.
    ''' </summary>
    Private Sub picTrigger_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picTrigger.MouseDown

        With Me.cmbTriggers

            Dim intSelectionStart As Integer = .SelectionStart
            Dim intSelectLength As Integer = .SelectionLength

            .Focus()
            .SelectionStart = intSelectionStart
            .SelectionLength = intSelectLength

            ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

        End With

    End Sub

    ''' <summary>
    ''' Keeps the index-table combo's selection across Focus, then shows the shared menu.
    ''' </summary>
    Private Sub picTableIndex_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picTableIndex.MouseDown

        With Me.cmbTableIndex

            Dim intSelectionStart As Integer = .SelectionStart
            Dim intSelectLength As Integer = .SelectionLength

            .Focus()
            .SelectionStart = intSelectionStart
            .SelectionLength = intSelectLength

            ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

        End With

    End Sub

    ''' <summary>
    ''' Like the connection pictures, this only sets focus; the filter text box's selection is not
    ''' saved first.
    ''' </summary>
    Private Sub picIndexFilter_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picIndexFilter.MouseDown

        Me.txtIndexFilter.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub
    ''' <summary>
    ''' Enables or disables the index section to match its checkbox, including when Load restores
    ''' slot 25.
    ''' </summary>
    Private Sub chkEnableIndex_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkEnableIndex.CheckedChanged

        Me.navIndex.Enabled = Me.chkEnableIndex.Checked

    End Sub

End Class
