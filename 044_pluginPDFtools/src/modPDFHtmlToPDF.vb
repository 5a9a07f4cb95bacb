' Converts the HTML source in Data(1) into a PDF written to Data(2) using the PDFTech library. The
' license is assigned to PDFDocument before any document is created; the document is then
' constructed with its output path, filled by ImportHTML and written by Save.
Option Explicit On

Imports System.Windows.Forms
Imports System.IO
Imports System.Runtime.InteropServices
Imports PDFTech
Imports pluginPDFtools.modCommon.LogMessageEnum

Module modPDFHtmlToPDF

    Friend Sub RunPDFHtmlToPDF(Data() As String, orgData() As String)
        PDFDocument.License = modCommon.ReadSerial("PDFTechLib")

        Dim _PdfDoc As PDFDocument = Nothing
        Try
            LogMessage("--- Importing [" & Data(1) & "] to PDF file [" & Data(2) & "]...", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            LogMessage(" • importing...", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

            ' Margins are read in millimetres because UnitOfMeasure is set first, so 5 means a 5
            ' mm border on each side.
            Dim _PdfOptions As New PDFTech.PDFCreationOptions
            _PdfOptions.UnitOfMeasure = PDFTech.UnitOfMeasure.Millimeters
            _PdfOptions.TopMargin = 5
            _PdfOptions.LeftMargin = 5
            _PdfOptions.BottomMargin = 5
            _PdfOptions.RightMargin = 5

            _PdfDoc = New PDFDocument(Data(2), _PdfOptions)

            _PdfDoc.ImportHTML(Data(1))

            LogMessage(" • imported " & _PdfDoc.PageCount.ToString & " page(s)", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

            _PdfDoc.Save()

            LogMessage("--- Done", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, eError, True)

            ' Abort has its own Try with an empty Catch because _PdfDoc is still Nothing if the
            ' constructor failed; any error from Abort is discarded, so only the original message
            ' is logged.
            Try
                _PdfDoc.Abort()
            Catch ex2 As Exception
            End Try
        End Try
    End Sub

End Module
