' Edits the seven settings of an S3 object move command, which are exchanged with the caller
' through the shared gData array. Load copies gData(0) to gData(6) into the fields. OK checks the
' fields in a fixed order and, only if all are filled, rebuilds gData and closes with
' DialogResult.OK. Each picture box next to a field focuses that field and opens the popup menu
' returned by ContextPopupMenu(Me).
Imports Amazon
Friend Class frmCommandS3move

    ''' <summary>
    ''' The endpoint list is filled before the combo Text is set. gData must already hold at least
    ''' seven elements here, or reading index 6 throws.
    ''' </summary>
    Private Sub frmCommandS3move_Load(sender As Object, e As EventArgs) Handles Me.Load
        LoadEndpoints()
        cmbServiceURL.Text = gData(0)
        txtAccessKey.Text = gData(1)
        txtSecretKey.Text = gData(2)
        txtSourceBucketName.Text = gData(3)
        txtSourceKey.Text = gData(4)
        txtDestinationBucketName.Text = gData(5)
        txtDestinationKey.Text = gData(6)
    End Sub


    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        ' Checks run top to bottom and stop at the first empty field. Each field that passes has
        ' its error cleared. For example, with an empty access key, the service URL error is
        ' cleared, the access key error is set, and the fields after it keep whatever error they
        ' showed before.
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

        If txtSourceBucketName.Text = "" Then
            ErrorProvider1.SetError(txtSourceBucketName, "Source Bucket Name not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtSourceBucketName, "")
        End If

        If txtSourceKey.Text = "" Then
            ErrorProvider1.SetError(txtSourceKey, "Source Key not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtSourceKey, "")
        End If

        If txtDestinationBucketName.Text = "" Then
            ErrorProvider1.SetError(txtDestinationBucketName, "Destination Bucket Name not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtDestinationBucketName, "")
        End If

        If txtDestinationKey.Text = "" Then
            ErrorProvider1.SetError(txtDestinationKey, "Destination Key not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtDestinationKey, "")
        End If

        ' ReDim without Preserve replaces gData with a new array of seven elements, indices 0 to
        ' 6, so nothing from the array read at Load survives. The order of the values must match
        ' the indices Load reads.
        ReDim gData(6)
        gData(0) = cmbServiceURL.Text
        gData(1) = txtAccessKey.Text
        ' The marker "_$PW$_" is appended to the secret key only when it is stored. Load puts
        ' gData(2) into the text box unchanged.
        gData(2) = txtSecretKey.Text & "_$PW$_"
        gData(3) = txtSourceBucketName.Text
        gData(4) = txtSourceKey.Text
        gData(5) = txtDestinationBucketName.Text
        gData(6) = txtDestinationKey.Text

        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' The combo keeps free-text entry because Load sets Text directly, so a value need not come
    ''' from this list. The fixed URLs come first, then one entry per SDK region.
    ''' </summary>
    Private Sub LoadEndpoints()
        Try
            cmbServiceURL.Items.Clear()
            cmbServiceURL.Items.Add("http://s3.amazonaws.com")
            cmbServiceURL.Items.Add("http://s3-external-1.amazonaws.com")

            'load set regions
            cmbServiceURL.Items.Add("http://s3-us-west-2.amazonaws.com")
            cmbServiceURL.Items.Add("http://s3-us-west-1.amazonaws.com")
            cmbServiceURL.Items.Add("http://s3-eu-west-1.amazonaws.com")
            cmbServiceURL.Items.Add("http://s3.eu-central-1.amazonaws.com")
            cmbServiceURL.Items.Add("http://s3-eu-central-1.amazonaws.com")
            cmbServiceURL.Items.Add("http://s3-ap-southeast-1.amazonaws.com")
            cmbServiceURL.Items.Add("http://s3-ap-southeast-2.amazonaws.com")
            cmbServiceURL.Items.Add("http://s3-ap-northeast-1.amazonaws.com")
            cmbServiceURL.Items.Add("http://s3-sa-east-1.amazonaws.com")

            ' Region entries are added as whatever RegionEndpoint.ToString returns, not as URLs
            ' like the fixed items above.
            For Each r As RegionEndpoint In RegionEndpoint.EnumerableAllRegions
                cmbServiceURL.Items.Add(r.ToString())
            Next

        Catch ex As Exception

        End Try
    End Sub

    Private Sub picAccessKey_MouseDown(sender As Object, e As MouseEventArgs) Handles picAccessKey.MouseDown
        'set focus on senders control
        txtAccessKey.Focus()

        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picSecretKey_MouseDown(sender As Object, e As MouseEventArgs) Handles picSecretKey.MouseDown
        'set focus on senders control
        txtSecretKey.Focus()

        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' Unlike the other icons, this one saves the combo's selection before focusing and restores it
    ''' afterwards, since focusing can change the selected text.
    ''' </summary>
    Private Sub picServiceURL_MouseDown(sender As Object, e As MouseEventArgs) Handles picServiceURL.MouseDown
        With cmbServiceURL
            'save current states
            Dim selstart As Integer = .SelectionStart
            Dim sellength As Integer = .SelectionLength

            'set focus on senders control
            .Focus()

            'restore current states
            .SelectionStart = selstart
            .SelectionLength = sellength
        End With
        'create popup menu
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picDestinationBucketName_MouseDown(sender As Object, e As MouseEventArgs) Handles picDestinationBucketName.MouseDown
        'set focus on senders control
        txtDestinationBucketName.Focus()

        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picDestinationKey_MouseDown(sender As Object, e As MouseEventArgs) Handles picDestinationKey.MouseDown
        'set focus on senders control
        txtDestinationKey.Focus()

        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picSourceBucketName_MouseDown(sender As Object, e As MouseEventArgs) Handles picSourceBucketName.MouseDown
        'set focus on senders control
        txtSourceBucketName.Focus()

        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picSourceKey_MouseDown(sender As Object, e As MouseEventArgs) Handles picSourceKey.MouseDown
        'set focus on senders control
        txtSourceKey.Focus()

        ' As in the other handlers, the focus moves before the menu is shown, so the field the
        ' menu acts on is the focused one.
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub
End Class
