' Removes file-system access rules for one account from a file or directory, either as the current
' account or under other credentials. RunRemoveAccessRule stores the argument array in myData,
' then calls SetAccessRule directly or hands it to SimpleImpersonation as a delegate.
' SetAccessRule builds a FileSystemAccessRule from the string options, removes it (or all of the
' account's matching rules) from the object's security, and writes the security back.
Imports System.IO
Imports System.Security.AccessControl
Imports System.Security.Principal

Module modRemoveAccessRule
  '   Data(0) : Operation
  '   Data(1) : Object
  '   Data(2) : UserAccount
  '   Data(3) : FileSystemRightsFLAGS
  '   Data(4) : InheritanceFlagsFLAGS
  '   Data(5) : PropagationFlagsFLAGS
  '   Data(6) : AccessControlTypeFLAGS
  '   Data(7) : Domain
  '   Data(8) : Username
  '   Data(9) : Password
  '   Data(10): Impersonation: default = LOGON32_LOGON_INTERACTIVE
  '   Data(11): AllRules
  Private myData() As String

  Friend Sub RunRemoveAccessRule(ByVal [Data]() As String, ByVal [orgData]() As String)

    Try
      LogMessage("-- Removing AccessRule from [" & Data(1) & "] for identity [" & Data(2) & "] ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
      ' An empty domain becomes ".", which SetAccessRule treats as the local-account case.
      If Data(7) = "" Then Data(7) = "."

      ' SetAccessRule has no parameters so it can be passed as a delegate to RunAsUser, and it
      ' reads its arguments from this field.
      myData = Data

      ' Other credentials are used only when Data(8) is non-empty. Otherwise the current account
      ' makes the change.
      If Data(8) = "" Then
        SetAccessRule()
      Else
        LogMessage(" • using credentials: " & myData(8) & "@" & myData(7) & " (" & Data(10) & ")", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
        ' Data(10) must be the name of a LogonType member; an unknown name throws in Enum.Parse
        ' and is logged below.
        SimpleImpersonation.Impersonation.RunAsUser(New SimpleImpersonation.UserCredentials(Data(7), Data(8), Data(9)), CType([Enum].Parse(GetType(SimpleImpersonation.LogonType), myData(10)), SimpleImpersonation.LogonType), AddressOf SetAccessRule)
      End If

      LogMessage("-- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
    Catch ex As Exception
      Call LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
    End Try
  End Sub

  ''' <summary>
  ''' The object is read and changed through the file or directory security classes, and the
  ''' identity comes either from the account name or from a domain SID lookup. The code parses
  ''' Data(3) to Data(6) as enum names, so an invalid name throws and is logged.
  ''' </summary>
  Private Sub SetAccessRule()

    Dim fInfo As FileInfo
    Dim dInfo As DirectoryInfo
    Dim isFile As Boolean = False

    '   Data(1) : Object
    '   Data(2) : UserAccount
    '   Data(3) : FileSystemRightsFLAGS
    '   Data(4) : InheritanceFlagsFLAGS
    '   Data(5) : PropagationFlagsFLAGS
    '   Data(6) : AccessControlTypeFLAGS
    '   Data(7) : Domain
    '   Data(8) : Username
    '   Data(9) : Password
    '   Data(10): Impersonation: default = LOGON32_LOGON_INTERACTIVE
    '   Data(11): AllRules

    Try
      ' Anything that is not an existing file, including a missing path, is treated as a
      ' directory.
      isFile = FileExists(myData(1))

      If isFile Then
        LogMessage(" • " & myData(1) & " is a file", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
      Else
        LogMessage(" • " & myData(1) & " is a directory", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
      End If

      If myData(11) = "1" Then
        LogMessage(" • removing all rules", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
      Else
        LogMessage(" • FileSystemRights: " & myData(3), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
        LogMessage(" • InheritanceFlags: " & myData(4), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
        LogMessage(" • PropagationFlags: " & myData(5), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
        LogMessage(" • AccessControlType: " & myData(6), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
        LogMessage(" • removing rule ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
      End If

      Dim inheritFlags As InheritanceFlags = System.Security.AccessControl.InheritanceFlags.None
      ' Enum.Parse accepts flag names separated by commas but not the " Or " form, so this one
      ' combination is matched literally. Data(4) is parsed even when all rules are removed, so it
      ' must hold a valid name then too.
      If myData(4) = "ContainerInherit Or ObjectInherit" Then
        inheritFlags = System.Security.AccessControl.InheritanceFlags.ContainerInherit Or System.Security.AccessControl.InheritanceFlags.ObjectInherit
      Else
        inheritFlags = CType([Enum].Parse(GetType(InheritanceFlags), myData(4)), InheritanceFlags)
      End If

      If myData(7) = "" OrElse myData(7) = "." Then
        If isFile Then
          fInfo = New FileInfo(myData(1))
          Dim fs As FileSecurity = fInfo.GetAccessControl()
          If myData(11) = "1" Then
            ' RemoveAccessRuleAll matches only on identity and access control type, so the rights
            ' here are placeholders and every Allow rule for the account is removed.
            fs.RemoveAccessRuleAll(New FileSystemAccessRule(myData(2), FileSystemRights.ChangePermissions, AccessControlType.Allow))
          Else
            fs.RemoveAccessRule(New FileSystemAccessRule(myData(2), CType([Enum].Parse(GetType(FileSystemRights), myData(3)), FileSystemRights), inheritFlags, CType([Enum].Parse(GetType(PropagationFlags), myData(5)), PropagationFlags), CType([Enum].Parse(GetType(AccessControlType), myData(6)), AccessControlType)))
          End If
          ' Changes to the security object take effect only when they are written back here.
          fInfo.SetAccessControl(fs)
        Else
          dInfo = New DirectoryInfo(myData(1))
          Dim dSec As DirectorySecurity = dInfo.GetAccessControl()
          If myData(11) = "1" Then
            ' Unlike the file case, the type comes from Data(6), so Data(3) and Data(6) must also
            ' parse here.
            dSec.RemoveAccessRuleAll(New FileSystemAccessRule(myData(2), CType([Enum].Parse(GetType(FileSystemRights), myData(3)), FileSystemRights), System.Security.AccessControl.InheritanceFlags.ContainerInherit Or System.Security.AccessControl.InheritanceFlags.ObjectInherit, System.Security.AccessControl.PropagationFlags.None, CType([Enum].Parse(GetType(AccessControlType), myData(6)), AccessControlType)))
          Else
            dSec.RemoveAccessRule(New FileSystemAccessRule(myData(2), CType([Enum].Parse(GetType(FileSystemRights), myData(3)), FileSystemRights), inheritFlags, CType([Enum].Parse(GetType(PropagationFlags), myData(5)), PropagationFlags), CType([Enum].Parse(GetType(AccessControlType), myData(6)), AccessControlType)))
          End If
          dInfo.SetAccessControl(dSec)
        End If

      Else  'Data(7) names a domain
        If isFile Then
          fInfo = New FileInfo(myData(1))
          Dim fs As FileSecurity = fInfo.GetAccessControl()
          If myData(11) = "1" Then
            ' The account in Data(2) is looked up in domain Data(7) with the Data(8)/Data(9)
            ' credentials, and its SID becomes the identity. If no user is found, reading Sid on
            ' Nothing throws and the error is logged.
            Dim x As IdentityReference = System.DirectoryServices.AccountManagement.UserPrincipal.FindByIdentity(New System.DirectoryServices.AccountManagement.PrincipalContext(System.DirectoryServices.AccountManagement.ContextType.Domain, myData(7), myData(8), myData(9)), myData(2)).Sid
            fs.RemoveAccessRuleAll(New FileSystemAccessRule(x, FileSystemRights.ChangePermissions, AccessControlType.Allow))
          Else
            Dim x As IdentityReference = System.DirectoryServices.AccountManagement.UserPrincipal.FindByIdentity(New System.DirectoryServices.AccountManagement.PrincipalContext(System.DirectoryServices.AccountManagement.ContextType.Domain, myData(7), myData(8), myData(9)), myData(2)).Sid
            fs.RemoveAccessRule(New FileSystemAccessRule(x, CType([Enum].Parse(GetType(FileSystemRights), myData(3)), FileSystemRights), inheritFlags, CType([Enum].Parse(GetType(PropagationFlags), myData(5)), PropagationFlags), CType([Enum].Parse(GetType(AccessControlType), myData(6)), AccessControlType)))
          End If
          fInfo.SetAccessControl(fs)
        Else
          'Data(1) is a directory
          dInfo = New DirectoryInfo(myData(1))
          Dim dSec As DirectorySecurity = dInfo.GetAccessControl()
          If myData(11) = "1" Then
            Dim x As IdentityReference = System.DirectoryServices.AccountManagement.UserPrincipal.FindByIdentity(New System.DirectoryServices.AccountManagement.PrincipalContext(System.DirectoryServices.AccountManagement.ContextType.Domain, myData(7), myData(8), myData(9)), myData(2)).Sid
            ' As in the domain file case, removing all rules targets only Allow rules.
            dSec.RemoveAccessRuleAll(New FileSystemAccessRule(x, FileSystemRights.ChangePermissions, AccessControlType.Allow))
          Else
            Dim x As IdentityReference = System.DirectoryServices.AccountManagement.UserPrincipal.FindByIdentity(New System.DirectoryServices.AccountManagement.PrincipalContext(System.DirectoryServices.AccountManagement.ContextType.Domain, myData(7), myData(8), myData(9)), myData(2)).Sid
            dSec.RemoveAccessRule(New FileSystemAccessRule(x, CType([Enum].Parse(GetType(FileSystemRights), myData(3)), FileSystemRights), inheritFlags, CType([Enum].Parse(GetType(PropagationFlags), myData(5)), PropagationFlags), CType([Enum].Parse(GetType(AccessControlType), myData(6)), AccessControlType)))
          End If
          dInfo.SetAccessControl(dSec)
        End If
      End If

    Catch ex As Exception
      ' Errors are logged here and not rethrown, so the caller, including RunAsUser, gets a normal
      ' return and "Done" is still logged.
      Call LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
    End Try
  End Sub

End Module
