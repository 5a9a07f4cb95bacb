' Fetches mail from a POP3 server with the MailBee component and saves every message whose sender
' or subject matches a regular expression to disk. It can save each message as a text or HTML file
' and can extract its attachments. Each matching message goes through four steps in turn: a header
' check, a full download, the choice of a target folder, and the writing of its body and
' attachments. Server indexes of messages to delete are only collected inside that loop. They are
' deleted after all downloads, just before the connection closes.
Imports nsoftware
Imports MailBee

Module modPOPreceiveMail

    ''' <summary>
    ''' Reads every setting by position from Data; orgData is not used here.
    ''' </summary>
    Friend Sub RunPOPreceiveMail(ByVal Data() As String, ByVal orgData() As String)
        ' 0 POP3 Settings
        ' 1 Server = SERVER
        ' 2 Timeout = TIMEOUT
        ' 3 POP3 Account
        ' 4 Username = USERNAME
        ' 5 Password = PASSWORD
        ' 6 POP3 Storage
        ' 7 Destination = DESTINATION
        ' 8 ForceNewFolder = FORCENEWFOLDER
        ' 9 SaveAttachments = SAVEATTACHMENTS
        '10 DeleteMessage = DLEETEMESSAGE
        '11 POP3 Filters
        '12 Filter = FILTER
        '13 Subject = SUBJECTFILTER
        '14 POP3 Export
        '15 Export = EXPORT
        '16 ExportHTML = EXPORTHTML
        '17 ExportHeader = EXPORTHEADER
        '18 ExportFilename = EXPORTFILENAME

        Dim lMailBeePOP3Msg, lMailBeeMsg As Mime.MailMessage
        ' Reset to False for each header, so a message is processed only when at least one
        ' non-empty filter matches it; with both filters empty, nothing matches.
        Dim bMatch As Boolean
        Dim sPath As String
        Dim sMailBeeLog As String
        Dim messageIndex As Integer
        Dim pathIndex As Integer
        Dim sFile As String
        ' Holds the server indexes flagged for deletion; they are acted on only after the header
        ' loop ends.
        Dim MsgIdx As Collection

        Try

            ' The license key is set before any MailBee object is created.
            Global.MailBee.Global.LicenseKey = ReadSerial("MailBee")

            ' Check for attributes
            If Data(14) = "" Then Data(14) = "0"
            ' Blank flags default to "0", which means a plain-text body with the header block
            ' included.
            If Data(15) = "" Then Data(15) = "0"

            messageIndex = 0
            sFile = ""
            MsgIdx = New Collection()

            ' Receive mail from POP3 server
            LogMessage("-- Receiving mail from POP3 server [" & Data(1) & "]...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            LogMessage(" • connecting as user [" & Data(3) & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            Using lMailBeePOP3 As New Pop3Mail.Pop3
                With lMailBeePOP3
                    ' Data(2) is given in seconds and converted to milliseconds here; a blank or
                    ' non-numeric value makes Integer.Parse throw, which the Catch at the end
                    ' logs.
                    .Timeout = Integer.Parse(Data(2)) * 1000
                    .Connect(Data(1))
                    .Login(Data(3), Data(4))

                    ' Download all messages headers
                    If .InboxMessageCount > 0 Then
                        ' Only headers are fetched in this loop; a full download happens below
                        ' just for matching messages.
                        For Each lMailBeePOP3Msg In .DownloadMessageHeaders()

                            bMatch = False
                            ' Check for Filter
                            If Data(12) <> "" Then
                                ' The sender filter is tried against both the display name and the
                                ' address, and a match on either one is enough.
                                If Text.RegularExpressions.Regex.IsMatch(lMailBeePOP3Msg.From.DisplayName, Data(12)) Or Text.RegularExpressions.Regex.IsMatch(lMailBeePOP3Msg.From.Email, Data(12)) Then bMatch = TRUE
                            End If

                            ' Check for Subject Filter
                            If Data(13) <> "" Then
                                If Text.RegularExpressions.Regex.IsMatch(lMailBeePOP3Msg.Subject, Data(13)) Then bMatch = TRUE
                            End If

                            ' Download the message if it matches
                            If bMatch Then
                                LogMessage(" - processing message [" & lMailBeePOP3Msg.Subject & "] from " & lMailBeePOP3Msg.From.DisplayName & " (" & lMailBeePOP3Msg.From.Email & ") ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                                ' The full message, including its body and attachments, is fetched
                                ' by the server index taken from the header.
                                lMailBeeMsg = .DownloadEntireMessage(lMailBeePOP3Msg.IndexOnServer)

                                ' Build and check the filepath
                                pathIndex = 1
                                ' With "1", the first unused numbered subfolder is chosen; for
                                ' example, if Message1 and Message2 already exist under Data(6),
                                ' the message goes to Message3 and pathIndex is left at 3.
                                If Data(8) = "1" Then
                                    sPath = Data(6) & "\" & "Message" & pathIndex.ToString
                                    Do While DirectoryExists(sPath)
                                        pathIndex = pathIndex + 1
                                        sPath = Data(6) & "\" & "Message" & pathIndex.ToString
                                    Loop
                                Else
                                    ' Without a new folder, every message shares Data(6), and
                                    ' pathIndex stays 1 for the file-name search below.
                                    sPath = Data(6)
                                End If
                                ' Create the target directory if it does not yet exist
                                If Not DirectoryExists(sPath) Then
                                    System.IO.Directory.CreateDirectory(sPath)
                                    LogMessage(" • created directory [" & sPath & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                                End If

                                ' A header block is added for plain-text output (Data(14) "0"),
                                ' and for HTML output only when Data(15) is "1"; any other
                                ' Data(14) value gets no header and a plain-text body.
                                sMailBeeLog = ""
                                ' Check for attributes
                                If Data(14) = "0" Or (Data(14) = "1" And Data(15) = "1") Then
                                    ' In HTML mode each header line also ends in a <br /> so the
                                    ' lines stay apart when rendered.
                                    sMailBeeLog = "From:" & lMailBeeMsg.From.DisplayName & " <" & lMailBeeMsg.From.Email & ">"
                                    If Data(14) = "1" Then sMailBeeLog = sMailBeeLog & "<br />"
                                    sMailBeeLog = sMailBeeLog & vbNewLine
                                    sMailBeeLog = sMailBeeLog & "Recipients:" & lMailBeeMsg.GetAllRecipients.AsString
                                    If Data(14) = "1" Then sMailBeeLog = sMailBeeLog & "<br />"
                                    sMailBeeLog = sMailBeeLog & vbNewLine
                                    If lMailBeeMsg.Cc.Count > 0 Then
                                        sMailBeeLog = sMailBeeLog & "CC:" & lMailBeeMsg.Cc.AsString
                                        If Data(14) = "1" Then sMailBeeLog = sMailBeeLog & "<br />"
                                        sMailBeeLog = sMailBeeLog & vbNewLine
                                    End If
                                    sMailBeeLog = sMailBeeLog & "Subject: " & lMailBeeMsg.Subject
                                    If Data(14) = "1" Then sMailBeeLog = sMailBeeLog & "<br />"
                                    sMailBeeLog = sMailBeeLog & vbNewLine
                                    ' The sent date is written only when the message carries one
                                    ' later than Date.MinValue.
                                    If lMailBeeMsg.DateSent > Date.MinValue Then
                                        sMailBeeLog = sMailBeeLog & "Date Sent: " & lMailBeeMsg.DateSent.ToString()
                                        If Data(14) = "1" Then sMailBeeLog = sMailBeeLog & "<br />"
                                        sMailBeeLog = sMailBeeLog & vbNewLine
                                    End If
                                    sMailBeeLog = sMailBeeLog & "Date Received: " & lMailBeeMsg.DateReceived.ToString()
                                    If Data(14) = "1" Then sMailBeeLog = sMailBeeLog & "<br />"
                                    sMailBeeLog = sMailBeeLog & vbNewLine
                                    sMailBeeLog = sMailBeeLog & "---------------------------------------------------------"
                                    If Data(14) = "1" Then sMailBeeLog = sMailBeeLog & "<br />"
                                    sMailBeeLog = sMailBeeLog & vbNewLine
                                End If

                                ' Check for attributes
                                If Data(14) = "1" Then
                                    LogMessage(" • using HTML body", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                                    sMailBeeLog = sMailBeeLog & lMailBeeMsg.BodyHtmlText
                                Else
                                    sMailBeeLog = sMailBeeLog & lMailBeeMsg.BodyPlainText
                                End If

                                ' The text file is written only when Data(7) is "1"; the folder is
                                ' still created and attachments still saved otherwise.
                                If Data(7) = "1" Then

                                    ' Build and check the filepath
                                    sFile = Data(5) & pathIndex.ToString & ".txt"
                                    ' Numbering starts at pathIndex, so the file in folder
                                    ' Message3 starts as prefix3.txt and moves to prefix4.txt if
                                    ' that name is already taken.
                                    Do While FileExists(sPath & "\" & sFile)
                                        pathIndex = pathIndex + 1
                                        sFile = Data(5) & pathIndex.ToString & ".txt"
                                    Loop

                                    ' Create/Write to the log file
                                    Using lMailBeeLogWriter As New System.IO.StreamWriter(sPath & "\" & sFile, True, System.Text.Encoding.Default)
                                        ' The loop above picked a name that does not exist yet, so
                                        ' although the writer opens in append mode it always
                                        ' starts a new file; it uses the system default encoding.
                                        lMailBeeLogWriter.Write(sMailBeeLog)
                                    End Using

                                End If

                                ' Save the attachments
                                If Data(9) = "1" Then
                                    If lMailBeeMsg.HasAttachments Then
                                        For Each oAttach As Mime.Attachment In lMailBeeMsg.Attachments
                                            ' A TNEF attachment is unpacked and all of its inner
                                            ' files are saved into the message folder. Attachments
                                            ' that are neither TNEF nor files are skipped.
                                            If oAttach.IsTnef Then
                                                oAttach.GetAttachmentsFromTnef().SaveAll(sPath)
                                                For Each oSub As Mime.Attachment In oAttach.GetAttachmentsFromTnef()
                                                    LogMessage(" • attachment [" & oSub.Filename & "] saved to [" & sPath & "\" & oSub.Filename & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                                                Next
                                            ElseIf oAttach.IsFile Then
                                                ' Only the file-name part of the attachment name is
                                                ' kept, so any folder parts in it cannot place the
                                                ' file outside sPath.
                                                Dim sAttachName As String = System.IO.Path.GetFileName(oAttach.Filename)
                                                oAttach.Save(sPath & "\" & sAttachName, True)
                                                LogMessage(" • attachment [" & oAttach.Filename & "] saved to [" & sPath & "\" & sAttachName & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                                            End If
                                        Next
                                    End If
                                End If

                                ' Flag the message for deletion
                                If Data(10) = "1" Then
                                    ' Each new index is inserted before the first item, so the
                                    ' collection holds the indexes in reverse of the order they
                                    ' were processed.
                                    If MsgIdx.Count = 0 Then MsgIdx.Add(lMailBeeMsg.IndexOnServer) Else MsgIdx.Add(lMailBeeMsg.IndexOnServer, , 1)
                                    ' This is logged when the message is flagged; the actual
                                    ' delete runs after the loop and never happens if an exception
                                    ' ends the run first.
                                    LogMessage(" • message deleted", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                                End If

                                ' Counts the processed messages for the summary below.
                                messageIndex = messageIndex + 1

                            End If

                        Next
                    End If

                    ' Delete the messages
                    For Each iMsgIndex As Integer In MsgIdx
                        ' Deleting only after the loop means no message is removed while later
                        ' ones are still being downloaded.
                        .DeleteMessage(iMsgIndex)
                    Next

                    ' Disconnect is called explicitly before Using disposes the component.
                    .Disconnect()

                End With
            End Using

            ' The macro is done
            If messageIndex = 0 Then
                ' The summary wording depends on the count: 0, exactly 1, or more.
                LogMessage(" • no matching messages found!", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            ElseIf messageIndex = 1 Then
                LogMessage(" • 1 matching message processed", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            Else
                LogMessage(" • " & messageIndex.ToString & " matching messages processed", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            End If
            LogMessage("-- Done", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

        Catch ex As Exception
            ' Any failure, from parsing, the connection, a regex or the file system, ends the
            ' whole run here and is logged as an error.
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try

    End Sub

End Module
