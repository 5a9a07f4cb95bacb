' Edits the settings of a command that draws a 2D barcode into a PDF, and exchanges them with the
' rest of the program through the shared gData string array. Load reads gData by fixed index into
' the controls. It picks the barcode tab from gData(11) and places the type-specific values from
' gData(12) and gData(13) on that tab. cmdOk_Click checks the required fields, rebuilds gData in
' the same layout and closes with OK. The MouseDown handlers focus a field and open the shared
' popup menu beside it.
Imports System.IO
Imports PDFTech
Imports PDFTech.Barcodes

Friend Class frmCommandPDFDraw2Dbarcode
    Private Sub frmCommandPDFDraw2Dbarcode_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Each enum is listed by member name, in the order GetValues returns them (sorted by
        ' underlying value), and the same local is reused for all four enums. The lists must be
        ' filled before gData is applied below, so that stored names match existing items.
        Dim paperSizes = [Enum].GetValues(GetType(PDFPageSize))
        For i As Integer = 0 To paperSizes.Length - 1
            cmbPageSize.Items.Add(paperSizes.GetValue(i).ToString())
        Next

        ' Setting Text raises cmbPageSize_TextChanged, which disables the width and height fields
        ' unless the size is UserDefined.
        cmbPageSize.Text = "A4"

        paperSizes = [Enum].GetValues(GetType(QRCodeEncoding))
        For i As Integer = 0 To paperSizes.Length - 1
            cmbEncodingQRCode.Items.Add(paperSizes.GetValue(i).ToString())
        Next

        ' QR encoding defaults to the first enum member rather than a fixed name.
        cmbEncodingQRCode.Text = cmbEncodingQRCode.Items(0).ToString()

        paperSizes = [Enum].GetValues(GetType(DataMatrixEncoding))
        For i As Integer = 0 To paperSizes.Length - 1
            ' One DataMatrix encoding list feeds both the DataMatrix tab and the Semacode tab.
            cmbEncoding.Items.Add(paperSizes.GetValue(i).ToString())
            cmbEncodingSemacode.Items.Add(paperSizes.GetValue(i).ToString())
        Next
        cmbEncoding.Text = "Auto"
        cmbEncodingSemacode.Text = "Auto"

        paperSizes = [Enum].GetValues(GetType(Code16kMode))
        For i As Integer = 0 To paperSizes.Length - 1
            cmbMode.Items.Add(paperSizes.GetValue(i).ToString())
        Next
        cmbMode.Text = "Mode1"

        ' gData layout, shared with cmdOk_Click: 0 source, 1 output, 2 barcode text, 3 page, 4
        ' page size, 5 width, 6 height, 7 orientation, 8 margin, 9 X, 10 Y, 11 barcode type, 12
        ' and 13 type-specific values. Fields guarded by a non-empty test keep their designer
        ' defaults when the stored value is empty.
        txtSourcefile.Text = gData(0)
        txtOutput.Text = gData(1)
        If gData(2) <> "" Then
            ' Restores the line breaks that cmdOk_Click encoded as "}={", so "A}={B" becomes A and
            ' B on two lines.
            txtBarcodeText.Text = gData(2).Replace("}={", vbCrLf)
        End If
        If gData(3) <> "" Then
            txtPage.Text = gData(3)
        End If
        If gData(4) <> "" Then
            cmbPageSize.Text = gData(4)
        End If
        txtWidth.Text = gData(5)
        txtHeight.Text = gData(6)
        ' Any value other than LANDSCAPE, including an empty one, selects portrait.
        If gData(7) = "LANDSCAPE" Then
            optLandscape.Checked = True
        Else
            optPortrait.Checked = True
        End If
        If gData(8) <> "" Then
            txtMargin.Text = gData(8)
        End If
        If gData(9) <> "" Then
            txtLocationX.Text = gData(9)
        End If
        If gData(10) <> "" Then
            txtLocationY.Text = gData(10)
        End If

        ' Page indexes 0 to 8 must match the order of the tabs in navBarcode. The case names must
        ' match the tab texts that cmdOk_Click stores. An unknown or empty type opens the QRCode
        ' page.
        Select Case gData(11)
            Case "AztecCode"
                navBarcode.SelectedPage = navBarcode.Pages(0)
                txtModuleSize.Text = gData(12)
            Case "Code16k"
                navBarcode.SelectedPage = navBarcode.Pages(1)
                If gData(12) <> "" Then
                    cmbMode.Text = gData(12)
                End If
            Case "CompactPdf417"
                navBarcode.SelectedPage = navBarcode.Pages(2)
                txtRationCompactPdf417.Text = gData(12)
            Case "DataMatrix"
                navBarcode.SelectedPage = navBarcode.Pages(3)
                txtModuleSizeDataMatrix.Text = gData(12)
                If gData(13) <> "" Then
                    cmbEncoding.Text = gData(13)
                End If
            Case "MacroPdf417"
                navBarcode.SelectedPage = navBarcode.Pages(4)
                txtRatioMacroPdf417.Text = gData(12)
            Case "MicroPdf417"
                navBarcode.SelectedPage = navBarcode.Pages(5)
                txtRatioMicroPdf417.Text = gData(12)
                txtBarWidthMicroPdf417.Text = gData(13)
            Case "PDF417"
                navBarcode.SelectedPage = navBarcode.Pages(6)
                txtRatioPDF417.Text = gData(12)
                If gData(13) <> "" Then
                    ' CBool turns the "1" or "0" that cmdOk_Click writes into True or False.
                    chkTruncated.Checked = CBool(gData(13))
                End If
            Case "QRCode"
                navBarcode.SelectedPage = navBarcode.Pages(7)
                txtModuleSizeQRCode.Text = gData(12)
                If gData(13) <> "" Then
                    cmbEncodingQRCode.Text = gData(13)
                End If
            Case "Semacode"
                navBarcode.SelectedPage = navBarcode.Pages(8)
                txtModuleSizeSemacode.Text = gData(12)
                If gData(13) <> "" Then
                    cmbEncodingSemacode.Text = gData(13)
                End If
            Case Else
                navBarcode.SelectedPage = navBarcode.Pages(7)
        End Select

    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        ' Closes the modal dialog without writing gData, so the values read in Load stay
        ' unchanged.
        Me.DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Checks four fields in a fixed order and stops at the first empty one, leaving the dialog
    ''' open with that field's error shown. Fields after it keep whatever error mark they already
    ''' had. gData is rebuilt and the dialog closed with OK only when all four are filled.
    ''' </summary>
    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        'check required fields
        If txtBarcodeText.Text = "" Then
            ErrorProvider1.SetError(txtBarcodeText, "Barcode data not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtBarcodeText, "")
        End If
        If txtOutput.Text = "" Then
            ErrorProvider1.SetError(txtOutput, "Output file not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtOutput, "")
        End If
        If txtLocationX.Text = "" Then
            ErrorProvider1.SetError(txtLocationX, "Location X not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtLocationX, "")
        End If
        If txtLocationY.Text = "" Then
            ErrorProvider1.SetError(txtLocationY, "Location Y not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtLocationY, "")
        End If

        ' ReDim without Preserve discards the old contents. Any slot not assigned below is Nothing
        ' rather than its earlier value, for example gData(13) for AztecCode, Code16k,
        ' CompactPdf417 and MacroPdf417.
        ReDim gData(13)
        gData(0) = txtSourcefile.Text
        gData(1) = txtOutput.Text
        ' Line breaks become "}={" so the multi-line text fits in one slot; Load reverses this.
        gData(2) = txtBarcodeText.Text.Replace(vbCrLf, "}={")
        gData(3) = txtPage.Text
        gData(4) = cmbPageSize.Text
        gData(5) = txtWidth.Text
        gData(6) = txtHeight.Text
        If optPortrait.Checked Then
            gData(7) = "PORTRAIT"
        Else
            gData(7) = "LANDSCAPE"
        End If
        gData(8) = txtMargin.Text
        gData(9) = txtLocationX.Text
        gData(10) = txtLocationY.Text
        ' The tab caption serves as the stored barcode type, so renaming a tab changes what is
        ' saved and what Load recognises.
        gData(11) = navBarcode.SelectedPage.Text
        Select Case navBarcode.SelectedPage.Text
            Case "AztecCode"
                gData(12) = txtModuleSize.Text
            Case "Code16k"
                gData(12) = cmbMode.Text
            Case "CompactPdf417"
                gData(12) = txtRationCompactPdf417.Text
            Case "DataMatrix"
                gData(12) = txtModuleSizeDataMatrix.Text
                gData(13) = cmbEncoding.Text
            Case "MacroPdf417"
                gData(12) = txtRatioMacroPdf417.Text
            Case "MicroPdf417"
                gData(12) = txtRatioMicroPdf417.Text
                gData(13) = txtBarWidthMicroPdf417.Text
            Case "PDF417"
                gData(12) = txtRatioPDF417.Text
                ' The truncated flag is stored as "1" or "0" so that CBool in Load can read it
                ' back.
                If chkTruncated.Checked = True Then
                    gData(13) = "1"
                Else
                    gData(13) = "0"
                End If
            Case "QRCode"
                gData(12) = txtModuleSizeQRCode.Text
                gData(13) = cmbEncodingQRCode.Text
            Case "Semacode"
                gData(12) = txtModuleSizeSemacode.Text
                gData(13) = cmbEncodingSemacode.Text
        End Select

        Me.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' The dialog is preset from the current path only when it is non-empty and has no invalid path
    ''' characters, so that GetDirectoryName and GetFileName can split it; otherwise it starts with
    ''' an empty name. The text box changes only when the user confirms.
    ''' </summary>
    Private Sub cmdBrowseSource_Click(sender As Object, e As EventArgs) Handles cmdBrowseSource.Click
        With OpenFileDialog1
            .Filter = "PDF files|*.pdf|All files|*.*"
            If txtSourcefile.Text <> "" And txtSourcefile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = Path.GetDirectoryName(txtSourcefile.Text)
                .FileName = Path.GetFileName(txtSourcefile.Text)
            Else
                .FileName = ""
            End If
            If .ShowDialog() = DialogResult.OK Then
                txtSourcefile.Text = .FileName
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same pattern as cmdBrowseSource_Click, but uses a save dialog for the output file, so the
    ''' chosen file need not exist yet.
    ''' </summary>
    Private Sub cmdBrowseOutput_Click(sender As Object, e As EventArgs) Handles cmdBrowseOutput.Click
        With SaveFileDialog1
            .Filter = "PDF files|*.pdf|All files|*.*"
            If txtOutput.Text <> "" And txtOutput.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = Path.GetDirectoryName(txtOutput.Text)
                .FileName = Path.GetFileName(txtOutput.Text)
            Else
                .FileName = ""
            End If
            If .ShowDialog() = DialogResult.OK Then
                txtOutput.Text = .FileName
            End If
        End With
    End Sub

    ''' <summary>
    ''' Focus moves to the matching field first, so that field holds focus while the popup from
    ''' ContextPopupMenu opens at the click point on the clicked picture.
    ''' </summary>
    Private Sub picBarcodeText_MouseDown(sender As Object, e As MouseEventArgs) Handles picBarcodeText.MouseDown
        txtBarcodeText.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picOutput_MouseDown(sender As Object, e As MouseEventArgs) Handles picOutput.MouseDown
        txtOutput.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picPage_MouseDown(sender As Object, e As MouseEventArgs) Handles picPage.MouseDown
        txtPage.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picSource_MouseDown(sender As Object, e As MouseEventArgs) Handles picSource.MouseDown
        txtSourcefile.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picX_MouseDown(sender As Object, e As MouseEventArgs)
        txtLocationX.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picY_MouseDown(sender As Object, e As MouseEventArgs)
        txtLocationY.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    ''' <summary>
    ''' Width and height apply only to a UserDefined page size, so their labels, pictures and boxes
    ''' are enabled only then. Values already typed stay while the fields are disabled, and
    ''' cmdOk_Click still saves them.
    ''' </summary>
    Private Sub cmbPageSize_TextChanged(sender As Object, e As EventArgs) Handles cmbPageSize.TextChanged
        If cmbPageSize.Text = "UserDefined" Then
            lblSizeWidth.Enabled = True
            lblSizeHeight.Enabled = True
            lblSizemm1.Enabled = True
            lblSizemm2.Enabled = True
            picWidth.Enabled = True
            picHeight.Enabled = True
            txtWidth.Enabled = True
            txtHeight.Enabled = True
        Else
            lblSizeWidth.Enabled = False
            lblSizeHeight.Enabled = False
            lblSizemm1.Enabled = False
            lblSizemm2.Enabled = False
            picWidth.Enabled = False
            picHeight.Enabled = False
            txtWidth.Enabled = False
            txtHeight.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Focusing a combo box can change its text selection, so the caret and selection are saved
    ''' before Focus and restored after it. The other combo handlers below repeat this pattern.
    ''' </summary>
    Private Sub picPageSize_MouseDown(sender As Object, e As MouseEventArgs) Handles picPageSize.MouseDown
        With cmbPageSize
            Dim start As Integer = .SelectionStart
            Dim length As Integer = .SelectionLength
            .Focus()
            .SelectionStart = start
            .SelectionLength = length
        End With
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picWidth_MouseDown(sender As Object, e As MouseEventArgs) Handles picWidth.MouseDown
        txtWidth.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picHeight_MouseDown(sender As Object, e As MouseEventArgs) Handles picHeight.MouseDown
        txtHeight.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picMargin_MouseDown(sender As Object, e As MouseEventArgs) Handles picMargin.MouseDown
        txtMargin.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    ''' <summary>
    ''' The MicroPdf417 bar width is the only second value typed by hand, and it is stored in
    ''' gData(13).
    ''' </summary>
    Private Sub picBarWidthMicroPdf417_MouseDown(sender As Object, e As MouseEventArgs) Handles picBarWidthMicroPdf417.MouseDown
        txtBarWidthMicroPdf417.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    ''' <summary>
    ''' Keeps the user's selection in the DataMatrix encoding box across Focus, as
    ''' picPageSize_MouseDown does.
    ''' </summary>
    Private Sub picEncoding_MouseDown(sender As Object, e As MouseEventArgs) Handles picEncoding.MouseDown
        With cmbEncoding
            Dim start As Integer = .SelectionStart
            Dim length As Integer = .SelectionLength
            .Focus()
            .SelectionStart = start
            .SelectionLength = length
        End With
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    ''' <summary>
    ''' The Code16k mode text is stored in gData(12); Load applies it only when it is non-empty.
    ''' </summary>
    Private Sub picMode_MouseDown(sender As Object, e As MouseEventArgs) Handles picMode.MouseDown
        With cmbMode
            Dim start As Integer = .SelectionStart
            Dim length As Integer = .SelectionLength
            .Focus()
            .SelectionStart = start
            .SelectionLength = length
        End With
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picModuleSize_MouseDown(sender As Object, e As MouseEventArgs) Handles picModuleSize.MouseDown
        txtModuleSize.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    ''' <summary>
    ''' txtRationCompactPdf417 supplies gData(12) when CompactPdf417 is the selected tab.
    ''' </summary>
    Private Sub picRatioCompactPdf417_MouseDown(sender As Object, e As MouseEventArgs) Handles picRatioCompactPdf417.MouseDown
        txtRationCompactPdf417.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picRatioMacroPdf417_MouseDown(sender As Object, e As MouseEventArgs) Handles picRatioMacroPdf417.MouseDown
        txtRatioMacroPdf417.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picRatioMicroPdf417_MouseDown(sender As Object, e As MouseEventArgs) Handles picRatioMicroPdf417.MouseDown
        txtRatioMicroPdf417.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picRatioPDF417_MouseDown(sender As Object, e As MouseEventArgs) Handles picRatioPDF417.MouseDown
        txtRatioPDF417.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picEncodingSemacode_MouseDown(sender As Object, e As MouseEventArgs) Handles picEncodingSemacode.MouseDown
        With cmbEncodingSemacode
            Dim start As Integer = .SelectionStart
            Dim length As Integer = .SelectionLength
            .Focus()
            .SelectionStart = start
            .SelectionLength = length
        End With
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    ''' <summary>
    ''' The QR encoding name goes to gData(13), and Load applies it only when it is non-empty.
    ''' </summary>
    Private Sub picEncodingQRCode_MouseDown(sender As Object, e As MouseEventArgs) Handles picEncodingQRCode.MouseDown
        With cmbEncodingQRCode
            Dim start As Integer = .SelectionStart
            Dim length As Integer = .SelectionLength
            .Focus()
            .SelectionStart = start
            .SelectionLength = length
        End With
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    ''' <summary>
    ''' The QR module size is written to gData(12) as typed, without any numeric check here.
    ''' </summary>
    Private Sub picModuleSizeQRCode_MouseDown(sender As Object, e As MouseEventArgs) Handles picModuleSizeQRCode.MouseDown
        txtModuleSizeQRCode.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picModuleSizeSemacode_MouseDown(sender As Object, e As MouseEventArgs) Handles picModuleSizeSemacode.MouseDown
        txtModuleSizeSemacode.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    ''' <summary>
    ''' The DataMatrix module size box feeds gData(12) when DataMatrix is the selected tab.
    ''' </summary>
    Private Sub picModuleSizeDataMatrix_MouseDown(sender As Object, e As MouseEventArgs) Handles picModuleSizeDataMatrix.MouseDown
        txtModuleSizeDataMatrix.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub
End Class
