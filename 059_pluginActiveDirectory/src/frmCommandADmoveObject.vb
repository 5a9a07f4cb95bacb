''' <summary>
''' Edits four strings held in the shared gData array, namely object path, parent path, user name
''' and password, by loading them into text boxes, requiring both paths on OK, then writing all four
''' back and closing with OK; Cancel leaves gData untouched.
''' </summary>
Friend Class frmCommandADmoveObject

    Private Sub frmCommandADmoveObject_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' gData must already hold at least four elements when the form loads.
        txtPath.Text = gData(0)
        txtParentPath.Text = gData(1)
        txtUsername.Text = gData(2)
        txtPasswordLogon.Text = gData(3)

    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click

        Me.DialogResult = DialogResult.Cancel

    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        '
        ' check data
        '

        If (txtPath.Text = "") Then

            ErrorProvider1.SetError(txtPath, "Object path not configured!")
            ' Leaving without setting DialogResult keeps the dialog open for correction.
            Exit Sub

        Else

            ErrorProvider1.SetError(txtPath, "")

        End If

        If (txtParentPath.Text = "") Then

            ErrorProvider1.SetError(txtParentPath, "Parent path not configured!")
            Exit Sub

        Else

            ErrorProvider1.SetError(txtParentPath, "")

        End If

        '
        ' return all data
        '

        ReDim gData(3)

        gData(0) = txtPath.Text
        gData(1) = txtParentPath.Text
        gData(2) = txtUsername.Text
        ' The password is stored with the "_$PW$_" suffix appended.
        gData(3) = txtPasswordLogon.Text & "_$PW$_"

        Me.DialogResult = DialogResult.OK

    End Sub

End Class
