Imports System.IO
Imports System.ServiceModel
Imports System.Windows.Forms
Imports TalleTro
Imports quavinorrc.Tests
Imports Xunit

''' <summary>
''' The manager in remote mode, against the remote-control service (012 hosting 043) started on
''' 127.0.0.1 by the fixture of its own tests: connected and logged on through its dialogs, it opens
''' the configuration of a daemon that the server holds and saves it back there, and shows the
''' server's tracking steps in the tracking report.
''' </summary>
Public Class RemoteModeTests
    Implements IClassFixture(Of AccessControlledService)

    Private ReadOnly rc As AccessControlledService

    Public Sub New(fixture As AccessControlledService)
        rc = fixture
    End Sub

    Private Shared ReadOnly Property Main As frmMain
        Get
            Return Manager.MainForm
        End Get
    End Property

    <Fact>
    Public Sub LogsOnToTheServerAndOpensItsDaemonConfiguration()
        Manager.Run(Sub()
                        ' Daemon 2's configuration in the service's Config folder (the service runs
                        ' from the manager's folder, as in an installation).
                        ManagerTests.OpenNewConfiguration()
                        ManagerTests.NewWorkflow("ServerFlow")
                        MainSave(False, True, False, True, False)
                        Dim serverIni As String = Path.Combine(rc.Bin, "Config", gInfo.ConfigIni & "2.ini")
                        File.Copy(gInifile, serverIni, True)
                        ' The downloaded copies go to the program's folder (Application.StartupPath, here the
                        ' test runner's), which the installed manager's StartupDir is too.
                        Dim savedStartupDir As String = gInfo.StartupDir
                        gInfo.StartupDir = Application.StartupPath
                        Try
                            Manager.Expect("frmConnect", Sub(f) Manager.Fill(f, "txtServer", "127.0.0.1", "txtPort", rc.Port))
                            Manager.Expect("frmLogin", Sub(f) Manager.Fill(f, "txtUsername", "admin", "txtPassword", ServiceFixture.AdminPassword))
                            Manager.Click(Main.cmdRemoteConnect)
                            Assert.True(gRemoteConnected, String.Join(" | ", Manager.MessageCaptions))
                            Assert.Equal("127.0.0.1:" & rc.Port, Main.lRemoteServer)
                            Assert.Equal("admin", gActiveAccount.Username, ignoreCase:=True)

                            ' Options > Chat opens the chat window without an unhandled error.
                            Manager.Opens(Main.mnuOptionsChat, Function() Global.TalleTro.My.MyProject.Forms.frmChat)

                            ' Opening the server's daemon 2 downloads its configuration (the tab control,
                            ' without a window here, leaves raising its change to the test).
                            gWorkflows.Clear()
                            Main.navDaemons.SelectedIndex = Main.navDaemons.Pages.IndexOf(Main.navDaemons.Pages.Cast(Of ComponentFactory.Krypton.Navigator.KryptonPage).First(Function(p) p.Text = "R#02"))
                            Manager.Raise("navDaemons_SelectedPageChanged", EventArgs.Empty)
                            Assert.Equal("2", dInstance)
                            Assert.Contains("Config.Remote", gInifile)
                            Assert.NotNull(ManagerTests.FindWorkflow("ServerFlow"))

                            ' A workflow added and saved goes back to the server.
                            ManagerTests.NewWorkflow("AddedRemotely")
                            MainSave(False, True, False, True, False)
                            Assert.Contains("[AddedRemotely]", newDecrypt(rc.Server.Task(rc.SessionID, "downloadconfiguration", "2"), rc.ServerKey))
                        Finally
                            ' Back to this computer's configuration, as for the other tests.
                            gInfo.StartupDir = savedStartupDir
                            gRemoteConnected = False
                            Try
                                CType(Main.server, ICommunicationObject).Abort()
                            Catch
                            End Try
                            Main.server = Nothing
                            Main.lRemoteServer = "localhost"
                            gActiveAccount = Nothing
                            If Directory.Exists(Path.Combine(Application.StartupPath, "Config.Remote")) Then Directory.Delete(Path.Combine(Application.StartupPath, "Config.Remote"), True)
                            File.Delete(Path.Combine(Application.StartupPath, "servers.dat"))
                            File.Delete(serverIni)
                        End Try
                    End Sub)
    End Sub

    ''' <summary>
    ''' The tracking report of an administrator logged on to the server: the server reads the tracking
    ''' steps from the WEB database (here a text file with its schema.ini) and the report lists them.
    ''' </summary>
    <Fact>
    Public Sub TheTrackingReportListsTheServersTrackingSteps()
        Dim dir As String = Path.Combine(Path.GetTempPath(), "talletro-tracking-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(dir)
        File.WriteAllText(Path.Combine(dir, "schema.ini"), String.Join(vbCrLf, "[WEB_TRACKING_CONFIG.txt]", "Format=Delimited(,)", "Encoding=Default",
                          "Col1=colGroup Char Width 50", "Col2=colFlow Char Width 200", "Col3=colStep Integer Width 4", "Col4=colStepDescription Char Width 200",
                          "Col5=colServer Char Width 50", "Col6=colDaemon Integer Width 4", "Col7=colWorkflow Char Width 200", "", ""))
        File.WriteAllText(Path.Combine(dir, "WEB_TRACKING_CONFIG.txt"), String.Join(vbCrLf, "Orders,Intake,2,Book,SRV1,7,Booking", "Orders,Intake,1,Receive,SRV1,7,Receiving", ""))
        Manager.Run(Sub()
                        ManagerTests.OpenNewConfiguration("Database=" & String.Join(MASTER_SEP_6, {"WEB", "TEXT", dir, "", "", "", "WEB_TRACKING_CONFIG", "30", "60", "WEB", "", "False", "False", "False"}) & vbCrLf)
                        Try
                            Manager.Expect("frmConnect", Sub(f) Manager.Fill(f, "txtServer", "127.0.0.1", "txtPort", rc.Port))
                            Manager.Expect("frmLogin", Sub(f) Manager.Fill(f, "txtUsername", "admin", "txtPassword", ServiceFixture.AdminPassword))
                            Manager.Click(Main.cmdRemoteConnect)
                            Assert.True(gRemoteConnected, String.Join(" | ", Manager.MessageCaptions))

                            Dim steps As New List(Of String)
                            Manager.Expect("frmReportViewer", Sub(f)
                                                                  For Each row As Data.DataRow In CType(f, frmReportViewer).tableTracking.Rows
                                                                      steps.Add(String.Join("|", row("colGroup"), row("colDaemon"), row("colStep"), row("colStepDescription")))
                                                                  Next
                                                                  f.Close()
                                                              End Sub)
                            Manager.Click(Main.cmdTrackingReport)
                            Assert.Equal({"[Orders] Intake|07|1|Receive", "|07|2|Book"}, steps)
                        Finally
                            gRemoteConnected = False
                            Try
                                CType(Main.server, ICommunicationObject).Abort()
                            Catch
                            End Try
                            Main.server = Nothing
                            Main.lRemoteServer = "localhost"
                            gActiveAccount = Nothing
                            File.Delete(Path.Combine(Application.StartupPath, "servers.dat"))
                            Directory.Delete(dir, True)
                        End Try
                    End Sub)
    End Sub

End Class

''' <summary>
''' The remote-control service with access control on, which remote logon asks for (CanLogon). The
''' setting is in the registry before the service starts, as an installation has it (under Mono the
''' service keeps the registry key it read first); it is encrypted with the service's machine key
''' (012/043 GetMachineID: the board's serial number, if any, and the computer name).
''' </summary>
Public Class AccessControlledService
    Inherits ServiceFixture
    Implements IDisposable

    Private Shared ReadOnly product As New ProductInfo
    Private Shared ReadOnly managerKey As String = "Software\" & product.Company & "\" & product.ProductNameShort & "\Manager"
    Private Shared ReadOnly savedAccessControl As Object

    Shared Sub New()
        Dim machineKey As String = SystemInformation.ComputerName.ToUpper
        For Each board As Management.ManagementObject In New Management.ManagementObjectSearcher("Select SerialNumber FROM Win32_BaseBoard").Get
            machineKey = board("SerialNumber").ToString & machineKey
            Exit For
        Next
        Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey(managerKey)
            savedAccessControl = key.GetValue("AccessControl")
            key.SetValue("AccessControl", EncryptString128Bit("AccessControlEnabled", machineKey))
            key.Flush()
        End Using
    End Sub

    Private Sub DisposeService() Implements IDisposable.Dispose
        MyBase.Dispose()
        Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey(managerKey)
            If savedAccessControl Is Nothing Then key.DeleteValue("AccessControl", False) Else key.SetValue("AccessControl", savedAccessControl)
            key.Flush()
        End Using
    End Sub
End Class
