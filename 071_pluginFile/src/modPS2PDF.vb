' Converts a PostScript file to PDF through the Distiller COM library (ACRODISTXLib) and keeps the
' Distiller's messages for the job. RunPS2PDF takes its settings from the Data array, resets the
' shared error flag and message collection, runs FileToPDF and releases the COM object. It then
' either saves the collected messages next to the PDF or deletes an old log. The event handlers
' feed the shared state: aDist_OnLogMessage fills gMessages, and it and aDist_OnJobFail set
' iError, which decides log saving and deletion of the source file.
Imports System.IO
Imports System.Runtime.InteropServices
Imports ACRODISTXLib

Friend Partial Module modPS2PDF

    ''' <summary>
    ''' RunPS2PDF uses this only after CreateDistillerInstance returns True. It releases the object
    ''' with FinalReleaseComObject at the end of each run, so a released instance cannot serve
    ''' another conversion.
    ''' </summary>
    Private aDist As PdfDistiller = Nothing

    'Exception "Catastrophic error"  COM exceptions may mean that a Flushing error occured! Most likely a font error.
    'Exception "0x80020009"  COM exceptions may mean that a Flushing error occured! Most likely a font error.

    Private Sub aDist_OnJobDone(ByVal strInputPostScript As String, ByVal strOutputPDF As String)
        LogMessage("Conversion of [" & strInputPostScript & "] complete", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
    End Sub

    Private Sub aDist_OnJobFail(ByVal strInputPostScript As String, ByVal strOutputPDF As String)
        LogMessage("Conversion of [" & strInputPostScript & "] failed!", LogMessageEnum.eError, True)
        ' A set flag makes SAVEONERROR write the log and stops the PostScript file from being
        ' deleted.
        iError = True
    End Sub

    Private Sub aDist_OnJobStart(ByVal strInputPostScript As String, ByVal strOutputPDF As String)
        LogMessage("Conversion started, working on [" & strInputPostScript & "].....", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
    End Sub

    ''' <summary>
    ''' A value of 1 also logs ordinary Distiller messages; any other value keeps them out of the
    ''' log, although they are still collected.
    ''' </summary>
    Private iShowMessages As Integer
    Private iError As Boolean
    Private gMessages As Collection

    Private Sub aDist_OnLogMessage(ByVal strMessage As String)
        Try
            ' Line breaks are stripped so each message is one line in the log file. A message made
            ' only of CR/LF becomes empty and is dropped.
            strMessage = strMessage.Replace(vbLf, "")
            strMessage = strMessage.Replace(vbCr, "")
            If strMessage <> "" Then
                gMessages.Add(strMessage)
                ' The checks are ordered, and only 'no pdf file produced' counts as a failure.
                ' Lines containing 'error:' are logged as warnings and leave iError unchanged.
                If strMessage.Contains("no pdf file produced") Then
                    LogMessage(strMessage, LogMessageEnum.eError, True)
                    iError = True
                ElseIf strMessage.Contains("error:") Then
                    LogMessage(strMessage, LogMessageEnum.eWarning, gSettingsRuntime.Rows(0)("AutoLog"))
                ElseIf strMessage.Contains("warning:") Then
                    LogMessage(strMessage, LogMessageEnum.eWarning, gSettingsRuntime.Rows(0)("AutoLog"))
                ElseIf strMessage.Contains("flushing:") Then
                    LogMessage(strMessage, LogMessageEnum.eWarning, gSettingsRuntime.Rows(0)("AutoLog"))
                Else
                    If iShowMessages = 1 Then LogMessage(strMessage, LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                End If
            End If
        Catch ex As Exception
            LogMessage("ERROR in aDistLogmessage: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    Friend Sub RunPS2PDF(ByVal Data() As String, ByVal orgData() As String)
        Dim sStage As String = ""

        Try
            sStage = "Init"
            If CreateDistillerInstance() = True Then
                iShowMessages = 0
                iError = False

                gMessages = New Collection

                LogMessage("Converting Postscript file to PDF file [" & Data(2) & "].....", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

                sStage = "Setup"
                ' Integer.Parse throws on an empty or non-numeric value, and the outer Catch then
                ' reports it with phase Setup.
                iShowMessages = Integer.Parse(Data(5))
                iError = False

                aDist.bSpoolJobs = 0

                'show window
                If Data(4) <> "" Then aDist.bShowWindow = Integer.Parse(Data(4)) Else aDist.bShowWindow = 0

                sStage = "Convert"
                'go
                Try
                    ' Data(1) is the PostScript input and Data(2) the PDF output. On an exception
                    ' the COM object is released and the exception rethrown, so the log handling
                    ' below is skipped and the outer Catch reports phase Convert.
                    aDist.FileToPDF(Data(1), Data(2), Data(3))
                Catch
                    Try
                        Marshal.FinalReleaseComObject(aDist)
                    Catch ex As Exception

                    End Try
                    Throw
                End Try

                sStage = "Cleanup"
                Try
                    Marshal.FinalReleaseComObject(aDist)
                Catch ex As Exception

                End Try
                'wait until Distiller is completely released
                Try
                    GC.WaitForPendingFinalizers()
                Catch ex As Exception

                End Try


                'save logfile on error is done automatically when error occures, but should be a seperate option I think
                'when no PDF is generated a logfile will be written as well
                If Data(6) = "SAVE" Or (Data(6) = "SAVEONERROR" And iError = True) Then
                    ' SAVE always writes the log, and SAVEONERROR writes it only when iError is
                    ' set. Nothing is written if no messages arrived.
                    If gMessages.Count > 0 Then SaveLogfile(Data(2))
                Else
                    ' Otherwise an old log beside the PDF is removed; e.g. C:\out\report.pdf maps
                    ' to C:\out\report.log.
                    Dim sLogfile As String = Path.Combine(Path.GetDirectoryName(Data(2)), Path.GetFileNameWithoutExtension(Data(2)) & ".log")
                    If FileExists(sLogfile) Then
                        File.Delete(sLogfile)
                    End If
                End If
                gMessages = Nothing

                'delete Postscript file after distilling is done
                If iError = False And Data(7) = "1" Then
                    ' The source is deleted only when no failure was flagged and Data(7) is 1.
                    File.Delete(Data(1))
                    LogMessage("Deleted postscript file [" & Data(1), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                End If
            Else
                LogMessage(">>> ERROR in " & gCommandName & ": could not create Distiller object!", LogMessageEnum.eError, True)
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & " (phase=" & sStage & "): " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    Private Sub SaveLogfile(ByVal PDFfile As String)
        Try
            ' The log name follows the same rule as the deletion in RunPS2PDF. The file is opened
            ' for appending in the system default encoding, so repeated runs add to an existing
            ' log.
            Dim sLogfile As String = Path.Combine(Path.GetDirectoryName(PDFfile), Path.GetFileNameWithoutExtension(PDFfile) & ".log")
            Using oDistillerMessages As StreamWriter = New StreamWriter(sLogfile, True, System.Text.Encoding.Default)
                Dim sMessage As String
                For Each sMessage In gMessages
                    oDistillerMessages.WriteLine(sMessage)
                Next
            End Using
            LogMessage("Saved logfile [" & sLogfile & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
        Catch ex As Exception
            ' A failed log write is only a warning and does not affect the conversion.
            LogMessage("WARNING: Could not save logfile [" & ex.Message & "]", LogMessageEnum.eWarning, gSettingsRuntime.Rows(0)("AutoLog"))
        End Try
    End Sub

End Module
