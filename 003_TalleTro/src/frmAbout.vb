' Shows the About dialog, choosing the license caption, name, company and expiry text from shared
' license state (gInfo, regName, regCompany, regExpiration, gLastOnlineCheckMessage) set before
' the form loads. The Load handler first resolves the beta, trial and free cases, then lets the
' last online check result override them. A Ctrl+Shift double-click on the machine-info label
' shows the last online message plus two decrypted registry options. The Activate button opens the
' activation form only after a TCP reachability probe succeeds.
Imports System.Security.Cryptography
Imports Microsoft.Win32
Imports System.Text.RegularExpressions

Public Class frmAbout

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Parenting the expiry label to the logo picture lets it draw on top of the image.
        lblExpiration.Parent = LogoPictureBox

        LabelVersion.Text = "v" & Application.ProductVersion

        If gInfo.isBeta Then
            lblLicLabel.Text = "*** BETA VERSION ***"
            ' Beta clears the shared name and company globals, so the later steps and the labels
            ' treat the install as unregistered.
            regName = ""
            regCompany = ""
        ElseIf gInfo.isTrial Then
            lblLicLabel.Text = "*** TRIAL VERSION ***"

            Dim objEncryption As New myEncryption

            Dim regSub As Microsoft.Win32.RegistryKey
            regSub = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion", True)
            Dim sKey As Object
            ' The value name carries the application version, so each version reads its own stored
            ' trial start.
            sKey = regSub.GetValue("MenuPos" & gInfo.ApplicationVersion)

            ' Days left is 15 minus the day boundaries crossed since the decrypted start date. A
            ' start 4 days ago gives "11 days left", and the count goes negative once the period
            ' has passed.
            regName = (15 - DateDiff(DateInterval.Day, CDate(objEncryption.DecryptData(CStr(sKey))), DateTime.Now)).ToString & " days left"
            regCompany = ""

        Else
            If regName = "" Then
                lblLicLabel.Text = "*** FREE VERSION ***"
            End If
        End If

        cmdActivate.Visible = gInfo.DoOnlineCheck

        'If License invalid
        If gInfo.DoOnlineCheck And Not gLastOnlineCheckMessage.StartsWith("LICENSE_OK") Then
            If gLastOnlineCheckMessage <> "" Then
                lblLicLabel.Text = gLastOnlineCheckMessage

                txtMachineInfo.Text = GetComputerID(False)
                txtMachineInfo.Visible = True
            End If

            regName = ""
            regCompany = ""
        Else
            ' Both name and company must be non-empty before the licensed caption is shown and
            ' Activate is hidden.
            If regName <> "" And regCompany <> "" Then
                lblLicLabel.Text = "This program is licensed to :"
                cmdActivate.Visible = False
            End If

            If gInfo.DoOnlineCheck Then
                If gLastOnlineCheckMessage.Contains("LICENSE_OK:::") Then
                    ' The message is split on ":::" case-insensitively, and the third field
                    ' becomes the caption. For example, "LICENSE_OK:::a:::Site licence" shows
                    ' "Site licence".
                    lblLicLabel.Text = Split(gLastOnlineCheckMessage, ":::", , CompareMethod.Text)(2)

                    txtMachineInfo.Text = GetComputerID(False)
                    txtMachineInfo.Visible = True

                    regName = ""
                    regCompany = ""
                End If
            End If
        End If

        lblUsername.Text = regName
        lblCompany.Text = regCompany

        LabelMachineInfo.Text = "Machine info: " & regMachineInfo

        ' An expiry date shows Activate again when online checking is on, even if it was hidden
        ' above.
        If regExpiration <> "" Then
            lblExpiration.Text = "Expires " & regExpiration
            lblExpiration.Visible = True
            cmdActivate.Visible = gInfo.DoOnlineCheck
        End If

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub frmAbout_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Focusing Close lets Enter or Space dismiss the dialog straight away.
        cmdClose.Focus()
    End Sub


    Private Sub cmdCredits_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCredits.Click
        frmCredits.ShowDialog()
    End Sub

    Private Sub LabelMachineInfo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelMachineInfo.DoubleClick
        If My.Computer.Keyboard.CtrlKeyDown And My.Computer.Keyboard.ShiftKeyDown Then
            Dim remOpt1 As String = ""
            Dim remOpt2 As String = ""
            ' Each option is decrypted with a key joined from the online-check key, the
            ' upper-cased computer name and the computer ID. An absent value leaves its text
            ' empty.
            Dim objOpt1 As Object = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", False).GetValue("RemoteOption1")
            If Not objOpt1 Is Nothing Then
                remOpt1 = psDecrypt(objOpt1.ToString, gInfo.OnlineCheckKey & SystemInformation.ComputerName.ToUpper & GetComputerID(False))
            End If
            objOpt1 = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", False).GetValue("RemoteOption2")
            If Not objOpt1 Is Nothing Then
                remOpt2 = psDecrypt(objOpt1.ToString, gInfo.OnlineCheckKey & SystemInformation.ComputerName.ToUpper & GetComputerID(False))
            End If

            MessageBox.Show(gLastOnlineCheckMessage & vbCrLf & remOpt1 & vbCrLf & remOpt2)
        End If
    End Sub

    Private Sub cmdActivate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdActivate.Click
        If InternetAvailable() = True Then
            If MessageBox.Show("Are you sure you want to activate this installation?", "Activate", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' Using disposes the activation form once its modal session ends.
                Using frmA As Form = New frmActivate()
                    frmA.ShowDialog()
                End Using
            End If
        Else
            MessageBox.Show("The activation service is unreachable!" & vbCrLf & vbCrLf & "Activation is not possible!" &
             vbCrLf & vbCrLf & "For more info contact " & gInfo.OnlineCheckSupport, "Service Unreachable", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub


    ''' <summary>
    ''' Checks if the machine has internet availability. Connects to host gInfo.OnlineCheckURL by port 443 or 80.
    ''' </summary>
    ''' <returns>True or false</returns>
    Private Function InternetAvailable() As Boolean

        Try
            ' The regex keeps the leading run of non-slash characters when a later slash follows.
            ' For example, "host/a/b" becomes "host", which is then dialled on port 443.
            Using client As New System.Net.Sockets.TcpClient(Regex.Replace(gInfo.OnlineCheckURL, "([^\/]+).+\/.+", "$1"), 443)
                client.Close()
            End Using
            Return True
        Catch ex As Exception
            ' Port 80 is tried only after the 443 attempt throws, and any exception there reports
            ' no connectivity.
            Try
                Using client As New System.Net.Sockets.TcpClient(Regex.Replace(gInfo.OnlineCheckURL, "([^\/]+).+\/.+", "$1"), 80)
                    client.Close()
                End Using
                Return True
            Catch ex2 As Exception
                Return False
            End Try
        End Try

    End Function

End Class
