''' <summary>
''' Dialog that collects a new variable's name, value, group, description and read-only flag. On OK
''' it checks the name with CheckUserVar, fills newVar and closes with DialogResult.OK, so callers
''' should read newVar only after OK. The group list always begins with DEFAULT and shows each other
''' group from gVarGroups once.
''' </summary>
Friend Class frmAddVariable

    Friend newVar As clsVariable

    Private Sub frmAddVariable_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            'elenco gruppi
            Dim gL As String = "*"
            cmbGroup.Items.Add("DEFAULT")
            For Each g As clsGroups In gVarGroups
                ' gL keeps the added names wrapped in asterisks so that only whole names match:
                ' with gL = "*AB*", the group "A" is not found and is added.
                If Not g.varName = "DEFAULT" AndAlso Not gL.Contains("*" & g.varName & "*") Then
                    cmbGroup.Items.Add(g.varName)
                    gL &= g.varName & "*"
                End If
            Next

            cmbGroup.Text = "DEFAULT"

        Catch ex As Exception

        End Try

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        'controllo validita variabile
        If CheckUserVar(txtName.Text, False, False) Then

            ' newVar is assigned only when the name is valid. If the name fails, newVar is not
            ' assigned and the dialog stays open with focus on the name.
            newVar = New clsVariable()

            newVar.varName = txtName.Text
            newVar.varValue = txtValue.Text
            newVar.varGroup = cmbGroup.Text
            newVar.varDescription = txtDescription.Text
            newVar.varReadOnly = chkReadOnly.Checked
            newVar.varLastUpdate = Now

            DialogResult = DialogResult.OK

        Else

            txtName.Focus()

        End If

    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub
End Class
