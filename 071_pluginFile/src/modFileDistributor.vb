' Chooses a destination folder from up to ten configured directories, then can store the choice in
' a variable and move a file into it. RunFileDistributor passes each enabled entry through a
' time-based exclusion check and CheckFolder. It then measures the entry with GetInfo (file count
' or total bytes, optionally recursive), or gives it zero in CYCLE mode, and keeps only the
' entries tied for the smallest value. A registry value keyed by a hash of the whole directory
' list remembers the last pick, so tied entries are served in rotation. GetInfo and CheckFolder
' share module fields with the caller: intTotal and blnInfoFailed must be reset before each
' directory, and strDirHash must be set before CheckFolder runs.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports System.Net.NetworkInformation
Imports System.Text.RegularExpressions

Module modFileDistributor

    ''' <summary>
    ''' Pairs a directory path with its measured value: a file count, a byte total, or 0 in CYCLE
    ''' mode.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(False)> Private Class clsDirInfo
        Public strDirectory As String
        Public lngSizeInfo As Long
    End Class
    ''' <summary>
    ''' Hash of the raw directory entries Data(2) to Data(11); it names the LastCycleDir_ registry
    ''' value, so each distinct list of directories keeps its own rotation.
    ''' </summary>
    Private strHash As String
    ''' <summary>
    ''' Hash of the directory being examined; CheckFolder reads it to name the ExcludeStart_ value,
    ''' so it must be set before CheckFolder runs, which the caller does only when exclusion is
    ''' enabled.
    ''' </summary>
    Private strDirHash As String
    ''' <summary>
    ''' Running total that GetInfo adds to across its recursive calls; the caller resets it to 0
    ''' before each directory, otherwise counts would carry over from the previous one.
    ''' </summary>
    Private intTotal As Long
    ''' <summary>
    ''' Set by GetInfo when any level of its directory walk throws; reset for each directory and
    ''' checked before the directory joins the candidates.
    ''' </summary>
    Private blnInfoFailed As Boolean

    ''' <summary>
    ''' Data(1) selects the mode and Data(2) to Data(11) hold the ten directory entries.
    ''' Data(12)/(13) are the save-result flag and variable, and Data(14) to Data(16) the move flag,
    ''' source file and overwrite flag. Data(17) to Data(20) are the ping flag, exclusion flag,
    ''' exclusion seconds and ping timeout. Variable names are read from orgData at the same
    ''' positions.
    ''' </summary>
    Friend Sub RunFileDistributor(ByVal Data() As String, ByVal orgData() As String)
        ' Purpose   :   Determines the preferred output folder that will be returned to the FileReader console.

        Dim currentDir As clsDirInfo = New clsDirInfo()
        Dim destDirs As Collection = New Collection

        Try
            Dim i As Integer
            Dim overallLastCycleDir As String = ""
            ' Stays -1 until a folder is picked; every pick replaces it with the chosen entry's
            ' value.
            Dim overallLastCycleLng As Long = -1
            Dim lngTemp As Long
            Dim lngElapsed As Long
            Dim strTemp2 As String

            strHash = ""
            strDirHash = ""
            intTotal = 0

            ' Log the start of the selected mode
            Select Case Data(1)
                Case "NUMFILES"
                    LogMessage("Determining preferred directory based on number of files.....", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                Case "FILESIZE"
                    LogMessage("Determining preferred directory based on total filesize.....", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                Case "CYCLE"
                    LogMessage("Cycling to next preferred Global.System.IO.Directory.....", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                Case Else
            End Select

            ' Each of the ten entries is handled on its own; resetting intTotal and blnInfoFailed
            ' keeps one directory's GetInfo result from leaking into the next.
            For i = 1 To 10
                intTotal = 0
                blnInfoFailed = False

                If Data(i + 1) <> "" Then
                    ' Entry fields split on >|<: 0 enabled flag, 1 path, 2 include-subfolders
                    ' flag, 3 save-value flag, 4 variable name (taken from the orgData copy).
                    Dim strTempArray() As String = Split(Data(i + 1), ">|<")
                    Dim orgTempArray() As String = Split(orgData(i + 1), ">|<")

                    ' Resize array to guard against a missing trailing delimiter resulting in a single item
                    ReDim Preserve strTempArray(5)
                    ReDim Preserve orgTempArray(5)

                    ' Only enabled entries with a non-empty path are considered.
                    If strTempArray(0) = "1" And strTempArray(1) <> "" Then
                        Dim blnExcludeDir As Boolean = False

                        ' Check if directory is excluded (Smart Host Detection)
                        If Data(18) = "1" Then
                            strDirHash = GenerateHash(strTempArray(1))
                            strTemp2 = GetSetting(gInfo.ServiceName & "_" & My.Application.Info.AssemblyName, gSettings.Rows(0).Item("Instance").ToString, "ExcludeStart_" & strDirHash, "")

                            If strTemp2 <> "" Then
                                ' Seconds since the folder was marked unreachable; CheckFolder
                                ' writes the marker as dd-MMM-yyyy HH:mm:ss text, and CDate parses
                                ' it back here.
                                lngElapsed = DateDiff(DateInterval.Second, CDate(strTemp2), Now)
                            Else
                                ' No marker stored: using the threshold itself makes the test
                                ' below false, so the folder is not excluded.
                                lngElapsed = CLng(Data(19))
                            End If

                            ' Example: with Data(19) = 300, a marker set 120 seconds ago gives 120
                            ' < 300, so the folder is skipped without being checked. After 400
                            ' seconds it is checked again, and the marker is cleared only when
                            ' that check succeeds.
                            If lngElapsed < CLng(Data(19)) Then blnExcludeDir = True
                        End If

                        ' CheckFolder both tests reachability and maintains the exclusion marker
                        ' stored under strDirHash.
                        If blnExcludeDir = False AndAlso CheckFolder(strTempArray(1), CStr(Data(17)), CStr(Data(18)), CStr(Data(19)), CStr(Data(20))) Then
                            ' Get info about current directory
                            Select Case Data(1)
                                Case "NUMFILES", "FILESIZE"
                                    lngTemp = GetInfo(strTempArray(1), strTempArray(2), Data(1))
                                Case "CYCLE"
                                    ' CYCLE gives every folder the same value 0, so all of them
                                    ' survive the minimum filter below and selection becomes pure
                                    ' rotation.
                                    lngTemp = 0
                            End Select

                            ' A folder whose count could not be completed is left out of the selection
                            If blnInfoFailed = False Then
                                ' Add info to collection
                                currentDir = New clsDirInfo
                                currentDir.strDirectory = strTempArray(1)
                                currentDir.lngSizeInfo = lngTemp
                                destDirs.Add(currentDir)

                                ' Save info to variable
                                If strTempArray(3) = "1" Then Save2Variable(orgTempArray(4), lngTemp.ToString)
                            End If
                        End If
                    End If
                End If
            Next

            If destDirs.Count > 0 Then
                ' Generate hash from current set of directories
                strHash = ""
                ' The hash covers the raw text of all ten entries, disabled ones included, so
                ' changing any entry starts a new rotation history.
                For i = 2 To 11
                    strHash = strHash & Data(i)
                Next i
                strHash = GenerateHash(strHash)

                ' -1 marks that no minimum has been found yet; the first entry replaces it, and
                ' after that any smaller value wins.
                lngTemp = -1

                For i = 1 To destDirs.Count
                    If lngTemp = -1 Then lngTemp = (CType(destDirs.Item(i), clsDirInfo)).lngSizeInfo

                    If (CType(destDirs.Item(i), clsDirInfo)).lngSizeInfo < lngTemp Then
                        lngTemp = (CType(destDirs.Item(i), clsDirInfo)).lngSizeInfo
                    End If
                Next i

                ' Delete all entries from the collection that are bigger than the smallest entry (lngTemp)
                For i = destDirs.Count To 1 Step -1
                    ' Example: A=5, B=3, C=3 leaves only B and C; walking backwards keeps the
                    ' remaining indexes valid while items are removed.
                    If (CType(destDirs.Item(i), clsDirInfo)).lngSizeInfo <> lngTemp Then destDirs.Remove(i)
                Next

                ' Get last used directory from the registry
                overallLastCycleDir = GetSetting(gInfo.ServiceName & "_" & My.Application.Info.AssemblyName, gSettings.Rows(0).Item("Instance").ToString, "LastCycleDir_" & strHash, "")

                If overallLastCycleDir = "" Then
                    ' Use first entry from the collection if entry is empty
                    overallLastCycleDir = CType(destDirs.Item(1), clsDirInfo).strDirectory
                    overallLastCycleLng = CType(destDirs.Item(1), clsDirInfo).lngSizeInfo
                Else
                    ' Get next valid entry from the collection or the first entry if last entry was chosen
                    Dim blnExists As Boolean = False

                    ' Picks the entry after the previous choice and wraps to the first; with B and
                    ' C left and C chosen last time, B is chosen now.
                    For i = 1 To destDirs.Count
                        If (CType(destDirs.Item(i), clsDirInfo)).strDirectory = overallLastCycleDir Then
                            blnExists = True

                            If i = destDirs.Count Then
                                overallLastCycleDir = CType(destDirs.Item(1), clsDirInfo).strDirectory
                                overallLastCycleLng = CType(destDirs.Item(1), clsDirInfo).lngSizeInfo
                            Else
                                overallLastCycleDir = CType(destDirs.Item(i + 1), clsDirInfo).strDirectory
                                overallLastCycleLng = CType(destDirs.Item(i + 1), clsDirInfo).lngSizeInfo
                            End If
                            Exit For
                        End If
                    Next

                    ' Covers a previous choice that is no longer among the entries tied for the
                    ' minimum.
                    If overallLastCycleDir = "" Or blnExists = False Then
                        ' Something went wrong - could not determine next destination directory so fall back
                        ' to first directory in list
                        overallLastCycleDir = CType(destDirs.Item(1), clsDirInfo).strDirectory
                        overallLastCycleLng = CType(destDirs.Item(1), clsDirInfo).lngSizeInfo
                    End If
                End If

                ' Save last cycled directory to registry
                SaveSetting(gInfo.ServiceName & "_" & My.Application.Info.AssemblyName, gSettings.Rows(0).Item("Instance").ToString, "LastCycleDir_" & strHash, overallLastCycleDir)
            End If

            ' Empty only when no entry survived filtering, since every branch above assigns a
            ' path.
            If overallLastCycleDir = "" Then
                ' No preferred directory found
                LogMessage("No preferred directory found!", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            Else
                ' Log the results of the selected mode
                Select Case Data(1)
                    Case "NUMFILES"
                        LogMessage("Preferred directory is [" & overallLastCycleDir & "] - contains " & overallLastCycleLng.ToString & " file(s)", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                    Case "FILESIZE"
                        ' Bytes are shown as kilobytes, e.g. 2,560,000 / 1024 = 2,500 kB with N0
                        ' grouping.
                        LogMessage("Preferred directory is [" & overallLastCycleDir & "] - contains " & (overallLastCycleLng / 1024).ToString("N0") & " kB", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                    Case "CYCLE"
                        LogMessage("Preferred directory is [" & overallLastCycleDir & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                    Case Else
                End Select
            End If

            ' Save to variable (if requested) 
            If Data(12) = "1" Then
                ' Runs even when no folder was found, in which case an empty string is stored.
                Save2Variable(orgData(13), overallLastCycleDir)
            End If

            ' Move file to preferred directory (if requested)
            If Data(14) = "1" Then
                If overallLastCycleDir = "" Then
                    LogMessage("ERROR: Can't move file to preferred directory!", LogMessageEnum.eError, True)
                Else
                    ' The file keeps its name in the destination folder; Data(16), converted with
                    ' CBool, is passed as MoveFile's overwrite flag.
                    LogMessage("Moving file [" & System.IO.Path.GetFileName(Data(15)) & "] to [" & overallLastCycleDir & "].....", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

                    ' Move file 
                    FileIO.FileSystem.MoveFile(Data(15), overallLastCycleDir & "\" & System.IO.Path.GetFileName(Data(15)), CBool(Data(16)))
                End If
            End If

            destDirs = Nothing
            currentDir = Nothing

        Catch ex As Exception
            ' Any failure, including an unparsable exclusion marker or a failed move, ends the run
            ' here after logging.
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)

            destDirs = Nothing
            currentDir = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Encodes the text as UTF-16, hashes it with MD5 and returns the 16-byte digest as a
    ''' 24-character Base64 string used as a registry value-name suffix. If hashing throws, the
    ''' original text is returned, so different inputs still give different keys.
    ''' </summary>
    Private Function GenerateHash(ByVal SourceText As String) As String
        ' Purpose   :   Creates a hash of a string.

        Try
            Dim Ue As New UnicodeEncoding()
            Dim ByteSourceText() As Byte = Ue.GetBytes(SourceText)
            Dim Md5 As New MD5CryptoServiceProvider()
            Dim ByteHash() As Byte = Md5.ComputeHash(ByteSourceText)

            GenerateHash = Convert.ToBase64String(ByteHash)
        Catch e As Exception
            GenerateHash = SourceText
        End Try
    End Function

    ''' <summary>
    ''' Adds the file count or total byte length of strDir to intTotal. When strIncludeSubdir is "1"
    ''' it recurses into each subdirectory, and those calls add to the same field. The outermost
    ''' call therefore returns the grand total, and the return values of the recursive calls are
    ''' ignored. An exception at any level sets blnInfoFailed, logs, and returns 0 from that level
    ''' while the outer levels carry on.
    ''' </summary>
    Private Function GetInfo(ByVal strDir As String, ByVal strIncludeSubdir As String, ByVal lType As String) As Long
        ' Purpose   :   Determines the size or no. of files in a directory

        Try
            Dim obj As FileInfo
            Dim objDir As DirectoryInfo = New DirectoryInfo(strDir)

            Select Case lType
                Case "NUMFILES"
                    intTotal += objDir.GetFiles.Length
                Case "FILESIZE"
                    For Each obj In objDir.GetFiles
                        intTotal += obj.Length
                    Next
                ' Any other mode adds nothing and leaves intTotal unchanged.
                Case Else
            End Select

            If strIncludeSubdir = "1" Then
                For Each objDir In (New DirectoryInfo(strDir)).GetDirectories
                    GetInfo(objDir.FullName, strIncludeSubdir, lType)
                Next
            End If

            obj = Nothing
            objDir = Nothing
            GetInfo = intTotal

        Catch ex As Exception
            blnInfoFailed = True
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Function

    ''' <summary>
    ''' Returns True only when the folder exists and, if ping is enabled for a UNC path, its server
    ''' answered. It also maintains the exclusion marker: a failure with exclusion enabled writes
    ''' the current time under ExcludeStart_ plus strDirHash, and a success clears any stored
    ''' marker. strExcludeTime is used only in the log text.
    ''' </summary>
    Private Function CheckFolder(ByVal strFolder As String, ByVal strPing As String, ByVal strExclude As String, ByVal strExcludeTime As String, ByVal strPingTimeout As String) As Boolean
        ' Purpose   :   Checks the existence of a folder and if a server is pingable.

        Try
            Dim blnReachable As Boolean = True

            If strPing = "1" Then
                ' Only continue if this is a network path
                If Left(strFolder, 2) = "\\" Then
                    ' Extracts the server from \\server\share\...: the whole path is replaced by
                    ' its first segment. A path with nothing after the server does not match, so
                    ' the full text is pinged.
                    Dim strServer As String = Regex.Replace(strFolder, "\\\\([^\\]+)\\.+", "$1")

                    ' Errors raised while pinging are swallowed and leave blnReachable True, so
                    ' the folder is then judged only by whether it exists.
                    Try
                        ' Check if server can be reached
                        Dim intBuffer As Integer
                        Dim buffer As Byte()
                        Dim reply As PingReply

                        ' A non-numeric timeout falls back to 1000 ms.
                        If IsNumeric(strPingTimeout) = False Then strPingTimeout = "1000"

                        Using pingSender As New Ping()
                            intBuffer = Integer.Parse(strPingTimeout)
                            ' Create a small buffer of data to be transmitted
                            buffer = Encoding.ASCII.GetBytes("aaa")

                            ' Send the ping
                            reply = pingSender.Send(strServer, intBuffer, buffer)

                            ' Any status other than Success skips the existence check and counts
                            ' as unreachable.
                            If reply.Status <> IPStatus.Success Then
                                ' Could not reach server
                                CheckFolder = False
                                blnReachable = False
                                LogMessage("Smart Host Detection could not reach [" & strServer & "]", LogMessageEnum.eWarning, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                            End If
                        End Using
                    Catch ex As Exception
                    End Try
                End If
            End If

            ' Check the existence of the folder
            If blnReachable Then CheckFolder = DirectoryExists(strFolder)

            ' After a failed ping CheckFolder is still False here, because it was never assigned.
            If CheckFolder = False Then
                If strExclude = "1" Then
                    ' Save datetime at which folder was added to the exclusion list
                    SaveSetting(gInfo.ServiceName & "_" & My.Application.Info.AssemblyName, gSettings.Rows(0).Item("Instance").ToString, "ExcludeStart_" & strDirHash, Format(Now, "dd-MMM-yyyy HH:mm:ss"))
                    LogMessage("Folder [" & strFolder & "] does not exist or is unreachable (excluded for " & strExcludeTime & " sec.)!", LogMessageEnum.eWarning, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                Else
                    LogMessage("Folder [" & strFolder & "] does not exist or is unreachable!", LogMessageEnum.eWarning, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                End If
            Else
                ' Clearing writes an empty string, which RunFileDistributor treats as no
                ' exclusion.
                If strExclude = "1" And GetSetting(gInfo.ServiceName & "_" & My.Application.Info.AssemblyName, gSettings.Rows(0).Item("Instance").ToString, "ExcludeStart_" & strDirHash, "") <> "" Then
                    SaveSetting(gInfo.ServiceName & "_" & My.Application.Info.AssemblyName, gSettings.Rows(0).Item("Instance").ToString, "ExcludeStart_" & strDirHash, "")
                End If
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in CheckFolder: " & ex.Message, LogMessageEnum.eError, True)
            ' An unexpected error is handled like an unreachable folder, including starting an
            ' exclusion window when exclusion is enabled.
            CheckFolder = False

            If strExclude = "1" Then
                ' Save datetime at which folder was added to the exclusion list
                SaveSetting(gInfo.ServiceName & "_" & My.Application.Info.AssemblyName, gSettings.Rows(0).Item("Instance").ToString, "ExcludeStart_" & strDirHash, Format(Now, "dd-MMM-yyyy HH:mm:ss"))
                LogMessage("Folder [" & strFolder & "] does not exist or is unreachable (excluded for " & strExcludeTime & " sec.)!", LogMessageEnum.eWarning, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            Else
                LogMessage("Folder [" & strFolder & "] does not exist or is unreachable!", LogMessageEnum.eWarning, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            End If
        End Try
    End Function

End Module
