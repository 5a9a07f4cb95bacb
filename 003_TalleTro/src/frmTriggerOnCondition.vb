' Edits one condition stored as a single delimited string. Load splits setupData on MASTER_SEP_5
' into two data fields, an operator, a negate flag and a case flag. OK rebuilds the string in the
' same order, with "1"/"0" flags, and returns DialogResult.OK. Choosing an operator calls SetForm,
' which shows or hides the second field, its icon and the case box, and puts hint text into the
' data fields. The caller sets setupData before showing the dialog and reads it back after OK.
Imports ComponentFactory.Krypton
Imports ComponentFactory.Krypton.Navigator
Imports ComponentFactory.Krypton.Toolkit
Imports ComponentFactory.Krypton.Workspace
Public Class frmTriggerOnCondition

#Region "Variables"
    ''' <summary>
    ''' Holds five fields joined by MASTER_SEP_5: data1, data2, operator, not flag, case flag. An
    ''' empty string means a new condition, so the controls keep their designer defaults.
    ''' </summary>
    Public setupData As String = ""
#End Region

#Region "Form events"

    Private Sub frmTriggerOnCondition_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim strItems() As String

        If setupData <> "" Then
            ' Indexes 0 to 4 are read below, so the string needs at least five fields, as
            ' cmdOk_Click writes them. For example, the fields "a", "b", "IsEven", "1", "0" fill
            ' txtData1 with "a", select IsEven, check chkNot and clear chkCase.
            strItems = Split(setupData, MASTER_SEP_5, -1, CompareMethod.Text)
            txtData1.Text = strItems(0)
            txtData2.Text = strItems(1)
            If strItems(2) <> "" Then
                ' Operator text that is not in the list is ignored, and the combo keeps its
                ' current value.
                If cmbOperator.Items.Contains(strItems(2)) Then cmbOperator.Text = strItems(2)
            End If
            ' CBool turns the "1"/"0" written by cmdOk_Click into True/False; an empty field
            ' leaves the checkbox unchanged.
            If strItems(3) <> "" Then chkNot.Checked = CBool(strItems(3))
            If strItems(4) <> "" Then chkCase.Checked = CBool(strItems(4))
        End If
    End Sub

    Private Sub cmbOperator_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbOperator.SelectedIndexChanged
        SetForm(cmbOperator.Text)
    End Sub

#End Region

#Region "Buttons"

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        ' The field order must match the indexes Load reads, or values land in the wrong controls
        ' on the next edit.
        setupData = txtData1.Text & MASTER_SEP_5
        setupData &= txtData2.Text & MASTER_SEP_5
        setupData &= cmbOperator.Text & MASTER_SEP_5
        If chkNot.Checked = True Then
            setupData &= "1" & MASTER_SEP_5
        Else
            setupData &= "0" & MASTER_SEP_5
        End If
        If chkCase.Checked = True Then
            ' There is no trailing separator, so splitting the result gives exactly five fields.
            setupData &= "1"
        Else
            setupData &= "0"
        End If
        ' Setting DialogResult closes the form when it is shown modally.
        DialogResult = DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub

#End Region

    Private Sub SetForm(strOperator As String)
        ' An empty operator leaves every control as it is.
        If strOperator <> "" Then
            'reset form elements to visible
            txtData2.Visible = True
            picData2.Visible = True
            chkCase.Visible = True

            'reset tooltip to blank
            ToolTip1.SetToolTip(txtData1.TextBox, "")
            ToolTip1.SetToolTip(txtData2.TextBox, "")

            Select Case strOperator
                ' These operators take only the first value. chkCase is cleared before it is
                ' hidden, so the stored case flag is "0".
                Case "IsEven", "IsOdd", "IsNumeric", "WindowExists", "ServiceRunning", "Ping", "DirectoryExists", "FileExists", "VariableExists",
                     "LocalVariableExists", "SharedVariableExists", "WebUrlExists", "ProcesRunning"
                    'doesn't need second var. (will be not editable)
                    txtData2.Visible = False
                    picData2.Visible = False

                    chkCase.Checked = False
                    chkCase.Visible = False
                Case "ADobjectExists"
                    'Path + Username + Password
                    txtData2.Visible = False
                    picData2.Visible = False

                    chkCase.Checked = False
                    chkCase.Visible = False

                    ToolTip1.SetToolTip(txtData1.TextBox, "path{¦username¦password}")
                    ' The hint goes in only when the box is empty, so a value loaded in Load is
                    ' not overwritten.
                    If txtData1.Text = "" Then txtData1.Text = "path{¦username¦password}"
                Case "ADvalidUser"
                    txtData2.Visible = False
                    picData2.Visible = False

                    ' Unlike ADobjectExists, the hidden case box is checked here, so this operator
                    ' saves a case flag of "1".
                    chkCase.Checked = True
                    chkCase.Visible = False

                    ToolTip1.SetToolTip(txtData1.TextBox, "path{¦username¦password}")
                    If txtData1.Text = "" Then txtData1.Text = "path{¦username¦password}"
                Case "ADgroupContainsUser"
                    'Path + Username + Password
                    ToolTip1.SetToolTip(txtData1.TextBox, "path{¦username¦password}")
                    If txtData1.Text = "" Then txtData1.Text = "path{¦username¦password}"

                    'AD path to group
                    ToolTip1.SetToolTip(txtData2.TextBox, "path")
                    If txtData2.Text = "" Then txtData2.Text = "path"

                    chkCase.Checked = False
                    chkCase.Visible = False
                ' Operators not listed in any case keep both fields and the case box visible, with
                ' blank tooltips.
                Case "ContainsString", "FileContainsString"
                    chkCase.Visible = True
                Case "RDPloginOK"
                    'type¦server¦username¦password
                    txtData2.Visible = False
                    picData2.Visible = False

                    chkCase.Checked = True
                    chkCase.Visible = False

                    ToolTip1.SetToolTip(txtData1.TextBox, "type¦server¦username¦password")
                    If txtData1.Text = "" Then txtData1.Text = "type¦server¦username¦password"
                Case "SubString"
                    'String, Start, Length
                    ToolTip1.SetToolTip(txtData1.TextBox, "string,start,length")
                    If txtData1.Text = "" Then txtData1.Text = "string,start,length"
                Case "Left", "Right"
                    'String, Length
                    ToolTip1.SetToolTip(txtData1.TextBox, "string,length")
                    If txtData1.Text = "" Then txtData1.Text = "string,length"
                Case "RegExpTest"
                    'String, Expression, I
                    txtData2.Visible = False
                    picData2.Visible = False

                    chkCase.Checked = True
                    chkCase.Visible = False

                    ToolTip1.SetToolTip(txtData1.TextBox, "string,expression,i")
                    If txtData1.Text = "" Then txtData1.Text = "string,expression,i"
                Case "Between"
                    ToolTip1.SetToolTip(txtData1.TextBox, "value")
                    ' For Between, the second box holds both bounds separated by a space, as the
                    ' tooltip shows.
                    ToolTip1.SetToolTip(txtData2.TextBox, "value1 value2")
                Case "rsEOF"
                    txtData2.Visible = False
                    picData2.Visible = False

                    chkCase.Checked = False
                    chkCase.Visible = False
                Case "TimeBefore", "TimeAfter", "DateBefore", "DateAfter"
                    chkCase.Checked = False
                    chkCase.Visible = False
                Case "DatabaseReachable"
                    txtData2.Visible = False
                    picData2.Visible = False

                    chkCase.Checked = True
                    chkCase.Visible = False

                    ToolTip1.SetToolTip(txtData1.TextBox, "preset database handle")
                    If txtData1.Text = "" Then txtData1.Text = "preset database handle"
                Case "AwsGlacierJobCompleted"

                    ToolTip1.SetToolTip(txtData1.TextBox, "AccessKey@SecretKey@RegionEndpoint@Vault@JobID")
                    If txtData1.Text = "" Then txtData1.Text = "AccessKey@SecretKey@RegionEndpoint@Vault@JobID"

                    txtData2.Visible = False
                    picData2.Visible = False

                    chkCase.Checked = False
                    chkCase.Visible = False
            End Select
        End If

    End Sub

#Region "Context menu (with preset text)"

    ''' <summary>
    ''' Focus moves to txtData1 before the shared menu from ManagerContextPopupMenu opens at the
    ''' click point on the icon.
    ''' </summary>
    Private Sub picData1_MouseDown(sender As Object, e As MouseEventArgs) Handles picData1.MouseDown
        'get focus
        txtData1.Focus()

        'display context menu
        ManagerContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    ''' <summary>
    ''' Works the same as picData1_MouseDown, but for txtData2.
    ''' </summary>
    Private Sub picData2_MouseDown(sender As Object, e As MouseEventArgs) Handles picData2.MouseDown
        'get focus
        txtData2.Focus()

        'display context menu
        ManagerContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

#End Region

End Class
