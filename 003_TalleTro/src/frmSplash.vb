' Fills the splash screen's labels from license state: it loads two keys, runs the dongle check,
' picks a beta, trial or free banner, then shows the registered name, company and expiry.
Imports Microsoft.Win32

Public Class frmSplash

    Private Sub frmSplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Errors skip to the next line, so a missing registry value or failed decryption leaves a
        ' label unchanged instead of stopping the load.
        On Error Resume Next

        MAINKEY = ReadSerial("MainKeyManager" & ReadSerial("cpVersion"))

        DBKEY = ReadSerial("DbKey" & ReadSerial("cpVersion"))


        Dim lic As New ProductInfo
        Dim sData As Object
        Dim objEncDec As myEncryption
        Dim dongle As New DongleCode


        dongle.CheckLicense()


        ' Reparenting puts these labels inside the logo picture box so they sit over the image.
        LabelCopyright.Parent = LogoPictureBox
        lblExpiration.Parent = LogoPictureBox

        LabelVersion.Text = "v" & System.Windows.Forms.Application.ProductVersion

        LabelCopyright.Text = My.Application.Info.Copyright

        If lic.isBeta = True Then
            lblLicLabel.Text = "*** BETA VERSION ***"
            regName = ""
            regCompany = ""
        ElseIf lic.isTrial = True Then

            lblLicLabel.Text = "*** TRIAL VERSION ***"

            objEncDec = New myEncryption
            Dim regSubKey As Microsoft.Win32.RegistryKey
            regSubKey = Microsoft.Win32.Registry. _
               LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion", True)

            sData = regSubKey.GetValue("MenuPos" & gInfo.ApplicationVersion)

            ' Days left is 15 minus days since the decrypted stored date; a date 5 days back gives
            ' "10 days left".
            regName = CStr(15 - DateDiff(DateInterval.Day, CDate(objEncDec.DecryptData(sData)), Date.Now)) & " days left"
            regCompany = ""

        ElseIf regName = "" Then
            lblLicLabel.Text = "*** FREE VERSION ***"
        End If

        ' A failed online check clears the name and company.
        If gInfo.DoOnlineCheck = True And gLastOnlineCheckMessage.StartsWith("LICENSE_OK") = False Then
            If gLastOnlineCheckMessage <> "" Then
                lblLicLabel.Text = gLastOnlineCheckMessage
            End If
            regName = ""
            regCompany = ""
        End If


        lblUsername.Text = regName
        lblCompany.Text = regCompany

        If regExpiration <> "" Then
            lblExpiration.Text = "Expires " & regExpiration
            lblExpiration.Visible = True
        End If

    End Sub

End Class
