' Expands placeholder tokens written between angle brackets inside a command string and returns
' the result. CommandInterpreter masks line breaks as marker text, then makes repeated passes over
' every innermost <...> token, replacing user variables, date, time and machine tokens, or
' function tokens prefixed RE_, SF_ or MF_ whose arguments are separated by "¦". Passes repeat
' until a hash of the string from GenerateHashFromString no longer changes, so nested tokens
' resolve from the inside out. Unknown tokens are parked as numbered [SaveVar:n] markers during
' the passes and put back verbatim, with the line breaks, at the end. MF_Calculate and
' MF_SubCalculate evaluate simple arithmetic, while GetIso8601WeekOfYear, GetWeekday and
' IsLocalUserVar serve individual token cases.
Imports System.Text.RegularExpressions

Partial Module modManagerCommon

    ''' <summary>
    ''' Returns the expanded command. A Nothing argument compares equal to "" in VB and also returns
    ''' "". If any step throws, the empty Catch keeps the string as it stood at that moment, so the
    ''' result can still hold -]VBCRLF[- style markers or [SaveVar:n] placeholders.
    ''' </summary>
    Friend Function CommandInterpreter(ByVal strCommand As String) As String
        Try
            ' gestione casistica commando vuoto
            If strCommand = "" Then Return ""


            ' Each flag records that a marker of its kind was written, so the final restore only
            ' touches markers that this call put in.
            Dim crDetected As Boolean
            Dim vbCrDetected As Boolean
            Dim vbLfDetected As Boolean

            ' CRLF has to be masked before lone CR and LF, otherwise "a" & vbCrLf & "b" would
            ' become two separate markers and be restored as two unrelated characters instead of
            ' one pair.
            If strCommand.Contains(vbCrLf) Then
                strCommand = strCommand.Replace(vbCrLf, "-]VBCRLF[-")
                crDetected = True
            End If
            If strCommand.Contains(vbCr) Then
                strCommand = strCommand.Replace(vbCr, "-]VBCR[-")
                vbCrDetected = True
            End If
            If strCommand.Contains(vbLf) Then
                strCommand = strCommand.Replace(vbLf, "-]VBLF[-")
                vbLfDetected = True
            End If

            ' One-based VB Collection of unknown tokens; the item at position n is the text that
            ' the marker [SaveVar:n] stands for.
            Dim ColStrings As New Collection
            Dim md5 As String

            ' Each pass hashes the string first and the loop ends once a full pass leaves the hash
            ' unchanged, or at once when no token is left.
            Do
                md5 = GenerateHashFromString(strCommand)

                ' Because the characters between the brackets may not be < or >, only innermost
                ' tokens match, so "<SF_UPPERCASE¦<name>>" first turns into "<SF_UPPERCASE¦abc>"
                ' when local variable name holds "abc", and becomes "ABC" on the next pass; "<>"
                ' never matches.
                Dim m As MatchCollection = Regex.Matches(strCommand, "<[^<>]+>") ' cerca un testo racchiuso tra <>
                If m.Count <= 0 Then Exit Do

                For Each itm As Match In m
                    Dim varName As String = itm.Value.Substring(1, itm.Value.Length - 2)
                    ' Escaping makes the token text match literally. Each Regex.Replace swaps
                    ' every occurrence of that token at once, so a repeated match later in the
                    ' same collection finds nothing left to replace.
                    Dim varOldName As String = Regex.Escape(itm.Value)

                    ' A local variable wins over a shared one with the same name. Values have "$"
                    ' doubled because Regex.Replace reads "$" in a replacement as a group
                    ' reference, and "$$" gives back one literal "$".
                    If IsLocalUserVar(varName) Then
                        strCommand = Regex.Replace(strCommand, varOldName, DirectCast(gVariables.Item(varName), clsVariable).varValue.Replace("$", "$$"))
                    ElseIf IsSharedUserVar(varName) Then
                        strCommand = Regex.Replace(strCommand, varOldName, DirectCast(gVariablesShared.Item(varName), clsVariable).varValue.Replace("$", "$$"))
                    Else
                        ' Built-in names are matched without regard to case. Date.Now is read
                        ' again for every token, so two tokens in one command can straddle a
                        ' second or day boundary. Month names from MMM follow the current culture.
                        Select Case varName.ToUpper
                            Case "DD-MMM-YYYY"
                                strCommand = Regex.Replace(strCommand, varOldName, Date.Now.ToString("dd-MMM-yyyy"))

                            Case "YYYY-MM-DD"
                                strCommand = Regex.Replace(strCommand, varOldName, Date.Now.ToString("yyyy-MM-dd"))

                            Case "DD-MM-YYYY"
                                strCommand = Regex.Replace(strCommand, varOldName, Date.Now.ToString("dd-MM-yyyy"))

                            Case "DDMMYYYY"
                                strCommand = Regex.Replace(strCommand, varOldName, Date.Now.ToString("ddMMyyyy"))

                            Case "YYYYMMDD"
                                strCommand = Regex.Replace(strCommand, varOldName, Date.Now.ToString("yyyyMMdd"))

                            Case "DD"
                                strCommand = Regex.Replace(strCommand, varOldName, Date.Now.ToString("dd"))

                            Case "MMM"
                                strCommand = Regex.Replace(strCommand, varOldName, Date.Now.ToString("MMM"))

                            Case "DATE_MM"
                                strCommand = Regex.Replace(strCommand, varOldName, Date.Now.ToString("MM"))

                            Case "DATE_M"
                                strCommand = Regex.Replace(strCommand, varOldName, Date.Now.ToString("M"))

                            Case "YYYY"
                                strCommand = Regex.Replace(strCommand, varOldName, Date.Now.ToString("yyyy"))

                            Case "YY"
                                strCommand = Regex.Replace(strCommand, varOldName, Date.Now.ToString("yy"))

                            Case "WEEKNUM"
                                strCommand = Regex.Replace(strCommand, varOldName, GetIso8601WeekOfYear(Date.Now).ToString())

                            Case "DAYOFWEEK"
                                ' GetWeekday numbers Monday as 1 through Sunday as 7.
                                strCommand = Regex.Replace(strCommand, varOldName, GetWeekday(Date.Now))

                            Case "DAYOFYEAR"
                                strCommand = Regex.Replace(strCommand, varOldName, Now.DayOfYear.ToString())

                            Case "QUARTER"
                                strCommand = Regex.Replace(strCommand, varOldName, DatePart(DateInterval.Quarter, Date.Now).ToString())

                            Case "HH:MM:SS"
                                strCommand = Regex.Replace(strCommand, varOldName, Date.Now.ToString("HH:mm:ss"))

                            Case "HHMMSS"
                                strCommand = Regex.Replace(strCommand, varOldName, Date.Now.ToString("HHmmss"))

                            Case "HH:MM"
                                strCommand = Regex.Replace(strCommand, varOldName, Date.Now.ToString("HH:mm"))

                            Case "HH"
                                strCommand = Regex.Replace(strCommand, varOldName, Date.Now.ToString("HH"))

                            ' Here MM means minutes, the month number comes from DATE_MM.
                            Case "MM"
                                strCommand = Regex.Replace(strCommand, varOldName, Date.Now.ToString("mm"))

                            Case "SS"
                                strCommand = Regex.Replace(strCommand, varOldName, Date.Now.ToString("ss"))

                            Case "MS"
                                ' Milliseconds are padded to three digits, so 7 becomes "007".
                                strCommand = Regex.Replace(strCommand, varOldName, Now.Millisecond.ToString().PadLeft(3, "0"c))

                            Case "COMPUTERNAME"
                                strCommand = Regex.Replace(strCommand, varOldName, SystemInformation.ComputerName)

                            Case "DAEMONINSTANCE"
                                strCommand = Regex.Replace(strCommand, varOldName, dInstance.ToUpper())

                            Case "CRLF"
                                ' Writes the same marker a real CRLF gets and raises its flag, so
                                ' the restore after the loop turns this token into an actual
                                ' vbCrLf.
                                strCommand = Regex.Replace(strCommand, varOldName, "-]VBCRLF[-")
                                crDetected = True

                            Case "TAB"
                                strCommand = Regex.Replace(strCommand, varOldName, vbTab)

                            Case "DAEMONDESCRIPTION"
                                strCommand = Regex.Replace(strCommand, varOldName, gConfiguration.Title.Replace("$", "$$"))

                            ' Names not listed above are told apart by their first three
                            ' characters, which are compared with case.
                            Case Else

                                ' in questa sezione vengono trattati i comandi che manipolano le stringhe
                                ' devono essere inseriti con prefisso tipo: <SF_....>

                                ' vengono quindi lavorate le variabili che agiscono come funzioni
                                Select Case Left(varName, 3)
                                    ' Arguments cannot contain "¦", "<" or ">", because the first
                                    ' splits them and the others stop the token from matching at
                                    ' all. An unrecognised RE_, SF_ or MF_ name gets no
                                    ' replacement and stays in the output as written.
                                    Case "RE_"
                                        ' parsing dei caratteri di comando specifici delle regular espressions
                                        Dim reOptions As RegexOptions = RegexOptions.None

                                        Dim arrStr() As String = Split(varName, "¦")

                                        Select Case arrStr(0).ToUpper()
                                            Case "RE_TEST"
                                                '<RE_TEST¦valore_da_cercare¦espressione_regolare¦Options>
                                                If arrStr.Length = 4 Then
                                                    ' Only an options field of "I", in either case,
                                                    ' turns on IgnoreCase; any other value leaves no
                                                    ' options.
                                                    If arrStr(3).ToUpper = "I" Then reOptions = RegexOptions.IgnoreCase
                                                    ' Replaces the token with "True" or "False", for
                                                    ' example "<RE_TEST¦abc¦^A¦I>" gives "True".
                                                    strCommand = Regex.Replace(strCommand, varOldName, Regex.IsMatch(arrStr(1), arrStr(2), reOptions).ToString())
                                                Else
                                                    ' A wrong argument count leaves the token text
                                                    ' wrapped in "??" without its brackets, so it is not
                                                    ' matched again on later passes.
                                                    strCommand = Regex.Replace(strCommand, varOldName, "??" & varName.Replace("$", "$$") & "??")
                                                End If

                                            Case "RE_REPLACE"
                                                '<RE_REPLACE¦valore_da_cercare¦espressione_regolare¦valore_da_rimpiazzare¦Options>
                                                If arrStr.Length = 5 Then
                                                    If arrStr(4).ToUpper = "I" Then reOptions = RegexOptions.IgnoreCase
                                                    ' The replacement argument goes through regex
                                                    ' substitution, so "$1" in it refers to a group of
                                                    ' the inner pattern; only then is "$" doubled for
                                                    ' the outer replace.
                                                    strCommand = Regex.Replace(strCommand, varOldName, Regex.Replace(arrStr(1), arrStr(2), arrStr(3), reOptions).ToString().Replace("$", "$$"))
                                                Else
                                                    strCommand = Regex.Replace(strCommand, varOldName, "??" & varName.Replace("$", "$$") & "??")
                                                End If

                                        End Select


                                    Case "SF_"
                                        ' parsing dei caratteri di comando per le funzioni sulle stringhe

                                        Dim arrStr() As String = Split(varName, "¦", , CompareMethod.Text)

                                        Select Case arrStr(0).ToUpper()
                                            Case "SF_SUBSTRING"
                                                '<SF_SUBSTRING¦stringa¦indice_iniziale¦lunghezza>
                                                If arrStr.Length = 4 Then
                                                    ' Mid counts from 1, so "<SF_SUBSTRING¦abcdef¦2¦3>"
                                                    ' gives "bcd". A non-numeric index makes
                                                    ' Integer.Parse throw, and the outer Catch then
                                                    ' returns the partly expanded command.
                                                    strCommand = Regex.Replace(strCommand, varOldName, Mid(arrStr(1), Integer.Parse(arrStr(2)), Integer.Parse(arrStr(3))).Replace("$", "$$"))
                                                Else
                                                    strCommand = Regex.Replace(strCommand, varOldName, "??" & varName.Replace("$", "$$") & "??")
                                                End If

                                            Case "SF_LENGTH"
                                                '<SF_LENGTH¦stringa>
                                                If arrStr.Length = 2 Then
                                                    ' Counts every character of the argument, spaces
                                                    ' included, so "<SF_LENGTH¦ ab>" gives "3".
                                                    strCommand = Regex.Replace(strCommand, varOldName, arrStr(1).Length.ToString())
                                                Else
                                                    strCommand = Regex.Replace(strCommand, varOldName, "??" & varName.Replace("$", "$$") & "??")
                                                End If

                                            Case "SF_LEFT"
                                                '<SF_LEFT¦stringa¦lunghezza>
                                                If arrStr.Length = 3 Then
                                                    ' Left returns the whole string when the length is
                                                    ' longer than it and throws for a negative length.
                                                    strCommand = Regex.Replace(strCommand, varOldName, Left(arrStr(1), Integer.Parse(arrStr(2))).Replace("$", "$$"))
                                                Else
                                                    strCommand = Regex.Replace(strCommand, varOldName, "??" & varName.Replace("$", "$$") & "??")
                                                End If

                                            Case "SF_RIGHT"
                                                '<SF_RIGHT¦stringa¦lunghezza>
                                                If arrStr.Length = 3 Then
                                                    strCommand = Regex.Replace(strCommand, varOldName, Right(arrStr(1), Integer.Parse(arrStr(2))).Replace("$", "$$"))
                                                Else
                                                    strCommand = Regex.Replace(strCommand, varOldName, "??" & varName.Replace("$", "$$") & "??")
                                                End If

                                            Case "SF_TRIM"
                                                '<SF_TRIM¦stringa>
                                                If arrStr.Length = 2 Then
                                                    strCommand = Regex.Replace(strCommand, varOldName, arrStr(1).Trim().Replace("$", "$$"))
                                                Else
                                                    strCommand = Regex.Replace(strCommand, varOldName, "??" & varName.Replace("$", "$$") & "??")
                                                End If

                                            Case "SF_UPPERCASE"
                                                '<SF_UPPERCASE¦stringa>
                                                If arrStr.Length = 2 Then
                                                    strCommand = Regex.Replace(strCommand, varOldName, arrStr(1).ToUpper().Replace("$", "$$"))
                                                Else
                                                    strCommand = Regex.Replace(strCommand, varOldName, "??" & varName.Replace("$", "$$") & "??")
                                                End If

                                            Case "SF_LOWERCASE"
                                                '<SF_LOWERCASE¦stringa>
                                                If arrStr.Length = 2 Then
                                                    strCommand = Regex.Replace(strCommand, varOldName, arrStr(1).ToLower().Replace("$", "$$"))
                                                Else
                                                    strCommand = Regex.Replace(strCommand, varOldName, "??" & varName.Replace("$", "$$") & "??")
                                                End If

                                            Case "SF_FORMAT"
                                                '<SF_FORMAT¦stringa¦formato>
                                                If arrStr.Length = 3 Then
                                                    ' Both arguments are passed to Format as text, so
                                                    ' how a numeric format applies depends on how Format
                                                    ' treats a string value.
                                                    strCommand = Regex.Replace(strCommand, varOldName, Format(arrStr(1), arrStr(2)).Replace("$", "$$"))
                                                Else
                                                    strCommand = Regex.Replace(strCommand, varOldName, "??" & varName.Replace("$", "$$") & "??")
                                                End If
                                        End Select


                                    Case "MF_"
                                        ' Parsing dei comandi selezionati per la manipolazione di variabili numeriche
                                        ' letture dei comandi
                                        Dim arrStr() As String = Split(varName, "¦", , CompareMethod.Text)
                                        Select Case arrStr(0).ToUpper
                                            Case "MF_CALCULATE"
                                                If arrStr.Length = 2 Then
                                                    ' The result is not "$"-escaped. On a bad expression
                                                    ' MF_Calculate returns the exception message, which
                                                    ' then lands in the command in place of the token.
                                                    strCommand = Regex.Replace(strCommand, varOldName, MF_Calculate(arrStr(1)))
                                                Else
                                                    strCommand = Regex.Replace(strCommand, varOldName, "??" & varName.Replace("$", "$$") & "??")
                                                End If

                                        End Select

                                    Case Else
                                        ' Parking the token as [SaveVar:n] removes its brackets so
                                        ' it is not matched again and the loop can settle. The
                                        ' first unknown token "<foo>" becomes "[SaveVar:1]" with
                                        ' "<foo>" stored at position 1.
                                        strCommand = Regex.Replace(strCommand, varOldName, "[SaveVar:" & (ColStrings.Count + 1).ToString() & "]")
                                        ColStrings.Add("<" & varName & ">")
                                End Select

                        End Select
                    End If
                Next
            Loop Until md5 = GenerateHashFromString(strCommand)

            If ColStrings.Count > 0 Then
                Dim x = ColStrings.Count
                ' Plain String.Replace, not regex, so stored text goes back unchanged. The closing
                ' "]" keeps "[SaveVar:1]" from matching inside "[SaveVar:10]".
                For i As Integer = 1 To x
                    strCommand = strCommand.Replace("[SaveVar:" & i.ToString() & "]", ColStrings(i).ToString())
                Next
            End If

            ' Markers are turned back into real line breaks only after token expansion is
            ' finished.
            If crDetected Then strCommand = strCommand.Replace("-]VBCRLF[-", vbCrLf)
            If vbCrDetected Then strCommand = strCommand.Replace("-]VBCR[-", vbCr)
            If vbLfDetected Then strCommand = strCommand.Replace("-]VBLF[-", vbLf)

        Catch ex As Exception

        End Try

        Return strCommand
    End Function

    ''' <summary>
    ''' Evaluates strictly left to right with no operator precedence or brackets: "2+3*4" is read as
    ''' 2, then 2+3=5, then 5*4=20. Digits and any other characters collect until the next operator.
    ''' </summary>
    Private Function MF_Calculate(ByVal strData As String) As String
        Try
            Dim sFormula As String = ""
            Dim rTot As Double = 0
            ' Starting from "0" lets a leading operator use 0 as its left operand, so "-5" gives
            ' 0-5 = -5.
            Dim lastAction As String = "0"

            Dim i As Integer
            For i = 1 To strData.Length
                Select Case Mid(strData, i, 1)
                    Case "+"
                        If sFormula = "" Then
                            ' At the first operator the text read so far becomes the running total
                            ' instead of being combined with it.
                            rTot = CDbl(lastAction)
                        Else
                            rTot = MF_SubCalculate(sFormula, rTot, lastAction)
                        End If
                        lastAction = ""
                        sFormula = "+"

                    Case "-"
                        If sFormula = "" Then
                            rTot = CDbl(lastAction)
                        Else
                            rTot = MF_SubCalculate(sFormula, rTot, lastAction)
                        End If
                        lastAction = ""
                        sFormula = "-"

                    Case "*"
                        If sFormula = "" Then
                            rTot = CDbl(lastAction)
                        Else
                            rTot = MF_SubCalculate(sFormula, rTot, lastAction)
                        End If
                        lastAction = ""
                        sFormula = "*"

                    Case "/"
                        If sFormula = "" Then
                            rTot = CDbl(lastAction)
                        Else
                            rTot = MF_SubCalculate(sFormula, rTot, lastAction)
                        End If
                        lastAction = ""
                        sFormula = "/"

                    Case Else
                        ' Two operators in a row leave this empty, and CDbl("") then throws, which
                        ' ends in the exception message being returned.
                        lastAction &= Mid(strData, i, 1)
                End Select
            Next

            ' If no operator was seen, the number read is added to 0, so "7" alone gives "7" and
            ' an empty string gives "0".
            Return MF_SubCalculate(If(sFormula = "", "+", sFormula), rTot, lastAction).ToString()
        Catch ex As Exception
            ' The message text stands in for the result, so the caller cannot tell an error from a
            ' number by type.
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Despite its name, lastAction holds the operator character and strValue the right operand.
    ''' Division by zero on Double gives infinity or NaN rather than an exception.
    ''' </summary>
    Private Function MF_SubCalculate(ByVal lastAction As String, ByVal lValue As Double, ByVal strValue As String) As Double
        Select Case lastAction
            Case "+"
                Return lValue + CDbl(strValue)
            Case "-"
                Return lValue - CDbl(strValue)
            Case "*"
                Return lValue * CDbl(strValue)
            Case "/"
                Return lValue / CDbl(strValue)
        End Select

        ' Reached only for an operator other than the four handled above, which yields 0.
        Return 0
    End Function

    Private Function GetIso8601WeekOfYear(ByVal time As Date) As Integer
        ' Seriously cheat.  If its Monday, Tuesday or Wednesday, then it'll 
        ' be the same week# as whatever Thursday, Friday or Saturday are,
        ' and we always get those right
        Dim day As DayOfWeek = cal.GetDayOfWeek(time)
        ' Monday to Wednesday move forward three days to the Thursday to Saturday of the same
        ' Monday-based week, so those days report that week's number.
        If day >= DayOfWeek.Monday AndAlso day <= DayOfWeek.Wednesday Then time = time.AddDays(3)

        ' Return the week of our adjusted day
        Return cal.GetWeekOfYear(time, Globalization.CalendarWeekRule.FirstFourDayWeek, DayOfWeek.Monday)
    End Function

    ''' <summary>
    ''' Maps DayOfWeek to "1" for Monday through "7" for Sunday. Case Else only covers values
    ''' outside the defined DayOfWeek members.
    ''' </summary>
    Private Function GetWeekday(ByVal lDate As Date) As String
        Try
            Select Case lDate.DayOfWeek
                Case DayOfWeek.Monday
                    Return "1"
                Case DayOfWeek.Tuesday
                    Return "2"
                Case DayOfWeek.Wednesday
                    Return "3"
                Case DayOfWeek.Thursday
                    Return "4"
                Case DayOfWeek.Friday
                    Return "5"
                Case DayOfWeek.Saturday
                    Return "6"
                Case DayOfWeek.Sunday
                    Return "7"
                Case Else
                    Return "0"
            End Select
        Catch ex As Exception
            Return ex.Message
        End Try

    End Function

    ''' <summary>
    ''' Reads the entry and writes its varValue back onto itself, so a missing name, or an item that
    ''' is not a clsVariable, throws and gives False. Any other exception also gives False.
    ''' </summary>
    Friend Function IsLocalUserVar(ByVal VarName As String) As Boolean
        ' verifica se la variabile è definita in locale
        Try
            DirectCast(gVariables(VarName), clsVariable).varValue = DirectCast(gVariables(VarName), clsVariable).varValue
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

End Module
