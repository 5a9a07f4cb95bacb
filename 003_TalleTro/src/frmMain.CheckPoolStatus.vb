' Works out one combined status code for a pool from its colon-separated daemon ids. Each daemon's
' state comes either from a remote status string or from the local Windows service and its
' registry stats. The result is 0 when no daemon is running or on any error, 2 when only some are
' running, and 1, 3, 4 or 5 when all are running.
Partial Public Class frmMain
    Inherits Form

    '' Check start/stop status of daemons belonging to this pool.
    Private Function CheckPoolStatus(ByVal myPool As clsPool, Optional ByVal sStatus As String = "") As Integer

        Try

            Dim bAnyStarted As Boolean = False
            ' Stays True only while every daemon counts as running, so despite its name it means
            ' all are running; an empty daemon list leaves it True and the function returns 1.
            Dim bAnyStopped As Boolean = True
            Dim iReturnStatus As Integer = 0 ' Default, use if stopped.

            '' Loop through all the configured daemons.
            For Each sDaemon As String In myPool.varDaemons.Split(":"c)
                If sDaemon = "" Then Continue For ' Sometimes daemon stringIds start with empty.

                If gRemoteConnected And lRemoteServer <> "localhost" Then
                    ' In the remote case the daemon id is a 1-based index into sStatus, so id "2"
                    ' with sStatus "35" reads "5", which counts as running.
                    Select Case sStatus.Substring(Integer.Parse(sDaemon) - 1, 1)
                        Case "3", "5"
                            bAnyStarted = True
                        Case Else
                            bAnyStopped = False
                    End Select

                Else
                    '' Check if it is started.
                    Using sc As New ServiceProcess.ServiceController
                        sc.MachineName = "."
                        sc.ServiceName = gInfo.ServiceName & sDaemon
                        Select Case sc.Status
                            Case ServiceProcess.ServiceControllerStatus.Running

                                bAnyStarted = True

                                '' Is it producing info?
                                Dim varInfo As Object = Nothing
                                Try
                                    Using key As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Daemon" & sDaemon, False)
                                        ' A missing key or a read error is swallowed, so a running
                                        ' daemon without stats leaves the status unchanged.
                                        varInfo = key.GetValue("StatInfo")
                                    End Using
                                Catch ex As Exception
                                End Try

                                If Not varInfo Is Nothing Then ' It is producing info.
                                    ' infoString now in the form of infoString|lastError|lastSuccessOnOriginal|lastSuccess 
                                    Dim ExplodedString As String() = Split(varInfo.ToString(), MASTER_SEP_7, -1, CompareMethod.Text)
                                    If ExplodedString(1) = "-2" Then
                                        ' Later daemons overwrite this value, so the last daemon
                                        ' with stats decides among 3, 4 and 5.
                                        iReturnStatus = 4
                                    ElseIf ExplodedString(1) = "-3" And gConfiguration.ShowTriggerTabStatus Then
                                        iReturnStatus = 5
                                    Else
                                        If Not ExplodedString(0) = "" Then
                                            iReturnStatus = 3
                                        End If
                                    End If
                                End If

                            Case Else
                                bAnyStopped = False ' Some daemon is not running.
                        End Select
                    End Using
                End If
            Next

            '' Set return status.
            If bAnyStopped Then
                If iReturnStatus = 0 Then
                    Return 1
                Else
                    Return iReturnStatus
                End If
            ElseIf bAnyStarted Then
                Return 2
            End If

        Catch ex As Exception
        End Try

        ' Reached when no daemon is running or when any exception occurs.
        Return 0

    End Function

End Class
