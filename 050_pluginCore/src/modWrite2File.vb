''' <summary>
''' Writes or appends text to a file described by a string array of command fields, logging each
''' step. Data(1) is the path, Data(2) the text, Data(3) "1" for append or anything else for
''' overwrite, Data(4) "1" to ensure the file exists, Data(5) "1" to create a missing folder, and
''' Data(6) the encoding name. Every exception is caught and logged, so callers never see a failure.
''' </summary>
Module modWrite2File

    Friend Sub RunWrite2File(ByVal Data() As String, ByVal orgData() As String)
        Try

            ' The "Default" substitution happens before logging and GetEncoding, so the log shows
            ' the name actually used; the caller's array also sees the change.
            If Data(6) = "" Then Data(6) = "Default"

            If Data(3) = "1" Then
                LogMessage("-- Appending data to [" & Data(1) & "] .....", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            Else
                LogMessage("-- Saving data to [" & Data(1) & "] .....", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            End If
            LogMessage("• using encoding [" & Data(6) & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

            If Data(3) = "1" Then

                If Data(5) = "1" Then
                    If Not DirectoryExists(IO.Path.GetDirectoryName(Data(1))) Then
                        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(Data(1)))
                        LogMessage(" • created directory [" & IO.Path.GetDirectoryName(Data(1)) & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                    End If
                End If

                If Not Data(2) = "" Then
                    Using writer As New IO.StreamWriter(Data(1), True, GetEncoding(Data(6), ""))
                        ' Each "}={" becomes a line break, so "a}={b" is written as two lines,
                        ' with no trailing break added.
                        writer.Write(Data(2).Replace("}={", vbNewLine))
                    End Using
                End If


            Else

                ' Deleting first is what makes the later append-mode writer overwrite; with empty
                ' Data(2) the file then stays deleted unless Data(4) is "1".
                If FileExists(Data(1)) Then IO.File.Delete(Data(1))

                If Data(5) = "1" Then
                    If Not DirectoryExists(IO.Path.GetDirectoryName(Data(1))) Then
                        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(Data(1)))
                        LogMessage(" • created directory [" & IO.Path.GetDirectoryName(Data(1)) & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                    End If
                End If

                If Not Data(2) = "" Then
                    Using writer As New IO.StreamWriter(Data(1), True, GetEncoding(Data(6), ""))
                        writer.Write(Data(2).Replace("}={", vbNewLine))
                    End Using
                End If

            End If

            If Data(4) = "1" Then
                ' This only creates a file when nothing was written, for example when Data(2) is
                ' empty.
                If Not FileExists(Data(1)) Then

                    Using writer As New IO.StreamWriter(Data(1), False, GetEncoding(Data(6), ""))
                    End Using
                    LogMessage(" • created empty file", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

                End If
            End If

            LogMessage("-- Done!", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

        Catch ex As Exception
            ' A missing folder when Data(5) isn't "1", or a bad path, lands here and is always
            ' logged, whatever AutoLog says.
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

End Module
