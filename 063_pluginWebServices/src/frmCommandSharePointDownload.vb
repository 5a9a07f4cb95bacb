' Edits a SharePoint download command through the shared gData array. Load copies slots 0 to 6
' into the controls. OK validates the fields, then rebuilds gData with the same seven slots and
' closes with OK. Cancel leaves gData as it was. The caller must fill gData before showing the
' form, and it should read gData back only after an OK result.
Imports ComponentFactory.Krypton.Toolkit

Friend Class frmCommandSharePointDownload

    Private Sub frmCommandSharePointDownload_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        'must have 1 item
        If gData(0) <> "" Then txtDocumentURL.Text = gData(0)
        txtOutputFile.Text = gData(1)

        ' Any mode other than LOGIN or ONLINE, including an empty one, selects the default option.
        ' Checking an option also runs its CheckedChanged handler, which sets the login panel's
        ' enabled state.
        If gData(2) = "LOGIN" Then
            optNetwork.Checked = True
        ElseIf gData(2) = "ONLINE" Then
            optOnline.Checked = True
        Else
            optDefault.Checked = True
        End If

        txtUsername.Text = gData(3)
        txtPassword.Text = gData(4)
        txtDomain.Text = gData(5)

        If gData(6) <> "" Then txtCopyURL.Text = gData(6)

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' The URL is checked before the output file. A failure exits before gData is touched and
        ' keeps the dialog open.
        If txtDocumentURL.Text = "" Then
            ErrorProvider1.SetError(txtDocumentURL, "Document URL not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtDocumentURL, "")
        End If

        If txtOutputFile.Text = "" Then
            ErrorProvider1.SetError(txtOutputFile, "Output file not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtOutputFile, "")
        End If

        ' ReDim without Preserve discards the previous contents and creates indices 0 to 6.
        ReDim gData(6)

        gData(0) = txtDocumentURL.Text
        gData(1) = txtOutputFile.Text

        ' The option-to-mode mapping is the reverse of the one in Load, so optNetwork is saved as
        ' LOGIN.
        If optDefault.Checked = True Then
            gData(2) = "DEFAULT"
        ElseIf optOnline.Checked = True Then
            gData(2) = "ONLINE"
        Else
            gData(2) = "LOGIN"
        End If

        gData(3) = txtUsername.Text
        ' Only the password slot is stored with an added suffix. Every other field is stored as
        ' typed.
        gData(4) = txtPassword.Text & "_$PW$_"
        gData(5) = txtDomain.Text
        gData(6) = txtCopyURL.Text

        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub optDefault_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optDefault.CheckedChanged
        ' Default mode hides all credentials. Network mode enables the whole panel, and online
        ' mode enables it without the domain.
        panelLogin.Enabled = False
    End Sub

    Private Sub optNetwork_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optNetwork.CheckedChanged
        panelLogin.Enabled = True

        picDomain.Enabled = True
        txtDomain.Enabled = True
    End Sub

    Private Sub cmdBrowseOutputFile_Click(sender As System.Object, e As System.EventArgs) Handles cmdBrowseOutputFile.Click
        With SaveFileDialog1
            .Filter = "All files (*.*)|*.*"

            ' The dialog is seeded only from a path free of invalid characters, which
            ' GetDirectoryName would reject. For example, C:\out\doc.docx gives the folder C:\out
            ' and the name doc.docx.
            If txtOutputFile.Text <> "" And txtOutputFile.Text.IndexOfAny(System.IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = System.IO.Path.GetDirectoryName(txtOutputFile.Text)
                .FileName = System.IO.Path.GetFileName(txtOutputFile.Text)
            Else
                .FileName = ""
            End If

            ' If the dialog is cancelled, the current path is left unchanged.
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtOutputFile.Text = .FileName
            End If
        End With
    End Sub

    Private Sub picDocumentURL_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picDocumentURL.MouseDown
        ' Each icon focuses its matching text box before opening the shared popup at the click
        ' location.
        txtDocumentURL.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picOutputFile_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picOutputFile.MouseDown
        txtOutputFile.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picPassword_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picPassword.MouseDown
        txtPassword.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picUsername_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picUsername.MouseDown
        txtUsername.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub optOnline_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optOnline.CheckedChanged
        panelLogin.Enabled = True

        picDomain.Enabled = False
        txtDomain.Enabled = False
    End Sub

    Private Sub picDomain_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picDomain.MouseDown
        txtDomain.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub


End Class
