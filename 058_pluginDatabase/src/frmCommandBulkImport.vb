''' <summary>
''' Lets the user edit the settings for a bulk import into a database table and reads and writes
''' them through the shared twelve-slot gData array. On load, each slot fills a field, and empty
''' optional slots keep the form's own defaults. OK checks four required fields, then rebuilds gData
''' from the controls and returns OK. Two check boxes grey out the fields they make irrelevant, and
''' each small picture box focuses its text box and opens a popup menu.
''' </summary>
Friend Class frmCommandBulkImport
    Private Sub frmCommandBulkImport_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Slots 0 to 2 are copied as they are, so an empty server, username or password empties
        ' the box.
        Me.txtServer.Text = gData(0)
        Me.txtUsername.Text = gData(1)
        Me.txtPassword.Text = gData(2)
        If gData(3) <> "" Then Me.txtTimeout.Text = gData(3)
        Me.txtTableName.Text = gData(4)
        If gData(5) <> "" Then Me.txtDelimiter.Text = gData(5)
        Me.txtInputFile.Text = gData(6)
        ' Flags are stored as "1" or "0". Integer.Parse throws on any other non-empty text, and
        ' CBool turns any non-zero number into True. Setting Checked here raises the
        ' CheckedChanged handlers below only when the value actually changes.
        If gData(7) <> "" Then Me.chkNative.Checked = CBool(Integer.Parse(gData(7)))
        If gData(8) <> "" Then Me.chkTrustedConnection.Checked = CBool(Integer.Parse(gData(8)))
        If gData(9) <> "" Then Me.chkDisableLogging.Checked = CBool(Integer.Parse(gData(9)))
        If gData(10) <> "" Then Me.txtCodePageSpecifier.Text = gData(10)
        If gData(11) <> "" Then Me.txtExtra.Text = gData(11)
    End Sub

    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOk.Click

        ' Make sure a server is enter
        If Me.txtServer.Text = "" Then
            ErrorProvider1.SetError(Me.txtServer, "Server not configured!")
            Exit Sub
        Else
            ' Setting an empty message removes the error icon left by an earlier failed attempt.
            ErrorProvider1.SetError(Me.txtServer, "")
        End If

        ' Make sure a table name is selected
        If Me.txtTableName.Text = "" Then
            ErrorProvider1.SetError(Me.txtTableName, "Table name not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(Me.txtTableName, "")
        End If

        ' Make sure a timeout is entered
        If Me.txtTimeout.Text = "" Then
            ErrorProvider1.SetError(Me.txtTimeout, "Timeout not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(Me.txtTimeout, "")
        End If

        ' Make sure an input file is entered
        If Me.txtInputFile.Text = "" Then
            ErrorProvider1.SetError(Me.txtInputFile, "Input file not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(Me.txtInputFile, "")
        End If

        ' Store gData()
        ReDim gData(11)
        gData(0) = Me.txtServer.Text
        gData(1) = Me.txtUsername.Text
        ' The password is stored with the fixed suffix "_$PW$_" appended to the typed text.
        gData(2) = Me.txtPassword.Text & "_$PW$_"
        gData(3) = Me.txtTimeout.Text
        gData(4) = Me.txtTableName.Text
        gData(5) = Me.txtDelimiter.Text
        gData(6) = Me.txtInputFile.Text
        ' Check boxes are written as "1" or "0", the only forms the load routine parses back.
        If Me.chkNative.Checked = True Then
            gData(7) = "1"
        Else
            gData(7) = "0"
        End If
        If Me.chkTrustedConnection.Checked = True Then
            gData(8) = "1"
        Else
            gData(8) = "0"
        End If
        If Me.chkDisableLogging.Checked = True Then
            gData(9) = "1"
        Else
            gData(9) = "0"
        End If
        gData(10) = Me.txtCodePageSpecifier.Text
        gData(11) = Me.txtExtra.Text

        ' Setting DialogResult on a modal form closes it and returns OK to the caller. The failed
        ' checks above exit before this line, so the form stays open.
        Me.DialogResult = DialogResult.OK

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub chkTrustedConnection_CheckedChanged(sender As Object, e As EventArgs) Handles chkTrustedConnection.CheckedChanged
        ' A trusted connection makes the username and password fields irrelevant, so their label,
        ' icon and box are disabled together. Their text is still saved into gData.
        Me.lblUsername.Enabled = Not Me.chkTrustedConnection.Checked
        Me.picUsername.Enabled = Not Me.chkTrustedConnection.Checked
        Me.txtUsername.Enabled = Not Me.chkTrustedConnection.Checked
        Me.lblPassword.Enabled = Not Me.chkTrustedConnection.Checked
        Me.picPassword.Enabled = Not Me.chkTrustedConnection.Checked
        Me.txtPassword.Enabled = Not Me.chkTrustedConnection.Checked
    End Sub

    Private Sub cmdBrowseInput_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBrowseInput.Click

        With OpenFileDialog1

            ' Only non-empty text without invalid path characters is split, because the Path
            ' methods can throw on such characters. For example, "C:\data\in.csv" opens in
            ' "C:\data" with "in.csv" preselected.
            If Me.txtInputFile.Text <> "" And Me.txtInputFile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(Me.txtInputFile.Text)
                .FileName = IO.Path.GetFileName(Me.txtInputFile.Text)
            Else
                .FileName = ""
            End If


            If .ShowDialog = DialogResult.OK Then
                ' Cancelling the dialog leaves the existing path untouched.
                Me.txtInputFile.Text = .FileName
            End If

        End With

    End Sub

    Private Sub picDelimiter_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picDelimiter.MouseDown
        ' Focus moves to the matching text box before the popup menu appears at the click position
        ' relative to the icon. Every picture-box handler below follows the same pattern.
        Me.txtDelimiter.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picInputFile_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picInputFile.MouseDown
        Me.txtInputFile.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picPassword_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picPassword.MouseDown
        Me.txtPassword.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picServer_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picServer.MouseDown
        Me.txtServer.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picTableName_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picTableName.MouseDown
        Me.txtTableName.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picTimeout_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picTimeout.MouseDown
        Me.txtTimeout.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picUsername_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picUsername.MouseDown
        Me.txtUsername.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub chkNative_CheckedChanged(sender As Object, e As EventArgs) Handles chkNative.CheckedChanged
        ' The native option disables the delimiter field. Its text is still saved into slot 5.
        Me.lblDelimiter.Enabled = Not Me.chkNative.Checked
        Me.picDelimiter.Enabled = Not Me.chkNative.Checked
        Me.txtDelimiter.Enabled = Not Me.chkNative.Checked
    End Sub

    Private Sub picCodepage_MouseDown(sender As Object, e As MouseEventArgs) Handles picCodepage.MouseDown
        Me.txtCodePageSpecifier.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picExtra_MouseDown(sender As Object, e As MouseEventArgs) Handles picExtra.MouseDown
        Me.txtExtra.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub
End Class
