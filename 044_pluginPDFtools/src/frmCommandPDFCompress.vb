' Edits the plugin's shared string array gData, which holds the settings for a PDF compress
' command in slots 0 to 28. Load sets defaults, then copies each non-empty slot into its control.
' OK checks the paths, rebuilds the whole array from the controls and closes the form, while
' Cancel closes it without touching gData. The combo handlers keep dependent controls consistent:
' the PDF level fills the codec lists, the quality preset picks codecs and slider values, each
' codec enables its slider, and the security level fills the printing and changes lists.
Imports System.IO
Friend Class frmCommandPDFCompress

    ''' <summary>
    ''' Order matters here. Setting a combo's Text to one of its items selects it, so that combo's
    ''' SelectedIndexChanged handler runs and may overwrite other controls. The defaults run first,
    ''' then the stored values. Each parent combo is set before its children (slot 4 before 5 and 7,
    ''' slot 3 before 15 and 16), so a saved child value is applied last and is not replaced by the
    ''' parent handler's default.
    ''' </summary>
    Private Sub frmCommandPDFCompress_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Me.cmbSecurityCompatibility.Text = "Acrobat 6 and later (PDF v1.5)"
        Me.cmbPDFcompression.Text = "Acrobat 6 (PDF v1.5)"
        ' The preset runs after the PDF level, so its handler can pick codecs for that level. The
        ' preset itself is never stored in gData, so the stored codecs and slider values below
        ' take over from it.
        Me.cmbOption.Text = "Medium Image Quality, Medium Compression"
        Me.cmbNavigationTab.Text = "Default"
        Me.cmbPageLayout.Text = "Default"
        Me.cmbMagnification.Text = "Default"
        Me.txtSourcefile.Text = gData(0)
        Me.txtOutput.Text = gData(1)
        ' Flags are stored as "1" or "0", and CBool turns them back into True or False. An empty
        ' slot keeps the designer's or the default state.
        If gData(2) <> "" Then Me.chkSource.Checked = CBool(gData(2))
        If gData(3) <> "" Then Me.cmbSecurityCompatibility.Text = gData(3)
        If gData(4) <> "" Then Me.cmbPDFcompression.Text = gData(4)
        If gData(5) <> "" Then Me.cmbImageCompression.Text = gData(5)
        ' Slider values are decimal strings written by cmdOk_Click. A number outside the
        ' TrackBar's Minimum..Maximum range makes setting Value throw.
        If gData(6) <> "" Then Me.tbImage.Value = Integer.Parse(gData(6))
        If gData(7) <> "" Then Me.cmbMonochromeCompression.Text = gData(7)
        If gData(8) <> "" Then Me.tbMonochrome.Value = Integer.Parse(gData(8))
        ' Slot 9 is an eight-character flag string with a padding "0" at index 0 and two trailing
        ' padding zeros, so the five checkboxes are read from indexes 1 to 5. For example,
        ' "01001000" checks only Remove Bookmarks and Remove Links.
        If gData(9) <> "" Then
            Me.chkRemoveBookmarks.Checked = CBool(gData(9).Substring(1, 1))
            Me.chkRemoveAnnotations.Checked = CBool(gData(9).Substring(2, 1))
            Me.chkRemoveForms.Checked = CBool(gData(9).Substring(3, 1))
            Me.chkRemoveLinks.Checked = CBool(gData(9).Substring(4, 1))
            Me.chkRemoveSignature.Checked = CBool(gData(9).Substring(5, 1))
        End If
        If gData(10) <> "" Then Me.chkEncrypt.Checked = CBool(gData(10))
        ' Slot 11 is skipped; this form neither reads nor writes it, so after OK it stays Nothing.
        If gData(12) <> "" Then Me.chkPassword.Checked = CBool(gData(12))
        ' The password slots are loaded as stored, including any marker suffix that cmdOk_Click
        ' appended.
        If gData(13) <> "" Then Me.txtOpenPassword.Text = gData(13)
        If gData(14) <> "" Then Me.txtChangePermissionPassword.Text = gData(14)
        If gData(15) <> "" Then Me.cmbPrinting.Text = gData(15)
        If gData(16) <> "" Then Me.cmbChanges.Text = gData(16)
        If gData(17) <> "" Then Me.chkEnableCopying.Checked = CBool(gData(17))
        If gData(18) <> "" Then Me.chkEnableTextAccess.Checked = CBool(gData(18))
        Me.txtTitle.Text = gData(19)
        Me.txtAuthor.Text = gData(20)
        Me.txtSubject.Text = gData(21)
        ' Keyword lines are stored joined by MASTER_SEP_9. Either MASTER_SEP_9 or MASTER_SEP_6
        ' becomes a line break here, so "a" & MASTER_SEP_6 & "b" loads as two lines.
        If gData(22) <> "" Then Me.txtKeywords.Text = Replace(Replace(gData(22), MASTER_SEP_9, vbCrLf), MASTER_SEP_6, vbCrLf)
        If gData(23) <> "" Then Me.cmbNavigationTab.Text = gData(23)
        If gData(24) <> "" Then Me.cmbPageLayout.Text = gData(24)
        If gData(25) <> "" Then Me.cmbMagnification.Text = gData(25)
        If gData(26) <> "" Then Me.txtOpenToPage.Text = gData(26)
        ' Slot 27 is a five-character flag string with no padding, read from indexes 0 to 4. For
        ' example, "10010" checks Resize Window and Hide Toolbars.
        If gData(27) <> "" Then
            Me.chkResizeWindow.Checked = CBool(gData(27).Substring(0, 1))
            Me.chkCenterWindow.Checked = CBool(gData(27).Substring(1, 1))
            Me.chkHideMenuBar.Checked = CBool(gData(27).Substring(2, 1))
            Me.chkHideToolbars.Checked = CBool(gData(27).Substring(3, 1))
            Me.chkHideWindowControls.Checked = CBool(gData(27).Substring(4, 1))
        End If
        ' Title, author, subject and PDF password are copied even when empty, so an empty slot
        ' clears the box.
        Me.txtPDFpassword.Text = gData(28)


    End Sub

    ''' <summary>
    ''' Only the dialog result is set; gData keeps whatever it held when the form opened.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        DialogResult = System.Windows.Forms.DialogResult.Cancel

    End Sub

    ''' <summary>
    ''' Validation stops at the first missing path and leaves the error icon on that box. A path
    ''' that passes has its error cleared, so an earlier error does not linger.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        If Me.txtSourcefile.Text = "" Then
            Me.ErrorProvider1.SetError(Me.txtSourcefile, "Source file not configured!")
            Exit Sub
        Else
            Me.ErrorProvider1.SetError(Me.txtSourcefile, "")
        End If

        ' An output path is only required when chkSource is unchecked, which is the same state
        ' that keeps panelOutput enabled.
        If Me.chkSource.Checked = False Then
            If Me.txtOutput.Text = "" Then
                Me.ErrorProvider1.SetError(Me.txtOutput, "Output file not configured!")
                Exit Sub
            Else
                Me.ErrorProvider1.SetError(Me.txtOutput, "")
            End If
        End If

        ' ReDim without Preserve discards every earlier value and leaves 29 empty slots, so any
        ' slot not assigned below ends up Nothing.
        ReDim gData(28)
        gData(0) = Me.txtSourcefile.Text
        gData(1) = Me.txtOutput.Text
        If Me.chkSource.Checked = True Then gData(2) = "1" Else gData(2) = "0"
        gData(3) = Me.cmbSecurityCompatibility.Text
        gData(4) = Me.cmbPDFcompression.Text
        gData(5) = Me.cmbImageCompression.Text
        gData(6) = Me.tbImage.Value.ToString
        gData(7) = Me.cmbMonochromeCompression.Text
        gData(8) = Me.tbMonochrome.Value.ToString
        ' The flag string is built as padding "0", then the five checkbox flags, then two padding
        ' zeros, giving the eight-character layout that the Load handler reads from index 1.
        gData(9) = "0"
        If Me.chkRemoveBookmarks.Checked = True Then gData(9) &= "1" Else gData(9) &= "0"
        If Me.chkRemoveAnnotations.Checked = True Then gData(9) &= "1" Else gData(9) &= "0"
        If Me.chkRemoveForms.Checked = True Then gData(9) &= "1" Else gData(9) &= "0"
        If Me.chkRemoveLinks.Checked = True Then gData(9) &= "1" Else gData(9) &= "0"
        If Me.chkRemoveSignature.Checked = True Then gData(9) &= "1" Else gData(9) &= "0"
        gData(9) &= "0"
        gData(9) &= "0"
        If Me.chkEncrypt.Checked = True Then gData(10) = "1" Else gData(10) = "0"
        If Me.chkPassword.Checked = True Then gData(12) = "1" Else gData(12) = "0"
        ' The marker is appended after the typed text, so the slot is non-empty even when no
        ' password was entered. The PDF password in slot 28 is stored without it.
        gData(13) = Me.txtOpenPassword.Text & "_$PW$_"
        gData(14) = Me.txtChangePermissionPassword.Text & "_$PW$_"
        gData(15) = Me.cmbPrinting.Text
        gData(16) = Me.cmbChanges.Text
        If Me.chkEnableCopying.Checked = True Then gData(17) = "1" Else gData(17) = "0"
        If Me.chkEnableTextAccess.Checked = True Then gData(18) = "1" Else gData(18) = "0"
        gData(19) = Me.txtTitle.Text
        gData(20) = Me.txtAuthor.Text
        gData(21) = Me.txtSubject.Text
        ' Each line break in the keywords becomes MASTER_SEP_9, so a multi-line keyword list fits
        ' in one slot. The Load handler reverses this.
        gData(22) = Replace(Me.txtKeywords.Text, vbCrLf, MASTER_SEP_9)
        gData(23) = Me.cmbNavigationTab.Text
        gData(24) = Me.cmbPageLayout.Text
        gData(25) = Me.cmbMagnification.Text
        gData(26) = Me.txtOpenToPage.Text
        ' The first checkbox assigns the slot and the rest append to it, giving five characters
        ' with no padding, unlike slot 9.
        If Me.chkResizeWindow.Checked = True Then gData(27) = "1" Else gData(27) = "0"
        If Me.chkCenterWindow.Checked = True Then gData(27) &= "1" Else gData(27) &= "0"
        If Me.chkHideMenuBar.Checked = True Then gData(27) &= "1" Else gData(27) &= "0"
        If Me.chkHideToolbars.Checked = True Then gData(27) &= "1" Else gData(27) &= "0"
        If Me.chkHideWindowControls.Checked = True Then gData(27) &= "1" Else gData(27) &= "0"
        gData(28) = Me.txtPDFpassword.Text

        ' Setting DialogResult on a modal form closes it, and the caller sees OK only after every
        ' slot has been rebuilt.
        DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

    Private Sub chkSource_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSource.CheckedChanged

        ' When chkSource is checked, the output controls are disabled and cmdOk_Click no longer
        ' requires an output path.
        Me.panelOutput.Enabled = Not Me.chkSource.Checked

    End Sub

    Private Sub cmdBrowseSource1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseSource1.Click

        With Me.OpenFileDialog1
            .Filter = "PDF files|*.pdf|All files|*.*"
            ' The directory and file name are only taken from the box when it holds text without
            ' invalid path characters, because Path.GetDirectoryName rejects such characters.
            ' Otherwise only FileName is cleared and InitialDirectory keeps its earlier value.
            If Me.txtSourcefile.Text <> "" And Me.txtSourcefile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = Path.GetDirectoryName(Me.txtSourcefile.Text)
                .FileName = Path.GetFileName(Me.txtSourcefile.Text)
            Else
                .FileName = ""
            End If
            ' The box is only updated when the user confirms, so cancelling the picker keeps the
            ' previous path.
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Me.txtSourcefile.Text = .FileName
            End If
        End With

    End Sub

    Private Sub cmdBrowseOutput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseOutput.Click

        ' This mirrors cmdBrowseSource1_Click, but uses the save dialog and the output box.
        With Me.SaveFileDialog1
            .Filter = "PDF files|*.pdf|All files|*.*"
            If Me.txtOutput.Text <> "" And Me.txtOutput.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = Path.GetDirectoryName(Me.txtOutput.Text)
                .FileName = Path.GetFileName(Me.txtOutput.Text)
            Else
                .FileName = ""
            End If
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Me.txtOutput.Text = .FileName
            End If
        End With

    End Sub

    Private Sub cmbOption_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbOption.SelectedIndexChanged

        ' Each preset sets codecs by PDF level, JPEG up to v1.4 and JPEG2000 for v1.5, then sets
        ' the colour and monochrome sliders. The pairs are High 75/7, Medium 50/5, Low 35/2 and
        ' MAX 10/1. If the level text matches no case, the codecs are left alone but the sliders
        ' are still set. Setting a codec runs its handler, which enables the slider for these
        ' lossy codecs.
        Select Case Me.cmbOption.Text
            Case "High Image Quality, Low Compression"
                Select Case Me.cmbPDFcompression.Text
                    Case "Acrobat 4 (PDF v1.3)"
                        Me.cmbImageCompression.Text = "JPEG"
                        Me.cmbMonochromeCompression.Text = "JPEG"
                    Case "Acrobat 5 (PDF v1.4)"
                        Me.cmbImageCompression.Text = "JPEG"
                        Me.cmbMonochromeCompression.Text = "JPEG"
                    Case "Acrobat 6 (PDF v1.5)"
                        Me.cmbImageCompression.Text = "JPEG2000"
                        Me.cmbMonochromeCompression.Text = "JPEG2000"
                End Select
                Me.tbImage.Value = 75
                Me.tbMonochrome.Value = 7
            Case "Medium Image Quality, Medium Compression"
                Select Case Me.cmbPDFcompression.Text
                    Case "Acrobat 4 (PDF v1.3)"
                        Me.cmbImageCompression.Text = "JPEG"
                        Me.cmbMonochromeCompression.Text = "JPEG"
                    Case "Acrobat 5 (PDF v1.4)"
                        Me.cmbImageCompression.Text = "JPEG"
                        Me.cmbMonochromeCompression.Text = "JPEG"
                    Case "Acrobat 6 (PDF v1.5)"
                        Me.cmbImageCompression.Text = "JPEG2000"
                        Me.cmbMonochromeCompression.Text = "JPEG2000"
                End Select
                Me.tbImage.Value = 50
                Me.tbMonochrome.Value = 5
            Case "Low Image Quality, High Compression"
                Select Case Me.cmbPDFcompression.Text
                    Case "Acrobat 4 (PDF v1.3)"
                        Me.cmbImageCompression.Text = "JPEG"
                        Me.cmbMonochromeCompression.Text = "JPEG"
                    Case "Acrobat 5 (PDF v1.4)"
                        Me.cmbImageCompression.Text = "JPEG"
                        Me.cmbMonochromeCompression.Text = "JPEG"
                    Case "Acrobat 6 (PDF v1.5)"
                        Me.cmbImageCompression.Text = "JPEG2000"
                        Me.cmbMonochromeCompression.Text = "JPEG2000"
                End Select
                Me.tbImage.Value = 35
                Me.tbMonochrome.Value = 2
            Case "Low Image Quality, MAX Compression"
                Select Case Me.cmbPDFcompression.Text
                    Case "Acrobat 4 (PDF v1.3)"
                        Me.cmbImageCompression.Text = "JPEG"
                        Me.cmbMonochromeCompression.Text = "JPEG"
                    Case "Acrobat 5 (PDF v1.4)"
                        Me.cmbImageCompression.Text = "JPEG"
                        Me.cmbMonochromeCompression.Text = "JPEG"
                    Case "Acrobat 6 (PDF v1.5)"
                        Me.cmbImageCompression.Text = "JPEG2000"
                        Me.cmbMonochromeCompression.Text = "JPEG2000"
                End Select
                Me.tbImage.Value = 10
                Me.tbMonochrome.Value = 1
        End Select

    End Sub

    Private Sub cmbPDFcompression_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPDFcompression.SelectedIndexChanged

        ' Both codec lists are rebuilt for the chosen level, and each is reset to that level's
        ' lossy default. CCITT4 and JPEG2000 are offered only for v1.5. Because this resets the
        ' codecs, the Load handler applies the stored codecs after the stored level.
        Select Case Me.cmbPDFcompression.Text
            Case "Acrobat 4 (PDF v1.3)"
                Me.cmbImageCompression.Items.Clear()
                Me.cmbImageCompression.Items.Add("None")
                Me.cmbImageCompression.Items.Add("Zip")
                Me.cmbImageCompression.Items.Add("JPEG")
                Me.cmbMonochromeCompression.Items.Clear()
                Me.cmbMonochromeCompression.Items.Add("None")
                Me.cmbMonochromeCompression.Items.Add("Zip")
                Me.cmbMonochromeCompression.Items.Add("JPEG")
                Me.cmbImageCompression.Text = "JPEG"
                Me.cmbMonochromeCompression.Text = "JPEG"
            Case "Acrobat 5 (PDF v1.4)"
                Me.cmbImageCompression.Items.Clear()
                Me.cmbImageCompression.Items.Add("None")
                Me.cmbImageCompression.Items.Add("Zip")
                Me.cmbImageCompression.Items.Add("JPEG")
                Me.cmbMonochromeCompression.Items.Clear()
                Me.cmbMonochromeCompression.Items.Add("None")
                Me.cmbMonochromeCompression.Items.Add("Zip")
                Me.cmbMonochromeCompression.Items.Add("JPEG")
                Me.cmbImageCompression.Text = "JPEG"
                Me.cmbMonochromeCompression.Text = "JPEG"
            Case "Acrobat 6 (PDF v1.5)"
                Me.cmbImageCompression.Items.Clear()
                Me.cmbImageCompression.Items.Add("None")
                Me.cmbImageCompression.Items.Add("CCITT4")
                Me.cmbImageCompression.Items.Add("Zip")
                Me.cmbImageCompression.Items.Add("JPEG")
                Me.cmbImageCompression.Items.Add("JPEG2000")
                Me.cmbMonochromeCompression.Items.Clear()
                Me.cmbMonochromeCompression.Items.Add("None")
                Me.cmbMonochromeCompression.Items.Add("CCITT4")
                Me.cmbMonochromeCompression.Items.Add("Zip")
                Me.cmbMonochromeCompression.Items.Add("JPEG")
                Me.cmbMonochromeCompression.Items.Add("JPEG2000")
                Me.cmbImageCompression.Text = "JPEG2000"
                Me.cmbMonochromeCompression.Text = "JPEG2000"
        End Select

    End Sub

    Private Sub cmbImageCompression_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbImageCompression.SelectedIndexChanged

        ' The quality slider only applies to JPEG and JPEG2000; for None, Zip or CCITT4 it is
        ' disabled but keeps its value, which cmdOk_Click still saves.
        Select Case Me.cmbImageCompression.Text
            Case "JPEG", "JPEG2000"
                Me.tbImage.Enabled = True
            Case Else
                Me.tbImage.Enabled = False
        End Select

    End Sub

    Private Sub cmbMonochromeCompression_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMonochromeCompression.SelectedIndexChanged

        Select Case Me.cmbMonochromeCompression.Text
            Case "JPEG", "JPEG2000"
                Me.tbMonochrome.Enabled = True
            Case Else
                Me.tbMonochrome.Enabled = False
        End Select

    End Sub

    Private Sub tbImage_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbImage.ValueChanged

        ' Refresh repaints the label straight away, so the number follows the slider while it is
        ' dragged.
        Me.lblValue1.Text = Me.tbImage.Value.ToString
        Me.lblValue1.Refresh()

    End Sub

    Private Sub tbMonochrome_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbMonochrome.ValueChanged

        ' This mirrors tbImage_ValueChanged for the monochrome slider.
        Me.lblValue2.Text = Me.tbMonochrome.Value.ToString
        Me.lblValue2.Refresh()

    End Sub

    Private Sub chkEncrypt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEncrypt.CheckedChanged

        ' The checkbox only enables or disables the panel, so the values inside it are still saved
        ' by cmdOk_Click.
        Me.panelEncrypt.Enabled = Me.chkEncrypt.Checked

    End Sub

    Private Sub chkPassword_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPassword.CheckedChanged

        ' As with chkEncrypt, the password fields keep and save their values while the panel is
        ' disabled.
        Me.panelPassword.Enabled = Me.chkPassword.Checked

    End Sub

    Private Sub cmbSecurityCompatibility_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSecurityCompatibility.SelectedIndexChanged

        ' Each level shows its encryption strength and rebuilds the printing and changes lists,
        ' then resets them to High Resolution and None. The Load handler therefore applies the
        ' stored printing and changes values after the stored level. Text access is hidden only
        ' for v1.2, and the low-resolution printing choice is offered from v1.4 on.
        Select Case Me.cmbSecurityCompatibility.Text
            Case "Acrobat 3 and later (PDF v1.2)"
                Me.lblInfo.Text = "Encryption level: 40-bit RC4"
                Me.chkEnableTextAccess.Visible = False
                Me.cmbPrinting.Items.Clear()
                Me.cmbPrinting.Items.Add("None")
                Me.cmbPrinting.Items.Add("High Resolution")
                Me.cmbPrinting.Text = "High Resolution"
                Me.cmbChanges.Items.Clear()
                Me.cmbChanges.Items.Add("None")
                Me.cmbChanges.Items.Add("Deny Adding or changing annotations or form fields is")
                Me.cmbChanges.Items.Add("Deny all")
                Me.cmbChanges.Text = "None"
            Case "Acrobat 5 and later (PDF v1.4)"
                Me.lblInfo.Text = "Encryption level: 128-bit RC4"
                Me.chkEnableTextAccess.Visible = True
                Me.cmbPrinting.Items.Clear()
                Me.cmbPrinting.Items.Add("None")
                Me.cmbPrinting.Items.Add("Low Resolution (150 dpi)")
                Me.cmbPrinting.Items.Add("High Resolution")
                Me.cmbPrinting.Text = "High Resolution"
                Me.cmbChanges.Items.Clear()
                Me.cmbChanges.Items.Add("None")
                Me.cmbChanges.Items.Add("Deny editing of form fields")
                Me.cmbChanges.Items.Add("Deny document assembly")
                Me.cmbChanges.Items.Add("Deny all")
                Me.cmbChanges.Text = "None"
            Case "Acrobat 6 and later (PDF v1.5)"
                Me.lblInfo.Text = "Encryption level: 128-bit RC4"
                Me.chkEnableTextAccess.Visible = True
                Me.cmbPrinting.Items.Clear()
                Me.cmbPrinting.Items.Add("None")
                Me.cmbPrinting.Items.Add("Low Resolution (150 dpi)")
                Me.cmbPrinting.Items.Add("High Resolution")
                Me.cmbPrinting.Text = "High Resolution"
                Me.cmbChanges.Items.Clear()
                Me.cmbChanges.Items.Add("None")
                Me.cmbChanges.Items.Add("Deny editing of form fields")
                Me.cmbChanges.Items.Add("Deny document assembly")
                Me.cmbChanges.Items.Add("Deny all")
                Me.cmbChanges.Text = "None"
            Case "Acrobat 7 and later (PDF v1.6)"
                Me.lblInfo.Text = "Encryption level: 128-bit AES"
                Me.chkEnableTextAccess.Visible = True
                Me.cmbPrinting.Items.Clear()
                Me.cmbPrinting.Items.Add("None")
                Me.cmbPrinting.Items.Add("Low Resolution (150 dpi)")
                Me.cmbPrinting.Items.Add("High Resolution")
                Me.cmbPrinting.Text = "High Resolution"
                Me.cmbChanges.Items.Clear()
                Me.cmbChanges.Items.Add("None")
                Me.cmbChanges.Items.Add("Deny editing of form fields")
                Me.cmbChanges.Items.Add("Deny document assembly")
                Me.cmbChanges.Items.Add("Deny all")
                Me.cmbChanges.Text = "None"
            ' Only this level offers both the annotation-or-form-field entry and the separate
            ' form-field and assembly entries.
            Case "Acrobat 9 and later (PDF v1.8)"
                Me.lblInfo.Text = "Encryption level: 256-bit AES"
                Me.chkEnableTextAccess.Visible = True
                Me.cmbPrinting.Items.Clear()
                Me.cmbPrinting.Items.Add("None")
                Me.cmbPrinting.Items.Add("Low Resolution (150 dpi)")
                Me.cmbPrinting.Items.Add("High Resolution")
                Me.cmbPrinting.Text = "High Resolution"
                Me.cmbChanges.Items.Clear()
                Me.cmbChanges.Items.Add("None")
                Me.cmbChanges.Items.Add("Deny Adding or changing annotations or form fields is")
                Me.cmbChanges.Items.Add("Deny editing of form fields")
                Me.cmbChanges.Items.Add("Deny document assembly")
                Me.cmbChanges.Items.Add("Deny all")
                Me.cmbChanges.Text = "None"
        End Select

    End Sub


#Region " Contextmenu "

    ''' <summary>
    ''' Focus moves to the paired text box before the shared context menu opens at the click point
    ''' within the clicked picture box. Every handler in this region follows this pattern with its
    ''' own text box.
    ''' </summary>
    Private Sub picSource1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSource1.MouseDown

        Me.txtSourcefile.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picOutput_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picOutput.MouseDown

        Me.txtOutput.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picAuthor_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picAuthor.MouseDown

        Me.txtAuthor.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picKeywords_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picKeywords.MouseDown

        Me.txtKeywords.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picSubject_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picSubject.MouseDown

        Me.txtSubject.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picTitle_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picTitle.MouseDown

        Me.txtTitle.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picOpenToPage_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picOpenToPage.MouseDown

        Me.txtOpenToPage.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picPDFpassword_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picPDFpassword.MouseDown

        Me.txtPDFpassword.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub


#End Region


End Class
