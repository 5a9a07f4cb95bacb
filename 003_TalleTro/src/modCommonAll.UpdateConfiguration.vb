' Upgrades the program's configuration files from an older separator format to the current one,
' and can turn them back again. CheckUpdateConfiguration chooses which files to check from the
' instance argument, reads each one (decrypting where needed) and looks for a "; CFGV" marker
' line; unmarked or version-1 files are passed to UpdateConfigToV2. UpdateConfigToV2 swaps each
' old bracket token for its MASTER_SEP value and adds the CFGV2 header. UpdateConfigToV1 undoes
' those swaps. The module also has a blocking wait helper and a GUID-based id generator.
Imports Microsoft.Win32
Imports System.Data.SqlClient
Imports System.Text
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text.RegularExpressions
Imports System.Threading
Imports ExportDLL
Imports System.ServiceProcess
Imports TalleTro.MillennialMedia.Data.ReportService.V201306
Imports System.Media

Partial Module modCommonAll

    ''' <summary>
    ''' Returns True when the run ends without an exception. myInstance "0" checks accounts.dat,
    ''' servers.dat and every .ini in the Config folder. "-1" checks only otherFilename and may ask
    ''' the user first, unless bSilent is True. Any other value checks the instance ini built from
    ''' dInstance and the shared ini.
    ''' </summary>
    Friend Function CheckUpdateConfiguration(Optional myInstance As String = "0", Optional otherFilename As String = "", Optional bSilent As Boolean = False) As Boolean

        Try

            Dim configFile As String
            Dim oldVersion As String = ""

            ' Runs before USE_OLD_SEPS is tested and before any MASTER_SEP value is used below.
            SET_MASTER_SEPARATORS()

            ' When USE_OLD_SEPS is True, no file is read or written and the function returns True.
            If USE_OLD_SEPS = True Then
                'do never inside the config again
            Else
                If myInstance = "0" Then
                    'check the configuration files
                    'accounts.dat
                    configFile = gInfo.StartupDir & "\accounts.dat"
                    If FileExists(configFile) Then
                        ' accounts.dat is stored encrypted with GetMachineID as the key, so it is
                        ' decrypted here and re-encrypted with the same key at the write below. An
                        ' empty result causes no write.
                        Dim strContent As String = DecryptString128Bit(File.ReadAllText(configFile, Encoding.Default), GetMachineID)
                        If strContent <> "" Then
                            ' Only the "]:[" token is converted in accounts.dat and servers.dat,
                            ' and they get no CFGV header. A later run rewrites them only if that
                            ' token turns up again.
                            If strContent.Contains("]:[") Then
                                'update config '
                                strContent = Replace(strContent, "]:[", MASTER_SEP_7)
                                File.WriteAllText(configFile, EncryptString128Bit(strContent, GetMachineID), Encoding.Default)
                            End If
                        End If
                    End If

                    'servers.dat
                    configFile = gInfo.StartupDir & "\servers.dat"
                    If FileExists(configFile) Then
                        ' Unlike accounts.dat, servers.dat is read and written as plain text.
                        Dim strContent As String = File.ReadAllText(configFile, Encoding.Default)
                        If strContent <> "" Then
                            If strContent.Contains("]:[") Then
                                'update config '
                                strContent = Replace(strContent, "]:[", MASTER_SEP_7)
                                File.WriteAllText(configFile, strContent, Encoding.Default)
                            End If
                        End If
                    End If

                    Dim myFiles As Generic.List(Of String)
                    ' If the Config folder is missing, this throws, the Catch below ends the whole
                    ' check, and the function returns False.
                    myFiles = Directory.GetFiles(gInfo.StartupDir & "\Config", "*.ini").ToList

                    ' Files are handled one at a time. An exception on one file goes to the outer
                    ' Catch, so the remaining files in the list are skipped.
                    For Each myFile As String In myFiles
                        configFile = myFile
                        ' Reset for each file, so a file with no "; CFGV" line counts as version 1
                        ' and gets converted.
                        oldVersion = "1"
                        ' The marker search runs on the decrypted text, and an empty result leaves
                        ' the file untouched.
                        Dim strContent As String = GetDecrypted(configFile)

                        If strContent <> "" Then
                            For Each Zeile As String In Split(strContent, vbCrLf, -1, CompareMethod.Text)
                                If Zeile.StartsWith("; CFGV") Then
                                    ' Keeps the single character after "CFGV". For example, ";
                                    ' CFGV2 <timestamp>" becomes "2", so a file already written by
                                    ' UpdateConfigToV2 is skipped.
                                    oldVersion = Regex.Replace(Zeile, ".*;.*CFGV(.).*", "$1", RegexOptions.IgnoreCase)
                                    Exit For
                                End If
                            Next

                            If oldVersion = "1" Then
                                'update config '
                                UpdateConfigToV2(myFile, strContent)
                            End If
                        End If
                    Next

                ElseIf myInstance = "-1" Then
                    ' A missing otherFilename does nothing, and the function still returns True.
                    If FileExists(otherFilename) Then
                        configFile = otherFilename
                        oldVersion = "1"
                        Dim strContent As String = GetDecrypted(configFile)

                        If strContent <> "" Then
                            For Each Zeile As String In Split(strContent, vbCrLf, -1, CompareMethod.Text)
                                If Zeile.StartsWith("; CFGV") Then
                                    oldVersion = Regex.Replace(Zeile, ".*;.*CFGV(.).*", "$1", RegexOptions.IgnoreCase)
                                    Exit For
                                End If
                            Next

                            If oldVersion = "1" Then
                                ' With bSilent set, the prompt is skipped and the file is upgraded
                                ' in place.
                                If bSilent = False Then
                                    ' Yes upgrades the opened file in place. No copies it first
                                    ' and upgrades the copy. Cancel aborts loading and returns
                                    ' False, as does a failed update.
                                    Dim dlgAns As DialogResult = MessageBox.Show("You are opening an older format configuration file!" & vbCrLf & vbCrLf & "Do you want to overwrite the file and update it to the new format?" & vbCrLf & vbCrLf & "Select ""No"" to create a copy of the configuration file.", "Update Inifile", MessageBoxButtons.YesNoCancel)
                                    If dlgAns = DialogResult.No Then
                                        ' Repeats only while the user picks the path of the file
                                        ' being opened. Cancelling the save dialog leaves the loop
                                        ' with otherFilename unchanged, so the update below then
                                        ' writes to the opened file itself.
                                        Do
                                            Using myDialog As New SaveFileDialog
                                                With myDialog
                                                    .Filter = gInfo.ProductNameShort & " Configuration (*.ini)|*.ini"
                                                    .OverwritePrompt = True
                                                    .InitialDirectory = Path.GetDirectoryName(otherFilename)

                                                    If .ShowDialog() = DialogResult.OK Then
                                                        If .FileName = otherFilename Then
                                                            MessageBox.Show("You can't overwrite the exising configuration file!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                                        Else
                                                            ' After the copy, otherFilename and gInifile both
                                                            ' point to the new path. The strContent already read
                                                            ' is then written to that copy.
                                                            _FileCopy(otherFilename, .FileName, True)
                                                            otherFilename = .FileName
                                                            gInifile = .FileName
                                                            Exit Do
                                                        End If
                                                    Else
                                                        Exit Do
                                                    End If
                                                End With
                                            End Using
                                        Loop
                                    ElseIf dlgAns = DialogResult.Cancel Then
                                        'cancel loading, otherwise update the config 
                                        Return False
                                    End If
                                End If

                                'update config
                                UpdateConfigToV2(otherFilename, strContent)
                            End If
                        End If
                    End If

                Else
                    'check the configuration file
                    configFile = gInfo.StartupDir & "\Config\" & gInfo.ServiceName & dInstance & ".ini"

                    ' Same marker check as above, applied to this instance's ini in the Config
                    ' folder.
                    If FileExists(configFile) Then
                        oldVersion = "1"
                        Dim strContent As String = GetDecrypted(configFile)

                        If strContent <> "" Then
                            For Each Zeile As String In Split(strContent, vbCrLf, -1, CompareMethod.Text)
                                If Zeile.StartsWith("; CFGV") Then
                                    oldVersion = Regex.Replace(Zeile, ".*;.*CFGV(.).*", "$1", RegexOptions.IgnoreCase)
                                    Exit For
                                End If
                            Next

                            If oldVersion = "1" Then
                                'update config '
                                UpdateConfigToV2(configFile, strContent)
                            End If
                        End If
                    End If

                    'check the configuration file
                    configFile = gInfo.StartupDir & "\Config\" & gInfo.SharedIni

                    ' The shared ini is checked the same way, after the instance file.
                    If FileExists(configFile) Then
                        oldVersion = "1"
                        Dim strContent As String = GetDecrypted(configFile)

                        If strContent <> "" Then
                            For Each Zeile As String In Split(strContent, vbCrLf, -1, CompareMethod.Text)
                                If Zeile.StartsWith("; CFGV") Then
                                    oldVersion = Regex.Replace(Zeile, ".*;.*CFGV(.).*", "$1", RegexOptions.IgnoreCase)
                                    Exit For
                                End If
                            Next

                            If oldVersion = "1" Then
                                'update config '
                                UpdateConfigToV2(configFile, strContent)
                            End If
                        End If
                    End If
                End If

            End If

        Catch ex As Exception
            ' This also covers exceptions rethrown by UpdateConfigToV2, so a failed write shows up
            ' as False.
            Return False
        End Try

        ' A failed or partial update returns False from the Catch above, so True means every
        ' check completed.
        Return True

    End Function

    ''' <summary>
    ''' Takes text that has already been read (and decrypted, if needed) and writes the converted
    ''' result to strFilename, replacing what was there. The text is written back with
    ''' File.WriteAllText in the system default encoding.
    ''' </summary>
    Private Sub UpdateConfigToV2(strFilename As String, strContent As String)
        Try
            ' Each old literal token maps to one MASTER_SEP value. UpdateConfigToV1 reverses the
            ' same pairs, so a token added here needs a matching line there.
            strContent = Replace(strContent, ")L(", MASTER_SEP_1)
            strContent = Replace(strContent, "]~[", MASTER_SEP_2)
            strContent = Replace(strContent, ")~(", MASTER_SEP_3)
            strContent = Replace(strContent, "]-[", MASTER_SEP_4)
            strContent = Replace(strContent, "]|[", MASTER_SEP_5)
            strContent = Replace(strContent, "}|{", MASTER_SEP_6)
            strContent = Replace(strContent, "]:[", MASTER_SEP_7)
            strContent = Replace(strContent, "}#{", MASTER_SEP_8)
            strContent = Replace(strContent, "}-{", MASTER_SEP_9)
            strContent = Replace(strContent, "]@[", MASTER_SEP_A)
            strContent = Replace(strContent, "]0[", MASTER_SEP_B)
            strContent = Replace(strContent, "]1[", MASTER_SEP_C)
            strContent = Replace(strContent, "]C[", MASTER_SEP_D)
            strContent = Replace(strContent, "]E[", MASTER_SEP_E)
            strContent = Replace(strContent, "]S[", MASTER_SEP_F)
            strContent = Replace(strContent, "]c[", MASTER_SEP_G)
            strContent = Replace(strContent, "]nc[", MASTER_SEP_H)
            strContent = Replace(strContent, "]ncc[", MASTER_SEP_I)
            strContent = Replace(strContent, "]_[", MASTER_SEP_J)
            strContent = Replace(strContent, "]cc[", MASTER_SEP_K)
            strContent = Replace(strContent, "]:::[", MASTER_SEP_L)
            strContent = Replace(strContent, "}@{", MASTER_SEP_M)

            ' The "; CFGV2" marker is the second line of the new header, after a lone ";".
            ' CheckUpdateConfiguration looks for it at the start of any line, so it finds it on
            ' the next run and skips the file.
            strContent = ";" & vbCrLf & _
                         "; CFGV2 " & Now.ToString & vbCrLf & _
                         ";" & vbCrLf & _
                         "; ATTENTION: do not change this file manually!" & vbCrLf & _
                         ";" & vbCrLf & _
                         strContent

            ' Write errors are passed on to the caller, so a file left in the old format is
            ' reported.
            File.WriteAllText(strFilename, strContent, Encoding.Default)
        Catch ex As Exception
            ' The bare Throw keeps the original exception and stack trace for the caller.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' This reads the file as plain text and maps each new separator back to its old token. The
    ''' CFGV marker line is removed, so the file is converted again when it is opened.
    ''' </summary>
    Friend Sub UpdateConfigToV1(strFilename As String)
        ' Any exception is swallowed here, so the caller gets no sign that a file was left
        ' unconverted.
        Try
            Dim strContent As String = File.ReadAllText(strFilename, Encoding.Default)
            ' With Multiline, "^" matches at each line start. Only the line starting "; CFGV" is
            ' removed, along with its line break. The ";" lines and the ATTENTION line of the
            ' header stay in the file.
            strContent = Regex.Replace(strContent, "^; CFGV.*\r?\n", "", RegexOptions.Multiline)
            strContent = Replace(strContent, MASTER_SEP_1, ")L(")
            strContent = Replace(strContent, MASTER_SEP_2, "]~[")
            strContent = Replace(strContent, MASTER_SEP_3, ")~(")
            strContent = Replace(strContent, MASTER_SEP_4, "]-[")
            strContent = Replace(strContent, MASTER_SEP_5, "]|[")
            strContent = Replace(strContent, MASTER_SEP_6, "}|{")
            strContent = Replace(strContent, MASTER_SEP_7, "]:[")
            strContent = Replace(strContent, MASTER_SEP_8, "}#{")
            strContent = Replace(strContent, MASTER_SEP_9, "}-{")
            strContent = Replace(strContent, MASTER_SEP_A, "]@[")
            strContent = Replace(strContent, MASTER_SEP_B, "]0[")
            strContent = Replace(strContent, MASTER_SEP_C, "]1[")
            strContent = Replace(strContent, MASTER_SEP_D, "]C[")
            strContent = Replace(strContent, MASTER_SEP_E, "]E[")
            strContent = Replace(strContent, MASTER_SEP_F, "]S[")
            strContent = Replace(strContent, MASTER_SEP_G, "]c[")
            strContent = Replace(strContent, MASTER_SEP_H, "]nc[")
            strContent = Replace(strContent, MASTER_SEP_I, "]ncc[")
            strContent = Replace(strContent, MASTER_SEP_J, "]_[")
            strContent = Replace(strContent, MASTER_SEP_K, "]cc[")
            strContent = Replace(strContent, MASTER_SEP_L, "]:::[")
            strContent = Replace(strContent, MASTER_SEP_M, "}@{")

            File.WriteAllText(strFilename, strContent, Encoding.Default)
        Catch ex As Exception
        End Try
    End Sub


    Friend Sub MainSleep(intTimeout As Integer)
        ' Joining the current thread cannot finish early, so this always blocks for intTimeout
        ' milliseconds. Unlike Thread.Sleep, Join still pumps COM and SendMessage messages while
        ' it waits on an STA thread.
        Thread.CurrentThread.Join(intTimeout)
    End Sub

    Friend Function GenerateUniqueIndex() As String

        ' Each call returns a new GUID in its default hyphenated form, 36 characters long, such as
        ' 8-4-4-4-12 hex digit groups.
        Return System.Guid.NewGuid().ToString

    End Function

End Module
