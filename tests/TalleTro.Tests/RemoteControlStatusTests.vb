Imports System.Threading
Imports System.Windows.Forms
Imports TalleTro
Imports Xunit

''' <summary>
''' Options > Remote Control Status on this computer: the users the remote-control service lists in
''' the registry (RemoteStatusInfo), and a user unlocked through the request the service answers
''' (RemoteStatusUnlock). No service answers here.
''' </summary>
Public Class RemoteControlStatusTests

    Private Shared ReadOnly Property Main As frmMain
        Get
            Return Manager.MainForm
        End Get
    End Property

    <Fact>
    Public Sub AnUnlockThatNoServiceAnswersIsReportedAsFailed()
        Manager.Run(Sub()
                        Dim productKey As String = "HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort
                        Dim saved As New Dictionary(Of String, Object)
                        For Each name As String In {"RemoteStatusInfo", "RemoteStatusInfoLocal", "RemoteStatusUnlock"}
                            saved(name) = Microsoft.Win32.Registry.GetValue(productKey, name, Nothing)
                        Next
                        Try
                            Microsoft.Win32.Registry.SetValue(productKey, "RemoteStatusInfoLocal", "")
                            Microsoft.Win32.Registry.SetValue(productKey, "RemoteStatusInfo", String.Join(MASTER_SEP_7, {"JOHN", "17-12-2026 10:00:00", "PC1", "Manager"}))
                            Dim before As Integer = Manager.MessageCaptions.Count
                            Dim watchdogFired As Boolean = False
                            Dim rows As Integer = -1
                            Manager.Expect("frmRemoteControlStatus",
                                           Sub(f)
                                               Dim status As frmRemoteControlStatus = CType(f, frmRemoteControlStatus)
                                               rows = status.gridStatus.Rows.Count
                                               status.gridStatus.Rows(0).Selected = True
                                               ' Should the wait not end within a minute, a watchdog
                                               ' answers the request itself.
                                               Using done As New ManualResetEventSlim
                                                   Dim watchdog As New Thread(Sub()
                                                                                  If done.Wait(TimeSpan.FromMinutes(1)) Then Exit Sub
                                                                                  watchdogFired = True
                                                                                  Microsoft.Win32.Registry.SetValue(productKey, "RemoteStatusUnlock", "error")
                                                                              End Sub) With {.IsBackground = True}
                                                   watchdog.Start()
                                                   Try
                                                       Manager.Click(status.cmUnlock)
                                                   Finally
                                                       done.Set()
                                                       watchdog.Join()
                                                   End Try
                                               End Using
                                               f.Close()
                                           End Sub)
                            Manager.Click(Main.mnuOptionsShowStatus)
                            Assert.Equal(1, rows)
                            Assert.False(watchdogFired, "the unlock waited without end")
                            Assert.Contains(Manager.MessageCaptions.Skip(before), Function(m) m.StartsWith("Unlock User: Unlock failed!"))
                            ' The request is withdrawn.
                            Assert.Equal("", Microsoft.Win32.Registry.GetValue(productKey, "RemoteStatusUnlock", Nothing))
                        Finally
                            Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort)
                                For Each name As String In saved.Keys
                                    If saved(name) Is Nothing Then key.DeleteValue(name, False) Else key.SetValue(name, saved(name))
                                Next
                            End Using
                        End Try
                    End Sub)
    End Sub

End Class
