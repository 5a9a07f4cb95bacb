' Edits an ordered list of XML tag entries held in the shared collection xmlTagTree, each with an
' indentation depth, and offers a browser of database tables and columns from xmlExternal for
' typing names into the tag box. Every edit button changes xmlTagTree directly and then calls
' RefreshTagTree, which rebuilds the list box from the collection, so list row n always
' corresponds to collection item n + 1. OK and Cancel only set DialogResult, and edits are made in
' the shared collection as they happen, so Cancel does not undo them.
Option Explicit On

Friend Class frmXMLconfiguration

    ''' <summary>
    ''' Depth given to the next entry appended by cmdAdd. It is set to 1 on load and then follows
    ''' the last depth changed with the left or right buttons.
    ''' </summary>
    Private lastOffset As Integer = 0

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub frmXMLconfiguration_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.WindowState = FormWindowState.Maximized

        ' The list controls expose an inner ListBox, so double-click handlers are attached here by
        ' hand rather than with Handles clauses.
        AddHandler Me.lstTables.ListBox.DoubleClick, AddressOf lstTables_DoubleClick
        AddHandler Me.lstColumns.ListBox.DoubleClick, AddressOf lstColumns_DoubleClick

        lastOffset = 1

        LoadTables()

        RefreshTagTree()

    End Sub

    Private Sub LoadTables()

        Try

            Me.lstTables.Items.Clear()

            If xmlExternal.isOpen Then

                Dim tmpTable As DataTable = xmlExternal.SchemaTables

                ' Only rows whose TABLE_TYPE is exactly "TABLE" are listed, so other schema entry
                ' types are left out.
                For i = 0 To tmpTable.Rows.Count - 1

                    If tmpTable.Rows(i)("TABLE_TYPE").ToString = "TABLE" Then
                        Me.lstTables.Items.Add(tmpTable.Rows(i)("TABLE_NAME").ToString)
                    End If

                Next

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "LoadTables", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    Public Sub LoadFields(ByVal Table As String)

        Try

            Me.lstColumns.Items.Clear()

            ' The table name sits in the third position of the restriction array, and the first
            ' two are left unrestricted.
            Dim objCriteria() As String = {Nothing, Nothing, Table}

            Dim tmpTable As DataTable = xmlExternal.SchemaColumns(objCriteria, "")

            For Each dr As DataRow In tmpTable.Rows
                Me.lstColumns.Items.Add(dr("COLUMN_NAME").ToString)
            Next

        Catch ex As Exception
            MessageBox.Show(ex.Message, "LoadFields", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    Public Sub RefreshTagTree()

        Try

            ' The selection is saved before the list is cleared, so the same row can be selected
            ' again after the rebuild.
            Dim lastRowSelected As Integer = Me.lstConfig.SelectedIndex

            Me.lstConfig.Items.Clear()

            For Each Row As clsTagTree In xmlTagTree

                Dim rowOff As String = ""

                ' Each depth level above 1 adds three spaces, so Offset 3 gives (3 - 1) * 3 = 6
                ' leading spaces, and Offset 1 gives none.
                Dim off As Integer = (Row.Offset - 1) * 3

                If off > 0 Then

                    For i = 1 To off
                        rowOff += " "
                    Next

                End If

                rowOff += Row.Tag

                Me.lstConfig.Items.Add(rowOff)

            Next

            Try

                If lastRowSelected <> -1 Then

                    ' If rows were deleted and the old index is now past the end, the last row is
                    ' selected instead.
                    If lastRowSelected > Me.lstConfig.Items.Count - 1 Then
                        Me.lstConfig.SelectedIndex = Me.lstConfig.Items.Count - 1
                    Else
                        Me.lstConfig.SelectedIndex = lastRowSelected
                    End If

                End If

            Catch ex As Exception

            End Try

        Catch ex As Exception

            ' While xmlIsRunning is True, refresh errors are not shown to the user.
            If xmlIsRunning = False Then
                MessageBox.Show("ERROR in RefreshTagTree: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        End Try

    End Sub

    Private Sub cmdLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLeft.Click

        If Me.lstConfig.SelectedItem Is Nothing Then Exit Sub

        ' The collection is 1-based, hence the + 1. Depth never goes below 1, so a row already at
        ' 1 is left as it is.
        If CType(xmlTagTree.Item(Me.lstConfig.SelectedIndex + 1), clsTagTree).Offset <= 1 Then Exit Sub

        CType(xmlTagTree.Item(Me.lstConfig.SelectedIndex + 1), clsTagTree).Offset -= 1

        lastOffset = CType(xmlTagTree.Item(Me.lstConfig.SelectedIndex + 1), clsTagTree).Offset

        RefreshTagTree()

    End Sub

    Private Sub cmdRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRight.Click

        If Me.lstConfig.SelectedItem Is Nothing Then Exit Sub

        ' No upper limit is checked, so depth can keep growing.
        CType(xmlTagTree.Item(Me.lstConfig.SelectedIndex + 1), clsTagTree).Offset += 1

        lastOffset = CType(xmlTagTree.Item(Me.lstConfig.SelectedIndex + 1), clsTagTree).Offset

        RefreshTagTree()

    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click

        Dim newTagTree As New clsTagTree

        newTagTree.Tag = Me.txtTag.Text
        newTagTree.Offset = lastOffset

        xmlTagTree.Add(newTagTree)

        RefreshTagTree()

        ' The newly added row is appended, so it is the last row and becomes selected.
        Me.lstConfig.SelectedIndex = Me.lstConfig.Items.Count - 1

    End Sub

    Private Sub cmdChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChange.Click

        ' The change is made only when exactly one row is selected.
        If Me.lstConfig.SelectedItem Is Nothing Or Me.lstConfig.SelectedItems.Count > 1 Then Exit Sub

        CType(xmlTagTree.Item(Me.lstConfig.SelectedIndex + 1), clsTagTree).Tag = Me.txtTag.Text

        RefreshTagTree()

    End Sub

    Private Sub cmdInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInsert.Click

        If Me.lstConfig.SelectedItem Is Nothing Then Exit Sub

        Dim newTagTree As New clsTagTree

        newTagTree.Offset = 1
        newTagTree.Tag = Me.txtTag.Text

        ' The third argument of Collection.Add inserts the new entry before the selected item. The
        ' new entry always gets depth 1, whatever lastOffset is.
        xmlTagTree.Add(newTagTree, , Me.lstConfig.SelectedIndex + 1)

        RefreshTagTree()

    End Sub

    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelete.Click

        If Me.lstConfig.SelectedItem Is Nothing Then Exit Sub

        ' Indices are removed from highest to lowest, so each removal cannot shift the positions
        ' of rows that have not been removed yet.
        For i As Integer = Me.lstConfig.SelectedIndices.Count - 1 To 0 Step -1
            xmlTagTree.Remove(Me.lstConfig.SelectedIndices(i) + 1)
        Next

        Me.lstConfig.SelectedItems.Clear()

        RefreshTagTree()

    End Sub

    Private Sub cmdClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClear.Click

        If MessageBox.Show("Are you sure you want to clear the XML-Tree?", "Clear Config", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        ' A new empty collection replaces the shared one, so later reads of xmlTagTree anywhere
        ' see the cleared tree.
        xmlTagTree = New Collection

        RefreshTagTree()

    End Sub

    Private Sub lstConfig_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstConfig.SelectedIndexChanged

        If Me.lstConfig.SelectedItem Is Nothing Then Exit Sub

        Dim items As Integer = Me.lstConfig.SelectedItems.Count

        If items = 1 Then

            ' With a single row selected, its tag is loaded into the text box so it can be edited
            ' with cmdChange. With several rows selected, the box is emptied.
            Me.txtTag.Text = CType(xmlTagTree.Item(Me.lstConfig.SelectedIndex + 1), clsTagTree).Tag

        Else
            Me.txtTag.Text = ""
        End If

    End Sub

    Private Sub lstTables_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)

        If Me.lstTables.SelectedItem Is Nothing Then Exit Sub

        Me.txtTag.Focus()

        ' The text box is focused first so the name is typed as keystrokes at its caret, letting
        ' it be combined with text already typed.
        SendKeys.Send(Me.lstTables.SelectedItem.ToString)


    End Sub

    Private Sub lstTables_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstTables.SelectedIndexChanged

        ' Selecting a table reloads the column list with that table's columns.
        LoadFields(Me.lstTables.SelectedItem.ToString)

    End Sub

    Private Sub lstColumns_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)

        If Me.lstColumns.SelectedItem Is Nothing Then Exit Sub

        Me.txtTag.Focus()

        SendKeys.Send(Me.lstColumns.SelectedItem.ToString)


    End Sub

    Private Sub cmdImportXML_Click(sender As Object, e As EventArgs) Handles cmdImportXML.Click

        With OpenFileDialog1
            Dim fileFilter As String = "XML Files|*.xml|All Files|*.*"
            .Filter = fileFilter
            If .ShowDialog = Windows.Forms.DialogResult.OK Then

                Dim resp As Integer = MessageBox.Show("Are you sure you want to import this XML file?" & vbNewLine & vbNewLine &
                                                        "This will overwrite your current configuration!", "Import XML", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

                If resp = DialogResult.Yes Then
                    Me.lstConfig.Items.Clear()

                    xmlTagTree = New Collection

                    ' Each non-empty line becomes one entry in file order, and any leading spaces
                    ' are kept as part of the tag. No depth is assigned here.
                    For Each line In System.IO.File.ReadLines(.FileName)
                        If line <> "" Then

                            lstConfig.Items.Add(line)

                            Dim xTagTree As New clsTagTree

                            xTagTree.Tag = line
                            xmlTagTree.Add(xTagTree)

                        End If
                    Next
                End If
            End If
        End With
    End Sub
End Class
