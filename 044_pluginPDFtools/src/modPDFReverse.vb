Imports System.IO
Imports GdPicture14

Module modPDFReverse

    ''' <summary>
    ''' Data(1) is the input path and Data(2) the output path; with no output path the input file is
    ''' replaced. The pages are written last to first.
    ''' </summary>
    Friend Sub RunPDFReverse(Data() As String, orgData() As String)
        Dim pdfLicense As New LicenseManager
        pdfLicense.RegisterKEY(ReadSerial("GdPictureSDK_PDF"))

        Dim sOutput As String = Data(2)
        If sOutput = "" Then sOutput = Path.GetTempFileName()

        Try
            LogMessage("--- Reversing the page order of PDF file [" & Data(1) & "]...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            Using m_PDF As New GdPicturePDF()
                Dim m_status As GdPictureStatus = m_PDF.LoadFromFile(Data(1), False)
                If m_status <> GdPictureStatus.OK Then
                    LogMessage(">>> ERROR in " & gCommandName & ": " & m_status.ToString, LogMessageEnum.eError, True)
                    Exit Sub
                End If

                Using m_newPDF As New GdPicturePDF()
                    m_newPDF.NewPDF()
                    m_newPDF.SetCreator(gInfo.Company & " - " & gInfo.LicenseHive & " [" & gCommandName & "]")
                    For p As Integer = m_PDF.GetPageCount To 1 Step -1
                        m_newPDF.ClonePage(m_PDF, p)
                    Next
                    LogMessage(" • " & m_PDF.GetPageCount.ToString & " pages reversed", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

                    If m_newPDF.SaveToFile(sOutput) <> GdPictureStatus.OK Then
                        LogMessage(">>> ERROR in " & gCommandName & ": " & m_newPDF.GetStat.ToString, LogMessageEnum.eError, True)
                        Exit Sub
                    End If
                    m_newPDF.CloseDocument()
                End Using
                m_PDF.CloseDocument()
            End Using

            If Data(2) = "" Then
                _FileMove(sOutput, Data(1), True)
                LogMessage(" • sourcefile updated", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            Else
                LogMessage(" • output saved to [" & Data(2) & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            End If
            LogMessage("--- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        Finally
            If Data(2) = "" AndAlso FileExists(sOutput) Then File.Delete(sOutput)
        End Try
    End Sub

End Module
