' Edits the four-slot shared array gData for a print-file command: source file, printer name,
' timeout and a raw flag. Load fills the printer list from the installed printers and shows the
' stored values. OK validates the three text fields, rebuilds gData and closes the dialog with OK,
' while Cancel leaves gData untouched. Checking Raw disables the timeout controls.
Imports System.Drawing.Printing
Imports System.IO
Imports ComponentFactory.Krypton.Toolkit

Friend Class frmCommandPrintFile
    Inherits System.Windows.Forms.Form

    Private Sub frmCommandPrintFile_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Add Printer to Combobox
        For Each strPrinter As String In PrinterSettings.InstalledPrinters
            cmbPrinter.Items.Add(strPrinter)
        Next

        ' Show parameters
        txtSourcefile.Text = gData(0)
        ' Empty slots keep the designer defaults. gData(3) must be text that CBool accepts, such
        ' as the "1" or "0" that cmdOk writes.
        If Not gData(1) = "" Then cmbPrinter.Text = gData(1)
        If Not gData(2) = "" Then txtTimeout.Text = gData(2)
        If Not gData(3) = "" Then chkRaw.Checked = CBool(gData(3))
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' The checks run in order and stop at the first empty field, so only that field shows an
        ' error.
        If txtSourcefile.Text = "" Then
            ErrorProvider1.SetError(txtSourcefile, "Sourcefile not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtSourcefile, "")
        End If

        If cmbPrinter.Text = "" Then
            ErrorProvider1.SetError(cmbPrinter, "Printer not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(cmbPrinter, "")
        End If

        If txtTimeout.Text = "" Then
            ErrorProvider1.SetError(txtTimeout, "Timeout not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtTimeout, "")
        End If
        ' ReDim without Preserve replaces gData with a new array indexed 0 to 3 before it is
        ' refilled.
        ReDim gData(3)
        gData(0) = txtSourcefile.Text
        gData(1) = cmbPrinter.Text
        gData(2) = txtTimeout.Text
        If chkRaw.Checked Then
            gData(3) = "1"
        Else
            gData(3) = "0"
        End If

        ' Setting DialogResult closes a modally shown form, and the caller then reads gData.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdBrowseSource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseSource.Click
        With OpenFileDialog1
            ' The dialog is seeded only when the path has no invalid characters, because
            ' Path.GetDirectoryName would throw on them.
            If Not txtSourcefile.Text = "" And txtSourcefile.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = Path.GetDirectoryName(txtSourcefile.Text)
                .FileName = Path.GetFileName(txtSourcefile.Text)
            Else
                .FileName = ""
            End If

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtSourcefile.Text = .FileName
            End If
        End With
    End Sub

    Private Sub picSource_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picSource.MouseDown
        ' Focusing the textbox first makes it the form's active control when the popup menu built
        ' for this form is shown.
        txtSourcefile.Focus()
        Call modPopupMenus.ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

    Private Sub picTimeout_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picTimeout.MouseDown
        txtTimeout.Focus()
        Call modPopupMenus.ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

    Private Sub picPrinter_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picPrinter.MouseDown
        With cmbPrinter
            ' The selection is saved and restored around Focus, so the popup menu acts on the
            ' user's current selection.
            Dim nSelectionStart As Integer = .SelectionStart
            Dim nSelectionLength As Integer = .SelectionLength
            .Focus()
            .SelectionStart = nSelectionStart
            .SelectionLength = nSelectionLength
        End With

        Call modPopupMenus.ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

    Private Sub chkRaw_CheckedChanged(sender As Object, e As EventArgs) Handles chkRaw.CheckedChanged
        ' The timeout value is still saved when Raw is checked, but its controls are disabled.
        lblTimeout.Enabled = Not (chkRaw.Checked)
        lblSec.Enabled = Not (chkRaw.Checked)
        picTimeout.Enabled = Not (chkRaw.Checked)
        txtTimeout.Enabled = Not (chkRaw.Checked)
    End Sub
End Class
