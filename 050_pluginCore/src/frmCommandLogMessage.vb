' Edits one log-message command through a shared nine-slot string array, gData. Load copies each
' slot into the controls: slots 1, 3, 4 and 7 are check flags, and a blank flag keeps the designer
' default. OK validates the fields, rebuilds the array with "1"/"0" flags and returns
' DialogResult.OK. The CheckedChanged handlers keep each option's panel enabled only while its box
' is ticked. The picture MouseDown handlers focus their related field, then show the popup menu at
' the click point.
Imports ComponentFactory.Krypton.Navigator
Imports System.Windows.Forms
Imports System.IO
Friend Class frmCommandLogMessage

    Private Sub frmCommandLogMessage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        cmbType.Text = "Normal"
        txtMessage.Text = gData(0)
        ' A stored "1" or "0" converts implicitly to True or False.
        If gData(1) <> "" Then chkEnableFile.Checked = gData(1)
        ' Set explicitly, because assigning Checked its current value raises no CheckedChanged
        ' event.
        navFile.Enabled = chkEnableFile.Checked
        txtOutputfile.Text = gData(2)
        If gData(3) <> "" Then chkCreateNew.Checked = gData(3)
        If gData(4) <> "" Then chkEnableEventlog.Checked = gData(4)
        navEventlog.Enabled = chkEnableEventlog.Checked
        If gData(5) <> "" Then cmbType.Text = gData(5)
        txtSourceName.Text = gData(6)
        If gData(7) <> "" Then chkEnableWEBmonitor.Checked = gData(7)
        cmbStatus.Text = gData(8)

    End Sub

    ''' <summary>
    ''' Checks run in a fixed order and stop at the first failure, leaving the dialog open. For
    ''' example, with file output ticked and a blank path, the message error is cleared,
    ''' txtOutputfile gets its error, and the event-log check is skipped.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        If txtMessage.Text = "" Then
            ErrorProvider1.SetError(txtMessage, "Message not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtMessage, "")
        End If

        ' A file path is required only when file output is enabled.
        If chkEnableFile.Checked And txtOutputfile.Text = "" Then
            ErrorProvider1.SetError(txtOutputfile, "Outputfile not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtOutputfile, "")
        End If

        If chkEnableEventlog.Checked And txtSourceName.Text = "" Then
            ErrorProvider1.SetError(txtSourceName, "Source Name not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtSourceName, "")
        End If

        ' Discards the previous contents and allocates indices 0 to 8, so every slot is rewritten
        ' below.
        ReDim gData(8)
        gData(0) = txtMessage.Text
        If chkEnableFile.Checked Then gData(1) = "1" Else gData(1) = "0"
        gData(2) = txtOutputfile.Text
        If chkCreateNew.Checked Then gData(3) = "1" Else gData(3) = "0"
        If chkEnableEventlog.Checked Then gData(4) = "1" Else gData(4) = "0"
        gData(5) = cmbType.Text
        gData(6) = txtSourceName.Text
        If chkEnableWEBmonitor.Checked Then gData(7) = "1" Else gData(7) = "0"
        gData(8) = cmbStatus.Text

        Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub chkEnableFile_CheckedChanged(sender As Object, e As EventArgs) Handles chkEnableFile.CheckedChanged

        navFile.Enabled = chkEnableFile.Checked

    End Sub

    Private Sub chkEnableEventlog_CheckedChanged(sender As Object, e As EventArgs) Handles chkEnableEventlog.CheckedChanged

        navEventlog.Enabled = chkEnableEventlog.Checked

    End Sub

    Private Sub cmdBrowseDestination_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseDestination.Click

        With SaveFileDialog
            ' Prefills only a path free of "<" and invalid path characters, since GetDirectoryName
            ' throws on invalid characters. Because And evaluates every operand, the Contains and
            ' IndexOfAny checks also run on empty text.
            If txtOutputfile.Text <> "" And txtOutputfile.Text.Contains("<") = False And txtOutputfile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = Path.GetDirectoryName(txtOutputfile.Text)
                .FileName = Path.GetFileName(txtOutputfile.Text)
            Else
                .FileName = ""
            End If
            .Filter = "Log files|*.log|Text files|*.txt|All files|*.*"
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                txtOutputfile.Text = .FileName
            End If
        End With

    End Sub

    Private Sub picMessage_MouseDown(sender As Object, e As MouseEventArgs) Handles picMessage.MouseDown

        txtMessage.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub

    Private Sub picFile_MouseDown(sender As Object, e As MouseEventArgs) Handles picFile.MouseDown

        txtOutputfile.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub

    Private Sub picEventlog_MouseDown(sender As Object, e As MouseEventArgs) Handles picEventlog.MouseDown

        txtSourceName.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub

    Private Sub frmCommandLogMessage_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown

        txtMessage.Focus()

    End Sub

    Private Sub chkEnableWEBmonitor_CheckedChanged(sender As Object, e As EventArgs) Handles chkEnableWEBmonitor.CheckedChanged

        navWEBmonitor.Enabled = chkEnableWEBmonitor.Checked

    End Sub

    Private Sub picStatus_MouseDown(sender As Object, e As MouseEventArgs) Handles picStatus.MouseDown

        Dim pos As Integer
        Dim selLength As Integer

        ' Focusing a combo box can replace its selection, so the caret and selection are saved
        ' first and restored after Focus.
        With cmbStatus

            'Get the value of the text box selection start
            pos = .SelectionStart

            'Get the value of the text box selection length
            selLength = .SelectionLength

            'Give the text box focus
            .Focus()

            'Set the selection start back to pos
            .SelectionStart = pos

            'Set the selection length back to selLength
            .SelectionLength = selLength

            ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

        End With

    End Sub

End Class
