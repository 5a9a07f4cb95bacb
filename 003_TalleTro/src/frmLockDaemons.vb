' Lets the user enable or disable each daemon through a checked list. On load it decrypts a
' pattern of "1"/"0" characters stored under the WebDaemon registry key, using "LogInfo" plus the
' machine ID as the key, and shows one checked item per daemon. Save rebuilds the pattern from the
' check states, encrypts it back to the registry, shows or hides the matching frmMain.navDaemons
' pages, and returns OK.
Imports ComponentFactory.Krypton.Navigator

Public Class frmLockDaemons

    Private Sub frmLockDaemons_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try

            'Get list of daemons thta are running
            Dim daemonList As Object = Nothing
            Try
                ' A missing key or value leaves daemonList Nothing.
                Using daemonKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\WebDaemon", False)
                    daemonList = daemonKey.GetValue("LogInfo")
                End Using
            Catch ex2 As Exception : End Try

            ' Cleared first so a pattern left from earlier is not reused when nothing was read.
            gConfiguration.DaemonList = ""
            If Not daemonList Is Nothing Then gConfiguration.DaemonList = psDecrypt(daemonList.ToString, "LogInfo" & GetMachineID)

            ' With NumDaemons = 3 and no saved value, this builds "111".
            If gConfiguration.DaemonList = "" Then
                For j As Integer = 1 To gInfo.NumDaemons
                    gConfiguration.DaemonList += "1"
                Next
            End If
            ' Daemons beyond a shorter saved pattern also start enabled.
            gConfiguration.DaemonList = gConfiguration.DaemonList.PadRight(gInfo.NumDaemons, "1"c)

            For j As Integer = 1 To gInfo.NumDaemons
                Dim lwi As New ComponentFactory.Krypton.Toolkit.KryptonListItem
                lwi.ShortText = "Daemon #" & j.ToString.PadLeft(2, "0")
                lwi.Image = picService.Image
                listDaemons.Items.Add(lwi)
                ' VB converts the "1" or "0" character to True or False. The pattern was padded
                ' above, so every daemon has a character.
                listDaemons.SetItemChecked(j - 1, gConfiguration.DaemonList.Substring(j - 1, 1))
            Next


        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click

        gConfiguration.DaemonList = ""
        ' Item j writes character j, so the pattern length always equals the list count.
        For j As Integer = 0 To listDaemons.Items.Count - 1
            If listDaemons.GetItemChecked(j) Then
                gConfiguration.DaemonList += "1"
            Else
                gConfiguration.DaemonList += "0"
            End If
        Next
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\WebDaemon", "LogInfo", psEncrypt(gConfiguration.DaemonList, "LogInfo" & GetMachineID))

        'Now set the visiblility of the daemons views
        For j As Integer = 1 To frmMain.navDaemons.Pages.Count - 1
            ' Page j uses character j-1, so page 0 is never hidden; the pattern needs at least
            ' Pages.Count-1 characters or Substring throws.
            frmMain.navDaemons.Pages(j).Visible = gConfiguration.DaemonList.Substring(j - 1, 1)
        Next

        DialogResult = Windows.Forms.DialogResult.OK

    End Sub

End Class
