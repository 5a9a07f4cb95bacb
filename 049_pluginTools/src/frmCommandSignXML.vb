''' <summary>
''' A dialog that edits the four settings of an XML-signing command (input XML, output XML,
''' private-key file and password), exchanged with the caller through the shared array gData. Load
''' fills the boxes from gData, and OK writes them back only after every field is non-empty. It sets
''' DialogResult, which closes the form. The browse buttons open the file dialogs at the current
''' path, and each picture box puts focus on its text box and then opens the shared popup menu.
''' </summary>
Public Class frmCommandSignXML

#Region "Form Events"

    ''' <summary>
    ''' gData must hold at least four entries before the form loads, in the order input path, output
    ''' path, key file, password; fewer entries make these reads throw.
    ''' </summary>
    Private Sub frmCommandSignXML_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtXMLinput.Text = gData(0)
        txtXMLout.Text = gData(1)
        txtPrivateKeyFile.Text = gData(2)
        txtPassword.Text = gData(3)
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' The fields are checked in order and the check stops at the first empty one, so only one
    ''' error marker shows at a time. Clearing the markers of fields that pass removes errors left
    ''' from earlier clicks, and gData stays untouched unless all four pass.
    ''' </summary>
    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        'Check for errors...
        If txtXMLinput.Text = "" Then
            ErrorProvider1.SetError(txtXMLinput, "XML input file not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtXMLinput, "")
        End If

        If txtXMLout.Text = "" Then
            ErrorProvider1.SetError(txtXMLout, "XML output file not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtXMLout, "")
        End If

        If txtPrivateKeyFile.Text = "" Then
            ErrorProvider1.SetError(txtPrivateKeyFile, "Private-key file not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtPrivateKeyFile, "")
        End If

        If txtPassword.Text = "" Then
            ErrorProvider1.SetError(txtPassword, "Password not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtPassword, "")
        End If

        ' ReDim without Preserve gives gData a fresh four-entry array before it is filled, so any
        ' extra entries the caller passed in are dropped.
        ReDim gData(3)
        gData(0) = txtXMLinput.Text
        gData(1) = txtXMLout.Text
        gData(2) = txtPrivateKeyFile.Text
        ' For a password of abc the stored value is abc_$PW$_, and Load shows gData(3) as it
        ' stands.
        gData(3) = txtPassword.Text & "_$PW$_"  'Mark this as special status for the password

        'OK
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdBrowseSource_Click(sender As Object, e As EventArgs) Handles cmdBrowseSource.Click
        With OpenFileDialog1
            .Filter = "XML files (*.xml)|*.xml"

            'Make sure is a file...
            If txtXMLinput.Text <> "" And txtXMLinput.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtXMLinput.Text)
                .FileName = IO.Path.GetFileName(txtXMLinput.Text)
            Else
                .FileName = ""
            End If

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtXMLinput.Text = .FileName
            End If
        End With
    End Sub

    Private Sub cmdBrowseDestination_Click(sender As Object, e As EventArgs) Handles cmdBrowseDestination.Click
        With SaveFileDialog1
            .Filter = "XML files (*.xml)|*.xml"

            'Make sure is a file...
            If txtXMLout.Text <> "" And txtXMLout.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtXMLout.Text)
                .FileName = IO.Path.GetFileName(txtXMLout.Text)
            Else
                .FileName = ""
            End If

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtXMLout.Text = .FileName
            End If
        End With
    End Sub

    Private Sub cmdBrowsePrivateKeyfile_Click(sender As Object, e As EventArgs) Handles cmdBrowsePrivateKeyfile.Click
        With OpenFileDialog1
            'Make sure is a file...
            If txtPrivateKeyFile.Text <> "" And txtPrivateKeyFile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtPrivateKeyFile.Text)
                .FileName = IO.Path.GetFileName(txtPrivateKeyFile.Text)
            Else
                .FileName = ""
            End If

            ' OpenFileDialog1 is shared with the XML input browse, so the filter is reset here to
            ' replace the XML-only filter that handler leaves behind.
            .Filter = "PFX files (*.pfx)|*.pfx|All files (*.*)|*.*"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtPrivateKeyFile.Text = .FileName
            End If
        End With
    End Sub

    ''' <summary>
    ''' e.Location is relative to the picture box passed as sender, so the menu opens at the click
    ''' point, with the matching text box already focused.
    ''' </summary>
    Private Sub picPassword_MouseDown(sender As Object, e As MouseEventArgs) Handles picPassword.MouseDown
        txtPassword.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picXMLinput_MouseDown(sender As Object, e As MouseEventArgs) Handles picXMLinput.MouseDown
        txtXMLinput.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picXMLout_MouseDown(sender As Object, e As MouseEventArgs) Handles picXMLout.MouseDown
        txtXMLout.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picPrivateKeyFile_MouseDown(sender As Object, e As MouseEventArgs) Handles picPrivateKeyFile.MouseDown
        txtPrivateKeyFile.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

#End Region

End Class
