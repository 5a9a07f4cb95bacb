' Handles events on the open-database form for text-file schemas, XML, MySQL, OLE DB and Oracle
' settings. Each small picture beside a field focuses that field's text box and then shows the
' form's shared ContextPopupMenu at the click point. The two Oracle checkboxes switch the
' credential controls on and off. Choosing or typing a schema folder in txtSchemaFolder reloads
' the schema entries through its TextChanged handler. The schema properties dialog gets the same
' folder, and afterwards the list is reloaded while the previous selection is kept.
Partial Public Class frmCommandOpenDatabase
    Inherits System.Windows.Forms.Form

    Private Sub picQueryTimeout_MouseDown(sender As Object, e As MouseEventArgs) Handles picQueryTimeout.MouseDown
        ' Focusing the text box before the menu opens makes the box that belongs to this picture
        ' the active control while the menu is up; every picture handler below follows this same
        ' order.
        txtQueryTimeout.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picDescription_MouseDown(sender As Object, e As MouseEventArgs) Handles picDescription.MouseDown
        txtDescription.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picOther_MouseDown(sender As Object, e As MouseEventArgs) Handles picOther.MouseDown
        txtOther.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub chkOracleTrusted_CheckedChanged(sender As Object, e As EventArgs) Handles chkOracleTrusted.CheckedChanged
        ' Each of the six controls gets the negation of Checked: ticking trusted disables the
        ' username and password label, picture and box, and clearing it enables all six again.
        lblOracleUsername.Enabled = Me.chkOracleTrusted.Checked = False
        picOracleUsername.Enabled = Me.chkOracleTrusted.Checked = False
        txtOracleUsername.Enabled = Me.chkOracleTrusted.Checked = False
        lblOraclePassword.Enabled = Me.chkOracleTrusted.Checked = False
        picOraclePassword.Enabled = Me.chkOracleTrusted.Checked = False
        txtOraclePassword.Enabled = Me.chkOracleTrusted.Checked = False
    End Sub

    Private Sub cmdBrowseTextfile_Click(sender As System.Object, e As System.EventArgs) Handles cmdBrowseTextfile.Click
        With Me.FolderBrowserDialog
            ' Path.GetDirectoryName throws on invalid path characters such as '<', so text
            ' containing one falls back to an empty starting path. Because And does not
            ' short-circuit, IndexOfAny runs even on empty text.
            If Me.txtSchemaFolder.Text <> "" And Me.txtSchemaFolder.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                ' GetDirectoryName returns the parent of the typed path, so with "C:\Schemas\Text"
                ' in the box the dialog starts at "C:\Schemas".
                .SelectedPath = IO.Path.GetDirectoryName(Me.txtSchemaFolder.Text)
            Else
                .SelectedPath = ""
            End If
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Assigning the text raises txtSchemaFolder_TextChanged, which reloads the schema
                ' entries for the new folder.
                Me.txtSchemaFolder.Text = .SelectedPath
            End If
        End With
    End Sub

    Private Sub picTextfile_MouseDown(sender As Object, e As MouseEventArgs) Handles picSchemaFolder.MouseDown
        txtSchemaFolder.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub cmdSchemaProperties_Click(sender As System.Object, e As System.EventArgs) Handles cmdSchemaProperties.Click
        Using _frmProperties As New frmSchemaProperties
            ' The dialog receives the folder as it stands in the text box, even if the user has
            ' typed a path there that was never browsed to.
            _frmProperties.lSchemaFolder = Me.txtSchemaFolder.Text
            Dim dr As DialogResult = _frmProperties.ShowDialog
            If dr = Windows.Forms.DialogResult.OK Then
                ' The combo's text is saved before the reload and is kept only if an item was
                ' actually selected, not if the user only typed it.
                Dim _selection As String = ""
                If Me.cmbTextSchemaEntry.SelectedItem IsNot Nothing Then
                    _selection = Me.cmbTextSchemaEntry.Text
                End If
                LoadSchemaEntries()
                ' The saved text is restored only when the reloaded list still contains it;
                ' otherwise the combo is left as LoadSchemaEntries set it.
                If _selection <> "" AndAlso (Me.cmbTextSchemaEntry.Items.Contains(_selection)) Then
                    Me.cmbTextSchemaEntry.Text = _selection
                End If
            End If
        End Using
    End Sub

    Private Sub txtSchemaFolder_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtSchemaFolder.TextChanged
        ' This runs on every keystroke, so the entry list follows each partial path as it is
        ' typed.
        LoadSchemaEntries()
    End Sub

    Private Sub frmCommandOpenDatabase_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Focus goes to Cancel once the form is visible, so the first keyboard input goes there
        ' rather than to a data field.
        Me.cmdCancel.Focus()
    End Sub

    Private Sub cmdBrowseXML_Click(sender As Object, e As EventArgs) Handles cmdBrowseXML.Click
        With Me.OpenFileDialog
            ' Filter entries are description|pattern pairs, and XML files are the first and
            ' default choice.
            .Filter = "XML Files|*.xml|All Files|*.*"
            .Multiselect = False
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtXML.Text = .FileName
            End If
        End With
    End Sub

    Private Sub picXML_MouseDown(sender As Object, e As MouseEventArgs) Handles picXML.MouseDown
        Me.txtXML.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picMysqlDatabase_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles picMysqlDatabase.MouseDown
        txtMysqlDatabase.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picMysqlPassword_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles picMysqlPassword.MouseDown
        txtMysqlPassword.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picMysqlServer_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles picMysqlServer.MouseDown
        txtMysqlServer.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picMysqlUsername_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles picMysqlUsername.MouseDown
        txtMysqlUsername.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picOLEDBconnectstring_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles picOLEDBconnectstring.MouseDown
        txtOLEDBconnectstring.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub KryptonLinkLabel1_LinkClicked(sender As Object, e As EventArgs) Handles KryptonLinkLabel1.LinkClicked
        Process.Start("http://www.connectionstrings.com")
    End Sub

    Private Sub chkOracleODP_CheckedChanged(sender As Object, e As EventArgs) Handles chkOracleODP.CheckedChanged
        ' Only the trusted checkbox's Enabled state changes here; its Checked value stays as it
        ' was, so the credential fields keep whatever state it last gave them.
        Me.chkOracleTrusted.Enabled = Not Me.chkOracleODP.Checked
    End Sub
End Class
