''' <summary>
''' Edits the four-slot shared string array gData for a decrypt step: Load copies slots 0 to 3 into
''' the data, output, secret-key and password boxes, and OK validates and writes them back. Cancel
''' leaves gData as it was. The browse buttons open their file dialogs at the current path. Each
''' picture box focuses its matching text box and then shows the menu built by ContextPopupMenu(Me).
''' </summary>
Public Class frmCommandPgpDecrypt

    ''' <summary>
    ''' Expects gData to hold at least four elements, because indices 0 to 3 are read with no length
    ''' check.
    ''' </summary>
    Private Sub frmCommandPgpDecrypt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtDatafile.Text = gData(0)
        txtOutputfile.Text = gData(1)
        txtSecetKeyFile.Text = gData(2)
        txtPassword.Text = gData(3)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Setting DialogResult closes a modally shown form without touching gData.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' The fields are checked in order and the first empty one stops the handler. For example,
        ' with the data file set and the output file empty, the data file error is cleared, the
        ' output error is set, and the key file's indicator keeps whatever it showed before.
        If txtDatafile.Text = "" Then
            ErrorProvider1.SetError(txtDatafile, "Datafile not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtDatafile, "")
        End If

        If txtOutputfile.Text = "" Then
            ErrorProvider1.SetError(txtOutputfile, "Outputfile not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtOutputfile, "")
        End If

        If txtSecetKeyFile.Text = "" Then
            ErrorProvider1.SetError(txtSecetKeyFile, "Private-key file not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtSecetKeyFile, "")
        End If


        ' ReDim with no Preserve replaces gData with a fresh four-element array, so nothing from
        ' the old contents survives.
        ReDim gData(3)
        gData(0) = txtDatafile.Text
        gData(1) = txtOutputfile.Text
        gData(2) = txtSecetKeyFile.Text
        ' The password may be empty, but the marker is appended anyway, so an empty box stores
        ' "_$PW$_".
        gData(3) = txtPassword.Text & "_$PW$_"
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdBrowseDatafile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseDatafile.Click
		With OpenFileDialog1
			' Paths with invalid characters are filtered out first, because GetDirectoryName and
			' GetFileName can throw on them.
			If txtDatafile.Text <> "" And txtDatafile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
				.InitialDirectory = IO.Path.GetDirectoryName(txtDatafile.Text)
				.FileName = IO.Path.GetFileName(txtDatafile.Text)
			Else
				.FileName = ""
			End If
			.Filter = "All files (*.*)|*.*"
			If .ShowDialog = Windows.Forms.DialogResult.OK Then
				txtDatafile.Text = .FileName
			End If
		End With
    End Sub

    Private Sub cmdBrowseOutputfile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBrowseOutputfile.Click
		With SaveFileDialog1
			.Filter = "All files|*.*"
			If txtOutputfile.Text <> "" And txtOutputfile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
				.InitialDirectory = IO.Path.GetDirectoryName(txtOutputfile.Text)
				.FileName = IO.Path.GetFileName(txtOutputfile.Text)
			Else
				.FileName = ""
			End If
			If .ShowDialog = Windows.Forms.DialogResult.OK Then
				txtOutputfile.Text = .FileName
			End If
		End With
    End Sub


    Private Sub picDatafile_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picDatafile.MouseDown
		txtDatafile.Focus()
		' e.Location is relative to the clicked picture box, which is also passed as the owner, so
		' the menu opens at the click point.
		ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
	End Sub

	Private Sub picOutputfile_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picOutputfile.MouseDown
		txtOutputfile.Focus()
		ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
	End Sub


	Private Sub picPassword_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picPassword.MouseDown
		txtPassword.Focus()
		ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
	End Sub

	Private Sub picSecretKeyFile_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSecretKeyFile.MouseDown
		txtSecetKeyFile.Focus()
		ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
	End Sub

    Private Sub KryptonLinkLabel1_LinkClicked_1(ByVal sender As Object, ByVal e As EventArgs) Handles KryptonLinkLabel1.LinkClicked
        Process.Start("https://www.bouncycastle.org")
    End Sub
End Class
