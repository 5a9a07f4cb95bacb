' Code-behind for an admin page that manages ticket templates and process monitor server records
' in the ComPost SQL database. Each event handler opens its own SqlConnection from the
' ComPostConnectionString setting and closes it and any reader in a Finally block. Errors are
' caught and shown through ShowMessage rather than thrown to the page. The ticket handlers read a
' ticket's Variables text, which is one line per variable with tab-separated fields. They rebuild
' that text in a new order, write it back and refresh lbVariables. The server handlers use
' txtPMserverNewName.Enabled to tell an add from an edit.
Imports Microsoft
Imports System.ComponentModel
Imports System.Configuration
Imports System.Data.SqlClient
Imports System.Drawing
Imports System.Text
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Security.Cryptography
Imports System.ServiceProcess
Imports System.Web.Security
Imports System.Web.Services.Protocols

Partial Class Admin
    Inherits System.Web.UI.Page

#Region "Manager Tickets"

    ''' <summary>
    ''' Copies the ticket selected in lbTickets to a new Tickets row with the name and description
    ''' typed by the user, keeping the source's Class and Variables. It then reloads the list and
    ''' selects and loads the copy.
    ''' </summary>
    Protected Sub cmdTicketCopyOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTicketCopyOK.Click
        Dim SQLconnection As SqlConnection = Nothing
        Dim DR As SqlClient.SqlDataReader = Nothing
        Try
            Dim SQLcommand As New SqlClient.SqlCommand
            SQLconnection = New SqlConnection(ConfigurationManager.ConnectionStrings("ComPostConnectionString").ConnectionString)
            SQLconnection.Open()


            'check if name already exists! No doubles
            For Each lstr As ListItem In lbTickets.Items
                ' Duplicate check against the listbox ignores case by upper-casing both sides, so
                ' "Abc" and "ABC" count as the same name.
                If txtTicketCopyName.Text.ToUpper = lstr.Text.ToUpper Then
                    'nieuwe naam bestaat al in listbox
                    ShowMessage("Kan ticket niet opslaan. Deze naam bestaat al!", "Naam bestaat al!", True)
                    ' Exit Sub still runs the Finally block, so the name and description boxes are
                    ' cleared even when the copy is refused.
                    Exit Sub
                End If
            Next

            'check if name already exists in DB! No doubles
            SQLcommand = New SqlClient.SqlCommand("SELECT TOP 1 * FROM [Tickets] WHERE [Name] = @Name", SQLconnection)
            ' The source row is looked up by the selected ticket's name. With nothing selected,
            ' SelectedItem is Nothing, and the NullReferenceException ends up in the Catch.
            SQLcommand.Parameters.AddWithValue("@Name", Me.lbTickets.SelectedItem.Text)
            DR = SQLcommand.ExecuteReader
            If DR.Read = True Then
                Dim strClass As String = DR("Class").ToString
                Dim strVariables As String = DR("Variables").ToString
                ' The reader must be closed before the INSERT, because the connection cannot run a
                ' second command while a reader is open on it.
                DR.Close()
                SQLcommand = New SqlClient.SqlCommand("INSERT INTO [Tickets] ([Name], [Description], [Class], [Variables]) VALUES (@Name, @Description, @Class, @Variables)", SQLconnection)
                SQLcommand.Parameters.AddWithValue("@Name", txtTicketCopyName.Text)
                SQLcommand.Parameters.AddWithValue("@Description", txtTicketCopyDescription.Text)
                SQLcommand.Parameters.AddWithValue("@Class", strClass)
                SQLcommand.Parameters.AddWithValue("@Variables", strVariables)
                Dim aff As Integer = SQLcommand.ExecuteNonQuery
            End If

            ' The list is reloaded before it is assigned, so the new name exists as an item when
            ' lbTickets.Text selects it.
            LoadTickets()

            ' Setting Text on a ListControl selects the item whose value matches, which highlights
            ' the new copy.
            lbTickets.Text = txtTicketCopyName.Text

            LoadTicketData(txtTicketCopyName.Text)

            ShowMessage("Template succesvol Opgeslagen!", "Opgeslagen", False)

        Catch ex As Exception

            ShowMessage(ex.Message, "Opgeslagen", True)

        Finally
            txtTicketCopyName.Text = ""
            txtTicketCopyDescription.Text = ""
            If DR IsNot Nothing Then
                DR.Close()
            End If
            If SQLconnection IsNot Nothing Then
                SQLconnection.Close()
                SQLconnection.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Parses the selected ticket's Variables into a keyed Collection and reorders it with
    ''' SortVariables. It writes the result back to the Tickets row and rebuilds lbVariables in that
    ''' order.
    ''' </summary>
    Protected Sub cmdVariableSort_Click(sender As Object, e As EventArgs) Handles cmdVariableSort.Click
        Dim SQLconnection As SqlConnection = Nothing
        Dim DR As SqlClient.SqlDataReader = Nothing
        ' A VB Collection keyed by strName, so two variables with the same name make Add throw.
        ' The Catch reports it and the row is left unchanged.
        Dim clsTempVariables As New Collection
        Try
            Dim SQLcommand As New SqlClient.SqlCommand
            SQLconnection = New SqlConnection(ConfigurationManager.ConnectionStrings("ComPostConnectionString").ConnectionString)
            SQLconnection.Open()

            SQLcommand = New SqlClient.SqlCommand("SELECT TOP 1 * FROM [Tickets] WHERE [Name] = @Name", SQLconnection)
            SQLcommand.Parameters.AddWithValue("@Name", Me.lbTickets.SelectedItem.Text)
            DR = SQLcommand.ExecuteReader
            If DR.Read = True Then

                ' Appending "" turns a DBNull column into an empty string. Splitting on CrLf
                ' yields one entry per variable, and the blank trailing entry left by the final
                ' CrLf is skipped below.
                Dim variables() As String = Split(DR("Variables") & "", vbCrLf, , vbTextCompare)

                For Each variable As String In variables
                    If variable <> "" Then
                        Dim clsVariable As New clsVariable

                        With clsVariable
                            ' Each line needs at least six tab-separated fields (type, caption,
                            ' name, help, data, multiselect). Fewer makes an index out of range,
                            ' which aborts the whole handler before anything is saved.
                            .strType = Split(variable, vbTab, , vbTextCompare)(0)
                            .strCaption = Split(variable, vbTab, , vbTextCompare)(1)
                            .strName = Split(variable, vbTab, , vbTextCompare)(2)
                            .strWidth = ""

                            ' The name field may carry a width after a semicolon. For "Amount;80"
                            ' the width becomes "80" and the name "Amount". Text after a second
                            ' semicolon is dropped.
                            If .strName.Contains(";") Then
                                .strWidth = Split(.strName, ";", , vbTextCompare)(1)
                                .strName = Split(.strName, ";", , vbTextCompare)(0)
                            End If

                            .strHelp = Split(variable, vbTab, , vbTextCompare)(3)
                            .strData = Split(variable, vbTab, , vbTextCompare)(4)
                            .strMultiSelect = Split(variable, vbTab, , vbTextCompare)(5)
                        End With

                        ' The variable name doubles as the collection key, which is why duplicate
                        ' names fail here.
                        clsTempVariables.Add(clsVariable, clsVariable.strName, , )

                    End If
                Next
                DR.Close()

                ' The Collection returned by SortVariables replaces the local one. Its order is
                ' the order the variables are written back in.
                clsTempVariables = SortVariables(clsTempVariables)


                'Clear variables
                Dim strVariables As String = ""
                lbVariables.Items.Clear()

                For Each clsVariable As clsVariable In clsTempVariables
                    ' Rebuilds a line in the same format it was parsed from. The ";" is always
                    ' written, so a name saved without a width comes back as "Name;" with an empty
                    ' width.
                    strVariables = strVariables & clsVariable.strType & vbTab & clsVariable.strCaption & vbTab & clsVariable.strName & ";" & clsVariable.strWidth & vbTab & clsVariable.strHelp & vbTab & clsVariable.strData & vbTab & clsVariable.strMultiSelect & vbCrLf
                    'Add Variables to variable listbox
                    lbVariables.Items.Add(clsVariable.strName)
                Next

                'Save variables to Ticket table
                SQLcommand = New SqlClient.SqlCommand("UPDATE [Tickets] SET [Variables] = @Variables WHERE [Name] = @Name", SQLconnection)
                ' The UPDATE matches on the selected ticket name again. Every row with that name
                ' gets the same Variables text.
                SQLcommand.Parameters.AddWithValue("@Variables", strVariables)
                SQLcommand.Parameters.AddWithValue("@Name", Me.lbTickets.SelectedItem.Text)
                Dim aff As Integer = SQLcommand.ExecuteNonQuery
            End If

            ShowMessage("Successfully sorted Variables", "Opgeslagen", False)

        Catch ex As Exception

            ShowMessage(ex.Message, "Opgeslagen", True)

        Finally
            If DR IsNot Nothing Then
                DR.Close()
            End If
            If SQLconnection IsNot Nothing Then
                SQLconnection.Close()
                SQLconnection.Dispose()
            End If
            clsTempVariables = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Moves the variable selected in lbVariables one place up within the selected ticket's
    ''' Variables, saves the new order and reselects the moved entry.
    ''' </summary>
    Protected Sub cmdVariablesMoveUP_Click(sender As Object, e As EventArgs) Handles cmdVariablesMoveUP.Click
        Dim SQLconnection As SqlConnection = Nothing
        Dim DR As SqlClient.SqlDataReader = Nothing
        Dim clsTempVariables As New List(Of clsVariable)
        Try
            ' The selected variable name is read first. If nothing is selected, the handler fails
            ' before any database work.
            Dim variableToMove As String = lbVariables.SelectedItem.Text

            Dim SQLcommand As New SqlClient.SqlCommand
            SQLconnection = New SqlConnection(ConfigurationManager.ConnectionStrings("ComPostConnectionString").ConnectionString)
            SQLconnection.Open()

            SQLcommand = New SqlClient.SqlCommand("SELECT TOP 1 * FROM [Tickets] WHERE [Name] = @Name", SQLconnection)
            SQLcommand.Parameters.AddWithValue("@Name", Me.lbTickets.SelectedItem.Text)
            DR = SQLcommand.ExecuteReader
            If DR.Read = True Then

                Dim variables() As String = Split(DR("Variables") & "", vbCrLf, , vbTextCompare)

                For Each variable As String In variables
                    If variable <> "" Then
                        Dim clsVariable As New clsVariable

                        With clsVariable
                            .strType = Split(variable, vbTab, , vbTextCompare)(0)
                            .strCaption = Split(variable, vbTab, , vbTextCompare)(1)
                            .strName = Split(variable, vbTab, , vbTextCompare)(2)
                            .strWidth = ""

                            If .strName.Contains(";") Then
                                .strWidth = Split(.strName, ";", , vbTextCompare)(1)
                                .strName = Split(.strName, ";", , vbTextCompare)(0)
                            End If

                            .strHelp = Split(variable, vbTab, , vbTextCompare)(3)
                            .strData = Split(variable, vbTab, , vbTextCompare)(4)
                            .strMultiSelect = Split(variable, vbTab, , vbTextCompare)(5)
                        End With

                        clsTempVariables.Add(clsVariable)

                    End If
                Next
                DR.Close()

                'Sort variables
                For i As Integer = 1 To clsTempVariables.Count - 1
                    ' The loop starts at index 1, so the first variable, or a name that is not
                    ' found, leaves the order unchanged. Only the first match moves.
                    If clsTempVariables(i).strName = variableToMove Then
                        ' Inserting a copy one slot earlier shifts the original to i+1, which is
                        ' then removed. For [A,B,C] moving B: insert gives [B,A,B,C], and
                        ' RemoveAt(2) gives [B,A,C].
                        clsTempVariables.Insert(i - 1, clsTempVariables(i))
                        clsTempVariables.RemoveAt(i + 1)
                        Exit For
                    End If
                Next i


                'Clear variables
                Dim strVariables As String = ""
                lbVariables.Items.Clear()

                For Each clsVariable As clsVariable In clsTempVariables
                    strVariables = strVariables & clsVariable.strType & vbTab & clsVariable.strCaption & vbTab & clsVariable.strName & ";" & clsVariable.strWidth & vbTab & clsVariable.strHelp & vbTab & clsVariable.strData & vbTab & clsVariable.strMultiSelect & vbCrLf
                    'Add Variables to variable listbox
                    Dim litem As New ListItem
                    litem.Text = clsVariable.strName
                    ' The moved item is reselected after the rebuild, so pressing the button again
                    ' keeps moving the same variable.
                    If clsVariable.strName = variableToMove Then
                        litem.Selected = True
                    End If
                    lbVariables.Items.Add(litem)
                Next

                'Save variables to Ticket table
                SQLcommand = New SqlClient.SqlCommand("UPDATE [Tickets] SET [Variables] = @Variables WHERE [Name] = @Name", SQLconnection)
                SQLcommand.Parameters.AddWithValue("@Variables", strVariables)
                SQLcommand.Parameters.AddWithValue("@Name", Me.lbTickets.SelectedItem.Text)
                Dim aff As Integer = SQLcommand.ExecuteNonQuery
            End If

        Catch ex As Exception

            ShowMessage(ex.Message, "Error moving variable", True)

        Finally
            If DR IsNot Nothing Then
                DR.Close()
            End If
            If SQLconnection IsNot Nothing Then
                SQLconnection.Close()
                SQLconnection.Dispose()
            End If
            clsTempVariables = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Moves the selected variable one place down. It uses the same parse, rebuild, reselect and
    ''' save sequence as the move-up handler.
    ''' </summary>
    Protected Sub cmdVariablesMoveDOWN_Click(sender As Object, e As EventArgs) Handles cmdVariablesMoveDOWN.Click
        Dim SQLconnection As SqlConnection = Nothing
        Dim DR As SqlClient.SqlDataReader = Nothing
        Dim clsTempVariables As New List(Of clsVariable)
        Try
            Dim variableToMove As String = lbVariables.SelectedItem.Text

            Dim SQLcommand As New SqlClient.SqlCommand
            SQLconnection = New SqlConnection(ConfigurationManager.ConnectionStrings("ComPostConnectionString").ConnectionString)
            SQLconnection.Open()

            SQLcommand = New SqlClient.SqlCommand("SELECT TOP 1 * FROM [Tickets] WHERE [Name] = @Name", SQLconnection)
            SQLcommand.Parameters.AddWithValue("@Name", Me.lbTickets.SelectedItem.Text)
            DR = SQLcommand.ExecuteReader
            If DR.Read = True Then

                Dim variables() As String = Split(DR("Variables") & "", vbCrLf, , vbTextCompare)

                For Each variable As String In variables
                    If variable <> "" Then
                        Dim clsVariable As New clsVariable

                        With clsVariable
                            .strType = Split(variable, vbTab, , vbTextCompare)(0)
                            .strCaption = Split(variable, vbTab, , vbTextCompare)(1)
                            .strName = Split(variable, vbTab, , vbTextCompare)(2)
                            .strWidth = ""

                            If .strName.Contains(";") Then
                                .strWidth = Split(.strName, ";", , vbTextCompare)(1)
                                .strName = Split(.strName, ";", , vbTextCompare)(0)
                            End If

                            .strHelp = Split(variable, vbTab, , vbTextCompare)(3)
                            .strData = Split(variable, vbTab, , vbTextCompare)(4)
                            .strMultiSelect = Split(variable, vbTab, , vbTextCompare)(5)
                        End With

                        clsTempVariables.Add(clsVariable)

                    End If
                Next
                DR.Close()

                'Sort variables
                For i As Integer = 0 To clsTempVariables.Count - 2
                    ' The loop stops at Count-2, so the last variable cannot move down.
                    If clsTempVariables(i).strName = variableToMove Then
                        ' The copy is inserted two slots ahead, past the next item, before the
                        ' original at i is removed. For [A,B,C] moving A: insert gives [A,B,A,C],
                        ' and RemoveAt(0) gives [B,A,C].
                        clsTempVariables.Insert(i + 2, clsTempVariables(i))
                        clsTempVariables.RemoveAt(i)
                        Exit For
                    End If
                Next i


                'Clear variables
                Dim strVariables As String = ""
                lbVariables.Items.Clear()

                For Each clsVariable As clsVariable In clsTempVariables
                    strVariables = strVariables & clsVariable.strType & vbTab & clsVariable.strCaption & vbTab & clsVariable.strName & ";" & clsVariable.strWidth & vbTab & clsVariable.strHelp & vbTab & clsVariable.strData & vbTab & clsVariable.strMultiSelect & vbCrLf
                    'Add Variables to variable listbox
                    Dim litem As New ListItem
                    litem.Text = clsVariable.strName
                    If clsVariable.strName = variableToMove Then
                        litem.Selected = True
                    End If
                    lbVariables.Items.Add(litem)
                Next

                'Save variables to Ticket table
                SQLcommand = New SqlClient.SqlCommand("UPDATE [Tickets] SET [Variables] = @Variables WHERE [Name] = @Name", SQLconnection)
                SQLcommand.Parameters.AddWithValue("@Variables", strVariables)
                SQLcommand.Parameters.AddWithValue("@Name", Me.lbTickets.SelectedItem.Text)
                Dim aff As Integer = SQLcommand.ExecuteNonQuery
            End If

        Catch ex As Exception

            ShowMessage(ex.Message, "Error moving variable", True)

        Finally
            If DR IsNot Nothing Then
                DR.Close()
            End If
            If SQLconnection IsNot Nothing Then
                SQLconnection.Close()
                SQLconnection.Dispose()
            End If
            clsTempVariables = Nothing
        End Try
    End Sub

    Protected Sub cmdClearTickets_Click(sender As Object, e As EventArgs) Handles cmdClearTickets.Click
        listTickets.ClearSelection()
    End Sub

    Protected Sub cmdClearFlowGroups_Click(sender As Object, e As EventArgs) Handles cmdClearFlowGroups.Click
        listFlowGroups.ClearSelection()
    End Sub

    ''' <summary>
    ''' True only when the value decrypted from the dtADWq4te app setting equals this machine's name
    ''' in upper case. A missing setting or a failed decrypt falls through to False.
    ''' </summary>
    Private Function CheckCompostLicense() As Boolean
        Try
            Return DecryptString128Bit(ConfigurationManager.AppSettings("dtADWq4te"), "LICENSE_KEY_PLACEHOLDER") = My.Computer.Name.ToUpper

        Catch ex As Exception

        End Try

        Return False
    End Function

    ''' <summary>
    ''' Same test as CheckCompostLicense, but it reads the tHBf0DF4BfFG app setting and uses its own
    ''' key.
    ''' </summary>
    Private Function CheckPaymentAnalyzeLicense() As Boolean
        Try
            Return DecryptString128Bit(ConfigurationManager.AppSettings("tHBf0DF4BfFG"), "PAYMENT_LICENSE_KEY_PLACEHOLDER") = My.Computer.Name.ToUpper

        Catch ex As Exception

        End Try

        Return False
    End Function

    Protected Sub cmdClearProcesMonitorServers_Click(sender As Object, e As EventArgs) Handles cmdClearProcesMonitorServers.Click
        listProcesMonitorServers.ClearSelection()
    End Sub

    Protected Sub cmdClearPaymentAnalyze_Click(sender As Object, e As EventArgs) Handles cmdClearPaymentAnalyze.Click
        listPaymentAnalyze.ClearSelection()
    End Sub

#End Region

#Region "ProcesMonitorServer"
    ''' <summary>
    ''' Saves the server form. While the name box is enabled it adds a new Computers row after a
    ''' duplicate check. When cmdPMserverEdit has disabled it, the handler updates description and
    ''' type by name.
    ''' </summary>
    Protected Sub cmdPMserverNewOK_Click(sender As Object, e As EventArgs) Handles cmdPMserverNewOK.Click
        Dim SQLconnection As SqlConnection = Nothing
        Dim DR As SqlClient.SqlDataReader = Nothing
        Try
            Dim SQLcommand As New SqlClient.SqlCommand
            SQLconnection = New SqlConnection(ConfigurationManager.ConnectionStrings("ComPostConnectionString").ConnectionString)

            SQLconnection.Open()

            If txtPMserverNewName.Enabled = True Then
                ' The duplicate check only looks at rows whose Type is 'ProcesMonitor'. The
                ' insert, however, stores whatever type is chosen in cmbPMserverType.
                SQLcommand = New SqlClient.SqlCommand("SELECT TOP 1 * FROM [Computers] WHERE [Type] = 'ProcesMonitor' AND [Name] = @Name", SQLconnection)
                SQLcommand.Parameters.AddWithValue("@Name", txtPMserverNewName.Text)
                DR = SQLcommand.ExecuteReader
                If DR.HasRows = True Then
                    ' On a duplicate the reader stays open and nothing is inserted. The Finally
                    ' block closes it.
                    ShowMessage("Dit process monitor server is al aanwezig!", "Bestaat al", True)
                Else
                    DR.Close()
                    SQLcommand = New SqlClient.SqlCommand("INSERT INTO [Computers] ([Name], [Description], [Type], [LastPing]) SELECT @Name, @Description, @Type, @LastPing", SQLconnection)
                    SQLcommand.Parameters.AddWithValue("@Name", txtPMserverNewName.Text)
                    SQLcommand.Parameters.AddWithValue("@Description", txtPMserverNewDescription.Text)
                    SQLcommand.Parameters.AddWithValue("@Type", cmbPMserverType.Text)
                    ' LastPing is written as a day-first text value formatted from the current
                    ' time, for example 05-03-2024 14:07:09.
                    SQLcommand.Parameters.AddWithValue("@LastPing", Format(Date.Now, "dd-MM-yyyy HH:mm:ss"))
                    Dim aff As Integer = SQLcommand.ExecuteNonQuery

                    'Reload PMservers
                    LoadProcesMonitorServers()

                    'Load server data
                    LoadPMserverData(txtPMserverNewName.Text)

                    listPMservers.Text = txtPMserverNewName.Text
                    txtPMserverNewName.Text = ""
                    txtPMserverNewDescription.Text = ""
                    cmbPMserverType.Text = "-"

                    ShowMessage("Server added", "Added", False)
                End If
            Else
                ' The update matches only on Name, without the Type filter used when the form was
                ' loaded.
                SQLcommand = New SqlClient.SqlCommand("UPDATE [Computers] SET [Description] = @Description, [Type] = @Type WHERE [Name] = @Name", SQLconnection)
                SQLcommand.Parameters.AddWithValue("@Description", txtPMserverNewDescription.Text)
                SQLcommand.Parameters.AddWithValue("@Type", cmbPMserverType.Text)
                SQLcommand.Parameters.AddWithValue("@Name", txtPMserverNewName.Text)
                Dim aff As Integer = SQLcommand.ExecuteNonQuery

                txtPMserverNewName.Text = ""
                txtPMserverNewDescription.Text = ""
                cmbPMserverType.Text = "-"

                ' Re-enabling the name box switches the form back to add mode for its next use.
                txtPMserverNewName.Enabled = True

                ShowMessage("Server updated", "Updated", False)
            End If

        Catch ex As Exception

            ShowMessage(ex.Message, "Adding", True)

        Finally
            If DR IsNot Nothing Then
                DR.Close()
            End If
            If SQLconnection IsNot Nothing Then
                SQLconnection.Close()
                SQLconnection.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Fills the server detail fields for the server picked in the list.
    ''' </summary>
    Protected Sub listPMservers_SelectedIndexChanged(sender As Object, e As EventArgs) Handles listPMservers.SelectedIndexChanged
        'Load server data
        LoadPMserverData(listPMservers.SelectedItem.Text)
    End Sub

    ''' <summary>
    ''' Writes the checkbox state to the Enabled column of the selected server as the text '1' or
    ''' '0'.
    ''' </summary>
    Protected Sub chkPMserverEnabled_CheckedChanged(sender As Object, e As EventArgs) Handles chkPMserverEnabled.CheckedChanged
        Dim SQLconnection As SqlConnection = Nothing
        Try
            Dim SQLcommand As New SqlClient.SqlCommand
            SQLconnection = New SqlConnection(ConfigurationManager.ConnectionStrings("ComPostConnectionString").ConnectionString)

            SQLconnection.Open()
            Dim strEnabled As String
            If chkPMserverEnabled.Checked = True Then
                strEnabled = "1"
            Else
                strEnabled = "0"
            End If

            ' strEnabled can only be "1" or "0", set just above. The server name goes in as a
            ' parameter.
            SQLcommand = New SqlClient.SqlCommand("UPDATE [Computers] SET [Enabled] = '" & strEnabled & "' WHERE [Name] = @Name", SQLconnection)
            SQLcommand.Parameters.AddWithValue("@Name", listPMservers.SelectedItem.Text)
            Dim aff As Integer = SQLcommand.ExecuteNonQuery

        Catch ex As Exception

            ShowMessage(ex.Message, "Processing Monitor Server Enabling/Disabling", True)

        Finally

            If SQLconnection IsNot Nothing Then
                SQLconnection.Close()
                SQLconnection.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the selected server and reloads the list. It shows no confirmation of its own.
    ''' </summary>
    Protected Sub cmdPMserverRemoveOK_Click(sender As Object, e As EventArgs) Handles cmdPMserverRemoveOK.Click
        Dim SQLconnection As SqlConnection = Nothing
        Try
            Dim SQLcommand As New SqlClient.SqlCommand
            SQLconnection = New SqlConnection(ConfigurationManager.ConnectionStrings("ComPostConnectionString").ConnectionString)

            SQLconnection.Open()

            ' Every Computers row with this name is deleted, whatever its Type.
            SQLcommand = New SqlClient.SqlCommand("DELETE [Computers] WHERE [Name] = @Name", SQLconnection)
            SQLcommand.Parameters.AddWithValue("@Name", listPMservers.SelectedItem.Text)
            SQLcommand.ExecuteNonQuery()

            'Reload PMservers
            LoadProcesMonitorServers()

            ShowMessage("Server removed", "Removed", False)

        Catch ex As Exception

            ShowMessage(ex.Message, "Removing", True)

        Finally

            If SQLconnection IsNot Nothing Then
                SQLconnection.Close()
                SQLconnection.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Loads the selected ProcesMonitor server into the add/edit popup and locks the name box,
    ''' which makes the next OK click perform an update instead of an insert. If no row matches, the
    ''' popup is not shown.
    ''' </summary>
    Protected Sub cmdPMserverEdit_Click(sender As Object, e As EventArgs) Handles cmdPMserverEdit.Click
        Dim SQLconnection As SqlConnection = Nothing
        Dim DR As SqlClient.SqlDataReader = Nothing
        Try
            Dim SQLcommand As New SqlClient.SqlCommand
            SQLconnection = New SqlConnection(ConfigurationManager.ConnectionStrings("ComPostConnectionString").ConnectionString)
            SQLconnection.Open()

            SQLcommand = New SqlClient.SqlCommand("SELECT TOP 1 * FROM [Computers] WHERE [Type] = 'ProcesMonitor' AND [Name] = @Name", SQLconnection)
            SQLcommand.Parameters.AddWithValue("@Name", listPMservers.SelectedItem.Text)
            DR = SQLcommand.ExecuteReader
            If DR.Read = True Then
                txtPMserverNewName.Text = listPMservers.SelectedItem.Text
                txtPMserverNewName.Enabled = False
                txtPMserverNewDescription.Text = DR("Description") & ""
                cmbPMserverType.Text = DR("Type") & ""
                ' The preview image path is built from the Type value, for example
                ' Scripts/img/ProcesMonitor.png.
                imgCategory.ImageUrl = "Scripts/img/" & DR("Type") & ".png"
                ModalPopupAddProcesMonitorServer.Show()
            End If

        Catch ex As Exception

            ShowMessage(ex.Message, "Processing Monitor Server editing", True)

        Finally
            If DR IsNot Nothing Then
                DR.Close()
            End If
            If SQLconnection IsNot Nothing Then
                SQLconnection.Close()
                SQLconnection.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Clears the popup fields and re-enables the name box, so a cancelled edit does not leave the
    ''' form stuck in update mode.
    ''' </summary>
    Protected Sub cmdPMserverNewCancel_Click(sender As Object, e As EventArgs) Handles cmdPMserverNewCancel.Click
        txtPMserverNewName.Text = ""
        txtPMserverNewName.Enabled = True
        txtPMserverNewDescription.Text = ""
        cmbPMserverType.Text = "-"
    End Sub


#End Region

End Class
