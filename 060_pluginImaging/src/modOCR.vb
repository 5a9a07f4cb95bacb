' Extracts text from an image with Tesseract after GdPicture re-encodes the input as a temporary
' JPEG. RunOCR reads the image path from Data(1) and the language from Data(2). Data(3) is the
' save-to-variable flag, with the variable name in orgData(4). Data(5) is the save-to-file flag,
' with the file path in Data(6). Temporary files are deleted and the imaging object disposed in
' Finally.
Imports System.IO
Imports System.Text
Imports GdPicture14
Imports Tesseract

Module modOCR
    ''' <summary>
    ''' Run OCR command
    ''' </summary>
    ''' <remarks>
    ''' <comp file="/pluginImaging/OCR">
    ''' <para>Extracts text from a scanned bitmap using <a href="https://github.com/tesseract-ocr/tesseract">Tesseract OCR Engine</a>.</para>
    ''' </comp>
    ''' </remarks>
    Friend Sub RunOCR(Data() As String, orgData() As String)
        Dim oGdP As New GdPictureImaging
        ' GetTempFileName creates an empty file at TMPbase. The JPEG goes to a second path with
        ' ".jpg" appended, so Finally deletes both.
        Dim TMPbase As String = Path.GetTempFileName
        Dim TMPfile As String = TMPbase & ".jpg"
        Try
            LogMessage($"--- Extracting text from [{Data(1)}] using OCR (language={Data(2)})...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            Dim oGdPLic As New LicenseManager
            oGdPLic.RegisterKEY(ReadSerial("GdPictureSDK_PDF"))

            LogMessage($" • processing ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            Dim oImg As Integer = oGdP.CreateGdPictureImageFromFile(Data(1))
            ' Re-encodes the input as a JPEG at quality 100 for Pix.LoadFromFile. A non-OK status
            ' ends the command after the image is released.
            Dim lStatus As GdPictureStatus = oGdP.SaveAsJPEG(oImg, TMPfile, 100)
            If lStatus <> GdPictureStatus.OK Then
                LogMessage($">>> ERROR in {gCommandName}: {lStatus.ToString} (possible unsupported fileformat)", LogMessageEnum.eError, True)
                oGdP.ReleaseGdPictureImage(oImg)
                Exit Sub
            End If
            oGdP.ReleaseGdPictureImage(oImg)

            ' Language data is loaded from Tools\TessData under the startup folder, and Data(2)
            ' names the language.
            Using oEngine As New TesseractEngine($"{Application.StartupPath}\Tools\TessData", Data(2), EngineMode.Default)
                Using oImage As Pix = Pix.LoadFromFile(TMPfile)
                    Using oPage As Page = oEngine.Process(oImage)
                        ' The mean confidence is a fraction scaled to a truncated percentage. For
                        ' example, 0.873 * 100 = 87.3 is shown as 87%.
                        LogMessage($" • confidence-level: {Int((oPage.GetMeanConfidence * 100)).ToString}%", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                        Dim sExtract As String = oPage.GetText()
                        LogMessage($" • {sExtract.Length} bytes text extracted from imagefile", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

                        ' The flag comes from Data, but the variable name comes from orgData.
                        If Data(3) = "1" Then
                            Save2Variable(orgData(4), sExtract)
                            LogMessage($" • text saved to variable <{orgData(4)}>", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                        End If

                        If Data(5) = "1" Then
                            ' Overwrites any existing file at Data(6), using Encoding.Default.
                            File.WriteAllText(Data(6), sExtract, Encoding.Default)
                            LogMessage($" • text saved to file [{Data(6)}", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                        End If

                    End Using
                End Using
            End Using

            LogMessage($"--- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

        Catch ex As Exception
            ' Uses the inner exception's message when one exists, otherwise the exception's own
            ' message.
            LogMessage($">>> ERROR in {gCommandName}: {If(ex.InnerException, ex).Message}", LogMessageEnum.eError, True)
            ' This hint is logged after every caught exception, not only after engine failures.
            LogMessage($">>> ATTENTION: You may need to install VS2015-Redistributable files ({{installdir\tools\vcredist}})", LogMessageEnum.eError, True)
        Finally
            If FileExists(TMPfile) Then File.Delete(TMPfile)
            If FileExists(TMPbase) Then File.Delete(TMPbase)
            oGdP.Dispose()
        End Try
    End Sub

End Module
