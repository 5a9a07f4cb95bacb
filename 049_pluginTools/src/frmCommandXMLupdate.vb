' A settings dialog for an XML update step: it fills its controls from the shared gData array on
' Load and writes them back when OK is pressed. Load and cmdOk_Click must agree on the layout of
' fourteen slots: 0 input path, 1 update-in-place flag, 2 output path, 3 XPath grid rows, 4
' encoding, 5 pane index, 6 main tag, 7 rule grid rows, 8 REMOVE/KEEP, 9 rules file, and 10 to 13
' insert fields. Grid rows are packed as text, with cells joined by MASTER_SEP_8 and each row
' ended by MASTER_SEP_M. Browse buttons seed file dialogs from the current text, and picture-box
' mouse-downs focus the matching field before showing ContextPopupMenu.
Imports ComponentFactory.Krypton.Toolkit
Imports ComponentFactory.Krypton.Navigator
Imports System.IO

Friend Class frmCommandXMLupdate

    ''' <summary>
    ''' Reads gData(0) to gData(13) directly, so gData must hold at least fourteen entries when the
    ''' form opens.
    ''' </summary>
    Private Sub frmCommandXMLupdate_Load(sender As Object, e As EventArgs) Handles Me.Load

        '
        ' populate encoding format list
        '
        Me.cmbEncoding.Items.Clear()
        Me.cmbEncoding.Items.Add("Default")
        Me.cmbEncoding.Items.Add("AUTODETECT")
        Me.cmbEncoding.Items.Add("ANSI")
        Me.cmbEncoding.Items.Add("ASCII")
        Me.cmbEncoding.Items.Add("BigEndianUnicode")
        Me.cmbEncoding.Items.Add("BigEndianUnicode NoBOM")
        Me.cmbEncoding.Items.Add("Unicode")
        Me.cmbEncoding.Items.Add("Unicode NoBOM")
        Me.cmbEncoding.Items.Add("UTF32")
        Me.cmbEncoding.Items.Add("UTF32 NoBOM")
        Me.cmbEncoding.Items.Add("BigEndianUTF32")
        Me.cmbEncoding.Items.Add("BigEndianUTF32 NoBOM")
        Me.cmbEncoding.Items.Add("UTF7")
        Me.cmbEncoding.Items.Add("UTF7 NoBOM")
        Me.cmbEncoding.Items.Add("UTF8")
        Me.cmbEncoding.Items.Add("UTF8 NoBOM")
        Me.cmbEncoding.Items.Add("Codepage 437")
        Me.cmbEncoding.Items.Add("Codepage 850")
        Me.cmbEncoding.Items.Add("Codepage 852")
        Me.cmbEncoding.Items.Add("Codepage 865")
        Me.cmbEncoding.Items.Add("Codepage 1250")
        Me.cmbEncoding.Items.Add("Codepage 1252")
        ' AUTODETECT is the fallback selection; a non-empty gData(4) replaces it further down.
        Me.cmbEncoding.Text = "AUTODETECT"

        Me.txtXMLinput.Text = gData(0)

        If gData(1) <> "" Then
            ' An empty slot leaves the checkbox as designed, while "1" and "0" from cmdOk_Click
            ' convert to True and False. Setting Checked also raises CheckedChanged, which
            ' disables the output controls.
            Me.chkUpdateInputfile.Checked = CBool(gData(1))
        End If

        Me.txtXMLoutput.Text = gData(2)

        '
        ' list of configured values
        '
        If gData(3) <> "" Then

            ' A limit of -1 keeps every piece. Because each saved row ends with MASTER_SEP_M, the
            ' last piece is always empty and is skipped below; for example, "a|b|c" followed by
            ' MASTER_SEP_M splits into the row text and "".
            Dim xmlPath() As String = Split(gData(3), MASTER_SEP_M, -1, CompareMethod.Text)

            For Each xPath As String In xmlPath

                If xPath <> "" Then

                    Dim aGridRow As New DataGridViewRow

                    '
                    ' add cells from csv
                    '
                    Dim aData() As String = Split(xPath, MASTER_SEP_8, -1, CompareMethod.Text)

                    ' Each stored row must split into at least three fields, in the same cell
                    ' order that cmdOk_Click writes.
                    Dim acell1 As New DataGridViewTextBoxCell
                    Dim acell2 As New DataGridViewTextBoxCell
                    Dim acell3 As New DataGridViewTextBoxCell

                    acell1.Value = aData(0)
                    acell2.Value = aData(1)
                    acell3.Value = aData(2)

                    aGridRow.Cells.Add(acell1)
                    aGridRow.Cells.Add(acell2)
                    aGridRow.Cells.Add(acell3)

                    Me.gridConfiguration.Rows.Add(aGridRow)


                End If

            Next

        End If

        '
        ' encoding
        '
        If gData(4) <> "" Then
            ' Assigned through Text, so a stored name that is not in the list is still shown as
            ' typed.
            Me.cmbEncoding.Text = gData(4)
        End If


        If gData(5) <> "" Then
            ' Parses the number that cmdOk_Click stored with SelectedIndex.ToString.
            Me.navOption.SelectedIndex = Integer.Parse(gData(5))
        End If

        '
        ' load remove tags
        '
        Me.txtRemoveMainTag.Text = gData(6)

        If gData(7) <> "" Then

            Dim xmlPath() As String = Split(gData(7), MASTER_SEP_M, -1, CompareMethod.Text)

            For Each xPath As String In xmlPath

                If xPath <> "" Then

                    Dim aGridRow As New DataGridViewRow

                    '
                    ' add cells from csv
                    '
                    Dim acell1 As New DataGridViewTextBoxCell
                    Dim acell2 As New DataGridViewTextBoxCell

                    ' The rule row is split twice, taking field 0 for the first cell and field 1
                    ' for the second, so every stored rule needs both fields.
                    acell1.Value = Split(xPath, MASTER_SEP_8, -1, CompareMethod.Text)(0)
                    acell2.Value = Split(xPath, MASTER_SEP_8, -1, CompareMethod.Text)(1)

                    aGridRow.Cells.Add(acell1)
                    aGridRow.Cells.Add(acell2)

                    Me.gridRules.Rows.Add(aGridRow)


                End If

            Next

        End If

        '
        ' remove / keep matching tags
        '
        If gData(8) = "REMOVE" Then

            ' Only the exact text "REMOVE" selects this option; "KEEP" or any other value leaves
            ' the radio buttons as designed.
            Me.optRemoveMatch.Checked = True

        End If

        '
        ' remove rules configuration file
        '
        Me.txtRemoveConfigFile.Text = gData(9)

        '
        ' insert tag data
        '
        Me.txtInsertXPATH.Text = gData(10)
        Me.txtInsertNewElement.Text = gData(11)
        Me.txtInsertNewValue.Text = gData(12)
        Me.txtInsertNewPrefix.Text = gData(13)

    End Sub

    ''' <summary>
    ''' Closes the dialog without touching gData, so the caller keeps its previous settings.
    ''' </summary>
    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click

        '
        ' return false
        '
        Me.DialogResult = DialogResult.Cancel


    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        '
        ' check values
        '
        If Me.txtXMLinput.Text = "" Then
            ' Only the input path is required. Leaving here keeps the dialog open and gData
            ' unchanged.
            Me.ErrorProvider1.SetError(txtXMLinput, "XML input not configured!")
            Exit Sub
        Else
            ' Clears any error left from an earlier failed attempt.
            Me.ErrorProvider1.SetError(txtXMLinput, "")
        End If

        '
        ' store values
        '
        ReDim gData(13)

        ' The ReDim just above discards the old contents and sizes the array to indexes 0 to 13,
        ' so every slot is rewritten below.
        gData(0) = Me.txtXMLinput.Text

        If Me.chkUpdateInputfile.Checked Then
            ' Stored as "1" or "0" so that CBool in Load can turn it back into a Boolean.
            gData(1) = "1"
        Else
            gData(1) = "0"
        End If

        gData(2) = Me.txtXMLoutput.Text

        ' Starts empty and collects one packed row per filled grid line.
        gData(3) = ""
        '
        ' XPath = new value
        ' csv list
        '
        For Each aRow As DataGridViewRow In Me.gridConfiguration.Rows

            ' Rows with no value in the first cell are left out. The other cells may still be
            ' Nothing; concatenation turns them into empty text.
            If aRow.Cells(0).Value IsNot Nothing Then

                ' For example, cells "//item", "x" and "y" become "//item", MASTER_SEP_8, "x",
                ' MASTER_SEP_8, "y" and a trailing MASTER_SEP_M. That trailing separator is why
                ' Load meets and skips a final empty piece.
                gData(3) &= CStr(aRow.Cells(0).Value) & MASTER_SEP_8 & CStr(aRow.Cells(1).Value) & MASTER_SEP_8 & CStr(aRow.Cells(2).Value) & MASTER_SEP_M

            End If


        Next

        '
        ' encoding
        '
        gData(4) = Me.cmbEncoding.Text

        '
        ' currently selected pane index
        '
        gData(5) = Me.navOption.SelectedIndex.ToString

        '
        ' main XML node to remove/keep selected
        '
        gData(6) = Me.txtRemoveMainTag.Text

        ' Rebuilt from scratch in the same packed form, with two fields per row, to match the
        ' double split in Load.
        gData(7) = ""
        '
        ' ID = XPath query
        ' csv list
        '
        For Each aRow As DataGridViewRow In Me.gridRules.Rows

            If aRow.Cells(0).Value IsNot Nothing Then

                ' Only the first cell decides whether a rule row is stored; an empty second cell
                ' is saved as empty text.
                gData(7) &= CStr(aRow.Cells(0).Value) & MASTER_SEP_8 & CStr(aRow.Cells(1).Value) & MASTER_SEP_M

            End If


        Next

        '
        ' remove/keep matching tags
        '
        If Me.optRemoveMatch.Checked Then
            ' Load tests only for "REMOVE", so KEEP acts as the default state.
            gData(8) = "REMOVE"
        Else
            gData(8) = "KEEP"
        End If

        '
        ' remove rules configuration file path
        '
        gData(9) = Me.txtRemoveConfigFile.Text

        '
        ' insert tag data
        '
        gData(10) = Me.txtInsertXPATH.Text
        gData(11) = Me.txtInsertNewElement.Text
        gData(12) = Me.txtInsertNewValue.Text
        ' After this last slot is filled, setting DialogResult to OK closes the dialog so the
        ' caller can read gData.
        gData(13) = Me.txtInsertNewPrefix.Text

        '
        ' return true
        '
        Me.DialogResult = DialogResult.OK

    End Sub

    ''' <summary>
    ''' Shares OpenFileDialog1 with the rules-file browse, so the filter is set again on each call.
    ''' </summary>
    Private Sub cmdBrowseXMLinput_Click(sender As Object, e As EventArgs) Handles cmdBrowseXMLinput.Click

        With Me.OpenFileDialog1

            .Filter = "XML files (*.xml)|*.xml|All files (*.*)|*.*"


            ' The Path calls only receive text with no invalid path characters. A bare file name
            ' gives an empty directory, so the dialog picks its own start folder.
            If Me.txtXMLinput.Text <> "" And Me.txtXMLinput.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = Path.GetDirectoryName(Me.txtXMLinput.Text)
                .FileName = Path.GetFileName(Me.txtXMLinput.Text)
            End If

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Only an OK result replaces the field; cancelling keeps the old path.
                Me.txtXMLinput.Text = .FileName
            End If

        End With


    End Sub

    ''' <summary>
    ''' The handler name does not match the button; it is wired to cmdBrowseOutput through Handles.
    ''' </summary>
    Private Sub KryptonButton1_Click(sender As Object, e As EventArgs) Handles cmdBrowseOutput.Click

        With Me.SaveFileDialog1

            .Filter = "XML files|*.xml|All files|*.*"

            If Me.txtXMLoutput.Text <> "" And Me.txtXMLoutput.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = Path.GetDirectoryName(Me.txtXMLoutput.Text)
                .FileName = Path.GetFileName(Me.txtXMLoutput.Text)

            Else
                ' Clears any name left from an earlier use of SaveFileDialog1 when the field is
                ' empty or not a valid path.
                .FileName = ""
            End If

            If .ShowDialog = Windows.Forms.DialogResult.OK Then

                Me.txtXMLoutput.Text = .FileName

            End If

        End With


    End Sub

    ''' <summary>
    ''' When the input file is updated in place, the output path is not needed, so its controls are
    ''' disabled. This also runs when Load sets the checkbox.
    ''' </summary>
    Private Sub chkUpdateInputfile_CheckedChanged(sender As Object, e As EventArgs) Handles chkUpdateInputfile.CheckedChanged

        '
        ' toggle enable/disable based on status
        '
        Me.picXMLoutput.Enabled = Not Me.chkUpdateInputfile.Checked
        Me.txtXMLoutput.Enabled = Not Me.chkUpdateInputfile.Checked
        Me.cmdBrowseOutput.Enabled = Not Me.chkUpdateInputfile.Checked


    End Sub

    Private Sub picXMLinput_MouseDown(sender As Object, e As MouseEventArgs) Handles picXMLinput.MouseDown

        Me.txtXMLinput.Focus()
        ' Shows the menu at the click point, in the picture box's own coordinates.
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub

    Private Sub picXMLoutput_MouseDown(sender As Object, e As MouseEventArgs) Handles picXMLoutput.MouseDown

        Me.txtXMLoutput.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub

    Private Sub picEncoding_MouseDown(sender As Object, e As MouseEventArgs) Handles picEncoding.MouseDown

        ' Focus can change the combo's text selection, so the selection is saved here and restored
        ' after focusing.
        Dim aSelStart As Integer = Me.cmbEncoding.SelectionStart
        Dim aSelLen As Integer = Me.cmbEncoding.SelectionLength

        Me.cmbEncoding.Focus()

        Me.cmbEncoding.SelectionStart = aSelStart
        Me.cmbEncoding.SelectionLength = aSelLen

        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub

    Private Sub picRemoveMainTag_MouseDown(sender As Object, e As MouseEventArgs) Handles picRemoveMainTag.MouseDown

        Me.txtRemoveMainTag.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub

    ''' <summary>
    ''' Same seeding as the input browse, but with no XML filter, since the rules file may have any
    ''' extension.
    ''' </summary>
    Private Sub cmdBrowseConfigFile_Click(sender As Object, e As EventArgs) Handles cmdBrowseConfigFile.Click

        With Me.OpenFileDialog1

            .Filter = "All files (*.*)|*.*"

            If Me.txtRemoveConfigFile.Text <> "" And Me.txtRemoveConfigFile.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = Path.GetDirectoryName(Me.txtRemoveConfigFile.Text)
                .FileName = Path.GetFileName(Me.txtRemoveConfigFile.Text)
            End If

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.txtRemoveConfigFile.Text = .FileName
            End If

        End With


    End Sub

    Private Sub picRemoveConfigFile_MouseDown(sender As Object, e As MouseEventArgs) Handles picRemoveConfigFile.MouseDown

        Me.txtRemoveConfigFile.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub

    ''' <summary>
    ''' Any rules-file path disables the rules pane, and clearing the path enables it again. This
    ''' also fires when Load sets the text from gData(9).
    ''' </summary>
    Private Sub txtRemoveConfigFile_TextChanged(sender As Object, e As EventArgs) Handles txtRemoveConfigFile.TextChanged

        '
        ' disable specific rules as we are loading the config from file
        '
        Me.navRules.Enabled = (Me.txtRemoveConfigFile.Text = "")

    End Sub

    ''' <summary>
    ''' The insert fields use the same pattern: focus the related text box, then open the shared
    ''' context menu at the click.
    ''' </summary>
    Private Sub picInsertNewElement_MouseDown(sender As Object, e As MouseEventArgs) Handles picInsertNewElement.MouseDown

        Me.txtInsertNewElement.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub

    Private Sub picInsertNewPrefix_MouseDown(sender As Object, e As MouseEventArgs) Handles picInsertNewPrefix.MouseDown

        Me.txtInsertNewPrefix.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub

    Private Sub picInsertNewValue_MouseDown(sender As Object, e As MouseEventArgs) Handles picInsertNewValue.MouseDown

        Me.txtInsertNewValue.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub

    Private Sub picInsertXPATH_MouseDown(sender As Object, e As MouseEventArgs) Handles picInsertXPATH.MouseDown

        Me.txtInsertXPATH.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub
End Class
