Imports Novacode
Imports System.IO

Public Class frmQueryOutput2Word

    ''' <summary>
    ''' Must be set before OK. Only Tables(0) is exported.
    ''' </summary>
    Friend localDataset As System.Data.DataSet

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' Output2Wordfile reports its own errors, so the dialog closes with OK whether or not the
        ' export succeeded.
        Call Output2Wordfile()
        Me.DialogResult = DialogResult.OK
    End Sub
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub cmdBrowseExcelFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseExcelFile.Click

        With SaveFileDialog1
            If txtWordFile.Text <> "" Then
                .InitialDirectory = Path.GetDirectoryName(txtWordFile.Text)
                .FileName = Path.GetFileName(txtWordFile.Text)
            Else
                .FileName = ""
            End If
            .Filter = "Word files (*.docx)|*.docx|All files (*.*)|*.*"
            If .ShowDialog() = DialogResult.OK Then
                Me.txtWordFile.Text = .FileName
            End If
        End With

    End Sub

    Private Sub Output2Wordfile()

        Dim xWordFile As Novacode.DocX = Nothing

        Try
            MainCursorBusy()

            'handle the orientation
            Dim strWordOrientation As String = "portrait"
            If optLandscape.Checked Then strWordOrientation = "landscape"

            'create or load the Word file
            If chkCreateNewWord.Checked Then
                ' Deletes first so the new document never merges with an old file. A failed delete
                ' goes to the outer Catch.
                If FileExists(txtWordFile.Text) Then File.Delete(txtWordFile.Text)
                Try
                    xWordFile = DocX.Create(txtWordFile.Text, DocumentTypes.Document)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' Exit Sub still runs the Finally block, so the cursor is restored.
                    Exit Sub
                End Try
            Else
                Try
                    xWordFile = DocX.Load(txtWordFile.Text)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
            End If

            'set the paper oriantation 
            Select Case strWordOrientation
                Case "portrait"
                    xWordFile.PageLayout.Orientation = Novacode.Orientation.Portrait
                Case "landscape"
                    xWordFile.PageLayout.Orientation = Novacode.Orientation.Landscape
            End Select

            ' Starts at 1 because it is both the record number shown and the counter for the
            ' 1000-row blocks.
            Dim processCount As Integer = 1
            Dim strRowData As String = ""
            Dim strColumnValue As String

            'export the column names
            If chkAddColumnNames.Checked Then
                'first check if we need to add an extra column for the record number
                If chkAddRecordNumber.Checked Then
                    ' The header's record-number cell is "0" because data rows are numbered from
                    ' 1.
                    strRowData &= ("0" & txtDelimiter.Text)
                End If
                For Each dc As DataColumn In localDataset.Tables(0).Columns
                        strRowData &= (dc.ColumnName & txtDelimiter.Text)
                    Next
                    ' Drops the one trailing delimiter, so "0#Name#Age#" becomes "0#Name#Age".
                    strRowData = strRowData.Substring(0, strRowData.Length - txtDelimiter.Text.Length)
                strRowData &= vbCrLf
            End If

            For Each dr As DataRow In localDataset.Tables(0).Rows
                'first check if we need to add an extra column for the record number
                If chkAddRecordNumber.Checked Then
                    strRowData &= (processCount.ToString & txtDelimiter.Text)
                End If
                For Each dc As DataColumn In localDataset.Tables(0).Columns
                    If dr(dc.ColumnName) IsNot Nothing Then
                        strColumnValue = dr(dc.ColumnName).ToString
                    Else
                        strColumnValue = ""
                    End If
                    strRowData &= (strColumnValue.Trim & txtDelimiter.Text)
                Next
                'get rid of the last column delimiter
                strRowData = strRowData.Substring(0, strRowData.Length - txtDelimiter.Text.Length)

                'add a new line
                strRowData &= (vbCrLf)

                'every 1000 rows insert into the Word document
                If processCount Mod 1000 = 0 Then
                    'remove the last Crlf (otherwise we get an extra Crlf in the Word file)
                    If Microsoft.VisualBasic.Right(strRowData, vbCrLf.Length) = vbCrLf Then
                        strRowData = strRowData.Substring(0, strRowData.Length - vbCrLf.Length)
                    End If
                    ' Each block of rows goes in as one paragraph, with rows separated by CrLf
                    ' inside it. The header lands in the first block, so that paragraph holds the
                    ' header plus 1000 rows.
                    xWordFile.InsertParagraph(DataTranslate(strRowData))
                    ' Resets the buffer so the next block starts empty.
                    strRowData = ""
                End If
                processCount = processCount + 1

                'allow the CPU to handle other events
                MainDoEvents()
            Next

            'export last part of the data to the Word document
            'remove the last Crlf (otherwise we get an extra Crlf in the Word file)
            If Microsoft.VisualBasic.Right(strRowData, vbCrLf.Length) = vbCrLf Then
                strRowData = strRowData.Substring(0, strRowData.Length - vbCrLf.Length)
            End If
            ' Holds the rows left after the last full block. For example, 2500 rows become
            ' paragraphs of 1000, 1000 and 500.
            xWordFile.InsertParagraph(DataTranslate(strRowData))

            xWordFile.Save()

            MessageBox.Show(localDataset.Tables(0).Rows.Count.ToString & " records exported to " & txtWordFile.Text, "Export to Microsoft Word", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error in Output2Word", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If xWordFile IsNot Nothing Then xWordFile.Dispose()
            MainCursorDefault()
        End Try

    End Sub

    Private Function DataTranslate(ByVal strData As String) As String
        Try
            ' Runs before the Chr pass, so [CrLf] inside a value becomes a real line break.
            strData = strData.Replace("[CrLf]", vbCrLf)
            'replace special characters with its Chr equivalent
            If strData.Contains("[Chr(") Then
                For i = 1 To 255
                    ' A token [Chr(n)] with n from 1 to 255 becomes Chr(n), so [Chr(9)] becomes a
                    ' tab. Tokens outside that range stay as text.
                    strData = strData.Replace("[Chr(" & i.ToString & ")]", Chr(i))
                Next
            End If
            'return the result
            Return strData
        Catch ex As Exception
            MessageBox.Show("Error in DataTranslate!" & vbCrLf & vbCrLf & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return ""
        End Try
    End Function


End Class
