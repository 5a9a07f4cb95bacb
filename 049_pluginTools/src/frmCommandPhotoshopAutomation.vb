' Edits seven string settings held in the shared gData array: the load handler copies gData(0)
' through gData(6) into the controls, and the OK handler rebuilds the array from them. The
' settings are input and output paths, an overwrite flag, a save-options string shaped
' "Type:options", a unit name, and resize and composite records packed with MASTER_SEP_4. Save
' options go to frmSaveOptions through the shared gSaveOptions field. They come back into
' strSaveOptions only when that dialog returns OK.
Imports QueryADataset
Imports System.IO
Friend Class frmCommandPhotoshopAutomation
    Private Sub frmCommandPhotoshopAutomation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Expects gData to have at least seven entries, because indices 0 to 6 are read without a
        ' bounds check.
        txtDocumentIn.Text = gData(0)
        txtDocumentOut.Text = gData(1)
        If gData(2) <> "" Then
            ' CBool on the stored text turns "1" into True and "0" into False, matching what
            ' cmdOk_Click writes.
            chkOverwrite.Checked = CBool(gData(2))
        End If

        ' These defaults stay unless gData(3) or gData(4) hold a value.
        cmbFileType.Text = "JPEG"
        cmbUnitValue.Text = "Pixels"

        strSaveOptions = gData(3)
        ' Seeds the shared field so the save options dialog starts from the stored options.
        gSaveOptions = strSaveOptions
        If strSaveOptions <> "" Then
            cmbFileType.Text = strSaveOptions.Split(CChar(":"))(0)
        End If

        If gData(4) <> "" Then
            cmbUnitValue.Text = gData(4)
        End If

        If gData(5) <> "" Then
            ' The resize record must split into at least four fields, ordered as enabled flag,
            ' width, height and resolution.
            Dim strArgs() As String = Split(gData(5), MASTER_SEP_4, -1, CompareMethod.Text)
            chkEnable1.Checked = CBool(strArgs(0))
            txtWidth.Text = strArgs(1)
            txtHeight.Text = strArgs(2)
            txtResolution.Text = strArgs(3)
        End If


        If gData(6) <> "" Then
            Dim strArgs() As String = Split(gData(6), MASTER_SEP_4, -1, CompareMethod.Text)
            chkEnable2.Checked = CBool(strArgs(0))
            txtCompCfile.Text = strArgs(1)
        End If
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' ReDim without Preserve discards the old contents and leaves exactly seven entries.
        ReDim gData(6)
        gData(0) = txtDocumentIn.Text
        gData(1) = txtDocumentOut.Text

        If chkOverwrite.Checked = True Then
            gData(2) = "1"
        Else
            gData(2) = "0"
        End If

        ' strSaveOptions changes only when the save options dialog returns OK. If that dialog is
        ' cancelled, the previously stored options are saved again, unless another file type is
        ' chosen, in which case just "Type:" is saved.
        gData(3) = strSaveOptions
        ' For example, stored "" with JPEG selected stays "", stored "" with PNG becomes "PNG:",
        ' and stored "JPEG:x" with TIFF becomes "TIFF:", dropping options that belonged to the old
        ' type.
        If gData(3).Split(CChar(":"))(0) <> cmbFileType.Text AndAlso (gData(3) <> "" OrElse cmbFileType.Text <> "JPEG") Then
            gData(3) = (cmbFileType.Text & ":")
        End If

        gData(4) = cmbUnitValue.Text
        'resize option
        If (chkEnable1.Checked = True) Then
            gData(5) = "1" & MASTER_SEP_4
        Else
            gData(5) = "0" & MASTER_SEP_4
        End If
        ' The field order must match the split in the load handler.
        gData(5) &= txtWidth.Text & MASTER_SEP_4 & txtHeight.Text & MASTER_SEP_4 & txtResolution.Text

        'composite option
        If (chkEnable2.Checked = True) Then
            gData(6) = "1" & MASTER_SEP_4
        Else
            gData(6) = "0" & MASTER_SEP_4
        End If
        ' The trailing separator adds an empty third field, which the load handler ignores.
        gData(6) &= txtCompCfile.Text & MASTER_SEP_4
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdBrowseDocumentIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseDocumentIn.Click
        With OpenFileDialog1
            ' Seeds the dialog only from a non-empty path without invalid characters, so the Path
            ' calls get a usable value.
            If txtDocumentIn.Text <> "" And txtDocumentIn.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = Path.GetDirectoryName(txtDocumentIn.Text)
                .FileName = Path.GetFileName(txtDocumentIn.Text)
            Else
                .FileName = ""
            End If

            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                txtDocumentIn.Text = .FileName
            End If
        End With
    End Sub

    Private Sub cmdBrowseDocumentOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseDocumentOut.Click
        With SaveFileDialog1
            .Filter = "All files (*.*)|*.*"
            If txtDocumentOut.Text <> "" And txtDocumentOut.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = Path.GetDirectoryName(txtDocumentOut.Text)
                .FileName = Path.GetFileName(txtDocumentOut.Text)
            Else
                .FileName = ""
            End If

            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                txtDocumentOut.Text = .FileName
            End If
        End With
    End Sub

    Private Sub chkEnable1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnable1.CheckedChanged
        panelResize.Enabled = chkEnable1.Checked
    End Sub

    Private Sub cmdFileTypeOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFileTypeOptions.Click
        ' Options saved for a different file type are replaced by a bare "Type:" before the dialog
        ' opens.
        If gSaveOptions = "" Then
            gSaveOptions = (cmbFileType.Text & ":")
        ElseIf gSaveOptions.Split(CChar(":"))(0) <> cmbFileType.Text Then
            gSaveOptions = (cmbFileType.Text & ":")
        End If
        Using F As New frmSaveOptions
            If F.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Only OK commits the options, so cancelling keeps the previous strSaveOptions.
                strSaveOptions = gSaveOptions
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Each picture handler focuses its own text box first, then shows the menu from
    ''' ContextPopupMenu at the click point on the picture.
    ''' </summary>
    Private Sub picDocumentIn_MouseDown(sender As Object, e As MouseEventArgs) Handles picDocumentIn.MouseDown
        txtDocumentIn.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picDocumentOut_MouseDown(sender As Object, e As MouseEventArgs) Handles picDocumentOut.MouseDown
        txtDocumentOut.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picHeight_MouseDown(sender As Object, e As MouseEventArgs) Handles picHeight.MouseDown
        txtHeight.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picResolution_MouseDown(sender As Object, e As MouseEventArgs) Handles picResolution.MouseDown
        txtResolution.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picWidth_MouseDown(sender As Object, e As MouseEventArgs) Handles picWidth.MouseDown
        txtWidth.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub chkEnable2_CheckedChanged(sender As Object, e As EventArgs) Handles chkEnable2.CheckedChanged
        ' Like panelResize, the composite panel is usable only while its checkbox is ticked.
        panelComposite.Enabled = chkEnable2.Checked
    End Sub

    ''' <summary>
    ''' Holds the committed save options for this form, set at load from gData(3) and written back
    ''' to gData(3) on OK.
    ''' </summary>
    Private strSaveOptions As String = ""

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
End Class
