Imports Microsoft.Win32

Module modRegEdit

    ''' <summary>
    ''' Data(1) is the root (1 HKEY_LOCAL_MACHINE, 2 HKEY_CURRENT_USER, 3 HKEY_CURRENT_CONFIG, 4 HKEY_CLASSES_ROOT,
    ''' 5 HKEY_USERS), Data(2) the key, Data(3) the action:
    ''' READ the value Data(4) into the variable orgData(5);
    ''' WRITE the value Data(6) of type Data(7) (Binary, DWord, MultiString or String) with Data(8), creating the key;
    ''' DELETE the value Data(9);
    ''' DELETESUBKEY the subkey Data(10) of the key, with all of its subkeys when Data(11)="1".
    ''' </summary>
    Friend Sub RunRegEdit(ByVal Data() As String, ByVal orgData() As String)
        Try
            Dim oRoot As RegistryKey
            Select Case Data(1)
                Case "1" : oRoot = Registry.LocalMachine
                Case "2" : oRoot = Registry.CurrentUser
                Case "3" : oRoot = Registry.CurrentConfig
                Case "4" : oRoot = Registry.ClassesRoot
                Case "5" : oRoot = Registry.Users
                Case Else
                    LogMessage(">>> ERROR in " & gCommandName & ": no registry root configured!", LogMessageEnum.eError, True)
                    Exit Sub
            End Select

            LogMessage("-- RegEdit " & Data(3) & " [" & oRoot.Name & "\" & Data(2) & "] ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            Select Case Data(3)
                Case "READ"
                    Using oKey As RegistryKey = oRoot.OpenSubKey(Data(2), False)
                        If oKey Is Nothing Then Throw New ArgumentException("key [" & oRoot.Name & "\" & Data(2) & "] not found")
                        Dim oValue As Object = oKey.GetValue(Data(4), Nothing, RegistryValueOptions.DoNotExpandEnvironmentNames)
                        If oValue Is Nothing Then Throw New ArgumentException("value [" & Data(4) & "] not found")
                        Dim sValue As String
                        If TypeOf oValue Is String() Then
                            sValue = Join(DirectCast(oValue, String()), vbCrLf)
                        ElseIf TypeOf oValue Is Byte() Then
                            sValue = BitConverter.ToString(DirectCast(oValue, Byte()))
                        Else
                            sValue = oValue.ToString
                        End If
                        Save2Variable(orgData(5), sValue)
                        LogMessage(" • value [" & Data(4) & "] saved to variable " & orgData(5), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    End Using

                Case "WRITE"
                    Dim oKind As RegistryValueKind = [Enum].Parse(GetType(RegistryValueKind), Data(7), True)
                    Dim oValue As Object
                    Select Case oKind
                        Case RegistryValueKind.DWord
                            oValue = Integer.Parse(Data(8))
                        Case RegistryValueKind.MultiString
                            ' one line a string, "[CrLf]" separating the lines as in the other single-line fields
                            oValue = Split(Data(8), "[CrLf]")
                        Case RegistryValueKind.Binary
                            ' hex digits in pairs, separators ignored: "01-0A-FF", "01 0a ff" or "010aff"
                            Dim sHex As String = Text.RegularExpressions.Regex.Replace(Data(8), "[^0-9A-Fa-f]", "")
                            Dim aBytes(sHex.Length \ 2 - 1) As Byte
                            For i As Integer = 0 To aBytes.Length - 1
                                aBytes(i) = Convert.ToByte(sHex.Substring(i * 2, 2), 16)
                            Next
                            oValue = aBytes
                        Case Else
                            oValue = Data(8)
                    End Select
                    Using oKey As RegistryKey = oRoot.CreateSubKey(Data(2))
                        oKey.SetValue(Data(6), oValue, oKind)
                    End Using
                    LogMessage(" • value [" & Data(6) & "] written (" & oKind.ToString & ")", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

                Case "DELETE"
                    Using oKey As RegistryKey = oRoot.OpenSubKey(Data(2), True)
                        If oKey Is Nothing Then Throw New ArgumentException("key [" & oRoot.Name & "\" & Data(2) & "] not found")
                        oKey.DeleteValue(Data(9), True)
                    End Using
                    LogMessage(" • value [" & Data(9) & "] deleted", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

                Case "DELETESUBKEY"
                    Using oKey As RegistryKey = oRoot.OpenSubKey(Data(2), True)
                        If oKey Is Nothing Then Throw New ArgumentException("key [" & oRoot.Name & "\" & Data(2) & "] not found")
                        If Data(11) = "1" Then
                            oKey.DeleteSubKeyTree(Data(10), True)
                        Else
                            oKey.DeleteSubKey(Data(10), True)
                        End If
                    End Using
                    LogMessage(" • subkey [" & Data(10) & "] deleted", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

                Case Else
                    LogMessage(">>> ERROR in " & gCommandName & ": unknown action [" & Data(3) & "]", LogMessageEnum.eError, True)
            End Select

        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

End Module
