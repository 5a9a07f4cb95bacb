' Opens a PDF with GdPicture, logs its page count, and stores that count as text in the variable
' named by orgData(2). If the load fails, a thrown exception carrying the GdPicture status is
' turned into an error log by the Catch, and no variable is written.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports System.IO
Imports System.Runtime.InteropServices
Imports GdPicture14
Imports pluginPDFtools.modCommon.LogMessageEnum

Module modPDFGetNumPages

    Friend Sub RunPDFGetNumPages(Data() As String, orgData() As String)
        Dim _GdLicense As New LicenseManager()

        'Set GdPicture license
        _GdLicense.RegisterKEY(ReadSerial("GdPictureSDK_PDF"))

        Try
            LogMessage("--- Retrieving number of pages of PDF file [" & Data(1) & "]...", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

            Using _GdPDF As New GdPicture14.GdPicturePDF
                With _GdPDF
                    ' The status from GetStat is added to the message so the logged error shows
                    ' why GdPicture could not open the file.
                    If .LoadFromFile(Data(1), False) <> GdPicture14.GdPictureStatus.OK Then Throw New Exception("Unable to load PDF file [" & Data(1) & "]: " & .GetStat.ToString)

                    LogMessage(" • document contains [" & .GetPageCount.ToString & "] pages", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

                    'save value to variable
                    Save2Variable(orgData(2), .GetPageCount.ToString)
                    LogMessage(" • value saved to variable " & orgData(2), eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

                    LogMessage("--- Done", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

                    .CloseDocument()
                End With
            End Using
        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, eError, True)
        End Try
    End Sub

End Module
