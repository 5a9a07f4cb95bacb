''' <summary>
''' Validates a license kept in the registry for this computer. CheckLicense first calls
''' RegistrationLoadRegistry, which reads encrypted Name, Company, Expiration and LicenseKey values
''' from a Daemon subkey and a Database subkey. Each value is decrypted with a common key joined to
''' the upper-cased computer name, and a failed decryption yields an empty string. CheckLicense then
''' rebuilds the expected key from machine name, name, company and expiration and compares it
''' through Calculate. The Database result only sets the dbUnlocked flag, while the Daemon result,
''' narrowed further by an expiration window, a stored runtime counter and an optional online check,
''' is what CheckLicense returns.
''' </summary>
<System.Runtime.InteropServices.ComVisible(False)>
Friend Class DongleCode
    ''' <summary>
    ''' Both key prefixes stay Nothing until RegistrationLoadRegistry copies MAINKEY and DBKEY into
    ''' them, so Calculate and DoDecrypt depend on that load running first.
    ''' </summary>
    Private TOOL_KEY_COMMON As String
    Private DB_KEY_COMMON As String
    Private gRunnable As String
    ''' <summary>
    ''' Supplies the Company and LicenseHive segments of every registry path read below.
    ''' </summary>
    Private pInfo As New ProductInfo

    Private lRegName As String = ""
    Private lRegCompany As String = ""
    Private lRegExpiration As String = ""

    Private lRegRunnable As String = ""

    ''' <summary>
    ''' Written only by CheckLicense, so dbUnlocked reads False until a check has run.
    ''' </summary>
    Private lDBunlocked As Boolean = False

    Private Sub RegistrationLoadRegistry()
        ' GetValue returns Nothing when the subkey itself is missing, and calling ToString on it
        ' throws; the empty Catch then silently skips every later read, so those fields keep their
        ' earlier values.
        Try

            TOOL_KEY_COMMON = MAINKEY
            DB_KEY_COMMON = DBKEY

            'Machine Info
            regMachineInfo = MachineInfo

            Dim strTmp As String

            'Check Information, if in registry also available
            strTmp = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & pInfo.Company & "\LicenseManager\" & pInfo.LicenseHive & "\Daemon", "Name", "").ToString
            ' The decryption key ends with the machine name, so a value copied from another
            ' computer does not decrypt to the same text and fails the later key comparison.
            regName = DoDecrypt(strTmp, TOOL_KEY_COMMON & regMachineInfo)

            strTmp = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & pInfo.Company & "\LicenseManager\" & pInfo.LicenseHive & "\Daemon", "Company", "").ToString
            regCompany = DoDecrypt(strTmp, TOOL_KEY_COMMON & regMachineInfo)

            strTmp = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & pInfo.Company & "\LicenseManager\" & pInfo.LicenseHive & "\Daemon", "Expiration", "").ToString
            regExpiration = DoDecrypt(strTmp, TOOL_KEY_COMMON & regMachineInfo)

            strTmp = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & pInfo.Company & "\LicenseManager\" & pInfo.LicenseHive & "\Daemon", "LicenseKey", "").ToString
            ' The stored LicenseKey goes into gRunnable, the value that Calculate compares
            ' against.
            gRunnable = DoDecrypt(strTmp, TOOL_KEY_COMMON & regMachineInfo)

            strTmp = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & pInfo.Company & "\LicenseManager\" & pInfo.LicenseHive & "\Daemon", "LicenseType", "").ToString
            regType = DoDecrypt(strTmp, TOOL_KEY_COMMON & regMachineInfo)

            'Check Database Information, if in registry also available
            strTmp = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & pInfo.Company & "\LicenseManager\" & pInfo.LicenseHive & "\Database", "Name", "").ToString
            ' Database values use the DB key prefix, so they are validated apart from the Daemon
            ' values.
            lRegName = DoDecrypt(strTmp, DB_KEY_COMMON & regMachineInfo)

            strTmp = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & pInfo.Company & "\LicenseManager\" & pInfo.LicenseHive & "\Database", "Company", "").ToString
            lRegCompany = DoDecrypt(strTmp, DB_KEY_COMMON & regMachineInfo)

            strTmp = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & pInfo.Company & "\LicenseManager\" & pInfo.LicenseHive & "\Database", "Expiration", "").ToString
            lRegExpiration = DoDecrypt(strTmp, DB_KEY_COMMON & regMachineInfo)

            strTmp = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & pInfo.Company & "\LicenseManager\" & pInfo.LicenseHive & "\Database", "LicenseKey", "").ToString
            lRegRunnable = DoDecrypt(strTmp, DB_KEY_COMMON & regMachineInfo)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when the gTriggers lookup by name gives an object whose Name can be read;
    ''' a missing entry, Nothing or a failed cast all throw and give False.
    ''' </summary>
    Friend Function TriggersExists(ByVal strTriggerName As String) As Boolean

        Try

            Dim tmp As String = CType(gTriggers(strTriggerName), clsTrigger).Name

            Return True

        Catch ex As Exception
            Return False

        End Try

    End Function

    Friend ReadOnly Property dbUnlocked() As Boolean
        Get
            Return lDBunlocked
        End Get
    End Property

    ''' <summary>
    ''' Upper-casing keeps key material the same no matter how the host name is cased.
    ''' </summary>
    Friend ReadOnly Property MachineInfo() As String
        Get
            Return System.Windows.Forms.SystemInformation.ComputerName.ToUpper
        End Get
    End Property

    Friend Function CheckLicense() As Boolean

        'Validate License in Registry
        Try

            RegistrationLoadRegistry()

            ' An empty field locks the database but does not stop the Daemon check below.
            If lRegName = "" Or lRegCompany = "" Or lRegRunnable = "" Then
                lDBunlocked = False
            Else

                ' The data string has the form MACHINE_Name_Company_Expiration, for example
                ' "PC1_Name_Company_" when the expiration is empty.
                lDBunlocked = Calculate(MachineInfo & "_" & lRegName & "_" & lRegCompany & "_" & lRegExpiration, lRegRunnable, DB_KEY_COMMON & MachineInfo)
            End If

            If regName = "" Or regCompany = "" Or gRunnable = "" Then
                Return False
            End If

            If Calculate(MachineInfo & "_" & regName & "_" & regCompany & "_" & regExpiration, gRunnable, TOOL_KEY_COMMON & MachineInfo) Then
                ' An empty expiration skips both the date window and the runtime counter.
                If regExpiration = "" Then
                    If gInfo.DoOnlineCheck Then
                        Return CheckOnlineLicense()
                    Else
                        Return True
                    End If
                End If

                ' The date must be dd-MM-yyyy; a date 10 days ahead gives 10 and passes, while one
                ' 70 days ahead or already past is rejected, and a malformed date throws into the
                ' outer Catch, which returns False.
                Dim myDays As Long = DateDiff(DateInterval.Day, DateTime.Now, DateTime.ParseExact(regExpiration, "dd-MM-yyyy", System.Globalization.DateTimeFormatInfo.InvariantInfo))
                If myDays > 65 Or myDays < 0 Then Return False

                'Check if globalRuntime is higher as the allowed maximum
                Try
                    ' The registry value name is derived from the instance and expiration, and the
                    ' "0" default means a missing value parses as zero; any failure in this block
                    ' is ignored and the check goes on.
                    Dim sContent As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\Microsoft\Windows\CurrentVersion", "CommonInfo" & EncryptString128Bit(dInstance & regExpiration, GetMachineID), "0").ToString
                    If sContent <> "0" Then
                        sContent = DecryptString128Bit(sContent, GetMachineID & "_" & dInstance)
                        sContent = sContent.Substring(2, sContent.Length - 2)
                    End If
                    globalRuntime = Integer.Parse(sContent)
                    If globalRuntime > MAINEXTRALOG Then
                        Return False
                    End If
                Catch ex As Exception

                End Try

                If gInfo.DoOnlineCheck Then
                    Return CheckOnlineLicense()
                Else
                    Return True
                End If
            End If

        Catch ex As Exception

        End Try

        Return False
    End Function

    ''' <summary>
    ''' Turns any decryption failure into "", which CheckLicense treats as a missing field.
    ''' </summary>
    Private Function DoDecrypt(ByRef Data As String, ByVal strKey As String) As String
        Try
            Return DecryptString128Bit(Data, strKey)
        Catch ex As Exception
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Encrypts the data with the key and compares the result to the stored string exactly; any
    ''' exception counts as a mismatch.
    ''' </summary>
    Private Function Calculate(ByVal strData As String, ByVal strReg As String, ByVal strKey As String) As Boolean
        Try

            If (psEncrypt(strData, strKey) = strReg) Then
                Return True
            End If

            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Each pair of hex digits becomes one character, for example "4142" becomes "AB"; an invalid
    ''' digit pair makes the whole result "".
    ''' </summary>
    Private Function ConvertStringFromHex(ByVal strHex As String) As String
        Try
            Dim tmp As String = ""

            Dim i As Integer

            For i = 1 To Len(strHex) Step 2
                tmp = tmp & Chr(CInt("&h" & Mid(strHex, i, 2)))
            Next

            Return tmp
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Public Sub New()
    End Sub
End Class
