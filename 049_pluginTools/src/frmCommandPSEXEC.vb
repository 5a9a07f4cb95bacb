' Edits a settings array for running a command on remote computers through PsExec, held in the
' shared gData array. The Load handler copies gData slots into the controls. cmdOk checks the
' required fields and then rebuilds gData from the controls in the same slot order before closing
' with OK. The picture MouseDown handlers focus their field before showing the shared popup menu.
' The browse buttons reuse a single OpenFileDialog.
Imports ComponentFactory.Krypton.Toolkit
Imports System.IO

Friend Class frmCommandPSEXEC

    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' A blank slot leaves the control's designer or preset value in place. The checkbox slots hold
    ''' "1"/"0", which VB converts implicitly to Boolean (for example "1" gives True).
    ''' </summary>
    Private Sub frmCommandPSEXEC_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        cmbPriority.Text = "Normal"

        ' Both MASTER_SEP_9 and MASTER_SEP_6 become line breaks, so either separator shows one
        ' computer per line. cmdOk writes back only MASTER_SEP_9.
        If Not (gData(0) = "") Then txtComputernames.Text = Replace(Replace(gData(0), MASTER_SEP_9, vbNewLine), MASTER_SEP_6, vbNewLine)
        txtCommand.Text = gData(1)
        txtArguments.Text = gData(2)
        txtPSEXEC.Text = gData(3)
        txtUsername.Text = gData(4)
        txtPassword.Text = gData(5)
        txtWorkingDirectory.Text = gData(6)
        If Not (gData(7) = "") Then txtConnectionTimeout.Text = gData(7)
        If Not (gData(8) = "") Then chkCopyProgram.Checked = gData(8)

        If Not (gData(10) = "") Then chkInteract.Checked = gData(10)

        ' Any value other than ELEVATED or LIMITED, including an empty slot, selects the normal
        ' option.
        Select Case gData(11)
            Case "ELEVATED"
                optElevated.Checked = True

            Case "LIMITED"
                optLimited.Checked = True

            Case Else
                optNormal.Checked = True
        End Select

        ' The "Normal" set at the top of Load stays unless this slot is non-empty.
        If Not (gData(12) = "") Then cmbPriority.Text = gData(12)
        If Not (gData(13) = "") Then chkRunSystem.Checked = gData(13)

        If Not (gData(14) = "") Then chkUseExitCode.Checked = gData(14)

        If Not (gData(9) = "") Then chkNonInteractive.Checked = gData(9)

        If Not (gData(18) = "") Then txtPSEXECtimeout.Text = gData(18)
    End Sub

    ''' <summary>
    ''' Checks stop at the first empty required field and leave that field's error showing. Each
    ''' field that passes has its error cleared. Only emptiness is checked: a timeout such as "abc"
    ''' is accepted.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOk.Click
        If txtComputernames.Text = "" Then
            ErrorProvider1.SetError(txtComputernames, "Computername(s) not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtComputernames, "")
        End If

        If txtPSEXEC.Text = "" Then
            ErrorProvider1.SetError(txtPSEXEC, "PSEXEC executable not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtPSEXEC, "")
        End If

        If txtCommand.Text = "" Then
            ErrorProvider1.SetError(txtCommand, "Command not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtCommand, "")
        End If

        If txtConnectionTimeout.Text = "" Then
            ErrorProvider1.SetError(txtConnectionTimeout, "Connection-timeout not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtConnectionTimeout, "")
        End If

        If txtPSEXECtimeout.Text = "" Then
            ErrorProvider1.SetError(txtPSEXECtimeout, "PSEXEC-timeout not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtPSEXECtimeout, "")
        End If

        ' ReDim without Preserve discards the earlier contents. Slots 15 to 17 are never assigned
        ' below, so they come back as Nothing.
        ReDim gData(18)

        ' Line breaks typed by the user become MASTER_SEP_9, which Load turns back into lines.
        gData(0) = Replace(txtComputernames.Text, vbNewLine, MASTER_SEP_9)

        gData(1) = txtCommand.Text
        gData(2) = txtArguments.Text
        gData(3) = txtPSEXEC.Text
        gData(4) = txtUsername.Text
        ' The fixed suffix "_$PW$_" is appended to whatever password was typed, including an empty
        ' one.
        gData(5) = txtPassword.Text & "_$PW$_"
        gData(6) = txtWorkingDirectory.Text
        gData(7) = txtConnectionTimeout.Text
        gData(8) = If(chkCopyProgram.Checked, "1", "0")
        gData(9) = If(chkNonInteractive.Checked, "1", "0")
        gData(10) = If(chkInteract.Checked, "1", "0")
        ' The option buttons map to ELEVATED, LIMITED or NORMAL, matching the cases Load
        ' recognises.
        gData(11) = If(optElevated.Checked, "ELEVATED", If(optLimited.Checked, "LIMITED", "NORMAL"))
        gData(12) = cmbPriority.Text
        gData(13) = If(chkRunSystem.Checked, "1", "0")
        gData(14) = If(chkUseExitCode.Checked, "1", "0")
        gData(18) = txtPSEXECtimeout.Text

        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' The filter is set on every call because the command browser shares the same dialog and sets
    ''' its own filter.
    ''' </summary>
    Private Sub cmdBrowsePSEXEC_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBrowsePSEXEC.Click
        With OpenFileDialog1
            .Filter = "Executables (*.exe)|*.exe|All files (*.*)|*.*"

            ' An empty path or one with invalid characters skips Path.GetDirectoryName, which
            ' throws on invalid characters. In that case InitialDirectory keeps whatever the last
            ' browse left in it.
            If Not (txtPSEXEC.Text = "" Or txtPSEXEC.Text.IndexOfAny(Path.GetInvalidPathChars()) >= 0) Then
                .InitialDirectory = Path.GetDirectoryName(txtPSEXEC.Text)
                .FileName = Path.GetFileName(txtPSEXEC.Text)
            Else
                .FileName = ""
            End If

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtPSEXEC.Text = .FileName
            End If
        End With
    End Sub

    ''' <summary>
    ''' Any file type is allowed here, unlike the .exe-first filter used for the PsExec browser.
    ''' </summary>
    Private Sub cmdBrowseCommand_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBrowseCommand.Click
        With OpenFileDialog1
            .Filter = "All files (*.*)|*.*"

            If Not (txtCommand.Text = "" Or txtCommand.Text.IndexOfAny(Path.GetInvalidPathChars()) >= 0) Then
                .InitialDirectory = Path.GetDirectoryName(txtCommand.Text)
                .FileName = Path.GetFileName(txtCommand.Text)
            Else
                .FileName = ""
            End If

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtCommand.Text = .FileName
            End If
        End With
    End Sub

    ''' <summary>
    ''' The matching field is focused first, so it is the active control when the popup menu opens
    ''' at the click point. The handlers below follow the same pattern.
    ''' </summary>
    Private Sub picArguments_MouseDown(sender As Object, e As MouseEventArgs) Handles picArguments.MouseDown
        txtArguments.Focus()

        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picCommand_MouseDown(sender As Object, e As MouseEventArgs) Handles picCommand.MouseDown
        txtCommand.Focus()

        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picComputernames_MouseDown(sender As Object, e As MouseEventArgs) Handles picComputernames.MouseDown
        txtComputernames.Focus()

        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picConnectionTimeout_MouseDown(sender As Object, e As MouseEventArgs) Handles picConnectionTimeout.MouseDown
        txtConnectionTimeout.Focus()

        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picPassword_MouseDown(sender As Object, e As MouseEventArgs) Handles picPassword.MouseDown
        txtPassword.Focus()

        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picPSEXEC_MouseDown(sender As Object, e As MouseEventArgs) Handles picPSEXEC.MouseDown
        txtPSEXEC.Focus()

        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picPSEXECtimeout_MouseDown(sender As Object, e As MouseEventArgs) Handles picPSEXECtimeout.MouseDown
        txtPSEXECtimeout.Focus()

        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picUsername_MouseDown(sender As Object, e As MouseEventArgs) Handles picUsername.MouseDown
        txtUsername.Focus()

        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picWorkingDirectory_MouseDown(sender As Object, e As MouseEventArgs) Handles picWorkingDirectory.MouseDown
        txtWorkingDirectory.Focus()

        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    ''' <summary>
    ''' Opens the PsExec download page with the system's default handler.
    ''' </summary>
    Private Sub linkDownload_LinkClicked(sender As Object, e As EventArgs) Handles linkDownload.LinkClicked
        Process.Start("http://www.sysinternals.com")
    End Sub

    ''' <summary>
    ''' Focusing the combo box can change its text selection, so the start and length are saved
    ''' before the focus call and restored after it.
    ''' </summary>
    Private Sub picPriority_MouseDown(sender As Object, e As MouseEventArgs) Handles picPriority.MouseDown
        With cmbPriority
            Dim iStart As Integer = .SelectionStart

            Dim iLength As Integer = .SelectionLength

            .Focus()

            .SelectionStart = iStart
            .SelectionLength = iLength
        End With

        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

End Class
