' Edits the six settings of a decompress-file command, held in the shared array gData. Load copies
' gData into the controls, and OK checks the fields and writes them back in the same order: 0
' source file, 1 remove source, 2 password, 3 output directory, 4 preserve path, 5 overwrite. The
' flags are stored as "1" or "0" strings. The browse buttons and picture icons only fill or focus
' the text boxes.
Imports pluginCommon
Imports pluginCommon.modFunctionsString
Imports System.IO
Imports ICSharpCode.SharpZipLib
Imports ICSharpCode.SharpZipLib.Core
Imports ICSharpCode.SharpZipLib.Zip
Imports Dart.PowerTCP.Zip
Imports Dart.PowerTCP.Zip.SevenZip
Friend Class frmCommandDecompressFile

    Private Sub frmCommandDecompressFile_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        ' source file
        txtSource.Text = gData(0)
        ' remove source
        If gData(1) <> Nothing Then
            chkRemoveSource.Checked = CBool(gData(1))
        End If
        ' password
        txtPassword.Text = gData(2)
        ' destination
        txtOutputDirectory.Text = gData(3)
        ' preserve path
        If gData(4) <> Nothing Then
            chkPreservePath.Checked = CBool(gData(4))
        End If
        If gData(5) <> Nothing Then
            chkOverwrite.Checked = CBool(gData(5))
        End If

    End Sub

    Private Sub cmdOk_Click(sender As System.Object, e As System.EventArgs) Handles cmdOk.Click

        'source file
        If txtSource.Text = Nothing Then
            ErrorProvider1.SetError(txtSource, "Source File not configured!")
            Return
        Else
            ErrorProvider1.SetError(txtSource, "")
        End If

        'output directory
        If txtOutputDirectory.Text = Nothing Then
            ErrorProvider1.SetError(txtOutputDirectory, "Output Directory not configured!")
            Return
        Else
            ErrorProvider1.SetError(txtOutputDirectory, "")
        End If

        ' ReDim without Preserve drops earlier contents and makes a new array with indices 0 to 5.
        ReDim gData(5)

        ' source file
        gData(0) = txtSource.Text
        ' remove source
        If chkRemoveSource.Checked Then
            gData(1) = "1"
        Else
            gData(1) = "0"
        End If
        ' password
        gData(2) = txtPassword.Text & "_$PW$_"
        ' output directory
        gData(3) = txtOutputDirectory.Text
        ' preserve path
        If chkPreservePath.Checked Then
            gData(4) = "1"
        Else
            gData(4) = "0"
        End If
        ' overwrite
        If chkOverwrite.Checked Then
            gData(5) = "1"
        Else
            gData(5) = "0"
        End If

        ' Setting DialogResult closes the modal form and hands OK back to the caller's ShowDialog.
        DialogResult = DialogResult.OK

    End Sub

    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click

        DialogResult = DialogResult.Cancel

    End Sub

    Private Sub cmdBrowseSource_Click(sender As System.Object, e As System.EventArgs) Handles cmdBrowseSource.Click

        With OpenFileDialog
            ' Path.GetDirectoryName throws on illegal characters, so paths containing them skip
            ' the prefill; an empty box also just clears FileName.
            If txtSource.Text <> Nothing And txtSource.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = Path.GetDirectoryName(txtSource.Text)
                .FileName = Path.GetFileName(txtSource.Text)
            Else
                .FileName = ""
            End If
            ' With no FilterIndex set, the first entry (Zip) is selected by default.
            .Filter = "Zip files (*.zip)|*.zip|GZip files (*.gz;*.gzip)|*.gz;*.gzip|TAR Files (*.tar)|*.tar|TGZ Files (*.tgz)|*.tgz|All files (*.*)|*.*"
            If .ShowDialog() = DialogResult.OK Then
                txtSource.Text = .FileName
            End If
        End With

    End Sub

    Private Sub cmdBrowseOutputDir_Click(sender As System.Object, e As System.EventArgs) Handles cmdBrowseOutputDir.Click

        With FolderBrowserDialog
            If txtOutputDirectory.Text <> Nothing And txtOutputDirectory.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0 Then
                ' Opens at the typed folder itself, e.g. "C:\out\zips" stays "C:\out\zips".
                .SelectedPath = txtOutputDirectory.Text
            Else
                .SelectedPath = ""
            End If
            If .ShowDialog() = DialogResult.OK Then
                txtOutputDirectory.Text = .SelectedPath
            End If
        End With

    End Sub

    Private Sub picSource_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles picSource.MouseDown

        txtSource.Focus()
        ' The text box gets focus before the menu opens at the click point on the icon.
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub

    Private Sub picPassword_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles picPassword.MouseDown

        txtPassword.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub

    Private Sub picOutputDirectory_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles picOutputDirectory.MouseDown

        txtOutputDirectory.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub

End Class
