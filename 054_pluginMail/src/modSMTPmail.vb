Imports System.Net
Imports System.Net.Mail
Imports System.Text.RegularExpressions

''' <summary>
''' Sends one mail over SMTP from the SMTPmail setup fields. SendMail runs the same way: the host has put
''' its own mail server settings (server, port, timeout, login, SSL) into those slots.
''' </summary>
Module modSMTPmail

    Friend Sub RunSMTPmail(ByVal Data() As String, ByVal orgData() As String)

        ' 1 SMTP server
        ' 2 Sender name, 3 Sender address
        ' 4 Recipient name, 5 Recipient address
        ' 6 CC name, 7 CC address
        ' 8 BCC address
        ' 9 Subject
        '10 Message ("}:{" = line break)
        '11 Attachments (";" between files)
        '12 Port, 13 Timeout (sec.)
        '14 Username, 15 Password
        '16 SSL, 17 HTML
        '18 Priority (Low, Normal, High)
        '19 Delivery notification (a DeliveryNotificationOptions name)
        '20 Address validation

        Try
            ' Empty fields take the form's defaults.
            If Data(12) = "" Then Data(12) = "25"
            If Data(13) = "" Then Data(13) = "30"
            If Data(16) = "" Then Data(16) = "0"
            If Data(18) = "" Then Data(18) = "Normal"
            If Data(19) = "" Then Data(19) = "None"

            LogMessage("-- Sending mail [" & Data(9) & "] to [" & Data(5) & "] through SMTP server [" & Data(1) & ":" & Data(12) & "]...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            Using lMail As New MailMessage
                lMail.From = New MailAddress(Data(3), Data(2))
                AddAddresses(lMail.To, Data(5), Data(4), Data(20) = "1")
                AddAddresses(lMail.CC, Data(7), Data(6), Data(20) = "1")
                AddAddresses(lMail.Bcc, Data(8), "", Data(20) = "1")
                lMail.Subject = Data(9)
                lMail.Body = Replace(Replace(Data(10), "}:{", vbCrLf), MASTER_SEP_6, vbCrLf)
                lMail.IsBodyHtml = (Data(17) = "1")
                lMail.Priority = [Enum].Parse(GetType(MailPriority), Data(18), True)
                lMail.DeliveryNotificationOptions = [Enum].Parse(GetType(DeliveryNotificationOptions), Data(19), True)

                For Each lFile As String In Data(11).Split(";"c)
                    If lFile.Trim() = "" Then Continue For
                    lMail.Attachments.Add(New Attachment(lFile.Trim()))
                    LogMessage(" • attachment [" & lFile.Trim() & "] added", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                Next

                Using lSMTP As New SmtpClient(Data(1), Integer.Parse(Data(12)))
                    lSMTP.Timeout = Integer.Parse(Data(13)) * 1000
                    lSMTP.EnableSsl = CBool(Data(16))
                    If Data(14) <> "" Then lSMTP.Credentials = New NetworkCredential(Data(14), Data(15))
                    lSMTP.Send(lMail)
                End Using
            End Using

            LogMessage(" • mail sent", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            LogMessage("-- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try

    End Sub

    ''' <summary>
    ''' Adds the addresses of a field (";" or "," between them); the name goes with a single address. With
    ''' validation on, an address that is not of the form name@domain.tld stops the mail.
    ''' </summary>
    Private Sub AddAddresses(lList As MailAddressCollection, strAddresses As String, strName As String, bValidate As Boolean)
        Dim lAddresses() As String = strAddresses.Split(New Char() {";"c, ","c}, StringSplitOptions.RemoveEmptyEntries)
        For Each lAddress As String In lAddresses
            If bValidate AndAlso Not Regex.IsMatch(lAddress.Trim(), "^[^@\s<>]+@[^@\s<>]+\.[^@\s<>.]+$") Then
                Throw New FormatException("invalid e-mail address [" & lAddress.Trim() & "]")
            End If
            If lAddresses.Length = 1 AndAlso strName <> "" Then
                lList.Add(New MailAddress(lAddress.Trim(), strName))
            Else
                lList.Add(New MailAddress(lAddress.Trim()))
            End If
        Next
    End Sub

End Module
