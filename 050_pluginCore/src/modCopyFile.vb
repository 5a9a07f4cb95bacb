Imports System.IO

Module modCopyFile

    ''' <summary>
    ''' Data(1) is a source file or a wildcard pattern. Data(2) is the target file, or the target
    ''' folder for patterns. Flags are "1" for on: 3 overwrite, 4 create folder, 5 skip equal size,
    ''' 6 number the target name if it exists.
    ''' </summary>
    Friend Sub RunCopyFile(ByVal Data() As String, ByVal orgData() As String)
        Try
            Dim sDestination As String = Data(2)
            Dim bPattern As Boolean = Data(1).Contains("*") Or Data(1).Contains("?")
            Dim iCount As Integer = 0

            'Create destination directory
            If Data(4) = "1" Then
                Dim sDir As String = Path.GetDirectoryName(sDestination)
                If bPattern Then sDir = sDestination
                If DirectoryExists(sDir) = False Then
                    Directory.CreateDirectory(sDir)
                    LogMessage("Created directory [" & sDir & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                End If
            End If

            If bPattern Then
                For Each fiFile As FileInfo In New DirectoryInfo(Path.GetDirectoryName(Data(1))).GetFiles(Path.GetFileName(Data(1)))
                    If CopyOneFile(fiFile.FullName, Path.Combine(sDestination, fiFile.Name), Data) Then iCount += 1
                Next
            Else
                If Not FileExists(Data(1)) Then
                    LogMessage(">>> ERROR: sourcefile [" & Data(1) & "] not found!", LogMessageEnum.eError, True)
                    Exit Sub
                End If
                If CopyOneFile(Data(1), sDestination, Data) Then iCount = 1
            End If

            If iCount = 1 Then
                LogMessage("1 file copied successfully", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            Else
                LogMessage(iCount.ToString & " files copied successfully", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    ''' <summary>
    ''' Copies one file under the flags of Data and returns True when it was copied.
    ''' </summary>
    Private Function CopyOneFile(sSource As String, sDestination As String, Data() As String) As Boolean
        If FileExists(sDestination) Then
            If Data(6) = "1" Then
                'Number the destination: out.txt gives out_1.txt, then out_2.txt, ...
                Dim iIndex As Integer = 1
                Dim sBase As String = sDestination
                Do
                    sDestination = Path.Combine(Path.GetDirectoryName(sBase), Path.GetFileNameWithoutExtension(sBase) & "_" & iIndex.ToString & Path.GetExtension(sBase))
                    iIndex += 1
                Loop While FileExists(sDestination)
                LogMessage(" • outputfile exists, renamed to: " & Path.GetFileName(sDestination), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            ElseIf Data(3) <> "1" Then
                LogMessage(">>> ERROR: File [" & sDestination & "] exists & OVERWRITE=OFF, file not copied!", LogMessageEnum.eError, True)
                Return False
            ElseIf Data(5) = "1" AndAlso New FileInfo(sDestination).Length = New FileInfo(sSource).Length Then
                LogMessage(">>> WARNING in CopyFile: source file and destination file have equal filesize, file not copied!", LogMessageEnum.eWarning, True)
                Return False
            End If
        End If

        LogMessage("Copying file [" & sSource & "] to [" & sDestination & "] ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
        _FileCopy(sSource, sDestination, Data(3) = "1")
        LogMessage(" • copied [" & sSource & "] to [" & sDestination & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
        Return True
    End Function

End Module
