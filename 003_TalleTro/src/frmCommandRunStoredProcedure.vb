' Edits a stored procedure command and passes it back through globals. On load, the handle list is
' filled from database presets and the grid is rebuilt from garrData, where element 0 is the
' handle, 1 the procedure name and 2 the packed parameter rows. On OK, handle and name are
' checked, and gData is rebuilt in the same layout: handle and name each followed by MASTER_SEP_5,
' then each parameter as six fields joined by MASTER_SEP_7 and ended by MASTER_SEP_6. DialogResult
' becomes OK only after gData is fully built.
Imports ComponentFactory.Krypton.Toolkit

Public Class frmCommandRunStoredProcedure

    Private Sub frmCommandRunStoredProcedure_Load(sender As Object, e As EventArgs) Handles Me.Load

        Try

            cmbHandle.Items.Clear()

            ' Only presets whose driver is neither dbText nor dbXML are offered as handles, listed
            ' by dbName.
            For Each lDBpreset As clsDBpreset In gDatabasePresets
                'do not add handles for text and XML files
                If lDBpreset.dbDriver <> modDatabaseObjects.DatabaseDriver.dbText And lDBpreset.dbDriver <> modDatabaseObjects.DatabaseDriver.dbXML Then
                    cmbHandle.Items.Add(lDBpreset.dbName)
                End If
            Next

            'add variables to output variable column
            Dim cbo As DataGridViewComboBoxCell = CType(gridParameters.Rows(0).Cells("colVariable"), DataGridViewComboBoxCell)

            ' Local and shared variables are both offered, wrapped in angle brackets, the same
            ' form that is stored in the sixth parameter field.
            If gVariables IsNot Nothing Then
                For Each lVariable In gVariables
                    cbo.Items.Add("<" & lVariable.varName & ">")
                Next
            End If

            If gVariablesShared IsNot Nothing Then
                For Each lVariable In gVariablesShared
                    cbo.Items.Add("<" & lVariable.varName & ">")
                Next
            End If

            'we are coming from the preset
            If garrData(0) <> "" Then
                cmbHandle.Text = garrData(0)
            End If
            txtName.Text = garrData(1)

            If garrData(2) <> "" Then
                ' Splitting on the row separator leaves an empty last element, because every saved
                ' row ends with MASTER_SEP_6; that element is skipped below.
                Dim lParameters() As String = Split(garrData(2), MASTER_SEP_6, , CompareMethod.Text)

                For Each lParameter In lParameters
                    If lParameter <> "" Then
                        'this is a row
                        Dim row As New DataGridViewRow
                        ' A row saved as name, type, size, value, direction and variable gives six
                        ' fields, indexed 0 to 5; with fewer fields the lColumns lookups throw,
                        ' and the Catch stops loading the remaining rows.
                        Dim lColumns() As String = Split(lParameter, MASTER_SEP_7, , CompareMethod.Text)
                        Dim colName As New DataGridViewTextBoxCell
                        Dim colType As New DataGridViewComboBoxCell
                        Dim colSize As New DataGridViewTextBoxCell
                        Dim colValue As New DataGridViewTextBoxCell
                        Dim colDirection As New DataGridViewComboBoxCell
                        Dim colVariable As New DataGridViewComboBoxCell

                        colName.Value = lColumns(0)
                        colType.Items.Add("Char")
                        colType.Items.Add("Date")
                        colType.Items.Add("Decimal")
                        colType.Items.Add("Double")
                        colType.Items.Add("Int")
                        colType.Items.Add("Numeric")
                        colType.Items.Add("VarChar")
                        ' A combo cell takes only values in its Items, so a saved type outside
                        ' these seven names leaves the cell empty instead of raising a grid error.
                        If colType.Items.Contains(lColumns(1)) Then
                            colType.Value = lColumns(1)
                        End If
                        colSize.Value = lColumns(2)
                        colValue.Value = lColumns(3)
                        colDirection.Items.Add("Input")
                        colDirection.Items.Add("Output")
                        If colDirection.Items.Contains(lColumns(4)) Then
                            colDirection.Value = lColumns(4)
                        End If

                        'add variables to output variable column
                        If gVariables IsNot Nothing Then
                            For Each lVariable In gVariables
                                colVariable.Items.Add("<" & lVariable.varName & ">")
                            Next
                        End If

                        If gVariablesShared IsNot Nothing Then
                            For Each lVariable In gVariablesShared
                                colVariable.Items.Add("<" & lVariable.varName & ">")
                            Next
                        End If

                        ' A saved variable is restored only if a variable of that name is still
                        ' defined; otherwise the cell stays empty.
                        If colVariable.Items.Contains(lColumns(5)) Then
                            colVariable.Value = lColumns(5)
                        End If

                        ' Cells go in column order because cmdOk_Click reads them by index 0 to 5.
                        row.Cells.Add(colName)
                        row.Cells.Add(colType)
                        row.Cells.Add(colSize)
                        row.Cells.Add(colValue)
                        row.Cells.Add(colDirection)
                        row.Cells.Add(colVariable)
                        gridParameters.Rows.Add(row)
                    End If
                Next
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        Try

            'validate
            If cmbHandle.Text = "" Then
                ' Validation stops at the first empty field; a valid field has its earlier error
                ' cleared.
                ErrorProvider1.SetError(cmbHandle, "Handle not configured!")
                Exit Sub
            Else
                ErrorProvider1.SetError(cmbHandle, "")
            End If

            If txtName.Text = "" Then
                ErrorProvider1.SetError(txtName, "Stored Procedure Name not configured!")
                Exit Sub
            Else
                ErrorProvider1.SetError(txtName, "")
            End If

            ' gData is rebuilt from scratch on every click, so an earlier value is overwritten.
            gData = cmbHandle.Text & MASTER_SEP_5
            gData = gData & txtName.Text & MASTER_SEP_5

            'add parameters
            For Each row As DataGridViewRow In Me.gridParameters.Rows
                ' Rows without a name are skipped, which also drops the grid's blank new row; the
                ' type and direction of a named row are read with no Nothing check.
                If row.Cells(0).Value IsNot Nothing Then
                    gData = gData & row.Cells(0).Value.ToString & MASTER_SEP_7 & row.Cells(1).Value.ToString & MASTER_SEP_7
                    'size is optional
                    If row.Cells(2).Value IsNot Nothing Then gData = gData & row.Cells(2).Value.ToString
                    ' The separator is written even when the size is empty, so each field keeps
                    ' its position for the split on load.
                    gData = gData & MASTER_SEP_7
                    'value is optional
                    If row.Cells(3).Value IsNot Nothing Then gData = gData & row.Cells(3).Value.ToString
                    ' Direction is the fifth field, so a stored row looks like name, type, size,
                    ' value, Input and variable.
                    gData = gData & MASTER_SEP_7 & row.Cells(4).Value.ToString & MASTER_SEP_7
                    'variable is optional
                    If row.Cells(5).Value IsNot Nothing Then gData = gData & row.Cells(5).Value.ToString
                    ' Every row, including the last, ends with MASTER_SEP_6, which gives the
                    ' trailing empty element skipped on load.
                    gData = gData & MASTER_SEP_6
                End If
            Next

            'exit function
            Me.DialogResult = DialogResult.OK

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        'exit function
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub gridParameters_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles gridParameters.DataError

        ' Handling DataError replaces the grid's default error dialog with a plain message box.
        MessageBox.Show(e.Exception.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

    End Sub

    Private Sub picHandle_MouseDown(sender As Object, e As MouseEventArgs) Handles picHandle.MouseDown
        'store the current selection
        Dim iSelStart As Integer = cmbHandle.SelectionStart
        Dim iSelLen As Integer = cmbHandle.SelectionLength
        'after the focus is set on the control, the selection is changed
        'so restore it after the call to Focus
        cmbHandle.Focus()
        ' Focus changes the selection, so the saved selection is put back before the menu opens,
        ' where a menu action can use it.
        cmbHandle.SelectionStart = iSelStart
        cmbHandle.SelectionLength = iSelLen
        ' The menu opens at the click point, relative to the picture box that raised the event.
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picName_MouseDown(sender As Object, e As MouseEventArgs) Handles picName.MouseDown
        ' Focusing the name box first makes it the active control when the menu is used.
        txtName.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub gridParameters_UserAddedRow(sender As Object, e As DataGridViewRowEventArgs) Handles gridParameters.UserAddedRow

        ' A new row starts with an empty variable list, so it is filled the same way as rows built
        ' on load.
        Dim cbo As DataGridViewComboBoxCell = e.Row.Cells("colVariable")

        If gVariables IsNot Nothing Then
            For Each lVariable In gVariables
                cbo.Items.Add("<" & lVariable.varName & ">")
            Next
        End If

        If gVariablesShared IsNot Nothing Then
            For Each lVariable In gVariablesShared
                cbo.Items.Add("<" & lVariable.varName & ">")
            Next
        End If

    End Sub

    Private Sub frmCommandRunStoredProcedure_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        ' Cancel takes the focus when the dialog opens, so pressing Enter does not run the OK
        ' validation at once.
        cmdCancel.Focus()

    End Sub
End Class
