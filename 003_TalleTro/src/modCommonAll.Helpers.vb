' Helpers for startup configuration, encodings, compressed text, workflow navigation and small
' checks used across the application. LoadPooling decrypts an ini file into a temp file through
' GetDecrypted, then fills the shared gPools collection and sets gConfiguration.DaemonPooling. Zip
' and UnZip are a matched pair: UnZip only reads the layout Zip writes, and decryption must mirror
' the encryption flag. EmptyWorkflowScript and GetNextCommand both read
' clsWorkflow.WorkflowConnections as ":"-separated "from#to" entries, where a T or F suffix on the
' target marks a conditional branch. Most functions catch their own errors and return "", False or
' -1 instead of throwing.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Text.RegularExpressions
Imports System.IO
Imports TalleTro.GblEnum
Imports System.Security.Cryptography
Imports System.Text
Imports ExportDLL
Imports System.Net.Mail
Imports System.Threading
Imports System.Net.Sockets
Imports System.IO.Compression
Imports Oracle.DataAccess.Client

Partial Module modCommonAll

    ''' <summary>
    ''' Rebuilds gPools from scratch and turns DaemonPooling on only when at least one pool was
    ''' read, so a missing file leaves pooling off. The decrypted text goes to a temp file that the
    ''' Finally block deletes on both success and failure.
    ''' </summary>
    Friend Sub LoadPooling(ByVal inifile As String)
        Dim strFileName As String = System.IO.Path.GetTempFileName()
        Try
            Dim line As String = ""
            Dim Pools() As String
            gPools = New Collection
            gConfiguration.DaemonPooling = False

            If FileExists(inifile) = True Then
                System.IO.File.WriteAllText(strFileName, GetDecrypted(inifile), System.Text.Encoding.Default)

                Using FileReader As New StreamReader(strFileName, System.Text.Encoding.Default)
                    Do While Not FileReader.EndOfStream
                        line = FileReader.ReadLine()
                        ' Once "[POOLS]" is found, every remaining line up to end of file is
                        ' scanned for POOL entries; later section headers do not end the scan.
                        If line.StartsWith("[POOLS]") Then
                            Do While Not FileReader.EndOfStream
                                line = FileReader.ReadLine
                                ' The regex is greedy, so the key is everything before the last
                                ' "=" and the value is everything after it.
                                If Regex.Replace(line, "(.+)=(.*)", "$1").ToUpper = "POOL" Then
                                    If Regex.Replace(line, "(.+)=(.*)", "$2") <> "" Then
                                        Pools = Split(Regex.Replace(line, "(.+)=(.*)", "$2"), MASTER_SEP_6, -1, CompareMethod.Text)
                                        ' Padding to eight slots lets a short entry with fewer
                                        ' fields still be indexed up to Pools(7); padded slots are
                                        ' Nothing, which compares equal to "" in the checks below.
                                        ' Fields past the eighth are dropped.
                                        ReDim Preserve Pools(7)

                                        Dim objPool As New clsPool

                                        With objPool
                                            .varName = Pools(0)
                                            .varDaemons = Pools(1)
                                            If Pools(2) <> "" Then .varClean = Pools(2)
                                            .varRootPosition = Pools(3)
                                            .varDaemonPositions = Pools(4)
                                            .varDaemonLabels = Pools(5)
                                            If Pools(6) <> "" Then .varInitialized = Pools(6)
                                            If Pools(7) <> "" Then
                                                .varAutoStart = Pools(7)
                                            End If
                                            gPools.Add(objPool)
                                        End With
                                    End If
                                End If
                            Loop
                        End If
                    Loop
                End Using
            End If

            If gPools.Count > 0 Then
                gConfiguration.DaemonPooling = True
            End If
        Catch ex As Exception
            ' Any failure is reported to the user, and pools added before the error remain in
            ' gPools.
            MessageBox.Show(ex.Message, "LoadPooling", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If FileExists(strFileName) Then
                System.IO.File.Delete(strFileName)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Looks for an embedded resource whose name contains "serials.txt" and returns the value from
    ''' the first "ProductName=value" line. The key runs up to the first "=", so a value may itself
    ''' contain "=". If no resource or more than one resource matches, Single throws and the result
    ''' is "".
    ''' </summary>
    Friend Function ReadSerial(ByVal ProductName As String) As String
        Try
            Dim execAssembly As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
            With execAssembly
                Dim resources As String() = .GetManifestResourceNames()
                Dim singleResource = resources.Single(Function(x) x.Contains("serials.txt"))
                Dim line As String
                Using resourceStream As Stream = .GetManifestResourceStream(singleResource)
                    Using reader As New StreamReader(resourceStream)
                        While Not reader.EndOfStream
                            line = reader.ReadLine
                            If Regex.Replace(line, "^([^\=]+)\=(.+)", "$1") = ProductName Then
                                ReadSerial = Regex.Replace(line, "^([^\=]+)\=(.+)", "$2")
                                Exit Function
                            End If
                        End While
                    End Using
                End Using
            End With
        Catch ex As Exception

        End Try
        Return ""
    End Function

    Friend Function DirectoryExists(ByVal strDir As String) As Boolean
        Try
            DirectoryExists = New DirectoryInfo(strDir).Exists
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' A name with * or ? is treated as a pattern and searched in its directory, so "C:\in\*.txt"
    ''' is True if any .txt file exists there. A wildcard in the directory part, a null path or any
    ''' I/O error gives False.
    ''' </summary>
    Friend Function FileExists(ByVal strFile As String) As Boolean
        Try
            If strFile.Contains("*") Or strFile.Contains("?") Then
                Dim strDir As String = System.IO.Path.GetDirectoryName(strFile)
                Dim strName As String = System.IO.Path.GetFileName(strFile)
                Dim DirInfo = New DirectoryInfo(strDir)
                Return (DirInfo.GetFiles(strName).Count > 0)
            Else
                Dim fInfo = New FileInfo(strFile)
                Return (fInfo.Exists)
            End If
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Maps a configuration name to an Encoding. "CodePage 1252" is parsed as " 1252", trimmed, and
    ''' becomes code page 1252. A "NOBOM" suffix turns off the byte order mark. Any failure is
    ''' logged and falls back to Encoding.Default.
    ''' </summary>
    Friend Function GetEncoding(ByVal strEncoding As String, Optional ByVal strFile As String = "") As System.Text.Encoding
        Try
            If Regex.IsMatch(strEncoding, "(?i:codepage)") Then
                Return System.Text.Encoding.GetEncoding(Integer.Parse(Regex.Replace(strEncoding, "(?i:codepage)(.+)", "$1").Trim))
            Else
                Select Case strEncoding.ToUpper
                    Case "DEFAULT", "ANSI"
                        Return System.Text.Encoding.Default
                    Case "AUTODETECT"
                        If strFile <> "" Then
                            Try
                                ' The whole file is read so that the StreamReader's detection from
                                ' the byte order mark has run before CurrentEncoding is read. A
                                ' file without a BOM reports the reader's default UTF-8.
                                Using sr As New StreamReader(strFile, True)
                                    If sr.Peek() >= 0 Then
                                        sr.ReadToEnd()
                                    End If
                                    Return sr.CurrentEncoding
                                End Using
                            Catch ex As Exception
                                Return System.Text.Encoding.Default
                            End Try
                        Else
                            Return System.Text.Encoding.Default
                        End If
                    Case "ASCII"
                        Return System.Text.Encoding.ASCII
                    Case "BIGENDIANUNICODE", "BIGENDIANUNICODE NOBOM"
                        Return New System.Text.UnicodeEncoding(True, Not strEncoding.ToUpper.Contains("NOBOM"))
                    Case "UNICODE", "UNICODE NOBOM"
                        Return New System.Text.UnicodeEncoding(False, Not strEncoding.ToUpper.Contains("NOBOM"))
                    Case "BIGENDIANUTF32", "BIGENDIANUTF-32", "BIGENDIANUTF32 NOBOM", "BIGENDIANUTF-32 NOBOM"
                        Return New System.Text.UTF32Encoding(True, Not strEncoding.ToUpper.Contains("NOBOM"))
                    Case "UTF32", "UTF-32", "UTF32 NOBOM", "UTF-32 NOBOM"
                        Return New System.Text.UTF32Encoding(False, Not strEncoding.ToUpper.Contains("NOBOM"))
                    Case "UTF8", "UTF-8", "UTF8 NOBOM", "UTF-8 NOBOM"
                        Return New System.Text.UTF8Encoding(Not strEncoding.ToUpper.Contains("NOBOM"))
                    Case "UTF7", "UTF-7"
                        Return New System.Text.UTF7Encoding
                    Case Else
                        ' The original string, not the upper-cased one, is passed on, so any name
                        ' the framework knows, such as "iso-8859-1", works here.
                        Return System.Text.Encoding.GetEncoding(strEncoding)
                End Select
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in GetEncoding: " & ex.Message, LogMessageEnum.eError, True)
        End Try
        Return System.Text.Encoding.Default
    End Function

    ''' <summary>
    ''' True when there is no connection text, no diagram, or no connection leaving command 0,
    ''' either at the start ("0#...") or after a separator (":0#..."). Example: "1#2:2#3" has no 0#
    ''' entry, so the workflow counts as empty.
    ''' </summary>
    Friend Function EmptyWorkflowScript(ByRef myWorkflow As clsWorkflow) As Boolean
        Return (myWorkflow.WorkflowConnections = "" Or myWorkflow.WorkflowDiagram = "" Or Not Regex.IsMatch(myWorkflow.WorkflowConnections, "^0#.+|.+:0#.+", RegexOptions.IgnoreCase))
    End Function

    ''' <summary>
    ''' Returns the decimal text of String.GetHashCode; a null value throws because there is no
    ''' handler.
    ''' </summary>
    Friend Function GenerateHashFromString(ByVal value As String) As String
        Return value.GetHashCode.ToString
    End Function

    ''' <summary>
    ''' Output layout is Base64 of [4-byte uncompressed length in BitConverter byte order][gzip
    ''' data]. Encryption, when requested, happens before compression. Example: "abc" gives a 3-byte
    ''' buffer, and on a little-endian machine the prefix is 03 00 00 00. Empty or Nothing input, or
    ''' any error, returns "".
    ''' </summary>
    Friend Function Zip(ByVal text As String, ByVal bEncrypt As Boolean) As String
        Try
            If (If(text, "") <> "") Then
                If bEncrypt Then text = EncryptString128Bit(text, "YOUR_ENCRYPTION_KEY")
                Dim buffer As Byte() = System.Text.Encoding.Default.GetBytes(text)

                Dim ms As New MemoryStream()
                ' leaveOpen is True so that disposing the GZipStream, which writes the gzip
                ' trailer, does not close ms; the compressed bytes are read only after this block.
                Using sw As GZipStream = New GZipStream(ms, CompressionMode.Compress, True)
                    sw.Write(buffer, 0, buffer.Length)
                End Using

                ms.Position = 0

                Dim compressed(CInt(ms.Length - 1)) As Byte
                ms.Read(compressed, 0, compressed.Length)

                Dim gzBuffer((compressed.Length + 3)) As Byte
                System.Buffer.BlockCopy(compressed, 0, gzBuffer, 4, compressed.Length)
                System.Buffer.BlockCopy(BitConverter.GetBytes(buffer.Length), 0, gzBuffer, 0, 4)

                Return Convert.ToBase64String(gzBuffer)
            End If
        Catch
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Reverses Zip. The first four bytes give the exact output size, and the rest is decompressed
    ''' into a buffer of that size. Decryption runs after decompression, so bDecrypt must match the
    ''' bEncrypt used when zipping. Bad Base64, a corrupt stream or any other error returns "".
    ''' </summary>
    Friend Function UnZip(ByVal compressedText As String, ByVal bDecrypt As Boolean) As String
        Try
            If (If(compressedText, "") <> "") Then
                Dim gzBuffer() As Byte = Convert.FromBase64String(compressedText)
                Using ms As MemoryStream = New MemoryStream()
                    Dim msgLength As Integer = BitConverter.ToInt32(gzBuffer, 0)
                    ms.Write(gzBuffer, 4, gzBuffer.Length - 4)
                    Dim buffer((msgLength) - 1) As Byte
                    ms.Position = 0
                    Using sr As GZipStream = New GZipStream(ms, CompressionMode.Decompress)
                        Dim nTotal As Integer = 0
                        Dim nRead As Integer
                        ' Read may return fewer bytes than requested, so it loops until the buffer
                        ' is full or the stream reports 0 bytes.
                        Do While nTotal < buffer.Length
                            nRead = sr.Read(buffer, nTotal, buffer.Length - nTotal)
                            If nRead = 0 Then Exit Do
                            nTotal += nRead
                        Loop
                    End Using
                    If bDecrypt Then
                        Return DecryptString128Bit(System.Text.Encoding.Default.GetString(buffer, 0, buffer.Length), "YOUR_ENCRYPTION_KEY")
                    Else
                        Return System.Text.Encoding.Default.GetString(buffer, 0, buffer.Length)
                    End If
                End Using
            End If
        Catch
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Finds the successor of myWorkflow.CommandIndex. Example: with connections "0#1:1#2T:1#3F",
    ''' CommandIndex 1 and bLastCondition False, "1#2T" is skipped because it has no F, and "1#3F"
    ''' returns 3. An unconditional entry returns its target whatever the condition is. Returns -1
    ''' when nothing matches or on a parse error.
    ''' </summary>
    Friend Function GetNextCommand(ByVal bLastCondition As Boolean, ByRef myWorkflow As clsWorkflow) As Integer
        Dim bCheckTrue As Boolean = True

        Try
            ' And binds tighter than Or here, so the check passes when the text is non-empty and
            ' contains ":0#", or when it starts with "0#".
            If myWorkflow.WorkflowConnections <> "" And myWorkflow.WorkflowConnections.Contains(":0#") Or Left(myWorkflow.WorkflowConnections, 2) = "0#" Then
                Dim myCommands() As String = myWorkflow.WorkflowConnections.Split(":"c)
                For Each mCommand As String In myCommands
                    Dim myArray() As String
                    If mCommand <> "" Then
                        myArray = mCommand.Split("#"c)
                        If Short.Parse(myArray(0)) = myWorkflow.CommandIndex Then
                            If myArray(1).Contains("T") Or myArray(1).Contains("F") Then
                                Select Case bLastCondition
                                    Case True
                                        If bCheckTrue Then
                                            ' Left drops the one-character T/F suffix before the
                                            ' target number is parsed.
                                            If myArray(1).Contains("T") Then Return Short.Parse(Left(myArray(1), myArray(1).Length - 1))
                                        End If
                                    Case False
                                        If myArray(1).Contains("F") Then Return Short.Parse(Left(myArray(1), myArray(1).Length - 1))
                                End Select
                            Else
                                Return Short.Parse(myArray(1))
                            End If
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in GetNextCommand: " & ex.Message, LogMessageEnum.eError, True)
        End Try
        Return -1
    End Function

    ''' <summary>
    ''' The entry is written with the product name as its source, and "[MANAGER]" is appended to the
    ''' message. Failures, for example when the source is not registered, are ignored.
    ''' </summary>
    Friend Sub LogEvent(ByVal Message As String, ByVal logType As EventLogEntryType)
        Dim header As String = gInfo.ServiceName & dInstance
        header = gInfo.ProductName

        Message &= vbCrLf & "[MANAGER]"

        Try
            System.Diagnostics.EventLog.WriteEntry(header, Message, logType)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' A blank file, or one whose first line starts with ";", counts as plain text; anything else
    ''' counts as encrypted. The blank check comes first, so ReadLine never runs on an empty file.
    ''' </summary>
    Friend Function isEncrypted(ByVal strFilename As String) As Boolean
        Try
            Dim nAttempts As Integer = 0
            While nAttempts < 50
                Try
                    If System.IO.File.ReadAllText(strFilename, System.Text.Encoding.Default).Trim = "" Then Return False
                    Using FileReader As System.IO.StreamReader = New System.IO.StreamReader(strFilename, System.Text.Encoding.Default)
                        If FileReader.ReadLine.StartsWith(";") Then Return False
                    End Using
                    Return True
                Catch
                    Thread.Sleep(150)
                    nAttempts += 1
                End Try
            End While
        Catch
        End Try

        Return False
    End Function

    ''' <summary>
    ''' Expands tokens such as "[Chr(65)]" to "A" for codes 1 to 255 and "[CrLf]" to a line break.
    ''' "[Chr(0)]" and codes above 255 stay as text, and Chr uses the current ANSI code page for
    ''' codes above 127.
    ''' </summary>
    Friend Function ReplaceData(ByVal strData As String) As String
        Dim i As Integer

        Try
            If strData <> "" Then
                If strData.Contains("[Chr(") Then
                    For i = 1 To 255
                        strData = Replace(strData, "[Chr(" & i.ToString & ")]", Chr(i))
                    Next
                End If
                strData = Replace(strData, "[CrLf]", vbCrLf)
            End If
            Return strData
        Catch ex As Exception
            LogMessage(">>> ERROR in ReplaceData: " & ex.Message, LogMessageEnum.eError, True)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Maps a .NET type name to a SQL column type. A non-empty typeString overrides the column's
    ''' type, so lColumn may then be Nothing. Unknown names are returned unchanged, and String
    ''' becomes varchar(max) only for SQL Server.
    ''' </summary>
    Friend Function GetDataType(ByVal lColumn As DataColumn, ByVal dbDriver As modDatabaseObjects.DatabaseDriver, Optional ByVal typeString As String = "") As String
        Try
            If typeString = "" Then typeString = lColumn.DataType.Name
            Select Case typeString
                Case "String"
                    Select Case dbDriver
                        Case modDatabaseObjects.DatabaseDriver.dbSQLserver
                            Return "varchar(max)"
                        Case Else
                            Return "text"
                    End Select
                Case "Double"
                    Return "float"
                Case "Decimal"
                    Return "decimal"
                Case "Guid"
                    Return "uniqueidentifier"
                Case "Single"
                    Return "real"
                Case "Int16"
                    Return "smallint"
                Case "Int32"
                    Return "int"
                Case "Int64"
                    Return "bigint"
                Case "Boolean"
                    Return "bit"
                Case "DateTime"
                    Return "DateTime"
                Case "Object"
                    Return "sql_variant"
                Case "Byte[]", "Byte"
                    Return "image"
                Case Else
                    Return typeString
            End Select
        Catch ex As Exception
            LogMessage(">>> ERROR in GetDataType: " & ex.Message, LogMessageEnum.eError, True)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Data holds the ticket file, variable name, expected value and trigger type. For the
    ''' "DATABASE" type nothing is tested and the result stays False. A Data array with fewer than
    ''' four items is caught and gives False.
    ''' </summary>
    Friend Function TriggerJobTicketTest(ByVal Data() As String) As Boolean
        Try
            If Data(3) <> "DATABASE" Then
                If GetTicketVariable(Data(0), Data(1), False) = Data(2) Then TriggerJobTicketTest = True Else TriggerJobTicketTest = False
            End If
        Catch ex As Exception
            LogMessage(">>> [Trigger JobTicket] ERROR: " & ex.Message, LogMessageEnum.eError, True)
            TriggerJobTicketTest = False
        End Try
    End Function

    ''' <summary>
    ''' Returns "" when the file is missing or has no matching line. bInteractive only suppresses
    ''' error logging; the result is the same either way.
    ''' </summary>
    Friend Function GetTicketVariable(ByVal JobticketFile As String, ByVal VarName As String, Optional bInteractive As Boolean = False) As String
        Try
            If FileExists(JobticketFile) Then               'v5.13 Add
                Dim line As String
                Dim FileReader As New StreamReader(JobticketFile, System.Text.Encoding.Default)
                Using FileReader
                    Do While Not FileReader.EndOfStream
                        line = FileReader.ReadLine()
                        ' VarName is matched as literal text. The first line starting with "VarName:" wins, and the value
                        ' is everything after that prefix.
                        If Regex.IsMatch(line, "^" & Regex.Escape(VarName) & ":") Then
                            FileReader.Close()
                            Return Regex.Replace(line, "(^" & Regex.Escape(VarName) & ":)(.*)", "$2")
                        End If
                    Loop
                End Using
            End If
        Catch ex As Exception
            If Not bInteractive Then LogMessage(">>> ERROR in GetTicketVariable: " & ex.Message, LogMessageEnum.eError, True)
        End Try

        Return ""
    End Function

    ''' <summary>
    ''' Collection.Item throws when the key is absent, and that exception is the only "not found"
    ''' signal used here.
    ''' </summary>
    Friend Function TriggerExists(ByVal strTriggerName As String) As Boolean
        Try
            Dim strName As String = CType(gTriggers.Item(strTriggerName), clsTrigger).Name
            Return True
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Succeeds only if a TCP connection opens; it is closed at once. A non-numeric port, an
    ''' unresolved host or a refused connection gives False, and the call blocks until the connect
    ''' attempt finishes.
    ''' </summary>
    Friend Function IsHostReachable(ByVal strServer As String, ByVal strPort As String) As Boolean
        Try
            Using client As New TcpClient
                client.Connect(strServer, CInt(strPort))
            End Using
            Return True
        Catch
            Return False
        End Try
    End Function
End Module
