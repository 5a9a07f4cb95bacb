' Copies the lines of a text file that match a pattern into another file and logs how many lines
' matched. Data(1) is the input file, Data(2) the pattern and Data(3) the output file. Data(4)
' chooses append mode ("0" replaces the output), and Data(5) switches between a regular expression
' and a list of plain substrings separated by semicolons.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Text.RegularExpressions

Module modFilterLog

    Friend Sub RunFilterLog(ByVal Data() As String, ByVal orgData() As String)
        ' Purpose   :   Searches for a pattern in a logfile.

        Try
            LogMessage("Processing logfile [" & CStr(Data(1)) & "]...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            If CStr(Data(5)) = "1" Then LogMessage("• using regular-expression pattern matching", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

            Dim intMatchCount As Integer = 0

            ' Both files use Encoding.Default. The input is opened before any old output is
            ' deleted, and the writer always opens in append mode, so that deletion is what makes
            ' "0" overwrite.
            Using sr As New StreamReader(Data(1), System.Text.Encoding.Default)
                If CStr(Data(4)) = "0" Then
                    ' Overwrite existing file
                    If FileExists(CStr(Data(3))) Then File.Delete(CStr(Data(3)))
                End If

                Using sw As New StreamWriter(Data(3), True, System.Text.Encoding.Default)
                    ' Read line by line
                    While Not sr.EndOfStream
                        Dim strTemp As String = sr.ReadLine

                        ' Check if the pattern exists in the current line
                        If CStr(Data(5)) = "1" Then
                            If Regex.IsMatch(strTemp, CStr(Data(2))) Then
                                sw.WriteLine(strTemp)
                                intMatchCount += 1
                            End If
                        Else
                            ' Example: "ERROR;WARN" writes any line containing either word, once
                            ' per line even if both appear. An empty segment, as in "ERROR;",
                            ' matches every line because Contains of an empty string is True.
                            Dim vPattern() As String = Data(2).Split(";"c)
                            Dim strPattern As String

                            For Each strPattern In vPattern
                                If strTemp.Contains(strPattern) Then
                                    sw.WriteLine(strTemp)
                                    intMatchCount += 1
                                    Exit For
                                End If
                            Next
                        End If
                    End While
                End Using
            End Using

            ' Counts matched lines, not occurrences; nothing is logged when no line matched.
            If intMatchCount = 1 Then
                LogMessage("1 match found", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            ElseIf intMatchCount > 1 Then
                LogMessage(intMatchCount.ToString & " matches found", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            End If
        Catch e As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & e.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

End Module
