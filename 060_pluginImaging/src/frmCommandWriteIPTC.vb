' Edits the parameters of a "WriteIPTC" command through the shared gData array. Load copies gData
' slots 0 to 5 into the controls, and OK checks the required fields, then rebuilds gData in the
' same slot order before closing with DialogResult.OK. Cancel closes without touching gData. The
' tag combo holds either names from two GdPicture enumerations, filled by ResetTags on load and by
' a button, or the IPTC IDs read from an image the user picks.
Imports System.IO
Imports System.Enum

Class frmCommandWriteIPTC

    Private Sub frmCommandWriteIPTC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' ResetTags runs first so the tag list exists before a stored tag name is put into the
        ' combo text.
        ResetTags()

        'Execute Command "WriteIPTC"
        ' gData(0) = Imagefile
        ' gData(1) = Tag name
        ' gData(2) = Value
        ' gData(3) = Update sourcefile
        ' gData(4) = Outputfile
        ' gData(5) = Quality
        '------------------------------------------------------------------
        txtImagefile.Text = gData(0)
        ' Empty slots keep the designer defaults for tag, checkbox and quality, while the image
        ' file, value and output file are always overwritten.
        If gData(1) <> "" Then cmbIPTCtag.Text = gData(1)
        txtValue.Text = gData(2)
        ' CBool accepts the "1" and "0" that cmdOk writes, as well as "True" and "False". Any
        ' other non-numeric text throws.
        If gData(3) <> "" Then chkUpdateSource.Checked = CBool(gData(3))
        txtOutputfile.Text = gData(4)
        If gData(5) <> "" Then txtQuality.Text = gData(5)

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        ' Checking stops at the first empty required field. Clearing the error on success removes
        ' a marker left by an earlier attempt. Output file and quality are not checked and may be
        ' empty.
        If txtImagefile.Text = "" Then
            ErrorProvider1.SetError(txtImagefile, "Imagefile not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtImagefile, "")
        End If

        If cmbIPTCtag.Text = "" Then
            ErrorProvider1.SetError(cmbIPTCtag, "IPTC tag not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(cmbIPTCtag, "")
        End If

        If txtValue.Text = "" Then
            ErrorProvider1.SetError(txtValue, "Value not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtValue, "")
        End If

        ' ReDim without Preserve discards the old contents and leaves six empty slots, indexes 0
        ' to 5.
        ReDim gData(5)

        'Execute Command "WriteIPTC"
        ' gData(0) = Imagefile
        ' gData(1) = Tag name
        ' gData(2) = Value
        ' gData(3) = Update sourcefile
        ' gData(4) = Outputfile
        ' gData(5) = Quality
        '------------------------------------------------------------------

        gData(0) = txtImagefile.Text
        gData(1) = cmbIPTCtag.Text
        gData(2) = txtValue.Text

        ' The flag is stored as the text "1" or "0", which Load turns back into a Boolean with
        ' CBool.
        If chkUpdateSource.Checked = True Then
            gData(3) = "1"
        Else
            gData(3) = "0"
        End If

        gData(4) = txtOutputfile.Text
        gData(5) = txtQuality.Text

        ' Setting DialogResult closes the modal form, after which the caller can read the rebuilt
        ' gData.
        DialogResult = DialogResult.OK

    End Sub

    Private Sub cmdBrowseImagefile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseImagefile.Click
        With OpenFileDialog1
            .Filter = "Image files (*.jpg;*.tif;*.tiff)" & "|*.jpg;*.tif;*.tiff|Adobe Photoshop files (*.psd)|*.psd|All files (*.*)|*.*"
            ' The invalid-character check keeps the Path calls from throwing on bad text. For
            ' example, C:\img\a.jpg opens the dialog in C:\img with a.jpg preselected.
            If txtImagefile.Text <> "" And txtImagefile.Text.IndexOfAny(System.IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = System.IO.Path.GetDirectoryName(txtImagefile.Text)
                .FileName = System.IO.Path.GetFileName(txtImagefile.Text)
            Else
                .FileName = ""
            End If
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then txtImagefile.Text = .FileName
        End With
    End Sub

    Private Sub cmdLoadFromFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLoadFromFile.Click
        With OpenFileDialog1
            .Filter = "Image files (*.jpg;*.tif;*.tiff)" & "|*.jpg;*.tif;*.tiff|Adobe Photoshop files (*.psd)|*.psd|All files (*.*)|*.*"
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then

                ' The imaging object is created outside the Try so that the Finally block can
                ' always dispose it.
                Dim oGdPictureImaging As New GdPicture14.GdPictureImaging

                Try

                    ' The list is cleared before loading, so a file that fails to load leaves an
                    ' empty list until ResetTags refills it.
                    cmbIPTCtag.Items.Clear()
                    cmbIPTCtag.Text = ""

                    Dim oLicenseManager As New GdPicture14.LicenseManager
                    oLicenseManager.RegisterKEY(ReadSerial("GdPictureSDK_PDF"))
                    Dim imageID As Integer = oGdPictureImaging.CreateGdPictureImageFromFile(.FileName)

                    ' IPTC entries are indexed from 1 to the count, so a count of 3 reads entries
                    ' 1, 2 and 3, and a count of 0 adds nothing. Each entry's ID is added as text,
                    ' not as an enum name.
                    Dim iTotal = oGdPictureImaging.IPTCCount(imageID)

                    For i As Integer = 1 To iTotal
                        cmbIPTCtag.Items.Add(oGdPictureImaging.IPTCGetID(imageID, i).ToString)
                    Next

                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                Finally
                    ' Runs whether or not loading failed. It releases the loaded image before the
                    ' imaging object is disposed.
                    GdPicture14.GdPictureDocumentUtilities.ReleaseAllGdPictureImages()
                    oGdPictureImaging.Dispose()
                End Try

            End If
        End With
    End Sub

    Private Sub picImagefile_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picImagefile.MouseDown
        txtImagefile.Focus()
        ' The related field gets focus before the popup menu opens at the click point on the
        ' picture box.
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

    Private Sub picIPTCtag_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picIPTCtag.MouseDown
        With cmbIPTCtag
            ' The selection is saved before Focus and restored after it, so focusing the combo
            ' does not lose the selected text.
            Dim intStartPos As Integer = .SelectionStart
            Dim intLength As Integer = .SelectionLength
            .Focus()
            .SelectionStart = intStartPos
            .SelectionLength = intLength
        End With
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

    Private Sub picValue_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picValue.MouseDown
        txtValue.Focus()
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

#Region "Output"

    Private Sub cmdBrowseOutput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseOutput.Click
        With SaveFileDialog1
            ' Only JPEG and TIFF are offered as output formats.
            .Filter = "JPEG Files (*.jpg)|*.jpg|TIFF Files (*.tif)|*.tif"
            If txtOutputfile.Text <> "" And txtOutputfile.Text.IndexOfAny(System.IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = System.IO.Path.GetDirectoryName(txtOutputfile.Text)
                .FileName = System.IO.Path.GetFileName(txtOutputfile.Text)
            Else
                .FileName = ""
            End If
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then txtOutputfile.Text = .FileName
        End With
    End Sub

    Private Sub picOutputfile_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picOutputfile.MouseDown
        txtOutputfile.Focus()
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

    Private Sub chkUpdateSource_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkUpdateSource.CheckedChanged
        ' Output settings only matter when the source file is not updated in place. The disabled
        ' fields keep their text, and cmdOk still stores it in gData.
        panelOutput.Enabled = Not chkUpdateSource.Checked
    End Sub

#End Region

    Private Sub KryptonButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles KryptonButton1.Click
        ResetTags()
    End Sub

    Private Sub ResetTags()
        Try
            cmbIPTCtag.Items.Clear()
            ' Only names starting with "IPTC" from IPTCTags and "Tag" from Tags are added. Any
            ' exception is swallowed, leaving whatever was added up to that point.
            For Each tag As Object In System.Enum.GetValues(GetType(GdPicture14.IPTCTags))
                If tag.ToString.StartsWith("IPTC") Then cmbIPTCtag.Items.Add(tag.ToString)
            Next
            For Each tag As Object In System.Enum.GetValues(GetType(GdPicture14.Tags))
                If tag.ToString.StartsWith("Tag") Then cmbIPTCtag.Items.Add(tag.ToString)
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub picQuality_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picQuality.MouseDown
        txtQuality.Focus()
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

End Class
