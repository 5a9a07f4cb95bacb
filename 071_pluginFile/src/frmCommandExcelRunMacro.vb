' Edits the settings of an Excel macro step, exchanged with the caller through the shared gData
' array. Load copies gData(0) to gData(5) into the controls. OK validates the workbook and macro,
' then rebuilds gData and closes with DialogResult OK. The browse buttons fill the workbook and
' output paths from file dialogs. Each picture box moves focus to its text box and opens the popup
' menu.
Imports System.Runtime.InteropServices.ComTypes
Imports ComponentFactory.Krypton.Toolkit
Imports System.IO

Friend Class frmCommandExcelRunMacro
    Private Sub frmCommandRunExcelMacro_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Assumes gData already holds at least six elements in the order that cmdOk_Click writes
        ' them.
        txtExcelfile.Text = gData(0)
        txtOutputfile.Text = gData(1)
        ' The stored flags are "1" or "0", which VB converts to True or False. An empty entry is
        ' skipped because converting "" to Boolean would throw.
        If gData(2) <> "" Then chkAlwaysOverwrite.Checked = gData(2)
        If gData(3) <> "" Then chkAutoCreate.Checked = gData(3)
        txtSheetName.Text = gData(4)
        txtMacro.Text = gData(5)
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        ' Only the workbook and the macro are required; the output file and sheet name may stay
        ' empty.
        If txtExcelfile.Text = "" Then
            Me.ErrorProvider1.SetError(txtExcelfile, "Excel file not configured!")
            ' Leaving without setting DialogResult keeps the modal dialog open so the user can
            ' correct the field.
            Exit Sub
        Else
            Me.ErrorProvider1.SetError(txtExcelfile, "")
        End If

        If txtMacro.Text = "" Then
            Me.ErrorProvider1.SetError(txtMacro, "Macro not configured!")
            Exit Sub
        Else
            Me.ErrorProvider1.SetError(txtMacro, "")
        End If

        ' ReDim without Preserve discards the old contents and creates exactly six slots, indices
        ' 0 to 5.
        ReDim gData(5)
        gData(0) = txtExcelfile.Text
        gData(1) = txtOutputfile.Text
        If chkAlwaysOverwrite.Checked = True Then
            gData(2) = "1"
        Else
            gData(2) = "0"
        End If
        If chkAutoCreate.Checked = True Then
            gData(3) = "1"
        Else
            gData(3) = "0"
        End If
        gData(4) = txtSheetName.Text
        gData(5) = txtMacro.Text
        ' Setting DialogResult on a modal form closes it and returns OK to the caller.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdBrowseExcel_Click(sender As Object, e As EventArgs) Handles cmdBrowseExcel.Click
        With OpenFileDialog1
            .Filter = "Excel workbook|*.xls;*.xlsx;*.xlsm|All files|*.*"
            ' Paths containing invalid characters are not split, because Path.GetDirectoryName can
            ' reject them; the dialog then opens with an empty file name.
            If txtExcelfile.Text <> "" And txtExcelfile.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = Path.GetDirectoryName(txtExcelfile.Text)
                .FileName = Path.GetFileName(txtExcelfile.Text)
            Else
                .FileName = ""
            End If
            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                txtExcelfile.Text = .FileName
            End If
        End With
    End Sub

    Private Sub cmdBrowseCSV_Click(sender As Object, e As EventArgs) Handles cmdBrowseCSV.Click
        With SaveFileDialog1
            .Filter = "Default Excel Workbook|*.xlsx|Excel 97-2003 Workbook|*.xls|Excel Workbook With Macro's|*.xlsm|All files|*.*"
            If txtOutputfile.Text <> "" And txtOutputfile.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = Path.GetDirectoryName(txtOutputfile.Text)
                .FileName = Path.GetFileName(txtOutputfile.Text)
            Else
                .FileName = ""
            End If
            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                txtOutputfile.Text = .FileName
            End If
        End With
    End Sub

    Private Sub picExcelFile_MouseDown(sender As Object, e As MouseEventArgs) Handles picExcelFile.MouseDown
        ' Focus moves to the matching text box before the popup menu opens at the click position.
        txtExcelfile.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picSheetName_MouseDown(sender As Object, e As MouseEventArgs) Handles picSheetName.MouseDown
        txtSheetName.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picCSVoutput_MouseDown(sender As Object, e As MouseEventArgs) Handles picCSVoutput.MouseDown
        txtOutputfile.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picMacro_MouseDown(sender As Object, e As MouseEventArgs) Handles picMacro.MouseDown
        txtMacro.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub
End Class
