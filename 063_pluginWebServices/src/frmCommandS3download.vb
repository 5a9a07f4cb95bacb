' Edits the settings for downloading one object from Amazon S3 to a local file, using the shared
' array gData as both input and output. On load, the endpoint combo is filled and each control is
' set from gData indexes 0 to 9. On OK, the fields are checked in a fixed order and gData is
' rebuilt in the same layout. A non-empty trigger path turns off both the data panel and the
' endpoint, bucket and key checks.
Imports Amazon

Friend Class frmCommandS3download

    ''' <summary>
    ''' Expects gData to hold at least ten entries, since indexes 0 to 9 are read without a bounds
    ''' check. LoadEndpoints runs first, so the saved URL is assigned as combo text after the list
    ''' is filled.
    ''' </summary>
    Private Sub frmCommandS3download_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Carica in memoria la lista di endpoint Amazon AWS
        LoadEndpoints()

        'Loading properties
        cmbServiceURL.Text = gData(0)
        txtAccessKey.Text = gData(1)
        txtSecretKey.Text = gData(2)
        txtBucketName.Text = gData(3)
        txtKey.Text = gData(4)
        txtDestinationFilename.Text = gData(5)
        ' Flags are stored as "1" or "0", which CBool turns into True or False. An empty entry
        ' leaves the checkbox at its designer default.
        If gData(6) <> "" Then
            chkOverwrite.Checked = CBool(gData(6))
        End If
        txtS3triggerPath.Text = gData(7)
        If gData(8) <> "" Then
            chkAutoCreate.Checked = CBool(gData(8))
        End If
        If gData(9) <> "" Then
            chkAutoDelete.Checked = CBool(gData(9))
        End If

    End Sub

    ''' <summary>
    ''' Leaves gData untouched, so the caller keeps its previous settings.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Stops at the first empty required field and marks it. Fields checked before it have their
    ''' error cleared. DialogResult is not set on failure, so the form stays open.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        'Check S3 Service configuration
        If txtAccessKey.Text = "" Then
            ErrorProvider1.SetError(txtAccessKey, "Access Key not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtAccessKey, "")
        End If

        'Check S3 Service configuration
        If txtSecretKey.Text = "" Then
            ErrorProvider1.SetError(txtSecretKey, "Secret Key not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtSecretKey, "")
        End If

        'if ScanPathFileName is not configured
        If txtS3triggerPath.Text = "" Then

            'Check S3 Endpoint configuration
            If cmbServiceURL.Text = "" Then
                ErrorProvider1.SetError(cmbServiceURL, "Service URL not configured!")
                Exit Sub
            Else
                ErrorProvider1.SetError(cmbServiceURL, "")
            End If

            'Check S3 Bucket configuration
            If txtBucketName.Text = "" Then
                ErrorProvider1.SetError(txtBucketName, "Bucket Name not configured!")
                Exit Sub
            Else
                ErrorProvider1.SetError(txtBucketName, "")
            End If

            'Check S3 Key configuration
            If txtKey.Text = "" Then
                ErrorProvider1.SetError(txtKey, "Key not configured!")
                Exit Sub
            Else
                ErrorProvider1.SetError(txtKey, "")
            End If

        End If

        'Check Local document Filename
        If txtDestinationFilename.Text = "" Then
            ErrorProvider1.SetError(txtDestinationFilename, "Destination Filename not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtDestinationFilename, "")
        End If

        ' ReDim without Preserve replaces gData with a fresh ten-element array (indexes 0 to 9) in
        ' the same order Load reads.
        ReDim gData(9)
        gData(0) = cmbServiceURL.Text
        gData(1) = txtAccessKey.Text
        gData(2) = txtSecretKey.Text & "_$PW$_"
        gData(3) = txtBucketName.Text
        gData(4) = txtKey.Text
        gData(5) = txtDestinationFilename.Text
        ' Booleans are written as "1" or "0", matching the CBool conversion in Load.
        If chkOverwrite.Checked = True Then
            gData(6) = "1"
        Else
            gData(6) = "0"
        End If
        gData(7) = txtS3triggerPath.Text
        If chkAutoCreate.Checked = True Then
            gData(8) = "1"
        Else
            gData(8) = "0"
        End If
        If chkAutoDelete.Checked = True Then
            gData(9) = "1"
        Else
            gData(9) = "0"
        End If

        ' Setting DialogResult closes a modally shown form and reports OK, but only once every
        ' check above has passed.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

    ''' <summary>
    ''' Carica la lista degli endpoint AWS
    ''' </summary>
    Private Sub LoadEndpoints()

        ' The fixed URL list is added first, then the region names. Any exception ends filling
        ' silently, leaving the items added so far and the free-text combo still usable.
        Try

            'Carica la lista a combo degli endpoint Amazon AWS S3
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
            ' Each RegionEndpoint from the SDK is added through ToString, so these entries are
            ' whatever text the SDK returns, not URLs.
            For Each rep As RegionEndpoint In RegionEndpoint.EnumerableAllRegions
                cmbServiceURL.Items.Add(rep.ToString)
            Next

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Focus moves to the related text box first, then the popup opens at the click point relative
    ''' to the clicked picture. The same pattern repeats for each field's picture below.
    ''' </summary>
    Private Sub picAccessKey_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picAccessKey.MouseDown

        'Activate the popup menu
        txtAccessKey.Focus()
        ContextPopupMenu(Me).Show(CType(sender, System.Windows.Forms.Control), e.Location)

    End Sub
    Private Sub picBucketName_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picBucketName.MouseDown

        'Activate the popup menu
        txtBucketName.Focus()
        ContextPopupMenu(Me).Show(CType(sender, System.Windows.Forms.Control), e.Location)

    End Sub
    Private Sub picDestinationFilename_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picDestinationFilename.MouseDown

        'Activate the popup menu
        txtDestinationFilename.Focus()
        ContextPopupMenu(Me).Show(CType(sender, System.Windows.Forms.Control), e.Location)

    End Sub
    Private Sub picKey_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picKey.MouseDown

        'Activate the popup menu
        txtKey.Focus()
        ContextPopupMenu(Me).Show(CType(sender, System.Windows.Forms.Control), e.Location)

    End Sub
    Private Sub picSecretKey_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picSecretKey.MouseDown

        'Activate the popup menu
        txtSecretKey.Focus()
        ContextPopupMenu(Me).Show(CType(sender, System.Windows.Forms.Control), e.Location)

    End Sub
    ''' <summary>
    ''' Focusing a combo can reset its text selection, so the start and length are saved before
    ''' Focus and restored after.
    ''' </summary>
    Private Sub picServiceURL_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picServiceURL.MouseDown

        With cmbServiceURL

            Dim selStart As Integer = .SelectionStart
            Dim selLength As Integer = .SelectionLength

            .Focus()

            .SelectionStart = selStart
            .SelectionLength = selLength

        End With

        ContextPopupMenu(Me).Show(CType(sender, System.Windows.Forms.Control), e.Location)

    End Sub

    ''' <summary>
    ''' Pre-fills the save dialog from the current destination only when the path has no invalid
    ''' characters, because GetFileName and GetDirectoryName can throw on such input. For example,
    ''' "D:\out\doc.pdf" gives FileName "doc.pdf" and InitialDirectory "D:\out".
    ''' </summary>
    Private Sub cmdBrowseDocument_Click(sender As System.Object, e As System.EventArgs) Handles cmdBrowseDocument.Click

        With Me.SaveFileDialog1

            'Imposta il cftName di default
            If txtDestinationFilename.Text <> "" And txtDestinationFilename.Text.IndexOfAny(System.IO.Path.GetInvalidPathChars()) < 0 Then
                'carica il cftFilename
                .FileName = System.IO.Path.GetFileName(txtDestinationFilename.Text)
                'imposta la directory
                .InitialDirectory = System.IO.Path.GetDirectoryName(txtDestinationFilename.Text)
            End If
            'Imposta le estensioni da filtrare
            .Filter = "All files (*.*)|*.*"
            'Visualizza la finestra
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ' Only an OK from the dialog replaces the destination, so cancelling keeps the
                ' typed value.
                txtDestinationFilename.Text = .FileName
            End If

        End With

    End Sub

    Private Sub picS3triggerPath_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picS3triggerPath.MouseDown

        'Activate the popup menu
        txtS3triggerPath.Focus()
        ContextPopupMenu(Me).Show(CType(sender, System.Windows.Forms.Control), e.Location)

    End Sub
    ''' <summary>
    ''' The handler also runs when Load assigns gData(7), so the panel state matches the loaded
    ''' trigger path from the start. Any text disables panelData, matching the skipped endpoint,
    ''' bucket and key checks in cmdOk_Click.
    ''' </summary>
    Private Sub txtS3triggerPath_TextChanged(sender As Object, e As System.EventArgs) Handles txtS3triggerPath.TextChanged

        If txtS3triggerPath.Text = "" Then
            panelData.Enabled = True
        Else
            panelData.Enabled = False
        End If

    End Sub
End Class
