' Edits the settings of a PDF form-fill command: a source PDF path, an output path, a grid of
' field name and value pairs, and a flatten flag. The form exchanges these settings with the
' shared array modCommon.gData. Load reads slots 0 to 3 into the controls, and OK validates the
' paths and writes all four slots back. Field pairs are stored as name, MASTER_SEP_4, value,
' MASTER_SEP_A, repeated for each pair. Import replaces the grid with the field titles read from a
' chosen PDF through GdPicture. Option Compare Text makes the string comparisons in this file
' case-insensitive.
Option Compare Text

Imports GdPicture14

Partial Friend Class frmCommandPDFFillAcroForm

    ''' <summary>
    ''' Registers the GdPicture license key before any PDF call is made, then fills the controls. It
    ''' indexes gData(0) to gData(3), so the caller must supply at least four elements.
    ''' </summary>
    Private Sub frmCommandPDFFillAcroForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim oLicenseManager As New LicenseManager
        oLicenseManager.RegisterKEY(ReadSerial("GdPictureSDK_PDF"))

        txtSourcefile.Text = modCommon.gData(0)
        txtOutput.Text = modCommon.gData(1)
        gridFields.Rows.Clear()
        ' An empty slot 2 means no pairs, so the grid stays empty.
        If Not modCommon.gData(2) = "" Then
            Dim XMLfields() As String = Split(modCommon.gData(2), modEncryption.MASTER_SEP_A)
            For Each sLine As String In XMLfields
                If Not sLine = "" Then
                    ' Empty segments and pairs with an empty name are skipped. For example,
                    ' "A<4>1<A>B<4>2<A>" splits into "A<4>1", "B<4>2" and a trailing "", which
                    ' gives two rows.
                    If Not Split(sLine, modEncryption.MASTER_SEP_4)(0) = "" Then
                        Dim row As DataGridViewRow
                        row = New DataGridViewRow
                        row.CreateCells(gridFields)
                        row.Cells(0).Value = Split(sLine, modEncryption.MASTER_SEP_4)(0)
                        row.Cells(1).Value = Split(sLine, modEncryption.MASTER_SEP_4)(1)
                        gridFields.Rows.Add(row)
                    End If
                End If
            Next
        End If

        If Not modCommon.gData(3) = "" Then
            ' Slot 3 holds "1" or "0" as written by OK, and CBool turns these into True or False.
            chkFlatten.Checked = CBool(modCommon.gData(3))
        End If


    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' The paths are checked in order, and the first empty one shows an error and returns.
    ''' DialogResult is left unchanged in that case, so the dialog stays open.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        If txtSourcefile.Text = "" Then
            ErrorProvider1.SetError(txtSourcefile, "Source file not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtSourcefile, "")
        End If

        If txtOutput.Text = "" Then
            ErrorProvider1.SetError(txtOutput, "Output file not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtOutput, "")
        End If

        ' ReDim without Preserve discards the previous contents and leaves exactly four slots,
        ' numbered 0 to 3.
        ReDim modCommon.gData(3)
        modCommon.gData(0) = txtSourcefile.Text
        modCommon.gData(1) = txtOutput.Text
        modCommon.gData(2) = ""
        Dim oDataGridViewRow As DataGridViewRow
        For Each oDataGridViewRow In gridFields.Rows
            ' Appending "" turns a Nothing cell into an empty string. Rows with empty names are
            ' still written here, but Load drops them again.
            modCommon.gData(2) &= (CStr(oDataGridViewRow.Cells(0).Value) & "").ToString & modEncryption.MASTER_SEP_4 & (CStr(oDataGridViewRow.Cells(1).Value) & "").ToString & modEncryption.MASTER_SEP_A
        Next

        'chkFlatten
        If chkFlatten.Checked Then
            modCommon.gData(3) = "1"
        Else
            modCommon.gData(3) = "0"
        End If

        ' Setting DialogResult closes the dialog when it is shown modally, and the caller then
        ' reads the new gData.
        Me.DialogResult = Windows.Forms.DialogResult.OK


    End Sub

    Private Sub cmdBrowseSource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseSource.Click
        With OpenFileDialog1
            .Filter = "PDF files|*.pdf|All files|*.*"

            ' The current path seeds the dialog only when it is non-empty and holds no invalid
            ' path characters, which the Path methods could reject. Because And does not
            ' short-circuit, IndexOfAny also runs on an empty string and returns -1.
            If txtSourcefile.Text <> "" And txtSourcefile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtSourcefile.Text)
                .FileName = IO.Path.GetFileName(txtSourcefile.Text)
            Else
                .FileName = ""
            End If

            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                txtSourcefile.Text = .FileName
            End If
        End With
    End Sub

    ''' <summary>
    ''' Mirrors the source browse handler but uses the save dialog for the output path.
    ''' </summary>
    Private Sub cmdBrowseOutput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseOutput.Click
        With SaveFileDialog1
            .Filter = "PDF files|*.pdf|All files|*.*"

            If txtOutput.Text <> "" And txtOutput.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtOutput.Text)
                .FileName = IO.Path.GetFileName(txtOutput.Text)
            Else
                .FileName = ""
            End If

            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                txtOutput.Text = .FileName
            End If
        End With
    End Sub

    Private Sub picOutput_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picOutput.MouseDown
        txtOutput.Focus()
        ' The matching text box gets focus first, then the shared popup menu opens at the click
        ' point on the icon.
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picSource_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSource.MouseDown
        txtSourcefile.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub cmdImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImport.Click
        Try
            ' Asks for confirmation because a successful import replaces every row and blanks all
            ' values.
            If MessageBox.Show("Are you sure you want to import the Field Names?" & vbNewLine & vbNewLine & "This will clear the current values!", "Import Field Names", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                With OpenFileDialog1
                    .Filter = "PDF files|*.pdf|All files|*.*"

                    If txtSourcefile.Text <> "" And txtSourcefile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                        .InitialDirectory = IO.Path.GetDirectoryName(txtSourcefile.Text)
                        .FileName = IO.Path.GetFileName(txtSourcefile.Text)
                    Else
                        .FileName = ""
                    End If

                    If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                        Dim sData As String = ""
                        Using oPDFimport As New GdPicturePDF
                            ' On a failed load the handler warns and exits, and the Using block
                            ' still disposes the document.
                            If oPDFimport.LoadFromFile(.FileName, False) <> GdPictureStatus.OK Then
                                MessageBox.Show("Unable to load the PDF document!", "Import PDF", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Exit Sub
                            End If
                            For i As Integer = 0 To oPDFimport.GetFormFieldsCount - 1
                                ' Each title is followed by MASTER_SEP_7, so two fields "Name" and
                                ' "Date" give "Name<7>Date<7>", and the trailing empty segment is
                                ' skipped later.
                                sData &= oPDFimport.GetFormFieldTitle(oPDFimport.GetFormFieldId(i)) & modEncryption.MASTER_SEP_7
                            Next
                            oPDFimport.CloseDocument()
                        End Using
                        ' An empty result leaves the existing grid untouched.
                        If sData = "" Then
                            MessageBox.Show("No form fields found in document!", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Else
                            gridFields.Rows.Clear()
                            Dim Fields() As String = Split(sData, modEncryption.MASTER_SEP_7)
                            For Each sLine As String In Fields
                                If Not sLine = "" Then
                                    Dim row As DataGridViewRow
                                    row = New DataGridViewRow
                                    row.CreateCells(gridFields)
                                    row.Cells(0).Value = sLine
                                    row.Cells(1).Value = ""

                                    gridFields.Rows.Add(row)
                                End If
                            Next
                        End If

                    End If
                End With
            End If
        Catch ex As Exception
            ' Any exception from the dialog or the PDF library is shown as a warning instead of
            ' propagating.
            MessageBox.Show(ex.Message, "Import PDF", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        ' Clears every pair without confirmation, and the cleared state is saved only if OK is
        ' pressed.
        gridFields.Rows.Clear()
    End Sub
End Class
