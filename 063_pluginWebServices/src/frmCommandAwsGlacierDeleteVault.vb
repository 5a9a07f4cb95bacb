' Collects the settings for a Glacier vault deletion command (region endpoint, access key, secret
' key and vault name) and exchanges them with the caller through the shared gData array. On load
' it fills the region list from the SDK and prefills the fields from gData. On OK it checks the
' fields in a fixed order, then writes them back into gData before closing. Each picture box
' focuses its field and then shows the shared context popup menu.
#Region "Imports"

Imports Amazon
Imports Amazon.Runtime

#End Region

Public Class frmCommandAwsGlacierDeleteVault


#Region "Form Events"

    Private Sub frmCommandAwsGlacierDeleteVault_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' clear out the combobox
        cmbRegionEndpoint.Items.Clear()

        ' get the list of region endpoints
        For Each endPoint As RegionEndpoint In RegionEndpoint.EnumerableAllRegions

            ' put this in the lix
            cmbRegionEndpoint.Items.Add(endPoint.ToString)

        Next

        ' is there data?
        If gData(0) <> "" Then

            ' have data so apply it
            cmbRegionEndpoint.Text = gData(0)

        End If

        ' Indexes 1 to 3 are read without a check, so gData must already hold at least four
        ' entries when the form loads.
        txtAccessKey.Text = gData(1)
        txtSecretKey.Text = gData(2)
        txtVault.Text = gData(3)

    End Sub

    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub cmdOk_Click(sender As System.Object, e As System.EventArgs) Handles cmdOk.Click

        ' The checks stop at the first empty field, and a field that passes has its earlier error
        ' cleared.
        If cmbRegionEndpoint.Text = "" Then

            Me.ErrorProvider1.SetError(Me.cmbRegionEndpoint, "Region Endpoint not configured!")
            Exit Sub

        Else

            Me.ErrorProvider1.SetError(Me.cmbRegionEndpoint, "")

        End If

        If txtVault.Text = "" Then

            Me.ErrorProvider1.SetError(Me.txtVault, "Vault not configured!")
            Exit Sub

        Else

            Me.ErrorProvider1.SetError(Me.txtVault, "")

        End If

        If txtAccessKey.Text = "" Then

            Me.ErrorProvider1.SetError(Me.txtAccessKey, "Access key not configured!")
            Exit Sub

        Else

            Me.ErrorProvider1.SetError(Me.txtAccessKey, "")

        End If

        If txtSecretKey.Text = "" Then

            Me.ErrorProvider1.SetError(Me.txtSecretKey, "Secret key not configured!")
            Exit Sub

        Else

            Me.ErrorProvider1.SetError(Me.txtSecretKey, "")

        End If

        ' ReDim without Preserve drops the old contents and gives four slots, 0 to 3, in the same
        ' order that Load reads them.
        ReDim gData(3)
        gData(0) = Me.cmbRegionEndpoint.Text
        gData(1) = Me.txtAccessKey.Text
        ' The secret key is stored with the "_$PW$_" suffix appended.
        gData(2) = Me.txtSecretKey.Text & "_$PW$_"
        gData(3) = Me.txtVault.Text

        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub picAccesskey_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picAccesskey.MouseDown

        Me.txtAccessKey.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picRegionEndpoint_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picRegionEndpoint.MouseDown

        ' Saving and restoring the selection keeps the user's selected text in place after Focus,
        ' so the popup menu acts on it.
        With Me.cmbRegionEndpoint
            Dim ss As Integer = .SelectionStart
            Dim sl As Integer = .SelectionLength
            .Focus()
            .SelectionStart = ss
            .SelectionLength = sl
        End With
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picVault_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picVault.MouseDown

        Me.txtVault.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picSecretKey_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picSecretKey.MouseDown

        Me.txtSecretKey.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

#End Region

End Class
