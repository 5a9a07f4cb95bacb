Imports Outlook = Microsoft.Office.Interop.Outlook

''' <summary>
''' Sends one mail through Outlook, as the user of the chosen (or default) profile. When the setup asks to
''' wait for Outlook to quit, the host does that after this returns.
''' </summary>
Module modOutlookSendMail

    Friend Sub RunOutlookSendMail(ByVal Data() As String, ByVal orgData() As String)

        ' 1 Recipient address
        ' 2 Subject
        ' 3 Message (MASTER_SEP_9 = line break)
        ' 4 Attachments (";" between files)
        ' 5 Outlook profile (empty = default)
        ' 6 CC address, 7 BCC address
        ' 8 Importance (Low, Normal, High)
        ' 9 Read receipt
        '10 Wait for Outlook to quit, 11 its timeout (both used by the host)
        '12 Outlook version

        Try
            LogMessage("-- Sending mail [" & Data(2) & "] to [" & Data(1) & "] with Outlook...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            Dim lOutlook As New Outlook.Application
            Dim lMAPI As Outlook.NameSpace = lOutlook.GetNamespace("MAPI")
            If Data(5) <> "" Then
                LogMessage(" • using profile [" & Data(5) & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                lMAPI.Logon(Data(5), "", False, True)
            Else
                lMAPI.Logon()
            End If

            Dim lMail As Outlook.MailItem = CType(lOutlook.CreateItem(Outlook.OlItemType.olMailItem), Outlook.MailItem)
            lMail.To = Data(1)
            lMail.CC = Data(6)
            lMail.BCC = Data(7)
            lMail.Subject = Data(2)
            lMail.Body = Data(3).Replace(MASTER_SEP_9, vbCrLf).Replace(MASTER_SEP_6, vbCrLf)
            Select Case Data(8)
                Case "Low"
                    lMail.Importance = Outlook.OlImportance.olImportanceLow
                Case "High"
                    lMail.Importance = Outlook.OlImportance.olImportanceHigh
                Case Else
                    lMail.Importance = Outlook.OlImportance.olImportanceNormal
            End Select
            lMail.ReadReceiptRequested = (Data(9) = "1")
            For Each lFile As String In Data(4).Split(";"c)
                If lFile.Trim() = "" Then Continue For
                lMail.Attachments.Add(lFile.Trim())
                LogMessage(" • attachment [" & lFile.Trim() & "] added", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            Next
            lMail.Send()
            lMAPI.Logoff()

            LogMessage(" • mail handed to Outlook", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            LogMessage("-- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try

    End Sub

End Module
