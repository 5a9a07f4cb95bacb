' Decides whether a mail trigger fires. It logs in to a POP3 or IMAP server through MailBee,
' counts the messages whose sender or subject matches the regex filters, and compares that count
' with a threshold. Any failure is logged under the current trigger name and counts as not firing.
Imports System.Text.RegularExpressions
Imports MailBee.Mime

Module modMailOnServer

    Public Function TriggerMailOnServer(Data() As String) As Boolean

        '   [0]: Dummy=triggerMailOnServer
        '   [1]: server type (POP, IMAP)
        '   [2]: server name
        '   [3]: user name
        '   [4]: password
        '   [5]: folder
        '   [6]: from filter
        '   [7]: subject filter
        '   [8]: unseen
        '   [9]: quantity of emails

        Try
            ' The license key is set before either client is constructed.
            MailBee.Global.LicenseKey = ReadSerial("MailBee")

            Dim qty As Integer = 0

            ' A server type other than POP or IMAP skips both branches and leaves qty at 0, so
            ' only the threshold decides the result; a threshold of 0 returns True.
            Select Case Data(1)
                Case "POP"

                    ' POP3 reads only the inbox, so the folder and unseen fields play no part in
                    ' this branch.
                    Using pop As MailBee.Pop3Mail.Pop3 = New MailBee.Pop3Mail.Pop3

                        With pop

                            .Connect(Data(2))
                            .Login(Data(3), Data(4))

                            If .InboxMessageCount > 0 Then

                                Dim headers As MailMessageCollection = .DownloadMessageHeaders()

                                For Each header As MailMessage In headers

                                    ' A message counts if either non-empty filter matches; with
                                    ' both filters empty nothing is counted. Regex.IsMatch accepts
                                    ' a match anywhere in the text.
                                    Dim criteriaOkay As Boolean = False

                                    If Data(6) <> "" AndAlso (Regex.IsMatch(header.From.DisplayName, Data(6)) Or Regex.IsMatch(header.From.Email, Data(6))) Then criteriaOkay = True

                                    If Data(7) <> "" AndAlso Regex.IsMatch(header.Subject, Data(7)) Then criteriaOkay = True

                                    If criteriaOkay Then qty += 1

                                Next

                            End If
                            .Disconnect()

                        End With

                    End Using

                Case "IMAP"

                    Dim envs As MailBee.ImapMail.EnvelopeCollection = Nothing
                    Dim uids As MailBee.ImapMail.UidCollection = Nothing

                    Using imap As MailBee.ImapMail.Imap = New MailBee.ImapMail.Imap

                        With imap

                            .Connect(Data(2))
                            .Login(Data(3), Data(4))
                            .SelectFolder(Data(5))

                            ' The True arguments make the search return UIDs and make the download
                            ' treat that set as UIDs.
                            If Data(8) = "1" Then uids = .Search(True, "UNSEEN") Else uids = .Search(True, "ALL")

                            If uids.Count > 0 Then
                                envs = .DownloadEnvelopes(uids.ToString, True)

                                For Each env As MailBee.ImapMail.Envelope In envs

                                    Dim criteriaOkay As Boolean = False

                                    If Data(6) <> "" AndAlso (Regex.IsMatch(env.From.DisplayName, Data(6)) Or Regex.IsMatch(env.From.Email, Data(6))) Then criteriaOkay = True

                                    If Data(7) <> "" AndAlso Regex.IsMatch(env.Subject, Data(7)) Then criteriaOkay = True

                                    If criteriaOkay Then qty += 1

                                Next

                            End If
                            .Disconnect()

                        End With

                    End Using

            End Select

            ' For example, three matching messages with a quantity of "2" return True; a
            ' non-numeric quantity throws and ends as False.
            Return qty >= Integer.Parse(Data(9))

        Catch ex As Exception
            ' Connection, login, bad-pattern and parse errors all end up here; Using still
            ' disposes the client when Disconnect was never reached.
            LogMessage(">>> [Trigger " & gTriggerName & "] ERROR: " & ex.Message, LogMessageEnum.eError, True)
            Return False
        End Try

    End Function

    Public Sub SetUserVar(ByVal Dummy1 As String, ByVal Dummy2 As String)

    End Sub

End Module
