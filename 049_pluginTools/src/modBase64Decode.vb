' Decodes Base64 text into a binary file, taking the text either from a file or straight from the
' command argument. RunBase64Decode reads the Data array: if Data(1) names an existing file it
' calls Base64DecodeFile, otherwise Data(1) itself is taken as the Base64 text and passed to
' Base64DecodeData. Both helpers create the target directory when Data(4) is "1", decode with
' Convert.FromBase64String and write the bytes with FileMode.Create. Errors are caught and logged
' at each level rather than thrown, and a helper reports failure through its Boolean result.
Imports System.IO
Imports System.Text

Module modBase64Decode

    Friend Sub RunBase64Decode(Data() As String, orgData() As String)

        Try
            ' An empty encoding name falls back to "Default", which Base64DecodeFile passes to
            ' GetEncoding when it reads the source file.
            If Data(5) = "" Then
                Data(5) = "Default"
            End If
            ' An existing path selects file mode; any other value of Data(1), including a path
            ' that does not exist, is decoded below as literal Base64 text.
            If FileExists(Data(1)) = True Then
                LogMessage("-- Decoding Base64 data from file [" & Data(1) & "] ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                ' In file mode an existing target with Data(3) "0" aborts the command, and any
                ' other flag deletes the target before decoding.
                If FileExists(Data(2)) = True Then
                    ' Existing file!
                    If Data(3) = "0" Then
                        ' Avbryt!
                        LogMessage(">>> ERROR: File [" & Data(2) & "] exists & OVERWRITE=OFF, aborted!", LogMessageEnum.eError, True)
                        Return
                    Else
                        File.Delete(Data(2))
                    End If
                End If
                If Base64DecodeFile(Data(1), Data(2), Data) = True Then
                    LogMessage("-- Done!", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                End If
                ' Leaving here keeps file mode from falling through into the literal-text branch.
                Exit Sub
            End If
            ' With Data(3) "0" an existing target aborts the command; otherwise FileMode.Create replaces it.
            If FileExists(Data(2)) = True AndAlso Data(3) = "0" Then
                LogMessage(">>> ERROR: File [" & Data(2) & "] exists & OVERWRITE=OFF, aborted!", LogMessageEnum.eError, True)
                Return
            End If
            LogMessage("-- Decoding Base64 data ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            If Base64DecodeData(Data(1), Data(2), Data) = True Then
                LogMessage("-- Done!", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try

    End Sub

    ''' <summary>
    ''' Returns True only after the whole decoded byte array has been written; any read, decode or
    ''' write exception is logged and gives False, so the caller skips its "Done" message.
    ''' </summary>
    Private Function Base64DecodeFile(srcFile As String, destFile As String, Data() As String) As Boolean
        Try
            LogMessage(" • decoding [" & srcFile & "] to [" & destFile & "] (encoding=" & Data(5) & ") ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            ' If path does not exist => create it
            Dim basePath As String = Path.GetDirectoryName(Data(2))
            ' Only the flag "1" creates a missing folder; with any other value a missing folder
            ' makes the FileStream throw, and the Catch turns that into False.
            If Data(4) = "1" Then
                ' Create directory if it does not exist
                If Not DirectoryExists(basePath) Then
                    Directory.CreateDirectory(basePath)
                    LogMessage(" • created directory [" & basePath & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                End If
            End If

            ' Create/get the encoding object
            Dim encoding As Encoding = GetEncoding(Data(5), "")

            ' Read file contents  
            Using sr As New StreamReader(srcFile, encoding)
                ' Convert string of encoded character data to Binary Array
                Dim paddedBytes = Convert.FromBase64String(sr.ReadToEnd())

                ' Write Bytes -> file
                Using fs As New FileStream(destFile, FileMode.Create)
                    fs.Write(paddedBytes, 0, paddedBytes.Length)
                End Using
            End Using
            Base64DecodeFile = True
        Catch ex As Exception
            LogMessage(">>> ERROR in Base64DecodeFile: " & ex.Message, LogMessageEnum.eError, True)
            Base64DecodeFile = False
        End Try
    End Function

    ''' <summary>
    ''' Same steps as Base64DecodeFile, but srcData is decoded directly, so no text encoding is
    ''' involved; input that is not valid Base64 raises a FormatException that is logged and
    ''' returned as False.
    ''' </summary>
    Private Function Base64DecodeData(srcData As String, destFile As String, Data() As String) As Boolean

        Try
            LogMessage(" • decoding data to [" & destFile & "] ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            ' If path does not exist => create it
            Dim basePath As String = Path.GetDirectoryName(Data(2))
            If Data(4) = "1" Then
                ' Create directory if it does not exist
                If Not DirectoryExists(basePath) Then
                    Directory.CreateDirectory(basePath)
                    LogMessage(" • created directory [" & basePath & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                End If
            End If

            ' Convert string of encoded character data to Binary Array
            Dim paddedBytes = Convert.FromBase64String(srcData)

            ' Write Bytes -> file
            Using fs As New FileStream(destFile, FileMode.Create)
                fs.Write(paddedBytes, 0, paddedBytes.Length)
            End Using
            Base64DecodeData = True
        Catch ex As Exception
            LogMessage(">>> ERROR in Base64DecodeData: " & ex.Message, LogMessageEnum.eError, True)
            Base64DecodeData = False
        End Try
    End Function
End Module
