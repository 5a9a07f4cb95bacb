' Dialog form that returns OK or Cancel through its two buttons and keeps a changelog grid of
' date, text and attachment path. Entering an empty first cell stamps the current time,
' double-clicking the third column picks a file, and clicking the fourth column opens the stored
' file. Column 2 holds the path shared by the picker and the opener.
Imports System.IO

Public Class frmWorkflowDescription

    Private Sub frmWorkflowDescription_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub gridChangelog_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles gridChangelog.CellEnter
        ' Only a blank date cell is stamped, so rows that already have a date keep it. The other
        ' two cells are reset to empty strings.
        If e.ColumnIndex = 0 AndAlso gridChangelog.Rows(e.RowIndex).Cells(0).Value = "" Then
            gridChangelog.Rows(e.RowIndex).Cells(0).Value = DateTime.Now.ToString("dd-MM-yyyy HH:mm")
            gridChangelog.Rows(e.RowIndex).Cells(1).Value = ""
            gridChangelog.Rows(e.RowIndex).Cells(2).Value = ""
        End If
    End Sub

    Private Sub gridChangelog_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridChangelog.CellClick
        If e.ColumnIndex = 3 AndAlso e.RowIndex >= 0 AndAlso gridChangelog.Rows(e.RowIndex).Cells(2).Value IsNot Nothing AndAlso gridChangelog.Rows(e.RowIndex).Cells(2).Value.ToString <> "" Then
            ' The path in column 2 becomes the process file name. The Using block disposes only
            ' the Process object, not the program it starts.
            Using prc As New Process

                prc.StartInfo.FileName = gridChangelog.Rows(e.RowIndex).Cells(2).Value.ToString
                prc.StartInfo.WindowStyle = ProcessWindowStyle.Maximized
                prc.Start()

            End Using
        End If

    End Sub

    Private Sub gridChangelog_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridChangelog.CellDoubleClick

        ' This requires a date in column 0, so only rows already stamped by CellEnter can take an
        ' attachment. RowIndex >= 0 excludes the header row.
        If e.ColumnIndex = 2 AndAlso e.RowIndex >= 0 AndAlso gridChangelog.Rows(e.RowIndex).Cells(0).Value IsNot Nothing Then

            Using ofd As New OpenFileDialog
                ofd.Title = "Select attachment..."
                ofd.Filter = "All files (*.*)|*.*"
                ofd.Multiselect = False

                ' An existing path seeds the dialog's folder and file name.
                If gridChangelog.Rows(e.RowIndex).Cells(2).Value IsNot Nothing AndAlso gridChangelog.Rows(e.RowIndex).Cells(2).Value.ToString <> "" Then
                    ofd.InitialDirectory = Path.GetDirectoryName(gridChangelog.Rows(e.RowIndex).Cells(2).Value.ToString)
                    ofd.FileName = Path.GetFileName(gridChangelog.Rows(e.RowIndex).Cells(2).Value.ToString)
                End If

                ' Cancelling leaves the stored path unchanged.
                If ofd.ShowDialog = DialogResult.OK Then
                    gridChangelog.Rows(e.RowIndex).Cells(2).Value = ofd.FileName
                End If

            End Using

        End If

    End Sub

End Class
