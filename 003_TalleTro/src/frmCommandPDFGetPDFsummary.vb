''' <summary>
''' A dialog that collects a database preset name and a PDF source file path. On load it lists every
''' preset name from gDatabasePresets and pre-fills both fields from garrData(0) and garrData(1). OK
''' checks that both fields are filled and writes them into gData as "handle" &amp; MASTER_SEP_5
''' &amp; "path". Setting DialogResult is what closes the dialog and tells the caller which button
''' was used.
''' </summary>
Public Class frmCommandPDFGetPDFsummary

    Private Sub frmCommandPDFGetPDFsummary_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            Dim i As Object

            cmbHandle.Items.Clear()
            For Each i In gDatabasePresets
                cmbHandle.Items.Add(i.dbName)
            Next i

            ' An empty stored handle leaves the combo text unset rather than blanking it.
            If garrData(0) <> "" Then cmbHandle.Text = garrData(0)

            txtSourcefile.Text = garrData(1)


        Catch ex As Exception


        End Try

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        ' Exiting without setting DialogResult keeps the dialog open so the user can correct the
        ' flagged field.
        If cmbHandle.Text = "" Then

            ErrorProvider1.SetError(cmbHandle, "Destination handle not configured!")
            Exit Sub

        Else

            ErrorProvider1.SetError(cmbHandle, "")

        End If

        If txtSourcefile.Text = "" Then

            ErrorProvider1.SetError(txtSourcefile, "Source file not configured!")
            Exit Sub

        Else
            ErrorProvider1.SetError(txtSourcefile, "")
        End If

        ' Callers must split gData on MASTER_SEP_5 to recover the handle and the path, in that
        ' order.
        gData = cmbHandle.Text & MASTER_SEP_5
        gData &= txtSourcefile.Text

        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub cmdBrowseSource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseSource.Click

        With OpenFileDialog1

            .Filter = "PDF files|*.pdf|All files|*.*"

            ' Path methods can throw on invalid path characters, so such text starts the dialog
            ' with a blank file name instead.
            If txtSourcefile.Text <> "" And txtSourcefile.Text.IndexOfAny(System.IO.Path.GetInvalidPathChars()) < 0 Then

                .InitialDirectory = System.IO.Path.GetDirectoryName(txtSourcefile.Text)
                .FileName = System.IO.Path.GetFileName(txtSourcefile.Text)

            Else

                .FileName = ""

            End If

            If .ShowDialog = Windows.Forms.DialogResult.OK Then

                txtSourcefile.Text = .FileName

            End If

        End With

    End Sub

    Private Sub picSource_MouseDown(sender As Object, e As MouseEventArgs) Handles picSource.MouseDown

        txtSourcefile.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picHandle_MouseDown(sender As Object, e As MouseEventArgs) Handles picHandle.MouseDown

        ' Focusing the combo may change its text selection, so the selection is saved here and
        ' restored afterwards.
        Dim SelPos = cmbHandle.SelectionStart, SelLen = cmbHandle.SelectionLength

        cmbHandle.Focus()
        cmbHandle.SelectionStart = SelPos
        cmbHandle.SelectionLength = SelLen

        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

End Class
