''' <summary>
''' Dialog for picking a database handle by preset name, listing only presets whose driver is
''' neither text nor XML. On load it preselects the name in garrData(0) when that is not empty. OK
''' stores the chosen text in gData and closes with OK, but an empty choice is refused with an error
''' marker.
''' </summary>
Public Class frmCommandBeginTrans

    Private Sub frmCommandBeginTrans_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Me.cmbHandle.Items.Clear()

            For Each db As clsDBpreset In gDatabasePresets
                If (Not (db.dbDriver = DatabaseDriver.dbText)) And (Not (db.dbDriver = DatabaseDriver.dbXML)) Then
                    Me.cmbHandle.Items.Add(db.dbName)
                End If
            Next db

            ' Only emptiness is checked on OK, so a typed or preset name that is not in the list
            ' is accepted as it stands.
            If garrData(0) <> "" Then
                cmbHandle.Text = garrData(0)
            End If
        Catch ex As Exception

        End Try

    End Sub


    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        'check if a Db handle is selected
        If cmbHandle.Text = "" Then
            Me.ErrorProvider1.SetError(cmbHandle, "Handle not configured!")
            Exit Sub
        Else
            ' Clears the marker left by an earlier empty attempt.
            Me.ErrorProvider1.SetError(cmbHandle, "")
        End If

        gData = cmbHandle.Text
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub picHandle_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picHandle.MouseDown
        cmbHandle.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub frmCommandBeginTrans_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        ' Runs after the form is visible, so Cancel starts with the focus.
        Me.cmdCancel.Focus()

    End Sub

End Class
