Public Class frmCommandBase64Decode

    Private Sub frmCommandBase64Decode_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' draw necessary fields
        txtSourcefile.Text = gData(0)
        txtDestinationfile.Text = gData(1)

        If gData(2) <> "" Then
            chkOverwrite.Checked = gData(2)
        End If
        If gData(3) <> "" Then
            chkAutoCreate.Checked = gData(3)
        End If
        ' An empty encoding is run as "Default".
        If gData(4) <> "" Then
            cmbEncoding.Text = gData(4)
        Else
            cmbEncoding.Text = "Default"
        End If

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' check source
        If txtSourcefile.Text = "" Then
            ' set error
            ErrorProvider1.SetError(txtSourcefile, "Sourcefile not configured!")
            Exit Sub
        Else
            ' delete error
            ErrorProvider1.SetError(txtSourcefile, "")
        End If
        ' check destination
        If txtDestinationfile.Text = "" Then
            ErrorProvider1.SetError(txtDestinationfile, "Destinationfile not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtDestinationfile, "")
        End If
        ' delete current data
        ReDim gData(4)
        gData(0) = txtSourcefile.Text
        gData(1) = txtDestinationfile.Text
        If chkOverwrite.Checked = True Then
            gData(2) = 1
        Else
            gData(2) = 0
        End If
        If chkAutoCreate.Checked = True Then
            gData(3) = 1
        Else
            gData(3) = 0
        End If
        gData(4) = cmbEncoding.Text
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub picDestination_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picDestination.MouseDown
        txtDestinationfile.Focus()
        Dim Popup As ContextMenuStrip = ContextPopupMenu(Me)
        Popup.Show(sender, e.Location)
    End Sub

    Private Sub picSource_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSource.MouseDown
        txtSourcefile.Focus()
        Dim Popup As ContextMenuStrip = ContextPopupMenu(Me)
        Popup.Show(sender, e.Location)
    End Sub

    Private Sub cmdBrowseSource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseSource.Click
        With OpenFileDialog1
            If txtSourcefile.Text <> "" And txtSourcefile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtSourcefile.Text)
                .FileName = IO.Path.GetFileName(txtSourcefile.Text)
            Else
                .FileName = ""
            End If

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtSourcefile.Text = .FileName
            End If
        End With
    End Sub

    Private Sub cmdBrowseDestination_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseDestination.Click
        With SaveFileDialog1
            .Filter = "All files|*.*"
            If txtDestinationfile.Text <> "" And txtDestinationfile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtDestinationfile.Text)
                .FileName = IO.Path.GetFileName(txtDestinationfile.Text)
            Else
                .FileName = ""
            End If

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtDestinationfile.Text = .FileName
            End If
        End With
    End Sub

End Class
