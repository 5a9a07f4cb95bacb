''' <summary>
''' Lets the user choose a background and a text color, typed as HTML color strings or picked in one
''' shared color dialog, with a live preview on a panel and a sample label. Dialog picks are written
''' to the text boxes as HTML strings, whose TextChanged handlers then update the preview. Empty
''' boxes get white and dark blue defaults when the form is shown.
''' </summary>
Public Class frmColorPicker

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdBrowseColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseColor.Click
        With ColorDialog1
            ' The dialog opens on the current preview color, and cancelling it leaves the text box
            ' unchanged.
            .Color = panelBG.BackColor

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtBGcolor.Text = ColorTranslator.ToHtml(.Color)
            End If
        End With
    End Sub

    Private Sub cmdBrowseTextColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseTextColor.Click
        With ColorDialog1
            .Color = lblSampleText.ForeColor

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtTEXTcolor.Text = ColorTranslator.ToHtml(.Color)
            End If
        End With
    End Sub

    Private Sub txtBGcolor_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBGcolor.TextChanged
        Try
            ' FromHtml throws on text it cannot parse, such as a half-typed value; the catch keeps
            ' the last valid preview color while the user types.
            panelBG.BackColor = ColorTranslator.FromHtml(txtBGcolor.Text)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtTEXTcolor_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTEXTcolor.TextChanged
        Try
            lblSampleText.ForeColor = ColorTranslator.FromHtml(txtTEXTcolor.Text)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmColorPicker_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        'Set a default BG color
        If txtBGcolor.Text = "" Then
            panelBG.BackColor = Color.White
            txtBGcolor.Text = ColorTranslator.ToHtml(panelBG.BackColor)
        End If

        If txtTEXTcolor.Text = "" Then
            lblSampleText.ForeColor = Color.DarkBlue
            txtTEXTcolor.Text = ColorTranslator.ToHtml(lblSampleText.ForeColor)
        End If
    End Sub
End Class
