' A dialog that gathers the settings for copying an S3 object from a source bucket and key to a
' destination bucket and key, exchanging them with the caller through the shared array gData. On
' load it fills the endpoint list, then copies gData(0) to gData(6) into the fields. OK checks the
' fields in a fixed order and stops at the first empty one. When all seven are filled, it rebuilds
' gData from them and returns OK. Each picture beside a field focuses that field and opens the
' menu that ContextPopupMenu(Me) builds.
Imports Amazon
Friend Class frmCommandS3copy
    ''' <summary>
    ''' LoadEndpoints runs before the fields are filled, so the list is ready when its Text is set.
    ''' gData must already hold at least seven entries, because indices 0 to 6 are read without a
    ''' bounds check.
    ''' </summary>
    Private Sub frmCommandS3copy_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        LoadEndpoints()
        cmbServiceURL.Text = gData(0)
        txtAccessKey.Text = gData(1)
        txtSecretKey.Text = gData(2)
        txtSourceBucketName.Text = gData(3)
        txtSourceKey.Text = gData(4)
        txtDestinationBucketName.Text = gData(5)
        txtDestinationKey.Text = gData(6)
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub
    ''' <summary>
    ''' The list is rebuilt from scratch: the fixed URLs come first, then the text of each region
    ''' from the SDK's RegionEndpoint.EnumerableAllRegions, in the order it yields them. Any
    ''' exception ends the list early with no message, leaving only the items added so far.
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

            For Each tModel As RegionEndpoint In Amazon.RegionEndpoint.EnumerableAllRegions
                cmbServiceURL.Items.Add(tModel.ToString)
            Next

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Only an exact empty string fails a check; whitespace passes. Returning early leaves
    ''' DialogResult unset, so the dialog stays open. Fields checked before the failing one have
    ''' their errors cleared, while later fields keep any error shown from an earlier click.
    ''' </summary>
    Private Sub cmdOk_Click(sender As Object, e As System.EventArgs) Handles cmdOk.Click

        If cmbServiceURL.Text = "" Then
            ErrorProvider1.SetError(cmbServiceURL, "Service URL not configured!")
            Return
        Else
            ErrorProvider1.SetError(cmbServiceURL, "")
        End If

        If txtAccessKey.Text = "" Then
            ErrorProvider1.SetError(txtAccessKey, "Access Key not configured!")
            Return
        Else
            ErrorProvider1.SetError(txtAccessKey, "")
        End If

        If txtSecretKey.Text = "" Then
            ErrorProvider1.SetError(txtSecretKey, "Secret Key not configured!")
            Return
        Else
            ErrorProvider1.SetError(txtSecretKey, "")
        End If

        If txtSourceBucketName.Text = "" Then
            ErrorProvider1.SetError(txtSourceBucketName, "Source Bucket Name not configured!")
            Return
        Else
            ErrorProvider1.SetError(txtSourceBucketName, "")
        End If

        If txtSourceKey.Text = "" Then
            ErrorProvider1.SetError(txtSourceKey, "Source Key not configured!")
            Return
        Else
            ErrorProvider1.SetError(txtSourceKey, "")
        End If

        If txtDestinationBucketName.Text = "" Then
            ErrorProvider1.SetError(txtDestinationBucketName, "Destination Bucket Name not configured!")
            Return
        Else
            ErrorProvider1.SetError(txtDestinationBucketName, "")
        End If

        If txtDestinationKey.Text = "" Then
            ErrorProvider1.SetError(txtDestinationKey, "Destination Key not configured!")
            Return
        Else
            ErrorProvider1.SetError(txtDestinationKey, "")
        End If

        ' ReDim without Preserve creates a fresh seven-element array (indices 0 to 6) and drops
        ' whatever gData held before, including any extra entries. All seven slots are then
        ' refilled below.
        ReDim gData(6)

        gData(0) = cmbServiceURL.Text
        gData(1) = txtAccessKey.Text
        ' The secret is stored with the "_$PW$_" suffix, so "abc" becomes "abc_$PW$_". Load copies
        ' gData(2) into the box unchanged, so a value that still carries the suffix would show it
        ' there.
        gData(2) = txtSecretKey.Text & "_$PW$_"
        gData(3) = txtSourceBucketName.Text
        gData(4) = txtSourceKey.Text
        gData(5) = txtDestinationBucketName.Text
        gData(6) = txtDestinationKey.Text

        ' Setting DialogResult on a modal form closes it and returns OK to the caller, which can
        ' then read the new gData.
        Me.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Focus moves to the field first, then the popup opens at the click point, placed relative to
    ''' the clicked picture rather than the form.
    ''' </summary>
    Private Sub picAccessKey_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles picAccessKey.MouseDown
        txtAccessKey.Focus()

        Dim tPopup As ContextMenuStrip = ContextPopupMenu(Me)
        tPopup.Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picDestinationBucketName_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles picDestinationBucketName.MouseDown
        txtDestinationBucketName.Focus()

        Dim tPopup As ContextMenuStrip = ContextPopupMenu(Me)
        tPopup.Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picDestinationKey_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles picDestinationKey.MouseDown
        txtDestinationKey.Focus()

        Dim tPopup As ContextMenuStrip = ContextPopupMenu(Me)
        tPopup.Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picSecretKey_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles picSecretKey.MouseDown
        txtSecretKey.Focus()

        Dim tPopup As ContextMenuStrip = ContextPopupMenu(Me)
        tPopup.Show(CType(sender, Control), e.Location)
    End Sub

    ''' <summary>
    ''' Unlike the text-box handlers, this saves the combo's selection start and length and restores
    ''' them after Focus. Focusing can change the selection, and restoring it keeps the user's
    ''' selected range intact.
    ''' </summary>
    Private Sub picServiceURL_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles picServiceURL.MouseDown
        With cmbServiceURL
            Dim selstart As Integer = .SelectionStart
            Dim sellength As Integer = .SelectionLength

            .Focus()

            .SelectionStart = selstart
            .SelectionLength = sellength
        End With

        Dim tPopup As ContextMenuStrip = ContextPopupMenu(Me)
        tPopup.Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picSourceBucketName_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles picSourceBucketName.MouseDown
        txtSourceBucketName.Focus()

        Dim tPopup As ContextMenuStrip = ContextPopupMenu(Me)
        tPopup.Show(CType(sender, Control), e.Location)
    End Sub

    ''' <summary>
    ''' Follows the same focus-then-popup pattern as the other picture handlers, here for the source
    ''' key field.
    ''' </summary>
    Private Sub picSourceKey_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles picSourceKey.MouseDown
        txtSourceKey.Focus()

        Dim tPopup As ContextMenuStrip = ContextPopupMenu(Me)
        tPopup.Show(CType(sender, Control), e.Location)
    End Sub
End Class
