' Edits the settings of a command that controls a Windows service, kept in the shared string array
' gData with eleven slots (indexes 0 to 10). On Load, slots are read into the controls, with text
' values used only if they still match a loaded list entry. On OK, both name fields are checked,
' gData is rebuilt from the controls, and DialogResult is set so the caller can read the new
' values. Variable names from gVariables and gVariablesShared fill two combo boxes; the reload
' buttons refresh them without losing a choice that still exists.
Imports ComponentFactory.Krypton.Toolkit

Friend Class frmCommandServicesControl
    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

    End Sub

    ' ///////////////////////////////////////////////////////////////////////////////
    ' //
    ' // Funktion   : frmCommandServicesControl
    ' // Parameter  : void
    ' // Rückgabe   : void
    ' //
    ' // Beschreibung : 
    ' // ----------------------------------------
    ' // - Control a Windows-Service
    ' //
    ' // ----------------------------------------
    ' //
    ' // ///////////////////////////////////////////////////////////////////////////////
    Private Sub LoadVariables()
        ' Both lists are cleared first, so repeated calls rebuild them rather than appending
        ' duplicates.
        Me.cmbVarname.Items.Clear()
        Me.cmbVarDesc.Items.Clear()

        ' global defined variables
        If Not gVariables Is Nothing Then
            For Each Found1 As clsVariable In gVariables
                ' Names are wrapped in angle brackets, so a saved selection must include them, for
                ' example "<host>", to match an item.
                Me.cmbVarname.Items.Add("<" & Found1.varName & ">")
                Me.cmbVarDesc.Items.Add("<" & Found1.varName & ">")
            Next
        End If

        ' shared variables
        If Not gVariablesShared Is Nothing Then
            For Each Found2 As clsVariable In gVariablesShared
                Me.cmbVarname.Items.Add("<" & Found2.varName & ">")
                Me.cmbVarDesc.Items.Add("<" & Found2.varName & ">")
            Next
        End If
    End Sub

    Private Sub RefreshVariables()
        Try
            ' Current selections are saved before the lists are rebuilt.
            Dim varName As String = Me.cmbVarname.Text
            Dim varDesc As String = Me.cmbVarDesc.Text

            Call LoadVariables()

            ' A selection is restored only if the name still exists after reloading; otherwise the
            ' combo keeps whatever text remains after the reload.
            If varName <> "" And Me.cmbVarname.Items.Contains(varName) Then
                Me.cmbVarname.Text = varName
            End If

            If varDesc <> "" And Me.cmbVarDesc.Items.Contains(varDesc) Then
                Me.cmbVarDesc.Text = varDesc
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmCommandServicesControl_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Default startup type; it stays unless gData(10) names an entry in the list.
        Me.cmbStartupType.Text = "Automatic"

        ' load variables
        Call LoadVariables()

        ' gData needs at least eleven elements here, or the index reads fail.
        Me.txtComputername.Text = gData(0)
        Me.txtServiceName.Text = gData(1)
        ' Slot 2 must hold an integer string; nonzero checks the box, so "1" enables the control
        ' section and "0" disables it.
        If gData(2) <> "" Then Me.chkEnable1.Checked = Integer.Parse(gData(2))
        ' Any value other than PAUSE, START or RESTART, including an empty slot, selects Stop.
        If gData(3) = "PAUSE" Then
            Me.optPause.Checked = True
        ElseIf gData(3) = "START" Then
            Me.optStart.Checked = True
        ElseIf gData(3) = "RESTART" Then
            Me.optRestart.Checked = True
        Else
            Me.optStop.Checked = True
        End If
        ' Slots 4, 6, 8 and 9 hold the "1" or "0" strings written by OK, converted to Boolean for
        ' the check boxes.
        If gData(4) <> "" Then Me.chkEnable2.Checked = gData(4)
        If gData(5) <> "" Then
            If Me.cmbVarname.Items.Contains(gData(5)) Then
                Me.cmbVarname.Text = gData(5)
            End If
        End If
        If gData(6) <> "" Then Me.chkEnable3.Checked = gData(6)
        If gData(7) <> "" Then
            If Me.cmbVarDesc.Items.Contains(gData(7)) Then
                Me.cmbVarDesc.Text = gData(7)
            End If
        End If
        If gData(8) <> "" Then Me.chkUseWMI.Checked = gData(8)
        If gData(9) <> "" Then Me.chkEnable4.Checked = gData(9)
        If gData(10) <> "" Then
            If Me.cmbStartupType.Items.Contains(gData(10)) Then
                Me.cmbStartupType.Text = gData(10)
            End If
        End If
    End Sub

    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOk.Click
        ' Validation stops at the first empty name field and leaves its error marker set; clearing
        ' the marker on success removes an earlier error.
        If Me.txtComputername.Text = "" Then
            Me.ErrorProvider1.SetError(Me.txtComputername, "Computername not configured!")
            Exit Sub
        Else
            Me.ErrorProvider1.SetError(Me.txtComputername, "")
        End If

        If Me.txtServiceName.Text = "" Then
            Me.ErrorProvider1.SetError(Me.txtServiceName, "Servicename not configured!")
            Exit Sub
        Else
            Me.ErrorProvider1.SetError(Me.txtServiceName, "")
        End If

        ' ReDim makes a fresh eleven-element array, so earlier contents are discarded and every
        ' slot is written below.
        ReDim gData(10)

        gData(0) = Me.txtComputername.Text
        gData(1) = Me.txtServiceName.Text
        If Me.chkEnable1.Checked = True Then
            gData(2) = "1"
        Else
            gData(2) = "0"
        End If
        ' If no option is checked, the chain falls through to PAUSE, while Load maps an unknown
        ' value to Stop.
        If Me.optStop.Checked = True Then
            gData(3) = "STOP"
        ElseIf Me.optStart.Checked = True Then
            gData(3) = "START"
        ElseIf Me.optRestart.Checked = True Then
            gData(3) = "RESTART"
        Else
            gData(3) = "PAUSE"
        End If
        If Me.chkEnable2.Checked = True Then
            gData(4) = "1"
        Else
            gData(4) = "0"
        End If
        gData(5) = cmbVarname.Text
        If Me.chkEnable3.Checked = True Then
            gData(6) = "1"
        Else
            gData(6) = "0"
        End If
        gData(7) = Me.cmbVarDesc.Text
        If Me.chkUseWMI.Checked = True Then
            gData(8) = "1"
        Else
            gData(8) = "0"
        End If
        If Me.chkEnable4.Checked = True Then
            gData(9) = "1"
        Else
            gData(9) = "0"
        End If
        gData(10) = Me.cmbStartupType.Text

        ' Setting DialogResult closes the dialog when shown modally; the Cancel path leaves gData
        ' unchanged.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub chkEnable1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkEnable1.CheckedChanged
        ' Each enable box switches its matching panel, so unchecked sections cannot be edited.
        Me.navControl.Enabled = Me.chkEnable1.Checked
    End Sub

    Private Sub chkEnable2_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkEnable2.CheckedChanged
        Me.navStatus.Enabled = Me.chkEnable2.Checked
    End Sub

    Private Sub picComputername_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picComputername.MouseDown
        Me.txtComputername.Focus()
        ' The text box gets focus before the form's popup menu is shown at the click point inside
        ' the picture box.
        Call modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picServiceName_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picServiceName.MouseDown
        Me.txtServiceName.Focus()
        Call modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub cmdReloadVariables_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdReloadVariables.Click
        Call RefreshVariables()
    End Sub

    Private Sub chkEnable3_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkEnable3.CheckedChanged
        Me.navDescription.Enabled = Me.chkEnable3.Checked
    End Sub

    Private Sub KryptonButton1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles KryptonButton1.Click
        Call RefreshVariables()
    End Sub

    Private Sub chkUseWMI_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkUseWMI.CheckedChanged
        If Me.chkUseWMI.Checked = True Then
            ' With WMI on, the label shows that the computer name may carry a user and password
            ' prefix.
            Me.lblComputername.Text = "{username:password@}computername :"
        Else
            Me.lblComputername.Text = "Computername :"
        End If
    End Sub

    Private Sub chkEnable4_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkEnable4.CheckedChanged
        Me.nav4.Enabled = Me.chkEnable4.Checked
    End Sub
End Class
