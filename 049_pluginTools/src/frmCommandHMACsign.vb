' Edits the settings of one signing command, held in the shared string array gData, in a dialog
' form. On load, gData elements 0 to 19 are copied into the controls, and the variable list is
' built from gVariables and gVariablesShared. OK checks that a source file and a key are given. It
' then rebuilds gData with 22 elements, writes the controls back into the same slots and closes
' with DialogResult.OK. The remaining handlers keep control states in step and open file dialogs
' or the shared context menu.
Imports System.IO
Imports ComponentFactory.Krypton.Toolkit

Partial Class frmCommandHMACsign

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Fills the combo with each variable name wrapped as "&lt;name&gt;", local variables first and
    ''' shared ones after. Any exception is swallowed and leaves the list partly filled.
    ''' </summary>
    Private Sub LoadVariables()
        Try
            'review all variables
            cmbVarName.Items.Clear()
            If Not gVariables Is Nothing Then
                For Each var As clsVariable In gVariables
                    cmbVarName.Items.Add("<" & var.varName & ">")
                Next
            End If

            If Not gVariablesShared Is Nothing Then
                For Each var As clsVariable In gVariablesShared
                    cmbVarName.Items.Add("<" & var.varName & ">")
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the variable list but keeps the current choice, restoring it only when the same
    ''' "&lt;name&gt;" text is still in the new list.
    ''' </summary>
    Private Sub RefreshVariables()
        Try
            Dim currentLoadedValue As String = cmbVarName.Text
            LoadVariables()

            If currentLoadedValue <> "" And cmbVarName.Items.Contains(currentLoadedValue) Then
                cmbVarName.Text = currentLoadedValue
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Expects gData to hold at least 20 elements, since indices 0 to 19 are read without a bounds
    ''' check.
    ''' </summary>
    Private Sub frmCommandHMACsign_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'now parse parameters  {0}=sourcefile;key;destinationfile
        LoadVariables()
        txtSourcefile.Text = gData(0)
        txtKey.Text = gData(1)
        txtDestinationfile.Text = gData(2)

        ' Flags are stored as "1" or "0", which CBool turns into True or False. An empty slot
        ' leaves the designer default.
        If gData(3) <> "" Then chkSaveKey.Checked = CBool(gData(3))
        If gData(4) <> "" Then
            ' The stored name must include the angle brackets added by LoadVariables. A saved name
            ' that is no longer among the loaded variables is left unselected.
            If cmbVarName.Items.Contains(gData(4)) Then
                cmbVarName.Text = gData(4)
            End If
        End If

        'signtpr
        If gData(5) <> "" Then chkTPR.Checked = CBool(gData(5))

        'skipLastLine
        If gData(6) <> "" Then chkSkipLastLine.Checked = CBool(gData(6))

        'format
        Select Case gData(7)
            Case "NORDEA"
                optNotmalizeNordea.Checked = True
            Case "BGC"
                optBGC.Checked = True
            ' Any value other than NORDEA or BGC falls back to the default option, including an
            ' empty slot or "DEFAULT".
            Case Else
                optNormalizeDefault.Checked = True
        End Select

        'test
        If gData(8) <> "" Then chkTest.Checked = CBool(gData(8))

        'includeTPR
        If gData(9) <> "" Then chkIncludeTPR.Checked = CBool(gData(9))

        'dateencryptionkeys
        txtDate1.Text = gData(10)
        ' Slots 10 to 19 are five date and key pairs: an even index holds the date and the
        ' following odd index holds its key.
        txtKey1.Text = gData(11)

        txtDate2.Text = gData(12)
        txtKey2.Text = gData(13)

        txtDate3.Text = gData(14)
        txtKey3.Text = gData(15)

        txtDate4.Text = gData(16)
        txtKey4.Text = gData(17)

        txtDate5.Text = gData(18)
        txtKey5.Text = gData(19)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Setting DialogResult closes the modal form, and gData stays exactly as it was loaded.
        Me.DialogResult = DialogResult.Cancel
        Return
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        'you can assign a specific errorprovider for each textbox, here we are just putting
        'all into the one on the form.
        If txtSourcefile.Text = "" Then
            ' Returning without setting DialogResult keeps the form open. Only the first missing
            ' field is flagged per click.
            ErrorProvider1.SetError(txtSourcefile, "File to sign not configured!")
            Return
        End If
        ' Clears a mark left by an earlier failed click once the field is filled.
        ErrorProvider1.SetError(txtSourcefile, "")

        If txtKey.Text = "" Then
            ErrorProvider1.SetError(txtKey, "Encryption key not configured!")
            Return
        End If
        ErrorProvider1.SetError(txtKey, "")

        ' ReDim without Preserve discards the old contents and makes 22 elements, indices 0 to 21.
        ' Only 0 to 19 are assigned below, so 20 and 21 stay Nothing.
        ReDim gData(21)
        gData(0) = txtSourcefile.Text
        ' The "_$PW$_" suffix is appended to every key slot, even an empty one. For example, an
        ' empty txtKey3 is stored as just "_$PW$_".
        gData(1) = txtKey.Text & "_$PW$_"
        gData(2) = txtDestinationfile.Text
        gData(3) = If(chkSaveKey.Checked, "1", "0")
        gData(4) = cmbVarName.Text
        ' chkTPR is saved from its Checked state even when the format handlers have disabled it.
        gData(5) = If(chkTPR.Checked, "1", "0")
        gData(6) = If(chkSkipLastLine.Checked, "1", "0")
        ' The nested If checks Nordea first, then BGC, and writes DEFAULT otherwise, matching the
        ' values read back in the Load handler.
        gData(7) = If(optNotmalizeNordea.Checked, "NORDEA", If(optBGC.Checked, "BGC", "DEFAULT"))
        gData(8) = If(chkTest.Checked, "1", "0")
        gData(9) = If(chkIncludeTPR.Checked, "1", "0")

        gData(10) = txtDate1.Text
        gData(11) = txtKey1.Text & "_$PW$_"
        gData(12) = txtDate2.Text
        gData(13) = txtKey2.Text & "_$PW$_"
        gData(14) = txtDate3.Text
        gData(15) = txtKey3.Text & "_$PW$_"
        gData(16) = txtDate4.Text
        gData(17) = txtKey4.Text & "_$PW$_"
        gData(18) = txtDate5.Text
        gData(19) = txtKey5.Text & "_$PW$_"

        Me.DialogResult = DialogResult.OK
        Return
    End Sub

    ''' <summary>
    ''' The current path seeds the dialog only when it is non-empty and has no invalid path
    ''' characters, since such characters would make the Path calls throw. For example,
    ''' "C:\in\pay.txt" gives folder "C:\in" and name "pay.txt".
    ''' </summary>
    Private Sub cmdBrowseSource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseSource.Click
        With OpenFileDialog1
            .Filter = "All files (*.*)|*.*"

            'If txtSourceFile.Text empty don't set initialdirectory and filename
            If txtSourcefile.Text <> "" And (txtSourcefile.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0) Then
                .InitialDirectory = Path.GetDirectoryName(txtSourcefile.Text)
                .FileName = Path.GetFileName(txtSourcefile.Text)
            Else : .FileName = ""
            End If

            ' Cancelling the dialog leaves the textbox unchanged.
            If .ShowDialog = DialogResult.OK Then
                txtSourcefile.Text = .FileName
            End If
        End With
    End Sub

    ''' <summary>
    ''' Mirrors the source browse but uses the save dialog, so the chosen file need not exist yet.
    ''' </summary>
    Private Sub cmdBrowseDestination_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseDestination.Click
        With SaveFileDialog1
            .Filter = "All files (*.*)|*.*"

            'If txtDestinationfile.Text empty don't set initialdirectory and filename
            If txtDestinationfile.Text <> "" And (txtDestinationfile.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0) Then
                .InitialDirectory = Path.GetDirectoryName(txtDestinationfile.Text)
                .FileName = Path.GetFileName(txtDestinationfile.Text)
            Else : .FileName = ""
            End If

            If .ShowDialog = DialogResult.OK Then
                txtDestinationfile.Text = .FileName
            End If
        End With
    End Sub

    Private Sub chkSaveKey_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSaveKey.CheckedChanged
        ' Enabling follows the checkbox, including when the Load handler sets it from gData(3).
        navSaveVar.Enabled = chkSaveKey.Checked
    End Sub

    Private Sub picDestination_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picDestination.MouseDown
        txtDestinationfile.Focus()
        ' Focus moves to the paired textbox before ContextPopupMenu(Me) is shown at the click
        ' point, relative to the clicked picture.
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picKey_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picKey.MouseDown
        txtKey.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picSource_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSource.MouseDown
        txtSourcefile.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub optNotmalizeNordea_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optNotmalizeNordea.CheckedChanged
        ' Choosing Nordea disables chkTPR, and unchecking Nordea enables it again.
        chkTPR.Enabled = Not optNotmalizeNordea.Checked
    End Sub

    Private Sub optNormalizeDefault_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optNormalizeDefault.CheckedChanged
        ' Runs both when the default option becomes checked and when it becomes unchecked, so
        ' chkTPR is disabled whenever another option takes over.
        chkTPR.Enabled = optNormalizeDefault.Checked
    End Sub


    ''' <summary>
    ''' The date and key picture handlers below all follow the same pattern: focus the matching
    ''' textbox, then show the shared menu.
    ''' </summary>
    Private Sub picDate1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picDate1.MouseDown
        txtDate1.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picDate2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picDate2.MouseDown
        txtDate2.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picDate3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picDate3.MouseDown
        txtDate3.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picDate4_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picDate4.MouseDown
        txtDate4.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picDate5_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picDate5.MouseDown
        txtDate5.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picKey1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picKey1.MouseDown
        txtKey1.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picKey2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picKey2.MouseDown
        txtKey2.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picKey3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picKey3.MouseDown
        txtKey3.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picKey4_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picKey4.MouseDown
        txtKey4.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picKey5_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picKey5.MouseDown
        txtKey5.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub cmdReloadVariables_Click(sender As Object, e As EventArgs) Handles cmdReloadVariables.Click
        ' Lets the user pick up variables added since the form was opened without losing the
        ' current selection.
        RefreshVariables()
    End Sub

    ''' <summary>
    ''' Handles optBGC only, despite its name. It enables chkTPR on every change of that option,
    ''' whether it is checked or unchecked.
    ''' </summary>
    Private Sub optOther_CheckedChanged(sender As Object, e As EventArgs) Handles optBGC.CheckedChanged
        chkTPR.Enabled = True
    End Sub
End Class
