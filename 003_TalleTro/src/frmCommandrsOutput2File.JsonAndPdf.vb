' Event handlers for the JSON and PDF output settings on this form. The two browse buttons share
' SaveFileDialog1: each one seeds the dialog from its own text box, sets its own filter, and
' writes the chosen path back. The check boxes enable or disable their navigator panels. Each
' picture-box MouseDown focuses the input next to it and then calls ContextPopupMenu(Me).Show at
' the click point.
Imports ComponentFactory.Krypton.Navigator
Imports ComponentFactory.Krypton.Toolkit


Partial Public Class frmCommandrsOutput2File
    Inherits System.Windows.Forms.Form

#Region "JSON"

    Private Sub cmdBrowseJSONoutput_Click(sender As Object, e As EventArgs) Handles cmdBrowseJSONoutput.Click
        With SaveFileDialog1
            'Set the initial directory
            If txtJSONoutput.Text <> "" And txtJSONoutput.Text.IndexOfAny(System.IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = System.IO.Path.GetDirectoryName(txtJSONoutput.Text)
                .FileName = System.IO.Path.GetFileName(txtJSONoutput.Text)
            Else
                ' Only FileName is cleared here, so InitialDirectory keeps whatever the previous
                ' browse through SaveFileDialog1 set.
                .FileName = ""
            End If
            ' The filter is reset on every click because the PDF browse handler uses the same
            ' dialog with a different filter.
            .Filter = "JSON files (*.json)|*.json|All files (*.*)|*.*"
            'Show the dialog
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                'Save the selected file path
                txtJSONoutput.Text = .FileName
            End If
        End With
    End Sub

    ''' <summary>
    ''' The combo box has no separate text box, so the combo itself takes focus before the popup
    ''' menu is shown.
    ''' </summary>
    Private Sub picEncodingJSON_MouseDown(sender As Object, e As MouseEventArgs) Handles picEncodingJSON.MouseDown
        Dim selectionstart As Integer
        Dim selectionlength As Integer
        With cmbEncodingJSON
            ' The selection is saved before Focus and restored afterwards, so the combo keeps the
            ' text range the user had selected rather than whatever focusing leaves.
            selectionstart = .SelectionStart
            selectionlength = .SelectionLength
            .Focus()
            .SelectionStart = selectionstart
            .SelectionLength = selectionlength
        End With
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picJSONoutput_MouseDown(sender As Object, e As MouseEventArgs) Handles picJSONoutput.MouseDown
        txtJSONoutput.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub chkEnableJSON_CheckedChanged(sender As Object, e As EventArgs) Handles chkEnableJSON.CheckedChanged
        ' Disabling the navigator disables every control inside it, so the JSON settings cannot be
        ' edited while the option is unchecked.
        navJSON.Enabled = chkEnableJSON.Checked
    End Sub

#End Region

#Region "PDF"

    Private Sub chkEnablePDF_CheckedChanged(sender As Object, e As EventArgs) Handles chkEnablePDF.CheckedChanged
        navPDF.Enabled = chkEnablePDF.Checked
    End Sub

    Private Sub cmdBrowsePDF_Click(sender As Object, e As EventArgs) Handles cmdBrowsePDF.Click
        With SaveFileDialog1
            'Set the initial directory
            If txtPDFfile.Text <> "" And txtPDFfile.Text.IndexOfAny(System.IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = System.IO.Path.GetDirectoryName(txtPDFfile.Text)
                .FileName = System.IO.Path.GetFileName(txtPDFfile.Text)
            Else
                .FileName = ""
            End If
            ' The filter is set again here for the same reason as in the JSON browse handler,
            ' since both share one dialog.
            .Filter = "PDF files|*.pdf|All files (*.*)|*.*"
            'Show the dialog
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                'Save the selected file path
                txtPDFfile.Text = .FileName
            End If
        End With
    End Sub

    Private Sub picPDFfile_MouseDown(sender As Object, e As MouseEventArgs) Handles picPDFfile.MouseDown
        txtPDFfile.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picFitWorksheetHeightToPages_MouseDown(sender As Object, e As MouseEventArgs) Handles picFitWorksheetHeightToPages.MouseDown
        txtFitWorksheetHeightToPages.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picFitWorksheetWidthToPages_MouseDown(sender As Object, e As MouseEventArgs) Handles picFitWorksheetWidthToPages.MouseDown
        txtFitWorksheetWidthToPages.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picPageSize_MouseDown(sender As Object, e As MouseEventArgs) Handles picPageSize.MouseDown
        Dim selectionstart As Integer
        Dim selectionlength As Integer
        ' This uses the same save-focus-restore sequence as the JSON encoding combo, so the user's
        ' text selection in the page-size combo is kept.
        With cmbPageSize
            selectionstart = .SelectionStart
            selectionlength = .SelectionLength
            .Focus()
            .SelectionStart = selectionstart
            .SelectionLength = selectionlength
        End With
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

#End Region

End Class
