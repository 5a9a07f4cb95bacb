''' <summary>
''' Calls the SMS SOAP service at a fixed HTTP address over a BasicHttpBinding channel and runs one
''' operation chosen by Data(1). "SendSMS" sends Data(7) from the sender in Data(5) to the number in
''' Data(6), using the credentials in Data(2) and Data(3), and stores the returned id in the
''' variable named by DataOrg(10). "GetSmsStatus" queries the id in Data(11) and stores the status
''' in the variable named by DataOrg(12). Any other Data(1) value calls nothing and only logs Done.
''' The channel and factory are closed in Finally whatever happens.
''' </summary>
Module modSmsService

    Friend Sub RunSmsService(ByVal Data() As String, ByVal DataOrg() As String)

        Dim sms As WebDatatalSE.SmsSoapServerPortType
        Dim cmSms As System.ServiceModel.ChannelFactory(Of WebDatatalSE.SmsSoapServerPortType) = Nothing

        Try

            Dim biSms As New System.ServiceModel.BasicHttpBinding
            cmSms = New System.ServiceModel.ChannelFactory(Of WebDatatalSE.SmsSoapServerPortType)(biSms, New System.ServiceModel.EndpointAddress(New System.Uri("http://sms.datatal.se/v3/soap_server.php")))
            sms = cmSms.CreateChannel()

            Select Case Data(1)
                Case "SendSMS"

                    LogMessage("-- Sending SMS to [" & Data(6) & "] (http://sms.datatal.se) ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                    LogMessage(" • Customer Id: " & Data(2), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                    If Data(4) <> "" Then LogMessage(" • Referral: " & Data(4), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                    If Data(5) <> "" Then LogMessage(" • From Fields: " & Data(5), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                    If Data(6) <> "" Then LogMessage(" • Mobile Nr.: " & Data(6), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                    If Data(8) <> "" Then LogMessage(" • Request Reply: " & Data(8), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                    If Data(9) <> "" Then LogMessage(" • Replay Mail: " & Data(9), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

                    LogMessage(" • busy ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                    ' MASTER_SEP_9 marks line breaks in Data(7) and becomes CRLF here; the Object
                    ' reply is converted to a String array, and element 0 is taken as the SMS id.
                    Dim sms_Id As String() = sms.sendSMS(Data(2), Data(3), Data(4), Data(5), Data(6), Replace(Data(7), MASTER_SEP_9, vbCrLf), Data(8), Data(9))
                    Save2Variable(DataOrg(10), sms_Id(0))

                    LogMessage(" • SMS Id [" & sms_Id(0) & "] saved to variable " & DataOrg(10), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

                Case "GetSmsStatus"

                    LogMessage("-- Get SMS Status from ID [" & Data(11) & "] (http://sms.datatal.se) ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

                    LogMessage(" • busy ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

                    Dim sms_Status As String = sms.getSmsStatus(Data(11))
                    Save2Variable(DataOrg(12), sms_Status)

                    LogMessage(" • status [" & sms_Status & "] saved to variable " & DataOrg(12), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

            End Select

            LogMessage("-- Done", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        Finally
            Try
                ' Closes the channel first and swallows its errors, including the one from a
                ' Nothing channel when setup failed before CreateChannel, so closing the factory
                ' still runs.
                DirectCast(sms, System.ServiceModel.ICommunicationObject).Close()
            Catch ex As Exception

            End Try

            Try
                If cmSms IsNot Nothing Then cmSms.Close()
            Catch ex As Exception
                ' When Close throws, for example on a faulted factory, Abort tears it down without
                ' the graceful shutdown.
                cmSms.Abort()
            End Try

            sms = Nothing
        End Try

    End Sub

End Module
