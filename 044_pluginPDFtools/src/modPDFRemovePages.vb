Imports System.IO
Imports GdPicture14

Module modPDFRemovePages

    ''' <summary>
    ''' Data(1) is the input path, Data(2) the output path and Data(3) the comma separated page numbers
    ''' (counted from 1) to leave out; the other pages are copied in their order.
    ''' </summary>
    Friend Sub RunPDFRemovePages(Data() As String, orgData() As String)
        Dim pdfLicense As New LicenseManager
        pdfLicense.RegisterKEY(ReadSerial("GdPictureSDK_PDF"))

        Try
            LogMessage("--- Removing pages [" & Data(3) & "] from PDF file [" & Data(1) & "]...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            ' A non-numeric entry throws here and ends in the Catch; empty entries are skipped.
            Dim removePages As New List(Of Integer)
            For Each sPage As String In Data(3).Split(","c)
                If sPage.Trim <> "" Then removePages.Add(Integer.Parse(sPage.Trim))
            Next

            Using m_PDF As New GdPicturePDF()
                Dim m_status As GdPictureStatus = m_PDF.LoadFromFile(Data(1), False)
                If m_status <> GdPictureStatus.OK Then
                    LogMessage(">>> ERROR in " & gCommandName & ": " & m_status.ToString, LogMessageEnum.eError, True)
                    Exit Sub
                End If

                Using m_newPDF As New GdPicturePDF()
                    m_newPDF.NewPDF()
                    m_newPDF.SetCreator(gInfo.Company & " - " & gInfo.LicenseHive & " [" & gCommandName & "]")
                    Dim iRemoved As Integer = 0
                    For p As Integer = 1 To m_PDF.GetPageCount
                        If removePages.Contains(p) Then
                            iRemoved += 1
                        Else
                            m_newPDF.ClonePage(m_PDF, p)
                        End If
                    Next
                    LogMessage(" • " & iRemoved.ToString & " of " & m_PDF.GetPageCount.ToString & " pages removed", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

                    If m_newPDF.SaveToFile(Data(2)) <> GdPictureStatus.OK Then
                        LogMessage(">>> ERROR in " & gCommandName & ": " & m_newPDF.GetStat.ToString, LogMessageEnum.eError, True)
                        Exit Sub
                    End If
                    m_newPDF.CloseDocument()
                End Using
                m_PDF.CloseDocument()
            End Using

            LogMessage(" • output saved to [" & Data(2) & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            LogMessage("--- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

End Module
