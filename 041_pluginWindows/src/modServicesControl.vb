Imports System.Management
Imports System.ServiceProcess
Imports System.Text.RegularExpressions

Module modServicesControl

    Private Const TIMEOUT_SEC As Integer = 30

    ''' <summary>
    ''' Data(1) is the computer, Data(2) the service. With Data(3)="1" the service is controlled by Data(4)
    ''' (STOP, START, RESTART or PAUSE); with Data(5)="1" its status goes into the variable orgData(6), with
    ''' Data(7)="1" its description into orgData(8); with Data(10)="1" its startup type becomes Data(11)
    ''' (Automatic, Manual or Disabled). With Data(9)="1" everything goes through WMI, and Data(1) may carry
    ''' the account as "username:password@computer"; otherwise the service manager controls the service and
    ''' reports its status, and WMI (which alone knows them) gives the description and sets the startup type.
    ''' </summary>
    Friend Sub RunServicesControl(ByVal Data() As String, ByVal orgData() As String)
        Try
            Dim bWMI As Boolean = (Data(9) = "1")
            Dim sComputer As String = Data(1)
            Dim sUsername As String = ""
            Dim sPassword As String = ""
            If bWMI Then
                Dim oMatch As Match = Regex.Match(Data(1), "^(?:([^:@]*)(?::([^@]*))?@)?(.+)$")
                sUsername = oMatch.Groups(1).Value
                sPassword = oMatch.Groups(2).Value
                sComputer = oMatch.Groups(3).Value
            End If

            LogMessage("-- ServicesControl [" & Data(2) & "] on [" & sComputer & "]" & If(bWMI, " (WMI)", "") & " ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            If Data(3) = "1" Then
                If bWMI Then
                    ControlWMI(sComputer, sUsername, sPassword, Data(2), Data(4))
                Else
                    Using oService As New ServiceController(Data(2), sComputer)
                        Select Case Data(4)
                            Case "START"
                                oService.Start()
                                oService.WaitForStatus(ServiceControllerStatus.Running, TimeSpan.FromSeconds(TIMEOUT_SEC))
                            Case "RESTART"
                                If oService.Status <> ServiceControllerStatus.Stopped Then
                                    oService.Stop()
                                    oService.WaitForStatus(ServiceControllerStatus.Stopped, TimeSpan.FromSeconds(TIMEOUT_SEC))
                                End If
                                oService.Start()
                                oService.WaitForStatus(ServiceControllerStatus.Running, TimeSpan.FromSeconds(TIMEOUT_SEC))
                            Case "PAUSE"
                                oService.Pause()
                                oService.WaitForStatus(ServiceControllerStatus.Paused, TimeSpan.FromSeconds(TIMEOUT_SEC))
                            Case Else
                                oService.Stop()
                                oService.WaitForStatus(ServiceControllerStatus.Stopped, TimeSpan.FromSeconds(TIMEOUT_SEC))
                        End Select
                    End Using
                End If
                LogMessage(" • " & Data(4) & " done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            End If

            If Data(5) = "1" Then
                Dim sStatus As String
                If bWMI Then
                    sStatus = Convert.ToString(GetWMIservice(sComputer, sUsername, sPassword, Data(2))("State"))
                Else
                    Using oService As New ServiceController(Data(2), sComputer)
                        sStatus = oService.Status.ToString
                    End Using
                End If
                Save2Variable(orgData(6), sStatus)
                LogMessage(" • status [" & sStatus & "] saved to variable " & orgData(6), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            End If

            If Data(7) = "1" Then
                Save2Variable(orgData(8), Convert.ToString(GetWMIservice(sComputer, sUsername, sPassword, Data(2))("Description")))
                LogMessage(" • description saved to variable " & orgData(8), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            End If

            If Data(10) = "1" Then
                CheckWMIresult(GetWMIservice(sComputer, sUsername, sPassword, Data(2)).InvokeMethod("ChangeStartMode", New Object() {Data(11)}), "ChangeStartMode")
                LogMessage(" • startup type set to " & Data(11), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            End If

        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    Private Sub ControlWMI(sComputer As String, sUsername As String, sPassword As String, sServiceName As String, sControl As String)
        Dim oService As ManagementObject = GetWMIservice(sComputer, sUsername, sPassword, sServiceName)
        Select Case sControl
            Case "START"
                CheckWMIresult(oService.InvokeMethod("StartService", Nothing), "StartService")
            Case "RESTART"
                If Convert.ToString(oService("State")) <> "Stopped" Then
                    CheckWMIresult(oService.InvokeMethod("StopService", Nothing), "StopService")
                    ' StopService only sends the control: the service is started again once it has stopped
                    Dim dtEnd As Date = Now.AddSeconds(TIMEOUT_SEC)
                    Do While Convert.ToString(GetWMIservice(sComputer, sUsername, sPassword, sServiceName)("State")) <> "Stopped"
                        If Now > dtEnd Then Throw New TimeoutException("service [" & sServiceName & "] did not stop within " & TIMEOUT_SEC.ToString & " sec.")
                        Threading.Thread.Sleep(500)
                    Loop
                End If
                CheckWMIresult(oService.InvokeMethod("StartService", Nothing), "StartService")
            Case "PAUSE"
                CheckWMIresult(oService.InvokeMethod("PauseService", Nothing), "PauseService")
            Case Else
                CheckWMIresult(oService.InvokeMethod("StopService", Nothing), "StopService")
        End Select
    End Sub

    ''' <summary>The service's Win32_Service object on the computer, reached with the account when one is given.</summary>
    Private Function GetWMIservice(sComputer As String, sUsername As String, sPassword As String, sServiceName As String) As ManagementObject
        Dim oOptions As New ConnectionOptions
        If sUsername <> "" Then
            oOptions.Username = sUsername
            oOptions.Password = sPassword
        End If
        Dim oScope As New ManagementScope("\\" & sComputer & "\root\cimv2", oOptions)
        oScope.Connect()
        Using oSearcher As New ManagementObjectSearcher(oScope, New ObjectQuery("SELECT * FROM Win32_Service WHERE Name = '" & sServiceName.Replace("\", "\\").Replace("'", "\'") & "'"))
            For Each oService As ManagementObject In oSearcher.Get()
                Return oService
            Next
        End Using
        Throw New ArgumentException("service [" & sServiceName & "] not found on [" & sComputer & "]")
    End Function

    ''' <summary>The WMI methods of Win32_Service report failure by their return value (0 = success).</summary>
    Private Sub CheckWMIresult(oResult As Object, sMethod As String)
        If Convert.ToInt32(oResult) <> 0 Then Throw New InvalidOperationException(sMethod & " failed, WMI return value " & Convert.ToInt32(oResult).ToString)
    End Sub

End Module
