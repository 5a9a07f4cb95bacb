' Holds a daemon while the shared _CATCHUP_ flag is set, refreshing statistics around the wait,
' and tests whether gTriggers holds a named trigger.
Imports System.Threading
Imports quavinor.modCommonTools
Imports quavinor.modCommonNetwork
Imports quavinor.modCommonAll
Imports quavinor.modCommonDatabase
Imports quavinor.modCommonFile
Imports System.Net.Mail


Partial Module modCommonDaemons

    Private Sub CheckFlushBuffer()
        Try
            If _CATCHUP_ Then
                UpdateStatistics(False, "", False)
                ' There is no timeout, so this returns only after another thread clears _CATCHUP_.
                Do While _CATCHUP_
                    Thread.Sleep(25)
                Loop
                UpdateStatistics(False, "", False)
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in CheckFlushBuffer: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    Private Function TriggerExists(ByVal triggerName As String) As Boolean
        Try
            ' Existence is judged by whether this lookup throws: any exception yields False.
            Dim trigName As String = gTriggers.Item(triggerName).Name
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Module
