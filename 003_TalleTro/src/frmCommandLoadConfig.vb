''' <summary>
''' A dialog for choosing an INI configuration file: the box is prefilled from garrData(0), and OK
''' returns the path through gData with DialogResult.OK.
''' </summary>
Public Class frmCommandLoadConfig

#Region "Events"

    Private Sub frmCommandLoadConfig_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' If garrData is Nothing or empty, the exception is swallowed and the box stays blank.
            txtInifile.Text = garrData(0)
        Catch ex As Exception
        End Try


    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        ' gData is written only on OK, so Cancel leaves it unchanged.
        gData = txtInifile.Text
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub


    Private Sub cmdBrowseFile_Click(sender As Object, e As EventArgs) Handles cmdBrowseFile.Click
        With OpenFileDialog1
            .InitialDirectory = gInfo.StartupDir & "\Config"
            ' Non-empty text preselects that file unless it contains "<".
            If Not txtInifile.Text = "" AndAlso Not txtInifile.Text.Contains("<") Then .FileName = txtInifile.Text
            .Filter = "Configuration Files (*.ini)|*.ini|All files (*.*)|*.*"
            If .ShowDialog = DialogResult.OK Then
                txtInifile.Text = .FileName
            End If
        End With
    End Sub

    Private Sub picini_MouseDown(sender As Object, e As MouseEventArgs) Handles picini.MouseDown
        txtInifile.Focus()
        ' The menu opens at the click point, relative to the picture box.
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

#End Region

End Class
