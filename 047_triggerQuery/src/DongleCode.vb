' Reads four encrypted licence values from the registry, decrypts them and decides whether the
' licence is valid for this computer. CheckLicense drives the whole check: it calls
' RegistrationLoadRegistry to fill the private fields, then passes them to Calculate, which
' re-encrypts machine name, name, company and expiration and compares the result with the stored
' key. After that it checks the expiration window. Any failure, including an exception, ends in
' False.
Imports System.Security.Cryptography
Imports Microsoft.Win32
Imports System.Globalization.DateTimeFormatInfo

<System.Runtime.InteropServices.ComVisible(False)>
Class DongleCode
    Private TOOL_KEY_COMMON as String
    Private regName As String
    Private regCompany As String
    Private regExpiration As String
    Private gRunnable As String
    ''' <summary>
    ''' The upper-cased computer name is part of both the decryption key and the signed text, so a
    ''' licence only validates on the machine it was issued for.
    ''' </summary>
    Private lMachineInfo As String = SystemInformation.ComputerName.ToUpper()

	Public Sub New()
	End Sub

	Private Sub RegistrationLoadRegistry()
		Try
            TOOL_KEY_COMMON = gInfo.ApplicationDATA
            ' A missing value falls back to "", but a missing key makes GetValue return Nothing,
            ' so ToString throws; the Catch then leaves the fields unset, and CheckLicense treats
            ' them as empty.
            regName = DoDecrypt(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\LicenseManager\" & gInfo.LicenseHive & "\" & gInfo.ApplicationID, "Name", "").ToString, TOOL_KEY_COMMON & lMachineInfo)
            regCompany = DoDecrypt(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\LicenseManager\" & gInfo.LicenseHive & "\" & gInfo.ApplicationID, "Company", "").ToString, TOOL_KEY_COMMON & lMachineInfo)
            regExpiration = DoDecrypt(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\LicenseManager\" & gInfo.LicenseHive & "\" & gInfo.ApplicationID, "Expiration", "").ToString, TOOL_KEY_COMMON & lMachineInfo)
            gRunnable = DoDecrypt(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\LicenseManager\" & gInfo.LicenseHive & "\" & gInfo.ApplicationID, "LicenseKey", "").ToString, TOOL_KEY_COMMON & lMachineInfo)
        Catch ex As Exception
		End Try
    End Sub

    Friend Function CheckLicense() As Boolean
        Try
            RegistrationLoadRegistry()
            ' In Visual Basic a Nothing string compares equal to "", so this also rejects fields
            ' that were never loaded.
            If regName = "" Or regCompany = "" Or gRunnable = "" Then
				Return False
			End If

			If Calculate(lMachineInfo & "_" & regName & "_" & regCompany & "_" & regExpiration, gRunnable, TOOL_KEY_COMMON & lMachineInfo) = True Then
				' An empty expiration means the licence never expires; this is reached only after
				' the signature check, which also covers the empty expiration.
				If regExpiration = "" Then
					Return True
				End If

				' Check expiration
				Dim expirationDate As Date = Date.ParseExact(regExpiration, "dd-MM-yyyy", InvariantInfo)
				' This counts day boundaries from now to the expiry date. For example, now on the
				' 1st and expiry on the 10th gives 9, which passes.
				Dim dayDiff As Long = DateDiff(DateInterval.Day, DateTime.Now, expirationDate)

				' A date already past gives a negative value, and one more than 65 days ahead is
				' also rejected.
				If dayDiff > 65 Or dayDiff < 0 Then
					Return False
				End If
				Return True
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

    Private Function Calculate(ByVal strData As String, ByVal strReg As String, ByVal strKey As String) As Boolean
        Try
            ' The key matches only when encrypting strData with strKey reproduces the stored
            ' string exactly.
            If psEncrypt(strData, strKey) = strReg Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Function ConvertStringFromHex(ByVal strHex As String) As String
        Try
            Dim i As Integer
            Dim astr As Integer
            Dim strOutput As String
            Dim strTemp As String

            ConvertStringFromHex = ""
            strOutput = ""
            astr = Len(strHex)

            If astr Mod 2 = 0 Then
                For i = 1 To astr Step 2
                    strTemp = Mid(strHex, i, 2)
                    ' Each pair of hex digits becomes one character, so "4142" gives "AB". An odd
                    ' length or a bad digit gives "".
                    strOutput = strOutput & Chr(CInt("&H" & strTemp))
                Next i
                Return strOutput
            Else
                Return ""
            End If
        Catch ex As Exception
            Return ""
        End Try
    End Function
End Class
