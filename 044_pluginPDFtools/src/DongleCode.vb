' Checks whether this machine holds a valid license by reading encrypted registration values from
' the local-machine registry. The values are decrypted with a key made from gInfo.ApplicationDATA
' plus the upper-cased computer name. CheckLicense first calls RegistrationLoadRegistry to fill
' the fields. It then re-encrypts a string made from the machine name, user name, company and
' expiration, and compares the result with the stored license key. A match passes when there is no
' expiration, or when the expiration lies within the allowed window. As a side effect it sets the
' shared gTrial flag.
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.CallType
Imports pluginPDFtools.modEncryption

<ComVisible(False)> _
Class DongleCode
    Private TOOL_KEY_COMMON As String
    Private regName As String
    Private regCompany As String
    Private regExpiration As String
    Private gRunnable As String

    ''' <summary>
    ''' Upper-cased computer name, used both in the decryption key and in the data that the license
    ''' key must match, which binds a license to one machine name.
    ''' </summary>
    Private _MachineInfo As String

    Public Sub New()
        ' Init info
        _MachineInfo = SystemInformation.ComputerName.ToUpper
    End Sub

    ''' <summary>
    ''' Fills the four registration fields from the same registry key. If any read or decryption
    ''' throws, the remaining fields keep their earlier values, which start as Nothing.
    ''' </summary>
    Private Sub RegistrationLoadRegistry()
        '*************************************************************************
        '-- Subroutine to read the registry 
        '*************************************************************************
        Try
            TOOL_KEY_COMMON = gInfo.ApplicationDATA
            regName = DoDecrypt(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\LicenseManager\" & gInfo.LicenseHive & "\" & gInfo.ApplicationID, "Name", ""), TOOL_KEY_COMMON & _MachineInfo)
            regCompany = DoDecrypt(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\LicenseManager\" & gInfo.LicenseHive & "\" & gInfo.ApplicationID, "Company", ""), TOOL_KEY_COMMON & _MachineInfo)
            regExpiration = DoDecrypt(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\LicenseManager\" & gInfo.LicenseHive & "\" & gInfo.ApplicationID, "Expiration", ""), TOOL_KEY_COMMON & _MachineInfo)
            gRunnable = DoDecrypt(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\LicenseManager\" & gInfo.LicenseHive & "\" & gInfo.ApplicationID, "LicenseKey", ""), TOOL_KEY_COMMON & _MachineInfo)
        Catch ex As Exception
            ' we did not find the registry so leave the defaults empty
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only for a matching key that either has no expiration or expires within the
    ''' next 65 days. gTrial becomes False only in the no-expiration case.
    ''' </summary>
    Friend Function CheckLicense() As Boolean
        Try
            gTrial = True
            ' Check the registration key
            ' try to read from the lm key
            RegistrationLoadRegistry()

            ' If one is empty, the nthe user is probably not registered
            If regName = "" Or regCompany = "" Or gRunnable = "" Then
                ' A field left as Nothing also compares equal to "" in VB string comparison, so a
                ' missing registry key ends here. An empty expiration is allowed and means no
                ' expiry.
                CheckLicense = False
                Exit Function
            End If

            ' Now evaluate this registration key
            If Calculate(_MachineInfo & "_" & regName & "_" & regCompany & "_" & regExpiration, gRunnable, TOOL_KEY_COMMON & _MachineInfo) Then
                If regExpiration = "" Then ' it never expires
                    gTrial = False
                    CheckLicense = True
                    Exit Function
                Else ' It has an expiration date
                    ' The expiration must be in exact dd-MM-yyyy form; any other form throws, is
                    ' logged, and yields False.
                    Dim LastDay As Long = DateDiff(DateInterval.Day, Date.Now, Date.ParseExact(regExpiration, "dd-MM-yyyy", System.Globalization.DateTimeFormatInfo.InvariantInfo))
                    ' For example, an expiration 10 days ahead gives 10 and passes, 100 days ahead
                    ' gives 100 and fails, and yesterday gives -1 and fails.
                    If LastDay > 65 Or LastDay < 0 Then
                        CheckLicense = False
                        Exit Function
                    Else
                        CheckLicense = True
                        Exit Function
                    End If
                End If
            Else
                CheckLicense = False : Exit Function
            End If
        Catch ex As Exception
            LogEvent("CheckLicense:" & ex.Message, EventLogEntryType.Error)
        End Try

        CheckLicense = False
    End Function

    Private Function DoDecrypt(ByRef Data As String, ByVal strKey As String) As String
        Return DecryptString128Bit(Data, strKey)
    End Function

    ''' <summary>
    ''' Any exception from psEncrypt counts as a mismatch rather than being raised.
    ''' </summary>
    Private Function Calculate(ByVal strData As String, ByVal strReg As String, ByVal strKey As String) As Boolean
        Try
            If psEncrypt(strData, strKey) = strReg Then
                Calculate = True
                Exit Function
            End If
            Calculate = False
        Catch
            Calculate = False
        End Try
    End Function

    ''' <summary>
    ''' Odd-length input returns "", and a pair that is not valid hex throws into the Catch and also
    ''' returns "".
    ''' </summary>
    Private Function ConvertStringFromHex(ByVal strHex As String) As String
        Try
            Dim count As Integer, tempSTR As String
            ConvertStringFromHex = ""
            tempSTR = ""

            If (strHex.Length Mod 2) <> 0 Then Exit Function

            For count = 1 To strHex.Length Step 2
                ' Each two-character pair becomes one character; for example "41" is read as &h41,
                ' which is 65, and becomes "A".
                tempSTR &= Chr("&h" & strHex.Substring(count - 1, 2))
            Next

            ConvertStringFromHex = tempSTR
        Catch
            Return ""
        End Try
    End Function
End Class
