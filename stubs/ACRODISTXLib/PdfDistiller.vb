' Stand-in for Adobe Acrobat Distiller's COM object (ACRODISTXLib.PdfDistiller): converts PostScript to PDF with ghostscript (gs, pdfwrite).
Imports System.Diagnostics

Namespace ACRODISTXLib

    Public Class PdfDistiller
        Public Event OnJobStart(ByVal strInputPostScript As String, ByVal strOutputPDF As String)
        Public Event OnJobDone(ByVal strInputPostScript As String, ByVal strOutputPDF As String)
        Public Event OnJobFail(ByVal strInputPostScript As String, ByVal strOutputPDF As String)
        Public Event OnLogMessage(ByVal strMessage As String)

        Public Property bSpoolJobs As Short
        Public Property bShowWindow As Short

        ''' <summary>
        ''' Converts the file; returns 1 when the PDF was written, 0 when not. Distiller job options files
        ''' have no ghostscript equivalent: ghostscript's own defaults apply. Every line gs prints is
        ''' reported through OnLogMessage.
        ''' </summary>
        Public Function FileToPDF(ByVal strInputPostScript As String, ByVal strOutputPDF As String, ByVal strJobOptions As String) As Short
            RaiseEvent OnJobStart(strInputPostScript, strOutputPDF)
            Dim ok As Boolean = False
            Try
                If IO.File.Exists(strOutputPDF) Then IO.File.Delete(strOutputPDF)
                Dim info As New ProcessStartInfo("gs") With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True, .CreateNoWindow = bShowWindow = 0}
                info.Arguments = "-dBATCH -dNOPAUSE -dSAFER -sDEVICE=pdfwrite -sOutputFile=""" & strOutputPDF & """ """ & strInputPostScript & """"
                Using gs As Process = Process.Start(info)
                    Dim errors = gs.StandardError.ReadToEndAsync()
                    Dim output As String = gs.StandardOutput.ReadToEnd()
                    gs.WaitForExit()
                    For Each line As String In (output & vbLf & errors.Result).Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
                        RaiseEvent OnLogMessage(line)
                    Next
                    ok = gs.ExitCode = 0 AndAlso IO.File.Exists(strOutputPDF)
                End Using
            Catch ex As Exception
                RaiseEvent OnLogMessage(ex.Message)
            End Try
            If ok Then
                RaiseEvent OnJobDone(strInputPostScript, strOutputPDF)
            Else
                RaiseEvent OnJobFail(strInputPostScript, strOutputPDF)
            End If
            Return If(ok, 1S, 0S)
        End Function
    End Class

End Namespace
