' Stand-in for System.DirectoryServices.AccountManagement (not part of Mono): users and groups of an LDAP directory, found, created, changed and deleted through System.DirectoryServices; the account state lives in the attributes Active Directory keeps it in (userAccountControl, groupType, accountExpires, pwdLastSet, lockoutTime).
Imports System.Collections.Generic

Namespace System.DirectoryServices.AccountManagement

    Public Enum ContextType
        Machine = 0
        Domain = 1
        ApplicationDirectory = 2
    End Enum

    Public Enum GroupScope
        Local = 0
        [Global] = 1
        Universal = 2
    End Enum

    Public Class PrincipalOperationException
        Inherits Exception
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Class MultipleMatchesException
        Inherits PrincipalOperationException
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class

    ''' <summary>
    ''' The directory server (name), the container that new principals go to and searches start from (the
    ''' server's naming context when none is given) and the login used to bind.
    ''' </summary>
    Public Class PrincipalContext
        Implements IDisposable
        Friend ReadOnly Server As String
        Private ReadOnly _container As String
        Private ReadOnly _userName As String
        Private ReadOnly _password As String

        Public Sub New(contextType As ContextType, name As String)
            Me.New(contextType, name, Nothing, Nothing, Nothing)
        End Sub

        Public Sub New(contextType As ContextType, name As String, container As String)
            Me.New(contextType, name, container, Nothing, Nothing)
        End Sub

        Public Sub New(contextType As ContextType, name As String, userName As String, password As String)
            Me.New(contextType, name, Nothing, userName, password)
        End Sub

        Public Sub New(contextType As ContextType, name As String, container As String, userName As String, password As String)
            Server = name
            _container = container
            _userName = userName
            _password = password
        End Sub

        Friend Function Entry(dn As String) As DirectoryEntry
            Return New DirectoryEntry("LDAP://" & Server & If(String.IsNullOrEmpty(dn), "", "/" & dn), _userName, _password)
        End Function

        ''' <summary>The container, or the default naming context the server's root entry names.</summary>
        Friend Function Root() As String
            If Not String.IsNullOrEmpty(_container) Then Return _container
            Dim searcher As New DirectorySearcher(Entry(""), "(objectClass=*)", New String() {"defaultNamingContext", "namingContexts"}, SearchScope.Base)
            Dim result As SearchResult = searcher.FindOne()
            For Each attr As String In New String() {"defaultnamingcontext", "namingcontexts"}
                If result IsNot Nothing AndAlso result.Properties.Contains(attr) AndAlso result.Properties(attr).Count > 0 Then Return result.Properties(attr)(0).ToString()
            Next
            Throw New PrincipalOperationException("The server [" & Server & "] names no naming context.")
        End Function

        ''' <summary>The one entry of the class under Root whose account name, principal name or name is identity.</summary>
        Friend Function Find(identity As String, objectClass As String) As DirectoryEntry
            Dim v As String = If(identity, "").Replace("\", "\5c").Replace("*", "\2a").Replace("(", "\28").Replace(")", "\29").Replace(ChrW(0), "\00")
            Dim searcher As New DirectorySearcher(Entry(Root()), "(&(objectClass=" & objectClass & ")(|(sAMAccountName=" & v & ")(userPrincipalName=" & v & ")(cn=" & v & ")))")
            searcher.SearchScope = SearchScope.Subtree
            Dim found As SearchResultCollection = searcher.FindAll()
            If found.Count > 1 Then Throw New MultipleMatchesException("Multiple principals match [" & identity & "].")
            If found.Count = 0 Then Return Nothing
            Dim path As String = found(0).Path
            Return Entry(path.Substring(path.IndexOf("/"c, path.IndexOf("//") + 2) + 1))
        End Function

        ''' <summary>Nothing to release: each entry binds on its own.</summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ''' <summary>
    ''' A user or group entry: values set on it are written by Save, which creates the entry (CN = Name, or
    ''' the account name) in the context's container the first time.
    ''' </summary>
    Public MustInherit Class Principal
        Implements IDisposable
        Protected ReadOnly Context As PrincipalContext
        Private ReadOnly _objectClass As String
        Private _entry As DirectoryEntry
        Private ReadOnly _changes As New Dictionary(Of String, String)

        Friend Sub New(context As PrincipalContext, objectClass As String, entry As DirectoryEntry)
            Me.Context = context
            _objectClass = objectClass
            _entry = entry
        End Sub

        Public Property SamAccountName As String
            Get
                Return Value("sAMAccountName")
            End Get
            Set(value As String)
                SetValue("sAMAccountName", value)
            End Set
        End Property

        Public Property Name As String
            Get
                Return Value("cn")
            End Get
            Set(value As String)
                SetValue("cn", value)
            End Set
        End Property

        Public Property Description As String
            Get
                Return Value("description")
            End Get
            Set(value As String)
                SetValue("description", value)
            End Set
        End Property

        Public Function GetUnderlyingObject() As Object
            If _entry Is Nothing Then Throw New InvalidOperationException("The principal has not been saved yet.")
            Return _entry
        End Function

        Public Sub Save()
            If _entry Is Nothing Then
                Dim cn As String = If(Name, SamAccountName)
                Dim rdn As String = "CN=" & EscapeRdn(cn)
                Dim container As String = Context.Root()
                Dim created As DirectoryEntry = Context.Entry(container).Children.Add(rdn, _objectClass)
                created.Properties("objectClass").Value = _objectClass
                created.Properties("cn").Value = cn
                For Each change As KeyValuePair(Of String, String) In _changes
                    If change.Key <> "cn" AndAlso change.Value IsNot Nothing Then created.Properties(change.Key).Value = change.Value
                Next
                created.CommitChanges()
                _entry = Context.Entry(rdn & "," & container)
            ElseIf _changes.Count > 0 Then
                For Each change As KeyValuePair(Of String, String) In _changes
                    If change.Key <> "cn" Then _entry.Properties(change.Key).Value = change.Value
                Next
                _entry.CommitChanges()
            End If
            _changes.Clear()
        End Sub

        Public Sub Delete()
            If _entry Is Nothing Then Throw New InvalidOperationException("The principal has not been saved yet.")
            _entry.Parent.Children.Remove(_entry)
            _entry = Nothing
        End Sub

        Friend Function Value(attr As String) As String
            If _changes.ContainsKey(attr) Then Return _changes(attr)
            If _entry Is Nothing Then Return Nothing
            Dim v As Object = _entry.Properties(attr).Value
            Return If(v Is Nothing, Nothing, v.ToString())
        End Function

        Friend Sub SetValue(attr As String, value As String)
            _changes(attr) = value
        End Sub

        Friend Function Number(attr As String, unset As Long) As Long
            Dim v As String = Value(attr)
            Return If(String.IsNullOrEmpty(v), unset, Long.Parse(v))
        End Function

        Friend Function IsNew() As Boolean
            Return _entry Is Nothing
        End Function

        Friend Sub WriteNow(attr As String, value As String)
            If _entry Is Nothing Then Throw New InvalidOperationException("The principal has not been saved yet.")
            _entry.Properties(attr).Value = value
            _entry.CommitChanges()
        End Sub

        Private Shared Function EscapeRdn(value As String) As String
            Dim s As New Text.StringBuilder
            For i As Integer = 0 To value.Length - 1
                Dim c As Char = value(i)
                If ",+""\<>;=".IndexOf(c) >= 0 OrElse (i = 0 AndAlso (c = "#"c OrElse c = " "c)) OrElse (i = value.Length - 1 AndAlso c = " "c) Then s.Append("\"c)
                s.Append(c)
            Next
            Return s.ToString()
        End Function

        ''' <summary>Releases the entry and its directory connection.</summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            If _entry IsNot Nothing Then _entry.Dispose()
        End Sub
    End Class

    ''' <summary>
    ''' A user. The account flags are bits of userAccountControl: 0x2 disabled, 0x40 password cannot
    ''' change, 0x200 normal account, 0x10000 password never expires. A new account is disabled until
    ''' Enabled is set.
    ''' </summary>
    Public Class UserPrincipal
        Inherits Principal

        Private Const ACCOUNTDISABLE As Long = &H2
        Private Const PASSWD_CANT_CHANGE As Long = &H40
        Private Const NORMAL_ACCOUNT As Long = &H200
        Private Const DONT_EXPIRE_PASSWD As Long = &H10000
        Private Const NEVER As Long = Long.MaxValue

        Public Sub New(context As PrincipalContext)
            MyBase.New(context, "user", Nothing)
            SetValue("userAccountControl", (NORMAL_ACCOUNT Or ACCOUNTDISABLE).ToString())
        End Sub

        Private Sub New(context As PrincipalContext, entry As DirectoryEntry)
            MyBase.New(context, "user", entry)
        End Sub

        Public Shared Function FindByIdentity(context As PrincipalContext, identityValue As String) As UserPrincipal
            Dim entry As DirectoryEntry = context.Find(identityValue, "user")
            Return If(entry Is Nothing, Nothing, New UserPrincipal(context, entry))
        End Function

        Public Property UserPrincipalName As String
            Get
                Return Value("userPrincipalName")
            End Get
            Set(value As String)
                SetValue("userPrincipalName", value)
            End Set
        End Property

        Public Property Enabled As Boolean?
            Get
                Return Not Flag(ACCOUNTDISABLE)
            End Get
            Set(value As Boolean?)
                SetFlag(ACCOUNTDISABLE, value = False)
            End Set
        End Property

        Public Property PasswordNeverExpires As Boolean
            Get
                Return Flag(DONT_EXPIRE_PASSWD)
            End Get
            Set(value As Boolean)
                SetFlag(DONT_EXPIRE_PASSWD, value)
            End Set
        End Property

        Public Property UserCannotChangePassword As Boolean
            Get
                Return Flag(PASSWD_CANT_CHANGE)
            End Get
            Set(value As Boolean)
                SetFlag(PASSWD_CANT_CHANGE, value)
            End Set
        End Property

        ''' <summary>accountExpires as a UTC file time; 0 and the largest value mean never.</summary>
        Public Property AccountExpirationDate As Date?
            Get
                Dim v As Long = Number("accountExpires", NEVER)
                If v <= 0 OrElse v = NEVER Then Return Nothing
                Return Date.FromFileTimeUtc(v)
            End Get
            Set(value As Date?)
                SetValue("accountExpires", If(value.HasValue, Math.Max(0L, value.Value.ToFileTimeUtc()), NEVER).ToString())
            End Set
        End Property

        Public Function IsAccountLockedOut() As Boolean
            Return Number("lockoutTime", 0) > 0
        End Function

        Public Sub UnlockAccount()
            SetValue("lockoutTime", "0")
        End Sub

        Public Sub ExpirePasswordNow()
            SetValue("pwdLastSet", "0")
        End Sub

        ''' <summary>Sets the password at once; the entry must exist.</summary>
        Public Sub SetPassword(newPassword As String)
            WriteNow("userPassword", newPassword)
            WriteNow("pwdLastSet", Date.UtcNow.ToFileTimeUtc().ToString())
        End Sub

        Private Function Flag(bit As Long) As Boolean
            Return (Number("userAccountControl", NORMAL_ACCOUNT) And bit) <> 0
        End Function

        Private Sub SetFlag(bit As Long, value As Boolean)
            Dim flags As Long = Number("userAccountControl", NORMAL_ACCOUNT)
            SetValue("userAccountControl", If(value, flags Or bit, flags And Not bit).ToString())
        End Sub
    End Class

    ''' <summary>
    ''' A group. Scope and kind are bits of groupType: 0x2 global, 0x4 domain local, 0x8 universal,
    ''' 0x80000000 security. A new group is a global security group until told otherwise.
    ''' </summary>
    Public Class GroupPrincipal
        Inherits Principal

        Private Const SCOPE_GLOBAL As Integer = &H2
        Private Const SCOPE_LOCAL As Integer = &H4
        Private Const SCOPE_UNIVERSAL As Integer = &H8
        Private Const SECURITY As Integer = &H80000000

        Public Sub New(context As PrincipalContext)
            MyBase.New(context, "group", Nothing)
            SetValue("groupType", (SCOPE_GLOBAL Or SECURITY).ToString())
        End Sub

        Private Sub New(context As PrincipalContext, entry As DirectoryEntry)
            MyBase.New(context, "group", entry)
        End Sub

        Public Shared Function FindByIdentity(context As PrincipalContext, identityValue As String) As GroupPrincipal
            Dim entry As DirectoryEntry = context.Find(identityValue, "group")
            Return If(entry Is Nothing, Nothing, New GroupPrincipal(context, entry))
        End Function

        Public ReadOnly Property Members As New PrincipalCollection(Me)

        Public Property GroupScope As GroupScope?
            Get
                Dim t As Integer = GroupType()
                If (t And SCOPE_LOCAL) <> 0 Then Return AccountManagement.GroupScope.Local
                If (t And SCOPE_UNIVERSAL) <> 0 Then Return AccountManagement.GroupScope.Universal
                Return AccountManagement.GroupScope.Global
            End Get
            Set(value As GroupScope?)
                Dim scope As Integer = SCOPE_GLOBAL
                If value = AccountManagement.GroupScope.Local Then scope = SCOPE_LOCAL
                If value = AccountManagement.GroupScope.Universal Then scope = SCOPE_UNIVERSAL
                SetValue("groupType", ((GroupType() And SECURITY) Or scope).ToString())
            End Set
        End Property

        Public Property IsSecurityGroup As Boolean?
            Get
                Return (GroupType() And SECURITY) <> 0
            End Get
            Set(value As Boolean?)
                SetValue("groupType", If(value = True, GroupType() Or SECURITY, GroupType() And Not SECURITY).ToString())
            End Set
        End Property

        Private Function GroupType() As Integer
            Return CInt(Number("groupType", SCOPE_GLOBAL Or SECURITY))
        End Function
    End Class

    ''' <summary>A group's members (the member attribute); Clear empties it on the next Save.</summary>
    Public Class PrincipalCollection
        Private ReadOnly _group As GroupPrincipal

        Friend Sub New(group As GroupPrincipal)
            _group = group
        End Sub

        Public Sub Clear()
            _group.SetValue("member", Nothing)
        End Sub
    End Class

End Namespace
