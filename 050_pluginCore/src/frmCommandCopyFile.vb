''' <summary>
''' A modal editor for one copy-file command, whose settings travel through the shared array gData.
''' Load reads six strings from gData: the source path, the destination path, then four flags
''' (overwrite, auto-create, CRC copy, number). OK checks that both paths are non-empty, rebuilds
''' gData with "1"/"0" flags and closes with DialogResult OK, so the caller reads gData back
''' afterwards. The overwrite and number options are kept mutually exclusive.
''' </summary>
Friend Class frmCommandCopyFile
    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmCommandCopyFile_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' gData must hold at least six elements here, or indexing fails.
        txtSourcefile.Text = gData(0)
        txtDestinationfile.Text = gData(1)
        ' An empty string leaves the designer default in place. Otherwise "1" or "0" is converted
        ' implicitly to Boolean. Setting Checked fires the CheckedChanged handlers below, so the
        ' loaded flags get the same enable rules.
        If gData(2) <> "" Then chkOverwrite.Checked = gData(2)
        If gData(3) <> "" Then chkAutoCreate.Checked = gData(3)
        If gData(4) <> "" Then chkCRCcopy.Checked = gData(4)
        If gData(5) <> "" Then chkNumber.Checked = gData(5)
    End Sub
    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' Validation stops at the first empty path and leaves gData and the dialog untouched.
        ' Passing "" to SetError clears a previous error icon.
        If txtSourcefile.Text = "" Then
            ErrorProvider1.SetError(txtSourcefile, "Sourcefile not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtSourcefile, "")
        End If

        If txtDestinationfile.Text = "" Then
            ErrorProvider1.SetError(txtDestinationfile, "Destinationfile not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtDestinationfile, "")
        End If

        ' ReDim without Preserve discards the old contents and allocates indices 0 to 5.
        ReDim gData(5)
        gData(0) = txtSourcefile.Text
        gData(1) = txtDestinationfile.Text
        If chkOverwrite.Checked Then
            gData(2) = "1"
        Else
            gData(2) = "0"
        End If
        If chkAutoCreate.Checked Then
            gData(3) = "1"
        Else
            gData(3) = "0"
        End If
        If chkCRCcopy.Checked Then
            gData(4) = "1"
        Else
            gData(4) = "0"
        End If
        If chkNumber.Checked Then
            gData(5) = "1"
        Else
            gData(5) = "0"
        End If

        DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
    Private Sub picSource_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSource.MouseDown
        txtSourcefile.Focus()
        ' The matching text box takes focus before the popup opens at the click point within the
        ' picture.
        ContextPopupMenu(Me).Show(CType(sender, System.Windows.Forms.Control), e.Location)
    End Sub
    Private Sub picDestination_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picDestination.MouseDown
        txtDestinationfile.Focus()
        ContextPopupMenu(Me).Show(CType(sender, System.Windows.Forms.Control), e.Location)
    End Sub
    Private Sub cmdBrowseSource_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBrowseSource.Click
        With OpenFileDialog
            ' The current text seeds the dialog only when it contains no "<" and no invalid path
            ' characters. Such characters could make GetDirectoryName or GetFileName throw.
            If txtSourcefile.Text <> "" And Not txtSourcefile.Text.Contains("<") And txtSourcefile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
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
    Private Sub cmdBrowseDestination_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBrowseDestination.Click
        With SaveFileDialog1
            .Filter = "All files|*.*"

            If txtDestinationfile.Text <> "" And Not txtDestinationfile.Text.Contains("<") And txtDestinationfile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = System.IO.Path.GetDirectoryName(txtDestinationfile.Text)
                .FileName = System.IO.Path.GetFileName(txtDestinationfile.Text)
            Else
                .FileName = ""
            End If

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtDestinationfile.Text = .FileName
            End If
        End With
    End Sub
    Private Sub frmCommandCopyFile_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        txtSourcefile.Focus()
    End Sub
    Private Sub chkOverwrite_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkOverwrite.CheckedChanged
        ' Checking overwrite clears and disables number. Clearing number fires its handler, which
        ' re-enables overwrite without changing it.
        chkNumber.Enabled = Not chkOverwrite.Checked
        If chkOverwrite.Checked = True Then chkNumber.Checked = False
    End Sub
    Private Sub chkNumber_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkNumber.CheckedChanged
        chkOverwrite.Enabled = Not chkNumber.Checked
        If chkNumber.Checked = True Then chkOverwrite.Checked = False
    End Sub

End Class
