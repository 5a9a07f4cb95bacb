Imports Xunit

''' <summary>
''' The Active Directory commands through the module functions Execute calls once the licence check has
''' passed (the dispatchers of modActiveDirectory for users and contacts, "2008" form), against the slapd of
''' .ci/services.d/slapd.sh. Each test puts in place the organizational units it uses.
''' </summary>
Public Class CommandTests
    Private ReadOnly Staff As String = "OU=Staff059," & Base
    Private ReadOnly Moved As String = "OU=Moved059," & Base

    Public Sub New()
        For Each ou As String In {Staff, Moved}
            Remove(ou)
            Add(Base, ou.Split(","c)(0), "organizationalUnit")
        Next
    End Sub

    ''' <summary>A property list as the setup grids write it: rows of group, description, attribute, value.</summary>
    Private Shared Function Props(ParamArray nameValues() As String) As String
        Dim list As String = ""
        For i As Integer = 0 To nameValues.Length - 1 Step 2
            list &= "" & MASTER_SEP_7 & "test" & MASTER_SEP_7 & nameValues(i) & MASTER_SEP_7 & nameValues(i + 1) & MASTER_SEP_4
        Next
        Return list
    End Function

    Private Shared ReadOnly Property MASTER_SEP_4 As String
        Get
            Return pluginActiveDirectory.modEncryption.MASTER_SEP_4
        End Get
    End Property

    Private Shared ReadOnly Property MASTER_SEP_7 As String
        Get
            Return pluginActiveDirectory.modEncryption.MASTER_SEP_7
        End Get
    End Property

    ''' <summary>ADcreateUser / ADmodifyUser settings: account, OU, state, password, expiry, properties, the switches and the login.</summary>
    Private Function UserData(account As String, ou As String, state As String, props As String) As String()
        Return Data(1, Domain, 2, "0", 3, account, 4, ou, 5, state, 6, "1", 7, "Secret059", 8, "NOEXPIRATION", 9, "", 10, "0", 11, "0",
                    12, "0", 13, props, 14, "", 15, "", 16, "1", 17, "1", 18, "1", 19, "2008", 21, "1", 22, "1", 23, Admin, 24, AdminPassword)
    End Function

    Private Sub CreateUser(account As String)
        pluginActiveDirectory.modActiveDirectory.RunADcreateUser(UserData(account, "OU=Staff059", "ENABLE", Props("description", "created by the tests")))
    End Sub

    <Fact>
    Public Sub ADcreateUserCreatesAnEnabledAccountInTheOU()
        Dim dn As String = "CN=jdoe059," & Staff
        Using plugin As pluginActiveDirectory.comClass = NewPlugin("ADcreateUser")
            CreateUser("jdoe059")
            Assert.False(plugin.RunError, ErrorMessage(plugin))
        End Using
        Assert.Equal("jdoe059", Attr(dn, "sAMAccountName"))
        Assert.Equal("created by the tests", Attr(dn, "description"))
        ' normal account, enabled, password never expires
        Assert.Equal(&H200 Or &H10000, CInt(Attr(dn, "userAccountControl")))
        Assert.NotNull(Attr(dn, "userPassword"))
        Assert.Equal("0", Attr(dn, "accountExpires"))
    End Sub

    <Fact>
    Public Sub ADcreateUserInAnUnknownOUIsAnError()
        Using plugin As pluginActiveDirectory.comClass = NewPlugin("ADcreateUser")
            pluginActiveDirectory.modActiveDirectory.RunADcreateUser(UserData("nobody059", "OU=NoSuchOU059", "ENABLE", ""))
            Assert.True(plugin.RunError)
            Assert.Contains("ERROR in CreateUser", ErrorMessage(plugin))
        End Using
        Assert.False(Exists("CN=nobody059,OU=NoSuchOU059," & Base))
    End Sub

    <Fact>
    Public Sub ADmodifyUserDisablesTheAccountAndSetsItsProperties()
        Dim dn As String = "CN=mod059," & Staff
        Using plugin As pluginActiveDirectory.comClass = NewPlugin("ADcreateUser")
            CreateUser("mod059")
        End Using
        Using plugin As pluginActiveDirectory.comClass = NewPlugin("ADmodifyUser")
            pluginActiveDirectory.modActiveDirectory.RunADmodifyUser(UserData("mod059", "OU=Staff059", "DISABLE", Props("title", "Engineer", "description", "changed")))
            Assert.False(plugin.RunError, ErrorMessage(plugin))
        End Using
        Assert.Equal("Engineer", Attr(dn, "title"))
        Assert.Equal("changed", Attr(dn, "description"))
        Assert.Equal(&H200 Or &H2 Or &H10000, CInt(Attr(dn, "userAccountControl")))
    End Sub

    ''' <summary>
    ''' A group change that fails (under Mono DirectoryEntry.Invoke throws, with no inner exception) is
    ''' logged, and the password step after it still runs.
    ''' </summary>
    <Fact>
    Public Sub ADmodifyUserStillChangesThePasswordWhenJoiningAGroupFails()
        Dim dn As String = "CN=pwd059," & Staff
        Add(Staff, "CN=Club059", "group", "sAMAccountName", "Club059")
        Using plugin As pluginActiveDirectory.comClass = NewPlugin("ADcreateUser")
            CreateUser("pwd059")
        End Using
        Dim args As String() = UserData("pwd059", "OU=Staff059", "ENABLE", "")
        args(7) = "Changed059"
        args(14) = "CN=Club059,OU=Staff059"
        Using plugin As pluginActiveDirectory.comClass = NewPlugin("ADmodifyUser")
            pluginActiveDirectory.modActiveDirectory.RunADmodifyUser(args)
        End Using
        Assert.Equal("Changed059", Attr(dn, "userPassword"))
    End Sub

    <Fact>
    Public Sub ADdeleteUserRemovesTheAccount()
        Using plugin As pluginActiveDirectory.comClass = NewPlugin("ADcreateUser")
            CreateUser("del059")
        End Using
        Assert.True(Exists("CN=del059," & Staff))
        Using plugin As pluginActiveDirectory.comClass = NewPlugin("ADdeleteUser")
            pluginActiveDirectory.modActiveDirectory.RunADdeleteUser(Data(1, Domain, 4, "del059", 5, "2008", 6, Admin, 7, AdminPassword))
            Assert.False(plugin.RunError, ErrorMessage(plugin))
        End Using
        Assert.False(Exists("CN=del059," & Staff))
    End Sub

    <Fact>
    Public Sub ADmoveObjectMovesTheUserToTheNewParent()
        Using plugin As pluginActiveDirectory.comClass = NewPlugin("ADcreateUser")
            CreateUser("move059")
        End Using
        Using plugin As pluginActiveDirectory.comClass = NewPlugin("ADmoveObject")
            pluginActiveDirectory.modActiveDirectory.RunADmoveObject(Data(1, "CN=move059," & Staff, 2, Moved, 3, Admin, 4, AdminPassword))
            Assert.False(plugin.RunError, ErrorMessage(plugin))
        End Using
        Assert.False(Exists("CN=move059," & Staff))
        Assert.Equal("move059", Attr("CN=move059," & Moved, "sAMAccountName"))
    End Sub

    <Fact>
    Public Sub ADmoveObjectToAnUnknownParentIsAnError()
        Using plugin As pluginActiveDirectory.comClass = NewPlugin("ADcreateUser")
            CreateUser("stay059")
        End Using
        Using plugin As pluginActiveDirectory.comClass = NewPlugin("ADmoveObject")
            pluginActiveDirectory.modActiveDirectory.RunADmoveObject(Data(1, "CN=stay059," & Staff, 2, "OU=NoSuchOU059," & Base, 3, Admin, 4, AdminPassword))
            Assert.True(plugin.RunError)
            Assert.Contains("ERROR[8] in ADmoveObject", ErrorMessage(plugin))
        End Using
        Assert.True(Exists("CN=stay059," & Staff))
    End Sub

    <Fact>
    Public Sub ADcreateGroupAndADdeleteGroup()
        Dim dn As String = "CN=Sales059," & Staff
        Using plugin As pluginActiveDirectory.comClass = NewPlugin("ADcreateGroup")
            pluginActiveDirectory.modActiveDirectory.RunADcreateGroup(Data(1, Domain, 3, "OU=Staff059", 4, "Sales059", 5, "Universal", 6, "Security",
                                                                           7, "sales people", 9, Admin, 10, AdminPassword), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
        End Using
        Assert.Equal("Sales059", Attr(dn, "sAMAccountName"))
        Assert.Equal("sales people", Attr(dn, "description"))
        Assert.Equal(&H8 Or &H80000000, CInt(Attr(dn, "groupType")))
        Using plugin As pluginActiveDirectory.comClass = NewPlugin("ADdeleteGroup")
            pluginActiveDirectory.modActiveDirectory.RunADdeleteGroup(Data(1, Domain, 3, "OU=Staff059", 4, "Sales059", 5, "0", 7, Admin, 8, AdminPassword))
            Assert.False(plugin.RunError, ErrorMessage(plugin))
        End Using
        Assert.False(Exists(dn))
    End Sub

    <Fact>
    Public Sub ADdeleteGroupWithMembersOnlyEmptiesTheGroup()
        Dim dn As String = "CN=Team059," & Staff
        Add(Staff, "CN=Team059", "group", "sAMAccountName", "Team059", "member", "CN=someone," & Staff)
        Using plugin As pluginActiveDirectory.comClass = NewPlugin("ADdeleteGroup")
            pluginActiveDirectory.modActiveDirectory.RunADdeleteGroup(Data(1, Domain, 3, "OU=Staff059", 4, "Team059", 5, "1", 7, Admin, 8, AdminPassword))
            Assert.False(plugin.RunError, ErrorMessage(plugin))
        End Using
        Assert.True(Exists(dn))
        Assert.Null(Attr(dn, "member"))
    End Sub

    ''' <summary>ADmodifyContact settings: name, OU, properties, groups to add and remove, login.</summary>
    Private Function ContactData(name As String, props As String) As String()
        Return Data(1, Domain, 2, "0", 3, name, 4, "OU=Staff059", 5, props, 6, "", 7, "", 8, "2008", 9, Admin, 10, AdminPassword)
    End Function

    <Fact>
    Public Sub ADmodifyContactSetsItsProperties()
        Dim dn As String = "CN=Contact059," & Staff
        Add(Staff, "CN=Contact059", "contact", "mail", "old@example.com")
        Using plugin As pluginActiveDirectory.comClass = NewPlugin("ADmodifyContact")
            pluginActiveDirectory.modActiveDirectory.RunADmodifyContact(ContactData("Contact059", Props("mail", "new@example.com", "telephoneNumber", "555-0159")))
            Assert.False(plugin.RunError, ErrorMessage(plugin))
        End Using
        Assert.Equal("new@example.com", Attr(dn, "mail"))
        Assert.Equal("555-0159", Attr(dn, "telephoneNumber"))
    End Sub

    ''' <summary>A property the directory rejects is logged as an error; the properties after it are still set.</summary>
    <Theory>
    <InlineData("2008")>
    <InlineData("2012")>
    Public Sub ADmodifyContactSetsTheOtherPropertiesWhenOneIsRejected(version As String)
        Dim dn As String = "CN=Contact059," & Staff
        Add(Staff, "CN=Contact059", "contact", "mail", "old@example.com")
        Dim args As String() = ContactData("Contact059", Props("noSuchAttribute059", "x", "telephoneNumber", "555-0159"))
        args(8) = version
        Using plugin As pluginActiveDirectory.comClass = NewPlugin("ADmodifyContact")
            pluginActiveDirectory.modActiveDirectory.RunADmodifyContact(args)
            Assert.Contains("ERROR in setting property [noSuchAttribute059]", ErrorMessage(plugin))
        End Using
        Assert.Equal("555-0159", Attr(dn, "telephoneNumber"))
    End Sub

    <Fact>
    Public Sub ADdeleteContactRemovesTheContact()
        Add(Staff, "CN=Gone059", "contact")
        Using plugin As pluginActiveDirectory.comClass = NewPlugin("ADdeleteContact")
            pluginActiveDirectory.modActiveDirectory.RunADdeleteContact(Data(1, Domain, 3, "Gone059", 4, "OU=Staff059", 5, "2008", 6, Admin, 7, AdminPassword))
            Assert.False(plugin.RunError, ErrorMessage(plugin))
        End Using
        Assert.False(Exists("CN=Gone059," & Staff))
    End Sub

End Class
