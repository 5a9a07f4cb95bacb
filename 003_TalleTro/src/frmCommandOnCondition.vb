''' <summary>
''' Edits one condition of a command. On load it fills value one, the operator, value two and two
''' checkboxes from the shared array garrData. On OK it joins them back into the shared string
''' gData, separated by MASTER_SEP_5. SetForm shows or hides the second value and the case checkbox
''' to suit the operator, and offers a template in the first value. It runs on load and again
''' whenever the operator selection changes. Cancel sets DialogResult without touching gData.
''' </summary>
Public Class frmCommandOnCondition

    ''' <summary>
    ''' garrData needs at least five entries, in the same order cmdOk_Click writes them. Any
    ''' exception is swallowed, such as a shorter array or a flag that does not convert to Boolean,
    ''' and the form opens with whatever was assigned up to that point.
    ''' </summary>
    Private Sub frmCommandOnCondition_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            txtData1.Text = garrData(0)
            Me.cmbOperator.Text = garrData(1)
            txtData2.Text = garrData(2)
            ' An empty flag is skipped because converting "" to Boolean throws. The "1" or "0"
            ' that cmdOk_Click writes converts to True or False.
            If garrData(3) <> "" Then chkCase.Checked = garrData(3)
            If garrData(4) <> "" Then chkDisableVerboseLogging.Checked = garrData(4)
            ' Applied here so the visible fields match the loaded operator before the user changes
            ' anything.
            SetForm(cmbOperator.Text)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' exit with no changes
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Only value one is required. Clearing the error marker removes a warning left by an earlier
    ''' failed attempt.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        'check if entries are made
        If txtData1.Text = "" Then
            ' Leaving without setting DialogResult keeps the dialog open so the user can correct
            ' the entry.
            Me.ErrorProvider1.SetError(txtData1, "Value not configured!")
            Exit Sub
        Else
            Me.ErrorProvider1.SetError(txtData1, "")
        End If

        'otherwise create data string
        gData = Me.txtData1.Text & MASTER_SEP_5
        ' The fields are value one, operator, value two, case flag and verbose flag, with no
        ' trailing separator. For example, FileExists with the verbose box checked ends in "0",
        ' MASTER_SEP_5, "1". Hidden txtData2 is still written, so text kept from an earlier
        ' operator is saved.
        gData = gData & Me.cmbOperator.Text & MASTER_SEP_5
        gData = gData & Me.txtData2.Text & MASTER_SEP_5

        ' The flags are stored as "1" or "0", which the load step converts back to Boolean.
        If Me.chkCase.Checked = True Then
            gData = gData & "1" & MASTER_SEP_5
        Else
            gData = gData & "0" & MASTER_SEP_5
        End If

        If Me.chkDisableVerboseLogging.Checked = True Then
            gData = gData & "1"
        Else
            gData = gData & "0"
        End If

        'exit with changes
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

    Private Sub cmbOperator_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOperator.SelectedIndexChanged

        SetForm(Me.cmbOperator.Text)

    End Sub

    ''' <summary>
    ''' Every control is made visible and every tooltip is cleared first, so switching operators
    ''' undoes the previous layout. Each case then hides what its operator does not use. A template
    ''' goes into txtData1 only when it is empty, so an existing value is never overwritten.
    ''' </summary>
    Private Sub SetForm(ByVal strOperator As String)

        ' With no operator, the layout is left as it is.
        If strOperator = "" Then
            Exit Sub
        End If

        'enable all objects
        Me.txtData2.Visible = True
        Me.picData2.Visible = True
        Me.chkCase.Visible = True

        'make changes
        ToolTip1.SetToolTip(Me.txtData1.TextBox, "")
        ToolTip1.SetToolTip(Me.txtData2.TextBox, "")

        ' An operator not listed here keeps both values and the case checkbox visible, with no
        ' tooltip.
        Select Case strOperator
            'one field conditions
            Case "FileExists", "DirectoryExists", "ProcesRunning", "IsEven", "IsOdd", "IsNumeric", "WindowExists", "ServiceRunning", "Ping", "VariableExists", _
            "LocalVariableExists", "SharedVariableExists", "WebUrlExists"
                Me.txtData2.Visible = False
                Me.picData2.Visible = False
                Me.chkCase.Checked = False
                Me.chkCase.Visible = False
            Case "ADobjectExists"
                Me.txtData2.Visible = False
                Me.picData2.Visible = False
                Me.chkCase.Checked = False
                Me.chkCase.Visible = False
                ToolTip1.SetToolTip(Me.txtData1.TextBox, "path{¦username¦password}")
                If Me.txtData1.Text = "" Then Me.txtData1.Text = "path{¦username¦password}"
                Exit Sub
            Case "ADvalidUser"
                Me.txtData2.Visible = False
                Me.picData2.Visible = False
                ' The checkbox is hidden but checked, so "1" is saved in the case-flag position.
                ' The same holds for RDPloginOK, RegExpTest and DatabaseReachable.
                Me.chkCase.Checked = True
                Me.chkCase.Visible = False
                ToolTip1.SetToolTip(Me.txtData1.TextBox, "path{¦username¦password}")
                If Me.txtData1.Text = "" Then Me.txtData1.Text = "path{¦username¦password}"
                Exit Sub
            Case "ADgroupContainsUser"
                ToolTip1.SetToolTip(Me.txtData1.TextBox, "path{¦username¦password}")
                If Me.txtData1.Text = "" Then Me.txtData1.Text = "path{¦username¦password}"
                Me.chkCase.Checked = False
                Me.chkCase.Visible = False
            'two field conditions
            Case "ContainsString", "FileContainsString"
                ' Repeats the visibility already set above; the case option matters for these
                ' string comparisons.
                Me.chkCase.Visible = True
            Case "RDPloginOK"
                Me.txtData2.Visible = False
                Me.picData2.Visible = False
                Me.chkCase.Checked = True
                Me.chkCase.Visible = False
                ToolTip1.SetToolTip(Me.txtData1.TextBox, "type¦server¦username¦password")
                If Me.txtData1.Text = "" Then Me.txtData1.Text = "type¦server¦username¦password"
                Exit Sub
            Case "SubString"
                ToolTip1.SetToolTip(Me.txtData1.TextBox, "string,start,length")
                If Me.txtData1.Text = "" Then Me.txtData1.Text = "string,start,length"
                Exit Sub
            Case "Left", "Right"
                ToolTip1.SetToolTip(Me.txtData1.TextBox, "string,length")
                If Me.txtData1.Text = "" Then Me.txtData1.Text = "string,length"
                Exit Sub
            Case "RegExpTest"
                Me.txtData2.Visible = False
                Me.picData2.Visible = False
                Me.chkCase.Checked = True
                Me.chkCase.Visible = False
                ToolTip1.SetToolTip(Me.txtData1.TextBox, "string,expression,i")
                If Me.txtData1.Text = "" Then Me.txtData1.Text = "string,expression,i"
                Exit Sub
            'three field conditions
            Case "Between"
                ToolTip1.SetToolTip(Me.txtData1.TextBox, "value")
                ' The second value takes both bounds, as the tooltip shows.
                ToolTip1.SetToolTip(Me.txtData2.TextBox, "value1 value2")
            Case "rsEOF"
                Me.txtData2.Visible = False
                Me.picData2.Visible = False
                Me.chkCase.Checked = False
                Me.chkCase.Visible = False
            Case "TimeBefore", "TimeAfter", "DateBefore", "DateAfter"
                Me.chkCase.Checked = False
                Me.chkCase.Visible = False
            Case "DatabaseReachable"
                Me.txtData2.Visible = False
                Me.picData2.Visible = False
                Me.chkCase.Checked = True
                Me.chkCase.Visible = False
                ToolTip1.SetToolTip(Me.txtData1.TextBox, "preset database handle")
                If Me.txtData1.Text = "" Then Me.txtData1.Text = "preset database handle"
                Exit Sub
            Case "AwsGlacierJobCompleted"
                ToolTip1.SetToolTip(Me.txtData1.TextBox, "AccessKey@SecretKey@RegionEndpoint@Vault@JobID")
                If Me.txtData1.Text = "" Then Me.txtData1.Text = "AccessKey@SecretKey@RegionEndpoint@Vault@JobID"
                Me.txtData2.Visible = False
                Me.picData2.Visible = False
                Me.chkCase.Checked = False
                Me.chkCase.Visible = False
        End Select

    End Sub

    ''' <summary>
    ''' txtData1 gets focus before the shared popup menu opens at the mouse position within the
    ''' clicked picture box.
    ''' </summary>
    Private Sub picData1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picData1.MouseDown
        Me.txtData1.Focus() ' great when clicking in the control first! Focuses first
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' Same as for the first value, but focusing txtData2.
    ''' </summary>
    Private Sub picData2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picData2.MouseDown
        Me.txtData2.Focus() ' great when clicking in the control first! Focuses first
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

End Class
