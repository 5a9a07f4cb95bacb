' Stand-in for GdPicture.NET 14's PDF printing (GdPicturePDF), as pluginFile's PrintPDF calls it: the PDF loaded by LoadFromFile is handed to the lp command (CUPS), which prints it on the default printer.
Imports System.Diagnostics

Namespace GdPicture14

    Partial Public Class GdPicturePDF
        Private _printError As String = ""

        ''' <summary>lp's PDF printing turns each page to the paper by itself: nothing to set.</summary>
        Public Sub PrintSetAutoRotation(ByVal autoRotation As Boolean)
        End Sub

        Public Function Print() As GdPictureStatus
            Return SendToPrinter("")
        End Function

        ''' <summary>Prints scaled to the paper (lp's fit-to-page).</summary>
        Public Function PrintFit() As GdPictureStatus
            Return SendToPrinter("-o fit-to-page ")
        End Function

        Public Function PrintGetLastError() As String
            Return _printError
        End Function

        Private Function SendToPrinter(ByVal options As String) As GdPictureStatus
            If _bytes Is Nothing Then
                _printError = "No document loaded."
                Return GdPictureStatus.InvalidParameter
            End If
            Dim pdfFile As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".pdf")
            Try
                IO.File.WriteAllBytes(pdfFile, _bytes)
                Using lp As Process = Process.Start(New ProcessStartInfo("lp", options & """" & pdfFile & """") With {.UseShellExecute = False, .RedirectStandardError = True, .RedirectStandardOutput = True})
                    _printError = lp.StandardError.ReadToEnd().Trim()
                    lp.WaitForExit()
                    Return If(lp.ExitCode = 0, GdPictureStatus.OK, GdPictureStatus.GenericError)
                End Using
            Catch ex As Exception
                _printError = ex.Message
                Return GdPictureStatus.GenericError
            Finally
                IO.File.Delete(pdfFile)
            End Try
        End Function
    End Class

End Namespace
