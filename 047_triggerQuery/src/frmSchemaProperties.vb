' Edits the sections of a schema.ini file, each giving a text table's format, separator, encoding
' and column list. On load, the encoding choices are filled in and the file is read, either
' straight from disk or through the remote server's "loadschema" task, into clsSchemaEntry objects
' in lSchemaEntries, with their names in listSchemaEntries. Selecting a name copies that entry
' into the controls and points lEntry at it. Later edits in the controls and grid call SaveSchema,
' which writes them back into lEntry; bNoSave stops this while the code itself is filling
' controls. OK serializes all entries to the server's "saveschema" task or to a local Schema.ini.
Imports System.Text.RegularExpressions
Imports System.IO

Friend Class frmSchemaProperties
    ''' <summary>
    ''' Folder that holds schema.ini. Load replaces an empty value with gSchemaFolder, and Shown
    ''' uses it to decide whether import is allowed.
    ''' </summary>
    Friend lSchemaFolder As String = ""
    ''' <summary>
    ''' While True, SaveSchema returns True without touching lEntry. It is set around code that
    ''' fills controls, because those fills raise change events that would otherwise overwrite the
    ''' entry with half-filled values.
    ''' </summary>
    Dim bNoSave As Boolean
    ''' <summary>
    ''' The entry that SaveSchema writes into. It is assigned as the For Each variable in
    ''' listSchemaEntries_SelectedIndexChanged, by cmdEntryAdd_Click, and by the local save loop in
    ''' cmdOk_Click.
    ''' </summary>
    Dim lEntry As clsSchemaEntry
    ''' <summary>
    ''' 1-based VB Collection of clsSchemaEntry objects, written out in this order when OK is
    ''' pressed.
    ''' </summary>
    Dim lSchemaEntries As New Collection

    <System.Runtime.InteropServices.ComVisible(False)>
    Private Class clsSchemaEntry
        Public strName As String
        Public strFormat As String
        Public strSeparator As String
        Public strEncoding As String = "Default"
        ''' <summary>
        ''' Columns in file order; on save they are numbered Col1, Col2 and so on by position, not
        ''' by any number read in.
        ''' </summary>
        Public cColumns As New Collection
    End Class

    <System.Runtime.InteropServices.ComVisible(False)>
    Private Class clsColumn
        Public colName As String
        Public colDataType As String
        ''' <summary>
        ''' Value after "Width"; when a local ColN line has fewer than four words, it is set to 1.
        ''' </summary>
        Public colDataSize As Integer
    End Class

    Private Sub frmSchemaProperties_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Text = "Edit Schema on " + frmMain.lRemoteServer

        ' Set before LoadEncoding, because setting cmbTextEncoding.Text can raise
        ' SelectedIndexChanged and reach SaveSchema while no entry is selected yet.
        bNoSave = True

        LoadEncoding()

        If lSchemaFolder = "" Then lSchemaFolder = gSchemaFolder
        LoadSchema(lSchemaFolder + "\schema.ini")

        bNoSave = False
    End Sub

    Private Sub LoadSchema(strFilename As String, Optional bLocalImport As Boolean = False)
        Dim lLine As String = ""
        Dim lEntryCheck As String = ""
        Try
            ' A new collection, so an import replaces every entry rather than merging with the old
            ' ones.
            lSchemaEntries = New Collection
            listSchemaEntries.Items.Clear()
            cmdEntryRemove.Enabled = False
            panelProperties.Enabled = False
            gridColumns.Rows.Clear()

            ' A "localhost" server or an imported file (bLocalImport: picked on this computer) is read
            ' straight from the file, not through the server task.
            If gRemoteConnected And frmMain.lRemoteServer <> "localhost" And Not bLocalImport Then
                ' If the server does not answer, RemoteDie runs and the list stays empty.
                If RemoteAlive() Then
                    ' An empty reply also leaves the list empty, with no message shown.
                    Dim sResult As String = frmMain.server.Task(frmMain.serverSessionID, "loadschema", {strFilename})
                    If sResult <> "" Then
                        ' server returns: list of entry names, then MASTER_SEP_4, then the entries with their columns
                        Dim s As String = Split(sResult, MASTER_SEP_4, -1, CompareMethod.Text)(0) ' list of entries
                        ' Names are joined by MASTER_SEP_7, and empty pieces such as one after a
                        ' trailing separator are skipped.
                        Dim sList() As String = Split(s, MASTER_SEP_7, -1, CompareMethod.Text)
                        For Each lEntryCheck In sList
                            If lEntryCheck <> "" Then
                                listSchemaEntries.Items.Add(lEntryCheck)
                            End If
                        Next
                        ' entries with format, encoding, separator and columns
                        s = Split(sResult, MASTER_SEP_4, -1, CompareMethod.Text)(1)
                        ' Entries are split on MASTER_SEP_E. Within each, MASTER_SEP_D divides the
                        ' header from the columns; the header fields are split on MASTER_SEP_C in
                        ' the order name, format, encoding, separator, the same order cmdOk_Click
                        ' sends; columns are split on MASTER_SEP_F and their fields on
                        ' MASTER_SEP_B.
                        sList = Split(s, MASTER_SEP_E, -1, CompareMethod.Text)
                        For Each lEntryCheck In sList
                            If lEntryCheck <> "" Then
                                Dim lEntry As New clsSchemaEntry
                                lEntry.strName = Split(Split(lEntryCheck, MASTER_SEP_D, -1, CompareMethod.Text)(0), MASTER_SEP_C, -1, CompareMethod.Text)(0)
                                lEntry.strFormat = Split(Split(lEntryCheck, MASTER_SEP_D, -1, CompareMethod.Text)(0), MASTER_SEP_C, -1, CompareMethod.Text)(1)
                                lEntry.strEncoding = Split(Split(lEntryCheck, MASTER_SEP_D, -1, CompareMethod.Text)(0), MASTER_SEP_C, -1, CompareMethod.Text)(2)
                                lEntry.strSeparator = Split(Split(lEntryCheck, MASTER_SEP_D, -1, CompareMethod.Text)(0), MASTER_SEP_C, -1, CompareMethod.Text)(3)
                                Dim sList2() As String = Split(Split(lEntryCheck, MASTER_SEP_D, -1, CompareMethod.Text)(1), MASTER_SEP_F, -1, CompareMethod.Text)
                                For Each lLine2 As String In sList2
                                    If lLine2 <> "" Then
                                        Dim lColumn As New clsColumn
                                        lColumn.colName = Split(lLine2, MASTER_SEP_B, -1, CompareMethod.Text)(0)
                                        lColumn.colDataType = Split(lLine2, MASTER_SEP_B, -1, CompareMethod.Text)(1)
                                        ' A size that is not a number throws here. The Catch then
                                        ' reports lEntryCheck, which in this loop holds the raw
                                        ' entry text, and entries added before it stay loaded.
                                        lColumn.colDataSize = Integer.Parse(Split(lLine2, MASTER_SEP_B, -1, CompareMethod.Text)(2))
                                        lEntry.cColumns.Add(lColumn)
                                    End If
                                Next
                                lSchemaEntries.Add(lEntry)
                            End If
                        Next
                    End If
                Else
                    RemoteDie()
                End If
            Else
                ' A missing local file gives an empty list with no message.
                If FileExists(strFilename) Then
                    Using sr As StreamReader = New StreamReader(strFilename)
                        Do While Not sr.EndOfStream
                            lLine = sr.ReadLine
                            ' A section header is a line that starts with "[" and has a "]" after
                            ' it.
                            If Regex.IsMatch(lLine, "^\[(.*)\]") Then
                                Dim lEntry As New clsSchemaEntry
                                If Regex.IsMatch(lLine, "\.txt", RegexOptions.IgnoreCase) Then
                                    ' For example, "[Orders.txt]" or "[Orders.TXT]" gives the name
                                    ' "Orders".
                                    lEntry.strName = Regex.Replace(lLine, "^\[(.*)\.txt\]", "$1", RegexOptions.IgnoreCase) 'ignore .txt in schema
                                Else
                                    lEntry.strName = Regex.Replace(lLine, "^\[(.*)\]", "$1")
                                End If
                                ' The same function is applied to names typed in
                                ' cmdEntryAdd_Click, so loaded and added names go through the same
                                ' check before the duplicate test.
                                lEntry.strName = CheckFixSchemaName(lEntry.strName)
                                ' Kept so that the error message can name the section being read.
                                lEntryCheck = lEntry.strName
                                listSchemaEntries.Items.Add(lEntry.strName)
                                ' Reads keys until a blank line or the next header. The writer
                                ' below puts a blank line after each section. The next header is
                                ' left unread, so the outer loop sees it.
                                Do While Not sr.EndOfStream
                                    ' Peek looks at the next character without consuming it, so a
                                    ' line starting with "[" is left for the outer loop to read as
                                    ' the next header.
                                    If sr.Peek = AscW("["c) Then Exit Do
                                    lLine = sr.ReadLine
                                    If lLine = "" Or Regex.IsMatch(lLine, "^\[") Then
                                        Exit Do
                                    Else
                                        ' The greedy first group splits at the last "=":
                                        ' "Col1=Name Text Width 20" gives the key "Col1" and the
                                        ' value "Name Text Width 20". A line without "=" doesn't
                                        ' match, so both become the whole trimmed line.
                                        Dim lName As String = Regex.Replace(lLine, "(.*)=(.*)", "$1").Trim
                                        Dim lValue As String = Regex.Replace(lLine, "(.*)=(.*)", "$2").Trim
                                        Select Case lName.ToUpper
                                            Case "COLNAMEHEADER"
                                                ' do nothing...no support for this
                                            Case "ENCODING"
                                                lEntry.strEncoding = lValue
                                            Case "FORMAT"
                                                lEntry.strFormat = lValue
                                                ' "Delimited(;)" yields the separator ";" and the
                                                ' format "Delimited", the exact text that the format
                                                ' handler and the save code compare against.
                                                If Strings.Left(lEntry.strFormat, 9).ToUpper = "DELIMITED" Then
                                                    lEntry.strSeparator = Regex.Replace(lValue, ".*\((.*)\)", "$1")
                                                    lEntry.strFormat = "Delimited"
                                                End If
                                            Case Else
                                                ' Any key beginning with "COL" other than
                                                ' COLNAMEHEADER counts as a column, and its number
                                                ' is ignored.
                                                If Strings.Left(lName, 3).ToUpper = "COL" Then
                                                    Dim lColumn As New clsColumn
                                                    lColumn.colName = lValue.Split(" "c)(0)
                                                    ' The second word is recased with an upper first
                                                    ' letter and lower rest, so "LONG" becomes "Long". A
                                                    ' value with fewer than two words throws here, which
                                                    ' the outer Catch reports.
                                                    lColumn.colDataType = lValue.Split(" "c)(1).Substring(0, 1).ToUpper + lValue.Split(" "c)(1).Substring(1, lValue.Split(" "c)(1).Length - 1).ToLower
                                                    ' The fourth word is the width: "Name Text Width 20"
                                                    ' gives 20, while "Amount Long" gives 1.
                                                    If lValue.Split(" "c).Length >= 4 Then
                                                        lColumn.colDataSize = Integer.Parse(lValue.Split(" "c)(3))
                                                    Else
                                                        lColumn.colDataSize = 1
                                                    End If
                                                    lEntry.cColumns.Add(lColumn)
                                                End If
                                        End Select
                                    End If
                                Loop
                                lSchemaEntries.Add(lEntry)
                            End If
                        Loop
                    End Using
                End If
            End If

            ' No entry is selected after loading, so the properties panel stays disabled until the
            ' user picks one.
            listSchemaEntries.ClearSelected()
        Catch ex As Exception
            ' Shows the section name and the last line read, which locates the failure in the
            ' file.
            MessageBox.Show("Error processing entry [" + lEntryCheck + "] " + ex.Message + vbNewLine + vbNewLine + lLine, "Load Schema", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Fixed list of encoding names, stored as plain text in strEncoding and written after
    ''' "Encoding=".
    ''' </summary>
    Private Sub LoadEncoding()
        Try
            cmbTextEncoding.Items.Clear()
            cmbTextEncoding.Items.Add("Default")
            cmbTextEncoding.Items.Add("ANSI")
            cmbTextEncoding.Items.Add("ASCII")
            cmbTextEncoding.Items.Add("BigEndianUnicode")
            cmbTextEncoding.Items.Add("BigEndianUnicode NoBOM")
            cmbTextEncoding.Items.Add("Unicode")
            cmbTextEncoding.Items.Add("Unicode NoBOM")
            cmbTextEncoding.Items.Add("UTF32")
            cmbTextEncoding.Items.Add("UTF32 NoBOM")
            cmbTextEncoding.Items.Add("BigEndianUTF32")
            cmbTextEncoding.Items.Add("BigEndianUTF32 NoBOM")
            cmbTextEncoding.Items.Add("UTF7")
            cmbTextEncoding.Items.Add("UTF7 NoBOM")
            cmbTextEncoding.Items.Add("UTF8")
            cmbTextEncoding.Items.Add("UTF8 NoBOM")
            cmbTextEncoding.Items.Add("Codepage 437")
            cmbTextEncoding.Items.Add("Codepage 850")
            cmbTextEncoding.Items.Add("Codepage 852")
            cmbTextEncoding.Items.Add("Codepage 865")
            cmbTextEncoding.Items.Add("Codepage 1250")
            cmbTextEncoding.Items.Add("Codepage 1252")
            cmbTextEncoding.Text = "Default"
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the controls and grid into lEntry. It returns False when a name or type is blank, and
    ''' also when an exception is caught, because the result is then left at the Boolean default;
    ''' RowValidating uses this to keep the user on the row.
    ''' </summary>
    Private Function SaveSchema() As Boolean
        Try
            If bNoSave Then
                SaveSchema = True
                Exit Function
            End If

            lEntry.strFormat = cmbFormat.Text
            lEntry.strSeparator = txtSeparator.Text
            lEntry.strEncoding = cmbTextEncoding.Text
            ' Replaced rather than edited, so the grid's rows, in grid order, become the entry's
            ' only column list.
            lEntry.cColumns = New Collection

            For Each gRow As DataGridViewRow In gridColumns.Rows
                If gRow.Index < gridColumns.Rows.Count Then
                    ' Skips rows whose name cell is empty, such as the grid's new-row placeholder.
                    If Not gRow.Cells(0).Value Is Nothing Then
                        Dim lColumn As New clsColumn
                        lColumn.colName = If(gRow.Cells(0).Value.ToString, "")
                        lColumn.colDataType = If(gRow.Cells(1).Value.ToString, "")
                        ' Cells are read by index 0, 1 and 2, so the grid's columns must stay in
                        ' the order name, type, width. An empty or non-numeric width throws and
                        ' ends in the Catch.
                        lColumn.colDataSize = Integer.Parse(gRow.Cells(2).Value.ToString)

                        If lColumn.colName = "" Or lColumn.colDataType = "" Then
                            MessageBox.Show("Columns table has missing values!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            SaveSchema = False
                            Exit Function
                        End If

                        lEntry.cColumns.Add(lColumn)
                    End If
                End If
            Next

            SaveSchema = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Save Schema", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' something went wrong, don't update the row that failed.
        End Try
    End Function

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        ' Closes the dialog. Edits made so far exist only in lSchemaEntries and are not written
        ' anywhere.
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub cmbFormat_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbFormat.SelectedIndexChanged
        ' The separator box is enabled only for "Delimited", the one format whose separator is
        ' written on save.
        If cmbFormat.Text = "Delimited" Then
            lblSeparator.Enabled = True
            txtSeparator.Enabled = True
        Else
            lblSeparator.Enabled = False
            txtSeparator.Enabled = False
        End If

        ' During selection this call does nothing because bNoSave is True.
        SaveSchema()
    End Sub

    Private Sub gridColumns_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles gridColumns.DataError
        Try
            ' Shows the grid's own conversion error; the inner Try keeps a failure in showing it
            ' from escaping the handler.
            MessageBox.Show(e.Exception.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub gridColumns_RowValidated(sender As Object, e As DataGridViewCellEventArgs) Handles gridColumns.RowValidated
        ' Runs after RowValidating has accepted the row and stores the final values.
        SaveSchema()
    End Sub

    Private Sub gridColumns_RowValidating(sender As Object, e As DataGridViewCellCancelEventArgs) Handles gridColumns.RowValidating
        If Not bNoSave Then
            ' A False result sets e.Cancel, which keeps focus on the row until its values are
            ' fixed.
            If Not SaveSchema() Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        Try
            If MessageBox.Show("Are you sure you want to save the new configuration?", "Save Schema", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                ' Remote saving uses the same separators that LoadSchema parses, so the two
                ' layouts must change together.
                If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                    If RemoteAlive() Then
                        ' loop through schema entries and send everything to server.
                        Dim lData As String = ""
                        For Each lEntry2 As clsSchemaEntry In lSchemaEntries
                            ' Each entry is sent as name C format C encoding C separator D, then
                            ' its columns, then E; here C, D and E stand for the MASTER_SEP
                            ' constants.
                            lData = lData + lEntry2.strName + MASTER_SEP_C + lEntry2.strFormat + MASTER_SEP_C + lEntry2.strEncoding + MASTER_SEP_C + lEntry2.strSeparator + MASTER_SEP_D
                            For Each lColumn As clsColumn In lEntry2.cColumns
                                lData = lData + lColumn.colName + MASTER_SEP_B + lColumn.colDataType + MASTER_SEP_B + lColumn.colDataSize.ToString + MASTER_SEP_F
                            Next
                            lData = lData + MASTER_SEP_E
                        Next
                        ' Any reply other than "1" shows a warning, and the form still closes with
                        ' OK below.
                        If Not frmMain.server.Task(frmMain.serverSessionID, "saveschema", {lSchemaFolder + "\Schema.ini", lData}) = "1" Then
                            MessageBox.Show("Error saving schema.ini on remote computer [" + frmMain.lRemoteServer + "]!", "Save Schema", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End If
                    Else
                        RemoteDie()
                    End If
                Else
                    ' Local saving rewrites the whole file. Anything the loader did not keep, such
                    ' as ColNameHeader lines, is dropped.
                    If FileExists(lSchemaFolder + "\Schema.ini") Then
                        File.Delete(lSchemaFolder + "\Schema.ini")
                    End If

                    Using sw As StreamWriter = New StreamWriter(lSchemaFolder + "\Schema.ini")
                        For Each Entry As clsSchemaEntry In lSchemaEntries
                            ' Assigns the shared field, so after saving lEntry refers to the last
                            ' entry written.
                            lEntry = Entry
                            Dim i As Integer = 1
                            sw.WriteLine("[" + lEntry.strName + "]")
                            If lEntry.strFormat = "Delimited" Then
                                ' For example, the separator ";" is written as
                                ' "Format=Delimited(;)", which the loader splits back apart.
                                sw.WriteLine("Format=Delimited(" + lEntry.strSeparator + ")")
                            Else
                                sw.WriteLine("Format=" + lEntry.strFormat)
                            End If
                            sw.WriteLine("Encoding=" + lEntry.strEncoding)
                            For Each Column As clsColumn In lEntry.cColumns
                                ' Written as "Col1=Name Text Width 20", so the width is the fourth
                                ' word, where LoadSchema looks for it.
                                sw.WriteLine("Col" + i.ToString + "=" + Column.colName + " " + Column.colDataType + " Width " + Column.colDataSize.ToString)
                                i = i + 1
                            Next
                            ' The blank line ends the section for the loader's inner loop.
                            sw.WriteLine()
                        Next
                    End Using
                End If
                ' Reached after either save path and closes the dialog, including after a remote
                ' failure or RemoteDie.
                Me.DialogResult = DialogResult.OK
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Save Schema", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' The separator is stored when the box loses focus, not on each keystroke.
    ''' </summary>
    Private Sub txtSeparator_LostFocus(sender As Object, e As EventArgs) Handles txtSeparator.LostFocus
        SaveSchema()
    End Sub

    Private Sub listSchemaEntries_SelectedIndexChanged(sender As Object, e As EventArgs) Handles listSchemaEntries.SelectedIndexChanged
        ' Filling the controls below raises their change events, and this flag keeps those events
        ' from writing into lEntry before it points at the new entry.
        bNoSave = True

        If Not listSchemaEntries.SelectedItem Is Nothing Then
            ' The shared field is the loop variable, so after Exit For lEntry is the first entry
            ' whose name matches, and later edits go into it.
            For Each lEntry In lSchemaEntries
                If lEntry.strName = listSchemaEntries.SelectedItem.ToString Then
                    cmbFormat.Text = lEntry.strFormat
                    txtSeparator.Text = lEntry.strSeparator
                    If lEntry.strEncoding <> "" Then
                        cmbTextEncoding.Text = lEntry.strEncoding
                    Else
                        cmbTextEncoding.Text = "Default"
                    End If
                    gridColumns.Rows.Clear()
                    gridColumns.SuspendLayout()
                    For Each Column As clsColumn In lEntry.cColumns
                        ' Rows.Add returns the new row's index. Cells are set by column name here
                        ' but read back by index in SaveSchema.
                        Dim nRow As Integer = gridColumns.Rows.Add()
                        gridColumns.Rows(nRow).Cells("colName").Value = Column.colName
                        gridColumns.Rows(nRow).Cells("colDataType").Value = Column.colDataType
                        gridColumns.Rows(nRow).Cells("colWidth").Value = Column.colDataSize
                    Next
                    gridColumns.ResumeLayout()

                    panelProperties.Enabled = True
                    cmdEntryRemove.Enabled = True
                    Exit For
                End If
            Next
        End If

        bNoSave = False
    End Sub

    Private Sub cmdEntryRemove_Click(sender As Object, e As EventArgs) Handles cmdEntryRemove.Click
        If MessageBox.Show("Are you sure you want to remove entry [" + listSchemaEntries.SelectedItem.ToString + "]?", "Remove Entry", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            ' Exit Sub right after Remove is required, because the loop's upper bound was fixed at
            ' the starting count and the collection is now one shorter.
            For i As Integer = 1 To lSchemaEntries.Count
                If CType(lSchemaEntries.Item(i), clsSchemaEntry).strName = listSchemaEntries.SelectedItem.ToString Then
                    lSchemaEntries.Remove(i)
                    listSchemaEntries.Items.Remove(listSchemaEntries.SelectedItem)
                    listSchemaEntries.ClearSelected()
                    panelProperties.Enabled = False
                    cmdEntryRemove.Enabled = False
                    Exit Sub
                End If
            Next
        End If
    End Sub

    Private Sub cmdEntryAdd_Click(sender As Object, e As EventArgs) Handles cmdEntryAdd.Click
        ' InputBox returns "" on Cancel, so after the name check an empty result adds nothing.
        Dim sTemp As String = InputBox("Entry name :", "Add New Entry")
        sTemp = CheckFixSchemaName(sTemp)
        ' Duplicates are checked against the displayed names, which match the entry names.
        If listSchemaEntries.Items.Contains(sTemp) Then
            MessageBox.Show("Entry [" + sTemp + "] already exists?", "Entry Exists", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            If sTemp <> "" Then
                ' A new entry has no format, separator or columns, and its encoding is "Default".
                lEntry = New clsSchemaEntry
                lEntry.strName = sTemp
                lSchemaEntries.Add(lEntry)
                listSchemaEntries.Items.Add(sTemp)
                ' Selecting the new name runs the selection handler, which shows the empty entry
                ' and enables the panel.
                listSchemaEntries.SelectedItem = sTemp
            End If
        End If
    End Sub

    Private Sub cmbTextEncoding_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTextEncoding.SelectedIndexChanged
        ' Stores the chosen encoding name in the current entry.
        SaveSchema()
    End Sub

    Private Sub cmdImportSchema_Click(sender As Object, e As EventArgs) Handles cmdImportSchema.Click
        If MessageBox.Show("Are you sure you want to import another Schema.ini?" + vbNewLine + vbNewLine + "This will overwrite your current configuration!", "Import Schema.ini", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            With OpenFileDialog1
                .FileName = "Schema.ini"
                .Filter = "Schema files (*.ini)|*.ini"
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    If .FileName <> "" Then
                        bNoSave = True
                        ' Passing True reads the chosen file straight from disk even when
                        ' connected to a remote server. The result is kept in memory and is
                        ' written to lSchemaFolder only when OK is pressed.
                        LoadSchema(.FileName, True)
                        bNoSave = False
                    End If
                End If
            End With
        End If
    End Sub

    Private Sub frmSchemaProperties_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        bNoSave = True
        ' Load has already replaced an empty folder with gSchemaFolder, so this branch runs only
        ' when that is empty too.
        If lSchemaFolder = "" Then
            cmdImportSchema.Enabled = False
        Else
            cmdImportSchema.Enabled = DirectoryExists(lSchemaFolder)
        End If
        bNoSave = False
    End Sub

    Private Sub gridColumns_UserDeletedRow(sender As Object, e As DataGridViewRowEventArgs) Handles gridColumns.UserDeletedRow
        ' Rebuilds the entry's columns from the rows that are left after a user deletes one.
        SaveSchema()
    End Sub
End Class
