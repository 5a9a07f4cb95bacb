' Edits the settings of a command-shell step in a modal dialog, using the shared array gData as
' both input and output. On load, gData(0) to gData(9) fill the command line, window style,
' timeout, six "1"/"0" flags and the capture variable name, which is chosen from "<name>" entries
' built from gVariables and gVariablesShared. OK rebuilds gData in the same slot order, and Cancel
' leaves it untouched. CheckedChanged handlers keep the options consistent, so setting a box in
' code also runs its handler.
Option Explicit On 

Imports System.Windows.Forms
Imports System.IO
Friend Class frmCommandShell
    Inherits System.Windows.Forms.Form
    Private Sub frmCommandShell_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim var As clsVariable
        'load current settings if any
        cmbVarname.Items.Clear()
        ' Either variable collection may be Nothing, and each is skipped in that case, so the list
        ' can end up empty.
        If Not gVariables Is Nothing Then
            For Each var In gVariables
                cmbVarname.Items.Add("<" & var.varName & ">")
            Next

        End If
        If Not gVariablesShared Is Nothing Then
            For Each var In gVariablesShared
                cmbVarname.Items.Add("<" & var.varName & ">")
            Next

        End If
        cmbStyle.Text = "Normal"


        ' gData must already hold at least ten slots here. An empty slot keeps the control's
        ' default, and a flag counts as set for any nonzero integer, so "2" checks its box just as
        ' "1" does.
        txtCommandline.Text = gData(0)
        If gData(1) <> "" Then cmbStyle.Text = gData(1)
        ' The timeout is restored before the flags. Restoring chkShowSTDOUT as checked fires its
        ' handler, which forces a saved timeout such as "30" to "0" and shows the message box.
        If gData(2) <> "" Then txtTimeout.Text = gData(2)
        If gData(3) <> "" Then chkSetErrorOnTimeout.Checked = (Int32.Parse(gData(3)) <> 0)
        If gData(4) <> "" Then chkWaitForExit.Checked = (Int32.Parse(gData(4)) <> 0)
        If gData(5) <> "" Then chkTerminateOnTimeout.Checked = (Int32.Parse(gData(5)) <> 0)
        If gData(6) <> "" Then chkShowSTDOUT.Checked = (Int32.Parse(gData(6)) <> 0)
        If gData(7) <> "" Then chkUseExitCode.Checked = (Int32.Parse(gData(7)) <> 0)
        If gData(8) <> "" Then chkCapture.Checked = (Int32.Parse(gData(8)) <> 0)
        If gData(9) <> "" Then
            ' A saved name is selected only if it still matches a listed "<name>" entry, so a
            ' variable that no longer exists leaves the box blank.
            If cmbVarname.Items.Contains(gData(9)) Then cmbVarname.Text = gData(9)
        End If

    End Sub
    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' An empty command line blocks closing, because DialogResult is never set on this path.
        If txtCommandline.Text = "" Then
            ErrorProvider1.SetError(txtCommandline, "Commandline not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtCommandline, "")
        End If

        ' Discards the old contents and recreates exactly ten slots (0 to 9), matching the indexes
        ' read in Load.
        ReDim gData(9)

        gData(0) = txtCommandline.Text
        gData(1) = cmbStyle.Text
        gData(2) = txtTimeout.Text
        If chkSetErrorOnTimeout.Checked Then
            gData(3) = "1"
        Else
            gData(3) = "0"
        End If
        If chkWaitForExit.Checked Then
            gData(4) = "1"
        Else
            gData(4) = "0"
        End If
        If chkTerminateOnTimeout.Checked Then
            gData(5) = "1"
        Else
            gData(5) = "0"
        End If
        If chkShowSTDOUT.Checked Then
            gData(6) = "1"
        Else
            gData(6) = "0"
        End If
        If chkUseExitCode.Checked Then
            gData(7) = "1"
        Else
            gData(7) = "0"
        End If
        If chkCapture.Checked Then
            gData(8) = "1"
        Else
            gData(8) = "0"
        End If
        gData(9) = cmbVarname.Text

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub
    Private Sub cmdBrowseCommandline_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBrowseCommandline.Click
        With OpenFileDialog1
            ' A path containing "<" holds a variable placeholder and is not used to seed the
            ' dialog.
            If txtCommandline.Text <> "" And Not txtCommandline.Text.Contains("<") Then
                Try
                    .InitialDirectory = Path.GetDirectoryName(txtCommandline.Text)
                    .FileName = Path.GetFileName(txtCommandline.Text)
                Catch ex As ArgumentException
                    .FileName = ""
                End Try
            Else
                .FileName = ""
            End If
            If .ShowDialog = Windows.Forms.DialogResult.OK Then txtCommandline.Text = .FileName
        End With
    End Sub
    Private Sub chkWaitForExit_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkWaitForExit.CheckedChanged
        navWait.Enabled = chkWaitForExit.Checked
    End Sub
    Private Sub chkTerminateOnTimeout_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTerminateOnTimeout.CheckedChanged
        ' Terminating on timeout and showing STDOUT are exclusive, so this also unchecks STDOUT,
        ' which closes the capture panel through its handler.
        chkShowSTDOUT.Enabled = Not chkTerminateOnTimeout.Checked
        If chkTerminateOnTimeout.Checked Then chkShowSTDOUT.Checked = False
    End Sub
    Private Sub chkShowSTDOUT_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowSTDOUT.CheckedChanged
        ' Showing STDOUT requires an unlimited timeout, written as "0".
        If chkShowSTDOUT.Checked = True AndAlso txtTimeout.Text <> "0" Then
            txtTimeout.Text = "0"
            MessageBox.Show("Timeout changed to infinite!", "Timeout Changed", MessageBoxButtons.OK)
        End If
        panelCapture.Enabled = chkShowSTDOUT.Checked
    End Sub

    Private Sub picCommandline_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picCommandline.MouseDown
        ' Focus moves first so that the matching text box is the active control when the popup
        ' menu appears at the click point.
        txtCommandline.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picTimeout_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picTimeout.MouseDown
        txtTimeout.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub chkCapture_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCapture.CheckedChanged
        cmbVarname.Enabled = chkCapture.Checked
    End Sub
End Class
