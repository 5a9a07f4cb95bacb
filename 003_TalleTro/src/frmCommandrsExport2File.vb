''' <summary>
''' Dialog that edits one export-to-file command, reading its settings from garrData when it loads
''' and, on OK, writing them back to gData as a single string joined by MASTER_SEP_5. Indices 0 to 3
''' of garrData hold the source handle, the format name, the output path and the auto-create flag,
''' and gData gets the same four values in that order, with the flag written as "1" or "0". The
''' format option buttons set the save-dialog filter and also rewrite the extension of the typed
''' path. The form only sets DialogResult, so the caller decides whether to use gData.
''' </summary>
Public Class frmCommandrsExport2File

    Private Sub frmCommandrsExport2File_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        Try
            'fill combobox with input handles
            Me.cmbInputHandle.Items.Clear()
            ' Each preset in gDatabasePresets adds its dbName as one item.
            For Each d In gDatabasePresets
                cmbInputHandle.Items.Add(d.dbName)
            Next

            ' Setting Text shows the stored handle without looking it up by index.
            If garrData(0) <> "" Then cmbInputHandle.Text = garrData(0)

            ' These names must match the strings written in cmdOk_Click. An empty or unknown name
            ' leaves every option as the designer set it. The option is set before the path box is
            ' filled, so the CheckedChanged handlers it triggers cannot alter the stored path
            ' assigned below.
            Select Case garrData(1)
                Case "CSV"
                    optCSV.Checked = True
                Case "PDF"
                    optPDF.Checked = True
                Case "HTML"
                    optHTML.Checked = True
                Case "XML"
                    optXML.Checked = True
                Case "Excel2003"
                    optExcel2003.Checked = True
                Case "Excel2007"
                    optExcel2007.Checked = True
                Case "Word2003"
                    optWord2003.Checked = True
                Case "Word2007"
                    optWord2007.Checked = True
            End Select
            txtOutputfile.Text = garrData(2)

            If garrData(3) <> "" Then
                ' The stored "1" or "0" is converted to Boolean implicitly. Any exception here or
                ' above, such as garrData holding fewer than four items, is caught and ignored, so
                ' the remaining controls keep their defaults.
                chkAutoCreate.Checked = garrData(3)
            End If

        Catch ex As System.Exception
        End Try

    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As System.EventArgs) Handles cmdCancel.Click
        'just close the form
        DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As System.EventArgs) Handles cmdOk.Click
        ' With no handle, DialogResult is never set, so the form stays open and the error icon
        ' marks the combobox.
        If cmbInputHandle.Text = "" Then
            ErrorProvider1.SetError(cmbInputHandle, "Source Handle not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(cmbInputHandle, "")
        End If

        ' Example: handle "Main", PDF, path "out\r.pdf" and auto-create checked give "Main",
        ' "PDF", "out\r.pdf" and "1" joined by three MASTER_SEP_5 separators. If no option is
        ' checked, the format field is left out and the path moves to second place.
        gData = cmbInputHandle.Text & MASTER_SEP_5

        If optCSV.Checked Then
            gData = gData & "CSV" & MASTER_SEP_5
        ElseIf optPDF.Checked Then
            gData = gData & "PDF" & MASTER_SEP_5
        ElseIf optHTML.Checked Then
            gData = gData & "HTML" & MASTER_SEP_5
        ElseIf optXML.Checked Then
            gData = gData & "XML" & MASTER_SEP_5
        ElseIf optExcel2003.Checked Then
            gData = gData & "Excel2003" & MASTER_SEP_5
        ElseIf optExcel2007.Checked Then
            gData = gData & "Excel2007" & MASTER_SEP_5
        ElseIf optWord2003.Checked Then
            gData = gData & "Word2003" & MASTER_SEP_5
        ElseIf optWord2007.Checked Then
            gData = gData & "Word2007" & MASTER_SEP_5
        End If

        gData = gData & txtOutputfile.Text & MASTER_SEP_5

        If chkAutoCreate.Checked Then
            gData = gData & "1"
        Else
            gData = gData & "0"
        End If

        'close OK
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdBrowseOutputfile_Click(sender As Object, e As System.EventArgs) Handles cmdBrowseOutputfile.Click
        With SaveFileDialog1
            ' A path with invalid characters is not split, so only the file name is cleared.
            If txtOutputfile.Text <> "" And txtOutputfile.Text.IndexOfAny(System.IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = System.IO.Path.GetDirectoryName(txtOutputfile.Text)
                .FileName = System.IO.Path.GetFileName(txtOutputfile.Text)
            Else
                .FileName = ""
            End If
            If optCSV.Checked Then
                .Filter = "CSV files (*.csv)|*.csv|All files (*.*)|*.*"
            ElseIf optPDF.Checked Then
                .Filter = "PDF files (*.pdf)|*.pdf|All files (*.*)|*.*"
            ElseIf optHTML.Checked Then
                .Filter = "HTML files (*.html)|*.html|All files (*.*)|*.*"
            ElseIf optXML.Checked Then
                .Filter = "XML files (*.xml)|*.xml|All files (*.*)|*.*"
            ElseIf optExcel2003.Checked Then
                .Filter = "Excel files (*.xls)|*.xls|All files (*.*)|*.*"
            ElseIf optExcel2007.Checked Then
                .Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
            ElseIf optWord2003.Checked Then
                .Filter = "Word files (*.doc)|*.doc|All files (*.*)|*.*"
            ElseIf optWord2007.Checked Then
                .Filter = "Word files (*.docx)|*.docx|All files (*.*)|*.*"
            End If
            ' On Cancel the typed path stays as it was.
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                txtOutputfile.Text = .FileName
            End If
        End With
    End Sub

    ''' <summary>
    ''' Focusing the combobox can reset its text selection, so start and length are saved first and
    ''' restored before the popup menu opens.
    ''' </summary>
    Private Sub picInputHandle_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picInputHandle.MouseDown
        'to save selection
        With cmbInputHandle
            Dim iSelectionStart As Integer = .SelectionStart
            Dim iSelectionLength As Integer = .SelectionLength

            .Focus()
            .SelectionStart = iSelectionStart
            .SelectionLength = iSelectionLength
        End With
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picOutputfile_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picOutputfile.MouseDown
        txtOutputfile.Focus()

        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' Group 1 greedily takes everything before the last dot that has no slash or backslash after
    ''' it. Example: "out\r.pdf" with "csv" becomes "out\r.csv". A path with no such extension, such
    ''' as "a.b\report", does not match and stays unchanged.
    ''' </summary>
    Private Sub CheckUpdateExtension(ByVal strExt As String)
        If Me.txtOutputfile.Text <> "" Then
            txtOutputfile.Text = System.Text.RegularExpressions.Regex.Replace(txtOutputfile.Text, "(.+)\.([^\\/]+)$", "$1." & strExt)
        End If
    End Sub

    ''' <summary>
    ''' CheckedChanged fires both for the option losing its check and for the one gaining it, and
    ''' the newly checked option sets the extension last.
    ''' </summary>
    Private Sub optCSV_CheckedChanged(sender As Object, e As EventArgs) Handles optCSV.CheckedChanged
        CheckUpdateExtension("csv")
    End Sub
    Private Sub optPDF_CheckedChanged(sender As Object, e As EventArgs) Handles optPDF.CheckedChanged
        CheckUpdateExtension("pdf")
    End Sub
    Private Sub optHTML_CheckedChanged(sender As Object, e As EventArgs) Handles optHTML.CheckedChanged
        CheckUpdateExtension("html")
    End Sub
    Private Sub optXML_CheckedChanged(sender As Object, e As EventArgs) Handles optXML.CheckedChanged
        CheckUpdateExtension("xml")
    End Sub

    Private Sub optExcel2003_CheckedChanged(sender As Object, e As EventArgs) Handles optExcel2003.CheckedChanged
        CheckUpdateExtension("xls")
    End Sub
    Private Sub optExcel2007_CheckedChanged(sender As Object, e As EventArgs) Handles optExcel2007.CheckedChanged
        CheckUpdateExtension("xlsx")
    End Sub
    Private Sub optWord2003_CheckedChanged(sender As Object, e As EventArgs) Handles optWord2003.CheckedChanged
        CheckUpdateExtension("doc")
    End Sub
    Private Sub optWord2007_CheckedChanged(sender As Object, e As EventArgs) Handles optWord2007.CheckedChanged
        CheckUpdateExtension("docx")
    End Sub

    ''' <summary>
    ''' Focus is set on Shown because the controls are visible by then.
    ''' </summary>
    Private Sub frmCommandrsExport2File_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        cmdCancel.Focus()
    End Sub

End Class
