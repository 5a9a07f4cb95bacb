' Runs Active Directory commands that arrive as string arrays: moving an object, creating or
' deleting a group, and handing contact and user commands to a 2012 or 2008 handler chosen by a
' version field. Each entry point first copies the optional login name and password from the array
' into module fields. The lookup helpers below read those fields to choose between the process's
' own identity and explicit credentials. The group commands call
' modActiveDirectory2012.GetDomainInfo before they read lDomain, lDomainOrg and lDomain2. The move
' and group commands log failures through LogMessage instead of rethrowing them.
Imports System.IO
Imports System.Threading
Imports System.Net
Imports System.Text.RegularExpressions
Imports System.DirectoryServices
Imports System.DirectoryServices.AccountManagement
Imports System.Management.Automation

Module modActiveDirectory

#Region "Declarations..."
	''' <summary>
	''' Shared domain values: lDomainOrg is passed as the server name to every PrincipalContext
	''' here, and lDomain2 is used as the container to search or create groups in.
	''' </summary>
	Friend lDomainOrg As String
	Friend lDomain2 As String
	Friend lDomainLDAP As String
	Friend lDomainLDAP2 As String
	Friend lDomain As String = ""
	''' <summary>
	''' Credentials read by every helper in this module; an empty username means binding with the
	''' current identity. Each entry point overwrites them, so a helper always uses whatever the
	''' last command stored.
	''' </summary>
	Friend lADUsername As String = ""
	Friend lADPassword As String = ""
	''' <summary>
	''' Built by the dispatchers as " [version]" or " [version,login=name]", e.g. version "2012" and
	''' user "admin" give " [2012,login=admin]".
	''' </summary>
	Friend lADoption As String = ""
#End Region

	''' <summary>
	''' Data(1) is the distinguished name of the object to move, Data(2) that of its new parent, and
	''' Data(3)/Data(4) the optional credentials.
	''' </summary>
	Friend Sub RunADmoveObject(ByVal Data() As String)
		lADUsername = Data(3)
		lADPassword = Data(4)

		Dim strPath1 As String = ""
		Dim strPath2 As String = ""

		Try
			If (lADUsername = "") Then
				LogMessage("-- Moving Active Directory object [" & Data(1) & "] to new parent [" & Data(2) & "] ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
			Else
				LogMessage("-- Moving Active Directory object [" & Data(1) & "] to new parent [" & Data(2) & "] (login=" & lADUsername & ") ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
			End If

			Dim de1 As DirectoryEntry
			Dim de2 As DirectoryEntry
			' Without a login the entries are bound serverless by DN alone; with a login the
			' server name is derived from each DN's DC parts and must resolve first.
			If (lADUsername = "") Then
				Try
					de1 = New DirectoryEntry("LDAP://" & Data(1))
					de2 = New DirectoryEntry("LDAP://" & Data(2))
				Catch ex As System.DirectoryServices.DirectoryServicesCOMException
					LogMessage(">>> ERROR[1] in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
					Exit Sub
				End Try
			Else
				Try
					strPath1 = GetServerPath(Data(1))
					strPath2 = GetServerPath(Data(2))
					If (Not ADhostExists(strPath1)) Then
						LogMessage(">>> ERROR[2] in " & gCommandName & ": server [" & strPath1 & "] could not be resolved! (not in 'hosts' file?)", LogMessageEnum.eError, True)
						Exit Sub
					ElseIf (Not ADhostExists(strPath2)) Then
						LogMessage(">>> ERROR[3] in " & gCommandName & ": server [" & strPath2 & "] could not be resolved! (not in 'hosts' file?)", LogMessageEnum.eError, True)
						Exit Sub
					End If
					de1 = New DirectoryEntry("LDAP://" & strPath1 & "/" & Data(1), lADUsername, lADPassword)
					de2 = New DirectoryEntry("LDAP://" & strPath2 & "/" & Data(2), lADUsername, lADPassword)
				Catch ex As System.DirectoryServices.DirectoryServicesCOMException
					LogMessage(">>> ERROR[4] in " & gCommandName & ": " & ex.Message & " (server1=" & strPath1 & ", server2=" & strPath2 & ")", LogMessageEnum.eError, True)
					Exit Sub
				End Try
			End If
			If (de1 Is Nothing) Then
				LogMessage(">>> ERROR[5] in " & gCommandName & ": Could not bind to source object", LogMessageEnum.eError, True)
				Exit Sub
			ElseIf (de2 Is Nothing) Then
				LogMessage(">>> ERROR[6] in " & gCommandName & ": Could not bind to new parent object", LogMessageEnum.eError, True)
				Exit Sub
			End If

			Try
				' Failures of the move are reported with a numbered tag, with the two derived
				' server names added when a login was used. Finally disposes both entries on
				' success or failure, and it still runs when Exit Sub leaves the Catch.
				de1.MoveTo(de2)
			Catch ex As Exception
				If (lADUsername = "") Then
					LogMessage(">>> ERROR[7] in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
				Else
					LogMessage(">>> ERROR[8] in " & gCommandName & ": " & ex.Message & " (server1=" & strPath1 & ", server2=" & strPath2 & ")", LogMessageEnum.eError, True)
				End If
				Exit Sub
			Finally
				de1.Dispose()
				de2.Dispose()
			End Try

			LogMessage("-- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
		Catch ex As Exception
			LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
		End Try
	End Sub

	''' <summary>
	''' Rebuilds a DNS name from the DC components of a DN. Example:
	''' "CN=Bob,OU=Staff,DC=corp,DC=example,DC=com" splits into "CN=Bob,OU=Staff,", "corp,",
	''' "example,", "com"; the first piece is dropped and the rest join to "corp,example,com", which
	''' becomes "corp.example.com".
	''' </summary>
	Private Function GetServerPath(ByVal strPath As String) As String
		Try
			' CompareMethod.Text makes the split case-insensitive, so "dc=" also matches; a path
			' with no DC part gives an empty result.
			Dim strSEG() As String = Split(strPath, "DC=", -1, CompareMethod.Text)
			strPath = ""
			For ix As Int32 = 1 To strSEG.Length - 1
				strPath &= strSEG(ix).Trim
			Next
			Return strPath.Replace(",", ".")
		Catch ex As Exception
			LogMessage(">>> ERROR in GetServerPath: " & ex.Message & " (" & strPath & ")", LogMessageEnum.eError, True)
			' On an exception the partly rebuilt strPath is returned as it stands.
			GoTo e0
		End Try

e0:
		Return strPath
	End Function

	''' <summary>
	''' The dispatchers differ only in where the fields sit: contact create and modify read version,
	''' user and password at 8, 9 and 10, the delete commands at 5, 6 and 7, and the user create and
	''' modify commands at 19, 23 and 24.
	''' </summary>
	Friend Sub RunADcreateContact(ByVal Data() As String)
		Dim strADversion As String

		lADUsername = Data(9)
		lADPassword = Data(10)
		lADoption = " [" & Data(8)
		If (lADUsername <> "") Then
			lADoption &= ",login=" & lADUsername
		End If
		lADoption &= "]"
		strADversion = Data(8)
		' Only the exact string "2012" selects the 2012 handler; any other value, including an
		' empty one, goes to the 2008 handler.
		If (strADversion = "2012") Then
			modActiveDirectory2012.RunADcreateContact(Data)
		Else
			modActiveDirectory2008.RunADcreateContact(Data)
		End If
	End Sub

	Friend Sub RunADmodifyContact(ByVal Data() As String)
		Dim strADversion As String

		lADUsername = Data(9)
		lADPassword = Data(10)
		lADoption = " [" & Data(8)
		If (lADUsername <> "") Then
			lADoption &= ",login=" & lADUsername
		End If
		lADoption &= "]"
		strADversion = Data(8)
		If (strADversion = "2012") Then
			modActiveDirectory2012.RunADmodifyContact(Data)
		Else
			modActiveDirectory2008.RunADmodifyContact(Data)
		End If
	End Sub

	Friend Sub RunADdeleteContact(ByVal Data() As String)
		Dim strADversion As String

		lADUsername = Data(6)
		lADPassword = Data(7)
		lADoption = " [" & Data(5)
		If (lADUsername <> "") Then
			lADoption &= ",login=" & lADUsername
		End If
		lADoption &= "]"
		strADversion = Data(5)
		If (strADversion = "2012") Then
			modActiveDirectory2012.RunADdeleteContact(Data)
		Else
			modActiveDirectory2008.RunADdeleteContact(Data)
		End If
	End Sub

	Friend Sub RunADcreateUser(ByVal Data() As String)
		Dim strADversion As String

		lADUsername = Data(23)
		lADPassword = Data(24)
		lADoption = " [" & Data(19)
		If (lADUsername <> "") Then
			lADoption &= ",login=" & lADUsername
		End If
		lADoption &= "]"
		strADversion = Data(19)
		If (strADversion = "2012") Then
			modActiveDirectory2012.RunADcreateUser(Data)
		Else
			modActiveDirectory2008.RunADcreateUser(Data)
		End If
	End Sub

	Public Sub RunADmodifyUser(ByVal Data() As String)
		Dim strADversion As String

		lADUsername = Data(23)
		lADPassword = Data(24)
		lADoption = " [" & Data(19)
		If (lADUsername <> "") Then
			lADoption &= ",login=" & lADUsername
		End If
		lADoption &= "]"
		strADversion = Data(19)
		If (strADversion = "2012") Then
			modActiveDirectory2012.RunADmodifyUser(Data)
		Else
			modActiveDirectory2008.RunADmodifyUser(Data)
		End If
	End Sub

	Friend Sub RunADdeleteUser(ByVal Data() As String)
		Dim strADversion As String

		lADUsername = Data(6)
		lADPassword = Data(7)
		lADoption = " [" & Data(5)
		If (lADUsername <> "") Then
			lADoption &= ",login=" & lADUsername
		End If
		lADoption &= "]"
		strADversion = Data(5)
		If (strADversion = "2012") Then
			modActiveDirectory2012.RunADdeleteUser(Data)
		Else
			modActiveDirectory2008.RunADdeleteUser(Data)
		End If
	End Sub

	''' <summary>
	''' Data(3) is the organizational unit, Data(4) the group name, Data(5) the scope, Data(6) the
	''' type, Data(7) the description and Data(9)/Data(10) the credentials.
	''' </summary>
	Friend Sub RunADcreateGroup(ByVal Data() As String, ByVal DataOrg() As String)
		lADUsername = Data(9)
		lADPassword = Data(10)

		Try
			If (lADUsername = "") Then
				LogMessage("-- Create Active Directory Group", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
			Else
				LogMessage("-- Create Active Directory Group [login=" & lADUsername & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
			End If

			' Must run first: it fills the domain fields that the log lines, the existence check
			' and the context below read.
			modActiveDirectory2012.GetDomainInfo(Data(1), Data(3), Data(4))
			LogMessage(" • Domain: " & lDomain, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
			If (Data(3) <> "") Then
				LogMessage(" • Organizational Unit: " & Data(3), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
			End If
			LogMessage(" • Create group " & Data(4), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

			If (Not groupExists(Data(4))) Then
				Dim pc As PrincipalContext
				If (lADUsername = "") Then
					' lDomain2 is the container, so the new group is saved there, in the same
					' container that groupExists searched.
					pc = New PrincipalContext(ContextType.Domain, lDomainOrg, lDomain2)
				Else
					pc = New PrincipalContext(ContextType.Domain, lDomainOrg, lDomain2, lADUsername, lADPassword)
				End If
				Dim gp As New GroupPrincipal(pc)
				Try
				gp.SamAccountName = Data(4)
				gp.Name = Data(4)
				gp.Description = Data(7)

				Dim strType As String
				' Any scope other than "DomainLocal" or "Universal" becomes Global, and any type
				' other than "Security" becomes Distribution; e.g. "Universal" and "Security" log
				' "Universal Security".
				Select Case Data(5)
					Case "DomainLocal"
						gp.GroupScope = GroupScope.Local
						strType = "Domain Local"
					Case "Universal"
						gp.GroupScope = GroupScope.Universal
						strType = "Universal"
					Case Else
						gp.GroupScope = GroupScope.Global
						strType = "Global"
				End Select
				Select Case Data(6)
					Case "Security"
						gp.IsSecurityGroup = True
						strType &= " Security"
					Case Else
						gp.IsSecurityGroup = False
						strType &= " Distribution"
				End Select
				gp.Save()
				LogMessage(" • group type=" & strType, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
				LogMessage(" • created group [" & Data(4) & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
				Finally
					' Both objects are disposed even when Save throws; the outer Catch then logs
					' the error.
					gp.Dispose()
					pc.Dispose()
				End Try
			Else
				LogMessage(" -> group already exists!", LogMessageEnum.eWarning, True)
			End If

			LogMessage("-- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
		Catch ex As Exception
			LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
		End Try
	End Sub

	''' <summary>
	''' Data(5) = "1" only empties the group's member list and keeps the group; any other value
	''' deletes the group. Credentials come from Data(7)/Data(8).
	''' </summary>
	Friend Sub RunADdeleteGroup(ByVal Data() As String)
		lADUsername = Data(7)
		lADPassword = Data(8)

		Try
			If (lADUsername = "") Then
				LogMessage("-- Delete Active Directory Group", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
			Else
				LogMessage("-- Delete Active Directory Group [login=" & lADUsername & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
			End If

			modActiveDirectory2012.GetDomainInfo(Data(1), Data(3), Data(4))
			LogMessage(" • Domain: " & lDomain, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
			If (Data(3) <> "") Then
				LogMessage(" • Organizational Unit: " & Data(3), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
			End If
			LogMessage(" • Group: " & Data(4), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

			' The group is looked up in the lDomain2 container, the same one RunADcreateGroup
			' creates groups in.
			Dim gp As GroupPrincipal = GetGroupPrincipal(Data(4), lDomain2)
			If (gp IsNot Nothing) Then
				If (Data(5) = "1") Then
					LogMessage("-- Removing members from group [" & Data(4) & "] on domain [" & lDomain & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
					gp.Members.Clear()
					gp.Save()
				Else
					LogMessage("-- Deleting group [" & Data(4) & "] from domain [" & lDomain & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
					gp.Delete()
					LogMessage(" • group deleted", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
				End If
			Else
				LogMessage(" -> group not found!", LogMessageEnum.eWarning, True)
			End If

			LogMessage("-- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
		Catch ex As Exception
			LogMessage(">>> ERROR in ADdeleteGroup: " & ex.Message, LogMessageEnum.eError, True)
		End Try
	End Sub

	Friend Function ADhostExists(ByVal strDomain As String) As Boolean
		If Regex.IsMatch(strDomain, "\b\d{1,3}\.\d{1,3}\.\d{1,3}\.\d{1,3}\b") Then Return True
		Try
			Return Dns.GetHostEntry(strDomain) IsNot Nothing
		Catch
			Return False
		End Try
	End Function

	''' <summary>
	''' With bDoRetry the counter starts at 0 and the loop tries up to 121 times with a 500 ms pause
	''' after each try, about a minute in all; without it the counter starts at 120, so there is
	''' exactly one try.
	''' </summary>
	Friend Function GetUserPrincipal(strIdentity As String, bDoRetry As Boolean, Optional strContainer As String = "") As UserPrincipal
		Try
			If (Not ADhostExists(lDomainOrg)) Then
				LogMessage(">>> ERROR: server [" & lDomainOrg & "] could not be resolved! (not in 'hosts' file?)", LogMessageEnum.eError, True)
				Return Nothing
			End If

			Dim ix As Int32 = 0
			If (Not bDoRetry) Then
				ix = 120
			End If

			Dim up As UserPrincipal = Nothing
			Do Until (up IsNot Nothing) Or (ix >= 121)
				' Logged once, at the start of the second try, after the first lookup found
				' nothing.
				If (ix = 1) Then
					LogMessage(" • waiting for user to become available...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
				End If
				Dim pc As PrincipalContext
				If (strContainer <> "") Then
					If (lADUsername = "") Then
						pc = New PrincipalContext(ContextType.Domain, lDomainOrg, strContainer)
					Else
						pc = New PrincipalContext(ContextType.Domain, lDomainOrg, strContainer, lADUsername, lADPassword)
					End If
				Else
					If (lADUsername = "") Then
						pc = New PrincipalContext(ContextType.Domain, lDomainOrg)
					Else
						pc = New PrincipalContext(ContextType.Domain, lDomainOrg, lADUsername, lADPassword)
					End If
				End If
				Try
					up = UserPrincipal.FindByIdentity(pc, strIdentity)
				Finally
					' The context is kept open when a user is found, because the returned
					' principal still uses it; only contexts from failed tries are disposed.
					If (up Is Nothing) Then
						pc.Dispose()
					End If
				End Try
				Thread.Sleep(500)
				ix += 1
			Loop

			Return up
		Catch ex As Exception
			LogMessage(">>> ERROR in GetUserPrincipal: " & ex.Message, LogMessageEnum.eError, True)
			Return Nothing
		End Try
	End Function

	''' <summary>
	''' Builds one of four contexts from whether a container and a login are given. The context is
	''' not disposed here because the returned principal depends on it. It returns Nothing when the
	''' server does not resolve, when no group matches, or on an exception.
	''' </summary>
	Friend Function GetGroupPrincipal(strIdentity As String, Optional strContainer As String = "") As GroupPrincipal
		Try
			If (Not ADhostExists(lDomainOrg)) Then
				LogMessage(">>> ERROR: server [" & lDomainOrg & "] could not be resolved! (not in 'hosts' file?)", LogMessageEnum.eError, True)
				Return Nothing
			End If

			If (strContainer <> "") Then
				If (lADUsername = "") Then
					Return GroupPrincipal.FindByIdentity(New PrincipalContext(ContextType.Domain, lDomainOrg, strContainer), strIdentity)
				Else
					Return GroupPrincipal.FindByIdentity(New PrincipalContext(ContextType.Domain, lDomainOrg, strContainer, lADUsername, lADPassword), strIdentity)
				End If
			Else
				If (lADUsername = "") Then
					Return GroupPrincipal.FindByIdentity(New PrincipalContext(ContextType.Domain, lDomainOrg), strIdentity)
				Else
					Return GroupPrincipal.FindByIdentity(New PrincipalContext(ContextType.Domain, lDomainOrg, lADUsername, lADPassword), strIdentity)
				End If
			End If
		Catch ex As Exception
			LogMessage(">>> ERROR in GetGroupPrincipal: " & ex.Message & " (server=" & lDomainOrg & ")", LogMessageEnum.eError, True)
			Return Nothing
		End Try
	End Function

	Private Function groupExists(strGroup As String) As Boolean
		Try
			' GetGroupPrincipal already catches its own errors, so a failed lookup reads as "does
			' not exist" and RunADcreateGroup goes on to create the group.
			Return GetGroupPrincipal(strGroup, lDomain2) IsNot Nothing
		Catch
			Return False
		End Try
	End Function

End Module
