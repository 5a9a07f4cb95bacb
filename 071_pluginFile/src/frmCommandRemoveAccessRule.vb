' Edits the settings of a command that removes a file-system access rule, using the shared gData
' array as both input and output. On load it fills the combo boxes with enum names from
' System.Security.AccessControl and SimpleImpersonation's LogonType, then copies gData slots 0 to
' 10 into the controls. OK validates the required fields, rebuilds gData in the same slot order
' and closes with DialogResult.OK. Cancel only sets the dialog result, so gData keeps its earlier
' contents. The icon MouseDown handlers focus the field beside them and show the popup menu
' returned by ContextPopupMenu(Me).
Imports ComponentFactory.Krypton.Toolkit
Imports SimpleImpersonation
Imports System.Security.AccessControl

Imports System.IO

Public Class frmCommandRemoveAccessRule

    ''' <summary>
    ''' Reads gData(0) through gData(10) directly, so gData must hold at least 11 elements before
    ''' the form loads. The slot order must match the one cmdOk_Click writes.
    ''' </summary>
    Private Sub frmCommandRemoveAccessRule_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim s As String

        cmbRights.Items.Clear()
        For Each s In [Enum].GetNames(GetType(FileSystemRights))
            cmbRights.Items.Add(s)
        Next

        cmbInheritanceFlags.Items.Clear()
        For Each s In [Enum].GetNames(GetType(InheritanceFlags))
            cmbInheritanceFlags.Items.Add(s)
        Next
        ' GetNames returns only the single member names, so this combined value is added as its
        ' own text entry. Whatever entry is selected is saved as plain text.
        cmbInheritanceFlags.Items.Add("ContainerInherit Or ObjectInherit")

        cmbPropagationFlags.Items.Clear()
        For Each s In [Enum].GetNames(GetType(PropagationFlags))
            cmbPropagationFlags.Items.Add(s)
        Next

        cmbAccessControlType.Items.Clear()
        For Each s In [Enum].GetNames(GetType(AccessControlType))
            cmbAccessControlType.Items.Add(s)
        Next

        cmbLogonType.Items.Clear()
        For Each s In [Enum].GetNames(GetType(LogonType))
            ' The name "Unlock" is left out of the logon type list.
            If s <> "Unlock" Then cmbLogonType.Items.Add(s)
        Next

        ' This default stays in place unless gData(9) is non-empty.
        cmbLogonType.Text = "NewCredentials"

        txtSource.Text = gData(0)
        txtIdentity.Text = gData(1)
        ' Stored values are applied only when non-empty. A blank slot leaves the combo with its
        ' default text.
        If gData(2) <> "" Then cmbRights.Text = gData(2)
        If gData(3) <> "" Then cmbInheritanceFlags.Text = gData(3)
        If gData(4) <> "" Then cmbPropagationFlags.Text = gData(4)
        If gData(5) <> "" Then cmbAccessControlType.Text = gData(5)
        txtDomain.Text = gData(6)
        txtUsername.Text = gData(7)
        txtPassword.Text = gData(8)
        If gData(9) <> "" Then cmbLogonType.Text = gData(9)
        ' CBool turns the "1" or "0" written by cmdOk_Click back into True or False. Setting
        ' Checked here also fires CheckedChanged, which disables the permissions panel.
        If gData(10) <> "" Then chkRemoveAll.Checked = CBool(gData(10))
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Fields are checked in form order and the handler exits at the first failure, so at most one
    ''' new error is shown per click. Each field that passes has its earlier error cleared.
    ''' </summary>
    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        If txtSource.Text = "" Then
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

        ' With Remove All checked, the four permission combos are not required. Their current text
        ' is still saved below.
        If Not chkRemoveAll.Checked Then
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
        End If

        ' A logon type is required only when a username is entered. Domain and password are never
        ' required.
        If txtUsername.Text <> "" Then
            If cmbLogonType.Text = "" Then
                ErrorProvider1.SetError(cmbLogonType, "LogonType not configured!")
                Exit Sub
            Else
                ErrorProvider1.SetError(cmbLogonType, "")
            End If
        End If

        ' ReDim without Preserve creates a fresh 11-element array (indices 0 to 10), discarding
        ' the previous contents.
        ReDim gData(10)
        gData(0) = txtSource.Text
        gData(1) = txtIdentity.Text
        gData(2) = cmbRights.Text
        gData(3) = cmbInheritanceFlags.Text
        gData(4) = cmbPropagationFlags.Text
        gData(5) = cmbAccessControlType.Text
        gData(6) = txtDomain.Text
        gData(7) = txtUsername.Text
        ' The marker is appended on every save. For example, a password of "abc" is stored as
        ' "abc_$PW$_". Load copies gData(8) into the box exactly as stored.
        gData(8) = txtPassword.Text & "_$PW$_"
        gData(9) = cmbLogonType.Text
        ' Stored as "1" or "0" so that Load's CBool can read the value back.
        If chkRemoveAll.Checked Then gData(10) = "1" Else gData(10) = "0"
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdBrowseSource_Click(sender As Object, e As EventArgs) Handles cmdBrowseSource.Click
        ' Holding Shift while clicking Browse picks a folder instead of a file.
        If My.Computer.Keyboard.ShiftKeyDown Then
            With FolderBrowserDialog
                ' Text containing invalid path characters is not passed to Path.GetDirectoryName,
                ' which rejects such characters. For a folder path like "C:\a\b", GetDirectoryName
                ' gives the parent "C:\a".
                If (txtSource.Text <> "") And (txtSource.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0) Then
                    .SelectedPath = Path.GetDirectoryName(txtSource.Text)
                Else
                    .SelectedPath = ""
                End If
                If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    txtSource.Text = .SelectedPath
                End If
            End With
        Else
            With OpenFileDialog1
                ' The dialog opens in the current file's folder with the current file name
                ' preselected.
                If (txtSource.Text <> "") And (txtSource.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0) Then
                    .InitialDirectory = Path.GetDirectoryName(txtSource.Text)
                    .FileName = Path.GetFileName(txtSource.Text)
                Else
                    .FileName = ""
                End If
                .Filter = "All files (*.*)|*.*"
                If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    txtSource.Text = .FileName
                End If
            End With
        End If
    End Sub

    Private Sub chkRemoveAll_CheckedChanged(sender As Object, e As EventArgs) Handles chkRemoveAll.CheckedChanged
        ' Keeps the panel in step with cmdOk_Click, which skips the permission checks when Remove
        ' All is checked.
        panelPermissions.Enabled = Not chkRemoveAll.Checked
    End Sub

    Private Sub picAccessControlType_MouseDown(sender As Object, e As MouseEventArgs) Handles picAccessControlType.MouseDown
        ' The selection is saved before Focus and restored after it, so focusing the combo does
        ' not change the user's selection before the popup menu opens.
        Dim cmb As KryptonComboBox = cmbAccessControlType
        Dim iStart As Integer = cmb.SelectionStart
        Dim iLength As Integer = cmb.SelectionLength
        cmb.Focus()
        cmb.SelectionStart = iStart
        cmb.SelectionLength = iLength
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

    Private Sub picRights_MouseDown(sender As Object, e As MouseEventArgs) Handles picRights.MouseDown
        ' Uses the same selection-preserving focus as the AccessControlType icon.
        Dim cmb As KryptonComboBox = cmbRights
        Dim iStart As Integer = cmb.SelectionStart
        Dim iLength As Integer = cmb.SelectionLength
        cmb.Focus()
        cmb.SelectionStart = iStart
        cmb.SelectionLength = iLength
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

    Private Sub picDomain_MouseDown(sender As Object, e As MouseEventArgs) Handles picDomain.MouseDown
        ' Text boxes are only focused here, with no selection saved or restored.
        txtDomain.Focus()
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

    Private Sub picIdentity_MouseDown(sender As Object, e As MouseEventArgs) Handles picIdentity.MouseDown
        txtIdentity.Focus()
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

    Private Sub picPassword_MouseDown(sender As Object, e As MouseEventArgs) Handles picPassword.MouseDown
        txtPassword.Focus()
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

    Private Sub picSource_MouseDown(sender As Object, e As MouseEventArgs) Handles picSource.MouseDown
        txtSource.Focus()
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

    Private Sub picUsername_MouseDown(sender As Object, e As MouseEventArgs) Handles picUsername.MouseDown
        txtUsername.Focus()
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

    Private Sub picLogonType_MouseDown(sender As Object, e As MouseEventArgs) Handles picLogonType.MouseDown
        ' Uses the same selection-preserving pattern as the other combo icons.
        Dim cmb As KryptonComboBox = cmbLogonType
        Dim iStart As Integer = cmb.SelectionStart
        Dim iLength As Integer = cmb.SelectionLength
        cmb.Focus()
        cmb.SelectionStart = iStart
        cmb.SelectionLength = iLength
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

    Private Sub picInheritanceFlags_MouseDown(sender As Object, e As MouseEventArgs) Handles picInheritanceFlags.MouseDown
        ' Uses the same selection-preserving pattern as the other combo icons.
        Dim cmb As KryptonComboBox = cmbInheritanceFlags
        Dim iStart As Integer = cmb.SelectionStart
        Dim iLength As Integer = cmb.SelectionLength
        cmb.Focus()
        cmb.SelectionStart = iStart
        cmb.SelectionLength = iLength
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

    Private Sub picPropagationFlags_MouseDown(sender As Object, e As MouseEventArgs) Handles picPropagationFlags.MouseDown
        ' Uses the same selection-preserving pattern as the other combo icons.
        Dim cmb As KryptonComboBox = cmbPropagationFlags
        Dim iStart As Integer = cmb.SelectionStart
        Dim iLength As Integer = cmb.SelectionLength
        cmb.Focus()
        cmb.SelectionStart = iStart
        cmb.SelectionLength = iLength
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub
End Class
