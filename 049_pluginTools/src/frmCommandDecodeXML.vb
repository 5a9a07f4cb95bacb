''' <summary>
''' Edits the six settings of an XML decode command, which reach the form and return through the
''' shared gData array. Load copies entries 0 to 5 into the controls, and OK checks them and writes
''' them back in the same order. Cancel leaves gData untouched, so values change only on OK. The
''' browse buttons fill the XML file and output directory from the standard dialogs. The refresh
''' button reads the chosen XML file through DatabaseXML and offers its element local names in the
''' three tag combo boxes.
''' </summary>
Friend Class frmCommandDecodeXML
    Private Sub frmCommandDecodeXML_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' gData must already hold at least six entries here: 0 is the XML file, 1 the output
        ' directory, 2 the XML tag, 3 the XML filename, 4 the base64 data tag and 5 the base64
        ' filename tag.
        Me.txtXMLfile.Text = gData(0)
        Me.txtOutputDirectory.Text = gData(1)
        Me.cmbXMLtag.Text = gData(2)
        Me.txtXMLfilename.Text = gData(3)
        Me.cmbBase64data.Text = gData(4)
        Me.cmbBase64Filename.Text = gData(5)
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click

        ' Setting DialogResult closes a form shown modally, and gData is left as Load found it.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Fields are checked top to bottom, and the first empty one gets an error icon and ends the
    ''' method. Later fields keep any old error until the earlier ones are filled. The form stores
    ''' its values and closes only when all six are non-empty.
    ''' </summary>
    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        If Me.txtXMLfile.Text = "" Then
            Me.ErrorProvider1.SetError(Me.txtXMLfile, "XML file not configured!")
            Exit Sub
        Else
            Me.ErrorProvider1.SetError(Me.txtXMLfile, "")
        End If

        If Me.txtOutputDirectory.Text = "" Then
            Me.ErrorProvider1.SetError(Me.txtOutputDirectory, "Output directory not configured!")
            Exit Sub
        Else
            Me.ErrorProvider1.SetError(Me.txtOutputDirectory, "")
        End If

        If Me.cmbXMLtag.Text = "" Then
            Me.ErrorProvider1.SetError(Me.cmbXMLtag, "XML tag for XML file not configured!")
            Exit Sub
        Else
            Me.ErrorProvider1.SetError(Me.cmbXMLtag, "")
        End If

        If Me.txtXMLfilename.Text = "" Then
            Me.ErrorProvider1.SetError(Me.txtXMLfilename, "XML filename not configured!")
            Exit Sub
        Else
            Me.ErrorProvider1.SetError(Me.txtXMLfilename, "")
        End If

        If Me.cmbBase64data.Text = "" Then
            Me.ErrorProvider1.SetError(Me.cmbBase64data, "XML tag for base64 data not configured!")
            Exit Sub
        Else
            Me.ErrorProvider1.SetError(Me.cmbBase64data, "")
        End If

        If Me.cmbBase64Filename.Text = "" Then
            Me.ErrorProvider1.SetError(Me.cmbBase64Filename, "XML tag for base64 data filename not configured!")
            Exit Sub
        Else
            Me.ErrorProvider1.SetError(Me.cmbBase64Filename, "")
        End If

        ' ReDim without Preserve makes a fresh array with indexes 0 to 5, so any extra entries the
        ' caller had are dropped. The index order must match the one read in Load.
        ReDim gData(5)
        gData(0) = Me.txtXMLfile.Text
        gData(1) = Me.txtOutputDirectory.Text
        gData(2) = Me.cmbXMLtag.Text
        gData(3) = Me.txtXMLfilename.Text
        gData(4) = Me.cmbBase64data.Text
        gData(5) = Me.cmbBase64Filename.Text

        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdBrowseXML_Click(sender As Object, e As EventArgs) Handles cmdBrowseXML.Click
        With Me.OpenFileDialog1
            .Filter = "XML files (*.xml)|*.xml|All files (*.*)|*.*"
            ' Paths with invalid characters are skipped so that GetDirectoryName does not throw,
            ' and an empty box leaves the dialog at its own default folder.
            If Me.txtXMLfile.Text <> "" And Me.txtXMLfile.Text.IndexOfAny(System.IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = System.IO.Path.GetDirectoryName(Me.txtXMLfile.Text)
                ' Only the name with its extension is filled in. The folder comes from
                ' InitialDirectory.
                .FileName = System.IO.Path.GetFileName(Me.txtXMLfile.Text)
            End If
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.txtXMLfile.Text = .FileName
            End If
        End With
    End Sub


    Private Sub picXMLfile_MouseDown(sender As Object, e As MouseEventArgs) Handles picXMLfile.MouseDown
        Me.txtXMLfile.Focus()
        ' e.Location is relative to the picture box, so the menu opens where the user pressed.
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

    Private Sub cmdBrowseOutoutDirectory_Click(sender As Object, e As EventArgs) Handles cmdBrowseOutoutDirectory.Click

        With Me.FolderBrowserDialog1

            ' A value containing "<" is not given to the dialog as its starting folder, and the
            ' typed text stays if the user cancels.
            If Me.txtOutputDirectory.Text <> "" And Not Me.txtOutputDirectory.Text.Contains("<") Then
                .SelectedPath = Me.txtOutputDirectory.Text
            End If

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.txtOutputDirectory.Text = .SelectedPath
            End If

        End With
    End Sub

    Private Sub picOutputDirectory_MouseDown(sender As Object, e As MouseEventArgs) Handles picOutputDirectory.MouseDown
        Me.txtOutputDirectory.Focus()
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub


    Private Sub picBase64data_MouseDown(sender As Object, e As MouseEventArgs) Handles picBase64data.MouseDown
        Me.cmbBase64data.Focus()
        ' Unlike the text boxes, the tag combo boxes also move the caret to the start before the
        ' menu opens.
        Me.cmbBase64data.SelectionStart = 0
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub


    Private Sub picBase64Filename_MouseDown(sender As Object, e As MouseEventArgs) Handles picBase64Filename.MouseDown
        Me.cmbBase64Filename.Focus()
        Me.cmbBase64Filename.SelectionStart = 0
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

    Private Sub picXMLtag_MouseDown(sender As Object, e As MouseEventArgs) Handles picXMLtag.MouseDown
        Me.cmbXMLtag.Focus()
        Me.cmbXMLtag.SelectionStart = 0
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

    Private Sub picXMLfilename_MouseDown(sender As Object, e As MouseEventArgs) Handles picXMLfilename.MouseDown
        Me.txtXMLfilename.Focus()
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

    ''' <summary>
    ''' The three tag lists are rebuilt from the XML file now typed in the box, not from the saved
    ''' gData value.
    ''' </summary>
    Private Sub cmdRefreshXMLinfo_Click(sender As Object, e As EventArgs) Handles cmdRefreshXMLinfo.Click
        Dim data As New DatabaseXML
        Try
            Me.cmbXMLtag.Items.Clear()
            Me.cmbBase64data.Items.Clear()
            Me.cmbBase64Filename.Items.Clear()
            data.XMLfile = Me.txtXMLfile.Text
            data.HorizontalOutput = False
            ' Open and Query report failure by returning False, with the reason in ErrorMessage.
            ' Exceptions from any step go to the Catch below.
            If data.Open(False) Then
                If data.Query("/") Then
                    ' Each row of the first table is one result. Rows with an empty LocalName are
                    ' skipped, and duplicates are checked against cmbXMLtag, whose list matches
                    ' the other two because all three are filled together. For example, the local
                    ' names "root", "item", "" and "item" give the list "root", "item".
                    For Each r As DataRow In data.ReadDataset().Tables(0).Rows
                        If r("LocalName").ToString <> "" Then
                            If Not Me.cmbXMLtag.Items.Contains(r("LocalName").ToString) Then
                                Me.cmbXMLtag.Items.Add(r("LocalName").ToString)
                                Me.cmbBase64data.Items.Add(r("LocalName").ToString)
                                Me.cmbBase64Filename.Items.Add(r("LocalName").ToString)
                            End If
                        End If

                    Next
                    ' After a refresh, the three tag boxes all show the first name found, such as
                    ' "root". If no names were found, they are not given a new value here.
                    If Me.cmbXMLtag.Items.Count > 0 Then
                        Me.cmbXMLtag.Text = Me.cmbXMLtag.Items(0).ToString
                        Me.cmbBase64data.Text = Me.cmbBase64data.Items(0).ToString
                        Me.cmbBase64Filename.Text = Me.cmbBase64Filename.Items(0).ToString
                    End If
                Else
                    MessageBox.Show(data.ErrorMessage, "Load XML Tags", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Else
                MessageBox.Show(data.ErrorMessage, "Load XML Tags", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Load XML Tags", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Errors from Close are swallowed so that a failure while closing cannot replace the
            ' message already shown.
            Try
                If data IsNot Nothing Then
                    data.Close()
                End If
            Catch ex As Exception

            End Try

            data = Nothing
        End Try
    End Sub
End Class
