''' <summary>
''' Chat window that lists the other users, sends messages to the selected one, polls for incoming
''' messages and shows the conversation as an HTML log. RefreshUsers fills the grid and the
''' name-keyed colour table cUsers from a status string. That string comes from the server when
''' remotely connected, and from two registry values otherwise. tmrChat polls the server and passes
''' each record to LogMessage, and SendMessage posts to the server before echoing the text through
''' LogMessage. LogMessage appends to htmlBody and re-renders the whole page. Holding a key in the
''' message box pauses tmrUserRefresh until the key is released.
''' </summary>
Public Class frmChat
    ''' <summary>
    ''' Chat User object
    ''' </summary>
    ''' <remarks></remarks>
    Private Class clsChatUser
        Friend userName As String = ""
        ''' <summary>
        ''' Taken from colorList by the user's position in cUsers at the time it was added.
        ''' </summary>
        Friend userColor As System.Drawing.Color
    End Class

#Region "Variable declarations"
    ''' <summary>
    ''' Keyed by user name; adding a name that is already a key raises an exception.
    ''' </summary>
    Private cUsers As New Collection

    ''' <summary>
    ''' Seventeen colours, picked by cUsers.Count Mod 17, so the eighteenth user added wraps back to
    ''' Black.
    ''' </summary>
    Private colorList() As System.Drawing.Color = {Color.Black, Color.DarkGreen, Color.DarkRed, Color.DarkBlue, _
                                                   Color.DarkCyan, Color.DarkSeaGreen, Color.DarkTurquoise, Color.DarkViolet, _
                                                   Color.DarkMagenta, Color.DarkGoldenrod, Color.DarkGray, Color.DarkKhaki, _
                                                   Color.DarkOrange, Color.DarkOrchid, Color.DarkSalmon, Color.DarkSlateBlue, Color.DarkSlateGray}

    Private htmlHeader As String = "<html><body style='margin:0px;'><table cellpadding=2 cellspacing=2>"
    ''' <summary>
    ''' The 'findend' element sits after the table so LogMessage can scroll to the newest row.
    ''' </summary>
    Private htmlFooter As String = "</table><div id='findend'>&nbsp;</div></body></html>"
    ''' <summary>
    ''' Grows by one table row per logged line and is only appended to here.
    ''' </summary>
    Private htmlBody As String = ""

#End Region

    ''' <summary>
    ''' Initialize Form
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmChat_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        ' Polling starts only once the window is visible.
        tmrChat.Enabled = True
    End Sub

    ''' <summary>
    ''' Remove Form
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmChat_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Stops polling so ticks no longer run against a closed form.
        tmrChat.Enabled = False
    End Sub

    ''' <summary>
    ''' Initialize Form
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmChat_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Try
            ' Any failure while loading is swallowed and the form still opens.
            Me.Text = gInfo.ProductName & " - Instant Messaging"
            RefreshUsers()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Refresh Userlist
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RefreshUsers()
        Try
            gridStatus.SuspendLayout()
            gridStatus.Rows.Clear()
            ' Rebuilding cUsers restarts colour assignment, so a user's colour depends on list
            ' order at each refresh.
            cUsers = New Collection

            Dim availUsers As String = ""

            If gRemoteConnected Then
                If RemoteAlive() = True Then

                    Dim ChatUser As New clsChatUser
                    ChatUser.userName = gActiveAccount.Username
                    ' Own account goes first with Count 0, so it always gets Black in remote mode.
                    ChatUser.userColor = colorList(cUsers.Count Mod colorList.Length)
                    cUsers.Add(ChatUser, ChatUser.userName)
                    ' Reply holds one record per user, separated by "]#[".
                    availUsers = frmMain.server.Task(frmMain.serverSessionID, "getlogonstatus")

                Else    'remoteAlive()
                    ' When the connection check fails, availUsers stays empty and the grid is left
                    ' blank.
                    RemoteDie()

                End If  'remotealive()
            Else  'gRemoteConnected
                Dim x As Object = Nothing

                Try
                    ' A missing key or failed read is swallowed.
                    Using regKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort, False)
                        x = regKey.GetValue("RemoteStatusInfoLocal")
                    End Using
                Catch ex As Exception
                End Try

                If Not x Is Nothing Then
                    ' Appends the record separator so the local value and the next value split
                    ' into separate records.
                    availUsers = x.ToString & "]#["
                End If

                Try
                    Using regKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort, False)
                        x = regKey.GetValue("RemoteStatusInfo")
                    End Using
                Catch ex As Exception
                End Try

                If Not x Is Nothing Then
                    availUsers &= x.ToString
                End If
            End If 'Not gRemote

            ' An empty string leaves both the grid and cUsers empty.
            If availUsers <> "" Then
                For Each strTest In Split(availUsers, "]#[", -1, CompareMethod.Text)
                    If strTest <> "" Then
                        ' Skips the own account, comparing names case-insensitively; in remote
                        ' mode this also stops a second Add of the key stored above.
                        If gActiveAccount Is Nothing OrElse gActiveAccount.Username.ToUpper <> Split(strTest, MASTER_SEP_7, -1, CompareMethod.Text)(0).ToUpper Then
                            Dim row As New DataGridViewRow
                            Dim name As New DataGridViewTextBoxCell
                            Dim descr As New DataGridViewTextBoxCell
                            name.Value = Split(strTest, MASTER_SEP_7, -1, CompareMethod.Text)(0)
                            ' Field 3 is the description; a record with fewer than four fields
                            ' throws, and the handler below stops the loop, leaving the grid
                            ' filled only up to that record.
                            descr.Value = Split(strTest, MASTER_SEP_7, -1, CompareMethod.Text)(3)
                            row.Cells.Add(name)
                            row.Cells.Add(descr)
                            gridStatus.Rows.Add(row)

                            Dim ChatUser As New clsChatUser
                            ChatUser.userName = name.Value.ToString
                            ' E.g. in remote mode, own user is Black, so the first listed user
                            ' gets DarkGreen and the second DarkRed.
                            ChatUser.userColor = colorList(cUsers.Count Mod colorList.Length)

                            cUsers.Add(ChatUser, ChatUser.userName)
                        End If
                    End If
                Next
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Runs even after an error, so the grid always resumes layout.
            gridStatus.ResumeLayout()
        End Try
    End Sub

    ''' <summary>
    ''' Log Message
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub LogMessage(strMessage As String, strRecipient As String, strSender As String)
        Try
            Try
                System.Media.SystemSounds.Asterisk.Play()

                ' A sender not present since the last refresh is added here with the next colour.
                If Not cUsers.Contains(strSender) Then
                    Dim newUser As New clsChatUser
                    newUser.userName = strSender
                    newUser.userColor = colorList(cUsers.Count Mod colorList.Length)
                    ' A sender not yet in cUsers would make the lookup below fail, so they are
                    ' added first.
                    cUsers.Add(newUser, strSender)
                End If
                Dim cUser As clsChatUser = cUsers(strSender)
                ' Sender and message are HTML-encoded; ColorTranslator.ToHtml turns the colour
                ' into a CSS colour value.
                htmlBody &= "<tr><td style='text-align:left; font-family:consolas; font-size:10pt; color: " & System.Drawing.ColorTranslator.ToHtml(cUser.userColor) & ";'>" & "[" & Format(Now, "dd-MM-yyyy HH:mm:ss") & "][<b>" & System.Net.WebUtility.HtmlEncode(strSender) & "</b>] " & System.Net.WebUtility.HtmlEncode(strMessage) & "</td></tr>"
            Catch ex As Exception
                ' Any failure above is logged as a red SYSTEM row instead of the message.
                htmlBody &= "<tr><td style='text-align:left; font-family:consolas; font-size:10pt; color: red;'>" & "[" & Format(Now, "dd-MM-yyyy HH:mm:ss") & "][<b>SYSTEM</b>] " & System.Net.WebUtility.HtmlEncode(ex.Message) & "</td></tr>"
            End Try

            ' The whole document is rebuilt for every message, so the work grows with the history.
            myHTML.Text = htmlHeader & htmlBody & htmlFooter
            myHTML.ScrollToElement("findend")
        Catch ex As Exception
        Finally
            Me.BringToFront()

            ' Setting TopMost on and off lifts the window above others without leaving it always
            ' on top.
            Me.TopMost = True
            Me.TopMost = False
        End Try
    End Sub

    ''' <summary>
    ''' Send Message
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SendMessage()
        Try
            If txtMessage.Text <> "" Then
                ' The recipient is the first selected row; with no selection this throws and the
                ' handler below shows the message. Arguments go as recipient, text, sender.
                frmMain.server.Task(frmMain.serverSessionID, "sendmessage", New String() {(CStr(gridStatus.SelectedRows(0).Cells(0).Value) & "").ToString, txtMessage.Text, gActiveAccount.Username})
                ' Echoes the sent text into the log under the own account's name.
                LogMessage(txtMessage.Text, (CStr(gridStatus.SelectedRows(0).Cells(0).Value) & "").ToString, gActiveAccount.Username)
                ' Cleared only after send and log succeed, so a failed send keeps the typed text.
                txtMessage.Text = ""
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Send Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Change Selection
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub gridStatus_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridStatus.SelectionChanged
        ' Sending is allowed only with exactly one selected row.
        If gridStatus.SelectedRows.Count = 1 Then
            panelMessage.Enabled = True

            If Not gActiveAccount Is Nothing Then
                ' Unlike the list filter, this comparison is case-sensitive.
                If (CStr(gridStatus.SelectedRows(0).Cells(0).Value) & "").ToString = gActiveAccount.Username Then
                    panelMessage.Enabled = False
                End If
            End If
        Else
            panelMessage.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Send Message
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdSend_Click(sender As System.Object, e As System.EventArgs) Handles cmdSend.Click
        SendMessage()
    End Sub

    ''' <summary>
    ''' Check Chat
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tmrChat_Tick(sender As System.Object, e As System.EventArgs) Handles tmrChat.Tick
        Try
            If gRemoteConnected = True AndAlso gActiveAccount IsNot Nothing Then
                ' Reply holds records separated by "]#[", each with sender in field 0 and text in
                ' field 1.
                Dim strMessages As String = frmMain.server.Task(frmMain.serverSessionID, "getmessage")

                If strMessages <> "" Then
                    For Each strMessage In Split(strMessages, "]#[", -1, CompareMethod.Text)
                        If strMessage <> "" Then
                            Try
                                ' Incoming messages are always logged with the own account as
                                ' recipient.
                                LogMessage(Split(strMessage, MASTER_SEP_7, -1, CompareMethod.Text)(1), gActiveAccount.Username, Split(strMessage, MASTER_SEP_7, -1, CompareMethod.Text)(0))
                            Catch ex As Exception
                                ' A malformed record is logged as a SYSTEM line, and the remaining
                                ' records are still processed.
                                LogMessage(ex.Message, gActiveAccount.Username, "SYSTEM")
                            End Try
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtMessage_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtMessage.KeyDown
        ' Refresh pauses while a key is held, because RefreshUsers clears the grid and would drop
        ' the selected recipient.
        tmrUserRefresh.Enabled = False
    End Sub

    Private Sub txtMessage_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtMessage.KeyPress
        If e.KeyChar = vbCr Then
            ' Marking Enter handled keeps the carriage return out of the text box before sending.
            e.Handled = True
            SendMessage()
        End If
    End Sub

    Private Sub tmrUserRefresh_Tick(sender As System.Object, e As System.EventArgs) Handles tmrUserRefresh.Tick
        RefreshUsers()
    End Sub


    Private Sub txtMessage_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtMessage.KeyUp
        ' Resumes periodic refresh once the key is released.
        tmrUserRefresh.Enabled = True
    End Sub

    Private Sub cmdRefreshUsers_Click_1(sender As System.Object, e As System.EventArgs) Handles cmdRefreshUsers.Click
        ' Manual refresh; it clears the grid too, so the recipient must be reselected.
        RefreshUsers()
    End Sub

End Class
