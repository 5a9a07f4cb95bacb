' Adds one access-control entry to a file or directory from a string array of command arguments.
' RunAddAccessRule stores the array in the module field myData, turns an empty domain into ".",
' and either calls SetAccessRule directly or runs it while impersonating the account given in
' Data(8) and Data(9). SetAccessRule reads only myData, so that field must be set before it runs.
' It checks whether the path is a file, parses the rights, inheritance, propagation and allow/deny
' strings into enums, and names the grantee either by account name or, for a real domain, by the
' SID of a domain user. Errors in either method are logged, not thrown.
Imports System.IO
Imports System.Security.AccessControl
Imports System.DirectoryServices.AccountManagement

Imports Microsoft.Win32
Imports SimpleImpersonation

Module modAddAccessRule

	' [0]="AddAccessRule"
	' [1]=path to file/directory
	' [2]=username/groupname/...
	' [3]=fileSystemRights (Combination of "Read", "Write", "Directory Scan", "etc.)
	' [4]=InheritanceFlags
	' [5]=PropagationFlags
	' [6]=AccessControlType ("Allow" or "Deny")
	' [7]=domain
	' [8]=Username (with write access to targetdirectory
	' [9]=Password
	' [10]=loadType

	Private myData() As String

	''' <summary>
	''' Data is indexed as listed above. Because Data(7) may be overwritten with ".", the caller's
	''' array changes too: ByVal passes the array reference, not a copy.
	''' </summary>
	Friend Sub RunAddAccessRule(ByVal Data() As String, ByVal orgData() As String)
		Try
			LogMessage("-- Adding AccessRule to [" & Data(1) & "] for identity [" & Data(2) & "] ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
			' SetAccessRule treats "" and "." alike and takes the name-based branch, so the domain
			' lookup runs only when a real domain name is supplied.
			If Data(7) = "" Then Data(7) = "."

			' SetAccessRule has no parameters so it can be handed to RunAsUser as a plain
			' delegate, which is why the arguments travel through this field.
			myData = Data

			If Data(8) = "" Then
				SetAccessRule()
			Else
				LogMessage(" • using credentials: " & myData(8) & "@" & myData(7) & " (" & Data(10) & ")", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
				Dim myLoadType As LogonType
				' The text must be a LogonType member name. An unknown name makes Enum.Parse
				' throw, and the Catch below logs it, so the rule is never applied.
				myLoadType = [Enum].Parse(GetType(LogonType), myData(10))
				' Everything SetAccessRule does, including reading and writing the ACL, then runs
				' with the impersonated account's rights.
				Impersonation.RunAsUser(New UserCredentials(Data(7), Data(8), Data(9)), myLoadType, AddressOf SetAccessRule)
			End If

			LogMessage("-- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
		Catch ex As Exception
			LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
		End Try
	End Sub

	Private Sub SetAccessRule()
		Try

			' Any path for which FileExists is false takes the directory route below.
			Dim blnIsFile As Boolean = FileExists(myData(1))
			If blnIsFile Then
				LogMessage(" • " & myData(1) & " is a file", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
			Else
				LogMessage(" • " & myData(1) & " is a directory", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
			End If
			LogMessage(" • FileSystemRights: " & myData(3), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
			LogMessage(" • InheritanceFlags: " & myData(4), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
			LogMessage(" • PropagationFlags: " & myData(5), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
			LogMessage(" • AccessControlType: " & myData(6), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

			LogMessage(" • applying rule ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

			Dim myInheritanceFlags As InheritanceFlags = InheritanceFlags.None
			' Enum.Parse accepts a comma list such as "ContainerInherit, ObjectInherit" but not
			' the " Or " form, so that exact text is matched here. Every other value goes to
			' Enum.Parse.
			If myData(4) = "ContainerInherit Or ObjectInherit" Then
				myInheritanceFlags = InheritanceFlags.ContainerInherit Or InheritanceFlags.ObjectInherit
			Else
				myInheritanceFlags = [Enum].Parse(GetType(InheritanceFlags), myData(4))
			End If

			If myData(7) = "" OrElse myData(7) = "." Then
				If blnIsFile Then
					Dim fInfo As New FileInfo(myData(1))
					Dim fSecurity As FileSecurity = fInfo.GetAccessControl()
					' GetAccessControl reads the current descriptor and AddAccessRule merges the
					' new entry into it. Nothing changes on disk until SetAccessControl writes the
					' whole descriptor back.
					fSecurity.AddAccessRule(
						New FileSystemAccessRule(myData(2),
										   [Enum].Parse(GetType(FileSystemRights), myData(3)),
										   myInheritanceFlags,
										   [Enum].Parse(GetType(PropagationFlags), myData(5)),
										   [Enum].Parse(GetType(AccessControlType), myData(6))))

					fInfo.SetAccessControl(fSecurity)
				Else
					Dim fInfo As New DirectoryInfo(myData(1))
					Dim fSecurity As DirectorySecurity = fInfo.GetAccessControl()
					fSecurity.AddAccessRule(
						New FileSystemAccessRule(myData(2),
										   [Enum].Parse(GetType(FileSystemRights), myData(3)),
										   myInheritanceFlags,
										   [Enum].Parse(GetType(PropagationFlags), myData(5)),
										   [Enum].Parse(GetType(AccessControlType), myData(6))))

					fInfo.SetAccessControl(fSecurity)
				End If
			Else
				' Binds to the domain with the same credentials used for impersonation and looks
				' the identity up as a user. If no user matches, FindByIdentity returns Nothing
				' and reading .Sid throws, which the Catch logs.
				Using myContext As New PrincipalContext(ContextType.Domain, myData(7), myData(8), myData(9))
				Using myPrincipal As UserPrincipal = UserPrincipal.FindByIdentity(myContext, myData(2))
				If blnIsFile Then
					Dim fInfo As New FileInfo(myData(1))
					Dim fSecurity As FileSecurity = fInfo.GetAccessControl()
					fSecurity.AddAccessRule(
						New FileSystemAccessRule(myPrincipal.Sid,
										   [Enum].Parse(GetType(FileSystemRights), myData(3)),
										   myInheritanceFlags,
										   [Enum].Parse(GetType(PropagationFlags), myData(5)),
										   [Enum].Parse(GetType(AccessControlType), myData(6))))

					fInfo.SetAccessControl(fSecurity)
				Else
					Dim fInfo As New DirectoryInfo(myData(1))
					Dim fSecurity As DirectorySecurity = fInfo.GetAccessControl()
					fSecurity.AddAccessRule(
						New FileSystemAccessRule(myPrincipal.Sid,
										   [Enum].Parse(GetType(FileSystemRights), myData(3)),
										   myInheritanceFlags,
										   [Enum].Parse(GetType(PropagationFlags), myData(5)),
										   [Enum].Parse(GetType(AccessControlType), myData(6))))

					fInfo.SetAccessControl(fSecurity)
				End If
				End Using
				End Using
			End If

		Catch ex As Exception
			' Errors are logged here and not rethrown, so RunAddAccessRule still logs "-- Done"
			' afterwards.
			LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
		End Try
	End Sub

End Module
