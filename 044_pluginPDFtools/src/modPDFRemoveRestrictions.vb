Imports System.IO
Imports GdPicture14

Module modPDFRemoveRestrictions

    ''' <summary>
    ''' Data(1) is the PDF file, which is replaced by a copy without password and restrictions; Data(2)
    ''' = "1" keeps the original as [file].bak first; Data(3) is the document's (owner) password.
    ''' </summary>
    Friend Sub RunPDFRemoveRestrictions(Data() As String, orgData() As String)
        Dim pdfLicense As New LicenseManager
        pdfLicense.RegisterKEY(ReadSerial("GdPictureSDK_PDF"))

        Dim sTempFile As String = Path.GetTempFileName()
        Try
            LogMessage("--- Removing restrictions from PDF file [" & Data(1) & "]...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            Using m_PDF As New GdPicturePDF()
                Dim m_status As GdPictureStatus = m_PDF.LoadFromFile(Data(1), False)
                If m_status <> GdPictureStatus.OK Then
                    LogMessage(">>> ERROR in " & gCommandName & ": " & m_status.ToString, LogMessageEnum.eError, True)
                    Exit Sub
                End If

                ' A file without protection is left as it is.
                If Not m_PDF.IsEncrypted Then
                    LogMessage(" • document has no restrictions", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    LogMessage("--- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    Exit Sub
                End If

                If m_PDF.SetPassword(Data(3)) <> GdPictureStatus.OK Then
                    LogMessage(">>> ERROR: Incorrect password!", LogMessageEnum.eError, True)
                    Exit Sub
                End If

                If m_PDF.SaveToFile(sTempFile) <> GdPictureStatus.OK Then
                    LogMessage(">>> ERROR in " & gCommandName & ": " & m_PDF.GetStat.ToString, LogMessageEnum.eError, True)
                    Exit Sub
                End If
                m_PDF.CloseDocument()
            End Using

            If Data(2) = "1" Then
                _FileCopy(Data(1), Data(1) & ".bak", True)
                LogMessage(" • backup saved to [" & Data(1) & ".bak]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            End If
            _FileMove(sTempFile, Data(1), True)

            LogMessage(" • restrictions removed", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            LogMessage("--- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        Finally
            If FileExists(sTempFile) Then File.Delete(sTempFile)
        End Try
    End Sub

End Module
