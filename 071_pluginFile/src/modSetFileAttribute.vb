' Changes the attributes and/or timestamps of the file at Data(1), each part switched on by its
' own flag. The attribute part builds a FileAttributes value in one of three modes: it starts from
' zero for ABSOLUTE, or from the file's current attributes for ADD and REMOVE. While doing so it
' composes a log line naming the chosen flags, then assigns the value in one step. The time part
' computes new creation and last-write times as an absolute date, an hour offset or the current
' time, and writes both back. Attributes are applied before times, and any exception is logged.
Option Strict On
Option Explicit On

Imports System.IO

Module modSetFileAttribute
    ''' <summary>
    ''' Data(2) to Data(6) select Normal, ReadOnly, Hidden, System and Archive; Data(7) is the
    ''' attribute mode and Data(8) enables it. Data(9) enables the time change, Data(10) is its mode
    ''' and Data(11) its value, while Data(12)/Data(13) choose creation and last-write time.
    ''' </summary>
    Friend Sub RunSetFileAttribute(Data() As String, orgData() As String)
        Try
            Dim strLog As String = ""
            Dim objFile As New IO.FileInfo(Data(1))
            Dim fileAttr As IO.FileAttributes
            'SET FILE ATTRIBUTE
            If Data(8) = "1" Then
                ' Any mode other than these three leaves fileAttr at its zero default and strLog
                ' empty, and that value is still assigned below.
                Select Case Data(7)
                    Case "ABSOLUTE"
                        strLog = "Attribute(s) of [" & Data(1) & "] set to "
                        ' ABSOLUTE discards the existing attributes, so only the ticked flags
                        ' remain afterward.
                        fileAttr = CType(0, IO.FileAttributes)
                    Case "ADD"
                        strLog = "Added attribute(s) ["
                        fileAttr = objFile.Attributes
                    Case "REMOVE"
                        strLog = "Subtracted attribute(s) ["
                        fileAttr = objFile.Attributes
                End Select
                Select Case Data(7)
                    Case "ABSOLUTE"
                        If Data(2) = "1" Then
                            fileAttr = fileAttr Or FileAttributes.Normal
                            strLog = strLog & "Normal,"
                        End If
                        If Data(3) = "1" Then
                            fileAttr = fileAttr Or FileAttributes.ReadOnly
                            strLog = strLog & "ReadOnly,"
                        End If
                        If Data(4) = "1" Then
                            fileAttr = fileAttr Or FileAttributes.Hidden
                            strLog = strLog & "Hidden,"
                        End If
                        If Data(5) = "1" Then
                            fileAttr = fileAttr Or FileAttributes.System
                            strLog = strLog & "System,"
                        End If
                        If Data(6) = "1" Then
                            fileAttr = fileAttr Or FileAttributes.Archive
                            strLog = strLog & "Archive"
                        End If
                        ' Archive is appended without a comma, so only a list ending before
                        ' Archive needs trimming: ReadOnly plus Hidden gives "ReadOnly,Hidden,"
                        ' which becomes "ReadOnly,Hidden".
                        If Right(strLog, 1) = "," Then strLog = Left(strLog, strLog.Length - 1)
                    ' ADD ignores the Normal flag in Data(2) and ORs each chosen bit into the
                    ' current attributes, keeping all others.
                    Case "ADD"
                        If Data(3) = "1" Then
                            If (fileAttr And FileAttributes.ReadOnly) = 0 Then
                                fileAttr = fileAttr Or FileAttributes.ReadOnly
                            End If
                            strLog = strLog & "ReadOnly,"
                        End If
                        If Data(4) = "1" Then
                            If (fileAttr And FileAttributes.Hidden) = 0 Then
                                fileAttr = fileAttr Or FileAttributes.Hidden
                            End If
                            strLog = strLog & "Hidden,"
                        End If
                        If Data(5) = "1" Then
                            If (fileAttr And FileAttributes.System) = 0 Then
                                fileAttr = fileAttr Or FileAttributes.System
                            End If
                            strLog = strLog & "System,"
                        End If
                        If Data(6) = "1" Then
                            If (fileAttr And FileAttributes.Archive) = 0 Then
                                fileAttr = fileAttr Or FileAttributes.Archive
                            End If
                            strLog = strLog & "Archive"
                        End If
                        If Right(strLog, 1) = "," Then strLog = Left(strLog, strLog.Length - 1)
                        strLog = strLog & "] to [" & Data(1) & "]"
                    ' REMOVE clears each chosen bit with And Not and leaves the rest; a flag the
                    ' file lacks changes nothing but is still listed in the log.
                    Case "REMOVE"
                        If Data(3) = "1" Then
                            If (fileAttr And FileAttributes.ReadOnly) <> 0 Then
                                fileAttr = fileAttr And Not FileAttributes.ReadOnly
                            End If
                            strLog = strLog & "ReadOnly,"
                        End If
                        If Data(4) = "1" Then
                            If (fileAttr And FileAttributes.Hidden) <> 0 Then
                                fileAttr = fileAttr And Not FileAttributes.Hidden
                            End If
                            strLog = strLog & "Hidden,"
                        End If
                        If Data(5) = "1" Then
                            If (fileAttr And FileAttributes.System) <> 0 Then
                                fileAttr = fileAttr And Not FileAttributes.System
                            End If
                            strLog = strLog & "System,"
                        End If
                        If Data(6) = "1" Then
                            If (fileAttr And FileAttributes.Archive) <> 0 Then
                                fileAttr = fileAttr And Not FileAttributes.Archive
                            End If
                            strLog = strLog & "Archive"
                        End If
                        If Right(strLog, 1) = "," Then strLog = Left(strLog, strLog.Length - 1)
                        strLog = strLog & "] from [" & Data(1) & "]"
                End Select
                objFile.Attributes = fileAttr
                modCommon.LogMessage(strLog, modCommon.LogMessageEnum.eNormal, CBool(modCommon.gSettingsRuntime.Rows(0).Item("AutoLog")))
            End If
            'SET FILE TIME
            If Data(9) = "1" Then
                ' Both current times are read first so that an unselected timestamp is written
                ' back with its existing value.
                Dim dCreated As Date = objFile.CreationTime
                Dim dModified As Date = objFile.LastWriteTime
                Dim dOrgCreate As Date = dCreated
                Dim dOrgModify As Date = dModified
                'ABSOLUTE TIME
                Select Case Data(10)
                    Case "ABSOLUTE"
                        strLog = "Timestamp of [" & Data(1) & "] set to [" & Data(11) & "], Absolute"
                        ' CDate parses Data(11) by the current culture; an unparsable value throws
                        ' and ends in the Catch.
                        If Data(12) = "1" Then dOrgCreate = CDate(Data(11)) 'Only set created time
                        If Data(13) = "1" Then dOrgModify = CDate(Data(11)) 'Only set modified time
                        'RELATIVE TIME
                    Case "RELATIVE"
                        ' Data(11) is a signed whole number of hours, added to each selected time
                        ' separately. With created 10:00, modified 12:00 and "-3", they become
                        ' 07:00 and 09:00. The log shows only the shifted creation time, and a
                        ' non-integer value makes Integer.Parse throw.
                        strLog = "Timestamp of [" & Data(1) & "] set to [" & DateAdd(DateInterval.Hour, Integer.Parse(Data(11)), dCreated).ToString & "], " & Data(11) & " hour(s), Relative"
                        If Data(12) = "1" Then dOrgCreate = DateAdd(DateInterval.Hour, Integer.Parse(Data(11)), dCreated)
                        If Data(13) = "1" Then dOrgModify = DateAdd(DateInterval.Hour, Integer.Parse(Data(11)), dModified)
                        'TOUCH FILE
                    Case "TOUCH"
                        strLog = "Touched file [" & Data(1) & "]"
                        ' Date.Now is read separately for each stamp, so the two may differ by a
                        ' few ticks.
                        If Data(12) = "1" Then dOrgCreate = Date.Now
                        If Data(13) = "1" Then dOrgModify = Date.Now
                End Select
                objFile.CreationTime = dOrgCreate
                objFile.LastWriteTime = dOrgModify
                modCommon.LogMessage(strLog, modCommon.LogMessageEnum.eNormal, CBool(modCommon.gSettingsRuntime.Rows(0).Item("AutoLog")))
            End If
        Catch ex As Exception
            modCommon.LogMessage(">>> ERROR in " & modCommon.gCommandName & ": " & ex.Message, modCommon.LogMessageEnum.eError, True)
        End Try
    End Sub
End Module
