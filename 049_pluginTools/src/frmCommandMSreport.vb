' Edits the settings of a command that exports a report from a report server to a file, all held
' in the shared gData array. Load copies slots 0 to 7 into the controls, so gData needs at least
' eight elements before the form opens. OK validates the required fields, rebuilds gData in the
' same order and sets DialogResult. Refresh asks the server for its export formats, Browse picks
' the output file, and the picture handlers open the form's popup menu.
Imports Microsoft.Reporting.WinForms

Friend Class frmCommandMSreport

    Private Sub frmCommandMSreport_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim sParams() As String, sName() As String

        '--- SERVER URL
        txtServerURL.Text = gData(0)

        '--- REPORT PATH
        txtReportPath.Text = gData(1)

        '--- CREDENTIALS
        If gData(2) = "LOGIN" Then
            optNetwork.Checked = True
        Else
            optDefault.Checked = True
        End If
        txtUsername.Text = gData(3)
        txtPassword.Text = gData(4)

        '--- OUTPUT FILE
        txtOutputFile.Text = gData(5)

        '--- EXPORT FORMAT
        cmbFormat.Text = gData(6)

        '--- PARAMETERS
        If gData(7) <> "" Then
            ' CompareMethod.Text matches the separators without regard to case.
            sParams = Split(gData(7), MASTER_SEP_M, -1, CompareMethod.Text)

            For Each s In sParams
                If s <> "" Then
                    Dim gRow As New DataGridViewRow
                    sName = Split(s, MASTER_SEP_7, -1, CompareMethod.Text)
                    Dim cn As New DataGridViewTextBoxCell
                    Dim cv As New DataGridViewTextBoxCell
                    cn.Value = sName(0)
                    cv.Value = sName(1)

                    gRow.Cells.Add(cn)
                    gRow.Cells.Add(cv)

                    Me.gridParameters.Rows.Add(gRow)
                End If
            Next
        End If
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        ' The checks run in order and stop at the first empty required field. Fields already
        ' checked have their error cleared, while later ones keep any earlier mark. Username and
        ' password are not checked.
        If Me.txtServerURL.Text = "" Then
            ErrorProvider1.SetError(txtServerURL, "Server URL not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtServerURL, "")
        End If
        If Me.txtReportPath.Text = "" Then
            ErrorProvider1.SetError(txtReportPath, "Report path not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtReportPath, "")
        End If
        If Me.txtOutputFile.Text = "" Then
            ErrorProvider1.SetError(txtOutputFile, "Output file not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtOutputFile, "")
        End If

        If Me.cmbFormat.Text = "" Then
            ErrorProvider1.SetError(cmbFormat, "Format not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(cmbFormat, "")
        End If

        ' ReDim without Preserve discards every earlier value and leaves exactly eight slots, in
        ' the same order that Load reads.
        ReDim gData(7)

        gData(0) = Me.txtServerURL.Text
        gData(1) = Me.txtReportPath.Text

        If Me.optDefault.Checked = True Then
            gData(2) = "DEFAULT"
        Else
            gData(2) = "LOGIN"
        End If
        gData(3) = Me.txtUsername.Text
        ' The password is stored with the suffix "_$PW$_" appended.
        gData(4) = Me.txtPassword.Text & "_$PW$_"

        gData(5) = Me.txtOutputFile.Text

        gData(6) = Me.cmbFormat.Text

        gData(7) = ""
        ' The grid's blank new-entry row has no value in its first cell, so it is skipped, as is
        ' any row without a name. Two rows a=1 and b=2 give "a" & SEP7 & "1" & SEPM & "b" & SEP7 &
        ' "2" & SEPM.
        For Each gRow As DataGridViewRow In Me.gridParameters.Rows
            If gRow.Cells(0).Value IsNot Nothing Then
                gData(7) += CStr(gRow.Cells(0).Value) & MASTER_SEP_7 & CStr(gRow.Cells(1).Value) & MASTER_SEP_M
            End If
        Next

        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdRefreshFormat_Click(sender As Object, e As EventArgs) Handles cmdRefreshFormat.Click
        Try
            ' A throwaway ReportViewer in remote mode is used only to query the server at the
            ' typed URL and path. It is disposed when the Using block ends.
            Using r As New ReportViewer
                With r
                    .ServerReport.ReportServerUrl = New Uri(txtServerURL.Text)
                    .ServerReport.ReportPath = txtReportPath.Text
                    .ProcessingMode = ProcessingMode.Remote

                    ' Without a network login, the viewer's own default credentials are used.
                    If optNetwork.Checked Then  '--- LOGIN    
                        .ServerReport.ReportServerCredentials.NetworkCredentials = New System.Net.NetworkCredential(txtUsername.Text, txtPassword.Text)
                    End If

                    ' The list is cleared before the server is asked, so a failure while listing
                    ' leaves the combo with no items. The first format returned becomes the
                    ' current text.
                    cmbFormat.Items.Clear()
                    For Each rf In .ServerReport.ListRenderingExtensions
                        cmbFormat.Items.Add(rf.Name)
                    Next
                    If cmbFormat.Items.Count > 0 Then cmbFormat.Text = cmbFormat.Items(0).ToString
                End With
            End Using

        Catch ex As Exception
            MessageBox.Show(ex.Message, "ERROR in Refresh Formats", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub cmdBrowseOutput_Click(sender As Object, e As EventArgs) Handles cmdBrowseOutput.Click
        With Me.SaveFileDialog1

            .Filter = "PDF Files|*.pdf|XML Files|*.xml|Excel workbook|*.xls;*.xlsx|All files|*.*"

            ' The dialog is pre-filled only from a non-empty path with no invalid characters. For
            ' example, "C:\out\r.pdf" opens in "C:\out" with the name "r.pdf".
            If txtOutputFile.Text <> "" And txtOutputFile.Text.IndexOfAny(System.IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = System.IO.Path.GetDirectoryName(txtOutputFile.Text)
                .FileName = System.IO.Path.GetFileName(txtOutputFile.Text)
            Else
                .FileName = ""
            End If

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.txtOutputFile.Text = .FileName
            End If
        End With
    End Sub

    Private Sub picFormat_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picFormat.MouseDown

        With Me.cmbFormat
            ' Focus can change the combo's text selection, so the selection is saved and put back
            ' after focusing.
            Dim tempSelectionStart As Integer = .SelectionStart
            Dim tempSelectionLength As Integer = .SelectionLength

            .Focus()
            .SelectionStart = tempSelectionStart
            .SelectionLength = tempSelectionLength
        End With

        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picOutputFile_MouseDown(sender As Object, e As MouseEventArgs) Handles picOutputFile.MouseDown
        ' The paired text box gets focus before the form's popup menu opens at the click point.
        Me.txtOutputFile.Focus()

        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picPassword_MouseDown(sender As Object, e As MouseEventArgs) Handles picPassword.MouseDown
        Me.txtPassword.Focus()

        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picReportPath_MouseDown(sender As Object, e As MouseEventArgs) Handles picReportPath.MouseDown
        Me.txtReportPath.Focus()

        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picServerURL_MouseDown(sender As Object, e As MouseEventArgs) Handles picServerURL.MouseDown
        Me.txtServerURL.Focus()

        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picUsername_MouseDown(sender As Object, e As MouseEventArgs) Handles picUsername.MouseDown
        Me.txtUsername.Focus()

        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

End Class
