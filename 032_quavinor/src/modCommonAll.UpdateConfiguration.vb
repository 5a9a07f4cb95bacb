' Migrates configuration files from older separator tokens to the current MASTER_SEP_* separators,
' and can also undo that migration. CheckUpdateConfiguration picks which files to check and reads
' each ini's "; CFGV" marker line, then hands the content of version 1 files to UpdateConfigToV2.
' UpdateConfigToV2 swaps the tokens, adds a CFGV2 header and rewrites the file. UpdateConfigToV1
' applies the reverse mapping and strips the marker, so the next check converts the file again.
' SET_MASTER_SEPARATORS must run before any MASTER_SEP_* value is read. The file also holds two
' small helpers: a blocking sleep and a GUID-string generator.
Option Explicit On
Option Strict On
Imports bizcore.my.Resources
Imports System.Threading
Imports System.IO
Imports System.IO.Compression

Imports QueryADataset
Imports SecureBlackbox.FTPSClient
Imports System.Drawing.Imaging
Imports pdftools = pluginPDFtools.clsPDFtools
Imports Tools = pluginTools.clsTools
Imports IOHelper = pluginFile.clsIOHelper
Imports FTPHelper = pluginFTP.clsFTPhelper
Imports SFTPHelper = pluginSecureFTP.clsSecureFTPhelper
Imports Microsoft.ApplicationBlocks.Data
Imports System.Web
Imports System.Security.Permissions
Imports System.Data.OleDb
Imports System.Text.RegularExpressions
Imports System.Data.SqlClient
Imports pluginImaging.clsGetImage
Imports System.Management

Partial Module modCommonAll

    ''' <summary>
    ''' Rewrites files still using the old separator tokens. "0" checks accounts.dat, servers.dat
    ''' and every Config\*.ini; "-1" checks otherFilename and may prompt; any other value checks the
    ''' dInstance ini and the shared ini. A Cancel in the prompt, a closed save dialog, or a failed
    ''' read or write of accounts.dat or servers.dat gives False. A failed write of one ini leaves
    ''' that file as it is, and the other files are still converted.
    ''' </summary>
    Friend Function CheckUpdateConfiguration(Optional ByVal myInstance As String = "0", Optional ByVal otherFilename As String = "", Optional bSilent As Boolean = False) As Boolean
        Try
            Dim inifile As String = ""

            ' This runs first so that USE_OLD_SEPS and every MASTER_SEP_* value are set before the
            ' check below and before any replacement reads them.
            SET_MASTER_SEPARATORS()
            ' With the old separators still in use there is nothing to migrate, so every file is
            ' left untouched and the call counts as a success.
            If USE_OLD_SEPS Then Return True

            If myInstance = "0" Then
                '
                ' first check accounts file and servers file for updates
                '
                Dim st As String

                st = gInfo.StartupDir & "\accounts.dat"
                If FileExists(st) Then
                    ' The text is passed through DecryptString128Bit keyed by GetMachineID, and
                    ' only "]:[" is swapped. The result is re-encrypted with the same key, so the
                    ' file keeps the form the rest of the program reads.
                    Dim passphrase As String = modEncryption.DecryptString128Bit(IO.File.ReadAllText(st, Text.Encoding.Default), GetMachineID)
                    If passphrase <> "" AndAlso passphrase.Contains("]:[") Then
                        passphrase = Replace(passphrase, "]:[", MASTER_SEP_7)
                        IO.File.WriteAllText(st, modEncryption.EncryptString128Bit(passphrase, GetMachineID), Text.Encoding.Default)
                    End If
                End If

                ' servers.dat is handled as plain text, with no decrypt or encrypt step. Like
                ' accounts.dat, it gets no CFGV marker, so each call with "0" detects old content
                ' only by searching for "]:[".
                st = gInfo.StartupDir & "\servers.dat"
                If FileExists(st) Then
                    Dim serversecrets As String = IO.File.ReadAllText(st, Text.Encoding.Default)
                    If serversecrets <> "" AndAlso serversecrets.Contains("]:[") Then
                        serversecrets = Replace(serversecrets, "]:[", MASTER_SEP_7)
                        IO.File.WriteAllText(st, serversecrets, Text.Encoding.Default)
                    End If
                End If

                ' Directory.GetFiles throws when the Config folder is missing, and that lands in
                ' the Catch and returns False. Ini files converted before a later exception keep
                ' their new form.
                For Each fname As String In Directory.GetFiles(gInfo.StartupDir & "\Config", "*.ini")
                    st = fname

                    ' The version is reset for each file because inifile is shared across
                    ' iterations. Without the reset, a file with no marker would inherit the
                    ' previous file's "2" and be skipped.
                    inifile = "1"
                    Dim tmpstr As String = GetDecrypted(st)
                    ' Empty decrypted content is neither converted nor given a marker.
                    If tmpstr <> "" Then
                        Dim tok As String() = Split(tmpstr, vbNewLine, -1, CompareMethod.Text)
                        For Each s As String In tok
                            If s.StartsWith("; CFGV") Then
                                ' pos 7 contains the actual version number
                                inifile = Regex.Replace(s, ".*;.*CFGV(.).*", "$1", RegexOptions.IgnoreCase)
                                Exit For
                            End If
                        Next
                        ' A file with no "; CFGV" line keeps the value "1" and is converted. A
                        ' marker line sets its version digit, and only "1" is converted again.
                        If inifile = "1" Then
                            UpdateConfigToV2(st, tmpstr)
                        End If
                    End If
                Next

            ElseIf myInstance = "-1" Then

                If FileExists(otherFilename) Then
                    inifile = "1"
                    Dim tmpstr As String = GetDecrypted(otherFilename)
                    If tmpstr <> "" Then
                        Dim tok As String() = Split(tmpstr, vbNewLine, -1, CompareMethod.Text)
                        For Each s As String In tok
                            If s.StartsWith("; CFGV") Then
                                ' pos 7 contains the actual version number
                                inifile = Regex.Replace(s, ".*;.*CFGV(.).*", "$1", RegexOptions.IgnoreCase)
                                Exit For
                            End If
                        Next

                        If inifile = "1" Then
                            If Not bSilent Then
                                ' Yes falls through and converts the file in place. No copies it
                                ' first and converts the copy. Cancel returns False with nothing
                                ' written.
                                Dim myresult As DialogResult = MessageBox.Show("You are opening an older format configuration file!" & vbCrLf & vbCrLf & "Do you want to overwrite the file and update it to the new format?" & vbCrLf & vbCrLf & "Select ""No"" to create a copy of the configuration file.", "Update Inifile", MessageBoxButtons.YesNoCancel)
                                If myresult = DialogResult.Cancel Then
                                    Return False
                                ElseIf myresult = DialogResult.No Then
                                    ' Continue Do shows the save dialog again when the user picks
                                    ' the source file. Closing the dialog without a name returns
                                    ' False and leaves the source file as it is.
                                    Do
                                        Using ofd As New SaveFileDialog
                                            With ofd
                                                .Filter = gInfo.ProductNameShort & " Configuration (*.ini)|*.ini"
                                                .OverwritePrompt = True
                                                .InitialDirectory = IO.Path.GetDirectoryName(otherFilename)
                                                ' The exact-string comparison below is what keeps
                                                ' the source file from being the copy target.
                                                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                                                    If .FileName = otherFilename Then
                                                        MessageBox.Show("You can't overwrite the exising configuration file!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                                        Continue Do
                                                    End If
                                                    ' After the copy, otherFilename and the global
                                                    ' gInifile both point at the new file. The
                                                    ' conversion then writes the copy, using tmpstr read
                                                    ' from the source, and the rest of the program works
                                                    ' with the copy.
                                                    _FileCopy(otherFilename, .FileName, True)
                                                    otherFilename = .FileName
                                                    gInifile = .FileName
                                                Else
                                                    Return False
                                                End If
                                            End With
                                        End Using
                                        ' The loop repeats only through Continue Do. A successful
                                        ' copy leaves it here.
                                        Exit Do
                                    Loop
                                End If
                            End If
                            ' When bSilent is True, no prompt is shown and the file given is
                            ' converted in place.
                            UpdateConfigToV2(otherFilename, tmpstr)
                        End If
                    End If
                End If

            Else
                ' The name is built from the global dInstance, not from myInstance. For example,
                ' ServiceName "Svc" with dInstance "2" gives Config\Svc2.ini.
                Dim st As String = gInfo.StartupDir & "\Config\" & gInfo.ServiceName & dInstance & ".ini"
                If FileExists(st) Then

                    inifile = "1"
                    Dim tmpstr As String = GetDecrypted(st)
                    If tmpstr <> "" Then
                        Dim tok As String() = Split(tmpstr, vbNewLine, -1, CompareMethod.Text)
                        For Each s As String In tok
                            If s.StartsWith("; CFGV") Then
                                ' pos 7 contains the actual version number
                                inifile = Regex.Replace(s, ".*;.*CFGV(.).*", "$1", RegexOptions.IgnoreCase)
                                Exit For
                            End If
                        Next
                        If inifile = "1" Then
                            UpdateConfigToV2(st, tmpstr)
                        End If
                    End If
                End If

                ' The shared ini is checked whether or not the instance ini existed or was
                ' converted.
                st = gInfo.StartupDir & "\Config\" & gInfo.SharedIni

                If FileExists(st) Then

                    inifile = "1"
                    Dim tmpstr As String = GetDecrypted(st)
                    If tmpstr <> "" Then
                        Dim tok As String() = Split(tmpstr, vbNewLine, -1, CompareMethod.Text)
                        For Each s As String In tok
                            If s.StartsWith("; CFGV") Then
                                ' pos 7 contains the actual version number
                                inifile = Regex.Replace(s, ".*;.*CFGV(.).*", "$1", RegexOptions.IgnoreCase)
                                Exit For
                            End If
                        Next
                        If inifile = "1" Then
                            UpdateConfigToV2(st, tmpstr)
                        End If
                    End If
                End If

            End If

        Catch ex As Exception
            ' The prompt path and the save dialog also end here on an exception. Files already
            ' rewritten stay rewritten.
            Return False
        End Try
        ' A failed read, or a failed write of accounts.dat or servers.dat, is caught above and
        ' returns False.
        Return True
    End Function
    ''' <summary>
    ''' Maps each of the 22 old tokens to its MASTER_SEP counterpart, puts a five-line comment
    ''' header on top, and overwrites strFilename in the system default encoding. Exceptions are
    ''' swallowed, so CheckUpdateConfiguration still returns True when a write fails. Tokens that
    ''' contain each other, such as "]:[" and "]:::[", or "]c[" and "]cc[", do not overlap as
    ''' substrings, so the order of these calls does not split any longer token.
    ''' </summary>
    Private Sub UpdateConfigToV2(ByVal strFilename As String, ByVal strContent As String)
        Try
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

            ' The "; CFGV2" line is what the callers' StartsWith check finds next time, so the
            ' regex yields "2" and the file is not converted twice. Now.ToString follows the
            ' current culture's date format.
            strContent = ";" & vbNewLine & ";" & " CFGV2 " & Now.ToString & vbNewLine & ";" & vbNewLine & ";" & " ATTENTION: do not change this file manually!" & vbNewLine & ";" & vbNewLine & strContent
            ' The converted text is written as it stands; no encryption routine is called before
            ' the write.
            IO.File.WriteAllText(strFilename, strContent, Text.Encoding.Default)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reverses the mapping of UpdateConfigToV2. It reads the raw file rather than going through
    ''' GetDecrypted, and it removes the CFGV marker line so the file can be converted again.
    ''' </summary>
    Friend Sub UpdateConfigToV1(ByVal strFilename As String)
        Try
            Dim str As String = IO.File.ReadAllText(strFilename, Text.Encoding.Default)
            ' Multiline makes ^ match at each line start, so every marker line is removed. The ";"
            ' lines and the ATTENTION line stay behind, and a later UpdateConfigToV2 adds a new
            ' header above them.
            str = Regex.Replace(str, "^; CFGV.*\r?\n", "", RegexOptions.Multiline)

            ' Each new separator is mapped back to the same old token that UpdateConfigToV2 mapped
            ' to it.
            str = Replace(str, MASTER_SEP_1, ")L(")
            str = Replace(str, MASTER_SEP_2, "]~[")
            str = Replace(str, MASTER_SEP_3, ")~(")
            str = Replace(str, MASTER_SEP_4, "]-[")
            str = Replace(str, MASTER_SEP_5, "]|[")
            str = Replace(str, MASTER_SEP_6, "}|{")
            str = Replace(str, MASTER_SEP_7, "]:[")
            str = Replace(str, MASTER_SEP_8, "}#{")
            str = Replace(str, MASTER_SEP_9, "}-{")
            str = Replace(str, MASTER_SEP_A, "]@[")
            str = Replace(str, MASTER_SEP_B, "]0[")
            str = Replace(str, MASTER_SEP_C, "]1[")
            str = Replace(str, MASTER_SEP_D, "]C[")
            str = Replace(str, MASTER_SEP_E, "]E[")
            str = Replace(str, MASTER_SEP_F, "]S[")
            str = Replace(str, MASTER_SEP_G, "]c[")
            str = Replace(str, MASTER_SEP_H, "]nc[")
            str = Replace(str, MASTER_SEP_I, "]ncc[")
            str = Replace(str, MASTER_SEP_J, "]_[")
            str = Replace(str, MASTER_SEP_K, "]cc[")
            str = Replace(str, MASTER_SEP_L, "]:::[")
            str = Replace(str, MASTER_SEP_M, "}@{")

            ' Errors from the read or the write are swallowed, so a caller cannot tell whether the
            ' file was restored.
            File.WriteAllText(strFilename, str, Text.Encoding.Default)

        Catch ex As Exception
        End Try
    End Sub

    Friend Sub MainSleep(ByVal intTimeout As Integer)
        ' A thread joining itself can never finish, so this blocks for intTimeout milliseconds and
        ' then returns. Join also keeps standard COM and SendMessage pumping going during the
        ' wait. Timeout.Infinite blocks forever, and any other negative value throws.
        Thread.CurrentThread.Join(intTimeout)
    End Sub
    Friend Function GenerateUniqueIndex() As String
        ' Returns the GUID in its default form: 36 characters of lowercase hex digits and hyphens,
        ' for example 8-4-4-4-12 groups.
        Return System.Guid.NewGuid.ToString
    End Function
End Module
