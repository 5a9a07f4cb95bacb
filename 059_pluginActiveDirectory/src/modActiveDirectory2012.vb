' Carries out Active Directory create, modify and delete commands for contacts and users, reading
' inputs from a positional string array Data whose fields differ per command. Each Run* entry
' point first calls GetDomainInfo, which fills the shared domain strings that every later bind and
' LDAP path is built from. Contact commands edit DirectoryEntry objects directly. User commands
' find the account through userExists, create it with CreateUser, write attributes via ModifyUser,
' ModifyUserProps and SetProperty, and only then run SetUser for flags, expiration, groups and
' password. Most steps catch and log their own errors, so one bad attribute or group does not stop
' the rest.
Imports System.DirectoryServices
Imports System.DirectoryServices.AccountManagement
Imports System.IO
Imports System.Text.RegularExpressions

''' <summary>
''' Every routine reads the module-external connection state lADUsername, lADPassword and
''' lDomainOrg. An empty lADUsername means bind as the current process identity with a serverless
''' path. Otherwise the path gets lDomainOrg as server and the binds use the explicit credentials.
''' </summary>
Module modActiveDirectory2012

    'ADS_USER_FLAG_ENUM values
    Const ADS_UF_ACCOUNTDISABLE = &H2
    ''' <summary>
    ''' These are bit masks inside userAccountControl. For example 0x10000 is 65536, so a normal
    ''' account value of 0x200 (512) becomes 0x10200 (66048) once this bit is ORed in.
    ''' </summary>
    Const ADS_UF_DONT_EXPIRE_PASSWD = &H10000
    Const ADS_UF_PASSWD_CANT_CHANGE = &H40
    Const ADS_UF_NORMAL_ACCOUNT = &H200
    Const ADS_UF_LOCKOUT = &H10

    ''' <summary>
    ''' Set only by userExists when the credentialed server name cannot be resolved, and reset at
    ''' the start of each userExists call. The user commands check it right after the lookup and
    ''' return without logging "-- Done".
    ''' </summary>
    Private bDomainError As Boolean = False

    ''' <summary>
    ''' Expects Data(1) as domain, Data(3) as the contact CN, Data(4) as an optional OU, Data(5) as
    ''' a property list and Data(6) as a group list. GetDomainInfo must run first because the
    ''' container bind reads lDomainLDAP2.
    ''' </summary>
    Friend Sub RunADcreateContact(Data() As String)
        Try
            LogMessage("-- Create Active Directory Contact" & lADoption, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

            'retrieve domain info
            GetDomainInfo(Data(1), Data(4), "")

            LogMessage(" • Domain: " & lDomain, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

            If Data(4) <> "" Then
                LogMessage(" • Organizational Unit: " & Data(4), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            End If

            ' The contact is created as a direct child of lDomain2, which is CN=Users or the OU
            ' that GetDomainInfo picked.
            LogMessage(" • Create contact: CN=" & Data(3) & "," & lDomain2, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

            'open active directory object
            Dim deRoot As DirectoryEntry = Nothing

            Try
                If lADUsername = "" Then
                    'bind using logged in user credentials
                    deRoot = New DirectoryEntry(lDomainLDAP2)
                Else
                    'bind using additional credentials
                    deRoot = New DirectoryEntry(Regex.Replace(lDomainLDAP2, "(?i:ldap://(.+))", "LDAP://" & lDomainOrg & "/$1"), lADUsername, lADPassword)
                End If

                ' RefreshCache forces the actual bind, so a bad path or bad credentials raise here
                ' and reach the "could not bind" handler, not the create handler.
                deRoot.RefreshCache()

                Dim deUser As DirectoryEntry

                Try
                    ' The object is committed once before any extra attribute is set, so it exists
                    ' on the server. Each property is then committed on its own, and a rejected
                    ' attribute does not block the others.
                    deUser = deRoot.Children.Add("CN=" & Data(3), "Contact")

                    deUser.CommitChanges()

                    'add additional properties
                    If Data(5) <> "" Then
                        Dim strProps() As String
                        ' Entries are separated by MASTER_SEP_4. Each entry is split on
                        ' MASTER_SEP_7: index 1 is a label shown only in the log, index 2 is the
                        ' attribute name and index 3 is the value.
                        strProps = Split(Data(5), MASTER_SEP_4, -1, CompareMethod.Text)
                        For Each strProp As String In strProps
                            If strProp <> "" Then
                                Dim strPropDetails() As String
                                strPropDetails = Split(strProp, MASTER_SEP_7, -1, CompareMethod.Text)
                                Try
                                    ' Add appends a value to the new object's attribute. Unlike
                                    ' the modify path, no existing value is checked.
                                    deUser.Properties(strPropDetails(2)).Add(strPropDetails(3))
                                    deUser.CommitChanges()
                                    LogMessage(" • " & strPropDetails(2) & "=" & strPropDetails(3) & " (" & strPropDetails(1) & ")", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                                Catch ex As Exception
                                    LogMessage(">>> ERROR in setting property [" & strPropDetails(2) & "] " & ex.Message, LogMessageEnum.eError, True)
                                End Try
                            End If
                        Next
                    End If

                    'add group(s)
                    If Data(6) <> "" Then
                        ' Group lists may use MASTER_SEP_6 or MASTER_SEP_9 between names, so both
                        ' are turned into MASTER_SEP_9 before the single split.
                        If Data(6).Contains(MASTER_SEP_6) Then Data(6) = Replace(Data(6), MASTER_SEP_6, MASTER_SEP_9)
                        Dim strGroups() As String
                        strGroups = Split(Data(6), MASTER_SEP_9, -1, CompareMethod.Text)
                        For Each strGroup As String In strGroups
                            If strGroup <> "" Then
                                Dim deGroup As DirectoryEntry

                                Try
                                    If lADUsername = "" Then
                                        deGroup = New DirectoryEntry("LDAP://" & strGroup & "," & lDomain)
                                    Else
                                        deGroup = New DirectoryEntry("LDAP://" & lDomainOrg & "/" & strGroup & "," & lDomain, lADUsername, lADPassword)
                                    End If

                                    ' Binding the group here keeps "group does not exist" (outer
                                    ' handler) separate from "could not add" (inner handler).
                                    deGroup.RefreshCache()

                                    Try
                                        ' The member is passed as the contact's full ADsPath,
                                        ' including the server prefix when credentials are used.
                                        deGroup.Invoke("Add", New Object() {deUser.Path.ToString()})
                                        deGroup.CommitChanges()
                                        LogMessage(" • contact added to group [" & strGroup & "," & lDomain & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                                    Catch ex As Exception
                                        LogMessage(">>> ERROR: could not add contact to group", LogMessageEnum.eError, True)
                                    End Try
                                Catch ex As Exception
                                    LogMessage(">>> ERROR: group [" & strGroup & "," & lDomain & "] does not exist! (" & ex.Message & ")", LogMessageEnum.eError, True)
                                End Try
                            End If
                        Next
                    End If
                Catch ex As Exception
                    ' Only a failure while creating the object gets here. It leaves the method
                    ' without logging "-- Done", while property and group errors are handled
                    ' inside their loops.
                    LogMessage(">>> ERROR: Create Contact Failed (" & ex.Message & ")", LogMessageEnum.eError, True)
                    Exit Sub
                End Try
            Catch ex As Exception
                LogMessage(">>> ERROR: could not bind to Active Directory root (" & ex.Message & ")", LogMessageEnum.eError, True)
                Exit Sub
            End Try

            LogMessage("-- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same Data layout as create, plus Data(7) as a list of groups to remove. The contact
    ''' is addressed by its DN, CN=Data(3) under lDomain2, so it must sit directly in that
    ''' container.
    ''' </summary>
    Friend Sub RunADmodifyContact(Data() As String)
        Try
            LogMessage("-- Modify Active Directory Contact" & lADoption, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

            'retrieve domain info
            GetDomainInfo(Data(1), Data(4), "")

            LogMessage(" • Domain: " & lDomain, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

            If Data(4) <> "" Then
                LogMessage(" • Organizational Unit: " & Data(4), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            End If

            LogMessage(" • Modify contact: CN=" & Data(3) & "," & lDomain2, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

            'open active directory object
            Try
                Dim deRoot As DirectoryEntry

                Try
                    ' This bind does not load the object. A missing contact shows up only when its
                    ' first property or path is used, inside the per-property and per-group
                    ' handlers.
                    If lADUsername = "" Then
                        'bind using logged in user credentials
                        deRoot = New DirectoryEntry("LDAP://CN=" & Data(3) & "," & lDomain2)
                    Else
                        'bind using additional credentials
                        deRoot = New DirectoryEntry("LDAP://" & lDomainOrg & "/CN=" & Data(3) & "," & lDomain2, lADUsername, lADPassword)
                    End If

                    If Not deRoot Is Nothing Then

                        'modify additional properties
                        If Data(5) <> "" Then
                            Dim strProps() As String
                            strProps = Split(Data(5), MASTER_SEP_4, -1, CompareMethod.Text)
                            For Each strProp As String In strProps
                                If strProp <> "" Then
                                    Dim strPropDetails() As String
                                    strPropDetails = Split(strProp, MASTER_SEP_7, -1, CompareMethod.Text)
                                    Try
                                        ' Replacing index 0 overwrites only the first value of a
                                        ' multi-valued attribute. An attribute with no value yet
                                        ' is added.
                                        If deRoot.Properties.Contains(strPropDetails(2)) Then
                                            deRoot.Properties(strPropDetails(2))(0) = strPropDetails(3)
                                        Else
                                            deRoot.Properties(strPropDetails(2)).Add(strPropDetails(3))
                                        End If
                                        deRoot.CommitChanges()
                                        LogMessage(" • " & strPropDetails(2) & "=" & strPropDetails(3) & " (" & strPropDetails(1) & ")", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                                    Catch ex As Exception
                                        LogMessage(">>> ERROR in setting property [" & strPropDetails(2) & "] " & ex.Message, LogMessageEnum.eError, True)
                                    End Try
                                End If
                            Next
                        End If

                        'add group(s)
                        If Data(6) <> "" Then
                            If Data(6).Contains(MASTER_SEP_6) Then Data(6) = Replace(Data(6), MASTER_SEP_6, MASTER_SEP_9)
                            Dim strGroups() As String
                            strGroups = Split(Data(6), MASTER_SEP_9, -1, CompareMethod.Text)
                            For Each strGroup As String In strGroups
                                If strGroup <> "" Then
                                    Dim deGroup As DirectoryEntry

                                    Try
                                        If lADUsername = "" Then
                                            deGroup = New DirectoryEntry("LDAP://" & strGroup & "," & lDomain)
                                        Else
                                            deGroup = New DirectoryEntry("LDAP://" & lDomainOrg & "/" & strGroup & "," & lDomain, lADUsername, lADPassword)
                                        End If

                                        deGroup.RefreshCache()

                                        Try
                                            ' Here deRoot is the contact itself, not a container,
                                            ' so its Path is the member being added.
                                            deGroup.Invoke("Add", New Object() {deRoot.Path.ToString()})
                                            deGroup.CommitChanges()
                                            LogMessage(" • contact added to group [" & strGroup & "," & lDomain & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                                        Catch ex As Exception
                                            LogMessage(">>> ERROR: could not add contact to group", LogMessageEnum.eError, True)
                                        End Try
                                    Catch ex As Exception
                                        LogMessage(">>> ERROR: group [" & strGroup & "," & lDomain & "] does not exist! (" & ex.Message & ")", LogMessageEnum.eError, True)
                                    End Try
                                End If
                            Next
                        End If

                        'remove group(s)
                        If Data(7) <> "" Then
                            ' Removal uses the same separator normalization and group DN building
                            ' as the add loop above.
                            If Data(7).Contains(MASTER_SEP_6) Then Data(7) = Replace(Data(7), MASTER_SEP_6, MASTER_SEP_9)
                            Dim strGroups() As String
                            strGroups = Split(Data(7), MASTER_SEP_9, -1, CompareMethod.Text)
                            For Each strGroup As String In strGroups
                                If strGroup <> "" Then
                                    Dim deGroup As DirectoryEntry

                                    Try
                                        If lADUsername = "" Then
                                            deGroup = New DirectoryEntry("LDAP://" & strGroup & "," & lDomain)
                                        Else
                                            deGroup = New DirectoryEntry("LDAP://" & lDomainOrg & "/" & strGroup & "," & lDomain, lADUsername, lADPassword)
                                        End If

                                        deGroup.RefreshCache()

                                        Try
                                            ' "Remove" takes the same ADsPath form that "Add"
                                            ' used, so a contact added through one bind style is
                                            ' removed through the same style.
                                            deGroup.Invoke("Remove", New Object() {deRoot.Path.ToString()})
                                            deGroup.CommitChanges()
                                            LogMessage(" • contact removed from group [" & strGroup & "," & lDomain & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                                        Catch ex As Exception
                                            LogMessage(">>> ERROR: could not remove contact from group (" & ex.Message & ")", LogMessageEnum.eError, True)
                                        End Try
                                    Catch ex As Exception
                                        LogMessage(">>> ERROR: group [" & strGroup & "," & lDomain & "] does not exist! (" & ex.Message & ")", LogMessageEnum.eError, True)
                                    End Try
                                End If
                            Next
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

            LogMessage("-- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    ''' <summary>
    ''' Data(3) is the contact CN and Data(4) an optional OU. Removal needs two binds: one to the
    ''' contact and one to the container that holds it.
    ''' </summary>
    Friend Sub RunADdeleteContact(Data() As String)
        Try
            LogMessage("-- Delete Active Directory Contact" & lADoption, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

            'retrieve domain info
            GetDomainInfo(Data(1), Data(4), "")

            LogMessage(" • Domain: " & lDomain, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

            If Data(4) <> "" Then
                LogMessage(" • Organizational Unit: " & Data(4), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            End If

            LogMessage(" • Contact: " & Data(3), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

            Dim deUser As DirectoryEntry
            Dim deRoot As DirectoryEntry = Nothing

            Try
                If lADUsername = "" Then
                    'bind using logged in user credentials
                    deUser = New DirectoryEntry("LDAP://CN=" & Data(3) & "," & lDomain2)
                Else
                    'bind using additional credentials
                    deUser = New DirectoryEntry("LDAP://" & lDomainOrg & "/CN=" & Data(3) & "," & lDomain2, lADUsername, lADPassword)
                End If

                ' Forcing the bind here makes a wrong DN or missing contact raise, and that goes
                ' to the outermost "ERROR:" handler of this block.
                deUser.RefreshCache()

                If Not deUser Is Nothing Then
                    LogMessage(" • Deleting contact [" & Data(3) & "] from domain [" & lDomain & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

                    Try
                        ' The container is lDomainLDAP2, the same one create used, so the contact
                        ' must be its direct child.
                        If lADUsername = "" Then
                            'bind using logged in user credentials
                            deRoot = New DirectoryEntry(lDomainLDAP2)
                        Else
                            'bind using additional credentials
                            deRoot = New DirectoryEntry(Regex.Replace(lDomainLDAP2, "(?i:ldap://(.+))", "LDAP://" & lDomainOrg & "/$1"), lADUsername, lADPassword)
                        End If

                        If Not deRoot Is Nothing Then
                            deRoot.RefreshCache()
                            Try
                                ' Children.Remove deletes the child object. "-- Done" is logged
                                ' only when this succeeds.
                                deRoot.Children.Remove(deUser)
                                LogMessage(" • contact deleted", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                                LogMessage("-- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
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
    ''' Derives the shared domain values that every later bind and search reads, so it must run
    ''' before them. lDomain is the domain DN. lDomain2 is the DN of the target container (CN=Users,
    ''' or the OU). lDomainLDAP2 is the LDAP path of that container, or of the domain root when a
    ''' group is given without an OU. lDomainOrg is the server used for binds with credentials. If
    ''' this fails, the error is logged and the domain and path values are cleared.
    ''' </summary>
    Friend Sub GetDomainInfo(ByVal strDomain As String, ByVal strOU As String, ByVal strGroup As String)
        'get domain info required

        Try
            'required variables
            '   the-domain (e.g. DC=sales,DC=saales,DC=contoso,DC=com)
            '   the-domain2 (e.g. CN=Users,DC=sales,DC=saales,DC=contoso,DC=com)
            lDomainOrg = strDomain

            Dim strDomainServer As String = ""

            ' The literal "RootDSE" asks the server for its default naming context, always with
            ' the process identity. That DN is then turned back into a dotted server name for
            ' lDomainOrg.
            If strDomain = "RootDSE" Then
                Dim objADroot As System.DirectoryServices.DirectoryEntry
                objADroot = New System.DirectoryServices.DirectoryEntry("LDAP://" & strDomain)

                strDomainServer = objADroot.Properties("DefaultNamingContext").Value.ToString
                lDomainOrg = ""

                ' For example, "DC=ad,DC=local" splits into "DC=ad" and "DC=local". The text after
                ' each "=" plus a dot gives "ad.local.", and the trailing dot is cut off.
                Dim strOrgItems() As String = strDomainServer.Split(",")
                For Each strItem In strOrgItems
                    lDomainOrg = lDomainOrg & strItem.Substring(strItem.IndexOf("=") + 1) & "."
                Next
                lDomainOrg = lDomainOrg.Substring(0, lDomainOrg.Length - 1)
            Else
                Dim strDomainFQDN() As String

                '   create "distinguished name"

                If strDomain.Contains(".") Then
                    ' A dotted name becomes a DN one label at a time, skipping empty labels. So
                    ' "ad.local" and "ad..local" both give "DC=ad,DC=local" once the trailing
                    ' comma is removed.
                    strDomainFQDN = strDomain.Split(".")
                    For j As Integer = 0 To strDomainFQDN.Length - 1
                        If strDomainFQDN(j) <> "" Then
                            strDomainServer = strDomainServer & "DC=" & strDomainFQDN(j) & ","
                        End If
                    Next

                    If Microsoft.VisualBasic.Right(strDomainServer, 1) = "," Then
                        strDomainServer = Microsoft.VisualBasic.Left(strDomainServer, strDomainServer.Length - 1)
                    End If
                Else
                    ' A single-label name such as "ad" gives "DC=ad".
                    strDomainServer = "DC=" & strDomain
                End If
            End If

            If strOU = "" Then
                '   the-domain2 (e.g. CN=Users,DC=sales,DC=saales,DC=contoso,DC=com)
                lDomain2 = "CN=Users," & strDomainServer
                '   the-domainLDAP (e.g. LDAP://CN=Users,DC=sales,DC=saales,DC=contoso,DC=com)
                lDomainLDAP = "LDAP://CN=Users," & strDomainServer

                If strGroup = "" Then
                    lDomainLDAP2 = "LDAP://CN=Users," & strDomainServer
                Else
                    ' With a group and no OU, the bind container widens to the domain root.
                    ' lDomain2 still names CN=Users.
                    lDomainLDAP2 = "LDAP://" & strDomainServer
                End If
            Else
                lDomain2 = strOU & "," & strDomainServer
                If strGroup <> "" Then
                    ' Only lDomainLDAP includes the group as a CN under the OU. lDomainLDAP2 stays
                    ' at the OU.
                    lDomainLDAP = "LDAP://CN=" & strGroup & "," & strOU & "," & strDomainServer
                Else
                    lDomainLDAP = "LDAP://CN=Users," & strOU & "," & strDomainServer
                End If
                lDomainLDAP2 = "LDAP://" & strOU & "," & strDomainServer
            End If

            lDomain = strDomainServer
        Catch ex As Exception
            ' Exceptions with a blank message are not logged, but the domain strings are still
            ' cleared, so later binds use empty paths.
            If ex.Message.Trim <> "" Then
                LogMessage(">>> ERROR in GetDomainInfo: " & ex.Message, LogMessageEnum.eError, True)
            End If
            lDomain = ""
            lDomain2 = ""
            lDomainLDAP = ""
            lDomainLDAP2 = ""
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Data(3) is both CN and sAMAccountName, and Data(4) is the OU. Creation goes lookup, then
    ''' CreateUser, then ModifyUser, and SetUser runs only when ModifyUser returns True. ModifyUser
    ''' gets bSilent True, so no properties header is logged.
    ''' </summary>
    Friend Sub RunADcreateUser(Data() As String)
        Try
            LogMessage("-- Create Active Directory User" & lADoption, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

            'retrieve domain info
            GetDomainInfo(Data(1), Data(4), "")

            'replace all MASTER_SEP_6 with MASTER_SEP_9
            If Data(14).Contains(MASTER_SEP_6) Then Data(14) = Replace(Data(14), MASTER_SEP_6, MASTER_SEP_9)
            ' SetUser splits the add list Data(14) and remove list Data(15) only on MASTER_SEP_9.
            ' Without this step, a list joined by MASTER_SEP_6 would be treated as one group name.
            If Data(15).Contains(MASTER_SEP_6) Then Data(15) = Replace(Data(15), MASTER_SEP_6, MASTER_SEP_9)

            LogMessage(" • Domain: " & lDomain, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

            If Data(4) <> "" Then
                LogMessage(" • Organizational Unit: " & Data(4), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            End If

            LogMessage(" • Create user: " & Data(3), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

            'create new user
            Dim dirEntry As DirectoryEntry

            ' A found entry means the name is taken. A domain resolution error ends the command
            ' here with nothing logged after the error.
            dirEntry = userExists(Data(3))
            If bDomainError Then Exit Sub

            If dirEntry Is Nothing Then
                dirEntry = CreateUser(Data)
                If dirEntry IsNot Nothing Then    'user was created
                    If ModifyUser(Data, True, dirEntry) Then SetUser(Data, True, dirEntry)
                End If
            Else
                LogMessage(" -> user already exists!", LogMessageEnum.eWarning, True)
            End If

            LogMessage("-- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    ''' <summary>
    ''' Searches lDomainLDAP2 and everything below it for an exact sAMAccountName match and returns
    ''' the first hit's entry, or Nothing. Any error is logged and also gives Nothing, so callers
    ''' cannot tell "not found" from "failed" except through bDomainError.
    ''' </summary>
    Private Function userExists(strUser As String) As DirectoryEntry
        Dim dirEntry As DirectoryEntry

        Try
            ' Cleared on every call so an earlier failure does not abort a later command.
            bDomainError = False

            'bind to active directory
            Dim deRoot As DirectoryEntry

            If lADUsername = "" Then
                'bind using logged in user credentials
                deRoot = New DirectoryEntry(lDomainLDAP2)
            Else
                ' The server name is checked only on the credentialed path, because only that path
                ' puts lDomainOrg into the LDAP path.
                If Not ADhostExists(lDomainOrg) Then
                    LogMessage(">>> ERROR: server [" & lDomainOrg & "] could not be resolved! (not in 'hosts' file?)", LogMessageEnum.eError, True)
                    bDomainError = True
                    Return Nothing
                End If

                'bind using additional credentials
                deRoot = New DirectoryEntry(Regex.Replace(lDomainLDAP2, "(?i:ldap://(.+))", "LDAP://" & lDomainOrg & "/$1"), lADUsername, lADPassword)
            End If

            If Not deRoot Is Nothing Then
                'escape special characters of the LDAP filter
                Dim strFilterUser As String = If(strUser, "").Replace("\", "\5c").Replace("*", "\2a").Replace("(", "\28").Replace(")", "\29").Replace(ChrW(0), "\00")
                ' The searcher starts at the container, so the lookup is limited to lDomainLDAP2.
                ' A delete without an OU therefore finds only accounts under CN=Users.
                Dim search As New DirectorySearcher(deRoot, "(SAMAccountName=" & strFilterUser & ")")
                Dim results As SearchResult
                results = search.FindOne()
                If Not results Is Nothing Then
                    dirEntry = results.GetDirectoryEntry()
                Else
                    dirEntry = Nothing
                End If
                ' Only the search root is disposed. The returned entry is a separate object
                ' obtained from the search result.
                deRoot.Dispose()
            Else
                dirEntry = Nothing
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in userExists: " & ex.Message, LogMessageEnum.eError, True)
            dirEntry = Nothing
        End Try

        Return dirEntry
    End Function

    ''' <summary>
    ''' Looks a group up by its relative name among the direct children of a root. Without
    ''' credentials the root is the domain DN. With credentials the root is lDomainLDAP2 on
    ''' lDomainOrg.
    ''' </summary>
    Private Function groupExists2(strGroup As String) As DirectoryEntry
        Dim dirEntry As DirectoryEntry

        Try
            'bind to active directory
            Dim deRoot As DirectoryEntry

            If lADUsername = "" Then
                'bind using logged in user credentials
                deRoot = New DirectoryEntry("LDAP://" & lDomain)
            Else
                'bind using additional credentials
                deRoot = New DirectoryEntry(Regex.Replace(lDomainLDAP2, "(?i:ldap://(.+))", "LDAP://" & lDomainOrg & "/$1"), lADUsername, lADPassword)
            End If

            If Not deRoot Is Nothing Then
                ' Children.Find looks one level deep only. A child that does not exist raises, and
                ' the handler turns that into Nothing.
                dirEntry = deRoot.Children.Find(strGroup)
            Else
                dirEntry = Nothing
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in groupExists2: " & ex.Message, LogMessageEnum.eError, True)
            dirEntry = Nothing
        End Try

        Return dirEntry
    End Function

    ''' <summary>
    ''' Field layout matches create. Data(16), Data(17) and Data(18) are switches: "0" skips the
    ''' general settings, groups and attributes sections. An absent user is only a warning.
    ''' </summary>
    Friend Sub RunADmodifyUser(Data() As String)
        Try
            LogMessage("-- Modify Active Directory User" & lADoption, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

            'retrieve domain info
            GetDomainInfo(Data(1), Data(4), "")

            LogMessage(" • Domain: " & lDomain, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

            If Data(4) <> "" Then
                LogMessage(" • Organizational Unit: " & Data(4), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            End If

            LogMessage(" • Modify user: " & Data(3), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

            Dim dirEntry As DirectoryEntry

            dirEntry = userExists(Data(3))
            If bDomainError Then Exit Sub

            If dirEntry IsNot Nothing Then
                If ModifyUser(Data, False, dirEntry) Then SetUser(Data, False, dirEntry)
            Else
                LogMessage(" -> user not found!", LogMessageEnum.eWarning, True)
            End If

            LogMessage("-- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    ''' <summary>
    ''' Here Data(4) holds the account name, not an OU. GetDomainInfo gets no OU, so userExists
    ''' looks only under CN=Users.
    ''' </summary>
    Friend Sub RunADdeleteUser(ByVal Data() As String)
        Try
            LogMessage("-- Delete Active Directory User" & lADoption, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

            'retrieve domain info
            GetDomainInfo(Data(1), "", "")

            LogMessage(" • Domain: " & lDomain, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

            LogMessage(" • User: " & Data(4), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

            Dim dirEntry As DirectoryEntry

            dirEntry = userExists(Data(4))
            If bDomainError Then Exit Sub

            If dirEntry IsNot Nothing Then
                LogMessage(" • Deleting user [" & Data(4) & "] from domain [" & lDomain & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                ' The account is deleted through the UserPrincipal from GetUserPrincipal. If that
                ' throws, the underlying DirectoryEntry is removed with DeleteTree, which also
                ' deletes any child objects.
                Dim objPrincipal As UserPrincipal = GetUserPrincipal(Data(4), False, "")
                Try
                    objPrincipal.Delete()
                Catch ex As Exception
                    Dim deAD As DirectoryEntry = CType(objPrincipal.GetUnderlyingObject(), DirectoryEntry)
                    deAD.DeleteTree()
                End Try
                LogMessage(" • user deleted", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            Else
                LogMessage(" -> user not found!", LogMessageEnum.eWarning, True)
            End If

            LogMessage("-- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    ''' <summary>
    ''' Creates an object of class "user" named CN=Data(3) in lDomainLDAP2, sets sAMAccountName, and
    ''' optionally sets the password from Data(7). It returns the new entry for ModifyUser and
    ''' SetUser, or Nothing after logging a failure.
    ''' </summary>
    Private Function CreateUser(Data() As String) As DirectoryEntry
        Dim dirEntry As DirectoryEntry

        Try
            LogMessage("-- Creating user [" & Data(3) & "] on [" & lDomain & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

            'bind to active directory
            Dim deRoot As DirectoryEntry

            If lADUsername = "" Then
                'bind using logged in user credentials
                deRoot = New DirectoryEntry(lDomainLDAP2)
            Else
                'bind using additional credentials
                deRoot = New DirectoryEntry(Regex.Replace(lDomainLDAP2, "(?i:ldap://(.+))", "LDAP://" & lDomainOrg & "/$1"), lADUsername, lADPassword)
            End If

            'create new user
            Dim deUser As DirectoryEntry = deRoot.Children.Add("CN=" & Data(3), "user")

            deUser.Properties("samAccountName").Value = Data(3)
            ' The object must exist on the server before SetPassword can be invoked, so this first
            ' commit cannot be merged with the one after the password.
            deUser.CommitChanges()

            'only set password when it is provided in the command
            If Data(7) <> "" Then deUser.Invoke("SetPassword", Data(7))

            deUser.CommitChanges()

            LogMessage(" • user [" & Data(3) & "] created", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

            dirEntry = deUser
        Catch ex As Exception
            LogMessage(">>> ERROR in CreateUser : " & ex.Message, LogMessageEnum.eError, True)
            dirEntry = Nothing
        End Try

        Return dirEntry
    End Function

    ''' <summary>
    ''' Applies status, password flags, unlock, expiration, groups and password, in that order, each
    ''' step committing on its own. On ADmodifyUser, Data(16) gates the settings and password
    ''' sections and Data(17) gates groups. An empty Data(22) defaults to "1", so the password flags
    ''' apply unless the caller sends another value.
    ''' </summary>
    Private Sub SetUser(ByVal Data() As String, bCreate As Boolean, ByRef dirEntry As DirectoryEntry)
        Dim arrGroups() As String = {}

        Try
            'convert NULL information to defaults
            If Data(22) = "" Then Data(22) = "1"

            LogMessage("-- Set user properties", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

            If dirEntry Is Nothing Then
                LogMessage(">>> ERROR in SetUser: could not make a reference to user [" & Data(3) & "][1]", LogMessageEnum.eError, True)
            Else
                If gCommandName = "ADcreateUser" Or (gCommandName = "ADmodifyUser" And Data(16) <> "0") Then
                    'general information

                    '   status
                    'accountDisabled (0x00000002) - account disabled,  (0x00000000) account enabled
                    Select Case Data(5)
                        Case "DISABLE"
                            ' Flags are read fresh before each change so earlier bits are kept.
                            ' For example 0x200 OR 0x2 gives 0x202 (disabled), and 0x202 AND NOT
                            ' 0x2 gives 0x200 again.
                            Dim currentFlags As Integer = CInt(dirEntry.Properties("userAccountControl").Value)
                            dirEntry.Properties("userAccountControl").Value = currentFlags Or ADS_UF_ACCOUNTDISABLE
                            dirEntry.CommitChanges()
                            LogMessage(" • user disabled", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                        Case "ENABLE"
                            'account enabled means the user can use the account to log on to the network
                            Dim currentFlags As Integer = CInt(dirEntry.Properties("userAccountControl").Value)
                            dirEntry.Properties("userAccountControl").Value = currentFlags And (Not ADS_UF_ACCOUNTDISABLE)
                            dirEntry.CommitChanges()
                            LogMessage(" • user enabled", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                    End Select

                    'password settings
                    If Data(22) = "1" Then

                        'password never expires
                        '   password never expires (0x10000) - the user password will never expire
                        If Data(21) = "1" Then
                            Dim currentFlags As Integer = CInt(dirEntry.Properties("userAccountControl").Value)
                            ' Data(21) "1" sets the never-expires bit, and any other value clears
                            ' it, so a modify with Data(22) "1" always writes this bit.
                            dirEntry.Properties("userAccountControl").Value = currentFlags Or ADS_UF_DONT_EXPIRE_PASSWD
                            dirEntry.CommitChanges()
                            LogMessage(" • password never expires is enabled", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                        Else
                            Dim currentFlags As Integer = CInt(dirEntry.Properties("userAccountControl").Value)
                            dirEntry.Properties("userAccountControl").Value = currentFlags And (Not ADS_UF_DONT_EXPIRE_PASSWD)
                            dirEntry.CommitChanges()
                            LogMessage(" • password never expires is disabled", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                        End If

                        '   user must change password on next logon
                        '       value 1 = check because password has expired
                        If Data(10) = "1" Then
                            ' Setting pwdLastSet to 0 forces a password change at next logon. A
                            ' Data(10) other than "1" leaves the current pwdLastSet unchanged.
                            If dirEntry.Properties.Contains("pwdLastSet") Then
                                dirEntry.Properties("pwdLastSet")(0) = 0
                            Else
                                dirEntry.Properties("pwdLastSet").Add(0)
                            End If
                            dirEntry.CommitChanges()
                            LogMessage(" • user must change password at next logon", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                        End If

                        'user cannot change password
                        '   user cannot change password (0x00000040 ) - the user cannot change the password
                        Dim objPrincipal As UserPrincipal = Nothing

                        ' And binds tighter than Or. On ADcreateUser the flag is written only when
                        ' Data(11) is "1". On ADmodifyUser this block always runs, because the
                        ' enclosing check already required Data(16) not "0", so the flag is set or
                        ' cleared.
                        If Data(11) = "1" And gCommandName = "ADcreateUser" Or (gCommandName = "ADmodifyUser" And Data(16) <> "0") Then
                            objPrincipal = GetUserPrincipal(Data(3), True, lDomain2)
                            If objPrincipal IsNot Nothing Then
                                If Data(11) = "1" Then
                                    objPrincipal.UserCannotChangePassword = True
                                Else
                                    objPrincipal.UserCannotChangePassword = False
                                End If
                                objPrincipal.Save()
                                If Data(11) = "1" Then
                                    LogMessage(" • user cannot change password", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                                End If
                            Else
                                LogMessage(">>> ERROR in SetUser: could not make a reference to user [" & Data(3) & "][2]", LogMessageEnum.eError, True)
                            End If
                        End If
                    End If

                    'account unlocked: this field determines if a disabled account should be re-enabled because it was locked.
                    '   user is locked out (0x00000010 ) - the user account is locked,
                    If Data(12) = "1" Then
                        Dim currentFlags As Integer = CInt(dirEntry.Properties("userAccountControl").Value)
                        ' The bit is toggled only when it is set, so Xor clears it. For example
                        ' 0x210 Xor 0x10 gives 0x200.
                        If Convert.ToBoolean(currentFlags And ADS_UF_LOCKOUT) Then
                            dirEntry.Properties("userAccountControl").Value = currentFlags Xor ADS_UF_LOCKOUT
                            dirEntry.CommitChanges()
                            LogMessage(" • user unlocked", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                        End If
                    End If

                    'option account expiration
                    'account never expires: This sets the accountExpires property to 0. This means Active Directory will never disable the user account due to expiration.
                    'account set to expire on a date: This sets the date in the accountExpires property
                    'account set to expire in number of days after utility is run: this set the expire date, by setting the accountExpires property, to the utility run date plus the number of days provided
                    Select Case Data(8)
                        Case "NOEXPIRATION"
                            ' An accountExpires value of 0 means the account never expires.
                            dirEntry.Properties("accountExpires").Value = 0
                            dirEntry.CommitChanges()
                            LogMessage(" • account expiration disabled", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                        Case "EXPIRATION"
                            If Data(9) <> "" Then
                                ' A day count in Data(9) takes precedence over the exact date in
                                ' Data(20). Double.Parse follows the current culture and allows
                                ' fractions, so "1.5" adds 36 hours where "." is the decimal mark.
                                ' With neither field given, nothing changes.
                                dirEntry.InvokeSet("AccountExpirationDate", DateAdd(DateInterval.Day, Double.Parse(Data(9)), DateTime.Now))
                                dirEntry.CommitChanges()
                                LogMessage(" • account expiration date set to " & Format(DateAdd("d", Double.Parse(Data(9)), DateTime.Now), "dd-MM-yyyy"), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                            ElseIf Data(20) <> "" Then
                                ' The exact date must match "dd-MM-yyyy HH:mm", with day first and
                                ' a 24-hour clock. Any other shape throws into SetUser's handler
                                ' and skips every later step.
                                dirEntry.InvokeSet("AccountExpirationDate", DateTime.ParseExact(Data(20), "dd-MM-yyyy HH:mm", System.Globalization.DateTimeFormatInfo.InvariantInfo))
                                dirEntry.CommitChanges()
                                LogMessage(" • account expiration date set to " & Data(20), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                            End If
                        Case "UNCHANGED"
                            LogMessage(" • no change in account expiration", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                    End Select
                End If

                'groups
                If gCommandName = "ADcreateUser" Or (gCommandName = "ADmodifyUser" And Data(17) <> "0") Then
                    ' Group entries are DNs relative to lDomain, the same form used for contacts.
                    If Data(14) <> "" Then
                        arrGroups = Split(Data(14), MASTER_SEP_9, -1, CompareMethod.Text)

                        For i As Integer = 0 To arrGroups.Length - 1
                            If arrGroups(i) <> "" Then
                                LogMessage(" • adding to group: " & arrGroups(i), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

                                'get user distinguished name
                                Dim userDistinguishedName As String = dirEntry.Path

                                'check if user is already in the group
                                Dim bUserIsMember As Boolean = False
                                For Each member As String In dirEntry.Properties("memberOf")
                                    ' memberOf holds full DNs, so the relative group name is
                                    ' extended and both sides are compared without regard to case.
                                    ' For example "cn=Sales,OU=Groups" matches
                                    ' "CN=SALES,OU=GROUPS,DC=AD,DC=LOCAL".
                                    If member.ToUpper = arrGroups(i).ToUpper & "," & lDomain.ToUpper Then
                                        bUserIsMember = True
                                        Exit For
                                    End If
                                Next

                                If Not bUserIsMember Then
                                    'get group
                                    Dim deGroup As DirectoryEntry

                                    If lADUsername = "" Then
                                        deGroup = New DirectoryEntry("LDAP://" & arrGroups(i) & "," & lDomain)
                                    Else
                                        deGroup = New DirectoryEntry("LDAP://" & lDomainOrg & "/" & arrGroups(i) & "," & lDomain, lADUsername, lADPassword)
                                    End If

                                    Try
                                        deGroup.RefreshCache()
                                    Catch ex As Exception
                                        ' A group that cannot be bound is set to Nothing, so the
                                        ' next check reports "group not found" and the loop moves
                                        ' on to the next group.
                                        deGroup = Nothing
                                    End Try
                                    If Not deGroup Is Nothing Then
                                        'add user to group
                                        Try
                                            deGroup.Invoke("Add", New Object() {userDistinguishedName})
                                            deGroup.CommitChanges()
                                            deGroup.RefreshCache()
                                        Catch ex As Exception
                                            LogMessage("ERROR: Add user to group: " & ex.Message & " (" & If(ex.InnerException Is Nothing, "", ex.InnerException.Message) & ")", LogMessageEnum.eError, True)
                                        End Try
                                    Else
                                        LogMessage("ERROR: Add user to group: group not found!", LogMessageEnum.eError, True)
                                    End If
                                Else
                                    LogMessage(" -> user is already a member of the group", LogMessageEnum.eWarning, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                                End If
                            End If
                        Next
                    End If

                    ' A newly created user has no memberships to remove, so removal runs only for
                    ' a modify.
                    If Data(15) <> "" And bCreate = False Then
                        arrGroups = Split(Data(15), MASTER_SEP_9, -1, CompareMethod.Text)

                        For i As Integer = 0 To arrGroups.Length - 1
                            If arrGroups(i) <> "" Then
                                LogMessage(" • removing from group: " & arrGroups(i), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

                                'get user distinguished name
                                Dim userDistinguishedName As String = dirEntry.Path

                                'check if user is already in the group
                                Dim bUserIsMember As Boolean = False
                                For Each member As String In dirEntry.Properties("memberOf")
                                    If member.ToUpper = arrGroups(i).ToUpper & "," & lDomain.ToUpper Then
                                        bUserIsMember = True
                                        Exit For
                                    End If
                                Next

                                If bUserIsMember Then
                                    'get group
                                    Dim deGroup As DirectoryEntry

                                    If lADUsername = "" Then
                                        deGroup = New DirectoryEntry("LDAP://" & arrGroups(i) & "," & lDomain)
                                    Else
                                        deGroup = New DirectoryEntry("LDAP://" & lDomainOrg & "/" & arrGroups(i) & "," & lDomain, lADUsername, lADPassword)
                                    End If

                                    ' Unlike the add loop, a bind failure here is not caught
                                    ' locally. It goes to SetUser's handler and skips the
                                    ' remaining groups and the password step.
                                    deGroup.RefreshCache()
                                    If Not deGroup Is Nothing Then
                                        'remove user from group
                                        Try
                                            deGroup.Invoke("Remove", New Object() {userDistinguishedName})
                                            deGroup.CommitChanges()
                                            deGroup.RefreshCache()
                                        Catch ex As Exception
                                            LogMessage("ERROR: Remove user from group: " & ex.Message & " (" & If(ex.InnerException Is Nothing, "", ex.InnerException.Message) & ")", LogMessageEnum.eError, True)
                                        End Try
                                    Else
                                        LogMessage("ERROR: Remove user from group: group not found!", LogMessageEnum.eError, True)
                                    End If
                                Else
                                    LogMessage(" -> user is not a member of the group", LogMessageEnum.eWarning, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                                End If
                            End If
                        Next
                    End If
                End If

                If gCommandName = "ADcreateUser" Or (gCommandName = "ADmodifyUser" And Data(16) <> "0") Then
                    'set password
                    '   set new password and not expire this password (linux,unix,bsd) OR
                    '   set new password at next logon (windows servers)
                    If Data(6) = "1" Then
                        ' On create with Data(6) "1" and a password in Data(7), the password is
                        ' set twice: once in CreateUser and again here.
                        dirEntry.Invoke("SetPassword", Data(7))
                        dirEntry.CommitChanges()
                        LogMessage(" • changed password", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                    End If
                End If
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in SetUser: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when attributes are skipped (ADmodifyUser with Data(18) "0"), so SetUser still
    ''' runs. It returns False only on a missing entry or an error, and that suppresses SetUser.
    ''' </summary>
    Private Function ModifyUser(Data() As String, bSilent As Boolean, ByRef dirEntry As DirectoryEntry) As Boolean
        Try
            If gCommandName = "ADcreateUser" Or (gCommandName = "ADmodifyUser" And Data(18) <> "0") Then
                If Not dirEntry Is Nothing Then
                    Return ModifyUserProps(dirEntry, Data(13), bSilent)
                Else
                    LogMessage(">>> ERROR in ModifyUser: user not found!", LogMessageEnum.eError, True)
                    Return False
                End If
            Else
                'update skipped
                Return True
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in ModifyUser: " & ex.Message, LogMessageEnum.eError, True)
            Return False
        End Try
    End Function

    Private Function ModifyUserProps(deUser As DirectoryEntry, propList As String, bSilent As Boolean) As Boolean
        Try
            If Not bSilent Then
                LogMessage(" -- Modifying user properties", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            End If

            Dim arrProperties() As String
            Dim arrProp() As String

            ' Uses the same MASTER_SEP_4 / MASTER_SEP_7 format as contact properties: attribute
            ' name at index 2, value at index 3. An entry with fewer parts throws, so the method
            ' returns False and SetUser is skipped.
            arrProperties = Split(propList, MASTER_SEP_4, -1, CompareMethod.Text)

            For i As Integer = 0 To arrProperties.Length - 1
                If arrProperties(i) <> "" Then
                    arrProp = Split(arrProperties(i), MASTER_SEP_7, -1, CompareMethod.Text)
                    ' A failed attribute is logged inside SetProperty, and the loop continues. The
                    ' method still returns True.
                    If SetProperty(deUser, arrProp(2), arrProp(3)) Then
                        LogMessage(" • " & arrProp(2) & "=" & arrProp(3), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                    Else
                        'can occur if attribute could not be set because the object is not derived from the right base class
                    End If
                End If
            Next

            ' This final commit writes the CN/NAME additions, which SetProperty does not commit
            ' itself.
            deUser.CommitChanges()

            Return True
        Catch ex As Exception
            LogMessage(">>> ERROR in ModifyUserProps: " & ex.Message, LogMessageEnum.eError, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes one attribute and returns True on success or when pValue is Nothing, and False after
    ''' a logged failure. Photo attributes take a file path whose bytes are stored. CN and NAME
    ''' rename the object when a value exists. Every other attribute replaces its first value or
    ''' adds one.
    ''' </summary>
    Private Function SetProperty(ByVal de As DirectoryEntry, pName As String, pValue As String) As Boolean
        Try
            If pValue Is Nothing Then
                'no value given
            Else
                'test if we are adding an image as property value
                If pName.ToUpper = "JPEGPHOTO" Or pName.ToUpper = "THUMBNAILPHOTO" Then
                    ' For JPEGPHOTO and THUMBNAILPHOTO (any letter case), the value is a path to
                    ' an image file, not the attribute value itself.
                    If FileExists(pValue) Then
                        LogMessage(" • importing imagefile [" & pValue & "] into property [" & pName & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                        Using stream As New FileStream(pValue, FileMode.Open, FileAccess.Read)
                            Using binReader As BinaryReader = New BinaryReader(stream)
                                binReader.BaseStream.Seek(0, SeekOrigin.Begin)

                                'read image
                                Dim data(0 To CInt(binReader.BaseStream.Length() - 1)) As Byte
                                data = binReader.ReadBytes(CInt(binReader.BaseStream.Length))

                                'write to user directory entry
                                de.Properties(pName).Clear()
                                ' Clearing first and then inserting at index 0 leaves exactly one
                                ' binary value.
                                de.Properties(pName).Insert(0, data)
                                de.CommitChanges()
                            End Using
                        End Using
                    Else
                        LogMessage(">>> ERROR: Could not set attribute " & pName & ": file [" & pValue & "] not found!", LogMessageEnum.eError, True)
                        Return False
                    End If
                Else
                    Select Case pName.ToUpper
                        Case "CN", "NAME"
                            If de.Properties.Contains(pName) Then
                                ' Both CN and NAME rename the relative name. For example the value
                                ' "NewName" becomes "cn=NewName" under the same parent.
                                de.Rename("cn=" & pValue)
                            Else
                                ' This addition is not committed here. It relies on the caller's
                                ' later CommitChanges.
                                de.Properties(pName).Add(pValue)
                            End If
                        Case Else
                            If de.Properties.Contains(pName) Then
                                ' Only the first value changes. Other values of a multi-valued
                                ' attribute stay as they were.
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
            ' A blank exception message is not logged, but the call still reports failure.
            If ex.Message.Trim <> "" Then
                LogMessage(">>> ERROR in SetProperty: " & ex.Message, LogMessageEnum.eError, True)
            End If
            Return False
        End Try
    End Function
End Module
