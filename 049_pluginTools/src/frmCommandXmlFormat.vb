''' <summary>
''' Edits the nine settings of an XML command, stored by slot in the shared gData array. The Load
''' handler copies gData into the controls, OK rebuilds gData in the same slot order and closes with
''' OK, and Cancel closes without touching gData. Each pic* mouse handler focuses its field before
''' showing the shared context menu, so the menu works on that field. The browse buttons open the
''' file dialogs at the path already typed.
''' </summary>
Friend Class frmCommandXMLformat

    Private Sub frmCommandXMLformat_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' Clearing first keeps the list to exactly these five entries, and UTF-8 stays selected
        ' unless slot 8 holds a saved encoding.
        cmbEncoding.Items.Clear()
        cmbEncoding.Items.Add("UTF-7")
        cmbEncoding.Items.Add("UTF-8")
        cmbEncoding.Items.Add("UTF-16")
        cmbEncoding.Items.Add("ASCII")
        cmbEncoding.Items.Add("ISO-8859-1")
        cmbEncoding.Text = "UTF-8"

        ' Load the settings
        If gData(0) <> "" Then txtXML.Text = Replace(Replace(gData(0), MASTER_SEP_9, vbCrLf), MASTER_SEP_6, vbCrLf)
        txtXMLoutput.Text = gData(1)

        ' Empty slots leave the control defaults in place; CBool reads the "1" or "0" that
        ' cmdOk_Click writes.
        If gData(2) <> "" Then chkAppend.Checked = CBool(gData(2))
        txtXMLfile.Text = gData(3)
        txtXMLoutputFile.Text = gData(4)
        txtOldElementName.Text = gData(5)
        txtNewElementName.Text = gData(6)
        If gData(7) <> "" Then txtInstance.Text = gData(7)
        If gData(8) <> "" Then cmbEncoding.Text = gData(8)


    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        ' ReDim without Preserve discards the old values and leaves nine slots, 0 to 8, whose
        ' order must match the Load handler exactly.
        ReDim gData(8)
        ' Line breaks become MASTER_SEP_9 so the multi-line XML fits in one slot; Load turns
        ' MASTER_SEP_9, and also MASTER_SEP_6, back into vbCrLf.
        gData(0) = Replace(txtXML.Text, vbCrLf, MASTER_SEP_9)
        gData(1) = txtXMLoutput.Text
        If chkAppend.Checked = True Then gData(2) = "1" Else gData(2) = "0"
        gData(3) = txtXMLfile.Text
        gData(4) = txtXMLoutputFile.Text
        gData(5) = txtOldElementName.Text
        gData(6) = txtNewElementName.Text
        gData(7) = txtInstance.Text
        gData(8) = cmbEncoding.Text

        DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub picXML_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picXML.MouseDown
        txtXML.Focus()
        ' Focusing the text box first means the menu's commands act on it rather than on whichever
        ' control had focus before.
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picXMLoutput_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picXMLoutput.MouseDown
        txtXMLoutput.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub cmdBrowseXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseXML.Click
        With SaveFileDialog1
            .Filter = "XML files|*.xml|All files|*.*"
            ' The typed path seeds the dialog only when it is non-empty and has no invalid path
            ' characters, so the Path calls can't reject it; for example "C:\out\a.xml" opens in
            ' "C:\out" with "a.xml" filled in.
            If txtXMLoutput.Text <> "" And txtXMLoutput.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtXMLoutput.Text)
                .FileName = IO.Path.GetFileName(txtXMLoutput.Text)
            Else
                ' SaveFileDialog1 is shared with cmdBrowseXMLoutput_Click, so clearing the name
                ' stops a file picked there from showing up here.
                .FileName = ""
            End If
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtXMLoutput.Text = .FileName
            End If

        End With

    End Sub

    Private Sub picBrowseXMLfile_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picBrowseXMLfile.MouseDown
        txtXMLfile.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picInstance_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picInstance.MouseDown
        txtInstance.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picNewElementName_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picNewElementName.MouseDown
        txtNewElementName.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picOldElementName_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picOldElementName.MouseDown
        txtOldElementName.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picXMLoutputFile_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picXMLoutputFile.MouseDown
        txtXMLoutputFile.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub cmdBrowseXMLoutput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseXMLoutput.Click
        With SaveFileDialog1
            ' Same pattern as cmdBrowseXML_Click, applied to the output file box; both handlers
            ' write into the same dialog instance.
            .Filter = "XML files|*.xml|All files|*.*"
            If txtXMLoutputFile.Text <> "" And txtXMLoutputFile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtXMLoutputFile.Text)
                .FileName = IO.Path.GetFileName(txtXMLoutputFile.Text)
            Else
                .FileName = ""
            End If
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtXMLoutputFile.Text = .FileName
            End If

        End With
    End Sub

    Private Sub cmdBrowseXMLfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseXMLfile.Click
        With OpenFileDialog1
            .Filter = "XML files (*.xml)|*.xml|All files (*.*)|*.*"
            ' This branch has no Else, so when the box is empty, OpenFileDialog1 keeps the name
            ' from the previous pick.
            If txtXMLfile.Text <> "" And txtXMLfile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtXMLfile.Text)
                ' Seeds the name with its extension.
                .FileName = IO.Path.GetFileName(txtXMLfile.Text)
            End If
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtXMLfile.Text = .FileName

            End If


        End With
    End Sub

    Private Sub picEncoding_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picEncoding.MouseDown
        ' The selection is saved before Focus and restored after it, so the menu commands see the
        ' same text selection the user had.
        Dim dSelStart As Integer = cmbEncoding.SelectionStart
        Dim dSelLength As Integer = cmbEncoding.SelectionLength
        cmbEncoding.Focus()
        cmbEncoding.SelectionStart = dSelStart
        cmbEncoding.SelectionLength = dSelLength
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

End Class
