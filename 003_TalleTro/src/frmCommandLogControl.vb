' Shows a dialog of logging settings: on load it reads four codes from garrData into three
' enable/disable/unchanged option groups and a debug-level combo box. On OK it writes the choices
' back as a single string in gData. Both arrays are shared globals, so the caller must fill
' garrData before showing the form and read gData afterwards.
Option Explicit On
Option Strict On

Public Class frmCommandLogControl

    Private Sub frmCommandLogControl_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            ' This default stays only when garrData(3) is empty, since the check further down
            ' overwrites it otherwise.
            cmbDebugLogging.Text = "None"

            ' Any code other than the exact enable or disable value selects Unchanged, so the
            ' "DISK2" written by cmdOk round-trips. The next two groups follow the same rule.
            Select Case garrData(0)
                Case "DISK0"
                    optLog2DiskDisable.Checked = True
                Case "DISK1"
                    optLog2DiskEnable.Checked = True
                Case Else
                    optLog2DiskUnchanged.Checked = True
            End Select

            Select Case garrData(1)
                Case "AUTOLOG0"
                    optAutoLogDisable.Checked = True
                Case "AUTOLOG1"
                    optAutoLogEnable.Checked = True
                Case Else
                    optAutoLogUnchanged.Checked = True
            End Select

            Select Case garrData(2)
                Case "LOGDB0"
                    optDatabaseDisable.Checked = True
                Case "LOGDB1"
                    optDatabaseEnable.Checked = True
                Case Else
                    optDatabaseUnchanged.Checked = True
            End Select
            If garrData(3) <> "" Then
                cmbDebugLogging.Text = garrData(3)
            End If


        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        ' Form the string and set the value here

        If optLog2DiskUnchanged.Checked Then
            ' Suffix 2 encodes Unchanged, 1 Enable and 0 Disable, mirroring the codes the Load
            ' handler reads.
            gData = "DISK2" & MASTER_SEP_5
        ElseIf optLog2DiskEnable.Checked Then
            gData = "DISK1" & MASTER_SEP_5
        Else
            gData = "DISK0" & MASTER_SEP_5
        End If

        If optAutoLogUnchanged.Checked Then
            gData &= "AUTOLOG2" & MASTER_SEP_5
        ElseIf optAutoLogEnable.Checked Then
            gData &= "AUTOLOG1" & MASTER_SEP_5
        Else
            gData &= "AUTOLOG0" & MASTER_SEP_5
        End If

        If optDatabaseUnchanged.Checked Then
            gData &= "LOGDB2" & MASTER_SEP_5
        ElseIf optDatabaseEnable.Checked Then
            gData &= "LOGDB1" & MASTER_SEP_5
        Else
            gData &= "LOGDB0" & MASTER_SEP_5
        End If

        ' The debug text is the fourth field, with no separator after it. For example, the result
        ' could be "DISK2", "AUTOLOG1", "LOGDB0" and "None", joined by MASTER_SEP_5.
        gData &= cmbDebugLogging.Text
        ' Setting DialogResult closes a modally shown form and returns OK to the caller.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub
End Class
