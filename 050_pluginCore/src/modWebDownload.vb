Imports System.IO

Module modWebDownload

    ''' <summary>
    ''' Data(1) is the URL (http, https or ftp), Data(2) the output directory, Data(3)="1"
    ''' overwrites, Data(4) and Data(5) are user name and password, Data(6) the file name (empty:
    ''' the name in the URL) and Data(7) the timeout in seconds.
    ''' </summary>
    Friend Sub RunWebDownload(ByVal Data() As String, ByVal orgData() As String)
        Try
            Dim sFilename As String = Data(6)
            If sFilename = "" Then sFilename = Path.GetFileName(New Uri(Data(1)).LocalPath)
            Dim sDestination As String = Path.Combine(Data(2), sFilename)
            Dim iTimeout As Integer = 10
            If IsNumeric(Data(7)) Then iTimeout = CInt(Data(7))

            LogMessage("-- Downloading [" & Data(1) & "] to [" & sDestination & "] .....", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            My.Computer.Network.DownloadFile(Data(1), sDestination, Data(4), Data(5), False, iTimeout * 1000, Data(3) = "1")
            LogMessage(" • " & New FileInfo(sDestination).Length.ToString & " bytes downloaded", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

End Module
