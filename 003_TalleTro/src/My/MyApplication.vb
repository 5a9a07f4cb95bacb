' Handles application lifetime events. At startup it creates the shared gInfo object and sets its
' DBO flag, showing any error in a message box and letting startup continue. For an unhandled
' exception it keeps the application running, shows a diagnostic dialog and offers to silence
' later dialogs through the shared IGNORE_UNHANDLED_EXCEPTION flag.
Imports System.Windows.Forms

Namespace My
	Partial Friend Class MyApplication

        Private Sub MyApplication_Shutdown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shutdown

        End Sub

        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            Try
                gInfo = New ProductInfo
                gInfo.DBO = True

            Catch ex As Exception
                System.Windows.Forms.MessageBox.Show(ex.Message, "Startup", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        End Sub

        Private Sub MyApplication_UnhandledException(sender As Object, e As ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            Try
                ' Setting ExitApplication to False keeps the application alive after the exception
                ' instead of terminating it.
                e.ExitApplication = False
                If IGNORE_UNHANDLED_EXCEPTION = False Then
                    ' Uptime is the whole number of minutes since gStartTime, truncated by Int, so
                    ' 90.7 minutes shows as "90".
                    MessageBox.Show("VERSION:" & My.Application.Info.Version.ToString & vbCrLf & vbCrLf & "UPTIME: " & Int(Now.Subtract(gStartTime).TotalMinutes).ToString & " minutes" & vbCrLf & vbCrLf & "FROM: " & Convert.ToString(e.Exception.TargetSite) & " (" & e.Exception.Source & ")" & vbCrLf & vbCrLf & "MESSAGE:" & vbCrLf & e.Exception.Message & vbCrLf & vbCrLf & "STACKTRACE:" & vbCrLf & e.Exception.StackTrace, "System Unhandled Exception", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' Answering Yes sets the flag, so later exceptions skip both dialogs for the
                    ' rest of the session. Answering No means the next exception prompts again.
                    If MessageBox.Show("Do you want to ignore future unhandled-exceptions in this session?", "Ignore Exceptions", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        IGNORE_UNHANDLED_EXCEPTION = True
                        MessageBox.Show("ATTENTION: Save your work as soon as possible and restart the Configuration Manager!", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                End If

            Catch ex As Exception

            End Try
        End Sub

    End Class
End Namespace
