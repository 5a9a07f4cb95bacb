Imports quavinor.modClasses
Imports quavinor.modConstants
Imports quavinor.modDatabaseObjects

Imports System.Data.SqlTypes
Imports System.Globalization
Imports System.IO
Imports System.Management
Imports System.Security.Principal
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Threading
Imports Microsoft.Win32
Imports nsoftware.IPWorks
Imports quavinor.modEncryption
Imports System.Net.Mail
Imports System.ServiceProcess

Partial Module modCommonAll

    Friend Sub LoadPairingFromRegistry(Optional ByVal PairedDaemonsSync As Boolean = False)
        Try
            Dim oTemp As Object = Nothing

            Try
                oTemp = My.Computer.Registry.LocalMachine _
                       .OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pairing", False) _
                       .GetValue("PairingEnabled")
                If oTemp.ToString <> "" Then gConfiguration.Pairing = CBool(oTemp.ToString)
            Catch ex As Exception
            End Try

            Try
                oTemp = My.Computer.Registry.LocalMachine _
                       .OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pairing", False) _
                       .GetValue("PairingHashingTable")
                If oTemp.ToString <> "" Then gConfiguration.PairedHashingTable = oTemp.ToString
            Catch ex As Exception
            End Try

            Try
                oTemp = My.Computer.Registry.LocalMachine _
                       .OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pairing", False) _
                       .GetValue("PairingPartnerTable")
                If oTemp.ToString <> "" Then gConfiguration.PairedPartnerTable = oTemp.ToString
            Catch ex As Exception
            End Try

            Try
                oTemp = My.Computer.Registry.LocalMachine _
                       .OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pairing", False) _
                       .GetValue("PairingFailOption")
                If oTemp.ToString <> "" Then
                    Select Case oTemp.ToString
                        Case "optionDisable"
                            gConfiguration.PairedFailOption = enumPairedFailOption.optionDisable
                        Case "optionRestart"
                            gConfiguration.PairedFailOption = enumPairedFailOption.optionRestart
                        Case "optionStop"
                            gConfiguration.PairedFailOption = enumPairedFailOption.optionStop
                    End Select
                End If
            Catch ex As Exception
            End Try

            Try
                oTemp = My.Computer.Registry.LocalMachine _
                       .OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pairing", False) _
                       .GetValue("PairingRestartDelay")
                If oTemp.ToString <> "" Then gConfiguration.PairedRestartDelay = Int16.Parse(oTemp.ToString)
            Catch ex As Exception
            End Try

            Try
                oTemp = My.Computer.Registry.LocalMachine _
                       .OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pairing", False) _
                       .GetValue("PairingType")
                If oTemp.ToString <> "" Then gConfiguration.PairingType = oTemp.ToString
            Catch ex As Exception
            End Try

            Try
                oTemp = My.Computer.Registry.LocalMachine _
                       .OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pairing", False) _
                       .GetValue("PairedDaemons")
                If oTemp.ToString <> "" Then gConfiguration.PairedDaemons = oTemp.ToString
            Catch ex As Exception
            End Try

            Try
                oTemp = My.Computer.Registry.LocalMachine _
                       .OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pairing", False) _
                       .GetValue("PairingPoolConfig")
                If oTemp.ToString <> "" Then gConfiguration.PairingPoolConfig = oTemp.ToString
            Catch ex As Exception
            End Try

            Try
                oTemp = My.Computer.Registry.LocalMachine _
                       .OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pairing", False) _
                       .GetValue("PairingDatabaseServer")
                If oTemp.ToString <> "" Then
                    Dim dbTemp = GetPresetDatabaseDBINFO(oTemp.ToString)
                    If dbTemp IsNot Nothing Then
                        dbTemp.dbName = "PAIRING"
                        dbTemp.dbDescription = "Pairing Database"
                        dbTemp.isShared = True
                        gDatabasePresets.Add(dbTemp, "PAIRING")
                        gPresetList.Add("PAIRING", "PAIRING")
                    End If
                End If
            Catch ex As Exception
            End Try

            If PairedDaemonsSync Then
                If gConfiguration.PairingType = "MEMBER" Then
                    Dim queryPairing = New clsDatabase
                    If isValidDBpreset("PAIRING") Then
                        If PresetOpenDatabase(gDatabasePresets("PAIRING"), queryPairing) Then
                            If queryPairing.Query("SELECT [strConfig] FROM " & gConfiguration.PairedPartnerTable & " WHERE [strServer] LIKE '::MASTER::%' AND [strInstance]='99'") Then
                                If queryPairing.ReadDataset.Tables(0).Rows.Count = 1 Then
                                    gConfiguration.PairedDaemons = queryPairing.ReadDataset.Tables(0).Rows(0)(0).ToString.Split(CChar(":"))(0)
                                    gConfiguration.PairingPoolConfig = queryPairing.ReadDataset.Tables(0).Rows(0)(0).ToString.Split(CChar(":"))(1)

                                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pairing", "PairedDaemons", gConfiguration.PairedDaemons)
                                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Pairing", "PairingPoolConfig", gConfiguration.PairingPoolConfig)
                                End If
                            End If
                            queryPairing.Close()
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Friend Sub _FileCopy(ByVal strSource As String, ByVal strDestination As String, Optional ByVal bOverwrite As Boolean = True)
        Dim iCount As Integer = 0
        Dim strError As String = ""

        Do Until iCount = 50
            Try
                File.Copy(strSource, strDestination, bOverwrite)
                Exit Do
            Catch ex As Exception
                strError = ex.Message
                Thread.Sleep(100)
            End Try
            iCount += 1
        Loop

        If iCount = 50 Then
            Throw New Exception(strError)
        End If
    End Sub

    Friend Sub _FileMove(ByVal strSource As String, ByVal strDestination As String, Optional ByVal bOverwrite As Boolean = True)
        Dim iCount As Integer = 0
        Dim strError As String = ""

        Do Until iCount = 50
            Try
                If bOverwrite AndAlso FileExists(strDestination) Then
                    File.Delete(strDestination)
                End If

                File.Move(strSource, strDestination)
                Exit Do
            Catch ex As Exception
                strError = ex.Message
                Thread.Sleep(100)
            End Try
            iCount += 1
        Loop

        If iCount = 50 Then
            Throw New Exception(strError)
        End If
    End Sub

    Friend Function CheckOnlineLicense() As Boolean
        gLastOnlineCheckMessage = "ERROR_NO_LICENSE_INFO_FOUND"

        Try
            If gInfo.DoOnlineCheck Then
                If regName = "" Then
                    gLastOnlineCheckMessage = "LICENSE_OK"
                    Return True
                End If

                Try
                    Dim oTemp As Object
                    oTemp = My.Computer.Registry _
                            .LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", False) _
                            .GetValue("RemoteOption2")

                    If oTemp IsNot Nothing Then
                        oTemp = psDecrypt(oTemp.ToString, gInfo.OnlineCheckKey & Windows.Forms.SystemInformation.ComputerName.ToUpper & GetComputerID)
                        gLastOnlineCheckMessage = Split(oTemp.ToString, ":::", -1, CompareMethod.Text)(1)
                        Dim dtLastCheck As Date = Date.ParseExact(Split(oTemp.ToString, ":::", -1, CompareMethod.Text)(0), "dd-MM-yyyy", DateTimeFormatInfo.InvariantInfo)
                        If DateDiff(DateInterval.Day, dtLastCheck, Date.Now) > gInfo.OnlineCheckInterval Then
                            gLastOnlineCheckMessage = "ERROR_INVALID_LICENSE_INFO"
                            Return False
                        Else
                            If gLastOnlineCheckMessage.StartsWith("LICENSE_OK") Then
                                Return True
                            Else
                                If gInfo.OnlineCheckGracePeriod = 0 Then
                                    Return False
                                Else
                                    oTemp = My.Computer.Registry _
                                   .LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", False) _
                                   .GetValue("RemoteOption1")

                                    If oTemp IsNot Nothing Then
                                        oTemp = psDecrypt(oTemp.ToString, gInfo.OnlineCheckKey & Windows.Forms.SystemInformation.ComputerName.ToUpper & GetComputerID)
                                        If Split(oTemp.ToString, ":::", -1, CompareMethod.Text)(1) <> "" Then
                                            Dim dtLastValid As Date = Date.ParseExact(Split(oTemp.ToString, ":::", -1, CompareMethod.Text)(1), "dd-MM-yyyy", DateTimeFormatInfo.InvariantInfo)
                                            If DateDiff(DateInterval.Day, dtLastValid, Date.Now) > gInfo.OnlineCheckGracePeriod Then
                                                gLastOnlineCheckMessage = gLastOnlineCheckMessage & "_GRACE_PERIOD_EXPIRED"
                                                Return False
                                            Else
                                                gLastOnlineCheckMessage = "LICENSE_OK:::" & DateDiff(DateInterval.Day, dtLastValid, Date.Now).ToString & ":::" & gLastOnlineCheckMessage
                                                Return True
                                            End If
                                        Else
                                            Return True
                                        End If
                                    Else
                                        Return True
                                    End If
                                End If
                            End If
                        End If
                    Else
                        Return False
                    End If
                Catch ex As Exception
                    Return False
                End Try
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
                    Dim oTemp As Object
                    oTemp = My.Computer.Registry _
                            .LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", True) _
                            .GetValue("RemoteOption")

                    If oTemp IsNot Nothing AndAlso oTemp.ToString <> "" Then
                        Return psDecrypt(oTemp.ToString, Windows.Forms.SystemInformation.ComputerName.ToUpper)
                    End If
                Catch ex As Exception
                End Try
                Return ""
            Else
                Try
                    For Each objProc As ManagementObject In New ManagementObjectSearcher("Select SerialNumber FROM Win32_BaseBoard").Get()
                        If bSerialNumber Then
                            Return objProc("SerialNumber").ToString & Windows.Forms.SystemInformation.ComputerName.ToUpper
                        Else
                            Return objProc("SerialNumber").ToString
                        End If
                    Next
                Catch ex As Exception

                End Try
            End If
        Catch ex As Exception
        End Try

        Return Windows.Forms.SystemInformation.ComputerName.ToUpper
    End Function

    Friend Function GetDecrypted(ByVal strFilename As String) As String
        Try
            Dim strData As String
            Dim strError As String = ""
            Dim iCount As Integer = 0

            Do Until iCount = 50
                Try

                    If FileExists(strFilename) Then
                        If isEncrypted(strFilename) Then
                            Dim strDataTemp As String = ""
                            Using objStreamReader As New StreamReader(strFilename, Encoding.Default)
                                strDataTemp = objStreamReader.ReadToEnd()
                                objStreamReader.Close()
                            End Using

                            strData = newDecrypt(strDataTemp, GetMachineID)
                            If Not strData.Substring(0, 1) = ";" Then
                                ' Try alternate decoder
                                strData = DecryptString128Bit(strDataTemp, GetMachineID)
                            End If

                            If strData.Substring(0, 1) = ";" Then
                                Return strData
                            Else
                                Return strDataTemp
                            End If
                        Else
                            Return File.ReadAllText(strFilename, Encoding.Default)
                        End If
                    End If

                    Return ""
                Catch ex As Exception
                    strError = ex.Message
                    Thread.Sleep(150)
                End Try
                iCount += 1
            Loop

            LogMessage(">>> Error in GetDecrypted:" & strError, LogMessageEnum.eError, True)
        Catch ex As Exception
            LogMessage(">>> Error in GetDecrypted:" & ex.Message, LogMessageEnum.eError, True)
        End Try
        Return ""
    End Function

    Friend Sub LoadPooling(ByVal inifile As String)
        Dim strTempfile = Path.GetTempFileName
        Try
            gPools = New Collection
            gConfiguration.DaemonPooling = False

            If FileExists(inifile) Then
                File.WriteAllText(strTempfile, GetDecrypted(inifile), Encoding.Default)

                ' Using filestreams
                Using sr As New IO.StreamReader(strTempfile, System.Text.Encoding.Default)
                    While (Not sr.EndOfStream())
                        Dim strLine As String = sr.ReadLine.ToString
                        If strLine.StartsWith("[POOLS]") Then
                            While (Not sr.EndOfStream())
                                strLine = sr.ReadLine.ToString
                                If Regex.Replace(strLine, "(.+)=(.*)", "$1").ToUpper = "POOL" AndAlso Regex.Replace(strLine, "(.+)=(.*)", "$2") <> "" Then
                                    Dim sValues() As String = Split(Regex.Replace(strLine, "(.+)=(.*)", "$2"), MASTER_SEP_6, -1, CompareMethod.Text)
                                    ReDim Preserve sValues(7)

                                    Dim loadPool = New clsPool
                                    loadPool.varName = sValues(0)
                                    loadPool.varDaemons = sValues(1)
                                    If sValues(2) <> "" Then loadPool.varClean = CBool(sValues(2))
                                    loadPool.varRootPosition = sValues(3)
                                    loadPool.varDaemonPositions = sValues(4)
                                    loadPool.varDaemonLabels = sValues(5)
                                    If sValues(6) <> "" Then loadPool.varInitialized = CBool(sValues(6))
                                    If sValues(7) <> "" Then loadPool.varAutoStart = CBool(sValues(7))
                                    gPools.Add(loadPool)

                                    If (":" & loadPool.varDaemons).Contains(":" & dInstance & ":") Then
                                        gConfiguration.DaemonPooling = True
                                        gActivePool = loadPool
                                    End If

                                End If
                            End While
                        End If
                    End While
                End Using
            End If
        Catch ex As Exception
            LogEvent(">>> ERROR_LoadPooling: " & ex.Message, EventLogEntryType.Error)
        Finally
            If FileExists(strTempfile) Then File.Delete(strTempfile)
        End Try
    End Sub

    Friend Function ReadSerial(ProductName As String) As String
        Try
            Dim _assembly = Reflection.Assembly.GetExecutingAssembly
            Dim _resourceNames = _assembly.GetManifestResourceNames()

            Using _serial = _assembly.GetManifestResourceStream(_resourceNames.Single(Function(x) x.Contains("serials.txt")))
                Using _streamreader As New StreamReader(_serial)
                    While Not _streamreader.EndOfStream
                        Dim strLine As String = _streamreader.ReadLine()
                        If Regex.Replace(strLine, "^([^\=]+)\=(.+)", "$1") = ProductName Then
                            Return Regex.Replace(strLine, "^([^\=]+)\=(.+)", "$2")
                        End If
                    End While
                End Using
            End Using
        Catch ex As Exception
        End Try

        Return ""
    End Function

    Friend Function DirectoryExists(ByVal strDir As String) As Boolean
        Try
            Dim objDir As New DirectoryInfo(strDir)
            Return objDir.Exists
        Catch ex As Exception
            LogMessage(">>> ERROR in DirectoryExists: " & ex.Message, LogMessageEnum.eSystemError, True)
            Return False
        End Try
    End Function

    Friend Function FileExists(ByVal strFile As String) As Boolean
        Try
            If strFile.Contains("*") Or strFile.Contains("?") Then
                Dim aFiles() As FileInfo = (New DirectoryInfo(Path.GetDirectoryName(strFile))).GetFiles(Path.GetFileName(strFile))
                Return aFiles.Count > 0
            Else
                Dim fiFile As New System.IO.FileInfo(strFile)
                Return fiFile.Exists
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in FileExists: " & ex.Message, LogMessageEnum.eSystemError, True)
            Return False
        End Try
    End Function

End Module
