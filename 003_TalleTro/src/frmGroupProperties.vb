''' <summary>
''' Dialog for editing a group's name, a description and a background/text color pair. The caller
''' fills the fields and text boxes before showing it; OK copies the entries back into strName,
''' strDescription and strColor. The color text boxes drive the preview panel and sample label
''' through their TextChanged handlers, and the browse and default buttons work only by rewriting
''' those boxes.
''' </summary>
Public Class frmGroupProperties

    Friend strName As String
    Friend strDescription As String
    Friend strColor As String
    ''' <summary>
    ''' Fallback colors for the Default button; they should be set before the dialog is shown.
    ''' </summary>
    Friend colorDefault As Color
    Friend colorDefaultText As Color
    Friend orgName As String = ""

    Private Sub frmGroupProperties_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        txtData.Focus()

        ' An empty box gets white or dark blue, and setting the text fires TextChanged, which
        ' reapplies that same color to the preview.
        If txtBGcolor.Text = "" Then
            panelBG.BackColor = Color.White
            txtBGcolor.Text = ColorTranslator.ToHtml(panelBG.BackColor)
        End If

        If txtTEXTcolor.Text = "" Then
            lblSampleText.ForeColor = Color.DarkBlue
            txtTEXTcolor.Text = ColorTranslator.ToHtml(lblSampleText.ForeColor)
        End If


    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel

    End Sub
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        strName = txtData.Text
        strDescription = txtDescription.Text
        ' Both colors are stored in one string joined by "::". For example, the untouched defaults
        ' give "White::DarkBlue", since ColorTranslator.ToHtml returns names for named colors.
        strColor = txtBGcolor.Text & "::" & txtTEXTcolor.Text

        Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

    Private Sub txtData_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtData.GotFocus
        ' Selecting everything lets typing replace the existing name.
        Me.txtData.SelectAll()
    End Sub
    Private Sub cmdDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDefault.Click
        txtBGcolor.Text = ColorTranslator.ToHtml(colorDefault)
        txtTEXTcolor.Text = ColorTranslator.ToHtml(colorDefaultText)
    End Sub

    Private Sub cmdBrowseColor_Click(sender As System.Object, e As System.EventArgs) Handles cmdBrowseColor.Click
        With ColorDialog1
            ' Seeding the dialog with the current preview color keeps it unchanged if the user
            ' confirms without choosing.
            .Color = panelBG.BackColor
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtBGcolor.Text = ColorTranslator.ToHtml(.Color)
            End If
        End With
    End Sub

    Private Sub cmdBrowseTextColor_Click(sender As System.Object, e As System.EventArgs) Handles cmdBrowseTextColor.Click
        With ColorDialog1
            .Color = lblSampleText.ForeColor
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtTEXTcolor.Text = ColorTranslator.ToHtml(.Color)
            End If
        End With
    End Sub

    Private Sub txtBGcolor_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtBGcolor.TextChanged
        ' Partial or invalid text throws while the user types. The error is ignored so the preview
        ' keeps its last valid color.
        Try
            panelBG.BackColor = ColorTranslator.FromHtml(txtBGcolor.Text)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtTEXTcolor_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtTEXTcolor.TextChanged
        Try
            lblSampleText.ForeColor = ColorTranslator.FromHtml(txtTEXTcolor.Text)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub chkMultiLine_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkMultiLine.CheckedChanged
        ' The option panel and the form height move together so the taller description box fits.
        If chkMultiLine.Checked = True Then
            txtDescription.Multiline = True
            txtDescription.Height = 80
            panelOption.Top = 170
            Me.Height = 365
        Else
            txtDescription.Multiline = False
            panelOption.Top = 115
            Me.Height = 310
        End If
    End Sub
End Class
