' Removes the billing rows that came from one imported payment file, with one click handler for
' each file channel on the PaymentAnalyze page. Each handler opens a connection from the "db"
' connection string and takes the file name from its own file dropdown. The text of the shared
' cmbType control then picks a query that collects distinct client numbers. For each number it
' deletes the billing rows whose first 17 characters of REC20_KID_Nr equal that number and whose
' filename equals the chosen file. It then drops the file from the dropdown, calls that dropdown's
' selection routine and shows a message; on an exception it shows the error instead, and Finally
' closes the reader and connection.
Imports System.Data.SqlClient

Imports System.IO
Imports System.Collections.Generic

Partial Public Class PaymentAnalyze
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Handles the BGC remove button; the BGC file dropdown supplies the file name and cmbType
    ''' decides which client numbers are gathered before any DELETE runs.
    ''' </summary>
    Private Sub cmdRemoveBGC_Click(sender As Object, e As EventArgs) Handles cmdRemoveBGC.Click
        Dim oConnection As SqlClient.SqlConnection = Nothing
        Dim oCommand As New SqlCommand
        Dim oCommand2 As New SqlCommand
        Dim oReader As SqlDataReader = Nothing
        Dim sSQL, sFilename, sClientNumbers As String
        Dim lstClientNumbers As List(Of String)

        Try
            oConnection = New SqlClient.SqlConnection(System.Configuration.ConfigurationManager.ConnectionStrings("db").ConnectionString)
            oConnection.Open()

            lstClientNumbers = New List(Of String)

            ' SelectedItem is Nothing when no file is chosen, so this line throws and the Catch
            ' below shows the error before any row has been deleted.
            sFilename = cmbFilesBGC.SelectedItem.Text

            ' The match is on exact text, so any other cmbType value runs no query and leaves the
            ' list empty. The loop below then deletes nothing, yet the file is still removed from
            ' the dropdown and the success message is still shown.
            Select Case cmbType.Text
                Case "BGC type"
                    ' Keeps numbers whose four characters starting at position 7 (1-based) differ
                    ' from '8200'; for a value such as ABCDEF8200123 the slice is 8200, so that
                    ' value is left out.
                    sSQL = "select distinct REC20_KID_Nr from billing " & _
                           "where substring(billing.REC20_KID_Nr,7,4) <> '8200'"
                    oCommand = New SqlCommand(sSQL, oConnection)
                    oReader = oCommand.ExecuteReader
                    Do While oReader.Read
                        lstClientNumbers.Add(oReader.Item("ClientNumber").ToString)
                    Loop
                    ' The reader has to be closed before the DELETE commands run, because a
                    ' SqlConnection without multiple active result sets refuses new commands while
                    ' a reader is open.
                    oReader.Close()

                Case "BGC 5020/5029"
                    ' This is the opposite of the filter above: only numbers whose characters 7 to
                    ' 10 equal '8200' are kept, and they are read from TransactionsBGC instead of
                    ' billing.
                    sSQL = "select distinct clientnumber from TransactionsBGC " & _
                           "where substring(ClientNumber,7,4) = '8200'"
                    oCommand = New SqlCommand(sSQL, oConnection)
                    oReader = oCommand.ExecuteReader
                    Do While oReader.Read
                        lstClientNumbers.Add(oReader.Item("ClientNumber").ToString)
                    Loop
                    oReader.Close()
            End Select

            ' Each DELETE commits on its own with no enclosing transaction. If an exception occurs
            ' partway through, the rows already deleted stay deleted and the dropdown update below
            ' is skipped.
            For Each sClientNumbers In lstClientNumbers
                ' substring(...,1,17) looks only at the first 17 characters of REC20_KID_Nr, so a
                ' row matches when those characters equal the client number exactly. Passing both
                ' values as parameters keeps them out of the SQL text.
                sSQL = "DELETE FROM billing WHERE substring(REC20_KID_Nr,1,17) = @ClientNumber" & _
                       " AND filename = @Filename"
                oCommand = New SqlCommand(sSQL, oConnection)
                oCommand.Parameters.AddWithValue("@ClientNumber", sClientNumbers)
                oCommand.Parameters.AddWithValue("@Filename", sFilename)
                Dim cmdReader As Integer = oCommand.ExecuteNonQuery
            Next

            ' This runs only after every DELETE has succeeded, so a failed delete leaves the file
            ' listed.
            cmbFilesBGC.Items.Remove(sFilename)
            cmbFilesBGC.Text = ""
            ' It is called after the entry is removed and the text is cleared, so it runs against
            ' the updated dropdown.
            cmbFiles_SelectedIndexChanged_sub()
            ShowMessage(sFilename & " has been deleted!", "Don't forget to save your changes.", False)

        Catch ex As Exception
            ' Any failure ends up here, whether from a missing selection, the connection or a
            ' query; the title names the channel.
            ShowMessage(ex.Message, "Remove BGC file", True)
        Finally
            ' This covers the case where an exception leaves the reader open. The connection is
            ' closed and disposed whether or not the deletes finished.
            If Not oReader Is Nothing Then
                oReader.Close()
            End If
            If Not oConnection Is Nothing Then
                oConnection.Close()
                oConnection.Dispose()
            End If
        End Try


    End Sub

    ''' <summary>
    ''' The flow is the same as the BGC handler, but it is driven by the Nordea dropdown and two
    ''' other cmbType values.
    ''' </summary>
    Private Sub cmdRemoveNORDEA_Click(sender As Object, e As EventArgs) Handles cmdRemoveNORDEA.Click
        Dim oConnection As SqlClient.SqlConnection = Nothing
        Dim oCommand As New SqlCommand
        Dim oCommand2 As New SqlCommand
        Dim oReader As SqlDataReader = Nothing
        Dim sSQL, sFilename, sClientNumbers As String
        Dim lstClientNumbers As List(Of String)

        Try
            oConnection = New SqlClient.SqlConnection(System.Configuration.ConfigurationManager.ConnectionStrings("db").ConnectionString)
            oConnection.Open()

            lstClientNumbers = New List(Of String)

            sFilename = cmbFilesNordea.SelectedItem.Text

            Select Case cmbType.Text
                Case "Avtalegiro 5020/5029"
                    ' Neither Avtalegiro query filters its rows, so every distinct number in the
                    ' source table is collected and one DELETE is issued for each.
                    sSQL = "select distinct REC20_KID_Nr from billing"
                    oCommand = New SqlCommand(sSQL, oConnection)
                    oReader = oCommand.ExecuteReader

                    Do While oReader.Read
                        lstClientNumbers.Add(oReader.Item("ClientNumber").ToString)
                    Loop
                    ' Closed here for the same reason as in the BGC handler: the DELETE commands
                    ' below share this connection.
                    oReader.Close()

                Case "Avtalegiro BGC"

                    sSQL = "select distinct clientnumber from TransactionsBGC"
                    oCommand = New SqlCommand(sSQL, oConnection)
                    oReader = oCommand.ExecuteReader
                    Do While oReader.Read
                        lstClientNumbers.Add(oReader.Item("ClientNumber").ToString)
                    Loop
                    oReader.Close()
            End Select

            ' The number list covers the whole table, but only rows tagged with the selected
            ' Nordea file name are removed. A number with no matching row deletes nothing.
            For Each sClientNumbers In lstClientNumbers
                sSQL = "DELETE FROM billing WHERE substring(REC20_KID_Nr,1,17) = @ClientNumber" & _
                       " AND filename = @Filename"
                oCommand = New SqlCommand(sSQL, oConnection)
                oCommand.Parameters.AddWithValue("@ClientNumber", sClientNumbers)
                oCommand.Parameters.AddWithValue("@Filename", sFilename)
                Dim cmdReader As Integer = oCommand.ExecuteNonQuery
            Next

            cmbFilesNordea.Items.Remove(sFilename)
            cmbFilesNordea.Text = ""
            cmbFilesNordea_SelectedIndexChanged_sub()
            ShowMessage(sFilename & " has been deleted!", "Don't forget to save your changes.", False)

        Catch ex As Exception
            ' The error title identifies the Nordea channel; the Finally block below releases the
            ' reader and connection as in the other handlers.
            ShowMessage(ex.Message, "Remove Nordea file", True)
        Finally
            If Not oReader Is Nothing Then
                oReader.Close()
            End If
            If Not oConnection Is Nothing Then
                oConnection.Close()
                oConnection.Dispose()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' The flow is the same again, with the SUS dropdown. Its two queries use the same '8200' split
    ''' as the BGC handler: one excludes the slice and one requires it.
    ''' </summary>
    Private Sub cmdRemoveSUS_Click(sender As Object, e As EventArgs) Handles cmdRemoveSUS.Click
        Dim oConnection As SqlClient.SqlConnection = Nothing
        Dim oCommand As New SqlCommand
        Dim oCommand2 As New SqlCommand
        Dim oReader As SqlDataReader = Nothing
        Dim sSQL, sFilename, sClientNumbers As String
        Dim lstClientNumbers As List(Of String)

        Try
            oConnection = New SqlClient.SqlConnection(System.Configuration.ConfigurationManager.ConnectionStrings("db").ConnectionString)
            oConnection.Open()


            lstClientNumbers = New List(Of String)

            sFilename = cmbFilesSUS.SelectedItem.Text

            Select Case cmbType.Text
                Case "SUS 5020/5029"

                    sSQL = "select distinct REC20_KID_Nr from billing " & _
                           "where substring(REC20_KID_Nr,7,4) <> '8200'"
                    oCommand = New SqlCommand(sSQL, oConnection)
                    oReader = oCommand.ExecuteReader
                    Do While oReader.Read
                        lstClientNumbers.Add(oReader.Item("ClientNumber").ToString)
                    Loop
                    oReader.Close()

                Case "SUS BGC"

                    ' Keeps only TransactionsBGC numbers whose characters 7 to 10 are '8200', the
                    ' complement of the billing branch above.
                    sSQL = "select distinct clientnumber from TransactionsBGC " & _
                           "where substring(clientnumber,7,4) = '8200'"
                    oCommand = New SqlCommand(sSQL, oConnection)
                    oReader = oCommand.ExecuteReader
                    Do While oReader.Read
                        lstClientNumbers.Add(oReader.Item("ClientNumber").ToString)
                    Loop
                    oReader.Close()
            End Select

            ' The DELETE is the same per-number, per-file statement as in the other handlers, so
            ' the selected SUS file name limits which rows go.
            For Each sClientNumbers In lstClientNumbers
                sSQL = "DELETE FROM billing WHERE substring(REC20_KID_Nr,1,17) = @ClientNumber" & _
                       " AND filename = @Filename"
                oCommand = New SqlCommand(sSQL, oConnection)
                oCommand.Parameters.AddWithValue("@ClientNumber", sClientNumbers)
                oCommand.Parameters.AddWithValue("@Filename", sFilename)
                Dim cmdReader As Integer = oCommand.ExecuteNonQuery
            Next

            ' The SUS list is changed only after all deletes have returned without error.
            cmbFilesSUS.Items.Remove(sFilename)
            cmbFilesSUS.Text = ""
            cmbFilesSUS_SelectedIndexChanged_sub()
            ShowMessage(sFilename & " has been deleted!", "Don't forget to save your changes.", False)

        Catch ex As Exception
            ShowMessage(ex.Message, "Remove SUS file", True)
        Finally
            If Not oReader Is Nothing Then
                oReader.Close()
            End If
            If Not oConnection Is Nothing Then
                oConnection.Close()
                oConnection.Dispose()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Only one cmbType value, 'BGMax BGC', is handled; with any other selection no numbers are
    ''' read and nothing is deleted.
    ''' </summary>
    Private Sub cmdRemoveBGMAX_Click(sender As Object, e As EventArgs) Handles cmdRemoveBGMAX.Click
        Dim oConnection As SqlClient.SqlConnection = Nothing
        Dim oCommand As New SqlCommand
        Dim oCommand2 As New SqlCommand
        Dim oReader As SqlDataReader = Nothing
        Dim sSQL, sFilename, sClientNumbers As String
        Dim lstClientNumbers As List(Of String)

        Try
            oConnection = New SqlClient.SqlConnection(System.Configuration.ConfigurationManager.ConnectionStrings("db").ConnectionString)
            oConnection.Open()

            lstClientNumbers = New List(Of String)

            sFilename = cmbFilesBGMAX.SelectedItem.Text

            Select Case cmbType.Text
                Case "BGMax BGC"

                    ' Keeps numbers whose characters 7 to 10 are '5010'; for ABCDEF5010999 the
                    ' slice from position 7 with length 4 is 5010, so it is kept.
                    sSQL = "select distinct clientnumber from TransactionsBGC " & _
                           "where substring(clientnumber,7,4) = '5010'"
                    oCommand = New SqlCommand(sSQL, oConnection)
                    oReader = oCommand.ExecuteReader

                    Do While oReader.Read
                        lstClientNumbers.Add(oReader.Item("ClientNumber").ToString)
                    Loop
                    oReader.Close()
            End Select

            ' Each number is paired with the BGMax file name, so rows from other files that share
            ' the number remain.
            For Each sClientNumbers In lstClientNumbers
                sSQL = "DELETE FROM billing WHERE substring(REC20_KID_Nr,1,17) = @ClientNumber" & _
                       " AND filename = @Filename"
                oCommand = New SqlCommand(sSQL, oConnection)
                oCommand.Parameters.AddWithValue("@ClientNumber", sClientNumbers)
                oCommand.Parameters.AddWithValue("@Filename", sFilename)
                Dim cmdReader As Integer = oCommand.ExecuteNonQuery
            Next

            cmbFilesBGMAX.Items.Remove(sFilename)
            cmbFilesBGMAX.Text = ""

            ' It runs after removal and clearing, so it works with the dropdown in its new state.
            cmbFilesBGMAX_SelectedIndexChanged_sub()

            ShowMessage(sFilename & " has been deleted!", "Don't forget to save your changes.", False)

        Catch ex As Exception
            ' The error title names BGMax so the message shows which removal failed.
            ShowMessage(ex.Message, "Remove BGMax file", True)
        Finally
            If Not oReader Is Nothing Then
                oReader.Close()
            End If
            If Not oConnection Is Nothing Then
                oConnection.Close()
                oConnection.Dispose()
            End If
        End Try


    End Sub
    ''' <summary>
    ''' Like the BGMax handler, it recognises a single cmbType value, 'TIX BGC', and deletes nothing
    ''' for other selections.
    ''' </summary>
    Private Sub cmdRemoveTOTALIN_Click(sender As Object, e As EventArgs) Handles cmdRemoveTOTALIN.Click
        Dim oConnection As SqlClient.SqlConnection = Nothing
        Dim oCommand As New SqlCommand
        Dim oCommand2 As New SqlCommand
        Dim oReader As SqlDataReader = Nothing
        Dim sSQL, sFilename, sClientNumbers As String
        Dim lstClientNumbers As List(Of String)

        Try
            oConnection = New SqlClient.SqlConnection(System.Configuration.ConfigurationManager.ConnectionStrings("db").ConnectionString)
            oConnection.Open()

            lstClientNumbers = New List(Of String)

            sFilename = cmbFilesTOTALIN.SelectedItem.Text

            Select Case cmbType.Text
                Case "TIX BGC"

                    ' Keeps numbers whose characters 7 to 10 are '0710', read from
                    ' TransactionsBGC.
                    sSQL = "select distinct clientnumber from TransactionsBGC " & _
                           "where substring(clientnumber,7,4) = '0710'"
                    oCommand = New SqlCommand(sSQL, oConnection)
                    oReader = oCommand.ExecuteReader

                    Do While oReader.Read
                        lstClientNumbers.Add(oReader.Item("ClientNumber").ToString)
                    Loop
                    oReader.Close()
            End Select

            ' Rows are removed only where both the 17-character prefix and the TotalIN file name
            ' match.
            For Each sClientNumbers In lstClientNumbers
                sSQL = "DELETE FROM billing WHERE substring(REC20_KID_Nr,1,17) = @ClientNumber" & _
                       " AND filename = @Filename"
                oCommand = New SqlCommand(sSQL, oConnection)
                oCommand.Parameters.AddWithValue("@ClientNumber", sClientNumbers)
                oCommand.Parameters.AddWithValue("@Filename", sFilename)
                Dim cmdReader As Integer = oCommand.ExecuteNonQuery
            Next

            ' The TotalIN list is updated only after the loop completes without an exception.
            cmbFilesTOTALIN.Items.Remove(sFilename)
            cmbFilesTOTALIN.Text = ""
            cmbFilesTOTALIN_SelectedIndexChanged_sub()
            ShowMessage(sFilename & " has been deleted!", "Don't forget to save your changes.", False)

        Catch ex As Exception
            ' The error title names TotalIN; no dropdown change has been made when execution
            ' reaches this point.
            ShowMessage(ex.Message, "Remove TotalIN file", True)
        Finally
            ' The reader is closed if an exception left it open, and the connection is always
            ' closed and disposed last.
            If Not oReader Is Nothing Then
                oReader.Close()
            End If
            If Not oConnection Is Nothing Then
                oConnection.Close()
                oConnection.Dispose()
            End If
        End Try
    End Sub

End Class
