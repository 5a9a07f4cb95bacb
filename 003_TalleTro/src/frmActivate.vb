Imports System.IO
Imports System.ServiceProcess
Imports System.Text.RegularExpressions
Imports System.Timers

Public Class frmActivate

    ''' <summary>
    ''' Cancel returns without contacting the server or touching the registry.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdActivate.Click
        Try
            ' Name and company are both required because they travel in the activation request.
            ' `Or` evaluates both sides, which is harmless for these two text reads. Any exception
            ' from the activation path is swallowed by the empty Catch below, so failures surface
            ' only through the messages shown inside CheckInstallLicense.
            If txtName.Text = "" Or txtCompany.Text = "" Then
                MessageBox.Show("Please enter the required information!", "Missing Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtName.Focus()
                Exit Sub
            End If
            CheckInstallLicense()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CheckInstallLicense()
        Call MainCursorBusy()
        Dim Proxie As MelvomexLicense.IMelvomexLicense
        Dim filefactory As System.ServiceModel.ChannelFactory(Of MelvomexLicense.IMelvomexLicense)
        Try
            ' DoEvents lets the label repaint before the blocking work, and the one-second sleep
            ' keeps the status visible.
            lblStatus.Text = "Activating license, please wait ....." : Call MainDoEvents() : Call System.Threading.Thread.Sleep(1000)
            Try
                ' The probe decides the scheme: HTTPS with transport security when port 443
                ' answers, otherwise plain HTTP with no security. The endpoint is that scheme
                ' prefixed to gInfo.OnlineCheckURL.
                Dim lHTTPS As Boolean = UseHttps()
                Dim objSecurityHTTPS As New System.ServiceModel.BasicHttpsBinding
                Dim objSecurityHTTP As New System.ServiceModel.BasicHttpBinding
                With objSecurityHTTPS : .Security.Mode = ServiceModel.BasicHttpsSecurityMode.Transport : End With
                With objSecurityHTTP : .Security.Mode = System.ServiceModel.BasicHttpSecurityMode.None : End With
                Dim Endpoint As System.ServiceModel.EndpointAddress
                If lHTTPS Then
                    Endpoint = New System.ServiceModel.EndpointAddress("https://" & gInfo.OnlineCheckURL)
                    filefactory = New System.ServiceModel.ChannelFactory(Of MelvomexLicense.IMelvomexLicense)(objSecurityHTTPS, Endpoint)
                Else
                    Endpoint = New System.ServiceModel.EndpointAddress("http://" & gInfo.OnlineCheckURL)
                    filefactory = New System.ServiceModel.ChannelFactory(Of MelvomexLicense.IMelvomexLicense)(objSecurityHTTP, Endpoint)
                End If

                Proxie = filefactory.CreateChannel

                ' The request payload is five fields joined by ":::" in this order: the service
                ' name with the daemon count appended, the upper-cased machine name, the name, the
                ' company and the computer ID. The whole payload is encrypted with
                ' gInfo.OnlineCheckKey, and that key is also passed as the last argument.
                Dim sService As String = gInfo.ServiceName & gInfo.NumDaemons.ToString
                Dim ReturnData As String = Proxie.DownloadLicense("Melvomex", psEncrypt(sService & ":::" & Windows.Forms.SystemInformation.ComputerName.ToUpper & ":::" & txtName.Text & ":::" & txtCompany.Text & ":::" & GetComputerID(False), gInfo.OnlineCheckKey), gInfo.OnlineCheckKey)
                ' The reply has three outcomes. An empty string is a generic failure. Text
                ' starting with "ERROR" is shown to the user as is. Anything else is an encrypted
                ' license pack, which is decrypted only after the user agrees to install it.
                If ReturnData <> "" And Not ReturnData.StartsWith("ERROR") Then
                    lblStatus.Text = "License data downloaded."
                    If MessageBox.Show("License downloaded successfully!" & vbNewLine & vbNewLine & "Do you want to install the license?", "Install License", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        ReturnData = psDecrypt(ReturnData, gInfo.OnlineCheckKey)
                        lblStatus.Text = "Installing license, please wait ....." : Call MainDoEvents() : Call System.Threading.Thread.Sleep(1000)
                        If InstallLicensePack(ReturnData) Then
                            lblStatus.Text = ""
                            ' When the service restart succeeds, Utilities.exe is launched with
                            ' -restartcm and this executable's file name, and End terminates the
                            ' process at once. DialogResult is therefore set only when the restart
                            ' failed and has already shown its own warning.
                            If RestartRemoteControl() Then
                                MessageBox.Show("License has successfully been activated!" & vbNewLine & vbNewLine & "The Configuration Manager will now be restarted!", "Restart Configuration Manager", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Call MainCursorBusy()
                                Shell(gInfo.StartupDir & "\Tools\Utilities.exe -restartcm " & Path.GetFileName(Environment.GetCommandLineArgs(0)), AppWinStyle.MinimizedFocus, False)
                                End
                            End If
                            DialogResult = Windows.Forms.DialogResult.OK
                        Else
                            lblStatus.Text = ""
                            MessageBox.Show("ERROR: License could not be activated!" & vbNewLine & vbNewLine & "For more info contact " & gInfo.OnlineCheckSupport, "Error Activating License", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If
                    End If
                ElseIf ReturnData = "" Then
                    lblStatus.Text = ""
                    MessageBox.Show("ERROR: License could not be activated!" & vbNewLine & vbNewLine & "For more info contact " & gInfo.OnlineCheckSupport, "Error Activating License", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                    lblStatus.Text = ""
                    MessageBox.Show(ReturnData & vbNewLine & vbNewLine & "License could not be activated!" & vbNewLine & vbNewLine & "For more info contact " & gInfo.OnlineCheckSupport, "Error Activating License", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            Catch ex As Exception
                lblStatus.Text = "" : MessageBox.Show(ex.Message, "Activate License", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Finally
                ' The channel and its factory are closed here on every path. Any exception from
                ' closing is caught by the outer Catch, and its Exit Sub still runs the outer
                ' Finally that restores the cursor.
                lblStatus.Text = ""
                CType(Proxie, System.ServiceModel.ICommunicationObject).Close()
                filefactory.Close()
            End Try
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Activate License", MessageBoxButtons.OK, MessageBoxIcon.Warning) : Exit Sub
        Finally
            lblStatus.Text = ""
            Call MainCursorDefault()
        End Try
    End Sub

    ''' <summary>
    ''' The restart runs in a fixed order: clear two RemoteControl registry values, stop the service
    ''' (or kill its processes if the controller fails), wait for the process to exit, then start
    ''' the service. Any failure shows a warning, and Exit Function returns the default False.
    ''' </summary>
    Private Function RestartRemoteControl() As Boolean
        Call MainCursorBusy()
        lblStatus.Text = "Restarting remote-control service..."
        Try
            ' DeleteValue with False ignores a missing value. A missing key gives a null reference
            ' that the empty Catch absorbs, so either value may already be absent.
            Try : My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", True).DeleteValue("RemoteOption1", False) : Catch ex As Exception : End Try
            Try : My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", True).DeleteValue("RemoteOption2", False) : Catch ex As Exception : End Try
            Try
                Using objSC As ServiceController = New ServiceController(gInfo.ServiceName & "rc")
                    ' Stop is requested only from Running, but the wait and the restart below run
                    ' regardless of the state found.
                    If objSC.Status = ServiceProcess.ServiceControllerStatus.Running Then
                        objSC.Stop()
                    End If
                End Using
            Catch ex As Exception
                Call KillProces(gInfo.ServiceName & "rc")
            End Try
            ' lTimer adds one to lTimeout each second, so this loop polls every 500 ms for about
            ' 30 seconds. It pumps messages so the form stays responsive during the wait.
            lTimeout = 0 : lTimer.Start()
            While (Diagnostics.Process.GetProcessesByName(gInfo.ServiceName & "rc").Length > 0 And lTimeout < 30) : System.Threading.Thread.Sleep(500) : MainDoEvents() : End While
            ' A process still alive after the timeout is killed. The extra half-second sleep gives
            ' the service manager time to register the exit before Start.
            lTimer.Stop() : If lTimeout >= 30 Then KillProces(gInfo.ServiceName & "rc")
            System.Threading.Thread.Sleep(500)

            Using objSC As ServiceController = New ServiceController(gInfo.ServiceName & "rc")
                objSC.Start()
            End Using

            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Remote Control", MessageBoxButtons.OK, MessageBoxIcon.Warning) : Exit Function
        Finally
            lblStatus.Text = ""
            Call MainCursorDefault()
        End Try
    End Function

#Region "Timer"
    ''' <summary>
    ''' lTimer and lTimeout form a shared seconds counter. Each waiting loop resets the counter,
    ''' starts the timer and stops it afterwards. KillProces, called from RestartRemoteControl,
    ''' resets the same counter, so the two waits must not overlap.
    ''' </summary>
    Private WithEvents lTimer As New System.Timers.Timer(1000)
    Private lTimeout As Integer = 0
    Private Function ProcesRunning(ProcesID As Integer) As Boolean
        Try
            ' GetProcessById throws when no process has that ID, and the Catch turns that into
            ' False. That exception, not the IsNot Nothing test, is what ends the wait.
            If Process.GetProcessById(ProcesID) IsNot Nothing Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception : Return False : End Try
    End Function
    Private Sub lTimer_Elapsed(sender As Object, e As ElapsedEventArgs) Handles lTimer.Elapsed
        lTimeout += 1
    End Sub
    Private Sub KillProces(ProcesNAME As String)
        Try
            ' Each matching process is killed and then waited on for up to about 20 seconds. This
            ' loop does not pump messages, so the form is unresponsive while it runs.
            For Each Cproc As Process In Process.GetProcessesByName(ProcesNAME)
                Try : Cproc.Kill() : Catch ex As Exception : End Try

                lTimeout = 0 : lTimer.Start()
                While (ProcesRunning(Cproc.Id) And lTimeout < 20) : System.Threading.Thread.Sleep(500) : End While
                lTimer.Stop()
            Next
            System.Threading.Thread.Sleep(1000)
        Catch ex As Exception : End Try
    End Sub
#End Region

    Private Function UseHttps() As Boolean
        Try
            ' The regex keeps the host from a URL with at least two path segments, for example
            ' "host/svc/lic.svc" becomes "host". A string without a match is used unchanged. Any
            ' connection failure on port 443 means HTTP.
            Using sTEST As New System.Net.Sockets.TcpClient(Regex.Replace(gInfo.OnlineCheckURL, "([^\/]+).+\/.+", "$1"), 443) : sTEST.Close() : End Using
            Return True
        Catch ex As Exception : Return False : End Try
    End Function

    Private Function InstallLicensePack(keyData As String) As Boolean
        Try
            Dim sKey As String = "", sData() As String
            Dim sLicensePath As String = "SOFTWARE\" & gInfo.Company & "\LicenseManager"
            ' The decrypted pack is split on ":::" with no limit. Elements 0 to 5 each decode to
            ' "label:value", and only the text after the first colon is kept. Element 2 names the
            ' registry subkey under LicenseManager, and the others fill Title, Version, Type,
            ' Machine and Primary.
            Dim sLicenseData() As String = Split(keyData, ":::", -1, CompareMethod.Text)

            sKey = _decrypt(sLicenseData(2), gInfo.LicensePackKey).Split(":"c)(1)
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\" & sLicensePath & "\" & sKey, "Title", _decrypt(sLicenseData(0), gInfo.LicensePackKey).Split(":"c)(1))
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\" & sLicensePath & "\" & sKey, "Version", _decrypt(sLicenseData(1), gInfo.LicensePackKey).Split(":"c)(1))
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\" & sLicensePath & "\" & sKey, "Type", _decrypt(sLicenseData(3), gInfo.LicensePackKey).Split(":"c)(1))
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\" & sLicensePath & "\" & sKey, "Machine", _decrypt(sLicenseData(4), gInfo.LicensePackKey).Split(":"c)(1))
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\" & sLicensePath & "\" & sKey, "Primary", _decrypt(sLicenseData(5), gInfo.LicensePackKey).Split(":"c)(1))

            ' Each remaining non-empty element decodes to colon-separated fields: ID, name,
            ' company, license key, expiration and type. They are stored under a child key named
            ' by the ID. A record with two to five fields throws on the missing index, and the
            ' Catch returns False after the earlier values are already written.
            For i As Integer = 6 To sLicenseData.Length - 1
                If sLicenseData(i) <> "" Then
                    sData = _decrypt(sLicenseData(i), gInfo.LicensePackKey).Split(":"c)
                    If sData.Length > 1 Then
                        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\" & sLicensePath & "\" & sKey & "\" & sData(0), "Name", sData(1))
                        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\" & sLicensePath & "\" & sKey & "\" & sData(0), "Company", sData(2))
                        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\" & sLicensePath & "\" & sKey & "\" & sData(0), "LicenseKey", sData(3))
                        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\" & sLicensePath & "\" & sKey & "\" & sData(0), "Expiration", sData(4))
                        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\" & sLicensePath & "\" & sKey & "\" & sData(0), "LicenseType", sData(5))
                    End If
                End If
            Next
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message & vbNewLine & vbNewLine & "Does your account have enough priviliges?", "Error Installing License", MessageBoxButtons.OK, MessageBoxIcon.Error) : Return False
        End Try
    End Function

    ''' <summary>
    ''' Data is ByRef, so the caller's array element is replaced by its hex-decoded text. Each byte
    ''' then has a key character subtracted, with the result masked to 0-255. The key index starts
    ''' at the second character and wraps. With a three-character key, positions 1, 2, 3, 4 use key
    ''' characters 2, 3, 1, 2, and data 5 minus key 10 gives 251. An empty key returns the
    ''' hex-decoded text unchanged.
    ''' </summary>
    Private Function _decrypt(ByRef Data As String, ByVal TOOL_KEY As String) As String
        Data = _ConvertStringFromHex(Data)
        Dim ColNum As Short
        Dim KeyNum As Short
        Dim Result As String
        Result = Nothing
        If Len(TOOL_KEY) <> 0 Then
            For ColNum = 1 To CShort(Len(Data))
                KeyNum = CShort(Asc(Mid(Data, ColNum, 1)))
                KeyNum = CShort(KeyNum - Asc(Mid(TOOL_KEY, (ColNum Mod Len(TOOL_KEY)) + 1, 1)))
                Result = Result & Chr(KeyNum And &HFF)
            Next
        Else
            Result = Data
        End If
        Return Result
    End Function
    Private Function _ConvertStringFromHex(ByVal strHex As String) As String
        Dim i As Integer
        Dim strRet As String = Nothing, workStr As String = Nothing
        ' Each pair of hex digits becomes one character, for example "0A1F" gives Chr(10) and
        ' Chr(31). An odd-length input returns Nothing, which makes the caller's Split throw.
        If Len(strHex) Mod 2 = 0 Then
            For i = 1 To Len(strHex) Step 2
                workStr = workStr & Chr(CInt("&H" & Mid$(strHex, i, 2)))
            Next
            strRet = workStr
        End If
        Return strRet
    End Function
End Class
