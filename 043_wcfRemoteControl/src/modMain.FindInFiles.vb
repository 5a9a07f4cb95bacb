Option Strict Off
Option Explicit On

Imports System.Net.Mail
Imports System.ServiceModel
Imports System.ServiceModel.Channels
Imports System.ServiceModel.Description
Imports System.Security.Cryptography.X509Certificates
Imports System.Management
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports MySql.Data.MySqlClient
Imports Oracle.DataAccess.Client
Imports System.Threading

Partial Module modMain

    Private _FindResults As String

    '     ----------------------------------------------
    '     Purpose: Find in Files process
    '     Mod Date: 04/22/2021
    '     ----------------------------------------------
    Friend Function DoFind(ByVal strRE As String, ByVal matchCase As String, ByVal searchAll As String, ByVal strInstance As String, ByVal authorizedDaemons As String, ByVal strSessionID As String) As String
        Dim strDaemon As String
        Dim varPool As clsPool
        Dim futureEnvironment As Boolean

        If strRE = "" Then
            Return ""
        End If

        _FindResults = ""
        Try
            'Is this a normal find or a find in logging
            futureEnvironment = False
            If searchAll.Length = 2 Then
                futureEnvironment = CBool(searchAll.Substring(1, 1))
                searchAll = searchAll.Substring(0, 1)
            End If

            If futureEnvironment Then
                If searchAll = "1" Then 'Search in all daemons
                    If authorizedDaemons <> "" Then ' Just scan the instances selected by the user
                        Dim instanceList As String() = authorizedDaemons.Split(":")
                        For Each Instance As String In instanceList
                            If Instance <> "" Then ' Scan Daemon instance
                                If IsNumeric(Instance) Then
                                    Instance = "Daemon" + Instance.PadLeft(2, "0")
                                End If

                                If Not SearchFile(Instance, strRE, matchCase, futureEnvironment, strSessionID) Then Return ""
                            End If
                        Next
                    Else ' Scan every daemon instance on 4.6 environment
                        For Each varPool In gPools
                            If Not SearchFile(varPool.varName, strRE, matchCase, futureEnvironment, strSessionID) Then Return ""
                        Next

                        For Daemon As Integer = 1 To gInfo.NumDaemons
                            If Not SearchFile("Daemon" + Daemon.ToString.PadLeft(2, "0"), strRE, matchCase, futureEnvironment, strSessionID) Then Return ""
                        Next
                    End If

                    Return _FindResults
                End If

                strDaemon = "Daemon" + strInstance.PadLeft(2, "0")
                If Not IsNumeric(strInstance) Then strDaemon = strInstance
                If Not SearchFile(strDaemon, strRE, matchCase, futureEnvironment, strSessionID) Then Return ""
                Return _FindResults
            End If 'Moving to live environment

            If searchAll = "1" Then
                Dim i As DirectoryInfo = New DirectoryInfo(gInfo.StartupDir & "\Config")
                For Each file As FileInfo In i.GetFiles("*.ini")
                    'Validate daemon permissions
                    Dim allowedScan As Boolean = True
                    If authorizedDaemons <> "" Then
                        allowedScan = authorizedDaemons.Contains(":" & Regex.Replace(file.Name, ".*d([0-9]+)\..+", "$1") & ":")
                    End If

                    If allowedScan Then
                        If Not SearchFile(file.FullName, strRE, matchCase, futureEnvironment, strSessionID) Then Return ""
                    End If
                Next file
            Else 'Search in a specific instance
                If Not IsNumeric(strInstance) Then
                    For Each varPool In gPools
                        If varPool.varName = strInstance Then
                            strInstance = varPool.varDaemons.Split(":")(0) 'First daemon on the pool
                            Exit For
                        End If
                    Next
                End If
                If Not SearchFile(gInfo.StartupDir & "\Config\" & gInfo.ServiceName & strInstance & ".ini", strRE, matchCase, futureEnvironment, strSessionID) Then
                    Return ""
                End If
            End If

            Return _FindResults
        Catch ex As Exception
            LogMessage(">>> ERROR in DoFind:" & ex.Message, LogMessageEnum.eError, False)
        End Try

        Return ""
    End Function

    Private Function SearchFile(ByVal strFilename As String, ByVal strRE As String, _
                       ByVal matchCase As String, ByVal searchLogging As Boolean, ByVal strSessionID As String) As Boolean
        Dim strFile As String
        Dim optionsRE As System.Text.RegularExpressions.RegexOptions
        Dim empty_line As Boolean

        Try
            optionsRE = System.Text.RegularExpressions.RegexOptions.Multiline
            If matchCase = "0" Then optionsRE = optionsRE Or System.Text.RegularExpressions.RegexOptions.IgnoreCase

            empty_line = False
            If searchLogging Then
                Dim htmlFile As New Text.StringBuilder("")
                Dim logDir As String = gConfiguration.Logdir & "\" & strFilename & "\" & Date.Now.Year.ToString & "\" & Date.Now.Month.ToString.PadLeft(2, "0") & "\" & Date.Now.Day.ToString.PadLeft(2, "0")
                If Directory.Exists(logDir) Then
                    logDir = gConfiguration.Logdir & "\" & strFilename & "\" & Date.Now.Year.ToString & "\" & Date.Now.Month.ToString.PadLeft(2, "0") & "\" & Date.Now.Day.ToString.PadLeft(2, "0")
                    For Each logfile As String In Directory.GetFiles(logDir, "*.log")
                        strFile = File.ReadAllText(logFile, System.Text.Encoding.Default)

                        'Check if current logging file has the expression to find
                        If Regex.IsMatch(strFile, strRE, optionsRE) Then
                            'Add file information
                            If logFile.StartsWith("\\") Then
                                htmlFile.Append("<tr><td><a href='file://" & System.Net.WebUtility.HtmlEncode(logFile) & "' target='_blank'>" & System.Net.WebUtility.HtmlEncode(logFile) & "</a></td></tr>")
                            Else
                                htmlFile.Append("<tr><td><a href='file://\\\\" & System.Net.WebUtility.HtmlEncode(Environment.MachineName & Regex.Replace(logFile, "^(.)\:(.+)", "\$1$$$2")) & "' target='_blank'>\\" & System.Net.WebUtility.HtmlEncode(Environment.MachineName & Regex.Replace(logFile, "^(.)\:(.+)", "\$1$$$2")) & "</a></td></tr>")
                            End If
                            htmlFile.Append("<tr><td class='daemon'>" & System.Net.WebUtility.HtmlEncode(Environment.MachineName & "::" & strFilename & ":" & Regex.Replace(logFile, ".+\\WF(...).(.+)\....", "$1_$2", RegexOptions.IgnoreCase)) & "</td></tr>")

                            'Check log file headers and footers
                            Dim lsLines() As String = File.ReadAllLines(logfile, System.Text.Encoding.Default)
                            Dim emptyHeader As Boolean = False
                            empty_line = False
                            For Line As Integer = 0 To lsLines.Length - 1                           'scan lines (general)
                                If Regex.IsMatch(lsLines(Line), strRE, optionsRE) Then               'if this line is the one I'm looking for...
                                    emptyHeader = False

                                    ' First scan the header

                                    For myLineToCheck As Integer = Line - 1 To 0 Step -1      'back off in this file until we find the beginning of this block
                                        If myLineToCheck >= 0 Then
                                            If lsLines(myLineToCheck).Contains("[End.") Then
                                                htmlFile.Append("<tr><td class='" & _getclass(lsLines(Line)) & "'>" & System.Net.WebUtility.HtmlEncode(lsLines(Line & "")) & "</td></tr>")    'found the start of the block before finding the end of a previous block
                                                emptyHeader = True
                                                htmlFile.Append("<tr><td>&nbsp;</td></tr>")
                                                Exit For
                                            ElseIf lsLines(myLineToCheck).Contains("Rejected:") Or lsLines(myLineToCheck).Contains("Processing file:") Then 'if text is in same header
                                                emptyHeader = True
                                                Exit For
                                            ElseIf lsLines(myLineToCheck).Contains("[Start.") Then
                                                htmlFile.Append("<tr><td class='" & _getclass(lsLines(myLineToCheck)) & "'>" & System.Net.WebUtility.HtmlEncode(lsLines(myLineToCheck & "")) & "</td></tr>")   'found the start of the block
                                                For print As Integer = myLineToCheck + 1 To Line
                                                    htmlFile.Append("<tr><td class='" & _getclass(lsLines(print)) & "'>" & System.Net.WebUtility.HtmlEncode(lsLines(print & "")) & "</td></tr>")
                                                Next
                                                Exit For
                                            End If
                                        End If
                                    Next

                                    ' Now scan the footer (if the header is not complete)

                                    If Not emptyHeader Then
                                        For myLineToCheck As Integer = Line + 1 To lsLines.Length - 1    'at this point, we found the expression in this line, so we now print the lines below to complete the block (error or rejections).
                                            If lsLines(myLineToCheck).Contains("[End.") Then
                                                For print As Integer = Line + 1 To myLineToCheck
                                                    htmlFile.Append("<tr><td class='" & _getclass(lsLines(print)) & "'>" & System.Net.WebUtility.HtmlEncode(lsLines(print & "")) & "</td></tr>")
                                                Next
                                                Exit For
                                            End If
                                        Next
                                        If Not empty_line Then
                                            htmlFile.Append("<tr><td>&nbsp;</td></tr>")
                                            empty_line = True
                                        End If
                                    End If
                                End If
                            Next
                            If Not empty_line Then
                                htmlFile.Append("<tr><td>&nbsp;</td></tr>")
                                empty_line = True
                            End If
                        End If
                    Next
                End If
                _FindResults = _FindResults & htmlFile.ToString

            Else 'If searchLogging then...

                If File.Exists(strFilename) Then
                    strFile = GetDecrypted(strFilename)

                    If Regex.IsMatch(strFile, strRE, optionsRE) Then
                        'Handling Find in Config.Remote.Admin
                        If gClients(strSessionID).Account.Username.ToString.ToUpper = "ADMIN" Then
                            _FindResults = _FindResults & Replace(strFilename, "\config\", "\config.remote.admin\", 1, , CompareMethod.Text) & MASTER_SEP_7 & GetDescription(strFile) & "]#["
                        Else
                            _FindResults = _FindResults & Replace(strFilename, "\config\", "\config.remote." & strSessionID & "\", 1, , CompareMethod.Text) & MASTER_SEP_7 & GetDescription(strFile) & "]#["
                        End If
                    End If
                End If
            End If

            Return True
        Catch ex As Exception
            LogMessage(">>> ERROR in SearchFile: " & ex.Message, LogMessageEnum.eError, False)
            Return False
        End Try
    End Function

    Friend Enum LogMessageEnum
        eNormal = 0
        eWarning = 1
        eError = 2
        eDebug = 6
    End Enum

    Friend Class logClass
        Public Timestamp As Date
        Public Message As String
        Public MessageType As String

        Public Sub New()
            Timestamp = Date.Now
            Message = ""
        End Sub

        Public Sub New(ByVal _Message As String, ByVal _MessageType As String)
            Timestamp = Date.Now
            Message = ""
            Message = _Message
            MessageType = _MessageType
        End Sub
    End Class

    Private Structure NETRESOURCE
        Public dwScope As Integer
        Public dwType As Integer
        Public dwDisplayType As Integer
        Public dwUsage As Integer
        Public lpLocalName As String
        Public lpRemoteName As String
        Public lpComment As String
        Public lpProvider As String
    End Structure

    Private Enum enumPairedFailOption
        optionDisable = 0
        optionStop = 1
        optionRestart = 2
    End Enum

    Friend Function FileTransferDownloadGetList(ByVal strFilePath As String, ByVal myInfo As RemoteEndpointMessageProperty) As String
        Dim strFilePaths As String

        Try
            strFilePaths = ""
            If strFilePath.Contains("*") Or strFilePath.Contains("?") Then
                LogMessage(myInfo.Address & " is downloading files from [" & strFilePath & "]", LogMessageEnum.eNormal, False)
                For Each fileName As IO.FileInfo In New IO.DirectoryInfo(IO.Path.GetDirectoryName(strFilePath)).GetFiles(IO.Path.GetFileName(strFilePath))
                    strFilePaths = strFilePaths & fileName.FullName & "::"      'Building file names string
                Next
                Return strFilePaths
            End If

            LogMessage(myInfo.Address & " is downloading file [" & strFilePath & "]", LogMessageEnum.eNormal, False)
            Return strFilePath
        Catch ex As Exception
            LogMessage(">>> ERROR in FileTransferDownloadGetList: " & ex.Message, LogMessageEnum.eError, False)
            Return "ERROR: " & ex.Message
        End Try
    End Function
    Private Function _getclass(ByVal lLine As String) As String
        Dim MsgClass As String = ""
        Dim myStatusCode As String

        myStatusCode = Regex.Replace(lLine, ".+\]\[(.)\]\[.+", "$1")

        Select Case myStatusCode
            Case ""
                'it is a daemon initialization line. Has no color applied
            Case "0"
                MsgClass = "ok"
            Case "1"
                MsgClass = "warning"
            Case "2"
                MsgClass = "error"
        End Select
        Return "command" & MsgClass
    End Function
    Private Function GetDescription(ByVal sData As String) As String
        For Each lLine As String In Split(sData, vbCrLf, -1, CompareMethod.Text)
            If Regex.IsMatch(lLine, "FileScanTitle=", RegexOptions.IgnoreCase) Then
                Return Regex.Replace(lLine, "FileScanTitle=(.*)", "$1", RegexOptions.IgnoreCase)
            End If
        Next
        Return ""
    End Function
    Private Sub _FileCopy(ByVal strSource As String, ByVal strDestination As String, Optional ByVal bOverwrite As Boolean = True)
        Dim Counter As Integer = 0
        Dim errorMsg As String = ""

        'Retry file copy to avoid blocking errors if the file is being updated
        While Counter < 50
            Try
                File.Copy(strSource, strDestination, bOverwrite)
            Catch ex As Exception
                errorMsg = ex.Message           'Save last error for exception throw
                Thread.Sleep(100)
                Counter = Counter + 1
                Continue While
            End Try

            Exit While
        End While

        If Counter = 50 Then Throw New Exception(errorMsg)

    End Sub
    Private Sub _FileMove(ByVal strSource As String, ByVal strDestination As String, Optional ByVal bOverwrite As Boolean = True)
        Dim Counter As Integer = 0
        Dim errorMsg As String = ""

        'Retry file move to avoid blocking errors if the file is being updated
        While Counter < 50
            Try
                If bOverwrite Then
                    If FileExists(strDestination) Then File.Delete(strDestination)
                End If
                File.Move(strSource, strDestination)
            Catch ex As Exception
                errorMsg = ex.Message           'Save last error for exception throw
                Thread.Sleep(100)
                Counter = Counter + 1
                Continue While
            End Try

            Exit While
        End While

        If Counter = 50 Then Throw New Exception(errorMsg)

    End Sub

End Module
