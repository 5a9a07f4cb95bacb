' A dialog collecting report options: a database handle, a flag to skip disabled workflows, a
' scope of THIS, ALL or SPECIFIC, and an instance number. On load it fills its controls from
' garrData entries 0 to 3. On OK it writes the same four values, in the same order, into gData,
' separated by MASTER_SEP_5.
Imports ComponentFactory.Krypton.Toolkit

Public Class frmCommandrsReport

    Private Sub frmCommandrsReport_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try

            ' Create a list of instances
            cmbInstance.Items.Clear()
            Dim inst As Integer
            ' With NumDaemons at zero the list stays empty, but the text is still set to "1".
            For inst = 1 To gInfo.NumDaemons
                cmbInstance.Items.Add(inst.ToString)
            Next
            cmbInstance.Text = "1"

            cmbHandle.Items.Clear()
            ' Add available handles to Combo Box
            Dim objDbHandle As Object
            For Each objDbHandle In gDatabasePresets
                cmbHandle.Items.Add(objDbHandle.dbName)
            Next
            ' Retrieve the values from the Manager
            If garrData(0) <> "" Then cmbHandle.Text = garrData(0)

            ' Don't include disabled workflows
            If garrData(1) <> "" Then chkSkipDisabled.Checked = CBool(garrData(1))

            ' Any other value, including an empty one, selects optThis.
            Select Case garrData(2)
                Case "SPECIFIC"
                    optSpecific.Checked = True
                Case "ALL"
                    optAll.Checked = True
                Case Else
                    optThis.Checked = True
            End Select

            ' Applied after the loop, so a saved instance overrides the default of "1".
            If garrData(3) <> "" Then cmbInstance.Text = garrData(3)

        Catch ex As Exception

        End Try

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        ' Without a handle, DialogResult is left unset and the dialog stays open.
        If cmbHandle.Text = "" Then
            Me.ErrorProvider1.SetError(cmbHandle, "Destination handle not configured!")
            Exit Sub
        Else
            ' Clear Error Provider
            Me.ErrorProvider1.SetError(cmbHandle, "")
        End If

        ' For example, handle "Main", skip checked, ALL and instance 2 give "Main", "1", "ALL" and
        ' "2", joined by MASTER_SEP_5.
        gData = Me.cmbHandle.Text & MASTER_SEP_5

        If chkSkipDisabled.Checked = True Then
            gData += "1" & MASTER_SEP_5
        Else
            gData += "0" & MASTER_SEP_5
        End If

        If optSpecific.Checked = True Then
            gData += "SPECIFIC" & MASTER_SEP_5
        ElseIf optAll.Checked = True Then
            gData += "ALL" & MASTER_SEP_5
        Else
            gData += "THIS" & MASTER_SEP_5
        End If

        ' The instance is written even when its box is disabled for THIS or ALL.
        gData += cmbInstance.Text

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub picHandle_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picHandle.MouseDown
        With Me.cmbHandle
            ' The selection is saved because Focus can change it. Restoring it lets the popup menu
            ' act on the same text.
            Dim ss As Integer = .SelectionStart
            Dim sl As Integer = .SelectionLength
            .Focus()
            .SelectionStart = ss
            .SelectionLength = sl
        End With
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub optThis_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optThis.CheckedChanged
        Me.cmbInstance.Enabled = False
    End Sub

    Private Sub optAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAll.CheckedChanged
        Me.cmbInstance.Enabled = False
    End Sub

    ''' <summary>
    ''' Only the SPECIFIC scope lets the user pick an instance.
    ''' </summary>
    Private Sub optSpecific_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optSpecific.CheckedChanged
        Me.cmbInstance.Enabled = True
    End Sub
End Class
