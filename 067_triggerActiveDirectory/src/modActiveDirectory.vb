Imports System.DirectoryServices

Module modActiveDirectory

    ''' <summary>
    ''' Counts the users or groups under the domain (or its OU) that fit the filter and compares the count
    ''' with the number set: Data(1) domain ("RootDSE" for the local machine's own domain, Data(2) "1"),
    ''' Data(3) OU, Data(4) "1" to include the subtree, Data(5) LDAP filter, Data(6) USER or GROUP,
    ''' Data(7) EQ/GE/LE, Data(8) the number. Errors are logged and give False.
    ''' </summary>
    Friend Function TriggerActiveDirectory(ByVal Data() As String) As Boolean
        Try
            ReDim Preserve Data(8)

            '--- the domain as a DN: "corp.example.com" gives "DC=corp,DC=example,DC=com"
            Dim strDomain As String = Data(1)
            Dim myDomain As String = ""
            Dim strServer As String = ""
            If Data(2) = "1" Or strDomain = "RootDSE" Then
                ' RootDSE binds serverless to a controller of the machine's own domain, and
                ' DefaultNamingContext is that domain's DN.
                Dim DSE As New DirectoryEntry("LDAP://RootDSE")
                myDomain = DSE.Properties("DefaultNamingContext").Value.ToString
            Else
                For Each strDC As String In strDomain.Split("."c)
                    If strDC <> "" Then myDomain &= "DC=" & strDC & ","
                Next
                myDomain = myDomain.TrimEnd(","c)
                strServer = strDomain & "/"
            End If

            Dim strRoot As String = myDomain
            If Data(3) <> "" Then strRoot = Data(3) & "," & myDomain

            '--- what to count
            Dim strFilter As String = "(objectClass=user)"
            If Data(6) = "GROUP" Then strFilter = "(objectClass=group)"
            If Data(5) <> "" Then
                If Data(5).StartsWith("(") Then
                    strFilter = "(&" & strFilter & Data(5) & ")"
                Else
                    strFilter = "(&" & strFilter & "(" & Data(5) & "))"
                End If
            End If

            Dim c As Integer
            Dim root As New DirectoryEntry("LDAP://" & strServer & strRoot)
            Dim deSearch As New DirectorySearcher(root, strFilter)
            If Data(4) = "1" Then
                deSearch.SearchScope = SearchScope.Subtree
            Else
                deSearch.SearchScope = SearchScope.OneLevel
            End If
            deSearch.PageSize = 1000
            Using results As SearchResultCollection = deSearch.FindAll()
                c = results.Count
            End Using

            ' With 3 users, "GE" and "2" fire. An unknown comparator falls back to equality, and a
            ' non-integer Data(8) throws, which is logged and gives False.
            Select Case Data(7)
                Case "GE"
                    Return c >= Integer.Parse(Data(8))
                Case "LE"
                    Return c <= Integer.Parse(Data(8))
                Case Else
                    Return c = Integer.Parse(Data(8))
            End Select

        Catch ex As Exception
            LogMessage(">>> [Trigger " & gTriggerName & "] ERROR: " & ex.Message, LogMessageEnum.eError, True)
        End Try
        Return False
    End Function

    Friend Sub SetUserVar(ByVal Dummy1 As String, ByVal Dummy2 As String)
        'Not in this Trigger.
    End Sub

End Module
