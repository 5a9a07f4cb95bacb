Imports System.IO

Module modDeleteFile

    ''' <summary>
    ''' Data(1) is a file or a wildcard pattern. Data(2)="1" deletes only 0-byte files, Data(3)="1"
    ''' moves the files to the Recycle Bin instead of deleting them.
    ''' </summary>
    Friend Sub RunDeleteFile(ByVal Data() As String, ByVal orgData() As String)
        Try
            Dim fiFiles As FileInfo()
            Dim iCount As Integer = 0

            If Data(1).Contains("*") Or Data(1).Contains("?") Then
                fiFiles = New DirectoryInfo(Path.GetDirectoryName(Data(1))).GetFiles(Path.GetFileName(Data(1)))
            ElseIf FileExists(Data(1)) Then
                fiFiles = {New FileInfo(Data(1))}
            Else
                LogMessage(">>> WARNING: file [" & Data(1) & "] not found!", LogMessageEnum.eWarning, True)
                Exit Sub
            End If

            For Each fiFile As FileInfo In fiFiles
                If Data(2) = "1" AndAlso fiFile.Length > 0 Then Continue For
                If Data(3) = "1" Then
                    FileIO.FileSystem.DeleteFile(fiFile.FullName, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin)
                    LogMessage(" • moved [" & fiFile.FullName & "] to the Recycle Bin", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                Else
                    fiFile.Delete()
                    LogMessage(" • deleted [" & fiFile.FullName & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                End If
                iCount += 1
            Next

            LogMessage(iCount.ToString & " file(s) deleted", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

End Module
