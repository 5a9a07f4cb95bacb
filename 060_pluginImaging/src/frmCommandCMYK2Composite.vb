' Collects four input bitmap paths labelled cyan, magenta, yellow and black, an output image path
' and a sizing choice, and exchanges them with the shared gData array. Load copies nine gData
' slots (indices 0 to 8) into the controls, and OK writes the controls back in the same order and
' layout. Browse buttons open the file dialogs starting from the path already typed. Each picture
' box moves focus to its text box before showing a popup menu, and the radio buttons switch which
' sizing panel can be edited.
Imports System.IO
Imports ComponentFactory.Krypton.Toolkit

Friend Class frmCommandCMYK2Composite

    Private Sub frmCommandCMYK2Composite_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The default of 50 is set before gData is read, so it stays when the saved percentage is
        ' empty or not among the list items.
        cmbPercentage.Text = "50"

        ' gData must already hold at least nine entries here, since indices 0 to 8 are read
        ' directly.
        txtCyan.Text = gData(0)
        txtMagenta.Text = gData(1)
        txtYellow.Text = gData(2)
        txtBlack.Text = gData(3)
        txtOutput.Text = gData(4)

        ' Setting Checked raises the matching CheckedChanged handler, which enables the right
        ' panel. Any value other than the two listed, including "UNCHANGED" or an empty string,
        ' selects the unchanged option.
        Select Case gData(5)

            Case "PERCENTAGE" : optPercentage.Checked = True
            Case "RESIZE" : optResize.Checked = True
            Case Else : optUnchanged.Checked = True

        End Select

        ' A saved value is used only if it matches an existing item. For example, "75" replaces
        ' the default only if 75 is in the list.
        If gData(6) <> "" AndAlso cmbPercentage.Items.Contains(gData(6)) Then
            cmbPercentage.Text = gData(6)
        End If

        txtWidth.Text = gData(7)
        txtHeight.Text = gData(8)

    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        ' The checks run in field order and stop at the first empty one, so at most one error mark
        ' is added per click. Clearing the mark when a field passes removes errors left by earlier
        ' clicks.
        If txtCyan.Text = "" Then
            ErrorProvider1.SetError(txtCyan, "Cyan bitmap file not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtCyan, "")
        End If

        If txtMagenta.Text = "" Then
            ErrorProvider1.SetError(txtMagenta, "Magenta bitmap file not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtMagenta, "")
        End If

        If txtYellow.Text = "" Then
            ErrorProvider1.SetError(txtYellow, "Yellow bitmap file not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtYellow, "")
        End If

        If txtBlack.Text = "" Then
            ErrorProvider1.SetError(txtBlack, "Black bitmap file not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtBlack, "")
        End If

        If txtOutput.Text = "" Then
            ErrorProvider1.SetError(txtOutput, "Output image file not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtOutput, "")
        End If

        ' Save all input data to gData()
        ReDim gData(8)
        ' ReDim without Preserve discards the old contents and leaves exactly nine slots, indices
        ' 0 to 8, matching what Load reads.
        gData(0) = txtCyan.Text
        gData(1) = txtMagenta.Text
        gData(2) = txtYellow.Text
        gData(3) = txtBlack.Text
        gData(4) = txtOutput.Text
        ' These strings must match the Case labels in Load. "UNCHANGED" is read back through Case
        ' Else.
        If optUnchanged.Checked Then
            gData(5) = "UNCHANGED"
        ElseIf optPercentage.Checked Then
            gData(5) = "PERCENTAGE"
        Else
            gData(5) = "RESIZE"
        End If
        ' The percentage, width and height are stored as typed whatever mode is chosen, so values
        ' in a disabled panel survive into the next Load.
        gData(6) = cmbPercentage.Text
        gData(7) = txtWidth.Text
        gData(8) = txtHeight.Text

        ' Assigning DialogResult closes a modally shown form and returns OK. Cancel returns
        ' without touching gData, so the caller's previous values stay as they were.
        DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        DialogResult = System.Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub cmdBrowseCyan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseCyan.Click

        With OpenFileDialog
            ' The invalid-character test keeps GetDirectoryName and GetFileName from receiving
            ' characters they reject. And evaluates both sides, which is harmless here because
            ' IndexOfAny on an empty string returns -1. In the empty case the shared
            ' OpenFileDialog keeps the InitialDirectory left by the last browse.
            If txtCyan.Text <> "" And txtCyan.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = Path.GetDirectoryName(txtCyan.Text)
                .FileName = Path.GetFileName(txtCyan.Text)
            Else
                .FileName = ""
            End If
            ' The TIFF entry comes first, so it is the filter selected when the dialog opens.
            .Filter = "Tiff Files (*.tif,*.tiff)|*.tif;*.tiff|All Files (*.*)|*.*"
            ' The text box changes only when the user confirms. Cancelling the dialog keeps the
            ' current path.
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                txtCyan.Text = .FileName
            End If
        End With

    End Sub

    ''' <summary>
    ''' Same steps as the cyan browse, applied to the magenta path and sharing the same
    ''' OpenFileDialog.
    ''' </summary>
    Private Sub cmdBrowseMagenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseMagenta.Click

        With OpenFileDialog
            If txtMagenta.Text <> "" And txtMagenta.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = Path.GetDirectoryName(txtMagenta.Text)
                .FileName = Path.GetFileName(txtMagenta.Text)
            Else
                .FileName = ""
            End If
            .Filter = "Tiff Files (*.tif,*.tiff)|*.tif;*.tiff|All Files (*.*)|*.*"
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                txtMagenta.Text = .FileName
            End If
        End With

    End Sub

    ''' <summary>
    ''' Same steps as the cyan browse, applied to the yellow path.
    ''' </summary>
    Private Sub cmdBrowseYellow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseYellow.Click

        With OpenFileDialog
            If txtYellow.Text <> "" And txtYellow.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = Path.GetDirectoryName(txtYellow.Text)
                .FileName = Path.GetFileName(txtYellow.Text)
            Else
                .FileName = ""
            End If
            .Filter = "Tiff Files (*.tif,*.tiff)|*.tif;*.tiff|All Files (*.*)|*.*"
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                txtYellow.Text = .FileName
            End If
        End With

    End Sub

    ''' <summary>
    ''' Same steps as the cyan browse, applied to the black path.
    ''' </summary>
    Private Sub cmdBrowseBlack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseBlack.Click

        With OpenFileDialog
            If txtBlack.Text <> "" And txtBlack.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = Path.GetDirectoryName(txtBlack.Text)
                .FileName = Path.GetFileName(txtBlack.Text)
            Else
                .FileName = ""
            End If
            .Filter = "Tiff Files (*.tif,*.tiff)|*.tif;*.tiff|All Files (*.*)|*.*"
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                txtBlack.Text = .FileName
            End If
        End With

    End Sub

    Private Sub cmdBrowseOutput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseOutput.Click

        With SaveFileDialog1
            ' The output dialog offers five image formats, and the first one, JPEG, is selected by
            ' default.
            .Filter = "JPEG Image Files (*.jpg)|*.jpg|PNG Image Files (*.png)|*.png|BMP Image Files (*.bmp)|*.bmp|GIF Image Files (*.gif)|*.gif|TIFF Image Files (*.tif)|*.tif"
            If txtOutput.Text <> "" And txtOutput.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = Path.GetDirectoryName(txtOutput.Text)
                .FileName = Path.GetFileName(txtOutput.Text)
            Else
                .FileName = ""
            End If
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                txtOutput.Text = .FileName
            End If
        End With

    End Sub

    ''' <summary>
    ''' Focus moves to the matching text box first, and then the menu returned by ContextPopupMenu
    ''' for this form is shown at the mouse position over the clicked picture box.
    ''' </summary>
    Private Sub picBlack_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picBlack.MouseDown

        txtBlack.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picCyan_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picCyan.MouseDown

        txtCyan.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picMagenta_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picMagenta.MouseDown

        txtMagenta.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picOutput_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picOutput.MouseDown

        txtOutput.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picYellow_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picYellow.MouseDown

        txtYellow.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    ''' <summary>
    ''' The unchanged mode needs no extra input, so both the percentage and the size panels are
    ''' disabled.
    ''' </summary>
    Private Sub optUnchanged_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optUnchanged.CheckedChanged

        panelPercentage.Enabled = False
        panelResize.Enabled = False

    End Sub

    ''' <summary>
    ''' Only the percentage combo is editable in percentage mode.
    ''' </summary>
    Private Sub optPercentage_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optPercentage.CheckedChanged

        panelPercentage.Enabled = True
        panelResize.Enabled = False

    End Sub

    ''' <summary>
    ''' Only width and height are editable in resize mode.
    ''' </summary>
    Private Sub optResize_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optResize.CheckedChanged

        panelPercentage.Enabled = False
        panelResize.Enabled = True

    End Sub

    ''' <summary>
    ''' Same focus-then-menu pattern as the file picture boxes, here for the resize width field.
    ''' </summary>
    Private Sub picWidth_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picWidth.MouseDown

        txtWidth.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picHeight_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picHeight.MouseDown

        txtHeight.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

End Class
