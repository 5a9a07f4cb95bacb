' Evaluates named trigger conditions, each of which takes one or two string operands and returns a
' Boolean. ExecuteOperator picks the case by operator name and either compares the operands inline
' or hands them to a helper for ranges, web URLs, database presets, AWS Glacier jobs or Active
' Directory membership. Most helpers log their own errors, and any exception ends up as False.
' Composite operands are packed into one string with ",", " ", "@" or "¦" separators, and each
' case splits them itself.
Imports System.Text.RegularExpressions
Imports Amazon

Partial Module modCommonDaemons

#Region "Trigger operators"
    ''' <summary>
    ''' Any case that doesn't return falls through to the final Return False, and so does any
    ''' exception the Catch logs. A name with no matching case is logged as a warning and also gives
    ''' False. strCS is read only by ContainsString and FileContainsString.
    ''' </summary>
    Private Function ExecuteOperator(strOperator As String, strValue1 As String, strValue2 As String, strCS As String) As Boolean

        Try

            Select Case strOperator

                Case "Between"

                    ' strValue2 holds "low high" split on one space, so "5" with "1 10" calls
                    ' Between("5","1","10") and gives True. With no space, index 1 throws and the
                    ' Catch returns False.
                    Return Between(strValue1, strValue2.Split(CChar(" "))(0), strValue2.Split(CChar(" "))(1))

                Case "Equals"

                    ' The numeric cases parse with Double.Parse under the current culture, so
                    ' "3.0" equals "3". Text that doesn't parse throws, and the Catch logs it and
                    ' gives False.
                    If Double.Parse(strValue1) = Double.Parse(strValue2) Then Return True

                Case "EqualsString"

                    ' The String cases use VB comparison operators, whose ordering follows the
                    ' project's Option Compare setting.
                    If strValue1 = strValue2 Then Return True

                Case "NotEquals"

                    If Not Double.Parse(strValue1) = Double.Parse(strValue2) Then Return True

                Case "NotEqualsString"

                    If Not strValue1 = strValue2 Then Return True

                Case "LessThen"

                    If Double.Parse(strValue1) < Double.Parse(strValue2) Then Return True

                Case "LessThenString"

                    ' As strings, "10" < "9" is True because '1' sorts before '9', while the
                    ' numeric LessThen gives False for the same pair.
                    If strValue1 < strValue2 Then Return True

                Case "GreaterThen"

                    If Double.Parse(strValue1) > Double.Parse(strValue2) Then Return True

                Case "GreaterThenString"

                    If strValue1 > strValue2 Then Return True

                Case "LessEquals"

                    If Double.Parse(strValue1) <= Double.Parse(strValue2) Then Return True

                Case "LessEqualsString"

                    If strValue1 <= strValue2 Then Return True

                Case "GreaterEquals"

                    If Double.Parse(strValue1) >= Double.Parse(strValue2) Then Return True

                Case "GreaterEqualsString"

                    If strValue1 >= strValue2 Then Return True

                Case "ContainsString"

                    ' With strCS "0" the match is ordinal and case-sensitive. Any other value does
                    ' a culture-aware, case-blind search, so "Hello World" contains "world" only
                    ' then.
                    If strCS = "0" Then
                        Return strValue1.Contains(strValue2)
                    Else
                        If strValue1.IndexOf(strValue2, StringComparison.CurrentCultureIgnoreCase) <> -1 Then Return True
                    End If

                Case "FileExists"

                    ' An empty path skips the check and reaches the closing Return False.
                    If Not strValue1 = "" Then
                        Return FileExists(strValue1)
                    End If

                Case "DirectoryExists"

                    If Not strValue1 = "" Then
                        Return DirectoryExists(strValue1)
                    End If

                Case "FileContainsString"

                    Return FileContainsString(strValue1, strValue2, strCS)

                Case "ProcesRunning"

                    Return IsProcesRunning(strValue1)

                Case "ServiceRunning"

                    Return IsServiceRunning(strValue1, ".")

                Case "IsEven"

                    ' The absolute value is taken first so that negatives work: -3 gives 3 Mod 2 =
                    ' 1, which is odd. IsEven is simply the negation of the IsOdd test, so 4 gives
                    ' 0 and counts as even.
                    If Not (Math.Abs(Double.Parse(strValue1)) Mod 2 = 1) Then Return True

                Case "IsOdd"

                    If Math.Abs(Double.Parse(strValue1)) Mod 2 = 1 Then Return True

                Case "IsNumeric"

                    ' VB IsNumeric doesn't throw, so text that isn't a number gives False
                    ' directly.
                    Return IsNumeric(strValue1)

                Case "WindowExists"

                    Return WindowExists(strValue1)

                Case "SubString"

                    ' strValue1 is "text,start,length" with a 1-based start: "abcdef,2,3" gives
                    ' Substring(1,3) = "bcd", which is then compared with strValue2. Text with its
                    ' own commas splits into more than three parts and gives False. An
                    ' out-of-range start or length throws and is caught.
                    Dim values As String() = strValue1.Split(CChar(","))

                    If values.Length = 3 Then
                        If strValue2 = values(0).Substring(Integer.Parse(values(1)) - 1, Integer.Parse(values(2))) Then
                            Return True
                        End If
                    End If

                Case "Left"

                    Dim values As String() = strValue1.Split(CChar(","))

                    If values.Length = 2 Then
                        ' VB Left returns the whole string when the count exceeds its length, so
                        ' "ab,5" yields "ab".
                        If strValue2 = Left(values(0), Integer.Parse(values(1))) Then
                            Return True
                        End If
                    End If

                Case "Right"

                    Dim values As String() = strValue1.Split(CChar(","))

                    If values.Length = 2 Then
                        ' "abcdef,2" yields "ef", the last two characters.
                        If strValue2 = Right(values(0), Integer.Parse(values(1))) Then
                            Return True
                        End If
                    End If

                Case "RegExpTest"

                    ' strValue1 is "input,pattern,flags". The flags I, M, IM or MI map to the
                    ' options below, and any other value keeps None. A pattern that itself holds
                    ' commas splits into more than three parts and gives False.
                    Dim values As String() = strValue1.Split(CChar(","))
                    Dim Option1 As System.Text.RegularExpressions.RegexOptions = RegexOptions.None


                    Select Case values(2).ToUpper


                        Case "I"
                            Option1 = RegexOptions.IgnoreCase
                        Case "M"
                            Option1 = RegexOptions.Multiline
                        Case "IM", "MI"
                            Option1 = RegexOptions.IgnoreCase Or RegexOptions.Multiline

                    End Select

                    If values.Length = 3 Then
                        Return Regex.IsMatch(values(0), values(1), Option1)
                    End If

                Case "TimeBefore"
                    ' DateDiff returns strValue2 minus strValue1, so a positive count means
                    ' strValue1 is earlier: "10:00" against "10:05" gives 300 seconds and
                    ' TimeBefore is True. Equal times give 0, so neither TimeBefore nor TimeAfter
                    ' holds. CDate parses with the current culture.
                    If DateDiff(DateInterval.Second, CDate(strValue1), CDate(strValue2)) > 0 Then Return True

                Case "TimeAfter"

                    If DateDiff(DateInterval.Second, CDate(strValue1), CDate(strValue2)) < 0 Then Return True

                Case "DateBefore"

                    ' This is the same test measured in days, so two values on the same date give
                    ' 0 and neither DateBefore nor DateAfter holds.
                    If DateDiff(DateInterval.Day, CDate(strValue1), CDate(strValue2)) > 0 Then Return True

                Case "DateAfter"

                    If DateDiff(DateInterval.Day, CDate(strValue1), CDate(strValue2)) < 0 Then Return True

                Case "rsEOF"
                    strValue2 = ""
                    ' strValue1 is a key into gDatabase, and the result is that entry's isEOF
                    ' converted to Boolean.
                    Return CBool(modDatabaseObjects.gDatabase(strValue1).isEOF)

                Case "Ping"

                    Return OperatorPing(strValue1)

                Case "RDPloginOK"

                    ' The helper returns a string, and only "1" counts as True.
                    Select Case OperatorRDPloginOK(strValue1)

                        Case "0"

                            Return False
                        Case "1"

                            Return True
                        Case Else
                            Return False
                    End Select

                Case "ADobjectExists"

                    Return ADobjectExists(strValue1)

                Case "ADgroupContainsUser"

                    Return ADgroupContainsUser(strValue1, strValue2)

                Case "ADvalidUser"

                    ' strValue1 is "a¦b¦c", and each Replace keeps one capture group, giving "a",
                    ' "b" and "c". Because the first group is greedy, "a¦b¦c¦d" splits as "a¦b",
                    ' "c" and "d". Text with no match passes through unchanged for all three.
                    Return ValidADuser(Regex.Replace(strValue1, "(.+)¦(.+)¦(.+)", "$1"), Regex.Replace(strValue1, "(.+)¦(.+)¦(.+)", "$2"), Regex.Replace(strValue1, "(.+)¦(.+)¦(.+)", "$3"))

                Case "VariableExists"

                    ' True if the name is found by either the local or the shared variable lookup.
                    If IsLocalUserVar(strValue1) Or IsSharedUserVar(strValue1) Then

                        Return True
                    Else
                        Return False
                    End If

                Case "LocalVariableExists"

                    Return IsLocalUserVar(strValue1)

                Case "SharedVariableExists"

                    Return IsSharedUserVar(strValue1)

                Case "WebUrlExists"

                    Return WebUrlExists(strValue1)

                Case "DatabaseReachable"

                    Return IsDatabaseReachable(strValue1)

                Case "AwsGlacierJobCompleted"

                    Return AwsGlacierJobCompleted(strValue1)

                Case Else

                    LogMessage(">>> WARNING: unknown operator: " & strOperator, LogMessageEnum.eWarning, True)

            End Select

        Catch ex As Exception
            LogMessage(">>> ERROR in ExecuteOperator: " & ex.Message, LogMessageEnum.eError, True)
        End Try

        Return False

    End Function

    ''' <summary>
    ''' The region is matched case-insensitively against each RegionEndpoint's ToString or system name. An unknown
    ''' region returns False without creating a client. Any field containing "@" shifts the
    ''' positions of the fields after it.
    ''' </summary>
    Private Function AwsGlacierJobCompleted(strData As String) As Boolean 'format of strData = {awsKey@awsSecretguid@aws-region@awsVault@jobid}

        Try

            Dim awsRegion As Amazon.RegionEndpoint = Nothing

            ' The first endpoint whose ToString or SystemName matches field 2 wins, so "us-east-1"
            ' selects the endpoint with that system name.
            For Each _regionEndpoint In Amazon.RegionEndpoint.EnumerableAllRegions
                If CBool(_regionEndpoint.ToString.ToUpper = strData.Split(CChar("@"))(2).ToUpper OrElse _regionEndpoint.SystemName.ToUpper = strData.Split(CChar("@"))(2).ToUpper) Then
                    awsRegion = _regionEndpoint
                    Exit For
                End If
            Next

            If awsRegion IsNot Nothing Then
                ' Fields 0 and 1 become the credentials, 3 the vault and 4 the job id. Too few "@"
                ' fields throw and the Catch logs them.
                Using awsGlacier As New Amazon.Glacier.AmazonGlacierClient(strData.Split(CChar("@"))(0), strData.Split(CChar("@"))(1), awsRegion)
                    Dim req1 As New Amazon.Glacier.Model.DescribeJobRequest
                    With req1
                        .VaultName = strData.Split(CChar("@"))(3)
                        .JobId = strData.Split(CChar("@"))(4)
                    End With

                    ' DescribeJob is a service call, and Completed carries the job's finished
                    ' flag. The Using block disposes the client even on this early return.
                    Return awsGlacier.DescribeJob(req1).Completed
                End Using
            End If

        Catch ex As Exception
            LogMessage(">>> ERROR in AwsGlacierJobCompleted: " & ex.Message, LogMessageEnum.eError, True)
        End Try

        Return False

    End Function

    Private Function IsDatabaseReachable(strHandle As String) As Boolean

        ' A fresh clsDatabase serves only as the probe, and the Finally closes it on every path,
        ' including after the Return.
        Dim l__Database As New clsDatabase

        Try

            ' The handle must pass the preset check and also resolve to a preset. Both failures
            ' log the same warning and give False.
            If isValidDBpreset(strHandle) Then
                If GetPresetDatabase(strHandle, False) IsNot Nothing Then

                    ' The result is whatever PresetOpenDatabase reports for opening the preset
                    ' into the probe object.
                    Return PresetOpenDatabase(GetPresetDatabase(strHandle, False), l__Database)
                Else
                    LogMessage(">>> WARNING in DatabaseReachable: " & strHandle & " is not a preset database!", LogMessageEnum.eWarning, True)
                End If
            Else
                LogMessage(">>> WARNING in DatabaseReachable: " & strHandle & " is not a preset database!", LogMessageEnum.eWarning, True)
            End If

        Catch ex As Exception

        Finally

            l__Database.Close()
            l__Database = Nothing

        End Try

        Return False

    End Function

    Private Function WebUrlExists(strURL As String) As Boolean

        Try

            ' Create throws for a malformed URL, and GetResponse throws for error statuses such as
            ' 404. Either way the Catch gives False, so reaching Return True means a response came
            ' back.
            Dim Req As Net.WebRequest = Net.WebRequest.Create(strURL)

            Using Rsp As Net.WebResponse = Req.GetResponse
            End Using

            Return True

        Catch
            Return False
        End Try

    End Function

    ''' <summary>
    ''' The range is inclusive at both ends: with 1 and 10, both 1 and 10 pass. If low is above
    ''' high, no value passes. Each operand that fails to parse is logged by name.
    ''' </summary>
    Private Function Between(strValue As String, strValue1 As String, strValue2 As String) As Boolean

        Try

            Dim value As Double = 0
            Dim value1 As Double = 0
            Dim value2 As Double = 0

            If Not Double.TryParse(strValue, value) Then
                LogMessage(">>> ERROR: can't parse value from: " & strValue, LogMessageEnum.eError, True)
                Return False
            End If

            If Not Double.TryParse(strValue1, value1) Then
                LogMessage(">>> ERROR: can't parse value from: " & strValue1, LogMessageEnum.eError, True)
                Return False
            End If

            If Not Double.TryParse(strValue2, value2) Then
                LogMessage(">>> ERROR: can't parse value from: " & strValue2, LogMessageEnum.eError, True)
                Return False
            End If

            If value >= value1 And value <= value2 Then
                Return True
            End If

        Catch ex As Exception
            LogMessage(">>> ERROR in Between: " & ex.Message, LogMessageEnum.eError, True)
        End Try

        Return False

    End Function

    ''' <summary>
    ''' userPath is either a bare identity or "identity¦username¦password", and the credentials
    ''' apply to both lookups. groupPath is a distinguished name, and it supplies both the group
    ''' name and the server.
    ''' </summary>
    Private Function ADgroupContainsUser(userPath As String, groupPath As String) As Boolean

        Dim l__Result As Boolean = False
        Dim t__userContext As DirectoryServices.AccountManagement.PrincipalContext = Nothing
        Dim t__groupContext As DirectoryServices.AccountManagement.PrincipalContext = Nothing

        Try

            Dim lUsername As String = ""
            Dim lPassword As String = ""

            ' With fewer than three "¦" parts, indexing throws and the Catch leaves the result
            ' False.
            If userPath.Contains("¦") Then
                Dim userParts As String() = Split(userPath, "¦", -1, CompareMethod.Text)

                userPath = userParts(0)
                lUsername = userParts(1)
                lPassword = userParts(2)

            End If

            Dim strDC As String = ""

            ' Only the first DC= component is kept: "CN=Staff,OU=Groups,DC=alpha,DC=beta" gives
            ' server "alpha". Without one, strDC stays empty.
            For Each s As String In groupPath.Split(CChar(","))
                If System.Text.RegularExpressions.Regex.IsMatch(s, "^DC=(.+)", RegexOptions.IgnoreCase) = True Then
                    strDC = System.Text.RegularExpressions.Regex.Replace(s, "^DC=(.+)", "$1", RegexOptions.IgnoreCase)
                    Exit For
                End If
            Next

            Dim t__user As DirectoryServices.AccountManagement.UserPrincipal = GetUserPrincipal(userPath, "", strDC, lUsername, lPassword, t__userContext)
            ' The regex keeps the text after the first "CN=" up to the next comma, so the example
            ' above looks up group "Staff". Each lookup fills its own context ByRef so that the
            ' Finally can dispose it.
            Dim t__group As DirectoryServices.AccountManagement.GroupPrincipal = GetGroupPrincipal(System.Text.RegularExpressions.Regex.Replace(groupPath, "(CN=)([^,]*).*", "$2", RegexOptions.IgnoreCase), "", strDC, lUsername, lPassword, t__groupContext)

            ' If either principal is missing, the check is not attempted.
            If t__user Is Nothing Or t__group Is Nothing Then
                l__Result = False
            Else

                If t__group.Members.Contains(t__user) Then
                    l__Result = True
                Else
                    l__Result = False
                End If

            End If

            t__user = Nothing
            t__group = Nothing

        Catch ex As Exception
            ' Exceptions whose message is blank after trimming go unlogged, and the result stays
            ' False.
            If Not ex.Message.Trim = "" Then
                LogMessage(">>> ERROR in ADgroupContainsUser: " & ex.Message, LogMessageEnum.eError, True)
            End If
        Finally
            ' The context holds the directory bind, so it is released here.
            If t__userContext IsNot Nothing Then t__userContext.Dispose()
            If t__groupContext IsNot Nothing Then t__groupContext.Dispose()
        End Try

        Return l__Result

    End Function

    ''' <summary>
    ''' An empty strContainer searches the whole domain. An empty lUsername binds with the process
    ''' credentials. Any failure is logged and returns Nothing. The context it binds with is
    ''' handed back in l__Context, for the caller to release.
    ''' </summary>
    Private Function GetUserPrincipal(strIdentity As String, strContainer As String, lServer As String, lUsername As String, lPassword As String, ByRef l__Context As DirectoryServices.AccountManagement.PrincipalContext) As DirectoryServices.AccountManagement.UserPrincipal

        Try

            ' The four constructors cover container or no container, each with supplied or process
            ' credentials.
            If Not strContainer = "" Then

                If lUsername = "" Then
                    l__Context = New DirectoryServices.AccountManagement.PrincipalContext(DirectoryServices.AccountManagement.ContextType.Domain, lServer, strContainer)
                Else
                    l__Context = New DirectoryServices.AccountManagement.PrincipalContext(DirectoryServices.AccountManagement.ContextType.Domain, lServer, strContainer, lUsername, lPassword)
                End If

            Else
                If lUsername = "" Then
                    l__Context = New DirectoryServices.AccountManagement.PrincipalContext(DirectoryServices.AccountManagement.ContextType.Domain, lServer)
                Else
                    l__Context = New DirectoryServices.AccountManagement.PrincipalContext(DirectoryServices.AccountManagement.ContextType.Domain, lServer, lUsername, lPassword)
                End If

            End If

            ' FindByIdentity gives Nothing when nothing matches, but l__Context stays assigned, so
            ' the caller still disposes it. If a constructor throws, l__Context keeps the value
            ' the caller passed in.
            Return DirectoryServices.AccountManagement.UserPrincipal.FindByIdentity(l__Context, strIdentity)

        Catch ex As Exception
            LogMessage(">>> ERROR in GetUserPrincipal: " & ex.Message, LogMessageEnum.eError, True)
            Return Nothing
        End Try

    End Function

#End Region

End Module
