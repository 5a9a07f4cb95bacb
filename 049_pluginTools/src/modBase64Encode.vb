' Base64-encodes either the bytes of an existing file named by Data(1) or, when no such file
' exists, the text of Data(1) itself in the system default encoding. The result is written to the
' file Data(2) when one is given, honouring the overwrite flag in Data(3). When Data(5) is "1" it
' is also stored in the variable named by orgData(6). Any exception is logged and ends the
' command.
Imports System.IO
Imports System.Text

Module modBase64Encode

    Friend Sub RunBase64Encode(Data() As String, orgData() As String)

        Try
            LogMessage("-- Encoding Base64 data from file [" & Data(1) & "] ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            If FileExists(Data(1)) = True Then
                LogMessage(" • encoding data from " & Data(1) & " ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            Else
                LogMessage(" • encoding data from string ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            End If

            Dim base64EncodedString As String = ""

            Dim preenc As System.Text.Encoding = System.Text.Encoding.Default
            If FileExists(Data(1)) = True Then
                ' The file is encoded from its raw bytes, so the detected encoding affects only
                ' the log line and the bytes used when the Base64 text is written to Data(2)
                ' below.
                preenc = GetEncoding("AUTODETECT", Data(1))
                LogMessage(" • detected file encoding: " & preenc.ToString(), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                ' Read in file
                base64EncodedString = Convert.ToBase64String(File.ReadAllBytes(Data(1)))
            Else
                base64EncodedString = Convert.ToBase64String(preenc.GetBytes(Data(1)))
            End If

            ' An empty Data(2) skips file output, so the result can go to the variable alone.
            If Data(2) <> "" Then

                If FileExists(Data(2)) Then
                    ' Existing file!
                    If Data(3) = "0" Then
                        ' Avbryt!
                        LogMessage(">>> ERROR: File [" & Data(2) & "] exists & OVERWRITE=OFF, aborted!", LogMessageEnum.eError, True)
                        Exit Sub
                    Else
                        File.Delete(Data(2))
                    End If
                End If

                LogMessage(" • writing encoded data to [" & Data(2) & "] ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

                Using fs As New FileStream(Data(2), FileMode.Create)
                    ' The Base64 string is stored as bytes in preenc, the default encoding for
                    ' text input or the detected one for file input.
                    fs.Write(preenc.GetBytes(base64EncodedString), 0, preenc.GetBytes(base64EncodedString).Length)
                End Using
            End If

            ' The variable name is read from orgData(6), not from Data(6).
            If Data(5) = "1" Then
                ' Save 
                Save2Variable(orgData(6), base64EncodedString)
                LogMessage(" • saved data to variable " & orgData(6), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            End If

            LogMessage("-- Done!", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try

    End Sub
End Module
