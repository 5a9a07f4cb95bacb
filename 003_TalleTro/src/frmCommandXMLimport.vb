' Lets the user configure an XML import step: the XML file, a destination handle, naming prefixes,
' a column datatype, a mode, an optional relations file and a checklist of tables. On load, the
' form fills its controls from the global array garrData, indexed 0 to 9. On OK it writes the same
' ten fields back into the global string gData, joined with MASTER_SEP_5 in the same order, so the
' caller can read the result after the dialog closes. The small picture boxes beside the inputs
' focus their control and open the shared context menu.
Imports System.IO
Imports ComponentFactory.Krypton.Toolkit

Public Class frmCommandXMLimport

    Private Sub frmCommandXMLimport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'FILL DATA COMBO's
        Try
            ' Defaults that stay in place whenever the matching stored value in garrData is blank.
            Me.cmbMode.Text = "Auto"
            Me.cmbOutputHandle.Items.Clear()
            ' The destination choices come from the names of the global database presets, not from
            ' the saved value. A saved handle missing from the presets is still written into the
            ' text at index 1.
            For Each db In gDatabasePresets
                Me.cmbOutputHandle.Items.Add(db.dbName)
            Next
            Me.cmbDatatype.Text = "varchar(MAX)"

            'PASS DATA TO CONTROLS
            Me.txtXMLfile.Text = garrData(0)
            Me.cmbOutputHandle.Text = garrData(1)
            ' CBool accepts the "1"/"0" text that cmdOk_Click writes. Setting Checked here also
            ' triggers chkSaveRelations_CheckedChanged when the value changes, so the relations
            ' controls follow it.
            If garrData(2) <> "" Then Me.chkSaveRelations.Checked = CBool(garrData(2))
            Me.txtRelationsInfo.Text = garrData(3)
            If garrData(4) <> "" Then Me.cmbDatatype.Text = garrData(4)
            If garrData(5) <> "" Then Me.txtTablenamePrefix.Text = garrData(5)
            If garrData(6) <> "" Then Me.txtColumnNamePrefix.Text = garrData(6)
            If garrData(7) <> "" Then Me.cmbMode.Text = garrData(7)

            If garrData(8) <> "" Then
                ' Either separator is accepted in the table list; MASTER_SEP_6 is converted to
                ' MASTER_SEP_9 before splitting.
                If garrData(8).Contains(MASTER_SEP_6) Then garrData(8) = Replace(garrData(8), MASTER_SEP_6, MASTER_SEP_9)
                Dim arrTables() As String = Split(garrData(8), MASTER_SEP_9, -1, CompareMethod.Text)
                For Each tbl In arrTables
                    ' A trailing MASTER_SEP_9 leaves an empty last entry, which is skipped here.
                    If tbl <> "" Then
                        ' Each entry has the form "name:flag", for example "Orders:1" adds Orders
                        ' checked and "Items:0" adds Items unchecked.
                        Me.listTables.Items.Add(tbl.Split(":")(0))
                        If tbl.Split(":")(1) = "1" Then Me.listTables.SetItemChecked(Me.listTables.Items.Count - 1, True)
                    End If
                Next
            End If

            If garrData(9) <> "" Then Me.chkAddBrackets.Checked = CBool(garrData(9))

        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        ' Required fields are checked in order and the first empty one stops the save with an
        ' error marker. Each field that passes clears its own marker. The relations file is not
        ' required.
        If Me.txtXMLfile.Text = "" Then
            ErrorProvider1.SetError(Me.txtXMLfile, "Xml file not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(Me.txtXMLfile, "")
        End If

        If Me.cmbOutputHandle.Text = "" Then
            ErrorProvider1.SetError(Me.cmbOutputHandle, "Destination Handle not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(Me.cmbOutputHandle, "")
        End If

        If Me.txtTablenamePrefix.Text = "" Then
            ErrorProvider1.SetError(Me.txtTablenamePrefix, "Table name prefix not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(Me.txtTablenamePrefix, "")
        End If

        If Me.txtColumnNamePrefix.Text = "" Then
            ErrorProvider1.SetError(Me.txtColumnNamePrefix, "Column name prefix not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(Me.txtColumnNamePrefix, "")
        End If

        'define return data for caller
        gData = Me.txtXMLfile.Text & MASTER_SEP_5
        gData &= Me.cmbOutputHandle.Text & MASTER_SEP_5
        If Me.chkSaveRelations.Checked = True Then gData &= "1" & MASTER_SEP_5 Else gData &= "0" & MASTER_SEP_5
        gData &= Me.txtRelationsInfo.Text & MASTER_SEP_5
        gData &= Me.cmbDatatype.Text & MASTER_SEP_5
        gData &= Me.txtTablenamePrefix.Text & MASTER_SEP_5
        gData &= Me.txtColumnNamePrefix.Text & MASTER_SEP_5
        gData &= Me.cmbMode.Text & MASTER_SEP_5

        ' Every table ends with MASTER_SEP_9, for example "Orders:1" & MASTER_SEP_9 & "Items:0" &
        ' MASTER_SEP_9. An empty list adds nothing, so field 8 is then empty.
        If Me.listTables.Items.Count > 0 Then
            For n = 0 To Me.listTables.Items.Count - 1
                gData &= Me.listTables.Items.Item(n).ToString & ":"
                If Me.listTables.GetItemChecked(n) = True Then
                    gData &= "1" & MASTER_SEP_9
                Else
                    gData &= "0" & MASTER_SEP_9
                End If
            Next
        End If

        ' The bracket flag carries its own leading MASTER_SEP_5, which also closes the table list
        ' field.
        If Me.chkAddBrackets.Checked = True Then gData &= MASTER_SEP_5 & "1" Else gData &= MASTER_SEP_5 & "0"

        'close window
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub


    Private Sub cmdBrowseXML_Click(sender As Object, e As EventArgs) Handles cmdBrowseXML.Click
        With Me.OpenFileDialog1
            .Filter = "XML files (*.xml)|*.xml|All files (*.*)|*.*"
            ' The current path is used to open the dialog in its folder only when the text is
            ' non-empty and has no invalid path characters, because the Path methods reject such
            ' characters.
            If Me.txtXMLfile.Text <> "" And Me.txtXMLfile.Text.IndexOfAny(System.IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = System.IO.Path.GetDirectoryName(Me.txtXMLfile.Text)
                .FileName = System.IO.Path.GetFileName(Me.txtXMLfile.Text)
            Else
                .FileName = ""
            End If
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Me.txtXMLfile.Text = .FileName
            End If
        End With
    End Sub

    Private Sub picOutputHandle_MouseDown(sender As Object, e As MouseEventArgs) Handles picOutputHandle.MouseDown
        ' The selection is saved before Focus and restored afterwards, so that clicking the icon
        ' keeps the text range the user had selected in the combo.
        Dim cb As KryptonComboBox = cmbOutputHandle
        Dim selStart As Integer = cb.SelectionStart
        Dim selLength As Integer = cb.SelectionLength

        cb.Focus()
        cb.SelectionStart = selStart
        cb.SelectionLength = selLength

        ' The menu opens at the click point, which is relative to the picture box passed as
        ' sender.
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picXMLfile_MouseDown(sender As Object, e As MouseEventArgs) Handles picXMLfile.MouseDown
        Me.txtXMLfile.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub cmdBrowseRelationsInfo_Click(sender As Object, e As EventArgs) Handles cmdBrowseRelationsInfo.Click
        With Me.SaveFileDialog1
            ' Same guard as the XML browse. A save dialog is used here, so the chosen relations
            ' file may not exist yet.
            If Me.txtRelationsInfo.Text <> "" And Me.txtRelationsInfo.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(Me.txtRelationsInfo.Text)
                .FileName = IO.Path.GetFileName(Me.txtRelationsInfo.Text)
            Else
                .FileName = ""
            End If
            .Filter = "Text files (*.txt)|*.txt|All files (*.*)|*.*"
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Me.txtRelationsInfo.Text = .FileName
            End If
        End With
    End Sub

    Private Sub picRelationsInfo_MouseDown(sender As Object, e As MouseEventArgs) Handles picRelationsInfo.MouseDown
        Me.txtRelationsInfo.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub chkSaveRelations_CheckedChanged(sender As Object, e As EventArgs) Handles chkSaveRelations.CheckedChanged
        ' The relations path controls are usable only while saving relations is enabled. The value
        ' in txtRelationsInfo is still returned when they are disabled.
        Me.picRelationsInfo.Enabled = Me.chkSaveRelations.Checked
        Me.txtRelationsInfo.Enabled = Me.chkSaveRelations.Checked
        Me.cmdBrowseRelationsInfo.Enabled = Me.chkSaveRelations.Checked
    End Sub

    Private Sub picDatatype_MouseDown(sender As Object, e As MouseEventArgs) Handles picDatatype.MouseDown
        Dim cb As KryptonComboBox = cmbDatatype
        Dim selStart As Integer = cb.SelectionStart
        Dim selLength As Integer = cb.SelectionLength

        cb.Focus()
        cb.SelectionStart = selStart
        cb.SelectionLength = selLength
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picMode_MouseDown(sender As Object, e As MouseEventArgs) Handles picMode.MouseDown
        Dim cb As KryptonComboBox = cmbMode
        Dim selStart As Integer = cb.SelectionStart
        Dim selLength As Integer = cb.SelectionLength

        cb.Focus()
        cb.SelectionStart = selStart
        cb.SelectionLength = selLength
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' Unlike cmdBrowseXML_Click, this only reads the chosen file to list its tables and leaves
    ''' txtXMLfile unchanged.
    ''' </summary>
    Private Sub cmdImportTables_Click(sender As Object, e As EventArgs) Handles cmdImportTables.Click
        With Me.OpenFileDialog1
            .Filter = "XML files (*.xml)|*.xml|All files (*.*)|*.*"
            If Me.txtXMLfile.Text <> "" And Me.txtXMLfile.Text.IndexOfAny(System.IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = System.IO.Path.GetDirectoryName(Me.txtXMLfile.Text)
                .FileName = System.IO.Path.GetFileName(Me.txtXMLfile.Text)
            Else
                .FileName = ""
            End If
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Try
                    ' The list is cleared before reading, so if ReadXml fails the list stays empty
                    ' after the error message.
                    Me.listTables.Items.Clear()
                    Dim ds As New DataSet
                    ' With XmlReadMode.Auto the DataSet infers its tables from the XML. Every
                    ' table name found is added unchecked, and the user ticks the ones wanted.
                    ds.ReadXml(OpenFileDialog1.FileName, XmlReadMode.Auto)
                    For Each tbl As DataTable In ds.Tables
                        Me.listTables.Items.Add(tbl.TableName)
                    Next
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ERROR XMLimport", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        End With
    End Sub

    Private Sub cmdClear_Click(sender As Object, e As EventArgs) Handles cmdClear.Click
        listTables.Items.Clear()
    End Sub

    Private Sub picColumnNamePrefix_MouseDown(sender As Object, e As MouseEventArgs) Handles picColumnNamePrefix.MouseDown
        Me.txtColumnNamePrefix.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picTablenamePrefix_MouseDown(sender As Object, e As MouseEventArgs) Handles picTablenamePrefix.MouseDown
        Me.txtTablenamePrefix.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub
End Class
