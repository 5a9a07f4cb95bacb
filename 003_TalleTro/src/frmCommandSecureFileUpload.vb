' Edits a secure file upload command in a modal dialog. On load it fills the controls from the six
' entries of garrData. On OK it checks the four text fields and writes the same six values, in the
' same order, into gData as one delimited string, then closes with DialogResult.OK. Cancel closes
' without touching gData, so callers should read gData only after an OK result.
Imports ComponentFactory.Krypton.Toolkit

Public Class frmCommandSecureFileUpload

    Private Sub frmCommandRemoteFileUpload_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        lblInfo.Text = "This plugin can only upload to other " & gInfo.ProductNameShort & " servers and" & vbCrLf & "uses the internal secure webservice (SSL) to transfer the file."

        ' Indexes 0 to 5 must match the order that cmdOk_Click writes: source, destination,
        ' overwrite, auto-create, computer name, password.
        txtSourcefile.Text = garrData(0)
        txtDestinationfile.Text = garrData(1)
        ' The strings are converted to Boolean implicitly, so empty strings are skipped and leave
        ' the designer default.
        If garrData(2) <> "" Then chkOverwrite.Checked = garrData(2)
        If garrData(3) <> "" Then chkAutoCreate.Checked = garrData(3)
        txtComputername.Text = garrData(4)
        txtPassword.Text = garrData(5)

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        ' Validation stops at the first empty field, so at most one new error icon appears per
        ' click, and each field that passes has its earlier error cleared.
        If txtSourcefile.Text = "" Then
            ErrorProvider1.SetError(txtSourcefile, "File to upload not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtSourcefile, "")
        End If

        If txtDestinationfile.Text = "" Then
            ErrorProvider1.SetError(txtDestinationfile, "Destination file not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtDestinationfile, "")
        End If

        If txtComputername.Text = "" Then
            ErrorProvider1.SetError(txtComputername, "Remote computername not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtComputername, "")
        End If

        If txtPassword.Text = "" Then
            ErrorProvider1.SetError(txtPassword, "Password can't be empty!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtPassword, "")
        End If


        ' For example, source C:\a.txt, destination D:\b.txt, overwrite checked and auto-create
        ' unchecked give C:\a.txt, D:\b.txt, 1, 0, the computer name and the password, joined by
        ' MASTER_SEP_5. The password is followed by _$PW$_ instead of a separator.
        gData = txtSourcefile.Text & MASTER_SEP_5
        gData = gData & txtDestinationfile.Text & MASTER_SEP_5
        If chkOverwrite.Checked = True Then
            gData = gData & "1" & MASTER_SEP_5
        Else
            gData = gData & "0" & MASTER_SEP_5
        End If
        If chkAutoCreate.Checked = True Then
            gData = gData & "1" & MASTER_SEP_5
        Else
            gData = gData & "0" & MASTER_SEP_5
        End If
        gData = gData & txtComputername.Text & MASTER_SEP_5
        gData = gData & txtPassword.Text & "_$PW$_"

        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub cmdBrowseSource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseSource.Click

        With OpenFileDialog
            ' The directory is preset only for non-empty text without invalid path characters,
            ' because Path.GetDirectoryName throws on invalid characters.
            If txtSourcefile.Text <> "" And txtSourcefile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtSourcefile.Text)
                .FileName = IO.Path.GetFileName(txtSourcefile.Text)
            Else
                .FileName = ""
            End If
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtSourcefile.Text = .FileName
            End If
        End With


    End Sub

    Private Sub picComputername_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picComputername.MouseDown
        ' Each icon focuses its own text box before it shows the shared popup menu at the click
        ' point, so the menu opens with that field focused.
        txtComputername.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picDestination_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picDestination.MouseDown
        txtDestinationfile.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picPassword_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picPassword.MouseDown
        txtPassword.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picSource_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSource.MouseDown
        txtSourcefile.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

End Class
