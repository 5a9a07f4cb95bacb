''' <summary>
''' Edits the settings of a URL download command through the shared string array gData. On load it
''' fills the encoding list and the variable list, then copies gData(0) to gData(6) into the
''' controls. On OK it validates the inputs, rebuilds gData with seven entries in the same order and
''' closes with DialogResult.OK, while Cancel closes without touching gData. The variable list comes
''' from gVariables and then gVariablesShared, each name wrapped in angle brackets. It has to be
''' loaded before gData(4) is applied, because a stored name is only accepted if it is already in
''' the list.
''' </summary>
Friend Class frmCommandGetURL
    ''' <summary>
    ''' Clears the combo and rebuilds it, so calling it again does not stack entries. A name present
    ''' in both collections appears twice. Any exception is swallowed, which leaves whatever was
    ''' added before the failure.
    ''' </summary>
    Private Sub LoadVariables()
        Try
            cmbVariable.Items.Clear()

            If Not gVariables Is Nothing Then
                Dim obj As clsVariable

                For Each obj In gVariables
                    cmbVariable.Items.Add("<" & obj.varName & ">")
                Next obj
            End If

            If Not gVariablesShared Is Nothing Then
                Dim obj As clsVariable

                For Each obj In gVariablesShared
                    cmbVariable.Items.Add("<" & obj.varName & ">")
                Next obj
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub RefreshVariables()
        Try
            ' Remembers the current text because clearing the items can reset it. It is put back
            ' only when it is non-empty and still matches an entry after the reload.
            Dim previousValue As String = cmbVariable.Text
            LoadVariables()
            If previousValue <> "" And cmbVariable.Items.Contains(previousValue) = True Then
                cmbVariable.Text = previousValue
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmCommandGetURL_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.cmbTextEncoding.Items.Clear()
        Me.cmbTextEncoding.Items.Add("Default")
        Me.cmbTextEncoding.Items.Add("ANSI")
        Me.cmbTextEncoding.Items.Add("ASCII")
        Me.cmbTextEncoding.Items.Add("BigEndianUnicode")
        Me.cmbTextEncoding.Items.Add("BigEndianUnicode NoBOM")
        Me.cmbTextEncoding.Items.Add("Unicode")
        Me.cmbTextEncoding.Items.Add("Unicode NoBOM")
        Me.cmbTextEncoding.Items.Add("UTF32")
        Me.cmbTextEncoding.Items.Add("UTF32 NoBOM")
        Me.cmbTextEncoding.Items.Add("BigEndianUTF32")
        Me.cmbTextEncoding.Items.Add("BigEndianUTF32 NoBOM")
        Me.cmbTextEncoding.Items.Add("UTF7")
        Me.cmbTextEncoding.Items.Add("UTF7 NoBOM")
        Me.cmbTextEncoding.Items.Add("UTF8")
        Me.cmbTextEncoding.Items.Add("UTF8 NoBOM")
        Me.cmbTextEncoding.Items.Add("Codepage 437") ' United States
        Me.cmbTextEncoding.Items.Add("Codepage 850") ' Western Europe
        Me.cmbTextEncoding.Items.Add("Codepage 852") ' Western Europe, Latin 2
        Me.cmbTextEncoding.Items.Add("Codepage 865") ' Nordic
        Me.cmbTextEncoding.Items.Add("Codepage 1250") ' Western European
        Me.cmbTextEncoding.Items.Add("Codepage 1252") ' Western European (Windows)
        ' "Default" is preselected so that an empty gData(6) leaves a valid choice, and a stored
        ' value overrides it further down.
        Me.cmbTextEncoding.Text = "Default"
        LoadVariables()

        If gData(0) <> "" Then txtURL.Text = gData(0)

        ' cmdOk writes "1" or "0" here, and CBool turns "1" into True and "0" into False. The same
        ' holds for gData(3).
        If gData(1) <> "" Then chkSave2File.Checked = CBool(gData(1))

        txtFilename.Text = gData(2)

        If gData(3) <> "" Then chkSave2Variable.Checked = CBool(gData(3))

        ' A stored variable that no longer exists in either collection is dropped silently,
        ' leaving the combo empty.
        If gData(4) <> "" AndAlso cmbVariable.Items.Contains(gData(4)) Then
            cmbVariable.Text = gData(4)
        End If

        If gData(5) <> "" Then txtTimeout.Text = gData(5)
        ' The stored encoding is assigned as text without checking that it is one of the listed
        ' items.
        If gData(6) <> "" Then cmbTextEncoding.Text = gData(6)

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        ' Checks run in a fixed order: URL, then filename only when saving to file, then variable
        ' only when saving to a variable, then timeout. The first failure marks its field and
        ' returns, so the dialog stays open and gData is unchanged.
        If txtURL.Text = "" Then
            ErrorProvider1.SetError(txtURL, "URL not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtURL, "")
        End If

        If chkSave2File.Checked = True Then
            If txtFilename.Text = "" Then
                ErrorProvider1.SetError(txtFilename, "Filename not configured!")
                Exit Sub
            Else
                ErrorProvider1.SetError(txtFilename, "")
            End If
        End If

        If chkSave2Variable.Checked = True Then
            ' Tests SelectedItem rather than Text.
            If cmbVariable.SelectedItem Is Nothing Then
                ErrorProvider1.SetError(cmbVariable, "Variable not configured!")
                Exit Sub
            Else
                ErrorProvider1.SetError(cmbVariable, "")
            End If
        End If

        If txtTimeout.Text = "" Then
            ErrorProvider1.SetError(txtTimeout, "Timeout not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtTimeout, "")
        End If

        ' ReDim without Preserve discards the old contents and sizes the array to indices 0 to 6.
        ' Load reads these same indices, so the two lists must stay in the same order.
        ReDim gData(6)

        gData(0) = txtURL.Text

        If chkSave2File.Checked Then
            gData(1) = "1"
        Else
            gData(1) = "0"
        End If

        ' Filename and variable are stored even when their checkbox is off, so they reappear the
        ' next time the dialog opens.
        gData(2) = txtFilename.Text

        If chkSave2Variable.Checked Then
            gData(3) = "1"
        Else
            gData(3) = "0"
        End If

        gData(4) = cmbVariable.Text
        gData(5) = txtTimeout.Text
        gData(6) = cmbTextEncoding.Text


        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub chkSave2File_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSave2File.CheckedChanged
        ' Also fires when Load sets Checked from gData, but only if the value actually changes.
        picFilename.Enabled = chkSave2File.Checked
        txtFilename.Enabled = chkSave2File.Checked
        cmdBrowseFilename.Enabled = chkSave2File.Checked
    End Sub

    Private Sub chkSave2Variable_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSave2Variable.CheckedChanged
        cmbVariable.Enabled = chkSave2Variable.Checked
    End Sub

    Private Sub cmdBrowseFilename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseFilename.Click
        With SaveFileDialog1
            .Filter = "All files|*.*"

            ' Prefills the dialog only for a non-empty path with no invalid characters, because
            ' the Path methods may reject such characters. For example, "C:\out\page.html" gives
            ' InitialDirectory "C:\out" and FileName "page.html".
            If txtFilename.Text <> "" And txtFilename.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtFilename.Text)
                .FileName = IO.Path.GetFileName(txtFilename.Text)
            Else
                .FileName = ""
            End If


            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtFilename.Text = .FileName
            End If
        End With
    End Sub

    Private Sub picFilename_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picFilename.MouseDown
        txtFilename.Focus()
        ' The matching field is focused before the menu opens, and the menu is placed at the click
        ' point relative to the icon.
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picURL_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picURL.MouseDown
        txtURL.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picTimeout_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picTimeout.MouseDown
        txtTimeout.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picEncoding_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picEncoding.MouseDown
        With cmbTextEncoding
            ' Saves the caret and selection in case focusing the combo changes them, then restores
            ' both after Focus.
            Dim selstart As Integer = .SelectionStart
            Dim sellength As Integer = .SelectionLength
            .Focus()
            .SelectionStart = selstart
            .SelectionLength = sellength
        End With
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub cmdReloadVariables_Click(sender As Object, e As EventArgs) Handles cmdReloadVariables.Click
        ' Reloads from the current collections and keeps the chosen variable if it still exists.
        RefreshVariables()
    End Sub
End Class
