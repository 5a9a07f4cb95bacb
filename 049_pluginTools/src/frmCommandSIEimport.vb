''' <summary>
''' Edits the settings of an SIE import command, reading them from and writing them back to the
''' shared string array modCommon.gData. On load it fills the variable combo from the local and
''' shared variable lists, then applies the nine saved slots. Blank or unmatched slots leave the
''' control defaults in place. OK checks that an SIE file is given, rebuilds gData with nine entries
''' in the same slot order and returns OK. Cancel leaves gData unchanged. Checkboxes enable their
''' option panels, and the picture boxes open the shared popup menu for the text box beside them.
''' </summary>
Friend Class frmCommandSIEimport

    Private Sub frmCommandSIEimport_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' ...Populate variable list
        If modCommon.gVariables IsNot Nothing Then
            ' Names are wrapped in angle brackets so the items match the bracketed text saved in
            ' slot 3 and checked with Items.Contains below.
            For Each pVar As clsVariable In modCommon.gVariables
                cmbVarName.Items.Add("<" & pVar.varName & ">")
            Next pVar
        End If

        ' ...Populate shared variable list
        If modCommon.gVariablesShared IsNot Nothing Then
            For Each pVar As clsVariable In modCommon.gVariablesShared
                cmbVarName.Items.Add("<" & pVar.varName & ">")
            Next pVar
        End If

        ' ...Apply saved settings
        cmbOption.Text = "Type-4"
        ' Slots 0 to 8 must be read in the same order cmdOk_Click writes them; changing one side
        ' alone would put saved values into the wrong controls.
        txtSIEfile.Text = modCommon.gData(0)
        If gData(1) <> "" Then
            ' Option text that is not in the list is ignored, so the Type-4 default stays.
            If cmbOption.Items.Contains(gData(1)) Then
                cmbOption.Text = modCommon.gData(1)
            End If
        End If
        If gData(2) <> "" Then
            ' Checkbox slots hold the "1" or "0" written on OK, and CBool turns "1" into True.
            chkSave2Var.Checked = CBool(modCommon.gData(2))
        End If
        If gData(3) <> "" Then
            ' A saved variable that is in neither list is dropped, leaving the combo empty.
            If cmbVarName.Items.Contains(gData(3)) Then
                cmbVarName.Text = modCommon.gData(3)
            End If
        End If
        If gData(4) <> "" Then
            chkSave2File.Checked = CBool(modCommon.gData(4))
        End If
        txtOutputFile.Text = modCommon.gData(5)
        If gData(6) <> "" Then
            chkSave2Handle.Checked = CBool(modCommon.gData(6))
        End If
        txtRecordsetName.Text = modCommon.gData(7)
        ' A blank separator keeps whatever txtSEPvar already holds.
        If gData(8) <> "" Then
            txtSEPvar.Text = modCommon.gData(8)
        End If

    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        ' Without a source file the dialog result is not set, so the form stays open with the
        ' error marker shown.
        If txtSIEfile.Text = "" Then
            ErrorProvider1.SetError(txtSIEfile, "SIE file not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtSIEfile, "")
        End If

        ' ...Save user settings
        ReDim modCommon.gData(8)
        ' The ReDim just above discards earlier contents, so gData always ends with exactly nine
        ' entries, indices 0 to 8.
        modCommon.gData(0) = txtSIEfile.Text
        modCommon.gData(1) = cmbOption.Text
        If chkSave2Var.Checked = True Then modCommon.gData(2) = "1" Else modCommon.gData(2) = "0"
        modCommon.gData(3) = cmbVarName.Text
        If chkSave2File.Checked = True Then modCommon.gData(4) = "1" Else modCommon.gData(4) = "0"
        modCommon.gData(5) = txtOutputFile.Text
        If chkSave2Handle.Checked = True Then modCommon.gData(6) = "1" Else modCommon.gData(6) = "0"
        modCommon.gData(7) = txtRecordsetName.Text
        modCommon.gData(8) = txtSEPvar.Text

        ' Setting DialogResult closes the modal form and reports OK to the caller.
        Me.DialogResult = DialogResult.OK

    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub cmdBrowseXML_Click(sender As Object, e As EventArgs) Handles cmdBrowseXML.Click
        With OpenFileDialog1
            .Filter = "Sie files (*.si;*.sie;*.se)|*.si;*.sie;*.se|All files (*.*)|*.*"
            ' Path parsing runs only when the text is non-empty and has no invalid path
            ' characters, because GetDirectoryName rejects such characters.
            If txtSIEfile.Text <> "" And txtSIEfile.Text.IndexOfAny(System.IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = System.IO.Path.GetDirectoryName(txtSIEfile.Text)
                .FileName = System.IO.Path.GetFileName(txtSIEfile.Text)
            End If
            Dim drFboResult As DialogResult = .ShowDialog()
            If drFboResult = Windows.Forms.DialogResult.OK Then
                txtSIEfile.Text = .FileName
            End If
        End With
    End Sub

    Private Sub chkSave2Var_CheckedChanged(sender As Object, e As EventArgs) Handles chkSave2Var.CheckedChanged
        navSaveVar.Enabled = chkSave2Var.Checked
    End Sub

    Private Sub chkSave2File_CheckedChanged(sender As Object, e As EventArgs) Handles chkSave2File.CheckedChanged
        navSaveFile.Enabled = chkSave2File.Checked
    End Sub

    Private Sub chkSave2Handle_CheckedChanged(sender As Object, e As EventArgs) Handles chkSave2Handle.CheckedChanged
        navSaveHandle.Enabled = chkSave2Handle.Checked
    End Sub

    Private Sub cmdBrowseOutput_Click(sender As Object, e As EventArgs) Handles cmdBrowseOutput.Click
        With SaveFileDialog1
            .Filter = "All files|*.*"
            If txtOutputFile.Text <> "" And txtOutputFile.Text.IndexOfAny(System.IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = System.IO.Path.GetDirectoryName(txtOutputFile.Text)
                .FileName = System.IO.Path.GetFileName(txtOutputFile.Text)
            Else
                ' Clearing the name stops a file name from an earlier browse being offered again.
                .FileName = ""
            End If
            Dim drFboResult As DialogResult = .ShowDialog()
            If drFboResult = Windows.Forms.DialogResult.OK Then
                txtOutputFile.Text = .FileName
            End If
        End With
    End Sub

    Private Sub picOutputFile_MouseDown(sender As Object, e As MouseEventArgs) Handles picOutputFile.MouseDown
        txtOutputFile.Focus()
        ' The popup menu appears at the click position, given relative to the picture box.
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picRecordsetName_MouseDown(sender As Object, e As MouseEventArgs) Handles picRecordsetName.MouseDown
        txtRecordsetName.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picSIEfile_MouseDown(sender As Object, e As MouseEventArgs) Handles picSIEfile.MouseDown
        txtSIEfile.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

End Class
