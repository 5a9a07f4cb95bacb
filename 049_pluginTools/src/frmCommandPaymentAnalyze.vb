''' <summary>
''' Dialog that collects settings for a payment-analysis command and passes them through the shared
''' string array modCommon.gData, which it both reads on load and rewrites on OK. On load it checks
''' the license, then fills each control from its fixed slot in the array. OK validates the input
''' file, rebuilds the array in the same slot order and closes with DialogResult.OK. The browse
''' buttons, picture-box menus and file-type combo only adjust the controls in between.
''' </summary>
Public Class frmCommandPaymentAnalyze

    Private Sub frmCommandPaymentAnalyze_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        If Not modPaymentAnalyze.CheckPaymentAnalyzeLicense() Then
            MessageBox.Show("No valid license found!", "Invalid License", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
        End If

        ' If we have certain values, then use them 
        If modCommon.gData(0) <> "" Then navMain.SelectedIndex = Int32.Parse(modCommon.gData(0))
        txtInputFile.Text = modCommon.gData(1)
        cmbFiletype.Text = modCommon.gData(2)
        txtCompany.Text = modCommon.gData(3)
        txtRecordSet.Text = modCommon.gData(4)
        txtSpreadsheetReport.Text = modCommon.gData(5)
        ' CBool turns the "1"/"0" written by cmdOk_Click into True/False.
        If modCommon.gData(6) <> "" Then chkIncludeRemittId.Checked = CBool(modCommon.gData(6))
        If modCommon.gData(7) <> "" Then chkDebug.Checked = CBool(modCommon.gData(7))
        If modCommon.gData(8) <> "" Then chkAutoCreate.Checked = CBool(modCommon.gData(8))
        If modCommon.gData(9) <> "" Then navMain.SelectedIndex = Int32.Parse(modCommon.gData(9))
    End Sub

    ''' <summary>
    ''' Setting DialogResult closes the modal dialog and leaves gData as it was.
    ''' </summary>
    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        ' Set errorproviders
        If txtInputFile.Text = "" Then
            ErrorProvider1.SetError(txtInputFile, "Inputfile not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtInputFile, "")
        End If

        ' Arguments
        ReDim modCommon.gData(9)
        modCommon.gData(0) = navMain.SelectedIndex.ToString
        modCommon.gData(1) = txtInputFile.Text
        modCommon.gData(2) = cmbFiletype.Text
        modCommon.gData(3) = txtCompany.Text
        modCommon.gData(4) = txtRecordSet.Text
        modCommon.gData(5) = txtSpreadsheetReport.Text
        ' Check boxes are stored as "1" or "0" so the Load handler can turn them back into
        ' booleans with CBool.
        If chkIncludeRemittId.Checked = True Then
            modCommon.gData(6) = "1"
        Else
            modCommon.gData(6) = "0"
        End If
        If chkDebug.Checked = True Then
            modCommon.gData(7) = "1"
        Else
            modCommon.gData(7) = "0"
        End If
        If chkAutoCreate.Checked = True Then
            modCommon.gData(8) = "1"
        Else
            modCommon.gData(8) = "0"
        End If
        modCommon.gData(9) = navMain.SelectedIndex.ToString

        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub cmdReadBrowseInputfile_Click(sender As Object, e As EventArgs) Handles cmdReadBrowseInputFile.Click
        With OpenFileDialog1
            .Filter = "All files (*.*)|*.*"
            ' Text containing "<" is not treated as a path, because GetDirectoryName would throw
            ' on that character. For example, "C:\in\pay.txt" opens in "C:\in" with the name
            ' "pay.txt".
            If txtInputfile.Text <> "" And txtInputfile.Text.IndexOfAny(System.IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = System.IO.Path.GetDirectoryName(txtInputfile.Text)
                .FileName = System.IO.Path.GetFileName(txtInputfile.Text)
            End If
            ' On cancel the text box keeps its previous path.
            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                txtInputfile.Text = .FileName
            End If
        End With
    End Sub

    Private Sub picCompany_MouseDown(sender As Object, e As MouseEventArgs) Handles picCompany.MouseDown
        txtCompany.Focus()
        ' The text box next to the picture gets focus before the shared popup menu from
        ' modPopupMenus opens at the click point.
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picInputfile_MouseDown(sender As Object, e As MouseEventArgs) Handles picInputfile.MouseDown
        txtInputfile.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picRecordSet_MouseDown(sender As Object, e As MouseEventArgs) Handles picRecordSet.MouseDown
        txtRecordSet.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub cmdBrowseSpreadsheetReport_Click(sender As Object, e As EventArgs) Handles cmdBrowseSpreadsheetReport.Click
        With SaveFileDialog1
            .Filter = "Spreadsheet files (*.xlsx)|*.xlsx"
            If txtSpreadsheetReport.Text <> "" And txtSpreadsheetReport.Text.IndexOfAny(System.IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = System.IO.Path.GetDirectoryName(txtSpreadsheetReport.Text)
                .FileName = System.IO.Path.GetFileName(txtSpreadsheetReport.Text)
            Else
                ' Clearing FileName keeps a name from an earlier browse out of the dialog when the
                ' text box is empty or holds invalid path characters.
                .FileName = ""
            End If
            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                txtSpreadsheetReport.Text = .FileName
            End If
        End With
    End Sub

    Private Sub picSpreadsheetReport_MouseDown(sender As Object, e As MouseEventArgs) Handles picSpreadsheetReport.MouseDown
        txtSpreadsheetReport.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub cmbFiletype_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbFiletype.SelectedIndexChanged
        ' Only these seven exact combo texts show the Include-remittance-ID box; for example "To
        ' BGC Domestic Payments" shows it, while any other text hides and disables it. A hidden
        ' box keeps its checked state, which cmdOk_Click still saves to slot 6.
        Select Case cmbFiletype.Text
            Case "From BGC Payments", "From BGC Cancellations", "From BGC Reconciliation Report", "From BGC Returned Money Orders", "To BGC Domestic Payments", "To NORDEA PO3 (Domestic Payments)", "To NORDEA PO3 (Cross-Border Payments)"
                chkIncludeRemittId.Visible = True
                chkIncludeRemittId.Enabled = True
            Case Else
                chkIncludeRemittId.Visible = False
                chkIncludeRemittId.Enabled = False
        End Select

    End Sub

End Class
