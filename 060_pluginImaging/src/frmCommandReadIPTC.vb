' Collects the settings for a command that reads IPTC metadata from an image: the image path, a
' tag name, a target variable and a read-all flag. On load, the tag list is filled from GdPicture
' enumerations and the variable list from gVariables and gVariablesShared. The controls are then
' preset from gData slots 0 to 3. OK validates the input and writes the four slots back into
' gData. The tag list can instead be filled with the tags found in a chosen image, or reset to the
' enumeration names.
Imports ComponentFactory.Krypton.Toolkit
Imports System.IO

Partial Friend Class frmCommandReadIPTC
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Rebuilds the variable drop-down from scratch, local variables first and then shared ones,
    ''' each wrapped in angle brackets. For example, a variable named Caption appears as
    ''' "&lt;Caption&gt;". A list that is Nothing is skipped, and any error leaves whatever was
    ''' added so far.
    ''' </summary>
    Private Sub LoadVariables()
        Try

            cmbVarName.Items.Clear()

            If Not gVariables Is Nothing Then
                For Each var As clsVariable In gVariables
                    cmbVarName.Items.Add("<" & var.varName & ">")
                Next var
            End If

            If Not gVariablesShared Is Nothing Then
                For Each var As clsVariable In gVariablesShared
                    cmbVarName.Items.Add("<" & var.varName & ">")
                Next var
            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub RefreshVariables()
        Try
            ' The current text is captured before the rebuild so the earlier choice can be put
            ' back afterwards.
            Dim cmbText = cmbVarName.Text

            LoadVariables()

            ' The earlier choice is restored only if it is non-empty and the rebuilt list still
            ' holds exactly that bracketed name.
            If cmbText <> "" And (cmbVarName.Items.Contains(cmbText)) Then
                cmbVarName.Text = cmbText
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmCommandReadIPTC_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        ' The message appears only when both lists are Nothing; an empty but existing list does
        ' not trigger it.
        If gVariables Is Nothing And gVariablesShared Is Nothing Then
            MessageBox.Show("There are no variables defined!" & vbNewLine & vbNewLine & "Please define at least one user-defined variable!", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.DialogResult = DialogResult.Cancel

        End If

        cmbIPTCtag.Items.Clear()
        For Each tag As Object In [Enum].GetValues(GetType(GdPicture14.IPTCTags))
            cmbIPTCtag.Items.Add(tag.ToString)
        Next


        ' ResetTags clears the tag list again and refills it with the filtered IPTC and general
        ' tag names.
        ResetTags()
        LoadVariables()

        'preset form values using available data
        txtImagefile.Text = gData(0)
        ' The gData slots hold 0 the image path, 1 the tag, 2 the bracketed variable and 3 the
        ' read-all flag. The tag is assigned as text, so a name not in the list still shows.
        If gData(1) <> "" Then cmbIPTCtag.Text = gData(1)
        If gData(2) <> "" Then
            ' A stored variable is selected only if it is still defined, so a deleted variable
            ' leaves the box unchanged.
            If cmbVarName.Items.Contains(gData(2)) Then cmbVarName.Text = gData(2)
        End If
        ' Slot 3 holds "1" or "0", which VB converts to Boolean, so "1" checks the box.
        If gData(3) <> "" Then chkReadAll.Checked = gData(3)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOk.Click

        'check if an image file needs to be set
        If txtImagefile.Text = "" Then
            ErrorProvider1.SetError(txtImagefile, "Imagefile not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtImagefile, "")
        End If

        'check if either a tag name has been set OR the "read all tags" checkbox is set
        If cmbIPTCtag.Text = "" And chkReadAll.Checked = False Then
            ErrorProvider1.SetError(cmbIPTCtag, "IPTC tag not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(cmbIPTCtag, "")
        End If

        'save action data
        ReDim gData(3)
        gData(0) = txtImagefile.Text
        gData(1) = cmbIPTCtag.Text
        gData(2) = cmbVarName.Text

        If chkReadAll.Checked = True Then
            gData(3) = "1"
        Else
            gData(3) = "0"
        End If


        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdBrowseImagefile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBrowseImagefile.Click

        With OpenFileDialog1
            .Filter = "Image files (*.jpg;*.tif;*.tiff)|*.jpg;*.tif;*.tiff|Adobe Photoshop files (*.psd)|*.psd|All files (*.*)|*.*"

            ' The dialog is preset from the current path only when it has no invalid path
            ' characters, because Path.GetDirectoryName and GetFileName throw on those.
            If txtImagefile.Text <> "" And txtImagefile.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = Path.GetDirectoryName(txtImagefile.Text)
                .FileName = Path.GetFileName(txtImagefile.Text)
            Else
                .FileName = ""
            End If

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtImagefile.Text = .FileName
            End If
        End With
    End Sub

    Private Sub cmdLoadFromFile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdLoadFromFile.Click

        With OpenFileDialog1
            .Filter = "Image files (*.jpg;*.tif;*.tiff)|*.jpg;*.tif;*.tiff|All files (*.*)|*.*"

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim imageFactory = New GdPicture14.GdPictureImaging
                Try

                    ' The previous tag list is discarded before the file is read, so a failure
                    ' leaves it empty or partly filled.
                    cmbIPTCtag.Items.Clear()
                    cmbIPTCtag.Text = ""

                    'init the GdPicture SDK
                    Dim lm As New GdPicture14.LicenseManager()

                    ' The SDK licence is registered before any image is loaded, using the key
                    ' returned by ReadSerial.
                    lm.RegisterKEY(ReadSerial("GdPictureSDK_PDF"))

                    'get IPTC tags from imagefile
                    Dim imageId = imageFactory.CreateGdPictureImageFromFile(.FileName)

                    ' The SDK indices run from 1 to the count. IPTC IDs are added first, then
                    ' general tag IDs, all as their text names.
                    For i As Integer = 1 To imageFactory.IPTCCount(imageId)
                        cmbIPTCtag.Items.Add(imageFactory.IPTCGetID(imageId, i).ToString)
                    Next i

                    For i As Integer = 1 To imageFactory.TagCount(imageId)
                        cmbIPTCtag.Items.Add(imageFactory.TagGetID(imageId, i).ToString)
                    Next i

                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    'free avail locks, destroy the GdPicture Images and dispose instance
                    GdPicture14.GdPictureDocumentUtilities.ReleaseAllGdPictureImages()
                    imageFactory.Dispose()
                End Try

            End If
        End With
    End Sub

    Private Sub chkReadAll_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkReadAll.CheckedChanged
        ' Reading all tags makes a single tag irrelevant, so the tag box, its menu icon and the
        ' load-from-file button are disabled together.
        picIPTCtag.Enabled = Not chkReadAll.Checked
        cmbIPTCtag.Enabled = Not chkReadAll.Checked
        cmdLoadFromFile.Enabled = Not chkReadAll.Checked
    End Sub

    Private Sub picImagefile_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picImagefile.MouseDown
        txtImagefile.Focus()
        ' The popup opens at the click point relative to the icon, after focus moves to the path
        ' box.
        Dim MenuStrip As ContextMenuStrip = ContextPopupMenu(Me)
        MenuStrip.Show(sender, e.Location)

    End Sub

    Private Sub picIPTCtag_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picIPTCtag.MouseDown
        With cmbIPTCtag
            ' The selection is saved before Focus and restored afterwards, so focusing the combo
            ' does not lose the user's text selection.
            Dim selectionStart = .SelectionStart
            Dim selectionLength = .SelectionLength
            .Focus()

            .SelectionStart = selectionStart
            .SelectionLength = selectionLength

        End With

        Dim MenuStrip As ContextMenuStrip = ContextPopupMenu(Me)
        MenuStrip.Show(sender, e.Location)


    End Sub


    Private Sub KryptonButton1_Click(sender As Object, e As EventArgs) Handles KryptonButton1.Click
        ResetTags()
    End Sub

    Private Sub cmdReloadVariables_Click(sender As Object, e As EventArgs) Handles cmdReloadVariables.Click
        RefreshVariables()
    End Sub
    ''' <summary>
    ''' Only IPTCTags names starting with "IPTC" and Tags names starting with "Tag" are listed; any
    ''' error leaves the list as far as it was filled.
    ''' </summary>
    Private Sub ResetTags()
        Try

            cmbIPTCtag.Items.Clear()


            For Each e As Object In [Enum].GetValues(GetType(GdPicture14.IPTCTags))
                If e.ToString.StartsWith("IPTC") Then
                    cmbIPTCtag.Items.Add(e.ToString)
                End If
            Next

            For Each e As Object In [Enum].GetValues(GetType(GdPicture14.Tags))
                If e.ToString.StartsWith("Tag") Then
                    cmbIPTCtag.Items.Add(e.ToString)
                End If
            Next

        Catch ex As Exception

        End Try

    End Sub
End Class
