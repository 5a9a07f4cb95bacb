' Edits an S3 trigger setup that is kept as one delimited string in setupData. The caller fills
' setupData before showing the form, and Load splits it into nine fields to fill the controls. OK
' checks the required fields, rebuilds the string in the same field order and closes the dialog
' with OK, so the caller can read setupData back. Each small picture beside an input focuses that
' input, then opens the menu returned by ManagerContextPopupMenu(Me).
Imports Amazon

Public Class frmTriggerS3

    ''' <summary>
    ''' Serves as both input and output. An empty string means there is nothing to load, and the
    ''' controls keep their defaults.
    ''' </summary>
    Public setupData As String = ""

    Private Sub frmTriggerS3_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' The endpoint list is filled before the saved fields are applied, so the stored URL is
        ' set after the combo's items exist.
        LoadEndpoints()

        If setupData <> "" Then

            ' The code reads val(0) to val(8), so the string needs at least nine fields.
            ' cmdOk_Click always writes exactly nine, as long as no field text contains
            ' MASTER_SEP_5.
            Dim val() As String = Split(setupData, MASTER_SEP_5, , CompareMethod.Text)

            ' 0) Service URL
            ' 1) Access ID
            ' 2) Secret Key
            ' 3) Bucket Name
            ' 4) Prefix
            ' 5) Include Subdir
            ' 6) Filter and Regex
            ' 7) Sort Order
            ' 8) On NEW mode, process only newer or only 1 file

            If val(0) <> "" Then cmbServiceURL.Text = val(0)

            txtAccessKey.Text = val(1)
            txtSecretKey.Text = val(2)
            txtBucketName.Text = val(3)
            txtPrefix.Text = val(4)

            ' cmdOk_Click saves this flag as "1" or "0", which CBool reads as True or False. An
            ' empty field leaves the checkbox unchanged.
            If val(5) <> "" Then chkIncludeSubfolders.Checked = CBool(val(5))

            txtFilter.Text = val(6)

            ' An empty or unknown sort code falls back to oldest-first, which matches the fallback
            ' used when saving.
            Select Case val(7)

                Case "OLDEST" : optSortOldestFirst.Checked = True
                Case "NEWEST" : optSortNewestFirst.Checked = True
                Case "BIGGEST" : optSortBiggestFirst.Checked = True
                Case "SMALLEST" : optSortSmallesFirst.Checked = True
                Case "AZ" : optSortAZ.Checked = True
                Case "ZA" : optSortZA.Checked = True

                Case Else
                    optSortOldestFirst.Checked = True
            End Select

            If val(8) <> "" Then chkSingle.Checked = CBool(val(8))

        End If

    End Sub

    ''' <summary>
    ''' Lists the text form of each region the AWS SDK enumerates, followed by fixed S3 URLs. Any
    ''' exception is swallowed, so the combo keeps whatever items were added before the failure.
    ''' </summary>
    Private Sub LoadEndpoints()
        Try
            cmbServiceURL.Items.Clear()

            For Each endpoint As RegionEndpoint In RegionEndpoint.EnumerableAllRegions

                cmbServiceURL.Items.Add(endpoint.ToString())

            Next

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

        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        ' Checks stop at the first empty required field and show an error only on that field. Each
        ' field that passes has its old error cleared. Prefix is optional and is not checked.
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

        If txtFilter.Text = "" Then

            ErrorProvider1.SetError(txtFilter, "Filter not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtFilter, "")
        End If

        ' The field order must match the indexes that frmTriggerS3_Load reads. For example, the
        ' fields url, id, key, bucket, an empty prefix, 1, *.txt, AZ and 0 are joined with
        ' MASTER_SEP_5 between them.
        setupData = ""

        ' 0) Service URL
        ' 1) Access ID
        ' 2) Secret Key
        ' 3) Bucket Name
        ' 4) Prefix
        ' 5) Include Subdir
        ' 6) Filter and Regex
        ' 7) Sort Order
        ' 8) On NEW mode, process only newer or only 1 file

        setupData = cmbServiceURL.Text & MASTER_SEP_5
        setupData &= txtAccessKey.Text & MASTER_SEP_5
        setupData &= txtSecretKey.Text & MASTER_SEP_5
        setupData &= txtBucketName.Text & MASTER_SEP_5
        setupData &= txtPrefix.Text & MASTER_SEP_5

        ' The flag is stored as "1" or "0" so that CBool can read it back when the form loads.
        If chkIncludeSubfolders.Checked Then
            setupData &= "1" & MASTER_SEP_5
        Else
            setupData &= "0" & MASTER_SEP_5
        End If

        setupData &= txtFilter.Text & MASTER_SEP_5

        ' If no sort option is checked, OLDEST is stored. That is the same default Load applies.
        If optSortAZ.Checked = True Then
            setupData &= "AZ" & MASTER_SEP_5
        ElseIf optSortZA.Checked = True Then
            setupData &= "ZA" & MASTER_SEP_5
        ElseIf optSortOldestFirst.Checked = True Then
            setupData &= "OLDEST" & MASTER_SEP_5
        ElseIf optSortNewestFirst.Checked = True Then
            setupData &= "NEWEST" & MASTER_SEP_5
        ElseIf optSortBiggestFirst.Checked = True Then
            setupData &= "BIGGEST" & MASTER_SEP_5
        ElseIf optSortSmallesFirst.Checked = True Then
            setupData &= "SMALLEST" & MASTER_SEP_5
        Else
            setupData &= "OLDEST" & MASTER_SEP_5
        End If

        ' The last field gets no trailing separator, so Split returns exactly nine entries.
        If chkSingle.Checked = True Then
            setupData &= "1"
        Else
            setupData &= "0"
        End If

        ' Setting DialogResult closes the modal form. Failed checks exit earlier, so the form
        ' stays open.
        DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    ''' <summary>
    ''' Focusing the text box first lets the shared popup menu act on this field.
    ''' </summary>
    Private Sub picAccessKey_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picAccessKey.MouseDown
        txtAccessKey.Focus()
        Call ManagerContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picBucketName_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picBucketName.MouseDown
        txtBucketName.Focus()
        Call ManagerContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picFilter_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picFilter.MouseDown
        txtFilter.Focus()
        Call ManagerContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picPrefix_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picPrefix.MouseDown
        txtPrefix.Focus()
        Call ManagerContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picSecretKey_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSecretKey.MouseDown
        txtSecretKey.Focus()
        Call ManagerContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    ''' <summary>
    ''' The combo's selection is saved before Focus and restored after it, so the menu works on the
    ''' text the user had selected.
    ''' </summary>
    Private Sub picServiceURL_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picServiceURL.MouseDown

        With cmbServiceURL
            Dim selStart As Integer = .SelectionStart
            Dim selLength As Integer = .SelectionLength

            .Focus()

            .SelectionStart = selStart
            .SelectionLength = selLength

        End With

        Call ManagerContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub cmdREfilter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdREfilter.Click

        Using zoom As New frmZoom()

            ' The filter is stored on one line with "[CRLF]" markers. They are expanded into real
            ' line breaks for the zoom editor and collapsed again on return. Cancelling leaves the
            ' filter unchanged.
            zoom.txtData.Text = txtFilter.Text.Replace("[CRLF]", vbCrLf)
            zoom.ShowDialog()

            If zoom.isCanceled = False Then
                txtFilter.Text = zoom.strData.Replace(vbCrLf, "[CRLF]")
            End If
        End Using

    End Sub
End Class
