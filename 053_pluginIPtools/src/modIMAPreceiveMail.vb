' Connects to an IMAP mailbox and opens one folder. For each message whose sender or subject
' matches a configured regular expression, it downloads the message, writes a header-and-body file
' plus the attachments to disk, sets or clears the Seen flag and can queue the message for
' deletion. Positional strings in Data drive every step, and "1" switches an option on. Envelopes
' are fetched in one batch and filtered locally, so only matching messages are downloaded in full.
' Deletions wait until every envelope has been handled, then run and are expunged before
' disconnecting.
Imports System.Text
Imports System.IO
Imports System.Text.RegularExpressions

Module modIMAPreceiveMail

    ' Downloads matching mail from IMAP server and saves its text and attachments to files
    Friend Sub RunIMAPreceiveMail(Data() As String, orgData() As String)

        Try
            ' The license key is assigned before any MailBee object is created in this run.
            MailBee.Global.LicenseKey = ReadSerial("MailBee")

            ' Data(16) chooses an HTML body ("1") or a plain text body. Data(17) adds the header
            ' block to HTML output. Both default to "0".
            If Data(16) = "" Then Data(16) = "0" ' HTML email
            If Data(17) = "" Then Data(17) = "0" ' save additional data in TXT/HTML file

            Dim lFilename As String = ""
            Dim lPath As String = ""
            ' lNumber numbers both the per-message folders and the body files. It starts at 1, is
            ' shared across all messages and only increases, so each new folder or file takes the
            ' next free number.
            Dim lNumber As Integer = 1
            Dim lMatchCounter As Integer = 0
            Dim lCounter As Integer = 0

            ' lUidCollection collects the UIDs of matched messages that are to be deleted after
            ' the envelope loop.
            Dim lUidCollection As New Collection

            LogMessage("-- Receiving mail from IMAP server [" & Data(1) & "]...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            LogMessage(" • connecting as user [" & Data(2) & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            Dim lEnvelopeCollection As MailBee.ImapMail.EnvelopeCollection = Nothing
            Dim lUIDsCollection As MailBee.ImapMail.UidCollection = Nothing

            ' Get the list of new messages
            Using lIMAP As New MailBee.ImapMail.Imap
                With lIMAP
                    ' Data(12) is given in seconds and MailBee takes milliseconds, so "30" becomes
                    ' 30000.
                    .Timeout = Integer.Parse(Data(12)) * 1000
                    .Connect(Data(1))
                    .Login(Data(2), Data(3), MailBee.AuthenticationMethods.Auto)

                    .SelectFolder(Data(4))
                    LogMessage(" • mailbox set to [" & Data(4) & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    ' Data(8)="1" limits the run to UNSEEN messages. Passing True to Search
                    ' returns UIDs instead of sequence numbers, and the later download, flag and
                    ' delete calls also pass True to treat their arguments as UIDs.
                    If Data(8) = "1" Then
                        ' Fetch only UNSEEN messages
                        lUIDsCollection = CType(.Search(True, "UNSEEN", Nothing), MailBee.ImapMail.UidCollection)
                    Else
                        ' Process ALL messages
                        lUIDsCollection = CType(.Search(True, "ALL", Nothing), MailBee.ImapMail.UidCollection)
                    End If

                    ' When the search finds nothing, lEnvelopeCollection stays Nothing and the
                    ' loop is skipped, so the run reports no matching messages.
                    If lUIDsCollection.Count > 0 Then
                        lEnvelopeCollection = .DownloadEnvelopes(lUIDsCollection.ToString, True, MailBee.ImapMail.EnvelopeParts.MailBeeEnvelope, 0)

                        For Each lEnv As MailBee.ImapMail.Envelope In lEnvelopeCollection
                            Dim lFilterMatched As Boolean = False
                            ' The filters combine with OR. A message is processed if the sender
                            ' pattern matches its display name or address, or if the subject
                            ' pattern matches. A blank pattern never matches, so when both
                            ' Data(13) and Data(14) are blank no message is processed.
                            If Data(13) <> "" Then
                                If (Regex.IsMatch(lEnv.Sender.DisplayName, Data(13)) Or Regex.IsMatch(lEnv.Sender.Email, Data(13))) Then
                                    ' condition in sender matches
                                    lFilterMatched = True
                                End If
                            End If

                            If Data(14) <> "" Then
                                If Regex.IsMatch(lEnv.Subject, Data(14)) Then
                                    ' condition in subject matches
                                    lFilterMatched = True
                                End If
                            End If

                            If lFilterMatched Then
                                ' The message meets a filter condition, so let's process it
                                LogMessage(" - processing message [" & lEnv.Subject & "] from " & lEnv.Sender.DisplayName & " (" & lEnv.Sender.Email & ") ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                                lMatchCounter = lMatchCounter + 1

                                ' lCounter tracks the position of lEnv in lEnvelopeCollection,
                                ' because it is incremented once per iteration whether or not the
                                ' message matched. This indexer therefore reaches the current
                                ' envelope.
                                Dim lMail As MailBee.Mime.MailMessage = .DownloadEntireMessage(lEnvelopeCollection(lCounter).Uid, True)
                                Dim lBody As String = ""

                                ' The header block is written for every plain text message, and
                                ' for HTML only when Data(17)="1". In HTML mode each line gets
                                ' "<br />" before the newline, so the line breaks survive when the
                                ' file is rendered.
                                If Data(16) = "0" Or (Data(16) = "1" And Data(17) = "1") Then
                                    ' compose other message data
                                    lBody = "From:" & lEnv.Sender.DisplayName & " <" & lEnv.Sender.Email & ">"
                                    If Data(16) = "1" Then lBody = lBody & "<br />"
                                    lBody = lBody & vbNewLine
                                    lBody = lBody & "Recipients:" & lEnv.GetAllRecipients.AsString
                                    If Data(16) = "1" Then lBody = lBody & "<br />"
                                    lBody = lBody & vbNewLine
                                    ' The CC line is added only when there are CC recipients. The
                                    ' Date Sent line is added only when the envelope date is later
                                    ' than Date.MinValue.
                                    If lEnv.Cc.Count > 0 Then
                                        lBody = lBody & "CC:" & lEnv.Cc.AsString
                                        If Data(16) = "1" Then lBody = lBody & "<br />"
                                        lBody = lBody & vbNewLine
                                    End If
                                    lBody = lBody & "Subject: " & lEnv.Subject
                                    If Data(16) = "1" Then lBody = lBody & "<br />"
                                    lBody = lBody & vbNewLine
                                    If lEnv.Date > Date.MinValue Then
                                        lBody = lBody & "Date Sent: " & lEnv.Date.ToString
                                        If Data(16) = "1" Then lBody = lBody & "<br />"
                                        lBody = lBody & vbNewLine
                                    End If
                                    lBody = lBody & "Date Received: " & lEnv.DateReceived.ToString
                                    If Data(16) = "1" Then lBody = lBody & "<br />"
                                    lBody = lBody & vbNewLine
                                    lBody = lBody & "---------------------------------------------------------"
                                    If Data(16) = "1" Then lBody = lBody & "<br />"
                                    lBody = lBody & vbNewLine
                                End If

                                If Data(16) = "1" Then
                                    ' HTML message
                                    LogMessage(" • using HTML body", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                                    lBody = lBody & lMail.BodyHtmlText
                                Else
                                    ' TEXT message
                                    lBody = lBody & lMail.BodyPlainText
                                End If

                                ' With Data(9)="1", each message gets its own subfolder under
                                ' Data(6). For example, if Message1 and Message2 already exist,
                                ' lNumber moves to 3 and lPath becomes Data(6)\Message3. Otherwise
                                ' all messages share Data(6).
                                If Data(9) = "1" Then
                                    lPath = Data(6) & "\Message" & lNumber.ToString
                                    While DirectoryExists(lPath)
                                        lNumber = lNumber + 1
                                        lPath = Data(6) & "\Message" & lNumber.ToString
                                    End While
                                Else
                                    lPath = Data(6)
                                End If

                                If Not DirectoryExists(lPath) Then
                                    Directory.CreateDirectory(lPath)
                                    LogMessage(" • created directory [" & lPath & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                                End If

                                ' With Data(7)="1", the body is saved as Data(5) plus lNumber plus
                                ' .html or .txt. The loop moves past existing names: with prefix
                                ' "Mail" and lNumber 3, an existing Mail3.txt leads to Mail4.txt.
                                ' This loop and the folder loop share lNumber, so a folder number
                                ' and its file number can differ.
                                If Data(7) = "1" Then
                                    If Data(16) = "1" Then
                                        lFilename = Data(5) & lNumber.ToString & ".html"
                                    Else
                                        lFilename = Data(5) & lNumber.ToString & ".txt"
                                    End If
                                    While FileExists(lPath & "\" & lFilename)
                                        lNumber = lNumber + 1
                                        If Data(16) = "1" Then
                                            lFilename = Data(5) & lNumber.ToString & ".html"
                                        Else
                                            lFilename = Data(5) & lNumber.ToString & ".txt"
                                        End If
                                    End While
                                    Using sw As New IO.StreamWriter(lPath & "\" & lFilename, True, System.Text.Encoding.Default)
                                        sw.Write(lBody)
                                    End Using
                                End If

                                ' With Data(10)="1", attachments are saved into the same folder
                                ' chosen for the body.
                                If Data(10) = "1" Then
                                    If lMail.HasAttachments Then
                                        ' Process attachments, if any.
                                        For Each lAttachment As MailBee.Mime.Attachment In lMail.Attachments
                                            ' A TNEF container is unpacked and every file inside
                                            ' it is saved to lPath. Attachments that are neither
                                            ' TNEF nor files are skipped.
                                            If lAttachment.IsTnef Then
                                                lAttachment.GetAttachmentsFromTnef().SaveAll(lPath)
                                                For Each lTempAttachment As MailBee.Mime.Attachment In lAttachment.GetAttachmentsFromTnef()
                                                    LogMessage(" • attachment [" & lTempAttachment.Filename & "] saved to [" & lPath & "\" & lTempAttachment.Filename & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                                                Next
                                            ElseIf lAttachment.IsFile Then
                                                ' Path.GetFileName removes any directory parts from
                                                ' the attachment name, so the file lands directly in
                                                ' lPath. The True argument overwrites any file
                                                ' already there with the same name.
                                                Dim lAttachmentName As String = Path.GetFileName(lAttachment.Filename)
                                                lAttachment.Save(lPath & "\" & lAttachmentName, True)
                                                LogMessage(" • attachment [" & lAttachment.Filename & "] saved to [" & lPath & "\" & lAttachmentName & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                                            End If
                                        Next
                                    End If
                                End If

                                ' Mark processed message as SEEN or UNSEEN
                                If Data(15) = "1" Then
                                    ' With Data(15)="1", the Seen flag is added. Otherwise it is
                                    ' removed, so a processed message is left marked unread on the
                                    ' server.
                                    .SetMessageFlags(lEnvelopeCollection(lCounter).Uid.ToString, True, MailBee.ImapMail.SystemMessageFlags.Seen, MailBee.ImapMail.MessageFlagAction.Add)
                                    LogMessage(" • message marked as read", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                                Else
                                    .SetMessageFlags(lEnvelopeCollection(lCounter).Uid.ToString, True, MailBee.ImapMail.SystemMessageFlags.Seen, MailBee.ImapMail.MessageFlagAction.Remove)
                                End If

                                ' Delete processed message
                                If Data(11) = "1" Then
                                    ' Every UID after the first is inserted at position 1. The
                                    ' collection therefore holds the matches in reverse order, and
                                    ' deletion below runs from the last match back to the first.
                                    If lUidCollection.Count = 0 Then
                                        lUidCollection.Add(lEnvelopeCollection(lCounter).Uid)
                                    Else
                                        lUidCollection.Add(lEnvelopeCollection(lCounter).Uid, , 1)
                                    End If
                                    LogMessage(" • message deleted", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                                End If
                            End If

                            lCounter = lCounter + 1
                        Next
                    End If

                    ' DeleteMessages with True flags each UID as deleted. Expunge then permanently
                    ' removes every message in the selected folder that carries the Deleted flag.
                    If lUidCollection.Count > 0 Then
                        ' Delete processed messages
                        For Each lUID As Long In lUidCollection
                            .DeleteMessages(lUID.ToString, True)
                        Next
                        ' Remove all deleted messages from mailbox
                        .Expunge()
                    End If
                    .Disconnect()
                End With
            End Using

            ' The count covers only messages that passed the filters, not every message the search
            ' returned.
            If lMatchCounter = 0 Then
                LogMessage(" • no matching messages found!", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            ElseIf lMatchCounter = 1 Then
                LogMessage(" • 1 matching message processed", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            Else
                LogMessage(" • " & lMatchCounter.ToString & " matching messages processed", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            End If
            LogMessage("-- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

        Catch ex As Exception
            ' Any failure, whether connection, login, a regex pattern, parsing or file I/O, stops
            ' the whole run. Messages already written stay on disk, and queued deletions are not
            ' carried out.
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
            Exit Sub
        End Try

    End Sub
End Module
