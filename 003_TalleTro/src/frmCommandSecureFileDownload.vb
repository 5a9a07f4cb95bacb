''' <summary>
''' Lets the user edit the settings of a secure file download node. On load it copies the seven
''' entries of garrData into its fields. On OK it validates the fields and writes them back into
''' gData as one string joined by MASTER_SEP_5, then sets DialogResult so the caller can read gData.
''' Cancel only sets DialogResult. The icon handlers focus a field and show the shared context menu.
''' </summary>
Public Class frmCommandSecureFileDownload


    Private Sub frmCommandSecureFileDownload_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        lblInfo.Text = "This plugin can only dowload from other " & gInfo.ProductNameShort & " servers and" & vbCrLf & "uses the internal secure webservice (SSL) to transfer the file."

        'Transfer the current node parameters to the dialog
        txtSourcefile.Text = garrData(0)
        txtDestinationfile.Text = garrData(1)
        ' An empty entry leaves the checkbox at its designer state, while a saved "1" or "0"
        ' becomes checked or unchecked through CBool.
        If garrData(2) <> "" Then chkOverwrite.Checked = CBool(garrData(2))
        If Not garrData(3) = "" Then chkAutoCreate.Checked = CBool(garrData(3))

        txtComputername.Text = garrData(4)
        txtPassword.Text = garrData(5)
        If Not garrData(6) = "" Then chkDelete.Checked = CBool(garrData(6))

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        ' The checks run in field order and stop at the first empty field, so at most one error is
        ' shown at a time. DialogResult is left unset, which keeps the form open.
        If txtSourcefile.Text = "" Then
            ErrorProvider1.SetError(txtSourcefile, "File to dowload not configured!")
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

        'Add the data of the dialog(s) to the global data to save the information in the node
        gData = txtSourcefile.Text & MASTER_SEP_5
        gData = gData & txtDestinationfile.Text & MASTER_SEP_5
        If chkOverwrite.Checked Then
            gData = gData & "1" & MASTER_SEP_5
        Else
            gData = gData & "0" & MASTER_SEP_5
        End If
        If chkAutoCreate.Checked Then
            gData = gData & "1" & MASTER_SEP_5
        Else
            gData = gData & "0" & MASTER_SEP_5
        End If
        gData = gData & txtComputername.Text & MASTER_SEP_5
        ' The password is stored followed by the literal marker _$PW$_ before its separator.
        gData = gData & txtPassword.Text & "_$PW$_" & MASTER_SEP_5
        If chkDelete.Checked Then
            ' The last field gets no trailing separator.
            gData = gData & "1"
        Else
            gData = gData & "0"
        End If

        ' Setting DialogResult on a modal form closes it and returns OK to the caller.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

    ''' <summary>
    ''' Picks a local path with a save dialog and writes it into the destination field.
    ''' </summary>
    Private Sub cmdBrowseSource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseSource.Click

        With SaveFileDialog1

            ' The dialog is prefilled only from a non-empty path without invalid path characters,
            ' because GetDirectoryName rejects such characters.
            If txtDestinationfile.Text <> "" And txtDestinationfile.Text.IndexOfAny(System.IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = System.IO.Path.GetDirectoryName(txtDestinationfile.Text)
                .FileName = System.IO.Path.GetFileName(txtDestinationfile.Text)
            Else
                .FileName = ""
            End If

            .Filter = "All files (*.*)|*.*"

            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then

                txtDestinationfile.Text = .FileName

            End If

        End With

    End Sub

    ''' <summary>
    ''' Each icon handler focuses its matching text box before showing this form's ContextPopupMenu
    ''' at the click point on the icon.
    ''' </summary>
    Private Sub picComputername_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picComputername.MouseDown
        txtComputername.Focus()
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

    Private Sub picDestination_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picDestination.MouseDown
        txtDestinationfile.Focus()
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

    Private Sub picPassword_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picPassword.MouseDown
        txtPassword.Focus()
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

    Private Sub picSource_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSource.MouseDown
        txtSourcefile.Focus()
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

End Class
