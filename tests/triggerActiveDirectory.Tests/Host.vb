Imports System.DirectoryServices
Imports System.IO

''' <summary>
''' Plays the engine's part as Trigger_EXTERNAL (032 modCommonDaemons.ExternalTrigger) does and prepares the run as Execute
''' does once the engine has found the trigger registered; tests call modActiveDirectory.TriggerActiveDirectory.
''' The directory is the slapd of .ci/services.d/slapd.sh (domain "localhost", AD-like schema), which the
''' trigger reaches as it reaches a domain: LDAP://&lt;domain&gt;/&lt;dn&gt;, bound without a login.
''' </summary>
Friend Module Host
    Friend ReadOnly LogDir As String = Path.Combine(Path.GetTempPath(), "triggerActiveDirectory.Tests", "log")
    Friend ReadOnly Domain As String = If(Environment.GetEnvironmentVariable("LDAP_DOMAIN"), "localhost")
    Friend ReadOnly Base As String = If(Environment.GetEnvironmentVariable("LDAP_BASE"), "dc=localhost")
    Private ReadOnly Admin As String = If(Environment.GetEnvironmentVariable("LDAP_ADMIN_DN"), "cn=admin,dc=localhost")
    Private ReadOnly AdminPassword As String = If(Environment.GetEnvironmentVariable("LDAP_ADMIN_PASSWORD"), "admin067")

    Friend Function NewTrigger() As triggerActiveDirectory.comClass
        Dim trigger As New triggerActiveDirectory.comClass
        trigger.Settings = Settings(LogDir)
        trigger.SettingsRuntime = SettingsRuntime()
        trigger.SettingsDB = SettingsDB()
        triggerActiveDirectory.modCommon.gErrorList = New Collection
        triggerActiveDirectory.modCommon.bInteractive = False
        Return trigger
    End Function

    Friend Function ErrorMessage(trigger As triggerActiveDirectory.comClass) As String
        Return trigger.SettingsRuntime.Rows(0)("ErrorMessage").ToString()
    End Function

    ''' <summary>The setup data as frmTriggerSetup saves it: 0 name ... 8 the number.</summary>
    Friend Function Data(ou As String, subtree As Boolean, filter As String, type As String, comparator As String, count As String) As String()
        Return {"ActiveDirectory", Domain, "0", ou, If(subtree, "1", "0"), filter, type, comparator, count}
    End Function

    Private Function Entry(dn As String) As DirectoryEntry
        Return New DirectoryEntry("LDAP://" & Domain & "/" & dn, Admin, AdminPassword)
    End Function

    ' DirectoryEntries.Add under Mono does not write the class, so it is set as a property.
    Private Sub Add(parent As String, rdn As String, objectClass As String)
        Dim e As DirectoryEntry = Entry(parent).Children.Add(rdn, objectClass)
        e.Properties("objectClass").Value = objectClass
        e.CommitChanges()
    End Sub

    ' DeleteTree under Mono removes a leaf only, so the children go first.
    Private Sub Delete(e As DirectoryEntry)
        For Each child As DirectoryEntry In e.Children.Cast(Of DirectoryEntry)().ToList()
            Delete(child)
        Next
        e.DeleteTree()
    End Sub

    ''' <summary>
    ''' A fresh OU=&lt;name&gt; under the base holding the users u1 to u3 and the group g1, with the user u4 in
    ''' its sub-OU OU=sub; returns the OU's RDN as the trigger's OU field takes it.
    ''' </summary>
    Friend Function NewOU(name As String) As String
        Dim ou As String = "OU=" & name
        Try
            Delete(Entry(ou & "," & Base))
        Catch ex As Exception
        End Try
        Add(Base, ou, "organizationalUnit")
        For Each u As String In {"u1", "u2", "u3"}
            Add(ou & "," & Base, "CN=" & u, "user")
        Next
        Add(ou & "," & Base, "CN=g1", "group")
        Add(ou & "," & Base, "OU=sub", "organizationalUnit")
        Add("OU=sub," & ou & "," & Base, "CN=u4", "user")
        Return ou
    End Function

End Module
