' Dialog that edits five settings for deleting an archive from an AWS Glacier vault: archive ID,
' vault, region endpoint, access key and secret key. Load fills the form from the shared gData
' array, and OK validates the fields and writes them back to gData in the same order. Each field's
' picture icon opens the shared context popup menu for that field.
Imports ComponentFactory.Krypton.Toolkit

Public Class frmCommandAwsGlacierDelete

  Private Sub frmCommandAmazonGlacierDelete_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    cmbRegionEndpoint.Items.Clear()
    ' Offers every region the AWS SDK enumerates, as display strings.
    For Each i In Amazon.RegionEndpoint.EnumerableAllRegions
      cmbRegionEndpoint.Items.Add(i.ToString)
    Next

    ' gData must already hold at least five entries, indexed in the same order that cmdOk_Click
    ' writes them.
    txtArchiveID.Text = gData(0)
    txtVault.Text = gData(1)
    ' An empty saved region leaves the combo's existing text unchanged.
    If gData(2) <> "" Then cmbRegionEndpoint.Text = gData(2)
    txtAccessKey.Text = gData(3)
    txtSecretKey.Text = gData(4)
  End Sub

  Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
    DialogResult = DialogResult.Cancel
  End Sub


  Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
    ' Fields are checked in the order archive ID, region, vault, access key, secret key. The first
    ' empty one is flagged and the dialog stays open, and each field that passes has its flag
    ' cleared.
    If txtArchiveID.Text = "" Then
      ErrorProvider1.SetError(txtArchiveID, "ArchiveID not configured!")
      Exit Sub
    Else
      ErrorProvider1.SetError(txtArchiveID, "")
    End If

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

    ' A new five-slot array replaces gData, so the caller reads the saved values only after an OK
    ' result.
    gData = New String(4) {}
    gData(0) = txtArchiveID.Text
    gData(1) = txtVault.Text
    gData(2) = cmbRegionEndpoint.Text
    gData(3) = txtAccessKey.Text
    ' The secret key is stored with a fixed suffix appended.
    gData(4) = txtSecretKey.Text & "_$PW$_"

    DialogResult = DialogResult.OK
  End Sub

  Private Sub picAccesskey_MouseDown(sender As Object, e As MouseEventArgs) Handles picAccesskey.MouseDown
    txtAccessKey.Focus()
    modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
  End Sub

  Private Sub picArchiveID_MouseDown(sender As Object, e As MouseEventArgs) Handles picArchiveID.MouseDown
    txtArchiveID.Focus()
    modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
  End Sub


  Private Sub picRegionEndpoint_MouseDown(sender As Object, e As MouseEventArgs) Handles picRegionEndpoint.MouseDown
    With cmbRegionEndpoint
      ' The selection is saved before Focus and restored after it, so the user's selection
      ' survives focusing the combo.
      Dim start As Integer = .SelectionStart
      Dim length As Integer = .SelectionLength
      .Focus()
      .SelectionStart = start
      .SelectionLength = length
    End With
    modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
  End Sub


  Private Sub picSecretKey_MouseDown(sender As Object, e As MouseEventArgs) Handles picSecretKey.MouseDown
    txtSecretKey.Focus()
    modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
  End Sub


  Private Sub picVault_MouseDown(sender As Object, e As MouseEventArgs) Handles picVault.MouseDown
    txtVault.Focus()
    modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
  End Sub
End Class
