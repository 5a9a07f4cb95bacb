Imports System.IO

''' <summary>
''' Writes the first table of localDataset to a text file: one line per row, the columns joined by
''' the delimiter, optionally with a header line of column names and a record number in front.
''' </summary>
Public Class frmQueryOutput2Text
    Inherits Form

    Friend localDataset As DataSet

    Friend WithEvents lblFile As New Label With {.Name = "lblFile", .Text = "Text file", .Location = New Point(12, 15), .AutoSize = True}
    Friend WithEvents txtTextFile As New TextBox With {.Name = "txtTextFile", .Location = New Point(100, 12), .Width = 240}
    Friend WithEvents cmdBrowseTextFile As New Button With {.Name = "cmdBrowseTextFile", .Text = "...", .Location = New Point(346, 11), .Width = 26}
    Friend WithEvents lblDelimiter As New Label With {.Name = "lblDelimiter", .Text = "Delimiter", .Location = New Point(12, 43), .AutoSize = True}
    Friend WithEvents txtDelimiter As New TextBox With {.Name = "txtDelimiter", .Location = New Point(100, 40), .Width = 60, .Text = ";"}
    Friend WithEvents chkAddColumnNames As New CheckBox With {.Name = "chkAddColumnNames", .Text = "Add column names", .Location = New Point(100, 68), .AutoSize = True, .Checked = True}
    Friend WithEvents chkAddRecordNumber As New CheckBox With {.Name = "chkAddRecordNumber", .Text = "Add record number", .Location = New Point(100, 92), .AutoSize = True}
    Friend WithEvents cmdOk As New Button With {.Name = "cmdOk", .Text = "OK", .Location = New Point(216, 124)}
    Friend WithEvents cmdCancel As New Button With {.Name = "cmdCancel", .Text = "Cancel", .Location = New Point(297, 124), .DialogResult = DialogResult.Cancel}
    Friend WithEvents SaveFileDialog1 As New SaveFileDialog

    Public Sub New()
        Controls.AddRange({lblFile, txtTextFile, cmdBrowseTextFile, lblDelimiter, txtDelimiter, chkAddColumnNames, chkAddRecordNumber, cmdOk, cmdCancel})
        CancelButton = cmdCancel
        ClientSize = New Size(384, 160)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
        Text = "Export to Text File"
    End Sub

    Private Sub cmdBrowseTextFile_Click(sender As Object, e As EventArgs) Handles cmdBrowseTextFile.Click
        SaveFileDialog1.Filter = "Text files (*.txt;*.csv)|*.txt;*.csv|All files (*.*)|*.*"
        SaveFileDialog1.FileName = txtTextFile.Text
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then txtTextFile.Text = SaveFileDialog1.FileName
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        Try
            MainCursorBusy()
            Dim table As DataTable = localDataset.Tables(0)
            Using sw As New StreamWriter(txtTextFile.Text, False, System.Text.Encoding.Default)
                If chkAddColumnNames.Checked Then
                    Dim names = table.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName)
                    If chkAddRecordNumber.Checked Then names = {"0"}.Concat(names)
                    sw.WriteLine(String.Join(txtDelimiter.Text, names))
                End If
                Dim record As Integer = 1
                For Each row As DataRow In table.Rows
                    Dim values = row.ItemArray.Select(Function(v) If(IsDBNull(v), "", v.ToString.Trim))
                    If chkAddRecordNumber.Checked Then values = {record.ToString}.Concat(values)
                    sw.WriteLine(String.Join(txtDelimiter.Text, values))
                    record += 1
                Next
            End Using
            MessageBox.Show(table.Rows.Count.ToString & " records exported to " & txtTextFile.Text, "Export to Text", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.DialogResult = DialogResult.OK
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error in Output2Text", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            MainCursorDefault()
        End Try
    End Sub

End Class
