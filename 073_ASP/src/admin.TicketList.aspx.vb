' Handles the admin page's property-manager group and ticket panels, reading and writing the
' dsPMgroups and dsTickets tables through the myRemoteMonitoring connection string. Each database
' method opens its own connection and runs parameterised commands. Each closes its reader and
' connection in Finally, so a failed query still releases them. The ticket methods key their
' commands on the text of the item selected in lbTickets, so a ticket must be selected first.
' Database errors are caught and passed to ShowMessage with a panel key rather than propagating.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports System.Web.UI.WebControls

Partial Class Admin
    Inherits System.Web.UI.Page

#Region "Prop Manager"
    ''' <summary>
    ''' Looks up the dsPMgroups row named strGroup and, if one exists, enables the group's buttons
    ''' and marks each of its stored servers in listPMgroupsServers; when no row matches, the
    ''' controls are left as they were.
    ''' </summary>
    Private Sub LoadPMgroupData(ByVal strGroup As String)

        Dim sqlConnection1 As SqlConnection = Nothing
        Dim myserver As String
        Dim myReader As SqlDataReader = Nothing

        Try

            Dim cmd As New SqlClient.SqlCommand

            sqlConnection1 = New SqlConnection(System.Configuration.ConfigurationManager.ConnectionStrings("myRemoteMonitoring").ConnectionString)

            sqlConnection1.Open()

            cmd = New SqlClient.SqlCommand("SELECT * FROM [dsPMgroups] WHERE [Groupname] = @Groupname", sqlConnection1)
            cmd.Parameters.AddWithValue("@Groupname", strGroup)
            myReader = cmd.ExecuteReader()

            If (myReader.Read()) Then

                cmdPMgroupRemove.Enabled = True
                cmdPMgroupRename.Enabled = True
                cmdPMgroupEdit.Enabled = True
                cmdPMgroupSave.Enabled = True
                listPMgroupsServers.Enabled = True

                ' Clearing first means only this group's servers end up selected, not ones left
                ' over from a previously loaded group.
                listPMgroupsServers.ClearSelection()

                ' Concatenating with "" turns a null column into an empty string, so a group with
                ' no servers skips the loop.
                If myReader("serverlist") & "" <> "" Then
                    ' The server list is pipe-delimited, e.g. "web1||db2" splits into "web1", ""
                    ' and "db2"; the empty piece is skipped below.
                    Dim myserverArray As String() = (myReader("serverlist") & "").ToString.Split(New Char() {"|"c})
                    For Each myserver In myserverArray
                        If myserver <> "" Then
                            Dim listItemX As New ListItem(myserver)
                            ' Contains compares ListItem text and value, and the new item's value
                            ' equals its text, so only a list entry whose value and text both
                            ' match is selected; stored servers not present in the list are
                            ' ignored.
                            If listPMgroupsServers.Items.Contains(listItemX) Then
                                listPMgroupsServers.Items.FindByText(myserver).Selected = True
                            End If
                        End If
                    Next
                End If

                listPMgroupsServers.Enabled = True

            End If

        Catch ex As Exception
            ShowMessage(ex.Message, "mytoplogy", True)
        Finally
            ' The reader is closed before its connection, and each is checked for Nothing because
            ' the failure may have happened before it was created.
            If myReader IsNot Nothing Then
                myReader.Close()
            End If
            If sqlConnection1 IsNot Nothing Then
                sqlConnection1.Close()
                sqlConnection1.Dispose()
            End If
        End Try

    End Sub
#End Region

#Region "Tickets"

    Protected Sub lbTickets_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbTickets.SelectedIndexChanged
        ' The selected item's text is the TicketID; this handler needs an item to be selected.
        LoadTicketData(lbTickets.SelectedItem.Text)
    End Sub

    ''' <summary>
    ''' Deletes the dsTickets row whose TicketID equals the selected item text, then reloads the
    ''' ticket list so the entry disappears. The affected-row count is not checked, so "Deleted" is
    ''' shown even when no row matched.
    ''' </summary>
    Protected Sub cmdTicketRemoveOK_Click(sender As Object, e As EventArgs) Handles cmdTicketRemoveOK.Click
        Dim sqlConnection1 As SqlConnection = Nothing

        Try

            Dim cmd As New SqlClient.SqlCommand
            Dim returnValue As Integer


            sqlConnection1 = New SqlConnection(System.Configuration.ConfigurationManager.ConnectionStrings("myRemoteMonitoring").ConnectionString)
            sqlConnection1.Open()

            cmd = New SqlClient.SqlCommand("DELETE FROM [dsTickets] WHERE [TicketID] = @TicketID", sqlConnection1)
            cmd.Parameters.AddWithValue("@TicketID", lbTickets.SelectedItem.Text)
            returnValue = cmd.ExecuteNonQuery()

            LoadTickets()
            ShowMessage("Deleted", "mytickets", False)


        Catch ex As Exception
            ShowMessage(ex.Message, "mytickets", True)
        Finally
            If sqlConnection1 IsNot Nothing Then
                sqlConnection1.Close()
                sqlConnection1.Dispose()
            End If
        End Try

    End Sub

    Protected Sub chkTicketEnabled_CheckedChanged(sender As Object, e As EventArgs) Handles chkTicketEnabled.CheckedChanged
        Dim sqlConnection1 As SqlConnection = Nothing

        Try

            Dim cmd As New SqlClient.SqlCommand
            Dim returnValue As Integer

            sqlConnection1 = New SqlConnection(System.Configuration.ConfigurationManager.ConnectionStrings("myRemoteMonitoring").ConnectionString)

            sqlConnection1.Open()

            Dim strUPdateCMD As String

            ' The stored flag is the inverse of the checkbox: checked writes disable = 0 and
            ' unchecked writes disable = 1.
            If chkTicketEnabled.Checked = True Then
                strUPdateCMD = "UPDATE [dsTickets] SET [disable] = 0 WHERE [TicketID] = @TicketID"
            Else
                strUPdateCMD = "UPDATE [dsTickets] SET [disable] = 1 WHERE [TicketID] = @TicketID"
            End If

            cmd = New SqlClient.SqlCommand(strUPdateCMD, sqlConnection1)
            cmd.Parameters.AddWithValue("@TicketID", lbTickets.SelectedItem.Text)
            returnValue = cmd.ExecuteNonQuery()

        Catch ex As Exception
            ShowMessage(ex.Message, "mytickets", True)
        Finally
            If sqlConnection1 IsNot Nothing Then
                sqlConnection1.Close()
                sqlConnection1.Dispose()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Writes the interactive flag straight from the checkbox (checked = 1, unchecked = 0) for the
    ''' selected ticket, with no reload afterward.
    ''' </summary>
    Protected Sub chkTicketInteractive_CheckedChanged(sender As Object, e As EventArgs) Handles chkTicketInteractive.CheckedChanged
        Dim sqlConnection1 As SqlConnection = Nothing

        Try

            Dim cmd As New SqlClient.SqlCommand
            Dim returnValue As Integer

            sqlConnection1 = New SqlConnection(System.Configuration.ConfigurationManager.ConnectionStrings("myRemoteMonitoring").ConnectionString)

            sqlConnection1.Open()

            Dim strUPdateCMD As String

            If chkTicketInteractive.Checked = True Then
                strUPdateCMD = "UPDATE [dsTickets] SET [interactive] = 1 WHERE [TicketID] = @TicketID"
            Else
                strUPdateCMD = "UPDATE [dsTickets] SET [interactive] = 0 WHERE [TicketID] = @TicketID"
            End If

            cmd = New SqlClient.SqlCommand(strUPdateCMD, sqlConnection1)
            cmd.Parameters.AddWithValue("@TicketID", lbTickets.SelectedItem.Text)
            returnValue = cmd.ExecuteNonQuery()

        Catch ex As Exception
            ShowMessage(ex.Message, "mytickets", True)
        Finally
            If sqlConnection1 IsNot Nothing Then
                sqlConnection1.Close()
                sqlConnection1.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' These buttons become usable only once a variable is picked; cmdVariableRemoveOK disables
    ''' them again after a removal.
    ''' </summary>
    Protected Sub lbVariables_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbVariables.SelectedIndexChanged
        cmdVariableRemove.Enabled = True
        cmdVariableEdit.Enabled = True
        cmdVariablesMoveUP.Enabled = True
        cmdVariablesMoveDOWN.Enabled = True

    End Sub

    ''' <summary>
    ''' Removes a variable from the selected ticket. It reads the ticket's Variable column and
    ''' rebuilds it without the matching entry. It writes the result back and drops the item from
    ''' lbVariables.
    ''' </summary>
    Protected Sub cmdVariableRemoveOK_Click(sender As Object, e As EventArgs) Handles cmdVariableRemoveOK.Click
        Dim sqlConnection1 As SqlConnection = Nothing
        Dim myReader As SqlDataReader = Nothing
        Try

            Dim cmd As New SqlClient.SqlCommand

            sqlConnection1 = New SqlConnection(System.Configuration.ConfigurationManager.ConnectionStrings("myRemoteMonitoring").ConnectionString)

            sqlConnection1.Open()

            cmd = New SqlClient.SqlCommand("SELECT * FROM [dsTickets] WHERE [TicketID] = @TicketID", sqlConnection1)
            cmd.Parameters.AddWithValue("@TicketID", lbTickets.SelectedItem.Text)
            myReader = cmd.ExecuteReader()

            If (myReader.Read()) Then

                Dim variableArray As String()
                Dim variable As String
                Dim variableNAME As String
                Dim variableTITLE As String
                Dim variableVALUE As String
                Dim variableDEFAULT As String
                Dim variableDESCRIPTION As String
                Dim variableTYPE As String
                Dim variableOPTIONS As String
                Dim tmplist As String = ""


                ' Entries are separated by "|~|", and each entry's fields by "#|#", in the order
                ' title, name, value, description, type and options.
                variableArray = Split(myReader("Variable") & "", "|~|", -1, CompareMethod.Text)

                For Each variable In variableArray
                    If variable <> "" Then

                        ' An entry with fewer than six fields throws an index error here, which
                        ' the Catch reports without updating the row.
                        variableTITLE = Split(variable, "#|#", -1, CompareMethod.Text)(0)
                        variableNAME = Split(variable, "#|#", -1, CompareMethod.Text)(1)
                        variableVALUE = Split(variable, "#|#", -1, CompareMethod.Text)(2)
                        variableDEFAULT = "NO DEFAULT"
                        If variableVALUE.Contains("<|>") Then
                            ' The greedy match takes everything between the first and last "<|>".
                            ' For example "abc<|>5<|>" gives default "5" and leaves the value
                            ' "abc<|><|>", with the markers kept.
                            variableDEFAULT = Text.RegularExpressions.Regex.Match(variableVALUE, "(?<=<\|>).*(?=<\|>)").Value
                            variableVALUE = Text.RegularExpressions.Regex.Replace(variableVALUE, "(?<=<\|>).*(?=<\|>)", "")
                        End If
                        variableDESCRIPTION = Split(variable, "#|#", -1, CompareMethod.Text)(3)
                        variableTYPE = Split(variable, "#|#", -1, CompareMethod.Text)(4)
                        variableOPTIONS = Split(variable, "#|#", -1, CompareMethod.Text)(5)

                        ' Entries are kept only when their stripped value differs from the
                        ' selected list text, so every entry with that value is dropped together.
                        If variableVALUE <> lbVariables.SelectedItem.Text Then
                            ' The rebuilt entry reuses the original third field, so any default
                            ' between "<|>" markers survives. Each entry ends with "|~|", and
                            ' removing the last variable leaves an empty string.
                            tmplist += variableTITLE & "#|#" & variableNAME & "#|#" & Split(variable, "#|#", -1, CompareMethod.Text)(2) & "#|#" & variableDESCRIPTION & "#|#" & variableTYPE & "#|#" & variableOPTIONS & "|~|"
                        End If
                    End If
                Next

                ' The reader must be closed before another command can run on the same connection.
                myReader.Close()

                cmd = New SqlClient.SqlCommand("UPDATE [dsTickets] SET [Variable] = @Variable WHERE [TicketID] = @TicketID", sqlConnection1)
                cmd.Parameters.AddWithValue("@Variable", tmplist)
                cmd.Parameters.AddWithValue("@TicketID", lbTickets.SelectedItem.Text)
                Dim tmp As Integer = cmd.ExecuteNonQuery()

                ' The list box is updated in place rather than reloaded from the database.
                lbVariables.Items.Remove(lbVariables.SelectedItem)
                cmdVariableRemove.Enabled = False
                cmdVariableEdit.Enabled = False
                cmdVariablesMoveUP.Enabled = False
                cmdVariablesMoveDOWN.Enabled = False

                ShowMessage("Removed", "myvariables", False)

            End If

        Catch ex As Exception
            ShowMessage(ex.Message, "myvariables", True)
        Finally
            If myReader IsNot Nothing Then
                myReader.Close()
            End If
            If sqlConnection1 IsNot Nothing Then
                sqlConnection1.Close()
                sqlConnection1.Dispose()
            End If
        End Try

    End Sub


#End Region

End Class
