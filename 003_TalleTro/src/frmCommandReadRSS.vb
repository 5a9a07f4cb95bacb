' Edits the settings of a read-RSS command in a dialog. On load the fields are filled from
' garrData, whose nine slots hold, in order, the feed address, save-to-handle flag, handle name,
' save-to-file flag, output file, format, strip-namespace flag, root path and ID tag. On OK the
' same nine values are joined back into gData with MASTER_SEP_5 in that order, so both sides must
' change together. The checkbox and option handlers keep dependent controls enabled to match, and
' a separate button fetches the feed at once and saves its XML to a chosen file.
Imports ComponentFactory.Krypton.Toolkit
Imports System.IO
Imports System.Xml

Public Class frmCommandReadRSS

    Private Sub frmCommandReadRSS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Any exception stops the filling silently, so later fields keep their designer values.
        Try
            'fill combo control with the valid handles
            Dim vDatabasePrefs As Object

            With cmbHandle
                .Items.Clear()

                ' Each preset's dbName is read late-bound through Object, so the combo lists
                ' whatever names gDatabasePresets holds.
                For Each vDatabasePrefs In gDatabasePresets
                    .Items.Add(vDatabasePrefs.dbName)
                Next vDatabasePrefs

            End With

            With txtFeedAddress
                .Text = garrData(0)
            End With

            If garrData(1) <> "" Then
                ' A stored "1" or "0" becomes True or False through the VB string-to-Boolean
                ' conversion, and an empty slot leaves the box as designed.
                chkSave2Handle.Checked = garrData(1)
            End If

            With cmbHandle
                If garrData(2) <> "" Then
                    .Text = garrData(2)
                End If
            End With

            If garrData(3) <> "" Then
                chkSave2File.Checked = garrData(3)
            End If

            With txtRSSoutput
                .Text = garrData(4)
            End With

            ' Only CUSTOM and ATOM are matched; STANDARD, empty or any other text selects the
            ' standard option. Checking an option fires its CheckedChanged handler, which sets the
            ' panels.
            Select Case garrData(5)
                Case "CUSTOM"
                    optCustom.Checked = True
                Case "ATOM"
                    optATOM.Checked = True
                Case Else
                    optStandard.Checked = True
            End Select

            If garrData(6) <> "" Then
                chkStripNamespace.Checked = garrData(6)
            End If

            With txtRootPath
                .Text = garrData(7)
            End With

            With txtIDtag
                .Text = garrData(8)
            End With

        Catch ex As Exception

        End Try

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        'validate data
        If chkSave2Handle.Checked Then
            If cmbHandle.Text = "" Then
                ErrorProvider1.SetError(cmbHandle, "Destination handle not configured!")
                ' Leaving without setting DialogResult keeps the dialog open so the flagged field
                ' can be corrected.
                Exit Sub
            Else
                ErrorProvider1.SetError(cmbHandle, "")
            End If
        End If

        If chkSave2File.Checked Then
            If txtRSSoutput.Text = "" Then
                ErrorProvider1.SetError(txtRSSoutput, "Output file not configured!")
                Exit Sub
            Else
                ErrorProvider1.SetError(txtRSSoutput, "")
            End If
        End If

        'all data validated
        gData = txtFeedAddress.Text & MASTER_SEP_5

        ' Flags are written as 1 or 0, the form Load turns back into Checked states.
        If chkSave2Handle.Checked = True Then
            gData = gData & 1 & MASTER_SEP_5
        Else
            gData = gData & 0 & MASTER_SEP_5
        End If

        ' The handle and the output file are written even when their box is unchecked, so they
        ' survive a later re-edit.
        gData = gData & cmbHandle.Text & MASTER_SEP_5

        If chkSave2File.Checked = True Then
            gData = gData & 1 & MASTER_SEP_5
        Else
            gData = gData & 0 & MASTER_SEP_5
        End If

        gData = gData & txtRSSoutput.Text & MASTER_SEP_5

        ' If neither Standard nor ATOM is checked, the text is CUSTOM, matching the values Load's
        ' Select Case recognises.
        If optStandard.Checked Then
            gData = gData & "STANDARD" & MASTER_SEP_5
        ElseIf optATOM.Checked Then
            gData = gData & "ATOM" & MASTER_SEP_5
        Else
            gData = gData & "CUSTOM" & MASTER_SEP_5
        End If

        If chkStripNamespace.Checked = True Then
            gData = gData & 1 & MASTER_SEP_5
        Else
            gData = gData & 0 & MASTER_SEP_5
        End If

        gData = gData & txtRootPath.Text & MASTER_SEP_5
        ' The ID tag is last and has no trailing separator, giving nine fields and eight
        ' separators.
        gData = gData & txtIDtag.Text

        'close dialog
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub picFeedAddress_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picFeedAddress.MouseDown

        txtFeedAddress.Focus()
        'show fields popu menu
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picHandle_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picHandle.MouseDown

        With cmbHandle
            ' Focusing the combo box can select its whole text, so the caret and selection are
            ' saved and put back, leaving the user's insertion point as it was before the menu
            ' opens.
            Dim selectStartIndex As Integer = .SelectionStart
            Dim selectLength As Integer = .SelectionLength
            .Focus()
            .SelectionStart = selectStartIndex
            .SelectionLength = selectLength
        End With

        'show fields popu menu
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub cmdBrowseFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBrowseFile.Click

        'display file saving dialog
        With SaveFileDialog1

            .Filter = "All files (*.*)|*.*|XML Files (*.xml)|*.xml"

            ' A non-empty path without invalid characters is split to seed the dialog; for example
            ' C:\out\feed.xml gives the initial directory C:\out and the name feed.xml. Otherwise
            ' the dialog opens with no name.
            If txtRSSoutput.Text <> "" And txtRSSoutput.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = Path.GetDirectoryName(txtRSSoutput.Text)
                .FileName = Path.GetFileName(txtRSSoutput.Text)
            Else
                .FileName = ""
            End If

            'show dialog
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                'put file in text control
                txtRSSoutput.Text = .FileName
            End If

        End With

    End Sub

    Private Sub picRSSoutput_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picRSSoutput.MouseDown

        txtRSSoutput.Focus()
        'show fields popu menu
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    ''' <summary>
    ''' This handler also runs when Load restores the flag, so the handle controls follow the saved
    ''' value whenever it changes the box.
    ''' </summary>
    Private Sub chkSave2Handle_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSave2Handle.CheckedChanged
        picHandle.Enabled = chkSave2Handle.Checked
        cmbHandle.Enabled = chkSave2Handle.Checked
    End Sub

    ''' <summary>
    ''' The output file box, its field picker and the browse button are enabled only while saving to
    ''' a file is on.
    ''' </summary>
    Private Sub chkSave2File_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSave2File.CheckedChanged
        picRSSoutput.Enabled = chkSave2File.Checked
        txtRSSoutput.Enabled = chkSave2File.Checked
        cmdBrowseFile.Enabled = chkSave2File.Checked
    End Sub

    Private Sub frmCommandReadRSS_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        'set focus on cancel button
        cmdCancel.Focus()
    End Sub

    ''' <summary>
    ''' Standard and ATOM both enable the handle panel and disable the custom panel holding the root
    ''' path and ID tag; optCustom does the reverse.
    ''' </summary>
    Private Sub optStandard_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optStandard.CheckedChanged
        panelCustom.Enabled = False
        panelHandle.Enabled = True
    End Sub

    Private Sub optCustom_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optCustom.CheckedChanged
        panelCustom.Enabled = True
        panelHandle.Enabled = False
    End Sub

    Private Sub picRootPath_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picRootPath.MouseDown

        txtRootPath.Focus()
        'show fields popu menu
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picIDtag_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picIDtag.MouseDown

        txtIDtag.Focus()
        'show fields popu menu
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    ''' <summary>
    ''' Works apart from the OK path: it reads whatever address is in the box now and writes nothing
    ''' to gData.
    ''' </summary>
    Private Sub KryptonButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles KryptonButton1.Click
        Try
            With SaveFileDialog1
                .Filter = "XML Files (*.xml)|*.xml"
                .FileName = "Feed.xml"

                'show dialog
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    Dim xmldoc As XmlDocument

                    xmldoc = New XmlDocument()
                    ' Load takes the address as a URL or file path and fetches the feed now. Any
                    ' failure, including a bad address, ends in the Catch, which shows the error.
                    xmldoc.Load(txtFeedAddress.Text)
                    ' Save writes the document as loaded, without stripping namespaces or applying
                    ' the format options chosen in the dialog.
                    xmldoc.Save(.FileName)

                    MessageBox.Show("XML feed saved to " & .FileName, "Feed Saved", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Feed Not Saved", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Same panel state as optStandard, since ATOM is read the same way apart from format.
    ''' </summary>
    Private Sub optATOM_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optATOM.CheckedChanged
        panelCustom.Enabled = False
        panelHandle.Enabled = True
    End Sub
End Class
