' Runs search-and-replace over a text file for a plugin command whose settings arrive as a
' positional string array. RunReplaceText fills defaults for the optional slots and reads the
' source either line by line or whole. It passes the text through SearchReplace once for each
' non-empty search/replace pair, in a fixed order. The result is written in the output encoding,
' either straight to a separate path or, when overwriting the source, to a temp file that is
' copied over the source and deleted. Failures are logged, not rethrown.
Option Strict On
Option Explicit On

Module modReplaceText

    ''' <summary>
    ''' Data(1) is the source; the pairs sit at 2/3, 4/5, 10/11 and 12/13. Slot 6 is case
    ''' sensitivity, 7 the output path, 8 the overwrite flag and 9 plain ("1") or regex. Slots 14 to
    ''' 17 are output encoding, verbosity, input encoding and read mode, so the array needs at least
    ''' 18 entries.
    ''' </summary>
    Friend Sub RunReplaceText(Data() As String, orgData() As String)
        ' Declared outside the Try so the Catch can remove a partly written temp file.
        Dim strTmpFile As String = "" 'temp file for editing
        Try
            If Data(14) = "" Then Data(14) = "Default" 'output encoding
            If Data(15) = "" Then Data(15) = "1" 'verbose logging
            If Data(16) = "" Then Data(16) = "Default" 'input encoding
            If Data(17) = "" Then Data(17) = "0" 'line-by-line processing

            Dim lineNo As Integer = 1 'line # in file
            Dim bNormal As Boolean = False 'normal (contains) or regularexpression search/replace
            Dim bCaseSensitive As Boolean = False 'case sensitive? default = false
            modCommon.LogMessage("-- Searching & replacing strings in [" & Data(1) & "].....", modCommon.LogMessageEnum.eNormal, CBool(modCommon.gSettingsRuntime.Rows(0).Item("AutoLog")))
            If Data(9) = "1" Then bNormal = True
            If Data(6) = "1" Then bCaseSensitive = True
            ' Overwrite mode writes to a fresh temp file first, so the source is replaced only
            ' after the whole result has been written.
            If Data(8) = "1" Then
                strTmpFile = IO.Path.GetTempFileName()
            Else
                strTmpFile = Data(7)
            End If
            modCommon.LogMessage("• input encoding [" & Data(16) & "]", modCommon.LogMessageEnum.eNormal, CBool(modCommon.gSettingsRuntime.Rows(0).Item("AutoLog")))
            modCommon.LogMessage("• output encoding [" & Data(14) & "]", modCommon.LogMessageEnum.eNormal, CBool(modCommon.gSettingsRuntime.Rows(0).Item("AutoLog")))
            ' A "1" here means quiet: the Not CBool(Data(15)) passed to SearchReplace is then
            ' False.
            If Data(15) = "1" Then modCommon.LogMessage("• verbose logging is disabled", modCommon.LogMessageEnum.eNormal, CBool(modCommon.gSettingsRuntime.Rows(0).Item("AutoLog")))
            Dim strTextTemp As String = "" 'temp variable for file read
            If Data(17) = "0" Then
                'read sourcefile line by line
                For Each strLineTemp As String In IO.File.ReadLines(Data(1), modCommon.GetEncoding(Data(16), Data(1)))
                    If Data(2) <> "" Then
                        ' Each pair works on the previous pair's output, so a later search can
                        ' match text an earlier one inserted: a->b then b->c turns "a" into "c".
                        strLineTemp = SearchReplace(strLineTemp, lineNo, Data(2), Data(3), bNormal, bCaseSensitive, Not CBool(Data(15)))
                    End If
                    If Data(4) <> "" Then
                        strLineTemp = SearchReplace(strLineTemp, lineNo, Data(4), Data(5), bNormal, bCaseSensitive, Not CBool(Data(15)))
                    End If
                    If Data(10) <> "" Then
                        strLineTemp = SearchReplace(strLineTemp, lineNo, Data(10), Data(11), bNormal, bCaseSensitive, Not CBool(Data(15)))
                    End If
                    If Data(12) <> "" Then
                        strLineTemp = SearchReplace(strLineTemp, lineNo, Data(12), Data(13), bNormal, bCaseSensitive, Not CBool(Data(15)))
                    End If
                    ' Lines are rejoined with CRLF, the last one included, so LF-only input comes
                    ' out as CRLF with a trailing line break.
                    strTextTemp &= strLineTemp & vbCrLf
                    lineNo += 1
                Next strLineTemp
            Else
                'read entire sourcefile at once
                modCommon.LogMessage("• using entire file", modCommon.LogMessageEnum.eNormal, CBool(modCommon.gSettingsRuntime.Rows(0).Item("AutoLog")))
                strTextTemp &= IO.File.ReadAllText(Data(1), modCommon.GetEncoding(Data(16), Data(1)))
                If Data(2) <> "" Then
                    strTextTemp = SearchReplace(strTextTemp, 0, Data(2), Data(3), bNormal, bCaseSensitive, Not CBool(Data(15)))
                End If
                If Data(4) <> "" Then
                    strTextTemp = SearchReplace(strTextTemp, 0, Data(4), Data(5), bNormal, bCaseSensitive, Not CBool(Data(15)))
                End If
                If Data(10) <> "" Then
                    strTextTemp = SearchReplace(strTextTemp, 0, Data(10), Data(11), bNormal, bCaseSensitive, Not CBool(Data(15)))
                End If
                If Data(12) <> "" Then
                    strTextTemp = SearchReplace(strTextTemp, 0, Data(12), Data(13), bNormal, bCaseSensitive, Not CBool(Data(15)))
                End If
            End If
            'write temporary file
            IO.File.WriteAllText(strTmpFile, strTextTemp, modCommon.GetEncoding(Data(14), Data(1)))
            ' Copy the finished temp file over the source, then delete the temp file.
            If Data(8) = "1" Then
                'if writing to sourcefile then do it :)
                modCommon._FileCopy(strTmpFile, Data(1), True)
                modCommon.LogMessage("-- Results written to sourcefile", modCommon.LogMessageEnum.eNormal, CBool(modCommon.gSettingsRuntime.Rows(0).Item("AutoLog")))
                IO.File.Delete(strTmpFile)
            Else
                modCommon.LogMessage("-- Results written to [" & Data(7) & "]", modCommon.LogMessageEnum.eNormal, CBool(modCommon.gSettingsRuntime.Rows(0).Item("AutoLog")))
            End If
        Catch ex As Exception
            modCommon.LogMessage(">>> ERROR in " & modCommon.gCommandName & ": " & ex.Message, modCommon.LogMessageEnum.eError, True)
            ' Only a temp file is removed, because in output-path mode strTmpFile is the target
            ' itself. Delete errors are swallowed so the logged original error stands.
            If strTmpFile <> "" AndAlso Data(8) = "1" Then
                Try
                    IO.File.Delete(strTmpFile)
                Catch
                End Try
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Returns strLine with all matches replaced, or unchanged when there is no match, the search
    ''' is empty, or an error occurs such as an invalid pattern. bNormal selects literal
    ''' InStr/Replace matching; otherwise strSearch is a .NET regex and strReplace may use
    ''' references like $1. A change is logged only when verbose and lLine &gt; 0.
    ''' </summary>
    Private Function SearchReplace(ByVal strLine As String, ByVal lLine As Integer, ByVal strSearch As String, ByVal strReplace As String, ByVal bNormal As Boolean, ByVal bCaseSensitive As Boolean, ByVal bVerboseLogging As Boolean) As String
        Try
            If strSearch <> "" Then
                If bNormal = True Then
                    If bCaseSensitive = True Then
                        ' Testing first limits the log to real changes; a count of -1 replaces
                        ' every occurrence.
                        If InStr(strLine, strSearch, CompareMethod.Binary) <> 0 Then
                            strLine = Replace(strLine, strSearch, strReplace, 1, -1, CompareMethod.Binary)
                            If bVerboseLogging = True Then
                                If lLine > 0 Then modCommon.LogMessage("   -> line-" & lLine.ToString & ": changed [" & strSearch & "] to [" & strReplace & "]", modCommon.LogMessageEnum.eNormal, CBool(modCommon.gSettingsRuntime.Rows(0).Item("AutoLog")))
                            End If
                        End If
                    Else
                        If InStr(strLine, strSearch, CompareMethod.Text) <> 0 Then
                            strLine = Replace(strLine, strSearch, strReplace, 1, -1, CompareMethod.Text)
                            If bVerboseLogging = True Then
                                If lLine > 0 Then modCommon.LogMessage("   -> line-" & lLine.ToString & ": changed [" & strSearch & "] to [" & strReplace & "]", modCommon.LogMessageEnum.eNormal, CBool(modCommon.gSettingsRuntime.Rows(0).Item("AutoLog")))
                            End If
                        End If
                    End If
                Else
                    If bCaseSensitive = True Then
                        If System.Text.RegularExpressions.Regex.IsMatch(strLine, strSearch) Then
                            strLine = System.Text.RegularExpressions.Regex.Replace(strLine, strSearch, strReplace)
                            If bVerboseLogging = True Then
                                If lLine > 0 Then modCommon.LogMessage("   -> line-" & lLine.ToString & ": changed [" & strSearch & "] to [" & strReplace & "]", modCommon.LogMessageEnum.eNormal, CBool(modCommon.gSettingsRuntime.Rows(0).Item("AutoLog")))
                            End If
                        End If
                    Else
                        If System.Text.RegularExpressions.Regex.IsMatch(strLine, strSearch, System.Text.RegularExpressions.RegexOptions.IgnoreCase) Then
                            strLine = System.Text.RegularExpressions.Regex.Replace(strLine, strSearch, strReplace, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
                            If bVerboseLogging = True Then
                                If lLine > 0 Then modCommon.LogMessage("   -> line-" & lLine.ToString & ": changed [" & strSearch & "] to [" & strReplace & "]", modCommon.LogMessageEnum.eNormal, CBool(modCommon.gSettingsRuntime.Rows(0).Item("AutoLog")))
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            modCommon.LogMessage("Error in SearchReplace: " & ex.Message, modCommon.LogMessageEnum.eError, True)
        End Try
        Return strLine
    End Function
End Module
