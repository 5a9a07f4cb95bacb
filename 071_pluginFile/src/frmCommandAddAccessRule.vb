' Dialog for editing the ten string parameters of an access-rule command, exchanged with the
' caller through the shared array gData. On load, the combo boxes are filled with the names of the
' access-control enums and of SimpleImpersonation.LogonType, and then the fields are filled from
' gData. The caller must fill gData with at least ten elements before showing the form, or the
' load handler fails on an out-of-range index. OK validates the required fields in a fixed order,
' rebuilds gData with the entered values and closes the dialog. The picture-box handlers focus
' their field and then open the shared popup menu.
Imports System.IO

Public Class frmCommandAddAccessRule

    Private Sub frmCommandAddAccessRule_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cmbRights.Items.Clear()
        For Each value As String In [Enum].GetNames(GetType(System.Security.AccessControl.FileSystemRights))
            cmbRights.Items.Add(value)
        Next

        cmbInheritanceFlags.Items.Clear()
        For Each value As String In [Enum].GetNames(GetType(System.Security.AccessControl.InheritanceFlags))
            cmbInheritanceFlags.Items.Add(value)
        Next
        ' Enum.GetNames lists only the single named values, so the combined flag is added as
        ' literal text; it is stored in gData(3) exactly as shown.
        cmbInheritanceFlags.Items.Add("ContainerInherit Or ObjectInherit")

        cmbPropagationFlags.Items.Clear()
        For Each value As String In [Enum].GetNames(GetType(System.Security.AccessControl.PropagationFlags))
            cmbPropagationFlags.Items.Add(value)
        Next

        cmbAccessControlType.Items.Clear()
        For Each value As String In [Enum].GetNames(GetType(System.Security.AccessControl.AccessControlType))
            cmbAccessControlType.Items.Add(value)
        Next

        cmbLogonType.Items.Clear()
        For Each value As String In [Enum].GetNames(GetType(SimpleImpersonation.LogonType))
            ' Every logon type name except "Unlock" is offered.
            If value <> "Unlock" Then cmbLogonType.Items.Add(value)
        Next
        ' This default stays unless gData(9) holds a non-empty value.
        cmbLogonType.Text = "NewCredentials"

        txtSource.Text = gData(0)
        txtIdentity.Text = gData(1)
        ' An empty stored value leaves the combo text unchanged instead of blanking it. For
        ' cmbLogonType this keeps the NewCredentials default.
        If gData(2) <> "" Then cmbRights.Text = gData(2)
        If gData(3) <> "" Then cmbInheritanceFlags.Text = gData(3)
        If gData(4) <> "" Then cmbPropagationFlags.Text = gData(4)
        If gData(5) <> "" Then cmbAccessControlType.Text = gData(5)
        txtDomain.Text = gData(6)
        txtUsername.Text = gData(7)
        txtPassword.Text = gData(8)
        If gData(9) <> "" Then cmbLogonType.Text = gData(9)
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        'Plausis!
        If txtSource.Text = "" Then
            ' Checks run top to bottom and stop at the first empty field, and each passed check
            ' clears its own error icon. Fields after the failing one keep any old icon until a
            ' later click gets past them.
            ErrorProvider1.SetError(txtSource, "Source File/Directory not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtSource, "")
        End If
        If txtIdentity.Text = "" Then
            ErrorProvider1.SetError(txtIdentity, "Identity not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtIdentity, "")
        End If
        If cmbRights.Text = "" Then
            ErrorProvider1.SetError(cmbRights, "FileSystemRights not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(cmbRights, "")
        End If
        If cmbInheritanceFlags.Text = "" Then
            ErrorProvider1.SetError(cmbInheritanceFlags, "InheritanceFlags not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(cmbInheritanceFlags, "")
        End If
        If cmbPropagationFlags.Text = "" Then
            ErrorProvider1.SetError(cmbPropagationFlags, "PropagationFlags not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(cmbPropagationFlags, "")
        End If
        If cmbAccessControlType.Text = "" Then
            ErrorProvider1.SetError(cmbAccessControlType, "AccessControlType not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(cmbAccessControlType, "")
        End If

        ' A logon type is required only when a username is given; with no username, an empty logon
        ' type is accepted.
        If txtUsername.Text <> "" Then
            If cmbLogonType.Text = "" Then
                ErrorProvider1.SetError(cmbLogonType, "LogonType not configured!")
                Exit Sub
            Else
                ErrorProvider1.SetError(cmbLogonType, "")
            End If
        End If

        ' ReDim without Preserve replaces the array with ten new slots, indices 0 to 9. Every slot
        ' is then filled in the same order the load handler reads them.
        ReDim gData(9)
        gData(0) = txtSource.Text
        gData(1) = txtIdentity.Text
        gData(2) = cmbRights.Text
        gData(3) = cmbInheritanceFlags.Text
        gData(4) = cmbPropagationFlags.Text
        gData(5) = cmbAccessControlType.Text
        gData(6) = txtDomain.Text
        gData(7) = txtUsername.Text
        ' A fixed suffix is appended to the typed password before it is stored, so gData(8) never
        ' equals the raw field text. An empty password is stored as the suffix alone.
        gData(8) = txtPassword.Text & "_$PW$_"
        gData(9) = cmbLogonType.Text

        ' Setting DialogResult on a modally shown form closes it and returns this result to the
        ' caller. When validation fails, the earlier Exit Sub leaves the form open.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub cmdBrowseSource_Click(sender As Object, e As EventArgs) Handles cmdBrowseSource.Click
        ' Holding Shift while clicking browses for a folder; otherwise a file is chosen.
        If My.Computer.Keyboard.ShiftKeyDown Then
            With FolderBrowserDialog
                ' The starting folder is the parent of the current text. For example,
                ' "C:\data\sub" opens at "C:\data", even when the current value is itself a
                ' folder. Text with invalid path characters is skipped, because GetDirectoryName
                ' would reject it.
                If txtSource.Text <> "" And txtSource.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0 Then
                    .SelectedPath = Path.GetDirectoryName(txtSource.Text)
                Else
                    .SelectedPath = ""
                End If
                If .ShowDialog() = DialogResult.OK Then
                    txtSource.Text = .SelectedPath
                End If
            End With
        Else
            With OpenFileDialog1
                ' The file dialog is pre-set to the current file's folder and name. For example,
                ' "C:\data\a.txt" gives the folder "C:\data" and the name "a.txt".
                If txtSource.Text <> "" And txtSource.Text.IndexOfAny(System.IO.Path.GetInvalidPathChars()) < 0 Then
                    .InitialDirectory = System.IO.Path.GetDirectoryName(txtSource.Text)
                    .FileName = System.IO.Path.GetFileName(txtSource.Text)
                Else
                    .FileName = ""
                End If
                .Filter = "All files (*.*)|*.*"
                If .ShowDialog() = DialogResult.OK Then
                    txtSource.Text = .FileName
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Each picture handler first moves focus to its paired field, so that field holds focus when
    ''' the popup menu opens at the click point.
    ''' </summary>
    Private Sub picDomain_MouseDown(sender As Object, e As MouseEventArgs) Handles picDomain.MouseDown
        txtDomain.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picIdentity_MouseDown(sender As Object, e As MouseEventArgs) Handles picIdentity.MouseDown
        txtIdentity.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picPassword_MouseDown(sender As Object, e As MouseEventArgs) Handles picPassword.MouseDown
        txtPassword.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picSource_MouseDown(sender As Object, e As MouseEventArgs) Handles picSource.MouseDown
        txtSource.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picUsername_MouseDown(sender As Object, e As MouseEventArgs) Handles picUsername.MouseDown
        txtUsername.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' Focusing a combo box can change its text selection. The caret position and selection are
    ''' saved and restored, so the popup opens with the user's selection intact. The four handlers
    ''' that follow repeat this pattern for their own combo boxes.
    ''' </summary>
    Private Sub picAccessControlType_MouseDown(sender As Object, e As MouseEventArgs) Handles picAccessControlType.MouseDown
        With cmbAccessControlType
            Dim selectionstart As Integer = .SelectionStart
            Dim selectionlength As Integer = .SelectionLength
            .Focus()
            .SelectionStart = selectionstart
            .SelectionLength = selectionlength
        End With
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picInheritanceFlags_MouseDown(sender As Object, e As MouseEventArgs) Handles picInheritanceFlags.MouseDown
        With cmbInheritanceFlags
            Dim selectionstart As Integer = .SelectionStart
            Dim selectionlength As Integer = .SelectionLength
            .Focus()
            .SelectionStart = selectionstart
            .SelectionLength = selectionlength
        End With
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picPropagationFlags_MouseDown(sender As Object, e As MouseEventArgs) Handles picPropagationFlags.MouseDown
        With cmbPropagationFlags
            Dim selectionstart As Integer = .SelectionStart
            Dim selectionlength As Integer = .SelectionLength
            .Focus()
            .SelectionStart = selectionstart
            .SelectionLength = selectionlength
        End With
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picRights_MouseDown(sender As Object, e As MouseEventArgs) Handles picRights.MouseDown
        With cmbRights
            Dim selectionstart As Integer = .SelectionStart
            Dim selectionlength As Integer = .SelectionLength
            .Focus()
            .SelectionStart = selectionstart
            .SelectionLength = selectionlength
        End With
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picLogonType_MouseDown(sender As Object, e As MouseEventArgs) Handles picLogonType.MouseDown
        With cmbLogonType
            Dim selectionstart As Integer = .SelectionStart
            Dim selectionlength As Integer = .SelectionLength
            .Focus()
            .SelectionStart = selectionstart
            .SelectionLength = selectionlength
        End With
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub
End Class
