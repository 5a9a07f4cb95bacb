' Backs a ticket page. Picking an entry in the ticket dropdown either loads that ticket or hides
' the ticket and feedback panels. SubmitTicket inserts a new open ticket row owned by the session
' user. When the submission is interactive, it then uses the button's LeaveOpen attribute to
' choose between a locked, auto-refreshing waiting state and an editable state.
' Session("ticket_state") records which state was chosen, and ShowMessage reports any exception.
Imports System.Data.SqlClient
Imports System.Configuration

Partial Class Tickets
    Inherits System.Web.UI.Page

    Protected Sub cmbTickets_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbTickets.SelectedIndexChanged

        Try

            ' The entry whose text equals the "ticket_please" app setting is a placeholder, so
            ' choosing it clears the view instead of loading a ticket.
            If cmbTickets.SelectedItem.Text <> ConfigurationManager.AppSettings("ticket_please") Then
                LoadTicket(cmbTickets.SelectedItem.Text)
            Else
                panelTicket.Visible = False
                panelFeedback.Visible = False
            End If

        Catch ex As Exception
            ShowMessage(ex.Message, "System Error", True)
        End Try

    End Sub

    ''' <summary>
    ''' The caller supplies ticketID, since nothing here generates it. Any Nothing string argument
    ''' is stored as DBNull.
    ''' </summary>
    Private Sub SubmitTicket(ByVal ticketName As String, ByVal ticketData As String, ByVal ticketInteractive As String, ByVal bInteractive As Boolean, ByVal ticketID As String)

        Dim con As SqlConnection = Nothing

        Try

            Dim com As New SqlCommand
            Dim strSQL As String

            con = New SqlConnection(ConfigurationManager.ConnectionStrings("db").ConnectionString)
            con.Open()

            ' The files grid is cleared and the refresh timer stopped before the insert runs, so
            ' they stay cleared even if the insert throws.
            gridFiles.DataSource = Nothing
            gridFiles.DataBind()
            panelFiles.Visible = False
            tmrRefresh.Enabled = False

            strSQL = "insert into tickets (ticket_id,ticket_name,ticket_interactive,ticket_data,ticket_date,owner_login_id,ticket_isopen) values("
            strSQL = strSQL & "@ticket_id,"
            strSQL = strSQL & "@ticket_name,"
            strSQL = strSQL & "@ticket_interactive,"
            strSQL = strSQL & "@ticket_data,"
            strSQL = strSQL & "@ticket_date,"
            strSQL = strSQL & "@owner_login_id,"
            ' ticket_isopen is the literal 1, so every ticket inserted here starts open.
            strSQL = strSQL & "1)"

            com = New SqlCommand(strSQL, con)
            com.Parameters.AddWithValue("@ticket_id", If(CObj(ticketID), DBNull.Value))
            com.Parameters.AddWithValue("@ticket_name", If(CObj(ticketName), DBNull.Value))
            com.Parameters.AddWithValue("@ticket_interactive", If(CObj(ticketInteractive), DBNull.Value))
            com.Parameters.AddWithValue("@ticket_data", If(CObj(ticketData), DBNull.Value))
            ' The date goes in as a formatted string to minute precision, with seconds dropped,
            ' and the database converts it on insert.
            com.Parameters.AddWithValue("@ticket_date", Format(Now(), "MM/dd/yyyy HH:mm"))
            ' With no user_id in session, the owner column receives DBNull.
            com.Parameters.AddWithValue("@owner_login_id", If(Session("user_id"), DBNull.Value))
            Dim intRecordsAffected As Integer = com.ExecuteNonQuery()

            ' Non-interactive submissions only insert the row and leave the controls untouched.
            If bInteractive = True Then

                lblFeedbackHeader.Text = ConfigurationManager.AppSettings("post_mode_feedback_header")

                If ConfigurationManager.AppSettings("ticket_view_enable_id") = "0" Then
                    lblFeedbackHeaderID.Text = ""
                Else
                    lblFeedbackHeaderID.Text = "ID: " & ticketID
                End If
                ' LeaveOpen "0" locks the form and starts auto-refresh. The ticket ID is stored on
                ' the refresh button so later refreshes know which ticket to poll.
                If cmdSubmit.Attributes("LeaveOpen") = "0" Then
                    cmdRefresh.Attributes.Add("TicketID", ticketID)
                    cmdRefresh.Enabled = True
                    cmdAbort.Enabled = True
                    chkRefresh.Enabled = True
                    chkRefresh.Checked = True
                    tmrRefresh.Enabled = True
                    cmdSubmit.Enabled = False
                    cmdClear.Enabled = False
                    Session("ticket_state") = "0"
                    panelForm.Enabled = False
                Else
                    cmdRefresh.Enabled = False
                    cmdAbort.Enabled = False
                    chkRefresh.Enabled = False
                    chkRefresh.Checked = False
                    Session("ticket_state") = "1"
                    panelForm.Enabled = True
                End If

                lblFeedback.Text = "Your ticket has been delivered to the agents. You will be notified by e-mail when your ticket is replied to and active. " & ConfigurationManager.AppSettings("post_mode_feedback_message") & "<br><br>"
                panelFeedback.Visible = True

                ' A setting of "0" keeps the ticket hidden but offers a button to reveal it.
                If ConfigurationManager.AppSettings("ticket_view_hide_tickets") = "0" Then
                    panelTicket.Visible = False
                    cmdShowTicket.Visible = True
                Else
                    panelTicket.Visible = True
                    cmdShowTicket.Visible = False
                End If

            End If

            com.Dispose()


        Catch ex As Exception
            ShowMessage(ex.Message, "System Error", True)
        Finally
            ' The connection is closed whether or not the insert threw. It is Nothing only if
            ' creating it failed.
            If Not con Is Nothing Then
                con.Close()
                con.Dispose()
            End If
        End Try
    End Sub

End Class
