' Edits the ten-slot string array gData for a PDF text-extraction command. Load copies the slots
' into the controls, and OK validates the fields and writes them back before closing with
' DialogResult.OK. Cancel leaves gData untouched. The caller must fill gData, at least ten slots,
' before the form loads, and must read it back only after an OK result.
Imports System.IO
Imports System.IO.Path
Imports System.Text.RegularExpressions
Friend Class frmCommandPDFExtractText

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Rebuilds the variable list from the local collection first, then the shared one. Each name
    ''' is wrapped in angle brackets, so a name present in both collections appears twice. A
    ''' collection that is Nothing is skipped.
    ''' </summary>
    Private Sub LoadVariables()
        Try
            cmbVarName.Items.Clear()
            If (gVariables IsNot Nothing) Then
                For Each iVariable As clsVariable In gVariables
                    cmbVarName.Items.Add("<" & iVariable.varName & ">")
                Next
            End If
            If (gVariablesShared IsNot Nothing) Then
                For Each iVariable As clsVariable In gVariablesShared
                    cmbVarName.Items.Add("<" & iVariable.varName & ">")
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Saves the current combo text before reloading. It is put back only when it is non-empty and
    ''' still matches a reloaded entry.
    ''' </summary>
    Private Sub RefreshVariables()
        Try
            Dim tmpStr As String
            tmpStr = cmbVarName.Text
            LoadVariables()
            If (tmpStr <> "" And cmbVarName.Items.Contains(tmpStr) = True) Then
                cmbVarName.Text = tmpStr
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmCommandPDFExtractText_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The variable list must be filled before slot 4 is checked further down, because that
        ' saved name is applied only if the list contains it.
        LoadVariables()
        cmbLanguage.Items.Clear()
        If DirectoryExists(Application.StartupPath & "\Tools\TessData") Then
            ' Each language name is the file name up to its first dot, so "eng.traineddata"
            ' becomes "eng".
            Dim lstFiles As String() = Directory.GetFiles(Application.StartupPath & "\Tools\TessData", "*.traineddata")
            For Each lngFile As String In lstFiles
                cmbLanguage.Items.Add(Regex.Replace(GetFileName(lngFile), "^([^\.]+).+", "$1"))
            Next
        End If

        ' Slot layout is 0 source, 1 from page, 2 to page, 3 variable flag, 4 variable name, 5
        ' file flag, 6 output path, 7 OCR flag, 8 language and 9 password.
        txtSourcefile1.Text = gData(0)
        If gData(1) <> "" Then txtFromPage.Text = gData(1)
        If gData(2) <> "" Then txtToPage.Text = gData(2)

        ' CBool turns the saved "1" or "0" into True or False. An empty slot leaves the checkbox
        ' at its designer default.
        If gData(3) <> "" Then chkEnableVariable.Checked = CBool(gData(3))
        If gData(4) <> "" Then
            If cmbVarName.Items.Contains(gData(4)) = True Then
                cmbVarName.Text = gData(4)
            End If
        End If
        If gData(5) <> "" Then chkEnableFile.Checked = CBool(gData(5))
        txtOutput.Text = gData(6)
        ' Only the exact string "1" turns OCR on. Any other value, including empty, turns it off.
        If gData(7) = "1" Then chkOCR.Checked = True Else chkOCR.Checked = False
        If gData(8) <> "" Then
            ' A saved language is applied only if a matching data file was found above. Otherwise
            ' the combo stays blank.
            If cmbLanguage.Items.Contains(gData(8)) = True Then
                cmbLanguage.Text = gData(8)
            End If
        End If
        txtPassword.Text = gData(9)

    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        ' Checks run in a fixed order and stop at the first failure, so only one field is flagged
        ' per click. The output path is required only when file output is enabled.
        If (txtSourcefile1.Text = "") Then
            ErrorProvider1.SetError(txtSourcefile1, "Source file not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtSourcefile1, "")
        End If
        If (chkEnableFile.Checked = True) Then
            If (txtOutput.Text = "") Then
                ErrorProvider1.SetError(txtOutput, "Output file not configured!")
                Exit Sub
            Else
                ErrorProvider1.SetError(txtOutput, "")
            End If
        End If

        If (txtFromPage.Text = "") Then
            ErrorProvider1.SetError(txtFromPage, "From page not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtFromPage, "")
        End If
        If (txtToPage.Text = "") Then
            ErrorProvider1.SetError(txtToPage, "To page not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtToPage, "")
        End If

        ' ReDim without Preserve discards the old contents and creates exactly ten slots, indexes
        ' 0 to 9.
        ReDim gData(9)
        gData(0) = txtSourcefile1.Text
        gData(1) = txtFromPage.Text
        gData(2) = txtToPage.Text
        If (chkEnableVariable.Checked = True) Then
            gData(3) = "1"
        Else
            gData(3) = "0"
        End If
        ' The variable name and output path are saved even when their checkboxes are off, so they
        ' come back if the option is re-enabled.
        gData(4) = cmbVarName.Text
        If (chkEnableFile.Checked = True) Then
            gData(5) = "1"
        Else
            gData(5) = "0"
        End If
        gData(6) = txtOutput.Text
        If (chkOCR.Checked = True) Then
            gData(7) = "1"
        Else
            gData(7) = "0"
        End If
        gData(8) = cmbLanguage.Text
        ' A fixed marker is appended after the password text, so slot 9 is never empty after a
        ' save, even with a blank password.
        gData(9) = txtPassword.Text & "_$PW$_"

        Me.DialogResult = DialogResult.OK

    End Sub

    Private Sub chkEnableVariable_CheckedChanged(sender As Object, e As EventArgs) Handles chkEnableVariable.CheckedChanged
        ' Each checkbox enables or disables its panel, so those fields can be edited only while
        ' the option is on.
        navVariable.Enabled = chkEnableVariable.Checked
    End Sub
    Private Sub chkEnableFile_CheckedChanged(sender As Object, e As EventArgs) Handles chkEnableFile.CheckedChanged
        navFile.Enabled = chkEnableFile.Checked
    End Sub

    Private Sub cmdBrowseSource1_Click(sender As Object, e As EventArgs) Handles cmdBrowseSource1.Click
        With OpenFileDialog1
            .Filter = "PDF files|*.pdf|All files|*.*"
            ' GetDirectoryName and GetFileName can throw on invalid path characters, so the dialog
            ' is pre-filled only when the text has none.
            If (txtSourcefile1.Text <> "" And txtSourcefile1.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0) Then
                .InitialDirectory = GetDirectoryName(txtSourcefile1.Text)
                .FileName = GetFileName(txtSourcefile1.Text)
            Else
                .FileName = ""
            End If
            If .ShowDialog = DialogResult.OK Then
                txtSourcefile1.Text = .FileName
            End If
        End With
    End Sub
    Private Sub cmdBrowseOutput_Click(sender As Object, e As EventArgs) Handles cmdBrowseOutput.Click
        With SaveFileDialog1
            .Filter = "Text files|*.txt|All files|*.*"
            If (txtOutput.Text <> "" And txtOutput.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0) Then
                .InitialDirectory = GetDirectoryName(txtOutput.Text)
                .FileName = GetFileName(txtOutput.Text)
            Else
                .FileName = ""
            End If
            If .ShowDialog = DialogResult.OK Then
                txtOutput.Text = .FileName
            End If
        End With
    End Sub
    ''' <summary>
    ''' Each picture icon focuses its paired text box, then shows the shared context menu at the
    ''' click point.
    ''' </summary>
    Private Sub picFromPage_MouseDown(sender As Object, e As MouseEventArgs) Handles picFromPage.MouseDown
        Me.txtFromPage.Focus()
        Call ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub
    Private Sub picOutput_MouseDown(sender As Object, e As MouseEventArgs) Handles picOutput.MouseDown
        Me.txtOutput.Focus()
        Call ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub
    Private Sub picSource1_MouseDown(sender As Object, e As MouseEventArgs) Handles picSource1.MouseDown
        Me.txtSourcefile1.Focus()
        Call ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub
    Private Sub picToPage_MouseDown(sender As Object, e As MouseEventArgs) Handles picToPage.MouseDown
        Me.txtToPage.Focus()
        Call ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub
    Private Sub cmdReloadVariables_Click(sender As Object, e As EventArgs) Handles cmdReloadVariables.Click
        Call RefreshVariables()
    End Sub

    Private Sub linkDownload_LinkClicked(sender As Object, e As EventArgs) Handles linkDownload.LinkClicked
        ' Opens the page in the default browser through the shell.
        System.Diagnostics.Process.Start("https://github.com/tesseract-ocr/langdata")
    End Sub

    Private Sub chkOCR_CheckedChanged(sender As Object, e As EventArgs) Handles chkOCR.CheckedChanged
        ' The language selection can be changed only while OCR is checked.
        panelLanguage.Enabled = chkOCR.Checked
    End Sub

    Private Sub picPassword_MouseDown(sender As Object, e As MouseEventArgs) Handles picPassword.MouseDown
        Me.txtPassword.Focus()
        Call ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub KryptonLinkLabel1_LinkClicked(sender As Object, e As EventArgs) Handles KryptonLinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("https://github.com/tesseract-ocr")
    End Sub
End Class
