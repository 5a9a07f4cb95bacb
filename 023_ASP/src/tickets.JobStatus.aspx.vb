' Checks a queued job row in JobQueue and shows its state on the page. The row is keyed by the id
' stored in the refresh button's "currentid" attribute. UpdateJobStatus reads the row and returns
' the text for lblFeedback, and it both enables and disables the page controls. The timer tick and
' the refresh button both call it, and the checkbox switches the timer on or off.
' Session("AFeedbackPostSubmit") keeps the last job message across postbacks, and
' Session("formState") is reset to "None" whenever the form is reopened. Abort archives the row,
' and UploadFile streams a stored ticket file to the browser.
Imports System.Data
Imports System.Data.SqlClient
Imports System.IO
Imports System.Configuration
Imports System.Web.Mail
Imports System.Security.Cryptography
Imports System.DirectoryServices
Imports System.Web.UI.WebControls
Imports System.Web.UI
Imports ICSharpCode.SharpZipLib

Partial Public Class Tickets
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Reads cd and status for the current id. "None" returns a configured message. "Err" returns
    ''' cd, or a configured message when cd is empty. "Complete" archives the job and reopens the
    ''' form. Any other status skips the Select and returns whatever message is already in session,
    ''' which may be Nothing.
    ''' </summary>
    Private Function UpdateJobStatus() As String
        Dim myConnection As SqlConnection = Nothing
        Dim myReader As SqlDataReader = Nothing
        Dim myCommand As SqlCommand
        Dim myAdapter As SqlDataAdapter = Nothing
        Dim myData As DataSet
        Dim myDataBind As DataSet

        Try
            myCommand = New SqlCommand
            'open database connection
            myConnection = New SqlConnection(ConfigurationManager.ConnectionStrings("SqlLocal").ConnectionString)
            myConnection.Open()

            myCommand = New SqlCommand("select cd, status from JobQueue where id=@id", myConnection)
            myCommand.Parameters.AddWithValue("@id", cmdRefresh.Attributes("currentid"))
            myReader = myCommand.ExecuteReader()
            If myReader.HasRows Then
                myReader.Read()
                ' Appending "" turns a DBNull status into an empty string, so it matches none of
                ' the cases instead of throwing.
                Select Case myReader("status") & ""
                    Case "None"
                        Return ConfigurationManager.AppSettings("ACollect_Tickets_StatusMsg_None")
                    Case "Err"
                        ' The same concatenation makes a null cd and an empty cd both count as no
                        ' detail text.
                        If (myReader("cd") & "") <> "" Then
                            Session("AFeedbackPostSubmit") = myReader("cd") & ""
                            Return CType(Session("AFeedbackPostSubmit"), String)
                        Else
                            Return ConfigurationManager.AppSettings("ACollect_ATickets_StatusMsg_Err")
                        End If

                    Case "Complete"
                        'change display to ready
                        UpdateAfterSubmit()
                        ' cd is read before the reader is closed, because its values cannot be
                        ' read afterwards.
                        Session("AFeedbackPostSubmit") = myReader("cd") & ""
                        ' The reader must be closed before another command runs on the same
                        ' connection, since a SqlConnection allows only one open reader unless
                        ' multiple active result sets are enabled.
                        myReader.Close()
                        'set job to archive so it does not show up in gui anymore
                        myCommand = New SqlCommand("update JobQueue set archive='1' where id=@id", myConnection)
                        myCommand.Parameters.AddWithValue("@id", cmdRefresh.Attributes("currentid"))
                        Dim intRowsAffected As Integer = myCommand.ExecuteNonQuery()
                        ' Switching off every refresh path stops later ticks from polling a job
                        ' that is now archived.
                        cmdAbort.Enabled = False
                        cmdRefresh.Enabled = False
                        chkRefresh.Enabled = False
                        tmrRefresh.Enabled = False

                        ' Reloads the job row after the archive update, so the grid shows its
                        ' current values.
                        myAdapter = New SqlDataAdapter("select * from JobQueue where id=@id", myConnection)
                        myAdapter.SelectCommand.Parameters.AddWithValue("@id", cmdRefresh.Attributes("currentid"))
                        myData = New DataSet
                        Dim rowsAdded As Integer = myAdapter.Fill(myData)
                        gridFiles.DataSource = myData
                        gridFiles.DataBind()

                        ' The files panel is shown only when the bound grid has at least one
                        ' record.
                        If gridFiles.RecordCount = 0 Then
                            panelFiles.Visible = False
                        Else
                            panelFiles.Visible = True
                        End If

                        cmdSubmit.Enabled = True
                        cmdClear.Enabled = True
                        Session("formState") = "None"
                        panelForm.Enabled = True
                End Select
                myReader.Close()
                myConnection.Close()
            Else
                'otherwise let's make sure they don't have existing uploads
                If Not (myReader Is Nothing) Then
                    myReader.Close()
                End If
                ' When no row matched the id, the grid is rebound anyway. If it ends up empty, the
                ' timer stops, so a missing job does not keep polling.
                myAdapter = New SqlDataAdapter("select * from JobQueue where id=@id", myConnection)
                myAdapter.SelectCommand.Parameters.AddWithValue("@id", cmdRefresh.Attributes("currentid"))
                myDataBind = New DataSet
                myAdapter.Fill(myDataBind)
                gridFiles.DataSource = myDataBind
                gridFiles.DataBind()

                'if none, then hide files panel and stop refresh and listen for updates
                If gridFiles.RecordCount = 0 Then
                    panelFiles.Visible = False
                    tmrRefresh.Enabled = False
                Else
                    panelFiles.Visible = True
                End If
            End If
            ' Falls through to the stored session message, so a status seen in an earlier poll
            ' stays on screen.
            Return CType(Session("AFeedbackPostSubmit"), String)
        Catch ex As Exception
            ' Errors become the feedback text instead of propagating, so a failed poll does not
            ' break the timer postback.
            Return "" & "Error checking current tickets: " & ex.Message
        Finally
            ' This runs on every exit, including the early Returns inside the Select, so the
            ' reader and connection are always released.
            If Not (myReader Is Nothing) Then
                myReader.Close()
            End If
            If Not (myConnection Is Nothing) Then
                myConnection.Close()
                myConnection.Dispose()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Each timer tick replaces the feedback label with the latest status text.
    ''' </summary>
    Protected Sub tmrFeedback_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrRefresh.Tick
        lblFeedback.Text = UpdateJobStatus()
    End Sub
    Protected Sub chkRefresh_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkRefresh.CheckedChanged
        ' The checkbox state becomes the timer's enabled state directly, so unchecking it stops
        ' polling.
        tmrRefresh.Enabled = chkRefresh.Checked
    End Sub
    Protected Sub cmdRefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdRefresh.Click
        lblFeedback.Text = UpdateJobStatus()
        lblFeedback.Focus()
    End Sub
    ''' <summary>
    ''' Sets archive='1' on the current job so it leaves the queue view. It then stops the timer,
    ''' hides the feedback panel and reopens the submit form. Failures are shown through
    ''' ShowMessage.
    ''' </summary>
    Protected Sub cmdAbort_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAbort.Click
        Dim myConnection As SqlConnection = Nothing
        Try
            'update status to abort
            Dim myCommand As New SqlCommand
            'open database connection
            myConnection = New SqlConnection(ConfigurationManager.ConnectionStrings("SqlLocal").ConnectionString)
            myConnection.Open()

            'update status
            myCommand = New SqlCommand("update JobQueue set archive='1' where id=@id", myConnection)
            myCommand.Parameters.AddWithValue("@id", cmdRefresh.Attributes("currentid"))
            Dim intRowsAffected As Integer = myCommand.ExecuteNonQuery()

            'stop listening
            tmrRefresh.Enabled = False

            'show job restart form
            panelFeedback.Visible = False
            Session("formState") = "None"
            panelForm.Enabled = True
            cmdSubmit.Enabled = True
            cmdClear.Enabled = True
            UpdateAfterSubmit()

        Catch ex As Exception
            ShowMessage(ex.Message, "Error aborting job", True)
        Finally
            If Not (myConnection Is Nothing) Then
                myConnection.Close()
                myConnection.Dispose()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Sends the named file from the ticket's folder under _uploads as an attachment. If the file
    ''' is missing or outside that folder, nothing is written.
    ''' </summary>
    Private Sub UploadFile(ByVal strFilename As String, ByVal strTicketID As String)
        Try
            UpdateFormData()
            Session("formState") = "None"
            ' The base path is given a trailing separator so the prefix test cannot match a
            ' sibling folder such as "_uploads2".
            Dim strBase As String = Path.GetFullPath(Server.MapPath("_uploads/"))
            If Not strBase.EndsWith(Path.DirectorySeparatorChar.ToString()) Then
                strBase &= Path.DirectorySeparatorChar
            End If
            ' FileInfo resolves ".." segments in FullName, so a name that climbs out of the
            ' uploads tree fails the StartsWith check.
            Dim fi As New FileInfo(Server.MapPath("_uploads/") & strTicketID & "/" & strFilename)
            If fi.FullName.StartsWith(strBase, StringComparison.OrdinalIgnoreCase) AndAlso fi.Exists Then

                With Response
                    .Clear()
                    .ClearHeaders()
                    .ClearContent()
                    .ContentType = GetMimeType(System.IO.Path.GetExtension(fi.Name))
                    .AddHeader("content-disposition", "attachment; filename=""" & System.IO.Path.GetFileName(fi.FullName) & """")
                    .AddHeader("Content-Length", fi.Length.ToString())
                    .AddHeader("Connection", "close")
                    .Flush()
                    ' TransmitFile writes the file without buffering it in memory. Response.End
                    ' then stops the rest of the page from appending output.
                    .TransmitFile(fi.FullName)
                    .End()
                End With
            End If
        Catch tae As System.Threading.ThreadAbortException
            ' Response.End ends the request by raising ThreadAbortException, so it is rethrown
            ' rather than reported as a download error.
            Throw
        Catch ex As Exception
            ShowMessage(ex.Message, "Error downloading file", True)
        End Try
    End Sub

End Class
