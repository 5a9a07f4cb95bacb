' Creates, modifies and deletes Active Directory contacts and user accounts from arrays of command
' fields, logging each step. Every entry point first calls GetDomainInfo, which turns the domain
' field into distinguished-name paths held in shared fields that later binds read. Contacts are
' handled through DirectoryEntry alone. Users are found with GetUserPrincipal and then passed
' through CreateUser, ModifyUser and SetUser, which share the current user through a module field.
' When a username is stored, each bind uses those credentials and puts the server name into the
' LDAP path, and failures end in catches rather than reaching the caller.
Imports System.DirectoryServices.AccountManagement

''' <summary>
''' The module holds two pieces of state. myUser is the UserPrincipal that RunADcreateUser,
''' RunADmodifyUser and CreateUser set and that ModifyUser and SetUser read. bDomainError is the
''' other. Because both are module-level, overlapping user commands would see each other's user.
''' </summary>
Module modActiveDirectory2008

    ' =================== TYPES AND METHODS FOR 2008 DOMAIN FUNCTIONS

    Dim myUser As UserPrincipal
    ''' <summary>
    ''' Becomes True only when ADhostExists rejects the server inside GetUserPrincipal or
    ''' GetGroupPrincipal. Each of those calls resets it to False first, so a caller must read it
    ''' right after the lookup it cares about. A lookup that throws leaves it False and just returns
    ''' Nothing.
    ''' </summary>
    Dim bDomainError As Boolean = False

    ''' <summary>
    ''' Data(1) is the domain, Data(3) the CN, Data(4) the OU, Data(5) the property list and Data(6)
    ''' the groups. The contact is created under lDomain2, which is the OU, or the Users container
    ''' when no OU is given.
    ''' </summary>
    Friend Sub RunADcreateContact(ByVal Data() As String)
        ' The inner handlers use Exit Sub, so the closing "Done" line is written only when both
        ' the container bind and the contact creation succeeded. Property and group failures are
        ' handled per entry and do not prevent it.
        Try
            LogMessage("-- Create Active Directory Contact" & lADoption, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            ' GetDomainInfo fills lDomain, lDomain2 and lDomainOrg, which every path below is
            ' built from. With OU "OU=Staff" and domain "a.b", lDomain2 becomes
            ' "OU=Staff,DC=a,DC=b", the container the contact is created in.
            GetDomainInfo(Data(1), Data(4))
            LogMessage(" • Domain: " & lDomain, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            If Not Data(4) = "" Then LogMessage(" • Organizational Unit: " & Data(4), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            LogMessage(" • Create contact: CN=" & Data(3) & "," & lDomain2, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            Dim myGC As DirectoryServices.DirectoryEntry = Nothing

            Try
                If lADUsername = "" Then
                    ' Without a stored username the bind runs under the current process identity,
                    ' and the path carries no server part.
                    myGC = New DirectoryServices.DirectoryEntry("LDAP://" & lDomain2)
                Else
                    myGC = New DirectoryServices.DirectoryEntry(Text.RegularExpressions.Regex.Replace("LDAP://" & lDomain2, "(?i:ldap://(.+))", "LDAP://" & lDomainOrg & "/$1"), lADUsername, lADPassword)
                End If
                ' RefreshCache forces the actual bind, so a wrong container or rejected
                ' credentials fail here and reach the "could not bind" handler instead of failing
                ' later at Children.Add.
                myGC.RefreshCache()
                Try
                    Dim newcontact As DirectoryServices.DirectoryEntry
                    ' The child gets the relative name "CN=" plus Data(3) and the contact class.
                    ' CommitChanges writes it before any attribute is added, so each later
                    ' property is a separate change on an object that already exists.
                    newcontact = myGC.Children.Add("CN=" & Data(3), "Contact")
                    newcontact.CommitChanges()
                    '--- set properties
                    If Not Data(5) = "" Then
                        ' Data(5) holds entries separated by MASTER_SEP_4. Each entry is split on
                        ' MASTER_SEP_7 into fields: index 2 is the attribute name, 3 the value,
                        ' and 1 only a label for the log. An entry therefore needs at least four
                        ' fields.
                        Dim strPropList() As String = Split(Data(5), MASTER_SEP_4, -1, CompareMethod.Text)
                        For Each strEntry As String In strPropList
                            If Not strEntry = "" Then
                                Dim strPropValues() As String = Split(strEntry, MASTER_SEP_7, -1, CompareMethod.Text)
                                Try
                                    ' Add appends a value, which on a fresh contact is also the
                                    ' first one. Each property is committed on its own, so one
                                    ' rejected attribute is logged and the remaining entries are
                                    ' still tried.
                                    newcontact.Properties(strPropValues(2)).Add(strPropValues(3))
                                    newcontact.CommitChanges()
                                    LogMessage(" • " & strPropValues(2) & "=" & strPropValues(3) & " (" & strPropValues(1) & ")", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                                Catch ex As Exception
                                    LogMessage(">>> ERROR in setting property [" & strPropValues(2) & "] " & ex.Message, LogMessageEnum.eError, True)
                                End Try
                            End If
                        Next strEntry
                    End If
                    '--- add group membership
                    If Not Data(6) = "" Then
                        '--- adapt variables for 0.1 ==> 0.5.5 upgrade
                        If Data(6).Contains(MASTER_SEP_6) Then Data(6) = Replace(Data(6), MASTER_SEP_6, MASTER_SEP_9)
                        ' Empty items are skipped, so a leading, trailing or doubled separator
                        ' adds nothing. Each item is a group name relative to the domain root,
                        ' such as "CN=G,OU=Groups", to which lDomain is appended.
                        Dim strGroupList() As String = Split(Data(6), MASTER_SEP_9, -1, CompareMethod.Text)
                        For Each strEntry As String In strGroupList
                            If Not strEntry = "" Then
                                Dim grp As DirectoryServices.DirectoryEntry = Nothing
                                Try
                                    If lADUsername = "" Then
                                        grp = New DirectoryServices.DirectoryEntry("LDAP://" & strEntry & "," & lDomain)
                                    Else
                                        grp = New DirectoryServices.DirectoryEntry("LDAP://" & lDomainOrg & "/" & strEntry & "," & lDomain, lADUsername, lADPassword)
                                    End If
                                    ' Binding the group first separates two failures. A group that
                                    ' cannot be bound is reported as missing by the outer catch,
                                    ' while a failing Add is reported by the inner one.
                                    grp.RefreshCache()
                                    Try
                                        ' The group's ADSI Add method takes the member's ADsPath,
                                        ' so the contact's Path string is passed rather than its
                                        ' distinguished name alone.
                                        grp.Invoke("Add", New Object() {newcontact.Path.ToString})
                                        grp.CommitChanges()
                                        LogMessage(" • contact added to group [" & strEntry & "," & lDomain & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                                    Catch ex As Exception
                                        LogMessage(">>> ERROR: could not add contact to group", LogMessageEnum.eError, True)
                                    End Try
                                Catch ex As Exception
                                    LogMessage(">>> ERROR: group [" & strEntry & "," & lDomain & "] does not exist! (" & ex.Message & ")", LogMessageEnum.eError, True)
                                End Try
                            End If
                        Next strEntry
                    End If
                Catch ex As Exception
                    LogMessage(">>> ERROR: Create Contact Failed (" & ex.Message & ")", LogMessageEnum.eError, True)
                    Exit Sub
                End Try
            Catch ex As Exception
                ' Reached when the container bind fails, before any contact has been created.
                LogMessage(">>> ERROR: could not bind to Active Directory root (" & ex.Message & ")", LogMessageEnum.eError, True)
                Exit Sub
            End Try
            LogMessage("-- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
        Catch ex As Exception
            ' Also catches failures outside the inner blocks, such as a Data array shorter than
            ' the fields read above, and labels them with the current command name.
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    ''' <summary>
    ''' Updates an existing contact named by Data(3) in the container GetDomainInfo derives. It uses
    ''' the same field layout as RunADcreateContact plus Data(7), a list of groups to leave. Each
    ''' property and each group change is applied and logged on its own.
    ''' </summary>
    Friend Sub RunADmodifyContact(ByVal Data() As String)
        Try
            LogMessage("-- Modify Active Directory Contact" & lADoption, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            GetDomainInfo(Data(1), Data(4))
            LogMessage(" • Domain: " & lDomain, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            If Not Data(4) = "" Then LogMessage(" • Organizational Unit: " & Data(4), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            LogMessage(" • Modify contact: CN=" & Data(3) & "," & lDomain2, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            Try
                Try
                    Dim myGC As DirectoryServices.DirectoryEntry
                    If lADUsername = "" Then
                        ' The DirectoryEntry constructor only records the path; the server is
                        ' contacted at the first property read or commit. A contact that does not
                        ' exist therefore shows up through the per-property and per-group handlers
                        ' below.
                        myGC = New DirectoryServices.DirectoryEntry("LDAP://CN=" & Data(3) & "," & lDomain2)
                    Else
                        myGC = New DirectoryServices.DirectoryEntry("LDAP://" & lDomainOrg & "/CN=" & Data(3) & "," & lDomain2, lADUsername, lADPassword)
                    End If
                    If Not myGC Is Nothing Then
                        '--- set properties
                        If Not Data(5) = "" Then
                            Dim strPropList() As String = Split(Data(5), MASTER_SEP_4, -1, CompareMethod.Text)
                            For Each strEntry As String In strPropList
                                If Not strEntry = "" Then
                                    Dim strPropValues() As String = Split(strEntry, MASTER_SEP_7, -1, CompareMethod.Text)
                                    Try
                                        ' Contains is checked first because assigning value 0 of
                                        ' an attribute that has no values fails. When the
                                        ' attribute is present only the first value is replaced,
                                        ' so any further values of a multi-valued attribute stay.
                                        If myGC.Properties.Contains(strPropValues(2)) Then
                                            myGC.Properties(strPropValues(2))(0) = strPropValues(3)
                                        Else
                                            myGC.Properties(strPropValues(2)).Add(strPropValues(3))
                                        End If
                                        myGC.CommitChanges()
                                        LogMessage(" • " & strPropValues(2) & "=" & strPropValues(3) & " (" & strPropValues(1) & ")", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                                    Catch ex As Exception
                                        LogMessage(">>> ERROR in setting property [" & strPropValues(2) & "] " & ex.Message, LogMessageEnum.eError, True)
                                    End Try
                                End If
                            Next strEntry
                        End If
                        '--- add group membership
                        If Not Data(6) = "" Then
                            '--- adapt variables for 0.1 ==> 0.5.5 upgrade
                            If Data(6).Contains(MASTER_SEP_6) Then Data(6) = Replace(Data(6), MASTER_SEP_6, MASTER_SEP_9)
                            ' Same list format and group path rule as the add loop in
                            ' RunADcreateContact; the member passed to the group is this contact's
                            ' Path string.
                            Dim strGroupList() As String = Split(Data(6), MASTER_SEP_9, -1, CompareMethod.Text)
                            For Each strEntry As String In strGroupList
                                If Not strEntry = "" Then
                                    Dim grp As DirectoryServices.DirectoryEntry = Nothing
                                    Try
                                        If lADUsername = "" Then
                                            grp = New DirectoryServices.DirectoryEntry("LDAP://" & strEntry & "," & lDomain)
                                        Else
                                            grp = New DirectoryServices.DirectoryEntry("LDAP://" & lDomainOrg & "/" & strEntry & "," & lDomain, lADUsername, lADPassword)
                                        End If
                                        grp.RefreshCache()
                                        Try
                                            grp.Invoke("Add", New Object() {myGC.Path.ToString})
                                            grp.CommitChanges()
                                            LogMessage(" • contact added to group [" & strEntry & "," & lDomain & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                                        Catch ex As Exception
                                            LogMessage(">>> ERROR: could not add contact to group", LogMessageEnum.eError, True)
                                        End Try
                                    Catch ex As Exception
                                        LogMessage(">>> ERROR: group [" & strEntry & "," & lDomain & "] does not exist! (" & ex.Message & ")", LogMessageEnum.eError, True)
                                    End Try
                                End If
                            Next strEntry
                        End If
                        '-- remove group membership
                        If Not Data(7) = "" Then
                            '--- adapt variables for 0.1 ==> 0.5.5 upgrade
                            If Data(7).Contains(MASTER_SEP_6) Then Data(7) = Replace(Data(7), MASTER_SEP_6, MASTER_SEP_9)
                            ' Data(7) uses the same format as Data(6). Removals run after all
                            ' additions in the same call.
                            Dim strGroupList() As String = Split(Data(7), MASTER_SEP_9, -1, CompareMethod.Text)
                            For Each strEntry As String In strGroupList
                                If Not strEntry = "" Then
                                    Dim grp As DirectoryServices.DirectoryEntry = Nothing
                                    Try
                                        If lADUsername = "" Then
                                            grp = New DirectoryServices.DirectoryEntry("LDAP://" & strEntry & "," & lDomain)
                                        Else
                                            grp = New DirectoryServices.DirectoryEntry("LDAP://" & lDomainOrg & "/" & strEntry & "," & lDomain, lADUsername, lADPassword)
                                        End If
                                        grp.RefreshCache()
                                        Try
                                            ' A failure of Remove is logged here; a group that
                                            ' cannot be bound is reported below.
                                            grp.Invoke("Remove", New Object() {myGC.Path.ToString})
                                            grp.CommitChanges()
                                            LogMessage(" • contact removed from group [" & strEntry & "," & lDomain & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                                        Catch ex As Exception
                                            LogMessage(">>> ERROR: could not remove contact from group (" & ex.Message & ")", LogMessageEnum.eError, True)
                                        End Try
                                    Catch ex As Exception
                                        LogMessage(">>> ERROR: group [" & strEntry & "," & lDomain & "] does not exist! (" & ex.Message & ")", LogMessageEnum.eError, True)
                                    End Try
                                End If
                            Next strEntry
                        End If
                    Else
                        LogMessage(">>> ERROR: Contact [" & Data(3) & "] not found!", LogMessageEnum.eError, True)
                    End If
                Catch ex As Exception
                    LogMessage(">>> ERROR: Create Contact Failed (" & ex.Message & ")", LogMessageEnum.eError, True)
                    Exit Sub
                End Try
            Catch ex As Exception
                LogMessage(">>> ERROR: could not bind to Active Directory root (" & ex.Message & ")", LogMessageEnum.eError, True)
                Exit Sub
            End Try
            ' Also reached when individual properties or groups failed, since those errors are
            ' handled per entry. Only a failure outside those loops stops before this line.
            LogMessage("-- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the contact Data(3) from the container derived from Data(1) and Data(4). The contact
    ''' is bound first, then its container, and the container removes it as a child.
    ''' </summary>
    Friend Sub RunADdeleteContact(ByVal Data() As String)
        Try
            LogMessage("-- Delete Active Directory Contact" & lADoption, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            ' The OU matters because both the contact path and its parent are built from lDomain2.
            ' A contact in another OU is reached only when that OU is given in Data(4).
            GetDomainInfo(Data(1), Data(4))
            LogMessage(" • Domain: " & lDomain, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            If Not Data(4) = "" Then LogMessage(" • Organizational Unit: " & Data(4), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            LogMessage(" • Contact: " & Data(3), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            Try
                Dim myGC As DirectoryServices.DirectoryEntry
                ' This local DirectoryEntry hides the module-level UserPrincipal of the same name
                ' inside this sub, so the user state shared by the user commands is not touched.
                Dim myUser As DirectoryServices.DirectoryEntry = Nothing
                If lADUsername = "" Then
                    myGC = New DirectoryServices.DirectoryEntry("LDAP://CN=" & Data(3) & "," & lDomain2)
                Else
                    myGC = New DirectoryServices.DirectoryEntry("LDAP://" & lDomainOrg & "/CN=" & Data(3) & "," & lDomain2, lADUsername, lADPassword)
                End If
                ' RefreshCache binds the contact, so a contact that does not exist throws here.
                ' The catch at the end of this block logs it before the container is ever bound.
                myGC.RefreshCache()
                If Not myGC Is Nothing Then
                    LogMessage(" • Deleting contact [" & Data(3) & "] from domain [" & lDomain & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    Try
                        If lADUsername = "" Then
                            myUser = New DirectoryServices.DirectoryEntry("LDAP://" & lDomain2)
                        Else
                            ' Same server-insertion rewrite as in RunADcreateContact, applied to
                            ' lDomain2, the parent the contact path was built under.
                            myUser = New DirectoryServices.DirectoryEntry(Text.RegularExpressions.Regex.Replace("LDAP://" & lDomain2, "(?i:ldap://(.+))", "LDAP://" & lDomainOrg & "/$1"), lADUsername, lADPassword)
                        End If
                        If Not myUser Is Nothing Then
                            myUser.RefreshCache()
                            Try
                                ' Children.Remove deletes the bound contact from its container.
                                ' "Done" is logged only inside this success path, unlike the other
                                ' commands.
                                myUser.Children.Remove(myGC)
                                LogMessage(" • contact deleted", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                                LogMessage("-- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                            Catch ex As Exception
                                LogMessage(">>> ERROR: " & ex.Message, LogMessageEnum.eError, True)
                            End Try
                        Else
                            LogMessage(">>> ERROR: could not bind to Active Directory root", LogMessageEnum.eError, True)
                        End If
                    Catch ex As Exception
                        LogMessage(">>> ERROR: could not bind to Active Directory root (" & ex.Message & ")", LogMessageEnum.eError, True)
                    End Try
                Else
                    LogMessage(" -> contact not found!", LogMessageEnum.eWarning, True)
                End If
            Catch ex As Exception
                LogMessage(">>> ERROR: " & ex.Message, LogMessageEnum.eError, True)
            End Try
        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    ''' <summary>
    ''' Turns the domain field into distinguished names held in shared fields. "RootDSE" asks the
    ''' directory for its default naming context and rebuilds the dotted name from it; a dotted name
    ''' becomes one DC part per label; anything else becomes a single DC part. lDomain gets the
    ''' domain DN, lDomain2 the target container, and lDomainLDAP and lDomainLDAP2 LDAP URLs.
    ''' </summary>
    Private Sub GetDomainInfo(ByVal strDomain As String, ByVal strOU As String, Optional ByVal strGroup As String = "")
        '--- get the domain name
        Try
            ' This is set before anything can fail. If a later step throws, lDomainOrg already
            ' holds the new value while lDomain and the path fields are cleared in the catch
            ' below.
            lDomainOrg = strDomain

            Dim myDomain As String = ""
            If strDomain = "RootDSE" Then
                Dim DSE As New DirectoryServices.DirectoryEntry("LDAP://" & strDomain)
                ' this query will return: "OU=DomainControllers,DC=mydomain,DC=local"
                myDomain = DSE.Properties("DefaultNamingContext").Value.ToString
                lDomainOrg = ""
                Dim strDC() As String = myDomain.Split(","c)
                For Each strEntry As String In strDC
                    ' Each comma part keeps the text after its first "=". A naming context
                    ' "DC=a,DC=b" gives "a.b.", and the trailing dot is cut below, leaving
                    ' lDomainOrg "a.b" for server-qualified binds.
                    lDomainOrg &= strEntry.Substring(strEntry.IndexOf("=") + 1) & "."
                Next
                lDomainOrg = lDomainOrg.Substring(0, lDomainOrg.Length - 1)
            ElseIf strDomain.Contains(".") Then
                Dim strDC() As String = strDomain.Split("."c)
                For intCtr1 As Integer = 0 To strDC.Length - 1
                    ' Empty labels are skipped, so "a..b." builds "DC=a,DC=b," and the trailing
                    ' comma is trimmed to "DC=a,DC=b". A name with no dot, such as "a", takes the
                    ' branch below and becomes "DC=a".
                    If Not strDC(intCtr1) = "" Then myDomain &= "DC=" & strDC(intCtr1) & ","
                Next
                If Microsoft.VisualBasic.Right(myDomain, 1) = "," Then myDomain = Microsoft.VisualBasic.Left(myDomain, myDomain.Length - 1)
            Else
                myDomain = "DC=" & strDomain
            End If

            ' With no OU the container is the default Users container, for example
            ' "CN=Users,DC=a,DC=b". Otherwise the OU text is placed as given in front of the
            ' domain DN, so it must already be in DN form, such as "OU=Sub,OU=Staff".
            If strOU = "" Then
                lDomain2 = "CN=Users," & myDomain
                lDomainLDAP = "LDAP://CN=Users," & myDomain
                lDomainLDAP2 = "LDAP://" & myDomain
            Else
                lDomain2 = strOU & "," & myDomain
                ' strGroup affects only lDomainLDAP, which then names "CN=" plus the group inside
                ' the OU instead of a Users container below it.
                If Not strGroup = "" Then
                    lDomainLDAP = "LDAP://CN=" & strGroup & "," & strOU & "," & myDomain
                Else
                    lDomainLDAP = "LDAP://CN=Users," & strOU & "," & myDomain
                End If
                lDomainLDAP2 = "LDAP://" & strOU & "," & myDomain
            End If
            lDomain = myDomain

        Catch ex As Exception
            ' Messages that are blank after trimming are not logged. Clearing the four path fields
            ' keeps values from an earlier command out of later binds.
            If Not ex.Message.Trim = "" Then LogMessage(">>> ERROR in GetDomainInfo: " & ex.Message, LogMessageEnum.eError, True)
            lDomain = ""
            lDomain2 = ""
            lDomainLDAP = ""
            lDomainLDAP2 = ""
            '-- Invalid domain
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Creates the user Data(3) when GetUserPrincipal finds no match. CreateUser saves the account
    ''' and sets myUser, ModifyUser writes the attribute list, and SetUser applies account options,
    ''' groups and the password. Each step runs only if the previous one returned True.
    ''' </summary>
    Friend Sub RunADcreateUser(ByVal Data() As String)
        Try
            LogMessage("-- Create Active Directory User" & lADoption, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            GetDomainInfo(Data(1), Data(4))

            '--- adapt data for 0.1 ==> 1.1 upgrade
            If Data(14).Contains(MASTER_SEP_6) Then Data(14) = Replace(Data(14), MASTER_SEP_6, MASTER_SEP_9)
            If Data(15).Contains(MASTER_SEP_6) Then Data(15) = Replace(Data(15), MASTER_SEP_6, MASTER_SEP_9)

            LogMessage(" • Domain: " & lDomain, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            If Not Data(4) = "" Then LogMessage(" • Organizational Unit: " & Data(4), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            LogMessage(" • Create user: " & Data(3), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            ' GetUserPrincipal is called without a container, so it searches the whole domain, not
            ' only the OU. An account with that name anywhere in the domain counts as existing.
            myUser = GetUserPrincipal(Data(3))
            ' True only when the server name could not be resolved. That error is already logged,
            ' and no "Done" line follows.
            If bDomainError Then    ' / binding to domain failed
                Exit Sub
            End If

            ' A lookup that threw is logged inside GetUserPrincipal and also returns Nothing, so
            ' it leads into CreateUser just like a missing account.
            If myUser Is Nothing Then
                If CreateUser(Data) = True Then
                    ' Create passes bSilent True, which suppresses only the "Modifying user
                    ' properties" heading; each written attribute is still logged.
                    If ModifyUser(Data, True) = True Then
                        SetUser(Data, True)
                    End If
                End If
            Else
                LogMessage(" -> user already exists!", LogMessageEnum.eWarning, True)
            End If
            LogMessage("-- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    ''' <summary>
    ''' Finds a user by sAMAccountName below lDomainLDAP2 and returns its DirectoryEntry. It returns
    ''' Nothing on any failure, including no match, since FindOne then returns Nothing and
    ''' GetDirectoryEntry on it throws into the catch.
    ''' </summary>
    Private Function getUser(ByVal strUsername As String) As DirectoryServices.DirectoryEntry
        Try
            '--- bind to the AD root
            Dim root As DirectoryServices.DirectoryEntry
            If lADUsername = "" Then
                root = New DirectoryServices.DirectoryEntry(lDomainLDAP2)
            Else
                root = New DirectoryServices.DirectoryEntry(Text.RegularExpressions.Regex.Replace(lDomainLDAP2, "(?i:ldap://(.+))", "LDAP://" & lDomainOrg & "/$1"), lADUsername, lADPassword)
            End If
            root.RefreshCache()
            '--- define the search filter
            Dim strSafeName As String = If(strUsername, "").Replace("\", "\5c").Replace("*", "\2a").Replace("(", "\28").Replace(")", "\29").Replace(ChrW(0), "\00")
            Dim strFilter As String = "(SAMAccountName=" & strSafeName & ")"
            Dim deSearch As New DirectoryServices.DirectorySearcher(root, strFilter)
            '--- search for the entry in question
            Return deSearch.FindOne.GetDirectoryEntry()
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Uses the whole-domain lookup, so a host resolution failure or a lookup error also yields
    ''' False.
    ''' </summary>
    Private Function userExists(ByVal strUser As String) As Boolean
        Return Not (GetUserPrincipal(strUser) Is Nothing)
    End Function

    ''' <summary>
    ''' Searches only inside lDomain2, the container from the last GetDomainInfo call, while the
    ''' group lookups in SetUser search the whole domain.
    ''' </summary>
    Private Function groupExists(ByVal strGroup As String) As Boolean
        Try
            Return GetGroupPrincipal(strGroup, lDomain2) IsNot Nothing
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Updates an existing user. ModifyUser writes attributes and, if it returns True, SetUser
    ''' applies options, groups and password. The flags Data(18), Data(16) and Data(17) let a modify
    ''' command skip attributes, options and password, or groups, by being "0".
    ''' </summary>
    Friend Sub RunADmodifyUser(ByVal Data() As String)
        Try
            LogMessage("-- Modify Active Directory User" & lADoption, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            GetDomainInfo(Data(1), Data(4))
            LogMessage(" • Domain: " & lDomain, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            If Not Data(4) = "" Then LogMessage(" • Organizational Unit: " & Data(4), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            LogMessage(" • Modify user: " & Data(3), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            ' Same whole-domain lookup as for create. The found principal goes into the module
            ' field so ModifyUser and SetUser act on it.
            myUser = GetUserPrincipal(Data(3))
            If bDomainError Then    ' / binding to domain failed
                Exit Sub
            End If

            If Not myUser Is Nothing Then
                If ModifyUser(Data, False) = True Then
                    SetUser(Data, False)
                End If
            Else
                LogMessage(" -> user not found!", LogMessageEnum.eWarning, True)
            End If
            LogMessage("-- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes a user. Here Data(4) is the account name, not the OU as in the other commands, and
    ''' GetDomainInfo gets an empty OU because the lookup spans the domain anyway.
    ''' </summary>
    Friend Sub RunADdeleteUser(ByVal Data() As String)
        Try
            LogMessage("-- Delete Active Directory User" & lADoption, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            GetDomainInfo(Data(1), "")
            LogMessage(" • Domain: " & lDomain, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            LogMessage(" • User: " & Data(4), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            Dim delUser As UserPrincipal
            ' A local variable is used, so the module's myUser from an earlier command is neither
            ' read nor replaced.
            delUser = GetUserPrincipal(Data(4))
            If bDomainError Then    ' / binding to domain failed
                Exit Sub
            End If
            If Not delUser Is Nothing Then
                LogMessage(" • Deleting user [" & Data(4) & "] from domain [" & lDomain & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                Try
                    ' If Delete throws, the underlying DirectoryEntry is removed with DeleteTree,
                    ' which also deletes any child objects of the account. A failure there goes to
                    ' the outer catch, so "user deleted" is logged only after one of the two
                    ' succeeded.
                    delUser.Delete()
                Catch ex As Exception
                    CType(delUser.GetUnderlyingObject(), DirectoryServices.DirectoryEntry).DeleteTree()
                End Try
                LogMessage(" • user deleted", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            Else
                LogMessage(" -> user not found!", LogMessageEnum.eWarning, True)
            End If
            LogMessage("-- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the context on lDomain2, so the account is created in the OU or in the Users
    ''' container. It sets sAMAccountName and userPrincipalName both to Data(3) and stores the saved
    ''' principal in myUser for ModifyUser and SetUser.
    ''' </summary>
    Private Function CreateUser(ByVal Data() As String) As Boolean
        Try
            LogMessage("-- Creating user [" & Data(3) & "] on [" & lDomain & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            Dim ctx As PrincipalContext
            If lADUsername = "" Then
                ctx = New PrincipalContext(ContextType.Domain, lDomainOrg, lDomain2)
            Else
                ctx = New PrincipalContext(ContextType.Domain, lDomainOrg, lDomain2, lADUsername, lADPassword)
            End If
            Dim newUser = New UserPrincipal(ctx)
            newUser.SamAccountName = Data(3)
            newUser.UserPrincipalName = Data(3)
            ' If SetPassword or the second Save throws, the account written by this first Save
            ' stays in the directory. The method then returns False, and RunADcreateUser skips
            ' ModifyUser and SetUser.
            newUser.Save()
            ' Data(7) is the same password field that SetUser writes again at its end when Data(6)
            ' is "1".
            newUser.SetPassword(Data(7))
            newUser.Enabled = True
            newUser.Save()
            LogMessage(" • user [" & Data(3) & "] created", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            '--- finetune
            myUser = newUser
            Return True
        Catch ex As Exception
            If Not ex.Message.Trim = "" Then LogMessage(">>> ERROR in CreateUser: " & ex.Message, LogMessageEnum.eError, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Applies account options, group changes and the password to myUser. Which blocks run depends
    ''' on gCommandName: every block for "ADcreateUser", and for "ADmodifyUser" only those whose
    ''' flag is not "0". Data(16) controls options and password, Data(17) groups. Group removals
    ''' also need bCreate False.
    ''' </summary>
    Private Sub SetUser(ByVal Data() As String, ByVal bCreate As Boolean)
        Try
            Dim strData() As String = {}

            '-- adapt for 1.0.0.2 upgrade
            If Data(22) = "" Then Data(22) = "1"

            LogMessage("-- Set user properties", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            If myUser Is Nothing Then
                LogMessage(">>> ERROR in SetUser: could not make a reference to " & "user [" & Data(3) & "][1]", LogMessageEnum.eError, True)
                Exit Sub
            End If

            ' Or and And do not short-circuit, so Data(16) is read for create commands too. The
            ' array must reach index 22 in any case, because Data(22) is read above.
            If gCommandName = "ADcreateUser" Or (gCommandName = "ADmodifyUser" And Data(16) <> "0") Then
                ' Only the exact texts "DISABLE" and "ENABLE" change the account state; any other
                ' value leaves it as it is.
                Select Case Data(5)
                    Case Is = "DISABLE"
                        myUser.Enabled = False
                        myUser.Save()
                        LogMessage(" • user disabled", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    Case Is = "ENABLE"
                        myUser.Enabled = True
                        myUser.Save()
                        LogMessage(" • user enabled", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                End Select

                ' Data(22) gates the password options. An empty value was turned into "1" above,
                ' so only an explicit other value such as "0" skips never-expires, must-change and
                ' cannot-change.
                If Data(22) = "1" Then
                    If Data(21) = "1" Then 'passwordneverexpires
                        myUser.PasswordNeverExpires = True
                        myUser.Save()
                        LogMessage(" • password never expires is enabled", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    Else
                        myUser.PasswordNeverExpires = False
                        myUser.Save()
                        LogMessage(" • password never expires is disabled", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    End If

                    ' ExpirePasswordNow runs only for "1"; any other value does not undo an
                    ' earlier expiry.
                    If Data(10) = "1" Then 'mustchangepassword
                        myUser.ExpirePasswordNow()
                        myUser.Save()
                        LogMessage(" • user must change password at next logon", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    End If
                    If Data(11) = "1" Then 'cannotchangepassword
                        myUser.UserCannotChangePassword = True
                    Else
                        myUser.UserCannotChangePassword = False
                    End If
                    myUser.Save()
                    If Data(11) = "1" Then LogMessage(" • user cannot change password", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                End If

                ' Unlocking happens only for "1" and only while the account is actually locked
                ' out, so an account that is not locked produces no log line.
                If Data(12) = "1" Then
                    If myUser.IsAccountLockedOut Then
                        myUser.UnlockAccount()
                        myUser.Save()
                        LogMessage(" • user unlocked", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    End If
                End If

                Select Case Data(8)
                    Case Is = "NOEXPIRATION"
                        ' The fixed date is parsed with the invariant culture and an exact
                        ' "dd-MM-yyyy" pattern, so the result does not depend on the machine's
                        ' regional settings.
                        myUser.AccountExpirationDate = Date.ParseExact("01-01-1601", "dd-MM-yyyy", System.Globalization.DateTimeFormatInfo.InvariantInfo)
                        myUser.Save()
                        LogMessage(" • account expiration disabled", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    Case Is = "EXPIRATION"
                        If Not Data(9) = "" Then
                            ' Data(9) is a day count parsed with the current culture and added to
                            ' the current time. "30" gives now plus 30 days, and "1.5" gives 36
                            ' hours where the decimal separator is a dot. The log line reads
                            ' Date.Now again, so its time can differ slightly from the stored
                            ' value.
                            myUser.AccountExpirationDate = DateAdd(DateInterval.Day, Double.Parse(Data(9)), Date.Now)
                            myUser.Save()
                            LogMessage(" • account expiration date set to " & DateAdd("d", Double.Parse(Data(9)), Date.Now).ToString, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                        ElseIf Not Data(20) = "" Then
                            ' Used only when Data(9) is empty. Data(20) must match "dd-MM-yyyy
                            ' HH:mm" exactly, with a 24-hour clock. Otherwise ParseExact throws
                            ' and the outer catch ends SetUser, skipping groups and password.
                            myUser.AccountExpirationDate = Date.ParseExact(Data(20), "dd-MM-yyyy HH:mm", System.Globalization.DateTimeFormatInfo.InvariantInfo)
                            myUser.Save()
                            LogMessage(" • account expiration date set to " & Data(20), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                        End If
                    ' Any mode other than these three leaves the expiration date untouched, like
                    ' "UNCHANGED" but without a log line.
                    Case Is = "UNCHANGED"
                        LogMessage(" • no change in account expiration", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                End Select
            End If


            If gCommandName = "ADcreateUser" Or (gCommandName = "ADmodifyUser" And Data(17) <> "0") Then
                '----- add user to the specified groups
                If Data(14) <> "" Then
                    ' Entries are group names relative to the domain root, as in the contact code;
                    ' empty entries are skipped.
                    strData = Split(Data(14), MASTER_SEP_9, -1, CompareMethod.Text)
                    For intCtr As Integer = 0 To strData.Length - 1
                        If strData(intCtr) <> "" Then
                            LogMessage(" • adding to group: " & strData(intCtr), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                            '--- Check if group is already a member of   > 2.0.0.6
                            Dim grp As GroupPrincipal
                            ' The regex keeps only the text between "CN=" and the next comma. So
                            ' "CN=Sales,OU=Groups" looks up "Sales" across the whole domain, while
                            ' the full DN comparison below still decides membership.
                            grp = GetGroupPrincipal((Text.RegularExpressions.Regex.Replace(strData(intCtr), "(CN=)([^,]*).*", "$2", Text.RegularExpressions.RegexOptions.IgnoreCase)))
                            ' An unresolvable server ends SetUser here, so later groups, removals
                            ' and the password step are skipped.
                            If bDomainError Then    ' / binding to domain failed
                                Exit Sub
                            End If
                            If Not grp Is Nothing Then
                                '--- use DirectoryEntry:
                                Dim de As System.DirectoryServices.DirectoryEntry
                                de = CType(myUser.GetUnderlyingObject(), DirectoryServices.DirectoryEntry)
                                ' The member path is read from the user's own entry, so it
                                ' names the user wherever it sits and whatever its CN.
                                Dim newUser As String = de.Path
                                Dim bIsMember As Boolean = False
                                For Each value As Object In de.Properties("memberOf")
                                    ' memberOf holds full DNs, so the entry plus lDomain is
                                    ' compared ignoring case. Entry "CN=Sales,OU=Groups" with
                                    ' lDomain "DC=a,DC=b" matches "cn=sales,ou=groups,dc=a,dc=b".
                                    ' Membership gained only through a nested group is not listed
                                    ' in memberOf and counts as absent.
                                    If CType(value, String).ToUpper = (strData(intCtr).ToUpper & "," & lDomain.ToUpper) Then
                                        bIsMember = True
                                        Exit For
                                    End If
                                Next

                                If Not bIsMember Then
                                    Dim myGrp As DirectoryServices.DirectoryEntry
                                    If lADUsername = "" Then
                                        ' The group is bound by the same path rule as in the
                                        ' contact code, with the server inserted when credentials
                                        ' are set.
                                        myGrp = New DirectoryServices.DirectoryEntry("LDAP://" & strData(intCtr) & "," & lDomain)
                                    Else
                                        myGrp = New DirectoryServices.DirectoryEntry("LDAP://" & lDomainOrg & "/" & strData(intCtr) & "," & lDomain, lADUsername, lADPassword)
                                    End If
                                    myGrp.RefreshCache()
                                    If Not myGrp Is Nothing Then
                                        Try
                                            ' newUser is the path string of the user's own entry;
                                            ' the group's ADSI Add and Remove methods take that
                                            ' ADsPath.
                                            myGrp.Invoke("Add", New Object() {newUser})
                                            myGrp.CommitChanges()
                                            myGrp.RefreshCache()
                                        Catch ex As Exception
                                            ' The inner exception's message is appended when
                                            ' present, since an error raised by an ADSI method
                                            ' called through Invoke arrives wrapped as an inner
                                            ' exception.
                                            LogMessage("ERROR: Add user to group: " & ex.Message & " (" & If(ex.InnerException Is Nothing, "", ex.InnerException.Message) & ")", LogMessageEnum.eError, True)
                                        End Try
                                    Else
                                        LogMessage("ERROR: Add user to group: group not found!", LogMessageEnum.eError, True)
                                    End If
                                Else
                                    LogMessage(" -> user is already a member of the group", LogMessageEnum.eWarning, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                                End If
                            Else
                                '-- group does not exist
                                LogMessage(" -> group does not exist!", LogMessageEnum.eError, True)
                            End If
                        End If
                    Next
                End If
                '----- remove user from the specified groups
                If Data(15) <> "" And bCreate = False Then
                    ' Removals are skipped whenever bCreate is True, even if Data(15) is set. The
                    ' membership test mirrors the add loop, so a group the user is not directly in
                    ' is only logged as a warning.
                    strData = Split(Data(15), MASTER_SEP_9, -1, CompareMethod.Text)
                    For intCtr As Integer = 0 To strData.Length - 1
                        If strData(intCtr) <> "" Then
                            LogMessage(" • removing from group: " & strData(intCtr), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                            '--- Check if group is a member of   > 2.0.0.6
                            Dim grp As GroupPrincipal
                            grp = GetGroupPrincipal((Text.RegularExpressions.Regex.Replace(strData(intCtr), "(CN=)([^,]*).*", "$2", Text.RegularExpressions.RegexOptions.IgnoreCase)))
                            If bDomainError Then    ' / binding to domain failed
                                Exit Sub
                            End If
                            If Not grp Is Nothing Then

                                '--- use DirectoryEntry:
                                Dim de As System.DirectoryServices.DirectoryEntry
                                de = CType(myUser.GetUnderlyingObject(), DirectoryServices.DirectoryEntry)
                                Dim newUser As String = de.Path
                                Dim bIsMember As Boolean = False
                                For Each value As Object In de.Properties("memberOf")
                                    If CType(value, String).ToUpper = (strData(intCtr).ToUpper & "," & lDomain.ToUpper) Then
                                        bIsMember = True
                                        Exit For
                                    End If
                                Next

                                If bIsMember Then
                                    Dim myGrp As DirectoryServices.DirectoryEntry
                                    If lADUsername = "" Then
                                        myGrp = New DirectoryServices.DirectoryEntry("LDAP://" & strData(intCtr) & "," & lDomain)
                                    Else
                                        myGrp = New DirectoryServices.DirectoryEntry("LDAP://" & lDomainOrg & "/" & strData(intCtr) & "," & lDomain, lADUsername, lADPassword)
                                    End If
                                    myGrp.RefreshCache()
                                    If Not myGrp Is Nothing Then
                                        Try
                                            myGrp.Invoke("Remove", New Object() {newUser})
                                            myGrp.CommitChanges()
                                            myGrp.RefreshCache()
                                        Catch ex As Exception
                                            LogMessage("ERROR: Remove user from group: " & ex.Message & " (" & If(ex.InnerException Is Nothing, "", ex.InnerException.Message) & ")", LogMessageEnum.eError, True)
                                        End Try
                                    Else
                                        LogMessage("ERROR: Remove user from group: group not found!", LogMessageEnum.eError, True)
                                    End If
                                Else
                                    LogMessage(" -> user is not a member of the group", LogMessageEnum.eWarning, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                                End If
                            Else
                                '-- group does not exist
                                LogMessage(" -> group does not exist!", LogMessageEnum.eError, True)
                            End If
                        End If
                    Next
                End If
            End If

            ' The password is set last, after the groups. A failure earlier in SetUser that
            ' reaches the outer catch therefore leaves the password unchanged.
            If gCommandName = "ADcreateUser" Or (gCommandName = "ADmodifyUser" And Data(16) <> "0") Then
                '----- set new password
                If Data(6) = "1" Then
                    myUser.SetPassword(Data(7))
                    myUser.Save()
                    LogMessage(" • changed password", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                End If
            End If

        Catch ex As Exception
            LogMessage(">>> ERROR in SetUser: " & ex.Message, LogMessageEnum.eError, True)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Writes the attribute list Data(13) onto the user's underlying DirectoryEntry through
    ''' ModifyUserProps. It returns True without changes for a modify command whose Data(18) is "0"
    ''' and for any other command name, so SetUser still runs in those cases.
    ''' </summary>
    Private Function ModifyUser(ByVal Data() As String, ByVal bSilent As Boolean) As Boolean
        Try
            '--- set properties
            If gCommandName = "ADcreateUser" Or (gCommandName = "ADmodifyUser" And Data(18) <> "0") Then
                If Not myUser Is Nothing Then
                    Dim deUser As System.DirectoryServices.DirectoryEntry
                    ' GetUnderlyingObject gives the DirectoryEntry behind the principal, so
                    ' attribute names from the list are written directly, including ones
                    ' UserPrincipal has no property for.
                    deUser = CType(myUser.GetUnderlyingObject(), DirectoryServices.DirectoryEntry)
                    If Not deUser Is Nothing Then
                        If ModifyUserProps(deUser, Data(13), bSilent) = True Then Return True Else Return False
                    Else
                        LogMessage(">>> ERROR in ModifyUser: user not found!", LogMessageEnum.eError, True)
                        Return False
                    End If
                Else
                    LogMessage(">>> ERROR in ModifyUser: user not found!", LogMessageEnum.eError, True)
                    Return False
                End If
            Else
                Return True
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in ModifyUser: " & ex.Message, LogMessageEnum.eError, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' propList uses the contact format: entries split on MASTER_SEP_4, fields on MASTER_SEP_7, the
    ''' name at index 2 and the value at index 3. A False from SetProperty is not logged here and
    ''' does not change the result. Only an exception, such as an entry with fewer than four fields
    ''' or a failing final commit, makes this return False.
    ''' </summary>
    Private Function ModifyUserProps(ByVal deUser As DirectoryServices.DirectoryEntry, ByVal propList As String, ByVal bSilent As Boolean) As Boolean
        Try
            If Not bSilent Then LogMessage(" -- Modifying user properties", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            Dim strPropList() As String = Split(propList, MASTER_SEP_4, -1, CompareMethod.Text)
            For intCtr As Integer = 0 To strPropList.Length - 1
                If strPropList(intCtr) <> "" Then
                    Dim strPropValues() As String = Split(strPropList(intCtr), MASTER_SEP_7, -1, CompareMethod.Text)
                    If SetProperty(deUser, strPropValues(2), strPropValues(3)) = True Then
                        LogMessage(" • " & strPropValues(2) & "=" & strPropValues(3), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    End If
                End If
            Next
            ' Commits changes SetProperty left pending, such as a CN or NAME value that was added
            ' rather than renamed.
            deUser.CommitChanges()
            Return True
        Catch ex As Exception
            LogMessage(">>> ERROR in ModifyUserProps: " & ex.Message, LogMessageEnum.eError, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes one attribute on de, and a Nothing value returns True without a change. Photo
    ''' attributes take a file path and store the file's bytes. CN and NAME rename the entry when
    ''' the attribute exists. Other names replace the first value or add one and commit at once.
    ''' </summary>
    Private Function SetProperty(ByVal de As DirectoryServices.DirectoryEntry, _
                                         ByVal pName As String, _
                                         ByVal pValue As String) As Boolean
        Try
            If Not pValue Is Nothing Then
                If pName.ToUpper = "JPEGPHOTO" Or pName.ToUpper = "THUMBNAILPHOTO" Then
                    If FileExists(pValue) Then
                        LogMessage(" • importing imagefile [" & pValue & "] into property [" & pName & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                        Using lImageIn As New IO.FileStream(pValue, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                            Using lBinaryImage3 As New IO.BinaryReader(lImageIn)
                                lBinaryImage3.BaseStream.Seek(0, IO.SeekOrigin.Begin)
                                ' The whole file is read into one byte array. BaseStream.Length is
                                ' converted with CInt, so a file longer than Integer.MaxValue
                                ' bytes raises an overflow that the catch reports.
                                Dim lData3(CInt(lBinaryImage3.BaseStream.Length - 1)) As Byte
                                lData3 = lBinaryImage3.ReadBytes(CInt(lBinaryImage3.BaseStream.Length))
                                ' Clear followed by Insert at position 0 leaves the attribute with
                                ' exactly this one binary value, replacing any earlier photo.
                                de.Properties.Item(pName).Clear()
                                de.Properties.Item(pName).Insert(0, lData3)
                                de.CommitChanges()
                            End Using
                        End Using
                    Else
                        LogMessage(">>> ERROR: Could not set attribute " & pName & ": file [" & pValue & "] not found!", LogMessageEnum.eError, True)
                        Return False
                    End If
                Else
                    Select Case pName.ToUpper
                        Case Is = "CN"
                            '--- rename user's cn
                            If de.Properties.Contains(pName) Then
                                ' An existing CN or name is changed by renaming the entry within
                                ' its container, with the value prefixed by "cn=". So NAME with
                                ' "New Name" renames the entry to "cn=New Name".
                                de.Rename("cn=" & pValue)
                            Else
                                de.Properties(pName).Add(pValue)
                            End If
                        Case Is = "NAME"
                            '--- rename user's cn
                            If de.Properties.Contains(pName) Then
                                de.Rename("cn=" & pValue)
                            Else
                                de.Properties(pName).Add(pValue)
                            End If
                        Case Else
                            ' Only value 0 is replaced, so extra values of a multi-valued
                            ' attribute remain; a first value is added when the attribute has
                            ' none.
                            If de.Properties.Contains(pName) Then
                                de.Properties(pName)(0) = pValue
                            Else
                                de.Properties(pName).Add(pValue)
                            End If
                            de.CommitChanges()
                    End Select
                End If
            End If
            Return True
        Catch ex As Exception
            ' Blank messages are not logged, but the method still returns False, which
            ' ModifyUserProps treats only as a reason not to log the property.
            If Not ex.Message.Trim = "" Then LogMessage(">>> ERROR in SetProperty: " & ex.Message, LogMessageEnum.eError, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Looks up a user by identity in lDomainOrg. It resets bDomainError, then stops early when
    ''' ADhostExists rejects the server. Otherwise it builds a PrincipalContext on strContainer if
    ''' given, or else on the whole domain, with the stored credentials when a username is set.
    ''' FindByIdentity returns Nothing when no account matches.
    ''' </summary>
    Private Function GetUserPrincipal(ByVal strIdentity As String, Optional ByVal strContainer As String = "") As UserPrincipal
        Try
            bDomainError = False
            If Not ADhostExists(lDomainOrg) Then
                LogMessage(">>> ERROR: server [" & lDomainOrg & "] could not be resolved! (not in 'hosts' file?)", LogMessageEnum.eError, True)
                bDomainError = True
                Return Nothing
            End If

            ' strContainer must be a distinguished name such as lDomain2; it limits the search to
            ' that container and everything below it.
            If strContainer <> "" Then
                If lADUsername = "" Then
                    Return UserPrincipal.FindByIdentity(New PrincipalContext(ContextType.Domain, lDomainOrg, strContainer), strIdentity)
                Else
                    Return UserPrincipal.FindByIdentity(New PrincipalContext(ContextType.Domain, lDomainOrg, strContainer, lADUsername, lADPassword), strIdentity)
                End If
            Else
                If lADUsername = "" Then
                    Return UserPrincipal.FindByIdentity(New PrincipalContext(ContextType.Domain, lDomainOrg), strIdentity)
                Else
                    Return UserPrincipal.FindByIdentity(New PrincipalContext(ContextType.Domain, lDomainOrg, lADUsername, lADPassword), strIdentity)
                End If
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in GetUserPrincipal: " & ex.Message, LogMessageEnum.eError, True)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Follows the same steps as GetUserPrincipal for groups. groupExists passes lDomain2 as the
    ''' container, while SetUser searches the whole domain by the bare CN.
    ''' </summary>
    Private Function GetGroupPrincipal(ByVal strIdentity As String, Optional ByVal strContainer As String = "") As GroupPrincipal
        Try
            bDomainError = False
            If Not ADhostExists(lDomainOrg) Then
                LogMessage(">>> ERROR: server [" & lDomainOrg & "] could not be resolved! (not in 'hosts' file?)", LogMessageEnum.eError, True)
                bDomainError = True
                Return Nothing
            End If

            If strContainer <> "" Then
                If lADUsername = "" Then
                    Return GroupPrincipal.FindByIdentity(New PrincipalContext(ContextType.Domain, lDomainOrg, strContainer), strIdentity)
                Else
                    Return GroupPrincipal.FindByIdentity(New PrincipalContext(ContextType.Domain, lDomainOrg, strContainer, lADUsername, lADPassword), strIdentity)
                End If
            Else
                If lADUsername = "" Then
                    Return GroupPrincipal.FindByIdentity(New PrincipalContext(ContextType.Domain, lDomainOrg), strIdentity)
                Else
                    Return GroupPrincipal.FindByIdentity(New PrincipalContext(ContextType.Domain, lDomainOrg, lADUsername, lADPassword), strIdentity)
                End If
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in GetGroupPrincipal: " & ex.Message, LogMessageEnum.eError, True)
            Return Nothing
        End Try
    End Function

End Module
