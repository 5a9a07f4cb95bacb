' Edits the settings of a command that reads EXIF data from an image file into a user variable. On
' load, the variable dropdown is filled from gVariables and then gVariablesShared, and the
' previous settings are restored from gData. OK checks the image path and writes the four settings
' back to gData in a fixed order: path, property, variable and a "1"/"0" read-all flag. The reload
' button rebuilds the dropdown and keeps the current choice.
Imports ComponentFactory.Krypton.Toolkit

Friend Class frmCommandReadEXIF

    Private Sub LoadVariables()

        Try

            'load variables
            'Variables shared between plugins:
            'gVariablesShared
            'User Variables (Read only):
            'gVariables

            cmbVarName.Items.Clear()

            If Not IsNothing(gVariables) Then
                ' Names are stored as "<name>", which is the exact form the load handler matches
                ' gData(2) against.
                For Each fiVariable As clsVariable In gVariables
                    cmbVarName.Items.Add("<" & fiVariable.varName & ">")
                Next
            End If

            If Not IsNothing(gVariablesShared) Then
                For Each fiVariable As clsVariable In gVariablesShared
                    cmbVarName.Items.Add("<" & fiVariable.varName & ">")
                Next
            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub RefreshVariables()

        Try

            'retrieve content of dropdown lists
            Dim varName As String = Me.cmbVarName.Text

            'load variables
            LoadVariables()

            'return content of dropdown list
            If varName <> "" And cmbVarName.Items.Contains(varName) Then _
                            Me.cmbVarName.Text = varName

        Catch ex As Exception

        End Try

    End Sub

    Private Sub frmCommandReadEXIF_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The warning appears only when both lists are missing. An empty but existing list does
        ' not trigger it.
        If gVariables Is Nothing And gVariablesShared Is Nothing Then
            MessageBox.Show("There are no variables defined!" & vbNewLine & vbNewLine &
                              "Please define at least one user-defined variable!", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
        End If

        'load variables
        LoadVariables()

        txtImagefile.Text = gData(0)
        If gData(1) <> "" Then cmbEXIFproperty.Text = gData(1)
        If gData(2) <> "" Then
            ' A saved variable that no longer exists is not restored, so the user has to pick a
            ' new one.
            If cmbVarName.Items.Contains(gData(2)) Then cmbVarName.Text = gData(2)
        End If
        ' The "1" or "0" saved by OK converts implicitly to True or False.
        If gData(3) <> "" Then chkReadAll.Checked = gData(3)

    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        ' Because DialogResult is not set here, an empty path keeps the dialog open with an error
        ' mark.
        If txtImagefile.Text = "" Then

            ErrorProvider1.SetError(Me.txtImagefile, "Imagefile not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(Me.txtImagefile, "")
        End If

        ' ReDim allocates a fresh array with indexes 0 to 3, matching the four fields read at
        ' load.
        ReDim gData(3)
        gData(0) = txtImagefile.Text
        gData(1) = cmbEXIFproperty.Text
        gData(2) = cmbVarName.Text
        If chkReadAll.Checked Then
            gData(3) = "1"
        Else
            gData(3) = "0"
        End If


        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub cmdBrowseImagefile_Click(sender As Object, e As EventArgs) Handles cmdBrowseImagefile.Click

        With OpenFileDialog1

            ' Checking for invalid path characters first prevents GetDirectoryName from throwing
            ' on bad typed text.
            If txtImagefile.Text <> "" And txtImagefile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtImagefile.Text)
                .FileName = IO.Path.GetFileName(txtImagefile.Text)
            Else
                .FileName = ""
            End If

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtImagefile.Text = .FileName
            End If

        End With

    End Sub

    Private Sub chkReadAll_CheckedChanged(sender As Object, e As EventArgs) Handles chkReadAll.CheckedChanged

        ' In read-all mode no single property applies, so the property controls are disabled.
        Me.cmbEXIFproperty.Enabled = Not chkReadAll.Checked
        Me.picProperty.Enabled = Not chkReadAll.Checked

    End Sub

    Private Sub picImagefile_MouseDown(sender As Object, e As MouseEventArgs) Handles picImagefile.MouseDown

        txtImagefile.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picProperty_MouseDown(sender As Object, e As MouseEventArgs) Handles picProperty.MouseDown

        With cmbEXIFproperty
            ' The caret and selection are saved before Focus and reapplied afterward, so focusing
            ' the box does not lose the user's selection.
            Dim start As Integer = .SelectionStart
            Dim length As Integer = .SelectionLength
            .Focus()
            .SelectionStart = start
            .SelectionLength = length
        End With
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub cmdReloadVariables_Click(sender As Object, e As EventArgs) Handles cmdReloadVariables.Click
        RefreshVariables()
    End Sub
End Class
