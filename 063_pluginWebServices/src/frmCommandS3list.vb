' Edits the settings of an S3 bucket listing command through the shared gData array. Loading
' copies its eight slots into the fields. OK validates the required fields, writes all eight slots
' back, and closes with an OK result. The endpoint list is filled before the saved URL is shown,
' so a stored URL still appears when it is not one of the listed entries. Small picture boxes
' beside the fields focus their field and open a shared context menu built by modPopupMenus.
Imports Amazon

Friend Class frmCommandS3list

	Private Sub frmCommandS3list_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The list is filled before the saved URL goes into the text. gData must already hold at
        ' least eight slots (indexes 0 to 7), or the reads below fail.
        LoadEndpoints()

        cmbServiceURL.Text = gData(0)
        txtAccessKey.Text = gData(1)
        txtSecretKey.Text = gData(2)
		txtBucketName.Text = gData(3)
		txtPrefix.Text = gData(4)
		txtHandleName.Text = gData(5)
		txtTableName.Text = gData(6)

        ' An empty slot leaves the check box at its designer default. Otherwise the stored "1" or
        ' "0" is converted by Visual Basic's string-to-Boolean rules, so "1" checks the box and
        ' "0" clears it.
        If gData(7) = "" Then
        Else
            chkIncludeSubfolders.Checked = gData(7)
        End If

    End Sub
	
	Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
		DialogResult = System.Windows.Forms.DialogResult.Cancel
	End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        ' Checks run in field order and stop at the first empty required field, so only that field
        ' shows an error. Each check that passes clears any older error on its field. The prefix
        ' and table name may be left empty.
        If cmbServiceURL.Text = "" Then
            ErrorProvider1.SetError(cmbServiceURL, "Service URL not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(cmbServiceURL, "")
        End If
        If txtAccessKey.Text = "" Then
            ErrorProvider1.SetError(txtAccessKey, "Access Key not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtAccessKey, "")
        End If
        If txtSecretKey.Text = "" Then
            ErrorProvider1.SetError(txtSecretKey, "Secret Key not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtSecretKey, "")
        End If
        If txtBucketName.Text = "" Then
            ErrorProvider1.SetError(txtBucketName, "Bucket Name not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtBucketName, "")
        End If
        If txtHandleName.Text = "" Then
            ErrorProvider1.SetError(txtHandleName, "Handle Name not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtHandleName, "")
        End If
        ' ReDim without Preserve makes a fresh eight-slot array, so any extra slots the caller
        ' passed in are dropped.
        ReDim gData(7)
        gData(0) = cmbServiceURL.Text
        gData(1) = txtAccessKey.Text
        ' The secret key is stored with a fixed suffix appended to it.
        gData(2) = txtSecretKey.Text & "_$PW$_"
        gData(3) = txtBucketName.Text
        gData(4) = txtPrefix.Text
        gData(5) = txtHandleName.Text
        gData(6) = txtTableName.Text
        ' The check box is saved as "1" or "0", which is the form the load handler converts back.
        If chkIncludeSubfolders.Checked Then
            gData(7) = "1"
        Else
            gData(7) = "0"
        End If

        ' Setting DialogResult closes a modally shown form with an OK result and leaves the new
        ' values in gData.
        DialogResult = System.Windows.Forms.DialogResult.OK

	End Sub

    ''' <summary>
    ''' This method loads all the S3 Compatible Endpoints into the Combobox
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadEndpoints()
        ' Fixed Amazon S3 URLs come first, followed by one entry for each region the AWS SDK's
        ' RegionEndpoint enumerates. An exception stops the filling silently and keeps whatever
        ' items were already added.
        Try
            cmbServiceURL.Items.Clear()
            'Adding Amazon S3 Endpoints
            cmbServiceURL.Items.Add("http://s3.amazonaws.com")
            cmbServiceURL.Items.Add("http://s3-external-1.amazonaws.com")
            cmbServiceURL.Items.Add("http://s3-us-west-2.amazonaws.com")
            cmbServiceURL.Items.Add("http://s3-us-west-1.amazonaws.com")
            cmbServiceURL.Items.Add("http://s3-eu-west-1.amazonaws.com")
            cmbServiceURL.Items.Add("http://s3.eu-central-1.amazonaws.com")
            cmbServiceURL.Items.Add("http://s3-eu-central-1.amazonaws.com")
            cmbServiceURL.Items.Add("http://s3-ap-southeast-1.amazonaws.com")
            cmbServiceURL.Items.Add("http://s3-ap-southeast-2.amazonaws.com")
            cmbServiceURL.Items.Add("http://s3-ap-northeast-1.amazonaws.com")
            cmbServiceURL.Items.Add("http://s3-sa-east-1.amazonaws.com")

            For Each ep As RegionEndpoint In RegionEndpoint.EnumerableAllRegions
                cmbServiceURL.Items.Add(ep.ToString())
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picAccessKey_MouseDown(sender As Object, e As MouseEventArgs) Handles picAccessKey.MouseDown
        txtAccessKey.Focus()
        ' Focus moves to the access key box before the shared popup opens at the click point,
        ' which is relative to the picture box.
        Dim cms As ContextMenuStrip = modPopupMenus.ContextPopupMenu(Me)
        cms.Show(sender, e.Location)
    End Sub

    Private Sub picBucketName_MouseDown(sender As Object, e As MouseEventArgs) Handles picBucketName.MouseDown
        txtBucketName.Focus()
        Dim cms As ContextMenuStrip = modPopupMenus.ContextPopupMenu(Me)
        cms.Show(sender, e.Location)
    End Sub

    Private Sub picHandleName_MouseDown(sender As Object, e As MouseEventArgs) Handles picHandleName.MouseDown
        txtHandleName.Focus()
        Dim cms As ContextMenuStrip = modPopupMenus.ContextPopupMenu(Me)
        cms.Show(sender, e.Location)
    End Sub

    Private Sub picPrefix_MouseDown(sender As Object, e As MouseEventArgs) Handles picPrefix.MouseDown
        txtPrefix.Focus()
        Dim cms As ContextMenuStrip = modPopupMenus.ContextPopupMenu(Me)
        cms.Show(sender, e.Location)
    End Sub

    Private Sub picSecretKey_MouseDown(sender As Object, e As MouseEventArgs) Handles picSecretKey.MouseDown
        txtSecretKey.Focus()
        Dim cms As ContextMenuStrip = modPopupMenus.ContextPopupMenu(Me)
        cms.Show(sender, e.Location)
    End Sub

    Private Sub picServiceURL_MouseDown(sender As Object, e As MouseEventArgs) Handles picServiceURL.MouseDown
        ' Save the current selection details
        Dim start As Integer = cmbServiceURL.SelectionStart
        Dim length As Integer = cmbServiceURL.SelectionLength

        ' Set the focus, restore the selection and show the context menu strip
        cmbServiceURL.Focus()
        cmbServiceURL.SelectionStart = start
        cmbServiceURL.SelectionLength = length

        Dim cms As ContextMenuStrip = modPopupMenus.ContextPopupMenu(Me)
        ' The point stays relative to the clicked picture box, since Show with a control argument
        ' places the menu relative to that control.
        Dim screenPosition As Point = New Point(e.Location.X, e.Location.Y)

        cms.Show(sender, screenPosition)
    End Sub

    ''' <summary>
    ''' This follows the same pattern as the other picture boxes, for the table name field.
    ''' </summary>
    Private Sub picTableName_MouseDown(sender As Object, e As MouseEventArgs) Handles picTableName.MouseDown
        txtTableName.Focus()
        Dim cms As ContextMenuStrip = modPopupMenus.ContextPopupMenu(Me)
        cms.Show(sender, e.Location)
    End Sub
End Class
