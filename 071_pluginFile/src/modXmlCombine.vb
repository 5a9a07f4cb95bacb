' Merges the children of a named root element from one or more XML files, plus any children
' already in the output file, into one document saved to Data(2). Input paths go into the
' module-level fileList, either directly or through CreateForEachList and _ListFiles for wildcard
' patterns. Each input is re-saved to a temporary file and scanned line by line. The lines between
' the root start tag Data(3) and its end tag become one StringBuilder in inputFilesData. The
' pieces are joined behind a declaration, parsed again and saved, and both module collections are
' reset in the Finally block.
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Xml

Module modXmlCombine

    ''' <summary>
    ''' Shared by RunXmlCombine and _ListFiles. It is cleared only in RunXmlCombine's Finally block,
    ''' not at the start of a call.
    ''' </summary>
    Private fileList As New Collection
    Private inputFilesData As New Collection
    'collection of stringbuilders


    Sub RunXmlCombine(ByVal Data() As String, ByVal orgData() As String)

        ' GetRandomFileName returns a bare name with no folder, so both temporary files land in
        ' the process's current directory until the Finally block deletes them.
        Dim strRandomFile As String = Path.GetRandomFileName()
        Dim strRandomFileOut As String = Path.GetRandomFileName()

        Try


            'command syntax:
            'xml_combine=INPUTFILE(S);OUTPUTFILE;ROOTELEMENT

            If Data(1).Contains("*") Or Data(1).Contains("?") Then
                ' Splits the path at the last backslash, so "C:\in\*.xml" gives the directory
                ' "C:\in" and the filter "*.xml". Without a backslash neither pattern matches, and
                ' both values keep the whole string.
                Dim strDir As String = Regex.Replace(Data(1), "(.+)\\[^\\]+$", "$1")
                Dim strFilter As String = Regex.Replace(Data(1), ".+\\([^\\]+)$", "$1")
                ' The 0 arrives as "0", which CBool turns into False, so subdirectories are not
                ' searched.
                CreateForEachList(strDir, 0, strFilter)
            Else
                fileList.Add(Data(1))
            End If


            Dim xmlDoc As New XmlDocument
            Dim declaration As String = ""
            'declaration
            Dim fileEncoding As System.Text.Encoding = System.Text.Encoding.Default

            Dim inputFileData As New System.Text.StringBuilder
            Dim outputFilePart1 As New System.Text.StringBuilder
            Dim outputFilePart2 As New System.Text.StringBuilder

            Dim root As String = ""
            Dim endroot As String = ""
            Dim endrootOut As String = ""
            Dim Line As String
            Dim EndLine As String = ""

            inputFilesData = New Collection


            ' Builds the closing tag from the start tag, so "<items>" becomes "</items>". The
            ' scans below compare whole trimmed lines against both tags.
            EndLine = Data(3).Replace("<", "</")

            LogMessage("-- Combining " & fileList.Count.ToString & " XML file(s) into [" & Data(2) & "] from root [" & Data(3) & "] ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

            For Each _inputFile As String In fileList
                LogMessage(" • importing [" & _inputFile & "] ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                'find header, get encoding from header
                inputFileData = New System.Text.StringBuilder
                root = ""
                endroot = ""
                ' This first pass only reads the XML declaration. Every file that has one
                ' overwrites declaration and fileEncoding, so the last such file sets the header
                ' and the encoding for all later reads and the final write.
                Using xmlReader As New XmlTextReader(_inputFile)
                    xmlReader.XmlResolver = Nothing
                    While xmlReader.Read()
                        Select Case xmlReader.NodeType
                            Case XmlNodeType.XmlDeclaration
                                If xmlReader.Encoding IsNot Nothing Then
                                    fileEncoding = xmlReader.Encoding
                                Else
                                    fileEncoding = GetEncoding("AUTODETECT", _inputFile)
                                End If
                                declaration = xmlReader.Value
                        End Select
                    End While
                    xmlReader.Close()
                End Using
                Dim xmlInputfile As New XmlDocument
                xmlInputfile.Load(_inputFile)
                ' Re-saving through XmlDocument normalises the layout before the line-based scan
                ' below.
                xmlInputfile.Save(strRandomFile)

                'import all to get the root children
                Using streadIn As New System.IO.StreamReader(strRandomFile, fileEncoding)
                    streadIn.ReadLine()

                    'read until root is found, then start appending to inputFileData
                    Do Until streadIn.EndOfStream
                        Line = streadIn.ReadLine()
                        ' The match compares the concatenation of every trimmed line so far. With
                        ' "<items>" directly after the skipped first line, root becomes "<items>"
                        ' and copying starts. Any other line before it keeps root from ever
                        ' matching, and that file then contributes nothing.
                        root &= Line.Trim
                        If root = Data(3) Then
                            Do Until streadIn.EndOfStream
                                Line = streadIn.ReadLine()
                                ' A trimmed line that is a substring of the end tag, including a
                                ' blank line, is gathered into endroot instead of being copied.
                                ' Copying stops once those pieces join to the full end tag.
                                If EndLine.Contains(Line.Trim) Then
                                    endroot &= Line.Trim
                                    If endroot = EndLine Then
                                        Exit Do
                                    Else
                                        Continue Do
                                    End If

                                Else
                                    inputFileData.Append(Line & vbCrLf)
                                End If
                            Loop
                        End If
                    Loop
                End Using

                ' Holds one StringBuilder per input, in fileList order.
                inputFilesData.Add(inputFileData)
            Next

            'create outputfile
            'import all to get the root children
            If FileExists(Data(2)) Then
                ' If the existing output cannot be parsed, the error is passed on and Data(2) is
                ' left as it is.
                Dim xmlOutputfile As New XmlDocument
                xmlOutputfile.Load(Data(2))
                xmlOutputfile.Save(strRandomFileOut)
            End If

            LogMessage(" • importing [" & Data(2) & "] ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

            root = ""
            Try
                ' If Data(2) did not exist, strRandomFileOut was never written, so this open
                ' throws. The empty Catch then leaves outputFilePart1 empty, and only the input
                ' children are combined.
                Using streadIn As New System.IO.StreamReader(strRandomFileOut, fileEncoding)
                    streadIn.ReadLine()
                    'read until root is found, then start appending to outputFilePart1
                    Do Until streadIn.EndOfStream
                        Line = streadIn.ReadLine()
                        root &= Line.Trim
                        If root = Data(3) Then
                            Do Until streadIn.EndOfStream
                                Line = streadIn.ReadLine()
                                If EndLine.Contains(Line.Trim) Then
                                    endrootOut &= Line.Trim
                                    If endrootOut = EndLine Then
                                        Exit Do
                                    Else
                                        Continue Do
                                    End If
                                Else
                                    outputFilePart1.Append(Line & vbCrLf)
                                End If
                            Loop
                        End If
                    Loop
                End Using
            Catch ex As Exception

            End Try

            LogMessage(" • combining data...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            'combine everything
            outputFilePart2.Append("<?xml " & declaration & "?>" & vbCrLf)
            outputFilePart2.Append(Data(3) & vbCrLf)
            ' Children already in the output come first, followed by each input's children in
            ' listing order.
            outputFilePart2.Append(outputFilePart1.ToString)
            For Each _part As System.Text.StringBuilder In inputFilesData
                outputFilePart2.Append(_part.ToString)
            Next
            outputFilePart2.Append(EndLine)

            LogMessage(" • saving combined data to [" & Data(2) & "] ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            File.WriteAllText(strRandomFile, outputFilePart2.ToString, fileEncoding)
            Dim _newXmlDoc As New XmlDocument
            ' Parsing the assembled text before saving means text that does not parse raises an
            ' error, and Data(2) is not written.
            _newXmlDoc.Load(strRandomFile)
            _newXmlDoc.Save(Data(2))
            LogMessage("-- Done", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))


        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        Finally
            If File.Exists(strRandomFile) Then
                File.Delete(strRandomFile)
            End If
            If File.Exists(strRandomFileOut) Then
                File.Delete(strRandomFileOut)
            End If
            ' Resetting here keeps one call's files out of the next, because the listing only ever
            ' appends to fileList.
            fileList = New Collection
            inputFilesData = New Collection
        End Try

    End Sub

    ''' <summary>
    ''' fill the list of files to import
    ''' </summary>
    ''' <param name="strDirectory">starting dir</param>
    ''' <param name="strSubdir">process subdir</param>
    ''' <param name="strFilter">filename filter</param>
    Private Sub CreateForEachList(ByVal strDirectory As String, ByVal strSubdir As String, ByVal strFilter As String)
        Try
            ' Errors are logged but not rethrown, so RunXmlCombine goes on with whatever files
            ' were listed, possibly none.
            _ListFiles(New DirectoryInfo(strDirectory), CBool(strSubdir), strFilter)
        Catch ex As Exception
            LogMessage(">>> ERROR in CreateForEachList: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    ''' <summary>
    ''' internal sub to explore the dirtree
    ''' </summary>
    ''' <param name="dir_info">dirinfo of selected dir</param>
    ''' <param name="IncludeSubdir">include subdirectories</param>
    ''' <param name="strFilter">file specfilter</param>
    Private Sub _ListFiles(ByVal dir_info As System.IO.DirectoryInfo, ByVal IncludeSubdir As Boolean, ByVal strFilter As String)
        Try
            Dim fi As FileInfo
            For Each fi In dir_info.GetFiles(strFilter)
                fileList.Add(fi.FullName)
            Next

            ' Recurse into subdirectories.
            Dim di As DirectoryInfo
            For Each di In dir_info.GetDirectories
                If IncludeSubdir Then
                    ' Each recursive call has its own Try, so a folder that fails to list is
                    ' logged and its sibling folders are still searched.
                    _ListFiles(di, IncludeSubdir, strFilter)
                End If
            Next di

        Catch ex As Exception
            LogMessage(">>> ERROR in _ListFiles: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub


End Module
