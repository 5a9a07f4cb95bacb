''' <summary>
''' Setup of the AwsGlacier trigger, in the slots modAwsGlacier.TriggerAwsGlacier reads: 1 vault, 2 job ID,
''' 3 region (as RegionEndpoint.ToString gives it), 4 access key, 5 secret key, 6 archive description filter.
''' </summary>
Friend Class frmTriggerSetup

    Public Sub New()

        ' Init vents
        InitializeComponent()

    End Sub

    Private Sub frmTriggerSetup_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Any failing line is skipped, so a short gData array leaves that control at its designer
        ' default.
        On Error Resume Next

        cmbRegionEndpoint.Items.Clear()
        For Each i In Amazon.RegionEndpoint.EnumerableAllRegions
            cmbRegionEndpoint.Items.Add(i.ToString)
        Next

        txtVault.Text = gData(1)
        txtJobID.Text = gData(2)
        If gData(3) <> "" Then cmbRegionEndpoint.Text = gData(3)
        txtAccessKey.Text = gData(4)
        txtSecretKey.Text = gData(5)
        txtFilter.Text = gData(6)

        cmdTest.Enabled = gAllowTest

    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click

        DialogResult = DialogResult.Cancel

    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        ' Checking stops at the first empty field; the description filter is optional.
        For Each field As Control In New Control() {txtVault, txtJobID, cmbRegionEndpoint, txtAccessKey, txtSecretKey}
            If field.Text = "" Then
                ErrorProvider1.SetError(field, "Not configured!")
                Exit Sub
            Else
                ErrorProvider1.SetError(field, "")
            End If
        Next

        ' Save configuration
        SaveSettings()

        DialogResult = DialogResult.OK

    End Sub

    ''' <summary>
    ''' ReDim without Preserve clears all earlier slots; slots 1 to 6 stay in step with the Load handler.
    ''' When bNoPWIDENT is False, "_$PW$_" is appended to the secret key.
    ''' </summary>
    Private Sub SaveSettings(Optional ByVal bNoPWIDENT As Boolean = False)

        ReDim gData(6)

        gData(0) = gTriggerName
        gData(1) = txtVault.Text
        gData(2) = txtJobID.Text
        gData(3) = cmbRegionEndpoint.Text
        gData(4) = txtAccessKey.Text
        gData(5) = txtSecretKey.Text
        If bNoPWIDENT = False Then gData(5) &= "_$PW$_"
        gData(6) = txtFilter.Text

    End Sub

    Private Sub cmdTest_Click(sender As Object, e As EventArgs) Handles cmdTest.Click

        Dim lRes As Boolean

        Cursor = Cursors.WaitCursor
        txtStatusInfo.Text = "Running trigger, please wait..."
        ' Forces the status text to paint before the blocking trigger call.
        sbStatus.Refresh()

        ' Writes the current fields into gData, so they stay there even if the dialog is cancelled
        ' afterwards.
        SaveSettings(True)
        lRes = modAwsGlacier.TriggerAwsGlacier(gData)

        Cursor = Cursors.Default
        txtStatusInfo.Text = "Trigger result: " & lRes.ToString()
        MessageBox.Show(lRes.ToString, "Trigger Result", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Private Sub picVault_MouseDown(sender As Object, e As MouseEventArgs) Handles picVault.MouseDown

        txtVault.Focus()
        ContextPopupMenu(Me).Show(TryCast(sender, Control), e.Location)

    End Sub

    Private Sub picJobID_MouseDown(sender As Object, e As MouseEventArgs) Handles picJobID.MouseDown

        txtJobID.Focus()
        ContextPopupMenu(Me).Show(TryCast(sender, Control), e.Location)

    End Sub

    Private Sub picRegionEndpoint_MouseDown(sender As Object, e As MouseEventArgs) Handles picRegionEndpoint.MouseDown

        cmbRegionEndpoint.Focus()
        ContextPopupMenu(Me).Show(TryCast(sender, Control), e.Location)

    End Sub

    Private Sub picAccessKey_MouseDown(sender As Object, e As MouseEventArgs) Handles picAccessKey.MouseDown

        txtAccessKey.Focus()
        ContextPopupMenu(Me).Show(TryCast(sender, Control), e.Location)

    End Sub

    Private Sub picSecretKey_MouseDown(sender As Object, e As MouseEventArgs) Handles picSecretKey.MouseDown

        txtSecretKey.Focus()
        ContextPopupMenu(Me).Show(TryCast(sender, Control), e.Location)

    End Sub

    Private Sub picFilter_MouseDown(sender As Object, e As MouseEventArgs) Handles picFilter.MouseDown

        txtFilter.Focus()
        ContextPopupMenu(Me).Show(TryCast(sender, Control), e.Location)

    End Sub

End Class
