Imports Xunit

''' <summary>
''' The ActiveDirectory trigger through modActiveDirectory.TriggerActiveDirectory against slapd: it counts the
''' users or groups under the OU that fit the filter and fires when the count is equal to, at least or at most
''' the number set.
''' </summary>
Public Class ActiveDirectoryTests

    <Fact>
    Public Sub CountOfUsersInTheSubtreeDecidesWhetherItFires()
        Dim ou As String = NewOU("trigger067count")
        Using trigger As triggerActiveDirectory.comClass = NewTrigger()
            Assert.True(triggerActiveDirectory.modActiveDirectory.TriggerActiveDirectory(Data(ou, True, "", "USER", "GE", "3")), ErrorMessage(trigger))
            Assert.False(triggerActiveDirectory.modActiveDirectory.TriggerActiveDirectory(Data(ou, True, "", "USER", "EQ", "3")))
            Assert.True(triggerActiveDirectory.modActiveDirectory.TriggerActiveDirectory(Data(ou, True, "", "USER", "EQ", "4")))
            Assert.False(triggerActiveDirectory.modActiveDirectory.TriggerActiveDirectory(Data(ou, True, "", "USER", "LE", "3")))
            Assert.Equal("", ErrorMessage(trigger))
        End Using
    End Sub

    <Fact>
    Public Sub ScopeFilterAndObjectTypeNarrowTheCount()
        Dim ou As String = NewOU("trigger067filter")
        Using trigger As triggerActiveDirectory.comClass = NewTrigger()
            ' Without the subtree only the OU's own users count: u4 in OU=sub is left out.
            Assert.True(triggerActiveDirectory.modActiveDirectory.TriggerActiveDirectory(Data(ou, False, "", "USER", "EQ", "3")), ErrorMessage(trigger))
            Assert.True(triggerActiveDirectory.modActiveDirectory.TriggerActiveDirectory(Data(ou, True, "", "GROUP", "EQ", "1")))
            ' The filter narrows the objects of the chosen type, with or without its parentheses.
            Assert.True(triggerActiveDirectory.modActiveDirectory.TriggerActiveDirectory(Data(ou, True, "(|(cn=u1)(cn=u4)(cn=g1))", "USER", "EQ", "2")))
            Assert.True(triggerActiveDirectory.modActiveDirectory.TriggerActiveDirectory(Data(ou, True, "cn=g*", "GROUP", "EQ", "1")))
            ' With no OU the whole domain is searched.
            Assert.True(triggerActiveDirectory.modActiveDirectory.TriggerActiveDirectory(Data("", True, "(cn=u4)", "USER", "GE", "1")))
            Assert.Equal("", ErrorMessage(trigger))
        End Using
    End Sub

    <Fact>
    Public Sub DirectoryErrorsAreLoggedAndDoNotFire()
        Dim ou As String = NewOU("trigger067errors")
        Using trigger As triggerActiveDirectory.comClass = NewTrigger()
            Assert.False(triggerActiveDirectory.modActiveDirectory.TriggerActiveDirectory(Data("OU=nosuchou", True, "", "USER", "GE", "0")))
            Assert.Contains("[Trigger ActiveDirectory] ERROR", ErrorMessage(trigger))
            Assert.False(triggerActiveDirectory.modActiveDirectory.TriggerActiveDirectory(Data(ou, True, "", "USER", "GE", "many")))
            Assert.Equal(2, ErrorMessage(trigger).Split({vbCrLf}, StringSplitOptions.None).Length)
        End Using
    End Sub

End Class
