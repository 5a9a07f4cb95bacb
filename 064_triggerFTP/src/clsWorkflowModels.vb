#Region "Workflow-Models"
<System.Runtime.InteropServices.ComVisible(False)> _
Class DongleCode

    ''' <summary>
    ''' Upper-cased computer name; it is appended to the common key for every decrypt and for the
    ''' signature check, so stored values only validate on a machine with this name.
    ''' </summary>
    Dim lMachineInfo As String = Windows.Forms.SystemInformation.ComputerName.ToUpper
    Dim TOOL_KEY_COMMON As String
    Dim regName As String
    Dim regCompany As String
    Dim regExpiration As String
    Dim gRunnable As String

    Sub New()
    End Sub

    ''' <summary>
    ''' Reads Name, Company, Expiration and LicenseKey from one HKLM key path built from gInfo
    ''' fields, with missing values defaulting to an empty string before decryption. Any exception
    ''' is swallowed, so fields not yet assigned stay Nothing.
    ''' </summary>
    Private Sub RegistrationLoadRegistry()
        Try
            TOOL_KEY_COMMON = gInfo.ApplicationDATA
            regName = DoDecrypt(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\LicenseManager\" & gInfo.LicenseHive & "\" & gInfo.ApplicationID, "Name", "").ToString(), TOOL_KEY_COMMON & lMachineInfo)
            regCompany = DoDecrypt(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\LicenseManager\" & gInfo.LicenseHive & "\" & gInfo.ApplicationID, "Company", "").ToString(), TOOL_KEY_COMMON & lMachineInfo)
            regExpiration = DoDecrypt(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\LicenseManager\" & gInfo.LicenseHive & "\" & gInfo.ApplicationID, "Expiration", "").ToString(), TOOL_KEY_COMMON & lMachineInfo)
            gRunnable = DoDecrypt(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\LicenseManager\" & gInfo.LicenseHive & "\" & gInfo.ApplicationID, "LicenseKey", "").ToString(), TOOL_KEY_COMMON & lMachineInfo)
        Catch ex As Exception
        End Try
    End Sub
    Friend Function CheckLicense() As Boolean
        Try
            RegistrationLoadRegistry()
            ' Or evaluates all three comparisons. In VB a Nothing string compares equal to "", so
            ' fields left unset by a failed load also return False here.
            If regName = "" Or regCompany = "" Or gRunnable = "" Then
                Return False
            End If

            ' Rebuilds the expected key by encrypting "MACHINE_name_company_expiration" with the
            ' machine-bound key and compares it to the stored LicenseKey, so changing any one
            ' value breaks the match.
            If Calculate(lMachineInfo & "_" & regName & "_" & regCompany & "_" & regExpiration, gRunnable, TOOL_KEY_COMMON & lMachineInfo) Then
                If regExpiration = "" Then
                    Return True
                Else
                    ' Whole days from now to the expiration date. A value not in dd-MM-yyyy format
                    ' makes ParseExact throw, and the outer Catch returns False.
                    Dim remains As Long = DateDiff(DateInterval.Day, Now, Date.ParseExact(regExpiration, "dd-MM-yyyy", System.Globalization.DateTimeFormatInfo.InvariantInfo))
                    ' Only 0 to 65 days inclusive is accepted: an expiration 10 days ahead passes,
                    ' 70 days ahead or yesterday fails.
                    If remains > 65 Or remains < 0 Then
                        Return False
                    End If
                    Return True
                End If

            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function


    Private Function DoDecrypt(ByRef Data As String, strKey As String) As String
        Return DecryptString128Bit(Data, strKey)
    End Function

    ''' <summary>
    ''' Returns True only when re-encrypting strData gives exactly strReg. An exception from
    ''' psEncrypt counts as a mismatch.
    ''' </summary>
    Private Function Calculate(ByVal strData As String, ByVal strReg As String, ByVal strKey As String) As Boolean
        Try
            If psEncrypt(strData, strKey) = strReg Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Turns each pair of hex digits into one character, so "4142" becomes Chr(65) &amp; Chr(66).
    ''' An odd length leaves the function-name result "" and exits. An invalid pair throws and
    ''' returns "".
    ''' </summary>
    Private Function ConvertStringFromHex(ByVal strHex As String) As String
        Try
            ConvertStringFromHex = ""
            Dim str As String = ""
            Dim i As Integer
            Dim intStrlen As Integer = Len(strHex)

            If intStrlen Mod 2 <> 0 Then Exit Function
            For i = 1 To intStrlen Step 2
                str = str & Chr(CInt("&H" & Mid(strHex, i, 2)))
            Next i
            Return str
        Catch ex As Exception
            Return ""
        End Try
    End Function

End Class
<System.Runtime.InteropServices.ComVisible(False)> _
Class clsVariable
    Public varName As String = ""
    Public varValue As String = ""

    Public varDescription As String = ""
    Public varReadOnly As Boolean = False
    Public varGroup As String = ""
    ''' <summary>
    ''' Has no initializer, so it holds Date.MinValue until assigned.
    ''' </summary>
    Public varLastUpdate As Date
    Public varHidden As Boolean = False
End Class
<System.Runtime.InteropServices.ComVisible(False)> _
Class clsGroups
    Public varName As String = ""
    Public varDescription As String = ""
End Class
<System.Runtime.InteropServices.ComVisible(False)> _
Class clsPreset
    Public Description As String = ""
End Class
<System.Runtime.InteropServices.ComVisible(False)> _
Class clsErrorList
    Public ErrorID As String = ""
    Public Timestamp As String = ""
    Public WorkflowName As String = ""
    Public Command As String = ""
    Public ErrorMessage As String = ""
    Public Logfile As String = ""
End Class
<System.Runtime.InteropServices.ComVisible(False)> _
Class clsTrigger
    Public varTrigger As String = ""
    Public varDescription As String = ""
End Class
#End Region

Class clsFileInfo
    Public FileName As String = ""
    Public Directory As String = ""
    ''' <summary>
    ''' Defaults to "." rather than empty.
    ''' </summary>
    Public Subdir As String = "."
    Public Filesize As Long = 0
    Public isDirectory As Boolean = False
    Public isLink As Boolean = False
    Public isFolderLink As Boolean = False
    Public isRead As Boolean = False
    ''' <summary>
    ''' Initialised to the time the instance is created.
    ''' </summary>
    Public Timestamp As Date = Now
End Class
