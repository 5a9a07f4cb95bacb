' Code-behind for an admin page that manages logging servers in the dbLoggingServers table, a list
' of servers with the daemons assigned to each, and which admin tabs a selected security group can
' see. Each logging-server handler opens its own SqlConnection from the "var_ConnectionString"
' setting, works through parameterized commands and closes the connection in Finally. Daemon
' choices per server are kept only in Session("Servers"), so every server or daemon handler calls
' LoadServers, changes the list and calls SaveServers. Whether the logging-server name box is
' enabled tells the shared OK handler whether the dialog is adding or editing. Errors are reported
' through ShowMessage rather than thrown.
#Region " Imports "

Imports System.Data.SqlClient
Imports System.IO
Imports System.Configuration
Imports System.Web.Configuration
Imports System.Web.UI.WebControls
Imports ComponentArt.Web.UI

#End Region

Partial Class Admin
    Inherits System.Web.UI.Page

#Region " Structures "

    ''' <summary>
    ''' Holds the settings of one variable as strings; each field starts as an empty string so
    ''' reading an unset field does not give Nothing.
    ''' </summary>
    Private Class clsVariable
        Public strType As String = ""
        Public strCaption As String = ""
        Public strName As String = ""
        Public strWidth As String = ""
        Public strHelp As String = ""
        Public strData As String = ""
        Public strMultiSelect As String = ""
    End Class
    ''' <summary>
    ''' One entry of Session("Servers"): the server name and its daemons as 1-based list positions
    ''' joined by colons, for example "1:3".
    ''' </summary>
    Private Class clsServer
        Public Server As String
        Public Daemons As String
    End Class

#End Region

#Region " Properties "

#Region " Process monitoring "

#End Region

#Region " Logging controls "

#End Region

#End Region

#Region " Methods "

    ''' <summary>
    ''' Builds the hex text from each character's Asc code padded to two digits, for example "AB"
    ''' gives 65 and 66, which become "4142"; on any exception the error message is returned in
    ''' place of the hex text.
    ''' </summary>
    Private Function ConvertStringToHex(ByVal strInput As String, Optional ByVal blnRetUppercase As Boolean = True) As String

        'Converts a string to a hexadecimal string
        Try
            Dim strTemp As String = ""
            For x As Long = 1 To strInput.Length
                ' Prefixing "0" and keeping the right two characters pads single-digit codes (10
                ' becomes "0A"); a code that needs more than two hex digits keeps only its last
                ' two.
                strTemp = strTemp & Right("0" & Hex(Asc(Mid(strInput, x, 1))), 2)
            Next x
            If blnRetUppercase Then
                Return StrConv(strTemp, vbUpperCase)
            Else
                Return strTemp
            End If
        Catch ex As Exception
            Return ex.Message
        End Try

    End Function

#End Region

#Region " Event Handlers "

#Region " Process Monitoring "

    Protected Sub cmbPMserverType_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbPMserverType.SelectedIndexChanged

        ' The icon file is named after the selected server type's text.
        imgCategory.ImageUrl = "" & Me.cmbPMserverType.SelectedItem.Text & ".ico"

        ' Changing the combo posts back, so the popup is shown again to keep the dialog open for
        ' the user.
        Me.ModalPopupAddProcesMonitorServer.Show()

    End Sub

    Protected Sub cmbPMgroupCategory_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbPMgroupCategory.SelectedIndexChanged

        ' The icon file is named after the selected group category's text.
        imgGroup.ImageUrl = "" & Me.cmbPMgroupCategory.SelectedItem.Text & ".ico"

        ' Shown again after the postback so the add-group dialog stays open.
        Me.ModalPopupAddProcesMonitorGroup.Show()

    End Sub

#End Region

    Private Sub listSecGroups_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles listSecGroups.SelectedIndexChanged

        ' Choosing any group turns on the daemon list; the button, panel and label follow its
        ' enabled state.
        listDaemons.Enabled = True
        cmdClearDaemons.Enabled = listDaemons.Enabled
        panelDaemons.Visible = listDaemons.Enabled
        lblDaemons.Visible = listDaemons.Enabled

        ' The privileges panel is shown only when the selected group's text is exactly
        ' "SuperAdmin".
        panelPrivileges.Visible = (Me.listSecGroups.SelectedItem.Text = "SuperAdmin")

        ' The loop starts at 1, so the first tab always keeps its visibility; the four named tabs
        ' are also left as they are, and every other tab is shown only for SuperAdmin.
        For i As Integer = 1 To tabMain2.Tabs.Count - 1
            If tabMain2.Tabs(i).Text <> "Logging" And tabMain2.Tabs(i).Text <> "Logging services" And tabMain2.Tabs(i).Text <> "Email SMTP" And tabMain2.Tabs(i).Text <> "Google map" Then
                tabMain2.Tabs(i).Visible = (Me.listSecGroups.SelectedItem.Text = "SuperAdmin")
            End If
        Next i

    End Sub

#Region " Logging Servers "

    ''' <summary>
    ''' Saves the logging-server dialog. An enabled name box means a new server: the name is checked
    ''' for duplicates, then inserted. A disabled name box means cmdLSeditItem loaded an existing
    ''' row, so path, username and password are updated for that server.
    ''' </summary>
    Private Sub cmdLSnewServerOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdLSnewServerOK.Click

        Dim var_SQLConnection As SqlConnection = Nothing
        Dim var_SQLCommand As SqlCommand
        Dim var_SQLDataReader As SqlDataReader = Nothing

        Try

            var_SQLCommand = New SqlCommand()
            ' A single connection is used for both the lookup and the insert.
            var_SQLConnection = New SqlConnection(ConfigurationManager.ConnectionStrings("var_ConnectionString").ConnectionString)
            var_SQLConnection.Open()

            If Me.txtLSnewServerName.Enabled Then

                var_SQLCommand = New SqlCommand("SELECT * FROM dbLoggingServers WHERE server=@server", var_SQLConnection)
                var_SQLCommand.Parameters.AddWithValue("@server", Me.txtLSnewServerName.Text)
                var_SQLDataReader = var_SQLCommand.ExecuteReader()

                ' A match by name stops the insert and shows an error; the typed fields are kept
                ' so the user can change them.
                If var_SQLDataReader.HasRows Then
                    ShowMessage("Selected device already exists", "New loggingserver", True)
                Else

                    ' The reader is closed before the insert, because the same connection cannot
                    ' run another command while a reader is still open on it.
                    var_SQLDataReader.Close()

                    var_SQLCommand = New SqlCommand("INSERT INTO dbLoggingServers (server,path,username,password) VALUES(@server,@path,@username,@password)", var_SQLConnection)
                    var_SQLCommand.Parameters.AddWithValue("@server", Me.txtLSnewServerName.Text)
                    var_SQLCommand.Parameters.AddWithValue("@path", Me.txtLSnewServerLoggingPath.Text)
                    var_SQLCommand.Parameters.AddWithValue("@username", Me.txtLSnewServerUsername.Text)
                    var_SQLCommand.Parameters.AddWithValue("@password", Me.txtLSnewServerPassword.Text)
                    Dim int_count As Integer = var_SQLCommand.ExecuteNonQuery()

                    ' The list is reloaded first so that the new name is present when it is
                    ' selected and its details are loaded below.
                    LoadLoggingServers()

                    LoadLSserverData(Me.txtLSnewServerName.Text)

                    Me.listLoggingServers.Text = Me.txtLSnewServerName.Text

                    Me.txtLSnewServerName.Text = ""
                    Me.txtLSnewServerLoggingPath.Text = ""
                    Me.txtLSnewServerUsername.Text = ""
                    Me.txtLSnewServerPassword.Text = ""

                    ShowMessage("New loggingserver is added.", "New loggingserver", False)

                End If

            Else

                ' The name box is disabled in edit mode, so its text is the original key and the
                ' WHERE clause finds the row that was loaded.
                var_SQLCommand = New SqlCommand("UPDATE dbLoggingServers SET path=@path, username=@username, password=@password WHERE server=@server", var_SQLConnection)
                var_SQLCommand.Parameters.AddWithValue("@path", Me.txtLSnewServerLoggingPath.Text)
                var_SQLCommand.Parameters.AddWithValue("@username", Me.txtLSnewServerUsername.Text)
                var_SQLCommand.Parameters.AddWithValue("@password", Me.txtLSnewServerPassword.Text)
                var_SQLCommand.Parameters.AddWithValue("@server", Me.txtLSnewServerName.Text)
                var_SQLCommand.ExecuteNonQuery()

                Me.txtLSnewServerName.Text = ""
                Me.txtLSnewServerLoggingPath.Text = ""
                Me.txtLSnewServerUsername.Text = ""
                Me.txtLSnewServerPassword.Text = ""

                ' Re-enabling the name box puts the dialog back into add mode for its next use.
                Me.txtLSnewServerName.Enabled = True

                ShowMessage("Data is edited.", "New loggingserver", False)

            End If

        Catch ex As Exception
            ShowMessage(ex.Message, "Error", True)
        Finally
            ' Runs on every path, including the duplicate case where the reader is still open.
            If var_SQLDataReader IsNot Nothing Then var_SQLDataReader.Close()
            If var_SQLConnection IsNot Nothing Then
                var_SQLConnection.Close()
                var_SQLConnection.Dispose()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Shows the details of the logging server picked in the list.
    ''' </summary>
    Private Sub listLoggingServers_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles listLoggingServers.SelectedIndexChanged

        LoadLSserverData(Me.listLoggingServers.SelectedItem.Text)

    End Sub

    ''' <summary>
    ''' Loads the selected logging server into the dialog for editing; if no row matches, the dialog
    ''' is not opened.
    ''' </summary>
    Private Sub cmdLSeditItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdLSeditItem.Click

        Dim var_SQLConnection As SqlConnection = Nothing
        Dim var_SQLCommand As New SqlCommand
        Dim var_SQLDataReader As SqlDataReader = Nothing

        Try

            var_SQLConnection = New SqlConnection(ConfigurationManager.ConnectionStrings("var_ConnectionString").ConnectionString)
            var_SQLConnection.Open()


            var_SQLCommand = New SqlCommand("SELECT * FROM dbLoggingServers WHERE server=@server", var_SQLConnection)
            var_SQLCommand.Parameters.AddWithValue("@server", Me.listLoggingServers.SelectedItem.Text)
            var_SQLDataReader = var_SQLCommand.ExecuteReader()

            If var_SQLDataReader.Read Then
                Me.txtLSnewServerName.Text = Me.listLoggingServers.SelectedItem.Text
                ' Disabling the name box fixes the key being edited and tells cmdLSnewServerOK to
                ' run an UPDATE rather than an INSERT.
                Me.txtLSnewServerName.Enabled = False
                ' Appending "" turns a DBNull column into an empty string.
                Me.txtLSnewServerLoggingPath.Text = var_SQLDataReader("path") & ""
                Me.txtLSnewServerUsername.Text = var_SQLDataReader("username") & ""
                Me.txtLSnewServerPassword.Text = var_SQLDataReader("password") & ""

                Me.ModalPopupAddLoggingServer.Show()

            End If


        Catch ex As Exception
            ShowMessage(ex.Message, "Error in frmAdmin", True)
        Finally
            If var_SQLDataReader IsNot Nothing Then
                var_SQLDataReader.Close()
            End If
            If var_SQLConnection IsNot Nothing Then
                var_SQLConnection.Close()
                var_SQLConnection.Dispose()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Clears the dialog and re-enables the name box so a cancelled edit does not leave the dialog
    ''' in edit mode.
    ''' </summary>
    Private Sub cmdLSnewServerCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdLSnewServerCancel.Click

        Me.txtLSnewServerName.Text = ""
        Me.txtLSnewServerName.Enabled = True
        Me.txtLSnewServerLoggingPath.Text = ""
        Me.txtLSnewServerUsername.Text = ""
        Me.txtLSnewServerPassword.Text = ""

    End Sub

    Private Sub cmdClearLoggingServers_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClearLoggingServers.Click

        Me.listAccountLoggingServers.ClearSelection()

    End Sub

    ''' <summary>
    ''' Deletes the selected logging server by name and reloads the list; with nothing selected,
    ''' SelectedItem is Nothing and the resulting exception is shown as a message.
    ''' </summary>
    Private Sub cmdLSremoveItemOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdLSremoveItemOK.Click

        Dim var_SQLConnection As SqlConnection = Nothing
        Dim var_SQLCommand As New SqlCommand

        Try

            var_SQLConnection = New SqlConnection(ConfigurationManager.ConnectionStrings("var_ConnectionString").ConnectionString)
            var_SQLConnection.Open()


            var_SQLCommand = New SqlCommand("DELETE FROM dbLoggingServers WHERE server=@server", var_SQLConnection)
            var_SQLCommand.Parameters.AddWithValue("@server", Me.listLoggingServers.SelectedItem.Text)
            Dim iResult As Integer = var_SQLCommand.ExecuteNonQuery()

            LoadLoggingServers()

            ShowMessage("Loggingserver is removed.", "Remove", False)

        Catch ex As Exception
            ShowMessage(ex.Message, "Remove", True)
        Finally
            If var_SQLConnection IsNot Nothing Then
                var_SQLConnection.Close()
                var_SQLConnection.Dispose()
            End If
        End Try

    End Sub

#End Region

#Region " Daemon "

    ''' <summary>
    ''' Stores the daemons now ticked for the selected server in the session list, adding an entry
    ''' for that server if it has none.
    ''' </summary>
    Private Sub listDaemons_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles listDaemons.SelectedIndexChanged

        Dim SelectedUnits$ = ""

        Try

            For i As Integer = 0 To listDaemons.Items.Count - 1
                ' Positions are stored 1-based: ticking the first and third items gives "1:3:"
                ' here.
                If listDaemons.Items(i).Selected Then SelectedUnits = SelectedUnits & (i + 1).ToString & ":"
            Next

            ' Drops the trailing colon, so "1:3:" becomes "1:3"; an empty selection stays "".
            If Not SelectedUnits = "" Then SelectedUnits = SelectedUnits.Substring(0, SelectedUnits.Length - 1) 'Remove the last separator

            Dim oServers As List(Of clsServer) = LoadServers()

            Dim CurrentServer As clsServer = oServers.Find(Function(x) x.Server = listServers.SelectedValue)

            If CurrentServer IsNot Nothing Then
                CurrentServer.Daemons = SelectedUnits
            Else
                CurrentServer = New clsServer With {.Server = Me.listServers.SelectedValue, .Daemons = SelectedUnits}

                oServers.Add(CurrentServer)
            End If

            SaveServers(oServers)

        Catch ex As Exception
            ShowMessage(ex.Message, "Error", True)
        End Try

    End Sub

#End Region

#Region " Server "

    ''' <summary>
    ''' Restores the daemon ticks saved for the newly selected server, or adds an empty entry for a
    ''' server not yet in the session list.
    ''' </summary>
    Private Sub listServers_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles listServers.SelectedIndexChanged

        Try

            Dim oServers As List(Of clsServer) = LoadServers()

            Me.listDaemons.ClearSelection()

            Dim CurrentServer As clsServer = oServers.Find(Function(x) x.Server = listServers.SelectedValue)
            If Not CurrentServer Is Nothing Then
                ' Concatenating with "" turns a Nothing Daemons value into "", so Split still
                ' returns one empty element, which the loop skips.
                Dim strUnits() As String = String.Concat(CurrentServer.Daemons, "").ToString().Split(":"c)

                For i As Integer = 0 To strUnits.Length - 1
                    ' Each stored position is matched by item text: "3" is padded to "03" and
                    ' ticks the item "D03". If no item has that text, FindByText returns Nothing
                    ' and the exception reaches the Catch.
                    If strUnits(i) <> "" Then listDaemons.Items.FindByText("D" & strUnits(i).PadLeft(2, "0"c)).Selected = True
                Next
            Else
                CurrentServer = New clsServer With {.Server = Me.listServers.SelectedValue, .Daemons = ""}
                oServers.Add(CurrentServer)
                SaveServers(oServers)
            End If

            ' The "SERVER" entry cannot be removed; any other selection turns on the remove
            ' button.
            Me.cmdServersRemove.Enabled = (Me.listServers.SelectedItem.Text <> "SERVER")

        Catch ex As Exception
            ShowMessage(ex.Message, "Error", True)
        End Try

    End Sub

    ''' <summary>
    ''' Clears the ticks and empties the stored daemons for the selected server; a server with no
    ''' entry gets none added.
    ''' </summary>
    Protected Sub cmdClearDaemons_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClearDaemons.Click

        Me.listDaemons.ClearSelection()

        'remove daemon from list
        Dim oServers As List(Of clsServer) = LoadServers()
        Dim CurrentServer As clsServer = oServers.Find(Function(x) x.Server = listServers.SelectedValue)
        If Not CurrentServer Is Nothing Then
            CurrentServer.Daemons = ""
            SaveServers(oServers)
        End If

    End Sub

    ''' <summary>
    ''' Adds a server name in upper case unless it already exists (compared case-insensitively),
    ''' then writes the full list of names to the database.
    ''' </summary>
    Private Sub cmdServerNewOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdServerNewOK.Click
        Dim var_SQLConnection As SqlConnection = Nothing
        Dim var_SQLCommand As SqlCommand
        Try
            For Each existingItem As ListItem In listServers.Items
                If existingItem.Text.ToUpper = txtServerNewName.Text.ToUpper() Then
                    ShowMessage("ConnectionPoint already exists", "New ConnectionPoint", True)
                    ' Exit Try skips the add and the update, but the Finally block still runs and
                    ' clears the name box.
                    Exit Try
                End If
            Next
            listServers.Items.Add(New ListItem(Me.txtServerNewName.Text.ToUpper()))
            Dim strServer As String = ""
            For Each lItem As ListItem In listServers.Items
                ' The names are joined with a colon after each one, skipping "SERVER", for example
                ' "SRV1:SRV2:".
                If lItem.Text <> "SERVER" Then strServer = strServer & lItem.Text & ":"
            Next lItem
            var_SQLConnection = New SqlConnection(ConfigurationManager.ConnectionStrings("var_ConnectionString").ConnectionString)
            var_SQLConnection.Open()
            ' With no WHERE clause, every row of dbSecGroups gets the same loadedServers value.
            var_SQLCommand = New SqlCommand("UPDATE dbSecGroups SET loadedServers=@loadedServers", var_SQLConnection)
            var_SQLCommand.Parameters.AddWithValue("@loadedServers", strServer)
            ' The new name is only added to the session list later, when
            ' listServers_SelectedIndexChanged first sees it selected.
            Dim i As Integer = var_SQLCommand.ExecuteNonQuery()
        Catch ex As Exception
            ShowMessage(ex.Message, "New ConnectionPoint", True)
        Finally
            txtServerNewName.Text = ""
            If var_SQLConnection IsNot Nothing Then
                var_SQLConnection.Close()
                var_SQLConnection.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Removes the selected server from the list and writes the remaining names, except "SERVER",
    ''' to every dbSecGroups row. Its entry in Session("Servers") is left as it is.
    ''' </summary>
    Private Sub cmdServerRemoveOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdServerRemoveOK.Click
        Dim var_SQLConnection As SqlConnection = Nothing
        Dim var_SQLCommand As SqlCommand
        Try
            listServers.Items.Remove(Me.listServers.SelectedItem)
            Dim strServer As String = ""
            For Each lItem As ListItem In listServers.Items
                If lItem.Text <> "SERVER" Then
                    strServer = strServer & lItem.Text & ":"
                End If
            Next lItem
            var_SQLConnection = New SqlConnection(ConfigurationManager.ConnectionStrings("var_ConnectionString").ConnectionString)
            var_SQLConnection.Open()
            var_SQLCommand = New SqlCommand("UPDATE dbSecGroups SET loadedServers=@loadedServers", var_SQLConnection)
            var_SQLCommand.Parameters.AddWithValue("@loadedServers", strServer)
            Dim i As Integer = var_SQLCommand.ExecuteNonQuery()
        Catch ex As Exception
            ShowMessage(ex.Message, "Remove ConnectionPoint", True)
        Finally
            txtServerNewName.Text = ""

            If var_SQLConnection IsNot Nothing Then
                var_SQLConnection.Close()
                var_SQLConnection.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Writes the list as "name@daemons#" for each server, for example "SRV1@1:3#SRV2@#"; an empty
    ''' list leaves "".
    ''' </summary>
    Private Sub SaveServers(ByVal lServers As List(Of clsServer))

        Session("Servers") = ""

        For Each oServer As clsServer In lServers
            Session("Servers") &= oServer.Server & "@" & oServer.Daemons & "#"
        Next

    End Sub

    ''' <summary>
    ''' Parses what SaveServers wrote. Empty pieces, such as the one after the final "#", are
    ''' skipped. Session("Servers") must already be set, because calling ToString on Nothing throws.
    ''' </summary>
    Private Function LoadServers() As List(Of clsServer)

        Dim oServers As New List(Of clsServer)

        Dim strServers() As String = Session("Servers").ToString().Split("#"c)

        For Each s As String In strServers
            If s <> "" Then
                ' Each piece must contain "@"; without it, index 1 is out of range and the
                ' exception goes to the caller's Catch.
                oServers.Add(New clsServer With {.Server = s.Split("@"c)(0), .Daemons = s.Split("@"c)(1)})
            End If
        Next

        Return oServers

    End Function

#End Region

#End Region

End Class
