' Evaluates up to five function slots from one parsed command record and stores each result in a
' user variable. RunSetVariable takes each slot's destination, function name and four arguments
' and hands them to ProcesFunction. ProcesFunction dispatches by name to the string, date, file,
' hash, network, WMI, image and workbook helpers below, and the returned text goes through
' Save2Variable into the local or shared variable tables. After every slot, the active slots'
' arguments are re-resolved from their written text, so a later slot can read a variable an
' earlier slot has just set. Most helpers catch, log and answer with empty or fallback text.
Imports System.IO
Imports System.Net
Imports System.Text.RegularExpressions
Imports System.Xml
Imports Amazon.Glacier
Imports Amazon.Glacier.Model
Imports System.Security.Cryptography
Imports GdPicture14
Imports System.Diagnostics
Imports System.Management
Imports System.Text
Imports System.Windows.Forms
Imports System.Management.Automation

Module modSetVariable
    ''' <summary>
    ''' Data and orgData share one layout: slot k (1 to 5) keeps its destination at index 6k-4, its
    ''' function name at 6k-3 and its four arguments at 6k-2 through 6k+1. Slot 1 uses indices 2 to
    ''' 7 and slot 5 uses 26 to 31, so an array shorter than 32 entries throws in the first loop and
    ''' no slot runs. Data carries the resolved text and orgData the text as written, which is why
    ''' the destination and the re-resolution below read orgData.
    ''' </summary>
    Friend Sub RunSetVariable(ByVal Data() As String,
                              ByVal orgData() As String)
        '------------------------------------------------------------
        ' Purpose   : processes the variables
        ' Variables : Data()    = pointer to the variable array 
        ' Returns   : none
        ' Changes   :
        ' 18-03-2005: <variable>-conversion added
        '------------------------------------------------------------

        ' variable definitions
        Try

            ' Index 0 of each six-element array stays unused; slots are addressed 1 to 5 to match
            ' the record layout.
            Dim varDestination(5) As String
            Dim varFunction(5) As String
            Dim varData1(5) As String
            Dim varOrgData1(5) As String
            Dim varData2(5) As String
            Dim varOrgData2(5) As String
            Dim varData3(5) As String
            Dim varOrgData3(5) As String
            Dim varData4(5) As String
            Dim varOrgData4(5) As String
            Dim varResult As String

            Dim k, i As Integer

            ' get the info record into the array
            For k = 1 To 5
                ' The destination comes from orgData, so it keeps the written <name> form that
                ' Save2Variable requires instead of any value the name might resolve to.
                varDestination(k) = orgData((k * 6) - 4) & ""
                ' Appending an empty string turns a Nothing element into "", so the <> "" tests
                ' and the log concatenations below work on plain text.
                varFunction(k) = Data((k * 6) - 3) & ""
                varData1(k) = Data((k * 6) - 2) & ""
                varOrgData1(k) = orgData((k * 6) - 2) & ""
                varData2(k) = Data((k * 6) - 1) & ""
                varOrgData2(k) = orgData((k * 6) - 1) & ""
                varData3(k) = Data(k * 6) & ""
                varOrgData3(k) = orgData(k * 6) & ""
                varData4(k) = Data((k * 6) + 1) & ""
                varOrgData4(k) = orgData((k * 6) + 1) & ""
            Next

            ' process the functions
            For k = 1 To 5
                ' A slot runs only when both its destination and its function name are filled; an
                ' empty slot between filled ones is skipped and the later slots still run.
                If varDestination(k) <> "" And varFunction(k) <> "" Then
                    LogMessage(k.ToString & ": Function : " & varFunction(k), LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0).Item("AutoLog"), Boolean))
                    LogMessage(k.ToString & ": Variable : " & varDestination(k), LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0).Item("AutoLog"), Boolean))
                    ' Data(1) = "1" keeps the argument and result detail out of the log, while the
                    ' function and variable lines above go to LogMessage either way; the AutoLog
                    ' flag is read from the first row of gSettingsRuntime on each call.
                    If Data(1) <> "1" Then
                        ' Each argument is logged as its resolved value followed by its written
                        ' text in parentheses, which shows how a <variable> reference expanded.
                        If varData1(k) <> "" Then LogMessage(k.ToString & ":    Data1 : " & varData1(k) & " (" & varOrgData1(k) & ")", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0).Item("AutoLog"), Boolean))
                        If varData2(k) <> "" Then LogMessage(k.ToString & ":    Data2 : " & varData2(k) & " (" & varOrgData2(k) & ")", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0).Item("AutoLog"), Boolean))
                        If varData3(k) <> "" Then LogMessage(k.ToString & ":    Data3 : " & varData3(k) & " (" & varOrgData3(k) & ")", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0).Item("AutoLog"), Boolean))
                        If varData4(k) <> "" Then LogMessage(k.ToString & ":    Data4 : " & varData4(k) & " (" & varOrgData4(k) & ")", LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0).Item("AutoLog"), Boolean))
                    End If
                    ' ProcesFunction answers "" for an unknown name or any exception, and that ""
                    ' is saved like a real result, so a failing slot overwrites its destination
                    ' rather than leaving the old value.
                    varResult = ProcesFunction(varFunction(k),
                                               If(varData1(k), ""),
                                               If(varData2(k), ""),
                                               If(varData3(k), ""),
                                               If(varData4(k), ""),
                                               varDestination(k))
                    ' Functions such as GetEnvironVariable or GetTempDirectory return Nothing when
                    ' the environment variable is not set; this turns that into "" before the
                    ' comparison and the save.
                    varResult = If(varResult, "")
                    ' RegExpReplaceGroup writes its own numbered variables and returns this
                    ' marker, so nothing is saved to the slot's destination in that case.
                    If varResult <> "$$$NoSet$$$" Then
                        ' The result of DecryptAesPassword is written to the log as asterisks so
                        ' the plain password stays out of the log, while the real text still goes
                        ' to the variable.
                        If Data(1) <> "1" Then LogMessage(k.ToString & ": Result   : " & If(varFunction(k) = "DecryptAesPassword", "********", varResult), LogMessageEnum.eNormal, CType(gSettingsRuntime.Rows(0).Item("AutoLog"), Boolean))
                        Call Save2Variable(varDestination(k), varResult)
                    End If
                End If

                ' transform <variable> to value
                For i = 1 To 5
                    If varDestination(i) <> "" And varFunction(i) <> "" Then
                        ' Text containing <rs: in any letter case keeps the value Data supplied,
                        ' and an argument is replaced only when interpretation changes the text,
                        ' so an argument with nothing to expand keeps its earlier value.
                        ' CommandInterpreter runs twice for a replaced argument, once to compare
                        ' and once to assign.
                        If Not Regex.IsMatch(varOrgData1(i), "(?i:\<rs\:)") AndAlso CommandInterpreter(varOrgData1(i)) <> varOrgData1(i) Then varData1(i) = CommandInterpreter(varOrgData1(i))
                        If Not Regex.IsMatch(varOrgData2(i), "(?i:\<rs\:)") AndAlso CommandInterpreter(varOrgData2(i)) <> varOrgData2(i) Then varData2(i) = CommandInterpreter(varOrgData2(i))
                        If Not Regex.IsMatch(varOrgData3(i), "(?i:\<rs\:)") AndAlso CommandInterpreter(varOrgData3(i)) <> varOrgData3(i) Then varData3(i) = CommandInterpreter(varOrgData3(i))
                        If Not Regex.IsMatch(varOrgData4(i), "(?i:\<rs\:)") AndAlso CommandInterpreter(varOrgData4(i)) <> varOrgData4(i) Then varData4(i) = CommandInterpreter(varOrgData4(i))
                    End If
                Next
            Next
        Catch ex As Exception
            ' An exception here ends the whole run, so slots after the failing one are not
            ' processed; variables saved by earlier slots keep their new values.
            LogMessage(">>> ERROR in SetVariable: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    ''' <summary>
    ''' Decrypts a password that was encrypted with a key stored in a file by running a PowerShell
    ''' script in-process. Returns the plain text, or "" when the key file is missing, the script
    ''' fails or it yields no output; each failure point logs its own bracketed number.
    ''' </summary>
    Private Function DecryptAesPassword(ByVal strAesKeyFile As String,
                                        ByVal strEncryptedPassword As String) As String
        Dim strResult As String = ""
        Try
            If FileExists(strAesKeyFile) = True Then
                Using PowerShellInstance As PowerShell = PowerShell.Create()
                    ' The script binds $param1 to the encrypted text and $param2 to the key-file
                    ' path. Get-Content reads the key, ConvertTo-SecureString -Key decrypts the
                    ' text into a SecureString, and wrapping it in a PSCredential lets
                    ' GetNetworkCredential().Password hand it back as plain text. The user name
                    ' given to the credential has no effect on the result.
                    PowerShellInstance.AddScript("param($param1 = ""1"", $param2 = """");" &
                                                 "; $KeyFile = $param2" &
                                                 "; $Key = Get-Content $KeyFile" &
                                                 "; $MyCredential = New-Object -TypeName System.Management.Automation.PSCredential -ArgumentList ""testuser"",($param1 | ConvertTo-SecureString -Key $Key)" &
                                                 "; $list2 += $MyCredential.GetNetworkCredential().Password" &
                                                 "; return $list2;")
                    ' Parameters are bound by name to the script's param block, so these names
                    ' must match $param1 and $param2.
                    PowerShellInstance.AddParameter("param1", strEncryptedPassword)
                    PowerShellInstance.AddParameter("param2", strAesKeyFile)
                    Try
                        ' Only the first output object is used. Script errors that are not
                        ' terminating do not throw here; they land in the error stream read below.
                        For Each outputItem As PSObject In PowerShellInstance.Invoke()
                            strResult = outputItem.BaseObject.ToString()
                            Exit For
                        Next

                        ' Logs the first error record if there is one; with an empty error stream
                        ' ElementAt throws and the empty Catch swallows it, so a clean run logs
                        ' nothing. A result can be returned and an error logged in the same call.
                        Try
                            LogMessage(">>> ERROR in DecryptAesPassword[3]: " & PowerShellInstance.Streams.Error.ElementAt(0).Exception.Message, LogMessageEnum.eError, True)
                        Catch ex As Exception

                        End Try
                    Catch ex As System.Exception
                        LogMessage(">>> ERROR in DecryptAesPassword[2]: " & ex.Message, LogMessageEnum.eError, True)
                    End Try
                End Using
            Else
                LogMessage(">>> ERROR in DecryptAesPassword: AES Keyfile not found [" & strAesKeyFile & "]", LogMessageEnum.eError, True)
            End If
        Catch ex As System.Exception
            LogMessage(">>> ERROR in DecryptAesPassword[1]: " & ex.Message, LogMessageEnum.eError, True)
        End Try

        Return strResult
    End Function

    ''' <summary>
    ''' Sends a request to strUrl and returns the HTTP status as a number in text, such as "200" for
    ''' success.
    ''' </summary>
    Private Function GetHttpWebRequestStatusCode(ByVal strUrl As String) As String
        Try
            Dim request As HttpWebRequest = CType(WebRequest.Create(strUrl), HttpWebRequest)
            Dim response As HttpWebResponse = Nothing
            Try
                response = CType(request.GetResponse(), HttpWebResponse)
                Return CInt(response.StatusCode).ToString()
            Catch ex As WebException
                Using errResponse As HttpWebResponse = CType(ex.Response, HttpWebResponse)
                    Return CInt(errResponse.StatusCode).ToString()
                End Using
            Finally
                If response IsNot Nothing Then
                    response.Close()
                End If
            End Try
        Catch
        End Try
        ' Fallback for requests that produced no status, including an invalid URL; it reads the
        ' same as a real 404 from the server.
        Return "404"
    End Function

    ''' <summary>
    ''' Same request flow as GetHttpWebRequestStatusCode, but returns the server's status text, such
    ''' as "OK", instead of the number.
    ''' </summary>
    Private Function GetHttpWebRequestStatusDescription(ByVal strUrl As String) As String
        Try
            Dim request As HttpWebRequest = CType(WebRequest.Create(strUrl), HttpWebRequest)
            Dim response As HttpWebResponse = Nothing
            Try
                response = CType(request.GetResponse(), HttpWebResponse)
                Return response.StatusDescription
            Catch ex As WebException
                ' A missing response makes this line throw, and the outer Catch turns that into
                ' "Not Found".
                Return CType(ex.Response, HttpWebResponse).StatusDescription
            Finally
                If response IsNot Nothing Then
                    response.Close()
                End If
            End Try
        Catch
        End Try
        Return "Not Found"
    End Function

    ''' <summary>
    ''' Computes a check digit over the digits of strNumber. strOption "0" returns the digit alone,
    ''' "1" returns strNumber with the digit appended, and any other option returns "".
    ''' </summary>
    Private Function MF_CheckDigit(ByVal strNumber As String,
                                   ByVal strOption As String) As String
        Try
            Dim aryNumbers As New List(Of Integer)
            ' Digits are gathered from the rightmost character leftwards and any non-digit
            ' character is skipped, so "12-3" is read as 3, 2, 1.
            For i As Integer = strNumber.Length - 1 To 0 Step -1
                If IsNumeric(strNumber.Substring(i, 1)) Then
                    aryNumbers.Add(Integer.Parse(strNumber.Substring(i, 1)))
                End If
            Next
            Dim intTotal As Integer = 0
            ' intMult is set to 2 here and not changed in the loop, so each digit is doubled.
            Dim intMult As Integer = 2
            Dim intRes As Integer
            For Each number As Integer In aryNumbers
                intRes = number * intMult
                ' A two-digit product is reduced to the sum of its digits: 7 * 2 = 14 counts as 1
                ' + 4 = 5. A doubled digit is at most 18, so there is no three-digit case.
                If intRes.ToString.Length = 2 Then
                    intTotal += Integer.Parse(intRes.ToString.Substring(0, 1)) + Integer.Parse(intRes.ToString.Substring(1, 1))
                Else
                    intTotal += number * intMult
                End If
            Next

            Select Case strOption
                Case "0"
                    ' The check digit is the distance up to the next multiple of ten. For "123"
                    ' the doubled digits 6, 4, 2 sum to 12, 12 Mod 10 is 2, and Int(12 / 10) * 10
                    ' + 10 - 12 = 8. Option "0" then gives "8" and option "1" gives "1238"; a
                    ' total already divisible by ten gives "0".
                    If (intTotal Mod 10) > 0 Then
                        Return (Int(intTotal / 10) * 10 + 10 - intTotal).ToString
                    Else
                        Return "0"
                    End If
                Case "1"
                    If (intTotal Mod 10) > 0 Then
                        Return strNumber & (Int(intTotal / 10) * 10 + 10 - intTotal).ToString
                    Else
                        Return strNumber & "0"
                    End If
                Case Else
                    Return ""
            End Select
        Catch ex As Exception
            LogMessage(">>> ERROR in CheckDigit: " & ex.Message, LogMessageEnum.eError, True)
            ' Failure returns this marker rather than "", so a caller can tell an error apart from
            ' an unknown option.
            Return "**ERROR**"
        End Try
    End Function

    ''' <summary>
    ''' Maps the short interval codes used in function arguments to DateInterval values. The match
    ''' is case-sensitive: "M" is month and "m" minute, "d" is day and "dd" day of year, "w" is
    ''' weekday and "ww" week of year.
    ''' </summary>
    Private Function GetDateInterval(ByVal strData As String) As DateInterval
        Select Case strData
            Case "yyyy", "y" : Return DateInterval.Year
            Case "q" : Return DateInterval.Quarter
            Case "M" : Return DateInterval.Month
            Case "d" : Return DateInterval.Day
            Case "dd" : Return DateInterval.DayOfYear
            Case "ww" : Return DateInterval.WeekOfYear
            Case "w" : Return DateInterval.Weekday
            Case "h" : Return DateInterval.Hour
            Case "m" : Return DateInterval.Minute
            Case "s" : Return DateInterval.Second
            ' An unlisted code reaches the end without a Return, so the function yields the enum's
            ' zero value, DateInterval.Year.
            Case Else
        End Select
    End Function

    Public Function GetWeekNumber(dtPassed As Date) As Integer
        Return WeekNumber(dtPassed)
    End Function

    ''' <summary>
    ''' Computes a week number from the day of the year and the weekday of 1 January. It rounds a
    ''' day count into weeks, then corrects the result at both ends of the year. The traces below
    ''' show weeks running Monday to Sunday.
    ''' </summary>
    Public Function WeekNumber(ByVal InDate As Date) As Integer
        Dim intYear As Integer
        Dim intWeek As Integer
        Dim intDays As Integer
        Dim intFirstWeekDays As Integer
        Dim intFirstDayOfTheYear As Integer
        Dim intLastDayOfTheYear As Integer
        Dim blnThursdayOrWednesday As Boolean
        Dim dblWeeks As Integer

        intDays = Days(InDate)
        ' Weekday with Sunday as the first day gives 1 to 7, so after subtracting 1 the value runs
        ' from 0 for Sunday to 6 for Saturday, and 4 means Thursday.
        intFirstDayOfTheYear = Weekday(DateSerial(Year(InDate), 1, 1), FirstDayOfWeek.Sunday) - 1   'DayNumber for the first day of the year
        intLastDayOfTheYear = Weekday(DateSerial(Year(InDate), 12, 31), FirstDayOfWeek.Sunday) - 1   'DayNumber for the last day of the year
        ' For a year starting on a Thursday this is 7 - (4 - 1) = 4 days, Thursday to Sunday.
        intFirstWeekDays = 7 - (intFirstDayOfTheYear - 1)         'Number of days in the first week
        'Check necessary to determine the methode to be used to determine the week number.
        If intFirstDayOfTheYear = 4 Or intLastDayOfTheYear = 4 Then
            blnThursdayOrWednesday = True
        Else
            blnThursdayOrWednesday = False
        End If
        ' CInt rounds to the nearest integer. The numerator is whole and 7 is odd, so the quotient
        ' is never exactly halfway and no tie rule applies; Fix on the result changes nothing. For
        ' a year starting on a Thursday, day 1 gives (1 - 4 - 4) / 7 = -1, so week -1 + 2 = 1. Day
        ' 5, the first Monday, gives -3 / 7, which rounds to 0, so week 2.
        dblWeeks = CInt((intDays - intFirstWeekDays - 4) / 7)    'Number of days / 7
        If intFirstWeekDays >= 4 Then    ' if >= THU then add 2
            intWeek = Fix(dblWeeks) + 2  ' else add only 1  
        Else
            intWeek = Fix(dblWeeks) + 1
        End If
        If intWeek > 52 And Not blnThursdayOrWednesday Then
            intWeek = 1
        End If
        ' For a year starting on a Friday, intFirstWeekDays is 3. Day 1 then gives (1 - 3 - 4) / 7
        ' = -0.86, rounded to -1, plus 1 is 0, so the date takes the week number of 31 December of
        ' the previous year through one recursive call.
        If intWeek = 0 Then     'If the week is 0 then get the last week of the last year
            intWeek = WeekNumber(DateSerial(Year(InDate) - 1, 12, 31))
        End If
        WeekNumber = intWeek
    End Function

    ''' <summary>
    ''' DateSerial(year, 1, 0) resolves to 31 December of the year before, so the day difference is
    ''' 1 for 1 January and 365 or 366 for 31 December.
    ''' </summary>
    Public Function Days(ByVal DayNo As Date) As Integer
        'returns the number of the days since the begining of the current year
        Days = DateDiff(DateInterval.Day, DateSerial(Year(DayNo), 1, 0), DayNo, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
    End Function

    ''' <summary>
    ''' Dispatches one function name to its implementation and returns the result as text. The
    ''' meaning of strData1 to strData4 depends on the function, and strVarName is used only by
    ''' RegExpReplaceGroup. Names are matched exactly, including letter case.
    ''' </summary>
    Private Function ProcesFunction(ByVal strFunction As String,
                                    ByVal strData1 As String,
                                    ByVal strData2 As String,
                                    ByVal strData3 As String,
                                    ByVal strData4 As String,
                                    ByVal strVarName As String) As String

        Try
            Select Case strFunction
                Case "InitVariable" : Return strData1 ' sets the contant value
                ' Double.Parse and ToString both use the current culture, so inputs and results
                ' use the system decimal separator that GetSystemDecimalSign reports. Text that
                ' does not parse throws, and the function answers "".
                Case "Add" : Return (Double.Parse(strData1) + Double.Parse(strData2)).ToString
                Case "CreateHash" : Return lCreateHash(strData1)
                Case "DateAdd"
                    Dim dtDate As Date
                    ' A date argument may carry its own format in square brackets after the value.
                    ' The first pattern keeps the text inside the brackets as the format and the
                    ' second keeps the text before the opening bracket, trimmed, as the value; the
                    ' pair is then parsed with invariant culture.
                    If strData1.Contains("[") Then
                        Dim strFmt1 = Regex.Replace(strData1, ".+\[(.+)\]", "$1")
                        dtDate = Date.ParseExact(Regex.Replace(strData1, "(.+)\[.+", "$1").Trim, strFmt1, System.Globalization.DateTimeFormatInfo.InvariantInfo)
                    Else
                        ' Without brackets the text is converted by CType, which follows the
                        ' current culture's date rules.
                        dtDate = CType(strData1, Date)
                    End If
                    ' strData2 is an interval code for GetDateInterval and strData3 the amount to
                    ' add, which may be negative. An empty strData4 gives dd-MM-yyyy output, "ww"
                    ' gives a week number, and anything else is passed to Format as the date
                    ' pattern.
                    If strData4 = "" Then
                        Return DateAdd(GetDateInterval(strData2), Double.Parse(strData3), dtDate).ToString("dd-MM-yyyy")
                    Else
                        If strData4 = "ww" Then
                            Return GetWeekNumber(DateAdd(GetDateInterval(strData2), Double.Parse(strData3), dtDate)).ToString
                        End If
                        Return Format(DateAdd(GetDateInterval(strData2), Double.Parse(strData3), dtDate), strData4)
                    End If
                Case "DateTimeDiff"
                    Dim dtFrom As Date
                    Dim dtTo As Date
                    If strData1.Contains("[") Then
                        Dim strFmt1 = Regex.Replace(strData1, ".+\[(.+)\]", "$1")
                        dtFrom = Date.ParseExact(Regex.Replace(strData1, "(.+)\[.+", "$1").Trim, strFmt1, System.Globalization.DateTimeFormatInfo.InvariantInfo)
                    Else
                        dtFrom = CType(strData1, Date)
                    End If
                    If strData2.Contains("[") Then
                        Dim strFmt2 = Regex.Replace(strData2, ".+\[(.+)\]", "$1")
                        dtTo = Date.ParseExact(Regex.Replace(strData2, "(.+)\[.+", "$1").Trim, strFmt2, System.Globalization.DateTimeFormatInfo.InvariantInfo)
                    Else
                        dtTo = CType(strData2, Date)
                    End If

                    ' DateDiff counts interval boundaries crossed, not whole elapsed units: two
                    ' times a minute apart on either side of midnight give 1 for "d". Weeks are
                    ' counted from Sunday.
                    Dim lngDiff As Long = DateDiff(GetDateInterval(strData3), dtFrom, dtTo, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
                    Return lngDiff.ToString
                Case "DateTimeFormat"
                    Dim dtDate As Date
                    If strData1.Contains("[") Then
                        Dim strFmt1 = Regex.Replace(strData1, ".+\[(.+)\]", "$1")
                        dtDate = Date.ParseExact(Regex.Replace(strData1, "(.+)\[.+", "$1").Trim, strFmt1, System.Globalization.DateTimeFormatInfo.InvariantInfo)
                    Else
                        dtDate = CType(strData1, Date)
                    End If
                    Select Case strData2
                        ' DayOfWeek numbers Sunday as 0; that case is mapped to 7, giving Monday 1
                        ' through Sunday 7.
                        Case "w" : Dim intDoW As Integer = dtDate.DayOfWeek : If intDoW = 0 Then Return "7" Else Return CInt(dtDate.DayOfWeek).ToString
                        Case "ww" : Return GetWeekNumber(dtDate).ToString
                        ' Any other code is a .NET date format string applied with the current
                        ' culture.
                        Case Else : Return dtDate.ToString(strData2)
                    End Select

                Case "Divide" : Return (Double.Parse(strData1) / Double.Parse(strData2)).ToString
                Case "ExtractStringFromFile" : Return lExtractStringFromFile(strData1,
                                                                             strData2,
                                                                             strData3,
                                                                             strData4)
                ' strData1 is a 1-based start position, strData2 the text to find and strData3 the
                ' text searched. The answer is 1-based, and not found gives -1 + 1 = "0": start
                ' "1", find "c" in "abcd" gives "3".
                Case "FindString" : Return (strData3.IndexOf(strData2, Integer.Parse(strData1) - 1) + 1).ToString
                Case "GetComputerName" : Return SystemInformation.ComputerName
                Case "GetDefaultPrinter" : Return GetDefaultPrinterName
                Case "GetEnvironVariable" : Return Environment.GetEnvironmentVariable(strData1)
                Case "GetFileContent" : Return GetFileContent(strData1,
                                                              strData2,
                                                              strData3)
                Case "GetFileLine" : Return GetFileLine(strData1, strData2)
                Case "GetFileSize" : Return GetFileSize(strData1)
                Case "GetFileTotalLines" : Return GetFileTotalLines(strData1)
                Case "GetPDFPageCount" : Return GetPDFPageCount(strData1)
                Case "GetPSInfo" : Return GetPSinfo(strData1, strData2)
                ' An unset TEMP variable yields Nothing, which RunSetVariable turns into "".
                Case "GetTempDirectory" : Return Environment.GetEnvironmentVariable("TEMP")
                Case "GetUptimeMinutes" : Return GetUptimeMinutes()
                Case "GetUserName" : Return GetUserName()
                Case "Int" : Return Int(Double.Parse(strData1)).ToString
                Case "LowerCase" : Return strData1.ToLower
                Case "Multiply" : Return (Double.Parse(strData1) * Double.Parse(strData2)).ToString
                Case "RandomKey" : Return RandomKey(strData1, strData2)
                Case "RegExpReplace" : Return RegExpReplace(strData1, strData2, strData3, strData4)
                ' RegExpReplaceGroup saves its results directly under numbered variables, and this
                ' returns the marker that tells RunSetVariable to skip its own save.
                Case "RegExpReplaceGroup" : RegExpReplaceGroup(strData1, strData2, strData3, strData4, strVarName) : Return "$$$NoSet$$$"
                Case "RegExpTest" : Return RegExpTest(strData1, strData2, strData3)
                Case "ReplaceChar" : Return ReplaceChar(strData1, strData2, strData3)
                Case "ReplaceSpace" : Return ReplaceSpace(strData1, strData2)
                Case "ReplaceString" : Return ReplaceString(strData1, strData2, strData3)
                Case "StringLength" : Return strData1.Length.ToString
                Case "StripChar" : Return StripChar(strData1, strData2)
                ' strData1 is a 1-based start and strData2 a length over strData3: start "2",
                ' length "3" on "abcdef" gives "bcd". A range past the end throws, and the
                ' function answers "".
                Case "SubString" : Return strData3.Substring(Integer.Parse(strData1) - 1, Integer.Parse(strData2))
                Case "Subtract" : Return (Double.Parse(strData1) - Double.Parse(strData2)).ToString
                Case "TrimString" : Return strData1.Trim
                Case "UpperCase" : Return strData1.ToUpper
                Case "TrialKeyExp" : Return lTrialKeyExp()
                Case "DirectoryGetCreationTime" : Return DirectoryGetCreationTime(strData1)
                Case "DirectoryGetLastAccessTime" : Return DirectoryGetLastAccessTime(strData1)
                Case "DirectoryGetLastWriteTime" : Return DirectoryGetLastWriteTime(strData1)
                Case "FileGetCreationTime" : Return FileGetCreationTime(strData1)
                Case "FileGetLastAccessTime" : Return FileGetLastAccessTime(strData1)
                Case "FileGetLastWriteTime" : Return FileGetLastWriteTime(strData1)
                ' GetDirectoryNumFiles reports -1 for a missing directory or an error, which
                ' arrives here as the text "-1".
                Case "GetDirectoryNumFiles" : Return GetDirectoryNumFiles(strData1, strData2, strData3).ToString

                ' For memory queries strData1 is the unit letter and strData3 the target machine;
                ' strData2 is not used.
                Case "GetPhysicalMemoryAvailable",
                     "GetPhysicalMemoryTotal",
                     "GetVirtualMemoryAvailable",
                     "GetVirtualMemoryTotal" : Return GetWMIinfo(strData3, strFunction, strData1, "")

                ' Drive queries put the drive name in strData1 and the unit letter in strData2,
                ' with the machine still in strData3.
                Case "GetDriveTotalSpace",
                     "GetDriveFreeSpace",
                     "GetDriveUsedSpace",
                     "GetDriveFormat",
                     "GetDriveType" : Return GetWMIinfo(strData3, strFunction, strData1, strData2)

                Case "GetExcelSheetCellValue" : Return GetExcelSheetCellValue(strData1, strData2, strData3)
                Case "SetExcelSheetCellValue" : Return SetExcelSheetCellValue(strData1, strData2, strData3, strData4)

                ' CChar keeps the first character of strData3 as the pad character. A width at or
                ' below the current length returns strData1 unchanged.
                Case "PadLeft" : Return strData1.PadLeft(Integer.Parse(strData2), CChar(strData3))
                Case "PadRight" : Return strData1.PadRight(Integer.Parse(strData2), CChar(strData3))

                Case "RandomGUID" : Return RandomGUID(strData1)
                Case "GetSystemDecimalSign" : Return Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator

                Case "CheckDigit" : Return MF_CheckDigit(strData1, strData2)

                Case "GetImageResolutionX" : Return GetResolutionX(strData1)
                Case "GetImageResolutionY" : Return GetResolutionY(strData1)
                Case "GetImageSizeX" : Return GetImageSizeX(strData1)
                Case "GetImageSizeY" : Return GetImageSizeY(strData1)

                ' strData1 is the year and strData2 the month number, so a month of "4" gives "30"
                ' for any year.
                Case "DaysInMonth" : Return Date.DaysInMonth(Integer.Parse(strData1), Integer.Parse(strData2)).ToString
                Case "LastDayInMonth"
                    ' The month is padded to two digits so the dd-MM-yyyy pattern accepts "3" as
                    ' "03". The answer is the DayOfWeek enum name of the month's last day, such as
                    ' "Sunday", whatever the culture.
                    Dim dt1 As Date = Date.ParseExact("01-" & strData2.PadLeft(2, "0"c) & "-" & strData1, "dd-MM-yyyy", System.Globalization.DateTimeFormatInfo.InvariantInfo)
                    Dim dtDate As Date = New DateTime(dt1.Year, dt1.Month, DateTime.DaysInMonth(dt1.Year, dt1.Month))
                    Return dtDate.DayOfWeek.ToString

                Case "GetXPathData" : Return GetXPathData(strData1, strData2, False)
                Case "GetXPathCount" : Return GetXPathData(strData1, strData2, True)
                ' Cuts the detected encoding's type name down to its short form:
                ' System.Text.UTF8Encoding becomes UTF8. A name that does not fit the pattern is
                ' returned unchanged.
                Case "GetEncoding" : Return Regex.Replace(GetEncoding("AUTODETECT", strData1).ToString, ".+\..+\.(.+)encoding", "$1", RegexOptions.IgnoreCase)
                Case "ConvertUnixDateTime" : Return ConvertUnixDateTime(strData1, strData2, strData3)

                Case "CreateSha1Hash" : Return CreateShaHash("SHA1", strData1, strData2, strData3)
                Case "CreateSha256Hash" : Return CreateShaHash("SHA256", strData1, strData2, strData3)
                Case "CreateSha384Hash" : Return CreateShaHash("SHA384", strData1, strData2, strData3)
                Case "CreateSha512Hash" : Return CreateShaHash("SHA512", strData1, strData2, strData3)

                Case "GetHttpWebRequestStatusCode" : Return GetHttpWebRequestStatusCode(strData1)
                Case "GetHttpWebRequestStatusDescription" : Return GetHttpWebRequestStatusDescription(strData1)

                Case "AwsGlacierJobStatus" : Return AwsGlacierJobStatus(strData1, strData2, strData3)

                ' The key-file path is trimmed; the encrypted text is passed as given.
                Case "DecryptAesPassword" : Return DecryptAesPassword(strData1.Trim, strData2)

                Case "GetFileNameFromPath" : Return GetFileNameFromPath(strData1.Trim)
                Case "GetDirectoryNameFromPath" : Return GetDirectoryNameFromPath(strData1.Trim)

                Case "GetCpuLoad" : Return GetCpuLoad()

                ' An unknown name is logged as a warning and answers "", which RunSetVariable
                ' still saves to the destination.
                Case Else : LogMessage(">>> WARNING: unknown operator: " & strFunction, LogMessageEnum.eWarning, True) : Return ""
            End Select

        Catch ex As Exception
            ' Parse errors, out-of-range positions and helper exceptions that escape their own
            ' handlers all end here and produce "".
            LogMessage(">>> ERROR in ProcesFunction: " & ex.Message, LogMessageEnum.eError, True)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Returns the total processor load as a whole percentage. A rate counter's first NextValue has
    ''' no earlier sample to compare with and reads 0, so a second sample is taken after 1.5
    ''' seconds; the call blocks for that long.
    ''' </summary>
    Private Function GetCpuLoad() As String
        Try
            ' Determine CPU load
            Using cpuCounter As New PerformanceCounter("Processor", "% Processor Time", "_Total")
                cpuCounter.NextValue()
                Threading.Thread.Sleep(1500)
                Return Int(cpuCounter.NextValue()).ToString
            End Using
        Catch ex As Exception
            LogMessage(">>> ERROR in GetCpuLoad: " & ex.Message, LogMessageEnum.eError, True)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Returns the last path segment, "report.txt" from "C:\data\report.txt"; an exception answers
    ''' "".
    ''' </summary>
    Private Function GetFileNameFromPath(ByVal strFullPath As String) As String
        Try
            Return System.IO.Path.GetFileName(strFullPath)
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Returns the path without its last segment, "C:\data" for "C:\data\report.txt". For a root
    ''' such as "C:\" the framework returns Nothing, which RunSetVariable turns into "".
    ''' </summary>
    Private Function GetDirectoryNameFromPath(ByVal strFullPath As String) As String
        Try
            Return System.IO.Path.GetDirectoryName(strFullPath)
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' strConnectInfo is "accessKey@secretKey@region", so none of the fields may contain "@".
    ''' The region text must equal a RegionEndpoint's ToString or system name. When no region matches, the
    ''' function returns "" without a log entry.
    ''' </summary>
    Private Function AwsGlacierJobStatus(ByVal strConnectInfo As String,
                                         ByVal strVault As String,
                                         ByVal strJobID As String) As String
        Try
            Dim awsRegion As Amazon.RegionEndpoint = Nothing
            ' Tries each endpoint the SDK knows and takes the first whose display text or system
            ' name, such as us-east-1, equals the third @-separated part.
            For Each endpoint In Amazon.RegionEndpoint.EnumerableAllRegions
                If endpoint.ToString = strConnectInfo.Split("@"c)(2) OrElse endpoint.SystemName = strConnectInfo.Split("@"c)(2) Then
                    awsRegion = endpoint
                    Exit For
                End If
            Next

            If awsRegion IsNot Nothing Then
                ' The first two @-separated parts are the access key and the secret key. Connect
                ' info with fewer than three parts throws, is logged and answers "".
                Using clientConfig As New AmazonGlacierClient(strConnectInfo.Split("@"c)(0), strConnectInfo.Split("@"c)(1), awsRegion)
                    Dim describeJobRequest As New DescribeJobRequest With {.VaultName = strVault, .JobId = strJobID}
                    ' DescribeJob returns the job description, and its status code text is one of
                    ' InProgress, Succeeded or Failed.
                    Return clientConfig.DescribeJob(describeJobRequest).StatusCode.ToString()
                End Using
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in AwsGlacierJobStatus: " & ex.Message, LogMessageEnum.eError, True)
        End Try

        Return ""
    End Function

    ''' <summary>
    ''' Converts a Unix timestamp to formatted text. d1 is the count, d2 "s" reads it as seconds and
    ''' "m" as milliseconds in either case, and d3 is the pattern for Format; any other unit answers
    ''' "". No time-zone conversion is applied: d1 "86400" with "s" is one day after the start of
    ''' 1970 in UTC.
    ''' </summary>
    Private Function ConvertUnixDateTime(ByVal d1 As String,
                                         ByVal d2 As String,
                                         ByVal d3 As String) As String
        Try
            Dim secs As Double = Double.Parse(d1)
            Dim d = New DateTime(1970, 1, 1, 0, 0, 0, 0)
            Select Case d2
                Case "s", "S" : Return Format(d.AddSeconds(secs), d3)
                Case "m", "M" : Return Format(d.AddMilliseconds(secs), d3)
            End Select
        Catch ex As Exception
            LogMessage(">>> ERROR in ConvertUnixDateTime: " & ex.Message, LogMessageEnum.eError, True)
        End Try

        Return ""
    End Function

    Private Function GetXPathData(ByVal strXMLfile As String,
                                  ByVal strQuery As String,
                                  ByVal bCount As Boolean) As String
        Try
            Dim q As Integer
            Dim doc As New XmlDocument()
            ' Without a resolver the loader does not fetch external DTDs or entities the document
            ' refers to.
            doc.XmlResolver = Nothing
            doc.Load(strXMLfile)

            Dim navigator As XPath.XPathNavigator = doc.CreateNavigator()
            Dim manager As New XmlNamespaceManager(navigator.NameTable)
            ' Collects namespace declarations whose URI is not already in scope on the element's
            ' parent, and registers them on the manager so strQuery can use their prefixes.
            For Each ns As XPath.XPathNavigator In navigator.Select("//namespace::*[not(. = ../../namespace::*)]", manager)
                If ns.LocalName = "" Then
                    ' The default namespace has no prefix, so it is registered as "ns"; queries
                    ' must then write elements in that namespace as ns:name, for example
                    ' //ns:item.
                    manager.AddNamespace("ns", ns.Value) 'called for the default namespace
                Else
                    manager.AddNamespace(ns.LocalName, ns.Value)
                End If
            Next

            If bCount Then
                ' With bCount the answer is the number of matching nodes, "0" for none.
                q = navigator.Select(strQuery, manager).Count
                Return q.ToString
            Else
                ' Otherwise the string value of the first match is returned, which for an element
                ' is all of its descendant text run together; no match gives "".
                For Each nav As XPath.XPathNavigator In navigator.Select(strQuery, manager)
                    Return nav.Value
                Next
            End If

        Catch ex As Exception
            LogMessage(">>> ERROR in GetXPathData: " & ex.Message, LogMessageEnum.eError, True)
        End Try

        Return ""
    End Function

    ''' <summary>
    ''' Reads the horizontal resolution of an image file through the GdPicture library. The license
    ''' key is registered on every call before loading. The Finally block releases the loaded image,
    ''' asks the library to release all of its images and disposes the imaging object, after the
    ''' return value has been converted to text.
    ''' </summary>
    Private Function GetResolutionX(ByVal strImagefile As String) As String
        Dim imageID As Integer
        Dim myGdPictureImaging As New GdPicture14.GdPictureImaging
        Try
            Dim myLicenceManager As New GdPicture14.LicenseManager
            myLicenceManager.RegisterKEY(ReadSerial("GdPictureSDK_PDF"))
            imageID = myGdPictureImaging.CreateGdPictureImageFromFile(strImagefile)
            Return myGdPictureImaging.GetHorizontalResolution(imageID).ToString

        Catch ex As Exception
            LogMessage(">>> ERROR in GetResolutionX: " & ex.Message, LogMessageEnum.eError, True)
            Return ""
        Finally
            myGdPictureImaging.ReleaseGdPictureImage(imageID)
            GdPicture14.GdPictureDocumentUtilities.ReleaseAllGdPictureImages()
            myGdPictureImaging.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Same load, read and release sequence as GetResolutionX, returning the vertical resolution.
    ''' </summary>
    Private Function GetResolutionY(ByVal strImagefile As String) As String
        Dim imageID As Integer
        Dim myGdPictureImaging As New GdPicture14.GdPictureImaging
        Try
            Dim myLicenceManager As New GdPicture14.LicenseManager
            myLicenceManager.RegisterKEY(ReadSerial("GdPictureSDK_PDF"))
            imageID = myGdPictureImaging.CreateGdPictureImageFromFile(strImagefile)
            Return myGdPictureImaging.GetVerticalResolution(imageID).ToString

        Catch ex As Exception
            LogMessage(">>> ERROR in GetResolutionY: " & ex.Message, LogMessageEnum.eError, True)
            Return ""
        Finally
            myGdPictureImaging.ReleaseGdPictureImage(imageID)
            GdPicture14.GdPictureDocumentUtilities.ReleaseAllGdPictureImages()
            myGdPictureImaging.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Same load, read and release sequence as GetResolutionX, returning the image width.
    ''' </summary>
    Private Function GetImageSizeX(ByVal strImagefile As String) As String
        Dim imageID As Integer
        Dim myGdPictureImaging As New GdPicture14.GdPictureImaging
        Try
            Dim myLicenceManager As New GdPicture14.LicenseManager
            myLicenceManager.RegisterKEY(ReadSerial("GdPictureSDK_PDF"))
            imageID = myGdPictureImaging.CreateGdPictureImageFromFile(strImagefile)
            Return myGdPictureImaging.GetWidth(imageID).ToString

        Catch ex As Exception
            LogMessage(">>> ERROR in GetImageSizeX: " & ex.Message, LogMessageEnum.eError, True)
            Return ""
        Finally
            myGdPictureImaging.ReleaseGdPictureImage(imageID)
            GdPicture14.GdPictureDocumentUtilities.ReleaseAllGdPictureImages()
            myGdPictureImaging.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Same load, read and release sequence as GetResolutionX, returning the image height.
    ''' </summary>
    Private Function GetImageSizeY(ByVal strImagefile As String) As String
        Dim imageID As Integer
        Dim myGdPictureImaging As New GdPicture14.GdPictureImaging
        Try
            Dim myLicenceManager As New GdPicture14.LicenseManager
            myLicenceManager.RegisterKEY(ReadSerial("GdPictureSDK_PDF"))
            imageID = myGdPictureImaging.CreateGdPictureImageFromFile(strImagefile)
            Return myGdPictureImaging.GetHeight(imageID).ToString

        Catch ex As Exception
            LogMessage(">>> ERROR in GetImageSizeY: " & ex.Message, LogMessageEnum.eError, True)
            Return ""
        Finally
            myGdPictureImaging.ReleaseGdPictureImage(imageID)
            GdPicture14.GdPictureDocumentUtilities.ReleaseAllGdPictureImages()
            myGdPictureImaging.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Prepares a value for a single-quoted WQL literal. Backslashes are doubled first and quotes
    ''' escaped afterwards, so the backslash added before a quote is not doubled again: a'b\c
    ''' becomes a\'b\\c, and Nothing becomes "".
    ''' </summary>
    Private Function EscapeWql(ByVal strValue As String) As String
        Return If(strValue, "").Replace("\", "\\").Replace("'", "\'")
    End Function

    ''' <summary>
    ''' Queries Windows Management Instrumentation for memory or drive figures on the local machine
    ''' or a remote one. strInfo chooses the query, and strData1 and strData2 carry the unit or
    ''' drive name. A connection or query failure, or a query with no rows, answers "".
    ''' </summary>
    Private Function GetWMIinfo(ByVal strComputername As String,
                                ByVal strInfo As String,
                                ByVal strData1 As String,
                                ByVal strData2 As String) As String

        Try
            ' An empty machine name means the local computer, written "." in the scope path.
            If strComputername = "" Then strComputername = "."
            Dim strUser As String = ""
            Dim strPassword As String = ""
            Dim objManagementScope As ManagementScope

            If strComputername.Contains("@") Then
                ' A machine written as user:password@host supplies credentials. The greedy groups
                ' split at the last @ and at the last colon before it, so "admin:pw@server" gives
                ' admin, pw and server.
                strUser = Regex.Replace(strComputername, "(.+):(.+)@(.+)", "$1")
                strPassword = Regex.Replace(strComputername, "(.+):(.+)@(.+)", "$2")
                strComputername = Regex.Replace(strComputername, "(.+):(.+)@(.+)", "$3")
                Dim objConnectionOptions As New ConnectionOptions With {.Username = strUser,
                                                                        .Password = strPassword}
                objManagementScope = New ManagementScope("\\" & strComputername & "\root\cimv2", objConnectionOptions)
            Else
                objManagementScope = New ManagementScope("\\" & strComputername & "\root\cimv2")
            End If

            ' Connecting before any query turns bad credentials or an unreachable host into an
            ' exception that the Catch below logs.
            objManagementScope.Connect()

            Select Case strInfo

                ' memory
                Case "GetPhysicalMemoryAvailable"
                    ' FreePhysicalMemory is reported in kilobytes, so "M" divides by 1024 once and
                    ' 4194304 KB gives "4096". CLng rounds to the nearest whole number. Without a
                    ' recognised unit the raw kilobyte value is returned, and only the first row
                    ' is read.
                    Dim objObjectQuery As New ObjectQuery("SELECT FreePhysicalMemory FROM Win32_OperatingSystem")
                    Dim objObjectSearcher As New ManagementObjectSearcher(objManagementScope, objObjectQuery)
                    For Each ob As ManagementObject In objObjectSearcher.Get
                        Select Case strData1.ToUpper
                            Case "M" : Return CLng(CLng(ob("FreePhysicalMemory")) / 1024).ToString
                            Case "G" : Return CLng(CLng(ob("FreePhysicalMemory")) / 1024 / 1024).ToString
                            Case "T" : Return CLng(CLng(ob("FreePhysicalMemory")) / 1024 / 1024 / 1024).ToString
                            Case Else : Return ob("FreePhysicalMemory").ToString
                        End Select
                    Next

                Case "GetPhysicalMemoryTotal"
                    ' TotalPhysicalMemory is in bytes, so each unit here divides by 1024 one more
                    ' time than the free-memory branch: 8589934592 bytes with "G" gives "8".
                    Dim objObjectQuery As New ObjectQuery("SELECT TotalPhysicalMemory FROM Win32_ComputerSystem")
                    Dim objObjectSearcher As New ManagementObjectSearcher(objManagementScope, objObjectQuery)
                    For Each ob As ManagementObject In objObjectSearcher.Get
                        Select Case strData1.ToUpper
                            Case "M" : Return CLng(CLng(ob("TotalPhysicalMemory")) / 1024 / 1024).ToString
                            Case "G" : Return CLng(CLng(ob("TotalPhysicalMemory")) / 1024 / 1024 / 1024).ToString
                            Case "T" : Return CLng(CLng(ob("TotalPhysicalMemory")) / 1024 / 1024 / 1024 / 1024).ToString
                            Case Else : Return ob("TotalPhysicalMemory").ToString
                        End Select
                    Next

                Case "GetVirtualMemoryAvailable"
                    ' FreeVirtualMemory is in kilobytes like FreePhysicalMemory, so the same
                    ' divisors apply.
                    Dim objObjectQuery As New ObjectQuery("SELECT FreeVirtualMemory FROM Win32_OperatingSystem")
                    Dim objObjectSearcher As New ManagementObjectSearcher(objManagementScope, objObjectQuery)
                    For Each ob As ManagementObject In objObjectSearcher.Get
                        Select Case strData1.ToUpper
                            Case "M" : Return CLng(CLng(ob("FreeVirtualMemory")) / 1024).ToString
                            Case "G" : Return CLng(CLng(ob("FreeVirtualMemory")) / 1024 / 1024).ToString
                            Case "T" : Return CLng(CLng(ob("FreeVirtualMemory")) / 1024 / 1024 / 1024).ToString
                            Case Else : Return ob("FreeVirtualMemory").ToString
                        End Select
                    Next

                Case "GetVirtualMemoryTotal"
                    ' TotalVirtualMemorySize is also in kilobytes, so the divisors match the
                    ' free-memory branches.
                    Dim objObjectQuery As New ObjectQuery("SELECT TotalVirtualMemorySize FROM Win32_OperatingSystem")
                    Dim objObjectSearcher As New ManagementObjectSearcher(objManagementScope, objObjectQuery)
                    For Each ob As ManagementObject In objObjectSearcher.Get
                        Select Case strData1.ToUpper
                            Case "M" : Return CLng(CLng(ob("TotalVirtualMemorySize")) / 1024).ToString
                            Case "G" : Return CLng(CLng(ob("TotalVirtualMemorySize")) / 1024 / 1024).ToString
                            Case "T" : Return CLng(CLng(ob("TotalVirtualMemorySize")) / 1024 / 1024 / 1024).ToString
                            Case Else : Return ob("TotalVirtualMemorySize").ToString
                        End Select
                    Next

                ' storage
                Case "GetDriveTotalSpace"
                    ' Size and FreeSpace are in bytes, which is why drive queries also accept "K"
                    ' for kilobytes. The drive name is matched as written, such as "C:", and a
                    ' name with no row answers "".
                    Dim objObjectQuery As New ObjectQuery("SELECT Size FROM Win32_LogicalDisk WHERE NAME='" & EscapeWql(strData1) & "'")
                    Dim objObjectSearcher As New ManagementObjectSearcher(objManagementScope, objObjectQuery)
                    For Each ob As ManagementObject In objObjectSearcher.Get
                        Select Case strData2.ToUpper
                            Case "K" : Return CLng(CLng(ob("Size")) / 1024).ToString
                            Case "M" : Return CLng(CLng(ob("Size")) / 1024 / 1024).ToString
                            Case "G" : Return CLng(CLng(ob("Size")) / 1024 / 1024 / 1024).ToString
                            Case "T" : Return CLng(CLng(ob("Size")) / 1024 / 1024 / 1024 / 1024).ToString
                            Case Else : Return ob("Size").ToString
                        End Select
                    Next

                Case "GetDriveFreeSpace"
                    Dim objObjectQuery As New ObjectQuery("SELECT FreeSpace FROM Win32_LogicalDisk WHERE NAME='" & EscapeWql(strData1) & "'")
                    Dim objObjectSearcher As New ManagementObjectSearcher(objManagementScope, objObjectQuery)
                    For Each ob As ManagementObject In objObjectSearcher.Get
                        Select Case strData2.ToUpper
                            Case "K" : Return CLng(CLng(ob("FreeSpace")) / 1024).ToString
                            Case "M" : Return CLng(CLng(ob("FreeSpace")) / 1024 / 1024).ToString
                            Case "G" : Return CLng(CLng(ob("FreeSpace")) / 1024 / 1024 / 1024).ToString
                            Case "T" : Return CLng(CLng(ob("FreeSpace")) / 1024 / 1024 / 1024 / 1024).ToString
                            Case Else : Return ob("FreeSpace").ToString
                        End Select
                    Next

                Case "GetDriveUsedSpace"
                    ' Used space is Size minus FreeSpace, computed before the unit division.
                    Dim objObjectQuery As New ObjectQuery("SELECT Size,FreeSpace FROM Win32_LogicalDisk WHERE NAME='" & EscapeWql(strData1) & "'")
                    Dim objObjectSearcher As New ManagementObjectSearcher(objManagementScope, objObjectQuery)
                    For Each ob As ManagementObject In objObjectSearcher.Get
                        Select Case strData2.ToUpper
                            Case "K" : Return CLng((CLng(ob("Size")) - CLng(ob("FreeSpace"))) / 1024).ToString
                            Case "M" : Return CLng((CLng(ob("Size")) - CLng(ob("FreeSpace"))) / 1024 / 1024).ToString
                            Case "G" : Return CLng((CLng(ob("Size")) - CLng(ob("FreeSpace"))) / 1024 / 1024 / 1024).ToString
                            Case "T" : Return CLng((CLng(ob("Size")) - CLng(ob("FreeSpace"))) / 1024 / 1024 / 1024 / 1024).ToString
                            Case Else : Return (CLng(ob("Size")) - CLng(ob("FreeSpace"))).ToString
                        End Select
                    Next

                Case "GetDriveFormat"
                    Dim objObjectQuery As New ObjectQuery("SELECT FileSystem FROM Win32_LogicalDisk WHERE NAME='" & EscapeWql(strData1) & "'")
                    Dim objObjectSearcher As New ManagementObjectSearcher(objManagementScope, objObjectQuery)
                    For Each ob As ManagementObject In objObjectSearcher.Get
                        Return ob("FileSystem").ToString
                    Next

                Case "GetDriveType"
                    Dim objObjectQuery As New ObjectQuery("SELECT DriveType FROM Win32_LogicalDisk WHERE NAME='" & EscapeWql(strData1) & "'")
                    Dim objObjectSearcher As New ManagementObjectSearcher(objManagementScope, objObjectQuery)
                    For Each ob As ManagementObject In objObjectSearcher.Get
                        ' DriveType is returned as the raw numeric code in text form, without
                        ' translation.
                        Return ob("DriveType").ToString
                    Next
            End Select
        Catch ex As Exception
            LogMessage(">>> ERROR in GetWMOinfo: " & ex.Message, LogMessageEnum.eError, True)
        End Try

        Return ""
    End Function

    ''' <summary>
    ''' Returns a new GUID as 36 characters of hex digits and hyphens. Option "1" gives lower case
    ''' and "2" upper case; "3" and "4" are the same wrapped in braces. Any other option answers "".
    ''' </summary>
    Private Function RandomGUID(ByVal strOption As String) As String
        Try
            Select Case strOption
                Case "1" : Return System.Guid.NewGuid().ToString().ToLower
                Case "2" : Return System.Guid.NewGuid().ToString().ToUpper
                Case "3" : Return "{" & System.Guid.NewGuid().ToString().ToLower & "}"
                Case "4" : Return "{" & System.Guid.NewGuid().ToString().ToUpper & "}"
            End Select
        Catch ex As Exception
            LogMessage(">>> ERROR in RandomGUID: " & ex.Message, LogMessageEnum.eError, True)
        End Try

        Return ""
    End Function

    ''' <summary>
    ''' Reads one cell from a sheet through clsExcel; strCell is the cell reference handed to
    ''' ExtractCellData. A workbook that does not open yields "".
    ''' </summary>
    Private Function GetExcelSheetCellValue(ByVal strFile As String,
                                            ByVal strSheet As String,
                                            ByVal strCell As String) As String

        Dim objExcel As New clsExcel
        Dim strResult As String = ""
        Try
            If objExcel.OpenDocument(strFile, strSheet, True, True, False, "", False, "AUTODETECT") Then strResult = objExcel.ExtractCellData(strCell)
            Return strResult
        Catch ex As Exception
            LogMessage(">>> ERROR in GetExcelSheetCellValue: " & ex.Message, LogMessageEnum.eError, True)
            Return ""
        Finally
            objExcel = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Writes one or more cells and saves the workbook. strCell and strValue are parallel lists
    ''' joined by "]#[", for example "A1]#[B2" with "x]#[y", and the counts must match or nothing is
    ''' written. The answer is the return of the last UpdateCellData call, or "0" when opening,
    ''' matching or saving fails.
    ''' </summary>
    Private Function SetExcelSheetCellValue(ByVal strFile As String,
                                            ByVal strSheet As String,
                                            ByVal strCell As String,
                                            ByVal strValue As String) As String

        Dim objExcel As New clsExcel
        Dim strResult As String = "0"
        Try
            If objExcel.OpenDocument(strFile, strSheet, True, False, False, "", False, "AUTODETECT") Then
                ' Split with CompareMethod.Text matches the separator without regard to case, and
                ' a limit of -1 keeps every part.
                Dim aryCells = Split(strCell, "]#[", -1, CompareMethod.Text)
                Dim aryValues = Split(strValue, "]#[", -1, CompareMethod.Text)
                If aryCells.Length = aryValues.Length Then
                    For i As Integer = 0 To aryCells.Length - 1
                        ' An empty cell reference is skipped together with its value, so a
                        ' trailing separator writes nothing.
                        If aryCells(i) <> "" Then
                            LogMessage(" • " & aryCells(i) & "=" & aryValues(i), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                            strResult = objExcel.UpdateCellData(aryCells(i), aryValues(i), "detect")
                        End If
                    Next
                    ' The workbook is saved once after all updates; a failed save sets the answer
                    ' back to "0".
                    If Not objExcel.SaveDocument(strFile) Then LogMessage(">>> ERROR in SetExcelSheetCellValue: Could not save workbook [" & strFile & "]", LogMessageEnum.eError, True) : strResult = "0"
                Else
                    LogMessage(">>> ERROR in SetExcelSheetCellValue: number of cells / number of values mismatch!", LogMessageEnum.eError, True)
                End If
            Else
                LogMessage(">>> ERROR in SetExcelSheetCellValue: Could not open workbook [" & strFile & "]", LogMessageEnum.eError, True)
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in SetExcelSheetCellValue: " & ex.Message, LogMessageEnum.eError, True)
        Finally
            objExcel = Nothing
        End Try
        Return strResult
    End Function

    ''' <summary>
    ''' Counts files matching strFilter, such as *.txt, in strDirectory. strOption "1" includes
    ''' subdirectories and anything else searches the top level only; a missing directory or an
    ''' error answers -1.
    ''' </summary>
    Private Function GetDirectoryNumFiles(ByVal strDirectory As String,
                                          ByVal strFilter As String,
                                          ByVal strOption As String) As Integer
        Try
            If DirectoryExists(strDirectory) Then
                Dim opt As SearchOption
                Select Case strOption
                    Case "1" : opt = SearchOption.AllDirectories
                    Case Else : opt = SearchOption.TopDirectoryOnly
                End Select
                Return Directory.GetFiles(strDirectory, strFilter, opt).Count
            Else
                Return -1
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in GetDirectoryNumFiles: " & ex.Message, LogMessageEnum.eError, True)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Builds a key date on the 20th of a coming month as dd-MM-yyyy text.
    ''' </summary>
    Private Function lTrialKeyExp() As String
        Try

            Dim key As String = "20-" & DateAdd(DateInterval.Month, 1, Now().Date).ToString("MM-yyyy")
            ' If the 20th of next month is under 31 days away, the month after is used instead. On
            ' the 5th of a month the next 20th is more than 31 days off and is kept; on the 25th
            ' it is under 31 days off, so the key moves one month further. CType reads the text
            ' with current-culture rules.
            If DateDiff(DateInterval.Day, Now().Date, CType(key, Date)) < 31 Then key = "20-" & DateAdd(DateInterval.Month, 2, Now().Date).ToString("MM-yyyy")
            Return key

        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Removes every character listed in strData1 from strData2; the text to clean is the second
    ''' argument. "-/" on "12-34/5" gives "12345".
    ''' </summary>
    Private Function StripChar(ByVal strData1 As String,
                               ByVal strData2 As String) As String
        Try
            Dim str As String = strData2
            For intX As Integer = 1 To strData1.Length
                str = Replace(str, strData1.Substring(intX - 1, 1), "")
            Next
            Return str
        Catch ex As Exception
            LogMessage(">>> ERROR in StripChar: " & ex.Message, LogMessageEnum.eError, True)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Replaces each occurrence of strData1 with strData2 inside strData3, using the default
    ''' case-sensitive binary comparison.
    ''' </summary>
    Private Function ReplaceString(ByVal strData1 As String,
                                   ByVal strData2 As String,
                                   ByVal strData3 As String) As String
        Try
            Return Replace(strData3, strData1, strData2)
        Catch ex As Exception
            LogMessage(">>> ERROR in ReplaceString: " & ex.Message, LogMessageEnum.eError, True)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Replaces every space in strData1 with strData2, which may be empty to remove the spaces.
    ''' </summary>
    Private Function ReplaceSpace(ByVal strData1 As String,
                                  ByVal strData2 As String) As String
        Try
            Return Replace(strData1, " ", strData2)
        Catch ex As Exception
            LogMessage(">>> ERROR in ReplaceSpace: " & ex.Message, LogMessageEnum.eError, True)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Replaces each character listed in strData1 with strData2 inside strData3, one listed
    ''' character at a time: "./" with "-" on "a.b/c" gives "a-b-c". Later passes see the output of
    ''' earlier ones, so a listed character inside strData2 may itself be replaced.
    ''' </summary>
    Private Function ReplaceChar(ByVal strData1 As String,
                                 ByVal strData2 As String,
                                 ByVal strData3 As String) As String
        Try
            Dim str As String = strData3
            For intX As Integer = 1 To strData1.Length
                str = Replace(str, strData1.Substring(intX - 1, 1), strData2)
            Next
            Return str
        Catch ex As Exception
            LogMessage(">>> ERROR in ReplaceChar: " & ex.Message, LogMessageEnum.eError, True)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Answers "1" if pattern strData2 matches anywhere in strData1 and "0" if not. strData3
    ''' selects I, M, or IM/MI in any letter case, and other values set no option; an invalid
    ''' pattern answers "".
    ''' </summary>
    Private Function RegExpTest(ByVal strData1 As String,
                                ByVal strData2 As String,
                                ByVal strData3 As String) As String
        Try
            Dim regOptions As RegexOptions = RegexOptions.None
            Select Case strData3.ToUpper
                Case "I" : regOptions = RegexOptions.IgnoreCase
                Case "M" : regOptions = RegexOptions.Multiline
                Case "IM", "MI" : regOptions = RegexOptions.IgnoreCase Or RegexOptions.Multiline
            End Select
            If Regex.IsMatch(strData1, strData2, regOptions) Then Return "1" Else Return "0"
        Catch ex As Exception
            LogMessage(">>> ERROR in RegExpTest: " & ex.Message, LogMessageEnum.eError, True)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Applies Regex.Replace to strData1 with pattern strData2 and replacement strData3, where $1
    ''' and the like refer to groups; strData4 takes the same option letters as RegExpTest.
    ''' </summary>
    Private Function RegExpReplace(ByVal strData1 As String,
                                   ByVal strData2 As String,
                                   ByVal strData3 As String,
                                   ByVal strData4 As String) As String
        Try
            Dim regOptions As RegexOptions = RegexOptions.None
            Select Case strData4.ToUpper
                Case "I" : regOptions = RegexOptions.IgnoreCase
                Case "M" : regOptions = RegexOptions.Multiline
                Case "IM", "MI" : regOptions = RegexOptions.IgnoreCase Or RegexOptions.Multiline
            End Select
            Return Regex.Replace(strData1, strData2, strData3, regOptions)
        Catch ex As Exception
            LogMessage(">>> ERROR in RegExpReplace: " & ex.Message, LogMessageEnum.eError, True)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Runs one replacement per space-separated entry of strData3 and saves each result to its own
    ''' variable, numbered upward from the number at the end of varName. varName "&lt;part1&gt;"
    ''' with strData3 "$1 $2" stores the first result in &lt;part1&gt; and the second in
    ''' &lt;part2&gt;. The targets must already exist, since Save2Variable rejects unknown names.
    ''' </summary>
    Private Sub RegExpReplaceGroup(ByVal strData1 As String,
                                   ByVal strData2 As String,
                                   ByVal strData3 As String,
                                   ByVal strData4 As String,
                                   ByVal varName As String)
        Try
            Dim regOptions As RegexOptions = RegexOptions.None
            Select Case strData4.ToUpper
                Case "I" : regOptions = RegexOptions.IgnoreCase
                Case "M" : regOptions = RegexOptions.Multiline
                Case "IM", "MI" : regOptions = RegexOptions.IgnoreCase Or RegexOptions.Multiline
            End Select
            Dim cnt As Integer = 0
            ' Drops the angle brackets, so "<part1>" becomes "part1".
            Dim result As String = varName.Substring(1, varName.Length - 2)
            ' The three-character suffix is tried first, then two, then one: "part12" fails on
            ' "t12", takes 12 from "12" and leaves "part". A name with no trailing digit is
            ' rejected with a warning and nothing is stored.
            If IsNumeric(result.Substring(result.Length - 3, 3)) Then
                cnt = Integer.Parse(result.Substring(result.Length - 3, 3)) : result = result.Substring(0, result.Length - 3)
            ElseIf IsNumeric(result.Substring(result.Length - 2, 2)) Then
                cnt = Integer.Parse(result.Substring(result.Length - 2, 2)) : result = result.Substring(0, result.Length - 2)
            ElseIf IsNumeric(result.Substring(result.Length - 1, 1)) Then
                cnt = Integer.Parse(result.Substring(result.Length - 1, 1)) : result = result.Substring(0, result.Length - 1)
            Else
                LogMessage(">>> WARNING: variable " & varName & " has an incompatible format!", LogMessageEnum.eWarning, True)
                Exit Sub
            End If

            ' Splitting on single spaces gives empty entries for repeated spaces; those are
            ' skipped without using up a number.
            Dim aryGroups() As String = strData3.Split(" "c)
            Dim strGroup As String = ""
            Dim strResult As String = ""
            For Each strGroup In aryGroups
                If strGroup <> "" Then
                    strResult = Regex.Replace(strData1, strData2, strGroup, regOptions)
                    LogMessage("  <" & result & cnt.ToString & "> : " & strResult, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                    Save2Variable("<" & result & cnt.ToString & ">", strResult)
                    cnt += 1
                End If
            Next
        Catch ex As Exception
            LogMessage(">>> ERROR in RegExpReplaceGroup: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a random string of strData2 characters from a pool set by strData1: "a" adds
    ''' lower-case letters, "A" upper-case letters, "0" digits, "p" the strPronounceable set, "s" or
    ''' "S" symbols, and "e" or "E" letters, digits and symbols together. Flags add up, and a
    ''' character present in two chosen sets is drawn more often.
    ''' </summary>
    Private Function RandomKey(ByVal strData1 As String,
                               ByVal strData2 As String) As String
        Try
            Dim str As String = ""
            Dim strLetters As String = "abcdefghijklmnopqrstuvwxyz"
            Dim strDigits As String = "0123456789"
            Dim strSpecials As String = "`~!@#$%^&*()-_=+[]{}\|;:',./?><"
            Dim strPronounceable As String = "abcdefghkmnprstwxyzABCDEFGHKMNPRSTWXYZ23456789#$%"
            Dim strChars As String = ""
            If strData1.Contains("a") Then strChars &= strLetters
            If strData1.Contains("A") Then strChars &= strLetters.ToUpper
            If strData1.Contains("0") Then strChars &= strDigits
            If strData1.Contains("p") Then strChars &= strPronounceable
            If strData1.ToUpper.Contains("S") Then strChars &= strSpecials
            If strData1.ToUpper.Contains("E") Then strChars &= strLetters & strDigits & strSpecials
            ' A value starting with c= in either case discards the flag sets and uses the text
            ' after = as the pool: "c=ABC123" draws only from those six characters.
            If strData1.ToUpper.StartsWith("C=") Then strChars = Regex.Replace(strData1, "^(?i:c=(.+))", "$1")

            ' Each character takes four bytes from the cryptographic generator, read as an
            ' unsigned 32-bit number and reduced modulo the pool length. An empty pool divides by
            ' zero and a non-numeric length fails to parse; both end in the Catch and answer "".
            Using rng As New RNGCryptoServiceProvider
                Dim bytes(3) As Byte
                For i As Integer = 1 To Integer.Parse(strData2)
                    rng.GetBytes(bytes)
                    str &= strChars.Substring(CInt(BitConverter.ToUInt32(bytes, 0) Mod CUInt(strChars.Length)), 1)
                Next
            End Using
            Return str
        Catch ex As Exception
            LogMessage(">>> ERROR in RandomKey: " & ex.Message, LogMessageEnum.eError, True)
            Return ""
        End Try
    End Function

    Private Function GetUserName() As String
        Try
            GetUserName = ""
            Dim str = My.User.Name
            Dim index As Integer = str.LastIndexOf("\")
            Return str.Substring(index + 1)

        Catch ex As Exception
            LogMessage(">>> ERROR in GetUserName: " & ex.Message, LogMessageEnum.eError, True)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Converts the time since system start into whole minutes; Environment.TickCount counts
    ''' milliseconds, so Uptime below is in seconds.
    ''' </summary>
    Private Function GetUptimeMinutes() As String
        Try
            GetUptimeMinutes = ""

            Dim Uptime As Double
            Dim Days As Integer
            Dim Hours As Integer
            Dim remHours As Double
            Dim Minutes As Integer
            Dim remMinutes As Double
            Dim Seconds As Integer

            'get uptime in seconds
            Uptime = Environment.TickCount / 1000

            'days
            Days = Int(Uptime / (24 * 3600))
            ' remHours is the seconds left after whole days are removed, and remMinutes below the
            ' seconds left after whole hours.
            remHours = Uptime - (Int(Uptime / (24 * 3600)) * (24 * 3600))
            Hours = Int(remHours / 3600)
            remMinutes = remHours - (Int(remHours / 3600) * 3600)
            Minutes = Int(remMinutes / 60)
            Seconds = Int(remMinutes / 60)

            ' Days, hours and minutes are recombined into minutes, and leftover seconds are
            ' dropped: 90061 seconds is 1 day, 1 hour, 1 minute and 1 second, giving 1440 + 60 + 1
            ' = "1501".
            Return (CInt(Days * 24 * 60) + CInt(Hours * 60) + CInt(Minutes)).ToString

        Catch ex As Exception
            LogMessage(">>> ERROR in GetUptimeMinutes: " & ex.Message, LogMessageEnum.eError, True)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Scans a text file for the first line containing strData2 and returns the rest of that line,
    ''' trimmed. The cut is made strData2.Length characters from the start of the line, not where
    ''' the key was found, which suits lines that begin with the key: "Title: Report" with "Title:"
    ''' gives "Report". No match answers "".
    ''' </summary>
    Private Function GetPSinfo(ByVal strData1 As String,
                               ByVal strData2 As String) As String
        Try
            Using objReader As New StreamReader(strData1, System.Text.Encoding.Default)
                Dim strRecord As String = ""
                Do While objReader.EndOfStream = False
                    strRecord = objReader.ReadLine
                    If strRecord.Contains(strData2) Then
                        Return strRecord.Substring(strData2.Length, strRecord.Length - strData2.Length).Trim
                    End If
                Loop
            End Using
        Catch ex As Exception
            LogMessage(">>> ERROR in GetPSinfo: " & ex.Message, LogMessageEnum.eError, True)
        End Try

        Return ""
    End Function

    ''' <summary>
    ''' Opens a PDF through COM automation objects created by ProgID and returns its page count. The
    ''' Finally block closes the document view and exits the application object whether or not the
    ''' count succeeded.
    ''' </summary>
    Private Function GetPDFPageCount(ByVal strData1 As String) As String
        Dim oAcroApp As Object = Nothing
        Dim oAcroAVDoc As Object = Nothing
        Dim oAcroPDdoc As Object = Nothing

        Try
            GetPDFPageCount = ""

            oAcroApp = CreateObject("AcroExch.App")
            oAcroAVDoc = CreateObject("AcroExch.AVDoc")
            oAcroPDdoc = CreateObject("AcroExch.PDDoc")

            ' The document is opened through the AVDoc object, and its underlying PDDoc supplies
            ' the page count.
            oAcroAVDoc.Open(strData1, "")

            Return oAcroAVDoc.GetPDDoc.GetNumPages.ToString
        Catch ex As Exception
            LogMessage(">>> ERROR in GetPDFPageCount: " & ex.Message, LogMessageEnum.eError, True)
            Return ""
        Finally
            oAcroAVDoc.Close(True)
            oAcroApp.Exit()
            oAcroApp = Nothing
            oAcroAVDoc = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns the file length in bytes; a missing file throws on Length, which is logged and
    ''' answers "".
    ''' </summary>
    Private Function GetFileSize(ByVal strData1 As String) As String
        Try
            Dim info As New FileInfo(strData1)
            Return info.Length.ToString
        Catch ex As Exception
            LogMessage(">>> ERROR in GetFileSize: " & ex.Message, LogMessageEnum.eError, True)
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Counts lines by reading them one at a time. An empty file gives "0", and a last line without
    ''' a line break still counts.
    ''' </summary>
    Private Function GetFileTotalLines(ByVal strData1 As String) As String
        Try
            Dim intCount As Integer = 0

            Using objReader As New StreamReader(strData1, System.Text.Encoding.Default)
                Do While objReader.EndOfStream = False
                    objReader.ReadLine()
                    intCount += 1
                Loop
            End Using

            Return intCount.ToString
        Catch ex As Exception
            LogMessage(">>> ERROR in GetFileTotalLines: " & ex.Message, LogMessageEnum.eError, True)
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Returns line number strData2, counting from 1. A number past the end answers "", and text
    ''' that is not a number throws on the first line read, is logged and also answers "".
    ''' </summary>
    Private Function GetFileLine(ByVal strData1 As String,
                                 ByVal strData2 As String) As String
        Try
            Using objReader As New StreamReader(strData1, System.Text.Encoding.Default)
                Dim strRecord As String = ""
                Dim intCount As Integer = 1
                Do While objReader.EndOfStream = False
                    strRecord = objReader.ReadLine
                    If intCount = Integer.Parse(strData2) Then Return strRecord
                    intCount += 1
                Loop
            End Using
        Catch ex As Exception
            LogMessage(">>> ERROR in GetFileLine: " & ex.Message, LogMessageEnum.eError, True)
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Returns a block of lines from a text file between a start marker strData2 and an end marker
    ''' strData3. Each marker is START or END, a 1-based line number, or a regular expression tested
    ''' against each line. Lines are joined with CR LF, and the cases below differ in whether the
    ''' marker lines themselves are kept.
    ''' </summary>
    Private Function GetFileContent(ByVal strData1 As String,
                                    ByVal strData2 As String,
                                    ByVal strData3 As String) As String

        Try
            Dim strResult As String = ""
            Dim strContent As String = ""
            Dim strRecord As String = ""
            Dim Index As Integer = 1

            Using objReader As New StreamReader(strData1, System.Text.Encoding.Default)

                ' Return complete text file
                If strData2 = "START" And strData3 = "END" Then
                    ' START with END returns the file exactly as read, with its own line breaks.
                    strResult = objReader.ReadToEnd

                ElseIf strData2 = "START" Then
                    ' Return specified block from start till (incl.) END
                    Do While objReader.EndOfStream = False
                        strRecord = objReader.ReadLine
                        If IsNumeric(strData3) Then
                            If Index > Integer.Parse(strData3) Then
                                strResult = strContent
                                Exit Do
                            End If
                        Else
                            ' A pattern end stops at the first matching line and leaves it out; if
                            ' no line matches, the result stays "".
                            If Regex.IsMatch(strRecord, strData3) Then strResult = strContent : Exit Do
                        End If
                        strContent &= strRecord & vbCrLf
                        Index += 1
                    Loop
                    If IsNumeric(strData3) Then strResult = strContent

                ElseIf strData3 = "END" Then
                    ' Return specified block from START till (incl.) end
                    Do While objReader.EndOfStream = False
                        strRecord = objReader.ReadLine
                        If IsNumeric(strData2) Then
                            If Index = Integer.Parse(strData2) - 1 Then Exit Do
                            If Index = Integer.Parse(strData2) Then strContent = strRecord & vbCrLf : Exit Do
                        Else
                            ' A pattern start stops on the first matching line and drops it, so
                            ' the result is the lines after it; without a match this loop reads
                            ' the whole file and the result is "".
                            If Regex.IsMatch(strRecord, strData2) Then Exit Do
                        End If
                        Index += 1
                    Loop
                    Do While objReader.EndOfStream = False
                        strRecord = objReader.ReadLine
                        strContent &= strRecord & vbCrLf
                    Loop
                    strResult = strContent

                Else

                    ' Return specified block from START till (incl.) END
                    Do While objReader.EndOfStream = False
                        strRecord = objReader.ReadLine

                        If IsNumeric(strData2) Then
                            ' For a numeric start, line N is kept and Index moves to N + 1, the
                            ' number of the next line to be read.
                            If Index = Integer.Parse(strData2) Then strContent = strRecord & vbCrLf : Index += 1 : Exit Do
                        Else
                            If Regex.IsMatch(strRecord, strData2) Then Index += 1 : Exit Do
                        End If

                        Index += 1
                    Loop

                    ' Set before the second loop, so if the end marker is never found the result
                    ' is only what the first loop kept: the start line for a numeric start, "" for
                    ' a pattern start.
                    strResult = strContent

                    ' When both markers are numbers and the end is not after the start, the second
                    ' loop is skipped and only the start line is returned.
                    If Not IsNumeric(strData3) OrElse Not IsNumeric(strData2) OrElse Integer.Parse(strData3) > Integer.Parse(strData2) Then
                            Do While objReader.EndOfStream = False
                                strRecord = objReader.ReadLine

                                If IsNumeric(strData3) Then
                                    If Index = Integer.Parse(strData3) Then strResult = strContent & strRecord : Exit Do
                                Else
                                    ' A pattern end is left out, and the lines gathered before it
                                    ' are returned.
                                    If Regex.IsMatch(strRecord, strData3) Then strResult = strContent : Exit Do
                                End If

                                strContent &= strRecord & vbCrLf
                                Index += 1
                            Loop
                    End If
                End If
            End Using
            Return strResult
        Catch ex As Exception
            LogMessage(">>> ERROR in GetFileContent: " & ex.Message, LogMessageEnum.eError, True)
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' A new PrinterSettings describes the default printer, so its PrinterName is the default
    ''' printer's name; a failure answers "".
    ''' </summary>
    Private Function GetDefaultPrinterName() As String
        Dim prtTemp As New Drawing.Printing.PrinterSettings()
        Try
            Return prtTemp.PrinterName
        Catch ex As Exception
            Return ""
        Finally
            prtTemp = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns the first line of file strData1 that matches pattern strData2, with replacement
    ''' strData3 applied to the matched part while the rest of the line stays. Line "Invoice: 123"
    ''' with pattern "Invoice: (\d+)" and "$1" gives "123". No match or an error answers "".
    ''' </summary>
    Private Function lExtractStringFromFile(ByVal strData1 As String,
                                            ByVal strData2 As String,
                                            ByVal strData3 As String,
                                            ByVal strData4 As String) As String
        Dim strResult As String = ""
        Try
            Using objReader As New StreamReader(strData1, System.Text.Encoding.Default)
                Dim strLine As String = ""
                Dim regOptions As RegexOptions = RegexOptions.Multiline
                ' Unlike RegExpTest and RegExpReplace, an unrecognised option leaves Multiline
                ' set, and "I" alone replaces it.
                Select Case strData4.ToUpper
                    Case "I" : regOptions = RegexOptions.IgnoreCase
                    Case "M" : regOptions = RegexOptions.Multiline
                    Case "IM", "MI" : regOptions = RegexOptions.IgnoreCase Or RegexOptions.Multiline
                End Select
                Do While objReader.EndOfStream = False
                    strLine = objReader.ReadLine
                    If Regex.IsMatch(strLine, strData2, regOptions) Then strResult = Regex.Replace(strLine, strData2, strData3, regOptions) : Exit Do
                Loop
            End Using
        Catch ex As Exception
            LogMessage(">>> ERROR in ExtractStringFromFile: " & ex.Message, LogMessageEnum.eError, True)
        End Try

        Return strResult
    End Function

    ''' <summary>
    ''' Hashes strData with the SHA variant named in strType after encoding it with the encoding
    ''' named by strEncoding, then renders the digest as text according to strOption.
    ''' </summary>
    Private Function CreateShaHash(ByVal strType As String,
                                   ByVal strData As String,
                                   ByVal strOption As String,
                                   ByVal strEncoding As String) As String
        Try
            ' first convert the string to bytes using the requested encoding
            Dim enc As Text.Encoding = GetEncoding(strEncoding.ToUpper, "")
            ' hash is typed Object, so the ComputeHash call below is bound at run time and one
            ' call serves all four provider types.
            Dim hash As Object = Nothing
            Select Case strType
                Case "SHA1" : hash = New SHA1CryptoServiceProvider
                Case "SHA256" : hash = New SHA256CryptoServiceProvider
                Case "SHA384" : hash = New SHA384CryptoServiceProvider
                Case "SHA512" : hash = New SHA512CryptoServiceProvider
                Case Else : hash = New SHA1CryptoServiceProvider
            End Select
            ' hash the data
            Dim hashbytes() As Byte = hash.ComputeHash(enc.GetBytes(strData))
            ' now we need to convert the byte array tgo a hexadecimal string.
            ' the "X2" tells it to format each byte as hex
            Dim strReturn As New System.Text.StringBuilder
            Select Case strOption.ToUpper
                Case "BASE64" : Return Convert.ToBase64String(hashbytes)
                ' DEC writes each byte as three decimal digits, byte 7 as "007", so a 32-byte
                ' SHA-256 digest becomes 96 characters. HEX writes two upper-case hex digits per
                ' byte, 64 characters for SHA-256.
                Case "DEC" : For i As Integer = 0 To hashbytes.Length - 1 : strReturn.Append(hashbytes(i).ToString("D3")) : Next
                Case "HEX" : For i As Integer = 0 To hashbytes.Length - 1 : strReturn.Append(hashbytes(i).ToString("X2")) : Next
                ' BASE64, DEC and HEX are accepted in any letter case; any other option is logged
                ' and answers "".
                Case Else : LogMessage(">>> ERROR in CreateSha1Hash: Unknown output setting!", LogMessageEnum.eError, True) : Return ""
            End Select
            Return strReturn.ToString

        Catch ex As Exception
            LogMessage(">>> ERROR in CreateSha1Hash: " & ex.Message, LogMessageEnum.eError, True)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Encodes the text as UTF-16 little-endian, hashes it with MD5 and returns the 16-byte digest
    ''' as 24 characters of Base64, so the same text in another encoding gives a different result.
    ''' </summary>
    Private Function lCreateHash(ByVal strString As String) As String
        Try
            ' first convert the string to bytes (UTF-16)
            Dim ue As New System.Text.UnicodeEncoding
            Dim bytes() As Byte = ue.GetBytes(strString)

            ' hash the data
            Dim md5 As New MD5CryptoServiceProvider
            Dim hashbytes() As Byte = md5.ComputeHash(bytes)
            Return Convert.ToBase64String(hashbytes)

        Catch ex As Exception
            LogMessage(">>> ERROR in CreateHash: " & ex.Message, LogMessageEnum.eError, True)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Returns the directory's creation time as local-time text in the current culture's format; an
    ''' exception answers "".
    ''' </summary>
    Private Function DirectoryGetCreationTime(ByVal strDir As String) As String
        Try
            Dim di As New DirectoryInfo(strDir)
            Return di.CreationTime.ToString
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Same pattern as DirectoryGetCreationTime, returning the last access time.
    ''' </summary>
    Private Function DirectoryGetLastAccessTime(ByVal strDir As String) As String
        Try
            Dim di As New DirectoryInfo(strDir)
            Return di.LastAccessTime.ToString
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Same pattern as DirectoryGetCreationTime, returning the last write time.
    ''' </summary>
    Private Function DirectoryGetLastWriteTime(ByVal strDir As String) As String
        Try
            Dim di As New DirectoryInfo(strDir)
            Return di.LastWriteTime.ToString
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' File counterpart of DirectoryGetCreationTime, with the same text format and "" on exception.
    ''' </summary>
    Private Function FileGetCreationTime(ByVal strFile As String) As String
        Try
            Dim fi As New FileInfo(strFile)
            Return fi.CreationTime.ToString
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Same pattern as FileGetCreationTime, returning the last access time.
    ''' </summary>
    Private Function FileGetLastAccessTime(ByVal strFile As String) As String
        Try
            Dim fi As New FileInfo(strFile)
            Return fi.LastAccessTime.ToString
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Same pattern as FileGetCreationTime, returning the last write time.
    ''' </summary>
    Private Function FileGetLastWriteTime(ByVal strFile As String) As String
        Try
            Dim fi As New FileInfo(strFile)
            Return fi.LastWriteTime.ToString
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Stores a value in a named user variable written in angle brackets. The local table
    ''' gVariables is checked before gVariablesShared, so a local variable hides a shared one of the
    ''' same name. Read-only and unknown variables are refused with an error in the log and keep
    ''' their value.
    ''' </summary>
    Friend Sub Save2Variable(ByVal strVarName As String,
                             ByVal strVarData As String)
        Try
            ' And evaluates both checks; a name such as "<total>" passes, while "total" is
            ' reported as undefined.
            If strVarName.StartsWith("<") And strVarName.EndsWith(">") Then

                Dim strVar As String = ""
                Try
                    ' Strips the brackets; "<>" yields "", which is reported as undefined below.
                    strVar = strVarName.Trim.Substring(1, strVarName.Length - 2)
                Catch
                End Try

                If strVar <> "" Then
                    If IsLocalUserVar(strVar) Then
                        If gVariables(strVar).varReadOnly Then
                            LogMessage(">>> ERROR: update of read-only variable <" & strVar & "> blocked!", LogMessageEnum.eError, True)
                        Else
                            ' Nothing is stored as "", so later reads of varValue get text.
                            gVariables(strVar).varValue = If(strVarData, "")
                        End If
                    ElseIf IsSharedUserVar(strVar) Then
                        If gVariablesShared(strVar).varReadOnly Then
                            LogMessage(">>> ERROR: update of read-only variable <" & strVar & "> blocked!", LogMessageEnum.eError, True)
                        Else
                            gVariablesShared(strVar).varValue = If(strVarData, "")
                        End If
                    Else
                        LogMessage(">>> ERROR: undefined variable: <" & strVar & "> [SetVariable]", LogMessageEnum.eError, True)
                    End If
                Else
                    LogMessage(">>> ERROR: undefined variable: " & strVarName & " [SetVariable]", LogMessageEnum.eError, True)
                End If

            Else : LogMessage(">>> ERROR: undefined variable: " & strVarName & " [SetVariable]", LogMessageEnum.eError, True)
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in Save2Variable: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

End Module
