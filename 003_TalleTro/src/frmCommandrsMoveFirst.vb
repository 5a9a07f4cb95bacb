' Shows a modal dialog for picking a database handle from the configured presets and hands the
' choice back through shared variables. On load the combo lists each preset's dbName and
' preselects garrData(0); OK needs a non-empty handle, stores it in gData and closes with OK,
' while Cancel leaves gData untouched.
Imports System.Data.Odbc
Imports System.Data.OleDb

Public Class frmCommandrsMoveFirst

    ' __        ___    ____  _   _ ___ _   _  ____ _ 
    ' \ \      / / \  |  _ \| \ | |_ _| \ | |/ ___| |
    '  \ \ /\ / / _ \ | |_) |  \| || ||  \| | |  _  |
    '   \ V  V / ___ \|  _ <| |\  || || |\  | |_| |_|
    '    \_/\_/_/   \_\_| \_\_| \_|___|_| \_|\____(_)
    'Validate the form and if need code here

    Private Sub frmCommandrsMoveFirst_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Any load error is swallowed, so the dialog still opens, possibly with an empty or
        ' partial list.
        Try

            ' Load handles
            Call cmbHandle.Items.Clear()

            For Each oCustomer In gDatabasePresets
                cmbHandle.Items.Add(oCustomer.dbName)
            Next

            ' The preset text may name a handle that is not in the list.
            If (garrData(0) <> "") Then
                cmbHandle.Text = (garrData(0))
            End If

        Catch exp As Exception
            ' catch error
        End Try

    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        If cmbHandle.Text = "" Then
            ErrorProvider1.SetError(Me.cmbHandle, "Handle not configured!")
            Exit Sub
        Else
            ' Clearing the message removes a warning left by an earlier empty attempt.
            ErrorProvider1.SetError(Me.cmbHandle, "")

        End If

        ' Set common variables 
        gData = (cmbHandle.Text)

        ' Return OK action.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        ' Return back Cancel result.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub picHandle_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picHandle.MouseDown
        With cmbHandle
            ' The selection is saved because Focus can reset it.
            Dim iStart As Integer = .SelectionStart
            Dim iLength As Integer = .SelectionLength
            .Focus()
            .SelectionStart = iStart
            .SelectionLength = iLength
        End With
        Call modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub frmCommandrsMoveFirst_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        cmdCancel.Focus()
    End Sub
End Class
