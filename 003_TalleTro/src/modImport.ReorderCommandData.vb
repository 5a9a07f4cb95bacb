' Rearranges the field array of one command into a new layout chosen by the command's name. Most
' cases copy input fields from index 3 onward into output index 1 onward; others reorder, rename,
' drop or recode fields and fill fixed defaults. Commands that embed another command (DOWHILE,
' ERRORACTION, FORNEXT, IFTHENELSE, SELECTCASE) rebuild that inner command's field array, reorder
' it by calling ReorderCommandData recursively, and store what InitNewCommandsSub returns in place
' of the inner data. Several cases turn ">|<", "|", "-|-" or "]:[" separators into "}|{". Any
' exception shows an error dialog and returns the partly filled array.
Imports TalleTro.clsForms2Json
Imports System.Security
Imports System.IdentityModel
Imports System.ServiceModel
Imports System.Security.Cryptography
Imports System.Text
Imports Amazon
Imports Amazon.S3
Imports Amazon.S3.Util
Imports GdPicture14
Imports MindFusion.FlowChartX
Imports MindFusion.Diagramming.Export
Imports System.Management
Imports TalleTro.clsCommon
Imports System.Data.Sql
Imports Oracle.DataAccess.Client
Imports MySql.Data.MySqlClient
Imports System.Security.Principal
Imports FastColoredTextBoxNS

Partial Module modImport

#Region "Externals"
#End Region

#Region "Constants"


    'public constants
#End Region

#Region "Public Types"


#End Region

#Region "Public Variables"


    'public Variables
#End Region

#Region "Private Types"

    'private Types
#End Region

#Region "private Variables"

    'private Variables
#End Region


#Region "properties"

#End Region

#Region "Methods"

    'calls to functions
#End Region

#Region "Functions and Subs"

    ''' <summary>
    ''' Takes the split fields of one command, where index 0 is the command name and indexes 1 and 2
    ''' are read by almost no case. Returns a new array whose index 0 is the name, in the caller's
    ''' spelling or a replacement for a few commands, and whose other slots follow the per-command
    ''' layout below. Slots a case does not assign stay Nothing, and no module-level state is read
    ''' or written.
    ''' </summary>
    Private Function ReorderCommandData(strCommandData() As String) As String()
        ' Starts as one Nothing element. Each case grows it with ReDim Preserve, where the bound
        ' given is the upper index, so ReDim Preserve strOutput(3 - 1) yields three slots, indexes
        ' 0 to 2.
        Dim strOutput(0) As String

        Try

            Dim i As Integer

            ' Only this matching copy is uppercased; cases that copy strCommandData(0) keep the
            ' caller's casing. A Nothing name throws here and is reported by the Catch block.
            Dim strCommand As String = strCommandData(0).ToUpper

            ' An empty name returns the initial single-slot array, whose only element is Nothing.
            If strCommand = "" Then
                Return strOutput
            End If

            ' A leading "!" is dropped for matching only, so "!sleep" matches SLEEP while the
            ' output name stays "!sleep". A bare "!" leaves an empty string, which matches no case
            ' and goes to Case Else.
            If strCommand.Substring(0, 1) = "!" Then
                strCommand = strCommand.Substring(1, strCommand.Length - 1)
            End If

            ' Case labels are uppercase because strCommand was uppercased, but tests on other
            ' fields inside the cases are exact and case-sensitive: FOREACH tests lowercase
            ' "file", SETVARIABLE tests "Local".
            Select Case strCommand

                Case "COLLECTERRORS"
                    ' Three slots: the name plus input fields 3 and 4 shifted down by two. The
                    ' loop form i - 2 recurs in most cases below and encodes the skipped input
                    ' indexes 1 and 2.
                    ReDim Preserve strOutput(3 - 1)
                    strOutput(0) = strCommandData(0)
                    For i = 3 To 4
                        strOutput(i - 2) = strCommandData(i)
                    Next

                Case "DOWHILE"
                    ' Upper bound 11 gives twelve slots holding the name and input fields 3 to 13
                    ' at indexes 1 to 11.
                    ReDim Preserve strOutput(14 - 3)
                    strOutput(0) = strCommandData(0)
                    For i = 3 To 13
                        strOutput(i - 2) = strCommandData(i)
                    Next

                    ' Slot 11 names an embedded command and slot 9 holds its data. Two empty
                    ' fields are inserted after the name so the data starts at index 3, where this
                    ' function reads. Example: name "SLEEP" and data "5}|{x" build
                    ' "SLEEP}|{}|{}|{5}|{x", which splits to {"SLEEP","","","5","x"}; the
                    ' recursive call returns {"SLEEP","5","x"}, and InitNewCommandsSub's result
                    ' replaces slot 9. With an empty name, slot 9 keeps the raw data.
                    If strOutput(11) <> "" Then
                        strOutput(9) = InitNewCommandsSub(ReorderCommandData(Split(strOutput(11) & "}|{}|{}|{" & strOutput(9), "}|{")))
                    End If
                    ' The name in slot 5 (input field 8) passes through CorrectName; the nested
                    ' rebuild above uses other slots, so the two steps do not affect each other.
                    strOutput(5) = CorrectName(strOutput(5))

                Case "ENDDAEMON", "STOPDAEMON"

                    ' Both spellings give the same two slots, a fixed replacement name and a fixed
                    ' second value; no input field past index 0 is read.
                    ReDim Preserve strOutput(4 - 3)
                    strOutput(0) = "StopDaemon"
                    strOutput(1) = "n/a"

                Case "ERRORACTION"

                    ' Seven slots from input fields 3 to 8. Slot 4 names an embedded command and
                    ' slot 5 holds its data, rebuilt the same way as in DOWHILE.
                    ReDim Preserve strOutput(9 - 3)
                    strOutput(0) = strCommandData(0)
                    For i = 3 To 8
                        strOutput(i - 2) = strCommandData(i)
                    Next
                    If strOutput(4) <> "" Then
                        strOutput(5) = InitNewCommandsSub(ReorderCommandData(Split(strOutput(4) & "}|{}|{}|{" & strOutput(5), "}|{")))
                    End If
                    ' Slot 2 (input field 4) passes through CorrectName.
                    strOutput(2) = CorrectName(strOutput(2))


                Case "FOREACH"
                    ' Eleven slots. Fields 3 to 7 fill slots 1 to 5; field 6 is both copied to
                    ' slot 4 and used below to choose which pair of slots receives fields 9 and
                    ' 10.
                    ReDim Preserve strOutput(12 - 2)
                    strOutput(0) = strCommandData(0)
                    For i = 3 To 7
                        strOutput(i - 2) = strCommandData(i)
                    Next
                    ' Only the exact lowercase values "file" and "rs" are handled: "file" fills
                    ' slots 7 and 8, "rs" fills slots 9 and 10, and the unused pair stays Nothing.
                    ' Any other value leaves slots 6 to 10 all Nothing.
                    Select Case strCommandData(6)
                        Case "file"
                            strOutput(6) = "Line In File"
                            strOutput(7) = strCommandData(9)
                            strOutput(8) = strCommandData(10)
                        Case "rs"
                            strOutput(6) = "Record In Recordset"
                            strOutput(9) = strCommandData(9)
                            strOutput(10) = strCommandData(10)
                    End Select
                    ' Slot 2 (input field 4) passes through CorrectName.
                    strOutput(2) = CorrectName(strOutput(2))

                Case "FORKWORKFLOW"
                    ' Three slots from fields 3 and 4; slot 1 is then passed through CorrectName.
                    ReDim Preserve strOutput(5 - 3)
                    strOutput(0) = strCommandData(0)
                    For i = 3 To 4
                        strOutput(i - 2) = strCommandData(i)
                    Next
                    strOutput(1) = CorrectName(strOutput(1))

                Case "FORNEXT"
                    ' Ten slots from fields 3 to 10. Slot 7 names an embedded command whose data
                    ' in slot 8 is rebuilt recursively, and slot 5 passes through CorrectName.
                    ReDim Preserve strOutput(11 - 2)
                    strOutput(0) = strCommandData(0)
                    For i = 3 To 10
                        strOutput(i - 2) = strCommandData(i)
                    Next
                    If strOutput(7) <> "" Then
                        strOutput(8) = InitNewCommandsSub(ReorderCommandData(Split(strOutput(7) & "}|{}|{}|{" & strOutput(8), "}|{")))
                    End If
                    strOutput(5) = CorrectName(strOutput(5))

                Case "IFTHENELSE"
                    ' Seventeen slots. Slots 4 to 9 and 10 to 15 form two parallel groups of the
                    ' same shape, each drawn from scattered input fields. The highest field read
                    ' is 30, so input with fewer than 31 elements throws and ends in the Catch
                    ' block.
                    ReDim Preserve strOutput(18 - 2)
                    strOutput(0) = strCommandData(0)
                    For i = 3 To 5

                        strOutput(i - 2) = strCommandData(i)
                    Next
                    ' The action text comes from the first of fields 6, 11, 12 and 25 that equals
                    ' exactly "True", tested in that order; if several are "True" the earliest
                    ' wins, and if none is, slot 4 stays Nothing.
                    If strCommandData(6) = "True" Then
                        strOutput(4) = "WORKFLOW"
                    ElseIf strCommandData(11) = "True" Then
                        strOutput(4) = "CONTINUE"
                    ElseIf strCommandData(12) = "True" Then
                        strOutput(4) = "ABORT"
                    ElseIf strCommandData(25) = "True" Then
                        strOutput(4) = "PLUGIN"
                    End If
                    ' Slot 7 takes an embedded command name from field 29 and slot 8 its data from
                    ' field 26; a non-empty name replaces slot 8 with the recursive rebuild, as in
                    ' DOWHILE.
                    strOutput(5) = strCommandData(7)
                    strOutput(6) = strCommandData(23)
                    strOutput(7) = strCommandData(29)
                    strOutput(8) = strCommandData(26)
                    If strOutput(7) <> "" Then
                        strOutput(8) = InitNewCommandsSub(ReorderCommandData(Split(strOutput(7) & "}|{}|{}|{" & strOutput(8), "}|{")))
                    End If
                    strOutput(9) = strCommandData(20)

                    ' Same first-"True"-wins rule for the second group, testing fields 13, 18, 19
                    ' and 27 into slot 10.
                    If strCommandData(13) = "True" Then
                        strOutput(10) = "WORKFLOW"
                    ElseIf strCommandData(18) = "True" Then
                        strOutput(10) = "CONTINUE"
                    ElseIf strCommandData(19) = "True" Then
                        strOutput(10) = "ABORT"
                    ElseIf strCommandData(27) = "True" Then
                        strOutput(10) = "PLUGIN"
                    End If
                    ' Slots 13 and 14 repeat the embedded-command rebuild for the second group,
                    ' with the name from field 30 and the data from field 28.
                    strOutput(11) = strCommandData(14)
                    strOutput(12) = strCommandData(24)
                    strOutput(13) = strCommandData(30)
                    strOutput(14) = strCommandData(28)
                    If strOutput(13) <> "" Then
                        strOutput(14) = InitNewCommandsSub(ReorderCommandData(Split(strOutput(13) & "}|{}|{}|{" & strOutput(14), "}|{")))
                    End If
                    strOutput(15) = strCommandData(21)
                    strOutput(16) = strCommandData(22)
                    ' CorrectName runs on both groups' names in slots 5 and 11 after the nested
                    ' rebuilds, which use other slots.
                    strOutput(5) = CorrectName(strOutput(5))
                    strOutput(11) = CorrectName(strOutput(11))

                Case "LOADCONFIG"
                    ' Two slots: the name and field 3.
                    ReDim Preserve strOutput(4 - 3)
                    strOutput(0) = strCommandData(0)
                    strOutput(1) = strCommandData(3)

                Case "LOGCONTROL"
                    ' Four slots from fields 3 to 5.
                    ReDim Preserve strOutput(6 - 3)
                    strOutput(0) = strCommandData(0)
                    For i = 3 To 5
                        strOutput(i - 2) = strCommandData(i)
                    Next

                Case "ONCONDITION"
                    ' Five slots from fields 3 to 6.
                    ReDim Preserve strOutput(7 - 3)
                    strOutput(0) = strCommandData(0)
                    For i = 3 To 6
                        strOutput(i - 2) = strCommandData(i)
                    Next

                Case "RESCHEDULE"
                    ' Two slots: the name and field 3.
                    ReDim Preserve strOutput(4 - 3)
                    strOutput(0) = strCommandData(0)
                    strOutput(1) = strCommandData(3)

                Case "SELECTCASE"
                    ' Upper bound 33 gives thirty-four slots: slot 1 from field 3, seven blocks of
                    ' four, then slot 30 from field 32 and a fixed slot 31. Slots 32 and 33 stay
                    ' Nothing.
                    ReDim Preserve strOutput(38 - 5)
                    strOutput(0) = strCommandData(0)
                    strOutput(1) = strCommandData(3)
                    ' Block i reads input fields 4i to 4i+3 and writes slots 4i-2 to 4i+1. For i =
                    ' 1, fields 4 to 7 go to slots 2 to 5; for i = 7, fields 28 to 31 go to slots
                    ' 26 to 29. The input therefore needs at least 33 elements.
                    For i = 1 To 7
                        strOutput(i * 4 - 2) = strCommandData(i * 4)
                        ' A trailing "0" on a block's second field is cut off, so "PLUGIN0"
                        ' becomes "PLUGIN"; values ending in anything else are copied unchanged.
                        If Right(strCommandData(i * 4 + 1), 1) = "0" Then
                            strOutput(i * 4 - 1) = Left(strCommandData(i * 4 + 1), strCommandData(i * 4 + 1).Length - 1)
                        Else
                            strOutput(i * 4 - 1) = strCommandData(i * 4 + 1)
                        End If
                        strOutput(i * 4) = strCommandData(i * 4 + 2)
                        strOutput(i * 4 + 1) = strCommandData(i * 4 + 3)
                        ' When the second field contains "PLUGIN", the fourth field names an
                        ' embedded command and the third holds its data, rebuilt recursively only
                        ' if that name is non-empty. Otherwise the third field is treated as a
                        ' name and passed through CorrectName.
                        If strOutput(i * 4 - 1).Contains("PLUGIN") Then
                            If strOutput(i * 4 + 1) <> "" Then
                                strOutput(i * 4) = InitNewCommandsSub(ReorderCommandData(Split(strOutput(i * 4 + 1) & "}|{}|{}|{" & strOutput(i * 4), "}|{")))
                            End If
                        Else
                            strOutput(i * 4) = CorrectName(strOutput(i * 4))
                        End If
                    Next
                    ' Field 32 follows the seven blocks; slot 31 always gets the fixed text.
                    strOutput(30) = strCommandData(32)
                    strOutput(31) = "DISABLED"


                Case "SETWORKFLOW"
                    ' Twenty-eight slots. Field 5 is a string of single-character flags spread
                    ' over odd slots and slots 24 and 26, interleaved with other fields. It must
                    ' have at least eight characters, or Substring throws and the Catch block
                    ' runs.
                    ReDim Preserve strOutput(32 - 5)
                    strOutput(0) = strCommandData(0)
                    ' "CURRENT" in field 3 is rewritten to "THIS"; any other value is copied.
                    If strCommandData(3) = "CURRENT" Then
                        strOutput(1) = "THIS"
                    Else
                        strOutput(1) = strCommandData(3)
                    End If
                    strOutput(2) = strCommandData(4)
                    ' Character positions of field 5 go to slots as follows: 0 to 3, 1 to 5, 2 to
                    ' 7, 3 to 9, 4 to 11, 7 to 13, 5 to 15, and 6 to both 24 and 26, so positions
                    ' 5 to 7 are not taken in order.
                    strOutput(3) = strCommandData(5).Substring(0, 1)
                    strOutput(4) = strCommandData(13)
                    strOutput(5) = strCommandData(5).Substring(1, 1)
                    strOutput(6) = strCommandData(6)
                    strOutput(7) = strCommandData(5).Substring(2, 1)
                    strOutput(8) = strCommandData(7)
                    strOutput(9) = strCommandData(5).Substring(3, 1)
                    strOutput(10) = strCommandData(8)
                    strOutput(11) = strCommandData(5).Substring(4, 1)
                    strOutput(12) = strCommandData(9)
                    strOutput(13) = strCommandData(5).Substring(7, 1)
                    strOutput(14) = strCommandData(14)
                    strOutput(15) = strCommandData(5).Substring(5, 1)
                    strOutput(16) = strCommandData(10)
                    ' Slots 17 to 22 get "0" and slot 23 gets "." as fixed values; no input field
                    ' feeds them.
                    strOutput(17) = "0"
                    strOutput(18) = "0"
                    strOutput(19) = "0"
                    strOutput(20) = "0"
                    strOutput(21) = "0"
                    strOutput(22) = "0"
                    strOutput(23) = "."
                    strOutput(24) = strCommandData(5).Substring(6, 1)
                    ' "NAMED" in field 11 becomes "ZA" and "NAMEA" becomes "AZ"; any other value,
                    ' including empty, is copied unchanged.
                    Select Case strCommandData(11)
                        Case "NAMED"
                            strOutput(25) = "ZA"
                        Case "NAMEA"
                            strOutput(25) = "AZ"
                        Case Else
                            strOutput(25) = strCommandData(11)
                    End Select
                    strOutput(26) = strCommandData(5).Substring(6, 1)
                    strOutput(27) = strCommandData(12)
                    ' Slot 2 (field 4) passes through CorrectName.
                    strOutput(2) = CorrectName(strOutput(2))

                Case "RESTARTDAEMON"
                    ' Three slots. "SPECIFIC" in field 3 gives "other"; every other value gives
                    ' "this".
                    ReDim Preserve strOutput(5 - 3)
                    strOutput(0) = strCommandData(0)
                    If strCommandData(3) = "SPECIFIC" Then
                        strOutput(1) = "other"
                    Else
                        strOutput(1) = "this"
                    End If
                    ' Field 4 loses its first character, so "Xname" becomes "name". An empty field
                    ' 4 makes Substring(1, -1) throw, which ends in the Catch block.
                    strOutput(2) = strCommandData(4).Substring(1, strCommandData(4).Length - 1)

                Case "BEGINTRANSACTION", "COMMITTRANSACTION", "ROLLBACKTRANSACTION", "RSMOVEFIRST", "RSMOVENEXT"
                    ' These five commands share one two-slot layout: the name and field 3.
                    ReDim Preserve strOutput(4 - 3)
                    strOutput(0) = strCommandData(0)
                    strOutput(1) = strCommandData(3)

                Case "BULKIMPORT"
                    ' Eleven slots from fields 3 to 12.
                    ReDim Preserve strOutput(14 - 4)
                    strOutput(0) = strCommandData(0)
                    For i = 3 To 12
                        strOutput(i - 2) = strCommandData(i)
                    Next

                Case "CLOSEHANDLE"
                    ' Four slots. Fields 4 and 5 swap positions, and field 5's ">|<" separators
                    ' become "}|{", so "a>|<b" becomes "a}|{b".
                    ReDim Preserve strOutput(6 - 3)
                    strOutput(0) = strCommandData(0)
                    strOutput(1) = strCommandData(3)
                    strOutput(2) = strCommandData(5).Replace(">|<", "}|{")
                    strOutput(3) = strCommandData(4)

                Case "DBCOMPACT"
                    ' Five slots from fields 3 to 6.
                    ReDim Preserve strOutput(7 - 3)
                    strOutput(0) = strCommandData(0)
                    For i = 3 To 6
                        strOutput(i - 2) = strCommandData(i)
                    Next

                Case "EXPORTTABLE"
                    ' Twenty-eight slots. Fields 3 to 24 fill slots 1 to 22; slots 23 and 25 are
                    ' variable references built from a name field and a scope field.
                    ReDim Preserve strOutput(28 - 1)
                    strOutput(0) = strCommandData(0)
                    For i = 3 To 24
                        strOutput(i - 2) = strCommandData(i)
                    Next
                    ' A LOCAL scope wraps the name as "<LV" & name & ">", so "Rows" becomes
                    ' "<LVRows>". GLOBAL uses "<GV", USER copies the name unchanged, and any other
                    ' scope leaves the slot Nothing.
                    Select Case strCommandData(26)
                        Case "LOCAL"
                            strOutput(23) = "<LV" & strCommandData(25) & ">"
                        Case "GLOBAL"
                            strOutput(23) = "<GV" & strCommandData(25) & ">"
                        Case "USER"
                            strOutput(23) = strCommandData(25)
                    End Select
                    strOutput(24) = strCommandData(27)
                    ' Same scope rule for the second reference, with the name in field 28 and the
                    ' scope in field 29.
                    Select Case strCommandData(29)
                        Case "LOCAL"
                            strOutput(25) = "<LV" & strCommandData(28) & ">"
                        Case "GLOBAL"
                            strOutput(25) = "<GV" & strCommandData(28) & ">"
                        Case "USER"
                            strOutput(25) = strCommandData(28)
                    End Select
                    strOutput(26) = strCommandData(30)
                    ' Slot 27 is always the fixed text "SQLserver", whatever the input.
                    strOutput(27) = "SQLserver"

                Case "OPENDATABASE"

                    ' Twenty-two slots. Slots 2 to 4 are fixed defaults, slot 5 is the database
                    ' type from field 8, and fields 4 to 9 go to different slots depending on that
                    ' type.
                    ReDim Preserve strOutput(23 - 2)
                    strOutput(0) = strCommandData(0)
                    strOutput(1) = strCommandData(3)
                    strOutput(2) = "Imported OpenDatabase"
                    strOutput(3) = "30"
                    strOutput(4) = "300"
                    strOutput(5) = strCommandData(8)
                    ' ODBC fills slots 6 to 9 from fields 4 to 7; ORACLE fills slots 16 to 18 from
                    ' fields 5 to 7; ACCESS overwrites slot 5 with "MS-ACCESS" and puts field 9 in
                    ' slot 19. Any other type keeps only the copied type, and the match is exact
                    ' and case-sensitive.
                    Select Case strCommandData(8)
                        Case "ODBC"
                            strOutput(6) = strCommandData(4)
                            strOutput(7) = strCommandData(5)
                            strOutput(8) = strCommandData(6)
                            strOutput(9) = strCommandData(7)
                        Case "ORACLE"
                            strOutput(16) = strCommandData(5)
                            strOutput(17) = strCommandData(6)
                            strOutput(18) = strCommandData(7)
                        Case "ACCESS"
                            strOutput(5) = "MS-ACCESS"
                            strOutput(19) = strCommandData(9)
                    End Select

                Case "QUERYDATABASE"
                    ' Five slots from fields 3 to 6; slot 2 (field 4) then has its ">|<"
                    ' separators turned into "}|{".
                    ReDim Preserve strOutput(7 - 3)
                    strOutput(0) = strCommandData(0)
                    For i = 3 To 6
                        strOutput(i - 2) = strCommandData(i)
                    Next
                    strOutput(2) = strOutput(2).Replace(">|<", "}|{")

                Case "RSFUNCTION"
                    ' Seven slots from fields 3 to 8.
                    ReDim Preserve strOutput(9 - 3)
                    strOutput(0) = strCommandData(0)
                    For i = 3 To 8
                        strOutput(i - 2) = strCommandData(i)
                    Next

                Case "RSMOVETO"
                    ' Three slots: the name and fields 3 and 4.
                    ReDim Preserve strOutput(5 - 3)
                    strOutput(0) = strCommandData(0)
                    strOutput(1) = strCommandData(3)
                    strOutput(2) = strCommandData(4)

                Case "RSOUTPUT2DATABASE"
                    ' Twelve slots with fields reordered; fields 12 to 14 are not read.
                    ReDim Preserve strOutput(14 - 3)
                    strOutput(0) = strCommandData(0)
                    strOutput(1) = strCommandData(3)
                    strOutput(2) = strCommandData(4)
                    strOutput(3) = strCommandData(6)
                    ' "UPDATE" maps to "APPEND"; any other value, including empty, maps to
                    ' "CREATE".
                    If strCommandData(5) = "UPDATE" Then
                        strOutput(4) = "APPEND"
                    Else
                        strOutput(4) = "CREATE"
                    End If
                    strOutput(5) = strCommandData(9)
                    strOutput(6) = strCommandData(10)
                    strOutput(7) = strCommandData(11)
                    strOutput(8) = strCommandData(8)
                    strOutput(9) = strCommandData(7)
                    strOutput(10) = strCommandData(15)
                    strOutput(11) = strCommandData(16)

                Case "RSOUTPUT2FILE"
                    ' Forty-five slots. Slots 1 to 6 are common to all formats; the format in
                    ' field 13 then decides which of slots 10 to 40 are filled, and the rest stay
                    ' Nothing.
                    ReDim Preserve strOutput(48 - 4)
                    strOutput(0) = strCommandData(0)
                    strOutput(1) = strCommandData(3)
                    strOutput(2) = strCommandData(14)
                    strOutput(3) = strCommandData(30)
                    strOutput(4) = strCommandData(11)
                    strOutput(5) = strCommandData(12)
                    ' Field 31's ">|<" separators become "}|{" before being stored in slot 6.
                    strOutput(6) = strCommandData(31).Replace(">|<", "}|{")
                    ' TEXTFILE sets slots 10, 18 and 27 to "1", "0", "0" and copies three fields;
                    ' SPREADSHEET fills only slots 38 to 40; ADVANCED sets the same three slots to
                    ' "0", "0", "1" and fills slots 28 to 37. An unknown format fills nothing
                    ' beyond slot 6.
                    Select Case strCommandData(13)
                        Case "TEXTFILE"
                            strOutput(10) = "1"
                            strOutput(18) = "0"
                            strOutput(27) = "0"
                            strOutput(11) = strCommandData(9)
                            strOutput(12) = strCommandData(10)
                            strOutput(13) = strCommandData(29)
                            ' Slot 17 gets "[CrLf]" only when field 21 is exactly "1"; otherwise
                            ' it stays Nothing.
                            If strCommandData(21) = "1" Then
                                strOutput(17) = "[CrLf]"
                            End If
                        Case "SPREADSHEET"
                            strOutput(38) = "1"
                            ' Slot 39 takes field 4 and slot 40 the fixed sheet name "Sheet1".
                            strOutput(39) = strCommandData(4)
                            strOutput(40) = "Sheet1"
                        Case "ADVANCED"
                            strOutput(10) = "0"
                            strOutput(18) = "0"
                            strOutput(27) = "1"
                            strOutput(28) = strCommandData(15)
                            strOutput(29) = strCommandData(17)
                            strOutput(30) = strCommandData(16)
                            strOutput(31) = strCommandData(25)
                            strOutput(32) = strCommandData(26)
                            strOutput(33) = strCommandData(18)
                            strOutput(34) = strCommandData(19)
                            strOutput(35) = strCommandData(20)
                            strOutput(36) = strCommandData(22)
                            strOutput(37) = strCommandData(22)
                    End Select


                Case "RSOUTPUT2LOG"
                    ' Six slots; field 8 moves ahead of fields 4 to 6, and field 7 is not read.
                    ReDim Preserve strOutput(6 - 1)
                    strOutput(0) = strCommandData(0)
                    strOutput(1) = strCommandData(3)
                    strOutput(2) = strCommandData(8)
                    strOutput(3) = strCommandData(4)
                    strOutput(4) = strCommandData(5)
                    strOutput(5) = strCommandData(6)

                Case "RUNSTOREDPROCEDURE"
                    ' Six slots; slot 3 collects the parameter list in the target format, and
                    ' slots 4 and 5 stay Nothing.
                    ReDim Preserve strOutput(6 - 1)
                    strOutput(0) = strCommandData(0)
                    strOutput(1) = strCommandData(3)
                    strOutput(2) = strCommandData(4)
                    ' An empty parameter field leaves the Select here, so slot 3 stays Nothing.
                    If strCommandData(5) = "" Then Exit Select
                    ' Field 5 holds parameters separated by "}|{", each made of at least four
                    ' ">|<"-separated parts.
                    Dim strProcParams() As String = Split(strCommandData(5), "}|{")
                    Dim strCurrentValue As String
                    Dim strOriginal As String
                    Dim strArray() As String

                    For Each strOriginal In strProcParams
                        strCurrentValue = strOriginal.Trim
                        ' Blank entries, such as the empty piece after a trailing "}|{", are
                        ' skipped; the split uses the untrimmed entry. Each entry appends its
                        ' first four parts joined by "]:[", a fixed "Output" part and a trailing
                        ' "}|{", so "p1>|<int>|<In>|<5" adds "p1]:[int]:[In]:[5]:[Output]:[}|{".
                        ' The first append starts from Nothing, which string concatenation treats
                        ' as empty. An entry with fewer than four parts throws.
                        If strCurrentValue <> "" Then
                            strArray = Split(strOriginal, ">|<")
                            strOutput(3) += strArray(0) & "]:[" & strArray(1) & "]:[" & strArray(2) & "]:[" & strArray(3) & "]:[Output]:[}|{"
                        End If
                    Next

                Case "XMLEXPORT"
                    ' Seven slots from fields 3 to 8.
                    ReDim Preserve strOutput(8 - 2)
                    strOutput(0) = strCommandData(0)
                    For i = 3 To 8
                        strOutput(i - 2) = strCommandData(i)
                    Next

                Case "ACTIVEDIRECTORYINFO"
                    ' Seven slots under the replacement name "ADinfo", with fields reordered and
                    ' slot 3 fixed at "0".
                    ReDim Preserve strOutput(7 - 1)
                    strOutput(0) = "ADinfo"
                    strOutput(1) = strCommandData(3)
                    strOutput(2) = strCommandData(5)
                    strOutput(3) = "0"
                    strOutput(4) = strCommandData(7)
                    strOutput(5) = strCommandData(4)
                    strOutput(6) = strCommandData(6)


                Case "CLEAREVENTLOG"
                    ' Four slots from fields 3 to 5.
                    ReDim Preserve strOutput(5 - 2)
                    strOutput(0) = strCommandData(0)
                    For i = 3 To 5
                        strOutput(i - 2) = strCommandData(i)
                    Next

                Case "KILLPROCESS"
                    ' Two slots: the name and field 3.
                    ReDim Preserve strOutput(3 - 2)
                    strOutput(0) = strCommandData(0)
                    strOutput(1) = strCommandData(3)

                Case "READEVENTLOG"
                    ' Thirteen slots; fields 3 to 13 fill slots 1 to 11, and slot 12 is rebuilt
                    ' from field 14 below.
                    ReDim Preserve strOutput(14 - 2)
                    strOutput(0) = strCommandData(0)
                    For i = 3 To 13
                        strOutput(i - 2) = strCommandData(i)
                    Next
                    ' An empty field 14 leaves the Select here, so slot 12 stays Nothing.
                    If strCommandData(14) = "" Then Exit Select
                    ' Slot 12 is nine characters picked from field 14 at positions 4, 1, 2, 7, 8,
                    ' 9, 11, 12 and 10, so field 14 needs at least 13 characters. Example:
                    ' "ABCDEFGHIJKLM" gives "EBCHIJLMK".
                    strOutput(12) = strCommandData(14).Substring(4, 1) & strCommandData(14).Substring(1, 1) & strCommandData(14).Substring(2, 1) & strCommandData(14).Substring(7, 1) & strCommandData(14).Substring(8, 1) & strCommandData(14).Substring(9, 1) & strCommandData(14).Substring(11, 1) & strCommandData(14).Substring(12, 1) & strCommandData(14).Substring(10, 1)

                Case "REBOOT"
                    ' Two slots. The uppercase option in field 3 is mapped to display text; an
                    ' unlisted option leaves slot 1 Nothing.
                    ReDim Preserve strOutput(3 - 2)
                    strOutput(0) = strCommandData(0)

                    Select Case strCommandData(3)
                        Case "LOGOFF"
                            strOutput(1) = "Logoff"
                        Case "SHUTDOWN"
                            strOutput(1) = "Shutdown"
                        Case "REBOOT"
                            strOutput(1) = "Reboot"
                        Case "FORCELOGOFF"
                            strOutput(1) = "Forced Logoff"
                        Case "FORCESHUTDOWN"
                            strOutput(1) = "Forced Shutdown"
                        Case "FORCEREBOOT"
                            strOutput(1) = "Forced Reboot"
                    End Select

                Case "SERVICESCONTROL"
                    ' Seven slots: fields 3 to 7 fill slots 1 to 5 and slot 6 is built from a name
                    ' and scope. Unlike EXPORTTABLE and SETVARIABLE, the prefix here has no angle
                    ' brackets: LOCAL gives "LV" & name, GLOBAL "GV" & name, USER the bare name.
                    ReDim Preserve strOutput(7 - 1)
                    strOutput(0) = strCommandData(0)
                    For i = 3 To 7
                        strOutput(i - 2) = strCommandData(i)
                    Next
                    Select Case strCommandData(9)
                        Case "USER"
                            strOutput(6) = strCommandData(8)
                        Case "LOCAL"
                            strOutput(6) = "LV" & strCommandData(8)
                        Case "GLOBAL"
                            strOutput(6) = "GV" & strCommandData(8)
                    End Select

                Case "REGEDIT"
                    ' Twelve slots. Slot 10 is never assigned and slot 11 is fixed at "0".
                    ReDim Preserve strOutput(12 - 1)
                    strOutput(0) = strCommandData(0)


                    ' The hive keyword in field 4 becomes a numeric code: HKLM 1, USER 2, CONFIG
                    ' 3, ROOT 4, USERS 5. Any other keyword leaves slot 1 Nothing.
                    Select Case strCommandData(4)
                        Case "CONFIG"
                            strOutput(1) = "3"
                        Case "ROOT"
                            strOutput(1) = "4"
                        Case "USER"
                            strOutput(1) = "2"
                        Case "USERS"
                            strOutput(1) = "5"
                        Case "HKLM"
                            strOutput(1) = "1"
                    End Select

                    ' Fields 5 and 6 are joined with a backslash, so "Software" and "App" give
                    ' "Software\App"; an empty field 6 still leaves the trailing backslash.
                    strOutput(2) = strCommandData(5) & "\" & strCommandData(6)
                    strOutput(3) = strCommandData(3)
                    strOutput(4) = strCommandData(7)

                    ' Same bracket-free scope prefix as SERVICESCONTROL, with the name in field 8
                    ' and the scope in field 9.
                    Select Case strCommandData(9)
                        Case "LOCAL"
                            strOutput(5) = "LV" & strCommandData(8)
                        Case "USER"
                            strOutput(5) = strCommandData(8)
                        Case "GLOBAL"
                            strOutput(5) = "GV" & strCommandData(8)
                    End Select

                    strOutput(6) = strCommandData(10)
                    ' Registry type names in field 12 become short names; any other type leaves
                    ' slot 7 Nothing.
                    Select Case strCommandData(12)
                        Case "REG_SZ"
                            strOutput(7) = "String"
                        Case "REG_MULTI_SZ"
                            strOutput(7) = "MultiString"
                        Case "REG_BINARY"
                            strOutput(7) = "Binary"
                        Case "REG_DWORD"
                            strOutput(7) = "DWord"
                    End Select
                    strOutput(8) = strCommandData(11)
                    strOutput(9) = strCommandData(13)
                    strOutput(11) = "0"

                Case "ADCREATEGROUP"
                    ' Seven slots from fields 3 to 8.
                    ReDim Preserve strOutput(8 - 2)
                    strOutput(0) = strCommandData(0)
                    For i = 3 To 8
                        strOutput(i - 2) = strCommandData(i)
                    Next

                Case "ADCREATEUSER"
                    ' Nineteen slots with fields reordered. Field 7 is copied to both slot 5 and
                    ' slot 13, fields 8 and 15 are not read, and slot 15 stays Nothing.
                    ReDim Preserve strOutput(19 - 1)
                    strOutput(0) = strCommandData(0)
                    strOutput(1) = strCommandData(3)
                    strOutput(2) = strCommandData(5)
                    strOutput(3) = strCommandData(4)
                    strOutput(4) = strCommandData(6)
                    strOutput(5) = strCommandData(7)
                    strOutput(6) = strCommandData(16)
                    strOutput(7) = strCommandData(9)
                    strOutput(8) = strCommandData(10)
                    strOutput(9) = strCommandData(11)
                    strOutput(10) = strCommandData(12)
                    strOutput(11) = strCommandData(13)
                    strOutput(12) = strCommandData(17)
                    strOutput(13) = strCommandData(7)
                    ' "]:[" separators in field 14 become "}|{".
                    strOutput(14) = Replace(strCommandData(14), "]:[", "}|{")
                    strOutput(16) = strCommandData(18)
                    strOutput(17) = strCommandData(19)
                    strOutput(18) = strCommandData(20)

                Case "ADMODIFYUSER"
                    ' Same layout as ADCREATEUSER, except slot 15 is filled from field 15 with the
                    ' same separator change.
                    ReDim Preserve strOutput(19 - 1)
                    strOutput(0) = strCommandData(0)
                    strOutput(1) = strCommandData(3)
                    strOutput(2) = strCommandData(5)
                    strOutput(3) = strCommandData(4)
                    strOutput(4) = strCommandData(6)
                    strOutput(5) = strCommandData(7)
                    strOutput(6) = strCommandData(16)
                    strOutput(7) = strCommandData(9)
                    strOutput(8) = strCommandData(10)
                    strOutput(9) = strCommandData(11)
                    strOutput(10) = strCommandData(12)
                    strOutput(11) = strCommandData(13)
                    strOutput(12) = strCommandData(17)
                    strOutput(13) = strCommandData(7)
                    strOutput(14) = strCommandData(14).Replace("]:[", "}|{")
                    strOutput(15) = strCommandData(15).Replace("]:[", "}|{")
                    strOutput(16) = strCommandData(18)
                    strOutput(17) = strCommandData(19)
                    strOutput(18) = strCommandData(20)


                Case "ADDELETEGROUP"
                    ' Seven slots, of which only 0 to 4 are assigned; slots 5 and 6 stay Nothing.
                    ReDim Preserve strOutput(7 - 1)
                    strOutput(0) = strCommandData(0)
                    strOutput(1) = strCommandData(3)
                    strOutput(2) = strCommandData(6)
                    strOutput(3) = strCommandData(4)
                    strOutput(4) = strCommandData(5)

                Case "ADDELETEUSER"
                    ' Five slots; slot 3 is skipped and stays Nothing, and field 4 goes to slot 4.
                    ReDim Preserve strOutput(5 - 1)
                    strOutput(0) = strCommandData(0)
                    strOutput(1) = strCommandData(3)
                    strOutput(2) = strCommandData(5)
                    strOutput(4) = strCommandData(4)

                Case "APPENDFILE"
                    ' Seven slots from fields 3 to 7. Slot 1 (field 3) then has every "|" turned
                    ' into "}|{", so "a.txt|b.txt" becomes "a.txt}|{b.txt", and slot 6 is fixed at
                    ' "1".
                    ReDim Preserve strOutput(8 - 2)
                    strOutput(0) = strCommandData(0)
                    For i = 3 To 7
                        strOutput(i - 2) = strCommandData(i)
                    Next
                    strOutput(1) = strOutput(1).Replace("|", "}|{")
                    strOutput(6) = "1"

                Case "COMPRESSFILE"
                    ' Eight slots. Field 6 exactly "True" selects "ZIP"; any other value selects
                    ' "CAB". Field 9 is copied to both slots 6 and 7.
                    ReDim Preserve strOutput(8 - 1)
                    strOutput(0) = strCommandData(0)


                    If strCommandData(6) = "True" Then
                        strOutput(1) = "ZIP"
                    Else
                        strOutput(1) = "CAB"
                    End If
                    strOutput(2) = strCommandData(3)
                    strOutput(3) = strCommandData(8)
                    strOutput(4) = strCommandData(5)
                    strOutput(5) = strCommandData(12)
                    strOutput(6) = strCommandData(9)
                    strOutput(7) = strCommandData(9)

                Case "COPYFILE"
                    ' Five slots from fields 3 to 6.
                    ReDim Preserve strOutput(6 - 2)
                    strOutput(0) = strCommandData(0)
                    For i = 3 To 6
                        strOutput(i - 2) = strCommandData(i)
                    Next

                Case "CREATEDIRECTORY"
                    ' Two slots: the name and field 3.
                    ReDim Preserve strOutput(3 - 2)
                    strOutput(0) = strCommandData(0)
                    strOutput(1) = strCommandData(3)

                Case "DECOMPRESSFILE"
                    ' Five slots; field 4 is skipped and fields 5 to 7 fill slots 2 to 4.
                    ReDim Preserve strOutput(6 - 2)
                    strOutput(0) = strCommandData(0)
                    strOutput(1) = strCommandData(3)
                    strOutput(2) = strCommandData(5)
                    strOutput(3) = strCommandData(6)
                    strOutput(4) = strCommandData(7)

                Case "DELETEFILE"
                    ' Four slots from fields 3 to 5.
                    ReDim Preserve strOutput(5 - 2)
                    strOutput(0) = strCommandData(0)
                    For i = 3 To 5
                        strOutput(i - 2) = strCommandData(i)
                    Next

                Case "EXPORTXLS2CSV"
                    ' Eleven slots; fields 3 to 11 fill slots 1 to 9 and slot 10 stays Nothing.
                    ReDim Preserve strOutput(12 - 2)
                    strOutput(0) = strCommandData(0)
                    For i = 3 To 11
                        strOutput(i - 2) = strCommandData(i)
                    Next

                Case "FILEDISTRIBUTOR"
                    ' Twenty-one slots. Slots 1 to 10 each pack three values, slot 11 stays
                    ' Nothing, and slots 12 to 19 come from fields 14 to 20, 22 and 23, with slot
                    ' 20 fixed.
                    ReDim Preserve strOutput(22 - 2)
                    strOutput(0) = strCommandData(0)
                    ' For entry i, slot i + 1 is character i of field 21, ">|<", field i + 4,
                    ' ">|<", and character i of field 24; an empty flag field gives "0" instead.
                    ' Example for i = 0 with field 21 "1000000000", field 4 "out" and field 24
                    ' "0100000000": "1>|<out>|<0". Non-empty flag fields need at least ten
                    ' characters.
                    For i = 0 To 9
                        If strCommandData(21) <> "" Then
                            strOutput(i + 1) = strCommandData(21).Substring(i, 1)
                        Else
                            strOutput(i + 1) = "0"
                        End If
                        strOutput(i + 1) &= ">|<" & strCommandData(i + 4) & ">|<"
                        If strCommandData(24) <> "" Then
                            strOutput(i + 1) &= strCommandData(24).Substring(i, 1)
                        Else
                            strOutput(i + 1) &= "0"
                        End If
                    Next i
                    strOutput(12) = strCommandData(14)
                    ' Bracket-free scope prefix, as in SERVICESCONTROL, with the name in field 15
                    ' and the scope in field 16.
                    Select Case strCommandData(16)
                        Case "LOCAL"
                            strOutput(13) = "LV" & strCommandData(15)
                        Case "GLOBAL"
                            strOutput(13) = "GV" & strCommandData(15)
                        Case "USER"
                            strOutput(13) = strCommandData(15)
                    End Select
                    strOutput(14) = strCommandData(17)
                    strOutput(15) = strCommandData(18)
                    strOutput(16) = strCommandData(19)
                    strOutput(17) = strCommandData(20)
                    strOutput(18) = strCommandData(22)
                    strOutput(19) = strCommandData(23)
                    ' Slot 20 is fixed at "1000" regardless of input.
                    strOutput(20) = "1000"

                Case "FILTERLOG"
                    ' Five slots from fields 3 to 6.
                    ReDim Preserve strOutput(7 - 3)
                    strOutput(0) = strCommandData(0)
                    For i = 3 To 6
                        strOutput(i - 2) = strCommandData(i)
                    Next

                Case "MOVEFILE"
                    ' Six slots from fields 3 to 7.
                    ReDim Preserve strOutput(8 - 3)
                    strOutput(0) = strCommandData(0)
                    For i = 3 To 7
                        strOutput(i - 2) = strCommandData(i)
                    Next

                Case "PRINTFILE"
                    ' Four slots; fields 4 and 5 swap places, field 3 is not read, and slot 3 is
                    ' fixed at "30".
                    ReDim Preserve strOutput(6 - 3)
                    strOutput(0) = strCommandData(0)
                    strOutput(1) = strCommandData(5)
                    strOutput(2) = strCommandData(4)
                    strOutput(3) = "30"

                Case "PRINTPDF"
                    ' Four slots from fields 3 to 5.
                    ReDim Preserve strOutput(6 - 3)
                    strOutput(0) = strCommandData(0)
                    For i = 3 To 5
                        strOutput(i - 2) = strCommandData(i)
                    Next

                Case "PS2PDF"
                    ' Eight slots from fields 3 to 9.
                    ReDim Preserve strOutput(9 - 2)
                    strOutput(0) = strCommandData(0)
                    For i = 3 To 9
                        strOutput(i - 2) = strCommandData(i)
                    Next

                Case "PURGEFILE"
                    ' Ten slots from fields 3 to 11.
                    ReDim Preserve strOutput(12 - 3)
                    strOutput(0) = strCommandData(0)
                    For i = 3 To 11
                        strOutput(i - 2) = strCommandData(i)
                    Next

                Case "REMOVEDIRECTORY"
                    ' Four slots from fields 3 to 5.
                    ReDim Preserve strOutput(5 - 2)
                    strOutput(0) = strCommandData(0)
                    For i = 3 To 5
                        strOutput(i - 2) = strCommandData(i)
                    Next

                Case "REPLACETEXT"
                    ' Fourteen slots. Fields 3 to 7 fill slots 1 to 5, fields 12, 9, 10 and 11
                    ' fill slots 6 to 9, field 8 is not read, and slots 10 to 13 stay Nothing.
                    ReDim Preserve strOutput(15 - 2)
                    strOutput(0) = strCommandData(0)
                    For i = 3 To 7
                        strOutput(i - 2) = strCommandData(i)
                    Next
                    strOutput(6) = strCommandData(12)
                    strOutput(7) = strCommandData(9)
                    strOutput(8) = strCommandData(10)
                    strOutput(9) = strCommandData(11)

                Case "SETFILEATTRIBUTE"
                    ' Fourteen slots from fields 3 to 15.
                    ReDim Preserve strOutput(15 - 2)
                    strOutput(0) = strCommandData(0)
                    For i = 3 To 15
                        strOutput(i - 2) = strCommandData(i)
                    Next
                Case "SYNCDIRECTORIES"
                    ' Eleven slots with fields 3 to 12 reordered; field 11 moves up to slot 3 and
                    ' field 12 to slot 8.
                    ReDim Preserve strOutput(12 - 2)
                    strOutput(0) = strCommandData(0)
                    strOutput(1) = strCommandData(3)
                    strOutput(2) = strCommandData(4)
                    strOutput(3) = strCommandData(11)
                    strOutput(4) = strCommandData(5)
                    strOutput(5) = strCommandData(6)
                    strOutput(6) = strCommandData(7)
                    strOutput(7) = strCommandData(8)
                    strOutput(8) = strCommandData(12)
                    strOutput(9) = strCommandData(10)
                    strOutput(10) = strCommandData(9)

                Case "WRITE2FILE"
                    ' Four slots from fields 3 to 5.
                    ReDim Preserve strOutput(6 - 3)
                    strOutput(0) = strCommandData(0)
                    For i = 3 To 5
                        strOutput(i - 2) = strCommandData(i)
                    Next

                Case "LIMITFILESIZE"
                    ' Five slots; fields 4 and 5 are not read, and slots 3 and 4 are the fixed
                    ' values "LINES" and "START".
                    ReDim Preserve strOutput(6 - 2)
                    strOutput(0) = strCommandData(0)
                    strOutput(1) = strCommandData(3)
                    strOutput(2) = strCommandData(6)
                    strOutput(3) = "LINES"
                    strOutput(4) = "START"

                Case "INDESIGNAUTOMATION"
                    ' Eleven slots from fields 3 to 12.
                    ReDim Preserve strOutput(14 - 4)
                    strOutput(0) = strCommandData(0)
                    For i = 3 To 12
                        strOutput(i - 2) = strCommandData(i)
                    Next

                Case "JOBTICKET"
                    ' Thirty-seven slots, filled from four list fields whose entries are separated
                    ' by ")|(" and whose parts are separated by ")-(".
                    ReDim Preserve strOutput(42 - 6)
                    strOutput(0) = strCommandData(0)
                    strOutput(1) = strCommandData(3)
                    ' Field 4 entries hold a name, a scope and a value: entry i puts the name in
                    ' slot 2i + 2 and the scoped value in slot 2i + 3, so "Job)-(LOCAL)-(Id" as
                    ' entry 0 gives slot 2 "Job" and slot 3 "LVId". Each non-empty list must hold
                    ' at least five entries, or indexing throws.
                    If strCommandData(4) <> "" Then
                        For i = 0 To 4
                            strOutput(2 * i + 2) = Split(Split(strCommandData(4), ")|(")(i), ")-(")(0)
                            Select Case Split(Split(strCommandData(4), ")|(")(i), ")-(")(1)
                                Case "LOCAL"
                                    strOutput(2 * i + 3) = "LV" & Split(Split(strCommandData(4), ")|(")(i), ")-(")(2)
                                Case "GLOBAL"
                                    strOutput(2 * i + 3) = "GV" & Split(Split(strCommandData(4), ")|(")(i), ")-(")(2)
                                Case "USER"
                                    strOutput(2 * i + 3) = Split(Split(strCommandData(4), ")|(")(i), ")-(")(2)
                            End Select
                        Next i
                    End If
                    ' Fields 5 and 6 hold name and value pairs copied unchanged into slots 12 to
                    ' 21 and 22 to 31.
                    If strCommandData(5) <> "" Then
                        For i = 0 To 4
                            strOutput(2 * i + 12) = Split(Split(strCommandData(5), ")|(")(i), ")-(")(0)
                            strOutput(2 * i + 13) = Split(Split(strCommandData(5), ")|(")(i), ")-(")(1)
                        Next i
                    End If
                    If strCommandData(6) <> "" Then
                        For i = 0 To 4
                            strOutput(2 * i + 22) = Split(Split(strCommandData(6), ")|(")(i), ")-(")(0)
                            strOutput(2 * i + 23) = Split(Split(strCommandData(6), ")|(")(i), ")-(")(1)
                        Next i
                    End If
                    ' Field 7 contributes only the first part of each entry, into slots 32 to 36.
                    If strCommandData(7) <> "" Then
                        For i = 0 To 4
                            strOutput(i + 32) = Split(Split(strCommandData(7), ")|(")(i), ")-(")(0)
                        Next i
                    End If

                Case "LOGMESSAGE"
                    ' Eight slots; fields 3 to 8 fill slots 1 to 6 and slot 7 stays Nothing.
                    ReDim Preserve strOutput(8 - 1)
                    strOutput(0) = strCommandData(0)
                    For i = 3 To 8
                        strOutput(i - 2) = strCommandData(i)
                    Next

                Case "RUNPROGRAM"
                    ' Twelve slots; fields 3 to 9 fill slots 1 to 7, slots 8 and 10 are fixed at
                    ' "0", and slots 9 and 11 stay Nothing.
                    ReDim Preserve strOutput(10 + 2 - 1)
                    strOutput(0) = strCommandData(0)
                    For i = 3 To 9
                        strOutput(i - 2) = strCommandData(i)
                    Next
                    strOutput(8) = "0"
                    strOutput(10) = "0"

                Case "RUNVBSCRIPT"
                    ' Four slots; fields 3 and 4 fill slots 1 and 2, and slot 3 is fixed at "60".
                    ReDim Preserve strOutput(4 - 1)
                    strOutput(0) = strCommandData(0)
                    For i = 3 To 4
                        strOutput(i - 2) = strCommandData(i)
                    Next
                    strOutput(3) = "60"

                Case "SETVARIABLE"
                    ' Thirty-two slots holding up to four variable groups of six slots each, at 2
                    ' to 7, 8 to 13, 14 to 19 and 20 to 25. Slot 1 comes from field 10, and slots
                    ' 26 to 31 are never assigned.
                    ReDim Preserve strOutput(32 - 1)
                    strOutput(0) = strCommandData(0)
                    strOutput(1) = strCommandData(10)
                    ' Scope matching is exact: "Local" gives "<LV" & name & ">", "Global" gives
                    ' "<GV" & name & ">", and uppercase "USER" gives the bare name. Any other
                    ' spelling, such as "LOCAL", leaves the slot Nothing.
                    Select Case strCommandData(3)
                        Case "Local"
                            strOutput(2) = "<LV" & strCommandData(4) & ">"
                        Case "Global"
                            strOutput(2) = "<GV" & strCommandData(4) & ">"
                        Case "USER"
                            strOutput(2) = strCommandData(4)
                    End Select
                    strOutput(3) = strCommandData(5)
                    strOutput(4) = strCommandData(6)
                    strOutput(5) = strCommandData(7)
                    strOutput(6) = strCommandData(8)
                    strOutput(7) = strCommandData(9)
                    ' Later groups are read only when the input is longer than 12 elements for the
                    ' second, 20 for the third and 27 for the fourth. The first threshold not
                    ' passed leaves the Select, so that group and all later ones stay Nothing.
                    If strCommandData.Length > 12 Then
                        Select Case strCommandData(11)
                            Case "Local"
                                strOutput(8) = "<LV" & strCommandData(12) & ">"
                            Case "Global"
                                strOutput(8) = "<GV" & strCommandData(12) & ">"
                            Case "USER"
                                strOutput(8) = strCommandData(12)
                        End Select
                        strOutput(9) = strCommandData(13)
                        strOutput(10) = strCommandData(14)
                        strOutput(11) = strCommandData(15)
                        strOutput(12) = strCommandData(16)
                        strOutput(13) = strCommandData(17)
                    Else
                        Exit Select
                    End If
                    If strCommandData.Length > 20 Then
                        Select Case strCommandData(18)
                            Case "Local"
                                strOutput(14) = "<LV" & strCommandData(19) & ">"
                            Case "Global"
                                strOutput(14) = "<GV" & strCommandData(19) & ">"
                            Case "USER"
                                strOutput(14) = strCommandData(19)
                        End Select
                        strOutput(15) = strCommandData(20)
                        strOutput(16) = strCommandData(21)
                        strOutput(17) = strCommandData(22)
                        strOutput(18) = strCommandData(23)
                        strOutput(19) = strCommandData(24)
                    Else
                        Exit Select
                    End If
                    If strCommandData.Length > 27 Then
                        Select Case strCommandData(25)
                            Case "Local"
                                strOutput(20) = "<LV" & strCommandData(26) & ">"
                            Case "Global"
                                strOutput(20) = "<GV" & strCommandData(26) & ">"
                            Case "USER"
                                strOutput(20) = strCommandData(26)
                        End Select
                        strOutput(21) = strCommandData(27)
                        strOutput(22) = strCommandData(28)
                        strOutput(23) = strCommandData(29)
                        strOutput(24) = strCommandData(30)
                        strOutput(25) = strCommandData(31)
                    End If

                Case "SHELL"
                    ' Eleven slots; fields 3 to 8 fill slots 1 to 6, slots 7 to 9 are fixed at
                    ' "0", and slot 10 stays Nothing.
                    ReDim Preserve strOutput(12 - 2)
                    strOutput(0) = strCommandData(0)
                    For i = 3 To 8
                        strOutput(i - 2) = strCommandData(i)
                    Next
                    strOutput(7) = "0"
                    strOutput(8) = "0"
                    strOutput(9) = "0"


                Case "SLEEP"
                    ' Three slots from fields 3 and 4.
                    ReDim Preserve strOutput(4 - 2)
                    strOutput(0) = strCommandData(0)
                    For i = 3 To 4
                        strOutput(i - 2) = strCommandData(i)
                    Next

                Case "DISCONNECTNETWORKDRIVE"
                    ' Two slots under the replacement name "UnmapNetworkDrive"; the second comes
                    ' from input field 1, not field 3 as in most cases.
                    ReDim Preserve strOutput(2 - 1)
                    strOutput(0) = "UnmapNetworkDrive"
                    strOutput(1) = strCommandData(1)

                Case "MAPNETWORKDRIVE"
                    ReDim Preserve strOutput(6 - 2)
                    strOutput(0) = strCommandData(0)
                    strOutput(1) = strCommandData(5)
                    ' Fields 3 and 4 are joined into a UNC path, so "srv" and "data" give
                    ' "\\srv\data"; field 5 goes first, into slot 1.
                    strOutput(2) = "\\" & strCommandData(3) & "\" & strCommandData(4)
                    strOutput(3) = strCommandData(6)
                    strOutput(4) = strCommandData(7)


                Case "OPENURL"
                    ' Two slots: the name and field 3.
                    ReDim Preserve strOutput(3 - 2)
                    strOutput(0) = strCommandData(0)
                    strOutput(1) = strCommandData(3)

                Case "FTPDELETE"
                    ' Sixteen slots with fields reordered and slots 6 and 10 fixed at "0".
                    ReDim Preserve strOutput(17 - 2)
                    strOutput(0) = strCommandData(0)
                    strOutput(1) = strCommandData(3)
                    strOutput(2) = strCommandData(6)
                    strOutput(3) = strCommandData(4)
                    strOutput(4) = strCommandData(5)
                    strOutput(5) = strCommandData(9)
                    strOutput(6) = "0"
                    strOutput(7) = strCommandData(18)
                    strOutput(8) = strCommandData(7)
                    strOutput(9) = strCommandData(8)
                    strOutput(10) = "0"
                    ' The numeric proxy code in field 13 becomes a label. Codes 4 and 5 both give
                    ' "USER", and a value outside 0 to 7 leaves slot 11 Nothing. The same mapping
                    ' recurs in the FTP cases below, each reading its own input field.
                    Select Case strCommandData(13)
                        Case "0"
                            strOutput(11) = "None"
                        Case "1"
                            strOutput(11) = "Socks V4"
                        Case "2"
                            strOutput(11) = "Socks V5"
                        Case "3"
                            strOutput(11) = "SITE Hostname"
                        Case "4"
                            strOutput(11) = "USER"
                        Case "5"
                            strOutput(11) = "USER"
                        Case "6"
                            strOutput(11) = "OPEN"
                        Case "7"
                            strOutput(11) = "Pipe"
                    End Select
                    strOutput(12) = strCommandData(14)
                    strOutput(13) = strCommandData(15)
                    strOutput(14) = strCommandData(16)
                    strOutput(15) = strCommandData(17)

                Case "FTPDOWNLOAD"
                    ' Thirty-six slots. Slots 16, 30, 33 and 34 stay Nothing, and several others
                    ' get fixed defaults.
                    ReDim Preserve strOutput(10 + 26 - 1)
                    strOutput(0) = strCommandData(0)
                    strOutput(1) = strCommandData(3)
                    strOutput(2) = strCommandData(4)
                    strOutput(3) = strCommandData(5)
                    strOutput(4) = strCommandData(6)
                    strOutput(5) = strCommandData(10)
                    strOutput(6) = strCommandData(25)
                    strOutput(7) = strCommandData(26)
                    strOutput(8) = strCommandData(13)
                    strOutput(9) = strCommandData(11)
                    ' "1" in field 14 gives "OVERWRITE"; anything else gives "SKIP".
                    If strCommandData(14) = "1" Then
                        strOutput(10) = "OVERWRITE"
                    Else
                        strOutput(10) = "SKIP"
                    End If
                    ' Slot 11 is always "8192", independent of input.
                    strOutput(11) = "8192"
                    strOutput(12) = strCommandData(8)
                    strOutput(13) = strCommandData(27)
                    ' "0" in field 7 gives "ASCII"; any other value, including empty, gives
                    ' "IMAGE".
                    If strCommandData(7) = "0" Then
                        strOutput(14) = "ASCII"
                    Else
                        strOutput(14) = "IMAGE"
                    End If
                    strOutput(15) = strCommandData(9)
                    strOutput(17) = strCommandData(12)
                    strOutput(18) = strCommandData(29)
                    strOutput(19) = "0"
                    strOutput(20) = "None"
                    strOutput(21) = "0"
                    strOutput(22) = "0"
                    strOutput(23) = "0"
                    ' Proxy code from field 15, with the same mapping as FTPDELETE, into slot 24.
                    Select Case strCommandData(15)
                        Case "0"
                            strOutput(24) = "None"
                        Case "1"
                            strOutput(24) = "Socks V4"
                        Case "2"
                            strOutput(24) = "Socks V5"
                        Case "3"
                            strOutput(24) = "SITE Hostname"
                        Case "4"
                            strOutput(24) = "USER"
                        Case "5"
                            strOutput(24) = "USER"
                        Case "6"
                            strOutput(24) = "OPEN"
                        Case "7"
                            strOutput(24) = "Pipe"
                    End Select
                    strOutput(25) = strCommandData(16)
                    strOutput(26) = strCommandData(17)
                    strOutput(27) = strCommandData(18)
                    strOutput(28) = strCommandData(19)
                    strOutput(29) = "0"
                    strOutput(31) = strCommandData(31)
                    strOutput(32) = strCommandData(32)
                    strOutput(35) = "0"

                Case "FTPLIST"
                    ' Seventeen slots; slot 1 repeats the fixed text "FTPLIST", and slot 8 is
                    ' fixed at ".".
                    ReDim Preserve strOutput(18 - 2)
                    strOutput(0) = strCommandData(0)
                    strOutput(1) = "FTPLIST"
                    strOutput(2) = strCommandData(3)
                    strOutput(3) = strCommandData(6)
                    strOutput(4) = strCommandData(4)
                    strOutput(5) = strCommandData(5)
                    strOutput(6) = strCommandData(9)
                    strOutput(7) = "0"
                    strOutput(8) = "."
                    strOutput(9) = strCommandData(7)
                    strOutput(10) = strCommandData(8)
                    strOutput(11) = "0"
                    ' Proxy code from field 17, with the same mapping as FTPDELETE.
                    Select Case strCommandData(17)
                        Case "0"
                            strOutput(12) = "None"
                        Case "1"
                            strOutput(12) = "Socks V4"
                        Case "2"
                            strOutput(12) = "Socks V5"
                        Case "3"
                            strOutput(12) = "SITE Hostname"
                        Case "4"
                            strOutput(12) = "USER"
                        Case "5"
                            strOutput(12) = "USER"
                        Case "6"
                            strOutput(12) = "OPEN"
                        Case "7"
                            strOutput(12) = "Pipe"
                    End Select
                    strOutput(13) = strCommandData(18)
                    strOutput(14) = strCommandData(19)
                    strOutput(15) = strCommandData(20)
                    strOutput(16) = strCommandData(21)

                Case "FTPUPLOAD"
                    ' Thirty-six slots. Slots 9, 10, 16 to 18 and 30 to 35 stay Nothing, and slot
                    ' 13 is fixed at "1".
                    ReDim Preserve strOutput(31 + 5 - 1)
                    strOutput(0) = strCommandData(0)
                    strOutput(1) = strCommandData(3)
                    strOutput(2) = strCommandData(4)
                    strOutput(3) = strCommandData(5)
                    strOutput(4) = strCommandData(6)
                    strOutput(5) = strCommandData(11)
                    strOutput(6) = strCommandData(10)
                    strOutput(7) = strCommandData(18)
                    strOutput(8) = strCommandData(19)
                    strOutput(11) = "8192"
                    strOutput(12) = strCommandData(8)
                    strOutput(13) = "1"
                    If strCommandData(7) = "0" Then
                        strOutput(14) = "ASCII"
                    Else
                        strOutput(14) = "IMAGE"
                    End If
                    strOutput(15) = strCommandData(9)
                    strOutput(19) = "0"
                    strOutput(20) = "None"
                    strOutput(21) = "0"
                    strOutput(22) = "0"
                    strOutput(23) = "0"
                    ' Proxy code from field 13, with the same mapping as FTPDELETE.
                    Select Case strCommandData(13)
                        Case "0"
                            strOutput(24) = "None"
                        Case "1"
                            strOutput(24) = "Socks V4"
                        Case "2"
                            strOutput(24) = "Socks V5"
                        Case "3"
                            strOutput(24) = "SITE Hostname"
                        Case "4"
                            strOutput(24) = "USER"
                        Case "5"
                            strOutput(24) = "USER"
                        Case "6"
                            strOutput(24) = "OPEN"
                        Case "7"
                            strOutput(24) = "Pipe"
                    End Select
                    strOutput(25) = strCommandData(14)
                    strOutput(26) = strCommandData(15)
                    strOutput(27) = strCommandData(16)
                    strOutput(28) = strCommandData(17)
                    strOutput(29) = "0"

                Case "OUTLOOKRECEIVEMAIL"
                    ' Twenty slots; fields 3 to 16 fill slots 1 to 14, then fields 18 and 20 to 23
                    ' fill slots 15 to 19, skipping fields 17 and 19.
                    ReDim Preserve strOutput(21 - 2)
                    strOutput(0) = strCommandData(0)
                    For i = 3 To 16
                        strOutput(i - 2) = strCommandData(i)
                    Next
                    strOutput(15) = strCommandData(18)
                    strOutput(16) = strCommandData(20)
                    strOutput(17) = strCommandData(21)
                    strOutput(18) = strCommandData(22)
                    strOutput(19) = strCommandData(23)

                Case "OUTLOOKSENDMAIL"
                    ' Twelve slots; fields 3 to 6 fill slots 1 to 4, then fields 8 to 12, 14 and
                    ' 15 fill slots 5 to 11, so fields 7 and 13 are not read.
                    ReDim Preserve strOutput(13 - 2)
                    strOutput(0) = strCommandData(0)
                    For i = 3 To 6
                        strOutput(i - 2) = strCommandData(i)
                    Next
                    ' "-|-" separators in slot 3 (field 5) become "}|{".
                    strOutput(3) = strOutput(3).Replace("-|-", "}|{")
                    strOutput(5) = strCommandData(8)
                    strOutput(6) = strCommandData(9)
                    strOutput(7) = strCommandData(10)
                    strOutput(8) = strCommandData(11)
                    strOutput(9) = strCommandData(12)
                    strOutput(10) = strCommandData(14)
                    strOutput(11) = strCommandData(15)

                Case "SMTPMAIL"
                    ' Twenty-one slots; fields 3 to 13 fill slots 1 to 11 before later fields are
                    ' reordered into slots 12 to 20.
                    ReDim Preserve strOutput(33 - 13)
                    strOutput(0) = strCommandData(0)
                    For i = 3 To 13
                        strOutput(i - 2) = strCommandData(i)
                    Next
                    ' Slot 10 (field 12) has every "|" turned into "}|{".
                    strOutput(10) = strOutput(10).Replace("|", "}|{")
                    strOutput(12) = strCommandData(24)
                    strOutput(13) = strCommandData(21)
                    strOutput(14) = strCommandData(19)
                    strOutput(15) = strCommandData(20)
                    strOutput(16) = "0"
                    strOutput(17) = strCommandData(16)
                    strOutput(18) = strCommandData(15)
                    ' "1" in field 17 gives "OnSuccess"; anything else gives "None".
                    If strCommandData(17) = "1" Then
                        strOutput(19) = "OnSuccess"
                    Else
                        strOutput(19) = "None"
                    End If
                    strOutput(20) = strCommandData(25)

                Case "SECUREFTPDOWNLOAD"
                    ' Thirty-six slots under the replacement name "FTPSdownload". Slots 16 and 30
                    ' stay Nothing, and slots 33 and 34 stay Nothing when field 33 is empty.
                    ReDim Preserve strOutput(36 - 1)
                    strOutput(0) = "FTPSdownload"
                    For i = 3 To 6
                        strOutput(i - 2) = strCommandData(i)
                    Next
                    strOutput(5) = strCommandData(10)
                    strOutput(6) = strCommandData(25)
                    strOutput(7) = strCommandData(26)
                    strOutput(8) = strCommandData(13)
                    strOutput(9) = strCommandData(11)
                    If strCommandData(14) = "1" Then
                        strOutput(10) = "OVERWRITE"
                    Else
                        strOutput(10) = "SKIP"
                    End If
                    strOutput(11) = "8192"
                    strOutput(12) = strCommandData(8)
                    strOutput(13) = strCommandData(27)
                    If strCommandData(7) = "0" Then
                        strOutput(14) = "ASCII"
                    Else
                        strOutput(14) = "IMAGE"
                    End If
                    ' A field 9 containing a colon is read as two single characters at positions 0
                    ' and 2, so "1:0" puts "1" in slot 15 and "0" in slot 35. Without a colon the
                    ' whole field goes to slot 15 and slot 35 is "0".
                    If strCommandData(9).Contains(":") Then
                        strOutput(15) = strCommandData(9).Substring(0, 1)
                        strOutput(35) = strCommandData(9).Substring(2, 1)
                    Else
                        strOutput(15) = strCommandData(9)
                        strOutput(35) = "0"
                    End If
                    strOutput(17) = strCommandData(12)
                    strOutput(18) = strCommandData(26)
                    strOutput(19) = "0"
                    ' The numeric security mode in field 28 becomes a mode name. Codes 2 and 4
                    ' both give "Explicit", codes 0 and 7 both give "Implicit", and a value
                    ' outside 0 to 8 leaves slot 20 Nothing.
                    Select Case strCommandData(28)
                        Case "0"
                            strOutput(20) = "Implicit"
                        Case "1"
                            strOutput(20) = "ControlOnly"
                        Case "2"
                            strOutput(20) = "Explicit"
                        Case "3"
                            strOutput(20) = "ExplicitControlOnly"
                        Case "4"
                            strOutput(20) = "Explicit"
                        Case "5"
                            strOutput(20) = "DataOnly"
                        Case "6"
                            strOutput(20) = "ImplicitLogin"
                        Case "7"
                            strOutput(20) = "Implicit"
                        Case "8"
                            strOutput(20) = "None"
                    End Select
                    strOutput(21) = strCommandData(31)
                    strOutput(22) = strCommandData(30)
                    strOutput(23) = strCommandData(29)
                    ' Proxy code from field 15, with the same mapping as FTPDELETE.
                    Select Case strCommandData(15)
                        Case "0"
                            strOutput(24) = "None"
                        Case "1"
                            strOutput(24) = "Socks V4"
                        Case "2"
                            strOutput(24) = "Socks V5"
                        Case "3"
                            strOutput(24) = "SITE Hostname"
                        Case "4"
                            strOutput(24) = "USER"
                        Case "5"
                            strOutput(24) = "USER"
                        Case "6"
                            strOutput(24) = "OPEN"
                        Case "7"
                            strOutput(24) = "Pipe"
                    End Select
                    strOutput(25) = strCommandData(16)
                    strOutput(26) = strCommandData(17)
                    strOutput(27) = strCommandData(18)
                    strOutput(28) = strCommandData(19)
                    strOutput(29) = "0"
                    strOutput(31) = "0"
                    strOutput(32) = "20"
                    ' Field 33 is split on ":" into slots 33 and 34, so "a:b" gives "a" and "b".
                    ' An empty field leaves the Select first; a non-empty value without a colon
                    ' makes index 1 throw.
                    If strCommandData(33) = "" Then Exit Select
                    strOutput(33) = strCommandData(33).Split(":"c)(0)
                    strOutput(34) = strCommandData(33).Split(":"c)(1)

                Case "SECUREFTPUPLOAD"
                    ' Thirty-six slots under "FTPSupload", using the same slots as FTPUPLOAD
                    ' except that slots 20 to 23 carry security settings and slots 31 to 35 are
                    ' also filled.
                    ReDim Preserve strOutput(31 + 5 - 1)
                    strOutput(0) = "FTPSupload"
                    strOutput(1) = strCommandData(3)
                    strOutput(2) = strCommandData(4)
                    strOutput(3) = strCommandData(5)
                    strOutput(4) = strCommandData(6)
                    strOutput(5) = strCommandData(11)
                    strOutput(6) = strCommandData(10)
                    strOutput(7) = strCommandData(18)
                    strOutput(8) = strCommandData(19)
                    strOutput(11) = "8192"
                    strOutput(12) = strCommandData(8)
                    strOutput(13) = "1"
                    If strCommandData(7) = "0" Then
                        strOutput(14) = "ASCII"
                    Else
                        strOutput(14) = "IMAGE"
                    End If
                    strOutput(15) = strCommandData(9)
                    strOutput(19) = "0"
                    ' Security mode from field 20, with the same mapping as SECUREFTPDOWNLOAD.
                    Select Case strCommandData(20)
                        Case "0"
                            strOutput(20) = "Implicit"
                        Case "1"
                            strOutput(20) = "ControlOnly"
                        Case "2"
                            strOutput(20) = "Explicit"
                        Case "3"
                            strOutput(20) = "ExplicitControlOnly"
                        Case "4"
                            strOutput(20) = "Explicit"
                        Case "5"
                            strOutput(20) = "DataOnly"
                        Case "6"
                            strOutput(20) = "ImplicitLogin"
                        Case "7"
                            strOutput(20) = "Implicit"
                        Case "8"
                            strOutput(20) = "None"
                    End Select
                    strOutput(21) = strCommandData(23)
                    strOutput(22) = strCommandData(22)
                    strOutput(23) = strCommandData(21)
                    ' Proxy code from field 13, with the same mapping as FTPDELETE.
                    Select Case strCommandData(13)
                        Case "0"
                            strOutput(24) = "None"
                        Case "1"
                            strOutput(24) = "Socks V4"
                        Case "2"
                            strOutput(24) = "Socks V5"
                        Case "3"
                            strOutput(24) = "SITE Hostname"
                        Case "4"
                            strOutput(24) = "USER"
                        Case "5"
                            strOutput(24) = "USER"
                        Case "6"
                            strOutput(24) = "OPEN"
                        Case "7"
                            strOutput(24) = "Pipe"
                    End Select
                    strOutput(25) = strCommandData(14)
                    strOutput(26) = strCommandData(15)
                    strOutput(27) = strCommandData(16)
                    strOutput(28) = strCommandData(17)
                    strOutput(29) = "0"
                    strOutput(31) = "0"
                    strOutput(32) = "20"
                    ' Field 25 is split on ":" into slots 33 and 34 only when non-empty; slot 35
                    ' takes field 32 in either case.
                    If strCommandData(25) <> "" Then
                        strOutput(33) = strCommandData(25).Split(":"c)(0)
                        strOutput(34) = strCommandData(25).Split(":"c)(1)
                    End If
                    strOutput(35) = strCommandData(32)

                Case "SFTPDOWNLOAD"
                    ' Twenty-one slots under "SFTPdownload". Slot 16 stays Nothing, and slots 10,
                    ' 14, 15, 17, 19 and 20 are fixed values.
                    ReDim Preserve strOutput(23 - 3)
                    strOutput(0) = "SFTPdownload"
                    strOutput(1) = strCommandData(3)
                    strOutput(2) = strCommandData(4)
                    strOutput(3) = strCommandData(5)
                    strOutput(4) = strCommandData(8)
                    strOutput(5) = strCommandData(23)
                    strOutput(6) = strCommandData(7)
                    strOutput(7) = strCommandData(10)
                    strOutput(8) = strCommandData(11)
                    strOutput(9) = strCommandData(12)
                    strOutput(10) = "0"
                    strOutput(11) = strCommandData(25)
                    strOutput(12) = strCommandData(13)
                    strOutput(13) = strCommandData(26)
                    strOutput(14) = "1"
                    strOutput(15) = "0"
                    strOutput(17) = "1"
                    strOutput(18) = strCommandData(14)
                    strOutput(19) = "Image"
                    strOutput(20) = "1111"

                Case "SFTPUPLOAD"
                    ' Twenty-one slots under "SFTPupload". Slot 16 stays Nothing, slot 12 is fixed
                    ' at "OVERWRITE" and slot 15 at the mask "*.*".
                    ReDim Preserve strOutput(23 - 3)
                    strOutput(0) = "SFTPupload"
                    strOutput(1) = strCommandData(3)
                    strOutput(2) = strCommandData(4)
                    strOutput(3) = strCommandData(5)
                    strOutput(4) = strCommandData(8)
                    strOutput(5) = strCommandData(19)
                    strOutput(6) = strCommandData(7)
                    strOutput(7) = strCommandData(12)
                    strOutput(8) = strCommandData(10)
                    strOutput(9) = "1"
                    strOutput(10) = strCommandData(11)
                    strOutput(11) = "0"
                    strOutput(12) = "OVERWRITE"
                    strOutput(13) = "0"
                    strOutput(14) = "0"
                    strOutput(15) = "*.*"
                    strOutput(17) = "1"
                    strOutput(18) = strCommandData(13)
                    strOutput(19) = "Image"
                    strOutput(20) = "1111"

                Case "REXEC"
                    ' Sixteen slots. Slots 7 and 10 to 13 are set to empty strings rather than
                    ' left Nothing, and slots 8, 9 and 15 are fixed values.
                    ReDim Preserve strOutput(16 - 1)
                    strOutput(0) = strCommandData(0)
                    strOutput(1) = strCommandData(3)
                    strOutput(2) = strCommandData(8)
                    strOutput(3) = strCommandData(6)
                    strOutput(4) = strCommandData(7)
                    strOutput(5) = strCommandData(9)
                    strOutput(6) = strCommandData(11)
                    strOutput(7) = ""
                    strOutput(8) = "1"
                    strOutput(9) = "fwNone"
                    strOutput(10) = ""
                    strOutput(11) = ""
                    strOutput(12) = ""
                    strOutput(13) = ""
                    strOutput(14) = strCommandData(10)
                    strOutput(15) = "0"
                Case Else
                    ' Unlisted commands keep the default shift. The upper bound equals the input
                    ' length, so the output has Length + 1 slots and fields 3 onward go to slots 1
                    ' onward. With six input fields, fields 3 to 5 land in slots 1 to 3 and slots
                    ' 4 to 6 stay Nothing; with fewer than four fields only the name is copied.
                    ReDim Preserve strOutput(strCommandData.Length)
                    strOutput(0) = strCommandData(0)
                    For i = 3 To strCommandData.Length - 1
                        strOutput(i - 2) = strCommandData(i)
                    Next i


            End Select
        Catch ex As Exception
            ' Any exception, such as an index past the end of a short input or a Substring on a
            ' too-short field, shows an error dialog with the message, the raw command name and
            ' the input length. Execution then falls through to return the array as filled up to
            ' the failing step.
            MessageBox.Show("Error in ReorderCommandData" & ": " & ex.Message & vbCrLf & vbCrLf & strCommandData(0) & " - " & strCommandData.Length.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' Every path reaches this return, so a recursive call for an embedded command that fails
        ' still hands its partial array to the caller's InitNewCommandsSub call.
        Return strOutput
    End Function

#End Region


End Module
