' Lets the user pick a workflow and a commands-only flag, seeded from garrData and returned
' through gData. Load fills the combo from gWorkflows and restores the earlier choice. OK rejects
' an empty name, otherwise encodes the result and closes.
Imports ComponentFactory.Krypton.Toolkit

Public Class frmCommandForkWorkflow
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code"

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
#End Region

    Private Sub frmCommandForkWorkflow_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            Dim gwWrk As clsWorkflow


            ' Non-shared workflows are added in a first pass and shared ones in a second, so the
            ' combo lists non-shared names first.
            For Each gwWrk In gWorkflows
                If (gwWrk.isShared = False AndAlso (gwWrk.Enabled = enumEnabled.eEnabled Or gwWrk.Enabled = enumEnabled.eDisabled Or gwWrk.Enabled = enumEnabled.eStandby)) Then
                    cmbWorkflows.Items.Add(gwWrk.Name)
                End If
            Next

            For Each gwWrk In gWorkflows
                If (gwWrk.isShared = True AndAlso (gwWrk.Enabled = enumEnabled.eEnabled Or gwWrk.Enabled = enumEnabled.eDisabled Or gwWrk.Enabled = enumEnabled.eStandby)) Then
                    cmbWorkflows.Items.Add(gwWrk.Name)
                End If
            Next

            cmbWorkflows.Text = garrData(0)

            ' An empty second field keeps the designer default; CBool accepts "True" or numeric
            ' text such as "1".
            If garrData(1) <> "" Then chkCommandsOnly.Checked = CBool(garrData(1))



        Catch ex As Exception
            ' Any failure, such as a short garrData or unparsable flag, silently ends loading with
            ' the form partly filled.
            Exit Sub
        End Try
    End Sub

    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        If cmbWorkflows.Text = "" Then
            Me.ErrorProvider1.SetError(Me.cmbWorkflows, "Workflow not configured!")
            Exit Sub
        Else
            Me.ErrorProvider1.SetError(Me.cmbWorkflows, "")
            ' With the box checked, "Nightly" becomes "Nightly" & MASTER_SEP_5 & "1".
            gData = cmbWorkflows.Text & MASTER_SEP_5
            If chkCommandsOnly.Checked Then
                gData &= "1"
            Else
                gData &= "0"
            End If

            DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub PictureBox1_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseDown
        ' Focus moves to the combo before the menu opens at the click point.
        Me.cmbWorkflows.Focus()
        Dim m As ContextMenuStrip = modPopupMenus.ContextPopupMenu(Me)
        m.Show(CType(sender, Control), e.Location)
    End Sub

End Class
