Imports System.ServiceProcess
Imports System.Management
Imports System.IO
Imports System.Threading
Imports System.Text.RegularExpressions

Imports IWshRuntimeLibrary

Module modMain
    Private ReadOnly myAssembly As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly

    ''' <summary>
    ''' Seconds counter for the wait loops in RestartService and KillProces. Each loop zeroes it,
    ''' starts lTimer and stops waiting once it reaches 30, which gives a limit of about 30 seconds
    ''' however long each polling pass takes.
    ''' </summary>
    Friend gTimer As Integer = 0
    ''' <summary>
    ''' Private and never assigned in this module, so it stays False. LogMessage therefore writes
    ''' only the calls that pass bForce True; calls that omit it, such as the one in InstallService,
    ''' leave nothing in the log.
    ''' </summary>
    Private gDEBUG As Boolean = False

    ''' <summary>
    ''' Created at the start of Main. The service names, registry key parts, file names and daemon
    ''' count used throughout the module come from it, so it must exist before any other member here
    ''' runs.
    ''' </summary>
    Friend gInfo As ProductInfo

    ''' <summary>
    ''' Holds the value _GetMachineID returns, computed once in Main before the action is chosen. It
    ''' is passed as the second argument to the configuration encrypt and decrypt calls, so those
    ''' calls see the same value only while the board serial and host name stay unchanged.
    ''' </summary>
    Private GetMachineID As String = ""

    ''' <summary>
    ''' Raises Elapsed every 1000 ms on a thread-pool thread while it is started; its handler only
    ''' advances gTimer.
    ''' </summary>
    Private WithEvents lTimer As New System.Timers.Timer(1000)

#Region " Web-login test "
    ''' <summary>
    ''' Shared between WebLoginTest and the DocumentCompleted handler. The test clears bDone before
    ''' each Navigate and spins until the handler sets it. retCode becomes 1 when the handler finds
    ''' the error text, and otherwise ends up holding the measured login time.
    ''' </summary>
    Private bDone As Boolean
    Private retCode As Integer = 0
    Private ErrorText As String = ""
    Private WithEvents myBrowser As Windows.Forms.WebBrowser

    ''' <summary>
    ''' Runs when the browser finishes a page. Any page containing ErrorText marks the test as
    ''' failed with retCode 1, whether the login or the logout navigation reached it; the handler
    ''' then sets bDone in every case, which releases the wait loop.
    ''' </summary>
    Private Sub myBrowser_DocumentCompleted(sender As Object, e As Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles myBrowser.DocumentCompleted
        If myBrowser.DocumentText.Contains(ErrorText) Then
            retCode = 1
        End If
        bDone = True
    End Sub
#End Region

    ''' <summary>
    ''' The return value becomes the process exit code. Unknown arguments fall through and return 0.
    ''' With no arguments, CommandLineArgs(0) throws, and the outer Catch logs that and returns 1.
    ''' Apart from -rdploginok and -weblogintest, success leaves 0, because the helpers mostly catch
    ''' their own errors.
    ''' </summary>
    Public Function Main() As Integer
        Main = 0
        Try
            gInfo = New ProductInfo

            ' Computed before the Select so the upgrade, decryption and password code all use one
            ' value for the whole run.
            GetMachineID = _GetMachineID()

            Select Case My.Application.CommandLineArgs(0)
                Case "-rdploginok" : Main = GetRDPstatus()
                Case "-CreateDesktopShortcut" : CreateDesktopShortcut()
                Case "-CreateStartShortcut" : CreateStartShortcut()
                ' -rollback undoes the shortcut, configuration and firewall parts of an install.
                ' It deletes both shortcuts, rewrites the ini files in decrypted form and deletes
                ' the firewall rule named after the rc service. The services themselves are left
                ' registered.
                Case "-rollback"
                    RemoveDesktopShortcut()
                    RemoveStartShortcut()
                    DecryptConfiguration()
                    Using mProcess As New Process
                        Try
                            ' netsh runs hidden and is awaited without a timeout. A failure to
                            ' start it is ignored, and its exit code is not read, so a rule that
                            ' does not exist does not stop the rollback.
                            mProcess.StartInfo.FileName = "netsh.exe"
                            mProcess.StartInfo.Arguments = "advfirewall firewall delete rule name=" & gInfo.ServiceName & "rc"
                            mProcess.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                            mProcess.Start()
                            mProcess.WaitForExit()
                        Catch ex As Exception
                        End Try
                    End Using
                ' -install1 first upgrades any old-format configuration. It then runs
                ' <ProductName>Manager.exe -InitConfiguration, installs whichever services are
                ' missing, and starts those whose start type is automatic.
                Case "-install1"
                    CheckUpdateConfiguration()
                    InitConfiguration()

                    InstallServices()

                    StartServices()
                ' -install2 runs the same sequence but shows the access-control dialog modally
                ' between installing and starting, so the services start only after that dialog
                ' closes.
                Case "-install2"
                    CheckUpdateConfiguration()
                    InitConfiguration()

                    InstallServices()

                    Using myForm As New frmAccessControl
                        myForm.ShowDialog()
                    End Using

                    StartServices()
                Case "-install3"
                    'nothing to do!
                Case "-uninstall"
                    ' -uninstall first removes an existing wd service, as InstallServices also
                    ' does, and then performs the same cleanup as -rollback before deciding how to
                    ' remove the remaining services.
                    If ServiceInstalled(gInfo.ServiceName & "wd") Then
                        UninstallService(gInfo.ServiceName & "wd", Application.StartupPath & "\.." & "\" & gInfo.ServiceName & "wd.exe", True)
                    End If

                    RemoveDesktopShortcut()
                    RemoveStartShortcut()
                    DecryptConfiguration()
                    Using mProcess As New Process
                        Try
                            mProcess.StartInfo.FileName = "netsh.exe"
                            mProcess.StartInfo.Arguments = "advfirewall firewall delete rule name=" & gInfo.ServiceName & "rc"
                            mProcess.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                            mProcess.Start()
                            mProcess.WaitForExit()
                        Catch ex As Exception

                        End Try
                    End Using

                    ' Trial installs remove all services without asking; otherwise frmUninstall is
                    ' shown. In both branches the test looks only at the service ending in 1, so
                    ' whether rc, sv and syslog are touched here depends on that one service being
                    ' registered.
                    If gInfo.isTrial Then
                        If ServiceInstalled(gInfo.ServiceName & "1") Then
                            UninstallServices(True)
                        End If
                    Else
                        If ServiceInstalled(gInfo.ServiceName & "1") Then
                            Dim myForm As New frmUninstall
                            myForm.ShowDialog()
                            myForm.Dispose()
                        End If
                    End If
                ' -restart <name> asks the service to stop and waits up to about 30 seconds before
                ' killing its process; -forcerestart skips the stop request and goes straight to
                ' killing.
                Case "-restart"
                    RestartService(My.Application.CommandLineArgs(1))
                ' -restartcm waits 2.5 seconds, then launches the file named by the second
                ' argument from the parent of StartupDir. Shell returns without waiting for the
                ' launched program.
                Case "-restartcm"
                    Thread.Sleep(2500)
                    Shell(gInfo.StartupDir & "\.." & "\" & My.Application.CommandLineArgs(1), AppWinStyle.NormalFocus)
                Case "-forcerestart"
                    RestartService(My.Application.CommandLineArgs(1), True)
                ' -weblogintest returns the login time in milliseconds, 1 when the error text was
                ' found, or -1 on an exception; see WebLoginTest.
                Case "-weblogintest"
                    Main = WebLoginTest()
            End Select
        Catch ex As Exception
            LogMessage("ERROR in Main: " & ex.Message, True)
            Main = 1
        End Try
    End Function

    ''' <summary>
    ''' Runs &lt;ProductName&gt;Manager.exe from the parent folder, hidden, with -InitConfiguration,
    ''' and blocks until it exits, with no timeout. Its exit code is not read, and a failure to
    ''' start it is only logged.
    ''' </summary>
    Private Sub InitConfiguration()
        Try
            Dim mProcess As New Process
            With mProcess.StartInfo
                .FileName = Application.StartupPath & "\.." & "\" & gInfo.ProductName & "Manager.exe"
                .Arguments = "-InitConfiguration"
                .WindowStyle = ProcessWindowStyle.Hidden
                mProcess.Start()
                mProcess.WaitForExit()
            End With
        Catch ex As Exception
            LogMessage(">>> InitConfiguration:" & ex.Message, True)
        End Try
    End Sub

    ''' <summary>
    ''' Upgrades older configuration formats in place before services are installed, and does
    ''' nothing when USE_OLD_SEPS is True. Each of the three steps has its own Try, so an error in
    ''' accounts.dat does not stop servers.dat or the ini files from being checked.
    ''' </summary>
    Private Sub CheckUpdateConfiguration()
        Dim strFilename As String = ""
        Dim strCFGv As String = ""

        If Not USE_OLD_SEPS Then
            Try
                ' accounts.dat is read through DecryptString128Bit and written back through
                ' EncryptString128Bit with the same machine ID. Only the ]:[ token is swapped, and
                ' the file keeps the form it was read in.
                strFilename = gInfo.StartupDir & "\.." & "\accounts.dat"
                If File.Exists(strFilename) Then
                    Dim strContent As String = DecryptString128Bit(File.ReadAllText(strFilename, System.Text.Encoding.Default), GetMachineID)
                    If strContent <> "" Then
                        If strContent.Contains("]:[") Then
                            ' The backup runs before the rewrite. If BackupConfig throws, control
                            ' jumps to the Catch below and the rewrite is skipped, so this file is
                            ' changed only after a backup has succeeded.
                            BackupConfig()
                            strContent = Replace(strContent, "]:[", MASTER_SEP_7)
                            File.WriteAllText(strFilename, EncryptString128Bit(strContent, GetMachineID), System.Text.Encoding.Default)
                        End If
                    End If
                End If
            Catch ex As Exception
                LogMessage(">>> Error in CheckUpdateConfiguration[1]:" & ex.Message, True)
            End Try

            Try
                ' servers.dat gets the same ]:[ swap as accounts.dat, but it is read and written
                ' as text with no decryption step.
                strFilename = gInfo.StartupDir & "\.." & "\servers.dat"
                If File.Exists(strFilename) Then
                    Dim strContent As String = File.ReadAllText(strFilename, System.Text.Encoding.Default)
                    If strContent <> "" Then
                        If strContent.Contains("]:[") Then
                            BackupConfig()
                            strContent = Replace(strContent, "]:[", MASTER_SEP_7)
                            File.WriteAllText(strFilename, strContent, System.Text.Encoding.Default)
                        End If
                    End If
                End If
            Catch ex As Exception
                LogMessage(">>> Error in CheckUpdateConfiguration[2]:" & ex.Message, True)
            End Try

            Try
                ' Only *.ini files directly in Config are examined; backup subfolders are not
                ' searched. Because this Try wraps the whole loop, a BackupConfig failure also
                ' skips every ini file after the one being handled.
                For Each strFile As String In System.IO.Directory.GetFiles(gInfo.StartupDir & "\.." & "\Config", "*.ini")
                    strFilename = strFile
                    strCFGv = "1"

                    Dim strContent As String = GetDecrypted(strFile)
                    If Not strContent = "" Then
                        Dim arrContent() As String = Split(strContent, vbNewLine, -1, CompareMethod.Text)
                        For Each strLine As String In arrContent
                            If strLine.StartsWith("; CFGV") Then
                                ' The pattern keeps the single character after CFGV, so a header
                                ' line "; CFGV2 <timestamp>" yields "2" and the file is left
                                ' alone. The search stops at the first line that starts with the
                                ' marker.
                                strCFGv = Regex.Replace(strLine, ".*;.*CFGV(.).*", "$1", RegexOptions.IgnoreCase)
                                Exit For
                            End If
                        Next

                        ' A file without any marker line keeps the default "1" and is upgraded.
                        ' The header written by UpdateConfigToV2 makes the next run find "2" and
                        ' skip the file.
                        If strCFGv = "1" Then
                            BackupConfig()

                            UpdateConfigToV2(strFile, strContent)
                        End If
                    End If
                Next
            Catch ex As Exception
                LogMessage(">>> Error in CheckUpdateConfiguration[3]:" & ex.Message, True)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' One backup folder per day, named with day, month and four-digit year. If the folder already
    ''' exists, nothing is copied and no dialog appears, so the several calls in one upgrade produce
    ''' a single backup, taken before the first file is rewritten. Any error, including the one
    ''' _FileCopy throws after its retries, is logged, removes the partial backup folder and is
    ''' passed on to the caller.
    ''' </summary>
    Private Sub BackupConfig()
        Dim strDirectory As String = ""
        Try
            Dim strBackupDate As String = Date.Now.ToString("ddMMyyyy")
            strDirectory = gInfo.StartupDir & "\.." & "\Config\" & "Backup_upgrade_" & strBackupDate
            If Not Directory.Exists(strDirectory) Then
                Directory.CreateDirectory(strDirectory)

                ' GetFiles without a search option lists only the top level of Config, so earlier
                ' Backup_upgrade_ folders are not copied into the new one.
                For Each strFile As String In System.IO.Directory.GetFiles(gInfo.StartupDir & "\.." & "\Config", "*.*")
                    _FileCopy(strFile, strDirectory & "\" & System.IO.Path.GetFileName(strFile))
                Next

                If System.IO.File.Exists(gInfo.StartupDir & "\.." & "\accounts.dat") Then
                    _FileCopy(gInfo.StartupDir & "\.." & "\accounts.dat", strDirectory & "\" & "accounts.dat")
                End If

                If System.IO.File.Exists(gInfo.StartupDir & "\.." & "\servers.dat") Then
                    _FileCopy(gInfo.StartupDir & "\.." & "\servers.dat", strDirectory & "\" & "servers.dat")
                End If

                ' The label shows the literal {installdir} prefix instead of the real path. The
                ' dialog is modal, so the upgrade waits until the user closes it.
                frmUpgrade.lblPath.Text = "{installdir}\Config\Backup_upgrade_" & strBackupDate

                frmUpgrade.ShowDialog()
            End If
        Catch ex As Exception
            LogMessage(">>> Error in BackupConfig:" & ex.Message, True)
            Try
                ' Removing the half-filled folder matters because the folder's existence is what
                ' marks the day's backup as done; if it stayed, later calls would skip the backup.
                If strDirectory <> "" AndAlso Directory.Exists(strDirectory) Then Directory.Delete(strDirectory, True)
            Catch exx As Exception
            End Try
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Replaces each old bracketed separator token with its MASTER_SEP_ constant and prepends a
    ''' header block. The header's first line is a lone ";" and its second line carries the CFGV2
    ''' marker, so isEncrypted treats the file as unencrypted and CheckUpdateConfiguration treats it
    ''' as already upgraded. The content is written exactly as received, with no encryption step,
    ''' and any error is ignored.
    ''' </summary>
    Private Sub UpdateConfigToV2(strFilename As String, strContent As String)
        Try
            strContent = Replace(strContent, ")L(", MASTER_SEP_1)
            strContent = Replace(strContent, "]~[", MASTER_SEP_2)
            strContent = Replace(strContent, ")~(", MASTER_SEP_3)
            strContent = Replace(strContent, "]-[", MASTER_SEP_4)
            strContent = Replace(strContent, "]|[", MASTER_SEP_5)
            strContent = Replace(strContent, "}|{", MASTER_SEP_6)
            strContent = Replace(strContent, "]:[", MASTER_SEP_7)
            strContent = Replace(strContent, "}#{", MASTER_SEP_8)
            strContent = Replace(strContent, "}-{", MASTER_SEP_9)
            strContent = Replace(strContent, "]@[", MASTER_SEP_A)
            strContent = Replace(strContent, "]0[", MASTER_SEP_B)
            strContent = Replace(strContent, "]1[", MASTER_SEP_C)
            strContent = Replace(strContent, "]C[", MASTER_SEP_D)
            strContent = Replace(strContent, "]E[", MASTER_SEP_E)
            strContent = Replace(strContent, "]S[", MASTER_SEP_F)
            strContent = Replace(strContent, "]c[", MASTER_SEP_G)
            ' "]nc[" cannot match inside "]ncc[", because the character after "nc" must be "[";
            ' the same holds for "]c[" against "]cc[" and "]:[" against "]:::[".
            strContent = Replace(strContent, "]nc[", MASTER_SEP_H)
            strContent = Replace(strContent, "]ncc[", MASTER_SEP_I)
            strContent = Replace(strContent, "]_[", MASTER_SEP_J)
            strContent = Replace(strContent, "]cc[", MASTER_SEP_K)
            strContent = Replace(strContent, "]:::[", MASTER_SEP_L)
            strContent = Replace(strContent, "}@{", MASTER_SEP_M)

            ' Now.ToString() uses the current culture's format, so the timestamp text varies by
            ' machine; only the character right after CFGV is ever parsed back.
            strContent = ";" & vbNewLine &
                         "; CFGV2 " & Now.ToString() & vbNewLine &
                         ";" & vbNewLine &
                         "; ATTENTION: do not change this file manually!" & vbNewLine &
                         ";" & vbNewLine & strContent

            File.WriteAllText(strFilename, strContent, System.Text.Encoding.Default)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns a file's content as text for the upgrade check. A file whose first line is not a
    ''' lone ";" is read whole and tried with newDecrypt, then with DecryptString128Bit; the first
    ''' result starting with ";" is returned. If neither result starts with ";", the raw text comes
    ''' back unchanged. Any error is logged and yields an empty string, which the caller treats as
    ''' nothing to upgrade.
    ''' </summary>
    Private Function GetDecrypted(strFilename As String) As String
        Try
            If isEncrypted(strFilename) Then
                Dim strContent As String = ""
                Using mStreamreader As New StreamReader(strFilename, System.Text.Encoding.Default)
                    strContent = mStreamreader.ReadToEnd()
                    mStreamreader.Close()
                End Using

                Dim strDecrypted As String = newDecrypt(strContent, GetMachineID)
                If strDecrypted.Substring(0, 1) <> ";" Then
                    strDecrypted = DecryptString128Bit(strContent, GetMachineID)
                End If

                If strDecrypted.Substring(0, 1) = ";" Then
                    Return strDecrypted
                Else
                    Return strContent
                End If
            Else
                Return File.ReadAllText(strFilename, System.Text.Encoding.Default)
            End If
        Catch ex As Exception
            LogMessage(">>> Error in GetDecrypted:" & ex.Message, True)
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Exit codes: 110 when any of -server, -username, -password or -servertype is missing or
    ''' empty; 100 for LoginOK; 101 for AuthenticationFailed; 102 for any other status, which is
    ''' logged; 103 on an exception. GetCommandLineArgs also returns the program path, which matches
    ''' no key and is ignored.
    ''' </summary>
    Private Function GetRDPstatus() As Integer
        Dim myForm As New frmRDPstatus
        GetRDPstatus = 110

        Try
            Dim arrCmdLine() As String = System.Environment.GetCommandLineArgs
            For Each strCmdLineElem As String In arrCmdLine
                ' Arguments have the form -key=value; Split("=")(1) keeps only the text up to a
                ' second "=", except for the password, which keeps all text after the first "=".
                ' "server:port" is split into server and port.
                Dim strKey As String = strCmdLineElem.Split("=")(0)

                Select Case strKey
                    Case "-server"
                        myForm.server = strCmdLineElem.Split("=")(1)
                        ' Example: -server=host:3390 sets server to "host" and port to "3390".
                        ' Without a colon, port keeps whatever value the form starts with.
                        If myForm.server.Contains(":") Then
                            myForm.server = strCmdLineElem.Split("=")(1).Split(":")(0)
                            myForm.port = strCmdLineElem.Split("=")(1).Split(":")(1)
                        End If
                    Case "-username"
                        myForm.username = strCmdLineElem.Split("=")(1)
                    Case "-password"
                        myForm.password = strCmdLineElem.Split(New Char() {"="c}, 2)(1)
                    Case "-servertype"
                        myForm.serverType = strCmdLineElem.Split("=")(1)
                End Select
            Next

            ' The form is shown modeless, and the loop pumps messages every 100 ms. It ends only
            ' when the form sets its own bDone, after which myRDPstatus is mapped to the exit
            ' code.
            If myForm.server <> "" And myForm.username <> "" And myForm.password <> "" And myForm.serverType <> "" Then
                myForm.Show()
                Do While Not myForm.bDone
                    Application.DoEvents()

                    System.Threading.Thread.Sleep(100)
                Loop

                Select Case myForm.myRDPstatus
                    Case "LoginOK"
                        GetRDPstatus = 100
                    Case "AuthenticationFailed"
                        GetRDPstatus = 101
                    Case Else
                        LogMessage("RDPstatus:" & myForm.myRDPstatus, True)
                        GetRDPstatus = 102
                End Select
            End If
        Catch ex As Exception
            LogMessage("ERROR in GetRDPstatus:" & ex.Message, True)
            GetRDPstatus = 103
        Finally
            myForm.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Starts wd, rc and sv in that order, each only when its registry start type is 2 (automatic),
    ''' so manual or disabled services are left alone. The progress bar runs from 0 to 3, with a 250
    ''' ms pause after each step.
    ''' </summary>
    Private Sub StartServices()
        Dim myForm As New frmMessage
        Try
            myForm.lblMessage.Text = "Starting services..."

            myForm.pbProgress.Maximum = 3

            myForm.Show()

            myForm.Refresh()

            If ServiceStartupState(gInfo.ServiceName & "wd") = 2 Then
                StartService(gInfo.ServiceName & "wd")
            End If

            myForm.pbProgress.Value = 1

            myForm.pbProgress.Refresh()

            Thread.Sleep(250)

            If ServiceStartupState(gInfo.ServiceName & "rc") = 2 Then
                StartService(gInfo.ServiceName & "rc")
            End If

            myForm.pbProgress.Value = 2

            myForm.pbProgress.Refresh()

            Thread.Sleep(250)

            If ServiceStartupState(gInfo.ServiceName & "sv") = 2 Then
                StartService(gInfo.ServiceName & "sv")
            End If

            myForm.pbProgress.Value = 3

            myForm.pbProgress.Refresh()

            Thread.Sleep(250)
        Catch ex As Exception
            LogMessage(ex.Message, True)
        Finally
            myForm.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Reads the Start value under the service's registry key. Registry.GetValue returns the "-1"
    ''' default when the key exists without that value, and Nothing when the key itself is missing,
    ''' which CInt turns into 0. A value that cannot be converted throws and also gives -1.
    ''' </summary>
    Private Function ServiceStartupState(ByVal strServiceName As String) As Integer
        Try
            Return CInt(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Services\" & strServiceName, "Start", "-1"))
        Catch ex As Exception
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Makes one retry after a one-second pause; if that also fails, the first exception's message
    ''' is logged. ServiceController.Start only sends the request and returns, so the closing 500 ms
    ''' sleep spaces out consecutive starts rather than waiting for Running.
    ''' </summary>
    Private Sub StartService(ByVal strServicename As String)
        Try
            If ServiceInstalled(strServicename) Then
                Dim mService As New ServiceController
                mService.MachineName = "."
                mService.ServiceName = strServicename
                mService.Start()
            End If
        Catch ex As Exception
            Try
                Thread.Sleep(1000)

                If ServiceInstalled(strServicename) Then
                    Dim mService As New ServiceController
                    mService.MachineName = "."
                    mService.ServiceName = strServicename
                    mService.Start()
                End If
            Catch exx As Exception
                LogMessage(ex.Message, True)
            End Try
        End Try
        Thread.Sleep(500)
    End Sub

    ''' <summary>
    ''' Makes sure every expected service exists. An existing wd service is removed first, and a
    ''' per-machine ID is created in the registry if absent. Missing daemons and the rc, syslog and
    ''' sv services are then installed, but only when CheckServiceInstall reports a gap. Services
    ''' that already exist are not reinstalled. Whenever rc is registered, the user is offered an
    ''' inbound firewall rule for it.
    ''' </summary>
    Private Sub InstallServices()
        Dim myForm As New frmMessage
        Dim mProcess As New Process
        Try
            'Uninstall watchdog
            If ServiceInstalled(gInfo.ServiceName & "wd") Then
                UninstallService(gInfo.ServiceName & "wd", Application.StartupPath & "\.." & "\" & gInfo.ServiceName & "wd.exe", True)
            End If

            'Check uniqueueID
            Dim strValue As Object = Nothing
            Try
                ' OpenSubKey returns Nothing when the key is missing, so GetValue then throws and
                ' the empty Catch leaves strValue as Nothing. That is the same outcome as a
                ' missing value, and either case leads to a new ID below.
                strValue = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", True).GetValue("RemoteOption")
            Catch ex As Exception
            End Try

            If strValue Is Nothing Then
                ' The new ID is an upper-case GUID passed through psEncrypt with the computer
                ' name. It is written only when none exists, so later installs keep the first
                ' value.
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", "RemoteOption", psEncrypt(Guid.NewGuid.ToString.ToUpper(), System.Windows.Forms.SystemInformation.ComputerName))
            End If

            If CheckServiceInstall() Then
                'Install/Update Daemon and SupportService
                LogMessage("Installing services", False)

                myForm.lblMessage.Text = "Installing services..."

                myForm.pbProgress.Maximum = gInfo.NumDaemons + 3

                myForm.Show()

                myForm.Refresh()

                Dim strDaemonUsername As String = ""

                ' The account dialog appears only when at least one daemon is missing. If all
                ' daemons exist, strDaemonUsername stays empty, and a missing rc service is then
                ' installed without account arguments.
                Dim bAskUser As Boolean = False
                For nLoop As Integer = 1 To gInfo.NumDaemons
                    If Not ServiceInstalled(gInfo.ServiceName & nLoop.ToString) Then
                        bAskUser = True

                        Exit For
                    End If
                Next

                If bAskUser Then
                    'ask for username/password for daemons
                    Using myForm2 As New frmAccount
                        myForm2.TopMost = True

                        myForm2.Focus()

                        myForm2.ShowDialog()

                        If myForm2.optAccount.Checked Then
                            ' Builds the prefix handed to InstallUtil: /username="<user>"
                            ' /password="<password>" followed by a space. When optAccount is not
                            ' checked, the prefix stays empty.
                            strDaemonUsername = "/username=" & """" & myForm2.txtUsername.Text & """" & " " &
                                                "/password=" & """" & myForm2.txtPassword1.Text & """" & " "
                        End If
                    End Using

                    For i As Integer = 1 To gInfo.NumDaemons
                        Dim strServiceName As String = gInfo.ServiceName & i.ToString
                        ' Every daemon is registered from the same executable, named after
                        ' ServiceName alone; only /servicename and /displayname differ. With
                        ' ServiceDescription "Svc" and i = 3, the display name is "Svc03". The
                        ' argument string ends in a space so InstallService can append the quoted
                        ' path directly.
                        Dim strTargetfile As String = String.Format("{0}\..\{1}.exe", Application.StartupPath, gInfo.ServiceName)
                        Dim strDescription As String = String.Format("{0}{1:00}", gInfo.ServiceDescription, i)

                        If Not ServiceInstalled(strServiceName) Then
                            Dim strExtraCmdLine As String = String.Format("{0} /servicename={1} /displayname={2} ", strDaemonUsername, strServiceName, """" & strDescription & """")
                            InstallService(strServiceName, strTargetfile, strExtraCmdLine)
                        End If

                        ' The bar advances for each daemon whether or not it needed installing, so
                        ' it reaches NumDaemons before the three remaining steps.
                        myForm.pbProgress.Value += 1

                        myForm.Refresh()
                    Next
                End If

                'Install/Update Remote-Control
                If Not ServiceInstalled(gInfo.ServiceName & "rc") Then
                    InstallService(gInfo.ServiceName & "rc", Application.StartupPath & "\.." & "\" & gInfo.ServiceName & "rc.exe", strDaemonUsername)
                End If
                Try
                    Using myProcess2 As New Process
                        myProcess2.StartInfo.FileName = "sc"
                        ' sc failure sets the rc service to restart 120000 ms (two minutes) after
                        ' a failure, with a reset period of 0. This runs whenever the install pass
                        ' runs, not only when rc was just installed, and its errors are ignored.
                        myProcess2.StartInfo.Arguments = "failure " & gInfo.ServiceName & "rc reset= 0 actions= restart/120000"
                        myProcess2.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                        myProcess2.Start()
                        myProcess2.WaitForExit()
                    End Using
                Catch ex As Exception
                End Try

                myForm.pbProgress.Value += 1

                myForm.Refresh()

                'Install/Update Syslog
                If Not ServiceInstalled(gInfo.ServiceName & "syslog") Then
                    InstallService(gInfo.ServiceName & "syslog", Application.StartupPath & "\.." & "\" & gInfo.ServiceName & "syslog.exe", "")
                End If

                myForm.pbProgress.Value += 1

                myForm.Refresh()

                'Install/Update SupportService
                If Not ServiceInstalled(gInfo.ServiceName & "sv") Then
                    InstallService(gInfo.ServiceName & "sv", Application.StartupPath & "\.." & "\" & gInfo.ServiceName & "sv.exe", "")
                End If

                myForm.pbProgress.Value += 1

                myForm.Refresh()

                ' InstallUtil writes InstallUtil.InstallLog next to itself; it is deleted once all
                ' installs are done.
                If File.Exists(Application.StartupPath & "\InstallUtil.InstallLog") Then
                    File.Delete(Application.StartupPath & "\InstallUtil.InstallLog")
                End If
            End If


            ' The firewall step runs whenever rc exists, even when nothing was installed. The old
            ' rule is deleted first, because netsh would otherwise add a second rule with the same
            ' name. The user is then asked whether to add it again.
            If ServiceInstalled(gInfo.ServiceName & "rc") Then
                Try
                    mProcess.StartInfo.FileName = "netsh.exe"
                    mProcess.StartInfo.Arguments = "advfirewall firewall delete rule name=" & gInfo.ServiceName & "rc"
                    mProcess.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                    mProcess.Start()
                    mProcess.WaitForExit()
                Catch ex As Exception
                Finally
                    mProcess.Dispose()
                End Try

                Dim bMessageHidden As Boolean = frmMessage.Visible

                Try
                    If bMessageHidden Then frmMessage.Hide()

                    If frmInstallFirewallRule.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        mProcess = New Process
                        mProcess.StartInfo.FileName = "netsh.exe"
                        ' Adds an inbound allow rule for TCP on gInfo.RemoteControlPort. It is
                        ' named after the rc service, so the delete commands in Main and above
                        ' find it by that same name.
                        mProcess.StartInfo.Arguments = "advfirewall firewall add rule name=" & gInfo.ServiceName & "rc dir=in action=allow description=" & """" & gInfo.ProductNameShort & " Remote Control" & """" & " protocol=TCP localport=" & gInfo.RemoteControlPort
                        mProcess.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                        mProcess.Start()
                        mProcess.WaitForExit()

                        MessageBox.Show("The firewall-rule [" & gInfo.ServiceName & "rc] has been installed!", "Install Firewall Rule", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                Catch ex As Exception
                Finally
                    mProcess.Dispose()

                    If bMessageHidden Then frmMessage.Show()
                End Try
            End If
        Catch ex As Exception
            LogMessage("InstallServices:" & ex.Message, True)
        Finally
            mProcess.Dispose()
            myForm.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Runs a program through the shell, hidden, and waits at most 10 seconds for it.
    ''' ServiceInstalled is its only caller, using it for sc config.
    ''' </summary>
    Private Sub RunProces(ByVal strProcesName As String, ByVal strCommandline As String)
        Dim mProces As New Process()
        Try
            With mProces
                With .StartInfo
                    .FileName = strProcesName
                    .Arguments = strCommandline
                    .UseShellExecute = True    '2014-07-31
                    .WindowStyle = ProcessWindowStyle.Hidden
                End With
                .Start()
                .WaitForExit(10000)
            End With
        Catch ex As Exception
            LogMessage("RunProces:" & ex.Message, True)
        Finally
            mProces.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when any expected service is missing: each daemon from 1 to NumDaemons, rc,
    ''' syslog or sv. It also returns True when the check itself throws, so InstallServices then
    ''' runs its install pass.
    ''' </summary>
    Private Function CheckServiceInstall() As Boolean
        Try
            For nLoop As Integer = 1 To gInfo.NumDaemons
                If Not ServiceInstalled(gInfo.ServiceName & nLoop.ToString) Then
                    Return True
                End If
            Next

            If Not ServiceInstalled(gInfo.ServiceName & "rc") Then Return True
            If Not ServiceInstalled(gInfo.ServiceName & "syslog") Then Return True
            If Not ServiceInstalled(gInfo.ServiceName & "sv") Then Return True

            Return False
        Catch ex As Exception
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Stops the daemons, then rc, sv and syslog, and with bRemove also unregisters them. Services
    ''' that do not exist are skipped but still advance the progress bar, which therefore ends at
    ''' NumDaemons + 3.
    ''' </summary>
    Friend Sub UninstallServices(bRemove As Boolean)
        Dim myForm As New frmMessage
        Try
            If bRemove Then
                myForm.lblMessage.Text = "Removing services..."
            Else
                myForm.lblMessage.Text = "Stopping services..."
            End If

            myForm.pbProgress.Maximum = gInfo.NumDaemons + 3

            myForm.Show()

            myForm.Refresh()

            Thread.Sleep(500)

            For nLoop As Integer = 1 To gInfo.NumDaemons
                If ServiceInstalled(gInfo.ServiceName & nLoop.ToString) Then
                    UninstallService(gInfo.ServiceName & nLoop.ToString, Application.StartupPath & "\.." & "\" & gInfo.ServiceName & nLoop.ToString & ".exe", bRemove)
                End If

                myForm.pbProgress.Value += 1

                myForm.Refresh()
            Next

            If ServiceInstalled(gInfo.ServiceName & "rc") Then
                UninstallService(gInfo.ServiceName & "rc", Application.StartupPath & "\.." & "\" & gInfo.ServiceName & "rc.exe", bRemove)
            End If

            myForm.pbProgress.Value += 1

            myForm.Refresh()

            If ServiceInstalled(gInfo.ServiceName & "sv") Then
                UninstallService(gInfo.ServiceName & "sv", Application.StartupPath & "\.." & "\" & gInfo.ServiceName & "sv.exe", bRemove)
            End If

            myForm.pbProgress.Value += 1

            myForm.Refresh()

            If ServiceInstalled(gInfo.ServiceName & "syslog") Then
                UninstallService(gInfo.ServiceName & "syslog", Application.StartupPath & "\.." & "\" & gInfo.ServiceName & "syslog.exe", bRemove)
            End If

            myForm.pbProgress.Value += 1

            myForm.Refresh()

            If File.Exists(Application.StartupPath & "\InstallUtil.InstallLog") Then
                File.Delete(Application.StartupPath & "\InstallUtil.InstallLog")
            End If
        Catch ex As Exception
            LogMessage("UninstallServices:" & ex.Message, True)
        Finally
            myForm.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Runs InstallUtil.exe from this program's folder with the caller's argument prefix followed
    ''' by the quoted executable path. It waits up to 30 seconds, and a process still running after
    ''' that is only logged. Afterwards it deletes the per-service .InstallLog in the parent folder.
    ''' </summary>
    Private Sub InstallService(ByVal strServiceName As String, ByVal strServicePath As String, ByVal strCommandline As String)
        Try
            LogMessage("Installing service " & strServiceName)

            Dim mProces As New Process
            mProces.StartInfo.FileName = Application.StartupPath & "\InstallUtil.exe"
            mProces.StartInfo.Arguments = strCommandline & """" & strServicePath & """"
            mProces.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
            mProces.Start()
            mProces.WaitForExit(30000)
            If Not mProces.HasExited Then
                LogMessage("Error installing service " & strServiceName)
            End If

            If File.Exists(Application.StartupPath & "\.." & "\" & strServiceName & ".InstallLog") Then
                File.Delete(Application.StartupPath & "\.." & "\" & strServiceName & ".InstallLog")
            End If
        Catch ex As Exception
            LogMessage("InstallService:" & ex.Message, True)
        End Try
    End Sub

    ''' <summary>
    ''' Stops a running service and waits until it has left Running. Only when bRemove is True does
    ''' it then unregister the service through InstallUtil /u, waiting up to 30 seconds. With
    ''' bRemove False the service stays registered and is just stopped.
    ''' </summary>
    Private Sub UninstallService(ByVal strServiceName As String, ByVal strServicePath As String, ByVal bRemove As Boolean)
        Try
            If bRemove Then
                LogMessage("Removing service " & strServiceName)
            Else
                LogMessage("Stopping service " & strServiceName)
            End If

            Dim mService As New ServiceController
            mService.MachineName = "."
            mService.ServiceName = strServiceName

            If bRemove Then Thread.Sleep(100)

            ' Only the Running state triggers Stop; a service in any other state goes straight to
            ' the removal step.
            If mService.Status = ServiceControllerStatus.Running Then
                mService.Stop()
                ' The controller is refreshed on every pass because it caches Status until Refresh
                ' is called, so re-reading mService.Status alone would keep returning Running.
                Do While mService.Status = ServiceControllerStatus.Running
                    Thread.Sleep(50)
                    mService.Refresh()
                Loop
            End If

            If bRemove Then
                Dim mProces As New Process
                mProces.StartInfo.FileName = Application.StartupPath & "\InstallUtil.exe"
                mProces.StartInfo.Arguments = "/u " & """" & strServicePath & """"
                mProces.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                LogMessage(mProces.StartInfo.FileName & " " & mProces.StartInfo.Arguments)
                mProces.Start()
                mProces.WaitForExit(30000)
                If Not mProces.HasExited Then
                    LogMessage("Error uninstalling service " & strServiceName)
                End If

                If File.Exists(Application.StartupPath & "\.." & "\" & strServiceName & ".InstallLog") Then
                    File.Delete(Application.StartupPath & "\.." & "\" & strServiceName & ".InstallLog")
                End If
            End If
        Catch ex As Exception
            LogMessage("UninstallService:" & ex.Message, True)
        End Try
    End Sub

    ''' <summary>
    ''' Reading Status throws when no service of that name exists; after one retry a second later,
    ''' the method then returns False. As a side effect, an existing service that depends on
    ''' anything other than RpcSs or LanmanWorkstation has its dependency list set by sc to exactly
    ''' those two, so an existence check can change a service's configuration.
    ''' </summary>
    Private Function ServiceInstalled(ByVal strServiceName As String) As Boolean
        Try
            With New ServiceController
                .MachineName = "."
                .ServiceName = strServiceName
                Dim strStatus As String = .Status.ToString

                Dim srvList As ServiceController() = .ServicesDependedOn
                ' Names are upper-cased and wrapped in colons before the lookup, so RpcSs matches
                ' :RPCSS: exactly. A dependency such as Tcpip does not match and triggers the sc
                ' call, while a service with no dependencies triggers nothing.
                If srvList.Any(Function(myService As ServiceController) Not ":RPCSS:LANMANWORKSTATION:".Contains(":" & myService.ServiceName.ToUpper & ":")) Then
                    RunProces("sc", "config " & strServiceName & " depend= rpcss/lanmanworkstation")
                End If
            End With

            Return True
        Catch ex As Exception
            ' The second attempt repeats the whole check after one second; only if it also throws
            ' is the service reported missing.
            Thread.Sleep(1000)
            Try
                With New ServiceController
                    .MachineName = "."
                    .ServiceName = strServiceName
                    Dim strStatus As String = .Status.ToString

                    Dim srvList As ServiceController() = .ServicesDependedOn
                    If srvList.Any(Function(myService As ServiceController) Not ":RPCSS:LANMANWORKSTATION:".Contains(":" & myService.ServiceName.ToUpper & ":")) Then
                        RunProces("sc", "config " & strServiceName & " depend= rpcss/lanmanworkstation")
                    End If
                End With

                Return True
            Catch eex As Exception

            End Try
        End Try

        Return False
    End Function

    ''' <summary>
    ''' Detects the service by using its name as a process name, so a service whose executable is
    ''' named differently is never seen as running and is simply started. Without bForce it requests
    ''' Stop and waits up to about 30 seconds for the process to disappear. A process still present
    ''' after that, or at once with bForce, is killed. If killing fails, the method returns without
    ''' starting the service.
    ''' </summary>
    Private Sub RestartService(ByVal ServiceName As String, Optional ByVal bForce As Boolean = False)
        Try
            Dim mService As New ServiceController

            If ProcesRunning(ServiceName) Then
                If Not bForce Then
                    LogMessage("RESTART: Stop service [" & ServiceName & "]", True)
                    Try
                        mService.MachineName = "."
                        mService.ServiceName = ServiceName
                        mService.Stop()
                        Thread.Sleep(1000)
                    Catch ex As Exception
                        LogMessage("RESTART: Could not stop service [" & ServiceName & "]", True)
                    End Try

                    gTimer = 0
                    lTimer.Start()
                    ' Polls every 250 ms while pumping messages; gTimer reaches 30 after about 30
                    ' one-second lTimer ticks.
                    Do While ProcesRunning(ServiceName) And gTimer < 30
                        Thread.Sleep(250)
                        Application.DoEvents()
                    Loop
                    lTimer.Stop()
                End If
                If ProcesRunning(ServiceName) Then
                    If Not KillProces(ServiceName) Then Return
                End If
            End If

            ' The one-second pauses after stopping or killing and after Start space out the
            ' requests; the success message is logged as soon as Start returns.
            Thread.Sleep(1000)

            LogMessage("RESTART: Attempting to start service [" & ServiceName & "] ...", True)
            Try
                mService = New ServiceController
                mService.MachineName = "."
                mService.ServiceName = ServiceName
                mService.Start()

                Thread.Sleep(1000)

                LogMessage("RESTART: Started service [" & ServiceName & "]", True)
            Catch ex As Exception
                LogMessage("ERROR: Could not start service [" & ServiceName & "]", True)
            End Try
        Catch ex As Exception
            LogMessage("ERROR: RestartService: " & ex.Message, True)
        End Try
    End Sub

    ''' <summary>
    ''' Kills every process with the given name, then waits up to about 30 seconds for all of them
    ''' to disappear. This repeats for up to 20 rounds, one second apart. It returns False after 20
    ''' failed rounds or on an unexpected error, and True as soon as no such process remains.
    ''' </summary>
    Private Function KillProces(ByVal ProcesName As String) As Boolean
        Try
            Dim intCount As Integer = 20

            LogMessage("Attempting to kill process " & ProcesName & " ...", True)

            Dim strKill As String = " ("
            Do While intCount > 0
                For Each myProces As Process In Process.GetProcessesByName(ProcesName)
                    Try
                        strKill = strKill & myProces.Id.ToString & ","
                        myProces.Kill()
                    Catch ex As Exception
                        LogMessage("ERROR: Could not kill process " & ProcesName, True)
                    End Try
                Next

                gTimer = 0
                lTimer.Start()
                Do While ProcesRunning(ProcesName) And gTimer < 30
                    Thread.Sleep(500)
                    Application.DoEvents()
                Loop
                lTimer.Stop()

                If Not ProcesRunning(ProcesName) Then Exit Do

                intCount = intCount - 1

                Thread.Sleep(1000)
            Loop

            If intCount = 0 Then
                LogMessage("ERROR: Failed to kill process " & ProcesName, True)

                Return False
            Else
                ' Drops the trailing comma and closes the list, so PIDs 412 and 508 give "
                ' (412,508)". The retry count 20 - intCount is 0 when the first round succeeds. If
                ' the process had already exited before any kill, no PID was added and the text
                ' becomes " )".
                strKill = strKill.Substring(0, strKill.Length - 1) & ")"
                LogMessage("Killed process " & ProcesName & strKill & " (retry-count: " & (20 - intCount).ToString & ")", True)
            End If

            Return True
        Catch ex As Exception
            LogMessage("ERROR: KillProces:" & ex.Message, True)

            Return False
        End Try
    End Function

    ''' <summary>
    ''' Matches the exact process name without the .exe suffix, as GetProcessesByName expects. An
    ''' error is logged and reported as not running, which ends the wait loops that depend on this
    ''' check.
    ''' </summary>
    Private Function ProcesRunning(ByVal ProcesName As String) As Boolean
        Try
            If (From Process In Process.GetProcessesByName(ProcesName)).Count > 0 Then Return True

            Return False
        Catch ex As Exception
            LogMessage("ERROR: ProcesRunning:" & ex.Message, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Appends one timestamped line to Utilities.log beside the executable, opening and closing the
    ''' file on each call. Write errors are swallowed and never reach the caller.
    ''' </summary>
    Friend Sub LogMessage(strMessage As String, Optional bForce As Boolean = False)
        Try
            If (gDEBUG Or bForce) Then
                Using mStreamWriter As New StreamWriter(Application.StartupPath() & "\Utilities.log", True, System.Text.Encoding.Default)
                    mStreamWriter.WriteLine("[" & Now.ToString() & "] " & strMessage)
                End Using
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Adds one per second while lTimer is started; each wait loop zeroes gTimer before calling
    ''' Start and stops the timer afterwards.
    ''' </summary>
    Private Sub lTimer_Elapsed(sender As Object, e As System.Timers.ElapsedEventArgs) Handles lTimer.Elapsed
        gTimer = gTimer + 1
    End Sub

    ''' <summary>
    ''' A file counts as encrypted unless its first line is exactly ";", which is how the CFGV2
    ''' header begins. For an empty file ReadLine returns Nothing, which VB compares as an empty
    ''' string, so it counts as encrypted. A file that cannot be opened counts as not encrypted.
    ''' </summary>
    Private Function isEncrypted(strFilename As String) As Boolean
        Try
            Using mStreamReader As New StreamReader(strFilename, System.Text.Encoding.Default)
                Dim strFirstChar As String = mStreamReader.ReadLine()
                If strFirstChar <> ";" Then
                    'file is encrypted!
                    Return True
                Else
                    Return False
                End If
            End Using
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Rewrites an ini file in decrypted form using the same two-stage attempt as GetDecrypted. The
    ''' file is overwritten only when one of the two decryptions yields text starting with ";".
    ''' Otherwise, and on any error, the file is left as it was.
    ''' </summary>
    Private Sub DecryptFile(strFilename As String)
        Try
            If isEncrypted(strFilename) Then
                Dim strContent As String = ""
                Using mStreamreader As New StreamReader(strFilename, System.Text.Encoding.Default)
                    strContent = mStreamreader.ReadToEnd()
                End Using

                Dim strDecrypted As String = newDecrypt(strContent, GetMachineID)
                If strDecrypted.Substring(0, 1) <> ";" Then
                    strDecrypted = DecryptString128Bit(strContent, GetMachineID)
                End If

                If strDecrypted.Substring(0, 1) = ";" Then
                    Using mStreamWriter As New StreamWriter(strFilename, False, System.Text.Encoding.Default)
                        mStreamWriter.Write(strDecrypted)
                    End Using
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Builds the ID from the baseboard serial followed by the upper-case host name, so serial
    ''' ABC123 on host pc-01 gives ABC123PC-01. With several boards the last serial wins; with none,
    ''' the ID is the host name alone. Any WMI error also falls back to the host name.
    ''' </summary>
    Private Function _GetMachineID() As String
        Try
            'nieuwe ID bepaling op basis van motherboard en hostname
            Dim machineID As String = String.Empty
            Dim mQuery As New SelectQuery("Win32_BaseBoard")
            Dim mSearcher As New ManagementObjectSearcher(mQuery)
            For Each mItm As ManagementObject In mSearcher.Get()
                machineID = mItm("SerialNumber").ToString
            Next

            Return machineID + Environment.MachineName.ToUpper
        Catch ex As Exception
            Return Environment.MachineName.ToUpper
        End Try
    End Function

    ''' <summary>
    ''' Decrypts the per-daemon ini files and the shared ini in the Config folder of the parent
    ''' directory, skipping files that do not exist. With ConfigIni "cfg" and NumDaemons 2, it
    ''' checks cfg1.ini and cfg2.ini. The shared file advances the progress bar only when it exists.
    ''' </summary>
    Private Sub DecryptConfiguration()
        Dim myForm As New frmMessage
        Try
            myForm.lblMessage.Text = "Decrypting configuration..."

            myForm.pbProgress.Maximum = gInfo.NumDaemons + 1

            myForm.Show()

            myForm.Refresh()

            For nLoop As Integer = 1 To gInfo.NumDaemons
                myForm.pbProgress.Value += 1

                myForm.pbProgress.Refresh()

                If System.IO.File.Exists(Application.StartupPath & "\.." & "\Config\" & gInfo.ConfigIni & nLoop.ToString & ".ini") Then
                    If isEncrypted(Application.StartupPath & "\.." & "\Config\" & gInfo.ConfigIni & nLoop.ToString & ".ini") Then
                        DecryptFile(Application.StartupPath & "\.." & "\Config\" & gInfo.ConfigIni & nLoop.ToString & ".ini")
                    End If
                End If
            Next

            If System.IO.File.Exists(Application.StartupPath & "\.." & "\Config\" & gInfo.SharedIni) Then
                myForm.pbProgress.Value += 1

                myForm.pbProgress.Refresh()

                If isEncrypted(Application.StartupPath & "\.." & "\Config\" & gInfo.SharedIni) Then
                    DecryptFile(Application.StartupPath & "\.." & "\Config\" & gInfo.SharedIni)
                End If
            End If
        Catch ex As Exception
            LogMessage("DecryptConfiguration:" & ex.Message, True)
        Finally
            myForm.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Writes the AccessControl marker to the registry, then shows the password dialog again and
    ''' again until the user confirms it with OK; cancelling only shows a warning before the next
    ''' attempt. The password goes through EncryptString128Bit with "AdminPassword" prefixed to the
    ''' machine ID, a different second argument from the one the marker uses.
    ''' </summary>
    Friend Sub SetAccessControl()
        Try
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Manager", "AccessControl", EncryptString128Bit("AccessControlEnabled", GetMachineID))

            Do
                Using myForm As New frmChangePassword
                    If myForm.ShowDialog(frmAccessControl) = Windows.Forms.DialogResult.OK Then
                        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Manager", "AdminPassword", EncryptString128Bit(myForm.Password, "AdminPassword" & GetMachineID))

                        MessageBox.Show("Admin password has been set!", "Set Admin Password", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Do
                    Else
                        MessageBox.Show("Admin password has not been set!" & vbNewLine & vbNewLine & _
                                        "Please try again!", "Set Admin Password", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                End Using
            Loop
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Set Access Control", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Reads -LoginURL, -LogoutURL and -ErrorText, each in double quotes, from the raw command
    ''' line. The login URL is loaded in a WebBrowser that is not placed on any form, and the method
    ''' spins every 50 ms until DocumentCompleted fires. An empty login URL skips the test and
    ''' returns the current retCode, 0 on a fresh run.
    ''' </summary>
    Private Function WebLoginTest() As Integer
        Try
            ' The quoted LoginURL must be non-empty to match, while LogoutURL may be empty, which
            ' skips the logout step. A missing argument leaves Groups(1).Value empty.
            Dim mURL As String = Regex.Match(Command(), ".*-LoginURL=""([^""]+).*", RegexOptions.IgnoreCase).Groups(1).Value
            Dim mLogoutURL As String = Regex.Match(Command(), ".*-LogoutURL=""([^""]*).*", RegexOptions.IgnoreCase).Groups(1).Value

            ErrorText = Regex.Replace(Command(), ".*-ErrorText=""([^""]+).*", "$1", RegexOptions.IgnoreCase)

            If mURL <> "" Then
                myBrowser = New Windows.Forms.WebBrowser

                Dim dtStart As Date = Now

                bDone = False
                myBrowser.Navigate(mURL)

                Do While Not bDone
                    Application.DoEvents()

                    Threading.Thread.Sleep(50)
                Loop

                Dim ts As TimeSpan = Now.Subtract(dtStart)
                If retCode <> 1 Then
                    ' Only the minute, second and millisecond parts are combined, so hours are
                    ' dropped: 1 minute 2.5 seconds gives 60000 + 2000 + 500 = 62500.
                    retCode = ts.Minutes * 60000 + ts.Seconds * 1000 + ts.Milliseconds

                    Thread.Sleep(1000)

                    If mLogoutURL <> "" Then
                        ' The login result is saved before the logout navigation and restored
                        ' afterwards, because the handler would set retCode to 1 if the logout
                        ' page also contained the error text.
                        Dim nLoginCode As Integer = retCode
                        bDone = False
                        myBrowser.Navigate(mLogoutURL)

                        Do While Not bDone
                            Application.DoEvents()

                            Threading.Thread.Sleep(50)
                        Loop
                        retCode = nLoginCode
                    End If
                End If
            End If
        Catch ex As Exception
            LogMessage("Error in WebLoginTest: " & ex.Message, True)

            retCode = -1
        Finally
            If myBrowser IsNot Nothing Then myBrowser.Dispose()

            WebLoginTest = retCode
        End Try
    End Function

    ''' <summary>
    ''' Creates "Launch &lt;ProductNameShort&gt;.lnk" on the current user's desktop through the
    ''' Windows Script Host COM object. The link points at the Manager executable in the install
    ''' folder and uses it as its working directory.
    ''' </summary>
    Private Sub CreateDesktopShortcut()
        Try
            Dim shell As New WshShell
            ' The install folder is StartupPath with its last six characters removed, so
            ' D:\Prod\Setup becomes D:\Prod. This requires the program to run from a subfolder
            ' whose name is five characters long.
            Dim strInstallDir As String = Application.StartupPath.Substring(0, Application.StartupPath.Length - 6)
            Dim strDesktopLocation As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.DesktopDirectory)

            'Shortcut vars
            Dim shortcut = DirectCast(shell.CreateShortcut(strDesktopLocation & "\Launch " & gInfo.ProductNameShort & ".lnk"), IWshShortcut)
            shortcut.WorkingDirectory = strInstallDir
            shortcut.Description = "Launch " & gInfo.ProductNameShort & " Manager"
            shortcut.IconLocation = strInstallDir & "\" & gInfo.ProductNameShort & "Manager.exe, 0"
            shortcut.TargetPath = strInstallDir & "\" & gInfo.ProductNameShort & "Manager.exe"

            'Save & close shortcut
            shortcut.Save()
        Catch ex As Exception
            LogMessage("Error in CreateDesktopShortcut: " & ex.Message, True)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the link CreateDesktopShortcut makes; a link that is not there is not an error.
    ''' </summary>
    Private Sub RemoveDesktopShortcut()
        Try
            Dim strDesktopLocation As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.DesktopDirectory)
            If File.Exists(strDesktopLocation & "\Launch " & gInfo.ProductNameShort & ".lnk") Then
                File.Delete(strDesktopLocation & "\Launch " & gInfo.ProductNameShort & ".lnk")
            End If
        Catch ex As Exception
            LogMessage("Error in RemoveDesktopShortcut: " & ex.Message, True)
        End Try
    End Sub

    ''' <summary>
    ''' Same as CreateDesktopShortcut, including the six-character trim of StartupPath, but the link
    ''' goes directly into the user's Start Menu folder.
    ''' </summary>
    Private Sub CreateStartShortcut()
        Try
            Dim shell As New WshShell
            Dim strInstallDir As String = Application.StartupPath.Substring(0, Application.StartupPath.Length - 6)
            Dim strStartLocation As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.StartMenu)

            'Shortcut vars
            Dim shortcut = DirectCast(shell.CreateShortcut(strStartLocation & "\Launch " & gInfo.ProductNameShort & ".lnk"), IWshShortcut)
            shortcut.WorkingDirectory = strInstallDir
            shortcut.Description = "Launch " & gInfo.ProductNameShort & " Manager"
            shortcut.IconLocation = strInstallDir & "\" & gInfo.ProductNameShort & "Manager.exe, 0"
            shortcut.TargetPath = strInstallDir & "\" & gInfo.ProductNameShort & "Manager.exe"

            'Save & close shortcut
            shortcut.Save()
        Catch ex As Exception
            LogMessage("Error in CreateStartShortcut: " & ex.Message, True)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the Start Menu link made by CreateStartShortcut, if present; errors are only logged.
    ''' </summary>
    Private Sub RemoveStartShortcut()
        Try
            Dim strStartLocation As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.StartMenu)
            If File.Exists(strStartLocation & "\Launch " & gInfo.ProductNameShort & ".lnk") Then
                File.Delete(strStartLocation & "\Launch " & gInfo.ProductNameShort & ".lnk")
            End If
        Catch ex As Exception
            LogMessage("Error in RemoveStartShortcut: " & ex.Message, True)
        End Try
    End Sub

    ''' <summary>
    ''' Copies a file with up to 50 attempts, 100 ms apart (about five seconds in all), so a file
    ''' locked for a moment can still be copied. After the last failure it throws a new exception
    ''' carrying only the last error's message, which BackupConfig logs before deleting its folder.
    ''' </summary>
    Private Sub _FileCopy(strSource As String, strDestination As String, Optional bOverwrite As Boolean = True)
        Dim intRetry As Integer = 0
        Dim strError As String = ""
        Do While intRetry < 50
            Try
                File.Copy(strSource, strDestination, bOverwrite)
                Return
            Catch ex As Exception
                strError = ex.Message
                Thread.Sleep(100)
                intRetry += 1
            End Try
        Loop
        Throw New Exception(strError)
    End Sub
End Module
