''' <summary>
''' Edits the settings of a Glacier create-vault command through the shared gData array, where slots
''' 0 to 3 hold region, access key, secret key and vault. Load fills the region list from the AWS
''' SDK's region endpoints and then copies the four slots into the fields. OK checks each field,
''' rewrites all four slots and closes the dialog with DialogResult.OK; Cancel closes it without
''' touching gData. Each picture box focuses its own field and opens the shared context popup menu.
''' </summary>
Public Class frmCommandAwsGlacierCreateVault

  Private Sub frmCommandAwsGlacierVaultCreate_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
    cmbRegionEndpoint.Items.Clear()
    For Each o As Amazon.RegionEndpoint In Amazon.RegionEndpoint.EnumerableAllRegions
      cmbRegionEndpoint.Items.Add(o.ToString)
    Next
    ' With an empty gData(0), the combo text is left as it is instead of being set to a blank
    ' region.
    If gData(0) <> "" Then
      cmbRegionEndpoint.Text = gData(0)
    End If
    txtAccessKey.Text = gData(1)
    txtSecretKey.Text = gData(2)

    txtVault.Text = gData(3)
  End Sub

  Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
    Me.DialogResult = Windows.Forms.DialogResult.Cancel
  End Sub

  Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
    ' Fields are checked in this order: region, vault, access key, secret key. The first empty one
    ' gets an error marker and stops the save, and each field that passes has its marker cleared.
    If cmbRegionEndpoint.Text = "" Then
      ErrorProvider1.SetError(cmbRegionEndpoint, "Region Endpoint not configured!")
      Exit Sub
    Else
      ErrorProvider1.SetError(cmbRegionEndpoint, "")
    End If

    If txtVault.Text = "" Then
      ErrorProvider1.SetError(txtVault, "Vault not configured!")
      Exit Sub
    Else
      ErrorProvider1.SetError(txtVault, "")
    End If

    If txtAccessKey.Text = "" Then
      ErrorProvider1.SetError(txtAccessKey, "Access key not configured!")
      Exit Sub
    Else
      ErrorProvider1.SetError(txtAccessKey, "")
    End If

    If txtSecretKey.Text = "" Then
      ErrorProvider1.SetError(txtSecretKey, "Secret key not configured!")
      Exit Sub
    Else
      ErrorProvider1.SetError(txtSecretKey, "")
    End If

    ' ReDim without Preserve drops the old contents and leaves exactly slots 0 to 3.
    ReDim gData(3)
    gData(0) = cmbRegionEndpoint.Text
    gData(1) = txtAccessKey.Text
    ' The secret key is saved with "_$PW$_" appended to its text.
    gData(2) = txtSecretKey.Text & "_$PW$_"
    gData(3) = txtVault.Text
    Me.DialogResult = System.Windows.Forms.DialogResult.OK
  End Sub

  Private Sub picAccesskey_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picAccesskey.MouseDown
    txtAccessKey.Focus()

    ContextPopupMenu(Me).Show(sender, e.Location)
  End Sub

  Private Sub picRegionEndpoint_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picRegionEndpoint.MouseDown
    ' The selection is saved before Focus and put back afterwards, so the combo keeps the range
    ' the user had selected.
    With Me.cmbRegionEndpoint
      Dim lStart As Integer = .SelectionStart
      Dim lLength As Integer = .SelectionLength
      .Focus()
      .SelectionStart = lStart
      .SelectionLength = lLength
    End With

    ContextPopupMenu(Me).Show(sender, e.Location)
  End Sub

  Private Sub picVault_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picVault.MouseDown
    txtVault.Focus()

    ContextPopupMenu(Me).Show(sender, e.Location)
  End Sub

  Private Sub picSecretKey_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picSecretKey.MouseDown
    txtSecretKey.Focus()

    ContextPopupMenu(Me).Show(sender, e.Location)
  End Sub

End Class
