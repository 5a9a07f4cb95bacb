Imports System.IO
Imports System.Management

Partial Module modCommonAll

#Region "Declarations"

    'Application information
#End Region

#Region "Loading pairing from registry, file helpers and licensing"

    Friend Sub LoadPairingFromRegistry(Optional PairedDaemonsSync As Boolean = False)
        Try
            Dim resultString As String = ""
            If gRemoteConnected Then
                If RemoteAlive() Then
                    resultString = frmMain.server.Task(frmMain.serverSessionID, "registryload", {"Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pairing", "PairingEnabled"})
                    If resultString <> "" Then gConfiguration.Pairing = CBool(resultString)
                    resultString = frmMain.server.Task(frmMain.serverSessionID, "registryload", {"Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pairing", "PairingHashingTable"})
                    If resultString <> "" Then gConfiguration.PairedHashingTable = resultString
                    resultString = frmMain.server.Task(frmMain.serverSessionID, "registryload", {"Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pairing", "PairingPartnerTable"})
                    If resultString <> "" Then gConfiguration.PairedPartnerTable = resultString
                    resultString = frmMain.server.Task(frmMain.serverSessionID, "registryload", {"Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pairing", "PairingFailOption"})
                    If resultString <> "" Then
                        Select Case resultString
                            Case "optionDisable" : gConfiguration.PairedFailOption = enumPairedFailOption.optionDisable
                            Case "optionRestart" : gConfiguration.PairedFailOption = enumPairedFailOption.optionRestart
                            Case "optionStop" : gConfiguration.PairedFailOption = enumPairedFailOption.optionStop
                        End Select
                    End If

                    resultString = frmMain.server.Task(frmMain.serverSessionID, "registryload", {"Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pairing", "PairingRestartDelay"})
                    If resultString <> "" Then gConfiguration.PairedRestartDelay = Short.Parse(resultString)

                    resultString = frmMain.server.Task(frmMain.serverSessionID, "registryload", {"Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pairing", "PairingType"})
                    If resultString <> "" Then gConfiguration.PairingType = resultString
                    resultString = frmMain.server.Task(frmMain.serverSessionID, "registryload", {"Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pairing", "PairedDaemons"})
                    If resultString <> "" Then gConfiguration.PairedDaemons = resultString
                    resultString = frmMain.server.Task(frmMain.serverSessionID, "registryload", {"Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pairing", "PairingPoolConfig"})
                    If resultString <> "" Then gConfiguration.PairingPoolConfig = resultString
                    resultString = frmMain.server.Task(frmMain.serverSessionID, "registryload", {"Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pairing", "PairingDatabaseServer"})
                    If resultString <> "" Then
                        Dim newPresetDB = modDatabaseObjects.GetPresetDatabaseDBINFO(resultString)
                        If newPresetDB IsNot Nothing Then
                            newPresetDB.dbName = "PAIRING"
                            newPresetDB.dbDescription = "Pairing Database"
                            newPresetDB.isShared = True

                            gDatabasePresets.Add(newPresetDB, "PAIRING")
                            gPresetList.Add("PAIRING", "PAIRING")
                        End If
                    End If
                    If PairedDaemonsSync = True AndAlso gConfiguration.PairingType = "MEMBER" Then
                        Dim DBinfo = GetDBinfo(GetPresetDatabase("PAIRING", True))
                        If DBinfo <> "" Then
                            Dim dr = frmMain.server.QueryDatabase(frmMain.serverSessionID, DBinfo, "SELECT [strConfig] FROM " & gConfiguration.PairedPartnerTable & " WHERE [strServer] LIKE '::MASTER::%' AND [strInstance]='99'")
                            If dr.Tables(0).Rows.Count = 1 Then
                                gConfiguration.PairedDaemons = dr.Tables(0).Rows(0).Item(0).ToString.Split(":")(0)
                                gConfiguration.PairingPoolConfig = dr.Tables(0).Rows(0).Item(0).ToString.Split(":")(1)
                                frmMain.server.Task(frmMain.serverSessionID, "registrysave", {"HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pairing", "PairedDaemons", gConfiguration.PairedDaemons})
                                frmMain.server.Task(frmMain.serverSessionID, "registrysave", {"HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pairing", "PairingPoolConfig", gConfiguration.PairingPoolConfig})
                            End If
                        End If
                    End If
                Else
                    RemoteDie()
                End If
            Else
                Dim Result As Object = Nothing
                Try
                    Result = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pairing", "PairingEnabled", Nothing)
                    If Result.ToString <> "" Then gConfiguration.Pairing = CBool(Result.ToString)
                Catch ex As Exception
                End Try

                Try
                    Result = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pairing", "PairingHashingTable", Nothing)
                    If Result.ToString <> "" Then gConfiguration.PairedHashingTable = Result.ToString
                Catch ex As Exception
                End Try

                Try
                    Result = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pairing", "PairingPartnerTable", Nothing)
                    If Result.ToString <> "" Then gConfiguration.PairedPartnerTable = Result.ToString
                Catch ex As Exception
                End Try

                Try
                    Result = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pairing", "PairingFailOption", Nothing)
                    If Result.ToString <> "" Then
                        Select Case Result.ToString
                            Case "optionDisable" : gConfiguration.PairedFailOption = enumPairedFailOption.optionDisable
                            Case "optionRestart" : gConfiguration.PairedFailOption = enumPairedFailOption.optionRestart
                            Case "optionStop" : gConfiguration.PairedFailOption = enumPairedFailOption.optionStop
                        End Select
                    End If
                Catch ex As Exception
                End Try

                Try
                    Result = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pairing", "PairingRestartDelay", Nothing)
                    If Result.ToString <> "" Then gConfiguration.PairedRestartDelay = Short.Parse(Result.ToString)
                Catch ex As Exception
                End Try

                Try
                    Result = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pairing", "PairingType", Nothing)
                    If Result.ToString <> "" Then gConfiguration.PairingType = Result.ToString
                Catch ex As Exception
                End Try
                Try
                    Result = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pairing", "PairedDaemons", Nothing)
                    If Result.ToString <> "" Then gConfiguration.PairedDaemons = Result.ToString
                Catch ex As Exception
                End Try
                Try
                    Result = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pairing", "PairingPoolConfig", Nothing)
                    If Result.ToString <> "" Then gConfiguration.PairingPoolConfig = Result.ToString
                Catch ex As Exception
                End Try

                Try
                    Result = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pairing", "PairingDatabaseServer", Nothing)
                    If Result.ToString <> "" Then
                        Dim newPresetDB = modDatabaseObjects.GetPresetDatabaseDBINFO(Result.ToString)
                        If newPresetDB IsNot Nothing Then
                            newPresetDB.dbName = "PAIRING"
                            newPresetDB.dbDescription = "Pairing Database"
                            newPresetDB.isShared = True

                            gDatabasePresets.Add(newPresetDB, "PAIRING")
                            gPresetList.Add("PAIRING", "PAIRING")
                        End If
                    End If
                Catch ex As Exception
                End Try

                If PairedDaemonsSync = True AndAlso gConfiguration.PairingType = "MEMBER" Then
                    Dim dbPairing As New clsDatabase
                    If isValidDBpreset("PAIRING") AndAlso PresetOpenDatabase(gDatabasePresets.Item("PAIRING"), dbPairing) Then
                        If dbPairing.Query("SELECT [strConfig] FROM " & gConfiguration.PairedPartnerTable & " WHERE [strServer] LIKE '::MASTER::%' AND [strInstance]='99'") AndAlso dbPairing.ReadDataset.Tables(0).Rows.Count = 1 Then
                            gConfiguration.PairedDaemons = dbPairing.ReadDataset.Tables(0).Rows(0).Item(0).ToString.Split(":")(0)
                            gConfiguration.PairingPoolConfig = dbPairing.ReadDataset.Tables(0).Rows(0).Item(0).ToString.Split(":")(1)
                            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pairing", "PairedDaemons", gConfiguration.PairedDaemons)
                            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pairing", "PairingPoolConfig", gConfiguration.PairingPoolConfig)
                        End If
                        dbPairing.Close()
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Friend Sub _FileCopy(strSource As String, strDestination As String, Optional bOverwrite As Boolean = True)
        Dim cnt As Integer = 0
        Dim errorMsg As String = ""
        While cnt < 50
            Try
                File.Copy(strSource, strDestination, bOverwrite)
                Exit While
            Catch ex As Exception
                errorMsg = ex.Message
                Threading.Thread.Sleep(100)
                cnt += 1
            End Try
        End While
        If cnt = 50 Then Throw New Exception(errorMsg)
    End Sub

    Friend Sub _FileMove(strSource As String, strDestination As String, Optional bOverwrite As Boolean = True)
        Dim cnt As Integer = 0
        Dim errorMsg As String = ""
        While cnt < 50
            Try
                If bOverwrite = True Then
                    If FileExists(strDestination) Then File.Delete(strDestination)
                End If
                File.Move(strSource, strDestination)
                Exit While
            Catch ex As Exception
                errorMsg = ex.Message
                Threading.Thread.Sleep(100)
                cnt += 1
            End Try
        End While
        If cnt = 50 Then Throw New Exception(errorMsg)
    End Sub

    Friend Function CheckOnlineLicense() As Boolean
        gLastOnlineCheckMessage = "ERROR_NO_LICENSE_INFO_FOUND"
        Try
            If gInfo.DoOnlineCheck Then
                If regName <> "" Then
                    Try
                        Dim LastCheck As Object = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", False).GetValue("RemoteOption2")
                        If LastCheck Is Nothing = False Then
                            LastCheck = psDecrypt(LastCheck.ToString, gInfo.OnlineCheckKey & SystemInformation.ComputerName.ToUpper & GetComputerID)
                            gLastOnlineCheckMessage = Split(LastCheck.ToString, ":::", -1, CompareMethod.Text)(1)
                            Dim LasrCheckDate As Date = Date.ParseExact(Split(LastCheck.ToString, ":::", -1, CompareMethod.Text)(0), "dd-MM-yyyy", System.Globalization.DateTimeFormatInfo.InvariantInfo)
                            If DateDiff(DateInterval.Day, LasrCheckDate, Date.Now) > gInfo.OnlineCheckInterval Then
                                gLastOnlineCheckMessage = "ERROR_INVALID_LICENSE_INFO"
                                Return False
                            Else
                                If gLastOnlineCheckMessage.StartsWith("LICENSE_OK") = True Then
                                    Return True
                                Else
                                    If gInfo.OnlineCheckGracePeriod = 0 Then Return False
                                    LastCheck = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", False).GetValue("RemoteOption1")
                                    If LastCheck Is Nothing = False Then
                                        LastCheck = psDecrypt(LastCheck.ToString, gInfo.OnlineCheckKey & SystemInformation.ComputerName.ToUpper & GetComputerID)
                                        If Split(LastCheck.ToString, ":::", -1, CompareMethod.Text)(1) <> "" Then
                                            LasrCheckDate = Date.ParseExact(Split(LastCheck.ToString, ":::", -1, CompareMethod.Text)(1), "dd-MM-yyyy", System.Globalization.DateTimeFormatInfo.InvariantInfo)
                                            If DateDiff(DateInterval.Day, LasrCheckDate, Date.Now) > gInfo.OnlineCheckGracePeriod Then
                                                gLastOnlineCheckMessage &= "_GRACE_PERIOD_EXPIRED"
                                                Return False
                                            End If
                                            gLastOnlineCheckMessage = "LICENSE_OK" & ":::" & DateDiff(DateInterval.Day, LasrCheckDate, Date.Now).ToString & ":::" & gLastOnlineCheckMessage
                                            Return True
                                        Else
                                            Return True
                                        End If
                                    End If
                                    Return True
                                End If
                            End If
                        End If
                        Return False
                    Catch ex As Exception
                        Return False
                    End Try
                Else
                    gLastOnlineCheckMessage = "LICENSE_OK"
                    Return True
                End If
            Else
                gLastOnlineCheckMessage = "LICENSE_OK"
                Return True
            End If
        Catch ex As Exception
        End Try

        gLastOnlineCheckMessage = "LICENSE_OK"
        Return True
    End Function

    Friend Function GetComputerID(Optional bSerialNumber As Boolean = False) As String
        Try
            If Not bSerialNumber Then
                Try
                    Dim machineId As Object = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", True).GetValue("RemoteOption")
                    If machineId Is Nothing = False Then
                        If machineId.ToString <> "" Then Return psDecrypt(machineId.ToString, SystemInformation.ComputerName.ToUpper)
                    End If
                Catch ex As Exception
                End Try
                Return ""
            Else
                Try
                    For Each mboSerialNumber As ManagementObject In New ManagementObjectSearcher("Select SerialNumber FROM Win32_BaseBoard").Get
                        If bSerialNumber Then
                            Return mboSerialNumber("SerialNumber").ToString & SystemInformation.ComputerName.ToUpper
                        Else
                            Return mboSerialNumber("SerialNumber").ToString
                        End If
                    Next
                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception
        End Try
        Return SystemInformation.ComputerName.ToUpper
    End Function

    Friend Function GetDecrypted(strFilename As String) As String
        Try
            Dim ErrorMessage As String = ""
            Dim cnt As Integer = 0
            While cnt < 50
                Try
                    If FileExists(strFilename) Then
                        If isEncrypted(strFilename) Then
                            Dim strContent = "", ParsedMessage As String
                            Using sReader As New StreamReader(strFilename, System.Text.Encoding.Default)
                                strContent = sReader.ReadToEnd()
                                sReader.Close()
                            End Using
                            ParsedMessage = newDecrypt(strContent, GetMachineID)
                            If ParsedMessage.Substring(0, 1) <> ";" Then
                                ParsedMessage = DecryptString128Bit(strContent, GetMachineID)
                            End If
                            If ParsedMessage.Substring(0, 1) = ";" Then Return ParsedMessage
                            Return strContent
                        Else
                            Return (File.ReadAllText(strFilename, System.Text.Encoding.Default))
                        End If
                    Else
                        Return ""
                    End If
                Catch ex As Exception
                    ErrorMessage = ex.Message
                    Threading.Thread.Sleep(150)
                    cnt += 1
                End Try
            End While
            LogMessage(">>> Error in GetDecrypted:" & ErrorMessage, LogMessageEnum.eError, True)
        Catch ex As Exception
            LogMessage(">>> Error in GetDecrypted:" & ex.Message, LogMessageEnum.eError, True)
        End Try
        Return ""
    End Function

#End Region


End Module
