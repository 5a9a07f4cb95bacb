' Wires the database-properties form's help pictures, the Oracle provider checkbox and the
' provider navigator. Each picture's MouseDown handler first moves keyboard focus to the input
' field it stands beside, then opens the popup menu returned by
' modManagerCommon.ManagerContextPopupMenu for this form at the point that was clicked. Focus is
' set before the menu opens, so the focused control while the menu is shown is that field. The
' navigator handler turns the Test button on or off depending on which provider page is selected.
Imports ComponentFactory

Partial Public Class frmDatabaseProperties
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Hands the fixed web address to Process.Start, so the shell opens it in its default handler
    ''' rather than the form loading it.
    ''' </summary>
    Private Sub KryptonLinkLabel1_LinkClicked(sender As Object, e As EventArgs) Handles KryptonLinkLabel1.LinkClicked
        Process.Start("http://www.connectionstrings.com")
    End Sub

    ''' <summary>
    ''' The trusted option can only be changed while ODP is unchecked. Disabling the checkbox leaves
    ''' its Checked value as it was, so code that reads it still sees the old value.
    ''' </summary>
    Private Sub chkOracleODP_CheckedChanged(sender As Object, e As EventArgs) Handles chkOracleODP.CheckedChanged
        chkOracleTrusted.Enabled = Not chkOracleODP.Checked
    End Sub


    ''' <summary>
    ''' The picture handlers below all follow this pattern and differ only in which field gets
    ''' focus.
    ''' </summary>
    Private Sub picODBCdb_MouseDown(sender As Object, e As MouseEventArgs) Handles picODBCdb.MouseDown
        txtODBCdatabase.Focus()
        ' sender is the picture that raised the event, and e.Location is in that picture's client
        ' coordinates. Passing both together places the menu at the cursor, for example at the
        ' picture's own origin plus (5, 7) when the click lands 5 pixels right and 7 down.
        modManagerCommon.ManagerContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

    Private Sub picODBCdsn_MouseDown(sender As Object, e As MouseEventArgs) Handles picODBCdsn.MouseDown
        ' The combo box takes special handling because giving it focus can replace its current
        ' text selection.
        Dim tempControl As ComponentFactory.Krypton.Toolkit.KryptonComboBox = Me.cmbDSN
        ' The selection start and length are captured before Focus so they can be put back
        ' afterwards. A selection of start 3, length 4 is restored as 3 and 4 rather than whatever
        ' focusing leaves.
        Dim s As Integer = tempControl.SelectionStart
        Dim l As Integer = tempControl.SelectionLength
        tempControl.Focus()
        ' Start is restored before length, since setting SelectionStart can shrink the length that
        ' was applied.
        tempControl.SelectionStart = s
        tempControl.SelectionLength = l

        ' The menu opens only after the selection is restored, so it sees the user's original
        ' selection.
        modManagerCommon.ManagerContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

    Private Sub picODBCpwd_MouseDown(sender As Object, e As MouseEventArgs) Handles picODBCpwd.MouseDown
        txtODBCpassword.Focus()
        modManagerCommon.ManagerContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

    Private Sub picODBCuid_MouseDown(sender As Object, e As MouseEventArgs) Handles picODBCuid.MouseDown
        txtODBCusername.Focus()
        modManagerCommon.ManagerContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

    Private Sub picOLEDB_MouseDown(sender As Object, e As MouseEventArgs) Handles picOLEDB.MouseDown
        txtOLEDBconnectstring.Focus()
        modManagerCommon.ManagerContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

    Private Sub picSQLdb_MouseDown(sender As Object, e As MouseEventArgs) Handles picSQLdb.MouseDown
        txtSQLcatalog.Focus()
        modManagerCommon.ManagerContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

    Private Sub picSQLpassword_MouseDown(sender As Object, e As MouseEventArgs) Handles picSQLpassword.MouseDown
        txtSQLpassword.Focus()
        modManagerCommon.ManagerContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

    Private Sub picSQLserver_MouseDown(sender As Object, e As MouseEventArgs) Handles picSQLserver.MouseDown
        txtSQLserver.Focus()
        modManagerCommon.ManagerContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

    Private Sub picSQLusername_MouseDown(sender As Object, e As MouseEventArgs) Handles picSQLusername.MouseDown
        txtSQLusername.Focus()
        modManagerCommon.ManagerContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

    Private Sub picORACLEdatasource_MouseDown(sender As Object, e As MouseEventArgs) Handles picORACLEdatasource.MouseDown
        txtOracleDatasource.Focus()
        modManagerCommon.ManagerContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

    Private Sub picORACLEpassword_MouseDown(sender As Object, e As MouseEventArgs) Handles picORACLEpassword.MouseDown
        txtOraclePassword.Focus()
        modManagerCommon.ManagerContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

    Private Sub picORACLEusername_MouseDown(sender As Object, e As MouseEventArgs) Handles picORACLEusername.MouseDown
        txtOracleUsername.Focus()
        modManagerCommon.ManagerContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

    Private Sub picMYSQLdatabase_MouseDown(sender As Object, e As MouseEventArgs) Handles picMYSQLdatabase.MouseDown
        txtMysqlDatabase.Focus()
        modManagerCommon.ManagerContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

    Private Sub picMYSQLpassword_MouseDown(sender As Object, e As MouseEventArgs) Handles picMYSQLpassword.MouseDown
        txtMysqlPassword.Focus()
        modManagerCommon.ManagerContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

    Private Sub picMYSQLserver_MouseDown(sender As Object, e As MouseEventArgs) Handles picMYSQLserver.MouseDown
        txtMysqlServer.Focus()
        modManagerCommon.ManagerContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

    Private Sub picMYSQLusername_MouseDown(sender As Object, e As MouseEventArgs) Handles picMYSQLusername.MouseDown
        txtMysqlUsername.Focus()
        modManagerCommon.ManagerContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

    Private Sub picMDB_MouseDown(sender As Object, e As MouseEventArgs) Handles picMDB.MouseDown
        txtMDB.Focus()
        modManagerCommon.ManagerContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

    ''' <summary>
    ''' Same focus-then-menu step, here for the schema folder field.
    ''' </summary>
    Private Sub picSchemaFolder_MouseDown(sender As Object, e As MouseEventArgs) Handles picSchemaFolder.MouseDown
        txtSchemaFolder.Focus()
        modManagerCommon.ManagerContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

    Private Sub picXMLfile_MouseDown(sender As Object, e As MouseEventArgs) Handles picXMLfile.MouseDown
        txtXMLfile.Focus()
        modManagerCommon.ManagerContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

    ''' <summary>
    ''' The timeout pictures repeat the pattern for the connection-timeout and query-timeout text
    ''' boxes.
    ''' </summary>
    Private Sub picConnectionTimeout_MouseDown(sender As Object, e As MouseEventArgs) Handles picConnectionTimeout.MouseDown
        txtConnectionTimeout.Focus()
        modManagerCommon.ManagerContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub

    Private Sub picQueryTimeout_MouseDown(sender As Object, e As MouseEventArgs) Handles picQueryTimeout.MouseDown
        txtQueryTimeout.Focus()
        modManagerCommon.ManagerContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)
    End Sub


    ''' <summary>
    ''' Runs each time the navigator changes page, including a change made from code.
    ''' </summary>
    Private Sub navDatabase_SelectedPageChanged(sender As Object, e As EventArgs) Handles navDatabase.SelectedPageChanged
        ' The decision rests on the page's visible caption, so renaming that page's text changes
        ' which pages allow testing.
        Dim selection As String = navDatabase.SelectedPage.Text
        Select Case selection
            ' Only a page captioned exactly "[not configured]" disables Test. Every other caption,
            ' including an empty one, enables it.
            Case "[not configured]"
                cmdTest.Enabled = False
            Case Else
                cmdTest.Enabled = True
        End Select
    End Sub


End Class
