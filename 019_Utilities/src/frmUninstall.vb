''' <summary>
''' Runs the uninstall choices made on the form. The Continue handler asks for confirmation when
''' needed, removes services, optionally deletes the application's registry trees, and then closes
''' the form. The two option buttons set whether the registry checkbox is enabled. Registry deletion
''' happens only while that checkbox is both enabled and checked.
''' </summary>
Public Class frmUninstall

    Private Sub cmdContinue_Click(sender As Object, e As EventArgs) Handles cmdContinue.Click
        If chkRegistry.Enabled = True And chkRegistry.Checked = True Then
            ' Answering No exits before the form is hidden, so nothing is removed.
            If MessageBox.Show("You have selected to delete all application registry keys!" & vbNewLine & vbNewLine & "This includes all licensekeys!" & vbNewLine & vbNewLine & "Are you sure you want to continue?", "Delete Registry", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        End If
        Me.Hide()

        'Uninstall services
        If optRemove.Checked = True Then
            ' Only the remove option makes the second call, with True, after the same False call
            ' that the keep path makes.
            UninstallServices(False)
            UninstallServices(True)
        Else
            UninstallServices(False)
        End If

        'Registry delete
        If chkRegistry.Enabled = True And chkRegistry.Checked = True Then
            Try
                ' Passing False skips missing keys without an error, but any other exception stops
                ' the remaining deletions because all four share one Try.
                My.Computer.Registry.LocalMachine.DeleteSubKeyTree("Software\" & gInfo.Company & "\LicenseManager\" & gInfo.LicenseHive, False)
                My.Computer.Registry.LocalMachine.DeleteSubKeyTree("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort, False)
                My.Computer.Registry.LocalMachine.DeleteSubKeyTree("Software\" & gInfo.Company & "\Tools", False)
                My.Computer.Registry.CurrentUser.DeleteSubKeyTree("Software\VB and VBA Program Settings\" & gInfo.ProductNameShort, False)
            Catch ex As Exception
                ' After an error, the form still closes below.
                MessageBox.Show("There was an error removing registry keys:" & vbNewLine & vbNewLine & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        End If

        Me.Close()
    End Sub

    Private Sub optKeep_CheckedChanged(sender As Object, e As EventArgs) Handles optKeep.CheckedChanged
        ' With the checkbox disabled, both Enabled tests fail, so the keys are kept even if the
        ' box stays checked.
        chkRegistry.Enabled = False
    End Sub

    Private Sub optRemove_CheckedChanged(sender As Object, e As EventArgs) Handles optRemove.CheckedChanged
        chkRegistry.Enabled = True
    End Sub
End Class
