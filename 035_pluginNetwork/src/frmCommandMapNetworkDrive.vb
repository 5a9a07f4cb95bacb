Friend Class frmCommandMapNetworkDrive

    Private Sub frmCommandOpenURL_Load( _
     ByVal sender As System.Object, _
     ByVal e As System.EventArgs) Handles MyBase.Load

        'Add drive letters to dropdown
        With cmbDriveLetter
            Dim l_strDriveLetters As String = "CDEFGHIJKLMNOPQRSTUVWXYZ"

            Dim n As Integer
            ' 24 letters give the items "C:" through "Z:". A and B are not offered.
            For n = 0 To l_strDriveLetters.Length - 1
                .Items.Add(l_strDriveLetters.Substring(n, 1) & ":")
            Next

            'Default the combo box to Z:
            .Text = "Z:"
        End With

        'Fill form from configured data
        If Not gData(0) = "" Then cmbDriveLetter.Text = gData(0)
        txtUNCpath.Text = gData(1)
        txtUsername.Text = gData(2)
        txtPassword.Text = gData(3)
        ' Empty is skipped because CBool throws on an empty string; "1" gives True and "0" gives
        ' False.
        If Not gData(4) = "" Then chkMap.Checked = CBool(gData(4))

    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        'Check we have something entered in the UNC path text box
        If txtUNCpath.Text = "" Then
            ErrorProvider1.SetError(txtUNCpath, "UNC Path not configured!")

            ' DialogResult stays unset, so the dialog remains open.
            Exit Sub
        Else
            ErrorProvider1.SetError(txtUNCpath, "")
        End If

        ' Five slots, read back by the same indexes in Load: 0 drive letter, 1 UNC path, 2
        ' username, 3 password, 4 map flag as "1" or "0".
        ReDim gData(4)
        gData(0) = cmbDriveLetter.Text
        gData(1) = txtUNCpath.Text
        gData(2) = txtUsername.Text
        gData(3) = txtPassword.Text & "_$PW$_"
        If chkMap.Checked Then
            gData(4) = "1"
        Else
            gData(4) = "0"
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub picDriveLetter_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picDriveLetter.MouseDown
        With cmbDriveLetter
            ' Keep the selection so focusing the combo doesn't lose what the user had selected.
            Dim l_intSelectionStart As Integer = .SelectionStart
            Dim l_intSelectionLength As Integer = .SelectionLength
            'Set focus back to the combo so the copy paste options work on the combo text.
            .Focus()
            .SelectionStart = l_intSelectionStart
            .SelectionLength = l_intSelectionLength

            ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
        End With

    End Sub

    Private Sub picUNCpath_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picUNCpath.MouseDown
        With txtUNCpath
            'Set focus back to the text box so the copy paste options work on its text.
            .Focus()

            ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
        End With
    End Sub

    Private Sub picUsername_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picUsername.MouseDown
        With txtUsername
            'Set focus back to the text box so the copy paste options work on its text.
            .Focus()

            ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
        End With
    End Sub

    Private Sub picPassword_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picPassword.MouseDown
        With txtPassword
            'Set focus back to the text box so the copy paste options work on its text.
            .Focus()

            ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
        End With
    End Sub

    Private Sub chkMap_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMap.CheckedChanged
        ' The checkbox starts checked, so this only fires on load when the saved flag is "0".
        panelMap.Enabled = chkMap.Checked
    End Sub

End Class
