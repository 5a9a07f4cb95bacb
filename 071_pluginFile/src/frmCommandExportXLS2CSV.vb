' Edits the fourteen settings of an Excel-to-CSV export command, which travel in the shared array
' gData. Load copies gData into the controls, so gData must already hold at least indices 0 to 13
' before the form opens. OK checks the two file paths, rebuilds gData from the controls and sets
' DialogResult OK. Cancel leaves gData as it was. Flags are written as "1" or "0" and read back
' with CBool.
Imports ComponentFactory.Krypton.Toolkit


Friend Class frmCommandExportXLS2CSV
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

    End Sub

    Private Sub frmCommandExportXLS2CSV_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'cargar parámetros
        txtExcelfile.Text = gData(0)
        txtCSVoutput.Text = gData(1)
        If gData(2) <> "" Then chkAlwaysOverwrite.Checked = CBool(gData(2))
        If gData(3) <> "" Then chkAutoCreate.Checked = CBool(gData(3))
        txtSheetName.Text = gData(4)

        ' Any value other than "CUSTOM", including an empty one, selects the system separator.
        Select Case gData(5)
            Case "CUSTOM"
                optUseCustom.Checked = True
            Case Else
                optUseSystem.Checked = True
        End Select

        ' An empty stored separator keeps whatever text the designer gave the box.
        If gData(6) <> "" Then txtCustomSeparator.Text = gData(6)
        If gData(7) <> "" Then chkSkipFirst.Checked = CBool(gData(7))
        If gData(8) <> "" Then chkAppend.Checked = CBool(gData(8))
        If gData(9) <> "" Then chkAlwaysQuoteValues.Checked = CBool(gData(9))

        ' Setting Checked here also raises chkSkipRows_CheckedChanged when the value changes, so
        ' the skip-row inputs are enabled to match the loaded setting.
        If gData(10) <> "" Then chkSkipRows.Checked = CBool(gData(10))
        txtSkipRows.Text = gData(11)

        If gData(12) <> "" Then chkSkipColumns.Checked = CBool(gData(12))
        txtSkipColumns.Text = gData(13)
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        ' The Excel path is checked first and the handler exits on the first error, so a missing
        ' CSV path is only flagged once the Excel path is filled. Passing an empty message clears
        ' an earlier error icon.
        If txtExcelfile.Text = "" Then
            ErrorProvider1.SetError(txtExcelfile, "Excel file not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtExcelfile, "")
        End If

        If txtCSVoutput.Text = "" Then
            ErrorProvider1.SetError(txtCSVoutput, "CSV output file not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtCSVoutput, "")
        End If

        ' ReDim without Preserve throws away the old contents. The array gets indices 0 to 14, and
        ' index 14 is not filled below.
        ReDim gData(14)

        gData(0) = txtExcelfile.Text
        gData(1) = txtCSVoutput.Text

        If chkAlwaysOverwrite.Checked Then
            gData(2) = "1"
        Else
            gData(2) = "0"
        End If

        If chkAutoCreate.Checked Then
            gData(3) = "1"
        Else
            gData(3) = "0"
        End If

        gData(4) = txtSheetName.Text

        ' These strings must match the Case test in the Load handler, or a reload would fall back
        ' to the system option.
        If optUseSystem.Checked Then
            gData(5) = "SYSTEM"
        Else
            gData(5) = "CUSTOM"
        End If

        ' The custom separator is saved even when the system option is selected, so it survives a
        ' later switch back to custom.
        gData(6) = txtCustomSeparator.Text

        If chkSkipFirst.Checked Then
            gData(7) = "1"
        Else
            gData(7) = "0"
        End If

        If chkAppend.Checked Then
            gData(8) = "1"
        Else
            gData(8) = "0"
        End If

        If chkAlwaysQuoteValues.Checked Then
            gData(9) = "1"
        Else
            gData(9) = "0"
        End If

        If chkSkipRows.Checked Then
            gData(10) = "1"
        Else
            gData(10) = "0"
        End If
        gData(11) = txtSkipRows.Text

        If chkSkipColumns.Checked Then
            gData(12) = "1"
        Else
            gData(12) = "0"
        End If
        gData(13) = txtSkipColumns.Text

        ' Setting DialogResult on a form shown with ShowDialog closes it and returns OK to the
        ' caller. Because of the early exits, a failed check keeps the dialog open.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub cmdBrowseExcel_Click(sender As Object, e As EventArgs) Handles cmdBrowseExcel.Click
        With OpenFileDialog1
            .Filter = "Excel workbook|*.xlsx;*.xlsm;*.xls|All files|*.*"
            ' The current path is used to seed the dialog only if it has no invalid path
            ' characters, since GetDirectoryName and GetFileName can throw on such text.
            If txtExcelfile.Text <> "" And txtExcelfile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtExcelfile.Text)
                .FileName = IO.Path.GetFileName(txtExcelfile.Text)
            Else
                .FileName = ""
            End If
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtExcelfile.Text = .FileName
            End If
        End With
    End Sub
    
    Private Sub cmdBrowseCSV_Click(sender As Object, e As EventArgs) Handles cmdBrowseCSV.Click
        With SaveFileDialog1
            .Filter = "CSV files|*.csv|All files|*.*"
            ' Same seeding rule as the Excel browse. The save dialog only returns a path here and
            ' does not create the file.
            If txtCSVoutput.Text <> "" And txtCSVoutput.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtCSVoutput.Text)
                .FileName = IO.Path.GetFileName(txtCSVoutput.Text)
            Else
                .FileName = ""
            End If
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtCSVoutput.Text = .FileName
            End If
        End With
    End Sub

    ''' <summary>
    ''' The custom separator inputs are enabled here and disabled by the system option's handler.
    ''' </summary>
    Private Sub optUseCustom_CheckedChanged(sender As Object, e As EventArgs) Handles optUseCustom.CheckedChanged
        picCustomSep.Enabled = True
        txtCustomSeparator.Enabled = True
    End Sub

    Private Sub optUseSystem_CheckedChanged(sender As Object, e As EventArgs) Handles optUseSystem.CheckedChanged
        picCustomSep.Enabled = False
        txtCustomSeparator.Enabled = False
    End Sub

    ''' <summary>
    ''' Each picture box moves focus to the text box next to it and then opens the shared popup menu
    ''' at the click point.
    ''' </summary>
    Private Sub picExcelFile_MouseDown(sender As Object, e As MouseEventArgs) Handles picExcelFile.MouseDown
        txtExcelfile.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picSheetName_MouseDown(sender As Object, e As MouseEventArgs) Handles picSheetName.MouseDown
        txtSheetName.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picCSVoutput_MouseDown(sender As Object, e As MouseEventArgs) Handles picCSVoutput.MouseDown
        txtCSVoutput.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picCustomSep_MouseDown(sender As Object, e As MouseEventArgs) Handles picCustomSep.MouseDown
        txtCustomSeparator.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    ''' <summary>
    ''' The enabled state follows the checkbox, whether it is changed by the user or by Load.
    ''' </summary>
    Private Sub chkSkipRows_CheckedChanged(sender As Object, e As EventArgs) Handles chkSkipRows.CheckedChanged
        picSkipRows.Enabled = chkSkipRows.Checked
        txtSkipRows.Enabled = chkSkipRows.Checked
    End Sub

    Private Sub chkSkipColumns_CheckedChanged(sender As Object, e As EventArgs) Handles chkSkipColumns.CheckedChanged
        picSkipColumns.Enabled = chkSkipColumns.Checked
        txtSkipColumns.Enabled = chkSkipColumns.Checked
    End Sub

    Private Sub picSkipColumns_MouseDown(sender As Object, e As MouseEventArgs) Handles picSkipColumns.MouseDown
        txtSkipColumns.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picSkipRows_MouseDown(sender As Object, e As MouseEventArgs) Handles picSkipRows.MouseDown
        txtSkipRows.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub
End Class
