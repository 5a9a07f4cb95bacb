''' <summary>
''' Dialog for editing the settings of a Word-to-PDF export command, kept in the shared gData array
''' at indices 0 to 11. On load it fills the printer and page-size lists, then restores each control
''' from gData. OK checks that both file paths are filled in, rewrites gData from the controls and
''' closes with DialogResult.OK. Cancel closes without touching gData. Browse buttons pick the two
''' paths, and each picture box focuses its field before opening ContextPopupMenu.
''' </summary>
Friend Class frmCommandExportDOC2PDF

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub frmCommandExportDOC2CSV_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'PRINTER
        cmbPrinter.Items.Add("[Default]")
        ' "[Default]" goes in first so it sits ahead of every installed printer name and can stand
        ' for no specific printer.
        For Each sPrinter As String In Printing.PrinterSettings.InstalledPrinters
            cmbPrinter.Items.Add(sPrinter)
        Next
        cmbPrinter.Text = "[Default]"

        'PAGESIZE
        cmbPageSize.Items.Add("[Unchanged]")
        ' Paper sizes are the WdPaperSize enum names, minus any containing "Custom" or "User".
        ' "[Unchanged]" is the first entry.
        For Each VALUE As String In [Enum].GetNames(GetType(Microsoft.Office.Interop.Word.WdPaperSize))
            If Not VALUE.Contains("Custom") And Not VALUE.Contains("User") Then
                cmbPageSize.Items.Add(VALUE)
            End If
        Next
        cmbPageSize.Text = "[Unchanged]"

        'INIT
        txtWordfile.Text = gData(0)
        txtPDFoutput.Text = gData(1)

        ' An empty entry keeps the designer default. Otherwise the stored text is converted to
        ' Boolean, matching the 1/0 values that OK writes.
        If gData(2) <> "" Then chkAlwaysOverwrite.Checked = gData(2)
        If gData(3) <> "" Then chkAutoCreate.Checked = gData(3)
        If gData(4) <> "" Then chkIncludeDocProps.Checked = gData(4)
        ' Any value except "SCREEN", including an empty one, selects print quality.
        If gData(5) = "SCREEN" Then
            optQualityScreen.Checked = True
        Else
            optQualityPrint.Checked = True
        End If

        txtFromPage.Text = gData(6)
        txtToPage.Text = gData(7)

        ' Anything except the two keywords selects unchanged, including the "UNCHANGED" written by
        ' OK and an empty value.
        If gData(8) = "LANDSCAPE" Then
            optLandscape.Checked = True
        ElseIf gData(8) = "PORTRAIT" Then
            optPortrait.Checked = True
        Else
            optUnchanged.Checked = True
        End If

        If gData(9) <> "" Then
            ' The saved paper size is applied only if it is still in the list, so an unknown name
            ' leaves "[Unchanged]" selected. The printer below works the same way with
            ' "[Default]".
            If cmbPageSize.Items.Contains(gData(9)) Then
                cmbPageSize.Text = gData(9)
            End If
        End If
        If gData(10) <> "" Then chkCreateBookmarks.Checked = gData(10)
        If gData(11) <> "" Then
            If cmbPrinter.Items.Contains(gData(11)) Then
                cmbPrinter.Text = gData(11)
            End If
        End If
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click

        ' Setting DialogResult closes the modal dialog; gData keeps its previous contents.
        DialogResult = System.Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        'REQUIERD
        If txtWordfile.Text = "" Then
            ' Validation stops at the first empty required path and leaves the dialog open with an
            ' error icon. The Else branch clears an error left by an earlier attempt.
            ErrorProvider1.SetError(txtWordfile, "Word file not configured!")
            Return
        Else
            ErrorProvider1.SetError(txtWordfile, "")
        End If

        If txtPDFoutput.Text = "" Then
            ErrorProvider1.SetError(txtPDFoutput, "PDF output file not configured!")
            Return
        Else
            ErrorProvider1.SetError(txtPDFoutput, "")
        End If

        'SAVE
        ReDim gData(11)
        ' The ReDim above reallocates gData to exactly 12 slots and discards old values, so every
        ' index 0 to 11 is written below.
        gData(0) = txtWordfile.Text
        gData(1) = txtPDFoutput.Text

        ' Checkboxes are stored as 1 or 0, which Load turns back into Checked states.
        If chkAlwaysOverwrite.Checked = True Then
            gData(2) = 1
        Else
            gData(2) = 0
        End If

        If chkAutoCreate.Checked = True Then
            gData(3) = 1
        Else
            gData(3) = 0
        End If

        If chkIncludeDocProps.Checked = True Then
            gData(4) = 1
        Else
            gData(4) = 0
        End If

        If optQualityPrint.Checked = True Then
            gData(5) = "PRINT"
        Else
            gData(5) = "SCREEN"
        End If

        gData(6) = txtFromPage.Text
        gData(7) = txtToPage.Text

        ' If neither portrait nor unchanged is selected, landscape is stored.
        If optPortrait.Checked = True Then
            gData(8) = "PORTRAIT"
        ElseIf optUnchanged.Checked = True Then
            gData(8) = "UNCHANGED"
        Else
            gData(8) = "LANDSCAPE"
        End If

        ' The "[Unchanged]" and "[Default]" placeholders are saved as literal text, the same as
        ' real names.
        gData(9) = cmbPageSize.Text

        If chkCreateBookmarks.Checked = True Then
            gData(10) = 1
        Else
            gData(10) = 0
        End If

        gData(11) = cmbPrinter.Text

        DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

    Private Sub cmdBrowseWordfile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBrowseWordfile.Click

        With OpenFileDialog1
            .Filter = "Word files|*.doc;*.docx|All files|*.*"
            ' The dialog is preset only when the text has no invalid path characters, since
            ' GetDirectoryName rejects such paths. Otherwise the file name is cleared.
            If txtWordfile.Text <> "" And txtWordfile.Text.IndexOfAny(System.IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = System.IO.Path.GetDirectoryName(txtWordfile.Text)
                .FileName = System.IO.Path.GetFileName(txtWordfile.Text)
            Else
                .FileName = ""
            End If
            ' The text box changes only when the user confirms a file.
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                txtWordfile.Text = .FileName
            End If
        End With

    End Sub

    Private Sub cmdBrowsePDF_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBrowsePDF.Click

        With SaveFileDialog1
            .Filter = "PDF files|*.pdf|All files|*.*"
            ' The preset follows the same rule as the Word file browser, here for the output path.
            If txtPDFoutput.Text <> "" And txtPDFoutput.Text.IndexOfAny(System.IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = System.IO.Path.GetDirectoryName(txtPDFoutput.Text)
                .FileName = System.IO.Path.GetFileName(txtPDFoutput.Text)
            Else
                .FileName = ""
            End If
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                txtPDFoutput.Text = .FileName
            End If
        End With

    End Sub

    Private Sub picPrinter_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picPrinter.MouseDown

        With cmbPrinter
            ' The selection is saved and restored around Focus so moving focus does not change the
            ' part of the text the user had selected.
            Dim iSelectionStart As Integer = .SelectionStart
            Dim iSelectionLength As Integer = .SelectionLength
            .Focus()
            .SelectionStart = iSelectionStart
            .SelectionLength = iSelectionLength
        End With
        ' Focus moves to the combo box first so it is the active field when the menu opens at the
        ' click point on the picture box.
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picWordfile_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picWordfile.MouseDown

        ' The other picture-box handlers below follow the same pattern: focus the paired text box,
        ' then show the popup menu.
        txtWordfile.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picFromPage_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picFromPage.MouseDown

        txtFromPage.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picPDFoutput_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picPDFoutput.MouseDown

        txtPDFoutput.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picToPage_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picToPage.MouseDown

        txtToPage.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

End Class
