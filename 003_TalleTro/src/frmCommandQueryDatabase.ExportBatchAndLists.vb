' Event handlers for a database query form. The export buttons pass the current result set,
' lDataSet, to a modal output dialog, but only when its first table has rows. The checked query
' list drives single-step and batch runs through ExecutePreview, and lastQuery carries the
' single-step position from one click to the next. Double-clicks and context menus on the
' statement, table, column and function lists type the chosen names into txtQuery with mySendKeys
' and then switch to the query page. Closing the form releases localDatabase and saves the column
' sort preference.
Imports ActiproSoftware.SyntaxEditor

Partial Public Class frmCommandQueryDatabase
    Inherits System.Windows.Forms.Form

#Region "Query Common Actions"

    Private Sub tsExport2Text_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsExport2Text.Click
        Try
            ' An export runs only when the first table has at least one row; otherwise the click
            ' does nothing. Any exception from the dialog is shown under the export's own caption.
            If lDataSet.Tables.Count > 0 Then
                If lDataSet.Tables(0).Rows.Count > 0 Then
                    frmQueryOutput2Text.localDataset = lDataSet
                    frmQueryOutput2Text.ShowDialog()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Export2Text", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub tsExport2MsExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsExport2MsExcel.Click
        Try
            If lDataSet.Tables.Count > 0 Then
                If lDataSet.Tables(0).Rows.Count > 0 Then
                    frmQueryOutput2Excel.localDataset = lDataSet
                    frmQueryOutput2Excel.ShowDialog()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Export2MsExcel", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub tsExport2XML_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsExport2XML.Click
        Try
            If lDataSet.Tables.Count > 0 Then
                If lDataSet.Tables(0).Rows.Count > 0 Then
                    frmQueryOutput2XML.localDataset = lDataSet
                    ' Unlike the other exports, the XML dialog is also given the open database as
                    ' well as the data set.
                    frmQueryOutput2XML.localDatabase = localDatabase
                    frmQueryOutput2XML.ShowDialog()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Export2XML", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub tsExport2Word_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsExport2Word.Click
        Try
            If lDataSet.Tables.Count > 0 Then
                If lDataSet.Tables(0).Rows.Count > 0 Then
                    frmQueryOutput2Word.localDataset = lDataSet
                    frmQueryOutput2Word.ShowDialog()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Export2Word", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub tsSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsSelectAll.Click
        For i As Integer = 0 To listQueries.Items.Count - 1
            listQueries.SetItemChecked(i, True)
        Next
    End Sub

    Private Sub tsClearSelection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsClearSelection.Click
        For i As Integer = 0 To listQueries.Items.Count - 1
            listQueries.SetItemChecked(i, False)
        Next
    End Sub


    ''' <summary>
    ''' Runs one checked query per click. With no selection it starts at index 0 and moves down to
    ''' the first checked item. Example with A and C checked: click 1 runs A, click 2 steps past
    ''' unchecked B and runs C, and click 3 clears the selection so the next click starts again at
    ''' A.
    ''' </summary>
    Private Sub tsSingleStep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsSingleStep.Click
        If listQueries.SelectedItem Is Nothing Then
            If listQueries.Items.Count = 0 Then Exit Sub
            listQueries.SelectedIndex = 0
            'find next checked query
            Do Until listQueries.GetItemChecked(listQueries.SelectedIndex)
                If listQueries.SelectedIndex = listQueries.Items.Count - 1 Then 'last entry
                    listQueries.ClearSelected()
                    Exit Sub
                Else
                    listQueries.SelectedIndex += 1
                End If
            Loop
        Else
            ' The position moves on only if the selected item is the one that ran last, so a
            ' checked query the user picks by hand runs on this click.
            If listQueries.SelectedItem = lastQuery Then
                If listQueries.SelectedIndex = listQueries.Items.Count - 1 Then 'last entry
                    listQueries.ClearSelected()
                    Exit Sub
                Else
                    listQueries.SelectedIndex += 1
                End If
            End If
            'find next checked query
            Do Until listQueries.GetItemChecked(listQueries.SelectedIndex)
                ' When no checked item remains below the current position, the selection is
                ' cleared and nothing runs.
                If listQueries.SelectedIndex = listQueries.Items.Count - 1 Then 'last entry
                    listQueries.ClearSelected()
                    Exit Sub
                Else
                    listQueries.SelectedIndex += 1
                End If
            Loop
        End If
        ' Remembering the item that ran lets the next click tell a step to continue from a new
        ' pick by the user.
        lastQuery = listQueries.SelectedItem

        'run query
        ExecutePreview(cmbHandle.Text, listQueries.SelectedItem)
    End Sub

    Private Sub tsRunBatch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsRunbatch.Click
        If MessageBox.Show("Are you sure you want to execute all enabled queries?", "Run Batch", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            Dim batchAborted As Boolean = False

            ' Each item is selected as the loop reaches it, so the list shows progress. Unchecked
            ' items are selected but skipped.
            listQueries.ClearSelected()
            For i As Integer = 0 To listQueries.Items.Count - 1
                listQueries.SelectedIndex = i
                If listQueries.GetItemChecked(i) Then
                    ' ExecutePreview returns False on failure, which stops the batch at the first
                    ' failing query. If nothing is checked, the loop runs nothing and still
                    ' reports success.
                    If Not ExecutePreview(cmbHandle.Text, listQueries.Items(i)) Then
                        batchAborted = True
                        Exit For
                    End If
                    ' Repaints the form between queries so each result shows before the next query
                    ' starts.
                    Me.Refresh()
                End If
            Next

            If batchAborted Then
                MessageBox.Show("Run Batch is aborted due to errors!", "Batch Aborted", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show("Run Batch completed successfully!", "Batch Complete", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

    Private Sub listStatements_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not listStatements.SelectedItem Is Nothing Then
            txtQuery.Focus()
            mySendKeys(listStatements.SelectedItem)
            navMain.SelectedPage = pageQuery
        End If
    End Sub

    Private Sub listStatements_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = MouseButtons.Right Then
            If listStatements.SelectedItems.Count > 0 Then
                cmStatements.Show(sender, e.Location)
            End If
        End If
    End Sub

    Private Sub listTables_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not listTables.SelectedItem Is Nothing Then
            Me.txtQuery.Focus()
            mySendKeys(listTables.SelectedItem & " ")
            navMain.SelectedPage = pageQuery
        End If
    End Sub

    Private Sub listTables_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = MouseButtons.Right Then
            If listTables.SelectedItems.Count > 0 Then
                cmTables.Show(sender, e.Location)
            End If
        End If
    End Sub

    ''' <summary>
    ''' StatusStrip1.Refresh forces the status text to paint before LoadColumns blocks the UI
    ''' thread. The Finally block restores the cursor and clears the text even if loading fails.
    ''' </summary>
    Private Sub listTables_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MainCursorBusy()
        Try
            sbInfo.Text = "Retrieving table information, please wait..."
            StatusStrip1.Refresh()
            LoadColumns(listTables.SelectedItem)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            MainCursorDefault()
            sbInfo.Text = ""
        End Try
    End Sub

    Private Sub listColumns_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If listColumns.SelectedItems.Count > 0 Then
            Me.txtQuery.Focus()
            ' Every selected column except the last is followed by ", " and a carriage return. For
            ' X, Y and Z this types X and Y each on its own line with a trailing comma, then Z
            ' with no separator.
            For i As Integer = 0 To listColumns.SelectedItems.Count - 2
                mySendKeys(listColumns.SelectedItems(i) & ", " & vbCr)
            Next
            mySendKeys(listColumns.SelectedItems(listColumns.SelectedItems.Count - 1))
            navMain.SelectedPage = pageQuery
        End If
    End Sub

    Private Sub listColumns_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = MouseButtons.Right Then
            If listColumns.SelectedItems.Count > 0 Then
                cmColumns.Show(sender, e.Location)
            End If
        End If
    End Sub

    Private Sub listFunctions_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The list index is shifted by one, so list position 0 reads entry 1 of
        ' FunctionDescription.
        lblFunctionDescription.Text = FunctionDescription.Item(listFunctions.SelectedIndex + 1)
    End Sub

    Private Sub listFunctions_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not listFunctions.SelectedItem Is Nothing Then
            Me.txtQuery.Focus()
            mySendKeys(SendReplace(listFunctions.SelectedItem) & " ")
            navMain.SelectedPage = pageQuery
        End If
    End Sub

    Private Sub listFunctions_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = MouseButtons.Right Then
            If listFunctions.SelectedItems.Count > 0 Then
                cmFunctions.Show(sender, e.Location)
            End If
        End If
    End Sub

#Region "columns context menu"

    Private Sub mnuAddToQueryColumns2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAddToQueryColumns2.Click
        txtQuery.Focus()
        ' A single column gets a trailing space. Several columns are joined on one line with ", ",
        ' and the last has no trailing space, so X and Y become "X, Y".
        If listColumns.SelectedItems.Count = 1 Then
            mySendKeys(listColumns.SelectedItem & " ")
        Else
            For i As Integer = 0 To listColumns.SelectedItems.Count - 2
                mySendKeys(listColumns.SelectedItems(i) & ", ")
            Next
            mySendKeys(listColumns.SelectedItems(listColumns.SelectedItems.Count - 1))
        End If
        navMain.SelectedPage = pageQuery
    End Sub

#End Region

    Private Sub chkSorted_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSorted.CheckedChanged
        listColumns.Sorted = chkSorted.Checked
    End Sub

    Private Sub frmCommandQueryDatabase_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Close errors are swallowed so the sort preference below is still saved.
        Try
            If Not localDatabase Is Nothing Then
                localDatabase.Close()
                localDatabase = Nothing
            End If
        Catch ex As Exception
            'ignore error
        End Try
        ' Stores "True" or "False" under a key made from the company and the short product name.
        SaveSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "SortedColumns", chkSorted.Checked.ToString)
    End Sub

    Private Sub tsQueryCI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsQueryCI.Click
        txtQuery.Text = CommandInterpreter(txtQuery.Text)
    End Sub


    Private Sub picSQLscript_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSQLscript.MouseDown
        txtSQLscript.Focus()
        ' The script box gets focus before the popup from ContextPopupMenu is shown, so it is the
        ' active control while the menu is open.
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub cmdBrowseScript_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseScript.Click
        With OpenFileDialog1
            .Filter = "All Files (*.*)|*.*|SQL Files (*.sql)|*.sql"
            ' The dialog is prefilled only when the text is non-empty and has no invalid path
            ' characters, because the Path helpers reject such text.
            If txtSQLscript.Text <> "" And txtSQLscript.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtSQLscript.Text)
                .FileName = IO.Path.GetFileName(txtSQLscript.Text)
            Else
                .FileName = ""
            End If

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtSQLscript.Text = .FileName
            End If
        End With
    End Sub

    Private Overloads Sub tsImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsImport.Click
        'SQL statements
        With Me.OpenFileDialog1
            .Filter = "All Files (*.*)|*.*|SQL Files (*.sql)|*.sql"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Imported text is appended, with a line break when the editor already holds text,
                ' rather than replacing the current query.
                If txtQuery.Text <> "" Then
                    txtQuery.Text += vbCrLf
                End If
                ' Reads the file in the system's default ANSI code page. The Using block closes
                ' the file even if reading fails.
                Using sr As New IO.StreamReader(.FileName, System.Text.Encoding.Default)
                    txtQuery.Text += sr.ReadToEnd
                End Using
            End If
        End With
    End Sub

    Private Sub listFunctions_SelectedIndexChanged_1(sender As Object, e As EventArgs) Handles listFunctions.SelectedIndexChanged
        lblFunctionDescription.Text = FunctionDescription.Item(listFunctions.SelectedIndex + 1)
    End Sub

    Private Sub gridPreview_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles gridPreview.DataError
        ' Handling DataError keeps the grid from showing its default error dialog for cell values
        ' it cannot display. Setting Cancel stops the failing operation.
        e.Cancel = True
    End Sub

    Private Sub gridBatch_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles gridBatch.DataError
        e.Cancel = True
    End Sub

#End Region

#Region "Save2ServiceBuffer"

    Private Sub chkSave2Handle_CheckedChanged(sender As Object, e As EventArgs) Handles chkSave2Handle.CheckedChanged
        ' The handle and name boxes, with their picker icons, are usable only while saving to a
        ' handle is checked.
        picSave2Handle.Enabled = chkSave2Handle.Checked
        txtSave2Handle.Enabled = chkSave2Handle.Checked
        picName.Enabled = chkSave2Handle.Checked
        txtName.Enabled = chkSave2Handle.Checked
    End Sub

    Private Sub picSave2Handle_MouseDown(sender As Object, e As MouseEventArgs) Handles picSave2Handle.MouseDown
        txtSave2Handle.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picName_MouseDown(sender As Object, e As MouseEventArgs) Handles picName.MouseDown
        txtName.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

#End Region

    Private Sub chkXML_CheckedChanged(sender As Object, e As EventArgs) Handles chkXML.CheckedChanged
        ' Checking either format disables the other, so the user can choose at most one of XML and
        ' JSON.
        chkJSON.Enabled = Not chkXML.Checked
    End Sub

    Private Sub chkJSON_CheckedChanged(sender As Object, e As EventArgs) Handles chkJSON.CheckedChanged
        chkXML.Enabled = Not chkJSON.Checked
    End Sub
End Class
