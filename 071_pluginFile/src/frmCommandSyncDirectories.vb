' Edits a ten-slot settings array, gData, for a directory sync command. On load, the slots fill a
' master path, a slave path and eight check boxes. On OK, the values are checked and written back.
' Slots 0 and 3 hold the two paths, and slots 1, 2 and 4 to 9 hold flags as "1" or "0". The browse
' buttons and picture handlers change only the text boxes, so gData is not touched until OK passes
' the checks, and Cancel leaves it as it was.
Imports System.IO
Imports ComponentFactory.Krypton.Toolkit

Friend Class frmCommandSyncDirectories

    Private Sub frmCommandSyncDirectories_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        ' gData must already hold at least ten slots, because indices up to 9 are read without a
        ' bounds check.
        txtMasterDirectory.Text = gData(0)

        ' Empty flag slots are skipped, so the check box keeps its designer default. A filled slot
        ' goes through CBool: "1" gives True, "0" gives False, and text that is neither a number
        ' nor True/False throws.
        If gData(1) <> "" Then
            chkIncludeSubdir.Checked = CBool(gData(1))
        End If

        If gData(2) <> "" Then
            chkIncludeHidden.Checked = CBool(gData(2))
        End If

        txtSlaveDirectory.Text = gData(3)

        If gData(4) <> "" Then
            chkDeleteSurplus.Checked = CBool(gData(4))
        End If

        If gData(5) <> "" Then
            chkForce.Checked = CBool(gData(5))
        End If

        If gData(6) <> "" Then
            chkKeepNewerFiles.Checked = CBool(gData(6))
        End If

        If gData(7) <> "" Then
            chkDeleteEmptyDir.Checked = CBool(gData(7))
        End If

        If gData(8) <> "" Then
            chkContinueOnError.Checked = CBool(gData(8))
        End If

        If gData(9) <> "" Then
            chkUseCRC.Checked = CBool(gData(9))
        End If


    End Sub


    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        ' The master path is checked first, so when both boxes are empty only the master error
        ' shows. Setting the error text to "" removes the icon.
        If txtMasterDirectory.Text = "" Then

            ErrorProvider1.SetError(txtMasterDirectory, "Master directory not configured!")
            Exit Sub

        Else

            ErrorProvider1.SetError(txtMasterDirectory, "")

        End If

        If txtSlaveDirectory.Text = "" Then

            ErrorProvider1.SetError(txtSlaveDirectory, "Slave directory not configured!")
            Exit Sub

        Else

            ErrorProvider1.SetError(txtSlaveDirectory, "")

        End If


        ' ReDim without Preserve replaces gData with a fresh ten-element array (indices 0 to 9),
        ' so every slot below is rewritten from the controls.
        ReDim gData(9)
        gData(0) = txtMasterDirectory.Text

        If chkIncludeSubdir.Checked Then
            gData(1) = "1"
        Else
            gData(1) = "0"
        End If

        If chkIncludeHidden.Checked Then
            gData(2) = "1"
        Else
            gData(2) = "0"
        End If

        gData(3) = txtSlaveDirectory.Text

        If chkDeleteSurplus.Checked Then
            gData(4) = "1"
        Else
            gData(4) = "0"
        End If

        If chkForce.Checked Then
            gData(5) = "1"
        Else
            gData(5) = "0"
        End If

        If chkKeepNewerFiles.Checked Then
            gData(6) = "1"
        Else
            gData(6) = "0"
        End If

        If chkDeleteEmptyDir.Checked Then
            gData(7) = "1"
        Else
            gData(7) = "0"
        End If

        If chkContinueOnError.Checked Then
            gData(8) = "1"
        Else
            gData(8) = "0"
        End If

        If chkUseCRC.Checked Then
            gData(9) = "1"
        Else
            gData(9) = "0"
        End If


        ' The early Exit Sub paths skip this line, so a failed check leaves the form open for
        ' correction.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click

        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub cmdBrowseSource_Click(sender As Object, e As EventArgs) Handles cmdBrowseSource.Click

        With FolderBrowserDialog1

            ' GetDirectoryName takes the parent, so for C:\Data\Master the dialog opens at
            ' C:\Data. The invalid-character test keeps a malformed path from reaching
            ' GetDirectoryName.
            If txtMasterDirectory.Text <> "" And txtMasterDirectory.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0 Then
                .SelectedPath = Path.GetDirectoryName(txtMasterDirectory.Text)
            Else
                .SelectedPath = ""
            End If

            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                txtMasterDirectory.Text = .SelectedPath
            End If

        End With

    End Sub

    Private Sub cmdBrowseDestination_Click(sender As Object, e As EventArgs) Handles cmdBrowseDestination.Click

        With FolderBrowserDialog1

            ' Same rule as the master browse button, but the dialog opens at the destination folder itself.
            If txtSlaveDirectory.Text <> "" And txtSlaveDirectory.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0 Then
                .SelectedPath = txtSlaveDirectory.Text
            Else
                .SelectedPath = ""
            End If

            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                txtSlaveDirectory.Text = .SelectedPath
            End If

        End With

    End Sub

    Private Sub picMasterDirectory_MouseDown(sender As Object, e As MouseEventArgs) Handles picMasterDirectory.MouseDown

        Me.txtMasterDirectory.Focus()

        ' Focus moves to the master text box first, then the popup menu opens at the click point
        ' relative to the picture box.
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub

    Private Sub picSlaveDirectory_MouseDown(sender As Object, e As MouseEventArgs) Handles picSlaveDirectory.MouseDown

        Me.txtSlaveDirectory.Focus()

        ' Same pattern as the master picture, with the slave text box taking focus.
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub

End Class
