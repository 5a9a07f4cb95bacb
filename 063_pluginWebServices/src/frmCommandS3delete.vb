' Dialog that collects S3 connection settings (service URL, access key, secret key, bucket name
' and key) for a delete command. It exchanges them with the caller through the shared gData array:
' it reads gData on load, validates the fields on OK and writes them back. Each picture box beside
' a field focuses that field and opens the shared context menu.
Imports System.Windows.Forms
Imports Amazon

Friend Class frmCommandS3delete
    ''' <summary>
    ''' Fills the endpoint list first, then sets the combo text from gData(0). It reads indexes 0 to
    ''' 4, so gData must already hold at least five entries when the form loads.
    ''' </summary>
    Private Sub frmCommandS3delete_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        LoadEndpoints()
        cmbServiceURL.Text = gData(0)
        txtAccessKey.Text = gData(1)
        txtSecretKey.Text = gData(2)
        txtBucketName.Text = gData(3)
        txtKey.Text = gData(4)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOk.Click
        ' Checks run in field order and stop at the first empty one. For example, with URL and
        ' access key filled but secret key empty, the first two errors are cleared, the secret key
        ' is flagged, and bucket and key keep whatever error they showed before.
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

        If txtKey.Text = "" Then
            ErrorProvider1.SetError(txtKey, "Key not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtKey, "")
        End If

        ' ReDim without Preserve drops the old contents and makes seven slots (0 to 6). Only 0 to
        ' 4 are filled below, so 5 and 6 are Nothing.
        ReDim gData(6)
        gData(0) = cmbServiceURL.Text
        gData(1) = txtAccessKey.Text
        ' The secret key is stored with the marker "_$PW$_" appended, so gData(2) is longer than
        ' the typed text.
        gData(2) = txtSecretKey.Text & "_$PW$_"
        gData(3) = txtBucketName.Text
        gData(4) = txtKey.Text
        ' Setting DialogResult closes the modal dialog with OK. A failed check exits before this
        ' line, so the dialog stays open.
        Me.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' The list holds the fixed URL strings first, then the SDK's text for each RegionEndpoint,
    ''' which need not be URL-shaped. An exception part-way leaves whatever items were already
    ''' added.
    ''' </summary>
    Private Sub LoadEndpoints()
        Try
            cmbServiceURL.Items.Clear()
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
            For Each region As Amazon.RegionEndpoint In Amazon.RegionEndpoint.EnumerableAllRegions
                cmbServiceURL.Items.Add(region.ToString())
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picAccessKey_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picAccessKey.MouseDown
        txtAccessKey.Focus()
        ' e.Location is relative to the clicked picture box, so the menu appears at the click
        ' point over it.
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picBucketName_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picBucketName.MouseDown
        txtBucketName.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picKey_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picKey.MouseDown
        txtKey.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picSecretKey_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSecretKey.MouseDown
        txtSecretKey.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picServiceURL_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picServiceURL.MouseDown
        'NETv4 NOTE: .Focus now cancels any current selection in the ComboBox, so fix with get/restore of SelectionStart/.SelectionLength
        Dim Start As Integer = cmbServiceURL.SelectionStart
        Dim Length As Integer = cmbServiceURL.SelectionLength
        cmbServiceURL.Focus()
        cmbServiceURL.SelectionStart = Start
        cmbServiceURL.SelectionLength = Length
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

End Class
