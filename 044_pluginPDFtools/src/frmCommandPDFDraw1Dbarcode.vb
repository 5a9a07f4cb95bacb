' Edits the settings for drawing a one-dimensional barcode on a PDF page and exchanges them
' through the gData array of seventeen string slots (indices 0 to 16). Load fills the page size
' and bearer style lists from their enums and applies defaults, then copies gData values into the
' controls. OK checks four required fields, rebuilds gData in the same slot order and sets
' DialogResult. The TextChanged handlers on the type and page size combos enable or disable
' dependent controls, and each small picture control focuses its field before showing the context
' menu.
Imports ComponentFactory.Krypton.Toolkit
Imports ComponentFactory.Krypton.Navigator
Friend Class frmCommandPDFDraw1Dbarcode

    Private Sub frmCommandPDFDraw1Dbarcode_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The combo holds the enum member names as text, so values saved in slot 11 must match
        ' those names. Setting the text to "A4" raises cmbPageSize_TextChanged, which disables the
        ' custom width and height fields.
        For Each _ItemValue As Object In [Enum].GetValues(GetType(PDFTech.PDFPageSize))
            cmbPageSize.Items.Add(_ItemValue.ToString)
        Next
        cmbPageSize.Text = "A4"

        ' This default is set before gData is read and raises cmbType_TextChanged; Code_128 is in
        ' the list that enables the bearer controls.
        cmbType.Text = "Code_128"
        For Each _ItemValue As Object In [Enum].GetValues(GetType(PDFTech.Barcodes.BearerBarStyle))
            cmbBearer.Items.Add(_ItemValue.ToString)
        Next
        ' The default bearer style is the first enum member, so the enum must have at least one
        ' member or Items(0) throws.
        cmbBearer.Text = cmbBearer.Items(0).ToString

        ' gData must have at least 17 elements here, or the indexing throws. Slots 0, 1, 5, 6, 10,
        ' 12 and 13 are copied even when empty. The other slots only replace the defaults when
        ' they are non-empty.
        txtSourcefile.Text = gData(0)
        txtOutput.Text = gData(1)
        ' This restores the line breaks that cmdOk_Click flattens: "AB}={CD" becomes the two lines
        ' AB and CD.
        If gData(2) <> "" Then txtBarcodeText.Text = gData(2).Replace("}={", vbNewLine)
        If gData(3) <> "" Then txtPage.Text = gData(3)

        If gData(4) <> "" Then cmbType.Text = gData(4)
        txtBarHeight.Text = gData(5)
        txtBarWidth.Text = gData(6)

        If gData(7) <> "" Then txtLocationX.Text = gData(7)
        If gData(8) <> "" Then txtLocationY.Text = gData(8)

        If gData(9) <> "" Then cmbBearer.Text = gData(9)
        txtBearerWidth.Text = gData(10)

        If gData(11) <> "" Then cmbPageSize.Text = gData(11)
        txtWidth.Text = gData(12)
        txtHeight.Text = gData(13)
        ' Any value other than "LANDSCAPE", including an empty slot, selects portrait.
        If gData(14) = "LANDSCAPE" Then
            optLandscape.Checked = True
        Else
            optPortrait.Checked = True
        End If

        If gData(15) <> "" Then txtMargin.Text = gData(15)

        ' CBool reads the "1" or "0" written by cmdOk_Click as True or False. A string that is
        ' neither numeric nor a Boolean word throws InvalidCastException.
        If gData(16) <> "" Then chkDisplayData.Checked = CBool(gData(16))

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Setting DialogResult on a form shown modally closes it with that result.
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' Fields are checked in this order and only the first empty one gets an error; the dialog
        ' stays open. Earlier fields that passed have their error cleared. Only emptiness is
        ' tested, not whether X and Y are numbers.
        If txtBarcodeText.Text = "" Then
            ErrorProvider1.SetError(txtBarcodeText, "Barcode data not configured!")
            Return
        Else
            ErrorProvider1.SetError(txtBarcodeText, "")
        End If
        If txtOutput.Text = "" Then
            ErrorProvider1.SetError(txtOutput, "Output file not configured!")
            Return
        Else
            ErrorProvider1.SetError(txtOutput, "")
        End If

        If txtLocationX.Text = "" Then
            ErrorProvider1.SetError(txtLocationX, "Location X not configured!")
            Return
        Else
            ErrorProvider1.SetError(txtLocationX, "")
        End If

        If txtLocationY.Text = "" Then
            ErrorProvider1.SetError(txtLocationY, "Location Y not configured!")
            Return
        Else
            ErrorProvider1.SetError(txtLocationY, "")
        End If

        ' ReDim without Preserve makes a fresh 17-slot array, so nothing from the loaded values
        ' survives except what is written below. The slot order must match the Load handler.
        ReDim gData(16)

        gData(0) = txtSourcefile.Text
        gData(1) = txtOutput.Text
        ' Line breaks become "}={" so the whole text fits one slot. Text that already contains
        ' "}={" will be split at that point on the next Load.
        gData(2) = txtBarcodeText.Text.Replace(vbNewLine, "}={")
        gData(3) = txtPage.Text
        gData(4) = cmbType.Text
        gData(5) = txtBarHeight.Text
        gData(6) = txtBarWidth.Text
        gData(7) = txtLocationX.Text
        gData(8) = txtLocationY.Text
        gData(9) = cmbBearer.Text
        gData(10) = txtBearerWidth.Text
        gData(11) = cmbPageSize.Text
        gData(12) = txtWidth.Text
        gData(13) = txtHeight.Text
        ' Load only tests for "LANDSCAPE", so any other value here reads back as portrait.
        If optPortrait.Checked Then
            gData(14) = "PORTRAIT"
        Else
            gData(14) = "LANDSCAPE"
        End If
        gData(15) = txtMargin.Text

        ' The check state is stored as "1" or "0", which CBool converts back on Load.
        If chkDisplayData.Checked Then
            gData(16) = "1"
        Else
            gData(16) = "0"
        End If

        Me.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' The text box gets focus before the menu from ContextPopupMenu(Me) opens at the click point.
    ''' Each text-field picture handler below follows the same pattern for its own field.
    ''' </summary>
    Private Sub picBarcodeText_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picBarcodeText.MouseDown
        txtBarcodeText.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picBarHeight_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picBarHeight.MouseDown
        txtBarHeight.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picBarWidth_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picBarWidth.MouseDown
        txtBarWidth.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picBearerStyle_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picBearerStyle.MouseDown
        ' Focusing the combo can change its selection, so the caret position and selection length
        ' are saved first and put back after Focus.
        Dim selStart As Integer
        Dim selLength As Integer
        With cmbBearer
            selStart = .SelectionStart
            selLength = .SelectionLength
            .Focus()
            .SelectionStart = selStart
            .SelectionLength = selLength
        End With
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picBearerWidth_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picBearerWidth.MouseDown
        txtBearerWidth.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picOutput_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picOutput.MouseDown
        txtOutput.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picPage_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picPage.MouseDown
        txtPage.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picSource_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSource.MouseDown
        txtSourcefile.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picType_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picType.MouseDown
        Dim selStart As Integer
        Dim selLength As Integer
        With cmbType
            selStart = .SelectionStart
            selLength = .SelectionLength
            .Focus()
            .SelectionStart = selStart
            .SelectionLength = selLength
        End With
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picX_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picX.MouseDown
        txtLocationX.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picY_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picY.MouseDown
        txtLocationY.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub cmdBrowseSource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseSource.Click
        With OpenFileDialog1
            .Filter = "PDF files|*.pdf|All files|*.*"
            ' `And` evaluates both sides, which is harmless because IndexOfAny on an empty string
            ' returns -1. Rejecting invalid path characters keeps GetDirectoryName from throwing.
            ' For example, "C:\out\a.pdf" sets InitialDirectory to "C:\out" and FileName to
            ' "a.pdf".
            If txtSourcefile.Text <> "" And txtSourcefile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtSourcefile.Text)
                .FileName = IO.Path.GetFileName(txtSourcefile.Text)
            Else
                ' Clearing FileName stops an earlier choice from appearing when the box is empty;
                ' InitialDirectory keeps whatever it was last set to.
                .FileName = ""
            End If

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtSourcefile.Text = .FileName
            End If
        End With
    End Sub

    Private Sub cmdBrowseOutput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseOutput.Click
        With SaveFileDialog1
            .Filter = "PDF files|*.pdf|All files|*.*"
            ' This is the same path split as the source browse, applied to the output file for the
            ' save dialog.
            If txtOutput.Text <> "" And txtOutput.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtOutput.Text)
                .FileName = IO.Path.GetFileName(txtOutput.Text)
            Else
                .FileName = ""
            End If

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtOutput.Text = .FileName
            End If
        End With
    End Sub

    Private Sub cmbType_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbType.TextChanged
        ' Any type text containing "<" enables the bearer controls. Otherwise only the types
        ' listed below enable them, so unlisted text, including an empty string, disables them.
        If cmbType.Text.Contains("<") Then
            picBearerStyle.Enabled = True
            cmbBearer.Enabled = True
            picBearerWidth.Enabled = True
            txtBearerWidth.Enabled = True
            lblStyle.Enabled = True
            lblWidth.Enabled = True
        Else
            Select Case cmbType.Text
                Case "Code_128", "DeutschePostIdentcode", "DeutschePostLeitcode", "Industrial2of5",
                     "Interleaved2of5", "Itf14", "Opc", "Scc14", "Sscc18", "SwissPostParcel", "UccEan128",
                    "UspsPicUccEan128", "UspsSackLabel", "UspsTrayLabel"
                    picBearerStyle.Enabled = True
                    cmbBearer.Enabled = True
                    picBearerWidth.Enabled = True
                    txtBearerWidth.Enabled = True
                    lblStyle.Enabled = True
                    lblWidth.Enabled = True
                Case Else
                    picBearerStyle.Enabled = False
                    cmbBearer.Enabled = False
                    picBearerWidth.Enabled = False
                    txtBearerWidth.Enabled = False
                    lblStyle.Enabled = False
                    lblWidth.Enabled = False
            End Select
        End If
    End Sub

    Private Sub cmbPageSize_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPageSize.TextChanged
        ' Only the exact text "UserDefined" enables the custom size fields. Their values are still
        ' saved to slots 12 and 13 on OK while they are disabled.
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

    Private Sub picPageSize_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picPageSize.MouseDown
        ' This restores the selection the same way as the bearer and type pickers before the menu
        ' opens.
        Dim selStart As Integer
        Dim selLength As Integer
        With cmbPageSize
            selStart = .SelectionStart
            selLength = .SelectionLength
            .Focus()
            .SelectionStart = selStart
            .SelectionLength = selLength
        End With
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picWidth_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picWidth.MouseDown
        txtWidth.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picHeight_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picHeight.MouseDown
        txtHeight.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' The margin field follows the same focus-then-menu pattern; its value goes to slot 15 on OK.
    ''' </summary>
    Private Sub picMargin_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picMargin.MouseDown
        txtMargin.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub


End Class
