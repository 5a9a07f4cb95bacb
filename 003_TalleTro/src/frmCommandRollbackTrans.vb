''' <summary>
''' Dialog for choosing one database handle by name. On load, the combo box is filled with the names
''' of the presets in gDatabasePresets, leaving out text and XML drivers, and garrData(0) is
''' preselected. OK requires a non-empty choice, stores it in gData and closes with DialogResult OK.
''' </summary>
Public Class frmCommandRollbackTrans


    Private Sub frmCommandRollbackTrans_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try

            Me.cmbHandle.Items.Clear()
            For Each xPreset As TalleTro.clsDBpreset In gDatabasePresets
                ' Presets whose driver is dbText or dbXML are never offered as handles.
                If xPreset.dbDriver <> DatabaseDriver.dbText And xPreset.dbDriver <> DatabaseDriver.dbXML Then
                    Me.cmbHandle.Items.Add(xPreset.dbName)
                End If
            Next

            ' Setting Text also accepts a name that is missing from the list.
            If garrData(0) <> "" Then Me.cmbHandle.Text = garrData(0)


        Catch ex As Exception
            Exit Sub
        End Try


    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        If Me.cmbHandle.Text = "" Then
            Me.ErrorProvider1.SetError(cmbHandle, "Handle not configured!")
            Exit Sub
        Else
            ' Clears any error left over from an earlier empty OK click.
            Me.ErrorProvider1.SetError(cmbHandle, "")
        End If

        gData = Me.cmbHandle.Text

        'come back
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub picHandle_MouseDown(sender As Object, e As MouseEventArgs) Handles picHandle.MouseDown

        Dim aTextBox As ComponentFactory.Krypton.Toolkit.KryptonComboBox

        aTextBox = Me.cmbHandle

        ' Focus() can reset the combo's selection, so it is saved here and restored afterwards for
        ' the popup menu to use.
        Dim selectionStart As Integer = aTextBox.SelectionStart
        Dim selectionLength As Integer = aTextBox.SelectionLength

        aTextBox.Focus()

        aTextBox.SelectionStart = selectionStart
        aTextBox.SelectionLength = selectionLength

        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub frmCommandRollbackTrans_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Cancel takes focus, so pressing Enter on open does not confirm straight away.
        cmdCancel.Focus()
    End Sub
End Class
