Imports System.IO

Module modBackupEventLog

    ''' <summary>
    ''' Data(1) is LOCAL or REMOTE, Data(2) the remote machine, Data(3) the log name and Data(4) the
    ''' output file. Every entry of the log is written to the output file, one line each.
    ''' </summary>
    Friend Sub RunBackupEventLog(ByVal Data() As String, ByVal orgData() As String)
        Try
            Dim sMachine As String = "."
            If Data(1) = "REMOTE" Then sMachine = Data(2)
            Dim iCount As Integer = 0

            LogMessage("-- Backing up eventlog [" & Data(3) & "] of [" & If(sMachine = ".", "LOCAL", sMachine) & "] to [" & Data(4) & "] .....", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            Using evLog As New EventLog(Data(3), sMachine)
                Using sw As New StreamWriter(Data(4), False, System.Text.Encoding.UTF8)
                    For Each entry As EventLogEntry In evLog.Entries
                        sw.WriteLine(entry.TimeGenerated.ToString("dd-MM-yyyy HH:mm:ss") & vbTab & entry.EntryType.ToString & vbTab & entry.Source & vbTab & entry.InstanceId.ToString & vbTab & entry.Message.Replace(vbCrLf, " ").Replace(vbLf, " "))
                        iCount += 1
                    Next
                End Using
            End Using
            LogMessage(" • " & iCount.ToString & " entries saved", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

End Module
