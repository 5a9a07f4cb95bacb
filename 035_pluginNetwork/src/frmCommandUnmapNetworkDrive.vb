' Edits the settings for an unmap network drive command: a drive letter, a UNC path and which of
' the two is used. The shared gData array carries the values both ways. Load reads gData(0) to
' gData(2), so the caller must fill at least three elements before showing the form. OK writes the
' edited values back and Cancel leaves gData untouched.
Imports ComponentFactory.Krypton.Toolkit

Friend Class frmCommandUnmapNetworkDrive

    Private Sub frmCommandUnmapNetworkDrive_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        ' Drive letter
        With cmbDriveLetter
            ' Offers the letters C through Z, giving 24 entries from "C:" to "Z:".
            For i As Integer = 0 To "CDEFGHIJKLMNOPQRSTUVWXYZ".Length - 1
                .Items.Add("CDEFGHIJKLMNOPQRSTUVWXYZ".Substring(i, 1) & ":")
            Next
            .Text = "Z:"
        End With

        ' An empty stored letter keeps the default "Z:".
        If Not gData(0) = "" Then cmbDriveLetter.Text = gData(0)
        txtUNCpath.Text = gData(1)
        ' Any value other than "UNC", including an empty one, selects drive mode.
        Select Case gData(2)
            Case "UNC"
                optUNC.Checked = True
            Case Else
                optDrive.Checked = True
        End Select

    End Sub

    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOk.Click
        ' Replaces gData with a new array of exactly three elements.
        ReDim gData(2)
        gData(0) = cmbDriveLetter.Text
        gData(1) = txtUNCpath.Text
        ' Writes "DRIVE" or "UNC", the values that Load checks for.
        If optDrive.Checked = True Then gData(2) = "DRIVE" Else gData(2) = "UNC"
        DialogResult = DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub

    Private Sub picDriveLetter_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picDriveLetter.MouseDown
        With cmbDriveLetter
            ' Saves the selection so that it can be restored after Focus, before the popup menu
            ' opens.
            Dim SelectionStart As Integer = .SelectionStart
            Dim SelectionLength As Integer = .SelectionLength
            .Focus()
            .SelectionStart = SelectionStart
            .SelectionLength = SelectionLength
        End With
        modPopupMenus.ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picUNCpath_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picUNCpath.MouseDown
        txtUNCpath.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub optDrive_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optDrive.CheckedChanged
        panelMap.Enabled = True
        panelUNC.Enabled = False
    End Sub

    Private Sub optUNC_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optUNC.CheckedChanged
        panelMap.Enabled = False
        panelUNC.Enabled = True
    End Sub

End Class
