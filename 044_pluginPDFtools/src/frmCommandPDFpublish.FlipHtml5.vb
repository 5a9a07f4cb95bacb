' Partial form code behind the FlipHtml5 publishing options: browse buttons, shortcut-menu
' triggers and two file-to-text helpers. The logo browse button and the two background-colour
' buttons seed their shared dialog from the current text box value, then write the user's choice
' back as text. Each small picture box moves focus to its paired field before showing the menu
' from ContextPopupMenu(Me), so that field is the focused control while the menu is open. For
' combo boxes, the caret and selection are saved and restored around the focus change. The zip
' helpers pass a picked file through CommonZip and write the result to a fixed path.
Imports System.Drawing.Printing
Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.Text
Imports ComponentFactory.Krypton.Toolkit

Partial Friend Class frmCommandPDFpublish
    Inherits System.Windows.Forms.Form

#Region "Dialog forms"

    Private Sub KryptonButton3_Click(sender As Object, e As EventArgs) Handles KryptonButton3.Click

        With OpenFileDialog1
            .Filter = "All files|*.*"
            ' Text containing "<" is not treated as a path, so the dialog then opens with an empty
            ' file name.
            If txtPHlogo.Text <> "" And Not txtPHlogo.Text.Contains("<") Then
                Try
                    .InitialDirectory = Path.GetDirectoryName(txtPHlogo.Text)
                    .FileName = Path.GetFileName(txtPHlogo.Text)
                Catch ex As ArgumentException
                    .FileName = ""
                End Try
            Else
                .FileName = ""
            End If
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtPHlogo.Text = .FileName
            End If
        End With
    End Sub

#End Region

#Region "Shortcut menus"

    ''' <summary>
    ''' Handles picPHlogo, not a settings control, and moves focus to the logo path box.
    ''' </summary>
    Private Sub picPHsettings_MouseDown(sender As Object, e As MouseEventArgs) Handles picPHlogo.MouseDown
        txtPHlogo.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picPHtemplate_MouseDown(sender As Object, e As MouseEventArgs) Handles picPHtemplate.MouseDown
        With cmbFHtemplate
            ' Focusing a combo box can replace its current selection. Saving SelectionStart and
            ' SelectionLength first and restoring them afterwards keeps the user's caret and
            ' selection intact.
            Dim p As Integer = .SelectionStart, ps As Integer = .SelectionLength
            .Focus()
            .SelectionStart = p
            .SelectionLength = ps
        End With
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picFHquality_MouseDown(sender As Object, e As MouseEventArgs) Handles picFHquality.MouseDown
        With cmbFHquality
            Dim p As Integer = .SelectionStart, ps As Integer = .SelectionLength
            .Focus()
            .SelectionStart = p
            .SelectionLength = ps
        End With
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picFHlanguage_MouseDown(sender As Object, e As MouseEventArgs) Handles picFHlanguage.MouseDown
        With cmbFHlanguage
            Dim p As Integer = .SelectionStart, ps As Integer = .SelectionLength
            .Focus()
            .SelectionStart = p
            .SelectionLength = ps
        End With
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picFHdescription_MouseDown(sender As Object, e As MouseEventArgs) Handles picFHdescription.MouseDown
        txtFHdescription.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picFHurl_MouseDown(sender As Object, e As MouseEventArgs) Handles picFHurl.MouseDown
        txtFHurl.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

#End Region

#Region "Dialog form"

    ''' <summary>
    ''' ColorDialog1 is shared with the second background button. If parsing is skipped or fails,
    ''' the dialog starts from whatever colour it last held.
    ''' </summary>
    Private Sub cmdBrowseColor_Click(sender As Object, e As EventArgs) Handles cmdBrowseColor.Click
        With ColorDialog1
            If txtFHbg1.Text <> "" And Not txtFHbg1.Text.Contains("<") Then
                Try
                    ' FromHtml throws on text it cannot parse. The empty catch just skips seeding,
                    ' so the dialog still opens.
                    .Color = System.Drawing.ColorTranslator.FromHtml(txtFHbg1.Text)
                Catch ex As Exception
                End Try
            End If
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Stores the picked colour in HTML notation, the same form FromHtml reads back on
                ' the next click.
                txtFHbg1.Text = System.Drawing.ColorTranslator.ToHtml(.Color)
            End If
        End With
    End Sub

    Private Sub KryptonButton4_Click(sender As Object, e As EventArgs) Handles KryptonButton4.Click
        With ColorDialog1
            If txtFHbg2.Text <> "" And Not txtFHbg2.Text.Contains("<") Then
                Try
                    .Color = System.Drawing.ColorTranslator.FromHtml(txtFHbg2.Text)
                Catch ex As Exception
                End Try
            End If
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtFHbg2.Text = System.Drawing.ColorTranslator.ToHtml(.Color)
            End If
        End With
    End Sub

    Private Sub chkFHdownload_CheckedChanged(sender As Object, e As EventArgs) Handles chkFHdownload.CheckedChanged
        ' The download URL panel is usable only while downloads are enabled.
        panelDownloadURL.Enabled = chkFHdownload.Checked
    End Sub


    Private Sub picFHbg1_MouseDown(sender As Object, e As MouseEventArgs) Handles picFHbg1.MouseDown
        txtFHbg1.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picFHbg2_MouseDown(sender As Object, e As MouseEventArgs) Handles picFHbg2.MouseDown
        txtFHbg2.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picFHdownloadurl_MouseDown(sender As Object, e As MouseEventArgs) Handles picFHdownloadurl.MouseDown
        txtFHdownloadURL.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub


#End Region

#Region "Zip picked file"

    ''' <summary>
    ''' Reads the file as text in the system default encoding. This suits text files; the Button2
    ''' path handles arbitrary bytes.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        With OpenFileDialog1
            .Filter = "All files|*.*"
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Try
                    File.WriteAllText("c:\binary.txt", CommonZip(System.IO.File.ReadAllText(.FileName, System.Text.Encoding.Default)))
                    MessageBox.Show("Data saved to c:\binary.txt")
                Catch ex As UnauthorizedAccessException
                    MessageBox.Show(ex.Message)
                End Try
            End If
        End With
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        With OpenFileDialog1
            .Filter = "All files|*.*"
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Try
                    ' Base64-encoding the raw bytes turns any binary file into plain text before
                    ' it goes through CommonZip.
                    File.WriteAllText("c:\binary.txt", CommonZip(Convert.ToBase64String(System.IO.File.ReadAllBytes(.FileName))))
                    MessageBox.Show("Data saved to c:\binary.txt")
                Catch ex As UnauthorizedAccessException
                    MessageBox.Show(ex.Message)
                End Try
            End If
        End With
    End Sub

#End Region

    ''' <summary>
    ''' Follows the same save, focus and restore pattern as the other combo-box triggers, here for
    ''' the flip style box.
    ''' </summary>
    Private Sub picFHflipstyle_MouseDown(sender As Object, e As MouseEventArgs) Handles picFHflipstyle.MouseDown
        With cmbFHflipstyle
            Dim p As Integer = .SelectionStart, ps As Integer = .SelectionLength
            .Focus()
            .SelectionStart = p
            .SelectionLength = ps
        End With
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub
End Class
