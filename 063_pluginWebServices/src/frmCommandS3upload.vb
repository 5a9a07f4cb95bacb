' Dialog for setting up an S3 upload command, exchanging its settings with the caller through the
' shared gData array. On load, slots 0 to 5 fill the endpoint, credential, bucket, key and
' filename fields, and slot 6 is split into name/value rows of the metadata grid. OK rejects the
' first empty field. Otherwise it rebuilds gData in the same layout and closes with
' DialogResult.OK. Cancel leaves gData untouched.
Option Compare Text

Imports ComponentFactory.Krypton.Toolkit
Imports ComponentFactory.Krypton.Navigator
Imports System.IO
Imports Amazon
Imports Amazon.Runtime
Imports Amazon.S3
Imports Amazon.S3.Model

Friend Class frmCommandS3upload

    ''' <summary>
    ''' The dropdown list is filled before its Text is set, so a saved URL is still shown even when
    ''' it matches no listed endpoint.
    ''' </summary>
    Private Sub frmCommandS3upload_Load(sender As Object, e As EventArgs) Handles Me.Load
        LoadEndpoints()

        cmbServiceURL.Text = gData(0)
        txtAccessKey.Text = gData(1)
        txtSecretKey.Text = gData(2)
        txtBucketName.Text = gData(3)
        txtKey.Text = gData(4)
        txtFilename.Text = gData(5)

        'load user-defined metadata into gridview
        If gData(6) <> "" Then
            ' Every pair is stored with a separator after it, so splitting always leaves an empty
            ' last piece, which the check below skips. For example, rows a=1 and b=2 are stored as
            ' a, S7, 1, SM, b, S7, 2, SM. Splitting on SM then gives a/1, b/2 and an empty string.
            For Each pair As String In Split(gData(6), MASTER_SEP_M)
                If pair <> "" Then
                    Dim newRow As New DataGridViewRow()
                    Dim Values() As String = Split(pair, MASTER_SEP_7)
                    Dim colName As New DataGridViewTextBoxCell
                    Dim colValue As New DataGridViewTextBoxCell

                    colName.Value = Values(0)
                    colValue.Value = Values(1)
                    newRow.Cells.Add(colName)
                    newRow.Cells.Add(colValue)

                    gridMetadata.Rows.Add(newRow)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Setting DialogResult closes a dialog that was opened modally, and gData is left as it was.
    ''' </summary>
    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Fields are checked top to bottom, and the first empty one gets an error marker and stops the
    ''' save. A marker is cleared only on fields that were reached and passed, so markers on later
    ''' fields can stay until those fields pass in a later click.
    ''' </summary>
    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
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

        If txtFilename.Text = "" Then
            ErrorProvider1.SetError(txtFilename, "Destination Filename not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtFilename, "")
        End If

        ' ReDim without Preserve drops the old contents and gives seven fresh slots, indexes 0 to
        ' 6, in the order the Load handler reads them.
        ReDim gData(6)
        gData(0) = cmbServiceURL.Text
        gData(1) = txtAccessKey.Text
        ' The secret key is stored with the literal suffix _$PW$_ added, so gData(2) never equals
        ' the plain text typed.
        gData(2) = txtSecretKey.Text & "_$PW$_"
        gData(3) = txtBucketName.Text
        gData(4) = txtKey.Text
        gData(5) = txtFilename.Text
        gData(6) = "" 'user-defined metadata

        ' Rows whose name cell is Nothing are skipped, such as the grid's empty input row. A
        ' missing value becomes an empty string through the & "" concatenation.
        For Each r As DataGridViewRow In gridMetadata.Rows
            If Not r.Cells(0).Value Is Nothing Then
                gData(6) &= (CStr(r.Cells(0).Value) & "").ToString & MASTER_SEP_7 & (CStr(r.Cells(1).Value) & "").ToString
                gData(6) &= MASTER_SEP_M
            End If
        Next

        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' The fixed URLs come first, followed by the SDK's RegionEndpoint names. Any exception is
    ''' swallowed, so the list keeps whatever items were added before the failure.
    ''' </summary>
    Private Sub LoadEndpoints()
        'fill dropdown with available endpoints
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

            For Each endpoint As RegionEndpoint In RegionEndpoint.EnumerableAllRegions
                cmbServiceURL.Items.Add(endpoint.ToString())
            Next

        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdBrowseDocument_Click(sender As Object, e As EventArgs) Handles cmdBrowseDocument.Click
        With OpenFileDialog1

            ' The dialog is pre-filled only when the text is non-empty and has no invalid path
            ' characters, because GetFileName and GetDirectoryName can throw on invalid
            ' characters.
            If txtFilename.Text <> "" And txtFilename.Text.IndexOfAny(System.IO.Path.GetInvalidPathChars()) < 0 Then
                .FileName = System.IO.Path.GetFileName(txtFilename.Text)
                .InitialDirectory = System.IO.Path.GetDirectoryName(txtFilename.Text)
            End If

            .Filter = "All files (*.*)|*.*"
            If .ShowDialog = DialogResult.OK Then
                txtFilename.Text = .FileName
            End If
        End With
    End Sub

    ''' <summary>
    ''' Each picture handler focuses its matching field before opening the shared popup menu at the
    ''' click point on that picture.
    ''' </summary>
    Private Sub picAccessKey_MouseDown(sender As Object, e As MouseEventArgs) Handles picAccessKey.MouseDown
        txtAccessKey.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picBucketName_MouseDown(sender As Object, e As MouseEventArgs) Handles picBucketName.MouseDown
        txtBucketName.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picKey_MouseDown(sender As Object, e As MouseEventArgs) Handles picKey.MouseDown
        txtKey.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picSecretKey_MouseDown(sender As Object, e As MouseEventArgs) Handles picSecretKey.MouseDown
        txtSecretKey.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    ''' <summary>
    ''' Focusing the combo box can change its text selection. The selection is saved first and
    ''' restored after the focus change, so the menu opens with the user's selection intact.
    ''' </summary>
    Private Sub picServiceURL_MouseDown(sender As Object, e As MouseEventArgs) Handles picServiceURL.MouseDown
        With cmbServiceURL
            Dim selStart As Integer = .SelectionStart
            Dim selLength As Integer = .SelectionLength
            .Focus()
            .SelectionStart = selStart
            .SelectionLength = selLength
            ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
        End With
    End Sub

    Private Sub picFilename_MouseDown(sender As Object, e As MouseEventArgs) Handles picFilename.MouseDown
        txtFilename.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub
End Class
