Imports System.IO

Module modLogMessage

    ''' <summary>
    ''' Data(1) is the message, written to the workflow log. Data(2)="1" also writes it to the file
    ''' Data(3), started anew when Data(4)="1". Data(5)="1" writes it to the event log with type
    ''' Data(6) (Normal, Warning, Error) under source Data(7). Data(8)="1" posts it to the web
    ''' monitor with status Data(9) (Ok, Warning, Error).
    ''' </summary>
    Friend Sub RunLogMessage(ByVal Data() As String, ByVal orgData() As String)
        Try
            LogMessage(Data(1), LogMessageEnum.eNormal, True)

            If Data(2) = "1" Then
                Using sw As New StreamWriter(Data(3), Data(4) <> "1", System.Text.Encoding.Default)
                    sw.WriteLine("[" & Date.Now.ToString("dd-MM-yyyy HH:mm:ss.fff") & "] " & Data(1))
                End Using
                LogMessage(" • message written to [" & Data(3) & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            End If

            If Data(5) = "1" Then
                Dim eType As EventLogEntryType = EventLogEntryType.Information
                Select Case Data(6)
                    Case "Warning"
                        eType = EventLogEntryType.Warning
                    Case "Error"
                        eType = EventLogEntryType.Error
                End Select
                EventLog.WriteEntry(Data(7), Data(1), eType)
                LogMessage(" • message written to the eventlog [" & Data(7) & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            End If

            If Data(8) = "1" Then
                Dim eStatus As LogMessageEnum = LogMessageEnum.eNormal
                Select Case Data(9)
                    Case "Warning"
                        eStatus = LogMessageEnum.eWarning
                    Case "Error"
                        eStatus = LogMessageEnum.eError
                End Select
                Log2WEB(Data(1), eStatus, Date.Now.ToString("dd-MM-yyyy ") & Date.Now.TimeOfDay.ToString("hh\:mm\:ss\.ffff"))
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

End Module
