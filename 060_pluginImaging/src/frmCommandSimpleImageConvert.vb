' Edits the settings of an image-conversion command, which are kept as text in the shared gData
' array with one slot per setting from 0 to 22. The Load handler copies each slot into a control.
' The OK handler checks that the source and destination are filled in, rebuilds gData with the
' same slot order and closes the dialog. The CheckedChanged and TextChanged handlers enable or
' show dependent controls, and the destination's file extension picks which quality, compression
' and ICO panels appear. GetDimensions opens an image with GdPicture and fills the crop, size and
' resolution fields from it.
#Region "Imports"

Option Strict On

Imports System
Imports System.IO.Path
Imports System.IO.File
Imports GdPicture14
Imports ComponentFactory.Krypton.Toolkit

#End Region

Friend Class frmCommandSimpleImageConvert

#Region "Fields"

#End Region

#Region "Methods"

    Private Sub frmCommandSimpleImageConvert_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Sets the default first, so "None" stays when slot 22 is empty or holds a value that is
        ' not in the list.
        cmbRotate.Text = "None"

		' gData needs at least 23 elements, or indexing throws. Setting txtDestination raises
		' TextChanged, which sets up the format panels for the saved extension.
		txtSource.Text = gData(0)
        txtDestination.Text = gData(1)
		' Flags are stored as "1" or "0", and CBool turns them back into booleans. An empty slot
		' leaves the designer default. Setting Checked raises CheckedChanged only when the value
		' actually changes, and that handler updates the dependent controls.
		If Not gData(2) = "" Then chkSetWidth.Checked = CBool(gData(2))
		txtSetWidth.Text = gData(3)
		If Not gData(4) = "" Then chkSetHeight.Checked = CBool(gData(4))
		txtSetHeight.Text = gData(5)
		If Not gData(6) = "" Then chkSetHorizontal.Checked = CBool(gData(6))
        txtSetHorizontal.Text = gData(7)
        If Not gData(8) = "" Then chkSetVertical.Checked = CBool(gData(8))
        txtSetVertical.Text = gData(9)
        ' Quality is overwritten only when saved, unlike the width and height text slots, which
        ' are assigned directly, so an empty slot clears those boxes.
        If Not gData(10) = "" Then txtQuality.Text = gData(10)
        If Not gData(11) = "" Then chkKeep.Checked = CBool(gData(11))
		If Not gData(12) = "" Then chkUseGhostscript.Checked = CBool(gData(12))

		' Only "32" selects opt32. Any other value, including an empty slot, selects opt16, which
		' matches how OK writes "16" or "32" back.
		Select Case gData(13)
			Case "32"
				opt32.Checked = True
			Case Else
				opt16.Checked = True
		End Select

		txtLeft.Text = gData(14)
		txtTop.Text = gData(15)
		txtWidth.Text = gData(16)
		txtHeight.Text = gData(17)

		If Not gData(18) = "" Then chkNoResizeIfSmaller.Checked = CBool(gData(18))
        If Not gData(19) = "" Then chkNoResIfSmaller.Checked = CBool(gData(19))

        If Not gData(20) = "" Then
            ' The Contains check accepts only a listed compression name. Unknown text is ignored
            ' instead of being typed into the combo.
            If cmbTiffCompression.Items.Contains(gData(20)) Then
                cmbTiffCompression.Text = gData(20)
            End If
        End If

        If Not gData(21) = "" Then chkAutoRotate.Checked = CBool(gData(21))
        If Not gData(22) = "" Then
            If cmbRotate.Items.Contains(gData(22)) Then
                cmbRotate.Text = gData(22)
            End If
        End If


    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Cancel leaves gData exactly as it was passed in.
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        ' Only emptiness is checked, not whether the path exists. On failure the error icon is set
        ' and the dialog stays open. On success any earlier error is cleared.
        If txtSource.Text = "" Then
            ErrorProvider1.SetError(txtSource, "Source file not configured!")
            Return
        Else
            ErrorProvider1.SetError(txtSource, "")
        End If

        If txtDestination.Text = "" Then
            ErrorProvider1.SetError(txtDestination, "Destination file not configured!")
            Return
        Else
            ErrorProvider1.SetError(txtDestination, "")
        End If

        ' This gives a fresh array with indices 0 to 22, in the same slot layout that Load reads.
        Erase gData : ReDim gData(22) ' Route action return

		gData(0) = txtSource.Text
        gData(1) = txtDestination.Text
		' Booleans go out as "1" or "0", so CBool in Load restores them on the next edit.
		gData(2) = If(chkSetWidth.Checked, "1", "0")
		gData(3) = txtSetWidth.Text
		gData(4) = If(chkSetHeight.Checked, "1", "0")
		gData(5) = txtSetHeight.Text
		gData(6) = If(chkSetHorizontal.Checked, "1", "0")
		gData(7) = txtSetHorizontal.Text
		gData(8) = If(chkSetVertical.Checked, "1", "0")
		gData(9) = txtSetVertical.Text
		gData(10) = txtQuality.Text
		gData(11) = If(chkKeep.Checked, "1", "0")
		gData(12) = If(chkUseGhostscript.Checked, "1", "0")
		' For example, with opt32 selected this writes "32", and Load then selects opt32 again.
		gData(13) = If(opt16.Checked, "16", "32")
		gData(14) = txtLeft.Text
		gData(15) = txtTop.Text
		gData(16) = txtWidth.Text
		gData(17) = txtHeight.Text
		gData(18) = If(chkNoResizeIfSmaller.Checked, "1", "0")
        gData(19) = If(chkNoResIfSmaller.Checked, "1", "0")
        gData(20) = cmbTiffCompression.Text

        gData(21) = If(chkAutoRotate.Checked, "1", "0")
        gData(22) = cmbRotate.Text

        ' Setting DialogResult closes the modal dialog, and the caller then reads the new gData.
        DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub cmdBrowseSource_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBrowseSource.Click

        Try

            With OpenFileDialog
                .Filter = "All Files (*.*)|*.*"

                ' The invalid-character test keeps GetDirectoryName and GetFileName from throwing
                ' on bad text. Because And evaluates both sides, IndexOfAny still runs on an empty
                ' string and returns -1 there.
                If Not (txtSource.Text = "") And txtSource.Text.IndexOfAny(GetInvalidPathChars()) < 0 Then
                    .InitialDirectory = GetDirectoryName(txtSource.Text)
                    .FileName = GetFileName(txtSource.Text)
                Else
                    .FileName = ""
                End If

                ' Any exception from the path helpers or the dialog is swallowed by the empty
                ' Catch, which leaves txtSource unchanged.
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    txtSource.Text = .FileName
                End If

            End With

        Catch ex As Exception
        End Try

    End Sub

    Private Sub cmdBrowseDestination_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBrowseDestination.Click
        With SaveFileDialog1
            .Filter = "BMP Files (*.bmp)|*.bmp|GIF Files (*.gif)|*.gif|JPEG Files (*.jpg)|*.jpg|JPEG2000 Files (*.jp2,*.j2c,*.j2k,*.jpc,*.jpx)|*.jp2|PNG Files (*.png)|*.png|Targa Files (*.tga)|*.tga|TIFF Files (*.tif)|*.tif|WMF Files (*.wmf)|*.wmf|XPM Files (*.xpm)|*.xpm|ICO Files (*.ico)|*.ico|PDF Files (*.pdf)|*.pdf"

            ' Uses the same guard as the source browse. This handler has no Try, so exceptions
            ' here propagate.
            If Not (txtDestination.Text = "") And txtDestination.Text.IndexOfAny(GetInvalidPathChars()) < 0 Then
                .InitialDirectory = GetDirectoryName(txtDestination.Text)
                .FileName = GetFileName(txtDestination.Text)
            Else
                .FileName = ""
            End If

            If .ShowDialog = Windows.Forms.DialogResult.OK Then

                ' Assigning the chosen name raises TextChanged, which reconfigures the panels for
                ' the new extension.
                txtDestination.Text = .FileName

            End If

        End With
    End Sub

	Private Sub picSource_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSource.MouseDown

		txtSource.Focus()
		' The matching text box gets focus before the shared context menu from ContextPopupMenu is
		' shown at the click point.
		ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)

	End Sub

	Private Sub picDestination_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picDestination.MouseDown

		txtDestination.Focus()
		ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)

	End Sub

	Private Sub chkSetHorizontal_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSetHorizontal.CheckedChanged

		picSetHorizontal.Enabled = chkSetHorizontal.Checked
		txtSetHorizontal.Enabled = chkSetHorizontal.Checked
        ' Both resolution handlers compute the same expression, so chkNoResIfSmaller ends up right
        ' whichever box changed last.
        chkNoResIfSmaller.Enabled = chkSetHorizontal.Checked Or chkSetVertical.Checked

	End Sub

    Private Sub chkSetVertical_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSetVertical.CheckedChanged

        picSetVertical.Enabled = chkSetVertical.Checked
        txtSetVertical.Enabled = chkSetVertical.Checked
        chkNoResIfSmaller.Enabled = chkSetHorizontal.Checked Or chkSetVertical.Checked

    End Sub

	Private Sub chkSetWidth_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSetWidth.CheckedChanged

		picSetWidth.Enabled = chkSetWidth.Checked
		txtSetWidth.Enabled = chkSetWidth.Checked

		If chkSetWidth.Checked And chkSetHeight.Checked Then
			chkKeep.Enabled = False
		Else
            chkKeep.Enabled = True
        End If

        ' This line sets the final state of chkKeep. It is enabled when width, height or both are
        ' checked, and disabled when neither is.
        chkKeep.Enabled = chkSetWidth.Checked Or chkSetHeight.Checked
        ' chkNoResizeIfSmaller follows the same rule, so it is only usable while at least one size
        ' box is checked.
        chkNoResizeIfSmaller.Enabled = chkSetWidth.Checked Or chkSetHeight.Checked

    End Sub

	Private Sub chkSetHeight_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSetHeight.CheckedChanged

		picSetHeight.Enabled = chkSetHeight.Checked
		txtSetHeight.Enabled = chkSetHeight.Checked

		If chkSetWidth.Checked And chkSetHeight.Checked Then
			chkKeep.Enabled = False
		Else
			chkKeep.Enabled = True
		End If

		' Mirrors the width handler, so either event leaves chkKeep and chkNoResizeIfSmaller in
		' the same state.
		chkKeep.Enabled = chkSetWidth.Checked Or chkSetHeight.Checked
		chkNoResizeIfSmaller.Enabled = chkSetWidth.Checked Or chkSetHeight.Checked

	End Sub

	Private Sub picSetHeight_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSetHeight.MouseDown

		txtSetHeight.Focus()
		ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)

	End Sub

	Private Sub picSetHorizontal_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSetHorizontal.MouseDown

		txtSetHorizontal.Focus()
		ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)

	End Sub

	Private Sub picSetVertical_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSetVertical.MouseDown

		txtSetVertical.Focus()
		ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)

	End Sub

	Private Sub picSetWidth_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSetWidth.MouseDown

		txtSetWidth.Focus()
		ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)

	End Sub

	Private Sub picQuality_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picQuality.MouseDown

		txtQuality.Focus()
		ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)

	End Sub

	Private Sub KryptonLinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles KryptonLinkLabel1.LinkClicked
		' Process.Start hands the address to the shell, which opens it in the default handler.
		Process.Start("http://www.ghostscript.com")
	End Sub

	Private Sub txtDestination_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDestination.TextChanged
        ' The compression panel is hidden first and shown again only in the TIF branch.
        panelCompression.Visible = False
        ' Matching uses ToUpper and looks only at the end of the text. So "a.JPG" and "a.jpg" both
        ' reach the JPG branch, while "a.jpeg" falls to the final Else.
        If txtDestination.Text.ToUpper.EndsWith("JP2") Or txtDestination.Text.ToUpper.EndsWith("J2C") Or txtDestination.Text.ToUpper.EndsWith("J2K") Or txtDestination.Text.ToUpper.EndsWith("JPC") Or txtDestination.Text.ToUpper.EndsWith("JPX") Then
            ' JPEG2000 quality runs from 1 to 512, with 1 meaning lossless. JPG and TIF use 1 to
            ' 100.
            lblQuality.Text = "(1-512)"
            lblQualityInfo.Text = "(1 is lossless)"
            panelQuality.Enabled = True
            panelQuality.Visible = True
            panelOptions.Enabled = True
            panelICO.Visible = False
        ElseIf txtDestination.Text.ToUpper.EndsWith("JPG") Then
            lblQuality.Text = "(1-100)"
            lblQualityInfo.Text = "(100 is best quality)"
            panelQuality.Enabled = True
            panelQuality.Visible = True
            panelOptions.Enabled = True
            panelICO.Visible = False
        ElseIf txtDestination.Text.ToUpper.EndsWith("TIF") Then
            lblQuality.Text = "(1-100)"
            lblQualityInfo.Text = "(100 is best quality)"
            panelQuality.Enabled = True
            panelQuality.Visible = True
            panelCompression.Visible = True
            panelOptions.Enabled = True
            panelICO.Visible = False
        ElseIf txtDestination.Text.ToUpper.EndsWith("ICO") Then
            panelQuality.Enabled = False
            panelQuality.Visible = False
            panelOptions.Enabled = False
            panelICO.Visible = True
        Else
            panelQuality.Enabled = False
            panelQuality.Visible = True
            panelOptions.Enabled = True
            panelICO.Visible = False
        End If
	End Sub

	''' <summary>
	''' Loads the image once, copies its size and resolution into the form, and releases GdPicture
	''' resources on every exit path.
	''' </summary>
	Private Sub GetDimensions(strFilename As String)

		Dim oGdPictureImaging As New GdPicture14.GdPictureImaging

		Try
			' The license is registered before any image call is made on oGdPictureImaging.
			Dim oLicenseManager As New GdPicture14.LicenseManager() : oLicenseManager.RegisterKEY(ReadSerial("GdPictureSDK_PDF"))
			Dim gdPictureImage = oGdPictureImaging.CreateGdPictureImageFromFile(strFilename)
			' The create call reports failure through GetStat rather than by throwing. On failure
			' a warning is shown and Return exits, and Finally still runs.
			If oGdPictureImaging.GetStat() <> GdPictureStatus.OK Then
				MessageBox.Show("Unable to load image: " & oGdPictureImaging.GetStat().ToString(), "Get Dimensions", MessageBoxButtons.OK, MessageBoxIcon.Warning)
				Return
			End If

			Dim intWidth = oGdPictureImaging.GetWidth(gdPictureImage)
			Dim intHeight = oGdPictureImaging.GetHeight(gdPictureImage)
			Dim sngHorizontalResolution = oGdPictureImaging.GetHorizontalResolution(gdPictureImage)
			Dim sngVerticalResolution = oGdPictureImaging.GetVerticalResolution(gdPictureImage)

			' The crop is set to the full image. For example, a 640x480 image yields left 0, top
			' 0, width 640, height 480, and the resize boxes also get 640 and 480.
			txtLeft.Text = "0" : txtTop.Text = "0" : txtWidth.Text = intWidth.ToString() : txtHeight.Text = intHeight.ToString()
			txtSetWidth.Text = intWidth.ToString() : txtSetHeight.Text = intHeight.ToString()
			' The Single resolutions are formatted with ToString, so the current culture's decimal
			' separator applies.
			txtSetHorizontal.Text = sngHorizontalResolution.ToString() : txtSetVertical.Text = sngVerticalResolution.ToString()

			oGdPictureImaging.ReleaseGdPictureImage(gdPictureImage)

		Catch ex As Exception
			MessageBox.Show(ex.Message, "Get Dimensions", MessageBoxButtons.OK, MessageBoxIcon.Warning)
		Finally
			' Runs after success, a caught exception or the early Return, so neither the images
			' nor the imaging object outlive the call.
			GdPictureDocumentUtilities.ReleaseAllGdPictureImages()
			oGdPictureImaging.Dispose()
		End Try

	End Sub

	Private Sub cmdGetDimensions_Click(sender As Object, e As EventArgs) Handles cmdGetDimensions.Click

		' Reads the path currently in the source box. An empty or unreadable path goes through
		' GetDimensions' warning paths.
		GetDimensions(txtSource.Text)

	End Sub

	Private Sub picLeft_MouseDown(sender As Object, e As MouseEventArgs) Handles picLeft.MouseDown

		txtLeft.Focus()
		ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)

	End Sub

    Private Sub picTop_MouseDown(sender As Object, e As MouseEventArgs) Handles picTop.MouseDown

        txtTop.Focus()
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)

    End Sub

    Private Sub picWidth_MouseDown(sender As Object, e As MouseEventArgs) Handles picWidth.MouseDown

        txtWidth.Focus()
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)

    End Sub

    Private Sub picHeight_MouseDown(sender As Object, e As MouseEventArgs) Handles picHeight.MouseDown

        txtHeight.Focus()
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)

    End Sub

    ''' <summary>
    ''' Reads dimensions from any file picked here without changing txtSource, so the size fields
    ''' can come from a file other than the source.
    ''' </summary>
    Private Sub KryptonButton1_Click(sender As Object, e As EventArgs) Handles KryptonButton1.Click
        Try

            With OpenFileDialog
                .Filter = "All Files (*.*)|*.*"

                If Not (txtSource.Text = "") And txtSource.Text.IndexOfAny(GetInvalidPathChars()) < 0 Then
                    .InitialDirectory = GetDirectoryName(txtSource.Text)
                    .FileName = GetFileName(txtSource.Text)
                Else
                    .FileName = ""
                End If

                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' Only the form fields are filled. Exceptions from the dialog or path helpers
                    ' are swallowed by the empty Catch.
                    GetDimensions(.FileName)
                End If

            End With

        Catch ex As Exception
        End Try
    End Sub

    Private Sub chkAutoRotate_CheckedChanged(sender As Object, e As EventArgs) Handles chkAutoRotate.CheckedChanged
        ' Manual rotation is locked while auto-rotate is on. Both values are still saved to gData
        ' on OK.
        panelRotate.Enabled = Not chkAutoRotate.Checked
    End Sub

#End Region
End Class
