' Edits the settings of an OCR command held in the shared gData array: slot 0 is the image path, 1
' the language, 2 and 4 the variable and file flags stored as "1" or "0", 3 the variable name and
' 5 the output path. On load the form fills the variable list from gVariables and
' gVariablesShared, lists languages from the .traineddata files in Tools\TessData, then restores
' the saved values. OK validates the inputs, rebuilds gData and closes with DialogResult.OK, while
' Cancel closes without touching gData.
Imports System.IO
Imports System.Text.RegularExpressions

Friend Class frmCommandOCR
    ''' <summary>
    ''' Names are wrapped in angle brackets, so a saved gData(3) only matches if it includes them;
    ''' local variables come before shared ones, and a name in both lists appears twice. Any error
    ''' is swallowed, which can leave the list partly filled.
    ''' </summary>
    Private Sub LoadVariables()
        Try
            cmbVarName.Items.Clear()
            If Not gVariables Is Nothing Then
                For Each calcVariable As clsVariable In gVariables
                    cmbVarName.Items.Add("<" & calcVariable.varName & ">")
                Next
            End If

            If Not gVariablesShared Is Nothing Then
                For Each calcVariable As clsVariable In gVariablesShared
                    cmbVarName.Items.Add("<" & calcVariable.varName & ">")
                Next
            End If
        Catch ex As Exception
            'skip
        End Try
    End Sub

    Private Sub RefreshVariables()
        Try
            ' The current text is kept before the reload because LoadVariables clears the items,
            ' and it is put back only if that name still exists.
            Dim currentValue As String = cmbVarName.Text
            LoadVariables()
            If currentValue <> "" And cmbVarName.Items.Contains(currentValue) Then
                cmbVarName.Text = currentValue
            End If
        Catch ex As Exception
            'skip
        End Try
    End Sub

    Private Sub frmCommandOCR_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadVariables()

        'reset
        cmbLanguage.Items.Clear()

        'get all files
        If DirectoryExists(Application.StartupPath & "\Tools\TessData") Then
            Dim languageFiles As String() = IO.Directory.GetFiles(Application.StartupPath & "\Tools\TessData", "*.traineddata")
            For Each tmpFile As String In languageFiles
                ' Keeps everything before the first dot, so "eng.traineddata" gives "eng" and
                ' "chi_sim.traineddata" gives "chi_sim".
                Dim tmpLanguage As String = Regex.Replace(Path.GetFileName(tmpFile), "^([^\.]+).+", "$1")
                cmbLanguage.Items.Add(tmpLanguage)
            Next
        End If

        ' gData must already hold at least six slots, because indexes 0 to 5 are read without a
        ' bounds check.
        txtSource.Text = gData(0)
        If gData(1) <> "" Then
            ' A saved language or variable is shown only if it is still in the lists built above;
            ' otherwise the combo stays empty and OK will reject it.
            If cmbLanguage.Items.Contains(gData(1)) Then
                cmbLanguage.Text = gData(1)
            End If
        End If
        ' CBool turns the stored "1" into True and "0" into False.
        If gData(2) <> "" Then chkEnableVariable.Checked = CBool(gData(2))

        If gData(3) <> "" Then
            If cmbVarName.Items.Contains(gData(3)) Then
                cmbVarName.Text = gData(3)
            End If
        End If

        If gData(4) <> "" Then chkEnableFile.Checked = CBool(gData(4))

        txtOutput.Text = gData(5)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        'fail
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOk.Click

        'validate
        If txtSource.Text = "" Then
            ErrorProvider1.SetError(txtSource, "Image file not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtSource, "")
        End If

        ' SelectedItem is checked rather than Text, so a language typed by hand that matches no
        ' listed file is rejected.
        If cmbLanguage.SelectedItem Is Nothing Then
            ErrorProvider1.SetError(cmbLanguage, "Language not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(cmbLanguage, "")
        End If

        ' The output path and the variable are required only when their option is enabled.
        If chkEnableFile.Checked Then
            If txtOutput.Text = "" Then
                ErrorProvider1.SetError(txtOutput, "Output file not configured!")
                Exit Sub
            Else
                ErrorProvider1.SetError(txtOutput, "")
            End If
        End If

        If chkEnableVariable.Checked Then
            If cmbVarName.SelectedItem Is Nothing Then
                ErrorProvider1.SetError(cmbVarName, "Variable not configured!")
                Exit Sub
            Else
                ErrorProvider1.SetError(cmbVarName, "")
            End If
        End If

        ' ReDim without Preserve throws away the old contents and leaves exactly six empty slots,
        ' 0 to 5.
        ReDim gData(5)
        gData(0) = txtSource.Text
        gData(1) = cmbLanguage.Text
        If chkEnableVariable.Checked Then
            gData(2) = "1"
        Else
            gData(2) = "0"
        End If
        ' The variable name is saved even when the variable option is off, so it comes back the
        ' next time the form opens.
        gData(3) = cmbVarName.Text
        If chkEnableFile.Checked Then
            gData(4) = "1"
        Else
            gData(4) = "0"
        End If
        gData(5) = txtOutput.Text

        Me.DialogResult = DialogResult.OK
        Exit Sub
    End Sub

    Private Sub cmdBrowseSource_Click(sender As Object, e As EventArgs) Handles cmdBrowseSource.Click

        'set file extension filters
        With OpenFileDialog
            .Filter = "All Files (*.*)|*.*"

            'set initial filename if exists
            If txtSource.Text <> "" And txtSource.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = Path.GetDirectoryName(txtSource.Text)
                .FileName = Path.GetFileName(txtSource.Text)
            Else
                ' Only the file name is cleared, so the dialog keeps whatever initial directory it
                ' had before.
                .FileName = ""
            End If

            'show open file dialog
            If .ShowDialog = DialogResult.OK Then
                txtSource.Text = .FileName
            End If
        End With

    End Sub

    Private Sub cmdBrowseOutput_Click(sender As Object, e As EventArgs) Handles cmdBrowseOutput.Click

        'set file extension filters
        With SaveFileDialog1
            .Filter = "Text Files (*.txt)|*.txt|All Files (*.*)|*.*"

            'set initial filename if exists
            If txtOutput.Text <> "" And txtOutput.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = Path.GetDirectoryName(txtOutput.Text)
                .FileName = Path.GetFileName(txtOutput.Text)
            Else
                .FileName = ""
            End If

            'show save file dialog
            If .ShowDialog = DialogResult.OK Then
                txtOutput.Text = .FileName
            End If
        End With

    End Sub

    Private Sub picSource_MouseDown(sender As Object, e As MouseEventArgs) Handles picSource.MouseDown
        ' The matching text box gets focus first, so it is the active control when the popup menu
        ' opens.
        txtSource.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picOutput_MouseDown(sender As Object, e As MouseEventArgs) Handles picOutput.MouseDown
        txtOutput.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub linkDownload_LinkClicked(sender As Object, e As EventArgs) Handles linkDownload.LinkClicked
        Process.Start("https://github.com/tesseract-ocr/langdata")
    End Sub

    Private Sub KryptonLinkLabel1_LinkClicked(sender As Object, e As EventArgs) Handles KryptonLinkLabel1.LinkClicked
        Process.Start("https://github.com/tesseract-ocr")
    End Sub

    Private Sub chkEnableVariable_CheckedChanged(sender As Object, e As EventArgs) Handles chkEnableVariable.CheckedChanged
        ' The variable controls are usable only while the option is checked; the file option below
        ' works the same way.
        navVariable.Enabled = chkEnableVariable.Checked
    End Sub

    Private Sub chkEnableFile_CheckedChanged(sender As Object, e As EventArgs) Handles chkEnableFile.CheckedChanged
        navFile.Enabled = chkEnableFile.Checked
    End Sub

    Private Sub cmdReloadVariables_Click(sender As Object, e As EventArgs) Handles cmdReloadVariables.Click
        RefreshVariables()
    End Sub
End Class
