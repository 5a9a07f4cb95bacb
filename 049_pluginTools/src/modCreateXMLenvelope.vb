' Wraps the bytes of the file Data(1) in an XML envelope and serializes it to Data(2) with
' XmlSerializer. RunCreateXMLenvelope picks the envelope by Data(3): "Standard" builds a
' StandardXmlEnvelope holding description, file name, timestamp and content. "Nordea" first passes
' a license check and then, for Data(4) "0", builds an ApplicationRequest whose fields come from
' the separator-joined Data(6). Other type values do nothing beyond the start and done log lines,
' and each routine logs its own exceptions.
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization

Module modCreateXMLenvelope

    Friend Sub RunCreateXMLenvelope(Data() As String, orgData() As String)

        Try
            LogMessage("-- Creating XML Envelope ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            Dim typeOfEnvelope As String = Data(3)
            Select Case typeOfEnvelope
                Case "Standard"
                    StandardEnvelope(Data)
                Case "Nordea"
                    ' The license check returns False on any exception, so a licensing failure
                    ' shows up here as the no-license error and never reaches the outer Catch.
                    If CheckLicenseCreateXmlEnvelopeNordea() Then
                        Dim typeOfXMLenvelope As String = Data(4)
                        Select Case typeOfXMLenvelope
                            Case "0"    ' Application request
                                NordeaApplicationRequest(Data)
                            Case Else
                        End Select
                    Else
                        LogMessage(">>> ERROR in " & gCommandName & ": No valid license found for [" & "Nordea" & "]", LogMessageEnum.eError, True)
                    End If
                Case Else
            End Select

            ' Logged for every type, including unmatched ones, a refused license or a failed
            ' envelope, because the helpers catch their own errors.
            LogMessage("-- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try

    End Sub

    Private Sub StandardEnvelope(Data() As String)

        Try
            LogMessage(" • creating standard envelope ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            LogMessage("   - input file:" & Data(1), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            LogMessage("   - Description:" & Data(5), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            ' The whole file is read into memory; XmlSerializer writes a Byte() property as base64
            ' text inside its element.
            Dim orgContent As Byte() = File.ReadAllBytes(Data(1))

            Dim objXML As New StandardXmlEnvelope
            objXML.Description = Data(5)
            objXML.Filename = Path.GetFileName(Data(1))
            objXML.Timestamp = Now
            objXML.Content = orgContent

            Dim serializer As XmlSerializer = New XmlSerializer(GetType(StandardXmlEnvelope))
            ' A StreamWriter opened on a path creates or overwrites Data(2) and writes UTF-8.
            Using writer As StreamWriter = New StreamWriter(Data(2))
                serializer.Serialize(writer, objXML)
            End Using

            LogMessage(" • created standard XML-envelope: [" & Data(2) & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & " [Standard]: " & ex.Message, LogMessageEnum.eError, True)
        End Try

    End Sub

    Private Sub NordeaApplicationRequest(Data() As String)

        Try
            LogMessage(" • creating Nordea - Application Request envelope ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            LogMessage(" - input file:" & Data(1), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            ' Data(6) holds five fields joined by MASTER_SEP_M, matched case-insensitively because
            ' of CompareMethod.Text. The parts A, B, C, D, E map in order to CustomerId, Command,
            ' Environment, TargetId and FileType. Fewer than five parts makes an index throw,
            ' which the Catch logs before any file is read.
            LogMessage(" - CustomerId:" & Split(Data(6), MASTER_SEP_M, -1, CompareMethod.Text)(0), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            LogMessage(" - Command:" & Split(Data(6), MASTER_SEP_M, -1, CompareMethod.Text)(1), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            LogMessage(" - Environment:" & Split(Data(6), MASTER_SEP_M, -1, CompareMethod.Text)(2), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            LogMessage(" - TargetId:" & Split(Data(6), MASTER_SEP_M, -1, CompareMethod.Text)(3), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            LogMessage(" - FileType:" & Split(Data(6), MASTER_SEP_M, -1, CompareMethod.Text)(4), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            Dim orgContent As Byte() = File.ReadAllBytes(Data(1))

            Dim objXML As New ApplicationRequest
            objXML.CustomerId = Split(Data(6), MASTER_SEP_M, -1, CompareMethod.Text)(0)
            objXML.Command = Split(Data(6), MASTER_SEP_M, -1, CompareMethod.Text)(1)
            objXML.Environment = Split(Data(6), MASTER_SEP_M, -1, CompareMethod.Text)(2)
            objXML.TargetId = Split(Data(6), MASTER_SEP_M, -1, CompareMethod.Text)(3)
            objXML.FileType = Split(Data(6), MASTER_SEP_M, -1, CompareMethod.Text)(4)
            ' Gives text of the form company, space, short product name, " v" and the running
            ' application's ProductVersion.
            objXML.SoftwareId = gInfo.Company & " " & gInfo.ProductNameShort & " v" & Application.ProductVersion
            objXML.Timestamp = Now
            objXML.Content = orgContent

            Dim serializer As XmlSerializer = New XmlSerializer(GetType(ApplicationRequest))
            Using writer As StreamWriter = New StreamWriter(Data(2))
                serializer.Serialize(writer, objXML)
            End Using

            LogMessage(" • created XML-envelope: [" & Data(2) & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))


        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & " [NordeaApplicationRequest]: " & ex.Message, LogMessageEnum.eError, True)
        End Try

    End Sub

    ''' <summary>
    ''' Temporarily sets gInfo.ApplicationID to the Nordea feature ID, and ApplicationDATA as well
    ''' for one specific company value, while DongleCode.CheckLicense runs. The Finally restores
    ''' both original values whether the check returns or throws.
    ''' </summary>
    Friend Function CheckLicenseCreateXmlEnvelopeNordea() As Boolean

        ' Saved before the Try so the Finally can put them back.
        Dim orgID As String = gInfo.ApplicationID
        Dim orgData As String = gInfo.ApplicationDATA
        Try
            gInfo.ApplicationID = "CreateXMLenvelopeNordea"
            Select Case gInfo.Company
                Case "Obterel AB"
                    gInfo.ApplicationDATA = "<APPLICATION_DATA>"
            End Select
            Dim objCL As New pluginTools.DongleCode
            CheckLicenseCreateXmlEnvelopeNordea = objCL.CheckLicense()

        Catch ex As Exception
            ' Any exception during the check counts as unlicensed.
            CheckLicenseCreateXmlEnvelopeNordea = False
        Finally
            gInfo.ApplicationID = orgID
            gInfo.ApplicationDATA = orgData
        End Try

    End Function


End Module
