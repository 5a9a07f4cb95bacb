Imports System.IO
Imports OfficeOpenXml

''' <summary>
''' Writes the first table of localDataset to a worksheet of an Excel (.xlsx) file, new or
''' existing, optionally with a header row of column names and a record number column.
''' </summary>
Public Class frmQueryOutput2Excel
    Inherits Form

    Friend localDataset As DataSet

    Friend WithEvents lblFile As New Label With {.Name = "lblFile", .Text = "Excel file", .Location = New Point(12, 15), .AutoSize = True}
    Friend WithEvents txtExcelFile As New TextBox With {.Name = "txtExcelFile", .Location = New Point(100, 12), .Width = 240}
    Friend WithEvents cmdBrowseExcelFile As New Button With {.Name = "cmdBrowseExcelFile", .Text = "...", .Location = New Point(346, 11), .Width = 26}
    Friend WithEvents lblSheet As New Label With {.Name = "lblSheet", .Text = "Worksheet", .Location = New Point(12, 43), .AutoSize = True}
    Friend WithEvents txtSheet As New TextBox With {.Name = "txtSheet", .Location = New Point(100, 40), .Width = 160, .Text = "Sheet1"}
    Friend WithEvents chkAddColumnNames As New CheckBox With {.Name = "chkAddColumnNames", .Text = "Add column names", .Location = New Point(100, 68), .AutoSize = True, .Checked = True}
    Friend WithEvents chkAddRecordNumber As New CheckBox With {.Name = "chkAddRecordNumber", .Text = "Add record number", .Location = New Point(100, 92), .AutoSize = True}
    Friend WithEvents cmdOk As New Button With {.Name = "cmdOk", .Text = "OK", .Location = New Point(216, 124)}
    Friend WithEvents cmdCancel As New Button With {.Name = "cmdCancel", .Text = "Cancel", .Location = New Point(297, 124), .DialogResult = DialogResult.Cancel}
    Friend WithEvents SaveFileDialog1 As New SaveFileDialog

    Public Sub New()
        Controls.AddRange({lblFile, txtExcelFile, cmdBrowseExcelFile, lblSheet, txtSheet, chkAddColumnNames, chkAddRecordNumber, cmdOk, cmdCancel})
        CancelButton = cmdCancel
        ClientSize = New Size(384, 160)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
        Text = "Export to Microsoft Excel"
    End Sub

    Private Sub cmdBrowseExcelFile_Click(sender As Object, e As EventArgs) Handles cmdBrowseExcelFile.Click
        SaveFileDialog1.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
        SaveFileDialog1.FileName = txtExcelFile.Text
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then txtExcelFile.Text = SaveFileDialog1.FileName
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        Try
            MainCursorBusy()
            Dim table As DataTable = localDataset.Tables(0)
            Using package As New ExcelPackage(New FileInfo(txtExcelFile.Text))
                Dim sheet As ExcelWorksheet = package.Workbook.Worksheets(txtSheet.Text)
                If sheet IsNot Nothing Then package.Workbook.Worksheets.Delete(sheet)
                sheet = package.Workbook.Worksheets.Add(txtSheet.Text)
                Dim col As Integer = If(chkAddRecordNumber.Checked, 2, 1)
                Dim row As Integer = 1
                If chkAddColumnNames.Checked Then
                    For c As Integer = 0 To table.Columns.Count - 1
                        sheet.Cells(row, col + c).Value = table.Columns(c).ColumnName
                    Next
                    row += 1
                End If
                For r As Integer = 0 To table.Rows.Count - 1
                    If chkAddRecordNumber.Checked Then sheet.Cells(row, 1).Value = r + 1
                    For c As Integer = 0 To table.Columns.Count - 1
                        If Not IsDBNull(table.Rows(r)(c)) Then sheet.Cells(row, col + c).Value = table.Rows(r)(c)
                    Next
                    row += 1
                Next
                package.Save()
            End Using
            MessageBox.Show(table.Rows.Count.ToString & " records exported to " & txtExcelFile.Text, "Export to Microsoft Excel", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.DialogResult = DialogResult.OK
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error in Output2Excel", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            MainCursorDefault()
        End Try
    End Sub

End Class
