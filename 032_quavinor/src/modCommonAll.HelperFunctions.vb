Imports System.IO
Imports System.DirectoryServices
Imports System.Security.Cryptography
Imports System.Text
Imports quavinor.clsTriggerStatus

Imports System.Reflection
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Management

Imports System.ServiceProcess

Imports System.Threading
Imports System.Drawing.Imaging
Imports System.Text.RegularExpressions
Imports quavinor.modCommonDaemons
Imports System.ServiceModel
Imports quavinor.modDatabaseObjects
Imports System.IO.Compression
Imports System.ServiceModel.Description
Imports quavinor.modOutlookServices
Imports System.Net.Sockets
Imports System.Windows.Forms


Partial Module modCommonAll

    ''' <summary>
    ''' returns a system encoding object from the provided string
    ''' </summary>
    ''' <param name="strEncoding">A String specifying the encoding.</param>
    ''' <param name="strFile">Full path of the file (only relevant for the autodetection step; otherwise leave this parameter blank).</param>
    ''' <remarks>For autodetection this sub performs some tests on UTF8 and UTF32Encoding files. Not all encodings and BOMs can be detected by this function!</remarks>
    Friend Function GetEncoding(strEncoding As String, Optional strFile As String = "") As System.Text.Encoding

        Try
            ' A value like "CodePage 850" is matched without regard to case. The text after the
            ' keyword is trimmed and parsed as a number, so "CodePage 850" selects code page 850.
            If Regex.IsMatch(strEncoding, "(?i:codepage)") Then
                Return System.Text.Encoding.GetEncoding(Integer.Parse(Regex.Replace(strEncoding, "(?i:codepage)(.+)", "$1").Trim))

            Else
                Select Case strEncoding.ToUpper
                    Case "DEFAULT", "ANSI"
                        Return System.Text.Encoding.Default

                    Case "AUTODETECT"
                        If Not strFile = "" Then
                            Try
                                ' The second argument turns on BOM detection. CurrentEncoding is
                                ' only updated after something has been read, which is why the
                                ' content is read before it is returned.
                                Using sr As New StreamReader(strFile, True)
                                    If sr.Peek >= 0 Then
                                        sr.ReadToEnd()
                                    End If
                                    ' For an empty file nothing is read, so this returns the
                                    ' reader's own default rather than a detected encoding.
                                    Return sr.CurrentEncoding
                                End Using
                            Catch ex As Exception
                                Return System.Text.Encoding.Default
                            End Try

                        Else : Return System.Text.Encoding.Default
                        End If

                    Case "ASCII"
                        Return System.Text.Encoding.ASCII

                    Case "BIGENDIANUNICODE", "BIGENDIANUNICODE NOBOM"
                        Return New UnicodeEncoding(True, Not strEncoding.ToUpper.Contains("NOBOM"))

                    Case "UNICODE", "UNICODE NOBOM"
                        Return New UnicodeEncoding(False, Not strEncoding.ToUpper.Contains("NOBOM"))

                    Case "BIGENDIANUTF32", "BIGENDIANUTF-32", "BIGENDIANUTF32 NOBOM", "BIGENDIANUTF-32 NOBOM"
                        Return New UTF32Encoding(True, Not strEncoding.ToUpper.Contains("NOBOM"))

                    Case "UTF32", "UTF-32", "UTF32 NOBOM", "UTF-32 NOBOM"
                        Return New UTF32Encoding(False, Not strEncoding.ToUpper.Contains("NOBOM"))

                    Case "UTF8", "UTF-8", "UTF8 NOBOM", "UTF-8 NOBOM"
                        Return New UTF8Encoding(Not strEncoding.ToUpper.Contains("NOBOM"))

                    Case "UTF7", "UTF-7"
                        Return New UTF7Encoding()

                    ' Any other name is passed to the framework lookup. An unknown name throws and
                    ' ends at the Default fallback below.
                    Case Else
                        Return System.Text.Encoding.GetEncoding(strEncoding)
                End Select
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in GetEncoding: " & ex.Message, LogMessageEnum.eError, True)
        End Try

        ' Reached only after an error was logged.
        Return System.Text.Encoding.Default
    End Function

    ''' <summary>
    ''' This functions provides a check if a workflow script is empty (newly created w/o additional objects).
    ''' </summary>
    ''' <param name="myWorkflow">The workflow object to check</param>
    ''' <remarks>A workflow is considered "empty" if the first script object is terminated at the first iteration.</remarks>
    Friend Function EmptyWorkflowScript(ByRef myWorkflow As clsWorkflow) As Boolean
        ' Empty means no connection entry has source index 0, either at the start of the string or
        ' right after a ":" separator.
        Return myWorkflow.WorkflowConnections = "" Or Not Regex.IsMatch(myWorkflow.WorkflowConnections, "^0#.+|.+:0#.+", RegexOptions.IgnoreCase)
    End Function

    Friend Function GenerateHashFromString(value As String) As String
        Return value.GetHashCode.ToString()
    End Function

    ''' <summary>
    ''' This functions compresses a string and returns Base64 string with the original length as prefix
    ''' </summary>
    ''' <param name="text">Original Unicode/ASCII/... string</param>
    Friend Function Zip(text As String, bEncrypt As Boolean) As String

        Dim bytes As Byte()
        Dim ms As MemoryStream

        Try
            If text Is Nothing OrElse text = "" Then Return ""

            '' encrypt
            If bEncrypt Then text = EncryptString128Bit(text, "ENCRYPTION_KEY_PLACEHOLDER")

            '' convert original string using the default (ANSI) encoding
            bytes = System.Text.Encoding.Default.GetBytes(text)

            ''map buffer to Zipped Contents
            ms = New MemoryStream()

            '' compress !
            Using gzStream As New GZipStream(ms, CompressionMode.Compress, True)
                gzStream.Write(bytes, 0, bytes.Length)
            End Using

            ms.Position = 0L
            ' VB array bounds are inclusive, so "Length - 1" gives exactly ms.Length bytes.
            Dim zipped = New Byte(CInt(ms.Length - 1L)) {}
            ms.Read(zipped, 0, zipped.Length)

            ' Layout is a 4-byte length prefix followed by the gzip data. For 3 source bytes the
            ' prefix is 03 00 00 00 in machine byte order, and UnZip reads it to size its buffer.
            Dim buffer2 = New Byte(zipped.Length + 3) {}
            Buffer.BlockCopy(zipped, 0, buffer2, 4, zipped.Length)
            Buffer.BlockCopy(BitConverter.GetBytes(bytes.Length), 0, buffer2, 0, 4)

            Return Convert.ToBase64String(buffer2)

        Catch ex As Exception

        End Try

        ' Null, empty and failed input all return "", so callers cannot tell them apart.
        Return ""

    End Function

    ''' <summary>
    ''' This function uncompressss a string. 
    ''' </summary>
    Friend Function UnZip(compressedText As String, bDecrypt As Boolean) As String

        Dim buffer As Byte()

        Try

            If compressedText Is Nothing OrElse compressedText = "" Then Return ""

            '' Read compressed data...
            Dim gzBuffer = Convert.FromBase64String(compressedText)
            ' The first 4 bytes are the uncompressed byte count written by Zip. Only the bytes
            ' after them are gzip data.
            Using ms = New MemoryStream

                '' get length of string
                Dim msgLength = BitConverter.ToInt32(gzBuffer, 0)

                '' populate memory stream
                ms.Write(gzBuffer, 4, gzBuffer.Length - 4)

                '' create/fill buffer
                buffer = New Byte(msgLength - 1) {}

                '' decompress
                ms.Position = 0
                Using compStream As New GZipStream(ms, CompressionMode.Decompress)
                    Dim nTotal As Integer = 0
                    Dim nRead As Integer
                    Do While nTotal < buffer.Length
                        nRead = compStream.Read(buffer, nTotal, buffer.Length - nTotal)
                        If nRead = 0 Then Exit Do
                        nTotal += nRead
                    Loop
                End Using

                '' decrypt result following encoding
                If bDecrypt Then
                    ' Decryption runs after decompression, which reverses Zip, where encryption
                    ' ran before compression.
                    Return DecryptString128Bit(System.Text.Encoding.Default.GetString(buffer, 0, buffer.Length), "ENCRYPTION_KEY_PLACEHOLDER")
                Else
                    '' get string with adequate encoding
                    Return System.Text.Encoding.Default.GetString(buffer, 0, buffer.Length)
                End If
            End Using

        Catch ex As Exception
            LogMessage(">>> ERROR in UnZip: " & ex.Message, LogMessageEnum.eError, True)
        End Try

        ' Malformed Base64 or corrupt data is logged and ends here as "".
        Return ""

    End Function

    ''' <summary>
    ''' Returns next command based on condition outcome
    ''' </summary>
    Friend Function GetNextCommand(bLastCondition As Boolean, ByRef myWorkflow As clsWorkflow) As Integer

        Dim blnTrueCheck As Boolean = True
        Dim arrCConn() As String
        Dim arrTemp() As String
        Dim C As Integer

        Try
            ' Parsing happens only if some entry starts with source index 0. Otherwise the result
            ' is always -1.
            If (myWorkflow.WorkflowConnections <> "" And myWorkflow.WorkflowConnections.Contains(":0#")) Or Left(myWorkflow.WorkflowConnections, 2) = "0#" Then
                arrCConn = myWorkflow.WorkflowConnections.Split(":"c)
                For C = 0 To arrCConn.Length - 1
                    ' Splitting on ":" yields empty items for leading, trailing or doubled
                    ' separators.
                    If arrCConn(C) = "" Then Continue For
                    arrTemp = arrCConn(C).Split("#"c)
                    ' Entries have the form "source#target" with an optional trailing T or F. For
                    ' "0#1:1#2T:1#3F", command 1 goes to 2 on true and to 3 on false.
                    If Short.Parse(arrTemp(0)) = myWorkflow.CommandIndex Then
                        'Conditional command found!
                        If arrTemp(1).Contains("T") Or arrTemp(1).Contains("F") Then
                            Select Case bLastCondition
                                Case blnTrueCheck
                                    If arrTemp(1).Contains("T") Then
                                        ' The trailing condition letter is dropped, so "2T" gives
                                        ' 2. A non-matching entry for the same source falls
                                        ' through to later entries.
                                        Return Short.Parse(Left(arrTemp(1), arrTemp(1).Length - 1))
                                    End If
                                Case Else
                                    If arrTemp(1).Contains("F") Then
                                        Return Short.Parse(Left(arrTemp(1), arrTemp(1).Length - 1))
                                    End If
                            End Select
                        Else    'No condition specified
                            Return Short.Parse(arrTemp(1))
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in GetNextCommand: " & ex.Message, LogMessageEnum.eError, True)
        End Try
        ' -1 means no matching connection or a parse error.
        Return -1
    End Function

    ''' <summary>
    ''' Write to the Windows event log
    ''' </summary>
    ''' <param name="Message">Message to log</param>
    Friend Sub LogEvent(Message As String, logType As System.Diagnostics.EventLogEntryType)

        Dim sSource As String

        sSource = gInfo.ServiceName & dInstance

        ' Failures are swallowed, so logging never throws to the caller.
        Message = Message & ControlChars.NewLine & "[DAEMON]"

        Try
            EventLog.WriteEntry(sSource, Message, logType)
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Checks if a file is encrypted
    ''' </summary>
    Friend Function isEncrypted(strFilename As String) As Boolean

        Dim i As Integer = 0

        Try
            ' Retries up to 50 times with 150 ms pauses, about 7.5 s in total, while the file is
            ' locked or unreadable.
            While i < 50
                Try
                    ' A blank file counts as not encrypted.
                    If System.IO.File.ReadAllText(strFilename, System.Text.Encoding.Default).Trim = "" Then Return False
                    Using objReader As New System.IO.StreamReader(strFilename, System.Text.Encoding.Default)
                        ' A first line starting with ";" marks plain text.
                        If objReader.ReadLine.StartsWith(";") Then
                            Return False
                        End If
                    End Using
                    Return True
                Catch ex As Exception
                    Thread.Sleep(150)
                    i += 1
                End Try
            End While

            ' Returns False after all retries fail.
            Return False

        Catch ex As Exception
        End Try
        Return False
    End Function

    Friend Function ReplaceData(strData As String) As String

        Dim C As Integer

        Try

            If Not strData = "" Then
                If strData.Contains("[Chr(") Then
                    ' Replaces tokens like "[Chr(9)]" with that character code, so "A[Chr(9)]B"
                    ' becomes A, tab, B. Codes above 127 follow the ANSI code page.
                    For C = 1 To 255
                        strData = Replace(strData, "[Chr(" & C.ToString & ")]", Chr(C))
                    Next
                End If
                ReplaceData = Replace(strData, "[CrLf]", ControlChars.CrLf)
            Else
                ReplaceData = strData
            End If

        Catch ex As Exception
            LogMessage(">>> ERROR in ReplaceData: " & ex.Message, LogMessageEnum.eError, True)
            ReplaceData = ""
        End Try

    End Function

    ''' <summary>
    ''' Returns SQL recognized data type from column object
    ''' </summary>
    ''' <param name="typeString">This needs to be used as the return for an unknown data type</param>
    Friend Function GetDataType(lColumn As System.Data.DataColumn, dbDriver As DatabaseDriver, Optional typeString As String = "") As String

        Try
            ' A supplied typeString overrides the column's own type name.
            If typeString = "" Then
                typeString = lColumn.DataType.Name
            End If
            Select Case typeString
                Case "String"
                    Select Case dbDriver
                        Case DatabaseDriver.dbSQLserver
                            Return "varchar(max)"
                        ' Only SQL Server gets varchar(max). All other drivers get "text".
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
                Case "Byte"
                    Return "tinyint"
                Case "Byte[]"
                    Return "image"
                ' Unknown type names are returned unchanged.
                Case Else
                    Return typeString
            End Select

        Catch ex As Exception
            LogMessage(">>> ERROR in GetDataType: " & ex.Message, LogMessageEnum.eError, True)
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Execute trigger test considering available test on the jobticket variable
    ''' </summary>
    ''' <param name="Data">Array, 0: JobTicket Path, 1: Variable Name, 2: Variable Value, 3: [BOOLEAN|NUMERIC|STRING|DATABASE]</param>
    Friend Function TriggerJobTicketTest(Data() As String) As Boolean

        Try
            ' DATABASE tests always give False here. Other types compare the ticket value as an
            ' exact, case-sensitive string.
            If Data(3) <> "DATABASE" Then
                If GetTicketVariable(Data(0), Data(1), False) = Data(2) Then Return True
            End If
            Return False
        Catch ex As Exception
            LogMessage(">>> [Trigger JobTicket] ERROR: " & ex.Message, LogMessageEnum.eError, True)
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Returns a JobTicket variable value
    ''' </summary>
    ''' <remarks>JobTicket file must be encoded with Default Encoding</remarks>
    Friend Function GetTicketVariable(JobticketFile As String, VarName As String, Optional bInteractive As Boolean = False) As String

        Dim StrTemp As String

        Try

            If FileExists(JobticketFile) Then
                Using objReader As New System.IO.StreamReader(JobticketFile, System.Text.Encoding.Default)
                    Do While Not objReader.EndOfStream
                        StrTemp = objReader.ReadLine()
                        ' VarName is matched as literal text. The first line that starts with "VarName:" wins.
                        If Regex.IsMatch(StrTemp, "^" & Regex.Escape(VarName) & ":") Then
                            objReader.Close()
                            Return Regex.Replace(StrTemp, "(^" & Regex.Escape(VarName) & ":)(.*)", "$2")
                        End If
                    Loop
                End Using
            End If

            ' A missing file, a missing variable and an empty value all return "".
            Return ""

        Catch ex As Exception

            If Not bInteractive Then LogMessage(">>> ERROR in GetTicketVariable: " & ex.Message, LogMessageEnum.eError, True)
            Return ""
        End Try
    End Function


    ''' <summary>
    ''' Checks the existence of a trigger within the loaded trigger collection
    ''' </summary>
    Friend Function TriggerExists(strTriggerName As String) As Boolean

        Dim TriggerObject As clsTrigger
        Try
            ' Collection lookup by a missing key throws, which the catch turns into False. Reading
            ' Name makes a Nothing item throw too.
            TriggerObject = gTriggers(strTriggerName)
            Dim strName As String = TriggerObject.Name
            TriggerExists = True

        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Check if a particular host is reachable
    ''' </summary>
    Friend Function IsHostReachable(strServer As String, strPort As String) As Boolean

        Try
            Using tcpClnt As New TcpClient()
                ' A non-numeric port makes CInt throw, which results in False. Connect blocks
                ' until the connection succeeds or the OS times out.
                tcpClnt.Connect(strServer, CInt(strPort))
                IsHostReachable = True
            End Using

        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns boolean results on Plugin existence based on string provided
    ''' </summary>
    Friend Function PluginExists(strPluginName As String) As Boolean

        Dim PluginObject As clsPlugin

        Try
            ' Same pattern as TriggerExists: a missing key or a Nothing item throws and gives
            ' False.
            PluginObject = gPlugins(strPluginName)
            Dim bRegistered As Boolean = PluginObject.Registered
            PluginExists = True

        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Check existing predefined conversion tables using internal database
    ''' </summary>
    Friend Function GetConversionTables() As Collection

        Try

            ' The cache holds "[None]" even when loading stops early, so a failed load is not
            ' retried on later calls.
            If gConversionTables.Count = 0 Then
                'Always add the plain ASCII

                gConversionTables.Add("[None]")

                'If an internal database is present, then the perdefined conversion tables will be used
                If Not isValidDBpreset("INTERNAL") Then Return gConversionTables

                Dim myTables As System.Data.DataTable
                Dim intTemp As Integer
                Dim myDatabase As clsDatabase

                myDatabase = New clsDatabase
                ' If the INTERNAL preset cannot be opened, the list holds only "[None]".
                If Not modDatabaseObjects.PresetOpenDatabase(gDatabasePresets.Item("INTERNAL"), myDatabase) Then Return gConversionTables

                myTables = myDatabase.SchemaTables
                For intTemp = 0 To myTables.Rows.Count - 1
                    ' Keeps entries whose type contains TABLE and whose name starts with
                    ' "INTERNAL_". INTERNAL_FUNCTIONS is excluded.
                    If myTables.Rows(intTemp).Item("TABLE_TYPE").ToString.Contains("TABLE") AndAlso
                           Regex.IsMatch(myTables.Rows(intTemp).Item("TABLE_NAME").ToString, "^INTERNAL_") AndAlso
                           myTables.Rows(intTemp).Item("TABLE_NAME").ToString.ToUpper <> "INTERNAL_FUNCTIONS" Then
                        gConversionTables.Add(myTables.Rows(intTemp).Item("TABLE_NAME").ToString)
                    End If
                Next
                myDatabase.Close()
                myDatabase = Nothing
            End If

            Return gConversionTables

        Catch ex As Exception
            ' The caller gets an empty collection, but gConversionTables may keep partial content.
            Return New Collection
        End Try

    End Function

End Module
