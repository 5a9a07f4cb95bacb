Imports System.Runtime.InteropServices

''' <summary>
''' The daemon's API for the plugins, triggers and scripts it runs (CreateObject("quavinor.comAPI")):
''' they log through the daemon and have text interpreted with the daemon's variables.
''' </summary>
<ComVisible(True), ProgId("quavinor.comAPI")>
Public Class comAPI
    Implements IDisposable

    ''' <summary>
    ''' A message at a LogMessageEnum level (0 normal, 1 warning, 2 error ...), always logged.
    ''' </summary>
    Public Sub LogMessage(ByVal strMessage As String, ByVal iStatus As Integer)
        modCommonDaemons.LogMessage(strMessage, CType(iStatus, LogMessageEnum), True)
    End Sub

    ''' <summary>
    ''' A plugin's log line for the daemon's background log queue; without the queue it is written
    ''' at once.
    ''' </summary>
    Public Sub LogMessageQueue(ByVal strMessage As String, ByVal strStatus As String, ByVal bDoLog As Boolean, ByVal strWorkflowID As String, ByVal strWorkflowName As String)
        Dim entry As New logClass(strMessage, strStatus, bDoLog, strWorkflowID, strWorkflowName)
        If logQueue IsNot Nothing Then
            logQueue.Enqueue(entry)
        Else
            modCommonDaemons.LogMessageQueue(entry)
        End If
    End Sub

    Public Function CommandInterpreter(ByVal strData As String) As String
        Return modCommonDaemons.CommandInterpreter(strData)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub

End Class
