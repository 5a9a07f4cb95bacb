''' <summary>
''' Lets the user edit the options in the shared string gSaveOptions, formatted as a prefix (BMP,
''' JPEG or TIFF), a colon, then that format's fields. When shown, the form reads the prefix to
''' title itself and bring the matching panel forward, and fills that panel's controls from the
''' stored fields. OK writes the controls back into gSaveOptions under the same prefix, while Cancel
''' leaves the string untouched.
''' </summary>
Friend Class frmSaveOptions

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        ' The prefix is kept and only the fields after the colon are rebuilt; any other prefix
        ' leaves gSaveOptions as it was.
        Select Case gSaveOptions.Split(":")(0)
            Case "BMP"
                ' A checked box yields "BMP:1;", which Shown reads back through CBool as True.
                gSaveOptions = "BMP:"
                If chkBMPcompression.Checked Then
                    gSaveOptions = gSaveOptions & "1;"
                Else
                    gSaveOptions = gSaveOptions & "0;"
                End If
            Case "JPEG"
                ' Quality 85 yields "JPEG:85" with no semicolon, since Shown parses everything
                ' after the colon as one number.
                gSaveOptions = "JPEG:" & JPEGquality.Value.ToString
            Case "TIFF"
                ' LZW at quality 75 yields "TIFF:LZW;75;", and the quality is written even while
                ' its control is hidden.
                gSaveOptions = "TIFF:" & cmbTIFFcompression.Text & ";" & udTIFFquality.Value.ToString & ";"
        End Select

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub frmSaveOptions_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Select Case gSaveOptions.Split(":")(0)
            Case "BMP"
                Me.lblSaveOptions.Text = "BMP Options"
                If gSaveOptions.Split(":")(1) <> "" Then
                    If gSaveOptions.Split(":")(1).Split(";")(0) <> "" Then
                        chkBMPcompression.Checked = CBool(gSaveOptions.Split(":")(1).Split(";")(0))
                    End If
                End If
                Me.panelBMP.BringToFront()
            Case "JPEG"
                Me.lblSaveOptions.Text = "JPEG Options"
                If gSaveOptions.Split(":")(1) <> "" Then
                    JPEGquality.Value = Decimal.Parse(gSaveOptions.Split(":")(1))
                End If
                Me.panelJPEG.BringToFront()
            Case "TIFF"
                Me.lblSaveOptions.Text = "TIFF Options"
                ' "None" stays selected when the stored compression field is empty.
                cmbTIFFcompression.Text = "None"
                If gSaveOptions.Split(":")(1) <> "" Then
                    If gSaveOptions.Split(":")(1).Split(";")(0) <> "" Then
                        cmbTIFFcompression.Text = gSaveOptions.Split(":")(1).Split(";")(0)
                    End If
                    If gSaveOptions.Split(":")(1).Split(";")(1) <> "" Then
                        udTIFFquality.Value = Decimal.Parse(gSaveOptions.Split(":")(1).Split(";")(1))
                    End If
                End If
                Me.panelTIFF.BringToFront()
        End Select
    End Sub

    Private Sub cmbTIFFcompression_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTIFFcompression.SelectedIndexChanged
        ' The quality setting applies only to JPEG compression inside TIFF, so it is hidden for
        ' every other choice.
        If cmbTIFFcompression.Text = "JPEG" Then
            lblTiffJpeg.Visible = True
            udTIFFquality.Visible = True
        Else
            lblTiffJpeg.Visible = False
            udTIFFquality.Visible = False
        End If
    End Sub
End Class
