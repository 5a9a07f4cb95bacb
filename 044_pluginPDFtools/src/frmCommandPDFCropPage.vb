' Edits a crop-page command through the shared gData array: on load the controls are filled from
' gData(0) to gData(9), and on OK the source, output and page number are checked and gData is
' rebuilt from the controls. Cancel only returns DialogResult.Cancel and leaves gData as it was.
' The browse buttons pick files, and each small picture icon focuses its text box and opens the
' shared popup menu. Get Dimensions reads a page box from the source PDF with GdPicture and writes
' its four coordinates into the custom crop fields, which are enabled only while the crop option
' is "Custom".
Imports GdPicture14
Imports System.IO
Friend Class frmCommandPDFCropPage

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' The defaults are set first, so an empty or rejected gData value keeps them. gData must hold
    ''' at least ten entries here, or indexing past its end throws.
    ''' </summary>
    Private Sub frmCommandPDFSplitPage_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'Splitoption
        Me.cmbSplitOption.Text = "Left 50%"
        Me.cmbOutputOption.Text = "bitmap"
        Me.cmbPageBox.Text = "MediaBox"

        'PDF Source file
        Me.txtSourcefile.Text = gData(0)
        'PDF Output file
        Me.txtOutput.Text = gData(1)
        'Page number
        If Not gData(2) = "" Then
            Me.txtPageno.Text = gData(2)
        End If
        'Crop Option
        If Not gData(3) = "" AndAlso Me.cmbSplitOption.Items.Contains(gData(3)) Then
            Me.cmbSplitOption.Text = gData(3)
        End If
        'Output Option
        If Not gData(4) = "" AndAlso Me.cmbOutputOption.Items.Contains(gData(4)) Then
            Me.cmbOutputOption.Text = gData(4)
        End If
        'Pagebox
        If Not gData(5) = "" Then
            Me.cmbPageBox.Text = gData(5)
        End If

        'Left
        Me.txtLeft.Text = gData(6)
        'Top
        Me.txtTop.Text = gData(7)
        'Right
        Me.txtRight.Text = gData(8)
        'Bottom
        Me.txtBottom.Text = gData(9)


    End Sub
 

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' The checks run in order and stop at the first empty field, so error marks on later fields
    ''' are not refreshed until the earlier ones are filled. Only emptiness is checked: a
    ''' non-numeric page number still passes.
    ''' </summary>
    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        If Me.txtSourcefile.Text = "" Then
            ErrorProvider1.SetError(Me.txtSourcefile, "Source file not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(Me.txtSourcefile, "")
        End If

        If Me.txtOutput.Text = "" Then
            ErrorProvider1.SetError(Me.txtOutput, "Output file not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(Me.txtOutput, "")
        End If

        If Me.txtPageno.Text = "" Then
            ErrorProvider1.SetError(Me.txtPageno, "Page number not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(Me.txtPageno, "")
        End If

        ' ReDim without Preserve discards the old contents and gives exactly ten slots, 0 to 9,
        ' matching the indexes read in the Load handler.
        ReDim gData(9)

        gData(0) = Me.txtSourcefile.Text 'Source
        gData(1) = Me.txtOutput.Text
        gData(2) = Me.txtPageno.Text 'Pageno
        gData(3) = Me.cmbSplitOption.Text
        gData(4) = Me.cmbOutputOption.Text
        gData(5) = Me.cmbPageBox.Text
        gData(6) = Me.txtLeft.Text
        gData(7) = Me.txtTop.Text
        gData(8) = Me.txtRight.Text
        gData(9) = Me.txtBottom.Text
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    ''' <summary>
    ''' Focus moves to the matching text box before the popup opens at the click point on the icon.
    ''' The other icon handlers below do the same for their own fields.
    ''' </summary>
    Private Sub picOutput_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picOutput.MouseDown

        Me.txtOutput.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picPageno_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picPageno.MouseDown

        Me.txtPageno.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picSource_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picSource.MouseDown

        Me.txtSourcefile.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub cmdBrowseSource_Click(sender As Object, e As EventArgs) Handles cmdBrowseSource.Click

        With OpenFileDialog1
            .Filter = "PDF files|*.pdf|All files|*.*"
            ' The invalid-character test runs before the path is split, so GetDirectoryName and
            ' GetFileName only see text without invalid path characters. With no usable path, only
            ' FileName is cleared and InitialDirectory keeps whatever it held before.
            If Me.txtSourcefile.Text <> "" And Me.txtSourcefile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = System.IO.Path.GetDirectoryName(Me.txtSourcefile.Text)
                .FileName = System.IO.Path.GetFileName(Me.txtSourcefile.Text)
            Else
                .FileName = ""
            End If
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.txtSourcefile.Text = .FileName
            End If
        End With

    End Sub

    Private Sub cmdBrowseOutput_Click(sender As Object, e As EventArgs) Handles cmdBrowseOutput.Click

        With SaveFileDialog1
            .Filter = "PDF files|*.pdf|All files|*.*"
            ' Same guard as for the source file, applied to the save dialog.
            If Me.txtOutput.Text <> "" And Me.txtOutput.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = System.IO.Path.GetDirectoryName(Me.txtOutput.Text)
                .FileName = System.IO.Path.GetFileName(Me.txtOutput.Text)
            Else
                .FileName = ""
            End If
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.txtOutput.Text = .FileName
            End If
        End With

    End Sub

    Private Sub cmbSplitOption_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSplitOption.SelectedIndexChanged

        ' Both controls follow the same test, so the custom fields and the button that fills them
        ' are enabled and disabled together.
        Me.panelCustom.Enabled = (Me.cmbSplitOption.Text = "Custom")
        Me.cmdGetDimensions.Enabled = (Me.cmbSplitOption.Text = "Custom")

    End Sub

    Private Sub picLeft_MouseDown(sender As Object, e As MouseEventArgs) Handles picLeft.MouseDown

        Me.txtLeft.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picTop_MouseDown(sender As Object, e As MouseEventArgs) Handles picTop.MouseDown

        Me.txtTop.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picRight_MouseDown(sender As Object, e As MouseEventArgs) Handles picRight.MouseDown

        Me.txtRight.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picBottom_MouseDown(sender As Object, e As MouseEventArgs) Handles picBottom.MouseDown

        Me.txtBottom.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    ''' <summary>
    ''' Any failure here, such as a missing file or a non-numeric page number, leaves all four crop
    ''' fields empty, because they are cleared first, and the error is shown in a message.
    ''' </summary>
    Private Sub cmdGetDimensions_Click(sender As Object, e As EventArgs) Handles cmdGetDimensions.Click

        Dim dLeft As Single
        Dim dTop As Single
        Dim dRight As Single
        Dim dBottom As Single

        Try

            txtLeft.Text = ""
            txtTop.Text = ""
            txtRight.Text = ""
            txtBottom.Text = ""

            'Start GdPicture
            Dim lc As New GdPicture14.LicenseManager
            ' The key is registered on every click, before any GdPicture object is created.
            lc.RegisterKEY(ReadSerial("GdPictureSDK_PDF"))

            ' MediaBox is the fallback when the page box text matches none of the cases below.
            Dim eRenderPageBox As PdfPageBox = PdfPageBox.PdfPageMediaBox

            'set render pagebox
            Select Case cmbPageBox.Text
                Case "ArtBox"
                    eRenderPageBox = PdfPageBox.PdfPageArtBox
                Case "BleedBox"
                    eRenderPageBox = PdfPageBox.PdfPageBleedBox
                Case "CropBox"
                    eRenderPageBox = PdfPageBox.PdfPageCropBox
                Case "MediaBox"
                    eRenderPageBox = PdfPageBox.PdfPageMediaBox
                Case "TrimBox"
                    eRenderPageBox = PdfPageBox.PdfPageTrimBox
            End Select


            ' Using disposes the document on every exit from this block, including each Exit Sub
            ' after an error message.
            Using myPDF As New GdPicturePDF

                'load document
                Dim status As GdPictureStatus = myPDF.LoadFromFile(txtSourcefile.Text, False)
                If status <> GdPictureStatus.OK Then
                    MessageBox.Show("Could not load the source file: " & status.ToString, Me.Text)
                    Exit Sub
                End If

                'Goto page
                status = myPDF.SelectPage(Integer.Parse(txtPageno.Text))
                If status <> GdPictureStatus.OK Then
                    MessageBox.Show("Could not select the page: " & status.ToString, Me.Text)
                    Exit Sub
                End If

                'read page dimensions
                status = myPDF.GetPageBox(eRenderPageBox, dLeft, dTop, dRight, dBottom)
                If status <> GdPictureStatus.OK Then
                    MessageBox.Show("Could not read the page box: " & status.ToString, Me.Text)
                    Exit Sub
                End If

                ' ToString formats with the current culture, so a value of 595.2 appears as
                ' "595,2" where the comma is the decimal separator.
                txtLeft.Text = dLeft.ToString
                txtTop.Text = dTop.ToString
                txtRight.Text = dRight.ToString
                txtBottom.Text = dBottom.ToString

            End Using

        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text)
        End Try

    End Sub

End Class
