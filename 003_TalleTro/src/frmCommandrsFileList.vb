Imports ComponentFactory.Krypton.Toolkit

Public Class frmCommandrsFileList
    Private Sub frmCommandrsFileList_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Any load error is swallowed, so the dialog still opens with whatever was filled so far.
        Try
            cmbHandle.Items.Clear()
            For Each objItem As Object In gDatabasePresets
                cmbHandle.Items.Add(objItem.dbName)
            Next

            If garrData(0) <> "" Then
                cmbHandle.Text = garrData(0)
            End If

            If garrData(1) <> "" Then
                ' The stored "1" or "0" converts implicitly to True or False.
                chkAlwaysAll.Checked = garrData(1)
            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        ' #1 Make sure destination handle is supplied
        If cmbHandle.Text = "" Then
            ErrorProvider1.SetError(cmbHandle, "Destination handle not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(cmbHandle, "")
        End If

        ' Saved as handle, MASTER_SEP_5, then "1" or "0" for the checkbox, e.g. "Main" &
        ' MASTER_SEP_5 & "1". garrData(0) and garrData(1) are read back in this order on load.
        gData = cmbHandle.Text & MASTER_SEP_5
        If chkAlwaysAll.Checked = True Then
            gData = gData & "1"
        Else
            gData = gData & "0"
        End If
        DialogResult = DialogResult.OK

    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click

        DialogResult = DialogResult.Cancel

    End Sub

    Private Sub picHandle_MouseDown(sender As Object, e As MouseEventArgs) Handles picHandle.MouseDown

        Dim intOldSelectionStart As Int32 = cmbHandle.SelectionStart
        Dim intOldSelectionLength As Int32 = cmbHandle.SelectionLength

        ' Focusing can reset the text selection, so it is saved first and restored for the popup
        ' menu.
        Call cmbHandle.Focus()

        cmbHandle.SelectionStart = intOldSelectionStart
        cmbHandle.SelectionLength = intOldSelectionLength

        Call ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub frmCommandrsFileList_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        cmdCancel.Focus()
    End Sub

End Class
