' A modal dialog for editing the settings of a run-program command, exchanged with the caller
' through the shared string array modCommon.gData, slots 0 to 10. On Load, the variable names are
' listed and every control is filled from gData. On OK, the command line is checked, then gData is
' rebuilt from the controls. The checkbox handlers keep the controls consistent: showing STDOUT
' forces an infinite timeout and unlocks capture, and terminating on timeout rules out showing
' STDOUT.
Imports ComponentFactory.Krypton.Toolkit

Friend Class frmCommandRunProgram
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Needs gData to hold at least 11 slots. Variables are offered as "&lt;name&gt;", local ones
    ''' before shared ones.
    ''' </summary>
    Private Sub frmCommandRunProgram_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        cmbVarname.Items.Clear()
        If Not gVariables Is Nothing Then
            For Each V As clsVariable In gVariables
                cmbVarname.Items.Add("<" & V.varName & ">")
            Next
        End If
        If Not gVariablesShared Is Nothing Then
            For Each V As clsVariable In gVariablesShared
                cmbVarname.Items.Add("<" & V.varName & ">")
            Next
        End If

        ' The default is set first, so an empty stored style still leaves "Normal".
        cmbStyle.Text = "Normal"

        txtCommandline.Text = modCommon.gData(0)
        If Not modCommon.gData(1) = "" Then
            cmbStyle.Text = modCommon.gData(1)
        End If
        If Not modCommon.gData(2) = "" Then
            txtTimeout.Text = modCommon.gData(2)
        End If
        ' Flags are stored as "0" or "1". Integer.Parse then CBool turns "1" into True, and a
        ' non-numeric value throws.
        If Not modCommon.gData(3) = "" Then
            chkSetErrorOnTimeout.Checked = CBool(Integer.Parse(modCommon.gData(3)))
        End If
        If Not modCommon.gData(4) = "" Then
            chkWaitForExit.Checked = CBool(Integer.Parse(modCommon.gData(4)))
        End If
        If Not modCommon.gData(5) = "" Then
            chkTerminateOnTimeout.Checked = CBool(Integer.Parse(modCommon.gData(5)))
        End If
        ' The timeout is already set here, so this order matters. If the stored timeout is "30"
        ' and this flag is "1", checking it runs chkShowSTDOUT_CheckedChanged, which resets the
        ' timeout to "0" and shows the message.
        If Not modCommon.gData(6) = "" Then
            chkShowSTDOUT.Checked = CBool(Integer.Parse(modCommon.gData(6)))
        End If
        If Not modCommon.gData(7) = "" Then
            chkUseExitCode.Checked = CBool(Integer.Parse(modCommon.gData(7)))
        End If
        txtArguments.Text = modCommon.gData(8)
        If Not modCommon.gData(9) = "" Then
            chkCapture.Checked = CBool(Integer.Parse(modCommon.gData(9)))
        End If
        If Not modCommon.gData(10) = "" Then
            ' A stored name is selected only if it matches a current entry, such as "<result>".
            ' Otherwise the box stays empty.
            If cmbVarname.Items.Contains(modCommon.gData(10)) Then
                cmbVarname.Text = modCommon.gData(10)
            End If
        End If
    End Sub

    ''' <summary>
    ''' If the command line is empty, the field is marked and the dialog stays open, because
    ''' DialogResult is never set.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
        If txtCommandline.Text = "" Then
            ErrorProvider1.SetError(txtCommandline, "Commandline not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtCommandline, "")
        End If
        ' Without Preserve, this creates a fresh 11-slot array, and every slot is rewritten below.
        ReDim modCommon.gData(10)
        modCommon.gData(0) = txtCommandline.Text
        modCommon.gData(1) = cmbStyle.Text
        modCommon.gData(2) = txtTimeout.Text
        ' The "1"/"0" form written here is the same form Load parses back.
        If chkSetErrorOnTimeout.Checked Then
            modCommon.gData(3) = "1"
        Else
            modCommon.gData(3) = "0"
        End If
        If chkWaitForExit.Checked Then
            modCommon.gData(4) = "1"
        Else
            modCommon.gData(4) = "0"
        End If
        If chkTerminateOnTimeout.Checked Then
            modCommon.gData(5) = "1"
        Else
            modCommon.gData(5) = "0"
        End If
        If chkShowSTDOUT.Checked Then
            modCommon.gData(6) = "1"
        Else
            modCommon.gData(6) = "0"
        End If
        If chkUseExitCode.Checked Then
            modCommon.gData(7) = "1"
        Else
            modCommon.gData(7) = "0"
        End If
        modCommon.gData(8) = txtArguments.Text
        If chkCapture.Checked Then
            modCommon.gData(9) = "1"
        Else
            modCommon.gData(9) = "0"
        End If
        ' Saved even when capture is off and the box is disabled.
        modCommon.gData(10) = cmbVarname.Text

        ' Setting DialogResult closes the modal dialog.
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdBrowseCommandline_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBrowseCommandline.Click
        With OpenFileDialog1
            ' The dialog is pre-filled only for a plain path: non-empty, no "<" placeholder, and
            ' no invalid path characters that would make GetDirectoryName fail.
            If txtCommandline.Text <> "" And Not txtCommandline.Text.Contains("<") And txtCommandline.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtCommandline.Text)
                .FileName = IO.Path.GetFileName(txtCommandline.Text)
            Else
                .FileName = ""
            End If
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                txtCommandline.Text = .FileName
            End If
        End With
    End Sub

    ''' <summary>
    ''' Focus moves to the matching text box before the shared popup menu opens at the click point.
    ''' </summary>
    Private Sub picCommandline_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles picCommandline.MouseDown
        txtCommandline.Focus()
        ContextPopupMenu(Me).Show(CType(sender, System.Windows.Forms.Control), e.Location)
    End Sub

    Private Sub picTimeout_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles picTimeout.MouseDown
        txtTimeout.Focus()
        ContextPopupMenu(Me).Show(CType(sender, System.Windows.Forms.Control), e.Location)
    End Sub

    Private Sub picArguments_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles picArguments.MouseDown
        txtArguments.Focus()
        ContextPopupMenu(Me).Show(CType(sender, System.Windows.Forms.Control), e.Location)
    End Sub

    ''' <summary>
    ''' The wait settings can be edited only while waiting for exit.
    ''' </summary>
    Private Sub chkWaitForExit_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkWaitForExit.CheckedChanged
        navWait.Enabled = chkWaitForExit.Checked
    End Sub

    ''' <summary>
    ''' Terminating on timeout excludes showing STDOUT, so that option is cleared and locked.
    ''' </summary>
    Private Sub chkTerminateOnTimeout_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkTerminateOnTimeout.CheckedChanged
        chkShowSTDOUT.Enabled = Not chkTerminateOnTimeout.Checked
        If chkTerminateOnTimeout.Checked Then
            chkShowSTDOUT.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Setting the timeout to "0" raises txtTimeout_TextChanged, but that handler ignores "0", so
    ''' this box stays checked.
    ''' </summary>
    Private Sub chkShowSTDOUT_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkShowSTDOUT.CheckedChanged
        If chkShowSTDOUT.Checked AndAlso txtTimeout.Text <> "0" Then
            txtTimeout.Text = "0"
            MessageBox.Show("Timeout changed to infinite!", "Timeout Changed", MessageBoxButtons.OK)
        End If
        panelCapture.Enabled = chkShowSTDOUT.Checked
    End Sub

    ''' <summary>
    ''' Typing any other non-empty value, such as "30", unchecks show STDOUT, which also disables
    ''' panelCapture.
    ''' </summary>
    Private Sub txtTimeout_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtTimeout.TextChanged
        If txtTimeout.Text <> "0" And txtTimeout.Text <> "" Then chkShowSTDOUT.Checked = False
    End Sub

    ''' <summary>
    ''' The target variable matters only when output is captured.
    ''' </summary>
    Private Sub chkCapture_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkCapture.CheckedChanged
        cmbVarname.Enabled = chkCapture.Checked
    End Sub
End Class
