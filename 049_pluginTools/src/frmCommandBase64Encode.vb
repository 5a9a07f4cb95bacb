' Edits the settings of a Base64 encode command through the shared gData array. Load copies
' source, destination, three flags and a variable name from indices 0 to 5 into the controls. OK
' writes them back in the same order and closes the dialog, while Cancel leaves gData untouched.
' The variable dropdown is filled from the local and shared variable lists before saved values are
' applied, so that a stored name can be matched against it.
Imports ComponentFactory.Krypton.Navigator
Public Class frmCommandBase64Encode

    Private Sub frmCommandBase64Encode_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' call routine to populate dropdown menu with all variables
        LoadVariables()
        ' draw necessary fields
        txtSourcefile.Text = gData(0)
        txtDestinationfile.Text = gData(1)

        ' An empty entry is skipped, so the checkbox keeps its designer default. A stored "1" or
        ' "0" becomes checked or unchecked by implicit conversion.
        If gData(2) <> "" Then
            chkOverwrite.Checked = gData(2)
        End If
        If gData(3) <> "" Then
            chkAutoCreate.Checked = gData(3)
        End If
        If gData(4) <> "" Then
            chkSave2Var.Checked = gData(4)
        End If
        If gData(5) <> "" Then
            ' The saved name is shown only if that variable still exists in the list just loaded.
            ' Otherwise the box stays blank.
            If cmbVarName.Items.Contains(gData(5)) Then
                cmbVarName.Text = gData(5)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Each variable appears as its name in angle brackets, local ones first, then shared ones. Any
    ''' exception is swallowed, so the list can end up partial or empty.
    ''' </summary>
    Private Sub LoadVariables()
        Try
            cmbVarName.Items.Clear()
            ' local
            If Not gVariables Is Nothing Then
                For Each varLocal As clsVariable In gVariables
                    cmbVarName.Items.Add("<" & varLocal.varName & ">")
                Next
            End If
            ' shared
            If Not gVariablesShared Is Nothing Then
                For Each varShared As clsVariable In gVariablesShared
                    cmbVarName.Items.Add("<" & varShared.varName & ">")
                Next
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub RefreshVariables()
        Try
            ' refresh combobox select and reload variables
            Dim selectedVariable As String = cmbVarName.Text
            LoadVariables()
            ' restore variable name
            If selectedVariable <> "" And cmbVarName.Items.Contains(selectedVariable) Then
                cmbVarName.Text = selectedVariable
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' check source
        If txtSourcefile.Text = "" Then
            ' set error
            ErrorProvider1.SetError(txtSourcefile, "Sourcefile not configured!")
            ' With no source, the error marker stays and DialogResult is unchanged, so the dialog
            ' remains open. An empty destination is accepted.
            Exit Sub
        Else
            ' delete error
            ErrorProvider1.SetError(txtSourcefile, "")
        End If
        ' delete current data
        ReDim gData(5)
        gData(0) = txtSourcefile.Text
        gData(1) = txtDestinationfile.Text
        ' The flags are stored as 1 or 0, which the load handler reads back as checked or
        ' unchecked.
        If chkOverwrite.Checked = True Then
            gData(2) = 1
        Else
            gData(2) = 0
        End If
        If chkAutoCreate.Checked = True Then
            gData(3) = 1
        Else
            gData(3) = 0
        End If
        If chkSave2Var.Checked = True Then
            gData(4) = 1
        Else
            gData(4) = 0
        End If
        ' The variable name is stored even when saving to a variable is off.
        gData(5) = cmbVarName.Text
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub picDestination_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picDestination.MouseDown
        txtDestinationfile.Focus()
        ' Both picture boxes show the same popup. Focus first moves to the matching text box.
        Dim Popup As ContextMenuStrip = ContextPopupMenu(Me)
        Popup.Show(sender, e.Location)
    End Sub

    Private Sub picSource_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSource.MouseDown
        txtSourcefile.Focus()
        Dim Popup As ContextMenuStrip = ContextPopupMenu(Me)
        Popup.Show(sender, e.Location)
    End Sub

    Private Sub cmdBrowseSource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseSource.Click
        With OpenFileDialog1
            ' The dialog is seeded from the current text only when it is non-empty and free of
            ' invalid path characters, because GetDirectoryName can throw on such input.
            If txtSourcefile.Text <> "" And txtSourcefile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtSourcefile.Text)
                .FileName = IO.Path.GetFileName(txtSourcefile.Text)
            Else
                .FileName = ""
            End If

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtSourcefile.Text = .FileName
            End If
        End With
    End Sub

    Private Sub cmdBrowseDestination_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseDestination.Click
        With SaveFileDialog1
            .Filter = "All files|*.*"
            If txtDestinationfile.Text <> "" And txtDestinationfile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtDestinationfile.Text)
                .FileName = IO.Path.GetFileName(txtDestinationfile.Text)
            Else
                .FileName = ""
            End If

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtDestinationfile.Text = .FileName
            End If
        End With
    End Sub

    Private Sub cmdReloadVariables_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReloadVariables.Click
        RefreshVariables()
    End Sub

    Private Sub chkSave2Var_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSave2Var.CheckedChanged
        ' The variable selection panel is usable only while saving to a variable is checked.
        navSaveVar.Enabled = chkSave2Var.Checked
    End Sub

End Class
